Option Strict Off
Option Explicit On

''' <summary>
''' AddHistory is ignored while an undo or redo replays values, so restored values are not stored as
''' new history.
''' </summary>
Public MustInherit Class clsUndoRedo
    Private omModHistory As New clsModificationHistory(Me)
    Private blnmBeingUndone As Boolean = False

    Protected Sub AddHistory(ByVal strvName As String, ByVal ovValue As Object)
        If Not blnmBeingUndone Then omModHistory.Store(strvName, ovValue)
    End Sub

    ''' <summary>
    ''' No type is declared, so under Option Strict Off this returns Object.
    ''' </summary>
    Public ReadOnly Property CanUndo()
        Get
            CanUndo = omModHistory.CanUndo
        End Get
    End Property

    Public ReadOnly Property CanRedo()
        Get
            CanRedo = omModHistory.CanRedo
        End Get
    End Property

    Public Sub Undo()
        If omModHistory.CanUndo Then
            blnmBeingUndone = True      'Set Flag to Indicate that an undo is in progress 
            ' If this throws, the flag stays True and AddHistory records nothing afterwards.
            omModHistory.Undo()
            blnmBeingUndone = False     'Reset - Get ready accept additional history
        End If
    End Sub

    Public Sub Redo()
        If omModHistory.CanRedo Then
            blnmBeingUndone = True      'Set Flag to Indicate that a Redo is in progress 
            omModHistory.Redo()
            blnmBeingUndone = False     'Reset - Get ready accept additional history
        End If
    End Sub

    Public Sub ClearRedo()
        If omModHistory.CanRedo Then omModHistory.ClearRedoStack()
    End Sub

    Public Sub ClearUndo()
        If omModHistory.CanUndo Then omModHistory.ClearUndoStack()
    End Sub
End Class
