' Drives a hosted WebBrowser control through the ordering pages of three shops. Each function
' navigates, finds elements by id, name, alt text, class or attributes, clicks them, and reads the
' returned HTML to choose the next step. Every order function takes FormOption.WebTest as the
' browser when FlgTst is set and FormDebug.WebOrder otherwise. It reports progress through PrintC
' and, when a required element or an error text is found, returns False with a Japanese reason in
' the ByRef Cause. Before most clicks the current URL is saved in OldURL so the following
' OrderWaitShift call can be given the page being left. In AutoOrder_BicCamera and
' AutoOrder_Sofmap the final order button is pressed only when neither IsDbg nor FlgTst is set, so
' debug and test runs stop before it and still return True.
Imports System.Threading
Imports System.Web
Imports System.Windows.Forms
Imports IWshRuntimeLibrary
Imports MSXML2

Module SiteOrderExt

    ''' <summary>
    ''' Walks the item page, cart, login, payment selection and confirmation in that fixed order.
    ''' ObjIE.Document is read again after every wait so that lookups run against the page now
    ''' loaded and not against an earlier one.
    ''' </summary>
    Public Function AutoOrder_BicCamera(ByVal Url As String, ByVal Quant As Integer, ByRef Cause As String, Optional ByVal FlgTst As Boolean = False) As Boolean
        Dim ObjIE As WebBrowser
        Dim ObjDoc As HtmlDocument
        Dim ObjElement As HtmlElement, ObjInput As HtmlElement, ObjSel As HtmlElement
        Dim OldURL As String
        Dim r As String = ""
        Dim i As Integer = 0

        Dim TimeOut As Integer = 1000
        Cause = ""
        If FlgTst Then
            ObjIE = FormOption.WebTest
        Else
            ObjIE = FormDebug.WebOrder
        End If
        ObjDoc = ObjIE.Document
        ' Debug runs call Spread_Window and leave the error trap unarmed, so a runtime error
        ' escapes the function instead of jumping to JmpErr.
        If IsDbg Then Spread_Window(FlgTst)
        If Not IsDbg Then On Error GoTo JmpErr
        PrintC("//========" & vbTab & "BIC CAMERA AUTO ORDER", True)
        ' The extra header string ends with CrLf so the browser takes it as one complete header
        ' line, setting the Referer sent with the item page request.
        ObjIE.Navigate(Url, "", Nothing, "Referer: http://www.sample-store.example" & vbCrLf)
        r = Access.Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOut)
        ObjDoc = ObjIE.Document
        ' The CART_IN button serves as the stock indicator: if GetElementByIDWait returns nothing
        ' within TimeOut, the item is reported as out of stock.
        ObjElement = GetElementByIDWait(ObjDoc, "CART_IN", TimeOut)
        If ObjElement Is Nothing Then
            Cause = "在庫がありません。"
            PrintC("x Failure not stock", True)
            Return False
        End If
        OldURL = ObjIE.Url.ToString
        ObjElement.InvokeMember("Click")
        PrintC("o push cart button", True)

        r = OrderWaitShift(ObjIE, OldURL, TimeOut)
        ' After the page shift, OrderWait is given a wildcard pattern for the cart view URL. r
        ' keeps the text it returns, which debug runs write to a file.
        r = OrderWait(ObjIE, "https://www.biccamera.com/bc/cart/CCtViewCart_*", TimeOut)
        ObjDoc = ObjIE.Document
        If IsDbg Then
            WriteText(AppPath & "\Xml\ビック カート.txt", r)
        End If
        ' TMP-BTN-1 is the take-to-register button here. The login step later looks for the same
        ' id, but it also requires TYPE submit.
        ObjElement = GetElementByIDWait(ObjDoc, "TMP-BTN-1", TimeOut)
        If ObjElement Is Nothing Then
            Cause = "レジへ持って行くボタンがありません。"
            PrintC("x Failure not take to register button", True)
            Return False
        End If
        OldURL = ObjIE.Url.ToString
        ObjElement.InvokeMember("Click")
        PrintC("o push take to register button", True)

        r = Access.Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOut)
        r = OrderWaitShift(ObjIE, OldURL, TimeOut)
        r = OrderWait(ObjIE, "https://www.biccamera.com/bc/member/CSfLogin*", TimeOut)
        If IsDbg Then
            WriteText(AppPath & "\ログイン画面.txt", r)
        End If

        ' The login input names are not hard-coded. UserIDKey and PwdKey are cut from the page
        ' HTML by MidToken starting at p, the position of the mail-address label, and are then
        ' used to look the inputs up by name.
        Dim p As Integer = InStr(1, r, "メールアドレス</span>")
        Dim UserIDKey As String = MidToken(p, r, "name=""", """")
        Dim t As String = MidToken(p, r, "name=""", """")
        Dim PwdKey As String = MidToken(p, r, "name=""", """")

        ObjDoc = ObjIE.Document
        ' The login block runs only when the login button text is in the page. Otherwise the flow
        ' goes straight on to the payment step.
        If InStr(1, r, "お買い物を始める（ログインする）") <> 0 Then
            ObjInput = GetElementByName(ObjDoc, UserIDKey, 0)
            If ObjInput Is Nothing Then
                Cause = "メールアドレス入力ボックスが見つかりません。"
                PrintC("x Failure not found mail address input box", True)
                Return False
            End If
            ObjInput.SetAttribute("Value", Trim(OptBicEMail))
            PrintC("o input login id", True)

            ObjInput = GetElementByName(ObjDoc, PwdKey, 0)
            If ObjInput Is Nothing Then
                Cause = "パスワード入力ボックスが見つかりません。"
                PrintC("x Failure not found password input box", True)
                Return False
            End If
            ObjInput.SetAttribute("Value", Trim(OptBicPW))
            PrintC("o input password", True)

            ' The attribute string pairs names with values: TYPE with submit and ID with
            ' TMP-BTN-1, so both must match.
            ObjElement = GetElementByAttributesWait(ObjDoc, "TYPE,submit,ID,TMP-BTN-1", TimeOut)
            If ObjElement Is Nothing Then
                Cause = "ログインボタンがありません。"
                PrintC("x Failure not found login button", True)
                Return False
            End If
            ObjElement.InvokeMember("Click")
            PrintC("o push login button", True)
        End If

        r = Access.Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOut)
        ObjDoc = ObjIE.Document
        ' This validation message on the page after login means the form was rejected. Cause lists
        ' a wrong member ID or password as likely reasons.
        If InStr(1, r, "正しく入力されていない項目があります。") <> 0 Then
            Cause = "ログイン時にエラーが発生しました。" & vbCrLf _
                & "　・会員IDが間違っている。" & vbCrLf _
                & "　・パスワードが間違っている。" & vbCrLf _
                & " などの理由が考えられます。"
            PrintC("x Failure not take to next(0) button", True)
            Return False
        End If

        ' i is set to 0 where it is declared and is not assigned again, so case 0 applies and r
        ' becomes TMP-RADIO-1. From here r holds the radio id instead of page HTML.
        Select Case i
            Case 0
                r = "TMP-RADIO-1"
            Case 1
                r = "TMP-RADIO-2"
            Case 2
                r = "TMP-RADIO-3"
            Case 3
                r = "TMP-RADIO-4"
            Case 4
                r = "TMP-RADIO-6"
            Case 5
                r = "TMP-RADIO-7"
        End Select
        ObjSel = GetElementByIDWait(ObjDoc, r, TimeOut)
        If ObjSel Is Nothing Then
            Cause = "希望の支払い方法がありません。"
            PrintC("x Failure not take to next(2) button", True)
            Return False
        End If
        ' The payment radio is checked by setting its attribute. The button whose VALUE is 次の画面へ進む
        ' then submits the payment page.
        ObjSel.SetAttribute("Checked", "true")
        ObjElement = GetElementByAttributeWait(ObjDoc, "VALUE", "次の画面へ進む", TimeOut)
        If ObjElement Is Nothing Then
            Cause = "お支払い方法の指定画面の""次の画面へ進む""ボタンがありません。"
            PrintC("x Failure not take to next(3) button", True)
            Return False
        End If
        ObjElement.InvokeMember("Click")
        Call WaitTime(1000)
        PrintC("o push take to next(3) button", True)

        r = Access.Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOut)
        ObjDoc = ObjIE.Document
        ' Only a real run, neither debug nor test, presses the confirm button. Otherwise control
        ' falls through to the success path at the confirmation page.
        If Not IsDbg And Not FlgTst Then
            ObjElement = GetElementByAttributeWait(ObjDoc, "VALUE", "注文を確定する", TimeOut)
            If ObjElement Is Nothing Then
                Cause = "注文するボタンがありません。"
                PrintC("x Failure not found finish order button", True)
                Return False
            End If
            ObjElement.InvokeMember("Click")
            Call WaitTime(1000)
            PrintC("o push order confirm button", True)

            r = Access.Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOut)
            If IsDbg Then WriteText(AppPath & "\ビックカメラ セッションID.txt", r)
            ' Success of a real order is judged only by the completion text ご注文の完了 appearing in
            ' the page returned after the confirm click.
            If InStr(1, r, "ご注文の完了") = 0 Then
                Cause = "最後に何らかの理由で注文に失敗しました。"
                PrintC("x Failure unknown error", True)
                Return False
            End If
        End If

        r = Access.Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOut)
        AutoOrder_BicCamera = True
        PrintC("o Success auto order", True)
        Exit Function

' Reached only when the trap was armed, that is outside debug mode. Cause gets a generic trap
' message and False is returned.
JmpErr: '-------- エラー発生 --------
        PrintC("x Failure error trap", True)
        Cause = "トラップエラー"
        Return False

    End Function

    ''' <summary>
    ''' Follows the same navigate, click and wait pattern as AutoOrder_BicCamera, but adds quantity
    ''' setting, an optional guarantee page, optional cart and agreement steps, and a session id
    ''' scraped from the HTML. Every failure return and the error trap call
    ''' AutoOrder_Sofmap_CartClear with that id before returning False.
    ''' </summary>
    Public Function AutoOrder_Sofmap(ByVal Url As String, ByVal Quant As Integer, ByRef Cause As String, Optional ByVal FlgTst As Boolean = False) As Boolean
        Dim ObjIE As WebBrowser
        Dim ObjDoc As HtmlDocument
        Dim ObjElement As HtmlElement = Nothing, ObjInput As HtmlElement, ObjSel As HtmlElement
        Dim OldURL As String
        Dim SessionID As String = ""
        Dim UserID As String = OptSofmapUserID
        Dim UserPW As String = OptSofmapPW
        Dim TimeOut As Integer
        Dim OrgTime As Integer
        Dim r As String
        If Not FlgTst Then
            TimeOut = 1000
        Else
            TimeOut = 1000
        End If
        Cause = ""
        If FlgTst Then
            ObjIE = FormOption.WebTest
        Else
            ObjIE = FormDebug.WebOrder
        End If
        ObjDoc = ObjIE.Document
        If IsDbg Then Spread_Window(FlgTst)
        If Not IsDbg Then On Error GoTo JmpErr
        PrintC("//========" & vbTab & "SOFMAP AUTO ORDER", True)

        OldURL = ObjIE.Url.ToString
        ObjIE.Navigate(Url, "", Nothing, "Referer: http://www.sample-store.example" & vbCrLf)
        r = OrderWaitShift(ObjIE, OldURL, TimeOut)
        ObjDoc = ObjIE.Document
        ' The quantity field named num is optional. When it is a drop-down (Type select-one),
        ' Quant first goes through Get_InScope together with 1 and the field's Length attribute,
        ' which is its option count. The result is then written as the field's value.
        ObjSel = GetElementByNameWait(ObjDoc, "num", 0, TimeOut)
        If ObjSel IsNot Nothing Then
            If ObjSel.GetAttribute("Type") = "select-one" Then
                Quant = Get_InScope(Quant, 1, ObjSel.GetAttribute("Length"))
            End If
            ObjSel.SetAttribute("Value", Quant)
            PrintC("o set quant = " & Trim(ObjSel.GetAttribute("Value")), True)
        End If
        ' Polls every 100 ms for either the cart INPUT or the reservation INPUT, each found by its
        ' alt text. TickCount counts milliseconds, so with TimeOut 1000 the loop gives up after a
        ' little over one second (about ten polls), reports no stock and clears the cart.
        OrgTime = Environment.TickCount
        While True
            ' ****************************
            ' **** カートへ入れるボタン検索
            ' ****************************
            ObjElement = GetElementByTagAlt(ObjDoc, "INPUT", "カートに入れる")
            If ObjElement IsNot Nothing Then Exit While
            ' ****************************
            ' **** 予約する　検索
            ' ****************************
            ObjElement = GetElementByTagAlt(ObjDoc, "INPUT", "予約する")
            If ObjElement IsNot Nothing Then Exit While

            If TimeOut < Environment.TickCount - OrgTime Then
                Cause = "在庫がありません。"
                PrintC("x Failure not stock", True)
                AutoOrder_Sofmap_CartClear(ObjIE, SessionID, TimeOut)
                Return False
            End If
            Call WaitTime(100)
        End While
        OldURL = ObjIE.Url.ToString
        ' Whichever of the two buttons ended the loop is the one clicked.
        ObjElement.InvokeMember("Click")
        PrintC("o push cart button", True)

        r = OrderWaitShift(ObjIE, OldURL, TimeOut)
        ObjDoc = ObjIE.Document
        ' Like with a leading and trailing * matches any URL containing /guarantee=/. On that page
        ' the gonext button is pressed if it is present; if it is missing, that is only logged.
        If ObjIE.Url.ToString Like "*/guarantee=/*" Then
            PrintC("o go old guarantee page", True)
            ObjElement = GetElementByNameWait(ObjDoc, "gonext", 0, TimeOut)
            If ObjElement IsNot Nothing Then
                OldURL = ObjIE.Url.ToString
                ObjElement.InvokeMember("Click")
                PrintC("o push go next button", True)
            Else
                PrintC("x not found go next button", True)
            End If
        End If

        r = OrderWaitShift(ObjIE, OldURL, TimeOut)
        ObjDoc = ObjIE.Document
        ' The sold-out message means the item was not added. This is treated as fatal, and the
        ' cart is cleared before returning.
        If InStr(1, r, "売切れのためショッピングカートに追加できません") <> 0 Then
            Cause = "☆致命的エラー：ショッピングカートに追加できませんでした。" & vbCrLf _
                & "　・同時購入限度数を超えて注文している。" & vbCrLf _
                & "　・商品が売り切れている。" & vbCrLf _
                & " などの理由が考えられます。"
            PrintC("x Fatal Error : impossible add to cart", True)
            AutoOrder_Sofmap_CartClear(ObjIE, SessionID, TimeOut)
            Return False
        End If

        ' A second カートに入れる button on the intermediate page is optional. If it is present it is
        ' clicked and the HTML is fetched again; if not, the flow continues and only logs.
        ObjElement = GetElementByTagAlt(ObjDoc, "INPUT", "カートに入れる")
        If ObjElement IsNot Nothing Then
            OldURL = ObjIE.Url.ToString
            ObjElement.InvokeMember("Click")
            PrintC("o push take to register button", True)
            r = Access.Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOut)
            ObjDoc = ObjIE.Document
        Else
            PrintC("o Failure not found forward cart button", True)
        End If

        r = OrderWaitShift(ObjIE, OldURL, TimeOut)
        ObjDoc = ObjIE.Document
        ' The agreement button is optional in the same way. If it is pressed, r is refreshed from
        ' the page that follows.
        ObjElement = GetElementByTagAlt(ObjDoc, "INPUT", "同意して次へ")
        If ObjElement IsNot Nothing Then
            OldURL = ObjIE.Url.ToString
            ObjElement.InvokeMember("Click")
            PrintC("o push take to agreement button", True)
            r = Access.Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOut)
            ObjDoc = ObjIE.Document
        Else
            PrintC("o Failure not found agreement button", True)
        End If

        ' The session id is cut from r, which holds the latest HTML fetched above, between
        ' aspx?bid= and the next space. It is then cut to 32 characters; a shorter token is kept
        ' whole by Left. The value is passed to every later cart-clear call.
        Dim p As Integer = 1
        SessionID = MidToken(p, r, "aspx?bid=", " ")
        SessionID = Left(SessionID, 32)
        PrintC("o Get Session ID = " & SessionID, True)
        r = OrderWaitShift(ObjIE, OldURL, TimeOut)
        ObjDoc = ObjIE.Document
        ObjElement = GetElementByNameWait(ObjDoc, "gobuy", 0, TimeOut)
        If ObjElement Is Nothing Then
            Cause = "ご注文手続きへボタンがありません。"
            PrintC("x Failure not found gobuy button", True)
            AutoOrder_Sofmap_CartClear(ObjIE, SessionID, TimeOut)
            Return False
        End If
        OldURL = ObjIE.Url.ToString
        ObjElement.InvokeMember("Click")
        PrintC("o push cart button", True)

        r = Access.Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOut)
        ObjDoc = ObjIE.Document
        ' Login is detected from /login/ in the URL rather than from page text. The address and
        ' password boxes are found by tab index 1 and 2.
        If InStr(1, ObjIE.Url.ToString, "/login/") <> 0 Then
            ObjInput = GetInputElementByTabIndex(ObjDoc, 1)
            If ObjInput Is Nothing Then
                Cause = "メールアドレス入力ボックスが見つかりません。"
                PrintC("x Failure not found mail address input box", True)
                AutoOrder_Sofmap_CartClear(ObjIE, SessionID, TimeOut)
                Return False
            End If
            ObjInput.SetAttribute("Value", Trim(UserID))
            PrintC("o input login id", True)

            ObjInput = GetInputElementByTabIndex(ObjDoc, 2)
            If ObjInput Is Nothing Then
                Cause = "パスワード入力ボックスが見つかりません。"
                PrintC("x Failure not found password input box", True)
                AutoOrder_Sofmap_CartClear(ObjIE, SessionID, TimeOut)
                Return False
            End If
            ObjInput.SetAttribute("Value", Trim(UserPW))
            PrintC("o input password", True)

            ObjElement = GetElementByTagAltWait(ObjDoc, "INPUT", "ログイン", TimeOut)
            If ObjElement Is Nothing Then
                Cause = "ログインボタンがありません。"
                PrintC("x Failure not found login button", True)
                AutoOrder_Sofmap_CartClear(ObjIE, SessionID, TimeOut)
                Return False
            End If
            ObjElement.InvokeMember("Click")
            PrintC("o push login button", True)
            Call WaitTime(1000)

            r = Access.Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOut)
            ObjDoc = ObjIE.Document
        End If

        r = Access.Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOut)
        ObjDoc = ObjIE.Document
        ' Under this message header, two cases are told apart: sold-out items in the cart, or any
        ' other error. For the other case, Cause suggests wrong credentials or sold-out cart
        ' contents.
        If InStr(1, r, "下記のメッセージをご確認ください") <> 0 Then
            If InStr(1, r, "ショッピングカートに売切れの商品が含まれています") <> 0 Then
                Cause = "ショッピングカートに売切れの商品が(或いは同一限定商品が複数個)含まれています"
                PrintC("x Failure A sellout in cart", True)
                AutoOrder_Sofmap_CartClear(ObjIE, SessionID, TimeOut)
                Return False
            Else
                Cause = "☆致命的エラー：何らかの原因によりエラーが発生しています。" & vbCrLf _
                    & "　・メールアドレスが間違っている。" & vbCrLf _
                    & "　・パスワードが間違っている。" & vbCrLf _
                    & "　・ショッピングカートに売切れの商品が含まれている。" & vbCrLf _
                    & " などの理由が考えられます。"
                PrintC("x Failure there is no items in shoppingcart", True)
                AutoOrder_Sofmap_CartClear(ObjIE, SessionID, TimeOut)
                Return False
            End If
        End If

        ' As in the other function, the final purchase button is pressed only on a run that is
        ' neither debug nor test.
        If Not IsDbg And Not FlgTst Then
            ObjElement = GetElementByNameWait(ObjDoc, "submit2", 0, TimeOut)
            If ObjElement Is Nothing Then
                Cause = "お買い上げボタンがありません。"
                PrintC("x Failure not found finish order button", True)
                AutoOrder_Sofmap_CartClear(ObjIE, SessionID, TimeOut)
                Return False
            End If
            ObjElement.InvokeMember("Click")
            Call WaitTime(1000)
            PrintC("o push order confirm button", True)

            r = Access.Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOut)
            ' A real order counts as placed only if ご注文番号 appears in the page after the click.
            ' Otherwise Cause points to the payment-method settings.
            If InStr(1, r, "ご注文番号") = 0 Then
                Cause = "最後に何らかの理由で注文に失敗しました。" & vbCrLf _
                    & "　・お支払い方法が設定されていない。" & vbCrLf _
                    & "　・お支払い方法がクレジットカード決済になっている。" & vbCrLf _
                    & " などの理由が考えられます。"
                PrintC("x Failure unknown error", True)
                AutoOrder_Sofmap_CartClear(ObjIE, SessionID, TimeOut)
                Return False
            End If
        End If

        r = Access.Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOut)
        AutoOrder_Sofmap = True
        PrintC("o Success auto order", True)
        Exit Function

' Unlike the other trap labels, this one also clears the cart, using whatever SessionID has been
' read by the time the error occurred.
JmpErr: '-------- エラー発生 --------
        PrintC("x Failure error trap", True)
        Cause = "トラップエラー"
        AutoOrder_Sofmap_CartClear(ObjIE, SessionID, TimeOut)
        Return False

    End Function

    ''' <summary>
    ''' Runs the Yahoo!ショッピング flow: sign in, open the item page, wait for its cart button
    ''' and push it. A test run stops there.
    ''' </summary>
    Public Function AutoOrder_Yahoo(ByVal Url As String, ByVal Quant As Integer, ByVal Choice As String, ByRef Cause As String, Optional ByVal FlgTst As Boolean = False) As Boolean
        Dim ObjIE As WebBrowser
        Dim ObjDoc As HtmlDocument
        Dim ObjElement As HtmlElement, ObjSel As HtmlElement
        Dim OldURL As String
        Dim TimeOut As Integer = 1000
        Dim r As String
        Cause = ""
        If FlgTst Then
            ObjIE = FormOption.WebTest
        Else
            ObjIE = FormDebug.WebOrder
        End If
        If IsDbg Then Spread_Window(FlgTst)
        If Not IsDbg Then On Error GoTo JmpErr
        PrintC("//========" & vbTab & "YAHOO AUTO ORDER", True)

        ' Login runs first with FlgDsp at its default of True, so it navigates to the login page
        ' itself. If it fails without setting Cause, as happens when its error trap is taken, a
        ' generic login-failure message is used.
        If Not SiteLogin_Yahoo(ObjIE, Cause, OptYahooUserID, OptYahooPW, TimeOut) Then
            If Cause = "" Then Cause = "ログインに失敗しました。"
            Return False
        End If

        ObjIE.Navigate(Url)
        ' The item page is waited for with a dedicated helper from Access rather than the generic
        ' one used elsewhere.
        r = Access.Aws_OrderWaitAndGetHTML_forYahooItemPage(ObjIE)
        ObjDoc = ObjIE.Document
        ObjSel = GetElementByNameWait(ObjDoc, "num", 0, TimeOut)
        If ObjSel IsNot Nothing Then
            ObjSel.SetAttribute("Value", Quant)
            PrintC("o set quant = " & Trim(ObjSel.GetAttribute("Value")), True)
        End If
        ' The cart button is looked for first by alt text and then by the full class string
        ' elCartButton elButton. Neither lookup is given a timeout, and finding neither is
        ' reported as no stock.
        ObjElement = GetElementByTagAlt(ObjDoc, "INPUT", "カートに入れる")
        If ObjElement Is Nothing Then ObjElement = GetElementByClass(ObjDoc, "elCartButton elButton")
        If ObjElement Is Nothing Then
            Cause = "在庫がありません。"
            PrintC("x Failure not stock", True)
            Return False
        End If
        OldURL = ObjIE.Url.ToString
        ObjElement.InvokeMember("Click")
        PrintC("o push cart button", True)
        r = OrderWaitShift(ObjIE, OldURL, TimeOut)

        ' There is no confirmation step here, so success means only that the cart button was
        ' pushed and the page-shift wait returned.
        AutoOrder_Yahoo = True
        PrintC("o Success auto order", True)
        Exit Function

JmpErr: '-------- エラー発生 --------
        PrintC("x Failure error trap", True)
        Cause = "トラップエラー"
        Return False

    End Function

    ''' <summary>
    ''' Fills in and submits the login form in the given browser. FlgOut first visits the logout
    ''' URL, and FlgDsp False skips navigation so the page already loaded is used. The function
    ''' returns True unless the page after submitting shows the wrong-password text. The error trap
    ''' exits with the Boolean default of False and leaves Cause untouched.
    ''' </summary>
    Public Function SiteLogin_Yahoo(ByRef ObjIE As WebBrowser, ByRef Cause As String, ByVal UserID As String, ByVal UserPW As String, ByVal TimeOut As Integer, Optional ByVal FlgDsp As Boolean = True, Optional ByVal FlgOut As Boolean = False) As Boolean
        Dim ObjDoc As HtmlDocument
        Dim ObjInput, ObjPersistent, ObjElement As HtmlElement
        Dim wh As String
        If Not IsDbg Then On Error GoTo JmpErr

        If FlgOut Then
            ObjIE.Navigate("http://login.yahoo.co.jp/config/login?.lg=jp&.intl=jp&logout=1")
            Access.Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOut)

            PrintC("o Logout", True)
        End If

        ' *****************************
        ' ****  ログイン画面のページ
        ' *****************************
        If FlgDsp Then ObjIE.Navigate("https://login.yahoo.co.jp/config/login?")

        wh = Access.Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOut)
        ObjDoc = ObjIE.Document
        ' On the password re-check page only the password is asked for, so the ID box is filled
        ' only when that text is absent.
        If InStr(1, wh, "パスワードの再確認") = 0 Then
            ObjInput = GetElementByID(ObjDoc, "username")
            If ObjInput IsNot Nothing Then
                PrintC("o Yahoo!Japan ID", True)
                ObjInput.SetAttribute("Value", UserID)
            Else
                PrintC("x Can't set Yahoo!Japan ID", True)
            End If
        End If

        ' A missing password or persistent field is logged but does not stop the login. The form
        ' is still submitted, and the resulting page decides the outcome.
        ObjInput = GetElementByID(ObjDoc, "passwd")
        If ObjInput IsNot Nothing Then
            PrintC("o Password", True)
            ObjInput.SetAttribute("Value", UserPW)
        Else
            PrintC("x Can't set Password", True)
        End If

        ObjPersistent = GetElementByID(ObjDoc, "persistent")
        If ObjPersistent IsNot Nothing Then
            PrintC("o Persistent", True)
            ObjPersistent.SetAttribute("Checked", True)
        Else
            PrintC("x Can't set Persistent", True)
        End If

        ' **************
        ' **** ログイン
        ' **************

        Call Access.Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOut)
        ' The first form in the document is submitted directly instead of clicking a button, so
        ' the login works whatever the button is called.
        ObjDoc.Forms(0).InvokeMember("submit")
        ' *****************************
        ' ****  次の画面
        ' *****************************
        wh = Access.Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOut)
        ObjDoc = ObjIE.Document
        If InStr(1, wh, "パスワードが正しくありません") <> 0 Then
            Cause = "IDまたは、パスワードが間違っています。"
            PrintC("x wrong password", True)
            Return False
        End If
        Call Access.Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOut)
        PrintC("//----  " & "o Login success", True)
        Return True

JmpErr:
        PrintC("//----  " & "x Login failure", True)
        Exit Function
    End Function

    ''' <summary>
    ''' Empties the basket by navigating to the delete-all URL with SessionID appended after bid=,
    ''' then passes the page open at call time to OrderWaitShift. The outcome is not checked; the
    ''' only trace is the log line with the id used.
    ''' </summary>
    Private Sub AutoOrder_Sofmap_CartClear(ByRef ObjIE As WebBrowser, ByVal SessionID As String, ByVal TimeOut As Integer)
        Dim OldURL As String = ObjIE.Url.ToString
        ObjIE.Navigate("http://www.sofmap.com/buy/xt_delproduct_all_basket/exec/_/bid=" _
                          & SessionID, "", Nothing, "Referer: http://www.sample-store.example" & vbCrLf)
        Call OrderWaitShift(ObjIE, OldURL, TimeOut)
        PrintC("o Clear Cart -> " & SessionID, True)
    End Sub

End Module
