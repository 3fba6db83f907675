Namespace PICProg4U
Partial Class Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents Tab24Erase As System.Windows.Forms.TabPage
    Friend WithEvents Option24EraseBoxCFG As System.Windows.Forms.GroupBox
    Friend WithEvents Option24EraseAll As System.Windows.Forms.CheckBox
    Friend WithEvents Option24EraseBoxCode As System.Windows.Forms.GroupBox
    Friend WithEvents Option24EraseCodePartial As System.Windows.Forms.RadioButton
    Friend WithEvents Option24EraseCodeAll As System.Windows.Forms.RadioButton
    Friend WithEvents Option24EraseBS As System.Windows.Forms.CheckBox
    Friend WithEvents Option24EraseSS As System.Windows.Forms.CheckBox
    Friend WithEvents Option24EraseGS As System.Windows.Forms.CheckBox
    Friend WithEvents Tab24Prog As System.Windows.Forms.TabPage
    Friend WithEvents Option24WriteBoxCode As System.Windows.Forms.GroupBox
    Friend WithEvents Option24WriteBoxCFG As System.Windows.Forms.GroupBox
    Friend WithEvents Option24WriteAll As System.Windows.Forms.CheckBox
    Friend WithEvents Option24WriteBoxEE As System.Windows.Forms.GroupBox
    Friend WithEvents Option24WriteCodePartial As System.Windows.Forms.RadioButton
    Friend WithEvents Option24WriteCodeAll As System.Windows.Forms.RadioButton
    Friend WithEvents Option24WriteBS As System.Windows.Forms.CheckBox
    Friend WithEvents Option24WriteSS As System.Windows.Forms.CheckBox
    Friend WithEvents Option24WriteGS As System.Windows.Forms.CheckBox
    Friend WithEvents Tab24Verify As System.Windows.Forms.TabPage
    Friend WithEvents Tab24Other As System.Windows.Forms.TabPage
    Friend WithEvents Option24EraseBoxEE As System.Windows.Forms.GroupBox
    Friend WithEvents Option24EraseEEPartial As System.Windows.Forms.RadioButton
    Friend WithEvents Option24EraseEEAll As System.Windows.Forms.RadioButton
    Friend WithEvents Option24EraseEEBS As System.Windows.Forms.CheckBox
    Friend WithEvents Option24EraseEESS As System.Windows.Forms.CheckBox
    Friend WithEvents Option24EraseEEGS As System.Windows.Forms.CheckBox
    Friend WithEvents Option24EraseBoxPE As System.Windows.Forms.GroupBox
    Friend WithEvents Option24ErasePE As System.Windows.Forms.RadioButton
    Friend WithEvents Option24NotErasePE As System.Windows.Forms.RadioButton
    Friend WithEvents Option24EraseBoxUnitID As System.Windows.Forms.GroupBox
    Friend WithEvents Option24NotEraseEE As System.Windows.Forms.RadioButton
    Friend WithEvents Option24NotEraseCode As System.Windows.Forms.RadioButton
    Friend WithEvents Option24EraseUnitID As System.Windows.Forms.RadioButton
    Friend WithEvents Option24NotEraseUnitID As System.Windows.Forms.RadioButton
    Friend WithEvents Option24NotEraseCFG As System.Windows.Forms.RadioButton
    Friend WithEvents Option24EraseCFG As System.Windows.Forms.RadioButton
    Friend WithEvents Option24NotWriteCode As System.Windows.Forms.RadioButton
    Friend WithEvents Option24NotWriteEE As System.Windows.Forms.RadioButton
    Friend WithEvents Option24WriteEEPartial As System.Windows.Forms.RadioButton
    Friend WithEvents Option24WriteEEAll As System.Windows.Forms.RadioButton
    Friend WithEvents Option24WriteEEGS As System.Windows.Forms.CheckBox
    Friend WithEvents Option24WriteEEBS As System.Windows.Forms.CheckBox
    Friend WithEvents Option24WriteEESS As System.Windows.Forms.CheckBox
    Friend WithEvents Option24WriteBoxUnitID As System.Windows.Forms.GroupBox
    Friend WithEvents Option24NotWriteUnitID As System.Windows.Forms.RadioButton
    Friend WithEvents Option24WriteUnitID As System.Windows.Forms.RadioButton
    Friend WithEvents Option24WriteBoxEx As System.Windows.Forms.GroupBox
    Friend WithEvents Option24NotWritePE As System.Windows.Forms.RadioButton
    Friend WithEvents Option24WritePE As System.Windows.Forms.RadioButton

End Class
End Namespace
