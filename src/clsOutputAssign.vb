Option Explicit On
''' <summary>
''' Property-grid converter that offers the six comparison operators as a fixed list. The grid
''' fills its dropdown from GetStandardValues.
''' </summary>
Public Class CmpOperSign
    Inherits System.ComponentModel.StringConverter
    Public Overloads Overrides Function GetStandardValuesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        '                (return false if you provide a blank dropdown box)
        Return True
    End Function

    Public Overloads Overrides Function GetStandardValues(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection
        ' An upper bound of 5 gives six slots, one per operator. Change this bound and the
        ' indices together.
        Dim vasValues(5) As String
        vasValues(0) = ResrcF.GetString(">")
        vasValues(1) = ResrcF.GetString("<")
        vasValues(2) = ResrcF.GetString(">=")
        vasValues(3) = ResrcF.GetString("<=")
        vasValues(4) = ResrcF.GetString("=")
        vasValues(5) = ResrcF.GetString("<>")
        Return New System.ComponentModel.TypeConverter.StandardValuesCollection(vasValues)

    End Function
    ''' <summary>
    ''' Returning True makes the grid accept only the listed operators.
    ''' </summary>
    Public Overrides Function GetStandardValuesExclusive(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        'True means show a combobox, False means show a combobox with an editbox
        Return True
    End Function
End Class



''' <summary>
''' Dropdown limited to SIGNED and UNSIGNED. Each label passes through ResrcF.GetString, as the
''' operators above do.
''' </summary>
Public Class ClsDataTypesCombo
    Inherits System.ComponentModel.StringConverter
    Public Overloads Overrides Function GetStandardValuesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        'True means show a combobox
        '                (return false if you provide a blank dropdown box)
        Return True
    End Function
    Public Overloads Overrides Function GetStandardValues(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection
        Dim vasValues(1) As String
        vasValues(0) = ResrcF.GetString("SIGNED")
        vasValues(1) = ResrcF.GetString("UNSIGNED")
        Return New System.ComponentModel.TypeConverter.StandardValuesCollection(vasValues)

    End Function
    Public Overrides Function GetStandardValuesExclusive(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        'True means show a combobox, False means show a combobox with an editbox
        Return True
    End Function
End Class
