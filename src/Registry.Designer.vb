Namespace PICProg4U
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Registry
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
        Me.ButtonRegist = New System.Windows.Forms.Button()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.LabelUser = New System.Windows.Forms.Label()
        Me.TextBoxInfo = New System.Windows.Forms.TextBox()
        Me.GroupBoxRegist = New System.Windows.Forms.GroupBox()
        Me.ButtonApply = New System.Windows.Forms.Button()
        Me.LabelName = New System.Windows.Forms.Label()
        Me.TextBoxName = New System.Windows.Forms.TextBox()
        Me.TextBoxRegCode = New System.Windows.Forms.TextBox()
        Me.LabelSerialNumber = New System.Windows.Forms.Label()
        Me.LabelMailAddress = New System.Windows.Forms.Label()
        Me.TextBoxMailAddr = New System.Windows.Forms.TextBox()
        Me.LabelUserName = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBoxRegist.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33334!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33334!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33334!))
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonRegist, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonOK, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonCancel, 2, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(42, 287)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(319, 32)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'ButtonRegist
        '
        Me.ButtonRegist.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonRegist.Location = New System.Drawing.Point(15, 4)
        Me.ButtonRegist.Name = "ButtonRegist"
        Me.ButtonRegist.Size = New System.Drawing.Size(75, 23)
        Me.ButtonRegist.TabIndex = 0
        Me.ButtonRegist.Text = "登録する"
        Me.ButtonRegist.UseVisualStyleBackColor = True
        '
        'ButtonOK
        '
        Me.ButtonOK.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonOK.Location = New System.Drawing.Point(121, 4)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 1
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ButtonCancel.Enabled = False
        Me.ButtonCancel.Location = New System.Drawing.Point(228, 4)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 2
        Me.ButtonCancel.Text = "取り消し"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'LabelUser
        '
        Me.LabelUser.AutoSize = True
        Me.LabelUser.Location = New System.Drawing.Point(13, 13)
        Me.LabelUser.Name = "LabelUser"
        Me.LabelUser.Size = New System.Drawing.Size(59, 12)
        Me.LabelUser.TabIndex = 1
        Me.LabelUser.Text = "登録者名："
        '
        'TextBoxInfo
        '
        Me.TextBoxInfo.BackColor = System.Drawing.SystemColors.Control
        Me.TextBoxInfo.Location = New System.Drawing.Point(14, 28)
        Me.TextBoxInfo.Multiline = True
        Me.TextBoxInfo.Name = "TextBoxInfo"
        Me.TextBoxInfo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxInfo.Size = New System.Drawing.Size(375, 72)
        Me.TextBoxInfo.TabIndex = 2
        '
        'GroupBoxRegist
        '
        Me.GroupBoxRegist.Controls.Add(Me.ButtonApply)
        Me.GroupBoxRegist.Controls.Add(Me.LabelName)
        Me.GroupBoxRegist.Controls.Add(Me.TextBoxName)
        Me.GroupBoxRegist.Controls.Add(Me.TextBoxRegCode)
        Me.GroupBoxRegist.Controls.Add(Me.LabelSerialNumber)
        Me.GroupBoxRegist.Controls.Add(Me.LabelMailAddress)
        Me.GroupBoxRegist.Controls.Add(Me.TextBoxMailAddr)
        Me.GroupBoxRegist.Location = New System.Drawing.Point(15, 106)
        Me.GroupBoxRegist.Name = "GroupBoxRegist"
        Me.GroupBoxRegist.Size = New System.Drawing.Size(375, 175)
        Me.GroupBoxRegist.TabIndex = 3
        Me.GroupBoxRegist.TabStop = False
        Me.GroupBoxRegist.Text = "登録"
        Me.GroupBoxRegist.Visible = False
        '
        'ButtonApply
        '
        Me.ButtonApply.Location = New System.Drawing.Point(282, 136)
        Me.ButtonApply.Name = "ButtonApply"
        Me.ButtonApply.Size = New System.Drawing.Size(75, 23)
        Me.ButtonApply.TabIndex = 8
        Me.ButtonApply.Text = "入力完了"
        Me.ButtonApply.UseVisualStyleBackColor = True
        '
        'LabelName
        '
        Me.LabelName.AutoSize = True
        Me.LabelName.Location = New System.Drawing.Point(11, 39)
        Me.LabelName.Name = "LabelName"
        Me.LabelName.Size = New System.Drawing.Size(35, 12)
        Me.LabelName.TabIndex = 7
        Me.LabelName.Text = "名前："
        '
        'TextBoxName
        '
        Me.TextBoxName.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxName.ForeColor = System.Drawing.Color.RoyalBlue
        Me.TextBoxName.Location = New System.Drawing.Point(92, 32)
        Me.TextBoxName.MaxLength = 255
        Me.TextBoxName.Name = "TextBoxName"
        Me.TextBoxName.Size = New System.Drawing.Size(265, 23)
        Me.TextBoxName.TabIndex = 6
        '
        'TextBoxRegCode
        '
        Me.TextBoxRegCode.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxRegCode.ForeColor = System.Drawing.Color.Crimson
        Me.TextBoxRegCode.Location = New System.Drawing.Point(92, 93)
        Me.TextBoxRegCode.MaxLength = 16
        Me.TextBoxRegCode.Name = "TextBoxRegCode"
        Me.TextBoxRegCode.Size = New System.Drawing.Size(265, 26)
        Me.TextBoxRegCode.TabIndex = 4
        '
        'LabelSerialNumber
        '
        Me.LabelSerialNumber.AutoSize = True
        Me.LabelSerialNumber.Location = New System.Drawing.Point(11, 100)
        Me.LabelSerialNumber.Name = "LabelSerialNumber"
        Me.LabelSerialNumber.Size = New System.Drawing.Size(59, 12)
        Me.LabelSerialNumber.TabIndex = 3
        Me.LabelSerialNumber.Text = "登録番号："
        '
        'LabelMailAddress
        '
        Me.LabelMailAddress.AutoSize = True
        Me.LabelMailAddress.Location = New System.Drawing.Point(11, 68)
        Me.LabelMailAddress.Name = "LabelMailAddress"
        Me.LabelMailAddress.Size = New System.Drawing.Size(75, 12)
        Me.LabelMailAddress.TabIndex = 2
        Me.LabelMailAddress.Text = "メールアドレス："
        '
        'TextBoxMailAddr
        '
        Me.TextBoxMailAddr.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxMailAddr.ForeColor = System.Drawing.Color.MediumBlue
        Me.TextBoxMailAddr.Location = New System.Drawing.Point(92, 61)
        Me.TextBoxMailAddr.MaxLength = 255
        Me.TextBoxMailAddr.Name = "TextBoxMailAddr"
        Me.TextBoxMailAddr.Size = New System.Drawing.Size(265, 26)
        Me.TextBoxMailAddr.TabIndex = 0
        '
        'LabelUserName
        '
        Me.LabelUserName.AutoSize = True
        Me.LabelUserName.Location = New System.Drawing.Point(78, 13)
        Me.LabelUserName.Name = "LabelUserName"
        Me.LabelUserName.Size = New System.Drawing.Size(41, 12)
        Me.LabelUserName.TabIndex = 4
        Me.LabelUserName.Text = "未登録"
        '
        'Registry
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(402, 331)
        Me.Controls.Add(Me.LabelUserName)
        Me.Controls.Add(Me.GroupBoxRegist)
        Me.Controls.Add(Me.TextBoxInfo)
        Me.Controls.Add(Me.LabelUser)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.MaximizeBox = False
        Me.Name = "Registry"
        Me.Text = "Registry"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBoxRegist.ResumeLayout(False)
        Me.GroupBoxRegist.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelUser As System.Windows.Forms.Label
    Friend WithEvents ButtonRegist As System.Windows.Forms.Button
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents TextBoxInfo As System.Windows.Forms.TextBox
    Friend WithEvents GroupBoxRegist As System.Windows.Forms.GroupBox
    Friend WithEvents TextBoxMailAddr As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxRegCode As System.Windows.Forms.TextBox
    Friend WithEvents LabelSerialNumber As System.Windows.Forms.Label
    Friend WithEvents LabelMailAddress As System.Windows.Forms.Label
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents LabelName As System.Windows.Forms.Label
    Friend WithEvents TextBoxName As System.Windows.Forms.TextBox
    Friend WithEvents ButtonApply As System.Windows.Forms.Button
    Friend WithEvents LabelUserName As System.Windows.Forms.Label
End Class
End Namespace
