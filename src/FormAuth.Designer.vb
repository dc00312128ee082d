<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAuth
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
        Me.PicAuth = New System.Windows.Forms.PictureBox()
        Me.TextAuth = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ButtonApply = New System.Windows.Forms.Button()
        Me.ButtonStop = New System.Windows.Forms.Button()
        Me.PBarAuth = New System.Windows.Forms.ProgressBar()
        Me.TimerFinish = New System.Windows.Forms.Timer(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        CType(Me.PicAuth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PicAuth
        '
        Me.PicAuth.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.PicAuth.BackColor = System.Drawing.Color.White
        Me.PicAuth.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PicAuth.Location = New System.Drawing.Point(4, 117)
        Me.PicAuth.Margin = New System.Windows.Forms.Padding(0)
        Me.PicAuth.Name = "PicAuth"
        Me.PicAuth.Size = New System.Drawing.Size(416, 152)
        Me.PicAuth.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicAuth.TabIndex = 0
        Me.PicAuth.TabStop = False
        Me.PicAuth.WaitOnLoad = True
        '
        'TextAuth
        '
        Me.TextAuth.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextAuth.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextAuth.Location = New System.Drawing.Point(4, 68)
        Me.TextAuth.Margin = New System.Windows.Forms.Padding(0)
        Me.TextAuth.Name = "TextAuth"
        Me.TextAuth.Size = New System.Drawing.Size(622, 23)
        Me.TextAuth.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Location = New System.Drawing.Point(4, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(622, 28)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "画像認証を要求されました。下の画像に表示されている文字列をテキストボックスに入力してくだ" &
    "さい。"
        '
        'ButtonApply
        '
        Me.ButtonApply.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonApply.Enabled = False
        Me.ButtonApply.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonApply.Location = New System.Drawing.Point(235, 368)
        Me.ButtonApply.Name = "ButtonApply"
        Me.ButtonApply.Size = New System.Drawing.Size(391, 66)
        Me.ButtonApply.TabIndex = 2
        Me.ButtonApply.TabStop = False
        Me.ButtonApply.Text = "決定"
        Me.ButtonApply.UseVisualStyleBackColor = True
        '
        'ButtonStop
        '
        Me.ButtonStop.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonStop.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonStop.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonStop.Location = New System.Drawing.Point(4, 368)
        Me.ButtonStop.Name = "ButtonStop"
        Me.ButtonStop.Size = New System.Drawing.Size(225, 66)
        Me.ButtonStop.TabIndex = 1
        Me.ButtonStop.TabStop = False
        Me.ButtonStop.Text = "中断"
        Me.ButtonStop.UseVisualStyleBackColor = True
        '
        'PBarAuth
        '
        Me.PBarAuth.Location = New System.Drawing.Point(4, 94)
        Me.PBarAuth.Maximum = 120
        Me.PBarAuth.Name = "PBarAuth"
        Me.PBarAuth.Size = New System.Drawing.Size(622, 20)
        Me.PBarAuth.TabIndex = 5
        Me.PBarAuth.Value = 50
        '
        'TimerFinish
        '
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(4, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(622, 28)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "※制限時間に注意してください。超過で失敗になります。"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'FormAuth
        '
        Me.AcceptButton = Me.ButtonApply
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonStop
        Me.ClientSize = New System.Drawing.Size(628, 437)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.PBarAuth)
        Me.Controls.Add(Me.ButtonStop)
        Me.Controls.Add(Me.ButtonApply)
        Me.Controls.Add(Me.PicAuth)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextAuth)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormAuth"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TalveBex - 画像認証"
        Me.TopMost = True
        CType(Me.PicAuth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PicAuth As PictureBox
    Friend WithEvents TextAuth As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents ButtonApply As Button
    Friend WithEvents ButtonStop As Button
    Friend WithEvents PBarAuth As ProgressBar
    Friend WithEvents TimerFinish As Timer
    Friend WithEvents Label2 As Label
End Class
