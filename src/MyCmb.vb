Option Strict On

Module MyCmb

	'*********************************************************
	'*  メンバー関数 (ComboBox)
	'*
	'　Sub	SetValue(Cmb, Value, DefaultIndex)		値の項目を選択、無ければ既定
	'　Sub	Load(Cmb, FileName, Flg1, Flg2, Flg3, Enc)	ファイルから項目を読む(1行1項目)
	'　Sub	Save(Cmb, FileName, Flg, Enc)			項目をファイルへ(1行1項目)
	'　Sub	History(Cmb, Flg)						入力文字列を履歴の先頭へ
	'　Sub	RemoveText(Cmb, Txt)					その文字列の項目を削除
	'*********************************************************

	Private Const HISTORY_MAX As Integer = 100          '履歴の上限

	''' <summary>
	''' Selects the item equal to Value; without one, the item at DefaultIndex (none when out of range).
	''' </summary>
	Public Sub SetValue(Cmb As ComboBox, Value As String, DefaultIndex As Integer)
		If Cmb Is Nothing Then Exit Sub
		Dim Idx As Integer = IndexOfText(Cmb, Value)
		If Idx < 0 Then Idx = If(DefaultIndex >= 0 AndAlso DefaultIndex < Cmb.Items.Count, DefaultIndex, -1)
		Cmb.SelectedIndex = Idx
	End Sub

	''' <summary>
	''' Fills the items from a text file, one item a line, read with MyFil.ReadToken
	''' (Enc Nothing = Shift_JIS). Flg1: drop "//" comment lines. Flg2: drop blank lines.
	''' Flg3: add to the items already there (False clears them first). A missing or unreadable
	''' file leaves no items to add.
	''' </summary>
	Public Sub Load(Cmb As ComboBox, FileName As String, Flg1 As Boolean, Flg2 As Boolean, Flg3 As Boolean, Enc As System.Text.Encoding)
		If Cmb Is Nothing Then Exit Sub
		If Not Flg3 Then Cmb.Items.Clear()
		If FileName = "" OrElse Not System.IO.File.Exists(FileName) Then Exit Sub

		Dim Lin() As String
		Try
			Lin = MyFil.ReadToken(FileName, Enc, 0, Flg1, Flg2)
		Catch ex As Exception
			Exit Sub                                    '読めない履歴は捨てる
		End Try
		If Lin Is Nothing Then Exit Sub

		Cmb.BeginUpdate()
		For Each S As String In Lin
			Cmb.Items.Add(S)
		Next
		Cmb.EndUpdate()
	End Sub

	''' <summary>
	''' Writes the items to a text file, one a line (Enc Nothing = Shift_JIS). Flg: append to the
	''' file (False overwrites it).
	''' </summary>
	Public Sub Save(Cmb As ComboBox, FileName As String, Flg As Boolean, Enc As System.Text.Encoding)
		If Cmb Is Nothing OrElse FileName = "" Then Exit Sub
		Dim Sb As New System.Text.StringBuilder
		For Each Itm As Object In Cmb.Items
			Sb.Append(CStr(Itm)).Append(vbCrLf)
		Next
		If Flg Then
			If Enc Is Nothing Then Enc = System.Text.Encoding.GetEncoding("Shift_JIS")
			My.Computer.FileSystem.WriteAllText(FileName, Sb.ToString(), True, Enc)
		Else
			MyFil.WriteText(FileName, Sb.ToString(), Enc)
		End If
	End Sub

	''' <summary>
	''' Puts the current Text at the top of the items (blank text is ignored) and keeps at most
	''' HISTORY_MAX items. Flg True: an equal earlier item is removed, so the text moves to the top.
	''' Flg False: a text already in the list is left where it is. The Text stays as typed.
	''' </summary>
	Public Sub History(Cmb As ComboBox, Flg As Boolean)
		If Cmb Is Nothing Then Exit Sub
		Dim Txt As String = Cmb.Text
		If Trim(Txt) = "" Then Exit Sub

		Dim Idx As Integer = IndexOfText(Cmb, Txt)
		If Idx >= 0 AndAlso Not Flg Then Exit Sub
		If Idx = 0 Then Exit Sub                        '既に先頭

		Cmb.BeginUpdate()
		If Idx > 0 Then Cmb.Items.RemoveAt(Idx)
		Cmb.Items.Insert(0, Txt)
		While Cmb.Items.Count > HISTORY_MAX
			Cmb.Items.RemoveAt(Cmb.Items.Count - 1)
		End While
		Cmb.EndUpdate()
		' Removing the selected item clears the Text, so it is put back.
		If Cmb.Text <> Txt Then Cmb.Text = Txt
	End Sub

	''' <summary>
	''' Removes every item equal to Txt.
	''' </summary>
	Public Sub RemoveText(Cmb As ComboBox, Txt As String)
		If Cmb Is Nothing Then Exit Sub
		For i As Integer = Cmb.Items.Count - 1 To 0 Step -1
			If CStr(Cmb.Items(i)) = Txt Then Cmb.Items.RemoveAt(i)
		Next
	End Sub

	' 文字列の一致する項目(大文字小文字も区別)、無ければ -1
	Private Function IndexOfText(Cmb As ComboBox, Txt As String) As Integer
		If Txt Is Nothing Then Return -1
		For i As Integer = 0 To Cmb.Items.Count - 1
			If String.Equals(CStr(Cmb.Items(i)), Txt, StringComparison.Ordinal) Then Return i
		Next
		Return -1
	End Function

End Module
