Option Explicit On
''' <summary>
''' Offers True and False as a fixed dropdown for the property grid.
''' </summary>
Public Class clsHoldAfterMatch
    Inherits System.ComponentModel.StringConverter

    Public Overloads Overrides Function GetStandardValuesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        'True means show a combobox
        '                (return false if you provide a blank dropdown box)
        Return True
    End Function

    Public Overloads Overrides Function GetStandardValues(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection
        Dim vasValues(1) As String
        ' On assignment the Boolean values become the strings "True" and "False". Unlike the
        ' other lists, they do not pass through ResrcF.GetString.
        vasValues(0) = True
        vasValues(1) = False

        Return New System.ComponentModel.TypeConverter.StandardValuesCollection(vasValues)
    End Function
    Public Overrides Function GetStandardValuesExclusive(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        'True means show a combobox, False means show a combobox with an editbox
        Return True
    End Function

End Class
