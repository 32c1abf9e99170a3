<Serializable()> Public Class clsBlankSpace
    'SUMMARY:   This class defines the blank space in the grid.  it is not used in the sequence
    '           only on the screen

    Inherits clsCell

#Region "Inherited functions and properties"

    Public Sub New(ByVal ovGrid As clsGrid)
        MyBase.New(ovGrid)
    End Sub

    ''' <summary>
    ''' Setters on this class discard the value, so a gap always reads back type 0, index 0, an
    ''' empty name and no output.
    ''' </summary>
    Public Overrides Property btpType() As Byte
        Get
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

    Public Overrides Property uspSfbIndex() As UShort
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

    Public Overrides Property blnpOutput() As Boolean
        Get
            Return False
        End Get
        Set(ByVal value As Boolean)

        End Set
    End Property

    Public Overrides ReadOnly Property strpDescription(ByVal blnvFullDescription As Boolean) As String
        Get
            Return ""
        End Get
    End Property

    ''' <summary>
    ''' The setter ignores the assigned list; callers change the data only through the live list the
    ''' getter returns.
    ''' </summary>
    Public Overrides Property lpData(Optional ByVal btmSetVal As Byte = 0) As List(Of Byte)
        Get
            ' Passing 1 returns lmData untouched; any other value, including the default 0, runs
            ' ConvertDataToBytes(lmData, 16) first.
            If btmSetVal = enmFileType.TopologyVarFileType Then
            Else
                ConvertDataToBytes(lmData, 16)
            End If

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

    'SUMMARY:    Draw the cell
    'NOTES:      A blank space draws nothing
    Public Overrides Sub Draw(ByVal ptvPos As System.Drawing.Point)
    End Sub

    'SUMMARY:   Always returns true
    'NOTES:     Used to draw the route to the cell on the screen, it appears
    '           in the sequence as a gap
    Public Overrides Function IsRouteClear() As Boolean
        ' A gap never breaks the route, so cells beyond it on the screen stay connected.
        Return True
    End Function

    Public Overrides Sub Evaluate(ByVal ptvPos As Point)
        'No need to perform
    End Sub

    Public Overrides Function GetParameters() As System.Collections.ArrayList
        'Not relevant...
        Return Nothing
    End Function

    Public Overrides Sub Init()
        'Nothing to initialize...
    End Sub
#End Region

End Class
