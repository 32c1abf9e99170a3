''' <summary>
''' The undo and redo stacks of a clsUndoRedo. Each entry is a clsPropertyValue snapshot, written
''' to its own file under Undo/ or Redo/, of the owner's property that Store names, as it stands
''' after a change; the top of the undo stack is the current state. Undo moves the top to the redo
''' stack and sets the property to the state before it; Redo brings it back; a new Store clears the
''' redo stack.
''' </summary>
Public Class clsModificationHistory
    Private omOwner As clsUndoRedo
    Private lmUndo As New Stack(Of clsPropertyValue)
    Private lmRedo As New Stack(Of clsPropertyValue)
    Private ilmSnapshots As Integer

    Public Sub New(ByVal ovOwner As clsUndoRedo)
        omOwner = ovOwner
    End Sub

    Public ReadOnly Property CanUndo() As Boolean
        Get
            Return lmUndo.Count > 1
        End Get
    End Property

    Public ReadOnly Property CanRedo() As Boolean
        Get
            Return lmRedo.Count > 0
        End Get
    End Property

    Public Sub Store(ByVal strvName As String, ByVal ovValue As Object)
        lmUndo.Push(New clsPropertyValue(NewName(strvName), ovValue, True))
        ClearRedoStack()
    End Sub

    Public Sub Undo()
        Dim ovEntry As clsPropertyValue = lmUndo.Pop()
        lmRedo.Push(New clsPropertyValue(ovEntry.Name, ovEntry(True), False))
        CallByName(omOwner, PropertyName(ovEntry), CallType.Let, lmUndo.Peek()(True))
    End Sub

    Public Sub Redo()
        Dim ovEntry As clsPropertyValue = lmRedo.Pop()
        Dim ovValue As Object = ovEntry(False)
        lmUndo.Push(New clsPropertyValue(ovEntry.Name, ovValue, True))
        CallByName(omOwner, PropertyName(ovEntry), CallType.Let, ovValue)
    End Sub

    Public Sub ClearUndoStack()
        lmUndo.Clear()
    End Sub

    Public Sub ClearRedoStack()
        lmRedo.Clear()
    End Sub

    ''' <summary>
    ''' A file name of its own for each snapshot: the property's name and a number after "_".
    ''' </summary>
    Private Function NewName(ByVal strvName As String) As String
        ilmSnapshots += 1
        Return strvName & "_" & ilmSnapshots & "_" & omOwner.GetHashCode()
    End Function

    Private Function PropertyName(ByVal ovEntry As clsPropertyValue) As String
        Return ovEntry.Name.Split("_"c)(0)
    End Function
End Class
