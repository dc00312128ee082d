' Loads the program's global option values into the option window's controls on Load, one section
' after another, and logs each finished section through PrintC. The values later go back out
' either through TaskRegister, when the task page is showing, or through ButtonApply_Click when
' the window closes; the user cancelling skips both. Sidebar pictures and site tab pages turn the
' mouse position into a help page anchor and open it on click. Their MouseMove handlers test the
' same regions to show a Help cursor there. The text boxes share Enter and MouseDown handlers that
' pass the DoJustFocus flag between them, so a click that gives a box focus leaves its whole text
' selected.
Partial Public Class FormOption
    Inherits System.Windows.Forms.Form

    Private Sub FormOption_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim sRcv1 As String = "", sRcv2 As String = "", sRcvAuth As String = "", sRcvPW As String = ""

        MyFrm.Font_ChangeAll(Me, "")

        ' Prepares the embedded WebTest browser before any page depends on it.
        MyIE.WebBrowser_InitDefault(WebTest, True)

        ' Removing the tab only hides it from the tab strip, so the code can still read its
        ' controls.
        If Not IsExt Then TabSite.TabPages.Remove(TpOTHER)

        PrintC("o Complete Font Setting.", True)
        ' Recorded after Font_ChangeAll has run, so the stored size is the one the form has after
        ' the font change.
        WinSize_X = Width
        WinSize_Y = Height
        ' Gives every payment combo a selection before the stored values are applied by
        ' MyCmb.SetValue further down.
        ComboRakutenPayment(0).SelectedIndex = 0
        ComboRakutenPayment(1).SelectedIndex = 0
        ComboRakutenPayment(2).SelectedIndex = 0
        ComboRakutenPayment(3).SelectedIndex = 0
        ' Keeps the label's font name and size and changes only the style to bold.
        LabelTitle.Font = New Font(LabelTitle.Font.Name, LabelTitle.Font.Size, FontStyle.Bold)
        PrintC("o Complete Control Setting.", True)

        ''基本設定_______________________________________________________
        '計測設定
        RadioTourStyle(OptTourStyle).Checked = True
        CheckOnlyOnce.Checked = OptOnlyOnce
        CheckRetry.Checked = OptRetry

        With GridColor
            ' Two preview rows: row 0 shows enabled tasks and row 1 shows disabled ones. Each gets
            ' the same sample title, time and price so the user can compare colours side by side.
            .Rows.Add(2)
            .Rows(0).HeaderCell.Value = "有効→"
            .Rows(0).HeaderCell.ToolTipText = "この行のセルをダブルクリックすると、有効タスクの配色を設定できます。"
            .Rows(1).HeaderCell.Value = "無効→"
            .Rows(1).HeaderCell.ToolTipText = "この行のセルをダブルクリックすると、無効タスクの配色を設定できます。"
            .Rows(0).Cells("cENABLED").Value = FormMain.ImageListGridEnabled.Images.Item("ENABLE")
            .Rows(0).Cells("cNORMAL").Value = "タイトル"
            .Rows(0).Cells("cTIME").Value = "12:00"
            .Rows(0).Cells("cPRICE").Value = 15000
            .Rows(1).Cells("cENABLED").Value = FormMain.ImageListGridEnabled.Images.Item("DISABLE")
            .Rows(1).Cells("cNORMAL").Value = "タイトル"
            .Rows(1).Cells("cTIME").Value = "12:00"
            .Rows(1).Cells("cPRICE").Value = 15000
            .Rows(0).Cells("cNORMAL").ToolTipText = "このセルをダブルクリックすると、有効なタスクの文字色を変更できます。"
            .Rows(0).Cells("cTIME").ToolTipText = "このセルをダブルクリックすると、有効なタスクの残り時間の文字色を変更できます。"
            .Rows(0).Cells("cPRICE").ToolTipText = "このセルをダブルクリックすると、有効なタスクの現在価格の文字色を変更できます。"
            .Rows(0).Cells("cBACK").ToolTipText = "このセルをダブルクリックすると、有効なタスクの背景色を変更できます。"
            .Rows(1).Cells("cNORMAL").ToolTipText = "このセルをダブルクリックすると、無効なタスクの文字色を変更できます。"
            .Rows(1).Cells("cTIME").ToolTipText = "このセルをダブルクリックすると、無効なタスクの残り時間の文字色を変更できます。"
            .Rows(1).Cells("cPRICE").ToolTipText = "このセルをダブルクリックすると、無効なタスクの現在価格の文字色を変更できます。"
            .Rows(1).Cells("cBACK").ToolTipText = "このセルをダブルクリックすると、無効なタスクの背景色を変更できます。"

            ' OptColor stores Win32 COLORREF integers, so FromWin32 reads the low byte as red. For
            ' example &H0000FF becomes pure red and &HFF0000 becomes pure blue. Columns 1–3 are
            ' picked by position here, while the code above picks cells by name, so the grid's
            ' column order must stay normal, time, price. The background colour goes on the row's
            ' DefaultCellStyle so it covers every cell, including the image cell.
            GridColor.Item(1, 0).Style.ForeColor = ColorTranslator.FromWin32(OptColor(0, GRID_COLOR.NORMAL)) _
            : GridColor.Item(2, 0).Style.ForeColor = ColorTranslator.FromWin32(OptColor(0, GRID_COLOR.TIME)) _
            : GridColor.Item(3, 0).Style.ForeColor = ColorTranslator.FromWin32(OptColor(0, GRID_COLOR.PRICE)) _
            : .Rows(0).DefaultCellStyle.BackColor = ColorTranslator.FromWin32(OptColor(0, GRID_COLOR.BACK))
            GridColor.Item(1, 1).Style.ForeColor = ColorTranslator.FromWin32(OptColor(1, GRID_COLOR.NORMAL)) _
            : GridColor.Item(2, 1).Style.ForeColor = ColorTranslator.FromWin32(OptColor(1, GRID_COLOR.TIME)) _
            : GridColor.Item(3, 1).Style.ForeColor = ColorTranslator.FromWin32(OptColor(1, GRID_COLOR.PRICE)) _
            : .Rows(1).DefaultCellStyle.BackColor = ColorTranslator.FromWin32(OptColor(1, GRID_COLOR.BACK))
        End With

        '効果音設定
        With Me
            ' The three sound path boxes show the stored paths as they are, with no check that the
            ' files exist.
            .TextSoundNotify.Text = OptSound
            .TextSoundSuccess.Text = OptSoundSuccess
            .TextSoundAuth.Text = OptSoundAuth
        End With


        ''ブラウザ設定_______________________________________________________
        With Me

            .TextBrowser.Text = OptBrowser

            ' Each browser path is built as folder & "\" & exe name and is blanked when no file
            ' exists there. The buttons below are enabled only when their path is not empty.
            BrowserIe = GetAppFolder("IE") & "\" & GetAppExeName("IE")
            If Not IO.File.Exists(BrowserIe) Then BrowserIe = ""
            BrowserFf = GetAppFolder("FF") & "\" & GetAppExeName("FF")
            If Not IO.File.Exists(BrowserFf) Then BrowserFf = ""
            BrowserOp = GetAppFolder("OP") & "\" & GetAppExeName("OP")
            If Not IO.File.Exists(BrowserOp) Then BrowserOp = ""
            BrowserGc = GetAppFolder("GC") & "\" & GetAppExeName("GC")
            If Not IO.File.Exists(BrowserGc) Then BrowserGc = ""
            BrowserVv = GetAppFolder("VV") & "\" & GetAppExeName("VV")
            If Not IO.File.Exists(BrowserVv) Then BrowserVv = ""
            ' Below version 10 this entry gets the same file check as the others. From 10 on it
            ' keeps only the folder result, with no existence check, so its button is enabled
            ' whenever GetAppFolder returns anything.
            If Windows_GetVersionCode() < 10 Then
                BrowserEd = GetAppFolder("ED") & "\" & GetAppExeName("ED")
                If Not IO.File.Exists(BrowserEd) Then BrowserEd = ""
            Else
                BrowserEd = GetAppFolder("ED")
            End If
            .ButtonBrowser_0.Enabled = (BrowserIe <> "")
            .ButtonBrowser_1.Enabled = (BrowserEd <> "")
            .ButtonBrowser_2.Enabled = (BrowserFf <> "")
            .ButtonBrowser_3.Enabled = (BrowserOp <> "")
            .ButtonBrowser_4.Enabled = (BrowserGc <> "")
            .ButtonBrowser_5.Enabled = (BrowserVv <> "")
        End With
        PrintC("o Complete Basic Setting.", True)

        ''ネットワーク_______________________________________________________
        Dim asRcv As String()
        Dim sRcv As String

        'メール処理
        Call Mail_SplitCommandLine(OptMailFrAddress, sRcv1, sRcvAuth, sRcvPW, sRcv2)
        ' OptMailSMTP is stored as "host:port:timeout". For example "host:587:30" fills the host
        ' box, port 587 and a 30 second timeout. A trailing part that is missing leaves that
        ' control's current text as it is.
        asRcv = Split(OptMailSMTP, ":")
        If UBound(asRcv) >= 0 Then
            Me.TextMailSMTP.Text = asRcv(0)
            If UBound(asRcv) >= 1 Then Me.TextMailPort.Text = asRcv(1)
            If UBound(asRcv) >= 2 Then Me.UpDownMailTimeOut.Text = asRcv(2)
        Else
            Me.TextMailSMTP.Text = ""
            Me.TextMailPort.Text = "25"
            Me.UpDownMailTimeOut.Text = "10"
        End If
        ' The sender address, account, password and auth method all come from the single
        ' OptMailFrAddress string, as split by Mail_SplitCommandLine above.
        Me.TextMailFrAddress.Text = sRcv1
        Me.TextMailToAddress.Text = OptMailToAddress
        Me.CheckUseSSL.Checked = OptMailUseSSL

        Me.TextAuthAccount.Text = sRcvAuth
        Me.TextAuthPassword.Text = sRcvPW
        ' UCase makes the stored method name case-insensitive, so "login" picks index 1. A value
        ' that matches no case leaves the combo's selection unchanged.
        Select Case UCase(sRcv2)
            Case "" : Me.ComboAuth.SelectedIndex = 0
            Case "LOGIN" : Me.ComboAuth.SelectedIndex = 1
            Case "CRAM-MD5" : Me.ComboAuth.SelectedIndex = 2
            Case "PLAIN" : Me.ComboAuth.SelectedIndex = 3
        End Select


        Me.CheckMailIsText.Checked = OptMailIsText
        Me.CheckReportMail.Checked = OptReportMail

        'プロキシ
        sRcv = OptProxy
        ' A proxy is stored as "host:port". A leading "*" keeps the address but marks it as turned
        ' off. For example "*proxy:8080" leaves the box unchecked but still fills address "proxy"
        ' and port "8080".
        If OptProxy = "" Or Strings.Left(OptProxy, 1) = "*" Then
            Me.CheckProxyUse.Checked = False
        Else
            Me.CheckProxyUse.Checked = True
        End If
        If OptProxy <> "" Then    ' データを読み込む
            ' Replace takes out every "*", not only the leading one, before the host and port are
            ' split.
            sRcv = Replace(sRcv, "*", "")
            asRcv = Split(sRcv, ":")
            Me.TextProxyAdrs.Text = asRcv(0)
            If UBound(asRcv) >= 1 Then Me.TextProxyPort.Text = asRcv(1)
        Else
            Me.TextProxyAdrs.Text = ""
            Me.TextProxyPort.Text = ""
        End If
        ' Calls the checkbox's click handler directly so the controls that depend on it match the
        ' state just loaded.
        CheckProxyUse_Click(Nothing, Nothing)
        PrintC("o Complete Network Setting.", True)

        ''アカウント_______________________________________________________
        Dim i As Integer

        '自動的に購入するサイト

        'オムニ７
        TextSevenUserID.Text = OptSevenUserID
        TextSevenPW.Text = OptSevenPW
        TextTestPage(TalveBex.Site.CONTROL_INDEX.SEVEN).Text = OptSevenTestPage
        ' The timeout is stored in milliseconds but shown in seconds, with a 15 second floor. 8000
        ' ms shows as 15, and 42500 ms shows as 42 because \ truncates. Value throws if the result
        ' falls outside the control's range.
        UpDownTimeOut(TalveBex.Site.CONTROL_INDEX.SEVEN).Value = Math.Max(15000, OptSevenTimeOut) \ 1000
        ComboMethod_Seven.SelectedIndex = OptSevenMethod
        CheckSevenCartEmpty.Checked = OptSevenCartEmpty
        ' Run after this site's settings are loaded, so the schedule button icon is refreshed for
        ' the same site index.
        Call Schedule.Disp_ScheduleButtonIcon(TalveBex.Site.CONTROL_INDEX.SEVEN)

        '楽天
        TextRakutenUserID.Text = OptRakutenUserID
        TextRakutenPW.Text = OptRakutenPW
        ' Goes over the stored payment array by its own bounds. ComboRakutenPayment therefore
        ' needs at least that many entries; four are set up above.
        For i = 0 To UBound(OptRakutenPayment)
            Call MyCmb.SetValue(ComboRakutenPayment(i), OptRakutenPayment(i), 0)
        Next
        TextRakutenFreeText.Text = OptRakutenFreeText
        CheckRakutenExt.Checked = OptRakutenExt
        TextTestPage(TalveBex.Site.CONTROL_INDEX.RAKUTEN_BOOKS).Text = OptRakutenBooksTestPage
        TextTestPage(TalveBex.Site.CONTROL_INDEX.RAKUTEN_ICHIBA).Text = OptRakutenIchibaTestPage
        TextTestPage(TalveBex.Site.CONTROL_INDEX.RAKUTEN_BIC).Text = OptRakutenBicTestPage
        ' Only the RAKUTEN_BOOKS index gets a timeout control value, although the three test pages
        ' above and the icons below use separate indexes.
        UpDownTimeOut(TalveBex.Site.CONTROL_INDEX.RAKUTEN_BOOKS).Value = Math.Max(15000, OptRakutenTimeOut) \ 1000
        ComboMethod_Rakuten.SelectedIndex = OptRakutenMethod
        CheckRakutenCartEmpty.Checked = OptRakutenCartEmpty
        Call Schedule.Disp_ScheduleButtonIcon(TalveBex.Site.CONTROL_INDEX.RAKUTEN_BOOKS)
        Call Schedule.Disp_ScheduleButtonIcon(TalveBex.Site.CONTROL_INDEX.RAKUTEN_ICHIBA)
        Call Schedule.Disp_ScheduleButtonIcon(TalveBex.Site.CONTROL_INDEX.RAKUTEN_BIC)

        'Amazon
        TextAmazonEMail.Text = OptAmazonEMail
        TextAmazonPW.Text = OptAmazonPW
        CheckAmazonExt.Checked = OptAmazonExt
        TextTestPage(TalveBex.Site.CONTROL_INDEX.AMAZON).Text = OptAmazonTestPage
        ' Unlike the two timeouts above, this one has a 10 second floor and is set through Text
        ' instead of Value. For example 4000 ms shows "10".
        UpDownTimeOut(TalveBex.Site.CONTROL_INDEX.AMAZON).Text = CStr(Math.Max(10000, OptAmazonTimeOut) \ 1000)
        ComboMethod_Amazon.SelectedIndex = OptAmazonMethod
        Call Schedule.Disp_ScheduleButtonIcon(TalveBex.Site.CONTROL_INDEX.AMAZON)

        'その他のサイト
        TextTestPage_BicCamera.Text = OptBicTestPage
        TextTestPage_YodobashiCamera.Text = OptYodobashiTestPage
        TextTestPage_Sofmap.Text = OptSofmapTestPage
        TextTestPage_YahooShopping.Text = OptYahooTestPage
        TextTestPage_Lohaco.Text = OptLohacoTestPage
        TextTestPage_Askul.Text = OptAskulTestPage
        PrintC("o Complete Account Setting.", True)

        ''☆その他設定_______________________________________________________
        'シェルコンテキストメニュー
        Const ALIAS_NAME As String = "ByTalveBex"
        Const TYPE_CLASSES As Integer = -1
        ' The checkbox and its tooltip both follow whether the context menu entry is registered
        ' now. The tooltip tells the user whether clicking will add the entry or remove it.
        If RegIEContextMenu_Check(ALIAS_NAME, TYPE_CLASSES) Then
            Me.CheckContextMenu.Checked = True
            ToolTipOption.SetToolTip(Me.CheckContextMenu, "既に、設定済です。ここをクリックすると、インターネットエクスプローラーの右クリックメニューから「nortetoで開く」を削除します。")
        Else
            Me.CheckContextMenu.Checked = False
            ToolTipOption.SetToolTip(Me.CheckContextMenu, "現在、未設定です。ここをクリックすると、インターネットエクスプローラーの右クリックメニューに「nortetoで開く」を追加します。")
        End If
        PrintC("o Complete Context Menu Setting.", True)

        ''内蔵ブラウザ設定_______________________________________________________
        Me.GroupIE.Text = "内蔵ブラウザ IE " & MyIE.WebBrowser_GetVersionIE()
        With Me
            .UpDownMaxConnections.Value = OptMaxConnections

            ' Shows the user agent MyWeb is using now, not a stored option.
            .TextUserAgent.Text = MyWeb.UserAgent
        End With
        PrintC("o Complete Internal Browser Setting.", True)

        ''コマンドライン_______________________________________________________
        If Environ_CheckPath(AppPath) Then
            ButtonSetPath.Enabled = False
            ButtonSetPath.Image = My.Resources.Path_Enable
            ToolTipOption.SetToolTip(Me.ButtonSetPath, "既に設定してあるので、再設定する必要はありません。")
        Else
            ToolTipOption.SetToolTip(Me.ButtonSetPath, "クリックすると、パスを追加します。")
        End If
        PrintC("o Complete Command Line Setting.", True)

        ''☆初回起動_______________________________________________________
        If Not IO.File.Exists(FileNameINI) Then
            MsgBox("ようこそPelraLixへ！" & vbCrLf _
                    & "初回起動なので、環境設定をします。" & vbCrLf _
                    & "よくわからない場合は、オンラインマニュアルを参照してください。" & vbCrLf & vbCrLf _
                    & "※全ての項目は、後でいつでも変更できます。", MsgBoxStyle.Information)
            Call LaunchApplication_by_File("Explorer", "https://www.help-manual.example/Page_0_HowTo.htm#Option", True, ProcessWindowStyle.Normal, False)
        End If
    End Sub

    ''' <summary>
    ''' 表示_________________________
    ''' </summary>
    Private Sub FormOption_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        ' Started on Shown rather than Load, so the 100 ms checks run only once the window is
        ' visible. FormClosed stops the timer again.
        TimerCheckOption.Interval = 100
        TimerCheckOption.Enabled = True

        ' Moves the splitter past the client width by two splitter widths, so the second panel
        ' starts outside the visible area. For example a width of 600 with a splitter of 4 gives a
        ' distance of 608.
        If SplitContainerOption.SplitterDistance < Me.ClientSize.Width Then _
            SplitContainerOption.SplitterDistance = Me.ClientSize.Width + SplitContainerOption.SplitterWidth * 2
    End Sub

    ''' <summary>
    ''' 閉じるボタンが押された時_________________________
    ''' </summary>
    Private Sub FormOption_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' With IsCancel set nothing is saved. If the task page is showing and IsRemove is not set,
        ' a False result from TaskRegister keeps the window open so the entry can be corrected. In
        ' every other case the settings are applied, and that path never blocks the close.
        If Not IsCancel Then
            If TabPageTask.Visible AndAlso Not IsRemove Then
                If Not TaskRegister() Then e.Cancel = True
            Else
                Call ButtonApply_Click(Nothing, Nothing)
            End If
        End If
    End Sub

    ''' <summary>
    ''' 閉じた時_________________________
    ''' </summary>
    Private Sub FormOption_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Stops any sound still playing, whether started by a preview or a test, before the form
        ' is disposed below.
        Call MyMed.SoundStop()
        Call MediaStop("")

        ' After this the instance is disposed and cannot be shown again, so each opening needs a
        ' new FormOption. The check timer is not among disposed components, so it is stopped here.
        TimerCheckOption.Enabled = False
        Call Dispose()
    End Sub


    ''サイドバーの上にマウスが来たとき_________________________
    Private Sub PictureSidebar_Task_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureSideBarAccount.MouseClick, PictureSideBarNetwork.MouseClick, PictureSideBarOption.MouseClick, PictureSideBarTaskAdd.MouseClick
        Dim sURL As String = ""
        ' e.Y is measured inside the sidebar picture. Adding the picture's Top turns it into the
        ' form's coordinate space, where the group boxes' Top and Bottom are measured. For example
        ' a picture at Top 40 clicked at e.Y 100 gives y 140, which falls in a group spanning
        ' 120–200.
        Dim OffsetY As Integer = CType(sender, PictureBox).Top
        Dim y As Integer

        Select Case CType(sender, PictureBox).Name
            Case "PictureSideBarTaskAdd"
                'タスク登録
                y = e.Y + OffsetY
                ' Both bounds are inclusive, and the first region that matches wins.
                If y >= Me.ButtonBrowse.Top AndAlso y <= Me.ButtonBrowse.Bottom Then
                    sURL = "/Page_2_AddTask.htm#Task_ItemInformation"

                ElseIf y >= Me.GroupInterval.Top AndAlso y <= Me.GroupPeriod.Bottom Then
                    sURL = "/Page_2_AddTask.htm#Task_Condition"

                ElseIf y >= Me.GroupAction.Top AndAlso y <= Me.GroupAction.Bottom Then
                    sURL = "/Page_2_AddTask.htm#Task_Action"

                End If

            Case "PictureSideBarOption"
                '基本設定

                '計測設定
                '背景色設定
                '効果音設定
                '内蔵ブラウザ設定
                'コマンドライン設定
                y = e.Y + OffsetY
                If y >= Me.GroupTour.Top AndAlso y <= Me.GroupTour.Bottom Then
                    sURL = "/Page_6_Option.htm#Style"

                ElseIf y >= Me.GroupColor.Top AndAlso y <= Me.GroupColor.Bottom Then
                    sURL = "/Page_6_Option.htm#Color"

                ElseIf y >= Me.GroupOther.Top AndAlso y <= Me.GroupOther.Bottom Then
                    sURL = "/Page_6_Option.htm#Alarm"

                ElseIf y >= Me.GroupIE.Top AndAlso y <= Me.GroupIE.Bottom Then
                    sURL = "/Page_6_Option.htm#Tuning"

                ElseIf y >= Me.groupCommand.Top AndAlso y <= Me.groupCommand.Bottom Then
                    sURL = "/Page_6_Option.htm#CommandLine"

                End If

            Case "PictureSideBarNetwork"
                'ネットワーク

                'メール処理設定
                'シェル拡張設定
                'プロキシ設定
                y = e.Y + OffsetY
                If y >= Me.GroupMail.Top AndAlso y <= Me.GroupMail.Bottom Then
                    sURL = "/Page_6_Option.htm#Mail"

                ElseIf y >= Me.GroupContextMenu.Top AndAlso y <= Me.GroupContextMenu.Bottom Then
                    sURL = "/Page_6_Option.htm#ContextMenu"

                ElseIf y >= Me.GroupProxyUse.Top AndAlso y <= Me.GroupProxyUse.Bottom Then
                    sURL = "/Page_6_Option.htm#Proxy"

                End If

            Case "PictureSideBarAccount"
                'アカウント
                Dim sID As String
                Dim nGet As Integer = 1
                ' The account sidebar ignores the click position. Its anchor comes from the text
                ' MyStr.MidToken cuts from the selected site tab's tooltip with "で". That text
                ' must exactly match one of the labels below, or nothing opens.
                sID = MyStr.MidToken(nGet, TabSite.SelectedTab.ToolTipText, "", "で")
                Select Case sID
                    Case "オムニ７"
                        sURL = "/Page_6_Option.htm#Account_SevenNetShopping"

                    Case "楽天ブックス・楽天市場・楽天ビック"
                        sURL = "/Page_6_Option.htm#Account_Rakuten"

                    Case "Amazon"
                        sURL = "/Page_6_Option.htm#Account_Amazon"

                End Select
        End Select


        '実行
        If sURL <> "" Then LaunchApplication_by_File("Explorer", "https://www.help-manual.example" & sURL, True, ProcessWindowStyle.Normal, False)

    End Sub

    ''' <summary>
    ''' Tests the same regions as the click handler, so the Help cursor appears exactly where a
    ''' click opens a page. When group boxes are moved or added, both handlers must change together.
    ''' </summary>
    Private Sub PictureSidebar_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles PictureSideBarAccount.MouseMove, PictureSideBarNetwork.MouseMove, PictureSideBarOption.MouseMove, PictureSideBarTaskAdd.MouseMove
        Dim bReturn As Boolean = False
        Dim OffsetY As Integer = CType(sender, PictureBox).Top
        Dim y As Integer

        Select Case CType(sender, PictureBox).Name
            Case "PictureSideBarTaskAdd"
                'タスク登録

                y = e.Y + OffsetY
                If y >= Me.ButtonBrowse.Top AndAlso y <= Me.ButtonBrowse.Bottom Then
                    bReturn = True

                ElseIf y >= Me.GroupInterval.Top AndAlso y <= Me.GroupPeriod.Bottom Then
                    bReturn = True

                ElseIf y >= Me.GroupAction.Top AndAlso y <= Me.GroupAction.Bottom Then
                    bReturn = True

                End If

            Case "PictureSideBarOption"
                '基本設定

                '計測設定
                '背景色設定
                '効果音設定
                '内蔵ブラウザ設定
                'コマンドライン設定
                y = e.Y + OffsetY
                If y >= Me.GroupTour.Top AndAlso y <= Me.GroupTour.Bottom Then
                    bReturn = True

                ElseIf y >= Me.GroupColor.Top AndAlso y <= Me.GroupColor.Bottom Then
                    bReturn = True

                ElseIf y >= Me.GroupOther.Top AndAlso y <= Me.GroupOther.Bottom Then
                    bReturn = True

                ElseIf y >= Me.GroupIE.Top AndAlso y <= Me.GroupIE.Bottom Then
                    bReturn = True

                ElseIf y >= Me.groupCommand.Top AndAlso y <= Me.groupCommand.Bottom Then
                    bReturn = True

                End If

            Case "PictureSideBarNetwork"
                'ネットワーク

                'メール処理設定
                'シェル拡張設定
                'プロキシ設定
                y = e.Y + OffsetY
                If y >= Me.GroupMail.Top AndAlso y <= Me.GroupMail.Bottom Then
                    bReturn = True

                ElseIf y >= Me.GroupContextMenu.Top AndAlso y <= Me.GroupContextMenu.Bottom Then
                    bReturn = True

                ElseIf y >= Me.GroupProxyUse.Top AndAlso y <= Me.GroupProxyUse.Bottom Then
                    bReturn = True

                End If

            ' The Help cursor shows anywhere on the account sidebar, even though a click opens
            ' nothing when the tab tooltip matches no label.
            Case "PictureSideBarAccount"
                'アカウント

                bReturn = True

        End Select


        ' Cursor.Current lasts only until the next mouse message, so it is set again on every
        ' move.
        Cursor.Current = If(bReturn, Cursors.Help, Cursors.Default)
    End Sub

    ''サイトのタブの上にマウスが来たとき____________________________
    Private Sub TabSitePage_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles tpAMAZON.MouseMove, tpRAKUTEN.MouseMove, tpSEVEN.MouseMove
        ' A fixed rectangle in tab page coordinates: x from 324 to 440 and y from 7 to 21.
        ' MouseDown uses the same numbers, so both must change together if the heading moves.
        If e.X >= 324 And e.X < 441 And e.Y >= 7 And e.Y < 22 Then
            Cursor.Current = Cursors.Help
        Else
            Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Puts the cursor back when the pointer leaves the page, because no MouseMove fires outside it
    ''' to reset the cursor.
    ''' </summary>
    Private Sub TabSitePage_MouseLeave(sender As Object, e As System.EventArgs) Handles tpAMAZON.MouseLeave, tpRAKUTEN.MouseLeave, tpSEVEN.MouseLeave
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub TabSitePage_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles tpAMAZON.MouseDown, tpRAKUTEN.MouseDown, tpSEVEN.MouseDown
        If e.X >= 324 And e.X < 441 And e.Y >= 7 And e.Y < 22 Then
            Dim sURL As String = ""
            Dim sID As String
            Dim nGet As Integer = 1
            ' Uses the sending tab page's own tooltip, while the sidebar handler uses
            ' TabSite.SelectedTab. The label text must match exactly for a page to open.
            sID = MyStr.MidToken(nGet, CType(sender, TabPage).ToolTipText, "", "で")
            Select Case sID
                Case "オムニ７"
                    sURL = "/Page_7_Site.htm#SevenNetShopping"

                Case "楽天ブックス・楽天市場・楽天ビック"
                    sURL = "/Page_7_Site.htm#RakutenBooks"

                Case "Amazon"
                    sURL = "/Page_7_Site.htm#Amazon"

            End Select


            '実行
            If sURL <> "" Then LaunchApplication_by_File("Explorer", "https://www.help-manual.example" & sURL, True, ProcessWindowStyle.Normal, False)
        End If

    End Sub

    ''リンクラベルがクリックされた時____________________________
    Private Sub PictureLinkHelp_Click(sender As System.Object, e As System.EventArgs) Handles PictureOrderTest_Seven.Click, PictureOrderTest_Rakuten.Click, PictureOrderTest_RakutenBooks.Click, PictureHelp_CommandLine.Click, PictureHelp_SendMail.Click, PictureHelp_ProxyServer.Click, PictureHelp_ContextMenu.Click, PictureOrderTest_RakutenBic.Click, PictureHelp_AddTask.Click, PictureOrderTest_Amazon.Click
        Dim sURL As String = ""

        ' One handler serves every help picture and picks the page from the control's Name.
        ' Renaming a picture in the designer needs a matching change to its case here.
        Select Case CType(sender, PictureBox).Name
            Case "PictureHelp_AddTask"
                sURL = "/Page_2_AddTask.htm"
            Case "PictureHelp_SendMail"
                sURL = "/Page_6_Option.htm#Mail"
            Case "PictureHelp_SevenApiAccount"
                sURL = "/Page_7_Site.htm#SevenNetShopping_GetApiAccount"
            Case "PictureHelp_SubInstaller"
                sURL = "/Page_8_Advance.htm#SubInstaller"
            Case "PictureHelp_CommandLine"
                sURL = "/Page_6_Option.htm#CommandLine"
            Case "PictureHelp_ContextMenu"
                sURL = "/Page_6_Option.htm#ContextMenu"
            Case "PictureHelp_ProxyServer"
                sURL = "/Page_6_Option.htm#Proxy"

            Case "PictureOrderTest_Seven"
                sURL = "/Page_6_Option.htm#Account_SevenNetShopping"
            ' Three order test pictures share one account anchor.
            Case "PictureOrderTest_RakutenBooks", "PictureOrderTest_Rakuten", "PictureOrderTest_RakutenBic"
                sURL = "/Page_6_Option.htm#Account_Rakuten"
            Case "PictureOrderTest_Amazon"
                sURL = "/Page_6_Option.htm#Account_Amazon"

        End Select


        '実行
        If sURL <> "" Then LaunchApplication_by_File("Explorer", "https://www.help-manual.example" & sURL, True, ProcessWindowStyle.Normal, False)
    End Sub

    ''テキストボックスの文字列を設定する際に行うイベント______________________________
    Private Sub Text_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextTestPage_Seven.TextChanged, TextSevenPW.TextChanged, TextSevenUserID.TextChanged, TextTestPage_Rakuten.TextChanged, TextTestPage_RakutenBooks.TextChanged, TextRakutenFreeText.TextChanged, TextRakutenPW.TextChanged, TextRakutenUserID.TextChanged, TextTestPage_RakutenBic.TextChanged, TextTestPage_Amazon.TextChanged, TextTestPage_BicCamera.TextChanged, TextTestPage_Askul.TextChanged, TextTestPage_Lohaco.TextChanged, TextTestPage_YahooShopping.TextChanged, TextTestPage_Sofmap.TextChanged, TextTestPage_YodobashiCamera.TextChanged
        Dim o As TextBox = CType(sender, TextBox)
        ' Every edit replaces the text with what MyStr.CorrectSecurityCode returns. Assigning Text
        ' raises TextChanged again, so the correction is applied once more to its own output.
        o.Text = MyStr.CorrectSecurityCode(o.Text)
    End Sub

    ''フォーカスが当たった時にテキストを選択状態にする（１）_____________________________
    Private Sub Text_Enter(sender As System.Object, e As System.EventArgs) Handles TextTestPage_Seven.Enter, TextSevenPW.Enter, TextSevenUserID.Enter, TextTestPage_Rakuten.Enter, TextTestPage_RakutenBooks.Enter, TextRakutenFreeText.Enter, TextRakutenPW.Enter, TextRakutenUserID.Enter, TextBrowser.Enter, TextAuthAccount.Enter, TextAuthPassword.Enter, TextMailFrAddress.Enter, TextMailToAddress.Enter, TextMailSMTP.Enter, TextProxyPort.Enter, TextProxyAdrs.Enter, TextTestPage_RakutenBic.Enter, TextSoundSuccess.Enter, TextTestPage_Amazon.Enter, TextTestPage_BicCamera.Enter, TextTestPage_Askul.Enter, TextTestPage_Lohaco.Enter, TextTestPage_YahooShopping.Enter, TextTestPage_Sofmap.Enter, TextTestPage_YodobashiCamera.Enter, TextSoundAuth.Enter, TextSoundNotify.Enter, TextUserAgent.Enter
        ' Selects everything when focus arrives. The mouse press that gave the focus would then
        ' place the caret and clear that selection, so DoJustFocus marks that focus has only just
        ' arrived.
        CType(sender, TextBox).SelectAll()
        DoJustFocus = True
    End Sub

    ''フォーカスが当たった時にテキストを選択状態にする（２）_____________________________
    Private Sub Text_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles TextTestPage_Seven.MouseDown, TextSevenPW.MouseDown, TextSevenUserID.MouseDown, TextTestPage_Rakuten.MouseDown, TextTestPage_RakutenBooks.MouseDown, TextRakutenFreeText.MouseDown, TextRakutenPW.MouseDown, TextRakutenUserID.MouseDown, TextBrowser.MouseDown, TextAuthAccount.MouseDown, TextAuthPassword.MouseDown, TextMailFrAddress.MouseDown, TextMailToAddress.MouseDown, TextMailSMTP.MouseDown, TextProxyPort.MouseDown, TextProxyAdrs.MouseDown, TextTestPage_RakutenBic.MouseDown, TextSoundSuccess.MouseDown, TextTestPage_Amazon.MouseDown, TextTestPage_BicCamera.MouseDown, TextTestPage_Askul.MouseDown, TextTestPage_Lohaco.MouseDown, TextTestPage_YahooShopping.MouseDown, TextTestPage_Sofmap.MouseDown, TextTestPage_YodobashiCamera.MouseDown, TextSoundAuth.MouseDown, TextSoundNotify.MouseDown, TextUserAgent.MouseDown
        ' Selects all again only for the first press after focus arrives, then clears the flag so
        ' later clicks place the caret normally. After tabbing in, the flag stays set until the
        ' next click in any of these boxes.
        If DoJustFocus Then CType(sender, TextBox).SelectAll() : DoJustFocus = False
    End Sub

End Class
