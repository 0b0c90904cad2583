Partial Class frmDesign
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。  
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeItemAndOtherTabs()
        '
        'GroupBox22
        '
        Me.GroupBox22.Location = New System.Drawing.Point(7, 114)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(724, 101)
        Me.GroupBox22.TabIndex = 8
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = "耳寄り情報"
        '
        'icGood
        '
        Me.icGood.AnimeGif = Nothing
        Me.icGood.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.icGood.Filter = "画像ファイル(*.png)|*.png"
        Me.icGood.ImageName = "comment.png"
        Me.icGood.Location = New System.Drawing.Point(13, 19)
        Me.icGood.Name = "icGood"
        Me.icGood.Size = New System.Drawing.Size(697, 50)
        Me.icGood.TabIndex = 8
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(8, 78)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(46, 13)
        Me.Label30.TabIndex = 7
        Me.Label30.Text = "枠線色"
        '
        'ccGoodBorder
        '
        Me.ccGoodBorder.BackColor = System.Drawing.Color.Transparent
        Me.ccGoodBorder.ColorDialog = Me.ColorDialog
        Me.ccGoodBorder.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ccGoodBorder.Location = New System.Drawing.Point(56, 74)
        Me.ccGoodBorder.Name = "ccGoodBorder"
        Me.ccGoodBorder.Size = New System.Drawing.Size(75, 19)
        Me.ccGoodBorder.TabIndex = 6
        '
        'GroupBox21
        '
        Me.GroupBox21.Controls.Add(Me.Label26)
        Me.GroupBox21.Controls.Add(Me.ccEmphasisFont)
        Me.GroupBox21.Controls.Add(Me.Label28)
        Me.GroupBox21.Controls.Add(Me.ccEmphasisBack)
        Me.GroupBox21.Controls.Add(Me.Label29)
        Me.GroupBox21.Controls.Add(Me.ccEmphasisBorder)
        Me.GroupBox21.Location = New System.Drawing.Point(7, 61)
        Me.GroupBox21.Name = "GroupBox21"
        Me.GroupBox21.Size = New System.Drawing.Size(724, 46)
        Me.GroupBox21.TabIndex = 7
        Me.GroupBox21.TabStop = False
        Me.GroupBox21.Text = "強調項目"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(274, 22)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(46, 13)
        Me.Label26.TabIndex = 13
        Me.Label26.Text = "文字色"
        '
        'ccEmphasisFont
        '
        Me.ccEmphasisFont.BackColor = System.Drawing.Color.Transparent
        Me.ccEmphasisFont.ColorDialog = Me.ColorDialog
        Me.ccEmphasisFont.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ccEmphasisFont.Location = New System.Drawing.Point(322, 18)
        Me.ccEmphasisFont.Name = "ccEmphasisFont"
        Me.ccEmphasisFont.Size = New System.Drawing.Size(75, 19)
        Me.ccEmphasisFont.TabIndex = 12
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(8, 22)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(46, 13)
        Me.Label28.TabIndex = 11
        Me.Label28.Text = "背景色"
        '
        'ccEmphasisBack
        '
        Me.ccEmphasisBack.BackColor = System.Drawing.Color.Transparent
        Me.ccEmphasisBack.ColorDialog = Me.ColorDialog
        Me.ccEmphasisBack.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ccEmphasisBack.Location = New System.Drawing.Point(56, 18)
        Me.ccEmphasisBack.Name = "ccEmphasisBack"
        Me.ccEmphasisBack.Size = New System.Drawing.Size(75, 19)
        Me.ccEmphasisBack.TabIndex = 10
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(141, 22)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(46, 13)
        Me.Label29.TabIndex = 5
        Me.Label29.Text = "枠線色"
        '
        'ccEmphasisBorder
        '
        Me.ccEmphasisBorder.BackColor = System.Drawing.Color.Transparent
        Me.ccEmphasisBorder.ColorDialog = Me.ColorDialog
        Me.ccEmphasisBorder.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ccEmphasisBorder.Location = New System.Drawing.Point(189, 18)
        Me.ccEmphasisBorder.Name = "ccEmphasisBorder"
        Me.ccEmphasisBorder.Size = New System.Drawing.Size(75, 19)
        Me.ccEmphasisBorder.TabIndex = 4
        '
        'GroupBox20
        '
        Me.GroupBox20.Controls.Add(Me.Label25)
        Me.GroupBox20.Controls.Add(Me.ccUpperBorder)
        Me.GroupBox20.Controls.Add(Me.Label24)
        Me.GroupBox20.Controls.Add(Me.ccUpperHeadBack)
        Me.GroupBox20.Controls.Add(Me.Label27)
        Me.GroupBox20.Controls.Add(Me.ccUpperItemBack)
        Me.GroupBox20.Location = New System.Drawing.Point(7, 8)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(724, 46)
        Me.GroupBox20.TabIndex = 6
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "物件情報上段"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(336, 22)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(46, 13)
        Me.Label25.TabIndex = 13
        Me.Label25.Text = "枠線色"
        '
        'ccUpperBorder
        '
        Me.ccUpperBorder.BackColor = System.Drawing.Color.Transparent
        Me.ccUpperBorder.ColorDialog = Me.ColorDialog
        Me.ccUpperBorder.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ccUpperBorder.Location = New System.Drawing.Point(384, 18)
        Me.ccUpperBorder.Name = "ccUpperBorder"
        Me.ccUpperBorder.Size = New System.Drawing.Size(75, 19)
        Me.ccUpperBorder.TabIndex = 12
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(8, 22)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(74, 13)
        Me.Label24.TabIndex = 11
        Me.Label24.Text = "ヘッダ背景色"
        '
        'ccUpperHeadBack
        '
        Me.ccUpperHeadBack.BackColor = System.Drawing.Color.Transparent
        Me.ccUpperHeadBack.ColorDialog = Me.ColorDialog
        Me.ccUpperHeadBack.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ccUpperHeadBack.Location = New System.Drawing.Point(84, 18)
        Me.ccUpperHeadBack.Name = "ccUpperHeadBack"
        Me.ccUpperHeadBack.Size = New System.Drawing.Size(75, 19)
        Me.ccUpperHeadBack.TabIndex = 10
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(167, 22)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(85, 13)
        Me.Label27.TabIndex = 5
        Me.Label27.Text = "項目名背景色"
        '
        'ccUpperItemBack
        '
        Me.ccUpperItemBack.BackColor = System.Drawing.Color.Transparent
        Me.ccUpperItemBack.ColorDialog = Me.ColorDialog
        Me.ccUpperItemBack.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ccUpperItemBack.Location = New System.Drawing.Point(254, 18)
        Me.ccUpperItemBack.Name = "ccUpperItemBack"
        Me.ccUpperItemBack.Size = New System.Drawing.Size(75, 19)
        Me.ccUpperItemBack.TabIndex = 4
        '
        'tabDetGroup
        '
        Me.tabDetGroup.AutoScroll = True
        Me.tabDetGroup.Controls.Add(Me.GroupBox35)
        Me.tabDetGroup.Controls.Add(Me.GroupBox34)
        Me.tabDetGroup.Controls.Add(Me.GroupBox33)
        Me.tabDetGroup.Controls.Add(Me.GroupBox32)
        Me.tabDetGroup.Controls.Add(Me.GroupBox31)
        Me.tabDetGroup.Controls.Add(Me.GroupBox30)
        Me.tabDetGroup.Controls.Add(Me.GroupBox29)
        Me.tabDetGroup.Location = New System.Drawing.Point(4, 42)
        Me.tabDetGroup.Name = "tabDetGroup"
        Me.tabDetGroup.Size = New System.Drawing.Size(784, 210)
        Me.tabDetGroup.TabIndex = 5
        Me.tabDetGroup.Text = "詳細まとめ表示"
        Me.tabDetGroup.UseVisualStyleBackColor = True
        '
        'GroupBox35
        '
        Me.GroupBox35.Controls.Add(Me.Label37)
        Me.GroupBox35.Controls.Add(Me.ccDetSingleBack)
        Me.GroupBox35.Location = New System.Drawing.Point(7, 248)
        Me.GroupBox35.Name = "GroupBox35"
        Me.GroupBox35.Size = New System.Drawing.Size(597, 46)
        Me.GroupBox35.TabIndex = 17
        Me.GroupBox35.TabStop = False
        Me.GroupBox35.Text = "物件選択/単体操作"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(8, 22)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(46, 13)
        Me.Label37.TabIndex = 3
        Me.Label37.Text = "背景色"
        '
        'ccDetSingleBack
        '
        Me.ccDetSingleBack.BackColor = System.Drawing.Color.Transparent
        Me.ccDetSingleBack.ColorDialog = Me.ColorDialog
        Me.ccDetSingleBack.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ccDetSingleBack.Location = New System.Drawing.Point(56, 18)
        Me.ccDetSingleBack.Name = "ccDetSingleBack"
        Me.ccDetSingleBack.Size = New System.Drawing.Size(75, 19)
        Me.ccDetSingleBack.TabIndex = 0
        '
        'GroupBox34
        '
        Me.GroupBox34.Controls.Add(Me.Label36)
        Me.GroupBox34.Controls.Add(Me.ccDetCollectBack)
        Me.GroupBox34.Location = New System.Drawing.Point(7, 102)
        Me.GroupBox34.Name = "GroupBox34"
        Me.GroupBox34.Size = New System.Drawing.Size(597, 46)
        Me.GroupBox34.TabIndex = 16
        Me.GroupBox34.TabStop = False
        Me.GroupBox34.Text = "まとめ操作"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(8, 22)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(46, 13)
        Me.Label36.TabIndex = 3
        Me.Label36.Text = "背景色"
        '
        'ccDetCollectBack
        '
        Me.ccDetCollectBack.BackColor = System.Drawing.Color.Transparent
        Me.ccDetCollectBack.ColorDialog = Me.ColorDialog
        Me.ccDetCollectBack.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ccDetCollectBack.Location = New System.Drawing.Point(56, 18)
        Me.ccDetCollectBack.Name = "ccDetCollectBack"
        Me.ccDetCollectBack.Size = New System.Drawing.Size(75, 19)
        Me.ccDetCollectBack.TabIndex = 0
        '
        'GroupBox33
        '
        Me.GroupBox33.Controls.Add(Me.icDetFavoriteButton2)
        Me.GroupBox33.Controls.Add(Me.icDetFavoriteButton1)
        Me.GroupBox33.Location = New System.Drawing.Point(190, 154)
        Me.GroupBox33.Name = "GroupBox33"
        Me.GroupBox33.Size = New System.Drawing.Size(177, 88)
        Me.GroupBox33.TabIndex = 15
        Me.GroupBox33.TabStop = False
        Me.GroupBox33.Text = "お気に入り追加ボタン"
        '
        'icDetFavoriteButton2
        '
        Me.icDetFavoriteButton2.AnimeGif = Nothing
        Me.icDetFavoriteButton2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.icDetFavoriteButton2.Filter = "画像ファイル(*.png)|*.png"
        Me.icDetFavoriteButton2.ImageName = "one_favorite_on.png"
        Me.icDetFavoriteButton2.Location = New System.Drawing.Point(13, 51)
        Me.icDetFavoriteButton2.Name = "icDetFavoriteButton2"
        Me.icDetFavoriteButton2.Size = New System.Drawing.Size(150, 26)
        Me.icDetFavoriteButton2.TabIndex = 7
        '
        'icDetFavoriteButton1
        '
        Me.icDetFavoriteButton1.AnimeGif = Nothing
        Me.icDetFavoriteButton1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.icDetFavoriteButton1.Filter = "画像ファイル(*.png)|*.png"
        Me.icDetFavoriteButton1.ImageName = "one_favorite.png"
        Me.icDetFavoriteButton1.Location = New System.Drawing.Point(13, 19)
        Me.icDetFavoriteButton1.Name = "icDetFavoriteButton1"
        Me.icDetFavoriteButton1.Size = New System.Drawing.Size(150, 26)
        Me.icDetFavoriteButton1.TabIndex = 6
        '
        'GroupBox32
        '
        Me.GroupBox32.Controls.Add(Me.icDetInquiryButton2)
        Me.GroupBox32.Controls.Add(Me.icDetInquiryButton1)
        Me.GroupBox32.Location = New System.Drawing.Point(7, 154)
        Me.GroupBox32.Name = "GroupBox32"
        Me.GroupBox32.Size = New System.Drawing.Size(177, 88)
        Me.GroupBox32.TabIndex = 14
        Me.GroupBox32.TabStop = False
        Me.GroupBox32.Text = "お問合せボタン"
        '
        'icDetInquiryButton2
        '
        Me.icDetInquiryButton2.AnimeGif = Nothing
        Me.icDetInquiryButton2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.icDetInquiryButton2.Filter = "画像ファイル(*.png)|*.png"
        Me.icDetInquiryButton2.ImageName = "one_inquiry_on.png"
        Me.icDetInquiryButton2.Location = New System.Drawing.Point(13, 51)
        Me.icDetInquiryButton2.Name = "icDetInquiryButton2"
        Me.icDetInquiryButton2.Size = New System.Drawing.Size(150, 26)
        Me.icDetInquiryButton2.TabIndex = 7
        '
        'icDetInquiryButton1
        '
        Me.icDetInquiryButton1.AnimeGif = Nothing
        Me.icDetInquiryButton1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.icDetInquiryButton1.Filter = "画像ファイル(*.png)|*.png"
        Me.icDetInquiryButton1.ImageName = "one_inquiry.png"
        Me.icDetInquiryButton1.Location = New System.Drawing.Point(13, 19)
        Me.icDetInquiryButton1.Name = "icDetInquiryButton1"
        Me.icDetInquiryButton1.Size = New System.Drawing.Size(150, 26)
        Me.icDetInquiryButton1.TabIndex = 6
        '
        'GroupBox31
        '
        Me.GroupBox31.Controls.Add(Me.icDetCollectFavorite2)
        Me.GroupBox31.Controls.Add(Me.icDetCollectFavorite1)
        Me.GroupBox31.Location = New System.Drawing.Point(373, 8)
        Me.GroupBox31.Name = "GroupBox31"
        Me.GroupBox31.Size = New System.Drawing.Size(231, 88)
        Me.GroupBox31.TabIndex = 13
        Me.GroupBox31.TabStop = False
        Me.GroupBox31.Text = "まとめてお気に入り追加ボタン"
        '
        'icDetCollectFavorite2
        '
        Me.icDetCollectFavorite2.AnimeGif = Nothing
        Me.icDetCollectFavorite2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.icDetCollectFavorite2.Filter = "画像ファイル(*.png)|*.png"
        Me.icDetCollectFavorite2.ImageName = "all_favorite_on.png"
        Me.icDetCollectFavorite2.Location = New System.Drawing.Point(13, 51)
        Me.icDetCollectFavorite2.Name = "icDetCollectFavorite2"
        Me.icDetCollectFavorite2.Size = New System.Drawing.Size(204, 26)
        Me.icDetCollectFavorite2.TabIndex = 7
        '
        'icDetCollectFavorite1
        '
        Me.icDetCollectFavorite1.AnimeGif = Nothing
        Me.icDetCollectFavorite1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.icDetCollectFavorite1.Filter = "画像ファイル(*.png)|*.png"
        Me.icDetCollectFavorite1.ImageName = "all_favorite.png"
        Me.icDetCollectFavorite1.Location = New System.Drawing.Point(13, 19)
        Me.icDetCollectFavorite1.Name = "icDetCollectFavorite1"
        Me.icDetCollectFavorite1.Size = New System.Drawing.Size(204, 26)
        Me.icDetCollectFavorite1.TabIndex = 6
        '
        'GroupBox30
        '
        Me.GroupBox30.Controls.Add(Me.icDetCollectInquiry2)
        Me.GroupBox30.Controls.Add(Me.icDetCollectInquiry1)
        Me.GroupBox30.Location = New System.Drawing.Point(190, 8)
        Me.GroupBox30.Name = "GroupBox30"
        Me.GroupBox30.Size = New System.Drawing.Size(177, 88)
        Me.GroupBox30.TabIndex = 12
        Me.GroupBox30.TabStop = False
        Me.GroupBox30.Text = "まとめてお問合せボタン"
        '
        'icDetCollectInquiry2
        '
        Me.icDetCollectInquiry2.AnimeGif = Nothing
        Me.icDetCollectInquiry2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.icDetCollectInquiry2.Filter = "画像ファイル(*.png)|*.png"
        Me.icDetCollectInquiry2.ImageName = "all_inquiry_on.png"
        Me.icDetCollectInquiry2.Location = New System.Drawing.Point(13, 51)
        Me.icDetCollectInquiry2.Name = "icDetCollectInquiry2"
        Me.icDetCollectInquiry2.Size = New System.Drawing.Size(150, 26)
        Me.icDetCollectInquiry2.TabIndex = 7
        '
        'icDetCollectInquiry1
        '
        Me.icDetCollectInquiry1.AnimeGif = Nothing
        Me.icDetCollectInquiry1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.icDetCollectInquiry1.Filter = "画像ファイル(*.png)|*.png"
        Me.icDetCollectInquiry1.ImageName = "all_inquiry.png"
        Me.icDetCollectInquiry1.Location = New System.Drawing.Point(13, 19)
        Me.icDetCollectInquiry1.Name = "icDetCollectInquiry1"
        Me.icDetCollectInquiry1.Size = New System.Drawing.Size(150, 26)
        Me.icDetCollectInquiry1.TabIndex = 6
        '
        'GroupBox29
        '
        Me.GroupBox29.Controls.Add(Me.icDetCollectSelect2)
        Me.GroupBox29.Controls.Add(Me.icDetCollectSelect1)
        Me.GroupBox29.Location = New System.Drawing.Point(7, 8)
        Me.GroupBox29.Name = "GroupBox29"
        Me.GroupBox29.Size = New System.Drawing.Size(177, 88)
        Me.GroupBox29.TabIndex = 11
        Me.GroupBox29.TabStop = False
        Me.GroupBox29.Text = "まとめて選択ボタン"
        '
        'icDetCollectSelect2
        '
        Me.icDetCollectSelect2.AnimeGif = Nothing
        Me.icDetCollectSelect2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.icDetCollectSelect2.Filter = "画像ファイル(*.png)|*.png"
        Me.icDetCollectSelect2.ImageName = "all_check_on.png"
        Me.icDetCollectSelect2.Location = New System.Drawing.Point(13, 51)
        Me.icDetCollectSelect2.Name = "icDetCollectSelect2"
        Me.icDetCollectSelect2.Size = New System.Drawing.Size(150, 26)
        Me.icDetCollectSelect2.TabIndex = 7
        '
        'icDetCollectSelect1
        '
        Me.icDetCollectSelect1.AnimeGif = Nothing
        Me.icDetCollectSelect1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.icDetCollectSelect1.Filter = "画像ファイル(*.png)|*.png"
        Me.icDetCollectSelect1.ImageName = "all_check.png"
        Me.icDetCollectSelect1.Location = New System.Drawing.Point(13, 19)
        Me.icDetCollectSelect1.Name = "icDetCollectSelect1"
        Me.icDetCollectSelect1.Size = New System.Drawing.Size(150, 26)
        Me.icDetCollectSelect1.TabIndex = 6
        '
        'tabListItems
        '
        Me.tabListItems.AutoScroll = True
        Me.tabListItems.Controls.Add(Me.GroupBox58)
        Me.tabListItems.Controls.Add(Me.chkSyncHead)
        Me.tabListItems.Controls.Add(Me.GroupBox56)
        Me.tabListItems.Controls.Add(Me.GroupBox55)
        Me.tabListItems.Controls.Add(Me.GroupBox57)
        Me.tabListItems.Location = New System.Drawing.Point(4, 42)
        Me.tabListItems.Name = "tabListItems"
        Me.tabListItems.Size = New System.Drawing.Size(784, 210)
        Me.tabListItems.TabIndex = 11
        Me.tabListItems.Text = "表示項目(一覧)"
        Me.tabListItems.UseVisualStyleBackColor = True
        '
        'GroupBox58
        '
        Me.GroupBox58.Controls.Add(Me.cmbUnderText)
        Me.GroupBox58.Location = New System.Drawing.Point(7, 366)
        Me.GroupBox58.Name = "GroupBox58"
        Me.GroupBox58.Size = New System.Drawing.Size(148, 52)
        Me.GroupBox58.TabIndex = 18
        Me.GroupBox58.TabStop = False
        Me.GroupBox58.Text = "帯下段表示項目"
        '
        'cmbUnderText
        '
        Me.cmbUnderText.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUnderText.FormattingEnabled = True
        Me.cmbUnderText.Items.AddRange(New Object() {"特色", "Webコメント"})
        Me.cmbUnderText.Location = New System.Drawing.Point(13, 19)
        Me.cmbUnderText.Name = "cmbUnderText"
        Me.cmbUnderText.Size = New System.Drawing.Size(121, 21)
        Me.cmbUnderText.TabIndex = 0
        '
        'chkSyncHead
        '
        Me.chkSyncHead.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkSyncHead.AutoSize = True
        Me.chkSyncHead.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSyncHead.ForeColor = System.Drawing.Color.Gray
        Me.chkSyncHead.Location = New System.Drawing.Point(711, 44)
        Me.chkSyncHead.Name = "chkSyncHead"
        Me.chkSyncHead.Size = New System.Drawing.Size(45, 23)
        Me.chkSyncHead.TabIndex = 17
        Me.chkSyncHead.Text = "↑↓"
        Me.chkSyncHead.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip.SetToolTip(Me.chkSyncHead, "項目選択時の表示名称への同期/非同期を切り替えます" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "現在は非同期です")
        Me.chkSyncHead.UseVisualStyleBackColor = False
        '
        'GroupBox56
        '
        Me.GroupBox56.Controls.Add(Me.grdListItem)
        Me.GroupBox56.Location = New System.Drawing.Point(7, 217)
        Me.GroupBox56.Name = "GroupBox56"
        Me.GroupBox56.Size = New System.Drawing.Size(749, 141)
        Me.GroupBox56.TabIndex = 16
        Me.GroupBox56.TabStop = False
        Me.GroupBox56.Text = "表示項目選択"
        '
        'grdListItem
        '
        Me.grdListItem.AllowUserToAddRows = False
        Me.grdListItem.AllowUserToDeleteRows = False
        Me.grdListItem.AllowUserToResizeRows = False
        Me.grdListItem.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdListItem.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdListItem.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ItemColumn1, Me.ItemColumn2, Me.ItemColumn3, Me.ItemColumn4, Me.ItemColumn5, Me.ItemColumn6, Me.ItemColumn7})
        Me.grdListItem.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.grdListItem.Location = New System.Drawing.Point(13, 19)
        Me.grdListItem.MultiSelect = False
        Me.grdListItem.Name = "grdListItem"
        Me.grdListItem.RowHeadersWidth = 100
        Me.grdListItem.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.grdListItem.RowTemplate.Height = 21
        Me.grdListItem.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdListItem.Size = New System.Drawing.Size(723, 107)
        Me.grdListItem.TabIndex = 6
        '
        'ItemColumn1
        '
        Me.ItemColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ItemColumn1.HeaderText = "列１"
        Me.ItemColumn1.MinimumWidth = 60
        Me.ItemColumn1.Name = "ItemColumn1"
        Me.ItemColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'ItemColumn2
        '
        Me.ItemColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ItemColumn2.HeaderText = "列２"
        Me.ItemColumn2.MinimumWidth = 60
        Me.ItemColumn2.Name = "ItemColumn2"
        Me.ItemColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'ItemColumn3
        '
        Me.ItemColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ItemColumn3.HeaderText = "列３"
        Me.ItemColumn3.MinimumWidth = 60
        Me.ItemColumn3.Name = "ItemColumn3"
        Me.ItemColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'ItemColumn4
        '
        Me.ItemColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ItemColumn4.HeaderText = "列４"
        Me.ItemColumn4.MinimumWidth = 60
        Me.ItemColumn4.Name = "ItemColumn4"
        Me.ItemColumn4.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'ItemColumn5
        '
        Me.ItemColumn5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ItemColumn5.HeaderText = "列５"
        Me.ItemColumn5.MinimumWidth = 60
        Me.ItemColumn5.Name = "ItemColumn5"
        Me.ItemColumn5.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'ItemColumn6
        '
        Me.ItemColumn6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ItemColumn6.HeaderText = "列６"
        Me.ItemColumn6.MinimumWidth = 60
        Me.ItemColumn6.Name = "ItemColumn6"
        Me.ItemColumn6.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'ItemColumn7
        '
        Me.ItemColumn7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ItemColumn7.HeaderText = "列７"
        Me.ItemColumn7.MinimumWidth = 60
        Me.ItemColumn7.Name = "ItemColumn7"
        Me.ItemColumn7.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'GroupBox55
        '
        Me.GroupBox55.Controls.Add(Me.grdListHead)
        Me.GroupBox55.Controls.Add(Me.Label47)
        Me.GroupBox55.Controls.Add(Me.lblListWidth)
        Me.GroupBox55.Location = New System.Drawing.Point(7, 63)
        Me.GroupBox55.Name = "GroupBox55"
        Me.GroupBox55.Size = New System.Drawing.Size(749, 146)
        Me.GroupBox55.TabIndex = 15
        Me.GroupBox55.TabStop = False
        Me.GroupBox55.Text = "項目表示名称"
        '
        'grdListHead
        '
        Me.grdListHead.AllowUserToAddRows = False
        Me.grdListHead.AllowUserToDeleteRows = False
        Me.grdListHead.AllowUserToResizeRows = False
        Me.grdListHead.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdListHead.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdListHead.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column7})
        Me.grdListHead.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.grdListHead.Location = New System.Drawing.Point(13, 19)
        Me.grdListHead.MultiSelect = False
        Me.grdListHead.Name = "grdListHead"
        Me.grdListHead.RowHeadersWidth = 100
        Me.grdListHead.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.grdListHead.RowTemplate.Height = 21
        Me.grdListHead.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdListHead.Size = New System.Drawing.Size(723, 107)
        Me.grdListHead.TabIndex = 0
        '
        'Column1
        '
        Me.Column1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column1.HeaderText = "列１"
        Me.Column1.MinimumWidth = 60
        Me.Column1.Name = "Column1"
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column2
        '
        Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column2.HeaderText = "列２"
        Me.Column2.MinimumWidth = 60
        Me.Column2.Name = "Column2"
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column3
        '
        Me.Column3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column3.HeaderText = "列３"
        Me.Column3.MinimumWidth = 60
        Me.Column3.Name = "Column3"
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column4
        '
        Me.Column4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column4.HeaderText = "列４"
        Me.Column4.MinimumWidth = 60
        Me.Column4.Name = "Column4"
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column5
        '
        Me.Column5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column5.HeaderText = "列５"
        Me.Column5.MinimumWidth = 60
        Me.Column5.Name = "Column5"
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column6
        '
        Me.Column6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column6.HeaderText = "列６"
        Me.Column6.MinimumWidth = 60
        Me.Column6.Name = "Column6"
        Me.Column6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column7
        '
        Me.Column7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column7.HeaderText = "列７"
        Me.Column7.MinimumWidth = 60
        Me.Column7.Name = "Column7"
        Me.Column7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Label47
        '
        Me.Label47.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label47.Location = New System.Drawing.Point(585, 129)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(151, 12)
        Me.Label47.TabIndex = 9
        Me.Label47.Text = "※列幅計は最大586pxです"
        '
        'lblListWidth
        '
        Me.lblListWidth.AutoSize = True
        Me.lblListWidth.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblListWidth.ForeColor = System.Drawing.Color.Green
        Me.lblListWidth.Location = New System.Drawing.Point(11, 129)
        Me.lblListWidth.Name = "lblListWidth"
        Me.lblListWidth.Size = New System.Drawing.Size(44, 12)
        Me.lblListWidth.TabIndex = 7
        Me.lblListWidth.Text = "列幅計"
        '
        'GroupBox57
        '
        Me.GroupBox57.Controls.Add(Me.rdbItemSyubetu3)
        Me.GroupBox57.Controls.Add(Me.rdbItemSyubetu1)
        Me.GroupBox57.Controls.Add(Me.rdbItemSyubetu2)
        Me.GroupBox57.Location = New System.Drawing.Point(7, 8)
        Me.GroupBox57.Name = "GroupBox57"
        Me.GroupBox57.Size = New System.Drawing.Size(615, 49)
        Me.GroupBox57.TabIndex = 14
        Me.GroupBox57.TabStop = False
        Me.GroupBox57.Text = "設定種別"
        '
        'rdbItemSyubetu3
        '
        Me.rdbItemSyubetu3.AutoSize = True
        Me.rdbItemSyubetu3.Location = New System.Drawing.Point(247, 19)
        Me.rdbItemSyubetu3.Name = "rdbItemSyubetu3"
        Me.rdbItemSyubetu3.Size = New System.Drawing.Size(64, 17)
        Me.rdbItemSyubetu3.TabIndex = 4
        Me.rdbItemSyubetu3.TabStop = True
        Me.rdbItemSyubetu3.Text = "駐車場"
        Me.rdbItemSyubetu3.UseVisualStyleBackColor = True
        '
        'rdbItemSyubetu1
        '
        Me.rdbItemSyubetu1.AutoSize = True
        Me.rdbItemSyubetu1.Location = New System.Drawing.Point(13, 19)
        Me.rdbItemSyubetu1.Name = "rdbItemSyubetu1"
        Me.rdbItemSyubetu1.Size = New System.Drawing.Size(64, 17)
        Me.rdbItemSyubetu1.TabIndex = 1
        Me.rdbItemSyubetu1.TabStop = True
        Me.rdbItemSyubetu1.Text = "居住用"
        Me.rdbItemSyubetu1.UseVisualStyleBackColor = True
        '
        'rdbItemSyubetu2
        '
        Me.rdbItemSyubetu2.AutoSize = True
        Me.rdbItemSyubetu2.Location = New System.Drawing.Point(130, 19)
        Me.rdbItemSyubetu2.Name = "rdbItemSyubetu2"
        Me.rdbItemSyubetu2.Size = New System.Drawing.Size(64, 17)
        Me.rdbItemSyubetu2.TabIndex = 2
        Me.rdbItemSyubetu2.TabStop = True
        Me.rdbItemSyubetu2.Text = "事業用"
        Me.rdbItemSyubetu2.UseVisualStyleBackColor = True
        '
        'tabDetailItems
        '
        Me.tabDetailItems.AutoScroll = True
        Me.tabDetailItems.Controls.Add(Me.GroupBox71)
        Me.tabDetailItems.Controls.Add(Me.GroupBox65)
        Me.tabDetailItems.Controls.Add(Me.chkSyncHead2)
        Me.tabDetailItems.Controls.Add(Me.GroupBox59)
        Me.tabDetailItems.Controls.Add(Me.GroupBox60)
        Me.tabDetailItems.Controls.Add(Me.GroupBox61)
        Me.tabDetailItems.Location = New System.Drawing.Point(4, 42)
        Me.tabDetailItems.Name = "tabDetailItems"
        Me.tabDetailItems.Size = New System.Drawing.Size(784, 210)
        Me.tabDetailItems.TabIndex = 12
        Me.tabDetailItems.Text = "表示項目(詳細)"
        Me.tabDetailItems.UseVisualStyleBackColor = True
        '
        'GroupBox71
        '
        Me.GroupBox71.Controls.Add(Me.cmbTitle03)
        Me.GroupBox71.Controls.Add(Me.Label55)
        Me.GroupBox71.Controls.Add(Me.txtTitle03)
        Me.GroupBox71.Location = New System.Drawing.Point(7, 63)
        Me.GroupBox71.Name = "GroupBox71"
        Me.GroupBox71.Size = New System.Drawing.Size(416, 56)
        Me.GroupBox71.TabIndex = 24
        Me.GroupBox71.TabStop = False
        Me.GroupBox71.Text = "見出し項目追加"
        '
        'cmbTitle03
        '
        Me.cmbTitle03.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTitle03.FormattingEnabled = True
        Me.cmbTitle03.Location = New System.Drawing.Point(281, 22)
        Me.cmbTitle03.Name = "cmbTitle03"
        Me.cmbTitle03.Size = New System.Drawing.Size(121, 21)
        Me.cmbTitle03.TabIndex = 13
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(10, 25)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(46, 13)
        Me.Label55.TabIndex = 12
        Me.Label55.Text = "項目名"
        '
        'txtTitle03
        '
        Me.txtTitle03.Location = New System.Drawing.Point(57, 22)
        Me.txtTitle03.Name = "txtTitle03"
        Me.txtTitle03.Size = New System.Drawing.Size(218, 20)
        Me.txtTitle03.TabIndex = 0
        '
        'GroupBox65
        '
        Me.GroupBox65.Controls.Add(Me.grdDetailBottom)
        Me.GroupBox65.Location = New System.Drawing.Point(7, 428)
        Me.GroupBox65.Name = "GroupBox65"
        Me.GroupBox65.Size = New System.Drawing.Size(749, 476)
        Me.GroupBox65.TabIndex = 23
        Me.GroupBox65.TabStop = False
        Me.GroupBox65.Text = "表示項目(下部)"
        '
        'grdDetailBottom
        '
        Me.grdDetailBottom.AllowUserToAddRows = False
        Me.grdDetailBottom.AllowUserToDeleteRows = False
        Me.grdDetailBottom.AllowUserToResizeRows = False
        Me.grdDetailBottom.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdDetailBottom.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdDetailBottom.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DetailBottomName1, Me.DetailBottomItem1, Me.DetailBottomName2, Me.DetailBottomItem2})
        Me.grdDetailBottom.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.grdDetailBottom.Location = New System.Drawing.Point(13, 19)
        Me.grdDetailBottom.MultiSelect = False
        Me.grdDetailBottom.Name = "grdDetailBottom"
        Me.grdDetailBottom.RowHeadersVisible = False
        Me.grdDetailBottom.RowHeadersWidth = 100
        Me.grdDetailBottom.RowTemplate.Height = 21
        Me.grdDetailBottom.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdDetailBottom.Size = New System.Drawing.Size(723, 443)
        Me.grdDetailBottom.TabIndex = 0
        '
        'DetailBottomName1
        '
        Me.DetailBottomName1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DetailBottomName1.HeaderText = "名称１"
        Me.DetailBottomName1.MinimumWidth = 60
        Me.DetailBottomName1.Name = "DetailBottomName1"
        Me.DetailBottomName1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DetailBottomItem1
        '
        Me.DetailBottomItem1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DetailBottomItem1.HeaderText = "項目１"
        Me.DetailBottomItem1.MinimumWidth = 60
        Me.DetailBottomItem1.Name = "DetailBottomItem1"
        Me.DetailBottomItem1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'DetailBottomName2
        '
        Me.DetailBottomName2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DetailBottomName2.HeaderText = "名称２"
        Me.DetailBottomName2.MinimumWidth = 60
        Me.DetailBottomName2.Name = "DetailBottomName2"
        Me.DetailBottomName2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DetailBottomItem2
        '
        Me.DetailBottomItem2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DetailBottomItem2.HeaderText = "項目２"
        Me.DetailBottomItem2.MinimumWidth = 60
        Me.DetailBottomItem2.Name = "DetailBottomItem2"
        Me.DetailBottomItem2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'chkSyncHead2
        '
        Me.chkSyncHead2.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkSyncHead2.AutoSize = True
        Me.chkSyncHead2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSyncHead2.ForeColor = System.Drawing.Color.Gray
        Me.chkSyncHead2.Location = New System.Drawing.Point(711, 106)
        Me.chkSyncHead2.Name = "chkSyncHead2"
        Me.chkSyncHead2.Size = New System.Drawing.Size(45, 23)
        Me.chkSyncHead2.TabIndex = 22
        Me.chkSyncHead2.Text = "↑↓"
        Me.chkSyncHead2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip.SetToolTip(Me.chkSyncHead2, "項目選択時の表示名称への同期/非同期を切り替えます" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "現在は非同期です")
        Me.chkSyncHead2.UseVisualStyleBackColor = False
        '
        'GroupBox59
        '
        Me.GroupBox59.Controls.Add(Me.grdDetailItem)
        Me.GroupBox59.Location = New System.Drawing.Point(7, 279)
        Me.GroupBox59.Name = "GroupBox59"
        Me.GroupBox59.Size = New System.Drawing.Size(749, 141)
        Me.GroupBox59.TabIndex = 21
        Me.GroupBox59.TabStop = False
        Me.GroupBox59.Text = "表示項目選択(上部)"
        '
        'grdDetailItem
        '
        Me.grdDetailItem.AllowUserToAddRows = False
        Me.grdDetailItem.AllowUserToDeleteRows = False
        Me.grdDetailItem.AllowUserToResizeRows = False
        Me.grdDetailItem.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdDetailItem.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdDetailItem.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DetailItemCol1, Me.DetailItemCol2, Me.DetailItemCol3, Me.DetailItemCol4, Me.DetailItemCol5})
        Me.grdDetailItem.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.grdDetailItem.Location = New System.Drawing.Point(13, 19)
        Me.grdDetailItem.MultiSelect = False
        Me.grdDetailItem.Name = "grdDetailItem"
        Me.grdDetailItem.RowHeadersWidth = 100
        Me.grdDetailItem.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.grdDetailItem.RowTemplate.Height = 21
        Me.grdDetailItem.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdDetailItem.Size = New System.Drawing.Size(723, 107)
        Me.grdDetailItem.TabIndex = 6
        '
        'DetailItemCol1
        '
        Me.DetailItemCol1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DetailItemCol1.HeaderText = "列１"
        Me.DetailItemCol1.MinimumWidth = 60
        Me.DetailItemCol1.Name = "DetailItemCol1"
        Me.DetailItemCol1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'DetailItemCol2
        '
        Me.DetailItemCol2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DetailItemCol2.HeaderText = "列２"
        Me.DetailItemCol2.MinimumWidth = 60
        Me.DetailItemCol2.Name = "DetailItemCol2"
        Me.DetailItemCol2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'DetailItemCol3
        '
        Me.DetailItemCol3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DetailItemCol3.HeaderText = "列３"
        Me.DetailItemCol3.MinimumWidth = 60
        Me.DetailItemCol3.Name = "DetailItemCol3"
        Me.DetailItemCol3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'DetailItemCol4
        '
        Me.DetailItemCol4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DetailItemCol4.HeaderText = "列４"
        Me.DetailItemCol4.MinimumWidth = 60
        Me.DetailItemCol4.Name = "DetailItemCol4"
        Me.DetailItemCol4.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'DetailItemCol5
        '
        Me.DetailItemCol5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DetailItemCol5.HeaderText = "列５"
        Me.DetailItemCol5.MinimumWidth = 60
        Me.DetailItemCol5.Name = "DetailItemCol5"
        Me.DetailItemCol5.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'GroupBox60
        '
        Me.GroupBox60.Controls.Add(Me.grdDetailHead)
        Me.GroupBox60.Controls.Add(Me.Label48)
        Me.GroupBox60.Controls.Add(Me.lblListWidthDet)
        Me.GroupBox60.Location = New System.Drawing.Point(7, 125)
        Me.GroupBox60.Name = "GroupBox60"
        Me.GroupBox60.Size = New System.Drawing.Size(749, 146)
        Me.GroupBox60.TabIndex = 20
        Me.GroupBox60.TabStop = False
        Me.GroupBox60.Text = "項目表示名称(上部)"
        '
        'grdDetailHead
        '
        Me.grdDetailHead.AllowUserToAddRows = False
        Me.grdDetailHead.AllowUserToDeleteRows = False
        Me.grdDetailHead.AllowUserToResizeRows = False
        Me.grdDetailHead.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdDetailHead.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdDetailHead.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DetailHeadCol1, Me.DetailHeadCol2, Me.DetailHeadCol3, Me.DetailHeadCol4, Me.DetailHeadCol5})
        Me.grdDetailHead.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.grdDetailHead.Location = New System.Drawing.Point(13, 19)
        Me.grdDetailHead.MultiSelect = False
        Me.grdDetailHead.Name = "grdDetailHead"
        Me.grdDetailHead.RowHeadersWidth = 100
        Me.grdDetailHead.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.grdDetailHead.RowTemplate.Height = 21
        Me.grdDetailHead.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdDetailHead.Size = New System.Drawing.Size(723, 107)
        Me.grdDetailHead.TabIndex = 0
        '
        'DetailHeadCol1
        '
        Me.DetailHeadCol1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DetailHeadCol1.HeaderText = "列１"
        Me.DetailHeadCol1.MinimumWidth = 60
        Me.DetailHeadCol1.Name = "DetailHeadCol1"
        Me.DetailHeadCol1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DetailHeadCol2
        '
        Me.DetailHeadCol2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DetailHeadCol2.HeaderText = "列２"
        Me.DetailHeadCol2.MinimumWidth = 60
        Me.DetailHeadCol2.Name = "DetailHeadCol2"
        Me.DetailHeadCol2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DetailHeadCol3
        '
        Me.DetailHeadCol3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DetailHeadCol3.HeaderText = "列３"
        Me.DetailHeadCol3.MinimumWidth = 60
        Me.DetailHeadCol3.Name = "DetailHeadCol3"
        Me.DetailHeadCol3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DetailHeadCol4
        '
        Me.DetailHeadCol4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DetailHeadCol4.HeaderText = "列４"
        Me.DetailHeadCol4.MinimumWidth = 60
        Me.DetailHeadCol4.Name = "DetailHeadCol4"
        Me.DetailHeadCol4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DetailHeadCol5
        '
        Me.DetailHeadCol5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DetailHeadCol5.HeaderText = "列５"
        Me.DetailHeadCol5.MinimumWidth = 60
        Me.DetailHeadCol5.Name = "DetailHeadCol5"
        Me.DetailHeadCol5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Label48
        '
        Me.Label48.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label48.Location = New System.Drawing.Point(585, 129)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(151, 12)
        Me.Label48.TabIndex = 9
        Me.Label48.Text = "※列幅計は最大875pxです"
        '
        'lblListWidthDet
        '
        Me.lblListWidthDet.AutoSize = True
        Me.lblListWidthDet.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblListWidthDet.ForeColor = System.Drawing.Color.Green
        Me.lblListWidthDet.Location = New System.Drawing.Point(11, 129)
        Me.lblListWidthDet.Name = "lblListWidthDet"
        Me.lblListWidthDet.Size = New System.Drawing.Size(44, 12)
        Me.lblListWidthDet.TabIndex = 7
        Me.lblListWidthDet.Text = "列幅計"
        '
        'GroupBox61
        '
        Me.GroupBox61.Controls.Add(Me.rdbItemSyubetuDet3)
        Me.GroupBox61.Controls.Add(Me.rdbItemSyubetuDet1)
        Me.GroupBox61.Controls.Add(Me.rdbItemSyubetuDet2)
        Me.GroupBox61.Location = New System.Drawing.Point(7, 8)
        Me.GroupBox61.Name = "GroupBox61"
        Me.GroupBox61.Size = New System.Drawing.Size(615, 49)
        Me.GroupBox61.TabIndex = 19
        Me.GroupBox61.TabStop = False
        Me.GroupBox61.Text = "設定種別"
        '
        'rdbItemSyubetuDet3
        '
        Me.rdbItemSyubetuDet3.AutoSize = True
        Me.rdbItemSyubetuDet3.Location = New System.Drawing.Point(247, 19)
        Me.rdbItemSyubetuDet3.Name = "rdbItemSyubetuDet3"
        Me.rdbItemSyubetuDet3.Size = New System.Drawing.Size(64, 17)
        Me.rdbItemSyubetuDet3.TabIndex = 4
        Me.rdbItemSyubetuDet3.TabStop = True
        Me.rdbItemSyubetuDet3.Text = "駐車場"
        Me.rdbItemSyubetuDet3.UseVisualStyleBackColor = True
        '
        'rdbItemSyubetuDet1
        '
        Me.rdbItemSyubetuDet1.AutoSize = True
        Me.rdbItemSyubetuDet1.Location = New System.Drawing.Point(13, 19)
        Me.rdbItemSyubetuDet1.Name = "rdbItemSyubetuDet1"
        Me.rdbItemSyubetuDet1.Size = New System.Drawing.Size(64, 17)
        Me.rdbItemSyubetuDet1.TabIndex = 1
        Me.rdbItemSyubetuDet1.TabStop = True
        Me.rdbItemSyubetuDet1.Text = "居住用"
        Me.rdbItemSyubetuDet1.UseVisualStyleBackColor = True
        '
        'rdbItemSyubetuDet2
        '
        Me.rdbItemSyubetuDet2.AutoSize = True
        Me.rdbItemSyubetuDet2.Location = New System.Drawing.Point(130, 19)
        Me.rdbItemSyubetuDet2.Name = "rdbItemSyubetuDet2"
        Me.rdbItemSyubetuDet2.Size = New System.Drawing.Size(64, 17)
        Me.rdbItemSyubetuDet2.TabIndex = 2
        Me.rdbItemSyubetuDet2.TabStop = True
        Me.rdbItemSyubetuDet2.Text = "事業用"
        Me.rdbItemSyubetuDet2.UseVisualStyleBackColor = True
        '
        'tabOther
        '
        Me.tabOther.AutoScroll = True
        Me.tabOther.Controls.Add(Me.GroupBox82)
        Me.tabOther.Controls.Add(Me.GroupBox52)
        Me.tabOther.Controls.Add(Me.GroupBox51)
        Me.tabOther.Controls.Add(Me.GroupBox47)
        Me.tabOther.Controls.Add(Me.GroupBox46)
        Me.tabOther.Controls.Add(Me.GroupBox45)
        Me.tabOther.Controls.Add(Me.GroupBox44)
        Me.tabOther.Controls.Add(Me.GroupBox43)
        Me.tabOther.Controls.Add(Me.GroupBox42)
        Me.tabOther.Controls.Add(Me.GroupBox41)
        Me.tabOther.Controls.Add(Me.GroupBox40)
        Me.tabOther.Location = New System.Drawing.Point(4, 42)
        Me.tabOther.Name = "tabOther"
        Me.tabOther.Size = New System.Drawing.Size(784, 210)
        Me.tabOther.TabIndex = 6
        Me.tabOther.Text = "その他"
        Me.tabOther.UseVisualStyleBackColor = True
        '
        'GroupBox82
        '
        Me.GroupBox82.Controls.Add(Me.Label65)
        Me.GroupBox82.Controls.Add(Me.ccRecommendFont)
        Me.GroupBox82.Controls.Add(Me.ccRecommendBack)
        Me.GroupBox82.Controls.Add(Me.Label64)
        Me.GroupBox82.Location = New System.Drawing.Point(7, 307)
        Me.GroupBox82.Name = "GroupBox82"
        Me.GroupBox82.Size = New System.Drawing.Size(611, 46)
        Me.GroupBox82.TabIndex = 27
        Me.GroupBox82.TabStop = False
        Me.GroupBox82.Text = "お勧め物件"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(141, 22)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(46, 13)
        Me.Label65.TabIndex = 7
        Me.Label65.Text = "文字色"
        '
        'ccRecommendFont
        '
        Me.ccRecommendFont.BackColor = System.Drawing.Color.Transparent
        Me.ccRecommendFont.ColorDialog = Me.ColorDialog
        Me.ccRecommendFont.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ccRecommendFont.Location = New System.Drawing.Point(189, 18)
        Me.ccRecommendFont.Name = "ccRecommendFont"
        Me.ccRecommendFont.Size = New System.Drawing.Size(75, 19)
        Me.ccRecommendFont.TabIndex = 6
        '
        'ccRecommendBack
        '
        Me.ccRecommendBack.BackColor = System.Drawing.Color.Transparent
        Me.ccRecommendBack.ColorDialog = Me.ColorDialog
        Me.ccRecommendBack.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ccRecommendBack.Location = New System.Drawing.Point(56, 18)
        Me.ccRecommendBack.Name = "ccRecommendBack"
        Me.ccRecommendBack.Size = New System.Drawing.Size(75, 19)
        Me.ccRecommendBack.TabIndex = 1
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(7, 22)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(46, 13)
        Me.Label64.TabIndex = 0
        Me.Label64.Text = "背景色"
        '
        'GroupBox52
        '
        Me.GroupBox52.Controls.Add(Me.txtArea)
        Me.GroupBox52.Location = New System.Drawing.Point(7, 467)
        Me.GroupBox52.Name = "GroupBox52"
        Me.GroupBox52.Size = New System.Drawing.Size(611, 46)
        Me.GroupBox52.TabIndex = 24
        Me.GroupBox52.TabStop = False
        Me.GroupBox52.Text = "SEOエリア名"
        '
        'txtArea
        '
        Me.txtArea.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtArea.Location = New System.Drawing.Point(10, 18)
        Me.txtArea.Name = "txtArea"
        Me.txtArea.Size = New System.Drawing.Size(590, 20)
        Me.txtArea.TabIndex = 0
        '
        'GroupBox51
        '
        Me.GroupBox51.Controls.Add(Me.txtCompany)

    End Sub


End Class
