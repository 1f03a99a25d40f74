<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEQ
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.PClose = New System.Windows.Forms.PictureBox()
        Me.PnlTitle = New System.Windows.Forms.Panel()
        Me.PPresets = New System.Windows.Forms.PictureBox()
        Me.PEQEnable = New System.Windows.Forms.PictureBox()
        Me.TtipProvider = New System.Windows.Forms.ToolTip(Me.components)
        Me.Tb16K = New SliderControl()
        Me.Tb14K = New SliderControl()
        Me.Tb12K = New SliderControl()
        Me.Tb6K = New SliderControl()
        Me.Tb3K = New SliderControl()
        Me.Tb1K = New SliderControl()
        Me.Tb600 = New SliderControl()
        Me.Tb310 = New SliderControl()
        Me.Tb170 = New SliderControl()
        Me.TbReverb = New SliderControl()
        Me.Tb80 = New SliderControl()
        Me.PBGraph = New System.Windows.Forms.PictureBox()
        Me.Tb16K.AddValueChanged(AddressOf Me.Tb16K_ValueChanged)
        Me.Tb16K.AddValueReleased(AddressOf Me.Tb16K_ValueReleased)
        Me.Tb14K.AddValueChanged(AddressOf Me.Tb14K_ValueChanged)
        Me.Tb14K.AddValueReleased(AddressOf Me.Tb14K_ValueReleased)
        Me.Tb12K.AddValueChanged(AddressOf Me.Tb12K_ValueChanged)
        Me.Tb12K.AddValueReleased(AddressOf Me.Tb12K_ValueReleased)
        Me.Tb6K.AddValueChanged(AddressOf Me.Tb6K_ValueChanged)
        Me.Tb6K.AddValueReleased(AddressOf Me.Tb6K_ValueReleased)
        Me.Tb3K.AddValueChanged(AddressOf Me.Tb3K_ValueChanged)
        Me.Tb3K.AddValueReleased(AddressOf Me.Tb3K_ValueReleased)
        Me.Tb1K.AddValueChanged(AddressOf Me.Tb1K_ValueChanged)
        Me.Tb1K.AddValueReleased(AddressOf Me.Tb1K_ValueReleased)
        Me.Tb600.AddValueChanged(AddressOf Me.Tb600_ValueChanged)
        Me.Tb600.AddValueReleased(AddressOf Me.Tb600_ValueReleased)
        Me.Tb310.AddValueChanged(AddressOf Me.Tb310_ValueChanged)
        Me.Tb310.AddValueReleased(AddressOf Me.Tb310_ValueReleased)
        Me.Tb170.AddValueChanged(AddressOf Me.Tb170_ValueChanged)
        Me.Tb170.AddValueReleased(AddressOf Me.Tb170_ValueReleased)
        Me.TbReverb.AddValueChanged(AddressOf Me.TbReverb_ValueChanged)
        Me.TbReverb.AddValueReleased(AddressOf Me.TbReverb_ValueReleased)
        Me.Tb80.AddValueChanged(AddressOf Me.Tb80_ValueChanged)
        Me.Tb80.AddValueReleased(AddressOf Me.Tb80_ValueReleased)
        CType(Me.PClose, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PPresets, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PEQEnable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBGraph, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PClose
        '
        Me.PClose.BackColor = System.Drawing.Color.Transparent
        Me.PClose.Location = New System.Drawing.Point(264, 3)
        Me.PClose.Name = "pClose"
        Me.PClose.Size = New System.Drawing.Size(9, 9)
        Me.PClose.TabIndex = 0
        Me.PClose.TabStop = False
        Me.TtipProvider.SetToolTip(Me.PClose, "Close")
        '
        'PnlTitle
        '
        Me.PnlTitle.BackColor = System.Drawing.Color.Transparent
        Me.PnlTitle.Location = New System.Drawing.Point(10, 4)
        Me.PnlTitle.Name = "pnlTitle"
        Me.PnlTitle.Size = New System.Drawing.Size(252, 13)
        Me.PnlTitle.TabIndex = 1
        '
        'PPresets
        '
        Me.PPresets.BackColor = System.Drawing.Color.Transparent
        Me.PPresets.Location = New System.Drawing.Point(217, 19)
        Me.PPresets.Name = "pPresets"
        Me.PPresets.Size = New System.Drawing.Size(44, 12)
        Me.PPresets.TabIndex = 13
        Me.PPresets.TabStop = False
        Me.TtipProvider.SetToolTip(Me.PPresets, "Presets menu")
        '
        'PEQEnable
        '
        Me.PEQEnable.BackColor = System.Drawing.Color.Transparent
        Me.PEQEnable.Location = New System.Drawing.Point(15, 18)
        Me.PEQEnable.Name = "pEQEnable"
        Me.PEQEnable.Size = New System.Drawing.Size(24, 12)
        Me.PEQEnable.TabIndex = 14
        Me.PEQEnable.TabStop = False
        Me.TtipProvider.SetToolTip(Me.PEQEnable, "Enable/disable EQ")
        '
        'Tb16K
        '
        Me.Tb16K.BackColor = System.Drawing.Color.Transparent
        Me.Tb16K.Location = New System.Drawing.Point(241, 14)
        Me.Tb16K.SetMaximum(24)
        Me.Tb16K.SetMinimum(0)
        Me.Tb16K.Name = "tb16K"
        Me.Tb16K.SetOrientation(System.Windows.Forms.Orientation.Vertical)
        Me.Tb16K.Size = New System.Drawing.Size(11, 109)
        Me.Tb16K.SetBackImage(Nothing)
        Me.Tb16K.SetThumbSize(New System.Drawing.Size(10, 11))
        Me.Tb16K.TabIndex = 12
        Me.TtipProvider.SetToolTip(Me.Tb16K, "16 KHz")
        Me.Tb16K.SetValue(12)
        '
        'Tb14K
        '
        Me.Tb14K.BackColor = System.Drawing.Color.Transparent
        Me.Tb14K.Location = New System.Drawing.Point(223, 14)
        Me.Tb14K.SetMaximum(24)
        Me.Tb14K.SetMinimum(0)
        Me.Tb14K.Name = "tb14K"
        Me.Tb14K.SetOrientation(System.Windows.Forms.Orientation.Vertical)
        Me.Tb14K.Size = New System.Drawing.Size(11, 109)
        Me.Tb14K.SetBackImage(Nothing)
        Me.Tb14K.SetThumbSize(New System.Drawing.Size(10, 11))
        Me.Tb14K.TabIndex = 11
        Me.TtipProvider.SetToolTip(Me.Tb14K, "14 KHz")
        Me.Tb14K.SetValue(12)
        '
        'Tb12K
        '
        Me.Tb12K.BackColor = System.Drawing.Color.Transparent
        Me.Tb12K.Location = New System.Drawing.Point(205, 14)
        Me.Tb12K.SetMaximum(24)
        Me.Tb12K.SetMinimum(0)
        Me.Tb12K.Name = "tb12K"
        Me.Tb12K.SetOrientation(System.Windows.Forms.Orientation.Vertical)
        Me.Tb12K.Size = New System.Drawing.Size(11, 109)
        Me.Tb12K.SetBackImage(Nothing)
        Me.Tb12K.SetThumbSize(New System.Drawing.Size(10, 11))
        Me.Tb12K.TabIndex = 10
        Me.TtipProvider.SetToolTip(Me.Tb12K, "12 KHz")
        Me.Tb12K.SetValue(12)
        '
        'Tb6K
        '
        Me.Tb6K.BackColor = System.Drawing.Color.Transparent
        Me.Tb6K.Location = New System.Drawing.Point(187, 14)
        Me.Tb6K.SetMaximum(24)
        Me.Tb6K.SetMinimum(0)
        Me.Tb6K.Name = "tb6K"
        Me.Tb6K.SetOrientation(System.Windows.Forms.Orientation.Vertical)
        Me.Tb6K.Size = New System.Drawing.Size(11, 109)
        Me.Tb6K.SetBackImage(Nothing)
        Me.Tb6K.SetThumbSize(New System.Drawing.Size(10, 11))
        Me.Tb6K.TabIndex = 9
        Me.TtipProvider.SetToolTip(Me.Tb6K, "6 KHz")
        Me.Tb6K.SetValue(12)
        '
        'Tb3K
        '
        Me.Tb3K.BackColor = System.Drawing.Color.Transparent
        Me.Tb3K.Location = New System.Drawing.Point(169, 14)
        Me.Tb3K.SetMaximum(24)
        Me.Tb3K.SetMinimum(0)
        Me.Tb3K.Name = "tb3K"
        Me.Tb3K.SetOrientation(System.Windows.Forms.Orientation.Vertical)
        Me.Tb3K.Size = New System.Drawing.Size(11, 109)
        Me.Tb3K.SetBackImage(Nothing)
        Me.Tb3K.SetThumbSize(New System.Drawing.Size(10, 11))
        Me.Tb3K.TabIndex = 8
        Me.TtipProvider.SetToolTip(Me.Tb3K, "3 KHz")
        Me.Tb3K.SetValue(12)
        '
        'Tb1K
        '
        Me.Tb1K.BackColor = System.Drawing.Color.Transparent
        Me.Tb1K.Location = New System.Drawing.Point(151, 14)
        Me.Tb1K.SetMaximum(24)
        Me.Tb1K.SetMinimum(0)
        Me.Tb1K.Name = "tb1K"
        Me.Tb1K.SetOrientation(System.Windows.Forms.Orientation.Vertical)
        Me.Tb1K.Size = New System.Drawing.Size(11, 109)
        Me.Tb1K.SetBackImage(Nothing)
        Me.Tb1K.SetThumbSize(New System.Drawing.Size(10, 11))
        Me.Tb1K.TabIndex = 7
        Me.TtipProvider.SetToolTip(Me.Tb1K, "1 KHz")
        Me.Tb1K.SetValue(12)
        '
        'Tb600
        '
        Me.Tb600.BackColor = System.Drawing.Color.Transparent
        Me.Tb600.Location = New System.Drawing.Point(133, 14)
        Me.Tb600.SetMaximum(24)
        Me.Tb600.SetMinimum(0)
        Me.Tb600.Name = "tb600"
        Me.Tb600.SetOrientation(System.Windows.Forms.Orientation.Vertical)
        Me.Tb600.Size = New System.Drawing.Size(11, 109)
        Me.Tb600.SetBackImage(Nothing)
        Me.Tb600.SetThumbSize(New System.Drawing.Size(10, 11))
        Me.Tb600.TabIndex = 6
        Me.TtipProvider.SetToolTip(Me.Tb600, "600 Hz")
        Me.Tb600.SetValue(12)
        '
        'Tb310
        '
        Me.Tb310.BackColor = System.Drawing.Color.Transparent
        Me.Tb310.Location = New System.Drawing.Point(115, 14)
        Me.Tb310.SetMaximum(24)
        Me.Tb310.SetMinimum(0)
        Me.Tb310.Name = "tb310"
        Me.Tb310.SetOrientation(System.Windows.Forms.Orientation.Vertical)
        Me.Tb310.Size = New System.Drawing.Size(11, 109)
        Me.Tb310.SetBackImage(Nothing)
        Me.Tb310.SetThumbSize(New System.Drawing.Size(10, 11))
        Me.Tb310.TabIndex = 5
        Me.TtipProvider.SetToolTip(Me.Tb310, "310 Hz")
        Me.Tb310.SetValue(12)
        '
        'Tb170
        '
        Me.Tb170.BackColor = System.Drawing.Color.Transparent
        Me.Tb170.Location = New System.Drawing.Point(97, 14)
        Me.Tb170.SetMaximum(24)
        Me.Tb170.SetMinimum(0)
        Me.Tb170.Name = "tb170"
        Me.Tb170.SetOrientation(System.Windows.Forms.Orientation.Vertical)
        Me.Tb170.Size = New System.Drawing.Size(11, 109)
        Me.Tb170.SetBackImage(Nothing)
        Me.Tb170.SetThumbSize(New System.Drawing.Size(10, 11))
        Me.Tb170.TabIndex = 4
        Me.TtipProvider.SetToolTip(Me.Tb170, "170 Hz")
        Me.Tb170.SetValue(12)
        '
        'TbReverb
        '
        Me.TbReverb.BackColor = System.Drawing.Color.Transparent
        Me.TbReverb.Location = New System.Drawing.Point(22, 14)
        Me.TbReverb.SetMaximum(20)
        Me.TbReverb.SetMinimum(0)
        Me.TbReverb.Name = "tbReverb"
        Me.TbReverb.SetOrientation(System.Windows.Forms.Orientation.Vertical)
        Me.TbReverb.Size = New System.Drawing.Size(11, 109)
        Me.TbReverb.SetBackImage(Nothing)
        Me.TbReverb.SetThumbSize(New System.Drawing.Size(10, 11))
        Me.TbReverb.TabIndex = 3
        Me.TtipProvider.SetToolTip(Me.TbReverb, "Reverb")
        Me.TbReverb.SetValue(0)
        '
        'Tb80
        '
        Me.Tb80.BackColor = System.Drawing.Color.Transparent
        Me.Tb80.Location = New System.Drawing.Point(79, 14)
        Me.Tb80.SetMaximum(24)
        Me.Tb80.SetMinimum(0)
        Me.Tb80.Name = "tb80"
        Me.Tb80.SetOrientation(System.Windows.Forms.Orientation.Vertical)
        Me.Tb80.Size = New System.Drawing.Size(11, 109)
        Me.Tb80.SetBackImage(Nothing)
        Me.Tb80.SetThumbSize(New System.Drawing.Size(10, 11))
        Me.Tb80.TabIndex = 2
        Me.TtipProvider.SetToolTip(Me.Tb80, "80 Hz")
        Me.Tb80.SetValue(12)
        '
        'PBGraph
        '
        Me.PBGraph.BackColor = System.Drawing.Color.Transparent
        Me.PBGraph.Location = New System.Drawing.Point(48, 37)
        Me.PBGraph.Name = "PBGraph"
        Me.PBGraph.Size = New System.Drawing.Size(22, 20)
        Me.PBGraph.TabIndex = 15
        Me.PBGraph.TabStop = False
        '
        'frmEQ
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(275, 116)
        Me.Controls.Add(Me.PBGraph)
        Me.Controls.Add(Me.PEQEnable)
        Me.Controls.Add(Me.PPresets)
        Me.Controls.Add(Me.Tb16K)
        Me.Controls.Add(Me.Tb14K)
        Me.Controls.Add(Me.Tb12K)
        Me.Controls.Add(Me.Tb6K)
        Me.Controls.Add(Me.Tb3K)
        Me.Controls.Add(Me.Tb1K)
        Me.Controls.Add(Me.Tb600)
        Me.Controls.Add(Me.Tb310)
        Me.Controls.Add(Me.Tb170)
        Me.Controls.Add(Me.TbReverb)
        Me.Controls.Add(Me.Tb80)
        Me.Controls.Add(Me.PnlTitle)
        Me.Controls.Add(Me.PClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmEQ"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "D-Amp EQ"
        Me.TransparencyKey = System.Drawing.Color.Magenta
        CType(Me.PClose, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PPresets, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PEQEnable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBGraph, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PClose As System.Windows.Forms.PictureBox
    Friend WithEvents PnlTitle As System.Windows.Forms.Panel
    Friend WithEvents Tb80 As SliderControl
    Friend WithEvents TbReverb As SliderControl
    Friend WithEvents Tb170 As SliderControl
    Friend WithEvents Tb310 As SliderControl
    Friend WithEvents Tb600 As SliderControl
    Friend WithEvents Tb1K As SliderControl
    Friend WithEvents Tb3K As SliderControl
    Friend WithEvents Tb6K As SliderControl
    Friend WithEvents Tb12K As SliderControl
    Friend WithEvents Tb14K As SliderControl
    Friend WithEvents Tb16K As SliderControl
    Friend WithEvents PPresets As System.Windows.Forms.PictureBox
    Friend WithEvents PEQEnable As System.Windows.Forms.PictureBox
    Friend WithEvents TtipProvider As System.Windows.Forms.ToolTip
    Friend WithEvents PBGraph As System.Windows.Forms.PictureBox

End Class
