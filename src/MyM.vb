''' <summary>
''' Gathers small WinForms helpers in separate modules: image-list lookup, HTTP downloads through
''' MSXML2 COM request objects, image copying and resizing, control tweaks, text box logging and
''' search, and tool strip sizing. The download functions work on module-level request objects that
''' the matching ReadyTDNet routine creates, and they read proxy, user-agent and extra headers from
''' MyWeb. Each download clears ErrTimeout first and sets it only when its asynchronous wait runs
''' past TimeLimit. The search and highlight helpers move the control's selection to a match and
''' scroll to it, so the caller sees the result in the control as well as in the returned position.
''' </summary>
Module MyImg

    ''' <summary>
    ''' Returns the zero-based index of the first image whose key equals Key, or -1 when no key
    ''' matches.
    ''' </summary>
    Public Function GetIndexByKey(Obj As ImageList, Key As String) As Integer
        If Obj.Images.Count < 0 Then Return -1
        For ii As Integer = 0 To Obj.Images.Count - 1
            If Obj.Images.Keys(ii) = Key Then Return ii
        Next
        Return -1
    End Function
End Module

Module MyMSX
    ''' <summary>
    ''' Shared by both Download_ByMSXML2 functions; every call reuses this one instance, so a new
    ''' open replaces whatever request it held.
    ''' </summary>
    Public DownloadMsx As MSXML2.XMLHTTP60
    Public DownloadSrv As MSXML2.ServerXMLHTTP
    ''' <summary>
    ''' Reflects only the latest download call, because each call resets it before doing anything
    ''' else.
    ''' </summary>
    Public ErrTimeout As Boolean

    ''' <summary>
    ''' Must run before Download_ByServerXML or its _Ex variant, which use DownloadSrv without
    ''' creating it.
    ''' </summary>
    Public Sub ReadyTDNet_ByServerXML()
        DownloadSrv = Nothing
        DownloadSrv = New MSXML2.ServerXMLHTTP60
    End Sub

    ''' <summary>
    ''' Must run before the Download_ByMSXML2 functions, which use DownloadMsx without creating it.
    ''' </summary>
    Public Sub ReadyTDNet_ByMSXML2()
        DownloadMsx = Nothing
        DownloadMsx = New MSXML2.XMLHTTP60
    End Sub


    ''' <summary>
    ''' Returns the response bytes only for status 200; any other status, or a timeout, leaves the
    ''' function without a Return, so the result is Nothing.
    ''' </summary>
    Public Function Download_ByServerXML(ByVal Url As String, Optional ByVal Method As String = "GET", Optional ByVal FlgASync As Boolean = False, Optional ByVal TimeLimit As Integer = 1000 * 15) As Byte()
        Dim tcStart As Integer = Environment.TickCount
        ErrTimeout = False
        ' From here any failing step is skipped and the next line runs, so a failed open or send
        ' surfaces only as a non-200 status or a Nothing result.
        On Error Resume Next
        With DownloadSrv
            .open(Method, Url, FlgASync)
            ' TimeLimit is in milliseconds and bounds all four phases, which is what limits a
            ' synchronous call.
            .setTimeouts(TimeLimit, TimeLimit, TimeLimit, TimeLimit)
            .setRequestHeader("Expires", "0")
            .setRequestHeader("Cache-Control", "no-store, no-cache, must-revalidate")
            .setRequestHeader("Cache-Control", "post-check=0, pre-check=0")
            If MyWeb.AssignProxy <> "" Then
                .setProxy(2, MyWeb.AssignProxy, "")
            End If
            If MyWeb.UserAgent <> "" Then
                .setRequestHeader("User-Agent", MyWeb.UserAgent)
            End If
            .send()
            ' In async mode it polls until readyState 4 (done), pumping messages with DoEvents so
            ' the UI stays live. Other event handlers can run during the wait. Example: TimeLimit
            ' 15000 and a start tick of 1000 abort once TickCount passes 16000.
            If FlgASync Then
                While .readyState <> 4
                    Application.DoEvents()
                    If TimeLimit < (Environment.TickCount - tcStart) Then
                        .abort()
                        ErrTimeout = True
                        Exit Function
                    End If
                End While
            End If
        End With
        If DownloadSrv.status = 200 Then
            Return DownloadSrv.responseBody
        End If
    End Function

    ''' <summary>
    ''' Like Download_ByServerXML, plus the headers in MyWeb.HeaderEdge and an optional save of the
    ''' body to FileName.
    ''' </summary>
    Public Function Download_ByServerXML_Ex(ByVal Url As String, Optional FileName As String = "", Optional ByVal Method As String = "GET", Optional ByVal FlgASync As Boolean = False, Optional ByVal TimeLimit As Integer = 1000 * 15) As Byte()
        Dim TickCnt As Integer = Environment.TickCount
        ErrTimeout = False
        On Error Resume Next
        With DownloadSrv
            .open(Method, Url, FlgASync)
            .setTimeouts(TimeLimit, TimeLimit, TimeLimit, TimeLimit)
            .setRequestHeader("Expires", "0")
            .setRequestHeader("Cache-Control", "no-store, no-cache, must-revalidate")
            .setRequestHeader("Cache-Control", "post-check=0, pre-check=0")
            ' HeaderEdge entries go after the cache headers and before User-Agent, so a non-empty
            ' MyWeb.UserAgent is set after any User-Agent in HeaderEdge.
            For Each ky As String In MyWeb.HeaderEdge.AllKeys
                .setRequestHeader(ky, MyWeb.HeaderEdge(ky))
            Next
            If MyWeb.AssignProxy <> "" Then
                .setProxy(2, MyWeb.AssignProxy, "")
            End If
            If MyWeb.UserAgent <> "" Then
                .setRequestHeader("User-Agent", MyWeb.UserAgent)
            End If
            .send()
            If FlgASync Then
                While .readyState <> 4
                    Application.DoEvents()
                    If TimeLimit < (Environment.TickCount - TickCnt) Then
                        .abort()
                        ErrTimeout = True
                        Exit Function
                    End If
                End While
            End If
        End With
        If DownloadSrv.status = 200 Then
            Dim Dat() As Byte = DownloadSrv.responseBody
            If FileName <> "" Then
                ' WriteAllBytes creates or overwrites FileName. If it throws, the error is skipped
                ' and Dat is still returned.
                IO.File.WriteAllBytes(FileName, Dat)
            End If
            Return Dat
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Unlike the server variant, it never calls setTimeouts, so TimeLimit only matters in async
    ''' mode, through the polling loop.
    ''' </summary>
    Public Function Download_ByMSXML2(ByVal Url As String, Optional ByVal Method As String = "GET", Optional ByVal FlgASync As Boolean = False, Optional ByVal TimeLimit As Integer = 1000 * 15) As Byte()
        Dim tcStart As Integer = Environment.TickCount
        ErrTimeout = False
        On Error Resume Next
        With DownloadMsx
            .open(Method, Url, FlgASync)
            .setRequestHeader("Expires", "0")
            .setRequestHeader("Cache-Control", "no-store, no-cache, must-revalidate")
            .setRequestHeader("Cache-Control", "post-check=0, pre-check=0")
            If MyWeb.AssignProxy <> "" Then
                ' setProxy is reached late-bound through CObj rather than through the typed
                ' interface.
                CObj(DownloadMsx).setProxy(2, MyWeb.AssignProxy, "")
            End If
            If MyWeb.UserAgent <> "" Then
                .setRequestHeader("User-Agent", MyWeb.UserAgent)
            End If
            .send()
            If FlgASync Then
                While .readyState <> 4
                    Application.DoEvents()
                    If TimeLimit < (Environment.TickCount - tcStart) Then
                        .abort()
                        ErrTimeout = True
                        Exit Function
                    End If
                End While
            End If
        End With
        If DownloadMsx.status = 200 Then
            Return DownloadMsx.responseBody
        End If
    End Function


    ''' <summary>
    ''' Combines Download_ByMSXML2 with the HeaderEdge headers and the optional file save of
    ''' Download_ByServerXML_Ex.
    ''' </summary>
    Public Function Download_ByMSXML2_Ex(ByVal Url As String, Optional ByVal FileName As String = "", Optional ByVal Method As String = "GET", Optional ByVal FlgASync As Boolean = False, Optional ByVal TimeLimit As Integer = 1000 * 15) As Byte()
        Dim TickCnt As Integer = Environment.TickCount
        ErrTimeout = False
        On Error Resume Next
        With DownloadMsx
            .open(Method, Url, FlgASync)
            .setRequestHeader("Expires", "0")
            .setRequestHeader("Cache-Control", "no-store, no-cache, must-revalidate")
            .setRequestHeader("Cache-Control", "post-check=0, pre-check=0")
            For Each ky As String In MyWeb.HeaderEdge.AllKeys
                .setRequestHeader(ky, MyWeb.HeaderEdge(ky))
            Next
            If MyWeb.AssignProxy <> "" Then
                CObj(DownloadMsx).setProxy(2, MyWeb.AssignProxy, "")
            End If
            If MyWeb.UserAgent <> "" Then
                .setRequestHeader("User-Agent", MyWeb.UserAgent)
            End If
            .send()
            If FlgASync Then
                While .readyState <> 4
                    Application.DoEvents()
                    If TimeLimit < (Environment.TickCount - TickCnt) Then
                        .abort()
                        ErrTimeout = True
                        Exit Function
                    End If
                End While
            End If
        End With
        If DownloadMsx.status = 200 Then
            Dim Dat() As Byte = DownloadMsx.responseBody
            If FileName <> "" Then
                IO.File.WriteAllBytes(FileName, Dat)
            End If
            Return Dat
        Else
            Return Nothing
        End If
    End Function

