''' <summary>
''' Keeps five access-limit schedule slots per site, loading them from and saving them to the
''' initialisation store through InitialGet and InitialPut under sections named "SCHEDULE
''' &lt;label&gt;". ScheduleTable_Make turns a site's enabled slots into its per-minute LimitTable
''' in DataSite, where each entry defaults to 60. Any change to AccessSchedule needs
''' ScheduleTable_Make to run again before the table reflects it, and loading already does this. The
''' schedule dialog is centred, titled and shown for a site given by its display name, and the
''' module-level fields record which site is being edited. Check_SelfLimit decides whether a site's
''' option button shows the ON or OFF icon.
''' </summary>
Module Schedule

#Region "変数"
    ''' <summary>
    ''' スケジュール設定中のサイト名
    ''' </summary>
    Public NowScheduleSiteName As String
    ''' <summary>
    ''' スケジュール設定中のサイト定数
    ''' </summary>
    Public NowScheduleSite As Site.CONTROL_INDEX
#End Region

#Region "スケジュール設定ウィンドウの表示"
    ''' <summary>
    ''' スケジュール設定ウィンドウの表示
    ''' </summary>
    Public Sub Disp_ScheduleWindow(ByVal Site As String)
        ' Top-left position computed for the dialog before it is shown.
        Dim pX As Integer
        Dim pY As Integer

        ' Kept in the module so the dialog can read which site it is editing while it is open.
        NowScheduleSiteName = Site

        ' A name not listed here leaves NowScheduleSite as it was from the previous call, and the
        ' same applies to the title image below.
        Select Case Site
            Case "オムニ７" : NowScheduleSite = TalveBex.Site.CONTROL_INDEX.SEVEN
            Case "楽天ブックス" : NowScheduleSite = TalveBex.Site.CONTROL_INDEX.RAKUTEN_BOOKS
            Case "楽天市場" : NowScheduleSite = TalveBex.Site.CONTROL_INDEX.RAKUTEN_ICHIBA
            Case "楽天ビック" : NowScheduleSite = TalveBex.Site.CONTROL_INDEX.RAKUTEN_BIC
            Case "Amazon" : NowScheduleSite = TalveBex.Site.CONTROL_INDEX.AMAZON
        End Select


        'センタリング
        If FormOption.Visible Then
            ' Centres over the option window when it is visible, using integer division; for
            ' example, Left 100, option Width 600 and dialog Width 400 give 100 + 200 \ 2 = 200.
            pX = FormOption.Left + (FormOption.Width - FormSchedule.Width) \ 2
            pY = FormOption.Top + (FormOption.Height - FormSchedule.Height) \ 2
        Else
            ' When the option window is hidden, the dialog is centred over the main window
            ' instead.
            With FormMain
                pX = .Left + (.Width - FormSchedule.Width) \ 2
                pY = .Top + (.Height - FormSchedule.Height) \ 2
            End With
        End If
        FormSchedule.Left = pX
        FormSchedule.Top = pY

        Select Case Site
            Case "オムニ７" : FormSchedule.PicTitle.Image = FormSchedule.ImageListTitle.Images("Omni7")
            Case "楽天ブックス" : FormSchedule.PicTitle.Image = FormSchedule.ImageListTitle.Images("RakutenBooks")
            Case "楽天市場" : FormSchedule.PicTitle.Image = FormSchedule.ImageListTitle.Images("RakutenIchiba")
            Case "楽天ビック" : FormSchedule.PicTitle.Image = FormSchedule.ImageListTitle.Images("RakutenBic")
            Case "Amazon" : FormSchedule.PicTitle.Image = FormSchedule.ImageListTitle.Images("Amazon")
        End Select

        ' Sets the caption after the title image, so the dialog title is current before ShowDialog
        ' blocks.
        Disp_ScheduleWindowCaption()

        ' Modal, so this call returns only after the dialog closes.
        FormSchedule.ShowDialog()
    End Sub

    ''' <summary>
    ''' スケジュール設定ウィンドウのキャプションを表示
    ''' </summary>
    Public Sub Disp_ScheduleWindowCaption()

        ' The base title is reset on each call, so a file name appended earlier is never repeated;
        ' a non-empty LastScheduleFile adds the result of Name for it in brackets.
        FormSchedule.Text = "セルフアクセス制限スケジュール設定"
        If FormSchedule.LastScheduleFile <> "" Then
            FormSchedule.Text &= " [ " & Name(FormSchedule.LastScheduleFile) & " ]"
        End If

    End Sub
    ''' <summary>
    ''' スケジュールが設定されていればアイコン変更
    ''' </summary>
    Public Sub Disp_ScheduleButtonIcon(ByVal Num As Site.CONTROL_INDEX)
        ' The icon shows ON when any slot is enabled, whatever its pattern.
        Dim pF As Boolean = Check_SelfLimit(Num)

        ' Seven and Amazon use the full-size icons, and the three Rakuten sites use the MINI
        ' variants.
        Select Case Num
            Case Site.CONTROL_INDEX.SEVEN
                FormOption.ButtonAccess_Seven.Image = If(pF, My.Resources.ACCESS_LIMIT_ON, My.Resources.ACCESS_LIMIT_OFF)
            Case Site.CONTROL_INDEX.RAKUTEN_BOOKS
                FormOption.ButtonAccess_RakutenBooks.Image = If(pF, My.Resources.ACCESS_LIMIT_MINI_ON, My.Resources.ACCESS_LIMIT_MINI_OFF)
            Case Site.CONTROL_INDEX.RAKUTEN_ICHIBA
                FormOption.ButtonAccess_Rakuten.Image = If(pF, My.Resources.ACCESS_LIMIT_MINI_ON, My.Resources.ACCESS_LIMIT_MINI_OFF)
            Case Site.CONTROL_INDEX.RAKUTEN_BIC
                FormOption.ButtonAccess_RakutenBic.Image = If(pF, My.Resources.ACCESS_LIMIT_MINI_ON, My.Resources.ACCESS_LIMIT_MINI_OFF)
            Case Site.CONTROL_INDEX.AMAZON
                FormOption.ButtonAccess_Amazon.Image = If(pF, My.Resources.ACCESS_LIMIT_ON, My.Resources.ACCESS_LIMIT_OFF)
        End Select
    End Sub
#End Region

#Region "スケジュール制御"
    ''' <summary>
    ''' スケジュール制御初期化
    ''' </summary>
    Public Sub LoadInit_Schedule()
        ' These labels must match the ones in SaveInit_Schedule, or saved schedules would be
        ' written to sections that loading never reads.
        LoadInit_Schedule_Once(Site.CONTROL_INDEX.SEVEN, "SEVEN")
        LoadInit_Schedule_Once(Site.CONTROL_INDEX.RAKUTEN_BOOKS, "RAKUTEN BOOKS")
        LoadInit_Schedule_Once(Site.CONTROL_INDEX.RAKUTEN_ICHIBA, "RAKUTEN ICHIBA")
        LoadInit_Schedule_Once(Site.CONTROL_INDEX.RAKUTEN_BIC, "RAKUTEN BIC")
        LoadInit_Schedule_Once(Site.CONTROL_INDEX.AMAZON, "AMAZON")
    End Sub
    ''' <summary>
    ''' スケジュール制御初期化(一度)
    ''' </summary>
    Public Sub LoadInit_Schedule_Once(ByVal Num As Site.CONTROL_INDEX, ByVal Lbl As String)
        ' Declared with upper bound 4, giving the five slots 0 to 4; a fresh array is built on
        ' each load and replaces the site's previous one.
        Dim SCH(4) As ACCESS_SCHEDULE
        Dim SEC As String = "SCHEDULE " & Lbl
        For i = 0 To 4

            ' Missing keys fall back to a disabled slot with an empty memo, the 通常 pattern, 0:00
            ' to 23:59 and a limit of 60; a stored value that CBool, CDate or CInt cannot convert
            ' raises an exception.
            SCH(i).Enabled = CBool(InitialGet(SEC, "ENABLED " & i.ToString(), "False", ""))
            SCH(i).Memo = InitialGet(SEC, "MEMO " & i.ToString(), "", "")
            SCH(i).Pattern = InitialGet(SEC, "PATTERN " & i.ToString(), "通常", "")
            ' Only the time part of Date.MinValue matters to ScheduleTable_Make, so by default an
            ' enabled slot covers the whole day.
            SCH(i).Start = CDate(InitialGet(SEC, "START " & i.ToString(), CStr(Date.MinValue), ""))
            SCH(i).Final = CDate(InitialGet(SEC, "FINAL " & i.ToString(), CStr(#11:59:00 PM#), ""))
            SCH(i).Limit = CInt(InitialGet(SEC, "LIMIT " & i.ToString(), "60", ""))
        Next
        ' The table is rebuilt straight away, so the limits in use match the loaded slots.
        DataSite(Num).AccessSchedule = SCH
        ScheduleTable_Make(Num)
    End Sub
    ''' <summary>
    ''' スケジュール制御アンドゥ初期化
    ''' </summary>
    Public Sub SaveInit_Schedule()
        ' Writes every site's current slots back, under the same labels that LoadInit_Schedule
        ' reads.
        SaveInit_Schedule_Once("SEVEN", DataSite(Site.CONTROL_INDEX.SEVEN).AccessSchedule)

        SaveInit_Schedule_Once("RAKUTEN BOOKS", DataSite(Site.CONTROL_INDEX.RAKUTEN_BOOKS).AccessSchedule)
        SaveInit_Schedule_Once("RAKUTEN ICHIBA", DataSite(Site.CONTROL_INDEX.RAKUTEN_ICHIBA).AccessSchedule)
        SaveInit_Schedule_Once("RAKUTEN BIC", DataSite(Site.CONTROL_INDEX.RAKUTEN_BIC).AccessSchedule)
        SaveInit_Schedule_Once("AMAZON", DataSite(Site.CONTROL_INDEX.AMAZON).AccessSchedule)
    End Sub
    ''' <summary>
    ''' スケジュール制御アンドゥ初期化(一度)
    ''' </summary>
    Public Sub SaveInit_Schedule_Once(ByVal Lbl As String, ByVal List() As ACCESS_SCHEDULE)

        Dim SEC As String = "SCHEDULE " & Lbl

        ' Indexes slots 0 to 4 directly, so List must hold at least five elements, or indexing
        ' fails with an exception.
        For i = 0 To 4
            InitialPut(SEC, "ENABLED " & i.ToString(), List(i).Enabled, "")
            InitialPut(SEC, "MEMO " & i.ToString(), List(i).Memo, "")
            InitialPut(SEC, "PATTERN " & i.ToString(), List(i).Pattern, "")
            InitialPut(SEC, "START " & i.ToString(), List(i).Start, "")
            InitialPut(SEC, "FINAL " & i.ToString(), List(i).Final, "")
            InitialPut(SEC, "LIMIT " & i.ToString(), List(i).Limit, "")
        Next
    End Sub
    ''' <summary>
    ''' 実行スケジュールテーブルをリセット
    ''' </summary>
    Public Sub ScheduleTable_Reset(ByVal Num As Site.CONTROL_INDEX)
        ' Every minute starts at 60 before the enabled slots are laid over it, so minutes that no
        ' slot covers keep the default.
        For i = 0 To UBound(DataSite(Num).LimitTable)
            DataSite(Num).LimitTable(i) = 60 '通常通り60秒
        Next
    End Sub
    ''' <summary>
    ''' スケジュールテーブル作成
    ''' </summary>
    Public Sub ScheduleTable_Make(ByVal Num As Site.CONTROL_INDEX)
        ' The reset must come first; otherwise minutes from a slot that has since been disabled or
        ' shortened would keep their old limit.
        ScheduleTable_Reset(Num)

        ' Slot 0 is written last, so it overrides any higher slot that overlaps it. Patterns other
        ' than 通常 and 毎時 are ignored.
        For i = 4 To 0 Step -1 '後から行われるスケジュール設定が優先
            ' With on the array element reads the stored structure directly, and the fields are
            ' only read here.
            With DataSite(Num).AccessSchedule(i)
                If .Enabled Then
                    Select Case .Pattern
                        Case "通常"
                            ' For example, 22:30 to 1:15 gives pF = 1350 and pL = 75, so minutes
                            ' 1350 to 1439 and 0 to 75 are filled.
                            Dim pF As Integer = .Start.Hour * 60 + .Start.Minute
                            ' Seconds are dropped and the end minute is included, so 9:00 to 9:05
                            ' sets six entries.
                            Dim pL As Integer = .Final.Hour * 60 + .Final.Minute
                            ' Equal start and end times go to the wrapping branch and fill the
                            ' whole day.
                            If pF < pL Then
                                'AM0：00を跨がない
                                For n = pF To pL
                                    ' Each minute index is the hour times 60 plus the minute,
                                    ' which matches the index that the 毎時 branch computes.
                                    DataSite(Num).LimitTable(n) = .Limit
                                Next
                            Else
                                'AM0：00を跨ぐ
                                'AM0：00より前
                                For n = pF To UBound(DataSite(Num).LimitTable)
                                    ' Runs up to the table's own upper bound rather than a fixed
                                    ' number, which finishes the part of the window before
                                    ' midnight.
                                    DataSite(Num).LimitTable(n) = .Limit
                                Next
                                'AM0：00より後
                                For n = 0 To pL
                                    ' Finishes the part of the window after midnight, from minute
                                    ' 0 up to and including the end minute.
                                    DataSite(Num).LimitTable(n) = .Limit
                                Next
                            End If
                        Case "毎時"
                            ' Only the minute parts are used, and the window repeats every hour.
                            ' For example, start :50 and end :10 give minutes 50 to 59 and 0 to 10
                            ' of each hour, and equal minutes fill every minute.
                            Dim pF As Integer = .Start.Minute
                            Dim pL As Integer = .Final.Minute
                            ' Applies the same minute window to each of the 24 hours; for example,
                            ' :10 to :20 sets minutes 10 to 20 of every hour, which is 264
                            ' entries.
                            For h = 0 To 23
                                If pF < pL Then
                                    For m = pF To pL
                                        ' Inclusive on both ends, like the 通常 branch.
                                        DataSite(Num).LimitTable(h * 60 + m) = .Limit
                                    Next
                                Else
                                    For m = pF To 59
                                        DataSite(Num).LimitTable(h * 60 + m) = .Limit
                                    Next
                                    For m = 0 To pL
                                        DataSite(Num).LimitTable(h * 60 + m) = .Limit
                                    Next
                                End If

                            Next
                    End Select


                End If

            End With
        Next
    End Sub
    ''' <summary>
    ''' セルフアクセス制限チェック
    ''' </summary>
    Public Function Check_SelfLimit(ByVal Num As Site.CONTROL_INDEX) As Boolean
        ' Returns at the first enabled slot, without looking at its pattern, times or limit.
        For i = 0 To 4
            With DataSite(Num).AccessSchedule(i)
                If .Enabled Then
                    Return True
                End If
            End With
        Next
        ' Reached only when all five slots are disabled.
        Return False
    End Function

#End Region

#Region "スケジュール用ストラクチャ"
    ''' <summary>
    ''' スケジュール用ストラクチャ
    ''' </summary>
    Public Structure ACCESS_SCHEDULE
        ''' <summary>
        ''' スケジュール設定フラグ
        ''' </summary>
        Public Enabled As Boolean
        ''' <summary>
        ''' メモ
        ''' </summary>
        Public Memo As String
        ''' <summary>
        ''' 繰り返しパターン
        ''' </summary>
        Public Pattern As String
        ''' <summary>
        ''' 開始時刻
        ''' </summary>
        Public Start As Date
        ''' <summary>
        ''' 終了時刻
        ''' </summary>
        Public Final As Date
        ''' <summary>
        ''' 制限
        ''' </summary>
        Public Limit As Integer
    End Structure
#End Region

End Module
