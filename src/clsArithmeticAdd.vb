''' <summary>
''' The data-type helpers the math blocks share: the codes of the data types the converters offer
''' (BYTE, WORD, DWORD, SBYTE, SWORD, SDWORD), their ranges and the check of a variable against a
''' block's data type.
''' </summary>
Public Class clsArithmeticAdd
    Private Shared ReadOnly strmTypeNames() As String = {"BYTE", "WORD", "DWORD", "SBYTE", "SWORD", "SDWORD"}
    Private Shared ReadOnly slmMin() As Long = {0, 0, 0, SByte.MinValue, Short.MinValue, Integer.MinValue}
    Private Shared ReadOnly slmMax() As Long = {Byte.MaxValue, UShort.MaxValue, UInteger.MaxValue, SByte.MaxValue, Short.MaxValue, Integer.MaxValue}

    ''' <summary>
    ''' The code of a data type given by name, its place in strmTypeNames (0 to 5; the kinds of
    ''' constant, enmAddType, follow as 6 to 11, as the blocks' CheckForErrors take them), 255 for
    ''' a name that is none.
    ''' </summary>
    Public Shared Function GetTypeData(ByVal strvValType As String) As Byte
        Dim ilIndex As Integer = Array.IndexOf(strmTypeNames, strvValType)
        If ilIndex < 0 Then Return Byte.MaxValue
        Return CByte(ilIndex)
    End Function

    ''' <summary>
    ''' The name of a data type given by code, "" for a code that is none.
    ''' </summary>
    Public Shared Function AssignDataType(ByVal btvTypeCode As Byte) As String
        If btvTypeCode >= strmTypeNames.Length Then Return ""
        Return strmTypeNames(btvTypeCode)
    End Function

    ''' <summary>
    ''' The bytes a variable of the type code takes in the device's memory: 1, 2 or 4, and 2 for
    ''' any other code.
    ''' </summary>
    Public Shared Function GetTypeSize(ByVal usvType As UShort) As UShort
        Select Case AssignDataType(CByte(usvType And 255))
            Case "BYTE", "SBYTE"
                Return 1
            Case "DWORD", "SDWORD"
                Return 4
        End Select
        Return 2
    End Function

    ''' <summary>
    ''' True when the value fits the data type named; a name that is no data type has no range.
    ''' </summary>
    Public Shared Function IsValueIsInTheRange(ByVal ovVar As clsVar, ByVal strvValType As String) As Boolean
        Dim ilIndex As Integer = Array.IndexOf(strmTypeNames, strvValType)
        If ilIndex < 0 Then Return True
        Return ovVar.sdmVal >= slmMin(ilIndex) And ovVar.sdmVal <= slmMax(ilIndex)
    End Function

    ''' <summary>
    ''' A constant is valid when its value fits the block's data type, a variable when it has the
    ''' block's data type.
    ''' </summary>
    Public Shared Function ValidateData(ByVal ovVar As clsVar, ByVal strvValType As String, ByVal blnvFlag As Boolean, ByVal ovCoil As clsCoil) As Boolean
        If ovVar Is Nothing Then Return False
        If ovVar.btmSourceType = enmItemType.C Then Return IsValueIsInTheRange(ovVar, strvValType)
        Return ovVar.usmType = GetTypeData(strvValType)
    End Function

    ''' <summary>
    ''' Links a variable again to the ladder's variable of the same name, taking its type and
    ''' address; constants stay as they are.
    ''' </summary>
    Public Shared Sub ReConfigVar(ByVal ovVar As clsVar)
        If ovVar Is Nothing OrElse ovVar.btmSourceType = enmItemType.C Then Exit Sub
        For Each ovLadderVar As clsVar In clsCell.omGrid.omCoilColl.GetAddressCollection
            If ovLadderVar.Name = ovVar.Name Then ovVar(0) = ovLadderVar
        Next
    End Sub
End Class
