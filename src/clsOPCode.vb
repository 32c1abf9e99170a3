''' <summary>
''' Pairs an instruction string with a 16-bit opcode, and provides a byte list that rejects any add
''' past a 32500-byte limit by throwing an overflow exception.
''' </summary>
Public Class clsOpCode
    Public strIns As String
    Public usmOpCode As UShort
    Public Sub New(ByVal strvIns As String, ByVal usvOpCode As UShort)
        strIns = strvIns
        usmOpCode = usvOpCode
    End Sub
End Class
Public Class ListByteCommands : Inherits List(Of Byte)
    Shadows Sub Add(ByVal btmByte As Byte)
        If MyBase.Count < 32500 Then
            MyBase.Add(btmByte)
        Else
            Throw New FlashMemoryOverFlowException
        End If
    End Sub
    Shadows Sub AddRange(ByVal lmByte As List(Of Byte))
        ' The whole range is checked before anything is added, so a rejected range leaves the list
        ' unchanged.
        If MyBase.Count + lmByte.Count < 32500 Then
            MyBase.AddRange(lmByte)
        Else
            Throw New FlashMemoryOverFlowException
        End If
    End Sub
    Shadows Sub AddRange(ByVal abtmByte() As Byte)
        If MyBase.Count + abtmByte.Count < 32500 Then
            MyBase.AddRange(abtmByte)
        Else
            Throw New FlashMemoryOverFlowException
        End If
    End Sub
End Class
Public Class FlashMemoryOverFlowException : Inherits ApplicationException
    Sub New()
        ' The message text is looked up by key from a resource set.
        MyBase.New(mdlGenaralFunctions.ResrcF.GetString("errProg Memory size exceed"))
    End Sub
End Class
