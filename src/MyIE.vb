' Wraps the WinForms WebBrowser control for navigation, form posting and waiting on page loads. It
' locates elements in the loaded document by name, id, class, tag, attribute patterns, value,
' title, tab index or src, and each "Wait" form keeps retrying its finder until the element
' appears or a millisecond limit runs out. It pulls the links out of raw HTML, and reads and
' writes per-executable FeatureControl registry values that limit the browser emulation level,
' document mode and connection counts. It fills forms from an auto-complete file and reads, sets
' and deletes cookies through the API wrappers. WebBrowser_GetModeIE must run before
' SetDocumentModeForWebBrowserComponent because the latter reads ModeIE, and AutoComplete_Load
' must fill the three shared lists before AutoComplete_Input can do anything.
Imports System.IO
Imports System.Text
Imports System.Windows.Forms
Imports ExControl

Module MyIE

#Region "IEエミュレーション"
    ''' <summary>
    ''' Major version of the installed browser engine, set by WebBrowser_GetModeIE, which falls back
    ''' to 8 when the registry text is not numeric. While it is still 0,
    ''' SetDocumentModeForWebBrowserComponent uses its Case Else branches and derives everything
    ''' from MaxBM and MaxDM alone.
    ''' </summary>
    Public ModeIE As Integer
    'ブラウザ制御の有効・無効
    Public ModeIE_BrowserEmulation As Integer
    'ドキュメント互換性の有効・無効
    Public ModeIE_DocumentCompatibleMode As Integer
    'MaxConnectionを上書き
    Public ModeIE_MaxConnections As Integer
#End Region

#Region "AutoComplete"
    'オートコンプリートリスト
    Private AutoInputSiteUrl As String()
    ''' <summary>
    ''' The three lists run in parallel: index i in each belongs to one auto-complete entry.
    ''' AutoComplete_Load always appends to all three together, which keeps their lengths equal.
    ''' They are never cleared, so loading a file twice stores every entry twice.
    ''' </summary>
    Private AutoInputElementName As String()
    Private AutoInputText As String()
#End Region

    ''' <summary>
    ''' ブラウザでURLを開く
    ''' </summary>
    ''' <param name="Obj">WebBrowser制御名(抽象化)，ただしobj.Browserを指定する</param>
    ''' <param name="Url">URL</param>
    Public Sub PageNavigate(ByVal Obj As Windows.Forms.WebBrowser, ByVal Url As String)
        ' An empty URL is ignored. Navigate returns before the page has loaded, so the control is
        ' visible again as soon as the request has been issued, not once loading ends.
        If Url <> "" Then
            Obj.Visible = False
            Obj.Navigate(Url)
            Obj.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' ブラウザでPost Submitする
    ''' </summary>
    ''' <param name="Obj">WebBrowserコントロール(抽象化)</param>
    ''' <param name="Url">URL</param>
    ''' <param name="Pst">PostData</param>
    ''' <param name="Hed">Referrer,Cooockieなど"Name:Value"</param>
    Public Sub Post(ByVal Obj As WebBrowser, ByVal Url As String, ByVal Pst As String, ByVal Hed As String)
        ' Navigate takes the extra headers as one string, and the CrLf ends the last "Name:Value"
        ' line. Several headers can be passed by separating them with CrLf.
        Hed += ControlChars.CrLf
        Dim PostData As Byte() = New Byte(Len(Pst) - 1) {}
        ' The body is encoded with code page 932. Because the array is taken from GetBytes, its
        ' length is the encoded byte count, and multibyte characters make it longer than Len(Pst).
        PostData = Encoding.GetEncoding(932).GetBytes(Pst)
        ' The empty target frame name sends the post to the control itself rather than a named
        ' frame.
        Obj.Navigate(Url, "", PostData, Hed)
    End Sub

    ''' <summary>
    ''' WebBrowser制御の初期設定
    ''' </summary>
    ''' <param name="Obj">WebBrowser制御名</param>
    ''' <param name="FlgSilent">ScriptErrorどうする？</param>
    Public Sub WebBrowser_InitDefault(ByVal Obj As WebBrowser, ByVal FlgSilent As Boolean)
        ' True hides the script error dialogs for pages loaded later in this control.
        Obj.ScriptErrorsSuppressed = FlgSilent
    End Sub

    ''' <summary>
    ''' Htmlのリンクを列記する
    ''' </summary>
    ''' <param name="Html">Html</param>
    ''' <param name="WildCard">ワイルドカード</param>
    ''' <param name="Base">ベースURL</param>
    ''' <param name="FlgLnk">リンク抽出フラグ</param>
    ''' <returns>リンク先URL</returns>
    Public Function WebBrowser_GetLinks(ByVal Html As String, Optional ByVal WildCard As String = "*.*", Optional ByVal [Base] As String = "", Optional ByVal FlgLnk As EnumWebLinkAbstract = 0) As String()
        ' Works in two phases. First it scans the raw HTML for anchor tags and collects their href
        ' text in s. Then each entry is rewritten according to the FlgLnk bits, tested against
        ' WildCard with Like, and kept in Vec, which can finally be sorted. When no anchor is
        ' found, or no link passes the filters, the function returns Nothing rather than an empty
        ' array.
        Dim Vec As String() = Nothing
        Dim s As String() = Nothing
        Dim u As String() = Nothing
        Dim Ret As String() = Nothing
        Dim v As Integer() = Nothing
        Dim [Do] As Boolean
        Dim i, j, K, Idx As Integer
        Dim Htm, Hrf, Lnk As String
        Dim Str As String = ""
        ' Holds the next positions of "<a " and "<A ". Only these two spellings are searched, so a
        ' tag written with a line break after the letter is not found.
        Dim CaseTagsA As Integer() = New Integer(1) {}

        Htm = Html
        Lnk = [Base]
        i = 1
        ' The loop ends when neither spelling is left after i, or when HtmlTagGet returns an empty
        ' string.
        Do While (i < Len(Htm))
            [Do] = True
            CaseTagsA(0) = InStr(i, Htm, "<a ", CompareMethod.Binary)
            CaseTagsA(1) = InStr(i, Htm, "<A ", CompareMethod.Binary)
            If (CaseTagsA(0) = 0) AndAlso (CaseTagsA(1) = 0) Then
                [Do] = False
            Else
                ' Takes the earlier of the two positions and treats 0 as not found. Positions {0,
                ' 40} pick the uppercase tag at 40; {12, 40} pick the lowercase tag at 12.
                If CaseTagsA(1) = 0 OrElse (CaseTagsA(0) <> 0) AndAlso (CaseTagsA(0) < CaseTagsA(1)) Then
                    i = CaseTagsA(0)
                    ' Str is assigned only through this call, and i is never moved past the tag
                    ' anywhere else in the loop, so both the tag text and the loop's progress
                    ' depend on what HtmlTagGet does with these arguments.
                    Hrf = MyWeb.HtmlTagGet(Htm, i, "a", Str)
                Else
                    i = CaseTagsA(1)
                    Hrf = MyWeb.HtmlTagGet(Htm, i, "A", Str)
                End If
                If Hrf = "" Then
                    [Do] = False
                Else
                    ' When InString reports a match, the link is the text between the first
                    ' lowercase href=" and the next quote. Otherwise the whole of Str is kept as
                    ' the link.
                    Idx = InString(1, Str, "href=" & ControlChars.Quote & ", HREF = " & ControlChars.Quote, 0, -1)
                    If Idx <> 0 Then
                        j = 1
                        Hrf = MyStr.MidToken(j, Str, "href=" & ControlChars.Quote, ControlChars.Quote)
                        If Hrf <> "" Then
                            MyArr.AddStr(s, Hrf)
                        End If
                    ElseIf Str <> "" Then
                        MyArr.AddStr(s, Str)
                    End If
                End If
            End If
            If Not [Do] Then
                Exit Do
            End If
        Loop
        ' No anchor was collected, so Ret is still Nothing.
        If IsNothing(s) Then
            Return Ret
        End If
        K = UBound(s)
        For i = 0 To K
            ' Decodes &amp; first, so that query strings are joined, de-duplicated and matched
            ' with a plain ampersand.
            Hrf = Replace(s(i), "&amp;", "&")
            If Left(Hrf, 3) = "www" Then
                Hrf = If(Left([Base], 5) = "http:", "http://" & Hrf, "https://" & Hrf)
            End If

            '絶対パスに変更
            If ((FlgLnk And EnumWebLinkAbstract.FULLPATH) = EnumWebLinkAbstract.FULLPATH) Then
                If InStr(1, Hrf, "//", CompareMethod.Binary) = 0 Then
                    If InStr(1, Hrf, "../", CompareMethod.Binary) = 0 Then
                        Hrf = Lnk & Hrf
                    Else
                        ' Each leading "../" removes one directory level from Base through
                        ' UrlParent. One more level is removed at the join to drop the
                        ' file part.
                        Dim dirLink As String = Lnk
                        Do While Left(Hrf, 3) = "../"
                            dirLink = UrlParent(dirLink)
                            Hrf = Right(Hrf, Len(Hrf) - 3)
                        Loop
                        Hrf = UrlParent(dirLink) & "/" &
                      If(Left(Hrf, 1) <> "/", Hrf, Right(Hrf, Len(Hrf) - 1))
                    End If
                End If
            End If

            'ブックマーク削除
            If ((FlgLnk And EnumWebLinkAbstract.WITHOUT_BOOKMARK) = EnumWebLinkAbstract.WITHOUT_BOOKMARK) Then
                ' Cuts at the first "#", so "p.html#top" becomes "p.html" and a bare "#top"
                ' becomes an empty string.
                Idx = InStr(1, Hrf, "#", CompareMethod.Binary)
                If Idx <> 0 Then Hrf = Left(Hrf, Idx - 1)
            End If

            '重複削除
            If ((FlgLnk And EnumWebLinkAbstract.ONLY_UNIQUE) = EnumWebLinkAbstract.ONLY_UNIQUE) Then
                ' Duplicates are checked only against links already accepted into Vec, after the
                ' path and bookmark rewriting. With both flags set, "a.html#x" and "a.html#y"
                ' collapse into one entry. Each check scans Vec linearly.
                If Not IsNothing(Vec) Then
                    For j = 0 To UBound(Vec)
                        If Hrf = Vec(j) Then GoTo Continue_For
                    Next j
                End If
            End If

            '抽出
            If Hrf Like WildCard Then
                MyArr.AddStr(Vec, Hrf)
            End If
