''' <summary>
''' The simulator's state: whether a simulation runs, the constant bits, the tick of the scan and
''' the condition stack behind oIf / oElse / oEndIf, through which the blocks' Evaluate code
''' mirrors the conditional commands of the device.
''' </summary>
Public Module mdlSim
    Public blnmSim As Boolean
    Public omTrue As New clsBit(True)
    Public omFalse As New clsBit(False)
    ''' <summary>
    ''' The time of the current scan, in the tick the hour counter and the control blocks count in.
    ''' </summary>
    Public ousgTmrTickCopy As New clsVar(7US, 0L)
    Private lmConditions As New Stack(Of Boolean)

    ''' <summary>
    ''' Opens a condition: pushes it and returns it.
    ''' </summary>
    Public Function oIf(ByVal ovCond As clsBit) As Boolean
        lmConditions.Push(ovCond.blnmOp)
        Return ovCond.blnmOp
    End Function

    ''' <summary>
    ''' True when the innermost open condition is False.
    ''' </summary>
    Public Function oElse() As Boolean
        Return Not lmConditions.Peek()
    End Function

    ''' <summary>
    ''' Closes the innermost open condition.
    ''' </summary>
    Public Sub oEndIf()
        lmConditions.Pop()
    End Sub
End Module
