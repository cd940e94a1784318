Option Strict Off
Option Explicit On

Public Class dlgAddListB

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click, Button2.Click

        ' As in dlgAddListH: Tag is "OK" only when OK was pressed and every field is positive.
        Me.Tag = ""

        If sender.name = "Button1" Then
            If NumTextBox1.Value <= 0 Then MsgBox("Hを入力して下さい。", MsgBoxStyle.Exclamation) : NumTextBox1.Focus() : Exit Sub
            If NumTextBox2.Value <= 0 Then MsgBox("Bを入力して下さい。", MsgBoxStyle.Exclamation) : NumTextBox2.Focus() : Exit Sub
            If NumTextBox3.Value <= 0 Then MsgBox("tを入力して下さい。", MsgBoxStyle.Exclamation) : NumTextBox3.Focus() : Exit Sub
            Me.Tag = "OK"
        End If

        Me.Close()

    End Sub

End Class
