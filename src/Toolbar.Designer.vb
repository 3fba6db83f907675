Namespace PICProg4U
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Toolbar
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Toolbar))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.btnMove = New System.Windows.Forms.ToolStripButton
        Me.btnOpen = New System.Windows.Forms.ToolStripButton
        Me.btnRead = New System.Windows.Forms.ToolStripButton
        Me.btnWrite = New System.Windows.Forms.ToolStripDropDownButton
        Me.ToolStripMenuReload = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuWrite = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuNew = New System.Windows.Forms.ToolStripMenuItem
        Me.btnVerify = New System.Windows.Forms.ToolStripButton
        Me.btnErase = New System.Windows.Forms.ToolStripButton
        Me.btnBlank = New System.Windows.Forms.ToolStripButton
        Me.Separator = New System.Windows.Forms.ToolStripSeparator
        Me.btnSmall = New System.Windows.Forms.ToolStripButton
        Me.btnClose = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolBarToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.CanOverflow = False
        Me.ToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnMove, Me.btnOpen, Me.btnRead, Me.btnWrite, Me.btnVerify, Me.btnErase, Me.btnBlank, Me.Separator, Me.btnSmall, Me.btnClose, Me.ToolStripButton1})
        Me.ToolStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(234, 31)
        Me.ToolStrip.TabIndex = 1
        Me.ToolStrip.Text = "ToolStrip1"
        '
        'btnMove
        '
        Me.btnMove.AutoSize = False
        Me.btnMove.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnMove.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnMove.Image = My.Resources.Resources.move16
        Me.btnMove.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnMove.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnMove.Name = "btnMove"
        Me.btnMove.Size = New System.Drawing.Size(12, 20)
        '
        'btnOpen
        '
        Me.btnOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnOpen.Image = My.Resources.Resources.open16
        Me.btnOpen.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(23, 20)
        Me.btnOpen.ToolTipText = "Hexファイルを開きます"
        '
        'btnRead
        '
        Me.btnRead.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnRead.Image = My.Resources.Resources.read16
        Me.btnRead.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnRead.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRead.Name = "btnRead"
        Me.btnRead.Size = New System.Drawing.Size(23, 20)
        Me.btnRead.ToolTipText = "デバイスから読み取ります"
        '
        'btnWrite
        '
        Me.btnWrite.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnWrite.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuReload, Me.ToolStripMenuWrite, Me.ToolStripMenuNew})
        Me.btnWrite.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnWrite.Image = My.Resources.Resources.write16
        Me.btnWrite.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnWrite.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Size = New System.Drawing.Size(29, 20)
        Me.btnWrite.ToolTipText = "デバイスに書き込みます"
        '
        'ToolStripMenuReload
        '
        Me.ToolStripMenuReload.Name = "ToolStripMenuReload"
        Me.ToolStripMenuReload.Size = New System.Drawing.Size(302, 22)
        Me.ToolStripMenuReload.Text = "同じHexファイルを再度読み込んで書き込む(&R)"
        '
        'ToolStripMenuWrite
        '
        Me.ToolStripMenuWrite.Name = "ToolStripMenuWrite"
        Me.ToolStripMenuWrite.Size = New System.Drawing.Size(302, 22)
        Me.ToolStripMenuWrite.Text = "現在のバッファの内容を書き込む(&W)"
        '
        'ToolStripMenuNew
        '
        Me.ToolStripMenuNew.Name = "ToolStripMenuNew"
        Me.ToolStripMenuNew.Size = New System.Drawing.Size(302, 22)
        Me.ToolStripMenuNew.Text = "別のHexファイルを新規に読み込んで書き込む(&N)"
        '
        'btnVerify
        '
        Me.btnVerify.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnVerify.Image = My.Resources.Resources.verify16
        Me.btnVerify.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnVerify.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnVerify.Name = "btnVerify"
        Me.btnVerify.Size = New System.Drawing.Size(23, 20)
        Me.btnVerify.ToolTipText = "デバイスを照合します"
        '
        'btnErase
        '
        Me.btnErase.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnErase.Image = My.Resources.Resources.erase16
        Me.btnErase.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnErase.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnErase.Name = "btnErase"
        Me.btnErase.Size = New System.Drawing.Size(23, 20)
        Me.btnErase.ToolTipText = "デバイスを消去します"
        '
        'btnBlank
        '
        Me.btnBlank.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnBlank.Image = My.Resources.Resources.blank16
        Me.btnBlank.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnBlank.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnBlank.Name = "btnBlank"
        Me.btnBlank.Size = New System.Drawing.Size(23, 20)
        Me.btnBlank.ToolTipText = "ブランクチェックします"
        '
        'Separator
        '
        Me.Separator.Name = "Separator"
        Me.Separator.Size = New System.Drawing.Size(6, 23)
        '
        'btnSmall
        '
        Me.btnSmall.AutoSize = False
        Me.btnSmall.AutoToolTip = False
        Me.btnSmall.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnSmall.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSmall.Image = My.Resources.Resources.small8
        Me.btnSmall.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnSmall.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.btnSmall.Margin = New System.Windows.Forms.Padding(0, 11, 0, 0)
        Me.btnSmall.Name = "btnSmall"
        Me.btnSmall.Size = New System.Drawing.Size(12, 12)
        '
        'btnClose
        '
        Me.btnClose.AutoSize = False
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnClose.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnClose.Image = My.Resources.Resources.close8
        Me.btnClose.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnClose.Margin = New System.Windows.Forms.Padding(-12, 1, 0, 0)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(12, 12)
        Me.btnClose.ToolTipText = "ツールバーを閉じる"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(28, 28)
        Me.ToolStripButton1.Text = "ToolStripButton1"
        '
        'ToolBarToolTip
        '
        Me.ToolBarToolTip.IsBalloon = True
        '
        'Toolbar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(175, 21)
        Me.ControlBox = False
        Me.Controls.Add(Me.ToolStrip)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Toolbar"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents btnMove As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnRead As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnVerify As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnErase As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnBlank As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSmall As System.Windows.Forms.ToolStripButton
    Friend WithEvents Separator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolBarToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnWrite As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripMenuReload As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuWrite As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuNew As System.Windows.Forms.ToolStripMenuItem
End Class
End Namespace
