''' <summary>
''' Returns the Euclidean distance between two points, the divisor GetPerpendicular.Distance uses.
''' </summary>
Module kyori
    ''' <summary>
    ''' The distance between two points.
    ''' </summary>
    Function Kyori( _
                ByVal dblStart_X As Double, _
                ByVal dblStart_Y As Double, _
                ByVal dblEnd_X As Double, _
                ByVal dblEnd_Y As Double _
                    ) As Double
        ' Example: (0,0) to (600,800) gives 1000.
        Return Math.Sqrt((dblEnd_X - dblStart_X) ^ 2 + (dblEnd_Y - dblStart_Y) ^ 2)
    End Function
End Module
