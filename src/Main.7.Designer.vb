Namespace PICProg4U
Partial Class Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents menuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents TabSettings As System.Windows.Forms.TabPage
    Friend WithEvents btnOpenFile As System.Windows.Forms.Button
    Friend WithEvents btnRead As System.Windows.Forms.Button
    Friend WithEvents TabInfo As System.Windows.Forms.TabPage
    Friend WithEvents 詳細情報 As System.Windows.Forms.RichTextBox
    Friend WithEvents btnWrite As System.Windows.Forms.Button
    Friend WithEvents btnVerify As System.Windows.Forms.Button
    Friend WithEvents btnErase As System.Windows.Forms.Button
    Friend WithEvents StatusDevName As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusCheckSum As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents menuProgram As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents StatusProgrammer As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents menuProgramWriteAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuProgramSelectWrite As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuProgramCode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuProgramData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuProgramConfig As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuProgramUserID As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuProgramOsccal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuProgramRead As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuProgramVerify As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuProgramBlancCheck As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuProgramErase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabOption As System.Windows.Forms.TabPage
    Friend WithEvents OptionEraseBox As System.Windows.Forms.GroupBox
    Friend WithEvents OptionEraseChip As System.Windows.Forms.CheckBox
    Friend WithEvents OptionWriteBox As System.Windows.Forms.GroupBox
    Friend WithEvents OptionVerifyBox As System.Windows.Forms.GroupBox
    Friend WithEvents OptionDeviceID As System.Windows.Forms.CheckBox
    Friend WithEvents OptionEraseBeforeWrite As System.Windows.Forms.CheckBox
    Friend WithEvents OptionWriteUserID As System.Windows.Forms.CheckBox
    Friend WithEvents OptionWriteConfig As System.Windows.Forms.CheckBox
    Friend WithEvents OptionWriteData As System.Windows.Forms.CheckBox
    Friend WithEvents OptionWriteProgram As System.Windows.Forms.CheckBox
    Friend WithEvents OptionVerifyAfterWrite As System.Windows.Forms.CheckBox
    Friend WithEvents OptionVerifyDuringWrite As System.Windows.Forms.CheckBox
    Friend WithEvents OptionVerifyUserID As System.Windows.Forms.CheckBox
    Friend WithEvents OptionVerifyConfig As System.Windows.Forms.CheckBox
    Friend WithEvents OptionVerifyData As System.Windows.Forms.CheckBox
    Friend WithEvents OptionVerifyProgram As System.Windows.Forms.CheckBox
    Friend WithEvents btnBlankCheck As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuProgramOption As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionEraseProgram As System.Windows.Forms.CheckBox
End Class
End Namespace
