Imports System.Drawing

''' <summary>
''' Display number of Display Parameters.
''' </summary>
<Serializable()> Public Class clsDispPara
    ''' <summary>
    ''' Pairs a displayed name with the brush it is drawn in.
    ''' </summary>
    Public strmName As String
    Public omColour As Brush

    Public Sub New(ByRef orColour As Brush, ByRef strrName As String)
        strmName = strrName
        omColour = orColour
    End Sub
End Class
