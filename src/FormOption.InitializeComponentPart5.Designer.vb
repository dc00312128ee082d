Partial Class FormOption
    Inherits System.Windows.Forms.Form

    '注意: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormOption))
        '
        'LabelProxyComment
        '
        Me.LabelProxyComment.Name = "LabelProxyComment"
        Me.LabelProxyComment.Size = New System.Drawing.Size(441, 48)
        Me.LabelProxyComment.TabIndex = 5
        Me.LabelProxyComment.Text = "IEブラウザ部分のプロキシに関しては、IEの設定に従います。インターネットオプションから、設定を変更して下さ" & _
    "い。"
        '
        'ButtonGetProxyIE
        '
        Me.ButtonGetProxyIE.AutoSize = True
        Me.ButtonGetProxyIE.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonGetProxyIE.Image = CType(resources.GetObject("ButtonGetProxyIE.Image"), System.Drawing.Image)
        Me.ButtonGetProxyIE.Location = New System.Drawing.Point(418, 45)
        Me.ButtonGetProxyIE.Name = "ButtonGetProxyIE"
        Me.ButtonGetProxyIE.Padding = New System.Windows.Forms.Padding(1)
        Me.ButtonGetProxyIE.Size = New System.Drawing.Size(32, 24)
        Me.ButtonGetProxyIE.TabIndex = 4
        Me.ToolTipOption.SetToolTip(Me.ButtonGetProxyIE, "IEのプロキシ設定をコピーします。")
        Me.ButtonGetProxyIE.UseVisualStyleBackColor = True
        '
        'ButtonGoProxySearch
        '
        Me.ButtonGoProxySearch.AutoSize = True
        Me.ButtonGoProxySearch.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonGoProxySearch.Image = CType(resources.GetObject("ButtonGoProxySearch.Image"), System.Drawing.Image)
        Me.ButtonGoProxySearch.Location = New System.Drawing.Point(418, 15)
        Me.ButtonGoProxySearch.Name = "ButtonGoProxySearch"
        Me.ButtonGoProxySearch.Padding = New System.Windows.Forms.Padding(1)
        Me.ButtonGoProxySearch.Size = New System.Drawing.Size(32, 24)
        Me.ButtonGoProxySearch.TabIndex = 1
        Me.ToolTipOption.SetToolTip(Me.ButtonGoProxySearch, "プロキシ検索サイトを表示します。ここから、適切なプロキシサーバーを取得できます。")
        Me.ButtonGoProxySearch.UseVisualStyleBackColor = True
        '
        'LabelWarning
        '
        Me.LabelWarning.AutoSize = True
        Me.LabelWarning.ForeColor = System.Drawing.Color.Red
        Me.LabelWarning.Location = New System.Drawing.Point(9, 120)
        Me.LabelWarning.Name = "LabelWarning"
        Me.LabelWarning.Size = New System.Drawing.Size(404, 12)
        Me.LabelWarning.TabIndex = 6
        Me.LabelWarning.Text = "*注：変更すると、動作しなくなる場合もあります。判らない場合は、弄らないで下さい。"
        '
        'TextProxyPort
        '
        Me.TextProxyPort.Location = New System.Drawing.Point(350, 48)
        Me.TextProxyPort.Name = "TextProxyPort"
        Me.TextProxyPort.Size = New System.Drawing.Size(62, 19)
        Me.TextProxyPort.TabIndex = 3
        '
        'LabelProxyPort
        '
        Me.LabelProxyPort.AutoSize = True
        Me.LabelProxyPort.Location = New System.Drawing.Point(311, 51)
        Me.LabelProxyPort.Name = "LabelProxyPort"
        Me.LabelProxyPort.Size = New System.Drawing.Size(33, 12)
        Me.LabelProxyPort.TabIndex = 3
        Me.LabelProxyPort.Text = "ポート"
        Me.ToolTipOption.SetToolTip(Me.LabelProxyPort, "ポート番号を設定して下さい。")
        '
        'TextProxyAdrs
        '
        Me.TextProxyAdrs.Location = New System.Drawing.Point(56, 48)
        Me.TextProxyAdrs.Name = "TextProxyAdrs"
        Me.TextProxyAdrs.Size = New System.Drawing.Size(249, 19)
        Me.TextProxyAdrs.TabIndex = 2
        '
        'LabelProxyAdrs
        '
        Me.LabelProxyAdrs.AutoSize = True
        Me.LabelProxyAdrs.Location = New System.Drawing.Point(9, 51)
        Me.LabelProxyAdrs.Name = "LabelProxyAdrs"
        Me.LabelProxyAdrs.Size = New System.Drawing.Size(41, 12)
        Me.LabelProxyAdrs.TabIndex = 2
        Me.LabelProxyAdrs.Text = "アドレス"
        Me.ToolTipOption.SetToolTip(Me.LabelProxyAdrs, "プロキシサーバーのアドレスを設定します。")
        '
        'CheckProxyUse
        '
        Me.CheckProxyUse.AutoSize = True
        Me.CheckProxyUse.Location = New System.Drawing.Point(29, 20)
        Me.CheckProxyUse.Name = "CheckProxyUse"
        Me.CheckProxyUse.Size = New System.Drawing.Size(191, 16)
        Me.CheckProxyUse.TabIndex = 0
        Me.CheckProxyUse.Text = "接続にプロキシ サーバーを使用する"
        Me.ToolTipOption.SetToolTip(Me.CheckProxyUse, "通信時にプロキシを利用する場合は、チェックして下さい。")
        Me.CheckProxyUse.UseVisualStyleBackColor = True
        '
        'ButtonCancel_1
        '
        Me.ButtonCancel_1.Location = New System.Drawing.Point(328, 559)
        Me.ButtonCancel_1.Name = "ButtonCancel_1"
        Me.ButtonCancel_1.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel_1.TabIndex = 5
        Me.ButtonCancel_1.Text = "キャンセル"
        Me.ToolTipOption.SetToolTip(Me.ButtonCancel_1, "設定を破棄してウィンドウを閉じます。")
        Me.ButtonCancel_1.UseVisualStyleBackColor = True
        '
        'PictureSideBarNetwork
        '
        Me.PictureSideBarNetwork.BackColor = System.Drawing.Color.Olive
        Me.PictureSideBarNetwork.Image = CType(resources.GetObject("PictureSideBarNetwork.Image"), System.Drawing.Image)
        Me.PictureSideBarNetwork.Location = New System.Drawing.Point(4, 3)
        Me.PictureSideBarNetwork.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureSideBarNetwork.Name = "PictureSideBarNetwork"
        Me.PictureSideBarNetwork.Size = New System.Drawing.Size(16, 550)
        Me.PictureSideBarNetwork.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureSideBarNetwork.TabIndex = 18
        Me.PictureSideBarNetwork.TabStop = False
        '
        'ImageListTab
        '
        Me.ImageListTab.ImageStream = CType(resources.GetObject("ImageListTab.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListTab.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListTab.Images.SetKeyName(0, "TASK_ADD")
        Me.ImageListTab.Images.SetKeyName(1, "OPTION")
        Me.ImageListTab.Images.SetKeyName(2, "NETWORK")
        Me.ImageListTab.Images.SetKeyName(3, "ACCOUNT")
        '
        'LabelTest
        '
        Me.LabelTest.AutoSize = True
        Me.LabelTest.BackColor = System.Drawing.Color.White
        Me.LabelTest.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelTest.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelTest.Location = New System.Drawing.Point(183, 289)
        Me.LabelTest.Name = "LabelTest"
        Me.LabelTest.Size = New System.Drawing.Size(111, 18)
        Me.LabelTest.TabIndex = 0
        Me.LabelTest.Text = "メール送信中…"
        Me.LabelTest.Visible = False
        '
        'ToolTipOption
        '
        Me.ToolTipOption.AutoPopDelay = 5000
        Me.ToolTipOption.InitialDelay = 500
        Me.ToolTipOption.IsBalloon = True
        Me.ToolTipOption.ReshowDelay = 0
        Me.ToolTipOption.ShowAlways = True
        '
        'SplitContainerOption
        '
        Me.SplitContainerOption.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainerOption.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerOption.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainerOption.IsSplitterFixed = True
        Me.SplitContainerOption.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerOption.Name = "SplitContainerOption"
        '
        'SplitContainerOption.Panel1
        '
        Me.SplitContainerOption.Panel1.Controls.Add(Me.TabS)
        Me.SplitContainerOption.Panel1MinSize = 500
        '
        'SplitContainerOption.Panel2
        '
        Me.SplitContainerOption.Panel2.Controls.Add(Me.WebTest)
        Me.SplitContainerOption.Panel2MinSize = 0
        Me.SplitContainerOption.Size = New System.Drawing.Size(913, 619)
        Me.SplitContainerOption.SplitterDistance = 500
        Me.SplitContainerOption.TabIndex = 22
        '
        'WebTest
        '
        Me.WebTest.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebTest.Location = New System.Drawing.Point(0, 0)
        Me.WebTest.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebTest.Name = "WebTest"
        Me.WebTest.Size = New System.Drawing.Size(407, 617)
        Me.WebTest.TabIndex = 0
        '
        'CheckAmazonExt
        '
        Me.CheckAmazonExt.AutoSize = True
        Me.CheckAmazonExt.Location = New System.Drawing.Point(126, 95)
        Me.CheckAmazonExt.Name = "CheckAmazonExt"
        Me.CheckAmazonExt.Size = New System.Drawing.Size(248, 16)
        Me.CheckAmazonExt.TabIndex = 71
        Me.CheckAmazonExt.Text = """注文確定""ボタンを押した時点で成功と見なす"
        Me.ToolTipOption.SetToolTip(Me.CheckAmazonExt, "Amazonの全自動注文で、「注文を確定」ボタンを押した時点でその後の成否に係わらず成功扱いにする。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "※通常チェックする必要はありません。どうしても成功判定に失敗する場合の" &
        "みチェックして下さい。")
        Me.CheckAmazonExt.UseVisualStyleBackColor = True
        '
        'FormOption
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(913, 619)
        Me.Controls.Add(Me.SplitContainerOption)
        Me.Controls.Add(Me.LabelTest)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormOption"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "環境設定"
        CType(Me.UpDownCondPrice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpDownTimes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpDownQuant, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupContextMenu.ResumeLayout(False)
        Me.GroupContextMenu.PerformLayout()
        CType(Me.PictureHelp_ContextMenu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageTask.ResumeLayout(False)
        Me.TabPageTask.PerformLayout()
        CType(Me.PictureHelp_AddTask, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupPeriod.ResumeLayout(False)
        Me.GroupPeriod.PerformLayout()
        Me.MenuPeriod.ResumeLayout(False)
        Me.GroupCond.ResumeLayout(False)
        Me.GroupCond.PerformLayout()
        CType(Me.PictureSideBarTaskAdd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupAction.ResumeLayout(False)
        CType(Me.PictureToSetBrowser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureToSetAlarm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureToSetAccount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureToSetMail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupChoice.ResumeLayout(False)
        Me.GroupChoice.PerformLayout()
        Me.GroupQuant.ResumeLayout(False)
        Me.GroupQuant.PerformLayout()
        Me.GroupInterval.ResumeLayout(False)
        CType(Me.PictureSite, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageAccount.ResumeLayout(False)
        Me.TabPageAccount.PerformLayout()
        CType(Me.PictureSideBarAccount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabSite.ResumeLayout(False)
        Me.tpSEVEN.ResumeLayout(False)
        Me.tpSEVEN.PerformLayout()
        CType(Me.UpDownTimeOut_Seven, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureOrderTest_Seven, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpRAKUTEN.ResumeLayout(False)
        Me.tpRAKUTEN.PerformLayout()
        CType(Me.PictureOrderTest_RakutenBic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureOrderTest_Rakuten, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpDownTimeOut_Rakuten, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureOrderTest_RakutenBooks, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpAMAZON.ResumeLayout(False)
        Me.tpAMAZON.PerformLayout()
        CType(Me.PictureOrderTest_Amazon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpDownTimeOut_Amazon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpPLUGIN.ResumeLayout(False)
        Me.TpOTHER.ResumeLayout(False)
        Me.TpOTHER.PerformLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabS.ResumeLayout(False)
        Me.TabPageOption.ResumeLayout(False)
        Me.TabPageOption.PerformLayout()
        Me.groupCommand.ResumeLayout(False)
        Me.groupCommand.PerformLayout()
        CType(Me.PictureHelp_CommandLine, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupTour.ResumeLayout(False)
        Me.GroupTour.PerformLayout()
        Me.GroupColor.ResumeLayout(False)
        CType(Me.GridColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupIE.ResumeLayout(False)
        Me.GroupIE.PerformLayout()
        CType(Me.UpDownMaxConnections, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupOther.ResumeLayout(False)
        Me.GroupOther.PerformLayout()
        CType(Me.PictureSideBarOption, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageNetwork.ResumeLayout(False)
        Me.TabPageNetwork.PerformLayout()
        Me.GroupMail.ResumeLayout(False)
        Me.GroupMail.PerformLayout()
        CType(Me.UpDownMailTimeOut, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureHelp_SendMail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupAuth.ResumeLayout(False)
        Me.GroupAuth.PerformLayout()
        Me.GroupProxyUse.ResumeLayout(False)
        Me.GroupProxyUse.PerformLayout()
        CType(Me.PictureHelp_ProxyServer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureSideBarNetwork, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerOption.Panel1.ResumeLayout(False)
        Me.SplitContainerOption.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerOption, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerOption.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
