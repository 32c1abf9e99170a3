''' <summary>
''' This attribute can only be placed on properties. AttributeUsage leaves AllowMultiple at
''' False, so a property carries at most one.
''' </summary>
<AttributeUsage(AttributeTargets.Property)> _
Public Class GlobalizedPropertyAttribute
    Inherits Attribute

    ''' <summary>
    ''' All three fields default to empty strings, so a getter returns Nothing only if Nothing
    ''' was assigned explicitly.
    ''' </summary>
    Dim strmResourceName As String = ""
    Dim strmResourceDescription As String = ""
    Dim strmResourceTable As String = ""

    '*************************************************************************
    'Procedure Name : GlobalizedPropertyAttribute
    'Arguments      : strvName as String 
    'Description    : Sets the resource name of the PropertyGrid item
    '*************************************************************************
    Public Sub New(ByVal strvName As String)
        ' The name is required by the constructor. Description and table can only be supplied
        ' as named arguments where the attribute is applied.
        strmResourceName = strvName
    End Sub

    '*************************************************************************
    'Procedure Name : Name
    'Return         : String
    'Description    : Used for showing or setting the name of the PropertyGrid item
    '*************************************************************************
    Public Property Name() As String
        Get
            Return strmResourceName
        End Get
        Set(ByVal Value As String)
            strmResourceName = Value
        End Set
    End Property

    '*************************************************************************
    'Procedure Name : strpDescription
    'Return         : String
    'Description    : Used for showing or setting the description of the PropertyGrid item
    '*************************************************************************
    Public Property strpDescription() As String
        Get
            Return strmResourceDescription
        End Get
        Set(ByVal Value As String)
            strmResourceDescription = Value
        End Set
    End Property

    '*************************************************************************
    'Procedure Name : Table
    'Return         : String
    'Description    : Used for showing or setting the resource table of the PropertyGrid item
    '*************************************************************************
    Public Property Table() As String
        Get
            Return strmResourceTable
        End Get
        Set(ByVal Value As String)
            strmResourceTable = Value
        End Set
    End Property
End Class
