Module CL

    ' Shared by Form1 and MakeJwwObject: where the hand-off file lies ("" is the current folder).
    Public blnCheckState As Boolean
    Public strFoldName As String = ""
    Public strFileName As String = "jwc_temp.txt"

    Structure SudtHeaderType
        Dim strHp(,) As String      ' strHp(1, n) X and strHp(2, n) Y of indicated point n
        Dim strHs() As String       ' strHs(1) to strHs(16): scales of layer groups 0 to F
        Dim strDefGlay As String    ' the current layer group, one hex digit
    End Structure

    Structure JwcTempDataType
        Dim SudtHeader As SudtHeaderType
    End Structure

    Public JwcTempData As JwcTempDataType

    ''' <summary>
    ''' Reads the header records that Jw_cad wrote into the hand-off file. Returns False when the
    ''' file cannot be read. intMode is 0 at every call and changes nothing.
    ''' </summary>
    Function Jwc_Temp_Get(ByVal strPath As String, ByVal intMode As Integer) As Boolean

        Dim strLines() As String
        Dim strItem() As String
        Dim intNo As Integer

        Try
            strLines = System.IO.File.ReadAllLines(strPath)
        Catch ex As Exception
            Return False
        End Try

        With JwcTempData.SudtHeader
            ReDim .strHp(2, 99)
            ReDim .strHs(16)
            For Each strLine As String In strLines
                strItem = Split(Trim(strLine), " ")
                If strItem(0) Like "hp#*" Then
                    intNo = CInt(Val(Mid(strItem(0), 3)))
                    .strHp(1, intNo) = strItem(1)
                    .strHp(2, intNo) = strItem(2)
                ElseIf strItem(0) = "hs" Then
                    For intNo = 1 To 16
                        .strHs(intNo) = strItem(intNo)
                    Next
                ElseIf strItem(0) Like "lg?" Then
                    .strDefGlay = Mid(strItem(0), 3)
                End If
            Next
        End With

        Return True

    End Function

End Module
