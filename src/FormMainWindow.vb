' Main window of the application: its Load handler runs the whole start-up in a fixed order, and
' only then shows the form. That order is global init, font, site table, saved settings, log
' header, debug console, toolbar menus, tray icons, first-run options, command-line navigation,
' download preparation, the URL list and batch mode. Closing while TsButtonTimer is checked hides
' the window to the tray instead of exiting, while a real close saves settings and closes the
' secondary forms. Keyboard, search box, grid mouse and drag-drop handlers all act on the shared
' ListTask array and the item held under OPT_HUMAN. Several of them refuse task edits while
' TsButtonTimer is checked.
Imports System.ComponentModel    'CancelEventHandler
Imports System.IO

Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

    Dim TrayAnim As Integer = 0                     'ANIMATION ASSIGN

    ''' <summary>
    ''' InitializeComponent must run before any handler below, since each of them reads the
    ''' designer-created controls directly.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The order of steps here matters: later steps read globals that earlier steps fill, such as
    ''' DataSite, OptSearchSite, IsExt and the log path.
    ''' </summary>
    Private Sub FormMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim URI As String
        Dim I As Integer

        Init_All()

        '既定フォントを裏より設定する。
        SystemFont(0) = MyFrm.ChoiceSystemFont(False)                '標準システムフォントの取り出し。
        ' The font is applied to every control on this form before any layout value (such as
        ' GridTask.Left below) is captured.
        MyFrm.Font_ChangeAll(Me, "")

        'パラメータのチェック(デバッグモード)
        If (MyCom.CommandLine_CheckAccord("/debug") <> "") Then DebugMode = True

        'サイトデータの初期化と各設定
        Site_Init()             '今は先にSite_InitをCallしなくてはならない。
        ' Saved settings are read only after the site table exists, so stored indices such as
        ' OptSearchSite can be checked against DataSite.
        LoadInit("")            'ファイルから初期化を行う。
        If (Not IsExt) Then Site_RemoveForEXT()                     '拡張機能でないならば拡張機能サイトは対象外とする。

        ' Site_RemoveForEXT can shrink DataSite, so a saved index may now point past its end; for
        ' example, a saved 7 with UBound 4 becomes 4. Only the upper bound is clamped.
        OptSearchSite = Math.Min(OptSearchSite, UBound(DataSite))      '検索サイトがはみ出していたら修正。

        '初期値のセーブ
        BeforeGridLeft = GridTask.Left
        ' These are baseline values for the grid's position and height; the height is a fixed
        ' number, not read from the control.
        BeforeGridHeight = 149

        '設定値の初期化
        MyFil.File_SetForm(Me)                          'フォームの標準設定

        'MENU初期化(通常では見えないモノ)
        If (Not IsExt) Then
            ' Without the extension mode, the extra, import and export menus stay hidden for the
            ' whole session.
            TsMenuItemExtra.Visible = False
            TsMenuItemImport.Visible = False
            TsMenuItemExport.Visible = False
        End If

        'ログファイルのRESET
        LogReset(MyCom.DataPath & "\" & FILE_NAME_LOG)
        ' LogReset runs first, so this header block opens the new log file; the True argument is
        ' passed to every PrintC call in Load.
        PrintC("//================================================================", True)
        PrintC("//" & vbTab & "TalveBex Ver." & MyCom.Get_VersionShort() & "." & My.Application.Info.Version.Revision.ToString & " Debug Log", True)
        PrintC("//================================================================", True)
        PrintC("//" & vbTab & "OS" & vbTab & ":" & Windows_GetVersion(0, 0, 0, ""), True)
        PrintC("//" & vbTab & "IE" & vbTab & ":" & WebBrowser_GetVersionIE(), True)
        PrintC("//" & vbTab & "BE" & vbTab & ":" & ModeIE_BrowserEmulation, True)
        PrintC("//" & vbTab & "DC" & vbTab & ":" & ModeIE_DocumentCompatibleMode, True)
        PrintC("//" & vbTab & "DN" & vbTab & ":" & DotNetFramework_GetVersion(), True)
        PrintC("//" & vbTab & "EX" & vbTab & ":" & AppExeName, True)
        PrintC("//" & vbTab & "UA" & vbTab & ":" & UserAgent, True)
        PrintC("", True)

        'デバッグコンソールの初期化
        If (IsDbg) Or (IsExt) Then
            With FormDebug
                ' In debug or extension mode, the console is docked against this window's right
                ' edge, at the same top and height, and 1280 wide.
                .SetBounds(Left + Width + Windows10_WidthDiff, Top, 1280, Height)
                .Show()
            End With
        Else
            With FormDebug
                ' Outside those modes, the console is still shown but placed far off-screen, so
                ' the form exists in both modes; FormClosed later disposes its WebOrder.
                .SetBounds(-8191, -8191, 512, 512)      'とりあえず画面外へ
                .Show()
            End With
        End If

        'テキストボックスの初期化(非表示)
        TextImport.Location = New System.Drawing.Point(-300, -100)

        'キャプションの初期化
        Call DispCaption()

        'メニュー鼻にメニューバージョン表記
        TsMenuVersion.Text = Me.Text

        'コンボの中の事前初期化
        RemoveText(TsComboSearch.ComboBox, "ここにURLや商品検索文字列を入力して下さい！")
        ' The placeholder is real text drawn in gray. The same literal is compared in
        ' TsComboSearch_Enter and TsComboSearch_KeyDown, so any change to it must be made in all
        ' of those places.
        TsComboSearch.Text = "ここにURLや商品検索文字列を入力して下さい！"
        TsComboSearch.ForeColor = SystemColors.GrayText

        'ブラウザの初期化
        WebBrowser_InitDefault(WebMain, True)

        'タスクリストのグリッド表示ダブルバッファ
        EnableDoubleBuffering(GridTask)

        '追加ボタン重複性
        ButtonAdd.Font = New Drawing.Font(ButtonAdd.Font, FontStyle.Bold)           '太文字へ

        '初期化終了
        PrintC("o Complete Form Setting.", True)

        '**************************************************************************
        'メニューバーの初期化
        '**************************************************************************
        For I = 0 To UBound(DataSite)

            'アカウント設定ボタン
            If DataSite(I).Covered Then
                ' Sites flagged Covered get an entry in the account dropdown, and sites flagged
                ' FlagSearch get one in the search dropdown. Each entry's icon is looked up in
                ' ImageListTBar by the site's Key.
                TsSplitButtonAccount.DropDownItems.Add(DataSite(I).Name, ImageListTBar.Images.Item(DataSite(I).Key))
            End If

            'サイト検索ボタン
            If DataSite(I).FlagSearch Then
                TsSplitButtonSearch.DropDownItems.Add(DataSite(I).Name, ImageListTBar.Images.Item(DataSite(I).Key))
            End If

        Next I

        ' The search button shows the current search site; this indexing relies on the clamp of
        ' OptSearchSite made earlier.
        TsSplitButtonSearch.Image = ImageListTBar.Images.Item(DataSite(OptSearchSite).Key)
        TsSplitButtonSearch.ToolTipText = DataSite(OptSearchSite).Name & "で、商品検索を行います。"

        '準備完了のお知らせ
        PrintC("o Complete Menu Setting.", True)

        '現在時刻
        PrintL("現在、" & Format(Now(), "yyyy/MM/dd(ddd) HH:mm:ss") & " です。")

        'バージョン情報
        PrintL("Version " & MyCom.Get_VersionShort() & "." & My.Application.Info.Version.Revision.ToString & "(" & Windows_GetVersion(0, 0, 0, "") & " / IE " & WebBrowser_GetVersionIE() & " / BE " & ModeIE_BrowserEmulation & " / DC " & ModeIE_DocumentCompatibleMode & ")")
        PrintL(".Net Framework : " & DotNetFramework_GetVersion())					'バージョン情報
        ' Prints the RapidInterval of DataSite entries 0 to 4, joined by slashes.
        PrintL("Regulation " & DataSite(0).RapidInterval & "/" & DataSite(1).RapidInterval & "/" & DataSite(2).RapidInterval & "/" & DataSite(3).RapidInterval & "/" & DataSite(4).RapidInterval)
        PrintL("UserAgent " & UserAgent)
        PrintL("ExeFileName """ & AppExeName & """")

        'アクセス制限の表示
        For I = 0 To UBound(DataSite)
            ' Adds one log line for each site whose self-imposed access limit is active.
            If (Schedule.Check_SelfLimit(I)) Then PrintL("セルフアクセス制限 : " & DataSite(I).Name & " で、有効です。")
        Next

        '**************************************************************************
        'TaskTray用アイコンの設定
        '**************************************************************************
        With ImageListTaskTray
            ' Converts tray images 0 to 6 into icons. The clone is kept in TrayIcon, while the
            ' temporary bitmap and icon are disposed by Using; ENUM_TRAY_MODE values index this
            ' array later.
            For I = 0 To 6
                Using wBitmap As New Bitmap(.Images(I))
                    Using wIcon As Icon = Icon.FromHandle(wBitmap.GetHicon)
                        TrayIcon(I) = CType(wIcon.Clone(), Icon)
                    End Using
                End Using
            Next I
        End With
        PrintC("o Complete Tasktray Setting.", True)

        '**************************************************************************
        'オプション初期化
        '**************************************************************************
        If Not File.Exists(MyCom.DataPath & "\SYSTEM.INI") Then Call Disp_OptionWindow(True)
        ' The option window opens in its first-run form only when SYSTEM.INI is absent from the
        ' data folder.
        PrintC("o Complete Initialize Option Setting.", True)

        '**************************************************************************
        'コマンドライン指示
        '**************************************************************************
        URL_TOPPAGE = "https://www.storewatch.example/Version/3/TopPage_" & MyCom.Get_ReedNum(My.Application.Info.Version.Major, "0", 2) & My.Application.Info.Version.Minor & My.Application.Info.Version.Build & ".htm"
        ' /auto wins over /url when both are given: it checks the timer button and starts the tour
        ' without navigating anywhere.
        If (MyCom.CommandLine_CheckAccord("/auto") <> "") Then                  'AUTOモード(秒)の設定
            TsButtonTimer.Checked = True
            Order_TourStart()
        ElseIf (MyCom.CommandLine_CheckAccord("/url") <> "") Then               'URL(文字列)設定
            ' A /url value is opened only when SiteCheck recognises it and SiteGet_AffiliateURL
            ' returns a non-empty address. Any other case, including no switch at all, falls back
            ' to URL_TOPPAGE.
            URI = MyCom.CommandLine_GetPull("/url", "")
            If (0 <= SiteCheck(URI)) Then
                URI = SiteGet_AffiliateURL(SiteCheck(URI), URI, False)
                If (URI <> "") Then
                    WebMain.Navigate(URI)
                Else
                    WebMain.Navigate(URL_TOPPAGE)               'とりあえずトップページを表示
                End If
            Else
                WebMain.Navigate(URL_TOPPAGE)
            End If
        Else
            WebMain.Navigate(URL_TOPPAGE)
        End If

        '**************************************************************************
        '更新チェック専用ダウンロード
        '**************************************************************************
        ReadyTDNet_ByServerXML()                    'SERVER.XMLの更新ダウンロードの準備
        ' Both downloads are only prepared here; Load does not wait for them.
        ReadyTDNet_ByMSXML2()                       'MSXML2の更新ダウンロード準備

        PrintC("o Complete Ready Download.", True)

        '**************************************************************************
        '閲覧中止リストの作成
        '**************************************************************************
        Call AddStr(BcListURL, "E:google.com")
        Call AddStr(BcListURL, "E:googlesyndication.com")
        Call AddStr(BcListURL, "E:apple.com")
        Call AddStr(BcListURL, "E:jbbs.livedoor.jp")
        Call AddStr(BcListURL, "E:twitter.com")
        Call AddStr(BcListURL, "E:youtube.com")
        Call AddStr(BcListURL, "E:www.amazingfree.jp")
        Call AddStr(BcListURL, "E:homepage2.nifty.com")
        Call AddStr(BcListURL, "E:www.rakishfree.com")
        Call AddStr(BcListURL, "E:homepage3.nifty.com")
        Call AddStr(BcListURL, "E:www.rightwands.com")
        Call AddStr(BcListURL, "E:www.achaloto.com")
        Call AddStr(BcListURL, "E:blog.livedoor.jp")
        Call AddStr(BcListURL, "E:hp.vector.co.jp")
        Call AddStr(BcListURL, "E:www.retro-hobby.example")
        Call AddStr(BcListURL, "E:www.vector.co.jp")
        Call AddStr(BcListURL, "E:www.storewatch.example/page_0_howto")
        Call AddStr(BcListURL, "E:www.storewatch.example/page_7_site")
        Call AddStr(BcListURL, "E:www.storewatch.example/bbs")
        Call AddStr(BcListURL, "E:www.storewatch.example/extras/sitelist")
        Call AddStr(BcListURL, "E:www.name-tool.example")
        Call AddStr(BcListURL, "E:www.trade-tool.example")
        Call AddStr(BcListURL, "I:www.amazon.co.jp/gp/product/images")
        Call AddStr(BcListURL, "I:www.amazon.com/gp/product/images")
        Call AddStr(BcListURL, "I:www.amazon.co.uk/gp/product/images")
        Call AddStr(BcListURL, "I:www.amazon.fr/gp/product/images")
        Call AddStr(BcListURL, "I:www.amazon.de/gp/product/images")
        Call AddStr(BcListURL, "I:www.amazon.ca/gp/product/images")
        Call AddStr(BcListURL, "I:www.amazon.co.jp/gp/promotions/details")
        Call AddStr(BcListURL, "I:www.amazon.co.jp/")
        Call AddStr(BcListURL, "I:www.yodobashi.com/")
        Call AddStr(BcListURL, "I:store.shopping.yahoo.co.jp/")
        Call AddStr(BcListURL, "I:ck.storematch.jp/")
        Call AddStr(BcListURL, "I:lohaco.jp/")
        Call AddStr(BcListURL, "I:e.s4p.jp.jp/")

        '**************************************************************************
        'コマンドラインチェック
        '**************************************************************************
        If IsBat Then
            ' In batch mode the End statement ends the process right after ExecBatti. The form is
            ' never made visible, and FormClosed (and so SaveInit) does not run.
            Call ExecBatti()
            End
        End If

        'ここまでで情報表示完了
        PrintC("o Complete Module Execution Judge.", True)

        ' The form becomes visible only after every setup step above has finished.
        Visible = True

        'FORMの呼び出しは全初期化の最後の最後に行う。
        If (IsDbg) Or (IsExt) Then
            With FormDebug
                ' The console width saved under FORM DEBUG / WIDTH is applied last, with 800 as
                ' the default.
                .Width = InitialGetInt("FORM DEBUG", "WIDTH", 800, "")
            End With
        End If
    End Sub

    Private Sub FormMain_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The toolbar layout is recomputed once the form has its real on-screen size.
        TBar_Resize(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Only a close started by the user is intercepted; other close reasons pass through unchanged.
    ''' </summary>
    Private Sub FormMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If (e.CloseReason = CloseReason.UserClosing) Then
            If (TsButtonTimer.Checked) Then
                ' Holding Shift while closing skips the hide-to-tray step, so the close goes ahead
                ' even while watching.
                If CheckKeyPress(Keys.Shift) Then Exit Sub              'SHIFTが押されたならば通常の終了チェック。(強制終了へ)

                ' The tray icon is shown in WATCH mode with a five-second balloon. The window is
                ' then hidden and the close is cancelled, so watching continues.
                Tray.Visible = True                                     '表示
                Tray.Icon = TrayIcon(ENUM_TRAY_MODE.WATCH)                                 '通常
                Tray.Text = "TalveBex[監視中]"
                Tray.ShowBalloonTip(5, "TalveBex", "タスクトレイで監視を継続しています。", ToolTipIcon.Info)

                Me.Hide()
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub FormMain_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' The tray icon is disposed only if one was ever assigned, so a tray icon is not left
        ' behind after exit.
        If Not (Tray.Icon Is Nothing) Then Tray.Dispose()

        ' Settings are written back on every real close, mirroring LoadInit in Load.
        SaveInit("")            'ファイルへ初期化を行う。

        'ログファイルを表示する
        If DebugMode Then DispByEditor(MyCom.DataPath & "\" & FILE_NAME_LOG, True, "WZ", "")
        ' The secondary forms are closed from here, because they were shown by this form rather
        ' than owned by it.
        FormDebug.Close()
        FormOption.Close()

        'WEBBROWSER終了
        FormDebug.WebOrder.Dispose()

        'シャットダウンの処理
        If FlagShutdown Then Windows_Shutdown()
        ' Unless a restart was requested, End stops the process at once, after the optional system
        ' shutdown call.
        If Not FlagRestart Then End                             'それ以外は強制終了
    End Sub

    '************************************************************************************************************************
    '	フォームの位置が変わる場合には追従するコンソールスクリーン
    '************************************************************************************************************************
    Private Sub FormMain_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
        ' Guards against location events that fire before FormDebug is available.
        If FormDebug Is Nothing Then Exit Sub
        If MyCom.IsDbg OrElse IsExt Then
            With FormDebug
                ' The console follows this window's right edge and height but keeps its own width,
                ' which may have been restored from settings.
                .SetBounds(Left + Width + Windows10_WidthDiff, Me.Top, .Width, Height)
                .Show()
            End With
        Else
            With FormDebug
                ' Outside debug or extension mode, every move pushes the console back off-screen.
                .SetBounds(-6000, -6000, 512, 512)      'とりあえず画面外へ
                .Show()
            End With
        End If
    End Sub

    Private Sub FormMain_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Resizing reuses the location handler, so the docked console also follows height changes.
        Call FormMain_LocationChanged(sender, e)
    End Sub

    '************************************************************************************************************************
    '	キーボードマウス操作
    '************************************************************************************************************************
    Private Sub FormMain_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape is flagged before any other check, so it still registers while watching, when
        ' every other key is refused.
        Dim Row As Integer
        Dim P As Integer
        Dim S, U As String

        '共通動作
        If e.KeyCode = Keys.Escape Then FlagEscape = True       'ESCAPE

        '監視中のキーの操作
        If (TsButtonTimer.Checked) Then                         '監視中状態
            ' While watching, a status message is shown and grid shortcuts (select all, paste,
            ' reorder, toggle, delete) are blocked.
            Call Status_Disp("監視中はタスク操作はできません。", "！", 5)
            Exit Sub
        End If

        '標準動作
        If (Not TsComboSearch.Focused) AndAlso (Not WebMain.Focused) Then
            ' Grid shortcuts apply only when neither the search box nor the browser has focus, so
            ' typing in those controls is not captured.
            Select Case e.Modifiers
                Case Keys.Shift, Keys.Shift + Keys.Control          'SHIFT || SHIFT + CTRL
                    'NONE

                Case Keys.Control                                   'CTRL
                    Select Case e.KeyCode
                        Case Keys.A                                 'CTRL + A(SelectAll)
                            If Not (GridTask.Visible) Then Exit Sub
                            GridTask.SelectAll
                        Case Keys.V                                 'CTRL + V(PASTE URL)
                            ' The form is disabled while the pasted item is looked up. Only the
                            ' first line of the clipboard is used, and it is cleared unless it
                            ' starts with http; a URL line followed by a note line yields just the
                            ' URL.
                            Me.Enabled = False
                            S = Clipboard.GetText()
                            P = 1
                            U = GetLine(S, P, False, vbCrLf)
                            If Not (U Like "http*") Then U = ""
                            ' On success, the item details are shown, and the add panel is readied
                            ' only if the item belongs to a covered site.
                            If Order_SetItemFromURL(U) Then
                                Call Aws_DispItem_Specification(OPT_HUMAN)
                                If Shop_CheckCoveredSite(OPT_HUMAN) Then
                                    Call Order_DispReady()
                                End If
                            Else
                                MsgBox("ペーストされた文字列からは商品情報を発見できませんでした。", MsgBoxStyle.Information)
                            End If
                            Me.Enabled = True
                    End Select

                Case Keys.Alt                                       'ALT
                    If IsNothing(ListTask) Then Exit Sub
                    If (GridTask.CurrentRow Is Nothing) Then Exit Sub
                    ' Alt+Up/Down moves tasks: with one selected row it swaps that row with its
                    ' neighbour (row 3 with row 2 for Up), and with several selected rows it
                    ' slides the whole selection by one.
                    Row = GridTask.CurrentRow.Index
                    Select Case e.KeyCode
                        Case Keys.Up
                            If (GridTask.SelectedRows.Count = 1) Then
                                Call Order_ListSwap(Row, Row - 1)
                            Else
                                Call Order_ListSlide(-1)
                            End If
                            GridTask.Focus()
                        Case Keys.Down
                            If (GridTask.SelectedRows.Count = 1) Then
                                Call Order_ListSwap(Row, Row + 1)
                            Else
                                Call Order_ListSlide(1)
                            End If
                            GridTask.Focus()
                    End Select

                    'ALTキーの操作
                    If (e.Alt = True) And ((e.KeyCode = Keys.Up) Or (e.KeyCode = Keys.Down)) Then e.Handled = True

                Case Else
                    Select Case e.KeyCode
                        Case Keys.Space                         'SPACEキー[操作が逆]
                            ' Space and Delete reuse the context-menu handler with the
                            ' toggle-enable and remove items, so the keys and the menu share one
                            ' path.
                            MenuTaskList_ItemClicked(Nothing, New Windows.Forms.ToolStripItemClickedEventArgs(MenuItemChangeEnable))
                        Case Keys.Delete                        'DELETEキー
                            MenuTaskList_ItemClicked(Nothing, New Windows.Forms.ToolStripItemClickedEventArgs(MenuItemRemove))
                    End Select
            End Select
        End If

    End Sub

    '************************************************************************************************************************
    '	商品検索ボックスに関する操作
    '************************************************************************************************************************
    '検索窓がキーフォーカスを受けたときにテキストが空ならば選択状態にする。
    Private Sub TsComboSearch_Enter(sender As Object, e As EventArgs) Handles TsComboSearch.Enter
        ' Entering the box removes the placeholder and restores normal text colour; text the user
        ' typed is left as it is.
        If TsComboSearch.Text = "ここにURLや商品検索文字列を入力して下さい！" Then TsComboSearch.Text = ""
        TsComboSearch.ForeColor = SystemColors.WindowText
    End Sub

    ''' <summary>
    ''' Enter either opens a URL or runs a product search, after first making sure the window is
    ''' tall enough to show the browser header.
    ''' </summary>
    Private Sub TsComboSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles TsComboSearch.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter                 'エンター
                e.Handled = True
                Dim U As String

                '文字列が空だったら弾く
                If (TsComboSearch.Text = "ここにURLや商品検索文字列を入力して下さい！") Then TsComboSearch.Text = ""
                If (TsComboSearch.Text = "") Then
                    MsgBox("検索ボックスに何も入力されていません。URLか、商品名を入力して下さい。", MsgBoxStyle.Information)
                    Exit Sub                '弾き
                End If
                Browser_TopMost(True)

                'ヘッダーが表示されていないならば、強制的に表示するようにする
                If (ClientSize.Height < 320) Then
                    ' Below a 320 client height, the window is resized to 640 and fitted to the
                    ' primary screen. For example, on a 1080-tall screen with Top 600, Top becomes
                    ' 440; on a 600-tall screen, Top would go negative, so it is set to 0 and the
                    ' height to 600.
                    Me.Height = 640

                    If (Screen.PrimaryScreen.Bounds.Height < Me.Top + Me.Height) Then
                        Me.Top = Screen.PrimaryScreen.Bounds.Height - Me.Height
                    End If

                    If (Me.Top < 0) Then
                        Me.Top = 0
                        Me.Height = Screen.PrimaryScreen.Bounds.Height
                    End If
                End If

                'URLの場合にはURLを開き、文字列ならば検索する。
                U = Trim(TsComboSearch.Text)
                If (LCase(Strings.Left(U, 6)) = "ttp://") Then U = "h" & U
                If (LCase(Strings.Left(U, 5)) = "tp://") Then U = "ht" & U
                If (LCase(Strings.Left(U, 4)) = "p://") Then U = "htt" & U
                If (LCase(Strings.Left(U, 3)) = "://") Then U = "http" & U

                ' Text starting with http whose domain SiteCheckDomain recognises is opened
                ' directly and the box is cleared. Anything else is sent as a search to
                ' OptSearchSite using the box text as typed, not the repaired U.
                If (LCase(Strings.Left(U, 4)) = "http") AndAlso (0 <= SiteCheckDomain(U)) Then       'かつドメインがサイト内ならば
                    WebMain.Navigate(U)
                    TsComboSearch.Text = ""
                Else                                        '有効なURLに対して代行
                    U = SiteGet_SearchURL(OptSearchSite, TsComboSearch.Text)
                    WebMain.Navigate(U)

                    '履歴の保存と並び替え＋ブランクでラスト代入
                    If (TsComboSearch.Text <> "ここにURLや商品検索文字列を入力して下さい！") Then
                        ' Only searches are added to the box's history; directly opened URLs are
                        ' not.
                        History(TsComboSearch.ComboBox, True)
                    End If

                    WebMain.Focus() 'フォーカスをコンボより外す。
                End If
        End Select
    End Sub

    '制御文字（特にはリターン）を無効にすることによってBEEP音を消す。
    Private Sub TsComboSearch_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TsComboSearch.KeyPress
        ' Marks Enter as handled at the key-press stage too, which stops the beep the combo box
        ' would otherwise make.
        If e.KeyChar = Chr(Keys.Enter) Then e.Handled = True
    End Sub

    Private Sub TsComboSearch_TextChanged(sender As Object, e As EventArgs) Handles TsComboSearch.TextChanged
        ' The text is written back only when CorrectSecurityCode changes it, which limits the
        ' extra TextChanged that the assignment raises.
        Dim Txt As String = CorrectSecurityCode(TsComboSearch.Text)        'システム依存文字をコードレベルで糾す。
        If Txt <> TsComboSearch.Text Then TsComboSearch.Text = Txt
    End Sub

    '************************************************************************************************************************
    '	タスクリストの設定
    '************************************************************************************************************************
    '追加ボタンの操作
    Private Sub ButtonAdd_Click(sender As Object, e As EventArgs) Handles ButtonAdd.Click
        ' The add button just readies the panel for the item currently held under OPT_HUMAN.
        Call Order_DispReady()
    End Sub

    'ブラウザボタンの操作
    Private Sub ButtonBrowse_Click(sender As Object, e As EventArgs) Handles ButtonBrowse.Click
        ' Opens the held item in the configured external browser, preferring the affiliate URL and
        ' falling back to the detail page URL when that is empty.
        Dim P As String

        'D.Programが0なのは常にアマゾン
        P = DataAmzn(OPT_HUMAN).AffiliateUrl

        '無ければ詳細より
        If (P = "") Then P = DataAmzn(OPT_HUMAN).DetailPageURL

        'ブラウザで起動する。
        Call Browser_OpenByExternal(OptBrowser, P)
    End Sub

    '販売元を強制販売マーケットの隔地位置へへ移動する
    Private Sub ButtonSellerFix_Click(sender As Object, e As EventArgs) Handles ButtonSellerFix.Click
        ' Rebuilds the current page address with the given merchant code through
        ' Amazon_GetMerchantURL and reloads it.
        WebMain.Navigate(Amazon_GetMerchantURL(WebMain.Url.ToString, "AN1VRQENFRJN5"))
    End Sub

    'タスクグリッドのマウスクリックによる操作
    '設定値の反転を行う
    Private Sub GridTask_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridTask.CellClick
        ' Only a click in the tENABLED column toggles the task; clicks in other columns do nothing
        ' here.
        If (GridTask.Columns("tENABLED").Index = e.ColumnIndex) Then     '列が一致するか？
            Call MenuTaskList_ItemClicked(Nothing, New Windows.Forms.ToolStripItemClickedEventArgs(MenuItemChangeEnable))
        End If
    End Sub

    'タスクグリッドのダブルクリックによる操作
    Private Sub GridTask_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles GridTask.CellDoubleClick
        Dim I As Integer
        Dim S As String

        ' Header cells report row -1, so double-clicks on the header are ignored.
        If (e.RowIndex < 0) Then Exit Sub         'ORDTASK番号がマイナスならば行を含まないため不可
        If TsButtonTimer.Checked Then           '監視中状態

            'Select固定モード
            I = GridTask.CurrentRow.Index
            S = ListTask(I).AffiliateUrl

            Call Browser_OpenByExternal(OptBrowser, S)

        Else
            Me.Enabled = False
            Call Order_DispReadyChange(GridTask.CurrentRow.Index)
            Me.Enabled = True
        End If
    End Sub

    'タスクグリッドのマウスクリックによる操作
    Private Sub GridTask_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles GridTask.CellMouseDown
        Dim GT As DataGridView
        Dim FlagMulti As Boolean

        'メニューの入れ替えを行う。
        GridTask.ContextMenuStrip = Nothing
        ' The menu is cleared first, so a menu appears only for a right-click on a data cell while
        ' not watching.
        If (e.Button = MouseButtons.Right) AndAlso Not (TsButtonTimer.Checked) AndAlso (e.ColumnIndex >= 0) AndAlso (e.RowIndex >= 0) Then
            GT = GridTask
            ' With a single selection, or a click outside the selection, the cursor moves to the
            ' clicked row and the single-task menu is used. A click inside a multi-row selection
            ' keeps that selection and uses the range menu.
            If (GridTask.SelectedRows.Count = 1) OrElse Not (GT.Rows(e.RowIndex).Selected) Then '単一選択か、クリックされた場所が選択されていないならば
                Call Order_DispTaskCursor(e.RowIndex, -1)
                FlagMulti = False
            Else
                FlagMulti = True
            End If

            '範囲が一致するか？
            If FlagMulti Then
                GT.ContextMenuStrip = MenuTaskListRange
                ' Mono's grid selects only the clicked row after this event, so the selection is put back afterwards.
                Dim Sel() As Integer = GetSelectedRowsIndex(GT)
                ' BeginInvoke defers the reselection until after the current mouse event has been
                ' processed.
                BeginInvoke(Sub() Array.ForEach(Sel, Sub(I) GT.Rows(I).Selected = True))
            Else
                GT.ContextMenuStrip = MenuTaskList
            End If
        End If
    End Sub

    ' "ドラッグドロップによるデータ受け取り処理"
    Private Sub GridTask_DragDrop(sender As Object, e As DragEventArgs) Handles GridTask.DragDrop, SplitContainerMain.DragDrop
        ' 文字列を受け取った場合
        If e.Data.GetDataPresent(DataFormats.Text) Then
            ' カーソルをビジー状態にする
            Me.Enabled = False

            ' Dropped text goes through the same lookup as Ctrl+V. Unlike the paste path, it
            ' reports both an uncovered site and a text with no item code.
            If Order_SetItemFromURL(e.Data.GetData(DataFormats.Text).ToString) Then
                Call Aws_DispItem_Specification(OPT_HUMAN)
                If Shop_CheckCoveredSite(OPT_HUMAN) Then     '範囲外サイトならば操作しない(IDだけは格上げ)
                    Call Order_DispReady()
                Else
                    MsgBox("この商品は対象外のサイトの商品です。TalveBexでは非対応です。", MsgBoxStyle.Exclamation)
                End If
            Else
                MsgBox("ドロップされたＵＲＬには、対応サイトの商品コードは含まれていませんでした。", MsgBoxStyle.Information)
            End If

            ' カーソルをビジー状態から戻す
            Me.Enabled = True
        End If
    End Sub

    Private Sub GridTask_DragEnter(sender As Object, e As DragEventArgs) Handles GridTask.DragEnter, SplitContainerMain.DragEnter
        ' Only text drops are accepted, as a copy; the same handler serves the grid and the
        ' surrounding split container.
        If e.Data.GetDataPresent(DataFormats.Text) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    'コンテクストメニューの開放
    Private Sub MenuTaskList_Opening(sender As Object, e As CancelEventArgs) Handles MenuTaskList.Opening
        Dim Row As Integer

        If Not (TsButtonTimer.Checked) AndAlso Not (IsNothing(ListTask)) Then
            Row = GridTask.CurrentRow.Index
            ' The range check keeps the row index inside ListTask. The instant-order item is
            ' enabled only when the row's Stock is ORDER_POSSIBLE, and its previous state is kept
            ' while watching.
            If (Row >= 0) AndAlso (UBound(ListTask) >= Row) Then
                If (ListTask(Row).Stock <> STOCK.ORDER_POSSIBLE) Then
                    MenuItemJustOrder.Enabled = False               'カートインされている場合には即注文は全件OFF
                Else
                    MenuItemJustOrder.Enabled = True
                End If
            End If
        End If
    End Sub

End Class
