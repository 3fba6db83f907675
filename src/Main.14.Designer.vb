Namespace PICProg4U


Partial Class Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents Option24NotWriteCFG As System.Windows.Forms.RadioButton
    Friend WithEvents Option24WriteCFG As System.Windows.Forms.RadioButton
    Friend WithEvents Option24VerifyBoxUnitID As System.Windows.Forms.GroupBox
    Friend WithEvents Option24NotVerifyUnitID As System.Windows.Forms.RadioButton
    Friend WithEvents Option24VerifyUnitID As System.Windows.Forms.RadioButton
    Friend WithEvents Option24VerifyBoxEx As System.Windows.Forms.GroupBox
    Friend WithEvents Option24NotVerifyPE As System.Windows.Forms.RadioButton
    Friend WithEvents Option24VerifyPE As System.Windows.Forms.RadioButton
    Friend WithEvents Option24VerifyBoxCFG As System.Windows.Forms.GroupBox
    Friend WithEvents Option24NotVerifyCFG As System.Windows.Forms.RadioButton
    Friend WithEvents Option24VerifyCFG As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox9 As System.Windows.Forms.CheckBox
    Friend WithEvents Option24VerifyBoxCode As System.Windows.Forms.GroupBox
    Friend WithEvents Option24NotVerifyCode As System.Windows.Forms.RadioButton
    Friend WithEvents Option24VerifyCodePartial As System.Windows.Forms.RadioButton
    Friend WithEvents Option24VerifyCodeAll As System.Windows.Forms.RadioButton
    Friend WithEvents Option24VerifyGS As System.Windows.Forms.CheckBox
    Friend WithEvents Option24VerifyBS As System.Windows.Forms.CheckBox
    Friend WithEvents Option24VerifySS As System.Windows.Forms.CheckBox
    Friend WithEvents Option24VerifyBoxEE As System.Windows.Forms.GroupBox
    Friend WithEvents Option24NotVerifyEE As System.Windows.Forms.RadioButton
    Friend WithEvents Option24VerifyEEPartial As System.Windows.Forms.RadioButton
    Friend WithEvents Option24VerifyEEAll As System.Windows.Forms.RadioButton
    Friend WithEvents Option24VerifyEEGS As System.Windows.Forms.CheckBox
    Friend WithEvents Option24VerifyEEBS As System.Windows.Forms.CheckBox
    Friend WithEvents Option24VerifyEESS As System.Windows.Forms.CheckBox
    Friend WithEvents Option24VerifyAll As System.Windows.Forms.CheckBox
    Friend WithEvents Option24DevIDBOX As System.Windows.Forms.GroupBox
    Friend WithEvents Option24NotConfirmDeviceID As System.Windows.Forms.RadioButton
    Friend WithEvents Option24DeviceID As System.Windows.Forms.RadioButton
    Friend WithEvents Option24PEBOX As System.Windows.Forms.GroupBox
    Friend WithEvents Option24_ICSP As System.Windows.Forms.RadioButton
    Friend WithEvents Option24_EICSP As System.Windows.Forms.RadioButton
    Friend WithEvents Option24ConfirmCP As System.Windows.Forms.GroupBox
    Friend WithEvents Option24ForceEraseCP As System.Windows.Forms.RadioButton
    Friend WithEvents Option24WarningBeforeEraseCP As System.Windows.Forms.RadioButton
    Friend WithEvents TabBitBang As System.Windows.Forms.TabPage
    Friend WithEvents ComboBoxBitBangWriter As System.Windows.Forms.ComboBox
    Friend WithEvents LB7 As System.Windows.Forms.Label
    Friend WithEvents LB6 As System.Windows.Forms.Label
    Friend WithEvents LB5 As System.Windows.Forms.Label
    Friend WithEvents LB4 As System.Windows.Forms.Label
    Friend WithEvents LB3 As System.Windows.Forms.Label
    Friend WithEvents LB2 As System.Windows.Forms.Label
    Friend WithEvents LB1 As System.Windows.Forms.Label
    Friend WithEvents LB0 As System.Windows.Forms.Label
    Friend WithEvents BitBangGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ButtonBitBangEdit As System.Windows.Forms.Button
    Friend WithEvents ButtonBitBangCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonBitBangOK As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxDevice As System.Windows.Forms.ComboBox
End Class
End Namespace
