Partial Class FormOption
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。' Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormOption))
        Me.CheckAlarm.Image = CType(resources.GetObject("CheckAlarm.Image"), System.Drawing.Image)
        Me.CheckAlarm.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CheckAlarm.Location = New System.Drawing.Point(23, 92)
        Me.CheckAlarm.Name = "CheckAlarm"
        Me.CheckAlarm.Size = New System.Drawing.Size(289, 26)
        Me.CheckAlarm.TabIndex = 6
        Me.CheckAlarm.Text = "アラームを鳴らす"
        Me.CheckAlarm.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTipOption.SetToolTip(Me.CheckAlarm, "条件成立時にアラームを鳴らします。")
        Me.CheckAlarm.UseVisualStyleBackColor = True
        'GroupChoice
        Me.GroupChoice.Controls.Add(Me.LabelChoice)
        Me.GroupChoice.Controls.Add(Me.ButtonChoice)
        Me.GroupChoice.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupChoice.Location = New System.Drawing.Point(196, 302)
        Me.GroupChoice.Name = "GroupChoice"
        Me.GroupChoice.Size = New System.Drawing.Size(286, 121)
        Me.GroupChoice.TabIndex = 5
        Me.GroupChoice.TabStop = False
        Me.GroupChoice.Text = "選択オプション"
        Me.ToolTipOption.SetToolTip(Me.GroupChoice, "追加の選択オプションがある商品では、それらを選択します。")
        'ButtonChoice
        Me.ButtonChoice.Image = CType(resources.GetObject("ButtonChoice.Image"), System.Drawing.Image)
        Me.ButtonChoice.Location = New System.Drawing.Point(6, 28)
        Me.ButtonChoice.Name = "ButtonChoice"
        Me.ButtonChoice.Padding = New System.Windows.Forms.Padding(4)
        Me.ButtonChoice.Size = New System.Drawing.Size(72, 88)
        Me.ButtonChoice.TabIndex = 0
        Me.ButtonChoice.Text = "選択"
        Me.ButtonChoice.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTipOption.SetToolTip(Me.ButtonChoice, "選択オプション設定ウィンドウを開きます。")
        Me.ButtonChoice.UseVisualStyleBackColor = True
        'GroupQuant
        Me.GroupQuant.Controls.Add(Me.UpDownQuant)
        Me.GroupQuant.Controls.Add(Me.LabelQuant)
        Me.GroupQuant.Controls.Add(Me.UpDownTimes)
        Me.GroupQuant.Controls.Add(Me.LabelTimes)
        Me.GroupQuant.Controls.Add(Me.LabelTotal)
        Me.GroupQuant.Location = New System.Drawing.Point(173, 249)
        Me.GroupQuant.Name = "GroupQuant"
        Me.GroupQuant.Size = New System.Drawing.Size(309, 47)
        Me.GroupQuant.TabIndex = 3
        Me.GroupQuant.TabStop = False
        Me.GroupQuant.Text = "注文個数・回数"
        Me.ToolTipOption.SetToolTip(Me.GroupQuant, "注文個数・回数を設定します。")
        'GroupInterval
        Me.GroupInterval.Controls.Add(Me.RadioInterval_0)
        Me.GroupInterval.Controls.Add(Me.RadioInterval_1)
        Me.GroupInterval.Controls.Add(Me.RadioInterval_2)
        Me.GroupInterval.Controls.Add(Me.RadioInterval_3)
        Me.GroupInterval.Controls.Add(Me.RadioInterval_4)
        Me.GroupInterval.Controls.Add(Me.RadioInterval_5)
        Me.GroupInterval.Location = New System.Drawing.Point(25, 154)
        Me.GroupInterval.Name = "GroupInterval"
        Me.GroupInterval.Size = New System.Drawing.Size(142, 161)
        Me.GroupInterval.TabIndex = 1
        Me.GroupInterval.TabStop = False
        Me.GroupInterval.Text = "インターバル"
        Me.ToolTipOption.SetToolTip(Me.GroupInterval, "チェック間隔を設定します。")
        'RadioInterval_0
        Me.RadioInterval_0.Image = CType(resources.GetObject("RadioInterval_0.Image"), System.Drawing.Image)
        Me.RadioInterval_0.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RadioInterval_0.Location = New System.Drawing.Point(23, 18)
        Me.RadioInterval_0.Margin = New System.Windows.Forms.Padding(0)
        Me.RadioInterval_0.Name = "RadioInterval_0"
        Me.RadioInterval_0.Size = New System.Drawing.Size(113, 22)
        Me.RadioInterval_0.TabIndex = 0
        Me.RadioInterval_0.TabStop = True
        Me.RadioInterval_0.Text = "1秒"
        Me.RadioInterval_0.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTipOption.SetToolTip(Me.RadioInterval_0, "最速で監視しますが、通信状況が悪い(相手サイトに負荷が大きい)と判断すると、自動的に減速します。")
        Me.RadioInterval_0.UseVisualStyleBackColor = True
        'RadioInterval_1
        Me.RadioInterval_1.Image = CType(resources.GetObject("RadioInterval_1.Image"), System.Drawing.Image)
        Me.RadioInterval_1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RadioInterval_1.Location = New System.Drawing.Point(23, 40)
        Me.RadioInterval_1.Margin = New System.Windows.Forms.Padding(0)
        Me.RadioInterval_1.Name = "RadioInterval_1"
        Me.RadioInterval_1.Size = New System.Drawing.Size(113, 22)
        Me.RadioInterval_1.TabIndex = 1
        Me.RadioInterval_1.TabStop = True
        Me.RadioInterval_1.Text = "10秒"
        Me.RadioInterval_1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTipOption.SetToolTip(Me.RadioInterval_1, "10秒間隔で監視します。どうしても手に入れたい商品に！")
        Me.RadioInterval_1.UseVisualStyleBackColor = True
        'RadioInterval_2
        Me.RadioInterval_2.Image = CType(resources.GetObject("RadioInterval_2.Image"), System.Drawing.Image)
        Me.RadioInterval_2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RadioInterval_2.Location = New System.Drawing.Point(23, 62)
        Me.RadioInterval_2.Margin = New System.Windows.Forms.Padding(0)
        Me.RadioInterval_2.Name = "RadioInterval_2"
        Me.RadioInterval_2.Size = New System.Drawing.Size(113, 22)
        Me.RadioInterval_2.TabIndex = 2
        Me.RadioInterval_2.TabStop = True
        Me.RadioInterval_2.Text = "30秒"
        Me.RadioInterval_2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTipOption.SetToolTip(Me.RadioInterval_2, "30秒間隔で監視します。")
        Me.RadioInterval_2.UseVisualStyleBackColor = True
        'RadioInterval_3
        Me.RadioInterval_3.Image = CType(resources.GetObject("RadioInterval_3.Image"), System.Drawing.Image)
        Me.RadioInterval_3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RadioInterval_3.Location = New System.Drawing.Point(23, 84)
        Me.RadioInterval_3.Margin = New System.Windows.Forms.Padding(0)
        Me.RadioInterval_3.Name = "RadioInterval_3"
        Me.RadioInterval_3.Size = New System.Drawing.Size(113, 22)
        Me.RadioInterval_3.TabIndex = 3
        Me.RadioInterval_3.TabStop = True
        Me.RadioInterval_3.Text = "1分"
        Me.RadioInterval_3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTipOption.SetToolTip(Me.RadioInterval_3, "1分間隔で監視します。通常はこのあたりでよいかと思います。(標準)")
        Me.RadioInterval_3.UseVisualStyleBackColor = True
        'RadioInterval_4
        Me.RadioInterval_4.Image = CType(resources.GetObject("RadioInterval_4.Image"), System.Drawing.Image)
        Me.RadioInterval_4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RadioInterval_4.Location = New System.Drawing.Point(23, 106)
        Me.RadioInterval_4.Margin = New System.Windows.Forms.Padding(0)
        Me.RadioInterval_4.Name = "RadioInterval_4"
        Me.RadioInterval_4.Size = New System.Drawing.Size(113, 22)
        Me.RadioInterval_4.TabIndex = 4
        Me.RadioInterval_4.TabStop = True
        Me.RadioInterval_4.Text = "5分"
        Me.RadioInterval_4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTipOption.SetToolTip(Me.RadioInterval_4, "5分間隔で監視します。")
        Me.RadioInterval_4.UseVisualStyleBackColor = True
        'RadioInterval_5
        Me.RadioInterval_5.Image = CType(resources.GetObject("RadioInterval_5.Image"), System.Drawing.Image)
        Me.RadioInterval_5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RadioInterval_5.Location = New System.Drawing.Point(23, 128)
        Me.RadioInterval_5.Margin = New System.Windows.Forms.Padding(0)
        Me.RadioInterval_5.Name = "RadioInterval_5"
        Me.RadioInterval_5.Size = New System.Drawing.Size(113, 22)
        Me.RadioInterval_5.TabIndex = 5
        Me.RadioInterval_5.TabStop = True
        Me.RadioInterval_5.Text = "10分"
        Me.RadioInterval_5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTipOption.SetToolTip(Me.RadioInterval_5, "10分間隔で監視します。")
        Me.RadioInterval_5.UseVisualStyleBackColor = True
        'LabelPriceAmazon
        Me.LabelPriceAmazon.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelPriceAmazon.ForeColor = System.Drawing.Color.Blue
        Me.LabelPriceAmazon.Location = New System.Drawing.Point(173, 137)
        Me.LabelPriceAmazon.Margin = New System.Windows.Forms.Padding(3)
        Me.LabelPriceAmazon.Name = "LabelPriceAmazon"
        Me.LabelPriceAmazon.Size = New System.Drawing.Size(311, 15)
        Me.LabelPriceAmazon.TabIndex = 7
        Me.LabelPriceAmazon.Text = "売価"
        Me.LabelPriceAmazon.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTipOption.SetToolTip(Me.LabelPriceAmazon, "売値です。この価格で購入することになります。未入荷時は何も表示されません。商品情報取得失敗時は---となります。")
        'LabelAvailability
        Me.LabelAvailability.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelAvailability.ForeColor = System.Drawing.Color.Red
        Me.LabelAvailability.Location = New System.Drawing.Point(148, 116)
        Me.LabelAvailability.Margin = New System.Windows.Forms.Padding(3)
        Me.LabelAvailability.Name = "LabelAvailability"
        Me.LabelAvailability.Size = New System.Drawing.Size(336, 15)
        Me.LabelAvailability.TabIndex = 6
        Me.LabelAvailability.Text = "入手可能"
        Me.LabelAvailability.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'ButtonBrowse
        Me.ButtonBrowse.AutoSize = True
        Me.ButtonBrowse.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonBrowse.Image = CType(resources.GetObject("ButtonBrowse.Image"), System.Drawing.Image)
        Me.ButtonBrowse.Location = New System.Drawing.Point(25, 100)
        Me.ButtonBrowse.Name = "ButtonBrowse"
        Me.ButtonBrowse.Padding = New System.Windows.Forms.Padding(1)
        Me.ButtonBrowse.Size = New System.Drawing.Size(72, 48)
        Me.ButtonBrowse.TabIndex = 0
        Me.ToolTipOption.SetToolTip(Me.ButtonBrowse, "指定の外部ブラウザで商品情報を表示します。")
        Me.ButtonBrowse.UseVisualStyleBackColor = True
        'LabelSite
        Me.LabelSite.Location = New System.Drawing.Point(46, 9)
        Me.LabelSite.Name = "LabelSite"
        Me.LabelSite.Size = New System.Drawing.Size(436, 15)
        Me.LabelSite.TabIndex = 2
        Me.LabelSite.Text = "ショップ名"
        Me.ToolTipOption.SetToolTip(Me.LabelSite, "この商品を販売しているサイトです。")
        'PictureSite
        Me.PictureSite.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureSite.Location = New System.Drawing.Point(6, 6)
        Me.PictureSite.Name = "PictureSite"
        Me.PictureSite.Size = New System.Drawing.Size(34, 18)
        Me.PictureSite.TabIndex = 1
        Me.PictureSite.TabStop = False
        'TabPageAccount
        Me.TabPageAccount.Controls.Add(Me.CheckPass)
        Me.TabPageAccount.Controls.Add(Me.ButtonShrink)
        Me.TabPageAccount.Controls.Add(Me.PictureSideBarAccount)
        Me.TabPageAccount.Controls.Add(Me.ButtonOK_2)
        Me.TabPageAccount.Controls.Add(Me.ButtonCancel_2)
        Me.TabPageAccount.Controls.Add(Me.ButtonApply_2)
        Me.TabPageAccount.Controls.Add(Me.TabSite)
        Me.TabPageAccount.ImageKey = "ACCOUNT"
        Me.TabPageAccount.Location = New System.Drawing.Point(4, 26)
        Me.TabPageAccount.Name = "TabPageAccount"
        Me.TabPageAccount.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageAccount.Size = New System.Drawing.Size(490, 588)
        Me.TabPageAccount.TabIndex = 3
        Me.TabPageAccount.Text = "アカウント"
        Me.TabPageAccount.ToolTipText = "全自動注文可能なサイトのアカウント設定を行います。"
        Me.TabPageAccount.UseVisualStyleBackColor = True
        'CheckPass
        Me.CheckPass.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckPass.Location = New System.Drawing.Point(171, 559)
        Me.CheckPass.Name = "CheckPass"
        Me.CheckPass.Size = New System.Drawing.Size(51, 23)
        Me.CheckPass.TabIndex = 1
        Me.CheckPass.Text = "***"
        Me.CheckPass.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTipOption.SetToolTip(Me.CheckPass, "パスワードの表示・非表示を切り替えます。")
        Me.CheckPass.UseVisualStyleBackColor = True
        'PictureSideBarAccount
        Me.PictureSideBarAccount.BackColor = System.Drawing.Color.Olive
        Me.PictureSideBarAccount.Image = CType(resources.GetObject("PictureSideBarAccount.Image"), System.Drawing.Image)
        Me.PictureSideBarAccount.Location = New System.Drawing.Point(4, 3)
        Me.PictureSideBarAccount.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureSideBarAccount.Name = "PictureSideBarAccount"
        Me.PictureSideBarAccount.Size = New System.Drawing.Size(16, 550)
        Me.PictureSideBarAccount.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureSideBarAccount.TabIndex = 4
        Me.PictureSideBarAccount.TabStop = False
        'TabSite
        Me.TabSite.Controls.Add(Me.tpSEVEN)
        Me.TabSite.Controls.Add(Me.tpRAKUTEN)
        Me.TabSite.Controls.Add(Me.tpAMAZON)
        Me.TabSite.Controls.Add(Me.tpPLUGIN)
        Me.TabSite.Controls.Add(Me.TpOTHER)
        Me.TabSite.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TabSite.ImageList = Me.ImageListSite
        Me.TabSite.ItemSize = New System.Drawing.Size(80, 21)
        Me.TabSite.Location = New System.Drawing.Point(25, 3)
        Me.TabSite.Multiline = True
        Me.TabSite.Name = "TabSite"
        Me.TabSite.SelectedIndex = 0
        Me.TabSite.ShowToolTips = True
        Me.TabSite.Size = New System.Drawing.Size(460, 550)
        Me.TabSite.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabSite.TabIndex = 0
        'tpSEVEN
        Me.tpSEVEN.BackgroundImage = CType(resources.GetObject("tpSEVEN.BackgroundImage"), System.Drawing.Image)
        Me.tpSEVEN.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.tpSEVEN.Controls.Add(Me.ButtonAccess_Seven)
        Me.tpSEVEN.Controls.Add(Me.CheckSevenCartEmpty)
        Me.tpSEVEN.Controls.Add(Me.Label_MethodSeven)
        Me.tpSEVEN.Controls.Add(Me.ComboMethod_Seven)
        Me.tpSEVEN.Controls.Add(Me.LabelTimeOutUnit)
        Me.tpSEVEN.Controls.Add(Me.Horizon_TimeOut_0)
        Me.tpSEVEN.Controls.Add(Me.LabelTimeOut_0)
        Me.tpSEVEN.Controls.Add(Me.UpDownTimeOut_Seven)
        Me.tpSEVEN.Controls.Add(Me.PictureOrderTest_Seven)
        Me.tpSEVEN.Controls.Add(Me.ButtonOrderTest_Seven)
        Me.tpSEVEN.Controls.Add(Me.ButtonLookCart_Seven)
        Me.tpSEVEN.Controls.Add(Me.LabelTestPage_0)
        Me.tpSEVEN.Controls.Add(Me.TextTestPage_Seven)
        Me.tpSEVEN.Controls.Add(Me.ButtonBrowseTestPage_Seven)
        Me.tpSEVEN.Controls.Add(Me.HorizonTest_0)
        Me.tpSEVEN.Controls.Add(Me.TextSevenPW)
        Me.tpSEVEN.Controls.Add(Me.TextSevenUserID)
        Me.tpSEVEN.Controls.Add(Me.LabelSevenPW)
        Me.tpSEVEN.Controls.Add(Me.LabelSevenUserID)
        Me.tpSEVEN.Cursor = System.Windows.Forms.Cursors.Default
        Me.tpSEVEN.ImageIndex = 1
        Me.tpSEVEN.Location = New System.Drawing.Point(4, 25)
        Me.tpSEVEN.Name = "tpSEVEN"
        Me.tpSEVEN.Padding = New System.Windows.Forms.Padding(3)
        Me.tpSEVEN.Size = New System.Drawing.Size(452, 521)
        Me.tpSEVEN.TabIndex = 0
        Me.tpSEVEN.ToolTipText = "オムニ７で自動注文する際の設定を行います。"
        Me.tpSEVEN.UseVisualStyleBackColor = True
        'ButtonAccess_Seven
        Me.ButtonAccess_Seven.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAccess_Seven.Image = My.Resources.Resources.ACCESS_LIMIT_OFF
        Me.ButtonAccess_Seven.Location = New System.Drawing.Point(380, 460)
        Me.ButtonAccess_Seven.Name = "ButtonAccess_Seven"
        Me.ButtonAccess_Seven.Size = New System.Drawing.Size(66, 55)
        Me.ButtonAccess_Seven.TabIndex = 40
        Me.ToolTipOption.SetToolTip(Me.ButtonAccess_Seven, "オムニ７でのセルフアクセス制限を設定します。")
        Me.ButtonAccess_Seven.UseVisualStyleBackColor = True
        'CheckSevenCartEmpty
        Me.CheckSevenCartEmpty.AutoSize = True
        Me.CheckSevenCartEmpty.Location = New System.Drawing.Point(126, 97)
        Me.CheckSevenCartEmpty.Name = "CheckSevenCartEmpty"
        Me.CheckSevenCartEmpty.Size = New System.Drawing.Size(169, 16)
        Me.CheckSevenCartEmpty.TabIndex = 2
        Me.CheckSevenCartEmpty.Text = "注文失敗時にカートを空にする"
        Me.ToolTipOption.SetToolTip(Me.CheckSevenCartEmpty, "チェックすると、オムニ７の全自動注文で、失敗時にカートを空にする処理を行います。")
        Me.CheckSevenCartEmpty.UseVisualStyleBackColor = True
        'Label_MethodSeven
        Me.Label_MethodSeven.AutoSize = True
        Me.Label_MethodSeven.Location = New System.Drawing.Point(16, 490)
        Me.Label_MethodSeven.Margin = New System.Windows.Forms.Padding(3)
        Me.Label_MethodSeven.Name = "Label_MethodSeven"
        Me.Label_MethodSeven.Size = New System.Drawing.Size(84, 12)
        Me.Label_MethodSeven.TabIndex = 14
        Me.Label_MethodSeven.Text = "在庫チェック方法"
        Me.ToolTipOption.SetToolTip(Me.Label_MethodSeven, "オムニ７の在庫チェック方式を設定します(通常変更する必要はありません)。")
        'ComboMethod_Seven
        Me.ComboMethod_Seven.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboMethod_Seven.FormattingEnabled = True
        Me.ComboMethod_Seven.Items.AddRange(New Object() {"XG", "SG", "DLL(標準:2.xx互換)", "Internal"})
        Me.ComboMethod_Seven.Location = New System.Drawing.Point(126, 487)
        Me.ComboMethod_Seven.Name = "ComboMethod_Seven"
        Me.ComboMethod_Seven.Size = New System.Drawing.Size(248, 20)
        Me.ComboMethod_Seven.TabIndex = 8
        'LabelTimeOutUnit
        Me.LabelTimeOutUnit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelTimeOutUnit.AutoSize = True
        Me.LabelTimeOutUnit.Location = New System.Drawing.Point(357, 462)
        Me.LabelTimeOutUnit.Margin = New System.Windows.Forms.Padding(3)
        Me.LabelTimeOutUnit.Name = "LabelTimeOutUnit"
        Me.LabelTimeOutUnit.Size = New System.Drawing.Size(17, 12)
        Me.LabelTimeOutUnit.TabIndex = 13
        Me.LabelTimeOutUnit.Text = "秒"
        'Horizon_TimeOut_0
        Me.Horizon_TimeOut_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Horizon_TimeOut_0.Location = New System.Drawing.Point(20, 452)
        Me.Horizon_TimeOut_0.Margin = New System.Windows.Forms.Padding(3)
        Me.Horizon_TimeOut_0.Name = "Horizon_TimeOut_0"
        Me.Horizon_TimeOut_0.Size = New System.Drawing.Size(425, 2)
        Me.Horizon_TimeOut_0.TabIndex = 10
        'LabelTimeOut_0
        Me.LabelTimeOut_0.AutoSize = True
        Me.LabelTimeOut_0.Location = New System.Drawing.Point(16, 462)
        Me.LabelTimeOut_0.Margin = New System.Windows.Forms.Padding(3)
        Me.LabelTimeOut_0.Name = "LabelTimeOut_0"
        Me.LabelTimeOut_0.Size = New System.Drawing.Size(82, 12)
        Me.LabelTimeOut_0.TabIndex = 11
        Me.LabelTimeOut_0.Text = "タイムアウト時間"
        Me.ToolTipOption.SetToolTip(Me.LabelTimeOut_0, "オムニ７の自動注文処理のタイムアウト時間(秒)を設定します。通常、変更する必要はありません。インターネットアクセスが重い場合など、注文エラーが頻発する場合などに増やすと改善する場合があります。")
        'UpDownTimeOut_Seven
        Me.UpDownTimeOut_Seven.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UpDownTimeOut_Seven.Location = New System.Drawing.Point(126, 460)
        Me.UpDownTimeOut_Seven.Margin = New System.Windows.Forms.Padding(3, 3, 3, 5)
        Me.UpDownTimeOut_Seven.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.UpDownTimeOut_Seven.Minimum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.UpDownTimeOut_Seven.Name = "UpDownTimeOut_Seven"
        Me.UpDownTimeOut_Seven.Size = New System.Drawing.Size(225, 19)
        Me.UpDownTimeOut_Seven.TabIndex = 7
        Me.UpDownTimeOut_Seven.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.UpDownTimeOut_Seven.Value = New Decimal(New Integer() {15, 0, 0, 0})
        'PictureOrderTest_Seven
        Me.PictureOrderTest_Seven.Cursor = System.Windows.Forms.Cursors.Help
        Me.PictureOrderTest_Seven.Image = CType(resources.GetObject("PictureOrderTest_Seven.Image"), System.Drawing.Image)
        Me.PictureOrderTest_Seven.Location = New System.Drawing.Point(202, 158)
        Me.PictureOrderTest_Seven.Name = "PictureOrderTest_Seven"
        Me.PictureOrderTest_Seven.Size = New System.Drawing.Size(16, 16)
        Me.PictureOrderTest_Seven.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureOrderTest_Seven.TabIndex = 39
        Me.PictureOrderTest_Seven.TabStop = False
        Me.ToolTipOption.SetToolTip(Me.PictureOrderTest_Seven, "オムニ７の注文テストについて詳しい解説を表示します。")
        'ButtonOrderTest_Seven
        Me.ButtonOrderTest_Seven.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOrderTest_Seven.Location = New System.Drawing.Point(224, 158)
        Me.ButtonOrderTest_Seven.Name = "ButtonOrderTest_Seven"
        Me.ButtonOrderTest_Seven.Size = New System.Drawing.Size(192, 24)
        Me.ButtonOrderTest_Seven.TabIndex = 5
        Me.ButtonOrderTest_Seven.Text = "注文テスト"
        Me.ToolTipOption.SetToolTip(Me.ButtonOrderTest_Seven, "現在の設定で、オムニ７で全自動注文が成功するかを、注文確定の直前までを実際に実施して確かめ" &
        "ます。在庫のある商品のURLを用意してテストを行って下さい。また、テスト終了後はカートを空にするのを忘れないで下さい。")
        Me.ButtonOrderTest_Seven.UseVisualStyleBackColor = True
        'ButtonLookCart_Seven
        Me.ButtonLookCart_Seven.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonLookCart_Seven.AutoSize = True
        Me.ButtonLookCart_Seven.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonLookCart_Seven.Image = CType(resources.GetObject("ButtonLookCart_Seven.Image"), System.Drawing.Image)
        Me.ButtonLookCart_Seven.Location = New System.Drawing.Point(422, 158)
        Me.ButtonLookCart_Seven.Name = "ButtonLookCart_Seven"
        Me.ButtonLookCart_Seven.Padding = New System.Windows.Forms.Padding(1)
        Me.ButtonLookCart_Seven.Size = New System.Drawing.Size(24, 24)
        Me.ButtonLookCart_Seven.TabIndex = 6
        Me.ToolTipOption.SetToolTip(Me.ButtonLookCart_Seven, "念のため、オムニ７のカートを確認します。")
        Me.ButtonLookCart_Seven.UseVisualStyleBackColor = True
        'LabelTestPage_0
        Me.LabelTestPage_0.AutoSize = True
        Me.LabelTestPage_0.Location = New System.Drawing.Point(16, 134)
        Me.LabelTestPage_0.Margin = New System.Windows.Forms.Padding(3)
        Me.LabelTestPage_0.Name = "LabelTestPage_0"
        Me.LabelTestPage_0.Size = New System.Drawing.Size(65, 12)
        Me.LabelTestPage_0.TabIndex = 5
        Me.LabelTestPage_0.Text = "テスト用URL"
        Me.ToolTipOption.SetToolTip(Me.LabelTestPage_0, "オムニ７のログインテストを行う商品ページURLを指定して下さい。在庫のある商品でないといけません。また、酒類などはログインしてから" &
        "注文テストを行って下さい。")
        'TextTestPage_Seven
        Me.TextTestPage_Seven.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextTestPage_Seven.Location = New System.Drawing.Point(126, 130)
        Me.TextTestPage_Seven.Name = "TextTestPage_Seven"
        Me.TextTestPage_Seven.Size = New System.Drawing.Size(290, 19)
        Me.TextTestPage_Seven.TabIndex = 3
        'ButtonBrowseTestPage_Seven
        Me.ButtonBrowseTestPage_Seven.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonBrowseTestPage_Seven.AutoSize = True
        Me.ButtonBrowseTestPage_Seven.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonBrowseTestPage_Seven.Image = CType(resources.GetObject("ButtonBrowseTestPage_Seven.Image"), System.Drawing.Image)
        Me.ButtonBrowseTestPage_Seven.Location = New System.Drawing.Point(422, 130)
        Me.ButtonBrowseTestPage_Seven.Name = "ButtonBrowseTestPage_Seven"
        Me.ButtonBrowseTestPage_Seven.Padding = New System.Windows.Forms.Padding(1)
        Me.ButtonBrowseTestPage_Seven.Size = New System.Drawing.Size(24, 24)
        Me.ButtonBrowseTestPage_Seven.TabIndex = 4
        Me.ToolTipOption.SetToolTip(Me.ButtonBrowseTestPage_Seven, "オムニ７のトップページを表示します。ここからログインテスト用の商品ページを探すとよいでしょう。シフトキーを押しながらクリックすると現" &
        "在のテストページを表示します。")
        Me.ButtonBrowseTestPage_Seven.UseVisualStyleBackColor = True
        'HorizonTest_0
        Me.HorizonTest_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.HorizonTest_0.Location = New System.Drawing.Point(21, 122)
        Me.HorizonTest_0.Margin = New System.Windows.Forms.Padding(3)
        Me.HorizonTest_0.Name = "HorizonTest_0"
        Me.HorizonTest_0.Size = New System.Drawing.Size(425, 2)
        Me.HorizonTest_0.TabIndex = 4
        'TextSevenPW
        Me.TextSevenPW.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextSevenPW.Location = New System.Drawing.Point(126, 70)
        Me.TextSevenPW.Margin = New System.Windows.Forms.Padding(1)
        Me.TextSevenPW.Name = "TextSevenPW"
        Me.TextSevenPW.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextSevenPW.Size = New System.Drawing.Size(320, 19)
        Me.TextSevenPW.TabIndex = 1
        'TextSevenUserID
        Me.TextSevenUserID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextSevenUserID.Location = New System.Drawing.Point(126, 45)
        Me.TextSevenUserID.Margin = New System.Windows.Forms.Padding(1)
        Me.TextSevenUserID.Name = "TextSevenUserID"
        Me.TextSevenUserID.Size = New System.Drawing.Size(320, 19)
        Me.TextSevenUserID.TabIndex = 0
        'LabelSevenPW
        Me.LabelSevenPW.AutoSize = True
        Me.LabelSevenPW.ForeColor = System.Drawing.Color.Red
        Me.LabelSevenPW.Location = New System.Drawing.Point(16, 73)
        Me.LabelSevenPW.Name = "LabelSevenPW"
        Me.LabelSevenPW.Size = New System.Drawing.Size(52, 12)
        Me.LabelSevenPW.TabIndex = 2
        Me.LabelSevenPW.Text = "パスワード"
        Me.ToolTipOption.SetToolTip(Me.LabelSevenPW, "オムニ７へログインするためのパスワードを設定します。")
        'LabelSevenUserID
        Me.LabelSevenUserID.AutoSize = True
        Me.LabelSevenUserID.ForeColor = System.Drawing.Color.Red
        Me.LabelSevenUserID.Location = New System.Drawing.Point(16, 48)
        Me.LabelSevenUserID.Name = "LabelSevenUserID"
        Me.LabelSevenUserID.Size = New System.Drawing.Size(56, 12)
        Me.LabelSevenUserID.TabIndex = 0
        Me.LabelSevenUserID.Text = "ユーザーID"
        Me.ToolTipOption.SetToolTip(Me.LabelSevenUserID, "オムニ７へログインするためのユーザーIDを設定します。")
        'tpRAKUTEN
        Me.tpRAKUTEN.BackgroundImage = CType(resources.GetObject("tpRAKUTEN.BackgroundImage"), System.Drawing.Image)
        Me.tpRAKUTEN.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.tpRAKUTEN.Controls.Add(Me.ButtonAccess_RakutenBic)
        Me.tpRAKUTEN.Controls.Add(Me.ButtonAccess_Rakuten)
        Me.tpRAKUTEN.Controls.Add(Me.ButtonAccess_RakutenBooks)
        Me.tpRAKUTEN.Controls.Add(Me.CheckRakutenCartEmpty)
        Me.tpRAKUTEN.Controls.Add(Me.PictureOrderTest_RakutenBic)
        Me.tpRAKUTEN.Controls.Add(Me.Label1)
        Me.tpRAKUTEN.Controls.Add(Me.PictureBox2)
        Me.tpRAKUTEN.Controls.Add(Me.ButtonOrderTest_RakutenBic)
        Me.tpRAKUTEN.Controls.Add(Me.ButtonCheckLogin_RakutenBic)
        Me.tpRAKUTEN.Controls.Add(Me.ButtonLookCart_RakutenBic)
        Me.tpRAKUTEN.Controls.Add(Me.Label8)
        Me.tpRAKUTEN.Controls.Add(Me.TextTestPage_RakutenBic)
        Me.tpRAKUTEN.Controls.Add(Me.ButtonBrowseTestPage_RakutenBic)
        Me.tpRAKUTEN.Controls.Add(Me.Label11)
        Me.tpRAKUTEN.Controls.Add(Me.Label2)
        Me.tpRAKUTEN.Controls.Add(Me.ComboMethod_Rakuten)
        Me.tpRAKUTEN.Controls.Add(Me.CheckRakutenExt)
        Me.tpRAKUTEN.Controls.Add(Me.PictureOrderTest_Rakuten)
        Me.tpRAKUTEN.Controls.Add(Me.Label48)
        Me.tpRAKUTEN.Controls.Add(Me.Label47)
        Me.tpRAKUTEN.Controls.Add(Me.Label46)
        Me.tpRAKUTEN.Controls.Add(Me.UpDownTimeOut_Rakuten)
        Me.tpRAKUTEN.Controls.Add(Me.Label44)
        Me.tpRAKUTEN.Controls.Add(Me.PictureBox9)
        Me.tpRAKUTEN.Controls.Add(Me.ButtonOrderTest_Rakuten)
        Me.tpRAKUTEN.Controls.Add(Me.ButtonCheckLogin_Rakuten)
        Me.tpRAKUTEN.Controls.Add(Me.ButtonLookCart_Rakuten)
        Me.tpRAKUTEN.Controls.Add(Me.Label45)
        Me.tpRAKUTEN.Controls.Add(Me.TextTestPage_Rakuten)
        Me.tpRAKUTEN.Controls.Add(Me.ButtonBrowseTestPage_Rakuten)
        Me.tpRAKUTEN.Controls.Add(Me.PictureOrderTest_RakutenBooks)
        Me.tpRAKUTEN.Controls.Add(Me.Label43)
        Me.tpRAKUTEN.Controls.Add(Me.PictureBox6)
        Me.tpRAKUTEN.Controls.Add(Me.Label42)
        Me.tpRAKUTEN.Controls.Add(Me.ButtonOrderTest_RakutenBooks)
        Me.tpRAKUTEN.Controls.Add(Me.ButtonCheckLogin_RakutenBooks)
        Me.tpRAKUTEN.Controls.Add(Me.ButtonLookCart_RakutenBooks)
        Me.tpRAKUTEN.Controls.Add(Me.Label41)
        Me.tpRAKUTEN.Controls.Add(Me.TextTestPage_RakutenBooks)
        Me.tpRAKUTEN.Controls.Add(Me.ButtonBrowseTestPage_RakutenBooks)
        Me.tpRAKUTEN.Controls.Add(Me.Label40)
        Me.tpRAKUTEN.Controls.Add(Me.Label39)
        Me.tpRAKUTEN.Controls.Add(Me.TextRakutenFreeText)
        Me.tpRAKUTEN.Controls.Add(Me.LabelRakutenPayment_3)
        Me.tpRAKUTEN.Controls.Add(Me.ComboRakutenPayment_3)
        Me.tpRAKUTEN.Controls.Add(Me.LabelRakutenPayment_2)
        Me.tpRAKUTEN.Controls.Add(Me.ComboRakutenPayment_2)
        Me.tpRAKUTEN.Controls.Add(Me.LabelRakutenPayment_1)
        Me.tpRAKUTEN.Controls.Add(Me.ComboRakutenPayment_1)
        Me.tpRAKUTEN.Controls.Add(Me.LabelRakutenPayment_0)
        Me.tpRAKUTEN.Controls.Add(Me.ComboRakutenPayment_0)
        Me.tpRAKUTEN.Controls.Add(Me.TextRakutenPW)
        Me.tpRAKUTEN.Controls.Add(Me.Label34)
        Me.tpRAKUTEN.Controls.Add(Me.TextRakutenUserID)
        Me.tpRAKUTEN.Controls.Add(Me.Label33)
        Me.tpRAKUTEN.Cursor = System.Windows.Forms.Cursors.Default
        Me.tpRAKUTEN.ImageIndex = 0
        Me.tpRAKUTEN.Location = New System.Drawing.Point(4, 25)
        Me.tpRAKUTEN.Name = "tpRAKUTEN"
        Me.tpRAKUTEN.Padding = New System.Windows.Forms.Padding(3)
        Me.tpRAKUTEN.Size = New System.Drawing.Size(452, 521)
        Me.tpRAKUTEN.TabIndex = 7
        Me.tpRAKUTEN.ToolTipText = "楽天ブックス・楽天市場・楽天ビックで自動注文する際の設定を行います。"
        Me.tpRAKUTEN.UseVisualStyleBackColor = True
        'ButtonAccess_RakutenBic
        Me.ButtonAccess_RakutenBic.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAccess_RakutenBic.Image = CType(resources.GetObject("ButtonAccess_RakutenBic.Image"), System.Drawing.Image)
        Me.ButtonAccess_RakutenBic.Location = New System.Drawing.Point(126, 419)
        Me.ButtonAccess_RakutenBic.Name = "ButtonAccess_RakutenBic"
        Me.ButtonAccess_RakutenBic.Size = New System.Drawing.Size(33, 30)
        Me.ButtonAccess_RakutenBic.TabIndex = 62
        Me.ToolTipOption.SetToolTip(Me.ButtonAccess_RakutenBic, "楽天ビックでのセルフアクセス制限を設定します。")
        Me.ButtonAccess_RakutenBic.UseVisualStyleBackColor = True
        'ButtonAccess_Rakuten
        Me.ButtonAccess_Rakuten.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAccess_Rakuten.Image = CType(resources.GetObject("ButtonAccess_Rakuten.Image"), System.Drawing.Image)
        Me.ButtonAccess_Rakuten.Location = New System.Drawing.Point(126, 356)
        Me.ButtonAccess_Rakuten.Name = "ButtonAccess_Rakuten"
        Me.ButtonAccess_Rakuten.Size = New System.Drawing.Size(33, 30)
        Me.ButtonAccess_Rakuten.TabIndex = 61
        Me.ToolTipOption.SetToolTip(Me.ButtonAccess_Rakuten, "楽天市場でのセルフアクセス制限を設定します。")
        Me.ButtonAccess_Rakuten.UseVisualStyleBackColor = True
        'ButtonAccess_RakutenBooks
        Me.ButtonAccess_RakutenBooks.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAccess_RakutenBooks.Image = CType(resources.GetObject("ButtonAccess_RakutenBooks.Image"), System.Drawing.Image)
        Me.ButtonAccess_RakutenBooks.Location = New System.Drawing.Point(126, 295)
        Me.ButtonAccess_RakutenBooks.Name = "ButtonAccess_RakutenBooks"
        Me.ButtonAccess_RakutenBooks.Size = New System.Drawing.Size(33, 30)
        Me.ButtonAccess_RakutenBooks.TabIndex = 60
        Me.ToolTipOption.SetToolTip(Me.ButtonAccess_RakutenBooks, "楽天ブックスでのセルフアクセス制限を設定します。")
        Me.ButtonAccess_RakutenBooks.UseVisualStyleBackColor = True
        'CheckRakutenCartEmpty
        Me.CheckRakutenCartEmpty.AutoSize = True
        Me.CheckRakutenCartEmpty.Location = New System.Drawing.Point(126, 246)
        Me.CheckRakutenCartEmpty.Name = "CheckRakutenCartEmpty"
        Me.CheckRakutenCartEmpty.Size = New System.Drawing.Size(169, 16)
        Me.CheckRakutenCartEmpty.TabIndex = 8
        Me.CheckRakutenCartEmpty.Text = "注文失敗時にカートを空にする"
        Me.ToolTipOption.SetToolTip(Me.CheckRakutenCartEmpty, "チェックすると、楽天の全自動注文で、失敗時にカートを空にする処理を行います。")
        Me.CheckRakutenCartEmpty.UseVisualStyleBackColor = True
        'PictureOrderTest_RakutenBic
        Me.PictureOrderTest_RakutenBic.Cursor = System.Windows.Forms.Cursors.Help
        Me.PictureOrderTest_RakutenBic.Image = CType(resources.GetObject("PictureOrderTest_RakutenBic.Image"), System.Drawing.Image)
        Me.PictureOrderTest_RakutenBic.Location = New System.Drawing.Point(202, 425)
        Me.PictureOrderTest_RakutenBic.Name = "PictureOrderTest_RakutenBic"
        Me.PictureOrderTest_RakutenBic.Size = New System.Drawing.Size(16, 16)
        Me.PictureOrderTest_RakutenBic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureOrderTest_RakutenBic.TabIndex = 59
        Me.PictureOrderTest_RakutenBic.TabStop = False
        Me.ToolTipOption.SetToolTip(Me.PictureOrderTest_RakutenBic, "楽天ビックの注文テストについて詳しい解説を表示します。")
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(58, 419)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 12)
        Me.Label1.TabIndex = 54
        Me.Label1.Text = "Bic用"
        Me.ToolTipOption.SetToolTip(Me.Label1, "こちらは、楽天ビック用です。楽天ブックスの商品URLでは注文テストに失敗します。")
        'PictureBox2
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(18, 419)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(32, 18)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 58
        Me.PictureBox2.TabStop = False
        'ButtonOrderTest_RakutenBic
        Me.ButtonOrderTest_RakutenBic.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOrderTest_RakutenBic.Location = New System.Drawing.Point(224, 425)
        Me.ButtonOrderTest_RakutenBic.Name = "ButtonOrderTest_RakutenBic"
        Me.ButtonOrderTest_RakutenBic.Size = New System.Drawing.Size(162, 24)
        Me.ButtonOrderTest_RakutenBic.TabIndex = 21
        Me.ButtonOrderTest_RakutenBic.Text = "注文テスト"
        Me.ToolTipOption.SetToolTip(Me.ButtonOrderTest_RakutenBic, "現在の設定で、楽天ビックで全自動注文が成功するかを、注文確定の直前までを実際に実施して確かめ" &
        "ます。在庫のある商品のURLを用意してテストを行って下さい。また、テスト終了後は買い物かごを空にするのを忘れないで下さい。")
        Me.ButtonOrderTest_RakutenBic.UseVisualStyleBackColor = True
        'ButtonCheckLogin_RakutenBic
        Me.ButtonCheckLogin_RakutenBic.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCheckLogin_RakutenBic.AutoSize = True
        Me.ButtonCheckLogin_RakutenBic.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonCheckLogin_RakutenBic.Image = CType(resources.GetObject("ButtonCheckLogin_RakutenBic.Image"), System.Drawing.Image)
        Me.ButtonCheckLogin_RakutenBic.Location = New System.Drawing.Point(392, 425)
        Me.ButtonCheckLogin_RakutenBic.Name = "ButtonCheckLogin_RakutenBic"
        Me.ButtonCheckLogin_RakutenBic.Padding = New System.Windows.Forms.Padding(1)
        Me.ButtonCheckLogin_RakutenBic.Size = New System.Drawing.Size(24, 24)
        Me.ButtonCheckLogin_RakutenBic.TabIndex = 22
        Me.ToolTipOption.SetToolTip(Me.ButtonCheckLogin_RakutenBic, "楽天ビックのログインを確認する為に、楽天ブックスMyページを表示します。もし、ログイン状態でなけれ" &
        "ばログイン画面が表示されるので、ログインして下さい。")
        Me.ButtonCheckLogin_RakutenBic.UseVisualStyleBackColor = True
        'ButtonLookCart_RakutenBic
        Me.ButtonLookCart_RakutenBic.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonLookCart_RakutenBic.AutoSize = True
        Me.ButtonLookCart_RakutenBic.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonLookCart_RakutenBic.Image = CType(resources.GetObject("ButtonLookCart_RakutenBic.Image"), System.Drawing.Image)
        Me.ButtonLookCart_RakutenBic.Location = New System.Drawing.Point(422, 425)
        Me.ButtonLookCart_RakutenBic.Name = "ButtonLookCart_RakutenBic"
        Me.ButtonLookCart_RakutenBic.Padding = New System.Windows.Forms.Padding(1)
        Me.ButtonLookCart_RakutenBic.Size = New System.Drawing.Size(24, 24)
        Me.ButtonLookCart_RakutenBic.TabIndex = 23
        Me.ToolTipOption.SetToolTip(Me.ButtonLookCart_RakutenBic, "念のため、楽天ビックの買い物かごを確認します。")
        Me.ButtonLookCart_RakutenBic.UseVisualStyleBackColor = True
        'Label8
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(16, 401)
        Me.Label8.Margin = New System.Windows.Forms.Padding(3)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(65, 12)
        Me.Label8.TabIndex = 51
        Me.Label8.Text = "テスト用URL"
        Me.ToolTipOption.SetToolTip(Me.Label8, "楽天ビックの注文テストを行う商品ページURLを指定して下さい。在庫のある商品でないといけません。")
        'TextTestPage_RakutenBic
        Me.TextTestPage_RakutenBic.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextTestPage_RakutenBic.Location = New System.Drawing.Point(126, 398)
        Me.TextTestPage_RakutenBic.Name = "TextTestPage_RakutenBic"
        Me.TextTestPage_RakutenBic.Size = New System.Drawing.Size(290, 19)
        Me.TextTestPage_RakutenBic.TabIndex = 19
        'ButtonBrowseTestPage_RakutenBic
        Me.ButtonBrowseTestPage_RakutenBic.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonBrowseTestPage_RakutenBic.AutoSize = True
        Me.ButtonBrowseTestPage_RakutenBic.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonBrowseTestPage_RakutenBic.Image = CType(resources.GetObject("ButtonBrowseTestPage_RakutenBic.Image"), System.Drawing.Image)
        Me.ButtonBrowseTestPage_RakutenBic.Location = New System.Drawing.Point(422, 395)
        Me.ButtonBrowseTestPage_RakutenBic.Name = "ButtonBrowseTestPage_RakutenBic"
        Me.ButtonBrowseTestPage_RakutenBic.Padding = New System.Windows.Forms.Padding(1)
        Me.ButtonBrowseTestPage_RakutenBic.Size = New System.Drawing.Size(24, 24)
        Me.ButtonBrowseTestPage_RakutenBic.TabIndex = 20
        Me.ToolTipOption.SetToolTip(Me.ButtonBrowseTestPage_RakutenBic, "楽天ビックのトップページを表示します。ここからログインテスト用の商品ページを探すとよいでしょう。シ" &
        "フトキーを押しながらクリックすると現在のテストページを表示します。")
        Me.ButtonBrowseTestPage_RakutenBic.UseVisualStyleBackColor = True
        'Label11
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label11.Location = New System.Drawing.Point(21, 390)
        Me.Label11.Margin = New System.Windows.Forms.Padding(3)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(425, 2)
        Me.Label11.TabIndex = 50
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 490)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(84, 12)
        Me.Label2.TabIndex = 49
        Me.Label2.Text = "在庫チェック方法"
        Me.ToolTipOption.SetToolTip(Me.Label2, "楽天市場・楽天ブックスの在庫チェック方式を設定します(通常変更する必要はありません)。")
        'ComboMethod_Rakuten
        Me.ComboMethod_Rakuten.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboMethod_Rakuten.FormattingEnabled = True
        Me.ComboMethod_Rakuten.Items.AddRange(New Object() {"XG(標準)", "SG", "DLL(2.xx互換)", "Internal"})
        Me.ComboMethod_Rakuten.Location = New System.Drawing.Point(126, 487)
        Me.ComboMethod_Rakuten.Name = "ComboMethod_Rakuten"
        Me.ComboMethod_Rakuten.Size = New System.Drawing.Size(320, 20)
        Me.ComboMethod_Rakuten.TabIndex = 25
        'CheckRakutenExt
        Me.CheckRakutenExt.AutoSize = True
        Me.CheckRakutenExt.Location = New System.Drawing.Point(126, 224)
        Me.CheckRakutenExt.Name = "CheckRakutenExt"
        Me.CheckRakutenExt.Size = New System.Drawing.Size(248, 16)
        Me.CheckRakutenExt.TabIndex = 7
        Me.CheckRakutenExt.Text = """注文確定""ボタンを押した時点で成功と見なす"
        Me.ToolTipOption.SetToolTip(Me.CheckRakutenExt, "楽天市場の全自動注文で、「注文を確定」ボタンを押した時点でその後の成否に係わらず成功扱いにす" &
        "る。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "※通常チェックする必要はありません。どうしても成功判定に失敗する場合のみチェックして下さい。")
        Me.CheckRakutenExt.UseVisualStyleBackColor = True
        'PictureOrderTest_Rakuten
        Me.PictureOrderTest_Rakuten.Cursor = System.Windows.Forms.Cursors.Help
        Me.PictureOrderTest_Rakuten.Image = CType(resources.GetObject("PictureOrderTest_Rakuten.Image"), System.Drawing.Image)
        Me.PictureOrderTest_Rakuten.Location = New System.Drawing.Point(202, 362)
        Me.PictureOrderTest_Rakuten.Name = "PictureOrderTest_Rakuten"
        Me.PictureOrderTest_Rakuten.Size = New System.Drawing.Size(16, 16)
        Me.PictureOrderTest_Rakuten.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureOrderTest_Rakuten.TabIndex = 46
        Me.PictureOrderTest_Rakuten.TabStop = False
        Me.ToolTipOption.SetToolTip(Me.PictureOrderTest_Rakuten, "楽天市場の注文テストについて詳しい解説を表示します。")
        'Label48
        Me.Label48.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(429, 462)
        Me.Label48.Margin = New System.Windows.Forms.Padding(3)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(17, 12)
        Me.Label48.TabIndex = 35
        Me.Label48.Text = "秒"
        'Label47
        Me.Label47.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label47.Location = New System.Drawing.Point(21, 452)
        Me.Label47.Margin = New System.Windows.Forms.Padding(3)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(425, 2)
        Me.Label47.TabIndex = 32
        'Label46
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(16, 462)
        Me.Label46.Margin = New System.Windows.Forms.Padding(3)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(82, 12)
        Me.Label46.TabIndex = 33
        Me.Label46.Text = "タイムアウト時間"
        Me.ToolTipOption.SetToolTip(Me.Label46, "楽天ブックス・市場の自動注文処理のタイムアウト時間(秒)を設定します。通常、変更する必要はありません。インターネットアクセスが重い場合など、注文エラーが頻発する場合などに増や" &
        "すと改善する場合があります。")
        'UpDownTimeOut_Rakuten
        Me.UpDownTimeOut_Rakuten.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UpDownTimeOut_Rakuten.Location = New System.Drawing.Point(126, 460)
        Me.UpDownTimeOut_Rakuten.Margin = New System.Windows.Forms.Padding(3, 3, 3, 5)
        Me.UpDownTimeOut_Rakuten.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.UpDownTimeOut_Rakuten.Minimum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.UpDownTimeOut_Rakuten.Name = "UpDownTimeOut_Rakuten"
        Me.UpDownTimeOut_Rakuten.Size = New System.Drawing.Size(297, 19)
        Me.UpDownTimeOut_Rakuten.TabIndex = 24
        Me.UpDownTimeOut_Rakuten.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.UpDownTimeOut_Rakuten.Value = New Decimal(New Integer() {15, 0, 0, 0})
        'Label44
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(58, 356)
        Me.Label44.Margin = New System.Windows.Forms.Padding(3)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(41, 12)
        Me.Label44.TabIndex = 28
        Me.Label44.Text = "市場用"
        Me.ToolTipOption.SetToolTip(Me.Label44, "こちらは、楽天市場用です。楽天ブックスの商品URLでは注文テストに失敗します。")
        'PictureBox9
        Me.PictureBox9.Image = CType(resources.GetObject("PictureBox9.Image"), System.Drawing.Image)
        Me.PictureBox9.Location = New System.Drawing.Point(18, 356)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(32, 18)
        Me.PictureBox9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox9.TabIndex = 37
        Me.PictureBox9.TabStop = False
        'ButtonOrderTest_Rakuten
        Me.ButtonOrderTest_Rakuten.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOrderTest_Rakuten.Location = New System.Drawing.Point(224, 362)
        Me.ButtonOrderTest_Rakuten.Name = "ButtonOrderTest_Rakuten"
        Me.ButtonOrderTest_Rakuten.Size = New System.Drawing.Size(162, 24)
        Me.ButtonOrderTest_Rakuten.TabIndex = 16
        Me.ButtonOrderTest_Rakuten.Text = "注文テスト"
        Me.ToolTipOption.SetToolTip(Me.ButtonOrderTest_Rakuten, "現在の設定で、楽天市場で全自動注文が成功するかを、注文確定の直前までを実際に実施して確かめます。" &
        "在庫のある商品のURLを用意してテストを行って下さい。また、テスト終了後は買い物かごを空にするのを忘れないで下さい。")
        Me.ButtonOrderTest_Rakuten.UseVisualStyleBackColor = True
        'ButtonCheckLogin_Rakuten
        Me.ButtonCheckLogin_Rakuten.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCheckLogin_Rakuten.AutoSize = True
        Me.ButtonCheckLogin_Rakuten.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonCheckLogin_Rakuten.Image = CType(resources.GetObject("ButtonCheckLogin_Rakuten.Image"), System.Drawing.Image)
        Me.ButtonCheckLogin_Rakuten.Location = New System.Drawing.Point(392, 362)
        Me.ButtonCheckLogin_Rakuten.Name = "ButtonCheckLogin_Rakuten"
        Me.ButtonCheckLogin_Rakuten.Padding = New System.Windows.Forms.Padding(1)
        Me.ButtonCheckLogin_Rakuten.Size = New System.Drawing.Size(24, 24)
        Me.ButtonCheckLogin_Rakuten.TabIndex = 17
        Me.ToolTipOption.SetToolTip(Me.ButtonCheckLogin_Rakuten, "楽天市場のログインを確認する為に、楽天ブックスMyページを表示します。もし、ログイン状態でなければ" &
        "ログイン画面が表示されるので、ログインして下さい。")
        Me.ButtonCheckLogin_Rakuten.UseVisualStyleBackColor = True
        'ButtonLookCart_Rakuten
        Me.ButtonLookCart_Rakuten.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonLookCart_Rakuten.AutoSize = True
        Me.ButtonLookCart_Rakuten.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonLookCart_Rakuten.Image = CType(resources.GetObject("ButtonLookCart_Rakuten.Image"), System.Drawing.Image)
        Me.ButtonLookCart_Rakuten.Location = New System.Drawing.Point(422, 362)
        Me.ButtonLookCart_Rakuten.Name = "ButtonLookCart_Rakuten"
        Me.ButtonLookCart_Rakuten.Padding = New System.Windows.Forms.Padding(1)
        Me.ButtonLookCart_Rakuten.Size = New System.Drawing.Size(24, 24)
        Me.ButtonLookCart_Rakuten.TabIndex = 18
        Me.ToolTipOption.SetToolTip(Me.ButtonLookCart_Rakuten, "念のため、楽天市場の買い物かごを確認します。")
        Me.ButtonLookCart_Rakuten.UseVisualStyleBackColor = True
        'Label45
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(16, 338)
        Me.Label45.Margin = New System.Windows.Forms.Padding(3)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(65, 12)
        Me.Label45.TabIndex = 25
        Me.Label45.Text = "テスト用URL"
        Me.ToolTipOption.SetToolTip(Me.Label45, "楽天市場スの注文テストを行う商品ページURLを指定して下さい。在庫のある商品でないといけません。")
        'TextTestPage_Rakuten
        Me.TextTestPage_Rakuten.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextTestPage_Rakuten.Location = New System.Drawing.Point(126, 335)
        Me.TextTestPage_Rakuten.Name = "TextTestPage_Rakuten"
        Me.TextTestPage_Rakuten.Size = New System.Drawing.Size(290, 19)
        Me.TextTestPage_Rakuten.TabIndex = 14
        'ButtonBrowseTestPage_Rakuten
        Me.ButtonBrowseTestPage_Rakuten.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonBrowseTestPage_Rakuten.AutoSize = True
        Me.ButtonBrowseTestPage_Rakuten.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonBrowseTestPage_Rakuten.Image = CType(resources.GetObject("ButtonBrowseTestPage_Rakuten.Image"), System.Drawing.Image)
        Me.ButtonBrowseTestPage_Rakuten.Location = New System.Drawing.Point(422, 332)
        Me.ButtonBrowseTestPage_Rakuten.Name = "ButtonBrowseTestPage_Rakuten"
        Me.ButtonBrowseTestPage_Rakuten.Padding = New System.Windows.Forms.Padding(1)
        Me.ButtonBrowseTestPage_Rakuten.Size = New System.Drawing.Size(24, 24)
        Me.ButtonBrowseTestPage_Rakuten.TabIndex = 15
        Me.ToolTipOption.SetToolTip(Me.ButtonBrowseTestPage_Rakuten, "楽天市場のトップページを表示します。ここからログインテスト用の商品ページを探すとよいでしょう。シフトキーを押しながらクリックすると現在のテストページを表示します。")
        Me.ButtonBrowseTestPage_Rakuten.UseVisualStyleBackColor = True
        'PictureOrderTest_RakutenBooks
        Me.PictureOrderTest_RakutenBooks.Cursor = System.Windows.Forms.Cursors.Help
        Me.PictureOrderTest_RakutenBooks.Image = CType(resources.GetObject("PictureOrderTest_RakutenBooks.Image"), System.Drawing.Image)
        Me.PictureOrderTest_RakutenBooks.Location = New System.Drawing.Point(202, 301)
        Me.PictureOrderTest_RakutenBooks.Name = "PictureOrderTest_RakutenBooks"
        Me.PictureOrderTest_RakutenBooks.Size = New System.Drawing.Size(16, 16)
        Me.PictureOrderTest_RakutenBooks.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureOrderTest_RakutenBooks.TabIndex = 30
        Me.PictureOrderTest_RakutenBooks.TabStop = False
        Me.ToolTipOption.SetToolTip(Me.PictureOrderTest_RakutenBooks, "楽天ブックスの注文テストについて詳しい解説を表示します。")
        'Label43
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(58, 295)
        Me.Label43.Margin = New System.Windows.Forms.Padding(3)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(50, 12)
        Me.Label43.TabIndex = 20
        Me.Label43.Text = "ブックス用"
        Me.ToolTipOption.SetToolTip(Me.Label43, "こちらは、楽天ブックス用です。楽天市場の商品URLでは注文テストに失敗します。")
        'PictureBox6
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(18, 295)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(32, 18)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox6.TabIndex = 28
        Me.PictureBox6.TabStop = False
        'Label42
        Me.Label42.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label42.Location = New System.Drawing.Point(21, 327)
        Me.Label42.Margin = New System.Windows.Forms.Padding(3)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(425, 2)
        Me.Label42.TabIndex = 24
        'ButtonOrderTest_RakutenBooks
        Me.ButtonOrderTest_RakutenBooks.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOrderTest_RakutenBooks.Location = New System.Drawing.Point(224, 301)
        Me.ButtonOrderTest_RakutenBooks.Name = "ButtonOrderTest_RakutenBooks"
        Me.ButtonOrderTest_RakutenBooks.Size = New System.Drawing.Size(162, 24)
        Me.ButtonOrderTest_RakutenBooks.TabIndex = 11
        Me.ButtonOrderTest_RakutenBooks.Text = "注文テスト"
        Me.ToolTipOption.SetToolTip(Me.ButtonOrderTest_RakutenBooks, "現在の設定で、楽天ブックスで全自動注文が成功するかを、注文確定の直前までを実際に実施して確かめます。在庫のある商品のURLを用意してテストを行って下さい。また、テスト終了後は買い物かごを空にするのを忘れないで下さい。")
        Me.ButtonOrderTest_RakutenBooks.UseVisualStyleBackColor = True
        'ButtonCheckLogin_RakutenBooks
        Me.ButtonCheckLogin_RakutenBooks.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCheckLogin_RakutenBooks.AutoSize = True
        Me.ButtonCheckLogin_RakutenBooks.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonCheckLogin_RakutenBooks.Image = CType(resources.GetObject("ButtonCheckLogin_RakutenBooks.Image"), System.Drawing.Image)
        Me.ButtonCheckLogin_RakutenBooks.Location = New System.Drawing.Point(392, 301)
        Me.ButtonCheckLogin_RakutenBooks.Name = "ButtonCheckLogin_RakutenBooks"
        Me.ButtonCheckLogin_RakutenBooks.Padding = New System.Windows.Forms.Padding(1)
        Me.ButtonCheckLogin_RakutenBooks.Size = New System.Drawing.Size(24, 24)
        Me.ButtonCheckLogin_RakutenBooks.TabIndex = 12
        Me.ToolTipOption.SetToolTip(Me.ButtonCheckLogin_RakutenBooks, "楽天ブックスのログインを確認する為に、楽天ブックスMyページを表示します。もし、ログイン状態でなけれ" &
        "ばログイン画面が表示されるので、ログインして下さい。")
        Me.ButtonCheckLogin_RakutenBooks.UseVisualStyleBackColor = True
        'ButtonLookCart_RakutenBooks
        Me.ButtonLookCart_RakutenBooks.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonLookCart_RakutenBooks.AutoSize = True
        Me.ButtonLookCart_RakutenBooks.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonLookCart_RakutenBooks.Image = CType(resources.GetObject("ButtonLookCart_RakutenBooks.Image"), System.Drawing.Image)
        Me.ButtonLookCart_RakutenBooks.Location = New System.Drawing.Point(422, 301)
        Me.ButtonLookCart_RakutenBooks.Name = "ButtonLookCart_RakutenBooks"
        Me.ButtonLookCart_RakutenBooks.Padding = New System.Windows.Forms.Padding(1)
        Me.ButtonLookCart_RakutenBooks.Size = New System.Drawing.Size(24, 24)
        Me.ButtonLookCart_RakutenBooks.TabIndex = 13
        Me.ToolTipOption.SetToolTip(Me.ButtonLookCart_RakutenBooks, "念のため、楽天ブックスの買い物かごを確認します。")
        Me.ButtonLookCart_RakutenBooks.UseVisualStyleBackColor = True
    End Sub

End Class
