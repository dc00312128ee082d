''' <summary>
''' Holds per-slot item records in the shared DataAmzn array and shows one slot's item on the main
''' form, with a debug listing of its fields. The remaining functions wait on a WebBrowser until it
''' has a page, then return the body's inner HTML, or an empty string after logging a failure. Each
''' of them records TickCount once and polls against that single deadline. While waiting, they keep
''' the UI message loop running so the browser can go on loading. They differ in what they wait for:
''' busy and ready state, only a body, or a cart button on a Yahoo item page.
''' </summary>
Module Access

    ''' <summary>
    ''' TimeSale has no array until Initialize runs, so Initialize must be called before TimeSale(0)
    ''' or TimeSale(1) is read.
    ''' </summary>
    Public Structure ITEM_STATUS
        Public Asin As String '                         <ASIN> ･･ 商品を一意に特定できる識別コード
        Public DetailPageURL As String '          ｢詳細ページのURL｣
        Public ItemName As String '                        <Title> ･･ ｢商品名｣
        Public ItemCode As String '                    <Model> ･･ 製品ﾒｰｶｰが個々に付けている型番又は製品を特定するコード
        Public AffiliateUrl As String '             <AffiliateUrl> 参照元の情報をパラメータに含むＵＲＬ文字列(見た目は詳細ページのURLと同じ)
        Public SiteIndex As Integer '                  着目している販売サイト
        Public Price As Decimal '                            <Price> ･･ 価格
        Public Choice As String '                          商品を大別するセレクト項目
        Public TimeSale() As Date              ' 値段が有効な日数（0:開始日時　1:終了日時）
        Public Availability As Order.STOCK '           在庫状態
        Public Enabled As Boolean '                       注文処理やタスク発生の対象とするかのフラグ

        Public Sub Initialize()
            ' An upper bound of 1 gives exactly two elements, index 0 and index 1.
            TimeSale = New Date(1) {}
            Availability = Order.STOCK.UNKNOWN
        End Sub
    End Structure


    ''' <summary>
    ''' TEST and IMPT share the value 3, so both names address the same DataAmzn slot.
    ''' </summary>
    Public Enum SLOT As Integer
        PICK = 0                      ' 購入対象に設定されている注文リスト
        REGS = 1           ' 既に注文された商品の詳細ページリスト
        TASK = 2 '                               タスクリストの画面入出力
        TEST = 3 '                                 テストのための不定項目
        IMPT = 3                        ' 構造の違うデータから移設するとき
        MAX = 4
    End Enum
    ''' <summary>
    ''' Declared with upper bound MAX, so the array has five elements, indexes 0 through 4.
    ''' </summary>
    Public DataAmzn(SLOT.MAX) As ITEM_STATUS
    ''' <summary>
    ''' An ITEM_STATUS left at its default values; its TimeSale stays Nothing because Initialize is
    ''' not called on it here.
    ''' </summary>
    Public DataAmznClear As ITEM_STATUS

    ''' <summary>
    ''' DataAmzn(Slt)の内容を画面出力する
    ''' </summary>
    Public Sub Aws_DispItem_Specification(ByVal Slt As Integer)
        Const STR_POSSIBLE   As String = "今すぐに注文可能です。"
        Const STR_IMPOSSIBLE As String = "品切れ中です。入荷監視できます。"

        ' Hiding the panel first means every early exit, and an item on an uncovered site, leaves
        ' the add panel hidden.
        FormMain.PanelAdd.Visible = False

        ' A disabled slot returns here, so the debug listing at the end is skipped as well.
        If DataAmzn(Slt).Enabled = False Then Exit Sub      ' 目当ての商品ではなかったとき


        With Access.DataAmzn(Slt)
            ' Only items on sites marked Covered update the form; the debug listing at the end
            ' still runs for uncovered ones.
            If Site.DataSite(DataAmzn(Slt).SiteIndex).Covered Then

                ' タスク登録ボタンの設定
                FormMain.ButtonAdd.Text = "タスク登録 : " & .ItemName
                FormMain.ToolTipMain.SetToolTip(FormMain.ButtonAdd, """" & .ItemName & """をタスク登録します。")

                ' サイトアイコンの設定
                FormMain.PictureSite.Image = FormMain.ImageListGridSite.Images.Item(Site.DataSite(.SiteIndex).Key)
                FormMain.LabelSite.Text = Site.DataSite(.SiteIndex).Name
                FormMain.ToolTipMain.SetToolTip(FormMain.PictureSite, Site.DataSite(.SiteIndex).Comment)
                FormMain.ToolTipMain.SetToolTip(FormMain.LabelSite, Site.DataSite(.SiteIndex).Comment)


                ' Amazon自身の詳細ページURLでなければ、売り手の固定を可能にする
                If Site.DataSite(.SiteIndex).Name = "amazon.co.jp" AndAlso InStr(1, .DetailPageURL, "m=AN1VRQENFRJN5") = 0 Then
                    FormMain.ButtonSellerFix.Enabled = True
                Else
                    FormMain.ButtonSellerFix.Enabled = False
                End If


                ' 在庫状態アイコンの設定
                FormMain.PictureAvailability.Image = FormMain.ImageListAvailability.Images.Item(If(.Availability = Order.STOCK.ORDER_POSSIBLE, "POSSIBLE", "IMPOSSIBLE"))

                FormMain.ToolTipMain.SetToolTip(FormMain.PictureAvailability, If(.Availability = Order.STOCK.ORDER_POSSIBLE, STR_POSSIBLE, STR_IMPOSSIBLE))


                ' 在庫状況の設定
                If .Availability = Order.STOCK.ORDER_POSSIBLE Then
                    FormMain.LabelComment.Text = "ただいま、サイトで注文可能です。"
                Else
                    FormMain.LabelComment.Text = "現在注文できません。タスク登録しましょう。"
                End If

                ' 商品値段の設定
                If .Price >= 0 Then
                    FormMain.LabelPrice.Text = Format(.Price, "#,##0 円")
                    FormMain.ToolTipMain.SetToolTip(FormMain.LabelPrice, "販売価格です。")
                Else
                    FormMain.LabelPrice.Text = "--- 円"
                    FormMain.ToolTipMain.SetToolTip(FormMain.LabelPrice, "販売価格の取得に失敗しました。")
                End If

                ' 発見告知の促進
                FormMain.TimerPromote.Interval = 20
                FormMain.TimerPromote.Enabled = True
                FormMain.PicturePromote.Visible = True
                Program.CountPromo = 0

                ' Refresh repaints the panel at once instead of waiting for the next message pump.
                FormMain.PanelAdd.Visible = True
                FormMain.PanelAdd.Refresh()

                Program.Status_Disp(.ItemName & " を見つけました。", "ｉ", 5)

            End If
        End With

        Aws_DispItem_Specification_Debug(Slt)

    End Sub

    ''' <summary>
    ''' Writes each field of the slot to the debug form, one line per field, and does nothing unless
    ''' MyCom.IsDbg is set. Choose takes Availability plus one, so the numeric values 0, 1 and 2
    ''' pick the three labels in order.
    ''' </summary>
    Public Sub Aws_DispItem_Specification_Debug(ByVal Slt As Integer)
        With Access.DataAmzn(Slt)
            If MyCom.IsDbg = False Then Exit Sub
            FormDebug.ListAttr.Items.Clear()
            FormDebug.ListAttr.Items.Add("サイト名　　：" & Site.DataSite(.SiteIndex).Name)
            FormDebug.ListAttr.Items.Add("商品名　　　：" & .ItemName)
            FormDebug.ListAttr.Items.Add("商品コード　：" & .ItemCode)
            FormDebug.ListAttr.Items.Add("販売価格　　：" & Format(.Price, "#,##0 円"))
            FormDebug.ListAttr.Items.Add("詳細URL 　　：" & .DetailPageURL)
            FormDebug.ListAttr.Items.Add("アフィリURL ：" & .AffiliateUrl)
            FormDebug.ListAttr.Items.Add("選択肢　　　：" & .Choice)
            FormDebug.ListAttr.Items.Add("販売期間　　：" & .TimeSale(0) & "～" & .TimeSale(1))
            FormDebug.ListAttr.Items.Add("在庫　　　　：" & Choose(.Availability + 1, "あり", "無し", "不明"))
            FormDebug.ListAttr.Items.Add("有効フラグ　：" & If(.Enabled, "○", "×"))
        End With
    End Sub

    ''' <summary>
    ''' The wait is about 15 seconds in total, not per loop, because all three loops compare against
    ''' the same start tick W00. The first two loops wait for IsBusy to clear and for ReadyState to
    ''' reach Complete, and the third waits for a Document. DoEvents lets the control keep loading
    ''' on this same thread.
    ''' </summary>
    Public Function Aws_OrderWaitAndGetHTML(ByVal ObjIE As WebBrowser) As String
        Dim Doc As HtmlDocument = Nothing

        Program.StatusBar_NetworkAccess(True)
        Application.DoEvents()

        Dim W00 As Integer = Environment.TickCount
        Do While ObjIE.IsBusy
            If W00 + 15000 <= Environment.TickCount Then Exit Do
            Application.DoEvents()
        Loop
        Do While ObjIE.ReadyState <> WebBrowserReadyState.Complete
            If W00 + 15000 <= Environment.TickCount Then Exit Do
            Application.DoEvents()
        Loop

        Do
            Doc = ObjIE.Document
            If Doc IsNot Nothing Then Exit Do
            If W00 + 15000 <= Environment.TickCount Then Exit Do
            Application.DoEvents()
        Loop

        Program.StatusBar_NetworkAccess(False)

        ' A document without a body also counts as failure, so the caller gets an empty string
        ' rather than an exception.
        If Doc Is Nothing OrElse Doc.Body Is Nothing Then
            Program.PrintC("x Html Acquisition failure", True)
            Return ""
        Else
            Return Doc.Body.InnerHtml
        End If

    End Function

    ''' <summary>
    ''' Uses the same shared deadline as Aws_OrderWaitAndGetHTML, but the limit is a parameter and
    ''' MyCom.WaitTime pauses between polls. The last loop also waits until Body exists.
    ''' </summary>
    Public Function Aws_OrderWaitAndGetHTML_for_Object(ByVal ObjIE As WebBrowser,
                                                       Optional ByVal TimeOutLimit As Long = 15000) As String
        Dim Doc As HtmlDocument = Nothing

        Program.StatusBar_NetworkAccess(True)
        Application.DoEvents()

        Dim W00 As Integer = Environment.TickCount
        Do While ObjIE.IsBusy
            If W00 + TimeOutLimit <= Environment.TickCount Then Exit Do
            MyCom.WaitTime(100, True, False)
        Loop
        Do While ObjIE.ReadyState <> WebBrowserReadyState.Complete
            If W00 + TimeOutLimit <= Environment.TickCount Then Exit Do
            MyCom.WaitTime(100, True, False)
        Loop

        Do
            Doc = ObjIE.Document
            If Doc IsNot Nothing AndAlso Doc.Body IsNot Nothing Then Exit Do
            If W00 + TimeOutLimit <= Environment.TickCount Then Exit Do
            MyCom.WaitTime(100, True, True)
        Loop

        Program.StatusBar_NetworkAccess(False)

        ' Only a missing Document is logged here; a missing Body is left to the On Error Resume
        ' Next below.
        If Doc Is Nothing Then
            Program.PrintC("x Html Acquisition failure", True)
            Return ""
        End If

        On Error Resume Next
        Return Doc.Body.InnerHtml


    End Function

    ''' <summary>
    ''' Skips the IsBusy and ReadyState waits and returns as soon as any document with a body
    ''' exists, so the HTML can come from a page that is still loading.
    ''' </summary>
    Public Function Aws_OrderWaitAndGetHTML_Rapid(ByVal ObjIE As WebBrowser,
                                                  Optional ByVal TimeOutLimit As Long = 15000) As String
        Dim Doc As HtmlDocument = Nothing

        Program.StatusBar_NetworkAccess(True)
        Application.DoEvents()

        Dim W00 As Integer = Environment.TickCount
        Do
            Doc = ObjIE.Document
            If Doc IsNot Nothing AndAlso Doc.Body IsNot Nothing Then Exit Do
            If W00 + TimeOutLimit <= Environment.TickCount Then Exit Do
            MyCom.WaitTime(100, True, True)
        Loop

        Program.StatusBar_NetworkAccess(False)

        If Doc Is Nothing Then
            Program.PrintC("x Html Acquisition failure", True)
            Return ""
        End If

        On Error Resume Next
        Return Doc.Body.InnerHtml


    End Function


    ''' <summary>
    ''' Yahoo.co.jpの商品ページ上でカートボタンが出現するのを待って、HTML-Sourceを取得する
    ''' </summary>
    Public Function Aws_OrderWaitAndGetHTML_forYahooItemPage(ByVal ObjIE As Object,
                                                             Optional ByVal TimeOutLimit As Integer = 15000) As String
        ' ObjIE is typed Object, so ObjIE.Document is resolved at run time.
        Dim Doc As HtmlDocument = Nothing

        Program.StatusBar_NetworkAccess(True)
        Application.DoEvents()

        Dim W00 As Integer = Environment.TickCount
        Do
            Doc = ObjIE.Document

            ' The five lookups run in order on each poll, and each runs only while nothing has
            ' been found yet. The loop ends as soon as any one matches, which covers both the
            ' in-stock and out-of-stock page layouts.
            If Doc IsNot Nothing AndAlso Doc.Body IsNot Nothing Then

                ' カートボタンを探してみる
                Dim E_btn As HtmlElement = MyIE.GetElementByTagAlt(Doc, "INPUT", "カートに入れる")       ' 在庫が有る場合
                If E_btn Is Nothing Then E_btn = MyIE.GetElementByTagAlt(Doc, "INPUT", "予約受付中です。")      ' 在庫が無い場合
                If E_btn Is Nothing Then E_btn = MyIE.GetElementByIDWait(Doc, "dcCartId", 0)                    ' 在庫が無い場合
                If E_btn Is Nothing Then E_btn = MyIE.GetElementByClass(Doc, "elCartButton elButton")        ' 在庫有の場合
                If E_btn Is Nothing Then E_btn = MyIE.GetElementByClass(Doc, "elReserveButton elButton")     ' 在庫が無い場合
                If E_btn IsNot Nothing Then Exit Do

            End If


            ' If no button appears before the limit, the HTML of whatever document is loaded is
            ' still returned.
            If W00 + TimeOutLimit <= Environment.TickCount Then Exit Do
            MyCom.WaitTime(100, True, True)
            Application.DoEvents()
        Loop

        Program.StatusBar_NetworkAccess(False)

        If Doc Is Nothing Then
            Program.PrintC("x Html Acquisition failure", True)
        Else
            ' If reading the body fails, execution continues to the empty-string return below.
            On Error Resume Next
            Return Doc.Body.InnerHtml
        End If

        Return ""

    End Function


End Module
