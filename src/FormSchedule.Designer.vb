<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSchedule
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormSchedule))
        Me.CheckSchedule_0 = New System.Windows.Forms.CheckBox()
        Me.DtPickerStart_0 = New System.Windows.Forms.DateTimePicker()
        Me.DtPickerFinal_0 = New System.Windows.Forms.DateTimePicker()
        Me.UpDownLimit_0 = New System.Windows.Forms.NumericUpDown()
        Me.LabelLimit = New System.Windows.Forms.Label()
        Me.LabelStart = New System.Windows.Forms.Label()
        Me.LabelFinal = New System.Windows.Forms.Label()
        Me.TextMemo_0 = New System.Windows.Forms.TextBox()
        Me.LabelMemo = New System.Windows.Forms.Label()
        Me.PicTitle = New System.Windows.Forms.PictureBox()
        Me.LabelKara_0 = New System.Windows.Forms.Label()
        Me.ButtonOpen = New System.Windows.Forms.Button()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.ButtonSaveAs = New System.Windows.Forms.Button()
        Me.ButtonClear = New System.Windows.Forms.Button()
        Me.ButtonApply = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ComboPreset = New System.Windows.Forms.ComboBox()
        Me.ButtonPreset = New System.Windows.Forms.Button()
        Me.LabelKara_1 = New System.Windows.Forms.Label()
        Me.TextMemo_1 = New System.Windows.Forms.TextBox()
        Me.UpDownLimit_1 = New System.Windows.Forms.NumericUpDown()
        Me.DtPickerFinal_1 = New System.Windows.Forms.DateTimePicker()
        Me.DtPickerStart_1 = New System.Windows.Forms.DateTimePicker()
        Me.CheckSchedule_1 = New System.Windows.Forms.CheckBox()
        Me.LabelKara_2 = New System.Windows.Forms.Label()
        Me.TextMemo_2 = New System.Windows.Forms.TextBox()
        Me.UpDownLimit_2 = New System.Windows.Forms.NumericUpDown()
        Me.DtPickerFinal_2 = New System.Windows.Forms.DateTimePicker()
        Me.DtPickerStart_2 = New System.Windows.Forms.DateTimePicker()
        Me.CheckSchedule_2 = New System.Windows.Forms.CheckBox()
        Me.LabelKara_3 = New System.Windows.Forms.Label()
        Me.TextMemo_3 = New System.Windows.Forms.TextBox()
        Me.UpDownLimit_3 = New System.Windows.Forms.NumericUpDown()
        Me.DtPickerFinal_3 = New System.Windows.Forms.DateTimePicker()
        Me.DtPickerStart_3 = New System.Windows.Forms.DateTimePicker()
        Me.CheckSchedule_3 = New System.Windows.Forms.CheckBox()
        Me.LabelKara_4 = New System.Windows.Forms.Label()
        Me.TextMemo_4 = New System.Windows.Forms.TextBox()
        Me.UpDownLimit_4 = New System.Windows.Forms.NumericUpDown()
        Me.DtPickerFinal_4 = New System.Windows.Forms.DateTimePicker()
        Me.DtPickerStart_4 = New System.Windows.Forms.DateTimePicker()
        Me.CheckSchedule_4 = New System.Windows.Forms.CheckBox()
        Me.DialogFileLoad = New System.Windows.Forms.OpenFileDialog()
        Me.DialogFileSave = New System.Windows.Forms.SaveFileDialog()
        Me.ComboPattern_0 = New System.Windows.Forms.ComboBox()
        Me.LabelPattern = New System.Windows.Forms.Label()
        Me.ComboPattern_1 = New System.Windows.Forms.ComboBox()
        Me.ComboPattern_2 = New System.Windows.Forms.ComboBox()
        Me.ComboPattern_3 = New System.Windows.Forms.ComboBox()
        Me.ComboPattern_4 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.TimerCheckChange = New System.Windows.Forms.Timer(Me.components)
        Me.ImageListTitle = New System.Windows.Forms.ImageList(Me.components)
        Me.PictureHelp = New System.Windows.Forms.PictureBox()
        Me.ToolTipSchedule = New System.Windows.Forms.ToolTip(Me.components)
        Me.ButtonDisable = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.UpDownLimit_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpDownLimit_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpDownLimit_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpDownLimit_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpDownLimit_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CheckSchedule_0
        '
        Me.CheckSchedule_0.AutoSize = True
        Me.CheckSchedule_0.Location = New System.Drawing.Point(9, 133)
        Me.CheckSchedule_0.Name = "CheckSchedule_0"
        Me.CheckSchedule_0.Size = New System.Drawing.Size(96, 16)
        Me.CheckSchedule_0.TabIndex = 0
        Me.CheckSchedule_0.Text = "スケジュール ①"
        Me.CheckSchedule_0.UseVisualStyleBackColor = True
        '
        'DtPickerStart_0
        '
        Me.DtPickerStart_0.CustomFormat = " HH 時 mm 分"
        Me.DtPickerStart_0.Enabled = False
        Me.DtPickerStart_0.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtPickerStart_0.Location = New System.Drawing.Point(302, 131)
        Me.DtPickerStart_0.Name = "DtPickerStart_0"
        Me.DtPickerStart_0.ShowUpDown = True
        Me.DtPickerStart_0.Size = New System.Drawing.Size(100, 19)
        Me.DtPickerStart_0.TabIndex = 1
        '
        'DtPickerFinal_0
        '
        Me.DtPickerFinal_0.CustomFormat = " HH 時 mm 分"
        Me.DtPickerFinal_0.Enabled = False
        Me.DtPickerFinal_0.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtPickerFinal_0.Location = New System.Drawing.Point(433, 131)
        Me.DtPickerFinal_0.Name = "DtPickerFinal_0"
        Me.DtPickerFinal_0.ShowUpDown = True
        Me.DtPickerFinal_0.Size = New System.Drawing.Size(100, 19)
        Me.DtPickerFinal_0.TabIndex = 2
        '
        'UpDownLimit_0
        '
        Me.UpDownLimit_0.Enabled = False
        Me.UpDownLimit_0.Location = New System.Drawing.Point(539, 131)
        Me.UpDownLimit_0.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.UpDownLimit_0.Name = "UpDownLimit_0"
        Me.UpDownLimit_0.Size = New System.Drawing.Size(67, 19)
        Me.UpDownLimit_0.TabIndex = 3
        Me.UpDownLimit_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelLimit
        '
        Me.LabelLimit.AutoSize = True
        Me.LabelLimit.Location = New System.Drawing.Point(514, 106)
        Me.LabelLimit.Name = "LabelLimit"
        Me.LabelLimit.Size = New System.Drawing.Size(95, 12)
        Me.LabelLimit.TabIndex = 4
        Me.LabelLimit.Text = "最大アクセス数/分"
        Me.ToolTipSchedule.SetToolTip(Me.LabelLimit, "1分で同サイトに対し何回のアクセスを許可するかを設定します。0だと全くアクセスせず、60だと制限無しです。")
        '
        'LabelStart
        '
        Me.LabelStart.AutoSize = True
        Me.LabelStart.Location = New System.Drawing.Point(300, 106)
        Me.LabelStart.Name = "LabelStart"
        Me.LabelStart.Size = New System.Drawing.Size(53, 12)
        Me.LabelStart.TabIndex = 5
        Me.LabelStart.Text = "開始時間"
        Me.ToolTipSchedule.SetToolTip(Me.LabelStart, "設定開始時間です。終了時間より遅い時間を設定した場合、23時59分まで最大アクセス数を設定します。")
        '
        'LabelFinal
        '
        Me.LabelFinal.AutoSize = True
        Me.LabelFinal.Location = New System.Drawing.Point(439, 106)
        Me.LabelFinal.Name = "LabelFinal"
        Me.LabelFinal.Size = New System.Drawing.Size(53, 12)
        Me.LabelFinal.TabIndex = 6
        Me.LabelFinal.Text = "終了時間"
        Me.ToolTipSchedule.SetToolTip(Me.LabelFinal, "設定終了時間です。開始時間より早い時間を設定した場合、0時0分からこの時間まで、最大アクセス数を設定します。")
        '
        'TextMemo_0
        '
        Me.TextMemo_0.Enabled = False
        Me.TextMemo_0.Location = New System.Drawing.Point(124, 131)
        Me.TextMemo_0.Name = "TextMemo_0"
        Me.TextMemo_0.Size = New System.Drawing.Size(105, 19)
        Me.TextMemo_0.TabIndex = 7
        '
        'LabelMemo
        '
        Me.LabelMemo.AutoSize = True
        Me.LabelMemo.Location = New System.Drawing.Point(122, 106)
        Me.LabelMemo.Name = "LabelMemo"
        Me.LabelMemo.Size = New System.Drawing.Size(22, 12)
        Me.LabelMemo.TabIndex = 8
        Me.LabelMemo.Text = "メモ"
        Me.ToolTipSchedule.SetToolTip(Me.LabelMemo, "コメントを設定できます。動作に影響はありません。")
        '
        'PicTitle
        '
        Me.PicTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PicTitle.BackColor = System.Drawing.Color.White
        Me.PicTitle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PicTitle.Location = New System.Drawing.Point(-3, -1)
        Me.PicTitle.Name = "PicTitle"
        Me.PicTitle.Size = New System.Drawing.Size(617, 56)
        Me.PicTitle.TabIndex = 9
        Me.PicTitle.TabStop = False
        '
        'LabelKara_0
        '
        Me.LabelKara_0.AutoSize = True
        Me.LabelKara_0.Enabled = False
        Me.LabelKara_0.Location = New System.Drawing.Point(410, 134)
        Me.LabelKara_0.Name = "LabelKara_0"
        Me.LabelKara_0.Size = New System.Drawing.Size(17, 12)
        Me.LabelKara_0.TabIndex = 10
        Me.LabelKara_0.Text = "～"
        '
        'ButtonOpen
        '
        Me.ButtonOpen.Image = CType(resources.GetObject("ButtonOpen.Image"), System.Drawing.Image)
        Me.ButtonOpen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonOpen.Location = New System.Drawing.Point(5, 59)
        Me.ButtonOpen.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonOpen.Name = "ButtonOpen"
        Me.ButtonOpen.Size = New System.Drawing.Size(58, 31)
        Me.ButtonOpen.TabIndex = 17
        Me.ButtonOpen.Text = "開く"
        Me.ButtonOpen.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTipSchedule.SetToolTip(Me.ButtonOpen, "スケジュールファイルを開きます。")
        Me.ButtonOpen.UseVisualStyleBackColor = True
        '
        'ButtonSave
        '
        Me.ButtonSave.Image = CType(resources.GetObject("ButtonSave.Image"), System.Drawing.Image)
        Me.ButtonSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonSave.Location = New System.Drawing.Point(121, 59)
        Me.ButtonSave.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(58, 31)
        Me.ButtonSave.TabIndex = 18
        Me.ButtonSave.Text = "保存"
        Me.ButtonSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTipSchedule.SetToolTip(Me.ButtonSave, "現在のスケジュール設定をファイルに保存します。保存したファイルは、別のサイトで設定する時に読み込んだり出来ます。")
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'ButtonSaveAs
        '
        Me.ButtonSaveAs.Image = CType(resources.GetObject("ButtonSaveAs.Image"), System.Drawing.Image)
        Me.ButtonSaveAs.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonSaveAs.Location = New System.Drawing.Point(63, 59)
        Me.ButtonSaveAs.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonSaveAs.Name = "ButtonSaveAs"
        Me.ButtonSaveAs.Size = New System.Drawing.Size(58, 31)
        Me.ButtonSaveAs.TabIndex = 19
        Me.ButtonSaveAs.Text = "上書"
        Me.ButtonSaveAs.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTipSchedule.SetToolTip(Me.ButtonSaveAs, "スケジュール設定を上書き保存します。")
        Me.ButtonSaveAs.UseVisualStyleBackColor = True
        '
        'ButtonClear
        '
        Me.ButtonClear.Image = CType(resources.GetObject("ButtonClear.Image"), System.Drawing.Image)
        Me.ButtonClear.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonClear.Location = New System.Drawing.Point(179, 59)
        Me.ButtonClear.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonClear.Name = "ButtonClear"
        Me.ButtonClear.Size = New System.Drawing.Size(58, 31)
        Me.ButtonClear.TabIndex = 20
        Me.ButtonClear.Text = "クリア"
        Me.ButtonClear.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTipSchedule.SetToolTip(Me.ButtonClear, "スケジュール設定を無効化します。無効化した後、OKボタンを押せば、セルフアクセス制限は解除されます。")
        Me.ButtonClear.UseVisualStyleBackColor = True
        '
        'ButtonApply
        '
        Me.ButtonApply.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonApply.Location = New System.Drawing.Point(534, 258)
        Me.ButtonApply.Name = "ButtonApply"
        Me.ButtonApply.Size = New System.Drawing.Size(75, 23)
        Me.ButtonApply.TabIndex = 21
        Me.ButtonApply.Text = "適用"
        Me.ToolTipSchedule.SetToolTip(Me.ButtonApply, "現在の設定を適用します。")
        Me.ButtonApply.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.Location = New System.Drawing.Point(453, 258)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 22
        Me.ButtonCancel.Text = "キャンセル"
        Me.ToolTipSchedule.SetToolTip(Me.ButtonCancel, "現在の設定を破棄して、ウィンドウを閉じます。")
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'ComboPreset
        '
        Me.ComboPreset.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboPreset.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPreset.FormattingEnabled = True
        Me.ComboPreset.Items.AddRange(New Object() {"夜間停止のみ", "ずっと１分１回", "７時～１２時迄集中", "毎時０分前後のみに集中", "毎時０分、３０分前後のみに集中", "普段緩慢、毎時０・３０分前後のみ集中、夜間停止"})
        Me.ComboPreset.Location = New System.Drawing.Point(320, 65)
        Me.ComboPreset.Margin = New System.Windows.Forms.Padding(0)
        Me.ComboPreset.Name = "ComboPreset"
        Me.ComboPreset.Size = New System.Drawing.Size(294, 20)
        Me.ComboPreset.TabIndex = 23
        '
        'ButtonPreset
        '
        Me.ButtonPreset.Image = CType(resources.GetObject("ButtonPreset.Image"), System.Drawing.Image)
        Me.ButtonPreset.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonPreset.Location = New System.Drawing.Point(237, 59)
        Me.ButtonPreset.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonPreset.Name = "ButtonPreset"
        Me.ButtonPreset.Size = New System.Drawing.Size(80, 31)
        Me.ButtonPreset.TabIndex = 24
        Me.ButtonPreset.Text = "プリセット"
        Me.ButtonPreset.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTipSchedule.SetToolTip(Me.ButtonPreset, "右のコンボボックスから、サンプルのプリセットを呼び出せます。設定の参考にして下さい。")
        Me.ButtonPreset.UseVisualStyleBackColor = True
        '
        'LabelKara_1
        '
        Me.LabelKara_1.AutoSize = True
        Me.LabelKara_1.Enabled = False
        Me.LabelKara_1.Location = New System.Drawing.Point(410, 159)
        Me.LabelKara_1.Name = "LabelKara_1"
        Me.LabelKara_1.Size = New System.Drawing.Size(17, 12)
        Me.LabelKara_1.TabIndex = 30
        Me.LabelKara_1.Text = "～"
        '
        'TextMemo_1
        '
        Me.TextMemo_1.Enabled = False
        Me.TextMemo_1.Location = New System.Drawing.Point(124, 156)
        Me.TextMemo_1.Name = "TextMemo_1"
        Me.TextMemo_1.Size = New System.Drawing.Size(105, 19)
        Me.TextMemo_1.TabIndex = 29
        '
        'UpDownLimit_1
        '
        Me.UpDownLimit_1.Enabled = False
        Me.UpDownLimit_1.Location = New System.Drawing.Point(539, 156)
        Me.UpDownLimit_1.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.UpDownLimit_1.Name = "UpDownLimit_1"
        Me.UpDownLimit_1.Size = New System.Drawing.Size(67, 19)
        Me.UpDownLimit_1.TabIndex = 28
        Me.UpDownLimit_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DtPickerFinal_1
        '
        Me.DtPickerFinal_1.CustomFormat = " HH 時 mm 分"
        Me.DtPickerFinal_1.Enabled = False
        Me.DtPickerFinal_1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtPickerFinal_1.Location = New System.Drawing.Point(433, 156)
        Me.DtPickerFinal_1.Name = "DtPickerFinal_1"
        Me.DtPickerFinal_1.ShowUpDown = True
        Me.DtPickerFinal_1.Size = New System.Drawing.Size(100, 19)
        Me.DtPickerFinal_1.TabIndex = 27
        '
        'DtPickerStart_1
        '
        Me.DtPickerStart_1.CustomFormat = " HH 時 mm 分"
        Me.DtPickerStart_1.Enabled = False
        Me.DtPickerStart_1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtPickerStart_1.Location = New System.Drawing.Point(302, 156)
        Me.DtPickerStart_1.Name = "DtPickerStart_1"
        Me.DtPickerStart_1.ShowUpDown = True
        Me.DtPickerStart_1.Size = New System.Drawing.Size(100, 19)
        Me.DtPickerStart_1.TabIndex = 26
        '
        'CheckSchedule_1
        '
        Me.CheckSchedule_1.AutoSize = True
        Me.CheckSchedule_1.Location = New System.Drawing.Point(9, 158)
        Me.CheckSchedule_1.Name = "CheckSchedule_1"
        Me.CheckSchedule_1.Size = New System.Drawing.Size(96, 16)
        Me.CheckSchedule_1.TabIndex = 25
        Me.CheckSchedule_1.Text = "スケジュール ②"
        Me.CheckSchedule_1.UseVisualStyleBackColor = True
        '
        'LabelKara_2
        '
        Me.LabelKara_2.AutoSize = True
        Me.LabelKara_2.Enabled = False
        Me.LabelKara_2.Location = New System.Drawing.Point(410, 184)
        Me.LabelKara_2.Name = "LabelKara_2"
        Me.LabelKara_2.Size = New System.Drawing.Size(17, 12)
        Me.LabelKara_2.TabIndex = 36
        Me.LabelKara_2.Text = "～"
        '
        'TextMemo_2
        '
        Me.TextMemo_2.Enabled = False
        Me.TextMemo_2.Location = New System.Drawing.Point(124, 181)
        Me.TextMemo_2.Name = "TextMemo_2"
        Me.TextMemo_2.Size = New System.Drawing.Size(105, 19)
        Me.TextMemo_2.TabIndex = 35
        '
        'UpDownLimit_2
        '
        Me.UpDownLimit_2.Enabled = False
        Me.UpDownLimit_2.Location = New System.Drawing.Point(539, 181)
        Me.UpDownLimit_2.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.UpDownLimit_2.Name = "UpDownLimit_2"
        Me.UpDownLimit_2.Size = New System.Drawing.Size(67, 19)
        Me.UpDownLimit_2.TabIndex = 34
        Me.UpDownLimit_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DtPickerFinal_2
        '
        Me.DtPickerFinal_2.CustomFormat = " HH 時 mm 分"
        Me.DtPickerFinal_2.Enabled = False
        Me.DtPickerFinal_2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtPickerFinal_2.Location = New System.Drawing.Point(433, 181)
        Me.DtPickerFinal_2.Name = "DtPickerFinal_2"
        Me.DtPickerFinal_2.ShowUpDown = True
        Me.DtPickerFinal_2.Size = New System.Drawing.Size(100, 19)
        Me.DtPickerFinal_2.TabIndex = 33
        '
        'DtPickerStart_2
        '
        Me.DtPickerStart_2.CustomFormat = " HH 時 mm 分"
        Me.DtPickerStart_2.Enabled = False
        Me.DtPickerStart_2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtPickerStart_2.Location = New System.Drawing.Point(302, 181)
        Me.DtPickerStart_2.Name = "DtPickerStart_2"
        Me.DtPickerStart_2.ShowUpDown = True
        Me.DtPickerStart_2.Size = New System.Drawing.Size(100, 19)
        Me.DtPickerStart_2.TabIndex = 32
        '
        'CheckSchedule_2
        '
        Me.CheckSchedule_2.AutoSize = True
        Me.CheckSchedule_2.Location = New System.Drawing.Point(9, 183)
        Me.CheckSchedule_2.Name = "CheckSchedule_2"
        Me.CheckSchedule_2.Size = New System.Drawing.Size(96, 16)
        Me.CheckSchedule_2.TabIndex = 31
        Me.CheckSchedule_2.Text = "スケジュール ③"
        Me.CheckSchedule_2.UseVisualStyleBackColor = True
        '
        'LabelKara_3
        '
        Me.LabelKara_3.AutoSize = True
        Me.LabelKara_3.Enabled = False
        Me.LabelKara_3.Location = New System.Drawing.Point(410, 209)
        Me.LabelKara_3.Name = "LabelKara_3"
        Me.LabelKara_3.Size = New System.Drawing.Size(17, 12)
        Me.LabelKara_3.TabIndex = 42
        Me.LabelKara_3.Text = "～"
        '
        'TextMemo_3
        '
        Me.TextMemo_3.Enabled = False
        Me.TextMemo_3.Location = New System.Drawing.Point(124, 206)
        Me.TextMemo_3.Name = "TextMemo_3"
        Me.TextMemo_3.Size = New System.Drawing.Size(105, 19)
        Me.TextMemo_3.TabIndex = 41
        '
        'UpDownLimit_3
        '
        Me.UpDownLimit_3.Enabled = False
        Me.UpDownLimit_3.Location = New System.Drawing.Point(539, 206)
        Me.UpDownLimit_3.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.UpDownLimit_3.Name = "UpDownLimit_3"
        Me.UpDownLimit_3.Size = New System.Drawing.Size(67, 19)
        Me.UpDownLimit_3.TabIndex = 40
        Me.UpDownLimit_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DtPickerFinal_3
        '
        Me.DtPickerFinal_3.CustomFormat = " HH 時 mm 分"
        Me.DtPickerFinal_3.Enabled = False
        Me.DtPickerFinal_3.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtPickerFinal_3.Location = New System.Drawing.Point(433, 206)
        Me.DtPickerFinal_3.Name = "DtPickerFinal_3"
        Me.DtPickerFinal_3.ShowUpDown = True
        Me.DtPickerFinal_3.Size = New System.Drawing.Size(100, 19)
        Me.DtPickerFinal_3.TabIndex = 39
        '
        'DtPickerStart_3
        '
        Me.DtPickerStart_3.CustomFormat = " HH 時 mm 分"
        Me.DtPickerStart_3.Enabled = False
        Me.DtPickerStart_3.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtPickerStart_3.Location = New System.Drawing.Point(302, 206)
        Me.DtPickerStart_3.Name = "DtPickerStart_3"
        Me.DtPickerStart_3.ShowUpDown = True
        Me.DtPickerStart_3.Size = New System.Drawing.Size(100, 19)
        Me.DtPickerStart_3.TabIndex = 38
        '
        'CheckSchedule_3
        '
        Me.CheckSchedule_3.AutoSize = True
        Me.CheckSchedule_3.Location = New System.Drawing.Point(9, 208)
        Me.CheckSchedule_3.Name = "CheckSchedule_3"
        Me.CheckSchedule_3.Size = New System.Drawing.Size(96, 16)
        Me.CheckSchedule_3.TabIndex = 37
        Me.CheckSchedule_3.Text = "スケジュール ④"
        Me.CheckSchedule_3.UseVisualStyleBackColor = True
        '
        'LabelKara_4
        '
        Me.LabelKara_4.AutoSize = True
        Me.LabelKara_4.Enabled = False
        Me.LabelKara_4.Location = New System.Drawing.Point(410, 234)
        Me.LabelKara_4.Name = "LabelKara_4"
        Me.LabelKara_4.Size = New System.Drawing.Size(17, 12)
        Me.LabelKara_4.TabIndex = 48
        Me.LabelKara_4.Text = "～"
        '
        'TextMemo_4
        '
        Me.TextMemo_4.Enabled = False
        Me.TextMemo_4.Location = New System.Drawing.Point(124, 231)
        Me.TextMemo_4.Name = "TextMemo_4"
        Me.TextMemo_4.Size = New System.Drawing.Size(105, 19)
        Me.TextMemo_4.TabIndex = 47
        '
        'UpDownLimit_4
        '
        Me.UpDownLimit_4.Enabled = False
        Me.UpDownLimit_4.Location = New System.Drawing.Point(539, 231)
        Me.UpDownLimit_4.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.UpDownLimit_4.Name = "UpDownLimit_4"
        Me.UpDownLimit_4.Size = New System.Drawing.Size(67, 19)
        Me.UpDownLimit_4.TabIndex = 46
        Me.UpDownLimit_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DtPickerFinal_4
        '
        Me.DtPickerFinal_4.CustomFormat = " HH 時 mm 分"
        Me.DtPickerFinal_4.Enabled = False
        Me.DtPickerFinal_4.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtPickerFinal_4.Location = New System.Drawing.Point(433, 231)
        Me.DtPickerFinal_4.Name = "DtPickerFinal_4"
        Me.DtPickerFinal_4.ShowUpDown = True
        Me.DtPickerFinal_4.Size = New System.Drawing.Size(100, 19)
        Me.DtPickerFinal_4.TabIndex = 45
        '
        'DtPickerStart_4
        '
        Me.DtPickerStart_4.CustomFormat = " HH 時 mm 分"
        Me.DtPickerStart_4.Enabled = False
        Me.DtPickerStart_4.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtPickerStart_4.Location = New System.Drawing.Point(302, 231)
        Me.DtPickerStart_4.Name = "DtPickerStart_4"
        Me.DtPickerStart_4.ShowUpDown = True
        Me.DtPickerStart_4.Size = New System.Drawing.Size(100, 19)
        Me.DtPickerStart_4.TabIndex = 44
        '
        'CheckSchedule_4
        '
        Me.CheckSchedule_4.AutoSize = True
        Me.CheckSchedule_4.Location = New System.Drawing.Point(9, 233)
        Me.CheckSchedule_4.Name = "CheckSchedule_4"
        Me.CheckSchedule_4.Size = New System.Drawing.Size(96, 16)
        Me.CheckSchedule_4.TabIndex = 43
        Me.CheckSchedule_4.Text = "スケジュール ⑤"
        Me.CheckSchedule_4.UseVisualStyleBackColor = True
        '
        'DialogFileLoad
        '
        Me.DialogFileLoad.FileName = "OpenFileDialog1"
        Me.DialogFileLoad.Filter = "スケジュールファイル(*.sch)|*.sch"
        '
        'DialogFileSave
        '
        Me.DialogFileSave.Filter = "スケジュールファイル(*.sch)|*.sch"
        '
        'ComboPattern_0
        '
        Me.ComboPattern_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPattern_0.Enabled = False
        Me.ComboPattern_0.FormattingEnabled = True
        Me.ComboPattern_0.Items.AddRange(New Object() {"通常", "毎時"})
        Me.ComboPattern_0.Location = New System.Drawing.Point(235, 131)
        Me.ComboPattern_0.Name = "ComboPattern_0"
        Me.ComboPattern_0.Size = New System.Drawing.Size(59, 20)
        Me.ComboPattern_0.TabIndex = 49
        '
        'LabelPattern
        '
        Me.LabelPattern.AutoSize = True
        Me.LabelPattern.Location = New System.Drawing.Point(235, 106)
        Me.LabelPattern.Name = "LabelPattern"
        Me.LabelPattern.Size = New System.Drawing.Size(42, 12)
        Me.LabelPattern.TabIndex = 50
        Me.LabelPattern.Text = "パターン"
        Me.ToolTipSchedule.SetToolTip(Me.LabelPattern, "通常 = 開始時間～終了時間に最大アクセス数を設定します。/ 毎時 = 毎時開始分～終了分までに最大アクセス数を設定します。")
        '
        'ComboPattern_1
        '
        Me.ComboPattern_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPattern_1.Enabled = False
        Me.ComboPattern_1.FormattingEnabled = True
        Me.ComboPattern_1.Items.AddRange(New Object() {"通常", "毎時"})
        Me.ComboPattern_1.Location = New System.Drawing.Point(235, 156)
        Me.ComboPattern_1.Name = "ComboPattern_1"
        Me.ComboPattern_1.Size = New System.Drawing.Size(59, 20)
        Me.ComboPattern_1.TabIndex = 51
        '
        'ComboPattern_2
        '
        Me.ComboPattern_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPattern_2.Enabled = False
        Me.ComboPattern_2.FormattingEnabled = True
        Me.ComboPattern_2.Items.AddRange(New Object() {"通常", "毎時"})
        Me.ComboPattern_2.Location = New System.Drawing.Point(235, 181)
        Me.ComboPattern_2.Name = "ComboPattern_2"
        Me.ComboPattern_2.Size = New System.Drawing.Size(59, 20)
        Me.ComboPattern_2.TabIndex = 52
        '
        'ComboPattern_3
        '
        Me.ComboPattern_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPattern_3.Enabled = False
        Me.ComboPattern_3.FormattingEnabled = True
        Me.ComboPattern_3.Items.AddRange(New Object() {"通常", "毎時"})
        Me.ComboPattern_3.Location = New System.Drawing.Point(235, 206)
        Me.ComboPattern_3.Name = "ComboPattern_3"
        Me.ComboPattern_3.Size = New System.Drawing.Size(59, 20)
        Me.ComboPattern_3.TabIndex = 53
        '
        'ComboPattern_4
        '
        Me.ComboPattern_4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPattern_4.Enabled = False
        Me.ComboPattern_4.FormattingEnabled = True
        Me.ComboPattern_4.Items.AddRange(New Object() {"通常", "毎時"})
        Me.ComboPattern_4.Location = New System.Drawing.Point(235, 231)
        Me.ComboPattern_4.Name = "ComboPattern_4"
        Me.ComboPattern_4.Size = New System.Drawing.Size(59, 20)
        Me.ComboPattern_4.TabIndex = 54
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(235, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(293, 12)
        Me.Label2.TabIndex = 55
        Me.Label2.Text = "※重複するスケジュールは上に行くほど優先度が高くなります。"
        '
        'ButtonOK
        '
        Me.ButtonOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOK.Location = New System.Drawing.Point(372, 258)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 56
        Me.ButtonOK.Text = "OK"
        Me.ToolTipSchedule.SetToolTip(Me.ButtonOK, "現在の設定を反映してこのウィンドウを閉じます。")
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'TimerCheckChange
        '
        '
        'ImageListTitle
        '
        Me.ImageListTitle.ImageStream = CType(resources.GetObject("ImageListTitle.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListTitle.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListTitle.Images.SetKeyName(0, "Omni7")
        Me.ImageListTitle.Images.SetKeyName(1, "RakutenBooks")
        Me.ImageListTitle.Images.SetKeyName(2, "RakutenIchiba")
        Me.ImageListTitle.Images.SetKeyName(3, "RakutenBic")
        Me.ImageListTitle.Images.SetKeyName(4, "Amazon")
        '
        'PictureHelp
        '
        Me.PictureHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureHelp.Cursor = System.Windows.Forms.Cursors.Help
        Me.PictureHelp.Image = CType(resources.GetObject("PictureHelp.Image"), System.Drawing.Image)
        Me.PictureHelp.Location = New System.Drawing.Point(593, 30)
        Me.PictureHelp.Name = "PictureHelp"
        Me.PictureHelp.Size = New System.Drawing.Size(16, 16)
        Me.PictureHelp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureHelp.TabIndex = 57
        Me.PictureHelp.TabStop = False
        '
        'ButtonDisable
        '
        Me.ButtonDisable.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonDisable.Location = New System.Drawing.Point(5, 258)
        Me.ButtonDisable.Name = "ButtonDisable"
        Me.ButtonDisable.Size = New System.Drawing.Size(174, 23)
        Me.ButtonDisable.TabIndex = 58
        Me.ButtonDisable.Text = "セルフアクセス制限を使わない"
        Me.ToolTipSchedule.SetToolTip(Me.ButtonDisable, "現在の設定を反映してこのウィンドウを閉じます。")
        Me.ButtonDisable.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 106)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 12)
        Me.Label1.TabIndex = 59
        Me.Label1.Text = "有効化"
        Me.ToolTipSchedule.SetToolTip(Me.Label1, "有効にしたい場合、チェックを入れて下さい。")
        '
        'FormSchedule
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(614, 287)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ButtonDisable)
        Me.Controls.Add(Me.PictureHelp)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ComboPattern_4)
        Me.Controls.Add(Me.ComboPattern_3)
        Me.Controls.Add(Me.ComboPattern_2)
        Me.Controls.Add(Me.ComboPattern_1)
        Me.Controls.Add(Me.LabelPattern)
        Me.Controls.Add(Me.ComboPattern_0)
        Me.Controls.Add(Me.LabelKara_4)
        Me.Controls.Add(Me.TextMemo_4)
        Me.Controls.Add(Me.UpDownLimit_4)
        Me.Controls.Add(Me.DtPickerFinal_4)
        Me.Controls.Add(Me.DtPickerStart_4)
        Me.Controls.Add(Me.CheckSchedule_4)
        Me.Controls.Add(Me.LabelKara_3)
        Me.Controls.Add(Me.TextMemo_3)
        Me.Controls.Add(Me.UpDownLimit_3)
        Me.Controls.Add(Me.DtPickerFinal_3)
        Me.Controls.Add(Me.DtPickerStart_3)
        Me.Controls.Add(Me.CheckSchedule_3)
        Me.Controls.Add(Me.LabelKara_2)
        Me.Controls.Add(Me.TextMemo_2)
        Me.Controls.Add(Me.UpDownLimit_2)
        Me.Controls.Add(Me.DtPickerFinal_2)
        Me.Controls.Add(Me.DtPickerStart_2)
        Me.Controls.Add(Me.CheckSchedule_2)
        Me.Controls.Add(Me.LabelKara_1)
        Me.Controls.Add(Me.TextMemo_1)
        Me.Controls.Add(Me.UpDownLimit_1)
        Me.Controls.Add(Me.DtPickerFinal_1)
        Me.Controls.Add(Me.DtPickerStart_1)
        Me.Controls.Add(Me.CheckSchedule_1)
        Me.Controls.Add(Me.ButtonPreset)
        Me.Controls.Add(Me.ComboPreset)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonApply)
        Me.Controls.Add(Me.ButtonClear)
        Me.Controls.Add(Me.ButtonSaveAs)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.ButtonOpen)
        Me.Controls.Add(Me.LabelKara_0)
        Me.Controls.Add(Me.PicTitle)
        Me.Controls.Add(Me.LabelMemo)
        Me.Controls.Add(Me.TextMemo_0)
        Me.Controls.Add(Me.LabelFinal)
        Me.Controls.Add(Me.LabelStart)
        Me.Controls.Add(Me.LabelLimit)
        Me.Controls.Add(Me.UpDownLimit_0)
        Me.Controls.Add(Me.DtPickerFinal_0)
        Me.Controls.Add(Me.DtPickerStart_0)
        Me.Controls.Add(Me.CheckSchedule_0)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormSchedule"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "セルフアクセス制限スケジュール設定"
        CType(Me.UpDownLimit_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicTitle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpDownLimit_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpDownLimit_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpDownLimit_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpDownLimit_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureHelp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DtPickerStart_0 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtPickerFinal_0 As System.Windows.Forms.DateTimePicker
    Friend WithEvents UpDownLimit_0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelLimit As System.Windows.Forms.Label
    Friend WithEvents LabelStart As System.Windows.Forms.Label
    Friend WithEvents LabelFinal As System.Windows.Forms.Label
    Friend WithEvents TextMemo_0 As System.Windows.Forms.TextBox
    Friend WithEvents LabelMemo As System.Windows.Forms.Label
    Friend WithEvents PicTitle As System.Windows.Forms.PictureBox
    Friend WithEvents LabelKara_0 As System.Windows.Forms.Label
    Friend WithEvents ButtonOpen As System.Windows.Forms.Button
    Friend WithEvents ButtonSave As System.Windows.Forms.Button
    Friend WithEvents ButtonSaveAs As System.Windows.Forms.Button
    Friend WithEvents ButtonClear As System.Windows.Forms.Button
    Friend WithEvents ButtonApply As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ComboPreset As System.Windows.Forms.ComboBox
    Friend WithEvents ButtonPreset As System.Windows.Forms.Button
    Friend WithEvents CheckSchedule_0 As System.Windows.Forms.CheckBox
    Friend WithEvents LabelKara_1 As System.Windows.Forms.Label
    Friend WithEvents TextMemo_1 As System.Windows.Forms.TextBox
    Friend WithEvents UpDownLimit_1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents DtPickerFinal_1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtPickerStart_1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents CheckSchedule_1 As System.Windows.Forms.CheckBox
    Friend WithEvents LabelKara_2 As System.Windows.Forms.Label
    Friend WithEvents TextMemo_2 As System.Windows.Forms.TextBox
    Friend WithEvents UpDownLimit_2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents DtPickerFinal_2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtPickerStart_2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents CheckSchedule_2 As System.Windows.Forms.CheckBox
    Friend WithEvents LabelKara_3 As System.Windows.Forms.Label
    Friend WithEvents TextMemo_3 As System.Windows.Forms.TextBox
    Friend WithEvents UpDownLimit_3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents DtPickerFinal_3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtPickerStart_3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents CheckSchedule_3 As System.Windows.Forms.CheckBox
    Friend WithEvents LabelKara_4 As System.Windows.Forms.Label
    Friend WithEvents TextMemo_4 As System.Windows.Forms.TextBox
    Friend WithEvents UpDownLimit_4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents DtPickerFinal_4 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtPickerStart_4 As System.Windows.Forms.DateTimePicker
    Friend WithEvents CheckSchedule_4 As System.Windows.Forms.CheckBox
    Friend WithEvents DialogFileLoad As System.Windows.Forms.OpenFileDialog
    Friend WithEvents DialogFileSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ComboPattern_0 As System.Windows.Forms.ComboBox
    Friend WithEvents LabelPattern As System.Windows.Forms.Label
    Friend WithEvents ComboPattern_1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboPattern_2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboPattern_3 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboPattern_4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Private WithEvents TimerCheckChange As System.Windows.Forms.Timer
    Friend WithEvents ImageListTitle As System.Windows.Forms.ImageList
    Friend WithEvents PictureHelp As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTipSchedule As System.Windows.Forms.ToolTip
    Friend WithEvents ButtonDisable As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
