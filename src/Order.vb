Imports TalveBex.Access
Imports TalveBex.Site
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
''' <summary>
''' Watches registered product pages and, when an item becomes orderable within its price condition,
''' shows a dialog, sends mail or places an automatic order. The task list lives in the shared
''' ListTask array, whose indexes match the rows of FormMain.GridTask. Order_TourStart prepares
''' tasks and the UI and starts TimerTour. Each Order_TourEngine call then checks at most one task
''' and restarts the timer, until Order_TourStop halts the tour. Load, save, add, remove, swap,
''' slide and sort keep ListTask and the grid in step, and Order_DispReady / Order_DispReadyChange
''' fill FormOption from a fetched item or an existing task.
''' </summary>
Module Order
    ''' <summary>
    ''' Order_ListLoad enforces this cap by cutting a loaded list down to its first 10000 tasks.
    ''' </summary>
    Public Const LIMIT_TASK         As Integer = 10000                  ' この数でざっくり制限。
    ''' <summary>
    ''' Order_TourStart and Order_TourEngine both reset TimerTour.Interval to this value before
    ''' re-enabling the timer, so each tick is 250 ms apart.
    ''' </summary>
    Public Const INTERVAL_TIMER     As Integer = 250                    ' タイマー間隔固定（ms）

    ''' <summary>
    ''' When a check finds a future time-sale start, the task's LastTime is moved back by Interval
    ''' plus this many seconds, so its next check falls this many seconds before the sale opens.
    ''' </summary>
    Public Const READY_TERM_TIMESALE As Integer = 14                   ' 対象タイムセール開始１４秒前から準備


    ''' <summary>
    ''' Nothing means there are no tasks, and every routine here tests IsNothing before using
    ''' UBound. Index N is also row N of FormMain.GridTask, so any reordering must be followed by
    ''' Order_DispTask or Order_DispTaskLine.
    ''' </summary>
    Public ListTask() As TYPE_TASK                                     ' 監視対象リスト
    ''' <summary>
    ''' After each check this is set to the index after the task just checked, wrapping to 0 past
    ''' the end. Order_TourStart resets it to 0.
    ''' </summary>
    Public LastTask As Integer                                         ' 前回終了時調査していた次の項目


    ' 巡回チェック方式
    Public Enum CHECK_METHOD
        ''' <summary>
        ''' No routine in this module reads these values.
        ''' </summary>
        MSXML_GET = 0
        SERVER_GET = 1
        DLL = 2
        INTERNAL = 3
    End Enum

    ' タスク保持用構造体
    <Serializable> Public Structure TYPE_TASK
        ''' <summary>
        ''' Every field of this structure is written by BinaryFormatter in Order_ListSave and read
        ''' back in Order_ListLoad, so renaming, retyping or removing a field affects reading task
        ''' lists that were already saved.
        ''' </summary>
        Public Title As String                                             ' 商品名


        ''' <summary>
        ''' Looked up through SiteGet_Index to find the DataSite entry. Order_ListLoad drops a task
        ''' whose site name returns -1.
        ''' </summary>
        Public Site As String                                              ' サイト
        Public Code As String                                              ' 購入コード
        ''' <summary>
        ''' Order_TourEngine applies the sign rule. 0 accepts any price. 3000 accepts a fetched
        ''' price from 1 to 3000. -3000 accepts any fetched price of 3000 or more.
        ''' </summary>
        Public BuyPrice As Decimal                                         ' 上限価格 0なら無制限、負なら反転条件
        ''' <summary>
        ''' Holds a STATUS value. Order_TourEngine only checks tasks in TOUR, and the tour ends once
        ''' no task is left in TOUR.
        ''' </summary>
        Public Status As Integer                                           ' ステータス
        Public Stock As Integer                                            ' 在庫状況
        ''' <summary>
        ''' Holds an ACTION value and chooses dialog, mail or automatic order when the item is found
        ''' orderable.
        ''' </summary>
        Public Action As Integer                                           ' 発見時の処理
        Public Alarm As Boolean                                            ' 発見時に警告(True:警告する False:警告しない)
        Public Enabled As Boolean                                          ' 巡回対象（True:有効 False:無効）
        ''' <summary>
        ''' The countdown is Interval minus the seconds since this time. Order_TourEngine may also
        ''' set it into the future to delay or schedule the next check.
        ''' </summary>
        Public LastTime As Date                                            ' 最終アクセス時刻
        Public LastTimeOrderSuccess As Date                                ' 最終注文成功時刻
        ''' <summary>
        ''' Order_TourStart turns this into Interval. Levels of 1 or below take the site's
        ''' RapidInterval, and higher levels are used as a number of seconds.
        ''' </summary>
        Public IntervalLevel As INTERVAL_LEVEL                             ' 巡回間隔のレベル
        ''' <summary>
        ''' Seconds between checks. Order_TourStart recomputes it from IntervalLevel each time a
        ''' tour starts.
        ''' </summary>
        Public Interval As Integer                                         ' 巡回間隔（秒）
        ''' <summary>
        ''' Decremented only after a successful automatic order. Reaching 0 or below marks the task
        ''' COMPLETE.
        ''' </summary>
        Public OrderCount As Integer                                       ' 巡回回数（０になったら終了）
        Public OrderQuant As Integer                                       ' 注文個数
        Public Price As Decimal                                            ' 価格
        Public CheckPageURL As String                                      ' チェック対象URL
        Public AffiliateUrl As String                                      ' アフィリエイトURL
        Public Flags As Long                                               ' オプションフラグ
        ''' <summary>
        ''' A comma-separated list of Name=Value pairs. Order_ListAdd writes "Choice=..." here, and
        ''' GetTextParam reads it back for the automatic order and for the edit dialog.
        ''' </summary>
        Public FlagStr As String                                           ' 未記録
        Public DummyStr_0 As String                                        ' 未記録
        Public DummyStr_1 As String                                        ' 未記録
        Public DummyStr_2 As String                                        ' 未記録
        Public DummyStr_3 As String                                        ' 未記録
        Public DummyStr_4 As String                                        ' 未記録
        Public DummyStr_5 As String                                        ' 未記録
        Public DummyStr_6 As String                                        ' 未記録
        Public DummyStr_7 As String                                        ' 未記録
        Public DummyStr_8 As String                                        ' 未記録
        Public DummyStr_9 As String                                        ' 未記録
        Public DummyInt_0 As Integer                                       ' 未記録
        Public DummyInt_1 As Integer                                       ' 未記録
        Public DummyInt_2 As Integer                                       ' 未記録
        Public DummyInt_3 As Integer                                       ' 未記録
        Public DummyInt_4 As Integer                                       ' 未記録
        Public DummyInt_5 As Integer                                       ' 未記録
        Public DummyInt_6 As Integer                                       ' 未記録
        Public DummyInt_7 As Integer                                       ' 未記録
        Public DummyInt_8 As Integer                                       ' 未記録
        ''' <summary>
        ''' Only PeriodFinal is tested by Order_TourEngine, and only when this flag is True.
        ''' PeriodStart is not used to delay checks.
        ''' </summary>
        Public UsePeriod As Boolean                                        ' 期間の指定を使う
        Public Dummy_Bool As Boolean                                       ' 未記録
        ''' <summary>
        ''' Order_ListAdd truncates the picker value to whole minutes with zero seconds.
        ''' </summary>
        Public PeriodStart As Date                                         ' 期間開始時  （巡回開始指定）
        ''' <summary>
        ''' Monitoring stops at the first check on or after one minute past this time.
        ''' </summary>
        Public PeriodFinal As Date                                         ' 期間終了時  （巡回終了所定）
        Public DummyDec_0 As Decimal                                       ' 未記録
        Public DummyDec_1 As Decimal                                       ' 未記録
        Public DummyDec_2 As Decimal                                       ' 未記録
        Public DummyDec_3 As Decimal                                       ' 未記録
        Public DummyDec_4 As Decimal                                       ' 未記録
        Public DummyDec_5 As Decimal                                       ' 未記録
        Public DummyDec_6 As Decimal                                       ' 未記録
        Public DummyDec_7 As Decimal                                       ' 未記録
        Public DummyDec_8 As Decimal                                       ' 未記録
    End Structure

    ' 巡回間隔レベル
    Public Enum INTERVAL_LEVEL
        ''' <summary>
        ''' The numbers are seconds. Order_TourStart uses values above 1 directly as Interval.
        ''' RAPID, UNLIMITED and MAX are all 1 or below, so they fall back to the site's
        ''' RapidInterval.
        ''' </summary>
        RAPID = 1                                                          ' 秒数の指定テスト
        FAST = 10
        MIDDLE = 30
        LOW = 60
        DULL = 300
        DULLEST = 600
        ''' <summary>
        ''' CorrectInterval rewrites CHECK and UNLIMITED levels to DULLEST when a list is loaded.
        ''' Order_TourEngine uses CHECK's value, 1800 s, as the upper bound for scheduling a wait
        ''' before a time sale.
        ''' </summary>
        CHECK = 1800
        UNLIMITED = 0
        ''' <summary>
        ''' MAX has the same value as RAPID, so a Select Case on the level treats them alike.
        ''' </summary>
        MAX = 1
    End Enum

    ' タスクステータス
    Public Enum STATUS
        ''' <summary>
        ''' Order_TourStop moves every task that is not COMPLETE or FAULT to HALT, so FAULT and
        ''' COMPLETE survive a stop while TOUR and CHECKING do not.
        ''' </summary>
        HALT = 0
        TOUR = 1                                                           ' 欠品 巡回中または巡回予定
        COMPLETE = 2                                                       ' 巡回完了
        CHECKING = 3
        FAULT = 4                                                          ' エラーのため保留中
        MAX = 5
    End Enum

    ' 状態
    Public Enum STOCK
        ''' <summary>
        ''' Order_DispTaskLine passes Stock + 1 to Choose, so 0, 1 and 2 select the possible,
        ''' impossible and unknown images in that order.
        ''' </summary>
        ORDER_POSSIBLE = 0
        ORDER_IMPOSSIBLE = 1
        UNKNOWN = 2
        MAX = 3
    End Enum

    ' 巡回時アクション
    Public Enum ACTION
        ''' <summary>
        ''' These values double as indexes into FormOption.RadioAction, and Order_DispReadyChange
        ''' checks RadioAction(Action) directly.
        ''' </summary>
        MESSAGE = 0
        MAIL = 1
        AUTO = 2
        MAX = 3
    End Enum


    ' 巡回開始
    Public Sub Order_TourEngine()
        ' Returns before touching the timer when there are no tasks. The timer stays in whatever
        ' state it was in.
        If IsNothing(ListTask) Then Exit Sub                                    ' 監視タスクが登録されていない場合はリターン
        ' The timer is stopped for the whole pass, so a slow page fetch cannot start an
        ' overlapping pass. Every path that does not end the tour re-enables it at the bottom.
        FormMain.TimerTour.Enabled = False                                      ' タイマー停止
        SetThreadExecutionState(1)                                              ' スクリーンセーバー停止
        StatusBar_NetworkAccess(False)                                          ' ネットアクセス表示

        Dim FlagEndRecent As Boolean
        Dim FlagChecked As Boolean                                              ' タスクを一つ巡回したか
        Dim NumTour As Integer                                                  ' 巡回中タスクの検索用

        ' Builds a sort key of seconds left until each task is due. For example, Interval 60 with
        ' a last check 45 s ago gives 15, and 80 s ago gives -20. Tasks not in TOUR get
        ' Long.MaxValue so they sort last.
        Dim IndexList(UBound(ListTask)) As Long                                 ' ソート用秒数リスト
        For Num As Integer = 0 To UBound(ListTask)                             ' 有効なタスクだけ、前回巡回からの経過秒を入れる
            With ListTask(Num)
                If .Status = STATUS.TOUR Then
                    IndexList(Num) = .Interval - DateDiff("s", .LastTime, Now)
                Else
                    IndexList(Num) = Long.MaxValue
                End If
            End With
        Next
        ' SortList(n) is the ListTask index of the n-th most overdue task. The loop below walks
        ' tasks in that order.
        Dim SortList() As Integer = Get_SortLong(IndexList, SortOrder.Ascending)  ' ソート実行

        For Num As Integer = 0 To UBound(ListTask)                              ' 巡回開始 有効未完了のタスクだけ判定
            Dim FlagTour As Boolean                                             ' このタスクを巡回するか
            Dim FlagOrder As Boolean                                            ' 注文完了したか
            Dim CauseFault As String                                            ' オートオーダーの失敗原因
            Dim Site As Integer                                                 ' サイトインデックス番号
            ' Index is the real ListTask index. Num is only the position in the overdue order.
            Dim Index As Integer = SortList(Num)                                ' タスク番号はソート順
            Dim WillWait As Long                                                ' 現在時間から次までの待機秒数
            Dim Interval As Long                                                ' サイト毎に設定されたアクセス待機間隔

            With ListTask(Index)
                FlagTour = False                                                ' タスク処理 タスク有効且つ巡回停止中のタスクを対象とする
                ' WillWait holds the seconds since the last check, not a wait. The task is due
                ' once that reaches Interval.
                WillWait = DateDiff("s", .LastTime, Now)
                If .Interval <= WillWait Then FlagTour = True                   ' 途中で追加された商品の場合、即対象
                ' Only TOUR keeps FlagTour. The four other statuses clear it even if the task is
                ' due.
                Select Case .Status                                             ' 中断中のタスク以外対象外
                    Case STATUS.HALT : FlagTour = False
                    Case STATUS.COMPLETE : FlagTour = False
                    Case STATUS.CHECKING : FlagTour = False
                    Case STATUS.FAULT : FlagTour = False
                End Select

                ' Refreshes the countdown cell of each TOUR task visited. Because the loop ends
                ' after the first checked task, only tasks ahead of it in overdue order are
                ' refreshed on this tick.
                If .Status = STATUS.TOUR Then FormMain.GridTask.Rows(Index).Cells("tCOUNT").Value = Order_ListGetNextTimeString(Index)

                ' Sites keep their own throttle state in DataSite. The two tests below can veto a
                ' due task without changing its LastTime, so it stays overdue and is retried on a
                ' later tick.
                Site = SiteGet_Index(.Site)                                     ' サイトごとのアクセス間隔検査
                Interval = DataSite(Site).RapidInterval
                ' Enforces the minimum gap between any two accesses to the same site. For example,
                ' with RapidInterval 10 and the last access 7 s ago, the check is skipped.
                If DateDiff("s", DataSite(Site).LastAccess, Now) < Interval Then FlagTour = False ' 検査対象サイトがアクセス規定数を越していない場合は巡回見送り

                ' Minute of the day, 0 to 1439. For example, 13:05 gives 785. LimitTable is
                ' indexed by this value, so each minute of the day has its own access budget.
                Dim NowMinute As Integer = (Now.Hour * 60) + Now.Minute        ' アクセス規定数の分割管理
                Dim IdxMinute As Integer = (DataSite(Site).LastAccess.Hour * 60) + DataSite(Site).LastAccess.Minute
                ' CntInMinute counts accesses within the current minute only. It is reset when the
                ' site's last access fell in a different minute of the day.
                If IdxMinute <> NowMinute Then DataSite(Site).CntInMinute = 0
                ' Skips the check once the site has used up this minute's budget. For example, a
                ' limit of 3 with CntInMinute already 3 blocks further checks until the minute
                ' changes.
                If DataSite(Site).LimitTable(NowMinute) <= DataSite(Site).CntInMinute Then FlagTour = False

                If FlagTour = True Then                                         ' ***** タスク巡回処理 *****
                    ' The Do...Loop runs once. Every branch ends with Exit Do, which acts as an
                    ' early exit to the shared bookkeeping after the loop.
                    Do
                        FormMain.GridTask.Rows(Index).Cells("tSTATUS").Value = My.Resources.STATUS_CHECKING ' チェック中である事を表示
                        FormMain.GridTask.Rows(Index).Cells("tCOUNT").Value = "--:--" '  次の見込み時間をユーザーに見せない
                        PrintC("Check state of " & .Title, False)               ' 標準出力ステータスバーを更新
                        PrintL(.Title & " の商品情報をチェック… [" & Trim(DataSite(Site).CntInMinute + 1) & " / " & Trim(DataSite(Site).LimitTable(NowMinute)) & "]")

                        ' OPT_TEMP is the scratch slot for the tour. It is cleared first so no
                        ' value from a previous task's fetch can leak into this one. The mail and
                        ' order routines called below read the price and time-sale data from this
                        ' slot.
                        DataAmzn(OPT_TEMP) = DataAmznClear                      ' チェック用Amazonデータをクリア
                        Site_GetSpecification(OPT_TEMP, .CheckPageURL)          ' サイト情報を取得

                        ' The period test runs after the page fetch, so an expired task still
                        ' costs one access before it is halted.
                        If (.UsePeriod = True) _
                        AndAlso (.PeriodFinal <> Nothing) Then                  ' 監視期間設定が設定されている場合の処理

                            ' One minute is added to PeriodFinal. For example, a final time of
                            ' 18:00 halts the task on the first check at or after 18:01.
                            Dim CurrentPeriod As Date = DateAdd(DateInterval.Minute, 1, .PeriodFinal)
                            If CurrentPeriod <= Now Then
                                .Status = STATUS.HALT                           ' 　終了時間を越している場合は処理終了　
                                Order_DispTaskLine(Index, True)
                                PrintL(.Title & " は、監視期間を過ぎたので監視を停止しました。")
                                Status_Disp(.Title & " は、監視期間を過ぎたので監視を停止。", "ｉ", 5)
                                Exit Do
                            End If
                        End If

                        ' Outside debug mode, any run-time error from here to the end of the
                        ' procedure is skipped and execution continues with the next statement.
                        If IsDbg = False Then
                            On Error Resume Next
                        End If

                        If DataAmzn(OPT_TEMP).Availability = STOCK.ORDER_POSSIBLE Then ' 在庫あり

                            ' Non-digit characters are stripped before parsing. If the result is
                            ' not numeric, CheckPrice becomes Decimal.MaxValue, which fails any
                            ' positive cap but meets any negative floor.
                            Dim CheckPriceString As String = RemoveNotNumeric(DataAmzn(OPT_TEMP).Price)
                            Dim CheckPrice As Decimal = If(IsNumeric(CheckPriceString), CDec(CheckPriceString), Decimal.MaxValue)
                            ' Three ways to accept the price. BuyPrice 0 accepts any price. A
                            ' positive BuyPrice needs 0 < price ≤ BuyPrice. A negative BuyPrice
                            ' needs price ≥ |BuyPrice|, so -5000 accepts 5000 and above.
                            If ((.BuyPrice = 0) _
                            OrElse ((0 < CheckPrice) AndAlso (CheckPrice <= .BuyPrice)) _
                            OrElse ((.BuyPrice < 0) AndAlso (Math.Abs(.BuyPrice) <= CheckPrice))) Then

                                ' 在庫あり
                                If .Alarm = True Then                           ' 入荷により警告
                                    ' The sound is stopped before it is played, so a sound left
                                    ' playing from an earlier find is restarted rather than
                                    ' layered.
                                    MediaStop(OptSound)
                                    SoundPlay(OptSound)
                                End If

                                If IsExt Then                                   ' 入荷による画面復帰処理
                                    SetThreadExecutionState(2)
                                End If

                                ' Cleared before the action runs. Only Order_ActionAutoOrder fills
                                ' it through ByRef, so MESSAGE and MAIL always leave it empty.
                                CauseFault = ""                                 ' 失敗の原因

                                .Stock = STOCK.ORDER_POSSIBLE

                                Select Case .Action                             ' 入荷可能状態になった

                                    ' MESSAGE and MAIL count as success at once. Only AUTO can
                                    ' report failure, through the return value of
                                    ' Order_ActionAutoOrder.
                                    Case ACTION.MESSAGE                         ' 在庫に反応 処理分岐
                                        Order_ActionDispDialog(Index)
                                        FlagOrder = True
                                    Case ACTION.MAIL
                                        Order_ActionSendMail(Index)
                                        FlagOrder = True
                                    Case ACTION.AUTO
                                        FlagOrder = Order_ActionAutoOrder(Index, Site, CauseFault)

                                End Select

                                Select Case .Action                             ' ログ表示
                                    Case TalveBex.Order.ACTION.MESSAGE
                                        PrintL(.Title & " の注文可能を確認しました！")
                                    Case TalveBex.Order.ACTION.MAIL
                                        PrintL(.Title & " の注文可能を確認し、メールを送信しました！")
                                    Case TalveBex.Order.ACTION.AUTO
                                        PrintL(.Title & " の注文可能を確認し、" & .Site & "で、全自動注文しました！")
                                        ' The benchmark is finished only for a successful
                                        ' automatic order. Order_ActionAutoOrder starts it before
                                        ' every attempt.
                                        If FlagOrder Then BenchMark_Finish()
                                End Select

                                ' The tray icon and tooltip change only when the tray already has
                                ' an icon, so the tray keeps its failure or success mark for the
                                ' rest of the tour.
                                If FlagOrder = False Then                       ' Notify toolbar toltip
                                    If CauseFault <> "" Then
                                        PrintL(Replace(CauseFault, vbCrLf, " "))
                                    Else
                                        PrintL("しかし、失敗したようです…")
                                    End If

                                    If FormMain.Tray.Icon IsNot Nothing Then
                                        FormMain.Tray.Icon = TrayIcon(ENUM_TRAY_MODE.FAILURE)
                                        FormMain.Tray.Text = "TalveBex[失敗注文あり]"
                                    End If
                                Else
                                    If FormMain.Tray.Icon IsNot Nothing Then
                                        FormMain.Tray.Icon = TrayIcon(ENUM_TRAY_MODE.SUCCESS)
                                        FormMain.Tray.Text = "TalveBex[成功注文あり]"
                                    End If
                                End If

                                PrintC("", True)                                ' ステータスバークリア

                                ' Automatic success spends one order. For example, OrderCount 2
                                ' becomes 1 and the task stays in TOUR, while 1 becomes 0 and the
                                ' task becomes COMPLETE.
                                If (.Action = ACTION.AUTO) _
                                AndAlso (FlagOrder = True) Then                 ' 自動注文につき、回数を処理
                                    .OrderCount -= 1
                                    If .OrderCount <= 0 Then
                                        .Status = STATUS.COMPLETE
                                    Else
                                        .Status = STATUS.TOUR
                                    End If
                                Else
                                    ' A CauseFault that contains the fatal-error marker text
                                    ' always gives FAULT, whatever OptRetry is.
                                    If InStr(1, CauseFault, "☆致命的エラー") Then ' "☆致命的エラー" 当該商品による致命的なエラーです。この商品の自動注文を取り下げる必要が有ります。
                                        .Status = STATUS.FAULT          ' サイトが系統的なエラーとして判断した場合は全自動失敗扱い
                                    Else
                                        ' MESSAGE and MAIL always succeed, so they always end in
                                        ' COMPLETE. A failed automatic order returns to TOUR only
                                        ' when OptRetry is on, and otherwise becomes FAULT.
                                        .Status = If(FlagOrder = True,                                ' 自動以外は成功失敗問わず、次回は無い
                                            STATUS.COMPLETE,
                                            If(OptRetry = True,                                     ' 失敗しても次があるオプションならば、巡回中に状態を固定
                                                STATUS.TOUR,
                                                STATUS.FAULT))                              ' 次回が無い場合は停止中に状態を固定
                                    End If
                                End If

                                ' A second sound plays only on success. A failure leaves the
                                ' arrival sound as it is.
                                If .Alarm = True Then                           ' 入荷により警告 終了通知
                                    If FlagOrder Then
                                        MediaStop(OptSound)
                                        SoundPlay(OptSoundSuccess)
                                    End If
                                End If

                                ' With OptOnlyOnce, the first success ends the whole tour. A
                                ' checked shutdown button sets FlagShutdown, and the form closes
                                ' further down.
                                If OptOnlyOnce And FlagOrder Then               ' 入荷につき最後の処理
                                    If FormMain.TsButtonShutdown.Checked = True Then FlagShutdown = True
                                    Order_TourStop()                            ' 巡回を完全に停止し終了
                                    Order_TourEngine_SubLoopOut()
                                    FlagEndRecent = True
                                Else
                                    Order_DispTaskLine(Index, True)             ' 継続してます。作法を続ける
                                    Status_Disp(.Title & " の入荷確認！", "！", 5)
                                    FormMain.Enabled = True
                                End If
                                ' Skips the price-mismatch messages below, which are only for an
                                ' in-stock item that failed the price test.
                                Exit Do
                            End If                                              ' 在庫はあるものの、価格にしか引っかからず今回は見送り
                            ' The message is chosen from the task's stored Price and the sign of
                            ' BuyPrice, not from the freshly fetched CheckPrice. A negative stored
                            ' Price counts as unknown.
                            If CDec(0) <= .Price Then
                                If CDec(0) <= .BuyPrice Then
                                    PrintL("入荷していましたが、希望価格より高いため見送りました。")
                                    Status_Disp(.Title & " は、入荷していたものの、希望価格より高かったので見送り。", "ｉ", 5)
                                Else
                                    PrintL("入荷していましたが、希望価格より安いため見送りました。")
                                    Status_Disp(.Title & " は、入荷していたものの、希望価格より安かったので見送り。", "ｉ", 5)
                                End If
                            Else
                                PrintL("入荷していましたが、価格が不明なため見送りました。")
                                Status_Disp(.Title & " は、入荷していたものの、価格が不明だったので見送り。", "ｉ", 5)
                            End If
                            Order_DispTaskLine(Index, True)                     ' 欠品中
                            Exit Do
                        Else
                            ' Out of stock or unknown availability. The task stays in TOUR and
                            ' only the status image goes back to the touring one.
                            FormMain.GridTask.Rows(Index).Cells("tSTATUS").Value = My.Resources.STATUS_TOUR
                            PrintL("まだ入荷していないようです。")
                            Status_Disp(.Title & " は、未入荷です。", "ｉ", 5)
                            Exit Do
                        End If
                    Loop

                    ' Set whenever a task was actually fetched, even if it then halted or skipped.
                    ' It ends the For loop after the shared bookkeeping below, so a tick checks at
                    ' most one task.
                    FlagChecked = True

                    ' LastTime restarts the task's countdown. LastAccess and CntInMinute feed the
                    ' site gap and per-minute tests for the next task on this site.
                    .LastTime = Now                                             ' タスク　チェック終了時刻
                    DataSite(Site).LastAccess = Now
                    DataSite(Site).CntInMinute += 1

                    ' TimeSale(0) is a sale start found by the fetch. If it is still in the
                    ' future, LastTime is set so that LastTime + Interval = start − 14 s, and the
                    ' next check falls 14 s before the start.
                    If Now < DataAmzn(OPT_TEMP).TimeSale(0) Then                ' ＜商品待ち＞タイムセール開始前、タイムセールを見つけていたら
                        .LastTime = DateAdd("s", -.Interval - READY_TERM_TIMESALE, DataAmzn(OPT_TEMP).TimeSale(0)) ' これで　14 秒前に動きます。
                        ' Caps the wait. For example, with Interval 60 and a sale 3 hours away,
                        ' LastTime would be about 10,726 s ahead. That is at least 5 minutes past
                        ' now + 1800 s, so LastTime becomes now + 1800 s and the next check comes
                        ' 1860 s from now.
                        Dim CheckMin As Date = DateAdd("s", INTERVAL_LEVEL.CHECK, Now)
                        If DateDiff("n", CheckMin, .LastTime) >= 5 Then .LastTime = CheckMin
                    ElseIf (DataAmzn(OPT_TEMP).TimeSale(1) <> Nothing) _
                    AndAlso (DataAmzn(OPT_TEMP).TimeSale(1) < Now) Then         ' ＜商品待ち＞タイムセール終了後、最早ここで在庫がなければ
                        ' A known sale end that has already passed puts the task in FAULT. This
                        ' overrides any status set above in this pass.
                        .Status = STATUS.FAULT
                        Order_DispTaskLine(Index, True)
                        PrintL(.Title & " は、販売期間は終了しているので、監視を停止します。")
                        Status_Disp(.Title & " の販売期間は終了しました。", "！", 5)
                    End If
                    ' Mod by the task count wraps the last index back to 0.
                    LastTask = (Index + 1) Mod (UBound(ListTask) + 1)
                End If
            End With

            ' When no task is in TOUR the For loop runs to completion, leaving NumTour one past
            ' UBound. The test below uses that value to find out that nothing is left to tour.
            For NumTour = 0 To UBound(ListTask)                                 ' いずれか一つでも巡回中の物が有ればここをスルー
                If ListTask(NumTour).Status = STATUS.TOUR Then Exit For         ' このタスクが巡回中なら抜ける。
            Next
            If NumTour = UBound(ListTask) + 1 Then '                            （なし）　全タスクが停止中ならば終了処理実行
                If FormMain.TsButtonShutdown.Checked = True Then FlagShutdown = True
                Order_TourStop()                                                ' 巡回を完全に停止し終了
                Order_TourEngine_SubLoopOut()
                FlagEndRecent = True
            End If

            ' Returns without re-enabling the timer, so the tour stays stopped. Order_TourStop has
            ' already cleared the timer and the toolbar state.
            If FlagEndRecent Then
                If FlagShutdown Then
                    PrintL("シャットダウンします。")
                    FormMain.Close()
                End If
                Exit Sub                                    ' 巡回全停止処理
            End If

            ' Leaves after the first checked task. Tasks that were not due or were throttled let
            ' the loop go on to the next one in overdue order.
            If FlagChecked Then Exit For
        Next

        ' Reached when nothing needed checking or one task was checked without ending the tour.
        ' The next tick runs the engine again.
        FormMain.TimerTour.Interval = INTERVAL_TIMER                            ' タイマー再開
        FormMain.TimerTour.Enabled = True

    End Sub
    ''' <summary>
    ''' Shared ending for a finished tour. It re-enables the main form, which an automatic order may
    ''' have left disabled, and shows the halted tray icon if a tray icon exists.
    ''' </summary>
    Public Sub Order_TourEngine_SubLoopOut()
        FormMain.Enabled = True
        If Not FormMain.Tray.Icon Is Nothing Then   ' Notify toolbar toltip
            FormMain.Tray.Icon = TrayIcon(ENUM_TRAY_MODE.HALT)
            FormMain.Tray.Text = "TalveBex[完了]"
        End If
    End Sub

    ' 巡回スタート
    Public Sub Order_TourStart()

        ' Takes the tour from stopped to running: it validates the list, sets each task's status
        ' and interval, fixes the UI for the chosen tour style, and finally starts the timer that
        ' drives Order_TourEngine.
        Dim FlagTour As Boolean                                                                 ' 巡回するタスクがあるか
        Dim FlagOmni7 As Boolean                                                                ' オムニ７の自動注文タスクがあるか
        Dim FirstCheck As Integer = -1                                                          ' 巡回サイト判定（初回）
        If IsNothing(ListTask) Then
            MsgBox("商品が１個も登録されていません。最低１個は登録してください。", MsgBoxStyle.Information)
            FormMain.TsButtonTimer.Checked = False
            Exit Sub
        End If

        Dim CntTask As Integer                                                                  ' 巡回中のタスク数
        For Num As Integer = 0 To UBound(ListTask)                                              ' 全タスクで実行
            With ListTask(Num)
                ' Each task's countdown restarts from now. A task is therefore first checked one
                ' full Interval after the start, unless a site throttle delays it further.
                .LastTime = Now
                .LastTimeOrderSuccess = DateAdd("s", -20, Now)
                ' Only enabled tasks that are not COMPLETE become TOUR. Tasks in FAULT or HALT
                ' that are enabled are re-armed here.
                If (.Status <> STATUS.COMPLETE) _
                AndAlso (.Enabled = True) Then
                    .Status = STATUS.TOUR
                    FlagTour = True
                    CntTask += 1
                End If
                ' Levels of 1 or below take the site's RapidInterval. For example, LOW gives
                ' Interval 60, and RAPID on a site with RapidInterval 3 gives 3.
                If (CInt(.IntervalLevel) <= 1) Then
                    Dim SiteIdx As Integer = Site.SiteGet_Index(.Site)
                    .Interval = Site.DataSite(SiteIdx).RapidInterval
                Else
                    .Interval = CInt(.IntervalLevel)
                End If
                ' Records whether any touring automatic-order task belongs to the site named by
                ' this literal. In that case a pre-login runs before the timer starts.
                If (.Site = "オムニ７") _
                AndAlso (.Action = ACTION.AUTO) _
                AndAlso (.Status = STATUS.TOUR) Then
                    FlagOmni7 = True
                End If
                ' If several touring automatic-order tasks match this site name, the last one
                ' wins. Its AffiliateUrl is loaded into the debug browser below when IsExt is set.
                If (.Site = "amazon.co.jp") _
                AndAlso (.Action = ACTION.AUTO) _
                AndAlso (.Status = STATUS.TOUR) Then
                    FirstCheck = Num
                End If
            End With
        Next

        ' Nothing became TOUR, so the tour is not started and the toggle button is unchecked
        ' again.
        If FlagTour = False Then
            MsgBox("全てのタスクが完了していますので、巡回の必要が有りません。" & vbCrLf _
                 & "或いは、全てのタスクを保留にしたままではありませんか？", MsgBoxStyle.Information)
            FormMain.TsButtonTimer.Checked = False
            Exit Sub
        End If

        For CntSite As Integer = 0 To UBound(DataSite)                                          ' サイト毎の最終アクセス記録を更新
            ' Backdates each site's last access by 10 s, so the site gap test in Order_TourEngine
            ' passes at once for any RapidInterval up to 10.
            DataSite(CntSite).LastAccess = DateAdd("s", -10, Now)
        Next

        FormMain.WebMain.Navigate(URL_TOPPAGE)                                                  ' トップページを設定

        ' Locks the file, search, account, task and navigation controls while touring.
        ' Order_TourStop re-enables the same set.
        With FormMain                                                                           ' 実行時に変更する表示を更新する
            .TsButtonShutdown.Enabled = True
            .TsButtonShutdown.Checked = False
            .TsButtonShutdown.Image = .ImageListTBar.Images.Item("SHUTDOWN_OFF")
            .TsButtonShutdown.Visible = True
            .TsDropDownButtonFile.Enabled = False
            .TsSplitButtonSearch.Enabled = False
            .TsSplitButtonAccount.Enabled = False
            .TsSplitButtonTask.Enabled = False
            .TsButtonOption.Enabled = False
            .TsButtonHome.Enabled = False
            .TsButtonSite.Enabled = False
            .TsButtonBack.Enabled = False
            .TsButtonForward.Enabled = False
            .TsButtonRefresh.Enabled = False
            .TsButtonStop.Enabled = False
        End With

        With FormMain
            .AllowDrop = False
            .GridTask.AllowDrop = False
            .TsComboSearch.Enabled = False
            .WebMain.Visible = False

            ' The console toggle state is captured before CONSOLE style forces it on. It is stored
            ' in BeforeConsole, which Order_TourStop uses to restore it.
            Dim Mode As Boolean = FormMain.TsButtonConsole.Checked
            Select Case OptTourStyle
                ' Moves GridTask out of the split container onto the form itself and fills it.
                ' Order_TourStop puts it back into Panel1.
                Case TOUR_STYLE.NORMAL, TOUR_STYLE.COMPACT
                    .SplitContainerMain.Visible = False
                    With .GridTask
                        .Parent = FormMain
                        .Dock = DockStyle.Fill
                        .Location = FormMain.SplitContainerMain.Location
                        .BringToFront()
                    End With
                    ' COMPACT also saves the height and window state into BeforeCompact and
                    ' BeforeCompactState, then shrinks the window. Order_TourStop restores both.
                    If OptTourStyle = TOUR_STYLE.COMPACT Then
                        BeforeCompact = .Height
                        BeforeCompactState = .WindowState
                        .WindowState = FormWindowState.Normal
                        .Height = COMPACT_HEIGHT
                    End If

                Case TOUR_STYLE.CONSOLE
                    .TsButtonConsole.Checked = True
                Case TOUR_STYLE.WINDOW_SHADE
                    Window_Shade(FormMain, .TBar, .SBar, BackShade)
                Case TOUR_STYLE.MINIMIZE
                    FormMain.WindowState = FormWindowState.Minimized
                ' Tray style hides the main form, and the tray text shows how many tasks were
                ' armed.
                Case TOUR_STYLE.TASKTRAY
                    FormMain.Tray.Icon = TrayIcon(ENUM_TRAY_MODE.WATCH)
                    FormMain.Tray.Text = "TalveBex[監視中]" & CntTask & " 個の入札タスクを監視中。"
                    FormMain.Tray.ShowBalloonTip(3000, "TalveBex", "タスクトレイで監視を継続しています。", ToolTipIcon.Info)
                    FormMain.Tray.Visible = True
                    FormMain.Visible = False

            End Select
            BeforeConsole = Mode
        End With

        Order_DispTask()                                                                        ' タスク情報の表示を更新する

        Status_Disp("巡回を開始しました。", "ｉ", 5)
        PrintL("全タスクの巡回を開始します。")

        ' The form is disabled during the login so the user cannot act on it while the pre-login
        ' runs.
        If FlagOmni7 Then                                                                       ' オムニ７のタスクがあれば、ログインする
            FormMain.Enabled = False
            SiteOrder.PreLogin_Omni7()
            FormMain.Enabled = True
        End If

        If 0 <= FirstCheck And IsExt Then
            FormDebug.WebOrder.Navigate(ListTask(FirstCheck).AffiliateUrl)
        End If

        FormMain.TimerTour.Interval = INTERVAL_TIMER                                            ' 巡回タイマーを起動する
        FormMain.TimerTour.Enabled = True

        ' The timer is enabled before these two resets. They still take effect before the first
        ' tick, because a WinForms timer tick runs only on the UI thread after this method
        ' returns.
        FlagEscape = False
        LastTask = 0

    End Sub

    ' 巡回ストップ
    Public Sub Order_TourStop()
        ' Stops the timer first so no further engine pass can start during the teardown.
        With FormMain
            .TimerTour.Enabled = False
            .TsButtonTimer.Checked = False
        End With

        ' Halts any page the automatic-order browser is still loading.
        FormDebug.WebOrder.Stop() ' 動作が止まります

        For Num As Integer = 0 To UBound(ListTask)                                              ' 全てのタスク
            With ListTask(Num)
                ' COMPLETE and FAULT are kept so finished and failed tasks stay visible as such.
                ' Everything else, including TOUR and CHECKING, becomes HALT.
                If (.Status <> STATUS.COMPLETE) And
                   (.Status <> STATUS.FAULT) Then
                    .Status = STATUS.HALT                                                      '     巡回中を巡回停止中停止中に更新
                End If
            End With
        Next

        With FormMain
            .TsButtonTimer.Enabled = True
            .TsButtonShutdown.Enabled = False
            .TsButtonShutdown.Checked = False
            .TsButtonShutdown.Visible = False
            .TsDropDownButtonFile.Enabled = True
            .TsSplitButtonSearch.Enabled = True
            .TsSplitButtonAccount.Enabled = True
            .TsSplitButtonTask.Enabled = True
            .TsButtonOption.Enabled = True
            .TsButtonHome.Enabled = True
            .TsButtonSite.Enabled = True
            ' The back and forward buttons go back to the browser's navigation state, not simply
            ' to enabled.
            .TsButtonBack.Enabled = WebButtonBack
            .TsButtonForward.Enabled = WebButtonForward
            .TsButtonRefresh.Enabled = True
            .TsButtonStop.Enabled = True
        End With

        With FormMain                                                                           ' 実行時に変更する表示を更新する
            .AllowDrop = True
            .GridTask.AllowDrop = True
            ' GridTask.Left is restored from BeforeGridLeft, which is not set anywhere in this
            ' module.
            .GridTask.Left = BeforeGridLeft
            .TsComboSearch.Enabled = True
            .WebMain.Visible = True
            ' Restores the console mode that was in effect before the tour started. CONSOLE style
            ' forced it on during the tour.
            Console_ChangeMode(BeforeConsole)
            .TsButtonConsole.Checked = BeforeConsole
            Select Case OptTourStyle
                Case TOUR_STYLE.NORMAL, TOUR_STYLE.COMPACT                                                                       ' Tourモード復帰
                    .SplitContainerMain.Visible = True
                    .GridTask.Parent = .SplitContainerMain.Panel1

                    If OptTourStyle = TOUR_STYLE.COMPACT Then
                        .WindowState = BeforeCompactState
                        ' The saved height is applied only when the restored state is Normal. The
                        ' window is then moved back inside the screen.
                        If .WindowState = FormWindowState.Normal Then .Height = BeforeCompact
                        Window_MoveInScreen(FormMain, Integer.MinValue, Integer.MinValue, Integer.MinValue, Integer.MinValue)
                    End If
                Case TOUR_STYLE.WINDOW_SHADE
                    ' Undoes the window shade only if the window is still at the shaded height,
                    ' meaning title bar plus toolbar plus status bar.
                    If FormMain.Height = (.Height + (.TBar.Height + .SBar.Height) - .ClientSize.Height) Then
                        Window_Shade(FormMain, .TBar, .SBar, BackShade)                         ' ステータスバーを考慮
                    End If
                Case Else
            End Select
            .Enabled = True


        End With

        Status_Disp("巡回を停止しました。", "ｉ", 5)
        PrintL("全タスクの巡回を停止しました。")
        Order_DispTask()

    End Sub

    ' 巡回時のアクション　ダイアログ
    Public Sub Order_ActionDispDialog(Tsk As Integer)
        ' Blocks until the user answers. DefaultDesktopOnly and TopMost keep the prompt in front
        ' even when the form is hidden or minimised during the tour.
        Dim Message As String = "[" & Format(Now, "yyyy/MM/dd HH:mm") & "] " &
                                "タスク " & Tsk & " の商品 " & ListTask(Tsk).Title & " が、" &
                                ListTask(Tsk).Site & " で注文可能になったようです。" & vbCrLf &
                                "さっそく外部ブラウザで表示しますか？"
        FormMain.TopMost = True
        If MessageBox.Show(Message, "TalveBex", MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                           MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly) = DialogResult.Yes Then
            ' Opens the AffiliateUrl in the external browser when one is set, and falls back to
            ' CheckPageURL when it is empty.
            Dim TargetUrl As String = ListTask(Tsk).AffiliateUrl
            If TargetUrl = "" Then TargetUrl = ListTask(Tsk).CheckPageURL
            Browser_OpenByExternal(OptBrowser, TargetUrl)
        End If
        FormMain.TopMost = False
        PrintL("注文可能を確認しましたので、この商品の巡回を停止します。")
    End Sub

    ''' <summary>
    ''' Mails the arrival notice to the configured address. The price comes from the OPT_TEMP slot,
    ''' so this must run right after Order_TourEngine's fetch and before another fetch overwrites
    ''' that slot.
    ''' </summary>
    Public Sub Order_ActionSendMail(Tsk As Integer)
        Dim Subject As String = ""
        Dim Body As String = ""
        With ListTask(Tsk)
            ' The CheckPageURL fallback is used in the text body only. The HTML body links
            ' AffiliateUrl as it stands.
            Dim ToUrl As String = .AffiliateUrl
            If ToUrl = "" Then ToUrl = .CheckPageURL

            Subject = "[" & Application.ProductName & "]" &
            "「" & .Title & "」入荷"

            If OptMailIsText Then
                Body = Body + "TalveBex に、登録していた、「" & .Title & "」が、" + .Site + " に入荷したようです。" & vbCrLf & vbCrLf

                Body = Body + "商品ページは、" & vbCrLf
                Body = Body + ToUrl & vbCrLf + "です。" & vbCrLf & vbCrLf
                Body = Body + "価格は、" & vbCrLf
                Body = Body & DataAmzn(OPT_TEMP).Price & " 円です。"
            Else
                Body = Body + "<p><img border = ""0"" src=""https://www.restock-bell.example/Version/Image/TitleTopPage3.jpg"" alt=""ショップディンドンメール通知""></p>"

                Body = Body + "<p>ショップディンドンに登録されていた、" &
                    "<a target=""_blank"" href=""" & .AffiliateUrl &
                    """>「" & .Title & "」</a>が" &
                    "<font color=""#FF0000"">" & .Site & "</font>" &
                    "に入荷致しました。</p>"

                Body = Body + "<p>価格は、<font color=""#FF0000"">" & DataAmzn(OPT_TEMP).Price.ToString("#,##0") & " 円</font>です。</p>"

                Body = Body + "<p><a target = ""_blank"" href=""" & .AffiliateUrl & """>" &
                    "ここをクリックして、商品ページを確認して下さい。</a></p>"
            End If

            Dim CauseError As String = ""
            ' The HTML flag passed is Not OptMailIsText. A send failure is only logged, and the
            ' caller still treats the MAIL action as done.
            MyMal.Send(OptMailSMTP, OptMailFrAddress, OptMailToAddress, Subject, Body, OptMailUseSSL, "", Not OptMailIsText, CauseError)
            If CauseError <> "" Then PrintL("MAIL ERROR : " & CauseError)
        End With
    End Sub

    ' オートオーダー実行
    Public Function Order_ActionAutoOrder(Tsk As Integer, Idx As Integer, ByRef Cause As String, Optional FlgNow As Boolean = False) As Boolean
        ' Success stays False for any site name not listed below, so such a task fails without
        ' trying an order.
        Dim Success As Boolean
        ' FlgNow passes Nothing as the sale time. Otherwise the sale start found by the last
        ' OPT_TEMP fetch goes to the order routines that take one.
        Dim SaleTime As Date = If(FlgNow, Nothing, Access.DataAmzn(OPT_TEMP).TimeSale(0))

        With ListTask(Tsk)
            BenchMark_Start(DataSite(Idx).Name, "ORDER", .CheckPageURL)
            Select Case DataSite(Idx).Name
                Case "オムニ７"
                    Success = AutoOrder_Omni7(.AffiliateUrl, .OrderQuant, Cause, False)
                Case "楽天ブックス"
                    ' The choice option is read from FlagStr's "Choice" entry, as written by
                    ' Order_ListAdd.
                    Success = AutoOrder_Rakuten(.AffiliateUrl, .OrderQuant, GetTextParam(.FlagStr, "Choice", ","), SaleTime, Cause, False)
                Case "楽天市場"
                    Success = AutoOrder_Rakuten(.AffiliateUrl, .OrderQuant, GetTextParam(.FlagStr, "Choice", ","), SaleTime, Cause, False)
                Case "楽天ビック"
                    Success = AutoOrder_RakutenBic(.AffiliateUrl, GetTextParam(.FlagStr, "Choice", ","), SaleTime, Cause, False)
                Case "amazon.co.jp"
                    Success = AutoOrder_Amazon(.AffiliateUrl, .OrderQuant, Cause, False)
            End Select
            ' The success mail is sent before the browser is reset. SendMail_Success itself does
            ' nothing unless OptReportMail is set.
            If Success Then SendMail_Success(Tsk)
        End With
        ' On every outcome the order browser is stopped and blanked, so no page from this attempt
        ' stays loaded.
        FormDebug.WebOrder.Stop() ' 動作が止まります
        FormDebug.WebOrder.Navigate("about:blank")
        Return Success
    End Function

    ' 注文成功につきメールを送る
    Public Sub SendMail_Success(Num As Integer)
        ' Sends only when OptReportMail is set. The price and detail URL come from the OPT_TEMP
        ' slot of the fetch that just led to the order.
        If OptReportMail Then
            Dim Site As Integer = SiteGet_Index(ListTask(Num).Site)
            Dim Subject As String = "[" & Application.ProductName & "]" &
                            "「" & ListTask(Num).Title & "」注文成功"

            Dim TweetString As String = ListTask(Num).Site & "の、"
            TweetString += """" & ListTask(Num).Title & """(" & ListTask(Num).CheckPageURL & ")を"
            TweetString += "ショップディンドンで注文できた" & vbCrLf
            TweetString += "https://www.restock-bell.example #TalveBex"
            ' The share text is UTF-8 URL-encoded before it is added to the intent link, so its
            ' quotes, line break and hash tag survive as query text.
            Dim URL_Tweet As String = "https://twitter.com/intent/tweet?text=" + UrlEncodeUtf8(TweetString)

            Dim Body As String = ""
            If OptMailIsText Then
                Body = Body + "「" & ListTask(Num).Title & "」が、" & ListTask(Num).Site & "に入荷し、注文に成功しました。" & vbCrLf
                Body = Body + "商品URLは、" & vbCrLf
                Body = Body + DataAmzn(OPT_TEMP).DetailPageURL & vbCrLf & "でした。" & vbCrLf & vbCrLf
                Body = Body + "価格は、" & vbCrLf
                Body = Body + DataAmzn(OPT_TEMP).Price & " 円でした。" & vbCrLf & vbCrLf
                Body = Body + "下記のアドレスで、注文の確認ができます。" & vbCrLf
                ' The order-confirmation link comes from the task's DataSite entry, found again by
                ' site name.
                Body = Body + DataSite(Site).UrlOrderConfirm & vbCrLf & vbCrLf
                Body = Body + "また、下記のアドレスで喜びをツイートできます。" & vbCrLf
                Body = Body + URL_Tweet
            Else
                Body = Body + "<p><img border = ""0"" src=""https://www.restock-bell.example/Version/Image/TitleTopPage3.jpg"" alt=""ショップディンドンメール通知""></p>"
                Body = Body + "<p>ショップディンドンに登録されていた、" &
                              "<a target=""_blank"" href=""" & ListTask(Num).AffiliateUrl &
                              """>「" & ListTask(Num).Title & "」</a>が" &
                              "<font color=""#FF0000"">" & ListTask(Num).Site & "</font>" &
                              "に入荷し、注文に成功しました。</p>"
                Body = Body + "<p>価格は、<font color=""#FF0000"">" & DataAmzn(OPT_TEMP).Price.ToString("#,##0") & " 円</font>でした。</p>"

                Body = Body + "<p><img border= ""0"" src=""https://www.restock-bell.example/images/Mail/History.jpg"" alt=""注文履歴確認"">" &
                            "<a target="" _blank"" href=""" & DataSite(Site).UrlOrderConfirm &
                              """>　ここをクリックして、注文の確認ができます。</a></p>"

                Body = Body + "<p><img border= ""0"" src=""https://www.restock-bell.example/images/Mail/Tweet.jpg"" alt=""ツイートする"">" &
                              "<a target="" _blank"" href=""" & URL_Tweet &
                              """>　ここをクリックして、喜びをツイートできます。</a></p>"

            End If

            Dim CauseError As String = ""
            MyMal.Send(OptMailSMTP, OptMailFrAddress, OptMailToAddress, Subject, Body, OptMailUseSSL, "", Not OptMailIsText, CauseError)
            If CauseError <> "" Then PrintL("MAIL ERROR : " & CauseError)
        End If
    End Sub


    ' タスク保持変数に対するメソッド
    Public Sub Order_ListClear()                                                               ' タスクリストの全抑制
        ' Nothing is the empty-list marker. Order_DispTask then clears and hides the grid.
        ListTask = Nothing                                                                  ' タスクを完全消去
        Order_DispTask()                                                                    ' 表示更新
    End Sub
    Public Sub Order_ListLoad(Optional FileName As String = "")                                ' タスクリストをセーブファイルから読み込み
        ' Any run-time error in this routine jumps to ErrorHandle, which empties the list.
        On Error GoTo ErrorHandle
        ' An empty argument reuses the last list file. A missing file leaves ListTask as it was,
        ' but still records the name.
        If FileName = "" Then FileName = OptLastTaskListFile
        Dim FileCheck As System.IO.FileStream
        If File.Exists(FileName) Then
            FileCheck = New System.IO.FileStream(FileName, FileMode.Open, FileAccess.Read)
            Dim RowCheck(11) As Byte
            Dim RowVer(3) As Byte

            ' The file starts with a 12-byte name in code page 932, padded with zero bytes by
            ' Order_ListSave. The zeros are trimmed before comparing.
            FileCheck.Read(RowCheck, 0, 12)
            If System.Text.Encoding.GetEncoding(932).GetString(RowCheck).TrimEnd(Chr(0)) = "TalveBex" Then

                FileCheck.Read(RowVer, 0, 4)
                ' Each of the four version bytes is worth two decimal digits. For example, bytes
                ' 1, 2, 3, 0 give 1020300.
                Dim VerNum As Long = (RowVer(0) * 1000000) + (RowVer(1) * 10000) + (RowVer(2) * 100) + RowVer(3)
                Select Case VerNum
                    ' The range covers every non-negative value, so every version read this way
                    ' goes to the same deserialisation.
                    Case 0 To Long.MaxValue
                        Dim BinFormat As New BinaryFormatter()
                        BinFormat.Binder = New SafeTypeBinder
                        ' The remainder of the stream after the 16-byte header is the
                        ' BinaryFormatter image of the whole TYPE_TASK array.
                        ListTask = CType(BinFormat.Deserialize(FileCheck), TYPE_TASK())
                End Select

                ' Lists saved at or below this version number have their period fields cleared and
                ' UsePeriod turned off.
                If VerNum <= 3020600 Then
                    For Cnt As Integer = 0 To UBound(ListTask)
                        ListTask(Cnt).UsePeriod = False
                        ListTask(Cnt).PeriodStart = Nothing
                        ListTask(Cnt).PeriodFinal = Nothing
                    Next
                End If

                If IsNothing(ListTask) Then GoTo FileExit
                ' ReDim Preserve keeps the first LIMIT_TASK entries and drops the rest.
                If LIMIT_TASK < (UBound(ListTask) + 1) Then ReDim Preserve ListTask(LIMIT_TASK - 1)
                ' Walks from the end because Order_ListRemove shifts later entries forward. Going
                ' backwards means no entry is skipped after a removal.
                For Num As Integer = UBound(ListTask) To 0 Step -1
                    Dim Site As Integer = SiteGet_Index(ListTask(Num).Site)
                    If Site = -1 Then
                        PrintL("※非対応のサイト """ & ListTask(Num).Site & """ 用のタスク「" & ListTask(Num).Title & "」を削除しました。")
                        Order_ListRemove(Num, False)
                    ElseIf (ListTask(Num).Action = ACTION.AUTO) And (Not DataSite(Site).FlagAutoOrder) Then
                        ListTask(Num).Action = ACTION.MESSAGE           ' セーブ時点から非対応に変更されたタスクの換装
                    End If
                Next
                For Num As Integer = 0 To UBound(ListTask)
                    With ListTask(Num)
                        ' TOUR or CHECKING means the program ended mid-tour. These become HALT, so
                        ' a load never resumes a tour by itself.
                        If (.Status = STATUS.TOUR) Or
                           (.Status = STATUS.CHECKING) Then
                            .Status = STATUS.HALT                                       ' 状態が巡回中のまま落ちた場合は一時停止
                        End If
                        ' A count of 0 or below becomes 1 for halted tasks, so they can be toured
                        ' again. Other tasks, such as COMPLETE, get 0.
                        If .OrderCount <= 0 Then .OrderCount = If(.Status = STATUS.HALT, 1, 0)
                        ' Sites that do not allow a quantity or a repeat count have both clamped
                        ' to 1.
                        If DataSite(SiteGet_Index(ListTask(Num).Site)).FlagPossibleQuantSet = False Then
                            If (1 < .OrderQuant) Then .OrderQuant = 1
                        End If
                        If DataSite(SiteGet_Index(ListTask(Num).Site)).FlagPossibleTimesSet = False Then
                            If (1 < .OrderCount) Then .OrderCount = 1
                        End If

                        ' Values outside the known sets are normalised here. An unknown Interval
                        ' becomes 600 and an unknown level becomes DULLEST.
                        CorrectInterval(.IntervalLevel, .Interval)
                    End With
                Next
            Else
                MsgBox("タスクリストが壊れている可能性があります。" &
                       "申し訳ありませんが、タスクを再登録してください。", MsgBoxStyle.Exclamation)
            End If
FileExit:
            FileCheck.Close()

        End If
        ' When IsAfi is off, every task's AffiliateUrl is replaced by its CheckPageURL.
        If Not IsAfi AndAlso Not IsNothing(ListTask) Then
            For Num As Integer = 0 To UBound(ListTask)
                ListTask(Num).AffiliateUrl = ListTask(Num).CheckPageURL
            Next
        End If

        OptLastTaskListFile = FileName

        DispCaption()

        Order_DispTask()                                                                    ' タスクの表示を更新
        Order_DispTaskCursor(0)                                                             ' 選択を更新
        Status_Disp(FileName & " から、タスクリストを読み込みました。", "ｉ", 5)
        Exit Sub

ErrorHandle:
        ' The backup is a copy of TaskList.DAT in DataPath, written to TaskList.BAK there. After
        ' that the list is emptied and the grid refreshed.
        FileName = DataPath & "\TaskList.BAK"
        MsgBox("タスクリストが壊れている可能性があります。" &
               "申し訳ありませんが、タスクを再登録してください。" & vbCrLf &
               "念のため破損しているタスクリストのファイルは、""" & FileName & """ にバックアップしますので、バグ報告時にご利用下さい。", MsgBoxStyle.Exclamation)
        If Not IsNothing(FileCheck) Then FileCheck.Close()
        FileCopy(DataPath & "\TaskList.DAT", FileName)
        ListTask = Nothing
        Order_DispTask()
        Order_DispTaskCursor(0)
    End Sub
    Public Sub Order_ListSave(Optional FileName As String = "")                                ' タスクリストをファイルにセーブ
        ' Falls back to the last list file, then to a save dialog. An empty result from the dialog
        ' aborts without writing.
        If FileName = "" Then FileName = OptLastTaskListFile
        If FileName = "" Then FileName = MyDlg.OpenSave(FormMain.DialogFileSave, "", MyFil.Path(DefaultTaskListFileName), MyFil.Name(DefaultTaskListFileName))
        If FileName = "" Then Exit Sub

        If IsNothing(ListTask) Then                                                         ' タスク無し
            ' An empty list is saved by deleting the file. Deletion errors are ignored only for
            ' that one statement.
            On Error Resume Next                                                            ' ファイルが存在すれば削除
            If File.Exists(FileName) Then Kill(FileName)
            On Error GoTo 0
        Else                                                                                ' タスクリスト書き込み

            Dim FileCheck As New System.IO.FileStream(FileName, FileMode.Create, FileAccess.Write)
            Dim RowCheck(11) As Byte
            Dim RowVer(3) As Byte

            ' RowCheck starts as zeros, so the name is zero-padded to 12 bytes. Order_ListLoad
            ' trims those zeros when checking.
            System.Text.Encoding.GetEncoding(932).GetBytes("TalveBex").CopyTo(RowCheck, 0)
            ' Stores major, minor and build in the first three version bytes and 0 in the fourth.
            ' Order_ListLoad packs these into a version number.
            RowVer(0) = My.Application.Info.Version.Major
            RowVer(1) = My.Application.Info.Version.Minor
            RowVer(2) = My.Application.Info.Version.Build
            RowVer(3) = 0

            FileCheck.Write(RowCheck, 0, 12)
            FileCheck.Write(RowVer, 0, 4)

            Dim BinFormat As New BinaryFormatter()
            ' Serialises the whole array after the 16-byte header. FileMode.Create truncates any
            ' older content first.
            BinFormat.Serialize(FileCheck, ListTask)
            FileCheck.Close()

        End If
        OptLastTaskListFile = FileName

        DispCaption()
        Status_Disp(FileName & " に、タスクリストを保存しました。", "ｉ", 5)

    End Sub
    Public Sub Order_ListNew()
        Order_ListClear()
        OptLastTaskListFile = ""
        DispCaption()
        Status_Disp("新規タスクリストを作成しました。", "ｉ", 5)
    End Sub


    Public Sub Order_ListAdd(Pos As Integer)                                            ' OPT_CHECKのアイテムをタスクに追加
        Dim TskNum As Integer
        If IsNothing(ListTask) Then
            ' For an empty list the new task becomes index 0, whatever Pos is.
            ReDim ListTask(0)
            TskNum = 0
        Else
            ' The array grows by one, and entries from Pos onward move down one place to open slot
            ' Pos. Pos must lie from 0 to the old count.
            ReDim Preserve ListTask(UBound(ListTask) + 1)                                   ' 入れ込む前に挿入ポジションの下を全部シフトする
            For TskNum = UBound(ListTask) To Pos + 1 Step -1
                ListTask(TskNum) = ListTask(TskNum - 1)
            Next
            TskNum = Pos
        End If

        With ListTask(TskNum)
            .Title = DataAmzn(OPT_CHECK).ItemName
            .Code = DataAmzn(OPT_CHECK).ItemCode
            ' A checked reserve box creates the task disabled, so Order_TourStart will not arm it.
            .Enabled = Not FormOption.CheckReserve.Checked
            .FlagStr = ""

            ' The three radios map to the BuyPrice sign rule. The first gives +price as a cap, the
            ' second gives 0 for any price, and the third gives −price as a floor.
            If FormOption.RadioCond(0).Checked Then .BuyPrice = FormOption.UpDownCondPrice.Value
            If FormOption.RadioCond(1).Checked Then .BuyPrice = 0
            If FormOption.RadioCond(2).Checked Then .BuyPrice = -FormOption.UpDownCondPrice.Value

            .Site = DataSite(DataAmzn(OPT_CHECK).SiteIndex).Name
            .CheckPageURL = DataAmzn(OPT_CHECK).DetailPageURL
            .AffiliateUrl = DataAmzn(OPT_CHECK).AffiliateUrl

            ' An interval is copied only from a checked radio. If none is checked, the level keeps
            ' whatever value the reused slot already held.
            If FormOption.RadioInterval(0).Checked Then .IntervalLevel = INTERVAL_LEVEL.RAPID
            If FormOption.RadioInterval(1).Checked Then .IntervalLevel = INTERVAL_LEVEL.FAST
            If FormOption.RadioInterval(2).Checked Then .IntervalLevel = INTERVAL_LEVEL.MIDDLE
            If FormOption.RadioInterval(3).Checked Then .IntervalLevel = INTERVAL_LEVEL.LOW
            If FormOption.RadioInterval(4).Checked Then .IntervalLevel = INTERVAL_LEVEL.DULL
            If FormOption.RadioInterval(5).Checked Then .IntervalLevel = INTERVAL_LEVEL.DULLEST

            .OrderQuant = FormOption.UpDownQuant.Value
            .OrderCount = FormOption.UpDownTimes.Value

            ' A choice is stored only when it was set. "未設定" is the label text shown when no
            ' choice has been made.
            If FormOption.LabelChoice.Text <> "未設定" Then .FlagStr = AddText(.FlagStr, "Choice=" & FormOption.LabelChoice.Text, ",")

            If FormOption.RadioAction(ACTION.MESSAGE).Checked Then .Action = ACTION.MESSAGE
            If FormOption.RadioAction(ACTION.MAIL).Checked Then .Action = ACTION.MAIL
            If FormOption.RadioAction(ACTION.AUTO).Checked Then .Action = ACTION.AUTO

            .Alarm = FormOption.CheckAlarm.Checked
            .UsePeriod = FormOption.CheckUsePeriod.Checked

            Dim PickDate As Date = FormOption.DtPickerStart.Value
            .PeriodStart = New Date(PickDate.Year, PickDate.Month, PickDate.Day, PickDate.Hour, PickDate.Minute, 0, 0)
            PickDate = FormOption.DtPickerFinal.Value
            .PeriodFinal = New Date(PickDate.Year, PickDate.Month, PickDate.Day, PickDate.Hour, PickDate.Minute, 0, 0)
            .Stock = DataAmzn(OPT_CHECK).Availability
            .Price = DataAmzn(OPT_CHECK).Price
            ' New tasks always start halted. They become TOUR only when Order_TourStart runs.
            .Status = STATUS.HALT
        End With

        Order_DispTask()
        Order_DispTaskCursor(TskNum)
    End Sub
    ''' <summary>
    ''' Entries after Pos move up one place, and the last slot is dropped. Removing the only task
    ''' sets ListTask to Nothing, which other routines treat as empty.
    ''' </summary>
    Public Sub Order_ListRemove(Pos As Integer, Optional FlgDsp As Boolean = True)                                           ' 指定タスクを削除、以降を前に詰める
        If IsNothing(ListTask) Then Exit Sub
        For Num As Integer = Pos To UBound(ListTask) - 1
            ListTask(Num) = ListTask(Num + 1)
        Next
        If UBound(ListTask) = 0 Then
            ListTask = Nothing
        Else
            ReDim Preserve ListTask(UBound(ListTask) - 1)
        End If
        ' FlgDsp is False during bulk removals, so the grid is rebuilt once by the caller and not
        ' once per removal.
        If FlgDsp Then
            Order_DispTask()
            Order_DispTaskCursor(Pos)
            If FormMain.GridTask.Visible Then
                ' Focus errors are ignored only for that single call.
                On Error Resume Next
                FormMain.GridTask.Focus()
                On Error GoTo 0
            End If
        End If
    End Sub
    Public Sub Order_ListRemove_CompleteOnly()
        If IsNothing(ListTask) Then Exit Sub
        ' Iterates from the end, because each removal shifts later tasks forward.
        For Num As Integer = UBound(ListTask) To 0 Step -1
            If ListTask(Num).Status = STATUS.COMPLETE Then Order_ListRemove(Num, False)
        Next
        Order_DispTask()
    End Sub

    ''' <summary>
    ''' -1 defaults cover the whole list. For example, Order_ListEnabled() disables every task, and
    ''' Order_ListEnabled(, , True) enables every task.
    ''' </summary>
    Public Sub Order_ListEnabled(Optional Start As Integer = -1, Optional Final As Integer = -1, Optional FlgEnb As Boolean = False)
        If IsNothing(ListTask) Then Exit Sub
        If Start = -1 Then Start = 0
        If Final = -1 Then Final = UBound(ListTask)
        For Num As Integer = Start To Final
            ListTask(Num).Enabled = FlgEnb
        Next
        Order_DispTask()
    End Sub

    Public Sub Order_ListSwap(NumA As Integer, NumB As Integer)                                    ' 二つの商品を入れ替え
        ' Both indexes must be within the list. Otherwise nothing changes and the grid is not
        ' touched.
        If (0 <= NumA) _
        AndAlso (UBound(ListTask) >= NumA) _
        AndAlso (0 <= NumB) _
        AndAlso (UBound(ListTask) >= NumB) Then

            Dim Tmp As TYPE_TASK = ListTask(NumA)
            ListTask(NumA) = ListTask(NumB)
            ListTask(NumB) = Tmp
            ' Only the two changed rows are redrawn, and the cursor follows NumB. If the current
            ' row is then off screen, the grid scrolls to it.
            Order_DispTaskLine(NumA, False, False)
            Order_DispTaskLine(NumB, True, False)

            With FormMain.GridTask
                If Not .CurrentRow.Displayed Then .FirstDisplayedScrollingRowIndex = .CurrentRow.Index
            End With
        End If
    End Sub

    ''' <summary>
    ''' Moves every selected row one place up (Mov &lt; 0) or down through repeated swaps. It then
    ''' restores the current cell and the selection at the moved positions.
    ''' </summary>
    Public Sub Order_ListSlide(Mov As Integer)
        Dim Num As Integer

        Dim CurrentCell As Integer = FormMain.GridTask.CurrentRow.Index
        If Mov < 0 Then                                                         ' ***** 上に移動 *****
            Dim Target() As Integer = GetSelectedRowsIndex(FormMain.GridTask, SortOrder.Ascending)

            For Num = 0 To UBound(Target)
                ' Target is ascending, so Target(Num) > Num means there is a free slot above. For
                ' example, a selection of 0, 1 and 3 leaves 0 and 1 in place and moves 3 to 2.
                If Target(Num) > Num Then                                           ' まず順送りで可能性の取れるものを取る
                    Order_ListSwap(Target(Num), Target(Num) - 1)
                    If CurrentCell = Target(Num) Then CurrentCell -= 1
                    Target(Num) -= 1
                End If
            Next
            FormMain.GridTask.CurrentCell = FormMain.GridTask.Rows(CurrentCell).Cells(0)
            For Num = UBound(Target) To 0 Step -1
                FormMain.GridTask.Rows(Target(Num)).Selected = True
            Next
        Else                                                                    ' ***** 下に移動 *****
            ' Descending order lets the lowest rows move first, so a block already at the bottom
            ' stays in place. The same test as above is mirrored from RowCount − 1.
            Dim Target() As Integer = GetSelectedRowsIndex(FormMain.GridTask, SortOrder.Descending)

            For Num = 0 To UBound(Target)
                If ((FormMain.GridTask.RowCount - 1) - Num) > Target(Num) Then                   ' まず順送りで可能性の取れるものを取る
                    Order_ListSwap(Target(Num), Target(Num) + 1)
                    If CurrentCell = Target(Num) Then CurrentCell += 1
                    Target(Num) += 1
                End If
            Next
            FormMain.GridTask.CurrentCell = FormMain.GridTask.Rows(CurrentCell).Cells(0)
            For Num = 0 To UBound(Target)
                FormMain.GridTask.Rows(Target(Num)).Selected = True
            Next
        End If

    End Sub

    Public Sub Order_ListSort(Typ As String)                                                ' ソートタイプが、状態・在庫・ショップなら数値、名称なら文字列に対し
        If IsNothing(ListTask) Then Exit Sub
        Dim SortOrd As SortOrder
        ' Numeric sorts fill SortTarget, and a title sort fills SortString. Get_SortLong or
        ' Get_SortString returns the permutation Sort, where Sort(n) is the old index that ends up
        ' at position n.
        Dim SortTarget(UBound(ListTask)) As Long                                            '  データでソートした番号をもとめる
        Dim SortString(UBound(ListTask)) As String

        Dim Sort() As Integer = Nothing
        Dim SortMode As String = "NUMBER"
        Select Case Typ
            Case "状態"
                For Num As Integer = 0 To UBound(ListTask)
                    SortTarget(Num) = ListTask(Num).Status
                Next
                SortOrd = SortOrder.Ascending
            Case "在庫あり"
                For Num As Integer = 0 To UBound(ListTask)
                    SortTarget(Num) = ListTask(Num).Stock
                Next
                SortOrd = SortOrder.Ascending
            Case "在庫なし"
                For Num As Integer = 0 To UBound(ListTask)
                    SortTarget(Num) = ListTask(Num).Stock
                Next
                SortOrd = SortOrder.Descending
            Case "ショップ毎"
                For Num As Integer = 0 To UBound(ListTask)
                    SortTarget(Num) = SiteGet_Index(ListTask(Num).Site)
                Next
                SortOrd = SortOrder.Ascending
            Case "商品名"
                For Num As Integer = 0 To UBound(ListTask)
                    ' Titles are converted to narrow characters first, so full-width and
                    ' half-width forms sort together.
                    SortString(Num) = StrConv(ListTask(Num).Title, vbNarrow)
                Next
                SortOrd = SortOrder.Ascending
                SortMode = "TEXT"
            Case "価格が安い"
                For Num As Integer = 0 To UBound(ListTask)
                    ' Price is stored in a Long key array, so the key is the Decimal price
                    ' converted to a whole number.
                    SortTarget(Num) = ListTask(Num).Price
                Next
                SortOrd = SortOrder.Ascending
            Case "価格が高い"
                For Num As Integer = 0 To UBound(ListTask)
                    SortTarget(Num) = ListTask(Num).Price
                Next
                SortOrd = SortOrder.Descending
            Case "動作"
                For Num As Integer = 0 To UBound(ListTask)
                    SortTarget(Num) = ListTask(Num).Action
                Next
                SortOrd = SortOrder.Descending
        End Select

        Select Case SortMode
            Case "NUMBER" : Sort = Get_SortLong(SortTarget, SortOrd)
            Case "TEXT" : Sort = Get_SortString(SortString, SortOrd)
        End Select


        ' The clone holds the old order while ListTask is rewritten in place from Sort.
        Dim TmpTask() As TYPE_TASK = ListTask.Clone()
        For Num As Integer = 0 To UBound(ListTask)
            ListTask(Num) = TmpTask(Sort(Num))
        Next

        ' The cursor index must be read before Order_DispTask rebuilds the grid.
        ' Array.IndexOf(Sort, old) then gives that task's new position.
        Dim NowCurr As Integer = FormMain.GridTask.CurrentRow.Index
        Order_DispTask()
        Order_DispTaskCursor(Array.IndexOf(Sort, NowCurr))

    End Sub

    ''' <summary>
    ''' Returns the first task whose site name and check URL both match exactly, or -1 when there is
    ''' none or the list is empty.
    ''' </summary>
    Public Function Order_ListGetNumber(Site As String, Url As String) As Integer                      ' 保持タスクテーブルにサイトとURLの組み合わせがあればその位置を、無ければ-1を返す
        If IsNothing(ListTask) Then
            Order_ListGetNumber = -1
            Exit Function
        End If

        For Num As Integer = 0 To UBound(ListTask)
            If (ListTask(Num).Site = Site) _
            AndAlso (ListTask(Num).CheckPageURL = Url) Then
                Order_ListGetNumber = Num
                Exit Function
            End If
        Next

        Order_ListGetNumber = -1
    End Function

    ''' <summary>
    ''' Returns the countdown text for the grid. Tasks not in TOUR get an empty string.
    ''' </summary>
    Public Function Order_ListGetNextTimeString(Num As Integer) As String
        With ListTask(Num)
            If .Status <> STATUS.TOUR Then
                Order_ListGetNextTimeString = ""
                Exit Function
            End If
            Dim FromLast As Long = DateDiff("s", .LastTime, Now)
            Dim RemainSec As Long = .Interval - FromLast
            ' A remainder of one hour or more shows days+hours:minutes. For example, 90061 s gives
            ' 1 day, 1 hour and 1 minute.
            If 1 * 60 * 60 <= RemainSec Then
                Dim Tmp As String = Get_ReedNum(RemainSec \ (24 * 60 * 60), " ", 2) & "+" &
                                    Get_ReedNum(RemainSec \ (60 * 60) Mod 24, " ", 2) & ":" &
                                    Get_ReedNum(RemainSec \ (60) Mod 60, " ", 2)
                Order_ListGetNextTimeString = Tmp
            Else
                ' A smaller remainder shows minutes:seconds of its absolute value, with a "-" in
                ' front when the task is overdue. For example, -75 gives a minus sign and 1 minute
                ' 15 seconds.
                Dim Tmp As String = Get_ReedNum(Math.Abs(RemainSec) \ 60, " ", 2) & ":" &
                                    Get_ReedNum(Math.Abs(RemainSec) Mod 60, " ", 2)
                Tmp = (If(Math.Sign(RemainSec) < 0, "-", "")) & Trim(Tmp) ' ノーマルマイナス（O）　UTF8マイナス（X）
                Order_ListGetNextTimeString = Tmp
            End If
        End With
    End Function

    ' オプションフラグ用関数
    Public Function Order_SetItemFromURL(Optional Url As String = "") As Boolean                           ' URLからステータスを取る
        ' Rejects an empty URL or one that SiteCheck does not map to a site. In both cases it
        ' returns False without touching OPT_HUMAN.
        If Url = "" Then Return False
        If Site.SiteCheck(Url) < 0 Then Return False
        ' OPT_HUMAN is cleared and re-initialised before the fetch, so a failed fetch leaves no
        ' data from the previous item.
        DataAmzn(OPT_HUMAN) = Nothing
        DataAmzn(OPT_HUMAN).Initialize()
        Site_GetSpecification(OPT_HUMAN, Url)
        Return True
    End Function

    ''' <summary>
    ''' Repairs loaded values in place through ByRef. Any Interval outside the six known values
    ''' becomes 600, and any level other than the six named ones becomes DULLEST.
    ''' </summary>
    Public Sub CorrectInterval(ByRef Lvl As INTERVAL_LEVEL, ByRef Num As Integer)           ' INTのチェック用関数
        Select Case Num
            Case 1 : Num = 1
            Case 10 : Num = 10
            Case 30 : Num = 30
            Case 60 : Num = 60
            Case 300 : Num = 300
            Case 600 : Num = 600
            Case Else : Num = 600
        End Select
        Select Case Lvl
            Case ORDER.INTERVAL_LEVEL.RAPID
                Exit Select
            Case ORDER.INTERVAL_LEVEL.FAST
                Exit Select
            Case ORDER.INTERVAL_LEVEL.MIDDLE
                Exit Select
            Case ORDER.INTERVAL_LEVEL.LOW
                Exit Select
            Case ORDER.INTERVAL_LEVEL.DULL
                Exit Select
            Case ORDER.INTERVAL_LEVEL.DULLEST
                Exit Select
            Case Else
                Lvl = ORDER.INTERVAL_LEVEL.DULLEST
        End Select
    End Sub

    Public Sub Order_DispTask()                                                     ' GridTaskの情報を反映する
        ' The current row index is kept across the rebuild so the cursor returns to the same
        ' position, not to the same task.
        Dim CurrentCell As Integer
        With FormMain.GridTask
            If IsNothing(.CurrentRow) Then
                CurrentCell = -1
            Else
                CurrentCell = .CurrentRow.Index
            End If
            .Rows.Clear()
            ' With no tasks the grid is left empty and hidden.
            If IsNothing(ListTask) Then
                .Visible = False
                Exit Sub
            End If
            .Rows.Add(UBound(ListTask) + 1)
            ' Row resizing is paused while all rows are filled and resumed after the cursor has
            ' been set.
            ResizeRowStop(FormMain.GridTask)
            For Num As Integer = 0 To UBound(ListTask)
                Order_DispTaskLine(Num, False, False)
            Next
            Order_DispTaskCursor(CurrentCell)
            ResizeRowRestart(FormMain.GridTask)
            .Visible = True
        End With
    End Sub
    Public Sub Order_DispTaskLine(Tsk As Integer, Optional FlgCur As Boolean = False, Optional FlgVis As Boolean = True)                 ' タスク1行の表示を反映する（メインより呼ばれる）
        ' Tsk must be a valid index into both ListTask and the grid rows. Order_DispTask adds the
        ' rows before calling this.
        With FormMain.GridTask.Rows(Tsk)
            Dim CellText As String
            Dim ToolTipText As String = ""

            Dim ThisTask As TYPE_TASK
            ' ThisTask is a copy of the structure, so this routine only reads the task.
            ThisTask = ListTask(Tsk)

            ' When FlgVis is set, the grid is hidden while the cells are written and shown again
            ' at the end. Bulk callers pass False and manage visibility themselves.
            If FlgVis Then
                FormMain.GridTask.Visible = False
            End If
            FormMain.GridTask.Rows(Tsk).HeaderCell.Value = CStr(Tsk)


            With .Cells("tENABLED")
                .Value = If(ThisTask.Enabled,
                            My.Resources.TASK_ENABLE,
                            My.Resources.TASK_DISABLE)
                If ThisTask.Enabled Then
                    .ToolTipText = "タスクは有効です。監視対象になっています。"
                Else
                    .ToolTipText = "タスクは無効です。保留状態になっています。ここをクリックすると有効にする事ができます。"
                End If
            End With

            Select Case ThisTask.Status   ' 現在の状況
                Case STATUS.HALT
                    ToolTipText = "巡回を停止しています。"
                    .Cells("tSTATUS").Value = My.Resources.STATUS_HALT
                Case STATUS.TOUR
                    ToolTipText = "現在巡回中です。"
                    .Cells("tSTATUS").Value = My.Resources.STATUS_TOUR
                Case STATUS.COMPLETE
                    ToolTipText = "条件が成立し、処理を完了しています。"
                    .Cells("tSTATUS").Value = My.Resources.STATUS_COMPLETE
                Case STATUS.CHECKING
                    ToolTipText = "現在チェック中です。"
                    .Cells("tSTATUS").Value = My.Resources.STATUS_CHECKING
                Case STATUS.FAULT
                    ToolTipText = "処理に失敗したか、販売期間が終了した為、停止しています。"
                    .Cells("tSTATUS").Value = My.Resources.STATUS_FAULT
            End Select
            .Cells("tSTATUS").ToolTipText = ToolTipText

            .Cells("tCOUNT").Value = Order_ListGetNextTimeString(Tsk)


            ' Choose is 1-based, so Stock values 0 to 2 pick the three images in order. A value
            ' outside that range gives Nothing.
            .Cells("tSTOCK").Value = Choose(ThisTask.Stock + 1,                           ' 現在の入荷状況
                My.Resources.AVAILABLE_POSSIBLE,
                My.Resources.AVAILABLE_IMPOSSIBLE,
                My.Resources.AVAILABLE_UNKNOWN)
            Select Case ThisTask.Stock
                Case ORDER.STOCK.ORDER_POSSIBLE
                    ToolTipText = "今すぐ注文可能な状態です。"
                Case ORDER.STOCK.ORDER_IMPOSSIBLE
                    ToolTipText = "現在は注文できません。入荷・予約可能状態まで待つ必要があります。"
                Case ORDER.STOCK.UNKNOWN
                    ToolTipText = "ステータスは不明です。"
            End Select
            .Cells("tSTOCK").ToolTipText = ToolTipText

            .Cells("tSITE").Value = FormMain.ImageListGridSite.Images(DataSite(SiteGet_Index(ThisTask.Site)).Key)
            .Cells("tSITE").ToolTipText = DataSite(SiteGet_Index(ThisTask.Site)).Name

            .Cells("tTITLE").Value = ThisTask.Title
            .Cells("tTITLE").ToolTipText = ThisTask.Title

            ' A negative price means unknown and shows "---".
            .Cells("tPRICE").Value = If(CDec(0) <= ThisTask.Price,                        ' 現在の値段
                ThisTask.Price,
                "---")
            If ThisTask.Price < 0 Then ' 価格は未定です。
                ToolTipText = "販売価格は不明です。"
            Else ' 価格は \～～～　です。
                ToolTipText = "販売価格は、" & "\" & Format(ThisTask.Price, "#,##0")
            End If
            .Cells("tPRICE").ToolTipText = ToolTipText


            ' The condition cell follows the BuyPrice sign rule. Positive shows ≦ cap, negative
            ' shows ≧ |floor|, and 0 shows ∞.
            If CDec(0) < ThisTask.BuyPrice Then ' 希望価格はずれはマイナスプラスの印を
                .Cells("tCONDITION").Value = "≦ " & Format(Math.Abs(ThisTask.BuyPrice), "\ #,##0")
                ToolTipText = "価格が、 " & Format(ThisTask.BuyPrice, "#,##0 円") & " 以下（同値含む）になったら注文します。"
            ElseIf ThisTask.BuyPrice < 0 Then
                .Cells("tCONDITION").Value = "≧ " & Format(Math.Abs(ThisTask.BuyPrice), "\ #,##0")
                ToolTipText = "価格が、 " & Format(ThisTask.BuyPrice, "#,##0 円") & " 以上（同値含む）になったら注文します。"
            Else
                .Cells("tCONDITION").Value = "∞"
                ToolTipText = "入荷次第、値段に関係なく注文します。"
            End If
            .Cells("tCONDITION").ToolTipText = ToolTipText

            If ThisTask.UsePeriod Then
                .Cells("tPERIOD").Value = "～" & Format(ThisTask.PeriodFinal, "yyyy年M月d日 HH:mm")      ' 期間設定
                ToolTipText = Format(ThisTask.PeriodFinal, "yyyy年 M月 d日 HH時 mm分") & "で、監視を終了します。"
            Else
                .Cells("tPERIOD").Value = "∞"      ' 期間：通常表示なし　
                ToolTipText = "監視期間は設定されていません。"
            End If
            .Cells("tPERIOD").ToolTipText = ToolTipText

            ' Count and quantity are shown only for automatic orders. Other actions show "-" with
            ' no tooltip.
            If ThisTask.Action = ACTION.AUTO Then
                CellText = CStr(ThisTask.OrderCount)                                         ' 注文回数

                ToolTipText = "残り注文回数は、" & ThisTask.OrderCount & " 回です。"
            Else
                CellText = "-"
                ToolTipText = ""
            End If
            .Cells("tTIMES").Value = CellText
            .Cells("tTIMES").ToolTipText = ToolTipText


            If ThisTask.Action = ACTION.AUTO Then
                CellText = CStr(ThisTask.OrderQuant)                                         ' 注文個数

                ToolTipText = "注文個数は、" & ThisTask.OrderQuant & " 個です。"

            Else
                CellText = "-"
                ToolTipText = ""
            End If
            .Cells("tQUANT").Value = CellText
            .Cells("tQUANT").ToolTipText = ToolTipText

            Select Case ThisTask.Action
                Case ACTION.MESSAGE
                    ToolTipText = "条件成立時に、メッセージ表示します。"
                    .Cells("tACTION").Value = My.Resources.ACTION_MESSAGE
                Case ACTION.MAIL
                    ToolTipText = "条件成立時に、指定アドレスにメールを送信します。"
                    .Cells("tACTION").Value = My.Resources.ACTION_MAIL
                Case ACTION.AUTO
                    ToolTipText = "条件成立時に、全自動注文を行います。"
                    .Cells("tACTION").Value = My.Resources.ACTION_AUTO
            End Select
            .Cells("tACTION").ToolTipText = ToolTipText

            Select Case ThisTask.IntervalLevel
                Case ORDER.INTERVAL_LEVEL.RAPID
                    ToolTipText = "最高速で監視を行います。"
                    .Cells("tINTERVAL").Value = My.Resources.INTERVAL_RAPID
                Case ORDER.INTERVAL_LEVEL.FAST
                    ToolTipText = "10秒間隔で監視を行います。"
                    .Cells("tINTERVAL").Value = My.Resources.INTERVAL_FAST
                Case ORDER.INTERVAL_LEVEL.MIDDLE
                    ToolTipText = "1分間隔で監視を行います。"
                    .Cells("tINTERVAL").Value = My.Resources.INTERVAL_MIDDLE
                Case ORDER.INTERVAL_LEVEL.LOW
                    ToolTipText = "5分間隔で監視を行います。"
                    .Cells("tINTERVAL").Value = My.Resources.INTERVAL_LOW
                Case ORDER.INTERVAL_LEVEL.DULL
                    ToolTipText = "10分間隔で監視を行います。"
                    .Cells("tINTERVAL").Value = My.Resources.INTERVAL_DULL
                Case ORDER.INTERVAL_LEVEL.DULLEST
                    ToolTipText = "30分間隔で監視を行います。"
                    .Cells("tINTERVAL").Value = My.Resources.INTERVAL_DULLEST
            End Select
            .Cells("tINTERVAL").ToolTipText = ToolTipText

            ' The first index of OptColor is 0 for enabled tasks and 1 for disabled ones. The
            ' colours are Win32 values converted by ColorTranslator.
            .DefaultCellStyle.ForeColor = ColorTranslator.FromWin32(OptColor(If(ThisTask.Enabled, 0, 1), GRID_COLOR.NORMAL))
            .DefaultCellStyle.BackColor = ColorTranslator.FromWin32(OptColor(If(ThisTask.Enabled, 0, 1), GRID_COLOR.BACK))
            .Cells("tCOUNT").Style.ForeColor = ColorTranslator.FromWin32(OptColor(If(ThisTask.Enabled, 0, 1), GRID_COLOR.TIME))
            .Cells("tPRICE").Style.ForeColor = ColorTranslator.FromWin32(OptColor(If(ThisTask.Enabled, 0, 1), GRID_COLOR.PRICE))
        End With
        If FlgVis Then FormMain.GridTask.Visible = True
        If FlgCur Then Order_DispTaskCursor(Tsk)
    End Sub
    Public Sub Order_DispTaskCursor(Tsk As Integer, Optional TskSel As Integer = -1)                    ' タスクカーソルを移動する事による表示変更
        ' Does nothing when there are no tasks, so an empty grid keeps whatever state
        ' Order_DispTask left it in.
        If IsNothing(ListTask) Then Exit Sub
        With FormMain.GridTask
            ' The requested row is clamped into the grid. The search then moves forward to the
            ' first visible row at or after it.
            Tsk = Get_InScope(Tsk, 0, .RowCount - 1)

            For Tsk = Tsk To (.RowCount - 1)
                If .Rows(Tsk).Visible = True Then Exit For
            Next Tsk

            ' No visible row at or after the clamped position hides the grid.
            If .RowCount <= Tsk Then
                .Visible = False
            Else
                .ClearSelection()
                .Rows(Tsk).Selected = True
                .CurrentCell = .Rows(Tsk).Cells(0)

                ' A TskSel of 0 or more also selects every row from Tsk to TskSel. TskSel is
                ' clamped first, and nothing more is selected if it lies before Tsk.
                If 0 <= TskSel Then
                    TskSel = Get_InScope(TskSel, 0, .RowCount - 1)
                    For Num As Integer = Tsk To TskSel
                        .Rows(Num).Selected = True
                    Next
                End If
            End If
        End With
    End Sub

    ' タスク作成前確認　ダイアログ
    Public Sub Order_DispReady()
        ' The item last fetched into OPT_HUMAN is copied into OPT_CHECK, the slot that
        ' Order_ListAdd reads when the dialog is confirmed.
        DataAmzn(OPT_CHECK) = DataAmzn(OPT_HUMAN)
        If DataAmzn(OPT_CHECK).Enabled = False Then
            MsgBox("有効な商品情報が無いので、登録できません。", MsgBoxStyle.Information)
            Exit Sub
        End If

        With DataAmzn(Site.OPT_CHECK)
            Order_DispReady_Sub(Site.OPT_CHECK)                                         ' 共通部分を表示する
        End With


        ' FlagNoErrorUI is set around the programmatic value change, and the price is clamped to
        ' at least 0 because the up-down control cannot take a negative price.
        FlagNoErrorUI = True
        If CDec(0) <= DataAmzn(OPT_CHECK).Price Then
            FormOption.UpDownCondPrice.Value = DataAmzn(OPT_CHECK).Price
        Else
            FormOption.UpDownCondPrice.Value = CDec(0)
        End If
        FlagNoErrorUI = False

        ' A new task defaults to any price, quantity 1, one order, the fourth interval radio
        ' (LOW), message action and alarm on.
        FormOption.RadioCond(1).Checked = True
        FormOption.UpDownQuant.Value = 1
        FormOption.UpDownTimes.Value = 1
        FormOption.RadioInterval(3).Checked = True
        FormOption.RadioAction(ACTION.MESSAGE).Checked = True
        ' Called directly so the controls that depend on the action match the MESSAGE default.
        FormOption.RadioAction_CheckedChanged(Nothing, Nothing)
        FormOption.CheckAlarm.Checked = True

        If DataAmzn(OPT_CHECK).Choice <> "" Then                                        ' チョイスなら
            FormOption.GroupChoice.Text += "*必ず全て設定して下さい！"                           '　　\必ずお読み下さい
            FormOption.GroupChoice.ForeColor = Color.Red                                    ' 　赤
            ' The label is filled from the current option selection returned by
            ' AutoOrder_Rakuten_GetNowOption.
            FormOption.LabelChoice.Text = AutoOrder_Rakuten_GetNowOption()
            FormOption.LabelChoice.ForeColor = SystemColors.WindowText         '　黒クリア
            FormOption.ButtonChoice.ForeColor = SystemColors.WindowText      ' 　黒クリア
        Else                                                                            ' チョイスでないなら
            FormOption.LabelChoice.Text = "無し"
        End If

        FormOption.CheckUsePeriod.Checked = False
        ' The start defaults to the item's sale start, or to now when there is none. Its MinDate
        ' is then set to that value, so earlier dates cannot be picked.
        FormOption.DtPickerStart.Value = If((DataAmzn(OPT_CHECK).TimeSale(0) = Nothing), Now, DataAmzn(OPT_CHECK).TimeSale(0))
        FormOption.DtPickerStart.MinDate = FormOption.DtPickerStart.Value
        ' The end defaults to the sale end, or to the picker's maximum when there is none. Both
        ' pickers share the start value as their minimum.
        FormOption.DtPickerFinal.Value = If(DataAmzn(OPT_CHECK).TimeSale(1) = Nothing, FormOption.DtPickerFinal.MaxDate, DataAmzn(OPT_CHECK).TimeSale(1))
        FormOption.DtPickerFinal.MinDate = FormOption.DtPickerStart.Value

        With FormOption
            .Text = "  商品をタスクに登録"
            ' OK and Cancel start disabled, so they are enabled only by FormOption's own logic.
            For Cnt As Integer = 0 To UBound(.ButtonOK)
                .ButtonOK(Cnt).Enabled = False
                .ButtonCancel(Cnt).Enabled = False
            Next
            ' Remove is disabled when no task with this site and URL exists yet.
            If Order_ListGetNumber(DataSite(DataAmzn(OPT_CHECK).SiteIndex).Name, DataAmzn(OPT_CHECK).DetailPageURL) = -1 Then .ButtonRemove.Enabled = False
            FormMain.Activate()
            .ShowDialog()
        End With


    End Sub
    Public Sub Order_DispReadyChange(Num As Integer)

        Dim ChoiceParam As String
        Dim SaleDate As Date

        ' Re-fetches the task's page into OPT_CHECK, so the dialog shows fresh item data next to
        ' the stored task settings.
        Site.Site_GetSpecification(Site.OPT_CHECK, ListTask(Num).CheckPageURL)
        Access.Aws_DispItem_Specification_Debug(Site.OPT_CHECK)

        If DataAmzn(OPT_CHECK).Enabled = False Then
            ' Offers removal only when the fetch yielded no usable item. The default button is No.
            If (MsgBox("有効な商品情報が無いので、登録できません。このタスクを削除しますか？", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes) _
            AndAlso (Not Num = -1) Then
                Order_ListRemove(Num)
            End If
            Exit Sub
        End If


        With DataAmzn(Site.OPT_CHECK)
            Order_DispReady_Sub(Site.OPT_CHECK)

            FlagNoErrorUI = True
            ' BuyPrice 0 selects "any price" and pre-fills the box with the fetched price, clamped
            ' to 0 or more. Otherwise the sign chooses cap or floor, and the box shows the
            ' absolute value.
            If ListTask(Num).BuyPrice = 0 Then
                FormOption.RadioCond(1).Checked = True
                FormOption.UpDownCondPrice.Value = System.Math.Max(0, .Price)
            ElseIf CDec(0) < ListTask(Num).BuyPrice Then
                FormOption.RadioCond(0).Checked = True
                FormOption.UpDownCondPrice.Value = Math.Abs(ListTask(Num).BuyPrice)
            Else
                FormOption.RadioCond(2).Checked = True
                FormOption.UpDownCondPrice.Value = Math.Abs(ListTask(Num).BuyPrice)
            End If
            FlagNoErrorUI = False

            Select Case ListTask(Num).IntervalLevel
                Case ORDER.INTERVAL_LEVEL.RAPID
                    FormOption.RadioInterval(0).Checked = True
                Case ORDER.INTERVAL_LEVEL.FAST
                    FormOption.RadioInterval(1).Checked = True
                Case ORDER.INTERVAL_LEVEL.MIDDLE
                    FormOption.RadioInterval(2).Checked = True
                Case ORDER.INTERVAL_LEVEL.LOW
                    FormOption.RadioInterval(3).Checked = True
                Case ORDER.INTERVAL_LEVEL.DULL
                    FormOption.RadioInterval(4).Checked = True
                Case ORDER.INTERVAL_LEVEL.DULLEST
                    FormOption.RadioInterval(5).Checked = True
                ' Any level outside the six named ones selects the MIDDLE radio.
                Case Else
                    FormOption.RadioInterval(2).Checked = True
            End Select

            ' Quantity and count are copied, clamped to 1 through each control's Maximum, only for
            ' sites that support automatic ordering.
            If Site.DataSite(.SiteIndex).FlagAutoOrder Then
                FormOption.UpDownQuant.Value = Get_InScope(ListTask(Num).OrderQuant, 1, CInt(FormOption.UpDownQuant.Maximum))
                FormOption.UpDownTimes.Value = Get_InScope(ListTask(Num).OrderCount, 1, CInt(FormOption.UpDownTimes.Maximum))
            End If

            If .Choice <> "" Then                                                      ' チョイスなら
                FormOption.GroupChoice.Text += "*必ず全て設定して下さい！"                           '　　\必ずお読み下さい
                FormOption.GroupChoice.ForeColor = Color.Red                                    ' 　赤
                FormOption.LabelChoice.ForeColor = SystemColors.WindowText
                FormOption.ButtonChoice.ForeColor = SystemColors.WindowText

                ChoiceParam = GetTextParam(ListTask(Num).FlagStr, "Choice", ",")

                If ChoiceParam = "" Then
                    FormOption.LabelChoice.Text = "未設定"
                Else
                    ' "/" separators in the stored choice become line breaks for display.
                    FormOption.LabelChoice.Text = Replace(ChoiceParam, "/", vbCrLf)
                End If

            Else
                FormOption.LabelChoice.Text = "無し"
            End If
            FormOption.RadioAction(ListTask(Num).Action).Checked = True


            FormOption.CheckUsePeriod.Checked = ListTask(Num).UsePeriod
            SaleDate = ListTask(Num).PeriodStart
            ' A start time in the past is shown as now. A stored start outside the picker's range
            ' also becomes now.
            If SaleDate < Now Then SaleDate = Now
            FormOption.DtPickerStart.Value = If((ListTask(Num).PeriodStart < FormOption.DtPickerStart.MinDate) Or (FormOption.DtPickerStart.MaxDate < ListTask(Num).PeriodStart), Now, SaleDate)
            FormOption.DtPickerStart.MinDate = FormOption.DtPickerStart.Value
            ' An end outside the range shows the picker's maximum. The minimum is tested against
            ' the start picker's new MinDate.
            FormOption.DtPickerFinal.Value = If((ListTask(Num).PeriodFinal < FormOption.DtPickerStart.MinDate) Or (FormOption.DtPickerStart.MaxDate < ListTask(Num).PeriodFinal), FormOption.DtPickerStart.MaxDate, ListTask(Num).PeriodFinal)
            FormOption.DtPickerFinal.MinDate = FormOption.DtPickerStart.Value

            FormOption.CheckAlarm.Checked = ListTask(Num).Alarm
            FormOption.CheckReserve.Checked = Not ListTask(Num).Enabled


            With FormOption
                .Text = "  タスク情報の変更"
                For Cnt As Integer = 0 To UBound(.ButtonOK)
                    .ButtonOK(Cnt).Enabled = False
                    .ButtonCancel(Cnt).Enabled = False
                Next

                ' The dialog is centred over the main window, then pushed back inside the primary
                ' screen's bounds on all four sides.
                .Location = New Point(FormMain.Left + ((FormMain.Width - .Width) \ 2), FormMain.Top + ((FormMain.Height - .Height) \ 2))
                If .Left < 0 Then .Left = 0
                If .Top < 0 Then .Top = 0
                If Screen.PrimaryScreen.Bounds.Width <= (.Left + .Width) Then .Left = Screen.PrimaryScreen.Bounds.Width - .Width
                If Screen.PrimaryScreen.Bounds.Height <= (.Top + .Height) Then .Top = Screen.PrimaryScreen.Bounds.Height - .Height

                .ShowDialog()
            End With

        End With
    End Sub

    ''' <summary>
    ''' Fills the parts of FormOption shared by the add and change dialogs from the DataAmzn slot
    ''' Slt. It may also write the missing affiliate URL back into that slot.
    ''' </summary>
    Public Sub Order_DispReady_Sub(Slt As Integer)
        With DataAmzn(Slt)
            ' The fastest-interval radio is offered only when the site's RapidInterval is under 10
            ' s. Its label then shows that number of seconds.
            If 10 <= DataSite(.SiteIndex).RapidInterval Then
                FormOption.RadioInterval(0).Enabled = False
                FormOption.RadioInterval(0).Text = "使用不可"
            Else
                FormOption.RadioInterval(0).Enabled = True
                FormOption.RadioInterval(0).Text = CStr(DataSite(.SiteIndex).RapidInterval) & "秒"
            End If

            ' A missing affiliate URL is built from the detail page URL and stored in the slot, so
            ' Order_ListAdd picks it up.
            If .AffiliateUrl = "" Then
                .AffiliateUrl = Site.SiteGet_AffiliateURL(.SiteIndex, .DetailPageURL, True)
                Access.Aws_DispItem_Specification_Debug(Slt)
            End If


            FormOption.PictureSite.Image = FormMain.ImageListGridSite.Images(DataSite(.SiteIndex).Key)
            FormOption.LabelSite.Text = DataSite(.SiteIndex).Name
            FormOption.LabelTitle.Text = .ItemName
            FormOption.LinkLabelUrl.Text = .DetailPageURL
            FormOption.ToolTipOption.SetToolTip(FormOption.LinkLabelUrl, .DetailPageURL)
            FormOption.LabelAvailability.Text = If(.Availability = STOCK.ORDER_POSSIBLE, "○現在注文可能", "×現在注文不可")
            FormOption.LabelPriceAmazon.Text = If(CDec(0) <= .Price, Format(.Price, "#,##0 円"), "---")

            ' Each sale time is formatted only when present, and the label stays empty when
            ' neither is known.
            Dim TimeSaleStart As String = If((.TimeSale(0) <> Nothing), Format(.TimeSale(0), "yyyy/MM/dd HH:mm"), "")
            Dim TimeSaleFinal As String = If((.TimeSale(1) <> Nothing), Format(.TimeSale(1), "yyyy/MM/dd HH:mm"), "")
            FormOption.LabelTimeSale.Text = If((TimeSaleStart + TimeSaleFinal) = "", "", TimeSaleStart & "～" & TimeSaleFinal)
            ' An empty item name is treated as a failed fetch, and the title label shows a red
            ' warning in its place.
            If .ItemName = "" Then                                                                  ' 商品読み込み失敗
                FormOption.LabelTitle.Text = " 商品名の取得に失敗しました。 商品が削除された可能性があるので、ブラウザで商品ページを確認して下さい。"
                If DataSite(.SiteIndex).Name = "オムニ７" Then FormOption.LabelTitle.Text += "また、アダルトカテゴリの商品はログインしないと商品情報を取得できません。"
                FormMain.ToolTipMain.SetToolTip(FormOption.LabelTitle,
                    "この警告が表示されている場合、商品名の取得に失敗しています。" & vbCrLf &
                    "商品が削除された可能性があるので、ブラウザで商品ページをご確認下さい。" & vbCrLf &
                    "商品が削除されていない場合は、もう一度タスク登録してみて下さい。")
                FormOption.LabelTitle.ForeColor = Color.Red
            End If
            If .Choice = "" Then                                                                    ' チョイスでないなら
                FormOption.GroupChoice.Enabled = False
                FormOption.LabelChoice.Enabled = False
                FormOption.ButtonChoice.Enabled = False
            Else                                                                                    ' チョイスなら
                ' A choice containing the INVENTORY_ID tag marks the option group as unsupported
                ' in red.
                If InStr(1, .Choice, "<INVENTORY_ID>") <> 0 Then                                    ' INVENTORY_IDを含んでいるなら非対応
                    FormOption.GroupChoice.Text = "選択オプション*非対応商品"                            '　　\非対応
                    FormOption.GroupChoice.ForeColor = Color.Red                                    ' 　赤
                    FormOption.ToolTipOption.SetToolTip(FormOption.GroupChoice, "この商品のページには非対応の選択オプションが含まれています。TalveBexでは正常に注文できません。")
                    FormOption.GroupChoice.Enabled = True
                End If
            End If

            ' Sites without automatic ordering get the AUTO action radio disabled.
            If Not Site.DataSite(.SiteIndex).FlagAutoOrder Then
                FormOption.RadioAction(ACTION.AUTO).Enabled = False
            End If

            ' For auto-order sites, the settings tab is switched to the one matching the site
            ' name. Other names leave the tab unchanged.
            If Site.DataSite(.SiteIndex).FlagAutoOrder Then
                Select Case Site.DataSite(.SiteIndex).Name
                    Case "オムニ７"
                        FormOption.TabSite.SelectedTab = FormOption.tpSEVEN
                        Exit Select
                    Case "楽天ブックス", "楽天市場"
                        FormOption.TabSite.SelectedTab = FormOption.tpRAKUTEN
                        Exit Select
                    Case "amazon.co.jp"
                        FormOption.TabSite.SelectedTab = FormOption.tpAMAZON
                        Exit Select
                End Select
            End If
        End With
    End Sub

End Module
