' Shared helpers for a Windows Forms program: start-up path setup, command-line parsing, waits and
' elapsed-time measurement, INI settings, merging of integer and string lists, number padding, URL
' encoding and debug logging. InitCommon has to run before the INI helpers and PrintD, because
' their default file paths are built from DataPath, which it sets. Start_Timer stores a tick count
' in StartTimer, and Get_Timer and Get_TimerString measure from that value. The other helpers
' stand alone and call into MyStr, MyArr, MyFil, MyFrm and API.
Imports ExControl
Module MyCom

#Region "共通変数"
	Public IsDbg As Boolean                         'True:Debug I/F Over Ride.
	Public Rnd As New Random()                     'Random Object.
	Public AppPath As String                       'PRGＰＡＴＨ
	Public AppExeName As String                     'EXE Name
	Public DataPath As String                       'DATAＰＡＴＨ
	Public DbgPath As String                        'Dbg.
	Public Cnt_Info As Long
	Public Cnt_Error As Long
	Public TokenNumber As Integer
	Public Const MAX_TOKEN As Integer = 2048
	''' <summary>
	''' Set by Start_Timer and read by Get_Timer and Get_TimerString as the zero point in
	''' Environment.TickCount milliseconds.
	''' </summary>
	Public StartTimer As Integer 'タイマー関係変数
	Public FileNameINI As String
	Public ModeBit As Integer
#End Region

#Region "DEBUG変数"
	Dim DebugLogFlag As Boolean
	Dim DebugCount As Integer
#End Region

