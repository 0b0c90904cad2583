Partial Class frmDesign
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeSmartphoneAndFooterTabs()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDesign))
        Me.GroupBox51.Location = New System.Drawing.Point(7, 415)
        Me.GroupBox51.Name = "GroupBox51"
        Me.GroupBox51.Size = New System.Drawing.Size(611, 46)
        Me.GroupBox51.TabIndex = 23
        Me.GroupBox51.TabStop = False
        Me.GroupBox51.Text = "会社名"
        '
        'txtCompany
        '
        Me.txtCompany.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtCompany.Location = New System.Drawing.Point(10, 18)
        Me.txtCompany.Name = "txtCompany"
        Me.txtCompany.Size = New System.Drawing.Size(590, 20)
        Me.txtCompany.TabIndex = 0
        '
        'GroupBox47
        '
        Me.GroupBox47.Controls.Add(Me.icImgAnime)
        Me.GroupBox47.Location = New System.Drawing.Point(139, 60)
        Me.GroupBox47.Name = "GroupBox47"
        Me.GroupBox47.Size = New System.Drawing.Size(126, 123)
        Me.GroupBox47.TabIndex = 22
        Me.GroupBox47.TabStop = False
        Me.GroupBox47.Text = "画像読込アニメGIF"
        '
        'icImgAnime
        '
        Me.icImgAnime.AnimeGif = "loading_delay.gif"
        Me.icImgAnime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.icImgAnime.Filter = "画像ファイル(*.gif)|*.gif"
        Me.icImgAnime.ImageName = ""
        Me.icImgAnime.Location = New System.Drawing.Point(13, 19)
        Me.icImgAnime.Name = "icImgAnime"
        Me.icImgAnime.Size = New System.Drawing.Size(100, 90)
        Me.icImgAnime.TabIndex = 6
        '
        'GroupBox46
        '
        Me.GroupBox46.Controls.Add(Me.icSearchAnime)
        Me.GroupBox46.Location = New System.Drawing.Point(7, 60)
        Me.GroupBox46.Name = "GroupBox46"
        Me.GroupBox46.Size = New System.Drawing.Size(126, 123)
        Me.GroupBox46.TabIndex = 21
        Me.GroupBox46.TabStop = False
        Me.GroupBox46.Text = "検索中アニメGIF"
        '
        'icSearchAnime
        '
        Me.icSearchAnime.AnimeGif = "loading3.gif"
        Me.icSearchAnime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.icSearchAnime.Filter = "画像ファイル(*.gif)|*.gif"
        Me.icSearchAnime.ImageName = ""
        Me.icSearchAnime.Location = New System.Drawing.Point(13, 19)
        Me.icSearchAnime.Name = "icSearchAnime"
        Me.icSearchAnime.Size = New System.Drawing.Size(100, 90)
        Me.icSearchAnime.TabIndex = 6
        '
        'GroupBox45
        '
        Me.GroupBox45.Controls.Add(Me.Label44)
        Me.GroupBox45.Controls.Add(Me.icFavicon)
        Me.GroupBox45.Location = New System.Drawing.Point(7, 361)
        Me.GroupBox45.Name = "GroupBox45"
        Me.GroupBox45.Size = New System.Drawing.Size(611, 48)
        Me.GroupBox45.TabIndex = 20
        Me.GroupBox45.TabStop = False
        Me.GroupBox45.Text = "favicon"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label44.Location = New System.Drawing.Point(33, 23)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(570, 12)
        Me.Label44.TabIndex = 7
        Me.Label44.Text = "※ブラウザのタブやアドレスバーに表示されるアイコンです。16×16ピクセルのアイコン(*.ico)を設" & _
            "定してください。"
        '
        'icFavicon
        '
        Me.icFavicon.AnimeGif = Nothing
        Me.icFavicon.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.icFavicon.Filter = "アイコンファイル(*.ico)|*.ico"
        Me.icFavicon.ImageName = "favicon.ico"
        Me.icFavicon.Location = New System.Drawing.Point(13, 19)
        Me.icFavicon.Name = "icFavicon"
        Me.icFavicon.Size = New System.Drawing.Size(18, 18)
        Me.icFavicon.TabIndex = 6
        '
        'GroupBox44
        '
        Me.GroupBox44.Controls.Add(Me.ccPriceFont)
        Me.GroupBox44.Location = New System.Drawing.Point(7, 8)
        Me.GroupBox44.Name = "GroupBox44"
        Me.GroupBox44.Size = New System.Drawing.Size(958, 46)
        Me.GroupBox44.TabIndex = 19
        Me.GroupBox44.TabStop = False
        Me.GroupBox44.Text = "賃料文字色"
        '
        'ccPriceFont
        '
        Me.ccPriceFont.BackColor = System.Drawing.Color.Transparent
        Me.ccPriceFont.ColorDialog = Me.ColorDialog
        Me.ccPriceFont.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ccPriceFont.Location = New System.Drawing.Point(10, 18)
        Me.ccPriceFont.Name = "ccPriceFont"
        Me.ccPriceFont.Size = New System.Drawing.Size(75, 19)
        Me.ccPriceFont.TabIndex = 0
        '
        'GroupBox43
        '
        Me.GroupBox43.Controls.Add(Me.Label43)
        Me.GroupBox43.Controls.Add(Me.icRecommend)
        Me.GroupBox43.Location = New System.Drawing.Point(7, 208)
        Me.GroupBox43.Name = "GroupBox43"
        Me.GroupBox43.Size = New System.Drawing.Size(958, 90)
        Me.GroupBox43.TabIndex = 18
        Me.GroupBox43.TabStop = False
        Me.GroupBox43.Text = "お勧め物件見出し"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label43.Location = New System.Drawing.Point(11, 72)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(199, 12)
        Me.Label43.TabIndex = 7
        Me.Label43.Text = "※横幅930ピクセル以内を推奨します"
        '
        'icRecommend
        '
        Me.icRecommend.AnimeGif = Nothing
        Me.icRecommend.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.icRecommend.Filter = "画像ファイル(*.png)|*.png"
        Me.icRecommend.ImageName = "recommend.png"
        Me.icRecommend.Location = New System.Drawing.Point(13, 19)
        Me.icRecommend.Name = "icRecommend"
        Me.icRecommend.Size = New System.Drawing.Size(932, 48)
        Me.icRecommend.TabIndex = 6
        '
        'GroupBox42
        '
        Me.GroupBox42.Controls.Add(Me.ccOtherBorder)
        Me.GroupBox42.Location = New System.Drawing.Point(271, 156)
        Me.GroupBox42.Name = "GroupBox42"
        Me.GroupBox42.Size = New System.Drawing.Size(498, 46)
        Me.GroupBox42.TabIndex = 17
        Me.GroupBox42.TabStop = False
        Me.GroupBox42.Text = "枠線色"
        '
        'ccOtherBorder
        '
        Me.ccOtherBorder.BackColor = System.Drawing.Color.Transparent
        Me.ccOtherBorder.ColorDialog = Me.ColorDialog
        Me.ccOtherBorder.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ccOtherBorder.Location = New System.Drawing.Point(10, 18)
        Me.ccOtherBorder.Name = "ccOtherBorder"
        Me.ccOtherBorder.Size = New System.Drawing.Size(75, 19)
        Me.ccOtherBorder.TabIndex = 0
        '
        'GroupBox41
        '
        Me.GroupBox41.Controls.Add(Me.Label42)
        Me.GroupBox41.Controls.Add(Me.icNearShow)
        Me.GroupBox41.Location = New System.Drawing.Point(523, 60)
        Me.GroupBox41.Name = "GroupBox41"
        Me.GroupBox41.Size = New System.Drawing.Size(246, 90)
        Me.GroupBox41.TabIndex = 15
        Me.GroupBox41.TabStop = False
        Me.GroupBox41.Text = "最近見た物件見出し"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label42.Location = New System.Drawing.Point(11, 70)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(199, 12)
        Me.Label42.TabIndex = 7
        Me.Label42.Text = "※横幅218ピクセル以内を推奨します"
        '
        'icNearShow
        '
        Me.icNearShow.AnimeGif = Nothing
        Me.icNearShow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.icNearShow.Filter = "画像ファイル(*.png)|*.png"
        Me.icNearShow.ImageName = "near_view.png"
        Me.icNearShow.Location = New System.Drawing.Point(13, 19)
        Me.icNearShow.Name = "icNearShow"
        Me.icNearShow.Size = New System.Drawing.Size(220, 46)
        Me.icNearShow.TabIndex = 6
        '
        'GroupBox40
        '
        Me.GroupBox40.Controls.Add(Me.Label41)
        Me.GroupBox40.Controls.Add(Me.icRankTitle)
        Me.GroupBox40.Location = New System.Drawing.Point(271, 60)
        Me.GroupBox40.Name = "GroupBox40"
        Me.GroupBox40.Size = New System.Drawing.Size(246, 90)
        Me.GroupBox40.TabIndex = 14
        Me.GroupBox40.TabStop = False
        Me.GroupBox40.Text = "ランキング見出し"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label41.Location = New System.Drawing.Point(11, 70)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(199, 12)
        Me.Label41.TabIndex = 7
        Me.Label41.Text = "※横幅218ピクセル以内を推奨します"
        '
        'icRankTitle
        '
        Me.icRankTitle.AnimeGif = Nothing
        Me.icRankTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.icRankTitle.Filter = "画像ファイル(*.png)|*.png"
        Me.icRankTitle.ImageName = "ranking.png"
        Me.icRankTitle.Location = New System.Drawing.Point(13, 19)
        Me.icRankTitle.Name = "icRankTitle"
        Me.icRankTitle.Size = New System.Drawing.Size(220, 46)
        Me.icRankTitle.TabIndex = 6
        '
        'tabCustom
        '
        Me.tabCustom.Controls.Add(Me.Label46)
        Me.tabCustom.Controls.Add(Me.txtCustomFooter)
        Me.tabCustom.Location = New System.Drawing.Point(4, 42)
        Me.tabCustom.Name = "tabCustom"
        Me.tabCustom.Padding = New System.Windows.Forms.Padding(3)
        Me.tabCustom.Size = New System.Drawing.Size(784, 210)
        Me.tabCustom.TabIndex = 9
        Me.tabCustom.Text = "カスタムフッタ"
        Me.tabCustom.UseVisualStyleBackColor = True
        '
        'Label46
        '
        Me.Label46.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label46.Location = New System.Drawing.Point(7, 193)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(269, 12)
        Me.Label46.TabIndex = 8
        Me.Label46.Text = "※HTMLソースを貼り付けるか直接入力してください"
        '
        'txtCustomFooter
        '
        Me.txtCustomFooter.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCustomFooter.Location = New System.Drawing.Point(7, 6)
        Me.txtCustomFooter.Multiline = True
        Me.txtCustomFooter.Name = "txtCustomFooter"
        Me.txtCustomFooter.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtCustomFooter.Size = New System.Drawing.Size(768, 182)
        Me.txtCustomFooter.TabIndex = 0
        '
        'tabSMF
        '
        Me.tabSMF.AutoScroll = True
        Me.tabSMF.Controls.Add(Me.GroupBox75)
        Me.tabSMF.Controls.Add(Me.GroupBox53)
        Me.tabSMF.Controls.Add(Me.GroupBox50)
        Me.tabSMF.Location = New System.Drawing.Point(4, 42)
        Me.tabSMF.Name = "tabSMF"
        Me.tabSMF.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSMF.Size = New System.Drawing.Size(784, 210)
        Me.tabSMF.TabIndex = 8
        Me.tabSMF.Text = "スマートフォン"
        Me.tabSMF.UseVisualStyleBackColor = True
        '
        'GroupBox75
        '
        Me.GroupBox75.Controls.Add(Me.chkSlideToggle)
        Me.GroupBox75.Location = New System.Drawing.Point(7, 178)
        Me.GroupBox75.Name = "GroupBox75"
        Me.GroupBox75.Size = New System.Drawing.Size(527, 46)
        Me.GroupBox75.TabIndex = 26
        Me.GroupBox75.TabStop = False
        Me.GroupBox75.Text = "沿線・駅(地域・地区)情報"
        '
        'chkSlideToggle
        '
        Me.chkSlideToggle.AutoSize = True
        Me.chkSlideToggle.Location = New System.Drawing.Point(10, 19)
        Me.chkSlideToggle.Name = "chkSlideToggle"
        Me.chkSlideToggle.Size = New System.Drawing.Size(374, 17)
        Me.chkSlideToggle.TabIndex = 0
        Me.chkSlideToggle.Text = "ページ表示時、沿線(地域)のスライドを展開して駅(地区)を表示する"
        Me.chkSlideToggle.UseVisualStyleBackColor = True
        '
        'GroupBox53
        '
        Me.GroupBox53.Controls.Add(Me.chkCode)
        Me.GroupBox53.Controls.Add(Me.txtTel)
        Me.GroupBox53.Location = New System.Drawing.Point(7, 122)
        Me.GroupBox53.Name = "GroupBox53"
        Me.GroupBox53.Size = New System.Drawing.Size(527, 46)
        Me.GroupBox53.TabIndex = 24
        Me.GroupBox53.TabStop = False
        Me.GroupBox53.Text = "問合せ電話番号"
        '
        'chkCode
        '
        Me.chkCode.AutoSize = True
        Me.chkCode.Location = New System.Drawing.Point(182, 21)
        Me.chkCode.Name = "chkCode"
        Me.chkCode.Size = New System.Drawing.Size(185, 17)
        Me.chkCode.TabIndex = 2
        Me.chkCode.Text = "問合せに物件コードを表示する"
        Me.chkCode.UseVisualStyleBackColor = True
        '
        'txtTel
        '
        Me.txtTel.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTel.Location = New System.Drawing.Point(10, 18)
        Me.txtTel.MaxLength = 20
        Me.txtTel.Name = "txtTel"
        Me.txtTel.Size = New System.Drawing.Size(143, 20)
        Me.txtTel.TabIndex = 0
        '
        'GroupBox50
        '
        Me.GroupBox50.Controls.Add(Me.icSmfHead)
        Me.GroupBox50.Controls.Add(Me.Label45)
        Me.GroupBox50.Location = New System.Drawing.Point(7, 8)
        Me.GroupBox50.Name = "GroupBox50"
        Me.GroupBox50.Size = New System.Drawing.Size(527, 108)
        Me.GroupBox50.TabIndex = 7
        Me.GroupBox50.TabStop = False
        Me.GroupBox50.Text = "ヘッダ画像"
        '
        'icSmfHead
        '
        Me.icSmfHead.AnimeGif = Nothing
        Me.icSmfHead.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.icSmfHead.ImageName = "search-img.png"
        Me.icSmfHead.Location = New System.Drawing.Point(13, 24)
        Me.icSmfHead.Name = "icSmfHead"
        Me.icSmfHead.Size = New System.Drawing.Size(500, 62)
        Me.icSmfHead.TabIndex = 8
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label45.Location = New System.Drawing.Point(11, 89)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(192, 12)
        Me.Label45.TabIndex = 4
        Me.Label45.Text = "※縦幅60ピクセル以内を推奨します"
        '
        'tabListItemsSMF
        '
        Me.tabListItemsSMF.AutoScroll = True
        Me.tabListItemsSMF.Controls.Add(Me.GroupBox80)
        Me.tabListItemsSMF.Controls.Add(Me.chkSyncHead3)
        Me.tabListItemsSMF.Controls.Add(Me.GroupBox62)
        Me.tabListItemsSMF.Controls.Add(Me.GroupBox63)
        Me.tabListItemsSMF.Location = New System.Drawing.Point(4, 42)
        Me.tabListItemsSMF.Name = "tabListItemsSMF"
        Me.tabListItemsSMF.Size = New System.Drawing.Size(784, 210)
        Me.tabListItemsSMF.TabIndex = 13
        Me.tabListItemsSMF.Text = "表示項目(一覧)(S)"
        Me.tabListItemsSMF.UseVisualStyleBackColor = True
        '
        'GroupBox80
        '
        Me.GroupBox80.Controls.Add(Me.cmbListTitleSMF)
        Me.GroupBox80.Controls.Add(Me.Label62)
        Me.GroupBox80.Controls.Add(Me.txtListTitleSMF)
        Me.GroupBox80.Location = New System.Drawing.Point(7, 63)
        Me.GroupBox80.Name = "GroupBox80"
        Me.GroupBox80.Size = New System.Drawing.Size(416, 56)
        Me.GroupBox80.TabIndex = 20
        Me.GroupBox80.TabStop = False
        Me.GroupBox80.Text = "見出し項目"
        '
        'cmbListTitleSMF
        '
        Me.cmbListTitleSMF.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbListTitleSMF.FormattingEnabled = True
        Me.cmbListTitleSMF.Items.AddRange(New Object() {"物件名", "住所1"})
        Me.cmbListTitleSMF.Location = New System.Drawing.Point(281, 22)
        Me.cmbListTitleSMF.Name = "cmbListTitleSMF"
        Me.cmbListTitleSMF.Size = New System.Drawing.Size(121, 21)
        Me.cmbListTitleSMF.TabIndex = 13
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(10, 25)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(46, 13)
        Me.Label62.TabIndex = 12
        Me.Label62.Text = "項目名"
        '
        'txtListTitleSMF
        '
        Me.txtListTitleSMF.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtListTitleSMF.Location = New System.Drawing.Point(57, 22)
        Me.txtListTitleSMF.MaxLength = 10
        Me.txtListTitleSMF.Name = "txtListTitleSMF"
        Me.txtListTitleSMF.Size = New System.Drawing.Size(218, 20)
        Me.txtListTitleSMF.TabIndex = 0
        '
        'chkSyncHead3
        '
        Me.chkSyncHead3.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkSyncHead3.AutoSize = True
        Me.chkSyncHead3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSyncHead3.ForeColor = System.Drawing.Color.Gray
        Me.chkSyncHead3.Location = New System.Drawing.Point(711, 99)
        Me.chkSyncHead3.Name = "chkSyncHead3"
        Me.chkSyncHead3.Size = New System.Drawing.Size(45, 23)
        Me.chkSyncHead3.TabIndex = 16
        Me.chkSyncHead3.Text = "↑↓"
        Me.chkSyncHead3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip.SetToolTip(Me.chkSyncHead3, "項目選択時の表示名称への同期/非同期を切り替えます" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "現在は非同期です")
        Me.chkSyncHead3.UseVisualStyleBackColor = False
        '
        'GroupBox62
        '
        Me.GroupBox62.Controls.Add(Me.grdListItemSMF)
        Me.GroupBox62.Location = New System.Drawing.Point(7, 128)
        Me.GroupBox62.Name = "GroupBox62"
        Me.GroupBox62.Size = New System.Drawing.Size(749, 141)
        Me.GroupBox62.TabIndex = 15
        Me.GroupBox62.TabStop = False
        Me.GroupBox62.Text = "表示項目"
        '
        'grdListItemSMF
        '
        Me.grdListItemSMF.AllowUserToAddRows = False
        Me.grdListItemSMF.AllowUserToDeleteRows = False
        Me.grdListItemSMF.AllowUserToResizeRows = False
        Me.grdListItemSMF.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdListItemSMF.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdListItemSMF.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.smfListName1, Me.smfListItem1, Me.smfListName2, Me.smfListItem2, Me.smfListName3, Me.smfListItem3, Me.smfListName4, Me.smfListItem4})
        Me.grdListItemSMF.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.grdListItemSMF.Location = New System.Drawing.Point(13, 19)
        Me.grdListItemSMF.MultiSelect = False
        Me.grdListItemSMF.Name = "grdListItemSMF"
        Me.grdListItemSMF.RowHeadersVisible = False
        Me.grdListItemSMF.RowHeadersWidth = 100
        Me.grdListItemSMF.RowTemplate.Height = 21
        Me.grdListItemSMF.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdListItemSMF.Size = New System.Drawing.Size(723, 107)
        Me.grdListItemSMF.TabIndex = 0
        '
        'smfListName1
        '
        Me.smfListName1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.smfListName1.HeaderText = "名称１"
        Me.smfListName1.MinimumWidth = 60
        Me.smfListName1.Name = "smfListName1"
        Me.smfListName1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'smfListItem1
        '
        Me.smfListItem1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.smfListItem1.HeaderText = "項目１"
        Me.smfListItem1.MinimumWidth = 60
        Me.smfListItem1.Name = "smfListItem1"
        Me.smfListItem1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'smfListName2
        '
        Me.smfListName2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.smfListName2.HeaderText = "名称２"
        Me.smfListName2.MinimumWidth = 60
        Me.smfListName2.Name = "smfListName2"
        Me.smfListName2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'smfListItem2
        '
        Me.smfListItem2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.smfListItem2.HeaderText = "項目２"
        Me.smfListItem2.MinimumWidth = 60
        Me.smfListItem2.Name = "smfListItem2"
        Me.smfListItem2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'smfListName3
        '
        Me.smfListName3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.smfListName3.HeaderText = "名称３"
        Me.smfListName3.MinimumWidth = 60
        Me.smfListName3.Name = "smfListName3"
        Me.smfListName3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'smfListItem3
        '
        Me.smfListItem3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.smfListItem3.HeaderText = "項目３"
        Me.smfListItem3.MinimumWidth = 60
        Me.smfListItem3.Name = "smfListItem3"
        Me.smfListItem3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'smfListName4
        '
        Me.smfListName4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.smfListName4.HeaderText = "名称４"
        Me.smfListName4.MinimumWidth = 60
        Me.smfListName4.Name = "smfListName4"
        Me.smfListName4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'smfListItem4
        '
        Me.smfListItem4.HeaderText = "項目４"
        Me.smfListItem4.Name = "smfListItem4"
        Me.smfListItem4.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'GroupBox63
        '
        Me.GroupBox63.Controls.Add(Me.rdbItemSyubetuS3)
        Me.GroupBox63.Controls.Add(Me.rdbItemSyubetuS1)
        Me.GroupBox63.Controls.Add(Me.rdbItemSyubetuS2)
        Me.GroupBox63.Location = New System.Drawing.Point(7, 8)
        Me.GroupBox63.Name = "GroupBox63"
        Me.GroupBox63.Size = New System.Drawing.Size(615, 49)
        Me.GroupBox63.TabIndex = 14
        Me.GroupBox63.TabStop = False
        Me.GroupBox63.Text = "設定種別"
        '
        'rdbItemSyubetuS3
        '
        Me.rdbItemSyubetuS3.AutoSize = True
        Me.rdbItemSyubetuS3.Location = New System.Drawing.Point(247, 19)
        Me.rdbItemSyubetuS3.Name = "rdbItemSyubetuS3"
        Me.rdbItemSyubetuS3.Size = New System.Drawing.Size(64, 17)
        Me.rdbItemSyubetuS3.TabIndex = 4
        Me.rdbItemSyubetuS3.TabStop = True
        Me.rdbItemSyubetuS3.Text = "駐車場"
        Me.rdbItemSyubetuS3.UseVisualStyleBackColor = True
        '
        'rdbItemSyubetuS1
        '
        Me.rdbItemSyubetuS1.AutoSize = True
        Me.rdbItemSyubetuS1.Location = New System.Drawing.Point(13, 19)
        Me.rdbItemSyubetuS1.Name = "rdbItemSyubetuS1"
        Me.rdbItemSyubetuS1.Size = New System.Drawing.Size(64, 17)
        Me.rdbItemSyubetuS1.TabIndex = 1
        Me.rdbItemSyubetuS1.TabStop = True
        Me.rdbItemSyubetuS1.Text = "居住用"
        Me.rdbItemSyubetuS1.UseVisualStyleBackColor = True
        '
        'rdbItemSyubetuS2
        '
        Me.rdbItemSyubetuS2.AutoSize = True
        Me.rdbItemSyubetuS2.Location = New System.Drawing.Point(130, 19)
        Me.rdbItemSyubetuS2.Name = "rdbItemSyubetuS2"
        Me.rdbItemSyubetuS2.Size = New System.Drawing.Size(64, 17)
        Me.rdbItemSyubetuS2.TabIndex = 2
        Me.rdbItemSyubetuS2.TabStop = True
        Me.rdbItemSyubetuS2.Text = "事業用"
        Me.rdbItemSyubetuS2.UseVisualStyleBackColor = True
        '
        'tabDetailItemsSMF
        '
        Me.tabDetailItemsSMF.AutoScroll = True
        Me.tabDetailItemsSMF.Controls.Add(Me.GroupBox83)
        Me.tabDetailItemsSMF.Controls.Add(Me.GroupBox81)
        Me.tabDetailItemsSMF.Controls.Add(Me.chkSyncHead4)
        Me.tabDetailItemsSMF.Controls.Add(Me.GroupBox64)
        Me.tabDetailItemsSMF.Controls.Add(Me.GroupBox70)
        Me.tabDetailItemsSMF.Location = New System.Drawing.Point(4, 42)
        Me.tabDetailItemsSMF.Name = "tabDetailItemsSMF"
        Me.tabDetailItemsSMF.Size = New System.Drawing.Size(784, 210)
        Me.tabDetailItemsSMF.TabIndex = 14
        Me.tabDetailItemsSMF.Text = "表示項目(詳細)(S)"
        Me.tabDetailItemsSMF.UseVisualStyleBackColor = True
        '
        'GroupBox83
        '
        Me.GroupBox83.Controls.Add(Me.Label66)
        Me.GroupBox83.Controls.Add(Me.cmbDetailCommentSMF)
        Me.GroupBox83.Location = New System.Drawing.Point(429, 63)
        Me.GroupBox83.Name = "GroupBox83"
        Me.GroupBox83.Size = New System.Drawing.Size(193, 56)
        Me.GroupBox83.TabIndex = 23
        Me.GroupBox83.TabStop = False
        Me.GroupBox83.Text = "コメント追加"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(6, 25)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(33, 13)
        Me.Label66.TabIndex = 1
        Me.Label66.Text = "項目"
        '
        'cmbDetailCommentSMF
        '
        Me.cmbDetailCommentSMF.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDetailCommentSMF.FormattingEnabled = True
        Me.cmbDetailCommentSMF.Items.AddRange(New Object() {"", "特色", "Webコメント", "携帯Webコメント"})
        Me.cmbDetailCommentSMF.Location = New System.Drawing.Point(45, 22)
        Me.cmbDetailCommentSMF.Name = "cmbDetailCommentSMF"
        Me.cmbDetailCommentSMF.Size = New System.Drawing.Size(121, 21)
        Me.cmbDetailCommentSMF.TabIndex = 0
        '
        'GroupBox81
        '
        Me.GroupBox81.Controls.Add(Me.cmbDetailTitleSMF)
        Me.GroupBox81.Controls.Add(Me.Label63)
        Me.GroupBox81.Controls.Add(Me.txtDetailTitleSMF)
        Me.GroupBox81.Location = New System.Drawing.Point(7, 63)
        Me.GroupBox81.Name = "GroupBox81"
        Me.GroupBox81.Size = New System.Drawing.Size(416, 56)
        Me.GroupBox81.TabIndex = 22
        Me.GroupBox81.TabStop = False
        Me.GroupBox81.Text = "見出し項目"
        '
        'cmbDetailTitleSMF
        '
        Me.cmbDetailTitleSMF.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDetailTitleSMF.FormattingEnabled = True
        Me.cmbDetailTitleSMF.Items.AddRange(New Object() {"物件名", "住所1"})
        Me.cmbDetailTitleSMF.Location = New System.Drawing.Point(281, 22)
        Me.cmbDetailTitleSMF.Name = "cmbDetailTitleSMF"
        Me.cmbDetailTitleSMF.Size = New System.Drawing.Size(121, 21)
        Me.cmbDetailTitleSMF.TabIndex = 13
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(10, 25)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(46, 13)
        Me.Label63.TabIndex = 12
        Me.Label63.Text = "項目名"
        '
        'txtDetailTitleSMF
        '
        Me.txtDetailTitleSMF.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtDetailTitleSMF.Location = New System.Drawing.Point(57, 22)
        Me.txtDetailTitleSMF.MaxLength = 10
        Me.txtDetailTitleSMF.Name = "txtDetailTitleSMF"
        Me.txtDetailTitleSMF.Size = New System.Drawing.Size(218, 20)
        Me.txtDetailTitleSMF.TabIndex = 0
        '
        'chkSyncHead4
        '
        Me.chkSyncHead4.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkSyncHead4.AutoSize = True
        Me.chkSyncHead4.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSyncHead4.ForeColor = System.Drawing.Color.Gray
        Me.chkSyncHead4.Location = New System.Drawing.Point(343, 131)
        Me.chkSyncHead4.Name = "chkSyncHead4"
        Me.chkSyncHead4.Size = New System.Drawing.Size(45, 23)
        Me.chkSyncHead4.TabIndex = 19
        Me.chkSyncHead4.Text = "↑↓"
        Me.chkSyncHead4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip.SetToolTip(Me.chkSyncHead4, "項目選択時の表示名称への同期/非同期を切り替えます" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "現在は非同期です")
        Me.chkSyncHead4.UseVisualStyleBackColor = False
        '
        'GroupBox64
        '
        Me.GroupBox64.Controls.Add(Me.grdDetailItemSMF)
        Me.GroupBox64.Location = New System.Drawing.Point(7, 131)
        Me.GroupBox64.Name = "GroupBox64"
        Me.GroupBox64.Size = New System.Drawing.Size(328, 687)
        Me.GroupBox64.TabIndex = 18
        Me.GroupBox64.TabStop = False
        Me.GroupBox64.Text = "表示項目"
        '
        'grdDetailItemSMF
        '
        Me.grdDetailItemSMF.AllowUserToAddRows = False
        Me.grdDetailItemSMF.AllowUserToDeleteRows = False
        Me.grdDetailItemSMF.AllowUserToResizeRows = False
        Me.grdDetailItemSMF.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdDetailItemSMF.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdDetailItemSMF.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.smfDetailName, Me.smfDetailItem})
        Me.grdDetailItemSMF.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.grdDetailItemSMF.Location = New System.Drawing.Point(13, 19)
        Me.grdDetailItemSMF.MultiSelect = False
        Me.grdDetailItemSMF.Name = "grdDetailItemSMF"
        Me.grdDetailItemSMF.RowHeadersVisible = False
        Me.grdDetailItemSMF.RowHeadersWidth = 100
        Me.grdDetailItemSMF.RowTemplate.Height = 21
        Me.grdDetailItemSMF.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdDetailItemSMF.Size = New System.Drawing.Size(302, 653)
        Me.grdDetailItemSMF.TabIndex = 0
        '
        'smfDetailName
        '
        Me.smfDetailName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.smfDetailName.HeaderText = "名称"
        Me.smfDetailName.MinimumWidth = 60
        Me.smfDetailName.Name = "smfDetailName"
        Me.smfDetailName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'smfDetailItem
        '
        Me.smfDetailItem.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.smfDetailItem.HeaderText = "項目"
        Me.smfDetailItem.MinimumWidth = 60
        Me.smfDetailItem.Name = "smfDetailItem"
        Me.smfDetailItem.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'GroupBox70
        '
        Me.GroupBox70.Controls.Add(Me.rdbItemSyubetuDetS3)
        Me.GroupBox70.Controls.Add(Me.rdbItemSyubetuDetS1)
        Me.GroupBox70.Controls.Add(Me.rdbItemSyubetuDetS2)
        Me.GroupBox70.Location = New System.Drawing.Point(7, 8)
        Me.GroupBox70.Name = "GroupBox70"
        Me.GroupBox70.Size = New System.Drawing.Size(615, 49)
        Me.GroupBox70.TabIndex = 17
        Me.GroupBox70.TabStop = False
        Me.GroupBox70.Text = "設定種別"
        '
        'rdbItemSyubetuDetS3
        '
        Me.rdbItemSyubetuDetS3.AutoSize = True
        Me.rdbItemSyubetuDetS3.Location = New System.Drawing.Point(247, 19)
        Me.rdbItemSyubetuDetS3.Name = "rdbItemSyubetuDetS3"
        Me.rdbItemSyubetuDetS3.Size = New System.Drawing.Size(64, 17)
        Me.rdbItemSyubetuDetS3.TabIndex = 4
        Me.rdbItemSyubetuDetS3.TabStop = True
        Me.rdbItemSyubetuDetS3.Text = "駐車場"
        Me.rdbItemSyubetuDetS3.UseVisualStyleBackColor = True
        '
        'rdbItemSyubetuDetS1
        '
        Me.rdbItemSyubetuDetS1.AutoSize = True
        Me.rdbItemSyubetuDetS1.Location = New System.Drawing.Point(13, 19)
        Me.rdbItemSyubetuDetS1.Name = "rdbItemSyubetuDetS1"
        Me.rdbItemSyubetuDetS1.Size = New System.Drawing.Size(64, 17)
        Me.rdbItemSyubetuDetS1.TabIndex = 1
        Me.rdbItemSyubetuDetS1.TabStop = True
        Me.rdbItemSyubetuDetS1.Text = "居住用"
        Me.rdbItemSyubetuDetS1.UseVisualStyleBackColor = True
        '
        'rdbItemSyubetuDetS2
        '
        Me.rdbItemSyubetuDetS2.AutoSize = True
        Me.rdbItemSyubetuDetS2.Location = New System.Drawing.Point(130, 19)
        Me.rdbItemSyubetuDetS2.Name = "rdbItemSyubetuDetS2"
        Me.rdbItemSyubetuDetS2.Size = New System.Drawing.Size(64, 17)
        Me.rdbItemSyubetuDetS2.TabIndex = 2
        Me.rdbItemSyubetuDetS2.TabStop = True
        Me.rdbItemSyubetuDetS2.Text = "事業用"
        Me.rdbItemSyubetuDetS2.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Location = New System.Drawing.Point(-1, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(792, 38)
        Me.Panel1.TabIndex = 0
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.Controls.Add(Me.btnReturn)
        Me.Panel3.Controls.Add(Me.btnReset)
        Me.Panel3.Location = New System.Drawing.Point(568, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(222, 37)
        Me.Panel3.TabIndex = 21
        '
        'btnReturn
        '
        Me.btnReturn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReturn.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnReturn.Location = New System.Drawing.Point(3, 3)
        Me.btnReturn.Name = "btnReturn"
        Me.btnReturn.Size = New System.Drawing.Size(113, 29)
        Me.btnReturn.TabIndex = 3
        Me.btnReturn.Text = "保存時まで戻す"
        Me.btnReturn.UseVisualStyleBackColor = True
        '
        'btnReset
        '
        Me.btnReset.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReset.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnReset.Location = New System.Drawing.Point(144, 3)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(75, 29)
        Me.btnReset.TabIndex = 2
        Me.btnReset.Text = "初期化"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.picOrientation)
        Me.Panel2.Controls.Add(Me.btnReload)
        Me.Panel2.Controls.Add(Me.btnSave)
        Me.Panel2.Location = New System.Drawing.Point(2, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(257, 37)
        Me.Panel2.TabIndex = 20
        '
        'picOrientation
        '
        Me.picOrientation.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picOrientation.Image = My.Resources.Resources.GoDwrHS
        Me.picOrientation.Location = New System.Drawing.Point(5, 11)
        Me.picOrientation.Name = "picOrientation"
        Me.picOrientation.Size = New System.Drawing.Size(16, 16)
        Me.picOrientation.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picOrientation.TabIndex = 18
        Me.picOrientation.TabStop = False
        Me.ToolTip.SetToolTip(Me.picOrientation, "ウィンドウの分割境界線が、垂直方向または水平方向であるかを切替えます" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "現在は水平方向です")
        '
        'btnReload
        '
        Me.btnReload.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnReload.Location = New System.Drawing.Point(30, 3)
        Me.btnReload.Name = "btnReload"
        Me.btnReload.Size = New System.Drawing.Size(136, 29)
        Me.btnReload.TabIndex = 0
        Me.btnReload.Text = "プレビュー更新"
        Me.btnReload.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSave.Location = New System.Drawing.Point(172, 3)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 29)
        Me.btnSave.TabIndex = 1
        Me.btnSave.Text = "保存"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'lblSaveEnd
        '
        Me.lblSaveEnd.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblSaveEnd.AutoSize = True
        Me.lblSaveEnd.BackColor = System.Drawing.Color.RoyalBlue
        Me.lblSaveEnd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSaveEnd.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSaveEnd.ForeColor = System.Drawing.Color.LightCyan
        ' Mono の TextRenderer は枠付きの自動サイズのラベルを枠の分だけ低く作り、入らない行を描かない（.NET は枠の分も取る）ため、GDI+ で描かせる。
        Me.lblSaveEnd.UseCompatibleTextRendering = True
        Me.lblSaveEnd.Location = New System.Drawing.Point(337, 273)
        Me.lblSaveEnd.Name = "lblSaveEnd"
        Me.lblSaveEnd.Size = New System.Drawing.Size(106, 21)
        Me.lblSaveEnd.TabIndex = 4
        Me.lblSaveEnd.Text = "保存しました"
        Me.lblSaveEnd.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'frmDesign
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 566)
        Me.Controls.Add(Me.lblSaveEnd)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(808, 604)
        Me.Name = "frmDesign"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "デザイン設定"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.tcSettings.ResumeLayout(False)
        Me.tabAll.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.gbHeadImage.ResumeLayout(False)
        Me.gbHeadImage.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nmcAllFont, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.gbHeadMenu.ResumeLayout(False)
        Me.gbHeadMenu.PerformLayout()
        Me.tabLines.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.nmcEnsenFont, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.tabCond.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.tabList.ResumeLayout(False)
        Me.GroupBox73.ResumeLayout(False)
        Me.GroupBox73.PerformLayout()
        CType(Me.nmcMkLimit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox67.ResumeLayout(False)
        Me.GroupBox66.ResumeLayout(False)
        Me.GroupBox28.ResumeLayout(False)
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.tabTheme.ResumeLayout(False)
        Me.GroupBox69.ResumeLayout(False)
        Me.GroupBox69.PerformLayout()
        Me.GroupBox68.ResumeLayout(False)
        Me.GroupBox68.PerformLayout()
        CType(Me.nmcThemeFont, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabLeftConsole.ResumeLayout(False)
        Me.GroupBox39.ResumeLayout(False)
        Me.GroupBox38.ResumeLayout(False)
        Me.GroupBox38.PerformLayout()
        Me.GroupBox37.ResumeLayout(False)
        Me.GroupBox37.PerformLayout()
        Me.GroupBox36.ResumeLayout(False)
        Me.GroupBox36.PerformLayout()
        Me.tabDetail.ResumeLayout(False)
        Me.GroupBox74.ResumeLayout(False)
        Me.GroupBox74.PerformLayout()
        Me.GroupBox72.ResumeLayout(False)
        Me.GroupBox72.PerformLayout()
        Me.GroupBox54.ResumeLayout(False)
        Me.GroupBox54.PerformLayout()
        Me.GroupBox48.ResumeLayout(False)
        Me.GroupBox49.ResumeLayout(False)
        Me.GroupBox27.ResumeLayout(False)
        Me.GroupBox27.PerformLayout()
        Me.GroupBox26.ResumeLayout(False)
        Me.GroupBox25.ResumeLayout(False)
        Me.GroupBox24.ResumeLayout(False)
        Me.GroupBox24.PerformLayout()
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox23.PerformLayout()
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox22.PerformLayout()
        Me.GroupBox21.ResumeLayout(False)
        Me.GroupBox21.PerformLayout()
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        Me.tabDetGroup.ResumeLayout(False)
        Me.GroupBox35.ResumeLayout(False)
        Me.GroupBox35.PerformLayout()
        Me.GroupBox34.ResumeLayout(False)
        Me.GroupBox34.PerformLayout()
        Me.GroupBox33.ResumeLayout(False)
        Me.GroupBox32.ResumeLayout(False)
        Me.GroupBox31.ResumeLayout(False)
        Me.GroupBox30.ResumeLayout(False)
        Me.GroupBox29.ResumeLayout(False)
        Me.tabListItems.ResumeLayout(False)
        Me.tabListItems.PerformLayout()
        Me.GroupBox58.ResumeLayout(False)
        Me.GroupBox56.ResumeLayout(False)
        CType(Me.grdListItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox55.ResumeLayout(False)
        Me.GroupBox55.PerformLayout()
        CType(Me.grdListHead, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox57.ResumeLayout(False)
        Me.GroupBox57.PerformLayout()
        Me.tabDetailItems.ResumeLayout(False)
        Me.tabDetailItems.PerformLayout()
        Me.GroupBox71.ResumeLayout(False)
        Me.GroupBox71.PerformLayout()
        Me.GroupBox65.ResumeLayout(False)
        CType(Me.grdDetailBottom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox59.ResumeLayout(False)
        CType(Me.grdDetailItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox60.ResumeLayout(False)
        Me.GroupBox60.PerformLayout()
        CType(Me.grdDetailHead, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox61.ResumeLayout(False)
        Me.GroupBox61.PerformLayout()
        Me.tabOther.ResumeLayout(False)
        Me.GroupBox82.ResumeLayout(False)
        Me.GroupBox82.PerformLayout()
        Me.GroupBox52.ResumeLayout(False)
        Me.GroupBox52.PerformLayout()
        Me.GroupBox51.ResumeLayout(False)
        Me.GroupBox51.PerformLayout()
        Me.GroupBox47.ResumeLayout(False)
        Me.GroupBox46.ResumeLayout(False)
        Me.GroupBox45.ResumeLayout(False)
        Me.GroupBox45.PerformLayout()
        Me.GroupBox44.ResumeLayout(False)
        Me.GroupBox43.ResumeLayout(False)
        Me.GroupBox43.PerformLayout()
        Me.GroupBox42.ResumeLayout(False)
        Me.GroupBox41.ResumeLayout(False)
        Me.GroupBox41.PerformLayout()
        Me.GroupBox40.ResumeLayout(False)
        Me.GroupBox40.PerformLayout()
        Me.tabCustom.ResumeLayout(False)
        Me.tabCustom.PerformLayout()
        Me.tabSMF.ResumeLayout(False)
        Me.GroupBox75.ResumeLayout(False)
        Me.GroupBox75.PerformLayout()
        Me.GroupBox53.ResumeLayout(False)
        Me.GroupBox53.PerformLayout()
        Me.GroupBox50.ResumeLayout(False)
        Me.GroupBox50.PerformLayout()
        Me.tabListItemsSMF.ResumeLayout(False)
        Me.tabListItemsSMF.PerformLayout()
        Me.GroupBox80.ResumeLayout(False)
        Me.GroupBox80.PerformLayout()
        Me.GroupBox62.ResumeLayout(False)
        CType(Me.grdListItemSMF, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox63.ResumeLayout(False)
        Me.GroupBox63.PerformLayout()
        Me.tabDetailItemsSMF.ResumeLayout(False)
        Me.tabDetailItemsSMF.PerformLayout()
        Me.GroupBox83.ResumeLayout(False)
        Me.GroupBox83.PerformLayout()
        Me.GroupBox81.ResumeLayout(False)
        Me.GroupBox81.PerformLayout()
        Me.GroupBox64.ResumeLayout(False)
        CType(Me.grdDetailItemSMF, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox70.ResumeLayout(False)
        Me.GroupBox70.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.picOrientation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
