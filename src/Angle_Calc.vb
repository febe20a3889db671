''' <summary>
''' Returns the direction in degrees from a base point to a target point, measured from the positive
''' X axis, within the range above -180 up to 180.
''' </summary>
Module Angle_Calc
    Function LineAngle( _
                ByVal dblKiten_X As Double, _
                ByVal dblKiten_Y As Double, _
                ByVal dblTarget_X As Double, _
                ByVal dblTarget_Y As Double _
                    ) As Double
        Dim ang As Double
        Dim pi As Double
        pi = CDbl(CDec(4 * Math.Atan(1)))
        ' A zero X difference makes the slope undefined, so the result is 90 or -90; if the points
        ' coincide, no case matches and 0 is returned.
        If CDec(dblTarget_X) - CDec(dblKiten_X) = 0 Then
            Select Case (CDec(dblTarget_Y) - CDec(dblKiten_Y))
                Case Is > 0
                    ang = 90
                Case Is < 0
                    ang = -90
            End Select
        Else
            ' Atan yields only -90 to 90, which is right only for targets to the right of the
            ' base.
            ang = CDbl(CDec(Math.Atan(CDbl((CDec(dblTarget_Y) - CDec(dblKiten_Y)) / _
                            (CDec(dblTarget_X) - CDec(dblKiten_X)))) * 180 / pi))
            ' Targets to the left are shifted by 180: dx=-1, dy=-1 gives 45, then -135; dx=-1,
            ' dy=0 gives 180.
            Select Case (CDec(dblTarget_X) - CDec(dblKiten_X))
                Case Is < 0
                    Select Case (CDec(dblTarget_Y) - CDec(dblKiten_Y))
                        Case Is < 0
                            ang = CDbl(-180D + CDec(ang))
                        Case Is >= 0
                            ang = CDbl(180D + CDec(ang))
                    End Select
            End Select
        End If
        Return ang

    End Function
End Module
