' Stand-in for the COM library IWshRuntimeLibrary ("Windows Script Host Object Model"): WshShell.CreateShortcut,
' IWshShortcut and IWshURLShortcut, as src/mShortCut.vb uses them. Save writes a freedesktop launcher ([Desktop Entry], UTF-8) at
' the shortcut's path instead of a .lnk: Exec= target and arguments (a .exe target is started with mono, with
' MONO_IOMAP=all for its backslash paths), Path= working folder, Comment= description, Name= the file's name.
' CreateShortcut on an existing launcher (or .url file) reads it back.
Imports System.Collections.Generic

Namespace IWshRuntimeLibrary

	Public Interface IWshShortcut
		Property TargetPath As String
		Property Arguments As String
		Property WorkingDirectory As String
		Property Hotkey As String
		Property WindowStyle As Integer
		Property Description As String
		Property IconLocation As String
		Sub Save()
	End Interface

	Public Interface IWshURLShortcut
		Property TargetPath As String
	End Interface

	<Runtime.InteropServices.ProgId("WScript.Shell")>
	Public Class WshShell
		Public Function CreateShortcut(PathLink As String) As Object
			Return New WshShortcut(PathLink)
		End Function
	End Class

	Public Class WshShortcut
		Implements IWshShortcut, IWshURLShortcut
		Public Property TargetPath As String = "" Implements IWshShortcut.TargetPath, IWshURLShortcut.TargetPath
		Public Property Arguments As String = "" Implements IWshShortcut.Arguments
		Public Property WorkingDirectory As String = "" Implements IWshShortcut.WorkingDirectory
		Public Property Hotkey As String = "" Implements IWshShortcut.Hotkey
		Public Property WindowStyle As Integer = 1 Implements IWshShortcut.WindowStyle
		Public Property Description As String = "" Implements IWshShortcut.Description
		Public Property IconLocation As String = "" Implements IWshShortcut.IconLocation
		Public ReadOnly Property FullName As String

		Public Sub New(PathLink As String)
			FullName = PathLink
			If Not IO.File.Exists(PathLink) Then Exit Sub
			For Each Ln As String In IO.File.ReadAllLines(PathLink)
				Dim Eq As Integer = Ln.IndexOf("="c)
				If Eq <= 0 Then Continue For
				Dim V As String = Unescape(Ln.Substring(Eq + 1))
				Select Case Ln.Substring(0, Eq).Trim()
					Case "X-WSH-TargetPath", "URL" : TargetPath = V
					Case "X-WSH-Arguments" : Arguments = V
					Case "Path" : WorkingDirectory = V
					Case "Comment" : Description = V
				End Select
			Next
		End Sub

		Public Sub Save() Implements IWshShortcut.Save
			Dim Target As String = TargetPath.Replace("\", "/")
			Dim Exec As String = Quote(Target)
			If Target.EndsWith(".exe", StringComparison.OrdinalIgnoreCase) Then Exec = "env MONO_IOMAP=all mono " & Exec
			For Each A As String In SplitArguments(Arguments)
				Exec &= " " & Quote(A)
			Next
			Dim Icon As String = Split(IconLocation, ",")(0)
			Dim L As New List(Of String) From {"[Desktop Entry]", "Type=Application",
				"Name=" & Escape(IO.Path.GetFileNameWithoutExtension(FullName.Replace("\", "/"))),
				"Comment=" & Escape(Description), "Exec=" & Escape(Exec), "Path=" & Escape(WorkingDirectory.Replace("\", "/")),
				"Terminal=false", "X-WSH-TargetPath=" & Escape(TargetPath), "X-WSH-Arguments=" & Escape(Arguments)}
			If Icon <> "" Then L.Add("Icon=" & Escape(Icon.Replace("\", "/")))
			IO.File.WriteAllText(FullName, String.Join(vbLf, L.ToArray()) & vbLf, New Text.UTF8Encoding(False))
		End Sub

		' A Windows command line cut into its arguments (blanks outside double quotes part them; "" is a quote).
		Private Shared Function SplitArguments(Cmd As String) As List(Of String)
			Dim Ret As New List(Of String), Cur As New Text.StringBuilder, InQ, Have As Boolean
			For i As Integer = 0 To If(Cmd, "").Length - 1
				Dim C As Char = Cmd(i)
				If C = """"c Then
					If InQ AndAlso i + 1 < Cmd.Length AndAlso Cmd(i + 1) = """"c Then Cur.Append(C) : i += 1 Else InQ = Not InQ
					Have = True
				ElseIf (C = " "c OrElse C = vbTab) AndAlso Not InQ Then
					If Have Then Ret.Add(Cur.ToString()) : Cur.Length = 0 : Have = False
				Else
					Cur.Append(C) : Have = True
				End If
			Next
			If Have Then Ret.Add(Cur.ToString())
			Return Ret
		End Function

		' One argument of Exec, quoted as the Desktop Entry specification asks.
		Private Shared Function Quote(A As String) As String
			Return """" & A.Replace("\", "\\").Replace("""", "\""").Replace("`", "\`").Replace("$", "\$") & """"
		End Function

		' A string value of a Desktop Entry file.
		Private Shared Function Escape(S As String) As String
			Return If(S, "").Replace("\", "\\").Replace(vbLf, "\n").Replace(vbCr, "\r").Replace(vbTab, "\t")
		End Function

		Private Shared Function Unescape(S As String) As String
			Dim B As New Text.StringBuilder
			For i As Integer = 0 To S.Length - 1
				If S(i) = "\"c AndAlso i + 1 < S.Length Then
					i += 1
					B.Append(If(S(i) = "n"c, vbLf, If(S(i) = "r"c, vbCr, If(S(i) = "t"c, vbTab, If(S(i) = "s"c, " ", S(i).ToString())))))
				Else
					B.Append(S(i))
				End If
			Next
			Return B.ToString()
		End Function
	End Class

End Namespace
