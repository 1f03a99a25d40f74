''' <summary>
''' Form that centers itself on its parent when loaded.
''' </summary>
Public Class frmPreview
	
	Private Sub frmPreview_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        Me.CenterToParent()
    End Sub
	
End Class
