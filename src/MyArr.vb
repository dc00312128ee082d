''' <summary>
''' Grows, shrinks, inserts into, searches and slices one-dimensional arrays of primitive values,
''' strings and rectangles. Arrays are passed ByRef so that a resized array replaces the caller's
''' variable. An unassigned (Nothing) array stands for an empty list: the Add helpers create a
''' one-element array from it, and the single-value Del helpers turn a last remaining element back
''' into Nothing, so callers should test IsNothing rather than Length. The text variants treat a
''' delimited string as a list by splitting it, reusing the array helpers, and joining it again.
''' HaveStrLogic turns a word expression into a string of T and F and hands it to a small
''' recursive-descent evaluator whose functions share one ByRef position.
''' </summary>
Module MyArr

#Region "●配列操作"

#Region "追加"
    ''' <summary>
    ''' Each Add helper grows the array by one and keeps the old values, then writes the new value
    ''' at the new last index. Ary.Length equals the old UBound plus one, so for a 3-element array
    ''' ReDim Preserve Ary(3) gives 4 elements and the value lands at index 3.
    ''' </summary>
    Public Sub AddBool(ByRef Ary() As Boolean, ByVal Flg As Boolean)
        ' Nothing is handled separately because Length cannot be read on it; ReDim Ary(0)
        ' allocates the single slot.
        If IsNothing(Ary) Then
            ReDim Ary(0)
        Else
            ReDim Preserve Ary(Ary.Length)
        End If
        Ary(UBound(Ary)) = Flg
    End Sub

    Public Sub AddByt(ByRef Ary() As Byte, ByVal Num As Byte)
        If IsNothing(Ary) Then
            ReDim Ary(0)
        Else
            ReDim Preserve Ary(Ary.Length)
        End If
        Ary(UBound(Ary)) = Num
    End Sub

    Public Sub AddInt(ByRef Ary() As Integer, ByVal Num As Integer)
        If IsNothing(Ary) Then
            ReDim Ary(0)
        Else
            ReDim Preserve Ary(Ary.Length)
        End If
        Ary(UBound(Ary)) = Num
    End Sub

    Public Sub AddLng(ByRef Ary() As Long, ByVal Num As Long)
        If IsNothing(Ary) Then
            ReDim Ary(0)
        Else
            ReDim Preserve Ary(Ary.Length)
        End If
        Ary(UBound(Ary)) = Num
    End Sub

    Public Sub AddSng(ByRef Ary() As Single, ByVal Num As Single)
        If IsNothing(Ary) Then
            ReDim Ary(0)
        Else
            ReDim Preserve Ary(Ary.Length)
        End If
        Ary(UBound(Ary)) = Num
    End Sub

    Public Sub AddDbl(ByRef Ary() As Double, ByVal Num As Double)
        If IsNothing(Ary) Then
            ReDim Ary(0)
        Else
            ReDim Preserve Ary(Ary.Length)
        End If
        Ary(UBound(Ary)) = Num
    End Sub

    Public Sub AddDec(ByRef Ary() As Decimal, ByVal Num As Decimal)
        If IsNothing(Ary) Then
            ReDim Ary(0)
        Else
            ReDim Preserve Ary(Ary.Length)
        End If
        Ary(UBound(Ary)) = Num
    End Sub

    Public Sub AddDate(ByRef Ary() As DateTime, ByVal Dat As DateTime)
        If IsNothing(Ary) Then
            ReDim Ary(0)
        Else
            ReDim Preserve Ary(Ary.Length)
        End If
        Ary(UBound(Ary)) = Dat
    End Sub

    Public Sub AddStr(ByRef Ary() As String, ByVal St As String)
        If IsNothing(Ary) Then
            ReDim Ary(0)
        Else
            ReDim Preserve Ary(Ary.Length)
        End If
        Ary(UBound(Ary)) = St
    End Sub

    ''' <summary>
    ''' Txt is updated in place and also returned. An empty Txt simply becomes St with no delimiter,
    ''' so adding "a" and then "b" gives "a,b" rather than ",a,b".
    ''' </summary>
    Public Function AddText(ByRef Txt As String, ByVal St As String, Optional ByVal Dlm As String = ",") As String
        If Txt = "" Then
            Txt = St
        Else
            ' Split followed by Join keeps the existing items unchanged, including empty ones, so
            ' "a,,b" plus "c" yields "a,,b,c".
            Dim TC() As String = Split(Txt, Dlm)
            AddStr(TC, St)
            Txt = Join(TC, Dlm)
        End If
        AddText = Txt
    End Function

    Public Sub AddRct(ByRef List() As Rectangle, ByVal X As Integer, ByVal Y As Integer, ByVal Width As Integer, ByVal Height As Integer)
        If IsNothing(List) Then
            ReDim List(0)
        Else
            ' Rectangle is a structure, so the With block below writes the fields of the array
            ' element itself.
            ReDim Preserve List(UBound(List) + 1)
        End If
        With List(UBound(List))
            .X = X
            .Y = Y
            .Width = Width
            .Height = Height
        End With
    End Sub

#End Region

#Region "存在しなければ追加"
    ''' <summary>
    ''' Num is appended only when no equal value is already present. The Nothing test comes first
    ''' because Array.IndexOf rejects a null array.
    ''' </summary>
    Public Sub AddIntUnique(ByRef Ary() As Integer, ByVal Num As Integer)
        If IsNothing(Ary) Then AddInt(Ary, Num) : Exit Sub
        If Array.IndexOf(Ary, Num) < 0 Then
            AddInt(Ary, Num)
        End If
    End Sub
    Public Sub AddLngUnique(ByRef Ary() As Long, ByVal Num As Long)
        If IsNothing(Ary) Then AddLng(Ary, Num) : Exit Sub
        If Array.IndexOf(Ary, Num) < 0 Then
            AddLng(Ary, Num)
        End If
    End Sub

    ''' <summary>
    ''' Returns the index of St: its existing position if found, otherwise the index of the newly
    ''' appended element, which is 0 for a Nothing list. For {"a","b"}, St "b" returns 1 and leaves
    ''' the list unchanged; St "c" returns 2.
    ''' </summary>
    Public Function AddStrUnique(ByRef List() As String, ByVal St As String)
        If IsNothing(List) Then
            AddStr(List, St)
            AddStrUnique = 0
        Else
            Dim i As Integer
            For i = 0 To UBound(List)
                If List(i) = St Then Exit For
            Next i
            AddStrUnique = i
            ' When the For loop finishes without Exit For, i holds UBound+1, and that value is the
            ' not-found signal.
            If i = UBound(List) + 1 Then AddStr(List, St)
        End If

    End Function

    ''' <summary>
    ''' Works like AddText but skips St when it is already an item. Txt is ByVal here, so only the
    ''' return value carries the result.
    ''' </summary>
    Public Function AddTextUnique(ByVal Txt As String, ByVal St As String, Optional ByVal Dlm As String = ",") As String
        If Txt = "" Then
            Txt = St
        Else
            Dim TC() As String = Split(Txt, Dlm)
            AddStrUnique(TC, St)
            Txt = Join(TC, Dlm)
        End If
        AddTextUnique = Txt
    End Function
