' Event handlers for the options dialog. ButtonApply_Click is the central routine: ButtonOK_Click
' and ButtonRemove_Click call it first, and it copies every setting control into the shared Opt*
' values. It then saves them with SaveInit(""), refreshes the task display, and may restart the
' application when the proxy or embedded-browser settings changed. Most other handlers only keep
' enabled and visible states, tab selection and colour previews in step with the user's choices.
' Many handlers read the item at DataAmzn(OPT_CHECK) for its site, URLs and choice data, so that
' index must point at the item being edited while the form is open. IsCancel and IsRemove are set
' before Close to record how the dialog was left.
Option Strict Off
Option Explicit On

Imports System.IO
Imports TalveBex.Common
Imports TalveBex.Order
Imports TalveBex.Access

Partial Public Class FormOption
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The form closes only when TaskRegister reports success; on False it stays open so the user
    ''' can correct the input.
    ''' </summary>
    Private Sub ButtonRegist_Click(sender As Object, e As EventArgs) Handles ButtonRegist.Click
        If TaskRegister() Then Me.Close()
    End Sub

    Private Sub ButtonRemove_Click(sender As Object, e As EventArgs) Handles ButtonRemove.Click
        ' Current settings are applied and saved before the item is removed, so option changes
        ' made in this session are not lost.
        ButtonApply_Click(Nothing, Nothing)

        IsRemove = True
        ' The list entry is found by the pair of site name and detail page URL of the edited item;
        ' -1 means no match, so nothing is removed but the form still closes.
        Dim i As Integer = Order_ListGetNumber(TalveBex.Site.DataSite(DataAmzn(OPT_CHECK).SiteIndex).Name, DataAmzn(OPT_CHECK).DetailPageURL)
        If i <> -1 Then Call Order.Order_ListRemove(i, True)

        Me.Close()
    End Sub

    Private Sub ButtonRegistCancel_Click(sender As Object, e As EventArgs) Handles ButtonRegistCancel.Click
        ' The flag is set before Close so the closing path can tell a cancel from an OK or Apply.
        IsCancel = True
        Me.Close()
    End Sub