Continue_For:
        Next i
        If IsNothing(Vec) Then Return Ret

        Ret = Vec

        '並び変え(テキストの並び)
        If ((FlgLnk And EnumWebLinkAbstract.SORT_NAME) = EnumWebLinkAbstract.SORT_NAME) Then
            ' When SORT_FILETYPE is also set, the block below rebuilds Ret from the unsorted Vec,
            ' so the extension order replaces this name order.
            Ret = MySrt.Sort_String(Vec, If((FlgLnk.HasFlag(EnumWebLinkAbstract.SORT_DOWN)),
                                            Windows.Forms.SortOrder.Descending, Windows.Forms.SortOrder.Ascending))
        End If

        '並び変え(形式)
        If ((FlgLnk And EnumWebLinkAbstract.SORT_FILETYPE) = EnumWebLinkAbstract.SORT_FILETYPE) Then
            ' Path.GetExtension includes the dot and gives an empty string when there is none, so
            ' links without an extension are ordered together.
            ReDim u(UBound(Vec))
            For j = 0 To UBound(Vec)
                u(j) = System.IO.Path.GetExtension(Vec(j))
            Next j
            ' v(j) is used as the target position of Vec(j), so it must be a permutation of
            ' 0..UBound(Vec). For extensions {".png", ".css"} sorted ascending, v = {1, 0} gives
            ' Ret = {Vec(1), Vec(0)}.
            v = MySrt.Get_SortString(u, If((FlgLnk.HasFlag(EnumWebLinkAbstract.SORT_DOWN)),
                                           Windows.Forms.SortOrder.Descending, Windows.Forms.SortOrder.Ascending))
            ReDim Ret(UBound(Vec))
            For j = 0 To UBound(Vec)
                Ret(v(j)) = Vec(j)
            Next j
        End If

        Return Ret
    End Function

    Private Function UrlParent(ByVal Url As String) As String
        Dim p As Integer = InStrRev(Url, "/")
        If p <= 0 Then Return ""
        Return Left(Url, p - 1)
    End Function

    ' <summary>
    ' 目的の要素のindex取得
    ' </summary>
    ' <param name="Obj">WebBrowser制御名</param>
    Public Function WebBrowser_GetItem(ByVal Obj As WebBrowser, Optional ByVal SerTag As String = "",
            Optional ByVal SerDef As String = "", Optional ByVal SerTyp As String = "") As Long
        ' Returns the index in Document.All of the first element whose TagName matches SerTag as a
        ' Like pattern. An empty SerTag returns 0 whenever the document has any element, and -1
        ' means no match. Outside debug mode, an error jumps to L0 and the value set so far is
        ' returned.
        If Not IsDbg Then On Error GoTo L0
        With Obj.Document
            WebBrowser_GetItem = -1
            For i = 0 To .All.Count - 1
                If SerTag = "" OrElse (.All.Item(i).TagName Like SerTag) Then
                    WebBrowser_GetItem = i
                    Exit For
                End If
            Next
        End With
