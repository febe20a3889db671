' Drives Form1 end to end on a real hand-off file. Each test writes jwc_temp.txt into a fresh
' current folder and runs the form through RunForm, pressing buttons from the Shown handler. It
' then checks CL.JwcTempData or the file's lines, and sometimes how many other forms opened.
' Button2 leaves the file untouched; Button1 replaces it with drawn records.
Imports System.IO

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs Form1 as the program does, against a jwc_temp.txt in a fresh current folder.
''' </summary>
Public Class FormTests

    ''' <summary>
    ''' Jwc_Temp_Get skips hq and hk 0; the hs record gives strHs(1) "1" and strHs(16) "7". A file
    ''' still starting with hq has not been rewritten.
    ''' </summary>
    Private Const Header As String = "hq" & vbCrLf & "hk 0" & vbCrLf & "hs 1 100 50 50 60 1 1 1 1 50 50 1 50 50 50 7" & vbCrLf

    Private Sub WriteTemp(ByVal points As String)
        ' strFoldName "" makes the form use the current directory. That directory is process-wide,
        ' which is why the assembly attribute runs tests one at a time.
        Environment.CurrentDirectory = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        ' Nothing writes no file. lgA sets strDefGlay to "A"; the ly, lc and lt lines match no
        ' record Jwc_Temp_Get reads.
        If points IsNot Nothing Then File.WriteAllText("jwc_temp.txt", Header & points & "lgA" & vbCrLf & "ly4" & vbCrLf & "lc3" & vbCrLf & "lt1" & vbCrLf)
    End Sub

    ''' <summary>
    ''' Runs the form on its own thread with a message loop, calls act once it is shown, closes each
    ''' message box that opens and returns how many did.
    ''' </summary>
    Private Function RunForm(ByVal act As Action(Of Form1)) As Integer
        Dim boxes As Integer
        Dim failure As Exception = Nothing
        ' Windows Forms needs an STA thread with its own message loop; boxes and failure are read
        ' only after Join, once that thread has ended.
        Dim thread As New Threading.Thread(
            Sub()
                Dim form As New Form1
                ' Every 100 ms on the form's thread, each open form other than the test's own is
                ' closed and counted.
                Dim timer As New Timer With {.Interval = 100}
                AddHandler timer.Tick,
                    Sub()
                        ' ToArray takes a copy, because closing a form changes OpenForms during
                        ' the loop.
                        For Each open As Form In Application.OpenForms.Cast(Of Form).ToArray()
                            If open IsNot form Then open.Close() : boxes += 1
                        Next
                    End Sub
                AddHandler form.Shown,
                    Sub()
                        ' Keeping the exception and closing the form lets Application.Run return,
                        ' so RunForm can rethrow it on the test thread.
                        Try
                            act(form)
                        Catch ex As Exception
                            failure = ex
                            form.Close()
                        End Try
                    End Sub
                timer.Start()
                Application.Run(form)
                timer.Dispose()
            End Sub)
        thread.SetApartmentState(Threading.ApartmentState.STA)
        thread.Start()
        Assert.True(thread.Join(30000), "the form did not close")
        If failure IsNot Nothing Then Throw failure
        Return boxes
    End Function

    Private Sub Fill(ByVal form As Form1)
        form.TextBox1.Text = "20" : form.TextBox2.Text = "10" : form.TextBox3.Text = "5"
        form.CheckBox1.Checked = True
        form.ComboBox21.SelectedIndex = 1 : form.ComboBox25.SelectedIndex = 2 : form.ComboBox27.SelectedIndex = 4
        form.ComboBox1.SelectedIndex = 8 : form.ComboBox2.SelectedIndex = 0 : form.ComboBox3.SelectedIndex = 15
    End Sub

    <Fact>
    Public Sub StartReadsPointsAndScalesAndCancelDrawsNothing()
        ' Cancelling must still have read the header values, while the file keeps its hq first
        ' line.
        WriteTemp("hp1 0 0" & vbCrLf & "hp2 1820 0" & vbCrLf & "hp3 910 90" & vbCrLf)
        RunForm(Sub(form) form.Button2.PerformClick())
        With CL.JwcTempData.SudtHeader
            Assert.Equal({"1820", "0", "910", "90"}, {.strHp(1, 2), .strHp(2, 2), .strHp(1, 3), .strHp(2, 3)})
            Assert.Equal({"1", "7"}, {.strHs(1), .strHs(16)})
            Assert.Equal("A", .strDefGlay)
        End With
        Assert.Equal("hq", File.ReadAllLines("jwc_temp.txt")(0))
    End Sub

    <Fact>
    Public Sub NoFileShowsMessageAndCloses()
        WriteTemp(Nothing)
        ' The empty action works only if the form closes itself after the one extra form; no file
        ' is created.
        Assert.Equal(1, RunForm(Sub(form)
                                End Sub))
        Assert.False(File.Exists("jwc_temp.txt"))
    End Sub

    <Fact>
    Public Sub RunDrawsBothProfilesAndSillOnSlantedLine()
        ' The line (0,0)-(600,800) is 1000 long, and (236,448) gives (600·448 − 800·236)/1000 =
        ' 80, so the third point lies 80 to the left. The expected records are one closed
        ' four-line outline at each end, then a layer F line joining them. The hq line is gone.
        WriteTemp("hp1 0 0" & vbCrLf & "hp2 600 800" & vbCrLf & "hp3 236 448" & vbCrLf)
        RunForm(Sub(form)
                    Fill(form)
                    form.Button1.PerformClick()
                End Sub)
        Assert.Equal({"ly4", "lc2", "lt3", "-6 -8 -74 43", "-74 43 -86 27", "-86 27 -18 -24", "-18 -24 -6 -8",
                      "lc2", "lt3", "606 808 538 859", "538 859 550 875", "550 875 618 824", "618 824 606 808",
                      "lyF", "lc9", "lt1", "-74 43 538 859"}, File.ReadAllLines("jwc_temp.txt"))
    End Sub

    <Fact>
    Public Sub EmptyOrInvalidFieldLeavesFileAsItWas()
        ' Each pass breaks one field; exactly one extra form must open and the file must stay byte
        ' for byte.
        For Each wrong As Action(Of Form1) In {Sub(form As Form1) form.TextBox3.Text = "",
                                               Sub(form As Form1) form.TextBox1.Text = "5",
                                               Sub(form As Form1) form.TextBox2.Text = "-1",
                                               Sub(form As Form1) form.TextBox3.Text = "-1"}
            WriteTemp("hp1 0 0" & vbCrLf & "hp2 1000 0" & vbCrLf & "hp3 500 80" & vbCrLf)
            Dim before As String = File.ReadAllText("jwc_temp.txt")
            Dim boxes As Integer = RunForm(Sub(form)
                                               Fill(form)
                                               wrong(form)
                                               form.Button1.PerformClick()
                                               ' After the refused Button1 the form stays open, so
                                               ' Button2 ends the run.
                                               form.Button2.PerformClick()
                                           End Sub)
            Assert.Equal(1, boxes)
            Assert.Equal(before, File.ReadAllText("jwc_temp.txt"))
        Next
    End Sub

    <Fact>
    Public Sub SettingsComeBackOnNextStart()
        WriteTemp("hp1 0 0" & vbCrLf & "hp2 1000 0" & vbCrLf & "hp3 500 80" & vbCrLf)
        RunForm(Sub(form)
                    Fill(form)
                    form.Button1.PerformClick()
                End Sub)
        ' The first run replaced the file with drawn records, so the second start needs a fresh
        ' hand-off file.
        File.WriteAllText("jwc_temp.txt", Header & "hp1 0 0" & vbCrLf & "lg0" & vbCrLf)
        Dim shown As String = ""
        RunForm(Sub(form)
                    shown = String.Join(" ", form.TextBox1.Text, form.TextBox2.Text, form.TextBox3.Text, form.CheckBox1.Checked,
                                        form.ComboBox21.SelectedIndex, form.ComboBox25.SelectedIndex,
                                        form.ComboBox1.SelectedIndex, form.ComboBox2.SelectedIndex, form.ComboBox3.SelectedIndex)
                    form.Button2.PerformClick()
                End Sub)
        Assert.Equal("20 10 5 True 1 2 8 0 15", shown)
    End Sub

    <Fact>
    Public Sub ColourListsShowJwCadColoursOnlyWhenStored()
        Const Key As String = "Software\Jw_cad\Jw_win"
        ' Values are 0x00BBGGRR: Color02 &HFF is pure red and Color00 &HFFFFFF is white, the
        ' colours entry 1 should show.
        Dim colours() As Integer = {&HFFFFFF, 0, &HFF, &H8000, &HFF0000, &HFF00FF, &H80FF, &H808000, &H808080, &HFF80FF}
        Dim fore, back As Color
        Dim pick As Action(Of Form1) = Sub(form)
                                           form.ComboBox21.SelectedIndex = 1
                                           fore = form.ComboBox21.ForeColor : back = form.ComboBox21.BackColor
                                           form.Button2.PerformClick()
                                       End Sub
        WriteTemp("hp1 0 0" & vbCrLf)
        Try
            Using stored As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(Key)
                For i As Integer = 0 To 9
                    stored.SetValue("Color0" & i, colours(i), Microsoft.Win32.RegistryValueKind.DWord)
                Next
            End Using
            RunForm(pick)
            Assert.Equal(Color.FromArgb(255, 0, 0).ToArgb(), fore.ToArgb())
            Assert.Equal(Color.White.ToArgb(), back.ToArgb())
        Finally
            ' With False, DeleteSubKeyTree does not throw if the key is gone.
            Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(Key, False)
        End Try
        ' Without the key the list keeps the default SystemColors.WindowText.
        RunForm(pick)
        Assert.Equal(SystemColors.WindowText, fore)
    End Sub

End Class
