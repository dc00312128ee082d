Option Strict On

Module MyFrm

	'*********************************************************
	'*  メンバー関数
	'*
	'[フォント]
	'　Function	ChoiceSystemFont(Flg) As String
	'　Function	ChoiceSystemFontMonoSpace() As String
	'　Sub	Font_ChangeAll(Frm, FontName)
	'
	'[コントロール配列]
	'　Function	GetControlIndex(Ctrls, Ctrl) As Integer
	'
	'[ウィンドウ]
	'　Sub	Window_Shade(Frm, Bar, Status, BackHeight)
	'　Sub	Window_MoveInScreen(Frm, Left, Top, Width, Height)
	'　Sub	Window_Close(Caption)
	'　Function	FindWindowList(ClassName, Caption) As Integer()
	'　Function	Get_ChildWindowHandleList(hWnd) As Integer()
	'　Function	FindWindowHandleByPath(hWnd, PathTree) As Integer
	'　Function	MyGetClassName(hWnd) As String
	'*********************************************************

	Public SystemFont(1) As String                  '(0):UI font  (1):monospace font

	Private Const WM_CLOSE As Integer = &H10
	Private Const MAX_WINDOW As Integer = 100000    '列挙の打ち切り(スタンドインの無限ループ対策)
	Private Const SHADE_DEFAULT_HEIGHT As Integer = 600 '戻す高さが不明な時

	' Flg False: the designers' font (MS UI Gothic) first, so layouts keep their metrics.
	' Flg True: the newer Windows UI fonts first. Both fall back to the fonts of other systems.
	Private ReadOnly FONT_UI_STANDARD() As String = {"MS UI Gothic", "Meiryo UI", "Yu Gothic UI", "メイリオ", "Meiryo"}
	Private ReadOnly FONT_UI_MODERN() As String = {"Meiryo UI", "Yu Gothic UI", "メイリオ", "Meiryo", "MS UI Gothic"}
	Private ReadOnly FONT_UI_OTHER() As String = {"IPAPGothic", "IPAexGothic", "Noto Sans CJK JP", "Noto Sans JP", "TakaoPGothic", "VL PGothic", "Hiragino Sans", "Osaka"}
	' Windows gives localized names, so both spellings of MS Gothic are listed.
	Private ReadOnly FONT_MONO() As String = {"MS Gothic", "ＭＳ ゴシック", "IPAGothic", "Noto Sans Mono CJK JP", "TakaoGothic", "VL Gothic", "Osaka－等幅", "Consolas", "DejaVu Sans Mono"}

