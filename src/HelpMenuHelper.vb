' Helpers for showing the program's help file and for building menu entries. ShowHelpTopic opens
' the compiled help file from the main directory, showing its contents for HelpID 0 or its index
' for HelpID 1. It does nothing when the file is absent or for any other ID. AddMenuItem adds a
' separator or a clickable item either to a context menu or, when none is given, to a menu item's
' drop-down list.
Imports DATools

Module HelpMenuHelper

    Public Sub ShowHelpTopic(ByVal ShowFrm As Form, ByVal HelpID As Integer)
        On Error Resume Next
        Dim HelpFile As String
        HelpFile = Tools.MainDIR("D-Amp.chm")

        'Check to see that the Help File exists.
        If Tools.FileOrDirExists(HelpFile) Then
            Select Case HelpID
                Case 0
                    Help.ShowHelp(ShowFrm, HelpFile)
                Case 1
                    Help.ShowHelpIndex(ShowFrm, HelpFile)
            End Select
        End If
    End Sub

    Public Function AddMenuItem(ByVal CtxItem As ContextMenuStrip, ByVal MenuItem As ToolStripMenuItem, ByVal SubProcess As EventHandler, ByVal AddTitle As String, ByVal DefaultValue As String, ByVal AddImage As System.Drawing.Image, ByVal AddCtxtClear As Boolean, ByVal AddCtxtChecked As Boolean, ByVal AddShortcutKey As Shortcut) As ToolStripMenuItem
        On Error Resume Next
        Dim Mi_Item As ToolStripMenuItem = Nothing
        Dim Mi_Line As ToolStripSeparator = Nothing

        ' When both a context menu and a menu item are passed, only the context menu is used.
        If Not CtxItem Is Nothing Then
            ' Passing AddCtxtClear False wipes the existing entries first. A menu is therefore
            ' rebuilt by passing False for its first entry and True for each later one.
            If Not AddCtxtClear Then CtxItem.Items.Clear()

            ' A title of "-" adds a separator, and the function then returns Nothing rather than
            ' an item.
            If AddTitle = "-" Then
                Mi_Line = New ToolStripSeparator
                CtxItem.Items.Add(Mi_Line)
            Else
                Mi_Item = New ToolStripMenuItem(AddTitle, AddImage, SubProcess)
                ' The legacy Shortcut value is cast to Keys, and Tag carries DefaultValue on the
                ' new item.
                Mi_Item.ShortcutKeys = CType(AddShortcutKey, Keys)
                Mi_Item.Checked = AddCtxtChecked
                Mi_Item.Tag = DefaultValue
                CtxItem.Items.Add(Mi_Item)
            End If
        ElseIf Not MenuItem Is Nothing Then
            If Not AddCtxtClear Then MenuItem.DropDownItems.Clear()

            If AddTitle = "-" Then
                Mi_Line = New ToolStripSeparator
                MenuItem.DropDownItems.Add(Mi_Line)
            Else
                Mi_Item = New ToolStripMenuItem(AddTitle, AddImage, SubProcess)
                Mi_Item.ShortcutKeys = CType(AddShortcutKey, Keys)
                Mi_Item.Checked = AddCtxtChecked
                Mi_Item.Tag = DefaultValue
                MenuItem.DropDownItems.Add(Mi_Item)
            End If
        End If

        Return Mi_Item
    End Function
End Module
