''' <summary>
''' Gathers host-level helpers: blocking a second running instance, reading the Windows and .NET
''' Framework versions, starting processes, and finding browser folders and executable names.
''' Registry reads and writes go through MyReg, and the editor and browser launchers all go through
''' LaunchApplication_by_File. Windows_GetVersion sets the shared Windows10_WidthDiff field as a
''' side effect, so that field reads 0 until a version query has run. GetAppFolder and GetAppExeName
''' accept the same short or long keys. Browser_OpenByExternal treats the "microsoft-edge:" value
''' that GetAppFolder can return as a protocol prefix rather than a folder.
''' </summary>
Module MySys
    ''' <summary>
    ''' Holds 0 until Windows_GetVersion sees version 10 or higher, which sets it to -14; nothing in
    ''' this module sets it back.
    ''' </summary>
    Public Windows10_WidthDiff As Integer = 0 '差分計算

    ''' <summary>
    ''' 複数起動禁止
    ''' </summary>
    ''' <param name="FlgErr"></param>
    Public Sub ForbiddenMultiStartUp(Optional FlgErr As Boolean = True)
        Dim PrcArray As Array
        ' The list includes the current process, so one other instance with the same process name
        ' makes the length 2.
        PrcArray = Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName)
        If PrcArray.Length > 1 Then
            If FlgErr Then
                MsgBox("本アプリケーションは、既に起動しています。", MsgBoxStyle.Exclamation)
            End If
            End
        End If
    End Sub

    Public Function Windows_GetVersion(Optional ByRef Major As Integer = 0, Optional ByRef Minor As Integer = 0, Optional ByRef Build As Integer = 0, Optional ByRef Architecture As String = "") As String
        Dim OSStr As String = ""
        Dim FlgChk As Boolean = False

        Const REG_WIN_VER_KEY As String = "SOFTWARE\Microsoft\Windows NT\CurrentVersion"
        ' The registry values are preferred because Environment.OSVersion can report an older
        ' version to applications that are not manifested for newer Windows. FlgChk is passed
        ' ByRef to all three reads and is not examined afterwards.
        Dim RegCMajN As Integer = MyReg.RegistryGet_DWORD(MyReg.MYREGHK.MYHKEY_LOCAL_MACHINE, REG_WIN_VER_KEY, "CurrentMajorVersionNumber", FlgChk)
        Dim RegCMinN As Integer = MyReg.RegistryGet_DWORD(MyReg.MYREGHK.MYHKEY_LOCAL_MACHINE, REG_WIN_VER_KEY, "CurrentMinorVersionNumber", FlgChk)
        Dim RegCBuild As String = MyReg.RegistryGet_SZ(MyReg.MYREGHK.MYHKEY_LOCAL_MACHINE, REG_WIN_VER_KEY, "CurrentBuild", FlgChk)

        ' Comparing an Integer with Nothing compares it with 0, so a missing or zero major number
        ' falls back to Environment.OSVersion for both major and minor.
        If RegCMajN <> Nothing Then
            Major = RegCMajN
            Minor = RegCMinN
        Else
            Major = Environment.OSVersion.Version.Major
            Minor = Environment.OSVersion.Version.Minor
        End If
        ' A non-numeric or empty CurrentBuild string falls back to the build from
        ' Environment.OSVersion.
        If IsNumeric(RegCBuild) = True Then
            Build = CInt(RegCBuild)
        Else
            Build = Environment.OSVersion.Version.Build
        End If
        If Environment.Is64BitOperatingSystem = True Then
            Architecture = "x64"
        Else
            Architecture = "x86"
        End If

        ' Major and minor are joined into one number for matching, so 6 and 1 become 6.1 and match
        ' "Windows 7", and 10 and 0 become 10.0 and match the Windows 10 case.
        Select Case CSng(CStr(Major) + "." + CStr(Minor))
            ' 6.0 and anything below it fall here because this case is tested first.
            Case <= 6 : OSStr = "Legacy Windows"
            Case 6.1F : OSStr = "Windows 7"
            Case 6.2F : OSStr = "Windows 8"
            Case 6.3F : OSStr = "Windows 8.1"
            Case 10
                OSStr = "Windows 10"
                Windows10_WidthDiff = -14
            Case >10
                OSStr = "Windows 10 Later"
                Windows10_WidthDiff = -14
            Case Else
                OSStr = "Windows Unknown"
        End Select

        Dim strSP As String = Environment.OSVersion.ServicePack
        ' For example, major 6, minor 1 and build 7601 on a 64-bit system give "Windows 7(x64)
        ' 6.1.7601".
        Return OSStr + "(" + Architecture + ") " + CStr(Major) + "." + CStr(Minor) + "." + CStr(Build)
    End Function
    Public Function Windows_GetVersionCode() As Single
        Dim Major As Single
        Dim Minor As Single
        Dim Build As Integer = 0
        Dim Archi As String = ""
        ' The Single locals are passed to Integer ByRef parameters, so VB copies the converted
        ' values back after the call.
        Call Windows_GetVersion(Major, Minor, Build, Archi)
        ' CInt rounds the joined "major.minor" text, so 10 and 0 give "10.0", which becomes 10;
        ' GetAppFolder and GetAppExeName compare this value with 10.
        Windows_GetVersionCode = CInt(CStr(Major) + "." + CStr(Minor))
    End Function
    '表示言語の主言語ID（17＝日本語）
    Public Function Windows_GetLanguageID() As Integer
        ' The mask keeps the low 10 bits of the LCID, so an LCID of &H411 gives &H11, which is 17.
        Return Globalization.CultureInfo.CurrentUICulture.LCID And &H3FF
    End Function
    Public Sub Windows_MonitorPower(Flg As Boolean)
        Dim FmOnOff As Integer
        ' True is sent as 1 and False as 0 in both calls that follow, and the calls' return values
        ' are not checked.
        FmOnOff = If(Flg, 1, 0)
        API.SystemParametersInfo(&H55, FmOnOff, Nothing, 3)
        API.SystemParametersInfo(&H56, FmOnOff, Nothing, 3)
    End Sub
    Public Sub Windows_Shutdown()
        ' Runs the shutdown command hidden with a zero delay; Shell returns without waiting for
        ' the command to finish.
        Shell("shutdown -s -t 0", AppWinStyle.Hide)
    End Sub
    Public Function DotNetFramework_GetVersion() As String
        Dim REG_NET_PATH As String = ""
        Dim NetVersion As String = ""
        Dim FlgChk As Boolean = False
        REG_NET_PATH = "SOFTWARE\Microsoft\NET Framework Setup\NDP\v4\Full\"
        Dim Ver_45 As Integer = MyReg.RegistryGet_DWORD(MyReg.MYREGHK.MYHKEY_LOCAL_MACHINE, REG_NET_PATH, "Release", FlgChk)
        ' If the DWORD read leaves FlgChk True, the Release value is not used and "x.x.x" is
        ' returned.
        If FlgChk = True Then
            GoTo ExitHN
        End If

        ' The thresholds are tested from highest to lowest and the first match wins, so 461814
        ' stops at 461808 and gives "4.7.2", while anything below 378675 gives "x.x.x".
        Select Case Ver_45
            Case >= 528040 : NetVersion = "4.8.0 or later"
            Case >= 461808 : NetVersion = "4.7.2"
            Case >= 461308 : NetVersion = "4.7.1"
            Case >= 460798 : NetVersion = "4.7"
            Case >= 394802 : NetVersion = "4.6.2"
            Case >= 394254 : NetVersion = "4.6.1"
            Case >= 393295 : NetVersion = "4.6"
            Case >= 379893 : NetVersion = "4.5.2"
            Case >= 378675 : NetVersion = "4.5.1"
            Case Else : GoTo ExitHN
        End Select

        Return NetVersion
ExitHN:
        Return "x.x.x"
    End Function

    Public Function LaunchApplication_by_File(FileName As String, Optional Param As String = "", Optional FlgMes As Boolean = True, Optional Win As ProcessWindowStyle = ProcessWindowStyle.Normal, Optional FlgBlk As Boolean = False) As Boolean 'アプリケーション起動
        ' Created before the Try so that the Catch can dispose it when setup or Start fails.
        Dim Prc As System.Diagnostics.Process = New System.Diagnostics.Process()

        Try
            FileName = FileName.Trim(""""c)   ' Mono's shell execute takes the quotes as part of the name
            Prc.StartInfo = New System.Diagnostics.ProcessStartInfo(FileName, Param)
            Prc.StartInfo.UseShellExecute = True
            Prc.StartInfo.WindowStyle = Win

            ' The working directory is whatever MyFil.Path returns for the unquoted file name.
            Prc.StartInfo.WorkingDirectory = MyFil.Path(FileName)
            ' With UseShellExecute True, FileName can also be a document or a URL, which is opened
            ' by its associated handler.
            Prc.Start()
        Catch ex As Exception
            If FlgMes = True Then
                MsgBox(ex.Message, MsgBoxStyle.Critical, "LaunchApplication_by_File アプリケーション起動不可")
            End If
            Prc.Dispose()
            Return False
        End Try

        ' With FlgBlk False the call returns as soon as the process has started. Close only
        ' releases this Process object and does not end the started program.
        If FlgBlk = True Then Prc.WaitForExit()
        If IsNothing(Prc) = False Then Prc.Close()
        Return True
    End Function
    Public Sub DispByEditor(FileName As String, Optional FlgKil As Boolean = False, Optional FlgZ As String = "WZ", Optional FlgOpt As String = "")
        If FlgZ = "" Then
            ' With no editor key, the file is opened by its shell association. The added quotes
            ' are removed again by the Trim in LaunchApplication_by_File.
            LaunchApplication_by_File("""" + FileName + """")
            Return
        End If
        ' The window title to close is built as the file name, " - WZ10(sdi) / ", then the folder.
        ' It must match the title exactly as MyFrm.Window_Close expects it.
        If FlgKil = True Then MyFrm.Window_Close(MyFil.Name(FileName) & " - WZ10(sdi) / " _
                                & MyFil.Path(FileName))
        ' Only "WZ" and "BZ" launch anything here; any other non-empty FlgZ does nothing.
        Select Case FlgZ
            Case "WZ"
                ' The file name is quoted so that paths with spaces reach the editor as one
                ' argument, and FlgOpt, if given, follows after a space.
                LaunchApplication_by_File("C:\Program Files\WZ EDITOR 10\wzeditor.exe", """" & FileName & """" & IIf(FlgOpt = "", "", " " + FlgOpt))
            Case "BZ"
                LaunchApplication_by_File("D:\Tools\Bz\Bz.exe", """" & FileName & """" & IIf(FlgOpt = "", "", " " + FlgOpt))
        End Select
    End Sub
    Public Function GetPositionStringForWZ(Pos As Rectangle, Optional FlgEnd As Boolean = False) As String
        'この座標(左上CM計算後)に仮想マットがおかれる
        GetPositionStringForWZ = "/window(" & Trim(CStr(Pos.Left)) & "," _
                                 & Trim(CStr(Pos.Top)) & "," & Trim(CStr(Pos.Right)) & "," _
                               & Trim(CStr(Pos.Bottom)) & ") /new /sdi" & IIf(FlgEnd = True, " /end", "")

    End Function


    Public Sub Browser_OpenByExternal(Path As String, Url As String) 'ブラウザ－(外部)で実行
        ' "microsoft-edge:" is the value GetAppFolder returns for the "ED" key at version code 10
        ' or above. The URL is appended to it and the result is opened as a protocol link.
        If StrConv(Path, VbStrConv.Lowercase) = "microsoft-edge:" Then
            LaunchApplication_by_File(Path & Url, "", False)
            Return
        End If
        ' An empty browser path opens the URL with whatever the shell associates with it.
        If Path = "" Then
            LaunchApplication_by_File(Url, "", False)
            Return
        End If
        ' The path and the URL are quoted separately. FlgMes is False in every call here, so this
        ' is the only message the user sees when a launch fails.
        If LaunchApplication_by_File("""" & Path & """", """" & Url & """", False) = False Then
            MsgBox("外部ブラウザを起動できませんでした。パスが間違っているなどの可能性が考えられるのでもう一度確認して下さい。", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Public Function GetSystemFolder(Num As Environment.SpecialFolder) As String

        Return System.Environment.GetFolderPath(Num)
    End Function
    Public Function GetAppFolder(Nam As String) As String
        Dim RES As String = ""
        Dim VersionKey As String = ""
        Dim MainKeys() As String
        Dim RegKey As String = ""
        Dim Path As String = ""
        Dim FlgCancel As Boolean = False

        Select Case Nam
            Case "IE", "InternetExplorer"
                RegKey = "SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\IEXPLORE.EXE"
                Path = MyReg.RegistryGet_SZ(MyReg.MYREGHK.MYHKEY_LOCAL_MACHINE, RegKey, "Path", False)
                ' A trailing semicolon in the App Paths Path value is removed so the result can be
                ' used as a folder.
                If Microsoft.VisualBasic.Right(Path, 1) = ";" Then
                    Path = Microsoft.VisualBasic.Left(Path, Microsoft.VisualBasic.Len(Path) - 1)
                End If
                RES = Path
            Case "ED", "Edge"
                ' Below version code 10 the folder is looked up: first the App Paths value, then
                ' the default x86 Program Files location. If neither is found, RES stays "" and
                ' the jump skips the rest.
                If Windows_GetVersionCode() < 10 Then
                    RegKey = "SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\msedge.exe"
                    Path = MyReg.RegistryGet_SZ(MyReg.MYREGHK.MYHKEY_LOCAL_MACHINE, RegKey, "Path", False)
                    If Path <> "" Then '"D:\Program Files (x86)\Microsoft\Edge\Application\msedge.exe;"
                        RES = Path
                    Else
                        Path = GetSystemFolder(Environment.SpecialFolder.ProgramFilesX86) & "\Microsoft\Edge\Application"
                        If IO.File.Exists(Path + "\msedge.exe") = True Then
                            RES = Path
                        Else
                            GoTo ExitSUB
                        End If
                    End If
                Else
                    ' At version code 10 and above the protocol prefix is returned in place of a
                    ' folder, and GetAppExeName returns "" for the same case.
                    RES = "microsoft-edge:"
                End If
            Case "FF", "FireFox"
                RegKey = "SOFTWARE\Wow6432Node\Mozilla\Firefox\TaskBarIDs"
                ' Four key locations are tried in order: HKLM under Wow6432Node, HKLM, HKCU, then
                ' HKCU under Wow6432Node. The first subkey name found is returned as the result.
                MainKeys = MyReg.Registry_GetKeyList(MyReg.MYREGHK.MYHKEY_LOCAL_MACHINE, RegKey)
                If IsNothing(MainKeys) = False AndAlso 0 <= UBound(MainKeys) Then
                    RES = MainKeys(0)
                Else
                    RegKey = "SOFTWARE\Mozilla\Firefox\TaskBarIDs"
                    MainKeys = MyReg.Registry_GetKeyList(MyReg.MYREGHK.MYHKEY_LOCAL_MACHINE, RegKey)
                    If IsNothing(MainKeys) = False AndAlso 0 <= UBound(MainKeys) Then
                        RES = MainKeys(0)
                    Else
                        RegKey = "Software\Mozilla\Firefox\TaskBarIDs"
                        MainKeys = MyReg.Registry_GetKeyList(MyReg.MYREGHK.MYHKEY_CURRENT_USER, RegKey)
                        If IsNothing(MainKeys) = False AndAlso 0 <= UBound(MainKeys) Then
                            RES = MainKeys(0)
                        Else
                            RegKey = "Software\Wow6432Node\Mozilla\Firefox\TaskBarIDs"
                            MainKeys = MyReg.Registry_GetKeyList(MyReg.MYREGHK.MYHKEY_CURRENT_USER, RegKey)
                            If IsNothing(MainKeys) = False AndAlso 0 <= UBound(MainKeys) Then
                                RES = MainKeys(0)
                            Else
                                Dim Tartget_RegType As Integer = 0
                                ' Tartget_RegType is 0, so the key is built without the
                                ' Wow6432Node segment.
                                RegKey = "SOFTWARE\" & If(Tartget_RegType = 0, "", "Wow6432Node\") & "Mozilla\Mozilla Firefox"
                                VersionKey = MyReg.RegistryGet_SZ(MyReg.MYREGHK.MYHKEY_LOCAL_MACHINE, RegKey, "CurrentVersion", False)
                                ' FlgCancel becomes True only when a CurrentVersion value exists;
                                ' an empty value ends the lookup with "".
                                If VersionKey <> "" Then
                                    FlgCancel = True
                                End If
                                If FlgCancel = False Then
                                    RES = ""
                                    GoTo ExitSUB
                                End If
                                ' The version string read above names the subkey, and its Main
                                ' subkey holds the install directory.
                                RegKey = RegKey & "\" & VersionKey & "\Main"
                                Path = MyReg.RegistryGet_SZ(MyReg.MYREGHK.MYHKEY_LOCAL_MACHINE, RegKey, "Install Directory", False)
                                RES = Path
                            End If
                        End If
                    End If
                End If
            Case "OP", "Opera"
                RegKey = "Software\Opera Software"
                ' The four values are tried in order, and each later one is read only while Path
                ' is still empty.
                Path = MyReg.RegistryGet_SZ(MyReg.MYREGHK.MYHKEY_CURRENT_USER, RegKey, "Last CommandLine", False)
                If Path = "" Then Path = MyReg.RegistryGet_SZ(MyReg.MYREGHK.MYHKEY_CURRENT_USER, RegKey, "Last Stable Install Path", False)
                If Path = "" Then Path = MyReg.RegistryGet_SZ(MyReg.MYREGHK.MYHKEY_CURRENT_USER, RegKey, "Last CommandLine v2", False)
                If Path = "" Then Path = MyReg.RegistryGet_SZ(MyReg.MYREGHK.MYHKEY_CURRENT_USER, RegKey, "Last Install Path", False)
                If Path <> "" Then
                    Try
                        ' GetFullPath normalizes the stored text. Any exception, including one
                        ' from malformed path characters, is treated as not found.
                        Path = System.IO.Path.GetFullPath(Path)
                    Catch ex As System.ArgumentException
                        Path = ""
                    Catch ex As Exception
                        Path = ""
                    End Try

                End If
                If Path = "" Then
                    RES = ""
                Else
                    RES = MyFil.Path(Path)
                End If

            Case "VV", "Vivaldi"
                RegKey = "Software\Vivaldi"
                Path = MyReg.RegistryGet_SZ(MyReg.MYREGHK.MYHKEY_CURRENT_USER, RegKey, "DestinationFolder", False)
                ' "\Application" is appended even when the registry value is empty, which gives
                ' "\Application".
                RES = Path & "\Application"
            Case "GC", "Chrome", "GoogleChrome"
                RegKey = "Software\Microsoft\Windows\CurrentVersion\App Paths\chrome.exe"
                Path = MyReg.RegistryGet_SZ(MyReg.MYREGHK.MYHKEY_LOCAL_MACHINE, RegKey, "Path", False)
                RES = Path
            Case "LS ", "LunaScape"
                RegKey = "SOFTWARE\Lunascape Corporation\Lunascape5"
                Path = MyReg.RegistryGet_SZ(MyReg.MYREGHK.MYHKEY_LOCAL_MACHINE, RegKey, "", False)
                RES = Path
            Case "SDD", "TalveBex"
                RegKey = "SOFTWARE\TorviRio\TalveBex"
                ' Returns the Path value as stored, with no trimming or existence check.
                RES = MyReg.RegistryGet_SZ(MyReg.MYREGHK.MYHKEY_LOCAL_MACHINE, RegKey, "Path", False)
            Case Else
                RES = ""
        End Select


ExitSUB:
        ' Every branch, including the jumps to ExitSUB, returns through this assignment, and an
        ' unmatched key returns "".
        GetAppFolder = RES
    End Function
    Public Function GetAppExeName(Nam As String) As String
        Select Case Nam
            Case "IE", "InternetExplorer"
                GetAppExeName = "iexplore.exe"
            Case "ED", "Edge"
                If Windows_GetVersionCode() < 10 Then
                    GetAppExeName = "msedge.exe"
                Else
                    ' An empty name matches the protocol-prefix case in GetAppFolder, where no
                    ' executable is launched directly.
                    GetAppExeName = ""
                End If
            Case "FF", "FireFox"
                GetAppExeName = "firefox.exe"
            Case "OP", "Opera"
                GetAppExeName = "opera.exe"
            Case "VV", "Vivaldi"
                GetAppExeName = "vivaldi.exe"
            Case "GC", "Chrome", "GoogleChrome"
                GetAppExeName = "chrome.exe"
            Case "SDD", "TalveBex"
                GetAppExeName = "TalveBex.exe"
            Case Else
                GetAppExeName = ""
        End Select
    End Function
    Public Sub Environ_AddPath(Optional Path As String = "")
        Dim PrePath As String
        Dim RegKey As String = "SYSTEM\CurrentControlSet\Control\Session Manager\Environment"
        If Path = "" Then
            ' Without an argument the application's own folder, ending in a backslash, is added.
            Path = MyCom.AppPath + "\"
        End If
        PrePath = MyReg.RegistryGet_SZ(MyReg.MYREGHK.MYHKEY_LOCAL_MACHINE, RegKey, "Path", False)
        ' If the system Path value is empty or cannot be read, nothing is written, so the Path
        ' variable is never replaced by a single entry.
        If PrePath = "" Then
            Exit Sub
        End If
        ' The entry counts as present when it appears followed by ";" or ends the whole string.
        ' Only otherwise is it appended and written back to the machine-wide environment key.
        If InStr(1, PrePath, Path & ";") = 0 Then
            If Not PrePath Like "*" & Path Then
                PrePath = PrePath + ";" + Path
                MyReg.RegistrySet_SZ(MyReg.MYREGHK.MYHKEY_LOCAL_MACHINE, RegKey, "Path", PrePath, False)
            End If
        End If
    End Sub
    Public Function Environ_CheckPath(Path As String) As Boolean
        ' Reads this process's environment, so a change written by Environ_AddPath shows up only
        ' in processes started after the change.
        Dim PrePath As String = Environ("Path")
        ' A trailing backslash is added before matching, so "C:\Tools" is searched for as
        ' "C:\Tools\".
        If Not Path Like "*\" Then
            Path = Path + "\"
        End If
        If InStr(1, PrePath, Path & ";") <> 0 Then
            Return True
        End If
        If PrePath Like "*" & Path Then
            Return True
        End If
        Return False
    End Function
End Module
