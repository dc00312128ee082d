' Task-list jobs of the main window as FormMain joins them: the task button's sorts and bulk hold,
' the range menu on a multi-selection, task-list files saved and opened again, and the options
' dialog FormChoice built from a product's Choice tags and written back.
Imports System.Windows.Forms

<Collection("FormMain")>
Public Class TaskListTests
    ' The program's default form instances, as its own code reaches them.
    Private Shared ReadOnly Property Main As FormMain = TalveBex.My.MyProject.Forms.FormMain
    Private Shared ReadOnly Property Opt As FormOption = TalveBex.My.MyProject.Forms.FormOption
    Private Shared ReadOnly Property Chc As FormChoice
        Get
            Return TalveBex.My.MyProject.Forms.FormChoice
        End Get
    End Property

    Private Shared Function NewTask(Title As String, Site As String, Url As String, Price As Decimal, Stock As Integer,
                                    Status As Integer, Action As Integer) As Order.TYPE_TASK
        Dim T As New Order.TYPE_TASK
        T.Title = Title : T.Site = Site : T.CheckPageURL = Url : T.AffiliateUrl = Url
        T.Price = Price : T.Stock = Stock : T.Status = Status : T.Action = Action
        T.Enabled = True : T.BuyPrice = 0 : T.IntervalLevel = Order.INTERVAL_LEVEL.LOW : T.Interval = 300
        T.OrderQuant = 1 : T.OrderCount = 1
        Return T
    End Function

    ' Five tasks on three shops; the list is shown in the grid as the program does after loading.
    Private Shared Sub FillList()
        If Site.DataSite Is Nothing Then Site.Site_Init()
        If MyCom.AppExeName Is Nothing Then MyCom.AppExeName = "TalveBex.exe"   ' as InitCommon sets it at start
        Order.ListTask = {
            NewTask("ｂ商品", "楽天市場", "http://item.rakuten.co.jp/s/b/", 3300, Order.STOCK.ORDER_IMPOSSIBLE, Order.STATUS.COMPLETE, Order.ACTION.MESSAGE),
            NewTask("Ａ商品", "楽天ブックス", "http://books.rakuten.co.jp/rb/17654321/", 1760, Order.STOCK.ORDER_POSSIBLE, Order.STATUS.TOUR, Order.ACTION.AUTO),
            NewTask("ｃ商品", "楽天ビック", "http://biccamera.rakuten.co.jp/item/4549995000017/", 12800, Order.STOCK.UNKNOWN, Order.STATUS.HALT, Order.ACTION.MAIL),
            NewTask("Ｄ商品", "楽天ブックス", "http://books.rakuten.co.jp/rb/17654322/", 2200, Order.STOCK.ORDER_IMPOSSIBLE, Order.STATUS.FAULT, Order.ACTION.MESSAGE),
            NewTask("e商品", "楽天市場", "http://item.rakuten.co.jp/s/e/", 4980, Order.STOCK.ORDER_POSSIBLE, Order.STATUS.HALT, Order.ACTION.MAIL)}
        Order.Order_DispTask()
        Order.Order_DispTaskCursor(0)
    End Sub

    Private Shared Function Titles() As String
        Return String.Join(",", Array.ConvertAll(Order.ListTask, Function(T) T.Title.Substring(0, 1)))
    End Function

    <Fact>
    Public Sub TaskButtonSortsByEachKeyAndHoldsOrReleasesAll()
        Dim Expect As New Dictionary(Of String, String) From {
            {"ソート：状態", "ｃ,e,Ａ,ｂ,Ｄ"}, {"ソート：在庫あり", "Ａ,e,ｂ,Ｄ,ｃ"}, {"ソート：在庫なし", "ｃ,ｂ,Ｄ,Ａ,e"},
            {"ソート：ショップ毎", "Ａ,Ｄ,ｂ,e,ｃ"}, {"ソート：商品名", "Ａ,Ｄ,ｂ,ｃ,e"}, {"ソート：価格が安い", "Ａ,Ｄ,ｂ,e,ｃ"},
            {"ソート：価格が高い", "ｃ,e,ｂ,Ｄ,Ａ"}, {"ソート：動作", "Ａ,ｃ,e,ｂ,Ｄ"}}
        Dim Menu As ToolStripSplitButton = Main.TsSplitButtonTask
        For Each Key As String In Expect.Keys
            FillList()
            Menu.DropDownItems.Cast(Of ToolStripItem).First(Function(I) I.Text = Key).PerformClick()
            Assert.Equal(Key & " " & Expect(Key), Key & " " & Titles())
            Assert.Equal(5, Main.GridTask.RowCount)
        Next

        FillList()
        Menu.DropDownItems.Cast(Of ToolStripItem).First(Function(I) I.Text = "全タスクを保留にする").PerformClick()
        Assert.All(Order.ListTask, Sub(T) Assert.False(T.Enabled))
        Menu.DropDownItems.Cast(Of ToolStripItem).First(Function(I) I.Text = "全タスクを保留解除(有効に)する").PerformClick()
        Assert.All(Order.ListTask, Sub(T) Assert.True(T.Enabled))
    End Sub

    <Fact>
    Public Sub SortAndAltArrowsLeaveAnEmptyListAsItIs()
        FillList()
        Order.Order_ListClear()                                                 ' what 全て削除 does once confirmed
        Main.TsSplitButtonTask.DropDownItems.Cast(Of ToolStripItem).First(Function(I) I.Text = "ソート：状態").PerformClick()
        GetType(FormMain).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            Invoke(Main, {New KeyEventArgs(Keys.Alt Or Keys.Up)})
        Assert.Null(Order.ListTask)
        Assert.Equal(0, Main.GridTask.RowCount)
    End Sub

    <Fact>
    Public Sub AltArrowsWithNoRowSelectedLeaveTheListAsItIs()
        For Each Key As Keys In {Keys.Up, Keys.Down}
            FillList()
            Main.GridTask.ClearSelection()                                      ' Ctrl+click on the one selected row
            GetType(FormMain).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                Invoke(Main, {New KeyEventArgs(Keys.Alt Or Key)})
            Assert.Equal("ｂ,Ａ,ｃ,Ｄ,e", Titles())
        Next
    End Sub

    ' The range menu's ItemClicked, as the menu raises it for a clicked entry (Mono's PerformClick
    ' does not reach a context menu's ItemClicked).
    Private Shared Sub ClickRange(Name As String)
        Dim Item As ToolStripItem = Main.MenuTaskListRange.Items(Name)
        GetType(FormMain).GetMethod("MenuTaskListRange_ItemClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            Invoke(Main, {Main.MenuTaskListRange, New ToolStripItemClickedEventArgs(Item)})
    End Sub

    <Fact>
    Public Sub RangeMenuActsOnEverySelectedRowOnly()
        FillList()
        Main.GridTask.Rows(1).Selected = True
        Main.GridTask.Rows(3).Selected = True
        ClickRange("MenuItemRangeHold")
        Assert.Equal({False, False, True, False, True}, Array.ConvertAll(Order.ListTask, Function(T) T.Enabled))
        Assert.Equal({0, 1, 3}, MyGrd.GetSelectedRowsIndex(Main.GridTask, SortOrder.Ascending))

        ClickRange("MenuItemRangeHoldCancel")
        Assert.All(Order.ListTask, Sub(T) Assert.True(T.Enabled))
        Order.ListTask(2).Status = Order.STATUS.COMPLETE
        ClickRange("MenuItemRangeTaskReset")
        Assert.Equal({0, 0, 2, 0, 0}, Array.ConvertAll(Order.ListTask, Function(T) T.Status))

        ClickRange("MenuItemRangeRemove")
        Assert.Equal("ｃ,e", Titles())
        Assert.Equal(2, Main.GridTask.RowCount)
    End Sub

    <Fact>
    Public Sub SavedTaskListOpensAgainWithItsTasks()
        Dim Path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString & ".tsk")
        FillList()
        Order.ListTask(0).BuyPrice = 3000
        Order.ListTask(0).Enabled = False
        Order.ListTask(2).FlagStr = "Choice=2(カラー)" & vbCrLf & "Bタイプ(ラジオボタン)"
        Dim Saved() As Order.TYPE_TASK = CType(Order.ListTask.Clone(), Order.TYPE_TASK())
        Order.Order_ListSave(Path)

        Order.Order_ListNew()
        Assert.Null(Order.ListTask)
        Order.Order_ListLoad(Path)
        Assert.Equal(Path, Program.OptLastTaskListFile)
        ' A task saved while touring comes back halted; the others keep their state.
        Assert.Equal(5, Order.ListTask.Length)
        For N As Integer = 0 To 4
            Assert.Equal({Saved(N).Title, Saved(N).Site, Saved(N).CheckPageURL}, {Order.ListTask(N).Title, Order.ListTask(N).Site, Order.ListTask(N).CheckPageURL})
            Assert.Equal(Saved(N).Price, Order.ListTask(N).Price)
        Next
        Assert.Equal(3000D, Order.ListTask(0).BuyPrice)
        Assert.False(Order.ListTask(0).Enabled)
        Assert.Equal(Saved(2).FlagStr, Order.ListTask(2).FlagStr)
        Assert.Equal(Order.STATUS.HALT, CType(Order.ListTask(1).Status, Order.STATUS))
        Assert.Equal(Order.STATUS.FAULT, CType(Order.ListTask(3).Status, Order.STATUS))
        Assert.Equal(5, Main.GridTask.RowCount)

        ' An empty list saved over the file deletes it.
        Order.Order_ListClear()
        Order.Order_ListSave(Path)
        Assert.False(IO.File.Exists(Path))
    End Sub

    <Fact>
    Public Sub ChoiceTagsFromThePageBecomeRowsAndTheChosenLinesComeBack()
        If Site.DataSite Is Nothing Then Site.Site_Init()
        Dim Htm As String = "<span class=""choice"">カラー</span><select name=""choice""><option value=""r"">赤</option><option value=""b"">青</option></select>" &
            "<span class=""choice"">ギフト</span><span><input type=""checkbox"" name=""g"" value=""%A5%E9%A5%C3%A5%D4%A5%F3%A5%B0""></span>" &
            "<input value=""Aタイプ"" type=""radio"" name=""inventory_id""><input value=""Bタイプ"" type=""radio"" name=""inventory_id"">"
        Dim Tags As String = Site.SiteGet_Choice(Site.SiteGet_Index("楽天市場"), Htm)
        Assert.Equal("<CHOICE><カラー><2><赤><青><CHECKBOX><%A5%E9%A5%C3%A5%D4%A5%F3%A5%B0><ラジオボタン><2><Aタイプ><Bタイプ><END>", Tags)
        Access.DataAmzn(1).Choice = Tags
        Opt.LabelChoice.Text = "未設定"

        Dim Rows As New List(Of String)
        Dim Pick As EventHandler =
            Sub(s, e) Chc.BeginInvoke(
                Sub()
                    For I As Integer = 0 To Choice.CountChoiceSubject - 1
                        Rows.Add(Chc.LabelChoice(I).Text & "=" & String.Join("/", Chc.ComboChoice(I).Items.Cast(Of Object)) & "@" & Chc.ComboChoice(I).Text)
                        Chc.ComboChoice(I).SelectedIndex = Chc.ComboChoice(I).Items.Count - 1
                    Next
                    Chc.ButtonDecide.PerformClick()
                End Sub)
        AddHandler Chc.Shown, Pick
        Choice.Choice_DispForm()
        Assert.Equal({"カラー=赤/青@赤", "ラッピング=チェックしない/チェックする@チェックしない", "ラジオボタン=Aタイプ/Bタイプ@Aタイプ"}, Rows.ToArray())
        Assert.Equal("2(カラー)" & vbCrLf & "2([CHECKBOX]ラッピング)" & vbCrLf & "Bタイプ(ラジオボタン)", Opt.LabelChoice.Text)

        ' Opened again, the rows start from the chosen lines; 選択解除 sets the label back.
        Rows.Clear()
        Dim Reopen As EventHandler =
            Sub(s, e) Chc.BeginInvoke(
                Sub()
                    For I As Integer = 0 To Choice.CountChoiceSubject - 1
                        Rows.Add(Chc.ComboChoice(I).Text)
                    Next
                    Chc.ButtonRemove.PerformClick()
                End Sub)
        AddHandler Chc.Shown, Reopen
        Choice.Choice_DispForm()
        Assert.Equal({"青", "チェックする", "Bタイプ"}, Rows.ToArray())
        Assert.Equal("未設定", Opt.LabelChoice.Text)
    End Sub
End Class
