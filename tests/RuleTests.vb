''' <summary>
''' Checks the geometry helpers against hand-worked values: line angles in degrees, the sign of the
''' perpendicular distance, and MakeLine's rotation with the file rewrite.
''' </summary>
Public Class RuleTests

    <Fact>
    Public Sub AngleLeftOfReferenceAndOnVerticalLine()
        Assert.Equal(135.0, Angle_Calc.LineAngle(0, 0, -1, 1), 9)
        Assert.Equal(-135.0, Angle_Calc.LineAngle(0, 0, -1, -1), 9)
        ' The negative x axis gives 180, not -180.
        Assert.Equal(180.0, Angle_Calc.LineAngle(0, 0, -1, 0), 9)
        Assert.Equal(90.0, Angle_Calc.LineAngle(5, 5, 5, 9), 9)
        Assert.Equal(-90.0, Angle_Calc.LineAngle(5, 5, 5, 1), 9)
    End Sub

    <Fact>
    Public Sub PerpendicularIsPositiveLeftOfLineAndNegativeRight()
        Assert.Equal(80.0, GetPerpendicular.Distance(0, 0, 1000, 0, 500, 80), 9)
        Assert.Equal(-80.0, GetPerpendicular.Distance(0, 0, 1000, 0, 500, -80), 9)
    End Sub

    <Fact>
    Public Sub LinesTurnAboutTheirBasePointAndFileLosesHq()
        Environment.CurrentDirectory = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName
        IO.File.WriteAllText("jwc_temp.txt", "hq" & vbCrLf)
        MakeJwwObject.WriteLay(10)
        ' A 90-degree turn about (100,100) maps (110,100) to (100,110), (110,120) to (80,110) and
        ' (100,120) to (80,100). The cosine's tiny remainder disappears in six-decimal formatting.
        MakeJwwObject.MakeLine(100, 100, {110, 100, 110, 120, 100, 120}, 3, 9, 90, 0)
        MakeJwwObject.Write_TempTextData()
        Assert.Equal({"lyA", "lc3", "lt9", "100 110 80 110", "80 110 80 100"}, IO.File.ReadAllLines("jwc_temp.txt"))
    End Sub

End Class
