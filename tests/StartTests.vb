''' <summary>
''' J1: the start's main window.
''' </summary>
<TestFixture(), Apartment(Threading.ApartmentState.STA)>
Public Class StartTests

    <Test()>
    Public Sub MainWindowComesUpWithMenuBarAndToolbars()
        Dim frm As frmMain = Main.My.MyProject.Forms.frmMain
        frm.Show()
        Assert.That(frm.IsMdiContainer, [Is].True)
        Assert.That(frm.MainMenuStrip, [Is].SameAs(frm.MdiParentMenuBar))
        Assert.That(frm.MdiParentMenuBar.Items.Contains(frm.mnuFile), [Is].True)
        Assert.That(frm.StandardToolbar.Items.Contains(frm.tlbSavebtn), [Is].True)
        Assert.That(frm.DebugToolBar.Items.Contains(frm.tlbExeSingleScanbtn), [Is].True)
    End Sub

End Class
