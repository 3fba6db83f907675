Namespace PICProg4U
Partial Class Main
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        '
        'Option24WriteEEAll
        '
        Me.Option24WriteEEAll.Text = "すべて書き込む"
        Me.Option24WriteEEAll.UseVisualStyleBackColor = True
        '
        'Option24WriteEEGS
        '
        Me.Option24WriteEEGS.AutoSize = True
        Me.Option24WriteEEGS.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24WriteEEGS.Location = New System.Drawing.Point(32, 86)
        Me.Option24WriteEEGS.Name = "Option24WriteEEGS"
        Me.Option24WriteEEGS.Size = New System.Drawing.Size(88, 15)
        Me.Option24WriteEEGS.TabIndex = 14
        Me.Option24WriteEEGS.Text = "汎用区画(GS)"
        Me.Option24WriteEEGS.UseVisualStyleBackColor = True
        '
        'Option24WriteEEBS
        '
        Me.Option24WriteEEBS.AutoSize = True
        Me.Option24WriteEEBS.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24WriteEEBS.Location = New System.Drawing.Point(32, 50)
        Me.Option24WriteEEBS.Name = "Option24WriteEEBS"
        Me.Option24WriteEEBS.Size = New System.Drawing.Size(88, 15)
        Me.Option24WriteEEBS.TabIndex = 12
        Me.Option24WriteEEBS.Text = "起動区画(BS)"
        Me.Option24WriteEEBS.UseVisualStyleBackColor = True
        '
        'Option24WriteEESS
        '
        Me.Option24WriteEESS.AutoSize = True
        Me.Option24WriteEESS.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24WriteEESS.Location = New System.Drawing.Point(32, 68)
        Me.Option24WriteEESS.Name = "Option24WriteEESS"
        Me.Option24WriteEESS.Size = New System.Drawing.Size(88, 15)
        Me.Option24WriteEESS.TabIndex = 13
        Me.Option24WriteEESS.Text = "安全区画(SS)"
        Me.Option24WriteEESS.UseVisualStyleBackColor = True
        '
        'Option24WriteAll
        '
        Me.Option24WriteAll.AutoSize = True
        Me.Option24WriteAll.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24WriteAll.Location = New System.Drawing.Point(19, 21)
        Me.Option24WriteAll.Name = "Option24WriteAll"
        Me.Option24WriteAll.Size = New System.Drawing.Size(97, 15)
        Me.Option24WriteAll.TabIndex = 15
        Me.Option24WriteAll.Text = "すべて書き込む"
        Me.Option24WriteAll.UseVisualStyleBackColor = True
        '
        'Tab24Erase
        '
        Me.Tab24Erase.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.Tab24Erase.Controls.Add(Me.LabelChipErase)
        Me.Tab24Erase.Controls.Add(Me.Option24EraseBoxUnitID)
        Me.Tab24Erase.Controls.Add(Me.Option24EraseBoxPE)
        Me.Tab24Erase.Controls.Add(Me.Option24EraseBoxEE)
        Me.Tab24Erase.Controls.Add(Me.Option24EraseBoxCFG)
        Me.Tab24Erase.Controls.Add(Me.Option24EraseBoxCode)
        Me.Tab24Erase.Controls.Add(Me.Option24EraseAll)
        Me.Tab24Erase.Location = New System.Drawing.Point(4, 21)
        Me.Tab24Erase.Name = "Tab24Erase"
        Me.Tab24Erase.Padding = New System.Windows.Forms.Padding(3, 9, 3, 3)
        Me.Tab24Erase.Size = New System.Drawing.Size(496, 228)
        Me.Tab24Erase.TabIndex = 0
        Me.Tab24Erase.Text = "デバイスの消去"
        '
        'LabelChipErase
        '
        Me.LabelChipErase.AutoSize = True
        Me.LabelChipErase.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelChipErase.ForeColor = System.Drawing.Color.Yellow
        Me.LabelChipErase.Location = New System.Drawing.Point(122, 21)
        Me.LabelChipErase.Name = "LabelChipErase"
        Me.LabelChipErase.Size = New System.Drawing.Size(168, 12)
        Me.LabelChipErase.TabIndex = 18
        Me.LabelChipErase.Text = "← コードプロテクトも解除します"
        '
        'Option24EraseBoxUnitID
        '
        Me.Option24EraseBoxUnitID.Controls.Add(Me.Option24EraseUnitID)
        Me.Option24EraseBoxUnitID.Controls.Add(Me.Option24NotEraseUnitID)
        Me.Option24EraseBoxUnitID.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24EraseBoxUnitID.Location = New System.Drawing.Point(174, 168)
        Me.Option24EraseBoxUnitID.Name = "Option24EraseBoxUnitID"
        Me.Option24EraseBoxUnitID.Size = New System.Drawing.Size(150, 54)
        Me.Option24EraseBoxUnitID.TabIndex = 17
        Me.Option24EraseBoxUnitID.TabStop = False
        Me.Option24EraseBoxUnitID.Text = "ユニットID"
        '
        'Option24EraseUnitID
        '
        Me.Option24EraseUnitID.AutoSize = True
        Me.Option24EraseUnitID.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24EraseUnitID.Location = New System.Drawing.Point(7, 15)
        Me.Option24EraseUnitID.Name = "Option24EraseUnitID"
        Me.Option24EraseUnitID.Size = New System.Drawing.Size(62, 15)
        Me.Option24EraseUnitID.TabIndex = 3
        Me.Option24EraseUnitID.Text = "消去する"
        Me.Option24EraseUnitID.UseVisualStyleBackColor = True
        '
        'Option24NotEraseUnitID
        '
        Me.Option24NotEraseUnitID.AutoSize = True
        Me.Option24NotEraseUnitID.Checked = True
        Me.Option24NotEraseUnitID.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24NotEraseUnitID.Location = New System.Drawing.Point(7, 32)
        Me.Option24NotEraseUnitID.Name = "Option24NotEraseUnitID"
        Me.Option24NotEraseUnitID.Size = New System.Drawing.Size(71, 15)
        Me.Option24NotEraseUnitID.TabIndex = 2
        Me.Option24NotEraseUnitID.TabStop = True
        Me.Option24NotEraseUnitID.Text = "消去しない"
        Me.Option24NotEraseUnitID.UseVisualStyleBackColor = True
        '
        'Option24EraseBoxPE
        '
        Me.Option24EraseBoxPE.Controls.Add(Me.Option24ErasePE)
        Me.Option24EraseBoxPE.Controls.Add(Me.Option24NotErasePE)
        Me.Option24EraseBoxPE.Enabled = False
        Me.Option24EraseBoxPE.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24EraseBoxPE.Location = New System.Drawing.Point(174, 110)
        Me.Option24EraseBoxPE.Name = "Option24EraseBoxPE"
        Me.Option24EraseBoxPE.Size = New System.Drawing.Size(150, 54)
        Me.Option24EraseBoxPE.TabIndex = 16
        Me.Option24EraseBoxPE.TabStop = False
        Me.Option24EraseBoxPE.Text = "エグゼクティブコードメモリ"
        '
        'Option24ErasePE
        '
        Me.Option24ErasePE.AutoSize = True
        Me.Option24ErasePE.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24ErasePE.Location = New System.Drawing.Point(7, 15)
        Me.Option24ErasePE.Name = "Option24ErasePE"
        Me.Option24ErasePE.Size = New System.Drawing.Size(62, 15)
        Me.Option24ErasePE.TabIndex = 1
        Me.Option24ErasePE.Text = "消去する"
        Me.Option24ErasePE.UseVisualStyleBackColor = True
        '
        'Option24NotErasePE
        '
        Me.Option24NotErasePE.AutoSize = True
        Me.Option24NotErasePE.Checked = True
        Me.Option24NotErasePE.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24NotErasePE.Location = New System.Drawing.Point(7, 32)
        Me.Option24NotErasePE.Name = "Option24NotErasePE"
        Me.Option24NotErasePE.Size = New System.Drawing.Size(71, 15)
        Me.Option24NotErasePE.TabIndex = 0
        Me.Option24NotErasePE.TabStop = True
        Me.Option24NotErasePE.Text = "消去しない"
        Me.Option24NotErasePE.UseVisualStyleBackColor = True
        '
        'Option24EraseBoxEE
        '
        Me.Option24EraseBoxEE.Controls.Add(Me.Option24NotEraseEE)
        Me.Option24EraseBoxEE.Controls.Add(Me.Option24EraseEEPartial)
        Me.Option24EraseBoxEE.Controls.Add(Me.Option24EraseEEAll)
        Me.Option24EraseBoxEE.Controls.Add(Me.Option24EraseEEBS)
        Me.Option24EraseBoxEE.Controls.Add(Me.Option24EraseEESS)
        Me.Option24EraseBoxEE.Controls.Add(Me.Option24EraseEEGS)
        Me.Option24EraseBoxEE.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24EraseBoxEE.Location = New System.Drawing.Point(336, 52)
        Me.Option24EraseBoxEE.Name = "Option24EraseBoxEE"
        Me.Option24EraseBoxEE.Size = New System.Drawing.Size(150, 170)
        Me.Option24EraseBoxEE.TabIndex = 15
        Me.Option24EraseBoxEE.TabStop = False
        Me.Option24EraseBoxEE.Text = "データEEPROM"
        '
        'Option24NotEraseEE
        '
        Me.Option24NotEraseEE.AutoSize = True
        Me.Option24NotEraseEE.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24NotEraseEE.Location = New System.Drawing.Point(7, 107)
        Me.Option24NotEraseEE.Name = "Option24NotEraseEE"
        Me.Option24NotEraseEE.Size = New System.Drawing.Size(71, 15)
        Me.Option24NotEraseEE.TabIndex = 9
        Me.Option24NotEraseEE.TabStop = True
        Me.Option24NotEraseEE.Text = "消去しない"
        Me.Option24NotEraseEE.UseVisualStyleBackColor = True
        '
        'Option24EraseEEPartial
        '
        Me.Option24EraseEEPartial.AutoSize = True
        Me.Option24EraseEEPartial.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24EraseEEPartial.Location = New System.Drawing.Point(7, 32)
        Me.Option24EraseEEPartial.Name = "Option24EraseEEPartial"
        Me.Option24EraseEEPartial.Size = New System.Drawing.Size(131, 15)
        Me.Option24EraseEEPartial.TabIndex = 1
        Me.Option24EraseEEPartial.Text = "消去する区画を選択する"
        Me.Option24EraseEEPartial.UseVisualStyleBackColor = True
        '
        'Option24EraseEEAll
        '
        Me.Option24EraseEEAll.AutoSize = True
        Me.Option24EraseEEAll.Checked = True
        Me.Option24EraseEEAll.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24EraseEEAll.Location = New System.Drawing.Point(7, 14)
        Me.Option24EraseEEAll.Name = "Option24EraseEEAll"
        Me.Option24EraseEEAll.Size = New System.Drawing.Size(89, 15)
        Me.Option24EraseEEAll.TabIndex = 0
        Me.Option24EraseEEAll.TabStop = True
        Me.Option24EraseEEAll.Text = "すべて消去する"
        Me.Option24EraseEEAll.UseVisualStyleBackColor = True
        '
        'Option24EraseEEBS
        '
        Me.Option24EraseEEBS.AutoSize = True
        Me.Option24EraseEEBS.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24EraseEEBS.Location = New System.Drawing.Point(32, 50)
        Me.Option24EraseEEBS.Name = "Option24EraseEEBS"
        Me.Option24EraseEEBS.Size = New System.Drawing.Size(88, 15)
        Me.Option24EraseEEBS.TabIndex = 6
        Me.Option24EraseEEBS.Text = "起動区画(BS)"
        Me.Option24EraseEEBS.UseVisualStyleBackColor = True
        '
        'Option24EraseEESS
        '
        Me.Option24EraseEESS.AutoSize = True
        Me.Option24EraseEESS.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24EraseEESS.Location = New System.Drawing.Point(32, 68)
        Me.Option24EraseEESS.Name = "Option24EraseEESS"
        Me.Option24EraseEESS.Size = New System.Drawing.Size(88, 15)
        Me.Option24EraseEESS.TabIndex = 7
        Me.Option24EraseEESS.Text = "安全区画(SS)"
        Me.Option24EraseEESS.UseVisualStyleBackColor = True
        '
        'Option24EraseEEGS
        '
        Me.Option24EraseEEGS.AutoSize = True
        Me.Option24EraseEEGS.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24EraseEEGS.Location = New System.Drawing.Point(32, 86)
        Me.Option24EraseEEGS.Name = "Option24EraseEEGS"
        Me.Option24EraseEEGS.Size = New System.Drawing.Size(88, 15)
        Me.Option24EraseEEGS.TabIndex = 8
        Me.Option24EraseEEGS.Text = "汎用区画(GS)"
        Me.Option24EraseEEGS.UseVisualStyleBackColor = True
        '
        'Option24EraseBoxCFG
        '
        Me.Option24EraseBoxCFG.Controls.Add(Me.Option24NotEraseCFG)
        Me.Option24EraseBoxCFG.Controls.Add(Me.Option24EraseCFG)
        Me.Option24EraseBoxCFG.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24EraseBoxCFG.Location = New System.Drawing.Point(174, 52)
        Me.Option24EraseBoxCFG.Name = "Option24EraseBoxCFG"
        Me.Option24EraseBoxCFG.Size = New System.Drawing.Size(150, 52)
        Me.Option24EraseBoxCFG.TabIndex = 14
        Me.Option24EraseBoxCFG.TabStop = False
        Me.Option24EraseBoxCFG.Text = "コンフィギュレーションメモリ"
        '
        'Option24NotEraseCFG
        '
        Me.Option24NotEraseCFG.AutoSize = True
        Me.Option24NotEraseCFG.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24NotEraseCFG.Location = New System.Drawing.Point(7, 32)
        Me.Option24NotEraseCFG.Name = "Option24NotEraseCFG"
        Me.Option24NotEraseCFG.Size = New System.Drawing.Size(71, 15)
        Me.Option24NotEraseCFG.TabIndex = 3
        Me.Option24NotEraseCFG.Text = "消去しない"
        Me.Option24NotEraseCFG.UseVisualStyleBackColor = True
        '
        'Option24EraseCFG
        '
        Me.Option24EraseCFG.AutoSize = True
        Me.Option24EraseCFG.Checked = True
        Me.Option24EraseCFG.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24EraseCFG.Location = New System.Drawing.Point(7, 15)
        Me.Option24EraseCFG.Name = "Option24EraseCFG"
        Me.Option24EraseCFG.Size = New System.Drawing.Size(62, 15)
        Me.Option24EraseCFG.TabIndex = 2
        Me.Option24EraseCFG.TabStop = True
        Me.Option24EraseCFG.Text = "消去する"
        Me.Option24EraseCFG.UseVisualStyleBackColor = True
        '
        'Option24EraseBoxCode
        '
        Me.Option24EraseBoxCode.Controls.Add(Me.Option24NotEraseCode)
        Me.Option24EraseBoxCode.Controls.Add(Me.Option24EraseCodePartial)
        Me.Option24EraseBoxCode.Controls.Add(Me.Option24EraseCodeAll)
        Me.Option24EraseBoxCode.Controls.Add(Me.Option24EraseBS)
        Me.Option24EraseBoxCode.Controls.Add(Me.Option24EraseSS)
        Me.Option24EraseBoxCode.Controls.Add(Me.Option24EraseGS)
        Me.Option24EraseBoxCode.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24EraseBoxCode.Location = New System.Drawing.Point(12, 52)
        Me.Option24EraseBoxCode.Name = "Option24EraseBoxCode"
        Me.Option24EraseBoxCode.Size = New System.Drawing.Size(150, 170)
        Me.Option24EraseBoxCode.TabIndex = 11
        Me.Option24EraseBoxCode.TabStop = False
        Me.Option24EraseBoxCode.Text = "プログラムメモリ"
        '
        'Option24NotEraseCode
        '
        Me.Option24NotEraseCode.AutoSize = True
        Me.Option24NotEraseCode.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24NotEraseCode.Location = New System.Drawing.Point(7, 107)
        Me.Option24NotEraseCode.Name = "Option24NotEraseCode"
        Me.Option24NotEraseCode.Size = New System.Drawing.Size(71, 15)
        Me.Option24NotEraseCode.TabIndex = 9
        Me.Option24NotEraseCode.TabStop = True
        Me.Option24NotEraseCode.Text = "消去しない"
        Me.Option24NotEraseCode.UseVisualStyleBackColor = True
        '
        'Option24EraseCodePartial
        '
        Me.Option24EraseCodePartial.AutoSize = True
        Me.Option24EraseCodePartial.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24EraseCodePartial.Location = New System.Drawing.Point(7, 32)
        Me.Option24EraseCodePartial.Name = "Option24EraseCodePartial"
        Me.Option24EraseCodePartial.Size = New System.Drawing.Size(131, 15)
        Me.Option24EraseCodePartial.TabIndex = 1
        Me.Option24EraseCodePartial.Text = "消去する区画を選択する"
        Me.Option24EraseCodePartial.UseVisualStyleBackColor = True
        '
        'Option24EraseCodeAll
        '
        Me.Option24EraseCodeAll.AutoSize = True
        Me.Option24EraseCodeAll.Checked = True
        Me.Option24EraseCodeAll.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24EraseCodeAll.Location = New System.Drawing.Point(7, 14)
        Me.Option24EraseCodeAll.Name = "Option24EraseCodeAll"
        Me.Option24EraseCodeAll.Size = New System.Drawing.Size(89, 15)
        Me.Option24EraseCodeAll.TabIndex = 0
        Me.Option24EraseCodeAll.TabStop = True
        Me.Option24EraseCodeAll.Text = "すべて消去する"
        Me.Option24EraseCodeAll.UseVisualStyleBackColor = True
        '
        'Option24EraseBS
        '
        Me.Option24EraseBS.AutoSize = True
        Me.Option24EraseBS.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24EraseBS.Location = New System.Drawing.Point(32, 50)
        Me.Option24EraseBS.Name = "Option24EraseBS"
        Me.Option24EraseBS.Size = New System.Drawing.Size(88, 15)
        Me.Option24EraseBS.TabIndex = 6
        Me.Option24EraseBS.Text = "起動区画(BS)"
        Me.Option24EraseBS.UseVisualStyleBackColor = True
        '
        'Option24EraseSS
        '
        Me.Option24EraseSS.AutoSize = True
        Me.Option24EraseSS.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24EraseSS.Location = New System.Drawing.Point(32, 68)
        Me.Option24EraseSS.Name = "Option24EraseSS"
        Me.Option24EraseSS.Size = New System.Drawing.Size(88, 15)
        Me.Option24EraseSS.TabIndex = 7
        Me.Option24EraseSS.Text = "安全区画(SS)"
        Me.Option24EraseSS.UseVisualStyleBackColor = True
        '
        'Option24EraseGS
        '
        Me.Option24EraseGS.AutoSize = True
        Me.Option24EraseGS.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24EraseGS.Location = New System.Drawing.Point(32, 86)
        Me.Option24EraseGS.Name = "Option24EraseGS"
        Me.Option24EraseGS.Size = New System.Drawing.Size(88, 15)
        Me.Option24EraseGS.TabIndex = 8
        Me.Option24EraseGS.Text = "汎用区画(GS)"
        Me.Option24EraseGS.UseVisualStyleBackColor = True
        '
        'Option24EraseAll
        '
        Me.Option24EraseAll.AutoSize = True
        Me.Option24EraseAll.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24EraseAll.Location = New System.Drawing.Point(19, 21)
        Me.Option24EraseAll.Name = "Option24EraseAll"
        Me.Option24EraseAll.Size = New System.Drawing.Size(97, 15)
        Me.Option24EraseAll.TabIndex = 13
        Me.Option24EraseAll.Text = "すべて消去する"
        Me.Option24EraseAll.UseVisualStyleBackColor = True
        '
        'Tab24Verify
        '
        Me.Tab24Verify.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.Tab24Verify.Controls.Add(Me.Option24VerifyBoxUnitID)
        Me.Tab24Verify.Controls.Add(Me.Option24VerifyBoxEx)
        Me.Tab24Verify.Controls.Add(Me.Option24VerifyBoxCFG)
        Me.Tab24Verify.Controls.Add(Me.Option24VerifyBoxCode)
        Me.Tab24Verify.Controls.Add(Me.Option24VerifyBoxEE)
        Me.Tab24Verify.Controls.Add(Me.Option24VerifyAll)
        Me.Tab24Verify.Location = New System.Drawing.Point(4, 21)
        Me.Tab24Verify.Name = "Tab24Verify"
        Me.Tab24Verify.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab24Verify.Size = New System.Drawing.Size(496, 228)
        Me.Tab24Verify.TabIndex = 2
        Me.Tab24Verify.Text = "デバイスの照合"
        '
        'Option24VerifyBoxUnitID
        '
        Me.Option24VerifyBoxUnitID.Controls.Add(Me.Option24NotVerifyUnitID)
        Me.Option24VerifyBoxUnitID.Controls.Add(Me.Option24VerifyUnitID)
        Me.Option24VerifyBoxUnitID.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24VerifyBoxUnitID.Location = New System.Drawing.Point(174, 168)
        Me.Option24VerifyBoxUnitID.Name = "Option24VerifyBoxUnitID"
        Me.Option24VerifyBoxUnitID.Size = New System.Drawing.Size(150, 54)
        Me.Option24VerifyBoxUnitID.TabIndex = 27
        Me.Option24VerifyBoxUnitID.TabStop = False
        Me.Option24VerifyBoxUnitID.Text = "ユニットID"
        '
        'Option24NotVerifyUnitID
        '
        Me.Option24NotVerifyUnitID.AutoSize = True
        Me.Option24NotVerifyUnitID.Checked = True
        Me.Option24NotVerifyUnitID.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24NotVerifyUnitID.Location = New System.Drawing.Point(7, 32)
        Me.Option24NotVerifyUnitID.Name = "Option24NotVerifyUnitID"
        Me.Option24NotVerifyUnitID.Size = New System.Drawing.Size(71, 15)
        Me.Option24NotVerifyUnitID.TabIndex = 3
        Me.Option24NotVerifyUnitID.TabStop = True
        Me.Option24NotVerifyUnitID.Text = "照合しない"
        Me.Option24NotVerifyUnitID.UseVisualStyleBackColor = True
        '
        'Option24VerifyUnitID
        '
        Me.Option24VerifyUnitID.AutoSize = True
        Me.Option24VerifyUnitID.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24VerifyUnitID.Location = New System.Drawing.Point(7, 15)
        Me.Option24VerifyUnitID.Name = "Option24VerifyUnitID"
        Me.Option24VerifyUnitID.Size = New System.Drawing.Size(62, 15)
        Me.Option24VerifyUnitID.TabIndex = 2
        Me.Option24VerifyUnitID.Text = "照合する"
        Me.Option24VerifyUnitID.UseVisualStyleBackColor = True
        '
        'Option24VerifyBoxEx
        '
        Me.Option24VerifyBoxEx.Controls.Add(Me.Option24NotVerifyPE)
        Me.Option24VerifyBoxEx.Controls.Add(Me.Option24VerifyPE)
        Me.Option24VerifyBoxEx.Enabled = False
        Me.Option24VerifyBoxEx.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24VerifyBoxEx.Location = New System.Drawing.Point(174, 110)
        Me.Option24VerifyBoxEx.Name = "Option24VerifyBoxEx"
        Me.Option24VerifyBoxEx.Size = New System.Drawing.Size(150, 54)
        Me.Option24VerifyBoxEx.TabIndex = 26
        Me.Option24VerifyBoxEx.TabStop = False
        Me.Option24VerifyBoxEx.Text = "プログラミング エグゼクティブ"
        '
        'Option24NotVerifyPE
        '
        Me.Option24NotVerifyPE.AutoSize = True
        Me.Option24NotVerifyPE.Checked = True
        Me.Option24NotVerifyPE.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24NotVerifyPE.Location = New System.Drawing.Point(7, 32)
        Me.Option24NotVerifyPE.Name = "Option24NotVerifyPE"
        Me.Option24NotVerifyPE.Size = New System.Drawing.Size(71, 15)
        Me.Option24NotVerifyPE.TabIndex = 1
        Me.Option24NotVerifyPE.TabStop = True
        Me.Option24NotVerifyPE.Text = "照合しない"
        Me.Option24NotVerifyPE.UseVisualStyleBackColor = True
        '
        'Option24VerifyPE
        '
        Me.Option24VerifyPE.AutoSize = True
        Me.Option24VerifyPE.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24VerifyPE.Location = New System.Drawing.Point(7, 15)
        Me.Option24VerifyPE.Name = "Option24VerifyPE"
        Me.Option24VerifyPE.Size = New System.Drawing.Size(62, 15)
        Me.Option24VerifyPE.TabIndex = 0
        Me.Option24VerifyPE.Text = "照合する"
        Me.Option24VerifyPE.UseVisualStyleBackColor = True
        '
        'Option24VerifyBoxCFG
        '
        Me.Option24VerifyBoxCFG.Controls.Add(Me.Option24NotVerifyCFG)
        Me.Option24VerifyBoxCFG.Controls.Add(Me.Option24VerifyCFG)
        Me.Option24VerifyBoxCFG.Controls.Add(Me.CheckBox9)
        Me.Option24VerifyBoxCFG.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24VerifyBoxCFG.Location = New System.Drawing.Point(174, 52)
        Me.Option24VerifyBoxCFG.Name = "Option24VerifyBoxCFG"
        Me.Option24VerifyBoxCFG.Size = New System.Drawing.Size(150, 52)
        Me.Option24VerifyBoxCFG.TabIndex = 25
        Me.Option24VerifyBoxCFG.TabStop = False
        Me.Option24VerifyBoxCFG.Text = "コンフィギュレーションメモリ"
        '
        'Option24NotVerifyCFG
        '
        Me.Option24NotVerifyCFG.AutoSize = True
        Me.Option24NotVerifyCFG.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24NotVerifyCFG.Location = New System.Drawing.Point(7, 32)
        Me.Option24NotVerifyCFG.Name = "Option24NotVerifyCFG"
        Me.Option24NotVerifyCFG.Size = New System.Drawing.Size(71, 15)
        Me.Option24NotVerifyCFG.TabIndex = 16
        Me.Option24NotVerifyCFG.Text = "照合しない"
        Me.Option24NotVerifyCFG.UseVisualStyleBackColor = True
        '
        'Option24VerifyCFG
        '
        Me.Option24VerifyCFG.AutoSize = True
        Me.Option24VerifyCFG.Checked = True
        Me.Option24VerifyCFG.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24VerifyCFG.Location = New System.Drawing.Point(7, 15)
        Me.Option24VerifyCFG.Name = "Option24VerifyCFG"
        Me.Option24VerifyCFG.Size = New System.Drawing.Size(62, 15)
        Me.Option24VerifyCFG.TabIndex = 15
        Me.Option24VerifyCFG.TabStop = True
        Me.Option24VerifyCFG.Text = "照合する"
        Me.Option24VerifyCFG.UseVisualStyleBackColor = True
        '
        'CheckBox9
        '
        Me.CheckBox9.AutoSize = True
        Me.CheckBox9.Checked = True
        Me.CheckBox9.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox9.Enabled = False
        Me.CheckBox9.Location = New System.Drawing.Point(7, 54)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(105, 15)
        Me.CheckBox9.TabIndex = 14
        Me.CheckBox9.Text = "データ EEPROM"
        Me.CheckBox9.UseVisualStyleBackColor = True
        '
        'Option24VerifyBoxCode
        '
        Me.Option24VerifyBoxCode.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.Option24VerifyBoxCode.Controls.Add(Me.Option24NotVerifyCode)
        Me.Option24VerifyBoxCode.Controls.Add(Me.Option24VerifyCodePartial)
        Me.Option24VerifyBoxCode.Controls.Add(Me.Option24VerifyCodeAll)
        Me.Option24VerifyBoxCode.Controls.Add(Me.Option24VerifyGS)
        Me.Option24VerifyBoxCode.Controls.Add(Me.Option24VerifyBS)
        Me.Option24VerifyBoxCode.Controls.Add(Me.Option24VerifySS)
        Me.Option24VerifyBoxCode.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24VerifyBoxCode.Location = New System.Drawing.Point(12, 52)
        Me.Option24VerifyBoxCode.Name = "Option24VerifyBoxCode"
        Me.Option24VerifyBoxCode.Size = New System.Drawing.Size(150, 170)
        Me.Option24VerifyBoxCode.TabIndex = 20
        Me.Option24VerifyBoxCode.TabStop = False
        Me.Option24VerifyBoxCode.Text = "プログラムメモリ"
        '
        'Option24NotVerifyCode
        '
        Me.Option24NotVerifyCode.AutoSize = True
        Me.Option24NotVerifyCode.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24NotVerifyCode.Location = New System.Drawing.Point(7, 107)
        Me.Option24NotVerifyCode.Name = "Option24NotVerifyCode"
        Me.Option24NotVerifyCode.Size = New System.Drawing.Size(71, 15)
        Me.Option24NotVerifyCode.TabIndex = 9
        Me.Option24NotVerifyCode.TabStop = True
        Me.Option24NotVerifyCode.Text = "照合しない"
        Me.Option24NotVerifyCode.UseVisualStyleBackColor = True
        '
        'Option24VerifyCodePartial
        '
        Me.Option24VerifyCodePartial.AutoSize = True
        Me.Option24VerifyCodePartial.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24VerifyCodePartial.Location = New System.Drawing.Point(7, 32)
        Me.Option24VerifyCodePartial.Name = "Option24VerifyCodePartial"
        Me.Option24VerifyCodePartial.Size = New System.Drawing.Size(131, 15)
        Me.Option24VerifyCodePartial.TabIndex = 1
        Me.Option24VerifyCodePartial.Text = "照合する区画を選択する"
        Me.Option24VerifyCodePartial.UseVisualStyleBackColor = True
        '
        'Option24VerifyCodeAll
        '
        Me.Option24VerifyCodeAll.AutoSize = True
        Me.Option24VerifyCodeAll.Checked = True
        Me.Option24VerifyCodeAll.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24VerifyCodeAll.Location = New System.Drawing.Point(7, 14)
        Me.Option24VerifyCodeAll.Name = "Option24VerifyCodeAll"
        Me.Option24VerifyCodeAll.Size = New System.Drawing.Size(89, 15)
        Me.Option24VerifyCodeAll.TabIndex = 0
        Me.Option24VerifyCodeAll.TabStop = True
        Me.Option24VerifyCodeAll.Text = "すべて照合する"
        Me.Option24VerifyCodeAll.UseVisualStyleBackColor = True
        '
        'Option24VerifyGS
        '
        Me.Option24VerifyGS.AutoSize = True
        Me.Option24VerifyGS.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24VerifyGS.Location = New System.Drawing.Point(32, 86)
        Me.Option24VerifyGS.Name = "Option24VerifyGS"
        Me.Option24VerifyGS.Size = New System.Drawing.Size(88, 15)
        Me.Option24VerifyGS.TabIndex = 8
        Me.Option24VerifyGS.Text = "汎用区画(GS)"
        Me.Option24VerifyGS.UseVisualStyleBackColor = True
        '
        'Option24VerifyBS
        '
        Me.Option24VerifyBS.AutoSize = True
        Me.Option24VerifyBS.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24VerifyBS.Location = New System.Drawing.Point(32, 50)
        Me.Option24VerifyBS.Name = "Option24VerifyBS"
        Me.Option24VerifyBS.Size = New System.Drawing.Size(88, 15)
        Me.Option24VerifyBS.TabIndex = 6
        Me.Option24VerifyBS.Text = "起動区画(BS)"
        Me.Option24VerifyBS.UseVisualStyleBackColor = True
        '
        'Option24VerifySS
        '
        Me.Option24VerifySS.AutoSize = True
        Me.Option24VerifySS.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24VerifySS.Location = New System.Drawing.Point(32, 68)
        Me.Option24VerifySS.Name = "Option24VerifySS"
        Me.Option24VerifySS.Size = New System.Drawing.Size(88, 15)
        Me.Option24VerifySS.TabIndex = 7
        Me.Option24VerifySS.Text = "安全区画(SS)"
        Me.Option24VerifySS.UseVisualStyleBackColor = True
        '
        'Option24VerifyBoxEE
        '
        Me.Option24VerifyBoxEE.Controls.Add(Me.Option24NotVerifyEE)
        Me.Option24VerifyBoxEE.Controls.Add(Me.Option24VerifyEEPartial)
        Me.Option24VerifyBoxEE.Controls.Add(Me.Option24VerifyEEAll)
        Me.Option24VerifyBoxEE.Controls.Add(Me.Option24VerifyEEGS)
        Me.Option24VerifyBoxEE.Controls.Add(Me.Option24VerifyEEBS)
        Me.Option24VerifyBoxEE.Controls.Add(Me.Option24VerifyEESS)
        Me.Option24VerifyBoxEE.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24VerifyBoxEE.Location = New System.Drawing.Point(336, 52)
        Me.Option24VerifyBoxEE.Name = "Option24VerifyBoxEE"
        Me.Option24VerifyBoxEE.Size = New System.Drawing.Size(150, 170)
        Me.Option24VerifyBoxEE.TabIndex = 22
        Me.Option24VerifyBoxEE.TabStop = False
        Me.Option24VerifyBoxEE.Text = "データEEPROM"
        '
        'Option24NotVerifyEE
        '
        Me.Option24NotVerifyEE.AutoSize = True
        Me.Option24NotVerifyEE.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24NotVerifyEE.Location = New System.Drawing.Point(7, 107)
        Me.Option24NotVerifyEE.Name = "Option24NotVerifyEE"
        Me.Option24NotVerifyEE.Size = New System.Drawing.Size(71, 15)
        Me.Option24NotVerifyEE.TabIndex = 15
        Me.Option24NotVerifyEE.TabStop = True
        Me.Option24NotVerifyEE.Text = "照合しない"
        Me.Option24NotVerifyEE.UseVisualStyleBackColor = True
        '
        'Option24VerifyEEPartial
        '
        Me.Option24VerifyEEPartial.AutoSize = True
        Me.Option24VerifyEEPartial.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24VerifyEEPartial.Location = New System.Drawing.Point(7, 32)
        Me.Option24VerifyEEPartial.Name = "Option24VerifyEEPartial"
        Me.Option24VerifyEEPartial.Size = New System.Drawing.Size(131, 15)
        Me.Option24VerifyEEPartial.TabIndex = 11
        Me.Option24VerifyEEPartial.Text = "照合する区画を選択する"
        Me.Option24VerifyEEPartial.UseVisualStyleBackColor = True
        '
        'Option24VerifyEEAll
        '
        Me.Option24VerifyEEAll.AutoSize = True
        Me.Option24VerifyEEAll.Checked = True
        Me.Option24VerifyEEAll.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24VerifyEEAll.Location = New System.Drawing.Point(7, 14)
        Me.Option24VerifyEEAll.Name = "Option24VerifyEEAll"
        Me.Option24VerifyEEAll.Size = New System.Drawing.Size(89, 15)
        Me.Option24VerifyEEAll.TabIndex = 10
        Me.Option24VerifyEEAll.TabStop = True
        Me.Option24VerifyEEAll.Text = "すべて照合する"
        Me.Option24VerifyEEAll.UseVisualStyleBackColor = True
        '
        'Option24VerifyEEGS
        '
        Me.Option24VerifyEEGS.AutoSize = True
        Me.Option24VerifyEEGS.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24VerifyEEGS.Location = New System.Drawing.Point(32, 86)
        Me.Option24VerifyEEGS.Name = "Option24VerifyEEGS"
        Me.Option24VerifyEEGS.Size = New System.Drawing.Size(88, 15)
        Me.Option24VerifyEEGS.TabIndex = 14
        Me.Option24VerifyEEGS.Text = "汎用区画(GS)"
        Me.Option24VerifyEEGS.UseVisualStyleBackColor = True
        '
        'Option24VerifyEEBS
        '
        Me.Option24VerifyEEBS.AutoSize = True
        Me.Option24VerifyEEBS.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24VerifyEEBS.Location = New System.Drawing.Point(32, 50)
        Me.Option24VerifyEEBS.Name = "Option24VerifyEEBS"
        Me.Option24VerifyEEBS.Size = New System.Drawing.Size(88, 15)
        Me.Option24VerifyEEBS.TabIndex = 12
        Me.Option24VerifyEEBS.Text = "起動区画(BS)"
        Me.Option24VerifyEEBS.UseVisualStyleBackColor = True
        '
        'Option24VerifyEESS
        '
        Me.Option24VerifyEESS.AutoSize = True
        Me.Option24VerifyEESS.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24VerifyEESS.Location = New System.Drawing.Point(32, 68)
        Me.Option24VerifyEESS.Name = "Option24VerifyEESS"
        Me.Option24VerifyEESS.Size = New System.Drawing.Size(88, 15)
        Me.Option24VerifyEESS.TabIndex = 13
        Me.Option24VerifyEESS.Text = "安全区画(SS)"
        Me.Option24VerifyEESS.UseVisualStyleBackColor = True
        '
        'Option24VerifyAll
        '
        Me.Option24VerifyAll.AutoSize = True
        Me.Option24VerifyAll.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Option24VerifyAll.Location = New System.Drawing.Point(19, 21)
        Me.Option24VerifyAll.Name = "Option24VerifyAll"
        Me.Option24VerifyAll.Size = New System.Drawing.Size(97, 15)
        Me.Option24VerifyAll.TabIndex = 24
        Me.Option24VerifyAll.Text = "すべて照合する"
        Me.Option24VerifyAll.UseVisualStyleBackColor = True
        '
        'TabSettings
        '
        Me.TabSettings.BackColor = System.Drawing.Color.MintCream
        Me.TabSettings.Controls.Add(Me.TabHardWare)
        Me.TabSettings.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TabSettings.Location = New System.Drawing.Point(4, 22)
        Me.TabSettings.Name = "TabSettings"
        Me.TabSettings.Size = New System.Drawing.Size(504, 253)
        Me.TabSettings.TabIndex = 4
        Me.TabSettings.Text = "ハードウェア"
        Me.TabSettings.ToolTipText = "プログラマ等のハードウェアの設定"
        Me.TabSettings.UseVisualStyleBackColor = True
        '
        'TabHardWare
        '
        Me.TabHardWare.Controls.Add(Me.TabSerialPort)
        Me.TabHardWare.Controls.Add(Me.TabWriter509)
        Me.TabHardWare.Controls.Add(Me.TabHVP)
        Me.TabHardWare.Controls.Add(Me.TabFTDI)
        Me.TabHardWare.Controls.Add(Me.TabBitBang)
        Me.TabHardWare.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabHardWare.Location = New System.Drawing.Point(0, 0)
        Me.TabHardWare.Name = "TabHardWare"
        Me.TabHardWare.SelectedIndex = 0
        Me.TabHardWare.Size = New System.Drawing.Size(504, 253)
        Me.TabHardWare.TabIndex = 39
        '
        'TabSerialPort
        '
        Me.TabSerialPort.BackColor = System.Drawing.Color.MediumAquamarine
        Me.TabSerialPort.Controls.Add(Me.GroupBoxRCD)
        Me.TabSerialPort.Controls.Add(Me.GroupBoxRCDTest)
        Me.TabSerialPort.Controls.Add(Me.GroupBoxComPort)
        Me.TabSerialPort.Location = New System.Drawing.Point(4, 21)
        Me.TabSerialPort.Name = "TabSerialPort"
        Me.TabSerialPort.Padding = New System.Windows.Forms.Padding(3)
        Me.TabSerialPort.Size = New System.Drawing.Size(496, 228)
        Me.TabSerialPort.TabIndex = 0
        Me.TabSerialPort.Text = "シリアルポート"
        '
        'GroupBoxRCD
        '
        Me.GroupBoxRCD.Controls.Add(Me.btnRCDajst)
        Me.GroupBoxRCD.Controls.Add(Me.TrackBar1)
        Me.GroupBoxRCD.Location = New System.Drawing.Point(192, 158)
        Me.GroupBoxRCD.Name = "GroupBoxRCD"
        Me.GroupBoxRCD.Size = New System.Drawing.Size(201, 64)
        Me.GroupBoxRCD.TabIndex = 35
        Me.GroupBoxRCD.TabStop = False
        Me.GroupBoxRCD.Text = "RCDライタ"
        '
        'btnRCDajst
        '
        Me.btnRCDajst.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnRCDajst.Location = New System.Drawing.Point(120, 35)
        Me.btnRCDajst.Name = "btnRCDajst"
        Me.btnRCDajst.Size = New System.Drawing.Size(66, 23)
        Me.btnRCDajst.TabIndex = 0
        Me.btnRCDajst.Text = "自動調節"
        Me.btnRCDajst.UseVisualStyleBackColor = True
        '
        'TrackBar1
        '
        Me.TrackBar1.BackColor = System.Drawing.Color.Khaki
        Me.TrackBar1.Location = New System.Drawing.Point(6, 13)
        Me.TrackBar1.Maximum = 100
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Size = New System.Drawing.Size(104, 45)
        Me.TrackBar1.TabIndex = 0
        Me.TrackBar1.TickFrequency = 10
        '
        'GroupBoxRCDTest
        '
        Me.GroupBoxRCDTest.Controls.Add(Me.CheckBoxClockTest)
        Me.GroupBoxRCDTest.Controls.Add(Me.CheckBoxDataTest)
        Me.GroupBoxRCDTest.Controls.Add(Me.CheckBoxVddTest)
        Me.GroupBoxRCDTest.Controls.Add(Me.CheckBoxVppTest)
        Me.GroupBoxRCDTest.Location = New System.Drawing.Point(192, 12)
        Me.GroupBoxRCDTest.Name = "GroupBoxRCDTest"
        Me.GroupBoxRCDTest.Size = New System.Drawing.Size(201, 137)
        Me.GroupBoxRCDTest.TabIndex = 23
        Me.GroupBoxRCDTest.TabStop = False
        Me.GroupBoxRCDTest.Text = "ハードウェアのテスト(JDM/RCD)"
        '
        'CheckBoxClockTest
        '
        Me.CheckBoxClockTest.AutoSize = True
        Me.CheckBoxClockTest.Location = New System.Drawing.Point(31, 101)
        Me.CheckBoxClockTest.Name = "CheckBoxClockTest"
        Me.CheckBoxClockTest.Size = New System.Drawing.Size(50, 15)
        Me.CheckBoxClockTest.TabIndex = 3
        Me.CheckBoxClockTest.Text = "Clock"
        Me.CheckBoxClockTest.UseVisualStyleBackColor = True
        '
        'CheckBoxDataTest
        '
        Me.CheckBoxDataTest.AutoSize = True
        Me.CheckBoxDataTest.Location = New System.Drawing.Point(31, 78)
        Me.CheckBoxDataTest.Name = "CheckBoxDataTest"
        Me.CheckBoxDataTest.Size = New System.Drawing.Size(84, 15)
        Me.CheckBoxDataTest.TabIndex = 2
        Me.CheckBoxDataTest.Text = "Data(Output)"
        Me.CheckBoxDataTest.UseVisualStyleBackColor = True
        '
        'CheckBoxVddTest
        '
        Me.CheckBoxVddTest.AutoSize = True
        Me.CheckBoxVddTest.Enabled = False
        Me.CheckBoxVddTest.Location = New System.Drawing.Point(31, 55)
        Me.CheckBoxVddTest.Name = "CheckBoxVddTest"
        Me.CheckBoxVddTest.Size = New System.Drawing.Size(41, 15)
        Me.CheckBoxVddTest.TabIndex = 1
        Me.CheckBoxVddTest.Text = "Vdd"
        Me.CheckBoxVddTest.UseVisualStyleBackColor = True
        '
        'CheckBoxVppTest
        '
        Me.CheckBoxVppTest.AutoSize = True
        Me.CheckBoxVppTest.Location = New System.Drawing.Point(31, 32)
        Me.CheckBoxVppTest.Name = "CheckBoxVppTest"
        Me.CheckBoxVppTest.Size = New System.Drawing.Size(75, 15)
        Me.CheckBoxVppTest.TabIndex = 0
        Me.CheckBoxVppTest.Text = "Vpp/MCLR"
        Me.CheckBoxVppTest.UseVisualStyleBackColor = True
        '
        'GroupBoxComPort
        '
        Me.GroupBoxComPort.Controls.Add(Me.LBCOMPortList)
        Me.GroupBoxComPort.Controls.Add(Me.cbComN)
        Me.GroupBoxComPort.Controls.Add(Me.btnConnect)
        Me.GroupBoxComPort.Controls.Add(Me.ComPortListBox)
        Me.GroupBoxComPort.Location = New System.Drawing.Point(23, 12)
        Me.GroupBoxComPort.Name = "GroupBoxComPort"
        Me.GroupBoxComPort.Size = New System.Drawing.Size(151, 204)
        Me.GroupBoxComPort.TabIndex = 22
        Me.GroupBoxComPort.TabStop = False
        Me.GroupBoxComPort.Text = "COMポート"
        '
        'LBCOMPortList
        '
        Me.LBCOMPortList.AutoSize = True
        Me.LBCOMPortList.Location = New System.Drawing.Point(6, 53)
        Me.LBCOMPortList.Name = "LBCOMPortList"
        Me.LBCOMPortList.Size = New System.Drawing.Size(76, 11)
        Me.LBCOMPortList.TabIndex = 39
        Me.LBCOMPortList.Text = "COMポート一覧"
        '
        'cbComN
        '
        Me.cbComN.BackColor = System.Drawing.Color.White
        Me.cbComN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbComN.FormattingEnabled = True
        Me.cbComN.Location = New System.Drawing.Point(6, 17)
        Me.cbComN.Name = "cbComN"
        Me.cbComN.Size = New System.Drawing.Size(61, 19)
        Me.cbComN.TabIndex = 20
        '
        'btnConnect
        '
        Me.btnConnect.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnConnect.Location = New System.Drawing.Point(73, 15)
        Me.btnConnect.Name = "btnConnect"
        Me.btnConnect.Size = New System.Drawing.Size(66, 23)
        Me.btnConnect.TabIndex = 21
        Me.btnConnect.Text = "再検索"
        Me.btnConnect.UseVisualStyleBackColor = True
        '
        'ComPortListBox
        '
        Me.ComPortListBox.Enabled = False
        Me.ComPortListBox.FormattingEnabled = True
        Me.ComPortListBox.ItemHeight = 11
        Me.ComPortListBox.Location = New System.Drawing.Point(7, 67)
        Me.ComPortListBox.Name = "ComPortListBox"
        Me.ComPortListBox.Size = New System.Drawing.Size(120, 70)
        Me.ComPortListBox.TabIndex = 36
        '
        'TabWriter509
        '
        Me.TabWriter509.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TabWriter509.Controls.Add(Me.GroupBoxFirmWare)
        Me.TabWriter509.Location = New System.Drawing.Point(4, 21)
        Me.TabWriter509.Name = "TabWriter509"
        Me.TabWriter509.Padding = New System.Windows.Forms.Padding(3)
        Me.TabWriter509.Size = New System.Drawing.Size(496, 228)
        Me.TabWriter509.TabIndex = 1
        Me.TabWriter509.Text = "Writer509"
        '
        'GroupBoxFirmWare
        '
        Me.GroupBoxFirmWare.Controls.Add(Me.LabelSupport)
        Me.GroupBoxFirmWare.Controls.Add(Me.btnVersion)
        Me.GroupBoxFirmWare.Controls.Add(Me.LabelFirmWare)
        Me.GroupBoxFirmWare.Location = New System.Drawing.Point(173, 48)
        Me.GroupBoxFirmWare.Name = "GroupBoxFirmWare"
        Me.GroupBoxFirmWare.Size = New System.Drawing.Size(150, 64)
        Me.GroupBoxFirmWare.TabIndex = 24
        Me.GroupBoxFirmWare.TabStop = False
        Me.GroupBoxFirmWare.Text = "ファームウェア"
        '
        'LabelSupport
        '
        Me.LabelSupport.AutoSize = True
        Me.LabelSupport.Location = New System.Drawing.Point(70, 14)
        Me.LabelSupport.Name = "LabelSupport"
        Me.LabelSupport.Size = New System.Drawing.Size(45, 11)
        Me.LabelSupport.TabIndex = 2
        Me.LabelSupport.Text = "xxxxxxxx"
        '
        'btnVersion
        '
        Me.btnVersion.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnVersion.Location = New System.Drawing.Point(72, 31)
        Me.btnVersion.Name = "btnVersion"
        Me.btnVersion.Size = New System.Drawing.Size(66, 23)
        Me.btnVersion.TabIndex = 1
        Me.btnVersion.Text = "バージョン"
        Me.btnVersion.UseVisualStyleBackColor = True
        '
        'LabelFirmWare
        '
        Me.LabelFirmWare.AutoSize = True
        Me.LabelFirmWare.Location = New System.Drawing.Point(6, 14)
        Me.LabelFirmWare.Name = "LabelFirmWare"
        Me.LabelFirmWare.Size = New System.Drawing.Size(45, 11)
        Me.LabelFirmWare.TabIndex = 0
        Me.LabelFirmWare.Text = "xxxxxxxx"
        '
        'TabHVP
        '
        Me.TabHVP.Controls.Add(Me.GroupBoxTargetVdd)
        Me.TabHVP.Location = New System.Drawing.Point(4, 21)
        Me.TabHVP.Name = "TabHVP"
        Me.TabHVP.Size = New System.Drawing.Size(496, 228)
        Me.TabHVP.TabIndex = 3
        Me.TabHVP.Text = "HVP"
        Me.TabHVP.UseVisualStyleBackColor = True
        '
        'GroupBoxTargetVdd
        '
        Me.GroupBoxTargetVdd.BackColor = System.Drawing.Color.MintCream
        Me.GroupBoxTargetVdd.Controls.Add(Me.CheckBox2)
        Me.GroupBoxTargetVdd.Controls.Add(Me.CheckBox1)
        Me.GroupBoxTargetVdd.Controls.Add(Me.NumUDVdd)
        Me.GroupBoxTargetVdd.Controls.Add(Me.Label1)
        Me.GroupBoxTargetVdd.Location = New System.Drawing.Point(3, 108)
        Me.GroupBoxTargetVdd.Name = "GroupBoxTargetVdd"
        Me.GroupBoxTargetVdd.Size = New System.Drawing.Size(123, 86)
        Me.GroupBoxTargetVdd.TabIndex = 39
        Me.GroupBoxTargetVdd.TabStop = False
        Me.GroupBoxTargetVdd.Text = "電源電圧"
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(7, 50)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(96, 15)
        Me.CheckBox2.TabIndex = 2
        Me.CheckBox2.Text = "MCLR / RESET"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(7, 24)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(45, 15)
        Me.CheckBox1.TabIndex = 1
        Me.CheckBox1.Text = "VDD"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'NumUDVdd
        '
        Me.NumUDVdd.DecimalPlaces = 1
    End Sub

End Class
End Namespace
