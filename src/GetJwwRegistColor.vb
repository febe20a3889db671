''' <summary>
''' Jw_cad's screen colours, read from the registry: HKEY_CURRENT_USER\Software\Jw_cad\Jw_win,
''' DWORD values Color00 (the background), Color01 to Color08 (line colours 1 to 8) and Color09
''' (補助色), each a Windows colour 0x00BBGGRR.
''' </summary>
Public Class GetJwwRegistColor

    Structure JwwColor
        Dim strColor00, strColor01, strColor02, strColor03, strColor04 As String
        Dim strColor05, strColor06, strColor07, strColor08, strColor09 As String
    End Structure

    ' Each colour as a hex string whose last two digits are red.
    Public JwwColorType As JwwColor

    ''' <summary>
    ''' Returns True only when all ten colours could be read.
    ''' </summary>
    Function GetColor() As Boolean

        Dim strColor(9) As String

        Using key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Jw_cad\Jw_win")
            If key Is Nothing Then Return False
            For i As Integer = 0 To 9
                Dim objColor As Object = key.GetValue("Color0" & i)
                If Not TypeOf objColor Is Integer Then Return False
                strColor(i) = Hex(objColor)
            Next
        End Using

        With JwwColorType
            .strColor00 = strColor(0) : .strColor01 = strColor(1) : .strColor02 = strColor(2)
            .strColor03 = strColor(3) : .strColor04 = strColor(4) : .strColor05 = strColor(5)
            .strColor06 = strColor(6) : .strColor07 = strColor(7) : .strColor08 = strColor(8)
            .strColor09 = strColor(9)
        End With
        Return True

    End Function

End Class
