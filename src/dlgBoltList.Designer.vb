<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgBoltList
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgBoltList))
        Me.Grd1 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.menuCopy = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.Grd1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Grd1
        '
        Me.Grd1.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.Grd1.AutoResize = True
        Me.Grd1.BackColor = System.Drawing.SystemColors.Control
        Me.Grd1.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.Grd1.ColumnInfo = resources.GetString("Grd1.ColumnInfo")
        Me.Grd1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Grd1.ExtendLastCol = True
        Me.Grd1.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.Grd1.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Grd1.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.Grd1.Location = New System.Drawing.Point(12, 12)
        Me.Grd1.Name = "Grd1"
        Me.Grd1.Rows.DefaultSize = 23
        Me.Grd1.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.Grd1.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.Grd1.Size = New System.Drawing.Size(475, 215)
        Me.Grd1.StyleInfo = resources.GetString("Grd1.StyleInfo")
        Me.Grd1.TabIndex = 8
        Me.Grd1.UseCompatibleTextRendering = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuCopy})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(178, 26)
        '
        'menuCopy
        '
        Me.menuCopy.Name = "menuCopy"
        Me.menuCopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.menuCopy.Size = New System.Drawing.Size(177, 22)
        Me.menuCopy.Text = "コピー(&C)"
        '
        'dlgBoltList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(499, 238)
        Me.Controls.Add(Me.Grd1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "dlgBoltList"
        Me.Text = "ボルトデータ"
        CType(Me.Grd1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Grd1 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents menuCopy As System.Windows.Forms.ToolStripMenuItem
End Class
