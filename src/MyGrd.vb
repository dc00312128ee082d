' Helpers for a WinForms DataGridView: they build columns from a format string or one at a time,
' write tab- and CRLF-separated text into cells, colour cell ranges, hide repeated values while
' painting, and save or load the grid as delimited text. ResizeRowStop must be paired with
' ResizeRowRestart, either by passing back the returned modes or through the module fields that
' hold one saved state. Cell addresses are always (column, row).
Option Explicit On

Imports System.IO
Imports System.Drawing
Imports System.Windows.Forms

Module MyGrd

	''' <summary>
	''' Each "|"-separated entry becomes one column whose name and header are the entry text; an
	''' optional leading "&lt;", "&gt;" or "^" sets left, right or centre alignment and is stripped
	''' first.
	''' </summary>
	Public Sub Grid_FormatString(Grd As DataGridView, Fmt As String)
		'----- 列の設定
		Dim I As Integer

		Dim ListStr() As String = Strings.Split(Fmt, "|")
		Dim ListAlign(UBound(ListStr)) As String

		For I = 0 To UBound(ListStr)
			' Entries without a prefix leave ListAlign at Nothing, so no Case matches below and
			' that column keeps its default alignment.
			If ListStr(I).Length > 0 AndAlso ListStr(I).Substring(0, 1) Like "[<>^]" Then
				ListAlign(I) = ListStr(I).Substring(0, 1)
				ListStr(I) = ListStr(I).Substring(1, ListStr(I).Length - 1)
			End If
		Next I

		With Grd
			' Setting ColumnCount replaces the grid's columns with exactly one per entry.
			.ColumnCount = UBound(ListStr) + 1

			For I = 0 To UBound(ListStr)
				'Align
				.Columns(I).Name = ListStr(I)
				.Columns(I).HeaderText = ListStr(I)
				' Width is 8 pixels per character of the stripped name, e.g. "^Code" gives the
				' header "Code", centred, 32 pixels wide.
				.Columns(I).Width = ListStr(I).Length * 8
				Select Case ListAlign(I)
					Case "^" ' Center
						.Columns(I).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
					Case "<" ' Left
						.Columns(I).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
					Case ">" ' Right
						.Columns(I).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
				End Select
			Next I
		End With
	End Sub

	''' <summary>
	''' Row order from SelectedRows follows the grid's selection, so Dir None returns that order
	''' unchanged; Descending sorts and then reverses, which suits deleting rows from the bottom up.
	''' </summary>
	Public Function GetSelectedRowsIndex(Grd As DataGridView, Optional Dir As System.Windows.Forms.SortOrder = SortOrder.None) As Integer()
		Dim Ret As Integer() = {}

		' Each selected row's Index is collected into Ret through MyArr.AddInt; with nothing
		' selected the empty array is returned.
		For Each Row As DataGridViewRow In Grd.SelectedRows
			MyArr.AddInt(Ret, Row.Index)
		Next
		Select Case Dir
			Case SortOrder.Ascending
				Array.Sort(Ret)
			Case SortOrder.Descending
				Array.Sort(Ret)
				Array.Reverse(Ret)
			Case Else
		End Select
		Return Ret
	End Function

	''' <summary>
	''' A new row is appended and Mes is split on tabs: the first field becomes the row header and
	''' the rest fill the cells from column 0 through SetClipH.
	''' </summary>
	Public Sub AddRow(Grd As DataGridView, Mes As String, Optional yy As Integer = -1)
		With Grd
			Dim n As Integer = .Rows.Add

			.Rows(n).HeaderCell.Value = MyStr.GeToken(Mes, vbTab, 0)
			Mes = MyStr.CutToken(1, Mes, "", vbTab, True)
			MyGrd.SetClipH(Grd, 0, n, Mes)
		End With
	End Sub

	''' <summary>
	''' Writes one tab-separated line across row yy from column xx; fields past the last column are
	''' dropped, e.g. xx=3 with 5 columns and "a&lt;TAB&gt;b&lt;TAB&gt;c" puts a in column 3, b in
	''' column 4 and drops c.
	''' </summary>
	Public Sub SetClipH(Grd As DataGridView, xx As Integer, yy As Integer, Mes As String)
		Dim Cels() As String = Strings.Split(Mes, vbTab)
		Dim I As Integer

		With Grd
			For I = 0 To UBound(Cels)
				If .ColumnCount <= (xx + I) Then
					Exit For
				End If
				Grd(xx + I, yy).Value = Cels(I)
			Next I
		End With
	End Sub

	''' <summary>
	''' Like SetClipH, but lines split on vbCrLf go to successive rows from yy; no rows are added,
	''' so paste stops entirely at the last existing row.
	''' </summary>
	Public Sub SetClip(Grd As DataGridView, xx As Integer, yy As Integer, Mes As String)
		Dim Rows() As String = Strings.Split(Mes, vbCrLf)
		Dim I As Integer, J As Integer

		With Grd
			For J = 0 To UBound(Rows)
				If .RowCount <= (yy + J) Then
					Exit Sub
				End If
				Dim Cels() As String = Strings.Split(Rows(J), vbTab)
				For I = 0 To UBound(Cels)
					If .ColumnCount <= (xx + I) Then
						Exit For
					End If
					Grd(xx + I, yy + J).Value = Cels(I)
				Next I
			Next J
		End With
	End Sub

	''' <summary>
	''' Replacing the cell object means any earlier value or style on that cell is lost.
	''' </summary>
	Public Sub Grid_SetPicture(Grd As DataGridView, x0 As Integer, y0 As Integer, Img As Image, Optional Alm As DataGridViewContentAlignment = DataGridViewContentAlignment.MiddleLeft)
		Dim ImgCel As New DataGridViewImageCell
		' The cell at (x0, y0) is replaced by an image cell that shows Img with the alignment Alm.
		ImgCel.ValueIsIcon = False 'Image=False  icon=True 
		ImgCel.Value = Img
		' Zoom keeps the image's aspect ratio while fitting it into the cell.
		ImgCel.ImageLayout = DataGridViewImageCellLayout.Zoom 'Normal Stretch Zoom
		ImgCel.Style.Alignment = Alm
		Grd(x0, y0) = ImgCel
	End Sub

	'列内の上下で重複した値のセルは罫線を表示しない
	Public Sub CellMergeRow(Grd As DataGridView, ByRef e As DataGridViewCellPaintingEventArgs, Optional FlgVis As Boolean = False)
		'新規行なら何もしない
		If Grd.Rows(e.RowIndex).IsNewRow Then
			Exit Sub
		End If
		'現在のセルの値
		Dim CurCell As Object = Grd(e.ColumnIndex, e.RowIndex).Value
		'上のセルの値
		Dim AboveCell As Object = Nothing
		If e.RowIndex > 0 Then
			AboveCell = Grd(e.ColumnIndex, e.RowIndex - 1).Value
		End If
		'下のセルの値
		Dim BelowCell As Object = Nothing
		' The last row (and row 0 for the cell above) keeps Nothing as its neighbour, and
		' Object.Equals treats two Nothing values as equal, so empty cells at the edges also count
		' as matches.
		If e.RowIndex < Grd.Rows.Count - 1 Then
			BelowCell = Grd(e.ColumnIndex, e.RowIndex + 1).Value
		End If

		'上ないし下と同じなら境界線を表示しない
		If System.Object.Equals(CurCell, BelowCell) Then
			' Removing only the bottom border joins a cell to an equal cell below it, forming one
			' visual block per run of equal values.
			e.AdvancedBorderStyle.Bottom = DataGridViewAdvancedCellBorderStyle.None
		End If
		If System.Object.Equals(CurCell, AboveCell) Then
			' With FlgVis True the first displayed scrolling row still draws its value, so a run
			' scrolled partly out of view remains labelled.
			If FlgVis = False OrElse Grd.FirstDisplayedScrollingRowIndex <> e.RowIndex Then
				'セルが選択されているか調べる
				Dim FlgS As Boolean = ((e.State And DataGridViewElementStates.Selected) <> 0)
				'セルの背景のみ描画する
				e.PaintBackground(e.CellBounds, FlgS)
				' Handled stops the default painting, so the repeated value and its content are
				' not drawn over the background.
				e.Handled = True
			End If
		End If
	End Sub

	''' <summary>
	''' A colour left as Nothing is not touched, so either colour can be set alone.
	''' </summary>
	Public Sub Point(Grd As DataGridView, xx As Integer, yy As Integer, Optional Col_F As Color? = Nothing, Optional Col_B As Color? = Nothing)
		If Not IsNothing(Col_F) Then
			Grd.Item(xx, yy).Style.ForeColor = Col_F
		End If
		If Not IsNothing(Col_B) Then
			Grd.Item(xx, yy).Style.BackColor = Col_B
		End If
	End Sub

	''' <summary>
	''' x2 or y2 of -1 means the same as x1 or y1, e.g. Fill(g, 2, 3, , 5, , Color.Red) colours
	''' column 2, rows 3 to 5; the bounds are inclusive and must lie inside the grid.
	''' </summary>
	Public Sub Fill(Grd As DataGridView, x1 As Integer, y1 As Integer, Optional x2 As Integer = -1, Optional y2 As Integer = -1, Optional Col_F As Color? = Nothing, Optional Col_B As Color? = Nothing, Optional FlgDch As Boolean = True)
		Dim xx As Integer
		Dim yy As Integer

		' With neither colour given, nothing happens and the grid is not hidden.
		If (IsNothing(Col_F) = False) OrElse (IsNothing(Col_B) = False) Then
			If x2 = -1 Then
				x2 = x1
			End If
			If y2 = -1 Then
				y2 = y1
			End If

			With Grd
				'***** 再描画指定 *****
				If FlgDch Then
					' Hiding the grid while many cell styles change avoids redrawing it per cell;
					' FlgDch False keeps it visible, e.g. when the caller already suspended
					' drawing.
					.Visible = False
				End If

				'***** 文字色 *****
				If (IsNothing(Col_F) = False) Then
					For xx = x1 To x2
						For yy = y1 To y2
							.Item(xx, yy).Style.ForeColor = Col_F
						Next yy
					Next xx
				End If

				'***** 背景色 *****
				If (IsNothing(Col_B) = False) Then
					For xx = x1 To x2
						For yy = y1 To y2
							.Item(xx, yy).Style.BackColor = Col_B
						Next yy
					Next xx
				End If

				'***** 再描画指定 *****
				If FlgDch Then
					.Visible = True
				End If
			End With
		End If
	End Sub


	''' <summary>
	''' Pos below 0 appends, otherwise the column is inserted at Pos; the returned value is the
	''' column's index either way.
	''' </summary>
	Public Function AddColumnTextBox(Grd As DataGridView, Nam As String, Ali As DataGridViewContentAlignment, Wid As Integer, Optional Pos As Integer = -1, Optional Header As String = "") As Integer
		Dim NewCol As New DataGridViewTextBoxColumn
		Dim Pp As Integer

		If Pos < 0 Then
			Pp = Grd.Columns.Add(NewCol)
		Else
			Grd.Columns.Insert(Pos, NewCol)
			Pp = Pos
		End If
		Grd.Columns(Pp).Name = Nam
		Grd.Columns(Pp).DefaultCellStyle.Alignment = Ali
		Grd.Columns(Pp).HeaderText = Header
		Grd.Columns(Pp).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
		Grd.Columns(Pp).HeaderCell.Style.WrapMode = DataGridViewTriState.False
		Grd.Columns(Pp).SortMode = DataGridViewColumnSortMode.NotSortable
		' Wid -2 makes the column fill remaining width, -1 sizes it to its cell contents excluding
		' the header, and any other value is a fixed pixel width.
		Select Case Wid
			Case -2
				Grd.Columns(Pp).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
			Case -1
				Grd.Columns(Pp).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
			Case Else
				Grd.Columns(Pp).Width = Wid
		End Select
		Return Pp
	End Function

	Public Function AddColumnImage(Grd As DataGridView, Nam As String, Wid As Integer, Optional Pos As Integer = -1, Optional Header As String = "") As Integer
		Dim NewCol As New DataGridViewImageColumn
		Dim Pp As Integer

		If Pos < 0 Then
			Pp = Grd.Columns.Add(NewCol)
		Else
			Grd.Columns.Insert(Pos, NewCol)
			Pp = Pos
		End If
		Grd.Columns(Pp).Name = Nam
		Grd.Columns(Pp).Resizable = DataGridViewTriState.False
		' A NullValue of Nothing makes empty image cells draw blank rather than a placeholder
		' image.
		Grd.Columns(Pp).DefaultCellStyle.NullValue = Nothing
		Grd.Columns(Pp).HeaderText = Header
		Grd.Columns(Pp).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
		Grd.Columns(Pp).SortMode = DataGridViewColumnSortMode.NotSortable
		Grd.Columns(Pp).Width = Wid
		Return Pp
	End Function

	Private ListResizeMode() As DataGridViewAutoSizeColumnMode
	Private HeadResizeMode As DataGridViewRowHeadersWidthSizeMode

	''' <summary>
	''' Turns off automatic sizing of the row headers and every column and returns the previous
	''' modes, with the header mode passed back through HedMod, so that the caller can restore them
	''' through ResizeRowRestart.
	''' </summary>
	Public Function ResizeRowStop(Grd As DataGridView, ByRef HedMod As DataGridViewRowHeadersWidthSizeMode) As DataGridViewAutoSizeColumnMode()
		Dim I As Integer

		With Grd

			Dim ListMode(.Columns.Count - 1) As DataGridViewAutoSizeColumnMode

			HedMod = Grd.RowHeadersWidthSizeMode
			.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
			For I = 0 To .Columns.Count - 1
				ListMode(I) = .Columns(I).AutoSizeMode
				.Columns(I).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
			Next
			Return ListMode
		End With
	End Function
	''' <summary>
	''' Saves the previous modes into the module fields instead, so only one grid's state is held at
	''' a time and a second call before ResizeRowRestart overwrites it.
	''' </summary>
	Public Function ResizeRowStop(Grd As DataGridView) As DataGridViewAutoSizeColumnMode()
		Dim I As Integer

		With Grd
			ReDim ListResizeMode(.Columns.Count - 1)

			HeadResizeMode = Grd.RowHeadersWidthSizeMode
			.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
			For I = 0 To .Columns.Count - 1
				ListResizeMode(I) = .Columns(I).AutoSizeMode
				.Columns(I).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
			Next
		End With
		Return ListResizeMode
	End Function

	''' <summary>
	''' List must have an entry for every current column, so columns must not be added between the
	''' stop and restart calls.
	''' </summary>
	Public Sub ResizeRowRestart(Grd As DataGridView, HedMod As DataGridViewRowHeadersWidthSizeMode, List() As DataGridViewAutoSizeColumnMode)
		Dim I As Integer

		With Grd
			For I = 0 To .Columns.Count - 1
				.Columns(I).AutoSizeMode = List(I)
			Next
			.RowHeadersWidthSizeMode = HedMod
		End With
	End Sub
	Public Sub ResizeRowRestart(Grd As DataGridView)
		Dim I As Integer

		With Grd
			For I = 0 To Grd.Columns.Count - 1
				.Columns(I).AutoSizeMode = ListResizeMode(I)
			Next
			.RowHeadersWidthSizeMode = HeadResizeMode
		End With
	End Sub

	Public Sub SaveCSV(Grd As DataGridView, FileName As String, Optional Enc As System.Text.Encoding = Nothing, Optional Dlm As String = ",", Optional x0 As Integer = 0, Optional y0 As Integer = 0, Optional x1 As Integer = -1, Optional y1 As Integer = -1)
		Dim xx As Integer, yy As Integer

		If IsNothing(Enc) Then
			' Without an explicit encoding the file is written as Shift-JIS.
			Enc = System.Text.Encoding.GetEncoding("Shift-JIS")
		End If
		Using st As StreamWriter = New StreamWriter(FileName, False, Enc)
			With Grd
				If x1 = -1 Then
					x1 = .ColumnCount - 1
				End If
				If y1 = -1 Then
					' When the grid shows the new-row placeholder it is left out, e.g. RowCount 11
					' with a new row gives y1 = 9.
					y1 = .RowCount - 1 - If(.NewRowIndex >= 0, 1, 0)
				End If
				For yy = y0 To y1
					For xx = x0 To x1
						' Every value is written inside double quotes with its own quotes doubled, and Nothing becomes "".
						st.Write("""" & Replace(CStr(Grd(xx, yy).Value), """", """""") & """")
						If xx <> x1 Then
							st.Write(Dlm)
						End If
					Next xx
					st.WriteLine("")
				Next yy
			End With
			st.Close()
		End Using
	End Sub


	Public Sub LoadCSV(Grd As DataGridView, FileName As String, Optional Enc As System.Text.Encoding = Nothing, Optional Dlm As String = ",", Optional x0 As Integer = 0, Optional y0 As Integer = 0, Optional x1 As Integer = -1, Optional y1 As Integer = -1)
		'-------------------------------------
		'   CSVファイル(レコード境界改行)のインポート
		'-------------------------------------
		Dim I As Integer

		' Existing rows are cleared before loading; columns are kept and must already be defined,
		' because each line is added as a row of them.
		Grd.Rows.Clear()

		If IsNothing(Enc) Then
			Enc = System.Text.Encoding.GetEncoding("Shift-JIS")
		End If
		Using fs = New StreamReader(FileName, Enc)
			Do Until fs.EndOfStream
				Dim Buf As String = fs.ReadLine		' 1レコード読み込み
				' Each line read is one record; it is split on Dlm by MyStr.Get_Token, and
				' StrExcludeDblQuart is then applied to each token.
				Dim datas() As String = MyStr.Get_Token(Buf, Dlm, False, False, True, False, "(", ")", 1)

				For I = 0 To datas.Length - 1
					datas(I) = MyStr.StrExcludeDblQuart(datas(I))
				Next I
				Grd.Rows.Add(datas)
			Loop
			fs.Close()
		End Using

		Dim xx As Integer, yy As Integer

		' Cells in checkbox columns were loaded as text, so they are converted with CBool: "True"
		' or "1" becomes True, and text that cannot convert becomes False.
		For xx = 0 To Grd.Columns.Count - 1
			If TypeOf Grd.Columns(xx) Is DataGridViewCheckBoxColumn Then
				For yy = 0 To Grd.Rows.Count - 1
					Try
						Grd(xx, yy).Value = CBool(Grd(xx, yy).Value)
					Catch ex As Exception
						Grd(xx, yy).Value = False
					End Try
				Next yy
			End If
		Next xx
	End Sub
End Module
