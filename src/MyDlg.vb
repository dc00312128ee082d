Option Strict On

Module MyDlg

	'*********************************************************
	'*  メンバー関数
	'*
	'　Function	OpenFile(Dlg, Filter, InitialDir, FileName, Flg) As String		キャンセルは ""
	'　Function	OpenSave(Dlg, Filter, InitialDir, FileName) As String			キャンセルは Nothing
	'　Function	OpenFolder(Description, SelectedPath, Root, ShowNewFolderButton) As String	キャンセルは ""
	'*********************************************************

	''' <summary>
	''' Shows the open dialog and returns the chosen path, "" on cancel. Filter "" keeps the
	''' dialog's own filter (set in the designer). FileName may be a full path: its folder is used
	''' when InitialDir is "". Flg: the file must exist (CheckFileExists).
	''' </summary>
	Public Function OpenFile(Dlg As OpenFileDialog, Filter As String, InitialDir As String, FileName As String, Flg As Boolean) As String
		If Dlg Is Nothing Then Return ""
		If Filter <> "" Then Dlg.Filter = Filter
		SetStart(Dlg, InitialDir, FileName)
		Dlg.CheckFileExists = Flg
		If Dlg.ShowDialog() <> DialogResult.OK Then Return ""
		Return Dlg.FileName
	End Function

	''' <summary>
	''' Shows the save dialog and returns the chosen path, Nothing on cancel. Filter "" keeps the
	''' dialog's own filter.
	''' </summary>
	Public Function OpenSave(Dlg As SaveFileDialog, Filter As String, InitialDir As String, FileName As String) As String
		If Dlg Is Nothing Then Return Nothing
		If Filter <> "" Then Dlg.Filter = Filter
		SetStart(Dlg, InitialDir, FileName)
		If Dlg.ShowDialog() <> DialogResult.OK Then Return Nothing
		Return Dlg.FileName
	End Function

	''' <summary>
	''' Shows a folder picker rooted at Root and returns the chosen folder, "" on cancel.
	''' </summary>
	Public Function OpenFolder(Description As String, SelectedPath As String, Root As Environment.SpecialFolder, ShowNewFolderButton As Boolean) As String
		Using Dlg As New FolderBrowserDialog()
			Dlg.Description = Description
			Dlg.RootFolder = Root
			Dlg.ShowNewFolderButton = ShowNewFolderButton
			If SelectedPath <> "" Then Dlg.SelectedPath = SelectedPath
			If Dlg.ShowDialog() <> DialogResult.OK Then Return ""
			Return Dlg.SelectedPath
		End Using
	End Function

	' 開始フォルダとファイル名。パスは "\" と "/" の両方で分ける(Mono の Path は "\" で分けない)。
	Private Sub SetStart(Dlg As FileDialog, InitialDir As String, FileName As String)
		If FileName Is Nothing Then FileName = ""
		If InitialDir Is Nothing Then InitialDir = ""
		Dim p As Integer = Math.Max(FileName.LastIndexOf("\"c), FileName.LastIndexOf("/"c))
		If p >= 0 Then
			If InitialDir = "" Then InitialDir = FileName.Substring(0, p)
			FileName = FileName.Substring(p + 1)
		End If
		Dlg.InitialDirectory = If(InitialDir <> "" AndAlso System.IO.Directory.Exists(InitialDir), InitialDir, "")
		Dlg.FileName = FileName
	End Sub

End Module
