' Finds and controls running processes. Process_GetID turns a process name into the first matching
' id, which Process_Finish then opens and terminates. WaitForInputIdleProcess and
' Process_GetID_InList work from ids the caller already holds.
Imports System
Imports System.Runtime.InteropServices

Module MyPrc
	''' <summary>
	''' Returns -1 when no process has this name; with several matches only the first entry's id is
	''' used.
	''' </summary>
	Public Function Process_GetID(Optional ByVal FileName As String="") As Integer
		Dim St() As System.Diagnostics.Process
		
	    St = System.Diagnostics.Process.GetProcessesByName(FileName)
	    If St.Length<=0 Then
	    	Process_GetID=-1
	    	Exit Function
	    End If
	    
	    Process_GetID=St(0).Id
	End Function
	
	''' <summary>
	''' Idx counts from zero over only the entries whose class name equals Cls. For classes A, B, A
	''' and Idx 1, the third entry is returned; -1 if too few match.
	''' </summary>
	Function Process_GetID_InList(ByRef List() As Integer, ByVal Cls As String, ByVal Idx As Integer) As Long
		Dim Cnt, i As Integer
		
		Cnt=0
		For i = 0 To UBound(List)
			If MyFrm.MyGetClassName(List(i))=Cls Then
				If Idx=Cnt Then
					Process_GetID_InList=List(i)
					Exit Function
				End If
				Cnt=Cnt+1
			End If
		Next
		Process_GetID_InList=-1
	End Function
	
	Public Sub WaitForInputIdleProcess(ByVal ProcId As Integer, Optional ByVal Lim As Integer = 65535)
		Const SYNCHRONIZE As Integer=&H100000
		
		Dim h As Integer
		
		h=OpenProcess(SYNCHRONIZE, 0, ProcId)
		If h <> 0 Then
			Call WaitForInputIdle(h, Lim)
			Call CloseHandle(h)
		End If
	End Sub
	
	Public Function Process_Finish(ByVal FileName As String) As Boolean
		Const PROCESS_TERMINATE As Integer = &H1
		Const PROCESS_QUERY_INFORMATION As Integer = &H400
		Dim PrsHand As Integer
		Dim Pid, Ret As Integer
		
		Pid=Process_GetID(FileName)
		PrsHand=OpenProcess(PROCESS_QUERY_INFORMATION Or PROCESS_TERMINATE, 0, Pid)
		
		'プロセスの終了
		If PrsHand = 0 Then 
			Process_Finish=False
		Else
			Ret = TerminateProcess(PrsHand, 0)
			CloseHandle(PrsHand)
			' True only when TerminateProcess reports success; once opened, the handle is closed
			' either way.
			If Ret<>0 Then 
				Process_Finish=True
			Else
				Process_Finish=False
			End If
		End If
	End Function

End Module
