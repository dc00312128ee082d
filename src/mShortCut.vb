' Bridges to Windows Script Host and accessibility APIs. MakeShortCut writes a .lnk file through a
' WshShell shortcut object, and GetShortCutLink reads the target back from .lnk or .url files.
' WindowDOM fetches the HTML document object behind a window handle through a registered window
' message and ObjectFromLresult.
Imports Microsoft.Win32
Imports System.IO
Imports System.Runtime.InteropServices
Module mShortCut
	''' <summary>
	''' FileName is the shortcut file to write and LinkFile is its target. Size becomes WindowStyle,
	''' where 1 is a normal window, and the icon index is fixed at 0.
	''' </summary>
	Public Sub MakeShortCut(ByVal FileName As String, ByVal LinkFile As String, ByVal WorkFolder As String, Optional ByVal Param As String="", Optional ByVal IconFile As String="", Optional ByVal ShortCutKey As String="", Optional ByVal Size As Byte=1, Optional ByVal Comment As String="")
		Dim WShell As IWshRuntimeLibrary.WshShell = New IWshRuntimeLibrary.WshShell
		Dim SC As IWshRuntimeLibrary.IWshShortcut = CType(WShell.CreateShortcut(FileName), IWshRuntimeLibrary.IWshShortcut)
		SC.TargetPath = LinkFile
		SC.Arguments = Param
		SC.WorkingDirectory = WorkFolder
		SC.Hotkey = ShortCutKey
		SC.WindowStyle = Size
		SC.Description = Comment
		SC.IconLocation = IconFile & ",0"
		SC.Save()
	End Sub

	''' <summary>
	''' Returns an empty string for a missing file, for an extension other than .lnk or .url
	''' (compared case-insensitively) and for any COM failure. Finally releases each COM object it
	''' created, even after Return.
	''' </summary>
	Public Function GetShortCutLink(ByVal FileName As String) As String
		Dim WSH As IWshRuntimeLibrary.WshShell = Nothing
		Dim Shortcut As IWshRuntimeLibrary.IWshShortcut = Nothing
		Dim UrlShortcut As IWshRuntimeLibrary.IWshURLShortcut = Nothing
		
		If Not System.IO.File.Exists(FileName) Then Return ""
		'拡張子がショートカット以外の場合はリンクがない
	    Select Case System.IO.Path.GetExtension(FileName).ToLower()
    	    Case ".lnk", ".url"
    	        '拡張子がショートカットの場合
    	    Case Else
    	        Return ""
    	End Select

	    Try
	        WSH = CType(CreateObject("WScript.Shell"), IWshRuntimeLibrary.WshShell)
	        If System.IO.Path.GetExtension(FileName).ToLower() = ".url" Then
	            UrlShortcut = CType(WSH.CreateShortcut(FileName), IWshRuntimeLibrary.IWshURLShortcut)
	            Console.WriteLine(FileName + "のリンク先:")
	            Return UrlShortcut.TargetPath
	        End If
	        Shortcut = CType(WSH.CreateShortcut(FileName), IWshRuntimeLibrary.IWshShortcut)
	        Console.WriteLine(FileName + "のリンク先:")
	        Return Shortcut.TargetPath
	    Catch ex As Exception
	        Console.WriteLine(ex.ToString())
	    Finally
	        If Not (Shortcut Is Nothing) Then
	            Marshal.ReleaseComObject(Shortcut)
	        End If
	        If Not (UrlShortcut Is Nothing) Then
	            Marshal.ReleaseComObject(UrlShortcut)
	        End If
	        If Not (WSH Is Nothing) Then
	            Marshal.ReleaseComObject(WSH)
	        End If
	    End Try
	    Return ""
	End Function
	
	''' <summary>
	''' Returns Nothing when the message cannot be registered or the window gives no result within
	''' 1000 ms; otherwise the reply is turned back into the document object.
	''' </summary>
	Function WindowDOM(ByVal hWnd As Integer) As Object
		Const SMTO_ABORTIFHUNG As Integer = &H2        '相手スレッドが反応しない「応答なし」状態の場合、直ちに呼び出し元へ制御を戻す
		Dim RetLRESULT As Integer
		Dim wmGetObject As Integer
		Dim ptdoc As Object = Nothing
		
		wmGetObject = RegisterWindowMessage("WM_HTML_GETOBJECT")
		If wmGetObject = 0 Then Exit Function

		' メッセージ送信
		Call SendMessageTimeout(hWnd, wmGetObject, 0, 0, SMTO_ABORTIFHUNG, 1000, RetLRESULT)
		If RetLRESULT = 0 Then Exit Function
		
		' オブジェクト取得（IHTMLDocument2）
		Call ObjectFromLresult(RetLRESULT, New System.Guid("626FC520-A41E-11CF-A731-00A0C9082637"), 0, ptdoc)

		WindowDOM=ptdoc
	End Function
	''' <summary>
	''' ppvObject is marshalled as a COM interface pointer and received into ptdoc.
	''' </summary>
	Declare Function ObjectFromLresult Lib "oleacc.dll" (ByVal lResult As Integer, ByRef riid As System.Guid, ByVal wParam As Integer, <MarshalAs(UnmanagedType.Interface)> ByRef ppvObject As Object) As Integer

End Module
