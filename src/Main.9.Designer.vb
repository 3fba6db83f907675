Namespace PICProg4U
Partial Class Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents TabSerialCommunicator As System.Windows.Forms.TabPage
    Friend WithEvents btnBreak As System.Windows.Forms.Button
    Friend WithEvents btnSend As System.Windows.Forms.Button
    Friend WithEvents txtCOMRxD As System.Windows.Forms.TextBox
    Friend WithEvents btnCOMExit As System.Windows.Forms.Button
    Friend WithEvents btnCOMConnect As System.Windows.Forms.Button
    Friend WithEvents menuTool As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuSerialCom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusCTS As System.Windows.Forms.Label
    Friend WithEvents StatusRTS As System.Windows.Forms.Label
    Friend WithEvents StatusDSR As System.Windows.Forms.Label
    Friend WithEvents StatusDTR As System.Windows.Forms.Label
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents StatusBreak As System.Windows.Forms.Label
    Friend WithEvents StatusRI As System.Windows.Forms.Label
    Friend WithEvents StatusDCD As System.Windows.Forms.Label
    Friend WithEvents StatusRxD As System.Windows.Forms.Label
    Friend WithEvents StatusTxD As System.Windows.Forms.Label
    Friend WithEvents txtCOMTxD As System.Windows.Forms.TextBox
    Friend WithEvents btnSearchCOMPort As System.Windows.Forms.Button
    Friend WithEvents btnDisconnectCOMPort As System.Windows.Forms.Button
    Friend WithEvents btnRxDClear As System.Windows.Forms.Button
    Friend WithEvents btnAscii As System.Windows.Forms.Button
    Friend WithEvents btnHex As System.Windows.Forms.Button
    Friend WithEvents menuCOMExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuCOMQuit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuReadme As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents menuLogic As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparatorPrint As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PIC24Hfamily As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents menuCalc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuCommand As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSettingsAutoDetect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuShowCtrl As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuHideAscii As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuShowDot As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMS_EE As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents menuShowAsciiEE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuShowDotEE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuSHowCtrlEE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuHideAsciiEE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ButtonLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanelOption As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PanelProgBar As System.Windows.Forms.Panel
    Friend WithEvents TabDeviceInfo As System.Windows.Forms.TabPage
    Friend WithEvents TabDevice As System.Windows.Forms.TabControl
    Friend WithEvents TabCode As System.Windows.Forms.TabPage
    Friend WithEvents TabData As System.Windows.Forms.TabPage
    Friend WithEvents TabUserID As System.Windows.Forms.TabPage
    Friend WithEvents DataGridCode As System.Windows.Forms.DataGridView
    Friend WithEvents RichTextBoxHexFile As System.Windows.Forms.RichTextBox
    Friend WithEvents TabUnitID As System.Windows.Forms.TabPage
    Friend WithEvents TabCal As System.Windows.Forms.TabPage
End Class
End Namespace
