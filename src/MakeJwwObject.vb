Module MakeJwwObject

    ' The records gathered for Jw_cad to draw, in the order they are made.
    Dim lstRecord As New List(Of String)

    ''' <summary>
    ''' Sets the layer for what follows: index 0 to 15 is layer 0 to F.
    ''' </summary>
    Sub WriteLay(ByVal intLayer As Integer)
        lstRecord.Add("ly" & Hex(intLayer))
    End Sub

    ''' <summary>
    ''' Sets the line colour and type, then adds a line for each two consecutive points of
    ''' dblPoint (x, y pairs), each point first turned by dblAngle degrees about the base point.
    ''' intMode is 0 at every call and changes nothing.
    ''' </summary>
    Sub MakeLine( _
                ByVal dblKiten_X As Double, _
                ByVal dblKiten_Y As Double, _
                ByVal dblPoint() As Double, _
                ByVal intColor As Integer, _
                ByVal intLineType As Integer, _
                ByVal dblAngle As Double, _
                ByVal intMode As Integer)

        Dim dblRad As Double = dblAngle * Math.PI / 180
        Dim strPoint(dblPoint.Length \ 2 - 1) As String
        Dim dblX, dblY As Double

        For i As Integer = 0 To strPoint.Length - 1
            dblX = dblPoint(i * 2) - dblKiten_X
            dblY = dblPoint(i * 2 + 1) - dblKiten_Y
            strPoint(i) = Num(dblKiten_X + dblX * Math.Cos(dblRad) - dblY * Math.Sin(dblRad)) & " " & _
                          Num(dblKiten_Y + dblX * Math.Sin(dblRad) + dblY * Math.Cos(dblRad))
        Next

        lstRecord.Add("lc" & intColor)
        lstRecord.Add("lt" & intLineType)
        For i As Integer = 1 To strPoint.Length - 1
            lstRecord.Add(strPoint(i - 1) & " " & strPoint(i))
        Next

    End Sub

    ' A coordinate as Jw_cad reads it: a point as decimal mark, no exponent.
    Private Function Num(ByVal dblValue As Double) As String
        Return dblValue.ToString("0.######", Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Rewrites the hand-off file with the records gathered and no hq line, so that Jw_cad draws
    ''' them.
    ''' </summary>
    Sub Write_TempTextData()
        System.IO.File.WriteAllLines(strFoldName & strFileName, lstRecord.ToArray)
        lstRecord.Clear()
    End Sub

End Module
