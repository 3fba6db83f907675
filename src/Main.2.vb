Imports System.IO.Ports
Namespace PICProg4U
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        '
        'DataGridEEPROM
        '
        Me.DataGridEEPROM.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.ForestGreen
        Me.DataGridEEPROM.RowTemplate.Height = 21
        Me.DataGridEEPROM.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridEEPROM.Size = New System.Drawing.Size(490, 221)
        Me.DataGridEEPROM.TabIndex = 4
        '
        'CMS_EE
        '
        Me.CMS_EE.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CMS_EE.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuShowAsciiEE})
        Me.CMS_EE.Name = "ContextMenuStrip5"
        Me.CMS_EE.Size = New System.Drawing.Size(167, 26)
        '
        'menuShowAsciiEE
        '
        Me.menuShowAsciiEE.Checked = True
        Me.menuShowAsciiEE.CheckState = System.Windows.Forms.CheckState.Checked
        Me.menuShowAsciiEE.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuShowDotEE, Me.menuSHowCtrlEE, Me.menuHideAsciiEE})
        Me.menuShowAsciiEE.Name = "menuShowAsciiEE"
        Me.menuShowAsciiEE.Size = New System.Drawing.Size(166, 22)
        Me.menuShowAsciiEE.Text = "アスキー文字で表示"
        '
        'menuShowDotEE
        '
        Me.menuShowDotEE.Checked = True
        Me.menuShowDotEE.CheckOnClick = True
        Me.menuShowDotEE.CheckState = System.Windows.Forms.CheckState.Checked
        Me.menuShowDotEE.Name = "menuShowDotEE"
        Me.menuShowDotEE.Size = New System.Drawing.Size(251, 22)
        Me.menuShowDotEE.Text = "制御文字を半角の中点(･)で代替する"
        '
        'menuSHowCtrlEE
        '
        Me.menuSHowCtrlEE.CheckOnClick = True
        Me.menuSHowCtrlEE.Name = "menuSHowCtrlEE"
        Me.menuSHowCtrlEE.Size = New System.Drawing.Size(251, 22)
        Me.menuSHowCtrlEE.Text = "制御文字を図示する"
        '
        'menuHideAsciiEE
        '
        Me.menuHideAsciiEE.CheckOnClick = True
        Me.menuHideAsciiEE.Name = "menuHideAsciiEE"
        Me.menuHideAsciiEE.Size = New System.Drawing.Size(251, 22)
        Me.menuHideAsciiEE.Text = "アスキー文字で表示しない"
        '
        'TabUserID
        '
        Me.TabUserID.BackColor = System.Drawing.Color.Beige
        Me.TabUserID.Controls.Add(Me.UserIDBox)
        Me.TabUserID.Location = New System.Drawing.Point(4, 21)
        Me.TabUserID.Name = "TabUserID"
        Me.TabUserID.Size = New System.Drawing.Size(496, 228)
        Me.TabUserID.TabIndex = 2
        Me.TabUserID.Text = "ユーザーID"
        Me.TabUserID.ToolTipText = "ユーザーID"
        '
        'UserIDBox
        '
        Me.UserIDBox.BackColor = System.Drawing.Color.Beige
        Me.UserIDBox.Controls.Add(Me.CheckBoxUserIDEdit)
        Me.UserIDBox.Controls.Add(Me.txtUserID8)
        Me.UserIDBox.Controls.Add(Me.txtUserID7)
        Me.UserIDBox.Controls.Add(Me.txtUserID6)
        Me.UserIDBox.Controls.Add(Me.txtUserID5)
        Me.UserIDBox.Controls.Add(Me.txtUserID4)
        Me.UserIDBox.Controls.Add(Me.txtUserID3)
        Me.UserIDBox.Controls.Add(Me.txtUserID2)
        Me.UserIDBox.Controls.Add(Me.LBUserID)
        Me.UserIDBox.Controls.Add(Me.txtUserID1)
        Me.UserIDBox.Controls.Add(Me.btnUserID)
        Me.UserIDBox.Controls.Add(Me.btnUserIDCancel)
        Me.UserIDBox.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.UserIDBox.Location = New System.Drawing.Point(113, 26)
        Me.UserIDBox.Name = "UserIDBox"
        Me.UserIDBox.Size = New System.Drawing.Size(270, 99)
        Me.UserIDBox.TabIndex = 8
        Me.UserIDBox.TabStop = False
        Me.UserIDBox.Text = "ユーザーID"
        '
        'CheckBoxUserIDEdit
        '
        Me.CheckBoxUserIDEdit.AutoSize = True
        Me.CheckBoxUserIDEdit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxUserIDEdit.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBoxUserIDEdit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBoxUserIDEdit.Location = New System.Drawing.Point(10, 68)
        Me.CheckBoxUserIDEdit.Name = "CheckBoxUserIDEdit"
        Me.CheckBoxUserIDEdit.Size = New System.Drawing.Size(43, 15)
        Me.CheckBoxUserIDEdit.TabIndex = 13
        Me.CheckBoxUserIDEdit.Text = "編集"
        Me.CheckBoxUserIDEdit.UseVisualStyleBackColor = True
        '
        'txtUserID8
        '
        Me.txtUserID8.BackColor = System.Drawing.SystemColors.Window
        Me.txtUserID8.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtUserID8.ContextMenuStrip = Me.CMS_Info
        Me.txtUserID8.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUserID8.Location = New System.Drawing.Point(148, 33)
        Me.txtUserID8.Name = "txtUserID8"
        Me.txtUserID8.ReadOnly = True
        Me.txtUserID8.Size = New System.Drawing.Size(21, 20)
        Me.txtUserID8.TabIndex = 9
        Me.txtUserID8.Text = "FF"
        Me.txtUserID8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtUserID7
        '
        Me.txtUserID7.BackColor = System.Drawing.SystemColors.Window
        Me.txtUserID7.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtUserID7.ContextMenuStrip = Me.CMS_Info
        Me.txtUserID7.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUserID7.Location = New System.Drawing.Point(128, 33)
        Me.txtUserID7.Name = "txtUserID7"
        Me.txtUserID7.ReadOnly = True
        Me.txtUserID7.Size = New System.Drawing.Size(21, 20)
        Me.txtUserID7.TabIndex = 9
        Me.txtUserID7.Text = "FF"
        Me.txtUserID7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtUserID6
        '
        Me.txtUserID6.BackColor = System.Drawing.SystemColors.Window
        Me.txtUserID6.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtUserID6.ContextMenuStrip = Me.CMS_Info
        Me.txtUserID6.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUserID6.Location = New System.Drawing.Point(108, 33)
        Me.txtUserID6.Name = "txtUserID6"
        Me.txtUserID6.ReadOnly = True
        Me.txtUserID6.Size = New System.Drawing.Size(21, 20)
        Me.txtUserID6.TabIndex = 9
        Me.txtUserID6.Text = "FF"
        Me.txtUserID6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtUserID5
        '
        Me.txtUserID5.BackColor = System.Drawing.SystemColors.Window
        Me.txtUserID5.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtUserID5.ContextMenuStrip = Me.CMS_Info
        Me.txtUserID5.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUserID5.Location = New System.Drawing.Point(88, 33)
        Me.txtUserID5.Name = "txtUserID5"
        Me.txtUserID5.ReadOnly = True
        Me.txtUserID5.Size = New System.Drawing.Size(21, 20)
        Me.txtUserID5.TabIndex = 9
        Me.txtUserID5.Text = "FF"
        Me.txtUserID5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtUserID4
        '
        Me.txtUserID4.BackColor = System.Drawing.SystemColors.Window
        Me.txtUserID4.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtUserID4.ContextMenuStrip = Me.CMS_Info
        Me.txtUserID4.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUserID4.Location = New System.Drawing.Point(68, 33)
        Me.txtUserID4.Name = "txtUserID4"
        Me.txtUserID4.ReadOnly = True
        Me.txtUserID4.Size = New System.Drawing.Size(21, 20)
        Me.txtUserID4.TabIndex = 9
        Me.txtUserID4.Text = "FF"
        Me.txtUserID4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtUserID3
        '
        Me.txtUserID3.BackColor = System.Drawing.SystemColors.Window
        Me.txtUserID3.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtUserID3.ContextMenuStrip = Me.CMS_Info
        Me.txtUserID3.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUserID3.Location = New System.Drawing.Point(48, 33)
        Me.txtUserID3.Name = "txtUserID3"
        Me.txtUserID3.ReadOnly = True
        Me.txtUserID3.Size = New System.Drawing.Size(21, 20)
        Me.txtUserID3.TabIndex = 9
        Me.txtUserID3.Text = "FF"
        Me.txtUserID3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtUserID2
        '
        Me.txtUserID2.BackColor = System.Drawing.SystemColors.Window
        Me.txtUserID2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtUserID2.ContextMenuStrip = Me.CMS_Info
        Me.txtUserID2.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUserID2.Location = New System.Drawing.Point(28, 33)
        Me.txtUserID2.Name = "txtUserID2"
        Me.txtUserID2.ReadOnly = True
        Me.txtUserID2.Size = New System.Drawing.Size(21, 20)
        Me.txtUserID2.TabIndex = 9
        Me.txtUserID2.Text = "FF"
        Me.txtUserID2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LBUserID
        '
        Me.LBUserID.AutoSize = True
        Me.LBUserID.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LBUserID.Location = New System.Drawing.Point(8, 18)
        Me.LBUserID.Name = "LBUserID"
        Me.LBUserID.Size = New System.Drawing.Size(0, 11)
        Me.LBUserID.TabIndex = 2
        '
        'txtUserID1
        '
        Me.txtUserID1.BackColor = System.Drawing.SystemColors.Window
        Me.txtUserID1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtUserID1.ContextMenuStrip = Me.CMS_Info
        Me.txtUserID1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUserID1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtUserID1.Location = New System.Drawing.Point(8, 33)
        Me.txtUserID1.Name = "txtUserID1"
        Me.txtUserID1.ReadOnly = True
        Me.txtUserID1.Size = New System.Drawing.Size(21, 20)
        Me.txtUserID1.TabIndex = 1
        Me.txtUserID1.Text = "FF"
        Me.txtUserID1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnUserID
        '
        Me.btnUserID.BackColor = System.Drawing.Color.Transparent
        Me.btnUserID.Enabled = False
        Me.btnUserID.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnUserID.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnUserID.Location = New System.Drawing.Point(68, 63)
        Me.btnUserID.Name = "btnUserID"
        Me.btnUserID.Size = New System.Drawing.Size(64, 25)
        Me.btnUserID.TabIndex = 11
        Me.btnUserID.Text = "変更"
        Me.btnUserID.UseVisualStyleBackColor = False
        '
        'btnUserIDCancel
        '
        Me.btnUserIDCancel.BackColor = System.Drawing.Color.Transparent
        Me.btnUserIDCancel.Enabled = False
        Me.btnUserIDCancel.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnUserIDCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnUserIDCancel.Location = New System.Drawing.Point(68, 63)
        Me.btnUserIDCancel.Name = "btnUserIDCancel"
        Me.btnUserIDCancel.Size = New System.Drawing.Size(64, 25)
        Me.btnUserIDCancel.TabIndex = 12
        Me.btnUserIDCancel.Text = "取消"
        Me.btnUserIDCancel.UseVisualStyleBackColor = False
        '
        'TabUnitID
        '
        Me.TabUnitID.BackColor = System.Drawing.Color.Beige
        Me.TabUnitID.Controls.Add(Me.Label11)
        Me.TabUnitID.Controls.Add(Me.Label6)
        Me.TabUnitID.Controls.Add(Me.DataGridUnitID)
        Me.TabUnitID.Location = New System.Drawing.Point(4, 21)
        Me.TabUnitID.Name = "TabUnitID"
        Me.TabUnitID.Size = New System.Drawing.Size(496, 228)
        Me.TabUnitID.TabIndex = 3
        Me.TabUnitID.Text = "ユニットID"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(329, 180)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(143, 11)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "＊セル内の値は編集可能です。"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(220, 5)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 12)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "ユニットID"
        '
        'DataGridUnitID
        '
        Me.DataGridUnitID.AllowUserToAddRows = False
        Me.DataGridUnitID.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.DataGridUnitID.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridUnitID.ColumnHeadersVisible = False
        Me.DataGridUnitID.ContextMenuStrip = Me.CMS_UnitID
        Me.DataGridUnitID.Location = New System.Drawing.Point(3, 20)
        Me.DataGridUnitID.MultiSelect = False
        Me.DataGridUnitID.Name = "DataGridUnitID"
        Me.DataGridUnitID.RowHeadersVisible = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.ForestGreen
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridUnitID.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridUnitID.RowTemplate.Height = 21
        Me.DataGridUnitID.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridUnitID.Size = New System.Drawing.Size(489, 131)
        Me.DataGridUnitID.TabIndex = 4
        '
        'CMS_UnitID
        '
        Me.CMS_UnitID.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CMS_UnitID.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuShowAsciiUnitID})
        Me.CMS_UnitID.Name = "ContextMenuStrip5"
        Me.CMS_UnitID.Size = New System.Drawing.Size(167, 26)
        '
        'menuShowAsciiUnitID
        '
        Me.menuShowAsciiUnitID.Checked = True
        Me.menuShowAsciiUnitID.CheckState = System.Windows.Forms.CheckState.Checked
        Me.menuShowAsciiUnitID.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuShowDotUnitID, Me.menuSHowCtrlUnitID, Me.menuHideAsciiUnitID})
        Me.menuShowAsciiUnitID.Name = "menuShowAsciiUnitID"
        Me.menuShowAsciiUnitID.Size = New System.Drawing.Size(166, 22)
        Me.menuShowAsciiUnitID.Text = "アスキー文字で表示"
        '
        'menuShowDotUnitID
        '
        Me.menuShowDotUnitID.Checked = True
        Me.menuShowDotUnitID.CheckOnClick = True
        Me.menuShowDotUnitID.CheckState = System.Windows.Forms.CheckState.Checked
        Me.menuShowDotUnitID.Name = "menuShowDotUnitID"
        Me.menuShowDotUnitID.Size = New System.Drawing.Size(251, 22)
        Me.menuShowDotUnitID.Text = "制御文字を半角の中点(･)で代替する"
        '
        'menuSHowCtrlUnitID
        '
        Me.menuSHowCtrlUnitID.CheckOnClick = True
        Me.menuSHowCtrlUnitID.Name = "menuSHowCtrlUnitID"
        Me.menuSHowCtrlUnitID.Size = New System.Drawing.Size(251, 22)
        Me.menuSHowCtrlUnitID.Text = "制御文字を図示する"
        '
        'menuHideAsciiUnitID
        '
        Me.menuHideAsciiUnitID.CheckOnClick = True
        Me.menuHideAsciiUnitID.Name = "menuHideAsciiUnitID"
        Me.menuHideAsciiUnitID.Size = New System.Drawing.Size(251, 22)
        Me.menuHideAsciiUnitID.Text = "アスキー文字で表示しない"
        '
        'TabCal
        '
        Me.TabCal.BackColor = System.Drawing.Color.Beige
        Me.TabCal.Controls.Add(Me.BGBox)
        Me.TabCal.Controls.Add(Me.CalibBox)
        Me.TabCal.Location = New System.Drawing.Point(4, 21)
        Me.TabCal.Name = "TabCal"
        Me.TabCal.Size = New System.Drawing.Size(496, 228)
        Me.TabCal.TabIndex = 4
        Me.TabCal.Text = "校正値"
        '
        'BGBox
        '
        Me.BGBox.BackColor = System.Drawing.Color.Transparent
        Me.BGBox.Controls.Add(Me.LabelBG)
        Me.BGBox.Controls.Add(Me.btnBG)
        Me.BGBox.Controls.Add(Me.LBBG)
        Me.BGBox.Controls.Add(Me.txtBG)
        Me.BGBox.Controls.Add(Me.btnBGCancel)
        Me.BGBox.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BGBox.Location = New System.Drawing.Point(182, 121)
        Me.BGBox.Name = "BGBox"
        Me.BGBox.Size = New System.Drawing.Size(132, 94)
        Me.BGBox.TabIndex = 12
        Me.BGBox.TabStop = False
        Me.BGBox.Text = "バンドギャップ"
        Me.BGBox.Visible = False
        '
        'LabelBG
        '
        Me.LabelBG.AutoSize = True
        Me.LabelBG.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelBG.ForeColor = System.Drawing.Color.Blue
        Me.LabelBG.Location = New System.Drawing.Point(79, 73)
        Me.LabelBG.Name = "LabelBG"
        Me.LabelBG.Size = New System.Drawing.Size(27, 11)
        Me.LabelBG.TabIndex = 12
        Me.LabelBG.Text = "説明"
        '
        'btnBG
        '
        Me.btnBG.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnBG.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnBG.Location = New System.Drawing.Point(62, 35)
        Me.btnBG.Name = "btnBG"
        Me.btnBG.Size = New System.Drawing.Size(64, 25)
        Me.btnBG.TabIndex = 10
        Me.btnBG.Text = "変更"
        Me.btnBG.UseVisualStyleBackColor = True
        '
        'LBBG
        '
        Me.LBBG.AutoSize = True
        Me.LBBG.Enabled = False
        Me.LBBG.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LBBG.Location = New System.Drawing.Point(9, 22)
        Me.LBBG.Name = "LBBG"
        Me.LBBG.Size = New System.Drawing.Size(40, 11)
        Me.LBBG.TabIndex = 9
        Me.LBBG.Text = "2007h"
        '
        'txtBG
        '
        Me.txtBG.AcceptsReturn = True
        Me.txtBG.BackColor = System.Drawing.SystemColors.Window
        Me.txtBG.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtBG.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBG.Location = New System.Drawing.Point(11, 36)
        Me.txtBG.Name = "txtBG"
        Me.txtBG.ReadOnly = True
        Me.txtBG.Size = New System.Drawing.Size(37, 20)
        Me.txtBG.TabIndex = 3
        '
        'btnBGCancel
        '
        Me.btnBGCancel.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnBGCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnBGCancel.Location = New System.Drawing.Point(62, 35)
        Me.btnBGCancel.Name = "btnBGCancel"
        Me.btnBGCancel.Size = New System.Drawing.Size(64, 25)
        Me.btnBGCancel.TabIndex = 11
        Me.btnBGCancel.Text = "取消"
        Me.btnBGCancel.UseVisualStyleBackColor = True
        Me.btnBGCancel.Visible = False
        '
        'CalibBox
        '
        Me.CalibBox.BackColor = System.Drawing.Color.Transparent
        Me.CalibBox.Controls.Add(Me.LabelCAL)
        Me.CalibBox.Controls.Add(Me.CheckBoxOsccalEdit)
        Me.CalibBox.Controls.Add(Me.LBOsccal1)
        Me.CalibBox.Controls.Add(Me.txtOsccal1)
        Me.CalibBox.Controls.Add(Me.txtOsccal2)
        Me.CalibBox.Controls.Add(Me.LBOsccal2)
        Me.CalibBox.Controls.Add(Me.btnOsccal)
        Me.CalibBox.Controls.Add(Me.btnOsccalCancel)
        Me.CalibBox.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CalibBox.Location = New System.Drawing.Point(154, 26)
        Me.CalibBox.Name = "CalibBox"
        Me.CalibBox.Size = New System.Drawing.Size(189, 89)
        Me.CalibBox.TabIndex = 11
        Me.CalibBox.TabStop = False
        Me.CalibBox.Text = "OSCCAL"
        '
        'LabelCAL
        '
        Me.LabelCAL.AutoSize = True
        Me.LabelCAL.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelCAL.ForeColor = System.Drawing.Color.Blue
        Me.LabelCAL.Location = New System.Drawing.Point(107, 70)
        Me.LabelCAL.Name = "LabelCAL"
        Me.LabelCAL.Size = New System.Drawing.Size(27, 11)
        Me.LabelCAL.TabIndex = 13
        Me.LabelCAL.Text = "説明"
        '
        'CheckBoxOsccalEdit
        '
        Me.CheckBoxOsccalEdit.AutoSize = True
        Me.CheckBoxOsccalEdit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxOsccalEdit.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBoxOsccalEdit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBoxOsccalEdit.Location = New System.Drawing.Point(121, 15)
        Me.CheckBoxOsccalEdit.Name = "CheckBoxOsccalEdit"
        Me.CheckBoxOsccalEdit.Size = New System.Drawing.Size(43, 15)
        Me.CheckBoxOsccalEdit.TabIndex = 12
        Me.CheckBoxOsccalEdit.Text = "編集"
        Me.CheckBoxOsccalEdit.UseVisualStyleBackColor = True
        '
        'LBOsccal1
        '
        Me.LBOsccal1.AutoSize = True
        Me.LBOsccal1.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LBOsccal1.Location = New System.Drawing.Point(10, 22)
        Me.LBOsccal1.Name = "LBOsccal1"
        Me.LBOsccal1.Size = New System.Drawing.Size(33, 11)
        Me.LBOsccal1.TabIndex = 9
        Me.LBOsccal1.Text = "3FFh"
        '
        'txtOsccal1
        '
        Me.txtOsccal1.BackColor = System.Drawing.SystemColors.Window
        Me.txtOsccal1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtOsccal1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOsccal1.Location = New System.Drawing.Point(12, 38)
        Me.txtOsccal1.Name = "txtOsccal1"
        Me.txtOsccal1.ReadOnly = True
        Me.txtOsccal1.Size = New System.Drawing.Size(37, 20)
        Me.txtOsccal1.TabIndex = 3
        Me.txtOsccal1.Text = "FFFF"
        Me.txtOsccal1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtOsccal2
        '
        Me.txtOsccal2.BackColor = System.Drawing.SystemColors.Window
        Me.txtOsccal2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtOsccal2.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOsccal2.Location = New System.Drawing.Point(62, 38)
        Me.txtOsccal2.Name = "txtOsccal2"
        Me.txtOsccal2.ReadOnly = True
        Me.txtOsccal2.Size = New System.Drawing.Size(37, 20)
        Me.txtOsccal2.TabIndex = 5
        Me.txtOsccal2.Text = "FFFF"
        Me.txtOsccal2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LBOsccal2
        '
        Me.LBOsccal2.AutoSize = True
        Me.LBOsccal2.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LBOsccal2.Location = New System.Drawing.Point(65, 22)
        Me.LBOsccal2.Name = "LBOsccal2"
        Me.LBOsccal2.Size = New System.Drawing.Size(37, 11)
        Me.LBOsccal2.TabIndex = 6
        Me.LBOsccal2.Text = "XXXX"
        '
        'btnOsccal
        '
        Me.btnOsccal.Enabled = False
        Me.btnOsccal.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnOsccal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnOsccal.Location = New System.Drawing.Point(119, 35)
        Me.btnOsccal.Name = "btnOsccal"
        Me.btnOsccal.Size = New System.Drawing.Size(64, 25)
        Me.btnOsccal.TabIndex = 10
        Me.btnOsccal.Text = "変更"
        Me.btnOsccal.UseVisualStyleBackColor = True
        '
        'btnOsccalCancel
        '
        Me.btnOsccalCancel.Enabled = False
        Me.btnOsccalCancel.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnOsccalCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnOsccalCancel.Location = New System.Drawing.Point(119, 35)
        Me.btnOsccalCancel.Name = "btnOsccalCancel"
        Me.btnOsccalCancel.Size = New System.Drawing.Size(64, 25)
        Me.btnOsccalCancel.TabIndex = 11
        Me.btnOsccalCancel.Text = "取消"
        Me.btnOsccalCancel.UseVisualStyleBackColor = True
        Me.btnOsccalCancel.Visible = False
        '
        'TabExec
        '
        Me.TabExec.BackColor = System.Drawing.Color.PowderBlue
        Me.TabExec.Controls.Add(Me.ButtonResetPE)
        Me.TabExec.Controls.Add(Me.ButtonExSanity)
        Me.TabExec.Controls.Add(Me.CheckBoxRestoreDiag)
        Me.TabExec.Controls.Add(Me.LabelExecMemory)
        Me.TabExec.Controls.Add(Me.LBAppIDValue)
        Me.TabExec.Controls.Add(Me.LBAppID)
        Me.TabExec.Controls.Add(Me.DataGridExec)
        Me.TabExec.Controls.Add(Me.TableLayoutPanel2)
        Me.TabExec.Controls.Add(Me.ButtonExConvert)
        Me.TabExec.Location = New System.Drawing.Point(4, 21)
        Me.TabExec.Name = "TabExec"
        Me.TabExec.Size = New System.Drawing.Size(496, 228)
        Me.TabExec.TabIndex = 5
        Me.TabExec.Text = "プログラミング エグゼクティブ"
        Me.TabExec.ToolTipText = "プログラム読み書きのためのアプリケーション(Programming Executive)"
        '
        'ButtonResetPE
        '
        Me.ButtonResetPE.Location = New System.Drawing.Point(331, 174)
        Me.ButtonResetPE.Name = "ButtonResetPE"
        Me.ButtonResetPE.Size = New System.Drawing.Size(75, 23)
        Me.ButtonResetPE.TabIndex = 66
        Me.ButtonResetPE.Text = "リセット"
        Me.ButtonResetPE.UseVisualStyleBackColor = True
        Me.ButtonResetPE.Visible = False
        '
        'ButtonExSanity
        '
        Me.ButtonExSanity.Location = New System.Drawing.Point(413, 174)
        Me.ButtonExSanity.Name = "ButtonExSanity"
        Me.ButtonExSanity.Size = New System.Drawing.Size(75, 23)
        Me.ButtonExSanity.TabIndex = 36
        Me.ButtonExSanity.Text = "サニティチェック"
        Me.ButtonExSanity.UseVisualStyleBackColor = True
        '
        'CheckBoxRestoreDiag
        '
        Me.CheckBoxRestoreDiag.AutoSize = True
        Me.CheckBoxRestoreDiag.Checked = True
        Me.CheckBoxRestoreDiag.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxRestoreDiag.Location = New System.Drawing.Point(167, 177)
        Me.CheckBoxRestoreDiag.Name = "CheckBoxRestoreDiag"
        Me.CheckBoxRestoreDiag.Size = New System.Drawing.Size(104, 15)
        Me.CheckBoxRestoreDiag.TabIndex = 35
        Me.CheckBoxRestoreDiag.Text = "校正値を復元する"
        Me.CheckBoxRestoreDiag.UseVisualStyleBackColor = True
        '
        'LabelExecMemory
        '
        Me.LabelExecMemory.AutoSize = True
        Me.LabelExecMemory.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelExecMemory.Location = New System.Drawing.Point(178, 5)
        Me.LabelExecMemory.Name = "LabelExecMemory"
        Me.LabelExecMemory.Size = New System.Drawing.Size(140, 12)
        Me.LabelExecMemory.TabIndex = 33
        Me.LabelExecMemory.Text = "エグゼクティブ コード メモリ"
        '
        'LBAppIDValue
        '
        Me.LBAppIDValue.AutoSize = True
        Me.LBAppIDValue.Location = New System.Drawing.Point(429, 6)
        Me.LBAppIDValue.Name = "LBAppIDValue"
        Me.LBAppIDValue.Size = New System.Drawing.Size(17, 11)
        Me.LBAppIDValue.TabIndex = 32
        Me.LBAppIDValue.Text = "--"
        '
        'LBAppID
        '
        Me.LBAppID.AutoSize = True
        Me.LBAppID.Location = New System.Drawing.Point(349, 6)
        Me.LBAppID.Margin = New System.Windows.Forms.Padding(0)
        Me.LBAppID.Name = "LBAppID"
        Me.LBAppID.Size = New System.Drawing.Size(77, 11)
        Me.LBAppID.TabIndex = 31
        Me.LBAppID.Text = "Application ID ="
        '
        'DataGridExec
        '
        Me.DataGridExec.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.DataGridExec.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridExec.ColumnHeadersVisible = False
        Me.DataGridExec.Location = New System.Drawing.Point(3, 20)
        Me.DataGridExec.MultiSelect = False
        Me.DataGridExec.Name = "DataGridExec"
        Me.DataGridExec.RowHeadersVisible = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.ForestGreen
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridExec.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridExec.RowTemplate.Height = 21
        Me.DataGridExec.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridExec.Size = New System.Drawing.Size(489, 150)
        Me.DataGridExec.TabIndex = 29
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 6
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonExID, 5, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonExErase, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonExVerify, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonExWrite, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonExRead, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonExLoad, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 197)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(496, 30)
        Me.TableLayoutPanel2.TabIndex = 28
        '
        'ButtonExID
        '
        Me.ButtonExID.Location = New System.Drawing.Point(413, 3)
        Me.ButtonExID.Name = "ButtonExID"
        Me.ButtonExID.Size = New System.Drawing.Size(75, 23)
        Me.ButtonExID.TabIndex = 35
        Me.ButtonExID.Text = "IDチェック"
        Me.ButtonExID.UseVisualStyleBackColor = True
        '
        'ButtonExErase
        '
        Me.ButtonExErase.Location = New System.Drawing.Point(331, 3)
        Me.ButtonExErase.Name = "ButtonExErase"
        Me.ButtonExErase.Size = New System.Drawing.Size(75, 23)
        Me.ButtonExErase.TabIndex = 33
        Me.ButtonExErase.Text = "消去する"
        Me.ButtonExErase.UseVisualStyleBackColor = True
        '
        'ButtonExVerify
        '
        Me.ButtonExVerify.Location = New System.Drawing.Point(249, 3)
        Me.ButtonExVerify.Name = "ButtonExVerify"
        Me.ButtonExVerify.Size = New System.Drawing.Size(75, 23)
        Me.ButtonExVerify.TabIndex = 34
        Me.ButtonExVerify.Text = "照合する"
        Me.ButtonExVerify.UseVisualStyleBackColor = True
        '
        'ButtonExWrite
        '
        Me.ButtonExWrite.Location = New System.Drawing.Point(167, 3)
        Me.ButtonExWrite.Name = "ButtonExWrite"
        Me.ButtonExWrite.Size = New System.Drawing.Size(75, 23)
        Me.ButtonExWrite.TabIndex = 32
        Me.ButtonExWrite.Text = "書き込む"
        Me.ButtonExWrite.UseVisualStyleBackColor = True
        '
        'ButtonExRead
        '
        Me.ButtonExRead.Location = New System.Drawing.Point(85, 3)
        Me.ButtonExRead.Name = "ButtonExRead"
        Me.ButtonExRead.Size = New System.Drawing.Size(75, 23)
        Me.ButtonExRead.TabIndex = 31
        Me.ButtonExRead.Text = "読み取る"
        Me.ButtonExRead.UseVisualStyleBackColor = True
        '
        'ButtonExLoad
        '
        Me.ButtonExLoad.Location = New System.Drawing.Point(3, 3)
        Me.ButtonExLoad.Name = "ButtonExLoad"
        Me.ButtonExLoad.Size = New System.Drawing.Size(75, 23)
        Me.ButtonExLoad.TabIndex = 36
        Me.ButtonExLoad.Text = "PE読み込み"
        Me.ButtonExLoad.UseVisualStyleBackColor = True
        '
        'ButtonExConvert
        '
        Me.ButtonExConvert.Location = New System.Drawing.Point(3, 172)
        Me.ButtonExConvert.Name = "ButtonExConvert"
        Me.ButtonExConvert.Size = New System.Drawing.Size(75, 23)
        Me.ButtonExConvert.TabIndex = 30
        Me.ButtonExConvert.Text = "コード変換"
        Me.ButtonExConvert.UseVisualStyleBackColor = True
        Me.ButtonExConvert.Visible = False
        '
        'TabConfig
        '
        Me.TabConfig.BackColor = System.Drawing.Color.Transparent
        Me.TabConfig.Controls.Add(Me.SplitContainerCFG)
        Me.TabConfig.Location = New System.Drawing.Point(4, 21)
        Me.TabConfig.Name = "TabConfig"
        Me.TabConfig.Size = New System.Drawing.Size(496, 228)
        Me.TabConfig.TabIndex = 6
        Me.TabConfig.Text = "コンフィギュレーション ビット"
        Me.TabConfig.UseVisualStyleBackColor = True
        '
        'SplitContainerCFG
        '
        Me.SplitContainerCFG.BackColor = System.Drawing.Color.Honeydew
        Me.SplitContainerCFG.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerCFG.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainerCFG.IsSplitterFixed = True
        Me.SplitContainerCFG.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerCFG.Name = "SplitContainerCFG"
        Me.SplitContainerCFG.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainerCFG.Panel1
        '
        Me.SplitContainerCFG.Panel1.Controls.Add(Me.ConfigBox)
        Me.SplitContainerCFG.Panel1.Controls.Add(Me.ConfigBox24F)
        '
        'SplitContainerCFG.Panel2
        '
        Me.SplitContainerCFG.Panel2.AutoScroll = True
        Me.SplitContainerCFG.Panel2.BackColor = System.Drawing.Color.Honeydew
        Me.SplitContainerCFG.Panel2.Controls.Add(Me.PanelCB)
        Me.SplitContainerCFG.Panel2.Controls.Add(Me.PanelBN)
        Me.SplitContainerCFG.Panel2.Controls.Add(Me.PanelAD)
        Me.SplitContainerCFG.Size = New System.Drawing.Size(496, 227)
        Me.SplitContainerCFG.SplitterDistance = 66
        Me.SplitContainerCFG.TabIndex = 0
        '
        'ConfigBox
        '
        Me.ConfigBox.BackColor = System.Drawing.Color.LightSkyBlue
        Me.ConfigBox.Controls.Add(Me.TableLayoutPanelConfig)
        Me.ConfigBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ConfigBox.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ConfigBox.Location = New System.Drawing.Point(0, 0)
        Me.ConfigBox.Name = "ConfigBox"
        Me.ConfigBox.Size = New System.Drawing.Size(496, 66)
        Me.ConfigBox.TabIndex = 30
        Me.ConfigBox.TabStop = False
        Me.ConfigBox.Text = "コンフィギュレーション・ワード"
        '
        'TableLayoutPanelConfig
        '
        Me.TableLayoutPanelConfig.ColumnCount = 1
        Me.TableLayoutPanelConfig.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelConfig.Controls.Add(Me.TableLayoutPanelCfgValue, 0, 1)
        Me.TableLayoutPanelConfig.Controls.Add(Me.TableLayoutPanelCfgName, 0, 0)
        Me.TableLayoutPanelConfig.Location = New System.Drawing.Point(6, 15)
        Me.TableLayoutPanelConfig.Name = "TableLayoutPanelConfig"
        Me.TableLayoutPanelConfig.RowCount = 2
        Me.TableLayoutPanelConfig.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanelConfig.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanelConfig.Size = New System.Drawing.Size(486, 46)
        Me.TableLayoutPanelConfig.TabIndex = 40
        '
        'TableLayoutPanelCfgValue
        '
        Me.TableLayoutPanelCfgValue.ColumnCount = 18
        Me.TableLayoutPanelCfgValue.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanelCfgValue.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanelCfgValue.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanelCfgValue.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanelCfgValue.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanelCfgValue.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanelCfgValue.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanelCfgValue.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanelCfgValue.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanelCfgValue.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanelCfgValue.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanelCfgValue.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanelCfgValue.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanelCfgValue.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanelCfgValue.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanelCfgValue.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanelCfgValue.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanelCfgValue.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanelCfgValue.Controls.Add(Me.txtCfg9H, 16, 0)
        Me.TableLayoutPanelCfgValue.Controls.Add(Me.txtCfg9L, 17, 0)
        Me.TableLayoutPanelCfgValue.Controls.Add(Me.txtCfg8H, 14, 0)
        Me.TableLayoutPanelCfgValue.Controls.Add(Me.txtCfg1H, 0, 0)
        Me.TableLayoutPanelCfgValue.Controls.Add(Me.txtCfg5L, 9, 0)
        Me.TableLayoutPanelCfgValue.Controls.Add(Me.txtCfg1L, 1, 0)
        Me.TableLayoutPanelCfgValue.Controls.Add(Me.txtCfg8L, 15, 0)
        Me.TableLayoutPanelCfgValue.Controls.Add(Me.txtCfg2H, 2, 0)
        Me.TableLayoutPanelCfgValue.Controls.Add(Me.txtCfg7L, 13, 0)
        Me.TableLayoutPanelCfgValue.Controls.Add(Me.txtCfg2L, 3, 0)
        Me.TableLayoutPanelCfgValue.Controls.Add(Me.txtCfg4H, 6, 0)
        Me.TableLayoutPanelCfgValue.Controls.Add(Me.txtCfg3H, 4, 0)
        Me.TableLayoutPanelCfgValue.Controls.Add(Me.txtCfg7H, 12, 0)
        Me.TableLayoutPanelCfgValue.Controls.Add(Me.txtCfg3L, 5, 0)
        Me.TableLayoutPanelCfgValue.Controls.Add(Me.txtCfg5H, 8, 0)
        Me.TableLayoutPanelCfgValue.Controls.Add(Me.txtCfg6L, 11, 0)
        Me.TableLayoutPanelCfgValue.Controls.Add(Me.txtCfg6H, 10, 0)
        Me.TableLayoutPanelCfgValue.Controls.Add(Me.txtCfg4L, 7, 0)
        Me.TableLayoutPanelCfgValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelCfgValue.Location = New System.Drawing.Point(0, 20)
        Me.TableLayoutPanelCfgValue.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanelCfgValue.Name = "TableLayoutPanelCfgValue"
        Me.TableLayoutPanelCfgValue.RowCount = 1
        Me.TableLayoutPanelCfgValue.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelCfgValue.Size = New System.Drawing.Size(486, 26)
        Me.TableLayoutPanelCfgValue.TabIndex = 0
        '
        'txtCfg9H
        '
        Me.txtCfg9H.BackColor = System.Drawing.SystemColors.Window
        Me.txtCfg9H.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCfg9H.Dock = System.Windows.Forms.DockStyle.Right
        Me.txtCfg9H.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCfg9H.Location = New System.Drawing.Point(436, 0)
        Me.txtCfg9H.Margin = New System.Windows.Forms.Padding(3, 0, 0, 3)
        Me.txtCfg9H.Name = "txtCfg9H"
        Me.txtCfg9H.ReadOnly = True
        Me.txtCfg9H.Size = New System.Drawing.Size(23, 20)
        Me.txtCfg9H.TabIndex = 37
        Me.txtCfg9H.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCfg9L
        '
        Me.txtCfg9L.BackColor = System.Drawing.SystemColors.Window
        Me.txtCfg9L.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCfg9L.Dock = System.Windows.Forms.DockStyle.Left
        Me.txtCfg9L.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCfg9L.Location = New System.Drawing.Point(459, 0)
        Me.txtCfg9L.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtCfg9L.Name = "txtCfg9L"
        Me.txtCfg9L.ReadOnly = True
        Me.txtCfg9L.Size = New System.Drawing.Size(24, 20)
        Me.txtCfg9L.TabIndex = 36
        Me.txtCfg9L.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCfg8H
        '
        Me.txtCfg8H.BackColor = System.Drawing.SystemColors.Window
        Me.txtCfg8H.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCfg8H.Dock = System.Windows.Forms.DockStyle.Right
        Me.txtCfg8H.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCfg8H.Location = New System.Drawing.Point(381, 0)
        Me.txtCfg8H.Margin = New System.Windows.Forms.Padding(3, 0, 0, 3)
        Me.txtCfg8H.Name = "txtCfg8H"
        Me.txtCfg8H.ReadOnly = True
        Me.txtCfg8H.Size = New System.Drawing.Size(24, 20)
        Me.txtCfg8H.TabIndex = 34
        Me.txtCfg8H.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCfg1H
        '
        Me.txtCfg1H.BackColor = System.Drawing.SystemColors.Window
        Me.txtCfg1H.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCfg1H.Dock = System.Windows.Forms.DockStyle.Right
        Me.txtCfg1H.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCfg1H.Location = New System.Drawing.Point(3, 0)
        Me.txtCfg1H.Margin = New System.Windows.Forms.Padding(3, 0, 0, 3)
        Me.txtCfg1H.Name = "txtCfg1H"
        Me.txtCfg1H.ReadOnly = True
        Me.txtCfg1H.Size = New System.Drawing.Size(24, 20)
        Me.txtCfg1H.TabIndex = 11
        Me.txtCfg1H.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCfg5L
        '
        Me.txtCfg5L.BackColor = System.Drawing.SystemColors.Window
        Me.txtCfg5L.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCfg5L.Dock = System.Windows.Forms.DockStyle.Left
        Me.txtCfg5L.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCfg5L.Location = New System.Drawing.Point(243, 0)
        Me.txtCfg5L.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtCfg5L.Name = "txtCfg5L"
        Me.txtCfg5L.ReadOnly = True
        Me.txtCfg5L.Size = New System.Drawing.Size(24, 20)
        Me.txtCfg5L.TabIndex = 20
        Me.txtCfg5L.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCfg1L
        '
        Me.txtCfg1L.BackColor = System.Drawing.SystemColors.Window
        Me.txtCfg1L.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCfg1L.Dock = System.Windows.Forms.DockStyle.Left
        Me.txtCfg1L.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCfg1L.Location = New System.Drawing.Point(27, 0)
        Me.txtCfg1L.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtCfg1L.Name = "txtCfg1L"
        Me.txtCfg1L.ReadOnly = True
        Me.txtCfg1L.Size = New System.Drawing.Size(24, 20)
        Me.txtCfg1L.TabIndex = 12
        Me.txtCfg1L.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCfg8L
        '
        Me.txtCfg8L.BackColor = System.Drawing.SystemColors.Window
        Me.txtCfg8L.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCfg8L.Dock = System.Windows.Forms.DockStyle.Left
        Me.txtCfg8L.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCfg8L.Location = New System.Drawing.Point(405, 0)
        Me.txtCfg8L.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtCfg8L.Name = "txtCfg8L"
        Me.txtCfg8L.ReadOnly = True
        Me.txtCfg8L.Size = New System.Drawing.Size(24, 20)
        Me.txtCfg8L.TabIndex = 35
        Me.txtCfg8L.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCfg2H
        '
        Me.txtCfg2H.BackColor = System.Drawing.SystemColors.Window
        Me.txtCfg2H.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCfg2H.Dock = System.Windows.Forms.DockStyle.Right
        Me.txtCfg2H.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCfg2H.Location = New System.Drawing.Point(57, 0)
        Me.txtCfg2H.Margin = New System.Windows.Forms.Padding(3, 0, 0, 3)
        Me.txtCfg2H.Name = "txtCfg2H"
        Me.txtCfg2H.ReadOnly = True
        Me.txtCfg2H.Size = New System.Drawing.Size(24, 20)
        Me.txtCfg2H.TabIndex = 13
        Me.txtCfg2H.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCfg7L
        '
        Me.txtCfg7L.BackColor = System.Drawing.SystemColors.Window
        Me.txtCfg7L.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCfg7L.Dock = System.Windows.Forms.DockStyle.Left
        Me.txtCfg7L.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCfg7L.Location = New System.Drawing.Point(351, 0)
        Me.txtCfg7L.Margin = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.txtCfg7L.Name = "txtCfg7L"
        Me.txtCfg7L.ReadOnly = True
        Me.txtCfg7L.Size = New System.Drawing.Size(24, 20)
        Me.txtCfg7L.TabIndex = 24
        Me.txtCfg7L.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCfg2L
        '
        Me.txtCfg2L.BackColor = System.Drawing.SystemColors.Window
        Me.txtCfg2L.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCfg2L.Dock = System.Windows.Forms.DockStyle.Left
    End Sub

End Class
End Namespace
