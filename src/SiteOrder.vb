' Drives an embedded WebBrowser through the product, cart, login, payment and confirmation pages
' of several shopping sites to place an order automatically, with one AutoOrder_ function per site
' flow. Each flow takes credentials and a timeout either from saved options or, when FlgTst is
' True, from the option form's controls and test browser. It then navigates, polls the live
' document for known element names, ids or page texts, clicks them, and waits for the page to
' change through OrderWaitShift or Aws_OrderWaitAndGetHTML_for_Object. A failure sets the ByRef
' Cause to a message for the user and returns False, and some failures also empty the site cart,
' which happens only when neither debug nor test mode is on. In debug or test mode the final order
' button is located but not clicked, and shared helpers cover login pages, payment choice, opt-out
' boxes, the image authentication dialog and timeout values.
Option Strict Off
Option Explicit On

Module SiteOrder

    Public CartClearURL As String
    Public CartClearName As String
    ''' <summary>
    ''' Disp_AuthWindow returns this field's value once the authentication dialog has closed; an
    ''' empty value makes AutoOrder_Rakuten treat the image authentication as failed or cancelled.
    ''' </summary>
    Public ImageAuthInputText As String

    ''' <summary>
    ''' Runs the Omni7 order from a product page Url. It returns True when the order completes, or
    ''' in debug or test mode as soon as the order confirmation button is found; otherwise it
    ''' returns False with Cause holding a message. When debug mode is off, runtime errors jump to
    ''' L0 and are reported as a trap error.
    ''' </summary>
    Public Function AutoOrder_Omni7(Url As String, Quant As Integer, ByRef Cause As String, Optional FlgTst As Boolean = False) As Boolean
        Dim ObjIE As WebBrowser
        Dim ObjDoc As HtmlDocument
        Dim ObjEle As HtmlElement
        Dim ObjEleInput As HtmlElement
        Dim StartTime As Integer
        Dim TimeOut As Integer
        Dim Html As String
        '
        Dim UserID As String
        Dim UserPW As String
        Dim FlagRetry As Boolean
        ' FlgTst picks where settings come from: saved options and the debug form's browser for
        ' real orders, or the option form's current fields and its test browser, so settings can
        ' be tried before they are saved.
        If FlgTst = False Then
            UserID = OptSevenUserID
            UserPW = OptSevenPW
            TimeOut = OptSevenTimeOut
            ObjIE = FormDebug.WebOrder
        Else
            UserID = FormOption.TextSevenUserID.Text
            UserPW = FormOption.TextSevenPW.Text
            TimeOut = Adjust_Timeout(Site.CONTROL_INDEX.SEVEN)
            ObjIE = FormOption.WebTest
        End If
        Cause = ""
        ' TimeOut is in milliseconds and has a floor of 15000; a configured 8 seconds (8000)
        ' becomes 15000, while 30 seconds (30000) stays as it is.
        TimeOut = Math.Max(TimeOut, 15000)
        ObjDoc = ObjIE.Document
        '
        If IsDbg = True Then
            ' Spread_Window enlarges whichever form hosts the browser, so the pages can be watched
            ' while debugging.
            Spread_Window(FlgTst)
        End If
        If IsDbg = False Then
            ' When debug mode is off, any runtime error jumps to L0 and becomes a False result; in
            ' debug mode errors are left to surface so they can be inspected.
            On Error GoTo L0
        End If
        PrintC("//========" & vbTab & "OMNI7 AUTO ORDER", True)
        '
        ObjIE.Navigate(Url, "", Nothing, "Referer: https://www.orderdesk.example" + vbCrLf)
        ' The Navigate call above passes a Referer header as its fourth argument, and that header
        ' text must end with CR LF. Elapsed time in the poll below is counted from this tick, so
        ' TimeOut bounds the whole search for a cart button rather than each page load.
        StartTime = Environment.TickCount
        While True
            ' Each pass waits for the page and reads the document again, because the button can
            ' appear after the first load. A reservation button is looked for first, and the
            ' add-to-cart button is tried only if it is absent.
            Html = Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOut)
            ObjDoc = ObjIE.Document
            ObjEleInput = MyIE.GetInputElementByVal(ObjDoc, "予約する")
            If ObjEleInput Is Nothing Then
                ObjEleInput = MyIE.GetInputElementByVal(ObjDoc, "カートに入れる")
            End If
            ' As soon as either button exists the loop ends, and that element is the one clicked
            ' below.
            If ObjEleInput Is Nothing = False Then
                If IsDbg = True Then
                    MyFil.WriteText(AppPath & "\Xml\オムニ７商品ページ.txt", Html)
                End If
                If InStr(1, Html, "display:none") Then
                    Exit While
                End If
                Exit While
            End If
            ' If no button turns up within TimeOut while polling every 100 ms, the product is
            ' reported as out of stock or timed out, because the two cases cannot be told apart
            ' here.
            If TimeOut < Environment.TickCount - StartTime Then
                Cause = "在庫がありません。カートへ入れられません。或いは、タイムアウトです。"
                PrintC("x Failure not found cart button or timeout", True)
                Return False
            End If
            MyCom.WaitTime(100, True, False)
        End While
        Dim Url2 As String
        ' The URL before the click is kept, so OrderWaitShift can wait for the browser to leave
        ' this page.
        Url2 = ObjIE.Url.ToString
        ObjEleInput.InvokeMember("Click")
        PrintC("o push into cart button", True)
        ' This is the cart-to-order loop. Each pass checks the cart page, presses the button that
        ' leads to ordering, logs in if sent to a login page, then classifies the page reached. It
        ' repeats only through the single allowed retry, or while the page still shows the notice
        ' about items put in the cart earlier.
        While True
            Html = Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOut)

            ' Url2 holds the URL captured before the most recent click, so this wait is for the
            ' browser to move off that page.
            Html = OrderWaitShift(ObjIE, Url2, TimeOut)
            ObjDoc = ObjIE.Document
            If IsDbg = True Then
                MyFil.WriteText(AppPath & "\Xml\オムニ７カート.txt", Html)
            End If
            ' Failures are recognised from page text. InStr returns a 1-based position or 0, and
            ' under Option Strict Off a nonzero position reads as True.
            If InStr(1, Html, "この先にアクセスすることを禁じます") Then
                Cause = "ログインしていない状態でアクセスできない商品です。" & vbCrLf & "　・酒類など20歳以上でないと注文できない商品である。" & vbCrLf & " 等の理由が考えられます。予めTalveBex内でログインしておいて下さい。"
                PrintC("x Failure forbidden page not login", True)
                Return False
            End If
            If InStr(1, Html, "購入可能な上限数を超えました") Then
                Cause = "購入数超過です。" & vbCrLf & "　・注文制限に対して過剰な個数を注文しようとしている。" & vbCrLf & " 等の理由が考えられます。"
                PrintC("x Failure forbidden page not login", True)
                ' In debug or test mode the cart is left as it is for inspection. Otherwise
                ' CartClear_Omni7 empties it, but only when the cart-empty option is on.
                If IsDbg = True OrElse FlgTst = True Then
                    Return False
                End If
                CartClear_Omni7(ObjIE, TimeOut)
                Return False
            End If
            ' Looks for the element whose onclick attribute matches the goToOrder(0) pattern,
            ' waiting up to TimeOut; without it the order screen cannot be reached, so the call
            ' fails.
            ObjEle = MyIE.GetElementByAttributeWait(ObjDoc, "onclick", "*goToOrder(0)*", TimeOut)
            If ObjEle Is Nothing Then
                Cause = "注文画面遷移ボタンがみつかりません。"
                PrintC("x Failure not found next button", True)
                If IsDbg = True OrElse FlgTst = True Then
                    Return False
                End If
                CartClear_Omni7(ObjIE, TimeOut)
                Return False
            End If
            Url2 = ObjIE.Url.ToString
            ObjEle.InvokeMember("Click")
            PrintC("o push next button", True)
            '
            Html = Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOut)
            Html = OrderWaitShift(ObjIE, Url2, TimeOut)
            ObjDoc = ObjIE.Document
            '
            If ObjIE.Url.ToString Like "*/login/*" Then
                ' A redirect to a login page is handled here. SiteLogin_SevenNetShopping waits for
                ' the page again first; if the browser has left the login URL by then, it returns
                ' its default False and Cause stays empty.
                If SiteLogin_SevenNetShopping(ObjIE, Cause, UserID, UserPW, TimeOut) = False Then
                    Return False
                End If
            End If
            Html = Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOut)
            ' After the short pause the document is read again, so the checks below see the page
            ' reached after any login.
            MyCom.WaitTime(100)
            ObjDoc = ObjIE.Document
            ' The ElseIf chain is ordered on purpose. The three retryable pages (payment method,
            ' destination, server busy) match only while FlagRetry is False, so if one of them
            ' shows up a second time it falls through to the later, failing checks and cannot loop
            ' forever.
            If InStr(1, Html, "nanacoポイントのご利用") Then
                Cause = "nanacoポイント設定画面に移行しました。" & vbCrLf & "　・nanacoポイントの設定が間違っている。" & vbCrLf & "　・nanacoポイントのパスワードが間違っている。" & vbCrLf & " などの理由が考えられます。"
                PrintC("x Failure nanaco point", True)
                Return False
            ElseIf InStr(1, Html, "お支払方法選択") AndAlso FlagRetry = False Then
                PrintC("x Retry Pay Method", True)
                ' All three retry cases share FlagRetry, and it is never reset, so at most one
                ' retry happens per call. Navigating to the cart and continuing repeats the whole
                ' cart-to-order pass from the wait at the top.
                FlagRetry = True
                ObjIE.Navigate("https://www.omni7.jp/cart/OP_OSE0100_001_01.do")
                Continue While
            ElseIf InStr(1, Html, "お届け先の選択") AndAlso FlagRetry = False Then
                PrintC("x Retry Destination", True)
                FlagRetry = True
                ObjIE.Navigate("https://www.omni7.jp/cart/OP_OSE0100_001_01.do")
                Continue While
            ElseIf InStr(1, Html, "サーバが混みあって") AndAlso FlagRetry = False Then
                PrintC("x Retry Server Busy", True)
                FlagRetry = True
                ObjIE.Navigate("https://www.omni7.jp/cart/OP_OSE0100_001_01.do")
                Continue While
            ElseIf InStr(1, Html, "お受取/お支払方法選択") Then
                Cause = "お受取/お支払方法選択画面に移行しました。" & vbCrLf & "　・いつもの注文方法を設定していない。" & vbCrLf & "　・いつもの注文方法で選択した決済方法、受取方法が利用できない商品である。" & vbCrLf & " などの理由が考えられます。"
                PrintC("x Failure can't use itsumono(iko)", True)
                Return False
            ElseIf InStr(1, Html, "受取方法がご利用になれません") Then
                Cause = "「いつもの注文」の設定が利用できません。" & vbCrLf & "　・Yahoo!ウォレット支払いが選択されている。" & vbCrLf & "　・使用する「いつもの～」が標準(一番上)になっていない。" & vbCrLf & " などの理由が考えられます。"
                PrintC("x Failure can't use itsumono", True)
                Return False
            ElseIf InStr(1, Html, "生月日及びクレジットカードに記載されているセキュリティコードをご登録ください") Then
                Cause = "クレジットカード情報入力画面に移行してしまいました。" & vbCrLf & "　・全自動注文をする前に、最低1度、普通に注文(キャンセル可)をしていない。" & vbCrLf & "　・クレジットカードを変更してから、全自動注文をする前に、最低1度、普通に注文(キャンセル可)をしていない。" & vbCrLf & " などの理由が考えられます。"
                PrintC("x Failure never order", True)
                Return False
            ElseIf InStr(1, Html, "円で店舗受取りが可能です。") Then
                Cause = "☆致命的エラー：店舗受取下限金額に達していません。" & vbCrLf & "　・注文金額合計が3,000円(税込3,240円)未満である(アカチャンホンポ/ロフト)。" & vbCrLf & "　・注文金額合計が300円(税込324円)未満である(イトーヨーカドー)。" & vbCrLf & " などの理由が考えられます。"
                PrintC("x Failure under tenpo uketori price", True)
                Return False
            ElseIf InStr(1, Html, "ただいま混み合って") Then
                Cause = "サーバービジー状態です。" & vbCrLf & "　・アクセスが多すぎた。" & vbCrLf & "　・サーバーが混み合っている。" & vbCrLf & " 等の理由が考えられます。"
                PrintC("x Failure forbidden page not login", True)
                Return False
            ElseIf InStr(1, Html, "入力に誤りがあります") OrElse
                   InStr(1, Html, "会員IDまたはパスワードが違います。") Then
                Cause = "ユーザーIDまたは、パスワードが間違っています。"
                PrintC("x Failure wrong id or password", True)
                Return False
            ElseIf InStr(1, Html, "エラーが発生しました") Then
                Cause = "何らかのエラーが発生しました。"
                PrintC("x Failure wrong id or password", True)
                If IsDbg = True OrElse FlgTst = True Then
                    Return False
                End If
                CartClear_Omni7(ObjIE, TimeOut)
                Return False
            ElseIf InStr(1, Html, "カートに以前入れた商品が") = 0 Then
                Exit While
            End If
        End While
        '注文確定ボタンを押す
        ObjEle = MyIE.GetElementByNameWait(ObjDoc, "btnConfirm", 0, TimeOut)
        ' The confirm button named btnConfirm (index 0) is waited for up to TimeOut. Its absence
        ' covers several causes, including losing the purchase race, which is why Cause lists them
        ' all.
        If ObjEle Is Nothing Then
            Cause = "注文確定ボタンが見つかりません。" & vbCrLf & "　・いつもの注文方法に不備がある(受取店舗や、クレジットカード期限などの設定ミス)。" & vbCrLf & "　・競り負け。" & vbCrLf & "　・一度もダミー注文を完了していない。" & vbCrLf & "　・定期的な画像認証画面に移行した(予め再ログインしてきて下さい)。" & vbCrLf & " などの理由が考えられます。"
            PrintC("x Failure not found order confirm button", True)
            If IsDbg = True OrElse FlgTst = True Then
                Return False
            End If
            CartClear_Omni7(ObjIE, TimeOut)
            Return False
        End If
        ' The final click happens only in a real run. In debug or test mode execution skips to the
        ' end and reports success, and no order is placed.
        If IsDbg = False AndAlso FlgTst = False Then
            ObjEle.InvokeMember("Click")
            PrintC("o push commit order button", True)
            '
            StartTime = Environment.TickCount
            While True
                MyCom.WaitTime(100)
                ObjDoc = ObjIE.Document
                ObjEle = MyIE.GetElementByName(ObjDoc, "btnConfirm", 0)
                If ObjEle Is Nothing Then
                    Exit While
                End If
                If TimeOut < Environment.TickCount - StartTime Then
                    Cause = "最後に何らかの理由で注文に失敗しました。" & vbCrLf & "　・いつもの注文方法に不備がある(受取店舗や、クレジットカード期限などの設定ミス)。" & vbCrLf & "　・競り負け。" & vbCrLf & "　・一度もダミー注文を完了していない。" & vbCrLf & " などの理由が考えられます。"
                    PrintC("x Failure unknown error in last", True)
                    CartClear_Omni7(ObjIE, TimeOut)
                    Return False
                End If
            End While
            PrintC("o push order confirm button", True)
            '
            Html = Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOut)
            If IsDbg = True Then
                MyFil.WriteText(AppPath & "\Xml\オムニ７ 注文確定画面.txt", Html)
            End If
            ' An InStr result of 0 compares equal to False, so this branch runs when the thank-you
            ' text is missing. The page is saved to the data folder for later inspection before
            ' the cart is cleared.
            If InStr(1, Html, "ご注文ありがとうございました") = False Then
                Cause = "最後に何らかの理由で注文に失敗しました。" & vbCrLf & "　・いつもの注文方法に不備がある(受取店舗や、クレジットカード期限などの設定ミス)。" & vbCrLf & "　・競り負け。" & vbCrLf & "　・一度もダミー注文を完了していない。" & vbCrLf & " などの理由が考えられます。"
                PrintC("x Failure unknown error", True)
                MyFil.WriteText(MyCom.DataPath & "\LastFailure_SevenNet.Txt", Html)
                CartClear_Omni7(ObjIE, TimeOut)
                Return False
            End If
        End If
        ' This last wait lets the completion page finish loading before success is reported.
        Html = Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOut)
        PrintC("o Success auto order", True)
        Return True
