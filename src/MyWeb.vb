' Wraps several ways to fetch a URL (WebClient, HttpWebRequest for GET and POST, HttpClient, and a
' handle-based read loop through API) plus small helpers that decode entities, slice tables and
' tags out of HTML, and build tag strings. InitMyWeb must run first: it sets process-wide
' ServicePointManager options and creates HeaderEdge and CcDefault, which the request methods
' read. Until then those fields are Nothing. A "Default" argument is resolved by GetUserAgent and
' GetProxy against the proxy and user agent that InitMyWeb stored. Most downloads return Nothing
' on failure, copy the error text into a ByRef ErrMes where one is offered, and can also write the
' result to FileName.
Imports System.Security.Cryptography.X509Certificates
Imports System.Net.Security
Imports System.Web
Imports System.Net
Imports System.IO
Imports System.Threading
Imports System.Text
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Net.Http
Imports Microsoft.VisualBasic.Information


Module MyWeb
  Const LIMIT_DEFAULT_TIMEOUT As Integer = 30
  ''' <summary>
  ''' Block size for each read in Download_ByDLL: 4 * 1024 = 4096 bytes.
  ''' </summary>
  Const SIZE_RECV_BUFFER As Integer = 1024 * 4

  ''' <summary>
  ''' Sent only by Download_ByDLL; the managed request methods use the agent stored by InitMyWeb
  ''' instead.
  ''' </summary>
  Public UserAgent As String
  Public DefaultWaitTime As Long
  ''' <summary>
  ''' Empty means no proxy: the HttpWebRequest GET then clears Proxy, and Download_ByDLL opens its
  ''' session without one.
  ''' </summary>
  Public AssignProxy As String = ""   '指定されたProxy
  ''' <summary>
  ''' What a "Default" user-agent argument resolves to in GetUserAgent; it stays empty unless
  ''' InitMyWeb receives Ua.
  ''' </summary>
  Private AssignUserAgent As String = ""

  ''' <summary>
  ''' Browser-style header set that is copied onto each HttpWebRequest GET and each HttpClient call;
  ''' it is Nothing until InitMyWeb runs.
  ''' </summary>
  Public HeaderEdge As System.Net.WebHeaderCollection
  ''' <summary>
  ''' Shared cookie jar used when the HttpWebRequest GET gets no container, so cookies persist
  ''' across such calls until InitMyWeb replaces it.
  ''' </summary>
  Public CcDefault As System.Net.CookieContainer

  Public USER_AGENT_EDGE As String = "Mozilla/5.0 (Windows NT 6.1; Win64; x64) AppleWebKit/537.36 (KHTML, like Gecko) Chrome/98.0.4758.80 Safari/537.36 Edg/98.0.1108.43"

  ''' <summary>
  ''' Passing Nothing for Pr or Ua keeps the stored value, while an empty string clears it. TlsVer 0
  ''' leaves SecurityProtocol untouched. The literals compare exactly, so 1.2 enables Tls, Tls11 and
  ''' Tls12, and any other positive value such as 1.5 falls to SystemDefault. These
  ''' ServicePointManager settings are process-wide and affect every later request.
  ''' </summary>
  Public Sub InitMyWeb(Optional TlsVer As Single = 0, Optional Pr As String = Nothing, Optional Ua As String = Nothing)

    If Pr IsNot Nothing Then
      AssignProxy = Pr
    End If
    If Ua IsNot Nothing Then
      AssignUserAgent = Ua
    End If

    If 0 < TlsVer Then
      Select Case TlsVer
        Case 1.3F
          ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls Or SecurityProtocolType.Tls11 Or SecurityProtocolType.Tls12 Or SecurityProtocolType.Tls13
        Case 1.2F
          ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls Or SecurityProtocolType.Tls11 Or SecurityProtocolType.Tls12
        Case 1.1F
          ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls Or SecurityProtocolType.Tls11
        Case 1.0F
          ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls
        Case Else
          ServicePointManager.SecurityProtocol = SecurityProtocolType.SystemDefault
      End Select
    End If

    ' With Expect100Continue off, POST bodies go out at once instead of waiting for a 100 Continue
    ' reply; up to 50 connections per host are allowed.
    ServicePointManager.Expect100Continue = False
    ServicePointManager.DefaultConnectionLimit = 50
    ' Applies to every TLS connection in the process, not only to this module's requests.
    ServicePointManager.ServerCertificateValidationCallback = AddressOf OnRemoteCertificateValidationCallback
    ' Requests that set no Proxy of their own, such as SendPost_ByHttpWebRequest, then go out
    ' without a proxy.
    WebRequest.DefaultWebProxy = Nothing

    ' Each call makes a fresh container, dropping the cookies gathered since the previous call.
    CcDefault = New System.Net.CookieContainer()

    HeaderEdge = New System.Net.WebHeaderCollection
    HeaderEdge.Set("sec-ch-ua", """ Not A;Brand"";v=""99"", ""Chromium"";v=""98"", ""Microsoft Edge"";v=""98"", ""Microsoft Edge WebView2"";v=""98""")
    HeaderEdge.Set("sec-ch-ua-mobile", "?0")
    HeaderEdge.Set("sec-ch-ua-platform", """Windows""")
    HeaderEdge.Set("Upgrade-Insecure-Requests", "1")
    HeaderEdge.Set("sec-ch-ua", """ Not A;Brand"";v=""99"", ""Chromium"";v=""98"", ""Microsoft Edge"";v=""98""")
    HeaderEdge.Set("sec-fetch-dest", "document")
    HeaderEdge.Set("sec-fetch-mode", "navigate")
    HeaderEdge.Set("sec-fetch-site", "none")
    HeaderEdge.Set("sec-fetch-user", "?1")
    HeaderEdge.Set("Accept", "text/html,application/xhtml+xml,application/xml;q=0.9,image/webp,image/apng,*/*;q=0.8,application/signed-exchange;v=b3;q=0.9")
    HeaderEdge.Set(HttpRequestHeader.AcceptEncoding, "gzip, deflate, br")
    HeaderEdge.Set(HttpRequestHeader.AcceptLanguage, "ja,en;q=0.9,en-GB;q=0.8,en-US;q=0.7")

  End Sub

  ''' <summary>
  ''' A connection is accepted only when the platform reported no policy errors; a name mismatch, a
  ''' missing certificate or a chain error makes it return False and the request fails.
  ''' </summary>
  Private Function OnRemoteCertificateValidationCallback(sender As Object, certificate As X509Certificate, chain As X509Chain, policyErrors As SslPolicyErrors) As Boolean
    ' Verify certificate.
    Return policyErrors = SslPolicyErrors.None
  End Function


  ''' <summary>
  ''' Percent-escapes are turned back into bytes and read with code page 932; the sibling functions
  ''' differ only in the encoding, so the same escaped text decodes differently in each.
  ''' </summary>
  Public Function UrlDecode(Txt As String) As String
    Return HttpUtility.UrlDecode(Txt, System.Text.Encoding.GetEncoding(932))
  End Function

  Public Function UrlDecodeUTF8(Txt As String) As String
    Return HttpUtility.UrlDecode(Txt, System.Text.Encoding.UTF8)
  End Function
  Public Function UrlDecodeEUC(Txt As String) As String
    Return HttpUtility.UrlDecode(Txt, System.Text.Encoding.GetEncoding(51932))
  End Function

  Public Function UrlDecodeUnicode(Txt As String) As String
    Return HttpUtility.UrlDecode(Txt, System.Text.Encoding.Unicode)
  End Function
  Public Function UrlDecodeJIS(Txt As String) As String
    Return HttpUtility.UrlDecode(Txt, System.Text.Encoding.GetEncoding(50220))
  End Function

  ''' <summary>
  ''' Pr "" falls back to AssignProxy, and a proxy that is still empty means none. Any download
  ''' error returns Nothing without a message.
  ''' </summary>
  Public Function DownLoad_ByWebClient(Url As String,
                                         Optional FileName As String = "",
                                         Optional Pr As String = "",
                                         Optional Ua As String = "Default") As Byte()
    Dim Wc As New Net.WebClient
    Dim DtTx() As Byte = Nothing

    If Pr = "" Then Pr = AssignProxy
    Wc.Proxy = If(Pr = "", Nothing, New Net.WebProxy(Pr))

    ' Reload makes each call fetch a fresh copy from the server instead of a cached one.
    Wc.CachePolicy = New System.Net.Cache.RequestCachePolicy(System.Net.Cache.RequestCacheLevel.Reload)

    Ua = GetUserAgent(Ua)
    If Ua <> "" Then
      Wc.Headers.Add("User-Agent", Ua)
    End If

    Wc.Headers = HeaderEdge
    Try
      DtTx = Wc.DownloadData(Url)
    Catch ex As Exception
      Return Nothing
    End Try
    ' Reached only after a successful download, so no file is written on failure.
    If FileName <> "" Then
      System.IO.File.WriteAllBytes(FileName, DtTx)
    End If

    Wc.Dispose()
    Return DtTx
  End Function

  '================================================================================
  '  機能：HttpWebRequestを使用してHTMLのダウンロード(Assign)
  '  戻値：HTMLデータ
  '================================================================================
  Public Function DownLoad_ByHttpWebRequest(Url As String,
                                            Optional TimeOut As Integer = 100000,
                                            Optional ByRef Cc As System.Net.CookieContainer = Nothing,
                                            Optional Ua As String = "Default",
                                            Optional FileName As String = "",
                                            Optional ByRef ErrMes As String = "") As Byte()
    ' Issues one GET with HeaderEdge and the resolved user agent, using Cc or else the shared
    ' CcDefault, and returns the whole body. Connection failures and HTTP error statuses arrive as
    ' exceptions from GetResponse; their message goes into ErrMes and Nothing is returned. TimeOut
    ' is in milliseconds, so 100000 is 100 s.
    Dim Hwr As HttpWebRequest = CType(WebRequest.Create(Url), HttpWebRequest)
    Hwr.Timeout = TimeOut
    ' NoCacheNoStore neither serves the response from a local cache nor stores it there.
    Hwr.CachePolicy = New System.Net.Cache.RequestCachePolicy(System.Net.Cache.RequestCacheLevel.NoCacheNoStore)


    Hwr.AutomaticDecompression = System.Net.DecompressionMethods.GZip
    Hwr.Credentials = New System.Net.NetworkCredential()
    Hwr.MediaType = "text/html"

    ' Only AssignProxy is consulted; together the two tests always set Proxy explicitly, to a
    ' WebProxy or to Nothing for a direct connection.
    If AssignProxy <> "" Then
      Hwr.Proxy = New System.Net.WebProxy(AssignProxy)
    End If

    If AssignProxy = "" Then
      Hwr.Proxy = Nothing
    End If

    ' The container chosen here is the one the request writes received cookies into.
    Hwr.CookieContainer = If(Not IsNothing(Cc), Cc, CcDefault)

    'ヘッダー変換
    Ua = GetUserAgent(Ua)
    If Ua <> "" Then
      Hwr.UserAgent = Ua
    End If

    ' Accept is a restricted header on HttpWebRequest and must go through the Accept property,
    ' because Headers.Set would throw for it.
    For Each Ks As String In HeaderEdge.AllKeys
      If Ks = "Accept" Then
        Hwr.Accept = HeaderEdge.Item(Ks)
      Else
        Hwr.Headers.Set(Ks, HeaderEdge.Item(Ks))
      End If
    Next

    Dim Hres As HttpWebResponse
    Try
      Hres = CType(Hwr.GetResponse, HttpWebResponse)
    Catch ex As Exception
      Hwr.Abort()
      ErrMes = ex.Message
      Return Nothing
    End Try

    ' The body is read in 102400-byte blocks and appended to Ret; Read may return fewer bytes than
    ' asked, and 0 marks the end.
    Dim st As System.IO.Stream = Hres.GetResponseStream
    Dim Ret() As Byte = Nothing
    Try
      Dim ph As Integer = 0
      Dim ln As Integer
      While True
        Dim it(1024 * 100 - 1) As Byte
        ln = st.Read(it, 0, it.Length)
        If 0 < ln Then
          ' Ret grows to ph + ln bytes, and the block is first trimmed to ln because CopyTo copies
          ' the whole source array. Example: a 150000-byte body read as 102400 and then 47600 ends
          ' with ph = 150000 and Ret(149999).
          ReDim Preserve Ret(ph + ln - 1)
          If ln <> it.Length Then ReDim Preserve it(ln - 1)
          it.CopyTo(Ret, ph)
          ph += ln
        End If
        If ln <= 0 Then
          Exit While
        End If
      End While
    Catch ex As System.Net.WebException
      ErrMes = ex.Message
      Return Nothing
    Finally
      ' Runs even after a read error, so the stream and response are always released.
      st.Close()
      Hres.Close()
    End Try

    If FileName <> "" Then
      System.IO.File.WriteAllBytes(FileName, Ret)
    End If

    ' An empty body leaves Ret as Nothing, the same value a failure returns.
    Return Ret
  End Function
  ''' <summary>
  ''' Runs the byte download with the same arguments and then decodes it, so FileName receives the
  ''' raw bytes, not the text.
  ''' </summary>
  Public Function DownText_ByHttpWebRequest(Url As String,
                                            Optional TimeOut As Integer = 100000,
                                            Optional ByRef Cc As System.Net.CookieContainer = Nothing,
                                            Optional Ua As String = "Default",
                                            Optional FileName As String = "",
                                            Optional ByRef ErrMes As String = "", Optional Enc As Encoding = Nothing) As String
    Dim Dt() As Byte
    Dt = DownLoad_ByHttpWebRequest(Url, TimeOut, Cc, Ua, FileName, ErrMes)
    If IsNothing(Dt) Then Return Nothing
    ' With no Enc, Encoding.Default is used, which on .NET Framework is the system ANSI code page.
    If IsNothing(Enc) Then Enc = System.Text.Encoding.Default
    Return Enc.GetString(Dt)
  End Function


  '================================================================================
  '  機能：HttpWebRequestを使用してHTMLのポスト(Assign)
  '  戻値：HTMLデータ
  '================================================================================
  Public Function SendPost_ByHttpWebRequest(ByRef Url As String, Pst As String,
                                            Optional TimeOut As Integer = 100000,
                                            Optional ByRef Cc As System.Net.CookieContainer = Nothing,
                                            Optional Ua As String = "Default",
                                            Optional ByRef ErrMes As String = "") As Byte()

    ' Sends Pst as a form-encoded POST and returns the body. Pst is turned into bytes as ASCII, so
    ' it must already be percent-encoded. No proxy or extra headers are set, so the request
    ' follows WebRequest.DefaultWebProxy, which InitMyWeb clears. Cookies are used only when Cc is
    ' given.
    Dim Hwr As HttpWebRequest = CType(WebRequest.Create(Url), HttpWebRequest)
    Hwr.Timeout = TimeOut

    If Not IsNothing(Cc) Then Hwr.CookieContainer = Cc

    'User-Agent
    Ua = GetUserAgent(Ua)
    If Ua <> "" Then
      Hwr.UserAgent = Ua
    End If

    Dim Enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("shift_jis")

    '送信データを作る
    Dim SendData = System.Text.Encoding.ASCII.GetBytes(Pst)
    'メソッドにPOSTを指定
    Hwr.Method = "POST"
    'ContentTypeを"application/x-www-form-urlencoded"にする
    Hwr.ContentType = "application/x-www-form-urlencoded"
    '送信するデータの長さを指定
    Hwr.ContentLength = SendData.Length

    '本文の送信
    Dim reqStream As System.IO.Stream = Hwr.GetRequestStream()
    ' Exactly SendData.Length bytes are written to match ContentLength, and closing the stream
    ' completes the body before GetResponse is called.
    reqStream.Write(SendData, 0, SendData.Length)
    reqStream.Close()

    Dim Hres As HttpWebResponse
    Try
      Hres = CType(Hwr.GetResponse, HttpWebResponse)

    Catch ex As Exception
      ErrMes = ex.Message
      Return Nothing
    End Try

    Dim st As System.IO.Stream = Hres.GetResponseStream
    Dim Ret() As Byte = Nothing
    Try
      Dim ph As Integer = 0
      Dim ln As Integer
      While True
        Dim it(1024 * 100 - 1) As Byte
        ln = st.Read(it, 0, it.Length)
        If 0 < ln Then
          ReDim Preserve Ret(ph + ln - 1)
          If ln <> it.Length Then ReDim Preserve it(ln - 1)
          it.CopyTo(Ret, ph)
          ph += ln
        End If
        If ln <= 0 Then
          Exit While
        End If
      End While
      ' Url is ByRef and receives the final address after redirects; this runs only after the
      ' whole body has arrived, so a read error leaves Url unchanged.
      Url = Hres.ResponseUri.ToString

    Catch ex As System.Net.WebException
      ErrMes = ex.Message
      Return Nothing

    Finally
      '要求を中止する
      Hwr.Abort()
      '応答を閉じる
      Hres.Close()
    End Try
    Return Ret
  End Function

  ''' <summary>
  ''' Downloads through native API handles in 4 KB reads. It returns Nothing for an empty Url, a
  ''' failed open, an empty body, or when more than TimeLimit milliseconds pass between the first
  ''' read and a later check. When IsDbg is false, any runtime error jumps to L0, which closes the
  ''' handles already opened and leaves the default return value of Nothing.
  ''' </summary>
  Public Function Download_ByDLL(Url As String, Optional FileName As String = "",
                                 Optional TimeLimit As Integer = Integer.MaxValue,
                                 Optional FlgDoe As Boolean = False) As Byte()

    If Len(Url) = 0 Then Return Nothing
    If Not IsDbg Then On Error GoTo L0

    Dim hInternet As Integer = 0
    Dim hSession As Integer = 0
    Dim Buf As Byte()
    Dim Rd As Integer = 0

    Dim FlgFin As Integer
    Dim Ret() As Byte

    Dim Pst As Integer

    If AssignProxy = "" Then
      ' Uses the public UserAgent field, not AssignUserAgent; the access type and proxy string
      ' change only when AssignProxy is set.
      hSession = API.InternetOpen(UserAgent, 0, "", "", 0)
    Else
      hSession = API.InternetOpen(UserAgent, 3, AssignProxy, "", 0)
    End If
    If hSession = 0 Then Return Nothing

    ' TimeLimit is passed as the value for option codes 2, 6 and 5, so one number serves both
    ' these options and the elapsed-time check in the loop.
    API.InternetSetOption(hSession, 2, TimeLimit, LenB(TimeLimit))
    API.InternetSetOption(hSession, 6, TimeLimit, LenB(TimeLimit))
    API.InternetSetOption(hSession, 5, TimeLimit, LenB(TimeLimit))

    ' DoEvents lets the UI message loop run before the blocking open; FlgDoe repeats this after
    ' each block.
    System.Windows.Forms.Application.DoEvents()

    hInternet = API.InternetOpenUrl(hSession, Url, "", 0, &H84000000, 0)
    If hInternet = 0 Then GoTo L0
    Dim dt As Integer = System.Environment.TickCount


    Do While True
      Buf = New Byte(SIZE_RECV_BUFFER - 1) {}                                     ' read a 4k block.
      FlgFin = API.InternetReadFile(hInternet, Buf, SIZE_RECV_BUFFER, Rd)      ' returns true if successful
      ' end-of-stream returns "true", but no data was read
      ReDim Preserve Ret(Pst + Rd - 1)                                          ' add the data we read to the end.
      ' Ret is grown before Rd is checked, so a final zero-byte read only resizes it to its
      ' current length. Example: reads of 4096, 1000 and 0 bytes leave Pst at 5096.
      Array.Copy(Buf, 0, Ret, Pst, Rd)
      Pst += Rd
      ' Stops on an empty or failed read and keeps the data already gathered.
      If Rd = 0 OrElse FlgFin = 0 Then
        Exit Do
      End If

      If TimeLimit < System.Environment.TickCount - dt Then Return Nothing

      If FlgDoe Then System.Windows.Forms.Application.DoEvents()

    Loop
    ' A non-empty result is trimmed to Pst bytes and optionally written; an empty one becomes
    ' Nothing and no file is written.
    If 0 < Pst Then
      ReDim Preserve Ret(Pst - 1)
      If FileName <> "" Then
        MyFil.WriteBinary(FileName, Ret)
      End If
    Else
      Ret = Nothing
    End If
    If Pst <= 0 Then
      Ret = Nothing
    End If
    Download_ByDLL = Ret
' Reached both after normal completion and through the error jump; each handle is closed only if
' it was opened.
L0:
    If hInternet <> 0 Then
      API.InternetCloseHandle(hInternet)
    End If

    If hSession <> 0 Then
      API.InternetCloseHandle(hSession)
    End If
  End Function

  ''' <summary>
  ''' Calls DownLoadText with Ua "", so GetUserAgent yields "" and no User-Agent header is set; the
  ''' proxy argument stays "Default".
  ''' </summary>
  Public Function DownLoadTextWithoutUserAgent(Url As String, Enc As System.Text.Encoding, Optional TimeOut As Integer = 100000, Optional FileName As String = "", Optional ByRef ErrMes As String = "") As String
    Return DownLoadText(Url, Enc, TimeOut, "Default", "", "", FileName, ErrMes)
  End Function
  ''' <summary>
  ''' Fetches Url, decodes the body with Enc and returns "" instead of Nothing on failure. Cookie is
  ''' a "name=value;name=value" string: each pair is split on "=" and added for the URL's scheme and
  ''' host only (GetLeftPart with Authority), so the cookies apply to any path on that host.
  ''' </summary>
  Public Function DownLoadText(Url As String, Enc As System.Text.Encoding, Optional TimeOut As Integer = 100000, Optional Pr As String = "Default", Optional Ua As String = "Default", Optional Cookie As String = "", Optional FileName As String = "", Optional ByRef ErrMes As String = "") As String
    Dim Hwr As HttpWebRequest = CType(WebRequest.Create(Url), HttpWebRequest)
    Hwr.Timeout = TimeOut

    If Cookie <> "" Then
      Hwr.CookieContainer = New CookieContainer
      Dim Co() As String = Split(Cookie, ";")
      For iw As Integer = 0 To UBound(Co)
        Dim Ser() As String = Split(Co(iw), "=")
        Dim uri As New Uri(Url)
        Hwr.CookieContainer.Add(New Uri(uri.GetLeftPart(System.UriPartial.Authority)), New Cookie(Trim(Ser(0)), Trim(Ser(1))))
      Next
    End If

    ' Pr is resolved first, but a proxy is applied only when AssignProxy is non-empty. An error
    ' while building the WebProxy is ignored, which leaves the request on its default proxy.
    Pr = GetProxy(Pr)

    Try
      If AssignProxy <> "" Then
        Hwr.Proxy = New WebProxy(Pr)
      End If
    Catch ex As Exception

    End Try

    Ua = GetUserAgent(Ua)
    If Ua <> "" Then
      Hwr.UserAgent = Ua
    End If

    Dim Hres As HttpWebResponse
    Try
      Hres = CType(Hwr.GetResponse, HttpWebResponse)
    Catch ex As Exception
      ErrMes = ex.Message
      Return ""
    End Try

    Dim st As Stream = Hres.GetResponseStream
    ' Enc sets the decoding, but this StreamReader constructor also detects byte order marks, so a
    ' BOM at the start of the body overrides Enc.
    Dim sr As New System.IO.StreamReader(st, Enc)
    Dim str As String = ""
    Try
      str = sr.ReadToEnd()

    Catch ex As System.Net.WebException
      ErrMes = ex.Message
      Return ""
    Finally
      '要求を中止する
      Hwr.Abort()
      'srを閉じる
      sr.Close()
      '応答を閉じる
      Hres.Close()
    End Try

    If FileName <> "" Then
      ' WriteAllText writes with its own default UTF-8, whatever Enc was.
      System.IO.File.WriteAllText(FileName, str)
    End If

    Return str
  End Function

  ''' <summary>
  ''' "" stays "" and means no header is set; any other value is used unchanged.
  ''' </summary>
  Private Function GetUserAgent(Ua As String) As String   '"Default"の場合は値を返す
    If Ua = "" Then Return ""
    If Ua = "Default" Then Return AssignUserAgent
    Return Ua
  End Function
  ''' <summary>
  ''' Follows the same rule as GetUserAgent: "" means no proxy, and "Default" gives AssignProxy.
  ''' </summary>
  Private Function GetProxy(Pr As String) As String   '"Default"の場合は値を返す
    If Pr = "" Then Return ""
    If Pr = "Default" Then Return AssignProxy
    Return Pr
  End Function

  ''' <summary>
  ''' Lowercases the page, keeps what MidToken returns before "&lt;/head&gt;", and asks InString for
  ''' the list "charset=, encoding = ". Position ix plus kix is taken as the start of the value,
  ''' which is read up to "&gt;", uppercased and passed through Banishies and Get_Trim. It returns
  ''' "" when nothing matches.
  ''' </summary>
  Public Function Check_CharSet(Htm As String) As String
    Htm = StrConv(Htm, VbStrConv.Lowercase)
    Dim kix As Integer
    Htm = MidToken(1, Htm, "", "</head>")
    Dim ix As Integer = InString(1, Htm, "charset=, encoding = ", kix, -1)
    If ix <= 0 Then Return ""
    ix += kix
    Dim Cs As String = StrConv(MidToken(ix, Htm, "", ">"), VbStrConv.Uppercase)
    Cs = Get_Trim(Banishies(Cs, ChrW(34) & ",/", ","))
    If Cs <> "" Then
      Return Cs
    End If
    Return ""
  End Function

  ''' <summary>
  ''' Replaces a fixed set of entities, one pass each. &amp;amp; is handled after &amp;quot;, so
  ''' "&amp;amp;quot;" comes out as "&amp;quot;" rather than a quote. Numeric forms other than
  ''' &amp;#39; are left for Decode_HTMLSpecialText.
  ''' </summary>
  Public Function Convert_HTMLSpecialChar(Txt As String) As String
    Txt = Replace(Txt, "&quot;", ChrW(34))
    Txt = Replace(Txt, "&amp;", "&")
    Txt = Replace(Txt, "&lt;", "<")
    Txt = Replace(Txt, "&gt;", ">")
    Txt = Replace(Txt, "&nbsp;", " ")
    Txt = Replace(Txt, "&#39;", "'")
    Txt = Replace(Txt, "&copy;", "(C)")
    Txt = Replace(Txt, "&lrm;", "")
    Txt = Replace(Txt, "&times;", "×")

    ' Maps 〜 to ～ wherever it occurs, not only in entity text.
    Txt = Replace(Txt, "〜", "～")


    Return Txt
  End Function

  ''' <summary>
  ''' &amp; is escaped first so the &amp; of the entities added afterwards is not escaped again:
  ''' "&lt;" becomes "&amp;lt;", not "&amp;amp;lt;". Spaces become &amp;nbsp;, which
  ''' Convert_HTMLSpecialChar turns back into spaces.
  ''' </summary>
  Public Function Convert_HTMLSpecialCharFromNormal(Txt As String) As String
    Txt = Replace(Txt, "&", "&amp;")
    Txt = Replace(Txt, ChrW(34), "&quot;")
    Txt = Replace(Txt, "<", "&lt;")
    Txt = Replace(Txt, ">", "&gt;")
    Txt = Replace(Txt, " ", "&nbsp;")
    Txt = Replace(Txt, "'", "&#39;")
    Txt = Replace(Txt, "(C)", "&copy;")
    Txt = Replace(Txt, "×", "&times;")
    Return Txt
  End Function

  Public Function Decode_HTMLSpecialText(Txt As String) As String
    Dim Ix As Integer = 1
    Do While True
      ' Ix never moves, so each pass finds the first "&#" left; the loop ends only when none
      ' remain.
      Dim idx As Integer = InStr(Ix, Txt, "&#")
      If idx = 0 Then Exit Do
      Dim buf As String = MidToken(idx, Txt, "&#", ";")
      buf = Banishies(buf, "&#,;", ",")
      Dim num As Integer
      If Left(buf, 1) = "x" Then
        ' A leading x means hex: "x41" becomes "&H41", which CInt reads as 65. Text that is
        ' neither form makes CInt throw.
        num = CInt("&H" & Replace(buf, "x", ""))
      Else
        num = CInt(buf)
      End If
      ' Every occurrence of the same entity is replaced at once, and the search restarts from the
      ' start each pass. "&#65;" and "&#x41;" both give "A", while Trim turns "&#32;" into "".
      Txt = Replace(Txt, "&#" & buf & ";", Trim(ChrW(num)))
    Loop
    Return Txt
  End Function

  ''' <summary>
  ''' Works on single UTF-16 units, so a surrogate pair yields two entities.
  ''' </summary>
  Public Function Encode_HTMLSpecialText(ByRef Txt As String) As String '超低速
    Dim Str As String = ""
    For i As Integer = 1 To Len(Txt)
      ' Every character becomes a hex entity, plain ASCII included, so "A" becomes "&#x41;".
      Str &= "&#x" & Hex(AscW(Mid(Txt, i, 1))) & ";"
    Next
    Return Str
  End Function

  ''' <summary>
  ''' Decodes Txt, drops every byte before the first place where the four bytes 137, 80, 78, 71
  ''' appear, and writes the rest to FileName. Invalid Base64 makes FromBase64String throw; fewer
  ''' than two decoded bytes or no match returns False without writing.
  ''' </summary>
  Public Function Decode_FromBase64_ToPNG(Txt As String, FileName As String) As Boolean
    Dim dt() As Byte = Convert.FromBase64String(Txt)
    If IsNothing(dt) OrElse UBound(dt) <= 0 Then Return False
    Dim Idx As Integer = -1
    ' The scan stops at UBound - 4, so i + 3 always stays inside the array.
    For i As Integer = 0 To UBound(dt) - 4
      If dt(i) = 137 AndAlso dt(i + 1) = 80 AndAlso dt(i + 2) = 78 AndAlso dt(i + 3) = 71 Then
        Idx = i
        Exit For
      End If
    Next
    If Idx < 0 Then Return False
    ' Removal runs from Idx - 1 down to 0, so taking out one byte never shifts the positions still
    ' waiting to be removed.
    For i As Integer = Idx - 1 To 0 Step -1
      MyArr.DelByte(dt, i)
    Next
    MyFil.WriteBinary(FileName, dt)

    Return True
  End Function

  ''' <summary>
  ''' Parses an HTML table into a grid indexed (column, row). FlgTcs chooses upper- or lower-case
  ''' tag names to match the source. FlgRdy means Htm already holds the table body, and FlgHed also
  ''' collects th cells through HtmlTagGets. Each row's cell texts are joined with Dlm and split
  ''' again once the widest row fixes the column count; cells missing from shorter rows stay
  ''' Nothing.
  ''' </summary>
  Public Function GetChart(Htm As String, Ofst As Integer, Optional ByRef FlgTcs As Boolean = False, Optional ByRef FlgHed As Boolean = False, Optional ByRef FlgRdy As Boolean = False, Optional Dlm As String = vbTab) As String(,)
    Dim Ary() As String = Nothing
    Dim Ret(,) As String
    Dim maxc As Integer
    Dim ixp() As String
    Dim S As String
    Dim T As String
    Dim B As String
    Dim C As String
    If FlgTcs Then
      S = "TABLE"
      T = "TR"
      B = "TD"
      C = "TH"
    Else
      S = "table"
      T = "tr"
      B = "td"
      C = "th"
    End If

    Dim Str As String
    If FlgRdy Then
      Str = Htm
    Else
      Str = HtmlTagGet(Htm, Ofst, S, "")
    End If
    If Str = "" Then Return Nothing
    ' Ofst is reused as the search position inside the table text; the caller's value is unchanged
    ' because the parameter is ByVal.
    Ofst = 1
    Do While True
      Dim ln As String = HtmlTagGet(Str, Ofst, T, "")
      If ln = "" Then
        Exit Do
      End If
      MyArr.AddStr(Ary, "")
      Dim ix As Integer = 1
      Dim Xrr() As String = Nothing
      Do While True
        Dim tx As String
        If FlgHed Then
          tx = HtmlTagGets(ln, ix, B & "," & C, "")
        Else
          tx = HtmlTagGet(ln, ix, B, "")
        End If

        ' ix becomes 0 only when no further "<" exists in the row, which ends this row's cells.
        If ix = 0 Then Exit Do
        tx = StrExcludeEnclose(tx, "<", ">", -1, 1, vbCrLf)
        MyArr.AddStr(Xrr, tx)
      Loop
      Ary(UBound(Ary)) = Join(Xrr, Dlm)
    Loop ' 行

    For i As Integer = 0 To UBound(Ary)
      ' Get_StrCnt of Dlm plus 1 gives the row's cell count; a cell text that itself contains Dlm
      ' widens the row.
      maxc = Math.Max(maxc, Get_StrCnt(Ary(i), Dlm) + 1)
    Next

    ReDim Preserve Ret(maxc - 1, UBound(Ary))

    For iy As Integer = 0 To UBound(Ary) ' 行
      ixp = Split(Ary(iy), Dlm)
      For ix As Integer = 0 To UBound(ixp)
        Ret(ix, iy) = StrExcludeDblQuart(ixp(ix))
      Next
    Next

    Return Ret
  End Function
  ''' <summary>
  ''' Finds the next opening tag whose first word equals Tag, starting at Ofst, and returns the text
  ''' between its "&gt;" and the matching closing tag; Pull receives the rest of the opening tag.
  ''' Depth counting decides the match: every later tag raises it, a closing tag lowers it, and br,
  ''' im, col and "!" are ignored. Ofst ends at the last position scanned, so repeated calls move
  ''' forward; it is 0 only when no opening tag is found.
  ''' </summary>
  Public Function HtmlTagGet(Txt As String, ByRef Ofst As Integer, Tag As String, Optional ByRef Pull As String = "") As String
    Dim Ix1 As Integer
    Dim Realtag As String
    Dim Ofs As Integer
    Dim LvTg As Integer
    Dim ix2 As Integer
    Do While True
      Ix1 = InStr(Ofst, Txt, "<")
      If Ix1 = 0 Then
        Ofst = 0
        Return ""
      End If
      Realtag = Replace(Get_StrEnclose(Txt, "<", ">", 0, Ix1), vbLf, " ")
      If Left(Realtag, 1) = "/" Then
      ElseIf GeToken(Realtag, " ", 0) = Tag Then
        Tag = GeToken(Realtag, " ", 0)
        Pull = Trim(Right(Realtag, Len(Realtag) - Len(Tag)))
        Dim Rt As String = "/" & Tag
        ' Ofs is the first content character: Ix1 points at "<", Len(Realtag) covers the tag text,
        ' and 2 more skip "<" and ">". In "<td a>x" this gives 1 + 4 + 2 = 7.
        Ofs = Ix1 + Len(Realtag) + 2
        Ofst = Ofs
        LvTg = 1
        Exit Do
      End If
      Ofst = Ix1 + 1
    Loop
    Do While True
      ix2 = InStr(Ofst, Txt, "<")
      If ix2 = 0 Then
        Return ""
      End If
      Realtag = ""
      Dim w As Integer = ix2 + 1
      ' The name is read up to ">", a space or "-", so "<!--" yields "!" and "</tr>" yields "/tr".
      Do While True
        Dim s As String = Mid(Txt, w, 1)
        If s = ">" OrElse s = " " OrElse s = "-" Then Exit Do
        Realtag &= s
        w += 1
      Loop
      Realtag = StrConv(Realtag, VbStrConv.Lowercase)
      If Realtag = "br" OrElse Realtag = "im" OrElse Realtag = "!" OrElse Realtag = "col" Then
      Else
        If Left(Realtag, 1) = "/" Then
          LvTg -= 1
        Else
          LvTg += 1
        End If
        If LvTg = 0 Then
          Return Mid(Txt, Ofs, ix2 - Ofs)
        End If
      End If
      Ofst = ix2 + 1
    Loop
  End Function

  ''' <summary>
  ''' Runs HtmlTagGet for each comma-separated tag from the same start and keeps the result of the
  ''' last tag in the list whose search left a non-zero offset, not the earliest in the text. With
  ''' no such tag the first tag's result is returned, and Ofst and Pull come from the kept search.
  ''' </summary>
  Public Function HtmlTagGets(ByRef Txt As String, ByRef Ofst As Integer, ByRef Tag As String, Optional ByRef Pull As String = "") As String
    Dim tg() As String = Split(Tag, ",")
    Dim ret(UBound(tg)) As String
    Dim ptl(UBound(tg)) As String
    Dim ofs(UBound(tg)) As Integer
    Dim idx As Integer
    For i As Integer = 0 To UBound(tg)
      ofs(i) = Ofst
    Next
    For i As Integer = 0 To UBound(tg)
      ret(i) = HtmlTagGet(Txt, ofs(i), tg(i), ptl(i))
      If ofs(i) > 0 Then
        Dim d As Integer = ofs(i)
        idx = i
      End If
    Next
    Ofst = ofs(idx)
    Pull = ptl(idx)
    Return ret(idx)
  End Function

  ''' <summary>
  ''' Builds rows from a grid indexed (column, row), the layout GetChart returns. Props needs at
  ''' least the same bounds, and each Props(ix, iy) is inserted as attribute text in that cell's td.
  ''' When FlgTbl is False the table element is left out, so the rows can go into an existing table.
  ''' </summary>
  Public Function HomePage_MakeTable(ByRef Table(,) As String, ByRef Props(,) As String, Optional FlgTbl As Boolean = True) As String
    Dim Htm As String = ""
    If FlgTbl Then
      Htm = "<table border=" & ChrW(34) & "1" & ChrW(34) & " cellspacing=" & ChrW(34) & "1" & ChrW(34) & " " & "style=" & ChrW(34) & "border-collapse: collapse" & ChrW(34) & " " & "width=" & ChrW(34) & "100%" & ChrW(34) & " " & "bgcolor=" & ChrW(34) & "#FFFBF7" & ChrW(34) & ">"
    End If
    For iy As Integer = 0 To UBound(Table, 2)
      Htm &= "<tr>" & vbCrLf
      For ix As Integer = 0 To UBound(Table, 1)
        Htm = vbTab & Htm & "<td " & Props(ix, iy) & ">" & vbCrLf
        Htm = vbTab & Htm & "<p style=" & ChrW(34) & "margin-top: 0; margin-bottom: 0" & ChrW(34) & ">" & vbCrLf
        Htm = vbTab & Htm & "<font size=" & ChrW(34) & "2" & ChrW(34) & " face=" & ChrW(34) & "MS Reference Sans Serif" & ChrW(34) & ">" & Table(ix, iy) & "</font></td>" & vbCrLf
      Next
      Htm &= "</tr>" & vbCrLf
    Next
    If FlgTbl Then
      Htm &= "</table>" & vbCrLf
    End If
    Return Htm
  End Function

