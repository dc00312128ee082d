''' <summary>
''' Helpers for WinForms TextBox and RichTextBox controls: appending lines with a length cap,
''' forward and backward search that selects and scrolls to the match, and painting matches red and
''' bold. The search functions start from the control's current selection, so calling them
''' repeatedly steps from match to match. TextBox searches return a 1-based position, the
''' RichTextBox forward search returns Find's 0-based index, and every search returns -1 on a miss.
''' </summary>
Module MyText

	Public Sub TextBox_Print(ByVal Obj As TextBox, ByVal Mes As String, Optional ByVal Lim As Integer = 20000)
		'TextBox에 문자열 출력하기
		'최대 출력가능한 문자열이 Lim인것을 초과하면 앞부분을 줄여서 출력한다.
		'Print 메서드역할을 한다.
		With Obj
			Dim s As String
			Dim i As Integer
			s = .Text & vbCrLf & Mes
			' Once the text reaches Lim, only the last Lim characters are kept, then everything
			' through the first CRLF is dropped so the box starts on a whole line. For example,
			' with Lim=10 and CR at position 4, Right(s, 10-4-1) keeps the 5 characters after the
			' LF.
			If Lim <= Len(s) Then
				s = Right(s, Lim)
				'가장 가까운카람턴문자의 위치
				i = InStr(1, s, vbCrLf)
				If i Then s = Right(s, Len(s) - i - 1)
			End If
			.Text = s
			.SelectionStart = .Text.Length
			.ScrollToCaret()
		End With
	End Sub

	Public Sub TextBox_Print(ByVal Obj As RichTextBox, ByVal Mes As String, Optional ByVal Lim As Integer = 10000)
		'TextBox에 문자열 출력하기
		'최대 출력가능한 문자열이 Lim인것을 초과하면 앞부분을 줄여서 출력한다.
		'Print 메서드역할을 한다.
		With Obj
			Dim s As String
			Dim i As Integer
			s = .Text & vbCrLf & Mes
			If Lim <= Len(s) Then
				s = Right(s, Lim)
				'가장 가까운카람턴문자의 위치
				i = InStr(1, s, vbLf)
				If i Then s = Right(s, Len(s) - i)
			End If
			.Text = s
			' The caret goes to the start of the last line, not to the end of the text.
			.SelectionStart = Math.Max(0, .Text.LastIndexOf(vbLf))
			.ScrollToCaret()
		End With
	End Sub

	Public Function TextBox_Search(ByVal Obj As TextBox, ByVal Wrd As String) As Integer
		'찾지못하면 음수
		With Obj
			Dim s As Integer
			s = .SelectionStart
			' SelectionStart is 0-based and InStr is 1-based, so s+2 starts one character past the
			' current selection and skips the match already selected. Only an empty caret at 0
			' searches from the very start.
			If s = 0 And .SelectionLength = 0 Then s = 1 Else s = s + 2
			TextBox_Search = InStr(s, .Text, Wrd)
			If TextBox_Search Then
				.SelectionStart = TextBox_Search - 1
				.SelectionLength = Len(Wrd)
				.ScrollToCaret()
			Else
				TextBox_Search = -1
			End If
		End With
	End Function

	Public Function TextBox_SearchReverse(ByVal Obj As TextBox, ByVal Wrd As String) As Integer
		'찾지못하면 음수
		With Obj
			Dim s As Integer
			s = .SelectionStart
			' Adding 1 turns the 0-based caret into InStrRev's 1-based start.
			If s = 0 Then s = 1 Else s = s + 1
			TextBox_SearchReverse = InStrRev(.Text, Wrd, s)
			If TextBox_SearchReverse Then
				.SelectionStart = TextBox_SearchReverse - 1
				.SelectionLength = Len(Wrd)
				.ScrollToCaret()
			Else
				TextBox_SearchReverse = -1
			End If
		End With
	End Function

	Public Function TextBox_Search(ByVal Obj As RichTextBox, ByVal Wrd As String) As Integer
		With Obj
			If Wrd = "" Then
				TextBox_Search = -1
			Else
				' Guarding against a start at or beyond TextLength keeps Find from being given an
				' out-of-range position. Find itself selects the match.
				TextBox_Search = If(.SelectionStart < .TextLength, .Find(Wrd, .SelectionStart + 1, RichTextBoxFinds.None), -1)
				If TextBox_Search >= 0 Then
					.SelectionLength = Len(Wrd)
					.ScrollToCaret()
				End If
			End If
		End With
	End Function

	Public Function TextBox_SearchReverse(ByVal Obj As RichTextBox, ByVal Wrd As String) As Integer
		'찾지못하면 음수
		With Obj
			If Wrd = "" Then
				TextBox_SearchReverse = -1
			Else
				Dim s As Integer
				s = .SelectionStart
				If s = 0 Then s = 1 Else s = s + 1
				TextBox_SearchReverse = InStrRev(.Text, Wrd, s)
				If TextBox_SearchReverse Then
					.SelectionStart = TextBox_SearchReverse - 1
					.SelectionLength = Len(Wrd)
					.ScrollToCaret()
				Else
					TextBox_SearchReverse = -1
				End If
			End If
		End With
	End Function

	Public Function TextBox_PaintWord(ByVal Obj As RichTextBox, ByVal Wrd As String, Optional ByVal Dlm As String = ",") As Integer
		'주어진 단어, 문장을 찾아 빨간색 볼드 처리를 합니다.
		Dim i As Integer = 0
		Dim ii As Integer
		Dim iiMin As Integer = Integer.MaxValue
		' The user's selection is saved so it can be restored after the painting loop moves it.
		Dim p1 As Integer = Obj.SelectionStart
		Dim p2 As Integer = Obj.SelectionLength
		Obj.Visible = False
		Obj.Enabled = False
		' The whole text is reset to plain, uncolored regular style before any match is painted.
		Obj.SelectAll()
		Obj.SelectionColor = SystemColors.WindowText
		If Not IsNothing(Obj.SelectionFont) Then
			Obj.SelectionFont = New System.Drawing.Font(Obj.SelectionFont.Name, Obj.SelectionFont.Size, FontStyle.Regular)
		End If

		Dim SplWrd As String() = Split(Wrd, Dlm)
		' Wrd contains no Dlm, so it is searched as a single string.
		If UBound(SplWrd) < 1 Then
			Do
				If i = 0 Then
					i = 1
				Else
					i = i + 1
				End If
				ii = InStr(i, Obj.Text, Wrd)
				If ii Then
					If ii < iiMin Then iiMin = ii
					Obj.SelectionStart = ii - 1
					Obj.SelectionLength = Len(Wrd)
					Obj.SelectionColor = Color.Red
					Obj.SelectionFont = New System.Drawing.Font(Obj.SelectionFont.Name, Obj.SelectionFont.Size, FontStyle.Bold)
					' The next pass starts one past this match, so overlapping matches are painted
					' too.
					i = ii
				Else
					Exit Do
				End If
			Loop
		Else
			Dim STR As String = Join(SplWrd, ",")
			Dim l As Integer
			Do
				If i = 0 Then
					i = 1
				Else
					i = i + 1
				End If
				' The list is rejoined with commas whatever Dlm was, and l is then used as the
				' matched length.
				ii = InString(i, Obj.Text, STR, l, -1)
				If ii Then
					If ii < iiMin Then iiMin = ii
					Obj.SelectionStart = ii - 1
					Obj.SelectionLength = l
					Obj.SelectionColor = Color.Red
					Obj.SelectionFont = New System.Drawing.Font(Obj.SelectionFont.Name, Obj.SelectionFont.Size, FontStyle.Bold)
					i = ii
				Else
					Exit Do
				End If
			Loop
		End If

		Obj.SelectionStart = p1
		Obj.SelectionLength = p2
		Obj.Enabled = True
		Obj.Visible = True
		' Returns the smallest 1-based match position, or -1 if nothing matched.
		If iiMin = Integer.MaxValue Then iiMin = -1
		TextBox_PaintWord = iiMin
	End Function

End Module
