Option Explicit On
''' <summary>
''' Fixed dropdown of three frequencies, listed fastest first.
''' </summary>
Public Class clsResFact
    Inherits System.ComponentModel.StringConverter

    Public Overloads Overrides Function GetStandardValuesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        'True means show a combobox
        '                (return false if you provide a blank dropdown box)
        Return True
    End Function

    Public Overloads Overrides Function GetStandardValues(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection

        ' Each entry is a tenth of the one before: 1MHz, 100KHz, then 10KHz. An upper bound of
        ' 2 gives the three slots.
        Dim vasValues(2) As String
        vasValues(0) = ResrcF.GetString("1MHz")
        vasValues(1) = ResrcF.GetString("100KHz")
        vasValues(2) = ResrcF.GetString("10KHz")

        Return New System.ComponentModel.TypeConverter.StandardValuesCollection(vasValues)
    End Function
    Public Overrides Function GetStandardValuesExclusive(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        'True means show a combobox, False means show a combobox with an editbox
        Return True
    End Function
End Class
