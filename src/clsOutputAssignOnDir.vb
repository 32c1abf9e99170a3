''' <summary>
''' Fixed two-entry list for the property grid, Up then Down. The order here is the order shown
''' in the dropdown.
''' </summary>
Public Class clsIniContDir
    Inherits System.ComponentModel.StringConverter
    Public Overloads Overrides Function GetStandardValuesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        'True means show a combobox
        '                (return false if you provide a blank dropdown box)
        Return True
    End Function

    Public Overloads Overrides Function GetStandardValues(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection
        Dim vasValues(1) As String
        vasValues(0) = ResrcF.GetString("Up")
        vasValues(1) = ResrcF.GetString("Down")

        Return New System.ComponentModel.TypeConverter.StandardValuesCollection(vasValues)
    End Function
    Public Overrides Function GetStandardValuesExclusive(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        'True means show a combobox, False means show a combobox with an editbox
        Return True
    End Function
End Class

''' <summary>
''' Three choices, No Action then High and Low. clsDefStateOfOp has the same High/Low pair
''' without the No Action entry.
''' </summary>
Public Class clsActionOnDone
    Inherits System.ComponentModel.StringConverter
    Public Overloads Overrides Function GetStandardValuesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        'True means show a combobox
        '                (return false if you provide a blank dropdown box)
        Return True
    End Function

    Public Overloads Overrides Function GetStandardValues(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection
        ' An upper bound of 2 gives three slots. The bound must match the highest index filled
        ' below.
        Dim vasValues(2) As String
        vasValues(0) = ResrcF.GetString("No Action")
        vasValues(1) = ResrcF.GetString("High")
        vasValues(2) = ResrcF.GetString("Low")

        Return New System.ComponentModel.TypeConverter.StandardValuesCollection(vasValues)

    End Function
    Public Overrides Function GetStandardValuesExclusive(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        'True means show a combobox, False means show a combobox with an editbox
        Return True
    End Function
End Class
''' <summary>
''' Two-entry list, Not Assign then Assign. These are the only choices allowed, because
''' GetStandardValuesExclusive returns True.
''' </summary>
Public Class clsActionOnDir
    Inherits System.ComponentModel.StringConverter
    Public Overloads Overrides Function GetStandardValuesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        'True means show a combobox
        '                (return false if you provide a blank dropdown box)
        Return True
    End Function

    Public Overloads Overrides Function GetStandardValues(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection
        Dim vasValues(1) As String
        vasValues(0) = ResrcF.GetString("Not Assign")
        vasValues(1) = ResrcF.GetString("Assign")

        Return New System.ComponentModel.TypeConverter.StandardValuesCollection(vasValues)
    End Function
    Public Overrides Function GetStandardValuesExclusive(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        'True means show a combobox, False means show a combobox with an editbox
        Return True
    End Function
End Class
