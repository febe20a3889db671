''' <summary>
''' Draws a pair of closed rectangles, and optionally a connecting line, beside a two-point
''' reference line read from the shared jwc temp data, then writes them out through MakeJwwObject.
''' Form1_Load reads the temp data, loads palette colours and restores the last inputs from
''' gakubuchi.dat. Button1 validates the three text boxes, builds the geometry in works, writes the
''' temp output and saves the inputs before closing. Any close ends the application, so each run
''' handles one drawing request.
''' </summary>
Public Class Form1

    Dim JwwColor As New GetJwwRegistColor
    ''' <summary>
    ''' Only slots 0 and 1 are filled, by InputCheck, and bytErr_no picks one of them for the
    ''' message in Button1_Click.
    ''' </summary>
    Dim strErr_mes(3) As String
    Dim bytErr_no As Byte
    Dim intGlayScale As Integer
    Dim strProFoldName, strOutPutFoldName As String

    ''' <summary>
    ''' True only when JwwColor.GetColor succeeded in Form1_Load; until then Working_Array.ColorType
    ''' is not filled from it, so LineColor_SelectedIndexChanged leaves the fore colour alone.
    ''' </summary>
    Dim blnColorChangeMode As Boolean

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Any close, including the one on a failed load, ends the whole program.
        ' Application.Exit raises FormClosing again; that close does not call it once more.
        If e.CloseReason <> CloseReason.ApplicationExitCall Then Application.Exit()

    End Sub

    Private Sub works()

        Dim sx_start_SudanLineX, sy_start_SudanLineY As Double
        Dim ex_end_SudanLineX, ey_end_SudanLineY As Double
        Dim sx_start_perpendicularX, sy_start_perpendicularY As Double
        Dim sx_start_D0LineX, sy_start_D0LineY As Double
        Dim ex_end_D0LineX, ey_end_D0LineY As Double
        Dim arr_lin_data_02 As New List(Of Double)
        Dim bndoubleKAED0, bndoubleD0HIROHABA, bndoubleHIROHABA As Double
        Dim bndoubleKakudo As Double
        Dim bndoubleDaH As Double
        Dim bndoubleDik As Double
        '/////////////////////////////////////////////////////////////
        sx_start_SudanLineX = CDbl(CL.JwcTempData.SudtHeader.strHp(1, 1))    '01
        sy_start_SudanLineY = CDbl(CL.JwcTempData.SudtHeader.strHp(2, 1))    '01
        ex_end_SudanLineX = CDbl(CL.JwcTempData.SudtHeader.strHp(1, 2))    '02
        ey_end_SudanLineY = CDbl(CL.JwcTempData.SudtHeader.strHp(2, 2))    '02
        sx_start_perpendicularX = CDbl(CL.JwcTempData.SudtHeader.strHp(1, 3))    '03
        sy_start_perpendicularY = CDbl(CL.JwcTempData.SudtHeader.strHp(2, 3))    '03
        bndoubleKakudo = Angle_Calc.LineAngle(sx_start_SudanLineX, sy_start_SudanLineY, ex_end_SudanLineX, ey_end_SudanLineY)    '角度算出
        bndoubleDik = kyori.Kyori(sx_start_SudanLineX, sy_start_SudanLineY, ex_end_SudanLineX, ey_end_SudanLineY)       '距離算出
        bndoubleD0HIROHABA = Val(TextBox2.Text)       '額縁の幅
        bndoubleKAED0 = Val(TextBox1.Text)           '額縁Ｄ
        bndoubleDaH = Val(TextBox3.Text)              '額縁つばH
        ' Height of both rectangles is the third point's distance from the reference line, made
        ' positive, plus the TextBox3 value.
        bndoubleHIROHABA = Math.Abs(GetPerpendicular.Distance(sx_start_SudanLineX, sy_start_SudanLineY, ex_end_SudanLineX, ey_end_SudanLineY, sx_start_perpendicularX, sy_start_perpendicularY)) + bndoubleDaH
        ' Points are laid out as if the line ran along +X from its start; the line's angle is
        ' passed to MakeLine separately. With start (0,0), TextBox2 20, TextBox1 30 and height
        ' 150, the five points are (-20,0) (-20,150) (-50,150) (-50,0) (-20,0), which closes the
        ' rectangle.
        arr_lin_data_02.Add(sx_start_SudanLineX - bndoubleD0HIROHABA)
        arr_lin_data_02.Add(sy_start_SudanLineY)
        arr_lin_data_02.Add(sx_start_SudanLineX - bndoubleD0HIROHABA)
        ' The inner top corner is kept for the optional connecting line drawn below.
        sx_start_D0LineX = sx_start_SudanLineX - bndoubleD0HIROHABA
        arr_lin_data_02.Add(sy_start_SudanLineY + bndoubleHIROHABA)
        sy_start_D0LineY = sy_start_SudanLineY + bndoubleHIROHABA
        arr_lin_data_02.Add(sx_start_SudanLineX - bndoubleD0HIROHABA - bndoubleKAED0)
        arr_lin_data_02.Add(sy_start_SudanLineY + bndoubleHIROHABA)
        arr_lin_data_02.Add(sx_start_SudanLineX - bndoubleD0HIROHABA - bndoubleKAED0)
        arr_lin_data_02.Add(sy_start_SudanLineY)
        arr_lin_data_02.Add(sx_start_SudanLineX - bndoubleD0HIROHABA)
        arr_lin_data_02.Add(sy_start_SudanLineY)

        ' The layer is set before drawing, so both rectangles go on the ComboBox27 layer; the +1
        ' on the colour and line combos turns a zero-based list index into a one-based number.
        Call MakeJwwObject.WriteLay(ComboBox27.SelectedIndex)
        Call MakeJwwObject.MakeLine(sx_start_SudanLineX, sy_start_SudanLineY, _
                                        arr_lin_data_02.ToArray, _
                                        ComboBox21.SelectedIndex + 1, _
                                        ComboBox25.SelectedIndex + 1, bndoubleKakudo, 0)

        arr_lin_data_02.Clear()
        ' Mirror of the first rectangle: it lies outside the end point, growing toward +X by the
        ' TextBox2 and TextBox1 amounts.
        arr_lin_data_02.Add(ex_end_SudanLineX + bndoubleD0HIROHABA)
        arr_lin_data_02.Add(ey_end_SudanLineY)
        arr_lin_data_02.Add(ex_end_SudanLineX + bndoubleD0HIROHABA)
        ex_end_D0LineX = ex_end_SudanLineX + bndoubleD0HIROHABA
        arr_lin_data_02.Add(ey_end_SudanLineY + bndoubleHIROHABA)
        ey_end_D0LineY = ey_end_SudanLineY + bndoubleHIROHABA
        arr_lin_data_02.Add(ex_end_SudanLineX + bndoubleD0HIROHABA + bndoubleKAED0)
        arr_lin_data_02.Add(ey_end_SudanLineY + bndoubleHIROHABA)
        arr_lin_data_02.Add(ex_end_SudanLineX + bndoubleD0HIROHABA + bndoubleKAED0)
        arr_lin_data_02.Add(ey_end_SudanLineY)
        arr_lin_data_02.Add(ex_end_SudanLineX + bndoubleD0HIROHABA)
        arr_lin_data_02.Add(ey_end_SudanLineY)

        Call MakeJwwObject.MakeLine(ex_end_SudanLineX, ey_end_SudanLineY, _
                                                    arr_lin_data_02.ToArray, _
                                                    ComboBox21.SelectedIndex + 1, _
                                                    ComboBox25.SelectedIndex + 1, bndoubleKakudo, 0)
        ' Cleared so the optional line does not carry the second rectangle's points.
        arr_lin_data_02.Clear()

        If CheckBox1.Checked = True Then
            arr_lin_data_02.Add(sx_start_D0LineX)
            arr_lin_data_02.Add(sy_start_D0LineY)
            ' Length is the line length plus twice TextBox2. From the first rectangle's inner top
            ' corner this ends at end X plus TextBox2 only when the line runs horizontally left to
            ' right, for example (-20,150) to (1020,150) for a line from 0 to 1000.
            arr_lin_data_02.Add(sx_start_D0LineX + bndoubleDik + bndoubleD0HIROHABA * 2)
            arr_lin_data_02.Add(sy_start_D0LineY)
            ' The optional line gets its own layer, colour and line type from ComboBox3, ComboBox1
            ' and ComboBox2, but is still based on the start point and angle.
            Call MakeJwwObject.WriteLay(ComboBox3.SelectedIndex)
            Call MakeJwwObject.MakeLine(sx_start_SudanLineX, sy_start_SudanLineY, _
                                            arr_lin_data_02.ToArray, _
                                            ComboBox1.SelectedIndex + 1, _
                                            ComboBox2.SelectedIndex + 1, bndoubleKakudo, 0)
        End If
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        blnCheckState = True
        blnCheckState = False

        ' blnCheckState is False by this point, so the else branch runs, and strProFoldName stays
        ' unset. Settings are then read and written as a bare file name, which resolves against
        ' the current directory.
        If blnCheckState = True Then
            strFoldName = "C:\jww\test\gakubuchi\"
            strProFoldName = "C:\Users\user01\Desktop\"
            strOutPutFoldName = "C:\Users\user01\Desktop\"
        Else
            strFoldName = ""
            strOutPutFoldName = ""
        End If

        ' Without the temp data there is nothing to draw, so the form closes, which also ends the
        ' application through FormClosing.
        If CL.Jwc_Temp_Get(strFoldName & strFileName, 0) = False Then
            MsgBox("正常に【 jwc_temp.txt 】が読込出来ません。" & vbNewLine & vbNewLine & "このまま続けることができません。", vbCritical + vbOKOnly + vbDefaultButton1, Me.Text)
            Me.Close()
            Exit Sub
        End If

        If JwwColor.GetColor Then

            blnColorChangeMode = True

            ' Entries 1 to 9 fill the pen colours and strColor00 fills the background; each string
            ' goes through ColorName first.
            Dim sColor As String() = ColorName(JwwColor.JwwColorType.strColor01)
            Working_Array.ColorType(1) = Color.FromArgb(sColor(0), sColor(1), sColor(2))

            sColor = ColorName(JwwColor.JwwColorType.strColor02)
            Working_Array.ColorType(2) = Color.FromArgb(sColor(0), sColor(1), sColor(2))

            sColor = ColorName(JwwColor.JwwColorType.strColor03)
            Working_Array.ColorType(3) = Color.FromArgb(sColor(0), sColor(1), sColor(2))

            sColor = ColorName(JwwColor.JwwColorType.strColor04)
            Working_Array.ColorType(4) = Color.FromArgb(sColor(0), sColor(1), sColor(2))

            sColor = ColorName(JwwColor.JwwColorType.strColor05)
            Working_Array.ColorType(5) = Color.FromArgb(sColor(0), sColor(1), sColor(2))

            sColor = ColorName(JwwColor.JwwColorType.strColor06)
            Working_Array.ColorType(6) = Color.FromArgb(sColor(0), sColor(1), sColor(2))

            sColor = ColorName(JwwColor.JwwColorType.strColor07)
            Working_Array.ColorType(7) = Color.FromArgb(sColor(0), sColor(1), sColor(2))

            sColor = ColorName(JwwColor.JwwColorType.strColor08)
            Working_Array.ColorType(8) = Color.FromArgb(sColor(0), sColor(1), sColor(2))

            sColor = ColorName(JwwColor.JwwColorType.strColor09)
            Working_Array.ColorType(9) = Color.FromArgb(sColor(0), sColor(1), sColor(2))

            sColor = ColorName(JwwColor.JwwColorType.strColor00)
            Working_Array.BackColorType = Color.FromArgb(sColor(0), sColor(1), sColor(2))

        Else

            blnColorChangeMode = False

        End If

        ' The current layer group is read as hex, so "A" gives 10 and reads its scale, strHs(11).
        intGlayScale = CInt(CL.JwcTempData.SudtHeader.strHs(CInt(CDbl("&H" & CL.JwcTempData.SudtHeader.strDefGlay) + 1)))

        ' Runs last so that restoring ComboBox21 and ComboBox1 fires
        ' LineColor_SelectedIndexChanged after the palette is ready.
        Call Load_Setting()

    End Sub

    Private Sub LineColor_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox21.SelectedIndexChanged, ComboBox1.SelectedIndexChanged

        ' The same handler serves both colour combos; the background always follows the loaded
        ' background colour, and the text takes the pen colour for the chosen entry.
        DirectCast(sender, ComboBox).BackColor = Working_Array.BackColorType

        If blnColorChangeMode Then
            DirectCast(sender, ComboBox).ForeColor = Working_Array.ColorType(DirectCast(sender, ComboBox).SelectedIndex + 1)
        End If

    End Sub

    ''' <summary>
    ''' Returns red, green and blue as "&amp;H" hex strings, which Color.FromArgb receives through
    ''' VB's implicit string-to-integer conversion.
    ''' </summary>
    Private Function ColorName(strColorName As String) As String()

        Dim strVal As String = "000000"
        Dim sColor(2) As String

        ' Left-pads to six hex digits and keeps the last six, so "FF" becomes "0000FF".
        strVal = Microsoft.VisualBasic.Right(strVal & strColorName, 6)

        ' The lowest byte is red and the highest is blue, so "0000FF" gives red 255, green 0 and
        ' blue 0.
        sColor(0) = "&H" & Microsoft.VisualBasic.Right(strVal, 2)
        sColor(1) = "&H" & Mid(strVal, 3, 2)
        sColor(2) = "&H" & Microsoft.VisualBasic.Left(strVal, 2)

        Return sColor

    End Function

    ''' <summary>
    ''' Returns False at the first empty or invalid box and sets bytErr_no to 1 (未入力) or 0 (不正な値),
    ''' which selects the message in strErr_mes.
    ''' </summary>
    Private Function InputCheck() As Boolean

        strErr_mes(0) = "不正な値です。"
        strErr_mes(1) = "未入力です。"

        If TextBox1.Text = "" Then
            bytErr_no = 1           ''エラー番号
            TextBox1.Focus()
            Return False            ''エラーがある場合は、【 False 】を返す
        End If
        ' Val reads only a leading number, so "12mm" passes as 12, while "abc" reads as 0 and
        ' fails here. In TextBox2 and TextBox3 the same "abc" passes as 0.
        If Val(TextBox1.Text) < 10 Then
            bytErr_no = 0           ''エラー番号
            TextBox1.Focus()
            Return False            ''エラーがある場合は、【 False 】を返す
        End If

        If TextBox2.Text = "" Then
            bytErr_no = 1           ''エラー番号
            TextBox2.Focus()
            Return False            ''エラーがある場合は、【 False 】を返す
        End If
        If Val(TextBox2.Text) < 0 Then
            bytErr_no = 0           ''エラー番号
            TextBox2.Focus()
            Return False            ''エラーがある場合は、【 False 】を返す
        End If

        If TextBox3.Text = "" Then
            bytErr_no = 1           ''エラー番号
            TextBox3.Focus()
            Return False            ''エラーがある場合は、【 False 】を返す
        End If
        If Val(TextBox3.Text) < 0 Then
            bytErr_no = 0           ''エラー番号
            TextBox3.Focus()
            Return False            ''エラーがある場合は、【 False 】を返す
        End If


        Return True

    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        '/////////////////////////////////////////////////////////////////
        ' 入力チェックがＯＫのなら
        '/////////////////////////////////////////////////////////////////
        If InputCheck() = False Then MsgBox(strErr_mes(bytErr_no), vbCritical + vbOKOnly + vbDefaultButton1, Me.Text) : Exit Sub

        ' Order matters: the geometry must be built before Write_TempTextData writes it out, and
        ' settings are saved only after a valid run.
        Call works()

        Call MakeJwwObject.Write_TempTextData()
        Call Save_Setting()

        ' Closing ends the program through FormClosing.
        Me.Close()

    End Sub

    Private Sub Save_Setting()

        Dim fn As Short

        Try
            fn = FreeFile()
            FileOpen(fn, strProFoldName & "gakubuchi.dat", OpenMode.Output, OpenAccess.Write)
            ' The form title is written first as a header line; Load_Setting accepts the file only
            ' if that line contains サッシ額縁.
            PrintLine(fn, Me.Text)
            ' The line order here must match the reads in Load_Setting exactly, since values are
            ' matched by position alone.
            PrintLine(fn, ComboBox1.SelectedIndex)
            PrintLine(fn, ComboBox2.SelectedIndex)
            PrintLine(fn, ComboBox3.SelectedIndex)
            PrintLine(fn, ComboBox21.SelectedIndex)
            PrintLine(fn, ComboBox25.SelectedIndex)
            PrintLine(fn, TextBox1.Text)
            PrintLine(fn, TextBox2.Text)
            PrintLine(fn, TextBox3.Text)
            ' The Boolean is written as True or False, which CBool turns back into a Boolean on
            ' load.
            PrintLine(fn, CheckBox1.Checked)
        Catch e As System.IO.FileNotFoundException

            FileClose(fn)

        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text)
        Finally
            FileClose(fn)
        End Try

    End Sub

    Private Sub Load_Setting()

        Dim sBuf As String
        Dim fn As Short

        Try
            fn = FreeFile()
            FileOpen(fn, strProFoldName & "gakubuchi.dat", OpenMode.Input, OpenAccess.Read)

            sBuf = LineInput(fn)
            ' A file with a different header is ignored and the controls keep their defaults;
            ' Finally still closes it.
            If InStr(sBuf, "サッシ額縁") = 0 Then Exit Sub

            sBuf = LineInput(fn)   '' 0
            ' Val makes a non-numeric line read as index 0 instead of throwing.
            ComboBox1.SelectedIndex = CInt(Val(sBuf))
            sBuf = LineInput(fn)   '' 1
            ComboBox2.SelectedIndex = CInt(Val(sBuf))
            sBuf = LineInput(fn)   '' 2
            ComboBox3.SelectedIndex = CInt(Val(sBuf))
            sBuf = LineInput(fn)   '' 3
            ComboBox21.SelectedIndex = CInt(Val(sBuf))
            sBuf = LineInput(fn)   '' 4
            ComboBox25.SelectedIndex = CInt(Val(sBuf))
            sBuf = LineInput(fn)   '' 5
            TextBox1.Text = sBuf
            sBuf = LineInput(fn)   '' 6
            TextBox2.Text = sBuf
            sBuf = LineInput(fn)   '' 7
            TextBox3.Text = sBuf
            sBuf = LineInput(fn)   '' 8
            CheckBox1.Checked = CBool(sBuf)

            FileClose(fn)

        Catch e As System.IO.FileNotFoundException

            FileClose(fn)

        Catch e As System.IO.EndOfStreamException

            FileClose(fn)

        Catch e As System.IO.DirectoryNotFoundException

            FileClose(fn)

        Catch e As System.IO.DriveNotFoundException

            FileClose(fn)

        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text)
        Finally
            FileClose(fn)
        End Try

    End Sub


End Class