End Module

Module MyPicture

    ''' <summary>
    ''' Image.FromFile keeps the file locked until the image is disposed. Copying it into a new
    ''' Bitmap and disposing the original frees the file while the copy stays usable. The caller
    ''' owns the returned bitmap.
    ''' </summary>
    Public Function GetImageNoLock(ByVal FileName As String) As System.Drawing.Image
        Dim Img As Image = System.Drawing.Image.FromFile(FileName)
        GetImageNoLock = New System.Drawing.Bitmap(Img)
        Img.Dispose()
    End Function

    ''' <summary>
    ''' Draws the text in black one pixel right and down, then draws it in Col on top, giving a drop
    ''' shadow.
    ''' </summary>
    Public Sub Print_Shadow(Gr As Graphics, xx As Integer, yy As Integer, Txt As String, Fnt As Font, Col As Color)
        Gr.DrawString(Txt, Fnt, Brushes.Black, xx + 1, yy + 1)
        ' Only the coloured brush is created here and disposed. Brushes.Black is a shared system
        ' brush.
        Using br As New SolidBrush(Col)
            Gr.DrawString(Txt, Fnt, br, xx, yy)
        End Using
    End Sub

    ''' <summary>
    ''' Stretches all of Img to exactly Siz, ignoring aspect ratio. For example, 200x100 into 50x50
    ''' shrinks the width by 4 and the height by 2. Img is not disposed, and the caller owns the
    ''' result.
    ''' </summary>
    Public Function ResizeImage(ByVal Img As Image, ByVal Siz As Size) As Image
        Dim NewImg As Image = New Bitmap(Siz.Width, Siz.Height)
        Dim g As Graphics = Graphics.FromImage(NewImg)
        g.InterpolationMode = Drawing2D.InterpolationMode.High
        g.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
        g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        g.TextContrast = 12
        g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
        g.DrawImage(Img, 0, 0, NewImg.Width, NewImg.Height)
        ResizeImage = NewImg
        g.Dispose()
    End Function

    ''' <summary>
    ''' Centers Img unscaled on a new bitmap of size Siz. Uncovered parts of the canvas stay
    ''' transparent.
    ''' </summary>
    Public Function ChangeCanvasSize(ByVal Img As Image, ByVal Siz As Size) As Image
        Dim NewImg As Image = New Bitmap(Siz.Width, Siz.Height)
        Dim g As Graphics = Graphics.FromImage(NewImg)
        g.InterpolationMode = Drawing2D.InterpolationMode.High
        g.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
        g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        g.TextContrast = 12
        g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
        ' The offsets use integer division. Example: 100x80 on 120x120 lands at (10,20). When the
        ' canvas is smaller, the offset goes negative: 200 wide on 120 gives -40, cropping both
        ' sides evenly.
        g.DrawImage(Img, ((Siz.Width - Img.Width) \ 2), ((Siz.Height - Img.Height) \ 2))
        ChangeCanvasSize = NewImg
        g.Dispose()
    End Function

