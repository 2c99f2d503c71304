Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使用して変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.Menu1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.menuSave = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.menuExcel = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.menuExit = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.menuStop = New System.Windows.Forms.ToolStripMenuItem
        Me.表示VToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.menuYahooTop = New System.Windows.Forms.ToolStripMenuItem
        Me.menuRakutenTop = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu3SToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.menuSetting = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.menuCategoryList = New System.Windows.Forms.ToolStripMenuItem
        Me.Menu3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.menuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.menuHomePage = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator
        Me.menuVerNum = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.tsStop = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.tsExcel = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.tsSave = New System.Windows.Forms.ToolStripButton
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.tsStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer
        Me.dgYahooCtgy = New System.Windows.Forms.DataGridView
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column1 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gbYahoo = New System.Windows.Forms.GroupBox
        Me.lblYCtgyCnt = New System.Windows.Forms.Label
        Me.btnYahooOff = New System.Windows.Forms.Button
        Me.btnYahooON = New System.Windows.Forms.Button
        Me.btnYahooView = New System.Windows.Forms.Button
        Me.SplitContainer7 = New System.Windows.Forms.SplitContainer
        Me.dgYahooList = New System.Windows.Forms.DataGridView
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsMenuCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.tsYMenu = New System.Windows.Forms.ToolStrip
        Me.lblYDataMax = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripSeparator
        Me.btnYTop = New System.Windows.Forms.ToolStripButton
        Me.btnYBefore = New System.Windows.Forms.ToolStripButton
        Me.lblYPage = New System.Windows.Forms.ToolStripLabel
        Me.btnYNext = New System.Windows.Forms.ToolStripButton
        Me.btnYLast = New System.Windows.Forms.ToolStripButton
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer
        Me.dgRakutenCtgy = New System.Windows.Forms.DataGridView
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gbRakuten = New System.Windows.Forms.GroupBox
        Me.lblRCtgyCnt = New System.Windows.Forms.Label
        Me.btnRakutenOff = New System.Windows.Forms.Button
        Me.btnRakutenOn = New System.Windows.Forms.Button
        Me.btnRakutenView = New System.Windows.Forms.Button
        Me.SplitContainer6 = New System.Windows.Forms.SplitContainer
        Me.dgRakutenList = New System.Windows.Forms.DataGridView
        Me.tsRMenu = New System.Windows.Forms.ToolStrip
        Me.lblRDataMax = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripSeparator
        Me.btnRTop = New System.Windows.Forms.ToolStripButton
        Me.btnRBefore = New System.Windows.Forms.ToolStripButton
        Me.lblRPage = New System.Windows.Forms.ToolStripLabel
        Me.btnRNext = New System.Windows.Forms.ToolStripButton
        Me.btnRLast = New System.Windows.Forms.ToolStripButton
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.SplitContainer5 = New System.Windows.Forms.SplitContainer
        Me.lbLogList = New System.Windows.Forms.ListBox
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip
        Me.btnOpen = New System.Windows.Forms.ToolStripButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.AxScExec1 = New AxSCEXECLib.AxScExec
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.pbUpdate = New System.Windows.Forms.Button
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        CType(Me.dgYahooCtgy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbYahoo.SuspendLayout()
        Me.SplitContainer7.Panel1.SuspendLayout()
        Me.SplitContainer7.Panel2.SuspendLayout()
        Me.SplitContainer7.SuspendLayout()
        CType(Me.dgYahooList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.tsYMenu.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SplitContainer4.Panel1.SuspendLayout()
        Me.SplitContainer4.Panel2.SuspendLayout()
        Me.SplitContainer4.SuspendLayout()
        CType(Me.dgRakutenCtgy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbRakuten.SuspendLayout()
        Me.SplitContainer6.Panel1.SuspendLayout()
        Me.SplitContainer6.Panel2.SuspendLayout()
        Me.SplitContainer6.SuspendLayout()
        CType(Me.dgRakutenList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsRMenu.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.SplitContainer5.Panel1.SuspendLayout()
        Me.SplitContainer5.Panel2.SuspendLayout()
        Me.SplitContainer5.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.AxScExec1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu1ToolStripMenuItem, Me.Menu2ToolStripMenuItem, Me.表示VToolStripMenuItem, Me.Menu3SToolStripMenuItem, Me.Menu3ToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(884, 24)
        Me.MenuStrip1.TabIndex = 5
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'Menu1ToolStripMenuItem
        '
        Me.Menu1ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuSave, Me.ToolStripMenuItem1, Me.menuExcel, Me.ToolStripMenuItem2, Me.menuExit})
        Me.Menu1ToolStripMenuItem.Name = "Menu1ToolStripMenuItem"
        Me.Menu1ToolStripMenuItem.Size = New System.Drawing.Size(66, 20)
        Me.Menu1ToolStripMenuItem.Text = "ファイル(&F)"
        '
        'menuSave
        '
        Me.menuSave.Name = "menuSave"
        Me.menuSave.Size = New System.Drawing.Size(170, 22)
        Me.menuSave.Text = "名前をつけて保存(&S)"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(167, 6)
        '
        'menuExcel
        '
        Me.menuExcel.Name = "menuExcel"
        Me.menuExcel.Size = New System.Drawing.Size(170, 22)
        Me.menuExcel.Text = "&Excel起動"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(167, 6)
        '
        'menuExit
        '
        Me.menuExit.Name = "menuExit"
        Me.menuExit.Size = New System.Drawing.Size(170, 22)
        Me.menuExit.Text = "閉じる(&X)"
        '
        'Menu2ToolStripMenuItem
        '
        Me.Menu2ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuStop})
        Me.Menu2ToolStripMenuItem.Name = "Menu2ToolStripMenuItem"
        Me.Menu2ToolStripMenuItem.Size = New System.Drawing.Size(82, 20)
        Me.Menu2ToolStripMenuItem.Text = "ネット検索(&N)"
        '
        'menuStop
        '
        Me.menuStop.Name = "menuStop"
        Me.menuStop.Size = New System.Drawing.Size(109, 22)
        Me.menuStop.Text = "停止(&E)"
        '
        '表示VToolStripMenuItem
        '
        Me.表示VToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuYahooTop, Me.menuRakutenTop})
        Me.表示VToolStripMenuItem.Name = "表示VToolStripMenuItem"
        Me.表示VToolStripMenuItem.Size = New System.Drawing.Size(84, 20)
        Me.表示VToolStripMenuItem.Text = "サイト表示(&V)"
        '
        'menuYahooTop
        '
        Me.menuYahooTop.Name = "menuYahooTop"
        Me.menuYahooTop.Size = New System.Drawing.Size(142, 22)
        Me.menuYahooTop.Text = "&Yahooストア"
        '
        'menuRakutenTop
        '
        Me.menuRakutenTop.Name = "menuRakutenTop"
        Me.menuRakutenTop.Size = New System.Drawing.Size(142, 22)
        Me.menuRakutenTop.Text = "楽天ショップ(&R)"
        '
        'Menu3SToolStripMenuItem
        '
        Me.Menu3SToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuSetting, Me.ToolStripSeparator1, Me.menuCategoryList})
        Me.Menu3SToolStripMenuItem.Name = "Menu3SToolStripMenuItem"
        Me.Menu3SToolStripMenuItem.Size = New System.Drawing.Size(56, 20)
        Me.Menu3SToolStripMenuItem.Text = "設定(&S)"
        '
        'menuSetting
        '
        Me.menuSetting.Name = "menuSetting"
        Me.menuSetting.Size = New System.Drawing.Size(189, 22)
        Me.menuSetting.Text = "アプリケーションの設定(&A)"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(186, 6)
        '
        'menuCategoryList
        '
        Me.menuCategoryList.Name = "menuCategoryList"
        Me.menuCategoryList.Size = New System.Drawing.Size(189, 22)
        Me.menuCategoryList.Text = "カテゴリリストの取得(&C)"
        '
        'Menu3ToolStripMenuItem
        '
        Me.Menu3ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuHelp, Me.ToolStripMenuItem3, Me.menuHomePage, Me.ToolStripMenuItem4, Me.menuVerNum})
        Me.Menu3ToolStripMenuItem.Name = "Menu3ToolStripMenuItem"
        Me.Menu3ToolStripMenuItem.Size = New System.Drawing.Size(62, 20)
        Me.Menu3ToolStripMenuItem.Text = "ヘルプ(&H)"
        '
        'menuHelp
        '
        Me.menuHelp.Name = "menuHelp"
        Me.menuHelp.Size = New System.Drawing.Size(200, 22)
        Me.menuHelp.Text = "ヘルプ(&H)"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(197, 6)
        '
        'menuHomePage
        '
        Me.menuHomePage.Name = "menuHomePage"
        Me.menuHomePage.Size = New System.Drawing.Size(200, 22)
        Me.menuHomePage.Text = "サンプルソフトのホームページ(&A)"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(197, 6)
        '
        'menuVerNum
        '
        Me.menuVerNum.Name = "menuVerNum"
        Me.menuVerNum.Size = New System.Drawing.Size(200, 22)
        Me.menuVerNum.Text = "バージョン情報(&V)"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsStop, Me.ToolStripSeparator2, Me.tsExcel, Me.ToolStripSeparator3, Me.tsSave})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(884, 25)
        Me.ToolStrip1.TabIndex = 6
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsStop
        '
        Me.tsStop.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsStop.Image = CType(resources.GetObject("tsStop.Image"), System.Drawing.Image)
        Me.tsStop.Margin = New System.Windows.Forms.Padding(2, 1, 2, 2)
        Me.tsStop.Name = "tsStop"
        Me.tsStop.Size = New System.Drawing.Size(23, 22)
        Me.tsStop.Text = "停止"
        Me.tsStop.ToolTipText = "ネット検索 停止"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'tsExcel
        '
        Me.tsExcel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsExcel.Image = CType(resources.GetObject("tsExcel.Image"), System.Drawing.Image)
        Me.tsExcel.Margin = New System.Windows.Forms.Padding(2, 1, 2, 2)
        Me.tsExcel.Name = "tsExcel"
        Me.tsExcel.Size = New System.Drawing.Size(23, 22)
        Me.tsExcel.Text = "Excel"
        Me.tsExcel.ToolTipText = "Excel起動"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'tsSave
        '
        Me.tsSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsSave.Image = CType(resources.GetObject("tsSave.Image"), System.Drawing.Image)
        Me.tsSave.Margin = New System.Windows.Forms.Padding(2, 1, 2, 2)
        Me.tsSave.Name = "tsSave"
        Me.tsSave.Size = New System.Drawing.Size(23, 22)
        Me.tsSave.Text = "名前を付けて保存"
        Me.tsSave.ToolTipText = "名前を付けて保存"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 479)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(884, 22)
        Me.StatusStrip1.TabIndex = 7
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tsStatusLabel1
        '
        Me.tsStatusLabel1.Name = "tsStatusLabel1"
        Me.tsStatusLabel1.Size = New System.Drawing.Size(117, 17)
        Me.tsStatusLabel1.Text = "ToolStripStatusLabel1"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(RakutenFCnt, 14)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(663, 389)
        Me.TabControl1.TabIndex = 17
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.SplitContainer2)
        Me.TabPage1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(655, 364)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Yahoo"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'SplitContainer2
        '
        Me.SplitContainer2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer2.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.SplitContainer3)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.SplitContainer7)
        Me.SplitContainer2.Size = New System.Drawing.Size(649, 358)
        Me.SplitContainer2.SplitterDistance = 129
        Me.SplitContainer2.TabIndex = 0
        '
        'SplitContainer3
        '
        Me.SplitContainer3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer3.Name = "SplitContainer3"
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.dgYahooCtgy)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.gbYahoo)
        Me.SplitContainer3.Panel2.Controls.Add(Me.btnYahooView)
        Me.SplitContainer3.Size = New System.Drawing.Size(645, 125)
        Me.SplitContainer3.SplitterDistance = 420
        Me.SplitContainer3.TabIndex = 2
        '
        'dgYahooCtgy
        '
        Me.dgYahooCtgy.AllowUserToAddRows = False
        Me.dgYahooCtgy.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgYahooCtgy.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgYahooCtgy.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgYahooCtgy.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column3, Me.Column1, Me.Column2, Me.Column4, Me.Column9, Me.Column7})
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgYahooCtgy.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgYahooCtgy.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgYahooCtgy.Location = New System.Drawing.Point(0, 0)
        Me.dgYahooCtgy.Name = "dgYahooCtgy"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgYahooCtgy.RowHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.dgYahooCtgy.RowTemplate.Height = 21
        Me.dgYahooCtgy.Size = New System.Drawing.Size(418, 123)
        Me.dgYahooCtgy.TabIndex = 4
        '
        'Column3
        '
        Me.Column3.HeaderText = "num"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Visible = False
        Me.Column3.Width = 5
        '
        'Column1
        '
        Me.Column1.HeaderText = "表示"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 40
        '
        'Column2
        '
        Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column2.HeaderText = "カテゴリー"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column4
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column4.HeaderText = "読込済件数"
        Me.Column4.MinimumWidth = 50
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column4.Width = 70
        '
        'Column9
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column9.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column9.HeaderText = "ネットデータ件数"
        Me.Column9.MinimumWidth = 50
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        Me.Column9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column9.Width = 70
        '
        'Column7
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.Format = "G"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.Column7.DefaultCellStyle = DataGridViewCellStyle6
        Me.Column7.HeaderText = "ネットデータ更新日"
        Me.Column7.MinimumWidth = 120
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column7.Width = 120
        '
        'gbYahoo
        '
        Me.gbYahoo.Controls.Add(Me.lblYCtgyCnt)
        Me.gbYahoo.Controls.Add(Me.btnYahooOff)
        Me.gbYahoo.Controls.Add(Me.btnYahooON)
        Me.gbYahoo.Location = New System.Drawing.Point(3, 3)
        Me.gbYahoo.Name = "gbYahoo"
        Me.gbYahoo.Size = New System.Drawing.Size(239, 76)
        Me.gbYahoo.TabIndex = 7
        Me.gbYahoo.TabStop = False
        Me.gbYahoo.Text = "カテゴリーのチェック"
        '
        'lblYCtgyCnt
        '
        Me.lblYCtgyCnt.AutoSize = True
        Me.lblYCtgyCnt.Location = New System.Drawing.Point(10, 52)
        Me.lblYCtgyCnt.Name = "lblYCtgyCnt"
        Me.lblYCtgyCnt.Size = New System.Drawing.Size(66, RakutenFCnt)
        Me.lblYCtgyCnt.TabIndex = 8
        Me.lblYCtgyCnt.Text = "lblYCtgyCnt"
        '
        'btnYahooOff
        '
        Me.btnYahooOff.Location = New System.Drawing.Point(127, 18)
        Me.btnYahooOff.Name = "btnYahooOff"
        Me.btnYahooOff.Size = New System.Drawing.Size(98, 23)
        Me.btnYahooOff.TabIndex = 8
        Me.btnYahooOff.Text = "すべてオフにする"
        Me.btnYahooOff.UseVisualStyleBackColor = True
        '
        'btnYahooON
        '
        Me.btnYahooON.Location = New System.Drawing.Point(6, 18)
        Me.btnYahooON.Name = "btnYahooON"
        Me.btnYahooON.Size = New System.Drawing.Size(98, 23)
        Me.btnYahooON.TabIndex = 7
        Me.btnYahooON.Text = "すべてオンにする"
        Me.btnYahooON.UseVisualStyleBackColor = True
        '
        'btnYahooView
        '
        Me.btnYahooView.Location = New System.Drawing.Point(2, 85)
        Me.btnYahooView.Name = "btnYahooView"
        Me.btnYahooView.Size = New System.Drawing.Size(161, 23)
        Me.btnYahooView.TabIndex = 4
        Me.btnYahooView.Text = "チェックしたカテゴリを表示"
        Me.btnYahooView.UseVisualStyleBackColor = True
        '
        'SplitContainer7
        '
        Me.SplitContainer7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer7.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer7.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer7.Name = "SplitContainer7"
        Me.SplitContainer7.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer7.Panel1
        '
        Me.SplitContainer7.Panel1.Controls.Add(Me.dgYahooList)
        '
        'SplitContainer7.Panel2
        '
        Me.SplitContainer7.Panel2.Controls.Add(Me.tsYMenu)
        Me.SplitContainer7.Size = New System.Drawing.Size(645, 221)
        Me.SplitContainer7.SplitterDistance = 192
        Me.SplitContainer7.TabIndex = 2
        '
        'dgYahooList
        '
        Me.dgYahooList.AllowUserToAddRows = False
        Me.dgYahooList.AllowUserToDeleteRows = False
        Me.dgYahooList.AllowUserToResizeRows = False
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgYahooList.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.dgYahooList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgYahooList.ContextMenuStrip = Me.ContextMenuStrip1
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle10.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgYahooList.DefaultCellStyle = DataGridViewCellStyle10
        Me.dgYahooList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgYahooList.Location = New System.Drawing.Point(0, 0)
        Me.dgYahooList.Name = "dgYahooList"
        Me.dgYahooList.ReadOnly = True
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgYahooList.RowHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.dgYahooList.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgYahooList.RowTemplate.Height = 21
        Me.dgYahooList.Size = New System.Drawing.Size(645, 192)
        Me.dgYahooList.TabIndex = 2
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsMenuCopy})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(98, 26)
        '
        'tsMenuCopy
        '
        Me.tsMenuCopy.Name = "tsMenuCopy"
        Me.tsMenuCopy.Size = New System.Drawing.Size(97, 22)
        Me.tsMenuCopy.Text = "コピー"
        '
        'tsYMenu
        '
        Me.tsYMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblYDataMax, Me.ToolStripButton1, Me.btnYTop, Me.btnYBefore, Me.lblYPage, Me.btnYNext, Me.btnYLast})
        Me.tsYMenu.Location = New System.Drawing.Point(0, 0)
        Me.tsYMenu.Name = "tsYMenu"
        Me.tsYMenu.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.tsYMenu.Size = New System.Drawing.Size(645, 25)
        Me.tsYMenu.TabIndex = 0
        Me.tsYMenu.Text = "ToolStrip3"
        '
        'lblYDataMax
        '
        Me.lblYDataMax.AutoSize = False
        Me.lblYDataMax.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.lblYDataMax.Name = "lblYDataMax"
        Me.lblYDataMax.Size = New System.Drawing.Size(150, 22)
        Me.lblYDataMax.Text = "lblYDataMax"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(6, 25)
        '
        'btnYTop
        '
        Me.btnYTop.AutoSize = False
        Me.btnYTop.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnYTop.Image = CType(resources.GetObject("btnYTop.Image"), System.Drawing.Image)
        Me.btnYTop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnYTop.Name = "btnYTop"
        Me.btnYTop.Size = New System.Drawing.Size(45, 22)
        Me.btnYTop.Text = "先頭へ"
        Me.btnYTop.ToolTipText = "先頭ページへ移動"
        '
        'btnYBefore
        '
        Me.btnYBefore.AutoSize = False
        Me.btnYBefore.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnYBefore.Image = CType(resources.GetObject("btnYBefore.Image"), System.Drawing.Image)
        Me.btnYBefore.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnYBefore.Name = "btnYBefore"
        Me.btnYBefore.Size = New System.Drawing.Size(45, 22)
        Me.btnYBefore.Text = "前頁"
        Me.btnYBefore.ToolTipText = "前ページへ移動"
        '
        'lblYPage
        '
        Me.lblYPage.AutoSize = False
        Me.lblYPage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.lblYPage.Name = "lblYPage"
        Me.lblYPage.Size = New System.Drawing.Size(70, 22)
        Me.lblYPage.Text = "lblYPage"
        '
        'btnYNext
        '
        Me.btnYNext.AutoSize = False
        Me.btnYNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnYNext.Image = CType(resources.GetObject("btnYNext.Image"), System.Drawing.Image)
        Me.btnYNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnYNext.Name = "btnYNext"
        Me.btnYNext.Size = New System.Drawing.Size(45, 22)
        Me.btnYNext.Text = "次頁"
        Me.btnYNext.ToolTipText = "次ページへ移動"
        '
        'btnYLast
        '
        Me.btnYLast.AutoSize = False
        Me.btnYLast.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnYLast.Image = CType(resources.GetObject("btnYLast.Image"), System.Drawing.Image)
        Me.btnYLast.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnYLast.Name = "btnYLast"
        Me.btnYLast.Size = New System.Drawing.Size(45, 22)
        Me.btnYLast.Text = "最後尾"
        Me.btnYLast.ToolTipText = "最後尾のページへ移動"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.SplitContainer1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 21)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(655, 364)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "楽天"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer4)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer6)
        Me.SplitContainer1.Size = New System.Drawing.Size(649, 358)
        Me.SplitContainer1.SplitterDistance = 129
        Me.SplitContainer1.TabIndex = 1
        '
        'SplitContainer4
        '
        Me.SplitContainer4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer4.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer4.Name = "SplitContainer4"
        '
        'SplitContainer4.Panel1
        '
        Me.SplitContainer4.Panel1.Controls.Add(Me.dgRakutenCtgy)
        '
        'SplitContainer4.Panel2
        '
        Me.SplitContainer4.Panel2.Controls.Add(Me.gbRakuten)
        Me.SplitContainer4.Panel2.Controls.Add(Me.btnRakutenView)
        Me.SplitContainer4.Size = New System.Drawing.Size(645, 125)
        Me.SplitContainer4.SplitterDistance = 420
        Me.SplitContainer4.TabIndex = 0
        '
        'dgRakutenCtgy
        '
        Me.dgRakutenCtgy.AllowUserToAddRows = False
        Me.dgRakutenCtgy.AllowUserToDeleteRows = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgRakutenCtgy.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgRakutenCtgy.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgRakutenCtgy.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewCheckBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.Column5, Me.Column8, Me.Column6})
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle13.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgRakutenCtgy.DefaultCellStyle = DataGridViewCellStyle13
        Me.dgRakutenCtgy.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgRakutenCtgy.Location = New System.Drawing.Point(0, 0)
        Me.dgRakutenCtgy.Name = "dgRakutenCtgy"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgRakutenCtgy.RowHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.dgRakutenCtgy.RowTemplate.Height = 21
        Me.dgRakutenCtgy.Size = New System.Drawing.Size(418, 123)
        Me.dgRakutenCtgy.TabIndex = 3
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "num"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Visible = False
        Me.DataGridViewTextBoxColumn1.Width = 5
        '
        'DataGridViewCheckBoxColumn1
        '
        Me.DataGridViewCheckBoxColumn1.HeaderText = "表示"
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        Me.DataGridViewCheckBoxColumn1.Width = 40
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn2.HeaderText = "カテゴリー"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column5
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column5.HeaderText = "読込済件数"
        Me.Column5.MinimumWidth = 50
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column5.Width = 70
        '
        'Column8
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column8.DefaultCellStyle = DataGridViewCellStyle15
        Me.Column8.HeaderText = "ネットデータ件数"
        Me.Column8.MinimumWidth = 50
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        Me.Column8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column8.Width = 70
        '
        'Column6
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.Format = "G"
        DataGridViewCellStyle16.NullValue = Nothing
        Me.Column6.DefaultCellStyle = DataGridViewCellStyle16
        Me.Column6.HeaderText = "ネットデータ更新日"
        Me.Column6.MinimumWidth = 120
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column6.Width = 120
        '
        'gbRakuten
        '
        Me.gbRakuten.Controls.Add(Me.lblRCtgyCnt)
        Me.gbRakuten.Controls.Add(Me.btnRakutenOff)
        Me.gbRakuten.Controls.Add(Me.btnRakutenOn)
        Me.gbRakuten.Location = New System.Drawing.Point(3, 3)
        Me.gbRakuten.Name = "gbRakuten"
        Me.gbRakuten.Size = New System.Drawing.Size(239, 76)
        Me.gbRakuten.TabIndex = 8
        Me.gbRakuten.TabStop = False
        Me.gbRakuten.Text = "カテゴリーのチェック"
        '
        'lblRCtgyCnt
        '
        Me.lblRCtgyCnt.AutoSize = True
        Me.lblRCtgyCnt.Location = New System.Drawing.Point(10, 52)
        Me.lblRCtgyCnt.Name = "lblRCtgyCnt"
        Me.lblRCtgyCnt.Size = New System.Drawing.Size(67, RakutenFCnt)
        Me.lblRCtgyCnt.TabIndex = 9
        Me.lblRCtgyCnt.Text = "lblRCtgyCnt"
        '
        'btnRakutenOff
        '
        Me.btnRakutenOff.Location = New System.Drawing.Point(127, 18)
        Me.btnRakutenOff.Name = "btnRakutenOff"
        Me.btnRakutenOff.Size = New System.Drawing.Size(98, 23)
        Me.btnRakutenOff.TabIndex = 8
        Me.btnRakutenOff.Text = "すべてオフにする"
        Me.btnRakutenOff.UseVisualStyleBackColor = True
        '
        'btnRakutenOn
        '
        Me.btnRakutenOn.Location = New System.Drawing.Point(6, 18)
        Me.btnRakutenOn.Name = "btnRakutenOn"
        Me.btnRakutenOn.Size = New System.Drawing.Size(98, 23)
        Me.btnRakutenOn.TabIndex = 7
        Me.btnRakutenOn.Text = "すべてオンにする"
        Me.btnRakutenOn.UseVisualStyleBackColor = True
        '
        'btnRakutenView
        '
        Me.btnRakutenView.Location = New System.Drawing.Point(2, 85)
        Me.btnRakutenView.Name = "btnRakutenView"
        Me.btnRakutenView.Size = New System.Drawing.Size(161, 23)
        Me.btnRakutenView.TabIndex = 1
        Me.btnRakutenView.Text = "チェックしたカテゴリを表示"
        Me.btnRakutenView.UseVisualStyleBackColor = True
        '
        'SplitContainer6
        '
        Me.SplitContainer6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer6.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer6.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer6.Name = "SplitContainer6"
        Me.SplitContainer6.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer6.Panel1
        '
        Me.SplitContainer6.Panel1.Controls.Add(Me.dgRakutenList)
        '
        'SplitContainer6.Panel2
        '
        Me.SplitContainer6.Panel2.Controls.Add(Me.tsRMenu)
        Me.SplitContainer6.Size = New System.Drawing.Size(645, 221)
        Me.SplitContainer6.SplitterDistance = 192
        Me.SplitContainer6.TabIndex = 3
        '
        'dgRakutenList
        '
        Me.dgRakutenList.AllowUserToAddRows = False
        Me.dgRakutenList.AllowUserToDeleteRows = False
        Me.dgRakutenList.AllowUserToResizeRows = False
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle17.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgRakutenList.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle17
        Me.dgRakutenList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgRakutenList.ContextMenuStrip = Me.ContextMenuStrip1
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle18.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgRakutenList.DefaultCellStyle = DataGridViewCellStyle18
        Me.dgRakutenList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgRakutenList.Location = New System.Drawing.Point(0, 0)
        Me.dgRakutenList.Name = "dgRakutenList"
        Me.dgRakutenList.ReadOnly = True
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgRakutenList.RowHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.dgRakutenList.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgRakutenList.RowTemplate.Height = 21
        Me.dgRakutenList.Size = New System.Drawing.Size(645, 192)
        Me.dgRakutenList.TabIndex = 3
        '
        'tsRMenu
        '
        Me.tsRMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblRDataMax, Me.ToolStripButton5, Me.btnRTop, Me.btnRBefore, Me.lblRPage, Me.btnRNext, Me.btnRLast})
        Me.tsRMenu.Location = New System.Drawing.Point(0, 0)
        Me.tsRMenu.Name = "tsRMenu"
        Me.tsRMenu.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.tsRMenu.Size = New System.Drawing.Size(645, 25)
        Me.tsRMenu.TabIndex = 2
        Me.tsRMenu.Text = "ToolStrip3"
        '
        'lblRDataMax
        '
        Me.lblRDataMax.AutoSize = False
        Me.lblRDataMax.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.lblRDataMax.Name = "lblRDataMax"
        Me.lblRDataMax.Size = New System.Drawing.Size(150, 22)
        Me.lblRDataMax.Text = "lblRDataMax"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(6, 25)
        '
        'btnRTop
        '
        Me.btnRTop.AutoSize = False
        Me.btnRTop.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnRTop.Image = CType(resources.GetObject("btnRTop.Image"), System.Drawing.Image)
        Me.btnRTop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRTop.Name = "btnRTop"
        Me.btnRTop.Size = New System.Drawing.Size(45, 22)
        Me.btnRTop.Text = "先頭へ"
        Me.btnRTop.ToolTipText = "先頭ページへ移動"
        '
        'btnRBefore
        '
        Me.btnRBefore.AutoSize = False
        Me.btnRBefore.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnRBefore.Image = CType(resources.GetObject("btnRBefore.Image"), System.Drawing.Image)
        Me.btnRBefore.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRBefore.Name = "btnRBefore"
        Me.btnRBefore.Size = New System.Drawing.Size(45, 22)
        Me.btnRBefore.Text = "前頁"
        Me.btnRBefore.ToolTipText = "前ページへ移動"
        '
        'lblRPage
        '
        Me.lblRPage.AutoSize = False
        Me.lblRPage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.lblRPage.Name = "lblRPage"
        Me.lblRPage.Size = New System.Drawing.Size(70, 22)
        Me.lblRPage.Text = "lblRPage"
        '
        'btnRNext
        '
        Me.btnRNext.AutoSize = False
        Me.btnRNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnRNext.Image = CType(resources.GetObject("btnRNext.Image"), System.Drawing.Image)
        Me.btnRNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRNext.Name = "btnRNext"
        Me.btnRNext.Size = New System.Drawing.Size(45, 22)
        Me.btnRNext.Text = "次頁"
        Me.btnRNext.ToolTipText = "次ページへ移動"
        '
        'btnRLast
        '
        Me.btnRLast.AutoSize = False
        Me.btnRLast.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnRLast.Image = CType(resources.GetObject("btnRLast.Image"), System.Drawing.Image)
        Me.btnRLast.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRLast.Name = "btnRLast"
        Me.btnRLast.Size = New System.Drawing.Size(45, 22)
        Me.btnRLast.Text = "最後尾"
        Me.btnRLast.ToolTipText = "最後尾のページへ移動"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.SplitContainer5)
        Me.TabPage3.Location = New System.Drawing.Point(4, 21)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(655, 364)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "ログリスト"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'SplitContainer5
        '
        Me.SplitContainer5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer5.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer5.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer5.Name = "SplitContainer5"
        Me.SplitContainer5.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer5.Panel1
        '
        Me.SplitContainer5.Panel1.Controls.Add(Me.lbLogList)
        '
        'SplitContainer5.Panel2
        '
        Me.SplitContainer5.Panel2.Controls.Add(Me.ToolStrip2)
        Me.SplitContainer5.Size = New System.Drawing.Size(649, 358)
        Me.SplitContainer5.SplitterDistance = 329
        Me.SplitContainer5.TabIndex = 2
        '
        'lbLogList
        '
        Me.lbLogList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbLogList.FormattingEnabled = True
        Me.lbLogList.ItemHeight = RakutenFCnt
        Me.lbLogList.Location = New System.Drawing.Point(0, 0)
        Me.lbLogList.Name = "lbLogList"
        Me.lbLogList.Size = New System.Drawing.Size(649, 328)
        Me.lbLogList.TabIndex = 1
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnOpen})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(649, 25)
        Me.ToolStrip2.TabIndex = 0
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'btnOpen
        '
        Me.btnOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btnOpen.Image = CType(resources.GetObject("btnOpen.Image"), System.Drawing.Image)
        Me.btnOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(71, 22)
        Me.btnOpen.Text = "フォルダを開く"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TabControl1)
        Me.Panel1.Controls.Add(Me.AxScExec1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 49)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(884, 430)
        Me.Panel1.TabIndex = YahooFCnt
        '
        'AxScExec1
        '
        Me.AxScExec1.Enabled = True
        Me.AxScExec1.Location = New System.Drawing.Point(710, 3)
        Me.AxScExec1.Name = "AxScExec1"
        Me.AxScExec1.OcxState = CType(resources.GetObject("AxScExec1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxScExec1.Size = New System.Drawing.Size(124, 80)
        Me.AxScExec1.TabIndex = 18
        '
        'pbUpdate
        '
        Me.pbUpdate.BackColor = System.Drawing.Color.Yellow
        Me.pbUpdate.ForeColor = System.Drawing.Color.MediumBlue
        Me.pbUpdate.Location = New System.Drawing.Point(584, -1)
        Me.pbUpdate.Name = "pbUpdate"
        Me.pbUpdate.Size = New System.Drawing.Size(104, 22)
        Me.pbUpdate.TabIndex = 20
        Me.pbUpdate.Text = "プログラムの更新"
        Me.pbUpdate.UseVisualStyleBackColor = False
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(884, 501)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pbUpdate)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Name = "frmMain"
        Me.Text = "自動検索くん for ネット通販店舗検索"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        Me.SplitContainer3.ResumeLayout(False)
        CType(Me.dgYahooCtgy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbYahoo.ResumeLayout(False)
        Me.gbYahoo.PerformLayout()
        Me.SplitContainer7.Panel1.ResumeLayout(False)
        Me.SplitContainer7.Panel2.ResumeLayout(False)
        Me.SplitContainer7.Panel2.PerformLayout()
        Me.SplitContainer7.ResumeLayout(False)
        CType(Me.dgYahooList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.tsYMenu.ResumeLayout(False)
        Me.tsYMenu.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer4.Panel1.ResumeLayout(False)
        Me.SplitContainer4.Panel2.ResumeLayout(False)
        Me.SplitContainer4.ResumeLayout(False)
        CType(Me.dgRakutenCtgy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbRakuten.ResumeLayout(False)
        Me.gbRakuten.PerformLayout()
        Me.SplitContainer6.Panel1.ResumeLayout(False)
        Me.SplitContainer6.Panel2.ResumeLayout(False)
        Me.SplitContainer6.Panel2.PerformLayout()
        Me.SplitContainer6.ResumeLayout(False)
        CType(Me.dgRakutenList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsRMenu.ResumeLayout(False)
        Me.tsRMenu.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.SplitContainer5.Panel1.ResumeLayout(False)
        Me.SplitContainer5.Panel2.ResumeLayout(False)
        Me.SplitContainer5.Panel2.PerformLayout()
        Me.SplitContainer5.ResumeLayout(False)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.AxScExec1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


End Class
