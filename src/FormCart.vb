''' <summary>
''' Opens an embedded browser at SiteOrder.CartClearURL so the user can empty the named cart, or
''' check login status, and then close the window. The window is at most 960×800 and is centred on
''' the primary screen. The title and hint texts come from SiteOrder.CartClearName, and the status
''' bar mirrors the browser's status text.
''' </summary>
Public Class FormCart

    Private Sub FormCart_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' フォント変更を実行
        MyFrm.Font_ChangeAll(Me, "")

        ' フォームのサイズ
        Dim windowWidth As Integer = Math.Min(960, Screen.PrimaryScreen.Bounds.Width)
        ' On a 1280×720 screen this gives 960×720, placed at (160, 0).
        Dim windowHeight As Integer = Math.Min(800, Screen.PrimaryScreen.Bounds.Height)

        ' フォームを画面の中央に配置する
        Me.SetBounds(
            (Screen.PrimaryScreen.Bounds.Width - windowWidth) \ 2,
            (Screen.PrimaryScreen.Bounds.Height - windowHeight) \ 2,
            windowWidth,
            windowHeight)

        ' 文字列を変更
        If SiteOrder.CartClearName = "ログイン確認" Then
            ' This exact name switches every text to the login-check wording instead of the
            ' cart-emptying wording.
            Me.Text = "ログイン状態を確認する専用ブラウザ"
            Me.LabelComment.Text = "※下のブラウザ内で、ログイン状態を確認してこのウィンドウを閉じて下さい。"
            Me.TsLabelMessage.Text = "※ログインを確認したら、閉じるボタン等でこのウィンドウを閉じて下さい。"
        Else
            Me.Text = SiteOrder.CartClearName + "を空にする専用ブラウザ"
            Me.LabelComment.Text = "※下のブラウザ内で、" + SiteOrder.CartClearName + "を空にしてこのウィンドウを閉じて下さい。"
            Me.TsLabelMessage.Text = "※" + SiteOrder.CartClearName + "を空にしたら、閉じるボタン等でこのウィンドウを閉じて下さい。"
        End If

        ' 初期化
        MyIE.WebBrowser_InitDefault(Me.WebCart, True)
        ' The browser is initialised before navigation so the page loads with those settings
        ' applied.
        Me.WebCart.Navigate(SiteOrder.CartClearURL)

    End Sub

    Private Sub FormCart_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Disposes the form once it has closed.
        MyBase.Dispose()
    End Sub

    Private Sub WebCart_StatusTextChanged(sender As Object, e As EventArgs) Handles WebCart.StatusTextChanged
        ' Copies the browser's status text, such as link targets, into the status strip.
        Me.TsLabelStatus.Text = Me.WebCart.StatusText
    End Sub

    Private Sub ButtonClose_Click(sender As Object, e As EventArgs) Handles ButtonClose.Click

        Me.Close()

    End Sub

End Class