#Region "HTML:Tag生成タグ"
  'HtmlTag生成タグ

  Public Function MakeTagA(href As String, Optional Txt As String = "", Optional Tar As String = "") As String
    ' A target attribute is added only when Tar is non-empty; href and Txt are inserted unchanged.
    Dim Htm As String = "<a href=" & ChrW(34) & href & ChrW(34)
    If Tar <> "" Then
      Htm &= " target=" & ChrW(34) & Tar & ChrW(34)
    End If
    Htm &= ">" & Txt & "</a>"
    Return Htm
  End Function
  Public Function MakeTagP(Optional Txt As String = "", Optional Aln As String = "", Optional Stl As String = "") As String
    ' align and style appear only when their arguments are non-empty.
    Return "<p" & If(Aln <> "", " align=" & ChrW(34) & Aln & ChrW(34), "") & If(Stl <> "", " style=" & ChrW(34) & Stl & ChrW(34), "") & ">" & Txt & "</p>"
  End Function

  Public Function MakeTagImg(Optional Src As String = "", Optional Alt As String = "", Optional Wd As Integer = -1, Optional Hg As Integer = -1) As String
    Dim Htm As String = "<img border=" & ChrW(34) & "0" & ChrW(34)
    If Src <> "" Then
      Htm &= " src=" & ChrW(34) & Src & ChrW(34)
    End If
    If Alt <> "" Then
      Htm &= " alt=" & ChrW(34) & Alt & ChrW(34)
    End If
    ' -1 means omit; 0 still writes width="0".
    If 0 <= Wd Then
      Htm &= " width=" & ChrW(34) & Wd & ChrW(34)
    End If
    If 0 <= Hg Then
      Htm &= " height=" & ChrW(34) & Hg & ChrW(34)
    End If
    Htm &= ">"
    Return Htm
  End Function
  Public Function MakeTagMeta(Name As String, Content As String) As String
    Return "<meta name=" & ChrW(34) & Name & ChrW(34) & " " & "content=" & ChrW(34) & Content & ChrW(34) & ">"
  End Function


  'コメントタグの置き換えと取得
  Public Function ReplaceCommentTag(ByRef Ofst As Integer, Htm As String, Rep As String, Tag As String, Optional FlgAll As Boolean = False) As String
    ' Markers have the form "<!----Tag---->" and "<!----/Tag---->". The loop stops once no opening
    ' marker remains at or after Ofst; without FlgAll it stops after the first replacement through
    ' StrExcludeEnclose. Ofst is read but never changed.
    Dim ofsBak As Integer
    Do While True
      ofsBak = Ofst
      If InStr(ofsBak, Htm, "<!----" & Tag & "---->") = 0 Then Return Htm
      Htm = StrExcludeEnclose(Htm, "<!----" & Tag & "---->", "<!----/" & Tag & "---->", -1, ofsBak, Rep)
      If Not FlgAll Then Exit Do
    Loop
    Return Htm
  End Function
  Public Function GetCommentTag(ByRef Ofst As Integer, Htm As String, Tag As String) As String
    ' Reads the text between the same markers, starting the search at Ofst.
    Return MidToken(Ofst, Htm, "<!----" & Tag & "---->", "<!----/" & Tag & "---->")
  End Function

  ' HtmlのXMLタグ名を取得
  Public Function XmlTagGet(Xml As String, Tag As String, Optional ByRef Ofs As Integer = 1, Optional Idx As Integer = 0, Optional Pull As String = "") As String
    ' Returns the contents of the Idx-th element (counting from 0) named Tag, searching from Ofs
    ' and moving Ofs past each closing tag it passes; it returns "" when there is none. The first
    ' closing tag ends each element. Example: "<a x>v</a>" gives attribute text "x" and result
    ' "v", with Ofs ending at 11.
    Dim lv As Integer = 0
    Dim Ix1 As Integer
    Dim Ix2 As Integer
    Do While True
      Ix1 = InStr(Ofs, Xml, "<" & Tag & " ")
      If Ix1 = 0 Then
        Ix1 = InStr(Ofs, Xml, "<" & Tag & ">")
        If Ix1 = 0 Then
          Exit Do
        End If
      End If
      Ix2 = InStr(Ix1, Xml, ">")
      ' Skips "<", the name and the following space or ">", landing on the first attribute
      ' character or on the content.
      Ix1 += Len(Tag) + 2
      If Ix2 <= Ix1 Then
        Pull = ""
      Else
        Pull = Mid(Xml, Ix1, Ix2 - Ix1)
        Ix1 += Len(Pull) + 1
      End If
      Ix2 = InStr(Ix1, Xml, "</" & Tag & ">")
      If Ix2 = 0 Then
        Exit Do
      End If
      Ofs = Ix2 + Len(Tag) + 3
      If Idx = lv Then
        Return Mid(Xml, Ix1, Ix2 - Ix1)
      End If
      lv += 1
    Loop
    Return ""
  End Function

