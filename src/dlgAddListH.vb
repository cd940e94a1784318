' Collects four numbers labelled H, B, tw and tf, and reports through Tag whether they were
' accepted. Button1 and Button2 share one handler: Button1 checks that all four are above zero and
' sets Tag to "OK" only when every check passes, while Button2 just closes.
Option Strict Off
Option Explicit On

Public Class dlgAddListH

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' All four boxes start empty each time the form loads.
        NumTextBox1.Text = ""
        NumTextBox2.Text = ""
        NumTextBox3.Text = ""
        NumTextBox4.Text = ""

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click, Button2.Click

        ' Tag is cleared first, so it stays empty when Button2 is pressed or any check fails.
        Me.Tag = ""

        If sender.name = "Button1" Then

            ' Checks run in field order. The first value at or below zero shows a warning, focuses
            ' that box and exits without closing, so the dialog stays open.
            If NumTextBox1.Value <= 0 Then
                MsgBox("Hを入力して下さい。", MsgBoxStyle.Exclamation)
                NumTextBox1.Focus()
                Exit Sub
            End If

            If NumTextBox2.Value <= 0 Then
                MsgBox("Bを入力して下さい。", MsgBoxStyle.Exclamation)
                NumTextBox2.Focus()
                Exit Sub
            End If

            If NumTextBox3.Value <= 0 Then
                MsgBox("twを入力して下さい。", MsgBoxStyle.Exclamation)
                NumTextBox3.Focus()
                Exit Sub
            End If

            If NumTextBox4.Value <= 0 Then
                MsgBox("tfを入力して下さい。", MsgBoxStyle.Exclamation)
                NumTextBox4.Focus()
                Exit Sub
            End If

            Me.Tag = "OK"

        End If

        ' Button2 skips validation and closes here with Tag still empty.
        Me.Close()

    End Sub


End Class
