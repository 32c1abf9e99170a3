' Supplies fixed drop-down lists for string properties in a property grid, with one
' StringConverter subclass for each serial-link or Modbus setting. Each class answers the same
' three TypeConverter queries. It reports that standard values exist, returns its list built from
' ResrcF.GetString lookups, and marks that list exclusive so the grid offers a closed drop-down
' instead of free text. The lists hold strings, so a value picked from them is one of these
' looked-up strings and not a number.
Imports System.ComponentModel
Public Class clsBaudrates
    Inherits StringConverter
    'Override Get Standard Values of the type converters
    Public Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
        ' Returning True tells the grid to call GetStandardValues and show a drop-down for the
        ' property.
        Return True
    End Function
    Public Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection
        ' Seven rates in ascending order, from the BAUD_300 key to BAUD_19200. The array order is
        ' the order shown in the drop-down, so a new rate goes in its place here and its key must
        ' resolve through ResrcF.GetString.
        Return New StandardValuesCollection(New String() {ResrcF.GetString("BAUD_300"), ResrcF.GetString("BAUD_600"), ResrcF.GetString("BAUD_1200"), _
            ResrcF.GetString("BAUD_2400"), ResrcF.GetString("BAUD_4800"), ResrcF.GetString("BAUD_9600"), ResrcF.GetString("BAUD_19200")})
    End Function
    ''' <summary>
    ''' Returning True makes the list exclusive, so the grid offers only the listed values and no
    ''' free text entry.
    ''' </summary>
    Public Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function


End Class
''' <summary>
''' Parity choices are none, even and odd; no mark or space entries are offered.
''' </summary>
Public Class clsParity
    Inherits StringConverter
    Public Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function
    Public Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection
        Return New StandardValuesCollection(New String() {ResrcF.GetString("NONE"), ResrcF.GetString("EVEN"), ResrcF.GetString("ODD")})
    End Function
    Public Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function
End Class
''' <summary>
''' Data-bit choices are seven, eight and nine, looked up by word keys rather than by digits.
''' </summary>
Public Class clsDataBits
    Inherits StringConverter
    Public Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function
    Public Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection
        Return New StandardValuesCollection(New String() {ResrcF.GetString("SEVEN"), ResrcF.GetString("EIGHT"), ResrcF.GetString("NINE")})
    End Function
    Public Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function
End Class
''' <summary>
''' Stop-bit choices are one or two only, with no one-and-a-half entry.
''' </summary>
Public Class clsStopBits
    Inherits StringConverter
    Public Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
        ' Return True, if GetStandardValues is implemented.
        Return True
    End Function
    Public Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection
        Return New StandardValuesCollection(New String() {ResrcF.GetString("ONE"), ResrcF.GetString("TWO")})
    End Function
    Public Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function
End Class
''' <summary>
''' Chooses whether the link acts as a Modbus slave or master, with slave first in the drop-down.
''' </summary>
Public Class clsModbusMode
    Inherits StringConverter
    Public Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function
    Public Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection
        Return New StandardValuesCollection(New String() {ResrcF.GetString("SLAVE"), ResrcF.GetString("MASTER")})
    End Function
    Public Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function
End Class
''' <summary>
''' Lists eight Modbus operations by descriptive keys, in the order of the standard function codes 1
''' to 6, 15 and 16.
''' </summary>
Public Class ClsMbFunctionTypes
    'This is a child class of type converter

    Inherits StringConverter ' the base class
    Public Overrides Function GetStandardValuesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        ' Return True, if GetStandardValues is implemented.
        Return True
    End Function
    Public Overrides Function GetStandardValues(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection
        Return New StandardValuesCollection(New String() {ResrcF.GetString("Read Coil Status"), ResrcF.GetString("Read Input Status"), _
        ResrcF.GetString("Read Holding Registers"), ResrcF.GetString("Read Input Registers"), _
        ResrcF.GetString("Force Single Coil"), ResrcF.GetString("Preset Single Register"), _
        ResrcF.GetString("Force Multiple Coils"), ResrcF.GetString("Preset Multiple Registers")})
    End Function
    Public Overrides Function GetStandardValuesExclusive(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function
End Class
