Option Explicit On
Imports System.Text
Imports System.Security.Cryptography
Module MyStr
    '文字列解析系統関数＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝＝
    '一括して文字列を切り出す
    '	参照) TokenNumber
    'Dim		St()	'切り出される文字列達
    'R		#		個数
    '		St		ベースになる文字列
    'Optional	Dlm	列の境目区切り文字列（1文字として扱う。複数なら同時にチェックするのと同じ）
    'Optional	FlgSdl	区切り文字を残すか？
    'Optional	FlgCon	連続しているか？(開始時)
    'Optional	FlgTrm	トークンのTrim処理
    'Optional	(ref Ofst As integer	開始位置 )
    Public Function GeToken(St As String, Optional Dlm As String = ",", Optional Num As Integer = 0) As String
        Dim A() As String
        A = Get_Token(St, Dlm, FlgTrm:=True)
        If IsNothing(A) Then Return ""
        If UBound(A) < Num Then Return Nothing
        Return A(Num)
    End Function
    Public Function Get_Token(St As String,
                              Optional Dlm As String = ",",
                              Optional FlgSdl As Boolean = False,
                              Optional FlgCon As Boolean = False,
                              Optional FlgTrm As Boolean = True,
                              Optional FlgHct As Boolean = False,
                              Optional Lump_As As String = "(",
                              Optional Lump_Bs As String = ")",
                              Optional ByRef Offset As Integer = 1) As String()
        Dim Tok(MAX_TOKEN - 1) As String
        Dim Num As Integer
        '文字列が区切り文字にヒットしない場合
        Dim U As Integer
        For U = 0 To Len(Dlm) - 1
            If 0 <> InStr(St, Mid(Dlm, U + 1, 1)) Then Exit For
        Next
        If U > Len(Dlm) - 1 Then
            TokenNumber = 1
            Tok(0) = Trim(St)
            ReDim Preserve Tok(0)
            Return Tok
        End If

        '文字列から区切り文字を抽出（１文字である場合）
        If Len(Dlm) = 1 AndAlso Lump_As & Lump_Bs = "" Then
            For Num = 0 To MAX_TOKEN - 1
                If 0 <> InStr(1, St, Dlm) Then
                    Tok(Num) = Trim(Left(St, InStr(1, St, Dlm) - 1))
                    St = Right(St, Len(St) - InStr(1, St, Dlm))
                    If FlgSdl Then
                        Num += 1
                        Tok(Num) = Dlm
                    End If
                    While Left(St, 1) = Dlm
                        St = Right(St, Len(St) - 1)
                    End While
                Else
                    Tok(Num) = Trim(St)
                    Exit For
                End If
            Next Num
        Else
            '文字列から区切り文字を抽出
            Dim OfsT As Integer = Offset
            Num = -1
            Dim FlgDlm As Boolean	'最後の文字は・・？

            If 0 <> InStr(1, Dlm, Left(St, 1)) Then FlgDlm = True Else FlgDlm = False
            Dim S As String
            Dim DspLmp As Long
            Dim LpC, LpD As String
            Dim I As Integer
            Do While OfsT <= Len(St)
                S = Mid(St, OfsT, 1)

                I = InStr(1, Lump_As, Mid(St, OfsT, 1))
                If I <> 0 Then
                    DspLmp += 1
                    LpC = Mid(Lump_As, I, 1)
                    LpD = Mid(Lump_Bs, I, 1)

                    If InStr(1, Dlm, LpC) = 0 OrElse 1 < DspLmp Then
                        '区切り文字から始まっているか判定
                        If FlgDlm Then
                            Num += 1
                            FlgDlm = False
                        End If
                        If Num < 0 Then Num = 0
                        Tok(Num) = Tok(Num) & S
                        OfsT += 1
                        Do While OfsT <= Len(St)
                            S = Mid(St, OfsT, 1)
                            If S = LpC Then DspLmp += 1
                            If S = LpD Then DspLmp = If(LpC = LpD, 0, DspLmp - 1)
                            Tok(Num) = Tok(Num) & S
                            If 0 <> InStr(1, Dlm, LpC) AndAlso DspLmp <= 1 OrElse 0 = DspLmp Then Exit Do
                            OfsT += 1
                        Loop
                        GoTo lbContinue
                    End If
                End If

                If 0 <> InStr(1, Lump_Bs, Mid(St, OfsT, 1)) Then DspLmp -= 1

                '区切り文字にヒット
                If 0 <> InStr(1, Dlm, S) Then
                    Num += 1
                    FlgDlm = True
                End If
                '区切り文字から始まっているか判定
                If FlgDlm AndAlso 0 = InStr(1, Dlm, S) Then
                    Num += 1
                    FlgDlm = False
                End If
                If Num < 0 Then Num = 0
                Tok(Num) = Tok(Num) & S
