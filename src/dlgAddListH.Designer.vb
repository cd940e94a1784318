<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgAddListH
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.NumTextBox2 = New PCOLCK.NumTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.NumTextBox3 = New PCOLCK.NumTextBox
        Me.NumTextBox1 = New PCOLCK.NumTextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.NumTextBox4 = New PCOLCK.NumTextBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button2.Location = New System.Drawing.Point(209, 217)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(79, 32)
        Me.Button2.TabIndex = 9
        Me.Button2.Text = "キャンセル"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button1.Location = New System.Drawing.Point(126, 217)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(79, 32)
        Me.Button1.TabIndex = 8
        Me.Button1.Text = "OK"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(208, 41)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(17, 17)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "B"
        '
        'NumTextBox2
        '
        Me.NumTextBox2.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NumTextBox2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NumTextBox2.Index = 0
        Me.NumTextBox2.Location = New System.Drawing.Point(234, 38)
        Me.NumTextBox2.Name = "NumTextBox2"
        Me.NumTextBox2.Size = New System.Drawing.Size(54, 24)
        Me.NumTextBox2.TabIndex = 3
        Me.NumTextBox2.Text = "9999"
        Me.NumTextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumTextBox2.Value = 9999
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(209, 67)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(24, 17)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "tw"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(208, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(18, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "H"
        '
        'NumTextBox3
        '
        Me.NumTextBox3.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NumTextBox3.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NumTextBox3.Index = 0
        Me.NumTextBox3.Location = New System.Drawing.Point(234, 64)
        Me.NumTextBox3.Name = "NumTextBox3"
        Me.NumTextBox3.Size = New System.Drawing.Size(54, 24)
        Me.NumTextBox3.TabIndex = 5
        Me.NumTextBox3.Text = "99.9"
        Me.NumTextBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumTextBox3.Value = 99.9
        '
        'NumTextBox1
        '
        Me.NumTextBox1.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NumTextBox1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NumTextBox1.Index = 0
        Me.NumTextBox1.Location = New System.Drawing.Point(234, 12)
        Me.NumTextBox1.Name = "NumTextBox1"
        Me.NumTextBox1.Size = New System.Drawing.Size(54, 24)
        Me.NumTextBox1.TabIndex = 1
        Me.NumTextBox1.Text = "9999"
        Me.NumTextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumTextBox1.Value = 9999
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(209, 93)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(17, 17)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "tf"
        '
        'NumTextBox4
        '
        Me.NumTextBox4.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NumTextBox4.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NumTextBox4.Index = 0
        Me.NumTextBox4.Location = New System.Drawing.Point(234, 90)
        Me.NumTextBox4.Name = "NumTextBox4"
        Me.NumTextBox4.Size = New System.Drawing.Size(54, 24)
        Me.NumTextBox4.TabIndex = 7
        Me.NumTextBox4.Text = "99.9"
        Me.NumTextBox4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumTextBox4.Value = 99.9
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.SC001
        Me.PictureBox1.Location = New System.Drawing.Point(7, 6)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(183, 193)
        Me.PictureBox1.TabIndex = 10
        Me.PictureBox1.TabStop = False
        '
        'dlgAddListH
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(300, 255)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.NumTextBox4)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.NumTextBox2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.NumTextBox3)
        Me.Controls.Add(Me.NumTextBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "dlgAddListH"
        Me.Text = "H形鋼部材追加"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents NumTextBox2 As PCOLCK.NumTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NumTextBox3 As PCOLCK.NumTextBox
    Friend WithEvents NumTextBox1 As PCOLCK.NumTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents NumTextBox4 As PCOLCK.NumTextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
