Imports System.ComponentModel

''' <summary>
''' The grid shows a fixed list of six data types. Because the list is exclusive, the user can
''' pick from it but cannot type free text.
''' </summary>
Public Class ArithOperDataTypes
    Inherits StringConverter

    '*******************************************************************************
    'Arguments        : context        : ITypeDescriptorContext
    'Return type      : Boolean
    'Functionality    : Shows a drop down to select values for properties
    '*******************************************************************************
    Public Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function 'GetStandardValuesSupported

    '*******************************************************************************
    'Arguments        : context        : ITypeDescriptorContext
    'Return type      : StandardValuesCollection
    'Functionality    : Returns the arithmetic data types
    '*******************************************************************************
    Public Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection
        ' Labels come from ResrcF on every call, so the entries follow the current resources.
        ' Unsigned types are listed first, then signed types.
        Dim DataTypes() As String = {ResrcF.GetString("BYTE"), _
                                     ResrcF.GetString("WORD"), _
                                     ResrcF.GetString("DWORD"), _
                                     ResrcF.GetString("SBYTE"), _
                                     ResrcF.GetString("SWORD"), _
                                     ResrcF.GetString("SDWORD")}
        Return New StandardValuesCollection(DataTypes)
    End Function

    '*******************************************************************************
    'Arguments        : context        : ITypeDescriptorContext
    'Return type      : Boolean
    'Functionality    : Sets to true if user is not allowed to type anything of his on,
    '                   i.e. The user must select from the drop down given
    '*******************************************************************************
    Public Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function ' GetStandardValuesExclusive
End Class

''' <summary>
''' The base of the drop-downs that offer the ladder's variables: a text chosen or typed is the
''' offered variable of that name, any other text a constant of that value.
''' </summary>
Public Class clsLadderVarConverter
    Inherits StringConverter

    Public Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As Globalization.CultureInfo, ByVal value As Object) As Object
        For Each ovVar As clsVar In GetStandardValues(context)
            If ovVar.Name = CStr(value) Then Return ovVar
        Next
        Dim ovConstant As New clsVar(enmAddType.Number, CLng(Val(value)))
        ovConstant.btmSourceType = enmItemType.C
        ovConstant.Name = CStr(value)
        Return ovConstant
    End Function
End Class

''' <summary>
''' This drop-down offers every coil address, local variable and analog register, and accepts
''' only values from that list.
''' </summary>
Public Class clsAddCollComboSrc1
    Inherits clsLadderVarConverter

    '*******************************************************************************
    'Arguments        : context        : ITypeDescriptorContext
    'Return type      : Boolean
    'Functionality    : Shows a drop down to select values for properties
    '*******************************************************************************
    Public Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function 'GetStandardValuesSupported

    '*******************************************************************************
    'Arguments        : context        : ITypeDescriptorContext
    'Return type      : StandardValuesCollection
    'Functionality    : Returns the address, local variable and analog register collections
    '*******************************************************************************
    Public Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection
        ' The list is rebuilt each time the drop-down opens, from the ladder data of
        ' ActiveChild at that moment. An active child with loaded ladder data is required.
        Dim almAddrColl As New List(Of clsVar)
        ' Entries appear in this order: coil addresses, local variables, analog inputs, analog
        ' outputs. AddRange does not remove duplicates, so a variable found in two collections
        ' is listed twice.
        almAddrColl.AddRange(ActiveChild.omLadderData.omCoilColl.GetAddressCollection)
        almAddrColl.AddRange(ActiveChild.omLadderData.lmLocalVarColl)
        almAddrColl.AddRange(ActiveChild.omLadderData.almAnaIpRegCollBuff)
        almAddrColl.AddRange(ActiveChild.omLadderData.almAnaOpRegCollBuff)
        Return New StandardValuesCollection(almAddrColl)
    End Function

    '*******************************************************************************
    'Arguments        : context        : ITypeDescriptorContext
    'Return type      : Boolean
    'Functionality    : Sets to true if user is not allowed to type anything of his on,
    '                   i.e. The user must select from the drop down given
    '*******************************************************************************
    Public Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function
End Class

