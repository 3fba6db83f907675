''' <summary>
''' Choosing a part from a family box loads its definition file. The status bar, code grid and
''' configuration tab follow, and the configuration combos, config word, PIC18 config bytes and
''' checksum stay in step with one another. A definition file whose config-bit lines can't be parsed
''' gives the program's message and builds no combos.
''' </summary>
<Collection("Main window")>
Public Class DeviceTests

    <Fact>
    Public Sub ChoosingAPartFillsStatusBarGridAndConfigurationTab()
        Dim Form As Main = MainWindow()
        ' Clearing the selection forces the change event, even if PIC16F628A is already chosen.
        Form.PIC16Ffamily.SelectedIndex = -1
        Form.PIC16Ffamily.SelectedItem = "PIC16F628A"
        Assert.Equal("PIC16F628A", Device.DevName)
        Assert.Equal("PIC16F628A", Form.StatusDevName.Text)
        Assert.Equal("2048", Form.StatusProgSize.Text)
        Assert.Equal("3FFF", Form.DataGridCode(1, 0).Value)
        ' FOSC is the first row of the table, its first choice (ER_CLKOUT) the default.
        Assert.Equal("CONFIG1", Form.PanelAD.Controls(0).Text)
        Assert.Equal("FOSC", Form.PanelBN.Controls(0).Text)
        Assert.Equal("ER_CLKOUT", CType(Form.PanelCB.Controls(0), ComboBox).SelectedItem)
        Assert.Equal(&H21FF, Device.Config1)
    End Sub

    <Fact>
    Public Sub AChoiceInAConfigurationComboSetsItsBitsAndTheChecksumFollowsADeviceChange()
        Dim Form As Main = MainWindow()
        Form.PIC18Ffamily.SelectedItem = "PIC18F452"
        ' Going through PIC18F452 first loads PIC16F628A afresh, so the checksum read here is that
        ' of its blank buffer, and Buffer clear leaves it unchanged.
        Form.PIC16Ffamily.SelectedItem = "PIC16F628A"
        Dim Sum As String = Form.StatusCheckSum.Text
        Form.menuEditBufferClear.PerformClick()
        Assert.Equal(Form.StatusCheckSum.Text, Sum)
        CType(Form.PanelCB.Controls(0), ComboBox).SelectedItem = "INTOSC_NOCLKOUT"
        ' INTOSC_NOCLKOUT changes the config word from 21FFh to 21FCh, and so changes the
        ' checksum.
        Assert.Equal(&H21FC, Device.Config1)
        Assert.NotEqual(Sum, Form.StatusCheckSum.Text)
        ' A protected part sums the configuration and the user IDs; empty ID boxes count as 0.
        Form.CheckBoxUserIDEdit.Checked = True
        For Each Box As TextBox In {Form.txtUserID1, Form.txtUserID2, Form.txtUserID3, Form.txtUserID4}
            Box.Text = ""
        Next
        Form.btnUserID.PerformClick()
        CType(Form.PanelCB.Controls(7), ComboBox).SelectedItem = "ON"
        Assert.Equal("01FC", Form.StatusCheckSum.Text)
        Form.PIC18Ffamily.SelectedItem = "PIC18F452"
        CType(Form.PanelCB.Controls(0), ComboBox).SelectedItem = "HS"
        ' For PIC18F452, HS puts 22h in the first high config byte, and its text box shows the
        ' same value.
        Assert.Equal(&H22, Device.CfgH(0))
        Assert.Equal("22", Form.txtCfg1H.Text)
    End Sub

    <Fact>
    Public Sub AMissingOrMalformedDefinitionFileGivesTheProgramsMessage()
        Dim Form As Main = MainWindow()
        Form.詳細情報.Clear()
        Form.PIC16Ffamily.SelectedItem = "PIC16F84A"
        Assert.Contains("PIC16F84A.csvのコンフィグビットの記述に誤りがあります！", Form.詳細情報.Text)

        Dim Path As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "devices", "PIC16F88.csv")
        ' This one-line PIC16F88.csv is deleted right after the selection and before the asserts,
        ' so the devices folder is restored even if an assert fails.
        IO.File.WriteAllText(Path, "CONFIG1,1,FOSC,LP,&H2007,&H0,LP,000,&H0")
        Form.詳細情報.Clear()
        Form.PIC16Ffamily.SelectedItem = "PIC16F88"
        IO.File.Delete(Path)
        Assert.Contains("PIC16F88.csvのコンフィグビットの記述に誤りがあります！", Form.詳細情報.Text)
        Assert.Equal(0, Form.PanelCB.Controls.Count)
    End Sub

End Class
