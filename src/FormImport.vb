''' <summary>
''' Edits the task list through CSV files, in a window with import, export and cancel buttons.
''' Import reads the CSV into a column-by-row array, checks each data row, and rebuilds a task from
''' the item data that Site_GetSpecification fetches for the row's URL. It then overwrites the
''' matching entry in ListTask or appends a new one. Export writes ListTask back in the same
''' twelve-column layout and encodes the same values, so exported files can be imported again.
''' IsProcessing is shared between the import loop and FormClosing, and closing the window
''' mid-import ends the loop. Row errors go to a log file through PrintCsvError.
''' </summary>
Public Class FormImport
    ''' <summary>
    ''' Column positions in the CSV, used by both import and export. They match the order of the
    ''' header names that export writes.
    ''' </summary>
    Private Const CCOL_INDEX As Integer = 0
    Private Const CCOL_ENABLED As Integer = 1
    Private Const CCOL_SITE As Integer = 2
    Private Const CCOL_TITLE As Integer = 3
    Private Const CCOL_CONDITION As Integer = 4
    Private Const CCOL_PRICE As Integer = 5
    Private Const CCOL_COUNT As Integer = 6
    Private Const CCOL_QUANT As Integer = 7
    Private Const CCOL_ACTION As Integer = 8
    Private Const CCOL_INTERVAL As Integer = 9
    Private Const CCOL_ALARM As Integer = 10
    Private Const CCOL_URL As Integer = 11

    ''' <summary>
    ''' True only while the import loop runs. ProcessFinish and a confirmed close clear it, which
    ''' stops the loop at its next check.
    ''' </summary>
    Private IsProcessing As Boolean
    ''' <summary>
    ''' Data row of the last logged error, so that further messages for the same row are written
    ''' without repeating its number.
    ''' </summary>
    Private BefErrLin As Integer

    Private Sub FormImport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'スタイルを設定
        Font_ChangeAll(Me, "")

        IsProcessing = False
    End Sub

    Private Sub FormImport_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' While an import is running, answering No keeps the window open. Yes clears IsProcessing
        ' so the loop exits after its next DoEvents.
        If IsProcessing Then
            If MsgBox("インポート中ですが、中止してインポートウィンドウを閉じますか？", vbQuestion Or vbYesNo) = vbNo Then
                e.Cancel = True
                Exit Sub
            End If
            IsProcessing = False
        End If
    End Sub

    Private Sub FormImport_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Dispose()
    End Sub

    Private Sub ButtonImport_Click(sender As Object, e As EventArgs) Handles ButtonImport.Click
        Dim FileName As String
        ' An empty result means the dialog was dismissed, so nothing is imported or exported.
        FileName = MyDlg.OpenFile(DialogTaskListImport, "", "", "", True)
        If FileName <> "" Then
            TaskList_Import(FileName)
            Order_DispTask()    'タスクリストに反映
        End If
    End Sub

    Private Sub ButtonExport_Click(sender As Object, e As EventArgs) Handles ButtonExport.Click
        Dim FileName As String
        FileName = MyDlg.OpenSave(DialogTaskListExport, "", "", "")
        If FileName <> "" Then
            TaskList_Export(FileName)
        End If
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        Close()
    End Sub

    'CSV形式でタスクリストをインポート
    Public Sub TaskList_Import(FileName As String)
        ' Indexed as (column, row), with row 0 holding the header line, so data rows run from 1 to
        ' UBound(CsvData, 2).
        Dim CsvData(,) As String
        Dim NewTask As TYPE_TASK
        Dim i As Integer
        Dim hErr As Boolean
        Dim Temp As String

        Dim TaskIndex As Integer
        Dim ImportCount As Integer
        Dim LogFile As String

        LogFile = DataPath & "\インポートエラーログ.Txt"

        'CSVファイルからブックマークデータを取得
        CsvData = ReadCsvToArray(FileName, ",", Nothing)

        'プログレスバー初期化
        PBar.Maximum = UBound(CsvData, 2)

        'インポート開始
        BefErrLin = -1
        IsProcessing = True
        ProcessStart()
        LabelProgress.Text = FileName & " からのインポートを開始します。"
        LabelProgress.Refresh()

        ' The loop index i counts data rows from 0, and each read uses i + 1 to skip the header.
        ' The loop stops at the first row with any error, so rows before it have already been
        ' stored in ListTask.
        For i = 0 To UBound(CsvData, 2) - 1
            Select Case CsvData(CCOL_ENABLED, i + 1)
                Case "○"
                    NewTask.Enabled = True
                Case "×"
                    NewTask.Enabled = False
                Case Else
                    PrintCsvError(i, "有効設定は、""○""か、""×""で設定してください。")
                    hErr = True
            End Select

            ' A non-numeric price with "<" or ">" is logged and sets hErr, like the other checks.
            Temp = CsvData(CCOL_PRICE, i + 1)
            ' The sign of BuyPrice records the condition. "<" with 5000 stores 5000, ">" with 5000
            ' stores -5000, and "∞" stores 0. Export reverses this mapping.
            Select Case CsvData(CCOL_CONDITION, i + 1)
                Case "<" '価格以下
                    ' The range check runs before CInt so that a numeric price too large for an
                    ' Integer is logged instead of raising an exception.
                    If IsNumeric(Temp) = True AndAlso Math.Abs(CDbl(Temp)) <= Integer.MaxValue Then
                        NewTask.BuyPrice = CInt(Temp)
                    Else
                        NewTask.BuyPrice = 0
                        PrintCsvError(i, "条件に、""<""(価格以下)、を指定した場合は、指定価格に価格を設定して下さい。")
                        hErr = True
                    End If
                Case ">" '価格以上
                    If IsNumeric(Temp) = True AndAlso Math.Abs(CDbl(Temp)) <= Integer.MaxValue Then
                        NewTask.BuyPrice = 0 - CInt(Temp)
                    Else
                        NewTask.BuyPrice = 0
                        PrintCsvError(i, "条件に、"">""(価格以上)、を指定した場合は、指定価格に価格を設定して下さい。")
                        hErr = True
                    End If
                Case "∞"  '価格指定無し
                    NewTask.BuyPrice = 0
                Case Else
                    PrintCsvError(i, "条件は、""<""(価格以下)、"">""(価格以上)、""∞""(価格指定無し)の何れかを設定してください。")
                    hErr = True
            End Select

            Temp = CsvData(CCOL_QUANT, i + 1)
            ' TryParse rejects text, fractions and out-of-range values, and the second test
            ' rejects zero or negative counts.
            If Integer.TryParse(Temp, NewTask.OrderQuant) = False OrElse NewTask.OrderQuant <= 0 Then
                PrintCsvError(i, "注文個数は、""1""以上の整数で設定してください。")
                hErr = True
            Else
                NewTask.OrderQuant = CInt(Temp)
            End If

            Temp = CsvData(CCOL_COUNT, i + 1)
            ' Any numeric value within Integer range is accepted here. CInt rounds fractions to
            ' the nearest even number, so "2.5" becomes 2.
            If IsNumeric(Temp) = False OrElse Math.Abs(CDbl(Temp)) > Integer.MaxValue Then
                PrintCsvError(i, "注文回数は、""1""以上の整数で設定してください。")
                hErr = True
            Else
                NewTask.OrderCount = CInt(Temp)
            End If

            Select Case CsvData(CCOL_ACTION, i + 1)
                Case "メッセージ表示"
                    NewTask.Action = ACTION.MESSAGE
                Case "メール送信"
                    NewTask.Action = ACTION.MAIL
                Case "全自動注文"
                    NewTask.Action = ACTION.AUTO
                Case Else
                    PrintCsvError(i, "動作は""メッセージ表示""か、""メール送信""か、""全自動注文""で指定してください。")
                    hErr = True
            End Select

            Select Case CsvData(CCOL_INTERVAL, i + 1)
                Case "最高速"
                    NewTask.IntervalLevel = INTERVAL_LEVEL.RAPID
                Case "高速"
                    NewTask.IntervalLevel = INTERVAL_LEVEL.FAST
                Case "中速"
                    NewTask.IntervalLevel = INTERVAL_LEVEL.MIDDLE
                Case "低速"
                    NewTask.IntervalLevel = INTERVAL_LEVEL.LOW
                Case "ゆっくり"
                    NewTask.IntervalLevel = INTERVAL_LEVEL.DULL
                Case "超ゆっくり"
                    NewTask.IntervalLevel = INTERVAL_LEVEL.DULLEST
                Case Else
                    PrintCsvError(i, "監視間隔は、""最高速"",""高速"",""中速"",""低速"",""ゆっくり"",""超ゆっくり""の何れかを設定して下さい")
                    hErr = True
            End Select

            Select Case CsvData(CCOL_ALARM, i + 1)
                Case "○"
                    NewTask.Alarm = True
                Case "×"
                    NewTask.Alarm = False
                Case Else
                    PrintCsvError(i, "アラームは、""○""か、""×""で設定してください。")
                    hErr = True
            End Select

            NewTask.CheckPageURL = ""
            Temp = CsvData(CCOL_URL, i + 1)
            If LCase(Microsoft.VisualBasic.Left(Temp, 6)) = "ttp://" Then
                Temp = "h" & Temp
            End If
            If LCase(Microsoft.VisualBasic.Left(Temp, 5)) = "tp://" Then
                Temp = "ht" & Temp
            End If
            If LCase(Microsoft.VisualBasic.Left(Temp, 4)) = "p://" Then
                Temp = "htt" & Temp
            End If
            If LCase(Microsoft.VisualBasic.Left(Temp, 3)) = "://" Then
                Temp = "http" & Temp
            End If
            'URLの妥当性チェック＆サイト名チェック
            If LCase(Microsoft.VisualBasic.Left(Temp, 4)) = "http" Then
                Dim hit As Integer
                ' A negative result means no known site matched the URL. CheckPageURL then stays
                ' empty and the row is reported as an error.
                hit = SiteCheck(Temp)
                If hit >= 0 Then
                    NewTask.Site = DataSite(hit).Name
                    NewTask.CheckPageURL = Temp
                End If
            End If
            If NewTask.CheckPageURL = "" Then
                PrintCsvError(i, "ＵＲＬが、正しく設定されていないか、対象外のサイトです。")
                hErr = True
            End If

            If hErr = True Then Exit For

            'スペックの取得
            Site_GetSpecification(0, NewTask.CheckPageURL)
            NewTask.Title = DataAmzn(0).ItemName
            NewTask.Site = DataSite(DataAmzn(0).SiteIndex).Name
            NewTask.Code = DataAmzn(0).ItemCode
            NewTask.Status = STATUS.HALT
            NewTask.Stock = DataAmzn(0).Availability
            NewTask.LastTime = Now
            NewTask.LastTimeOrderSuccess = Nothing
            NewTask.Price = DataAmzn(0).Price
            NewTask.CheckPageURL = DataAmzn(0).DetailPageURL
            NewTask.AffiliateUrl = DataAmzn(0).AffiliateUrl
            ' A task with the same site and URL is overwritten in place, so importing a row twice
            ' updates the task instead of adding it again. Otherwise the array grows by one and
            ' the new last slot is used.
            TaskIndex = Order_ListGetNumber(NewTask.Site, NewTask.CheckPageURL)
            If TaskIndex < 0 Then
                If IsNothing(ListTask) Then
                    ReDim ListTask(0)
                Else
                    ReDim Preserve ListTask(UBound(ListTask) + 1)
                End If
                TaskIndex = UBound(ListTask)
            End If

            ListTask(TaskIndex) = NewTask
            ImportCount = ImportCount + 1

            Order_DispTask()
            PBar.Value = i
            LabelProgress.Text = ListTask(TaskIndex).Title & " / " & ListTask(TaskIndex).Site
            ' Lets the window handle clicks and closing during the loop, and the check after it
            ' ends the import if IsProcessing was cleared meanwhile.
            Application.DoEvents()
            If IsProcessing = False Then Exit For

        Next i
        ProcessFinish()

        ' On error, the log written by PrintCsvError is opened so the user can see which row
        ' failed.
        If hErr = True Then
            MsgBox("CSVファイルインポート時にエラーが発生しました。", vbExclamation)
            DispByEditor(LogFile, True, "WZ", "")
        Else
            MsgBox("""" & FileName & """ から、" & ImportCount & " 件のタスクをインポートしました。", vbInformation)
            LabelProgress.Text = ImportCount & " 件のタスクをインポートしました。"
        End If
    End Sub

    'CSVファイルにタスクリストをエクスポート
    Public Sub TaskList_Export(FileName As String)
        Dim CsvData(,) As String
        Dim strTemp() As String
        Dim i As Integer

        If IsNothing(ListTask) = True Then Exit Sub
        ProcessStart()

        '列数設定
        ReDim CsvData(11, UBound(ListTask) + 1)

        '１行目は項目名
        strTemp = Split("番号,有効,サイト名,商品名,条件,指定価格,回数,個数," & _
                        "動作,監視間隔,アラーム,URL", ",")
        For i = 0 To UBound(strTemp)
            CsvData(i, 0) = strTemp(i)
        Next i

        'データ格納
        For i = 0 To UBound(ListTask)
            With ListTask(i)
                ' Column 0 holds the array position. Import does not read it back.
                CsvData(CCOL_INDEX, i + 1) = CStr(i)
                CsvData(CCOL_ENABLED, i + 1) = If(.Enabled, "○", "×")
                CsvData(CCOL_SITE, i + 1) = .Site
                CsvData(CCOL_TITLE, i + 1) = .Title
                ' Choose is 1-based, so Sign + 2 maps negative to ">", zero to "∞" and positive to
                ' "<". For example, BuyPrice -3000 gives ">" with price "3000".
                CsvData(CCOL_CONDITION, i + 1) = CStr(Choose(Math.Sign(.BuyPrice) + 2, ">", "∞", "<"))
                CsvData(CCOL_PRICE, i + 1) = If(.BuyPrice = 0, "", CStr(Math.Abs(.BuyPrice)))
                CsvData(CCOL_COUNT, i + 1) = CStr(.OrderCount)
                CsvData(CCOL_QUANT, i + 1) = CStr(.OrderQuant)
                ' Maps the Action value 0, 1 or 2 to the three action names that import
                ' recognizes, in that order.
                CsvData(CCOL_ACTION, i + 1) = CStr(Choose(.Action + 1, "メッセージ表示", "メール送信", "全自動注文"))
                Dim strInter As String = ""
                Select Case .IntervalLevel
                    Case INTERVAL_LEVEL.RAPID
                        strInter = "最高速"
                    Case INTERVAL_LEVEL.FAST
                        strInter = "高速"
                    Case INTERVAL_LEVEL.MIDDLE
                        strInter = "中速"
                    Case INTERVAL_LEVEL.LOW
                        strInter = "低速"
                    Case INTERVAL_LEVEL.DULL
                        strInter = "ゆっくり"
                    ' Any level not listed above is written as "超ゆっくり".
                    Case Else
                        strInter = "超ゆっくり"
                End Select
                CsvData(CCOL_INTERVAL, i + 1) = strInter
                CsvData(CCOL_ALARM, i + 1) = If(.Alarm, "○", "×")
                CsvData(CCOL_URL, i + 1) = .CheckPageURL
            End With
        Next i
        ' Called before the file is written, so the buttons are enabled again whether writing
        ' succeeds or fails.
        ProcessFinish()

        If WriteCsvFromArray(FileName, CsvData, ",") = True Then
            MsgBox("""" & FileName & """ にエクスポートしました。", vbInformation)
            LabelProgress.Text = UBound(ListTask) + 1 & " 件のタスクをエクスポートしました。"
        Else
            MsgBox("""" & FileName & """ の出力に失敗しました。ファイルが開かれていたり、存在しないフォルダを指定していたりしませんか？", vbExclamation)
            LabelProgress.Text = "エクスポートに失敗。"
        End If
    End Sub


    ''' <summary>
    ''' Disables import and export so that a second run cannot start while one is in progress.
    ''' </summary>
    Private Sub ProcessStart()
        ButtonExport.Enabled = False
        ButtonImport.Enabled = False
    End Sub

    ''' <summary>
    ''' Fills the progress bar, clears IsProcessing and changes the cancel button into a close
    ''' button with a matching tooltip.
    ''' </summary>
    Private Sub ProcessFinish()
        ButtonExport.Enabled = True
        ButtonImport.Enabled = True
        PBar.Value = PBar.Maximum
        IsProcessing = False
        ChangeEnable(True)
        ButtonCancel.Text = "閉じる"
        ToolTipImport.SetToolTip(ButtonCancel, "ウィンドウを閉じます。")
    End Sub

    Public Sub ChangeEnable(Flg As Boolean)
        ButtonImport.Enabled = Flg
        ButtonExport.Enabled = Flg
    End Sub

    Public Sub PrintCsvError(Lin As Integer, Mes As String)
        Dim OneStr As String
        ' The first message for a row starts with the row number padded to five digits, for
        ' example "00003:…". Later messages for the same row start with five blanks so they line
        ' up beneath it.
        If BefErrLin <> Lin Then
            OneStr = Format(Lin, "00000") & ":" & Mes
        Else
            OneStr = "     :" & Mes
        End If
        ' Writes to the same log file that TaskList_Import opens when an import fails.
        LogAdd(DataPath & "\インポートエラーログ.Txt", OneStr)
        BefErrLin = Lin
    End Sub

End Class