L0:
    End Function

    ''' <summary>
    ''' IEバージョンが7～11の時の各々の値を設定する
    ''' </summary>
    Public Sub WebBrowser_GetModeIE()
        ' Parses the token GeToken returns for index 0 of the version text into ModeIE, falling
        ' back to 8 when that token is not numeric. It then picks the matching user-agent
        ' template, where any version outside 6 to 11 gets the version 8 form.
        Dim flg As Integer
        Dim Ver As String = WebBrowser_GetVersionIE()
        Ver = GeToken(Ver, ".", 0)
        If Not IsNumeric(Ver) Then Ver = "8"
        ModeIE = CInt(Ver)
        Select Case ModeIE
            Case 6
                UserAgent = "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT ###)"
            Case 7
                UserAgent = "Mozilla/4.0 (compatible; MSIE 7.0; Windows NT ###)"
            Case 8
                UserAgent = "Mozilla/4.0 (compatible; MSIE 8.0; Windows NT ###)"
            Case 9
                UserAgent = "Mozilla/5.0 (compatible; MSIE 9.0; Windows NT ###; Trident/5.0)"
            Case 10
                UserAgent = "Mozilla/5.0 (compatible; MSIE 10.0; Windows NT ###; Trident/6.0)"
            Case 11
                UserAgent = "Mozilla/5.0 (Windows NT ###; WOW64; Trident/7.0; rv:11.0) like Gecko"
            Case Else
                UserAgent = "Mozilla/4.0 (compatible; MSIE 8.0; Windows NT ###)"
        End Select
        Dim lngMajor As Integer
        Dim lngMinor As Integer
        Dim lngBuild As Integer = 0
        Dim strCSDVer_NU As String = ""
        Windows_GetVersion(lngMajor, lngMinor, lngBuild, strCSDVer_NU)
        ' Puts the Windows version into the "###" slot; a major version of 6 and minor of 1 yield
        ' "Windows NT 6.1".
        UserAgent = Replace(UserAgent, "###", lngMajor & "." & lngMinor)
        For flg = 0 To 1
            If flg = 0 Then Registry_GetKeyList(HKEY_LOCAL_MACHINE, "SOFTWARE\Microsoft\Windows\CurrentVersion\Internet Settings\User Agent\Post Platform")
            If flg = 1 Then Registry_GetKeyList(HKEY_LOCAL_MACHINE, "SOFTWARE\Microsoft\Windows\CurrentVersion\Internet Settings\5.0\User Agent\Post Platform")
        Next
    End Sub

    ''' <summary>
    ''' IEのバージョンを取得する
    ''' </summary>
    ''' <returns>バージョン</returns>
    Public Function WebBrowser_GetVersionIE() As String
        Const Key_1 As String = "Software\Microsoft\Internet Explorer"
        ' svcVersion is read first, and Version only when svcVersion comes back empty.
        WebBrowser_GetVersionIE = RegistryGet_SZ(HKEY_LOCAL_MACHINE, Key_1, "svcVersion", False)
        If WebBrowser_GetVersionIE = "" Then WebBrowser_GetVersionIE = RegistryGet_SZ(HKEY_LOCAL_MACHINE, Key_1, "Version", False)
    End Function

    ''' <summary>
    ''' WebBrowserコントロールの最大動作IE設定をデフォルトから変更する
    ''' </summary>
    ''' <param name="FlgWrt">True=書き込み,False=読み込み</param>
    ''' <param name="MaxBM">BrowserModeのMax設定</param>
    ''' <param name="MaxDM">DocumentModeのMax設定</param>
    ''' <param name="ExeNam">実行ファイル名</param>
    Public Sub SetDocumentModeForWebBrowserComponent(ByVal FlgWrt As Boolean,
            ByVal MaxBM As Integer, ByVal MaxDM As Integer, Optional ByRef ExeNam As String = "")

        ' Reads, and writes when FlgWrt is True, two DWORD values named after the executable file.
        ' The first sits under FEATURE_BROWSER_EMULATION in thousands and the second under
        ' FEATURE_DOCUMENT_COMPATIBLE_MODE in ten-thousands. Each value written is the smaller of
        ' the level implied by ModeIE and the level asked for by MaxBM or MaxDM.
        ' ModeIE_BrowserEmulation and ModeIE_DocumentCompatibleMode always hold the value read,
        ' replaced by the new one only when the write succeeds.
        Dim NewMax As Integer
        Dim Key_1 As String

        ' ExeNam is ByRef, so a caller that passes an empty variable receives the file name taken
        ' from Application.ExecutablePath.
        If ExeNam = "" Then ExeNam = MyFil.Name(Application.ExecutablePath)

        'Emulation:
        Key_1 = "Software\Microsoft\Internet Explorer\Main\FeatureControl\FEATURE_BROWSER_EMULATION"
        Registry_MakeSubKey(HKEY_CURRENT_USER, Key_1)
        ModeIE_BrowserEmulation = RegistryGet_DWORD(HKEY_CURRENT_USER, Key_1, ExeNam, False)

        Select Case ModeIE
            Case 7
                NewMax = &H1B58&
            Case 8
                NewMax = &H1F40&
            Case 9
                NewMax = &H2328&
            Case 10
                NewMax = &H2710&
            Case 11
                NewMax = &H2AF8&
            Case Else
                NewMax = 1000 * MaxBM
        End Select
        ' Caps the value at the requested level. With ModeIE 11 and MaxBM 9, &H2AF8 is 11000 and
        ' MaxBM*1000 is 9000, so 9000 is written. With ModeIE 8 and MaxBM 11, &H1F40 (8000) wins.
        ' In Case Else both sides are MaxBM*1000.
        NewMax = Math.Min(MaxBM * 1000, NewMax)

        '書き込み
        If FlgWrt Then
            If RegistrySet_DWORD(HKEY_CURRENT_USER, Key_1, ExeNam, NewMax, False) Then
                ModeIE_BrowserEmulation = NewMax
            End If
        End If


        'ドキュメント互換モード無効
        Key_1 = "Software\Microsoft\Internet Explorer\Main\FeatureControl\FEATURE_DOCUMENT_COMPATIBLE_MODE"
        Registry_MakeSubKey(HKEY_CURRENT_USER, Key_1)
        ModeIE_DocumentCompatibleMode = RegistryGet_DWORD(HKEY_CURRENT_USER, Key_1, ExeNam, False)
        Select Case ModeIE
            Case 7
                NewMax = &H11170
            Case 8
                NewMax = &H13880
            Case 9
                NewMax = &H15F90
            Case 10
                NewMax = &H186A0
            Case 11
                NewMax = &H1ADB0
            Case Else
                NewMax = 10000 * MaxDM
        End Select
        ' Same cap on the ten-thousands scale. With ModeIE 9, &H15F90 is 90000, so a MaxDM of 11
        ' still yields 90000. Because the product is an Integer, a MaxDM above 214748 overflows.
        NewMax = Math.Min(MaxDM * 10000, NewMax)
        ''書き込み
        If FlgWrt Then
            If RegistrySet_DWORD(HKEY_CURRENT_USER, Key_1, ExeNam, NewMax, False) Then
                ModeIE_DocumentCompatibleMode = NewMax
            End If
        End If
    End Sub

    ''' <summary>
    ''' WebBrowserコントロールのMaxConnectionを書き替える
    ''' </summary>
    ''' <param name="FlgWrt">True=書き込み,False=読み込み</param>
    ''' <param name="NewMax">MaxConnection</param>
    ''' <param name="ExeNam">実行ファイル名</param>
    Public Sub SetMaxConnectionsForWebBrowserComponent(ByVal FlgWrt As Boolean, ByVal NewMax As Integer, Optional ByRef ExeNam As String = "")
        ' The same NewMax goes to both connection keys when FlgWrt is True. ModeIE_MaxConnections
        ' reflects only the first key, and the result of the second write is not checked.
        Dim Key_1 As String
        If ExeNam = "" Then ExeNam = MyFil.Name(Application.ExecutablePath)
        Key_1 = "Software\Microsoft\Internet Explorer\Main\FeatureControl\FEATURE_MAXCONNECTIONSPERSERVER"
        Registry_MakeSubKey(HKEY_CURRENT_USER, Key_1)
        ModeIE_MaxConnections = RegistryGet_DWORD(HKEY_CURRENT_USER, Key_1, ExeNam, False)
        If FlgWrt Then
            If RegistrySet_DWORD(HKEY_CURRENT_USER, Key_1, ExeNam, NewMax, False) Then
                ModeIE_MaxConnections = NewMax
            End If
        End If

        Key_1 = "Software\Microsoft\Internet Explorer\Main\FeatureControl\FEATURE_MAXCONNECTIONSPER1_0SERVER"
        Registry_MakeSubKey(HKEY_CURRENT_USER, Key_1)
        If FlgWrt Then
            RegistrySet_DWORD(HKEY_CURRENT_USER, Key_1, ExeNam, NewMax, False)
        End If
    End Sub

    ''' <summary>
    ''' WebBrowserコントロール待機
    ''' </summary>
    ''' <param name="ObjIE">WebBrowserコントロール</param>
    ''' <returns>Body.InnerHtml</returns>
    Public Function WebBrowser_Wait(ByVal ObjIE As WebBrowser) As String
        ' Has no time limit: it keeps pumping messages until the control is idle, ReadyState is
        ' Complete and a Document exists. It must run on the control's UI thread, and DoEvents
        ' lets navigation events and other UI input run during the wait. WebBrowser_WaitTime is
        ' the bounded form.
        Dim Doc As HtmlDocument = Nothing
        Do While (ObjIE.IsBusy)
            Application.DoEvents()
        Loop
        Do While (ObjIE.ReadyState <> WebBrowserReadyState.Complete)
            Application.DoEvents()
            ' The 1 ms sleep stops this loop from spinning a CPU core while the page finishes
            ' loading.
            System.Threading.Thread.Sleep(1)
        Loop
        Do
            Doc = ObjIE.Document
            If (Doc IsNot Nothing) Then Exit Do
            Application.DoEvents()
        Loop
        ' A document without a Body returns an empty string, never Nothing.
        If Doc.Body Is Nothing Then Return ""
        Return Doc.Body.InnerHtml
    End Function

    ''' <summary>
    ''' WebBrowserコントロール待機
    ''' </summary>
    ''' <param name="ObjIE">WebBrowserコントロール(抽象化)</param>
    ''' <param name="TimeOutLimit">制限時間(ミリ秒)</param>
    Public Function WebBrowser_WaitTime(ByVal ObjIE As WebBrowser, Optional ByVal TimeOutLimit As Integer = 1000) As String
        ' All three phases share one deadline counted from Start. Once the time is used up in one
        ' phase, the later phases exit on their first check. If a page stays busy for 1500 ms with
        ' the default 1000 ms limit, the first loop exits after about 1000 ms and the body check
        ' then decides the result.
        Application.DoEvents()
        Dim Doc As HtmlDocument
        Dim Start As Integer = Environment.TickCount
        Do While ObjIE.IsBusy
            If Start + TimeOutLimit <= Environment.TickCount Then Exit Do
            WaitTime(100, True, True)
            Application.DoEvents()
        Loop
        Do While (ObjIE.ReadyState <> WebBrowserReadyState.Complete)
            If Start + TimeOutLimit <= Environment.TickCount Then Exit Do
            WaitTime(100, True, True)
            Application.DoEvents()
        Loop
        Do
            ' The ?. operator yields Nothing when Document itself is Nothing, so this test cannot
            ' throw before the document exists.
            If ObjIE.Document?.Body IsNot Nothing Then Exit Do
            If Start + TimeOutLimit <= Environment.TickCount Then Exit Do
            WaitTime(100, True, True)
            Application.DoEvents()
        Loop
        ' On timeout without a body, the message is printed and the function returns Nothing, not
        ' an empty string.
        If ObjIE.Document?.Body Is Nothing Then
            PrintC("x Html Acquisition failure", True)
            Exit Function
        End If
        Doc = ObjIE.Document
        ' If reading InnerHtml throws, execution resumes past the Return and the function ends
        ' with Nothing.
        On Error Resume Next
        Return Doc.Body.InnerHtml
        On Error GoTo 0
    End Function


    ''' <summary>
    ''' Ajax終了まで待機
    ''' </summary>
    ''' <param name="ObjIE">WebBrowserコントロール(抽象化)</param>
    ''' <param name="Bef">元のURLｏｆObjIE.URL.ToString.ToString</param>
    ''' <param name="TimeOutLimit">制限時間(ミリ秒)</param>
    Public Sub WebBrowser_WaitShift(ByRef ObjIE As WebBrowser, ByVal Bef As String, Optional ByVal TimeOutLimit As Long = 15000)
        ' Polls every 100 ms until the URL text differs from Bef or TimeOutLimit ms have passed.
        ' The caller cannot tell which happened. A Nothing Url compares as an empty string, so it
        ' counts as a change unless Bef is empty. The loop checks at least once, even with a limit
        ' of 0.
        Dim Start As Integer = Environment.TickCount
        Do
            If ObjIE.Url?.ToString <> Bef Then Exit Do
            WaitTime(100, True, False)
        Loop While Start + TimeOutLimit > Environment.TickCount
    End Sub

    ''' <summary>
    ''' WebBrowser_waitURL
    ''' </summary>
    ''' <param name="ObjIE">WebBrowserコントロール(抽象化)</param>
    ''' <param name="Url">待機Url</param>
    ''' <param name="TimeOutLimit">制限時間(ミリ秒)</param>
    Public Sub WebBrowser_WaitURL(ByRef ObjIE As WebBrowser, ByVal Url As String, Optional ByVal TimeOutLimit As Long = 15000)
        Dim Start As Integer = Environment.TickCount
        Do
            If ObjIE.Url IsNot Nothing AndAlso ObjIE.Url.ToString Like Url Then Exit Do
            WaitTime(100, True, True)
        Loop While Start + TimeOutLimit > Environment.TickCount
    End Sub

    ''' <summary>
    ''' Html中に指定文字列があるまで待機
    ''' </summary>
    ''' <param name="ObjIE">WebBrowserコントロール(抽象化)</param>
    ''' <param name="TimeOutLimit">制限時間(ミリ秒)</param>
    Public Sub WebBrowser_WaitWord(ByRef ObjIE As Object, ByVal Wrd As String, Optional ByVal TimeOutLimit As Integer = 15000)
        ' ObjIE is Object, so Document is resolved late-bound at run time. Wrd is matched as an
        ' exact, case-sensitive substring of the serialized InnerHtml, where text such as "&"
        ' appears as "&amp;".
        Dim Doc As HtmlDocument
        Dim Start As Integer = Environment.TickCount
        Dim s As String
        Do
            Doc = ObjIE.Document
            If Not Doc Is Nothing Then
                If Not Doc.Body Is Nothing Then
                    s = Doc.Body.InnerHtml
                    If InStr(1, s, Wrd, CompareMethod.Binary) <> 0 Then Exit Do
                End If
            End If
            WaitTime(100, True, True)
        Loop While Start + TimeOutLimit > Environment.TickCount
    End Sub

    ''' <summary>
    ''' WebBrowserコントロール旧型からHtml取得
    ''' </summary>
    ''' <param name="ObjIE">WebBrowserコントロール旧型</param>
    ''' <returns>Html</returns>
    Public Function GetSource(ByRef ObjIE As ExWebBrowser) As String
        ' Reads the whole DocumentStream into a buffer of its length and decodes it with the
        ' encoding the document reports. The result is the source as received, not the current
        ' DOM.
        Dim Buff As Byte() = New Byte(CInt(ObjIE.DocumentStream.Length) - 1) {}
        ObjIE.DocumentStream.Read(Buff, 0, CInt(ObjIE.DocumentStream.Length))
        GetSource = System.Text.Encoding.GetEncoding(ObjIE.Document.Encoding).
                GetString(Buff)
    End Function

