Partial Class frmDesign
    Inherits System.Windows.Forms.Form

    'メモ: フォーム デザイナーで必要です。
    'フォーム デザイナーを使用して変更できます。
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeDetailAndSearchTabs()
        '
        'GroupBox73
        '
        Me.GroupBox73.Controls.Add(Me.Label56)
        Me.GroupBox73.Controls.Add(Me.chkMapList)
        Me.GroupBox73.Location = New System.Drawing.Point(7, 492)
        Me.GroupBox73.Name = "GroupBox73"
        Me.GroupBox73.Size = New System.Drawing.Size(695, 71)
        Me.GroupBox73.TabIndex = 19
        Me.GroupBox73.TabStop = False
        Me.GroupBox73.Text = "地図検索"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(186, 22)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(128, 13)
        Me.Label61.TabIndex = 13
        Me.Label61.Text = "クラスター化する物件数"
        '
        'nmcMkLimit
        '
        Me.nmcMkLimit.Location = New System.Drawing.Point(316, 18)
        Me.nmcMkLimit.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nmcMkLimit.Name = "nmcMkLimit"
        Me.nmcMkLimit.Size = New System.Drawing.Size(36, 20)
        Me.nmcMkLimit.TabIndex = 12
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label56.Location = New System.Drawing.Point(6, 41)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(380, 24)
        Me.Label56.TabIndex = 5
        Me.Label56.Text = "※表示する物件が指定数を超えた場合、近い物件をクラスター化します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　「0」の場合" & _
            "はクラスター化されません。"
        '
        'chkMapList
        '
        Me.chkMapList.AutoSize = True
        Me.chkMapList.Location = New System.Drawing.Point(10, 21)
        Me.chkMapList.Name = "chkMapList"
        Me.chkMapList.Size = New System.Drawing.Size(135, 17)
        Me.chkMapList.TabIndex = 0
        Me.chkMapList.Text = "地図検索を使用する"
        Me.chkMapList.UseVisualStyleBackColor = True
        '
        'GroupBox67
        '
        Me.GroupBox67.Controls.Add(Me.icOneFavorite3)
        Me.GroupBox67.Controls.Add(Me.icOneFavorite2)
        Me.GroupBox67.Controls.Add(Me.icOneFavorite1)
        Me.GroupBox67.Location = New System.Drawing.Point(556, 262)
        Me.GroupBox67.Name = "GroupBox67"
        Me.GroupBox67.Size = New System.Drawing.Size(177, 121)
        Me.GroupBox67.TabIndex = 18
        Me.GroupBox67.TabStop = False
        Me.GroupBox67.Text = "お気に入り追加ボタン"
        '
        'icOneFavorite3
        '
        Me.icOneFavorite3.AnimeGif = Nothing
        Me.icOneFavorite3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.icOneFavorite3.Filter = "画像ファイル(*.png)|*.png"
        Me.icOneFavorite3.ImageName = "min_favorite2.png"
        Me.icOneFavorite3.Location = New System.Drawing.Point(13, 82)
        Me.icOneFavorite3.Name = "icOneFavorite3"
        Me.icOneFavorite3.Size = New System.Drawing.Size(150, 26)
        Me.icOneFavorite3.TabIndex = 10
        '
        'icOneFavorite2
        '
        Me.icOneFavorite2.AnimeGif = Nothing
        Me.icOneFavorite2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.icOneFavorite2.Filter = "画像ファイル(*.png)|*.png"
        Me.icOneFavorite2.ImageName = "min_favorite_on.png"
        Me.icOneFavorite2.Location = New System.Drawing.Point(13, 51)
        Me.icOneFavorite2.Name = "icOneFavorite2"
        Me.icOneFavorite2.Size = New System.Drawing.Size(150, 26)
        Me.icOneFavorite2.TabIndex = 9
        '
        'icOneFavorite1
        '
        Me.icOneFavorite1.AnimeGif = Nothing
        Me.icOneFavorite1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.icOneFavorite1.Filter = "画像ファイル(*.png)|*.png"
        Me.icOneFavorite1.ImageName = "min_favorite.png"
        Me.icOneFavorite1.Location = New System.Drawing.Point(13, 19)
        Me.icOneFavorite1.Name = "icOneFavorite1"
        Me.icOneFavorite1.Size = New System.Drawing.Size(150, 26)
        Me.icOneFavorite1.TabIndex = 8
        '
        'GroupBox66
        '
        Me.GroupBox66.Controls.Add(Me.icMembers)
        Me.GroupBox66.Location = New System.Drawing.Point(556, 8)
        Me.GroupBox66.Name = "GroupBox66"
        Me.GroupBox66.Size = New System.Drawing.Size(177, 121)
        Me.GroupBox66.TabIndex = 17
        Me.GroupBox66.TabStop = False
        Me.GroupBox66.Text = "画像のみ会員"
        '
        'icMembers
        '
        Me.icMembers.AnimeGif = Nothing
        Me.icMembers.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.icMembers.Filter = "画像ファイル(*.png)|*.png"
        Me.icMembers.ImageName = "members.png"
        Me.icMembers.Location = New System.Drawing.Point(13, 19)
        Me.icMembers.Name = "icMembers"
        Me.icMembers.Size = New System.Drawing.Size(150, 90)
        Me.icMembers.TabIndex = 7
        '
        'GroupBox28
        '
        Me.GroupBox28.Controls.Add(Me.icDummy)
        Me.GroupBox28.Location = New System.Drawing.Point(373, 8)
        Me.GroupBox28.Name = "GroupBox28"
        Me.GroupBox28.Size = New System.Drawing.Size(177, 121)
        Me.GroupBox28.TabIndex = 15
        Me.GroupBox28.TabStop = False
        Me.GroupBox28.Text = "ダミー画像"
        '
        'icDummy
        '
        Me.icDummy.AnimeGif = Nothing
        Me.icDummy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.icDummy.Filter = "画像ファイル(*.png)|*.png"
        Me.icDummy.ImageName = "now_printing.png"
        Me.icDummy.Location = New System.Drawing.Point(13, 19)
        Me.icDummy.Name = "icDummy"
        Me.icDummy.Size = New System.Drawing.Size(150, 90)
        Me.icDummy.TabIndex = 7
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.ccListBorder)
        Me.GroupBox19.Location = New System.Drawing.Point(7, 440)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(695, 46)
        Me.GroupBox19.TabIndex = 14
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "一覧枠線色"
        '
        'ccListBorder
        '
        Me.ccListBorder.BackColor = System.Drawing.Color.Transparent
        Me.ccListBorder.ColorDialog = Me.ColorDialog
        Me.ccListBorder.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ccListBorder.Location = New System.Drawing.Point(10, 18)
        Me.ccListBorder.Name = "ccListBorder"
        Me.ccListBorder.Size = New System.Drawing.Size(75, 19)
        Me.ccListBorder.TabIndex = 0
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.Label23)
        Me.GroupBox18.Controls.Add(Me.ccHoverBack)
        Me.GroupBox18.Controls.Add(Me.Label22)
        Me.GroupBox18.Controls.Add(Me.ccIconBack)
        Me.GroupBox18.Controls.Add(Me.Label19)
        Me.GroupBox18.Controls.Add(Me.Label20)
        Me.GroupBox18.Controls.Add(Me.Label21)
        Me.GroupBox18.Controls.Add(Me.ccSelectBack)
        Me.GroupBox18.Controls.Add(Me.ccItemBack)
        Me.GroupBox18.Controls.Add(Me.ccSortBack)
        Me.GroupBox18.Location = New System.Drawing.Point(7, 389)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(695, 46)
        Me.GroupBox18.TabIndex = 13
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "一覧背景色"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(534, 22)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(70, 13)
        Me.Label23.TabIndex = 9
        Me.Label23.Text = "オンマウス時"
        '
        'ccHoverBack
        '
        Me.ccHoverBack.BackColor = System.Drawing.Color.Transparent
        Me.ccHoverBack.ColorDialog = Me.ColorDialog
        Me.ccHoverBack.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ccHoverBack.Location = New System.Drawing.Point(606, 18)
        Me.ccHoverBack.Name = "ccHoverBack"
        Me.ccHoverBack.Size = New System.Drawing.Size(75, 19)
        Me.ccHoverBack.TabIndex = 8
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(402, 22)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(45, 13)
        Me.Label22.TabIndex = 7
        Me.Label22.Text = "アイコン"
        '
        'ccIconBack
        '
        Me.ccIconBack.BackColor = System.Drawing.Color.Transparent
        Me.ccIconBack.ColorDialog = Me.ColorDialog
        Me.ccIconBack.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ccIconBack.Location = New System.Drawing.Point(449, 18)
        Me.ccIconBack.Name = "ccIconBack"
        Me.ccIconBack.Size = New System.Drawing.Size(75, 19)
        Me.ccIconBack.TabIndex = 6
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(281, 22)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(33, 13)
        Me.Label19.TabIndex = 5
        Me.Label19.Text = "選択"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(148, 22)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(46, 13)
        Me.Label20.TabIndex = 4
        Me.Label20.Text = "項目名"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(8, 22)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(54, 13)
        Me.Label21.TabIndex = 3
        Me.Label21.Text = "並べ替え"
        '
        'ccSelectBack
        '
        Me.ccSelectBack.BackColor = System.Drawing.Color.Transparent
        Me.ccSelectBack.ColorDialog = Me.ColorDialog
        Me.ccSelectBack.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ccSelectBack.Location = New System.Drawing.Point(316, 18)
        Me.ccSelectBack.Name = "ccSelectBack"
        Me.ccSelectBack.Size = New System.Drawing.Size(75, 19)
        Me.ccSelectBack.TabIndex = 2
        '
        'ccItemBack
        '
        Me.ccItemBack.BackColor = System.Drawing.Color.Transparent
        Me.ccItemBack.ColorDialog = Me.ColorDialog
        Me.ccItemBack.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ccItemBack.Location = New System.Drawing.Point(196, 18)
        Me.ccItemBack.Name = "ccItemBack"
        Me.ccItemBack.Size = New System.Drawing.Size(75, 19)
        Me.ccItemBack.TabIndex = 1
        '
        'ccSortBack
        '
        Me.ccSortBack.BackColor = System.Drawing.Color.Transparent
        Me.ccSortBack.ColorDialog = Me.ColorDialog
        Me.ccSortBack.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ccSortBack.Location = New System.Drawing.Point(64, 18)
        Me.ccSortBack.Name = "ccSortBack"
        Me.ccSortBack.Size = New System.Drawing.Size(75, 19)
        Me.ccSortBack.TabIndex = 0
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.icCollectShow3)
        Me.GroupBox17.Controls.Add(Me.icCollectShow2)
        Me.GroupBox17.Controls.Add(Me.icCollectShow1)
        Me.GroupBox17.Location = New System.Drawing.Point(373, 262)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(177, 121)
        Me.GroupBox17.TabIndex = 12
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "まとめて表示ボタン"
        '
        'icCollectShow3
        '
        Me.icCollectShow3.AnimeGif = Nothing
        Me.icCollectShow3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.icCollectShow3.Filter = "画像ファイル(*.png)|*.png"
        Me.icCollectShow3.ImageName = "display_all2.png"
        Me.icCollectShow3.Location = New System.Drawing.Point(13, 82)
        Me.icCollectShow3.Name = "icCollectShow3"
        Me.icCollectShow3.Size = New System.Drawing.Size(150, 26)
        Me.icCollectShow3.TabIndex = 13
        '
        'icCollectShow2
        '
        Me.icCollectShow2.AnimeGif = Nothing
        Me.icCollectShow2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.icCollectShow2.Filter = "画像ファイル(*.png)|*.png"
        Me.icCollectShow2.ImageName = "display_all_on.png"
        Me.icCollectShow2.Location = New System.Drawing.Point(13, 51)
        Me.icCollectShow2.Name = "icCollectShow2"
        Me.icCollectShow2.Size = New System.Drawing.Size(150, 26)
        Me.icCollectShow2.TabIndex = 12
        '
        'icCollectShow1
        '
        Me.icCollectShow1.AnimeGif = Nothing
        Me.icCollectShow1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.icCollectShow1.Filter = "画像ファイル(*.png)|*.png"
        Me.icCollectShow1.ImageName = "display_all.png"
        Me.icCollectShow1.Location = New System.Drawing.Point(13, 19)
        Me.icCollectShow1.Name = "icCollectShow1"
        Me.icCollectShow1.Size = New System.Drawing.Size(150, 26)
        Me.icCollectShow1.TabIndex = 11
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.icFavorite3)
        Me.GroupBox16.Controls.Add(Me.icFavorite2)
        Me.GroupBox16.Controls.Add(Me.icFavorite1)
        Me.GroupBox16.Location = New System.Drawing.Point(190, 262)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(177, 121)
        Me.GroupBox16.TabIndex = 11
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "お気に入り追加ボタン"
        '
        'icFavorite3
        '
        Me.icFavorite3.AnimeGif = Nothing
        Me.icFavorite3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.icFavorite3.Filter = "画像ファイル(*.png)|*.png"
        Me.icFavorite3.ImageName = "favorite_save2.png"
        Me.icFavorite3.Location = New System.Drawing.Point(13, 82)
        Me.icFavorite3.Name = "icFavorite3"
        Me.icFavorite3.Size = New System.Drawing.Size(150, 26)
        Me.icFavorite3.TabIndex = 10
        '
        'icFavorite2
        '
        Me.icFavorite2.AnimeGif = Nothing
        Me.icFavorite2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.icFavorite2.Filter = "画像ファイル(*.png)|*.png"
        Me.icFavorite2.ImageName = "favorite_save_on.png"
        Me.icFavorite2.Location = New System.Drawing.Point(13, 51)
        Me.icFavorite2.Name = "icFavorite2"
        Me.icFavorite2.Size = New System.Drawing.Size(150, 26)
        Me.icFavorite2.TabIndex = 9
        '
        'icFavorite1
        '
        Me.icFavorite1.AnimeGif = Nothing
        Me.icFavorite1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.icFavorite1.Filter = "画像ファイル(*.png)|*.png"
        Me.icFavorite1.ImageName = "favorite_save.png"
        Me.icFavorite1.Location = New System.Drawing.Point(13, 19)
        Me.icFavorite1.Name = "icFavorite1"
        Me.icFavorite1.Size = New System.Drawing.Size(150, 26)
        Me.icFavorite1.TabIndex = 8
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.icCollectSelect2)
        Me.GroupBox15.Controls.Add(Me.icCollectSelect1)
        Me.GroupBox15.Location = New System.Drawing.Point(7, 262)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(177, 121)
        Me.GroupBox15.TabIndex = 10
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "まとめて選択ボタン"
        '
        'icCollectSelect2
        '
        Me.icCollectSelect2.AnimeGif = Nothing
        Me.icCollectSelect2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.icCollectSelect2.Filter = "画像ファイル(*.png)|*.png"
        Me.icCollectSelect2.ImageName = "all_check_list_on.png"
        Me.icCollectSelect2.Location = New System.Drawing.Point(13, 51)
        Me.icCollectSelect2.Name = "icCollectSelect2"
        Me.icCollectSelect2.Size = New System.Drawing.Size(150, 26)
        Me.icCollectSelect2.TabIndex = 7
        '
        'icCollectSelect1
        '
        Me.icCollectSelect1.AnimeGif = Nothing
        Me.icCollectSelect1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.icCollectSelect1.Filter = "画像ファイル(*.png)|*.png"
        Me.icCollectSelect1.ImageName = "all_check_list.png"
        Me.icCollectSelect1.Location = New System.Drawing.Point(13, 19)
        Me.icCollectSelect1.Name = "icCollectSelect1"
        Me.icCollectSelect1.Size = New System.Drawing.Size(150, 26)
        Me.icCollectSelect1.TabIndex = 6
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.icEstState2)
        Me.GroupBox14.Controls.Add(Me.icEstState1)
        Me.GroupBox14.Location = New System.Drawing.Point(7, 135)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(177, 121)
        Me.GroupBox14.TabIndex = 9
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "物件状態アイコン"
        '
        'icEstState2
        '
        Me.icEstState2.AnimeGif = Nothing
        Me.icEstState2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.icEstState2.Filter = "画像ファイル(*.png)|*.png"
        Me.icEstState2.ImageName = "b2.png"
        Me.icEstState2.Location = New System.Drawing.Point(13, 51)
        Me.icEstState2.Name = "icEstState2"
        Me.icEstState2.Size = New System.Drawing.Size(150, 26)
        Me.icEstState2.TabIndex = 5
        '
        'icEstState1
        '
        Me.icEstState1.AnimeGif = Nothing
        Me.icEstState1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.icEstState1.Filter = "画像ファイル(*.png)|*.png"
        Me.icEstState1.ImageName = "b1.png"
        Me.icEstState1.Location = New System.Drawing.Point(13, 19)
        Me.icEstState1.Name = "icEstState1"
        Me.icEstState1.Size = New System.Drawing.Size(150, 26)
        Me.icEstState1.TabIndex = 4
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.icDetLink3)
        Me.GroupBox13.Controls.Add(Me.icDetLink2)
        Me.GroupBox13.Controls.Add(Me.icDetLink1)
        Me.GroupBox13.Location = New System.Drawing.Point(190, 135)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(463, 121)
        Me.GroupBox13.TabIndex = 8
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "詳細リンクアイコン"
        '
        'icDetLink3
        '
        Me.icDetLink3.AnimeGif = Nothing
        Me.icDetLink3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.icDetLink3.Filter = "画像ファイル(*.png)|*.png"
        Me.icDetLink3.ImageName = "no_detail.png"
        Me.icDetLink3.Location = New System.Drawing.Point(13, 83)
        Me.icDetLink3.Name = "icDetLink3"
        Me.icDetLink3.Size = New System.Drawing.Size(435, 26)
        Me.icDetLink3.TabIndex = 8
        '
        'icDetLink2
        '
        Me.icDetLink2.AnimeGif = Nothing
        Me.icDetLink2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.icDetLink2.Filter = "画像ファイル(*.png)|*.png"
        Me.icDetLink2.ImageName = "arrow_detail_on.png"
        Me.icDetLink2.Location = New System.Drawing.Point(13, 51)
        Me.icDetLink2.Name = "icDetLink2"
        Me.icDetLink2.Size = New System.Drawing.Size(435, 26)
        Me.icDetLink2.TabIndex = 7
        '
        'icDetLink1
        '
        Me.icDetLink1.AnimeGif = Nothing
        Me.icDetLink1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.icDetLink1.Filter = "画像ファイル(*.png)|*.png"
        Me.icDetLink1.ImageName = "arrow_detail.png"
        Me.icDetLink1.Location = New System.Drawing.Point(13, 19)
        Me.icDetLink1.Name = "icDetLink1"
        Me.icDetLink1.Size = New System.Drawing.Size(435, 26)
        Me.icDetLink1.TabIndex = 6
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.icCondSave3)
        Me.GroupBox12.Controls.Add(Me.icCondSave2)
        Me.GroupBox12.Controls.Add(Me.icCondSave1)
        Me.GroupBox12.Location = New System.Drawing.Point(190, 8)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(177, 121)
        Me.GroupBox12.TabIndex = 7
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "条件保存ボタン"
        '
        'icCondSave3
        '
        Me.icCondSave3.AnimeGif = Nothing
        Me.icCondSave3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.icCondSave3.Filter = "画像ファイル(*.png)|*.png"
        Me.icCondSave3.ImageName = "cond_save2.png"
        Me.icCondSave3.Location = New System.Drawing.Point(13, 83)
        Me.icCondSave3.Name = "icCondSave3"
        Me.icCondSave3.Size = New System.Drawing.Size(150, 26)
        Me.icCondSave3.TabIndex = 6
        '
        'icCondSave2
        '
        Me.icCondSave2.AnimeGif = Nothing
        Me.icCondSave2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.icCondSave2.Filter = "画像ファイル(*.png)|*.png"
        Me.icCondSave2.ImageName = "cond_save_on.png"
        Me.icCondSave2.Location = New System.Drawing.Point(13, 50)
        Me.icCondSave2.Name = "icCondSave2"
        Me.icCondSave2.Size = New System.Drawing.Size(150, 26)
        Me.icCondSave2.TabIndex = 5
        '
        'icCondSave1
        '
        Me.icCondSave1.AnimeGif = Nothing
        Me.icCondSave1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.icCondSave1.Filter = "画像ファイル(*.png)|*.png"
        Me.icCondSave1.ImageName = "cond_save.png"
        Me.icCondSave1.Location = New System.Drawing.Point(13, 18)
        Me.icCondSave1.Name = "icCondSave1"
        Me.icCondSave1.Size = New System.Drawing.Size(150, 26)
        Me.icCondSave1.TabIndex = 4
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.icListSearchLink2)
        Me.GroupBox11.Controls.Add(Me.icListSearchLink1)
        Me.GroupBox11.Location = New System.Drawing.Point(7, 8)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(177, 121)
        Me.GroupBox11.TabIndex = 6
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "条件選択リンクボタン"
        '
        'icListSearchLink2
        '
        Me.icListSearchLink2.AnimeGif = Nothing
        Me.icListSearchLink2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.icListSearchLink2.Filter = "画像ファイル(*.png)|*.png"
        Me.icListSearchLink2.ImageName = "cond_return_on.png"
        Me.icListSearchLink2.Location = New System.Drawing.Point(13, 51)
        Me.icListSearchLink2.Name = "icListSearchLink2"
        Me.icListSearchLink2.Size = New System.Drawing.Size(150, 26)
        Me.icListSearchLink2.TabIndex = 3
        '
        'icListSearchLink1
        '
        Me.icListSearchLink1.AnimeGif = Nothing
        Me.icListSearchLink1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.icListSearchLink1.Filter = "画像ファイル(*.png)|*.png"
        Me.icListSearchLink1.ImageName = "cond_return.png"
        Me.icListSearchLink1.Location = New System.Drawing.Point(13, 19)
        Me.icListSearchLink1.Name = "icListSearchLink1"
        Me.icListSearchLink1.Size = New System.Drawing.Size(150, 26)
        Me.icListSearchLink1.TabIndex = 2
        '
        'tabTheme
        '
        Me.tabTheme.AutoScroll = True
        Me.tabTheme.Controls.Add(Me.GroupBox69)
        Me.tabTheme.Controls.Add(Me.GroupBox68)
        Me.tabTheme.Location = New System.Drawing.Point(4, 42)
        Me.tabTheme.Name = "tabTheme"
        Me.tabTheme.Size = New System.Drawing.Size(784, 210)
        Me.tabTheme.TabIndex = 10
        Me.tabTheme.Text = "物件一覧(検索条件)"
        Me.tabTheme.UseVisualStyleBackColor = True
        '
        'GroupBox69
        '
        Me.GroupBox69.Controls.Add(Me.Label54)
        Me.GroupBox69.Controls.Add(Me.icThemeTitle)
        Me.GroupBox69.Location = New System.Drawing.Point(7, 60)
        Me.GroupBox69.Name = "GroupBox69"
        Me.GroupBox69.Size = New System.Drawing.Size(246, 90)
        Me.GroupBox69.TabIndex = 17
        Me.GroupBox69.TabStop = False
        Me.GroupBox69.Text = "検索条件見出し"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label54.Location = New System.Drawing.Point(11, 70)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(199, 12)
        Me.Label54.TabIndex = 7
        Me.Label54.Text = "※横幅218ピクセル以内を推奨します"
        '
        'icThemeTitle
        '
        Me.icThemeTitle.AnimeGif = Nothing
        Me.icThemeTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.icThemeTitle.Filter = "画像ファイル(*.png)|*.png"
        Me.icThemeTitle.ImageName = "conditions.png"
        Me.icThemeTitle.Location = New System.Drawing.Point(13, 19)
        Me.icThemeTitle.Name = "icThemeTitle"
        Me.icThemeTitle.Size = New System.Drawing.Size(220, 46)
        Me.icThemeTitle.TabIndex = 6
        '
        'GroupBox68
        '
        Me.GroupBox68.Controls.Add(Me.Label52)
        Me.GroupBox68.Controls.Add(Me.nmcThemeFont)
        Me.GroupBox68.Controls.Add(Me.Label53)
        Me.GroupBox68.Controls.Add(Me.Label49)
        Me.GroupBox68.Controls.Add(Me.Label50)
        Me.GroupBox68.Controls.Add(Me.Label51)
        Me.GroupBox68.Controls.Add(Me.ccThemeBorder)
        Me.GroupBox68.Controls.Add(Me.ccThemeFont)
        Me.GroupBox68.Controls.Add(Me.ccThemeBack)
        Me.GroupBox68.Location = New System.Drawing.Point(7, 8)
        Me.GroupBox68.Name = "GroupBox68"
        Me.GroupBox68.Size = New System.Drawing.Size(549, 46)
        Me.GroupBox68.TabIndex = 16
        Me.GroupBox68.TabStop = False
        Me.GroupBox68.Text = "一覧見出し"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(514, 22)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(19, 13)
        Me.Label52.TabIndex = 12
        Me.Label52.Text = "px"
        '
        'nmcThemeFont
        '
        Me.nmcThemeFont.Location = New System.Drawing.Point(478, 18)
        Me.nmcThemeFont.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nmcThemeFont.Minimum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.nmcThemeFont.Name = "nmcThemeFont"
        Me.nmcThemeFont.Size = New System.Drawing.Size(36, 20)
        Me.nmcThemeFont.TabIndex = 11
        ' Mono の UpDownBase は右寄せの数字を描かない（.NET は描く）ため、左寄せにする。
        Me.nmcThemeFont.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.nmcThemeFont.Value = New Decimal(New Integer() {14, 0, 0, 0})
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(404, 22)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(75, 13)
        Me.Label53.TabIndex = 10
        Me.Label53.Text = "フォントサイズ"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(271, 22)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(46, 13)
        Me.Label49.TabIndex = 5
        Me.Label49.Text = "枠線色"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(138, 22)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(46, 13)
        Me.Label50.TabIndex = 4
        Me.Label50.Text = "文字色"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(8, 22)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(46, 13)
        Me.Label51.TabIndex = 3
        Me.Label51.Text = "背景色"
        '
        'ccThemeBorder
        '
        Me.ccThemeBorder.BackColor = System.Drawing.Color.Transparent
        Me.ccThemeBorder.ColorDialog = Me.ColorDialog
        Me.ccThemeBorder.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ccThemeBorder.Location = New System.Drawing.Point(319, 18)
        Me.ccThemeBorder.Name = "ccThemeBorder"
        Me.ccThemeBorder.Size = New System.Drawing.Size(75, 19)
        Me.ccThemeBorder.TabIndex = 2
        '
        'ccThemeFont
        '
        Me.ccThemeFont.BackColor = System.Drawing.Color.Transparent
        Me.ccThemeFont.ColorDialog = Me.ColorDialog
        Me.ccThemeFont.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ccThemeFont.Location = New System.Drawing.Point(186, 18)
        Me.ccThemeFont.Name = "ccThemeFont"
        Me.ccThemeFont.Size = New System.Drawing.Size(75, 19)
        Me.ccThemeFont.TabIndex = 1
        '
        'ccThemeBack
        '
        Me.ccThemeBack.BackColor = System.Drawing.Color.Transparent
        Me.ccThemeBack.ColorDialog = Me.ColorDialog
        Me.ccThemeBack.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ccThemeBack.Location = New System.Drawing.Point(56, 18)
        Me.ccThemeBack.Name = "ccThemeBack"
        Me.ccThemeBack.Size = New System.Drawing.Size(75, 19)
        Me.ccThemeBack.TabIndex = 0
        '
        'tabLeftConsole
        '
        Me.tabLeftConsole.AutoScroll = True
        Me.tabLeftConsole.Controls.Add(Me.GroupBox39)
        Me.tabLeftConsole.Controls.Add(Me.GroupBox38)
        Me.tabLeftConsole.Controls.Add(Me.GroupBox37)
        Me.tabLeftConsole.Controls.Add(Me.GroupBox36)
        Me.tabLeftConsole.Location = New System.Drawing.Point(4, 42)
        Me.tabLeftConsole.Name = "tabLeftConsole"
        Me.tabLeftConsole.Size = New System.Drawing.Size(784, 210)
        Me.tabLeftConsole.TabIndex = 7
        Me.tabLeftConsole.Text = "簡易検索"
        Me.tabLeftConsole.UseVisualStyleBackColor = True
        '
        'GroupBox39
        '
        Me.GroupBox39.Controls.Add(Me.ccSimpleBorder)
        Me.GroupBox39.Location = New System.Drawing.Point(7, 104)
        Me.GroupBox39.Name = "GroupBox39"
        Me.GroupBox39.Size = New System.Drawing.Size(750, 46)
        Me.GroupBox39.TabIndex = 16
        Me.GroupBox39.TabStop = False
        Me.GroupBox39.Text = "枠線色"
        '
        'ccSimpleBorder
        '
        Me.ccSimpleBorder.BackColor = System.Drawing.Color.Transparent
        Me.ccSimpleBorder.ColorDialog = Me.ColorDialog
        Me.ccSimpleBorder.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ccSimpleBorder.Location = New System.Drawing.Point(10, 18)
        Me.ccSimpleBorder.Name = "ccSimpleBorder"
        Me.ccSimpleBorder.Size = New System.Drawing.Size(75, 19)
        Me.ccSimpleBorder.TabIndex = 0
        '
        'GroupBox38
        '
        Me.GroupBox38.Controls.Add(Me.Label40)
        Me.GroupBox38.Controls.Add(Me.icSimple3)
        Me.GroupBox38.Location = New System.Drawing.Point(511, 8)
        Me.GroupBox38.Name = "GroupBox38"
        Me.GroupBox38.Size = New System.Drawing.Size(246, 90)
        Me.GroupBox38.TabIndex = 15
        Me.GroupBox38.TabStop = False
        Me.GroupBox38.Text = "特色項目見出し"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label40.Location = New System.Drawing.Point(11, 70)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(199, 12)
        Me.Label40.TabIndex = 7
        Me.Label40.Text = "※横幅218ピクセル以内を推奨します"
        '
        'icSimple3
        '
        Me.icSimple3.AnimeGif = Nothing
        Me.icSimple3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.icSimple3.Filter = "画像ファイル(*.png)|*.png"
        Me.icSimple3.ImageName = "cond_trait2.png"
        Me.icSimple3.Location = New System.Drawing.Point(13, 19)
        Me.icSimple3.Name = "icSimple3"
        Me.icSimple3.Size = New System.Drawing.Size(220, 46)
        Me.icSimple3.TabIndex = 6
        '
        'GroupBox37
        '
        Me.GroupBox37.Controls.Add(Me.Label39)
        Me.GroupBox37.Controls.Add(Me.icSimple2)
        Me.GroupBox37.Location = New System.Drawing.Point(259, 8)
        Me.GroupBox37.Name = "GroupBox37"
        Me.GroupBox37.Size = New System.Drawing.Size(246, 90)
        Me.GroupBox37.TabIndex = 14
        Me.GroupBox37.TabStop = False
        Me.GroupBox37.Text = "基本項目見出し"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label39.Location = New System.Drawing.Point(11, 70)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(199, 12)
        Me.Label39.TabIndex = 7
        Me.Label39.Text = "※横幅218ピクセル以内を推奨します"
        '
        'icSimple2
        '
        Me.icSimple2.AnimeGif = Nothing
        Me.icSimple2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.icSimple2.Filter = "画像ファイル(*.png)|*.png"
        Me.icSimple2.ImageName = "cond_base2.png"
        Me.icSimple2.Location = New System.Drawing.Point(13, 19)
        Me.icSimple2.Name = "icSimple2"
        Me.icSimple2.Size = New System.Drawing.Size(220, 46)
        Me.icSimple2.TabIndex = 6
        '
        'GroupBox36
        '
        Me.GroupBox36.Controls.Add(Me.Label38)
        Me.GroupBox36.Controls.Add(Me.icSimple1)
        Me.GroupBox36.Location = New System.Drawing.Point(7, 8)
        Me.GroupBox36.Name = "GroupBox36"
        Me.GroupBox36.Size = New System.Drawing.Size(246, 90)
        Me.GroupBox36.TabIndex = 13
        Me.GroupBox36.TabStop = False
        Me.GroupBox36.Text = "沿線・駅(地域・地区)見出し"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label38.Location = New System.Drawing.Point(11, 70)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(199, 12)
        Me.Label38.TabIndex = 7
        Me.Label38.Text = "※横幅218ピクセル以内を推奨します"
        '
        'icSimple1
        '
        Me.icSimple1.AnimeGif = Nothing
        Me.icSimple1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.icSimple1.Filter = "画像ファイル(*.png)|*.png"
        Me.icSimple1.ImageName = "cond_station2.png"
        Me.icSimple1.Location = New System.Drawing.Point(13, 19)
        Me.icSimple1.Name = "icSimple1"
        Me.icSimple1.Size = New System.Drawing.Size(220, 46)
        Me.icSimple1.TabIndex = 6
        '
        'tabDetail
        '
        Me.tabDetail.AutoScroll = True
        Me.tabDetail.Controls.Add(Me.GroupBox74)
        Me.tabDetail.Controls.Add(Me.GroupBox72)
        Me.tabDetail.Controls.Add(Me.GroupBox54)
        Me.tabDetail.Controls.Add(Me.GroupBox48)
        Me.tabDetail.Controls.Add(Me.GroupBox49)
        Me.tabDetail.Controls.Add(Me.GroupBox27)
        Me.tabDetail.Controls.Add(Me.GroupBox26)
        Me.tabDetail.Controls.Add(Me.GroupBox25)
        Me.tabDetail.Controls.Add(Me.GroupBox24)
        Me.tabDetail.Controls.Add(Me.GroupBox23)
        Me.tabDetail.Controls.Add(Me.GroupBox22)
        Me.tabDetail.Controls.Add(Me.GroupBox21)
        Me.tabDetail.Controls.Add(Me.GroupBox20)
        Me.tabDetail.Location = New System.Drawing.Point(4, 42)
        Me.tabDetail.Name = "tabDetail"
        Me.tabDetail.Size = New System.Drawing.Size(784, 210)
        Me.tabDetail.TabIndex = 4
        Me.tabDetail.Text = "物件詳細"
        Me.tabDetail.UseVisualStyleBackColor = True
        '
        'GroupBox74
        '
        Me.GroupBox74.Controls.Add(Me.chkYoutube)
        Me.GroupBox74.Location = New System.Drawing.Point(7, 381)
        Me.GroupBox74.Name = "GroupBox74"
        Me.GroupBox74.Size = New System.Drawing.Size(724, 46)
        Me.GroupBox74.TabIndex = 12
        Me.GroupBox74.TabStop = False
        Me.GroupBox74.Text = "Youtube"
        '
        'chkYoutube
        '
        Me.chkYoutube.AutoSize = True
        Me.chkYoutube.Location = New System.Drawing.Point(10, 21)
        Me.chkYoutube.Name = "chkYoutube"
        Me.chkYoutube.Size = New System.Drawing.Size(218, 17)
        Me.chkYoutube.TabIndex = 0
        Me.chkYoutube.Text = "物件詳細にYoutube動画を表示する"
        Me.chkYoutube.UseVisualStyleBackColor = True
        '
        'GroupBox72
        '
        Me.GroupBox72.Controls.Add(Me.chkInquiry)
        Me.GroupBox72.Location = New System.Drawing.Point(7, 434)
        Me.GroupBox72.Name = "GroupBox72"
        Me.GroupBox72.Size = New System.Drawing.Size(724, 46)
        Me.GroupBox72.TabIndex = 12
        Me.GroupBox72.TabStop = False
        Me.GroupBox72.Text = "お問合せ"
        '
        'chkInquiry
        '
        Me.chkInquiry.AutoSize = True
        Me.chkInquiry.Location = New System.Drawing.Point(10, 21)
        Me.chkInquiry.Name = "chkInquiry"
        Me.chkInquiry.Size = New System.Drawing.Size(208, 17)
        Me.chkInquiry.TabIndex = 0
        Me.chkInquiry.Text = "詳細なお問合せフォームを使用する"
        Me.chkInquiry.UseVisualStyleBackColor = True
        '
        'GroupBox54
        '
        Me.GroupBox54.Controls.Add(Me.chkUpdateDate)
        Me.GroupBox54.Location = New System.Drawing.Point(7, 275)
        Me.GroupBox54.Name = "GroupBox54"
        Me.GroupBox54.Size = New System.Drawing.Size(724, 46)
        Me.GroupBox54.TabIndex = 10
        Me.GroupBox54.TabStop = False
        Me.GroupBox54.Text = "情報更新日"
        '
        'chkUpdateDate
        '
        Me.chkUpdateDate.AutoSize = True
        Me.chkUpdateDate.Location = New System.Drawing.Point(10, 21)
        Me.chkUpdateDate.Name = "chkUpdateDate"
        Me.chkUpdateDate.Size = New System.Drawing.Size(263, 17)
        Me.chkUpdateDate.TabIndex = 14
        Me.chkUpdateDate.Text = "情報更新日及び次回更新予定日を表示する"
        Me.chkUpdateDate.UseVisualStyleBackColor = True
        '
        'GroupBox48
        '
        Me.GroupBox48.Controls.Add(Me.icInqSendButton2)
        Me.GroupBox48.Controls.Add(Me.icInqSendButton1)
        Me.GroupBox48.Location = New System.Drawing.Point(7, 847)
        Me.GroupBox48.Name = "GroupBox48"
        Me.GroupBox48.Size = New System.Drawing.Size(724, 132)
        Me.GroupBox48.TabIndex = 17
        Me.GroupBox48.TabStop = False
        Me.GroupBox48.Text = "お問合せ送信ボタン"
        '
        'icInqSendButton2
        '
        Me.icInqSendButton2.AnimeGif = Nothing
        Me.icInqSendButton2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.icInqSendButton2.Filter = "画像ファイル(*.png)|*.png"
        Me.icInqSendButton2.ImageName = "inqiry_send_on.png"
        Me.icInqSendButton2.Location = New System.Drawing.Point(13, 74)
        Me.icInqSendButton2.Name = "icInqSendButton2"
        Me.icInqSendButton2.Size = New System.Drawing.Size(697, 48)
        Me.icInqSendButton2.TabIndex = 11
        '
        'icInqSendButton1
        '
        Me.icInqSendButton1.AnimeGif = Nothing
        Me.icInqSendButton1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.icInqSendButton1.Filter = "画像ファイル(*.png)|*.png"
        Me.icInqSendButton1.ImageName = "inqiry_send.png"
        Me.icInqSendButton1.Location = New System.Drawing.Point(13, 19)
        Me.icInqSendButton1.Name = "icInqSendButton1"
        Me.icInqSendButton1.Size = New System.Drawing.Size(697, 48)
        Me.icInqSendButton1.TabIndex = 10
        '
        'GroupBox49
        '
        Me.GroupBox49.Controls.Add(Me.icInqSendHead)
        Me.GroupBox49.Location = New System.Drawing.Point(7, 763)
        Me.GroupBox49.Name = "GroupBox49"
        Me.GroupBox49.Size = New System.Drawing.Size(724, 77)
        Me.GroupBox49.TabIndex = 16
        Me.GroupBox49.TabStop = False
        Me.GroupBox49.Text = "お問合せ確認ヘッダ画像"
        '
        'icInqSendHead
        '
        Me.icInqSendHead.AnimeGif = Nothing
        Me.icInqSendHead.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.icInqSendHead.Filter = "画像ファイル(*.png)|*.png"
        Me.icInqSendHead.ImageName = "inquiry_chk_title.png"
        Me.icInqSendHead.Location = New System.Drawing.Point(13, 19)
        Me.icInqSendHead.Name = "icInqSendHead"
        Me.icInqSendHead.Size = New System.Drawing.Size(697, 48)
        Me.icInqSendHead.TabIndex = 9
        '
        'GroupBox27
        '
        Me.GroupBox27.Controls.Add(Me.Label34)
        Me.GroupBox27.Controls.Add(Me.ccInquiryBack)
        Me.GroupBox27.Controls.Add(Me.Label35)
        Me.GroupBox27.Controls.Add(Me.ccInquiryBorder)
        Me.GroupBox27.Location = New System.Drawing.Point(7, 710)
        Me.GroupBox27.Name = "GroupBox27"
        Me.GroupBox27.Size = New System.Drawing.Size(724, 46)
        Me.GroupBox27.TabIndex = 15
        Me.GroupBox27.TabStop = False
        Me.GroupBox27.Text = "お問合せ項目"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(8, 22)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(85, 13)
        Me.Label34.TabIndex = 11
        Me.Label34.Text = "項目名背景色"
        '
        'ccInquiryBack
        '
        Me.ccInquiryBack.BackColor = System.Drawing.Color.Transparent
        Me.ccInquiryBack.ColorDialog = Me.ColorDialog
        Me.ccInquiryBack.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ccInquiryBack.Location = New System.Drawing.Point(95, 18)
        Me.ccInquiryBack.Name = "ccInquiryBack"
        Me.ccInquiryBack.Size = New System.Drawing.Size(75, 19)
        Me.ccInquiryBack.TabIndex = 10
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(177, 22)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(46, 13)
        Me.Label35.TabIndex = 5
        Me.Label35.Text = "枠線色"
        '
        'ccInquiryBorder
        '
        Me.ccInquiryBorder.BackColor = System.Drawing.Color.Transparent
        Me.ccInquiryBorder.ColorDialog = Me.ColorDialog
        Me.ccInquiryBorder.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ccInquiryBorder.Location = New System.Drawing.Point(225, 18)
        Me.ccInquiryBorder.Name = "ccInquiryBorder"
        Me.ccInquiryBorder.Size = New System.Drawing.Size(75, 19)
        Me.ccInquiryBorder.TabIndex = 4
        '
        'GroupBox26
        '
        Me.GroupBox26.Controls.Add(Me.icInquiryButton2)
        Me.GroupBox26.Controls.Add(Me.icInquiryButton1)
        Me.GroupBox26.Location = New System.Drawing.Point(7, 571)
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.Size = New System.Drawing.Size(724, 132)
        Me.GroupBox26.TabIndex = 14
        Me.GroupBox26.TabStop = False
        Me.GroupBox26.Text = "お問合せボタン"
        '
        'icInquiryButton2
        '
        Me.icInquiryButton2.AnimeGif = Nothing
        Me.icInquiryButton2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.icInquiryButton2.Filter = "画像ファイル(*.png)|*.png"
        Me.icInquiryButton2.ImageName = "inqiry_next_on.png"
        Me.icInquiryButton2.Location = New System.Drawing.Point(13, 74)
        Me.icInquiryButton2.Name = "icInquiryButton2"
        Me.icInquiryButton2.Size = New System.Drawing.Size(697, 48)
        Me.icInquiryButton2.TabIndex = 11
        '
        'icInquiryButton1
        '
        Me.icInquiryButton1.AnimeGif = Nothing
        Me.icInquiryButton1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.icInquiryButton1.Filter = "画像ファイル(*.png)|*.png"
        Me.icInquiryButton1.ImageName = "inqiry_next.png"
        Me.icInquiryButton1.Location = New System.Drawing.Point(13, 19)
        Me.icInquiryButton1.Name = "icInquiryButton1"
        Me.icInquiryButton1.Size = New System.Drawing.Size(697, 48)
        Me.icInquiryButton1.TabIndex = 10
        '
        'GroupBox25
        '
        Me.GroupBox25.Controls.Add(Me.icInquiryHead)
        Me.GroupBox25.Location = New System.Drawing.Point(7, 487)
        Me.GroupBox25.Name = "GroupBox25"
        Me.GroupBox25.Size = New System.Drawing.Size(724, 77)
        Me.GroupBox25.TabIndex = 13
        Me.GroupBox25.TabStop = False
        Me.GroupBox25.Text = "お問合せヘッダ画像"
        '
        'icInquiryHead
        '
        Me.icInquiryHead.AnimeGif = Nothing
        Me.icInquiryHead.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.icInquiryHead.Filter = "画像ファイル(*.png)|*.png"
        Me.icInquiryHead.ImageName = "inquiry_title.png"
        Me.icInquiryHead.Location = New System.Drawing.Point(13, 19)
        Me.icInquiryHead.Name = "icInquiryHead"
        Me.icInquiryHead.Size = New System.Drawing.Size(697, 48)
        Me.icInquiryHead.TabIndex = 9
        '
        'GroupBox24
        '
        Me.GroupBox24.Controls.Add(Me.Label32)
        Me.GroupBox24.Controls.Add(Me.ccMapBorder)
        Me.GroupBox24.Controls.Add(Me.chkMap)
        Me.GroupBox24.Location = New System.Drawing.Point(7, 328)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(724, 46)
        Me.GroupBox24.TabIndex = 11
        Me.GroupBox24.TabStop = False
        Me.GroupBox24.Text = "地図"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(101, 22)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(46, 13)
        Me.Label32.TabIndex = 16
        Me.Label32.Text = "枠線色"
        '
        'ccMapBorder
        '
        Me.ccMapBorder.BackColor = System.Drawing.Color.Transparent
        Me.ccMapBorder.ColorDialog = Me.ColorDialog
        Me.ccMapBorder.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ccMapBorder.Location = New System.Drawing.Point(149, 18)
        Me.ccMapBorder.Name = "ccMapBorder"
        Me.ccMapBorder.Size = New System.Drawing.Size(75, 20)
        Me.ccMapBorder.TabIndex = 15
        '
        'chkMap
        '
        Me.chkMap.AutoSize = True
        Me.chkMap.Location = New System.Drawing.Point(10, 21)
        Me.chkMap.Name = "chkMap"
        Me.chkMap.Size = New System.Drawing.Size(87, 17)
        Me.chkMap.TabIndex = 14
        Me.chkMap.Text = "GoogleMap"
        Me.chkMap.UseVisualStyleBackColor = True
        '
        'GroupBox23
        '
        Me.GroupBox23.Controls.Add(Me.Label31)
        Me.GroupBox23.Controls.Add(Me.ccUnderBorder)
        Me.GroupBox23.Controls.Add(Me.Label33)
        Me.GroupBox23.Controls.Add(Me.ccUnderBack)
        Me.GroupBox23.Location = New System.Drawing.Point(7, 222)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Size = New System.Drawing.Size(724, 46)
        Me.GroupBox23.TabIndex = 9
        Me.GroupBox23.TabStop = False
        Me.GroupBox23.Text = "物件情報下段"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(181, 22)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(46, 13)
        Me.Label31.TabIndex = 13
        Me.Label31.Text = "枠線色"
        '
        'ccUnderBorder
        '
        Me.ccUnderBorder.BackColor = System.Drawing.Color.Transparent
        Me.ccUnderBorder.ColorDialog = Me.ColorDialog
        Me.ccUnderBorder.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ccUnderBorder.Location = New System.Drawing.Point(229, 18)
        Me.ccUnderBorder.Name = "ccUnderBorder"
        Me.ccUnderBorder.Size = New System.Drawing.Size(75, 19)
        Me.ccUnderBorder.TabIndex = 12
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(8, 22)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(85, 13)
        Me.Label33.TabIndex = 5
        Me.Label33.Text = "項目名背景色"
        '
        'ccUnderBack
        '
        Me.ccUnderBack.BackColor = System.Drawing.Color.Transparent
        Me.ccUnderBack.ColorDialog = Me.ColorDialog
        Me.ccUnderBack.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ccUnderBack.Location = New System.Drawing.Point(95, 18)
        Me.ccUnderBack.Name = "ccUnderBack"
        Me.ccUnderBack.Size = New System.Drawing.Size(75, 19)
        Me.ccUnderBack.TabIndex = 4
        '
        'GroupBox22
        '
        Me.GroupBox22.Controls.Add(Me.icGood)
        Me.GroupBox22.Controls.Add(Me.Label30)
        Me.GroupBox22.Controls.Add(Me.ccGoodBorder)
    End Sub

End Class
