Imports PCOLCK

Public Class CalculationTests

    Private ReadOnly Path As String = IO.Path.Combine(IO.Path.GetTempPath(), "calc.pckd")

    <Fact>
    Public Sub OpenedColumnBase_IsDrawnAndChecked()
        SetSampleProject()
        Using frm As frmMain = OpenFromRecentFiles(Path)
            ' The drawing is on the screen: the column is drawn in dark red.
            Assert.True(ShownOnScreen(frm.Pict, Color.DarkRed))
            Assert.Equal({"110.0", "73.3", "2.182", "OK"}, {frm.Lb21.Text, frm.Lb22.Text, frm.Lb23.Text, frm.Lb24.Text})
            Assert.Equal(Color.LightGreen, frm.Lb24.BackColor)
            Assert.Equal(4, frm.Grd1.Rows.Count)
            Assert.Equal("(1)", frm.Grd1(1, 0))
            Assert.Equal("113,601.7", frm.Grd1(1, 1))
            Assert.Equal("NG", frm.Lb38.Text)
            Assert.Equal(Color.Yellow, frm.Lb38.BackColor)
            Assert.Equal({"8", "160", "既成品"}, {frm.Lb41.Text, frm.Lb42.Text, frm.Lb43.Text})
            With ColBase(1).Result
                Assert.True(.A_OK)
                Assert.False(.C_OK)
                Assert.Equal(3, .C_AcN)
                Assert.True(.S_Kiseihin)
            End With
        End Using
    End Sub

    <Fact>
    Public Sub AnchorShorterThanLe1_IsNGInYellow()
        SetSampleProject()
        ColBase(1).Bolt.la = 70
        Using frm As frmMain = OpenFromRecentFiles(Path)
            Assert.Equal("NG", frm.Lb24.Text)
            Assert.Equal(Color.Yellow, frm.Lb21.BackColor)
            Assert.False(ColBase(1).Result.A_OK)
        End Using
    End Sub

    <Fact>
    Public Sub AnchorLongerThanTheListedMaximum_IsCustomMade()
        SetSampleProject()
        ColBase(1).Bolt.la = 200
        Using frm As frmMain = OpenFromRecentFiles(Path)
            Assert.Equal("特注品", frm.Lb43.Text)
            Assert.Equal(Color.Yellow, frm.Lb43.BackColor)
            Assert.False(ColBase(1).Result.S_Kiseihin)
        End Using
    End Sub

    <Fact>
    Public Sub EightTensionedBolts_ListMoreThanTwentyAreas()
        SetSampleProject()
        With ColBase(1).Bolt
            .Pattern = 5 : .T_Num = 8 : .la = 250 : .X = 400 : .Y(1) = 400 : .Y(2) = 400 : .Y(3) = 400
        End With
        Using frm As frmMain = OpenFromRecentFiles(Path)
            Assert.True(frm.Grd1.Rows.Count > 21)
            Assert.NotEqual("", frm.Lb35.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ConeCutOnBothSides_CountsAllOfItBetweenTheCuts()
        ' Two bolts across, too far apart for their cones (radius 177.75) to meet. The first row is
        ' cut by the edge at 100 and by the half pitch at 35, the second by the half pitch only.
        SetSampleProject()
        With ColBase(1).Bolt
            .X = 400 : .a(1) = 100 : .T_Num = 4
        End With
        Dim Cr As Double = 177.75
        Dim Segment As Func(Of Double, Double) = Function(d) Cr * Cr * Math.Acos(d / Cr) - d * Math.Sqrt(Cr * Cr - d * d)
        Dim Circle As Double = Math.PI * Cr * Cr
        Dim Expected As Double = 2 * (Circle - Segment(100) - Segment(35)) + 2 * (Circle - Segment(35))
        Using frm As frmMain = OpenFromRecentFiles(Path)
            Assert.Equal(1.0, ColBase(1).Result.C_AcTotal / Expected, 3)
        End Using
    End Sub

    <Fact>
    Public Sub NoConeArea_LeavesNoCapacityOrVerdictBehind()
        ' The bolts stand 400 apart, on the faces of the beam of the default width 400.
        SetSampleProject()
        ColBase(1).Bolt.X = 400
        Using frm As frmMain = OpenFromRecentFiles(Path)
            Assert.Equal("NG", frm.Lb38.Text)
            frm.KisoType_1.Checked = True
            Assert.Equal("-", frm.Lb35.Text)
            Assert.Equal({"-", "-", "-"}, {frm.Lb36.Text, frm.Lb37.Text, frm.Lb38.Text})
            Assert.Equal(1, frm.Grd1.Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub CutThroughAVertex_LeavesThePolygonAsItWas()
        ' The vertex (-50, 50) of this pentagon lies on the cut y = 50, which is found on both of
        ' its edges and on the right side: three crossings.
        Dim X As Single() = {0, 0, 100, 100, 0, -50}, Y As Single() = {0, 0, 0, 100, 100, 50}
        Assert.Equal(5, Sepa_Polygon(-100, 50, 200, 50, X, Y, 5))
        Assert.Equal(New Single() {0, 0, 100, 100, 0, -50}, X)
    End Sub

End Class
