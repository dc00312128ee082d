' Stand-in for the COM library MSXML2 ("Microsoft XML, v6.0"): XMLHTTP60, ServerXMLHTTP and ServerXMLHTTP60,
' with the members module MyMSX (src/MyM.vb) calls. A real HTTP request through HttpWebRequest (API.Http_Create),
' through the proxy given to setProxy. send with async = True returns at once and readyState turns 4 when the
' answer is in; any HTTP status is an answer (status and responseBody), not an error.
Imports System.Collections.Generic

Namespace MSXML2

	' The request code shared by the classes. One request at a time per object, as in MSXML.
	Public MustInherit Class XMLHTTPRequest
		Private Method, Url As String
		Private Async As Boolean
		Private ReadOnly Headers As New List(Of KeyValuePair(Of String, String))
		Private Proxy As String = Nothing	' Nothing = preconfigured, "" = direct, else "host:port"
		Protected ConnectMs As Integer = 60000, ReceiveMs As Integer = 30000
		Protected Cookies As Net.CookieContainer
		Private Req As Net.HttpWebRequest
		Private State, Code As Integer
		Private Body As Byte()

		Public Sub open(bstrMethod As String, bstrUrl As String, Optional varAsync As Boolean = True)
			abort()
			Method = bstrMethod : Url = bstrUrl : Async = varAsync
			Headers.Clear()
			State = 1
		End Sub

		Public Sub setRequestHeader(bstrHeader As String, bstrValue As String)
			Headers.Add(New KeyValuePair(Of String, String)(bstrHeader, bstrValue))
		End Sub

		' 0 = preconfigured, 1 = direct, 2 = through ProxyServer ("host:port"). The bypass list is not used.
		Public Sub setProxy(proxySetting As Integer, Optional varProxyServer As String = "", Optional varBypassList As String = "")
			Proxy = If(proxySetting = 2, varProxyServer, If(proxySetting = 1, "", Nothing))
		End Sub

		Public Sub send()
			If State <> 1 Then Throw New InvalidOperationException("open must be called before send")
			Req = API.Http_Create(Method, Url, Proxy, Headers, ConnectMs, ReceiveMs, Cookies)
			State = 2
			If Async Then
				Dim R As Net.HttpWebRequest = Req
				Dim T As New Threading.Thread(Sub() Receive(R, False))
				T.IsBackground = True
				T.Start()
			Else
				Receive(Req, True)
			End If
		End Sub

		' A failure without an answer leaves status 0; a synchronous send then throws it.
		Private Sub Receive(R As Net.HttpWebRequest, Rethrow As Boolean)
			Try
				Using Res As Net.HttpWebResponse = API.Http_Send(R), Ms As New IO.MemoryStream
					Res.GetResponseStream().CopyTo(Ms)
					If R Is Req Then Body = Ms.ToArray() : Code = CInt(Res.StatusCode)
				End Using
			Catch ex As Exception When Not Rethrow
			Finally
				If R Is Req Then Threading.Volatile.Write(State, 4)
			End Try
		End Sub

		Public Sub abort()
			Dim R As Net.HttpWebRequest = Req
			Req = Nothing : Body = Nothing : Code = 0 : State = 0
			If R IsNot Nothing Then R.Abort()
		End Sub

		Public ReadOnly Property readyState As Integer
			Get
				Return Threading.Volatile.Read(State)
			End Get
		End Property

		Public ReadOnly Property status As Integer
			Get
				Return If(readyState = 4, Code, 0)
			End Get
		End Property

		Public ReadOnly Property responseBody As Byte()
			Get
				Return If(readyState = 4, Body, Nothing)
			End Get
		End Property
	End Class

	' Goes through WinINet in Windows, so it shares the process's cookies with API's InternetOpenUrl.
	Public Class XMLHTTP60
		Inherits XMLHTTPRequest
		Public Sub New()
			Cookies = API.Cookies
		End Sub
	End Class

	' WinHTTP in Windows: cookies of its own, and timeouts to set.
	Public Class ServerXMLHTTP
		Inherits XMLHTTPRequest
		Public Sub New()
			Cookies = New Net.CookieContainer
		End Sub

		' Milliseconds; 0 or less = infinite. Resolving and sending are not timed apart.
		Public Sub setTimeouts(resolveTimeout As Integer, connectTimeout As Integer, sendTimeout As Integer, receiveTimeout As Integer)
			ConnectMs = connectTimeout
			ReceiveMs = receiveTimeout
		End Sub
	End Class

	Public Class ServerXMLHTTP60
		Inherits ServerXMLHTTP
	End Class

End Namespace