#Region "オートコンプリート"
    ''' <summary>
    ''' Htmlフォーム自動入力ファイル読み込み
    ''' </summary>
    ''' <param name="FileName">ファイル名</param>
    Public Sub AutoComplete_Load(ByVal FileName As String)
        ' The file format works line by line. Lines beginning with "//" are skipped. A line
        ' beginning with a double quote sets the URL pattern for the lines that follow. Any other
        ' line is "Name:Text", and only the first two colon parts are kept, so "a:b:c" stores name
        ' "a" and text "b", while a line without a colon is skipped. Entries that come before any
        ' quoted line get an empty URL pattern. A missing file loads nothing.
        Dim Url As String = ""
        Dim s As String
        Dim Wk As String()
        If System.IO.File.Exists(FileName) Then
            Dim objReader As New System.IO.StreamReader(FileName)
            Try
            Do
                s = objReader.ReadLine
                If IsNothing(s) Then Exit Do
                If s Like "//*" Then Continue Do
                If Left(s, 1) = ControlChars.Quote Then
                    Url = StrExcludeDblQuart(s)
                Else
                    Wk = Split(s, ":")
                    If UBound(Wk) < 1 Then Continue Do
                    MyArr.AddStr(AutoInputSiteUrl, Url)
                    MyArr.AddStr(AutoInputElementName, Wk(0))
                    MyArr.AddStr(AutoInputText, Wk(1))
                End If
            Loop
            Finally
                ' Closing in Finally releases the file even if a read throws.
                objReader.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' フォームに自動補完(実行)
    ''' </summary>
    ''' <param name="ObjWeb">WebBrowserコントロール(抽象化)</param>
    Public Sub AutoComplete_Input(ByVal ObjWeb As WebBrowser)
        ' Every entry whose URL pattern matches the current Url as a Like pattern is applied. A
        ' name without a comma is looked up directly in Doc.All. A name with a comma is an
        ' attribute,pattern list passed to GetElementByAttributesWait, which waits up to 15 s. The
        ' matching element gets both its Value attribute and its InnerText set.
        Dim i As Integer
        Dim Doc As HtmlDocument = ObjWeb.Document
        '引数チェック
        If IsNothing(AutoInputSiteUrl) Then Exit Sub

        '入力
        For row = 0 To 1
            For i = 0 To UBound(AutoInputSiteUrl)
                If ObjWeb.Url IsNot Nothing AndAlso ObjWeb.Url.ToString Like AutoInputSiteUrl(i) Then
                    Dim hnd As HtmlElement
                    If (Split(AutoInputElementName(i), ",").Length < 2) Then
                        hnd = Doc.All.Item(AutoInputElementName(i))
                    Else
                        hnd = GetElementByAttributesWait(Doc, AutoInputElementName(i), 15000)
                    End If
                    If hnd IsNot Nothing Then
                        hnd.SetAttribute("Value", AutoInputText(i))
                        hnd.InnerText = AutoInputText(i)
                    End If
                    hnd = Nothing
                End If
            Next
        Next
    End Sub
