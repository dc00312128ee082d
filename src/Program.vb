''' <summary>
''' Holds the constants, option fields and helper routines that the forms share through this module.
''' Init_All picks the data folder, names the log files and sets browser-control registry features;
''' LoadInit then fills the Opt* fields from SYSTEM.INI or an import file and applies window layout,
''' proxy, regulation text and old-log cleanup, while SaveInit writes the same keys back. Console
''' and debug output go through PrintL and PrintC. The URL functions strip affiliate wrappers,
''' redirect prefixes and query strings to reach the bare shop page. Init_All must run before
''' LoadInit, which relies on DataPath, FileNameINI and DefaultTaskListFileName being set.
''' </summary>
Module Program

    '----------------------------------------------------------------------------------------------------------

    '定数
    Public Const COMPACT_HEIGHT As Integer = 225
    ''' <summary>
    ''' Size limit passed to MyTxt.TextBox_Print for the main console box by PrintL; 1024 * 8 =
    ''' 8192.
    ''' </summary>
    Public Const LIMIT_CONSOLE_LOG As Integer = 1024 * 8
    ''' <summary>
    ''' Same limit (8192) for the debug form's console box, applied by PrintC.
    ''' </summary>
    Public Const LIMIT_CONSOLE_DEBUG As Integer = 1024 * 8
    Public Const MAX_SCHEDULE As Integer = 5

    Public Const LIMIT_TIMEOUT As Integer = 15000
    ''' <summary>
    ''' LoadInit uses these per-shop values as defaults when the INI has no SEVEN, RAKUTEN or AMAZON
    ''' TIMEOUT key.
    ''' </summary>
    Public Const LIMIT_TIMEOUT_SEVEN As Integer = 15000
    Public Const LIMIT_TIMEOUT_RAKUTEN As Integer = 15000
    Public Const LIMIT_TIMEOUT_AMAZON As Integer = 10000
    Public Const LIMIT_TIMEOUT_CHECK As Integer = 10000
    Public Const LIMIT_TIMEOUT_MINUTE As Integer = 60000

    Public Const REGISTRY_KEY_IE As String = "Software\Microsoft\Windows\CurrentVersion\Internet Settings"
    Public YAHOO_APPLICATION_ID As String

    ''' <summary>
    ''' Second index of OptColor. NORMAL through BACK are 0 to 3, and MAX (4) is only a count.
    ''' NORMAL (0) also serves as the first index, meaning the enabled-task row.
    ''' </summary>
    Public Enum GRID_COLOR
        NORMAL = 0
        TIME
        PRICE
        BACK
        MAX
    End Enum

    ''' <summary>
    ''' LoadInit keeps the saved TOUR STYLE within 0 to MAX - 1 (0 to 5), so MAX is a bound and
    ''' never a stored style. The default is CONSOLE (2).
    ''' </summary>
    Public Enum TOUR_STYLE
        NORMAL = 0
        COMPACT
        CONSOLE
        WINDOW_SHADE
        MINIMIZE
        TASKTRAY
        MAX
    End Enum

    ''' <summary>
    ''' TrayIcon is declared with upper bound 6, which matches HALT, the largest value here.
    ''' </summary>
    Public Enum ENUM_TRAY_MODE
        WATCH = 0
        SUCCESS = 2
        FAILURE = 4
        HALT = 6
    End Enum

    Public Const URL_VERSION As String = "https://www.support-site.example/Version/3/TopPage_"
    Public Const URL_SUPPORT_SITE As String = "https://www.support-site.example"
    Public Const URL_ONLINE_DOCUMENT As String = "https://www.support-site.example/Page_0_HowTo.htm"
    Public Const URL_SITE_LIST As String = "https://www.support-site.example/Extras/SiteList.htm"
    Public Const URL_TORVIRIO As String = "https://www.developer-site.example"
    Public URL_TOPPAGE As String

    Public Const SEARCH_WELCOME_MESSAGE As String = "ここにURLや商品検索文字列を入力して下さい！"
    Public Const CONTEXT_MENU_NAME As String = "ショップディンドンで開く"
    Public Const CONTEXT_MENU_REGISTRY_NAME As String = "ByTalveBex"

    '----------------------------------------------------------------------------------------------------------

    '変数
    Public BackShade As Integer
    ''' <summary>
    ''' Set to the Term argument (default 5) each time Status_Disp shows a message.
    ''' </summary>
    Public StatusCount As Long

    Public BeforeGridLeft As Integer
    Public BeforeGridHeight As Integer
    Public BeforeCompact As Integer
    Public BeforeCompactState As FormWindowState
    Public BeforeConsole As Boolean
    ''' <summary>
    ''' Window bounds captured in LoadInit right after placement. SaveInit writes these instead of
    ''' the live bounds while the form is minimized.
    ''' </summary>
    Public BeforeFormMainBounds As Rectangle

    Public DebugMode As Boolean
    Public FlagEscape As Boolean
    Public FlagShutdown As Boolean
    Public FlagNoErrorUI As Boolean
    ''' <summary>
    ''' Both names are relative to DataPath. PrintC and PrintL prepend DataPath when appending, and
    ''' Init_All timestamps the names so each run writes its own files.
    ''' </summary>
    Public FILE_NAME_LOG As String
    Public FILE_NAME_CON As String

    Public Const FILE_NAME_CSV_LOG As String = "インポートエラーログ.Txt"
    Public DefaultTaskListFileName As String

    Public RegistrySubKeyInstall As String

    ''' <summary>
    ''' IsBat sends PrintC output to standard output instead of the debug log. IsExt becomes True in
    ''' LoadInit only through the bundled regulation file check. IsAfi starts True and is cleared
    ''' only by /noafi, and only in Ext mode.
    ''' </summary>
    Public IsBat As Boolean = False
    Public IsExt As Boolean = False
    Public IsAfi As Boolean = True
    Public IsZaraba As Boolean = False
    Public FlagRestart As Boolean = False

    Public CountPromo As Integer

    '----------------------------------------------------------------------------------------------------------

    '設定ファイル項目

    Public OptMailSMTP As String

    Public OptMailFrAddress As String
    Public OptMailToAddress As String
    Public OptMailUseSSL As Boolean
    Public OptMailIsText As Boolean

    Public OptReportMail As Boolean 'メール送信の設定
    Public OptOnlyOnce As Boolean
    Public OptRetry As Boolean
    Public OptSound As String
    Public OptSoundSuccess As String
    Public OptSoundAuth As String
    Public OptBrowser As String
    Public OptTourStyle As Integer
    Public OptSplit As Integer
    Public OptProxy As String

    ''' <summary>
    ''' Row 0 holds the colors for enabled tasks and row 1 those for disabled tasks; columns are
    ''' GRID_COLOR values 0 to 3. LoadInit reads all eight cells and SaveInit writes them back.
    ''' </summary>
    Public OptColor(1, 3) As Integer

    ''' <summary>
    ''' Index into Site.DataSite. LoadInit limits it to that array's bounds and resets it to 0 if
    ''' the entry's Name is "-".
    ''' </summary>
    Public OptSearchSite As Integer

    Public OptFlagMemorandum As Boolean
    Public OptFlagWarning As Boolean
    Public OptMaxConnections As Integer

    Public OptSubInstallPath As String
    Public OptLastTaskListFile As String
    Public OptShareFolder As String

    '各社設定

    ''セブン
    Public OptSevenUserID As String
    ''' <summary>
    ''' Stored in the INI only in encrypted form. SaveInit encrypts it with a per-field key and
    ''' LoadInit decrypts it with the same key.
    ''' </summary>
    Public OptSevenPW As String
    Public OptSevenTestPage As String
    Public OptSevenTimeOut As Integer
    Public OptSevenMethod As Order.CHECK_METHOD
    Public OptSevenCartEmpty As Boolean
    ''楽天
    Public OptRakutenUserID As String
    Public OptRakutenPW As String
    ''' <summary>
    ''' Four entries stored as RAKUTEN PAYMENT 0 to 3, each defaulting to "なし" when the key is
    ''' missing.
    ''' </summary>
    Public OptRakutenPayment(3) As String
    Public OptRakutenFreeText As String
    Public OptRakutenExt As Boolean
    Public OptRakutenBooksTestPage As String
    Public OptRakutenIchibaTestPage As String
    Public OptRakutenBicTestPage As String
    Public OptRakutenTimeOut As Integer
    Public OptRakutenMethod As Order.CHECK_METHOD
    Public OptRakutenCartEmpty As Boolean
    ''アマゾン
    Public OptAmazonEMail As String
    Public OptAmazonPW As String
    Public OptAmazonExt As Boolean
    Public OptAmazonTestPage As String
    Public OptAmazonTimeOut As Integer
    Public OptAmazonMethod As Order.CHECK_METHOD
    ''ビーアイシー
    Public OptBicEMail As String
    ''' <summary>
    ''' Read from EXTRA.INI in the application folder rather than from the file LoadInit is given.
    ''' </summary>
    Public OptBicPW As String
    Public OptBicTestPage As String
    ''ヨドバシ
    Public OptYodobashiTestPage As String
    ''ソフマップ
    Public OptSofmapUserID As String
    Public OptSofmapPW As String
    Public OptSofmapTestPage As String
    ''ヤフー
    Public OptYahooUserID As String
    Public OptYahooPW As String
    ''Yahooタイムセール
    Public OptYahooTestPage As String
    ''Lohaco
    Public OptLohacoTestPage As String
    ''Askul
    Public OptAskulTestPage As String

    '記録保持
    Public LastFolderAlarm As String
    Public LastFolderBrowser As String
    Public WebButtonBack As Boolean
    Public WebButtonForward As Boolean

    '----------------------------------------------------------------------------------------------------------

    'ベンチマークテスト用

    Public BenchShop As String
    Public BenchStart As Integer
    Public BenchDate As Date
    Public BenchMode As String
    Public BenchUrl As String

    '----------------------------------------------------------------------------------------------------------

    Public TrayIcon(6) As Icon

    ''' <summary>
    ''' Must run before LoadInit. It fixes DataPath, creates the working folders, names this run's
    ''' log files and sets the browser-control features keyed on the executable name.
    ''' </summary>
    Public Sub Init_All()

        MyCom.DataPath = MySys.GetSystemFolder(Environment.SpecialFolder.ApplicationData) & "\TorviRio\TalveBex"
        ' A SaveHere.INI file beside the executable moves all data (INI, logs, task list) into the
        ' application folder instead of the per-user application data folder.
        If IO.File.Exists(MyCom.AppPath & "\SaveHere.INI") Then MyCom.DataPath = MyCom.AppPath

        Dim Temp As String

        Temp = MyCom.DataPath & "\Log\デバッグ"
        ' The Log\デバッグ, Bench and Schedule folders are created up front, because PrintC,
        ' BenchMark_Finish and schedule handling append to files in them without checking.
        MyFil.MakeFolder(Temp)

        Temp = MyCom.DataPath & "\Bench"
        MyFil.MakeFolder(Temp)

        Temp = MyCom.DataPath & "\Schedule"
        MyFil.MakeFolder(Temp)

        ' Timestamped to the second, e.g. a start at 14:05:09 yields "... 14時 05分 09秒.txt". The
        ' day name from "ddd" follows the current culture.
        FILE_NAME_LOG = "Log\デバッグ\AFD_" & DateTime.Now.ToString("yyyy年 MM月 dd日(ddd) HH時 mm分 ss秒") & ".txt"
        FILE_NAME_CON = "Log\AF_" & Format(Now, "yyyy年 MM月 dd日(ddd) HH時 mm分 ss秒") & ".log"

        ' Starting values for the two remembered folders: the Windows Media folder and the common
        ' program files folder.
        LastFolderAlarm = MySys.GetSystemFolder(Environment.SpecialFolder.Windows) & "\Media"
        LastFolderBrowser = MySys.GetSystemFolder(Environment.SpecialFolder.CommonProgramFiles)

        MyCom.FileNameINI = MyCom.DataPath & "\SYSTEM.INI"
        DefaultTaskListFileName = MyCom.DataPath & "\TaskList.DAT"

        RegistrySubKeyInstall = "SOFTWARE\TorviRio\TalveBex"

        MyIE.WebBrowser_GetModeIE()
        MyWeb.InitMyWeb(1.2, Nothing, MyWeb.UserAgent)

        ' Document mode 11 and the connection limit are registered per executable name, so a
        ' renamed executable gets its own entries.
        MyIE.SetDocumentModeForWebBrowserComponent(True, 11, 11, MyCom.AppExeName)
        ' MAX CONNECTIONS is read only here, not in LoadInit, so an imported INI does not change
        ' it. SaveInit writes OptMaxConnections back. The default is 6.
        OptMaxConnections = MyCom.InitialGetInt("OPTION", "MAX CONNECTIONS", 6, MyCom.FileNameINI)
        MyIE.SetMaxConnectionsForWebBrowserComponent(True, OptMaxConnections, MyCom.AppExeName)

        MyReg.Registry_SetFeature("DISABLE_NAVIGATION_SOUNDS", 1, MyCom.AppExeName)

        '初期化
        Access.DataAmznClear.Initialize()

    End Sub

    ''' <summary>
    ''' Rebuilds FormMain's title from the version, mode flags, executable name and current
    ''' task-list file. Marks are appended in a fixed order, e.g. "TALVEBEX &lt;version&gt;
    ''' [C:\x\TaskList.DAT]" with every flag off and the default exe name. Call it again after
    ''' OptLastTaskListFile or a flag changes.
    ''' </summary>
    Public Sub DispCaption()

        Dim Temp As String

        Temp = "TALVEBEX " & MyCom.Get_VersionShort()
        ' The revision number and the star appear only in Ext mode. The exe name is shown only
        ' when it differs from talvebex.exe, ignoring case.
        If IsExt = True Then Temp = Temp & "." & My.Application.Info.Version.Revision.ToString
        Temp = Temp & If(DebugMode = True, " Debug", "")
        Temp = Temp & If(StrConv(MyCom.AppExeName, VbStrConv.Lowercase) = "talvebex.exe", "", " : " & MyCom.AppExeName)
        Temp = Temp & " [" & OptLastTaskListFile & "]"
        If IsExt = True Then Temp = Temp & " ★"
        If IsAfi = False Then Temp = Temp & " \x"
        If MyCom.IsDbg = True Then Temp = Temp & " 蟲"
        If IsBat = True Then Temp = Temp & " Ｂ"
        FormMain.Text = Temp

    End Sub

    ''' <summary>
    ''' With no argument, reads SYSTEM.INI. With a path, imports that file instead, and FlagImport
    ''' makes the Seven and Rakuten credentials decrypt with an empty key rather than their field
    ''' names. Either way, it also reloads the regulation, prunes logs and reloads the task list.
    ''' </summary>
    Public Sub LoadInit(Optional ByVal ImpFile As String = "")

        Dim FileNameINI As String
        Dim FlagImport As Boolean = False

        Dim PathProxy As String

        If ImpFile = "" Then
            FileNameINI = MyCom.FileNameINI
            FlagImport = False
        Else
            FileNameINI = ImpFile
            FlagImport = True
        End If

        MyWeb.UserAgent = MyCom.InitialGet("OPTION", "USER AGENT", MyWeb.UserAgent, FileNameINI)
        ' Option &H10000001 is the urlmon user-agent session option. Setting it gives urlmon
        ' requests in this process the same string as MyWeb.
        API.UrlMkSetSessionOption(&H10000001, MyWeb.UserAgent, MyWeb.UserAgent.Length, 0)

        Dim WindowState As FormWindowState

        Dim I As Integer

        With FormMain

            ' The form stays hidden while its bounds, state and panels are set, so intermediate
            ' layouts are not drawn.
            .Visible = False 'メインフォームを一旦非表示

            ' The defaults center an 800x600 window on the primary screen. On 1920x1080, LEFT =
            ' (1920 - 800) \ 2 = 560 and TOP = (1080 - 600) \ 2 = 240.
            MyFrm.Window_MoveInScreen(FormMain, MyCom.InitialGetInt("FORM MAIN", "LEFT", (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width - 800) \ 2, FileNameINI), MyCom.InitialGetInt("FORM MAIN", "TOP", (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height - 600) \ 2, FileNameINI), MyCom.InitialGetInt("FORM MAIN", "WIDTH", 800, FileNameINI), MyCom.InitialGetInt("FORM MAIN", "HEIGHT", 600, FileNameINI))
            BeforeFormMainBounds = .Bounds

            BackShade = MyCom.InitialGetInt("FORM MAIN", "WINDOW SHADE", 0, FileNameINI)

            WindowState = MyCom.InitialGet("FORM MAIN", "STATE", 0, FileNameINI)
            ' A saved Minimized state is turned into Normal, so the program never starts minimized
            ' from the INI.
            If WindowState = FormWindowState.Minimized Then WindowState = FormWindowState.Normal
            .WindowState = WindowState

            ' Chooses which of the console box and the browser is visible from the saved toggle.
            ' Unlike Console_ChangeMode, it leaves BeforeConsole alone.
            .TsButtonConsole.Checked = MyCom.InitialGetBool("MAIN TOOLBAR", "CONSOLE", False, FileNameINI)
            If .TsButtonConsole.Checked = True Then
                .TextCons.Visible = True
                .WebMain.Visible = False
            Else
                .TextCons.Visible = False
                .WebMain.Visible = True
            End If

            ' SaveInit writes SplitterDistance to OPTION/SPLIT, and OptSplit below is read from
            ' that same key.
            .SplitContainerMain.SplitterDistance = MyCom.InitialGet("OPTION", "SPLIT", "200", FileNameINI)

        End With

        OptSearchSite = MyCom.InitialGetInt("OPTION", "SEARCH SITE", 0, FileNameINI)
        ' Out-of-range saved indexes are brought within Site.DataSite by MyMat.Get_InScope before
        ' the entry is read.
        OptSearchSite = MyMat.Get_InScope(OptSearchSite, 0, UBound(Site.DataSite))
        If Site.DataSite(OptSearchSite).Name = "-" Then OptSearchSite = 0

        OptMailSMTP = Trim(MyCom.InitialGet("OPTION", "SMTP SERVER", ":25:20", FileNameINI))

        OptMailFrAddress = Trim(MyCom.InitialGet("OPTION", "MAIL ADDRESS FROM", "", FileNameINI))
        OptMailToAddress = Trim(MyCom.InitialGet("OPTION", "MAIL ADDRESS TO", "", FileNameINI))
        OptMailUseSSL = MyCom.InitialGetBool("OPTION", "MAIL USE SSL", False, FileNameINI)
        OptMailIsText = MyCom.InitialGetBool("OPTION", "MAIL IS TEXT", False, FileNameINI)

        OptReportMail = MyCom.InitialGetBool("OPTION", "REPORT MAIL", False, FileNameINI)
        OptOnlyOnce = MyCom.InitialGetBool("OPTION", "ONLY ONCE", False, FileNameINI)
        OptRetry = MyCom.InitialGetBool("OPTION", "RETRY", True, FileNameINI)
        OptTourStyle = MyMat.Get_InScope(MyCom.InitialGetInt("OPTION", "TOUR STYLE", TOUR_STYLE.CONSOLE, FileNameINI), 0, TOUR_STYLE.MAX - 1)
        OptSound = Trim(MyCom.InitialGet("OPTION", "SOUND", MyCom.AppPath & "\入荷通知.wav", FileNameINI))
        OptSoundSuccess = Trim(MyCom.InitialGet("OPTION", "SOUND SUCCESS", MyCom.AppPath & "\注文成功.wav", FileNameINI))
        OptSoundAuth = Trim(MyCom.InitialGet("OPTION", "SOUND AUTH", MyCom.AppPath & "\画像認証.wav", FileNameINI))
        OptBrowser = Trim(MyCom.InitialGet("OPTION", "BROWSER", "", FileNameINI))
        ' A leading "*" marks the proxy as switched off while keeping the address in OptProxy for
        ' SaveInit. "*host:8080" gives an empty PathProxy, and "host:8080" is used as is. The
        ' default "*:" means no proxy.
        OptProxy = MyCom.InitialGet("OPTION", "PROXY", "*:", FileNameINI)
        PathProxy = OptProxy
        If OptProxy = "" OrElse Left(OptProxy, 1) = "*" Then
            PathProxy = ""
        Else
            PathProxy = Replace(OptProxy, "*", "")
        End If
        MyWeb.InitMyWeb(0, PathProxy, Nothing)

        OptSplit = MyCom.InitialGetInt("OPTION", "SPLIT", 80, FileNameINI)
        OptFlagMemorandum = MyCom.InitialGetBool("OPTION", "FLAG MEMORANDUM", False, FileNameINI)
        OptFlagWarning = MyCom.InitialGetBool("OPTION", "FLAG WARNING", False, FileNameINI)
        OptSubInstallPath = MyCom.InitialGet("OPTION", "SUB INSTALL PATH", MyCom.DataPath & "\SubSDD", FileNameINI)
        OptLastTaskListFile = MyCom.InitialGet("OPTION", "LAST TASKLIST FILE", DefaultTaskListFileName, FileNameINI)
        ' A /task argument on the command line overrides the saved task-list path.
        If MyCom.CommandLine_CheckAccord("/task") <> "" Then
            OptLastTaskListFile = MyCom.CommandLine_GetPull("/task", "")
        End If

        ' Whether the path came from the INI or the command line, a missing file falls back to
        ' TaskList.DAT in DataPath.
        If IO.File.Exists(OptLastTaskListFile) = False Then OptLastTaskListFile = DefaultTaskListFileName

        OptColor(GRID_COLOR.NORMAL, GRID_COLOR.NORMAL) = MyCom.InitialGetInt("GRID COLOR", "ENABLE NORMAL", SystemColors.WindowText.ToArgb, FileNameINI)
        OptColor(GRID_COLOR.NORMAL, GRID_COLOR.TIME) = MyCom.InitialGetInt("GRID COLOR", "ENABLE TIME", ColorTranslator.ToWin32(Color.Red), FileNameINI)
        OptColor(GRID_COLOR.NORMAL, GRID_COLOR.PRICE) = MyCom.InitialGetInt("GRID COLOR", "ENABLE PRICE", ColorTranslator.ToWin32(Color.Blue), FileNameINI)
        OptColor(GRID_COLOR.NORMAL, GRID_COLOR.BACK) = MyCom.InitialGetInt("GRID COLOR", "ENABLE BACK", SystemColors.Window.ToArgb, FileNameINI)
        OptColor(1, GRID_COLOR.NORMAL) = MyCom.InitialGetInt("GRID COLOR", "DISABLE NORMAL", SystemColors.GrayText.ToArgb, FileNameINI)
        OptColor(1, GRID_COLOR.TIME) = MyCom.InitialGetInt("GRID COLOR", "DISABLE TIME", RGB(255, 127, 127), FileNameINI)
        OptColor(1, GRID_COLOR.PRICE) = MyCom.InitialGetInt("GRID COLOR", "DISABLE PRICE", RGB(127, 127, 255), FileNameINI)
        OptColor(1, GRID_COLOR.BACK) = MyCom.InitialGetInt("GRID COLOR", "DISABLE BACK", SystemColors.Window.ToArgb, FileNameINI)

        ' On import the key argument is empty instead of the field name. SaveInit never writes
        ' these fields when exporting to a named file.
        OptSevenUserID = MyStr.DecryptString(MyCom.InitialGet("ACCOUNT", "SEVEN USER ID", "", FileNameINI), If(FlagImport, "", "SevenUserID"))
        OptSevenPW = MyStr.DecryptString(MyCom.InitialGet("ACCOUNT", "SEVEN PASSWORD", "", FileNameINI), If(FlagImport, "", "SevenPassword"))
        OptSevenTestPage = MyCom.InitialGet("ACCOUNT", "SEVEN TESTPAGE", "", FileNameINI)
        OptSevenTimeOut = MyCom.InitialGetInt("ACCOUNT", "SEVEN TIMEOUT", LIMIT_TIMEOUT_SEVEN, FileNameINI)
        OptSevenMethod = MyCom.InitialGetInt("ACCOUNT", "SEVEN METHOD", CHECK_METHOD.DLL, FileNameINI)
        OptSevenCartEmpty = MyCom.InitialGetBool("ACCOUNT", "SEVEN CART EMPTY", True, FileNameINI)

        OptRakutenUserID = MyStr.DecryptString(MyCom.InitialGet("ACCOUNT", "RAKUTEN USER ID", "", FileNameINI), If(FlagImport, "", "RakutenBooksUserID"))
        OptRakutenPW = MyStr.DecryptString(MyCom.InitialGet("ACCOUNT", "RAKUTEN PASSWORD", "", FileNameINI), If(FlagImport, "", "RakutenBooksPassword"))
        OptRakutenPayment(0) = MyCom.InitialGet("ACCOUNT", "RAKUTEN PAYMENT 0", "なし", FileNameINI)
        OptRakutenPayment(1) = MyCom.InitialGet("ACCOUNT", "RAKUTEN PAYMENT 1", "なし", FileNameINI)
        OptRakutenPayment(2) = MyCom.InitialGet("ACCOUNT", "RAKUTEN PAYMENT 2", "なし", FileNameINI)
        OptRakutenPayment(3) = MyCom.InitialGet("ACCOUNT", "RAKUTEN PAYMENT 3", "なし", FileNameINI)
        OptRakutenFreeText = MyCom.InitialGet("ACCOUNT", "RAKUTEN FREE TEXT", "", FileNameINI)
        OptRakutenExt = MyCom.InitialGetBool("ACCOUNT", "RAKUTEN EXT", False, FileNameINI)
        OptRakutenBooksTestPage = MyCom.InitialGet("ACCOUNT", "RAKUTEN TESTPAGE", "", FileNameINI)
        OptRakutenIchibaTestPage = MyCom.InitialGet("ACCOUNT", "RAKUTEN ICHIBA TESTPAGE", "", FileNameINI)
        OptRakutenBicTestPage = MyCom.InitialGet("ACCOUNT", "RAKUTEN BIC TESTPAGE", "", FileNameINI)
        OptRakutenTimeOut = MyCom.InitialGetInt("ACCOUNT", "RAKUTEN TIMEOUT", LIMIT_TIMEOUT_RAKUTEN, FileNameINI)
        OptRakutenMethod = MyCom.InitialGetInt("ACCOUNT", "RAKUTEN METHOD", CHECK_METHOD.MSXML_GET, FileNameINI)
        OptRakutenCartEmpty = MyCom.InitialGetBool("ACCOUNT", "RAKUTEN CART EMPTY", False, FileNameINI)

        OptAmazonEMail = MyStr.DecryptString(MyCom.InitialGet("ACCOUNT", "AMAZON EMAIL", "", FileNameINI), "AmazonEMail")
        OptAmazonPW = MyStr.DecryptString(MyCom.InitialGet("ACCOUNT", "AMAZON PASSWORD", "", FileNameINI), "AmazonPassword")
        OptAmazonExt = MyCom.InitialGetBool("ACCOUNT", "AMAZON EXT", False, FileNameINI)
        OptAmazonTestPage = MyCom.InitialGet("ACCOUNT", "AMAZON TESTPAGE", "", FileNameINI)
        OptAmazonTimeOut = MyCom.InitialGetInt("ACCOUNT", "AMAZON TIMEOUT", LIMIT_TIMEOUT_AMAZON, FileNameINI)
        OptAmazonMethod = MyCom.InitialGetInt("ACCOUNT", "AMAZON METHOD", CHECK_METHOD.MSXML_GET, FileNameINI)

        OptBicTestPage = MyCom.InitialGet("ACCOUNT", "BIC TESTPAGE", "", FileNameINI)
        OptBicEMail = MyCom.InitialGet("ACCOUNT", "BIC EMAIL", "", MyCom.AppPath & "\EXTRA.INI")
        OptBicPW = MyCom.InitialGet("ACCOUNT", "BIC PASSWORD", "", MyCom.AppPath & "\EXTRA.INI")

        OptYodobashiTestPage = MyCom.InitialGet("ACCOUNT", "YODOBASHI TESTPAGE", "", FileNameINI)

        OptSofmapTestPage = MyCom.InitialGet("ACCOUNT", "SOFMAP TESTPAGE", "", FileNameINI)

        OptYahooTestPage = MyCom.InitialGet("ACCOUNT", "YAHOO TESTPAGE", "", FileNameINI)

        OptLohacoTestPage = MyCom.InitialGet("ACCOUNT", "LOHACO TESTPAGE", "", FileNameINI)

        OptAskulTestPage = MyCom.InitialGet("ACCOUNT", "ASKUL TESTPAGE", "", FileNameINI)

        ' Schedule settings are loaded by Schedule.LoadInit_Schedule and saved by
        ' Schedule.SaveInit_Schedule in SaveInit.
        Schedule.LoadInit_Schedule()

        '同梱レギュレーション

        Dim TextReg As String = ""
        ' Only the first Regulation_*.sdd in the application folder is read. IsExt turns on only
        ' if that file exists and the decrypted KEY in EXTRA.INI equals the expected value.
        Dim ListSDD() As String = MyFil.GetFileList(MyCom.AppPath, "Regulation_*.sdd", False, True)
        If Not ListSDD Is Nothing Then
            If Not 0 > UBound(ListSDD) Then
                If IO.File.Exists(ListSDD(0)) = True Then

                    TextReg = MyFil.ReadText(ListSDD(0), Nothing, 0, False)
                    Dim PassExt As String = MyStr.DecryptString(MyCom.InitialGet("SYSTEM", "KEY", "", MyCom.AppPath & "\EXTRA.INI"), "<EXTRA_DECRYPT_KEY>")
                    If PassExt = "<EXTRA_MODE_KEY>" Then
                        IsExt = True
                    End If

                End If
            End If
        End If

        'サーバレギュレーション

        Dim UrlReg As String = "https://www.support-site.example/Regulation.sdd"
        Dim ServerReg As String = ""
        ' The server copy is downloaded even when a bundled file was found, but below it is used
        ' only when the bundled text is empty.
        Dim Stream() As Byte = MyWeb.Download_ByDLL(UrlReg, "", Integer.MaxValue, False)
        If Not IsNothing(Stream) Then
            ' The first three bytes, the length of a UTF-8 byte order mark, are dropped before
            ' decoding.
            MyArr.DelByte(Stream, 0)
            MyArr.DelByte(Stream, 0)
            MyArr.DelByte(Stream, 0)
            ServerReg = System.Text.Encoding.UTF8.GetString(Stream)
        End If

        If TextReg = "" Then TextReg = ServerReg
        ' A regulation that fails to parse is fatal only in Ext mode. There, End stops the process
        ' at once, so nothing is saved and no form-closing code runs.
        If Regulation.Regulation_SetupFromText(TextReg) = False Then
            If IsExt = True Then
                MsgBox("何かが可笑しい。レギュレーション不明！", MsgBoxStyle.Critical)
                End
            End If
        End If

        If IsExt = True Then

            ' ZARABA MODE and /noafi take effect only in Ext mode. Zaraba is mirrored to the debug
            ' form's menu check.
            IsZaraba = MyCom.InitialGetBool("EXTRA", "ZARABA MODE", False, FileNameINI)
            FormDebug.TsMenuItemZaraba.Checked = IsZaraba
            If MyCom.CommandLine_CheckAccord("/noafi") <> "" Then IsAfi = False

        End If

        OptShareFolder = MyCom.InitialGet("SYSTEM", "SHARE FOLDER", "", MyCom.AppPath & "\EXTRA.INI")

        ' Deletes files in Log whose last-write time is earlier than 60 days before today. If
        ' today is June 30, the cutoff is May 1 at midnight, so a file dated April 30 goes. Errors
        ' from Kill are suppressed for each file.
        Dim ListLog() As String = MyFil.GetFileList(MyCom.DataPath & "\Log", "*.*", False, True)
        If Not IsNothing(ListLog) Then
            For I = 0 To UBound(ListLog)
                If FileDateTime(ListLog(I)) < DateAdd("d", -60, Today) Then
                    On Error Resume Next
                    Kill(ListLog(I))
                    On Error GoTo 0
                    PrintL("古いログファイル " & ListLog(I) & " を削除しました。")
                End If
            Next
        End If

        ' The same 60-day pruning for the debug log folder, which was listed separately from Log.
        Dim ListDebug() As String = MyFil.GetFileList(MyCom.DataPath & "\Log\デバッグ", "*.*", False, True)
        If Not IsNothing(ListDebug) Then
            For I = 0 To UBound(ListDebug)
                If FileDateTime(ListDebug(I)) < DateAdd("d", -60, Today) Then
                    On Error Resume Next
                    Kill(ListDebug(I))
                    On Error GoTo 0
                    PrintL("古いデバッグログファイル " & ListDebug(I) & " を削除しました。")
                End If
            Next
        End If

        ' Search history comes from Search.Txt in DataPath; SaveInit writes it back.
        MyCmb.Load(FormMain.TsComboSearch.ComboBox, MyCom.DataPath & "\Search.Txt", False, True, False, Nothing)

        ' The task list is loaded last, after options, regulation and Ext flags are in place.
        Order.Order_ListLoad("")

    End Sub

    ''' <summary>
    ''' With no argument, writes SYSTEM.INI and calls MyFil.LogReset on it first. With a file name
    ''' (as PrintReport does), it writes the same keys there but skips the mail addresses, every
    ''' account ID and password, and the Rakuten free text. Either way it also saves the schedule,
    ''' task list and search history.
    ''' </summary>
    Public Sub SaveInit(Optional ByVal FileName As String = "")

        Dim FileNameINI As String

        If FileName = "" Then
            FileNameINI = MyCom.FileNameINI
            MyFil.LogReset(FileNameINI)
        Else
            FileNameINI = FileName
        End If

        MyCom.InitialPut("OPTION", "USER AGENT", MyWeb.UserAgent, FileNameINI)

        With FormMain

            ' A minimized window has no usable position, so BeforeFormMainBounds is saved instead.
            ' When only the toolbar and status bar are visible (window shade, as MyFrm.Window_Shade and
            ' Order_TourStop see it), BackShade is saved as HEIGHT. The next start then opens at that
            ' height, not the collapsed one.
            If .WindowState <> FormWindowState.Minimized Then
                MyCom.InitialPut("FORM MAIN", "LEFT", .Left, FileNameINI)
                MyCom.InitialPut("FORM MAIN", "TOP", .Top, FileNameINI)
                MyCom.InitialPut("FORM MAIN", "WIDTH", .Width, FileNameINI)
                MyCom.InitialPut("FORM MAIN", "HEIGHT", If(.ClientSize.Height <> .TBar.Height + .SBar.Height, .Height, BackShade), FileNameINI)
            Else
                MyCom.InitialPut("FORM MAIN", "LEFT", BeforeFormMainBounds.Left, FileNameINI)
                MyCom.InitialPut("FORM MAIN", "TOP", BeforeFormMainBounds.Top, FileNameINI)
                MyCom.InitialPut("FORM MAIN", "WIDTH", BeforeFormMainBounds.Width, FileNameINI)
                MyCom.InitialPut("FORM MAIN", "HEIGHT", If(.ClientSize.Height <> .TBar.Height + .SBar.Height, BeforeFormMainBounds.Height, BackShade), FileNameINI)
            End If

            MyCom.InitialPut("FORM MAIN", "WINDOW SHADE", BackShade, FileNameINI)
            MyCom.InitialPut("FORM MAIN", "STATE", .WindowState, FileNameINI)

            MyCom.InitialPut("MAIN TOOLBAR", "CONSOLE", .TsButtonConsole.Checked, FileNameINI)

            MyCom.InitialPut("OPTION", "SPLIT", .SplitContainerMain.SplitterDistance, FileNameINI)

        End With

        ' The debug form's width is saved only when MyCom.IsDbg or Ext mode is on.
        If (MyCom.IsDbg = True Or IsExt = True) Then MyCom.InitialPut("FORM DEBUG", "WIDTH", FormDebug.Width, FileNameINI)

        MyCom.InitialPut("OPTION", "SEARCH SITE", OptSearchSite, FileNameINI)

        MyCom.InitialPut("OPTION", "SMTP SERVER", OptMailSMTP, FileNameINI)

        If FileName = "" Then
            MyCom.InitialPut("OPTION", "MAIL ADDRESS FROM", OptMailFrAddress, FileNameINI)
            MyCom.InitialPut("OPTION", "MAIL ADDRESS TO", OptMailToAddress, FileNameINI)
        End If
        MyCom.InitialPut("OPTION", "MAIL USE SSL", OptMailUseSSL, FileNameINI)
        MyCom.InitialPut("OPTION", "MAIL IS TEXT", OptMailIsText, FileNameINI)
        MyCom.InitialPut("OPTION", "REPORT MAIL", OptReportMail, FileNameINI)
        MyCom.InitialPut("OPTION", "ONLY ONCE", OptOnlyOnce, FileNameINI)
        MyCom.InitialPut("OPTION", "RETRY", OptRetry, FileNameINI)
        MyCom.InitialPut("OPTION", "TOUR STYLE", OptTourStyle, FileNameINI)
        MyCom.InitialPut("OPTION", "MAX CONNECTIONS", OptMaxConnections, FileNameINI)
        MyCom.InitialPut("OPTION", "SOUND", Trim(OptSound), FileNameINI)
        MyCom.InitialPut("OPTION", "SOUND SUCCESS", Trim(OptSoundSuccess), FileNameINI)
        MyCom.InitialPut("OPTION", "SOUND AUTH", Trim(OptSoundAuth), FileNameINI)
        MyCom.InitialPut("OPTION", "BROWSER", Trim(OptBrowser), FileNameINI)
        MyCom.InitialPut("OPTION", "PROXY", Trim(OptProxy), FileNameINI)

        MyCom.InitialPut("OPTION", "FLAG MEMORANDUM", OptFlagMemorandum, FileNameINI)
        MyCom.InitialPut("OPTION", "FLAG WARNING", OptFlagWarning, FileNameINI)
        MyCom.InitialPut("OPTION", "SUB INSTALL PATH", Trim(OptSubInstallPath), FileNameINI)
        MyCom.InitialPut("OPTION", "LAST TASKLIST FILE", OptLastTaskListFile, FileNameINI)

        MyCom.InitialPut("GRID COLOR", "ENABLE NORMAL", OptColor(GRID_COLOR.NORMAL, GRID_COLOR.NORMAL), FileNameINI)
        MyCom.InitialPut("GRID COLOR", "ENABLE TIME", OptColor(GRID_COLOR.NORMAL, GRID_COLOR.TIME), FileNameINI)
        MyCom.InitialPut("GRID COLOR", "ENABLE PRICE", OptColor(GRID_COLOR.NORMAL, GRID_COLOR.PRICE), FileNameINI)
        MyCom.InitialPut("GRID COLOR", "ENABLE BACK", OptColor(GRID_COLOR.NORMAL, GRID_COLOR.BACK), FileNameINI)
        MyCom.InitialPut("GRID COLOR", "DISABLE NORMAL", OptColor(1, GRID_COLOR.NORMAL), FileNameINI)
        MyCom.InitialPut("GRID COLOR", "DISABLE TIME", OptColor(1, GRID_COLOR.TIME), FileNameINI)
        MyCom.InitialPut("GRID COLOR", "DISABLE PRICE", OptColor(1, GRID_COLOR.PRICE), FileNameINI)
        MyCom.InitialPut("GRID COLOR", "DISABLE BACK", OptColor(1, GRID_COLOR.BACK), FileNameINI)

        If FileName = "" Then
            MyCom.InitialPut("ACCOUNT", "SEVEN USER ID", MyStr.EncryptString(OptSevenUserID, "SevenUserID"), FileNameINI)
            MyCom.InitialPut("ACCOUNT", "SEVEN PASSWORD", MyStr.EncryptString(OptSevenPW, "SevenPassword"), FileNameINI)
        End If
        MyCom.InitialPut("ACCOUNT", "SEVEN TESTPAGE", Trim(OptSevenTestPage), FileNameINI)
        MyCom.InitialPut("ACCOUNT", "SEVEN TIMEOUT", OptSevenTimeOut, FileNameINI)
        MyCom.InitialPut("ACCOUNT", "SEVEN METHOD", OptSevenMethod, FileNameINI)
        MyCom.InitialPut("ACCOUNT", "SEVEN CART EMPTY", OptSevenCartEmpty, FileNameINI)

        If FileName = "" Then
            MyCom.InitialPut("ACCOUNT", "RAKUTEN USER ID", MyStr.EncryptString(OptRakutenUserID, "RakutenBooksUserID"), FileNameINI)
            MyCom.InitialPut("ACCOUNT", "RAKUTEN PASSWORD", MyStr.EncryptString(OptRakutenPW, "RakutenBooksPassword"), FileNameINI)
            MyCom.InitialPut("ACCOUNT", "RAKUTEN FREE TEXT", Trim(OptRakutenFreeText), FileNameINI)
        End If
        MyCom.InitialPut("ACCOUNT", "RAKUTEN PAYMENT 0", Trim(OptRakutenPayment(0)), FileNameINI)
        MyCom.InitialPut("ACCOUNT", "RAKUTEN PAYMENT 1", Trim(OptRakutenPayment(1)), FileNameINI)
        MyCom.InitialPut("ACCOUNT", "RAKUTEN PAYMENT 2", Trim(OptRakutenPayment(2)), FileNameINI)
        MyCom.InitialPut("ACCOUNT", "RAKUTEN PAYMENT 3", Trim(OptRakutenPayment(3)), FileNameINI)
        MyCom.InitialPut("ACCOUNT", "RAKUTEN EXT", OptRakutenExt, FileNameINI)
        MyCom.InitialPut("ACCOUNT", "RAKUTEN TESTPAGE", Trim(OptRakutenBooksTestPage), FileNameINI)
        MyCom.InitialPut("ACCOUNT", "RAKUTEN ICHIBA TESTPAGE", Trim(OptRakutenIchibaTestPage), FileNameINI)
        MyCom.InitialPut("ACCOUNT", "RAKUTEN BIC TESTPAGE", Trim(OptRakutenBicTestPage), FileNameINI)
        MyCom.InitialPut("ACCOUNT", "RAKUTEN TIMEOUT", OptRakutenTimeOut, FileNameINI)
        MyCom.InitialPut("ACCOUNT", "RAKUTEN METHOD", OptRakutenMethod, FileNameINI)
        MyCom.InitialPut("ACCOUNT", "RAKUTEN CART EMPTY", OptRakutenCartEmpty, FileNameINI)

        If FileName = "" Then
            MyCom.InitialPut("ACCOUNT", "AMAZON EMAIL", MyStr.EncryptString(OptAmazonEMail, "AmazonEMail"), FileNameINI)
            MyCom.InitialPut("ACCOUNT", "AMAZON PASSWORD", MyStr.EncryptString(OptAmazonPW, "AmazonPassword"), FileNameINI)
        End If
        MyCom.InitialPut("ACCOUNT", "AMAZON EXT", OptAmazonExt, FileNameINI)
        MyCom.InitialPut("ACCOUNT", "AMAZON TESTPAGE", Trim(OptAmazonTestPage), FileNameINI)
        MyCom.InitialPut("ACCOUNT", "AMAZON TIMEOUT", OptAmazonTimeOut, FileNameINI)
        MyCom.InitialPut("ACCOUNT", "AMAZON METHOD", OptAmazonMethod, FileNameINI)

        MyCom.InitialPut("ACCOUNT", "BIC TESTPAGE", Trim(OptBicTestPage), FileNameINI)
        MyCom.InitialPut("ACCOUNT", "BIC MailAddress", Trim(OptBicTestPage), FileNameINI)

        MyCom.InitialPut("ACCOUNT", "YODOBASHI TESTPAGE", Trim(OptYodobashiTestPage), FileNameINI)

        MyCom.InitialPut("ACCOUNT", "SOFMAP TESTPAGE", Trim(OptSofmapTestPage), FileNameINI)

        MyCom.InitialPut("ACCOUNT", "YAHOO TESTPAGE", Trim(OptYahooTestPage), FileNameINI)

        MyCom.InitialPut("ACCOUNT", "LOHACO TESTPAGE", Trim(OptLohacoTestPage), FileNameINI)

        MyCom.InitialPut("ACCOUNT", "ASKUL TESTPAGE", Trim(OptAskulTestPage), FileNameINI)

        Schedule.SaveInit_Schedule()

        If IsExt = True Then
            ' Saved only in Ext mode, matching LoadInit, which reads it only in Ext mode.
            MyCom.InitialPut("EXTRA", "ZARABA MODE", IsZaraba, FileNameINI)
        End If

        Order.Order_ListSave("")
        MyCmb.Save(FormMain.TsComboSearch.ComboBox, MyCom.DataPath & "\Search.Txt", False, Nothing)

    End Sub

    ''' <summary>
    ''' Shows the options dialog modally with the Task tab removed and equal-width tabs. When Flg1St
    ''' is True, the dialog is centered and every cancel button is disabled, so it can only be
    ''' closed through OK.
    ''' </summary>
    Public Sub Disp_OptionWindow(Optional ByVal Flg1St As Boolean = False)

        With FormOption

            .TabS.TabPages.Remove(.TabPageTask)
            ' Integer division comes before the subtraction, so each tab is (client width \ tab
            ' count) - 1 pixels. With a width of 600 and 5 tabs, that is 119.
            .TabS.ItemSize = New Size(.TabS.ClientRectangle.Width \ .TabS.TabCount - 1, .TabS.ItemSize.Height)

            .AcceptButton = .ButtonOK(0)
            .CancelButton = .ButtonCancel(0)
            ' Mono closes the dialog as soon as a button's DialogResult is set, before its Click sets IsCancel.
            .ButtonCancel(0).DialogResult = DialogResult.None

            If Flg1St = True Then
                .StartPosition = FormStartPosition.CenterScreen
                For Each Buttons In .ButtonCancel
                    Buttons.Enabled = False
                Next
            End If

            .ShowDialog()

        End With

    End Sub

    ''' <summary>
    ''' Switches the status-bar lamp between LAMP_OFF and LAMP_ON. Refresh repaints the status bar
    ''' at once instead of waiting for the message loop.
    ''' </summary>
    Public Sub StatusBar_NetworkAccess(Flag As Boolean)

        With FormMain

            If Flag = False Then
                .TsLabelBusy.Image = .ImageListLamp.Images("LAMP_OFF")
                .TsLabelBusy.ToolTipText = "消灯"
            Else
                .TsLabelBusy.Image = .ImageListLamp.Images("LAMP_ON")
                .TsLabelBusy.ToolTipText = "点灯"
            End If

            .SBar.Refresh()

        End With

    End Sub

    ''' <summary>
    ''' Only the exact characters "ｉ", "！", "？" and "×" pick an icon. Any other Mark, including
    ''' ASCII "!" or "?", clears the icon.
    ''' </summary>
    Public Sub Status_Disp(Mes As String, Mark As String, Optional Term As Integer = 5)

        With FormMain

            .TsLabelStatus.Text = Mes
            StatusCount = Term

            Select Case Mark
                Case "ｉ"
                    .TsLabelMark.Image = .ImageListLamp.Images("INFO_I")
                Case "！"
                    .TsLabelMark.Image = .ImageListLamp.Images("INFO_EX")
                Case "？"
                    .TsLabelMark.Image = .ImageListLamp.Images("INFO_Q")
                Case "×"
                    .TsLabelMark.Image = .ImageListLamp.Images("INFO_X")
                Case Else
                    .TsLabelMark.Image = Nothing
            End Select

            .Refresh()

        End With

    End Sub

    ''' <summary>
    ''' Leaves console mode if it is on. With FlgExp, a client area under 320 pixels grows the
    ''' window to 640 high. If the bottom would then pass the primary screen, the window moves up,
    ''' e.g. with a 1080 screen and top 600, top becomes 440. If top would fall below 0, the window
    ''' fills the screen height.
    ''' </summary>
    Public Sub Browser_TopMost(Optional ByVal FlgExp As Boolean = False)

        With FormMain

            If .TsButtonConsole.Checked = True Then
                Console_ChangeMode(False)
                .TsButtonConsole.Checked = False
            End If

            If FlgExp = True Then

                If .ClientSize.Height < 320 Then
                    .Height = 640
                    If System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height < .Top + .Height Then .Top = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height - .Height
                    If .Top < 0 Then .Top = 0 : .Height = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height
                End If

            End If

        End With

    End Sub

    ''' <summary>
    ''' True shows the console and hides the browser. False hides the console but shows the browser
    ''' only if the timer button is unchecked. Either way the choice is recorded in BeforeConsole.
    ''' </summary>
    Public Sub Console_ChangeMode(Flg As Boolean)

        With FormMain

            If Flg = True Then
                .TextCons.Visible = True
                .WebMain.Visible = False
            Else
                .TextCons.Visible = False
                If .TsButtonTimer.Checked = False Then .WebMain.Visible = True
            End If

            BeforeConsole = Flg

        End With

    End Sub

    ''' <summary>
    ''' The box line gets a 24-hour "[HH:mm:ss] " prefix and is capped at LIMIT_CONSOLE_LOG. The
    ''' line appended to this run's console log file has no prefix.
    ''' </summary>
    Public Sub PrintL(Mes As String)

        MyTxt.TextBox_Print(FormMain.TextCons, "[" & Format(Now, "HH:mm:ss") & "] " & Mes, LIMIT_CONSOLE_LOG)
        MyFil.LogAdd(MyCom.DataPath & "\" & Program.FILE_NAME_CON, Mes)

    End Sub

    ''' <summary>
    ''' With FlgDbm False, the message goes only to the debug form's box. Otherwise it is also
    ''' written, with a 12-hour "hh" timestamp unless empty, to standard output in batch mode or to
    ''' the debug log file. The box line never gets the timestamp.
    ''' </summary>
    Public Sub PrintC(Mes As String, Optional ByVal FlgDbm As Boolean = True)

        If FlgDbm = True Then

            Dim Temp As String

            Temp = Mes
            If Temp <> "" Then Temp = "[" & Format(Now, "hh:mm:ss") & "]" & Temp
            If Program.IsBat = True Then
                Console.WriteLine(Temp)
            Else
                MyFil.LogAdd(MyCom.DataPath & "\" & Program.FILE_NAME_LOG, Temp)
            End If

        End If

        MyTxt.TextBox_Print(FormDebug.TextCons, Mes, LIMIT_CONSOLE_DEBUG)

    End Sub

    'ベンチマーク

    Public Sub BenchMark_Start(Shp As String, Mode As String, Url As String)

        BenchShop = Shp
        BenchStart = Environment.TickCount
        BenchDate = Now
        BenchMode = Mode
        BenchUrl = Url

    End Sub

    ''' <summary>
    ''' Closes a measurement started by BenchMark_Start and appends one CSV row to a daily file in
    ''' Bench, writing the header first when the file is new. An elapsed time of 2500 ms is recorded
    ''' as "2.5".
    ''' </summary>
    Public Sub BenchMark_Finish()

        Dim Temp As String

        Temp = ""
        Dim Elapsed As Integer = Environment.TickCount - BenchStart
        ' Environment.TickCount can wrap, and a zero gap is possible. Any elapsed value of 0 or
        ' less is recorded as "測定不能" instead of a negative or zero time.
        If 0 < Elapsed Then Temp = Elapsed / 1000 '無茶な計測対策

        If Temp = "" Then Temp = "測定不能"

        Dim Buffer As String = ""
        Buffer = Buffer & Format(BenchDate, "yyyy/MM/dd hh:mm:ss") & ","
        Buffer = Buffer & Format(Now, "yyyy/MM/dd hh:mm:ss") & ","
        Buffer = Buffer & BenchShop & ","
        Buffer = Buffer & BenchMode & ","
        Buffer = Buffer & MyCom.Get_VersionShort() & ","
        Buffer = Buffer & Temp & ","
        Buffer = Buffer & BenchUrl

        Dim FileName As String = MyCom.DataPath & "\Bench\" & Format(Now, "yyyy年 MM月 dd日(ddd)") & ".csv"
        If IO.File.Exists(FileName) = False Then
            MyFil.LogAdd(FileName, "開始日時,終了日時,ショップ,モード,バージョン,ベンチマーク,URL")
        End If

        MyFil.LogAdd(FileName, Buffer)

    End Sub

    ''' <summary>
    ''' Builds a message from the task's site, title and check-page URL, UTF-8 URL-encodes it into a
    ''' tweet-intent link, and opens that link in OptBrowser through MySys.Browser_OpenByExternal.
    ''' </summary>
    Public Sub TweetItem(Optional ByVal Tsk As Integer = -1)

        Dim Message As String

        Message = Order.ListTask(Tsk).Site & "の、"
        Message = Message & """" & Order.ListTask(Tsk).Title & """(" & Order.ListTask(Tsk).CheckPageURL & ")を"
        Message = Message & "ショップディンドンで注文してみる" & vbCrLf
        Message = Message & "https://www.support-site.example" & " #TalveBex"

        Dim Url As String = "https://twitter.com/intent/tweet?text=" & MyCom.UrlEncodeUtf8(Message)
        MySys.Browser_OpenByExternal(OptBrowser, Url)

    End Sub

    ''' <summary>
    ''' Writes a bug-report template into 報告用テキスト.txt in DataPath, and SaveInit then writes the
    ''' settings keys into that same file. WriteText must come first, because SaveInit adds its keys
    ''' to the file WriteText just wrote. With Tsk at 0 or above, the task's shop and URL head the
    ''' report.
    ''' </summary>
    Public Sub PrintReport(Optional ByVal Tsk As Integer = -1)

        Dim Buffer As String = ""
        If Tsk >= 0 Then
            Buffer = "・SHOP : " & Order.ListTask(Tsk).Site & vbCrLf
            Buffer = Buffer & "・URL : " & Order.ListTask(Tsk).CheckPageURL & vbCrLf
        End If
        Buffer = Buffer & "・" & MyCom.AppExeName & " : " & MyCom.Get_VersionShort() & vbCrLf
        Buffer = Buffer & "・Windows : " & MySys.Windows_GetVersion(0, 0, 0, "") & vbCrLf
        Buffer = Buffer & "・IE : " & MyIE.WebBrowser_GetVersionIE() & vbCrLf
        Buffer = Buffer & "・BE : " & MyIE.ModeIE_BrowserEmulation & vbCrLf
        Buffer = Buffer & "・DC : " & MyIE.ModeIE_DocumentCompatibleMode & vbCrLf
        Buffer = Buffer & "・MAX : " & MyIE.ModeIE_MaxConnections & vbCrLf
        Buffer = Buffer & "・EXE : " & MyCom.AppExeName & vbCrLf
        Buffer = Buffer & "・報告時刻 : " & Format(Now, "yyyy/MM/dd(ddd) hh:mm:ss") & vbCrLf & vbCrLf
        Buffer = Buffer & "・発生時刻 : " & vbCrLf & " [発生した時間がわかる場合記入して下さい]" & vbCrLf & vbCrLf
        Buffer = Buffer & "・症状・問題点 : " & vbCrLf & " [発生した現象について記入して下さい]" & vbCrLf & vbCrLf
        Buffer = Buffer & "・注文設定 : " & vbCrLf & " [注文時の支払い方法や、API・ポイント利用等について記入して下さい]" & vbCrLf & vbCrLf
        Buffer = Buffer & "・再現手順 : " & vbCrLf & " [再現手順を出来る限り記入して下さい]" & vbCrLf & vbCrLf
        Buffer = Buffer & "----------------------------------------------------------------" & vbCrLf
        Buffer = Buffer & "↑ここから上をコピペして掲示板に投稿するか、メールなどでお知らせ下さい。" & vbCrLf & vbCrLf
        Buffer = Buffer & "・なるべく詳細に報告して頂けると、解決が早くなりとても助かります。" & vbCrLf
        Buffer = Buffer & "・ご面倒やご不便をおかけしますがよろしくお願いします。" & vbCrLf & vbCrLf
        Buffer = Buffer & "掲示板URL = https://www.support-site.example/bbs/patio.cgi" & vbCrLf & vbCrLf
        Buffer = Buffer & "----------------------------------------------------------------" & vbCrLf
        Buffer = Buffer & "↓ここから下は設定ファイル" & vbCrLf
        Buffer = Buffer & "----------------------------------------------------------------" & vbCrLf

        Dim FileName As String = MyCom.DataPath & "\報告用テキスト.txt"
        MyFil.WriteText(FileName, Buffer, Nothing)

        SaveInit(FileName)   '出力

        MySys.DispByEditor(FileName, True, "WZ", "")

    End Sub

    ''' <summary>
    ''' Applies the steps in a fixed order: drop the support-site jump prefix, unwrap affiliate
    ''' links, unwrap redirects, then cut query strings. A jump link wrapping an affiliate link
    ''' around a shop URL with a query comes out as the bare shop page.
    ''' </summary>
    Public Function Get_PrimitiveUrl(ByVal Url As String) As String

        Url = Replace(Url, "http://www.support-site.example/bbs/jump.cgi?", "")
        Url = Replace(Url, "https://www.support-site.example/bbs/jump.cgi?", "")

        Url = URL_RemoveAffiliateCode(Url)
        Url = URL_RemoveRedirectCode(Url)
        Url = URL_RemoveParameter(Url)

        Return Url

    End Function

    ''' <summary>
    ''' Each branch recognizes one affiliate or shop host by a Like pattern and pulls the wrapped
    ''' target out of its parameter (url, RD_PARM1 or vc_url), then UTF-8 decodes it. A URL that
    ''' matches no branch is returned unchanged.
    ''' </summary>
    Public Function URL_RemoveAffiliateCode(ByVal Url As String) As String

        Dim Cur As Integer

        If Url Like "http://hb.afl.rakuten.co.jp/*" OrElse _
            Url Like "https://hb.afl.rakuten.co.jp/*" OrElse _
            Url Like "http://pt.afl.rakuten.co.jp/*" OrElse _
            Url Like "https://pt.afl.rakuten.co.jp/*" Then

            '楽天Linkアフィリエイトへの変換

            If InStr(1, Url, "?pc=") <> 0 Then
                Cur = 1
                Url = MyStr.CutToken(Cur, Url, "http", "?pc=", True)
            End If
            If InStr(1, Url, "?url=") <> 0 Then
                Cur = 1
                Url = MyStr.CutToken(Cur, Url, "http", "?url=", True)
            End If
            Url = MyWeb.UrlDecodeUTF8(Url)
            If InStr(1, Url, "&m=") <> 0 Then
                Cur = 1
                Url = MyStr.CutToken(Cur, Url, "&m=", "", True)
            End If

        ElseIf Url Like "*www.7netshopping.jp/relay/affiliate*" Then

            'セブンアンドワイ
            Cur = 1
            Url = MyStr.MidToken(Cur, Url, "?url=", "&affid=")
            Url = MyWeb.UrlDecodeUTF8(Url)

        ElseIf Url Like "*7af-ent.omni7.jp/relay/affiliate*" Then

            'セブンネット
            Cur = 1
            Url = MyStr.MidToken(Cur, Url, "?url=", "&affid=")
            Url = MyWeb.UrlDecodeUTF8(Url)

        ElseIf Url Like "*click.linksynergy.com*" Then

            'ソフマップ
            Cur = 1
            Url = MyStr.MidToken(Cur, Url, "&RD_PARM1=", "")
            ' The target here is encoded twice. Turning %25 back into % first lets one decode
            ' finish the job, e.g. "%253A" becomes "%3A" and then ":".
            Url = Replace(Url, "%25", "%")
            Url = MyWeb.UrlDecodeUTF8(Url)

        ElseIf Url Like "*.valuecommerce.com*" Then

            'Y!ショッピング
            Cur = 1
            Url = MyStr.MidToken(Cur, Url, "&vc_url=", "")
            Url = MyWeb.UrlDecodeUTF8(Url)
            Url = Replace(Url, "&affid=vc", "")

        ElseIf Url Like "*px.a8.net*" Then

            'ロハコ（ビックカメラ、ビーツ、ベース、パソコン、ダイレクト、フィールド…）
            Url = MyWeb.UrlDecodeUTF8(Url)
            Url = URL_RemoveRedirectCode(Url)
            Url = Replace(Url, "&affid=vc", "")

        ElseIf Url Like "http://www.amazon.co.jp/*" OrElse Url Like "https://www.amazon.co.jp/*" Then

            ' Rebuilds a shorter product URL from the ASIN, keeping the seller from seller= or,
            ' failing that, m=. When no ASIN is found, the original URL is kept.
            Dim ASIN As String = Site.Amazon_GetASIN(Url)

            Dim Seller As String
            Cur = 1
            Seller = MyStr.MidToken(Cur, Url, "seller=", "")
            If Seller = "" Then
                Cur = 1
                Seller = MyStr.MidToken(Cur, Url, "m=", "")
            End If

            If ASIN <> "" Then
                Url = "https://www.amazon.co.jp/gp/product/" & ASIN
                If Seller <> "" Then Url = Url & "?m=" & Seller
            End If

        End If

        Return Url

    End Function

    ''' <summary>
    ''' Only for the listed redirect hosts, and only when the text contains "http" at least twice,
    ''' everything before the last "http" is cut off and the rest is UTF-8 decoded. With a
    ''' 40-character URL whose last "http" starts at 25, Right keeps characters 25 to 40, e.g.
    ''' "https%3A%2F%2F...", which then decodes to a plain URL.
    ''' </summary>
    Public Function URL_RemoveRedirectCode(ByVal Url As String) As String

        Dim Flag As Boolean

        If Url Like "http://ord.yahoo.co.jp/*" OrElse Url Like "https://ord.yahoo.co.jp/*" Then Flag = True
        If Url Like "http://px.a8.net*" OrElse Url Like "https://px.a8.net*" Then
            Flag = True
        End If
        If Url Like "http://www.support-site.example*" OrElse Url Like "https://www.support-site.example*" Then
            Flag = True
        End If

        If Flag = True AndAlso Url Like "http*http*" Then

            Dim Found As Integer
            Found = InStrRev(Url, "http")
            If 0 < Found Then
                Url = Right(Url, Len(Url) - Found + 1)
                Url = MyWeb.UrlDecodeUTF8(Url)
            End If

        End If

        Return Url

    End Function

    ''' <summary>
    ''' For the listed shop hosts, the URL is cut at the last "?", so ".../item/abc?scid=x" becomes
    ''' ".../item/abc". URLs with no "?", or from other hosts, come back unchanged.
    ''' </summary>
    Public Function URL_RemoveParameter(ByVal Url As String) As String

        Dim Found As Integer

        If Url Like "*shopping.yahoo.co.jp*" Then

            Found = InStrRev(Url, "?")
            If 0 < Found Then Url = Left(Url, Found - 1)

        ElseIf Url Like "*www.7netshopping.jp*" Then

            Found = InStrRev(Url, "?")
            If 0 < Found Then Url = Left(Url, Found - 1)

        ElseIf Url Like "*books.rakuten.co.jp*" Then

            Found = InStrRev(Url, "?")
            If 0 < Found Then Url = Left(Url, Found - 1)

        ElseIf Url Like "*item.rakuten.co.jp*" Then

            Found = InStrRev(Url, "?")
            If 0 < Found Then Url = Left(Url, Found - 1)

        End If

        Return Url

    End Function

End Module
