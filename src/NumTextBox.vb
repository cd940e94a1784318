Imports System.ComponentModel


Public Class NumTextBox
    Inherits System.Windows.Forms.TextBox

    Dim Indx As Integer
    Public NumberOfDigit As Integer

    Public Sub New()
        MyBase.New()
        NumberOfDigit = 8
        InitializeComponent()
        Me.ImeMode = Windows.Forms.ImeMode.Disable
    End Sub
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)

        MyBase.OnPaint(e)

    End Sub
    Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)

        MyBase.OnKeyPress(e)

        ' Selected text, which the typed digit replaces, does not count toward the digit limit.
        ' Backspace passes even at the limit so a full entry can still be shortened.
        If (e.KeyChar > "9"c Or e.KeyChar < "0"c) Or Me.Text.Length - Me.SelectionLength >= Me.NumberOfDigit Then
            If e.KeyChar <> ControlChars.Back Then
                e.Handled = True
            End If
        End If
    End Sub
    Protected Overrides Sub OnValidating(ByVal e As CancelEventArgs)

        MyBase.OnValidating(e)

        ' A disabled box (one that shows "-") is not checked: Mono validates every box when a form
        ' closes, disabled ones too, where Windows validates only the active one.
        If Me.Enabled AndAlso Not String.IsNullOrEmpty(Me.Text) Then
            ' Text can arrive without key presses, for example by pasting or through Value, so it
            ' is checked again here. Cancelling keeps focus in the box. Empty text is accepted.
            If Not IsNumeric(Me.Text) OrElse Me.Text.Length > Me.NumberOfDigit Then
                e.Cancel = True
            End If
        End If
    End Sub
    Protected Overrides Sub OnEnter(ByVal e As System.EventArgs)
        MyBase.OnEnter(e)
        SelectAll()

    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseDown(e)
        SelectAll()

    End Sub

    Public Property Index() As Integer
        Get
            Return Indx
        End Get
        Set(ByVal value As Integer)
            Indx = value
        End Set
    End Property

    Public Shadows Property Value() As Double
        Get
            Dim d As Double = 0
            ' Empty or unparsable text reads as 0 instead of raising an error.
            If Me.Text = "" Then Return 0

            Try
                d = Double.Parse(Me.Text)
            Catch ex As Exception
                d = 0
            End Try

            Return d
        End Get
        Set(ByVal value As Double)
            Me.Text = value.ToString
        End Set
    End Property
End Class
