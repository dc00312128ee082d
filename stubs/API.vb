' Stand-in for the Windows DLL functions (kernel32, wininet, user32, winmm, urlmon) that the program declares:
' INI files (GetPrivateProfileString / WritePrivateProfileString), WinINet downloads and cookies (real HTTP
' through HttpWebRequest and a cookie store of this process), process handles over System.Diagnostics.Process,
' the multimedia timer, and the window / sound calls, which find no window and no device here and answer so.
' HandleTable are Integer numbers into a table of this module, as the callers keep them in Integer variables.
Imports System.Collections.Generic
Imports System.Net

Public Module API

	Public Enum WINDOW_MESSAGE
		WM_SETTEXT = &HC
	End Enum

#Region "Handle table"
	Private ReadOnly HandleTable As New Dictionary(Of Integer, Object)
	Private LastHandle As Integer = &HCC0000

	Private Function Handle_New(Obj As Object) As Integer
		SyncLock HandleTable
			LastHandle += 4
			HandleTable(LastHandle) = Obj
			Return LastHandle
		End SyncLock
	End Function

	Private Function Handle_Get(h As Integer, Optional Remove As Boolean = False) As Object
		Dim Obj As Object = Nothing
		SyncLock HandleTable
			If HandleTable.TryGetValue(h, Obj) AndAlso Remove Then HandleTable.Remove(h)
		End SyncLock
		Return Obj
	End Function
#End Region

