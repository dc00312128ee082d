' Handles the task split button: a click on its main part deletes every task after a confirmation.
' Its drop-down items are told apart by their displayed text, so renaming an item's text stops it
' from working. These items remove completed tasks, hold or release all tasks, sort the list by a
' named key, or open the import window.
Option Explicit On
Option Strict On

Partial Public Class FormMain

    Private Sub TsSplitButtonTask_ButtonClick(sender As Object, e As EventArgs) Handles TsSplitButtonTask.ButtonClick
        If MsgBox("全てのタスクを削除します。復帰できませんが、よろしいですか？", vbQuestion Or vbOKCancel) <> vbOK Then Exit Sub
        Order_ListClear()
        Status_Disp("全タスクを削除しました。", "ｉ", 5)
    End Sub

    Private Sub TsSplitButtonTask_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles TsSplitButtonTask.DropDownItemClicked
        Select Case e.ClickedItem.Text

            'リスト操作
            Case "注文済のタスクを全て削除"
                If MsgBox("注文済のタスクのみをを全て削除します。よろしいですか？", vbQuestion Or vbOKCancel) <> vbOK Then Exit Sub
                Order_ListRemove_CompleteOnly()
                Status_Disp("注文済のタスクを削除しました。", "ｉ", 5)
            Case "全タスクを保留解除(有効に)する"
                ' Both all-task commands pass -1 for the two range arguments; only the flag
                ' differs.
                Order_ListEnabled(-1, -1, True)
                Status_Disp("全タスクの保留を解除し、有効化しました。", "ｉ", 5)
            Case "全タスクを保留にする"
                Order_ListEnabled(-1, -1, False)
                Status_Disp("全タスクを保留にしました。", "ｉ", 5)

            'ソート
            Case "ソート：状態"
                ' The sort key passed to Order_ListSort is the menu text after the prefix.
                Order_ListSort("状態")
            Case "ソート：在庫あり"
                Order_ListSort("在庫あり")
            Case "ソート：在庫なし"
                Order_ListSort("在庫なし")
            Case "ソート：ショップ毎"
                Order_ListSort("ショップ毎")
            Case "ソート：商品名"
                Order_ListSort("商品名")
            Case "ソート：価格が安い"
                Order_ListSort("価格が安い")
            Case "ソート：価格が高い"
                Order_ListSort("価格が高い")
            Case "ソート：動作"
                Order_ListSort("動作")

            'ショップリストインポートウィンドウ
            Case "インポートウィンドウを開く"
                ' Closing first means ShowDialog is never called on an already visible form, which
                ' would throw.
                FormImport.Close()
                FormImport.ShowDialog(Me)

        End Select

    End Sub

End Class