' This is the target of On Error GoTo. Every other path returns earlier, so only a trapped runtime
' error reaches it.
L0:
        PrintC("x Failure error trap", True)
        Cause = "トラップエラー"
        Return False
    End Function

    ''' <summary>
    ''' Orders from the Rakuten stores. Url decides which of three store names is used, and Choice
    ''' carries option lines in the format that AutoOrder_Rakuten_GetNowOption produces. A StartTime
    ''' other than the default Date holds back the cart submit until that clock time. Later pages
    ''' differ by store and page design, so several button names are accepted, and the flow hands
    ''' off to AutoOrder_Rakuten_Normal when the page reached is not a confirm-order page.
    ''' </summary>
    Public Function AutoOrder_Rakuten(Url As String, Quant As Integer, Choice As String, StartTime As Date, ByRef Cause As String, Optional FlgTst As Boolean = False) As Boolean
        Dim ObjIE As WebBrowser
        Dim ObjDoc As HtmlDocument
        Dim ObjEle As HtmlElement = Nothing
        Dim ObjEleWk As HtmlElement
        Dim ObjEleInput As HtmlElement = Nothing
        Dim ObjEleWk2 As HtmlElement
        Dim ObjEleSelect As HtmlElement
        Dim ChoiceSplit() As String
        Dim ChoiceCount As Integer
        Dim ChoiceID As String
        Dim ChoiceMode As String
        Dim TimeOut As Integer
        Dim StartTime2 As Integer

        Dim Html As String

        Dim UserID As String
        Dim UserPW As String
        Dim PayID As String()
        Dim PayFree As String
        Dim WebStoreName As String
        Dim FlgMode2 As Boolean
        Dim FlagRating As Boolean

        ' Real runs use saved options and the debug browser. Test runs read the option form's
        ' fields and use its test browser, so unsaved settings can be tried.
        If FlgTst = False Then
            UserID = OptRakutenUserID
            UserPW = OptRakutenPW
            PayID = OptRakutenPayment
            PayFree = OptRakutenFreeText
            TimeOut = OptRakutenTimeOut
            ObjIE = FormDebug.WebOrder
        Else
            UserID = FormOption.TextRakutenUserID.Text
            UserPW = FormOption.TextRakutenPW.Text
            ' ReDim PayID(3) gives four slots to match the four payment combo boxes. Slot order is
            ' the order of preference used when a payment method is chosen.
            ReDim PayID(3)
            PayID(0) = FormOption.ComboRakutenPayment(0).Text
            PayID(1) = FormOption.ComboRakutenPayment(1).Text
            PayID(2) = FormOption.ComboRakutenPayment(2).Text
            PayID(3) = FormOption.ComboRakutenPayment(3).Text
            PayFree = FormOption.TextRakutenFreeText.Text
            TimeOut = Adjust_Timeout(Site.CONTROL_INDEX.RAKUTEN_BOOKS)
            ObjIE = FormOption.WebTest
        End If
        Cause = ""
        TimeOut = Math.Max(TimeOut, 15000)
        ObjDoc = ObjIE.Document
        '
        If Url Like "*biccamera.rakuten.co.jp*" Then
            ' The store name comes from Like patterns on the URL, checked in order, and any URL
            ' matching neither is treated as the books store. Later Select Case blocks compare
            ' against these exact strings, so renaming one here changes which buttons are searched
            ' for.
            WebStoreName = "楽天ビック"
        ElseIf Url Like "*item.rakuten.co.jp*" Then
            WebStoreName = "楽天市場"
        Else
            WebStoreName = "楽天ブックス"
        End If
        '
        If IsDbg = True Then
            Spread_Window(FlgTst)
        End If
        If IsDbg = False Then
            ' When debug mode is off, runtime errors jump to L6 and return False with a trap-error
            ' Cause.
            On Error GoTo L6
        End If
        PrintC("//========" & vbTab & "RAKUTEN ICHIBA AUTO ORDER", True)
        '
        ObjIE.Navigate(Url)
        Html = Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOut)
        ObjDoc = ObjIE.Document
        ' Quantity handling depends on the field named units. A hidden field is left alone, a text
        ' or number input gets the value directly, and anything else is treated as a select list
        ' whose option count comes from its Length attribute.
        ObjEleWk = MyIE.GetElementByName(ObjDoc, "units", 0)
        PrintC("o Quant Get", True)
        If ObjEleWk Is Nothing = False Then
            If ObjEleWk.GetAttribute("Type") = "hidden" Then
                PrintC("o not set quant because hidden", True)
            Else
                If (ObjEleWk.GetAttribute("Type") = "text") OrElse (ObjEleWk.GetAttribute("Type") = "number") Then
                    ObjEleWk.SetAttribute("Value", Quant)
                Else
                    Dim objEleLen As String
                    objEleLen = ObjEleWk.GetAttribute("Length")
                    If IsNumeric(objEleLen) = True Then
                        ' Quant becomes a zero-based option index bounded by 0 and Length - 1. For
                        ' Quant 3 and a five-option list the index is 2, which selects the third
                        ' option.
                        ObjEleWk.SetAttribute("selectedIndex", Get_InScope(Quant - 1, 0, CInt(objEleLen) - 1))
                    End If
                End If
                PrintC("o set quant = " & Trim(ObjEleWk.GetAttribute("Value")), True)
            End If
        End If
        '
        If Choice <> "" Then
            ' Each line of Choice describes one option. ChoiceCount is both the line number and
            ' the position of the element named choice that the line applies to.
            ChoiceSplit = Split(Choice, vbCrLf)
            Do
                ' The loop ends once ChoiceCount passes the last line. For a two-line Choice it
                ' runs with ChoiceCount 0 and 1, then exits at 2.
                If UBound(ChoiceSplit) < ChoiceCount Then
                    Exit Do
                End If
                ' ChoiceID and ChoiceMode both come from the same line, with the parentheses as
                ' delimiters. A line written by AutoOrder_Rakuten_GetNowOption as 3(0) carries the
                ' value 3 and the position 0, and a radio line carries (ラジオボタン) as its mode.
                ChoiceID = StrExcludeEnclose(ChoiceSplit(ChoiceCount), "(", ")")
                ChoiceMode = Get_StrEnclose(ChoiceSplit(ChoiceCount), "(", ")")
                ' A radio option is matched by the inventory_id element whose value equals
                ' ChoiceID. If no element matches, processing stops for all remaining lines, not
                ' just this one.
                If ChoiceMode = "ラジオボタン" Then
                    ObjEleWk2 = MyIE.MyWeb_GetElementByNameValue(ObjDoc, "inventory_id", ChoiceID)
                    If ObjEleWk2 Is Nothing Then
                        Exit Do
                    End If
                    ObjEleWk2.SetAttribute("Checked", "true")
                    PrintC("o set choice radio " & Trim(ChoiceCount) & " = " & ChoiceID, True)
                ElseIf (ChoiceMode Like "[[]CHECKBOX[]]*") OrElse (MyIE.GetElementByName(ObjDoc, "choice", ChoiceCount)?.GetAttribute("Type") = "checkbox") Then
                    ChoiceMode = StrExcludeEnclose(ChoiceMode, "[", "]")
                    ObjEleWk2 = MyIE.GetElementByName(ObjDoc, "choice", ChoiceCount)
                    If (ObjEleWk2 Is Nothing) OrElse (UBound(ChoiceSplit) < ChoiceCount) Then
                        Exit Do
                    End If
                    ' Checked is set only when the ID is 2, which matches the 2 and 1 that
                    ' AutoOrder_Rakuten_GetNowOption writes for checked and unchecked boxes.
                    ObjEleWk2.SetAttribute("Checked", ChoiceID = "2")
                    PrintC("o set check " & ChoiceCount & " = " & Trim(ObjEleWk2.GetAttribute("Checked")), True)
                Else
                    ObjEleSelect = MyIE.GetElementByName(ObjDoc, "choice", ChoiceCount)
                    If ObjEleSelect Is Nothing OrElse UBound(ChoiceSplit) < ChoiceCount Then
                        Exit Do
                    End If
                    ' Select lists use a one-based ChoiceID, so ID 3 becomes selectedIndex 2,
                    ' which is accepted only while it is below the list's Length. A non-numeric ID
                    ' is skipped without a message, and an out-of-range one is only logged.
                    If IsNumeric(ChoiceID) = True Then
                        Dim SelectCount As Integer
                        SelectCount = CInt(ChoiceID) - 1
                        If 0 <= SelectCount AndAlso SelectCount <= CInt(ObjEleSelect.GetAttribute("Length")) - 1 Then
                            ObjEleSelect.SetAttribute("selectedIndex", SelectCount)
                            PrintC("o set choice " & ChoiceCount & " = " & SelectCount, True)
                        Else
                            PrintC("x no choice " & ChoiceCount, True)
                        End If
                    End If
                End If
                ChoiceCount = ChoiceCount + 1
            Loop
        End If
        ' A Date left at Nothing holds its default value, so any other StartTime means a scheduled
        ' release. The clock is checked every 100 ms, and waiting stops after the larger of
        ' TimeOut and 14000 ms even if the time has not come; processing then carries on anyway.
        If StartTime <> Nothing Then
            PrintC("o time adjusting...", True)
            StartTime2 = Environment.TickCount()
            Do
                If StartTime <= Now Then
                    Exit Do
                End If
                MyCom.WaitTime(100)
            Loop While Math.Max(TimeOut, 14000) >= Environment.TickCount - StartTime2
            ' The start message goes to the user log only in real runs.
            If FlgTst = False Then
                PrintL("販売開始時間になったので、注文処理を開始。")
            End If
        End If
        If IsDbg = True Then
            MyFil.WriteText(AppPath & "\Xml\楽天市場.txt", Html)
        End If
        Dim Url2 As String
        Dim i As Integer
        Dim ObjCount1 As Integer
        Dim ObjCount2 As Integer
        ' Every form is scanned. The first form containing one of Site.RakutenOrderButton's
        ' strings is submitted. Otherwise a form whose markup holds the cart-add path, or a
        ' reserve button, is submitted; the reserve case sets FlgMode2 so the purchase-procedure
        ' step below is skipped.
        Url2 = ObjIE.Url.ToString
        For ObjCount1 = 0 To ObjDoc.Forms.Count - 1
            For ObjCount2 = 0 To UBound(Site.RakutenOrderButton)
                If InStr(1, ObjDoc.Forms(ObjCount1).OuterHtml(), Site.RakutenOrderButton(ObjCount2)) Then
                    ObjDoc.Forms(ObjCount1).InvokeMember("submit")
                    Exit For
                End If
            Next
            ' When a For loop finishes without Exit For, its counter is one past the upper bound.
            ' With three button strings (UBound 2) it ends at 3, so any other value means a form
            ' was already submitted and the scan stops.
            If ObjCount2 <> UBound(Site.RakutenOrderButton) + 1 Then
                Exit For
            End If
            If InStr(1, ObjDoc.Forms(ObjCount1).OuterHtml(), "/cartadd/") Then
                PrintC("o submit by forms " & Trim(ObjCount1), True)
                ObjDoc.Forms(ObjCount1).InvokeMember("submit")
                Exit For
            End If
            If InStr(1, ObjDoc.Forms(ObjCount1).OuterHtml(), "value=予約する") Then
                FlgMode2 = True
                PrintC("o shift reserve mode", True)
                ObjDoc.Forms(ObjCount1).InvokeMember("submit")
                Exit For
            End If
        Next
        PrintC("o push into cart button", True)
        ' The wait is for the browser to leave the product page captured in Url2, and it returns
        ' the HTML of the cart page.
        Html = OrderWaitShift(ObjIE, Url2, TimeOut)
        ObjDoc = ObjIE.Document
        If IsDbg = True Then
            MyFil.WriteText(AppPath & "\Xml\楽天市場カート.txt", Html)
        End If
        '
        If InStr(1, Html, "商品の販売期間外のため") OrElse
           InStr(1, Html, "商品販売期間外のため") Then
            Cause = "買い物かごでエラーが発生しました。" & vbCrLf & "　・商品の販売期間外である。" & vbCrLf & " などの理由が考えられます。"
            PrintC("x Failure Out of During a sale period of quick purchase", True)
            Return False
        End If
        ' An alcohol notice, or an intermediate proceed-to-basket page, is passed by clicking the
        ' first element named submit. ObjEleInput is then reset to Nothing so the purchase-button
        ' search below starts fresh.
        If InStr(1, Html, "酒類をご購入の方へ") OrElse
           InStr(1, Html, "買い物かごへすすむ") Then
            ' A missing submit element here leaves no way forward from the notice page, so the
            ' order fails.
            ObjEleInput = MyIE.GetElementByName(ObjDoc, "submit", 0)
            If ObjEleInput Is Nothing Then
                Cause = "買い物かごへすすむボタンがありません。"
                PrintC("x Failure Not found forward cart button", True)
                Return False
            Else
                ObjEleInput.InvokeMember("Click")
                MyCom.WaitTime(1000)
                Html = Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOut)
                ObjEleInput = Nothing
                ObjDoc = ObjIE.Document
            End If
        End If
        ' An error icon or an error heading on the cart page is fatal. Typical causes are an
        ' over-limit quantity or a required option that was not set.
        If InStr(1, Html, "/com/img/icon/error.gif") OrElse
           InStr(1, Html, ">エラー<") Then
            Cause = "☆致命的エラー：買い物かごでエラーが発生しました。" & vbCrLf & "　・制限個数を超過している(1個までなのに、2個注文してるとか)。" & vbCrLf & "　・サイズや色などのオプション選択必須の商品なのに選択オプションを設定していない。" & vbCrLf & " などの理由が考えられます。"
            PrintC("x Failure Not fulfill the conditions Of quick purchase", True)
            Return False
        End If
        ' おまとめ購入へ進む
        If FlgMode2 = False Then
            ' This step is skipped in reserve mode. The loop waits up to TimeOut until one of the
            ' known purchase buttons, matched by INPUT tag and alt text, or an element named
            ' submit appears.
            StartTime2 = Environment.TickCount
            Do
                ' クイック購入/確定済み文言に変えた
                If (MyIE.GetElementByTagAlt(ObjDoc, "INPUT", "クイック購入手続きへ") Is Nothing) AndAlso
                   (MyIE.GetElementByTagAlt(ObjDoc, "INPUT", "かんたん購入") Is Nothing) AndAlso
                   (MyIE.GetElementByTagAlt(ObjDoc, "INPUT", "ご注文手続きへ") Is Nothing) AndAlso
                   (MyIE.GetElementByTagAlt(ObjDoc, "INPUT", "ご購入手続きへ") Is Nothing) AndAlso
                   (MyIE.GetElementByTagAlt(ObjDoc, "INPUT", "ご購入手続き") Is Nothing) AndAlso
                    (MyIE.GetElementByName(ObjDoc, "submit", 0) Is Nothing) Then
                    MyCom.WaitTime(100)
                Else
                    Exit Do
                End If
            Loop While TimeOut >= Environment.TickCount - StartTime2
            ' The button is chosen in a fixed order of preference: order procedure, the two
            ' purchase-procedure wordings, quick purchase, easy purchase, and finally the generic
            ' submit element.
            If ObjEleInput Is Nothing Then
                ObjEleInput = MyIE.GetElementByTagAlt(ObjDoc, "INPUT", "ご注文手続きへ")
                If ObjEleInput Is Nothing Then
                    ObjEleInput = MyIE.GetElementByTagAlt(ObjDoc, "INPUT", "ご購入手続きへ")
                End If
                If ObjEleInput Is Nothing Then
                    ObjEleInput = MyIE.GetElementByTagAlt(ObjDoc, "INPUT", "ご購入手続き")
                End If
                If ObjEleInput Is Nothing Then
                    ObjEleInput = MyIE.GetElementByTagAlt(ObjDoc, "INPUT", "クイック購入手続きへ")
                End If
                If ObjEleInput Is Nothing Then
                    ObjEleInput = MyIE.GetElementByTagAlt(ObjDoc, "INPUT", "かんたん購入")
                End If
                If ObjEleInput Is Nothing Then
                    ObjEleInput = MyIE.GetElementByName(ObjDoc, "submit", 0)
                End If
            End If
            If ObjEleInput Is Nothing Then
                Cause = "ご購入手続きボタンが見つかりません。"
                PrintC("x Failure Not found quick Or order button", True)
                Return False
            End If
            '
            Url2 = ObjIE.Url.ToString
            ObjEleInput.InvokeMember("Click")
            PrintC("o push quick Or order button", True)
        End If
        Html = Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOut)
        Html = OrderWaitShift(ObjIE, Url2, TimeOut)
        ObjDoc = ObjIE.Document
        ' Some flows pass through a send-to page first. The first select button is found by class
        ' name and clicked, then the element with id submit-button moves on. If either is missing
        ' the call fails, with no Cause text set.
        If ObjIE.Url.ToString Like "*/msendto*" Then
            StartTime2 = Environment.TickCount
            Do
                ObjEleInput = MyIE.GetElementByClass(ObjDoc, "big-gray-button select-button")
                If ObjEleInput Is Nothing Then
                    ObjEleInput = MyIE.GetElementByClass(ObjDoc, "select-button*")
                End If
                If ObjEleInput Is Nothing = False Then
                    Exit Do
                End If
                MyCom.WaitTime(100)
            Loop While TimeOut >= Environment.TickCount - StartTime2
            If ObjEleInput Is Nothing Then
                PrintC("x not found 1st button(or next button) of send to", True)
                Return False
            End If
            ObjEleInput.InvokeMember("Click")
            Html = Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOut)
            ObjDoc = ObjIE.Document
            ObjEleInput = MyIE.GetElementByIDWait(ObjDoc, "submit-button", TimeOut)
            If ObjEleInput Is Nothing = True Then
                PrintC("x not found submit button in send to", True)
                Return False
            End If
            Url2 = ObjIE.Url.ToString
            ObjEleInput.InvokeMember("Click")
            PrintC("o push quick Or order button", True)
        End If
        ' Url2 holds the URL before the last click, either the cart page or the send-to page, so
        ' the wait covers both paths.
        Html = OrderWaitShift(ObjIE, Url2, TimeOut)
        ObjDoc = ObjIE.Document
        If IsDbg = True Then
            MyFil.WriteText(AppPath & "\Xml\楽天ログイン画面.txt", Html)
        End If
        ' Polls every 100 ms until one of three things happens. If the page shows it is already
        ' past login (a payment and delivery title, or one of the confirm or delivery-payment
        ' URLs), control jumps to End1. If the user ID field named u appears, login goes ahead. If
        ' time runs out, control also jumps to End1 rather than failing.
        StartTime2 = Environment.TickCount
        For i = 0 To 9999
            If InString(1, ObjIE.DocumentTitle, "支払い, 配送方法") Then
                GoTo End1
            End If
            If InString(1, ObjIE.Url.ToString, "QuickConfirmOrder") OrElse
                ObjIE.Url.ToString Like "*/confirmorder*" OrElse
                ObjIE.Url.ToString Like "*/mconfirmorderquicknormalize*" OrElse
                ObjIE.Url.ToString Like "*/dlvpay*" Then
                GoTo End1
            End If
            ObjEle = MyIE.GetElementByName(ObjDoc, "u", 0)
            If ObjEle Is Nothing = False Then
                Exit For
            End If
            MyCom.WaitTime(100)
            If TimeOut < Environment.TickCount - StartTime2 Then
                GoTo End1
            End If
        Next
        ' With no ID field, a title without the applicant-information wording is taken to mean
        ' login is not needed. With that wording present, the missing field is reported as a
        ' failure.
        If ObjEle Is Nothing Then
            If Not ObjIE.DocumentTitle Like "*者情報*" Then
                GoTo End1
            Else
                Cause = "ユーザID入力ボックスが見つかりません。" & vbCrLf & "　・一人当たり注文個数制限超過。" & vbCrLf & " などの理由が考えられます。"
                PrintC("x Failure Not found user id input box", True)
                Return False
            End If
        End If
        ' Trim strips leading and trailing spaces from the stored credentials before they are
        ' entered.
        ObjEle.SetAttribute("Value", Trim(UserID))
        PrintC("o input user id", True)
        ObjEle = MyIE.GetElementByNameWait(ObjDoc, "p", 0, TimeOut)
        If ObjEle Is Nothing Then
            Cause = "パスワード入力ボックスが見つかりません。"
            PrintC("x Failure Not found password input box", True)
            Return False
        End If
        ObjEle.SetAttribute("Value", Trim(UserPW))
        PrintC("o input password", True)
        ' The cres field is given only 500 ms, because it exists only when the site asks for image
        ' authentication and should not slow down the usual case.
        ObjEle = MyIE.GetElementByNameWait(ObjDoc, "cres", 0, 500)
        If ObjEle Is Nothing = False Then

            PrintC("o Start Input Image Auth.", True)
            Dim StrImage As String
            Dim AuthRetStr As String
            Dim ExeSt As Integer = 1
            ' The image is the first base64 PNG data URI in the page HTML, read from just after
            ' the image/png;base64, marker up to the next double quote. ExeSt is the start
            ' position the helper reads from.
            StrImage = MyStr.MidToken(ExeSt, Html, "image/png;base64,", """")
            ' Disp_AuthWindow shows the image and blocks until the dialog closes. An empty answer
            ' means the user gave none or cancelled, and the order stops.
            AuthRetStr = Disp_AuthWindow(Trim(StrImage))
            If AuthRetStr = "" Then
                Cause = "☆致命的エラー 画像認証に失敗 or キャンセルしました。"
                PrintC("x Failure Image Auth.", True)
                Return False
            End If
            ObjEle.SetAttribute("Value", Trim(AuthRetStr))
            PrintC("o set Image Auth Text", True)
        End If
        ' On a normal login page, the button name depends on the store name set at the top. On an
        ' applicant-information page, which is the reserve flow, the first form is submitted
        ' instead.
        If Not ObjIE.DocumentTitle Like "*申込者情報*" Then
            Select Case WebStoreName
                Case "楽天ブックス"
                    ObjEleInput = MyIE.GetElementByNameWait(ObjDoc, "submit", 0, TimeOut)
                Case "楽天市場"
                    ObjEleInput = MyIE.GetElementByNameWait(ObjDoc, "login_submit", 0, TimeOut)
            End Select
            If ObjEleInput Is Nothing Then
                Cause = "ログイン画面で、次へボタンが見つかりません。"
                PrintC("x Failure Not found Next button", True)
                Return False
            End If
            ObjEleInput.InvokeMember("Click")
            PrintC("o push Next button", True)
        Else
            'reserve mode
            ObjDoc.Forms(0).InvokeMember("submit")
            PrintC("o push Next button For reserve", True)
        End If
' Every path past login meets here, including the early jumps. The page is read again before the
' wrong-credentials text is checked.
End1:
        '待機
        Html = Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOut)
        ObjDoc = ObjIE.Document
        If IsDbg = True Then
            MyFil.WriteText(AppPath & "\Xml\ログイン失敗.txt", Html)
        End If
        ' This text appears both for a wrong ID or password and for a mistyped image
        ' authentication answer, so Cause names both.
        If InStr(1, Html, "入力に誤りがある") Then
            Cause = "ユーザIDまたは、パスワードが間違っています。画像認証に失敗した可能性もあります。"
            PrintC("x Failure wrong id Or password", True)
            Return False
        End If
        '
        If ObjIE.Url.ToString Like "*/sendto*" Then
            ' On a send-to page, index 1 (the second option) of the address list is selected. The
            ' flow then continues with the first of submit, B004 or R003 that exists.
            ObjEleSelect = MyIE.GetElementByName(ObjDoc, "address_list_id", 0)
            If ObjEleSelect IsNot Nothing Then
                ObjEleSelect.SetAttribute("selectedIndex", "1")
                PrintC("o Select top address", True)
            End If
            ObjEleInput = MyIE.GetElementByName(ObjDoc, "submit", 0)
            If ObjEleInput Is Nothing Then
                ObjEleInput = MyIE.GetElementByName(ObjDoc, "B004", 0)
            End If
            If ObjEleInput Is Nothing Then
                ObjEleInput = MyIE.GetElementByName(ObjDoc, "R003", 0)
            End If
            If ObjEleInput Is Nothing Then
                Cause = "送付先情報で、次へボタンが見つかりません。"
                PrintC("x Failure Not found Next button", True)
                Return False
            End If
            ObjEleInput.InvokeMember("Click")
            PrintC("o push Next button", True)
        End If
batch1:
        Html = Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOut)
        ObjDoc = ObjIE.Document
        ' A page whose URL, compared in lower case, does not contain confirmorder goes through
        ' payment and delivery selection in AutoOrder_Rakuten_Normal. That function's result
        ' becomes this function's result.
        If InStr(1, StrConv(ObjIE.Url.ToString, VbStrConv.Lowercase), "confirmorder") = False Then
            Return AutoOrder_Rakuten_Normal(ObjIE, WebStoreName, PayID, PayFree, TimeOut, FlagRating, Cause, FlgTst)
        End If
        If InStr(1, Html, "入力に誤りがある") Then
            Cause = "ユーザIDまたは、パスワードが間違っています。"
            PrintC("x Failure wrong id Or password", True)
            Return False
        End If
        '
        Html = Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOut)
        ObjDoc = ObjIE.Document
        ' A PayID(0) of なし or デフォルト keeps whatever payment the page already shows. Otherwise the
        ' store's change-payment control is pressed and AutoOrder_Rakuten_Sub_SelectPayment checks
        ' the first preferred method it finds. If the change control is missing, this is only
        ' logged and the order goes on with the current payment.
        If PayID(0) <> "なし" AndAlso PayID(0) <> "デフォルト" Then
            Select Case WebStoreName
                Case "楽天ブックス"
                    ObjEleInput = MyIE.GetElementByName(ObjDoc, "edit_dlvpayment", 0)
                Case "楽天市場"
                    ObjEleInput = MyIE.GetElementByName(ObjDoc, "dlvpay", 0)
                    If IsNothing(ObjEleInput) = True Then
                        ObjEleInput = MyIE.GetElementByName(ObjDoc, "payment", 0)
                    End If
            End Select

            If ObjEleInput Is Nothing Then
                PrintC("x Not found payment button", True)
            Else
                ObjEleInput.InvokeMember("Click")
                PrintC("o push payment use", True)
                '各決済選択任意
                Html = Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOut)
                ObjDoc = ObjIE.Document
                If AutoOrder_Rakuten_Sub_SelectPayment(ObjIE, PayID, Cause, TimeOut) = False Then
                    Return False
                End If
                '元設定画面のペイメント部分を書き直す
                '内容を確認(一度確認)から完全選択した現状の設定内容を記録後に、内容を変更
                ObjEleInput = MyIE.GetElementByName(ObjDoc, "submit", 0)
                ' Once the method is chosen, the payment page is left through the first of submit
                ' or dlvPaySubmit. Without either, the new choice cannot be applied, so the call
                ' fails.
                If ObjEleInput Is Nothing Then
                    ObjEleInput = MyIE.GetElementByName(ObjDoc, "dlvPaySubmit", 0)
                End If
                If ObjEleInput Is Nothing Then
                    Cause = "内容を変更するボタンが見つかりません。"
                    PrintC("x Failure Not found change button", True)
                    Return False
                End If
                ObjEleInput.InvokeMember("Click")
                PrintC("o push change button", True)
            End If
        End If
batch2:
        Html = Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOut)
        ObjDoc = ObjIE.Document
        ' The free text goes into the first of notes[0] or freetext that exists. If the page has
        ' neither, the text is left unset.
        If PayFree <> "" Then
            ObjEleWk = MyIE.GetElementByName(ObjDoc, "notes[0]", 0)
            If ObjEleWk Is Nothing Then
                ObjEleWk = MyIE.GetElementByName(ObjDoc, "freetext", 0)
            End If
            If ObjEleWk Is Nothing = False Then
                ObjEleWk.SetAttribute("Value", PayFree)
            End If
        End If
batch3:
        ' Opt-out boxes are cleared before the confirm button is looked for, so that confirming
        ' does not also sign up for them.
        Call AutoOrder_Rakuten_Sub_UnCheckMailMagazine(ObjDoc)
        Html = Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOut)
        ObjDoc = ObjIE.Document
        StartTime2 = Environment.TickCount
        ' The confirm button is polled for every 100 ms up to TimeOut, trying commit,
        ' commit_order, B001 and R001 in that order. Finding R001 also sets FlgMode2, which later
        ' skips the success-text check.
        Do
            ObjEleInput = MyIE.GetElementByName(ObjDoc, "commit", 0)
            If ObjEleInput Is Nothing = False Then
                Exit Do
            End If
            ObjEleInput = MyIE.GetElementByName(ObjDoc, "commit_order", 0)
            If ObjEleInput Is Nothing = False Then
                Exit Do
            End If
            ObjEleInput = MyIE.GetElementByName(ObjDoc, "B001", 0) '新デザイン
            If ObjEleInput Is Nothing = False Then
                Exit Do
            End If
            ObjEleInput = MyIE.GetElementByName(ObjDoc, "R001", 0) '新デザイン
            If ObjEleInput Is Nothing = False Then
                FlgMode2 = True
                Exit Do
            End If
            MyCom.WaitTime(100)
        Loop While TimeOut >= Environment.TickCount - StartTime2
        ' In debug or test mode a missing confirm button returns at once, with the cart left as it
        ' is. In real runs the cart is cleared first.
        If ObjEleInput Is Nothing Then
            Cause = "注文確定ボタンが見つかりません。"
            PrintC("x Failure Not found commit order button", True)
            If IsDbg = True OrElse FlgTst = True Then
                Return False
            End If
            CartClear_Rakuten(ObjIE, TimeOut)
            Return False
        End If
        ' Only a real run clicks the confirm button. Debug and test runs jump to the success
        ' report with nothing ordered.
        If IsDbg = False AndAlso FlgTst = False Then
            ObjEleInput.InvokeMember("Click")
            PrintC("o push commit order button", True)
            '最後の情報の受取完了ボタン
            Html = Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOut)
            If IsDbg = True Then
                MyFil.WriteText(AppPath & "\Xml\楽天市場 注文確定画面.txt", Html)
            End If
            ' Success needs one of four completion texts unless FlgMode2 is set. For the market
            ' store with OptRakutenExt on, a missing text is logged and still counts as success.
            If InStr(1, Html, "注文番号：") = False AndAlso
               InStr(1, Html, "注文内容がショップに送信されました") = False AndAlso
               InStr(1, Html, "お客様の注文番号は") = False AndAlso
               InStr(1, Html, "ありがとうございました") = False AndAlso
                FlgMode2 = False Then
                If WebStoreName = "楽天市場" AndAlso OptRakutenExt = True Then
                    PrintC("x Failure unknown Error but Continue", True)
                Else
                    Cause = "最後に何らかの理由で注文に失敗しました。" & vbCrLf & "　・クレジットカードの不備(期限切れ/番号違い)。" & vbCrLf & "　・競り負け。" & vbCrLf & " などの理由が考えられます。"
                    PrintC("x Failure unknown Error", True)
                    CartClear_Rakuten(ObjIE, TimeOut)
                    Return False
                End If
            End If
        End If
        Html = Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOut)
        AutoOrder_Rakuten = True
        PrintC("o Success auto order", True)
        Exit Function
' This is the error target for On Error GoTo L6, reached only through a trapped runtime error,
' since the normal path exits just above it.
L6:
        PrintC("x Failure Error trap", True)
        Cause = "トラップエラー"
        AutoOrder_Rakuten = False
    End Function

    ''' <summary>
    ''' Completes a Rakuten order from the payment and delivery page, used when AutoOrder_Rakuten
    ''' lands somewhere other than a confirm-order page. Mode is the store name chosen there. Only
    ''' its two Select Case strings select any elements, so another name finds neither a delivery
    ''' option nor a next button, and the call fails at the next-button check.
    ''' </summary>
    Public Function AutoOrder_Rakuten_Normal(ByRef ObjIE As WebBrowser, Mode As String, ByRef Payment As String(), FreeText As String, TimeOut As Integer, FlagRating As Boolean, ByRef Cause As String, FlgTst As Boolean) As Boolean
        Dim ObjDoc As HtmlDocument
        Dim ObjEleInput As HtmlElement = Nothing
        Dim ObjEleDelivery As HtmlElement = Nothing
        Dim ObjEleWk As HtmlElement = Nothing
        Dim StartTime As Integer
        Dim Html As String
        Dim FlgMode2 As Boolean

        ObjDoc = ObjIE.Document
        If IsDbg = False Then
            On Error GoTo L6
        End If
        Html = Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOut)
        ObjDoc = ObjIE.Document
        ' Payment is chosen first. On failure, Cause keeps the message set by
        ' AutoOrder_Rakuten_Sub_SelectPayment.
        If AutoOrder_Rakuten_Sub_SelectPayment(ObjIE, Payment, Cause, TimeOut) = False Then
            Return False
        End If
        ' The delivery option is found by store. The books store waits for delivery_0. The market
        ' store polls every 100 ms for delivery1, then delivery10000, then the first element named
        ' delivery.
        Select Case Mode
            Case "楽天ブックス"
                ObjEleDelivery = MyIE.GetElementByIDWait(ObjDoc, "delivery_0", TimeOut)
            Case "楽天市場"
                StartTime = Environment.TickCount()
                Do
                    ObjEleDelivery = MyIE.GetElementByID(ObjDoc, "delivery1")
                    If ObjEleDelivery Is Nothing = False Then
                        Exit Do
                    End If
                    ObjEleDelivery = MyIE.GetElementByID(ObjDoc, "delivery10000")
                    If ObjEleDelivery Is Nothing = False Then
                        Exit Do
                    End If
                    ObjEleDelivery = MyIE.GetElementByName(ObjDoc, "delivery", 0)
                    If ObjEleDelivery Is Nothing = False Then
                        Exit Do
                    End If
                    MyCom.WaitTime(100)
                Loop While TimeOut >= Environment.TickCount - StartTime
        End Select
        ' If a delivery option was found it is checked, then the page is waited on in case the
        ' choice triggers an update.
        If ObjEleDelivery Is Nothing = False Then
            ObjEleDelivery.SetAttribute("Checked", True)
            Html = Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOut)
        End If
        ' The free text goes into freetext or note_0, whichever exists first. These names differ
        ' from the ones AutoOrder_Rakuten uses on the confirm page.
        If FreeText <> "" Then
            ObjEleWk = Nothing
            ObjEleWk = MyIE.GetElementByName(ObjDoc, "freetext", 0)
            If ObjEleWk Is Nothing Then
                ObjEleWk = MyIE.GetElementByName(ObjDoc, "note_0", 0)
            End If
            If ObjEleWk Is Nothing = False Then
                ObjEleWk.SetAttribute("Value", FreeText)
            End If
        End If
        '次へボタン
        Select Case Mode
            ' The next button is found by store. The market store's poll accepts four names, and
            ' R003 sets FlgMode2, which later skips the success-text check.
            Case "楽天ブックス"
                ObjEleInput = MyIE.GetElementByNameWait(ObjDoc, "submit", 0, TimeOut)
            Case "楽天市場"
                StartTime = Environment.TickCount()
                Do
                    ObjEleInput = MyIE.GetElementByName(ObjDoc, "submit", 0)
                    If ObjEleInput Is Nothing = False Then
                        Exit Do
                    End If
                    ObjEleInput = MyIE.GetElementByName(ObjDoc, "dlvPaySubmit", 0) '2014の新デザインか？
                    If ObjEleInput Is Nothing = False Then
                        Exit Do
                    End If
                    ObjEleInput = MyIE.GetElementByName(ObjDoc, "B004", 0) '新デザイン
                    If ObjEleInput Is Nothing = False Then
                        Exit Do
                    End If
                    ObjEleInput = MyIE.GetElementByName(ObjDoc, "R003", 0) '新デザイン
                    If ObjEleInput Is Nothing = False Then
                        FlgMode2 = True
                        Exit Do
                    End If
                    MyCom.WaitTime(100)
                Loop While TimeOut >= Environment.TickCount - StartTime
        End Select
        ' Cause here covers both the change button and the next button, since either name can be
        ' the one missing.
        If ObjEleInput Is Nothing Then
            Cause = "内容を変更する、或いは次へボタンが見つかりません。)"
            PrintC("x Failure Not found Next button", True)
            Return False
        End If
        ObjEleInput.InvokeMember("Click")
        PrintC("o push Next button", True)
        Html = Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOut)
        ObjDoc = ObjIE.Document
        'メルマガの配信選択スキップ
        Call AutoOrder_Rakuten_Sub_UnCheckMailMagazine(ObjDoc)
        '最後の情報受取完了ボタン
        Select Case Mode
            ' The confirm button search mirrors AutoOrder_Rakuten. The books store waits for
            ' commit_order only, while the market store tries commit, commit_order, B001 and R001.
            Case "楽天ブックス"
                ObjEleInput = MyIE.GetElementByNameWait(ObjDoc, "commit_order", 0, TimeOut)
            Case "楽天市場"
                StartTime = Environment.TickCount()
                Do
                    ObjEleInput = MyIE.GetElementByName(ObjDoc, "commit", 0)
                    If ObjEleInput Is Nothing = False Then
                        Exit Do
                    End If
                    ObjEleInput = MyIE.GetElementByName(ObjDoc, "commit_order", 0) '2014の新デザインか？
                    If ObjEleInput Is Nothing = False Then
                        Exit Do
                    End If
                    ObjEleInput = MyIE.GetElementByName(ObjDoc, "B001", 0) '新デザイン
                    If ObjEleInput Is Nothing = False Then
                        Exit Do
                    End If
                    ObjEleInput = MyIE.GetElementByName(ObjDoc, "R001", 0) '新デザイン
                    If ObjEleInput Is Nothing = False Then
                        FlgMode2 = True
                        Exit Do
                    End If
                    MyCom.WaitTime(100)
                Loop While TimeOut >= Environment.TickCount - StartTime
        End Select
        If ObjEleInput Is Nothing Then
            Cause = "注文確定ボタンが見つかりません。"
            PrintC("x Failure Not found commit order button", True)
            If IsDbg = True OrElse FlgTst = True Then
                Return False
            End If
            CartClear_Rakuten(ObjIE, TimeOut)
            Return False
        End If
        If IsDbg = False AndAlso FlgTst = False Then
            ObjEleInput.InvokeMember("Click")
            PrintC("o push commit order button", True)
            '最後の情報の受取完了ボタン
            Html = Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOut)
            If IsDbg = True Then
                MyFil.WriteText(AppPath & "\Xml\楽天市場 通常注文確定画面.txt", Html)
            End If
            ' Success needs one of the completion texts unless FlgMode2 is set. With OptRakutenExt
            ' on, the market store still counts a missing text as success.
            If InStr(1, Html, "注文番号：") = False AndAlso
               InStr(1, Html, "注文内容がショップに送信されました") = False AndAlso
               InStr(1, Html, "お客様の注文番号は") = False AndAlso
               InStr(1, Html, "ありがとうございました") = False AndAlso
                FlgMode2 = False Then
                If Mode = "楽天市場" AndAlso OptRakutenExt = True Then
                    PrintC("x Failure unknown Error but Continue", True)
                Else
                    Cause = "最後に何らかの理由で注文に失敗しました。" & vbCrLf & "　・クレジットカードの不備(期限切れ/番号違い)。" & vbCrLf & "　・競り負け。" & vbCrLf & " などの理由が考えられます。"
                    PrintC("x Failure unknown Error", True)
                    CartClear_Rakuten(ObjIE, TimeOut)
                    Return False
                End If
            End If
        End If
        Html = Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOut)
        AutoOrder_Rakuten_Normal = True
        PrintC("o Success auto order", True)
        Exit Function
L6:
        PrintC("x Failure Error trap", True)
        Cause = "トラップエラー"
        AutoOrder_Rakuten_Normal = False
    End Function

    ''' <summary>
    ''' Orders from the Bic store on Rakuten. No quantity or options are set here. The purchase
    ''' button is found by class and inner text, the login page is detected by URL, and payment is
    ''' chosen through the data-target values of selectPayment elements. Results follow the same
    ''' rules as the other flows: debug and test runs stop before the final click.
    ''' </summary>
    Public Function AutoOrder_RakutenBic(Url As String, Choice As String, StartTime As Date, ByRef Cause As String, Optional FlgTst As Boolean = False) As Boolean
        Dim ObjIE As WebBrowser
        Dim ObjDoc As HtmlDocument
        Dim ObjEle As HtmlElement = Nothing
        Dim ObjEleInput As HtmlElement = Nothing
        Dim StartTime2 As Integer
        Dim TimeOut As Integer

        Dim Html As String

        Dim UserID As String
        Dim UserPW As String
        Dim PayID As String()
        Dim PayFree As String

        If FlgTst = False Then
            UserID = OptRakutenUserID
            UserPW = OptRakutenPW
            PayID = OptRakutenPayment
            PayFree = OptRakutenFreeText
            TimeOut = OptRakutenTimeOut
            ObjIE = FormDebug.WebOrder
        Else
            UserID = FormOption.TextRakutenUserID.Text
            UserPW = FormOption.TextRakutenPW.Text
            ReDim PayID(3)
            PayID(0) = FormOption.ComboRakutenPayment(0).Text
            PayID(1) = FormOption.ComboRakutenPayment(1).Text
            PayID(2) = FormOption.ComboRakutenPayment(2).Text
            PayID(3) = FormOption.ComboRakutenPayment(3).Text
            PayFree = FormOption.TextRakutenFreeText.Text
            TimeOut = Adjust_Timeout(Site.CONTROL_INDEX.RAKUTEN_BOOKS)
            ObjIE = FormOption.WebTest
        End If
        Cause = ""
        TimeOut = Math.Max(TimeOut, 15000)
        ObjDoc = ObjIE.Document
        '
        If IsDbg = True Then
            Spread_Window(FlgTst)
        End If
        If IsDbg = False Then
            On Error GoTo L7
        End If
        PrintC("//========" & vbTab & "RAKUTEN BIC AUTO ORDER", True)
        '
        ObjIE.Navigate(Url)
        Html = Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOut)
        ObjDoc = ObjIE.Document
        ' If a start time is scheduled, the flow waits for it for at most TimeOut and then looks
        ' for the purchase button whether or not the time has come.
        If StartTime <> Nothing Then
            PrintC("o time adjusting...", True)
            StartTime2 = Environment.TickCount()
            Do
                If StartTime <= Now Then
                    Exit Do
                End If
                MyCom.WaitTime(100)
            Loop While TimeOut >= Environment.TickCount - StartTime2
        End If
        If IsDbg = True Then
            MyFil.WriteText(AppPath & "\Xml\楽天ビック.txt", Html)
        End If
        ' The attribute list is written as name,value pairs: an element with class
        ' rc-i-shopping-cart and the purchase-procedure inner text. It is waited for up to 15
        ' seconds, regardless of TimeOut.
        ObjEle = MyIE.GetElementByAttributesWait(ObjDoc, "ClassName,rc-i-shopping-cart,InnerText,ご購入手続きへ", 15000)
        If ObjEle Is Nothing Then
            Cause = """ご購入手続きへ""ボタンが見つかりません。"
            PrintC("x Failure Not found cart-in button", True)
            Return False
        End If

        Dim Url2 As String
        Url2 = ObjIE.Url.ToString
        ObjEle.InvokeMember("Click")
        PrintC("o push into cart button", True)
        Html = OrderWaitShift(ObjIE, Url2, TimeOut)

        ObjDoc = ObjIE.Document
        If IsDbg = True Then
            MyFil.WriteText(AppPath & "\Xml\楽天ビック_カート.txt", Html)
        End If
        '
        If InStr(1, Html, "数量の上限を超えています") Then
            ' A quantity over the store's per-order limit is caught on the cart page, before any
            ' login.
            Cause = "買い物かごでエラーが発生しました。" & vbCrLf & "　・同時に購入できる数量の上限を超えている。" & vbCrLf & " などの理由が考えられます。"
            PrintC("x Failure Not over quant limit", True)
            Return False
        End If
        If InStr(1, Html, "商品の販売期間外のため") OrElse
           InStr(1, Html, "商品販売期間外のため") Then
            Cause = "買い物かごでエラーが発生しました。" & vbCrLf & "　・商品の販売期間外である。" & vbCrLf & " などの理由が考えられます。"
            PrintC("x Failure Out of During a sale period of quick purchase", True)
            Return False
        End If
        If InStr(1, Html, "/com/img/icon/error.gif") OrElse
           InStr(1, Html, ">エラー<") Then
            Cause = "☆致命的エラー：買い物かごでエラーが発生しました。" & vbCrLf & "　・制限個数を超過している(1個までなのに、2個注文してるとか)。" & vbCrLf & "　・サイズや色などのオプション選択必須の商品なのに選択オプションを設定していない。" & vbCrLf & " などの理由が考えられます。"
            PrintC("x Failure Not fulfill the conditions Of quick purchase", True)
            Return False
        End If
        ' The button named go_next is polled for every 100 ms up to TimeOut. It leads from the
        ' cart to the purchase procedure.
        StartTime2 = Environment.TickCount
        Do
            ObjEleInput = MyIE.GetElementByName(ObjDoc, "go_next", 0) '楽天ビック, ok
            If ObjEleInput Is Nothing = False Then
                Exit Do
            End If
            MyCom.WaitTime(100)
        Loop While TimeOut >= Environment.TickCount - StartTime2
        If ObjEleInput Is Nothing Then
            Cause = "ご購入手続きボタンが見つかりません。"
            PrintC("x Failure Not found quick Or order button", True)
            Return False
        End If
        '
        Url2 = ObjIE.Url.ToString
        ObjEleInput.InvokeMember("click")
        PrintC("o push quick Or order button", True)
        Html = Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOut)
        Html = OrderWaitShift(ObjIE, Url2, TimeOut)
        ObjDoc = ObjIE.Document
        ' Login happens only when the URL contains /login. Otherwise the flow goes straight to
        ' End1, treating the page as already past login.
        If ObjIE.Url.ToString Like "*/login*" Then
            Dim i As Integer
            StartTime2 = Environment.TickCount
            ' Polls every 100 ms for the user ID field named u. When time runs out the flow jumps
            ' to End1 instead of failing.
            For i = 0 To 9999
                ObjEleInput = MyIE.GetElementByName(ObjDoc, "u", 0)
                If ObjEleInput Is Nothing = False Then
                    Exit For
                End If
                MyCom.WaitTime(100)
                If TimeOut < Environment.TickCount - StartTime2 Then
                    GoTo End1
                End If
            Next
            If ObjEleInput Is Nothing Then
                If Not ObjIE.DocumentTitle Like "*者情報*" Then
                    GoTo End1
                Else
                    Cause = "ユーザID入力ボックスが見つかりません。" & vbCrLf & "　・一人当たり注文個数制限超過。" & vbCrLf & " などの理由が考えられます。"
                    PrintC("x Failure Not found user id input box", True)
                    Return False
                End If
            End If
            ObjEleInput.SetAttribute("Value", Trim(UserID))
            PrintC("o input user id", True)
            ObjEleInput = MyIE.GetElementByNameWait(ObjDoc, "p", 0, TimeOut)
            If ObjEleInput Is Nothing Then
                Cause = "パスワード入力ボックスが見つかりません。"
                PrintC("x Failure Not found password input box", True)
                Return False
            End If
            ObjEleInput.SetAttribute("Value", Trim(UserPW))
            PrintC("o input password", True)
            ' On an applicant-information page the first form is submitted, which is the reserve
            ' flow. Any other page needs the Next button with class c-btn__act.
            If Not ObjIE.DocumentTitle Like "*申込者情報*" Then
                ObjEle = MyIE.GetElementByAttributesWait(ObjDoc, "ClassName,c-btn__act,InnerText,次へ", TimeOut)
                If ObjEle Is Nothing = True Then
                    Cause = "次へボタンが見つかりません。"
                    PrintC("x Failure Not found Next button", True)
                    Return False
                End If
                ObjEle.InvokeMember("Click")
                PrintC("o push Next button", True)
            Else
                'reserve mode
                ObjDoc.Forms(0).InvokeMember("submit")
                PrintC("o push Next button For reserve", True)
            End If
            '待機
        End If
End1:
        Html = Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOut)
        ObjDoc = ObjIE.Document
        ' Both the wrong-credentials text and the unanswered-survey text end the order, since
        ' neither page can be completed automatically.
        If InStr(1, Html, "入力に誤りがある") Then
            Cause = "ユーザIDまたは、パスワードが間違っています。"
            PrintC("x Failure wrong id Or password", True)
            Return False
        End If
        If InStr(1, Html, "未回答の項目があります") Then
            Cause = "アンケートなど未回答の項目があります。" & vbCrLf & "　・エアコンなど、アンケート回答必須の商品は自動注文出来ません。"
            PrintC("x Failure wrong id Or password", True)
            Return False
        End If
        Html = Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOut)
        ObjDoc = ObjIE.Document
        ' PayID(0) of なし or デフォルト keeps the current payment. A missing show_payment_way_page
        ' control is only logged, and the order continues.
        If PayID(0) <> "なし" AndAlso PayID(0) <> "デフォルト" Then
            ObjEle = MyIE.GetElementByID(ObjDoc, "show_payment_way_page")
            If ObjEle Is Nothing Then
                PrintC("x Not found payment button", True)
            Else
                ObjEle.InvokeMember("Click")
                PrintC("o push payment use", True)
                '各決済選択任意
                Html = Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOut)
                WaitTime(500)
                ObjDoc = ObjIE.Document

                Dim Attr As String
                Dim AttrCount As Integer
                ObjEle = Nothing
                ' PayID entries are tried in order, and the first whose element appears within 15
                ' seconds is clicked. Each failed entry costs the full 15 seconds. なし ends the
                ' search. If nothing matches, the current payment stays and the confirm loop still
                ' runs.
                For AttrCount = 0 To UBound(PayID)
                    Attr = PayID(AttrCount)
                    Select Case Attr
                        Case "なし"
                            AttrCount = UBound(PayID) + 1
                            Exit For
                        Case "クレジットカード決済"
                            ObjEle = MyIE.GetElementByAttributesWait(ObjDoc, "name,selectPayment,data-target,[#]accordionCollapse01-1", 15000)
                        Case "銀行振込"
                            ObjEle = MyIE.GetElementByAttributesWait(ObjDoc, "name,selectPayment,data-target,[#]accordionCollapse01-9", 15000)
                        Case "代金引替"
                            ObjEle = MyIE.GetElementByAttributesWait(ObjDoc, "name,selectPayment,data-target,[#]accordionCollapse01-2", 15000)
                        Case "セブンイレブン"
                            ObjEle = MyIE.GetElementByAttributesWait(ObjDoc, "name,selectPayment,data-target,[#]accordionCollapse01-13", 15000)
                        Case "コンビニ払い"
                            ObjEle = MyIE.GetElementByAttributesWait(ObjDoc, "name,selectPayment,data-target,[#]accordionCollapse01-14", 15000)
                    End Select
                    If ObjEle Is Nothing = False Then
                        PrintC("o Set payment " & Trim(AttrCount), True)
                        ObjEle.InvokeMember("Click")
                        WaitTime(500)
                        Html = Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOut)
                        Exit For
                    End If
                Next
                '
                StartTime2 = Environment.TickCount
                ' Presses the confirm button again while the URL still contains "change". The loop
                ' ends when the URL changes, the button is gone, or TimeOut passes.
                Do
                    ' A missing confirmBtn fails the order on any pass, including a later pass
                    ' after an earlier click did not leave the change page.
                    ObjEle = MyIE.GetElementByID(ObjDoc, "confirmBtn")
                    If ObjEle Is Nothing Then
                        Cause = """次へ""ボタンが見つかりません。"
                        PrintC("x Failure Not found change button", True)
                        Return False
                    End If
                    ObjEle.InvokeMember("Click")
                    PrintC("o push change button", True)
                    Html = Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOut)
                    '
                    If InStr(1, ObjIE.Url.ToString, "change") = False Then
                        ' Leaving a URL that contains change means the payment change was
                        ' accepted, so the loop can stop pressing the button.
                        Exit Do
                    End If
                    WaitTime(500)
                    ObjDoc = ObjIE.Document
                Loop While TimeOut >= Environment.TickCount - StartTime2
            End If
        End If
batch1:
        Html = Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOut)
        ObjDoc = ObjIE.Document
        Call AutoOrder_Rakuten_Sub_UnCheckMailMagazine(ObjDoc)
batch2:
        Html = Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOut)
        ObjDoc = ObjIE.Document
        ' The button with id order_confirm is polled for every 100 ms up to TimeOut. It is the
        ' only confirm button this flow accepts.
        StartTime2 = Environment.TickCount
        Do
            ObjEle = MyIE.GetElementByID(ObjDoc, "order_confirm")
            If ObjEle Is Nothing = False Then
                Exit Do
            End If
            MyCom.WaitTime(100)
        Loop While TimeOut >= Environment.TickCount - StartTime2
        If ObjEle Is Nothing Then
            Cause = """注文を確定する""ボタンが見つかりません。"
            PrintC("x Failure Not found commit order button", True)
            If IsDbg = True OrElse FlgTst = True Then
                Return False
            End If
            CartClear_Rakuten(ObjIE, TimeOut)
            Return False
        End If
        If IsDbg = False AndAlso FlgTst = False Then
            ObjEle.InvokeMember("Click")
            PrintC("o push commit order button", True)
            '最後の情報の受取完了ボタン
            Html = Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOut)
            If IsDbg = True Then
                MyFil.WriteText(AppPath & "\Xml\楽天ビック 注文確定画面.txt", Html)
            End If
            ' Here there is no FlgMode2 exception. With OptRakutenExt on, a missing completion
            ' text counts as success for this store.
            If InStr(1, Html, "注文番号：") = False AndAlso
               InStr(1, Html, "注文内容がショップに送信されました") = False AndAlso
               InStr(1, Html, "お客様の注文番号は") = False AndAlso
               InStr(1, Html, "ありがとうございました") = False Then
                If OptRakutenExt = True Then
                    PrintC("x Failure unknown Error but Continue", True)
                Else
                    Cause = "最後に何らかの理由で注文に失敗しました。" & vbCrLf & "　・クレジットカードの不備(期限切れ/番号違い)。" & vbCrLf & "　・競り負け。" & vbCrLf & " などの理由が考えられます。"
                    PrintC("x Failure unknown Error", True)
                    CartClear_Rakuten(ObjIE, TimeOut)
                    Return False
                End If
            End If
        End If
        Html = Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOut)
        AutoOrder_RakutenBic = True
        PrintC("o Success auto order", True)
        Exit Function
L7:
        PrintC("x Failure Error trap", True)
        Cause = "トラップエラー"
        AutoOrder_RakutenBic = False
    End Function

    ''' <summary>
    ''' Checks the first preferred payment method that exists on the current page, in two phases.
    ''' First it waits up to TimeOut for any known payment element, which shows the payment section
    ''' is ready. Then it walks Payment in order and checks the first method whose element exists.
    ''' All parameters are ByRef, but only Cause is written.
    ''' </summary>
    Public Function AutoOrder_Rakuten_Sub_SelectPayment(ByRef ObjIE As WebBrowser, ByRef Payment As String(), ByRef Cause As String, ByRef TimeOut As Integer) As Boolean
        Dim ObjDoc As HtmlDocument
        Dim ObjEle As HtmlElement = Nothing

        ObjDoc = ObjIE.Document

        '予め全支払方式を選択しておかないとだめな場合がある...
        Dim StartTime As Integer
        Dim Attr As String
        Dim AttrCount As Integer
        ' Each 100 ms pass tries the probes in a fixed order, and the first one present ends the
        ' wait. If none appears within TimeOut the loop still ends, and selection goes ahead
        ' against the page as it stands.
        StartTime = Environment.TickCount
        Do
            ObjEle = MyIE.GetElementByID(ObjDoc, "payment0")
            If ObjEle IsNot Nothing Then
                Exit Do
            End If
            ObjEle = MyIE.GetElementByID(ObjDoc, "payment10000")
            If ObjEle IsNot Nothing Then
                Exit Do
            End If
            ObjEle = MyIE.GetElementByID(ObjDoc, "payment_card_0")
            If ObjEle IsNot Nothing Then
                Exit Do
            End If
            ObjEle = MyIE.GetElementByID(ObjDoc, "payment_card_138271310")
            If ObjEle IsNot Nothing Then
                Exit Do
            End If
            ObjEle = MyIE.GetElementByID(ObjDoc, "payment_card_138271313")
            If ObjEle IsNot Nothing Then
                Exit Do
            End If
            ObjEle = MyIE.GetElementByID(ObjDoc, "payment_card_44929361")
            If ObjEle IsNot Nothing Then
                Exit Do
            End If
            ObjEle = MyIE.GetElementByID(ObjDoc, "payment_card_136345435") '2024/3/25 確認
            If ObjEle IsNot Nothing Then
                Exit Do
            End If
            ObjEle = MyIE.GetElementByNameID(ObjDoc, "payment", "payment_card_44929361")
            If ObjEle IsNot Nothing Then
                Exit Do
            End If
            ObjEle = MyIE.GetElementByID(ObjDoc, "payment30200") '新デザイン30000 30200はyahooウォレット 201^Pay 只のない 銀行振込
            If ObjEle IsNot Nothing Then
                Exit Do
            End If
            ObjEle = MyIE.GetElementByID(ObjDoc, "payment1") '銀行振込
            If ObjEle IsNot Nothing Then
                Exit Do
            End If
            ObjEle = MyIE.GetElementByID(ObjDoc, "payment30101") '新デザイン 代引
            If ObjEle IsNot Nothing Then
                Exit Do
            End If
            ObjEle = MyIE.GetElementByID(ObjDoc, "payment2") '代引 7785.txt
            If ObjEle IsNot Nothing Then
                Exit Do
            End If
            ObjEle = MyIE.GetElementByID(ObjDoc, "payment4") '代引 7773.txt
            If ObjEle IsNot Nothing Then
                Exit Do
            End If
            ObjEle = MyIE.GetElementByID(ObjDoc, "payment3")
            If ObjEle IsNot Nothing Then
                Exit Do
            End If
            ObjEle = MyIE.GetElementByID(ObjDoc, "payment20000") '代引き
            If ObjEle IsNot Nothing Then
                Exit Do
            End If
            ObjEle = MyIE.GetElementByID(ObjDoc, "payment10") '代引き?
            If ObjEle IsNot Nothing Then
                Exit Do
            End If
            ObjEle = MyIE.GetElementByID(ObjDoc, "payment50001") '商品券1 新デザイン30000
            If ObjEle IsNot Nothing Then
                Exit Do
            End If
            ObjEle = MyIE.GetElementByID(ObjDoc, "payment50011") '共通ポイント
            If ObjEle IsNot Nothing Then
                Exit Do
            End If
            ObjEle = MyIE.GetElementByID(ObjDoc, "payment50021") 'T-ポイント
            If ObjEle IsNot Nothing Then
                Exit Do
            End If
            ObjEle = MyIE.GetElementByID(ObjDoc, "payment30400") '楽天バンク
            If ObjEle IsNot Nothing Then
                Exit Do
            End If
            ObjEle = MyIE.GetElementByID(ObjDoc, "payment19") '楽天バンク
            If ObjEle IsNot Nothing Then
                Exit Do
            End If
            ObjEle = MyIE.GetElementByID(ObjDoc, "payment90001") 'au 30200だた...
            If ObjEle IsNot Nothing Then
                Exit Do
            End If
            ObjEle = MyIE.GetElementByID(ObjDoc, "payment_credit") 'クレジットカード
            If ObjEle IsNot Nothing Then
                Exit Do
            End If
            ObjEle = MyIE.GetElementByID(ObjDoc, "payment_cod") '代引き
            If ObjEle IsNot Nothing Then
                Exit Do
            End If
            ObjEle = MyIE.GetElementByID(ObjDoc, "payment_store") '店舗受取
            If ObjEle IsNot Nothing Then
                Exit Do
            End If
            ObjEle = MyIE.GetElementByAttributes(ObjDoc, "id,card_payment_parent_*") '新デザイン
            If ObjEle IsNot Nothing Then
                Exit Do
            End If
            ObjEle = MyIE.GetElementByAttributes(ObjDoc, "data-payment-name,銀行振込") '2024/04/06
            If ObjEle IsNot Nothing Then
                Exit Do
            End If
            ObjEle = MyIE.GetElementByAttributes(ObjDoc, "data-payment-name,代金引換") '2024/04/06
            If ObjEle IsNot Nothing Then
                Exit Do
            End If
            '
            MyCom.WaitTime(100)
        Loop While TimeOut >= Environment.TickCount - StartTime
        ' A one-second pause lets the payment section settle before the method elements are looked
        ' up.
        Call MyCom.WaitTime(1000)
        ' Each preference is tried in turn. Credit card tries several ids, then an element named
        ' payment whose id matches payment_card_*, and finally a card_payment_parent_* id. Bank
        ' transfer and cash on delivery fall back to a data-payment-name match. The first element
        ' found is checked and the loop stops.
        For AttrCount = 0 To UBound(Payment)
            Attr = Payment(AttrCount)
            Select Case Attr
                ' なし marks the end of the preference list. The counter is moved past the end so
                ' the check below reports that no wanted method was found.
                Case "なし"
                    AttrCount = UBound(Payment) + 1
                    Exit For
                Case "クレジットカード決済"
                    ObjEle = MyIE.GetElementByID(ObjDoc, "payment0")
                    If ObjEle Is Nothing Then
                        ObjEle = MyIE.GetElementByID(ObjDoc, "payment10000")
                    End If
                    If ObjEle Is Nothing Then
                        ObjEle = MyIE.GetElementByID(ObjDoc, "payment_credit")
                    End If
                    If ObjEle Is Nothing Then
                        ObjEle = MyIE.GetElementByID(ObjDoc, "payment_card_0")
                    End If
                    If ObjEle Is Nothing Then
                        ObjEle = MyIE.GetElementByID(ObjDoc, "payment_card_138271310")
                    End If
                    If ObjEle Is Nothing Then
                        ObjEle = MyIE.GetElementByID(ObjDoc, "payment_card_138271313")
                    End If
                    If ObjEle Is Nothing Then
                        ObjEle = MyIE.GetElementByID(ObjDoc, "payment_card_44929361")
                    End If
                    If ObjEle Is Nothing Then
                        ObjEle = MyIE.GetElementByID(ObjDoc, "payment_card_136345435") '2024/3/25 確認
                    End If
                    If ObjEle Is Nothing Then
                        ObjEle = MyIE.GetElementByNameID(ObjDoc, "payment", "payment_card_*")
                    End If
                    If ObjEle Is Nothing = False Then
                        Exit Select
                    End If
                    ObjEle = MyIE.GetElementByAttributes(ObjDoc, "id,card_payment_parent_*") '新デザイン
                Case "銀行振込"
                    ObjEle = MyIE.GetElementByID(ObjDoc, "payment30200") '新デザイン30000
                    If ObjEle Is Nothing Then
                        ObjEle = MyIE.GetElementByID(ObjDoc, "payment1")
                    End If
                    If ObjEle Is Nothing Then
                        ObjEle = MyIE.GetElementByID(ObjDoc, "payment10")
                    End If
                    If ObjEle Is Nothing = False Then
                        Exit Select
                    End If
                    ObjEle = MyIE.GetElementByAttributes(ObjDoc, "data-payment-name,銀行振込") '2024/04/06
                Case "代金引替"
                    ObjEle = MyIE.GetElementByID(ObjDoc, "payment4")
                    If ObjEle Is Nothing Then
                        ObjEle = MyIE.GetElementByID(ObjDoc, "payment_cod")
                    End If
                    If ObjEle Is Nothing Then
                        ObjEle = MyIE.GetElementByID(ObjDoc, "payment3")
                    End If
                    If ObjEle Is Nothing Then
                        ObjEle = MyIE.GetElementByID(ObjDoc, "payment20000")
                    End If
                    If ObjEle Is Nothing = False Then
                        Exit Select
                    End If
                    ObjEle = MyIE.GetElementByAttributes(ObjDoc, "data-payment-name,代金引換") '2024/04/06
                Case "楽天バンク"
                    ObjEle = MyIE.GetElementByID(ObjDoc, "payment19")
                    If ObjEle Is Nothing Then
                        ObjEle = MyIE.GetElementByID(ObjDoc, "payment30400")
                    End If
            End Select
            If ObjEle Is Nothing = False Then
                PrintC("o Set payment " & Trim(AttrCount), True)
                ObjEle.SetAttribute("Checked", "True")
                Call Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOut)
                Exit For
            End If
        Next
        ' AttrCount equals UBound + 1 both after the なし case and after a For loop that ran through
        ' every entry without Exit For. With four entries (UBound 3) that value is 4, and either
        ' way the result is False with Cause set.
        If AttrCount = UBound(Payment) + 1 Then
            Cause = "希望の支払い方法が見つかりませんでした。" & vbCrLf & "　・希望の支払い方法に商品が対応していない。" & vbCrLf & "　・楽天ブックスで銀行振込や楽天バンクしか指定していない。" & vbCrLf & "　・クレジットカードの期限が切れている。" & vbCrLf & "　・競り負けで予期しないページが表示されている。" & vbCrLf & " などの理由が考えられます。"
            PrintC("x Failure no match payment method", True)
            AutoOrder_Rakuten_Sub_SelectPayment = False
        Else
            AutoOrder_Rakuten_Sub_SelectPayment = True
        End If
    End Function

    ''' <summary>
    ''' Clicks each opt-out control present on the page and unchecks the books favorite box;
    ''' controls that are absent are skipped. The controls are the clear-all buttons for mail
    ''' magazines and shop bookmarks, a check-all-off element and a Bic clear button. The short wait
    ''' at the end gives the clicks time to apply before the caller reads the page again.
    ''' </summary>
    Public Sub AutoOrder_Rakuten_Sub_UnCheckMailMagazine(ByRef ObjDoc As HtmlDocument)
        Dim ObjEle As HtmlElement
        ObjEle = MyIE.GetElementByID(ObjDoc, "clearMailMagazine")
        If ObjEle Is Nothing = False Then
            PrintC("o Clear All Mail Magazin", True)
            ObjEle.InvokeMember("Click")
        End If
        ObjEle = MyIE.GetElementByID(ObjDoc, "clearShopBookMark")
        If ObjEle Is Nothing = False Then
            PrintC("o Clear All Shop BookMark", True)
            ObjEle.InvokeMember("Click")
        End If
        ObjEle = MyIE.GetElementByClass(ObjDoc, "check-all_off")
        If ObjEle Is Nothing = False Then
            PrintC("o Clear All Mail Magazine Off", True)
            ObjEle.InvokeMember("Click")
        End If
        ObjEle = MyIE.GetElementByID(ObjDoc, "clear_v_new_bookmark_check_button")
        If ObjEle Is Nothing = False Then
            PrintC("o Clear All Rakuten Bic Check Box", True)
            ObjEle.InvokeMember("Click")
        End If
        Dim ObjEleInput As HtmlElement
        ObjEleInput = MyIE.GetElementByID(ObjDoc, "bookmark_check") '楽天ブックスのお気に入りトグルボタン
        If ObjEleInput Is Nothing = False Then
            PrintC("o Clear Rakuten Books Favorite", True)
            ObjEleInput.SetAttribute("Checked", "")
        End If
        ' The 100 ms pause lets the clicks above update the page before the caller moves on to the
        ' confirm button.
        WaitTime(100)
    End Sub

    ''' <summary>
    ''' Reads the options chosen on the product page in the main window's browser and encodes them
    ''' as CR LF separated lines, which AutoOrder_Rakuten reads back as Choice. Checkboxes give 2 or
    ''' 1 for checked or unchecked, and selects give selectedIndex + 1; each is followed by its
    ''' position in parentheses. The first checked inventory_id radio adds its value followed by
    ''' (ラジオボタン).
    ''' </summary>
    Public Function AutoOrder_Rakuten_GetNowOption() As String
        Dim ObjDoc As HtmlDocument
        Dim ObjCol As HtmlElementCollection
        Dim ObjEle As HtmlElement
        Dim StrArr() As String = Nothing
        Dim StrChoice As String
        Dim ObjCount As Integer
        ObjDoc = FormMain.WebMain.Document
        ' No page in the browser (Mono's has no engine) reads as no option set, as an empty page would.
        If ObjDoc Is Nothing Then Return "未設定"
        ObjCol = ObjDoc.All.GetElementsByName("choice")

        ' ObjCount counts choice elements of both kinds, so it is the position passed to
        ' GetElementByName. A select at position 1 with its third option chosen produces 3(1).
        For Each ObjEleSingle As Object In ObjCol
            If ObjEleSingle.GetAttribute("Type") = "checkbox" Then
                Call AddStr(StrArr, If(CBool(ObjEleSingle.GetAttribute("Checked")), "2", "1") & "(" & ObjCount & ")")
                ObjCount = ObjCount + 1
            Else
                ObjEle = MyIE.GetElementByName(ObjDoc, "choice", ObjCount)
                If ObjEle Is Nothing = False Then
                    Call AddStr(StrArr, CInt(ObjEle.GetAttribute("selectedIndex")) + 1 & "(" & ObjCount & ")")
                    ObjCount = ObjCount + 1
                End If
            End If
        Next
        ' Only the first checked radio is recorded, because AutoOrder_Rakuten sets a single
        ' inventory_id value.
        ObjCol = ObjDoc.All.GetElementsByName("inventory_id")
        For Each ObjEleSingle As Object In ObjCol
            If ObjEleSingle Is Nothing = False Then
                If CBool(ObjEleSingle.GetAttribute("Checked")) Then
                    Call AddStr(StrArr, ObjEleSingle.GetAttribute("Value") & "(ラジオボタン)")
                    Exit For
                End If
            End If
        Next

        StrChoice = Join(StrArr, vbCrLf)
        ' An empty or Nothing result becomes 未設定, the same value returned when the browser has no
        ' document.
        AutoOrder_Rakuten_GetNowOption = If(StrChoice = "" OrElse (StrChoice Is Nothing = True), "未設定", StrChoice)
    End Function

    ''' <summary>
    ''' Orders from an Amazon product page by one of three routes, chosen by which button appears. A
    ''' one-click button orders directly, a buy-now button sets FlgMode2, and add-to-cart sets
    ''' FlgMode3; the cart route then passes through address, gift and delivery option pages. Quant
    ''' sets the quantity list when one is present.
    ''' </summary>
    Public Function AutoOrder_Amazon(Url As String, Quant As Integer, ByRef Cause As String, FlgTst As Boolean) As Boolean
        Dim ObjIE As WebBrowser
        Dim ObjDoc As HtmlDocument
        Dim ObjEle As HtmlElement = Nothing
        Dim ObjEleSelect As HtmlElement
        Dim Url2 As String
        Dim StartTime As Integer
        Dim TimeOut As Integer
        Dim Html As String

        Dim UserID As String
        Dim UserPW As String

        If FlgTst = False Then
            UserID = OptAmazonEMail
            UserPW = OptAmazonPW
            TimeOut = OptAmazonTimeOut
            ObjIE = FormDebug.WebOrder
        Else
            UserID = FormOption.TextAmazonEMail.Text
            UserPW = FormOption.TextAmazonPW.Text
            TimeOut = Adjust_Timeout(Site.CONTROL_INDEX.AMAZON)
            ObjIE = FormOption.WebTest
        End If


        Cause = ""
        ' The floor here is 10000 ms, lower than the 15000 used by the other flows.
        TimeOut = Math.Max(TimeOut, 10000)
        ObjDoc = ObjIE.Document
        '
        If IsDbg = True Then
            Spread_Window(FlgTst)
        End If
        If IsDbg = False Then
            On Error GoTo L0
        End If
        '
        ObjIE.Navigate(Url, "", Nothing, "Referer: https://www.orderdesk.example" + vbCrLf)
        ' The null-conditional stops a browser with no URL yet from throwing, in which case Url2
        ' is Nothing.
        Url2 = ObjIE.Url?.ToString
        ' With IsExt the wait returns no HTML, so Html stays empty until the poll below reads the
        ' page body directly.
        If IsExt = True Then
            Html = OrderWaitShiftRapid(ObjIE, Url2, TimeOut)
        Else
            Html = OrderWaitShift(ObjIE, Url2, TimeOut)
        End If
        ObjDoc = ObjIE.Document
        If IsDbg = True Then
            MyFil.WriteText(AppPath & "\Xml\AmazonCoJp 商品ページ.txt", Html)
        End If

        StartTime = Environment.TickCount

        ' Polls every 50 ms until the page body passes Site.Amazon_CheckSeller and at least one of
        ' the five known buttons exists, or until TimeOut passes. Html keeps the last body read,
        ' and the seller check after the loop reuses it.
        Do
            ObjDoc = ObjIE.Document
            If ObjDoc Is Nothing = False Then
                If ObjDoc.Body Is Nothing = False Then
                    Html = ObjDoc.Body.InnerHtml
                    If Site.Amazon_CheckSeller(Html) = True Then
                        If MyIE.GetElementByID(ObjDoc, "one-click-button") Is Nothing = False OrElse
                           MyIE.GetElementByID(ObjDoc, "oneClickBuyButton") Is Nothing = False OrElse
                           MyIE.GetElementByName(ObjDoc, "submit.one-click-order.x", 0) Is Nothing = False OrElse
                           MyIE.GetElementByID(ObjDoc, "buy-now-button") Is Nothing = False OrElse
                           MyIE.GetElementByID(ObjDoc, "add-to-cart-button") Is Nothing = False Then
                            Exit Do
                        End If
                    End If
                End If
            End If
            If StartTime + TimeOut <= Environment.TickCount Then
                Exit Do
            End If
            WaitTime(50)
        Loop
        '販売元を取得する
        If Site.Amazon_CheckSeller(Html) = False Then
            ' A failed seller check after the wait ends the order, so items that do not pass
            ' Site.Amazon_CheckSeller are never ordered.
            Cause = "マーケットプレイスの商品でした。"
            PrintC("x Failure it's market place's item", True)
            Return False
        End If
        '待機
        StartTime = Environment.TickCount

        Dim FlgMode2 As Boolean
        Dim FlgMode3 As Boolean
        ' Button preference puts the three one-click forms first, then buy-now, then add-to-cart.
        ' The flags record which route the rest of the function takes.
        Do
            ObjEle = MyIE.GetElementByID(ObjDoc, "one-click-button")
            If ObjEle Is Nothing = False Then
                Exit Do
            End If
            ObjEle = MyIE.GetElementByID(ObjDoc, "oneClickBuyButton")
            If ObjEle Is Nothing = False Then
                Exit Do
            End If
            ObjEle = MyIE.GetElementByName(ObjDoc, "submit.one-click-order.x", 0)
            If ObjEle Is Nothing = False Then
                Exit Do
            End If
            ObjEle = MyIE.GetElementByID(ObjDoc, "buy-now-button")
            If ObjEle Is Nothing = False Then
                FlgMode2 = True
                Exit Do
            End If
            ObjEle = MyIE.GetElementByID(ObjDoc, "add-to-cart-button")
            If ObjEle Is Nothing = False Then
                FlgMode3 = True
                Exit Do
            End If
            If TimeOut < Environment.TickCount - StartTime Then
                Cause = "ボタンが見つかりません。"
                PrintC("x Failure not found button", True)
                Return False
            End If
            WaitTime(50)
        Loop
        If ObjEle Is Nothing Then
            Cause = "1クリックボタン(今すぐ注文ボタン)がありません。"
            PrintC("x Failure there is no 1-click button", True)
            Return False
        End If
        ' The quantity list is set both by index and by value. The index is Quant - 1 bounded by
        ' the option range, and the value is capped at the number of child elements; Quant 2 gives
        ' index 1 and value 2.
        ObjEleSelect = MyIE.GetElementByID(ObjDoc, "quantity")
        If ObjEleSelect Is Nothing = False Then
            Dim objEleLen As String
            objEleLen = ObjEleSelect.GetAttribute("Length") '.options.length
            If IsNumeric(objEleLen) = True Then
                ObjEleSelect.SetAttribute("selectedIndex", Trim(Get_InScope(Quant - 1, 0, CInt(objEleLen) - 1)))
                ObjEleSelect.SetAttribute("Value", Trim(Math.Min(Quant, ObjEleSelect.All.Count)))
                PrintC("o Quant to Dropdown", True)
            End If
        End If

        '次へボタン
        If (IsDbg = False AndAlso FlgTst = False) Or FlgMode2 Or FlgMode3 Then
            ' The condition above combines Booleans with a non-short-circuit Or. A one-click
            ' button is clicked only in a real run, because that click places the order. Buy-now
            ' and add-to-cart are clicked in every mode, since the later place-order button is
            ' what the debug and test guards hold back.
            Url2 = ObjIE.Url.ToString
            ObjEle.InvokeMember("Click")
            WaitTime(100)
            PrintC("o push order confirm button", True)
            Html = OrderWaitShift(ObjIE, Url2, TimeOut)
            If IsDbg = True Then
                MyFil.WriteText(AppPath & "\Xml\AmazonCoJp.txt", Html)
            End If
            ' SiteLogin_Amazon returns at once unless the browser is on a sign-in page, and its
            ' result is not checked. A failed login shows up in the button searches that follow.
            SiteLogin_Amazon(ObjIE, Cause, UserID, UserPW, TimeOut)
            ' Html is the page captured before the sign-in step. The duplicate-order warning is
            ' answered with its forcePlaceOrder button, which is polled for up to TimeOut.
            If InStr(1, Html, "注文が重複しています") Then
                StartTime = Environment.TickCount
                Do
                    ObjDoc = ObjIE.Document
                    ObjEle = MyIE.GetElementByName(ObjDoc, "forcePlaceOrder", 0)
                    If ObjEle Is Nothing = False Then
                        Exit Do
                    End If
                    If TimeOut < Environment.TickCount - StartTime Then
                        Cause = "重複注文ボタンが見つかりません。"
                        PrintC("x Failure not found Overlap button", True)
                        Return False
                    End If
                    WaitTime(100)
                Loop
                If ObjEle Is Nothing Then
                    Cause = "重複注文ボタンが見つかりません。"
                    PrintC("x Failure there is Overlap button", True)
                    Return False
                End If
                Url2 = ObjIE.Url.ToString
                ObjEle.InvokeMember("Click")
                WaitTime(1000)
                PrintC("o push order overlap button", True)
            End If
            ' On the buy-now route the placeYourOrder1 button must exist in every mode, but it is
            ' clicked only in a real run.
            If FlgMode2 = True Then
                ObjDoc = ObjIE.Document
                ObjEle = MyIE.GetElementByName(ObjDoc, "placeYourOrder1", 0)
                If ObjEle Is Nothing Then
                    Cause = "注文確定ボタンが見つかりません。"
                    PrintC("x Failure not found order confirm button", True)
                    Return False
                End If
                If IsDbg = False AndAlso FlgTst = False Then
                    Url2 = ObjIE.Url.ToString
                    ObjEle.InvokeMember("Click")
                    WaitTime(1000)
                    PrintC("o push order confirm", True)
                End If
            End If
            If FlgMode3 = True Then
                If IsDbg = True Then
                    MyFil.WriteText(AppPath & "\Xml\AmazonCoJpOrderCartIn.txt", Html)
                End If
                ' The cart-in counts as successful only when the added text is present and the
                ' empty-cart text is absent.
                If InStr(1, Html, "追加されました") = False OrElse
                   InStr(1, Html, "カートは空です") Then
                    Cause = "上手くカートに入りませんでした。"
                    PrintC("x Failure can't cart in", True)
                    Return False
                End If
                ObjDoc = ObjIE.Document
                ObjEle = MyIE.GetElementByID(ObjDoc, "hlb-ptc-btn-native")
                If ObjEle Is Nothing Then
                    Cause = "レジに進むボタンが見つかりません。"
                    PrintC("x Failure not found order confirm button", True)
                    Return False
                End If
                Url2 = ObjIE.Url.ToString
                ObjEle.InvokeMember("Click")
                Html = OrderWaitShift(ObjIE, Url2, TimeOut)
                SiteLogin_Amazon(ObjIE, Cause, UserID, UserPW, TimeOut)
                '新デザインお届け先選択
                Html = Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOut)
                ObjDoc = ObjIE.Document
                ' An address selection page is passed by clicking the element whose data-action is
                ' page-spinner-show, waited for up to 15 seconds.
                If InStr(1, Html, "住所の選択") <> 0 Then
                    ObjEle = MyIE.GetElementByAttributeWait(ObjDoc, "data-action", "page-spinner-show", 15000)
                    If ObjEle Is Nothing Then
                        Cause = "お届け先住所の選択画面から移行できません。"
                        PrintC("x Failure can't quit Destination page", True)
                        Return False
                    End If
                    Url2 = ObjIE.Url.ToString
                    ObjEle.InvokeMember("Click")
                    Html = OrderWaitShift(ObjIE, Url2, TimeOut)
                End If
                'ギフト包装選択
                If InStr(1, Html, "ギフト包装を選択") <> 0 Then
                    ' Gift wrapping and delivery option pages are each passed by the first
                    ' submit-type element, waited for up to 15 seconds.
                    ObjDoc = ObjIE.Document
                    ObjEle = MyIE.GetElementByAttributeWait(ObjDoc, "type", "submit", 15000)
                    If ObjEle Is Nothing Then
                        Cause = "ギフト包装選択画面から移行できません。"
                        PrintC("x Failure can't quit Gift Wrap page", True)
                        Return False
                    End If
                    Url2 = ObjIE.Url.ToString
                    ObjEle.InvokeMember("Click")
                    Html = OrderWaitShift(ObjIE, Url2, TimeOut)
                End If
                '新デザインオプション選択
                If InStr(1, Html, "配送オプションを選んで") <> 0 Then
                    ObjDoc = ObjIE.Document
                    ObjEle = MyIE.GetElementByAttributeWait(ObjDoc, "type", "submit", 15000)
                    If ObjEle Is Nothing Then
                        Cause = "発送オプションと配送オプション画面から移行できません。"
                        PrintC("x Failure can't quit Option page", True)
                        Return False
                    End If
                    Url2 = ObjIE.Url.ToString
                    ObjEle.InvokeMember("Click")
                    Html = OrderWaitShift(ObjIE, Url2, TimeOut)
                End If
                '
                If IsDbg = True Then
                    MyFil.WriteText(AppPath & "\Xml\AmazonCoJpOrder.txt", Html)
                End If
                ObjDoc = ObjIE.Document
                ObjEle = MyIE.GetElementByName(ObjDoc, "placeYourOrder1", 0)
                If ObjEle Is Nothing Then
                    Cause = "注文確定ボタンが見つかりません。"
                    PrintC("x Failure not found order confirm button", True)
                    Return False
                End If
                If IsDbg = False AndAlso FlgTst = False Then
                    Url2 = ObjIE.Url.ToString
                    ObjEle.InvokeMember("Click")
                    WaitTime(1000)
                    PrintC("o push order confirm", True)
                End If
            End If
            '
            If IsDbg = False And FlgTst = False And FlgMode3 = False Then
                ' The completion check runs only for real one-click and buy-now orders. The cart
                ' route reports success right after the place-order click, without reading the
                ' result.
                WaitTime(500)
                Html = Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOut)
                WaitTime(1500)
                If IsDbg = True Then
                    MyFil.WriteText(AppPath & "\Xml\AmazonCoJpOrderConfirm.txt", Html)
                End If
                ' Any of three completion texts counts as success. With OptAmazonExt on, their
                ' absence is logged and still counts as success.
                If InStr(1, Html, "注文が確定しました") = False AndAlso
                   InStr(1, Html, "注文を承りました") = False AndAlso
                   InStr(1, Html, "ありがとうございま") = False Then
                    If OptAmazonExt = True Then
                        PrintC("x Failure unknown Error but Continue", True)
                    Else
                        Cause = "最後に何らかの理由で注文に失敗しました。"
                        PrintC("x Failure unknown error", True)
                        Return False
                    End If
                End If
            End If
        End If
        PrintC("o Success auto order", True)
        Return True
