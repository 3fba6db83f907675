Option Explicit On 'Turns on the explicit declaration option
Option Strict On 'Turns on the strict data typing

Imports System.Runtime.InteropServices
Imports System.IO.Ports

Namespace PICProg4U
Partial Public Class Main
	Inherits System.Windows.Forms.Form


#Region "メインフォームの処理"

	''' <summary>メインフォームのコンポーネント設定</summary>
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponentPart8()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
		Me.StatusDCD.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.StatusDCD.ImageIndex = 0
		Me.StatusDCD.ImageList = Me.ImageList2
		Me.StatusDCD.Location = New System.Drawing.Point(4, 1)
		Me.StatusDCD.Name = "StatusDCD"
		Me.StatusDCD.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
		Me.StatusDCD.Size = New System.Drawing.Size(43, 17)
		Me.StatusDCD.TabIndex = 21
		Me.StatusDCD.Text = "     DCD"
		Me.StatusDCD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'StatusRxD
		'
		Me.StatusRxD.BackColor = System.Drawing.Color.Lavender
		Me.StatusRxD.Dock = System.Windows.Forms.DockStyle.Fill
		Me.StatusRxD.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.StatusRxD.ImageIndex = 0
		Me.StatusRxD.ImageList = Me.ImageList2
		Me.StatusRxD.Location = New System.Drawing.Point(54, 1)
		Me.StatusRxD.Name = "StatusRxD"
		Me.StatusRxD.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
		Me.StatusRxD.Size = New System.Drawing.Size(43, 17)
		Me.StatusRxD.TabIndex = 22
		Me.StatusRxD.Text = "     RxD"
		Me.StatusRxD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'StatusTxD
		'
		Me.StatusTxD.BackColor = System.Drawing.Color.Lavender
		Me.StatusTxD.Dock = System.Windows.Forms.DockStyle.Fill
		Me.StatusTxD.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.StatusTxD.ImageIndex = 0
		Me.StatusTxD.ImageList = Me.ImageList2
		Me.StatusTxD.Location = New System.Drawing.Point(104, 1)
		Me.StatusTxD.Name = "StatusTxD"
		Me.StatusTxD.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
		Me.StatusTxD.Size = New System.Drawing.Size(43, 17)
		Me.StatusTxD.TabIndex = 23
		Me.StatusTxD.Text = "     TxD"
		Me.StatusTxD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'StatusDTR
		'
		Me.StatusDTR.BackColor = System.Drawing.Color.Lavender
		Me.StatusDTR.Dock = System.Windows.Forms.DockStyle.Fill
		Me.StatusDTR.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.StatusDTR.ImageIndex = 0
		Me.StatusDTR.ImageList = Me.ImageList2
		Me.StatusDTR.Location = New System.Drawing.Point(154, 1)
		Me.StatusDTR.Name = "StatusDTR"
		Me.StatusDTR.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
		Me.StatusDTR.Size = New System.Drawing.Size(43, 17)
		Me.StatusDTR.TabIndex = 15
		Me.StatusDTR.Text = "     DTR"
		Me.StatusDTR.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'StatusDSR
		'
		Me.StatusDSR.BackColor = System.Drawing.Color.Lavender
		Me.StatusDSR.Dock = System.Windows.Forms.DockStyle.Fill
		Me.StatusDSR.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.StatusDSR.ImageIndex = 0
		Me.StatusDSR.ImageList = Me.ImageList2
		Me.StatusDSR.Location = New System.Drawing.Point(204, 1)
		Me.StatusDSR.Name = "StatusDSR"
		Me.StatusDSR.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
		Me.StatusDSR.Size = New System.Drawing.Size(43, 17)
		Me.StatusDSR.TabIndex = 16
		Me.StatusDSR.Text = "     DSR"
		Me.StatusDSR.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'StatusBreak
		'
		Me.StatusBreak.BackColor = System.Drawing.Color.Lavender
		Me.StatusBreak.Dock = System.Windows.Forms.DockStyle.Fill
		Me.StatusBreak.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.StatusBreak.ImageIndex = 0
		Me.StatusBreak.ImageList = Me.ImageList2
		Me.StatusBreak.Location = New System.Drawing.Point(404, 1)
		Me.StatusBreak.Name = "StatusBreak"
		Me.StatusBreak.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
		Me.StatusBreak.Size = New System.Drawing.Size(96, 17)
		Me.StatusBreak.TabIndex = 19
		Me.StatusBreak.Text = "     BREAK"
		Me.StatusBreak.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'StatusCTS
		'
		Me.StatusCTS.BackColor = System.Drawing.Color.Lavender
		Me.StatusCTS.Dock = System.Windows.Forms.DockStyle.Fill
		Me.StatusCTS.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.StatusCTS.ImageIndex = 0
		Me.StatusCTS.ImageList = Me.ImageList2
		Me.StatusCTS.Location = New System.Drawing.Point(304, 1)
		Me.StatusCTS.Name = "StatusCTS"
		Me.StatusCTS.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
		Me.StatusCTS.Size = New System.Drawing.Size(43, 17)
		Me.StatusCTS.TabIndex = 18
		Me.StatusCTS.Text = "     CTS"
		Me.StatusCTS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'StatusRTS
		'
		Me.StatusRTS.BackColor = System.Drawing.Color.Lavender
		Me.StatusRTS.Dock = System.Windows.Forms.DockStyle.Fill
		Me.StatusRTS.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.StatusRTS.ImageIndex = 0
		Me.StatusRTS.ImageList = Me.ImageList2
		Me.StatusRTS.Location = New System.Drawing.Point(254, 1)
		Me.StatusRTS.Name = "StatusRTS"
		Me.StatusRTS.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
		Me.StatusRTS.Size = New System.Drawing.Size(43, 17)
		Me.StatusRTS.TabIndex = 17
		Me.StatusRTS.Text = "     RTS"
		Me.StatusRTS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'TabLogic
		'
		Me.TabLogic.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.TabLogic.Location = New System.Drawing.Point(4, 22)
		Me.TabLogic.Name = "TabLogic"
		Me.TabLogic.Size = New System.Drawing.Size(504, 253)
		Me.TabLogic.TabIndex = 9
		Me.TabLogic.Text = "ロジックアナライザ"
		Me.TabLogic.UseVisualStyleBackColor = True
		'
		'OpenFileDialog
		'
		Me.OpenFileDialog.DefaultExt = "hex"
		Me.OpenFileDialog.Filter = "hexファイル(*.hex)|*.hex"
		'
		'StatusStrip
		'
		Me.StatusStrip.BackColor = System.Drawing.Color.WhiteSmoke
		Me.StatusStrip.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusProgrammer, Me.StatusDevName, Me.StatusProgSize, Me.StatusEEData, Me.StatusDevID, Me.StatusDevIDrev, Me.StatusCheckSum})
		Me.StatusStrip.Location = New System.Drawing.Point(0, 394)
		Me.StatusStrip.Name = "StatusStrip"
		Me.StatusStrip.ShowItemToolTips = True
		Me.StatusStrip.Size = New System.Drawing.Size(524, 22)
		Me.StatusStrip.TabIndex = 11
		'
		'StatusProgrammer
		'
		Me.StatusProgrammer.BackColor = System.Drawing.Color.WhiteSmoke
		Me.StatusProgrammer.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
							Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
							Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
		Me.StatusProgrammer.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
		Me.StatusProgrammer.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.StatusProgrammer.Name = "StatusProgrammer"
		Me.StatusProgrammer.Size = New System.Drawing.Size(70, 17)
		Me.StatusProgrammer.Text = "Programmer"
		Me.StatusProgrammer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.StatusProgrammer.ToolTipText = "Programmer"
		'
		'StatusDevName
		'
		Me.StatusDevName.BackColor = System.Drawing.Color.WhiteSmoke
		Me.StatusDevName.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
							Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
							Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
		Me.StatusDevName.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
		Me.StatusDevName.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.StatusDevName.ForeColor = System.Drawing.SystemColors.ControlText
		Me.StatusDevName.Name = "StatusDevName"
		Me.StatusDevName.Size = New System.Drawing.Size(44, 17)
		Me.StatusDevName.Text = "Device"
		Me.StatusDevName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'StatusProgSize
		'
		Me.StatusProgSize.BackColor = System.Drawing.Color.WhiteSmoke
		Me.StatusProgSize.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
							Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
							Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
		Me.StatusProgSize.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
		Me.StatusProgSize.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.StatusProgSize.Name = "StatusProgSize"
		Me.StatusProgSize.Size = New System.Drawing.Size(51, 17)
		Me.StatusProgSize.Text = "Program"
		'
		'StatusEEData
		'
		Me.StatusEEData.BackColor = System.Drawing.Color.WhiteSmoke
		Me.StatusEEData.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
							Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
							Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
		Me.StatusEEData.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
		Me.StatusEEData.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.StatusEEData.Name = "StatusEEData"
		Me.StatusEEData.Size = New System.Drawing.Size(55, 17)
		Me.StatusEEData.Text = "EEPROM"
		'
		'StatusDevID
		'
		Me.StatusDevID.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
							Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
							Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
		Me.StatusDevID.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
		Me.StatusDevID.Name = "StatusDevID"
		Me.StatusDevID.Size = New System.Drawing.Size(55, 17)
		Me.StatusDevID.Text = "DeviceID"
		Me.StatusDevID.ToolTipText = "デバイスＩＤ"
		'
		'StatusDevIDrev
		'
		Me.StatusDevIDrev.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
							Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
							Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
		Me.StatusDevIDrev.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
		Me.StatusDevIDrev.Name = "StatusDevIDrev"
		Me.StatusDevIDrev.Size = New System.Drawing.Size(29, 17)
		Me.StatusDevIDrev.Text = "Rev"
		Me.StatusDevIDrev.ToolTipText = "Revision"
		'
		'StatusCheckSum
		'
		Me.StatusCheckSum.BackColor = System.Drawing.Color.WhiteSmoke
		Me.StatusCheckSum.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
							Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
							Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
		Me.StatusCheckSum.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
		Me.StatusCheckSum.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.StatusCheckSum.Name = "StatusCheckSum"
		Me.StatusCheckSum.Size = New System.Drawing.Size(66, 17)
		Me.StatusCheckSum.Text = "Checksum "
		Me.StatusCheckSum.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.StatusCheckSum.ToolTipText = "チェックサム"
		'
		'CMS_Write
		'
		Me.CMS_Write.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.CMS_Write.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmenuWriteReload, Me.cmenuWriteCurrentBuffer, Me.cmenuWriteNewHex})
		Me.CMS_Write.Name = "ContextMenuStrip3"
		Me.CMS_Write.Size = New System.Drawing.Size(303, 70)
		'
		'cmenuWriteReload
		'
		Me.cmenuWriteReload.Name = "cmenuWriteReload"
		Me.cmenuWriteReload.Size = New System.Drawing.Size(302, 22)
		Me.cmenuWriteReload.Text = "同じHexファイルを再度読み込んで書き込む(&R)"
		'
		'cmenuWriteCurrentBuffer
		'
		Me.cmenuWriteCurrentBuffer.Name = "cmenuWriteCurrentBuffer"
		Me.cmenuWriteCurrentBuffer.Size = New System.Drawing.Size(302, 22)
		Me.cmenuWriteCurrentBuffer.Text = "現在のバッファの内容を書き込む(&W)"
		'
		'cmenuWriteNewHex
		'
		Me.cmenuWriteNewHex.Name = "cmenuWriteNewHex"
		Me.cmenuWriteNewHex.Size = New System.Drawing.Size(302, 22)
		Me.cmenuWriteNewHex.Text = "別のHexファイルを新規に読み込んで書き込む(&N)"
		'
		'PanelProgBar
		'
		Me.PanelProgBar.Controls.Add(Me.SmoothProgressBar)
		Me.PanelProgBar.Location = New System.Drawing.Point(4, 310)
		Me.PanelProgBar.Name = "PanelProgBar"
		Me.PanelProgBar.Size = New System.Drawing.Size(508, 20)
		Me.PanelProgBar.TabIndex = 19
		'
		'menuCOMExit
		'
		Me.menuCOMExit.Name = "menuCOMExit"
		Me.menuCOMExit.Size = New System.Drawing.Size(232, 22)
		Me.menuCOMExit.Text = "シリアルコミュニケータを終了する(X)"
		'
		'menuCOMQuit
		'
		Me.menuCOMQuit.Name = "menuCOMQuit"
		Me.menuCOMQuit.Size = New System.Drawing.Size(232, 22)
		Me.menuCOMQuit.Text = "PICProg4Uを終了する(Q)"
		'
		'ButtonLayout
		'
		Me.ButtonLayout.ColumnCount = 6
		Me.ButtonLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
		Me.ButtonLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
		Me.ButtonLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
		Me.ButtonLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
		Me.ButtonLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
		Me.ButtonLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
		Me.ButtonLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
		Me.ButtonLayout.Controls.Add(Me.btnOpenFile, 0, 0)
		Me.ButtonLayout.Controls.Add(Me.btnRead, 1, 0)
		Me.ButtonLayout.Controls.Add(Me.btnWrite, 2, 0)
		Me.ButtonLayout.Controls.Add(Me.btnVerify, 3, 0)
		Me.ButtonLayout.Controls.Add(Me.btnErase, 4, 0)
		Me.ButtonLayout.Controls.Add(Me.btnBlankCheck, 5, 0)
		Me.ButtonLayout.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.ButtonLayout.Location = New System.Drawing.Point(4, 336)
		Me.ButtonLayout.Name = "ButtonLayout"
		Me.ButtonLayout.RowCount = 1
		Me.ButtonLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
		Me.ButtonLayout.Size = New System.Drawing.Size(508, 30)
		Me.ButtonLayout.TabIndex = 28
		'
		'btnOpenFile
		'
		Me.btnOpenFile.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
		Me.btnOpenFile.Dock = System.Windows.Forms.DockStyle.Fill
		Me.btnOpenFile.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.btnOpenFile.ImageIndex = 5
		Me.btnOpenFile.ImageList = Me.ImageList1
		Me.btnOpenFile.Location = New System.Drawing.Point(3, 3)
		Me.btnOpenFile.Name = "btnOpenFile"
		Me.btnOpenFile.Size = New System.Drawing.Size(78, 24)
		Me.btnOpenFile.TabIndex = 4
		Me.btnOpenFile.Text = "開く"
		Me.btnOpenFile.UseVisualStyleBackColor = True
		'
		'btnRead
		'
		Me.btnRead.Dock = System.Windows.Forms.DockStyle.Fill
		Me.btnRead.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.btnRead.ImageIndex = 6
		Me.btnRead.ImageList = Me.ImageList1
		Me.btnRead.Location = New System.Drawing.Point(87, 3)
		Me.btnRead.Name = "btnRead"
		Me.btnRead.Size = New System.Drawing.Size(78, 24)
		Me.btnRead.TabIndex = 5
		Me.btnRead.Text = "読み取る"
		Me.btnRead.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.btnRead.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
		Me.btnRead.UseVisualStyleBackColor = True
		'
		'btnWrite
		'
		Me.btnWrite.ContextMenuStrip = Me.CMS_Write
		Me.btnWrite.Dock = System.Windows.Forms.DockStyle.Fill
		Me.btnWrite.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.btnWrite.ImageIndex = 9
		Me.btnWrite.ImageList = Me.ImageList1
		Me.btnWrite.Location = New System.Drawing.Point(171, 3)
		Me.btnWrite.Name = "btnWrite"
		Me.btnWrite.Size = New System.Drawing.Size(78, 24)
		Me.btnWrite.TabIndex = 7
		Me.btnWrite.Text = "書き込む"
		Me.btnWrite.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.btnWrite.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
		Me.btnWrite.UseVisualStyleBackColor = True
		'
		'btnVerify
		'
		Me.btnVerify.Dock = System.Windows.Forms.DockStyle.Fill
		Me.btnVerify.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.btnVerify.ImageIndex = 8
		Me.btnVerify.ImageList = Me.ImageList1
		Me.btnVerify.Location = New System.Drawing.Point(255, 3)
		Me.btnVerify.Name = "btnVerify"
		Me.btnVerify.Size = New System.Drawing.Size(78, 24)
		Me.btnVerify.TabIndex = 8
		Me.btnVerify.Text = "照合する"
		Me.btnVerify.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.btnVerify.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
		Me.btnVerify.UseVisualStyleBackColor = True
		'
		'btnErase
		'
		Me.btnErase.ContextMenuStrip = Me.CMS_Erase
		Me.btnErase.Dock = System.Windows.Forms.DockStyle.Fill
		Me.btnErase.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.btnErase.ImageIndex = 2
		Me.btnErase.ImageList = Me.ImageList1
		Me.btnErase.Location = New System.Drawing.Point(339, 3)
		Me.btnErase.Name = "btnErase"
		Me.btnErase.Size = New System.Drawing.Size(78, 24)
		Me.btnErase.TabIndex = 9
		Me.btnErase.Text = "消去する"
		Me.btnErase.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.btnErase.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
		Me.btnErase.UseVisualStyleBackColor = True
		'
		'CMS_Erase
		'
		Me.CMS_Erase.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.CMS_Erase.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmenuEraseOption, Me.cmenuEraseChip})
		Me.CMS_Erase.Name = "CMS_Erase"
		Me.CMS_Erase.Size = New System.Drawing.Size(266, 48)
		'
		'cmenuEraseOption
		'
		Me.cmenuEraseOption.Name = "cmenuEraseOption"
		Me.cmenuEraseOption.Size = New System.Drawing.Size(265, 22)
		Me.cmenuEraseOption.Text = "オプションの設定で消去する(&O)"
		'
		'cmenuEraseChip
		'
		Me.cmenuEraseChip.Name = "cmenuEraseChip"
		Me.cmenuEraseChip.Size = New System.Drawing.Size(265, 22)
		Me.cmenuEraseChip.Text = "チップ消去する(コードプロテクトも解除)(&C)"
		'
		'btnBlankCheck
		'
		Me.btnBlankCheck.Dock = System.Windows.Forms.DockStyle.Fill
		Me.btnBlankCheck.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnBlankCheck.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.btnBlankCheck.ImageIndex = 0
		Me.btnBlankCheck.ImageList = Me.ImageList1
		Me.btnBlankCheck.Location = New System.Drawing.Point(423, 3)
		Me.btnBlankCheck.Name = "btnBlankCheck"
		Me.btnBlankCheck.Size = New System.Drawing.Size(82, 24)
		Me.btnBlankCheck.TabIndex = 18
		Me.btnBlankCheck.Text = "空白検査"
		Me.btnBlankCheck.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.btnBlankCheck.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
		Me.btnBlankCheck.UseVisualStyleBackColor = True
		'
		'LabelTest
		'
		Me.LabelTest.AutoSize = True
		Me.LabelTest.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.LabelTest.ForeColor = System.Drawing.Color.Red
		Me.LabelTest.Location = New System.Drawing.Point(12, 375)
		Me.LabelTest.Name = "LabelTest"
		Me.LabelTest.Size = New System.Drawing.Size(63, 13)
		Me.LabelTest.TabIndex = 68
		Me.LabelTest.Text = "試験用→"
		Me.ToolTipTest.SetToolTip(Me.LabelTest, "試験用です。不用意に入力したりボタンを押すと危険です。")
		Me.LabelTest.Visible = False
		'
		'CheckBoxMCLR
		'
		Me.CheckBoxMCLR.AutoSize = True
		Me.CheckBoxMCLR.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CheckBoxMCLR.Location = New System.Drawing.Point(175, 370)
		Me.CheckBoxMCLR.Name = "CheckBoxMCLR"
		Me.CheckBoxMCLR.Size = New System.Drawing.Size(80, 20)
		Me.CheckBoxMCLR.TabIndex = 69
		Me.CheckBoxMCLR.Text = "M̅C̅L̅R̅ ↑↓"
		Me.ToolTipTest.SetToolTip(Me.CheckBoxMCLR, "マスタークリア")
		Me.CheckBoxMCLR.UseVisualStyleBackColor = True
		'
		'CheckBoxVDD
		'
		Me.CheckBoxVDD.AutoSize = True
		Me.CheckBoxVDD.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CheckBoxVDD.Location = New System.Drawing.Point(91, 370)
		Me.CheckBoxVDD.Name = "CheckBoxVDD"
		Me.CheckBoxVDD.Size = New System.Drawing.Size(68, 20)
		Me.CheckBoxVDD.TabIndex = 70
		Me.CheckBoxVDD.Text = "Vᴅᴅ ↑↓"
		Me.ToolTipTest.SetToolTip(Me.CheckBoxVDD, "Vᴅᴅ のオンオフ")
		Me.CheckBoxVDD.UseVisualStyleBackColor = True
		'
		'Button1
		'
		Me.Button1.Location = New System.Drawing.Point(417, 369)
		Me.Button1.Name = "Button1"
		Me.Button1.Size = New System.Drawing.Size(74, 23)
		Me.Button1.TabIndex = 71
		Me.Button1.Text = "テスト"
		Me.Button1.UseVisualStyleBackColor = True
		Me.Button1.Visible = False
		'
		'SmoothProgressBar
		'
		Me.SmoothProgressBar.Dock = System.Windows.Forms.DockStyle.Fill
		Me.SmoothProgressBar.Location = New System.Drawing.Point(0, 0)
		Me.SmoothProgressBar.Maximum = 100
		Me.SmoothProgressBar.Minimum = 0
		Me.SmoothProgressBar.Name = "SmoothProgressBar"
		Me.SmoothProgressBar.ProgressBarColor = System.Drawing.Color.Empty
		Me.SmoothProgressBar.Size = New System.Drawing.Size(508, 20)
		Me.SmoothProgressBar.TabIndex = 0
		Me.SmoothProgressBar.Value = 0
		'
		'Main
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
		Me.AutoSize = True
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(524, 416)
		Me.Controls.Add(Me.CheckBoxVDD)
		Me.Controls.Add(Me.LabelTest)
		Me.Controls.Add(Me.ButtonLayout)
		Me.Controls.Add(Me.MenuStrip)
		Me.Controls.Add(Me.TabControl)
		Me.Controls.Add(Me.PanelProgBar)
		Me.Controls.Add(Me.StatusStrip)
		Me.Controls.Add(Me.Button1)
		Me.Controls.Add(Me.CheckBoxMCLR)
		Me.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.HelpButton = True
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MainMenuStrip = Me.MenuStrip
		Me.MaximizeBox = False
		Me.MaximumSize = New System.Drawing.Size(540, 454)
		Me.MinimumSize = New System.Drawing.Size(540, 432)
		Me.Name = "Main"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "PICProg4U"
		Me.CMS_Info.ResumeLayout(False)
		Me.MenuStrip.ResumeLayout(False)
		Me.MenuStrip.PerformLayout()
		Me.TabControl.ResumeLayout(False)
		Me.TabDeviceInfo.ResumeLayout(False)
		Me.TabDevice.ResumeLayout(False)
		Me.TabCode.ResumeLayout(False)
		CType(Me.DataGridCode, System.ComponentModel.ISupportInitialize).EndInit()
		Me.CMS_Code.ResumeLayout(False)
		Me.CMS_Hex.ResumeLayout(False)
		Me.TabData.ResumeLayout(False)
		CType(Me.DataGridEEPROM, System.ComponentModel.ISupportInitialize).EndInit()
		Me.CMS_EE.ResumeLayout(False)
		Me.TabUserID.ResumeLayout(False)
		Me.UserIDBox.ResumeLayout(False)
		Me.UserIDBox.PerformLayout()
		Me.TabUnitID.ResumeLayout(False)
		Me.TabUnitID.PerformLayout()
		CType(Me.DataGridUnitID, System.ComponentModel.ISupportInitialize).EndInit()
		Me.CMS_UnitID.ResumeLayout(False)
		Me.TabCal.ResumeLayout(False)
		Me.BGBox.ResumeLayout(False)
		Me.BGBox.PerformLayout()
		Me.CalibBox.ResumeLayout(False)
		Me.CalibBox.PerformLayout()
		Me.TabExec.ResumeLayout(False)
		Me.TabExec.PerformLayout()
		CType(Me.DataGridExec, System.ComponentModel.ISupportInitialize).EndInit()
		Me.TableLayoutPanel2.ResumeLayout(False)
		Me.TabConfig.ResumeLayout(False)
		Me.SplitContainerCFG.Panel1.ResumeLayout(False)
		Me.SplitContainerCFG.Panel2.ResumeLayout(False)
		Me.SplitContainerCFG.ResumeLayout(False)
		Me.ConfigBox.ResumeLayout(False)
		Me.TableLayoutPanelConfig.ResumeLayout(False)
		Me.TableLayoutPanelCfgValue.ResumeLayout(False)
		Me.TableLayoutPanelCfgValue.PerformLayout()
		Me.TableLayoutPanelCfgName.ResumeLayout(False)
		Me.ConfigBox24F.ResumeLayout(False)
		Me.TableLayoutPanel3.ResumeLayout(False)
		Me.TableLayoutPanel4.ResumeLayout(False)
		Me.TableLayoutPanel4.PerformLayout()
		Me.TableLayoutPanel7.ResumeLayout(False)
		Me.TabProtect.ResumeLayout(False)
		Me.TabProtect.PerformLayout()
		Me.TableLayoutPanel6.ResumeLayout(False)
		Me.TableMemoryMap.ResumeLayout(False)
		Me.TableMemoryMap.PerformLayout()
		Me.PanelGS.ResumeLayout(False)
		Me.PanelGS.PerformLayout()
		Me.PanelGSLayout.ResumeLayout(False)
		Me.TabTest.ResumeLayout(False)
		CType(Me.DataGridTestMem, System.ComponentModel.ISupportInitialize).EndInit()
		Me.TabOption.ResumeLayout(False)
		Me.TabOption.PerformLayout()
		Me.TableLayoutPanelOption.ResumeLayout(False)
		Me.OptionVerifyBox.ResumeLayout(False)
		Me.OptionVerifyBox.PerformLayout()
		Me.OptionEraseBox.ResumeLayout(False)
		Me.OptionEraseBox.PerformLayout()
		Me.OptionWriteBox.ResumeLayout(False)
		Me.OptionWriteBox.PerformLayout()
		Me.TabOption24.ResumeLayout(False)
		Me.TabControlOption.ResumeLayout(False)
		Me.Tab24Other.ResumeLayout(False)
		Me.Tab24Other.PerformLayout()
		Me.Option24ConfirmCP.ResumeLayout(False)
		Me.Option24ConfirmCP.PerformLayout()
		Me.Option24PEBOX.ResumeLayout(False)
		Me.Option24PEBOX.PerformLayout()
		Me.Option24DevIDBOX.ResumeLayout(False)
		Me.Option24DevIDBOX.PerformLayout()
		Me.Tab24Prog.ResumeLayout(False)
		Me.Tab24Prog.PerformLayout()
		Me.Option24WriteBoxUnitID.ResumeLayout(False)
		Me.Option24WriteBoxUnitID.PerformLayout()
		Me.Option24WriteBoxEx.ResumeLayout(False)
		Me.Option24WriteBoxEx.PerformLayout()
		Me.Option24WriteBoxCFG.ResumeLayout(False)
		Me.Option24WriteBoxCFG.PerformLayout()
		Me.Option24WriteBoxCode.ResumeLayout(False)
		Me.Option24WriteBoxCode.PerformLayout()
		Me.Option24WriteBoxEE.ResumeLayout(False)
		Me.Option24WriteBoxEE.PerformLayout()
		Me.Tab24Erase.ResumeLayout(False)
		Me.Tab24Erase.PerformLayout()
		Me.Option24EraseBoxUnitID.ResumeLayout(False)
		Me.Option24EraseBoxUnitID.PerformLayout()
		Me.Option24EraseBoxPE.ResumeLayout(False)
		Me.Option24EraseBoxPE.PerformLayout()
		Me.Option24EraseBoxEE.ResumeLayout(False)
		Me.Option24EraseBoxEE.PerformLayout()
		Me.Option24EraseBoxCFG.ResumeLayout(False)
		Me.Option24EraseBoxCFG.PerformLayout()
		Me.Option24EraseBoxCode.ResumeLayout(False)
		Me.Option24EraseBoxCode.PerformLayout()
		Me.Tab24Verify.ResumeLayout(False)
		Me.Tab24Verify.PerformLayout()
		Me.Option24VerifyBoxUnitID.ResumeLayout(False)
		Me.Option24VerifyBoxUnitID.PerformLayout()
		Me.Option24VerifyBoxEx.ResumeLayout(False)
		Me.Option24VerifyBoxEx.PerformLayout()
		Me.Option24VerifyBoxCFG.ResumeLayout(False)
		Me.Option24VerifyBoxCFG.PerformLayout()
		Me.Option24VerifyBoxCode.ResumeLayout(False)
		Me.Option24VerifyBoxCode.PerformLayout()
		Me.Option24VerifyBoxEE.ResumeLayout(False)
		Me.Option24VerifyBoxEE.PerformLayout()
		Me.TabSettings.ResumeLayout(False)
		Me.TabHardWare.ResumeLayout(False)
		Me.TabSerialPort.ResumeLayout(False)
		Me.GroupBoxRCD.ResumeLayout(False)
		Me.GroupBoxRCD.PerformLayout()
		CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.GroupBoxRCDTest.ResumeLayout(False)
		Me.GroupBoxRCDTest.PerformLayout()
		Me.GroupBoxComPort.ResumeLayout(False)
		Me.GroupBoxComPort.PerformLayout()
		Me.TabWriter509.ResumeLayout(False)
		Me.GroupBoxFirmWare.ResumeLayout(False)
		Me.GroupBoxFirmWare.PerformLayout()
		Me.TabHVP.ResumeLayout(False)
		Me.GroupBoxTargetVdd.ResumeLayout(False)
		Me.GroupBoxTargetVdd.PerformLayout()
		CType(Me.NumUDVdd, System.ComponentModel.ISupportInitialize).EndInit()
		Me.TabFTDI.ResumeLayout(False)
		Me.TabFTDI.PerformLayout()
		Me.TabBitBang.ResumeLayout(False)
		Me.TabBitBang.PerformLayout()
		Me.BitBangGroupBox.ResumeLayout(False)
		Me.BitBangGroupBox.PerformLayout()
		Me.TableLayoutPanel5.ResumeLayout(False)
		Me.TabInfo.ResumeLayout(False)
		Me.TabSerialCommunicator.ResumeLayout(False)
		Me.ButtonLayoutSerCom.ResumeLayout(False)
		Me.TabControlSerial.ResumeLayout(False)
		Me.TabComOption.ResumeLayout(False)
		Me.GroupBoxCOMPortSetting.ResumeLayout(False)
		Me.GroupBoxCOMPortSetting.PerformLayout()
		CType(Me.NumUDTxBuffer, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.NumUDRxBuffer, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.NumUDWriteTimeOut, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.NumUDBreak, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.NumUDReadTimeOut, System.ComponentModel.ISupportInitialize).EndInit()
		Me.TabCom.ResumeLayout(False)
		Me.TabCom.PerformLayout()
		Me.TableLayoutPanel1.ResumeLayout(False)
		Me.StatusStrip.ResumeLayout(False)
		Me.StatusStrip.PerformLayout()
		Me.CMS_Write.ResumeLayout(False)
		Me.PanelProgBar.ResumeLayout(False)
		Me.ButtonLayout.ResumeLayout(False)
		Me.CMS_Erase.ResumeLayout(False)
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub

#End Region


End Class
End Namespace
