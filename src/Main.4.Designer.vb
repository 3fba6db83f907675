Namespace PICProg4U
Partial Class Main
    Inherits System.Windows.Forms.Form

    'メモ: 次のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        '
        'PanelBS_U
        '
        Me.PanelBS_U.BackColor = System.Drawing.Color.CornflowerBlue
        Me.PanelBS_U.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelBS_U.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelBS_U.Location = New System.Drawing.Point(0, 0)
        Me.PanelBS_U.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelBS_U.Name = "PanelBS_U"
        Me.PanelBS_U.Size = New System.Drawing.Size(20, 23)
        Me.PanelBS_U.TabIndex = 0
        Me.PanelBS_U.Text = "BS"
        Me.PanelBS_U.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GS_Size
        '
        Me.GS_Size.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GS_Size.AutoSize = True
        Me.GS_Size.Location = New System.Drawing.Point(389, 79)
        Me.GS_Size.Margin = New System.Windows.Forms.Padding(0)
        Me.GS_Size.Name = "GS_Size"
        Me.GS_Size.Size = New System.Drawing.Size(11, 11)
        Me.GS_Size.TabIndex = 6
        Me.GS_Size.Text = "h"
        Me.GS_Size.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BS_Size
        '
        Me.BS_Size.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BS_Size.AutoSize = True
        Me.BS_Size.Location = New System.Drawing.Point(9, 79)
        Me.BS_Size.Margin = New System.Windows.Forms.Padding(0)
        Me.BS_Size.Name = "BS_Size"
        Me.BS_Size.Size = New System.Drawing.Size(11, 11)
        Me.BS_Size.TabIndex = 7
        Me.BS_Size.Text = "h"
        Me.BS_Size.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PanelGS
        '
        Me.PanelGS.BackColor = System.Drawing.Color.LightCyan
        Me.PanelGS.Controls.Add(Me.PanelGSLayout)
        Me.PanelGS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelGS.Location = New System.Drawing.Point(40, 23)
        Me.PanelGS.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelGS.Name = "PanelGS"
        Me.PanelGS.Size = New System.Drawing.Size(360, 56)
        Me.PanelGS.TabIndex = 9
        '
        'PanelGSLayout
        '
        Me.PanelGSLayout.AutoSize = True
        Me.PanelGSLayout.ColumnCount = 3
        Me.PanelGSLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 180.0!))
        Me.PanelGSLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 155.0!))
        Me.PanelGSLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.PanelGSLayout.Controls.Add(Me.PanelGSL, 0, 0)
        Me.PanelGSLayout.Controls.Add(Me.PanelGSCFG, 2, 0)
        Me.PanelGSLayout.Controls.Add(Me.PanelGSR, 1, 0)
        Me.PanelGSLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelGSLayout.Location = New System.Drawing.Point(0, 0)
        Me.PanelGSLayout.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelGSLayout.Name = "PanelGSLayout"
        Me.PanelGSLayout.RowCount = 1
        Me.PanelGSLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.PanelGSLayout.Size = New System.Drawing.Size(360, 56)
        Me.PanelGSLayout.TabIndex = 0
        '
        'PanelGSL
        '
        Me.PanelGSL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelGSL.Location = New System.Drawing.Point(0, 0)
        Me.PanelGSL.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelGSL.MaximumSize = New System.Drawing.Size(400, 0)
        Me.PanelGSL.Name = "PanelGSL"
        Me.PanelGSL.Size = New System.Drawing.Size(180, 56)
        Me.PanelGSL.TabIndex = 0
        '
        'PanelGSCFG
        '
        Me.PanelGSCFG.BackColor = System.Drawing.Color.Crimson
        Me.PanelGSCFG.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelGSCFG.Location = New System.Drawing.Point(335, 0)
        Me.PanelGSCFG.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelGSCFG.Name = "PanelGSCFG"
        Me.PanelGSCFG.Size = New System.Drawing.Size(25, 56)
        Me.PanelGSCFG.TabIndex = 2
        '
        'PanelGSR
        '
        Me.PanelGSR.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelGSR.Location = New System.Drawing.Point(180, 0)
        Me.PanelGSR.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelGSR.MaximumSize = New System.Drawing.Size(400, 0)
        Me.PanelGSR.Name = "PanelGSR"
        Me.PanelGSR.Size = New System.Drawing.Size(155, 56)
        Me.PanelGSR.TabIndex = 1
        '
        'PanelBS
        '
        Me.PanelBS.BackColor = System.Drawing.Color.CornflowerBlue
        Me.PanelBS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelBS.Location = New System.Drawing.Point(0, 23)
        Me.PanelBS.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelBS.Name = "PanelBS"
        Me.PanelBS.Size = New System.Drawing.Size(20, 56)
        Me.PanelBS.TabIndex = 10
        '
        'PanelSS
        '
        Me.PanelSS.BackColor = System.Drawing.Color.Yellow
        Me.PanelSS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelSS.Location = New System.Drawing.Point(20, 23)
        Me.PanelSS.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelSS.Name = "PanelSS"
        Me.PanelSS.Size = New System.Drawing.Size(20, 56)
        Me.PanelSS.TabIndex = 11
        '
        'TabTest
        '
        Me.TabTest.BackColor = System.Drawing.Color.LightSkyBlue
        Me.TabTest.Controls.Add(Me.ButtonWriteTestMem)
        Me.TabTest.Controls.Add(Me.ButtonReadTestMem)
        Me.TabTest.Controls.Add(Me.DataGridTestMem)
        Me.TabTest.Location = New System.Drawing.Point(4, 21)
        Me.TabTest.Name = "TabTest"
        Me.TabTest.Size = New System.Drawing.Size(496, 228)
        Me.TabTest.TabIndex = 8
        Me.TabTest.Text = "テストメモリ"
        '
        'ButtonWriteTestMem
        '
        Me.ButtonWriteTestMem.Location = New System.Drawing.Point(415, 195)
        Me.ButtonWriteTestMem.Name = "ButtonWriteTestMem"
        Me.ButtonWriteTestMem.Size = New System.Drawing.Size(75, 23)
        Me.ButtonWriteTestMem.TabIndex = 32
        Me.ButtonWriteTestMem.Text = "書き込む"
        Me.ButtonWriteTestMem.UseVisualStyleBackColor = True
        '
        'ButtonReadTestMem
        '
        Me.ButtonReadTestMem.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonReadTestMem.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonReadTestMem.Location = New System.Drawing.Point(208, 195)
        Me.ButtonReadTestMem.Name = "ButtonReadTestMem"
        Me.ButtonReadTestMem.Size = New System.Drawing.Size(81, 23)
        Me.ButtonReadTestMem.TabIndex = 31
        Me.ButtonReadTestMem.Text = "読み込む"
        Me.ButtonReadTestMem.UseVisualStyleBackColor = True
        '
        'DataGridTestMem
        '
        Me.DataGridTestMem.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.DataGridTestMem.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridTestMem.ColumnHeadersVisible = False
        Me.DataGridTestMem.Location = New System.Drawing.Point(3, 39)
        Me.DataGridTestMem.MultiSelect = False
        Me.DataGridTestMem.Name = "DataGridTestMem"
        Me.DataGridTestMem.RowHeadersVisible = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.ForestGreen
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridTestMem.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridTestMem.RowTemplate.Height = 21
        Me.DataGridTestMem.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridTestMem.Size = New System.Drawing.Size(490, 150)
        Me.DataGridTestMem.TabIndex = 30
        '
        'TabOption
        '
        Me.TabOption.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.TabOption.Controls.Add(Me.btnDefaulOption)
        Me.TabOption.Controls.Add(Me.TableLayoutPanelOption)
        Me.TabOption.Controls.Add(Me.OptionDeviceID)
        Me.TabOption.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TabOption.Location = New System.Drawing.Point(4, 22)
        Me.TabOption.Name = "TabOption"
        Me.TabOption.Size = New System.Drawing.Size(504, 253)
        Me.TabOption.TabIndex = 7
        Me.TabOption.Text = "オプション"
        Me.TabOption.ToolTipText = "プログラム書き込み等の選択肢"
        Me.TabOption.UseVisualStyleBackColor = True
        '
        'btnDefaulOption
        '
        Me.btnDefaulOption.Location = New System.Drawing.Point(345, 211)
        Me.btnDefaulOption.Name = "btnDefaulOption"
        Me.btnDefaulOption.Size = New System.Drawing.Size(106, 23)
        Me.btnDefaulOption.TabIndex = 11
        Me.btnDefaulOption.Text = "既定の設定に戻す"
        Me.btnDefaulOption.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelOption
        '
        Me.TableLayoutPanelOption.ColumnCount = 3
        Me.TableLayoutPanelOption.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanelOption.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanelOption.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanelOption.Controls.Add(Me.OptionVerifyBox, 2, 0)
        Me.TableLayoutPanelOption.Controls.Add(Me.OptionEraseBox, 1, 0)
        Me.TableLayoutPanelOption.Controls.Add(Me.OptionWriteBox, 0, 0)
        Me.TableLayoutPanelOption.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanelOption.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelOption.Name = "TableLayoutPanelOption"
        Me.TableLayoutPanelOption.RowCount = 1
        Me.TableLayoutPanelOption.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelOption.Size = New System.Drawing.Size(504, 174)
        Me.TableLayoutPanelOption.TabIndex = 8
        '
        'OptionVerifyBox
        '
        Me.OptionVerifyBox.BackColor = System.Drawing.Color.Transparent
        Me.OptionVerifyBox.Controls.Add(Me.OptionShowVisual)
        Me.OptionVerifyBox.Controls.Add(Me.OptionVerifyAfterWrite)
        Me.OptionVerifyBox.Controls.Add(Me.OptionVerifyDuringWrite)
        Me.OptionVerifyBox.Controls.Add(Me.OptionVerifyUserID)
        Me.OptionVerifyBox.Controls.Add(Me.OptionVerifyConfig)
        Me.OptionVerifyBox.Controls.Add(Me.OptionVerifyData)
        Me.OptionVerifyBox.Controls.Add(Me.OptionVerifyProgram)
        Me.OptionVerifyBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OptionVerifyBox.Location = New System.Drawing.Point(339, 3)
        Me.OptionVerifyBox.Name = "OptionVerifyBox"
        Me.OptionVerifyBox.Size = New System.Drawing.Size(162, 168)
        Me.OptionVerifyBox.TabIndex = 2
        Me.OptionVerifyBox.TabStop = False
        Me.OptionVerifyBox.Text = "照合"
        '
        'OptionShowVisual
        '
        Me.OptionShowVisual.AutoSize = True
        Me.OptionShowVisual.Location = New System.Drawing.Point(6, 125)
        Me.OptionShowVisual.Name = "OptionShowVisual"
        Me.OptionShowVisual.Size = New System.Drawing.Size(88, 15)
        Me.OptionShowVisual.TabIndex = 6
        Me.OptionShowVisual.Text = "カラー表示する"
        Me.OptionShowVisual.UseVisualStyleBackColor = True
        '
        'OptionVerifyAfterWrite
        '
        Me.OptionVerifyAfterWrite.AutoSize = True
        Me.OptionVerifyAfterWrite.Checked = True
        Me.OptionVerifyAfterWrite.CheckState = System.Windows.Forms.CheckState.Checked
        Me.OptionVerifyAfterWrite.Location = New System.Drawing.Point(6, 107)
        Me.OptionVerifyAfterWrite.Name = "OptionVerifyAfterWrite"
        Me.OptionVerifyAfterWrite.Size = New System.Drawing.Size(106, 15)
        Me.OptionVerifyAfterWrite.TabIndex = 5
        Me.OptionVerifyAfterWrite.Text = "書き込み後に照合"
        Me.OptionVerifyAfterWrite.UseVisualStyleBackColor = True
        '
        'OptionVerifyDuringWrite
        '
        Me.OptionVerifyDuringWrite.AutoSize = True
        Me.OptionVerifyDuringWrite.Location = New System.Drawing.Point(6, 89)
        Me.OptionVerifyDuringWrite.Name = "OptionVerifyDuringWrite"
        Me.OptionVerifyDuringWrite.Size = New System.Drawing.Size(106, 15)
        Me.OptionVerifyDuringWrite.TabIndex = 4
        Me.OptionVerifyDuringWrite.Text = "書き込み中に照合"
        Me.OptionVerifyDuringWrite.UseVisualStyleBackColor = True
        '
        'OptionVerifyUserID
        '
        Me.OptionVerifyUserID.AutoSize = True
        Me.OptionVerifyUserID.Location = New System.Drawing.Point(6, 71)
        Me.OptionVerifyUserID.Name = "OptionVerifyUserID"
        Me.OptionVerifyUserID.Size = New System.Drawing.Size(71, 15)
        Me.OptionVerifyUserID.TabIndex = 3
        Me.OptionVerifyUserID.Text = "ユーザーＩＤ"
        Me.OptionVerifyUserID.UseVisualStyleBackColor = True
        '
        'OptionVerifyConfig
        '
        Me.OptionVerifyConfig.AutoSize = True
        Me.OptionVerifyConfig.Checked = True
        Me.OptionVerifyConfig.CheckState = System.Windows.Forms.CheckState.Checked
        Me.OptionVerifyConfig.Location = New System.Drawing.Point(6, 53)
        Me.OptionVerifyConfig.Name = "OptionVerifyConfig"
        Me.OptionVerifyConfig.Size = New System.Drawing.Size(109, 15)
        Me.OptionVerifyConfig.TabIndex = 2
        Me.OptionVerifyConfig.Text = "コンフィギュレーション"
        Me.OptionVerifyConfig.UseVisualStyleBackColor = True
        '
        'OptionVerifyData
        '
        Me.OptionVerifyData.AutoSize = True
        Me.OptionVerifyData.Checked = True
        Me.OptionVerifyData.CheckState = System.Windows.Forms.CheckState.Checked
        Me.OptionVerifyData.Location = New System.Drawing.Point(6, 35)
        Me.OptionVerifyData.Name = "OptionVerifyData"
        Me.OptionVerifyData.Size = New System.Drawing.Size(92, 15)
        Me.OptionVerifyData.TabIndex = 1
        Me.OptionVerifyData.Text = "データEEPROM"
        Me.OptionVerifyData.UseVisualStyleBackColor = True
        '
        'OptionVerifyProgram
        '
        Me.OptionVerifyProgram.AutoSize = True
        Me.OptionVerifyProgram.Checked = True
        Me.OptionVerifyProgram.CheckState = System.Windows.Forms.CheckState.Checked
        Me.OptionVerifyProgram.Location = New System.Drawing.Point(6, 17)
        Me.OptionVerifyProgram.Name = "OptionVerifyProgram"
        Me.OptionVerifyProgram.Size = New System.Drawing.Size(87, 15)
        Me.OptionVerifyProgram.TabIndex = 0
        Me.OptionVerifyProgram.Text = "プログラムメモリ"
        Me.OptionVerifyProgram.UseVisualStyleBackColor = True
        '
        'OptionEraseBox
        '
        Me.OptionEraseBox.BackColor = System.Drawing.Color.Transparent
        Me.OptionEraseBox.CausesValidation = False
        Me.OptionEraseBox.Controls.Add(Me.OptionEraseOsccal)
        Me.OptionEraseBox.Controls.Add(Me.OptionEraseUserID)
        Me.OptionEraseBox.Controls.Add(Me.OptionEraseConfig)
        Me.OptionEraseBox.Controls.Add(Me.OptionEraseData)
        Me.OptionEraseBox.Controls.Add(Me.OptionEraseProgram)
        Me.OptionEraseBox.Controls.Add(Me.OptionEraseChip)
        Me.OptionEraseBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OptionEraseBox.Location = New System.Drawing.Point(171, 3)
        Me.OptionEraseBox.Name = "OptionEraseBox"
        Me.OptionEraseBox.Size = New System.Drawing.Size(162, 168)
        Me.OptionEraseBox.TabIndex = 0
        Me.OptionEraseBox.TabStop = False
        Me.OptionEraseBox.Text = "デバイスの消去"
        '
        'OptionEraseOsccal
        '
        Me.OptionEraseOsccal.AutoSize = True
        Me.OptionEraseOsccal.Enabled = False
        Me.OptionEraseOsccal.Location = New System.Drawing.Point(6, 89)
        Me.OptionEraseOsccal.Name = "OptionEraseOsccal"
        Me.OptionEraseOsccal.Size = New System.Drawing.Size(57, 15)
        Me.OptionEraseOsccal.TabIndex = 10
        Me.OptionEraseOsccal.Text = "校正値"
        Me.OptionEraseOsccal.UseVisualStyleBackColor = True
        '
        'OptionEraseUserID
        '
        Me.OptionEraseUserID.AutoSize = True
        Me.OptionEraseUserID.Location = New System.Drawing.Point(6, 71)
        Me.OptionEraseUserID.Name = "OptionEraseUserID"
        Me.OptionEraseUserID.Size = New System.Drawing.Size(71, 15)
        Me.OptionEraseUserID.TabIndex = 9
        Me.OptionEraseUserID.Text = "ユーザーＩＤ"
        Me.OptionEraseUserID.UseVisualStyleBackColor = True
        '
        'OptionEraseConfig
        '
        Me.OptionEraseConfig.AutoSize = True
        Me.OptionEraseConfig.Checked = True
        Me.OptionEraseConfig.CheckState = System.Windows.Forms.CheckState.Checked
        Me.OptionEraseConfig.Location = New System.Drawing.Point(6, 53)
        Me.OptionEraseConfig.Name = "OptionEraseConfig"
        Me.OptionEraseConfig.Size = New System.Drawing.Size(109, 15)
        Me.OptionEraseConfig.TabIndex = 8
        Me.OptionEraseConfig.Text = "コンフィギュレーション"
        Me.OptionEraseConfig.UseVisualStyleBackColor = True
        '
        'OptionEraseData
        '
        Me.OptionEraseData.AutoSize = True
        Me.OptionEraseData.Checked = True
        Me.OptionEraseData.CheckState = System.Windows.Forms.CheckState.Checked
        Me.OptionEraseData.Location = New System.Drawing.Point(6, 36)
        Me.OptionEraseData.Name = "OptionEraseData"
        Me.OptionEraseData.Size = New System.Drawing.Size(92, 15)
        Me.OptionEraseData.TabIndex = 7
        Me.OptionEraseData.Text = "データEEPROM"
        Me.OptionEraseData.UseVisualStyleBackColor = True
        '
        'OptionEraseProgram
        '
        Me.OptionEraseProgram.AutoSize = True
        Me.OptionEraseProgram.Checked = True
        Me.OptionEraseProgram.CheckState = System.Windows.Forms.CheckState.Checked
        Me.OptionEraseProgram.Location = New System.Drawing.Point(6, 18)
        Me.OptionEraseProgram.Name = "OptionEraseProgram"
        Me.OptionEraseProgram.Size = New System.Drawing.Size(87, 15)
        Me.OptionEraseProgram.TabIndex = 6
        Me.OptionEraseProgram.Text = "プログラムメモリ"
        Me.OptionEraseProgram.UseVisualStyleBackColor = True
        '
        'OptionEraseChip
        '
        Me.OptionEraseChip.AutoSize = True
        Me.OptionEraseChip.Location = New System.Drawing.Point(6, 125)
        Me.OptionEraseChip.Name = "OptionEraseChip"
        Me.OptionEraseChip.Size = New System.Drawing.Size(94, 15)
        Me.OptionEraseChip.TabIndex = 0
        Me.OptionEraseChip.Text = "完全に消去する"
        Me.OptionEraseChip.UseVisualStyleBackColor = True
        '
        'OptionWriteBox
        '
        Me.OptionWriteBox.BackColor = System.Drawing.Color.Transparent
        Me.OptionWriteBox.Controls.Add(Me.OptionGenerateUserID)
        Me.OptionWriteBox.Controls.Add(Me.OptionEraseBeforeWrite)
        Me.OptionWriteBox.Controls.Add(Me.OptionWriteUserID)
        Me.OptionWriteBox.Controls.Add(Me.OptionWriteConfig)
        Me.OptionWriteBox.Controls.Add(Me.OptionWriteData)
        Me.OptionWriteBox.Controls.Add(Me.OptionWriteProgram)
        Me.OptionWriteBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OptionWriteBox.Location = New System.Drawing.Point(3, 3)
        Me.OptionWriteBox.Name = "OptionWriteBox"
        Me.OptionWriteBox.Size = New System.Drawing.Size(162, 168)
        Me.OptionWriteBox.TabIndex = 1
        Me.OptionWriteBox.TabStop = False
        Me.OptionWriteBox.Text = "プログラム書き込み"
        '
        'OptionGenerateUserID
        '
        Me.OptionGenerateUserID.AutoSize = True
        Me.OptionGenerateUserID.Enabled = False
        Me.OptionGenerateUserID.Location = New System.Drawing.Point(6, 125)
        Me.OptionGenerateUserID.Name = "OptionGenerateUserID"
        Me.OptionGenerateUserID.Size = New System.Drawing.Size(115, 15)
        Me.OptionGenerateUserID.TabIndex = 6
        Me.OptionGenerateUserID.Text = "ユーザーＩＤ自動生成"
        Me.OptionGenerateUserID.UseVisualStyleBackColor = True
        Me.OptionGenerateUserID.Visible = False
        '
        'OptionEraseBeforeWrite
        '
        Me.OptionEraseBeforeWrite.AutoSize = True
        Me.OptionEraseBeforeWrite.Checked = True
        Me.OptionEraseBeforeWrite.CheckState = System.Windows.Forms.CheckState.Checked
        Me.OptionEraseBeforeWrite.Location = New System.Drawing.Point(6, 107)
        Me.OptionEraseBeforeWrite.Name = "OptionEraseBeforeWrite"
        Me.OptionEraseBeforeWrite.Size = New System.Drawing.Size(147, 15)
        Me.OptionEraseBeforeWrite.TabIndex = 4
        Me.OptionEraseBeforeWrite.Text = "デバイスを自動的に消去する"
        Me.OptionEraseBeforeWrite.UseVisualStyleBackColor = True
        '
        'OptionWriteUserID
        '
        Me.OptionWriteUserID.AutoSize = True
        Me.OptionWriteUserID.Location = New System.Drawing.Point(6, 71)
        Me.OptionWriteUserID.Name = "OptionWriteUserID"
        Me.OptionWriteUserID.Size = New System.Drawing.Size(71, 15)
        Me.OptionWriteUserID.TabIndex = 3
        Me.OptionWriteUserID.Text = "ユーザーＩＤ"
        Me.OptionWriteUserID.UseVisualStyleBackColor = True
        '
        'OptionWriteConfig
        '
        Me.OptionWriteConfig.AutoSize = True
        Me.OptionWriteConfig.Checked = True
        Me.OptionWriteConfig.CheckState = System.Windows.Forms.CheckState.Checked
        Me.OptionWriteConfig.Location = New System.Drawing.Point(6, 53)
        Me.OptionWriteConfig.Name = "OptionWriteConfig"
        Me.OptionWriteConfig.Size = New System.Drawing.Size(109, 15)
        Me.OptionWriteConfig.TabIndex = 2
        Me.OptionWriteConfig.Text = "コンフィギュレーション"
        Me.OptionWriteConfig.UseVisualStyleBackColor = True
        '
        'OptionWriteData
        '
        Me.OptionWriteData.AutoSize = True
        Me.OptionWriteData.Checked = True
        Me.OptionWriteData.CheckState = System.Windows.Forms.CheckState.Checked
        Me.OptionWriteData.Location = New System.Drawing.Point(6, 35)
        Me.OptionWriteData.Name = "OptionWriteData"
        Me.OptionWriteData.Size = New System.Drawing.Size(92, 15)
        Me.OptionWriteData.TabIndex = 1
        Me.OptionWriteData.Text = "データEEPROM"
        Me.OptionWriteData.UseVisualStyleBackColor = True
        '
        'OptionWriteProgram
        '
        Me.OptionWriteProgram.AutoSize = True
        Me.OptionWriteProgram.Checked = True
        Me.OptionWriteProgram.CheckState = System.Windows.Forms.CheckState.Checked
        Me.OptionWriteProgram.Location = New System.Drawing.Point(6, 17)
        Me.OptionWriteProgram.Name = "OptionWriteProgram"
        Me.OptionWriteProgram.Size = New System.Drawing.Size(87, 15)
        Me.OptionWriteProgram.TabIndex = 0
        Me.OptionWriteProgram.Text = "プログラムメモリ"
        Me.OptionWriteProgram.UseVisualStyleBackColor = True
        '
        'OptionDeviceID
        '
        Me.OptionDeviceID.AutoSize = True
        Me.OptionDeviceID.Checked = True
        Me.OptionDeviceID.CheckState = System.Windows.Forms.CheckState.Checked
        Me.OptionDeviceID.Location = New System.Drawing.Point(4, 211)
        Me.OptionDeviceID.Name = "OptionDeviceID"
        Me.OptionDeviceID.Size = New System.Drawing.Size(116, 15)
        Me.OptionDeviceID.TabIndex = 5
        Me.OptionDeviceID.Text = "デバイスＩＤを確認する"
        Me.OptionDeviceID.UseVisualStyleBackColor = True
        '
        'TabOption24
        '
        Me.TabOption24.Controls.Add(Me.TabControlOption)
        Me.TabOption24.Location = New System.Drawing.Point(4, 22)
        Me.TabOption24.Name = "TabOption24"
        Me.TabOption24.Size = New System.Drawing.Size(504, 253)
        Me.TabOption24.TabIndex = 14
        Me.TabOption24.Text = "オプション"
        Me.TabOption24.UseVisualStyleBackColor = True
        '
        'TabControlOption
        '
        Me.TabControlOption.Controls.Add(Me.Tab24Other)
        Me.TabControlOption.Controls.Add(Me.Tab24Prog)
        Me.TabControlOption.Controls.Add(Me.Tab24Erase)
        Me.TabControlOption.Controls.Add(Me.Tab24Verify)
        Me.TabControlOption.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlOption.Location = New System.Drawing.Point(0, 0)
        Me.TabControlOption.Multiline = True
        Me.TabControlOption.Name = "TabControlOption"
        Me.TabControlOption.SelectedIndex = 0
        Me.TabControlOption.Size = New System.Drawing.Size(504, 253)
        Me.TabControlOption.TabIndex = 0
        '
        'Tab24Other
        '
        Me.Tab24Other.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.Tab24Other.Controls.Add(Me.Option24VerifyAfterWrite)
        Me.Tab24Other.Controls.Add(Me.Option24ColoredCell)
        Me.Tab24Other.Controls.Add(Me.Option24EraseBeforeWrite)
        Me.Tab24Other.Controls.Add(Me.btn24DefaultOption)
        Me.Tab24Other.Controls.Add(Me.Option24ConfirmCP)
        Me.Tab24Other.Controls.Add(Me.Option24PEBOX)
        Me.Tab24Other.Controls.Add(Me.Option24DevIDBOX)
        Me.Tab24Other.Location = New System.Drawing.Point(4, 21)
        Me.Tab24Other.Name = "Tab24Other"
        Me.Tab24Other.Size = New System.Drawing.Size(496, 228)
        Me.Tab24Other.TabIndex = 3
        Me.Tab24Other.Text = "全般的なオプション"
        '
        'Option24VerifyAfterWrite
        '
        Me.Option24VerifyAfterWrite.AutoSize = True
        Me.Option24VerifyAfterWrite.Checked = True
        Me.Option24VerifyAfterWrite.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Option24VerifyAfterWrite.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24VerifyAfterWrite.Location = New System.Drawing.Point(32, 180)
        Me.Option24VerifyAfterWrite.Name = "Option24VerifyAfterWrite"
        Me.Option24VerifyAfterWrite.Size = New System.Drawing.Size(177, 15)
        Me.Option24VerifyAfterWrite.TabIndex = 32
        Me.Option24VerifyAfterWrite.Text = "書き込み後に照合する ( 推奨 )"
        Me.Option24VerifyAfterWrite.UseVisualStyleBackColor = True
        '
        'Option24ColoredCell
        '
        Me.Option24ColoredCell.AutoSize = True
        Me.Option24ColoredCell.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24ColoredCell.Location = New System.Drawing.Point(32, 201)
        Me.Option24ColoredCell.Name = "Option24ColoredCell"
        Me.Option24ColoredCell.Size = New System.Drawing.Size(152, 15)
        Me.Option24ColoredCell.TabIndex = 31
        Me.Option24ColoredCell.Text = "照合結果をカラー表示する"
        Me.Option24ColoredCell.UseVisualStyleBackColor = True
        '
        'Option24EraseBeforeWrite
        '
        Me.Option24EraseBeforeWrite.AutoSize = True
        Me.Option24EraseBeforeWrite.Checked = True
        Me.Option24EraseBeforeWrite.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Option24EraseBeforeWrite.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24EraseBeforeWrite.Location = New System.Drawing.Point(32, 159)
        Me.Option24EraseBeforeWrite.Name = "Option24EraseBeforeWrite"
        Me.Option24EraseBeforeWrite.Size = New System.Drawing.Size(269, 15)
        Me.Option24EraseBeforeWrite.TabIndex = 30
        Me.Option24EraseBeforeWrite.Text = "書き込む前にデバイスを自動的に消去する ( 推奨 )"
        Me.Option24EraseBeforeWrite.UseVisualStyleBackColor = True
        '
        'btn24DefaultOption
        '
        Me.btn24DefaultOption.Location = New System.Drawing.Point(331, 188)
        Me.btn24DefaultOption.Name = "btn24DefaultOption"
        Me.btn24DefaultOption.Size = New System.Drawing.Size(98, 23)
        Me.btn24DefaultOption.TabIndex = 12
        Me.btn24DefaultOption.Text = "既定の設定に戻す"
        Me.btn24DefaultOption.UseVisualStyleBackColor = True
        '
        'Option24ConfirmCP
        '
        Me.Option24ConfirmCP.Controls.Add(Me.Option24ForceEraseCP)
        Me.Option24ConfirmCP.Controls.Add(Me.Option24WarningBeforeEraseCP)
        Me.Option24ConfirmCP.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24ConfirmCP.Location = New System.Drawing.Point(32, 86)
        Me.Option24ConfirmCP.Name = "Option24ConfirmCP"
        Me.Option24ConfirmCP.Size = New System.Drawing.Size(433, 67)
        Me.Option24ConfirmCP.TabIndex = 4
        Me.Option24ConfirmCP.TabStop = False
        Me.Option24ConfirmCP.Text = "コードプロテクトの確認 ( ブートローダなどの保護されたコードの誤消去防止 )"
        '
        'Option24ForceEraseCP
        '
        Me.Option24ForceEraseCP.AutoSize = True
        Me.Option24ForceEraseCP.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24ForceEraseCP.Location = New System.Drawing.Point(17, 40)
        Me.Option24ForceEraseCP.Name = "Option24ForceEraseCP"
        Me.Option24ForceEraseCP.Size = New System.Drawing.Size(356, 15)
        Me.Option24ForceEraseCP.TabIndex = 1
        Me.Option24ForceEraseCP.Text = "保護された区画や領域を警告なしに消去する( 領域内のデータは失われます )"
        Me.Option24ForceEraseCP.UseVisualStyleBackColor = True
        '
        'Option24WarningBeforeEraseCP
        '
        Me.Option24WarningBeforeEraseCP.AutoSize = True
        Me.Option24WarningBeforeEraseCP.Checked = True
        Me.Option24WarningBeforeEraseCP.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24WarningBeforeEraseCP.Location = New System.Drawing.Point(17, 18)
        Me.Option24WarningBeforeEraseCP.Name = "Option24WarningBeforeEraseCP"
        Me.Option24WarningBeforeEraseCP.Size = New System.Drawing.Size(268, 15)
        Me.Option24WarningBeforeEraseCP.TabIndex = 0
        Me.Option24WarningBeforeEraseCP.TabStop = True
        Me.Option24WarningBeforeEraseCP.Text = "保護された区画や領域を消去する前に警告する ( 推奨 )"
        Me.Option24WarningBeforeEraseCP.UseVisualStyleBackColor = True
        '
        'Option24PEBOX
        '
        Me.Option24PEBOX.Controls.Add(Me.Option24_ICSP)
        Me.Option24PEBOX.Controls.Add(Me.Option24_EICSP)
        Me.Option24PEBOX.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24PEBOX.Location = New System.Drawing.Point(265, 12)
        Me.Option24PEBOX.Name = "Option24PEBOX"
        Me.Option24PEBOX.Size = New System.Drawing.Size(200, 68)
        Me.Option24PEBOX.TabIndex = 3
        Me.Option24PEBOX.TabStop = False
        Me.Option24PEBOX.Text = "プログラミング エグゼクティブ (PE)"
        '
        'Option24_ICSP
        '
        Me.Option24_ICSP.AutoSize = True
        Me.Option24_ICSP.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24_ICSP.Location = New System.Drawing.Point(17, 40)
        Me.Option24_ICSP.Name = "Option24_ICSP"
        Me.Option24_ICSP.Size = New System.Drawing.Size(159, 15)
        Me.Option24_ICSP.TabIndex = 1
        Me.Option24_ICSP.Text = "PE を使用しない ( ICSPモード )"
        Me.Option24_ICSP.UseVisualStyleBackColor = True
        '
        'Option24_EICSP
        '
        Me.Option24_EICSP.AutoSize = True
        Me.Option24_EICSP.Checked = True
        Me.Option24_EICSP.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24_EICSP.Location = New System.Drawing.Point(17, 18)
        Me.Option24_EICSP.Name = "Option24_EICSP"
        Me.Option24_EICSP.Size = New System.Drawing.Size(172, 15)
        Me.Option24_EICSP.TabIndex = 0
        Me.Option24_EICSP.TabStop = True
        Me.Option24_EICSP.Text = "PE を使用する ( 拡張ICSPモード )"
        Me.Option24_EICSP.UseVisualStyleBackColor = True
        '
        'Option24DevIDBOX
        '
        Me.Option24DevIDBOX.Controls.Add(Me.Option24NotConfirmDeviceID)
        Me.Option24DevIDBOX.Controls.Add(Me.Option24DeviceID)
        Me.Option24DevIDBOX.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24DevIDBOX.Location = New System.Drawing.Point(32, 12)
        Me.Option24DevIDBOX.Name = "Option24DevIDBOX"
        Me.Option24DevIDBOX.Size = New System.Drawing.Size(200, 68)
        Me.Option24DevIDBOX.TabIndex = 2
        Me.Option24DevIDBOX.TabStop = False
        Me.Option24DevIDBOX.Text = "デバイスIDの確認"
        '
        'Option24NotConfirmDeviceID
        '
        Me.Option24NotConfirmDeviceID.AutoSize = True
        Me.Option24NotConfirmDeviceID.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24NotConfirmDeviceID.Location = New System.Drawing.Point(17, 40)
        Me.Option24NotConfirmDeviceID.Name = "Option24NotConfirmDeviceID"
        Me.Option24NotConfirmDeviceID.Size = New System.Drawing.Size(123, 15)
        Me.Option24NotConfirmDeviceID.TabIndex = 1
        Me.Option24NotConfirmDeviceID.Text = "デバイスIDを確認しない"
        Me.Option24NotConfirmDeviceID.UseVisualStyleBackColor = True
        '
        'Option24DeviceID
        '
        Me.Option24DeviceID.AutoSize = True
        Me.Option24DeviceID.Checked = True
        Me.Option24DeviceID.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24DeviceID.Location = New System.Drawing.Point(17, 18)
        Me.Option24DeviceID.Name = "Option24DeviceID"
        Me.Option24DeviceID.Size = New System.Drawing.Size(142, 15)
        Me.Option24DeviceID.TabIndex = 0
        Me.Option24DeviceID.TabStop = True
        Me.Option24DeviceID.Text = "デバイスIDを確認する(推奨)"
        Me.Option24DeviceID.UseVisualStyleBackColor = True
        '
        'Tab24Prog
        '
        Me.Tab24Prog.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.Tab24Prog.Controls.Add(Me.Option24WriteSkip)
        Me.Tab24Prog.Controls.Add(Me.Option24WriteBoxUnitID)
        Me.Tab24Prog.Controls.Add(Me.Option24WriteBoxEx)
        Me.Tab24Prog.Controls.Add(Me.Option24WriteBoxCFG)
        Me.Tab24Prog.Controls.Add(Me.Option24WriteBoxCode)
        Me.Tab24Prog.Controls.Add(Me.Option24WriteBoxEE)
        Me.Tab24Prog.Controls.Add(Me.Option24WriteAll)
        Me.Tab24Prog.Location = New System.Drawing.Point(4, 21)
        Me.Tab24Prog.Name = "Tab24Prog"
        Me.Tab24Prog.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab24Prog.Size = New System.Drawing.Size(496, 228)
        Me.Tab24Prog.TabIndex = 1
        Me.Tab24Prog.Text = "プログラム書き込み"
        '
        'Option24WriteSkip
        '
        Me.Option24WriteSkip.AutoSize = True
        Me.Option24WriteSkip.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24WriteSkip.Location = New System.Drawing.Point(181, 21)
        Me.Option24WriteSkip.Name = "Option24WriteSkip"
        Me.Option24WriteSkip.Size = New System.Drawing.Size(138, 15)
        Me.Option24WriteSkip.TabIndex = 20
        Me.Option24WriteSkip.Text = "空のデータは書き飛ばす"
        Me.Option24WriteSkip.UseVisualStyleBackColor = True
        '
        'Option24WriteBoxUnitID
        '
        Me.Option24WriteBoxUnitID.Controls.Add(Me.Option24NotWriteUnitID)
        Me.Option24WriteBoxUnitID.Controls.Add(Me.Option24WriteUnitID)
        Me.Option24WriteBoxUnitID.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24WriteBoxUnitID.Location = New System.Drawing.Point(174, 168)
        Me.Option24WriteBoxUnitID.Name = "Option24WriteBoxUnitID"
        Me.Option24WriteBoxUnitID.Size = New System.Drawing.Size(150, 54)
        Me.Option24WriteBoxUnitID.TabIndex = 19
        Me.Option24WriteBoxUnitID.TabStop = False
        Me.Option24WriteBoxUnitID.Text = "ユニットID"
        '
        'Option24NotWriteUnitID
        '
        Me.Option24NotWriteUnitID.AutoSize = True
        Me.Option24NotWriteUnitID.Checked = True
        Me.Option24NotWriteUnitID.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24NotWriteUnitID.Location = New System.Drawing.Point(7, 32)
        Me.Option24NotWriteUnitID.Name = "Option24NotWriteUnitID"
        Me.Option24NotWriteUnitID.Size = New System.Drawing.Size(79, 15)
        Me.Option24NotWriteUnitID.TabIndex = 3
        Me.Option24NotWriteUnitID.TabStop = True
        Me.Option24NotWriteUnitID.Text = "書き込まない"
        Me.Option24NotWriteUnitID.UseVisualStyleBackColor = True
        '
        'Option24WriteUnitID
        '
        Me.Option24WriteUnitID.AutoSize = True
        Me.Option24WriteUnitID.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24WriteUnitID.Location = New System.Drawing.Point(7, 15)
        Me.Option24WriteUnitID.Name = "Option24WriteUnitID"
        Me.Option24WriteUnitID.Size = New System.Drawing.Size(62, 15)
        Me.Option24WriteUnitID.TabIndex = 2
        Me.Option24WriteUnitID.Text = "書き込む"
        Me.Option24WriteUnitID.UseVisualStyleBackColor = True
        '
        'Option24WriteBoxEx
        '
        Me.Option24WriteBoxEx.Controls.Add(Me.Option24NotWritePE)
        Me.Option24WriteBoxEx.Controls.Add(Me.Option24WritePE)
        Me.Option24WriteBoxEx.Enabled = False
        Me.Option24WriteBoxEx.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24WriteBoxEx.Location = New System.Drawing.Point(174, 110)
        Me.Option24WriteBoxEx.Name = "Option24WriteBoxEx"
        Me.Option24WriteBoxEx.Size = New System.Drawing.Size(150, 54)
        Me.Option24WriteBoxEx.TabIndex = 18
        Me.Option24WriteBoxEx.TabStop = False
        Me.Option24WriteBoxEx.Text = "プログラミング エグゼクティブ"
        '
        'Option24NotWritePE
        '
        Me.Option24NotWritePE.AutoSize = True
        Me.Option24NotWritePE.Checked = True
        Me.Option24NotWritePE.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24NotWritePE.Location = New System.Drawing.Point(7, 32)
        Me.Option24NotWritePE.Name = "Option24NotWritePE"
        Me.Option24NotWritePE.Size = New System.Drawing.Size(79, 15)
        Me.Option24NotWritePE.TabIndex = 1
        Me.Option24NotWritePE.TabStop = True
        Me.Option24NotWritePE.Text = "書き込まない"
        Me.Option24NotWritePE.UseVisualStyleBackColor = True
        '
        'Option24WritePE
        '
        Me.Option24WritePE.AutoSize = True
        Me.Option24WritePE.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24WritePE.Location = New System.Drawing.Point(7, 15)
        Me.Option24WritePE.Name = "Option24WritePE"
        Me.Option24WritePE.Size = New System.Drawing.Size(62, 15)
        Me.Option24WritePE.TabIndex = 0
        Me.Option24WritePE.Text = "書き込む"
        Me.Option24WritePE.UseVisualStyleBackColor = True
        '
        'Option24WriteBoxCFG
        '
        Me.Option24WriteBoxCFG.Controls.Add(Me.Option24NotWriteCFG)
        Me.Option24WriteBoxCFG.Controls.Add(Me.Option24WriteCFG)
        Me.Option24WriteBoxCFG.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24WriteBoxCFG.Location = New System.Drawing.Point(174, 52)
        Me.Option24WriteBoxCFG.Name = "Option24WriteBoxCFG"
        Me.Option24WriteBoxCFG.Size = New System.Drawing.Size(150, 52)
        Me.Option24WriteBoxCFG.TabIndex = 16
        Me.Option24WriteBoxCFG.TabStop = False
        Me.Option24WriteBoxCFG.Text = "コンフィギュレーションメモリ"
        '
        'Option24NotWriteCFG
        '
        Me.Option24NotWriteCFG.AutoSize = True
        Me.Option24NotWriteCFG.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24NotWriteCFG.Location = New System.Drawing.Point(7, 32)
        Me.Option24NotWriteCFG.Name = "Option24NotWriteCFG"
        Me.Option24NotWriteCFG.Size = New System.Drawing.Size(79, 15)
        Me.Option24NotWriteCFG.TabIndex = 16
        Me.Option24NotWriteCFG.Text = "書き込まない"
        Me.Option24NotWriteCFG.UseVisualStyleBackColor = True
        '
        'Option24WriteCFG
        '
        Me.Option24WriteCFG.AutoSize = True
        Me.Option24WriteCFG.Checked = True
        Me.Option24WriteCFG.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24WriteCFG.Location = New System.Drawing.Point(7, 15)
        Me.Option24WriteCFG.Name = "Option24WriteCFG"
        Me.Option24WriteCFG.Size = New System.Drawing.Size(62, 15)
        Me.Option24WriteCFG.TabIndex = 15
        Me.Option24WriteCFG.TabStop = True
        Me.Option24WriteCFG.Text = "書き込む"
        Me.Option24WriteCFG.UseVisualStyleBackColor = True
        '
        'Option24WriteBoxCode
        '
        Me.Option24WriteBoxCode.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.Option24WriteBoxCode.Controls.Add(Me.Option24NotWriteCode)
        Me.Option24WriteBoxCode.Controls.Add(Me.Option24WriteCodePartial)
        Me.Option24WriteBoxCode.Controls.Add(Me.Option24WriteCodeAll)
        Me.Option24WriteBoxCode.Controls.Add(Me.Option24WriteGS)
        Me.Option24WriteBoxCode.Controls.Add(Me.Option24WriteBS)
        Me.Option24WriteBoxCode.Controls.Add(Me.Option24WriteSS)
        Me.Option24WriteBoxCode.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24WriteBoxCode.Location = New System.Drawing.Point(12, 52)
        Me.Option24WriteBoxCode.Name = "Option24WriteBoxCode"
        Me.Option24WriteBoxCode.Size = New System.Drawing.Size(150, 170)
        Me.Option24WriteBoxCode.TabIndex = 3
        Me.Option24WriteBoxCode.TabStop = False
        Me.Option24WriteBoxCode.Text = "プログラムメモリ"
        '
        'Option24NotWriteCode
        '
        Me.Option24NotWriteCode.AutoSize = True
        Me.Option24NotWriteCode.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24NotWriteCode.Location = New System.Drawing.Point(7, 107)
        Me.Option24NotWriteCode.Name = "Option24NotWriteCode"
        Me.Option24NotWriteCode.Size = New System.Drawing.Size(79, 15)
        Me.Option24NotWriteCode.TabIndex = 9
        Me.Option24NotWriteCode.TabStop = True
        Me.Option24NotWriteCode.Text = "書き込まない"
        Me.Option24NotWriteCode.UseVisualStyleBackColor = True
        '
        'Option24WriteCodePartial
        '
        Me.Option24WriteCodePartial.AutoSize = True
        Me.Option24WriteCodePartial.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24WriteCodePartial.Location = New System.Drawing.Point(7, 32)
        Me.Option24WriteCodePartial.Name = "Option24WriteCodePartial"
        Me.Option24WriteCodePartial.Size = New System.Drawing.Size(131, 15)
        Me.Option24WriteCodePartial.TabIndex = 1
        Me.Option24WriteCodePartial.Text = "書き込む区画を選択する"
        Me.Option24WriteCodePartial.UseVisualStyleBackColor = True
        '
        'Option24WriteCodeAll
        '
        Me.Option24WriteCodeAll.AutoSize = True
        Me.Option24WriteCodeAll.Checked = True
        Me.Option24WriteCodeAll.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24WriteCodeAll.Location = New System.Drawing.Point(7, 14)
        Me.Option24WriteCodeAll.Name = "Option24WriteCodeAll"
        Me.Option24WriteCodeAll.Size = New System.Drawing.Size(89, 15)
        Me.Option24WriteCodeAll.TabIndex = 0
        Me.Option24WriteCodeAll.TabStop = True
        Me.Option24WriteCodeAll.Text = "すべて書き込む"
        Me.Option24WriteCodeAll.UseVisualStyleBackColor = True
        '
        'Option24WriteGS
        '
        Me.Option24WriteGS.AutoSize = True
        Me.Option24WriteGS.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24WriteGS.Location = New System.Drawing.Point(32, 86)
        Me.Option24WriteGS.Name = "Option24WriteGS"
        Me.Option24WriteGS.Size = New System.Drawing.Size(88, 15)
        Me.Option24WriteGS.TabIndex = 8
        Me.Option24WriteGS.Text = "汎用区画(GS)"
        Me.Option24WriteGS.UseVisualStyleBackColor = True
        '
        'Option24WriteBS
        '
        Me.Option24WriteBS.AutoSize = True
        Me.Option24WriteBS.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24WriteBS.Location = New System.Drawing.Point(32, 50)
        Me.Option24WriteBS.Name = "Option24WriteBS"
        Me.Option24WriteBS.Size = New System.Drawing.Size(88, 15)
        Me.Option24WriteBS.TabIndex = 6
        Me.Option24WriteBS.Text = "起動区画(BS)"
        Me.Option24WriteBS.UseVisualStyleBackColor = True
        '
        'Option24WriteSS
        '
        Me.Option24WriteSS.AutoSize = True
        Me.Option24WriteSS.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24WriteSS.Location = New System.Drawing.Point(32, 68)
        Me.Option24WriteSS.Name = "Option24WriteSS"
        Me.Option24WriteSS.Size = New System.Drawing.Size(88, 15)
        Me.Option24WriteSS.TabIndex = 7
        Me.Option24WriteSS.Text = "安全区画(SS)"
        Me.Option24WriteSS.UseVisualStyleBackColor = True
        '
        'Option24WriteBoxEE
        '
        Me.Option24WriteBoxEE.Controls.Add(Me.Option24NotWriteEE)
        Me.Option24WriteBoxEE.Controls.Add(Me.Option24WriteEEPartial)
        Me.Option24WriteBoxEE.Controls.Add(Me.Option24WriteEEAll)
        Me.Option24WriteBoxEE.Controls.Add(Me.Option24WriteEEGS)
        Me.Option24WriteBoxEE.Controls.Add(Me.Option24WriteEEBS)
        Me.Option24WriteBoxEE.Controls.Add(Me.Option24WriteEESS)
        Me.Option24WriteBoxEE.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24WriteBoxEE.Location = New System.Drawing.Point(336, 52)
        Me.Option24WriteBoxEE.Name = "Option24WriteBoxEE"
        Me.Option24WriteBoxEE.Size = New System.Drawing.Size(150, 170)
        Me.Option24WriteBoxEE.TabIndex = 12
        Me.Option24WriteBoxEE.TabStop = False
        Me.Option24WriteBoxEE.Text = "データEEPROM"
        '
        'Option24NotWriteEE
        '
        Me.Option24NotWriteEE.AutoSize = True
        Me.Option24NotWriteEE.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24NotWriteEE.Location = New System.Drawing.Point(7, 107)
        Me.Option24NotWriteEE.Name = "Option24NotWriteEE"
        Me.Option24NotWriteEE.Size = New System.Drawing.Size(79, 15)
        Me.Option24NotWriteEE.TabIndex = 15
        Me.Option24NotWriteEE.TabStop = True
        Me.Option24NotWriteEE.Text = "書き込まない"
        Me.Option24NotWriteEE.UseVisualStyleBackColor = True
        '
        'Option24WriteEEPartial
        '
        Me.Option24WriteEEPartial.AutoSize = True
        Me.Option24WriteEEPartial.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24WriteEEPartial.Location = New System.Drawing.Point(7, 32)
        Me.Option24WriteEEPartial.Name = "Option24WriteEEPartial"
        Me.Option24WriteEEPartial.Size = New System.Drawing.Size(131, 15)
        Me.Option24WriteEEPartial.TabIndex = 11
        Me.Option24WriteEEPartial.Text = "書き込む区画を選択する"
        Me.Option24WriteEEPartial.UseVisualStyleBackColor = True
        '
        'Option24WriteEEAll
        '
        Me.Option24WriteEEAll.AutoSize = True
        Me.Option24WriteEEAll.Checked = True
        Me.Option24WriteEEAll.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24WriteEEAll.Location = New System.Drawing.Point(7, 14)
        Me.Option24WriteEEAll.Name = "Option24WriteEEAll"
        Me.Option24WriteEEAll.Size = New System.Drawing.Size(89, 15)
        Me.Option24WriteEEAll.TabIndex = 10
        Me.Option24WriteEEAll.TabStop = True
    End Sub

End Class
End Namespace
