Module Working_Array
    ' The colour lists' text colours, 1 to 8 and 9 for 補助色, and their background.
    Public ColorType(9) As Color
    Public BackColorType As Color
End Module
