Namespace PICProg4U
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        '
        'txtCfg2L
        '
        Me.txtCfg2L.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCfg2L.Location = New System.Drawing.Point(81, 0)
        Me.txtCfg2L.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtCfg2L.Name = "txtCfg2L"
        Me.txtCfg2L.ReadOnly = True
        Me.txtCfg2L.Size = New System.Drawing.Size(24, 20)
        Me.txtCfg2L.TabIndex = 14
        Me.txtCfg2L.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCfg4H
        '
        Me.txtCfg4H.BackColor = System.Drawing.SystemColors.Window
        Me.txtCfg4H.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCfg4H.Dock = System.Windows.Forms.DockStyle.Right
        Me.txtCfg4H.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCfg4H.Location = New System.Drawing.Point(165, 0)
        Me.txtCfg4H.Margin = New System.Windows.Forms.Padding(3, 0, 0, 3)
        Me.txtCfg4H.Name = "txtCfg4H"
        Me.txtCfg4H.ReadOnly = True
        Me.txtCfg4H.Size = New System.Drawing.Size(24, 20)
        Me.txtCfg4H.TabIndex = 17
        Me.txtCfg4H.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCfg3H
        '
        Me.txtCfg3H.BackColor = System.Drawing.SystemColors.Window
        Me.txtCfg3H.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCfg3H.Dock = System.Windows.Forms.DockStyle.Right
        Me.txtCfg3H.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCfg3H.Location = New System.Drawing.Point(111, 0)
        Me.txtCfg3H.Margin = New System.Windows.Forms.Padding(3, 0, 0, 3)
        Me.txtCfg3H.Name = "txtCfg3H"
        Me.txtCfg3H.ReadOnly = True
        Me.txtCfg3H.Size = New System.Drawing.Size(24, 20)
        Me.txtCfg3H.TabIndex = 15
        Me.txtCfg3H.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCfg7H
        '
        Me.txtCfg7H.BackColor = System.Drawing.SystemColors.Window
        Me.txtCfg7H.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCfg7H.Dock = System.Windows.Forms.DockStyle.Right
        Me.txtCfg7H.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCfg7H.Location = New System.Drawing.Point(327, 0)
        Me.txtCfg7H.Margin = New System.Windows.Forms.Padding(3, 0, 0, 3)
        Me.txtCfg7H.Name = "txtCfg7H"
        Me.txtCfg7H.ReadOnly = True
        Me.txtCfg7H.Size = New System.Drawing.Size(24, 20)
        Me.txtCfg7H.TabIndex = 23
        Me.txtCfg7H.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCfg3L
        '
        Me.txtCfg3L.BackColor = System.Drawing.SystemColors.Window
        Me.txtCfg3L.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCfg3L.Dock = System.Windows.Forms.DockStyle.Left
        Me.txtCfg3L.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCfg3L.Location = New System.Drawing.Point(135, 0)
        Me.txtCfg3L.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtCfg3L.Name = "txtCfg3L"
        Me.txtCfg3L.ReadOnly = True
        Me.txtCfg3L.Size = New System.Drawing.Size(24, 20)
        Me.txtCfg3L.TabIndex = 16
        Me.txtCfg3L.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCfg5H
        '
        Me.txtCfg5H.BackColor = System.Drawing.SystemColors.Window
        Me.txtCfg5H.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCfg5H.Dock = System.Windows.Forms.DockStyle.Right
        Me.txtCfg5H.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCfg5H.Location = New System.Drawing.Point(219, 0)
        Me.txtCfg5H.Margin = New System.Windows.Forms.Padding(3, 0, 0, 3)
        Me.txtCfg5H.Name = "txtCfg5H"
        Me.txtCfg5H.ReadOnly = True
        Me.txtCfg5H.Size = New System.Drawing.Size(24, 20)
        Me.txtCfg5H.TabIndex = 19
        Me.txtCfg5H.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCfg6L
        '
        Me.txtCfg6L.BackColor = System.Drawing.SystemColors.Window
        Me.txtCfg6L.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCfg6L.Dock = System.Windows.Forms.DockStyle.Left
        Me.txtCfg6L.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCfg6L.Location = New System.Drawing.Point(297, 0)
        Me.txtCfg6L.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtCfg6L.Name = "txtCfg6L"
        Me.txtCfg6L.ReadOnly = True
        Me.txtCfg6L.Size = New System.Drawing.Size(24, 20)
        Me.txtCfg6L.TabIndex = 22
        Me.txtCfg6L.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCfg6H
        '
        Me.txtCfg6H.BackColor = System.Drawing.SystemColors.Window
        Me.txtCfg6H.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCfg6H.Dock = System.Windows.Forms.DockStyle.Right
        Me.txtCfg6H.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCfg6H.Location = New System.Drawing.Point(273, 0)
        Me.txtCfg6H.Margin = New System.Windows.Forms.Padding(3, 0, 0, 3)
        Me.txtCfg6H.Name = "txtCfg6H"
        Me.txtCfg6H.ReadOnly = True
        Me.txtCfg6H.Size = New System.Drawing.Size(24, 20)
        Me.txtCfg6H.TabIndex = 21
        Me.txtCfg6H.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCfg4L
        '
        Me.txtCfg4L.BackColor = System.Drawing.SystemColors.Window
        Me.txtCfg4L.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCfg4L.Dock = System.Windows.Forms.DockStyle.Left
        Me.txtCfg4L.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCfg4L.Location = New System.Drawing.Point(189, 0)
        Me.txtCfg4L.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtCfg4L.Name = "txtCfg4L"
        Me.txtCfg4L.ReadOnly = True
        Me.txtCfg4L.Size = New System.Drawing.Size(24, 20)
        Me.txtCfg4L.TabIndex = 18
        Me.txtCfg4L.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TableLayoutPanelCfgName
        '
        Me.TableLayoutPanelCfgName.ColumnCount = 9
        Me.TableLayoutPanelCfgName.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 54.0!))
        Me.TableLayoutPanelCfgName.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 54.0!))
        Me.TableLayoutPanelCfgName.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 54.0!))
        Me.TableLayoutPanelCfgName.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 54.0!))
        Me.TableLayoutPanelCfgName.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 54.0!))
        Me.TableLayoutPanelCfgName.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 54.0!))
        Me.TableLayoutPanelCfgName.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 54.0!))
        Me.TableLayoutPanelCfgName.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 54.0!))
        Me.TableLayoutPanelCfgName.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 54.0!))
        Me.TableLayoutPanelCfgName.Controls.Add(Me.LbConfig1, 0, 0)
        Me.TableLayoutPanelCfgName.Controls.Add(Me.LbConfig8, 7, 0)
        Me.TableLayoutPanelCfgName.Controls.Add(Me.LbConfig2, 1, 0)
        Me.TableLayoutPanelCfgName.Controls.Add(Me.LbConfig3, 2, 0)
        Me.TableLayoutPanelCfgName.Controls.Add(Me.LbConfig4, 3, 0)
        Me.TableLayoutPanelCfgName.Controls.Add(Me.LbConfig7, 6, 0)
        Me.TableLayoutPanelCfgName.Controls.Add(Me.LbConfig5, 4, 0)
        Me.TableLayoutPanelCfgName.Controls.Add(Me.LbConfig6, 5, 0)
        Me.TableLayoutPanelCfgName.Controls.Add(Me.LbConfig9, 8, 0)
        Me.TableLayoutPanelCfgName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelCfgName.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelCfgName.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelCfgName.Name = "TableLayoutPanelCfgName"
        Me.TableLayoutPanelCfgName.RowCount = 1
        Me.TableLayoutPanelCfgName.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelCfgName.Size = New System.Drawing.Size(486, 20)
        Me.TableLayoutPanelCfgName.TabIndex = 1
        '
        'LbConfig1
        '
        Me.LbConfig1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LbConfig1.Enabled = False
        Me.LbConfig1.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LbConfig1.Location = New System.Drawing.Point(0, 0)
        Me.LbConfig1.Margin = New System.Windows.Forms.Padding(0)
        Me.LbConfig1.Name = "LbConfig1"
        Me.LbConfig1.Size = New System.Drawing.Size(54, 20)
        Me.LbConfig1.TabIndex = 25
        Me.LbConfig1.Text = "1H-1L"
        Me.LbConfig1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'LbConfig8
        '
        Me.LbConfig8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LbConfig8.Enabled = False
        Me.LbConfig8.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LbConfig8.Location = New System.Drawing.Point(378, 0)
        Me.LbConfig8.Margin = New System.Windows.Forms.Padding(0)
        Me.LbConfig8.Name = "LbConfig8"
        Me.LbConfig8.Size = New System.Drawing.Size(54, 20)
        Me.LbConfig8.TabIndex = 36
        Me.LbConfig8.Text = "FICD"
        Me.LbConfig8.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'LbConfig2
        '
        Me.LbConfig2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LbConfig2.Enabled = False
        Me.LbConfig2.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LbConfig2.Location = New System.Drawing.Point(54, 0)
        Me.LbConfig2.Margin = New System.Windows.Forms.Padding(0)
        Me.LbConfig2.Name = "LbConfig2"
        Me.LbConfig2.Size = New System.Drawing.Size(54, 20)
        Me.LbConfig2.TabIndex = 26
        Me.LbConfig2.Text = "2H-2L"
        Me.LbConfig2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'LbConfig3
        '
        Me.LbConfig3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LbConfig3.Enabled = False
        Me.LbConfig3.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LbConfig3.Location = New System.Drawing.Point(108, 0)
        Me.LbConfig3.Margin = New System.Windows.Forms.Padding(0)
        Me.LbConfig3.Name = "LbConfig3"
        Me.LbConfig3.Size = New System.Drawing.Size(54, 20)
        Me.LbConfig3.TabIndex = 27
        Me.LbConfig3.Text = "3H-3L"
        Me.LbConfig3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'LbConfig4
        '
        Me.LbConfig4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LbConfig4.Enabled = False
        Me.LbConfig4.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LbConfig4.Location = New System.Drawing.Point(162, 0)
        Me.LbConfig4.Margin = New System.Windows.Forms.Padding(0)
        Me.LbConfig4.Name = "LbConfig4"
        Me.LbConfig4.Size = New System.Drawing.Size(54, 20)
        Me.LbConfig4.TabIndex = 28
        Me.LbConfig4.Text = "4H-4L"
        Me.LbConfig4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'LbConfig7
        '
        Me.LbConfig7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LbConfig7.Enabled = False
        Me.LbConfig7.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LbConfig7.Location = New System.Drawing.Point(324, 0)
        Me.LbConfig7.Margin = New System.Windows.Forms.Padding(0)
        Me.LbConfig7.Name = "LbConfig7"
        Me.LbConfig7.Size = New System.Drawing.Size(54, 20)
        Me.LbConfig7.TabIndex = 31
        Me.LbConfig7.Text = "7H-7L"
        Me.LbConfig7.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'LbConfig5
        '
        Me.LbConfig5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LbConfig5.Enabled = False
        Me.LbConfig5.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LbConfig5.Location = New System.Drawing.Point(216, 0)
        Me.LbConfig5.Margin = New System.Windows.Forms.Padding(0)
        Me.LbConfig5.Name = "LbConfig5"
        Me.LbConfig5.Size = New System.Drawing.Size(54, 20)
        Me.LbConfig5.TabIndex = 29
        Me.LbConfig5.Text = "5H-5L"
        Me.LbConfig5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'LbConfig6
        '
        Me.LbConfig6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LbConfig6.Enabled = False
        Me.LbConfig6.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LbConfig6.Location = New System.Drawing.Point(270, 0)
        Me.LbConfig6.Margin = New System.Windows.Forms.Padding(0)
        Me.LbConfig6.Name = "LbConfig6"
        Me.LbConfig6.Size = New System.Drawing.Size(54, 20)
        Me.LbConfig6.TabIndex = 30
        Me.LbConfig6.Text = "6H-6L"
        Me.LbConfig6.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'LbConfig9
        '
        Me.LbConfig9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LbConfig9.Enabled = False
        Me.LbConfig9.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LbConfig9.Location = New System.Drawing.Point(432, 0)
        Me.LbConfig9.Margin = New System.Windows.Forms.Padding(0)
        Me.LbConfig9.Name = "LbConfig9"
        Me.LbConfig9.Size = New System.Drawing.Size(54, 20)
        Me.LbConfig9.TabIndex = 37
        Me.LbConfig9.Text = "FDS"
        Me.LbConfig9.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'ConfigBox24F
        '
        Me.ConfigBox24F.BackColor = System.Drawing.Color.Lavender
        Me.ConfigBox24F.Controls.Add(Me.TableLayoutPanel3)
        Me.ConfigBox24F.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ConfigBox24F.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ConfigBox24F.Location = New System.Drawing.Point(0, 0)
        Me.ConfigBox24F.Name = "ConfigBox24F"
        Me.ConfigBox24F.Size = New System.Drawing.Size(496, 66)
        Me.ConfigBox24F.TabIndex = 30
        Me.ConfigBox24F.TabStop = False
        Me.ConfigBox24F.Text = "フラッシュ コンフィギュレーション ワード"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel4, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel7, 0, 0)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(6, 15)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(480, 46)
        Me.TableLayoutPanel3.TabIndex = 40
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 6
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.25!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.25!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.25!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.25!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.25!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.25!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.25!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.25!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.25!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.25!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.25!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.25!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.25!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.25!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.25!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.25!))
        Me.TableLayoutPanel4.Controls.Add(Me.txtCW3H, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.txtCW3, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.txtCW2H, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.txtCW2, 3, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.txtCW1H, 4, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.txtCW1, 5, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(0, 20)
        Me.TableLayoutPanel4.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(480, 26)
        Me.TableLayoutPanel4.TabIndex = 0
        '
        'txtCW3H
        '
        Me.txtCW3H.BackColor = System.Drawing.Color.Silver
        Me.txtCW3H.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCW3H.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtCW3H.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCW3H.ForeColor = System.Drawing.Color.Gray
        Me.txtCW3H.Location = New System.Drawing.Point(15, 0)
        Me.txtCW3H.Margin = New System.Windows.Forms.Padding(15, 0, 15, 3)
        Me.txtCW3H.MaxLength = 4
        Me.txtCW3H.Name = "txtCW3H"
        Me.txtCW3H.ReadOnly = True
        Me.txtCW3H.Size = New System.Drawing.Size(50, 21)
        Me.txtCW3H.TabIndex = 11
        Me.txtCW3H.Text = "0000"
        Me.txtCW3H.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCW3
        '
        Me.txtCW3.BackColor = System.Drawing.SystemColors.Window
        Me.txtCW3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCW3.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtCW3.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCW3.Location = New System.Drawing.Point(95, 0)
        Me.txtCW3.Margin = New System.Windows.Forms.Padding(15, 0, 15, 3)
        Me.txtCW3.MaxLength = 4
        Me.txtCW3.Name = "txtCW3"
        Me.txtCW3.ReadOnly = True
        Me.txtCW3.Size = New System.Drawing.Size(50, 21)
        Me.txtCW3.TabIndex = 12
        Me.txtCW3.Text = "FFFF"
        Me.txtCW3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCW2H
        '
        Me.txtCW2H.BackColor = System.Drawing.Color.Silver
        Me.txtCW2H.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCW2H.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtCW2H.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCW2H.ForeColor = System.Drawing.Color.Gray
        Me.txtCW2H.Location = New System.Drawing.Point(175, 0)
        Me.txtCW2H.Margin = New System.Windows.Forms.Padding(15, 0, 15, 3)
        Me.txtCW2H.MaxLength = 4
        Me.txtCW2H.Name = "txtCW2H"
        Me.txtCW2H.ReadOnly = True
        Me.txtCW2H.Size = New System.Drawing.Size(50, 21)
        Me.txtCW2H.TabIndex = 13
        Me.txtCW2H.Text = "0000"
        Me.txtCW2H.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCW2
        '
        Me.txtCW2.BackColor = System.Drawing.SystemColors.Window
        Me.txtCW2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCW2.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtCW2.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCW2.Location = New System.Drawing.Point(255, 0)
        Me.txtCW2.Margin = New System.Windows.Forms.Padding(15, 0, 15, 3)
        Me.txtCW2.MaxLength = 4
        Me.txtCW2.Name = "txtCW2"
        Me.txtCW2.ReadOnly = True
        Me.txtCW2.Size = New System.Drawing.Size(50, 21)
        Me.txtCW2.TabIndex = 14
        Me.txtCW2.Text = "FFFF"
        Me.txtCW2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCW1H
        '
        Me.txtCW1H.BackColor = System.Drawing.Color.Silver
        Me.txtCW1H.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCW1H.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtCW1H.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCW1H.ForeColor = System.Drawing.Color.Gray
        Me.txtCW1H.Location = New System.Drawing.Point(335, 0)
        Me.txtCW1H.Margin = New System.Windows.Forms.Padding(15, 0, 15, 3)
        Me.txtCW1H.MaxLength = 4
        Me.txtCW1H.Name = "txtCW1H"
        Me.txtCW1H.ReadOnly = True
        Me.txtCW1H.Size = New System.Drawing.Size(50, 21)
        Me.txtCW1H.TabIndex = 15
        Me.txtCW1H.Text = "0000"
        Me.txtCW1H.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCW1
        '
        Me.txtCW1.BackColor = System.Drawing.SystemColors.Window
        Me.txtCW1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCW1.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtCW1.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCW1.Location = New System.Drawing.Point(415, 0)
        Me.txtCW1.Margin = New System.Windows.Forms.Padding(15, 0, 15, 3)
        Me.txtCW1.MaxLength = 4
        Me.txtCW1.Name = "txtCW1"
        Me.txtCW1.ReadOnly = True
        Me.txtCW1.Size = New System.Drawing.Size(50, 21)
        Me.txtCW1.TabIndex = 16
        Me.txtCW1.Text = "FFFF"
        Me.txtCW1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 6
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.TableLayoutPanel7.Controls.Add(Me.LabelCW3H, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.LabelCW3L, 1, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.LabelCW2H, 2, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.LabelCW2L, 3, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.LabelCW1H, 4, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.LabelCW1L, 5, 0)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel7.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 1
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(480, 20)
        Me.TableLayoutPanel7.TabIndex = 1
        '
        'LabelCW3H
        '
        Me.LabelCW3H.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelCW3H.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelCW3H.ForeColor = System.Drawing.Color.Gray
        Me.LabelCW3H.Location = New System.Drawing.Point(3, 0)
        Me.LabelCW3H.Name = "LabelCW3H"
        Me.LabelCW3H.Size = New System.Drawing.Size(74, 20)
        Me.LabelCW3H.TabIndex = 25
        Me.LabelCW3H.Text = "CW3-MSW"
        Me.LabelCW3H.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'LabelCW3L
        '
        Me.LabelCW3L.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelCW3L.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelCW3L.Location = New System.Drawing.Point(83, 0)
        Me.LabelCW3L.Name = "LabelCW3L"
        Me.LabelCW3L.Size = New System.Drawing.Size(74, 20)
        Me.LabelCW3L.TabIndex = 26
        Me.LabelCW3L.Text = "CW3-LSW"
        Me.LabelCW3L.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'LabelCW2H
        '
        Me.LabelCW2H.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelCW2H.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelCW2H.ForeColor = System.Drawing.Color.Gray
        Me.LabelCW2H.Location = New System.Drawing.Point(163, 0)
        Me.LabelCW2H.Name = "LabelCW2H"
        Me.LabelCW2H.Size = New System.Drawing.Size(74, 20)
        Me.LabelCW2H.TabIndex = 27
        Me.LabelCW2H.Text = "CW2-MSW"
        Me.LabelCW2H.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'LabelCW2L
        '
        Me.LabelCW2L.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelCW2L.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelCW2L.Location = New System.Drawing.Point(243, 0)
        Me.LabelCW2L.Name = "LabelCW2L"
        Me.LabelCW2L.Size = New System.Drawing.Size(74, 20)
        Me.LabelCW2L.TabIndex = 28
        Me.LabelCW2L.Text = "CW2-LSW"
        Me.LabelCW2L.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'LabelCW1H
        '
        Me.LabelCW1H.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelCW1H.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelCW1H.ForeColor = System.Drawing.Color.Gray
        Me.LabelCW1H.Location = New System.Drawing.Point(323, 0)
        Me.LabelCW1H.Name = "LabelCW1H"
        Me.LabelCW1H.Size = New System.Drawing.Size(74, 20)
        Me.LabelCW1H.TabIndex = 29
        Me.LabelCW1H.Text = "CW1-MSW"
        Me.LabelCW1H.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'LabelCW1L
        '
        Me.LabelCW1L.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelCW1L.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelCW1L.Location = New System.Drawing.Point(403, 0)
        Me.LabelCW1L.Name = "LabelCW1L"
        Me.LabelCW1L.Size = New System.Drawing.Size(74, 20)
        Me.LabelCW1L.TabIndex = 30
        Me.LabelCW1L.Text = "CW1-LSW"
        Me.LabelCW1L.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'PanelCB
        '
        Me.PanelCB.AutoScroll = True
        Me.PanelCB.BackColor = System.Drawing.Color.Honeydew
        Me.PanelCB.Location = New System.Drawing.Point(188, 0)
        Me.PanelCB.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelCB.Name = "PanelCB"
        Me.PanelCB.Size = New System.Drawing.Size(291, 158)
        Me.PanelCB.TabIndex = 35
        '
        'PanelBN
        '
        Me.PanelBN.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PanelBN.BackColor = System.Drawing.Color.Honeydew
        Me.PanelBN.Location = New System.Drawing.Point(89, 0)
        Me.PanelBN.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelBN.Name = "PanelBN"
        Me.PanelBN.Size = New System.Drawing.Size(100, 158)
        Me.PanelBN.TabIndex = 34
        '
        'PanelAD
        '
        Me.PanelAD.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PanelAD.BackColor = System.Drawing.Color.Honeydew
        Me.PanelAD.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelAD.Location = New System.Drawing.Point(0, 0)
        Me.PanelAD.Margin = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.PanelAD.Name = "PanelAD"
        Me.PanelAD.Size = New System.Drawing.Size(90, 158)
        Me.PanelAD.TabIndex = 33
        '
        'TabProtect
        '
        Me.TabProtect.BackColor = System.Drawing.Color.LightSkyBlue
        Me.TabProtect.Controls.Add(Me.LabelMMLegend)
        Me.TabProtect.Controls.Add(Me.TableLayoutPanel6)
        Me.TabProtect.Controls.Add(Me.LabelMMUP)
        Me.TabProtect.Controls.Add(Me.LabelGS_Explain)
        Me.TabProtect.Controls.Add(Me.LabelSS_Explain)
        Me.TabProtect.Controls.Add(Me.LabelBS_Explain)
        Me.TabProtect.Controls.Add(Me.Label0h)
        Me.TabProtect.Controls.Add(Me.TableMemoryMap)
        Me.TabProtect.Location = New System.Drawing.Point(4, 21)
        Me.TabProtect.Name = "TabProtect"
        Me.TabProtect.Size = New System.Drawing.Size(496, 228)
        Me.TabProtect.TabIndex = 13
        Me.TabProtect.Text = "メモリの保護"
        '
        'LabelMMLegend
        '
        Me.LabelMMLegend.AutoSize = True
        Me.LabelMMLegend.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelMMLegend.Location = New System.Drawing.Point(234, 145)
        Me.LabelMMLegend.Name = "LabelMMLegend"
        Me.LabelMMLegend.Size = New System.Drawing.Size(29, 11)
        Me.LabelMMLegend.TabIndex = 9
        Me.LabelMMLegend.Text = "凡例"
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 3
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.Controls.Add(Me.PanelGSCPWP, 2, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.LabelGCP, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.PanelSSCPWP, 2, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.LabelGWRP, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.PanelBSCPWP, 2, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.PanelGSWP, 1, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.LabelGCP_GWRP, 2, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.PanelGSCP, 0, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.PanelBSCP, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.PanelSSWP, 1, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.PanelBSWP, 1, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.PanelSSCP, 0, 2)
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(131, 160)
        Me.TableLayoutPanel6.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 4
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(317, 48)
        Me.TableLayoutPanel6.TabIndex = 8
        '
        'PanelGSCPWP
        '
        Me.PanelGSCPWP.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PanelGSCPWP.BackgroundImage = My.Resources.Resources.hatchLCPro
        Me.PanelGSCPWP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelGSCPWP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelGSCPWP.Location = New System.Drawing.Point(169, 36)
        Me.PanelGSCPWP.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelGSCPWP.Name = "PanelGSCPWP"
        Me.PanelGSCPWP.Size = New System.Drawing.Size(148, 12)
        Me.PanelGSCPWP.TabIndex = 9
        '
        'LabelGCP
        '
        Me.LabelGCP.BackColor = System.Drawing.Color.Transparent
        Me.LabelGCP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelGCP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelGCP.Location = New System.Drawing.Point(0, 0)
        Me.LabelGCP.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelGCP.Name = "LabelGCP"
        Me.LabelGCP.Size = New System.Drawing.Size(84, 12)
        Me.LabelGCP.TabIndex = 9
        Me.LabelGCP.Text = "コードプロテクト"
        Me.LabelGCP.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelSSCPWP
        '
        Me.PanelSSCPWP.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PanelSSCPWP.BackgroundImage = My.Resources.Resources.hatchYPro
        Me.PanelSSCPWP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelSSCPWP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelSSCPWP.Location = New System.Drawing.Point(169, 24)
        Me.PanelSSCPWP.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelSSCPWP.Name = "PanelSSCPWP"
        Me.PanelSSCPWP.Size = New System.Drawing.Size(148, 12)
        Me.PanelSSCPWP.TabIndex = 9
        '
        'LabelGWRP
        '
        Me.LabelGWRP.BackColor = System.Drawing.Color.Transparent
        Me.LabelGWRP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelGWRP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelGWRP.Location = New System.Drawing.Point(84, 0)
        Me.LabelGWRP.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelGWRP.Name = "LabelGWRP"
        Me.LabelGWRP.Size = New System.Drawing.Size(85, 12)
        Me.LabelGWRP.TabIndex = 6
        Me.LabelGWRP.Text = "書き込み保護"
        Me.LabelGWRP.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelBSCPWP
        '
        Me.PanelBSCPWP.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PanelBSCPWP.BackgroundImage = My.Resources.Resources.hatchCFBPro
        Me.PanelBSCPWP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelBSCPWP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelBSCPWP.Location = New System.Drawing.Point(169, 12)
        Me.PanelBSCPWP.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelBSCPWP.Name = "PanelBSCPWP"
        Me.PanelBSCPWP.Size = New System.Drawing.Size(148, 12)
        Me.PanelBSCPWP.TabIndex = 10
        '
        'PanelGSWP
        '
        Me.PanelGSWP.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PanelGSWP.BackgroundImage = My.Resources.Resources.hatchLCV
        Me.PanelGSWP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelGSWP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelGSWP.Location = New System.Drawing.Point(84, 36)
        Me.PanelGSWP.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelGSWP.Name = "PanelGSWP"
        Me.PanelGSWP.Size = New System.Drawing.Size(85, 12)
        Me.PanelGSWP.TabIndex = 9
        '
        'LabelGCP_GWRP
        '
        Me.LabelGCP_GWRP.BackColor = System.Drawing.Color.Transparent
        Me.LabelGCP_GWRP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelGCP_GWRP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelGCP_GWRP.Location = New System.Drawing.Point(169, 0)
        Me.LabelGCP_GWRP.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelGCP_GWRP.Name = "LabelGCP_GWRP"
        Me.LabelGCP_GWRP.Size = New System.Drawing.Size(148, 12)
        Me.LabelGCP_GWRP.TabIndex = 9
        Me.LabelGCP_GWRP.Text = "コードプロテクト + 書き込み保護"
        Me.LabelGCP_GWRP.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelGSCP
        '
        Me.PanelGSCP.BackgroundImage = My.Resources.Resources.hatchLC
        Me.PanelGSCP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelGSCP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelGSCP.Location = New System.Drawing.Point(0, 36)
        Me.PanelGSCP.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelGSCP.Name = "PanelGSCP"
        Me.PanelGSCP.Size = New System.Drawing.Size(84, 12)
        Me.PanelGSCP.TabIndex = 9
        '
        'PanelBSCP
        '
        Me.PanelBSCP.BackgroundImage = My.Resources.Resources.hatchCFB
        Me.PanelBSCP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelBSCP.Location = New System.Drawing.Point(0, 12)
        Me.PanelBSCP.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelBSCP.Name = "PanelBSCP"
        Me.PanelBSCP.Size = New System.Drawing.Size(84, 12)
        Me.PanelBSCP.TabIndex = 7
        '
        'PanelSSWP
        '
        Me.PanelSSWP.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PanelSSWP.BackgroundImage = My.Resources.Resources.hatchYV
        Me.PanelSSWP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelSSWP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelSSWP.Location = New System.Drawing.Point(84, 24)
        Me.PanelSSWP.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelSSWP.Name = "PanelSSWP"
        Me.PanelSSWP.Size = New System.Drawing.Size(85, 12)
        Me.PanelSSWP.TabIndex = 9
        '
        'PanelBSWP
        '
        Me.PanelBSWP.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PanelBSWP.BackgroundImage = My.Resources.Resources.hatchCFBV
        Me.PanelBSWP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelBSWP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelBSWP.Location = New System.Drawing.Point(84, 12)
        Me.PanelBSWP.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelBSWP.Name = "PanelBSWP"
        Me.PanelBSWP.Size = New System.Drawing.Size(85, 12)
        Me.PanelBSWP.TabIndex = 8
        '
        'PanelSSCP
        '
        Me.PanelSSCP.BackgroundImage = My.Resources.Resources.hatchY
        Me.PanelSSCP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelSSCP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelSSCP.Location = New System.Drawing.Point(0, 24)
        Me.PanelSSCP.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelSSCP.Name = "PanelSSCP"
        Me.PanelSSCP.Size = New System.Drawing.Size(84, 12)
        Me.PanelSSCP.TabIndex = 9
        '
        'LabelMMUP
        '
        Me.LabelMMUP.AutoSize = True
        Me.LabelMMUP.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelMMUP.Location = New System.Drawing.Point(185, 17)
        Me.LabelMMUP.Name = "LabelMMUP"
        Me.LabelMMUP.Size = New System.Drawing.Size(126, 12)
        Me.LabelMMUP.TabIndex = 7
        Me.LabelMMUP.Text = "ユーザープログラムメモリ"
        '
        'LabelGS_Explain
        '
        Me.LabelGS_Explain.BackColor = System.Drawing.Color.LightCyan
        Me.LabelGS_Explain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelGS_Explain.Location = New System.Drawing.Point(46, 196)
        Me.LabelGS_Explain.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelGS_Explain.Name = "LabelGS_Explain"
        Me.LabelGS_Explain.Size = New System.Drawing.Size(85, 12)
        Me.LabelGS_Explain.TabIndex = 5
        Me.LabelGS_Explain.Text = "汎用区画"
        Me.LabelGS_Explain.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelSS_Explain
        '
        Me.LabelSS_Explain.BackColor = System.Drawing.Color.Yellow
        Me.LabelSS_Explain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelSS_Explain.Location = New System.Drawing.Point(46, 184)
        Me.LabelSS_Explain.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelSS_Explain.Name = "LabelSS_Explain"
        Me.LabelSS_Explain.Size = New System.Drawing.Size(85, 12)
        Me.LabelSS_Explain.TabIndex = 4
        Me.LabelSS_Explain.Text = "安全区画"
        Me.LabelSS_Explain.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelBS_Explain
        '
        Me.LabelBS_Explain.BackColor = System.Drawing.Color.CornflowerBlue
        Me.LabelBS_Explain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelBS_Explain.Location = New System.Drawing.Point(46, 172)
        Me.LabelBS_Explain.Margin = New System.Windows.Forms.Padding(0)
        Me.LabelBS_Explain.Name = "LabelBS_Explain"
        Me.LabelBS_Explain.Size = New System.Drawing.Size(85, 12)
        Me.LabelBS_Explain.TabIndex = 3
        Me.LabelBS_Explain.Text = "起動区画"
        Me.LabelBS_Explain.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label0h
        '
        Me.Label0h.AutoSize = True
        Me.Label0h.Location = New System.Drawing.Point(31, 111)
        Me.Label0h.Margin = New System.Windows.Forms.Padding(0)
        Me.Label0h.Name = "Label0h"
        Me.Label0h.Size = New System.Drawing.Size(17, 11)
        Me.Label0h.TabIndex = 2
        Me.Label0h.Text = "0h"
        Me.Label0h.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TableMemoryMap
        '
        Me.TableMemoryMap.BackColor = System.Drawing.Color.Transparent
        Me.TableMemoryMap.ColumnCount = 3
        Me.TableMemoryMap.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableMemoryMap.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableMemoryMap.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 360.0!))
        Me.TableMemoryMap.Controls.Add(Me.SS_Size, 1, 2)
        Me.TableMemoryMap.Controls.Add(Me.PanelGS_U, 2, 0)
        Me.TableMemoryMap.Controls.Add(Me.PanelSS_U, 1, 0)
        Me.TableMemoryMap.Controls.Add(Me.PanelBS_U, 0, 0)
        Me.TableMemoryMap.Controls.Add(Me.GS_Size, 2, 2)
        Me.TableMemoryMap.Controls.Add(Me.BS_Size, 0, 2)
        Me.TableMemoryMap.Controls.Add(Me.PanelGS, 2, 1)
        Me.TableMemoryMap.Controls.Add(Me.PanelBS, 0, 1)
        Me.TableMemoryMap.Controls.Add(Me.PanelSS, 1, 1)
        Me.TableMemoryMap.Location = New System.Drawing.Point(48, 32)
        Me.TableMemoryMap.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.TableMemoryMap.Name = "TableMemoryMap"
        Me.TableMemoryMap.RowCount = 3
        Me.TableMemoryMap.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 29.0!))
        Me.TableMemoryMap.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 71.0!))
        Me.TableMemoryMap.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableMemoryMap.Size = New System.Drawing.Size(400, 100)
        Me.TableMemoryMap.TabIndex = 1
        '
        'SS_Size
        '
        Me.SS_Size.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.SS_Size.AutoSize = True
        Me.SS_Size.Location = New System.Drawing.Point(29, 79)
        Me.SS_Size.Margin = New System.Windows.Forms.Padding(0)
        Me.SS_Size.Name = "SS_Size"
        Me.SS_Size.Size = New System.Drawing.Size(11, 11)
        Me.SS_Size.TabIndex = 8
        Me.SS_Size.Text = "h"
        Me.SS_Size.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PanelGS_U
        '
        Me.PanelGS_U.AutoSize = True
        Me.PanelGS_U.BackColor = System.Drawing.Color.LightCyan
        Me.PanelGS_U.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelGS_U.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelGS_U.Location = New System.Drawing.Point(40, 0)
        Me.PanelGS_U.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelGS_U.Name = "PanelGS_U"
        Me.PanelGS_U.Size = New System.Drawing.Size(360, 23)
        Me.PanelGS_U.TabIndex = 2
        Me.PanelGS_U.Text = "GS"
        Me.PanelGS_U.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelSS_U
        '
        Me.PanelSS_U.AutoSize = True
        Me.PanelSS_U.BackColor = System.Drawing.Color.Yellow
        Me.PanelSS_U.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelSS_U.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelSS_U.Location = New System.Drawing.Point(20, 0)
        Me.PanelSS_U.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelSS_U.Name = "PanelSS_U"
        Me.PanelSS_U.Size = New System.Drawing.Size(20, 23)
        Me.PanelSS_U.TabIndex = 1
        Me.PanelSS_U.Text = "SS"
        Me.PanelSS_U.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelBS_U
        '
        Me.PanelBS_U.AutoSize = True

    End Sub

End Class
End Namespace
