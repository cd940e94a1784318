Option Strict Off
Option Explicit On

Public Class frmNewProject

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click, Button2.Click

        ' As in dlgAddListH: Tag is "OK" only when OK was pressed and the entries are accepted.
        Me.Tag = ""

        If sender.name = "Button1" Then

            If TextBox10.Text.Trim = "" Then
                MsgBox("データファイル名を入力して下さい。", MsgBoxStyle.Exclamation)
                TextBox10.Focus()
                Exit Sub
            End If

            With ProjectData
                .Code = TextBox1.Text
                .Name = TextBox2.Text
                .Address = TextBox3.Text
                .Kenchiku = TextBox4.Text
                .Sekkou = TextBox5.Text
                .Sekkei = TextBox6.Text
                .DateD1 = TextBox7.Text
                .DateD2 = TextBox8.Text
                .DateD3 = TextBox9.Text
            End With
            ' The file goes into the data folder with the .pckd extension. The folder may not exist
            ' yet (the default one on a first run), and the save prompts write there directly.
            System.IO.Directory.CreateDirectory(DataPath)
            DataFile = System.IO.Path.Combine(DataPath, System.IO.Path.ChangeExtension(TextBox10.Text.Trim, ".pckd"))

            Me.Tag = "OK"

        End If

        Me.Close()

    End Sub

End Class