#End Region

    ''' <summary>
    ''' nameが見つかれば帰す(マシンパワーが小さい場合にはかなり時間がかかってしまう可能性もある)
    ''' </summary>
    ''' <param name="Idx">0から始まるインデックス</param>
    ''' <param name="Limit">制限時間ミリ秒</param>
    Public Function GetElementByNameWait(ByRef ObjDoc As HtmlDocument, ByVal Nam As String, ByVal Idx As Integer,
            Optional ByVal Limit As Integer = 15000) As HtmlElement
        ' Every *Wait finder follows the same pattern: call the plain finder, return as soon as it
        ' yields an element, otherwise sleep 100 ms, and return Nothing once more than Limit ms
        ' have passed. The default 15000 allows roughly 150 attempts.
        Dim Start As Integer = Environment.TickCount
        Dim Element As HtmlElement
        Do
            Element = GetElementByName(ObjDoc, Nam, Idx) : If Element IsNot Nothing Then Exit Do
            If Limit < Environment.TickCount - Start Then
                Return Nothing
            Else
                WaitTime(100, True, False)
            End If
        Loop
        Return Element
    End Function


    ''' <summary>
    ''' Nameからエレメントを得る
    ''' </summary>
    ''' <param name="ObjDoc">HTMLDocument</param>
    ''' <param name="Nam">name</param>
    ''' <param name="Idx">0から始まるインデックス</param>
    ''' <returns>得られないときNothing</returns>
    Public Function GetElementByName(ByRef ObjDoc As HtmlDocument, ByVal Nam As String, ByVal Idx As Integer) As HtmlElement
        ' Only an empty result is checked here; Idx must also be below the count of elements with
        ' that name.
        If ObjDoc.All.GetElementsByName(Nam).Count <= 0 Then Return Nothing
        Return ObjDoc.All.GetElementsByName(Nam).Item(Idx)
    End Function

    ''' <summary>
    ''' name=value指定で得る
    ''' </summary>
    ''' <param name="ObjDoc">HTMLDocument</param>
    ''' <param name="Nam">name</param>
    ''' <param name="Vl">value</param>
    Public Function MyWeb_GetElementByNameValue(ByRef ObjDoc As HtmlDocument, ByVal Nam As String, ByVal Vl As String) As HtmlElement
        ' Item(0) being Nothing means no element has this name, so the loop is skipped. The Value
        ' comparison is exact and case-sensitive.
        Dim Elm As HtmlElement = ObjDoc.All.GetElementsByName(Nam).Item(0)
        If Elm Is Nothing Then Return Nothing
        For i = 0 To ObjDoc.All.GetElementsByName(Nam).Count - 1
            Elm = ObjDoc.All.GetElementsByName(Nam).Item(i)
            If Elm Is Nothing Then Continue For
            If Elm.GetAttribute("Value") = Vl Then Return Elm
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' IDから得る
    ''' </summary>
    ''' <param name="ObjDoc">HTMLDocument</param>
    ''' <param name="ID">ID</param>
    ''' <returns>得られないときNothing</returns>
    Public Function GetElementByID(ByRef ObjDoc As HtmlDocument, ByVal ID As String) As HtmlElement
        ' Returns the element with this id, or Nothing when the document has none.
        If ObjDoc.GetElementById(ID) IsNot Nothing Then
            Dim h As HtmlElement = ObjDoc.GetElementById(ID)
            If h IsNot Nothing Then Return h
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' IDがみつかれば帰す(マシンパワーが小さい場合にはかなり時間がかかってしまう可能性もある)
    ''' </summary>
    ''' <param name="ObjDoc">HTMLDocument</param>
    ''' <param name="ID">ID</param>
    ''' <returns>得られないときNothing</returns>
    Public Function GetElementByIDWait(ByRef ObjDoc As HtmlDocument, ByVal ID As String,
            Optional ByVal Limit As Integer = 15000) As HtmlElement
        Dim Start As Integer = Environment.TickCount
        Dim Element As HtmlElement
        Do
            Element = GetElementByID(ObjDoc, ID) : If Element IsNot Nothing Then Exit Do
            If Limit < Environment.TickCount - Start Then
                Return Nothing
            Else
                WaitTime(100, True, False)
            End If
        Loop
        Return Element
    End Function

    ''' <summary>
    ''' name,value指定で得る
    ''' </summary>
    ''' <param name="ObjDoc">HTMLDocument</param>
    ''' <param name="Nam">name</param>
    ''' <param name="ID">value</param>
    ''' <returns>得られないときNothing</returns>
    Public Function GetElementByNameID(ByRef ObjDoc As HtmlDocument,
            ByVal Nam As String, ByVal ID As String) As HtmlElement
        ' Despite the parameter name, ID is a Like pattern matched against each same-named
        ' element's Id, and the first match in collection order is returned.
        Dim Elm As HtmlElement
        For i = 0 To ObjDoc.All.GetElementsByName(Nam).Count - 1
            Elm = ObjDoc.All.GetElementsByName(Nam).Item(i)
            If Elm.Id Like ID Then Return Elm
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' ClassNameがみつかれば帰す
    ''' </summary>
    ''' <param name="ObjDoc">HTMLDocument</param>
    ''' <param name="Cls">クラス名</param>
    ''' <param name="Limit">制限時間ミリ秒</param>
    ''' <returns>得られないときNothing</returns>
    Public Function GetElementByClassWait(ByRef ObjDoc As HtmlDocument, ByVal Cls As String,
            Optional ByVal Limit As Integer = 15000) As HtmlElement
        ' GetElementByAttributes lowercases the pattern and compares it with the lowercased class
        ' value, so this match ignores case.
        Return GetElementByAttributeWait(ObjDoc, "className", Cls, Limit)
    End Function

    ''' <summary>
    ''' ClassNameから得る
    ''' </summary>
    ''' <param name="ObjDoc">HTMLDocument</param>
    ''' <param name="Cls">クラス名</param>
    ''' <returns>得られないときNothing</returns>
    Public Function GetElementByClass(ByRef ObjDoc As HtmlDocument, ByVal Cls As String) As HtmlElement
        ' Like compares the whole class attribute, so an element with classes "btn main" needs
        ' "*btn*" or the full string. A comma inside Cls would split it into extra pairs.
        Return GetElementByAttributes(ObjDoc, "className," & Cls)
    End Function

    ''' <summary>
    ''' T & Vが みつかれば帰す(マシンパワーが小さい場合にはかなり時間がかかってしまう可能性もある)
    ''' </summary>
    ''' <param name="ObjDoc">HTMLDocument</param>
    ''' <param name="Atr">Attribute</param>
    ''' <param name="Vl">Value</param>
    ''' <param name="Limit">制限時間ミリ秒</param>
    ''' <returns>得られないときNothing</returns>
    Public Function GetElementByAttributeWait(ByRef ObjDoc As HtmlDocument, ByVal Atr As String, ByVal Vl As String,
            Optional ByVal Limit As Integer = 15000) As HtmlElement
        Dim Start As Integer = Environment.TickCount
        Dim Element As HtmlElement
        Do
            Element = GetElementByAttributes(ObjDoc, Atr & "," & Vl) : If Element IsNot Nothing Then Exit Do
            If Limit < Environment.TickCount - Start Then
                Return Nothing
            Else
                WaitTime(100, True, False)
            End If
        Loop
        Return Element
    End Function

    ''' <summary>
    ''' 属性,値を二つ指定して最初に見つかったものを返す
    ''' </summary>
    ''' <param name="ObjDoc">HTMLDocument</param>
    '''<param name="Param">他複数行へ多岐にわたり作用</param>
    '''<param name="Limit">同上</param>
    Public Function GetElementByAttributesWait(ByRef ObjDoc As HtmlDocument,
                                               ByRef Param As String,
                                        Optional ByVal Limit As Integer = 15000) As HtmlElement
        Dim Start As Integer = Environment.TickCount
        Dim Element As HtmlElement
        Do
            Element = GetElementByAttributes(ObjDoc, Param) : If Element IsNot Nothing Then Exit Do
            If Limit < Environment.TickCount - Start Then
                Return Nothing
            Else
                WaitTime(100, True, False)
            End If
        Loop
        Return Element
    End Function

    ''' <summary>
    ''' Param is a flat list "name,pattern,name,pattern…". The whole list is lowercased and split on
    ''' commas, so patterns cannot contain commas and the number of parts must be even. The first
    ''' element in document order that satisfies every pair is returned. For
    ''' "tagName,input,type,submit", an INPUT with type "Submit" matches because both sides are
    ''' lowercased.
    ''' </summary>
    Public Function GetElementByAttributes(ByRef ObjDoc As HtmlDocument, ByVal Param As String) As HtmlElement
        Dim P As String() = Split(Param.ToLower(), ",")
        For Each Elm As HtmlElement In ObjDoc.All
            Dim IsT As Boolean = True
            For i = 0 To UBound(P) Step 2
                If i = 1 Then
                    Stop
                End If
                Select Case P(i)
                    Case "tagname"
                        If Elm.TagName Is Nothing Then
                            IsT = False : Exit For
                        ElseIf Elm.TagName = "select" Then
                            Stop
                        End If
                        If Not LCase(Elm.TagName) Like P(i + 1) Then
                            IsT = False : Exit For
                        End If
                        ' Continue For moves on to the next pair and skips the generic attribute
                        ' test below. Only names in Case Else reach that test.
                        Continue For
                    Case "innertext"
                        If Elm.InnerText Is Nothing Then
                            IsT = False : Exit For
                        End If
                        If Not LCase(Elm.InnerText) Like P(i + 1) Then
                            IsT = False : Exit For
                        End If
                        Continue For
                    Case Else
                End Select
                ' The generic test lowercases the element's value through GetAttributeEx. Once IsT
                ' is False it stays False for the rest of the pairs, so the element is rejected.
                If Elm.GetAttribute(P(i)) IsNot Nothing Then
                    If Not GetAttributeEx(Elm, P(i)) Like P(i + 1) Then
                        IsT = False : Exit For
                    End If
                Else
                    IsT = False
                End If
            Next
            If IsT Then Return Elm
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' WebBrowser V11.?のキャスト対応じゃないメソッドGetAttributeExの代替
    ''' </summary>
    ''' <param name="Elm">HTMLElement</param>
    ''' <param name="Param">Attribute名</param>
    Public Function GetAttributeEx(ByVal Elm As HtmlElement, ByVal Param As String) As String
        ' Returns the attribute value lowercased. When GetAttribute returns a COM object, whose
        ' ToString is its type name, the value is instead cut from the lowercased OuterHtml
        ' between name=" and the next quote, so only a double-quoted form can be found there.
        Param = Param.ToLower
        Dim Ret As String = Elm.GetAttribute(Param).ToString.ToLower
        If Ret <> "system.__comobject" Then Return Ret
        Dim sta As Integer = 1
        Return MyStr.MidToken(sta, Elm.OuterHtml.ToLower, Param & "=" & ControlChars.Quote, ControlChars.Quote)
    End Function

    ''' <summary>
    ''' Tag & AlsがみつかればBreak(マシンパワーが小さい場合にはかなり時間がかかってしまう可能性もある)
    ''' </summary>
    ''' <param name="ObjDoc">HTMLDocument</param>
    ''' <param name="Tag">Tag</param>
    ''' <param name="Alt">Alt</param>
    ''' <returns>得られないときNothing</returns>
    Public Function GetElementByTagAltWait(ByRef ObjDoc As HtmlDocument, ByVal Tag As String, ByVal Alt As String,
            Optional ByVal Limit As Integer = 15000) As HtmlElement
        ' Retries GetElementByTagAlt every 100 ms until Limit ms have passed.
        Dim Start As Integer = Environment.TickCount
        Dim Element As HtmlElement
        Do
            Element = GetElementByTagAlt(ObjDoc, Tag, Alt) : If Element IsNot Nothing Then Exit Do
            If Limit < Environment.TickCount - Start Then
                Return Nothing
            Else
                WaitTime(100, True, False)
            End If
        Loop
        Return Element
    End Function

    ''' <summary>
    ''' Tag & Altから得る
    ''' </summary>
    ''' <param name="ObjDoc">HTMLDocument</param>
    ''' <param name="Tag">Tag</param>
    ''' <param name="Alt">Alt</param>
    ''' <returns>得られないときNothing</returns>
    Public Function GetElementByTagAlt(ByRef ObjDoc As HtmlDocument, ByVal Tag As String, ByVal Alt As String) As HtmlElement
        ' Tag and Alt are compared exactly, with no case folding and no wildcards, unlike the
        ' Like-based finders.
        For Each Elm As HtmlElement In ObjDoc.All
            If Elm.TagName = Tag AndAlso
                    Elm.GetAttribute("Alt") = Alt Then Return Elm
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Tagから得る
    ''' </summary>
    ''' <param name="ObjDoc">HTMLDocument</param>
    ''' <param name="Tag">Tag</param>
    ''' <param name="Typ">DOMの型名(大文字),HTMLINPUTELEMENT←INPUT</param>
    ''' <returns>得られないときNothing</returns>
    Public Function GetElementByTagType(ByRef ObjDoc As HtmlDocument, ByVal Tag As String, ByVal Typ As String) As HtmlElement
        ' Only the element side is converted to upper case, so Tag and Typ must already be given
        ' in upper case.
        For Each Elm As HtmlElement In ObjDoc.All
            If StrConv(Elm.TagName, vbUpperCase) = Tag AndAlso
                StrConv(TypeName(Elm.DomElement), vbUpperCase) = Typ Then Return Elm
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' InputタグからValueを条件に1個のエレメントを取得する
    ''' </summary>
    ''' <param name="ObjDoc">HTMLDocument</param>
    ''' <param name="Vle">Value:完全一致</param>
    ''' <param name="Limit">時間制限</param>
    ''' <returns>なければNothing</returns>
    Public Function GetInputElementByValWait(ByRef ObjDoc As HtmlDocument, ByVal Vle As String,
            Optional ByVal Limit As Integer = 15000) As HtmlElement
        ' GetInputElementByVal compares with Like, so wildcard characters in Vle act as patterns:
        ' "Log*" finds an input whose value is "Login".
        Dim Start As Integer = Environment.TickCount
        Dim Element As HtmlElement
        Do
            Element = GetInputElementByVal(ObjDoc, Vle) : If Element IsNot Nothing Then Exit Do
            If Limit < Environment.TickCount - Start Then
                Return Nothing
            Else
                WaitTime(100, True, False)
            End If
        Loop
        Return Element
    End Function

    ''' <summary>
    ''' InputタグからValueを条件に1個のエレメントを取得する
    ''' </summary>
    ''' <param name="ObjDoc">HTMLDocument</param>
    ''' <param name="Vle">Value:Likeマッチング</param>
    ''' <returns>なければNothing</returns>
    Public Function GetInputElementByVal(ByRef ObjDoc As HtmlDocument, ByVal Vle As String) As HtmlElement
        ' The tag test ignores case, and the Value test is a Like pattern. The first INPUT in
        ' document order that matches is returned.
        For Each Elm As HtmlElement In ObjDoc.All
            If StrConv(Elm.TagName, vbUpperCase) = "INPUT" AndAlso
                    Elm.GetAttribute("Value") Like Vle Then Return Elm
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' InputタグからTabIndexを条件に1個のエレメントを取得する
    ''' </summary>
    ''' <param name="ObjDoc">HTMLDocument</param>
    ''' <param name="Idx">Index</param>
    ''' <returns>なければNothing</returns>
    Public Function GetInputElementByTabIndex(ByRef ObjDoc As HtmlDocument, ByVal Idx As Integer) As HtmlElement
        ' Returns the first INPUT in document order whose TabIndex equals Idx exactly.
        For Each Elm As HtmlElement In ObjDoc.All
            If StrConv(Elm.TagName, vbUpperCase) = "INPUT" AndAlso
                    Elm.TabIndex = Idx Then Return Elm
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' InputタグからTitleを条件に1個のエレメントを取得する
    ''' </summary>
    ''' <param name="ObjDoc">HTMLDocument</param>
    ''' <param name="Tit">Title:Likeマッチング</param>
    ''' <param name="Limit">時間制限</param>
    ''' <returns>なければNothing</returns>
    Public Function GetInputElementByTitleWait(ByRef ObjDoc As HtmlDocument, ByVal Tit As String,
            Optional ByVal Limit As Integer = 15000) As HtmlElement
        ' Retries GetInputElementByTitle every 100 ms until Limit ms have passed.
        Dim Start As Integer = Environment.TickCount
        Dim Element As HtmlElement
        Do
            Element = GetInputElementByTitle(ObjDoc, Tit) : If Element IsNot Nothing Then Exit Do
            If Limit < Environment.TickCount - Start Then
                Return Nothing
            Else
                WaitTime(100, True, False)
            End If
        Loop
        Return Element
    End Function

    ''' <summary>
    ''' InputタグからTitleを条件に1個のエレメントを取得する
    ''' </summary>
    ''' <param name="ObjDoc">HTMLDocument</param>
    ''' <param name="Vle">Title:Likeマッチング</param>
    ''' <returns>なければNothing</returns>
    Public Function GetInputElementByTitle(ByRef ObjDoc As HtmlDocument, ByVal Vle As String) As HtmlElement
        ' Title is matched as a Like pattern; the first matching INPUT is returned.
        For Each Elm As HtmlElement In ObjDoc.All
            If StrConv(Elm.TagName, vbUpperCase) = "INPUT" AndAlso
                    Elm.GetAttribute("Title") Like Vle Then Return Elm
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Srcから得る
    ''' </summary>
    ''' <param name="ObjDoc">HTMLDocument</param>
    ''' <param name="Src">Src</param>
    ''' <returns>得られないときNothing</returns>
    Public Function GetElementByTagSrcWait(ByRef ObjDoc As HtmlDocument, ByVal Src As String,
            Optional ByVal Limit As Integer = 15000) As HtmlElement
        ' Retries GetElementByTagSrc every 100 ms until Limit ms have passed.
        Dim Start As Integer = Environment.TickCount
        Dim Element As HtmlElement
        Do
            Element = GetElementByTagSrc(ObjDoc, Src) : If Element IsNot Nothing Then Exit Do
            If Limit < Environment.TickCount - Start Then
                Return Nothing
            Else
                WaitTime(100, True, False)
            End If
        Loop
        Return Element
    End Function

    ''' <summary>
    ''' Srcから得る
    ''' </summary>
    ''' <param name="ObjDoc">HTMLDocument</param>
    ''' <param name="Src">Src:LIKE比較</param>
    ''' <returns>得られないときNothing</returns>
    Public Function GetElementByTagSrc(ByRef ObjDoc As HtmlDocument, ByVal Src As String) As HtmlElement
        ' Every element is tested, whatever its tag. Like must match the whole Src value, so
        ' "logo.png" matches only that exact value, while "*logo.png" matches any value ending
        ' with it.
        For Each Elm As HtmlElement In ObjDoc.All
            If Elm.GetAttribute("Src") Like Src Then Return Elm
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' TagとIndexから指定Element
    ''' </summary>
    ''' <param name="ObjDoc">HTMLDocument</param>
    ''' <param name="Tag">タグ</param>
    ''' <param name="Idx">0から始まるインデックス</param>
    ''' <returns>なければNothing</returns>
    Public Function GetElementByTagIndex(ByRef ObjDoc As HtmlDocument, ByVal Tag As String, ByVal Idx As Integer) As HtmlElement
        ' Counts only exact TagName matches in document order, so Idx 2 returns the third match. A
        ' negative or too-large Idx returns Nothing.
        Dim Cnt As Integer = 0
        For Each Elm As HtmlElement In ObjDoc.All
            If Elm.TagName = Tag Then
                If Cnt = Idx Then Return Elm
                Cnt += 1
            End If
        Next
        Return Nothing
    End Function

