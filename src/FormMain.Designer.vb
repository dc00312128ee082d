Partial Class FormMain : Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャーは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMain))
        Me.TextCons = New System.Windows.Forms.TextBox()
        Me.SplitContainerMain = New System.Windows.Forms.SplitContainer()
        Me.GridTask = New System.Windows.Forms.DataGridView()
        Me.tENABLED = New System.Windows.Forms.DataGridViewImageColumn()
        Me.tSTATUS = New System.Windows.Forms.DataGridViewImageColumn()
        Me.tCOUNT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tSTOCK = New System.Windows.Forms.DataGridViewImageColumn()
        Me.tSITE = New System.Windows.Forms.DataGridViewImageColumn()
        Me.tTITLE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tPRICE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tCONDITION = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tPERIOD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tTIMES = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tQUANT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tACTION = New System.Windows.Forms.DataGridViewImageColumn()
        Me.tINTERVAL = New System.Windows.Forms.DataGridViewImageColumn()
        Me.MenuTaskList = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuItemOpenAddTask = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemChangeEnable = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItemUp = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemDown = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItemRemove = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemTaskReset = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItemBrowseInline = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemBrowseExternal = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeparatorJustOrder = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItemJustOrder = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItemPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItemReport = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemTweet = New System.Windows.Forms.ToolStripMenuItem()
        Me.WebMain = New ExControl.ExWebBrowser()
        Me.TextImport = New System.Windows.Forms.TextBox()
        Me.DialogSetupImport = New System.Windows.Forms.OpenFileDialog()
        Me.SBar = New System.Windows.Forms.StatusStrip()
        Me.TsLabelBusy = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TsLabelMark = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TsLabelStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TBar = New System.Windows.Forms.ToolStrip()
        Me.TsButtonWindowShade = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsButtonTimer = New System.Windows.Forms.ToolStripButton()
        Me.TsButtonShutdown = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsButtonConsole = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsDropDownButtonFile = New System.Windows.Forms.ToolStripDropDownButton()
        Me.TsMenuItemNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsMenuItemFileOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsMenuItemFileSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsMenuItemFileSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsMenuItemFileUseDefault = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsMenuShortcut = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsMenuItemExtra = New System.Windows.Forms.ToolStripSeparator()
        Me.TsMenuItemImport = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsMenuItemExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsSplitButtonTask = New System.Windows.Forms.ToolStripSplitButton()
        Me.注文済のタスクを全て削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.全タスクを保留解除有効にするToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.全タスクを保留にするToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ソート状態ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ソート在庫ありToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ソート在庫なしToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ソートショップ毎ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ソート商品名ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ソート価格が安いToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ソート価格が高いToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ソート動作ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMenuItem10 = New System.Windows.Forms.ToolStripSeparator()
        Me.インポートウィンドウを開くToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsSplitButtonHelp = New System.Windows.Forms.ToolStripSplitButton()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.使い方ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.準備ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.タスク登録ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.タスクリストToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ツールバーToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.環境設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.対応サイトToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.サイト検索ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.掲示板ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ログ閲覧ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ベンチマーク閲覧ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.インストールフォルダ表示ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.データ保存フォルダ表示ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsButtonOption = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsButtonHome = New System.Windows.Forms.ToolStripButton()
        Me.TsButtonSite = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsButtonBack = New System.Windows.Forms.ToolStripButton()
        Me.TsButtonForward = New System.Windows.Forms.ToolStripButton()
        Me.TsButtonRefresh = New System.Windows.Forms.ToolStripButton()
        Me.TsButtonStop = New System.Windows.Forms.ToolStripButton()
        Me.TsSplitButtonAccount = New System.Windows.Forms.ToolStripSplitButton()
        Me.TsSplitButtonSearch = New System.Windows.Forms.ToolStripSplitButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsComboSearch = New System.Windows.Forms.ToolStripComboBox()
        Me.PanelAdd = New System.Windows.Forms.Panel()
        Me.PictureMemorandumMessage = New System.Windows.Forms.PictureBox()
        Me.PictureMemorandum = New System.Windows.Forms.PictureBox()
        Me.PicturePromote = New System.Windows.Forms.PictureBox()
        Me.ButtonSellerFix = New System.Windows.Forms.Button()
        Me.ButtonBrowse = New System.Windows.Forms.Button()
        Me.LabelPrice = New System.Windows.Forms.Label()
        Me.LabelSite = New System.Windows.Forms.Label()
        Me.LabelComment = New System.Windows.Forms.Label()
        Me.PictureSite = New System.Windows.Forms.PictureBox()
        Me.PictureAvailability = New System.Windows.Forms.PictureBox()
        Me.ButtonAdd = New System.Windows.Forms.Button()
        Me.LabelNoItem = New System.Windows.Forms.Label()
        Me.LabelProgress = New System.Windows.Forms.Label()
        Me.PanelBack = New System.Windows.Forms.Panel()
        Me.ImageListGridSite = New System.Windows.Forms.ImageList(Me.components)
        Me.TimerTour = New System.Windows.Forms.Timer(Me.components)
        Me.TimerStatus = New System.Windows.Forms.Timer(Me.components)
        Me.TimerTaskTray = New System.Windows.Forms.Timer(Me.components)
        Me.TimerMemorandum = New System.Windows.Forms.Timer(Me.components)
        Me.TimerPromote = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTipMain = New System.Windows.Forms.ToolTip(Me.components)
        Me.ImageListTBar = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListAvailability = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListTaskTray = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListLamp = New System.Windows.Forms.ImageList(Me.components)
        Me.MenuTaskListRange = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuItemRangeHold = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemRangeHoldCancel = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItemRangeRemove = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItemRangeTaskReset = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tray = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.MenuTray = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TsMenuVersion = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsMenuTrayOut = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageListGridEnabled = New System.Windows.Forms.ImageList(Me.components)
        Me.DialogFileLoad = New System.Windows.Forms.OpenFileDialog()
        Me.DialogFileSave = New System.Windows.Forms.SaveFileDialog()
        CType(Me.SplitContainerMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerMain.Panel1.SuspendLayout()
        Me.SplitContainerMain.Panel2.SuspendLayout()
        Me.SplitContainerMain.SuspendLayout()
        CType(Me.GridTask, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuTaskList.SuspendLayout()
        Me.SBar.SuspendLayout()
        Me.TBar.SuspendLayout()
        Me.PanelAdd.SuspendLayout()
        CType(Me.PictureMemorandumMessage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureMemorandum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicturePromote, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureSite, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureAvailability, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelBack.SuspendLayout()
        Me.MenuTaskListRange.SuspendLayout()
        Me.MenuTray.SuspendLayout()
        Me.SuspendLayout()
        '
        'TextCons
        '
        Me.TextCons.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextCons.Location = New System.Drawing.Point(0, 0)
        Me.TextCons.Multiline = True
        Me.TextCons.Name = "TextCons"
        Me.TextCons.Size = New System.Drawing.Size(1233, 316)
        Me.TextCons.TabIndex = 1
        Me.TextCons.Text = "ようこそ！全自動注文アプリ、TalveBexへ！"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)
        '
        'SplitContainerMain
        '
        Me.SplitContainerMain.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainerMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerMain.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainerMain.Location = New System.Drawing.Point(0, 82)
        Me.SplitContainerMain.Name = "SplitContainerMain"
        Me.SplitContainerMain.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainerMain.Panel1
        '
        Me.SplitContainerMain.Panel1.AllowDrop = True
        Me.SplitContainerMain.Panel1.Controls.Add(Me.GridTask)
        Me.SplitContainerMain.Panel1MinSize = 0
        '
        'SplitContainerMain.Panel2
        '
        Me.SplitContainerMain.Panel2.Controls.Add(Me.WebMain)
        Me.SplitContainerMain.Panel2.Controls.Add(Me.TextCons)
        Me.SplitContainerMain.Panel2MinSize = 0
        Me.SplitContainerMain.Size = New System.Drawing.Size(1237, 585)
        Me.SplitContainerMain.SplitterDistance = 262
        Me.SplitContainerMain.SplitterWidth = 3
        Me.SplitContainerMain.TabIndex = 8
        '
        'GridTask
        '
        Me.GridTask.AllowDrop = True
        Me.GridTask.AllowUserToAddRows = False
        Me.GridTask.AllowUserToDeleteRows = False
        Me.GridTask.AllowUserToResizeColumns = False
        Me.GridTask.AllowUserToResizeRows = False
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle25.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle25.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle25.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GridTask.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle25
        Me.GridTask.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridTask.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.tENABLED, Me.tSTATUS, Me.tCOUNT, Me.tSTOCK, Me.tSITE, Me.tTITLE, Me.tPRICE, Me.tCONDITION, Me.tPERIOD, Me.tTIMES, Me.tQUANT, Me.tACTION, Me.tINTERVAL})
        Me.GridTask.ContextMenuStrip = Me.MenuTaskList
        Me.GridTask.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridTask.Location = New System.Drawing.Point(0, 0)
        Me.GridTask.Margin = New System.Windows.Forms.Padding(2)
        Me.GridTask.Name = "GridTask"
        Me.GridTask.ReadOnly = True
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle26.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle26.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle26.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle26.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle26.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle26.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GridTask.RowHeadersDefaultCellStyle = DataGridViewCellStyle26
        Me.GridTask.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.GridTask.RowTemplate.Height = 21
        Me.GridTask.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GridTask.ShowCellErrors = False
        Me.GridTask.ShowEditingIcon = False
        Me.GridTask.ShowRowErrors = False
        Me.GridTask.Size = New System.Drawing.Size(1233, 258)
        Me.GridTask.TabIndex = 0
        '
        'tENABLED
        '
        Me.tENABLED.HeaderText = ""
        Me.tENABLED.Name = "tENABLED"
        Me.tENABLED.ReadOnly = True
        Me.tENABLED.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.tENABLED.ToolTipText = "監視対象タスクです。チェックがあるタスクを監視します。チェックがないタスクは保留になっ" &
    "ています。"
        Me.tENABLED.Width = 17
        '
        'tSTATUS
        '
        Me.tSTATUS.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.tSTATUS.HeaderText = "状態"
        Me.tSTATUS.Name = "tSTATUS"
        Me.tSTATUS.ReadOnly = True
        Me.tSTATUS.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.tSTATUS.ToolTipText = "現在の各タスクの状態を示しています。"
        Me.tSTATUS.Width = 35
        '
        'tCOUNT
        '
        Me.tCOUNT.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.tCOUNT.DefaultCellStyle = DataGridViewCellStyle27
        Me.tCOUNT.HeaderText = "COUNT"
        Me.tCOUNT.Name = "tCOUNT"
        Me.tCOUNT.ReadOnly = True
        Me.tCOUNT.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.tCOUNT.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.tCOUNT.ToolTipText = "次の商品チェックまでの残り時間です。"
        Me.tCOUNT.Width = 50
        '
        'tSTOCK
        '
        Me.tSTOCK.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.tSTOCK.HeaderText = "在庫"
        Me.tSTOCK.Name = "tSTOCK"
        Me.tSTOCK.ReadOnly = True
        Me.tSTOCK.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.tSTOCK.ToolTipText = "確認した商品の在庫状況です。"
        Me.tSTOCK.Width = 35
        '
        'tSITE
        '
        Me.tSITE.HeaderText = "サイト"
        Me.tSITE.Name = "tSITE"
        Me.tSITE.ReadOnly = True
        Me.tSITE.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.tSITE.ToolTipText = "対象サイトのロゴです。"
        Me.tSITE.Width = 32
        '
        'tTITLE
        '
        Me.tTITLE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.tTITLE.HeaderText = "商品名"
        Me.tTITLE.Name = "tTITLE"
        Me.tTITLE.ReadOnly = True
        Me.tTITLE.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.tTITLE.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.tTITLE.ToolTipText = "監視・注文しようとしている商品名です。"
        '
        'tPRICE
        '
        Me.tPRICE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle28.Format = "C0"
        DataGridViewCellStyle28.NullValue = "----"
        DataGridViewCellStyle28.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.tPRICE.DefaultCellStyle = DataGridViewCellStyle28
        Me.tPRICE.HeaderText = "販売価格"
        Me.tPRICE.Name = "tPRICE"
        Me.tPRICE.ReadOnly = True
        Me.tPRICE.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.tPRICE.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.tPRICE.ToolTipText = "現在の商品価格です。"
        Me.tPRICE.Width = 59
        '
        'tCONDITION
        '
        Me.tCONDITION.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle29.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.tCONDITION.DefaultCellStyle = DataGridViewCellStyle29
        Me.tCONDITION.HeaderText = "条件"
        Me.tCONDITION.Name = "tCONDITION"
        Me.tCONDITION.ReadOnly = True
        Me.tCONDITION.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.tCONDITION.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.tCONDITION.ToolTipText = "監視・注文条件です。詳細は、各アイコン上で確認してください。"
        Me.tCONDITION.Width = 35
        '
        'tPERIOD
        '
        Me.tPERIOD.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle30.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.tPERIOD.DefaultCellStyle = DataGridViewCellStyle30
        Me.tPERIOD.HeaderText = "監視期間"
        Me.tPERIOD.Name = "tPERIOD"
        Me.tPERIOD.ReadOnly = True
        Me.tPERIOD.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.tPERIOD.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.tPERIOD.ToolTipText = "監視終了日時です。詳細はマウスカーソルを当ててください。"
        Me.tPERIOD.Width = 59
        '
        'tTIMES
        '
        Me.tTIMES.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle31.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.tTIMES.DefaultCellStyle = DataGridViewCellStyle31
        Me.tTIMES.HeaderText = "回"
        Me.tTIMES.Name = "tTIMES"
        Me.tTIMES.ReadOnly = True
        Me.tTIMES.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.tTIMES.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.tTIMES.ToolTipText = "残り注文回数です。全自動注文の場合のみ表示されています。"
        Me.tTIMES.Width = 23
        '
        'tQUANT
        '
        Me.tQUANT.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle32.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.tQUANT.DefaultCellStyle = DataGridViewCellStyle32
        Me.tQUANT.HeaderText = "個"
        Me.tQUANT.Name = "tQUANT"
        Me.tQUANT.ReadOnly = True
        Me.tQUANT.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.tQUANT.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.tQUANT.ToolTipText = "注文個数です。全自動注文の場合のみ表示されています。"
        Me.tQUANT.Width = 23
        '
        'tACTION
        '
        Me.tACTION.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.tACTION.HeaderText = "動作"
        Me.tACTION.Name = "tACTION"
        Me.tACTION.ReadOnly = True
        Me.tACTION.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.tACTION.ToolTipText = "監視・注文動作です。アクションの詳細は、各アイコン上で確認してください。"
        Me.tACTION.Width = 35
        '
        'tINTERVAL
        '
        Me.tINTERVAL.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.tINTERVAL.HeaderText = "間隔"
        Me.tINTERVAL.Name = "tINTERVAL"
        Me.tINTERVAL.ReadOnly = True
        Me.tINTERVAL.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.tINTERVAL.ToolTipText = "監視間隔です。"""">""""が多いほど頻繁にチェックします。"
        Me.tINTERVAL.Width = 35
        '
        'MenuTaskList
        '
        Me.MenuTaskList.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemOpenAddTask, Me.MenuItemChangeEnable, Me.ToolStripMenuItem4, Me.MenuItemUp, Me.MenuItemDown, Me.ToolStripMenuItem5, Me.MenuItemRemove, Me.MenuItemTaskReset, Me.ToolStripMenuItem6, Me.MenuItemBrowseInline, Me.MenuItemBrowseExternal, Me.SeparatorJustOrder, Me.MenuItemJustOrder, Me.ToolStripMenuItem7, Me.MenuItemPaste, Me.ToolStripMenuItem8, Me.MenuItemReport, Me.MenuItemTweet})
        Me.MenuTaskList.Name = "MenuTaskList"
        Me.MenuTaskList.Size = New System.Drawing.Size(381, 304)
        '
        'MenuItemOpenAddTask
        '
        Me.MenuItemOpenAddTask.Image = CType(resources.GetObject("MenuItemOpenAddTask.Image"),System.Drawing.Image)
        Me.MenuItemOpenAddTask.Name = "MenuItemOpenAddTask"
        Me.MenuItemOpenAddTask.ShortcutKeyDisplayString = "[DblClick]"
        Me.MenuItemOpenAddTask.Size = New System.Drawing.Size(380, 22)
        Me.MenuItemOpenAddTask.Text = "開く"
        '
        'MenuItemChangeEnable
        '
        Me.MenuItemChangeEnable.Image = CType(resources.GetObject("MenuItemChangeEnable.Image"),System.Drawing.Image)
        Me.MenuItemChangeEnable.Name = "MenuItemChangeEnable"
        Me.MenuItemChangeEnable.ShortcutKeyDisplayString = "[Space]"
        Me.MenuItemChangeEnable.Size = New System.Drawing.Size(380, 22)
        Me.MenuItemChangeEnable.Text = "保留切替"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(377, 6)
        '
        'MenuItemUp
        '
        Me.MenuItemUp.Image = CType(resources.GetObject("MenuItemUp.Image"),System.Drawing.Image)
        Me.MenuItemUp.Name = "MenuItemUp"
        Me.MenuItemUp.ShortcutKeyDisplayString = "[Alt + ↑]"
        Me.MenuItemUp.Size = New System.Drawing.Size(380, 22)
        Me.MenuItemUp.Text = "上へ移動"
        '
        'MenuItemDown
        '
        Me.MenuItemDown.Image = CType(resources.GetObject("MenuItemDown.Image"),System.Drawing.Image)
        Me.MenuItemDown.Name = "MenuItemDown"
        Me.MenuItemDown.ShortcutKeyDisplayString = "[Alt + ↓]"
        Me.MenuItemDown.Size = New System.Drawing.Size(380, 22)
        Me.MenuItemDown.Text = "下へ移動"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(377, 6)
        '
        'MenuItemRemove
        '
        Me.MenuItemRemove.Image = CType(resources.GetObject("MenuItemRemove.Image"),System.Drawing.Image)
        Me.MenuItemRemove.Name = "MenuItemRemove"
        Me.MenuItemRemove.ShortcutKeyDisplayString = "[Delete]"
        Me.MenuItemRemove.Size = New System.Drawing.Size(380, 22)
        Me.MenuItemRemove.Text = "削除"
        '
        'MenuItemTaskReset
        '
        Me.MenuItemTaskReset.Image = CType(resources.GetObject("MenuItemTaskReset.Image"),System.Drawing.Image)
        Me.MenuItemTaskReset.Name = "MenuItemTaskReset"
        Me.MenuItemTaskReset.Size = New System.Drawing.Size(380, 22)
        Me.MenuItemTaskReset.Text = "状態をリセット"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(377, 6)
        '
        'MenuItemBrowseInline
        '
        Me.MenuItemBrowseInline.Image = CType(resources.GetObject("MenuItemBrowseInline.Image"),System.Drawing.Image)
        Me.MenuItemBrowseInline.Name = "MenuItemBrowseInline"
        Me.MenuItemBrowseInline.Size = New System.Drawing.Size(380, 22)
        Me.MenuItemBrowseInline.Text = "ブラウザ表示"
        '
        'MenuItemBrowseExternal
        '
        Me.MenuItemBrowseExternal.Image = CType(resources.GetObject("MenuItemBrowseExternal.Image"),System.Drawing.Image)
        Me.MenuItemBrowseExternal.Name = "MenuItemBrowseExternal"
        Me.MenuItemBrowseExternal.Size = New System.Drawing.Size(380, 22)
        Me.MenuItemBrowseExternal.Text = "外部ブラウザで表示"
        '
        'SeparatorJustOrder
        '
        Me.SeparatorJustOrder.Name = "SeparatorJustOrder"
        Me.SeparatorJustOrder.Size = New System.Drawing.Size(377, 6)
        '
        'MenuItemJustOrder
        '
        Me.MenuItemJustOrder.Image = CType(resources.GetObject("MenuItemJustOrder.Image"),System.Drawing.Image)
        Me.MenuItemJustOrder.Name = "MenuItemJustOrder"
        Me.MenuItemJustOrder.Size = New System.Drawing.Size(380, 22)
        Me.MenuItemJustOrder.Text = "今すぐ自動注文"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(377, 6)
        '
        'MenuItemPaste
        '
        Me.MenuItemPaste.Image = CType(resources.GetObject("MenuItemPaste.Image"),System.Drawing.Image)
        Me.MenuItemPaste.Name = "MenuItemPaste"
        Me.MenuItemPaste.ShortcutKeyDisplayString = "[Ctrl + v]"
        Me.MenuItemPaste.Size = New System.Drawing.Size(380, 22)
        Me.MenuItemPaste.Text = "クリップボードからペーストしてタスク登録"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(377, 6)
        '
        'MenuItemReport
        '
        Me.MenuItemReport.Image = CType(resources.GetObject("MenuItemReport.Image"),System.Drawing.Image)
        Me.MenuItemReport.Name = "MenuItemReport"
        Me.MenuItemReport.Size = New System.Drawing.Size(380, 22)
        Me.MenuItemReport.Text = "報告用テキストを表示"
        '
        'MenuItemTweet
        '
        Me.MenuItemTweet.Image = CType(resources.GetObject("MenuItemTweet.Image"),System.Drawing.Image)
        Me.MenuItemTweet.Name = "MenuItemTweet"
        Me.MenuItemTweet.Size = New System.Drawing.Size(380, 22)
        Me.MenuItemTweet.Text = "ツイートしてみる"
        '
        'WebMain
        '
        Me.WebMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebMain.Location = New System.Drawing.Point(0, 0)
        Me.WebMain.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebMain.Name = "WebMain"
        Me.WebMain.Size = New System.Drawing.Size(1233, 316)
        Me.WebMain.TabIndex = 2
        Me.WebMain.WebBrowserShortcutsEnabled = False
        '
        'TextImport
        '
        Me.TextImport.Location = New System.Drawing.Point(212, 33)
        Me.TextImport.Name = "TextImport"
        Me.TextImport.Size = New System.Drawing.Size(100, 19)
        Me.TextImport.TabIndex = 2
        '
        'DialogSetupImport
        '
        Me.DialogSetupImport.Filter = "TalveBex3.xx移行用設定ファイル(*.sd3)|*.sd3"
        '
        'SBar
        '
        Me.SBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsLabelBusy, Me.TsLabelMark, Me.TsLabelStatus})
        Me.SBar.Location = New System.Drawing.Point(0, 667)
        Me.SBar.Name = "SBar"
        Me.SBar.Size = New System.Drawing.Size(1237, 23)
        Me.SBar.TabIndex = 10
        Me.SBar.Text = "StatusStrip1"
        '
        'TsLabelBusy
        '
        Me.TsLabelBusy.Image = CType(resources.GetObject("TsLabelBusy.Image"),System.Drawing.Image)
        Me.TsLabelBusy.Name = "TsLabelBusy"
        Me.TsLabelBusy.Padding = New System.Windows.Forms.Padding(1)
        Me.TsLabelBusy.Size = New System.Drawing.Size(18, 18)
        '
        'TsLabelMark
        '
        Me.TsLabelMark.Image = CType(resources.GetObject("TsLabelMark.Image"),System.Drawing.Image)
        Me.TsLabelMark.Name = "TsLabelMark"
        Me.TsLabelMark.Padding = New System.Windows.Forms.Padding(1)
        Me.TsLabelMark.Size = New System.Drawing.Size(18, 18)
        '
        'TsLabelStatus
        '
        Me.TsLabelStatus.Name = "TsLabelStatus"
        Me.TsLabelStatus.Size = New System.Drawing.Size(1186, 18)
        Me.TsLabelStatus.Spring = True
        Me.TsLabelStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TBar
        '
        Me.TBar.AllowMerge = False
        Me.TBar.CanOverflow = False
        Me.TBar.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsButtonWindowShade, Me.ToolStripSeparator1, Me.TsButtonTimer, Me.TsButtonShutdown, Me.ToolStripSeparator2, Me.TsButtonConsole, Me.ToolStripSeparator3, Me.TsDropDownButtonFile, Me.TsSplitButtonTask, Me.ToolStripSeparator4, Me.TsSplitButtonHelp, Me.TsButtonOption, Me.ToolStripSeparator5, Me.TsButtonHome, Me.TsButtonSite, Me.ToolStripSeparator6, Me.TsButtonBack, Me.TsButtonForward, Me.TsButtonRefresh, Me.TsButtonStop, Me.TsSplitButtonAccount, Me.TsSplitButtonSearch, Me.ToolStripSeparator7, Me.TsComboSearch})
        Me.TBar.Location = New System.Drawing.Point(0, 0)
        Me.TBar.Name = "TBar"
        Me.TBar.Size = New System.Drawing.Size(1237, 26)
        Me.TBar.TabIndex = 7
        '
        'TsButtonWindowShade
        '
        Me.TsButtonWindowShade.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsButtonWindowShade.Image = CType(resources.GetObject("TsButtonWindowShade.Image"),System.Drawing.Image)
        Me.TsButtonWindowShade.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsButtonWindowShade.Name = "TsButtonWindowShade"
        Me.TsButtonWindowShade.Size = New System.Drawing.Size(23, 23)
        Me.TsButtonWindowShade.ToolTipText = "ウィンドウシェードをします。"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 26)
        '
        'TsButtonTimer
        '
        Me.TsButtonTimer.CheckOnClick = True
        Me.TsButtonTimer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsButtonTimer.Image = CType(resources.GetObject("TsButtonTimer.Image"),System.Drawing.Image)
        Me.TsButtonTimer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsButtonTimer.Name = "TsButtonTimer"
        Me.TsButtonTimer.Size = New System.Drawing.Size(23, 23)
        Me.TsButtonTimer.ToolTipText = "巡回開始・停止"
        '
        'TsButtonShutdown
        '
        Me.TsButtonShutdown.CheckOnClick = True
        Me.TsButtonShutdown.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsButtonShutdown.Image = CType(resources.GetObject("TsButtonShutdown.Image"),System.Drawing.Image)
        Me.TsButtonShutdown.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsButtonShutdown.Name = "TsButtonShutdown"
        Me.TsButtonShutdown.Size = New System.Drawing.Size(23, 23)
        Me.TsButtonShutdown.ToolTipText = "ONにすると全タスク完了時にシャットダウンします。"
        Me.TsButtonShutdown.Visible = False
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 26)
        '
        'TsButtonConsole
        '
        Me.TsButtonConsole.CheckOnClick = True
        Me.TsButtonConsole.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsButtonConsole.Image = CType(resources.GetObject("TsButtonConsole.Image"),System.Drawing.Image)
        Me.TsButtonConsole.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsButtonConsole.Name = "TsButtonConsole"
        Me.TsButtonConsole.Size = New System.Drawing.Size(23, 23)
        Me.TsButtonConsole.ToolTipText = "コンソールを表示します。"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 26)
        '
        'TsDropDownButtonFile
        '
        Me.TsDropDownButtonFile.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsDropDownButtonFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsMenuItemNew, Me.TsMenuItemFileOpen, Me.ToolStripSeparator11, Me.TsMenuItemFileSave, Me.TsMenuItemFileSaveAs, Me.ToolStripSeparator12, Me.TsMenuItemFileUseDefault, Me.ToolStripMenuItem15, Me.TsMenuShortcut, Me.TsMenuItemExtra, Me.TsMenuItemImport, Me.TsMenuItemExport})
        Me.TsDropDownButtonFile.Image = CType(resources.GetObject("TsDropDownButtonFile.Image"),System.Drawing.Image)
        Me.TsDropDownButtonFile.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsDropDownButtonFile.Name = "TsDropDownButtonFile"
        Me.TsDropDownButtonFile.Size = New System.Drawing.Size(29, 23)
        Me.TsDropDownButtonFile.ToolTipText = "タスクリストファイルを操作します。"
        '
        'TsMenuItemNew
        '
        Me.TsMenuItemNew.Image = CType(resources.GetObject("TsMenuItemNew.Image"),System.Drawing.Image)
        Me.TsMenuItemNew.Name = "TsMenuItemNew"
        Me.TsMenuItemNew.Size = New System.Drawing.Size(412, 22)
        Me.TsMenuItemNew.Text = "新規作成(&N)"
        '
        'TsMenuItemFileOpen
        '
        Me.TsMenuItemFileOpen.Image = CType(resources.GetObject("TsMenuItemFileOpen.Image"),System.Drawing.Image)
        Me.TsMenuItemFileOpen.Name = "TsMenuItemFileOpen"
        Me.TsMenuItemFileOpen.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O),System.Windows.Forms.Keys)
        Me.TsMenuItemFileOpen.Size = New System.Drawing.Size(412, 22)
        Me.TsMenuItemFileOpen.Text = "開く(&O)"
        Me.TsMenuItemFileOpen.ToolTipText = "タスクリストファイルを読み込みます。"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(409, 6)
        '
        'TsMenuItemFileSave
        '
        Me.TsMenuItemFileSave.Image = CType(resources.GetObject("TsMenuItemFileSave.Image"),System.Drawing.Image)
        Me.TsMenuItemFileSave.Name = "TsMenuItemFileSave"
        Me.TsMenuItemFileSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S),System.Windows.Forms.Keys)
        Me.TsMenuItemFileSave.Size = New System.Drawing.Size(412, 22)
        Me.TsMenuItemFileSave.Text = "上書き保存(&S)"
        Me.TsMenuItemFileSave.ToolTipText = "現在のタスクリストを上書き保存します。"
        '
        'TsMenuItemFileSaveAs
        '
        Me.TsMenuItemFileSaveAs.Image = CType(resources.GetObject("TsMenuItemFileSaveAs.Image"),System.Drawing.Image)
        Me.TsMenuItemFileSaveAs.Name = "TsMenuItemFileSaveAs"
        Me.TsMenuItemFileSaveAs.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.TsMenuItemFileSaveAs.Size = New System.Drawing.Size(412, 22)
        Me.TsMenuItemFileSaveAs.Text = "名前をつけて保存(&A)"
        Me.TsMenuItemFileSaveAs.ToolTipText = "名前をつけて現在のタスクリストを保存します。"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(409, 6)
        '
        'TsMenuItemFileUseDefault
        '
        Me.TsMenuItemFileUseDefault.Image = CType(resources.GetObject("TsMenuItemFileUseDefault.Image"),System.Drawing.Image)
        Me.TsMenuItemFileUseDefault.Name = "TsMenuItemFileUseDefault"
        Me.TsMenuItemFileUseDefault.Size = New System.Drawing.Size(412, 22)
        Me.TsMenuItemFileUseDefault.Text = "標準ファイル(TaskList.Dat)を使用"
        Me.TsMenuItemFileUseDefault.ToolTipText = "標準のタスクリストを使用します。"
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(409, 6)
        '
        'TsMenuShortcut
        '
        Me.TsMenuShortcut.Image = CType(resources.GetObject("TsMenuShortcut.Image"),System.Drawing.Image)
        Me.TsMenuShortcut.Name = "TsMenuShortcut"
        Me.TsMenuShortcut.Size = New System.Drawing.Size(412, 22)
        Me.TsMenuShortcut.Text = "現在のタスクリストファイルで起動するショートカットを作成"
        '
        'TsMenuItemExtra
        '
        Me.TsMenuItemExtra.Name = "TsMenuItemExtra"
        Me.TsMenuItemExtra.Size = New System.Drawing.Size(409, 6)
        '
        'TsMenuItemImport
        '
        Me.TsMenuItemImport.ForeColor = System.Drawing.Color.Red
        Me.TsMenuItemImport.Image = CType(resources.GetObject("TsMenuItemImport.Image"),System.Drawing.Image)
        Me.TsMenuItemImport.Name = "TsMenuItemImport"
        Me.TsMenuItemImport.Size = New System.Drawing.Size(412, 22)
        Me.TsMenuItemImport.Text = "共有データをインポート"
        '
        'TsMenuItemExport
        '
        Me.TsMenuItemExport.ForeColor = System.Drawing.Color.Red
        Me.TsMenuItemExport.Image = CType(resources.GetObject("TsMenuItemExport.Image"),System.Drawing.Image)
        Me.TsMenuItemExport.Name = "TsMenuItemExport"
        Me.TsMenuItemExport.Size = New System.Drawing.Size(412, 22)
        Me.TsMenuItemExport.Text = "共有データをエクスポート"
        '
        'TsSplitButtonTask
        '
        Me.TsSplitButtonTask.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsSplitButtonTask.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.注文済のタスクを全て削除ToolStripMenuItem, Me.ToolStripMenuItem1, Me.全タスクを保留解除有効にするToolStripMenuItem, Me.全タスクを保留にするToolStripMenuItem, Me.ToolStripMenuItem2, Me.ソート状態ToolStripMenuItem, Me.ソート在庫ありToolStripMenuItem, Me.ソート在庫なしToolStripMenuItem, Me.ソートショップ毎ToolStripMenuItem, Me.ソート商品名ToolStripMenuItem, Me.ソート価格が安いToolStripMenuItem, Me.ソート価格が高いToolStripMenuItem, Me.ソート動作ToolStripMenuItem, Me.toolStripMenuItem10, Me.インポートウィンドウを開くToolStripMenuItem})
        Me.TsSplitButtonTask.Image = CType(resources.GetObject("TsSplitButtonTask.Image"),System.Drawing.Image)
        Me.TsSplitButtonTask.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsSplitButtonTask.Name = "TsSplitButtonTask"
        Me.TsSplitButtonTask.Size = New System.Drawing.Size(32, 23)
        Me.TsSplitButtonTask.ToolTipText = "全てのタスクを消去します。"
        '
        '注文済のタスクを全て削除ToolStripMenuItem
        '
        Me.注文済のタスクを全て削除ToolStripMenuItem.Image = CType(resources.GetObject("注文済のタスクを全て削除ToolStripMenuItem.Image"),System.Drawing.Image)
        Me.注文済のタスクを全て削除ToolStripMenuItem.Name = "注文済のタスクを全て削除ToolStripMenuItem"
        Me.注文済のタスクを全て削除ToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
        Me.注文済のタスクを全て削除ToolStripMenuItem.Text = "注文済のタスクを全て削除"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(251, 6)
        '
        '全タスクを保留解除有効にするToolStripMenuItem
        '
        Me.全タスクを保留解除有効にするToolStripMenuItem.Image = CType(resources.GetObject("全タスクを保留解除有効にするToolStripMenuItem.Image"),System.Drawing.Image)
        Me.全タスクを保留解除有効にするToolStripMenuItem.Name = "全タスクを保留解除有効にするToolStripMenuItem"
        Me.全タスクを保留解除有効にするToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
        Me.全タスクを保留解除有効にするToolStripMenuItem.Text = "全タスクを保留解除(有効に)する"
        '
        '全タスクを保留にするToolStripMenuItem
        '
        Me.全タスクを保留にするToolStripMenuItem.Image = CType(resources.GetObject("全タスクを保留にするToolStripMenuItem.Image"),System.Drawing.Image)
        Me.全タスクを保留にするToolStripMenuItem.Name = "全タスクを保留にするToolStripMenuItem"
        Me.全タスクを保留にするToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
        Me.全タスクを保留にするToolStripMenuItem.Text = "全タスクを保留にする"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(251, 6)
        '
        'ソート状態ToolStripMenuItem
        '
        Me.ソート状態ToolStripMenuItem.Image = CType(resources.GetObject("ソート状態ToolStripMenuItem.Image"),System.Drawing.Image)
        Me.ソート状態ToolStripMenuItem.Name = "ソート状態ToolStripMenuItem"
        Me.ソート状態ToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
        Me.ソート状態ToolStripMenuItem.Text = "ソート：状態"
        '
        'ソート在庫ありToolStripMenuItem
        '
        Me.ソート在庫ありToolStripMenuItem.Image = CType(resources.GetObject("ソート在庫ありToolStripMenuItem.Image"),System.Drawing.Image)
        Me.ソート在庫ありToolStripMenuItem.Name = "ソート在庫ありToolStripMenuItem"
        Me.ソート在庫ありToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
        Me.ソート在庫ありToolStripMenuItem.Text = "ソート：在庫あり"
        '
        'ソート在庫なしToolStripMenuItem
        '
        Me.ソート在庫なしToolStripMenuItem.Image = CType(resources.GetObject("ソート在庫なしToolStripMenuItem.Image"),System.Drawing.Image)
        Me.ソート在庫なしToolStripMenuItem.Name = "ソート在庫なしToolStripMenuItem"
        Me.ソート在庫なしToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
        Me.ソート在庫なしToolStripMenuItem.Text = "ソート：在庫なし"
        '
        'ソートショップ毎ToolStripMenuItem
        '
        Me.ソートショップ毎ToolStripMenuItem.Image = CType(resources.GetObject("ソートショップ毎ToolStripMenuItem.Image"),System.Drawing.Image)
        Me.ソートショップ毎ToolStripMenuItem.Name = "ソートショップ毎ToolStripMenuItem"
        Me.ソートショップ毎ToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
        Me.ソートショップ毎ToolStripMenuItem.Text = "ソート：ショップ毎"
        '
        'ソート商品名ToolStripMenuItem
        '
        Me.ソート商品名ToolStripMenuItem.Image = CType(resources.GetObject("ソート商品名ToolStripMenuItem.Image"),System.Drawing.Image)
        Me.ソート商品名ToolStripMenuItem.Name = "ソート商品名ToolStripMenuItem"
        Me.ソート商品名ToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
        Me.ソート商品名ToolStripMenuItem.Text = "ソート：商品名"
        '
        'ソート価格が安いToolStripMenuItem
        '
        Me.ソート価格が安いToolStripMenuItem.Image = CType(resources.GetObject("ソート価格が安いToolStripMenuItem.Image"),System.Drawing.Image)
        Me.ソート価格が安いToolStripMenuItem.Name = "ソート価格が安いToolStripMenuItem"
        Me.ソート価格が安いToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
        Me.ソート価格が安いToolStripMenuItem.Text = "ソート：価格が安い"
        '
        'ソート価格が高いToolStripMenuItem
        '
        Me.ソート価格が高いToolStripMenuItem.Image = CType(resources.GetObject("ソート価格が高いToolStripMenuItem.Image"),System.Drawing.Image)
        Me.ソート価格が高いToolStripMenuItem.Name = "ソート価格が高いToolStripMenuItem"
        Me.ソート価格が高いToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
        Me.ソート価格が高いToolStripMenuItem.Text = "ソート：価格が高い"
        '
        'ソート動作ToolStripMenuItem
        '
        Me.ソート動作ToolStripMenuItem.Image = CType(resources.GetObject("ソート動作ToolStripMenuItem.Image"),System.Drawing.Image)
        Me.ソート動作ToolStripMenuItem.Name = "ソート動作ToolStripMenuItem"
        Me.ソート動作ToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
        Me.ソート動作ToolStripMenuItem.Text = "ソート：動作"
        '
        'toolStripMenuItem10
        '
        Me.toolStripMenuItem10.Name = "toolStripMenuItem10"
        Me.toolStripMenuItem10.Size = New System.Drawing.Size(251, 6)
        '
        'インポートウィンドウを開くToolStripMenuItem
        '
        Me.インポートウィンドウを開くToolStripMenuItem.Image = CType(resources.GetObject("インポートウィンドウを開くToolStripMenuItem.Image"),System.Drawing.Image)
        Me.インポートウィンドウを開くToolStripMenuItem.Name = "インポートウィンドウを開くToolStripMenuItem"
        Me.インポートウィンドウを開くToolStripMenuItem.Size = New System.Drawing.Size(254, 22)
        Me.インポートウィンドウを開くToolStripMenuItem.Text = "インポートウィンドウを開く"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 26)
        '
        'TsSplitButtonHelp
        '
        Me.TsSplitButtonHelp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsSplitButtonHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem11, Me.ToolStripSeparator8, Me.使い方ToolStripMenuItem, Me.準備ToolStripMenuItem, Me.タスク登録ToolStripMenuItem, Me.QAToolStripMenuItem, Me.タスクリストToolStripMenuItem, Me.ツールバーToolStripMenuItem, Me.環境設定ToolStripMenuItem, Me.対応サイトToolStripMenuItem, Me.ToolStripMenuItem12, Me.サイト検索ToolStripMenuItem, Me.ToolStripSeparator10, Me.掲示板ToolStripMenuItem, Me.ToolStripMenuItem3, Me.ログ閲覧ToolStripMenuItem, Me.ベンチマーク閲覧ToolStripMenuItem, Me.ToolStripSeparator9, Me.インストールフォルダ表示ToolStripMenuItem, Me.データ保存フォルダ表示ToolStripMenuItem})
        Me.TsSplitButtonHelp.Image = CType(resources.GetObject("TsSplitButtonHelp.Image"),System.Drawing.Image)
        Me.TsSplitButtonHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsSplitButtonHelp.Name = "TsSplitButtonHelp"
        Me.TsSplitButtonHelp.Size = New System.Drawing.Size(32, 23)
        Me.TsSplitButtonHelp.ToolTipText = "オンラインヘルプを表示します。"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Image = CType(resources.GetObject("ToolStripMenuItem11.Image"),System.Drawing.Image)
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(220, 22)
        Me.ToolStripMenuItem11.Text = "報告用テキスト表示"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(217, 6)
        '
        '使い方ToolStripMenuItem
        '
        Me.使い方ToolStripMenuItem.Image = CType(resources.GetObject("使い方ToolStripMenuItem.Image"),System.Drawing.Image)
        Me.使い方ToolStripMenuItem.Name = "使い方ToolStripMenuItem"
        Me.使い方ToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.使い方ToolStripMenuItem.Text = "1 - 使い方"
        '
        '準備ToolStripMenuItem
        '
        Me.準備ToolStripMenuItem.Image = CType(resources.GetObject("準備ToolStripMenuItem.Image"),System.Drawing.Image)
        Me.準備ToolStripMenuItem.Name = "準備ToolStripMenuItem"
        Me.準備ToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.準備ToolStripMenuItem.Text = "2 - 準備"
        '
        'タスク登録ToolStripMenuItem
        '
        Me.タスク登録ToolStripMenuItem.Image = CType(resources.GetObject("タスク登録ToolStripMenuItem.Image"),System.Drawing.Image)
        Me.タスク登録ToolStripMenuItem.Name = "タスク登録ToolStripMenuItem"
        Me.タスク登録ToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.タスク登録ToolStripMenuItem.Text = "3 - タスク登録"
        '
        'QAToolStripMenuItem
        '
        Me.QAToolStripMenuItem.Image = CType(resources.GetObject("QAToolStripMenuItem.Image"),System.Drawing.Image)
        Me.QAToolStripMenuItem.Name = "QAToolStripMenuItem"
        Me.QAToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.QAToolStripMenuItem.Text = "4 - Q&&A"
        '
        'タスクリストToolStripMenuItem
        '
        Me.タスクリストToolStripMenuItem.Image = CType(resources.GetObject("タスクリストToolStripMenuItem.Image"),System.Drawing.Image)
        Me.タスクリストToolStripMenuItem.Name = "タスクリストToolStripMenuItem"
        Me.タスクリストToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.タスクリストToolStripMenuItem.Text = "5 - タスクリスト"
        '
        'ツールバーToolStripMenuItem
        '
        Me.ツールバーToolStripMenuItem.Image = CType(resources.GetObject("ツールバーToolStripMenuItem.Image"),System.Drawing.Image)
        Me.ツールバーToolStripMenuItem.Name = "ツールバーToolStripMenuItem"
        Me.ツールバーToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.ツールバーToolStripMenuItem.Text = "6 - ツールバー"
        '
        '環境設定ToolStripMenuItem
        '
        Me.環境設定ToolStripMenuItem.Image = CType(resources.GetObject("環境設定ToolStripMenuItem.Image"),System.Drawing.Image)
        Me.環境設定ToolStripMenuItem.Name = "環境設定ToolStripMenuItem"
        Me.環境設定ToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.環境設定ToolStripMenuItem.Text = "7 - 環境設定"
        '
        '対応サイトToolStripMenuItem
        '
        Me.対応サイトToolStripMenuItem.Image = CType(resources.GetObject("対応サイトToolStripMenuItem.Image"),System.Drawing.Image)
        Me.対応サイトToolStripMenuItem.Name = "対応サイトToolStripMenuItem"
        Me.対応サイトToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.対応サイトToolStripMenuItem.Text = "8 - 対応サイト"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Image = CType(resources.GetObject("ToolStripMenuItem12.Image"),System.Drawing.Image)
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(220, 22)
        Me.ToolStripMenuItem12.Text = "9 - 高度な使い方"
        '
        'サイト検索ToolStripMenuItem
        '
        Me.サイト検索ToolStripMenuItem.Image = CType(resources.GetObject("サイト検索ToolStripMenuItem.Image"),System.Drawing.Image)
        Me.サイト検索ToolStripMenuItem.Name = "サイト検索ToolStripMenuItem"
        Me.サイト検索ToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.サイト検索ToolStripMenuItem.Text = "10 - サイト内検索"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(217, 6)
        '
        '掲示板ToolStripMenuItem
        '
        Me.掲示板ToolStripMenuItem.Image = CType(resources.GetObject("掲示板ToolStripMenuItem.Image"),System.Drawing.Image)
        Me.掲示板ToolStripMenuItem.Name = "掲示板ToolStripMenuItem"
        Me.掲示板ToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.掲示板ToolStripMenuItem.Text = "掲示板"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(217, 6)
        '
        'ログ閲覧ToolStripMenuItem
        '
        Me.ログ閲覧ToolStripMenuItem.Image = CType(resources.GetObject("ログ閲覧ToolStripMenuItem.Image"),System.Drawing.Image)
        Me.ログ閲覧ToolStripMenuItem.Name = "ログ閲覧ToolStripMenuItem"
        Me.ログ閲覧ToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.ログ閲覧ToolStripMenuItem.Text = "ログ閲覧"
        '
        'ベンチマーク閲覧ToolStripMenuItem
        '
        Me.ベンチマーク閲覧ToolStripMenuItem.Image = CType(resources.GetObject("ベンチマーク閲覧ToolStripMenuItem.Image"),System.Drawing.Image)
        Me.ベンチマーク閲覧ToolStripMenuItem.Name = "ベンチマーク閲覧ToolStripMenuItem"
        Me.ベンチマーク閲覧ToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.ベンチマーク閲覧ToolStripMenuItem.Text = "ベンチマーク閲覧"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(217, 6)
        '
        'インストールフォルダ表示ToolStripMenuItem
        '
        Me.インストールフォルダ表示ToolStripMenuItem.Image = CType(resources.GetObject("インストールフォルダ表示ToolStripMenuItem.Image"),System.Drawing.Image)
        Me.インストールフォルダ表示ToolStripMenuItem.Name = "インストールフォルダ表示ToolStripMenuItem"
        Me.インストールフォルダ表示ToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.インストールフォルダ表示ToolStripMenuItem.Text = "インストールフォルダ表示"
        '
        'データ保存フォルダ表示ToolStripMenuItem
        '
        Me.データ保存フォルダ表示ToolStripMenuItem.Image = CType(resources.GetObject("データ保存フォルダ表示ToolStripMenuItem.Image"),System.Drawing.Image)
        Me.データ保存フォルダ表示ToolStripMenuItem.Name = "データ保存フォルダ表示ToolStripMenuItem"
        Me.データ保存フォルダ表示ToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.データ保存フォルダ表示ToolStripMenuItem.Text = "データ保存フォルダ表示"
        '
        'TsButtonOption
        '
        Me.TsButtonOption.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsButtonOption.Image = CType(resources.GetObject("TsButtonOption.Image"),System.Drawing.Image)
        Me.TsButtonOption.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsButtonOption.Name = "TsButtonOption"
        Me.TsButtonOption.Size = New System.Drawing.Size(23, 23)
        Me.TsButtonOption.ToolTipText = "環境設定ウィンドウを表示します。"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 26)
        '
        'TsButtonHome
        '
        Me.TsButtonHome.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsButtonHome.Image = CType(resources.GetObject("TsButtonHome.Image"),System.Drawing.Image)
        Me.TsButtonHome.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsButtonHome.Name = "TsButtonHome"
        Me.TsButtonHome.Size = New System.Drawing.Size(23, 23)
        Me.TsButtonHome.ToolTipText = "ホームに戻ります。"
        '
        'TsButtonSite
        '
        Me.TsButtonSite.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsButtonSite.Image = CType(resources.GetObject("TsButtonSite.Image"),System.Drawing.Image)
        Me.TsButtonSite.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsButtonSite.Name = "TsButtonSite"
        Me.TsButtonSite.Size = New System.Drawing.Size(23, 23)
        Me.TsButtonSite.ToolTipText = "対象サイト一覧を表示します。"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 26)
        '
        'TsButtonBack
        '
        Me.TsButtonBack.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsButtonBack.Enabled = False
        Me.TsButtonBack.Image = CType(resources.GetObject("TsButtonBack.Image"),System.Drawing.Image)
        Me.TsButtonBack.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsButtonBack.Name = "TsButtonBack"
        Me.TsButtonBack.Size = New System.Drawing.Size(23, 23)
        Me.TsButtonBack.ToolTipText = "前のページに戻ります。"
        '
        'TsButtonForward
        '
        Me.TsButtonForward.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsButtonForward.Enabled = False
        Me.TsButtonForward.Image = CType(resources.GetObject("TsButtonForward.Image"),System.Drawing.Image)
        Me.TsButtonForward.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsButtonForward.Name = "TsButtonForward"
        Me.TsButtonForward.Size = New System.Drawing.Size(23, 23)
        Me.TsButtonForward.ToolTipText = "先のページに進みます。"
        '
        'TsButtonRefresh
        '
        Me.TsButtonRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsButtonRefresh.Image = CType(resources.GetObject("TsButtonRefresh.Image"),System.Drawing.Image)
        Me.TsButtonRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsButtonRefresh.Name = "TsButtonRefresh"
        Me.TsButtonRefresh.Size = New System.Drawing.Size(23, 23)
        Me.TsButtonRefresh.ToolTipText = "現在のページを再表示します。"
        '
        'TsButtonStop
        '
        Me.TsButtonStop.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsButtonStop.Image = CType(resources.GetObject("TsButtonStop.Image"),System.Drawing.Image)
        Me.TsButtonStop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsButtonStop.Name = "TsButtonStop"
        Me.TsButtonStop.Size = New System.Drawing.Size(23, 23)
        Me.TsButtonStop.ToolTipText = "現在のページの読み込みを中止します。"
        '
        'TsSplitButtonAccount
        '
        Me.TsSplitButtonAccount.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsSplitButtonAccount.Image = CType(resources.GetObject("TsSplitButtonAccount.Image"),System.Drawing.Image)
        Me.TsSplitButtonAccount.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsSplitButtonAccount.Name = "TsSplitButtonAccount"
        Me.TsSplitButtonAccount.Size = New System.Drawing.Size(32, 23)
        Me.TsSplitButtonAccount.ToolTipText = "選択したサイトのアカウント情報を表示します。"
        '
        'TsSplitButtonSearch
        '
        Me.TsSplitButtonSearch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsSplitButtonSearch.Image = CType(resources.GetObject("TsSplitButtonSearch.Image"),System.Drawing.Image)
        Me.TsSplitButtonSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsSplitButtonSearch.Name = "TsSplitButtonSearch"
        Me.TsSplitButtonSearch.Size = New System.Drawing.Size(32, 23)
        Me.TsSplitButtonSearch.ToolTipText = "商品検索を行います。"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 26)
        '
        'TsComboSearch
        '
        Me.TsComboSearch.AutoSize = False
        Me.TsComboSearch.MaxLength = 20000
        Me.TsComboSearch.Name = "TsComboSearch"
        Me.TsComboSearch.Size = New System.Drawing.Size(161, 26)
        '
        'PanelAdd
        '
        Me.PanelAdd.Controls.Add(Me.PictureMemorandumMessage)
        Me.PanelAdd.Controls.Add(Me.PictureMemorandum)
        Me.PanelAdd.Controls.Add(Me.PicturePromote)
        Me.PanelAdd.Controls.Add(Me.ButtonSellerFix)
        Me.PanelAdd.Controls.Add(Me.ButtonBrowse)
        Me.PanelAdd.Controls.Add(Me.LabelPrice)
        Me.PanelAdd.Controls.Add(Me.LabelSite)
        Me.PanelAdd.Controls.Add(Me.LabelComment)
        Me.PanelAdd.Controls.Add(Me.PictureSite)
        Me.PanelAdd.Controls.Add(Me.PictureAvailability)
        Me.PanelAdd.Controls.Add(Me.ButtonAdd)
        Me.PanelAdd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelAdd.Location = New System.Drawing.Point(0, 0)
        Me.PanelAdd.Name = "PanelAdd"
        Me.PanelAdd.Size = New System.Drawing.Size(1233, 52)
        Me.PanelAdd.TabIndex = 11
        Me.PanelAdd.Visible = False
        '
        'PictureMemorandumMessage
        '
        Me.PictureMemorandumMessage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureMemorandumMessage.Image = CType(resources.GetObject("PictureMemorandumMessage.Image"),System.Drawing.Image)
        Me.PictureMemorandumMessage.Location = New System.Drawing.Point(59, 0)
        Me.PictureMemorandumMessage.Name = "PictureMemorandumMessage"
        Me.PictureMemorandumMessage.Size = New System.Drawing.Size(114, 42)
        Me.PictureMemorandumMessage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureMemorandumMessage.TabIndex = 11
        Me.PictureMemorandumMessage.TabStop = False
        Me.PictureMemorandumMessage.Visible = False
        '
        'PictureMemorandum
        '
        Me.PictureMemorandum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureMemorandum.Image = CType(resources.GetObject("PictureMemorandum.Image"),System.Drawing.Image)
        Me.PictureMemorandum.Location = New System.Drawing.Point(23, 0)
        Me.PictureMemorandum.Name = "PictureMemorandum"
        Me.PictureMemorandum.Size = New System.Drawing.Size(30, 42)
        Me.PictureMemorandum.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureMemorandum.TabIndex = 10
        Me.PictureMemorandum.TabStop = False
        Me.PictureMemorandum.Visible = False
        '
        'PicturePromote
        '
        Me.PicturePromote.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.PicturePromote.Image = CType(resources.GetObject("PicturePromote.Image"),System.Drawing.Image)
        Me.PicturePromote.Location = New System.Drawing.Point(826, 30)
        Me.PicturePromote.Name = "PicturePromote"
        Me.PicturePromote.Size = New System.Drawing.Size(28, 18)
        Me.PicturePromote.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicturePromote.TabIndex = 9
        Me.PicturePromote.TabStop = False
        Me.ToolTipMain.SetToolTip(Me.PicturePromote, "タスク登録をしただけでは自動入札されません。最後にこのタイマーボタンを押して監視状態にしてから待機して下さい。時間が来たら自動的に入札されます。全てのタスクが終了したらタイマーは停止します。もう一度押せばいつでもタイマーを停止させる事が出来ます。")
        '
        'ButtonSellerFix
        '
        Me.ButtonSellerFix.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.ButtonSellerFix.AutoSize = True
        Me.ButtonSellerFix.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonSellerFix.Image = CType(resources.GetObject("ButtonSellerFix.Image"),System.Drawing.Image)
        Me.ButtonSellerFix.Location = New System.Drawing.Point(922, 3)
        Me.ButtonSellerFix.Name = "ButtonSellerFix"
        Me.ButtonSellerFix.Padding = New System.Windows.Forms.Padding(1)
        Me.ButtonSellerFix.Size = New System.Drawing.Size(26, 24)
        Me.ButtonSellerFix.TabIndex = 8
        Me.ToolTipMain.SetToolTip(Me.ButtonSellerFix, "このamazonの商品ページは、マーケットプレイスも含んでいます。このボタンを押すとamazon.co" &
        ".jpが販売・発送する商品のみ対象のページへジャンプします。")
        Me.ButtonSellerFix.UseVisualStyleBackColor = True
        '
        'ButtonBrowse
        '
        Me.ButtonBrowse.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.ButtonBrowse.AutoSize = True
        Me.ButtonBrowse.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonBrowse.Image = CType(resources.GetObject("ButtonBrowse.Image"),System.Drawing.Image)
        Me.ButtonBrowse.Location = New System.Drawing.Point(1174, 26)
        Me.ButtonBrowse.Name = "ButtonBrowse"
        Me.ButtonBrowse.Padding = New System.Windows.Forms.Padding(1)
        Me.ButtonBrowse.Size = New System.Drawing.Size(56, 24)
        Me.ButtonBrowse.TabIndex = 7
        Me.ToolTipMain.SetToolTip(Me.ButtonBrowse, "指定の外部ブラウザで、商品情報ページを開きます。")
        Me.ButtonBrowse.UseVisualStyleBackColor = True
        '
        'LabelPrice
        '
        Me.LabelPrice.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.LabelPrice.Location = New System.Drawing.Point(1141, 6)
        Me.LabelPrice.Name = "LabelPrice"
        Me.LabelPrice.Size = New System.Drawing.Size(89, 15)
        Me.LabelPrice.TabIndex = 6
        Me.LabelPrice.Text = "売価"
        Me.LabelPrice.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTipMain.SetToolTip(Me.LabelPrice, "売値です。この価格で購入することになります。未入荷時は何も表示されません。")
        '
        'LabelSite
        '
        Me.LabelSite.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.LabelSite.Location = New System.Drawing.Point(954, 7)
        Me.LabelSite.Name = "LabelSite"
        Me.LabelSite.Size = New System.Drawing.Size(181, 15)
        Me.LabelSite.TabIndex = 5
        Me.LabelSite.Text = "サイト名"
        Me.ToolTipMain.SetToolTip(Me.LabelSite, "ECサイト名称です。")
        '
        'LabelComment
        '
        Me.LabelComment.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.LabelComment.ForeColor = System.Drawing.Color.Red
        Me.LabelComment.Location = New System.Drawing.Point(880, 32)
        Me.LabelComment.Name = "LabelComment"
        Me.LabelComment.Size = New System.Drawing.Size(288, 15)
        Me.LabelComment.TabIndex = 4
        Me.LabelComment.Text = "コメント"
        '
        'PictureSite
        '
        Me.PictureSite.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.PictureSite.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureSite.Image = CType(resources.GetObject("PictureSite.Image"),System.Drawing.Image)
        Me.PictureSite.Location = New System.Drawing.Point(882, 9)
        Me.PictureSite.Name = "PictureSite"
        Me.PictureSite.Size = New System.Drawing.Size(34, 18)
        Me.PictureSite.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureSite.TabIndex = 3
        Me.PictureSite.TabStop = False
        '
        'PictureAvailability
        '
        Me.PictureAvailability.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.PictureAvailability.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureAvailability.Image = CType(resources.GetObject("PictureAvailability.Image"),System.Drawing.Image)
        Me.PictureAvailability.Location = New System.Drawing.Point(826, 9)
        Me.PictureAvailability.Name = "PictureAvailability"
        Me.PictureAvailability.Size = New System.Drawing.Size(50, 18)
        Me.PictureAvailability.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureAvailability.TabIndex = 2
        Me.PictureAvailability.TabStop = False
        '
        'ButtonAdd
        '
        Me.ButtonAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.ButtonAdd.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonAdd.ForeColor = System.Drawing.Color.Red
        Me.ButtonAdd.Location = New System.Drawing.Point(3, 3)
        Me.ButtonAdd.Name = "ButtonAdd"
        Me.ButtonAdd.Size = New System.Drawing.Size(817, 45)
        Me.ButtonAdd.TabIndex = 1
        Me.ButtonAdd.Text = "タスク登録"
        Me.ButtonAdd.UseVisualStyleBackColor = True
        '
        'LabelNoItem
        '
        Me.LabelNoItem.AutoSize = True
        Me.LabelNoItem.Location = New System.Drawing.Point(12, 15)
        Me.LabelNoItem.Name = "LabelNoItem"
        Me.LabelNoItem.Size = New System.Drawing.Size(192, 12)
        Me.LabelNoItem.TabIndex = 0
        Me.LabelNoItem.Text = "対象商品ページが表示されていません。"
        '
        'LabelProgress
        '
        Me.LabelProgress.AutoSize = True
        Me.LabelProgress.ForeColor = System.Drawing.Color.Red
        Me.LabelProgress.Location = New System.Drawing.Point(465, 20)
        Me.LabelProgress.Name = "LabelProgress"
        Me.LabelProgress.Size = New System.Drawing.Size(80, 12)
        Me.LabelProgress.TabIndex = 10
        Me.LabelProgress.Text = "商品チェック中...."
        Me.LabelProgress.Visible = False
        '
        'PanelBack
        '
        Me.PanelBack.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelBack.Controls.Add(Me.PanelAdd)
        Me.PanelBack.Controls.Add(Me.LabelNoItem)
        Me.PanelBack.Controls.Add(Me.LabelProgress)
        Me.PanelBack.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelBack.Location = New System.Drawing.Point(0, 26)
        Me.PanelBack.Name = "PanelBack"
        Me.PanelBack.Size = New System.Drawing.Size(1237, 56)
        Me.PanelBack.TabIndex = 9
        '
        'ImageListGridSite
        '
        Me.ImageListGridSite.ImageStream = CType(resources.GetObject("ImageListGridSite.ImageStream"),System.Windows.Forms.ImageListStreamer)
        Me.ImageListGridSite.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListGridSite.Images.SetKeyName(0, "Unknown")
        Me.ImageListGridSite.Images.SetKeyName(1, "Omni7")
        Me.ImageListGridSite.Images.SetKeyName(2, "RakutenBooks")
        Me.ImageListGridSite.Images.SetKeyName(3, "RakutenIchiba")
        Me.ImageListGridSite.Images.SetKeyName(4, "RakutenBic")
        Me.ImageListGridSite.Images.SetKeyName(5, "AmazonCoJp")
        Me.ImageListGridSite.Images.SetKeyName(6, "BicCamera")
        Me.ImageListGridSite.Images.SetKeyName(7, "YodobashiCamera")
        Me.ImageListGridSite.Images.SetKeyName(8, "Sofmap")
        Me.ImageListGridSite.Images.SetKeyName(9, "YahooShopping")
        Me.ImageListGridSite.Images.SetKeyName(10, "Lohaco")
        Me.ImageListGridSite.Images.SetKeyName(11, "Askul")
        '
        'TimerStatus
        '
        Me.TimerStatus.Enabled = True
        Me.TimerStatus.Interval = 1000
        '
        'TimerTaskTray
        '
        Me.TimerTaskTray.Enabled = True
        Me.TimerTaskTray.Interval = 1000
        '
        'TimerPromote
        '
        Me.TimerPromote.Interval = 1
        '
        'ToolTipMain
        '
        Me.ToolTipMain.AutoPopDelay = 5000
        Me.ToolTipMain.InitialDelay = 500
        Me.ToolTipMain.IsBalloon = True
        Me.ToolTipMain.ReshowDelay = 0
        Me.ToolTipMain.ShowAlways = True
        '
        'ImageListTBar
        '
        Me.ImageListTBar.ImageStream = CType(resources.GetObject("ImageListTBar.ImageStream"),System.Windows.Forms.ImageListStreamer)
        Me.ImageListTBar.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListTBar.Images.SetKeyName(0, "Omni7")
        Me.ImageListTBar.Images.SetKeyName(1, "RakutenIchiba")
        Me.ImageListTBar.Images.SetKeyName(2, "RakutenBooks")
        Me.ImageListTBar.Images.SetKeyName(3, "RakutenBic")
        Me.ImageListTBar.Images.SetKeyName(4, "RakutenProduct")
        Me.ImageListTBar.Images.SetKeyName(5, "SHUTDOWN_OFF")
        Me.ImageListTBar.Images.SetKeyName(6, "SHUTDOWN_ON")
        Me.ImageListTBar.Images.SetKeyName(7, "AmazonCoJp")
        Me.ImageListTBar.Images.SetKeyName(8, "BicCamera")
        Me.ImageListTBar.Images.SetKeyName(9, "YodobashiCamera")
        Me.ImageListTBar.Images.SetKeyName(10, "Sofmap")
        Me.ImageListTBar.Images.SetKeyName(11, "YahooShopping")
        Me.ImageListTBar.Images.SetKeyName(12, "Lohaco")
        Me.ImageListTBar.Images.SetKeyName(13, "Askul")
        '
        'ImageListAvailability
        '
        Me.ImageListAvailability.ImageStream = CType(resources.GetObject("ImageListAvailability.ImageStream"),System.Windows.Forms.ImageListStreamer)
        Me.ImageListAvailability.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListAvailability.Images.SetKeyName(0, "POSSIBLE")
        Me.ImageListAvailability.Images.SetKeyName(1, "IMPOSSIBLE")
        Me.ImageListAvailability.Images.SetKeyName(2, "UNKNOWN")
        '
        'ImageListTaskTray
        '
        Me.ImageListTaskTray.ImageStream = CType(resources.GetObject("ImageListTaskTray.ImageStream"),System.Windows.Forms.ImageListStreamer)
        Me.ImageListTaskTray.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListTaskTray.Images.SetKeyName(0, "WATCH")
        Me.ImageListTaskTray.Images.SetKeyName(1, "")
        Me.ImageListTaskTray.Images.SetKeyName(2, "SUCCESS")
        Me.ImageListTaskTray.Images.SetKeyName(3, "")
        Me.ImageListTaskTray.Images.SetKeyName(4, "FAILURE")
        Me.ImageListTaskTray.Images.SetKeyName(5, "")
        Me.ImageListTaskTray.Images.SetKeyName(6, "STOP")
        '
        'ImageListLamp
        '
        Me.ImageListLamp.ImageStream = CType(resources.GetObject("ImageListLamp.ImageStream"),System.Windows.Forms.ImageListStreamer)
        Me.ImageListLamp.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListLamp.Images.SetKeyName(0, "LAMP_OFF")
        Me.ImageListLamp.Images.SetKeyName(1, "LAMP_ON")
        Me.ImageListLamp.Images.SetKeyName(2, "INFO")
        Me.ImageListLamp.Images.SetKeyName(3, "INFO_I")
        Me.ImageListLamp.Images.SetKeyName(4, "INFO_EX")
        Me.ImageListLamp.Images.SetKeyName(5, "INFO_Q")
        Me.ImageListLamp.Images.SetKeyName(6, "INFO_X")
        '
        'MenuTaskListRange
        '
        Me.MenuTaskListRange.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemRangeHold, Me.MenuItemRangeHoldCancel, Me.ToolStripMenuItem9, Me.MenuItemRangeRemove, Me.ToolStripMenuItem14, Me.MenuItemRangeTaskReset})
        Me.MenuTaskListRange.Name = "MenuTaskList"
        Me.MenuTaskListRange.Size = New System.Drawing.Size(202, 104)
        '
        'MenuItemRangeHold
        '
        Me.MenuItemRangeHold.Image = CType(resources.GetObject("MenuItemRangeHold.Image"),System.Drawing.Image)
        Me.MenuItemRangeHold.Name = "MenuItemRangeHold"
        Me.MenuItemRangeHold.ShortcutKeyDisplayString = "[Space]"
        Me.MenuItemRangeHold.Size = New System.Drawing.Size(201, 22)
        Me.MenuItemRangeHold.Text = "保留にする"
        '
        'MenuItemRangeHoldCancel
        '
        Me.MenuItemRangeHoldCancel.Image = CType(resources.GetObject("MenuItemRangeHoldCancel.Image"),System.Drawing.Image)
        Me.MenuItemRangeHoldCancel.Name = "MenuItemRangeHoldCancel"
        Me.MenuItemRangeHoldCancel.ShortcutKeyDisplayString = "[Space]"
        Me.MenuItemRangeHoldCancel.Size = New System.Drawing.Size(201, 22)
        Me.MenuItemRangeHoldCancel.Text = "保留解除する"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(198, 6)
        '
        'MenuItemRangeRemove
        '
        Me.MenuItemRangeRemove.Image = CType(resources.GetObject("MenuItemRangeRemove.Image"),System.Drawing.Image)
        Me.MenuItemRangeRemove.Name = "MenuItemRangeRemove"
        Me.MenuItemRangeRemove.ShortcutKeyDisplayString = "[Delete]"
        Me.MenuItemRangeRemove.Size = New System.Drawing.Size(201, 22)
        Me.MenuItemRangeRemove.Text = "削除"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(198, 6)
        '
        'MenuItemRangeTaskReset
        '
        Me.MenuItemRangeTaskReset.Image = CType(resources.GetObject("MenuItemRangeTaskReset.Image"),System.Drawing.Image)
        Me.MenuItemRangeTaskReset.Name = "MenuItemRangeTaskReset"
        Me.MenuItemRangeTaskReset.Size = New System.Drawing.Size(201, 22)
        Me.MenuItemRangeTaskReset.Text = "状態をリセット"
        '
        'Tray
        '
        Me.Tray.ContextMenuStrip = Me.MenuTray
        Me.Tray.Text = "TalveBex - ネットショップ自動注文"
        Me.Tray.Visible = True
        '
        'MenuTray
        '
        Me.MenuTray.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsMenuVersion, Me.ToolStripMenuItem13, Me.TsMenuTrayOut})
        Me.MenuTray.Name = "MenuTray"
        Me.MenuTray.Size = New System.Drawing.Size(294, 54)
        '
        'TsMenuVersion
        '
        Me.TsMenuVersion.ForeColor = System.Drawing.SystemColors.GrayText
        Me.TsMenuVersion.Name = "TsMenuVersion"
        Me.TsMenuVersion.Size = New System.Drawing.Size(293, 22)
        Me.TsMenuVersion.Text = "バージョン"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(290, 6)
        '
        'TsMenuTrayOut
        '
        Me.TsMenuTrayOut.Image = CType(resources.GetObject("TsMenuTrayOut.Image"),System.Drawing.Image)
        Me.TsMenuTrayOut.Name = "TsMenuTrayOut"
        Me.TsMenuTrayOut.Size = New System.Drawing.Size(293, 22)
        Me.TsMenuTrayOut.Text = "TalveBexをタスクトレイから出す"
        '
        'ImageListGridEnabled
        '
        Me.ImageListGridEnabled.ImageStream = CType(resources.GetObject("ImageListGridEnabled.ImageStream"),System.Windows.Forms.ImageListStreamer)
        Me.ImageListGridEnabled.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListGridEnabled.Images.SetKeyName(0, "ENABLE")
        Me.ImageListGridEnabled.Images.SetKeyName(1, "DISABLE")
        '
        'DialogFileLoad
        '
        Me.DialogFileLoad.Filter = "タスクリストファイル(*.tsk)|*.tsk"
        '
        'DialogFileSave
        '
        Me.DialogFileSave.DefaultExt = "tsk"
        Me.DialogFileSave.Filter = "タスクリストファイル(*.tsk)|*.tsk"
        '
        'FormMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1237, 690)
        Me.Controls.Add(Me.SplitContainerMain)
        Me.Controls.Add(Me.SBar)
        Me.Controls.Add(Me.TextImport)
        Me.Controls.Add(Me.PanelBack)
        Me.Controls.Add(Me.TBar)
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "FormMain"
        Me.Text = "ALARM"
        Me.SplitContainerMain.Panel1.ResumeLayout(False)
        Me.SplitContainerMain.Panel2.ResumeLayout(False)
        Me.SplitContainerMain.Panel2.PerformLayout
        CType(Me.SplitContainerMain,System.ComponentModel.ISupportInitialize).EndInit
        Me.SplitContainerMain.ResumeLayout(False)
        CType(Me.GridTask,System.ComponentModel.ISupportInitialize).EndInit
        Me.MenuTaskList.ResumeLayout(False)
        Me.SBar.ResumeLayout(False)
        Me.SBar.PerformLayout
        Me.TBar.ResumeLayout(False)
        Me.TBar.PerformLayout
        Me.PanelAdd.ResumeLayout(False)
        Me.PanelAdd.PerformLayout
        CType(Me.PictureMemorandumMessage,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.PictureMemorandum,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.PicturePromote,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.PictureSite,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.PictureAvailability,System.ComponentModel.ISupportInitialize).EndInit
        Me.PanelBack.ResumeLayout(False)
        Me.PanelBack.PerformLayout
        Me.MenuTaskListRange.ResumeLayout(False)
        Me.MenuTray.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout

End Sub
End Class
