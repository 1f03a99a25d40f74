''' <summary>
''' Never shown. frmPlayer leaves it out when it hides the open forms to the tray and when it
''' shows them again on restore.
''' </summary>
Public Class frmHidden
    Inherits System.Windows.Forms.Form
End Class
