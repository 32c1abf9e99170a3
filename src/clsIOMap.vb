' Serializable record pairing an input index and type byte with an output index and type byte; all
' four start at zero unless the four-argument constructor sets them.
Option Explicit On
Option Strict On

<Serializable()> Public Class clsIOMap

    Public usmInputIndex As UInt16 = 0
    Public btmInputType As Byte = 0
    Public usmOutputIndex As UInt16 = 0
    Public btmOutputType As Byte = 0

    Public Sub New()

    End Sub

    Public Sub New(ByVal usvInputIndex As UInt16, ByVal btvInputType As Byte, ByVal usvOutputIndex As UInt16, ByVal btvOutputType As Byte)

        usmInputIndex = usvInputIndex
        btmInputType = btvInputType
        usmOutputIndex = usvOutputIndex
        btmOutputType = btvOutputType

    End Sub

End Class
