''' <summary>
''' Lets the user set one value per subject through paired LabelChoice and ComboChoice arrays,
''' filled elsewhere, and writes a summary back to FormOption. Load sizes the form to FormOption's
''' width and half its height, centred over it. Decide writes one line per subject into
''' FormOption.LabelChoice and its tooltip. Remove resets that label to "未設定", and Cancel leaves it
''' unchanged. Both arrays must hold at least CountChoiceSubject entries.
''' </summary>
Public Class FormChoice
    Public LabelChoice() As Label
    Public ComboChoice() As ComboBox

    '画面ロード時
    Private Sub FormChoice_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        MyFrm.Font_ChangeAll(Me, "")

        'フォームサイズの初期化など
        Dim wWidth As Integer = FormOption.Width
        Dim wHeight As Integer = FormOption.Height \ 2
        ' For example, FormOption at (100,100) sized 800x600 gives 800x300 placed at (100,250).
        Me.SetBounds(FormOption.Left + (FormOption.Width - wWidth) \ 2, FormOption.Top + (FormOption.Height - wHeight) \ 2, wWidth, wHeight)
        Me.MinimumSize = New Size(wWidth, wHeight)
        Me.MaximumSize = New Size(Screen.PrimaryScreen.Bounds.Width, Screen.PrimaryScreen.Bounds.Height)
    End Sub

    '画面終了時
    Private Sub FormChoice_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        'フォームを破棄する
        MyBase.Dispose()
    End Sub

    Private Sub ButtonBrowse_Click(sender As Object, e As EventArgs) Handles ButtonBrowse.Click
        Call MySys.Browser_OpenByExternal(OptBrowser, DataAmzn(OPT_CHECK).AffiliateUrl)
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        Me.Close()
    End Sub

    Private Sub ButtonDecide_Click(sender As Object, e As EventArgs) Handles ButtonDecide.Click
        Dim wCheck As String() = Nothing
        For i As Integer = 0 To CountChoiceSubject - 1
            ' Rows labelled as radio buttons record the selected item's text, or the typed text
            ' when nothing is selected. Other rows record the 1-based index, so index 2 gives
            ' "3(label)" and no selection gives 0.
            If LabelChoice(i).Text = "ラジオボタン" Then
                If 0 <= ComboChoice(i).SelectedIndex Then
                    Call MyArr.AddStr(wCheck, Trim(ComboChoice(i).Items(ComboChoice(i).SelectedIndex)) & "(" & LabelChoice(i).Text & ")")
                Else
                    Call MyArr.AddStr(wCheck, Trim(ComboChoice(i).Text) & "(" & LabelChoice(i).Text & ")")
                End If
            Else
                ' A combo with exactly the items "チェックしない" and "チェックする" is tagged [CHECKBOX], and
                ' its value is 1 or 2.
                If (ComboChoice(i).Items.Count = 2) AndAlso ((ComboChoice(i).Items(0) = "チェックしない") And (ComboChoice(i).Items(1) = "チェックする")) Then
                    '例外対応: チェックボックスであることを明記する
                    Call MyArr.AddStr(wCheck, Trim(CStr(ComboChoice(i).SelectedIndex + 1)) & "([CHECKBOX]" & LabelChoice(i).Text & ")")
                Else
                    Call MyArr.AddStr(wCheck, Trim(CStr(ComboChoice(i).SelectedIndex + 1)) & "(" & LabelChoice(i).Text & ")")
                End If
            End If
        Next
        ' Entries are joined in subject order, one per line.
        FormOption.LabelChoice.Text = Join(wCheck, vbCrLf)
        FormOption.ToolTipOption.SetToolTip(FormOption.LabelChoice, FormOption.LabelChoice.Text)
        Me.Close()
    End Sub

    Private Sub ButtonRemove_Click(sender As Object, e As EventArgs) Handles ButtonRemove.Click
        FormOption.LabelChoice.Text = "未設定"
        Me.Close()
    End Sub
End Class
