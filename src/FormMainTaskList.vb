' Handles the task grid's two context menus: one acts on the current row, the other on every
' selected row. Both return early while the timer button is checked or no task list is loaded, and
' both take the current row index and check it against ListTask. For hold and remove, the
' single-row menu hands off to the range handler when two or more rows are selected, passing the
' matching range item as if it had been clicked. The range handler applies its change to every
' selected index first, then redraws the grid once and restores the cursor and selection.
Option Explicit On
Option Strict On


Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

    Private Sub MenuTaskList_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MenuTaskList.ItemClicked
        '## Function End Point ##

        If TsButtonTimer.Checked Then Exit Sub
        ' The timer button being checked means a tour is running, so the list must not be edited
        ' under it.
        If IsNothing(ListTask) Then Exit Sub

        '## Initialisation ##

        Dim Num As Integer = GridTask.CurrentRow.Index
        If (Num < 0) Then Exit Sub
        ' Guards against a grid row that has no matching ListTask entry, since every case below
        ' indexes ListTask(Num) directly.
        If (UBound(ListTask) < Num) Then Exit Sub

        Select Case e.ClickedItem.Name
            Case "MenuItemOpenAddTask"
                ' The form is disabled while the order dialog runs so that no other menu or grid
                ' action can change ListTask in the meantime.
                Enabled = False
                Order_DispReadyChange(Num)
                Enabled = True
            Case "MenuItemChangeEnable"
                If 2 <= GridTask.SelectedRows.Count Then
                    Dim FlagExistDisabledTask As Boolean = False
                    For Each DataRow As DataGridViewRow In GridTask.SelectedRows
                        ' The index check skips grid rows beyond ListTask, so they are never read
                        ' as disabled tasks.
                        If (DataRow.Index <= UBound(ListTask)) AndAlso (ListTask(DataRow.Index).Enabled = False) Then
                            FlagExistDisabledTask = True
                            Exit For
                        End If
                    Next
                    ' A mixed selection counts as having a disabled task and is released. For
                    ' example, with three rows selected and one on hold, all three are released;
                    ' they are only put on hold when none were held.
                    If (FlagExistDisabledTask = False) Then
                        MenuTaskListRange_ItemClicked(MenuItemRangeHold, New System.Windows.Forms.ToolStripItemClickedEventArgs(MenuItemRangeHold))
                    Else
                        MenuTaskListRange_ItemClicked(MenuItemRangeHoldCancel, New System.Windows.Forms.ToolStripItemClickedEventArgs(MenuItemRangeHoldCancel))
                    End If
                Else
                    'On-OFFスイッチトグル
                    ListTask(Num).Enabled = Not ListTask(Num).Enabled
                    '単一行描画
                    Order_DispTaskLine(Num, True, False)
                    '決定に戻す
                    GridTask.Focus()
                    '通知
                    Status_Disp("""" & ListTask(Num).Title & """ " & If(ListTask(Num).Enabled, "の保留を解除しました。", "を保留にしました。"), "ｉ", 5)
                End If
            Case "MenuItemUp"
                ' Moves the task one place toward the top; Order_ListSwap receives the neighbour
                ' index as is, so at row 0 it gets -1.
                Order_ListSwap(Num, Num - 1)
                GridTask.Focus()
            Case "MenuItemDown"
                Order_ListSwap(Num, Num + 1)
                GridTask.Focus()
            Case "MenuItemRemove"
                If 2 <= GridTask.SelectedRows.Count Then
                    MenuTaskListRange_ItemClicked(MenuItemRangeRemove, New System.Windows.Forms.ToolStripItemClickedEventArgs(MenuItemRangeRemove))
                Else
                    ' The title is read before the removal because the entry at Num is gone
                    ' afterwards.
                    Dim TaskTitle As String = ListTask(Num).Title
                    Order_ListRemove(Num, True)
                    Status_Disp("""" & TaskTitle & """ を削除しました。", "ｉ", 5)
                End If
            Case "MenuItemTaskReset"
                ' Only the status is reset to HALT; the enabled flag and the other fields are
                ' kept.
                ListTask(Num).Status = STATUS.HALT
                Order_DispTaskLine(Num, True, False)
                Status_Disp("""" & ListTask(Num).Title & """ の状態をリセットしました。", "ｉ", 5)
            Case "MenuItemBrowseInline"
                Dim Url As String = ListTask(Num).AffiliateUrl
                ' The fourth argument of Navigate carries extra request headers, so the Referer
                ' line ends with CRLF as HTTP header lines require.
                WebMain.Navigate(Url, "", Nothing, "Referer: https://www.orderapp.example" & vbCrLf)
                Browser_TopMost(False)
            Case "MenuItemBrowseExternal"
                Dim Url As String = ListTask(Num).AffiliateUrl
                Browser_OpenByExternal(OptBrowser, Url)
            Case "MenuItemJustOrder"
                Dim SiteIndex As Integer = SiteGet_Index(ListTask(Num).Site)
                Dim AddMsg As String = ""
                ' The menu is hidden before the form is disabled, so it is not left open during
                ' the automatic order.
                MenuTaskList.Hide()
                Enabled = False
                ' AddMsg is filled by Order_ActionAutoOrder and appended to the result message in
                ' both outcomes.
                Dim RtnOK As Boolean = Order_ActionAutoOrder(Num, SiteIndex, AddMsg, True)
                Enabled = True
                If RtnOK = True Then
                    ' The success sound plays only for tasks whose Alarm flag is set; any sound
                    ' already playing is stopped first.
                    If ListTask(Num).Alarm = True Then
                        If RtnOK = True Then
                            MediaStop(OptSound)
                            SoundPlay(OptSoundSuccess)
                        End If
                    End If
                    MsgBox("全自動注文に成功しました。" & vbCrLf & AddMsg, vbInformation)
                Else
                    MsgBox("全自動注文に失敗しました。" & vbCrLf & AddMsg, vbExclamation)
                End If
            Case "MenuItemPaste"
                'タスクリストに行を複製
                FormMain_KeyDown(Me, New KeyEventArgs(Keys.V Or Keys.Control))
            Case "MenuItemReport"
                'レポート印刷
                PrintReport(Num)
            Case "MenuItemTweet"
                'ツイート
                TweetItem(Num)
        End Select
    End Sub

    Private Sub MenuTaskListRange_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MenuTaskListRange.ItemClicked
        '## Function End Point ##

        If TsButtonTimer.Checked Then Exit Sub
        If IsNothing(ListTask) Then Exit Sub

        Dim Num As Integer = GridTask.CurrentRow.Index
        If (Num < 0) Then Exit Sub
        If (UBound(ListTask) < Num) Then Exit Sub

        '『選択範囲』で作用対象のうち、実行範囲を確定
        Dim RangeList() As Integer = GetSelectedRowsIndex(GridTask, SortOrder.Descending)

        Dim LastIndex As Integer = UBound(RangeList)
        ' Cnt counts only recognised item names; an unknown item leaves it at 0, shows no status,
        ' but the grid is still redrawn.
        Dim Cnt As Integer = 0
        For tIndex As Integer = 0 To LastIndex
            Select Case e.ClickedItem.Name
                Case "MenuItemRangeHold" '保留化
                    ListTask(RangeList(tIndex)).Enabled = False
                    Cnt += 1
                Case "MenuItemRangeHoldCancel" '保留解除
                    ListTask(RangeList(tIndex)).Enabled = True
                    Cnt += 1
                Case "MenuItemRangeRemove" '削除
                    ' The per-item call passes False and a single Order_DispTask call below
                    ' redraws the whole list.
                    Order_ListRemove(RangeList(tIndex), False)
                    Cnt += 1
                Case "MenuItemRangeTaskReset" '履歴リセット
                    ListTask(RangeList(tIndex)).Status = STATUS.HALT
                    Cnt += 1
            End Select
        Next

        '再表示
        Select Case e.ClickedItem.Name
            Case "MenuItemRangeHold" '保留化
                Status_Disp(Cnt & " 個のタスクを保留にしました。", "ｉ", 5)
            Case "MenuItemRangeHoldCancel" '保留解除
                Status_Disp(Cnt & " 個のタスクの保留を解除しました。", "ｉ", 5)
            Case "MenuItemRangeRemove" '削除
                Status_Disp(Cnt & " 個のタスクを削除しました。", "ｉ", 5)
            Case "MenuItemRangeTaskReset" '履歴リセット
                Status_Disp(Cnt & " 個のタスクをリセットしました。", "ｉ", 5)
        End Select
        Order_DispTask()
        Order_DispTaskCursor(Num, -1) '再描画すると他のカーソルも外れるため再度引き直し

        '再選択
        If e.ClickedItem.Name <> "MenuItemRangeRemove" Then
            ' Reselection is skipped after a removal, because the saved indices no longer match
            ' the same tasks.
            GridTask.CurrentCell = GridTask.Rows(Num).Cells(0)
            For tIndex As Integer = 0 To UBound(RangeList)
                GridTask.Rows(RangeList(tIndex)).Selected = True
            Next
        End If

        '一覧へフォーカスを移す
        If GridTask.Visible = True Then
            GridTask.Focus()
        End If
    End Sub

End Class
