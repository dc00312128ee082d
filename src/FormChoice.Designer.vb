<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FormChoice
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormChoice))
        Me.LabelComment = New System.Windows.Forms.Label()
        Me.PanelBase = New System.Windows.Forms.Panel()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ButtonRemove = New System.Windows.Forms.Button()
        Me.ButtonDecide = New System.Windows.Forms.Button()
        Me.ButtonBrowse = New System.Windows.Forms.Button()
        Me.ToolTipChoice = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'LabelComment
        '
        Me.LabelComment.AutoSize = True
        Me.LabelComment.ForeColor = System.Drawing.Color.Red
        Me.LabelComment.Location = New System.Drawing.Point(12, 9)
        Me.LabelComment.Name = "LabelComment"
        Me.LabelComment.Size = New System.Drawing.Size(190, 12)
        Me.LabelComment.TabIndex = 0
        Me.LabelComment.Text = "※オプションを選択し、決定して下さい。"
        '
        'PanelBase
        '
        Me.PanelBase.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelBase.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PanelBase.Location = New System.Drawing.Point(0, 28)
        Me.PanelBase.Name = "PanelBase"
        Me.PanelBase.Size = New System.Drawing.Size(574, 293)
        Me.PanelBase.TabIndex = 1
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.Location = New System.Drawing.Point(457, 328)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 2
        Me.ButtonCancel.Text = "キャンセル"
        Me.ToolTipChoice.SetToolTip(Me.ButtonCancel, "変更を破棄してウィンドウを閉じます。")
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'ButtonRemove
        '
        Me.ButtonRemove.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonRemove.Location = New System.Drawing.Point(376, 328)
        Me.ButtonRemove.Name = "ButtonRemove"
        Me.ButtonRemove.Size = New System.Drawing.Size(75, 23)
        Me.ButtonRemove.TabIndex = 3
        Me.ButtonRemove.Text = "選択解除"
        Me.ToolTipChoice.SetToolTip(Me.ButtonRemove, "選択オプションを""未設定""に戻してウィンドウを閉じます。")
        Me.ButtonRemove.UseVisualStyleBackColor = True
        '
        'ButtonDecide
        '
        Me.ButtonDecide.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonDecide.Location = New System.Drawing.Point(295, 328)
        Me.ButtonDecide.Name = "ButtonDecide"
        Me.ButtonDecide.Size = New System.Drawing.Size(75, 23)
        Me.ButtonDecide.TabIndex = 4
        Me.ButtonDecide.Text = "決定"
        Me.ToolTipChoice.SetToolTip(Me.ButtonDecide, "設定を終了したら押してください。")
        Me.ButtonDecide.UseVisualStyleBackColor = True
        '
        'ButtonBrowse
        '
        Me.ButtonBrowse.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonBrowse.AutoSize = True
        Me.ButtonBrowse.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonBrowse.Image = CType(resources.GetObject("ButtonBrowse.Image"), System.Drawing.Image)
        Me.ButtonBrowse.Location = New System.Drawing.Point(12, 327)
        Me.ButtonBrowse.Name = "ButtonBrowse"
        Me.ButtonBrowse.Padding = New System.Windows.Forms.Padding(1)
        Me.ButtonBrowse.Size = New System.Drawing.Size(56, 24)
        Me.ButtonBrowse.TabIndex = 5
        Me.ToolTipChoice.SetToolTip(Me.ButtonBrowse, "指定の外部ブラウザで、商品情報ページを開きます。選択肢の内容がよくわからない場合は商品ページで確認して下さい。")
        Me.ButtonBrowse.UseVisualStyleBackColor = True
        '
        'ToolTipChoice
        '
        Me.ToolTipChoice.AutoPopDelay = 5000
        Me.ToolTipChoice.InitialDelay = 500
        Me.ToolTipChoice.IsBalloon = True
        Me.ToolTipChoice.ReshowDelay = 0
        Me.ToolTipChoice.ShowAlways = True
        '
        'FormChoice
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(574, 356)
        Me.Controls.Add(Me.ButtonBrowse)
        Me.Controls.Add(Me.ButtonDecide)
        Me.Controls.Add(Me.ButtonRemove)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.PanelBase)
        Me.Controls.Add(Me.LabelComment)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormChoice"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "選択オプション"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelComment As Label
    Friend WithEvents PanelBase As Panel
    Friend WithEvents ButtonCancel As Button
    Friend WithEvents ButtonRemove As Button
    Friend WithEvents ButtonDecide As Button
    Friend WithEvents ButtonBrowse As Button
    Friend WithEvents ToolTipChoice As ToolTip
End Class
