Imports PCOLCK

Public Class EditTests

    Private ReadOnly Path As String = IO.Path.Combine(IO.Path.GetTempPath(), "edit.pckd")

    <Fact>
    Public Sub BoltSize_RaisesLaTo8d_AndAShorterLaIsRefused()
        SetSampleProject()
        Using frm As frmMain = OpenFromRecentFiles(Path)
            frm.ComboBox3.SelectedIndex = 4
            Assert.Equal(5, ColBase(1).Bolt.Index)
            Assert.Equal("192", frm.NumTextBox1.Text)

            Fire(frm.NumTextBox1, "OnEnter")
            frm.NumTextBox1.Text = "150"
            Dim refused As Boolean = False
            WhenShown(Of Form)(Sub(m)
                                   refused = True
                                   m.Close()
                               End Sub)
            Fire(frm.NumTextBox1, "OnValidated")
            Assert.True(refused)
            Assert.Equal("192", frm.NumTextBox1.Text)
            Assert.Equal(192.0F, ColBase(1).Bolt.la)
        End Using
    End Sub

    <Fact>
    Public Sub SNR490B_IsRefusedForM12()
        SetSampleProject()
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
    Public Sub FoundationBeam_TakesTheBasePlateWidthPlus200()
        SetSampleProject()
        Using frm As frmMain = OpenFromRecentFiles(Path)
            frm.KisoType_1.Checked = True
            Assert.Equal(1, ColBase(1).KisoType)
            Assert.Equal("400", frm.Kiso_B.Text)
            Assert.True(frm.NumTextBoxA3.Visible)
        End Using
    End Sub

End Class
