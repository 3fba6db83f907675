Namespace PICProg4U
Partial Class Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents PanelI2C As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents CheckBoxSelectedBlock As System.Windows.Forms.CheckBox
    Friend WithEvents NumericUpDownBlock As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelSlaveAddr As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownSlaveAddr As System.Windows.Forms.NumericUpDown

    ''' <summary>The block and slave address choices of a serial EEPROM, on the EEPROM tab.</summary>
    Private Sub InitializeComponentPart9()
        Me.PanelI2C = New System.Windows.Forms.FlowLayoutPanel()
        Me.CheckBoxSelectedBlock = New System.Windows.Forms.CheckBox()
        Me.NumericUpDownBlock = New System.Windows.Forms.NumericUpDown()
        Me.LabelSlaveAddr = New System.Windows.Forms.Label()
        Me.NumericUpDownSlaveAddr = New System.Windows.Forms.NumericUpDown()
        '
        'PanelI2C
        '
        Me.PanelI2C.Controls.Add(Me.CheckBoxSelectedBlock)
        Me.PanelI2C.Controls.Add(Me.NumericUpDownBlock)
        Me.PanelI2C.Controls.Add(Me.LabelSlaveAddr)
        Me.PanelI2C.Controls.Add(Me.NumericUpDownSlaveAddr)
        Me.PanelI2C.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelI2C.Name = "PanelI2C"
        Me.PanelI2C.Size = New System.Drawing.Size(490, 26)
        Me.PanelI2C.Visible = False
        '
        'CheckBoxSelectedBlock
        '
        Me.CheckBoxSelectedBlock.AutoSize = True
        Me.CheckBoxSelectedBlock.Name = "CheckBoxSelectedBlock"
        Me.CheckBoxSelectedBlock.Text = "選択したブロックのみ"
        '
        'NumericUpDownBlock
        '
        Me.NumericUpDownBlock.Maximum = 7
        Me.NumericUpDownBlock.Name = "NumericUpDownBlock"
        Me.NumericUpDownBlock.Size = New System.Drawing.Size(40, 19)
        '
        'LabelSlaveAddr
        '
        Me.LabelSlaveAddr.AutoSize = True
        Me.LabelSlaveAddr.Name = "LabelSlaveAddr"
        Me.LabelSlaveAddr.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.LabelSlaveAddr.Text = "スレーブアドレス"
        '
        'NumericUpDownSlaveAddr
        '
        Me.NumericUpDownSlaveAddr.Maximum = 7
        Me.NumericUpDownSlaveAddr.Name = "NumericUpDownSlaveAddr"
        Me.NumericUpDownSlaveAddr.Size = New System.Drawing.Size(40, 19)
        Me.TabData.Controls.Add(Me.PanelI2C)
    End Sub
End Class
End Namespace