lbContinue:
                OfsT += 1
            Loop
            '区切り文字の削除
            If Not FlgSdl Then
                If FlgCon Then
                    For U = Num To 0 Step -1
                        If 0 <> InStr(1, Dlm, Tok(U)) Then
                            DelStr(Tok, U)
                            Num -= 1
                        End If
                    Next U
                Else
                    For U = Num To 0 Step -1
                        If 0 <> InStr(1, Dlm, Tok(U)) Then
                            If U = 0 Then
                                If FlgHct Then Tok(U) = "" Else DelStr(Tok, 0) : Num -= 1
                            Else
                                If 0 <> InStr(1, Dlm, Tok(U - 1)) Then Tok(U) = "" Else DelStr(Tok, U) : Num -= 1
                            End If
                        End If
                    Next U
                End If
            Else
                If FlgCon Then
                    Dim Stt As Integer = -1
                    For U = 0 To Num
                        If UBound(Tok) < U Then Exit For
                        If 0 <> InStr(1, Dlm, Tok(U)) Then
                            If Stt <> -1 Then
                                Tok(U - 1) = Tok(U - 1) & Tok(U)
                                DelStr(Tok, U)
                                U -= 1
                                Num -= 1
                            Else
                                Stt = U
                            End If
                        Else
                            Stt = -1
                        End If
                    Next U
                End If
            End If
        End If
        TokenNumber = Num + 1
        If 0 < TokenNumber Then
            ReDim Preserve Tok(TokenNumber - 1)
            If FlgTrm Then
                For U = 0 To UBound(Tok)
                    Tok(U) = Trim(Tok(U))
                Next U
            End If
        Else
            Tok = Nothing
        End If
        Return Tok
    End Function
    Public Function Splits(ByRef St As String, Optional Dlm As String = ",") As String()	'一括して文字列を切り出す
        Dim Sp() As String
        Dim Res() As String = Nothing
        If St = "" Then Return Nothing
        Dim S2() As String
        ReDim Preserve S2(0)
        S2(0) = St
        For P = 0 To Len(Dlm) - 1
            Dim Cnt As Integer = 0
            For U = 0 To UBound(S2)
                If S2(U) <> "" Then
                    Sp = Split(S2(U), Mid(Dlm, P + 1, 1))
                    ReDim Preserve Res(Cnt + UBound(Sp))
                    For V = 0 To UBound(Sp)
                        Res(Cnt + V) = Sp(V)
                    Next
                    Cnt = UBound(Res) + 1
                End If
            Next
            S2 = Res
        Next
        Splits = S2
    End Function
    Public Function JoinInt(List() As Integer, Optional Dlm As String = ",") As String
        If IsNothing(List) Then Return Nothing
        JoinInt = ""
        For I = 0 To UBound(List)
            JoinInt &= List(I) & Dlm
        Next
        If Right(JoinInt, 1) = Dlm Then JoinInt = Left(JoinInt, Len(JoinInt) - 1)
    End Function
    Public Function JoinLng(List() As Long, Optional Dlm As String = ",") As String
        If IsNothing(List) Then Return Nothing
        JoinLng = ""
        For I = 0 To UBound(List)
            JoinLng &= List(I) & Dlm
        Next
        If Right(JoinLng, 1) = Dlm Then JoinLng = Left(JoinLng, Len(JoinLng) - 1)
    End Function
    Public Function SplitInt(Txt As String, Optional Dlm As String = ",") As Integer()	'一括して文字列を切り出す
        Dim St() As String = Split(Txt, Dlm)
        Dim Sp() As Integer
        If IsNothing(St) Then Return Nothing
        ReDim Preserve Sp(UBound(St))
        For P = 0 To UBound(Sp)
            Sp(P) = St(P)
        Next
        Return Sp
    End Function
    Public Function RemoveNotNumeric(Txt As String) As String
        RemoveNotNumeric = ""
        For U = 0 To Len(Txt) - 1
            Dim Chr As String = Mid(Txt, U + 1, 1)
            If 0 <> InStr(1, "0123456789.,", Chr) Then
                RemoveNotNumeric &= Chr
            ElseIf 0 <> InStr(1, "+-", Chr) AndAlso Len(RemoveNotNumeric) = 0 Then
                RemoveNotNumeric &= Chr
            End If
        Next
    End Function
    Public Function GetLine(Txt As String, ByRef Ofst As Integer, Optional FlgBak As Boolean = False, Optional LfCode As String = vbCrLf) As String
        If FlgBak Then
            Dim P As Integer
            Select Case LfCode
                Case vbCrLf : P = Len(Txt) - InStr(Len(Txt) - Ofst + 1, StrReverse(Txt), vbLf) + 2
                Case vbLf : P = Len(Txt) - InStr(Len(Txt) - Ofst + 1, StrReverse(Txt), vbLf) + 2
                Case Else : P = Ofst
            End Select
            If P <= Ofst Then
                Ofst = P
            Else
                Ofst = 1
            End If
        End If
        If Len(Txt) < Ofst Then Return ""
        Dim I As Integer = InStr(Ofst, Txt, LfCode)
        Dim S As String
        If I = 0 Then
            S = Right(Txt, Len(Txt) - Ofst + 1)
        Else
            S = Mid(Txt, Ofst, I - Ofst)
        End If
        Ofst += (Len(S) + Len(LfCode))
        Return Trim(S)
    End Function
    Public Function Get_Trim(St As String) As String
        Return If(IsNothing(St), "", St.Trim())
    End Function
    Public Function StrExcludeComment(St As String, Optional FlgOsd As Boolean = False, Optional FlgCpp As Boolean = True, Optional ByRef Remain As Long = 0) As String	'文字列から無効文字列の抽出
        Dim Pc As Integer
        If FlgCpp Then
            Pc = InStr(1, St, "//")
            If 0 <> Pc Then St = Left(St, Pc - 1)
        End If
        Pc = 1
        Do While True
            Dim Pa As Integer = InStr(Pc, St, "/*")
            Dim Pb As Integer = InStr(Pc, St, "*/")
            If 0 = Pa AndAlso 0 = Pb Then Exit Do
            If 0 <> Pa AndAlso 0 <> Pb AndAlso Pa < Pb Then
                St = StrCut(St, Pa, Pb + 1)
            ElseIf Not FlgOsd Then
                If 0 <> Pa AndAlso 0 <> Pb Then Pc = Pb + 2 Else Exit Do
            End If
            If FlgOsd Then
                If (0 = Pa AndAlso 0 <> Pb) OrElse 0 <> Pa AndAlso 0 <> Pb AndAlso Pb < Pa Then
                    St = StrCut(St, 1, Pb + 1)
                    Remain += 1
                End If
                If 0 <> Pa AndAlso (0 = Pb OrElse (0 <> Pa AndAlso 0 <> Pb AndAlso Pb < Pa)) Then
                    St = StrCut(St, Pa)
                    Remain -= 1
                End If
            End If
        Loop
        Return St
    End Function
    Public Function StrExcludeDblQuart(St As String) As String
        If St = "" Then Return ""
        If Left(St, 1) <> """" OrElse Right(St, 1) <> """" Then Return St
        If Left(St, 1) = """" Then St = Right(St, Len(St) - 1)
        If Right(St, 1) = """" Then St = Left(St, Len(St) - 1)
        If St <> "" Then St = Replace(St, """""", """")
        Return St
    End Function
    '括弧の中を除外する
    Public Function StrExcludeEnclose(St As String,
                                      Optional Side_A As String = "(",
                                      Optional Side_B As String = ")",
                                      Optional Num As Integer = -1,
                                      Optional Ofst As Integer = 1,
                                      Optional RepTxt As String = "") As String
        Dim Para_S, Para_T As Integer

        Dim Txt As String = Left(St, Ofst - 1)
        Dim N As Integer
        Dim Len_B As Integer = Len(Side_B)
        While Ofst <= Len(St)
            Para_S = InStr(Ofst, St, Side_A)						'片方の文字列を探す
            If 0 = Para_S Then Txt &= Right(St, Len(St) - Ofst + 1) : Exit While

            Para_T = InStr(Para_S + 1, St, Side_B)					'もう片方の文字列を探す
            If 0 = Para_T Then
                If N = Num OrElse Num = -1 Then
                    Txt &= Mid(St, Ofst, Para_S - Ofst) & RepTxt
                Else
                    Txt &= Right(St, Len(St) - Ofst + 1)
                End If
                Exit While
            End If
            If N <> Num AndAlso Num <> -1 Then Txt &= Mid(St, Ofst, Para_T - Ofst + 1) Else Txt &= (Mid(St, Ofst, Para_S - Ofst) & RepTxt)
            N += 1
            Ofst = Para_T + Len_B
        End While
        StrExcludeEnclose = Txt
    End Function
    '22.02/17 括弧類の文字自体も削除する
    Public Function StrExcludeEncloseX(St As String,
                                      Optional Side_A As String = "(",
                                    Optional Side_B As String = ")",
                                    Optional Num As Integer = -1,
                                    Optional Ofst As Integer = 1,
                                    Optional Lump_A As String = "（",
                                    Optional Lump_B As String = "）") As String
        Dim S() As String = Get_Token(St, Side_A & Side_B, FlgSdl:=True, FlgTrm:=False, Lump_As:=Lump_A, Lump_Bs:=Lump_B, Offset:=Ofst)
        Dim SaV As Integer
        Dim NuL As Integer
        For Ofst = 1 To UBound(S)
            If S(Ofst) = Side_A Then SaV = Ofst
            If S(Ofst) = Side_B Then
                If NuL = Num OrElse Num = -1 Then
                    For P = SaV To Ofst
                        S(P) = ""
                    Next
                End If
                NuL += 1
            End If
        Next
        Return Join(S, "")
    End Function
    Public Function StrExcludeEncloseRev(St As String, Optional Side_A As String = "(", Optional Side_B As String = ")", Optional Num As Integer = -1) As String
        Dim Ofst As Integer = 1
        Dim Txt As String = ""
        Dim Para_S, Para_T As Integer
        Dim N As Integer
        St = StrReverse(St)
        Do While Ofst <= Len(St)
            Para_S = InStr(Ofst, St, Side_B)						'片方の文字列を探す
            If 0 = Para_S Then Txt &= Right(St, Len(St) - (Ofst - 1)) : Exit Do

            Para_T = InStr(Para_S, St, Side_A)						'もう片方の文字列を探す
            If 0 = Para_T Then Txt &= Mid(St, Ofst, Para_S - Ofst) : Exit Do
            If N <> Num AndAlso Num <> -1 Then Txt &= Mid(St, Ofst, Para_T - Ofst + 1) Else Txt &= Mid(St, Ofst, Para_S - Ofst)
            N += 1
            Ofst = Para_T + 1
        Loop
        Return StrReverse(Txt)
    End Function
    Public Function Get_StrEnclose(St As String, Optional Side_A As String = "(", Optional Side_B As String = ")", Optional Num As Integer = 0, Optional Ofst As Integer = 1) As String
        Dim Para_S, Para_T As Integer
        '		Num				番号
        '		Ofst			開始位置
        Dim N As Integer
        Do While Ofst <= Len(St)
            Para_S = InStr(Ofst, St, Side_A)						'片方の文字列を探す
            If 0 = Para_S Then Exit Do

            Para_T = InStr(Para_S + 1, St, Side_B)					'もう片方の文字列を探す
            If 0 = Para_T Then Exit Do
            If N = Num Then Return Mid(St, Para_S + Len(Side_A), Para_T - Para_S - Len(Side_A)) 									'「＃」に囲まれた部分の切り出し
            N += 1
            Ofst = Para_T + Len(Side_B)
        Loop
        Return ""
    End Function
    '22.02/17 括弧類の文字自体を取得
    Public Function Get_StrEncloseX(St As String,
                                    Optional Side_A As String = "(",
                                    Optional Side_B As String = ")",
                                    Optional Num As Integer = 0,
                                    Optional Ofst As Integer = 1,
                                    Optional Lump_A As String = "（",
                                    Optional Lump_B As String = "）") As String
        Dim S() As String = Get_Token(St, Side_A & Side_B, FlgSdl:=True, FlgTrm:=False, Lump_As:=Lump_A, Lump_Bs:=Lump_B, Offset:=Ofst)
        Dim SaV As Integer
        Dim NuL As Integer
        For Ofst = 1 To UBound(S)
            If S(Ofst) = Side_A Then SaV = Ofst
            If S(Ofst) = Side_B Then
                If NuL = Num Then
                    If SaV + 1 = Ofst Then Return ""
                    Return Join(ClipStr(S, SaV + 1, Ofst - 1), "")
                End If
                NuL += 1
            End If
        Next
        Return ""
    End Function
    Public Function StrErase(St As String, List As String) As String
        Dim L() As String = Split(List, ",")
        For U = 0 To UBound(L)
            St = Replace(St, L(U), "")
        Next
        Return St
    End Function
    Public Function Get_StrEncloseRev(St As String, Optional Side_A As String = "(", Optional Side_B As String = ")", Optional Num As Integer = 0) As String
        Dim Para_S, Para_T As Integer
        '		Num				番号
        Dim N As Integer
        Dim Ofst As Integer = 1
        St = StrReverse(St)
        Do While Ofst <= Len(St)
            If Side_B = "" Then
                Para_S = 0
            Else
                Para_S = InStr(Ofst, St, Side_B)						'片方の文字列を探す
                If 0 = Para_S Then Exit Do
            End If

            Para_T = InStr(Para_S + 1, St, Side_A)					'もう片方の文字列を探す
            If 0 = Para_T Then Exit Do
            If N = Num Then Return StrReverse(Mid(St, Para_S + 1, Para_T - Para_S - 1)) 									'「＃」に囲まれた部分の切り出し
            N += 1
            Ofst = Para_T + 1
        Loop
        Return ""
    End Function
    Public Function Find_PairParenthesis(Txt As String,
                                         Ofst As Integer) As Integer
        Const LSP = "<>[]{}()""""「」『』［］｛｝（）"
        Dim S As String = Mid(Txt, Ofst, 1)
        Dim E As String
        Dim Lmp_Sub As Integer
        Dim Lmp_Rgt As Integer
        'もしペアとなる括弧または引用符がない場合は0を返す
        If InStr(1, LSP, S) = 0 Then
            Return 0
        End If

        'もしペアとなる括弧が、先に移る括弧の場合（「[」＝＞「]」）
        If InStr(1, "<{([""「『［｛（", S) Then
            '		startChar = （
            E = Mid(LSP, InStr(1, LSP, S) + 1, 1)
            '		endChar = ）
            Dim pairCnt As Long = 1
            Do
                Ofst = InString(Ofst + 1, Txt, S & "," & E, Lmp_Sub, Lmp_Rgt)
                If Ofst = 0 Then Return 0 'もしstart～endまでの範囲内にペアとなる括弧がない場合は、0を返す
                If S = E Then Exit Do
                If Lmp_Rgt = 0 Then pairCnt += 1
                If Lmp_Rgt = 1 Then pairCnt -= 1 'もしstart～endまでの範囲内にペアとなる括弧が増えたも減ったも
            Loop While pairCnt <> 0   'カウント0に戻れば、対照となる括弧を見つけた
        Else
            E = Mid(LSP, InStr(1, LSP, S) - 1, 1)
            '		startChar = ）
            Dim pairCnt As Long = 1
            Txt = StrReverse(Txt)
            Ofst = Len(Txt) - Ofst + 2
            Do
                Ofst = InString(Ofst, Txt, S & "," & E, Lmp_Sub, Lmp_Rgt)
                If Ofst = 0 Then Return 0 'もしstart～endまでの範囲内にペアとなる括弧がない場合は、0を返す
                If S = E Then Exit Do
                If Lmp_Rgt = 0 Then pairCnt += 1
                If Lmp_Rgt = 1 Then pairCnt -= 1 'もしstart～endまでの範囲内にペアとなる括弧が増えたも減ったも
                If pairCnt = 0 Then
                    Ofst = Len(Txt) - Ofst + 1
                    Exit Do
                End If
                Ofst += 1
            Loop While pairCnt <> 0   'カウント0に戻れば、対照となる括弧を見つけた
        End If
        Return Ofst
    End Function
    Public Function StrCut(St As String, Optional Start As Integer = 1, Optional Final As Integer = -1) As String
        '文字列を指定位置で切り出す
        If Final = -1 Then Final = Len(St)
        Return Left(St, Start - 1) & Right(St, Len(St) - Final)
    End Function
    '改行指定された文字列を出力する
    Public Function PrintSplit(FileNumber As Integer,
                               St As String,
                               Optional Indent As String = "",
                               Optional LimitTurn As Integer = 40,
                               Optional FlgNxt As Boolean = True,
                               Optional FlgKin As Boolean = False) As Long
        If St = "" Then Print(FileNumber, "") : Return 1
        Dim Cnt As Integer = 1
        PrintSplit = 0
        Do While Cnt <= Len(St)
            Dim Txt As String = If(Cnt <> 1 OrElse FlgNxt, Indent, "") & Mid(St, Cnt, LimitTurn)
            Cnt += LimitTurn
            If Not FlgKin OrElse Len(St) < Cnt Then
                Print(FileNumber, Txt)
                PrintSplit += 1
                Continue Do
            End If
            Do While Cnt <= Len(St)
                If 0 = InStr(1, "、。」ーァィゥェォッャュョぁぃぅぇぉっゃゅょ！？・", Mid(St, Cnt, 1)) Then Exit Do
                Txt &= Mid(St, Cnt, 1)
                Cnt += 1
            Loop
            Print(FileNumber, Txt)
            PrintSplit += 1
        Loop
    End Function
    Public Function Replaces(St As String, StFr As String, StTo As String, Optional Dlm As String = ",") As String
        Dim S() As String = Split(StFr, Dlm)
        Dim T() As String = Split(StTo, Dlm)
        For U = 0 To UBound(S)
            St = Replace(St, S(U), T(U))
        Next
        Return St
    End Function
    Public Function Banish(St As String, StFr As String) As String
        For U = 1 To Len(StFr)
            St = Replace(St, Mid(StFr, U, 1), "")
        Next
        Return St
    End Function
    Public Function Banishies(St As String, StFr As String, Optional Dlm As String = ",") As String
        Dim S() As String = Split(StFr, Dlm)
        For U = 0 To UBound(S)
            St = Replace(St, S(U), "")
        Next
        Return St
    End Function
    Public Function StrIns(St As String, Ist As String, Optional Pos As Integer = 1) As String
        If Pos = -1 Then Pos = Len(St) + 1
        Return Left(St, Pos - 1) & Ist & Right(St, Len(St) - (Pos - 1))
    End Function
    '           MidToken  手直し時にトークン切り出しするための関数
    '	対応仕切り文字がある場合、開始文字の検索位置を返す
    '       Ofst            基準位置
    '       Txt            検索文字列
    '       MesStart     開始文字列       "" = 本文、　Not "" ＝その文字列起点
    '       MesFinal      最終文字列       "" = 本文the End 、　Not "" ＝その文字列まで
    Public Function MidToken(ByRef Ofst As Integer, Txt As String, Optional MesStart As String = "", Optional MesFinal As String = "") As String
        Dim Aa As Integer, Bb As Integer
        If MesStart = "" Then
            Aa = Ofst
        Else
            Ofst = InStr(Ofst, Txt, MesStart)
            If Ofst = 0 Then Return ""
            Aa = Ofst + Len(MesStart)
        End If
        If MesFinal = "" Then
            Bb = Len(Txt) + 1
        Else
            Bb = InStr(Aa, Txt, MesFinal)
            If Bb = 0 Then Return ""
        End If
        MidToken = Mid(Txt, Aa, Bb - Aa)
        Ofst = Bb + Len(MesFinal)
    End Function
    Public Function MidTokenNext(ByRef Ofst As Integer, Txt As String, Wrd As String, Optional MesStart As String = "", Optional MesFinal As String = "") As String
        Dim Aa As Integer, Bb As Integer
        Ofst = InStr(Ofst, Txt, Wrd)
        If Ofst = 0 Then Ofst = 1
        If MesStart = "" Then
            Aa = Ofst
        Else
            Ofst = InStr(Ofst, Txt, MesStart)
            If Ofst = 0 Then Return ""
            Aa = Ofst + Len(MesStart)
        End If
        If MesFinal = "" Then
            Bb = Len(Txt) + 1
        Else
            Bb = InStr(Aa + 1, Txt, MesFinal)
            If Bb = 0 Then Return ""
        End If
        MidTokenNext = Mid(Txt, Aa, Bb - Aa)
        Ofst = Bb + Len(MesFinal)
    End Function

    '===============================================================================================================	文字コード
    '文字コードを判別する
    '【引　数】  Byte型配列
    '【戻り値】  文字コード
    '【備　考】  Jcode.pmのgetcodeメソッドをVB.NET用に改変したものです。
    '            VB.NET壹にあるCoding.Defautやmacintoshはサポートしていませんのでご注意下さい。
    'In	Bytes	バイト配列
    'Return	文字コード
    '＊本関数は、VBScript版のCloneです
    Public Function GetCode(bytes As Byte()) As Encoding
        Dim byteCount As Integer = bytes.Length
        Dim target As Byte
        Dim byte1 As Byte
        Dim byte2 As Byte
        Dim byte3 As Byte
        Dim nl As Boolean = False
        Dim u As Integer
        '1.00/12/19	対応
        For u = 0 To byteCount - 1
            target = bytes(u)
            If (target <= 6 OrElse target = 127 OrElse target = 255) Then
                nl = True
                If target = 0 AndAlso u < byteCount - 1 AndAlso bytes(u + 1) <= 127 Then
                    Return Encoding.Unicode
                End If
            End If
        Next
        If nl Then Return Nothing

        '＜JIS Japanese検出処理＞
        Dim jis As Boolean = True
        For u = 0 To byteCount - 1
            target = bytes(u)
            If (target = 27 OrElse 128 <= target) Then
                jis = False
                Exit For
            End If
        Next
        If jis Then
            Return Encoding.ASCII
        End If

        For u = 0 To byteCount - 3
            target = bytes(u)
            byte1 = bytes(u + 1)
            byte2 = bytes(u + 2)
            If (target = 27) Then
                If (byte1 = 36 AndAlso byte2 = 64) Then
                    Return Encoding.GetEncoding(50220)
                ElseIf (byte1 = 36 AndAlso byte2 = 66) Then
                    Return Encoding.GetEncoding(50220)
                ElseIf (byte1 = 40) Then
                    If (byte2 = 66 OrElse byte2 = 74) Then
                        Return Encoding.GetEncoding(50220)
                    End If
                End If
                If (byte1 = 40 AndAlso byte2 = 73) Then
                    Return Encoding.GetEncoding(50220)
                End If
                If (u < byteCount - 3) Then
                    byte3 = bytes(u + 3)
                    If (byte1 = 36 AndAlso byte2 = 40 AndAlso byte3 = 68) Then
                        Return Encoding.GetEncoding(50220)
                    End If
                    If (u < byteCount - 5 AndAlso _
                    byte1 = 38 AndAlso byte2 = 64 AndAlso byte3 = 27 AndAlso bytes(u + 4) = 36 AndAlso bytes(u + 5) = 66) Then
                        Return Encoding.GetEncoding(50220)
                    End If
                End If
            End If
        Next

        '＜Shift_JIS Japanese検出処理＞
        Dim sjisCount As Integer = 0
        Dim eucCount As Integer = 0
        Dim utf8Count As Integer = 0

        'ShiftJis優先順位１（１バイト目と２バイト目の組み合わせ優先）
        For u = 0 To byteCount - 2
            target = bytes(u)
            byte1 = bytes(u + 1)
            If ((&H81 <= target AndAlso target <= &H9F) OrElse (&HE0 <= target AndAlso target <= &HFC)) AndAlso _
            ((&H40 <= byte1 AndAlso byte1 <= &H7E) OrElse (&H80 <= byte1 AndAlso byte1 <= &HFC)) Then 'Win拡張文字とユーザー定義文字はサポート外
                sjisCount += 2
                u += 1
            End If
        Next

        'EucJp優先順位２（１バイト目と２バイト目の組み合わせ優先）
        For u = 0 To byteCount - 2
            target = bytes(u)
            byte1 = bytes(u + 1)
            If (&HA1 <= target AndAlso target <= &HFE AndAlso &HA1 <= byte1 AndAlso byte1 <= &HFE) OrElse (target = &H8E AndAlso &HA1 <= byte1 AndAlso byte1 <= &HDF) Then
                eucCount += 2
                u += 1
            ElseIf (u < byteCount - 2) Then
                byte2 = bytes(u + 2)
                If (target = &H8F AndAlso &HA1 <= byte1 AndAlso byte1 <= &HFE AndAlso _
                &HA1 <= byte2 AndAlso byte2 <= &HFE) Then
                    eucCount += 3
                    u += 2
                End If
            End If
        Next

        'UTF8優先度３
        For u = 0 To byteCount - 2
            target = bytes(u)
            byte1 = bytes(u + 1)
            If (&HC0 <= target AndAlso target <= &HDF) AndAlso _
            (&H80 <= byte1 AndAlso byte1 <= &HBF) Then
                utf8Count += 2
                u += 1
            ElseIf (u < byteCount - 2) Then
                byte2 = bytes(u + 2)
                If (&HE0 <= target AndAlso target <= &HEF) AndAlso _
                (&H80 <= byte1 AndAlso byte1 <= &HBF) AndAlso _
                (&H80 <= byte2 AndAlso byte2 <= &HBF) Then
                    utf8Count += 3
                    u += 2
                End If
            End If
        Next

        '文字コードの出現頻度が高いものを選択する
        If (eucCount > sjisCount AndAlso eucCount > utf8Count) Then
            Return Encoding.GetEncoding(51932)
        ElseIf (sjisCount > eucCount AndAlso sjisCount > utf8Count) Then
            Return Encoding.GetEncoding(932)
        ElseIf (utf8Count > eucCount AndAlso utf8Count > sjisCount) Then
            Return Encoding.UTF8
        Else
            Return Nothing
        End If
    End Function

    '===============================================================================================================	文字種
    Public Enum ENUM_MOJI_TYPE
        HIRAGANA = 1 << 0
        KATAKANA = 1 << 1
        NUMBER = 1 << 2
        ALPHABET_CAPITAL = (1 << 3)
        ALPHABET_SMALL = (1 << 4)
        HALF_NUMBER = (1 << 5)
        HALF_ALPHABET_CAPITAL = (1 << 6)
        HALF_ALPHABET_SMALL = (1 << 7)
        HALF_KATAKANA = (1 << 8)
        HALF_OTHER = (1 << 9)
        MARK = (1 << 10)
        OTHER = (1 << 11)

        HALF = HALF_NUMBER Or HALF_ALPHABET_CAPITAL Or HALF_ALPHABET_SMALL Or HALF_KATAKANA Or HALF_OTHER
        FULL = HIRAGANA Or KATAKANA Or NUMBER Or ALPHABET_CAPITAL Or ALPHABET_SMALL
        '数字・ラテン・半角記号以外（これを含む文字列を除くためのマスク）
        NUM_ALP_KIGOU = FULL Or HALF_KATAKANA Or MARK Or OTHER
    End Enum
    Public Function Check_MojiType(St As String) As ENUM_MOJI_TYPE
        Select Case AscW(St)
            Case &H2000 To &H303F, &HFF00 To &HFF0F, &HFF1A To &HFF20, &HFF3B To &HFF40, &HFF5B To &HFF65, &HFF9E To &HFFFF, &H30FB		'記号用
                Return ENUM_MOJI_TYPE.MARK
            Case Else
        End Select

        Select Case AscW(St)
            Case &H3040 To &H309F							'平仮名
                Return ENUM_MOJI_TYPE.HIRAGANA
            Case &H30A0 To &H30FF							'片仮名
                Return ENUM_MOJI_TYPE.KATAKANA
            Case &HFF10 To &HFF19							'数字
                Return ENUM_MOJI_TYPE.NUMBER
            Case &HFF21 To &HFF3A							'Ａ～Ｚ
                Return ENUM_MOJI_TYPE.ALPHABET_CAPITAL
            Case &HFF41 To &HFF5A							'ａ～ｚ
                Return ENUM_MOJI_TYPE.ALPHABET_SMALL
            Case &H30 To &H39								'0～9
                Return ENUM_MOJI_TYPE.HALF_NUMBER
            Case &H41 To &H5A
                Return ENUM_MOJI_TYPE.HALF_ALPHABET_CAPITAL
            Case &H61 To &H7A
                Return ENUM_MOJI_TYPE.HALF_ALPHABET_SMALL
            Case &HFF66 To &HFF9F
                Return ENUM_MOJI_TYPE.HALF_KATAKANA
            Case &H20 To &HFF								'半角その他（半角記号も含む）
                Return ENUM_MOJI_TYPE.HALF_OTHER
            Case Else
                Return ENUM_MOJI_TYPE.OTHER
        End Select
    End Function
    '文字列の文字種を知る
    Public Function Check_StrType(St As String) As ENUM_MOJI_TYPE
        Dim Typ As ENUM_MOJI_TYPE = 0
        For U = 0 To Len(St) - 1
            Typ = Typ Or Check_MojiType(Mid(St, U + 1, 1))
        Next
        Return Typ
    End Function
    Public Function Get_StrCnt(ss As String, Ch As String) As Integer	'文字カウント
        Dim Ofst As Integer
        For U = 0 To Len(Ch) - 1
            Ofst = 1
            Do While Ofst <= Len(ss)
                Ofst = InStr(Ofst, ss, Mid(Ch, U + 1, 1), CompareMethod.Text)
                If Ofst = 0 Then Exit Do
                Get_StrCnt += 1
                Ofst += 1
            Loop
        Next U
    End Function
    Public Function Get_StartOnMojiType(St As String, Typ As ENUM_MOJI_TYPE) As Integer
        For U = 1 To Len(St)
            If 0 <> (Check_MojiType(Mid(St, U, 1)) And Typ) Then Return U
        Next
        Return -1
    End Function
    Public Function Get_StartOnMojiTypeReverse(St As String, Typ As ENUM_MOJI_TYPE) As Integer
        For U = Len(St) To 1 Step -1
            If 0 <> (Check_MojiType(Mid(St, U, 1)) And Typ) Then Return U
        Next
        Return -1
    End Function
    '数値化を保証する
    Public Function CorrectNumeric(Txt As String) As Integer
        If Not IsNumeric(Txt) OrElse CDbl(Txt) < Integer.MinValue OrElse CDbl(Txt) > Integer.MaxValue Then Txt = "0"
        Return CInt(Txt)
    End Function
    '文字列中の制御コード（CR・LF・TAB）を削除する
    Public Function CorrectSecurityCode(ByRef Txt As String) As String
        Return Banishies(Txt, vbCr & "," & vbLf & "," & vbTab)
    End Function
    '22.02/17	引数追加（FlgDel＝指定削除）
    Public Function CutToken(ByRef Ofst As Integer,
                             Txt As String,
                             Optional MesStart As String = "",
                             Optional MesFinal As String = "",
                             Optional FlgDel As Boolean = False) As String
        '対応仕切り文字がある場合、Ofst区間の文字列を除去
        '	Ofst            基準位置
        '	Txt            検索文字列
        '	MesStart     開始文字列       "" = 本文、　Not "" ＝その文字列起点
        '	MesFinal      最終文字列       "" = 本文the End 、　Not "" ＝その文字列まで
        '22.02/17	文字直前ヒット可

        Dim Aa As Integer, Bb As Integer, Len_A As Integer
        If MesStart = "" Then
            Aa = Ofst
        Else
            Ofst = InStr(Ofst, Txt, MesStart)
            If Ofst = 0 Then Return Txt			'非ヒット時、無加工
            Aa = Ofst + If(FlgDel, 0, Len(MesStart))
            Len_A = Len(MesStart)
        End If
        If MesFinal = "" Then
            Bb = Len(Txt) + 1
        Else
            Bb = InStr(Ofst + Len_A, Txt, MesFinal)
            If Bb = 0 Then Return ""
            Bb += If(FlgDel, Len(MesFinal), 0)
        End If

        CutToken = Left(Txt, Aa - 1) & Right(Txt, Len(Txt) - Bb + 1)					'文字列をつなげる
        Ofst = Aa
    End Function
    Public Function ExtractChrType(Txt As String, Typ As ENUM_MOJI_TYPE, Optional FlgSpc As Boolean = False) As String
        ExtractChrType = ""
        For I = 0 To Len(Txt) - 1
            If Check_MojiType(Mid(Txt, I + 1, 1)) = Typ Then
                ExtractChrType &= Mid(Txt, I + 1, 1)
            ElseIf FlgSpc Then
                ExtractChrType &= " "
            End If
        Next
    End Function
    '21.04/09	未テスト
    Public Function Convert8DigitToDate(Txt As String) As Date
        Return CDate(Left(Txt, 4) & "/" & Mid(Txt, 5, 2) & "/" & Right(Txt, 2))
    End Function
    '文字コードをUTF8に変換する
    Public Sub Convert_TextToUTF8(ByRef file_a As String,
                ByRef file_b As String)
        Dim St As String = MyFil.ReadText(file_a, Nothing, 0, False)
        MyFil.WriteText(file_b, St, System.Text.Encoding.UTF8)
    End Sub
    Public Function LenB(Str As String) As Integer
        Return Encoding.GetEncoding(932).GetByteCount(Str)
    End Function
    Public Function LeftB(Str As String, Cnt As Integer, Optional Ast As String = " ") As String
        'SJISに変換する
        Dim sjis As Encoding = Encoding.GetEncoding("Shift_JIS") '元の文字列の文字数(SJIS換算)を数える
        Dim w2 As String = ""
        Dim workCnt As Integer = 0  'カウント用
        Dim workLen As Integer = 0  'カウント用
        For u As Integer = 0 To Str.Length - 1
            workCnt += sjis.GetByteCount(Str.Chars(u))
            If Cnt < workCnt Then
                If Cnt + 1 < workCnt OrElse sjis.GetByteCount(Str.Chars(u)) <> 2 Then Exit For
                w2 = Ast
                Exit For
            End If
            workLen += 1
        Next
        Return Left(Str, workLen) & w2
    End Function
    Public Function RightB(Str As String, Cnt As Integer, Optional Ast As String = " ") As String
        'SJISに変換する
        Dim sjis As Encoding = Encoding.GetEncoding("Shift_JIS") '元の文字列の文字数(SJIS換算)を数える
        Dim w2 As String = ""
        Dim workCnt As Integer = 0  'カウント用
        Dim workLen As Integer = 0  'カウント用
        '対象とする文字の開始位置を記憶する(後方から確認する)
        For u As Integer = Str.Length - 1 To 0 Step -1
            workCnt += sjis.GetByteCount(Str.Chars(u))
            If Cnt < workCnt Then
                If Cnt + 1 < workCnt OrElse sjis.GetByteCount(Str.Chars(u)) <> 2 Then Exit For
                w2 = Ast
                Exit For
            End If
            workLen += 1
        Next
        Return w2 & Right(Str, workLen)
    End Function

    '===============================================================================================================	秘密
    ''' <summary>
    ''' 文字列を暗号化する
    ''' </summary>
    ''' <param name="sourceString">暗号化する文字列</param>
    ''' <param name="password">暗号化に使用するパスワード</param>
    ''' <returns>暗号化された文字列</returns>
    Public Function EncryptString(sourceString As String, password As String) As String
        'RijndaelManagedオブジェクトを作成
        'CBCモード、PKCS#7パディング、128ビットブロック、256ビット鍵
        Dim rijndael As New RijndaelManaged

        'パスワードから共有鍵と初期化ベクタを作成
        Dim key As Byte() = Nothing
        Dim iv As Byte() = Nothing
        GenerateKeyFromPassword(password, rijndael.KeySize, key, rijndael.BlockSize, iv)
        '共有鍵と初期化ベクタを設定
        rijndael.Key = key
        rijndael.IV = iv

        '文字列をバイト型配列に変換
        Dim strBytes As Byte() = Encoding.UTF8.GetBytes(sourceString)

        '対称暗号化オブジェクトの作成
        Dim encryptor As ICryptoTransform = rijndael.CreateEncryptor()
        '暗号化する
        Dim encBytes As Byte() = encryptor.TransformFinalBlock(strBytes, 0, strBytes.Length)
        'リソースを解放する
        encryptor.Dispose()

        'Base64で文字列に変更して結果を返す
        Return Convert.ToBase64String(encBytes)
    End Function

    ''' <summary>
    ''' 暗号化された文字列を復号化する
    ''' </summary>
    ''' <param name="sourceString">暗号化された文字列</param>
    ''' <param name="password">暗号化に使用したパスワード</param>
    ''' <returns>復号化された文字列
    ''' 復号化に失敗した時は空文字を返す</returns>
    Public Function DecryptString(sourceString As String, password As String) As String
        Dim ret As String
        If sourceString Is Nothing OrElse sourceString = "" Then
            ret = ""
            Return ret
        End If

        'RijndaelManagedオブジェクトを作成
        'CBCモード、PKCS#7パディング、128ビットブロック、256ビット鍵
        Dim rijndael As New RijndaelManaged

        'パスワードから共有鍵と初期化ベクタを作成
        Dim key As Byte() = Nothing
        Dim iv As Byte() = Nothing
        GenerateKeyFromPassword(password, rijndael.KeySize, key, rijndael.BlockSize, iv)
        '共有鍵と初期化ベクタを設定
        rijndael.Key = key
        rijndael.IV = iv

        '文字列をBase64で元に戻し、バイト型配列に変換する
        Dim strBytes As Byte() = Convert.FromBase64String(sourceString)

        '対称復号化オブジェクトの作成
        Dim decryptor As ICryptoTransform = rijndael.CreateDecryptor()
        '復号化する
        Dim decBytes As Byte()
        Try
            decBytes = decryptor.TransformFinalBlock(strBytes, 0, strBytes.Length)
        Catch ex As CryptographicException
            ret = ""
            Return ret
        Finally
            'リソースを解放する
            decryptor.Dispose()
        End Try

        'バイト型配列を文字列に戻して返す
        Return Encoding.UTF8.GetString(decBytes)
    End Function

    ''' <summary>
    ''' パスワードから共有鍵と初期化ベクタを作成する
    ''' </summary>
    ''' <param name="password">基になるパスワード</param>
    ''' <param name="keySize">共有鍵のサイズ（ビット）</param>
    ''' <param name="key">作成された共有鍵</param>
    ''' <param name="blockSize">初期化ベクタのサイズ（ビット）</param>
    ''' <param name="iv">作成された初期化ベクタ</param>
    Private Sub GenerateKeyFromPassword(password As String,
        keySize As Integer, ByRef key As Byte(),
        blockSize As Integer, ByRef iv As Byte())

        'パスワードから共有鍵と初期化ベクタを作成する
        'saltを決める
        'saltは必ず8バイト以上あり、謝った推測をされないように、
        '十分にランダムなものにする
        'なんらかの乱数を作ってbase64などで文字列にしたものを使うとよい
        Const salt As String = "saltは必ず8バイト以上"
        Dim saltBytes As Byte() = Encoding.UTF8.GetBytes(salt)
        '.NET Framework 2.0以降の場合
        'Rfc2898DeriveBytesオブジェクトを作成する
        Dim deriveBytes As New Rfc2898DeriveBytes(password, saltBytes)
        'ハッシュを反復する回数を指定する
        deriveBytes.IterationCount = 1000

        '共有鍵と初期化ベクトルを作成する
        key = deriveBytes.GetBytes(keySize \ 8)
        iv = deriveBytes.GetBytes(blockSize \ 8)
    End Sub

    Public Function HMAC_GetBySHA256(Txt As String, Key As String) As String
        Dim StrCnv As HMACSHA256 = New HMACSHA256(Text.Encoding.UTF8.GetBytes(Key))
        Dim result As String = (Uri.EscapeDataString(Convert.ToBase64String(StrCnv.ComputeHash(Text.Encoding.UTF8.GetBytes(Txt)))))
        StrCnv.Clear()
        Return result
    End Function

End Module