#Region "フォント"
	''' <summary>
	''' Returns an installed UI font that can show Japanese. Flg True prefers Meiryo UI / Yu Gothic UI,
	''' False the designers' MS UI Gothic. Without any of them, SystemFonts.DefaultFont.
	''' </summary>
	Public Function ChoiceSystemFont(Flg As Boolean) As String
		Dim Nam As String = FindInstalledFont(If(Flg, FONT_UI_MODERN, FONT_UI_STANDARD))
		If Nam = "" Then Nam = FindInstalledFont(FONT_UI_OTHER)
		If Nam = "" Then Nam = SystemFonts.DefaultFont.Name
		Return Nam
	End Function

	''' <summary>
	''' Returns an installed monospace font (Japanese-capable ones first), else the generic monospace family.
	''' </summary>
	Public Function ChoiceSystemFontMonoSpace() As String
		Dim Nam As String = FindInstalledFont(FONT_MONO)
		If Nam = "" Then Nam = FontFamily.GenericMonospace.Name
		Return Nam
	End Function

	' 候補の中で最初にインストールされているフォント名。無ければ""。
	Private Function FindInstalledFont(Names() As String) As String
		Dim Fam() As FontFamily = FontFamily.Families
		For Each Nam As String In Names
			For Each F As FontFamily In Fam
				If String.Compare(F.Name, Nam, StringComparison.OrdinalIgnoreCase) = 0 Then Return F.Name
			Next
		Next
		Return ""
	End Function

	''' <summary>
	''' Sets the font family of the form and of all its child controls (menus, toolbar items, grid
	''' cell styles too), keeping each size and style. FontName "" means SystemFont(0).
	''' A control already showing the monospace SystemFont(1) keeps it (callers set that font
	''' themselves, FormDebug.ListAttr).
	''' </summary>
	Public Sub Font_ChangeAll(Frm As Form, FontName As String)
		If Frm Is Nothing Then Exit Sub
		If FontName = "" Then FontName = SystemFont(0)
		If FontName = "" Then FontName = ChoiceSystemFont(False)
		Frm.SuspendLayout()
		Font_ChangeControl(Frm, FontName)
		Frm.ResumeLayout(True)
	End Sub

	Private Sub Font_ChangeControl(Ctl As Control, FontName As String)
		' A child that inherits the parent's font has already followed, so only fonts of another
		' family are replaced; that keeps the inheritance.
		If IsChangeFont(Ctl.Font, FontName) Then Ctl.Font = ReFont(Ctl.Font, FontName)

		If TypeOf Ctl Is ToolStrip Then
			Font_ChangeItems(DirectCast(Ctl, ToolStrip).Items, FontName)
		End If
		If TypeOf Ctl Is DataGridView Then
			Font_ChangeGrid(DirectCast(Ctl, DataGridView), FontName)
		End If
		If Ctl.ContextMenuStrip IsNot Nothing Then
			Font_ChangeControl(Ctl.ContextMenuStrip, FontName)
		End If

		For Each Chl As Control In Ctl.Controls
			Font_ChangeControl(Chl, FontName)
		Next
	End Sub

	Private Sub Font_ChangeItems(Items As ToolStripItemCollection, FontName As String)
		For Each Itm As ToolStripItem In Items
			If IsChangeFont(Itm.Font, FontName) Then Itm.Font = ReFont(Itm.Font, FontName)
			If TypeOf Itm Is ToolStripDropDownItem Then
				Dim Drp As ToolStripDropDownItem = DirectCast(Itm, ToolStripDropDownItem)
				If Drp.HasDropDownItems Then Font_ChangeControl(Drp.DropDown, FontName)
			End If
		Next
	End Sub

	Private Sub Font_ChangeGrid(Grd As DataGridView, FontName As String)
		Dim Sty() As DataGridViewCellStyle = {Grd.DefaultCellStyle, Grd.ColumnHeadersDefaultCellStyle, Grd.RowHeadersDefaultCellStyle,
												Grd.RowsDefaultCellStyle, Grd.AlternatingRowsDefaultCellStyle}
		For Each S As DataGridViewCellStyle In Sty
			If S IsNot Nothing AndAlso S.Font IsNot Nothing AndAlso IsChangeFont(S.Font, FontName) Then S.Font = ReFont(S.Font, FontName)
		Next
		For Each Col As DataGridViewColumn In Grd.Columns
			If Col.HasDefaultCellStyle AndAlso Col.DefaultCellStyle.Font IsNot Nothing AndAlso IsChangeFont(Col.DefaultCellStyle.Font, FontName) Then
				Col.DefaultCellStyle.Font = ReFont(Col.DefaultCellStyle.Font, FontName)
			End If
		Next
	End Sub

	Private Function IsChangeFont(Fnt As Font, FontName As String) As Boolean
		If Fnt Is Nothing Then Return False
		If Fnt.Name = FontName Then Return False
		If SystemFont(1) <> "" AndAlso Fnt.Name = SystemFont(1) Then Return False     '等幅はそのまま
		Return True
	End Function

	Private Function ReFont(Fnt As Font, FontName As String) As Font
		Return New Font(FontName, Fnt.Size, Fnt.Style, Fnt.Unit, Fnt.GdiCharSet)
	End Function
#End Region

#Region "コントロール配列"
	''' <summary>
	''' Index of Ctrl (an event's sender) in the control array, -1 when it is not in it.
	''' </summary>
	Public Function GetControlIndex(Ctrls As Control(), Ctrl As Object) As Integer
		If Ctrls Is Nothing OrElse Ctrl Is Nothing Then Return -1
		For i As Integer = 0 To UBound(Ctrls)
			If Ctrls(i) Is Ctrl Then Return i
		Next
		Return -1
	End Function
