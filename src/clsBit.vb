''' <summary>
''' One bit of the ladder's memory: a block's output, a pin's trigger or a flag. usmOffset and
''' usmBitPos give its place in the device's bit memory.
''' </summary>
<Serializable()> Public Class clsBit
    Public blnmOp As Boolean
    Public usmOffset As UShort
    Public usmBitPos As UShort

    Public Sub New()
    End Sub

    Public Sub New(ByVal blnvOp As Boolean)
        blnmOp = blnvOp
    End Sub

    ''' <summary>
    ''' Reads the bit itself; an assignment copies only the value of the bit given, so the bit
    ''' keeps its place in memory.
    ''' </summary>
    Public Property opValue() As clsBit
        Get
            Return Me
        End Get
        Set(ByVal value As clsBit)
            blnmOp = value.blnmOp
        End Set
    End Property

    Public Sub Init()
        blnmOp = False
    End Sub

    Public Shared Operator Not(ByVal a As clsBit) As clsBit
        Return New clsBit(Not a.blnmOp)
    End Operator

    Public Shared Operator And(ByVal a As clsBit, ByVal b As clsBit) As clsBit
        Return New clsBit(a.blnmOp And b.blnmOp)
    End Operator
End Class