''' <summary>
''' This offers the same list as clsAddCollComboSrc1, but the user may also type a value that is
''' not in the list.
''' </summary>
Public Class clsAddCollComboSrc2
    Inherits clsLadderVarConverter

    '*******************************************************************************
    'Arguments        : context        : ITypeDescriptorContext
    'Return type      : Boolean
    'Functionality    : Shows a drop down to select values for properties
    '*******************************************************************************
    Public Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function 'GetStandardValuesSupported

    '*******************************************************************************
    'Arguments        : context        : ITypeDescriptorContext
    'Return type      : StandardValuesCollection
    'Functionality    : Returns the address, local variable and analog register collections
    '*******************************************************************************
    Public Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection
        ' The list is rebuilt from ActiveChild on each open, in the same order as
        ' clsAddCollComboSrc1.
        Dim almAddrColl As New List(Of clsVar)
        almAddrColl.AddRange(ActiveChild.omLadderData.omCoilColl.GetAddressCollection)
        almAddrColl.AddRange(ActiveChild.omLadderData.lmLocalVarColl)
        almAddrColl.AddRange(ActiveChild.omLadderData.almAnaIpRegCollBuff)
        almAddrColl.AddRange(ActiveChild.omLadderData.almAnaOpRegCollBuff)
        Return New StandardValuesCollection(almAddrColl)
    End Function

    '*******************************************************************************
    'Arguments        : context        : ITypeDescriptorContext
    'Return type      : Boolean
    'Functionality    : Sets to false so the user may also type a value of his own
    '                   besides selecting from the drop down given
    '*******************************************************************************
    Public Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
        ' False lets the grid accept typed text as well as a list selection.
        Return False
    End Function
End Class


''' <summary>
''' This drop-down is for destination operands only, so the user must pick from it.
''' </summary>
Public Class clsDestAddTxt
    Inherits clsLadderVarConverter

    '*******************************************************************************
    'Arguments        : context        : ITypeDescriptorContext
    'Return type      : Boolean
    'Functionality    : Shows a drop down to select values for properties
    '*******************************************************************************
    Public Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function 'GetStandardValuesSupported

    '*******************************************************************************
    'Arguments        : context        : ITypeDescriptorContext
    'Return type      : StandardValuesCollection
    'Functionality    : Returns destination addresses, local variables combo and analog register combo
    '*******************************************************************************
    Public Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection
        Dim almAddrColl As New List(Of clsVar)
        ' GetDestAddrColl is used here instead of GetAddressCollection, and analog input
        ' registers are left out, so only writable-looking targets are offered.
        almAddrColl.AddRange(ActiveChild.omLadderData.omCoilColl.GetDestAddrColl)
        almAddrColl.AddRange(ActiveChild.omLadderData.lmLocalVarColl)
        almAddrColl.AddRange(ActiveChild.omLadderData.almAnaOpRegCollBuff)
        Return New StandardValuesCollection(almAddrColl)
    End Function

    '*******************************************************************************
    'Arguments        : context        : ITypeDescriptorContext
    'Return type      : Boolean
    'Functionality    : Sets to true if user is not allowed to type anything of his on,
    '                   i.e. The user must select from the drop down given
    '*******************************************************************************
    Public Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function
End Class

''' <summary>
''' Only local variables of the active child's ladder data are offered. If there are none, the
''' drop-down is empty and nothing can be selected.
''' </summary>
Public Class clsLocalVarCollCombo
    Inherits StringConverter

    '*******************************************************************************
    'Arguments        : context        : ITypeDescriptorContext
    'Return type      : Boolean
    'Functionality    : Shows a drop down to select values for properties
    '*******************************************************************************
    Public Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function 'GetStandardValuesSupported

    '*******************************************************************************
    'Arguments        : context        : ITypeDescriptorContext
    'Return type      : StandardValuesCollection
    'Functionality    : Returns local variables combo
    '*******************************************************************************
    Public Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection
        Dim almAddrColl As New List(Of clsVar)
        almAddrColl.AddRange(ActiveChild.omLadderData.lmLocalVarColl)
        Return New StandardValuesCollection(almAddrColl)
    End Function

    '*******************************************************************************
    'Arguments        : context        : ITypeDescriptorContext
    'Return type      : Boolean
    'Functionality    : Sets to true if user is not allowed to type anything of his on,
    '                   i.e. The user must select from the drop down given
    '*******************************************************************************
    Public Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function
End Class

''' <summary>
''' This converter supplies no values at all. The drop-down is always empty, and because it is
''' not exclusive, the value is entered as typed text.
''' </summary>
Public Class clsImmComboSrc
    Inherits StringConverter

    '*******************************************************************************
    'Arguments        : context        : ITypeDescriptorContext
    'Return type      : Boolean
    'Functionality    : Shows a drop down to select values for properties
    '*******************************************************************************
    Public Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

    '*******************************************************************************
    'Arguments        : context        : ITypeDescriptorContext
    'Return type      : StandardValuesCollection
    'Functionality    : Returns an empty collection
    '*******************************************************************************
    Public Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection
        ' The list is new and empty on every call. Nothing is ever added to it.
        Dim almImmColl As New List(Of clsVar)
        Return New StandardValuesCollection(almImmColl)
    End Function

    '*******************************************************************************
    'Arguments        : context        : ITypeDescriptorContext
    'Return type      : Boolean
    'Functionality    : Sets to false so the user may type a value of his own
    '*******************************************************************************
    Public Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
        Return False
    End Function
End Class
