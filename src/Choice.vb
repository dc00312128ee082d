''' <summary>
''' Reads DataAmzn(OPT_CHECK).Choice as an ordered run of &lt;...&gt; tags: CHOICE first, then one group per
''' subject, ending at END or at the first empty tag.
''' </summary>
Module Choice
    ''' <summary>
    ''' Index of the next &lt;...&gt; tag that GetTag reads from the Choice text; it is reset to 0
    ''' each time the form is built.
    ''' </summary>
    Private CntTag As Integer
    ''' <summary>
    ''' Number of subjects placed on the form by the last Choice_DispForm call.
    ''' </summary>
    Public CountChoiceSubject As Integer

    ''' <summary>
    ''' 商品の選択項目を画面に並べて、選択フォームを表示する
    ''' </summary>
    Public Sub Choice_DispForm()
        Dim Cnt As Integer
        Dim StrName() As String = Nothing

        ' In debug runs no handler is set, so a malformed tag stops at the failing line instead of
        ' jumping to L0.
        If MyCom.IsDbg = False Then
            On Error GoTo L0
        End If

        CountChoiceSubject = 0
        CntTag = 0

        Dim IsCheck As Boolean
        Dim W00 As Integer
        Dim StrValue() As String = Nothing

        ' 設定済みの選択値を取り出す
        If FormOption.LabelChoice.Text <> "未設定" Then
            StrName = Split(FormOption.LabelChoice.Text, vbCrLf)
            If IsNothing(StrName) = False Then
                For W00 = 0 To UBound(StrName)
                    MyArr.AddStr(StrValue, MyStr.StrExcludeEncloseX(StrName(W00), "(", ")", -1, 1, "(", ")"))
                    StrName(W00) = MyStr.Get_StrEnclose(StrName(W00), "(", ")", 0, 1)
                Next
            End If
        End If

        With FormChoice
            ' If the first tag is not CHOICE, no controls are added and an empty dialog opens.
            If GetTag() = "CHOICE" Then
                Do
                    Dim StrTag As String = GetTag()
                    If StrTag = "END" OrElse StrTag = "" Then Exit Do

                    ' The control arrays grow by one per subject, and rows are 52 pixels apart.
                    ' Subject index 2, for example, puts its label at y = 13 + 104 = 117 and its
                    ' combo at y = 36 + 104 = 140.
                    ReDim Preserve .LabelChoice(Cnt)
                    ReDim Preserve .ComboChoice(Cnt)
                    .LabelChoice(Cnt) = New Label
                    .ComboChoice(Cnt) = New ComboBox

                    .LabelChoice(Cnt).Parent = .PanelBase
                    .LabelChoice(Cnt).AutoSize = True
                    .LabelChoice(Cnt).Location = New Point(10, 13 + 52 * Cnt)
                    .LabelChoice(Cnt).Text = StrTag
                    .LabelChoice(Cnt).Visible = True
                    .ToolTipChoice.SetToolTip(.LabelChoice(Cnt), StrTag)

                    .ComboChoice(Cnt).Parent = .PanelBase
                    .ComboChoice(Cnt).Location = New Point(107, 36 + 52 * Cnt)
                    .ComboChoice(Cnt).Size = New Size(460, 20)
                    .ComboChoice(Cnt).Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
                    .ComboChoice(Cnt).DropDownStyle = ComboBoxStyle.DropDownList

                    ' チェックボックスかどうか
                    If StrTag = "CHECKBOX" Then
                        StrTag = GetTag()
                        StrTag = MyWeb.UrlDecodeEUC(StrTag)
                        IsCheck = True
                    Else
                        IsCheck = False
                    End If

                    .LabelChoice(Cnt).Text = StrTag
                    If StrTag = "ラジオボタン" Then
                        .ToolTipChoice.SetToolTip(.LabelChoice(Cnt), "ドロップダウンリストから選択するか、推測した値を設定してください。")
                    Else
                        .ToolTipChoice.SetToolTip(.LabelChoice(Cnt), StrTag)
                    End If

                    ' 選択肢の設定
                    If IsCheck Then
                        FormChoice.ComboChoice(Cnt).Items.Add("チェックしない")
                        FormChoice.ComboChoice(Cnt).Items.Add("チェックする")
                    Else
                        ' Otherwise the next tag is an item count followed by that many item tags;
                        ' for example, <2><Red><Blue> adds two entries. Outside debug, a
                        ' non-numeric count raises an error that goes to L0.
                        StrTag = GetTag()
                        For W00 = 0 To CInt(StrTag) - 1
                            StrTag = GetTag()
                            FormChoice.ComboChoice(Cnt).Items.Add(StrTag)
                        Next
                    End If

                    ' 設定済みの値を選択しておく
                    If IsNothing(StrValue) = False Then
                        If Cnt <= UBound(StrValue) Then
                            If StrName(Cnt) = "ラジオボタン" Then
                                .ComboChoice(Cnt).DropDownStyle = ComboBoxStyle.DropDown
                                .ComboChoice(Cnt).Text = StrValue(Cnt)
                            Else
                                .ComboChoice(Cnt).SelectedIndex = CInt(CDbl(StrValue(Cnt)) - 1)
                            End If
                        End If
                    Else
                        ' A subject with a count of zero has no items, so no index is set for it.
                        If .ComboChoice(Cnt).Items.Count > 0 Then .ComboChoice(Cnt).SelectedIndex = 0
                    End If

                    CountChoiceSubject += 1
                    Cnt += 1
                Loop
            End If
        End With

        ' Shown modally, so this call returns only after the dialog closes.
        FormChoice.ShowDialog()
        Exit Sub

' On failure the dialog is not opened from here; its Remove and Decide buttons are disabled
' instead.
L0:
        MsgBox("選択オプションを上手く取得できませんでした。", MsgBoxStyle.Exclamation)
        With FormChoice
            .LabelComment.Text = "選択オプションを上手く取得できませんでした。"
            .ButtonRemove.Enabled = False
            .ButtonDecide.Enabled = False
        End With
    End Sub

    ''' <summary>
    ''' Each call consumes exactly one tag, so callers must read tags in the order they appear; an
    ''' extra or missing call shifts every later read.
    ''' </summary>
    Private Function GetTag() As String
        Dim StrTag As String = MyStr.Get_StrEnclose(Access.DataAmzn(OPT_CHECK).Choice, "<", ">", CntTag, 1)
        CntTag += 1
        Return StrTag
    End Function
End Module
