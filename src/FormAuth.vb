''' <summary>
''' Shows a small dialog whose text box collects a string that is handed back through
''' SiteOrder.ImageAuthInputText, with a 110-second countdown drawn on a progress bar. Apply (button
''' or Enter) stores the typed text; Stop or the timeout stores an empty string, and both then close
''' the form. Each timer tick recomputes the remaining seconds from a fixed deadline set at load.
''' </summary>
Public Class FormAuth

    Private Const LIMIT_SECOND As Integer = 110
    Private FinishTime As Date

    Private Sub FormAuth_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Call MyFrm.Font_ChangeAll(Me, "") ' フォント変更を実行


        ' Storing an absolute deadline lets each tick derive the remaining time from the clock, so
        ' late or skipped ticks cannot drift the countdown.
        Finishtime = Now.AddSeconds(LIMIT_SECOND)
        pBarAuth.Value = LIMIT_SECOND
        pBarAuth.Maximum = LIMIT_SECOND
        timerFinish.Interval = 1000
        timerFinish.Enabled = True

    End Sub

    Private Sub FormAuth_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Releases the shown image when the dialog closes, and stops the timer so no tick can fire
        ' on a closing form.
        PicAuth.Image = Nothing
        timerFinish.Enabled = False
    End Sub

    Private Sub ButtonApply_Click(sender As Object, e As EventArgs) Handles ButtonApply.Click
        SiteOrder.ImageAuthInputText = TextAuth.Text
        Me.Close()
    End Sub

    Private Sub ButtonStop_Click(sender As Object, e As EventArgs) Handles ButtonStop.Click
        SiteOrder.ImageAuthInputText = ""
        Me.Close()
    End Sub

    Private Sub TextAuth_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextAuth.KeyPress

        ' Swallows the Enter character so the single-line box does not handle it itself; KeyDown
        ' below does the submit.
        If e.KeyChar = Chr(Keys.Enter) Then e.Handled = True

    End Sub

    Private Sub TextAuth_KeyDown(sender As Object, e As KeyEventArgs) Handles TextAuth.KeyDown

        If e.KeyCode = Keys.Enter Then

            ' Enter calls the Apply handler directly, so it does not go through the button's
            ' Enabled state.
            ButtonApply_Click(Nothing, Nothing)
        End If

    End Sub

    Private Sub TextAuth_TextChanged(sender As Object, e As EventArgs) Handles TextAuth.TextChanged
        ButtonApply.Enabled = If(TextAuth.Text.Length > 0, True, False)
    End Sub


    ''' <summary>
    ''' タイムアウトのカウントダウンをする
    ''' </summary>
    Private Sub TimerFinish_Tick(sender As Object, e As EventArgs) Handles timerFinish.Tick

        ' タイムアウト計算
        Dim count As Integer = DateDiff(DateInterval.Second, Now, FinishTime)
        ' DateDiff goes negative after the deadline, so the value is limited to the bar's 0 to
        ' LIMIT_SECOND range before use; at 0 the dialog closes as if Stop was pressed.
        count = MyMat.Get_InScope(count, 0, LIMIT_SECOND)
        pBarAuth.Value = count
        pBarAuth.Refresh()

        ' 完了したら完了する
        If count <= 0 Then ButtonStop_Click(Nothing, Nothing)

    End Sub

End Class
