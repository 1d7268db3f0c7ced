Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

    '''<summary>
    ''' デザイナ サポートに必要なメソッドです。このメソッドの内容を 
    ''' コード エディタで変更しないでください。
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As New System.ComponentModel.ComponentResourceManager(GetType(FormMain))
        Me._B_Color = New System.Windows.Forms.Button
        Me._B_End = New System.Windows.Forms.Button
        Me._B_Wrt = New System.Windows.Forms.Button
        Me._CMS_Size = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me._MI_640 = New System.Windows.Forms.ToolStripMenuItem
        Me._MI_800 = New System.Windows.Forms.ToolStripMenuItem
        Me._MI_1024 = New System.Windows.Forms.ToolStripMenuItem
        Me._MI_1280 = New System.Windows.Forms.ToolStripMenuItem
        Me._MI_1600 = New System.Windows.Forms.ToolStripMenuItem
        Me._MI_1920 = New System.Windows.Forms.ToolStripMenuItem
        Me._CMS_Src = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me._MI_CpyFrmCB = New System.Windows.Forms.ToolStripMenuItem
        Me._MI_Capt = New System.Windows.Forms.ToolStripMenuItem
        Me._MI_Clr = New System.Windows.Forms.ToolStripMenuItem
        Me._ColDlg = New System.Windows.Forms.ColorDialog
        Me._DirTV = New OzDirTV.OzDirTreeView
        Me._FileLV = New OzTNLV.OzTNLV
        Me._GB_Cur = New System.Windows.Forms.GroupBox
        Me._B_Clr = New System.Windows.Forms.Button
        Me._L05 = New System.Windows.Forms.Label
        Me._L12 = New System.Windows.Forms.Label
        Me._L15 = New System.Windows.Forms.Label
        Me._UD_RctH = New OzUD.OzUD
        Me._UD_RctW = New OzUD.OzUD
        Me._UD_RctX = New OzUD.OzUD
        Me._UD_RctY = New OzUD.OzUD
        Me._L_OrgH = New System.Windows.Forms.Label
        Me._L_OrgW = New System.Windows.Forms.Label
        Me._L_PosH = New System.Windows.Forms.Label
        Me._L_PosV = New System.Windows.Forms.Label
        Me._GB_Rot = New System.Windows.Forms.GroupBox
        Me._RB_NoRot = New System.Windows.Forms.RadioButton
        Me._RB_RotL = New System.Windows.Forms.RadioButton
        Me._RB_RotR = New System.Windows.Forms.RadioButton
        Me._L13 = New System.Windows.Forms.Label
        Me._L14 = New System.Windows.Forms.Label
        Me._L07 = New System.Windows.Forms.Label
        Me._L10 = New System.Windows.Forms.Label
        Me._GB_Out = New System.Windows.Forms.GroupBox
        Me._UD_DivH = New OzUD.OzUD
        Me._UD_DivV = New OzUD.OzUD
        Me._UD_OutH = New OzUD.OzUD
        Me._UD_OutW = New OzUD.OzUD
        Me._L_CellH = New System.Windows.Forms.Label
        Me._L_CellW = New System.Windows.Forms.Label
        Me._GB_OutTyp = New System.Windows.Forms.GroupBox
        Me._RB_ClpBd = New System.Windows.Forms.RadioButton
        Me._RB_PNG = New System.Windows.Forms.RadioButton
        Me._RB_BMP = New System.Windows.Forms.RadioButton
        Me._RB_GIF = New System.Windows.Forms.RadioButton
        Me._RB_JPG = New System.Windows.Forms.RadioButton
        Me._UD_Qrty = New OzUD.OzUD
        Me._L08 = New System.Windows.Forms.Label
        Me._L11 = New System.Windows.Forms.Label
        Me._L01 = New System.Windows.Forms.Label
        Me._L04 = New System.Windows.Forms.Label
        Me._L03 = New System.Windows.Forms.Label
        Me._L02 = New System.Windows.Forms.Label
        Me._L_CurFile = New System.Windows.Forms.ToolStripStatusLabel
        Me._PB1 = New OzPB
        Me._PB2 = New OzPB
        Me._SavFDlg = New System.Windows.Forms.SaveFileDialog
        Me._SC01 = New System.Windows.Forms.SplitContainer
        Me._SC02 = New System.Windows.Forms.SplitContainer
        Me._SC03 = New System.Windows.Forms.SplitContainer
        Me._SC04 = New System.Windows.Forms.SplitContainer
        Me._SelLB = New System.Windows.Forms.ListBox
        Me._SC05 = New System.Windows.Forms.SplitContainer
        Me._SC06 = New System.Windows.Forms.SplitContainer
        Me._GB_Layout = New System.Windows.Forms.GroupBox
        Me._RB_Lay_H = New System.Windows.Forms.RadioButton
        Me._RB_Lay_V = New System.Windows.Forms.RadioButton
        Me._SC07 = New System.Windows.Forms.SplitContainer
        Me._Sts = New System.Windows.Forms.StatusStrip
        Me._StsMsg = New System.Windows.Forms.ToolStripStatusLabel
        Me._TT = New System.Windows.Forms.ToolTip(Me.components)
        Me._CMS_Size.SuspendLayout()
        Me._CMS_Src.SuspendLayout()
        Me._GB_Cur.SuspendLayout()
        Me._GB_Rot.SuspendLayout()
        Me._GB_Out.SuspendLayout()
        Me._GB_OutTyp.SuspendLayout()
        CType(Me._PB1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._PB2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._SC01.Panel1.SuspendLayout()
        Me._SC01.Panel2.SuspendLayout()
        Me._SC01.SuspendLayout()
        Me._SC02.Panel1.SuspendLayout()
        Me._SC02.Panel2.SuspendLayout()
        Me._SC02.SuspendLayout()
        Me._SC03.Panel1.SuspendLayout()
        Me._SC03.Panel2.SuspendLayout()
        Me._SC03.SuspendLayout()
        Me._SC04.Panel1.SuspendLayout()
        Me._SC04.Panel2.SuspendLayout()
        Me._SC04.SuspendLayout()
        Me._SC05.Panel1.SuspendLayout()
        Me._SC05.Panel2.SuspendLayout()
        Me._SC05.SuspendLayout()
        Me._SC06.Panel1.SuspendLayout()
        Me._SC06.Panel2.SuspendLayout()
        Me._SC06.SuspendLayout()
        Me._GB_Layout.SuspendLayout()
        Me._SC07.Panel1.SuspendLayout()
        Me._SC07.Panel2.SuspendLayout()
        Me._SC07.SuspendLayout()
        Me._Sts.SuspendLayout()
        Me.SuspendLayout()
        '
        '_B_Color
        '
        Me._B_Color.BackColor = System.Drawing.Color.OrangeRed
        Me._B_Color.Location = New System.Drawing.Point(129, 128)
        Me._B_Color.Name = "_B_Color"
        Me._B_Color.Size = New System.Drawing.Size(44, 22)
        Me._B_Color.TabIndex = 20
        Me._B_Color.Text = "枠"
        Me._TT.SetToolTip(Me._B_Color, "選択枠の色")
        Me._B_Color.UseVisualStyleBackColor = False
        '
        '_B_End
        '
        Me._B_End.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._B_End.BackColor = System.Drawing.Color.Silver
        Me._B_End.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me._B_End.Location = New System.Drawing.Point(126, 10)
        Me._B_End.Name = "_B_End"
        Me._B_End.Size = New System.Drawing.Size(51, 37)
        Me._B_End.TabIndex = 2
        Me._B_End.Text = "終了"
        Me._TT.SetToolTip(Me._B_End, "プログラムを終了します")
        Me._B_End.UseVisualStyleBackColor = False
        '
        '_B_Wrt
        '
        Me._B_Wrt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._B_Wrt.BackColor = System.Drawing.Color.Silver
        Me._B_Wrt.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._B_Wrt.Location = New System.Drawing.Point(64, 10)
        Me._B_Wrt.Name = "_B_Wrt"
        Me._B_Wrt.Size = New System.Drawing.Size(62, 37)
        Me._B_Wrt.TabIndex = 1
        Me._B_Wrt.Text = "書出し"
        Me._TT.SetToolTip(Me._B_Wrt, "出力ファイルを書き出します")
        Me._B_Wrt.UseVisualStyleBackColor = False
        '
        '_CMS_Size
        '
        Me._CMS_Size.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._MI_640, Me._MI_800, Me._MI_1024, Me._MI_1280, Me._MI_1600, Me._MI_1920})
        Me._CMS_Size.Name = "_CMS_Size"
        Me._CMS_Size.Size = New System.Drawing.Size(131, 136)
        '
        '_MI_640
        '
        Me._MI_640.Name = "_MI_640"
        Me._MI_640.Size = New System.Drawing.Size(130, 22)
        Me._MI_640.Text = "640×480"
        '
        '_MI_800
        '
        Me._MI_800.Name = "_MI_800"
        Me._MI_800.Size = New System.Drawing.Size(130, 22)
        Me._MI_800.Text = "800×600"
        '
        '_MI_1024
        '
        Me._MI_1024.Name = "_MI_1024"
        Me._MI_1024.Size = New System.Drawing.Size(130, 22)
        Me._MI_1024.Text = "1024×768"
        '
        '_MI_1280
        '
        Me._MI_1280.Name = "_MI_1280"
        Me._MI_1280.Size = New System.Drawing.Size(130, 22)
        Me._MI_1280.Text = "1280×960"
        '
        '_MI_1600
        '
        Me._MI_1600.Name = "_MI_1600"
        Me._MI_1600.Size = New System.Drawing.Size(130, 22)
        Me._MI_1600.Text = "1600×1200"
        '
        '_MI_1920
        '
        Me._MI_1920.Name = "_MI_1920"
        Me._MI_1920.Size = New System.Drawing.Size(130, 22)
        Me._MI_1920.Text = "1920×1440"
        '
        '_CMS_Src
        '
        Me._CMS_Src.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._MI_CpyFrmCB, Me._MI_Capt, Me._MI_Clr})
        Me._CMS_Src.Name = "_CMS_Src"
        Me._CMS_Src.Size = New System.Drawing.Size(176, 70)
        '
        '_MI_CpyFrmCB
        '
        Me._MI_CpyFrmCB.Name = "_MI_CpyFrmCB"
        Me._MI_CpyFrmCB.Size = New System.Drawing.Size(175, 22)
        Me._MI_CpyFrmCB.Text = "クリップボードからコピー"
        '
        '_MI_Capt
        '
        Me._MI_Capt.Name = "_MI_Capt"
        Me._MI_Capt.Size = New System.Drawing.Size(175, 22)
        Me._MI_Capt.Text = "キャプチャ"
        '
        '_MI_Clr
        '
        Me._MI_Clr.Name = "_MI_Clr"
        Me._MI_Clr.Size = New System.Drawing.Size(175, 22)
        Me._MI_Clr.Text = "クリア"
        '
        '_DirTV
        '
        Me._DirTV.AllowDrop = True
        Me._DirTV.CheckBoxes = False
        Me._DirTV.Dock = System.Windows.Forms.DockStyle.Fill
        Me._DirTV.FullRowSelect = False
        Me._DirTV.HideSelection = False
        Me._DirTV.ImageIndex = 0
        Me._DirTV.ImageKey = ""
        Me._DirTV.Indent = 19
        Me._DirTV.ItemHeight = 16
        Me._DirTV.LabelEdit = False
        Me._DirTV.LineColor = System.Drawing.Color.Black
        Me._DirTV.Location = New System.Drawing.Point(0, 0)
        Me._DirTV.Name = "_DirTV"
        Me._DirTV.OzEnableHover = False
        Me._DirTV.OzEnableThumb = True
        Me._DirTV.OzEnableZip = True
        Me._DirTV.OzSelectedDirectory = Nothing
        Me._DirTV.OzSelectedDrive = "C"
        Me._DirTV.PathSeparator = "\"
        Me._DirTV.Scrollable = True
        Me._DirTV.SelectedImageIndex = 0
        Me._DirTV.SelectedImageKey = ""
        Me._DirTV.SelectedNode = Nothing
        Me._DirTV.ShowLines = True
        Me._DirTV.ShowNodeToolTips = True
        Me._DirTV.ShowPlusMinus = True
        Me._DirTV.ShowRootLines = True
        Me._DirTV.Size = New System.Drawing.Size(148, 209)
        Me._DirTV.StateImageList = Nothing
        Me._DirTV.TabIndex = 0
        Me._DirTV.TreeViewNodeSorter = Nothing
        '
        '_FileLV
        '
        Me._FileLV.AllowDrop = True
        Me._FileLV.BackColor = System.Drawing.Color.White
        Me._FileLV.Dock = System.Windows.Forms.DockStyle.Fill
        Me._FileLV.HideSelection = False
        Me._FileLV.Location = New System.Drawing.Point(0, 0)
        Me._FileLV.MultiSelect = False
        Me._FileLV.Name = "_FileLV"
        Me._FileLV.OwnerDraw = True
        Me._FileLV.OzAutoSaveThumbnail = False
        Me._FileLV.OzBackColor = System.Drawing.Color.White
        Me._FileLV.OzCheckBox = False
        Me._FileLV.OzColorDeapth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me._FileLV.OzDirectory = ""
        Me._FileLV.OzEnableZip = True
        Me._FileLV.OzMultiSelect = False
        Me._FileLV.OzSelectedColor = System.Drawing.Color.Red
        Me._FileLV.OzSelectedFile = Nothing
        Me._FileLV.OzThumbnailSize = New System.Drawing.Size(96, 96)
        Me._FileLV.ShowItemToolTips = True
        Me._FileLV.Size = New System.Drawing.Size(148, 365)
        Me._FileLV.TabIndex = 38
        Me._TT.SetToolTip(Me._FileLV, "サムネイル")
        Me._FileLV.UseCompatibleStateImageBehavior = False
        Me._FileLV.VirtualMode = True
        '
        '_GB_Cur
        '
        Me._GB_Cur.BackColor = System.Drawing.Color.LightCyan
        Me._GB_Cur.Controls.Add(Me._B_Clr)
        Me._GB_Cur.Controls.Add(Me._L05)
        Me._GB_Cur.Controls.Add(Me._L12)
        Me._GB_Cur.Controls.Add(Me._L15)
        Me._GB_Cur.Controls.Add(Me._B_Color)
        Me._GB_Cur.Controls.Add(Me._UD_RctH)
        Me._GB_Cur.Controls.Add(Me._UD_RctW)
        Me._GB_Cur.Controls.Add(Me._UD_RctX)
        Me._GB_Cur.Controls.Add(Me._UD_RctY)
        Me._GB_Cur.Controls.Add(Me._L_OrgH)
        Me._GB_Cur.Controls.Add(Me._L_OrgW)
        Me._GB_Cur.Controls.Add(Me._L_PosH)
        Me._GB_Cur.Controls.Add(Me._L_PosV)
        Me._GB_Cur.Controls.Add(Me._GB_Rot)
        Me._GB_Cur.Controls.Add(Me._L13)
        Me._GB_Cur.Controls.Add(Me._L14)
        Me._GB_Cur.Controls.Add(Me._L07)
        Me._GB_Cur.Controls.Add(Me._L10)
        Me._GB_Cur.Dock = System.Windows.Forms.DockStyle.Fill
        Me._GB_Cur.Location = New System.Drawing.Point(0, 0)
        Me._GB_Cur.Name = "_GB_Cur"
        Me._GB_Cur.Size = New System.Drawing.Size(180, 155)
        Me._GB_Cur.TabIndex = 3
        Me._GB_Cur.TabStop = False
        Me._GB_Cur.Text = "現在の画像"
        '
        '_B_Clr
        '
        Me._B_Clr.BackColor = System.Drawing.SystemColors.Control
        Me._B_Clr.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._B_Clr.Location = New System.Drawing.Point(129, 105)
        Me._B_Clr.Name = "_B_Clr"
        Me._B_Clr.Size = New System.Drawing.Size(44, 22)
        Me._B_Clr.TabIndex = 15
        Me._B_Clr.Text = "リセット"
        Me._TT.SetToolTip(Me._B_Clr, "分割とファイルの登録解除")
        Me._B_Clr.UseVisualStyleBackColor = False
        '
        '_L05
        '
        Me._L05.AutoSize = True
        Me._L05.Location = New System.Drawing.Point(10, 39)
        Me._L05.Name = "_L05"
        Me._L05.Size = New System.Drawing.Size(17, 12)
        Me._L05.TabIndex = 25
        Me._L05.Text = "幅"
        '
        '_L12
        '
        Me._L12.AutoSize = True
        Me._L12.Location = New System.Drawing.Point(12, 68)
        Me._L12.Name = "_L12"
        Me._L12.Size = New System.Drawing.Size(12, 12)
        Me._L12.TabIndex = 39
        Me._L12.Text = "X"
        Me._L12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_L15
        '
        Me._L15.AutoSize = True
        Me._L15.Location = New System.Drawing.Point(11, 85)
        Me._L15.Name = "_L15"
        Me._L15.Size = New System.Drawing.Size(17, 12)
        Me._L15.TabIndex = 37
        Me._L15.Text = "幅"
        Me._L15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_UD_RctH
        '
        Me._UD_RctH.AddButtonColor = System.Drawing.Color.Gainsboro
        Me._UD_RctH.AllowKeyInput = True
        Me._UD_RctH.AutoIncrement = True
        Me._UD_RctH.BackColor = System.Drawing.Color.LightCyan
        Me._UD_RctH.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._UD_RctH.CulletPositionOnEnter = CType(0, OzUD.OzUD.ENumCulletPosOnEnter)
        Me._UD_RctH.DecimalPlaces = 0
        Me._UD_RctH.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Bold)
        Me._UD_RctH.ForeColor = System.Drawing.SystemColors.WindowText
        Me._UD_RctH.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._UD_RctH.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_RctH.InputType = CType(0, OzUD.OzUD.EnumInputType)
        Me._UD_RctH.InsertMode = False
        Me._UD_RctH.IntDate = 0
        Me._UD_RctH.IntTime = 0
        Me._UD_RctH.Location = New System.Drawing.Point(113, 80)
        Me._UD_RctH.Margin = New System.Windows.Forms.Padding(0)
        Me._UD_RctH.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me._UD_RctH.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_RctH.Name = "_UD_RctH"
        Me._UD_RctH.PaddingZeroLength = 0
        Me._UD_RctH.Preset = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_RctH.SelectionColor = System.Drawing.Color.RoyalBlue
        Me._UD_RctH.Size = New System.Drawing.Size(66, 21)
        Me._UD_RctH.SubButtonColor = System.Drawing.Color.Gray
        Me._UD_RctH.TabIndex = 8
        Me._UD_RctH.Tag = "0"
        Me._UD_RctH.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._UD_RctH.ThousandsSeparator = False
        Me._TT.SetToolTip(Me._UD_RctH, "選択範囲:高さ")
        Me._UD_RctH.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_RctH.ValueOnEnter = CType(0, OzUD.OzUD.ENumValueOnEnter)
        '
        '_UD_RctW
        '
        Me._UD_RctW.AddButtonColor = System.Drawing.Color.Gainsboro
        Me._UD_RctW.AllowKeyInput = True
        Me._UD_RctW.AutoIncrement = True
        Me._UD_RctW.BackColor = System.Drawing.Color.LightCyan
        Me._UD_RctW.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._UD_RctW.CulletPositionOnEnter = CType(0, OzUD.OzUD.ENumCulletPosOnEnter)
        Me._UD_RctW.DecimalPlaces = 0
        Me._UD_RctW.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Bold)
        Me._UD_RctW.ForeColor = System.Drawing.SystemColors.WindowText
        Me._UD_RctW.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._UD_RctW.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_RctW.InputType = CType(0, OzUD.OzUD.EnumInputType)
        Me._UD_RctW.InsertMode = False
        Me._UD_RctW.IntDate = 0
        Me._UD_RctW.IntTime = 0
        Me._UD_RctW.Location = New System.Drawing.Point(28, 80)
        Me._UD_RctW.Margin = New System.Windows.Forms.Padding(0)
        Me._UD_RctW.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me._UD_RctW.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_RctW.Name = "_UD_RctW"
        Me._UD_RctW.PaddingZeroLength = 0
        Me._UD_RctW.Preset = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_RctW.SelectionColor = System.Drawing.Color.RoyalBlue
        Me._UD_RctW.Size = New System.Drawing.Size(66, 21)
        Me._UD_RctW.SubButtonColor = System.Drawing.Color.Gray
        Me._UD_RctW.TabIndex = 7
        Me._UD_RctW.Tag = "0"
        Me._UD_RctW.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._UD_RctW.ThousandsSeparator = False
        Me._TT.SetToolTip(Me._UD_RctW, "選択範囲:幅")
        Me._UD_RctW.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_RctW.ValueOnEnter = CType(0, OzUD.OzUD.ENumValueOnEnter)
        '
        '_UD_RctX
        '
        Me._UD_RctX.AddButtonColor = System.Drawing.Color.Gainsboro
        Me._UD_RctX.AllowKeyInput = True
        Me._UD_RctX.AutoIncrement = True
        Me._UD_RctX.BackColor = System.Drawing.Color.LightCyan
        Me._UD_RctX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._UD_RctX.CulletPositionOnEnter = CType(0, OzUD.OzUD.ENumCulletPosOnEnter)
        Me._UD_RctX.DecimalPlaces = 0
        Me._UD_RctX.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Bold)
        Me._UD_RctX.ForeColor = System.Drawing.SystemColors.WindowText
        Me._UD_RctX.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._UD_RctX.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_RctX.InputType = CType(0, OzUD.OzUD.EnumInputType)
        Me._UD_RctX.InsertMode = False
        Me._UD_RctX.IntDate = 0
        Me._UD_RctX.IntTime = 0
        Me._UD_RctX.Location = New System.Drawing.Point(28, 57)
        Me._UD_RctX.Margin = New System.Windows.Forms.Padding(0)
        Me._UD_RctX.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me._UD_RctX.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_RctX.Name = "_UD_RctX"
        Me._UD_RctX.PaddingZeroLength = 0
        Me._UD_RctX.Preset = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_RctX.SelectionColor = System.Drawing.Color.RoyalBlue
        Me._UD_RctX.Size = New System.Drawing.Size(66, 21)
        Me._UD_RctX.SubButtonColor = System.Drawing.Color.Gray
        Me._UD_RctX.TabIndex = 5
        Me._UD_RctX.Tag = "0"
        Me._UD_RctX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._UD_RctX.ThousandsSeparator = False
        Me._TT.SetToolTip(Me._UD_RctX, "選択範囲:X")
        Me._UD_RctX.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_RctX.ValueOnEnter = CType(0, OzUD.OzUD.ENumValueOnEnter)
        '
        '_UD_RctY
        '
        Me._UD_RctY.AddButtonColor = System.Drawing.Color.Gainsboro
        Me._UD_RctY.AllowKeyInput = True
        Me._UD_RctY.AutoIncrement = True
        Me._UD_RctY.BackColor = System.Drawing.Color.LightCyan
        Me._UD_RctY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._UD_RctY.CulletPositionOnEnter = CType(0, OzUD.OzUD.ENumCulletPosOnEnter)
        Me._UD_RctY.DecimalPlaces = 0
        Me._UD_RctY.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Bold)
        Me._UD_RctY.ForeColor = System.Drawing.SystemColors.WindowText
        Me._UD_RctY.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._UD_RctY.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_RctY.InputType = CType(0, OzUD.OzUD.EnumInputType)
        Me._UD_RctY.InsertMode = False
        Me._UD_RctY.IntDate = 0
        Me._UD_RctY.IntTime = 0
        Me._UD_RctY.Location = New System.Drawing.Point(113, 57)
        Me._UD_RctY.Margin = New System.Windows.Forms.Padding(0)
        Me._UD_RctY.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me._UD_RctY.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_RctY.Name = "_UD_RctY"
        Me._UD_RctY.PaddingZeroLength = 0
        Me._UD_RctY.Preset = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_RctY.SelectionColor = System.Drawing.Color.RoyalBlue
        Me._UD_RctY.Size = New System.Drawing.Size(66, 21)
        Me._UD_RctY.SubButtonColor = System.Drawing.Color.Gray
        Me._UD_RctY.TabIndex = 6
        Me._UD_RctY.Tag = "0"
        Me._UD_RctY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._UD_RctY.ThousandsSeparator = False
        Me._TT.SetToolTip(Me._UD_RctY, "選択範囲:Y")
        Me._UD_RctY.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_RctY.ValueOnEnter = CType(0, OzUD.OzUD.ENumValueOnEnter)
        '
        '_L_OrgH
        '
        Me._L_OrgH.BackColor = System.Drawing.Color.LightCyan
        Me._L_OrgH.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._L_OrgH.Location = New System.Drawing.Point(113, 36)
        Me._L_OrgH.Name = "_L_OrgH"
        Me._L_OrgH.Size = New System.Drawing.Size(64, 19)
        Me._L_OrgH.TabIndex = 4
        Me._L_OrgH.Text = "0"
        Me._L_OrgH.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._TT.SetToolTip(Me._L_OrgH, "ｵﾘｼﾞﾅﾙの高さ")
        '
        '_L_OrgW
        '
        Me._L_OrgW.BackColor = System.Drawing.Color.LightCyan
        Me._L_OrgW.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._L_OrgW.Location = New System.Drawing.Point(28, 36)
        Me._L_OrgW.Name = "_L_OrgW"
        Me._L_OrgW.Size = New System.Drawing.Size(57, 19)
        Me._L_OrgW.TabIndex = 3
        Me._L_OrgW.Text = "0"
        Me._L_OrgW.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._TT.SetToolTip(Me._L_OrgW, "ｵﾘｼﾞﾅﾙの幅")
        '
        '_L_PosH
        '
        Me._L_PosH.BackColor = System.Drawing.Color.LightCyan
        Me._L_PosH.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._L_PosH.Location = New System.Drawing.Point(113, 15)
        Me._L_PosH.Name = "_L_PosH"
        Me._L_PosH.Size = New System.Drawing.Size(64, 19)
        Me._L_PosH.TabIndex = 2
        Me._L_PosH.Text = "1列目"
        Me._L_PosH.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_L_PosV
        '
        Me._L_PosV.BackColor = System.Drawing.Color.LightCyan
        Me._L_PosV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._L_PosV.Location = New System.Drawing.Point(28, 15)
        Me._L_PosV.Name = "_L_PosV"
        Me._L_PosV.Size = New System.Drawing.Size(57, 19)
        Me._L_PosV.TabIndex = 1
        Me._L_PosV.Tag = ""
        Me._L_PosV.Text = "1行目"
        Me._L_PosV.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_GB_Rot
        '
        Me._GB_Rot.BackColor = System.Drawing.Color.PaleTurquoise
        Me._GB_Rot.Controls.Add(Me._RB_NoRot)
        Me._GB_Rot.Controls.Add(Me._RB_RotL)
        Me._GB_Rot.Controls.Add(Me._RB_RotR)
        Me._GB_Rot.Location = New System.Drawing.Point(7, 102)
        Me._GB_Rot.Name = "_GB_Rot"
        Me._GB_Rot.Size = New System.Drawing.Size(89, 48)
        Me._GB_Rot.TabIndex = 10
        Me._GB_Rot.TabStop = False
        Me._GB_Rot.Text = "回転"
        '
        '_RB_NoRot
        '
        Me._RB_NoRot.AutoSize = True
        Me._RB_NoRot.Checked = True
        Me._RB_NoRot.Location = New System.Drawing.Point(5, 15)
        Me._RB_NoRot.Name = "_RB_NoRot"
        Me._RB_NoRot.Size = New System.Drawing.Size(35, 16)
        Me._RB_NoRot.TabIndex = 1
        Me._RB_NoRot.TabStop = True
        Me._RB_NoRot.Text = "無"
        Me._RB_NoRot.UseVisualStyleBackColor = False
        '
        '_RB_RotL
        '
        Me._RB_RotL.AutoSize = True
        Me._RB_RotL.Location = New System.Drawing.Point(5, 30)
        Me._RB_RotL.Name = "_RB_RotL"
        Me._RB_RotL.Size = New System.Drawing.Size(35, 16)
        Me._RB_RotL.TabIndex = 2
        Me._RB_RotL.Text = "左"
        Me._RB_RotL.UseVisualStyleBackColor = False
        '
        '_RB_RotR
        '
        Me._RB_RotR.AutoSize = True
        Me._RB_RotR.Location = New System.Drawing.Point(42, 30)
        Me._RB_RotR.Name = "_RB_RotR"
        Me._RB_RotR.Size = New System.Drawing.Size(35, 16)
        Me._RB_RotR.TabIndex = 3
        Me._RB_RotR.Text = "右"
        Me._RB_RotR.UseVisualStyleBackColor = False
        '
        '_L13
        '
        Me._L13.AutoSize = True
        Me._L13.Location = New System.Drawing.Point(99, 62)
        Me._L13.Name = "_L13"
        Me._L13.Size = New System.Drawing.Size(12, 12)
        Me._L13.TabIndex = 40
        Me._L13.Text = "Y"
        Me._L13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_L14
        '
        Me._L14.Location = New System.Drawing.Point(96, 76)
        Me._L14.Name = "_L14"
        Me._L14.Size = New System.Drawing.Size(19, 33)
        Me._L14.TabIndex = 38
        Me._L14.Text = "高さ"
        Me._L14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_L07
        '
        Me._L07.AutoSize = True
        Me._L07.Location = New System.Drawing.Point(89, 40)
        Me._L07.Name = "_L07"
        Me._L07.Size = New System.Drawing.Size(25, 12)
        Me._L07.TabIndex = 26
        Me._L07.Text = "高さ"
        '
        '_L10
        '
        Me._L10.AutoSize = True
        Me._L10.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._L10.ForeColor = System.Drawing.Color.Blue
        Me._L10.Location = New System.Drawing.Point(4, 57)
        Me._L10.Name = "_L10"
        Me._L10.Size = New System.Drawing.Size(27, 11)
        Me._L10.TabIndex = 34
        Me._L10.Text = "選択"
        '
        '_GB_Out
        '
        Me._GB_Out.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me._GB_Out.ContextMenuStrip = Me._CMS_Size
        Me._GB_Out.Controls.Add(Me._UD_DivH)
        Me._GB_Out.Controls.Add(Me._UD_DivV)
        Me._GB_Out.Controls.Add(Me._UD_OutH)
        Me._GB_Out.Controls.Add(Me._UD_OutW)
        Me._GB_Out.Controls.Add(Me._L_CellH)
        Me._GB_Out.Controls.Add(Me._L_CellW)
        Me._GB_Out.Controls.Add(Me._GB_OutTyp)
        Me._GB_Out.Controls.Add(Me._L11)
        Me._GB_Out.Controls.Add(Me._L01)
        Me._GB_Out.Controls.Add(Me._L04)
        Me._GB_Out.Controls.Add(Me._L03)
        Me._GB_Out.Controls.Add(Me._L02)
        Me._GB_Out.Dock = System.Windows.Forms.DockStyle.Fill
        Me._GB_Out.Location = New System.Drawing.Point(0, 0)
        Me._GB_Out.Name = "_GB_Out"
        Me._GB_Out.Size = New System.Drawing.Size(180, 160)
        Me._GB_Out.TabIndex = 8
        Me._GB_Out.TabStop = False
        Me._GB_Out.Text = "出力ﾌｧｲﾙ"
        '
        '_UD_DivH
        '
        Me._UD_DivH.AddButtonColor = System.Drawing.Color.Gainsboro
        Me._UD_DivH.AllowKeyInput = True
        Me._UD_DivH.AutoIncrement = True
        Me._UD_DivH.BackColor = System.Drawing.Color.LemonChiffon
        Me._UD_DivH.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._UD_DivH.CulletPositionOnEnter = CType(0, OzUD.OzUD.ENumCulletPosOnEnter)
        Me._UD_DivH.DecimalPlaces = 0
        Me._UD_DivH.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Bold)
        Me._UD_DivH.ForeColor = System.Drawing.SystemColors.WindowText
        Me._UD_DivH.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._UD_DivH.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_DivH.InputType = CType(0, OzUD.OzUD.EnumInputType)
        Me._UD_DivH.InsertMode = False
        Me._UD_DivH.IntDate = 0
        Me._UD_DivH.IntTime = 0
        Me._UD_DivH.Location = New System.Drawing.Point(113, 40)
        Me._UD_DivH.Margin = New System.Windows.Forms.Padding(0)
        Me._UD_DivH.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me._UD_DivH.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_DivH.Name = "_UD_DivH"
        Me._UD_DivH.PaddingZeroLength = 0
        Me._UD_DivH.Preset = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_DivH.SelectionColor = System.Drawing.Color.RoyalBlue
        Me._UD_DivH.Size = New System.Drawing.Size(66, 21)
        Me._UD_DivH.SubButtonColor = System.Drawing.Color.Gray
        Me._UD_DivH.TabIndex = 4
        Me._UD_DivH.Tag = ""
        Me._UD_DivH.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._UD_DivH.ThousandsSeparator = False
        Me._TT.SetToolTip(Me._UD_DivH, "横の分割数")
        Me._UD_DivH.Value = New Decimal(New Integer() {2, 0, 0, 0})
        Me._UD_DivH.ValueOnEnter = CType(0, OzUD.OzUD.ENumValueOnEnter)
        '
        '_UD_DivV
        '
        Me._UD_DivV.AddButtonColor = System.Drawing.Color.Gainsboro
        Me._UD_DivV.AllowKeyInput = True
        Me._UD_DivV.AutoIncrement = True
        Me._UD_DivV.BackColor = System.Drawing.Color.LemonChiffon
        Me._UD_DivV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._UD_DivV.CulletPositionOnEnter = CType(0, OzUD.OzUD.ENumCulletPosOnEnter)
        Me._UD_DivV.DecimalPlaces = 0
        Me._UD_DivV.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Bold)
        Me._UD_DivV.ForeColor = System.Drawing.SystemColors.WindowText
        Me._UD_DivV.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._UD_DivV.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_DivV.InputType = CType(0, OzUD.OzUD.EnumInputType)
        Me._UD_DivV.InsertMode = False
        Me._UD_DivV.IntDate = 0
        Me._UD_DivV.IntTime = 0
        Me._UD_DivV.Location = New System.Drawing.Point(21, 39)
        Me._UD_DivV.Margin = New System.Windows.Forms.Padding(0)
        Me._UD_DivV.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me._UD_DivV.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_DivV.Name = "_UD_DivV"
        Me._UD_DivV.PaddingZeroLength = 0
        Me._UD_DivV.Preset = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_DivV.SelectionColor = System.Drawing.Color.RoyalBlue
        Me._UD_DivV.Size = New System.Drawing.Size(66, 21)
        Me._UD_DivV.SubButtonColor = System.Drawing.Color.Gray
        Me._UD_DivV.TabIndex = 3
        Me._UD_DivV.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._UD_DivV.ThousandsSeparator = False
        Me._TT.SetToolTip(Me._UD_DivV, "縦の分割数")
        Me._UD_DivV.Value = New Decimal(New Integer() {2, 0, 0, 0})
        Me._UD_DivV.ValueOnEnter = CType(0, OzUD.OzUD.ENumValueOnEnter)
        '
        '_UD_OutH
        '
        Me._UD_OutH.AddButtonColor = System.Drawing.Color.Gainsboro
        Me._UD_OutH.AllowKeyInput = True
        Me._UD_OutH.AutoIncrement = True
        Me._UD_OutH.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me._UD_OutH.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._UD_OutH.CulletPositionOnEnter = CType(0, OzUD.OzUD.ENumCulletPosOnEnter)
        Me._UD_OutH.DecimalPlaces = 0
        Me._UD_OutH.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Bold)
        Me._UD_OutH.ForeColor = System.Drawing.SystemColors.WindowText
        Me._UD_OutH.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._UD_OutH.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_OutH.InputType = CType(0, OzUD.OzUD.EnumInputType)
        Me._UD_OutH.InsertMode = False
        Me._UD_OutH.IntDate = 0
        Me._UD_OutH.IntTime = 0
        Me._UD_OutH.Location = New System.Drawing.Point(113, 16)
        Me._UD_OutH.Margin = New System.Windows.Forms.Padding(0)
        Me._UD_OutH.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me._UD_OutH.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_OutH.Name = "_UD_OutH"
        Me._UD_OutH.PaddingZeroLength = 0
        Me._UD_OutH.Preset = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_OutH.SelectionColor = System.Drawing.Color.RoyalBlue
        Me._UD_OutH.Size = New System.Drawing.Size(66, 21)
        Me._UD_OutH.SubButtonColor = System.Drawing.Color.Gray
        Me._UD_OutH.TabIndex = 2
        Me._UD_OutH.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._UD_OutH.ThousandsSeparator = False
        Me._TT.SetToolTip(Me._UD_OutH, "出力する高さ")
        Me._UD_OutH.Value = New Decimal(New Integer() {768, 0, 0, 0})
        Me._UD_OutH.ValueOnEnter = CType(0, OzUD.OzUD.ENumValueOnEnter)
        '
        '_UD_OutW
        '
        Me._UD_OutW.AddButtonColor = System.Drawing.Color.Gainsboro
        Me._UD_OutW.AllowKeyInput = True
        Me._UD_OutW.AutoIncrement = True
        Me._UD_OutW.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me._UD_OutW.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._UD_OutW.CulletPositionOnEnter = CType(0, OzUD.OzUD.ENumCulletPosOnEnter)
        Me._UD_OutW.DecimalPlaces = 0
        Me._UD_OutW.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Bold)
        Me._UD_OutW.ForeColor = System.Drawing.SystemColors.WindowText
        Me._UD_OutW.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._UD_OutW.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_OutW.InputType = CType(0, OzUD.OzUD.EnumInputType)
        Me._UD_OutW.InsertMode = False
        Me._UD_OutW.IntDate = 0
        Me._UD_OutW.IntTime = 0
        Me._UD_OutW.Location = New System.Drawing.Point(21, 16)
        Me._UD_OutW.Margin = New System.Windows.Forms.Padding(0)
        Me._UD_OutW.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me._UD_OutW.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_OutW.Name = "_UD_OutW"
        Me._UD_OutW.PaddingZeroLength = 0
        Me._UD_OutW.Preset = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_OutW.SelectionColor = System.Drawing.Color.RoyalBlue
        Me._UD_OutW.Size = New System.Drawing.Size(66, 21)
        Me._UD_OutW.SubButtonColor = System.Drawing.Color.Gray
        Me._UD_OutW.TabIndex = 1
        Me._UD_OutW.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._UD_OutW.ThousandsSeparator = False
        Me._TT.SetToolTip(Me._UD_OutW, "出力する幅")
        Me._UD_OutW.Value = New Decimal(New Integer() {1024, 0, 0, 0})
        Me._UD_OutW.ValueOnEnter = CType(0, OzUD.OzUD.ENumValueOnEnter)
        '
        '_L_CellH
        '
        Me._L_CellH.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me._L_CellH.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._L_CellH.Location = New System.Drawing.Point(113, 64)
        Me._L_CellH.Name = "_L_CellH"
        Me._L_CellH.Size = New System.Drawing.Size(64, 19)
        Me._L_CellH.TabIndex = 6
        Me._L_CellH.Text = "0"
        Me._L_CellH.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._TT.SetToolTip(Me._L_CellH, "ｾﾙの高さ")
        '
        '_L_CellW
        '
        Me._L_CellW.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me._L_CellW.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._L_CellW.Location = New System.Drawing.Point(21, 62)
        Me._L_CellW.Name = "_L_CellW"
        Me._L_CellW.Size = New System.Drawing.Size(64, 19)
        Me._L_CellW.TabIndex = 5
        Me._L_CellW.Text = "0"
        Me._L_CellW.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me._TT.SetToolTip(Me._L_CellW, "ｾﾙの幅")
        '
        '_GB_OutTyp
        '
        Me._GB_OutTyp.BackColor = System.Drawing.Color.Khaki
        Me._GB_OutTyp.ContextMenuStrip = Me._CMS_Size
        Me._GB_OutTyp.Controls.Add(Me._RB_ClpBd)
        Me._GB_OutTyp.Controls.Add(Me._RB_PNG)
        Me._GB_OutTyp.Controls.Add(Me._RB_BMP)
        Me._GB_OutTyp.Controls.Add(Me._RB_GIF)
        Me._GB_OutTyp.Controls.Add(Me._RB_JPG)
        Me._GB_OutTyp.Controls.Add(Me._UD_Qrty)
        Me._GB_OutTyp.Controls.Add(Me._L08)
        Me._GB_OutTyp.Location = New System.Drawing.Point(7, 85)
        Me._GB_OutTyp.Name = "_GB_OutTyp"
        Me._GB_OutTyp.Size = New System.Drawing.Size(170, 74)
        Me._GB_OutTyp.TabIndex = 7
        Me._GB_OutTyp.TabStop = False
        Me._GB_OutTyp.Text = "出力形式"
        '
        '_RB_ClpBd
        '
        Me._RB_ClpBd.AutoSize = True
        Me._RB_ClpBd.Location = New System.Drawing.Point(3, 49)
        Me._RB_ClpBd.Name = "_RB_ClpBd"
        Me._RB_ClpBd.Size = New System.Drawing.Size(83, 16)
        Me._RB_ClpBd.TabIndex = 39
        Me._RB_ClpBd.Text = "クリップボード"
        Me._RB_ClpBd.UseVisualStyleBackColor = True
        '
        '_RB_PNG
        '
        Me._RB_PNG.AutoSize = True
        Me._RB_PNG.Location = New System.Drawing.Point(57, 33)
        Me._RB_PNG.Name = "_RB_PNG"
        Me._RB_PNG.Size = New System.Drawing.Size(42, 16)
        Me._RB_PNG.TabIndex = 38
        Me._RB_PNG.Text = "Png"
        Me._RB_PNG.UseVisualStyleBackColor = True
        '
        '_RB_BMP
        '
        Me._RB_BMP.AutoSize = True
        Me._RB_BMP.Location = New System.Drawing.Point(3, 33)
        Me._RB_BMP.Name = "_RB_BMP"
        Me._RB_BMP.Size = New System.Drawing.Size(46, 16)
        Me._RB_BMP.TabIndex = 37
        Me._RB_BMP.Text = "Bmp"
        Me._RB_BMP.UseVisualStyleBackColor = True
        '
        '_RB_GIF
        '
        Me._RB_GIF.AutoSize = True
        Me._RB_GIF.Location = New System.Drawing.Point(57, 17)
        Me._RB_GIF.Name = "_RB_GIF"
        Me._RB_GIF.Size = New System.Drawing.Size(38, 16)
        Me._RB_GIF.TabIndex = 36
        Me._RB_GIF.Text = "Gif"
        Me._RB_GIF.UseVisualStyleBackColor = True
        '
        '_RB_JPG
        '
        Me._RB_JPG.AutoSize = True
        Me._RB_JPG.Checked = True
        Me._RB_JPG.Location = New System.Drawing.Point(3, 17)
        Me._RB_JPG.Name = "_RB_JPG"
        Me._RB_JPG.Size = New System.Drawing.Size(48, 16)
        Me._RB_JPG.TabIndex = 35
        Me._RB_JPG.TabStop = True
        Me._RB_JPG.Text = "Jpeg"
        Me._RB_JPG.UseVisualStyleBackColor = True
        '
        '_UD_Qrty
        '
        Me._UD_Qrty.AddButtonColor = System.Drawing.Color.Gainsboro
        Me._UD_Qrty.AllowKeyInput = True
        Me._UD_Qrty.AutoIncrement = True
        Me._UD_Qrty.BackColor = System.Drawing.SystemColors.Window
        Me._UD_Qrty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._UD_Qrty.CulletPositionOnEnter = CType(0, OzUD.OzUD.ENumCulletPosOnEnter)
        Me._UD_Qrty.DecimalPlaces = 0
        Me._UD_Qrty.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Bold)
        Me._UD_Qrty.ForeColor = System.Drawing.SystemColors.WindowText
        Me._UD_Qrty.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._UD_Qrty.Increment = New Decimal(New Integer() {1, 0, 0, 0})
        Me._UD_Qrty.InputType = CType(0, OzUD.OzUD.EnumInputType)
        Me._UD_Qrty.InsertMode = False
        Me._UD_Qrty.IntDate = 0
        Me._UD_Qrty.IntTime = 0
        Me._UD_Qrty.Location = New System.Drawing.Point(102, 47)
        Me._UD_Qrty.Margin = New System.Windows.Forms.Padding(0)
        Me._UD_Qrty.Maximum = New Decimal(New Integer() {100, 0, 0, 0})
        Me._UD_Qrty.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_Qrty.Name = "_UD_Qrty"
        Me._UD_Qrty.PaddingZeroLength = 0
        Me._UD_Qrty.Preset = New Decimal(New Integer() {0, 0, 0, 0})
        Me._UD_Qrty.SelectionColor = System.Drawing.Color.RoyalBlue
        Me._UD_Qrty.Size = New System.Drawing.Size(66, 21)
        Me._UD_Qrty.SubButtonColor = System.Drawing.Color.Gray
        Me._UD_Qrty.TabIndex = 6
        Me._UD_Qrty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me._UD_Qrty.ThousandsSeparator = False
        Me._UD_Qrty.Value = New Decimal(New Integer() {85, 0, 0, 0})
        Me._UD_Qrty.ValueOnEnter = CType(0, OzUD.OzUD.ENumValueOnEnter)
        '
        '_L08
        '
        Me._L08.AutoSize = True
        Me._L08.Location = New System.Drawing.Point(114, 34)
        Me._L08.Name = "_L08"
        Me._L08.Size = New System.Drawing.Size(29, 12)
        Me._L08.TabIndex = 34
        Me._L08.Text = "品質"
        '
        '_L11
        '
        Me._L11.AutoSize = True
        Me._L11.Location = New System.Drawing.Point(2, 65)
        Me._L11.Name = "_L11"
        Me._L11.Size = New System.Drawing.Size(21, 12)
        Me._L11.TabIndex = 35
        Me._L11.Text = "ｾﾙ"
        '
        '_L01
        '
        Me._L01.AutoSize = True
        Me._L01.Location = New System.Drawing.Point(4, 21)
        Me._L01.Name = "_L01"
        Me._L01.Size = New System.Drawing.Size(17, 12)
        Me._L01.TabIndex = 27
        Me._L01.Text = "幅"
        '
        '_L04
        '
        Me._L04.AutoSize = True
        Me._L04.Location = New System.Drawing.Point(4, 43)
        Me._L04.Name = "_L04"
        Me._L04.Size = New System.Drawing.Size(17, 12)
        Me._L04.TabIndex = 32
        Me._L04.Text = "縦"
        '
        '_L03
        '
        Me._L03.AutoSize = True
        Me._L03.Location = New System.Drawing.Point(96, 44)
        Me._L03.Name = "_L03"
        Me._L03.Size = New System.Drawing.Size(17, 12)
        Me._L03.TabIndex = 33
        Me._L03.Text = "横"
        '
        '_L02
        '
        Me._L02.AutoSize = True
        Me._L02.Location = New System.Drawing.Point(89, 21)
        Me._L02.Name = "_L02"
        Me._L02.Size = New System.Drawing.Size(25, 12)
        Me._L02.TabIndex = 29
        Me._L02.Text = "高さ"
        '
        '_L_CurFile
        '
        Me._L_CurFile.BackColor = System.Drawing.Color.LightCyan
        Me._L_CurFile.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me._L_CurFile.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me._L_CurFile.Name = "_L_CurFile"
        Me._L_CurFile.Size = New System.Drawing.Size(493, 17)
        Me._L_CurFile.Spring = True
        Me._L_CurFile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_PB1
        '
        Me._PB1.AllowDrop = True
        Me._PB1.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me._PB1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me._PB1.ContextMenuStrip = Me._CMS_Src
        Me._PB1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me._PB1.Dock = System.Windows.Forms.DockStyle.Fill
        Me._PB1.Location = New System.Drawing.Point(0, 0)
        Me._PB1.Name = "_PB1"
        Me._PB1.OzAlignBottom = False
        Me._PB1.OzAlignHightCenter = True
        Me._PB1.OzAlignLeft = False
        Me._PB1.OzAlignRight = False
        Me._PB1.OzAlignTop = False
        Me._PB1.OzAlignWidthCenter = True
        Me._PB1.OzAllowClear = False
        Me._PB1.OzAllowCopyClipBoard = False
        Me._PB1.OzAllowKeyMove = False
        Me._PB1.OzAllowMenu = False
        Me._PB1.OzAllowOuterDrag = False
        Me._PB1.OzAllowPaste = False
        Me._PB1.OzAllowReset = False
        Me._PB1.OzAllowSelect = False
        Me._PB1.OzAllowWheel = False
        Me._PB1.OzAllowZip = False
        Me._PB1.OzAlpha = 1.0!
        Me._PB1.OzAspectRatio = 0.0!
        Me._PB1.OzCommentColor = System.Drawing.Color.Black
        Me._PB1.OzCommentFont = New System.Drawing.Font("MS UI Gothic", 9.0!)
        Me._PB1.OzCommentText = ""
        Me._PB1.OzCurrentScale = 1.0!
        Me._PB1.OzDisplayRectangle = New System.Drawing.Rectangle(0, 0, 100, 50)
        Me._PB1.OzDotLine = True
        Me._PB1.OzDragOuter = False
        Me._PB1.OzEnableComment = False
        Me._PB1.OzEnableTooltip = False
        Me._PB1.OzFlipHorizontal = False
        Me._PB1.OzFlipVertical = False
        Me._PB1.OzGripHandleColor = System.Drawing.Color.Red
        Me._PB1.OzImageFile = ""
        Me._PB1.OzInnerFit = False
        Me._PB1.OzMaximumHeight = 0
        Me._PB1.OzMaximumWidth = 0
        Me._PB1.OzMinimumHeight = 0
        Me._PB1.OzMinimumWidth = 0
        Me._PB1.OzNormalDrop = True
        Me._PB1.OzOuterFit = True
        Me._PB1.OzRotateLeft = False
        Me._PB1.OzRotateRight = False
        Me._PB1.OzSelectedRectangle = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me._PB1.OzSelectedRectangleColor = System.Drawing.Color.Yellow
        Me._PB1.OzSelectedRectangleWidth = 1
        Me._PB1.OzSrcBitmap = Nothing
        Me._PB1.Size = New System.Drawing.Size(475, 290)
        Me._PB1.TabIndex = 35
        Me._PB1.TabStop = False
        Me._TT.SetToolTip(Me._PB1, "出力イメージ:画像をドロップ又は選択")
        '
        '_PB2
        '
        Me._PB2.AllowDrop = True
        Me._PB2.BackColor = System.Drawing.Color.LightCyan
        Me._PB2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me._PB2.Cursor = System.Windows.Forms.Cursors.Arrow
        Me._PB2.Dock = System.Windows.Forms.DockStyle.Fill
        Me._PB2.Location = New System.Drawing.Point(0, 0)
        Me._PB2.Name = "_PB2"
        Me._PB2.OzAlignBottom = False
        Me._PB2.OzAlignHightCenter = True
        Me._PB2.OzAlignLeft = False
        Me._PB2.OzAlignRight = False
        Me._PB2.OzAlignTop = False
        Me._PB2.OzAlignWidthCenter = True
        Me._PB2.OzAllowClear = False
        Me._PB2.OzAllowCopyClipBoard = False
        Me._PB2.OzAllowKeyMove = False
        Me._PB2.OzAllowMenu = False
        Me._PB2.OzAllowOuterDrag = False
        Me._PB2.OzAllowPaste = False
        Me._PB2.OzAllowReset = False
        Me._PB2.OzAllowSelect = True
        Me._PB2.OzAllowWheel = False
        Me._PB2.OzAllowZip = False
        Me._PB2.OzAlpha = 1.0!
        Me._PB2.OzAspectRatio = 0.0!
        Me._PB2.OzCommentColor = System.Drawing.Color.Black
        Me._PB2.OzCommentFont = New System.Drawing.Font("MS UI Gothic", 9.0!)
        Me._PB2.OzCommentText = ""
        Me._PB2.OzCurrentScale = 1.0!
        Me._PB2.OzDisplayRectangle = New System.Drawing.Rectangle(0, 0, 100, 50)
        Me._PB2.OzDotLine = True
        Me._PB2.OzDragOuter = False
        Me._PB2.OzEnableComment = False
        Me._PB2.OzEnableTooltip = False
        Me._PB2.OzFlipHorizontal = False
        Me._PB2.OzFlipVertical = False
        Me._PB2.OzGripHandleColor = System.Drawing.Color.Red
        Me._PB2.OzImageFile = ""
        Me._PB2.OzInnerFit = False
        Me._PB2.OzMaximumHeight = 0
        Me._PB2.OzMaximumWidth = 0
        Me._PB2.OzMinimumHeight = 0
        Me._PB2.OzMinimumWidth = 0
        Me._PB2.OzNormalDrop = True
        Me._PB2.OzOuterFit = True
        Me._PB2.OzRotateLeft = False
        Me._PB2.OzRotateRight = False
        Me._PB2.OzSelectedRectangle = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me._PB2.OzSelectedRectangleColor = System.Drawing.Color.Yellow
        Me._PB2.OzSelectedRectangleWidth = 2
        Me._PB2.OzSrcBitmap = Nothing
        Me._PB2.Size = New System.Drawing.Size(475, 284)
        Me._PB2.TabIndex = 36
        Me._PB2.TabStop = False
        Me._TT.SetToolTip(Me._PB2, "現在の画像:選択枠設定")
        '
        '_SC01
        '
        Me._SC01.BackColor = System.Drawing.Color.Blue
        Me._SC01.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SC01.Location = New System.Drawing.Point(0, 0)
        Me._SC01.Name = "_SC01"
        '
        '_SC01.Panel1
        '
        Me._SC01.Panel1.Controls.Add(Me._SC02)
        '
        '_SC01.Panel2
        '
        Me._SC01.Panel2.Controls.Add(Me._SC03)
        Me._SC01.Size = New System.Drawing.Size(808, 577)
        Me._SC01.SplitterDistance = 148
        Me._SC01.TabIndex = 43
        '
        '_SC02
        '
        Me._SC02.BackColor = System.Drawing.Color.Blue
        Me._SC02.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SC02.Location = New System.Drawing.Point(0, 0)
        Me._SC02.Name = "_SC02"
        Me._SC02.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        '_SC02.Panel1
        '
        Me._SC02.Panel1.Controls.Add(Me._DirTV)
        '
        '_SC02.Panel2
        '
        Me._SC02.Panel2.Controls.Add(Me._FileLV)
        Me._SC02.Size = New System.Drawing.Size(148, 577)
        Me._SC02.SplitterDistance = 209
        Me._SC02.SplitterWidth = 3
        Me._SC02.TabIndex = 40
        '
        '_SC03
        '
        Me._SC03.BackColor = System.Drawing.SystemColors.Control
        Me._SC03.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SC03.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me._SC03.IsSplitterFixed = True
        Me._SC03.Location = New System.Drawing.Point(0, 0)
        Me._SC03.Name = "_SC03"
        '
        '_SC03.Panel1
        '
        Me._SC03.Panel1.Controls.Add(Me._SC04)
        '
        '_SC03.Panel2
        '
        Me._SC03.Panel2.Controls.Add(Me._SC07)
        Me._SC03.Size = New System.Drawing.Size(656, 577)
        Me._SC03.SplitterDistance = 180
        Me._SC03.SplitterWidth = 1
        Me._SC03.TabIndex = 41
        '
        '_SC04
        '
        Me._SC04.BackColor = System.Drawing.SystemColors.Control
        Me._SC04.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SC04.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me._SC04.IsSplitterFixed = True
        Me._SC04.Location = New System.Drawing.Point(0, 0)
        Me._SC04.Name = "_SC04"
        Me._SC04.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        '_SC04.Panel1
        '
        Me._SC04.Panel1.Controls.Add(Me._SelLB)
        '
        '_SC04.Panel2
        '
        Me._SC04.Panel2.Controls.Add(Me._SC05)
        Me._SC04.Size = New System.Drawing.Size(180, 577)
        Me._SC04.SplitterDistance = 225
        Me._SC04.SplitterWidth = 1
        Me._SC04.TabIndex = 0
        '
        '_SelLB
        '
        Me._SelLB.AllowDrop = True
        Me._SelLB.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SelLB.FormattingEnabled = True
        Me._SelLB.IntegralHeight = False
        Me._SelLB.ItemHeight = 12
        Me._SelLB.Location = New System.Drawing.Point(0, 0)
        Me._SelLB.Name = "_SelLB"
        Me._SelLB.Size = New System.Drawing.Size(180, 225)
        Me._SelLB.TabIndex = 37
        Me._TT.SetToolTip(Me._SelLB, "画像をドロップ又は選択")
        '
        '_SC05
        '
        Me._SC05.BackColor = System.Drawing.SystemColors.Control
        Me._SC05.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SC05.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me._SC05.IsSplitterFixed = True
        Me._SC05.Location = New System.Drawing.Point(0, 0)
        Me._SC05.Name = "_SC05"
        Me._SC05.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        '_SC05.Panel1
        '
        Me._SC05.Panel1.Controls.Add(Me._GB_Out)
        Me._SC05.Panel1MinSize = 10
        '
        '_SC05.Panel2
        '
        Me._SC05.Panel2.Controls.Add(Me._SC06)
        Me._SC05.Panel2MinSize = 10
        Me._SC05.Size = New System.Drawing.Size(180, 351)
        Me._SC05.SplitterDistance = 160
        Me._SC05.SplitterWidth = 1
        Me._SC05.TabIndex = 0
        '
        '_SC06
        '
        Me._SC06.BackColor = System.Drawing.SystemColors.Control
        Me._SC06.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SC06.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me._SC06.IsSplitterFixed = True
        Me._SC06.Location = New System.Drawing.Point(0, 0)
        Me._SC06.Name = "_SC06"
        Me._SC06.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        '_SC06.Panel1
        '
        Me._SC06.Panel1.Controls.Add(Me._GB_Cur)
        Me._SC06.Panel1MinSize = 10
        '
        '_SC06.Panel2
        '
        Me._SC06.Panel2.Controls.Add(Me._GB_Layout)
        Me._SC06.Panel2.Controls.Add(Me._B_Wrt)
        Me._SC06.Panel2.Controls.Add(Me._B_End)
        Me._SC06.Panel2MinSize = 10
        Me._SC06.Size = New System.Drawing.Size(180, 190)
        Me._SC06.SplitterDistance = 155
        Me._SC06.SplitterWidth = 1
        Me._SC06.TabIndex = 0
        '
        '_GB_Layout
        '
        Me._GB_Layout.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._GB_Layout.Controls.Add(Me._RB_Lay_H)
        Me._GB_Layout.Controls.Add(Me._RB_Lay_V)
        Me._GB_Layout.Location = New System.Drawing.Point(6, 2)
        Me._GB_Layout.Name = "_GB_Layout"
        Me._GB_Layout.Size = New System.Drawing.Size(52, 43)
        Me._GB_Layout.TabIndex = 3
        Me._GB_Layout.TabStop = False
        Me._TT.SetToolTip(Me._GB_Layout, "ピクチャボックスの配置")
        '
        '_RB_Lay_H
        '
        Me._RB_Lay_H.AutoSize = True
        Me._RB_Lay_H.Location = New System.Drawing.Point(8, 24)
        Me._RB_Lay_H.Name = "_RB_Lay_H"
        Me._RB_Lay_H.Size = New System.Drawing.Size(35, 16)
        Me._RB_Lay_H.TabIndex = 1
        Me._RB_Lay_H.Text = "横"
        Me._RB_Lay_H.UseVisualStyleBackColor = True
        '
        '_RB_Lay_V
        '
        Me._RB_Lay_V.AutoSize = True
        Me._RB_Lay_V.Checked = True
        Me._RB_Lay_V.Location = New System.Drawing.Point(8, 8)
        Me._RB_Lay_V.Name = "_RB_Lay_V"
        Me._RB_Lay_V.Size = New System.Drawing.Size(35, 16)
        Me._RB_Lay_V.TabIndex = 0
        Me._RB_Lay_V.TabStop = True
        Me._RB_Lay_V.Text = "縦"
        Me._RB_Lay_V.UseVisualStyleBackColor = True
        '
        '_SC07
        '
        Me._SC07.BackColor = System.Drawing.Color.Blue
        Me._SC07.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SC07.Location = New System.Drawing.Point(0, 0)
        Me._SC07.Name = "_SC07"
        Me._SC07.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        '_SC07.Panel1
        '
        Me._SC07.Panel1.Controls.Add(Me._PB1)
        '
        '_SC07.Panel2
        '
        Me._SC07.Panel2.Controls.Add(Me._PB2)
        Me._SC07.Size = New System.Drawing.Size(475, 577)
        Me._SC07.SplitterDistance = 290
        Me._SC07.SplitterWidth = 3
        Me._SC07.TabIndex = 39
        '
        '_Sts
        '
        Me._Sts.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me._Sts.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._StsMsg, Me._L_CurFile})
        Me._Sts.Location = New System.Drawing.Point(0, 577)
        Me._Sts.Name = "_Sts"
        Me._Sts.Size = New System.Drawing.Size(808, 22)
        Me._Sts.TabIndex = 10
        '
        '_StsMsg
        '
        Me._StsMsg.AutoSize = False
        Me._StsMsg.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me._StsMsg.BorderStyle = System.Windows.Forms.Border3DStyle.Sunken
        Me._StsMsg.Name = "_StsMsg"
        Me._StsMsg.Size = New System.Drawing.Size(300, 17)
        Me._StsMsg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FormMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(808, 599)
        Me.Controls.Add(Me._SC01)
        Me.Controls.Add(Me._Sts)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormMain"
        Me.Text = "FormMain"
        Me._CMS_Size.ResumeLayout(False)
        Me._CMS_Src.ResumeLayout(False)
        Me._GB_Cur.ResumeLayout(False)
        Me._GB_Cur.PerformLayout()
        Me._GB_Rot.ResumeLayout(False)
        Me._GB_Rot.PerformLayout()
        Me._GB_Out.ResumeLayout(False)
        Me._GB_Out.PerformLayout()
        Me._GB_OutTyp.ResumeLayout(False)
        Me._GB_OutTyp.PerformLayout()
        CType(Me._PB1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._PB2, System.ComponentModel.ISupportInitialize).EndInit()
        Me._SC01.Panel1.ResumeLayout(False)
        Me._SC01.Panel2.ResumeLayout(False)
        Me._SC01.ResumeLayout(False)
        Me._SC02.Panel1.ResumeLayout(False)
        Me._SC02.Panel2.ResumeLayout(False)
        Me._SC02.ResumeLayout(False)
        Me._SC03.Panel1.ResumeLayout(False)
        Me._SC03.Panel2.ResumeLayout(False)
        Me._SC03.ResumeLayout(False)
        Me._SC04.Panel1.ResumeLayout(False)
        Me._SC04.Panel2.ResumeLayout(False)
        Me._SC04.ResumeLayout(False)
        Me._SC05.Panel1.ResumeLayout(False)
        Me._SC05.Panel2.ResumeLayout(False)
        Me._SC05.ResumeLayout(False)
        Me._SC06.Panel1.ResumeLayout(False)
        Me._SC06.Panel2.ResumeLayout(False)
        Me._SC06.ResumeLayout(False)
        Me._GB_Layout.ResumeLayout(False)
        Me._GB_Layout.PerformLayout()
        Me._SC07.Panel1.ResumeLayout(False)
        Me._SC07.Panel2.ResumeLayout(False)
        Me._SC07.ResumeLayout(False)
        Me._Sts.ResumeLayout(False)
        Me._Sts.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
