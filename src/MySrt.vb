Module MySrt
#Region "  Sort Single  "
    ''' <summary>
    ''' Array.Sort works on the caller's array, so the input is reordered in place and the same
    ''' array is returned. Descending is an ascending sort followed by a reverse.
    ''' </summary>
    Public Function Sort_Single(ByVal List() As Single, ByVal Dir As SortOrder) As Single()
        Array.Sort(List)
        If Dir = SortOrder.Descending Then Array.Reverse(List)
        Return List
    End Function
    Public Function Sort_String(ByVal List() As String, ByVal Dir As SortOrder) As String()
        ' Array.Sort on strings uses the default comparer, which follows the current culture. It
        ' is not the natural number ordering of LogicalStringComparer.
        Array.Sort(List)
        If Dir = SortOrder.Descending Then Array.Reverse(List)
        Return List
    End Function
#End Region
#Region "Hàm Get Sort kiểu dữ liệu cơ sở +   chuỗi ngày  "
    'Sắp xếp mảng & lấy chỉ số
    Public Function Get_SortInteger(ByVal List() As Integer, ByVal Dir As SortOrder) As Integer()
        ' Returns positions, not values: result(k) is the index in List of the k-th item in sort
        ' order. For example, {30, 10, 20} gives {1, 2, 0} ascending and {0, 2, 1} descending.
        ' Each pass scans every unflagged item for the smallest or largest, so the cost grows as n
        ' squared. An empty array gives an empty result.
        If IsNothing(List) = True Then Return Nothing
        Dim MaxVal, MinVal As Integer
        Dim ind As Integer 'biến làm chỉ số để lưu chỉ số giá trị max,min trong mảng
        Dim O As Integer = 0 'Biến lưu kết quả trả về
        Dim outleft(UBound(List)) As Integer 'Chỉ số vào kết quả trả về
        Dim flag(UBound(List)) As Boolean 'Cờ đánh dấu phần tử đã vào mảng kết quả
        If Dir = SortOrder.Ascending Then
            For i = 0 To UBound(List)
                MaxVal = Int32.MaxValue
                For i1 = 0 To UBound(List)
                    If flag(i1) = False Then
                        ' Strict < keeps the first index among equal values, so ties stay in input
                        ' order. The descending branch does the same.
                        If List(i1) < MaxVal OrElse flag(ind) Then ind = i1 : MaxVal = List(i1)
                    End If
                Next
                ' flag marks the chosen index so that later passes skip it, which makes each index
                ' appear exactly once in the result.
                outleft(O) = ind
                flag(ind) = True 'Đã vào mảng tạm 
                O += 1
            Next
        Else
            For i = 0 To UBound(List)
                MinVal = Int32.MinValue
                For i1 = 0 To UBound(List)
                    If flag(i1) = False Then
                        If MinVal < (List(i1)) OrElse flag(ind) Then
                            ind = i1
                            MinVal = (List(i1))
                        End If
                    End If
                Next
                outleft(O) = ind
                flag(ind) = True 'Đã vào mảng tạm
                O += 1
            Next
        End If
        Return outleft
    End Function
    ''' <summary>
    ''' Same selection scheme as Get_SortInteger, over Long values with Int64 sentinels.
    ''' </summary>
    Public Function Get_SortLong(ByVal List() As Long, ByVal Dir As SortOrder) As Integer()
        If IsNothing(List) = True Then Return Nothing
        Dim MaxVal, MinVal As Long
        Dim ind As Integer 'biến làm chỉ số để lưu chỉ số giá trị max,min trong mảng
        Dim O As Integer = 0 'Biến lưu kết quả trả về
        Dim outleft(UBound(List)) As Integer 'Chỉ số vào kết quả trả về
        Dim flag(UBound(List)) As Boolean 'Cờ đánh dấu phần tử đã vào mảng kết quả
        If Dir = SortOrder.Ascending Then
            For i = 0 To UBound(List)
                MaxVal = Int64.MaxValue
                For i1 = 0 To UBound(List)
                    If flag(i1) = False Then
                        If List(i1) < MaxVal OrElse flag(ind) Then ind = i1 : MaxVal = List(i1)
                    End If
                Next
                outleft(O) = ind
                flag(ind) = True 'Đã vào mảng tạm 
                O += 1
            Next
        Else
            For i = 0 To UBound(List)
                MinVal = Int64.MinValue
                For i1 = 0 To UBound(List)
                    If flag(i1) = False Then
                        If MinVal < (List(i1)) OrElse flag(ind) Then
                            ind = i1
                            MinVal = (List(i1))
                        End If
                    End If
                Next
                outleft(O) = ind
                flag(ind) = True 'Đã vào mảng tạm
                O += 1
            Next
        End If
        Return outleft
    End Function
    ''' <summary>
    ''' Same selection scheme. And evaluates both operands, which changes nothing here because
    ''' neither has side effects.
    ''' </summary>
    Public Function Get_SortDecimal(ByVal List() As Decimal, ByVal Dir As SortOrder) As Integer()
        If IsNothing(List) = True Then Return Nothing
        Dim MaxVal, MinVal As Decimal
        Dim ind As Integer 'biến làm chỉ số để lưu chỉ số giá trị max,min trong mảng
        Dim O As Integer = 0 'Biến lưu kết quả trả về
        Dim outleft(UBound(List)) As Integer 'Chỉ số vào kết quả trả về
        Dim flag(UBound(List)) As Boolean 'Cờ đánh dấu phần tử đã vào mảng kết quả
        If Dir = SortOrder.Ascending Then
            For i = 0 To UBound(List)
                MaxVal = Decimal.MaxValue
                For i1 = 0 To UBound(List)
                    If flag(i1) = False And (List(i1) < MaxVal OrElse flag(ind)) Then ind = i1 : MaxVal = List(i1)
                Next
                outleft(O) = ind
                flag(ind) = True 'Đã vào mảng tạm 
                O += 1
            Next
        Else
            For i = 0 To UBound(List)
                MinVal = Decimal.MinValue
                For i1 = 0 To UBound(List)
                    If flag(i1) = False And (MinVal < List(i1) OrElse flag(ind)) Then ind = i1 : MinVal = List(i1)
                Next
                outleft(O) = ind
                flag(ind) = True 'Đã vào mảng tạm
                O += 1
            Next
        End If
        Return outleft
    End Function
    Public Function Get_SortSingle(ByVal List() As Single, ByVal Dir As SortOrder) As Integer()
        If IsNothing(List) = True Then Return Nothing
        Dim MaxVal, MinVal As Single
        Dim ind As Integer 'biến làm chỉ số để lưu chỉ số giá trị max,min trong mảng
        Dim O As Integer = 0 'Biến lưu kết quả trả về
        Dim outleft(UBound(List)) As Integer 'Chỉ số vào kết quả trả về
        Dim flag(UBound(List)) As Boolean 'Cờ đánh dấu phần tử đã vào mảng kết quả
        If Dir = SortOrder.Ascending Then
            ' LBound of a .NET array is 0, so these loops cover the same range as the other
            ' versions.
            For i = LBound(List) To UBound(List)
                MaxVal = Single.MaxValue
                For i1 = LBound(List) To UBound(List)
                    If flag(i1) = False And (List(i1) < MaxVal OrElse flag(ind)) Then ind = i1 : MaxVal = List(i1)
                Next
                outleft(O) = ind
                flag(ind) = True 'Đã vào mảng tạm 
                O += 1
            Next
        Else
            For i = LBound(List) To UBound(List)
                MinVal = Single.MinValue
                For i1 = LBound(List) To UBound(List)
                    If flag(i1) = False And (MinVal < List(i1) OrElse flag(ind)) Then ind = i1 : MinVal = List(i1)
                Next
                outleft(O) = ind
                flag(ind) = True 'Đã vào mảng tạm
                O += 1
            Next
        End If
        Return outleft
    End Function
    ''' <summary>
    ''' Same selection scheme, with Double.MaxValue and Double.MinValue as starting bounds.
    ''' </summary>
    Public Function Get_SortDouble(ByVal List() As Double, ByVal Dir As SortOrder) As Integer()
        If IsNothing(List) = True Then Return Nothing
        Dim MaxVal, MinVal As Double
        Dim ind As Integer 'biến làm chỉ số để lưu chỉ số giá trị max,min trong mảng
        Dim O As Integer = 0 'Biến lưu kết quả trả về
        Dim outleft(UBound(List)) As Integer 'Chỉ số vào kết quả trả về
        Dim flag(UBound(List)) As Boolean 'Cờ đánh dấu phần tử đã vào mảng kết quả
        If Dir = SortOrder.Ascending Then
            For i = 0 To UBound(List)
                MaxVal = Double.MaxValue
                For i1 = 0 To UBound(List)
                    If flag(i1) = False Then
                        If List(i1) < MaxVal OrElse flag(ind) Then ind = i1 : MaxVal = List(i1)
                    End If
                Next
                outleft(O) = ind
                flag(ind) = True 'Đã vào mảng tạm 
                O += 1
            Next
        Else
            For i = 0 To UBound(List)
                MinVal = Double.MinValue
                For i1 = 0 To UBound(List)
                    If flag(i1) = False Then
                        If MinVal < (List(i1)) OrElse flag(ind) Then
                            ind = i1
                            MinVal = (List(i1))
                        End If
                    End If
                Next
                outleft(O) = ind
                flag(ind) = True 'Đã vào mảng tạm
                O += 1
            Next
        End If
        Return outleft
    End Function
    Public Function Get_SortString(ByVal List() As String, ByVal Dir As SortOrder) As Integer()
        If IsNothing(List) = True Then Return Nothing
        Dim MaxVal, MinVal As String
        Dim ind As Integer 'biến làm chỉ số để lưu chỉ số giá trị max,min trong mảng
        Dim O As Integer = 0 'Biến lưu kết quả trả về
        Dim outleft(UBound(List)) As Integer 'Chỉ số vào kết quả trả về
        Dim flag(UBound(List)) As Boolean 'Cờ đánh dấu phần tử đã vào mảng kết quả
        If Dir = SortOrder.Ascending Then
            For i = 0 To UBound(List)
                MaxVal = Nothing : ind = -1
                For i1 = 0 To UBound(List)
                    If flag(i1) = False Then
                        ' Here <= takes the last of equal strings, so equal strings come out in
                        ' reverse input order, unlike the numeric versions. An ind of -1 means
                        ' no candidate has been picked yet in this pass. The < and <= operators on
                        ' strings follow the file's Option Compare setting.
                        If ind = -1 OrElse List(i1) <= (MaxVal) Then ind = i1 : MaxVal = List(i1)
                    End If
                Next
                outleft(O) = ind
                flag(ind) = True 'Đã vào mảng tạm 
                O += 1
            Next
        Else
            For i = 0 To UBound(List)
                MinVal = Nothing
                For i1 = 0 To UBound(List)
                    If flag(i1) = False Then
                        ' As in the ascending branch, <= puts equal strings in reverse input
                        ' order.
                        If IsNothing(MinVal) = True OrElse MinVal <= List(i1) Then
                            ind = i1
                            MinVal = (List(i1))
                        End If
                    End If
                Next
                outleft(O) = ind
                flag(ind) = True 'Đã vào mảng tạm
                O += 1
            Next
        End If
        Return outleft
    End Function
    ''' <summary>
    ''' Same selection scheme. Date.MaxValue and Date.MinValue serve as the starting bounds for each
    ''' pass.
    ''' </summary>
    Public Function Get_SortDate(ByVal List() As Date, ByVal Dir As SortOrder) As Integer()
        If IsNothing(List) = True Then Return Nothing
        Dim MaxVal, MinVal As Date
        Dim ind As Integer 'biến làm chỉ số để lưu chỉ số giá trị max,min trong mảng
        Dim O As Integer = 0 'Biến lưu kết quả trả về
        Dim outleft(UBound(List)) As Integer 'Chỉ số vào kết quả trả về
        Dim flag(UBound(List)) As Boolean 'Cờ đánh dấu phần tử đã vào mảng kết quả
        If Dir = SortOrder.Ascending Then
            For i = 0 To UBound(List)
                MaxVal = Date.MaxValue
                For i1 = 0 To UBound(List)
                    If flag(i1) = False Then
                        If List(i1) < (MaxVal) OrElse flag(ind) Then ind = i1 : MaxVal = List(i1)
                    End If
                Next
                outleft(O) = ind
                flag(ind) = True 'Đã vào mảng tạm 
                O += 1
            Next
        Else
            For i = 0 To UBound(List)
                MinVal = Date.MinValue
                For i1 = 0 To UBound(List)
                    If flag(i1) = False Then
                        If MinVal < (List(i1)) OrElse flag(ind) Then
                            ind = i1
                            MinVal = (List(i1))
                        End If
                    End If
                Next
                outleft(O) = ind
                flag(ind) = True 'Đã vào mảng tạm
                O += 1
            Next
        End If
        Return outleft
    End Function
#End Region
#Region "Sort Dim S As String()  '  Array.Sort(S, New LogicalStringComparer())"
    ''' <summary>
    ''' Natural ordering: runs of digits compare by numeric value, so "item2" sorts before "item10".
    ''' StrCmpLogicalW also ignores case. The region title shows the intended use with Array.Sort.
    ''' </summary>
    Public Class LogicalStringComparer
        Implements IComparer, IComparer(Of String)
        ''' <summary>
        ''' Declare Unicode marshals the strings as UTF-16 to match the W entry point. shlwapi.dll
        ''' is a Windows library, so this comparer needs Windows.
        ''' </summary>
        Private Declare Unicode Function StrCmpLogicalW Lib "shlwapi.dll" (ByVal x As String, ByVal y As String) As Integer
        Public Function Compare(ByVal x As String, ByVal y As String) As Integer Implements System.Collections.Generic.IComparer(Of String).Compare
            Return StrCmpLogicalW(x, y)
        End Function
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
            ' The non-generic path compares the ToString text of both arguments, so mixed objects
            ' sort by their text. A Nothing argument throws here.
            Return Compare(x.ToString(), y.ToString())
        End Function
    End Class
#End Region
End Module
