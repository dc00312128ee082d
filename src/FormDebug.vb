Option Strict Off
Option Explicit On
Imports ExControl

Public Class FormDebug
    ''' <summary>
    ''' Set by Text_Enter and cleared by Text_MouseDown. It links a focus change to the click that
    ''' caused it, so clicking into a box keeps all of its text selected instead of letting the
    ''' mouse place the caret.
    ''' </summary>
    Private DoJustFocus As Boolean = False

    '-------------------------------------------------------------------------------
    'ボタン
    '-------------------------------------------------------------------------------
    Private Sub ButtonBrowserStop_Click(sender As Object, e As EventArgs) Handles ButtonBrowserStop.Click
        ' Halts the current page load in WebOrder. Status text updates still arrive through
        ' WebOrder_StatusTextChanged.
        WebOrder.Stop()
    End Sub

    '-------------------------------------------------------------------------------
    '[リンクジェネレータ]ボタン
    '-------------------------------------------------------------------------------
    Private Sub ButtonLinkGenerator_Click(sender As Object, e As EventArgs) Handles ButtonLinkGenerator.Click
        Dim url As String
        ' The combo index is passed as the site number. This works because FormDebug_Load adds
        ' items in DataSite order from index 0 and stops at the first "-" entry, so item n
        ' corresponds to DataSite(n).
        url = TalveBex.Site.SiteGet_AffiliateURL(ComboSite.SelectedIndex, TextLinkURL.Text, True)
        ' The input box is emptied and the converted link is shown in TextURL, so a new link can
        ' be pasted straight away.
        TextLinkURL.Text = ""
        TextURL.Text = url
        ' Clearing first removes any other data formats left from an earlier copy.
        Clipboard.Clear()
        ' Clipboard.SetText throws on an empty string, so an empty result fails here after the
        ' input box is already cleared.
        Clipboard.SetText(url, TextDataFormat.Text)
    End Sub

    '-------------------------------------------------------------------------------
    '[レギュレーション]ボタン
    '-------------------------------------------------------------------------------
    Private Sub ButtonRegulation_Click(sender As Object, e As EventArgs) Handles ButtonRegulation.Click
        ' Reads the text file in the application folder and writes to a fixed absolute path, so
        ' the destination does not follow AppPath.
        Regulation.Regulation_Save(
            AppPath + "\レギュレーション.txt",
            "H:\HomePage\TalveBex\Regulation.sdd")
    End Sub

    '-------------------------------------------------------------------------------
    'デバッグの起動を封じる
    '-------------------------------------------------------------------------------
    Private Sub FormDebug_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim i As Integer

        MyIE.WebBrowser_InitDefault(WebOrder, True)
        ' Font_ChangeAll applies the shared font to the whole form first. ListAttr is then given
        ' SystemFont(1) separately, keeping its current size, and only when that entry is not
        ' empty.
        MyFrm.Font_ChangeAll(Me, "")
        If MyFrm.SystemFont(1) <> "" Then
            ListAttr.Font = New System.Drawing.Font(MyFrm.SystemFont(1), ListAttr.Font.Size)
        End If

        ' Without IsExt both extra menu items are hidden, so
        ' TsSplitButtonDebug_DropDownItemClicked cannot get them from the menu.
        If Not IsExt Then
            TsMenuItemZaraba.Visible = False
            TsMenuItemPoint.Visible = False
        End If

        If IsDbg = False Then
            'デバッグモード時のみ画面表示
            SplitDebug.SplitterDistance = 0
            SplitDebug.IsSplitterFixed = True
        Else
            PanelDebug.Visible = True
            ' For example, DataSite names "A", "B", "-" end the loop at i = 2. Two items are
            ' added, at indexes 0 and 1, each prefixed with Get_ReedNum(i, "0", 2).
            For i = 0 To UBound(DataSite)
                If DataSite(i).Name = "-" Then
                    ' ダミーは追加しない
                    Exit For
                End If
                ComboSite.Items.Add(Get_ReedNum(i, "0", 2) + ":" + DataSite(i).Name)
            Next
            ' This throws if no item was added, which happens when DataSite(0) is already "-".
            ComboSite.SelectedIndex = 0
        End If
    End Sub

    '-------------------------------------------------------------------------------
    'テキストボックスがフォーカスを取得した
    '-------------------------------------------------------------------------------
    Private Sub Text_Enter(sender As Object, e As EventArgs) _
    Handles _
    TextURL.Enter, _
    TextLinkURL.Enter, _
    TextWebMessage.Enter

        'テキストボックスが他のコントロールからフォーカスを取得したら、全選択する
        CType(sender, TextBox).SelectAll()
        ' The flag stays set until the next MouseDown. If focus arrives by Tab, a later click will
        ' still select all once.
        DoJustFocus = True
    End Sub

    '-------------------------------------------------------------------------------
    'テキストボックスをクリックした
    '-------------------------------------------------------------------------------
    Private Sub Text_MouseDown(sender As Object, e As MouseEventArgs) Handles _
    TextURL.MouseDown, _
    TextLinkURL.MouseDown, _
    TextWebMessage.MouseDown

        'フォーカスを取得したときに、テキストの全選択が解除されないようにする
        If DoJustFocus = True Then
            ' Selecting again here keeps the Enter selection when the focus came from a click.
            ' Clearing the flag lets later clicks place the caret normally.
            CType(sender, TextBox).SelectAll()
            DoJustFocus = False
        End If
    End Sub

    '-------------------------------------------------------------------------------
    'リスト:選択項目をツールチップで表示
    '-------------------------------------------------------------------------------
    Private Sub ListAttr_Click(sender As Object, e As EventArgs) Handles ListAttr.Click
        ' SelectedIndex is -1 when nothing is selected. In that case the previous tooltip text
        ' stays.
        If ListAttr.SelectedIndex >= 0 Then
            ' Shows the full text of the selected line, which helps when an entry is wider than
            ' the list.
            ToolTipDebug.SetToolTip(ListAttr, ListAttr.Items(ListAttr.SelectedIndex).ToString)
        End If
    End Sub

    '-------------------------------------------------------------------------------
    'リスト:選択項目をコピー
    '-------------------------------------------------------------------------------
    Private Sub ListAttr_DoubleClick(sender As Object, e As EventArgs) Handles ListAttr.DoubleClick
        If ListAttr.SelectedIndex >= 0 Then
            Clipboard.Clear()
            ' Copies the selected line as plain text, after clearing any other clipboard formats.
            Clipboard.SetText(ListAttr.Items(ListAttr.SelectedIndex).ToString, TextDataFormat.Text)
        End If
    End Sub

    '-------------------------------------------------------------------------------
    'フォーカスをとったらテキストを選択
    '-------------------------------------------------------------------------------
    Private Sub TextLinkURL_Enter(sender As Object, e As EventArgs)
        TextLinkURL.SelectAll()
    End Sub

    '-------------------------------------------------------------------------------
    'フォーカスをとったらテキストを選択
    '-------------------------------------------------------------------------------
    Private Sub TextURL_Enter(sender As Object, e As EventArgs) Handles TextURL.Enter
        ' TextURL.Enter is also handled by Text_Enter, so both select all on entry, but only
        ' Text_Enter sets DoJustFocus.
        TextURL.SelectAll()
    End Sub

    '-------------------------------------------------------------------------------
    'navi 前に URLをログに追記
    '-------------------------------------------------------------------------------
    Private Sub WebOrder_NavigatingExtended(sender As Object, e As WebBrowserNavigatingExtendedEventArgs) Handles WebOrder.NavigatingExtended
        If IsDbg Then
            ' Post data and headers are written to the log only in debug mode.
            LogAdd("", e.Url + "[" + e.Postdata + "]" + e.Headers)
        End If
    End Sub

    '-------------------------------------------------------------------------------
    'ステータスバー変更
    '-------------------------------------------------------------------------------
    Private Sub WebOrder_StatusTextChanged(sender As Object, e As EventArgs) Handles WebOrder.StatusTextChanged
        ' Copies the browser's status text into the status bar label on every change.
        TsLabelStatus.Text = WebOrder.StatusText
    End Sub

    Private Sub TsSplitButtonDebug_ButtonClick(sender As Object, e As EventArgs) Handles TsSplitButtonDebug.ButtonClick

        ' Opens the debug log folder under DataPath in Explorer.
        LaunchApplication_by_File("Explorer", DataPath + "\Log\デバッグ", True, ProcessWindowStyle.Normal, False)

    End Sub

    Private Sub TsSplitButtonDebug_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles TsSplitButtonDebug.DropDownItemClicked

        ' Items are matched by their Name string, so renaming a menu item in the designer silently
        ' skips its branch.
        Select Case e.ClickedItem.Name
            Case "TsMenuItemPoint"
                ' Only navigates the embedded browser to a fixed page; no form state changes.
                WebOrder.Navigate("https://hapitas.jp/item/detail/itemid/33008/apn/sidebar_favorite")

            Case "TsMenuItemZaraba"
                ' CheckOnClick is not set, so the check is toggled by hand and mirrored into
                ' IsZaraba.
                TsMenuItemZaraba.Checked = Not TsMenuItemZaraba.Checked
                IsZaraba = TsMenuItemZaraba.Checked

        End Select

    End Sub
End Class
