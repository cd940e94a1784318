Imports PCOLCK

Public Class StartTests

    <Fact>
    Public Sub Start_LoadsTheBoltGradeAndMemberTables()
        ' The Using block disposes the form that StartMain returns once the checks finish.
        Using frm As frmMain = StartMain()
            Assert.Equal({"M12", "M16", "M20", "M22", "M24", "M27"}, frm.ComboBox3.Items.Cast(Of Object).Select(Function(i) i.ToString()))
            Assert.Equal({"SNR400B", "SNR490B"}, frm.ComboBox1.Items.Cast(Of Object).Select(Function(i) i.ToString()))
            ' The member table is indexed from 1, so its 58 entries run from MemList(1) to
            ' MemList(58).
            Assert.Equal(58, MemListNum)
            Assert.Equal("H-150x75x5x7", MemList(1).Name)
            Assert.Equal("○-355.6x6", MemList(58).Name)
        End Using
    End Sub

End Class
