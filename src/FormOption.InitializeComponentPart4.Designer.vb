Partial Class FormOption
    Inherits System.Windows.Forms.Form


    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormOption))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ButtonSetPath.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonSetPath.Image = My.Resources.Resources.Path_Disable
        Me.ButtonSetPath.Location = New System.Drawing.Point(125, 18)
        Me.ButtonSetPath.Name = "ButtonSetPath"
        Me.ButtonSetPath.Size = New System.Drawing.Size(326, 34)
        Me.ButtonSetPath.TabIndex = 0
        Me.ButtonSetPath.UseVisualStyleBackColor = True
        '
        'GroupTour
        '
        Me.GroupTour.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupTour.Controls.Add(Me.RadioTourStyle_0)
        Me.GroupTour.Controls.Add(Me.RadioTourStyle_1)
        Me.GroupTour.Controls.Add(Me.RadioTourStyle_2)
        Me.GroupTour.Controls.Add(Me.RadioTourStyle_3)
        Me.GroupTour.Controls.Add(Me.RadioTourStyle_4)
        Me.GroupTour.Controls.Add(Me.RadioTourStyle_5)
        Me.GroupTour.Controls.Add(Me.CheckOnlyOnce)
        Me.GroupTour.Controls.Add(Me.CheckRetry)
        Me.GroupTour.Location = New System.Drawing.Point(25, 6)
        Me.GroupTour.Name = "GroupTour"
        Me.GroupTour.Size = New System.Drawing.Size(459, 132)
        Me.GroupTour.TabIndex = 0
        Me.GroupTour.TabStop = False
        Me.GroupTour.Text = "監視スタイル"
        Me.ToolTipOption.SetToolTip(Me.GroupTour, "巡回時にウィンドウの表示スタイルをどうするか設定します。")
        '
        'RadioTourStyle_0
        '
        Me.RadioTourStyle_0.Image = CType(resources.GetObject("RadioTourStyle_0.Image"), System.Drawing.Image)
        Me.RadioTourStyle_0.Location = New System.Drawing.Point(32, 19)
        Me.RadioTourStyle_0.Name = "RadioTourStyle_0"
        Me.RadioTourStyle_0.Size = New System.Drawing.Size(93, 24)
        Me.RadioTourStyle_0.TabIndex = 0
        Me.RadioTourStyle_0.TabStop = True
        Me.RadioTourStyle_0.Text = "そのまま"
        Me.RadioTourStyle_0.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTipOption.SetToolTip(Me.RadioTourStyle_0, "巡回前のままの画面で巡回をします。")
        Me.RadioTourStyle_0.UseVisualStyleBackColor = True
        '
        'RadioTourStyle_1
        '
        Me.RadioTourStyle_1.Image = CType(resources.GetObject("RadioTourStyle_1.Image"), System.Drawing.Image)
        Me.RadioTourStyle_1.Location = New System.Drawing.Point(32, 49)
        Me.RadioTourStyle_1.Name = "RadioTourStyle_1"
        Me.RadioTourStyle_1.Size = New System.Drawing.Size(124, 24)
        Me.RadioTourStyle_1.TabIndex = 3
        Me.RadioTourStyle_1.TabStop = True
        Me.RadioTourStyle_1.Text = "コンパクト表示"
        Me.RadioTourStyle_1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTipOption.SetToolTip(Me.RadioTourStyle_1, "タスクリストのみの表示にします。タスクの詳細な状態を把握できます。")
        Me.RadioTourStyle_1.UseVisualStyleBackColor = True
        '
        'RadioTourStyle_2
        '
        Me.RadioTourStyle_2.Image = CType(resources.GetObject("RadioTourStyle_2.Image"), System.Drawing.Image)
        Me.RadioTourStyle_2.Location = New System.Drawing.Point(160, 19)
        Me.RadioTourStyle_2.Name = "RadioTourStyle_2"
        Me.RadioTourStyle_2.Size = New System.Drawing.Size(128, 24)
        Me.RadioTourStyle_2.TabIndex = 1
        Me.RadioTourStyle_2.TabStop = True
        Me.RadioTourStyle_2.Text = "履歴ログを表示"
        Me.RadioTourStyle_2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTipOption.SetToolTip(Me.RadioTourStyle_2, "巡回中の状態がテキスト表示されるコンソールを表示してから巡回します。")
        Me.RadioTourStyle_2.UseVisualStyleBackColor = True
        '
        'RadioTourStyle_3
        '
        Me.RadioTourStyle_3.Image = CType(resources.GetObject("RadioTourStyle_3.Image"), System.Drawing.Image)
        Me.RadioTourStyle_3.Location = New System.Drawing.Point(160, 49)
        Me.RadioTourStyle_3.Name = "RadioTourStyle_3"
        Me.RadioTourStyle_3.Size = New System.Drawing.Size(128, 24)
        Me.RadioTourStyle_3.TabIndex = 4
        Me.RadioTourStyle_3.TabStop = True
        Me.RadioTourStyle_3.Text = "ウィンドウシェード"
        Me.RadioTourStyle_3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTipOption.SetToolTip(Me.RadioTourStyle_3, "タイトルバー・ツールバー・ステータスバーのみの表示にして巡回します。最低限の状況のみ表示されます。")
        Me.RadioTourStyle_3.UseVisualStyleBackColor = True
        '
        'RadioTourStyle_4
        '
        Me.RadioTourStyle_4.Image = CType(resources.GetObject("RadioTourStyle_4.Image"), System.Drawing.Image)
        Me.RadioTourStyle_4.Location = New System.Drawing.Point(320, 19)
        Me.RadioTourStyle_4.Name = "RadioTourStyle_4"
        Me.RadioTourStyle_4.Size = New System.Drawing.Size(104, 24)
        Me.RadioTourStyle_4.TabIndex = 2
        Me.RadioTourStyle_4.TabStop = True
        Me.RadioTourStyle_4.Text = "最小化する"
        Me.RadioTourStyle_4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTipOption.SetToolTip(Me.RadioTourStyle_4, "巡回開始と同時に最小化します。オフィスなどで。")
        Me.RadioTourStyle_4.UseVisualStyleBackColor = True
        '
        'RadioTourStyle_5
        '
        Me.RadioTourStyle_5.Image = CType(resources.GetObject("RadioTourStyle_5.Image"), System.Drawing.Image)
        Me.RadioTourStyle_5.Location = New System.Drawing.Point(320, 49)
        Me.RadioTourStyle_5.Name = "RadioTourStyle_5"
        Me.RadioTourStyle_5.Size = New System.Drawing.Size(141, 24)
        Me.RadioTourStyle_5.TabIndex = 5
        Me.RadioTourStyle_5.TabStop = True
        Me.RadioTourStyle_5.Text = "タスクトレイに入れる"
        Me.RadioTourStyle_5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTipOption.SetToolTip(Me.RadioTourStyle_5, "巡回開始と同時にタスクトレイに格納します。戻すにはトレイアイコンをダブルクリックしてください。")
        Me.RadioTourStyle_5.UseVisualStyleBackColor = True
        '
        'CheckOnlyOnce
        '
        Me.CheckOnlyOnce.AutoSize = True
        Me.CheckOnlyOnce.Location = New System.Drawing.Point(68, 82)
        Me.CheckOnlyOnce.Name = "CheckOnlyOnce"
        Me.CheckOnlyOnce.Size = New System.Drawing.Size(220, 16)
        Me.CheckOnlyOnce.TabIndex = 6
        Me.CheckOnlyOnce.Text = "どれか一つでも入荷したら監視を終了する"
        Me.ToolTipOption.SetToolTip(Me.CheckOnlyOnce, "タスクのどれか一つでも入荷したら、監視を辞めます。同じ商品をどの色でもいいから一つだけ買いた" &
        "い場合などに使うと良いでしょう。")
        Me.CheckOnlyOnce.UseVisualStyleBackColor = True
        '
        'CheckRetry
        '
        Me.CheckRetry.AutoSize = True
        Me.CheckRetry.Location = New System.Drawing.Point(68, 104)
        Me.CheckRetry.Name = "CheckRetry"
        Me.CheckRetry.Size = New System.Drawing.Size(246, 16)
        Me.CheckRetry.TabIndex = 7
        Me.CheckRetry.Text = "何らかの理由でチェックに失敗しても監視を継続"
        Me.ToolTipOption.SetToolTip(Me.CheckRetry, "通常、チェックに失敗すると、その商品の監視を辞めますが、このオプションをチェックするこ" &
        "とにより、監視を継続できます。")
        Me.CheckRetry.UseVisualStyleBackColor = True
        '
        'GroupColor
        '
        Me.GroupColor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupColor.Controls.Add(Me.GridColor)
        Me.GroupColor.Controls.Add(Me.ButtonColorStandard)
        Me.GroupColor.Controls.Add(Me.ButtonColorVivid)
        Me.GroupColor.Location = New System.Drawing.Point(25, 144)
        Me.GroupColor.Name = "GroupColor"
        Me.GroupColor.Size = New System.Drawing.Size(459, 93)
        Me.GroupColor.TabIndex = 1
        Me.GroupColor.TabStop = False
        Me.GroupColor.Text = "タスクリスト配色"
        Me.ToolTipOption.SetToolTip(Me.GroupColor, "タスクリストの配色を設定します。予め決められた配色以外にしたい場合は、下の表の変更したい箇所" &
        "をダブルクリックして色選択して下さい。")
        '
        'GridColor
        '
        Me.GridColor.AllowUserToAddRows = False
        Me.GridColor.AllowUserToDeleteRows = False
        Me.GridColor.AllowUserToResizeColumns = False
        Me.GridColor.AllowUserToResizeRows = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GridColor.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.GridColor.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridColor.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cENABLED, Me.cNORMAL, Me.cTIME, Me.cPRICE, Me.cBACK})
        Me.GridColor.Location = New System.Drawing.Point(109, 19)
        Me.GridColor.MultiSelect = False
        Me.GridColor.Name = "GridColor"
        Me.GridColor.ReadOnly = True
        Me.GridColor.RowHeadersWidth = 64
        Me.GridColor.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.GridColor.RowTemplate.Height = 21
        Me.GridColor.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.GridColor.ShowCellErrors = False
        Me.GridColor.ShowRowErrors = False
        Me.GridColor.Size = New System.Drawing.Size(342, 68)
        Me.GridColor.TabIndex = 2
        '
        'cENABLED
        '
        Me.cENABLED.HeaderText = ""
        Me.cENABLED.Name = "cENABLED"
        Me.cENABLED.ReadOnly = True
        Me.cENABLED.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.cENABLED.Width = 18
        '
        'cNORMAL
        '
        Me.cNORMAL.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.cNORMAL.HeaderText = "標準"
        Me.cNORMAL.Name = "cNORMAL"
        Me.cNORMAL.ReadOnly = True
        Me.cNORMAL.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.cNORMAL.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'cTIME
        '
        Me.cTIME.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.cTIME.DefaultCellStyle = DataGridViewCellStyle2
        Me.cTIME.HeaderText = "カウンタ"
        Me.cTIME.Name = "cTIME"
        Me.cTIME.ReadOnly = True
        Me.cTIME.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.cTIME.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'cPRICE
        '
        Me.cPRICE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "C0"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.cPRICE.DefaultCellStyle = DataGridViewCellStyle3
        Me.cPRICE.HeaderText = "価格"
        Me.cPRICE.Name = "cPRICE"
        Me.cPRICE.ReadOnly = True
        Me.cPRICE.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.cPRICE.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'cBACK
        '
        Me.cBACK.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.cBACK.HeaderText = "背景"
        Me.cBACK.Name = "cBACK"
        Me.cBACK.ReadOnly = True
        Me.cBACK.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.cBACK.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ButtonColorStandard
        '
        Me.ButtonColorStandard.Location = New System.Drawing.Point(28, 19)
        Me.ButtonColorStandard.Name = "ButtonColorStandard"
        Me.ButtonColorStandard.Size = New System.Drawing.Size(75, 23)
        Me.ButtonColorStandard.TabIndex = 0
        Me.ButtonColorStandard.Text = "標準"
        Me.ToolTipOption.SetToolTip(Me.ButtonColorStandard, "タスクリストの配色をデフォルトに戻します。")
        Me.ButtonColorStandard.UseVisualStyleBackColor = True
        '
        'ButtonColorVivid
        '
        Me.ButtonColorVivid.Location = New System.Drawing.Point(28, 48)
        Me.ButtonColorVivid.Name = "ButtonColorVivid"
        Me.ButtonColorVivid.Size = New System.Drawing.Size(75, 23)
        Me.ButtonColorVivid.TabIndex = 1
        Me.ButtonColorVivid.Text = "鮮明"
        Me.ToolTipOption.SetToolTip(Me.ButtonColorVivid, "タスクリストの配色をビビッドな配色にします。")
        Me.ButtonColorVivid.UseVisualStyleBackColor = True
        '
        'GroupIE
        '
        Me.GroupIE.Controls.Add(Me.ButtonUserAgentSample)
        Me.GroupIE.Controls.Add(Me.ButtonUserAgentDefault)
        Me.GroupIE.Controls.Add(Me.TextUserAgent)
        Me.GroupIE.Controls.Add(Me.Label17)
        Me.GroupIE.Controls.Add(Me.label5)
        Me.GroupIE.Controls.Add(Me.UpDownMaxConnections)
        Me.GroupIE.Location = New System.Drawing.Point(25, 405)
        Me.GroupIE.Name = "GroupIE"
        Me.GroupIE.Size = New System.Drawing.Size(457, 80)
        Me.GroupIE.TabIndex = 3
        Me.GroupIE.TabStop = False
        Me.GroupIE.Text = "内蔵ブラウザ"
        Me.ToolTipOption.SetToolTip(Me.GroupIE, "TalveBex内臓のIEコンポーネントブラウザについての設定です。")
        '
        'ButtonUserAgentSample
        '
        Me.ButtonUserAgentSample.AutoSize = True
        Me.ButtonUserAgentSample.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonUserAgentSample.Image = CType(resources.GetObject("ButtonUserAgentSample.Image"), System.Drawing.Image)
        Me.ButtonUserAgentSample.Location = New System.Drawing.Point(423, 46)
        Me.ButtonUserAgentSample.Name = "ButtonUserAgentSample"
        Me.ButtonUserAgentSample.Padding = New System.Windows.Forms.Padding(1)
        Me.ButtonUserAgentSample.Size = New System.Drawing.Size(24, 24)
        Me.ButtonUserAgentSample.TabIndex = 13
        Me.ToolTipOption.SetToolTip(Me.ButtonUserAgentSample, "IEのユーザーエージェントを確認します。""HTTP_USER_AGENT""の項目をご覧ください。")
        Me.ButtonUserAgentSample.UseVisualStyleBackColor = True
        '
        'ButtonUserAgentDefault
        '
        Me.ButtonUserAgentDefault.AutoSize = True
        Me.ButtonUserAgentDefault.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonUserAgentDefault.Image = CType(resources.GetObject("ButtonUserAgentDefault.Image"), System.Drawing.Image)
        Me.ButtonUserAgentDefault.Location = New System.Drawing.Point(385, 46)
        Me.ButtonUserAgentDefault.Name = "ButtonUserAgentDefault"
        Me.ButtonUserAgentDefault.Padding = New System.Windows.Forms.Padding(1)
        Me.ButtonUserAgentDefault.Size = New System.Drawing.Size(32, 24)
        Me.ButtonUserAgentDefault.TabIndex = 12
        Me.ToolTipOption.SetToolTip(Me.ButtonUserAgentDefault, "TalveBexのデフォルトを設定します。上手く動かなくなった時などに使用して下さい。")
        Me.ButtonUserAgentDefault.UseVisualStyleBackColor = True
        '
        'TextUserAgent
        '
        Me.TextUserAgent.Location = New System.Drawing.Point(125, 49)
        Me.TextUserAgent.Name = "TextUserAgent"
        Me.TextUserAgent.Size = New System.Drawing.Size(254, 19)
        Me.TextUserAgent.TabIndex = 7
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(21, 52)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(98, 12)
        Me.Label17.TabIndex = 2
        Me.Label17.Text = "ユーザーエージェント"
        Me.ToolTipOption.SetToolTip(Me.Label17, "ブラウザの識別コードのようなものです。上手く動作しない場合は変更出来ますが、基本的に弄る必" &
        "要はありません。変更後は再起動する必要があります。")
        '
        'label5
        '
        Me.label5.AutoSize = True
        Me.label5.Location = New System.Drawing.Point(21, 20)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(65, 12)
        Me.label5.TabIndex = 0
        Me.label5.Text = "同時接続数"
        Me.ToolTipOption.SetToolTip(Me.label5, "1~16の間で設定します。多いから速いわけではありませんので、通常変更する必要はありません。")
        '
        'UpDownMaxConnections
        '
        Me.UpDownMaxConnections.Location = New System.Drawing.Point(125, 18)
        Me.UpDownMaxConnections.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.UpDownMaxConnections.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.UpDownMaxConnections.Name = "UpDownMaxConnections"
        Me.UpDownMaxConnections.Size = New System.Drawing.Size(322, 19)
        Me.UpDownMaxConnections.TabIndex = 1
        Me.UpDownMaxConnections.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.UpDownMaxConnections.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'GroupOther
        '
        Me.GroupOther.Controls.Add(Me.ButtonSoundPathAuth)
        Me.GroupOther.Controls.Add(Me.ButtonPlayAlarmAuth)
        Me.GroupOther.Controls.Add(Me.Label16)
        Me.GroupOther.Controls.Add(Me.TextSoundAuth)
        Me.GroupOther.Controls.Add(Me.ButtonSoundPathSuccess)
        Me.GroupOther.Controls.Add(Me.ButtonPlayAlarmSuccess)
        Me.GroupOther.Controls.Add(Me.Label13)
        Me.GroupOther.Controls.Add(Me.TextSoundSuccess)
        Me.GroupOther.Controls.Add(Me.ButtonBrowser_1)
        Me.GroupOther.Controls.Add(Me.ButtonBrowser_5)
        Me.GroupOther.Controls.Add(Me.ButtonBrowser_4)
        Me.GroupOther.Controls.Add(Me.ButtonBrowser_3)
        Me.GroupOther.Controls.Add(Me.ButtonBrowser_2)
        Me.GroupOther.Controls.Add(Me.LabelAlarm)
        Me.GroupOther.Controls.Add(Me.LabelBrowser)
        Me.GroupOther.Controls.Add(Me.TextSoundNotify)
        Me.GroupOther.Controls.Add(Me.TextBrowser)
        Me.GroupOther.Controls.Add(Me.ButtonBrowser_0)
        Me.GroupOther.Controls.Add(Me.ButtonPlayAlarmNotify)
        Me.GroupOther.Controls.Add(Me.ButtonSoundPathNotify)
        Me.GroupOther.Controls.Add(Me.ButtonBrowserLaunch)
        Me.GroupOther.Controls.Add(Me.ButtonBrowserPath)
        Me.GroupOther.Location = New System.Drawing.Point(25, 243)
        Me.GroupOther.Name = "GroupOther"
        Me.GroupOther.Size = New System.Drawing.Size(457, 150)
        Me.GroupOther.TabIndex = 2
        Me.GroupOther.TabStop = False
        Me.GroupOther.Text = "その他"
        Me.ToolTipOption.SetToolTip(Me.GroupOther, "入荷時に鳴らすサウンドや、商品情報を表示する外部ブラウザを指定します。")
        '
        'ButtonSoundPathAuth
        '
        Me.ButtonSoundPathAuth.AutoSize = True
        Me.ButtonSoundPathAuth.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonSoundPathAuth.Image = CType(resources.GetObject("ButtonSoundPathAuth.Image"), System.Drawing.Image)
        Me.ButtonSoundPathAuth.Location = New System.Drawing.Point(427, 65)
        Me.ButtonSoundPathAuth.Name = "ButtonSoundPathAuth"
        Me.ButtonSoundPathAuth.Padding = New System.Windows.Forms.Padding(1)
        Me.ButtonSoundPathAuth.Size = New System.Drawing.Size(24, 24)
        Me.ButtonSoundPathAuth.TabIndex = 8
        Me.ToolTipOption.SetToolTip(Me.ButtonSoundPathAuth, "認証サウンドファイルを選択します。")
        Me.ButtonSoundPathAuth.UseVisualStyleBackColor = True
        '
        'ButtonPlayAlarmAuth
        '
        Me.ButtonPlayAlarmAuth.AutoSize = True
        Me.ButtonPlayAlarmAuth.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonPlayAlarmAuth.Image = CType(resources.GetObject("ButtonPlayAlarmAuth.Image"), System.Drawing.Image)
        Me.ButtonPlayAlarmAuth.Location = New System.Drawing.Point(397, 65)
        Me.ButtonPlayAlarmAuth.Name = "ButtonPlayAlarmAuth"
        Me.ButtonPlayAlarmAuth.Padding = New System.Windows.Forms.Padding(1)
        Me.ButtonPlayAlarmAuth.Size = New System.Drawing.Size(24, 24)
        Me.ButtonPlayAlarmAuth.TabIndex = 7
        Me.ToolTipOption.SetToolTip(Me.ButtonPlayAlarmAuth, "認証サウンドの試聴を行います。")
        Me.ButtonPlayAlarmAuth.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(30, 71)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(66, 12)
        Me.Label16.TabIndex = 9
        Me.Label16.Text = "認証アラーム"
        Me.ToolTipOption.SetToolTip(Me.Label16, "画像認証などが表示された際に人力での入力を促すサウンドファイル名です。*.wavや、*.mp3等のフ" &
        "ァイルを選択できます。")
        '
        'TextSoundAuth
        '
        Me.TextSoundAuth.Location = New System.Drawing.Point(128, 68)
        Me.TextSoundAuth.Name = "TextSoundAuth"
        Me.TextSoundAuth.Size = New System.Drawing.Size(263, 19)
        Me.TextSoundAuth.TabIndex = 6
        '
        'ButtonSoundPathSuccess
        '
        Me.ButtonSoundPathSuccess.AutoSize = True
        Me.ButtonSoundPathSuccess.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonSoundPathSuccess.Image = CType(resources.GetObject("ButtonSoundPathSuccess.Image"), System.Drawing.Image)
        Me.ButtonSoundPathSuccess.Location = New System.Drawing.Point(427, 40)
        Me.ButtonSoundPathSuccess.Name = "ButtonSoundPathSuccess"
        Me.ButtonSoundPathSuccess.Padding = New System.Windows.Forms.Padding(1)
        Me.ButtonSoundPathSuccess.Size = New System.Drawing.Size(24, 24)
        Me.ButtonSoundPathSuccess.TabIndex = 5
        Me.ToolTipOption.SetToolTip(Me.ButtonSoundPathSuccess, "成功サウンドファイルを選択します。")
        Me.ButtonSoundPathSuccess.UseVisualStyleBackColor = True
        '
        'ButtonPlayAlarmSuccess
        '
        Me.ButtonPlayAlarmSuccess.AutoSize = True
        Me.ButtonPlayAlarmSuccess.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonPlayAlarmSuccess.Image = CType(resources.GetObject("ButtonPlayAlarmSuccess.Image"), System.Drawing.Image)
        Me.ButtonPlayAlarmSuccess.Location = New System.Drawing.Point(397, 40)
        Me.ButtonPlayAlarmSuccess.Name = "ButtonPlayAlarmSuccess"
        Me.ButtonPlayAlarmSuccess.Padding = New System.Windows.Forms.Padding(1)
        Me.ButtonPlayAlarmSuccess.Size = New System.Drawing.Size(24, 24)
        Me.ButtonPlayAlarmSuccess.TabIndex = 4
        Me.ToolTipOption.SetToolTip(Me.ButtonPlayAlarmSuccess, "成功サウンドの試聴を行います。")
        Me.ButtonPlayAlarmSuccess.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(30, 46)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(66, 12)
        Me.Label13.TabIndex = 5
        Me.Label13.Text = "成功アラーム"
        Me.ToolTipOption.SetToolTip(Me.Label13, "成功サウンドファイル名です。*.wavや、*.mp3等のファイルを選択できます。")
        '
        'TextSoundSuccess
        '
        Me.TextSoundSuccess.Location = New System.Drawing.Point(128, 43)
        Me.TextSoundSuccess.Name = "TextSoundSuccess"
        Me.TextSoundSuccess.Size = New System.Drawing.Size(263, 19)
        Me.TextSoundSuccess.TabIndex = 3
        '
        'ButtonBrowser_1
        '
        Me.ButtonBrowser_1.AutoSize = True
        Me.ButtonBrowser_1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonBrowser_1.Image = CType(resources.GetObject("ButtonBrowser_1.Image"), System.Drawing.Image)
        Me.ButtonBrowser_1.Location = New System.Drawing.Point(158, 118)
        Me.ButtonBrowser_1.Name = "ButtonBrowser_1"
        Me.ButtonBrowser_1.Padding = New System.Windows.Forms.Padding(1)
        Me.ButtonBrowser_1.Size = New System.Drawing.Size(24, 24)
        Me.ButtonBrowser_1.TabIndex = 13
        Me.ToolTipOption.SetToolTip(Me.ButtonBrowser_1, "Edgeを外部ブラウザとして設定します。")
        Me.ButtonBrowser_1.UseVisualStyleBackColor = True
        '
        'ButtonBrowser_5
        '
        Me.ButtonBrowser_5.AutoSize = True
        Me.ButtonBrowser_5.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonBrowser_5.Image = CType(resources.GetObject("ButtonBrowser_5.Image"), System.Drawing.Image)
        Me.ButtonBrowser_5.Location = New System.Drawing.Point(278, 118)
        Me.ButtonBrowser_5.Name = "ButtonBrowser_5"
        Me.ButtonBrowser_5.Padding = New System.Windows.Forms.Padding(1)
        Me.ButtonBrowser_5.Size = New System.Drawing.Size(24, 24)
        Me.ButtonBrowser_5.TabIndex = 17
        Me.ToolTipOption.SetToolTip(Me.ButtonBrowser_5, "Vivaldiを外部ブラウザとして設定します。")
        Me.ButtonBrowser_5.UseVisualStyleBackColor = True
        '
        'ButtonBrowser_4
        '
        Me.ButtonBrowser_4.AutoSize = True
        Me.ButtonBrowser_4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonBrowser_4.Image = CType(resources.GetObject("ButtonBrowser_4.Image"), System.Drawing.Image)
        Me.ButtonBrowser_4.Location = New System.Drawing.Point(248, 118)
        Me.ButtonBrowser_4.Name = "ButtonBrowser_4"
        Me.ButtonBrowser_4.Padding = New System.Windows.Forms.Padding(1)
        Me.ButtonBrowser_4.Size = New System.Drawing.Size(24, 24)
        Me.ButtonBrowser_4.TabIndex = 16
        Me.ToolTipOption.SetToolTip(Me.ButtonBrowser_4, "Chromeを外部ブラウザとして設定します。")
        Me.ButtonBrowser_4.UseVisualStyleBackColor = True
        '
        'ButtonBrowser_3
        '
        Me.ButtonBrowser_3.AutoSize = True
        Me.ButtonBrowser_3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonBrowser_3.Image = CType(resources.GetObject("ButtonBrowser_3.Image"), System.Drawing.Image)
        Me.ButtonBrowser_3.Location = New System.Drawing.Point(218, 118)
        Me.ButtonBrowser_3.Name = "ButtonBrowser_3"
        Me.ButtonBrowser_3.Padding = New System.Windows.Forms.Padding(1)
        Me.ButtonBrowser_3.Size = New System.Drawing.Size(24, 24)
        Me.ButtonBrowser_3.TabIndex = 15
        Me.ToolTipOption.SetToolTip(Me.ButtonBrowser_3, "Operaを外部ブラウザとして設定します。")
        Me.ButtonBrowser_3.UseVisualStyleBackColor = True
        '
        'ButtonBrowser_2
        '
        Me.ButtonBrowser_2.AutoSize = True
        Me.ButtonBrowser_2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonBrowser_2.Image = CType(resources.GetObject("ButtonBrowser_2.Image"), System.Drawing.Image)
        Me.ButtonBrowser_2.Location = New System.Drawing.Point(188, 118)
        Me.ButtonBrowser_2.Name = "ButtonBrowser_2"
        Me.ButtonBrowser_2.Padding = New System.Windows.Forms.Padding(1)
        Me.ButtonBrowser_2.Size = New System.Drawing.Size(24, 24)
        Me.ButtonBrowser_2.TabIndex = 14
        Me.ToolTipOption.SetToolTip(Me.ButtonBrowser_2, "FireFoxを外部ブラウザとして設定します。")
        Me.ButtonBrowser_2.UseVisualStyleBackColor = True
        '
        'LabelAlarm
        '
        Me.LabelAlarm.AutoSize = True
        Me.LabelAlarm.Location = New System.Drawing.Point(30, 21)
        Me.LabelAlarm.Name = "LabelAlarm"
        Me.LabelAlarm.Size = New System.Drawing.Size(66, 12)
        Me.LabelAlarm.TabIndex = 0
        Me.LabelAlarm.Text = "通知アラーム"
        Me.ToolTipOption.SetToolTip(Me.LabelAlarm, "通知サウンドファイル名です。*.wavや、*.mp3等のファイルを選択できます。")
        '
        'LabelBrowser
        '
        Me.LabelBrowser.AutoSize = True
        Me.LabelBrowser.Location = New System.Drawing.Point(30, 96)
        Me.LabelBrowser.Name = "LabelBrowser"
        Me.LabelBrowser.Size = New System.Drawing.Size(65, 12)
        Me.LabelBrowser.TabIndex = 13
        Me.LabelBrowser.Text = "外部ブラウザ"
        Me.ToolTipOption.SetToolTip(Me.LabelBrowser, "外部ブラウザの実行ファイル名です。*.exeのファイルを選択できます。省略すると標準のブラウザで開きます。")
        '
        'TextSoundNotify
        '
        Me.TextSoundNotify.Location = New System.Drawing.Point(128, 18)
        Me.TextSoundNotify.Name = "TextSoundNotify"
        Me.TextSoundNotify.Size = New System.Drawing.Size(263, 19)
        Me.TextSoundNotify.TabIndex = 0
        '
        'TextBrowser
        '
        Me.TextBrowser.Location = New System.Drawing.Point(128, 93)
        Me.TextBrowser.Name = "TextBrowser"
        Me.TextBrowser.Size = New System.Drawing.Size(263, 19)
        Me.TextBrowser.TabIndex = 9
        '
        'ButtonBrowser_0
        '
        Me.ButtonBrowser_0.AutoSize = True
        Me.ButtonBrowser_0.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonBrowser_0.Image = CType(resources.GetObject("ButtonBrowser_0.Image"), System.Drawing.Image)
        Me.ButtonBrowser_0.Location = New System.Drawing.Point(128, 118)
        Me.ButtonBrowser_0.Name = "ButtonBrowser_0"
        Me.ButtonBrowser_0.Padding = New System.Windows.Forms.Padding(1)
        Me.ButtonBrowser_0.Size = New System.Drawing.Size(24, 24)
        Me.ButtonBrowser_0.TabIndex = 12
        Me.ToolTipOption.SetToolTip(Me.ButtonBrowser_0, "Internet Explorerを外部ブラウザとして設定します。")
        Me.ButtonBrowser_0.UseVisualStyleBackColor = True
        '
        'ButtonPlayAlarmNotify
        '
        Me.ButtonPlayAlarmNotify.AutoSize = True
        Me.ButtonPlayAlarmNotify.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonPlayAlarmNotify.Image = CType(resources.GetObject("ButtonPlayAlarmNotify.Image"), System.Drawing.Image)
        Me.ButtonPlayAlarmNotify.Location = New System.Drawing.Point(397, 15)
        Me.ButtonPlayAlarmNotify.Name = "ButtonPlayAlarmNotify"
        Me.ButtonPlayAlarmNotify.Padding = New System.Windows.Forms.Padding(1)
        Me.ButtonPlayAlarmNotify.Size = New System.Drawing.Size(24, 24)
        Me.ButtonPlayAlarmNotify.TabIndex = 1
        Me.ToolTipOption.SetToolTip(Me.ButtonPlayAlarmNotify, "通知サウンドの試聴を行います。")
        Me.ButtonPlayAlarmNotify.UseVisualStyleBackColor = True
        '
        'ButtonSoundPathNotify
        '
        Me.ButtonSoundPathNotify.AutoSize = True
        Me.ButtonSoundPathNotify.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonSoundPathNotify.Image = CType(resources.GetObject("ButtonSoundPathNotify.Image"), System.Drawing.Image)
        Me.ButtonSoundPathNotify.Location = New System.Drawing.Point(427, 15)
        Me.ButtonSoundPathNotify.Name = "ButtonSoundPathNotify"
        Me.ButtonSoundPathNotify.Padding = New System.Windows.Forms.Padding(1)
        Me.ButtonSoundPathNotify.Size = New System.Drawing.Size(24, 24)
        Me.ButtonSoundPathNotify.TabIndex = 2
        Me.ToolTipOption.SetToolTip(Me.ButtonSoundPathNotify, "通知サウンドファイルを選択します。")
        Me.ButtonSoundPathNotify.UseVisualStyleBackColor = True
        '
        'ButtonBrowserLaunch
        '
        Me.ButtonBrowserLaunch.AutoSize = True
        Me.ButtonBrowserLaunch.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonBrowserLaunch.Image = CType(resources.GetObject("ButtonBrowserLaunch.Image"), System.Drawing.Image)
        Me.ButtonBrowserLaunch.Location = New System.Drawing.Point(397, 90)
        Me.ButtonBrowserLaunch.Name = "ButtonBrowserLaunch"
        Me.ButtonBrowserLaunch.Padding = New System.Windows.Forms.Padding(1)
        Me.ButtonBrowserLaunch.Size = New System.Drawing.Size(24, 24)
        Me.ButtonBrowserLaunch.TabIndex = 10
        Me.ToolTipOption.SetToolTip(Me.ButtonBrowserLaunch, "設定したブラウザが正しく起動できるか確認します。正しく起動できていれば、TorviRioのトップ" &
        "ページが表示されるはずです。")
        Me.ButtonBrowserLaunch.UseVisualStyleBackColor = True
        '
        'ButtonBrowserPath
        '
        Me.ButtonBrowserPath.AutoSize = True
        Me.ButtonBrowserPath.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonBrowserPath.Image = CType(resources.GetObject("ButtonBrowserPath.Image"), System.Drawing.Image)
        Me.ButtonBrowserPath.Location = New System.Drawing.Point(427, 90)
        Me.ButtonBrowserPath.Name = "ButtonBrowserPath"
        Me.ButtonBrowserPath.Padding = New System.Windows.Forms.Padding(1)
        Me.ButtonBrowserPath.Size = New System.Drawing.Size(24, 24)
        Me.ButtonBrowserPath.TabIndex = 11
        Me.ToolTipOption.SetToolTip(Me.ButtonBrowserPath, "外部ブラウザとして使用するアプリケーションの実行ファイルを選択します。")
        Me.ButtonBrowserPath.UseVisualStyleBackColor = True
        '
        'ButtonOK_0
        '
        Me.ButtonOK_0.Location = New System.Drawing.Point(247, 559)
        Me.ButtonOK_0.Name = "ButtonOK_0"
        Me.ButtonOK_0.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK_0.TabIndex = 5
        Me.ButtonOK_0.Text = "OK"
        Me.ToolTipOption.SetToolTip(Me.ButtonOK_0, "設定を終了したら押してください。")
        Me.ButtonOK_0.UseVisualStyleBackColor = True
        '
        'ButtonCancel_0
        '
        Me.ButtonCancel_0.Location = New System.Drawing.Point(328, 559)
        Me.ButtonCancel_0.Name = "ButtonCancel_0"
        Me.ButtonCancel_0.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel_0.TabIndex = 6
        Me.ButtonCancel_0.Text = "キャンセル"
        Me.ToolTipOption.SetToolTip(Me.ButtonCancel_0, "設定を破棄してウィンドウを閉じます。")
        Me.ButtonCancel_0.UseVisualStyleBackColor = True
        '
        'ButtonApply_0
        '
        Me.ButtonApply_0.Location = New System.Drawing.Point(409, 559)
        Me.ButtonApply_0.Name = "ButtonApply_0"
        Me.ButtonApply_0.Size = New System.Drawing.Size(75, 23)
        Me.ButtonApply_0.TabIndex = 7
        Me.ButtonApply_0.Text = "適用"
        Me.ToolTipOption.SetToolTip(Me.ButtonApply_0, "この場で設定の変更を適用します。")
        Me.ButtonApply_0.UseVisualStyleBackColor = True
        '
        'PictureSideBarOption
        '
        Me.PictureSideBarOption.BackColor = System.Drawing.Color.Olive
        Me.PictureSideBarOption.Image = CType(resources.GetObject("PictureSideBarOption.Image"), System.Drawing.Image)
        Me.PictureSideBarOption.Location = New System.Drawing.Point(4, 3)
        Me.PictureSideBarOption.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureSideBarOption.Name = "PictureSideBarOption"
        Me.PictureSideBarOption.Size = New System.Drawing.Size(16, 550)
        Me.PictureSideBarOption.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureSideBarOption.TabIndex = 17
        Me.PictureSideBarOption.TabStop = False
        '
        'TabPageNetwork
        '
        Me.TabPageNetwork.Controls.Add(Me.CheckPassLogin)
        Me.TabPageNetwork.Controls.Add(Me.GroupMail)
        Me.TabPageNetwork.Controls.Add(Me.GroupContextMenu)
        Me.TabPageNetwork.Controls.Add(Me.GroupProxyUse)
        Me.TabPageNetwork.Controls.Add(Me.ButtonOK_1)
        Me.TabPageNetwork.Controls.Add(Me.ButtonCancel_1)
        Me.TabPageNetwork.Controls.Add(Me.ButtonApply_1)
        Me.TabPageNetwork.Controls.Add(Me.PictureSideBarNetwork)
        Me.TabPageNetwork.ImageKey = "NETWORK"
        Me.TabPageNetwork.Location = New System.Drawing.Point(4, 26)
        Me.TabPageNetwork.Name = "TabPageNetwork"
        Me.TabPageNetwork.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageNetwork.Size = New System.Drawing.Size(490, 588)
        Me.TabPageNetwork.TabIndex = 2
        Me.TabPageNetwork.Text = "通信設定"
        Me.TabPageNetwork.ToolTipText = "メール・プロキシを設定します。"
        Me.TabPageNetwork.UseVisualStyleBackColor = True
        '
        'CheckPassLogin
        '
        Me.CheckPassLogin.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckPassLogin.Location = New System.Drawing.Point(171, 559)
        Me.CheckPassLogin.Name = "CheckPassLogin"
        Me.CheckPassLogin.Size = New System.Drawing.Size(51, 23)
        Me.CheckPassLogin.TabIndex = 3
        Me.CheckPassLogin.Text = "***"
        Me.CheckPassLogin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTipOption.SetToolTip(Me.CheckPassLogin, "ログインパスワードの表示・非表示を切り替えます。")
        Me.CheckPassLogin.UseVisualStyleBackColor = True
        '
        'GroupMail
        '
        Me.GroupMail.Controls.Add(Me.ButtonTemplateGMail)
        Me.GroupMail.Controls.Add(Me.Label12)
        Me.GroupMail.Controls.Add(Me.ButtonTemplateYahoo)
        Me.GroupMail.Controls.Add(Me.CheckMailIsText)
        Me.GroupMail.Controls.Add(Me.labelMailPort)
        Me.GroupMail.Controls.Add(Me.TextMailPort)
        Me.GroupMail.Controls.Add(Me.labelMailTimeOut)
        Me.GroupMail.Controls.Add(Me.UpDownMailTimeOut)
        Me.GroupMail.Controls.Add(Me.PictureHelp_SendMail)
        Me.GroupMail.Controls.Add(Me.ButtonTestSendMail)
        Me.GroupMail.Controls.Add(Me.CheckReportMail)
        Me.GroupMail.Controls.Add(Me.GroupAuth)
        Me.GroupMail.Controls.Add(Me.TextMailFrAddress)
        Me.GroupMail.Controls.Add(Me.LabelMailFrAddress)
        Me.GroupMail.Controls.Add(Me.TextMailToAddress)
        Me.GroupMail.Controls.Add(Me.LabelMailToAddress)
        Me.GroupMail.Controls.Add(Me.TextMailSMTP)
        Me.GroupMail.Controls.Add(Me.LabelMailSMTP)
        Me.GroupMail.Location = New System.Drawing.Point(25, 6)
        Me.GroupMail.Name = "GroupMail"
        Me.GroupMail.Size = New System.Drawing.Size(457, 332)
        Me.GroupMail.TabIndex = 0
        Me.GroupMail.TabStop = False
        Me.GroupMail.Text = "メール設定"
        Me.ToolTipOption.SetToolTip(Me.GroupMail, "商品入荷時に送信されるメールの設定を行います。")
        '
        'ButtonTemplateGMail
        '
        Me.ButtonTemplateGMail.Location = New System.Drawing.Point(303, 15)
        Me.ButtonTemplateGMail.Name = "ButtonTemplateGMail"
        Me.ButtonTemplateGMail.Size = New System.Drawing.Size(147, 23)
        Me.ButtonTemplateGMail.TabIndex = 1
        Me.ButtonTemplateGMail.Text = "GMail"
        Me.ToolTipOption.SetToolTip(Me.ButtonTemplateGMail, "GMailのテンプレートを記入します。それを参考にメール設定して下さい。")
        Me.ButtonTemplateGMail.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Label12.Location = New System.Drawing.Point(27, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(59, 12)
        Me.Label12.TabIndex = 34
        Me.Label12.Text = "テンプレート"
        Me.ToolTipOption.SetToolTip(Me.Label12, "Yahoo!メールとGMailのテンプレートを以下の項目に記入します。それを参考に固有情報を設定して" &
        "下さい。自分で設定できる玄人は押す必要はありません。")
        '
        'ButtonTemplateYahoo
        '
        Me.ButtonTemplateYahoo.Location = New System.Drawing.Point(150, 15)
        Me.ButtonTemplateYahoo.Name = "ButtonTemplateYahoo"
        Me.ButtonTemplateYahoo.Size = New System.Drawing.Size(150, 23)
        Me.ButtonTemplateYahoo.TabIndex = 0
        Me.ButtonTemplateYahoo.Text = "Yahoo!メール"
        Me.ToolTipOption.SetToolTip(Me.ButtonTemplateYahoo, "Yahoo!メールのテンプレートを記入します。それを参考にメール設定して下さい。")
        Me.ButtonTemplateYahoo.UseVisualStyleBackColor = True
        '
        'CheckMailIsText
        '
        Me.CheckMailIsText.AutoSize = True
        Me.CheckMailIsText.Location = New System.Drawing.Point(29, 288)
        Me.CheckMailIsText.Name = "CheckMailIsText"
        Me.CheckMailIsText.Size = New System.Drawing.Size(173, 16)
        Me.CheckMailIsText.TabIndex = 9
        Me.CheckMailIsText.Text = "送信メールをテキスト形式にする"
        Me.ToolTipOption.SetToolTip(Me.CheckMailIsText, "HTMLメールがうまく表示できない場合などにチェックして下さい。通常はチェックする必要はあり" &
        "ません。")
        Me.CheckMailIsText.UseVisualStyleBackColor = True
        '
        'labelMailPort
        '
        Me.labelMailPort.AutoSize = True
        Me.labelMailPort.Location = New System.Drawing.Point(27, 73)
        Me.labelMailPort.Name = "labelMailPort"
        Me.labelMailPort.Size = New System.Drawing.Size(57, 12)
        Me.labelMailPort.TabIndex = 2
        Me.labelMailPort.Text = "ポート番号"
        Me.ToolTipOption.SetToolTip(Me.labelMailPort, "送信メールサーバー(SMTP)のポート番号を設定して下さい。")
        '
        'TextMailPort
        '
        Me.TextMailPort.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextMailPort.Location = New System.Drawing.Point(150, 70)
        Me.TextMailPort.Name = "TextMailPort"
        Me.TextMailPort.Size = New System.Drawing.Size(301, 19)
        Me.TextMailPort.TabIndex = 3
        '
        'labelMailTimeOut
        '
        Me.labelMailTimeOut.AutoSize = True
        Me.labelMailTimeOut.Location = New System.Drawing.Point(27, 97)
        Me.labelMailTimeOut.Name = "labelMailTimeOut"
        Me.labelMailTimeOut.Size = New System.Drawing.Size(82, 12)
        Me.labelMailTimeOut.TabIndex = 4
        Me.labelMailTimeOut.Text = "タイムアウト秒数"
        Me.ToolTipOption.SetToolTip(Me.labelMailTimeOut, "メール送信時のタイムアウト秒数を設定します。")
        '
        'UpDownMailTimeOut
        '
        Me.UpDownMailTimeOut.Location = New System.Drawing.Point(150, 95)
        Me.UpDownMailTimeOut.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.UpDownMailTimeOut.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.UpDownMailTimeOut.Name = "UpDownMailTimeOut"
        Me.UpDownMailTimeOut.Size = New System.Drawing.Size(301, 19)
        Me.UpDownMailTimeOut.TabIndex = 4
        Me.UpDownMailTimeOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.UpDownMailTimeOut.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'PictureHelp_SendMail
        '
        Me.PictureHelp_SendMail.Cursor = System.Windows.Forms.Cursors.Help
        Me.PictureHelp_SendMail.Image = CType(resources.GetObject("PictureHelp_SendMail.Image"), System.Drawing.Image)
        Me.PictureHelp_SendMail.Location = New System.Drawing.Point(294, 273)
        Me.PictureHelp_SendMail.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureHelp_SendMail.Name = "PictureHelp_SendMail"
        Me.PictureHelp_SendMail.Size = New System.Drawing.Size(16, 16)
        Me.PictureHelp_SendMail.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureHelp_SendMail.TabIndex = 32
        Me.PictureHelp_SendMail.TabStop = False
        Me.ToolTipOption.SetToolTip(Me.PictureHelp_SendMail, "メールについて詳しい解説を表示します。")
        '
        'ButtonTestSendMail
        '
        Me.ButtonTestSendMail.Location = New System.Drawing.Point(313, 266)
        Me.ButtonTestSendMail.Name = "ButtonTestSendMail"
        Me.ButtonTestSendMail.Size = New System.Drawing.Size(138, 23)
        Me.ButtonTestSendMail.TabIndex = 10
        Me.ButtonTestSendMail.Text = "送信テスト"
        Me.ToolTipOption.SetToolTip(Me.ButtonTestSendMail, "現在の設定でメールが届くか確かめるために、テスト用のメールを送信します。")
        Me.ButtonTestSendMail.UseVisualStyleBackColor = True
        '
        'CheckReportMail
        '
        Me.CheckReportMail.AutoSize = True
        Me.CheckReportMail.Location = New System.Drawing.Point(29, 266)
        Me.CheckReportMail.Name = "CheckReportMail"
        Me.CheckReportMail.Size = New System.Drawing.Size(214, 16)
        Me.CheckReportMail.TabIndex = 8
        Me.CheckReportMail.Text = "全自動注文完了時に報告メールを送信"
        Me.ToolTipOption.SetToolTip(Me.CheckReportMail, "チェックしておくと、全自動注文完了時に報告メールを送信します。")
        Me.CheckReportMail.UseVisualStyleBackColor = True
        '
        'GroupAuth
        '
        Me.GroupAuth.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupAuth.Controls.Add(Me.CheckUseSSL)
        Me.GroupAuth.Controls.Add(Me.ComboAuth)
        Me.GroupAuth.Controls.Add(Me.LabelAuthAccount)
        Me.GroupAuth.Controls.Add(Me.TextAuthAccount)
        Me.GroupAuth.Controls.Add(Me.LabelAuthPassword)
        Me.GroupAuth.Controls.Add(Me.TextAuthPassword)
        Me.GroupAuth.Location = New System.Drawing.Point(6, 170)
        Me.GroupAuth.Name = "GroupAuth"
        Me.GroupAuth.Size = New System.Drawing.Size(445, 90)
        Me.GroupAuth.TabIndex = 7
        Me.GroupAuth.TabStop = False
        Me.GroupAuth.Text = "認証設定"
        Me.ToolTipOption.SetToolTip(Me.GroupAuth, "サーバーの認証に関する設定を行います。")
        '
        'CheckUseSSL
        '
        Me.CheckUseSSL.AutoSize = True
        Me.CheckUseSSL.Location = New System.Drawing.Point(23, 69)
        Me.CheckUseSSL.Name = "CheckUseSSL"
        Me.CheckUseSSL.Size = New System.Drawing.Size(242, 16)
        Me.CheckUseSSL.TabIndex = 3
        Me.CheckUseSSL.Text = "このサーバーは暗号化された接続(SSL)が必要"
        Me.ToolTipOption.SetToolTip(Me.CheckUseSSL, "ログイン時にSSL通信を使用する際にチェックを入れて下さい。")
        Me.CheckUseSSL.UseVisualStyleBackColor = True
        '
        'ComboAuth
        '
        Me.ComboAuth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboAuth.FormattingEnabled = True
        Me.ComboAuth.Items.AddRange(New Object() {"認証無し", "LOGIN", "CRAM-MD5", "PLAIN"})
        Me.ComboAuth.Location = New System.Drawing.Point(23, 19)
        Me.ComboAuth.Name = "ComboAuth"
        Me.ComboAuth.Size = New System.Drawing.Size(121, 20)
        Me.ComboAuth.TabIndex = 0
        Me.ToolTipOption.SetToolTip(Me.ComboAuth, "SMTP認証が必要なサーバーの場合、認証方式を選択します。")
        '
        'LabelAuthAccount
        '
        Me.LabelAuthAccount.AutoSize = True
        Me.LabelAuthAccount.Location = New System.Drawing.Point(162, 22)
        Me.LabelAuthAccount.Name = "LabelAuthAccount"
        Me.LabelAuthAccount.Size = New System.Drawing.Size(61, 12)
        Me.LabelAuthAccount.TabIndex = 1
        Me.LabelAuthAccount.Text = "アカウント名"
        Me.ToolTipOption.SetToolTip(Me.LabelAuthAccount, "認証アカウント名です。")
        '
        'TextAuthAccount
        '
        Me.TextAuthAccount.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextAuthAccount.Location = New System.Drawing.Point(229, 19)
        Me.TextAuthAccount.Name = "TextAuthAccount"
        Me.TextAuthAccount.Size = New System.Drawing.Size(210, 19)
        Me.TextAuthAccount.TabIndex = 1
        '
        'LabelAuthPassword
        '
        Me.LabelAuthPassword.AutoSize = True
        Me.LabelAuthPassword.Location = New System.Drawing.Point(162, 47)
        Me.LabelAuthPassword.Name = "LabelAuthPassword"
        Me.LabelAuthPassword.Size = New System.Drawing.Size(52, 12)
        Me.LabelAuthPassword.TabIndex = 3
        Me.LabelAuthPassword.Text = "パスワード"
        Me.ToolTipOption.SetToolTip(Me.LabelAuthPassword, "認証パスワードです。")
        '
        'TextAuthPassword
        '
        Me.TextAuthPassword.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextAuthPassword.Location = New System.Drawing.Point(229, 44)
        Me.TextAuthPassword.Name = "TextAuthPassword"
        Me.TextAuthPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextAuthPassword.Size = New System.Drawing.Size(210, 19)
        Me.TextAuthPassword.TabIndex = 2
        '
        'TextMailFrAddress
        '
        Me.TextMailFrAddress.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextMailFrAddress.Location = New System.Drawing.Point(150, 145)
        Me.TextMailFrAddress.Name = "TextMailFrAddress"
        Me.TextMailFrAddress.Size = New System.Drawing.Size(301, 19)
        Me.TextMailFrAddress.TabIndex = 6
        '
        'LabelMailFrAddress
        '
        Me.LabelMailFrAddress.AutoSize = True
        Me.LabelMailFrAddress.Location = New System.Drawing.Point(27, 148)
        Me.LabelMailFrAddress.Name = "LabelMailFrAddress"
        Me.LabelMailFrAddress.Size = New System.Drawing.Size(115, 12)
        Me.LabelMailFrAddress.TabIndex = 8
        Me.LabelMailFrAddress.Text = "送信元のメールアドレス"
        Me.ToolTipOption.SetToolTip(Me.LabelMailFrAddress, "送信元のメールアドレスです。")
        '
        'TextMailToAddress
        '
        Me.TextMailToAddress.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextMailToAddress.Location = New System.Drawing.Point(150, 120)
        Me.TextMailToAddress.Name = "TextMailToAddress"
        Me.TextMailToAddress.Size = New System.Drawing.Size(301, 19)
        Me.TextMailToAddress.TabIndex = 5
        '
        'LabelMailToAddress
        '
        Me.LabelMailToAddress.AutoSize = True
        Me.LabelMailToAddress.Location = New System.Drawing.Point(27, 123)
        Me.LabelMailToAddress.Name = "LabelMailToAddress"
        Me.LabelMailToAddress.Size = New System.Drawing.Size(93, 12)
        Me.LabelMailToAddress.TabIndex = 6
        Me.LabelMailToAddress.Text = "宛先メールアドレス"
        Me.ToolTipOption.SetToolTip(Me.LabelMailToAddress, "送信先のメールアドレスです。複数のアドレスを指定する場合は、"",""(カンマ)で区切ってください。")
        '
        'TextMailSMTP
        '
        Me.TextMailSMTP.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextMailSMTP.Location = New System.Drawing.Point(150, 45)
        Me.TextMailSMTP.Name = "TextMailSMTP"
        Me.TextMailSMTP.Size = New System.Drawing.Size(301, 19)
        Me.TextMailSMTP.TabIndex = 2
        '
        'LabelMailSMTP
        '
        Me.LabelMailSMTP.AutoSize = True
        Me.LabelMailSMTP.Location = New System.Drawing.Point(27, 48)
        Me.LabelMailSMTP.Name = "LabelMailSMTP"
        Me.LabelMailSMTP.Size = New System.Drawing.Size(107, 12)
        Me.LabelMailSMTP.TabIndex = 0
        Me.LabelMailSMTP.Text = "SMTPサーバー(送信)"
        Me.ToolTipOption.SetToolTip(Me.LabelMailSMTP, "送信メールサーバー(SMTP)を設定してください。")
        '
        'GroupProxyUse
        '
        Me.GroupProxyUse.Controls.Add(Me.PictureHelp_ProxyServer)
        Me.GroupProxyUse.Controls.Add(Me.LabelProxyComment)
        Me.GroupProxyUse.Controls.Add(Me.ButtonGetProxyIE)
        Me.GroupProxyUse.Controls.Add(Me.ButtonGoProxySearch)
        Me.GroupProxyUse.Controls.Add(Me.LabelWarning)
        Me.GroupProxyUse.Controls.Add(Me.TextProxyPort)
        Me.GroupProxyUse.Controls.Add(Me.LabelProxyPort)
        Me.GroupProxyUse.Controls.Add(Me.TextProxyAdrs)
        Me.GroupProxyUse.Controls.Add(Me.LabelProxyAdrs)
        Me.GroupProxyUse.Controls.Add(Me.CheckProxyUse)
        Me.GroupProxyUse.Location = New System.Drawing.Point(25, 413)
        Me.GroupProxyUse.Name = "GroupProxyUse"
        Me.GroupProxyUse.Size = New System.Drawing.Size(457, 139)
        Me.GroupProxyUse.TabIndex = 2
        Me.GroupProxyUse.TabStop = False
        Me.GroupProxyUse.Text = "プロキシ サーバー"
        Me.ToolTipOption.SetToolTip(Me.GroupProxyUse, "特定の環境でプロキシサーバーを指定する必要がある場合のみ設定して下さい。")
        '
        'PictureHelp_ProxyServer
        '
        Me.PictureHelp_ProxyServer.Cursor = System.Windows.Forms.Cursors.Help
        Me.PictureHelp_ProxyServer.Image = CType(resources.GetObject("PictureHelp_ProxyServer.Image"), System.Drawing.Image)
        Me.PictureHelp_ProxyServer.Location = New System.Drawing.Point(396, 20)
        Me.PictureHelp_ProxyServer.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureHelp_ProxyServer.Name = "PictureHelp_ProxyServer"
        Me.PictureHelp_ProxyServer.Size = New System.Drawing.Size(16, 16)
        Me.PictureHelp_ProxyServer.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureHelp_ProxyServer.TabIndex = 33
        Me.PictureHelp_ProxyServer.TabStop = False
        Me.ToolTipOption.SetToolTip(Me.PictureHelp_ProxyServer, "プロキシサーバーについて詳しい解説を表示します。")
        '
        'LabelProxyComment
        '
        Me.LabelProxyComment.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LabelProxyComment.Location = New System.Drawing.Point(9, 72)

    End Sub

End Class
