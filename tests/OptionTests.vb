Imports System.Drawing
Imports System.Windows.Forms

' The options dialog, the self-access schedule and the main window's saved state: what SaveInit
' writes to SYSTEM.INI and LoadInit reads back, Apply of the dialog, the schedule table and the
' window shade. SYSTEM.INI, the task list and the search history go to a temporary DataPath.
<Collection("Program state")>
Public Class OptionTests

    Private Shared ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "OptionTests_" & Guid.NewGuid.ToString("N"))

    Private Shared Function Ini() As String
        ' As StartUp.Main and Init_All set it up, with the data folder moved to Folder.
        If MyCom.AppPath = "" Then MyCom.InitCommon(1)
        MyCom.DataPath = Folder
        MyCom.FileNameINI = IO.Path.Combine(Folder, "SYSTEM.INI")
        Program.DefaultTaskListFileName = IO.Path.Combine(Folder, "TaskList.DAT")
        Program.OptLastTaskListFile = Program.DefaultTaskListFileName
        Program.FILE_NAME_CON = "AF_test.log"
        Program.OptMaxConnections = 6
        If MyWeb.UserAgent = "" Then MyWeb.UserAgent = "Mozilla/4.0 (compatible; MSIE 8.0)"
        IO.Directory.CreateDirectory(IO.Path.Combine(Folder, "Log", "デバッグ"))
        If Site.DataSite Is Nothing Then Site.Site_Init()
        ' The program reads SYSTEM.INI (its defaults on a first run) before it ever writes it.
        If Program.OptSound Is Nothing Then Program.LoadInit("")
        Return MyCom.FileNameINI
    End Function

    ' Raises the form's Load or the button's Click as showing the dialog or a user's click does.
    Private Shared Sub Fire(Ctl As Control, Method As String)
        Ctl.GetType().GetMethod(Method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Ctl, {EventArgs.Empty})
    End Sub

    Private Shared Function Row(Used As Boolean, Pattern As String, Start As String, Final As String, Limit As Integer) As Schedule.ACCESS_SCHEDULE
        Return New Schedule.ACCESS_SCHEDULE With {.Enabled = Used, .Memo = "", .Pattern = Pattern, .Start = CDate(Start), .Final = CDate(Final), .Limit = Limit}
    End Function

    <Fact>
    Public Sub SettingsWrittenBySaveInitComeBackThroughLoadInit()
        Dim File As String = Ini()
        Program.OptTourStyle = 5 : Program.OptOnlyOnce = True : Program.OptRetry = False
        Program.OptColor(1, 3) = ColorTranslator.ToWin32(Color.FromArgb(191, 191, 191))
        Program.OptBrowser = "/usr/bin/browser" : Program.OptProxy = "*127.0.0.1:8080"
        Program.OptMailSMTP = "127.0.0.1:2525:30" : Program.OptMailToAddress = "to@example.jp"
        Program.OptSevenUserID = "seven@example.jp" : Program.OptSevenPW = "Sev3n:P@ss"
        Program.OptRakutenPW = "楽天パス" : Program.OptAmazonPW = "AmzPa55"
        Program.OptRakutenPayment(0) = "クレジットカード決済" : Program.OptRakutenFreeText = "置き配"
        Program.OptSevenTimeOut = 18000 : Program.OptSevenMethod = 0 : Program.OptSevenCartEmpty = False
        Site.DataSite(Site.CONTROL_INDEX.AMAZON).AccessSchedule(2) = Row(True, "毎時", "0:57", "0:03", 30)
        Program.SaveInit("")

        ' Passwords are kept encrypted, and a settings export (the report) leaves them out.
        Dim Saved As String = IO.File.ReadAllText(File, System.Text.Encoding.GetEncoding(932))
        Assert.DoesNotContain("Sev3n:P@ss", Saved)
        Assert.DoesNotContain("楽天パス", Saved)
        Dim Report As String = IO.Path.Combine(Folder, "report.txt")
        Program.SaveInit(Report)
        Assert.Equal("", MyCom.InitialGet("ACCOUNT", "SEVEN PASSWORD", "", Report))
        Assert.Equal("", MyCom.InitialGet("ACCOUNT", "RAKUTEN FREE TEXT", "", Report))

        Program.OptTourStyle = 0 : Program.OptOnlyOnce = False : Program.OptBrowser = "" : Program.OptProxy = ""
        Program.OptSevenPW = "" : Program.OptRakutenPW = "" : Program.OptAmazonPW = "" : Program.OptRakutenPayment(0) = ""
        Site.DataSite(Site.CONTROL_INDEX.AMAZON).AccessSchedule(2) = Nothing
        Program.LoadInit("")

        Assert.Equal(5, Program.OptTourStyle)
        Assert.Equal({True, False}, {Program.OptOnlyOnce, Program.OptRetry})
        Assert.Equal(ColorTranslator.ToWin32(Color.FromArgb(191, 191, 191)), Program.OptColor(1, 3))
        Assert.Equal({"/usr/bin/browser", "*127.0.0.1:8080", "127.0.0.1:2525:30", "to@example.jp"},
                     {Program.OptBrowser, Program.OptProxy, Program.OptMailSMTP, Program.OptMailToAddress})
        Assert.Equal({"seven@example.jp", "Sev3n:P@ss", "楽天パス", "AmzPa55", "クレジットカード決済", "置き配"},
                     {Program.OptSevenUserID, Program.OptSevenPW, Program.OptRakutenPW, Program.OptAmazonPW, Program.OptRakutenPayment(0), Program.OptRakutenFreeText})
        Assert.Equal({18000, 0}, {Program.OptSevenTimeOut, Program.OptSevenMethod})
        Assert.False(Program.OptSevenCartEmpty)
        With Site.DataSite(Site.CONTROL_INDEX.AMAZON)
            Assert.True(.AccessSchedule(2).Enabled)
            Assert.Equal({"毎時", "57", "3"}, {.AccessSchedule(2).Pattern, CStr(.AccessSchedule(2).Start.Minute), CStr(.AccessSchedule(2).Final.Minute)})
            Assert.Equal(30, .LimitTable(13 * 60 + 58))
            .AccessSchedule(2) = Row(False, "通常", "0:00", "23:59", 60)
        End With
    End Sub

    <Fact>
    Public Sub ScheduleTableLetsTheUpperRowWinAndWrapsMidnightAndTheHour()
        Ini()
        With Site.DataSite(Site.CONTROL_INDEX.SEVEN)
            .AccessSchedule = {Row(True, "通常", "21:00", "5:59", 0), Row(True, "毎時", "0:57", "0:03", 60),
                               Row(False, "通常", "0:00", "23:59", 5), Row(True, "通常", "0:00", "23:59", 2),
                               Row(False, "通常", "0:00", "23:59", 60)}
            Schedule.ScheduleTable_Make(Site.CONTROL_INDEX.SEVEN)
            Assert.Equal(0, .LimitTable(22 * 60 + 58))      ' night row over the hourly one
            Assert.Equal(0, .LimitTable(3 * 60))            ' past midnight
            Assert.Equal(60, .LimitTable(12 * 60 + 58))     ' minutes 57 to 3 of every hour
            Assert.Equal(60, .LimitTable(13 * 60 + 2))
            Assert.Equal(2, .LimitTable(12 * 60 + 30))      ' the all-day row, the disabled one ignored
            Assert.True(Schedule.Check_SelfLimit(Site.CONTROL_INDEX.SEVEN))

            .AccessSchedule = {Row(True, "通常", "8:00", "8:00", 1), Row(False, "通常", "0:00", "23:59", 60),
                               Row(False, "通常", "0:00", "23:59", 60), Row(False, "通常", "0:00", "23:59", 60),
                               Row(False, "通常", "0:00", "23:59", 60)}
            Schedule.ScheduleTable_Make(Site.CONTROL_INDEX.SEVEN)
            Assert.All(.LimitTable, Sub(L) Assert.Equal(1, L))        ' equal start and end: the whole day
        End With
    End Sub

    <Fact>
    Public Sub ScheduleDialogShowsTheSiteRowsAndNotUsingItClearsAndSavesThem()
        Dim File As String = Ini()
        Schedule.NowScheduleSite = Site.CONTROL_INDEX.RAKUTEN_BIC
        Site.DataSite(Site.CONTROL_INDEX.RAKUTEN_BIC).AccessSchedule = {Row(True, "毎時", "0:27", "0:33", 10), Row(False, "通常", "0:00", "23:59", 60),
            Row(False, "通常", "0:00", "23:59", 60), Row(False, "通常", "0:00", "23:59", 60), Row(False, "通常", "0:00", "23:59", 60)}
        Using Dlg As New FormSchedule
            Fire(Dlg, "OnLoad")
            Assert.True(Dlg.CheckSchedule(0).Checked)
            Assert.Equal({1, 27, 10}, {Dlg.ComboPattern(0).SelectedIndex, Dlg.DtPickerStart(0).Value.Minute, CInt(Dlg.UpDownLimit(0).Value)})
            Assert.Equal(New TimeSpan(23, 59, 0), Dlg.DtPickerFinal(1).Value.TimeOfDay)

            Fire(Dlg.ButtonDisable, "OnClick")
        End Using
        Assert.False(Schedule.Check_SelfLimit(Site.CONTROL_INDEX.RAKUTEN_BIC))
        Assert.All(Site.DataSite(Site.CONTROL_INDEX.RAKUTEN_BIC).LimitTable, Sub(L) Assert.Equal(60, L))
        Assert.Equal("False", MyCom.InitialGet("SCHEDULE RAKUTEN BIC", "ENABLED 0", "", File))
    End Sub

    <Fact>
    Public Sub ApplyJoinsTheMailServerMarksAnUnusedProxyAndShowsItsButton()
        Dim File As String = Ini()
        Program.OptProxy = "*127.0.0.1:8080" : Program.OptSevenTimeOut = 15000
        Program.SaveInit("")
        Program.LoadInit("")
        Dim Dlg As FormOption = TalveBex.My.MyProject.Forms.FormOption
        Fire(Dlg, "OnLoad")
        Assert.True(Dlg.ButtonApply_0.Right <= Dlg.ClientSize.Width)            ' the dialog is as wide as its scaled tabs

        Dlg.RadioTourStyle(3).Checked = True
        Dlg.TextMailSMTP.Text = "smtp.example.jp" : Dlg.TextMailPort.Text = "587" : Dlg.UpDownMailTimeOut.Value = 25
        Dlg.TextRakutenPW.Text = "R@ku" : Dlg.UpDownTimeOut(Site.CONTROL_INDEX.SEVEN).Value = 40
        Fire(Dlg.ButtonApply_0, "OnClick")

        Assert.Equal(3, Program.OptTourStyle)
        Assert.Equal("smtp.example.jp:587:25", Program.OptMailSMTP)
        Assert.Equal("*127.0.0.1:8080", Program.OptProxy)                        ' kept with its mark while unused
        Assert.Equal(40000, Program.OptSevenTimeOut)
        Assert.Equal("3", MyCom.InitialGet("OPTION", "TOUR STYLE", "", File))
        Assert.Equal("R@ku", MyStr.DecryptString(MyCom.InitialGet("ACCOUNT", "RAKUTEN PASSWORD", "", File), "RakutenBooksPassword"))
    End Sub

    <Fact>
    Public Sub CancelClosesTheDialogWithoutSavingItsChanges()
        Dim File As String = Ini()
        Program.OptTourStyle = 2
        Program.SaveInit("")
        TalveBex.My.MyProject.Forms.FormOption = Nothing                        ' a fresh dialog, as each opening has
        Dim Dlg As FormOption = TalveBex.My.MyProject.Forms.FormOption
        Dim Clicker As New Timer With {.Interval = 200}
        AddHandler Clicker.Tick, Sub()
                                     Clicker.Stop()
                                     Dlg.RadioTourStyle(0).Checked = True
                                     Dlg.ButtonCancel(0).PerformClick()     ' what Esc does too, as the dialog's CancelButton
                                     If Not Dlg.IsDisposed Then Dlg.Close()
                                 End Sub
        Clicker.Start()
        Program.Disp_OptionWindow()
        Clicker.Dispose()
        Assert.Equal({"2", "2"}, {CStr(Program.OptTourStyle), MyCom.InitialGet("OPTION", "TOUR STYLE", "", File)})
    End Sub

    <Fact>
    Public Sub ShadedWindowIsSavedWithTheHeightItOpensAtAgain()
        Dim File As String = Ini()
        Dim Main As FormMain = TalveBex.My.MyProject.Forms.FormMain
        Main.WindowState = FormWindowState.Normal
        Main.Height = 600
        Program.BackShade = 600
        Main.ClientSize = New Size(Main.ClientSize.Width, Main.TBar.Height + Main.SBar.Height)   ' as Window_Shade leaves it
        Program.SaveInit("")
        Dim Shaded As String = MyCom.InitialGet("FORM MAIN", "HEIGHT", "", File)

        Main.Height = 480
        Program.SaveInit("")
        Assert.Equal({"600", "600", "480"}, {Shaded, MyCom.InitialGet("FORM MAIN", "WINDOW SHADE", "", File), MyCom.InitialGet("FORM MAIN", "HEIGHT", "", File)})
    End Sub
End Class
