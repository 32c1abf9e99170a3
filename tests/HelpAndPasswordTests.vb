''' <summary>
''' The help id of the item selected, and the ladder's password.
''' </summary>
<TestFixture(), Apartment(Threading.ApartmentState.STA)>
Public Class HelpAndPasswordTests

    ''' <summary>
    ''' With nothing selected, each check function returns an empty string. Once the Tools menu, the
    ''' Compile toolbar button or the context menu's Help item is selected, the functions return
    ''' "Tools", "CompileFile" and "Help".
    ''' </summary>
    <Test()>
    Public Sub CheckFunctionsGiveTheSelectedItemsHelpIdAndNothingWithoutOne()
        Dim frmMainWindow As frmMain = Main.My.MyProject.Forms.frmMain
        frmMainWindow.Show()
        Dim frmEditor As frmDrawLadder = ActiveChild()
        Assert.That(Check_IsMenuSelected(), [Is].EqualTo(""))
        Assert.That(Check_IsToolStripSelected(frmMainWindow.CompileToolbar), [Is].EqualTo(""))
        Assert.That(Check_IsCantexMenuSelected(frmEditor.ctxtMnu), [Is].EqualTo(""))

        frmEditor.mnuTools.Select()
        Assert.That(Check_IsMenuSelected(), [Is].EqualTo("Tools"))
        frmMainWindow.tlbCompilebtn.Select()
        Assert.That(Check_IsToolStripSelected(frmMainWindow.CompileToolbar), [Is].EqualTo("CompileFile"))
        ' The context menu is shown at the editor's corner before its Help item is selected, and
        ' it is closed again at the end.
        frmEditor.ctxtMnu.Show(frmEditor, New Point(0, 0))
        frmEditor.ctxtmnuHelp.Select()
        Assert.That(Check_IsCantexMenuSelected(frmEditor.ctxtMnu), [Is].EqualTo("Help"))
        frmEditor.ctxtMnu.Close()
    End Sub

    ''' <summary>
    ''' SetPassword takes the current, new and confirmed passwords. It returns "" on success, or a
    ''' resource message otherwise. While no password is set, "" is accepted as the current one.
    ''' Setting a password shows mnuPass and marks the ladder changed. A wrong current password or a
    ''' mismatch leaves the old one. An empty new password removes it and hides mnuPass.
    ''' </summary>
    <Test()>
    Public Sub PasswordIsSetChangedOnlyWithTheCurrentOneAndRemoved()
        Main.My.MyProject.Forms.frmMain.Show()
        Dim frmEditor As frmDrawLadder = Main.My.MyProject.Forms.frmMain.OpenEditor()
        Assert.That(frmEditor.SetPassword("", "plc1", "plc1"), [Is].EqualTo(""))
        Assert.That(frmEditor.omLadderData.strmPassword, [Is].EqualTo("plc1"))
        Assert.That(frmEditor.mnuPass.Visible And frmEditor.omSaveFlag.SaveUndoRedoFlag, [Is].True)

        Assert.That(frmEditor.SetPassword("wrong", "plc2", "plc2"), [Is].EqualTo(ResrcF.GetString("msgWrongPassword")))
        Assert.That(frmEditor.SetPassword("plc1", "plc2", "plc3"), [Is].EqualTo(ResrcF.GetString("msgPasswordMismatch")))
        Assert.That(frmEditor.omLadderData.strmPassword, [Is].EqualTo("plc1"))

        Assert.That(frmEditor.SetPassword("plc1", "", ""), [Is].EqualTo(""))
        Assert.That(frmEditor.omLadderData.strmPassword, [Is].EqualTo(""))
        Assert.That(frmEditor.mnuPass.Visible, [Is].False)
        frmEditor.Dispose()
    End Sub

End Class
