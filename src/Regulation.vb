' Turns a text of encrypted lines into per-site RapidInterval values, and writes such a text from
' a tab-separated source file. Regulation_Save encrypts one line per source row with at least
' three tokens. Each line's key is "Regulation_" plus the row index. Regulation_Decode decrypts
' each line with a key built the same way from its line index, and Regulation_SetupFromText
' applies the decoded pairs to DataSite.
Option Strict Off
Option Explicit On

Module Regulation
    '=============================================================================
    'セットアップファイルの調整
    '=============================================================================
    Public Function Regulation_SetupFromText(ByVal Txt As String) As Boolean

        Dim ListNum() As Integer = Nothing
        Dim ListVal() As Integer = Nothing

        ' Both arrays stay Nothing when no line yields a site index in range, so such text returns
        ' False.
        Regulation_Decode(Txt, ListNum, ListVal)
        If IsNothing(ListNum) OrElse IsNothing(ListVal) Then
            Return False
        End If
        If UBound(ListNum) <> UBound(ListVal) Then
            Return False
        End If

        For i = 0 To UBound(ListNum)
            ' Pairs are applied in line order, so a site that appears twice keeps the later value.
            Site.DataSite(ListNum(i)).RapidInterval = ListVal(i)
        Next i

        Return True

    End Function
    '=============================================================================
    'セットアップファイルの解読
    '=============================================================================
    Public Sub Regulation_Decode(ByVal Txt As String, ByRef ListNum() As Integer, ByRef ListVal() As Integer)
        Dim List() As String = Split(Txt, vbCrLf)
        Dim Buf() As String
        Dim i As Integer
        Dim Num As Integer
        ListNum = Nothing
        ListVal = Nothing
        If IsNothing(List) Then Exit Sub

        For i = 0 To UBound(List)
            If List(i) = "" Then Continue For

            ' An error on one line, such as a failed decryption or a missing field, does not stop
            ' the loop.
            On Error Resume Next
            ' Blank lines still advance i, so every line's key matches its position in the text.
            Buf = Split(DecryptString(List(i), "Regulation_" & i), " ")
            Num = SiteGet_Index(Buf(1))
            If 0 <= Num AndAlso Num <= UBound(DataSite) Then
                AddInt(ListNum, Num)
                AddInt(ListVal, Int(Buf(2)))
            End If
            On Error GoTo 0
        Next i
    End Sub
    '=============================================================================
    'セットアップファイルの保存(通常)
    '=============================================================================
    Public Sub Regulation_Save(ByVal File_Fr As String, ByVal File_To As String)
        Dim sr() As String
        Dim sw As System.IO.StreamWriter
        Dim sn As Short = 0
        Dim Sta As Boolean = False
        Dim tmp As Boolean = False
        sr = ReadToken(File_Fr, System.Text.Encoding.UTF8, sn, Sta, tmp)
        sw = New System.IO.StreamWriter(File_To, False, System.Text.Encoding.UTF8)
        For i = 0 To UBound(sr)
            Dim Tmp_Rea As String = sr(i)
            Dim Tmp_Wri As String

            Dim buf() As String = Get_Token(Tmp_Rea, vbTab, False, True, True, False, "(", ")", 1)
            If UBound(buf) >= 2 Then
                ' The filler first field keeps the site at field 1 and the value at field 2, which
                ' are the positions Regulation_Decode reads.
                Tmp_Wri = EncryptString("________ " & buf(1) & " " & buf(2), "Regulation_" & i)
                sw.WriteLine(Tmp_Wri)
            End If
        Next

        sw.Close()
        MsgBox(File_To & " を出力しました。" & vbCrLf & "FFFTP等でアップロードして下さい。", MsgBoxStyle.Information)
    End Sub

End Module
