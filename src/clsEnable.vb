' Gives a property a closed yes/no drop-down in a property grid: both choices come from
' ResrcF.GetString, the NO entry comes first, and exclusivity keeps out free text.
Imports System.ComponentModel
Public Class clsEnable
    Inherits StringConverter
    Public Overrides Function GetStandardValuesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection
        Return New StandardValuesCollection(New String() {ResrcF.GetString("NO"), ResrcF.GetString("YES")})
    End Function

    Public Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function
End Class