#Region "INI files (kernel32)"
	' Sections and keys are matched case-insensitively, values are trimmed and lose one pair of
	' surrounding quotes; the file is Shift_JIS text with CRLF lines, as Windows writes it.
	Private ReadOnly IniLock As New Object

	Private Function Ini_Encoding() As Text.Encoding
		Return Text.Encoding.GetEncoding(932)
	End Function

	' Returns the line index of Key in Sect, or -1. Head is the section's header line (-1 if none),
	' Last the section's last non-blank line.
	Private Function Ini_Find(Lines As List(Of String), Sect As String, Key As String, ByRef Head As Integer, ByRef Last As Integer) As Integer
		Dim Ret As Integer = -1
		Head = -1 : Last = -1
		For i As Integer = 0 To Lines.Count - 1
			Dim T As String = Lines(i).Trim()
			If T.StartsWith("[") AndAlso T.IndexOf("]"c) > 0 Then
				If Head >= 0 Then Exit For
				If String.Equals(T.Substring(1, T.IndexOf("]"c) - 1).Trim(), Sect.Trim(), StringComparison.OrdinalIgnoreCase) Then Head = i : Last = i
			ElseIf Head >= 0 AndAlso T <> "" Then
				Last = i
				Dim Eq As Integer = T.IndexOf("="c)
				If Ret < 0 AndAlso Eq >= 0 AndAlso String.Equals(T.Substring(0, Eq).Trim(), Key.Trim(), StringComparison.OrdinalIgnoreCase) Then Ret = i
			End If
		Next
		Return Ret
	End Function

	Private Function Ini_Lines(FileName As String) As List(Of String)
		If IO.File.Exists(FileName) Then Return New List(Of String)(IO.File.ReadAllLines(FileName, Ini_Encoding()))
		Return New List(Of String)
	End Function

	' Writes the value (or Default, without its trailing blanks) followed by Chr(0) over the start of
	' the caller's buffer, cut to nSize - 1 characters; returns the number of characters written.
	Public Function GetPrivateProfileString(Sect As String, Key As String, [Default] As String, ByRef Buffer As String, nSize As Integer, FileName As String) As Integer
		Dim V As String = If([Default], "").TrimEnd(" "c)
		Dim Head, Last As Integer
		SyncLock IniLock
			Try
				Dim Lines As List(Of String) = Ini_Lines(FileName)
				Dim k As Integer = Ini_Find(Lines, Sect, Key, Head, Last)
				If k >= 0 Then
					V = Lines(k).Substring(Lines(k).IndexOf("="c) + 1).Trim()
					If V.Length >= 2 AndAlso (V(0) = """"c OrElse V(0) = "'"c) AndAlso V(V.Length - 1) = V(0) Then V = V.Substring(1, V.Length - 2)
				End If
			Catch
			End Try
		End SyncLock
		If nSize <= 0 Then Return 0
		If V.Length > nSize - 1 Then V = V.Substring(0, nSize - 1)
		Dim Rest As String = If(Buffer, "")
		Buffer = V & Chr(0) & If(Rest.Length > V.Length + 1, Rest.Substring(V.Length + 1), "")
		Return V.Length
	End Function

	' Replaces the key's line, or adds it at the end of its section, or adds the section at the end
	' of the file (created if missing). Returns 0 when the file cannot be written.
	Public Function WritePrivateProfileString(Sect As String, Key As String, Value As String, FileName As String) As Integer
		Dim Head, Last As Integer
		SyncLock IniLock
			Try
				Dim Lines As List(Of String) = Ini_Lines(FileName)
				Dim k As Integer = Ini_Find(Lines, Sect, Key, Head, Last)
				Dim Ln As String = Key & "=" & Value
				If k >= 0 Then
					Lines(k) = Ln
				ElseIf Head >= 0 Then
					Lines.Insert(Last + 1, Ln)
				Else
					Lines.Add("[" & Sect & "]")
					Lines.Add(Ln)
				End If
				IO.File.WriteAllText(FileName, String.Join(vbCrLf, Lines.ToArray()) & vbCrLf, Ini_Encoding())
				Return 1
			Catch
				Return 0
			End Try
		End SyncLock
	End Function
#End Region

#Region "HTTP shared with MSXML2"
	' The WinINet cookie store of this process: used by InternetOpenUrl, XMLHTTP60 and the cookie calls.
	Friend ReadOnly Cookies As New CookieContainer

	' Proxy: Nothing = the preconfigured one (WebRequest.DefaultWebProxy), "" = direct, else "host:port".
	' Timeouts in milliseconds, 0 or less = infinite.
	Friend Function Http_Create(Method As String, Url As String, Proxy As String, Headers As List(Of KeyValuePair(Of String, String)), ConnectMs As Integer, ReceiveMs As Integer, Jar As CookieContainer) As HttpWebRequest
		Dim Req As HttpWebRequest = CType(WebRequest.Create(Url), HttpWebRequest)
		Req.Method = If(Method = "", "GET", Method.ToUpperInvariant())
		If Proxy IsNot Nothing Then Req.Proxy = If(Proxy = "", Nothing, New WebProxy(If(Proxy.Contains("://"), Proxy, "http://" & Proxy)))
		Req.Timeout = If(ConnectMs <= 0 OrElse ReceiveMs <= 0, -1, Math.Max(ConnectMs, ReceiveMs))
		Req.ReadWriteTimeout = If(ReceiveMs <= 0, -1, ReceiveMs)
		Req.AutomaticDecompression = DecompressionMethods.GZip Or DecompressionMethods.Deflate
		Req.CookieContainer = Jar
		If Req.Method <> "GET" AndAlso Req.Method <> "HEAD" Then Req.ContentLength = 0
		For Each H As KeyValuePair(Of String, String) In Headers
			Select Case H.Key.Trim().ToLowerInvariant()
				Case "user-agent" : Req.UserAgent = H.Value
				Case "accept" : Req.Accept = H.Value
				Case "referer" : Req.Referer = H.Value
				Case "content-type" : Req.ContentType = H.Value
				Case "host" : Req.Host = H.Value
				Case "accept-encoding", "connection", "content-length", "expect", "date", "range", "if-modified-since", "transfer-encoding", "proxy-connection"
					' set by HttpWebRequest itself (Accept-Encoding: the gzip/deflate it decodes)
				Case Else : Req.Headers.Add(H.Key.Trim(), H.Value)
			End Select
		Next
		Return Req
	End Function

	' The answer whatever its HTTP status; a failure without an answer (no connection, timeout) throws.
	Friend Function Http_Send(Req As HttpWebRequest) As HttpWebResponse
		Try
			Return CType(Req.GetResponse(), HttpWebResponse)
		Catch ex As WebException When ex.Response IsNot Nothing
			Return CType(ex.Response, HttpWebResponse)
		End Try
	End Function
#End Region

#Region "WinINet"
	Private Class InetSession
		Public Agent As String, Proxy As String
		Public ConnectMs As Integer = 60000, ReceiveMs As Integer = 30000
	End Class

	Private Class InetFile
		Public Response As WebResponse, Body As IO.Stream
	End Class

	' AccessType 0 = preconfigured, 1 = direct, 3 = the named proxy "host:port".
	Public Function InternetOpen(Agent As String, AccessType As Integer, Proxy As String, ProxyBypass As String, Flags As Integer) As Integer
		Return Handle_New(New InetSession With {.Agent = Agent, .Proxy = If(AccessType = 3, If(Proxy, ""), If(AccessType = 1, "", Nothing))})
	End Function

	' Options 2 (connect), 5 (send) and 6 (receive) timeout, in milliseconds in Buffer.
	Public Function InternetSetOption(hInternet As Integer, [Option] As Integer, ByRef Buffer As Integer, BufferLength As Integer) As Integer
		Dim S As InetSession = TryCast(Handle_Get(hInternet), InetSession)
		If S Is Nothing Then Return 0
		Select Case [Option]
			Case 2 : S.ConnectMs = Buffer
			Case 6 : S.ReceiveMs = Buffer
			Case 5
			Case Else : Return 0
		End Select
		Return 1
	End Function

	' Sends the GET at once and returns a handle to the answer (any HTTP status), 0 when none came.
	Public Function InternetOpenUrl(hInternet As Integer, Url As String, Headers As String, HeadersLength As Integer, Flags As Integer, Context As Integer) As Integer
		Dim S As InetSession = TryCast(Handle_Get(hInternet), InetSession)
		If S Is Nothing Then Return 0
		Try
			Dim Hd As New List(Of KeyValuePair(Of String, String))
			If S.Agent <> "" Then Hd.Add(New KeyValuePair(Of String, String)("User-Agent", S.Agent))
			If HeadersLength > 0 AndAlso Headers.Length > HeadersLength Then Headers = Headers.Substring(0, HeadersLength)
			For Each Ln As String In Split(If(Headers, ""), vbCrLf)
				If Ln.IndexOf(":"c) > 0 Then Hd.Add(New KeyValuePair(Of String, String)(Ln.Substring(0, Ln.IndexOf(":"c)), Ln.Substring(Ln.IndexOf(":"c) + 1).Trim()))
			Next
			Dim Res As WebResponse = Http_Send(Http_Create("GET", Url, S.Proxy, Hd, S.ConnectMs, S.ReceiveMs, Cookies))
			Return Handle_New(New InetFile With {.Response = Res, .Body = Res.GetResponseStream()})
		Catch
			Return 0
		End Try
	End Function

	' Fills Buffer up to ToRead bytes (fewer only at the end); Read = 0 marks the end. 0 on a failed read.
	Public Function InternetReadFile(hFile As Integer, Buffer() As Byte, ToRead As Integer, ByRef Read As Integer) As Integer
		Read = 0
		Dim F As InetFile = TryCast(Handle_Get(hFile), InetFile)
		If F Is Nothing Then Return 0
		Try
			Do While Read < ToRead
				Dim N As Integer = F.Body.Read(Buffer, Read, ToRead - Read)
				If N <= 0 Then Exit Do
				Read += N
			Loop
			Return 1
		Catch
			Return 0
		End Try
	End Function

	Public Function InternetCloseHandle(hInternet As Integer) As Integer
		Dim Obj As Object = Handle_Get(hInternet, True)
		If TypeOf Obj Is InetFile Then DirectCast(Obj, InetFile).Response.Close()
		Return If(Obj Is Nothing, 0, 1)
	End Function

	' There is no cache here: nothing to delete.
	Public Function DeleteUrlCacheEntry(Url As String) As Boolean
		Return False
	End Function

	' All cookies sent to Url (not HttpOnly ones), "a=1; b=2", as WinINet: Name is not used. False when
	' there are none; with Data Nothing or too small, Size gets the length needed (with the Chr(0)).
	Public Function InternetGetCookie(Url As String, Name As String, Data As Text.StringBuilder, ByRef Size As Integer) As Boolean
		Dim L As New List(Of String)
		Try
			For Each C As Cookie In Cookies.GetCookies(New Uri(Url))
				If Not C.HttpOnly Then L.Add(C.Name & "=" & C.Value)
			Next
		Catch
			Return False
		End Try
		If L.Count = 0 Then Return False
		Dim S As String = String.Join("; ", L.ToArray())
		If Data Is Nothing OrElse Size < S.Length + 1 Then Size = S.Length + 1 : Return Data Is Nothing
		Data.Length = 0
		Data.Append(S)
		Size = S.Length
		Return True
	End Function

	' Data is "value; expires=...; path=...; domain=..." (with Name) or "name=value; ..." (Name empty).
	' Without path the cookie is for the whole site. The expiry is read without its weekday; one that
	' cannot be read (the program's "Sat, 23-Sep-0000") or lies in the past removes the cookie.
	Public Function InternetSetCookie(Url As String, Name As String, Data As String) As Boolean
		Try
			Dim P() As String = Split(If(Data, ""), ";")
			Dim C As New Cookie With {.Path = "/"}
			If String.IsNullOrEmpty(Name) Then
				C.Name = Split(P(0), "=", 2)(0).Trim()
				C.Value = If(P(0).Contains("="), Split(P(0), "=", 2)(1).Trim(), "")
			Else
				C.Name = Name
				C.Value = P(0).Trim()
			End If
			For i As Integer = 1 To UBound(P)
				Dim KV() As String = Split(P(i), "=", 2)
				Dim V As String = If(KV.Length > 1, KV(1).Trim(), "")
				Select Case KV(0).Trim().ToLowerInvariant()
					Case "expires"
						Dim D As Date
						If Date.TryParse(Mid(V, InStr(V, ",") + 1).Replace("-", " "), Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.AdjustToUniversal Or Globalization.DateTimeStyles.AssumeUniversal, D) AndAlso D > Date.UtcNow Then
							C.Expires = D
						Else
							C.Expired = True
						End If
					Case "path" : C.Path = V
					Case "domain" : C.Domain = V
					Case "secure" : C.Secure = True
					Case "httponly" : C.HttpOnly = True
				End Select
			Next
			Dim U As New Uri(Url)
			If C.Expired Then
				For Each Old As Cookie In Cookies.GetCookies(U)
					If Old.Name = C.Name Then Old.Expired = True
				Next
			Else
				Cookies.Add(U, C)
			End If
			Return True
		Catch
			Return False
		End Try
	End Function

	' Sets the user agent of URL monikers (the browser control): nothing to set here. S_OK.
	Public Function UrlMkSetSessionOption(dwOption As Integer, Buffer As String, BufferLength As Integer, Reserved As Integer) As Integer
		Return 0
	End Function
#End Region

#Region "Processes and time (kernel32, winmm)"
	' A handle to the process Pid, 0 when there is none.
	Public Function OpenProcess(DesiredAccess As Integer, InheritHandle As Integer, ProcessId As Integer) As Integer
		Try
			Return Handle_New(Process.GetProcessById(ProcessId))
		Catch
			Return 0
		End Try
	End Function

	' 0 when the process waits for input, 258 (WAIT_TIMEOUT) after ms, -1 (WAIT_FAILED) for a bad handle.
	Public Function WaitForInputIdle(hProcess As Integer, Milliseconds As Integer) As Integer
		Dim P As Process = TryCast(Handle_Get(hProcess), Process)
		If P Is Nothing Then Return -1
		Try
			Return If(P.WaitForInputIdle(Milliseconds), 0, 258)
		Catch
			Return -1
		End Try
	End Function

	Public Function TerminateProcess(hProcess As Integer, ExitCode As Integer) As Integer
		Dim P As Process = TryCast(Handle_Get(hProcess), Process)
		If P Is Nothing Then Return 0
		Try
			P.Kill()
			Return 1
		Catch
			Return 0
		End Try
	End Function

	Public Function CloseHandle(hObject As Integer) As Integer
		Dim Obj As Object = Handle_Get(hObject, True)
		If TypeOf Obj Is IDisposable Then DirectCast(Obj, IDisposable).Dispose()
		Return If(Obj Is Nothing, 0, 1)
	End Function

	Public Sub ExitProcess(ExitCode As Integer)
		Environment.Exit(ExitCode)
	End Sub

	Public Function timeGetTime() As Integer
		Return Environment.TickCount
	End Function

	Public Function timeBeginPeriod(Period As Integer) As Integer
		Return 0
	End Function

	Public Function timeEndPeriod(Period As Integer) As Integer
		Return 0
	End Function

	' No 8.3 names here: the path itself, followed by Chr(0), in the caller's buffer. When the buffer
	' is too small, the size needed (with the Chr(0)) and the buffer untouched.
	Public Function GetShortPathNameA(LongPath As String, ByRef ShortPath As String, BufferLength As Integer) As Integer
		If LongPath Is Nothing Then Return 0
		If BufferLength < LongPath.Length + 1 Then Return LongPath.Length + 1
		Dim Rest As String = If(ShortPath, "")
		ShortPath = LongPath & Chr(0) & If(Rest.Length > LongPath.Length + 1, Rest.Substring(LongPath.Length + 1), "")
		Return LongPath.Length
	End Function
#End Region

#Region "Windows, power and sound: nothing is there"
	Private ReadOnly WindowMessages As New List(Of String)
	Private ExecutionState As Integer

	Public Function SendMessage(hWnd As Integer, Msg As Integer, wParam As Integer, lParam As String) As Integer
		Return 0
	End Function

	' No window answers: 0 (failed), Result 0.
	Public Function SendMessageTimeout(hWnd As Integer, Msg As Integer, wParam As Integer, lParam As Integer, Flags As Integer, Timeout As Integer, ByRef Result As Integer) As Integer
		Result = 0
		Return 0
	End Function

	Public Function PostMessage(hWnd As Integer, Msg As Integer, wParam As Integer, lParam As Integer) As Integer
		Return 0
	End Function

	' Registering always works: one number from &HC000 per name (case-insensitive).
	Public Function RegisterWindowMessage(Name As String) As Integer
		SyncLock WindowMessages
			Dim i As Integer = WindowMessages.FindIndex(Function(s) String.Equals(s, Name, StringComparison.OrdinalIgnoreCase))
			If i < 0 Then WindowMessages.Add(Name) : i = WindowMessages.Count - 1
			Return &HC000 + i
		End SyncLock
	End Function

	Public Function FindWindowEx(hWndParent As Integer, hWndChildAfter As Integer, ClassName As String, WindowName As String) As Integer
		Return 0
	End Function

	Public Function GetClassName(hWnd As Integer, ByRef ClassName As String, MaxCount As Integer) As Integer
		Return 0
	End Function

	Public Function GetWindowText(hWnd As Integer, ByRef Text As String, MaxCount As Integer) As Integer
		Return 0
	End Function

	' Monitor power and screen saver settings (SPI_SETLOWPOWERACTIVE &H55 / SPI_SETPOWEROFFACTIVE &H56): none to set.
	Public Function SystemParametersInfo(uAction As Integer, uParam As Integer, pvParam As Object, fWinIni As Integer) As Integer
		Return 0
	End Function

	' Returns the previous state, as Windows does.
	Public Function SetThreadExecutionState(esFlags As Integer) As Integer
		Dim Prev As Integer = ExecutionState
		ExecutionState = esFlags
		Return Prev
	End Function

	' No sound device: MCIERR_DEVICE_NOT_INSTALLED (306 = MCIERR_BASE 256 + 50), the buffer untouched.
	Public Function mciSendString(Command As String, ByRef ReturnString As String, ReturnLength As Integer, hwndCallback As Integer) As Integer
		Return 306
	End Function
#End Region

End Module
