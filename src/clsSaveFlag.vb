''' <summary>
''' The unsaved flag of an editor's ladder, and its undo history: setting the flag for a change
''' stores a snapshot of the ladder, and the editor follows the flag through SaveFlagChanged.
''' </summary>
Public Class clsSaveFlag
    Inherits clsUndoRedo

    Public Event SaveFlagChanged(ByVal blnvUnsaved As Boolean)
    Private blnmUnsaved As Boolean
    Private frmmEditor As frmDrawLadder

    ''' <summary>
    ''' Starts the history with the editor's ladder as it is.
    ''' </summary>
    Public Sub New(ByVal frmvEditor As frmDrawLadder)
        frmmEditor = frmvEditor
        AddHistory("Ladder", frmvEditor.omLadderData)
    End Sub

    ''' <summary>
    ''' True while the ladder has changes not saved; setting it True stores the changed ladder.
    ''' </summary>
    Public Property SaveUndoRedoFlag() As Boolean
        Get
            Return blnmUnsaved
        End Get
        Set(ByVal value As Boolean)
            If value Then AddHistory("Ladder", frmmEditor.omLadderData)
            blnmUnsaved = value
            RaiseEvent SaveFlagChanged(value)
        End Set
    End Property

    ''' <summary>
    ''' The editor's ladder; Undo and Redo put the ladder of a snapshot here.
    ''' </summary>
    Public Property Ladder() As clsGrid
        Get
            Return frmmEditor.omLadderData
        End Get
        Set(ByVal value As clsGrid)
            frmmEditor.omLadderData = value
            blnmUnsaved = True
            RaiseEvent SaveFlagChanged(True)
        End Set
    End Property
End Class