End Module

Module MyCtr
    ''' <summary>
    ''' DoubleBuffered is a protected Control property, so it is set through reflection with
    ''' NonPublic binding.
    ''' </summary>
    Public Sub EnableDoubleBuffering(Ctr As Control)
        Ctr.GetType().InvokeMember("DoubleBuffered", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.SetProperty, Nothing, Ctr, New Object() {True})
    End Sub

    ''' <summary>
    ''' Returns the index of the first checked button, or -1. An empty array has UBound -1, so the
    ''' loop is skipped.
    ''' </summary>
    Public Function GetCheckedRadioButtonIndex(Obj() As RadioButton) As Integer
        For ii As Integer = 0 To UBound(Obj)
            If Obj(ii).Checked Then
                Return ii
            End If
        Next
        Return -1
    End Function

    Public Sub Tab_AdjustEqualWidth(Obj As TabControl)
        ' Splits the client width evenly and takes 2 off each tab. Example: width 400 with 4 tabs
        ' gives 98. Zero tabs makes the integer division throw DivideByZeroException.
        Obj.ItemSize = New Size((Obj.ClientRectangle.Width \ Obj.TabCount) - 2, Obj.ItemSize.Height)
    End Sub

End Module

Module MyTxt
    ''' <summary>
    ''' With the default Lim, the message is appended. With any other Lim, the text is rebuilt and
    ''' trimmed to at most Lim characters, ending on whole lines. A line break always precedes Mes,
    ''' so an empty box starts with a blank line.
    ''' </summary>
    Public Sub TextBox_Print(Obj As TextBox, Mes As String, Optional Lim As Integer = Integer.MaxValue)
        With Obj
            Dim p1 As Integer
            Dim Txt As String
            If Lim <> Integer.MaxValue Then
                Txt = .Text & vbCrLf & Mes
                If Lim <= Len(Txt) Then
                    Txt = Right(Txt, Lim)
                    ' Drops everything through the first CRLF so no partial line remains. Example:
                    ' "ab\r\ncd" has p1=3, and Right(6-3-1) leaves "cd".
                    p1 = InStr(1, Txt, vbCrLf)
                    If p1 Then
                        Txt = Right(Txt, Len(Txt) - p1 - 1)
                    End If
                End If
                .Text = Txt
            Else
                ' AppendText adds to the end without replacing the existing text.
                .AppendText(vbCrLf & Mes)
            End If
            ' Putting the caret at the end and scrolling keeps the newest line visible.
            .SelectionStart = .Text.Length
            .ScrollToCaret()
        End With
    End Sub

    ''' <summary>
    ''' Always rebuilds the whole Text, capped at 10000 characters by default, which replaces any
    ''' existing formatting.
    ''' </summary>
    Public Sub TextBox_Print(Obj As RichTextBox, Mes As String, Optional Lim As Integer = 10000)
        With Obj
            Dim Txt = .Text & vbCrLf & Mes
            If Lim <= Len(Txt) Then
                Txt = Right(Txt, Lim)
                ' Cuts through the first LF. Example: "xy\nab" has p1=3, and Right(5-3) leaves
                ' "ab".
                Dim p1 = InStr(1, Txt, vbLf)
                If p1 Then
                    Txt = Right(Txt, Len(Txt) - p1)
                End If
            End If
            .Text = Txt
            ' Puts the caret on the last line break, so the final line shows. Max guards the -1
            ' returned when there is no LF.
            .SelectionStart = Math.Max(0, .Text.LastIndexOf(vbLf))
            .ScrollToCaret()
        End With
    End Sub

    ''' <summary>
    ''' Min, Max and Def are Objects, so numbers or strings both work. Trim turns them into the text
    ''' written back.
    ''' </summary>
    Public Sub OnlyNumeric(Obj As TextBox, Optional Min As Object = 0, Optional Max As Object = 10000, Optional Def As Object = 0, Optional Fmt As String = "0")
        Dim iStart As Integer = Obj.SelectionStart
        Dim Txt As String
        If Obj.Text = "" Then
            Obj.Text = Trim(Def)
            Obj.Enabled = True
            Exit Sub
        End If
        If Windows_GetLanguageID() = 17 Then
            Txt = StrConv(Obj.Text, VbStrConv.Narrow, 0) '全角→半角変換
        Else
            Txt = Obj.Text
        End If
        If IsNumeric(Txt) Then
            ' The parsed value and both bounds go to Get_InScope, and its result is formatted with
            ' Fmt.
            Dim NewNum As Decimal = Get_InScope(CDec(Txt), Min, Max)
            Obj.Text = Format(NewNum, Fmt)
            ' Setting Text moves the caret, so the caret is put back where the user was typing.
            Obj.SelectionStart = iStart
            Exit Sub
        End If
        Dim Buf As String = RemoveNotNumeric(Txt)
        ' Replace works on non-overlapping pairs: "1..5" becomes "1.5", but "1...5" becomes
        ' "1..5", which fails IsNumeric and falls back to Min.
        Buf = Replace(Buf, "..", ".")
        If Buf = "" Then
            Obj.Text = Trim(Min)
            Exit Sub
        End If
        If Not IsNumeric(Buf) Then
            Obj.Text = Trim(Min)
            Exit Sub
        End If
        Obj.Text = Format(Get_InScope(CDec(Buf), Min, Max), Fmt)
        Obj.SelectionStart = iStart
    End Sub

    ''' <summary>
    ''' Returns the 1-based position of the next match, or -1, and selects the match.
    ''' </summary>
    Public Function TextBox_Search(ByVal Obj As TextBox, ByVal Wrd As String) As Integer
        Dim iStart As Integer = Obj.SelectionStart
        ' SelectionStart is 0-based and InStr is 1-based. Adding 2 starts one character past the
        ' current selection's start, so a selected match is skipped. Example: a match at 0-based 5
        ' resumes at 1-based 7.
        If iStart = 0 AndAlso Obj.SelectionLength = 0 Then
            iStart = 1
        Else
            iStart += 2
        End If
        Dim ip As Integer = InStr(iStart, Obj.Text, Wrd)
        If ip = 0 Then
            Return -1
        End If
        Obj.SelectionStart = ip - 1
        Obj.SelectionLength = Len(Wrd)
        Obj.ScrollToCaret()
        Return ip
    End Function

    Public Function TextBox_SearchReverse(ByVal Obj As TextBox, ByVal Wrd As String) As Integer
        Dim iStart As Integer = Obj.SelectionStart
        ' Both branches give SelectionStart+1, the 1-based position of the selection start.
        If iStart = 0 Then
            iStart = 1
        Else
            iStart += 1
        End If
        ' InStrRev finds the last occurrence ending at or before iStart. Example: in "abcabc" with
        ' the second "abc" selected (start 3), iStart 4 finds position 1.
        Dim ip As Integer = InStrRev(Obj.Text, Wrd, iStart)
        If ip = 0 Then
            Return -1
        End If
        Obj.SelectionStart = ip - 1
        Obj.SelectionLength = Len(Wrd)
        Obj.ScrollToCaret()
        Return ip
    End Function

    ''' <summary>
    ''' Returns a 0-based index, unlike the TextBox overload, which returns a 1-based position. Find
    ''' itself selects the match.
    ''' </summary>
    Public Function TextBox_Search(ByVal Obj As RichTextBox, ByVal Wrd As String) As Integer
        If Wrd = "" Then
            Return -1
        End If
        ' Searches from one past the selection start, capped at TextLength so a caret at the end
        ' stays in range.
        Dim ip As Integer = Obj.Find(Wrd, Math.Min(Obj.SelectionStart + 1, Obj.TextLength), RichTextBoxFinds.None)
        If ip < 0 Then Return ip
        Obj.SelectionLength = Len(Wrd)
        Obj.ScrollToCaret()
        Return ip
    End Function

    ''' <summary>
    ''' Uses the same backward rule as the TextBox overload but rejects an empty word first, and
    ''' returns a 1-based position.
    ''' </summary>
    Public Function TextBox_SearchReverse(ByVal Obj As RichTextBox, ByVal Wrd As String) As Integer
        If Wrd = "" Then
            Return -1
        End If
        Dim iStart As Integer = Obj.SelectionStart
        If iStart = 0 Then
            iStart = 1
        Else
            iStart += 1
        End If
        Dim ip As Integer = InStrRev(Obj.Text, Wrd, iStart)
        If ip = 0 Then
            Return -1
        End If
        Obj.SelectionStart = ip - 1
        Obj.SelectionLength = Len(Wrd)
        Obj.ScrollToCaret()
        Return ip
    End Function

    ''' <summary>
    ''' Colours every occurrence red and bold after resetting all text to plain. Returns the 1-based
    ''' position of the first hit, or -1, and restores the user's selection.
    ''' </summary>
    Public Function TextBox_PaintWord(Obj As RichTextBox, Wrd As String, Optional Dlm As String = ",") As Integer
        Dim iPos As Integer = 0
        Dim ip1 As Integer
        Dim FrsPos As Integer = Integer.MaxValue
        Dim iStart As Integer = Obj.SelectionStart
        Dim iLength As Integer = Obj.SelectionLength
        ' Hiding and disabling the control during the many selection changes avoids visible
        ' flicker and user input until the colouring finishes.
        Obj.Visible = False
        Obj.Enabled = False
        Obj.SelectAll()
        Obj.SelectionColor = SystemColors.WindowText
        If (Not IsNothing(Obj.SelectionFont)) Then
            Obj.SelectionFont = New System.Drawing.Font(Obj.SelectionFont.Name, Obj.SelectionFont.Size, Drawing.FontStyle.Regular)
        End If
        Dim Arr() As String = Split(Wrd, Dlm)
        ' Fewer than two parts means Wrd contains no Dlm and is searched as one literal string.
        If UBound(Arr) < 1 Then

            Do
                If iPos = 0 Then
                    iPos = 1
                Else
                    iPos += 1
                End If
                ' Each search restarts one past the previous hit, so overlapping hits are all
                ' coloured. Example: "aa" in "aaa" matches at 1 and 2.
                ip1 = InStr(iPos, Obj.Text, Wrd)
                If ip1 = 0 Then Exit Do
                If ip1 < FrsPos Then
                    FrsPos = ip1
                End If
                Obj.SelectionStart = ip1 - 1
                Obj.SelectionLength = Len(Wrd)
                Obj.SelectionColor = Color.Red
                Obj.SelectionFont = New System.Drawing.Font(Obj.SelectionFont.Name, Obj.SelectionFont.Size, Drawing.FontStyle.Bold)
                iPos = ip1
            Loop

        Else
            ' The parts are rejoined with a comma whatever Dlm was, so InString always receives
            ' comma-separated terms.
            Dim Buf = Join(Arr, ",")
            Dim wLenSchText As Integer
            Do
                If iPos = 0 Then
                    iPos = 1
                Else
                    iPos += 1
                End If
                ' The selection length relies on InString leaving the matched length in
                ' wLenSchText.
                ip1 = InString(iPos, Obj.Text, Buf, wLenSchText)
                If ip1 = 0 Then Exit Do
                If ip1 < FrsPos Then
                    FrsPos = ip1
                End If
                Obj.SelectionStart = ip1 - 1
                Obj.SelectionLength = wLenSchText
                Obj.SelectionColor = Color.Red
                Obj.SelectionFont = New System.Drawing.Font(Obj.SelectionFont.Name, Obj.SelectionFont.Size, Drawing.FontStyle.Bold)
                iPos = ip1
            Loop
        End If
        Obj.SelectionStart = iStart
        Obj.SelectionLength = iLength
        Obj.Enabled = True
        Obj.Visible = True
        If FrsPos = Integer.MaxValue Then
            FrsPos = -1
        End If
        Return FrsPos
    End Function