#Region "cookie関連操作_Control Free"
    ''' <summary>
    ''' 格納されているCookieを取得する
    ''' </summary>
    ''' <param name="Url">Url</param>
    ''' <param name="Nam">CookieKey名,Nothing全件</param>
    ''' <returns>Name\tValue<</returns>
    Public Function GetCookie(ByVal Url As String, ByVal Nam As String) As String()
        ' The first call uses a 4096 buffer. When it fails and Size reports a larger need, the
        ' buffer is regrown and the call repeated.
        Dim Buffer As New StringBuilder(4096)
        Dim Size As Integer = 4095
        Dim Found As Boolean = API.InternetGetCookie(Url, Nam, Buffer, Size)
        If Not Found AndAlso Size > 4095 Then
            Buffer = New StringBuilder(Size + 1)
            Found = API.InternetGetCookie(Url, Nam, Buffer, Size)
        End If
        ' Failure returns an empty array rather than Nothing, so UBound is -1 and loops over the
        ' result run zero times.
        If Not Found Then Return New String() {}
        ' "a=1; b=c=d" becomes {"a" & vbTab & "1", "b" & vbTab & "c=d"}, because only the first
        ' "=" of each pair is replaced.
        Dim Buff = Split(Buffer.ToString, "; ")
        For i = 0 To UBound(Buff)
            Buff(i) = Replace(Buff(i), "=", vbTab, 1, 1)
        Next
        Return Buff
    End Function

    ''' <summary>
    ''' Cookieの格納
    ''' </summary>
    ''' <param name="Url">Url</param>
    ''' <param name="Nam">CookieKey名</param>
    ''' <param name="Val">Value</param>
    ''' <param name="Exp">有効期限(Null=指定なし)</param>
    ''' <returns>True/False</returns>
    Public Function SetCookie(ByVal Url As String, ByVal Nam As String, ByVal Val As String, Optional Exp As Date? = Nothing) As Boolean
        Dim WkVal As String = Val
        ' The date is written as given and labelled GMT, so Exp should already be in UTC. The day
        ' and month names come from the invariant culture.
        If Exp IsNot Nothing Then WkVal &= "; expires = " & Exp.Value.ToString("ddd, dd-MMM-yyyy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & " GMT"
        ' Without Exp no expires part is added, so the cookie is stored as a session cookie. The
        ' result is the wrapper's success flag.
        Return API.InternetSetCookie(Url, Nam, WkVal)
    End Function

    ''' <summary>
    ''' 全てのCookieを削除する
    ''' </summary>
    ''' <param name="Url">Url</param>
    Public Sub ClearCookie(ByVal Url As String)
        ' Deletes, one by one, only the cookies that GetCookie returns for this URL.
        Dim Ary = GetCookie(Url, Nothing)
        For i = 0 To UBound(Ary)
            Dim KeyValue = Split(Ary(i), vbTab)
            RemoveCookie(Url, KeyValue(0))
        Next
    End Sub

    ''' <summary>
    ''' 該当するCookieを消す
    ''' </summary>
    ''' <param name="Url">Url</param>
    ''' <param name="Nam">CookieKey名</param>
    ''' <returns>True=消せたfalse=消せなかった</returns>
    Public Function RemoveCookie(ByVal Url As String, ByVal Nam As String) As Boolean
        ' Overwrites the value with an expires date in the past, which makes the cookie store drop
        ' it.
        Const sdtNoCookie As String = " ; expires = Sat, 23-Sep-0000 06:00:00 GMT"
        Return API.InternetSetCookie(Url, Nam, sdtNoCookie)
    End Function
#End Region

    ''' <summary>
    ''' Bit flags for WebBrowser_GetLinks that can be combined with Or; FULLPATH Or WITHOUT_BOOKMARK
    ''' Or ONLY_UNIQUE is 1 + 16 + 32 = 49. SORT_DOWN matters only together with a sort flag. With
    ''' 0, links still get the &amp;amp; decoding, the www scheme and the wildcard filter.
    ''' </summary>
    Public Enum EnumWebLinkAbstract As Integer
        FULLPATH = 1
        SORT_NAME = 2
        SORT_FILETYPE = 4
        SORT_DOWN = 8
        WITHOUT_BOOKMARK = 16
        ONLY_UNIQUE = 32
    End Enum

End Module
