<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCart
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormCart))
        Me.SBar = New System.Windows.Forms.StatusStrip()
        Me.TsLabelMessage = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TsLabelStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ButtonClose = New System.Windows.Forms.Button()
        Me.LabelComment = New System.Windows.Forms.Label()
        Me.ToolTipCart = New System.Windows.Forms.ToolTip(Me.components)
        Me.WebCart = New ExControl.ExWebBrowser()
        Me.PanelCart = New System.Windows.Forms.Panel()
        Me.SBar.SuspendLayout()
        Me.PanelCart.SuspendLayout()
        Me.SuspendLayout()
        '
        'SBar
        '
        Me.SBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsLabelMessage, Me.TsLabelStatus})
        Me.SBar.Location = New System.Drawing.Point(0, 626)
        Me.SBar.Name = "SBar"
        Me.SBar.Size = New System.Drawing.Size(705, 22)
        Me.SBar.TabIndex = 1
        Me.SBar.Text = "StatusStrip1"
        '
        'TsLabelMessage
        '
        Me.TsLabelMessage.Name = "TsLabelMessage"
        Me.TsLabelMessage.Size = New System.Drawing.Size(440, 17)
        Me.TsLabelMessage.Spring = True
        '
        'TsLabelStatus
        '
        Me.TsLabelStatus.AutoSize = False
        Me.TsLabelStatus.Name = "TsLabelStatus"
        Me.TsLabelStatus.Size = New System.Drawing.Size(250, 17)
        '
        'ButtonClose
        '
        Me.ButtonClose.Location = New System.Drawing.Point(0, -1)
        Me.ButtonClose.Margin = New System.Windows.Forms.Padding(0)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(254, 33)
        Me.ButtonClose.TabIndex = 2
        Me.ButtonClose.Text = "このブラウザを閉じる"
        Me.ToolTipCart.SetToolTip(Me.ButtonClose, "空にする専用ブラウザを閉じます。")
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'LabelComment
        '
        Me.LabelComment.AutoSize = True
        Me.LabelComment.ForeColor = System.Drawing.Color.Red
        Me.LabelComment.Location = New System.Drawing.Point(257, 9)
        Me.LabelComment.Name = "LabelComment"
        Me.LabelComment.Size = New System.Drawing.Size(336, 12)
        Me.LabelComment.TabIndex = 3
        Me.LabelComment.Text = "下のブラウザでショッピングカートを空にしてこのウィンドウを閉じて下さい。"
        '
        'ToolTipCart
        '
        Me.ToolTipCart.AutoPopDelay = 5000
        Me.ToolTipCart.InitialDelay = 500
        Me.ToolTipCart.IsBalloon = True
        Me.ToolTipCart.ReshowDelay = 0
        Me.ToolTipCart.ShowAlways = True
        '
        'WebCart
        '
        Me.WebCart.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebCart.Location = New System.Drawing.Point(0, 0)
        Me.WebCart.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebCart.Name = "WebCart"
        Me.WebCart.Size = New System.Drawing.Size(701, 584)
        Me.WebCart.TabIndex = 4
        '
        'PanelCart
        '
        Me.PanelCart.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelCart.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelCart.Controls.Add(Me.WebCart)
        Me.PanelCart.Location = New System.Drawing.Point(0, 35)
        Me.PanelCart.Name = "PanelCart"
        Me.PanelCart.Size = New System.Drawing.Size(705, 588)
        Me.PanelCart.TabIndex = 5
        '
        'FormCart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(705, 648)
        Me.Controls.Add(Me.PanelCart)
        Me.Controls.Add(Me.LabelComment)
        Me.Controls.Add(Me.ButtonClose)
        Me.Controls.Add(Me.SBar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormCart"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "カートを空にする専用ブラウザ"
        Me.SBar.ResumeLayout(False)
        Me.SBar.PerformLayout()
        Me.PanelCart.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SBar As StatusStrip
    Friend WithEvents TsLabelMessage As ToolStripStatusLabel
    Friend WithEvents ButtonClose As Button
    Friend WithEvents LabelComment As Label
    Friend WithEvents TsLabelStatus As ToolStripStatusLabel
    Friend WithEvents ToolTipCart As ToolTip
    Friend WithEvents WebCart As ExControl.ExWebBrowser
    Friend WithEvents PanelCart As Panel
End Class
