Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Windows.Forms

' The stock-check jobs against the stand-ins: registration from a product URL, the per-shop
' parsers through every check method, one patrol tick with its price conditions and site limits,
' CSV import/export and the test mail. nginx serves a temp copy of stubs/ on a free port (so a
' page can be flipped without touching tracked files); a tiny SMTP listener takes the mails.
' Everything that touches a form runs on one UI thread of the fixture.
Public Class StandIns
    Implements IDisposable

    Public ReadOnly Root As String = IO.Path.Combine(IO.Path.GetTempPath(), "talvebex-" & Guid.NewGuid.ToString("N"))
    Public ReadOnly ShopPort As Integer = FreePort()
    Public ReadOnly MailPort As Integer = FreePort()
    Public ReadOnly Mails As New List(Of MimeKit.MimeMessage)
    Private ReadOnly Smtp As New TcpListener(IPAddress.Loopback, MailPort)
    Private ReadOnly Work As New Concurrent.BlockingCollection(Of System.Action)
    Private ReadOnly UiThread As Threading.Thread

    Public Sub New()
        Dim Repo As String = AppDomain.CurrentDomain.BaseDirectory
        While Not Directory.Exists(IO.Path.Combine(Repo, "stubs", "shops"))
            Repo = IO.Path.GetDirectoryName(Repo.TrimEnd("/"c, "\"c))
        End While
        For Each F As String In Directory.GetFiles(IO.Path.Combine(Repo, "stubs"), "*", SearchOption.AllDirectories)
            Dim T As String = IO.Path.Combine(Root, "stubs", F.Substring(Repo.Length + 1 + "stubs".Length + 1))
            Directory.CreateDirectory(IO.Path.GetDirectoryName(T))
            File.Copy(F, T)
        Next
        Dim Conf As String = IO.Path.Combine(Root, "stubs", "nginx.conf")
        File.WriteAllText(Conf, File.ReadAllText(Conf).Replace("127.0.0.1:8080", "127.0.0.1:" & ShopPort).Replace("/tmp/talvebex-nginx", Root & "/ngx"))
        Nginx("")
        For i As Integer = 1 To 50                                  ' nginx forks into the background
            Try
                Using C As New TcpClient("127.0.0.1", ShopPort) : End Using
                Exit For
            Catch ex As SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next

        Smtp.Start()
        Dim Listen As New Threading.Thread(AddressOf SmtpLoop) With {.IsBackground = True}
        Listen.Start()

        UiThread = New Threading.Thread(Sub()
                                            For Each A As System.Action In Work.GetConsumingEnumerable() : A() : Next
                                        End Sub) With {.IsBackground = True}
        UiThread.SetApartmentState(Threading.ApartmentState.STA)
        UiThread.Start()

        Ui(Sub()
               MyCom.DataPath = Directory.CreateDirectory(IO.Path.Combine(Root, "data")).FullName
               Program.FILE_NAME_CON = "AF.log"
               Access.DataAmznClear.Initialize()
               Site.Site_Init()
               MyMSX.ReadyTDNet_ByServerXML()
               MyMSX.ReadyTDNet_ByMSXML2()
               MyWeb.InitMyWeb(0, "127.0.0.1:" & ShopPort, Nothing)
               Program.OptMailSMTP = "127.0.0.1:" & MailPort & ":10"
               Program.OptMailFrAddress = "shop@example.jp"
               Program.OptMailToAddress = "me@example.jp"
               Program.OptMailIsText = True
           End Sub)
    End Sub

    ' Runs on the fixture's UI thread and rethrows there-raised exceptions here.
    Public Sub Ui(A As System.Action)
        Dim Err As Exception = Nothing
        Using Done As New Threading.ManualResetEventSlim
            Work.Add(Sub()
                         Try : A() : Catch ex As Exception : Err = ex : End Try
                         Done.Set()
                     End Sub)
            Done.Wait()
        End Using
        If Err IsNot Nothing Then Throw New Exception(Err.Message, Err)
    End Sub

    ' Runs A on the UI thread and answers each message box it shows with Yes; returns their texts.
    Public Function Boxes(A As System.Action) As List(Of String)
        Dim Seen As New List(Of String)
        Ui(Sub()
               Dim Tm As New Timer With {.Interval = 100}
               AddHandler Tm.Tick, Sub()
                                       For Each F As Form In Application.OpenForms.Cast(Of Form).ToList()
                                           If F.GetType.Name.Contains("MessageBox") Then
                                               Seen.Add(String.Join(" ", F.GetType.GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                                                   Where(Function(Fi) Fi.FieldType Is GetType(String)).Select(Function(Fi) CStr(Fi.GetValue(F)))))
                                               F.DialogResult = DialogResult.Yes
                                           End If
                                       Next
                                   End Sub
               Tm.Start()
               Try : A() : Finally : Tm.Dispose() : End Try
           End Sub)
        Return Seen
    End Function

    Public Sub Flip(UrlPath As String, Page As String)
        Dim Dir As String = IO.Path.Combine(Root, "stubs", "shops", UrlPath)
        File.Copy(IO.Path.Combine(Dir, Page), IO.Path.Combine(Dir, "index.html"), True)
    End Sub

    Private Sub Nginx(Sig As String)
        Dim Exe As String = If(File.Exists("/usr/sbin/nginx"), "/usr/sbin/nginx", "nginx")
        Using P As Process = Process.Start(New ProcessStartInfo(Exe, "-p """ & Root & "/stubs/"" -c nginx.conf" & Sig) With {.UseShellExecute = False, .RedirectStandardError = True})
            P.StandardError.ReadToEnd()
            P.WaitForExit()
        End Using
    End Sub

    Private Shared Function FreePort() As Integer
        Dim L As New TcpListener(IPAddress.Loopback, 0)
        L.Start()
        FreePort = CType(L.LocalEndpoint, IPEndPoint).Port
        L.Stop()
    End Function

    ' Just enough SMTP for MailKit without TLS or auth: every command is accepted.
    Private Sub SmtpLoop()
        Do
            Dim C As TcpClient
            Try : C = Smtp.AcceptTcpClient() : Catch ex As Exception : Exit Do : End Try
            Using C
                Dim R As New StreamReader(C.GetStream(), Text.Encoding.UTF8)
                Dim W As New StreamWriter(C.GetStream()) With {.AutoFlush = True, .NewLine = vbCrLf}
                W.WriteLine("220 stand-in")
                Do
                    Dim L As String = R.ReadLine()
                    If L Is Nothing Then Exit Do
                    Select Case UCase(Left(L, 4))
                        Case "DATA"
                            W.WriteLine("354 go on")
                            Dim Sb As New Text.StringBuilder
                            L = R.ReadLine()
                            While L IsNot Nothing AndAlso L <> "."
                                Sb.Append(L).Append(vbCrLf)
                                L = R.ReadLine()
                            End While
                            SyncLock Mails
                                Mails.Add(MimeKit.MimeMessage.Load(New MemoryStream(Text.Encoding.UTF8.GetBytes(Sb.ToString()))))
                            End SyncLock
                            W.WriteLine("250 queued")
                        Case "QUIT"
                            W.WriteLine("221 bye") : Exit Do
                        Case Else
                            W.WriteLine("250 ok")
                    End Select
                Loop
            End Using
        Loop
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Nginx(" -s stop")
        Smtp.Stop()
        Work.CompleteAdding()
        Try : Directory.Delete(Root, True) : Catch ex As IOException : End Try
    End Sub
End Class

Public Class StockCheckTests
    Implements IClassFixture(Of StandIns)

    Private ReadOnly S As StandIns
    Private Const BOOKS_A As String = "http://books.rakuten.co.jp/rb/17654321/"      ' in stock, 1760
    Private Const BOOKS_B As String = "http://books.rakuten.co.jp/rb/17654322/"      ' out of stock

    Public Sub New(Fixture As StandIns)
        S = Fixture
    End Sub

    ' A task as the registration dialog leaves it, from the slot Order_SetItemFromURL filled, ready to patrol.
    Private Function Patrolled(Url As String, Act As Order.ACTION, BuyPrice As Decimal) As TYPE_TASK
        Order.Order_SetItemFromURL(Url)
        Dim Slot As Access.ITEM_STATUS = Access.DataAmzn(Site.OPT_HUMAN)
        Return New TYPE_TASK With {.Title = Slot.ItemName, .Site = Site.DataSite(Slot.SiteIndex).Name, .CheckPageURL = Slot.DetailPageURL,
            .AffiliateUrl = Slot.AffiliateUrl, .Action = Act, .BuyPrice = BuyPrice, .Enabled = True, .Status = Order.STATUS.TOUR,
            .Interval = 1, .LastTime = Now.AddMinutes(-1), .OrderCount = 1, .OrderQuant = 1, .IntervalLevel = Order.INTERVAL_LEVEL.RAPID}
    End Function

    ' One patrol tick over the given tasks, every site free to be checked again.
    Private Sub Tick(ParamArray Tasks() As TYPE_TASK)
        Order.ListTask = Tasks
        For i As Integer = 0 To UBound(Site.DataSite)
            Site.DataSite(i).LastAccess = Now.AddHours(-1)
            Site.DataSite(i).CntInMinute = 0
        Next
        Order.Order_DispTask()
        Engine()
    End Sub

    ' The engine re-arms the patrol timer; here no patrol runs, so it is stopped again.
    Private Sub Engine()
        Order.Order_TourEngine()
        TalveBex.My.MyProject.Forms.FormMain.TimerTour.Enabled = False
    End Sub

    Private Function MailCount() As Integer
        SyncLock S.Mails
            Return S.Mails.Count
        End SyncLock
    End Function

    <Fact>
    Public Sub RegisteringFromUrlFillsTheSlotFromTheShopPage()
        S.Ui(Sub()
                 Program.OptRakutenMethod = Order.CHECK_METHOD.MSXML_GET
                 Assert.True(Order.Order_SetItemFromURL(BOOKS_A))
                 With Access.DataAmzn(Site.OPT_HUMAN)
                     Assert.Equal({"TalveBex検証用 楽天ブックス商品A", "楽天ブックス"}, {.ItemName, Site.DataSite(.SiteIndex).Name})
                     Assert.Equal(1760D, .Price)
                     Assert.Equal(Order.STOCK.ORDER_POSSIBLE, CType(.Availability, Order.STOCK))
                     Assert.True(.Enabled)
                 End With

                 ' A page that is not there: the dialog still opens, with no name ("商品名の取得に失敗しました").
                 Assert.True(Order.Order_SetItemFromURL("http://books.rakuten.co.jp/rb/99999999/"))
                 Assert.Equal("", Access.DataAmzn(Site.OPT_HUMAN).ItemName)
                 ' A shop the program does not cover: "ペーストされた文字列からは商品情報を発見できませんでした。"
                 Assert.False(Order.Order_SetItemFromURL("http://www.example.com/item/1"))
             End Sub)
    End Sub

    <Fact>
    Public Sub MissingPageGivesNothingThroughMsxmlAndTheErrorPageThroughWinInet()
        S.Ui(Sub()
                 Dim Url As String = "http://books.rakuten.co.jp/rb/99999999/"
                 Assert.Null(MyMSX.Download_ByServerXML(Url))
                 Assert.Null(MyMSX.Download_ByMSXML2(Url))
                 Assert.Contains("404", Text.Encoding.UTF8.GetString(MyWeb.Download_ByDLL(Url)))
             End Sub)
    End Sub

    <Theory>
    <InlineData("http://7net.omni7.jp/detail/1106543210", Order.CHECK_METHOD.MSXML_GET, "TalveBex検証用 オムニ７商品A", 1980, "1106543210", Order.STOCK.ORDER_POSSIBLE)>
    <InlineData("http://7net.omni7.jp/detail/1106543211", Order.CHECK_METHOD.DLL, "TalveBex検証用 オムニ７商品B", 2480, "1106543211", Order.STOCK.ORDER_IMPOSSIBLE)>
    <InlineData("http://books.rakuten.co.jp/rb/17654321/", Order.CHECK_METHOD.SERVER_GET, "TalveBex検証用 楽天ブックス商品A", 1760, "", Order.STOCK.ORDER_POSSIBLE)>
    <InlineData("http://books.rakuten.co.jp/rb/17654322/", Order.CHECK_METHOD.INTERNAL, "TalveBex検証用 楽天ブックス商品B", 2200, "", Order.STOCK.ORDER_IMPOSSIBLE)>
    <InlineData("http://item.rakuten.co.jp/talvebex-shop/item-a/", Order.CHECK_METHOD.DLL, "TalveBex検証用 楽天市場商品A", 4980, "", Order.STOCK.ORDER_POSSIBLE)>
    <InlineData("http://item.rakuten.co.jp/talvebex-shop/item-b/", Order.CHECK_METHOD.MSXML_GET, "TalveBex検証用 楽天市場商品B", 3300, "", Order.STOCK.ORDER_IMPOSSIBLE)>
    <InlineData("http://biccamera.rakuten.co.jp/item/4549995000017/", Order.CHECK_METHOD.INTERNAL, "TalveBex検証用 楽天ビック商品A", 12800, "", Order.STOCK.ORDER_POSSIBLE)>
    <InlineData("http://biccamera.rakuten.co.jp/item/4549995000024/", Order.CHECK_METHOD.SERVER_GET, "TalveBex検証用 楽天ビック商品B", 9980, "", Order.STOCK.ORDER_IMPOSSIBLE)>
    Public Sub EachShopPageIsReadThroughTheProxyByEveryCheckMethod(Url As String, Method As Integer, Name As String, Price As Integer, Code As String, Stock As Integer)
        S.Ui(Sub()
                 Program.OptSevenMethod = CType(Method, Order.CHECK_METHOD)
                 Program.OptRakutenMethod = CType(Method, Order.CHECK_METHOD)
                 Site.Site_GetSpecification(Site.OPT_TEMP, Url)
                 With Access.DataAmzn(Site.OPT_TEMP)
                     Assert.Equal({Name, Code}, {.ItemName, .ItemCode})
                     Assert.Equal(CDec(Price), .Price)
                     Assert.Equal(Stock, CInt(.Availability))
                 End With
             End Sub)
    End Sub

    <Fact>
    Public Sub PatrolTickMailsWhenThePageTurnsInStockAndKeepsPatrollingBefore()
        S.Ui(Sub()
                 Program.OptRakutenMethod = Order.CHECK_METHOD.MSXML_GET
                 Dim Sent As Integer = MailCount()
                 Dim Task As TYPE_TASK = Patrolled(BOOKS_B, Order.ACTION.MAIL, 0)
                 Tick(Task)
                 Assert.Equal(Order.STATUS.TOUR, CType(Order.ListTask(0).Status, Order.STATUS))
                 Assert.Equal(Sent, MailCount())
                 Try
                     S.Flip("books.rakuten.co.jp/rb/17654322", "in-stock.html")
                     Tick(Task)
                 Finally
                     S.Flip("books.rakuten.co.jp/rb/17654322", "out-of-stock.html")
                 End Try
                 Assert.Equal(Order.STATUS.COMPLETE, CType(Order.ListTask(0).Status, Order.STATUS))
                 Assert.Equal(Sent + 1, MailCount())
                 Dim Mail As MimeKit.MimeMessage = S.Mails.Last()
                 Assert.Contains("「TalveBex検証用 楽天ブックス商品B」入荷", Mail.Subject)
                 Assert.Contains(Uri.EscapeDataString(BOOKS_B), Mail.TextBody)
                 Assert.Equal("me@example.jp", Mail.To.Mailboxes.Single.Address)
             End Sub)
    End Sub

    <Fact>
    Public Sub PatrolTickShowsTheMessageAndOpensTheBrowserWithTheProductPage()
        Dim Browser As String = IO.Path.Combine(S.Root, "browser.sh"), Opened As String = IO.Path.Combine(S.Root, "opened.txt")
        File.WriteAllText(Browser, "#!/bin/sh" & vbLf & "echo ""$1"" > '" & Opened & "'" & vbLf)
        Process.Start("chmod", "+x """ & Browser & """").WaitForExit()
        Dim Shown As List(Of String) = S.Boxes(Sub()
                                                   Program.OptBrowser = Browser
                                                   Program.OptRakutenMethod = Order.CHECK_METHOD.MSXML_GET
                                                   Tick(Patrolled(BOOKS_A, Order.ACTION.MESSAGE, 0))
                                                   Assert.Equal(Order.STATUS.COMPLETE, CType(Order.ListTask(0).Status, Order.STATUS))
                                               End Sub)
        Assert.Contains(Shown, Function(T) T.Contains("TalveBex検証用 楽天ブックス商品A") AndAlso T.Contains("で注文可能になったようです。"))
        For i As Integer = 1 To 50
            If File.Exists(Opened) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.Contains(Uri.EscapeDataString(BOOKS_A), File.ReadAllText(Opened))
    End Sub

    ' Price 1760: "≦" is a positive BuyPrice, "≧" a negative one, "∞" zero.
    <Theory>
    <InlineData(0, Order.STATUS.COMPLETE)>
    <InlineData(1760, Order.STATUS.COMPLETE)>
    <InlineData(1000, Order.STATUS.TOUR)>
    <InlineData(-1760, Order.STATUS.COMPLETE)>
    <InlineData(-2000, Order.STATUS.TOUR)>
    Public Sub PriceConditionDecidesWhetherTheActionRuns(BuyPrice As Integer, Expected As Integer)
        S.Ui(Sub()
                 Program.OptRakutenMethod = Order.CHECK_METHOD.MSXML_GET
                 Dim Sent As Integer = MailCount()
                 Tick(Patrolled(BOOKS_A, Order.ACTION.MAIL, BuyPrice))
                 Assert.Equal(Expected, Order.ListTask(0).Status)
                 Assert.Equal(Sent + If(Expected = Order.STATUS.COMPLETE, 1, 0), MailCount())
             End Sub)
    End Sub

    <Fact>
    Public Sub SiteIntervalAndSelfAccessScheduleHoldTheCheckBack()
        S.Ui(Sub()
                 Dim Task As TYPE_TASK = Patrolled(BOOKS_A, Order.ACTION.MAIL, 0)
                 Dim Idx As Integer = Site.SiteGet_Index(Task.Site)
                 Dim Minute As Integer = Now.Hour * 60 + Now.Minute
                 Dim Limit As Integer = Site.DataSite(Idx).LimitTable(Minute)
                 Order.ListTask = {Task}
                 Order.Order_DispTask()

                 Site.DataSite(Idx).RapidInterval = 10                 ' checked 2 s ago: too soon for this shop
                 Site.DataSite(Idx).LastAccess = Now.AddSeconds(-2)
                 Engine()
                 Assert.Equal(Task.LastTime, Order.ListTask(0).LastTime)

                 Site.DataSite(Idx).LastAccess = Now.AddHours(-1)      ' schedule allows 0 checks this minute
                 Site.DataSite(Idx).LimitTable(Minute) = 0
                 Try
                     Engine()
                 Finally
                     Site.DataSite(Idx).LimitTable(Minute) = Limit
                 End Try
                 Assert.Equal(Task.LastTime, Order.ListTask(0).LastTime)
                 Assert.Equal(Order.STATUS.TOUR, CType(Order.ListTask(0).Status, Order.STATUS))
             End Sub)
    End Sub

    <Fact>
    Public Sub CsvImportReadsEachPageAndExportWritesTheListBack()
        Dim Csv As String = IO.Path.Combine(S.Root, "import.csv"), Out As String = IO.Path.Combine(S.Root, "export.csv")
        File.WriteAllText(Csv, "番号,有効,サイト名,商品名,条件,指定価格,回数,個数,動作,監視間隔,アラーム,URL" & vbCrLf &
                               "0,○,,,<,2000,1,1,メール送信,低速,×," & BOOKS_A & vbCrLf &
                               "1,×,,,∞,,1,1,メッセージ表示,高速,○,http://item.rakuten.co.jp/talvebex-shop/item-b/" & vbCrLf, Text.Encoding.GetEncoding(932))
        Dim Shown As List(Of String) = S.Boxes(Sub()
                                                   Order.ListTask = Nothing
                                                   Dim Imp As New FormImport
                                                   Imp.TaskList_Import(Csv)
                                                   Imp.TaskList_Export(Out)
                                               End Sub)
        Assert.Contains(Shown, Function(T) T.Contains("2 件のタスクをインポートしました"))
        Assert.Equal({"TalveBex検証用 楽天ブックス商品A", "TalveBex検証用 楽天市場商品B"}, Order.ListTask.Select(Function(T) T.Title).ToArray())
        Assert.Equal({2000D, 0D}, Order.ListTask.Select(Function(T) T.BuyPrice).ToArray())
        Dim Lines() As String = File.ReadAllLines(Out, Text.Encoding.GetEncoding(932))
        Assert.Equal(3, Lines.Length)
        Assert.Contains("TalveBex検証用 楽天市場商品B", Lines(2))
        Assert.EndsWith("http://item.rakuten.co.jp/talvebex-shop/item-b/", Lines(2))
    End Sub

    <Fact>
    Public Sub CsvImportStopsAtTheFirstBadRowAndLogsIt()
        Dim Csv As String = IO.Path.Combine(S.Root, "bad.csv")
        File.WriteAllText(Csv, "番号,有効,サイト名,商品名,条件,指定価格,回数,個数,動作,監視間隔,アラーム,URL" & vbCrLf &
                               "0,○,,,∞,,1,1,メール送信,低速,×," & BOOKS_A & vbCrLf &
                               "1,△,,,∞,,1,1,メール送信,低速,×," & BOOKS_B & vbCrLf &
                               "2,○,,,∞,,1,1,メール送信,低速,×,http://item.rakuten.co.jp/talvebex-shop/item-a/" & vbCrLf, Text.Encoding.GetEncoding(932))
        Dim LogFile As String = MyCom.DataPath & "\インポートエラーログ.Txt"
        Dim Shown As List(Of String) = S.Boxes(Sub()
                                                   Order.ListTask = Nothing
                                                   Dim Imp As New FormImport
                                                   Imp.TaskList_Import(Csv)
                                               End Sub)
        Try
            Assert.Contains(Shown, Function(T) T.Contains("CSVファイルインポート時にエラーが発生しました。"))
            Assert.Equal({"TalveBex検証用 楽天ブックス商品A"}, Order.ListTask.Select(Function(T) T.Title).ToArray())
            Assert.Contains("有効設定は、""○""か、""×""で設定してください。", File.ReadAllText(LogFile))
        Finally
            File.Delete(LogFile)
        End Try
    End Sub

    <Fact>
    Public Sub CsvImportReadsQuotedCellsAndLogsAQuantityOrCountOutOfRange()
        Dim Csv As String = IO.Path.Combine(S.Root, "range.csv")
        Dim LogFile As String = MyCom.DataPath & "\インポートエラーログ.Txt"
        For Each Bad As String() In {New String() {"1", "0", "注文個数"}, New String() {"99999999999", "1", "注文回数"}}    ' 回数, 個数, the logged name
            File.WriteAllText(Csv, "番号,有効,サイト名,商品名,条件,指定価格,回数,個数,動作,監視間隔,アラーム,URL" & vbCrLf &
                                   "0,○,,""商品A, 限定版"",<,2000,1,2,メール送信,低速,×," & BOOKS_A & vbCrLf &
                                   "1,○,,,∞,," & Bad(0) & "," & Bad(1) & ",メール送信,低速,×," & BOOKS_B & vbCrLf, Text.Encoding.GetEncoding(932))
            Dim Shown As List(Of String) = S.Boxes(Sub()
                                                       Order.ListTask = Nothing
                                                       Dim Imp As New FormImport
                                                       Imp.TaskList_Import(Csv)
                                                   End Sub)
            Try
                Assert.Contains(Shown, Function(T) T.Contains("CSVファイルインポート時にエラーが発生しました。"))
                Assert.Equal({"TalveBex検証用 楽天ブックス商品A"}, Order.ListTask.Select(Function(T) T.Title).ToArray())
                Assert.Equal({2000D, 2D}, {Order.ListTask(0).BuyPrice, CDec(Order.ListTask(0).OrderQuant)})
                Assert.Contains(Bad(2) & "は、""1""以上の整数で設定してください。", File.ReadAllText(LogFile))
            Finally
                File.Delete(LogFile)
            End Try
        Next
    End Sub

    <Fact>
    Public Sub TestMailArrivesAndAWrongHostGivesTheFailureMessage()
        Dim Send As Reflection.MethodInfo = GetType(FormOption).GetMethod("ButtonTestSendMail_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim Sent As Integer = MailCount()
        Dim Shown As New List(Of String)
        For Each Host As String In {"127.0.0.1", "nohost.invalid"}
            Shown.AddRange(S.Boxes(Sub()
                                       Dim F As New FormOption
                                       With F
                                           .TextMailSMTP.Text = Host
                                           .TextMailPort.Text = CStr(S.MailPort)
                                           .TextMailToAddress.Text = "me@example.jp"
                                           .TextMailFrAddress.Text = "shop@example.jp"
                                           Send.Invoke(F, {Nothing, EventArgs.Empty})
                                       End With
                                   End Sub))
        Next
        Assert.Equal(Sent + 1, MailCount())
        Assert.Contains("テストメール", S.Mails.Last().Subject)
        Assert.Contains(Shown, Function(T) T.Contains("テスト用のメールを送信しました。"))
        Assert.Contains(Shown, Function(T) T.Contains("メールの送信に失敗しました。"))
    End Sub
End Class
