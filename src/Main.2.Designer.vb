Namespace PICProg4U
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        '
        'menuView
        '
        Me.menuView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuToolBar, Me.menuOneButton})
        Me.menuView.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.menuView.Name = "menuView"
        Me.menuView.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.menuView.Size = New System.Drawing.Size(53, 20)
        Me.menuView.Text = "表示(&V)"
        '
        'menuToolBar
        '
        Me.menuToolBar.Image = Global.My.Resources.Resources.ToolBar
        Me.menuToolBar.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.menuToolBar.Name = "menuToolBar"
        Me.menuToolBar.Size = New System.Drawing.Size(134, 22)
        Me.menuToolBar.Text = "ツールバー(&T)"
        '
        'menuOneButton
        '
        Me.menuOneButton.Image = Global.My.Resources.Resources.OneBtn
        Me.menuOneButton.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.menuOneButton.Name = "menuOneButton"
        Me.menuOneButton.Size = New System.Drawing.Size(134, 22)
        Me.menuOneButton.Text = "ワンボタン(&O)"
        '
        'menuDevice
        '
        Me.menuDevice.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuPIC10F, Me.menuPIC12C, Me.menuPIC12F, Me.menuPIC16F, Me.menuPIC18F, Me.menuPIC18FJ, Me.menuPIC18FK, Me.menuPIC24FJ, Me.menuPIC24FK, Me.menuPIC24H, Me.menudsPIC30F, Me.menudsPIC33F, Me.menuDeviceMru})
        Me.menuDevice.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.menuDevice.Name = "menuDevice"
        Me.menuDevice.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.menuDevice.Size = New System.Drawing.Size(67, 20)
        Me.menuDevice.Text = "デバイス(&D)"
        Me.menuDevice.ToolTipText = "デバイスを選択します。"
        '
        'menuPIC10F
        '
        Me.menuPIC10F.BackColor = System.Drawing.Color.Honeydew
        Me.menuPIC10F.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PIC10Ffamily})
        Me.menuPIC10F.Name = "menuPIC10F"
        Me.menuPIC10F.Size = New System.Drawing.Size(177, 22)
        Me.menuPIC10F.Text = "PIC10F"
        '
        'PIC10Ffamily
        '
        Me.PIC10Ffamily.BackColor = System.Drawing.SystemColors.Window
        Me.PIC10Ffamily.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.PIC10Ffamily.Name = "PIC10Ffamily"
        Me.PIC10Ffamily.Size = New System.Drawing.Size(97, 20)
        Me.PIC10Ffamily.Sorted = True
        Me.PIC10Ffamily.Text = "選択してください"
        '
        'menuPIC12C
        '
        Me.menuPIC12C.BackColor = System.Drawing.Color.Honeydew
        Me.menuPIC12C.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PIC12Cfamily})
        Me.menuPIC12C.Name = "menuPIC12C"
        Me.menuPIC12C.Size = New System.Drawing.Size(177, 22)
        Me.menuPIC12C.Text = "PIC12C"
        Me.menuPIC12C.Visible = False
        '
        'PIC12Cfamily
        '
        Me.PIC12Cfamily.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.PIC12Cfamily.Items.AddRange(New Object() {"PIC12C508", "PIC12C508A", "PIC12C509", "PIC12C509A", "PIC12C671", "PIC12C672", "PIC12CE518", "PIC12CE519", "PIC12CE673", "PIC12CE674", "PIC12CR509A"})
        Me.PIC12Cfamily.Name = "PIC12Cfamily"
        Me.PIC12Cfamily.Size = New System.Drawing.Size(121, 20)
        Me.PIC12Cfamily.Text = "選択してください"
        '
        'menuPIC12F
        '
        Me.menuPIC12F.BackColor = System.Drawing.Color.LightCyan
        Me.menuPIC12F.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PIC12Ffamily})
        Me.menuPIC12F.Name = "menuPIC12F"
        Me.menuPIC12F.Size = New System.Drawing.Size(177, 22)
        Me.menuPIC12F.Text = "PIC12F/12HV"
        '
        'PIC12Ffamily
        '
        Me.PIC12Ffamily.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.PIC12Ffamily.MaxDropDownItems = 12
        Me.PIC12Ffamily.Name = "PIC12Ffamily"
        Me.PIC12Ffamily.Size = New System.Drawing.Size(121, 20)
        Me.PIC12Ffamily.Text = "選択してください"
        '
        'menuPIC16F
        '
        Me.menuPIC16F.BackColor = System.Drawing.Color.LightCyan
        Me.menuPIC16F.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PIC16Ffamily})
        Me.menuPIC16F.Name = "menuPIC16F"
        Me.menuPIC16F.Size = New System.Drawing.Size(177, 22)
        Me.menuPIC16F.Text = "PIC16F/16HV"
        '
        'PIC16Ffamily
        '
        Me.PIC16Ffamily.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.PIC16Ffamily.MaxDropDownItems = 16
        Me.PIC16Ffamily.Name = "PIC16Ffamily"
        Me.PIC16Ffamily.Size = New System.Drawing.Size(121, 20)
        Me.PIC16Ffamily.Text = "選択してください"
        '
        'menuPIC18F
        '
        Me.menuPIC18F.BackColor = System.Drawing.Color.PaleTurquoise
        Me.menuPIC18F.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PIC18Ffamily})
        Me.menuPIC18F.Name = "menuPIC18F"
        Me.menuPIC18F.Size = New System.Drawing.Size(177, 22)
        Me.menuPIC18F.Text = "PIC18F"
        '
        'PIC18Ffamily
        '
        Me.PIC18Ffamily.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.PIC18Ffamily.MaxDropDownItems = 16
        Me.PIC18Ffamily.Name = "PIC18Ffamily"
        Me.PIC18Ffamily.Size = New System.Drawing.Size(121, 20)
        Me.PIC18Ffamily.Text = "選択してください"
        '
        'menuPIC18FJ
        '
        Me.menuPIC18FJ.BackColor = System.Drawing.Color.PaleTurquoise
        Me.menuPIC18FJ.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PIC18FJfamily})
        Me.menuPIC18FJ.Name = "menuPIC18FJ"
        Me.menuPIC18FJ.Size = New System.Drawing.Size(177, 22)
        Me.menuPIC18FJ.Text = "PIC18F(J)"
        Me.menuPIC18FJ.Visible = False
        '
        'PIC18FJfamily
        '
        Me.PIC18FJfamily.DropDownWidth = 130
        Me.PIC18FJfamily.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.PIC18FJfamily.Name = "PIC18FJfamily"
        Me.PIC18FJfamily.Size = New System.Drawing.Size(121, 20)
        Me.PIC18FJfamily.Text = "選択してください"
        '
        'menuPIC18FK
        '
        Me.menuPIC18FK.BackColor = System.Drawing.Color.PaleTurquoise
        Me.menuPIC18FK.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PIC18FKfamily})
        Me.menuPIC18FK.Name = "menuPIC18FK"
        Me.menuPIC18FK.Size = New System.Drawing.Size(177, 22)
        Me.menuPIC18FK.Text = "PIC18F(K)"
        '
        'PIC18FKfamily
        '
        Me.PIC18FKfamily.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.PIC18FKfamily.Name = "PIC18FKfamily"
        Me.PIC18FKfamily.Size = New System.Drawing.Size(121, 20)
        Me.PIC18FKfamily.Text = "選択してください"
        '
        'menuPIC24FJ
        '
        Me.menuPIC24FJ.BackColor = System.Drawing.Color.LavenderBlush
        Me.menuPIC24FJ.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PIC24FJfamily})
        Me.menuPIC24FJ.Name = "menuPIC24FJ"
        Me.menuPIC24FJ.Size = New System.Drawing.Size(177, 22)
        Me.menuPIC24FJ.Text = "PIC24F(J)"
        Me.menuPIC24FJ.Visible = False
        '
        'PIC24FJfamily
        '
        Me.PIC24FJfamily.DropDownWidth = 150
        Me.PIC24FJfamily.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.PIC24FJfamily.Name = "PIC24FJfamily"
        Me.PIC24FJfamily.Size = New System.Drawing.Size(121, 20)
        Me.PIC24FJfamily.Text = "選択してください"
        '
        'menuPIC24FK
        '
        Me.menuPIC24FK.BackColor = System.Drawing.Color.LavenderBlush
        Me.menuPIC24FK.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PIC24FKfamily})
        Me.menuPIC24FK.Name = "menuPIC24FK"
        Me.menuPIC24FK.Size = New System.Drawing.Size(177, 22)
        Me.menuPIC24FK.Text = "PIC24F(KA)"
        '
        'PIC24FKfamily
        '
        Me.PIC24FKfamily.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.PIC24FKfamily.Name = "PIC24FKfamily"
        Me.PIC24FKfamily.Size = New System.Drawing.Size(121, 20)
        Me.PIC24FKfamily.Text = "選択してください"
        '
        'menuPIC24H
        '
        Me.menuPIC24H.BackColor = System.Drawing.Color.LavenderBlush
        Me.menuPIC24H.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PIC24Hfamily})
        Me.menuPIC24H.Name = "menuPIC24H"
        Me.menuPIC24H.Size = New System.Drawing.Size(177, 22)
        Me.menuPIC24H.Text = "PIC24H"
        '
        'PIC24Hfamily
        '
        Me.PIC24Hfamily.DropDownWidth = 150
        Me.PIC24Hfamily.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.PIC24Hfamily.Name = "PIC24Hfamily"
        Me.PIC24Hfamily.Size = New System.Drawing.Size(121, 20)
        Me.PIC24Hfamily.Text = "選択してください"
        '
        'menudsPIC30F
        '
        Me.menudsPIC30F.BackColor = System.Drawing.Color.LightPink
        Me.menudsPIC30F.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.dsPIC30Ffamily})
        Me.menudsPIC30F.Name = "menudsPIC30F"
        Me.menudsPIC30F.Size = New System.Drawing.Size(177, 22)
        Me.menudsPIC30F.Text = "dsPIC30F"
        Me.menudsPIC30F.Visible = False
        '
        'dsPIC30Ffamily
        '
        Me.dsPIC30Ffamily.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dsPIC30Ffamily.Name = "dsPIC30Ffamily"
        Me.dsPIC30Ffamily.Size = New System.Drawing.Size(150, 20)
        Me.dsPIC30Ffamily.Text = "選択してください"
        '
        'menudsPIC33F
        '
        Me.menudsPIC33F.BackColor = System.Drawing.Color.LightPink
        Me.menudsPIC33F.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.dsPIC33Ffamily})
        Me.menudsPIC33F.Name = "menudsPIC33F"
        Me.menudsPIC33F.Size = New System.Drawing.Size(177, 22)
        Me.menudsPIC33F.Text = "dsPIC33F"
        Me.menudsPIC33F.Visible = False
        '
        'dsPIC33Ffamily
        '
        Me.dsPIC33Ffamily.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dsPIC33Ffamily.Name = "dsPIC33Ffamily"
        Me.dsPIC33Ffamily.Size = New System.Drawing.Size(150, 20)
        Me.dsPIC33Ffamily.Text = "選択してください"
        '
        'menuDeviceMru
        '
        Me.menuDeviceMru.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuDeviceMruList_1, Me.menuDeviceMruList_2, Me.menuDeviceMruList_3, Me.menuDeviceMruList_4, Me.menuDeviceMruList_5, Me.menuDeviceMruListClear})
        Me.menuDeviceMru.Name = "menuDeviceMru"
        Me.menuDeviceMru.Size = New System.Drawing.Size(177, 22)
        Me.menuDeviceMru.Text = "最近使ったデバイス(&D)"
        '
        'menuDeviceMruList_1
        '
        Me.menuDeviceMruList_1.Name = "menuDeviceMruList_1"
        Me.menuDeviceMruList_1.Size = New System.Drawing.Size(200, 22)
        Me.menuDeviceMruList_1.Text = "1 "
        '
        'menuDeviceMruList_2
        '
        Me.menuDeviceMruList_2.Name = "menuDeviceMruList_2"
        Me.menuDeviceMruList_2.Size = New System.Drawing.Size(200, 22)
        Me.menuDeviceMruList_2.Text = "2 "
        '
        'menuDeviceMruList_3
        '
        Me.menuDeviceMruList_3.Name = "menuDeviceMruList_3"
        Me.menuDeviceMruList_3.Size = New System.Drawing.Size(200, 22)
        Me.menuDeviceMruList_3.Text = "3 "
        '
        'menuDeviceMruList_4
        '
        Me.menuDeviceMruList_4.Name = "menuDeviceMruList_4"
        Me.menuDeviceMruList_4.Size = New System.Drawing.Size(200, 22)
        Me.menuDeviceMruList_4.Text = "4 "
        '
        'menuDeviceMruList_5
        '
        Me.menuDeviceMruList_5.Name = "menuDeviceMruList_5"
        Me.menuDeviceMruList_5.Size = New System.Drawing.Size(200, 22)
        Me.menuDeviceMruList_5.Text = "5 "
        '
        'menuDeviceMruListClear
        '
        Me.menuDeviceMruListClear.Name = "menuDeviceMruListClear"
        Me.menuDeviceMruListClear.Size = New System.Drawing.Size(200, 22)
        Me.menuDeviceMruListClear.Text = "デバイス履歴をクリアする(&C)"
        '
        'menuProgram
        '
        Me.menuProgram.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuProgramWriteAll, Me.menuProgramSelectWrite, Me.ToolStripSeparator2, Me.menuProgramRead, Me.menuProgramVerify, Me.menuProgramErase, Me.menuProgramBlancCheck, Me.ToolStripSeparator1, Me.menuProgramOption})
        Me.menuProgram.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.menuProgram.Name = "menuProgram"
        Me.menuProgram.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.menuProgram.Size = New System.Drawing.Size(73, 20)
        Me.menuProgram.Text = "プログラム(&P)"
        Me.menuProgram.ToolTipText = "プログラムの読み書き等を実行します。"
        '
        'menuProgramWriteAll
        '
        Me.menuProgramWriteAll.BackColor = System.Drawing.Color.FloralWhite
        Me.menuProgramWriteAll.Image = Global.My.Resources.Resources.write16
        Me.menuProgramWriteAll.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.menuProgramWriteAll.Name = "menuProgramWriteAll"
        Me.menuProgramWriteAll.Size = New System.Drawing.Size(172, 22)
        Me.menuProgramWriteAll.Text = "すべて書き込む(&A)"
        '
        'menuProgramSelectWrite
        '
        Me.menuProgramSelectWrite.BackColor = System.Drawing.Color.FloralWhite
        Me.menuProgramSelectWrite.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuProgramCode, Me.menuProgramData, Me.menuProgramConfig, Me.menuProgramUserID, Me.menuProgramOsccal, Me.menuProgramExecutive})
        Me.menuProgramSelectWrite.Image = Global.My.Resources.Resources.write16
        Me.menuProgramSelectWrite.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.menuProgramSelectWrite.Name = "menuProgramSelectWrite"
        Me.menuProgramSelectWrite.Size = New System.Drawing.Size(172, 22)
        Me.menuProgramSelectWrite.Text = "選択して書き込む(&W)"
        '
        'menuProgramCode
        '
        Me.menuProgramCode.BackColor = System.Drawing.Color.FloralWhite
        Me.menuProgramCode.Image = Global.My.Resources.Resources.write16
        Me.menuProgramCode.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.menuProgramCode.Name = "menuProgramCode"
        Me.menuProgramCode.Size = New System.Drawing.Size(206, 22)
        Me.menuProgramCode.Text = "プログラムメモリ(&P)"
        '
        'menuProgramData
        '
        Me.menuProgramData.BackColor = System.Drawing.Color.FloralWhite
        Me.menuProgramData.Image = Global.My.Resources.Resources.write16
        Me.menuProgramData.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.menuProgramData.Name = "menuProgramData"
        Me.menuProgramData.Size = New System.Drawing.Size(206, 22)
        Me.menuProgramData.Text = "データメモリ(&D)"
        '
        'menuProgramConfig
        '
        Me.menuProgramConfig.BackColor = System.Drawing.Color.FloralWhite
        Me.menuProgramConfig.Image = Global.My.Resources.Resources.write16
        Me.menuProgramConfig.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.menuProgramConfig.Name = "menuProgramConfig"
        Me.menuProgramConfig.Size = New System.Drawing.Size(206, 22)
        Me.menuProgramConfig.Text = "コンフィグワード(&C)"
        '
        'menuProgramUserID
        '
        Me.menuProgramUserID.BackColor = System.Drawing.Color.FloralWhite
        Me.menuProgramUserID.Image = Global.My.Resources.Resources.write16
        Me.menuProgramUserID.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.menuProgramUserID.Name = "menuProgramUserID"
        Me.menuProgramUserID.Size = New System.Drawing.Size(206, 22)
        Me.menuProgramUserID.Text = "ユーザーＩＤ(&U)"
        '
        'menuProgramOsccal
        '
        Me.menuProgramOsccal.BackColor = System.Drawing.Color.FloralWhite
        Me.menuProgramOsccal.Image = Global.My.Resources.Resources.write16
        Me.menuProgramOsccal.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.menuProgramOsccal.Name = "menuProgramOsccal"
        Me.menuProgramOsccal.Size = New System.Drawing.Size(206, 22)
        Me.menuProgramOsccal.Text = "周波数校正値(&F)"
        '
        'menuProgramExecutive
        '
        Me.menuProgramExecutive.BackColor = System.Drawing.Color.FloralWhite
        Me.menuProgramExecutive.Image = Global.My.Resources.Resources.write16
        Me.menuProgramExecutive.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.menuProgramExecutive.Name = "menuProgramExecutive"
        Me.menuProgramExecutive.Size = New System.Drawing.Size(206, 22)
        Me.menuProgramExecutive.Text = "プログラミングエグゼクティブ(&E)"
        Me.menuProgramExecutive.Visible = False
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(169, 6)
        '
        'menuProgramRead
        '
        Me.menuProgramRead.BackColor = System.Drawing.Color.FloralWhite
        Me.menuProgramRead.Image = Global.My.Resources.Resources.read16
        Me.menuProgramRead.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.menuProgramRead.Name = "menuProgramRead"
        Me.menuProgramRead.Size = New System.Drawing.Size(172, 22)
        Me.menuProgramRead.Text = "読み取る(&R)"
        '
        'menuProgramVerify
        '
        Me.menuProgramVerify.BackColor = System.Drawing.Color.FloralWhite
        Me.menuProgramVerify.Image = Global.My.Resources.Resources.verify16
        Me.menuProgramVerify.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.menuProgramVerify.Name = "menuProgramVerify"
        Me.menuProgramVerify.Size = New System.Drawing.Size(172, 22)
        Me.menuProgramVerify.Text = "照合する(&V)"
        '
        'menuProgramErase
        '
        Me.menuProgramErase.BackColor = System.Drawing.Color.FloralWhite
        Me.menuProgramErase.Image = Global.My.Resources.Resources.erase16
        Me.menuProgramErase.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.menuProgramErase.Name = "menuProgramErase"
        Me.menuProgramErase.Size = New System.Drawing.Size(172, 22)
        Me.menuProgramErase.Text = "消去する(&E)"
        '
        'menuProgramBlancCheck
        '
        Me.menuProgramBlancCheck.BackColor = System.Drawing.Color.FloralWhite
        Me.menuProgramBlancCheck.Image = Global.My.Resources.Resources.blank16
        Me.menuProgramBlancCheck.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.menuProgramBlancCheck.Name = "menuProgramBlancCheck"
        Me.menuProgramBlancCheck.Size = New System.Drawing.Size(172, 22)
        Me.menuProgramBlancCheck.Text = "ブランクチェック(&B)"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(169, 6)
        '
        'menuProgramOption
        '
        Me.menuProgramOption.BackColor = System.Drawing.Color.FloralWhite
        Me.menuProgramOption.Name = "menuProgramOption"
        Me.menuProgramOption.Size = New System.Drawing.Size(172, 22)
        Me.menuProgramOption.Text = "オプション(&O)"
        '
        'menuTool
        '
        Me.menuTool.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuSerialCom, Me.menuLogic, Me.menuCalc, Me.menuCommand})
        Me.menuTool.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.menuTool.Name = "menuTool"
        Me.menuTool.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.menuTool.Size = New System.Drawing.Size(57, 20)
        Me.menuTool.Text = "ツール(&T)"
        '
        'menuSerialCom
        '
        Me.menuSerialCom.BackColor = System.Drawing.Color.OldLace
        Me.menuSerialCom.Image = Global.My.Resources.Resources.ComPort
        Me.menuSerialCom.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.menuSerialCom.Name = "menuSerialCom"
        Me.menuSerialCom.Size = New System.Drawing.Size(180, 22)
        Me.menuSerialCom.Text = "シリアルコミュニケータ(&S)"
        '
        'menuLogic
        '
        Me.menuLogic.BackColor = System.Drawing.Color.OldLace
        Me.menuLogic.Name = "menuLogic"
        Me.menuLogic.Size = New System.Drawing.Size(180, 22)
        Me.menuLogic.Text = "ロジックアナライザ(&L)"
        '
        'menuCalc
        '
        Me.menuCalc.BackColor = System.Drawing.Color.OldLace
        Me.menuCalc.Image = Global.My.Resources.Resources.Calc
        Me.menuCalc.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.menuCalc.Name = "menuCalc"
        Me.menuCalc.Size = New System.Drawing.Size(180, 22)
        Me.menuCalc.Text = "電卓(&C)"
        '
        'menuCommand
        '
        Me.menuCommand.BackColor = System.Drawing.Color.OldLace
        Me.menuCommand.Image = Global.My.Resources.Resources.Command
        Me.menuCommand.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.menuCommand.Name = "menuCommand"
        Me.menuCommand.Size = New System.Drawing.Size(180, 22)
        Me.menuCommand.Text = "コマンドプロンプト(&P)"
        '
        'menuSettings
        '
        Me.menuSettings.BackColor = System.Drawing.SystemColors.Control
        Me.menuSettings.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuProgrammer, Me.menuSettingsLanguage, Me.menuSettingsSave, Me.menuSettingsExtend})
        Me.menuSettings.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.menuSettings.Name = "menuSettings"
        Me.menuSettings.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.menuSettings.Size = New System.Drawing.Size(52, 20)
        Me.menuSettings.Text = "設定(&S)"
        '
        'menuProgrammer
        '
        Me.menuProgrammer.BackColor = System.Drawing.Color.PaleTurquoise
        Me.menuProgrammer.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuSettingsWriter509, Me.menuSettingsAkibased, Me.menuSettingsJDM, Me.menuSettingsRCD, Me.MenuSettingsAutoDetect, Me.MenuSettingsBBProg, Me.menuSettingsHardware})
        Me.menuProgrammer.Name = "menuProgrammer"
        Me.menuProgrammer.Size = New System.Drawing.Size(143, 22)
        Me.menuProgrammer.Text = "プログラマ(&P)"
        Me.menuProgrammer.ToolTipText = "プログラマ(ライター、プログラム書き込み器)を選択します。"
        '
        'menuSettingsWriter509
        '
        Me.menuSettingsWriter509.BackColor = System.Drawing.Color.PaleTurquoise
        Me.menuSettingsWriter509.Name = "menuSettingsWriter509"
        Me.menuSettingsWriter509.Size = New System.Drawing.Size(277, 22)
        Me.menuSettingsWriter509.Text = "Writer509 / ミニPICプログラマ (&W)"
        Me.menuSettingsWriter509.ToolTipText = "オレンジ電子が開発したプログラマ"
        '
        'menuSettingsAkibased
        '
        Me.menuSettingsAkibased.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.menuSettingsAkibased.Name = "menuSettingsAkibased"
        Me.menuSettingsAkibased.Size = New System.Drawing.Size(277, 22)
        Me.menuSettingsAkibased.Text = "Aki-based"
        '
        'menuSettingsJDM
        '
        Me.menuSettingsJDM.BackColor = System.Drawing.Color.LightCyan
        Me.menuSettingsJDM.Name = "menuSettingsJDM"
        Me.menuSettingsJDM.Size = New System.Drawing.Size(277, 22)
        Me.menuSettingsJDM.Text = "JDMプログラマ(&J)"
        '
        'menuSettingsRCD
        '
        Me.menuSettingsRCD.BackColor = System.Drawing.Color.LightCyan
        Me.menuSettingsRCD.Name = "menuSettingsRCD"
        Me.menuSettingsRCD.Size = New System.Drawing.Size(277, 22)
        Me.menuSettingsRCD.Text = "RCDライタ(&R)"
        '
        'MenuSettingsAutoDetect
        '
        Me.MenuSettingsAutoDetect.BackColor = System.Drawing.Color.LightCyan
        Me.MenuSettingsAutoDetect.Name = "MenuSettingsAutoDetect"
        Me.MenuSettingsAutoDetect.Size = New System.Drawing.Size(277, 22)
        Me.MenuSettingsAutoDetect.Text = "JDM/RCDライタを自動検出する(&D)"
        '
        'MenuSettingsBBProg
        '
        Me.MenuSettingsBBProg.BackColor = System.Drawing.Color.PaleTurquoise
        Me.MenuSettingsBBProg.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuSettingsHVP, Me.menuSettingspicburn, Me.menuSettingsHVPuser, Me.menuSettingsLVP, Me.menuSettingsPICPgm, Me.menuSettingsLVPuser})
        Me.MenuSettingsBBProg.Name = "MenuSettingsBBProg"
        Me.MenuSettingsBBProg.Size = New System.Drawing.Size(277, 22)
        Me.MenuSettingsBBProg.Text = "ビットバンモード(FT232/FT245)ライタ (&B)"
        '
        'menuSettingsHVP
        '
        Me.menuSettingsHVP.BackColor = System.Drawing.Color.PaleTurquoise
        Me.menuSettingsHVP.Name = "menuSettingsHVP"
        Me.menuSettingsHVP.Size = New System.Drawing.Size(301, 22)
        Me.menuSettingsHVP.Text = "FTHVP (高電圧・低電圧両用プログラマ)"
        Me.menuSettingsHVP.ToolTipText = """FT232BM/245BM、FT232R/245R のビットバンモードを使用する、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "高電圧と低電圧が必要なプログラマ"
        '
        'menuSettingspicburn
        '
        Me.menuSettingspicburn.BackColor = System.Drawing.Color.PaleTurquoise
        Me.menuSettingspicburn.Name = "menuSettingspicburn"
        Me.menuSettingspicburn.Size = New System.Drawing.Size(301, 22)
        Me.menuSettingspicburn.Text = "picburn (高電圧専用プログラマ)"
        Me.menuSettingspicburn.ToolTipText = "http://blog.example/"
        '
        'menuSettingsHVPuser
        '
        Me.menuSettingsHVPuser.BackColor = System.Drawing.Color.PaleTurquoise
        Me.menuSettingsHVPuser.Name = "menuSettingsHVPuser"
        Me.menuSettingsHVPuser.Size = New System.Drawing.Size(301, 22)
        Me.menuSettingsHVPuser.Text = "ユーザー定義の高電圧専用プログラマ"
        '
        'menuSettingsLVP
        '
        Me.menuSettingsLVP.BackColor = System.Drawing.Color.LightCyan
        Me.menuSettingsLVP.Name = "menuSettingsLVP"
        Me.menuSettingsLVP.Size = New System.Drawing.Size(301, 22)
        Me.menuSettingsLVP.Text = "FTLVP (低電圧専用プログラマ)"
        Me.menuSettingsLVP.ToolTipText = "FT232BM/245BM、FT232R/245R のビットバンモードを使用する、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "低電圧プログラマ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'menuSettingsPICPgm
        '
        Me.menuSettingsPICPgm.BackColor = System.Drawing.Color.LightCyan
        Me.menuSettingsPICPgm.Name = "menuSettingsPICPgm"
        Me.menuSettingsPICPgm.Size = New System.Drawing.Size(301, 22)
        Me.menuSettingsPICPgm.Text = "PICPgm USB プログラマ (低電圧専用プログラマ)"
        Me.menuSettingsPICPgm.ToolTipText = "Hans Beispiel 氏作"
        '
        'menuSettingsLVPuser
        '
        Me.menuSettingsLVPuser.BackColor = System.Drawing.Color.LightCyan
        Me.menuSettingsLVPuser.Name = "menuSettingsLVPuser"
        Me.menuSettingsLVPuser.Size = New System.Drawing.Size(301, 22)
        Me.menuSettingsLVPuser.Text = "ユーザー定義の低電圧専用プログラマ"
        '
        'menuSettingsHardware
        '
        Me.menuSettingsHardware.BackColor = System.Drawing.Color.Khaki
        Me.menuSettingsHardware.Name = "menuSettingsHardware"
        Me.menuSettingsHardware.Size = New System.Drawing.Size(277, 22)
        Me.menuSettingsHardware.Text = "ハードウェアの設定 / ハードウェアチェック (&H)"
        '
        'menuSettingsSave
        '
        Me.menuSettingsSave.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.menuSettingsSave.CheckOnClick = True
        Me.menuSettingsSave.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuSettingsSaveOption, Me.menuSettingsSaveProgrammer, Me.menuSettingsSaveLastDev, Me.menuSettingsSaveLastFile, Me.menuSettingsSaveLanguage})
        Me.menuSettingsSave.Name = "menuSettingsSave"
        Me.menuSettingsSave.Size = New System.Drawing.Size(143, 22)
        Me.menuSettingsSave.Text = "設定の保存(&S)"
        Me.menuSettingsSave.ToolTipText = "PICProg4Uの各種の設定内容を保存します"
        '
        'menuSettingsSaveOption
        '
        Me.menuSettingsSaveOption.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.menuSettingsSaveOption.Checked = True
        Me.menuSettingsSaveOption.CheckState = System.Windows.Forms.CheckState.Checked
        Me.menuSettingsSaveOption.Name = "menuSettingsSaveOption"
        Me.menuSettingsSaveOption.Size = New System.Drawing.Size(204, 22)
        Me.menuSettingsSaveOption.Text = "オプション設定(&O)"
        Me.menuSettingsSaveOption.ToolTipText = "各種のオプション設定の内容を保存します"
        '
        'menuSettingsSaveProgrammer
        '
        Me.menuSettingsSaveProgrammer.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.menuSettingsSaveProgrammer.Checked = True
        Me.menuSettingsSaveProgrammer.CheckState = System.Windows.Forms.CheckState.Checked
        Me.menuSettingsSaveProgrammer.Name = "menuSettingsSaveProgrammer"
        Me.menuSettingsSaveProgrammer.Size = New System.Drawing.Size(204, 22)
        Me.menuSettingsSaveProgrammer.Text = "最後に使用したプログラマ(&P)"
        Me.menuSettingsSaveProgrammer.ToolTipText = "最後に選択したプログラマ(書き込み器)を保存します"
        '
        'menuSettingsSaveLastDev
        '
        Me.menuSettingsSaveLastDev.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.menuSettingsSaveLastDev.Checked = True
        Me.menuSettingsSaveLastDev.CheckState = System.Windows.Forms.CheckState.Checked
        Me.menuSettingsSaveLastDev.Name = "menuSettingsSaveLastDev"
        Me.menuSettingsSaveLastDev.Size = New System.Drawing.Size(204, 22)
        Me.menuSettingsSaveLastDev.Text = "デバイスの履歴(&D)"
        Me.menuSettingsSaveLastDev.ToolTipText = "使用したデバイスの履歴を保存します"
        '
        'menuSettingsSaveLastFile
        '
        Me.menuSettingsSaveLastFile.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.menuSettingsSaveLastFile.Checked = True
        Me.menuSettingsSaveLastFile.CheckState = System.Windows.Forms.CheckState.Checked
        Me.menuSettingsSaveLastFile.Name = "menuSettingsSaveLastFile"
        Me.menuSettingsSaveLastFile.Size = New System.Drawing.Size(204, 22)
        Me.menuSettingsSaveLastFile.Text = "ファイルの履歴(&F)"
        Me.menuSettingsSaveLastFile.ToolTipText = "使用したファイルの履歴を保存します"
        '
        'menuSettingsSaveLanguage
        '
        Me.menuSettingsSaveLanguage.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.menuSettingsSaveLanguage.Name = "menuSettingsSaveLanguage"
        Me.menuSettingsSaveLanguage.Size = New System.Drawing.Size(204, 22)
        Me.menuSettingsSaveLanguage.Text = "選択した言語(&L)"
        '
        'menuSettingsExtend
        '
        Me.menuSettingsExtend.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.menuSettingsExtend.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuSettingsExtendPwd})
        Me.menuSettingsExtend.Name = "menuSettingsExtend"
        Me.menuSettingsExtend.Size = New System.Drawing.Size(143, 22)
        Me.menuSettingsExtend.Text = "拡張(&E)"
        Me.menuSettingsExtend.ToolTipText = "PICProg4Uの開発者が使用します。"
        '
        'menuSettingsExtendPwd
        '
        Me.menuSettingsExtendPwd.BackColor = System.Drawing.SystemColors.Window
        Me.menuSettingsExtendPwd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.menuSettingsExtendPwd.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.menuSettingsExtendPwd.MaxLength = 256
        Me.menuSettingsExtendPwd.Name = "menuSettingsExtendPwd"
        Me.menuSettingsExtendPwd.Size = New System.Drawing.Size(100, 19)
        Me.menuSettingsExtendPwd.ToolTipText = "開発者が使用するパスワードを入力します。"
        '
        'menuHelp
        '
        Me.menuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuHelpHelp, Me.menuDeviceInfo, Me.menuAbout, Me.menuReadme, Me.menuUserGuide, Me.MenuRegistry})
        Me.menuHelp.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.menuHelp.Name = "menuHelp"
        Me.menuHelp.Padding = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.menuHelp.Size = New System.Drawing.Size(58, 20)
        Me.menuHelp.Text = "ヘルプ(&H)"
        '
        'menuHelpHelp
        '
        Me.menuHelpHelp.BackColor = System.Drawing.Color.Pink
        Me.menuHelpHelp.Enabled = False
        Me.menuHelpHelp.Name = "menuHelpHelp"
        Me.menuHelpHelp.Size = New System.Drawing.Size(178, 22)
        Me.menuHelpHelp.Text = "ヘルプ(&H)"
        '
        'menuDeviceInfo
        '
        Me.menuDeviceInfo.BackColor = System.Drawing.Color.Pink
        Me.menuDeviceInfo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuShowDeviceInfo, Me.menuShowDevicePopupInfo})
        Me.menuDeviceInfo.Name = "menuDeviceInfo"
        Me.menuDeviceInfo.Size = New System.Drawing.Size(178, 22)
        Me.menuDeviceInfo.Text = "デバイス情報"
        '
        'menuShowDeviceInfo
        '
        Me.menuShowDeviceInfo.Name = "menuShowDeviceInfo"
        Me.menuShowDeviceInfo.Size = New System.Drawing.Size(268, 22)
        Me.menuShowDeviceInfo.Text = "デバイス情報を表示する"
        '
        'menuShowDevicePopupInfo
        '
        Me.menuShowDevicePopupInfo.Name = "menuShowDevicePopupInfo"
        Me.menuShowDevicePopupInfo.Size = New System.Drawing.Size(268, 22)
        Me.menuShowDevicePopupInfo.Text = "デバイス情報（ポップアップ）を常に表示する"
        '
        'menuAbout
        '
        Me.menuAbout.BackColor = System.Drawing.Color.Pink
        Me.menuAbout.Name = "menuAbout"
        Me.menuAbout.Size = New System.Drawing.Size(178, 22)
        Me.menuAbout.Text = "PICProg4Uについて(&A)"
        '
        'menuReadme
        '
        Me.menuReadme.BackColor = System.Drawing.Color.Pink
        Me.menuReadme.Name = "menuReadme"
        Me.menuReadme.Size = New System.Drawing.Size(178, 22)
        Me.menuReadme.Text = "Readme(R)"
        '
        'menuUserGuide
        '
        Me.menuUserGuide.BackColor = System.Drawing.Color.Pink
        Me.menuUserGuide.Name = "menuUserGuide"
        Me.menuUserGuide.Size = New System.Drawing.Size(178, 22)
        Me.menuUserGuide.Text = "使用方法(&U)"
        '
        'MenuRegistry
        '
        Me.MenuRegistry.BackColor = System.Drawing.Color.Wheat
        Me.MenuRegistry.Name = "MenuRegistry"
        Me.MenuRegistry.Size = New System.Drawing.Size(178, 22)
        Me.MenuRegistry.Text = "登録情報(G)"
        '
        'SerialPort1
        '
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabDeviceInfo)
        Me.TabControl.Controls.Add(Me.TabOption)
        Me.TabControl.Controls.Add(Me.TabOption24)
        Me.TabControl.Controls.Add(Me.TabSettings)
        Me.TabControl.Controls.Add(Me.TabInfo)
        Me.TabControl.Controls.Add(Me.TabSerialCommunicator)
        Me.TabControl.Controls.Add(Me.TabLogic)
        Me.TabControl.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TabControl.HotTrack = True
        Me.TabControl.ItemSize = New System.Drawing.Size(80, 18)
        Me.TabControl.Location = New System.Drawing.Point(4, 25)
        Me.TabControl.Multiline = True
        Me.TabControl.Name = "TabControl"
        Me.TabControl.Padding = New System.Drawing.Point(3, 3)
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.ShowToolTips = True
        Me.TabControl.Size = New System.Drawing.Size(512, 279)
        Me.TabControl.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.TabControl.TabIndex = 2
        '
        'TabDeviceInfo
        '
        Me.TabDeviceInfo.BackColor = System.Drawing.Color.Transparent
        Me.TabDeviceInfo.Controls.Add(Me.TabDevice)
        Me.TabDeviceInfo.Location = New System.Drawing.Point(4, 22)
        Me.TabDeviceInfo.Name = "TabDeviceInfo"
        Me.TabDeviceInfo.Size = New System.Drawing.Size(504, 253)
        Me.TabDeviceInfo.TabIndex = 13
        Me.TabDeviceInfo.Text = "デバイスのメモリ"
        Me.TabDeviceInfo.ToolTipText = "デバイスの各メモリの内容を表示・編集します"
        Me.TabDeviceInfo.UseVisualStyleBackColor = True
        '
        'TabDevice
        '
        Me.TabDevice.Controls.Add(Me.TabAVRLock)
        Me.TabDevice.Controls.Add(Me.TabAVRFuse)
        Me.TabDevice.Controls.Add(Me.TabAVRSign)
        Me.TabDevice.Controls.Add(Me.TabAVRCalib)
        Me.TabDevice.Controls.Add(Me.TabCode)
        Me.TabDevice.Controls.Add(Me.TabData)
        Me.TabDevice.Controls.Add(Me.TabUserID)
        Me.TabDevice.Controls.Add(Me.TabUnitID)
        Me.TabDevice.Controls.Add(Me.TabCal)
        Me.TabDevice.Controls.Add(Me.TabExec)
        Me.TabDevice.Controls.Add(Me.TabConfig)
        Me.TabDevice.Controls.Add(Me.TabProtect)
        Me.TabDevice.Controls.Add(Me.TabTest)
        Me.TabDevice.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabDevice.Location = New System.Drawing.Point(0, 0)
        Me.TabDevice.Name = "TabDevice"
        Me.TabDevice.SelectedIndex = 0
        Me.TabDevice.Size = New System.Drawing.Size(504, 253)
        Me.TabDevice.TabIndex = 0
        '
        'TabAVRLock
        '
        Me.TabAVRLock.Location = New System.Drawing.Point(4, 21)
        Me.TabAVRLock.Name = "TabAVRLock"
        Me.TabAVRLock.Size = New System.Drawing.Size(496, 228)
        Me.TabAVRLock.TabIndex = 9
        Me.TabAVRLock.Text = "ロックビット"
        Me.TabAVRLock.UseVisualStyleBackColor = True
        '
        'TabAVRFuse
        '
        Me.TabAVRFuse.Location = New System.Drawing.Point(4, 21)
        Me.TabAVRFuse.Name = "TabAVRFuse"
        Me.TabAVRFuse.Size = New System.Drawing.Size(496, 228)
        Me.TabAVRFuse.TabIndex = 10
        Me.TabAVRFuse.Text = "ヒューズビット"
        Me.TabAVRFuse.UseVisualStyleBackColor = True
        '
        'TabAVRSign
        '
        Me.TabAVRSign.Location = New System.Drawing.Point(4, 21)
        Me.TabAVRSign.Name = "TabAVRSign"
        Me.TabAVRSign.Size = New System.Drawing.Size(496, 228)
        Me.TabAVRSign.TabIndex = 12
        Me.TabAVRSign.Text = "デバイス識別バイト"
        Me.TabAVRSign.UseVisualStyleBackColor = True
        '
        'TabAVRCalib
        '
        Me.TabAVRCalib.Location = New System.Drawing.Point(4, 21)
        Me.TabAVRCalib.Name = "TabAVRCalib"
        Me.TabAVRCalib.Size = New System.Drawing.Size(496, 228)
        Me.TabAVRCalib.TabIndex = 11
        Me.TabAVRCalib.Text = "校正値バイト"
        Me.TabAVRCalib.UseVisualStyleBackColor = True
        '
        'TabCode
        '
        Me.TabCode.BackColor = System.Drawing.Color.Transparent
        Me.TabCode.Controls.Add(Me.DataGridCode)
        Me.TabCode.Controls.Add(Me.RichTextBoxHexFile)
        Me.TabCode.Location = New System.Drawing.Point(4, 21)
        Me.TabCode.Name = "TabCode"
        Me.TabCode.Padding = New System.Windows.Forms.Padding(3)
        Me.TabCode.Size = New System.Drawing.Size(496, 228)
        Me.TabCode.TabIndex = 0
        Me.TabCode.Text = "プログラム"
        Me.TabCode.ToolTipText = "ユーザープログラムメモリ"
        Me.TabCode.UseVisualStyleBackColor = True
        '
        'DataGridCode
        '
        Me.DataGridCode.AllowUserToAddRows = False
        Me.DataGridCode.AllowUserToDeleteRows = False
        Me.DataGridCode.AllowUserToResizeColumns = False
        Me.DataGridCode.AllowUserToResizeRows = False
        Me.DataGridCode.BackgroundColor = System.Drawing.Color.LightCyan
        Me.DataGridCode.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.DataGridCode.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.DataGridCode.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridCode.ColumnHeadersVisible = False
        Me.DataGridCode.ContextMenuStrip = Me.CMS_Code
        Me.DataGridCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridCode.EnableHeadersVisualStyles = False
        Me.DataGridCode.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DataGridCode.Location = New System.Drawing.Point(3, 3)
        Me.DataGridCode.MultiSelect = False
        Me.DataGridCode.Name = "DataGridCode"
        Me.DataGridCode.RowHeadersVisible = False
        Me.DataGridCode.RowHeadersWidth = 30
        Me.DataGridCode.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridCode.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.Azure
        Me.DataGridCode.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridCode.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.DataGridCode.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.DodgerBlue
        Me.DataGridCode.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.White
        Me.DataGridCode.RowTemplate.Height = 17
        Me.DataGridCode.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridCode.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridCode.Size = New System.Drawing.Size(490, 221)
        Me.DataGridCode.TabIndex = 4
        '
        'CMS_Code
        '
        Me.CMS_Code.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CMS_Code.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuShowAscii, Me.menuShowHexFile, Me.ShowAssemblyCode, Me.ShowHexCode})
        Me.CMS_Code.Name = "ContextMenuStrip2"
        Me.CMS_Code.Size = New System.Drawing.Size(186, 92)
        '
        'menuShowAscii
        '
        Me.menuShowAscii.Checked = True
        Me.menuShowAscii.CheckState = System.Windows.Forms.CheckState.Checked
        Me.menuShowAscii.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuShowDot, Me.MenuShowCtrl, Me.MenuHideAscii})
        Me.menuShowAscii.Name = "menuShowAscii"
        Me.menuShowAscii.Size = New System.Drawing.Size(185, 22)
        Me.menuShowAscii.Text = "アスキー文字の表示"
        '
        'MenuShowDot
        '
        Me.MenuShowDot.Checked = True
        Me.MenuShowDot.CheckOnClick = True
        Me.MenuShowDot.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MenuShowDot.Name = "MenuShowDot"
        Me.MenuShowDot.Size = New System.Drawing.Size(251, 22)
        Me.MenuShowDot.Text = "制御文字を半角の中点(･)で代替する"
        '
        'MenuShowCtrl
        '
        Me.MenuShowCtrl.CheckOnClick = True
        Me.MenuShowCtrl.Name = "MenuShowCtrl"
        Me.MenuShowCtrl.Size = New System.Drawing.Size(251, 22)
        Me.MenuShowCtrl.Text = "制御文字を図示する"
        '
        'MenuHideAscii
        '
        Me.MenuHideAscii.CheckOnClick = True
        Me.MenuHideAscii.Name = "MenuHideAscii"
        Me.MenuHideAscii.Size = New System.Drawing.Size(251, 22)
        Me.MenuHideAscii.Text = "アスキー文字で表示しない"
        '
        'menuShowHexFile
        '
        Me.menuShowHexFile.Name = "menuShowHexFile"
        Me.menuShowHexFile.Size = New System.Drawing.Size(185, 22)
        Me.menuShowHexFile.Text = "インテルHex形式で表示"
        '
        'ShowAssemblyCode
        '
        Me.ShowAssemblyCode.Name = "ShowAssemblyCode"
        Me.ShowAssemblyCode.Size = New System.Drawing.Size(185, 22)
        Me.ShowAssemblyCode.Text = "アセンブリコード表示"
        '
        'ShowHexCode
        '
        Me.ShowHexCode.Name = "ShowHexCode"
        Me.ShowHexCode.Size = New System.Drawing.Size(185, 22)
        Me.ShowHexCode.Text = "Hexコード表示"
        '
        'RichTextBoxHexFile
        '
        Me.RichTextBoxHexFile.BackColor = System.Drawing.Color.FloralWhite
        Me.RichTextBoxHexFile.ContextMenuStrip = Me.CMS_Hex
        Me.RichTextBoxHexFile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RichTextBoxHexFile.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextBoxHexFile.Location = New System.Drawing.Point(3, 3)
        Me.RichTextBoxHexFile.Name = "RichTextBoxHexFile"
        Me.RichTextBoxHexFile.Size = New System.Drawing.Size(490, 221)
        Me.RichTextBoxHexFile.TabIndex = 6
        Me.RichTextBoxHexFile.Text = ""
        '
        'CMS_Hex
        '
        Me.CMS_Hex.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.CMS_Hex.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CMS_Hex.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuHideHexFormat, Me.menuHexFileCopy, Me.menuHexFileSelectAll})
        Me.CMS_Hex.Name = "ContextMenuStrip4"
        Me.CMS_Hex.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.CMS_Hex.ShowItemToolTips = False
        Me.CMS_Hex.Size = New System.Drawing.Size(233, 70)
        '
        'menuHideHexFormat
        '
        Me.menuHideHexFormat.Name = "menuHideHexFormat"
        Me.menuHideHexFormat.Size = New System.Drawing.Size(232, 22)
        Me.menuHideHexFormat.Text = "インテルHex形式の表示を隠す(&H)"
        '
        'menuHexFileCopy
        '
        Me.menuHexFileCopy.Name = "menuHexFileCopy"
        Me.menuHexFileCopy.Size = New System.Drawing.Size(232, 22)
        Me.menuHexFileCopy.Text = "コピー(&C)"
        '
        'menuHexFileSelectAll
        '
        Me.menuHexFileSelectAll.Name = "menuHexFileSelectAll"
        Me.menuHexFileSelectAll.Size = New System.Drawing.Size(232, 22)
        Me.menuHexFileSelectAll.Text = "すべてを選択(&A)"
        '
        'TabData
        '
        Me.TabData.Controls.Add(Me.DataGridEEPROM)
        Me.TabData.Location = New System.Drawing.Point(4, 21)
        Me.TabData.Name = "TabData"
        Me.TabData.Padding = New System.Windows.Forms.Padding(3)
        Me.TabData.Size = New System.Drawing.Size(496, 228)
        Me.TabData.TabIndex = 1
        Me.TabData.Text = "EEPROM"
        Me.TabData.ToolTipText = "データEEPROM"
        Me.TabData.UseVisualStyleBackColor = True
        '
        'DataGridEEPROM
        '
        Me.DataGridEEPROM.AllowUserToAddRows = False
        Me.DataGridEEPROM.AllowUserToDeleteRows = False
        Me.DataGridEEPROM.AllowUserToResizeColumns = False
        Me.DataGridEEPROM.AllowUserToResizeRows = False
        Me.DataGridEEPROM.BackgroundColor = System.Drawing.Color.Honeydew
        Me.DataGridEEPROM.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.DataGridEEPROM.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.DataGridEEPROM.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridEEPROM.ColumnHeadersVisible = False
        Me.DataGridEEPROM.ContextMenuStrip = Me.CMS_EE
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Honeydew
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.ForestGreen
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridEEPROM.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridEEPROM.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridEEPROM.EnableHeadersVisualStyles = False
        Me.DataGridEEPROM.Location = New System.Drawing.Point(3, 3)
        Me.DataGridEEPROM.MultiSelect = False
        Me.DataGridEEPROM.Name = "DataGridEEPROM"
        Me.DataGridEEPROM.RowHeadersVisible = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Honeydew
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.ForestGreen
        Me.DataGridEEPROM.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridEEPROM.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.Honeydew
        Me.DataGridEEPROM.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    End Sub

End Class
End Namespace
