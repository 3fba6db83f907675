Namespace PICProg4U
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents LBTxBufferSize As System.Windows.Forms.Label
    Friend WithEvents LBRxBufferSize As System.Windows.Forms.Label
    Friend WithEvents LBReadTimeOut As System.Windows.Forms.Label
    Friend WithEvents LabelBreakTiming As System.Windows.Forms.Label
    Friend WithEvents LabelFlow As System.Windows.Forms.Label
    Friend WithEvents CBFlow As System.Windows.Forms.ComboBox
    Friend WithEvents LabelStopBit As System.Windows.Forms.Label
    Friend WithEvents CBStopBit As System.Windows.Forms.ComboBox
    Friend WithEvents LabelParity As System.Windows.Forms.Label
    Friend WithEvents CBParity As System.Windows.Forms.ComboBox
    Friend WithEvents LabelDataBit As System.Windows.Forms.Label
    Friend WithEvents CBDataBit As System.Windows.Forms.ComboBox
    Friend WithEvents LabelCOMPort As System.Windows.Forms.Label
    Friend WithEvents LabelBaudRate As System.Windows.Forms.Label
    Friend WithEvents CBBaudRate As System.Windows.Forms.ComboBox
    Friend WithEvents CBCOMPort As System.Windows.Forms.ComboBox
    Friend WithEvents LabelCR As System.Windows.Forms.Label
    Friend WithEvents CBCOMFolding As System.Windows.Forms.ComboBox

    Friend WithEvents TabTest As System.Windows.Forms.TabPage
    Friend WithEvents DataGridTestMem As System.Windows.Forms.DataGridView
    Friend WithEvents TabHardWare As System.Windows.Forms.TabControl
    Friend WithEvents TabSerialPort As System.Windows.Forms.TabPage
    Friend WithEvents TabWriter509 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBoxFirmWare As System.Windows.Forms.GroupBox
    Friend WithEvents LabelSupport As System.Windows.Forms.Label
    Friend WithEvents btnVersion As System.Windows.Forms.Button
    Friend WithEvents LabelFirmWare As System.Windows.Forms.Label
    Friend WithEvents TabHVP As System.Windows.Forms.TabPage
    Friend WithEvents GroupBoxTargetVdd As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents NumUDVdd As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabAVRLock As System.Windows.Forms.TabPage
    Friend WithEvents TabAVRFuse As System.Windows.Forms.TabPage
    Friend WithEvents TabAVRCalib As System.Windows.Forms.TabPage
    Friend WithEvents TabAVRSign As System.Windows.Forms.TabPage
    Friend WithEvents ButtonLayoutSerCom As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents menuEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuEditBuffer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuEditRandomize As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SplitContainerCFG As System.Windows.Forms.SplitContainer
    Friend WithEvents PanelBN As System.Windows.Forms.Panel
    Friend WithEvents PanelAD As System.Windows.Forms.Panel
    Friend WithEvents PanelCB As System.Windows.Forms.Panel
    Friend WithEvents TabOption24 As System.Windows.Forms.TabPage
    Friend WithEvents TabProtect As System.Windows.Forms.TabPage
    Friend WithEvents TableMemoryMap As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PanelGS_U As System.Windows.Forms.Label
    Friend WithEvents PanelSS_U As Label
    Friend WithEvents PanelBS_U As Label
    Friend WithEvents GS_Size As Label
    Friend WithEvents SS_Size As Label
    Friend WithEvents BS_Size As Label
    Friend WithEvents Label0h As Label
    Friend WithEvents LabelBS_Explain As Label
    Friend WithEvents LabelGWRP As Label
    Friend WithEvents LabelGS_Explain As Label
    Friend WithEvents LabelSS_Explain As Label
    Friend WithEvents LabelMMUP As Label
    Friend WithEvents PanelGS As Panel
    Friend WithEvents PanelBS As Panel
    Friend WithEvents PanelSS As Panel
    Friend WithEvents TableLayoutPanel6 As TableLayoutPanel
    Friend WithEvents PanelGSWP As Panel
    Friend WithEvents PanelGSCP As Panel
    Friend WithEvents PanelSSWP As Panel
    Friend WithEvents PanelSSCP As Panel
    Friend WithEvents PanelBSCP As Panel
    Friend WithEvents PanelBSWP As Panel
    Friend WithEvents LabelGCP As Label
End Class
End Namespace
