Option Explicit On
''' <summary>
''' Fixed High/Low dropdown for the property grid. High is listed first, so it appears at the
''' top of the choices.
''' </summary>
Public Class clsDefStateOfOp
    Inherits System.ComponentModel.StringConverter
    Public Overloads Overrides Function GetStandardValuesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        'True means show a combobox
        '                (return false if you provide a blank dropdown box)
        Return True
    End Function

    Public Overloads Overrides Function GetStandardValues(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection
        ' An upper bound of 1 gives exactly two slots, one per label.
        Dim vasValues(1) As String
        vasValues(0) = ResrcF.GetString("High")
        vasValues(1) = ResrcF.GetString("Low")

        Return New System.ComponentModel.TypeConverter.StandardValuesCollection(vasValues)
    End Function
    Public Overrides Function GetStandardValuesExclusive(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        'True means show a combobox, False means show a combobox with an editbox
        Return True
    End Function
End Class
