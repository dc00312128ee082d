Partial Class FormOption
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormOption))
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(16, 277)
        Me.Label41.Margin = New System.Windows.Forms.Padding(3)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(65, 12)
        Me.Label41.TabIndex = 17
        Me.Label41.Text = "テスト用URL"
        Me.ToolTipOption.SetToolTip(Me.Label41, "楽天ブックスの注文テストを行う商品ページURLを指定して下さい。在庫のある商品でないといけませ" &
        "ん。")
        '
        'TextTestPage_RakutenBooks
        '
        Me.TextTestPage_RakutenBooks.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextTestPage_RakutenBooks.Location = New System.Drawing.Point(126, 273)
        Me.TextTestPage_RakutenBooks.Name = "TextTestPage_RakutenBooks"
        Me.TextTestPage_RakutenBooks.Size = New System.Drawing.Size(290, 19)
        Me.TextTestPage_RakutenBooks.TabIndex = 9
        '
        'ButtonBrowseTestPage_RakutenBooks
        '
        Me.ButtonBrowseTestPage_RakutenBooks.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonBrowseTestPage_RakutenBooks.AutoSize = True
        Me.ButtonBrowseTestPage_RakutenBooks.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonBrowseTestPage_RakutenBooks.Image = CType(resources.GetObject("ButtonBrowseTestPage_RakutenBooks.Image"), System.Drawing.Image)
        Me.ButtonBrowseTestPage_RakutenBooks.Location = New System.Drawing.Point(422, 273)
        Me.ButtonBrowseTestPage_RakutenBooks.Name = "ButtonBrowseTestPage_RakutenBooks"
        Me.ButtonBrowseTestPage_RakutenBooks.Padding = New System.Windows.Forms.Padding(1)
        Me.ButtonBrowseTestPage_RakutenBooks.Size = New System.Drawing.Size(24, 24)
        Me.ButtonBrowseTestPage_RakutenBooks.TabIndex = 10
        Me.ToolTipOption.SetToolTip(Me.ButtonBrowseTestPage_RakutenBooks, "楽天ブックスのトップページを表示します。ここからログインテスト用の商品ページを探すとよいでしょう" &
        "。シフトキーを押しながらクリックすると現在のテストページを表示します。")
        Me.ButtonBrowseTestPage_RakutenBooks.UseVisualStyleBackColor = True
        '
        'Label40
        '
        Me.Label40.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label40.Location = New System.Drawing.Point(21, 265)
        Me.Label40.Margin = New System.Windows.Forms.Padding(3)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(425, 2)
        Me.Label40.TabIndex = 16
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(16, 202)
        Me.Label39.Margin = New System.Windows.Forms.Padding(3)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(41, 12)
        Me.Label39.TabIndex = 13
        Me.Label39.Text = "備考欄"
        Me.ToolTipOption.SetToolTip(Me.Label39, "楽天市場での備考欄に入力するテキストです。例えば、""領収書希望""など。")
        '
        'TextRakutenFreeText
        '
        Me.TextRakutenFreeText.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextRakutenFreeText.Location = New System.Drawing.Point(126, 199)
        Me.TextRakutenFreeText.Name = "TextRakutenFreeText"
        Me.TextRakutenFreeText.Size = New System.Drawing.Size(320, 19)
        Me.TextRakutenFreeText.TabIndex = 6
        '
        'LabelRakutenPayment_3
        '
        Me.LabelRakutenPayment_3.AutoSize = True
        Me.LabelRakutenPayment_3.Location = New System.Drawing.Point(16, 176)
        Me.LabelRakutenPayment_3.Margin = New System.Windows.Forms.Padding(3)
        Me.LabelRakutenPayment_3.Name = "LabelRakutenPayment_3"
        Me.LabelRakutenPayment_3.Size = New System.Drawing.Size(71, 12)
        Me.LabelRakutenPayment_3.TabIndex = 11
        Me.LabelRakutenPayment_3.Text = "支払い方法.4"
        Me.ToolTipOption.SetToolTip(Me.LabelRakutenPayment_3, "楽天ブックス・市場での支払い方法を選択します。上から順に最初に該当した支払い方法で注" &
        "文します。該当する支払い方法がない場合は失敗します。" &
        "但し、クイック購入が可能な場合はクイック購入します。")
        '
        'ComboRakutenPayment_3
        '
        Me.ComboRakutenPayment_3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboRakutenPayment_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboRakutenPayment_3.FormattingEnabled = True
        Me.ComboRakutenPayment_3.Items.AddRange(New Object() {"なし", "クレジットカード決済", "銀行振込", "代金引替", "楽天バンク"})
        Me.ComboRakutenPayment_3.Location = New System.Drawing.Point(126, 173)
        Me.ComboRakutenPayment_3.Name = "ComboRakutenPayment_3"
        Me.ComboRakutenPayment_3.Size = New System.Drawing.Size(320, 20)
        Me.ComboRakutenPayment_3.TabIndex = 5
        '
        'LabelRakutenPayment_2
        '
        Me.LabelRakutenPayment_2.AutoSize = True
        Me.LabelRakutenPayment_2.Location = New System.Drawing.Point(16, 150)
        Me.LabelRakutenPayment_2.Margin = New System.Windows.Forms.Padding(3)
        Me.LabelRakutenPayment_2.Name = "LabelRakutenPayment_2"
        Me.LabelRakutenPayment_2.Size = New System.Drawing.Size(71, 12)
        Me.LabelRakutenPayment_2.TabIndex = 9
        Me.LabelRakutenPayment_2.Text = "支払い方法.3"
        Me.ToolTipOption.SetToolTip(Me.LabelRakutenPayment_2, "楽天ブックス・市場での支払い方法を選択します。上から順に最初に該当した支払い方法で注" &
        "文します。該当する支払い方法がない場合は失敗します。" &
        "但し、クイック購入が可能な場合はクイック購入します。")
        '
        'ComboRakutenPayment_2
        '
        Me.ComboRakutenPayment_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboRakutenPayment_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboRakutenPayment_2.FormattingEnabled = True
        Me.ComboRakutenPayment_2.Items.AddRange(New Object() {"なし", "クレジットカード決済", "銀行振込", "代金引替", "楽天バンク"})
        Me.ComboRakutenPayment_2.Location = New System.Drawing.Point(126, 147)
        Me.ComboRakutenPayment_2.Name = "ComboRakutenPayment_2"
        Me.ComboRakutenPayment_2.Size = New System.Drawing.Size(320, 20)
        Me.ComboRakutenPayment_2.TabIndex = 4
        '
        'LabelRakutenPayment_1
        '
        Me.LabelRakutenPayment_1.AutoSize = True
        Me.LabelRakutenPayment_1.Location = New System.Drawing.Point(16, 124)
        Me.LabelRakutenPayment_1.Margin = New System.Windows.Forms.Padding(3)
        Me.LabelRakutenPayment_1.Name = "LabelRakutenPayment_1"
        Me.LabelRakutenPayment_1.Size = New System.Drawing.Size(71, 12)
        Me.LabelRakutenPayment_1.TabIndex = 7
        Me.LabelRakutenPayment_1.Text = "支払い方法.2"
        Me.ToolTipOption.SetToolTip(Me.LabelRakutenPayment_1, "楽天ブックス・市場での支払い方法を選択します。上から順に最初に該当した支払い方法で注" &
        "文します。該当する支払い方法がない場合は失敗します。" &
        "但し、クイック購入が可能な場合はクイック購入します。")
        '
        'ComboRakutenPayment_1
        '
        Me.ComboRakutenPayment_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboRakutenPayment_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboRakutenPayment_1.FormattingEnabled = True
        Me.ComboRakutenPayment_1.Items.AddRange(New Object() {"なし", "クレジットカード決済", "銀行振込", "代金引替", "楽天バンク"})
        Me.ComboRakutenPayment_1.Location = New System.Drawing.Point(126, 121)
        Me.ComboRakutenPayment_1.Name = "ComboRakutenPayment_1"
        Me.ComboRakutenPayment_1.Size = New System.Drawing.Size(320, 20)
        Me.ComboRakutenPayment_1.TabIndex = 3
        '
        'LabelRakutenPayment_0
        '
        Me.LabelRakutenPayment_0.AutoSize = True
        Me.LabelRakutenPayment_0.Location = New System.Drawing.Point(16, 98)
        Me.LabelRakutenPayment_0.Margin = New System.Windows.Forms.Padding(3)
        Me.LabelRakutenPayment_0.Name = "LabelRakutenPayment_0"
        Me.LabelRakutenPayment_0.Size = New System.Drawing.Size(71, 12)
        Me.LabelRakutenPayment_0.TabIndex = 5
        Me.LabelRakutenPayment_0.Text = "支払い方法.1"
        Me.ToolTipOption.SetToolTip(Me.LabelRakutenPayment_0, "楽天ブックス・市場での支払い方法を選択します。上から順に最初に該当した支払い方法で注" &
        "文します。該当する支払い方法がない場合は失敗します。" &
        "但し、クイック購入が可能な場合はクイック購入します。")
        '
        'ComboRakutenPayment_0
        '
        Me.ComboRakutenPayment_0.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboRakutenPayment_0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboRakutenPayment_0.FormattingEnabled = True
        Me.ComboRakutenPayment_0.Items.AddRange(New Object() {"デフォルト", "クレジットカード決済", "銀行振込", "代金引替", "楽天バンク"})
        Me.ComboRakutenPayment_0.Location = New System.Drawing.Point(126, 95)
        Me.ComboRakutenPayment_0.Name = "ComboRakutenPayment_0"
        Me.ComboRakutenPayment_0.Size = New System.Drawing.Size(320, 20)
        Me.ComboRakutenPayment_0.TabIndex = 2
        '
        'TextRakutenPW
        '
        Me.TextRakutenPW.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextRakutenPW.Location = New System.Drawing.Point(126, 70)
        Me.TextRakutenPW.Name = "TextRakutenPW"
        Me.TextRakutenPW.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextRakutenPW.Size = New System.Drawing.Size(320, 19)
        Me.TextRakutenPW.TabIndex = 1
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.ForeColor = System.Drawing.Color.Red
        Me.Label34.Location = New System.Drawing.Point(16, 73)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(52, 12)
        Me.Label34.TabIndex = 2
        Me.Label34.Text = "パスワード"
        Me.ToolTipOption.SetToolTip(Me.Label34, "楽天ブックス・市場へログインするためのパスワードを設定します。")
        '
        'TextRakutenUserID
        '
        Me.TextRakutenUserID.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextRakutenUserID.Location = New System.Drawing.Point(126, 45)
        Me.TextRakutenUserID.Name = "TextRakutenUserID"
        Me.TextRakutenUserID.Size = New System.Drawing.Size(320, 19)
        Me.TextRakutenUserID.TabIndex = 0
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.ForeColor = System.Drawing.Color.Red
        Me.Label33.Location = New System.Drawing.Point(16, 48)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(56, 12)
        Me.Label33.TabIndex = 0
        Me.Label33.Text = "ユーザーID"
        Me.ToolTipOption.SetToolTip(Me.Label33, "楽天ブックス・市場へログインするためのユーザIDを設定します。")
        '
        'tpAMAZON
        '
        Me.tpAMAZON.BackgroundImage = CType(resources.GetObject("tpAMAZON.BackgroundImage"), System.Drawing.Image)
        Me.tpAMAZON.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.tpAMAZON.Controls.Add(Me.CheckAmazonExt)
        Me.tpAMAZON.Controls.Add(Me.ButtonAccess_Amazon)
        Me.tpAMAZON.Controls.Add(Me.PictureOrderTest_Amazon)
        Me.tpAMAZON.Controls.Add(Me.ButtonOrderTest_Amazon)
        Me.tpAMAZON.Controls.Add(Me.Label14)
        Me.tpAMAZON.Controls.Add(Me.TextTestPage_Amazon)
        Me.tpAMAZON.Controls.Add(Me.ButtonBrowseTestPage_Amazon)
        Me.tpAMAZON.Controls.Add(Me.Label15)
        Me.tpAMAZON.Controls.Add(Me.Label7)
        Me.tpAMAZON.Controls.Add(Me.ComboMethod_Amazon)
        Me.tpAMAZON.Controls.Add(Me.label6)
        Me.tpAMAZON.Controls.Add(Me.ButtonLookCart_Amazon)
        Me.tpAMAZON.Controls.Add(Me.ButtonCheckLogin_Amazon)
        Me.tpAMAZON.Controls.Add(Me.label3)
        Me.tpAMAZON.Controls.Add(Me.label4)
        Me.tpAMAZON.Controls.Add(Me.UpDownTimeOut_Amazon)
        Me.tpAMAZON.Controls.Add(Me.TextAmazonPW)
        Me.tpAMAZON.Controls.Add(Me.TextAmazonEMail)
        Me.tpAMAZON.Controls.Add(Me.label9)
        Me.tpAMAZON.Controls.Add(Me.label10)
        Me.tpAMAZON.ImageIndex = 2
        Me.tpAMAZON.Location = New System.Drawing.Point(4, 25)
        Me.tpAMAZON.Name = "tpAMAZON"
        Me.tpAMAZON.Padding = New System.Windows.Forms.Padding(3)
        Me.tpAMAZON.Size = New System.Drawing.Size(452, 521)
        Me.tpAMAZON.TabIndex = 8
        Me.tpAMAZON.ToolTipText = "Amazonで自動注文する際の設定を行います。"
        Me.tpAMAZON.UseVisualStyleBackColor = True
        '
        'ButtonAccess_Amazon
        '
        Me.ButtonAccess_Amazon.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAccess_Amazon.Image = Global.TalveBex.My.Resources.Resources.ACCESS_LIMIT_OFF
        Me.ButtonAccess_Amazon.Location = New System.Drawing.Point(380, 460)
        Me.ButtonAccess_Amazon.Name = "ButtonAccess_Amazon"
        Me.ButtonAccess_Amazon.Size = New System.Drawing.Size(66, 55)
        Me.ButtonAccess_Amazon.TabIndex = 70
        Me.ToolTipOption.SetToolTip(Me.ButtonAccess_Amazon, "Amazonでのセルフアクセス制限を設定します。")
        Me.ButtonAccess_Amazon.UseVisualStyleBackColor = True
        '
        'PictureOrderTest_Amazon
        '
        Me.PictureOrderTest_Amazon.Cursor = System.Windows.Forms.Cursors.Help
        Me.PictureOrderTest_Amazon.Image = CType(resources.GetObject("PictureOrderTest_Amazon.Image"), System.Drawing.Image)
        Me.PictureOrderTest_Amazon.Location = New System.Drawing.Point(202, 158)
        Me.PictureOrderTest_Amazon.Name = "PictureOrderTest_Amazon"
        Me.PictureOrderTest_Amazon.Size = New System.Drawing.Size(16, 16)
        Me.PictureOrderTest_Amazon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureOrderTest_Amazon.TabIndex = 69
        Me.PictureOrderTest_Amazon.TabStop = False
        Me.ToolTipOption.SetToolTip(Me.PictureOrderTest_Amazon, "amazon.co.jpの注文テストについて詳しい解説を表示します。")
        '
        'ButtonOrderTest_Amazon
        '
        Me.ButtonOrderTest_Amazon.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOrderTest_Amazon.Location = New System.Drawing.Point(224, 158)
        Me.ButtonOrderTest_Amazon.Name = "ButtonOrderTest_Amazon"
        Me.ButtonOrderTest_Amazon.Size = New System.Drawing.Size(162, 24)
        Me.ButtonOrderTest_Amazon.TabIndex = 4
        Me.ButtonOrderTest_Amazon.Text = "注文テスト"
        Me.ToolTipOption.SetToolTip(Me.ButtonOrderTest_Amazon, "現在の設定で、amazon.co.jpで全自動注文が成功するかを、注文確定の直前までを実際に実施して確かめ" &
        "ます。在庫のある商品のURLを用意してテストを行って下さい。また、テス" &
        "ト終了後はカートを空にするのを忘れないで下さい。")
        Me.ButtonOrderTest_Amazon.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(16, 134)
        Me.Label14.Margin = New System.Windows.Forms.Padding(3)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(65, 12)
        Me.Label14.TabIndex = 64
        Me.Label14.Text = "テスト用URL"
        Me.ToolTipOption.SetToolTip(Me.Label14, "amazon.co.jpの注文テストを行う商品ページURLを指定して下さい。在庫のある商品でないと" &
        "いけません。また、酒類などはログインしてから注文テストを行って下さい。")
        '
        'TextTestPage_Amazon
        '
        Me.TextTestPage_Amazon.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextTestPage_Amazon.Location = New System.Drawing.Point(126, 130)
        Me.TextTestPage_Amazon.Name = "TextTestPage_Amazon"
        Me.TextTestPage_Amazon.Size = New System.Drawing.Size(290, 19)
        Me.TextTestPage_Amazon.TabIndex = 2
        '
        'ButtonBrowseTestPage_Amazon
        '
        Me.ButtonBrowseTestPage_Amazon.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonBrowseTestPage_Amazon.AutoSize = True
        Me.ButtonBrowseTestPage_Amazon.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonBrowseTestPage_Amazon.Image = CType(resources.GetObject("ButtonBrowseTestPage_Amazon.Image"), System.Drawing.Image)
        Me.ButtonBrowseTestPage_Amazon.Location = New System.Drawing.Point(422, 130)
        Me.ButtonBrowseTestPage_Amazon.Name = "ButtonBrowseTestPage_Amazon"
        Me.ButtonBrowseTestPage_Amazon.Padding = New System.Windows.Forms.Padding(1)
        Me.ButtonBrowseTestPage_Amazon.Size = New System.Drawing.Size(24, 24)
        Me.ButtonBrowseTestPage_Amazon.TabIndex = 3
        Me.ToolTipOption.SetToolTip(Me.ButtonBrowseTestPage_Amazon, "amazon.co.jpのトップページを表示します。ここからログインテスト用の商品ページを探すとよいでしょう。" &
        "シフトキーを押しながらクリックすると現在のテストページを表示します。")
        Me.ButtonBrowseTestPage_Amazon.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label15.Location = New System.Drawing.Point(21, 122)
        Me.Label15.Margin = New System.Windows.Forms.Padding(3)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(425, 2)
        Me.Label15.TabIndex = 63
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(16, 490)
        Me.Label7.Margin = New System.Windows.Forms.Padding(3)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(84, 12)
        Me.Label7.TabIndex = 43
        Me.Label7.Text = "在庫チェック方法"
        Me.ToolTipOption.SetToolTip(Me.Label7, "オムニ７の自動注文処理のタイムアウト時間(秒)を設定します。通常、変更する必要はありません。イ" &
        "ンターネットアクセスが重い場合など、注文エラーが頻発する場合などに増やすと" &
        "改善する場合があります。")
        '
        'ComboMethod_Amazon
        '
        Me.ComboMethod_Amazon.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboMethod_Amazon.FormattingEnabled = True
        Me.ComboMethod_Amazon.Items.AddRange(New Object() {"XG(標準)", "SG", "DLL(2.xx互換)", "Internal"})
        Me.ComboMethod_Amazon.Location = New System.Drawing.Point(126, 487)
        Me.ComboMethod_Amazon.Name = "ComboMethod_Amazon"
        Me.ComboMethod_Amazon.Size = New System.Drawing.Size(248, 20)
        Me.ComboMethod_Amazon.TabIndex = 8
        Me.ToolTipOption.SetToolTip(Me.ComboMethod_Amazon, "アマゾンの在庫チェック方式を設定します(通常変更する必要はありません)。")
        '
        'label6
        '
        Me.label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label6.AutoSize = True
        Me.label6.Location = New System.Drawing.Point(357, 462)
        Me.label6.Margin = New System.Windows.Forms.Padding(3)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(17, 12)
        Me.label6.TabIndex = 9
        Me.label6.Text = "秒"
        '
        'ButtonLookCart_Amazon
        '
        Me.ButtonLookCart_Amazon.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonLookCart_Amazon.AutoSize = True
        Me.ButtonLookCart_Amazon.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonLookCart_Amazon.Image = CType(resources.GetObject("ButtonLookCart_Amazon.Image"), System.Drawing.Image)
        Me.ButtonLookCart_Amazon.Location = New System.Drawing.Point(422, 158)
        Me.ButtonLookCart_Amazon.Name = "ButtonLookCart_Amazon"
        Me.ButtonLookCart_Amazon.Padding = New System.Windows.Forms.Padding(1)
        Me.ButtonLookCart_Amazon.Size = New System.Drawing.Size(24, 24)
        Me.ButtonLookCart_Amazon.TabIndex = 6
        Me.ToolTipOption.SetToolTip(Me.ButtonLookCart_Amazon, "念のため、amazon.co.jpの買い物かごを確認します。")
        Me.ButtonLookCart_Amazon.UseVisualStyleBackColor = True
        '
        'ButtonCheckLogin_Amazon
        '
        Me.ButtonCheckLogin_Amazon.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCheckLogin_Amazon.AutoSize = True
        Me.ButtonCheckLogin_Amazon.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonCheckLogin_Amazon.Image = CType(resources.GetObject("ButtonCheckLogin_Amazon.Image"), System.Drawing.Image)
        Me.ButtonCheckLogin_Amazon.Location = New System.Drawing.Point(392, 158)
        Me.ButtonCheckLogin_Amazon.Name = "ButtonCheckLogin_Amazon"
        Me.ButtonCheckLogin_Amazon.Padding = New System.Windows.Forms.Padding(1)
        Me.ButtonCheckLogin_Amazon.Size = New System.Drawing.Size(24, 24)
        Me.ButtonCheckLogin_Amazon.TabIndex = 5
        Me.ToolTipOption.SetToolTip(Me.ButtonCheckLogin_Amazon, "amazon.co.jpのサインインを確認します。もし、サインイン状態でなければサインイン画面が表示されるの" &
        "で、サインインして下さい。")
        Me.ButtonCheckLogin_Amazon.UseVisualStyleBackColor = True
        '
        'label3
        '
        Me.label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.label3.Location = New System.Drawing.Point(20, 452)
        Me.label3.Margin = New System.Windows.Forms.Padding(3)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(425, 2)
        Me.label3.TabIndex = 6
        '
        'label4
        '
        Me.label4.AutoSize = True
        Me.label4.Location = New System.Drawing.Point(16, 462)
        Me.label4.Margin = New System.Windows.Forms.Padding(3)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(82, 12)
        Me.label4.TabIndex = 7
        Me.label4.Text = "タイムアウト時間"
        Me.ToolTipOption.SetToolTip(Me.label4, "Amazonの自動注文処理のタイムアウト時間(秒)を設定します。通常、変更する必要はありません。イン" &
        "ターネットアクセスが重い場合など、注文エラーが頻発する場合などに増やすと" &
        "改善する場合があります。")
        '
        'UpDownTimeOut_Amazon
        '
        Me.UpDownTimeOut_Amazon.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UpDownTimeOut_Amazon.Location = New System.Drawing.Point(126, 460)
        Me.UpDownTimeOut_Amazon.Margin = New System.Windows.Forms.Padding(3, 3, 3, 5)
        Me.UpDownTimeOut_Amazon.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.UpDownTimeOut_Amazon.Minimum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.UpDownTimeOut_Amazon.Name = "UpDownTimeOut_Amazon"
        Me.UpDownTimeOut_Amazon.Size = New System.Drawing.Size(225, 19)
        Me.UpDownTimeOut_Amazon.TabIndex = 7
        Me.UpDownTimeOut_Amazon.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.UpDownTimeOut_Amazon.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'TextAmazonPW
        '
        Me.TextAmazonPW.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextAmazonPW.Location = New System.Drawing.Point(126, 70)
        Me.TextAmazonPW.Name = "TextAmazonPW"
        Me.TextAmazonPW.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextAmazonPW.Size = New System.Drawing.Size(320, 19)
        Me.TextAmazonPW.TabIndex = 1
        '
        'TextAmazonEMail
        '
        Me.TextAmazonEMail.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextAmazonEMail.Location = New System.Drawing.Point(126, 45)
        Me.TextAmazonEMail.Name = "TextAmazonEMail"
        Me.TextAmazonEMail.Size = New System.Drawing.Size(320, 19)
        Me.TextAmazonEMail.TabIndex = 0
        '
        'label9
        '
        Me.label9.AutoSize = True
        Me.label9.ForeColor = System.Drawing.Color.Red
        Me.label9.Location = New System.Drawing.Point(16, 73)
        Me.label9.Name = "label9"
        Me.label9.Size = New System.Drawing.Size(52, 12)
        Me.label9.TabIndex = 2
        Me.label9.Text = "パスワード"
        Me.ToolTipOption.SetToolTip(Me.label9, "Amazonへサインインするためのパスワードを設定します。")
        '
        'label10
        '
        Me.label10.AutoSize = True
        Me.label10.ForeColor = System.Drawing.Color.Red
        Me.label10.Location = New System.Drawing.Point(16, 48)
        Me.label10.Name = "label10"
        Me.label10.Size = New System.Drawing.Size(76, 12)
        Me.label10.TabIndex = 0
        Me.label10.Text = "Eメールアドレス"
        Me.ToolTipOption.SetToolTip(Me.label10, "Amazonへサインインするためのメールアドレスを設定します。")
        '
        'tpPLUGIN
        '
        Me.tpPLUGIN.BackgroundImage = CType(resources.GetObject("tpPLUGIN.BackgroundImage"), System.Drawing.Image)
        Me.tpPLUGIN.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.tpPLUGIN.Controls.Add(Me.ListPlugin)
        Me.tpPLUGIN.Location = New System.Drawing.Point(4, 25)
        Me.tpPLUGIN.Name = "tpPLUGIN"
        Me.tpPLUGIN.Padding = New System.Windows.Forms.Padding(3)
        Me.tpPLUGIN.Size = New System.Drawing.Size(452, 521)
        Me.tpPLUGIN.TabIndex = 9
        Me.tpPLUGIN.Text = "プラグイン"
        Me.tpPLUGIN.ToolTipText = "読込済みのプラグインを確認します。"
        Me.tpPLUGIN.UseVisualStyleBackColor = True
        '
        'ListPlugin
        '
        Me.ListPlugin.FormattingEnabled = True
        Me.ListPlugin.IntegralHeight = False
        Me.ListPlugin.ItemHeight = 12
        Me.ListPlugin.Items.AddRange(New Object() {"読み込まれていません。"})
        Me.ListPlugin.Location = New System.Drawing.Point(6, 59)
        Me.ListPlugin.Name = "ListPlugin"
        Me.ListPlugin.Size = New System.Drawing.Size(440, 456)
        Me.ListPlugin.TabIndex = 0
        '
        'TpOTHER
        '
        Me.TpOTHER.BackgroundImage = CType(resources.GetObject("TpOTHER.BackgroundImage"), System.Drawing.Image)
        Me.TpOTHER.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.TpOTHER.Controls.Add(Me.PictureBox8)
        Me.TpOTHER.Controls.Add(Me.ButtonOrderTest_Askul)
        Me.TpOTHER.Controls.Add(Me.TextTestPage_Askul)
        Me.TpOTHER.Controls.Add(Me.ButtonBrowseTestPage_Askul)
        Me.TpOTHER.Controls.Add(Me.ButtonLookCart_Askul)
        Me.TpOTHER.Controls.Add(Me.PictureBox7)
        Me.TpOTHER.Controls.Add(Me.ButtonOrderTest_Lohaco)
        Me.TpOTHER.Controls.Add(Me.TextTestPage_Lohaco)
        Me.TpOTHER.Controls.Add(Me.ButtonBrowseTestPage_Lohaco)
        Me.TpOTHER.Controls.Add(Me.ButtonLookCart_Lohaco)
        Me.TpOTHER.Controls.Add(Me.PictureBox5)
        Me.TpOTHER.Controls.Add(Me.ButtonOrderTest_YahooShopping)
        Me.TpOTHER.Controls.Add(Me.TextTestPage_YahooShopping)
        Me.TpOTHER.Controls.Add(Me.ButtonBrowseTestPage_YahooShopping)
        Me.TpOTHER.Controls.Add(Me.ButtonLookCart_YahooShopping)
        Me.TpOTHER.Controls.Add(Me.PictureBox4)
        Me.TpOTHER.Controls.Add(Me.ButtonOrderTest_Sofmap)
        Me.TpOTHER.Controls.Add(Me.TextTestPage_Sofmap)
        Me.TpOTHER.Controls.Add(Me.ButtonBrowseTestPage_Sofmap)
        Me.TpOTHER.Controls.Add(Me.ButtonLookCart_Sofmap)
        Me.TpOTHER.Controls.Add(Me.PictureBox3)
        Me.TpOTHER.Controls.Add(Me.ButtonOrderTest_YodobashiCamera)
        Me.TpOTHER.Controls.Add(Me.TextTestPage_YodobashiCamera)
        Me.TpOTHER.Controls.Add(Me.ButtonBrowseTestPage_YodobashiCamera)
        Me.TpOTHER.Controls.Add(Me.ButtonLookCart_YodobashiCamera)
        Me.TpOTHER.Controls.Add(Me.PictureBox1)
        Me.TpOTHER.Controls.Add(Me.ButtonOrderTest_BicCamera)
        Me.TpOTHER.Controls.Add(Me.TextTestPage_BicCamera)
        Me.TpOTHER.Controls.Add(Me.ButtonBrowseTestPage_BicCamera)
        Me.TpOTHER.Controls.Add(Me.ButtonLookCart_BicCamera)
        Me.TpOTHER.Location = New System.Drawing.Point(4, 25)
        Me.TpOTHER.Name = "TpOTHER"
        Me.TpOTHER.Padding = New System.Windows.Forms.Padding(3)
        Me.TpOTHER.Size = New System.Drawing.Size(452, 521)
        Me.TpOTHER.TabIndex = 10
        Me.TpOTHER.Text = "開発中"
        Me.ToolTipOption.SetToolTip(Me.TpOTHER, "その他の開発中サイトの設定を行います。")
        Me.TpOTHER.UseVisualStyleBackColor = True
        '
        'PictureBox8
        '
        Me.PictureBox8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"), System.Drawing.Image)
        Me.PictureBox8.Location = New System.Drawing.Point(6, 201)
        Me.PictureBox8.Margin = New System.Windows.Forms.Padding(1)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(34, 18)
        Me.PictureBox8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox8.TabIndex = 98
        Me.PictureBox8.TabStop = False
        '
        'ButtonOrderTest_Askul
        '
        Me.ButtonOrderTest_Askul.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOrderTest_Askul.Location = New System.Drawing.Point(376, 198)
        Me.ButtonOrderTest_Askul.Name = "ButtonOrderTest_Askul"
        Me.ButtonOrderTest_Askul.Size = New System.Drawing.Size(73, 24)
        Me.ButtonOrderTest_Askul.TabIndex = 3
        Me.ButtonOrderTest_Askul.TabStop = False
        Me.ButtonOrderTest_Askul.Text = "注文テスト"
        Me.ToolTipOption.SetToolTip(Me.ButtonOrderTest_Askul, "現在の設定で、アスクルで全自動注文が成功するかを、注文確定の直前までを実際に実施して確かめ" &
        "ます。在庫のある商品のURLを用意してテストを行って下さい。また、テス" &
        "ト終了後はカートを空にするのを忘れないで下さい。")
        Me.ButtonOrderTest_Askul.UseVisualStyleBackColor = True
        '
        'TextTestPage_Askul
        '
        Me.TextTestPage_Askul.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextTestPage_Askul.Location = New System.Drawing.Point(42, 201)
        Me.TextTestPage_Askul.Margin = New System.Windows.Forms.Padding(1)
        Me.TextTestPage_Askul.Name = "TextTestPage_Askul"
        Me.TextTestPage_Askul.Size = New System.Drawing.Size(280, 19)
        Me.TextTestPage_Askul.TabIndex = 5
        '
        'ButtonBrowseTestPage_Askul
        '
        Me.ButtonBrowseTestPage_Askul.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonBrowseTestPage_Askul.AutoSize = True
        Me.ButtonBrowseTestPage_Askul.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonBrowseTestPage_Askul.Image = CType(resources.GetObject("ButtonBrowseTestPage_Askul.Image"), System.Drawing.Image)
        Me.ButtonBrowseTestPage_Askul.Location = New System.Drawing.Point(324, 198)
        Me.ButtonBrowseTestPage_Askul.Margin = New System.Windows.Forms.Padding(1)
        Me.ButtonBrowseTestPage_Askul.Name = "ButtonBrowseTestPage_Askul"
        Me.ButtonBrowseTestPage_Askul.Padding = New System.Windows.Forms.Padding(1)
        Me.ButtonBrowseTestPage_Askul.Size = New System.Drawing.Size(24, 24)
        Me.ButtonBrowseTestPage_Askul.TabIndex = 1
        Me.ButtonBrowseTestPage_Askul.TabStop = False
        Me.ToolTipOption.SetToolTip(Me.ButtonBrowseTestPage_Askul, "アスクルのトップページを表示します。ここからログインテスト用の商品ページを探すとよいでしょう。シ" &
        "フトキーを押しながらクリックすると現在のテストページを表示します。")
        Me.ButtonBrowseTestPage_Askul.UseVisualStyleBackColor = True
        '
        'ButtonLookCart_Askul
        '
        Me.ButtonLookCart_Askul.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonLookCart_Askul.AutoSize = True
        Me.ButtonLookCart_Askul.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonLookCart_Askul.Image = CType(resources.GetObject("ButtonLookCart_Askul.Image"), System.Drawing.Image)
        Me.ButtonLookCart_Askul.Location = New System.Drawing.Point(350, 198)
        Me.ButtonLookCart_Askul.Margin = New System.Windows.Forms.Padding(1)
        Me.ButtonLookCart_Askul.Name = "ButtonLookCart_Askul"
        Me.ButtonLookCart_Askul.Padding = New System.Windows.Forms.Padding(1)
        Me.ButtonLookCart_Askul.Size = New System.Drawing.Size(24, 24)
        Me.ButtonLookCart_Askul.TabIndex = 2
        Me.ButtonLookCart_Askul.TabStop = False
        Me.ToolTipOption.SetToolTip(Me.ButtonLookCart_Askul, "念のため、アスクルの買い物かごを確認します。")
        Me.ButtonLookCart_Askul.UseVisualStyleBackColor = True
        '
        'PictureBox7
        '
        Me.PictureBox7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(6, 171)
        Me.PictureBox7.Margin = New System.Windows.Forms.Padding(1)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(34, 18)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox7.TabIndex = 93
        Me.PictureBox7.TabStop = False
        '
        'ButtonOrderTest_Lohaco
        '
        Me.ButtonOrderTest_Lohaco.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOrderTest_Lohaco.Location = New System.Drawing.Point(376, 168)
        Me.ButtonOrderTest_Lohaco.Name = "ButtonOrderTest_Lohaco"
        Me.ButtonOrderTest_Lohaco.Size = New System.Drawing.Size(73, 24)
        Me.ButtonOrderTest_Lohaco.TabIndex = 20
        Me.ButtonOrderTest_Lohaco.TabStop = False
        Me.ButtonOrderTest_Lohaco.Text = "注文テスト"
        Me.ToolTipOption.SetToolTip(Me.ButtonOrderTest_Lohaco, "現在の設定で、LOHACOで全自動注文が成功するかを、注文確定の直前までを実際に実施して確かめ" &
        "ます。在庫のある商品のURLを用意してテストを行って下さい。また、テス" &
        "ト終了後はカートを空にするのを忘れないで下さい。")
        Me.ButtonOrderTest_Lohaco.UseVisualStyleBackColor = True
        '
        'TextTestPage_Lohaco
        '
        Me.TextTestPage_Lohaco.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextTestPage_Lohaco.Location = New System.Drawing.Point(42, 171)
        Me.TextTestPage_Lohaco.Margin = New System.Windows.Forms.Padding(1)
        Me.TextTestPage_Lohaco.Name = "TextTestPage_Lohaco"
        Me.TextTestPage_Lohaco.Size = New System.Drawing.Size(280, 19)
        Me.TextTestPage_Lohaco.TabIndex = 4
        '
        'ButtonBrowseTestPage_Lohaco
        '
        Me.ButtonBrowseTestPage_Lohaco.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonBrowseTestPage_Lohaco.AutoSize = True
        Me.ButtonBrowseTestPage_Lohaco.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonBrowseTestPage_Lohaco.Image = CType(resources.GetObject("ButtonBrowseTestPage_Lohaco.Image"), System.Drawing.Image)
        Me.ButtonBrowseTestPage_Lohaco.Location = New System.Drawing.Point(324, 168)
        Me.ButtonBrowseTestPage_Lohaco.Margin = New System.Windows.Forms.Padding(1)
        Me.ButtonBrowseTestPage_Lohaco.Name = "ButtonBrowseTestPage_Lohaco"
        Me.ButtonBrowseTestPage_Lohaco.Padding = New System.Windows.Forms.Padding(1)
        Me.ButtonBrowseTestPage_Lohaco.Size = New System.Drawing.Size(24, 24)
        Me.ButtonBrowseTestPage_Lohaco.TabIndex = 18
        Me.ButtonBrowseTestPage_Lohaco.TabStop = False
        Me.ToolTipOption.SetToolTip(Me.ButtonBrowseTestPage_Lohaco, "LOHACOのトップページを表示します。ここからログインテスト用の商品ページを探すとよいでしょ" &
        "う。" &
        "シフトキーを押しながらクリックすると現在のテストページを表示します。")
        Me.ButtonBrowseTestPage_Lohaco.UseVisualStyleBackColor = True
        '
        'ButtonLookCart_Lohaco
        '
        Me.ButtonLookCart_Lohaco.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonLookCart_Lohaco.AutoSize = True
        Me.ButtonLookCart_Lohaco.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonLookCart_Lohaco.Image = CType(resources.GetObject("ButtonLookCart_Lohaco.Image"), System.Drawing.Image)
        Me.ButtonLookCart_Lohaco.Location = New System.Drawing.Point(350, 168)
        Me.ButtonLookCart_Lohaco.Margin = New System.Windows.Forms.Padding(1)
        Me.ButtonLookCart_Lohaco.Name = "ButtonLookCart_Lohaco"
        Me.ButtonLookCart_Lohaco.Padding = New System.Windows.Forms.Padding(1)
        Me.ButtonLookCart_Lohaco.Size = New System.Drawing.Size(24, 24)
        Me.ButtonLookCart_Lohaco.TabIndex = 19
        Me.ButtonLookCart_Lohaco.TabStop = False
        Me.ToolTipOption.SetToolTip(Me.ButtonLookCart_Lohaco, "念のため、LOHACOの買い物かごを確認します。")
        Me.ButtonLookCart_Lohaco.UseVisualStyleBackColor = True
        '
        'PictureBox5
        '
        Me.PictureBox5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(6, 141)
        Me.PictureBox5.Margin = New System.Windows.Forms.Padding(1)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(34, 18)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox5.TabIndex = 88
        Me.PictureBox5.TabStop = False
        '
        'ButtonOrderTest_YahooShopping
        '
        Me.ButtonOrderTest_YahooShopping.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOrderTest_YahooShopping.Location = New System.Drawing.Point(376, 138)
        Me.ButtonOrderTest_YahooShopping.Name = "ButtonOrderTest_YahooShopping"
        Me.ButtonOrderTest_YahooShopping.Size = New System.Drawing.Size(73, 24)
        Me.ButtonOrderTest_YahooShopping.TabIndex = 16
        Me.ButtonOrderTest_YahooShopping.TabStop = False
        Me.ButtonOrderTest_YahooShopping.Text = "注文テスト"
        Me.ToolTipOption.SetToolTip(Me.ButtonOrderTest_YahooShopping, "現在の設定で、Yahoo!ショッピングで全自動注文が成功するかを、注文確定の直前までを実際に実施" &
        "して確かめます。在庫のある商品のURLを用意してテストを行って下さい。また" &
        "、テスト終了後はカートを空にするのを忘れないで下さい。")
        Me.ButtonOrderTest_YahooShopping.UseVisualStyleBackColor = True
        '
        'TextTestPage_YahooShopping
        '
        Me.TextTestPage_YahooShopping.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextTestPage_YahooShopping.Location = New System.Drawing.Point(42, 141)
        Me.TextTestPage_YahooShopping.Margin = New System.Windows.Forms.Padding(1)
        Me.TextTestPage_YahooShopping.Name = "TextTestPage_YahooShopping"
        Me.TextTestPage_YahooShopping.Size = New System.Drawing.Size(280, 19)
        Me.TextTestPage_YahooShopping.TabIndex = 3
        '
        'ButtonBrowseTestPage_YahooShopping
        '
        Me.ButtonBrowseTestPage_YahooShopping.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonBrowseTestPage_YahooShopping.AutoSize = True
        Me.ButtonBrowseTestPage_YahooShopping.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonBrowseTestPage_YahooShopping.Image = CType(resources.GetObject("ButtonBrowseTestPage_YahooShopping.Image"), System.Drawing.Image)
        Me.ButtonBrowseTestPage_YahooShopping.Location = New System.Drawing.Point(324, 138)
        Me.ButtonBrowseTestPage_YahooShopping.Margin = New System.Windows.Forms.Padding(1)
        Me.ButtonBrowseTestPage_YahooShopping.Name = "ButtonBrowseTestPage_YahooShopping"
        Me.ButtonBrowseTestPage_YahooShopping.Padding = New System.Windows.Forms.Padding(1)
        Me.ButtonBrowseTestPage_YahooShopping.Size = New System.Drawing.Size(24, 24)
        Me.ButtonBrowseTestPage_YahooShopping.TabIndex = 14
        Me.ButtonBrowseTestPage_YahooShopping.TabStop = False
        Me.ToolTipOption.SetToolTip(Me.ButtonBrowseTestPage_YahooShopping, "Yahoo!ショッピングのトップページを表示します。ここからログインテスト用の商品ページを探すとよ" &
        "いでしょう。シフトキーを押しながらクリックすると現在のテストページを表示" &
        "します。")
        Me.ButtonBrowseTestPage_YahooShopping.UseVisualStyleBackColor = True
        '
        'ButtonLookCart_YahooShopping
        '
        Me.ButtonLookCart_YahooShopping.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonLookCart_YahooShopping.AutoSize = True
        Me.ButtonLookCart_YahooShopping.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonLookCart_YahooShopping.Image = CType(resources.GetObject("ButtonLookCart_YahooShopping.Image"), System.Drawing.Image)
        Me.ButtonLookCart_YahooShopping.Location = New System.Drawing.Point(350, 138)
        Me.ButtonLookCart_YahooShopping.Margin = New System.Windows.Forms.Padding(1)
        Me.ButtonLookCart_YahooShopping.Name = "ButtonLookCart_YahooShopping"
        Me.ButtonLookCart_YahooShopping.Padding = New System.Windows.Forms.Padding(1)
        Me.ButtonLookCart_YahooShopping.Size = New System.Drawing.Size(24, 24)
        Me.ButtonLookCart_YahooShopping.TabIndex = 15
        Me.ButtonLookCart_YahooShopping.TabStop = False
        Me.ToolTipOption.SetToolTip(Me.ButtonLookCart_YahooShopping, "念のため、Yahoo!ショッピングの買い物かごを確認します。")
        Me.ButtonLookCart_YahooShopping.UseVisualStyleBackColor = True
        '
        'PictureBox4
        '
        Me.PictureBox4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(6, 111)
        Me.PictureBox4.Margin = New System.Windows.Forms.Padding(1)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(34, 18)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 83
        Me.PictureBox4.TabStop = False
        '
        'ButtonOrderTest_Sofmap
        '
        Me.ButtonOrderTest_Sofmap.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOrderTest_Sofmap.Location = New System.Drawing.Point(376, 108)
        Me.ButtonOrderTest_Sofmap.Name = "ButtonOrderTest_Sofmap"
        Me.ButtonOrderTest_Sofmap.Size = New System.Drawing.Size(73, 24)
        Me.ButtonOrderTest_Sofmap.TabIndex = 12
        Me.ButtonOrderTest_Sofmap.TabStop = False
        Me.ButtonOrderTest_Sofmap.Text = "注文テスト"
        Me.ToolTipOption.SetToolTip(Me.ButtonOrderTest_Sofmap, "現在の設定で、ソフマップで全自動注文が成功するかを、注文確定の直前までを実際に実施して確かめ" &
        "ます。在庫のある商品のURLを用意してテストを行って下さい。また、テス" &
        "ト終了後はカートを空にするのを忘れないで下さい。")
        Me.ButtonOrderTest_Sofmap.UseVisualStyleBackColor = True
        '
        'TextTestPage_Sofmap
        '
        Me.TextTestPage_Sofmap.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextTestPage_Sofmap.Location = New System.Drawing.Point(42, 111)
        Me.TextTestPage_Sofmap.Margin = New System.Windows.Forms.Padding(1)
        Me.TextTestPage_Sofmap.Name = "TextTestPage_Sofmap"
        Me.TextTestPage_Sofmap.Size = New System.Drawing.Size(280, 19)
        Me.TextTestPage_Sofmap.TabIndex = 2
        '
        'ButtonBrowseTestPage_Sofmap
        '
        Me.ButtonBrowseTestPage_Sofmap.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonBrowseTestPage_Sofmap.AutoSize = True
        Me.ButtonBrowseTestPage_Sofmap.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonBrowseTestPage_Sofmap.Image = CType(resources.GetObject("ButtonBrowseTestPage_Sofmap.Image"), System.Drawing.Image)
        Me.ButtonBrowseTestPage_Sofmap.Location = New System.Drawing.Point(324, 108)
        Me.ButtonBrowseTestPage_Sofmap.Margin = New System.Windows.Forms.Padding(1)
        Me.ButtonBrowseTestPage_Sofmap.Name = "ButtonBrowseTestPage_Sofmap"
        Me.ButtonBrowseTestPage_Sofmap.Padding = New System.Windows.Forms.Padding(1)
        Me.ButtonBrowseTestPage_Sofmap.Size = New System.Drawing.Size(24, 24)
        Me.ButtonBrowseTestPage_Sofmap.TabIndex = 10
        Me.ButtonBrowseTestPage_Sofmap.TabStop = False
        Me.ToolTipOption.SetToolTip(Me.ButtonBrowseTestPage_Sofmap, "ソフマップのトップページを表示します。ここからログインテスト用の商品ページを探すとよいでしょ" &
        "う。シフトキーを押しながらクリックすると現在のテストページを表示します。")
        Me.ButtonBrowseTestPage_Sofmap.UseVisualStyleBackColor = True
        '
        'ButtonLookCart_Sofmap
        '
        Me.ButtonLookCart_Sofmap.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonLookCart_Sofmap.AutoSize = True
        Me.ButtonLookCart_Sofmap.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonLookCart_Sofmap.Image = CType(resources.GetObject("ButtonLookCart_Sofmap.Image"), System.Drawing.Image)
        Me.ButtonLookCart_Sofmap.Location = New System.Drawing.Point(350, 108)
        Me.ButtonLookCart_Sofmap.Margin = New System.Windows.Forms.Padding(1)
        Me.ButtonLookCart_Sofmap.Name = "ButtonLookCart_Sofmap"
        Me.ButtonLookCart_Sofmap.Padding = New System.Windows.Forms.Padding(1)
        Me.ButtonLookCart_Sofmap.Size = New System.Drawing.Size(24, 24)
        Me.ButtonLookCart_Sofmap.TabIndex = 11
        Me.ButtonLookCart_Sofmap.TabStop = False
        Me.ToolTipOption.SetToolTip(Me.ButtonLookCart_Sofmap, "念のため、ソフマップの買い物かごを確認します。")
        Me.ButtonLookCart_Sofmap.UseVisualStyleBackColor = True
        '
        'PictureBox3
        '
        Me.PictureBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(6, 81)
        Me.PictureBox3.Margin = New System.Windows.Forms.Padding(1)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(34, 18)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 78
        Me.PictureBox3.TabStop = False
        '
        'ButtonOrderTest_YodobashiCamera
        '
        Me.ButtonOrderTest_YodobashiCamera.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOrderTest_YodobashiCamera.Location = New System.Drawing.Point(376, 78)
        Me.ButtonOrderTest_YodobashiCamera.Name = "ButtonOrderTest_YodobashiCamera"
        Me.ButtonOrderTest_YodobashiCamera.Size = New System.Drawing.Size(73, 24)
        Me.ButtonOrderTest_YodobashiCamera.TabIndex = 8
        Me.ButtonOrderTest_YodobashiCamera.TabStop = False
        Me.ButtonOrderTest_YodobashiCamera.Text = "注文テスト"
        Me.ToolTipOption.SetToolTip(Me.ButtonOrderTest_YodobashiCamera, "現在の設定で、ヨドバシカメラで全自動注文が成功するかを、注文確定の直前までを実際に実施して確" &
        "かめます。在庫のある商品のURLを用意してテストを行って下さい。また、テ" &
        "スト終了後はカートを空にするのを忘れないで下さい。")
        Me.ButtonOrderTest_YodobashiCamera.UseVisualStyleBackColor = True
        '
        'TextTestPage_YodobashiCamera
        '
        Me.TextTestPage_YodobashiCamera.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextTestPage_YodobashiCamera.Location = New System.Drawing.Point(42, 81)
        Me.TextTestPage_YodobashiCamera.Margin = New System.Windows.Forms.Padding(1)
        Me.TextTestPage_YodobashiCamera.Name = "TextTestPage_YodobashiCamera"
        Me.TextTestPage_YodobashiCamera.Size = New System.Drawing.Size(280, 19)
        Me.TextTestPage_YodobashiCamera.TabIndex = 1
        '
        'ButtonBrowseTestPage_YodobashiCamera
        '
        Me.ButtonBrowseTestPage_YodobashiCamera.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonBrowseTestPage_YodobashiCamera.AutoSize = True
        Me.ButtonBrowseTestPage_YodobashiCamera.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonBrowseTestPage_YodobashiCamera.Image = CType(resources.GetObject("ButtonBrowseTestPage_YodobashiCamera.Image"), System.Drawing.Image)
        Me.ButtonBrowseTestPage_YodobashiCamera.Location = New System.Drawing.Point(324, 78)
        Me.ButtonBrowseTestPage_YodobashiCamera.Margin = New System.Windows.Forms.Padding(1)
        Me.ButtonBrowseTestPage_YodobashiCamera.Name = "ButtonBrowseTestPage_YodobashiCamera"
        Me.ButtonBrowseTestPage_YodobashiCamera.Padding = New System.Windows.Forms.Padding(1)
        Me.ButtonBrowseTestPage_YodobashiCamera.Size = New System.Drawing.Size(24, 24)
        Me.ButtonBrowseTestPage_YodobashiCamera.TabIndex = 6
        Me.ButtonBrowseTestPage_YodobashiCamera.TabStop = False
        Me.ToolTipOption.SetToolTip(Me.ButtonBrowseTestPage_YodobashiCamera, "ヨドバシカメラのトップページを表示します。ここからログインテスト用の商品ページを探すとよいでし" &
        "ょう。シフトキーを押しながらクリックすると現在のテストページを表示しま" &
        "す。")
        Me.ButtonBrowseTestPage_YodobashiCamera.UseVisualStyleBackColor = True
        '
        'ButtonLookCart_YodobashiCamera
        '
        Me.ButtonLookCart_YodobashiCamera.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonLookCart_YodobashiCamera.AutoSize = True
        Me.ButtonLookCart_YodobashiCamera.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonLookCart_YodobashiCamera.Image = CType(resources.GetObject("ButtonLookCart_YodobashiCamera.Image"), System.Drawing.Image)
        Me.ButtonLookCart_YodobashiCamera.Location = New System.Drawing.Point(350, 78)
        Me.ButtonLookCart_YodobashiCamera.Margin = New System.Windows.Forms.Padding(1)
        Me.ButtonLookCart_YodobashiCamera.Name = "ButtonLookCart_YodobashiCamera"
        Me.ButtonLookCart_YodobashiCamera.Padding = New System.Windows.Forms.Padding(1)
        Me.ButtonLookCart_YodobashiCamera.Size = New System.Drawing.Size(24, 24)
        Me.ButtonLookCart_YodobashiCamera.TabIndex = 7
        Me.ButtonLookCart_YodobashiCamera.TabStop = False
        Me.ToolTipOption.SetToolTip(Me.ButtonLookCart_YodobashiCamera, "念のため、ヨドバシカメラの買い物かごを確認します。")
        Me.ButtonLookCart_YodobashiCamera.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(6, 51)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(1)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(34, 18)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 73
        Me.PictureBox1.TabStop = False
        '
        'ButtonOrderTest_BicCamera
        '
        Me.ButtonOrderTest_BicCamera.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOrderTest_BicCamera.Location = New System.Drawing.Point(376, 48)
        Me.ButtonOrderTest_BicCamera.Name = "ButtonOrderTest_BicCamera"
        Me.ButtonOrderTest_BicCamera.Size = New System.Drawing.Size(73, 24)
        Me.ButtonOrderTest_BicCamera.TabIndex = 3
        Me.ButtonOrderTest_BicCamera.TabStop = False
        Me.ButtonOrderTest_BicCamera.Text = "注文テスト"
        Me.ToolTipOption.SetToolTip(Me.ButtonOrderTest_BicCamera, "現在の設定で、ビックカメラで全自動注文が成功するかを、注文確定の直前までを実際に実施して確か" &
        "めます。在庫のある商品のURLを用意してテストを行って下さい。また、テス" &
        "ト終了後はカートを空にするのを忘れないで下さい。")
        Me.ButtonOrderTest_BicCamera.UseVisualStyleBackColor = True
        '
        'TextTestPage_BicCamera
        '
        Me.TextTestPage_BicCamera.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextTestPage_BicCamera.Location = New System.Drawing.Point(42, 51)
        Me.TextTestPage_BicCamera.Margin = New System.Windows.Forms.Padding(1)
        Me.TextTestPage_BicCamera.Name = "TextTestPage_BicCamera"
        Me.TextTestPage_BicCamera.Size = New System.Drawing.Size(280, 19)
        Me.TextTestPage_BicCamera.TabIndex = 0
        '
        'ButtonBrowseTestPage_BicCamera
        '
        Me.ButtonBrowseTestPage_BicCamera.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonBrowseTestPage_BicCamera.AutoSize = True
        Me.ButtonBrowseTestPage_BicCamera.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonBrowseTestPage_BicCamera.Image = CType(resources.GetObject("ButtonBrowseTestPage_BicCamera.Image"), System.Drawing.Image)
        Me.ButtonBrowseTestPage_BicCamera.Location = New System.Drawing.Point(324, 48)
        Me.ButtonBrowseTestPage_BicCamera.Margin = New System.Windows.Forms.Padding(1)
        Me.ButtonBrowseTestPage_BicCamera.Name = "ButtonBrowseTestPage_BicCamera"
        Me.ButtonBrowseTestPage_BicCamera.Padding = New System.Windows.Forms.Padding(1)
        Me.ButtonBrowseTestPage_BicCamera.Size = New System.Drawing.Size(24, 24)
        Me.ButtonBrowseTestPage_BicCamera.TabIndex = 1
        Me.ButtonBrowseTestPage_BicCamera.TabStop = False
        Me.ToolTipOption.SetToolTip(Me.ButtonBrowseTestPage_BicCamera, "ビックカメラのトップページを表示します。ここからログインテスト用の商品ページを探すとよいでしょ" &
        "う。シフトキーを押しながらクリックすると現在のテストページを表示します。")
        Me.ButtonBrowseTestPage_BicCamera.UseVisualStyleBackColor = True
        '
        'ButtonLookCart_BicCamera
        '
        Me.ButtonLookCart_BicCamera.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonLookCart_BicCamera.AutoSize = True
        Me.ButtonLookCart_BicCamera.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ButtonLookCart_BicCamera.Image = CType(resources.GetObject("ButtonLookCart_BicCamera.Image"), System.Drawing.Image)
        Me.ButtonLookCart_BicCamera.Location = New System.Drawing.Point(350, 48)
        Me.ButtonLookCart_BicCamera.Margin = New System.Windows.Forms.Padding(1)
        Me.ButtonLookCart_BicCamera.Name = "ButtonLookCart_BicCamera"
        Me.ButtonLookCart_BicCamera.Padding = New System.Windows.Forms.Padding(1)
        Me.ButtonLookCart_BicCamera.Size = New System.Drawing.Size(24, 24)
        Me.ButtonLookCart_BicCamera.TabIndex = 2
        Me.ButtonLookCart_BicCamera.TabStop = False
        Me.ToolTipOption.SetToolTip(Me.ButtonLookCart_BicCamera, "念のため、ビックカメラの買い物かごを確認します。")
        Me.ButtonLookCart_BicCamera.UseVisualStyleBackColor = True
        '
        'ImageListSite
        '
        Me.ImageListSite.ImageStream = CType(resources.GetObject("ImageListSite.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListSite.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListSite.Images.SetKeyName(0, "RAKUTEN")
        Me.ImageListSite.Images.SetKeyName(1, "オムニ７.bmp")
        Me.ImageListSite.Images.SetKeyName(2, "AmazonCoJp.bmp")
        '
        'TabS
        '
        Me.TabS.Controls.Add(Me.TabPageTask)
        Me.TabS.Controls.Add(Me.TabPageOption)
        Me.TabS.Controls.Add(Me.TabPageNetwork)
        Me.TabS.Controls.Add(Me.TabPageAccount)
        Me.TabS.Dock = System.Windows.Forms.DockStyle.Top
        Me.TabS.HotTrack = True
        Me.TabS.ImageList = Me.ImageListTab
        Me.TabS.ItemSize = New System.Drawing.Size(123, 22)
        Me.TabS.Location = New System.Drawing.Point(0, 0)
        Me.TabS.Name = "TabS"
        Me.TabS.SelectedIndex = 0
        Me.TabS.ShowToolTips = True
        Me.TabS.Size = New System.Drawing.Size(498, 618)
        Me.TabS.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabS.TabIndex = 0
        '
        'TabPageOption
        '
        Me.TabPageOption.Controls.Add(Me.groupCommand)
        Me.TabPageOption.Controls.Add(Me.GroupTour)
        Me.TabPageOption.Controls.Add(Me.GroupColor)
        Me.TabPageOption.Controls.Add(Me.GroupIE)
        Me.TabPageOption.Controls.Add(Me.GroupOther)
        Me.TabPageOption.Controls.Add(Me.ButtonOK_0)
        Me.TabPageOption.Controls.Add(Me.ButtonCancel_0)
        Me.TabPageOption.Controls.Add(Me.ButtonApply_0)
        Me.TabPageOption.Controls.Add(Me.PictureSideBarOption)
        Me.TabPageOption.ImageKey = "OPTION"
        Me.TabPageOption.Location = New System.Drawing.Point(4, 26)
        Me.TabPageOption.Name = "TabPageOption"
        Me.TabPageOption.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageOption.Size = New System.Drawing.Size(490, 588)
        Me.TabPageOption.TabIndex = 1
        Me.TabPageOption.Text = "基本設定"
        Me.TabPageOption.ToolTipText = "巡回スタイル・配色・その他の設定をします。"
        Me.TabPageOption.UseVisualStyleBackColor = True
        '
        'groupCommand
        '
        Me.groupCommand.Controls.Add(Me.PictureHelp_CommandLine)
        Me.groupCommand.Controls.Add(Me.ButtonSetPath)
        Me.groupCommand.Location = New System.Drawing.Point(25, 493)
        Me.groupCommand.Name = "groupCommand"
        Me.groupCommand.Size = New System.Drawing.Size(457, 60)
        Me.groupCommand.TabIndex = 4
        Me.groupCommand.TabStop = False
        Me.groupCommand.Text = "コマンドライン"
        Me.ToolTipOption.SetToolTip(Me.groupCommand, "コマンドラインや自作アプリからTalveBexを呼び出して使用する際に必要な設定です。詳しくはヘ" &
        "ルプを参照して下さい。")
        '
        'PictureHelp_CommandLine
        '
        Me.PictureHelp_CommandLine.Cursor = System.Windows.Forms.Cursors.Help
        Me.PictureHelp_CommandLine.Image = CType(resources.GetObject("PictureHelp_CommandLine.Image"), System.Drawing.Image)
        Me.PictureHelp_CommandLine.Location = New System.Drawing.Point(103, 18)
        Me.PictureHelp_CommandLine.Name = "PictureHelp_CommandLine"
        Me.PictureHelp_CommandLine.Size = New System.Drawing.Size(16, 16)
        Me.PictureHelp_CommandLine.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureHelp_CommandLine.TabIndex = 40
        Me.PictureHelp_CommandLine.TabStop = False
        Me.ToolTipOption.SetToolTip(Me.PictureHelp_CommandLine, "コマンドラインについて詳しい解説を表示します。")
        '
        'ButtonSetPath
        '
        Me.ButtonSetPath.AutoSize = True
    End Sub
End Class