#End Region

#Region "ウィンドウ"
	''' <summary>
	''' Toggles the shade: shaded, the client area shows only the toolbar and the status bar
	''' (when visible) under the title; the height to restore is kept in BackHeight.
	''' Shaded means ClientSize.Height = Bar.Height + Status.Height, the state Order.vb tests
	''' before it calls this again to restore.
	''' </summary>
	Public Sub Window_Shade(Frm As Form, Bar As ToolStrip, Status As StatusStrip, ByRef BackHeight As Integer)
		If Frm Is Nothing OrElse Bar Is Nothing Then Exit Sub
		If Frm.WindowState = FormWindowState.Minimized Then Exit Sub

		Dim Shd As Integer = Bar.Height
		If Status IsNot Nothing AndAlso Status.Visible Then Shd += Status.Height
		Dim Frame As Integer = Frm.Height - Frm.ClientSize.Height       'タイトルと枠

		If Frm.ClientSize.Height <= Shd Then
			'戻す
			Frm.Height = If(BackHeight > Frame + Shd, BackHeight, SHADE_DEFAULT_HEIGHT)
			Window_MoveInScreen(Frm, Integer.MinValue, Integer.MinValue, Integer.MinValue, Integer.MinValue)
		Else
			'畳む
			If Frm.WindowState = FormWindowState.Maximized Then Frm.WindowState = FormWindowState.Normal
			BackHeight = Frm.Height
			Frm.Height = Frame + Shd
		End If
	End Sub

	''' <summary>
	''' Sets the bounds (Integer.MinValue keeps that value) and keeps the window inside the
	''' working area of its screen. The invisible frame of Windows 10 (MySys.Windows10_WidthDiff)
	''' may stay outside at the left, right and bottom. Only a normal window is moved.
	''' </summary>
	Public Sub Window_MoveInScreen(Frm As Form, Left As Integer, Top As Integer, Width As Integer, Height As Integer)
		If Frm Is Nothing Then Exit Sub
		If Frm.WindowState <> FormWindowState.Normal Then Exit Sub

		If Left = Integer.MinValue Then Left = Frm.Left
		If Top = Integer.MinValue Then Top = Frm.Top
		If Width = Integer.MinValue Then Width = Frm.Width
		If Height = Integer.MinValue Then Height = Frm.Height

		Dim Wa As Rectangle = Screen.FromRectangle(New Rectangle(Left, Top, Math.Max(Width, 1), Math.Max(Height, 1))).WorkingArea
		Dim Mg As Integer = Math.Max(0, -MySys.Windows10_WidthDiff \ 2)         '見えない枠

		Width = Math.Min(Width, Wa.Width + Mg * 2)
		Height = Math.Min(Height, Wa.Height + Mg)
		If Left + Width > Wa.Right + Mg Then Left = Wa.Right + Mg - Width
		If Left < Wa.Left - Mg Then Left = Wa.Left - Mg
		If Top + Height > Wa.Bottom + Mg Then Top = Wa.Bottom + Mg - Height
		If Top < Wa.Top Then Top = Wa.Top

		Frm.StartPosition = FormStartPosition.Manual           '初回表示で既定位置に戻されないように
		Frm.SetBounds(Left, Top, Width, Height)
	End Sub

	''' <summary>
	''' Posts WM_CLOSE to every top-level window whose caption equals Caption (not a pattern).
	''' </summary>
	Public Sub Window_Close(Caption As String)
		If Caption = "" Then Exit Sub
		Dim h As Integer = 0
		For N As Integer = 1 To MAX_WINDOW
			Dim Nxt As Integer = API.FindWindowEx(0, h, Nothing, Caption)
			If Nxt = 0 OrElse Nxt = h Then Exit For
			h = Nxt
			Call API.PostMessage(h, WM_CLOSE, 0, 0)
		Next
	End Sub

	''' <summary>
	''' Handles of the top-level windows whose class is ClassName ("" = any, case-insensitive) and
	''' whose caption matches the Like pattern Caption ("" = any). Nothing when none.
	''' </summary>
	Public Function FindWindowList(ClassName As String, Caption As String) As Integer()
		Dim Lst As New List(Of Integer)
		For Each h As Integer In EnumChild(0)
			If ClassName <> "" AndAlso String.Compare(MyGetClassName(h), ClassName, StringComparison.OrdinalIgnoreCase) <> 0 Then Continue For
			If Caption <> "" AndAlso Not (MyGetWindowText(h) Like Caption) Then Continue For
			Lst.Add(h)
		Next
		If Lst.Count = 0 Then Return Nothing
		Return Lst.ToArray()
	End Function

	''' <summary>
	''' All descendants of hWnd (children, their children ...), depth first. Nothing when none.
	''' </summary>
	Public Function Get_ChildWindowHandleList(hWnd As Integer) As Integer()
		Dim Lst As New List(Of Integer)
		AddDescendant(hWnd, Lst)
		If Lst.Count = 0 Then Return Nothing
		Return Lst.ToArray()
	End Function

	''' <summary>
	''' Follows PathTree, class-name Like patterns separated by "\", from hWnd: each step takes the
	''' first descendant of the window found so far whose class matches. 0 when a step fails.
	''' </summary>
	Public Function FindWindowHandleByPath(hWnd As Integer, PathTree As String) As Integer
		If PathTree = "" Then Return 0
		Dim Cur As Integer = hWnd
		For Each Pat As String In Split(PathTree, "\")
			If Pat = "" Then Continue For
			Dim Hit As Integer = 0
			Dim Lst As New List(Of Integer)
			AddDescendant(Cur, Lst)
			For Each h As Integer In Lst
				If MyGetClassName(h) Like Pat Then Hit = h : Exit For
			Next
			If Hit = 0 Then Return 0
			Cur = Hit
		Next
		Return If(Cur = hWnd, 0, Cur)
	End Function

	''' <summary>
	''' The window class name of hWnd, "" when unknown.
	''' </summary>
	Public Function MyGetClassName(hWnd As Integer) As String
		Dim Buf As String = Space(256)
		Dim Ln As Integer = API.GetClassName(hWnd, Buf, Buf.Length)
		Return CutBuffer(Buf, Ln)
	End Function

	' キャプションの取得
	Private Function MyGetWindowText(hWnd As Integer) As String
		Dim Buf As String = Space(1024)
		Dim Ln As Integer = API.GetWindowText(hWnd, Buf, Buf.Length)
		Return CutBuffer(Buf, Ln)
	End Function

	' API の返す長さでバッファを切る(NUL以降も捨てる)
	Private Function CutBuffer(Buf As String, Ln As Integer) As String
		If Buf Is Nothing OrElse Ln <= 0 Then Return ""
		Buf = Strings.Left(Buf, Math.Min(Ln, Buf.Length))
		Dim p As Integer = InStr(Buf, vbNullChar)
		If p > 0 Then Buf = Strings.Left(Buf, p - 1)
		Return Buf
	End Function

	' 直下の子ウィンドウ (hParent = 0 ならトップレベル)
	Private Function EnumChild(hParent As Integer) As List(Of Integer)
		Dim Lst As New List(Of Integer)
		Dim h As Integer = 0
		For N As Integer = 1 To MAX_WINDOW
			Dim Nxt As Integer = API.FindWindowEx(hParent, h, Nothing, Nothing)
			If Nxt = 0 OrElse Nxt = h OrElse Lst.Contains(Nxt) Then Exit For
			Lst.Add(Nxt)
			h = Nxt
		Next
		Return Lst
	End Function

	' 子孫を深さ優先で追加
	Private Sub AddDescendant(hWnd As Integer, Lst As List(Of Integer))
		If hWnd = 0 Then Exit Sub
		For Each h As Integer In EnumChild(hWnd)
			If Lst.Contains(h) Then Continue For
			Lst.Add(h)
			AddDescendant(h, Lst)
		Next
	End Sub
#End Region

End Module