End Module

Module MyTst
    ''' <summary>
    ''' Sums the width plus horizontal margins of every item whose Name differs from ObjIt's,
    ''' counting only visible items when FlgDsp is set. Returns the remaining strip width minus 4.
    ''' Example: strip 500 with others 126 and 86 gives 284. Any item sharing ObjIt's Name is left
    ''' out too.
    ''' </summary>
    Public Function GetSpringWidth(ObjTs As ToolStrip, ObjIt As ToolStripItem, Optional FlgDsp As Boolean = False) As Size
        Dim iWidth As Integer
        For Each MyIt As ToolStripItem In ObjTs.Items
            If MyIt.Name <> ObjIt.Name Then
                If Not FlgDsp OrElse MyIt.Visible Then
                    iWidth += MyIt.Size.Width + MyIt.Margin.Horizontal
                End If
            End If
        Next
        Return New Size(ObjTs.Size.Width - iWidth - 4, ObjIt.Height)
    End Function

    ''' <summary>
    ''' Matches on Text, not identity, so the first drop-down item with the same caption wins;
    ''' returns -1 if none.
    ''' </summary>
    Public Function GetMenuIndex(Obj As ToolStripSplitButton, Men As ToolStripItem) As Integer
        For ii As Integer = 0 To Obj.DropDownItems.Count - 1
            If Obj.DropDownItems(ii).Text = Men.Text Then
                Return ii
            End If
        Next
        Return -1
    End Function

End Module
