' Handles the main form's toolbar menus, its timers, the embedded WebMain browser and the tray
' icon. Toolbar handlers open help pages, folders or site pages, or write per-executable browser
' settings to the registry and end the program. Timer ticks animate the hint pointers, count down
' the status text, flash the tray icon and drive the tour through Order.Order_TourEngine.
' WebMain's events keep the back and forward buttons in step, fill DataAmzn(OPT_HUMAN) from each
' finished page and decide whether pop-ups stay inside WebMain or go to the external browser.
Imports ExControl.My

Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

#Region "イベントプロシージャ"
    ''' <summary>
    ''' Dispatches on the clicked item's Text, so each Case string must match that text exactly as
    ''' stored, including the doubled ampersand in the Q&amp;A item; unmatched text does nothing.
    ''' </summary>
    Private Sub TsSplitButtonHelp_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles TsSplitButtonHelp.DropDownItemClicked
        Select Case e.ClickedItem.Text
            Case "報告用テキスト表示"
                PrintReport(-1)
            Case "1 - 使い方" : MySys.Browser_OpenByExternal(OptBrowser, "https://www.product-help.example/Page_0_HowTo.htm")
            Case "2 - 準備" : MySys.Browser_OpenByExternal(OptBrowser, "https://www.product-help.example/Page_1_Ready.htm")
            Case "3 - タスク登録" : MySys.Browser_OpenByExternal(OptBrowser, "https://www.product-help.example/Page_2_AddTask.htm")
            Case "4 - Q&&A" : MySys.Browser_OpenByExternal(OptBrowser, "https://www.product-help.example/Page_3_qa.htm")
            Case "5 - タスクリスト" : MySys.Browser_OpenByExternal(OptBrowser, "https://www.product-help.example/Page_4_TaskList.htm")
            Case "6 - ツールバー" : MySys.Browser_OpenByExternal(OptBrowser, "https://www.product-help.example/Page_5_ToolBars.htm")
            Case "7 - 環境設定" : MySys.Browser_OpenByExternal(OptBrowser, "https://www.product-help.example/Page_6_Option.htm")
            Case "8 - 対応サイト" : MySys.Browser_OpenByExternal(OptBrowser, "https://www.product-help.example/Page_7_Site.htm")
            Case "9 - 高度な使い方" : MySys.Browser_OpenByExternal(OptBrowser, "https://www.product-help.example/Page_8_Advance.htm")
            Case "10 - サイト内検索" : MySys.Browser_OpenByExternal(OptBrowser, "https://www.product-help.example/Page_9_GoogleSearch.htm")
            Case "掲示板" : MySys.Browser_OpenByExternal(OptBrowser, "https://www.product-help.example/bbs/patio.cgi")
            Case "ログ閲覧" : MySys.LaunchApplication_by_File("Explorer", DataPath & "\Log", True, ProcessWindowStyle.Normal, False)
            Case "ベンチマーク閲覧" : MySys.LaunchApplication_by_File("Explorer", DataPath & "\Bench", True, ProcessWindowStyle.Normal, False)
            Case "インストールフォルダ表示" : MySys.LaunchApplication_by_File("Explorer", AppPath, True, ProcessWindowStyle.Normal, False)
            Case "データ保存フォルダ表示" : MySys.LaunchApplication_by_File("Explorer", DataPath, True, ProcessWindowStyle.Normal, False)
            Case "レジストリ削除"
                ' Answering No leaves the Select with nothing written; Yes writes a DWORD under
                ' the executable's own name in each FeatureControl key below.
                If MsgBox("この実行ファイルに関するレジストリを削除します。" & vbCrLf & vbCrLf &
                        "このTalveBexは一旦終了します。実行しますか？", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    Exit Select 'Selectから抜ける
                End If
                ' Each value is keyed by this executable's name under Internet Explorer's FeatureControl tree.
                Dim RegPath As String = "Software\Microsoft\Internet Explorer\Main\FeatureControl\"
                ' Each key gets 1 for the timer, navigation-sound and script-URL features and 0
                ' for the rest.
                MyReg.RegistrySet_DWORD(MyReg.HKEY_CURRENT_USER, RegPath & "FEATURE_ALIGNED_TIMERS", AppExeName, 1, True)
                MyReg.RegistrySet_DWORD(MyReg.HKEY_CURRENT_USER, RegPath & "FEATURE_ALLOW_HIGHFREQ_TIMERS", AppExeName, 1, True)
                MyReg.RegistrySet_DWORD(MyReg.HKEY_CURRENT_USER, RegPath & "FEATURE_DISABLE_NAVIGATION_SOUNDS", AppExeName, 1, True)
                MyReg.RegistrySet_DWORD(MyReg.HKEY_CURRENT_USER, RegPath & "FEATURE_LEGACY_DISPPARAMS", AppExeName, 0, True)
                MyReg.RegistrySet_DWORD(MyReg.HKEY_CURRENT_USER, RegPath & "FEATURE_SCRIPTURL_MITIGATION", AppExeName, 1, True)
                MyReg.RegistrySet_DWORD(MyReg.HKEY_CURRENT_USER, RegPath & "FEATURE_BROWSER_EMULATION", AppExeName, 0, True)
                MyReg.RegistrySet_DWORD(MyReg.HKEY_CURRENT_USER, RegPath & "FEATURE_DOCUMENT_COMPATIBLE_MODE", AppExeName, 0, True)
                MyReg.RegistrySet_DWORD(MyReg.HKEY_CURRENT_USER, RegPath & "FEATURE_MAXCONNECTIONSPER1_0SERVER", AppExeName, 0, True)
                MyReg.RegistrySet_DWORD(MyReg.HKEY_CURRENT_USER, RegPath & "FEATURE_MAXCONNECTIONSPERSERVER", AppExeName, 0, True)
                ' After the message, End stops the program at once, as the confirmation text
                ' warns.
                MessageBox.Show("レジストリを削除しました。", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End
        End Select
    End Sub
    Private Sub TsSplitButtonAccount_ButtonClick(sender As Object, e As EventArgs) Handles TsSplitButtonAccount.ButtonClick
        MsgBox("ドロップダウンメニューからサイト名を選択すると、注文履歴を確認できます。" & vbCrLf &
               "(ログイン状況によっては、直接表示されない場合があります)", MsgBoxStyle.Information)
    End Sub
    Private Sub TsSplitButtonAccount_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles TsSplitButtonAccount.DropDownItemClicked
        ' The clicked item's text is turned back into a DataSite index, so menu captions must
        ' match what SiteGet_Index looks up.
        With DataSite(SiteGet_Index(e.ClickedItem.Text))
            WebMain.Navigate(.UrlOrderConfirm)
            Browser_TopMost(False)
        End With
    End Sub
    Private Sub TsSplitButtonSearch_ButtonClick(sender As Object, e As EventArgs) Handles TsSplitButtonSearch.ButtonClick
        ' Reuses the search box's Enter-key path with a Nothing sender, so the button and pressing
        ' Enter search the same way.
        TsComboSearch_KeyDown(Nothing, New KeyEventArgs(Keys.Enter))
    End Sub
    Private Sub TsSplitButtonSearch_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles TsSplitButtonSearch.DropDownItemClicked
        ' The menu position is used directly as the DataSite index, so the dropdown order must
        ' follow DataSite's order.
        OptSearchSite = MyTst.GetMenuIndex(TsSplitButtonSearch, e.ClickedItem)
        TsSplitButtonSearch.Image = ImageListTBar.Images(DataSite(OptSearchSite).Key)
        TsSplitButtonSearch.ToolTipText = DataSite(OptSearchSite).Name & "で、商品検索を行います。"
    End Sub
    Private Sub TextImport_TextChanged(sender As Object, e As EventArgs) Handles TextImport.TextChanged
        With TextImport
            ' The text is saved first because clearing the box raises TextChanged again, and that
            ' nested call stops at the empty check.
            Dim tmpURL As String = .Text
            If .Text = "" Then : Exit Sub : Else : .Text = ""
            End If
            ' A dropped URL is only opened when the options form is hidden, the timer is off, no
            ' tour is running and SiteCheck recognises the site.
            If FormOption.Visible = False AndAlso TsButtonTimer.Checked = False AndAlso TimerTour.Enabled = False AndAlso 0 <= SiteCheck(tmpURL) AndAlso tmpURL <> "" Then _
                WebMain.Navigate(tmpURL)
        End With
    End Sub

    Private Sub TimerMemorandum_Tick(sender As Object, e As EventArgs) Handles TimerMemorandum.Tick
        ' The pointer bounces on a 16-tick cycle: count 0 gives Top 16, count 8 gives 4 and count
        ' 15 gives about 0, then it jumps back to 16.
        PictureMemorandum.Top = (16 - CountMemo Mod 16) ^ 2 / 16 'ポインターを動かす
        CountMemo += 1
        ' Hides the hint after LIMIT_COUNTMEMO ticks, or at once when the timer button is on.
        If LIMIT_COUNTMEMO <= CountMemo OrElse TsButtonTimer.Checked Then '一定時間で消滅
            TimerMemorandum.Enabled = False
            PictureMemorandum.Visible = False
            PictureMemorandumMessage.Visible = False
        End If
    End Sub
    Private Sub TimerPromote_Tick(sender As Object, e As EventArgs) Handles TimerPromote.Tick
        ' The same bounce over 32 ticks, measured from ButtonAdd's right edge: count 0 puts it 36
        ' pixels right, count 16 puts it 12, and count 31 puts it about 4.
        PicturePromote.Left = ButtonAdd.Left + ButtonAdd.Width + (4 + (32 - CountPromo Mod 32) ^ 2 / 32) 'ポインターを動かす
        CountPromo += 1
        ' Shares LIMIT_COUNTMEMO with the memo pointer, so both hints last the same number of
        ' ticks.
        If LIMIT_COUNTMEMO <= CountPromo Or TsButtonTimer.Checked Then '一定時間で消滅
            TimerPromote.Enabled = False
            PicturePromote.Visible = False
        End If
    End Sub
    Private Sub TimerStatus_Tick(sender As Object, e As EventArgs) Handles TimerStatus.Tick
        ' StatusCount works as a countdown in ticks; zero or less means no status is pending, so
        ' nothing is cleared twice.
        If 0 < StatusCount Then
            StatusCount -= 1
            If StatusCount <= 0 Then
                TsLabelStatus.Text = ""
                TsLabelMark.Image = ImageListLamp.Images(3)
            End If
        End If
    End Sub
    Private Sub TimerTaskTray_Tick(sender As Object, e As EventArgs) Handles TimerTaskTray.Tick
        ' Any error while swapping icons jumps to L_Exit, so a failed tick is skipped silently.
        On Error GoTo L_Exit
        With Tray
            If .Icon Is Nothing Then Exit Sub
            ' TrayAnim cycles 0 to 7, and its Mod 2 alternates each mode between two icons: WATCH
            ' uses 1 and 0, SUCCESS 3 and 2, FAILURE 5 and 4. Other modes leave the icon as it is.
            TrayAnim = (TrayAnim + 1) Mod 8
            Select Case TrayMode
                Case ENUM_TRAY_MODE.WATCH : .Icon = TrayIcon(1 - TrayAnim Mod 2)
                Case ENUM_TRAY_MODE.SUCCESS : .Icon = TrayIcon(3 - TrayAnim Mod 2)
                Case ENUM_TRAY_MODE.FAILURE : .Icon = TrayIcon(5 - TrayAnim Mod 2)
            End Select
        End With
        On Error GoTo 0
L_Exit:
    End Sub
    Private Sub TimerTour_Tick(sender As Object, e As EventArgs) Handles TimerTour.Tick
        ' A pending escape ends the tour instead of running another step.
        If FlagEscape Then : Order_TourStop() : Exit Sub : End If
        If IsZaraba Then
            ' And binds tighter than Or, so this tests 8:59 to 11:31 or 12:29 to 15:01. Inside
            ' these windows the engine is skipped during the four seconds on each side of every
            ' minute boundary.
            If #8:59:00 AM# <= TimeOfDay And TimeOfDay <= #11:31:00 AM# Or #12:29:00 PM# <= TimeOfDay And TimeOfDay <= #3:01:00 PM# Then
                Select Case TimeOfDay.Second
                    Case 0 To 3, 56 To 59 : Exit Sub
                End Select
            End If
        End If
        Order.Order_TourEngine()
    End Sub
    Private Sub WebMain_CanGoBackChanged(sender As Object, e As EventArgs) Handles WebMain.CanGoBackChanged
        TsButtonBack.Enabled = WebMain.CanGoBack
    End Sub
    Private Sub WebMain_CanGoForwardChanged(sender As Object, e As EventArgs) Handles WebMain.CanGoForwardChanged
        TsButtonForward.Enabled = WebMain.CanGoForward
    End Sub
    Private Sub WebMain_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles WebMain.DocumentCompleted
        StatusBar_NetworkAccess(False)
        ' Frames raise their own DocumentCompleted, so only the event whose Url equals the
        ' browser's own Url is handled as the finished page.
        If e.Url = CType(sender, WebBrowser).Url Then
            FormDebug.TextURL.Text = WebMain.Url.ToString
            Dim Index As Integer = SiteCheck(WebMain.Url.ToString)
            ' The OPT_HUMAN slot is cleared before parsing so details from the previous page never stay on
            ' screen for a page that isn't a known site.
            DataAmzn(OPT_HUMAN) = DataAmznClear
            If 0 <= Index Then
                ' The form is disabled while Site_GetSpecification runs synchronously, and
                ' PanelBack.Refresh forces the progress label to paint before that work blocks the
                ' UI thread.
                Enabled = False
                Aws_DispItem_Specification(OPT_HUMAN)
                LabelProgress.Left = (ClientSize.Width - LabelProgress.Width) \ 2
                LabelProgress.Visible = True
                LabelNoItem.Visible = False
                PanelBack.Refresh()
                Site_GetSpecification(OPT_HUMAN, WebMain.Url.ToString)
                LabelProgress.Visible = False
                LabelNoItem.Visible = True
                Enabled = True
            End If
            ' Redraws with whatever parsing produced, or with the cleared record for an unknown
            ' site, unless the timer is on.
            If TsButtonTimer.Checked = False Then : Aws_DispItem_Specification(OPT_HUMAN)
            End If
        End If
    End Sub
    Private Sub WebMain_FileDownload(sender As Object, e As EventArgs) Handles WebMain.FileDownload
        StatusBar_NetworkAccess(True)
    End Sub
    Private Sub WebMain_NewWindowExtended(sender As Object, e As ExControl.WebBrowserNewWindowExtendedEventArgs) Handles WebMain.NewWindowExtended
        For Cnt As Integer = 0 To UBound(BcListURL)
            If InStr(1, LCase(e.Url), Banishies(BcListURL(Cnt), "I:,E:", ",")) Then
                If Strings.Left(BcListURL(Cnt), 1) = "I" Then
                    WebMain.Navigate(e.Url)
                    e.Cancel = True
                Else
                    MySys.Browser_OpenByExternal(OptBrowser, e.Url)
                    e.Cancel = True : Exit Sub
                End If
            End If
        Next
    End Sub
    Private Sub WebMain_StatusTextChanged(sender As Object, e As EventArgs) Handles WebMain.StatusTextChanged
        FormDebug.TextWebMessage.Text = WebMain.StatusText
    End Sub

    Private Sub Tray_DoubleClick(sender As Object, e As EventArgs) Handles Tray.DoubleClick
        ' MouseDown records the button first, so only a left double-click restores the form from
        ' the tray.
        If TrayMouseButton = MouseButtons.Left Then : Tray.Visible = False : Visible = True
        End If
    End Sub
    Private Sub Tray_MouseDown(sender As Object, e As MouseEventArgs) Handles Tray.MouseDown
        ' Kept for Tray_DoubleClick, whose EventArgs does not say which button was used.
        TrayMouseButton = e.Button
    End Sub
    Private Sub TsMenuTrayOut_Click(sender As Object, e As EventArgs) Handles TsMenuTrayOut.Click
        Tray.Visible = False : Visible = True
    End Sub
#End Region

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。

#Region "定数・変数"
#End Region
End Class
