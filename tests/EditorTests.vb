''' <summary>
''' The base of the fixtures that work in an editor of the started program: each test gets a new
''' editor, opened as File > New opens it.
''' </summary>
<Apartment(Threading.ApartmentState.STA)>
Public MustInherit Class EditorTests

    Protected frmmEditor As frmDrawLadder

    <SetUp()>
    Public Sub NewEditor()
        Main.My.MyProject.Forms.frmMain.Show()
        frmmEditor = Main.My.MyProject.Forms.frmMain.OpenEditor()
    End Sub

    <TearDown()>
    Public Sub CloseEditor()
        frmmEditor.Dispose()
    End Sub
End Class
