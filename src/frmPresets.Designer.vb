<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPresets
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
		Me.tblButtons = New System.Windows.Forms.TableLayoutPanel()
		Me.cmdCancel = New System.Windows.Forms.Button()
		Me.cmdLoad = New System.Windows.Forms.Button()
		Me.lstPresets = New System.Windows.Forms.ListBox()
		Me.tblButtons.SuspendLayout
		Me.SuspendLayout
		'
		'tblButtons
		'
		Me.tblButtons.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom  _
					Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
		Me.tblButtons.ColumnCount = 2
		Me.tblButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50!))
		Me.tblButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50!))
		Me.tblButtons.Controls.Add(Me.cmdLoad, 0, 0)
		Me.tblButtons.Controls.Add(Me.cmdCancel, 1, 0)
		Me.tblButtons.Location = New System.Drawing.Point(112, 166)
		Me.tblButtons.Name = "tblButtons"
		Me.tblButtons.RowCount = 1
		Me.tblButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50!))
		Me.tblButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50!))
		Me.tblButtons.Size = New System.Drawing.Size(144, 36)
		Me.tblButtons.TabIndex = 2
		'
		'cmdCancel
		'
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.Dock = System.Windows.Forms.DockStyle.Fill
		Me.cmdCancel.Image = ResourceAccessor.GetCloseImage()
		Me.cmdCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.cmdCancel.Location = New System.Drawing.Point(75, 3)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.Size = New System.Drawing.Size(66, 30)
		Me.cmdCancel.TabIndex = 2
		Me.cmdCancel.Text = "Cancel"
		Me.cmdCancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'cmdLoad
		'
		Me.cmdLoad.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdLoad.Dock = System.Windows.Forms.DockStyle.Fill
		Me.cmdLoad.Image = ResourceAccessor.GetOkImage()
		Me.cmdLoad.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.cmdLoad.Location = New System.Drawing.Point(3, 3)
		Me.cmdLoad.Name = "cmdLoad"
		Me.cmdLoad.Size = New System.Drawing.Size(66, 30)
		Me.cmdLoad.TabIndex = 3
		Me.cmdLoad.Text = "Load"
		Me.cmdLoad.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'lstPresets
		'
		Me.lstPresets.FormattingEnabled = true
		Me.lstPresets.IntegralHeight = false
		Me.lstPresets.Location = New System.Drawing.Point(9, 9)
		Me.lstPresets.Name = "lstPresets"
		Me.lstPresets.Size = New System.Drawing.Size(243, 156)
		Me.lstPresets.TabIndex = 3
		'
		'frmPresets
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(260, 206)
		Me.Controls.Add(Me.lstPresets)
		Me.Controls.Add(Me.tblButtons)
		Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.MaximizeBox = false
		Me.MinimizeBox = false
		Me.Name = "frmPresets"
		Me.ShowInTaskbar = false
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Presets"
		Me.tblButtons.ResumeLayout(false)
		Me.ResumeLayout(false)
		
End Sub
	Friend WithEvents tblButtons As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents cmdCancel As System.Windows.Forms.Button
	Friend WithEvents lstPresets As System.Windows.Forms.ListBox
	Friend WithEvents cmdLoad As System.Windows.Forms.Button
End Class