L0:
        PrintC("x Failure error trap", True)
        Cause = "トラップエラー"
        Return False
    End Function

    ''' <summary>
    ''' Fills the login form fields named login and password, clicks the input whose value is ログイン,
    ''' and waits for the page to change. A missing field or button returns False with Cause set. If
    ''' the browser is not on a login URL after the first wait, the function exits with the default
    ''' False and leaves Cause as it was, which PreLogin_Omni7 counts as success because it checks
    ''' only Cause.
    ''' </summary>
    Public Function SiteLogin_SevenNetShopping(ByRef ObjIE As WebBrowser, ByRef Cause As String, UserID As String, UserPW As String, TimeOut As Integer) As Boolean
        Dim Html As String
        Dim ObjDoc As HtmlDocument
        Dim ObjEle As HtmlElement
        Dim ObjEleInput As HtmlElement
        Dim StartTime As Integer

        Html = Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOut)
        ObjDoc = ObjIE.Document
        ' The URL is checked after waiting, so a redirect that finished during the wait is seen
        ' here.
        If Not ObjIE.Url.ToString Like "*/login/*" Then
            Exit Function
        End If
        ObjEleInput = MyIE.GetElementByNameWait(ObjDoc, "login", 0, TimeOut)
        If ObjEleInput Is Nothing Then
            Cause = "ユーザーID入力ボックスが見つかりません。"
            PrintC("x Failure not found user id input box", True)
            Return False
        End If
        ObjEleInput.SetAttribute("Value", UserID)
        PrintC("o input user id", True)
        ObjEleInput = MyIE.GetElementByNameWait(ObjDoc, "password", 0, TimeOut)
        If ObjEleInput Is Nothing Then
            Cause = "パスワード入力ボックスが見つかりません。"
            PrintC("x Failure not found password input box", True)
            Return False
        End If
        ObjEleInput.SetAttribute("Value", UserPW)
        PrintC("o input password", True)
        StartTime = Environment.TickCount
        ' The login button is matched by its value text and waited for up to TimeOut.
        ObjEle = MyIE.GetInputElementByValWait(ObjDoc, "ログイン", TimeOut)
        If ObjEle Is Nothing = True Then
            Cause = "ログインボタンが見つかりません。"
            PrintC("x Failure not found login button", True)
            Return False
        End If
        Dim Url2 As String
        Url2 = ObjIE.Url.ToString
        ObjEle.InvokeMember("Click")
        PrintC("o push login button", True)
        Call OrderWaitShift(ObjIE, Url2, TimeOut)
        SiteLogin_SevenNetShopping = True
    End Function

    ''' <summary>
    ''' Signs in on a page whose URL contains /signin. Unless the account-switch text is present,
    ''' the e-mail is entered and the first form submitted; the password page is then filled,
    ''' rememberMe clicked if present, and signInSubmit clicked. When the browser is not on a
    ''' sign-in page it returns the default False and leaves Cause untouched.
    ''' </summary>
    Public Function SiteLogin_Amazon(ByRef ObjIE As WebBrowser, ByRef Cause As String, UserID As String, UserPW As String, TimeOut As Integer) As Boolean
        Dim Html As String
        Dim ObjDoc As HtmlDocument
        Dim ObjEle As HtmlElement
        Dim ObjEleInput As HtmlElement
        Dim ObjEleInput2 As HtmlElement
        Dim ReturnUrl As String

        Html = Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOut)
        ObjDoc = ObjIE.Document
        If Not ObjIE.Url.ToString Like "*/signin*" Then
            Exit Function
        End If
        ' When the page offers account switching, the e-mail step is skipped and only the password
        ' is entered.
        If InStr(1, Html, "アカウントのスイッチ") = False Then
            ObjEleInput = MyIE.GetElementByIDWait(ObjDoc, "ap_email", TimeOut)
            If ObjEleInput Is Nothing Then
                Cause = "Eメールアドレス入力ボックスが見つかりません。"
                PrintC("x Failure not found e-mail address input box", True)
                Return False
            End If
            ObjEleInput.SetAttribute("Value", UserID)
            PrintC("o input e-mail address", True)

            Dim StartTime As Integer
            StartTime = Environment.TickCount
            ObjEle = MyIE.GetElementByIDWait(ObjDoc, "continue", TimeOut)
            If ObjEle Is Nothing = True Then
                Cause = "次に進むボタンが見つかりません。"
                PrintC("x Failure not found continue button", True)
                Return False
            End If
            ReturnUrl = ObjIE.Url.ToString
            ' The first form is submitted rather than the continue element being clicked. The
            ' continue element only has to exist.
            ObjDoc.Forms(0).InvokeMember("submit")
            PrintC("o push continue button", True)
            Html = OrderWaitShift(ObjIE, ReturnUrl, TimeOut)
            ObjDoc = ObjIE.Document
        End If
        ObjEleInput = MyIE.GetElementByIDWait(ObjDoc, "ap_password", TimeOut)
        If ObjEleInput Is Nothing Then
            Cause = "パスワード入力ボックスが見つかりません。"
            PrintC("x Failure not found password input box", True)
            Return False
        End If
        ObjEleInput.SetAttribute("Value", UserPW)
        PrintC("o input password", True)
        ObjEleInput2 = MyIE.GetElementByName(ObjDoc, "rememberMe", 0)
        If ObjEleInput2 Is Nothing = False Then
            ' Clicking toggles the rememberMe box, so a box that was already checked would end up
            ' cleared.
            ObjEleInput2.InvokeMember("Click")
            PrintC("o check always signin", True)
        End If

        Dim StartTime2 As Integer
        StartTime2 = Environment.TickCount
        ObjEle = MyIE.GetElementByIDWait(ObjDoc, "signInSubmit", TimeOut)
        If ObjEle Is Nothing = True Then
            Cause = "ログインボタンが見つかりません。"
            PrintC("x Failure not found signin button", True)
            Return False
        End If
        ReturnUrl = ObjIE.Url.ToString
        ObjEle.InvokeMember("Click")
        PrintC("o push signin button", True)
        Html = OrderWaitShift(ObjIE, ReturnUrl, TimeOut)
        Return True
    End Function

    ''' <summary>
    ''' Shows the base64 PNG text to the user and returns what they typed. The image is written to a
    ''' file in the data folder, an alert sound plays, FormAuth is sized to the image and shown
    ''' modally, and ImageAuthInputText is returned as it stands once the dialog closes.
    ''' </summary>
    Public Function Disp_AuthWindow(Txt As String) As String
        Dim StrFile As String
        StrFile = MyCom.DataPath & "\画像認証.png"
        ' The decoded image is written to a fixed file name in the data folder, and the stream
        ' below then reads it back.
        Decode_FromBase64_ToPNG(Txt, StrFile)
        MyMed.SoundPlay(OptSoundAuth)
        With FormAuth
            Dim StreamOut As System.IO.FileStream
            ' The image is copied into a new Bitmap so the file stream can be closed at once. An
            ' Image loaded with FromStream needs its stream for as long as it lives.
            StreamOut = New System.IO.FileStream(StrFile, IO.FileMode.Open, IO.FileAccess.Read)
            Try
                Using ImgSrc As Image = Image.FromStream(StreamOut)
                    .PicAuth.Image = New Bitmap(ImgSrc)
                End Using
            Finally
                StreamOut.Close()
            End Try
            Dim FormWidth As Integer
            Dim FormHeight As Integer
            ' The layout width is at least 600, and the picture box is centred in it with a
            ' 4-pixel allowance. A 300 by 80 image gives a 304 by 84 box at Left (600 - 304) \ 2 =
            ' 148, with both buttons placed directly below it. The client height is then fitted to
            ' the button bottom plus 2, and the width is left unchanged.
            FormWidth = Math.Max(600, .PicAuth.Image.Width)
            FormHeight = .PicAuth.Image.Height
            .PicAuth.Size = New Size(.PicAuth.Image.Width + 4, .PicAuth.Image.Height + 4)
            .PicAuth.Left = (FormWidth - .PicAuth.Width) \ 2
            .ButtonApply.Top = .PicAuth.Top + .PicAuth.Height
            .ButtonStop.Top = .PicAuth.Top + .PicAuth.Height
            .ClientSize = New Size(.ClientSize.Width, .ButtonApply.Bottom + 2)
            ' ShowDialog blocks until the user closes the form, and Dispose then releases it. The
            ' default form instance is created again on the next use of FormAuth.
            .ShowDialog()
            .Dispose()
        End With
        Return ImageAuthInputText
    End Function

    ''' <summary>
    ''' Empties the Omni7 cart only when OptSevenCartEmpty is on. It opens the cart page and stops
    ''' if the page says the cart is empty; otherwise it clicks the delete-all control if that
    ''' appears within 15 seconds. A missing control is ignored.
    ''' </summary>
    Public Sub CartClear_Omni7(ByRef ObjIE As WebBrowser, TimeOut As Integer)
        If OptSevenCartEmpty = True Then
            Dim Html As String
            Dim ObjDoc As HtmlDocument
            Dim ObjEleNext As HtmlElement

            ObjDoc = ObjIE.Document
            ObjIE.Navigate("https://www.omni7.jp/cart/OP_OSE0100_001_01.do")
            Html = Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOut)
            If InStr(1, Html, "カート内に商品はありません") Then
                PrintC("o Cart Already Clear", True)
                Exit Sub
            End If

            ObjDoc = ObjIE.Document
            ObjEleNext = MyIE.GetElementByAttributeWait(ObjDoc, "onclick", "deleteAllSubmit(0)", 15000)
            If Not ObjEleNext Is Nothing Then
                ObjEleNext.InvokeMember("Click")
                Call Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOut)
                PrintC("o Cart Clear", True)
            End If
        End If
    End Sub
    ''' <summary>
    ''' When OptRakutenCartEmpty is on, navigates to the basket's empty-cart page and waits for it
    ''' to load. The page content is not checked afterwards.
    ''' </summary>
    Public Sub CartClear_Rakuten(ByRef ObjIE As WebBrowser, TimeOut As Integer)
        If OptRakutenCartEmpty = True Then
            Dim Html As String
            Dim ObjDoc As HtmlDocument

            ObjDoc = ObjIE.Document
            ObjIE.Navigate("https://basket.step.rakuten.co.jp/rms/mall/bs/cartempty/")
            Html = Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOut)
            PrintC("o Call Cart Empty", True)
        End If
    End Sub

    ''' <summary>
    ''' Logs in to Omni7 ahead of an order, using saved options and the debug browser. The login
    ''' page's HTML is checked for a particular link, and the login form is filled only when that
    ''' link is absent. The outcome is reported by whether Cause stayed empty.
    ''' </summary>
    Public Sub PreLogin_Omni7()
        Dim Cause As String = ""
        '------------------------------
        Status_Disp("オムニ７ログイン中…", "ｉ", 5)
        If IsDbg = True Then
            Spread_Window(False)
        End If
        Dim ObjIE As WebBrowser
        ObjIE = FormDebug.WebOrder
        ObjIE.Navigate("https://www.omni7.jp/account/login/?sitecd=0000", "", Nothing, "Referer: https://www.orderdesk.example" + vbCrLf)
        Dim Html As String
        Html = Aws_OrderWaitAndGetHTML_for_Object(ObjIE, OptSevenTimeOut)
        ' InStr returning 0 means the link text is absent, which is the case that leads to filling
        ' the login form.
        If InStr(1, Html, "https://www.7netshopping.jp/secure.pl?l=https://www.7netshopping.jp/all/") = 0 Then
            SiteLogin_SevenNetShopping(FormDebug.WebOrder, Cause, OptSevenUserID, OptSevenPW, OptSevenTimeOut)
            If Cause = "" Then
                PrintL("オムニ７に予めログインしました。")
            Else
                PrintL("オムニ７に予めログインしようとして、失敗しました。" & Cause)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Converts the option form's timeout box for one site from seconds to milliseconds. A
    ''' non-numeric entry is reset to the box's Minimum, and the value is bounded by Minimum and
    ''' Maximum and written back, so the form shows the value used. For example, 20 gives 20000.
    ''' </summary>
    Public Function Adjust_Timeout(Idx As Site.CONTROL_INDEX) As Integer
        With FormOption
            If IsNumeric(.UpDownTimeOut(Idx).Text) = False Then
                .UpDownTimeOut(Idx).Text = .UpDownTimeOut(Idx).Minimum
            End If
            .UpDownTimeOut(Idx).Text = Get_InScope(CInt(.UpDownTimeOut(Idx).Text), CInt(.UpDownTimeOut(Idx).Minimum), CInt(.UpDownTimeOut(Idx).Maximum))
            Return CInt(.UpDownTimeOut(Idx).Text) * 1000
        End With
    End Function

    ''' <summary>
    ''' Resizes the form holding the visible browser for debugging. In test mode FormOption gets the
    ''' full screen height and a width from Get_InScope, given 1920, 1280 and the space to the right
    ''' of the form. Otherwise FormDebug stretches to the screen's right and bottom edges. The
    ''' shrink button on FormOption is shown in both cases.
    ''' </summary>
    Public Sub Spread_Window(FlgTst As Boolean)
        If FlgTst = True Then
            With FormOption
                .Width = Get_InScope(1920, 1280, Screen.PrimaryScreen.Bounds.Width - .Left)
                .Height = Screen.PrimaryScreen.Bounds.Height
            End With
        Else
            With FormDebug
                .Width = Screen.PrimaryScreen.Bounds.Width - .Left
                .Height = Screen.PrimaryScreen.Bounds.Height - .Top
            End With
        End If
        FormOption.ButtonShrink.Visible = True
    End Sub

    ''' <summary>
    ''' Waits for the browser to move on from Bef, which callers capture just before their click or
    ''' navigation, then waits for the page and returns its HTML. Both waits are given the same
    ''' limit.
    ''' </summary>
    Public Function OrderWaitShift(ByRef ObjIE As WebBrowser, Bef As String, Optional TimeOutLimit As Integer = 15000) As String
        WebBrowser_WaitShift(ObjIE, Bef, TimeOutLimit)
        Return Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOutLimit)
    End Function
    ''' <summary>
    ''' Does the same wait as OrderWaitShift without waiting for the page to load. It returns an
    ''' empty string, so callers have to read the document themselves.
    ''' </summary>
    Public Function OrderWaitShiftRapid(ByRef ObjIE As WebBrowser, Bef As String, Optional TimeOutLimit As Integer = 15000) As String
        WebBrowser_WaitShift(ObjIE, Bef, TimeOutLimit)
        Return ""
    End Function

    ''' <summary>
    ''' Variant that waits for the given Url to be reached, rather than for a previous one to be
    ''' left, before returning the page HTML.
    ''' </summary>
    Public Function OrderWait(ByRef ObjIE As WebBrowser, Url As String, Optional TimeOutLimit As Integer = 15000) As String
        WebBrowser_WaitURL(ObjIE, Url, TimeOutLimit)
        Return Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOutLimit)
    End Function

    ''' <summary>
    ''' Variant that waits for the text Mes before returning the page HTML.
    ''' </summary>
    Public Function OrderWaitWord(ObjIE As WebBrowser, Mes As String, Optional TimeOutLimit As Integer = 15000) As String
        WebBrowser_WaitWord(ObjIE, Mes, TimeOutLimit)
        Return Aws_OrderWaitAndGetHTML_for_Object(ObjIE, TimeOutLimit)
    End Function
End Module
