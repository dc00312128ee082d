<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormDebug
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormDebug))
        Me.ListAttr = New System.Windows.Forms.ListBox()
        Me.TextCons = New System.Windows.Forms.TextBox()
        Me.TextWebMessage = New System.Windows.Forms.TextBox()
        Me.TextURL = New System.Windows.Forms.TextBox()
        Me.ButtonBrowserStop = New System.Windows.Forms.Button()
        Me.ButtonLinkGenerator = New System.Windows.Forms.Button()
        Me.TextLinkURL = New System.Windows.Forms.TextBox()
        Me.ComboSite = New System.Windows.Forms.ComboBox()
        Me.SBar = New System.Windows.Forms.StatusStrip()
        Me.TsSplitButtonDebug = New System.Windows.Forms.ToolStripSplitButton()
        Me.TsMenuItemZaraba = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsLabelStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolTipDebug = New System.Windows.Forms.ToolTip(Me.components)
        Me.WebOrder = New ExControl.ExWebBrowser()
        Me.SplitDebug = New System.Windows.Forms.SplitContainer()
        Me.PanelDebug = New System.Windows.Forms.Panel()
        Me.ButtonRegulation = New System.Windows.Forms.Button()
        Me.TsMenuItemPoint = New System.Windows.Forms.ToolStripMenuItem()
        Me.SBar.SuspendLayout()
        CType(Me.SplitDebug, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitDebug.Panel1.SuspendLayout()
        Me.SplitDebug.Panel2.SuspendLayout()
        Me.SplitDebug.SuspendLayout()
        Me.PanelDebug.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListAttr
        '
        Me.ListAttr.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ListAttr.FormattingEnabled = True
        Me.ListAttr.IntegralHeight = False
        Me.ListAttr.ItemHeight = 12
        Me.ListAttr.Location = New System.Drawing.Point(3, 379)
        Me.ListAttr.Margin = New System.Windows.Forms.Padding(1)
        Me.ListAttr.Name = "ListAttr"
        Me.ListAttr.Size = New System.Drawing.Size(406, 182)
        Me.ListAttr.TabIndex = 9
        '
        'TextCons
        '
        Me.TextCons.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextCons.Location = New System.Drawing.Point(3, 247)
        Me.TextCons.Margin = New System.Windows.Forms.Padding(1)
        Me.TextCons.Multiline = True
        Me.TextCons.Name = "TextCons"
        Me.TextCons.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextCons.Size = New System.Drawing.Size(406, 130)
        Me.TextCons.TabIndex = 8
        '
        'TextWebMessage
        '
        Me.TextWebMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextWebMessage.Location = New System.Drawing.Point(3, 193)
        Me.TextWebMessage.Margin = New System.Windows.Forms.Padding(0)
        Me.TextWebMessage.Multiline = True
        Me.TextWebMessage.Name = "TextWebMessage"
        Me.TextWebMessage.Size = New System.Drawing.Size(406, 53)
        Me.TextWebMessage.TabIndex = 7
        '
        'TextURL
        '
        Me.TextURL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextURL.Location = New System.Drawing.Point(3, 134)
        Me.TextURL.Margin = New System.Windows.Forms.Padding(0)
        Me.TextURL.Multiline = True
        Me.TextURL.Name = "TextURL"
        Me.TextURL.Size = New System.Drawing.Size(406, 59)
        Me.TextURL.TabIndex = 6
        '
        'ButtonBrowserStop
        '
        Me.ButtonBrowserStop.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonBrowserStop.Image = CType(resources.GetObject("ButtonBrowserStop.Image"), System.Drawing.Image)
        Me.ButtonBrowserStop.Location = New System.Drawing.Point(380, 105)
        Me.ButtonBrowserStop.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonBrowserStop.Name = "ButtonBrowserStop"
        Me.ButtonBrowserStop.Size = New System.Drawing.Size(29, 29)
        Me.ButtonBrowserStop.TabIndex = 4
        Me.ButtonBrowserStop.UseVisualStyleBackColor = True
        '
        'ButtonLinkGenerator
        '
        Me.ButtonLinkGenerator.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonLinkGenerator.Location = New System.Drawing.Point(3, 105)
        Me.ButtonLinkGenerator.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonLinkGenerator.Name = "ButtonLinkGenerator"
        Me.ButtonLinkGenerator.Size = New System.Drawing.Size(286, 29)
        Me.ButtonLinkGenerator.TabIndex = 3
        Me.ButtonLinkGenerator.Text = "リンクジェネレータAPI"
        Me.ButtonLinkGenerator.UseVisualStyleBackColor = True
        '
        'TextLinkURL
        '
        Me.TextLinkURL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextLinkURL.Location = New System.Drawing.Point(3, 24)
        Me.TextLinkURL.Margin = New System.Windows.Forms.Padding(1)
        Me.TextLinkURL.Multiline = True
        Me.TextLinkURL.Name = "TextLinkURL"
        Me.TextLinkURL.Size = New System.Drawing.Size(406, 80)
        Me.TextLinkURL.TabIndex = 2
        '
        'ComboSite
        '
        Me.ComboSite.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboSite.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboSite.FormattingEnabled = True
        Me.ComboSite.Location = New System.Drawing.Point(3, 3)
        Me.ComboSite.Margin = New System.Windows.Forms.Padding(0)
        Me.ComboSite.MaxDropDownItems = 50
        Me.ComboSite.Name = "ComboSite"
        Me.ComboSite.Size = New System.Drawing.Size(406, 20)
        Me.ComboSite.TabIndex = 1
        '
        'SBar
        '
        Me.SBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsSplitButtonDebug, Me.TsLabelStatus})
        Me.SBar.Location = New System.Drawing.Point(0, 566)
        Me.SBar.Name = "SBar"
        Me.SBar.Size = New System.Drawing.Size(1033, 22)
        Me.SBar.TabIndex = 2
        Me.SBar.Text = "StatusStrip1"
        '
        'TsSplitButtonDebug
        '
        Me.TsSplitButtonDebug.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsMenuItemZaraba, Me.TsMenuItemPoint})
        Me.TsSplitButtonDebug.Image = CType(resources.GetObject("TsSplitButtonDebug.Image"), System.Drawing.Image)
        Me.TsSplitButtonDebug.Name = "TsSplitButtonDebug"
        Me.TsSplitButtonDebug.Size = New System.Drawing.Size(32, 20)
        '
        'TsMenuItemZaraba
        '
        Me.TsMenuItemZaraba.Name = "TsMenuItemZaraba"
        Me.TsMenuItemZaraba.Size = New System.Drawing.Size(180, 22)
        Me.TsMenuItemZaraba.Text = "ザラ場対策"
        '
        'TsLabelStatus
        '
        Me.TsLabelStatus.Name = "TsLabelStatus"
        Me.TsLabelStatus.Size = New System.Drawing.Size(955, 17)
        Me.TsLabelStatus.Spring = True
        Me.TsLabelStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolTipDebug
        '
        Me.ToolTipDebug.AutoPopDelay = 5000
        Me.ToolTipDebug.InitialDelay = 500
        Me.ToolTipDebug.IsBalloon = True
        Me.ToolTipDebug.ReshowDelay = 0
        Me.ToolTipDebug.ShowAlways = True
        '
        'WebOrder
        '
        Me.WebOrder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebOrder.Location = New System.Drawing.Point(0, 0)
        Me.WebOrder.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebOrder.Name = "WebOrder"
        Me.WebOrder.Size = New System.Drawing.Size(612, 562)
        Me.WebOrder.TabIndex = 3
        '
        'SplitDebug
        '
        Me.SplitDebug.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitDebug.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitDebug.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitDebug.Location = New System.Drawing.Point(0, 0)
        Me.SplitDebug.Name = "SplitDebug"
        '
        'SplitDebug.Panel1
        '
        Me.SplitDebug.Panel1.Controls.Add(Me.PanelDebug)
        Me.SplitDebug.Panel1MinSize = 0
        '
        'SplitDebug.Panel2
        '
        Me.SplitDebug.Panel2.Controls.Add(Me.WebOrder)
        Me.SplitDebug.Size = New System.Drawing.Size(1033, 566)
        Me.SplitDebug.SplitterDistance = 414
        Me.SplitDebug.SplitterWidth = 3
        Me.SplitDebug.TabIndex = 4
        '
        'PanelDebug
        '
        Me.PanelDebug.Controls.Add(Me.ButtonRegulation)
        Me.PanelDebug.Controls.Add(Me.ButtonLinkGenerator)
        Me.PanelDebug.Controls.Add(Me.ButtonBrowserStop)
        Me.PanelDebug.Controls.Add(Me.ListAttr)
        Me.PanelDebug.Controls.Add(Me.TextURL)
        Me.PanelDebug.Controls.Add(Me.TextLinkURL)
        Me.PanelDebug.Controls.Add(Me.TextCons)
        Me.PanelDebug.Controls.Add(Me.TextWebMessage)
        Me.PanelDebug.Controls.Add(Me.ComboSite)
        Me.PanelDebug.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelDebug.Location = New System.Drawing.Point(0, 0)
        Me.PanelDebug.Name = "PanelDebug"
        Me.PanelDebug.Size = New System.Drawing.Size(410, 562)
        Me.PanelDebug.TabIndex = 10
        Me.PanelDebug.Visible = False
        '
        'ButtonRegulation
        '
        Me.ButtonRegulation.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonRegulation.Location = New System.Drawing.Point(289, 105)
        Me.ButtonRegulation.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonRegulation.Name = "ButtonRegulation"
        Me.ButtonRegulation.Size = New System.Drawing.Size(91, 29)
        Me.ButtonRegulation.TabIndex = 10
        Me.ButtonRegulation.Text = "レギュレーション"
        Me.ButtonRegulation.UseVisualStyleBackColor = True
        '
        'TsMenuItemPoint
        '
        Me.TsMenuItemPoint.Name = "TsMenuItemPoint"
        Me.TsMenuItemPoint.Size = New System.Drawing.Size(180, 22)
        Me.TsMenuItemPoint.Text = "ポイント"
        '
        'FormDebug
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1033, 588)
        Me.Controls.Add(Me.SplitDebug)
        Me.Controls.Add(Me.SBar)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormDebug"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "DEBUG"
        Me.SBar.ResumeLayout(False)
        Me.SBar.PerformLayout()
        Me.SplitDebug.Panel1.ResumeLayout(False)
        Me.SplitDebug.Panel2.ResumeLayout(False)
        CType(Me.SplitDebug, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitDebug.ResumeLayout(False)
        Me.PanelDebug.ResumeLayout(False)
        Me.PanelDebug.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListAttr As System.Windows.Forms.ListBox
    Friend WithEvents TextCons As System.Windows.Forms.TextBox
    Friend WithEvents TextWebMessage As System.Windows.Forms.TextBox
    Friend WithEvents TextURL As System.Windows.Forms.TextBox
    Friend WithEvents ButtonBrowserStop As System.Windows.Forms.Button
    Friend WithEvents ButtonLinkGenerator As System.Windows.Forms.Button
    Friend WithEvents TextLinkURL As System.Windows.Forms.TextBox
    Friend WithEvents ComboSite As System.Windows.Forms.ComboBox
    Friend WithEvents SBar As System.Windows.Forms.StatusStrip
    Friend WithEvents TsLabelStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolTipDebug As System.Windows.Forms.ToolTip
    Friend WithEvents WebOrder As ExControl.ExWebBrowser
    Friend WithEvents SplitDebug As System.Windows.Forms.SplitContainer
    Friend WithEvents PanelDebug As System.Windows.Forms.Panel
    Friend WithEvents ButtonRegulation As System.Windows.Forms.Button
    Friend WithEvents TsSplitButtonDebug As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents TsMenuItemZaraba As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsMenuItemPoint As System.Windows.Forms.ToolStripMenuItem
End Class
