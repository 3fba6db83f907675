<Collection("Main window")>
Public Class DeviceTests

    <Fact>
    Public Sub ChoosingAPartFillsStatusBarGridAndConfigurationTab()
        Dim Form As Main = MainWindow()
        Form.PIC16Ffamily.SelectedIndex = -1
        Form.PIC16Ffamily.SelectedItem = "PIC16F628A"
        Assert.Equal("PIC16F628A", Device.DevName)
        Assert.Equal("PIC16F628A", Form.StatusDevName.Text)
        Assert.Equal("2048", Form.StatusProgSize.Text)
        Assert.Equal("3FFF", Form.DataGridCode(1, 0).Value)
        ' FOSC is the first row of the table, its first choice (ER_CLKOUT) the default.
        Assert.True(Form.PanelAD.Controls.Count > 0, Form.詳細情報.Text)
        Assert.Equal("CONFIG1", Form.PanelAD.Controls(0).Text)
        Assert.Equal("FOSC", Form.PanelBN.Controls(0).Text)
        Assert.Equal("ER_CLKOUT", CType(Form.PanelCB.Controls(0), ComboBox).SelectedItem)
        Assert.Equal(&H21FF, Device.Config1)
    End Sub

    <Fact>
    Public Sub APartWithoutDefinitionFileGivesTheProgramsMessage()
        Dim Form As Main = MainWindow()
        Form.PIC16Ffamily.SelectedItem = "PIC16F84A"
        Assert.Contains("PIC16F84A.csvのコンフィグビットの記述に誤りがあります！", Form.詳細情報.Text)
    End Sub

End Class
