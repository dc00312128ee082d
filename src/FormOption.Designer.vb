Partial Class FormOption
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormOption))
        Me.LabelTimes = New System.Windows.Forms.Label
        Me.LabelCurrencyMark = New System.Windows.Forms.Label
        Me.UpDownCondPrice = New System.Windows.Forms.NumericUpDown
        Me.RadioCond_1 = New System.Windows.Forms.RadioButton
        Me.RadioCond_0 = New System.Windows.Forms.RadioButton
        Me.ButtonShrink = New System.Windows.Forms.Button
        Me.ButtonOK_2 = New System.Windows.Forms.Button
        Me.ButtonCancel_2 = New System.Windows.Forms.Button
        Me.ButtonApply_2 = New System.Windows.Forms.Button
        Me.LabelTotal = New System.Windows.Forms.Label
        Me.UpDownTimes = New System.Windows.Forms.NumericUpDown
        Me.ButtonToSetBrowser = New System.Windows.Forms.Button
        Me.DialogSound = New System.Windows.Forms.OpenFileDialog
        Me.ButtonToSetMail = New System.Windows.Forms.Button
        Me.LabelChoice = New System.Windows.Forms.Label
        Me.ButtonApply_1 = New System.Windows.Forms.Button
        Me.ButtonOK_1 = New System.Windows.Forms.Button
        Me.ButtonToSetAccount = New System.Windows.Forms.Button
        Me.UpDownQuant = New System.Windows.Forms.NumericUpDown
        Me.LabelQuant = New System.Windows.Forms.Label
        Me.LabelTimeSale = New System.Windows.Forms.Label
        Me.ButtonToSetAlarm = New System.Windows.Forms.Button
        Me.ImageListHold = New System.Windows.Forms.ImageList(Me.components)
        Me.LabelTitle = New System.Windows.Forms.Label
        Me.GroupContextMenu = New System.Windows.Forms.GroupBox
        Me.PictureHelp_ContextMenu = New System.Windows.Forms.PictureBox
        Me.CheckContextMenu = New System.Windows.Forms.CheckBox
        Me.TabPageTask = New System.Windows.Forms.TabPage
        Me.PictureHelp_AddTask = New System.Windows.Forms.PictureBox
        Me.GroupPeriod = New System.Windows.Forms.GroupBox
        Me.LabelPeriod = New System.Windows.Forms.Label
        Me.CheckUsePeriod = New System.Windows.Forms.CheckBox
        Me.DtPickerFinal = New System.Windows.Forms.DateTimePicker
        Me.MenuPeriod = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TsMenuMinute3 = New System.Windows.Forms.ToolStripMenuItem
        Me.TsMenuMinute10 = New System.Windows.Forms.ToolStripMenuItem
        Me.TsMenuHour1 = New System.Windows.Forms.ToolStripMenuItem
        Me.TsMenuHour3 = New System.Windows.Forms.ToolStripMenuItem
        Me.TsMenuHour24 = New System.Windows.Forms.ToolStripMenuItem
        Me.TsMenuDay3 = New System.Windows.Forms.ToolStripMenuItem
        Me.TsMenuWeek1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.TsMenuMax = New System.Windows.Forms.ToolStripMenuItem
        Me.DtPickerStart = New System.Windows.Forms.DateTimePicker
        Me.GroupCond = New System.Windows.Forms.GroupBox
        Me.RadioCond_2 = New System.Windows.Forms.RadioButton
        Me.LinkLabelUrl = New System.Windows.Forms.LinkLabel
        Me.CheckReserve = New System.Windows.Forms.CheckBox
        Me.ButtonBrowseView = New System.Windows.Forms.Button
        Me.PictureSideBarTaskAdd = New System.Windows.Forms.PictureBox
        Me.ButtonRegist = New System.Windows.Forms.Button
        Me.ButtonRemove = New System.Windows.Forms.Button
        Me.ButtonRegistCancel = New System.Windows.Forms.Button
        Me.GroupAction = New System.Windows.Forms.GroupBox
        Me.PictureToSetBrowser = New System.Windows.Forms.PictureBox
        Me.PictureToSetAlarm = New System.Windows.Forms.PictureBox
        Me.PictureToSetAccount = New System.Windows.Forms.PictureBox
        Me.PictureToSetMail = New System.Windows.Forms.PictureBox
        Me.RadioAction_0 = New System.Windows.Forms.RadioButton
        Me.RadioAction_1 = New System.Windows.Forms.RadioButton
        Me.RadioAction_2 = New System.Windows.Forms.RadioButton
        Me.CheckAlarm = New System.Windows.Forms.CheckBox
        Me.GroupChoice = New System.Windows.Forms.GroupBox
        Me.ButtonChoice = New System.Windows.Forms.Button
        Me.GroupQuant = New System.Windows.Forms.GroupBox
        Me.GroupInterval = New System.Windows.Forms.GroupBox
        Me.RadioInterval_0 = New System.Windows.Forms.RadioButton
        Me.RadioInterval_1 = New System.Windows.Forms.RadioButton
        Me.RadioInterval_2 = New System.Windows.Forms.RadioButton
        Me.RadioInterval_3 = New System.Windows.Forms.RadioButton
        Me.RadioInterval_4 = New System.Windows.Forms.RadioButton
        Me.RadioInterval_5 = New System.Windows.Forms.RadioButton
        Me.LabelPriceAmazon = New System.Windows.Forms.Label
        Me.LabelAvailability = New System.Windows.Forms.Label
        Me.ButtonBrowse = New System.Windows.Forms.Button
        Me.LabelSite = New System.Windows.Forms.Label
        Me.PictureSite = New System.Windows.Forms.PictureBox
        Me.TabPageAccount = New System.Windows.Forms.TabPage
        Me.CheckPass = New System.Windows.Forms.CheckBox
        Me.PictureSideBarAccount = New System.Windows.Forms.PictureBox
        Me.TabSite = New System.Windows.Forms.TabControl
        Me.tpSEVEN = New System.Windows.Forms.TabPage
        Me.ButtonAccess_Seven = New System.Windows.Forms.Button
        Me.CheckSevenCartEmpty = New System.Windows.Forms.CheckBox
        Me.Label_MethodSeven = New System.Windows.Forms.Label
        Me.ComboMethod_Seven = New System.Windows.Forms.ComboBox
        Me.LabelTimeOutUnit = New System.Windows.Forms.Label
        Me.Horizon_TimeOut_0 = New System.Windows.Forms.Label
        Me.LabelTimeOut_0 = New System.Windows.Forms.Label
        Me.UpDownTimeOut_Seven = New System.Windows.Forms.NumericUpDown
        Me.PictureOrderTest_Seven = New System.Windows.Forms.PictureBox
        Me.ButtonOrderTest_Seven = New System.Windows.Forms.Button
        Me.ButtonLookCart_Seven = New System.Windows.Forms.Button
        Me.LabelTestPage_0 = New System.Windows.Forms.Label
        Me.TextTestPage_Seven = New System.Windows.Forms.TextBox
        Me.ButtonBrowseTestPage_Seven = New System.Windows.Forms.Button
        Me.HorizonTest_0 = New System.Windows.Forms.Label
        Me.TextSevenPW = New System.Windows.Forms.TextBox
        Me.TextSevenUserID = New System.Windows.Forms.TextBox
        Me.LabelSevenPW = New System.Windows.Forms.Label
        Me.LabelSevenUserID = New System.Windows.Forms.Label
        Me.tpRAKUTEN = New System.Windows.Forms.TabPage
        Me.ButtonAccess_RakutenBic = New System.Windows.Forms.Button
        Me.ButtonAccess_Rakuten = New System.Windows.Forms.Button
        Me.ButtonAccess_RakutenBooks = New System.Windows.Forms.Button
        Me.CheckRakutenCartEmpty = New System.Windows.Forms.CheckBox
        Me.PictureOrderTest_RakutenBic = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.ButtonOrderTest_RakutenBic = New System.Windows.Forms.Button
        Me.ButtonCheckLogin_RakutenBic = New System.Windows.Forms.Button
        Me.ButtonLookCart_RakutenBic = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.TextTestPage_RakutenBic = New System.Windows.Forms.TextBox
        Me.ButtonBrowseTestPage_RakutenBic = New System.Windows.Forms.Button
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.ComboMethod_Rakuten = New System.Windows.Forms.ComboBox
        Me.CheckRakutenExt = New System.Windows.Forms.CheckBox
        Me.PictureOrderTest_Rakuten = New System.Windows.Forms.PictureBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.UpDownTimeOut_Rakuten = New System.Windows.Forms.NumericUpDown
        Me.Label44 = New System.Windows.Forms.Label
        Me.PictureBox9 = New System.Windows.Forms.PictureBox
        Me.ButtonOrderTest_Rakuten = New System.Windows.Forms.Button
        Me.ButtonCheckLogin_Rakuten = New System.Windows.Forms.Button
        Me.ButtonLookCart_Rakuten = New System.Windows.Forms.Button
        Me.Label45 = New System.Windows.Forms.Label
        Me.TextTestPage_Rakuten = New System.Windows.Forms.TextBox
        Me.ButtonBrowseTestPage_Rakuten = New System.Windows.Forms.Button
        Me.PictureOrderTest_RakutenBooks = New System.Windows.Forms.PictureBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.ButtonOrderTest_RakutenBooks = New System.Windows.Forms.Button
        Me.ButtonCheckLogin_RakutenBooks = New System.Windows.Forms.Button
        Me.ButtonLookCart_RakutenBooks = New System.Windows.Forms.Button
        Me.Label41 = New System.Windows.Forms.Label
        Me.TextTestPage_RakutenBooks = New System.Windows.Forms.TextBox
        Me.ButtonBrowseTestPage_RakutenBooks = New System.Windows.Forms.Button
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.TextRakutenFreeText = New System.Windows.Forms.TextBox
        Me.LabelRakutenPayment_3 = New System.Windows.Forms.Label
        Me.ComboRakutenPayment_3 = New System.Windows.Forms.ComboBox
        Me.LabelRakutenPayment_2 = New System.Windows.Forms.Label
        Me.ComboRakutenPayment_2 = New System.Windows.Forms.ComboBox
        Me.LabelRakutenPayment_1 = New System.Windows.Forms.Label
        Me.ComboRakutenPayment_1 = New System.Windows.Forms.ComboBox
        Me.LabelRakutenPayment_0 = New System.Windows.Forms.Label
        Me.ComboRakutenPayment_0 = New System.Windows.Forms.ComboBox
        Me.TextRakutenPW = New System.Windows.Forms.TextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.TextRakutenUserID = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.tpAMAZON = New System.Windows.Forms.TabPage
        Me.ButtonAccess_Amazon = New System.Windows.Forms.Button
        Me.PictureOrderTest_Amazon = New System.Windows.Forms.PictureBox
        Me.ButtonOrderTest_Amazon = New System.Windows.Forms.Button
        Me.Label14 = New System.Windows.Forms.Label
        Me.TextTestPage_Amazon = New System.Windows.Forms.TextBox
        Me.ButtonBrowseTestPage_Amazon = New System.Windows.Forms.Button
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.ComboMethod_Amazon = New System.Windows.Forms.ComboBox
        Me.label6 = New System.Windows.Forms.Label
        Me.ButtonLookCart_Amazon = New System.Windows.Forms.Button
        Me.ButtonCheckLogin_Amazon = New System.Windows.Forms.Button
        Me.label3 = New System.Windows.Forms.Label
        Me.label4 = New System.Windows.Forms.Label
        Me.UpDownTimeOut_Amazon = New System.Windows.Forms.NumericUpDown
        Me.TextAmazonPW = New System.Windows.Forms.TextBox
        Me.TextAmazonEMail = New System.Windows.Forms.TextBox
        Me.label9 = New System.Windows.Forms.Label
        Me.label10 = New System.Windows.Forms.Label
        Me.tpPLUGIN = New System.Windows.Forms.TabPage
        Me.ListPlugin = New System.Windows.Forms.ListBox
        Me.TpOTHER = New System.Windows.Forms.TabPage
        Me.PictureBox8 = New System.Windows.Forms.PictureBox
        Me.ButtonOrderTest_Askul = New System.Windows.Forms.Button
        Me.TextTestPage_Askul = New System.Windows.Forms.TextBox
        Me.ButtonBrowseTestPage_Askul = New System.Windows.Forms.Button
        Me.ButtonLookCart_Askul = New System.Windows.Forms.Button
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.ButtonOrderTest_Lohaco = New System.Windows.Forms.Button
        Me.TextTestPage_Lohaco = New System.Windows.Forms.TextBox
        Me.ButtonBrowseTestPage_Lohaco = New System.Windows.Forms.Button
        Me.ButtonLookCart_Lohaco = New System.Windows.Forms.Button
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.ButtonOrderTest_YahooShopping = New System.Windows.Forms.Button
        Me.TextTestPage_YahooShopping = New System.Windows.Forms.TextBox
        Me.ButtonBrowseTestPage_YahooShopping = New System.Windows.Forms.Button
        Me.ButtonLookCart_YahooShopping = New System.Windows.Forms.Button
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.ButtonOrderTest_Sofmap = New System.Windows.Forms.Button
        Me.TextTestPage_Sofmap = New System.Windows.Forms.TextBox
        Me.ButtonBrowseTestPage_Sofmap = New System.Windows.Forms.Button
        Me.ButtonLookCart_Sofmap = New System.Windows.Forms.Button
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.ButtonOrderTest_YodobashiCamera = New System.Windows.Forms.Button
        Me.TextTestPage_YodobashiCamera = New System.Windows.Forms.TextBox
        Me.ButtonBrowseTestPage_YodobashiCamera = New System.Windows.Forms.Button
        Me.ButtonLookCart_YodobashiCamera = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.ButtonOrderTest_BicCamera = New System.Windows.Forms.Button
        Me.TextTestPage_BicCamera = New System.Windows.Forms.TextBox
        Me.ButtonBrowseTestPage_BicCamera = New System.Windows.Forms.Button
        Me.ButtonLookCart_BicCamera = New System.Windows.Forms.Button
        Me.ImageListSite = New System.Windows.Forms.ImageList(Me.components)
        Me.TabS = New System.Windows.Forms.TabControl
        Me.TabPageOption = New System.Windows.Forms.TabPage
        Me.groupCommand = New System.Windows.Forms.GroupBox
        Me.PictureHelp_CommandLine = New System.Windows.Forms.PictureBox
        Me.ButtonSetPath = New System.Windows.Forms.Button
        Me.GroupTour = New System.Windows.Forms.GroupBox
        Me.RadioTourStyle_0 = New System.Windows.Forms.RadioButton
        Me.RadioTourStyle_1 = New System.Windows.Forms.RadioButton
        Me.RadioTourStyle_2 = New System.Windows.Forms.RadioButton
        Me.RadioTourStyle_3 = New System.Windows.Forms.RadioButton
        Me.RadioTourStyle_4 = New System.Windows.Forms.RadioButton
        Me.RadioTourStyle_5 = New System.Windows.Forms.RadioButton
        Me.CheckOnlyOnce = New System.Windows.Forms.CheckBox
        Me.CheckRetry = New System.Windows.Forms.CheckBox
        Me.GroupColor = New System.Windows.Forms.GroupBox
        Me.GridColor = New System.Windows.Forms.DataGridView
        Me.cENABLED = New System.Windows.Forms.DataGridViewImageColumn
        Me.cNORMAL = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cTIME = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cPRICE = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cBACK = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ButtonColorStandard = New System.Windows.Forms.Button
        Me.ButtonColorVivid = New System.Windows.Forms.Button
        Me.GroupIE = New System.Windows.Forms.GroupBox
        Me.ButtonUserAgentSample = New System.Windows.Forms.Button
        Me.ButtonUserAgentDefault = New System.Windows.Forms.Button
        Me.TextUserAgent = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.label5 = New System.Windows.Forms.Label
        Me.UpDownMaxConnections = New System.Windows.Forms.NumericUpDown
        Me.GroupOther = New System.Windows.Forms.GroupBox
        Me.ButtonSoundPathAuth = New System.Windows.Forms.Button
        Me.ButtonPlayAlarmAuth = New System.Windows.Forms.Button
        Me.Label16 = New System.Windows.Forms.Label
        Me.TextSoundAuth = New System.Windows.Forms.TextBox
        Me.ButtonSoundPathSuccess = New System.Windows.Forms.Button
        Me.ButtonPlayAlarmSuccess = New System.Windows.Forms.Button
        Me.Label13 = New System.Windows.Forms.Label
        Me.TextSoundSuccess = New System.Windows.Forms.TextBox
        Me.ButtonBrowser_1 = New System.Windows.Forms.Button
        Me.ButtonBrowser_5 = New System.Windows.Forms.Button
        Me.ButtonBrowser_4 = New System.Windows.Forms.Button
        Me.ButtonBrowser_3 = New System.Windows.Forms.Button
        Me.ButtonBrowser_2 = New System.Windows.Forms.Button
        Me.LabelAlarm = New System.Windows.Forms.Label
        Me.LabelBrowser = New System.Windows.Forms.Label
        Me.TextSoundNotify = New System.Windows.Forms.TextBox
        Me.TextBrowser = New System.Windows.Forms.TextBox
        Me.ButtonBrowser_0 = New System.Windows.Forms.Button
        Me.ButtonPlayAlarmNotify = New System.Windows.Forms.Button
        Me.ButtonSoundPathNotify = New System.Windows.Forms.Button
        Me.ButtonBrowserLaunch = New System.Windows.Forms.Button
        Me.ButtonBrowserPath = New System.Windows.Forms.Button
        Me.ButtonOK_0 = New System.Windows.Forms.Button
        Me.ButtonCancel_0 = New System.Windows.Forms.Button
        Me.ButtonApply_0 = New System.Windows.Forms.Button
        Me.PictureSideBarOption = New System.Windows.Forms.PictureBox
        Me.TabPageNetwork = New System.Windows.Forms.TabPage
        Me.CheckPassLogin = New System.Windows.Forms.CheckBox
        Me.GroupMail = New System.Windows.Forms.GroupBox
        Me.ButtonTemplateGMail = New System.Windows.Forms.Button
        Me.Label12 = New System.Windows.Forms.Label
        Me.ButtonTemplateYahoo = New System.Windows.Forms.Button
        Me.CheckMailIsText = New System.Windows.Forms.CheckBox
        Me.labelMailPort = New System.Windows.Forms.Label
        Me.TextMailPort = New System.Windows.Forms.TextBox
        Me.labelMailTimeOut = New System.Windows.Forms.Label
        Me.UpDownMailTimeOut = New System.Windows.Forms.NumericUpDown
        Me.PictureHelp_SendMail = New System.Windows.Forms.PictureBox
        Me.ButtonTestSendMail = New System.Windows.Forms.Button
        Me.CheckReportMail = New System.Windows.Forms.CheckBox
        Me.GroupAuth = New System.Windows.Forms.GroupBox
        Me.CheckUseSSL = New System.Windows.Forms.CheckBox
        Me.ComboAuth = New System.Windows.Forms.ComboBox
        Me.LabelAuthAccount = New System.Windows.Forms.Label
        Me.TextAuthAccount = New System.Windows.Forms.TextBox
        Me.LabelAuthPassword = New System.Windows.Forms.Label
        Me.TextAuthPassword = New System.Windows.Forms.TextBox
        Me.TextMailFrAddress = New System.Windows.Forms.TextBox
        Me.LabelMailFrAddress = New System.Windows.Forms.Label
        Me.TextMailToAddress = New System.Windows.Forms.TextBox
        Me.LabelMailToAddress = New System.Windows.Forms.Label
        Me.TextMailSMTP = New System.Windows.Forms.TextBox
        Me.LabelMailSMTP = New System.Windows.Forms.Label
        Me.GroupProxyUse = New System.Windows.Forms.GroupBox
        Me.PictureHelp_ProxyServer = New System.Windows.Forms.PictureBox
        Me.LabelProxyComment = New System.Windows.Forms.Label
        Me.ButtonGetProxyIE = New System.Windows.Forms.Button
        Me.ButtonGoProxySearch = New System.Windows.Forms.Button
        Me.LabelWarning = New System.Windows.Forms.Label
        Me.TextProxyPort = New System.Windows.Forms.TextBox
        Me.LabelProxyPort = New System.Windows.Forms.Label
        Me.TextProxyAdrs = New System.Windows.Forms.TextBox
        Me.LabelProxyAdrs = New System.Windows.Forms.Label
        Me.CheckProxyUse = New System.Windows.Forms.CheckBox
        Me.ButtonCancel_1 = New System.Windows.Forms.Button
        Me.PictureSideBarNetwork = New System.Windows.Forms.PictureBox
        Me.ImageListTab = New System.Windows.Forms.ImageList(Me.components)
        Me.TimerCheckOption = New System.Windows.Forms.Timer(Me.components)
        Me.LabelTest = New System.Windows.Forms.Label
        Me.ColorDialogGrid = New System.Windows.Forms.ColorDialog
        Me.DialogBrowser = New System.Windows.Forms.OpenFileDialog
        Me.ToolTipOption = New System.Windows.Forms.ToolTip(Me.components)
        Me.SplitContainerOption = New System.Windows.Forms.SplitContainer
        Me.WebTest = New ExControl.ExWebBrowser
        Me.CheckAmazonExt = New System.Windows.Forms.CheckBox
        CType(Me.UpDownCondPrice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpDownTimes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpDownQuant, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupContextMenu.SuspendLayout()
        CType(Me.PictureHelp_ContextMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageTask.SuspendLayout()
        CType(Me.PictureHelp_AddTask, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupPeriod.SuspendLayout()
        Me.MenuPeriod.SuspendLayout()
        Me.GroupCond.SuspendLayout()
        CType(Me.PictureSideBarTaskAdd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupAction.SuspendLayout()
        CType(Me.PictureToSetBrowser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureToSetAlarm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureToSetAccount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureToSetMail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupChoice.SuspendLayout()
        Me.GroupQuant.SuspendLayout()
        Me.GroupInterval.SuspendLayout()
        CType(Me.PictureSite, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageAccount.SuspendLayout()
        CType(Me.PictureSideBarAccount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabSite.SuspendLayout()
        Me.tpSEVEN.SuspendLayout()
        CType(Me.UpDownTimeOut_Seven, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureOrderTest_Seven, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpRAKUTEN.SuspendLayout()
        CType(Me.PictureOrderTest_RakutenBic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureOrderTest_Rakuten, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpDownTimeOut_Rakuten, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureOrderTest_RakutenBooks, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpAMAZON.SuspendLayout()
        CType(Me.PictureOrderTest_Amazon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpDownTimeOut_Amazon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpPLUGIN.SuspendLayout()
        Me.TpOTHER.SuspendLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabS.SuspendLayout()
        Me.TabPageOption.SuspendLayout()
        Me.groupCommand.SuspendLayout()
        CType(Me.PictureHelp_CommandLine, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupTour.SuspendLayout()
        Me.GroupColor.SuspendLayout()
        CType(Me.GridColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupIE.SuspendLayout()
        CType(Me.UpDownMaxConnections, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupOther.SuspendLayout()
        CType(Me.PictureSideBarOption, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageNetwork.SuspendLayout()
        Me.GroupMail.SuspendLayout()
        CType(Me.UpDownMailTimeOut, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureHelp_SendMail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupAuth.SuspendLayout()
        Me.GroupProxyUse.SuspendLayout()
        CType(Me.PictureHelp_ProxyServer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureSideBarNetwork, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerOption, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerOption.Panel1.SuspendLayout()
        Me.SplitContainerOption.Panel2.SuspendLayout()
        Me.SplitContainerOption.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabelTimes
        '
        Me.LabelTimes.AutoSize = True
        Me.LabelTimes.Location = New System.Drawing.Point(240, 21)
        Me.LabelTimes.Name = "LabelTimes"
        Me.LabelTimes.Size = New System.Drawing.Size(17, 12)
        Me.LabelTimes.TabIndex = 4
        Me.LabelTimes.Text = "回"
        Me.ToolTipOption.SetToolTip(Me.LabelTimes, "注文を実行する回数を設定します。")
        '
        'LabelCurrencyMark
        '
        Me.LabelCurrencyMark.AutoSize = True
        Me.LabelCurrencyMark.Location = New System.Drawing.Point(160, 21)
        Me.LabelCurrencyMark.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelCurrencyMark.Name = "LabelCurrencyMark"
        Me.LabelCurrencyMark.Size = New System.Drawing.Size(11, 12)
        Me.LabelCurrencyMark.TabIndex = 1
        Me.LabelCurrencyMark.Text = "\"
        '
        'UpDownCondPrice
        '
        Me.UpDownCondPrice.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.UpDownCondPrice.Location = New System.Drawing.Point(174, 19)
        Me.UpDownCondPrice.Maximum = New Decimal(New Integer() {100000000, 0, 0, 0})
        Me.UpDownCondPrice.Name = "UpDownCondPrice"
        Me.UpDownCondPrice.Size = New System.Drawing.Size(129, 19)
        Me.UpDownCondPrice.TabIndex = 2
        Me.UpDownCondPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.UpDownCondPrice.ThousandsSeparator = True
        '
        'RadioCond_1
        '
        Me.RadioCond_1.AutoSize = True
        Me.RadioCond_1.Location = New System.Drawing.Point(174, 41)
        Me.RadioCond_1.Name = "RadioCond_1"
        Me.RadioCond_1.Size = New System.Drawing.Size(87, 16)
        Me.RadioCond_1.TabIndex = 4
        Me.RadioCond_1.TabStop = True
        Me.RadioCond_1.Text = "価格不問(&R)"
        Me.ToolTipOption.SetToolTip(Me.RadioCond_1, "値段にかかわらず、入荷次第条件が成立します。")
        Me.RadioCond_1.UseVisualStyleBackColor = True
        '
        'RadioCond_0
        '
        Me.RadioCond_0.AutoSize = True
        Me.RadioCond_0.Location = New System.Drawing.Point(23, 19)
        Me.RadioCond_0.Name = "RadioCond_0"
        Me.RadioCond_0.Size = New System.Drawing.Size(111, 16)
        Me.RadioCond_0.TabIndex = 0
        Me.RadioCond_0.TabStop = True
        Me.RadioCond_0.Text = "指定価格以下(&U)"
        Me.ToolTipOption.SetToolTip(Me.RadioCond_0, "右のテキストボックスで設定した価格以下（同値含む）になった場合に条件が成立します。")
        Me.RadioCond_0.UseVisualStyleBackColor = True
        '
        'ButtonShrink
        '
        Me.ButtonShrink.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonShrink.Location = New System.Drawing.Point(25, 559)
        Me.ButtonShrink.Name = "ButtonShrink"
        Me.ButtonShrink.Size = New System.Drawing.Size(121, 23)
        Me.ButtonShrink.TabIndex = 0
        Me.ButtonShrink.Text = "ウィンドウを戻す"
        Me.ToolTipOption.SetToolTip(Me.ButtonShrink, "動作確認用に拡大したウィンドウを元のサイズに戻します。")
        Me.ButtonShrink.UseVisualStyleBackColor = True
        Me.ButtonShrink.Visible = False
        '
        'ButtonOK_2
        '
        Me.ButtonOK_2.Location = New System.Drawing.Point(247, 559)
        Me.ButtonOK_2.Name = "ButtonOK_2"
        Me.ButtonOK_2.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK_2.TabIndex = 2
        Me.ButtonOK_2.Text = "OK"
        Me.ToolTipOption.SetToolTip(Me.ButtonOK_2, "設定を終了したら押してください。")
        Me.ButtonOK_2.UseVisualStyleBackColor = True
        '
        'ButtonCancel_2
        '
        Me.ButtonCancel_2.Location = New System.Drawing.Point(328, 559)
        Me.ButtonCancel_2.Name = "ButtonCancel_2"
        Me.ButtonCancel_2.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel_2.TabIndex = 3
        Me.ButtonCancel_2.Text = "キャンセル"
        Me.ToolTipOption.SetToolTip(Me.ButtonCancel_2, "設定を破棄してウィンドウを閉じます。")
        Me.ButtonCancel_2.UseVisualStyleBackColor = True
        '
        'ButtonApply_2
        '
        Me.ButtonApply_2.Location = New System.Drawing.Point(409, 559)
        Me.ButtonApply_2.Name = "ButtonApply_2"
        Me.ButtonApply_2.Size = New System.Drawing.Size(75, 23)
        Me.ButtonApply_2.TabIndex = 4
        Me.ButtonApply_2.Text = "適用"
        Me.ToolTipOption.SetToolTip(Me.ButtonApply_2, "この場で設定の変更を適用します。")
        Me.ButtonApply_2.UseVisualStyleBackColor = True
        '
        'LabelTotal
        '
        Me.LabelTotal.Location = New System.Drawing.Point(240, 18)
        Me.LabelTotal.Name = "LabelTotal"
        Me.LabelTotal.Size = New System.Drawing.Size(63, 19)
        Me.LabelTotal.TabIndex = 0
        Me.LabelTotal.Text = "= 1"
        Me.LabelTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTipOption.SetToolTip(Me.LabelTotal, "個数×回数の合計数です。最終的に注文される個数に注意して下さい。")
        '
        'UpDownTimes
        '
        Me.UpDownTimes.Enabled = False
        Me.UpDownTimes.Location = New System.Drawing.Point(151, 19)
        Me.UpDownTimes.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.UpDownTimes.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UpDownTimes.Name = "UpDownTimes"
        Me.UpDownTimes.Size = New System.Drawing.Size(83, 19)
        Me.UpDownTimes.TabIndex = 2
        Me.UpDownTimes.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.UpDownTimes.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ButtonToSetBrowser
        '
        Me.ButtonToSetBrowser.Location = New System.Drawing.Point(366, 17)
        Me.ButtonToSetBrowser.Margin = New System.Windows.Forms.Padding(1)
        Me.ButtonToSetBrowser.Name = "ButtonToSetBrowser"
        Me.ButtonToSetBrowser.Size = New System.Drawing.Size(85, 23)
        Me.ButtonToSetBrowser.TabIndex = 1
        Me.ButtonToSetBrowser.Text = "ブラウザ設定"
        Me.ToolTipOption.SetToolTip(Me.ButtonToSetBrowser, "メッセージ表示を選択する場合に、標準のブラウザ以外で開きたい場合は外部ブラウザの実行ファイルを指定して下さい。")
        Me.ButtonToSetBrowser.UseVisualStyleBackColor = True
        '
        'ButtonToSetMail
        '
        Me.ButtonToSetMail.Location = New System.Drawing.Point(366, 42)
        Me.ButtonToSetMail.Margin = New System.Windows.Forms.Padding(1)
        Me.ButtonToSetMail.Name = "ButtonToSetMail"
        Me.ButtonToSetMail.Size = New System.Drawing.Size(85, 23)
        Me.ButtonToSetMail.TabIndex = 3
        Me.ButtonToSetMail.Text = "メール設定"
        Me.ToolTipOption.SetToolTip(Me.ButtonToSetMail, "メール送信を選択する場合は、必ずメール設定も行ってください。")
        Me.ButtonToSetMail.UseVisualStyleBackColor = True
        '
        'LabelChoice
        '
        Me.LabelChoice.AutoSize = True
        Me.LabelChoice.Location = New System.Drawing.Point(84, 15)
        Me.LabelChoice.Name = "LabelChoice"
        Me.LabelChoice.Size = New System.Drawing.Size(53, 60)
        Me.LabelChoice.TabIndex = 1
        Me.LabelChoice.Text = "--------" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "as" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "asa" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "sa" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "sa"
        Me.LabelChoice.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolTipOption.SetToolTip(Me.LabelChoice, "選択オプションがある場合は、ここに選択番号が表示されます。まだ設定していない場合は、右の設定ボタンを押して設定して下さい。")
        '
        'ButtonApply_1
        '
        Me.ButtonApply_1.Location = New System.Drawing.Point(409, 559)
        Me.ButtonApply_1.Name = "ButtonApply_1"
        Me.ButtonApply_1.Size = New System.Drawing.Size(75, 23)
        Me.ButtonApply_1.TabIndex = 6
        Me.ButtonApply_1.Text = "適用"
        Me.ToolTipOption.SetToolTip(Me.ButtonApply_1, "この場で設定の変更を適用します。")
        Me.ButtonApply_1.UseVisualStyleBackColor = True
        '
        'ButtonOK_1
        '
        Me.ButtonOK_1.Location = New System.Drawing.Point(247, 559)
        Me.ButtonOK_1.Name = "ButtonOK_1"
        Me.ButtonOK_1.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK_1.TabIndex = 4
        Me.ButtonOK_1.Text = "OK"
        Me.ToolTipOption.SetToolTip(Me.ButtonOK_1, "設定を終了したら押してください。")
        Me.ButtonOK_1.UseVisualStyleBackColor = True
        '
        'ButtonToSetAccount
        '
        Me.ButtonToSetAccount.Location = New System.Drawing.Point(366, 67)
        Me.ButtonToSetAccount.Margin = New System.Windows.Forms.Padding(1)
        Me.ButtonToSetAccount.Name = "ButtonToSetAccount"
        Me.ButtonToSetAccount.Size = New System.Drawing.Size(85, 23)
        Me.ButtonToSetAccount.TabIndex = 5
        Me.ButtonToSetAccount.Text = "アカウント設定"
        Me.ToolTipOption.SetToolTip(Me.ButtonToSetAccount, "全自動注文を選択する場合は、必ずアカウント設定も行ってください。")
        Me.ButtonToSetAccount.UseVisualStyleBackColor = True
        '
        'UpDownQuant
        '
        Me.UpDownQuant.Enabled = False
        Me.UpDownQuant.Location = New System.Drawing.Point(25, 19)
        Me.UpDownQuant.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.UpDownQuant.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UpDownQuant.Name = "UpDownQuant"
        Me.UpDownQuant.Size = New System.Drawing.Size(83, 19)
        Me.UpDownQuant.TabIndex = 0
        Me.UpDownQuant.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.UpDownQuant.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'LabelQuant
        '
        Me.LabelQuant.AutoSize = True
        Me.LabelQuant.Location = New System.Drawing.Point(115, 21)
        Me.LabelQuant.Name = "LabelQuant"
        Me.LabelQuant.Size = New System.Drawing.Size(29, 12)
        Me.LabelQuant.TabIndex = 1
        Me.LabelQuant.Text = "個×"
        Me.ToolTipOption.SetToolTip(Me.LabelQuant, "1回の注文で購入する個数を設定します。")
        '
        'LabelTimeSale
        '
        Me.LabelTimeSale.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelTimeSale.Location = New System.Drawing.Point(173, 158)
        Me.LabelTimeSale.Margin = New System.Windows.Forms.Padding(3)
        Me.LabelTimeSale.Name = "LabelTimeSale"
        Me.LabelTimeSale.Size = New System.Drawing.Size(311, 15)
        Me.LabelTimeSale.TabIndex = 17
        Me.LabelTimeSale.Text = "販売時間"
        Me.LabelTimeSale.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTipOption.SetToolTip(Me.LabelTimeSale, "販売期間です。この時間外は注文できません。")
        '
        'ButtonToSetAlarm
        '
        Me.ButtonToSetAlarm.Location = New System.Drawing.Point(366, 92)
        Me.ButtonToSetAlarm.Margin = New System.Windows.Forms.Padding(1)
        Me.ButtonToSetAlarm.Name = "ButtonToSetAlarm"
        Me.ButtonToSetAlarm.Size = New System.Drawing.Size(85, 23)
        Me.ButtonToSetAlarm.TabIndex = 7
        Me.ButtonToSetAlarm.Text = "アラーム設定"
        Me.ToolTipOption.SetToolTip(Me.ButtonToSetAlarm, "アラームを鳴らす選択をした場合は、サウンドファイルも選択してください。")
        Me.ButtonToSetAlarm.UseVisualStyleBackColor = True
        '
        'ImageListHold
        '
        Me.ImageListHold.ImageStream = CType(resources.GetObject("ImageListHold.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListHold.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListHold.Images.SetKeyName(0, "ENABLE")
        Me.ImageListHold.Images.SetKeyName(1, "DISABLE")
        '
        'LabelTitle
        '
        Me.LabelTitle.BackColor = System.Drawing.SystemColors.Window
        Me.LabelTitle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LabelTitle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelTitle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelTitle.Location = New System.Drawing.Point(6, 27)
        Me.LabelTitle.Name = "LabelTitle"
        Me.LabelTitle.Padding = New System.Windows.Forms.Padding(3)
        Me.LabelTitle.Size = New System.Drawing.Size(476, 63)
        Me.LabelTitle.TabIndex = 20
        Me.LabelTitle.Text = "商品名"
        Me.ToolTipOption.SetToolTip(Me.LabelTitle, "商品名です。")
        '
        'GroupContextMenu
        '
        Me.GroupContextMenu.Controls.Add(Me.PictureHelp_ContextMenu)
        Me.GroupContextMenu.Controls.Add(Me.CheckContextMenu)
        Me.GroupContextMenu.Location = New System.Drawing.Point(25, 344)
        Me.GroupContextMenu.Name = "GroupContextMenu"
        Me.GroupContextMenu.Size = New System.Drawing.Size(457, 63)
        Me.GroupContextMenu.TabIndex = 1
        Me.GroupContextMenu.TabStop = False
        Me.GroupContextMenu.Text = "インターネットエクスプローラーの右クリックメニュー"
        Me.ToolTipOption.SetToolTip(Me.GroupContextMenu, "IEのコンテキストメニュー(ホームページ上で右クリックした時に表示されるメニュー)にショップディンドンで開" & _
                "くコマンドを追加・解除できます。")
        '
        'PictureHelp_ContextMenu
        '
        Me.PictureHelp_ContextMenu.Cursor = System.Windows.Forms.Cursors.Help
        Me.PictureHelp_ContextMenu.Image = CType(resources.GetObject("PictureHelp_ContextMenu.Image"), System.Drawing.Image)
        Me.PictureHelp_ContextMenu.Location = New System.Drawing.Point(106, 18)
        Me.PictureHelp_ContextMenu.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureHelp_ContextMenu.Name = "PictureHelp_ContextMenu"
        Me.PictureHelp_ContextMenu.Size = New System.Drawing.Size(16, 16)
        Me.PictureHelp_ContextMenu.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureHelp_ContextMenu.TabIndex = 34
        Me.PictureHelp_ContextMenu.TabStop = False
        Me.ToolTipOption.SetToolTip(Me.PictureHelp_ContextMenu, "プロキシサーバーについて詳しい解説を表示します。")
        '
        'CheckContextMenu
        '
        Me.CheckContextMenu.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckContextMenu.AutoSize = True
        Me.CheckContextMenu.Image = CType(resources.GetObject("CheckContextMenu.Image"), System.Drawing.Image)
        Me.CheckContextMenu.Location = New System.Drawing.Point(125, 18)
        Me.CheckContextMenu.Name = "CheckContextMenu"
        Me.CheckContextMenu.Size = New System.Drawing.Size(326, 34)
        Me.CheckContextMenu.TabIndex = 0
        Me.CheckContextMenu.UseVisualStyleBackColor = True
        '
        'TabPageTask
        '
        Me.TabPageTask.Controls.Add(Me.PictureHelp_AddTask)
        Me.TabPageTask.Controls.Add(Me.GroupPeriod)
        Me.TabPageTask.Controls.Add(Me.GroupCond)
        Me.TabPageTask.Controls.Add(Me.LinkLabelUrl)
        Me.TabPageTask.Controls.Add(Me.LabelTitle)
        Me.TabPageTask.Controls.Add(Me.CheckReserve)
        Me.TabPageTask.Controls.Add(Me.ButtonBrowseView)
        Me.TabPageTask.Controls.Add(Me.LabelTimeSale)
        Me.TabPageTask.Controls.Add(Me.PictureSideBarTaskAdd)
        Me.TabPageTask.Controls.Add(Me.ButtonRegist)
        Me.TabPageTask.Controls.Add(Me.ButtonRemove)
        Me.TabPageTask.Controls.Add(Me.ButtonRegistCancel)
        Me.TabPageTask.Controls.Add(Me.GroupAction)
        Me.TabPageTask.Controls.Add(Me.GroupChoice)
        Me.TabPageTask.Controls.Add(Me.GroupQuant)
        Me.TabPageTask.Controls.Add(Me.GroupInterval)
        Me.TabPageTask.Controls.Add(Me.LabelPriceAmazon)
        Me.TabPageTask.Controls.Add(Me.LabelAvailability)
        Me.TabPageTask.Controls.Add(Me.ButtonBrowse)
        Me.TabPageTask.Controls.Add(Me.LabelSite)
        Me.TabPageTask.Controls.Add(Me.PictureSite)
        Me.TabPageTask.ImageKey = "TASK_ADD"
        Me.TabPageTask.Location = New System.Drawing.Point(4, 26)
        Me.TabPageTask.Name = "TabPageTask"
        Me.TabPageTask.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageTask.Size = New System.Drawing.Size(490, 588)
        Me.TabPageTask.TabIndex = 0
        Me.TabPageTask.Text = "タスク登録"
        Me.TabPageTask.ToolTipText = "監視する商品を登録します。"
        Me.TabPageTask.UseVisualStyleBackColor = True
        '
        'PictureHelp_AddTask
        '
        Me.PictureHelp_AddTask.Cursor = System.Windows.Forms.Cursors.Help
        Me.PictureHelp_AddTask.Image = CType(resources.GetObject("PictureHelp_AddTask.Image"), System.Drawing.Image)
        Me.PictureHelp_AddTask.Location = New System.Drawing.Point(174, 302)
        Me.PictureHelp_AddTask.Name = "PictureHelp_AddTask"
        Me.PictureHelp_AddTask.Size = New System.Drawing.Size(16, 16)
        Me.PictureHelp_AddTask.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureHelp_AddTask.TabIndex = 41
        Me.PictureHelp_AddTask.TabStop = False
        Me.ToolTipOption.SetToolTip(Me.PictureHelp_AddTask, "分からないことは公式サイトで確認しましょう。")
        '
        'GroupPeriod
        '
        Me.GroupPeriod.Controls.Add(Me.LabelPeriod)
        Me.GroupPeriod.Controls.Add(Me.CheckUsePeriod)
        Me.GroupPeriod.Controls.Add(Me.DtPickerFinal)
        Me.GroupPeriod.Controls.Add(Me.DtPickerStart)
        Me.GroupPeriod.Location = New System.Drawing.Point(26, 321)
        Me.GroupPeriod.Name = "GroupPeriod"
        Me.GroupPeriod.Size = New System.Drawing.Size(164, 102)
        Me.GroupPeriod.TabIndex = 4
        Me.GroupPeriod.TabStop = False
        Me.GroupPeriod.Text = "監視期間"
        Me.ToolTipOption.SetToolTip(Me.GroupPeriod, "監視する期間を設定します。通常設定する必要はありません。下手に設定すると、せっかくの入荷を逃す可能性もあります。")
        '
        'LabelPeriod
        '
        Me.LabelPeriod.AutoSize = True
        Me.LabelPeriod.Location = New System.Drawing.Point(144, 53)
        Me.LabelPeriod.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelPeriod.Name = "LabelPeriod"
        Me.LabelPeriod.Size = New System.Drawing.Size(17, 12)
        Me.LabelPeriod.TabIndex = 10
        Me.LabelPeriod.Text = "～"
        '
        'CheckUsePeriod
        '
        Me.CheckUsePeriod.Image = CType(resources.GetObject("CheckUsePeriod.Image"), System.Drawing.Image)
        Me.CheckUsePeriod.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CheckUsePeriod.Location = New System.Drawing.Point(13, 19)
        Me.CheckUsePeriod.Margin = New System.Windows.Forms.Padding(0)
        Me.CheckUsePeriod.Name = "CheckUsePeriod"
        Me.CheckUsePeriod.Size = New System.Drawing.Size(122, 26)
        Me.CheckUsePeriod.TabIndex = 0
        Me.CheckUsePeriod.Text = "期間指定する"
        Me.CheckUsePeriod.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTipOption.SetToolTip(Me.CheckUsePeriod, "チェックすると、設定した期間内のみ監視・自動注文を行います。")
        Me.CheckUsePeriod.UseVisualStyleBackColor = True
        '
        'DtPickerFinal
        '
        Me.DtPickerFinal.ContextMenuStrip = Me.MenuPeriod
        Me.DtPickerFinal.CustomFormat = "yyyy/M/d HH:mm"
        Me.DtPickerFinal.Enabled = False
        Me.DtPickerFinal.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtPickerFinal.Location = New System.Drawing.Point(23, 73)
        Me.DtPickerFinal.MaxDate = New Date(2100, 12, 31, 0, 0, 0, 0)
        Me.DtPickerFinal.Name = "DtPickerFinal"
        Me.DtPickerFinal.Size = New System.Drawing.Size(135, 19)
        Me.DtPickerFinal.TabIndex = 2
        '
        'MenuPeriod
        '
        Me.MenuPeriod.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsMenuMinute3, Me.TsMenuMinute10, Me.TsMenuHour1, Me.TsMenuHour3, Me.TsMenuHour24, Me.TsMenuDay3, Me.TsMenuWeek1, Me.ToolStripSeparator1, Me.TsMenuMax})
        Me.MenuPeriod.Name = "MenuPeriod"
        Me.MenuPeriod.Size = New System.Drawing.Size(137, 186)
        '
        'TsMenuMinute3
        '
        Me.TsMenuMinute3.Name = "TsMenuMinute3"
        Me.TsMenuMinute3.Size = New System.Drawing.Size(136, 22)
        Me.TsMenuMinute3.Text = "３分後"
        '
        'TsMenuMinute10
        '
        Me.TsMenuMinute10.Name = "TsMenuMinute10"
        Me.TsMenuMinute10.Size = New System.Drawing.Size(136, 22)
        Me.TsMenuMinute10.Text = "１０分後"
        '
        'TsMenuHour1
        '
        Me.TsMenuHour1.Name = "TsMenuHour1"
        Me.TsMenuHour1.Size = New System.Drawing.Size(136, 22)
        Me.TsMenuHour1.Text = "１時間後"
        '
        'TsMenuHour3
        '
        Me.TsMenuHour3.Name = "TsMenuHour3"
        Me.TsMenuHour3.Size = New System.Drawing.Size(136, 22)
        Me.TsMenuHour3.Text = "３時間後"
        '
        'TsMenuHour24
        '
        Me.TsMenuHour24.Name = "TsMenuHour24"
        Me.TsMenuHour24.Size = New System.Drawing.Size(136, 22)
        Me.TsMenuHour24.Text = "２４時間後"
        '
        'TsMenuDay3
        '
        Me.TsMenuDay3.Name = "TsMenuDay3"
        Me.TsMenuDay3.Size = New System.Drawing.Size(136, 22)
        Me.TsMenuDay3.Text = "３日後"
        '
        'TsMenuWeek1
        '
        Me.TsMenuWeek1.Name = "TsMenuWeek1"
        Me.TsMenuWeek1.Size = New System.Drawing.Size(136, 22)
        Me.TsMenuWeek1.Text = "１週間後"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(133, 6)
        '
        'TsMenuMax
        '
        Me.TsMenuMax.Name = "TsMenuMax"
        Me.TsMenuMax.Size = New System.Drawing.Size(136, 22)
        Me.TsMenuMax.Text = "最長期間"
        '
        'DtPickerStart
        '
        Me.DtPickerStart.CustomFormat = "yyyy/M/d HH:mm"
        Me.DtPickerStart.Enabled = False
        Me.DtPickerStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtPickerStart.Location = New System.Drawing.Point(6, 48)
        Me.DtPickerStart.MaxDate = New Date(2100, 12, 31, 0, 0, 0, 0)
        Me.DtPickerStart.Name = "DtPickerStart"
        Me.DtPickerStart.Size = New System.Drawing.Size(135, 19)
        Me.DtPickerStart.TabIndex = 1
        '
        'GroupCond
        '
        Me.GroupCond.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupCond.Controls.Add(Me.RadioCond_2)
        Me.GroupCond.Controls.Add(Me.LabelCurrencyMark)
        Me.GroupCond.Controls.Add(Me.UpDownCondPrice)
        Me.GroupCond.Controls.Add(Me.RadioCond_1)
        Me.GroupCond.Controls.Add(Me.RadioCond_0)
        Me.GroupCond.Location = New System.Drawing.Point(173, 179)
        Me.GroupCond.Name = "GroupCond"
        Me.GroupCond.Size = New System.Drawing.Size(309, 63)
        Me.GroupCond.TabIndex = 2
        Me.GroupCond.TabStop = False
        Me.GroupCond.Text = "成立条件"
        Me.ToolTipOption.SetToolTip(Me.GroupCond, "条件を設定します。条件が成立すると、指定したアクションに従って通知を行います。")
        '
        'RadioCond_2
        '
        Me.RadioCond_2.AutoSize = True
        Me.RadioCond_2.Location = New System.Drawing.Point(23, 41)
        Me.RadioCond_2.Name = "RadioCond_2"
        Me.RadioCond_2.Size = New System.Drawing.Size(111, 16)
        Me.RadioCond_2.TabIndex = 3
        Me.RadioCond_2.TabStop = True
        Me.RadioCond_2.Text = "指定価格以上(&O)"
        Me.ToolTipOption.SetToolTip(Me.RadioCond_2, "右のテキストボックスで設定した価格以上（同値含む）になった場合に条件が成立します。")
        Me.RadioCond_2.UseVisualStyleBackColor = True
        '
        'LinkLabelUrl
        '
        Me.LinkLabelUrl.Location = New System.Drawing.Point(103, 98)
        Me.LinkLabelUrl.Name = "LinkLabelUrl"
        Me.LinkLabelUrl.Size = New System.Drawing.Size(379, 15)
        Me.LinkLabelUrl.TabIndex = 1
        Me.LinkLabelUrl.TabStop = True
        Me.LinkLabelUrl.Text = "http://--"
        '
        'CheckReserve
        '
        Me.CheckReserve.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckReserve.ImageIndex = 0
        Me.CheckReserve.ImageList = Me.ImageListHold
        Me.CheckReserve.Location = New System.Drawing.Point(25, 558)
        Me.CheckReserve.Name = "CheckReserve"
        Me.CheckReserve.Padding = New System.Windows.Forms.Padding(1)
        Me.CheckReserve.Size = New System.Drawing.Size(24, 24)
        Me.CheckReserve.TabIndex = 7
        Me.ToolTipOption.SetToolTip(Me.CheckReserve, "このボタンを押しておくと、一時的に巡回しないようにできます。")
        Me.CheckReserve.UseVisualStyleBackColor = True
        '
        'ButtonBrowseView
        '
        Me.ButtonBrowseView.AutoSize = True
        Me.ButtonBrowseView.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonBrowseView.Image = CType(resources.GetObject("ButtonBrowseView.Image"), System.Drawing.Image)
        Me.ButtonBrowseView.Location = New System.Drawing.Point(55, 558)
        Me.ButtonBrowseView.Name = "ButtonBrowseView"
        Me.ButtonBrowseView.Padding = New System.Windows.Forms.Padding(1)
        Me.ButtonBrowseView.Size = New System.Drawing.Size(24, 24)
        Me.ButtonBrowseView.TabIndex = 8
        Me.ToolTipOption.SetToolTip(Me.ButtonBrowseView, "内蔵ブラウザで商品情報を表示します。")
        Me.ButtonBrowseView.UseVisualStyleBackColor = True
        '
        'PictureSideBarTaskAdd
        '
        Me.PictureSideBarTaskAdd.BackColor = System.Drawing.Color.Olive
        Me.PictureSideBarTaskAdd.Image = CType(resources.GetObject("PictureSideBarTaskAdd.Image"), System.Drawing.Image)
        Me.PictureSideBarTaskAdd.Location = New System.Drawing.Point(4, 91)
        Me.PictureSideBarTaskAdd.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureSideBarTaskAdd.Name = "PictureSideBarTaskAdd"
        Me.PictureSideBarTaskAdd.Size = New System.Drawing.Size(16, 462)
        Me.PictureSideBarTaskAdd.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureSideBarTaskAdd.TabIndex = 16
        Me.PictureSideBarTaskAdd.TabStop = False
        '
        'ButtonRegist
        '
        Me.ButtonRegist.Location = New System.Drawing.Point(247, 559)
        Me.ButtonRegist.Name = "ButtonRegist"
        Me.ButtonRegist.Size = New System.Drawing.Size(75, 23)
        Me.ButtonRegist.TabIndex = 9
        Me.ButtonRegist.Text = "登録"
        Me.ToolTipOption.SetToolTip(Me.ButtonRegist, "この商品をタスクに登録します。")
        Me.ButtonRegist.UseVisualStyleBackColor = True
        '
        'ButtonRemove
        '
        Me.ButtonRemove.Location = New System.Drawing.Point(328, 559)
        Me.ButtonRemove.Name = "ButtonRemove"
        Me.ButtonRemove.Size = New System.Drawing.Size(75, 23)
        Me.ButtonRemove.TabIndex = 10
        Me.ButtonRemove.Text = "削除"
        Me.ToolTipOption.SetToolTip(Me.ButtonRemove, "この商品をタスクから削除します。")
        Me.ButtonRemove.UseVisualStyleBackColor = True
        '
        'ButtonRegistCancel
        '
        Me.ButtonRegistCancel.Location = New System.Drawing.Point(409, 559)
        Me.ButtonRegistCancel.Name = "ButtonRegistCancel"
        Me.ButtonRegistCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonRegistCancel.TabIndex = 11
        Me.ButtonRegistCancel.Text = "キャンセル"
        Me.ToolTipOption.SetToolTip(Me.ButtonRegistCancel, "商品登録を辞めます。")
        Me.ButtonRegistCancel.UseVisualStyleBackColor = True
        '
        'GroupAction
        '
        Me.GroupAction.Controls.Add(Me.PictureToSetBrowser)
        Me.GroupAction.Controls.Add(Me.PictureToSetAlarm)
        Me.GroupAction.Controls.Add(Me.PictureToSetAccount)
        Me.GroupAction.Controls.Add(Me.PictureToSetMail)
        Me.GroupAction.Controls.Add(Me.ButtonToSetBrowser)
        Me.GroupAction.Controls.Add(Me.ButtonToSetMail)
        Me.GroupAction.Controls.Add(Me.ButtonToSetAccount)
        Me.GroupAction.Controls.Add(Me.ButtonToSetAlarm)
        Me.GroupAction.Controls.Add(Me.RadioAction_0)
        Me.GroupAction.Controls.Add(Me.RadioAction_1)
        Me.GroupAction.Controls.Add(Me.RadioAction_2)
        Me.GroupAction.Controls.Add(Me.CheckAlarm)
        Me.GroupAction.Location = New System.Drawing.Point(25, 429)
        Me.GroupAction.Name = "GroupAction"
        Me.GroupAction.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupAction.Size = New System.Drawing.Size(457, 123)
        Me.GroupAction.TabIndex = 6
        Me.GroupAction.TabStop = False
        Me.GroupAction.Text = "アクション"
        Me.ToolTipOption.SetToolTip(Me.GroupAction, "条件が成立した場合に、どの様な動作をするかを設定します。")
        '
        'PictureToSetBrowser
        '
        Me.PictureToSetBrowser.Image = CType(resources.GetObject("PictureToSetBrowser.Image"), System.Drawing.Image)
        Me.PictureToSetBrowser.InitialImage = Nothing
        Me.PictureToSetBrowser.Location = New System.Drawing.Point(153, 18)
        Me.PictureToSetBrowser.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureToSetBrowser.Name = "PictureToSetBrowser"
        Me.PictureToSetBrowser.Size = New System.Drawing.Size(210, 22)
        Me.PictureToSetBrowser.TabIndex = 13
        Me.PictureToSetBrowser.TabStop = False
        '
        'PictureToSetAlarm
        '
        Me.PictureToSetAlarm.Image = CType(resources.GetObject("PictureToSetAlarm.Image"), System.Drawing.Image)
        Me.PictureToSetAlarm.InitialImage = Nothing
        Me.PictureToSetAlarm.Location = New System.Drawing.Point(153, 92)
        Me.PictureToSetAlarm.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureToSetAlarm.Name = "PictureToSetAlarm"
        Me.PictureToSetAlarm.Size = New System.Drawing.Size(210, 22)
        Me.PictureToSetAlarm.TabIndex = 12
        Me.PictureToSetAlarm.TabStop = False
        '
        'PictureToSetAccount
        '
        Me.PictureToSetAccount.Image = CType(resources.GetObject("PictureToSetAccount.Image"), System.Drawing.Image)
        Me.PictureToSetAccount.InitialImage = Nothing
        Me.PictureToSetAccount.Location = New System.Drawing.Point(153, 67)
        Me.PictureToSetAccount.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureToSetAccount.Name = "PictureToSetAccount"
        Me.PictureToSetAccount.Size = New System.Drawing.Size(210, 22)
        Me.PictureToSetAccount.TabIndex = 11
        Me.PictureToSetAccount.TabStop = False
        '
        'PictureToSetMail
        '
        Me.PictureToSetMail.Image = CType(resources.GetObject("PictureToSetMail.Image"), System.Drawing.Image)
        Me.PictureToSetMail.InitialImage = Nothing
        Me.PictureToSetMail.Location = New System.Drawing.Point(153, 42)
        Me.PictureToSetMail.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureToSetMail.Name = "PictureToSetMail"
        Me.PictureToSetMail.Size = New System.Drawing.Size(210, 22)
        Me.PictureToSetMail.TabIndex = 10
        Me.PictureToSetMail.TabStop = False
        '
        'RadioAction_0
        '
        Me.RadioAction_0.Image = CType(resources.GetObject("RadioAction_0.Image"), System.Drawing.Image)
        Me.RadioAction_0.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RadioAction_0.Location = New System.Drawing.Point(23, 17)
        Me.RadioAction_0.Name = "RadioAction_0"
        Me.RadioAction_0.Size = New System.Drawing.Size(289, 24)
        Me.RadioAction_0.TabIndex = 0
        Me.RadioAction_0.TabStop = True
        Me.RadioAction_0.Text = "メッセージ表示(&D)"
        Me.RadioAction_0.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTipOption.SetToolTip(Me.RadioAction_0, "ダイアログを表示して、入荷した旨表示します。購入はしないので、後々自分で購入する必要があります。また、時間が" & _
                "経ってからでは入荷状況が変わってくる可能性があるので、確実に入手したい場合は余りお薦めできません。")
        Me.RadioAction_0.UseVisualStyleBackColor = True
        '
        'RadioAction_1
        '
        Me.RadioAction_1.Image = CType(resources.GetObject("RadioAction_1.Image"), System.Drawing.Image)
        Me.RadioAction_1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RadioAction_1.Location = New System.Drawing.Point(23, 42)
        Me.RadioAction_1.Name = "RadioAction_1"
        Me.RadioAction_1.Size = New System.Drawing.Size(289, 24)
        Me.RadioAction_1.TabIndex = 2
        Me.RadioAction_1.TabStop = True
        Me.RadioAction_1.Text = "メール送信(&M)"
        Me.RadioAction_1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTipOption.SetToolTip(Me.RadioAction_1, "設定したメールアドレスに、入荷した旨メールします。同じく購入はしないので、後々自分で購入する必要があります。なお" & _
                "、実際に使用する前に、環境設定ウィンドウに於いてメール送信チェックを行っておくことをお薦めします。")
        Me.RadioAction_1.UseVisualStyleBackColor = True
        '
        'RadioAction_2
        '
        Me.RadioAction_2.Image = CType(resources.GetObject("RadioAction_2.Image"), System.Drawing.Image)
        Me.RadioAction_2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RadioAction_2.Location = New System.Drawing.Point(23, 67)
        Me.RadioAction_2.Name = "RadioAction_2"
        Me.RadioAction_2.Size = New System.Drawing.Size(289, 24)
        Me.RadioAction_2.TabIndex = 4
        Me.RadioAction_2.TabStop = True
        Me.RadioAction_2.Text = "全自動注文(&A)"
        Me.RadioAction_2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTipOption.SetToolTip(Me.RadioAction_2, "商品を設定に従って注文します。")
        Me.RadioAction_2.UseVisualStyleBackColor = True
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub

End Class
