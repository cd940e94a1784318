Imports PCOLCK

''' <summary>
''' Every test builds the sample project, saves it to the shared edit.pckd and opens it from the
''' recent-files menu, so each test starts from the same saved base P1.
''' </summary>
Public Class EditTests

    Private ReadOnly Path As String = IO.Path.Combine(IO.Path.GetTempPath(), "edit.pckd")

    ''' <summary>True when entering La in the la box is refused with a message.</summary>
    Private Function LaIsRefused(ByVal frm As frmMain, ByVal La As String) As Boolean
        ' The la box is entered first, as a user would, before its text is changed; OnValidated
        ' then runs the check on the new text.
        Fire(frm.NumTextBox1, "OnEnter")
        frm.NumTextBox1.Text = La
        Dim refused As Boolean = False
        ' The handler is armed before OnValidated, because the refusal message is modal and blocks
        ' until the timer closes it; refused stays False if no modal form opens.
        WhenShown(Of Form)(Sub(m)
                               refused = True
                               m.Close()
                           End Sub)
        Fire(frm.NumTextBox1, "OnValidated")
        Return refused
    End Function

    <Fact>
    Public Sub BoltSize_RaisesLaTo8d_AndAShorterLaIsRefused()
        SetSampleProject()
        Using frm As frmMain = OpenFromRecentFiles(Path)
            ' ComboBox3 index 4 is stored as Bolt.Index 5, one higher, and la rises from the
            ' sample's 160 to 192.
            frm.ComboBox3.SelectedIndex = 4
            Assert.Equal(5, ColBase(1).Bolt.Index)
            Assert.Equal("192", frm.NumTextBox1.Text)

            ' 150 is below the raised la, so it is refused, and both the box and ColBase keep 192.
            Assert.True(LaIsRefused(frm, "150"))
            Assert.Equal("192", frm.NumTextBox1.Text)
            Assert.Equal(192.0F, ColBase(1).Bolt.la)
        End Using
    End Sub

    <Fact>
    Public Sub SNR490B_IsRefusedForM12()
        SetSampleProject()
        ' KyoudoIndex 2 is set before opening, so the form loads that grade; choosing ComboBox3
        ' index 0 then brings a message, closed by the handler, and the grade falls back to index
        ' 1, SNR400B.
        ColBase(1).Bolt.KyoudoIndex = 2
        Using frm As frmMain = OpenFromRecentFiles(Path)
            WhenShown(Of Form)(Sub(m) m.Close())
            frm.ComboBox3.SelectedIndex = 0
            Assert.Equal("SNR400B", frm.ComboBox1.Text)
            Assert.Equal(1, ColBase(1).Bolt.KyoudoIndex)
        End Using
    End Sub

    <Fact>
    Public Sub BoltPattern_FillsThePitchesFromTheMember()
        SetSampleProject()
        ' Pattern and pitches are zeroed first, so the asserts show them refilled from the
        ' H-150x150 member when ComboBox7 index 2, pattern 3, is chosen.
        ColBase(1).Bolt.Pattern = 0 : ColBase(1).Bolt.X = 0 : ColBase(1).Bolt.Y(1) = 0
        Using frm As frmMain = OpenFromRecentFiles(Path)
            frm.ComboBox7.SelectedIndex = 2
            Assert.Equal(3, ColBase(1).Bolt.Pattern)
            Assert.Equal(80.0F, ColBase(1).Bolt.X)
            Assert.Equal(70.0F, ColBase(1).Bolt.Y(1))
            Assert.Equal("110", frm.NumTextBoxD.Text)
        End Using
    End Sub

    <Fact>
    Public Sub FoundationBeam_TakesTheBasePlateWidthPlus200_AndALoadedBaseKeepsItsWidth()
        SetSampleProject()
        ReDim Preserve ColBase(2)
        ' P2 starts as a Clone of P1 with its own name, foundation type 2 and width 600.
        ColBase(2) = ColBase(1).Clone()
        ColBase(2).Name = "P2" : ColBase(2).KisoType = 2 : ColBase(2).KisoB = 600
        ColBaseNum = 2
        Using frm As frmMain = OpenFromRecentFiles(Path)
            ' Selecting P2 shows and keeps its stored width of 600, while P1, switched to
            ' foundation type 1, takes its base plate width plus 200: 200 + 200 = 400.
            frm.ListBox1.SelectedIndex = 1
            Assert.Equal("600", frm.Kiso_B.Text)
            Assert.Equal(600.0F, ColBase(2).KisoB)

            frm.ListBox1.SelectedIndex = 0
            frm.KisoType_1.Checked = True
            Assert.Equal(1, ColBase(1).KisoType)
            Assert.Equal("400", frm.Kiso_B.Text)
            Assert.Equal(400.0F, ColBase(1).KisoB)
            Assert.True(frm.NumTextBoxA3.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub SwitchingBases_ShowsTheStoredValues_AndKeepsTheLaCheck()
        SetSampleProject()
        ' T_Num 4 and D 300 are set on P1 before cloning, so P2 has them too; only P2's pattern
        ' differs, and pattern 1 hides the X box.
        ColBase(1).Bolt.T_Num = 4 : ColBase(1).Bolt.D = 300
        ReDim Preserve ColBase(2)
        ColBase(2) = ColBase(1).Clone()
        ColBase(2).Name = "P2" : ColBase(2).Bolt.Pattern = 1
        ColBaseNum = 2
        Using frm As frmMain = OpenFromRecentFiles(Path)
            frm.ListBox1.SelectedIndex = 1
            Assert.False(frm.NumTextBoxX.Visible)
            frm.ListBox1.SelectedIndex = 0
            Assert.True(frm.NumTextBoxX.Visible)
            Assert.Equal("300", frm.NumTextBoxD.Text)
            Assert.Equal("4本", frm.ComboBox5.Text)

            ' After switching back to P1, the la check still refuses 100, and la stays at the
            ' sample's 160.
            Assert.True(LaIsRefused(frm, "100"))
            Assert.Equal(160.0F, ColBase(1).Bolt.la)
        End Using
    End Sub

    <Fact>
    Public Sub TensionBoltCount_FollowsPitchAndPatternChanges_AndAMemberChangeClearsTheBolt()
        SetSampleProject()
        ColBase(1).Bolt.T_Num = 4
        Using frm As frmMain = OpenFromRecentFiles(Path)
            ' Y1 of 90 gives D 120 and keeps four bolts in tension; ComboBox7 index 1 then cuts
            ' the count to 2.
            frm.NumTextBoxY1.Text = "90"
            Fire(frm.NumTextBoxY1, "OnValidated")
            Assert.Equal("120", frm.NumTextBoxD.Text)
            Assert.Equal("4本", frm.ComboBox5.Text)
            Assert.Equal(4, ColBase(1).Bolt.T_Num)

            frm.ComboBox7.SelectedIndex = 1
            Assert.Equal("2本", frm.ComboBox5.Text)
            Assert.Equal(2, ColBase(1).Bolt.T_Num)

            ' ComboBox4 is cleared before index 0 is chosen again, so the member choice counts as
            ' a change; that empties the three bolt combos and the la box and leaves Grd1 with one
            ' row.
            frm.ComboBox4.SelectedIndex = -1
            frm.ComboBox4.SelectedIndex = 0
            Assert.Equal({-1, -1, -1}, {frm.ComboBox1.SelectedIndex, frm.ComboBox2.SelectedIndex, frm.ComboBox3.SelectedIndex})
            Assert.Equal("", frm.NumTextBox1.Text)
            Assert.Equal(1, frm.Grd1.Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub EnteringAnEmptyBox_DoesNotEndTheProgram()
        SetSampleProject()
        Using frm As frmMain = OpenFromRecentFiles(Path)
            ' Entering an empty box must not throw; the test passes if Fire returns.
            frm.NumTextBoxA1.Text = ""
            Fire(frm.NumTextBoxA1, "OnEnter")
        End Using
    End Sub

End Class
