Module GetPerpendicular
    ''' <summary>
    ''' The signed distance from the target point to the line through the start and end points:
    ''' positive when the target lies to the left of the direction from start to end.
    ''' </summary>
    Function Distance( _
                ByVal dblStart_X As Double, _
                ByVal dblStart_Y As Double, _
                ByVal dblEnd_X As Double, _
                ByVal dblEnd_Y As Double, _
                ByVal dblTarget_X As Double, _
                ByVal dblTarget_Y As Double _
                    ) As Double
        Return ((dblEnd_X - dblStart_X) * (dblTarget_Y - dblStart_Y) - _
                (dblEnd_Y - dblStart_Y) * (dblTarget_X - dblStart_X)) / _
                kyori.Kyori(dblStart_X, dblStart_Y, dblEnd_X, dblEnd_Y)
    End Function
End Module