#End Region

#Region "挿入"

    ''' <summary>
    ''' Inserts Flg at Pos and shifts the later items one place right. If Pos is beyond the end, it
    ''' is clamped to the new last index, which appends: for {a,b} with Pos 9, the array grows to 3,
    ''' Pos becomes 2 and the value goes last. When List is Nothing, the UBound call raises an error
    ''' that jumps to L0, which ignores Pos.
    ''' </summary>
    Public Sub InsBool(ByRef List() As Boolean, ByVal Flg As Boolean, Optional Pos As Integer = 0)

        On Error GoTo L0
        ReDim Preserve List(UBound(List) + 1)
        ' Error trapping is turned off again so that any later error reaches the caller instead of
        ' sending control to L0.
        On Error GoTo 0

        If UBound(List) < Pos Then Pos = UBound(List)
        ' Copies from the end backwards so each value is moved before its slot is overwritten.
        ' With Pos 0 on {a,b}, index 2 takes index 1, index 1 takes index 0, and then index 0 is
        ' written.
        For i = UBound(List) To Pos + 1 Step -1
            List(i) = List(i - 1)
        Next i
        List(Pos) = Flg
        Exit Sub
L0:
        ' On a Nothing array, ReDim Preserve just allocates one element.
        ReDim Preserve List(0)
        List(0) = Flg
    End Sub

    Public Sub InsInt(ByRef List() As Integer, ByVal St As Integer, Optional Pos As Integer = 0)

        On Error GoTo L0
        ReDim Preserve List(UBound(List) + 1)
        On Error GoTo 0

        If UBound(List) < Pos Then Pos = UBound(List)
        For i = UBound(List) To Pos + 1 Step -1
            List(i) = List(i - 1)
        Next i
        List(Pos) = St
        Exit Sub
