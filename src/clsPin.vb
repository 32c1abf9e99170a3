''' <summary>
''' An input pin of a block. The scan writes the level of the rung that feeds the pin into
''' omLevelTrg and, for an edge-triggered pin, the edge seen since the previous scan into
''' omPosEdgeTrg(0) or omNegEdgeTrg.
''' </summary>
<Serializable()> Public Class clsPin
    ''' <summary>
    ''' Trigger types: 0 = level, 1 = positive edge, 2 = negative edge.
    ''' </summary>
    Public btmTrgType As Byte
    Public omLevelTrg As New clsBit
    Public omPosEdgeTrg As New List(Of clsBit)
    Public omNegEdgeTrg As New clsBit

    Public Sub New()
        omPosEdgeTrg.Add(New clsBit)
    End Sub

    Public Sub New(ByVal btvTrgType As Byte, Optional ByVal blnvFlag As Boolean = False)
        Me.New()
        btmTrgType = btvTrgType
    End Sub
End Class
