<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormImport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormImport))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ButtonImport = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ButtonExport = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.PBar = New System.Windows.Forms.ProgressBar()
        Me.LabelProgress = New System.Windows.Forms.Label()
        Me.DialogTaskListImport = New System.Windows.Forms.OpenFileDialog()
        Me.DialogTaskListExport = New System.Windows.Forms.SaveFileDialog()
        Me.ToolTipImport = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ButtonImport)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 4)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(464, 72)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "インポート"
        '
        'ButtonImport
        '
        Me.ButtonImport.AutoSize = True
        Me.ButtonImport.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonImport.Image = CType(resources.GetObject("ButtonImport.Image"), System.Drawing.Image)
        Me.ButtonImport.Location = New System.Drawing.Point(6, 18)
        Me.ButtonImport.Name = "ButtonImport"
        Me.ButtonImport.Size = New System.Drawing.Size(447, 47)
        Me.ButtonImport.TabIndex = 1
        Me.ButtonImport.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ButtonExport)
        Me.GroupBox2.Location = New System.Drawing.Point(4, 79)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(464, 84)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "エクスポート"
        '
        'ButtonExport
        '
        Me.ButtonExport.Image = CType(resources.GetObject("ButtonExport.Image"), System.Drawing.Image)
        Me.ButtonExport.Location = New System.Drawing.Point(6, 18)
        Me.ButtonExport.Name = "ButtonExport"
        Me.ButtonExport.Size = New System.Drawing.Size(451, 49)
        Me.ButtonExport.TabIndex = 2
        Me.ButtonExport.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Location = New System.Drawing.Point(389, 187)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(79, 23)
        Me.ButtonCancel.TabIndex = 9
        Me.ButtonCancel.Text = "キャンセル"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'PBar
        '
        Me.PBar.Location = New System.Drawing.Point(4, 187)
        Me.PBar.Name = "PBar"
        Me.PBar.Size = New System.Drawing.Size(379, 22)
        Me.PBar.TabIndex = 8
        '
        'LabelProgress
        '
        Me.LabelProgress.Location = New System.Drawing.Point(4, 169)
        Me.LabelProgress.Name = "LabelProgress"
        Me.LabelProgress.Size = New System.Drawing.Size(466, 15)
        Me.LabelProgress.TabIndex = 7
        Me.LabelProgress.Text = "実行したいボタンを押して下さい。"
        Me.LabelProgress.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DialogTaskListImport
        '
        Me.DialogTaskListImport.Filter = "タスクリストＣＳＶファイル(*.csv)|*.csv|すべてのファイル|*.*"
        '
        'DialogTaskListExport
        '
        Me.DialogTaskListExport.Filter = "タスクリストＣＳＶファイル(*.csv)|*.csv"
        '
        'FormImport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(471, 213)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.PBar)
        Me.Controls.Add(Me.LabelProgress)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormImport"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "インポート"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents ButtonImport As Button
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents ButtonExport As Button
    Friend WithEvents ButtonCancel As Button
    Friend WithEvents PBar As ProgressBar
    Friend WithEvents LabelProgress As Label
    Friend WithEvents DialogTaskListImport As OpenFileDialog
    Friend WithEvents DialogTaskListExport As SaveFileDialog
    Friend WithEvents ToolTipImport As ToolTip
End Class
