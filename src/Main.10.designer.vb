Namespace PICProg4U
Partial Class Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents TabExec As System.Windows.Forms.TabPage
    Friend WithEvents DataGridEEPROM As DataGridView
    Friend WithEvents UserIDBox As GroupBox
    Friend WithEvents CheckBoxUserIDEdit As CheckBox
    Friend WithEvents btnUserID As Button
    Friend WithEvents txtUserID8 As TextBox
    Friend WithEvents txtUserID7 As TextBox
    Friend WithEvents txtUserID6 As TextBox
    Friend WithEvents txtUserID5 As TextBox
    Friend WithEvents txtUserID4 As TextBox
    Friend WithEvents txtUserID3 As TextBox
    Friend WithEvents txtUserID2 As TextBox
    Friend WithEvents LBUserID As Label
    Friend WithEvents txtUserID1 As TextBox
    Friend WithEvents btnUserIDCancel As Button
    Friend WithEvents BGBox As GroupBox
    Friend WithEvents btnBGCancel As Button
    Friend WithEvents btnBG As Button
    Friend WithEvents LBBG As Label
    Friend WithEvents txtBG As TextBox
    Friend WithEvents CalibBox As GroupBox
    Friend WithEvents CheckBoxOsccalEdit As CheckBox
    Friend WithEvents btnOsccal As Button
    Friend WithEvents LBOsccal1 As Label
    Friend WithEvents txtOsccal1 As TextBox
    Friend WithEvents txtOsccal2 As TextBox
    Friend WithEvents LBOsccal2 As Label
    Friend WithEvents btnOsccalCancel As Button
    Friend WithEvents DataGridUnitID As DataGridView
    Friend WithEvents TabConfig As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents DataGridExec As DataGridView
    Friend WithEvents ButtonExID As Button
    Friend WithEvents ButtonExErase As Button
    Friend WithEvents ButtonExConvert As Button
    Friend WithEvents ButtonExVerify As Button
    Friend WithEvents ButtonExWrite As Button
    Friend WithEvents ButtonExRead As Button
    Friend WithEvents StatusDevID As ToolStripStatusLabel
    Friend WithEvents StatusDevIDrev As ToolStripStatusLabel
    Friend WithEvents TabControlSerial As TabControl
    Friend WithEvents TabCom As TabPage
    Friend WithEvents TabComOption As TabPage
    Friend WithEvents GroupBoxCOMPortSetting As GroupBox
    Friend WithEvents btnInfinite As Button
    Friend WithEvents NumUDTxBuffer As NumericUpDown
    Friend WithEvents NumUDRxBuffer As NumericUpDown
    Friend WithEvents NumUDWriteTimeOut As NumericUpDown
    Friend WithEvents LBWriteTimeOut As Label
    Friend WithEvents NumUDBreak As NumericUpDown
    Friend WithEvents NumUDReadTimeOut As NumericUpDown
End Class
End Namespace