#End Region

#Region "Cookie関連"

  ' Cookieのロード
  Public Function Cookie_Load(FileName As String) As System.Net.CookieContainer
    ' A missing file gives a new empty container, so a first run needs no saved state.
    If Not System.IO.File.Exists(FileName) Then
      Return New CookieContainer()
    Else
      Return CType(LoadFromBinaryFile(FileName), CookieContainer)
    End If
  End Function

  ' Cookieのセーブ
  Public Function Cookie_Save(FileName As String, Cc As System.Net.CookieContainer) As Boolean
    ' True is returned whenever SaveToBinaryFile returns.
    SaveToBinaryFile(Cc, FileName, False)
    Return True
  End Function

#End Region


#Region "dot Net 4.50 Later"

  ''' <summary>
  ''' Asynchronously GETs Url with a new HttpClient that carries HeaderEdge and the resolved user
  ''' agent, and returns the body bytes. TimeOut is in milliseconds, so 100000 becomes 100 s. An
  ''' HTTP error status still returns its body, while network errors and timeouts fault the task
  ''' instead of returning Nothing.
  ''' </summary>
  Public Async Function DownLoad_ByHttpClient(Url As String,
                                              Optional TimeOut As Integer = 100000,
                                              Optional Cc As System.Net.CookieContainer = Nothing,
                                              Optional FileName As String = "",
                                              Optional Pr As String = "",
                                              Optional Ua As String = "Default") As Task(Of Byte())
    Dim Dt() As Byte = Nothing

    Dim hch As New HttpClientHandler()
    If Not IsNothing(Cc) Then hch.CookieContainer = Cc


    Dim hc As New Http.HttpClient(hch)
    Dim req As New HttpRequestMessage(HttpMethod.Get, Url)

    hc.Timeout = New TimeSpan(0, 0, 0, 0, TimeOut)

    Ua = GetUserAgent(Ua)
    If Ua <> "" Then
      hc.DefaultRequestHeaders.Add("User-Agent", Ua)
    End If

    For Each Ks As String In HeaderEdge.AllKeys
      hc.DefaultRequestHeaders.Add(Ks, HeaderEdge.Item(Ks))
    Next


    Dim message = Await hc.GetAsync(Url)

    Dt = Await message.Content.ReadAsByteArrayAsync()

    If FileName <> "" Then
      System.IO.File.WriteAllBytes(FileName, Dt)
    End If

    ' Disposing the client also disposes the handler it was built with.
    hc.Dispose()
    Return Dt
  End Function

#End Region

End Module
