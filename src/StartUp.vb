Module StartUp

    <STAThread>
    Public Sub Main()
		Dim r, s, t, b As String
		InitCommon(1)
		' The count includes this process, so more than one means another copy is running.
		' Under Mono the other copies are named after their host (mono-sgen), with this exe in their command line.
		Dim Hosts() As Process = Array.FindAll(Process.GetProcessesByName("mono-sgen"), Function(p) p.Id <> Process.GetCurrentProcess.Id AndAlso IO.File.ReadAllText("/proc/" & p.Id & "/cmdline").Contains(Process.GetCurrentProcess.ProcessName & ".exe"))
		If Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName).Length + Hosts.Length > 1 Then
			If CommandLine_CheckAccord("/context") <> "" Then
				r = AppPath & "\TalveBex.exe"
				s = "TALVEBEX *"
				t = CommandLine_GetPull("/url", "")
				b = "WindowsForms10.EDIT.app.0.???????_r??_ad1"
				Conbinate_SendText(r, s, t, b)
				End
			End If
			' Without /multi, answering No stops this copy.
			If CommandLine_CheckAccord("/multi") = "" Then
				If MsgBox("本アプリケーションは、既に起動しています。推奨できませんが、二重起動しますか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No Then End
			End If
		End If
		Dim _major, _minor, _build As Integer
		_major = 0 : _minor = 0 : _build = 0 : b = ""
		Windows_GetVersion(_major, _minor, _build, b)
		If CommandLine_CheckAccord("/order") <> "" Then IsBat = True

		SystemFont(0) = ChoiceSystemFont(False)
		SystemFont(1) = ChoiceSystemFontMonoSpace()

		Application.EnableVisualStyles()
		' SetCompatibleTextRenderingDefault throws if any window already exists, so both calls
		' must stay before FormMain is first touched.
		Application.SetCompatibleTextRenderingDefault(False)
		Application.Run(My.Forms.FormMain)
	End Sub
End Module
