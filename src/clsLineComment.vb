''' <summary>
''' A grid cell holding a comment line of the ladder; it takes no part in the scan.
''' </summary>
<Serializable()> Public Class clsLineComment
    Inherits clsCell

    ''' <summary>
    ''' Drawn in the cell and returned as its description for either form.
    ''' </summary>
    Public Comments As String = ""

    Public Sub New(ByVal ovGrid As clsGrid)
        MyBase.New(ovGrid)
    End Sub

    Public Overrides Property btpType() As Byte
        Get
            ' Type, index, name, block index and output are fixed, and their setters discard the
            ' value. Code that sets them on any cell leaves a comment cell unchanged.
            Return 0
        End Get
        Set(ByVal value As Byte)
        End Set
    End Property

    Public Overrides Property uspIndex() As UShort
        Get
            Return 0
        End Get
        Set(ByVal value As UShort)
        End Set
    End Property

    Public Overrides Property strpName() As String
        Get
            Return ""
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides ReadOnly Property strpDescription(ByVal blnvFullDescription As Boolean) As String
        Get
            Return Comments
        End Get
    End Property

    Public Overrides Property uspSfbIndex() As UShort
        Get
            Return 0
        End Get
        Set(ByVal value As UShort)
        End Set
    End Property

    Public Overrides Property blnpOutput() As Boolean
        Get
            Return False
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Public Overrides Property lpData(Optional ByVal btmSetVal As Byte = 0) As List(Of Byte)
        Get
            ' Gives the base cell's lmData whatever btmSetVal is, and ignores assignment.
            Return lmData
        End Get
        Set(ByVal value As List(Of Byte))
        End Set
    End Property

    Public Overrides ReadOnly Property strpGetHelpID() As String
        Get
            Return ""
        End Get
    End Property

    Public Overrides Sub Draw(ByVal ptvPos As Point)
        ' Drawn at offset (3, 24), just above the rung line at y = 30.
        omGrid.DrawString(omGrid.omEditBrush, Comments, ptvPos + New Point(3, 24))
    End Sub

    Public Overrides Function IsRouteClear() As Boolean
        ' Unlike blocks and their pins, which return False, a comment cell reports its route as
        ' clear.
        Return True
    End Function

    ''' <summary>
    ''' Scan matches this cell to no kind it evaluates. It still marks later pins of its row as
    ''' connected, because it is not a blank space.
    ''' </summary>
    Public Overrides Sub Evaluate(ByVal ptvPos As Point)
    End Sub

    Public Overrides Function GetParameters() As ArrayList
        ' Nothing rather than an empty list, so callers must test for it.
        Return Nothing
    End Function

    Public Overrides Sub Init()
    End Sub
End Class
