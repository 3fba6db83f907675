Namespace PICProg4U
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HardwareSetting
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.GroupBoxFIFO = New System.Windows.Forms.GroupBox()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.cbComN = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnDisconnect = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnConnect = New System.Windows.Forms.Button()
        Me.Test7 = New System.Windows.Forms.CheckBox()
        Me.Test6 = New System.Windows.Forms.CheckBox()
        Me.Test5 = New System.Windows.Forms.CheckBox()
        Me.Test4 = New System.Windows.Forms.CheckBox()
        Me.Test3 = New System.Windows.Forms.CheckBox()
        Me.Test2 = New System.Windows.Forms.CheckBox()
        Me.Test1 = New System.Windows.Forms.CheckBox()
        Me.Test0 = New System.Windows.Forms.CheckBox()
        Me.ComboBoxWriter = New System.Windows.Forms.ComboBox()
        Me.Inv7 = New System.Windows.Forms.CheckBox()
        Me.Inv6 = New System.Windows.Forms.CheckBox()
        Me.Inv5 = New System.Windows.Forms.CheckBox()
        Me.Inv4 = New System.Windows.Forms.CheckBox()
        Me.Inv3 = New System.Windows.Forms.CheckBox()
        Me.Inv2 = New System.Windows.Forms.CheckBox()
        Me.Inv1 = New System.Windows.Forms.CheckBox()
        Me.Inv0 = New System.Windows.Forms.CheckBox()
        Me.LB7 = New System.Windows.Forms.Label()
        Me.LB6 = New System.Windows.Forms.Label()
        Me.CB7 = New System.Windows.Forms.ComboBox()
        Me.CB6 = New System.Windows.Forms.ComboBox()
        Me.CB5 = New System.Windows.Forms.ComboBox()
        Me.CB4 = New System.Windows.Forms.ComboBox()
        Me.CB3 = New System.Windows.Forms.ComboBox()
        Me.CB2 = New System.Windows.Forms.ComboBox()
        Me.CB1 = New System.Windows.Forms.ComboBox()
        Me.CB0 = New System.Windows.Forms.ComboBox()
        Me.LB5 = New System.Windows.Forms.Label()
        Me.LB4 = New System.Windows.Forms.Label()
        Me.LB3 = New System.Windows.Forms.Label()
        Me.LB2 = New System.Windows.Forms.Label()
        Me.LB1 = New System.Windows.Forms.Label()
        Me.LB0 = New System.Windows.Forms.Label()
        Me.LBPortName = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBoxFIFO.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(216, 473)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 27)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 21)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 21)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "キャンセル"
        '
        'GroupBoxFIFO
        '
        Me.GroupBoxFIFO.BackColor = System.Drawing.Color.PowderBlue
        Me.GroupBoxFIFO.Controls.Add(Me.LBPortName)
        Me.GroupBoxFIFO.Controls.Add(Me.btnSearch)
        Me.GroupBoxFIFO.Controls.Add(Me.cbComN)
        Me.GroupBoxFIFO.Controls.Add(Me.Label2)
        Me.GroupBoxFIFO.Controls.Add(Me.btnDisconnect)
        Me.GroupBoxFIFO.Controls.Add(Me.Label1)
        Me.GroupBoxFIFO.Controls.Add(Me.btnConnect)
        Me.GroupBoxFIFO.Controls.Add(Me.Test7)
        Me.GroupBoxFIFO.Controls.Add(Me.Test6)
        Me.GroupBoxFIFO.Controls.Add(Me.Test5)
        Me.GroupBoxFIFO.Controls.Add(Me.Test4)
        Me.GroupBoxFIFO.Controls.Add(Me.Test3)
        Me.GroupBoxFIFO.Controls.Add(Me.Test2)
        Me.GroupBoxFIFO.Controls.Add(Me.Test1)
        Me.GroupBoxFIFO.Controls.Add(Me.Test0)
        Me.GroupBoxFIFO.Controls.Add(Me.ComboBoxWriter)
        Me.GroupBoxFIFO.Controls.Add(Me.Inv7)
        Me.GroupBoxFIFO.Controls.Add(Me.Inv6)
        Me.GroupBoxFIFO.Controls.Add(Me.Inv5)
        Me.GroupBoxFIFO.Controls.Add(Me.Inv4)
        Me.GroupBoxFIFO.Controls.Add(Me.Inv3)
        Me.GroupBoxFIFO.Controls.Add(Me.Inv2)
        Me.GroupBoxFIFO.Controls.Add(Me.Inv1)
        Me.GroupBoxFIFO.Controls.Add(Me.Inv0)
        Me.GroupBoxFIFO.Controls.Add(Me.LB7)
        Me.GroupBoxFIFO.Controls.Add(Me.LB6)
        Me.GroupBoxFIFO.Controls.Add(Me.CB7)
        Me.GroupBoxFIFO.Controls.Add(Me.CB6)
        Me.GroupBoxFIFO.Controls.Add(Me.CB5)
        Me.GroupBoxFIFO.Controls.Add(Me.CB4)
        Me.GroupBoxFIFO.Controls.Add(Me.CB3)
        Me.GroupBoxFIFO.Controls.Add(Me.CB2)
        Me.GroupBoxFIFO.Controls.Add(Me.CB1)
        Me.GroupBoxFIFO.Controls.Add(Me.CB0)
        Me.GroupBoxFIFO.Controls.Add(Me.LB5)
        Me.GroupBoxFIFO.Controls.Add(Me.LB4)
        Me.GroupBoxFIFO.Controls.Add(Me.LB3)
        Me.GroupBoxFIFO.Controls.Add(Me.LB2)
        Me.GroupBoxFIFO.Controls.Add(Me.LB1)
        Me.GroupBoxFIFO.Controls.Add(Me.LB0)
        Me.GroupBoxFIFO.Location = New System.Drawing.Point(12, 21)
        Me.GroupBoxFIFO.Name = "GroupBoxFIFO"
        Me.GroupBoxFIFO.Size = New System.Drawing.Size(348, 225)
        Me.GroupBoxFIFO.TabIndex = 31
        Me.GroupBoxFIFO.TabStop = False
        Me.GroupBoxFIFO.Text = "I/Oの設定"
        '
        'btnSearch
        '
        Me.btnSearch.Location = New System.Drawing.Point(224, 113)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(75, 23)
        Me.btnSearch.TabIndex = 59
        Me.btnSearch.Text = "検索"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'cbComN
        '
        Me.cbComN.FormattingEnabled = True
        Me.cbComN.Location = New System.Drawing.Point(224, 69)
        Me.cbComN.Name = "cbComN"
        Me.cbComN.Size = New System.Drawing.Size(102, 20)
        Me.cbComN.TabIndex = 34
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(180, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(28, 12)
        Me.Label2.TabIndex = 58
        Me.Label2.Text = "Test"
        '
        'btnDisconnect
        '
        Me.btnDisconnect.Location = New System.Drawing.Point(224, 182)
        Me.btnDisconnect.Name = "btnDisconnect"
        Me.btnDisconnect.Size = New System.Drawing.Size(75, 23)
        Me.btnDisconnect.TabIndex = 33
        Me.btnDisconnect.Text = "切断"
        Me.btnDisconnect.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(140, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 12)
        Me.Label1.TabIndex = 57
        Me.Label1.Text = "Invert"
        '
        'btnConnect
        '
        Me.btnConnect.Location = New System.Drawing.Point(224, 148)
        Me.btnConnect.Name = "btnConnect"
        Me.btnConnect.Size = New System.Drawing.Size(75, 23)
        Me.btnConnect.TabIndex = 32
        Me.btnConnect.Text = "接続"
        Me.btnConnect.UseVisualStyleBackColor = True
        '
        'Test7
        '
        Me.Test7.AutoSize = True
        Me.Test7.BackColor = System.Drawing.Color.LightGreen
        Me.Test7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Test7.Location = New System.Drawing.Point(186, 194)
        Me.Test7.Name = "Test7"
        Me.Test7.Size = New System.Drawing.Size(12, 11)
        Me.Test7.TabIndex = 56
        Me.Test7.UseVisualStyleBackColor = False
        '
        'Test6
        '
        Me.Test6.AutoSize = True
        Me.Test6.BackColor = System.Drawing.Color.LightGreen
        Me.Test6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Test6.Location = New System.Drawing.Point(186, 177)
        Me.Test6.Name = "Test6"
        Me.Test6.Size = New System.Drawing.Size(12, 11)
        Me.Test6.TabIndex = 55
        Me.Test6.UseVisualStyleBackColor = False
        '
        'Test5
        '
        Me.Test5.AutoSize = True
        Me.Test5.BackColor = System.Drawing.Color.LightGreen
        Me.Test5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Test5.Location = New System.Drawing.Point(186, 160)
        Me.Test5.Name = "Test5"
        Me.Test5.Size = New System.Drawing.Size(12, 11)
        Me.Test5.TabIndex = 54
        Me.Test5.UseVisualStyleBackColor = False
        '
        'Test4
        '
        Me.Test4.AutoSize = True
        Me.Test4.BackColor = System.Drawing.Color.LightGreen
        Me.Test4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Test4.Location = New System.Drawing.Point(186, 143)
        Me.Test4.Name = "Test4"
        Me.Test4.Size = New System.Drawing.Size(12, 11)
        Me.Test4.TabIndex = 53
        Me.Test4.UseVisualStyleBackColor = False
        '
        'Test3
        '
        Me.Test3.AutoSize = True
        Me.Test3.BackColor = System.Drawing.Color.LightGreen
        Me.Test3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Test3.Location = New System.Drawing.Point(186, 126)
        Me.Test3.Name = "Test3"
        Me.Test3.Size = New System.Drawing.Size(12, 11)
        Me.Test3.TabIndex = 52
        Me.Test3.UseVisualStyleBackColor = False
        '
        'Test2
        '
        Me.Test2.AutoSize = True
        Me.Test2.BackColor = System.Drawing.Color.LightGreen
        Me.Test2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Test2.Location = New System.Drawing.Point(186, 109)
        Me.Test2.Name = "Test2"
        Me.Test2.Size = New System.Drawing.Size(12, 11)
        Me.Test2.TabIndex = 51
        Me.Test2.UseVisualStyleBackColor = False
        '
        'Test1
        '
        Me.Test1.AutoSize = True
        Me.Test1.BackColor = System.Drawing.Color.LightGreen
        Me.Test1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Test1.Location = New System.Drawing.Point(186, 92)
        Me.Test1.Name = "Test1"
        Me.Test1.Size = New System.Drawing.Size(12, 11)
        Me.Test1.TabIndex = 50
        Me.Test1.UseVisualStyleBackColor = False
        '
        'Test0
        '
        Me.Test0.AutoSize = True
        Me.Test0.BackColor = System.Drawing.Color.LightGreen
        Me.Test0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Test0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Test0.Location = New System.Drawing.Point(186, 75)
        Me.Test0.Name = "Test0"
        Me.Test0.Size = New System.Drawing.Size(12, 11)
        Me.Test0.TabIndex = 49
        Me.Test0.UseVisualStyleBackColor = False
        '
        'ComboBoxWriter
        '
        Me.ComboBoxWriter.DropDownWidth = 150
        Me.ComboBoxWriter.FormattingEnabled = True
        Me.ComboBoxWriter.Items.AddRange(New Object() {"JDM Programmer", "RCD Programmer", "LVP-245", "picburn"})
        Me.ComboBoxWriter.Location = New System.Drawing.Point(117, 18)
        Me.ComboBoxWriter.Name = "ComboBoxWriter"
        Me.ComboBoxWriter.Size = New System.Drawing.Size(121, 20)
        Me.ComboBoxWriter.TabIndex = 48
        '
        'Inv7
        '
        Me.Inv7.AutoSize = True
        Me.Inv7.Location = New System.Drawing.Point(151, 194)
        Me.Inv7.Name = "Inv7"
        Me.Inv7.Size = New System.Drawing.Size(15, 14)
        Me.Inv7.TabIndex = 47
        Me.Inv7.UseVisualStyleBackColor = True
        '
        'Inv6
        '
        Me.Inv6.AutoSize = True
        Me.Inv6.Location = New System.Drawing.Point(151, 177)
        Me.Inv6.Name = "Inv6"
        Me.Inv6.Size = New System.Drawing.Size(15, 14)
        Me.Inv6.TabIndex = 46
        Me.Inv6.UseVisualStyleBackColor = True
        '
        'Inv5
        '
        Me.Inv5.AutoSize = True
        Me.Inv5.Location = New System.Drawing.Point(151, 160)
        Me.Inv5.Name = "Inv5"
        Me.Inv5.Size = New System.Drawing.Size(15, 14)
        Me.Inv5.TabIndex = 45
        Me.Inv5.UseVisualStyleBackColor = True
        '
        'Inv4
        '
        Me.Inv4.AutoSize = True
        Me.Inv4.Location = New System.Drawing.Point(151, 143)
        Me.Inv4.Name = "Inv4"
        Me.Inv4.Size = New System.Drawing.Size(15, 14)
        Me.Inv4.TabIndex = 44
        Me.Inv4.UseVisualStyleBackColor = True
        '
        'Inv3
        '
        Me.Inv3.AutoSize = True
        Me.Inv3.Location = New System.Drawing.Point(151, 126)
        Me.Inv3.Name = "Inv3"
        Me.Inv3.Size = New System.Drawing.Size(15, 14)
        Me.Inv3.TabIndex = 43
        Me.Inv3.UseVisualStyleBackColor = True
        '
        'Inv2
        '
        Me.Inv2.AutoSize = True
        Me.Inv2.Location = New System.Drawing.Point(151, 109)
        Me.Inv2.Name = "Inv2"
        Me.Inv2.Size = New System.Drawing.Size(15, 14)
        Me.Inv2.TabIndex = 42
        Me.Inv2.UseVisualStyleBackColor = True
        '
        'Inv1
        '
        Me.Inv1.AutoSize = True
        Me.Inv1.Location = New System.Drawing.Point(151, 92)
        Me.Inv1.Name = "Inv1"
        Me.Inv1.Size = New System.Drawing.Size(15, 14)
        Me.Inv1.TabIndex = 41
        Me.Inv1.UseVisualStyleBackColor = True
        '
        'Inv0
        '
        Me.Inv0.AutoSize = True
        Me.Inv0.Location = New System.Drawing.Point(151, 75)
        Me.Inv0.Name = "Inv0"
        Me.Inv0.Size = New System.Drawing.Size(15, 14)
        Me.Inv0.TabIndex = 40
        Me.Inv0.UseVisualStyleBackColor = True
        '
        'LB7
        '
        Me.LB7.AutoSize = True
        Me.LB7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB7.Location = New System.Drawing.Point(14, 191)
        Me.LB7.Name = "LB7"
        Me.LB7.Size = New System.Drawing.Size(23, 15)
        Me.LB7.TabIndex = 39
        Me.LB7.Text = "D7"
        '
        'LB6
        '
        Me.LB6.AutoSize = True
        Me.LB6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB6.Location = New System.Drawing.Point(14, 173)
        Me.LB6.Name = "LB6"
        Me.LB6.Size = New System.Drawing.Size(23, 15)
        Me.LB6.TabIndex = 38
        Me.LB6.Text = "D6"
        '
        'CB7
        '
        Me.CB7.DropDownWidth = 150
        Me.CB7.FormattingEnabled = True
        Me.CB7.Items.AddRange(New Object() {"--- PIC ---", "Vpp", "PGM", "MCLR", "Vdd", "Serial Clock", "Serial Data( Bi-Dir. )", "Serial Data In", "Serial Data Out", "Undefined", "--- AVR ---", "RESET", "Vcc", "SCK", "MOSI", "MISO", "SDI", "SDO", "SII", "Undefined", "--- I2C ---", "Vcc", "WP", "SCL", "SDA( Bi-Dir. )", "SDA In", "SDA Out", "VCLK", "Undefined", "--- SPI ---", "Vcc", "WP", "HOLD", "CS", "SCK", "SI", "SO", "Undefined", "--- 3-Wire ---", "Vcc", "CS", "CLK", "DI", "DO", "PE", "ORG"})
        Me.CB7.Location = New System.Drawing.Point(45, 191)
        Me.CB7.Name = "CB7"
        Me.CB7.Size = New System.Drawing.Size(100, 20)
        Me.CB7.TabIndex = 37
        '
        'CB6
        '
        Me.CB6.DropDownWidth = 150
        Me.CB6.FormattingEnabled = True
        Me.CB6.Items.AddRange(New Object() {"--- PIC ---", "Vpp", "PGM", "MCLR", "Vdd", "Serial Clock", "Serial Data( Bi-Dir. )", "Serial Data In", "Serial Data Out", "Undefined", "--- AVR ---", "RESET", "Vcc", "SCK", "MOSI", "MISO", "SDI", "SDO", "SII", "Undefined", "--- I2C ---", "Vcc", "WP", "SCL", "SDA( Bi-Dir. )", "SDA In", "SDA Out", "VCLK", "Undefined", "--- SPI ---", "Vcc", "WP", "HOLD", "CS", "SCK", "SI", "SO", "Undefined", "--- 3-Wire ---", "Vcc", "CS", "CLK", "DI", "DO", "PE", "ORG"})
        Me.CB6.Location = New System.Drawing.Point(45, 174)
        Me.CB6.Name = "CB6"
        Me.CB6.Size = New System.Drawing.Size(100, 20)
        Me.CB6.TabIndex = 36
        '
        'CB5
        '
        Me.CB5.DropDownWidth = 150
        Me.CB5.FormattingEnabled = True
        Me.CB5.Items.AddRange(New Object() {"--- PIC ---", "Vpp", "PGM", "MCLR", "Vdd", "Serial Clock", "Serial Data( Bi-Dir. )", "Serial Data In", "Serial Data Out", "Undefined", "--- AVR ---", "RESET", "Vcc", "SCK", "MOSI", "MISO", "SDI", "SDO", "SII", "Undefined", "--- I2C ---", "Vcc", "WP", "SCL", "SDA( Bi-Dir. )", "SDA In", "SDA Out", "VCLK", "Undefined", "--- SPI ---", "Vcc", "WP", "HOLD", "CS", "SCK", "SI", "SO", "Undefined", "--- 3-Wire ---", "Vcc", "CS", "CLK", "DI", "DO", "PE", "ORG"})
        Me.CB5.Location = New System.Drawing.Point(45, 157)
        Me.CB5.Name = "CB5"
        Me.CB5.Size = New System.Drawing.Size(100, 20)
        Me.CB5.TabIndex = 35
        '
        'CB4
        '
        Me.CB4.DropDownWidth = 150
        Me.CB4.FormattingEnabled = True
        Me.CB4.Items.AddRange(New Object() {"--- PIC ---", "Vpp", "PGM", "MCLR", "Vdd", "Serial Clock", "Serial Data( Bi-Dir. )", "Serial Data In", "Serial Data Out", "Undefined", "--- AVR ---", "RESET", "Vcc", "SCK", "MOSI", "MISO", "SDI", "SDO", "SII", "Undefined", "--- I2C ---", "Vcc", "WP", "SCL", "SDA( Bi-Dir. )", "SDA In", "SDA Out", "VCLK", "Undefined", "--- SPI ---", "Vcc", "WP", "HOLD", "CS", "SCK", "SI", "SO", "Undefined", "--- 3-Wire ---", "Vcc", "CS", "CLK", "DI", "DO", "PE", "ORG"})
        Me.CB4.Location = New System.Drawing.Point(45, 140)
        Me.CB4.Name = "CB4"
        Me.CB4.Size = New System.Drawing.Size(100, 20)
        Me.CB4.TabIndex = 34
        '
        'CB3
        '
        Me.CB3.DropDownWidth = 150
        Me.CB3.FormattingEnabled = True
        Me.CB3.Items.AddRange(New Object() {"--- PIC ---", "Vpp", "PGM", "MCLR", "Vdd", "Serial Clock", "Serial Data( Bi-Dir. )", "Serial Data In", "Serial Data Out", "Undefined", "--- AVR ---", "RESET", "Vcc", "SCK", "MOSI", "MISO", "SDI", "SDO", "SII", "Undefined", "--- I2C ---", "Vcc", "WP", "SCL", "SDA( Bi-Dir. )", "SDA In", "SDA Out", "VCLK", "Undefined", "--- SPI ---", "Vcc", "WP", "HOLD", "CS", "SCK", "SI", "SO", "Undefined", "--- 3-Wire ---", "Vcc", "CS", "CLK", "DI", "DO", "PE", "ORG"})
        Me.CB3.Location = New System.Drawing.Point(45, 123)
        Me.CB3.Name = "CB3"
        Me.CB3.Size = New System.Drawing.Size(100, 20)
        Me.CB3.TabIndex = 33
        '
        'CB2
        '
        Me.CB2.DropDownWidth = 150
        Me.CB2.FormattingEnabled = True
        Me.CB2.Items.AddRange(New Object() {"--- PIC ---", "Vpp", "PGM", "MCLR", "Vdd", "Serial Clock", "Serial Data( Bi-Dir. )", "Serial Data In", "Serial Data Out", "Undefined", "--- AVR ---", "RESET", "Vcc", "SCK", "MOSI", "MISO", "SDI", "SDO", "SII", "Undefined", "--- I2C ---", "Vcc", "WP", "SCL", "SDA( Bi-Dir. )", "SDA In", "SDA Out", "VCLK", "Undefined", "--- SPI ---", "Vcc", "WP", "HOLD", "CS", "SCK", "SI", "SO", "Undefined", "--- 3-Wire ---", "Vcc", "CS", "CLK", "DI", "DO", "PE", "ORG"})
        Me.CB2.Location = New System.Drawing.Point(45, 106)
        Me.CB2.Name = "CB2"
        Me.CB2.Size = New System.Drawing.Size(100, 20)
        Me.CB2.TabIndex = 32
        '
        'CB1
        '
        Me.CB1.DropDownWidth = 150
        Me.CB1.FormattingEnabled = True
        Me.CB1.Items.AddRange(New Object() {"--- PIC ---", "Vpp", "PGM", "MCLR", "Vdd", "Serial Clock", "Serial Data( Bi-Dir. )", "Serial Data In", "Serial Data Out", "Undefined", "--- AVR ---", "RESET", "Vcc", "SCK", "MOSI", "MISO", "SDI", "SDO", "SII", "Undefined", "--- I2C ---", "Vcc", "WP", "SCL", "SDA( Bi-Dir. )", "SDA In", "SDA Out", "VCLK", "Undefined", "--- SPI ---", "Vcc", "WP", "HOLD", "CS", "SCK", "SI", "SO", "Undefined", "--- 3-Wire ---", "Vcc", "CS", "CLK", "DI", "DO", "PE", "ORG"})
        Me.CB1.Location = New System.Drawing.Point(45, 89)
        Me.CB1.Name = "CB1"
        Me.CB1.Size = New System.Drawing.Size(100, 20)
        Me.CB1.TabIndex = 31
        '
        'CB0
        '
        Me.CB0.DropDownWidth = 150
        Me.CB0.FormattingEnabled = True
        Me.CB0.Items.AddRange(New Object() {"--- PIC ---", "Vpp", "PGM", "MCLR", "Vdd", "Serial Clock", "Serial Data( Bi-Dir. )", "Serial Data In", "Serial Data Out", "Undefined", "--- AVR ---", "RESET", "Vcc", "SCK", "MOSI", "MISO", "SDI", "SDO", "SII", "Undefined", "--- I2C ---", "Vcc", "WP", "SCL", "SDA( Bi-Dir. )", "SDA In", "SDA Out", "VCLK", "Undefined", "--- SPI ---", "Vcc", "WP", "HOLD", "CS", "SCK", "SI", "SO", "Undefined", "--- 3-Wire ---", "Vcc", "CS", "CLK", "DI", "DO", "PE", "ORG"})
        Me.CB0.Location = New System.Drawing.Point(45, 72)
        Me.CB0.Name = "CB0"
        Me.CB0.Size = New System.Drawing.Size(100, 20)
        Me.CB0.TabIndex = 30
        '
        'LB5
        '
        Me.LB5.AutoSize = True
        Me.LB5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB5.Location = New System.Drawing.Point(14, 157)
        Me.LB5.Name = "LB5"
        Me.LB5.Size = New System.Drawing.Size(23, 15)
        Me.LB5.TabIndex = 29
        Me.LB5.Text = "D5"
        '
        'LB4
        '
        Me.LB4.AutoSize = True
        Me.LB4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB4.Location = New System.Drawing.Point(14, 140)
        Me.LB4.Name = "LB4"
        Me.LB4.Size = New System.Drawing.Size(23, 15)
        Me.LB4.TabIndex = 28
        Me.LB4.Text = "D4"
        '
        'LB3
        '
        Me.LB3.AutoSize = True
        Me.LB3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB3.Location = New System.Drawing.Point(14, 123)
        Me.LB3.Name = "LB3"
        Me.LB3.Size = New System.Drawing.Size(23, 15)
        Me.LB3.TabIndex = 27
        Me.LB3.Text = "D3"
        '
        'LB2
        '
        Me.LB2.AutoSize = True
        Me.LB2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB2.Location = New System.Drawing.Point(14, 106)
        Me.LB2.Name = "LB2"
        Me.LB2.Size = New System.Drawing.Size(23, 15)
        Me.LB2.TabIndex = 26
        Me.LB2.Text = "D2"
        '
        'LB1
        '
        Me.LB1.AutoSize = True
        Me.LB1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB1.Location = New System.Drawing.Point(14, 89)
        Me.LB1.Name = "LB1"
        Me.LB1.Size = New System.Drawing.Size(23, 15)
        Me.LB1.TabIndex = 25
        Me.LB1.Text = "D1"
        '
        'LB0
        '
        Me.LB0.AutoSize = True
        Me.LB0.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LB0.Location = New System.Drawing.Point(14, 72)
        Me.LB0.Name = "LB0"
        Me.LB0.Size = New System.Drawing.Size(23, 15)
        Me.LB0.TabIndex = 24
        Me.LB0.Text = "D0"
        '
        'LBPortName
        '
        Me.LBPortName.AutoSize = True
        Me.LBPortName.Location = New System.Drawing.Point(224, 56)
        Me.LBPortName.Name = "LBPortName"
        Me.LBPortName.Size = New System.Drawing.Size(45, 12)
        Me.LBPortName.TabIndex = 60
        Me.LBPortName.Text = "ポート名"
        '
        'HardwareSetting
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(374, 511)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.GroupBoxFIFO)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "HardwareSetting"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "インターフェースの設定 / ハードウェアのテスト"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBoxFIFO.ResumeLayout(False)
        Me.GroupBoxFIFO.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents GroupBoxFIFO As System.Windows.Forms.GroupBox
    Friend WithEvents LB0 As System.Windows.Forms.Label
    Friend WithEvents LB1 As System.Windows.Forms.Label
    Friend WithEvents LB3 As System.Windows.Forms.Label
    Friend WithEvents LB2 As System.Windows.Forms.Label
    Friend WithEvents LB5 As System.Windows.Forms.Label
    Friend WithEvents LB4 As System.Windows.Forms.Label
    Friend WithEvents CB0 As System.Windows.Forms.ComboBox
    Friend WithEvents CB2 As System.Windows.Forms.ComboBox
    Friend WithEvents CB1 As System.Windows.Forms.ComboBox
    Friend WithEvents CB7 As System.Windows.Forms.ComboBox
    Friend WithEvents CB6 As System.Windows.Forms.ComboBox
    Friend WithEvents CB5 As System.Windows.Forms.ComboBox
    Friend WithEvents CB4 As System.Windows.Forms.ComboBox
    Friend WithEvents CB3 As System.Windows.Forms.ComboBox
    Friend WithEvents LB7 As System.Windows.Forms.Label
    Friend WithEvents LB6 As System.Windows.Forms.Label
    Friend WithEvents Inv7 As System.Windows.Forms.CheckBox
    Friend WithEvents Inv6 As System.Windows.Forms.CheckBox
    Friend WithEvents Inv5 As System.Windows.Forms.CheckBox
    Friend WithEvents Inv4 As System.Windows.Forms.CheckBox
    Friend WithEvents Inv3 As System.Windows.Forms.CheckBox
    Friend WithEvents Inv2 As System.Windows.Forms.CheckBox
    Friend WithEvents Inv1 As System.Windows.Forms.CheckBox
    Friend WithEvents Inv0 As System.Windows.Forms.CheckBox
    Friend WithEvents btnConnect As System.Windows.Forms.Button
    Friend WithEvents btnDisconnect As System.Windows.Forms.Button
    Friend WithEvents cbComN As System.Windows.Forms.ComboBox
    Friend WithEvents Test7 As System.Windows.Forms.CheckBox
    Friend WithEvents Test6 As System.Windows.Forms.CheckBox
    Friend WithEvents Test5 As System.Windows.Forms.CheckBox
    Friend WithEvents Test4 As System.Windows.Forms.CheckBox
    Friend WithEvents Test3 As System.Windows.Forms.CheckBox
    Friend WithEvents Test2 As System.Windows.Forms.CheckBox
    Friend WithEvents Test1 As System.Windows.Forms.CheckBox
    Friend WithEvents Test0 As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBoxWriter As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents LBPortName As System.Windows.Forms.Label

End Class
End Namespace
