''' <summary>
''' The property window: a PropertyGrid showing the block of the selected cell through its
''' GlobalizedPropertyDescriptors. An edit goes through the block's own setter, marks the ladder
''' changed and redraws it.
''' </summary>
Public Class frmPropertyWindow
    Inherits System.Windows.Forms.Form

    Friend WithEvents pgProperties As New System.Windows.Forms.PropertyGrid

    Public Sub New()
        pgProperties.Dock = DockStyle.Fill
        Controls.Add(pgProperties)
        Text = ResrcF.GetString("Property Window")
        ClientSize = New Size(240, 320)
    End Sub

    Private Sub pgProperties_PropertyValueChanged(ByVal s As Object, ByVal e As PropertyValueChangedEventArgs) Handles pgProperties.PropertyValueChanged
        ActiveChild().omSaveFlag.SaveUndoRedoFlag = True
        frmMain.UpdateSavebtn()
        ActiveChild().picDrawLadder.Invalidate()
    End Sub
End Class
