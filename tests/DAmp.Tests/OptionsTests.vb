Imports System.Windows.Forms
Imports DAmp
Imports Xunit

Public Class OptionsTests

    <Fact>
    Public Sub FolderRowsShowAndSetTheirOwnKeys()
        ' Rows 4, 14 and 5 as loaded from the stored lists, then the keys of rows 4, 8 and 15 after
        ' they are toggled.
        Assert.Equal({True, True, False, False, True, True}, RunInProgramFolder(AddressOf ToggleFolderRows))
    End Sub

    Private Shared Sub ToggleFolderRows()
        ' The extension lists are set before the form is built, so the folder rows it creates
        ' start from these two lists.
        Global.DAmp.My.MySettings.Default.MAudioExt = "*.mp3;cd"
        Global.DAmp.My.MySettings.Default.MVideoExt = "*.avi;anim"
        Using frm As New frmOptions
            frm.Show()
            ' The rows are read only after LoadTimer turns itself off; pumping messages on this
            ' thread is what lets its ticks run.
            Do While frm.LoadTimer.Enabled
                Application.DoEvents()
            Loop
            With frm.FolderList.Items
                Dim bResult As New List(Of Boolean) From {.Item(4).Checked, .Item(14).Checked, .Item(5).Checked}
                .Item(4).Checked = False
                .Item(8).Checked = True
                .Item(15).Checked = True
                ' The keys are read straight after the toggles, so each check change must have
                ' written its table entry by then; all three results are expected True.
                bResult.Add(HashtableRegistry.GetValue("AudioOptions", "cd") IsNot Nothing)
                bResult.Add(HashtableRegistry.GetValue("AudioOptions", "radio") = "TRUE")
                bResult.Add(HashtableRegistry.GetValue("VideoOptions", "animwatch") = "TRUE")
                ' The delegate runs in the domain made by RunInProgramFolder, so the results go
                ' back through domain data.
                AppDomain.CurrentDomain.SetData("result", bResult.ToArray)
            End With
            frm.DialogResult = DialogResult.Cancel
        End Using
    End Sub

    <Fact>
    Public Sub TableEntriesAreFoundAndReplacedWhateverTheirCase()
        HashtableRegistry.CreateTable("Colours")
        HashtableRegistry.SetValue("Colours", "Main", "1,2,3")
        HashtableRegistry.SetValue("Colours", "MAIN", "4,5,6")
        ' Table and key are looked up in lower case, and the second write under "MAIN" replaces
        ' the value stored under "Main".
        Assert.Equal("4,5,6", HashtableRegistry.GetValue("colours", "main"))
        ' Only one key remains after the two writes, and its text is expected in lower case.
        Assert.Equal("main", HashtableRegistry.GetValuesText("Colours"))
        HashtableRegistry.DropTable("Colours")
    End Sub
End Class
