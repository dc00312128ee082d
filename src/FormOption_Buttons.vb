' Handles the button, checkbox and combo events of the options form: sending a test mail, adding
' or removing a browser right-click entry, running a test order against one shop, opening cart,
' login and top pages, scheduling, chaining payment choices and previewing alarm sounds. Most
' handlers are shared by one button per shop and work out which shop was clicked, either from the
' button's position in a control array (GetControlIndex) or from the site name carried in the
' button's tooltip text. Cart and login pages are shown by storing a URL and caption in
' CartClearURL and CartClearName and then opening FormCart modally, so both values must be set
' before ShowDialog. Long actions disable the form and show LabelTest centred, and they re-enable
' the form on each normal return path.
Option Explicit On

Partial Public Class FormOption
    Inherits System.Windows.Forms.Form

	'オプションテストボタンボタン

	'音再生ボタン

	'予約ボタン

	'楽天ペイメントコンボボックス

	'商品のテスト用URLテキスト
	'サウンドパステキスト

	'楽天ペイメントラベル

    Private Sub ButtonTestSendMail_Click(sender As Object, e As EventArgs) Handles ButtonTestSendMail.Click
        'テストメール送信ボタン

        Dim Dbg As String = ""
        Dim Message As String = ""

        ' Disabling the whole form blocks further clicks while the send runs synchronously on the
        ' UI thread; Refresh paints the centred label at once because no messages are processed
        ' until Send returns.
        Me.Enabled = False
        LabelTest.Location = New Point((Me.ClientSize.Width - LabelTest.Width) \ 2, (Me.ClientSize.Height - LabelTest.Height) \ 2)
        LabelTest.Text = "メール送信中…"
        LabelTest.Visible = True
        LabelTest.Refresh()

        ' Or does not short-circuit, so all three fields are tested and the user gets one warning
        ' per empty field, e.g. an empty server and an empty recipient give two boxes; the form
        ' must be re-enabled before leaving or it stays locked.
        If TextMailSMTP.Text = "" Or TextMailToAddress.Text = "" Or TextMailFrAddress.Text = "" Then
            '宛先または送信元がないと
            LabelTest.Visible = False
            If TextMailSMTP.Text = "" Then
                MsgBox("送信メールサーバー(SMTP)を設定してください。", MsgBoxStyle.Exclamation)
            End If
            If TextMailToAddress.Text = "" Then
                MsgBox("宛先メールアドレスを設定してください。", MsgBoxStyle.Exclamation)
            End If
            If TextMailFrAddress.Text = "" Then
                MsgBox("送信元メールアドレスを設定してください。", MsgBoxStyle.Exclamation)
            End If
            Me.Enabled = True
            Exit Sub
        End If

        ' The sender address, auth account, password and auth method are packed into one string,
        ' which Send then receives as its from argument.
        Dim strFrom As String = MyMal.Mail_JoinCommandLine(TextMailFrAddress.Text, TextAuthAccount.Text, TextAuthPassword.Text, ComboAuth.Text)
        Dim strTos As String = TextMailToAddress.Text
        ' The checkbox picks the body format, either CRLF-joined plain text or HTML with <br>, an
        ' image and a link; Send gets the same choice inverted as its HTML flag, so the body and
        ' the flag must stay in step.
        If CheckMailIsText.Checked Then
            Message &= "おめでとうございます。" & vbCrLf & "ショップディンドンのテストメール送信に成功しました。" & vbCrLf & vbCrLf
            Message &= "他に、なにか問題がありましたら、" & vbCrLf
            Message &= "ショップディンドンのメール設定(https://www.product.example/Page_6_Option.htm#Mail)" & vbCrLf
            Message &= "を参照して下さい。" & vbCrLf & vbCrLf
            Message &= "それでは、引き続きショップディンドンをご愛用下さい。" & vbCrLf
            ' Today's short date is combined with the current short time so that a received
            ' message can be matched to the click.
            Message &= "SendTime : " & Today.ToShortDateString & " " & Now.ToShortTimeString & vbCrLf
        Else
            Message &= "<p><img border = ""0"" src=""https://www.product.example/Version/Image/TitleTopPage3.jpg"" alt=""ショップディンドンメール通知""></p>"
            Message &= "おめでとうございます。<br>ショップディンドンのテストメール送信に成功しました。<br><br>"
            Message &= "他に、なにか問題がありましたら、<br>"
            Message &= "<a href=""https://www.product.example/Page_6_Option.htm#Mail"">ショップディンドンのメール設定</a><br>"
            Message &= "を参照して下さい。<br><br>"
            Message &= "それでは、引き続きショップディンドンをご愛用下さい。<br>"
            Message &= "SendTime : " & Today.ToShortDateString & " " & Now.ToShortTimeString & "<br>"
        End If

        ' Server, port and timeout are joined with colons into one argument, e.g. server S, port
        ' 587 and timeout 30 become "S:587:30"; a non-empty return means failure, and the detail
        ' shown to the user comes from Dbg, not from strErr.
        Dim strErr As String = MyMal.Send(TextMailSMTP.Text & ":" & TextMailPort.Text & ":" & UpDownMailTimeOut.Text, strFrom, strTos, "[TalveBex] テストメール", Message, CheckUseSSL.Checked, "", Not CheckMailIsText.Checked, Dbg)
        LabelTest.Visible = False
        LabelTest.Refresh()

        If strErr <> "" Then
            ' In debug mode the user may open a web search for the error text, URL-encoded as
            ' UTF-8; otherwise only a plain failure box appears.
            If IsDbg Then
                If MsgBox("メール送信エラーです。エラーをGoogle検索しますか？" & vbCrLf & "Error -> " & Dbg, MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    Call LaunchApplication_by_File("Explorer", """https://www.google.com/search?hl=ja&lr=lang_ja&ie=UTF-8&oe=UTF-8&q=" & UrlEncodeUtf8(Dbg) & "&num=50""", True, ProcessWindowStyle.Normal, False)
                End If
            Else
                MsgBox("メールの送信に失敗しました。各種設定を見直してみてください。" & vbCrLf & "Error -> " & Dbg, MsgBoxStyle.Exclamation)
            End If
            ' InStr returns a 1-based position or 0, so any match counts as true and adds a second
            ' box explaining this specific address parsing error.
            If InStr(Dbg, "Invalid domain token at offset") Then
                MsgBox("""" & "Invalid domain token at offset ~" & """" & " は、いずれかのメールアドレスの先頭からその文字数の位置の文字が使えない文字だというエラーです。" & vbCrLf & "メールアドレスを見直してください。" & vbCrLf & "Error -> " & Dbg, MsgBoxStyle.Exclamation)
            End If

        Else
            MsgBox("テスト用のメールを送信しました。きちんと届いているか確認してください。", MsgBoxStyle.Information)
        End If

        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' This runs on every change of the check state, programmatic ones included; unchecking removes
    ''' the entry and returns early, while checking registers it only when RegIEContextMenu_Check
    ''' reports it absent, so an existing entry is not written twice.
    ''' </summary>
    Private Sub CheckContextMenu_CheckedChanged(sender As Object, e As System.EventArgs) Handles CheckContextMenu.CheckedChanged
        'コンテキストメニューにショップディンドンで開くを追加

        Dim strRegName As String
        Dim strScriptPath As String

        If CheckContextMenu.Checked = False Then
            strRegName = "ByTalveBex"
            Call RegIEContextMenu_Clear(strRegName)

            ' The icon and tooltip follow the check state so that they describe the action the
            ' next click will take.
            ToolTipOption.SetToolTip(CheckContextMenu, "現在、未設定です。ここをクリックすると、インターネットエクスプローラーの右クリックメニューに「ショップディンドンで開く」を追加します。")

            MsgBox("インターネットエクスプローラーのコンテキストメニュー(右クリックメニュー)から「ショップディンドンで開く」を削除しました。", MsgBoxStyle.Information)

            CheckContextMenu.Image = My.Resources.RightClick_Off
            Exit Sub
        End If

        CheckContextMenu.Image = My.Resources.RightClick_On
        ToolTipOption.SetToolTip(CheckContextMenu, "既に、設定済です。ここをクリックすると、インターネットエクスプローラーの右クリックメニューから「ショップディンドンで開く」を削除します。")

        strRegName = "ByTalveBex"
        Dim index As Integer = -1
        If RegIEContextMenu_Check(strRegName, index) = False Then
            strRegName = "ByTalveBex"
            ' Any leftover entry under the key name is cleared first so the new registration
            ' starts from an empty key.
            Call RegIEContextMenu_Clear(strRegName)

            'HTMLスクリプトの書き出し(レジストリは一つにつき254文字だと思われる)
            strScriptPath = DataPath & "\Script.htm"
            ' The script file is written to the data folder before registering, because the
            ' registry entry only points to that file; the script carries the program path and the
            ' "/context /url " arguments used for launching.
            Call Context_ScriptMake(strScriptPath, AppPath & "\TalveBex", "/context /url ", False)

            ' The visible menu text differs from the key name ByTalveBex, which is used for
            ' clearing and checking.
            strRegName = "ショップディンドンで開く"
            Call RegIEContextMenu(strRegName, "ByTalveBex", strScriptPath, 33, 0, 0)

            MsgBox("インターネットエクスプローラーのコンテキストメニュー(右クリックメニュー)に「ショップディンドンで開く」を追加しました。", MsgBoxStyle.Information)

        End If

    End Sub

    ''' <summary>
    ''' The site name is cut from the tooltip of the array element at the clicked button's index, so
    ''' each tooltip must begin with one of the Case names; a name that matches no Case leaves Url
    ''' empty, and FormCart still opens with it.
    ''' </summary>
    Private Sub ButtonCheckLogin_Click(sender As System.Object, e As System.EventArgs) Handles ButtonCheckLogin_Amazon.Click, ButtonCheckLogin_Rakuten.Click, ButtonCheckLogin_RakutenBooks.Click, ButtonCheckLogin_RakutenBic.Click
        'カート確認ボタン

        Dim ButtonIndex As Integer = GetControlIndex(ButtonCheckLogin, sender)
        Dim Url As String = ""
        Dim Token As String

        Token = MidToken(1, ToolTipOption.GetToolTip(ButtonCheckLogin(ButtonIndex)), , "の")
        Select Case Token

            Case "オムニ７"
                'オムニ７のログイン確認ページは存在しない
                Url = ""

            Case "楽天ブックス"
                Url = "https://pt.afl.rakuten.co.jp/c/RAKUTEN_AFFILIATE_ID/?url=https%3a%2f%2fbooks.rakuten.co.jp%2fmypage%2f&scid=af_ich_link_txt"

            Case "楽天市場"
                Url = "https://pt.afl.rakuten.co.jp/c/RAKUTEN_AFFILIATE_ID/?url=https%3a%2f%2fmy.rakuten.co.jp%2f&scid=af_ich_link_txt"

            Case "amazon.co.jp"
                Url = "https://www.amazon.co.jp/"

        End Select

        ' FormCart reads these shared values, so they are set before the modal ShowDialog; here
        ' the caption is fixed, unlike the cart view, which uses the shop's own cart name.
        CartClearURL = Url
        CartClearName = "ログイン確認"
        FormCart.ShowDialog()

    End Sub

    ''' <summary>
    ''' Shared by eleven per-shop buttons. The tooltip-derived site name gives the site index, the
    ''' site's ControlIndex picks the matching test URL box, and the button index is reused at the
    ''' end to find the matching cart button.
    ''' </summary>
    Private Sub ButtonOrderTest_Click(sender As Object, e As EventArgs) Handles ButtonOrderTest_Seven.Click, ButtonOrderTest_Rakuten.Click, ButtonOrderTest_RakutenBooks.Click, ButtonOrderTest_RakutenBic.Click, ButtonOrderTest_Amazon.Click, ButtonOrderTest_BicCamera.Click, ButtonOrderTest_Askul.Click, ButtonOrderTest_Lohaco.Click, ButtonOrderTest_YahooShopping.Click, ButtonOrderTest_Sofmap.Click, ButtonOrderTest_YodobashiCamera.Click
        '注文テスト

        Dim SiteName As String
        Dim Index1 As Integer
        Dim Url As String
        Dim Success As Boolean
        Dim Message As String = ""
        Dim CartName As String = ""

        Dim ButtonIndex As Integer = GetControlIndex(ButtonOrderTest, sender)

        Dim Token As Integer = 1
        ' The name is cut from the tooltip between "、" and "で" delimiters, and SiteGet_Index maps
        ' it to the site's position in DataSite.
        SiteName = MidToken(Token, ToolTipOption.GetToolTip(ButtonOrderTest(ButtonIndex)), "、", "で")
        Index1 = SiteGet_Index(SiteName)

        Url = TextTestPage(DataSite(Index1).ControlIndex).Text
        ' Both checks return before the form is disabled, so these paths need no re-enable.
        If Url = "" Then
            'URLが空欄の場合
            MsgBox("URLが空欄です。商品のURLを入力してから、テストを開始してください。", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' SiteCheck maps a URL to a site index, which must equal this button's site; a product URL
        ' from another shop pasted into this shop's box fails here.
        If SiteCheck(Url) <> Index1 Then
            'URLがサイトのURLでない場合
            MsgBox("このURLは、" & SiteName & "の商品ページのものではありません。", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Me.Enabled = False
        With LabelTest
            .Text = SiteName & "注文テスト中…"
            .Location = New System.Drawing.Point((Me.ClientRectangle.Width - .Width) \ 2, (Me.ClientRectangle.Height - .Height) \ 2)
            .Visible = True
            .Refresh()
        End With

        'URLに商品を入れて、カートを呼ぶ
        Url = Get_PrimitiveUrl(Url)

        ' The test slot is used for both the lookup and the stock read, so the two indexes must stay
        ' equal.
        If Site_GetSpecification(Access.SLOT.TEST, Url) = True Then
            '在庫があるか
            If DataAmzn(Access.SLOT.TEST).Availability = Order.STOCK.ORDER_POSSIBLE Then
                'OK
            Else
                MsgBox("このURLは、在庫がないため注文テストに使用できません。在庫がある商品のページをご利用下さい。", MsgBoxStyle.Exclamation)
                LabelTest.Visible = False
                Me.Enabled = True
                Exit Sub
            End If
        Else
            MsgBox("このURLは、注文テストに使用できません。別の商品ページをご利用下さい。", MsgBoxStyle.Exclamation)
            LabelTest.Visible = False
            Me.Enabled = True
            Exit Sub
        End If

        ' Holding Shift at this point calls Spread_Window(True) before the order begins.
        If CheckKeyPress(Keys.Shift) = True Then
            Call Spread_Window(True)
        End If

        ' The test-mode marker and the benchmark start are logged before ordering;
        ' BenchMark_Finish is only called when the order succeeds.
        Call PrintC("//- TEST MODE -", True)
        BenchMark_Start(SiteName, "TEST", Url)

        ' Each order routine gets this affiliate URL, quantity 1 where it takes one, and True as
        ' its last argument; Message is passed in and shown as the reason if the test fails.
        Url = SiteGet_AffiliateURL(Index1, Url, False)
        Select Case SiteName
            Case "オムニ７"
                Success = SiteOrder.AutoOrder_Omni7(Url, 1, Message, True)
                CartName = "カート"

            Case "楽天ブックス"
                Success = SiteOrder.AutoOrder_Rakuten(Url, 1, "", Nothing, Message, True)
                CartName = "買い物かご"

            Case "楽天市場"
                Success = SiteOrder.AutoOrder_Rakuten(Url, 1, "", Nothing, Message, True)
                CartName = "買い物かご"

            Case "楽天ビック"
                Success = SiteOrder.AutoOrder_RakutenBic(Url, "", Nothing, Message, True)
                CartName = "買い物かご"

            Case "amazon.co.jp"
                Success = SiteOrder.AutoOrder_Amazon(Url, 1, Message, True)
                CartName = "カート"

            Case "ビックカメラ"
                Success = SiteOrderExt.AutoOrder_BicCamera(Url, 1, Message, True)
                CartName = "カート"

            ' For shops without an order call here, Success stays False and Message stays empty,
            ' so the failure box shows an empty reason while the cart prompt still names the right
            ' cart; Case Else keeps Success at its default False and CartName empty.
            Case "ヨドバシカメラ"
                Success = False
                CartName = "ショッピングカート"

            Case "ソフマップ"
                Success = SiteOrderExt.AutoOrder_Sofmap(Url, 1, Message, True)
                CartName = "カート"

            Case "Yahoo!ショッピング"
                Success = SiteOrderExt.AutoOrder_Yahoo(Url, 1, "", Message, True)
                CartName = "カート"

            Case "LOHACO"
                Success = False
                CartName = "お買い物カゴ"

            Case "アスクル"
                Success = False
                CartName = "お買い物カゴ"

            Case Else

        End Select

        If Success = True Then
            Call BenchMark_Finish()
            MsgBox("注文テストに成功しました。", MsgBoxStyle.Information)
        Else
            MsgBox("注文テストに失敗しました。" & vbCrLf & vbCrLf & "理由：" & Message & vbCrLf & vbCrLf & "オンラインドキュメントも参考にしてみて下さい。", MsgBoxStyle.Exclamation)
        End If

        ' The prompt appears after success or failure alike, since a test can leave items in the
        ' cart either way.
        If MsgBox("テスト用に" & CartName & "に入れた商品は、必ず削除して下さい(楽天市場などのモール型サイトでは、サイト内の別店舗であっても)。" & vbCrLf & CartName & "を表示しますか？", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

            ' The cart handler is called directly with the cart button at the same array index, so
            ' ButtonLookCart and ButtonOrderTest must list the shops in the same order; that
            ' handler ignores e, so Nothing is enough.
            ButtonLookCart_Click(ButtonLookCart(ButtonIndex), Nothing)

        End If

        LabelTest.Visible = False
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' The site name is cut from the sender's own tooltip rather than from an array lookup, so this
    ''' also works when called directly from the order test. An unmatched name opens FormCart with
    ''' an empty URL and leaves whatever caption CartClearName already held.
    ''' </summary>
    Private Sub ButtonLookCart_Click(sender As System.Object, e As System.EventArgs) Handles ButtonLookCart_Seven.Click, ButtonLookCart_Amazon.Click, ButtonLookCart_Rakuten.Click, ButtonLookCart_RakutenBooks.Click, ButtonLookCart_RakutenBic.Click, ButtonLookCart_BicCamera.Click, ButtonLookCart_Askul.Click, ButtonLookCart_Lohaco.Click, ButtonLookCart_YahooShopping.Click, ButtonLookCart_Sofmap.Click, ButtonLookCart_YodobashiCamera.Click
        'カートを見る

        Dim SiteName As String
        Dim Url As String = ""

        Dim Token As Integer = 1
        SiteName = MidToken(Token, ToolTipOption.GetToolTip(CType(sender, Button)), "、", "の")
        Select Case SiteName
            Case "オムニ７"
                Url = "https://www.omni7.jp/cart/OP_OSE0100_001_01.do"
                CartClearName = "カート"

            Case "楽天ブックス"
                Url = "https://books.step.rakuten.co.jp/rms/mall/book/bs/Cart?shop_bid=213310"
                CartClearName = "買い物かご"

            Case "楽天市場"
                Url = "https://basket.step.rakuten.co.jp/rms/mall/bs/cartall/"
                CartClearName = "買い物かご"

            Case "楽天ビック"
                Url = "https://biccamera.step.rakuten.co.jp/step/cart"
                CartClearName = "買い物かご"

            Case "amazon.co.jp"
                Url = "https://www.amazon.co.jp/gp/cart/view.html/ref=nav_cart"
                CartClearName = "カート"

            Case "ビックカメラ"
                Url = "https://www.biccamera.com/bc/cart/CCtViewCart_001.jsp"
                CartClearName = "カート"

            Case "ヨドバシカメラ"
                Url = "https://order.yodobashi.com/yc/shoppingcart/action.html"
                CartClearName = "ショッピングカート"

            Case "ソフマップ"
                Url = "https://www.sofmap.com/buy/basket_detail.aspx"
                CartClearName = "カート"

            Case "Yahoo!ショッピング"
                Url = "https://order.shopping.yahoo.co.jp/cgi-bin/cart-form?sc_i=shp_pc_top_MHD_cart"
                CartClearName = "カート"

            Case "LOHACO"
                Url = "https://lohaco.jp/sf/cart/"
                CartClearName = "お買い物カゴ"

            Case "アスクル"
                Url = "https://www.askul.co.jp/odr/order/shoppingCartView/"
                CartClearName = "お買い物カゴ"

            Case Else

        End Select
        CartClearURL = Url
        FormCart.ShowDialog()

    End Sub

    ''' <summary>
    ''' Opens the shop's top page, for some shops through an affiliate link, in a new Internet
    ''' Explorer window.
    ''' </summary>
    Private Sub ButtonBrowseTestPage_Click(sender As System.Object, e As System.EventArgs) Handles ButtonBrowseTestPage_Seven.Click, ButtonBrowseTestPage_Rakuten.Click, ButtonBrowseTestPage_RakutenBooks.Click, ButtonBrowseTestPage_RakutenBic.Click, ButtonBrowseTestPage_Amazon.Click, ButtonBrowseTestPage_BicCamera.Click, ButtonBrowseTestPage_Askul.Click, ButtonBrowseTestPage_Lohaco.Click, ButtonBrowseTestPage_YahooShopping.Click, ButtonBrowseTestPage_Sofmap.Click, ButtonBrowseTestPage_YodobashiCamera.Click
        'テストページボタン
        Dim SiteName As String
        Dim SiteIndex As Integer
        Dim Url As String = ""

        Dim ButtonIndex As Integer = GetControlIndex(ButtonBrowseTestPage, sender)
        Dim Token As Integer = 1
        SiteName = MidToken(Token, ToolTipOption.GetToolTip(ButtonBrowseTestPage(ButtonIndex)), , "の")

        SiteIndex = TalveBex.Site.SiteGet_Index(SiteName)
        ' With Shift held, this shop's custom test URL is used instead and the jump skips the
        ' Select entirely; that URL may be empty.
        If CheckKeyPress(Keys.Shift) = True Then
            'Shiftキー同時押しの場合、カスタムURLを使う
            Url = TextTestPage(DataSite(SiteIndex).ControlIndex).Text
            GoTo BrowseLaunch
        End If

        Select Case SiteName
            Case "オムニ７"
                Url = "https://7af-ent.omni7.jp/relay/affiliate/entranceProcess.do?url=http%3A%2F%2F7net.omni7.jp%2Ftop&affid=OMNI7_AFFILIATE_ID&admainid=10000001&link=7&ver=1"

            Case "楽天ブックス"
                Url = "https://hb.afl.rakuten.co.jp/hsc/RAKUTEN_BOOKS_LINK_ID/"

            Case "楽天市場"
                Url = "https://pt.afl.rakuten.co.jp/c/RAKUTEN_AFFILIATE_ID/?url=https://www.rakuten.co.jp/"

            Case "楽天ビック"
                Url = "https://hb.afl.rakuten.co.jp/hgc/RAKUTEN_BIC_LINK_ID/?pc=https%3A%2F%2Fbiccamera.rakuten.co.jp%2F"

            Case "amazon.co.jp"
                Url = "https://www.amazon.co.jp/"

            Case "ビックカメラ"
                Url = "https://www.biccamera.com/bc/main/"

            Case "ヨドバシカメラ"
                Url = "https://www.yodobashi.com/"

            Case "ソフマップ"
                Url = "https://www.sofmap.com/"

            Case "Yahoo!ショッピング"
                Url = "https://shopping.yahoo.co.jp/"

            Case "LOHACO"
                Url = "https://lohaco.jp/"

            Case "アスクル"
                Url = "https://www.askul.co.jp/"

            ' An unmatched name leaves Url empty, so the browser is started with only "-new".
            Case Else

        End Select

BrowseLaunch:
        Call LaunchApplication_by_File("iexplore.exe", "-new " & Url, True, ProcessWindowStyle.Normal, False)
    End Sub

    ''' <summary>
    ''' Shared by five per-shop buttons; the name cut from the tooltip, ending before "での", is
    ''' passed to Disp_ScheduleWindow, so tooltip wording and the schedule window's site names must
    ''' agree.
    ''' </summary>
    Private Sub ButtonAccess_Click(sender As System.Object, e As System.EventArgs) Handles ButtonAccess_Seven.Click, ButtonAccess_RakutenBooks.Click, ButtonAccess_Amazon.Click, ButtonAccess_RakutenBic.Click, ButtonAccess_Rakuten.Click
        '注文時間予約ボタン

        Dim ButtonIndex As Integer = GetControlIndex(ButtonAccess, sender)

        Dim Token As Integer = 1
        Dim SiteName As String = MidToken(Token, ToolTipOption.GetToolTip(ButtonAccess(ButtonIndex)), , "での")
        Call Disp_ScheduleWindow(SiteName)

    End Sub

    ''' <summary>
    ''' The payment combos form a chain: the first one showing "なし" or "デフォルト" ends it, that combo
    ''' and all before it stay enabled, and every later combo is disabled and reset to its first
    ''' item. The combo and label arrays are indexed up to UBound(OptRakutenPayment), so they need
    ''' at least that many elements.
    ''' </summary>
    Private Sub ComboRakutenPayment_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboRakutenPayment_3.SelectedIndexChanged, ComboRakutenPayment_2.SelectedIndexChanged, ComboRakutenPayment_1.SelectedIndexChanged, ComboRakutenPayment_0.SelectedIndexChanged
        '楽天ペイメントコンボボックスを選んだら

        Dim Index As Integer
        Dim i As Integer

        For Index = 0 To UBound(OptRakutenPayment)
            If ComboRakutenPayment(Index).Text = "なし" Or ComboRakutenPayment(Index).Text = "デフォルト" Then
                Exit For
            End If
        Next
        ' With UBound equal to 3 and the second combo showing "なし", Index is 1, so combos 0 and 1
        ' are enabled and 2 and 3 are disabled; if none matches, the loop leaves Index at 4,
        ' Math.Min clamps the enable loop to 3, and the disable loop runs zero times.
        For i = 0 To Math.Min(Index, UBound(OptRakutenPayment))
            ComboRakutenPayment(i).Enabled = True
            LabelRakutenPayment(i).Enabled = True
        Next
        For i = Index + 1 To UBound(OptRakutenPayment)
            ComboRakutenPayment(i).Enabled = False
            ComboRakutenPayment(i).SelectedIndex = 0
            LabelRakutenPayment(i).Enabled = False
        Next
        ' Check_OptionChange runs last, after the enable states and resets are settled.
        Call Check_OptionChange()
    End Sub

    Private Sub ButtonSoundPlay_Click(sender As System.Object, e As System.EventArgs) Handles ButtonPlayAlarmNotify.Click, ButtonPlayAlarmSuccess.Click, ButtonPlayAlarmAuth.Click
        '再生ボタン

        Dim ButtonIndex As Integer

        ' Both SoundStop and MediaStop are called before playing so previews do not overlap; the
        ' file played is the path in the text box at the same array index as the button.
        ButtonIndex = GetControlIndex(ButtonSoundPlay, sender)
        SoundStop()
        MediaStop("")
        With TextSound(ButtonIndex)
            SoundPlay(.Text)
        End With
    End Sub

    Private Sub ButtonSoundPath_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSoundPathNotify.Click, ButtonSoundPathSuccess.Click, ButtonSoundPathAuth.Click
        'パスボタン

        Dim ButtonIndex As Integer

        ButtonIndex = GetControlIndex(ButtonSoundPath, sender)
        ' The current path is the starting file for the dialog; a non-empty result means a file
        ' was chosen, and the box then takes the dialog's FileName rather than the returned value.
        If OpenFile(DialogSound, "サウンド (*.wav;*.mp3)|*.wav;*.mp3", LastFolderAlarm, TextSound(ButtonIndex).Text, True) <> "" Then
            TextSound(ButtonIndex).Text = DialogSound.FileName
        End If
    End Sub

    Private Sub ButtonBrowserLaunch_Click(sender As Object, e As EventArgs) Handles ButtonBrowserLaunch.Click
        '特定のブラウザーの新規画面を直接開く

        Call Browser_OpenByExternal(TextBrowser.Text, "https://www.maker.example")
    End Sub
End Class
