' Handlers for the options form: picking a browser executable, enabling proxy inputs and reading
' the system proxy, detecting unsaved changes, registering an order task, setting a period end
' time, and fetching a default user agent. A timer tick calls Check_OptionChange, which compares
' every stored Program option with the matching control and enables the apply buttons only when
' something differs. TaskRegister first checks the mail settings, then calls ButtonApply_Click so
' the current control values are stored, and only then adds or replaces the task in Order's list.
Partial Public Class FormOption
    Inherits System.Windows.Forms.Form

#Region "縦置きサイトタブ"
#Region "リスト操作"
    Private Sub ButtonBrowserPath_Click(sender As Object, e As EventArgs) Handles ButtonBrowserPath.Click
        ' The dialog is filtered to .exe files and starts in the folder of the current path. A
        ' non-empty return counts as a selection, and the path is then taken from the dialog's
        ' FileName.
        If MyDlg.OpenFile(DialogBrowser, "ブラウザの実行ファイル(*.exe)|*.exe", MyFil.Path(TextBrowser.Text), TextBrowser.Text, True) <> "" Then
            TextBrowser.Text = DialogBrowser.FileName
        End If
    End Sub
    ''' <summary>
    ''' Every proxy-related input and button follows the checkbox, so turning the proxy off greys
    ''' them all out together.
    ''' </summary>
    Private Sub CheckProxyUse_Click(sender As Object, e As EventArgs) Handles CheckProxyUse.Click
        TextProxyAdrs.Enabled = CheckProxyUse.Checked
        TextProxyPort.Enabled = CheckProxyUse.Checked
        LabelProxyAdrs.Enabled = CheckProxyUse.Checked
        LabelProxyPort.Enabled = CheckProxyUse.Checked
        ButtonGoProxySearch.Enabled = CheckProxyUse.Checked
        ButtonGetProxyIE.Enabled = CheckProxyUse.Checked
    End Sub
    Private Sub ButtonGoProxySearch_Click(sender As Object, e As EventArgs) Handles ButtonGoProxySearch.Click
        MySys.Browser_OpenByExternal(Program.OptBrowser, "http://www.cybersyndrome.net/")
    End Sub
    Private Sub ButtonGetProxyIE_Click(sender As Object, e As EventArgs) Handles ButtonGetProxyIE.Click
        ' The ProxyServer value is split on the colon into host and port. For example,
        ' "proxy.local:8080" gives "proxy.local" and "8080". A value with no colon has upper bound
        ' 0, so the port box is cleared instead of keeping an old value.
        Dim StrAdrs() As String = Split(MyReg.RegistryGet_SZ(MyReg.HKEY_CURRENT_USER, "Software\Microsoft\Windows\CurrentVersion\Internet Settings", "ProxyServer", False), ":")
        TextProxyAdrs.Text = StrAdrs(0)
        If 1 <= UBound(StrAdrs) Then TextProxyPort.Text = StrAdrs(1) Else TextProxyPort.Text = ""
    End Sub
    Private Sub TimerCheckOption_Tick(sender As Object, e As EventArgs) Handles TimerCheckOption.Tick
        Check_OptionChange()
    End Sub
    ''' <summary>
    ''' FlagChange starts as True and is cleared only when every comparison in both nested
    ''' conditions holds. Because AndAlso short-circuits, the first mismatch leaves the apply
    ''' buttons enabled.
    ''' </summary>
    Public Sub Check_OptionChange()
        Dim FlagChange As Boolean = True
        ' SMTP is stored as "server:port:timeout", so the three controls are joined the same way
        ' before comparing. The last term requires the radio button at the stored tour-style index
        ' to be checked.
        If Program.OptMailSMTP = TextMailSMTP.Text & ":" & TextMailPort.Text & ":" & UpDownMailTimeOut.Text AndAlso
            Program.OptMailFrAddress = MyMal.Mail_JoinCommandLine(TextMailFrAddress.Text, TextAuthAccount.Text, TextAuthPassword.Text, ComboAuth.Text) AndAlso
            Program.OptMailToAddress = TextMailToAddress.Text AndAlso
            Program.OptMailUseSSL = CheckUseSSL.Checked AndAlso
            Program.OptMailIsText = CheckMailIsText.Checked AndAlso
            Program.OptReportMail = CheckReportMail.Checked AndAlso
            Program.OptSound = TextSoundNotify.Text AndAlso
            Program.OptSoundSuccess = TextSoundSuccess.Text AndAlso
            Program.OptSoundAuth = TextSoundAuth.Text AndAlso
            Program.OptBrowser = TextBrowser.Text AndAlso
            RadioTourStyle(Program.OptTourStyle).Checked Then
            If Program.OptProxy = If(CheckProxyUse.Checked = False, "*", "") & Trim(TextProxyAdrs.Text) & ":" & Trim(TextProxyPort.Text) AndAlso
                Program.OptOnlyOnce = CheckOnlyOnce.Checked AndAlso
                Program.OptRetry = CheckRetry.Checked AndAlso
                Trim(Program.OptMaxConnections) = UpDownMaxConnections.Text AndAlso
                MyWeb.UserAgent = TextUserAgent.Text AndAlso
                Program.OptColor(0, GRID_COLOR.NORMAL) = ColorTranslator.ToWin32(GridColor(1, 0).Style.ForeColor) AndAlso
                Program.OptColor(0, GRID_COLOR.TIME) = ColorTranslator.ToWin32(GridColor(2, 0).Style.ForeColor) AndAlso
                Program.OptColor(0, GRID_COLOR.PRICE) = ColorTranslator.ToWin32(GridColor(3, 0).Style.ForeColor) AndAlso
                Program.OptColor(0, GRID_COLOR.BACK) = ColorTranslator.ToWin32(GridColor.Rows(0).DefaultCellStyle.BackColor) AndAlso
                Program.OptColor(1, GRID_COLOR.NORMAL) = ColorTranslator.ToWin32(GridColor(1, 1).Style.ForeColor) AndAlso
                Program.OptColor(1, GRID_COLOR.TIME) = ColorTranslator.ToWin32(GridColor(2, 1).Style.ForeColor) AndAlso
                Program.OptColor(1, GRID_COLOR.PRICE) = ColorTranslator.ToWin32(GridColor(3, 1).Style.ForeColor) AndAlso
                Program.OptColor(1, GRID_COLOR.BACK) = ColorTranslator.ToWin32(GridColor.Rows(1).DefaultCellStyle.BackColor) AndAlso
                Program.OptSevenUserID = TextSevenUserID.Text AndAlso
                Program.OptSevenPW = TextSevenPW.Text AndAlso
                Program.OptSevenTestPage = TextTestPage(TalveBex.Site.CONTROL_INDEX.SEVEN).Text AndAlso
                Program.OptSevenCartEmpty = CheckSevenCartEmpty.Checked AndAlso
                Trim(Program.OptSevenTimeOut \ 1000) = UpDownTimeOut(TalveBex.Site.CONTROL_INDEX.SEVEN).Text AndAlso
                Program.OptSevenMethod = ComboMethod_Seven.SelectedIndex AndAlso
                Program.OptRakutenUserID = TextRakutenUserID.Text AndAlso
                Program.OptRakutenPW = TextRakutenPW.Text AndAlso
                Program.OptRakutenPayment(0) = ComboRakutenPayment(0).Text AndAlso
                Program.OptRakutenPayment(1) = ComboRakutenPayment(1).Text AndAlso
                Program.OptRakutenPayment(2) = ComboRakutenPayment(2).Text AndAlso
                Program.OptRakutenPayment(3) = ComboRakutenPayment(3).Text AndAlso
                Program.OptRakutenFreeText = TextRakutenFreeText.Text AndAlso
                Program.OptRakutenExt = CheckRakutenExt.Checked AndAlso
                Program.OptRakutenCartEmpty = CheckRakutenCartEmpty.Checked AndAlso
                Program.OptRakutenBooksTestPage = TextTestPage(TalveBex.Site.CONTROL_INDEX.RAKUTEN_BOOKS).Text AndAlso
                Program.OptRakutenIchibaTestPage = TextTestPage(TalveBex.Site.CONTROL_INDEX.RAKUTEN_ICHIBA).Text AndAlso
                Program.OptRakutenBicTestPage = TextTestPage(TalveBex.Site.CONTROL_INDEX.RAKUTEN_BIC).Text AndAlso
                Trim(Program.OptRakutenTimeOut \ 1000) = UpDownTimeOut(TalveBex.Site.CONTROL_INDEX.RAKUTEN_BOOKS).Text AndAlso
                Program.OptRakutenMethod = ComboMethod_Rakuten.SelectedIndex AndAlso
                Program.OptAmazonEMail = TextAmazonEMail.Text AndAlso
                Program.OptAmazonPW = TextAmazonPW.Text AndAlso
                Program.OptAmazonExt = CheckAmazonExt.Checked AndAlso
                Program.OptAmazonTestPage = TextTestPage(TalveBex.Site.CONTROL_INDEX.AMAZON).Text AndAlso
                Trim(Program.OptAmazonTimeOut \ 1000) = UpDownTimeOut(TalveBex.Site.CONTROL_INDEX.AMAZON).Text AndAlso
                Program.OptAmazonMethod = ComboMethod_Amazon.SelectedIndex AndAlso
                Program.OptBicTestPage = TextTestPage_BicCamera.Text AndAlso
                Program.OptYodobashiTestPage = TextTestPage_YodobashiCamera.Text AndAlso
                Program.OptSofmapTestPage = TextTestPage_Sofmap.Text AndAlso
                Program.OptYahooTestPage = TextTestPage_YahooShopping.Text AndAlso
                Program.OptLohacoTestPage = TextTestPage_Lohaco.Text AndAlso
                Program.OptAskulTestPage = TextTestPage_Askul.Text Then
                FlagChange = False
            End If
        End If
        ' All apply buttons share the same enabled state.
        For Each B In ButtonApply
            B.Enabled = FlagChange
        Next
    End Sub
#End Region
#Region "登録"
    ''' <summary>
    ''' Returns False without registering when mail settings are incomplete or the task limit is
    ''' reached; otherwise returns True.
    ''' </summary>
    Public Function TaskRegister() As Boolean
        If RadioAction(ACTION.MAIL).Checked Then
            ' Mail sending needs server, recipient and sender. If any is empty,
            ' nothing is applied or registered.
            If TextMailSMTP.Text = "" Or TextMailToAddress.Text = "" Or TextMailFrAddress.Text = "" Then
                MsgBox("メール送信が選択されましたが、メールの設定がされていません。" & vbNewLine & "「メール設定」ボタンを押して設定してください。", MsgBoxStyle.Exclamation)
                Return False
            End If
        End If
        ' Applies the current form values first, so the task is registered with the options the
        ' user sees.
        ButtonApply_Click(ButtonApply(0), Nothing)
        FormMain.TimerTour.Enabled = False
        ' An existing task is looked up by the checked item's site name and detail page URL. A
        ' result of -1 means none exists.
        Dim IndexTask As Integer = Order.Order_ListGetNumber(TalveBex.Site.DataSite(Access.DataAmzn(OPT_CHECK).SiteIndex).Name, Access.DataAmzn(OPT_CHECK).DetailPageURL)
        If IndexTask = -1 Then
            If IsNothing(Order.ListTask) = False Then
                ' The check is skipped when ListTask is Nothing, which means there are no tasks
                ' yet. For example, with a limit of 10 and upper bound 9, ten tasks already exist,
                ' so the new one is refused.
                If Order.LIMIT_TASK <= UBound(Order.ListTask) + 1 Then MsgBox("タスク数が、最大数の " & Order.LIMIT_TASK & " 個を超えてしまう為、登録できません。どれか削除するか、他の注文が終わってから追加して下さい。", MsgBoxStyle.Exclamation) : Return False
            End If
            ' The new task's index is the current grid row count, which places it after the
            ' existing rows.
            Order.Order_ListAdd(FormMain.GridTask.RowCount)
            ' Happens only on the first registration: the memorandum pictures are shown, their
            ' timer starts at 50 ms, and the flag is set so this is not repeated.
            If Program.OptFlagMemorandum = False Then
                FormMain.TimerMemorandum.Enabled = True
                FormMain.TimerMemorandum.Interval = 50
                FormMain.PictureMemorandum.Visible = True
                FormMain.PictureMemorandumMessage.Visible = True
                Program.OptFlagMemorandum = True
            End If
        Else
            ' A matching task is removed and added again at the same index, replacing it in place.
            Order.Order_ListRemove(IndexTask, False)
            Order.Order_ListAdd(IndexTask)
        End If
        Return True
    End Function
    ''' <summary>
    ''' The start picker stays disabled in every case; only the end picker and its label follow the
    ''' checkbox.
    ''' </summary>
    Private Sub CheckPeriod_CheckedChanged(sender As Object, e As EventArgs) Handles CheckUsePeriod.CheckedChanged
        Dim FlagUsePeriod As Boolean = CheckUsePeriod.Checked
        DtPickerStart.Enabled = False
        DtPickerFinal.Enabled = FlagUsePeriod
        LabelPeriod.Enabled = FlagUsePeriod
    End Sub
    ''' <summary>
    ''' The chosen interval is added to the start time and the result becomes the end time. For
    ''' example, a 10:00 start with TsMenuHour3 gives 13:00. An unrecognised item leaves the start
    ''' time unchanged.
    ''' </summary>
    Private Sub MenuPeriod_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles MenuPeriod.ItemClicked
        Dim DateTimeStart As Date = DtPickerStart.Value
        Select Case e.ClickedItem.Name
            Case "TsMenuMinute3" : DateTimeStart = DateAdd(DateInterval.Minute, 3, DateTimeStart)
            Case "TsMenuMinute10" : DateTimeStart = DateAdd(DateInterval.Minute, 10, DateTimeStart)
            Case "TsMenuHour1" : DateTimeStart = DateAdd(DateInterval.Hour, 1, DateTimeStart)
            Case "TsMenuHour3" : DateTimeStart = DateAdd(DateInterval.Hour, 3, DateTimeStart)
            Case "TsMenuHour24" : DateTimeStart = DateAdd(DateInterval.Hour, 24, DateTimeStart)
            Case "TsMenuDay3" : DateTimeStart = DateAdd(DateInterval.Day, 3, DateTimeStart)
            Case "TsMenuWeek1" : DateTimeStart = DateAdd(DateInterval.WeekOfYear, 1, DateTimeStart)
            Case "TsMenuMax" : DateTimeStart = DtPickerFinal.MaxDate
        End Select
        ' Clamps the result to the end picker's MaxDate, so TsMenuMax or a far-off interval never
        ' exceeds the allowed range.
        If DtPickerFinal.MaxDate < DateTimeStart Then DtPickerFinal.Value = DtPickerFinal.MaxDate Else DtPickerFinal.Value = DateTimeStart
    End Sub
#End Region
#Region "その他"
    ''' <summary>
    ''' The live user agent is saved before WebBrowser_GetModeIE runs and restored afterwards. The
    ''' value MyWeb.UserAgent holds after the call goes only into the text box, and the stored
    ''' setting changes only when options are applied.
    ''' </summary>
    Private Sub ButtonUserAgentDefault_Click(sender As Object, e As EventArgs) Handles ButtonUserAgentDefault.Click
        Dim UserAgentBuffer As String = MyWeb.UserAgent
        MyIE.WebBrowser_GetModeIE()
        TextUserAgent.Text = MyWeb.UserAgent
        MyWeb.UserAgent = UserAgentBuffer
    End Sub
    Private Sub ButtonUserAgentSample_Click(sender As Object, e As EventArgs) Handles ButtonUserAgentSample.Click
        ' Opens Internet Explorer from its application folder on a page that displays the
        ' requesting user agent, for comparison with the text box.
        MySys.Browser_OpenByExternal(MySys.GetAppFolder("IE") & "\iexplore.exe", "https://testpage.jp/tool/ip_user_agent.php")
    End Sub
#End Region
#End Region
End Class
