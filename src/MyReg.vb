' Wraps registry access for the program. RegistryGetInstance turns a hive constant and a subkey
' path into an open RegistryKey, and the typed get, set and delete helpers each open, use and
' close one key per call. Reads report absence as 0, an empty string or Nothing, plus an optional
' FlgErr flag. On top of these sit helpers for Internet Explorer feature-control values and for
' context-menu items under MenuExt. Context_ScriptMake writes the handler page for such an item.
Imports Microsoft.Win32 'レジストリー操作用の名前空間
Imports System.Runtime.InteropServices.Marshal 'COMオブジェクト操作用の名前空間

Module MyReg
	''' <summary>
	''' These values serve only as selectors in RegistryGetInstance; HKEY_DYN_DATA has no case
	''' there, so passing it yields Nothing.
	''' </summary>
	Public Const HKEY_CLASSES_ROOT As UInt32 = &H80000000UI
	Public Const HKEY_CURRENT_USER As UInt32 = &H80000001UI
	Public Const HKEY_LOCAL_MACHINE As UInt32 = &H80000002UI
	Public Const HKEY_USERS As UInt32 = &H80000003UI
	Public Const HKEY_CURRENT_CONFIG As UInt32 = &H80000005UI
	Public Const HKEY_DYN_DATA As UInt32 = &H80000006UI
	Public Enum MYREGHK As UInt32
		MYHKEY_CURRENT_USER = HKEY_CURRENT_USER
		MYHKEY_LOCAL_MACHINE = HKEY_LOCAL_MACHINE
	End Enum
	
	Public Const MAX_ROOTMENUITEM As Integer=32
	''' <summary>
	''' Bit flags OR-ed into the Contexts value that RegIEContextMenu writes; MAX_CONTEXT_TYPE
	''' equals the count of the seven flags &amp;H1 through &amp;H40.
	''' </summary>
	Public Const CONTEXT_MENU_DEFAULT As Integer=&H1
	Public Const CONTEXT_MENU_IMAGE As Integer=&H2
	Public Const CONTEXT_MENU_CONTROL As Integer=&H4
	Public Const CONTEXT_MENU_TABLE As Integer=&H8
	Public Const CONTEXT_MENU_TEXTSELECT As Integer=&H10
	Public Const CONTEXT_MENU_ANCHOR As Integer=&H20
	Public Const CONTEXT_MENU_UNKNOWN As Integer=&H40
	Public Const MAX_CONTEXT_TYPE As Integer=7
	
	Public Const IE_KEY_MENUEXT As String = "Software\Microsoft\Internet Explorer\MenuExt"
	
	''' <summary>
	''' FlgErr is reset on entry and set when the key or the named value is missing. Both cases
	''' return 0, so only FlgErr distinguishes them from a stored 0.
	''' </summary>
	Public Function RegistryGet_DWORD(ByVal RootKey As UInt32, ByVal SubKey As String, ByVal Nam As String, Optional ByRef FlgErr As Boolean=False) As Integer
		Dim Ins As Microsoft.Win32.RegistryKey
		Dim OwnVal As Object
		
		Ins=RegistryGetInstance(RootKey, SubKey, False)
		
		FlgErr=False
		'キーが取得できない場合は全て0扱いとする
		If IsNothing(Ins) Then
			FlgErr=True
			RegistryGet_DWORD=0
			Exit Function
		End If
		
		OwnVal=Ins.GetValue(Nam)
		'値が取得できない場合は全て0扱いとする
		If IsNothing(OwnVal) Then
			FlgErr=True
			RegistryGet_DWORD=0
		Else
			' CType converts whatever GetValue returned, so a string value holding digits is also
			' accepted as a number.
			RegistryGet_DWORD=CType(OwnVal, Integer)
		End If
		
		Ins.Close
	End Function

	''' <summary>
	''' Same contract as RegistryGet_DWORD, with an empty string standing for a missing key or
	''' value.
	''' </summary>
	Public Function RegistryGet_SZ(ByVal RootKey As UInt32, ByVal SubKey As String, ByVal Nam As String, Optional ByRef FlgErr As Boolean=False) As String
		Dim Ins As Microsoft.Win32.RegistryKey
		Dim OwnVal As Object
		
		Ins=RegistryGetInstance(RootKey, SubKey, False)
		
		FlgErr=False
		'キーが取得できない場合は空文字扱いとする
		If IsNothing(Ins) Then
			FlgErr=True
			RegistryGet_SZ=""
			Exit Function
		End If
		
		OwnVal=CType(Ins.GetValue(Nam), String)
		'値が取得できない場合は空文字扱いとする
		If IsNothing(OwnVal) Then
			FlgErr=True
			RegistryGet_SZ=""
		Else
			RegistryGet_SZ=OwnVal
		End If
		
		Ins.Close
	End Function

	''' <summary>
	''' Opens the key for writing without creating it, so a missing key returns False;
	''' Registry_MakeSubKey can build the path first. FlgDel removes the value and ignores SetVal.
	''' Both branches return True without writing when the registry already matches the request.
	''' </summary>
	Function RegistrySet_DWORD(ByVal RootKey As UInt32, ByVal SubKey As String, ByVal Nam As String, ByVal SetVal As Integer, Optional FlgDel As Boolean=False) As Boolean
		Dim Ins As Microsoft.Win32.RegistryKey
		Dim OwnVal As Object
		
		Ins=RegistryGetInstance(RootKey, SubKey, True)
		If Ins Is Nothing Then
			RegistrySet_DWORD=False
			Exit Function
		End If
	    
		OwnVal = Ins.GetValue(Nam)
		If FlgDel Then		'削除
			If IsNothing(OwnVal) Then '値がない＝削除済み
				Ins.Close
				RegistrySet_DWORD=True
				Exit Function
			End If
			Try
		        ' The value was just seen, so only a failed delete reaches the Catch; Finally
		        ' closes the key even after Exit Function.
		        Ins.DeleteValue(Nam, True)
			Catch Exc As Exception
		        RegistrySet_DWORD=False
				Exit Function
			Finally
				Ins.Close
			End Try
		        RegistrySet_DWORD=True
		Else
			If Not IsNothing(OwnVal) Then
				If CType(OwnVal, Integer)=SetVal Then
					Ins.Close
					RegistrySet_DWORD=True
					Exit Function
				End If
			End If
			Try
				' Set before the write, so an exception from SetValue is the only way to return
				' False here.
				RegistrySet_DWORD=True
				Ins.SetValue(Nam, SetVal, Microsoft.Win32.RegistryValueKind.DWord)
			Catch Exc As Exception
				RegistrySet_DWORD=False
			End Try
			Ins.Close
		End If
	End Function

	Function RegistrySet_SZ(ByVal RootKey As UInt32, ByVal SubKey As String, ByVal Nam As String, ByVal SetVal As String, Optional FlgDel As Boolean=False) As Boolean
		Dim Ins As Microsoft.Win32.RegistryKey
		Dim OwnVal As Object
		
		Ins=RegistryGetInstance(RootKey, SubKey, True)
		If Ins Is Nothing Then
			RegistrySet_SZ=False
			Exit Function
		End If

		OwnVal = Ins.GetValue(Nam)
		If FlgDel Then		'削除
			If IsNothing(OwnVal) Then '値がない＝削除済み
				Ins.Close
				RegistrySet_SZ=True
				Exit Function
			End If

			Try
		        Ins.DeleteValue(Nam, True)
			Catch Exc As Exception
		        RegistrySet_SZ=False
				Exit Function
			Finally
				Ins.Close
			End Try

	        RegistrySet_SZ=True
		Else
			If Not IsNothing(OwnVal) Then
				If CType(OwnVal, String)=SetVal Then
					Ins.Close
					RegistrySet_SZ=True
					Exit Function
				End If
			End If

    	    Try
    	        RegistrySet_SZ=True
    	        Ins.SetValue(Nam, SetVal, Microsoft.Win32.RegistryValueKind.String)
    	    Catch Exc As Exception
    	        RegistrySet_SZ=False
    	    End Try
    	    Ins.Close
	    End If
	End Function

	''' <summary>
	''' Unlike the FlgDel paths, there is no existence check first: DeleteValue with one argument
	''' throws when the value is absent.
	''' </summary>
	Function RegistryDelete(ByVal RootKey As UInt32, ByVal SubKey As String, ByVal Nam As String) As Boolean
		Dim Ins As Microsoft.Win32.RegistryKey
		Ins=RegistryGetInstance(RootKey, SubKey, True)
		
		If IsNothing(Ins) Then
			RegistryDelete=False
		Else
	        Ins.DeleteValue(Nam)
    	    Ins.Close
    	    RegistryDelete=True
    	End If
	End Function
	
	''' <summary>
	''' Walks up the path one segment at a time until some ancestor opens for writing, collecting
	''' the peeled segments in ChkSub. A single CreateSubKey under that ancestor then creates every
	''' missing level at once. Returns a Boolean boxed in Object: True when the key existed or was
	''' created, False when not even the top segment opens.
	''' </summary>
	Function Registry_MakeSubKey(ByVal RootKey As UInt32, ByVal SubKey As String) As Object
		Dim ChkSub, Nxt As String
		Dim WrtIns As Microsoft.Win32.RegistryKey
		Dim Sta As Integer
		
		ChkSub = ""
		Do
			WrtIns = RegistryGetInstance(RootKey, SubKey, True)
			If WrtIns Is Nothing Then
				Sta=InStrRev(SubKey, "\")
				If Sta = 0 Then
					Registry_MakeSubKey = False
		   		    Exit Do
				Else
		            Nxt=MidToken(Sta, SubKey, "\", "")
		            ' Each new segment goes in front, so segments peeled in the order C, then B
		            ' give B\C.
		            ChkSub = Nxt & If(ChkSub="", "", "\") & ChkSub
		            SubKey = Left$(SubKey, Sta - Len(Nxt) - 2)
				End If
			Else
		        If ChkSub = "" Then
				    WrtIns.Close
		            Registry_MakeSubKey = True
		            Exit Do
		        Else
		            Dim NewKey As Microsoft.Win32.RegistryKey = WrtIns.CreateSubKey(ChkSub)
		            If Not IsNothing(NewKey) Then NewKey.Close
		            WrtIns.Close
		    	    Registry_MakeSubKey = True
		   		    Exit Do
		        End If
		    End If
		Loop
	End Function

	''' <summary>
	''' Returns Nothing both for a missing key and for a key without subkeys, so callers test
	''' IsNothing rather than Length.
	''' </summary>
	Function Registry_GetSubKeyList(ByVal RootKey As UInt32, ByVal SubKey As String) As String()
		Dim Ins As Microsoft.Win32.RegistryKey
		Dim Ret() As String

		Ins = RegistryGetInstance(RootKey, SubKey, False)
		If IsNothing(Ins) Then
			Registry_GetSubKeyList=Nothing
			Exit Function
		End If
		
 		Ret = Ins.GetSubKeyNames
	    Ins.Close
	    If Ret.Length<=0 Then
	    	Registry_GetSubKeyList=Nothing
	    Else
		    Registry_GetSubKeyList=Ret
		End If
	End Function
	
	Function Registry_GetKeyList(ByVal RootKey As UInt32, ByVal SubKey As String) As String()
		Dim Ins As Microsoft.Win32.RegistryKey
		Dim Ret() As String

		Ins = RegistryGetInstance(RootKey, SubKey, False)
		If IsNothing(Ins) Then
			Registry_GetKeyList=Nothing
			Exit Function
		End If
		
 		Ret = Ins.GetValueNames
	    Ins.Close
	    If Ret.Length<=0 Then
	    	Registry_GetKeyList=Nothing
	    Else
		    Registry_GetKeyList=Ret
		End If
	End Function

	''' <summary>
	''' A missing subkey and an unrecognised root both give Nothing; any other result is an open key
	''' the caller must Close.
	''' </summary>
	Public Function RegistryGetInstance(ByVal RootKey As UInt32, ByVal SubKey As String, Optional ByVal FlgWrt As Boolean=False) As Microsoft.Win32.RegistryKey
    	'ルートキーの違いを吸収してレジストリーのインスタンスを取得
		Select Case RootKey
			Case HKEY_CLASSES_ROOT
				RegistryGetInstance=Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(SubKey, FlgWrt)
			Case HKEY_CURRENT_USER
				RegistryGetInstance=Microsoft.Win32.Registry.CurrentUser.OpenSubKey(SubKey, FlgWrt)
			Case HKEY_CURRENT_CONFIG
				RegistryGetInstance=Microsoft.Win32.Registry.CurrentConfig.OpenSubKey(SubKey, FlgWrt)
			Case HKEY_LOCAL_MACHINE
				RegistryGetInstance=Microsoft.Win32.Registry.LocalMachine.OpenSubKey(SubKey, FlgWrt)
			Case HKEY_USERS
				RegistryGetInstance=Microsoft.Win32.Registry.Users.OpenSubKey(SubKey, FlgWrt)
			Case Else
				RegistryGetInstance=Nothing
				Exit Function
		End Select

    End Function

	''' <summary>
	''' Comparing first means an unchanged path causes no write; CreateSubKey opens the key if it
	''' already exists.
	''' </summary>
	Public Sub Registry_WriteInstallPath(ByVal SubKey As String)
    	Dim ck As Microsoft.Win32.RegistryKey
        
        '現在のパスと一致すれば書き換えない
        If RegistryGet_SZ(HKEY_LOCAL_MACHINE, SubKey, "Path")<>AppPath Then
        	ck = Microsoft.Win32.Registry.LocalMachine.CreateSubKey(SubKey, Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)
        	If Not IsNothing(ck) Then
    	    	ck.SetValue("Path", AppPath, Microsoft.Win32.RegistryValueKind.String)
        		ck.Close()
        	End If
        End If
    End Sub
    
    ''' <summary>
    ''' Writes a DWORD named after the executable under FeatureControl\FEATURE_ &amp; Key. Example:
    ''' NewVal 5 with 5 already stored leaves FlgErr False and Cur equal to NewVal, so nothing is
    ''' written.
    ''' </summary>
    Public Sub Registry_SetFeature(ByVal Key As String, ByVal NewVal As Integer, Optional ByVal ExeNam As String="")
    	Dim ck As Microsoft.Win32.RegistryKey
    	Dim FlgErr As Boolean
    	Dim Path As String
    	Dim Cur As Integer
    	
    	If ExeNam="" Then ExeNam=MyFil.Name(Application.ExecutablePath)
    	Path = "Software\Microsoft\Internet Explorer\Main\FeatureControl\FEATURE_" & Key
    	Cur=RegistryGet_DWORD(HKEY_CURRENT_USER, Path, ExeNam, FlgErr)
    	' FlgErr is also set when only the value is missing; CreateSubKey on an existing key
    	' merely opens it.
    	If FlgErr Then
    		'キーが存在しない場合は作る
    		ck = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\Microsoft\Internet Explorer\Main\FeatureControl", Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)
    		If IsNothing(ck) Then Exit Sub
    		Dim FeatKey As Microsoft.Win32.RegistryKey = ck.CreateSubKey("FEATURE_" & Key)
    		If Not IsNothing(FeatKey) Then FeatKey.Close
    		ck.Close
    	End If
    	' A missing value is written regardless, since Cur then reads 0 and could equal NewVal.
    	If FlgErr OrElse Cur<>NewVal Then
    		ck = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(Path, Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)
    		If Not IsNothing(ck) Then
    	    	ck.SetValue(ExeNam, NewVal, Microsoft.Win32.RegistryValueKind.DWord)
    	    	ck.Close
        	End If
        End If
    End Sub

    ''' <summary>
    ''' The literal False passed for FlgErr discards the error flag, so a missing value just reads
    ''' as 0.
    ''' </summary>
    Public Sub Registry_GetModeVB6(ByRef BrMode As Integer, ByRef DcMode As Integer)
    	BrMode = RegistryGet_DWORD(HKEY_CURRENT_USER, "Software\Microsoft\Internet Explorer\Main\FeatureControl\FEATURE_BROWSER_EMULATION", "VB6.exe", False)
    	DcMode = RegistryGet_DWORD(HKEY_CURRENT_USER, "Software\Microsoft\Internet Explorer\Main\FeatureControl\FEATURE_DOCUMENT_COMPATIBLE_MODE", "VB6.exe", False)
    End Sub
    
	''' <summary>
	''' Creates or reuses MenuExt\ItemName. The default value holds ExecFile, Contexts holds the
	''' flag mask, and a DWORD named RegNam holding Num tags the item so that RegIEContextMenu_Clear
	''' and RegIEContextMenu_Check can find it. Flags is written only when it is nonzero. Exit
	''' Function in the Catch still closes both keys.
	''' </summary>
	Public Function RegIEContextMenu(ByRef ItemName As String, ByRef RegNam As String, ByRef ExecFile As String, ByVal ContextValue As Long, ByVal Num As Integer, Optional ByVal lngFlags As Integer = 0) As Boolean
	    Dim myRegKey As Microsoft.Win32.RegistryKey
	    Dim retRegKey As Microsoft.Win32.RegistryKey
	
	    If ItemName = "" Then
	        RegIEContextMenu = False
	        Exit Function
	    End If
	
		myRegKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(IE_KEY_MENUEXT, Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)
	    If IsNothing(myRegKey) Then
	        RegIEContextMenu = False
	        Exit Function
	    End If
	
	    retRegKey = myRegKey.CreateSubKey(ItemName)
	    If IsNothing(retRegKey) Then
	        myRegKey.Close()
	        RegIEContextMenu = False
	        Exit Function
	    End If
	
	    Try
	        Call retRegKey.SetValue("", ExecFile, Microsoft.Win32.RegistryValueKind.String)
	        Call retRegKey.SetValue("Contexts", ContextValue, Microsoft.Win32.RegistryValueKind.DWord)
	        Call retRegKey.SetValue(RegNam, Num, Microsoft.Win32.RegistryValueKind.DWord)
	        If lngFlags <> 0 Then
	            Call retRegKey.SetValue("Flags", lngFlags, Microsoft.Win32.RegistryValueKind.DWord)
	        End If
	    Catch Exc As Exception
	        RegIEContextMenu = False
	        Exit Function
	    Finally
	        Call retRegKey.Close()
	        Call myRegKey.Close()
	    End Try
	    RegIEContextMenu = True
	End Function

	''' <summary>
	''' Values are deleted without throwing on absence. DeleteSubKey then removes the key along with
	''' anything left in it, such as Flags, and throws if the item has subkeys.
	''' </summary>
	Public Function RegIEContextMenu_Delete(ByRef ItemName As String, ByRef RegNam As String) As Boolean
	    Dim ck As Microsoft.Win32.RegistryKey
	
		ck = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Internet Explorer\MenuExt\" & ItemName, True)
	    If IsNothing(ck) Then
	        RegIEContextMenu_Delete = False
	        Exit Function
	    End If
	
        Call ck.DeleteValue("", False)
        Call ck.DeleteValue(RegNam, False)
        Call ck.DeleteValue("Contexts", False)
        Call ck.Close()
        
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKey("Software\Microsoft\Internet Explorer\MenuExt\" & ItemName)
	    RegIEContextMenu_Delete = True
	End Function

	''' <summary>
	''' Deletes only the items that carry a RegNam value, whatever number it holds; FlgErr is the
	''' ownership test.
	''' </summary>
	Public Sub RegIEContextMenu_Clear(ByRef RegNam As String)
    	Dim List() As String
    	Dim i As Integer
    	Dim FlgErr As Boolean
    	
    	List=Registry_GetExMenu()
    	If IsNothing(List) Then Exit Sub
    	
    	For i = 0 To UBound(List)
			Call RegistryGet_DWORD(HKEY_CURRENT_USER, "Software\Microsoft\Internet Explorer\MenuExt\" & List(i), RegNam, FlgErr)
			If Not FlgErr Then
				Call RegIEContextMenu_Delete(List(i), RegNam)
			End If
    	Next
	End Sub
	
	''' <summary>
	''' A Num of -1 matches any item tagged with RegNam; otherwise the tag must equal Num. For
	''' example, one item tagged 2 and Num 3 gives False.
	''' </summary>
	Public Function RegIEContextMenu_Check(ByRef RegNam As String, Optional ByRef Num As Integer=-1) As Boolean
    	Dim List() As String
    	Dim Cur As Integer
    	Dim FlgErr As Boolean
    	
    	List=Registry_GetExMenu()
    	If IsNothing(List) Then
    		RegIEContextMenu_Check=False
    		Exit Function
    	End If
    	
    	For Each Wrk As String In List
    		Cur=RegistryGet_DWORD(HKEY_CURRENT_USER, "Software\Microsoft\Internet Explorer\MenuExt\" & Wrk, RegNam, FlgErr)
    		If Not FlgErr Then
    			If Num=-1 OrElse Num=Cur Then
    				RegIEContextMenu_Check=True
    				Exit Function
    			End If
    		End If
    	Next
    	RegIEContextMenu_Check=False
	End Function
	
	Public Function Registry_GetExMenu() As String()
		Registry_GetExMenu=Registry_GetSubKeyList(HKEY_CURRENT_USER, IE_KEY_MENUEXT)
	End Function
	
	''' <summary>
	''' Writes FileName, overwriting it, as a page whose script takes the clicked element's link or
	''' its parent's link and falls back to the page URL. It then starts the program through
	''' WScript.Shell in a normal window, without waiting, with that address appended as one quoted
	''' argument.
	''' </summary>
	Sub Context_ScriptMake(ByVal FileName As String, ByVal ProgName As String, Optional ByVal Param As String="", Optional ByVal FlgAlias As Boolean=False)
		Dim f As IO.StreamWriter
		
		f=New IO.StreamWriter(FileName)
		f.WriteLine("<script type=""text/javascript"">")
		f.WriteLine("var WshShell = new ActiveXObject(""WScript.Shell"");")
		f.WriteLine("var parentwin = external.menuArguments;")
		f.WriteLine("var parentdoc = parentwin.document;")
		f.WriteLine("var srcEvent = parentwin.event;")
		f.WriteLine("var srcObj = srcEvent.srcElement;")
		f.WriteLine("var EventType = srcEvent.type;")
		f.WriteLine("var sel = parentdoc.selection;")
		f.WriteLine("var PullUrl = parentwin.document.URL;")
		f.WriteLine("var PullLink = srcObj.href;")
		f.WriteLine("var PullHref = srcObj.parentElement.href;")
		f.WriteLine("")
		f.WriteLine("if(PullHref != undefined)PullLink = PullHref;")
		f.WriteLine("")
		f.WriteLine("function QuoteArg(s){")
		' QuoteArg turns embedded quotes into %22 and doubles trailing backslashes, so the closing
		' quote it adds is not escaped.
		f.WriteLine(" s = String(s).replace(/""/g, ""%22"").replace(/(\\+)$/, ""$1$1"");")
		f.WriteLine(" return ""\"""" + s + ""\"""";")
		f.WriteLine("}")
		f.WriteLine("")
		f.WriteLine("if(PullLink != null){")
		' Backslashes are doubled because ProgName lands inside a JavaScript string literal. With
		' FlgAlias, ProgName and Param are used verbatim. Otherwise ProgName is quoted with .exe
		' added: C:\App\tool with Param "-u " becomes "C:\App\tool.exe" -u followed by the quoted
		' link.
		If FlgAlias Then
			f.WriteLine(" WshShell.Run(""" & Replace(ProgName, "\", "\\") & Param & """ + QuoteArg(PullLink) ,1,0);")
			f.WriteLine("} else {")
			f.WriteLine(" WshShell.Run(""" & Replace(ProgName, "\", "\\") & Param & """ + QuoteArg(PullUrl) ,1,0);")
		Else
			f.WriteLine(" WshShell.Run(""\""" & Replace(ProgName, "\", "\\") & ".exe\"" " & Param & """ + QuoteArg(PullLink) ,1,0);")
			f.WriteLine("} else {")
			f.WriteLine(" WshShell.Run(""\""" & Replace(ProgName, "\", "\\") & ".exe\"" " & Param & """ + QuoteArg(PullUrl) ,1,0);")
		End If
		f.WriteLine("}")
		f.WriteLine("")
		f.WriteLine("</script>")
		f.Close
	End Sub
	
End Module
