''' <summary>
''' Plays and stops sound files. SoundPlay tries the .NET wave player first and passes any file it
''' rejects to MediaPlay. MediaPlay drives MCI through command strings and remembers the file in
''' LastMediaFile, so MediaStop and GetMediaLength can fall back to that file when called without a
''' path.
''' </summary>
Module MyMed
	Dim LastMediaFile As String

	Public Sub SoundPlay(ByRef FileSound As String)
		If Not IO.File.Exists(FileSound) Then Exit Sub
		
		Try
			My.Computer.Audio.Play(FileSound)
		Catch ex As InvalidOperationException
			Call MediaPlay(FileSound)
		End Try
	End Sub
	
	Public Sub SoundStop()
		Call My.Computer.Audio.Stop
	End Sub
	
	Public Sub MediaPlay(ByRef FileSound As String)
		Dim Cmd, Ret As String
		
		If Not IO.File.Exists(FileSound) Then Exit Sub
		
		Try
			Cmd="Play """ & MyFil.GetShortFileName(FileSound) & """"
			Ret=Nothing
			Call mciSendString(Cmd, Ret, 0, 0)
		Catch
		End Try
		' This is recorded after the Try whatever the outcome, because the Try swallows every
		' error.
		LastMediaFile=FileSound
	End Sub
	
	Public Sub MediaStop(Optional ByRef FileSound As String="")
		If FileSound="" Then
			FileSound=LastMediaFile
		End If
		If Not IO.File.Exists(FileSound) Then Exit Sub
		
		Dim Cmd, Ret As String
		
		Cmd="Close """ & MyFil.GetShortFileName(FileSound) & """"
		Ret=""
		Call mciSendString(Cmd, Ret, 0, 0)
	End Sub
	
	Function GetMediaLength(Optional ByRef FileSound As String="") As Double
		If FileSound="" Then
			FileSound=LastMediaFile
		End If
		Dim Buf As String
		Buf=New String(vbNullChar, 255)
		Dim Cmd As String = "status " & MyFil.GetShortFileName(FileSound) & " length"
		Call mciSendString(Cmd, Buf, Len(Buf), 0)
		' Val reads only the leading digits and stops at the first null or other character, so an
		' empty reply gives 0.
		GetMediaLength=Val(Buf)
	End Function
End Module
