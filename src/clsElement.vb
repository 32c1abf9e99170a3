''' <summary>
''' The kinds of element a grid cell holds.
''' </summary>
Public Class clsElement
    ''' <summary>
    ''' NotConnection is the contact type of a plain connection line, which has no properties.
    ''' </summary>
    Public Enum enmElementType As Byte
        NotConnection = clsContact.enmContactType.CONNECTION
    End Enum
End Class