#Region "Common Method."
	Public Sub InitCommon(ByVal ParCnt As Integer)
		Dim N As Integer

		IsDbg = False
		AppPath = My.Application.Info.DirectoryPath
		' When the program runs from under a "\bin" folder, AppPath goes through MyStr.CutToken
		' with "\bin" and then climbs ParCnt parent directories. With ParCnt = 0 it climbs none.
		If InStr(1, AppPath, "\bin") Then
			N = 1
			AppPath = MyStr.CutToken(N, AppPath, "\bin", "", True)
			For N = 0 To ParCnt - 1
				AppPath = System.IO.Directory.GetParent(AppPath).ToString
			Next
		Else
			AppPath = My.Application.Info.DirectoryPath
		End If
		' INI and log paths default to DataPath, so it must be set here before those helpers are
		' used.
		DataPath = AppPath
		AppExeName = Process.GetCurrentProcess.ProcessName & ".exe"
	End Sub

	Public Function Get_Version() As String
		'-x64 の正式表記
		Dim FI As New System.IO.FileInfo(System.Windows.Forms.Application.ExecutablePath)
		' The stamp comes from the executable's last write time, not from assembly metadata, so
		' any rebuild changes it, for example "Ver.yyMMdd.HH.mm(x64)".
		Return "Ver." & FI.LastWriteTime.ToString("yyMMdd.HH.mm") & "(" & If(Environment.Is64BitProcess, "x64", "x86") & ")"
	End Function

	Public Function Get_VersionShort() As String
		' Minor and Build are joined with no separator, so version 1.2.3 gives "1.23".
		Return My.Application.Info.Version.Major.ToString & "." & My.Application.Info.Version.Minor.ToString & My.Application.Info.Version.Build.ToString
	End Function

	Public Function CommandLine_CheckAccord(ByVal Pull As String) As String
		Dim Cmd As String
		Dim Wk() As String
		Dim N As Integer

		Cmd = Command()
		' Each token is lower-cased before the Like test, so Pull should be a lower-case pattern.
		' The token is returned in its original case with double quotes removed, or "" when
		' nothing matches.
		Wk = MyStr.Get_Token(Cmd, " ", False, False, True, False, """", """", 1)
		If IsNothing(Wk) Then Return ""
		For N = 0 To UBound(Wk)
			Wk(N) = MyStr.StrExcludeDblQuart(Wk(N))
			If LCase(Wk(N)) Like Pull Then Return Wk(N)
		Next
		Return ""
	End Function

	Public Function CommandLine_GetPull(ByVal Opt As String, Optional Def As String = "") As String
		Dim Prg() As String = {}
		Dim Arg() As String
		Dim N As Integer
		Dim M As Integer

		' Arg(0) is the executable path, so the scan starts at index 1 and the option match
		' ignores case.
		Arg = Environment.GetCommandLineArgs
		If UBound(Arg) < 1 Then Return Def
		For N = 1 To UBound(Arg)
			If LCase(Arg(N)) = LCase(Opt) Then
				' Collects every argument after Opt up to the next one that starts with "/" and is
				' not an existing file, then joins them with spaces. For "app /in a b /out c" and
				' Opt "/in", the result is "a b".
				For M = N + 1 To UBound(Arg)
					' An existing file is a value even when it starts with "/" (an absolute path on Linux).
					If Left(Trim(Arg(M)), 1) = "/" AndAlso Not IO.File.Exists(Arg(M)) Then Exit For
					MyArr.AddStr(Prg, Arg(M))
				Next
				Return MyStr.StrExcludeDblQuart(Join(Prg, " "))
			End If
		Next
		Return Def
	End Function

	Public Function CommandLine_GetPullEqual(ByVal Opt As String) As String
		Dim Arg() As String
		Dim Nam() As String
		Dim N As Integer

		Arg = Environment.GetCommandLineArgs
		If UBound(Arg) < 1 Then Return ""
		For N = 1 To UBound(Arg)
			' Only the text between the first and second "=" is returned, so "key=a=b" with Opt
			' "key" yields "a". Arguments with no "=" are skipped.
			Nam = Split(Arg(N), "=")
			If 1 <= UBound(Nam) Then
				If LCase(Nam(0)) = LCase(Opt) Then
					Return MyStr.StrExcludeDblQuart(Nam(1))
				End If
			End If
		Next
		Return ""
	End Function

	Public Sub WaitTime(ByVal Scd As Integer, Optional FlgDoe As Boolean = False, Optional FlgBlk As Boolean = True)
		Dim Tim As Long
		If FlgDoe Then Application.DoEvents()
		' Blocking mode sleeps the thread. Otherwise the loop spins on Application.DoEvents until
		' TickCount reaches the target, which keeps the UI responsive but uses CPU.
		If FlgBlk Then
			Threading.Thread.Sleep(Scd)
		Else
			Tim = Environment.TickCount + Scd
			While True
				If Tim <= Environment.TickCount Then Exit While
				Application.DoEvents()
			End While
		End If
	End Sub

	Public Sub WaitTiming(ByVal Bef As Integer, ByVal Scd As Integer, Optional FlgDoe As Boolean = False, Optional FlgBlk As Boolean = True)
		Dim Tim As Long

		If FlgDoe Then Application.DoEvents()
		' Waits until Bef + Scd ticks rather than for Scd from now. With Bef = 1000, Scd = 500 and
		' the current tick at 1200, it sleeps 300 ms, and it returns at once if 1500 has already
		' passed.
		If Bef + Scd <= Environment.TickCount Then Exit Sub
		If FlgBlk Then
			Tim = Bef + Scd - Environment.TickCount
			If 0 < Tim Then Threading.Thread.Sleep(CInt(Tim))
		Else
			Tim = Bef + Scd
			While True
				If Tim <= Environment.TickCount Then Exit While
				Application.DoEvents()
			End While
		End If
	End Sub

	Sub Conbinate_SendText(ByVal ExeNam As String, ByVal Cap As String, ByVal Url As String, Optional ByRef PathTree As String = "WindowsForms10.EDIT.app.0.???????_r??_ad1")
		Dim Prc As Integer
		Dim Han() As Integer
		Dim Han2() As Integer

		'Webページの提示方法がわからんので苦肉の策。
		'WebブラウザがEXEなら起動異常はＩＦで、また、WebブラウザがトップにＩＭＥ使えないのかよ！
		'子どもは無視する。
		'FindWindowとって、そこの子どもの子どもにURL貼り付けとらーす。
		Prc = MyPrc.Process_GetID(MyFil.Base(ExeNam))
		' If no process matches the executable's base name and a path was given, the program is
		' launched with "/url" and the URL, and no text is sent.
		If Prc < 0 AndAlso ExeNam <> "" Then
			'未起動なら起動。
			Call Shell("""" & ExeNam & """" & " /url " & Url, AppWinStyle.NormalFocus)
			Exit Sub
		End If

		'起動済みならこれ。
		Han = MyFrm.FindWindowList("", Cap)
		If IsNothing(Han) Then Exit Sub
		Han2 = MyFrm.Get_ChildWindowHandleList(Han(0))
		If IsNothing(Han2) Then Exit Sub
		'2023.07.04	デフォを新型でお願い。
		Call API.SendMessage(MyFrm.FindWindowHandleByPath(Han(0), PathTree), API.WINDOW_MESSAGE.WM_SETTEXT, 0, Url)
		'結局WebBrowserを直接開けないので苦肉の策．．．ではある。
		For N As Integer = 0 To UBound(Han2)
			If MyFrm.MyGetClassName(Han2(N)) = "Edit" Then
				Call API.SendMessage(Han2(N), API.WINDOW_MESSAGE.WM_SETTEXT, 0, Url)
				Exit Sub
			End If
		Next
	End Sub

#End Region

#Region "INI File for SYSTEM.INI"
	Public Sub InitialPut(ByVal Sect As String, ByVal Subj As String, ByVal Txt As Object, Optional ByVal FileName As String = "")
		Dim Cch As String

		' An empty FileName falls back to SYSTEM.INI in DataPath, and the value is stored as text
		' through CStr.
		FileName = If(FileName = "", DataPath & "\SYSTEM.INI", FileName)
		Cch = CStr(Txt)
		Call API.WritePrivateProfileString(Sect, Subj, Cch, FileName)
	End Sub

	Public Function InitialGet(ByVal Sect As String, ByVal Subj As String, Optional ByVal Def As String = "", Optional ByVal FileName As String = "") As String
		Dim Ret As String
		Dim Cch As String

		' The Win32 call writes a null-terminated value into this 4095-character buffer, and the
		' text before the first Chr(0) is returned. Longer values are cut to fit, and Def is
		' returned when the key is missing.
		Ret = Space(4095)
		FileName = If(FileName = "", DataPath & "\SYSTEM.INI", FileName)		'XXX.INI
		Cch = Def
		'省略時は環境変数 WINDIR
		Call API.GetPrivateProfileString(Sect, Subj, Cch, Ret, Len(Ret), FileName)
		Return Left(Ret, InStr(Ret, Chr(0)) - 1)
	End Function

	Public Function InitialGetInt(ByVal Sect As String, ByVal Subj As String, Optional ByVal Def As Integer = 0, Optional ByVal FileName As String = "") As Integer
		Dim Ret As String
		Dim Cch As String

		Ret = Space(4095)
		FileName = If(FileName = "", DataPath & "\SYSTEM.INI", FileName)		'XXX.INI
		Cch = CStr(Def)
		'省略時は環境変数 WINDIR
		Call API.GetPrivateProfileString(Sect, Subj, Cch, Ret, Len(Ret), FileName)
		' A stored value that is not numeric makes CInt throw instead of returning Def.
		Return CInt(Left(Ret, InStr(Ret, Chr(0)) - 1))
	End Function

	Public Function InitialGetBool(ByVal Sect As String, ByVal Subj As String, Optional ByVal Def As Boolean = False, Optional ByVal FileName As String = "") As Boolean
		Dim Ret As String
		Dim Cch As String

		Ret = Space(4095)
		FileName = If(FileName = "", DataPath & "\SYSTEM.INI", FileName)		'XXX.INI
		Cch = CStr(Def)
		'省略時は環境変数 WINDIR
		Call API.GetPrivateProfileString(Sect, Subj, Cch, Ret, Len(Ret), FileName)
		' CBool accepts "True"/"False" text or a number, where 0 is False. Other text throws.
		Return CBool(Left(Ret, InStr(Ret, Chr(0)) - 1))
	End Function

	Public Function InitialGetDate(ByVal Sect As String, ByVal Subj As String, Optional ByVal Def As Date = Nothing, Optional ByVal FileName As String = "") As Date
		Dim Ret As String
		Dim Cch As String

		Ret = Space(4095)
		FileName = If(FileName = "", DataPath & "\SYSTEM.INI", FileName)		'XXX.INI
		Cch = CStr(Def)
		'省略時は環境変数 WINDIR
		Call API.GetPrivateProfileString(Sect, Subj, Cch, Ret, Len(Ret), FileName)
		' The default is written through CStr, so Def must round-trip through CDate in the current
		' culture.
		Return CDate(Left(Ret, InStr(Ret, Chr(0)) - 1))
	End Function
#End Region

#Region "SQL関係"
	Public Function InString(ByVal Ofst As Integer, ByVal ss As String, ByVal Ch As String, Optional ByRef Length As Integer = 0, Optional ByRef Number As Integer = -1) As Integer
		Dim LenMin As Integer
		Dim N As Integer
		Dim Cp As Integer
		Dim Ret As Integer
		Dim Wk() As String

		' Ch is a comma-separated list of needles, and the earliest position at or after Ofst
		' wins. On a tie the first needle listed is kept because the test is strict. For ss =
		' "a=b<c" and Ch = "<,=", it returns 2 with Length 1 and Number 1. With no match it
		' returns 0, Length 0 and Number -1.
		Wk = Split(Ch, ",", , vbTextCompare)
		Ret = 0
		' Acts as a "not found yet" position, so matches beyond about 16 million characters are
		' ignored.
		LenMin = 1024 * 1024 * 16 - 1
		Length = 0
		Number = -1
		For N = 0 To UBound(Wk)
			Cp = InStr(Ofst, ss, Wk(N), vbBinaryCompare)	'ここは絶対に分ける。
			If Cp Then
				If Cp < LenMin Then
					LenMin = Cp
					Length = Len(Wk(N))
					Number = N
				End If
			End If
		Next
		If Length Then Ret = LenMin
		Return Ret
	End Function
#End Region

#Region "DATETIME CHECK."
	Public Function Check_SameDay(ByVal Date_A As Date, ByVal Date_B As Date) As Boolean
		Dim Ret As Boolean

		Ret = True
		'2023.03.14 Time指定がない場合は"1899/12/30 00:00:00"が入った。
		If Date_B.Year = 1899 Then Date_B = CDate(Date.Today & " " & Date_B)
		If Date_A.Year <> Date_B.Year Then
			Ret = False
		ElseIf Date_A.Month <> Date_B.Month Then
			Ret = False
		ElseIf Date_A.Day <> Date_B.Day Then
			Ret = False
		End If
		Return Ret
	End Function
#End Region

#Region "TIMER"
	' "マルチメディアタイマア"
	Public Sub Start_Timer()
		' Resets the zero point that Get_Timer and Get_TimerString measure from.
		StartTimer = Environment.TickCount
	End Sub

	Public Function Get_Timer() As Long
		Return CLng(Environment.TickCount - StartTimer)
	End Function

	Public Function Start_TimerMinute(Optional ByVal Peri As Integer = 1) As Int64
		' Raises the multimedia timer resolution only around the timeGetTime read and then
		' restores it.
		API.timeBeginPeriod(Peri)
		Start_TimerMinute = API.timeGetTime
		API.timeEndPeriod(Peri)
	End Function

	Public Function Get_TimerMinute(ByVal StartTime As Integer, Optional ByRef PastHour As Integer = 0, Optional ByRef PastMinute As Integer = 0, Optional ByRef PastSecond As Integer = 0) As Integer
		Dim Spend As Integer

		Spend = API.timeGetTime - StartTime
		' Each output is the whole elapsed span in its own unit, rounded by CInt, not a remainder.
		' For 90 000 ms that gives PastMinute 2, because 1.5 rounds to even, and PastSecond 90.
		PastHour = CInt(Spend / (60 * 60 * 1000))				'1000*60*60
		PastMinute = CInt(Spend / (60 * 1000))					'1000*60
		PastSecond = CInt(Spend / 1000)							'1000
		Return Spend
	End Function

	Public Function Get_TimerString() As String
		Dim Ret As String
		Dim Tim As Integer
		Dim Hor As Integer
		Dim Min As Integer
		Dim Sec As Integer
		Dim Mil As Integer

		Ret = ""
		' The span is split into hours, minutes, seconds and milliseconds, and zero parts are left
		' out. For 3 723 456 ms the result is "1 時間 2 分 3 秒 456", and for 0 ms it is "".
		Tim = Environment.TickCount - StartTimer
		Hor = Int(Tim / 3600000)
		Tim = Tim - Hor * 3600000
		Min = Int(Tim / 60000)
		Tim = Tim - Min * 60000
		Sec = Int(Tim / 1000)
		Mil = Tim - Sec * 1000
		If 0 < Hor Then Ret = Trim(CStr(Hor)) & " 時間 "
		If 0 < Min Then Ret = Ret & Trim(CStr(Min)) & " 分 "
		If 0 < Sec Then Ret = Ret & Trim(CStr(Sec)) & " 秒 "
		If 0 < Mil Then Ret = Ret & Trim(CStr(Mil))
		Return Ret
	End Function

	Public Function Get_TimeFromRFC3339(ByVal Txt As String) As DateTime
		'2023-02-23T19:32:51+0900
		'「+」はどうせ日本だから無視
		Dim W() As String

		' The first two pieces from MyStr.Splits are joined with a space and parsed by CDate. Any
		' later piece, such as the offset in the sample above, is dropped.
		W = MyStr.Splits(Txt, "T+")
		Get_TimeFromRFC3339 = CDate(W(0) & " " & W(1))
		Return Get_TimeFromRFC3339
	End Function

	Public Sub Benchmark(Optional ByVal Lop As Integer = 1000)
		Dim N As Integer

		Start_Timer()
		For N = 1 To Lop
			' Sorts a fresh 1000-element array Lop times, shows the elapsed time, and then End
			' terminates the whole application.
			MySrt.Sort_String(New String(999) {}, SortOrder.Ascending)
		Next
		MsgBox(Get_TimerString())
		End
	End Sub
#End Region

#Region "Sort"
	Sub SwapInt(ByRef ValA As Integer, ByRef ValB As Integer)
		Dim Dmy As Integer
		Dmy = ValA
		ValA = ValB
		ValB = Dmy
	End Sub
#End Region

#Region "List"
	Public Function Merge_List_String(ByVal List_A() As String, ByVal List_B() As String) As String()
		Dim Ret() As String = {}
		Dim StartB As Integer

		If IsNothing(List_A) Then
			' When either list is Nothing, the other list is returned as the same array.
			If IsNothing(List_B) Then Return Nothing Else Return List_B
		End If
		If IsNothing(List_B) Then Return List_A

		Ret = List_A
		StartB = UBound(Ret) + 1
		' ReDim Preserve gives Ret a new array, so the caller's List_A stays unchanged. For A =
		' {"a"} and B = {"b", "c"}, B is copied into indexes 1 and 2.
		ReDim Preserve Ret(StartB + UBound(List_B) + 1 - 1)
		For N As Integer = 0 To UBound(List_B)
			Ret(StartB + N) = List_B(N)
		Next
		Return Ret
	End Function

	Public Function Merge_List_And(ByVal List_A() As Integer, ByVal List_B() As Integer) As Integer()
		Dim Ret() As Integer = {}
		Dim X As Integer

		'AND
		If IsNothing(List_A) OrElse IsNothing(List_B) Then Return Ret
		For N As Integer = 0 To UBound(List_A)
			For X = 0 To UBound(List_B)
				If List_A(N) = List_B(X) Then Exit For
			Next
			' X equals UBound(List_B) + 1 only when the inner loop ran to the end without a match.
			' A = {1, 2, 2} and B = {2} give {2, 2}, so duplicates in A are kept.
			If X <> UBound(List_B) + 1 Then
				'存在した。
				MyArr.AddInt(Ret, List_A(N))
			End If
		Next
		Return Ret
	End Function

	Public Function Merge_List_Or(ByVal List_A() As Integer, ByVal List_B() As Integer, Optional ByVal FlgRef As Boolean = False) As Integer()
		Dim Ret() As Integer = {}
		Dim StartB As Integer
		Dim Cnt As Integer
		Dim N As Integer
		Dim X As Integer

		If IsNothing(List_A) Then Return List_B
		Ret = List_A
		If IsNothing(List_B) Then Return Ret
		' Sized for every element of A and B, then trimmed in deduplicating mode.
		ReDim Preserve Ret(UBound(List_A) + UBound(List_B) + 1)
		StartB = UBound(List_A) + 1
		If FlgRef Then
			For N = 0 To UBound(List_B)
				For X = 0 To UBound(List_A)
					' Each B element is checked only against A's original elements, so duplicates
					' inside B are all added. A = {1, 2} and B = {2, 3} give {1, 2, 3}.
					If List_B(N) = Ret(X) Then Exit For
				Next
				If X = UBound(List_A) + 1 Then
					'未存在した。
					Ret(StartB + Cnt) = List_B(N)
					Cnt += 1
				End If
			Next
			' An empty A with nothing added from B returns {-1} instead of an empty array.
			If UBound(List_A) + Cnt < 0 Then
				ReDim Ret(0)
				Ret(0) = -1
			Else
				ReDim Preserve Ret(UBound(List_A) + Cnt)
			End If
		Else
			For N = 0 To UBound(List_B)
				Ret(StartB + N) = List_B(N)
			Next
		End If
		Return Ret
	End Function
#End Region

#Region "String Indent Formatter"
	Public Function Get_ReedNum(ByVal Num As Object, Optional MesFill As String = " ", Optional Reed As Integer = 2) As String
		' MesFill must be exactly one character for Convert.ToChar. Longer numbers are not cut, so
		' 7 with Reed 2 gives " 7".
		Return Num.ToString().PadLeft(Reed, Convert.ToChar(MesFill))
	End Function

	Public Function Get_ReedHex(ByVal Num As Object, Optional MesFill As String = "0", Optional Reed As Integer = 4) As String
		Dim Ret As String
		' Keeps only the rightmost Reed characters: 255 gives "00FF", but &H12345 gives "2345", so
		' high digits are lost.
		Ret = Right(New String(MesFill(0), Reed - 1) & Trim(Hex(Num)), Reed)
		Return Ret
	End Function

	Public Function Get_Indent(ByVal St As String, Optional IndChr As String = vbTab) As Integer
		Dim Ret As Integer
		Dim N As Integer

		' Counts leading IndChr characters. The loop exit leaves N at the count, so vbTab & vbTab
		' & "x" gives 2 and an empty string gives 0.
		For N = 0 To Len(St) - 1
			If Mid(St, N + 1, 1) <> IndChr Then Exit For
		Next
		Ret = N
		Return Ret
	End Function
#End Region

#Region "URL Encode"
	Public Function UrlEncode(ByRef Txt As String) As String
		' HttpUtility.UrlEncode uses code page 932 bytes, writes spaces as "+" and uses lower-case
		' hex.
		Return System.Web.HttpUtility.UrlEncode(Txt, System.Text.Encoding.GetEncoding(932))
	End Function

	Public Function UrlEncodeUtf8(ByRef Txt As String) As String
		' EscapeDataString encodes UTF-8 with "%20" for spaces and upper-case hex, unlike the
		' HttpUtility variants.
		Return System.Uri.EscapeDataString(Txt)
	End Function

	Public Function UrlEncodeUtf8_LowerCase(ByRef Txt As String) As String
		UrlEncodeUtf8_LowerCase = System.Web.HttpUtility.UrlEncode(Txt)
	End Function

	Public Function UrlEncodeEUC(ByRef Txt As String) As String
		Return System.Web.HttpUtility.UrlEncode(Txt, System.Text.Encoding.GetEncoding(51932))
	End Function

	Public Function UrlEncodeUnicode(ByRef Txt As String) As String
		' .NET Frameworkは内部的に文字列をUTF-16として扱っているので、
		' 文字列をUnicodeエンコーディングでエンコードすることは、UTF-16でエンコードするのと同じである。
		Return System.Web.HttpUtility.UrlEncode(Txt, System.Text.Encoding.Unicode)
	End Function
#End Region

#Region "Check_State"
	Public Function IsIDE() As Boolean
		Return Debugger.IsAttached
	End Function
#End Region

#Region "Check_KeyState"
	Public Function CheckKeyPress(ByVal Key As Keys) As Boolean
		' Tests the bits against Control.ModifierKeys, so it reports only Shift, Control and Alt.
		' A combined mask such as Keys.Control Or Keys.Shift is True only when all of those keys
		' are down.
		Return If((Control.ModifierKeys And Key) = Key, True, False)
	End Function
#End Region

#Region "DEBUG用関数"
	Sub PrintD(ByVal Mes As String)
		If DebugLogFlag Then
			' Each line is prefixed with an 8-wide counter and the current date and time. The
			' counter is capped one below Integer.MaxValue, so the increment never overflows.
			Mes = Get_ReedNum(DebugCount, " ", 8) & "[" & Today & " " & Now & "]" & Mes
			MyFil.LogAdd(DataPath & "\Debug.LOG", Mes)
			DebugCount = Math.Min(DebugCount + 1, Integer.MaxValue - 1)
		End If
	End Sub
#End Region

End Module
