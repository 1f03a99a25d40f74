Imports System.Collections.Generic
Imports System.Windows.Forms
Imports Xunit

Public Class ResourcesTests

    ' Options takes every label from the resources "DAmp.Resources" and its button images from
    ' ResourceAccessor; a missing entry leaves a control without text or image.
    <Fact>
    Public Sub OptionsGivesEveryControlItsLabel()
        ' The form is only constructed, never shown, so every label must already be set by its
        ' constructor.
        Using frm As New DAmp.frmOptions
            Dim lstEmpty As New List(Of String)
            Dim stkControls As New Stack(Of Control)
            ' An explicit stack walks every nested control; only buttons, labels, tab pages and
            ' forms are checked for empty text.
            stkControls.Push(frm)
            While stkControls.Count > 0
                Dim ctl As Control = stkControls.Pop()
                If (TypeOf ctl Is ButtonBase OrElse TypeOf ctl Is Label OrElse TypeOf ctl Is TabPage OrElse TypeOf ctl Is Form) AndAlso ctl.Text = "" Then lstEmpty.Add(ctl.Name)
                For Each ctlChild As Control In ctl.Controls
                    stkControls.Push(ctlChild)
                Next
            End While
            ' List view columns, groups and items are not controls, so the walk above misses them
            ' and they are checked here.
            For Each lv As ListView In New ListView() {frm.SkinList, frm.FolderList}
                For Each col As ColumnHeader In lv.Columns
                    If col.Text = "" Then lstEmpty.Add(lv.Name & " column")
                Next
                For Each grp As ListViewGroup In lv.Groups
                    If grp.Header = "" Then lstEmpty.Add(grp.Name)
                Next
                For Each itm As ListViewItem In lv.Items
                    If itm.Text = "" Then lstEmpty.Add(lv.Name & " item " & itm.Index)
                Next
            Next
            ' All empty names are collected before asserting, so a failure reports every missing
            ' label at once.
            Assert.Empty(lstEmpty)
            Assert.Equal("General", frm.GeneralTab.Text)
            ' The image shows that ResourceAccessor supplied button images, not only text.
            Assert.NotNull(frm.OkButton.Image)
        End Using
    End Sub

End Class