#Region "フォーム左下のボタン"

    '決定ボタンＣｌｉｃｋイベント
    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK_2.Click, ButtonOK_1.Click, ButtonOK_0.Click

        'オプション設定を適用する
        ButtonApply_Click(Nothing, Nothing)

        'フォームをアンロードする
        Me.Close()

    End Sub

    'キャンセルボタンＣｌｉｃｋイベント
    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel_0.Click, ButtonCancel_1.Click, ButtonCancel_2.Click

        'フォームをアンロードする
        IsCancel = True
        Me.Close()

    End Sub

    '適用ボタンＣｌｉｃｋイベント
    Private Sub ButtonApply_Click(sender As Object, e As EventArgs) Handles _
        ButtonApply_0.Click, ButtonApply_1.Click, ButtonApply_2.Click

        ' The previous proxy, connection count and user agent are captured so that changes can be
        ' detected after the controls are read.
        Dim proxyOld As String
        Dim uaChanged As Boolean
        Dim iexpConnectPerProcessOld As Integer
        Dim uaOld As String
        Dim restart As Boolean


        '注文パターン設定
        For i As Integer = 0 To 5 Step 1
            ' With no radio checked, OptTourStyle keeps its previous value; if several were
            ' checked, the highest index would win. Example: RadioTourStyle(3) checked gives
            ' OptTourStyle = 3.
            If RadioTourStyle(i).Checked Then
                OptTourStyle = i
            End If
        Next i

        '一度確定した商品は再度欠品しても再度入荷を調べない
        OptOnlyOnce = CheckOnlyOnce.Checked

        'エラーリトライ価格を下回っても再度リトライする
        OptRetry = CheckRetry.Checked

        'グリッドの色（バッグは色を取得できないので、決めうちで取得）
        For i As Integer = 0 To 1
            ' OptColor(i, j) uses row i (0 or 1) of GridColor and slots j = 0..3; foreground slots
            ' come from grid column j+1, so i=1, j=0 reads cell (1, 1).
            For j As Integer = 0 To 3
                ' The background slot is not a cell colour but the row's
                ' DefaultCellStyle.BackColor, matching how ButtonColor_Click and the double-click
                ' editor set it.
                If j <> GRID_COLOR.BACK Then
                    OptColor(i, j) = ColorTranslator.ToWin32(GridColor(j + 1, i).Style.ForeColor)
                Else
                    ' ToWin32 stores colours as Win32 integers rather than Color values.
                    OptColor(i, j) = ColorTranslator.ToWin32(GridColor.Rows.Item(i).DefaultCellStyle.BackColor)
                End If
            Next j
        Next i

        '通知音
        OptSound = TextSoundNotify.Text

        '発注成功音
        OptSoundSuccess = TextSoundSuccess.Text

        '認証音
        OptSoundAuth = TextSoundAuth.Text

        'ブラウザのパス
        OptBrowser = TextBrowser.Text

        'メールＳＭＴＰサーバー
        OptMailSMTP = TextMailSMTP.Text & ":" & TextMailPort.Text & ":" & UpDownMailTimeOut.Text

        'メールログイン
        OptMailFrAddress = MyMal.Mail_JoinCommandLine(TextMailFrAddress.Text, TextAuthAccount.Text, TextAuthPassword.Text, ComboAuth.Text)

        '宛先
        OptMailToAddress = TextMailToAddress.Text

        'SSL
        OptMailUseSSL = CheckUseSSL.Checked
        OptMailIsText = CheckMailIsText.Checked

        '発注後にメールで報告
        OptReportMail = CheckReportMail.Checked

        'プロキシの影響でWEBにアクセスできなくなった場合
        proxyOld = OptProxy
        ' The proxy is stored as "address:port", with a leading "*" when the proxy is not in use,
        ' so the address survives being switched off. Example: address "p", port "8080", unchecked
        ' gives "*p:8080".
        OptProxy = Trim(Me.TextProxyAdrs.Text) & ":" & Trim(TextProxyPort.Text)
        If Not CheckProxyUse.Checked Then
            OptProxy = "*" & OptProxy
        End If
        ' The old value comparison includes the "*" prefix, so ticking or unticking the checkbox
        ' alone counts as a change and triggers the restart prompt.
        If OptProxy <> proxyOld Then
            If MsgBox("プロキシサーバーの設定が変更されましたので、TalveBex を再起動して下さい。" & vbCrLf & vbCrLf _
                      & "また、もしもTalveBexからショッピングサイトにアクセスできなくなった場合は一度プロキシサーバーを使用しない設定に戻して下さい。" & vbCrLf & vbCrLf _
                      & "今すぐ再起動しますか？", vbQuestion + vbYesNo) = vbYes Then restart = True
        End If

        'ＩＥブラウザコンポーネント最大同時接続数
        iexpConnectPerProcessOld = OptMaxConnections
        uaOld = MyWeb.UserAgent

        ' The new connection count and user agent take effect in memory immediately; the embedded
        ' browser setting is rewritten only when one of them differs from its captured value.
        OptMaxConnections = UpDownMaxConnections.Value
        MyWeb.UserAgent = TextUserAgent.Text

        If OptMaxConnections <> iexpConnectPerProcessOld Or MyWeb.UserAgent <> uaOld Or uaChanged Then
            ' The connection limit is registered against the executable name from
            ' MyCom.AppExeName.
            MyIE.SetMaxConnectionsForWebBrowserComponent(True, OptMaxConnections, MyCom.AppExeName)
            If MsgBox("内蔵ブラウザの設定が変更されたので、TalveBex を再起動して下さい。" & vbCrLf & vbCrLf _
                      & "また、もしもTalveBexからショッピングサイトにアクセスできなくなった場合は一度同時接続数を""6""に戻して下さい。" & vbCrLf & vbCrLf _
                      & "今すぐ再起動しますか？", vbQuestion + vbYesNo) = vbYes Then restart = True
        End If

        ' Account fields are trimmed, passwords included, so leading or trailing spaces in a
        ' password are not kept.
        OptSevenUserID = Trim(TextSevenUserID.Text)
        OptSevenPW = Trim(TextSevenPW.Text)
        OptSevenTestPage = Trim(TextTestPage(TalveBex.Site.CONTROL_INDEX.SEVEN).Text)
        ' Timeouts come from SiteOrder.Adjust_Timeout for the site's control index, not directly
        ' from a control in this handler.
        OptSevenTimeOut = SiteOrder.Adjust_Timeout(TalveBex.Site.CONTROL_INDEX.SEVEN)
        OptSevenMethod = ComboMethod_Seven.SelectedIndex
        OptSevenCartEmpty = CheckSevenCartEmpty.Checked

        OptRakutenUserID = Trim(TextRakutenUserID.Text)
        OptRakutenPW = Trim(TextRakutenPW.Text)
        ' The loop is bounded by OptRakutenPayment, so ComboRakutenPayment must have at least as
        ' many entries.
        For j As Integer = 0 To UBound(OptRakutenPayment)
            OptRakutenPayment(j) = ComboRakutenPayment(j).Text
        Next j
        OptRakutenFreeText = TextRakutenFreeText.Text
        OptRakutenExt = CheckRakutenExt.Checked
        OptRakutenBooksTestPage = Trim(TextTestPage(TalveBex.Site.CONTROL_INDEX.RAKUTEN_BOOKS).Text)
        OptRakutenIchibaTestPage = Trim(TextTestPage(TalveBex.Site.CONTROL_INDEX.RAKUTEN_ICHIBA).Text)
        OptRakutenBicTestPage = Trim(TextTestPage(TalveBex.Site.CONTROL_INDEX.RAKUTEN_BIC).Text)
        ' The three Rakuten test pages share one timeout, taken from the RAKUTEN_BOOKS control
        ' index.
        OptRakutenTimeOut = SiteOrder.Adjust_Timeout(TalveBex.Site.CONTROL_INDEX.RAKUTEN_BOOKS)
        OptRakutenMethod = ComboMethod_Rakuten.SelectedIndex
        OptRakutenCartEmpty = CheckRakutenCartEmpty.Checked

        OptAmazonEMail = Trim(TextAmazonEMail.Text)
        OptAmazonPW = Trim(TextAmazonPW.Text)
        OptAmazonExt = CheckAmazonExt.Checked
        OptAmazonTestPage = Trim(TextTestPage(TalveBex.Site.CONTROL_INDEX.AMAZON).Text)
        OptAmazonTimeOut = SiteOrder.Adjust_Timeout(TalveBex.Site.CONTROL_INDEX.AMAZON)
        OptAmazonMethod = ComboMethod_Amazon.SelectedIndex

        OptBicTestPage = Trim(TextTestPage_BicCamera.Text)
        OptYodobashiTestPage = Trim(TextTestPage_YodobashiCamera.Text)
        OptSofmapTestPage = Trim(TextTestPage_Sofmap.Text)
        OptYahooTestPage = Trim(TextTestPage_YahooShopping.Text)
        OptLohacoTestPage = Trim(TextTestPage_Lohaco.Text)
        OptAskulTestPage = Trim(TextTestPage_Askul.Text)

        ' Saving and redisplay run only after every Opt value above is assigned, so both see the
        ' complete new settings.
        Call SaveInit("")
        Call Order_DispTask()

        ' restart is True when the user answered Yes to either the proxy prompt or the browser
        ' prompt.
        If restart Then
            FlagRestart = True
            ' Mono's Application.Exit closes FormMain before this dialog (no second Apply with its
            ' bounds) and leaves the main loop waiting, so the old process ends here.
            IsCancel = True
            ' End terminates the process right after Restart, so the caller never continues; the
            ' Close in ButtonOK_Click, for example, is not reached.
            Application.Restart()
            End
        End If

    End Sub

    '縮小ボタンＣｌｉｃｋイベント
    Private Sub ButtonShrink_Click(sender As Object, e As EventArgs) Handles ButtonShrink.Click

        ' Returns the form to the WinSize_X by WinSize_Y size and hides the shrink button until
        ' something shows it again.
        Me.Width = WinSize_X
        Me.Height = WinSize_Y

        ButtonShrink.Visible = False

    End Sub

    'ブラウザーボタンＣｌｉｃｋイベント
    Private Sub ButtonBrowser_Click(sender As Object, e As EventArgs) Handles _
        ButtonBrowser_5.Click, ButtonBrowser_4.Click, ButtonBrowser_3.Click, ButtonBrowser_2.Click, ButtonBrowser_0.Click, ButtonBrowser_1.Click

        Dim pathBrowser As String = ""

        ' Dispatch is by the control's Name string, so renaming one of these buttons silently
        ' disables its case.
        Select Case CType(sender, Button).Name

            Case "ButtonBrowser_0"
                ' The candidate path is the folder from GetAppFolder plus the executable name; the
                ' matching Browser* field is reset to "" when the file it holds is missing.
                pathBrowser = GetAppFolder("IE") & "\iexplore.exe"
                If Not File.Exists(BrowserIe) Then BrowserIe = ""

            Case "ButtonBrowser_1"
                ' This case copies BrowserEd as is, without an existence check, and leaves before
                ' the final test.
                TextBrowser.Text = BrowserEd
                Exit Sub

            Case "ButtonBrowser_2"
                pathBrowser = GetAppFolder("FF") & "\firefox.exe"
                If Not File.Exists(BrowserFf) Then BrowserFf = ""

            Case "ButtonBrowser_3"
                pathBrowser = GetAppFolder("OP") & "\launcher.exe"
                If Not File.Exists(BrowserOp) Then BrowserOp = ""

            Case "ButtonBrowser_4"
                pathBrowser = GetAppFolder("GC") & "\chrome.exe"
                If Not File.Exists(BrowserGc) Then BrowserGc = ""

            Case "ButtonBrowser_5"
                pathBrowser = GetAppFolder("VV") & "\vivaldi.exe"
                If Not File.Exists(BrowserVv) Then BrowserVv = ""

        End Select

        ' TextBrowser changes only when the candidate file exists; otherwise the current text
        ' stays.
        If File.Exists(pathBrowser) Then TextBrowser.Text = pathBrowser

    End Sub

    'パスボタンＣｌｉｃｋイベント
    Private Sub ButtonSetPath_Click(sender As Object, e As EventArgs) Handles ButtonSetPath.Click

        ' After the path is added, the button is disabled and its image swapped so it cannot be
        ' repeated in this session.
        Call TalveBex.MySys.Environ_AddPath("")

        ButtonSetPath.Enabled = False
        ButtonSetPath.Image = My.Resources.Path_Enable

        MsgBox("パスを追加しました。反映するにはWindowsを再起動してからご利用下さい。", vbInformation)

    End Sub

    'パスワード表示ボタンＣｌｉｃｋ
    Private Sub CheckPass_CheckedChanged(sender As Object, e As EventArgs) Handles CheckPass.CheckedChanged
        ' Masking of all three site password boxes is switched together, and the checkbox caption
        ' shows a sample of the mode in effect.
        If CheckPass.Checked Then
            CheckPass.Text = "abc012"
            TextSevenPW.PasswordChar = ""
            TextRakutenPW.PasswordChar = ""
            TextAmazonPW.PasswordChar = ""
        Else
            CheckPass.Text = "***"
            TextSevenPW.PasswordChar = "*"
            TextRakutenPW.PasswordChar = "*"
            TextAmazonPW.PasswordChar = "*"
        End If
    End Sub

    'メールパスワード表示ボタンＣｌｉｃｋ
    Private Sub CheckPassLogin_CheckedChanged(sender As Object, e As EventArgs) Handles CheckPassLogin.CheckedChanged
        ' Same toggle as CheckPass, but only for the mail authentication password.
        If CheckPassLogin.Checked Then
            CheckPassLogin.Text = "abc012"
            TextAuthPassword.PasswordChar = ""
        Else
            CheckPassLogin.Text = "***"
            TextAuthPassword.PasswordChar = "*"
        End If
    End Sub

    'ブラウザーで確認ボタンＣｌｉｃｋイベント
    Private Sub ButtonBrowse_Click(sender As Object, e As EventArgs) Handles ButtonBrowse.Click

        ' The URL opens with the saved OptBrowser, not the unsaved text in TextBrowser, so a
        ' browser path typed but not applied is not used.
        Dim url As String = DataAmzn(OPT_CHECK).AffiliateUrl
        Call MySys.Browser_OpenByExternal(OptBrowser, url)

    End Sub

    Private Sub LinkLabelUrl_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabelUrl.LinkClicked

        ' The label text goes to the clipboard first; the browser then opens the affiliate URL, or
        ' the detail page URL when that is empty.
        Clipboard.Clear()
        Clipboard.SetText(LinkLabelUrl.Text, TextDataFormat.Text)


        Dim url As String = DataAmzn(OPT_CHECK).AffiliateUrl
        If url = "" Then url = DataAmzn(OPT_CHECK).DetailPageURL

        Call MySys.Browser_OpenByExternal(OptBrowser, url)

    End Sub

    Private Sub RadioCond_CheckedChanged(sender As Object, e As EventArgs) Handles RadioCond_0.CheckedChanged, RadioCond_1.CheckedChanged, RadioCond_2.CheckedChanged
        ' The index of the sender within RadioCond decides the state: 0 and 2 take a price and
        ' enable its entry, 1 disables it.
        Dim Cond_Idx As Integer = MyFrm.GetControlIndex(RadioCond, sender)

        Select Case Cond_Idx
            Case 0, 2
                UpDownCondPrice.Enabled = True
                LabelCurrencyMark.Enabled = True
                UpDownCondPrice.Enabled = True
            Case 1
                UpDownCondPrice.Enabled = False
                LabelCurrencyMark.Enabled = False
                UpDownCondPrice.Enabled = False
        End Select

        ' FlagNoErrorUI suppresses the warnings; only the state changes above are applied.
        If FlagNoErrorUI Then Exit Sub
        ' CheckedChanged fires for both the radio being cleared and the one being set, so only the
        ' newly checked one may warn; this avoids showing two dialogs.
        If Not RadioCond(Cond_Idx).Checked Then Exit Sub

        Select Case Cond_Idx
            Case 0
                MsgBox("このオプションは、指定価格""以下""です。" & vbCrLf _
                       & "誤った使い方をすると、商品を注文できなくなる可能性があります。" & vbCrLf _
                       & "通常は、""価格不問""を選んで下さい。" & vbCrLf _
                       & "※わかる方のみご利用下さい。", vbExclamation)
            Case 1

            Case 2
                MsgBox("このオプションは、指定価格""以上""です。" & vbCrLf _
                       & "誤った使い方をすると、商品を注文できなくなる可能性があります。" & vbCrLf _
                       & "通常は、""価格不問""を選んで下さい。" & vbCrLf _
                       & "※わかる方のみご利用下さい。", vbExclamation)
        End Select


    End Sub

    Private Sub UpDownQuant_ValueChanged(sender As Object, e As EventArgs) Handles UpDownQuant.ValueChanged, UpDownTimes.ValueChanged
        ' Total is quantity times repetitions with thousands separators. Example: 250 and 4 give
        ' "= 1,000".
        LabelTotal.Text = "= " & Format(UpDownQuant.Value * UpDownTimes.Value, "#,##0")
    End Sub

    Public Sub RadioAction_CheckedChanged(sender As Object, e As EventArgs) Handles RadioAction_0.CheckedChanged, RadioAction_1.CheckedChanged, RadioAction_2.CheckedChanged
        Dim Action_Idx As Integer = 0
        ' Action_Idx is the first checked RadioAction entry, or 0 when none is checked.
        For i As Integer = 0 To UBound(RadioAction)
            If RadioAction(i).Checked Then
                Action_Idx = i
                Exit For
            End If
        Next i

        ' The confirmation is shown only while OptFlagWarning is False; once the user accepts,
        ' later selections of AUTO skip it.
        If Action_Idx = ACTION.AUTO And Not OptFlagWarning Then
            ' Answering No checks RadioAction(ACTION.MESSAGE), which re-enters this handler with index 0 and
            ' applies the browser-action layout. Exit Sub stops this call from overwriting that
            ' layout.
            If MsgBox("このアクションを設定すると、条件成立時に本当に注文してしまいます。宜しいですか？", vbQuestion + vbYesNo) = vbNo Then
                RadioAction(ACTION.MESSAGE).Checked = True
                Exit Sub
            End If
            OptFlagWarning = True
        End If

        ' MAIL enables only the mail shortcut; AUTO enables the account shortcut plus quantity and
        ' choice controls as the site and item allow; every other index shows the browser shortcut
        ' and disables the rest.
        Select Case Action_Idx
            Case ACTION.MAIL 'メールを送信
                ButtonToSetBrowser.Enabled = False
                PictureToSetBrowser.Visible = False
                ButtonToSetMail.Enabled = True
                PictureToSetMail.Visible = True
                ButtonToSetAccount.Enabled = False
                PictureToSetAccount.Visible = False
                GroupQuant.Enabled = False
                UpDownQuant.Enabled = False
                UpDownTimes.Enabled = False
                UpDownQuant.Enabled = False
                UpDownTimes.Enabled = False
                LabelQuant.Enabled = False
                LabelTimes.Enabled = False
                LabelTotal.Enabled = False
                GroupChoice.Enabled = False
                LabelChoice.Enabled = False
                ButtonChoice.Enabled = False
            Case ACTION.AUTO '発注し、メール
                ButtonToSetBrowser.Enabled = False
                PictureToSetBrowser.Visible = False
                ButtonToSetMail.Enabled = False
                PictureToSetMail.Visible = False
                ButtonToSetAccount.Enabled = True
                PictureToSetAccount.Visible = True
                ' The quantity group and total are enabled when the site allows either setting;
                ' each spinner and its label is then enabled only for its own flag.
                If TalveBex.Site.DataSite(DataAmzn(OPT_CHECK).SiteIndex).FlagPossibleQuantSet Or TalveBex.Site.DataSite(DataAmzn(OPT_CHECK).SiteIndex).FlagPossibleTimesSet Then
                    GroupQuant.Enabled = True
                    LabelTotal.Enabled = True
                    If TalveBex.Site.DataSite(DataAmzn(OPT_CHECK).SiteIndex).FlagPossibleQuantSet Then
                        UpDownQuant.Enabled = True
                        UpDownQuant.Enabled = True
                        LabelQuant.Enabled = True
                    End If
                    If TalveBex.Site.DataSite(DataAmzn(OPT_CHECK).SiteIndex).FlagPossibleTimesSet Then
                        UpDownTimes.Enabled = True
                        UpDownTimes.Enabled = True
                        LabelTimes.Enabled = True
                    End If
                End If

                ' A Choice value that begins with "<CHOICE>" enables the choice group, label and
                ' button together.
                If DataAmzn(OPT_CHECK).Choice Like "<CHOICE>*" Then
                    GroupChoice.Enabled = True
                    LabelChoice.Enabled = True
                    ButtonChoice.Enabled = True
                Else
                    GroupChoice.Enabled = False
                    LabelChoice.Enabled = False
                    ButtonChoice.Enabled = False
                End If

                ' An "<INVENTORY_ID>" tag anywhere re-enables only the group. InStr's nonzero
                ' position converts to True under Option Strict Off, so a tag at position 1
                ' counts.
                If InStr(1, DataAmzn(OPT_CHECK).Choice, "<INVENTORY_ID>") Then GroupChoice.Enabled = True
                Exit Sub
            Case Else
                ButtonToSetBrowser.Enabled = True
                PictureToSetBrowser.Visible = True
                ButtonToSetMail.Enabled = False
                PictureToSetMail.Visible = False
                ButtonToSetAccount.Enabled = False
                PictureToSetAccount.Visible = False
                GroupQuant.Enabled = False
                UpDownQuant.Enabled = False
                UpDownTimes.Enabled = False
                UpDownQuant.Enabled = False
                UpDownTimes.Enabled = False
                LabelQuant.Enabled = False
                LabelTimes.Enabled = False
                LabelTotal.Enabled = False
                GroupChoice.Enabled = False
                LabelChoice.Enabled = False
                ButtonChoice.Enabled = False
        End Select

    End Sub

    Private Sub ButtonChoice_Click(sender As Object, e As EventArgs) Handles ButtonChoice.Click
        Call Choice.Choice_DispForm()
    End Sub

    Private Sub CheckAlarm_CheckedChanged(sender As Object, e As EventArgs) Handles CheckAlarm.CheckedChanged
        ' The alarm shortcut button and its marker follow the checkbox.
        ButtonToSetAlarm.Enabled = CheckAlarm.Checked
        PictureToSetAlarm.Visible = CheckAlarm.Checked
    End Sub

    ''' <summary>
    ''' Each shortcut switches to the tab holding the missing setting and focuses its first field.
    ''' </summary>
    Private Sub ButtonToSetBrowser_Click(sender As Object, e As EventArgs) Handles ButtonToSetBrowser.Click
        'オプションに切り替え
        TabS.SelectedTab = TabPageOption
        TextBrowser.Focus()
    End Sub

    Private Sub ButtonToSetMail_Click(sender As Object, e As EventArgs) Handles ButtonToSetMail.Click
        'ネットワークに切り替え
        TabS.SelectedTab = TabPageNetwork
        TextMailSMTP.Focus()
    End Sub

    Private Sub ButtonToSetAlarm_Click(sender As Object, e As EventArgs) Handles ButtonToSetAlarm.Click
        'オプションに切り替え
        TabS.SelectedTab = TabPageOption
        TextSoundNotify.Focus()
    End Sub

    Private Sub ButtonToSetAccount_Click(sender As Object, e As EventArgs) Handles ButtonToSetAccount.Click
        'アカウントに切り替え
        TabS.SelectedTab = TabPageAccount

        ' The account sub-tab is picked by the site's Name string; an unlisted name leaves TabSite
        ' unchanged, though the account tab is still shown.
        Select Case TalveBex.Site.DataSite(DataAmzn(OPT_CHECK).SiteIndex).Name
            Case "オムニ７"
                TabSite.SelectedTab = tpSEVEN
                TextSevenUserID.Focus()
            Case "楽天ブックス", "楽天市場", "楽天ビック"
                TabSite.SelectedTab = tpRAKUTEN
                TextRakutenUserID.Focus()
            Case "amazon.co.jp"
                TabSite.SelectedTab = tpAMAZON
                TextAmazonEMail.Focus()
        End Select

    End Sub

    Private Sub ButtonBrowseView_Click(sender As Object, e As EventArgs) Handles ButtonBrowseView.Click

        Dim url As String = DataAmzn(OPT_CHECK).AffiliateUrl
        ' The item opens in the main form's embedded browser, then Browser_TopMost(False) is
        ' called before this dialog closes.
        My.Forms.FormMain.WebMain.Navigate(url)
        Call Browser_TopMost(False)

        Me.Close()

    End Sub

    Private Sub CheckReserve_CheckedChanged(sender As Object, e As EventArgs) Handles CheckReserve.CheckedChanged

        ' ImageIndex 1 shows the checked state and 0 the unchecked one, so the image list needs at
        ' least two images.
        CheckReserve.ImageIndex = If(CheckReserve.Checked, 1, 0)

    End Sub

    Private Sub ButtonColor_Click(sender As Object, e As EventArgs) Handles ButtonColorStandard.Click, ButtonColorVivid.Click

        ' Presets fill columns 1 to 3 with foreground colours and each row's DefaultCellStyle with
        ' the background, the same layout ButtonApply_Click reads into OptColor.
        If sender Is ButtonColorStandard Then
            GridColor(1, 0).Style.ForeColor = SystemColors.WindowText
            GridColor(2, 0).Style.ForeColor = Color.Red
            GridColor(3, 0).Style.ForeColor = Color.Blue
            GridColor.Rows.Item(0).DefaultCellStyle.BackColor = SystemColors.Window

            GridColor(1, 1).Style.ForeColor = SystemColors.GrayText
            GridColor(2, 1).Style.ForeColor = Color.FromArgb(255, 127, 127)
            GridColor(3, 1).Style.ForeColor = Color.FromArgb(127, 127, 255)
            GridColor.Rows.Item(1).DefaultCellStyle.BackColor = SystemColors.Window
        Else
            GridColor(1, 0).Style.ForeColor = Color.Black
            GridColor(2, 0).Style.ForeColor = Color.Red
            GridColor(3, 0).Style.ForeColor = Color.Blue
            GridColor.Rows.Item(0).DefaultCellStyle.BackColor = SystemColors.Window
            GridColor(1, 1).Style.ForeColor = SystemColors.GrayText
            GridColor(2, 1).Style.ForeColor = SystemColors.GrayText
            GridColor(3, 1).Style.ForeColor = SystemColors.GrayText
            GridColor.Rows.Item(1).DefaultCellStyle.BackColor = Color.FromArgb(191, 191, 191)
        End If

    End Sub

    Private Sub GridColor_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles GridColor.CellMouseDoubleClick

        ' Header cells report negative indexes and are ignored.
        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub

        ColorDialogGrid.AnyColor = True
        ColorDialogGrid.FullOpen = True
        ColorDialogGrid.ShowHelp = True

        ' Column 4 edits the row background through DefaultCellStyle; every other column edits
        ' that cell's ForeColor.
        If e.ColumnIndex <> 4 Then
            ColorDialogGrid.Color = GridColor(e.ColumnIndex, e.RowIndex).Style.ForeColor
        Else
            ColorDialogGrid.Color = GridColor.Rows.Item(e.RowIndex).DefaultCellStyle.BackColor
        End If

        ' Any dialog result other than Cancel is treated as acceptance of the chosen colour.
        If ColorDialogGrid.ShowDialog() <> DialogResult.Cancel Then
            If e.ColumnIndex <> 4 Then
                GridColor(e.ColumnIndex, e.RowIndex).Style.ForeColor = ColorDialogGrid.Color
            Else
                GridColor.Rows.Item(e.RowIndex).DefaultCellStyle.BackColor = ColorDialogGrid.Color
            End If
        End If

    End Sub

    Private Sub ButtonSampleYahoo_Click(sender As Object, e As EventArgs) Handles ButtonTemplateYahoo.Click
        Dim msg As String = "Yahoo!メール用のテンプレートを記入しますので、それを参考にアカウント固有の情報を設定して下さい。" & vbCrLf _
                            & "なお、メール設定内の一部入力内容は書き換えられます。" & vbCrLf _
                            & "続行しますか？"
        ' Answering No leaves every mail field untouched; Yes overwrites server, port, sender,
        ' authentication mode, account and SSL, but not the password or recipient.
        If MsgBox(msg, vbQuestion + vbYesNo) = vbNo Then Exit Sub

        TextMailSMTP.Text = "smtp.mail.yahoo.co.jp"
        TextMailPort.Text = "587"
        TextMailFrAddress.Text = "○○○○○@yahoo.co.jp"
        ' Index 1 is nonzero, so ComboAuth_SelectedIndexChanged enables the account and password
        ' fields.
        ComboAuth.SelectedIndex = 1
        TextAuthAccount.Text = "○○○○○ ← ""@yahoo.co.jp""より前の部分)"
        CheckUseSSL.Checked = False

        msg = "Yahoo!メール用のテンプレートを設定しました。" & vbCrLf _
              & "○○○○○の部分や、パスワードは必ず固有の情報に置き換えてからご利用下さい。" & vbCrLf _
              & "また、ポート番号は異なる場合があります。"
        MsgBox(msg, vbInformation)
    End Sub

    Private Sub ButtonTemplateGMail_Click(sender As Object, e As EventArgs) Handles ButtonTemplateGMail.Click
        Dim msg As String = "GMail用のテンプレートを記入しますので、それを参考にアカウント固有の情報を設定して下さい。" & vbCrLf _
                            & "なお、メール設定内の一部入力内容は書き換えられます。" & vbCrLf _
                            & "続行しますか？"
        If MsgBox(msg, vbQuestion + vbYesNo) = vbNo Then Exit Sub

        TextMailSMTP.Text = "smtp.gmail.com"
        TextMailPort.Text = "587"
        TextMailFrAddress.Text = "○○○○○@gmail.com"
        ' As in the other template, index 1 enables the authentication fields through
        ' ComboAuth_SelectedIndexChanged.
        ComboAuth.SelectedIndex = 1
        TextAuthAccount.Text = "○○○○○@gmail.com"
        CheckUseSSL.Checked = True

        msg = "GMail用のテンプレートを設定しました。" & vbCrLf _
              & "○○○○○の部分や、パスワードは必ず固有の情報に置き換えてからご利用下さい。" & vbCrLf _
              & "また、ポート番号は異なる場合があります。"
        MsgBox(msg, vbInformation)
    End Sub

    Private Sub LabelMailSMTP_DoubleClick(sender As Object, e As EventArgs) Handles LabelMailSMTP.DoubleClick
        ' Only when IsDbg is set, this double-click fills the dialog with sample settings and
        ' re-enables ButtonSetPath.
        If IsDbg Then
            TextMailSMTP.Text = "xxx.smtp.ne.jp"
            TextMailPort.Text = "465"
            UpDownMailTimeOut.Value = 25
            TextMailToAddress.Text = "sample@xxxxx.co.jp"
            TextMailFrAddress.Text = "test@xxxxx.co.jp"
            ComboAuth.SelectedIndex = 1
            TextAuthAccount.Text = "mailaccount"
            TextAuthPassword.Text = "*******"
            TextSoundNotify.Text = "C:\Windows\Media\chord.wav"
            TextSoundSuccess.Text = "C:\Windows\Media\chimes.wav"
            TextSoundAuth.Text = "C:\Windows\Media\Windows User Account Control.wav"
            TextBrowser.Text = "D:\Program Files\Mozilla Firefox\firefox.exe"
            UpDownMaxConnections.Value = 6
            ' The user agent is reset through the default button's own handler rather than by
            ' setting the text here.
            Call ButtonUserAgentDefault_Click(Nothing, Nothing)

            RadioTourStyle(TOUR_STYLE.COMPACT).Checked = True
            CheckProxyUse.Checked = False
            TextProxyAdrs.Text = "proxy.xxxx.xx.jp"
            TextProxyPort.Text = "8080"

            TextSevenUserID.Text = "test@xxxxx.co.jp"
            TextSevenPW.Text = "*******"
            TextTestPage(TalveBex.Site.CONTROL_INDEX.SEVEN).Text = "https://www.7netshopping.jp/game/detail/-/accd/2101871603/subno/1"

            ButtonSetPath.Enabled = True
        End If
    End Sub

    Private Sub LabelMailPort_DoubleClick(sender As Object, e As EventArgs) Handles labelMailPort.DoubleClick
    End Sub

    Private Sub ComboAuth_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboAuth.SelectedIndexChanged

        ' Under Option Strict Off the index converts to Boolean: 0 gives False, any other value,
        ' including -1 for no selection, gives True. Example: index 1 enables all four controls.
        Dim enb As Boolean = ComboAuth.SelectedIndex

        TextAuthAccount.Enabled = enb
        TextAuthPassword.Enabled = enb
        LabelAuthAccount.Enabled = enb
        LabelAuthPassword.Enabled = enb

    End Sub


#End Region

End Class
