Option Strict Off
Option Explicit On

Public Class dlgAddListP

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click, Button2.Click

        ' As in dlgAddListH: Tag is "OK" only when OK was pressed and every field is positive.
        Me.Tag = ""

        If sender.name = "Button1" Then
            If Not CheckInput(NumTextBox1, "D") OrElse Not CheckInput(NumTextBox2, "t") Then Exit Sub
            Me.Tag = "OK"
        End If

        Me.Close()

    End Sub

End Class
