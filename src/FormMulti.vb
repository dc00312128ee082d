' A window that copies the application once per entry in an editable text list, each into its own
' folder with a desktop shortcut. Load reads the list into DataMult and fills the grid, and the
' Exec button stays disabled until a read succeeds. Edit creates a sample list if none exists and
' opens it in an editor, and Refresh must then re-read it. Exec builds each copy under the chosen
' path, and only Exit stores that path in the options.
Imports System.IO
Public Class FormMulti
	Private Structure TYPE_MULTIPLEX
		Dim ShortCutFileName As String
		Dim Folder As String
	End Structure
	Private DataMult() As TYPE_MULTIPLEX

	Private FileMulti As String


	Private Sub FormMulti_Load(sender As Object, e As EventArgs) Handles MyBase.Load
		FileMulti = MyCom.DataPath & "\サブインストール設定.TXT"

		'画面位置の調整
		Me.Left = FormMain.Left + (FormMain.Width - Me.Width) \ 2
		Me.Top = FormMain.Top + (FormMain.Height - Me.Height) \ 2
		'フォントの再設定
		Font_ChangeAll(Me, "")
		'パスの設定
		TextPath.Text = Program.OptSubInstallPath

		' False keeps the startup read silent; Refresh passes True so that a missing or bad list
		' is reported.
		If Multiplex_Load(False) Then
			ButtonExec.Enabled = True
		End If
		Multiplex_Disp()
	End Sub

	Private Sub FormMulti_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
		Dispose()
	End Sub

	Private Sub ButtonHelp_Click(sender As Object, e As EventArgs) Handles ButtonHelp.Click, LinkLabelHelp.Click, PictureHelp.Click
		LaunchApplication_by_File("Explorer", "http://www.manual.example/Page_8_Advance.htm#SubInstaller", True, ProcessWindowStyle.Normal, False)
	End Sub
	Private Sub ButtonInstallPath_Click(sender As Object, e As EventArgs) Handles ButtonInstallPath.Click
		Dim buf As String
		buf = OpenFolder("サブインストール先", TextPath.Text, Environment.SpecialFolder.Desktop, True)
		If buf = "" Then Exit Sub
		TextPath.Text = buf
	End Sub

	Private Sub ButtonEdit_Click(sender As Object, e As EventArgs) Handles ButtonEdit.Click
		Dim buf As String
		' The sample list is written only when no list exists yet, so an edited list is never
		' overwritten.
		If Not File.Exists(FileMulti) Then
			buf = ""
			buf &= "//--------" & vbTab & "多重起動管理リスト" & vbCrLf
			buf &= "//" & vbTab & "[フォルダ名],[ショートカット名]の順で"",""区切りで羅列して下さい。" & vbCrLf
			buf &= "//" & vbTab & "・例：TalveBexForYahoo,Yahoo用SDD" & vbCrLf
			buf &= "//" & vbTab & "・行の先頭に、""//""をつけると、コメントとなります。" & vbCrLf
			buf &= "//" & vbTab & "・スペースや記号は使用しないで下さい。" & vbCrLf
			buf &= "//" & vbTab & "・フォルダ名は英数字のみにして下さい。" & vbCrLf
			buf &= "//" & vbCrLf
			buf &= "//" & vbTab & "！！以下はサンプルです。削除して、任意の設定に変更して下さい！！" & vbCrLf
			buf &= "//" & vbCrLf
			buf &= "TalveBexForOmni7,オムニ７用SDD" & vbCrLf
			buf &= "TalveBexForRakuten,楽天用SDD" & vbCrLf
			buf &= "TalveBexForAmazon,アマゾン用SDD" & vbCrLf
			WriteText(FileMulti, buf, Nothing)
		End If
		DispByEditor(FileMulti, True, "", "")
	End Sub

	Private Sub ButtonRefresh_Click(sender As Object, e As EventArgs) Handles ButtonRefresh.Click
		Dim flg As Boolean
		flg = Multiplex_Load(True)
		Multiplex_Disp()
		If flg Then ButtonExec.Enabled = True
	End Sub

	Private Sub ButtonExec_Click(sender As Object, e As EventArgs) Handles ButtonExec.Click
		Dim cnt As Integer
		Dim Folder As String
		' DataMult is Nothing whenever the last read failed, so nothing is built from a half-read
		' list.
		If IsNothing(DataMult) Then
			MsgBox("リストが読み込まれていません。リストの編集や確認を行ってから、実行して下さい。", MsgBoxStyle.Exclamation)
			Exit Sub
		End If
		For cnt = 0 To UBound(DataMult)
			With DataMult(cnt)
				Folder = TextPath.Text & "\" & .Folder
				MakeFolder(Folder)
				' Clearing old executables first lets the File.Move rename succeed on a rerun,
				' because File.Move fails when the target name already exists.
				MyFil.Delete(Folder & "\*.exe")
				MyFil.CopyToFolder(AppPath & "\TalveBex.exe", Folder & "\")
				File.Move(Folder & "\TalveBex.exe", Folder & "\" & .Folder & ".exe")
				MyFil.CopyToFolder(AppPath & "\*.dll", Folder & "\")
				' SaveHere.INI is rewritten empty on every run.
				WriteText(Folder & "\SaveHere.INI", "", Nothing)
				' Settings and task files are copied only when absent, so a rerun keeps each
				' copy's own data.
				If Not File.Exists(Folder & "\SYSTEM.INI") Then
					MyFil.CopyToFolder(DataPath & "\SYSTEM.INI", Folder & "\")
				End If
				If Not File.Exists(Folder & "\TaskList.DAT") Then
					MyFil.CopyToFolder(DataPath & "\TaskList.DAT", Folder & "\")
				End If
				MakeShortCut(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory) & "\" & .ShortCutFileName & ".Lnk", _
							Folder & "\" & .Folder & ".exe", _
							Folder & "\", _
							"", _
							"", _
							"", _
							1, _
							"自動注文アプリ・ショップディンドン")
			End With
		Next
		MsgBox("サブインストールを完了しました。確認してみて下さい。", MsgBoxStyle.Information)
	End Sub

	Private Sub ButtonConfirm_Click(sender As Object, e As EventArgs) Handles ButtonConfirm.Click
		LaunchApplication_by_File("Explorer", TextPath.Text, True, ProcessWindowStyle.Normal, False)
	End Sub

	Private Sub ButtonExit_Click(sender As Object, e As EventArgs) Handles ButtonExit.Click
		' The chosen path is stored and saved only here; closing the window any other way discards
		' it.
		Program.OptSubInstallPath = TextPath.Text
		SaveInit("")
		Me.Close()
	End Sub
	Private Sub ButtonBrowserPath_Click(sender As Object, e As EventArgs) Handles ButtonBrowserPath.Click
		TextPath.Text = DataPath & "\SubSDD"
	End Sub

	'マルチプレックスリスト表示
	Public Sub Multiplex_Disp()
		Dim cnt As Integer
		With GridMult
			' The grid is hidden while rows are rebuilt and stays hidden when no list is loaded.
			.Visible = False
			.Rows.Clear()
			If IsNothing(DataMult) = False Then
				' All rows are added at once and then filled by index: three entries give UBound 2
				' and three rows.
				.Rows.Add(UBound(DataMult) + 1)

				For cnt = 0 To UBound(DataMult)
					With GridMult.Rows(cnt)
						.Cells("cSHORTCUT").Value = DataMult(cnt).ShortCutFileName
						.Cells("cEXENAME").Value = DataMult(cnt).Folder
					End With
				Next
				.Visible = True
			End If
		End With
	End Sub


	Private Function Multiplex_Load(Optional ByVal FlgErr As Boolean = False) As Boolean
		Dim result As Boolean
		Dim buf() As String
		Dim buf2() As String
		Dim cnt As Integer
		Dim i As Integer
		result = True
		' Clearing first means every failure path leaves DataMult as Nothing.
		DataMult = Nothing
		If Not File.Exists(FileMulti) Then
			result = False
			If FlgErr Then MsgBox("""サブインストール.txt"" ファイルがありません。" & vbCrLf & "先にリスト編集を行って下さい。", MsgBoxStyle.Exclamation)
		Else
			buf = ReadToken(FileMulti, Nothing, 0, True, True)
			If IsNothing(buf) Then
				result = False
				If FlgErr Then MsgBox("ファイルの読み込みに失敗しました。" & vbCrLf & "・リストを編集中のまま、保存していない。" & vbCrLf & "・有効な設定が一つもない。" & vbCrLf & "などの問題があります。", MsgBoxStyle.Exclamation)
			Else
				On Error GoTo ErrInst
				Erase DataMult
				For cnt = 0 To UBound(buf)
					' The first field becomes the folder and the second the shortcut name, and
					' further fields are ignored. A line "A,B" gives folder A and shortcut B. A
					' line "A" has no buf2(1), so the read jumps to ErrInst.
					buf2 = Split(buf(cnt), ",")
					ReDim Preserve DataMult(i)
					DataMult(i).Folder = buf2(0)
					DataMult(i).ShortCutFileName = buf2(1)
					i += 1
				Next
				On Error GoTo 0
				Return result
ErrInst:
				' The error path erases everything read so far and returns False, so no entries
				' from a partly valid file are kept.
				result = False
				Erase DataMult
				If FlgErr Then
					MsgBox("ファイルの書式にミスがありました。" & vbCrLf & "・"",""(カンマ)で区切っていない。" & vbCrLf & "・パラメータを二つ設定していない。" & vbCrLf & "などの問題があります。", MsgBoxStyle.Exclamation)
					On Error GoTo 0
				End If
			End If

		End If
		Return result
	End Function
End Class