L0:
        ReDim Preserve List(0)
        List(0) = St
    End Sub

    Public Sub InsLng(ByRef List() As Long, ByVal Num As Long, Optional Pos As Integer = 0)

        On Error GoTo L0
        ReDim Preserve List(UBound(List) + 1)
        On Error GoTo 0

        If UBound(List) < Pos Then Pos = UBound(List)
        For i = UBound(List) To Pos + 1 Step -1
            List(i) = List(i - 1)
        Next i
        List(Pos) = Num
        Exit Sub
L0:
        ReDim Preserve List(0)
        List(0) = Num
    End Sub

    Public Sub InsStr(ByRef List() As String, ByVal St As String, Optional Pos As Integer = 0)

        On Error GoTo L0
        ReDim Preserve List(UBound(List) + 1)
        On Error GoTo 0

        If UBound(List) < Pos Then Pos = UBound(List)
        For i = UBound(List) To Pos + 1 Step -1
            List(i) = List(i - 1)
        Next i
        List(Pos) = St
        Exit Sub
L0:
        ReDim Preserve List(0)
        List(0) = St
    End Sub

#End Region

#Region "切り出し"

    ''' <summary>
    ''' Returns a new array holding List(Start) through List(Final) inclusive, so Start 2 and Final
    ''' 4 give three items. List is only read, even though it is passed ByRef. When Final is
    ''' Start-1, this becomes ReDim t(-1), which gives an empty array.
    ''' </summary>
    Public Function ClipStr(ByRef List() As String, ByVal Start As Integer, ByVal Final As Integer) As String()
        Dim Cnt As Integer
        Dim t() As String
        ReDim t(Final - Start)
        For Cnt = 0 To UBound(t)
            t(Cnt) = List(Start + Cnt)
        Next Cnt
        Return t
    End Function

#End Region

#Region "●削除"

    ''' <summary>
    ''' Removes the element at index Num by shifting the later elements left and then dropping the
    ''' last slot. A list whose UBound is 0 or less becomes Nothing whatever Num is, matching the
    ''' Nothing-as-empty convention.
    ''' </summary>
    Public Sub DelBool(ByRef List() As Boolean, ByVal Num As Integer)
        If UBound(List) <= 0 Then List = Nothing : Exit Sub
        For i = Num To UBound(List) - 1
            List(i) = List(i + 1)
        Next i
        ReDim Preserve List(UBound(List) - 1)
    End Sub

    Public Sub DelByte(ByRef List() As Byte, ByVal Num As Integer)
        If UBound(List) <= 0 Then List = Nothing : Exit Sub
        For i = Num To UBound(List) - 1
            List(i) = List(i + 1)
        Next i
        ReDim Preserve List(UBound(List) - 1)
    End Sub

    Public Sub DelInt(ByRef List() As Integer, ByVal Num As Integer)
        If UBound(List) <= 0 Then List = Nothing : Exit Sub
        For i = Num To UBound(List) - 1
            List(i) = List(i + 1)
        Next i
        ReDim Preserve List(UBound(List) - 1)
    End Sub

    'Listから指定した値のデータをすべて削除する
    Public Sub DelIntContent(ByRef List() As Integer, ByVal Con As Integer, Optional ByVal FlgAll As Boolean = False)
        ' Removes the first element equal to Con, or every one when FlgAll is True, rescanning
        ' from index 0 after each removal. For {5,1,5} and Con 5 with FlgAll, the passes give
        ' {1,5}, then {1}, and the third pass finds nothing and exits.
        Dim CP As Integer
        Do
            CP = -1
            For i = 0 To UBound(List)
                If List(i) = Con Then
                    CP = i
                    Exit For
                End If
            Next i
            If CP = -1 Then Exit Do '見つからない
            'Listの内容がConひとつ
            If UBound(List) = 0 AndAlso List(0) = Con Then
                List = Nothing : Exit Sub
            End If
            'Listの内容が複数
            For i = CP To UBound(List) - 1
                List(i) = List(i + 1)
            Next i
            ReDim Preserve List(UBound(List) - 1)
        Loop While (FlgAll = True)
    End Sub

    ''' <summary>
    ''' Removes the inclusive index range Start..Final by copying the tail after Final down to
    ''' Start, then shrinking by Final-Start+1. For six items with Start 1 and Final 3, indexes 4
    ''' and 5 move to 1 and 2, and the array is cut to three items. A list of at most one element
    ''' becomes Nothing without the range being checked.
    ''' </summary>
    Public Sub DelIntRange(ByRef List() As Integer, ByVal Start As Integer, ByVal Final As Integer)
        If UBound(List) <= 0 Then List = Nothing : Exit Sub
        ' UBound-Final is the number of elements after Final, so the loop runs once per surviving
        ' tail element.
        For i As Integer = 0 To UBound(List) - Final - 1
            List(Start + i) = List(Final + i + 1)
        Next i
        ReDim Preserve List(UBound(List) - (Final - Start + 1))
    End Sub

    Public Sub DelLng(ByRef List() As Long, ByVal Num As Integer)
        If UBound(List) <= 0 Then List = Nothing : Exit Sub
        For i = Num To UBound(List) - 1
            List(i) = List(i + 1)
        Next i
        ReDim Preserve List(UBound(List) - 1)
    End Sub

    ''' <summary>
    ''' Long counterpart of DelIntContent: it uses the same rescan-from-start loop and returns
    ''' Nothing when the last match empties the list.
    ''' </summary>
    Public Sub DelLngContent(ByRef List() As Long, ByVal Con As Long, Optional ByVal FlgAll As Boolean = False)
        Dim CP As Integer
        Do
            CP = -1
            For i = 0 To UBound(List)
                If List(i) = Con Then
                    CP = i
                    Exit For
                End If
            Next i
            If CP = -1 Then Exit Do '見つからない
            'Listの内容がConひとつ
            If UBound(List) = 0 AndAlso List(0) = Con Then
                List = Nothing : Exit Sub
            End If
            'Listの内容が複数
            For i = CP To UBound(List) - 1
                List(i) = List(i + 1)
            Next i
            ReDim Preserve List(UBound(List) - 1)
        Loop While (FlgAll = True)
    End Sub

    Public Sub DelSng(ByRef List() As Single, ByVal Num As Integer)
        If UBound(List) <= 0 Then List = Nothing : Exit Sub
        For i = Num To UBound(List) - 1
            List(i) = List(i + 1)
        Next i
        ReDim Preserve List(UBound(List) - 1)
    End Sub

    Public Sub DelDbl(ByRef List() As Double, ByVal Num As Integer)
        If UBound(List) <= 0 Then List = Nothing : Exit Sub
        For i = Num To UBound(List) - 1
            List(i) = List(i + 1)
        Next i
        ReDim Preserve List(UBound(List) - 1)
    End Sub

    Public Sub DelDec(ByRef List() As Decimal, ByVal Num As Integer)
        If UBound(List) <= 0 Then List = Nothing : Exit Sub
        For i = Num To UBound(List) - 1
            List(i) = List(i + 1)
        Next i
        ReDim Preserve List(UBound(List) - 1)
    End Sub

    Public Sub DelStr(ByRef List() As String, ByVal Num As Integer)
        If UBound(List) <= 0 Then List = Nothing : Exit Sub
        For i = Num To UBound(List) - 1
            List(i) = List(i + 1)
        Next i
        ReDim Preserve List(UBound(List) - 1)
    End Sub

    ''' <summary>
    ''' String counterpart of DelIntRange, with the same inclusive Start..Final bounds.
    ''' </summary>
    Public Sub DelStrRange(ByRef List() As String, ByVal Start As Integer, ByVal Final As Integer)
        If UBound(List) <= 0 Then List = Nothing : Exit Sub
        For i As Integer = 0 To UBound(List) - Final - 1
            List(Start + i) = List(Final + i + 1)
        Next i
        ReDim Preserve List(UBound(List) - (Final - Start + 1))
    End Sub

    'Listから指定した値のデータをすべて削除する
    Public Sub DelStrContent(ByRef List() As String, ByVal St As String, Optional ByVal FlgAll As Boolean = False)
        Dim CP As Integer
        Do
            CP = -1
            For i = 0 To UBound(List)
                If List(i) = St Then
                    CP = i
                    Exit For
                End If
            Next i
            If CP = -1 Then Exit Do '見つからない
            'Listの内容がstひとつ
            If UBound(List) = 0 AndAlso List(0) = St Then
                List = Nothing : Exit Sub
            End If
            'Listの内容が複数
            For i = CP To UBound(List) - 1
                List(i) = List(i + 1)
            Next i
            ReDim Preserve List(UBound(List) - 1)
        Loop While (FlgAll = True)
    End Sub

    ''' <summary>
    ''' Removes only the first element that matches the Like pattern St, so wildcards such as * ? #
    ''' and [ ] apply. There is no option to remove every match.
    ''' </summary>
    Public Sub DelStrContentWild(ByRef List() As String, ByRef St As String)
        Dim CP As Integer = -1
        For i As Integer = 0 To UBound(List)
            If List(i) Like St Then
                CP = i
                Exit For
            End If
        Next i
        If CP <> -1 Then
            'Listの内容がstひとつ
            If UBound(List) = 0 AndAlso List(0) Like St Then
                List = Nothing : Exit Sub
            End If
            'Listの内容が複数
            For i As Integer = CP To UBound(List) - 1
                List(i) = List(i + 1)
            Next i
            ReDim Preserve List(UBound(List) - 1)
        End If
    End Sub
#End Region

#Region "存在チェック"

    ''' <summary>
    ''' Returns the index of the first equal element. The result is -1 when the value is absent or
    ''' when the list is Nothing.
    ''' </summary>
    Public Function HaveBool(ByRef List() As Boolean, ByVal Flg As Boolean) As Integer
        If IsNothing(List) Then Return -1
        Return Array.IndexOf(List, Flg)
    End Function

    Public Function HaveInt(ByRef List() As Integer, ByVal Num As Integer) As Integer
        If IsNothing(List) Then Return -1
        Return Array.IndexOf(List, Num)
    End Function
    Public Function HaveLng(ByRef List() As Long, ByVal Num As Long) As Integer
        If IsNothing(List) Then Return -1
        Return Array.IndexOf(List, Num)
    End Function

    Public Function HaveStr(ByRef List() As String, ByRef ss As String) As Integer
        If IsNothing(List) Then Return -1
        ' Array.IndexOf compares with String equality, which is ordinal and case-sensitive
        ' whatever the Option Compare setting is.
        Return Array.IndexOf(List, ss)
    End Function

    'ワイルドカード検索　List対検索語
    Public Function HaveStrWild(List() As String, ByVal ss As String) As Integer
        ' Tests each item against the pattern ss and returns the index of the first item that
        ' matches.
        If IsNothing(List) Then Return -1
        For i As Integer = 0 To UBound(List)
            If List(i) Like ss Then
                Return i
            End If
        Next i
        Return -1
    End Function
    'ワイルドカード検索　検索語対List 
    Public Function HaveStrWildList(List() As String, ByVal ss As String) As Integer
        If IsNothing(List) Then Return -1
        For i As Integer = 0 To UBound(List)
            ' The roles are reversed here: each list item acts as a pattern tested against ss, so
            ' a list of masks such as "*.txt" can be matched against one name.
            If ss Like List(i) Then
                Return i
            End If
        Next i
        Return -1
    End Function

    ''' <summary>
    ''' Evaluates ss as words joined by &amp;, | and parentheses, where a word counts as true when
    ''' it is an exact item of List. Each token from Get_Token is replaced by "T" or "F", the tokens
    ''' are joined with no separator, and the joined string goes to Compare.
    ''' </summary>
    Public Function HaveStrLogic(List() As String, ByVal ss As String) As Boolean
        If IsNothing(List) Then Return False
        Dim w() As String = Get_Token(ss, "()&|", True, False, True, False, "(", ")", 1)
        For i = 0 To UBound(w)
            ' The pattern matches exactly one character among ( ) & |, so these operator tokens
            ' pass through unchanged. Any other token is looked up in List.
            If w(i) Like "[()&|]" Then Continue For
            If Array.IndexOf(List, w(i)) <> -1 Then
                w(i) = "T"
            Else
                w(i) = "F"
            End If
        Next i
        If Compare(Join(w, "")) = True Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns the position within the split text, counting from 0 even when Ofs is greater than 0.
    ''' An Ofs past the last item returns -1. An empty Txt splits into one empty item, so ss ""
    ''' matches at 0.
    ''' </summary>
    '"T"・"F" を & | ( ) で結んだ式を評価する（& が | より先）
    Private Function Compare(Expr As String) As Boolean
        ' Pos is 1-based to match Mid. It is shared ByRef so each parsing function consumes
        ' characters and leaves Pos at the first unread one. Because CompareOr calls CompareAnd,
        ' which calls CompareTerm, & binds tighter than |: "F&T|T" first reduces F&T to F and then
        ' F|T to True.
        Dim Pos As Integer = 1
        Return CompareOr(Expr, Pos)
    End Function
    Private Function CompareOr(Expr As String, ByRef Pos As Integer) As Boolean
        Dim Ret As Boolean = CompareAnd(Expr, Pos)
        Do While Mid(Expr, Pos, 1) = "|"
            Pos += 1
            ' The right operand is parsed before being combined with Ret. This keeps Pos advancing
            ' even when Ret is already True; putting Ret first with OrElse would skip the parse
            ' and stop reading early.
            Ret = CompareAnd(Expr, Pos) Or Ret
        Loop
        Return Ret
    End Function
    Private Function CompareAnd(Expr As String, ByRef Pos As Integer) As Boolean
        Dim Ret As Boolean = CompareTerm(Expr, Pos)
        Do While Mid(Expr, Pos, 1) = "&"
            Pos += 1
            ' As in CompareOr, CompareTerm runs before And, so a False Ret still consumes the
            ' remaining terms.
            Ret = CompareTerm(Expr, Pos) And Ret
        Loop
        Return Ret
    End Function
    Private Function CompareTerm(Expr As String, ByRef Pos As Integer) As Boolean
        ' Reads one character. Anything other than "(" is a value, and only "T" is true; past the
        ' end Mid returns an empty string, which counts as false.
        Dim Ch As String = Mid(Expr, Pos, 1)
        Pos += 1
        If Ch <> "(" Then Return Ch = "T"
        ' A "(" starts a nested OR expression; the closing ")" is consumed afterwards if present.
        CompareTerm = CompareOr(Expr, Pos)
        If Mid(Expr, Pos, 1) = ")" Then Pos += 1
    End Function
    ''' <summary>
    ''' Splits Txt on Dlm and scans from Ofs, so for "a,b,a" with ss "a", Ofs 0 gives 0 and Ofs 1
    ''' gives 2.
    ''' </summary>
    Public Function HaveText(ByRef Txt As String, ByVal ss As String, Optional ByVal Dlm As String = ",", Optional ByVal Ofs As Integer = 0) As Long
        'テキストを配列にスプリット
        Dim w() As String = Split(Txt, Dlm)
        For i = Ofs To UBound(w)
            If w(i) = ss Then
                Return i
            End If
        Next i
        Return -1
    End Function

    'テキストで存在チェック　ワイルドカード
    Public Function HaveTextWild(ByRef Txt As String, ByVal ss As String, Optional ByVal Dlm As String = ",", Optional ByVal Ofs As Integer = 0) As Long
        'テキストを配列にスプリット
        Dim w() As String = Split(Txt, Dlm)
        ' Same scan as HaveText but uses Like, so "x1,y2" with ss "y#" returns 1.
        For i = Ofs To UBound(w)
            If w(i) Like ss Then
                Return i
            End If
        Next i
        Return -1
    End Function

    ''' <summary>
    ''' Reads a key=value list. For "w=3,h=4" with Pl "h", the result is "4". Items without = never
    ''' match, and a value that contains = is cut at its second = because only w(1) is returned. A
    ''' missing key and an empty value both return an empty string.
    ''' </summary>
    Public Function GetTextParam(ByRef Txt As String, ByVal Pl As String, Optional ByVal Dlm As String = ",") As String
        If Txt = "" Then Return ""
        'テキストを配列にスプリット
        Dim TC() As String = Split(Txt, Dlm)
        For i As Integer = 0 To UBound(TC)
            ' Empty items, such as those left by a trailing delimiter, are skipped before being
            ' split on =.
            If TC(i) = "" Then Continue For
            Dim w() As String = Split(TC(i), "=")
            If w(0) = Pl AndAlso 1 <= UBound(w) Then
                Return w(1)
            End If
        Next i
        Return ""
    End Function

#End Region

#End Region

End Module
