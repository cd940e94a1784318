Imports PCOLCK

Public Class MemberTests

    Private ReadOnly Path As String = IO.Path.Combine(IO.Path.GetTempPath(), "member.pckd")

    <Fact>
    Public Sub AddedBoxMember_IsListedChosenAndGivesTheBasePlate()
        SetSampleProject()
        Using frm As frmMain = OpenFromRecentFiles(Path)
            ' RadioButton2 makes Button6 open the box-section dialog, dlgAddListB; RadioButton3
            ' below makes it open dlgAddListP.
            frm.RadioButton2.Checked = True
            ' Inputs of 200, 100 and 4.5 give the member □-200x100x4.5, which is added as member 2
            ' and chosen for P1, whose base plate becomes 200 by 300.
            WhenShown(Of dlgAddListB)(Sub(d)
                                          d.NumTextBox1.Text = "200"
                                          d.NumTextBox2.Text = "100"
                                          d.NumTextBox3.Text = "4.5"
                                          d.Button1.PerformClick()
                                      End Sub)
            frm.Button6.PerformClick()

            Assert.Equal(2, MemListNum)
            Assert.Equal("□-200x100x4.5", frm.ComboBox4.Text)
            Assert.Equal(2, ColBase(1).ColIndex)
            Assert.Equal(200.0F, ColBase(1).BasePL.B)
            Assert.Equal(300.0F, ColBase(1).BasePL.D)
        End Using
    End Sub

    <Fact>
    Public Sub PipeMemberWithAnEmptyField_AddsNothing()
        SetSampleProject()
        Using frm As frmMain = OpenFromRecentFiles(Path)
            frm.RadioButton3.Checked = True
            Dim tagAfterOk As Object = Nothing
            WhenShown(Of dlgAddListP)(Sub(d)
                                          d.NumTextBox1.Text = "216.3"
                                          ' Only the first field is filled, so OK raises a modal
                                          ' message, closed here; Tag is read right after OK to
                                          ' show the entry was not accepted, and Button2 then
                                          ' closes the dialog.
                                          WhenShown(Of Form)(Sub(m) m.Close())
                                          d.Button1.PerformClick()
                                          tagAfterOk = d.Tag
                                          d.Button2.PerformClick()
                                      End Sub)
            frm.Button6.PerformClick()

            Assert.NotEqual("OK", tagAfterOk)
            Assert.Equal(1, MemListNum)
            ' Nothing is added, so ComboBox4 is left with no selection.
            Assert.Equal(-1, frm.ComboBox4.SelectedIndex)
        End Using
    End Sub

End Class
