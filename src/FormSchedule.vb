' Edits the five access-schedule rows of the site picked by NowScheduleSite. Load builds parallel
' control arrays indexed 0 to 4, resets them, then copies that site's AccessSchedule entries into
' them. Apply writes the controls back, rebuilds the schedule table, saves the settings and
' refreshes the site's schedule button icon. A timer started on Shown compares the controls with
' the stored data and enables Apply only when something differs. Rows can also be filled from
' presets, or saved to and loaded from tab-separated code page 932 text files, with
' LastScheduleFile tracking the current file.
Option Explicit On
Option Infer Off

Public Class FormSchedule

    '==================================================================================
    ' クラス変数定義
    '==================================================================================
    Public CheckSchedule() As CheckBox
    ''' <summary>
    ''' Parallel arrays: the same Idx in every array addresses one schedule row, and handlers find
    ''' the row by locating the sender in one array.
    ''' </summary>
    Public TextMemo() As TextBox
    Public ComboPattern() As ComboBox
    Public DtPickerStart() As DateTimePicker
    Public DtPickerFinal() As DateTimePicker
    Public LabelKara() As Label
    Public UpDownLimit() As NumericUpDown

    ''' <summary>
    ''' Path of the last saved or loaded file, or empty after a clear; it seeds the open and save
    ''' dialogs and is the target of an overwrite save.
    ''' </summary>
    Public LastScheduleFile As String = ""
    ''' <summary>
    ''' Used by Schedule_Save only as the dialog start point when neither the argument nor
    ''' LastScheduleFile gives a file name.
    ''' </summary>
    Public DefaultScheduleFolder As String = ""

    '==================================================================================
    ' フォーム　ロード
    '==================================================================================
    Private Sub FormSchedule_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        ' フォントの設定はベースとなるフォントの場所からやらないと。
        SystemFont(0) = ChoiceSystemFont(False)
        ' The base font is chosen before the form-wide font change so that change works from the
        ' new choice.
        Font_ChangeAll(Me, "")

        ' アクティブフォームのスケジュールをコピー
        CheckSchedule = New CheckBox() {CheckSchedule_0, CheckSchedule_1, CheckSchedule_2, CheckSchedule_3, CheckSchedule_4}
        ' The arrays must exist before Schedule_Clear, which loops to UBound(CheckSchedule) and
        ' touches every array.
        TextMemo = New TextBox() {TextMemo_0, TextMemo_1, TextMemo_2, TextMemo_3, TextMemo_4}
        ComboPattern = New ComboBox() {ComboPattern_0, ComboPattern_1, ComboPattern_2, ComboPattern_3, ComboPattern_4}
        DtPickerStart = New DateTimePicker() {DtPickerStart_0, DtPickerStart_1, DtPickerStart_2, DtPickerStart_3, DtPickerStart_4}
        DtPickerFinal = New DateTimePicker() {DtPickerFinal_0, DtPickerFinal_1, DtPickerFinal_2, DtPickerFinal_3, DtPickerFinal_4}
        LabelKara = New Label() {LabelKara_0, LabelKara_1, LabelKara_2, LabelKara_3, LabelKara_4}
        UpDownLimit = New NumericUpDown() {UpDownLimit_0, UpDownLimit_1, UpDownLimit_2, UpDownLimit_3, UpDownLimit_4}

        ' Clearing also empties LastScheduleFile, so a freshly opened form has no current file.
        Schedule_Clear()

        ' 各スケジュールをコピー
        For Idx As Integer = 0 To 4
            CheckSchedule(Idx).Checked = DataSite(CInt(NowScheduleSite)).AccessSchedule(Idx).Enabled
            TextMemo(Idx).Text = DataSite(CInt(NowScheduleSite)).AccessSchedule(Idx).Memo
            ' Any stored pattern other than "通常" maps to index 1.
            ComboPattern(Idx).SelectedIndex = If(DataSite(CInt(NowScheduleSite)).AccessSchedule(Idx).Pattern = "通常", 0, 1)
            ' Only the time of day is kept, placed on today's date; a stored 21:00 on any date
            ' shows as today at 21:00.
            DtPickerStart(Idx).Value = Now.Date + DataSite(CInt(NowScheduleSite)).AccessSchedule(Idx).Start.TimeOfDay
            DtPickerFinal(Idx).Value = Now.Date + DataSite(CInt(NowScheduleSite)).AccessSchedule(Idx).Final.TimeOfDay
            UpDownLimit(Idx).Value = DataSite(CInt(NowScheduleSite)).AccessSchedule(Idx).Limit
        Next Idx

        DefaultScheduleFolder = DataPath & "\Schedule\"

    End Sub

    Private Sub FormSchedule_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        ' From the first display onward the timer keeps the Apply button in step with unsaved
        ' edits.
        TimerCheckChange.Enabled = True

    End Sub

    '==================================================================================
    ' スケジュールの有効無効
    '==================================================================================
    Private Sub CheckSchedule_CheckedChanged(sender As Object, e As EventArgs) Handles _
        CheckSchedule_0.CheckedChanged, CheckSchedule_1.CheckedChanged, CheckSchedule_2.CheckedChanged, CheckSchedule_3.CheckedChanged, CheckSchedule_4.CheckedChanged

        Dim Idx As Integer = GetControlIndex(CheckSchedule, sender)
        Dim Flg As Boolean = CheckSchedule(Idx).Checked

        ' An unchecked row only disables its controls; their values stay and are still saved and
        ' applied.
        TextMemo(Idx).Enabled = Flg
        ComboPattern(Idx).Enabled = Flg
        DtPickerStart(Idx).Enabled = Flg
        DtPickerFinal(Idx).Enabled = Flg
        LabelKara(Idx).Enabled = Flg
        UpDownLimit(Idx).Enabled = Flg

    End Sub

    Private Sub ComboPattern_SelectedIndexChanged(sender As Object, e As EventArgs) Handles _
        ComboPattern_0.SelectedIndexChanged, ComboPattern_1.SelectedIndexChanged, ComboPattern_2.SelectedIndexChanged, ComboPattern_3.SelectedIndexChanged, ComboPattern_4.SelectedIndexChanged

        Dim Idx As Integer = GetControlIndex(ComboPattern, sender)

        ' Index 0 shows hours and minutes; otherwise the hour part is blanked with spaces, so
        ' preset 3's 00:57 to 00:03 reads as 57 分 to 03 分.
        If ComboPattern(Idx).SelectedIndex = 0 Then
            DtPickerStart(Idx).CustomFormat = " HH 時 mm 分"
            DtPickerFinal(Idx).CustomFormat = " HH 時 mm 分"
        Else
            DtPickerStart(Idx).CustomFormat = "       mm 分"
            DtPickerFinal(Idx).CustomFormat = "       mm 分"
        End If

    End Sub

    '==================================================================================
    ' スケジュール　開く
    '==================================================================================
    Private Sub ButtonOpen_Click(sender As Object, e As EventArgs) Handles ButtonOpen.Click

        Dim FileName As String
        ' An empty result is treated as a cancel, so nothing is loaded.
        FileName = MyDlg.OpenFile(DialogFileLoad, "", MyFil.Path(LastScheduleFile), MyFil.Name(LastScheduleFile), True)

        If FileName <> "" Then
            Me.Schedule_Load(FileName)

        End If

    End Sub


    '==================================================================================
    ' スケジュール　保存
    '==================================================================================
    Private Sub ButtonSave_Click(sender As Object, e As EventArgs) Handles ButtonSave.Click

        Dim FileName As String
        ' The result is checked only against Nothing; an empty string goes on to Schedule_Save,
        ' which falls back to LastScheduleFile or asks again from DefaultScheduleFolder.
        FileName = MyDlg.OpenSave(DialogFileSave, "", MyFil.Path(LastScheduleFile), MyFil.Name(LastScheduleFile))

        If FileName IsNot Nothing Then
            If Schedule_Save(FileName) Then
                ' The message shows LastScheduleFile, which Schedule_Save has just set to the
                ' chosen file.
                MsgBox(LastScheduleFile & "にスケジュールを保存しました。", MsgBoxStyle.Information)
            Else
                MsgBox("スケジュールの保存に失敗しました。", MsgBoxStyle.Exclamation)
            End If
        End If

    End Sub


    '==================================================================================
    ' スケジュール　上書保存
    '==================================================================================
    Private Sub ButtonSaveAs_Click(sender As Object, e As EventArgs) Handles ButtonSaveAs.Click

        ' With no current file, Schedule_Save opens a save dialog instead of overwriting.
        If Schedule_Save(LastScheduleFile) Then
            MsgBox(LastScheduleFile & "にスケジュールを保存しました。", MsgBoxStyle.Information)
        Else
            MsgBox("スケジュールの保存に失敗しました。", MsgBoxStyle.Exclamation)
        End If

    End Sub

    '==================================================================================
    ' スケジュール　クリア
    '==================================================================================
    Private Sub ButtonClear_Click(sender As System.Object, e As System.EventArgs) Handles ButtonClear.Click

        Schedule_Clear()

    End Sub

    '==================================================================================
    ' スケジュール　プリセット表示
    '==================================================================================
    Private Sub ButtonPreset_Click(sender As Object, e As EventArgs) Handles ButtonPreset.Click

        ' Clearing first leaves every row the preset does not set unchecked and at its defaults,
        ' and empties LastScheduleFile.
        Schedule_Clear()

        ' With nothing chosen, SelectedIndex is -1 and falls to Case Else.
        Select Case ComboPreset.SelectedIndex
            Case 0 ' 夜間停止のみ
                ' The final time may be earlier than the start, as with 21:00 to 05:59 here; it is
                ' stored as given.
                Preset_Set(Idx:=0, Memo:="夜間はアクセス０に", Pat:=0, Start:=#9:00:00 PM#, Final:=#5:59:00 AM#, Lmt:=0)
            Case 1 ' ずっと1回/分 アクセス出来る。
                Preset_Set(Idx:=0, Memo:="とてもゆっくり", Pat:=0, Start:=#12:00:00 AM#, Final:=#11:59:00 PM#, Lmt:=1)
            Case 2 ' 特定時間に集中
                Preset_Set(Idx:=0, Memo:="特定時間に集中", Pat:=0, Start:=#7:00:00 AM#, Final:=#11:59:00 AM#, Lmt:=60)
                Preset_Set(Idx:=1, Memo:="普段は少なく", Pat:=0, Start:=#12:00:00 AM#, Final:=#11:59:00 PM#, Lmt:=2)
            Case 3 ' 毎時０分、前後数分に集中
                Preset_Set(Idx:=0, Memo:="０分前後に集中", Pat:=1, Start:=#12:57:00 AM#, Final:=#12:03:00 AM#, Lmt:=60)
                Preset_Set(Idx:=1, Memo:="普段はゆっくり", Pat:=0, Start:=#12:00:00 AM#, Final:=#11:59:00 PM#, Lmt:=2)
            Case 4 ' 毎時０分、３０分前後に集中
                Preset_Set(Idx:=0, Memo:="０分前後に集中", Pat:=1, Start:=#12:57:00 AM#, Final:=#12:03:00 AM#, Lmt:=60)
                Preset_Set(Idx:=1, Memo:="３０分前後に集中", Pat:=1, Start:=#12:27:00 AM#, Final:=#12:33:00 AM#, Lmt:=60)
                Preset_Set(Idx:=2, Memo:="普段はゆっくり", Pat:=0, Start:=#12:00:00 AM#, Final:=#11:59:00 PM#, Lmt:=2)
            Case 5 ' 遅いが普段も動かし、０分、３０分前後に集中、夜間停止
                Preset_Set(Idx:=0, Memo:="夜間はアクセス０に", Pat:=0, Start:=#8:56:00 PM#, Final:=#5:56:00 AM#, Lmt:=0)
                Preset_Set(Idx:=1, Memo:="０分前後に集中", Pat:=1, Start:=#12:57:00 AM#, Final:=#12:03:00 AM#, Lmt:=60)
                Preset_Set(Idx:=2, Memo:="３０分前後に集中", Pat:=1, Start:=#12:27:00 AM#, Final:=#12:33:00 AM#, Lmt:=60)
                Preset_Set(Idx:=3, Memo:="普段はゆっくり", Pat:=0, Start:=#12:00:00 AM#, Final:=#11:59:00 PM#, Lmt:=2)
            Case Else
                MsgBox("右のコンボボックスからプリセットを選択してから、このボタンを押して下さい。", MsgBoxStyle.Exclamation)
        End Select

    End Sub

    Private Sub Preset_Set(Idx As Integer, Memo As String, Pat As Integer, Start As Date, Final As Date, Lmt As Integer)

        ' Checking the row and setting the pattern raise the handlers that enable the row and set
        ' its picker format.
        CheckSchedule(Idx).Checked = True
        TextMemo(Idx).Text = Memo
        ComboPattern(Idx).SelectedIndex = Pat
        ' The literal's own date is discarded; only its time of day is added to today.
        DtPickerStart(Idx).Value = Today + Start.TimeOfDay
        DtPickerFinal(Idx).Value = Today + Final.TimeOfDay
        ' Lmt must lie within the control's Minimum and Maximum, or assigning Value throws.
        UpDownLimit(Idx).Value = Lmt

    End Sub

    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click

        ' The Apply handler ignores its arguments, so Nothing is passed.
        ButtonApply_Click(Nothing, Nothing)
        Me.Close()

    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click

        Me.Close()

    End Sub

    '==================================================================================
    ' スケジュール　適用
    '==================================================================================
    Private Sub ButtonApply_Click(sender As System.Object, e As System.EventArgs) Handles ButtonApply.Click

        ' Pattern is stored as the combo's text, which Load maps back by comparing with "通常";
        ' Start and Final keep the pickers' full date and time.
        For Idx As Integer = 0 To UBound(CheckSchedule)
            With DataSite(CInt(NowScheduleSite)).AccessSchedule(Idx)
                .Enabled = CheckSchedule(Idx).Checked
                .Memo = TextMemo(Idx).Text
                .Pattern = ComboPattern(Idx).Text
                .Start = DtPickerStart(Idx).Value
                .Final = DtPickerFinal(Idx).Value
                .Limit = UpDownLimit(Idx).Value
            End With
        Next Idx

        ' The table is rebuilt, then the settings are saved, then the button icon is refreshed,
        ' all for NowScheduleSite.
        ScheduleTable_Make(NowScheduleSite)
        SaveInit_Schedule()
        Disp_ScheduleButtonIcon(NowScheduleSite)

    End Sub


    '==================================================================================
    ' 全てのスケジュールをチェックボックス外れで無効化
    '==================================================================================
    Private Sub ButtonDisable_Click(sender As Object, e As System.EventArgs) Handles ButtonDisable.Click

        ' Clearing unchecks every row, so the apply that follows stores all five schedules as
        ' disabled.
        Schedule_Clear()

        ButtonApply_Click(Nothing, Nothing)
        Me.Close()

    End Sub

    '==================================================================================
    ' チェック状態があるか確認し、ボタンを有効無効にする。
    '==================================================================================
    Private Sub TimerCheckChange_Tick(sender As System.Object, e As System.EventArgs) Handles TimerCheckChange.Tick

        ' Each tick checks rows 0 to 4 and stops at the first field that differs; Start and Final
        ' are compared as whole Date values, date part included.
        With DataSite(CInt(NowScheduleSite))

            Dim CheckFg As Boolean = True
            For Idx As Integer = 0 To 4
                ' すべて現在の設定通りなら設定変更していないので反映を無効化する。
                If .AccessSchedule(Idx).Enabled = CheckSchedule(Idx).Checked _
                    AndAlso .AccessSchedule(Idx).Memo = TextMemo(Idx).Text _
                    AndAlso .AccessSchedule(Idx).Pattern = ComboPattern(Idx).Text _
                    AndAlso .AccessSchedule(Idx).Start = DtPickerStart(Idx).Value _
                    AndAlso .AccessSchedule(Idx).Final = DtPickerFinal(Idx).Value _
                    AndAlso .AccessSchedule(Idx).Limit = UpDownLimit(Idx).Value Then
                    CheckFg = True
                Else
                    CheckFg = False
                    Exit For
                End If
            Next Idx

            ' Apply is enabled only while at least one row differs from the stored schedule.
            ButtonApply.Enabled = Not CheckFg

        End With

    End Sub


    'HELP
    Private Sub PictureHelp_Click(sender As Object, e As EventArgs) Handles PictureHelp.Click

        ' The help address goes to Explorer through the shared launcher.
        LaunchApplication_by_File("Explorer", "https://www.help-site.example", True, ProcessWindowStyle.Normal, False)

    End Sub


    '==================================================================================
    ' スケジュールファイル　保存
    '==================================================================================
    Private Function Schedule_Save(Optional ByVal FileName As String = "") As Boolean

        ' The name comes from the argument, else LastScheduleFile, else a dialog in
        ' DefaultScheduleFolder; if all are empty, False is returned and nothing is written.
        If FileName = "" Then FileName = LastScheduleFile

        Dim FileOut As IO.StreamWriter

        If FileName = "" Then
            FileName = MyDlg.OpenSave(DialogFileSave, "", MyFil.Path(DefaultScheduleFolder), MyFil.Name(DefaultScheduleFolder))
        End If

        If FileName = "" Then
            Schedule_Save = False
        Else
            ' The file is overwritten, not appended, in code page 932.
            FileOut = New IO.StreamWriter(FileName, False, System.Text.Encoding.GetEncoding(932))

            For Idx As Integer = 0 To UBound(CheckSchedule)
                ' Each line holds the index, ○ or ×, the trimmed memo, the pattern text, start,
                ' final and limit, tab-separated; dates use the default Date-to-string conversion.
                Dim Temp As String = Idx.ToString & vbTab
                Temp = Temp & If(CheckSchedule(Idx).Checked, "○", "×") & vbTab
                Temp = Temp & MyStr.Get_Trim(TextMemo(Idx).Text) & vbTab
                Temp = Temp & ComboPattern(Idx).Text & vbTab
                Temp = Temp & DtPickerStart(Idx).Value & vbTab
                Temp = Temp & DtPickerFinal(Idx).Value & vbTab
                Temp = Temp & UpDownLimit(Idx).Value
                FileOut.WriteLine(Temp)
            Next Idx

            FileOut.Close()

            ' The current file and the window caption change only after the write completes.
            LastScheduleFile = FileName
            Disp_ScheduleWindowCaption()

            Schedule_Save = True
        End If

    End Function

    '==================================================================================
    ' スケジュールファイル　読み込み
    '==================================================================================
    Private Sub Schedule_Load(Optional ByVal FileName As String = "")

        Dim FileIn As IO.StreamReader
        ' The file is read with the same code page 932 used for saving.
        FileIn = New IO.StreamReader(FileName, System.Text.Encoding.GetEncoding(932))
        Dim Temp As String
        Do Until FileIn.EndOfStream
            Temp = FileIn.ReadLine
            Dim Param() As String
            Param = MyStr.Get_Token(Temp, vbTab, False, False, True, False, "(", ")", 1)
            ' The first field picks the row, so lines may come in any order, a repeated index
            ' overwrites the earlier line, and rows missing from the file keep their values.
            Dim Idx As Integer = CInt(Param(0))

            ' Only "○" checks the row; any other mark leaves it unchecked.
            CheckSchedule(Idx).Checked = If(Param(1) = "○", True, False)
            TextMemo(Idx).Text = Param(2)
            ComboPattern(Idx).SelectedIndex = If(Param(3) = "通常", 0, 1)
            ' CDate parses the saved full date and time, so the pickers hold the saved date rather
            ' than today.
            DtPickerStart(Idx).Value = CDate(Param(4))
            DtPickerFinal(Idx).Value = CDate(Param(5))
            UpDownLimit(Idx).Value = CInt(Param(6))

        Loop
        FileIn.Close()

        ' The loaded file becomes the target of later overwrite saves.
        LastScheduleFile = FileName
        Disp_ScheduleWindowCaption()

    End Sub

    '==================================================================================
    ' スケジュールデータをクリア
    '==================================================================================
    Private Sub Schedule_Clear()

        ' Every row is reset to unchecked, empty memo, pattern 0, 00:00 to 23:59 today, and a
        ' limit of 60.
        For Idx As Integer = 0 To UBound(CheckSchedule)
            CheckSchedule(Idx).Checked = False
            TextMemo(Idx).Text = ""
            ComboPattern(Idx).SelectedIndex = 0
            ' The date is built as text from Today and the TimeSerial value and converted back to
            ' a Date on assignment.
            DtPickerStart(Idx).Value = Today & " " & TimeSerial(0, 0, 0)
            DtPickerFinal(Idx).Value = Today & " " & TimeSerial(23, 59, 0)
            UpDownLimit(Idx).Value = 60
        Next Idx

        ' Emptying the current file makes the next overwrite save ask for a file name.
        LastScheduleFile = ""
        Disp_ScheduleWindowCaption()

    End Sub

End Class
