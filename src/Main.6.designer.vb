Namespace PICProg4U
Partial Class Main
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart7()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))

        '
        'NumUDVdd
        '
        Me.NumUDVdd.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NumUDVdd.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumUDVdd.Location = New System.Drawing.Point(58, 22)
        Me.NumUDVdd.Maximum = New Decimal(New Integer() {55, 0, 0, 65536})
        Me.NumUDVdd.Minimum = New Decimal(New Integer() {20, 0, 0, 65536})
        Me.NumUDVdd.Name = "NumUDVdd"
        Me.NumUDVdd.Size = New System.Drawing.Size(40, 19)
        Me.NumUDVdd.TabIndex = 0
        Me.NumUDVdd.Value = New Decimal(New Integer() {50, 0, 0, 65536})
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label1.AutoSize = True
        Me.Label1.ImageList = Me.ImageList1
        Me.Label1.Location = New System.Drawing.Point(22, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 11)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "_________     __________"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Magenta
        Me.ImageList1.Images.SetKeyName(0, "blank16.bmp")
        Me.ImageList1.Images.SetKeyName(1, "close8.bmp")
        Me.ImageList1.Images.SetKeyName(2, "erase16.bmp")
        Me.ImageList1.Images.SetKeyName(3, "large8.bmp")
        Me.ImageList1.Images.SetKeyName(4, "move16.bmp")
        Me.ImageList1.Images.SetKeyName(5, "open16.bmp")
        Me.ImageList1.Images.SetKeyName(6, "read16.bmp")
        Me.ImageList1.Images.SetKeyName(7, "small8.bmp")
        Me.ImageList1.Images.SetKeyName(8, "verify16.bmp")
        Me.ImageList1.Images.SetKeyName(9, "write16.bmp")
        Me.ImageList1.Images.SetKeyName(10, "hatch.bmp")
        '
        'TabFTDI
        '
        Me.TabFTDI.BackColor = System.Drawing.Color.CornflowerBlue
        Me.TabFTDI.Controls.Add(Me.LBFTDEviceInfo)
        Me.TabFTDI.Controls.Add(Me.ListBoxFTDI)
        Me.TabFTDI.Controls.Add(Me.LBFTName)
        Me.TabFTDI.Controls.Add(Me.btnSearch)
        Me.TabFTDI.Location = New System.Drawing.Point(4, 21)
        Me.TabFTDI.Name = "TabFTDI"
        Me.TabFTDI.Size = New System.Drawing.Size(496, 228)
        Me.TabFTDI.TabIndex = 5
        Me.TabFTDI.Text = "FTDI"
        '
        'LBFTDEviceInfo
        '
        Me.LBFTDEviceInfo.AutoSize = True
        Me.LBFTDEviceInfo.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LBFTDEviceInfo.ForeColor = System.Drawing.Color.Gold
        Me.LBFTDEviceInfo.Location = New System.Drawing.Point(171, 31)
        Me.LBFTDEviceInfo.Name = "LBFTDEviceInfo"
        Me.LBFTDEviceInfo.Size = New System.Drawing.Size(154, 12)
        Me.LBFTDEviceInfo.TabIndex = 63
        Me.LBFTDEviceInfo.Text = "検出されたFTDIデバイスの情報"
        '
        'ListBoxFTDI
        '
        Me.ListBoxFTDI.FormattingEnabled = True
        Me.ListBoxFTDI.ItemHeight = 11
        Me.ListBoxFTDI.Location = New System.Drawing.Point(108, 68)
        Me.ListBoxFTDI.Name = "ListBoxFTDI"
        Me.ListBoxFTDI.Size = New System.Drawing.Size(280, 92)
        Me.ListBoxFTDI.TabIndex = 62
        '
        'LBFTName
        '
        Me.LBFTName.AutoSize = True
        Me.LBFTName.ForeColor = System.Drawing.Color.Gold
        Me.LBFTName.Location = New System.Drawing.Point(115, 54)
        Me.LBFTName.Name = "LBFTName"
        Me.LBFTName.Size = New System.Drawing.Size(274, 11)
        Me.LBFTName.TabIndex = 61
        Me.LBFTName.Text = "インデックス ｜ デバイスタイプ ｜ シリアルナンバー / プログラマ名"
        '
        'btnSearch
        '
        Me.btnSearch.Location = New System.Drawing.Point(211, 173)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(75, 23)
        Me.btnSearch.TabIndex = 60
        Me.btnSearch.Text = "検索"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'TabBitBang
        '
        Me.TabBitBang.BackColor = System.Drawing.Color.PowderBlue
        Me.TabBitBang.Controls.Add(Me.Label16)
        Me.TabBitBang.Controls.Add(Me.ComboBoxDevice)
        Me.TabBitBang.Controls.Add(Me.ButtonBitBangEdit)
        Me.TabBitBang.Controls.Add(Me.Label15)
        Me.TabBitBang.Controls.Add(Me.BitBangGroupBox)
        Me.TabBitBang.Controls.Add(Me.ComboBoxBitBangWriter)
        Me.TabBitBang.Location = New System.Drawing.Point(4, 21)
        Me.TabBitBang.Name = "TabBitBang"
        Me.TabBitBang.Padding = New System.Windows.Forms.Padding(3, 7, 3, 0)
        Me.TabBitBang.Size = New System.Drawing.Size(496, 228)
        Me.TabBitBang.TabIndex = 4
        Me.TabBitBang.Text = "ビットバンモード"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(329, 58)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(107, 11)
        Me.Label16.TabIndex = 65
        Me.Label16.Text = "デバイスの種類の選択："
        '
        'ComboBoxDevice
        '
        Me.ComboBoxDevice.DropDownWidth = 150
        Me.ComboBoxDevice.FormattingEnabled = True
        Me.ComboBoxDevice.Items.AddRange(New Object() {"PIC", "I2C", "MW", "SPI", "AVR"})
        Me.ComboBoxDevice.Location = New System.Drawing.Point(331, 72)
        Me.ComboBoxDevice.Name = "ComboBoxDevice"
        Me.ComboBoxDevice.Size = New System.Drawing.Size(159, 19)
        Me.ComboBoxDevice.TabIndex = 64
        '
        'ButtonBitBangEdit
        '
        Me.ButtonBitBangEdit.Location = New System.Drawing.Point(389, 107)
        Me.ButtonBitBangEdit.Name = "ButtonBitBangEdit"
        Me.ButtonBitBangEdit.Size = New System.Drawing.Size(75, 23)
        Me.ButtonBitBangEdit.TabIndex = 63
        Me.ButtonBitBangEdit.Text = "編集"
        Me.ButtonBitBangEdit.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(329, 11)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(82, 11)
        Me.Label15.TabIndex = 62
        Me.Label15.Text = "プログラマの選択："
        '
        'BitBangGroupBox
        '
        Me.BitBangGroupBox.Controls.Add(Me.Label17)
        Me.BitBangGroupBox.Controls.Add(Me.Label14)
        Me.BitBangGroupBox.Controls.Add(Me.ButtonBitBangCancel)
        Me.BitBangGroupBox.Controls.Add(Me.Label13)
        Me.BitBangGroupBox.Controls.Add(Me.ButtonBitBangOK)
        Me.BitBangGroupBox.Controls.Add(Me.TableLayoutPanel5)
        Me.BitBangGroupBox.Controls.Add(Me.LB0)
        Me.BitBangGroupBox.Controls.Add(Me.LB1)
        Me.BitBangGroupBox.Controls.Add(Me.LB2)
        Me.BitBangGroupBox.Controls.Add(Me.LB3)
        Me.BitBangGroupBox.Controls.Add(Me.LB4)
        Me.BitBangGroupBox.Controls.Add(Me.LB5)
        Me.BitBangGroupBox.Controls.Add(Me.LB6)
        Me.BitBangGroupBox.Controls.Add(Me.LB7)
        Me.BitBangGroupBox.Enabled = False
        Me.BitBangGroupBox.Location = New System.Drawing.Point(6, 11)
        Me.BitBangGroupBox.Name = "BitBangGroupBox"
        Me.BitBangGroupBox.Size = New System.Drawing.Size(319, 214)
        Me.BitBangGroupBox.TabIndex = 61
        Me.BitBangGroupBox.TabStop = False
        Me.BitBangGroupBox.Text = "I/O の設定"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(278, 10)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(30, 15)
        Me.Label17.TabIndex = 64
        Me.Label17.Text = "Test"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(243, 10)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(25, 15)
        Me.Label14.TabIndex = 63
        Me.Label14.Text = "Inv."
        '
        'ButtonBitBangCancel
        '
        Me.ButtonBitBangCancel.Location = New System.Drawing.Point(212, 188)
        Me.ButtonBitBangCancel.Name = "ButtonBitBangCancel"
        Me.ButtonBitBangCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonBitBangCancel.TabIndex = 60
        Me.ButtonBitBangCancel.Text = "キャンセル"
        Me.ButtonBitBangCancel.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(202, 10)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(28, 15)
        Me.Label13.TabIndex = 62
        Me.Label13.Text = "I / O"
        '
        'ButtonBitBangOK
        '
        Me.ButtonBitBangOK.Location = New System.Drawing.Point(87, 188)
        Me.ButtonBitBangOK.Name = "ButtonBitBangOK"
        Me.ButtonBitBangOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonBitBangOK.TabIndex = 59
        Me.ButtonBitBangOK.Text = "保存"
        Me.ButtonBitBangOK.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 3
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.PanelDB7, 0, 7)
        Me.TableLayoutPanel5.Controls.Add(Me.PanelDB6, 0, 6)
        Me.TableLayoutPanel5.Controls.Add(Me.PanelDB5, 0, 5)
        Me.TableLayoutPanel5.Controls.Add(Me.PanelDB4, 0, 4)
        Me.TableLayoutPanel5.Controls.Add(Me.PanelDB3, 0, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.PanelDB2, 0, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.PanelDB0, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.PanelDB1, 0, 1)
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(194, 30)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 8
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(119, 152)
        Me.TableLayoutPanel5.TabIndex = 61
        '
        'PanelDB7
        '
        Me.PanelDB7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelDB7.Location = New System.Drawing.Point(3, 136)
        Me.PanelDB7.Name = "PanelDB7"
        Me.PanelDB7.Size = New System.Drawing.Size(34, 13)
        Me.PanelDB7.TabIndex = 82
        '
        'PanelDB6
        '
        Me.PanelDB6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelDB6.Location = New System.Drawing.Point(3, 117)
        Me.PanelDB6.Name = "PanelDB6"
        Me.PanelDB6.Size = New System.Drawing.Size(34, 13)
        Me.PanelDB6.TabIndex = 81
        '
        'PanelDB5
        '
        Me.PanelDB5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelDB5.Location = New System.Drawing.Point(3, 98)
        Me.PanelDB5.Name = "PanelDB5"
        Me.PanelDB5.Size = New System.Drawing.Size(34, 13)
        Me.PanelDB5.TabIndex = 80
        '
        'PanelDB4
        '
        Me.PanelDB4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelDB4.Location = New System.Drawing.Point(3, 79)
        Me.PanelDB4.Name = "PanelDB4"
        Me.PanelDB4.Size = New System.Drawing.Size(34, 13)
        Me.PanelDB4.TabIndex = 79
        '
        'PanelDB3
        '
        Me.PanelDB3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelDB3.Location = New System.Drawing.Point(3, 60)
        Me.PanelDB3.Name = "PanelDB3"
        Me.PanelDB3.Size = New System.Drawing.Size(34, 13)
        Me.PanelDB3.TabIndex = 78
        '
        'PanelDB2
        '
        Me.PanelDB2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelDB2.Location = New System.Drawing.Point(3, 41)
        Me.PanelDB2.Name = "PanelDB2"
        Me.PanelDB2.Size = New System.Drawing.Size(34, 13)
        Me.PanelDB2.TabIndex = 77
        '
        'PanelDB0
        '
        Me.PanelDB0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelDB0.Location = New System.Drawing.Point(3, 3)
        Me.PanelDB0.Name = "PanelDB0"
        Me.PanelDB0.Size = New System.Drawing.Size(34, 13)
        Me.PanelDB0.TabIndex = 75
        '
        'PanelDB1
        '
        Me.PanelDB1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelDB1.Location = New System.Drawing.Point(3, 22)
        Me.PanelDB1.Name = "PanelDB1"
        Me.PanelDB1.Size = New System.Drawing.Size(34, 13)
        Me.PanelDB1.TabIndex = 76
        '
        'LB0
        '
        Me.LB0.AutoSize = True
        Me.LB0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB0.Location = New System.Drawing.Point(13, 28)
        Me.LB0.Name = "LB0"
        Me.LB0.Size = New System.Drawing.Size(23, 15)
        Me.LB0.TabIndex = 24
        Me.LB0.Text = "D0"
        '
        'LB1
        '
        Me.LB1.AutoSize = True
        Me.LB1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB1.Location = New System.Drawing.Point(13, 47)
        Me.LB1.Name = "LB1"
        Me.LB1.Size = New System.Drawing.Size(23, 15)
        Me.LB1.TabIndex = 25
        Me.LB1.Text = "D1"
        '
        'LB2
        '
        Me.LB2.AutoSize = True
        Me.LB2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB2.Location = New System.Drawing.Point(13, 66)
        Me.LB2.Name = "LB2"
        Me.LB2.Size = New System.Drawing.Size(23, 15)
        Me.LB2.TabIndex = 26
        Me.LB2.Text = "D2"
        '
        'LB3
        '
        Me.LB3.AutoSize = True
        Me.LB3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB3.Location = New System.Drawing.Point(13, 85)
        Me.LB3.Name = "LB3"
        Me.LB3.Size = New System.Drawing.Size(23, 15)
        Me.LB3.TabIndex = 27
        Me.LB3.Text = "D3"
        '
        'LB4
        '
        Me.LB4.AutoSize = True
        Me.LB4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB4.Location = New System.Drawing.Point(13, 104)
        Me.LB4.Name = "LB4"
        Me.LB4.Size = New System.Drawing.Size(23, 15)
        Me.LB4.TabIndex = 28
        Me.LB4.Text = "D4"
        '
        'LB5
        '
        Me.LB5.AutoSize = True
        Me.LB5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB5.Location = New System.Drawing.Point(13, 124)
        Me.LB5.Name = "LB5"
        Me.LB5.Size = New System.Drawing.Size(23, 15)
        Me.LB5.TabIndex = 29
        Me.LB5.Text = "D5"
        '
        'LB6
        '
        Me.LB6.AutoSize = True
        Me.LB6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB6.Location = New System.Drawing.Point(13, 142)
        Me.LB6.Name = "LB6"
        Me.LB6.Size = New System.Drawing.Size(23, 15)
        Me.LB6.TabIndex = 38
        Me.LB6.Text = "D6"
        '
        'LB7
        '
        Me.LB7.AutoSize = True
        Me.LB7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB7.Location = New System.Drawing.Point(13, 161)
        Me.LB7.Name = "LB7"
        Me.LB7.Size = New System.Drawing.Size(23, 15)
        Me.LB7.TabIndex = 39
        Me.LB7.Text = "D7"
        '
        'ComboBoxBitBangWriter
        '
        Me.ComboBoxBitBangWriter.DropDownWidth = 160
        Me.ComboBoxBitBangWriter.FormattingEnabled = True
        Me.ComboBoxBitBangWriter.Items.AddRange(New Object() {"FTHVP (高電圧・低電圧両用プログラマ)", "picburn (高電圧専用プログラマ)", "ユーザー定義の高電圧専用プログラマ", "FTLVP (低電圧専用プログラマ)", "PICPgm USB プログラマ (低電圧専用プログラマ)", "ユーザー定義の低電圧専用プログラマ"})
        Me.ComboBoxBitBangWriter.Location = New System.Drawing.Point(331, 25)
        Me.ComboBoxBitBangWriter.Name = "ComboBoxBitBangWriter"
        Me.ComboBoxBitBangWriter.Size = New System.Drawing.Size(159, 19)
        Me.ComboBoxBitBangWriter.TabIndex = 48
        '
        'TabInfo
        '
        Me.TabInfo.BackColor = System.Drawing.Color.Honeydew
        Me.TabInfo.Controls.Add(Me.btnClear)
        Me.TabInfo.Controls.Add(Me.詳細情報)
        Me.TabInfo.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TabInfo.Location = New System.Drawing.Point(4, 22)
        Me.TabInfo.Name = "TabInfo"
        Me.TabInfo.Size = New System.Drawing.Size(504, 253)
        Me.TabInfo.TabIndex = 5
        Me.TabInfo.Text = "詳細情報"
        Me.TabInfo.ToolTipText = "処理時間、処理内容、障害情報等の記録"
        Me.TabInfo.UseVisualStyleBackColor = True
        '
        'btnClear
        '
        Me.btnClear.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnClear.Location = New System.Drawing.Point(417, 229)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(63, 21)
        Me.btnClear.TabIndex = 1
        Me.btnClear.Text = "表示クリア"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        '詳細情報
        '
        Me.詳細情報.BackColor = System.Drawing.Color.Honeydew
        Me.詳細情報.ContextMenuStrip = Me.CMS_Info
        Me.詳細情報.Dock = System.Windows.Forms.DockStyle.Fill
        Me.詳細情報.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.詳細情報.Location = New System.Drawing.Point(0, 0)
        Me.詳細情報.Name = "詳細情報"
        Me.詳細情報.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.詳細情報.Size = New System.Drawing.Size(504, 253)
        Me.詳細情報.TabIndex = 0
        Me.詳細情報.Text = ""
        '
        'TabSerialCommunicator
        '
        Me.TabSerialCommunicator.BackColor = System.Drawing.Color.Lavender
        Me.TabSerialCommunicator.Controls.Add(Me.ButtonLayoutSerCom)
        Me.TabSerialCommunicator.Controls.Add(Me.TabControlSerial)
        Me.TabSerialCommunicator.Controls.Add(Me.TableLayoutPanel1)
        Me.TabSerialCommunicator.Location = New System.Drawing.Point(4, 22)
        Me.TabSerialCommunicator.Name = "TabSerialCommunicator"
        Me.TabSerialCommunicator.Size = New System.Drawing.Size(504, 253)
        Me.TabSerialCommunicator.TabIndex = 11
        Me.TabSerialCommunicator.Text = "シリアル通信"
        Me.TabSerialCommunicator.ToolTipText = "シリアルコミュニケータの通信状態"
        Me.TabSerialCommunicator.UseVisualStyleBackColor = True
        '
        'ButtonLayoutSerCom
        '
        Me.ButtonLayoutSerCom.BackColor = System.Drawing.Color.MediumPurple
        Me.ButtonLayoutSerCom.ColumnCount = 1
        Me.ButtonLayoutSerCom.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.ButtonLayoutSerCom.Controls.Add(Me.btnCOMExit, 0, 5)
        Me.ButtonLayoutSerCom.Controls.Add(Me.btnBreak, 0, 4)
        Me.ButtonLayoutSerCom.Controls.Add(Me.btnSend, 0, 3)
        Me.ButtonLayoutSerCom.Controls.Add(Me.btnDisconnectCOMPort, 0, 2)
        Me.ButtonLayoutSerCom.Controls.Add(Me.btnCOMConnect, 0, 1)
        Me.ButtonLayoutSerCom.Controls.Add(Me.btnSearchCOMPort, 0, 0)
        Me.ButtonLayoutSerCom.Dock = System.Windows.Forms.DockStyle.Right
        Me.ButtonLayoutSerCom.Location = New System.Drawing.Point(450, 0)
        Me.ButtonLayoutSerCom.Name = "ButtonLayoutSerCom"
        Me.ButtonLayoutSerCom.RowCount = 6
        Me.ButtonLayoutSerCom.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.ButtonLayoutSerCom.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.ButtonLayoutSerCom.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.ButtonLayoutSerCom.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.ButtonLayoutSerCom.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.ButtonLayoutSerCom.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.ButtonLayoutSerCom.Size = New System.Drawing.Size(54, 234)
        Me.ButtonLayoutSerCom.TabIndex = 31
        '
        'btnCOMExit
        '
        Me.btnCOMExit.Location = New System.Drawing.Point(3, 153)
        Me.btnCOMExit.Name = "btnCOMExit"
        Me.btnCOMExit.Size = New System.Drawing.Size(48, 24)
        Me.btnCOMExit.TabIndex = 15
        Me.btnCOMExit.Text = "終了"
        Me.btnCOMExit.UseVisualStyleBackColor = True
        '
        'btnBreak
        '
        Me.btnBreak.Location = New System.Drawing.Point(3, 123)
        Me.btnBreak.Name = "btnBreak"
        Me.btnBreak.Size = New System.Drawing.Size(48, 24)
        Me.btnBreak.TabIndex = 5
        Me.btnBreak.Text = "ブレーク"
        Me.btnBreak.UseVisualStyleBackColor = True
        '
        'btnSend
        '
        Me.btnSend.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnSend.Location = New System.Drawing.Point(3, 93)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(48, 24)
        Me.btnSend.TabIndex = 4
        Me.btnSend.Text = "送信"
        Me.btnSend.UseVisualStyleBackColor = True
        '
        'btnDisconnectCOMPort
        '
        Me.btnDisconnectCOMPort.Location = New System.Drawing.Point(3, 63)
        Me.btnDisconnectCOMPort.Name = "btnDisconnectCOMPort"
        Me.btnDisconnectCOMPort.Size = New System.Drawing.Size(48, 24)
        Me.btnDisconnectCOMPort.TabIndex = 25
        Me.btnDisconnectCOMPort.Text = "切断"
        Me.btnDisconnectCOMPort.UseVisualStyleBackColor = True
        '
        'btnCOMConnect
        '
        Me.btnCOMConnect.Location = New System.Drawing.Point(3, 33)
        Me.btnCOMConnect.Name = "btnCOMConnect"
        Me.btnCOMConnect.Size = New System.Drawing.Size(48, 24)
        Me.btnCOMConnect.TabIndex = 16
        Me.btnCOMConnect.Text = "接続"
        Me.btnCOMConnect.UseVisualStyleBackColor = True
        '
        'btnSearchCOMPort
        '
        Me.btnSearchCOMPort.Location = New System.Drawing.Point(3, 3)
        Me.btnSearchCOMPort.Name = "btnSearchCOMPort"
        Me.btnSearchCOMPort.Size = New System.Drawing.Size(48, 24)
        Me.btnSearchCOMPort.TabIndex = 25
        Me.btnSearchCOMPort.Text = "検索"
        Me.btnSearchCOMPort.UseVisualStyleBackColor = True
        '
        'TabControlSerial
        '
        Me.TabControlSerial.Controls.Add(Me.TabComOption)
        Me.TabControlSerial.Controls.Add(Me.TabCom)
        Me.TabControlSerial.Dock = System.Windows.Forms.DockStyle.Left
        Me.TabControlSerial.Location = New System.Drawing.Point(0, 0)
        Me.TabControlSerial.Name = "TabControlSerial"
        Me.TabControlSerial.SelectedIndex = 0
        Me.TabControlSerial.Size = New System.Drawing.Size(449, 234)
        Me.TabControlSerial.TabIndex = 30
        '
        'TabComOption
        '
        Me.TabComOption.Controls.Add(Me.GroupBoxCOMPortSetting)
        Me.TabComOption.Location = New System.Drawing.Point(4, 21)
        Me.TabComOption.Name = "TabComOption"
        Me.TabComOption.Padding = New System.Windows.Forms.Padding(3)
        Me.TabComOption.Size = New System.Drawing.Size(441, 209)
        Me.TabComOption.TabIndex = 1
        Me.TabComOption.Text = "ポートの設定"
        Me.TabComOption.UseVisualStyleBackColor = True
        '
        'GroupBoxCOMPortSetting
        '
        Me.GroupBoxCOMPortSetting.BackColor = System.Drawing.Color.Lavender
        Me.GroupBoxCOMPortSetting.Controls.Add(Me.btnInfinite)
        Me.GroupBoxCOMPortSetting.Controls.Add(Me.NumUDTxBuffer)
        Me.GroupBoxCOMPortSetting.Controls.Add(Me.NumUDRxBuffer)
        Me.GroupBoxCOMPortSetting.Controls.Add(Me.NumUDWriteTimeOut)
        Me.GroupBoxCOMPortSetting.Controls.Add(Me.LBWriteTimeOut)
        Me.GroupBoxCOMPortSetting.Controls.Add(Me.NumUDBreak)
        Me.GroupBoxCOMPortSetting.Controls.Add(Me.NumUDReadTimeOut)
        Me.GroupBoxCOMPortSetting.Controls.Add(Me.LBTxBufferSize)
        Me.GroupBoxCOMPortSetting.Controls.Add(Me.LBRxBufferSize)
        Me.GroupBoxCOMPortSetting.Controls.Add(Me.LBReadTimeOut)
        Me.GroupBoxCOMPortSetting.Controls.Add(Me.LabelBreakTiming)
        Me.GroupBoxCOMPortSetting.Controls.Add(Me.LabelFlow)
        Me.GroupBoxCOMPortSetting.Controls.Add(Me.CBFlow)
        Me.GroupBoxCOMPortSetting.Controls.Add(Me.LabelStopBit)
        Me.GroupBoxCOMPortSetting.Controls.Add(Me.CBStopBit)
        Me.GroupBoxCOMPortSetting.Controls.Add(Me.LabelParity)
        Me.GroupBoxCOMPortSetting.Controls.Add(Me.CBParity)
        Me.GroupBoxCOMPortSetting.Controls.Add(Me.LabelDataBit)
        Me.GroupBoxCOMPortSetting.Controls.Add(Me.CBDataBit)
        Me.GroupBoxCOMPortSetting.Controls.Add(Me.LabelCOMPort)
        Me.GroupBoxCOMPortSetting.Controls.Add(Me.LabelBaudRate)
        Me.GroupBoxCOMPortSetting.Controls.Add(Me.CBBaudRate)
        Me.GroupBoxCOMPortSetting.Controls.Add(Me.CBCOMPort)
        Me.GroupBoxCOMPortSetting.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxCOMPortSetting.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBoxCOMPortSetting.Location = New System.Drawing.Point(3, 3)
        Me.GroupBoxCOMPortSetting.Name = "GroupBoxCOMPortSetting"
        Me.GroupBoxCOMPortSetting.Size = New System.Drawing.Size(435, 203)
        Me.GroupBoxCOMPortSetting.TabIndex = 9
        Me.GroupBoxCOMPortSetting.TabStop = False
        Me.GroupBoxCOMPortSetting.Text = "通信ポートの設定"
        '
        'btnInfinite
        '
        Me.btnInfinite.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnInfinite.Location = New System.Drawing.Point(340, 158)
        Me.btnInfinite.Name = "btnInfinite"
        Me.btnInfinite.Size = New System.Drawing.Size(90, 23)
        Me.btnInfinite.TabIndex = 38
        Me.btnInfinite.Text = "規定値に戻す"
        Me.btnInfinite.UseVisualStyleBackColor = True
        '
        'NumUDTxBuffer
        '
        Me.NumUDTxBuffer.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NumUDTxBuffer.Location = New System.Drawing.Point(351, 95)
        Me.NumUDTxBuffer.Name = "NumUDTxBuffer"
        Me.NumUDTxBuffer.ReadOnly = True
        Me.NumUDTxBuffer.Size = New System.Drawing.Size(78, 19)
        Me.NumUDTxBuffer.TabIndex = 37
        '
        'NumUDRxBuffer
        '
        Me.NumUDRxBuffer.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NumUDRxBuffer.Location = New System.Drawing.Point(352, 71)
        Me.NumUDRxBuffer.Name = "NumUDRxBuffer"
        Me.NumUDRxBuffer.ReadOnly = True
        Me.NumUDRxBuffer.Size = New System.Drawing.Size(78, 19)
        Me.NumUDRxBuffer.TabIndex = 36
        '
        'NumUDWriteTimeOut
        '
        Me.NumUDWriteTimeOut.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NumUDWriteTimeOut.Location = New System.Drawing.Point(352, 47)
        Me.NumUDWriteTimeOut.Name = "NumUDWriteTimeOut"
        Me.NumUDWriteTimeOut.Size = New System.Drawing.Size(78, 19)
        Me.NumUDWriteTimeOut.TabIndex = 35
        '
        'LBWriteTimeOut
        '
        Me.LBWriteTimeOut.AutoSize = True
        Me.LBWriteTimeOut.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LBWriteTimeOut.Location = New System.Drawing.Point(234, 50)
        Me.LBWriteTimeOut.Name = "LBWriteTimeOut"
        Me.LBWriteTimeOut.Size = New System.Drawing.Size(106, 11)
        Me.LBWriteTimeOut.TabIndex = 34
        Me.LBWriteTimeOut.Text = "送信タイムアウト(ミリ秒)"
        Me.LBWriteTimeOut.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'NumUDBreak
        '
        Me.NumUDBreak.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NumUDBreak.Location = New System.Drawing.Point(121, 167)
        Me.NumUDBreak.Name = "NumUDBreak"
        Me.NumUDBreak.Size = New System.Drawing.Size(79, 19)
        Me.NumUDBreak.TabIndex = 33
        '
        'NumUDReadTimeOut
        '
        Me.NumUDReadTimeOut.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NumUDReadTimeOut.Location = New System.Drawing.Point(352, 23)
        Me.NumUDReadTimeOut.Name = "NumUDReadTimeOut"
        Me.NumUDReadTimeOut.Size = New System.Drawing.Size(78, 19)
        Me.NumUDReadTimeOut.TabIndex = 32
        '
        'LBTxBufferSize
        '
        Me.LBTxBufferSize.AutoSize = True
        Me.LBTxBufferSize.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LBTxBufferSize.Location = New System.Drawing.Point(228, 98)
        Me.LBTxBufferSize.Name = "LBTxBufferSize"
        Me.LBTxBufferSize.Size = New System.Drawing.Size(112, 11)
        Me.LBTxBufferSize.TabIndex = 25
        Me.LBTxBufferSize.Text = "送信バッファサイズ(バイト)"
        Me.LBTxBufferSize.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LBRxBufferSize
        '
        Me.LBRxBufferSize.AutoSize = True
        Me.LBRxBufferSize.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LBRxBufferSize.Location = New System.Drawing.Point(228, 74)
        Me.LBRxBufferSize.Name = "LBRxBufferSize"
        Me.LBRxBufferSize.Size = New System.Drawing.Size(112, 11)
        Me.LBRxBufferSize.TabIndex = 23
        Me.LBRxBufferSize.Text = "受信バッファサイズ(バイト)"
        Me.LBRxBufferSize.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LBReadTimeOut
        '
        Me.LBReadTimeOut.AutoSize = True
        Me.LBReadTimeOut.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LBReadTimeOut.Location = New System.Drawing.Point(234, 26)
        Me.LBReadTimeOut.Name = "LBReadTimeOut"
        Me.LBReadTimeOut.Size = New System.Drawing.Size(106, 11)
        Me.LBReadTimeOut.TabIndex = 20
        Me.LBReadTimeOut.Text = "受信タイムアウト(ミリ秒)"
        Me.LBReadTimeOut.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelBreakTiming
        '
        Me.LabelBreakTiming.AutoSize = True
        Me.LabelBreakTiming.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelBreakTiming.Location = New System.Drawing.Point(25, 170)
        Me.LabelBreakTiming.Name = "LabelBreakTiming"
        Me.LabelBreakTiming.Size = New System.Drawing.Size(90, 11)
        Me.LabelBreakTiming.TabIndex = 17
        Me.LabelBreakTiming.Text = "ブレーク信号(ミリ秒)"
        Me.LabelBreakTiming.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelFlow
        '
        Me.LabelFlow.AutoSize = True
        Me.LabelFlow.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelFlow.Location = New System.Drawing.Point(64, 146)
        Me.LabelFlow.Name = "LabelFlow"
        Me.LabelFlow.Size = New System.Drawing.Size(51, 11)
        Me.LabelFlow.TabIndex = 15
        Me.LabelFlow.Text = "フロー制御"
        Me.LabelFlow.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CBFlow
        '
        Me.CBFlow.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CBFlow.FormattingEnabled = True
        Me.CBFlow.Items.AddRange(New Object() {"なし", "Xon/Xoff", "RTS", "RTS + Xon/Xoff"})
        Me.CBFlow.Location = New System.Drawing.Point(121, 143)
        Me.CBFlow.Name = "CBFlow"
        Me.CBFlow.Size = New System.Drawing.Size(79, 19)
        Me.CBFlow.TabIndex = 14
        '
        'LabelStopBit
        '
        Me.LabelStopBit.AutoSize = True
        Me.LabelStopBit.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelStopBit.Location = New System.Drawing.Point(58, 122)
        Me.LabelStopBit.Name = "LabelStopBit"
        Me.LabelStopBit.Size = New System.Drawing.Size(57, 11)
        Me.LabelStopBit.TabIndex = 13
        Me.LabelStopBit.Text = "ストップビット"
        Me.LabelStopBit.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CBStopBit
        '
        Me.CBStopBit.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CBStopBit.FormattingEnabled = True
        Me.CBStopBit.Items.AddRange(New Object() {"なし", "1", "1.5", "2"})
        Me.CBStopBit.Location = New System.Drawing.Point(121, 119)
        Me.CBStopBit.Name = "CBStopBit"
        Me.CBStopBit.Size = New System.Drawing.Size(79, 19)
        Me.CBStopBit.TabIndex = 12
        '
        'LabelParity
        '
        Me.LabelParity.AutoSize = True
        Me.LabelParity.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelParity.Location = New System.Drawing.Point(80, 98)
        Me.LabelParity.Name = "LabelParity"
        Me.LabelParity.Size = New System.Drawing.Size(34, 11)
        Me.LabelParity.TabIndex = 11
        Me.LabelParity.Text = "パリティ"
        Me.LabelParity.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CBParity
        '
        Me.CBParity.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CBParity.FormattingEnabled = True
        Me.CBParity.Items.AddRange(New Object() {"なし", "奇数", "偶数", "マーク", "スペース"})
        Me.CBParity.Location = New System.Drawing.Point(121, 95)
        Me.CBParity.Name = "CBParity"
        Me.CBParity.Size = New System.Drawing.Size(79, 19)
        Me.CBParity.TabIndex = 10
        '
        'LabelDataBit
        '
        Me.LabelDataBit.AutoSize = True
        Me.LabelDataBit.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelDataBit.Location = New System.Drawing.Point(61, 74)
        Me.LabelDataBit.Name = "LabelDataBit"
        Me.LabelDataBit.Size = New System.Drawing.Size(53, 11)
        Me.LabelDataBit.TabIndex = 9
        Me.LabelDataBit.Text = "データビット"
        Me.LabelDataBit.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CBDataBit
        '
        Me.CBDataBit.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CBDataBit.FormattingEnabled = True
        Me.CBDataBit.Items.AddRange(New Object() {"4", "5", "6", "7", "8"})
        Me.CBDataBit.Location = New System.Drawing.Point(121, 71)
        Me.CBDataBit.Name = "CBDataBit"
        Me.CBDataBit.Size = New System.Drawing.Size(79, 19)
        Me.CBDataBit.TabIndex = 8
        '
        'LabelCOMPort
        '
        Me.LabelCOMPort.AutoSize = True
        Me.LabelCOMPort.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelCOMPort.Location = New System.Drawing.Point(19, 26)
        Me.LabelCOMPort.Name = "LabelCOMPort"
        Me.LabelCOMPort.Size = New System.Drawing.Size(96, 11)
        Me.LabelCOMPort.TabIndex = 6
        Me.LabelCOMPort.Text = "通信ポート(COMXX)"
        Me.LabelCOMPort.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelBaudRate
        '
        Me.LabelBaudRate.AutoSize = True
        Me.LabelBaudRate.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelBaudRate.Location = New System.Drawing.Point(21, 50)
        Me.LabelBaudRate.Name = "LabelBaudRate"
        Me.LabelBaudRate.Size = New System.Drawing.Size(93, 11)
        Me.LabelBaudRate.TabIndex = 7
        Me.LabelBaudRate.Text = "ボーレート(ビット/秒)"
        Me.LabelBaudRate.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CBBaudRate
        '
        Me.CBBaudRate.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CBBaudRate.FormattingEnabled = True
        Me.CBBaudRate.Items.AddRange(New Object() {"110", "300", "600", "1200", "1800", "2400", "4800", "7200", "9600", "14400", "19200", "38400", "57600", "115200", "230400", "460800", "921600"})
        Me.CBBaudRate.Location = New System.Drawing.Point(121, 47)
        Me.CBBaudRate.Name = "CBBaudRate"
        Me.CBBaudRate.Size = New System.Drawing.Size(79, 19)
        Me.CBBaudRate.TabIndex = 5
        '
        'CBCOMPort
        '
        Me.CBCOMPort.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CBCOMPort.FormattingEnabled = True
        Me.CBCOMPort.Location = New System.Drawing.Point(121, 23)
        Me.CBCOMPort.Name = "CBCOMPort"
        Me.CBCOMPort.Size = New System.Drawing.Size(79, 19)
        Me.CBCOMPort.TabIndex = 4
        '
        'TabCom
        '
        Me.TabCom.BackColor = System.Drawing.Color.Lavender
        Me.TabCom.Controls.Add(Me.LabelCR)
        Me.TabCom.Controls.Add(Me.CBCOMFolding)
        Me.TabCom.Controls.Add(Me.txtCOMTxD)
        Me.TabCom.Controls.Add(Me.btnRxDClear)
        Me.TabCom.Controls.Add(Me.btnAscii)
        Me.TabCom.Controls.Add(Me.txtCOMRxD)
        Me.TabCom.Controls.Add(Me.btnHex)
        Me.TabCom.Location = New System.Drawing.Point(4, 21)
        Me.TabCom.Name = "TabCom"
        Me.TabCom.Padding = New System.Windows.Forms.Padding(3)
        Me.TabCom.Size = New System.Drawing.Size(441, 209)
        Me.TabCom.TabIndex = 0
        Me.TabCom.Text = "送受信"
        '
        'LabelCR
        '
        Me.LabelCR.AutoSize = True
        Me.LabelCR.Location = New System.Drawing.Point(221, 97)
        Me.LabelCR.Name = "LabelCR"
        Me.LabelCR.Size = New System.Drawing.Size(94, 11)
        Me.LabelCR.TabIndex = 29
        Me.LabelCR.Text = "改行表示のバイト数"
        '
        'CBCOMFolding
        '
        Me.CBCOMFolding.FormattingEnabled = True
        Me.CBCOMFolding.Location = New System.Drawing.Point(323, 94)
        Me.CBCOMFolding.Name = "CBCOMFolding"
        Me.CBCOMFolding.Size = New System.Drawing.Size(46, 19)
        Me.CBCOMFolding.TabIndex = 28
        '
        'txtCOMTxD
        '
        Me.txtCOMTxD.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtCOMTxD.Location = New System.Drawing.Point(3, 3)
        Me.txtCOMTxD.Multiline = True
        Me.txtCOMTxD.Name = "txtCOMTxD"
        Me.txtCOMTxD.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtCOMTxD.Size = New System.Drawing.Size(435, 82)
        Me.txtCOMTxD.TabIndex = 24
        '
        'btnRxDClear
        '
        Me.btnRxDClear.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnRxDClear.ForeColor = System.Drawing.SystemColors.GrayText
        Me.btnRxDClear.Location = New System.Drawing.Point(165, 92)
        Me.btnRxDClear.Name = "btnRxDClear"
        Me.btnRxDClear.Size = New System.Drawing.Size(50, 20)
        Me.btnRxDClear.TabIndex = 25
        Me.btnRxDClear.Text = "クリア"
        Me.btnRxDClear.UseVisualStyleBackColor = True
        '
        'btnAscii
        '
        Me.btnAscii.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnAscii.ForeColor = System.Drawing.SystemColors.GrayText
        Me.btnAscii.Location = New System.Drawing.Point(384, 92)
        Me.btnAscii.Name = "btnAscii"
        Me.btnAscii.Size = New System.Drawing.Size(50, 20)
        Me.btnAscii.TabIndex = 26
        Me.btnAscii.Text = "Ascii"
        Me.btnAscii.UseVisualStyleBackColor = True
        '
        'txtCOMRxD
        '
        Me.txtCOMRxD.BackColor = System.Drawing.SystemColors.Window
        Me.txtCOMRxD.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.txtCOMRxD.Location = New System.Drawing.Point(3, 116)
        Me.txtCOMRxD.Multiline = True
        Me.txtCOMRxD.Name = "txtCOMRxD"
        Me.txtCOMRxD.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtCOMRxD.Size = New System.Drawing.Size(435, 89)
        Me.txtCOMRxD.TabIndex = 6
        '
        'btnHex
        '
        Me.btnHex.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnHex.Location = New System.Drawing.Point(385, 91)
        Me.btnHex.Name = "btnHex"
        Me.btnHex.Size = New System.Drawing.Size(50, 20)
        Me.btnHex.TabIndex = 27
        Me.btnHex.Text = "Hex"
        Me.btnHex.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Lavender
        Me.TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel1.ColumnCount = 9
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.StatusRI, 7, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.StatusDCD, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.StatusRxD, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.StatusTxD, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.StatusDTR, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.StatusDSR, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.StatusBreak, 8, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.StatusCTS, 6, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.StatusRTS, 5, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 234)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(504, 19)
        Me.TableLayoutPanel1.TabIndex = 29
        '
        'StatusRI
        '
        Me.StatusRI.BackColor = System.Drawing.Color.Lavender
        Me.StatusRI.Dock = System.Windows.Forms.DockStyle.Fill
        Me.StatusRI.Enabled = False
        Me.StatusRI.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.StatusRI.ImageIndex = 0
        Me.StatusRI.ImageList = Me.ImageList2
        Me.StatusRI.Location = New System.Drawing.Point(354, 1)
        Me.StatusRI.Name = "StatusRI"
        Me.StatusRI.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.StatusRI.Size = New System.Drawing.Size(43, 17)
        Me.StatusRI.TabIndex = 20
        Me.StatusRI.Text = "     RI"
        Me.StatusRI.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "b_grey.gif")
        Me.ImageList2.Images.SetKeyName(1, "b_red.gif")
        Me.ImageList2.Images.SetKeyName(2, "b_green.gif")
        Me.ImageList2.Images.SetKeyName(3, "b_blue.gif")
        Me.ImageList2.Images.SetKeyName(4, "b_yellow.gif")
        '
        'StatusDCD
        '
        Me.StatusDCD.BackColor = System.Drawing.Color.Lavender
        Me.StatusDCD.Dock = System.Windows.Forms.DockStyle.Fill
    End Sub
End Class
End Namespace
