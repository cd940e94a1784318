Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label404 = New System.Windows.Forms.Label()
        Me.Lb43 = New System.Windows.Forms.Label()
        Me.Label403 = New System.Windows.Forms.Label()
        Me.Lb42 = New System.Windows.Forms.Label()
        Me.Label402 = New System.Windows.Forms.Label()
        Me.Lb41 = New System.Windows.Forms.Label()
        Me.Label401 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Grd1 = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.menuCopyGrid = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Lb38 = New System.Windows.Forms.Label()
        Me.Label308 = New System.Windows.Forms.Label()
        Me.Lb37 = New System.Windows.Forms.Label()
        Me.Label307 = New System.Windows.Forms.Label()
        Me.Lb36 = New System.Windows.Forms.Label()
        Me.Label306 = New System.Windows.Forms.Label()
        Me.Lb35 = New System.Windows.Forms.Label()
        Me.Label305 = New System.Windows.Forms.Label()
        Me.Lb34 = New System.Windows.Forms.Label()
        Me.Lb33 = New System.Windows.Forms.Label()
        Me.Label303 = New System.Windows.Forms.Label()
        Me.Lb32 = New System.Windows.Forms.Label()
        Me.Label302 = New System.Windows.Forms.Label()
        Me.Lb31 = New System.Windows.Forms.Label()
        Me.Label301 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label207 = New System.Windows.Forms.Label()
        Me.Lb21 = New System.Windows.Forms.Label()
        Me.Lb22 = New System.Windows.Forms.Label()
        Me.Label204 = New System.Windows.Forms.Label()
        Me.Label201 = New System.Windows.Forms.Label()
        Me.Lb23 = New System.Windows.Forms.Label()
        Me.Label205 = New System.Windows.Forms.Label()
        Me.Lb24 = New System.Windows.Forms.Label()
        Me.Label206 = New System.Windows.Forms.Label()
        Me.Label203 = New System.Windows.Forms.Label()
        Me.Label202 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Kiso_LB = New System.Windows.Forms.Label()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboBox5 = New System.Windows.Forms.ComboBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.LabelY = New System.Windows.Forms.Label()
        Me.LabelX = New System.Windows.Forms.Label()
        Me.ComboBox7 = New System.Windows.Forms.ComboBox()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.ComboBox6 = New System.Windows.Forms.ComboBox()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.Label116 = New System.Windows.Forms.Label()
        Me.Label110 = New System.Windows.Forms.Label()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.Label105 = New System.Windows.Forms.Label()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label115 = New System.Windows.Forms.Label()
        Me.Label114 = New System.Windows.Forms.Label()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.Label112 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.KisoType_0 = New System.Windows.Forms.RadioButton()
        Me.KisoType_1 = New System.Windows.Forms.RadioButton()
        Me.KisoType_2 = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.menuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.menu_DataFolder = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.DataList = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataLst1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataLst2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataLst3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataLst4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataLst5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataLst6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataLst7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataLst8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataLst9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataLst10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataLst11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataLst12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataLst13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataLst14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataLst15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataLst16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataLst17 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataLst18 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataLst19 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataLst20 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuEnd = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuView = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuRefresh = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.バージョンAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MessageLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.LbDataFile = New System.Windows.Forms.ToolStripStatusLabel()
        Me.LbDateCreate = New System.Windows.Forms.ToolStripStatusLabel()
        Me.LbDateUpDate = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.menuBtnNew = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuBtnOpen = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuBtnSave = New System.Windows.Forms.ToolStripButton()
        Me.menuBtnSaveAs = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuBtnPrint = New System.Windows.Forms.ToolStripButton()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button2 = New System.Windows.Forms.Button()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.menuFit = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuKeisanDisp = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.DispSunpou1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DispSunpou2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuCopyPict = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.MesureDistance = New System.Windows.Forms.ToolStripMenuItem()
        Me.MesureAngle = New System.Windows.Forms.ToolStripMenuItem()
        Me.Pict = New PCOLCK.ScalePictureBox()
        Me.NumTextBoxA3 = New PCOLCK.NumTextBox()
        Me.Kiso_B = New PCOLCK.NumTextBox()
        Me.NumTextBox1 = New PCOLCK.NumTextBox()
        Me.NumTextBoxD = New PCOLCK.NumTextBox()
        Me.NumTextBoxBPL1 = New PCOLCK.NumTextBox()
        Me.NumTextBoxBPL2 = New PCOLCK.NumTextBox()
        Me.NumTextBoxY3 = New PCOLCK.NumTextBox()
        Me.NumTextBoxY2 = New PCOLCK.NumTextBox()
        Me.NumTextBoxY1 = New PCOLCK.NumTextBox()
        Me.NumTextBoxX = New PCOLCK.NumTextBox()
        Me.NumTextBoxA2 = New PCOLCK.NumTextBox()
        Me.NumTextBoxA1 = New PCOLCK.NumTextBox()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.Grd1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.Pict, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.Label404)
        Me.GroupBox4.Controls.Add(Me.Lb43)
        Me.GroupBox4.Controls.Add(Me.Label403)
        Me.GroupBox4.Controls.Add(Me.Lb42)
        Me.GroupBox4.Controls.Add(Me.Label402)
        Me.GroupBox4.Controls.Add(Me.Lb41)
        Me.GroupBox4.Controls.Add(Me.Label401)
        Me.GroupBox4.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(733, 517)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(220, 139)
        Me.GroupBox4.TabIndex = 8
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "(4)対応する製品の有無"
        '
        'Label404
        '
        Me.Label404.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label404.Location = New System.Drawing.Point(6, 116)
        Me.Label404.Name = "Label404"
        Me.Label404.Size = New System.Drawing.Size(208, 17)
        Me.Label404.TabIndex = 6
        Me.Label404.Text = "---------------"
        Me.Label404.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lb43
        '
        Me.Lb43.BackColor = System.Drawing.Color.LightGreen
        Me.Lb43.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lb43.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lb43.Location = New System.Drawing.Point(118, 86)
        Me.Lb43.Name = "Lb43"
        Me.Lb43.Size = New System.Drawing.Size(96, 24)
        Me.Lb43.TabIndex = 5
        Me.Lb43.Text = "0.0"
        Me.Lb43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label403
        '
        Me.Label403.AutoSize = True
        Me.Label403.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label403.Location = New System.Drawing.Point(79, 92)
        Me.Label403.Name = "Label403"
        Me.Label403.Size = New System.Drawing.Size(34, 17)
        Me.Label403.TabIndex = 4
        Me.Label403.Text = "判定"
        Me.Label403.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lb42
        '
        Me.Lb42.BackColor = System.Drawing.Color.LightGreen
        Me.Lb42.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lb42.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lb42.Location = New System.Drawing.Point(118, 59)
        Me.Lb42.Name = "Lb42"
        Me.Lb42.Size = New System.Drawing.Size(96, 24)
        Me.Lb42.TabIndex = 3
        Me.Lb42.Text = "0.0"
        Me.Lb42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label402
        '
        Me.Label402.AutoSize = True
        Me.Label402.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label402.Location = New System.Drawing.Point(62, 65)
        Me.Label402.Name = "Label402"
        Me.Label402.Size = New System.Drawing.Size(57, 17)
        Me.Label402.TabIndex = 2
        Me.Label402.Text = "la(最大)"
        Me.Label402.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lb41
        '
        Me.Lb41.BackColor = System.Drawing.Color.LightGreen
        Me.Lb41.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lb41.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lb41.Location = New System.Drawing.Point(118, 32)
        Me.Lb41.Name = "Lb41"
        Me.Lb41.Size = New System.Drawing.Size(96, 24)
        Me.Lb41.TabIndex = 1
        Me.Lb41.Text = "0.0"
        Me.Lb41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Lb41, "ボルトの有効長/ボルト径")
        '
        'Label401
        '
        Me.Label401.AutoSize = True
        Me.Label401.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label401.Location = New System.Drawing.Point(83, 38)
        Me.Label401.Name = "Label401"
        Me.Label401.Size = New System.Drawing.Size(34, 17)
        Me.Label401.TabIndex = 0
        Me.Label401.Text = "la/d"
        Me.Label401.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Grd1)
        Me.GroupBox3.Controls.Add(Me.CheckBox1)
        Me.GroupBox3.Controls.Add(Me.Lb38)
        Me.GroupBox3.Controls.Add(Me.Label308)
        Me.GroupBox3.Controls.Add(Me.Lb37)
        Me.GroupBox3.Controls.Add(Me.Label307)
        Me.GroupBox3.Controls.Add(Me.Lb36)
        Me.GroupBox3.Controls.Add(Me.Label306)
        Me.GroupBox3.Controls.Add(Me.Lb35)
        Me.GroupBox3.Controls.Add(Me.Label305)
        Me.GroupBox3.Controls.Add(Me.Lb34)
        Me.GroupBox3.Controls.Add(Me.Lb33)
        Me.GroupBox3.Controls.Add(Me.Label303)
        Me.GroupBox3.Controls.Add(Me.Lb32)
        Me.GroupBox3.Controls.Add(Me.Label302)
        Me.GroupBox3.Controls.Add(Me.Lb31)
        Me.GroupBox3.Controls.Add(Me.Label301)
        Me.GroupBox3.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(733, 54)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(220, 458)
        Me.GroupBox3.TabIndex = 7
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "(3)コンクリートのコーン破壊の防止"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(24, 303)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(50, 17)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Ac内訳"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(11, 96)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 17)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Ac (mm2)"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Grd1
        '
        Me.Grd1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Grd1.AutoResize = True
        Me.Grd1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Grd1.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.Grd1.ColumnInfo = resources.GetString("Grd1.ColumnInfo")
        Me.Grd1.ContextMenuStrip = Me.ContextMenuStrip2
        Me.Grd1.ExtendLastCol = True
        Me.Grd1.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.Grd1.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Grd1.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.Grd1.Location = New System.Drawing.Point(84, 93)
        Me.Grd1.Name = "Grd1"
        Me.Grd1.Rows.DefaultSize = 23
        Me.Grd1.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.Grd1.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.Grd1.Size = New System.Drawing.Size(132, 248)
        Me.Grd1.StyleInfo = resources.GetString("Grd1.StyleInfo")
        Me.Grd1.TabIndex = 7
        Me.Grd1.UseCompatibleTextRendering = True
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuCopyGrid})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(115, 26)
        '
        'menuCopyGrid
        '
        Me.menuCopyGrid.Name = "menuCopyGrid"
        Me.menuCopyGrid.Size = New System.Drawing.Size(114, 22)
        Me.menuCopyGrid.Text = "コピー(&C)"
        '
        'CheckBox1
        '
        Me.CheckBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(25, 320)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(53, 21)
        Me.CheckBox1.TabIndex = 10
        Me.CheckBox1.Text = "図示"
        Me.ToolTip1.SetToolTip(Me.CheckBox1, "Ac面積計算内訳を図に表示する")
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Lb38
        '
        Me.Lb38.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lb38.BackColor = System.Drawing.Color.LightGreen
        Me.Lb38.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lb38.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lb38.Location = New System.Drawing.Point(118, 428)
        Me.Lb38.Name = "Lb38"
        Me.Lb38.Size = New System.Drawing.Size(96, 24)
        Me.Lb38.TabIndex = 18
        Me.Lb38.Text = "0.0"
        Me.Lb38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label308
        '
        Me.Label308.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label308.AutoSize = True
        Me.Label308.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label308.Location = New System.Drawing.Point(79, 433)
        Me.Label308.Name = "Label308"
        Me.Label308.Size = New System.Drawing.Size(34, 17)
        Me.Label308.TabIndex = 17
        Me.Label308.Text = "判定"
        Me.Label308.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lb37
        '
        Me.Lb37.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lb37.BackColor = System.Drawing.Color.LightGreen
        Me.Lb37.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lb37.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lb37.Location = New System.Drawing.Point(118, 403)
        Me.Lb37.Name = "Lb37"
        Me.Lb37.Size = New System.Drawing.Size(96, 24)
        Me.Lb37.TabIndex = 16
        Me.Lb37.Text = "0.0"
        Me.Lb37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label307
        '
        Me.Label307.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label307.AutoSize = True
        Me.Label307.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label307.Location = New System.Drawing.Point(66, 408)
        Me.Label307.Name = "Label307"
        Me.Label307.Size = New System.Drawing.Size(47, 17)
        Me.Label307.TabIndex = 15
        Me.Label307.Text = "余裕度"
        Me.Label307.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lb36
        '
        Me.Lb36.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lb36.BackColor = System.Drawing.Color.LightGreen
        Me.Lb36.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lb36.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lb36.Location = New System.Drawing.Point(118, 378)
        Me.Lb36.Name = "Lb36"
        Me.Lb36.Size = New System.Drawing.Size(96, 24)
        Me.Lb36.TabIndex = 14
        Me.Lb36.Text = "0.0"
        Me.Lb36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Lb36, "アンカーボルトの引張から決まる必要面積")
        '
        'Label306
        '
        Me.Label306.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label306.AutoSize = True
        Me.Label306.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label306.Location = New System.Drawing.Point(11, 383)
        Me.Label306.Name = "Label306"
        Me.Label306.Size = New System.Drawing.Size(106, 17)
        Me.Label306.TabIndex = 13
        Me.Label306.Text = "4AeFu/0.23√Fc"
        Me.Label306.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lb35
        '
        Me.Lb35.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lb35.BackColor = System.Drawing.Color.LightGreen
        Me.Lb35.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lb35.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lb35.Location = New System.Drawing.Point(118, 344)
        Me.Lb35.Name = "Lb35"
        Me.Lb35.Size = New System.Drawing.Size(96, 24)
        Me.Lb35.TabIndex = 12
        Me.Lb35.Text = "0.0"
        Me.Lb35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Lb35, "コーンは界面の有効水平投影面積の合計")
        '
        'Label305
        '
        Me.Label305.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label305.AutoSize = True
        Me.Label305.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label305.Location = New System.Drawing.Point(38, 346)
        Me.Label305.Name = "Label305"
        Me.Label305.Size = New System.Drawing.Size(81, 17)
        Me.Label305.TabIndex = 11
        Me.Label305.Text = "ΣAc (mm2)"
        Me.Label305.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lb34
        '
        Me.Lb34.BackColor = System.Drawing.Color.LightGreen
        Me.Lb34.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lb34.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lb34.Location = New System.Drawing.Point(118, 125)
        Me.Lb34.Name = "Lb34"
        Me.Lb34.Size = New System.Drawing.Size(96, 150)
        Me.Lb34.TabIndex = 8
        Me.Lb34.Text = "0.0" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1.0" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2.0" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3.0" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4.0" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "5.0" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "6.0" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "7.0" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "8.0" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "9.0" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "45715.9"
        Me.Lb34.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.Lb34, "コーンは界面の有効水平投影面積の内訳")
        '
        'Lb33
        '
        Me.Lb33.BackColor = System.Drawing.Color.LightGreen
        Me.Lb33.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lb33.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lb33.Location = New System.Drawing.Point(118, 69)
        Me.Lb33.Name = "Lb33"
        Me.Lb33.Size = New System.Drawing.Size(96, 24)
        Me.Lb33.TabIndex = 5
        Me.Lb33.Text = "0.0"
        Me.Lb33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Lb33, "アンカーボルトの設計基準強度")
        '
        'Label303
        '
        Me.Label303.AutoSize = True
        Me.Label303.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label303.Location = New System.Drawing.Point(32, 74)
        Me.Label303.Name = "Label303"
        Me.Label303.Size = New System.Drawing.Size(79, 17)
        Me.Label303.TabIndex = 4
        Me.Label303.Text = "F (N/mm2)"
        Me.Label303.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lb32
        '
        Me.Lb32.BackColor = System.Drawing.Color.LightGreen
        Me.Lb32.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lb32.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lb32.Location = New System.Drawing.Point(118, 45)
        Me.Lb32.Name = "Lb32"
        Me.Lb32.Size = New System.Drawing.Size(96, 24)
        Me.Lb32.TabIndex = 3
        Me.Lb32.Text = "0.0"
        Me.Lb32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Lb32, "アンカーボルトネジ部有効断面積")
        '
        'Label302
        '
        Me.Label302.AutoSize = True
        Me.Label302.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label302.Location = New System.Drawing.Point(38, 50)
        Me.Label302.Name = "Label302"
        Me.Label302.Size = New System.Drawing.Size(73, 17)
        Me.Label302.TabIndex = 2
        Me.Label302.Text = "Ae (mm2)"
        Me.Label302.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lb31
        '
        Me.Lb31.BackColor = System.Drawing.Color.LightGreen
        Me.Lb31.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lb31.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lb31.Location = New System.Drawing.Point(118, 21)
        Me.Lb31.Name = "Lb31"
        Me.Lb31.Size = New System.Drawing.Size(96, 24)
        Me.Lb31.TabIndex = 1
        Me.Lb31.Text = "0.0"
        Me.Lb31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Lb31, "アンカーボルトの六角頭付き部最小径")
        '
        'Label301
        '
        Me.Label301.AutoSize = True
        Me.Label301.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label301.Location = New System.Drawing.Point(57, 25)
        Me.Label301.Name = "Label301"
        Me.Label301.Size = New System.Drawing.Size(54, 17)
        Me.Label301.TabIndex = 0
        Me.Label301.Text = "s (mm)"
        Me.Label301.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Label207)
        Me.GroupBox2.Controls.Add(Me.Lb21)
        Me.GroupBox2.Controls.Add(Me.Lb22)
        Me.GroupBox2.Controls.Add(Me.Label204)
        Me.GroupBox2.Controls.Add(Me.Label201)
        Me.GroupBox2.Controls.Add(Me.Lb23)
        Me.GroupBox2.Controls.Add(Me.Label205)
        Me.GroupBox2.Controls.Add(Me.Lb24)
        Me.GroupBox2.Controls.Add(Me.Label206)
        Me.GroupBox2.Controls.Add(Me.Label203)
        Me.GroupBox2.Controls.Add(Me.Label202)
        Me.GroupBox2.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(413, 516)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(314, 139)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "(2)アンカーボルトの伸び変形の確保"
        '
        'Label207
        '
        Me.Label207.AutoSize = True
        Me.Label207.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label207.Location = New System.Drawing.Point(143, 89)
        Me.Label207.Name = "Label207"
        Me.Label207.Size = New System.Drawing.Size(0, 17)
        Me.Label207.TabIndex = 8
        Me.Label207.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lb21
        '
        Me.Lb21.BackColor = System.Drawing.Color.LightGreen
        Me.Lb21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lb21.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lb21.Location = New System.Drawing.Point(76, 38)
        Me.Lb21.Name = "Lb21"
        Me.Lb21.Size = New System.Drawing.Size(61, 24)
        Me.Lb21.TabIndex = 2
        Me.Lb21.Text = "0.0"
        Me.Lb21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Lb21, "引張りボルト芯と圧縮フランジの距離")
        '
        'Lb22
        '
        Me.Lb22.BackColor = System.Drawing.Color.LightGreen
        Me.Lb22.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lb22.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lb22.Location = New System.Drawing.Point(76, 62)
        Me.Lb22.Name = "Lb22"
        Me.Lb22.Size = New System.Drawing.Size(61, 24)
        Me.Lb22.TabIndex = 4
        Me.Lb22.Text = "0.0"
        Me.Lb22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Lb22, "必要定着長さ")
        '
        'Label204
        '
        Me.Label204.AutoSize = True
        Me.Label204.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label204.Location = New System.Drawing.Point(144, 65)
        Me.Label204.Name = "Label204"
        Me.Label204.Size = New System.Drawing.Size(82, 17)
        Me.Label204.TabIndex = 5
        Me.Label204.Text = "必要定着長さ"
        Me.Label204.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label201
        '
        Me.Label201.AutoSize = True
        Me.Label201.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label201.Location = New System.Drawing.Point(66, 20)
        Me.Label201.Name = "Label201"
        Me.Label201.Size = New System.Drawing.Size(196, 17)
        Me.Label201.TabIndex = 0
        Me.Label201.Text = "引張りボルト芯と圧縮フランジの距離"
        Me.Label201.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lb23
        '
        Me.Lb23.BackColor = System.Drawing.Color.LightGreen
        Me.Lb23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lb23.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lb23.Location = New System.Drawing.Point(76, 86)
        Me.Lb23.Name = "Lb23"
        Me.Lb23.Size = New System.Drawing.Size(61, 24)
        Me.Lb23.TabIndex = 7
        Me.Lb23.Text = "0.0"
        Me.Lb23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label205
        '
        Me.Label205.AutoSize = True
        Me.Label205.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label205.Location = New System.Drawing.Point(25, 89)
        Me.Label205.Name = "Label205"
        Me.Label205.Size = New System.Drawing.Size(47, 17)
        Me.Label205.TabIndex = 6
        Me.Label205.Text = "余裕度"
        Me.Label205.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lb24
        '
        Me.Lb24.BackColor = System.Drawing.Color.LightGreen
        Me.Lb24.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lb24.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lb24.Location = New System.Drawing.Point(76, 110)
        Me.Lb24.Name = "Lb24"
        Me.Lb24.Size = New System.Drawing.Size(61, 24)
        Me.Lb24.TabIndex = 10
        Me.Lb24.Text = "0.0"
        Me.Lb24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label206
        '
        Me.Label206.AutoSize = True
        Me.Label206.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label206.Location = New System.Drawing.Point(38, 112)
        Me.Label206.Name = "Label206"
        Me.Label206.Size = New System.Drawing.Size(34, 17)
        Me.Label206.TabIndex = 9
        Me.Label206.Text = "判定"
        Me.Label206.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label203
        '
        Me.Label203.AutoSize = True
        Me.Label203.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label203.Location = New System.Drawing.Point(5, 66)
        Me.Label203.Name = "Label203"
        Me.Label203.Size = New System.Drawing.Size(67, 17)
        Me.Label203.TabIndex = 3
        Me.Label203.Text = "Le1(mm)"
        Me.Label203.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Label203, "必要定着長さ")
        '
        'Label202
        '
        Me.Label202.AutoSize = True
        Me.Label202.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label202.Location = New System.Drawing.Point(18, 42)
        Me.Label202.Name = "Label202"
        Me.Label202.Size = New System.Drawing.Size(54, 17)
        Me.Label202.TabIndex = 1
        Me.Label202.Text = "D(mm)"
        Me.Label202.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Label202, "引張りボルト芯と圧縮フランジの距離")
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.NumTextBoxA3)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Kiso_B)
        Me.GroupBox1.Controls.Add(Me.Kiso_LB)
        Me.GroupBox1.Controls.Add(Me.NumTextBox1)
        Me.GroupBox1.Controls.Add(Me.Button7)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.NumTextBoxD)
        Me.GroupBox1.Controls.Add(Me.ComboBox5)
        Me.GroupBox1.Controls.Add(Me.NumTextBoxBPL1)
        Me.GroupBox1.Controls.Add(Me.NumTextBoxBPL2)
        Me.GroupBox1.Controls.Add(Me.GroupBox6)
        Me.GroupBox1.Controls.Add(Me.NumTextBoxY3)
        Me.GroupBox1.Controls.Add(Me.NumTextBoxY2)
        Me.GroupBox1.Controls.Add(Me.NumTextBoxY1)
        Me.GroupBox1.Controls.Add(Me.NumTextBoxX)
        Me.GroupBox1.Controls.Add(Me.LabelY)
        Me.GroupBox1.Controls.Add(Me.LabelX)
        Me.GroupBox1.Controls.Add(Me.ComboBox7)
        Me.GroupBox1.Controls.Add(Me.Label106)
        Me.GroupBox1.Controls.Add(Me.ComboBox6)
        Me.GroupBox1.Controls.Add(Me.Label113)
        Me.GroupBox1.Controls.Add(Me.Label111)
        Me.GroupBox1.Controls.Add(Me.Label116)
        Me.GroupBox1.Controls.Add(Me.Label110)
        Me.GroupBox1.Controls.Add(Me.Label108)
        Me.GroupBox1.Controls.Add(Me.Label105)
        Me.GroupBox1.Controls.Add(Me.NumTextBoxA2)
        Me.GroupBox1.Controls.Add(Me.NumTextBoxA1)
        Me.GroupBox1.Controls.Add(Me.ComboBox3)
        Me.GroupBox1.Controls.Add(Me.ComboBox2)
        Me.GroupBox1.Controls.Add(Me.ComboBox1)
        Me.GroupBox1.Controls.Add(Me.Label115)
        Me.GroupBox1.Controls.Add(Me.Label114)
        Me.GroupBox1.Controls.Add(Me.Label109)
        Me.GroupBox1.Controls.Add(Me.Label107)
        Me.GroupBox1.Controls.Add(Me.Label104)
        Me.GroupBox1.Controls.Add(Me.Label103)
        Me.GroupBox1.Controls.Add(Me.Label102)
        Me.GroupBox1.Controls.Add(Me.Label101)
        Me.GroupBox1.Controls.Add(Me.Label112)
        Me.GroupBox1.Controls.Add(Me.GroupBox7)
        Me.GroupBox1.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(116, 64)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(289, 591)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "(1) 設計条件"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(174, 405)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(55, 15)
        Me.Label5.TabIndex = 43
        Me.Label5.Text = "a2(mm)"
        '
        'Kiso_LB
        '
        Me.Kiso_LB.AutoSize = True
        Me.Kiso_LB.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Kiso_LB.Location = New System.Drawing.Point(43, 328)
        Me.Kiso_LB.Name = "Kiso_LB"
        Me.Kiso_LB.Size = New System.Drawing.Size(65, 15)
        Me.Kiso_LB.TabIndex = 19
        Me.Kiso_LB.Text = "幅 B(mm)"
        Me.Kiso_LB.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button7
        '
        Me.Button7.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button7.Location = New System.Drawing.Point(212, 169)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(66, 25)
        Me.Button7.TabIndex = 8
        Me.Button7.Text = "参照..."
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(170, 228)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(91, 17)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "引張ボルト本数"
        '
        'ComboBox5
        '
        Me.ComboBox5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox5.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.Location = New System.Drawing.Point(168, 251)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(87, 25)
        Me.ComboBox5.TabIndex = 15
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Button6)
        Me.GroupBox6.Controls.Add(Me.RadioButton2)
        Me.GroupBox6.Controls.Add(Me.ComboBox4)
        Me.GroupBox6.Controls.Add(Me.RadioButton1)
        Me.GroupBox6.Controls.Add(Me.RadioButton3)
        Me.GroupBox6.Location = New System.Drawing.Point(7, 20)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(276, 94)
        Me.GroupBox6.TabIndex = 1
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "柱材(&M)"
        '
        'Button6
        '
        Me.Button6.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button6.Location = New System.Drawing.Point(195, 52)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(75, 32)
        Me.Button6.TabIndex = 0
        Me.Button6.Text = "部材追加..."
        Me.Button6.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RadioButton2.Location = New System.Drawing.Point(30, 44)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(39, 21)
        Me.RadioButton2.TabIndex = 2
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "□"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'ComboBox4
        '
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox4.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Location = New System.Drawing.Point(73, 21)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(197, 25)
        Me.ComboBox4.TabIndex = 4
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RadioButton1.Location = New System.Drawing.Point(30, 20)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(36, 21)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "H"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RadioButton3.Location = New System.Drawing.Point(30, 68)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(39, 21)
        Me.RadioButton3.TabIndex = 3
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "○"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'LabelY
        '
        Me.LabelY.AutoSize = True
        Me.LabelY.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelY.Location = New System.Drawing.Point(36, 380)
        Me.LabelY.Name = "LabelY"
        Me.LabelY.Size = New System.Drawing.Size(77, 15)
        Me.LabelY.TabIndex = 23
        Me.LabelY.Text = "間隔 Y(mm)"
        Me.LabelY.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelX
        '
        Me.LabelX.AutoSize = True
        Me.LabelX.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelX.Location = New System.Drawing.Point(35, 355)
        Me.LabelX.Name = "LabelX"
        Me.LabelX.Size = New System.Drawing.Size(77, 15)
        Me.LabelX.TabIndex = 21
        Me.LabelX.Text = "間隔 X(mm)"
        Me.LabelX.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBox7
        '
        Me.ComboBox7.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBox7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox7.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox7.FormattingEnabled = True
        Me.ComboBox7.ItemHeight = 44
        Me.ComboBox7.Location = New System.Drawing.Point(91, 228)
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.Size = New System.Drawing.Size(71, 50)
        Me.ComboBox7.TabIndex = 13
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label106.Location = New System.Drawing.Point(11, 231)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(65, 17)
        Me.Label106.TabIndex = 12
        Me.Label106.Text = "ボルト配置"
        '
        'ComboBox6
        '
        Me.ComboBox6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox6.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox6.FormattingEnabled = True
        Me.ComboBox6.Location = New System.Drawing.Point(130, 534)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Size = New System.Drawing.Size(68, 25)
        Me.ComboBox6.TabIndex = 41
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label113.Location = New System.Drawing.Point(220, 456)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(44, 17)
        Me.Label113.TabIndex = 37
        Me.Label113.Text = "(mm)"
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label111.Location = New System.Drawing.Point(13, 456)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(38, 17)
        Me.Label111.TabIndex = 33
        Me.Label111.Text = "B-PL"
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label116.Location = New System.Drawing.Point(204, 537)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(50, 17)
        Me.Label116.TabIndex = 0
        Me.Label116.Text = "42以下"
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label110.Location = New System.Drawing.Point(174, 426)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(82, 17)
        Me.Label110.TabIndex = 32
        Me.Label110.Text = "120mm以上"
        Me.Label110.Visible = False
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label108.Location = New System.Drawing.Point(209, 330)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(82, 17)
        Me.Label108.TabIndex = 29
        Me.Label108.Text = "120mm以上"
        Me.Label108.Visible = False
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label105.Location = New System.Drawing.Point(172, 203)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(45, 15)
        Me.Label105.TabIndex = 11
        Me.Label105.Text = "8d以上"
        '
        'ComboBox3
        '
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Location = New System.Drawing.Point(116, 168)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(87, 25)
        Me.ComboBox3.TabIndex = 7
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(116, 142)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(163, 25)
        Me.ComboBox2.TabIndex = 5
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(116, 116)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(87, 25)
        Me.ComboBox1.TabIndex = 3
        '
        'Label115
        '
        Me.Label115.AutoSize = True
        Me.Label115.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label115.Location = New System.Drawing.Point(5, 533)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(120, 34)
        Me.Label115.TabIndex = 40
        Me.Label115.Text = "コンクリート設計強度" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　　　　FC(N/mm2)"
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label114.Location = New System.Drawing.Point(11, 485)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(181, 34)
        Me.Label114.TabIndex = 38
        Me.Label114.Text = "引張ﾎﾞﾙﾄ芯と圧縮ﾌﾗﾝｼﾞの距離" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　　　　　　　D(mm)"
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label109.Location = New System.Drawing.Point(8, 428)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(108, 15)
        Me.Label109.TabIndex = 30
        Me.Label109.Text = "端あき(右) a'(mm)"
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label107.Location = New System.Drawing.Point(11, 405)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(105, 15)
        Me.Label107.TabIndex = 27
        Me.Label107.Text = "端あき(左) a(mm)"
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label104.Location = New System.Drawing.Point(9, 202)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(107, 17)
        Me.Label104.TabIndex = 9
        Me.Label104.Text = "定着長さ la(mm)"
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label103.Location = New System.Drawing.Point(11, 174)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(63, 17)
        Me.Label103.TabIndex = 6
        Me.Label103.Text = "ボルト呼び"
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label102.Location = New System.Drawing.Point(11, 148)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(91, 17)
        Me.Label102.TabIndex = 4
        Me.Label102.Text = "ボルト設計強度"
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label101.Location = New System.Drawing.Point(11, 122)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(65, 17)
        Me.Label101.TabIndex = 2
        Me.Label101.Text = "ボルト強度"
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label112.Location = New System.Drawing.Point(106, 456)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(61, 17)
        Me.Label112.TabIndex = 35
        Me.Label112.Text = "(mm) ｘ"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.KisoType_0)
        Me.GroupBox7.Controls.Add(Me.KisoType_1)
        Me.GroupBox7.Controls.Add(Me.KisoType_2)
        Me.GroupBox7.Location = New System.Drawing.Point(6, 272)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(277, 49)
        Me.GroupBox7.TabIndex = 42
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "基礎タイプ"
        '
        'KisoType_0
        '
        Me.KisoType_0.AutoSize = True
        Me.KisoType_0.Location = New System.Drawing.Point(6, 17)
        Me.KisoType_0.Name = "KisoType_0"
        Me.KisoType_0.Size = New System.Drawing.Size(78, 21)
        Me.KisoType_0.TabIndex = 16
        Me.KisoType_0.Text = "基礎梁上"
        Me.KisoType_0.UseVisualStyleBackColor = True
        '
        'KisoType_1
        '
        Me.KisoType_1.AutoSize = True
        Me.KisoType_1.Location = New System.Drawing.Point(85, 17)
        Me.KisoType_1.Name = "KisoType_1"
        Me.KisoType_1.Size = New System.Drawing.Size(99, 21)
        Me.KisoType_1.TabIndex = 17
        Me.KisoType_1.Text = "跳ね出し梁上"
        Me.KisoType_1.UseVisualStyleBackColor = True
        '
        'KisoType_2
        '
        Me.KisoType_2.AutoSize = True
        Me.KisoType_2.Location = New System.Drawing.Point(190, 17)
        Me.KisoType_2.Name = "KisoType_2"
        Me.KisoType_2.Size = New System.Drawing.Size(78, 21)
        Me.KisoType_2.TabIndex = 18
        Me.KisoType_2.Text = "独立基礎"
        Me.KisoType_2.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(17, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 12)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "プロジェクト名"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(91, 29)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(854, 19)
        Me.TextBox1.TabIndex = 3
        '
        'Button9
        '
        Me.Button9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button9.Location = New System.Drawing.Point(6, 563)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(101, 29)
        Me.Button9.TabIndex = 0
        Me.Button9.Tag = "Del"
        Me.Button9.Text = "削除..."
        Me.ToolTip1.SetToolTip(Me.Button9, "P柱を削除する")
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(6, 16)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(101, 25)
        Me.Button1.TabIndex = 1
        Me.Button1.Tag = "Add"
        Me.Button1.Text = "追加..."
        Me.ToolTip1.SetToolTip(Me.Button1, "P柱をリストに追加")
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ListBox1
        '
        Me.ListBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 17
        Me.ListBox1.Location = New System.Drawing.Point(6, 42)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(100, 429)
        Me.ListBox1.TabIndex = 2
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuFile, Me.mnuView, Me.menuHelp})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(965, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'menuFile
        '
        Me.menuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuNew, Me.menuOpen, Me.ToolStripMenuItem1, Me.menuSave, Me.menuSaveAs, Me.ToolStripMenuItem2, Me.menu_DataFolder, Me.ToolStripSeparator8, Me.menuPrint, Me.ToolStripMenuItem3, Me.DataList, Me.ToolStripSeparator1, Me.menuEnd})
        Me.menuFile.Name = "menuFile"
        Me.menuFile.Size = New System.Drawing.Size(67, 20)
        Me.menuFile.Text = "ファイル(&F)"
        '
        'menuNew
        '
        Me.menuNew.Name = "menuNew"
        Me.menuNew.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.menuNew.Size = New System.Drawing.Size(227, 22)
        Me.menuNew.Text = "新規(&N)"
        '
        'menuOpen
        '
        Me.menuOpen.Name = "menuOpen"
        Me.menuOpen.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.menuOpen.Size = New System.Drawing.Size(227, 22)
        Me.menuOpen.Text = "開く(&O)..."
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(224, 6)
        '
        'menuSave
        '
        Me.menuSave.Name = "menuSave"
        Me.menuSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.menuSave.Size = New System.Drawing.Size(227, 22)
        Me.menuSave.Text = "上書き保存(&S)..."
        '
        'menuSaveAs
        '
        Me.menuSaveAs.Name = "menuSaveAs"
        Me.menuSaveAs.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.menuSaveAs.Size = New System.Drawing.Size(227, 22)
        Me.menuSaveAs.Text = "名前を付けて保存(&A)..."
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(224, 6)
        '
        'menu_DataFolder
        '
        Me.menu_DataFolder.Name = "menu_DataFolder"
        Me.menu_DataFolder.Size = New System.Drawing.Size(227, 22)
        Me.menu_DataFolder.Text = "このデータの場所を開く(&F)..."
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(224, 6)
        '
        'menuPrint
        '
        Me.menuPrint.Name = "menuPrint"
        Me.menuPrint.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.menuPrint.Size = New System.Drawing.Size(227, 22)
        Me.menuPrint.Text = "印刷プレビュー(&P)..."
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(224, 6)
        '
        'DataList
        '
        Me.DataList.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DataLst1, Me.DataLst2, Me.DataLst3, Me.DataLst4, Me.DataLst5, Me.DataLst6, Me.DataLst7, Me.DataLst8, Me.DataLst9, Me.DataLst10, Me.DataLst11, Me.DataLst12, Me.DataLst13, Me.DataLst14, Me.DataLst15, Me.DataLst16, Me.DataLst17, Me.DataLst18, Me.DataLst19, Me.DataLst20})
        Me.DataList.Name = "DataList"
        Me.DataList.Size = New System.Drawing.Size(227, 22)
        Me.DataList.Text = "最近使ったデータ"
        '
        'DataLst1
        '
        Me.DataLst1.Name = "DataLst1"
        Me.DataLst1.Size = New System.Drawing.Size(110, 22)
        Me.DataLst1.Text = "Data1"
        '
        'DataLst2
        '
        Me.DataLst2.Name = "DataLst2"
        Me.DataLst2.Size = New System.Drawing.Size(110, 22)
        Me.DataLst2.Text = "Data2"
        '
        'DataLst3
        '
        Me.DataLst3.Name = "DataLst3"
        Me.DataLst3.Size = New System.Drawing.Size(110, 22)
        Me.DataLst3.Text = "Data3"
        '
        'DataLst4
        '
        Me.DataLst4.Name = "DataLst4"
        Me.DataLst4.Size = New System.Drawing.Size(110, 22)
        Me.DataLst4.Text = "Data4"
        '
        'DataLst5
        '
        Me.DataLst5.Name = "DataLst5"
        Me.DataLst5.Size = New System.Drawing.Size(110, 22)
        Me.DataLst5.Text = "Data5"
        '
        'DataLst6
        '
        Me.DataLst6.Name = "DataLst6"
        Me.DataLst6.Size = New System.Drawing.Size(110, 22)
        Me.DataLst6.Text = "Data6"
        '
        'DataLst7
        '
        Me.DataLst7.Name = "DataLst7"
        Me.DataLst7.Size = New System.Drawing.Size(110, 22)
        Me.DataLst7.Text = "Data7"
        '
        'DataLst8
        '
        Me.DataLst8.Name = "DataLst8"
        Me.DataLst8.Size = New System.Drawing.Size(110, 22)
        Me.DataLst8.Text = "Data8"
        '
        'DataLst9
        '
        Me.DataLst9.Name = "DataLst9"
        Me.DataLst9.Size = New System.Drawing.Size(110, 22)
        Me.DataLst9.Text = "Data9"
        '
        'DataLst10
        '
        Me.DataLst10.Name = "DataLst10"
        Me.DataLst10.Size = New System.Drawing.Size(110, 22)
        Me.DataLst10.Text = "Data10"
        '
        'DataLst11
        '
        Me.DataLst11.Name = "DataLst11"
        Me.DataLst11.Size = New System.Drawing.Size(110, 22)
        Me.DataLst11.Text = "Data11"
        '
        'DataLst12
        '
        Me.DataLst12.Name = "DataLst12"
        Me.DataLst12.Size = New System.Drawing.Size(110, 22)
        Me.DataLst12.Text = "Data12"
        '
        'DataLst13
        '
        Me.DataLst13.Name = "DataLst13"
        Me.DataLst13.Size = New System.Drawing.Size(110, 22)
        Me.DataLst13.Text = "Data13"
        '
        'DataLst14
        '
        Me.DataLst14.Name = "DataLst14"
        Me.DataLst14.Size = New System.Drawing.Size(110, 22)
        Me.DataLst14.Text = "Data14"
        '
        'DataLst15
        '
        Me.DataLst15.Name = "DataLst15"
        Me.DataLst15.Size = New System.Drawing.Size(110, 22)
        Me.DataLst15.Text = "Data15"
        '
        'DataLst16
        '
        Me.DataLst16.Name = "DataLst16"
        Me.DataLst16.Size = New System.Drawing.Size(110, 22)
        Me.DataLst16.Text = "Data16"
        '
        'DataLst17
        '
        Me.DataLst17.Name = "DataLst17"
        Me.DataLst17.Size = New System.Drawing.Size(110, 22)
        Me.DataLst17.Text = "Data17"
        '
        'DataLst18
        '
        Me.DataLst18.Name = "DataLst18"
        Me.DataLst18.Size = New System.Drawing.Size(110, 22)
        Me.DataLst18.Text = "Data18"
        '
        'DataLst19
        '
        Me.DataLst19.Name = "DataLst19"
        Me.DataLst19.Size = New System.Drawing.Size(110, 22)
        Me.DataLst19.Text = "Data19"
        '
        'DataLst20
        '
        Me.DataLst20.Name = "DataLst20"
        Me.DataLst20.Size = New System.Drawing.Size(110, 22)
        Me.DataLst20.Text = "Data20"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(224, 6)
        '
        'menuEnd
        '
        Me.menuEnd.Name = "menuEnd"
        Me.menuEnd.Size = New System.Drawing.Size(227, 22)
        Me.menuEnd.Text = "システム終了"
        '
        'mnuView
        '
        Me.mnuView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuRefresh})
        Me.mnuView.Name = "mnuView"
        Me.mnuView.Size = New System.Drawing.Size(58, 20)
        Me.mnuView.Text = "表示(&V)"
        '
        'menuRefresh
        '
        Me.menuRefresh.Name = "menuRefresh"
        Me.menuRefresh.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.menuRefresh.Size = New System.Drawing.Size(144, 22)
        Me.menuRefresh.Text = "再表示(&R)"
        '
        'menuHelp
        '
        Me.menuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.バージョンAToolStripMenuItem})
        Me.menuHelp.Name = "menuHelp"
        Me.menuHelp.Size = New System.Drawing.Size(65, 20)
        Me.menuHelp.Text = "ヘルプ(&H)"
        '
        'バージョンAToolStripMenuItem
        '
        Me.バージョンAToolStripMenuItem.Name = "バージョンAToolStripMenuItem"
        Me.バージョンAToolStripMenuItem.Size = New System.Drawing.Size(143, 22)
        Me.バージョンAToolStripMenuItem.Text = "バージョン(&A)..."
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel3, Me.MessageLabel, Me.LbDataFile, Me.LbDateCreate, Me.LbDateUpDate})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 658)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(965, 30)
        Me.StatusStrip1.TabIndex = 9
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Padding = New System.Windows.Forms.Padding(3)
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(98, 25)
        Me.ToolStripStatusLabel3.Text = "プロジェクト名"
        '
        'MessageLabel
        '
        Me.MessageLabel.AutoToolTip = True
        Me.MessageLabel.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.MessageLabel.Margin = New System.Windows.Forms.Padding(12, 3, 0, 2)
        Me.MessageLabel.Name = "MessageLabel"
        Me.MessageLabel.Padding = New System.Windows.Forms.Padding(3)
        Me.MessageLabel.Size = New System.Drawing.Size(720, 25)
        Me.MessageLabel.Spring = True
        Me.MessageLabel.Text = "-"
        Me.MessageLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MessageLabel.ToolTipText = "プロジェクト名を変更する場合クリックして下さい。"
        '
        'LbDataFile
        '
        Me.LbDataFile.BackColor = System.Drawing.SystemColors.Control
        Me.LbDataFile.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.LbDataFile.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
        Me.LbDataFile.Name = "LbDataFile"
        Me.LbDataFile.Padding = New System.Windows.Forms.Padding(3)
        Me.LbDataFile.Size = New System.Drawing.Size(59, 25)
        Me.LbDataFile.Text = "DataFile"
        '
        'LbDateCreate
        '
        Me.LbDateCreate.BackColor = System.Drawing.SystemColors.Control
        Me.LbDateCreate.Name = "LbDateCreate"
        Me.LbDateCreate.Padding = New System.Windows.Forms.Padding(3)
        Me.LbDateCreate.Size = New System.Drawing.Size(57, 25)
        Me.LbDateCreate.Text = "作成日:-"
        Me.LbDateCreate.Visible = False
        '
        'LbDateUpDate
        '
        Me.LbDateUpDate.BackColor = System.Drawing.SystemColors.Control
        Me.LbDateUpDate.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.LbDateUpDate.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.LbDateUpDate.Name = "LbDateUpDate"
        Me.LbDateUpDate.Padding = New System.Windows.Forms.Padding(3)
        Me.LbDateUpDate.Size = New System.Drawing.Size(61, 25)
        Me.LbDateUpDate.Text = "更新日:-"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuBtnNew, Me.ToolStripSeparator4, Me.menuBtnOpen, Me.ToolStripSeparator5, Me.menuBtnSave, Me.menuBtnSaveAs, Me.ToolStripSeparator6, Me.menuBtnPrint})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(965, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'menuBtnNew
        '
        Me.menuBtnNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.menuBtnNew.Image = CType(resources.GetObject("menuBtnNew.Image"), System.Drawing.Image)
        Me.menuBtnNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuBtnNew.Name = "menuBtnNew"
        Me.menuBtnNew.Size = New System.Drawing.Size(23, 22)
        Me.menuBtnNew.Text = "新規"
        Me.menuBtnNew.ToolTipText = "新規にデータを作成します。"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'menuBtnOpen
        '
        Me.menuBtnOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.menuBtnOpen.Image = CType(resources.GetObject("menuBtnOpen.Image"), System.Drawing.Image)
        Me.menuBtnOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuBtnOpen.Name = "menuBtnOpen"
        Me.menuBtnOpen.Size = New System.Drawing.Size(23, 22)
        Me.menuBtnOpen.Text = "開く"
        Me.menuBtnOpen.ToolTipText = "データを開きます"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'menuBtnSave
        '
        Me.menuBtnSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.menuBtnSave.Image = CType(resources.GetObject("menuBtnSave.Image"), System.Drawing.Image)
        Me.menuBtnSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuBtnSave.Name = "menuBtnSave"
        Me.menuBtnSave.Size = New System.Drawing.Size(23, 22)
        Me.menuBtnSave.Text = "上書き保存"
        Me.menuBtnSave.ToolTipText = "データを上書き保存します"
        '
        'menuBtnSaveAs
        '
        Me.menuBtnSaveAs.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.menuBtnSaveAs.Image = CType(resources.GetObject("menuBtnSaveAs.Image"), System.Drawing.Image)
        Me.menuBtnSaveAs.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuBtnSaveAs.Name = "menuBtnSaveAs"
        Me.menuBtnSaveAs.Size = New System.Drawing.Size(23, 22)
        Me.menuBtnSaveAs.Text = "名前を付けて保存"
        Me.menuBtnSaveAs.ToolTipText = "名前を付けてデータを保存します"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'menuBtnPrint
        '
        Me.menuBtnPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.menuBtnPrint.Image = CType(resources.GetObject("menuBtnPrint.Image"), System.Drawing.Image)
        Me.menuBtnPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.menuBtnPrint.Name = "menuBtnPrint"
        Me.menuBtnPrint.Size = New System.Drawing.Size(23, 22)
        Me.menuBtnPrint.Text = "印刷プレビュー"
        Me.menuBtnPrint.ToolTipText = "計算書のプレビューを表示して印刷します"
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button3.Location = New System.Drawing.Point(7, 509)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(47, 25)
        Me.Button3.TabIndex = 3
        Me.Button3.Tag = "Up"
        Me.Button3.Text = "↑"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button4.Location = New System.Drawing.Point(59, 509)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(47, 25)
        Me.Button4.TabIndex = 4
        Me.Button4.Tag = "Dn"
        Me.Button4.Text = "↓"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button5.Location = New System.Drawing.Point(6, 536)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(101, 28)
        Me.Button5.TabIndex = 5
        Me.Button5.Tag = "Rename"
        Me.Button5.Text = "変更..."
        Me.ToolTip1.SetToolTip(Me.Button5, "P柱符号を変更する")
        Me.Button5.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox5.Controls.Add(Me.ListBox1)
        Me.GroupBox5.Controls.Add(Me.Button5)
        Me.GroupBox5.Controls.Add(Me.Button1)
        Me.GroupBox5.Controls.Add(Me.Button4)
        Me.GroupBox5.Controls.Add(Me.Button9)
        Me.GroupBox5.Controls.Add(Me.Button3)
        Me.GroupBox5.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(0, 54)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(112, 598)
        Me.GroupBox5.TabIndex = 4
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "P柱リスト"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "H1")
        Me.ImageList1.Images.SetKeyName(1, "H2")
        Me.ImageList1.Images.SetKeyName(2, "H3")
        Me.ImageList1.Images.SetKeyName(3, "H4")
        Me.ImageList1.Images.SetKeyName(4, "H5")
        Me.ImageList1.Images.SetKeyName(5, "B1")
        Me.ImageList1.Images.SetKeyName(6, "B2")
        Me.ImageList1.Images.SetKeyName(7, "B3")
        Me.ImageList1.Images.SetKeyName(8, "B4")
        Me.ImageList1.Images.SetKeyName(9, "C1")
        Me.ImageList1.Images.SetKeyName(10, "C2")
        Me.ImageList1.Images.SetKeyName(11, "C3")
        Me.ImageList1.Images.SetKeyName(12, "C4")
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(684, 70)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(38, 21)
        Me.Button2.TabIndex = 0
        Me.Button2.Text = "Fit"
        Me.ToolTip1.SetToolTip(Me.Button2, "図面全体が表示できるスケールで表示")
        Me.Button2.UseVisualStyleBackColor = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuFit, Me.menuKeisanDisp, Me.ToolStripSeparator2, Me.DispSunpou1, Me.DispSunpou2, Me.ToolStripSeparator3, Me.menuCopyPict, Me.ToolStripSeparator7, Me.MesureDistance, Me.MesureAngle})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(206, 176)
        '
        'menuFit
        '
        Me.menuFit.Name = "menuFit"
        Me.menuFit.Size = New System.Drawing.Size(205, 22)
        Me.menuFit.Text = "全体表示"
        '
        'menuKeisanDisp
        '
        Me.menuKeisanDisp.Name = "menuKeisanDisp"
        Me.menuKeisanDisp.Size = New System.Drawing.Size(205, 22)
        Me.menuKeisanDisp.Text = "コーン破壊面積(Ac)内訳図"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(202, 6)
        '
        'DispSunpou1
        '
        Me.DispSunpou1.Checked = True
        Me.DispSunpou1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.DispSunpou1.Name = "DispSunpou1"
        Me.DispSunpou1.Size = New System.Drawing.Size(205, 22)
        Me.DispSunpou1.Text = "図中に寸法値表示"
        '
        'DispSunpou2
        '
        Me.DispSunpou2.Checked = True
        Me.DispSunpou2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.DispSunpou2.Name = "DispSunpou2"
        Me.DispSunpou2.Size = New System.Drawing.Size(205, 22)
        Me.DispSunpou2.Text = "図中に寸法記号表示"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(202, 6)
        '
        'menuCopyPict
        '
        Me.menuCopyPict.Name = "menuCopyPict"
        Me.menuCopyPict.Size = New System.Drawing.Size(205, 22)
        Me.menuCopyPict.Text = "コピー(&C)"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(202, 6)
        '
        'MesureDistance
        '
        Me.MesureDistance.Name = "MesureDistance"
        Me.MesureDistance.Size = New System.Drawing.Size(205, 22)
        Me.MesureDistance.Text = "長さ計測(&D)"
        '
        'MesureAngle
        '
        Me.MesureAngle.Name = "MesureAngle"
        Me.MesureAngle.Size = New System.Drawing.Size(205, 22)
        Me.MesureAngle.Text = "角度計測(&A)"
        '
        'Pict
        '
        Me.Pict.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pict.AutoRedraw = False
        Me.Pict.BackColor = System.Drawing.Color.White
        Me.Pict.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pict.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Pict.DrawStyle = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Pict.DrawWidth = 1.0!
        Me.Pict.FillColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Pict.FillColorAlfa = 0
        Me.Pict.FillStyle = PCOLCK.ScalePictureBox.Fill_Style.vbFSTransparent
        Me.Pict.FillStyle_Solid = True
        Me.Pict.FillStyle_Transparent = False
        Me.Pict.FontColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Pict.FontColorAlfa = 255
        Me.Pict.FontName = "Microsoft Sans Serif"
        Me.Pict.FontSize = 10.0!
        Me.Pict.ForeColorAlfa = 255
        Me.Pict.HatchStyle = System.Drawing.Drawing2D.HatchStyle.LightUpwardDiagonal
        Me.Pict.Image = CType(resources.GetObject("Pict.Image"), System.Drawing.Image)
        Me.Pict.Index = 0
        Me.Pict.Location = New System.Drawing.Point(413, 64)
        Me.Pict.Name = "Pict"
        Me.Pict.Size = New System.Drawing.Size(316, 446)
        Me.Pict.SmoothMode = System.Drawing.Drawing2D.SmoothingMode.None
        Me.Pict.TabIndex = 22
        Me.Pict.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Pict, "ホイールボタン回転で拡大縮小、ホイールボタンドラッグで画面スクロール")
        '
        'NumTextBoxA3
        '
        Me.NumTextBoxA3.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NumTextBoxA3.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NumTextBoxA3.Index = 0
        Me.NumTextBoxA3.Location = New System.Drawing.Point(229, 402)
        Me.NumTextBoxA3.Name = "NumTextBoxA3"
        Me.NumTextBoxA3.Size = New System.Drawing.Size(51, 24)
        Me.NumTextBoxA3.TabIndex = 44
        Me.NumTextBoxA3.Text = "0"
        Me.NumTextBoxA3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumTextBoxA3.Value = CType(0, Double)
        '
        'Kiso_B
        '
        Me.Kiso_B.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Kiso_B.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Kiso_B.Index = 0
        Me.Kiso_B.Location = New System.Drawing.Point(116, 323)
        Me.Kiso_B.Name = "Kiso_B"
        Me.Kiso_B.Size = New System.Drawing.Size(50, 24)
        Me.Kiso_B.TabIndex = 20
        Me.Kiso_B.Text = "0"
        Me.Kiso_B.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Kiso_B.Value = CType(0, Double)
        '
        'NumTextBox1
        '
        Me.NumTextBox1.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NumTextBox1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NumTextBox1.Index = 0
        Me.NumTextBox1.Location = New System.Drawing.Point(116, 198)
        Me.NumTextBox1.Name = "NumTextBox1"
        Me.NumTextBox1.Size = New System.Drawing.Size(52, 24)
        Me.NumTextBox1.TabIndex = 10
        Me.NumTextBox1.Text = "0"
        Me.NumTextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumTextBox1.Value = CType(0, Double)
        '
        'NumTextBoxD
        '
        Me.NumTextBoxD.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NumTextBoxD.Index = 0
        Me.NumTextBoxD.Location = New System.Drawing.Point(129, 505)
        Me.NumTextBoxD.Name = "NumTextBoxD"
        Me.NumTextBoxD.Size = New System.Drawing.Size(68, 24)
        Me.NumTextBoxD.TabIndex = 39
        Me.NumTextBoxD.Text = "0"
        Me.NumTextBoxD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumTextBoxD.Value = CType(0, Double)
        '
        'NumTextBoxBPL1
        '
        Me.NumTextBoxBPL1.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NumTextBoxBPL1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NumTextBoxBPL1.Index = 0
        Me.NumTextBoxBPL1.Location = New System.Drawing.Point(57, 453)
        Me.NumTextBoxBPL1.Name = "NumTextBoxBPL1"
        Me.NumTextBoxBPL1.Size = New System.Drawing.Size(52, 24)
        Me.NumTextBoxBPL1.TabIndex = 34
        Me.NumTextBoxBPL1.Text = "0"
        Me.NumTextBoxBPL1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumTextBoxBPL1.Value = CType(0, Double)
        '
        'NumTextBoxBPL2
        '
        Me.NumTextBoxBPL2.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NumTextBoxBPL2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NumTextBoxBPL2.Index = 0
        Me.NumTextBoxBPL2.Location = New System.Drawing.Point(168, 453)
        Me.NumTextBoxBPL2.Name = "NumTextBoxBPL2"
        Me.NumTextBoxBPL2.Size = New System.Drawing.Size(52, 24)
        Me.NumTextBoxBPL2.TabIndex = 36
        Me.NumTextBoxBPL2.Text = "0"
        Me.NumTextBoxBPL2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumTextBoxBPL2.Value = CType(0, Double)
        '
        'NumTextBoxY3
        '
        Me.NumTextBoxY3.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NumTextBoxY3.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NumTextBoxY3.Index = 0
        Me.NumTextBoxY3.Location = New System.Drawing.Point(230, 375)
        Me.NumTextBoxY3.Name = "NumTextBoxY3"
        Me.NumTextBoxY3.Size = New System.Drawing.Size(52, 24)
        Me.NumTextBoxY3.TabIndex = 26
        Me.NumTextBoxY3.Text = "0"
        Me.NumTextBoxY3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumTextBoxY3.Value = CType(0, Double)
        '
        'NumTextBoxY2
        '
        Me.NumTextBoxY2.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NumTextBoxY2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NumTextBoxY2.Index = 0
        Me.NumTextBoxY2.Location = New System.Drawing.Point(172, 375)
        Me.NumTextBoxY2.Name = "NumTextBoxY2"
        Me.NumTextBoxY2.Size = New System.Drawing.Size(52, 24)
        Me.NumTextBoxY2.TabIndex = 25
        Me.NumTextBoxY2.Text = "0"
        Me.NumTextBoxY2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumTextBoxY2.Value = CType(0, Double)
        '
        'NumTextBoxY1
        '
        Me.NumTextBoxY1.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NumTextBoxY1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NumTextBoxY1.Index = 0
        Me.NumTextBoxY1.Location = New System.Drawing.Point(116, 375)
        Me.NumTextBoxY1.Name = "NumTextBoxY1"
        Me.NumTextBoxY1.Size = New System.Drawing.Size(50, 24)
        Me.NumTextBoxY1.TabIndex = 24
        Me.NumTextBoxY1.Text = "0"
        Me.NumTextBoxY1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumTextBoxY1.Value = CType(0, Double)
        '
        'NumTextBoxX
        '
        Me.NumTextBoxX.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NumTextBoxX.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NumTextBoxX.Index = 0
        Me.NumTextBoxX.Location = New System.Drawing.Point(116, 350)
        Me.NumTextBoxX.Name = "NumTextBoxX"
        Me.NumTextBoxX.Size = New System.Drawing.Size(50, 24)
        Me.NumTextBoxX.TabIndex = 22
        Me.NumTextBoxX.Text = "0"
        Me.NumTextBoxX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumTextBoxX.Value = CType(0, Double)
        '
        'NumTextBoxA2
        '
        Me.NumTextBoxA2.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NumTextBoxA2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NumTextBoxA2.Index = 0
        Me.NumTextBoxA2.Location = New System.Drawing.Point(116, 426)
        Me.NumTextBoxA2.Name = "NumTextBoxA2"
        Me.NumTextBoxA2.Size = New System.Drawing.Size(51, 24)
        Me.NumTextBoxA2.TabIndex = 31
        Me.NumTextBoxA2.Text = "0"
        Me.NumTextBoxA2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumTextBoxA2.Value = CType(0, Double)
        '
        'NumTextBoxA1
        '
        Me.NumTextBoxA1.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NumTextBoxA1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.NumTextBoxA1.Index = 0
        Me.NumTextBoxA1.Location = New System.Drawing.Point(116, 402)
        Me.NumTextBoxA1.Name = "NumTextBoxA1"
        Me.NumTextBoxA1.Size = New System.Drawing.Size(51, 24)
        Me.NumTextBoxA1.TabIndex = 28
        Me.NumTextBoxA1.Text = "0"
        Me.NumTextBoxA1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumTextBoxA1.Value = CType(0, Double)
        '
        'frmMain
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(965, 688)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Pict)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "frmMain"
        Me.Text = "P柱アンカーボルト検討システム"
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.Grd1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.Pict, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
