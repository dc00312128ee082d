<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMulti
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMulti))
		Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Me.ButtonHelp = New System.Windows.Forms.Button()
		Me.ButtonInstallPath = New System.Windows.Forms.Button()
		Me.ButtonEdit = New System.Windows.Forms.Button()
		Me.ButtonRefresh = New System.Windows.Forms.Button()
		Me.ButtonExec = New System.Windows.Forms.Button()
		Me.ButtonConfirm = New System.Windows.Forms.Button()
		Me.ButtonExit = New System.Windows.Forms.Button()
		Me.GridMult = New System.Windows.Forms.DataGridView()
		Me.cSHORTCUT = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.cEXENAME = New System.Windows.Forms.DataGridViewTextBoxColumn()
		Me.PictureHelp = New System.Windows.Forms.PictureBox()
		Me.TextPath = New System.Windows.Forms.TextBox()
		Me.ButtonBrowserPath = New System.Windows.Forms.Button()
		Me.LinkLabelHelp = New System.Windows.Forms.LinkLabel()
		Me.ToolTipMulti = New System.Windows.Forms.ToolTip(Me.components)
		Me.LabelMessage = New System.Windows.Forms.Label()
		CType(Me.GridMult, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PictureHelp, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'ButtonHelp
		'
		Me.ButtonHelp.AutoSize = True
		Me.ButtonHelp.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.ButtonHelp.Image = CType(resources.GetObject("ButtonHelp.Image"), System.Drawing.Image)
		Me.ButtonHelp.Location = New System.Drawing.Point(5, 9)
		Me.ButtonHelp.Margin = New System.Windows.Forms.Padding(0)
		Me.ButtonHelp.Name = "ButtonHelp"
		Me.ButtonHelp.Size = New System.Drawing.Size(91, 46)
		Me.ButtonHelp.TabIndex = 0
		Me.ToolTipMulti.SetToolTip(Me.ButtonHelp, "まずは、オンラインヘルプを確認して下さい。")
		Me.ButtonHelp.UseVisualStyleBackColor = True
		'
		'ButtonInstallPath
		'
		Me.ButtonInstallPath.AutoSize = True
		Me.ButtonInstallPath.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.ButtonInstallPath.Image = CType(resources.GetObject("ButtonInstallPath.Image"), System.Drawing.Image)
		Me.ButtonInstallPath.Location = New System.Drawing.Point(96, 9)
		Me.ButtonInstallPath.Margin = New System.Windows.Forms.Padding(0)
		Me.ButtonInstallPath.Name = "ButtonInstallPath"
		Me.ButtonInstallPath.Size = New System.Drawing.Size(91, 46)
		Me.ButtonInstallPath.TabIndex = 1
		Me.ToolTipMulti.SetToolTip(Me.ButtonInstallPath, "サブインストールするフォルダを設定します。特に変更する必要はありませんが、任意のフォルダにインストールできます。")
		Me.ButtonInstallPath.UseVisualStyleBackColor = True
		'
		'ButtonEdit
		'
		Me.ButtonEdit.AutoSize = True
		Me.ButtonEdit.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.ButtonEdit.Image = CType(resources.GetObject("ButtonEdit.Image"), System.Drawing.Image)
		Me.ButtonEdit.Location = New System.Drawing.Point(5, 55)
		Me.ButtonEdit.Margin = New System.Windows.Forms.Padding(0)
		Me.ButtonEdit.Name = "ButtonEdit"
		Me.ButtonEdit.Size = New System.Drawing.Size(91, 46)
		Me.ButtonEdit.TabIndex = 2
		Me.ToolTipMulti.SetToolTip(Me.ButtonEdit, "テキストエディタでリストを編集して下さい。書式は、サンプルをご覧下さい。")
		Me.ButtonEdit.UseVisualStyleBackColor = True
		'
		'ButtonRefresh
		'
		Me.ButtonRefresh.AutoSize = True
		Me.ButtonRefresh.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.ButtonRefresh.Image = CType(resources.GetObject("ButtonRefresh.Image"), System.Drawing.Image)
		Me.ButtonRefresh.Location = New System.Drawing.Point(96, 55)
		Me.ButtonRefresh.Margin = New System.Windows.Forms.Padding(0)
		Me.ButtonRefresh.Name = "ButtonRefresh"
		Me.ButtonRefresh.Size = New System.Drawing.Size(91, 46)
		Me.ButtonRefresh.TabIndex = 3
		Me.ToolTipMulti.SetToolTip(Me.ButtonRefresh, "編集したリストを保存したら、このボタンを押して下さい。内容を確認できます。")
		Me.ButtonRefresh.UseVisualStyleBackColor = True
		'
		'ButtonExec
		'
		Me.ButtonExec.AutoSize = True
		Me.ButtonExec.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.ButtonExec.Enabled = False
		Me.ButtonExec.Image = CType(resources.GetObject("ButtonExec.Image"), System.Drawing.Image)
		Me.ButtonExec.Location = New System.Drawing.Point(187, 55)
		Me.ButtonExec.Margin = New System.Windows.Forms.Padding(0)
		Me.ButtonExec.Name = "ButtonExec"
		Me.ButtonExec.Size = New System.Drawing.Size(91, 46)
		Me.ButtonExec.TabIndex = 4
		Me.ToolTipMulti.SetToolTip(Me.ButtonExec, "サブインストールを実行します。フォルダや実行ファイルを自動生成し、デスクトップにショートカットを作成します。")
		Me.ButtonExec.UseVisualStyleBackColor = True
		'
		'ButtonConfirm
		'
		Me.ButtonConfirm.AutoSize = True
		Me.ButtonConfirm.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.ButtonConfirm.Image = CType(resources.GetObject("ButtonConfirm.Image"), System.Drawing.Image)
		Me.ButtonConfirm.Location = New System.Drawing.Point(278, 55)
		Me.ButtonConfirm.Margin = New System.Windows.Forms.Padding(0)
		Me.ButtonConfirm.Name = "ButtonConfirm"
		Me.ButtonConfirm.Size = New System.Drawing.Size(91, 46)
		Me.ButtonConfirm.TabIndex = 5
		Me.ToolTipMulti.SetToolTip(Me.ButtonConfirm, "サブインストールしたフォルダを確認できます。")
		Me.ButtonConfirm.UseVisualStyleBackColor = True
		'
		'ButtonExit
		'
		Me.ButtonExit.AutoSize = True
		Me.ButtonExit.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.ButtonExit.Image = CType(resources.GetObject("ButtonExit.Image"), System.Drawing.Image)
		Me.ButtonExit.Location = New System.Drawing.Point(369, 55)
		Me.ButtonExit.Margin = New System.Windows.Forms.Padding(0)
		Me.ButtonExit.Name = "ButtonExit"
		Me.ButtonExit.Size = New System.Drawing.Size(91, 46)
		Me.ButtonExit.TabIndex = 6
		Me.ToolTipMulti.SetToolTip(Me.ButtonExit, "作業が終了したら、このボタンを押して終了して下さい。")
		Me.ButtonExit.UseVisualStyleBackColor = True
		'
		'GridMult
		'
		Me.GridMult.AllowUserToAddRows = False
		Me.GridMult.AllowUserToDeleteRows = False
		Me.GridMult.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
		DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
		DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
		Me.GridMult.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
		Me.GridMult.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.GridMult.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cSHORTCUT, Me.cEXENAME})
		Me.GridMult.Location = New System.Drawing.Point(0, 104)
		Me.GridMult.Name = "GridMult"
		Me.GridMult.ReadOnly = True
		Me.GridMult.RowTemplate.Height = 21
		Me.GridMult.Size = New System.Drawing.Size(468, 343)
		Me.GridMult.TabIndex = 7
		'
		'cSHORTCUT
		'
		Me.cSHORTCUT.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
		Me.cSHORTCUT.HeaderText = "ショートカット"
		Me.cSHORTCUT.Name = "cSHORTCUT"
		Me.cSHORTCUT.ReadOnly = True
		Me.cSHORTCUT.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cSHORTCUT.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.cSHORTCUT.ToolTipText = "ショートカット用の表示テキストです。"
		'
		'cEXENAME
		'
		Me.cEXENAME.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
		Me.cEXENAME.HeaderText = "実行ファイル名"
		Me.cEXENAME.Name = "cEXENAME"
		Me.cEXENAME.ReadOnly = True
		Me.cEXENAME.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
		Me.cEXENAME.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.cEXENAME.ToolTipText = "TalveBexの実行ファイル名です。"
		'
		'PictureHelp
		'
		Me.PictureHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.PictureHelp.Cursor = System.Windows.Forms.Cursors.Help
		Me.PictureHelp.Image = CType(resources.GetObject("PictureHelp.Image"), System.Drawing.Image)
		Me.PictureHelp.Location = New System.Drawing.Point(318, 9)
		Me.PictureHelp.Name = "PictureHelp"
		Me.PictureHelp.Size = New System.Drawing.Size(16, 16)
		Me.PictureHelp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.PictureHelp.TabIndex = 40
		Me.PictureHelp.TabStop = False
		'
		'TextPath
		'
		Me.TextPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.TextPath.Location = New System.Drawing.Point(187, 33)
		Me.TextPath.Margin = New System.Windows.Forms.Padding(0)
		Me.TextPath.Name = "TextPath"
		Me.TextPath.Size = New System.Drawing.Size(260, 19)
		Me.TextPath.TabIndex = 41
		'
		'ButtonBrowserPath
		'
		Me.ButtonBrowserPath.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.ButtonBrowserPath.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.ButtonBrowserPath.Location = New System.Drawing.Point(447, 33)
		Me.ButtonBrowserPath.Margin = New System.Windows.Forms.Padding(0)
		Me.ButtonBrowserPath.Name = "ButtonBrowserPath"
		Me.ButtonBrowserPath.Padding = New System.Windows.Forms.Padding(1)
		Me.ButtonBrowserPath.Size = New System.Drawing.Size(17, 19)
		Me.ButtonBrowserPath.TabIndex = 42
		Me.ToolTipMulti.SetToolTip(Me.ButtonBrowserPath, "このボタンを押すと、標準のサブインストールフォルダに戻します。")
		Me.ButtonBrowserPath.UseVisualStyleBackColor = True
		'
		'LinkLabelHelp
		'
		Me.LinkLabelHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.LinkLabelHelp.AutoSize = True
		Me.LinkLabelHelp.Location = New System.Drawing.Point(340, 13)
		Me.LinkLabelHelp.Name = "LinkLabelHelp"
		Me.LinkLabelHelp.Size = New System.Drawing.Size(124, 12)
		Me.LinkLabelHelp.TabIndex = 43
		Me.LinkLabelHelp.TabStop = True
		Me.LinkLabelHelp.Text = "サブインストーラーについて"
		'
		'LabelMessage
		'
		Me.LabelMessage.AutoSize = True
		Me.LabelMessage.ForeColor = System.Drawing.Color.Red
		Me.LabelMessage.Location = New System.Drawing.Point(14, 127)
		Me.LabelMessage.Name = "LabelMessage"
		Me.LabelMessage.Size = New System.Drawing.Size(150, 12)
		Me.LabelMessage.TabIndex = 44
		Me.LabelMessage.Tag = ""
		Me.LabelMessage.Text = "リストが読み込まれていません。"
		'
		'FormMulti
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(468, 447)
		Me.Controls.Add(Me.LinkLabelHelp)
		Me.Controls.Add(Me.ButtonBrowserPath)
		Me.Controls.Add(Me.TextPath)
		Me.Controls.Add(Me.PictureHelp)
		Me.Controls.Add(Me.GridMult)
		Me.Controls.Add(Me.ButtonExit)
		Me.Controls.Add(Me.ButtonConfirm)
		Me.Controls.Add(Me.ButtonExec)
		Me.Controls.Add(Me.ButtonRefresh)
		Me.Controls.Add(Me.ButtonEdit)
		Me.Controls.Add(Me.ButtonInstallPath)
		Me.Controls.Add(Me.ButtonHelp)
		Me.Controls.Add(Me.LabelMessage)
		Me.DoubleBuffered = True
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.MaximumSize = New System.Drawing.Size(580, 2000)
		Me.MinimumSize = New System.Drawing.Size(480, 480)
		Me.Name = "FormMulti"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "サブインストーラー"
		CType(Me.GridMult, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureHelp, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub

	Friend WithEvents ButtonHelp As Button
	Friend WithEvents ButtonInstallPath As Button
	Friend WithEvents ButtonEdit As Button
	Friend WithEvents ButtonRefresh As Button
	Friend WithEvents ButtonExec As Button
	Friend WithEvents ButtonConfirm As Button
	Friend WithEvents ButtonExit As Button
	Friend WithEvents GridMult As DataGridView
	Friend WithEvents PictureHelp As PictureBox
	Friend WithEvents TextPath As TextBox
	Friend WithEvents ButtonBrowserPath As Button
	Friend WithEvents LinkLabelHelp As LinkLabel
	Friend WithEvents cSHORTCUT As DataGridViewTextBoxColumn
	Friend WithEvents cEXENAME As DataGridViewTextBoxColumn
	Friend WithEvents ToolTipMulti As ToolTip
	Friend WithEvents LabelMessage As Label
End Class
