''' <summary>
''' Wraps a property's descriptor for the property grid: its display name and description come
''' from its GlobalizedPropertyAttribute through Main.Strings where it has one, else from the
''' wrapped descriptor; value, type, read-only state and converter are the wrapped property's.
''' </summary>
Public Class GlobalizedPropertyDescriptor
    Inherits PropertyDescriptor

    ''' <summary>
    ''' The wrapped descriptor that every override below forwards to. The base constructor takes
    ''' only its name and attributes, so the value, type and conversion all come from this field.
    ''' </summary>
    Private omBasePropertyDescriptor As PropertyDescriptor

    Public Sub New(ByVal basePropertyDescriptor As PropertyDescriptor)
        MyBase.New(basePropertyDescriptor)
        omBasePropertyDescriptor = basePropertyDescriptor
    End Sub

    Private ReadOnly Property GlobalizedAttribute() As GlobalizedPropertyAttribute
        Get
            ' Read afresh on each call from the wrapped descriptor's attributes. The two text
            ' properties below treat Nothing as meaning the property has no such attribute.
            Return CType(omBasePropertyDescriptor.Attributes(GetType(GlobalizedPropertyAttribute)), GlobalizedPropertyAttribute)
        End Get
    End Property

    Public Overrides ReadOnly Property DisplayName() As String
        Get
            ' The resource lookup runs twice, once to test and once to return. If the key names a
            ' string ResrcF lacks, it yields Nothing and the wrapped descriptor's own display name
            ' is shown instead.
            If GlobalizedAttribute IsNot Nothing AndAlso ResrcF.GetString(GlobalizedAttribute.Name) IsNot Nothing Then
                Return ResrcF.GetString(GlobalizedAttribute.Name)
            End If
            Return omBasePropertyDescriptor.DisplayName
        End Get
    End Property

    Public Overrides ReadOnly Property Description() As String
        Get
            ' Same fallback as DisplayName, keyed by the attribute's strpDescription.
            If GlobalizedAttribute IsNot Nothing AndAlso ResrcF.GetString(GlobalizedAttribute.strpDescription) IsNot Nothing Then
                Return ResrcF.GetString(GlobalizedAttribute.strpDescription)
            End If
            Return omBasePropertyDescriptor.Description
        End Get
    End Property

    Public Overrides ReadOnly Property ComponentType() As Type
        Get
            Return omBasePropertyDescriptor.ComponentType
        End Get
    End Property

    Public Overrides ReadOnly Property IsReadOnly() As Boolean
        Get
            Return omBasePropertyDescriptor.IsReadOnly
        End Get
    End Property

    Public Overrides ReadOnly Property PropertyType() As Type
        Get
            Return omBasePropertyDescriptor.PropertyType
        End Get
    End Property

    Public Overrides ReadOnly Property Converter() As TypeConverter
        Get
            Return omBasePropertyDescriptor.Converter
        End Get
    End Property

    Public Overrides Function CanResetValue(ByVal component As Object) As Boolean
        Return omBasePropertyDescriptor.CanResetValue(component)
    End Function

    ''' <summary>
    ''' Values go straight through the wrapped descriptor, so the grid reads and writes the real
    ''' property; only the shown texts differ.
    ''' </summary>
    Public Overrides Function GetValue(ByVal component As Object) As Object
        Return omBasePropertyDescriptor.GetValue(component)
    End Function

    Public Overrides Sub ResetValue(ByVal component As Object)
        omBasePropertyDescriptor.ResetValue(component)
    End Sub

    Public Overrides Sub SetValue(ByVal component As Object, ByVal value As Object)
        omBasePropertyDescriptor.SetValue(component, value)
    End Sub

    Public Overrides Function ShouldSerializeValue(ByVal component As Object) As Boolean
        Return omBasePropertyDescriptor.ShouldSerializeValue(component)
    End Function
End Class
