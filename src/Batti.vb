''' <summary>
''' Runs one order from command-line options. It identifies the item from /url and copies the item
''' data left in DataAmzn(Site.OPT_HUMAN) into task ListTask(0). It then resolves credentials,
''' quantity, choice and the /test flag, and calls the matching site's AutoOrder routine. Every
''' outcome, success or error, goes through Exit_Batti, which prints a message and ends the program
''' with the BATTI_ERROR value, so a failed check never reaches the steps after it.
''' </summary>
Module Batti
    Public Enum BATTI_ERROR As Integer
        MISSING_ID = -1000
        MISSING_PASSWORD = -1001
        MISSING_URL = -1002

        WRONG_QUANT = -512
        WRONG_ITEM = -513
        FAULT = -100
        SUCCESS = 0
    End Enum

    Public Sub ExecBatti()

        Dim RetBl As Boolean
        Dim Id As String = ""
        Dim Pw As String = ""
        Dim Url As String
        Dim Qty As String
        Dim Msg As String = ""
        Dim Act As Boolean
        Dim Choice As String = ""

        ' Set first so code called below sees the batch flag.
        Program.IsBat = True

        ' ListTask is reset to a single element; only index 0 is used.
        ReDim ListTask(0)
        With ListTask(0)
            ' 商品の特定
            Url = MyCom.CommandLine_GetPullEqual("/url")
            ' Id is still empty at this point, so an empty /url alone ends the run with
            ' MISSING_URL.
            If Url = "" AndAlso Id = "" Then Exit_Batti(BATTI_ERROR.MISSING_URL)

            ' Fills DataAmzn(Site.OPT_HUMAN), and the fields below are copied from it.
            Order.Order_SetItemFromURL(Url)
            .CheckPageURL = Access.DataAmzn(Site.OPT_HUMAN).DetailPageURL
            .AffiliateUrl = Access.DataAmzn(Site.OPT_HUMAN).AffiliateUrl
            ' Both URLs must be filled in by the lookup; an empty one means the URL did not
            ' resolve to an item.
            If .CheckPageURL = "" OrElse .AffiliateUrl = "" Then Exit_Batti(BATTI_ERROR.WRONG_ITEM)
            .Title = Access.DataAmzn(Site.OPT_HUMAN).ItemName
            .Site = Access.DataAmzn(Site.OPT_HUMAN).SiteIndex
            .Code = Access.DataAmzn(Site.OPT_HUMAN).ItemCode

            ' サイトIDとパスワードの準備
            Id = MyCom.CommandLine_GetPullEqual("/id")
            Pw = MyCom.CommandLine_GetPullEqual("/pw")
            ' A non-empty /id or /pw replaces the stored setting for that site, while an empty one
            ' keeps it, and the checks run on the resulting value. Site names not listed here skip
            ' the credential checks.
            Select Case Site.DataSite(Access.DataAmzn(Site.OPT_HUMAN).SiteIndex).Name
                Case "オムニ７"
                    OptSevenUserID = If(Id = "", OptSevenUserID, Id)
                    OptSevenPW = If(Pw = "", OptSevenPW, Pw)
                    If OptSevenUserID = "" Then Exit_Batti(BATTI_ERROR.MISSING_ID)
                    If OptSevenPW = "" Then Exit_Batti(BATTI_ERROR.MISSING_PASSWORD)
                Case "楽天ブックス", "楽天市場", "楽天ビック"
                    OptRakutenUserID = If(Id = "", OptRakutenUserID, Id)
                    OptRakutenPW = If(Pw = "", OptRakutenPW, Pw)
                    If OptRakutenUserID = "" Then Exit_Batti(BATTI_ERROR.MISSING_ID)
                    If OptRakutenPW = "" Then Exit_Batti(BATTI_ERROR.MISSING_PASSWORD)
                Case "amazon.co.jp"
                    OptAmazonEMail = If(Id = "", OptAmazonEMail, Id)
                    OptAmazonPW = If(Pw = "", OptAmazonPW, Pw)
                    If OptAmazonEMail = "" Then Exit_Batti(BATTI_ERROR.MISSING_ID)
                    If OptAmazonPW = "" Then Exit_Batti(BATTI_ERROR.MISSING_PASSWORD)
            End Select

            ' 注文数量を設定する
            If MyCom.CommandLine_CheckAccord("/quant=*") <> "" Then
                Qty = MyCom.CommandLine_GetPullEqual("/quant")
                ' Only a whole number of 1 or more is accepted; decimals, zero and negative values end with WRONG_QUANT.
                Dim QtyNum As Integer = 0
                If Integer.TryParse(Qty, QtyNum) = False OrElse QtyNum <= 0 Then Exit_Batti(BATTI_ERROR.WRONG_QUANT)
                .OrderQuant = QtyNum
            Else
                .OrderQuant = 1
            End If

            ' 選択項目があれば指定する
            If MyCom.CommandLine_CheckAccord("/choice=*") <> "" Then
                Choice = MyCom.CommandLine_GetPullEqual("/choice")
            End If

            ' 疑似注文なら
            Act = If(MyCom.CommandLine_CheckAccord("/test") = "", False, True)

            ' 注文試行
            With ListTask(0)
                ' For any site name not matched below, RetBl stays False, so the run ends with
                ' FAULT.
                Select Case Site.DataSite(Access.DataAmzn(Site.OPT_HUMAN).SiteIndex).Name
                    Case "オムニ７"
                        RetBl = SiteOrder.AutoOrder_Omni7(.AffiliateUrl, .OrderQuant, Msg, Act)
                    Case "楽天ブックス"
                        ' Rakuten orders also receive the choice text and TimeSale(0), the sale
                        ' start date.
                        RetBl = SiteOrder.AutoOrder_Rakuten(.AffiliateUrl, .OrderQuant, Choice, Access.DataAmzn(Site.OPT_HUMAN).TimeSale(0), Msg, Act)
                    Case "楽天市場"
                        RetBl = SiteOrder.AutoOrder_Rakuten(.AffiliateUrl, .OrderQuant, Choice, Access.DataAmzn(Site.OPT_HUMAN).TimeSale(0), Msg, Act)
                    Case "amazon.co.jp"
                        RetBl = SiteOrder.AutoOrder_Amazon(.AffiliateUrl, .OrderQuant, Msg, Act)
                End Select
            End With
            ' The site routine's message is printed whether or not the order succeeded.
            Program.PrintC(Msg, True)
            If RetBl = False Then
                Exit_Batti(BATTI_ERROR.FAULT)
            End If

        End With

        ' SUCCESS maps to exit code 0.
        Exit_Batti(BATTI_ERROR.SUCCESS)
        End

    End Sub

    ''' <summary>
    ''' Prints the message for Num and ends the program. Outside the IDE, the enum value becomes the
    ''' process exit code through API.ExitProcess, so MISSING_URL exits with -1002 and SUCCESS with
    ''' 0. Inside the IDE, End stops the program without that code.
    ''' </summary>
    Public Sub Exit_Batti(Num As BATTI_ERROR)
        Dim Msg As String

        Select Case Num
            Case BATTI_ERROR.MISSING_ID
                Msg = "引数エラー：ログインID未設定(TalveBexの環境設定か、""/Id""オプションで設定する必要があります)"
            Case BATTI_ERROR.MISSING_PASSWORD
                Msg = "引数エラー：パスワード未設定(TalveBexの環境設定か、""/Pw""オプションで設定する必要があります)"
            Case BATTI_ERROR.MISSING_URL
                Msg = "引数エラー：商品ページURLが不明(""/Url""オプションで商品を特定できるようにする必要があります)"

            Case BATTI_ERROR.WRONG_QUANT
                Msg = "エラー：注文個数の設定がおかしい"
            Case BATTI_ERROR.WRONG_ITEM
                Msg = "エラー：商品の特定が出来ない(URLが間違っている可能性があります)"
            Case BATTI_ERROR.FAULT
                Msg = "失敗"
            Case BATTI_ERROR.SUCCESS
                Msg = "成功！"
            ' Any value outside the enum's named members falls here.
            Case Else
                Msg = "不明なエラー"
        End Select

        Program.PrintC(Msg, True)

        If MyCom.IsIDE() = False Then
            API.ExitProcess(Num)
        End If
        End

    End Sub
End Module
