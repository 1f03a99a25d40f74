<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPreview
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
		Me.cmdClose = New System.Windows.Forms.Button()
		Me.tblButtons.SuspendLayout
		Me.SuspendLayout
		'
		'tblButtons
		'
		Me.tblButtons.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom  _
					Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
		Me.tblButtons.ColumnCount = 3
		Me.tblButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50!))
		Me.tblButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50!))
		Me.tblButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 72!))
		Me.tblButtons.Controls.Add(Me.cmdClose, 2, 0)
		Me.tblButtons.Location = New System.Drawing.Point(32, 92)
		Me.tblButtons.Name = "tblButtons"
		Me.tblButtons.RowCount = 1
		Me.tblButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50!))
		Me.tblButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50!))
		Me.tblButtons.Size = New System.Drawing.Size(216, 36)
		Me.tblButtons.TabIndex = 3
		'
		'cmdClose
		'
		Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.OK
		Me.cmdClose.Dock = System.Windows.Forms.DockStyle.Fill
		Me.cmdClose.Image = ResourceAccessor.GetCloseImage()
		Me.cmdClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.cmdClose.Location = New System.Drawing.Point(147, 3)
		Me.cmdClose.Name = "cmdClose"
		Me.cmdClose.Size = New System.Drawing.Size(66, 30)
		Me.cmdClose.TabIndex = 2
		Me.cmdClose.Text = "OK"
		Me.cmdClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.cmdClose.UseVisualStyleBackColor = true
		'
		'frmPreview
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
		Me.ClientSize = New System.Drawing.Size(247, 130)
		Me.Controls.Add(Me.tblButtons)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.MaximizeBox = false
		Me.MinimizeBox = false
		Me.Name = "frmPreview"
		Me.ShowIcon = false
		Me.ShowInTaskbar = false
		Me.Text = "Preview"
		Me.tblButtons.ResumeLayout(false)
		Me.ResumeLayout(false)
		
End Sub
	Friend WithEvents tblButtons As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents cmdClose As System.Windows.Forms.Button
End Class
