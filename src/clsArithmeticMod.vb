' Implements a ladder modulus block that divides a Source 1 value by a Source 2 value and writes
' the remainder to a Destination. It has one input pin and one output pin. The data type in
' strmValType drives three things: the checks in the source and destination setters, the type code
' that lpData writes, and the rules CheckForErrors applies. Set the data type before assigning
' sources, because each setter validates against the type that is current at that moment. A block
' is rebuilt from bytes by the lpData setter, which then relinks its variables through
' ReConfigureVariables.
Imports System.Windows.Forms
Imports System.ComponentModel

<Serializable()> _
Public Class clsArithmeticMod
    Inherits clsCoil

#Region " Variables "

    ''' <summary>
    ''' Holds the data type name, such as the BYTE default. Every validation and the serialized type
    ''' code read from it.
    ''' </summary>
    Private strmValType As String
    ''' <summary>
    ''' The three operand fields are skipped by .NET binary serialization. Their contents persist
    ''' through the bytes that lpData writes.
    ''' </summary>
    <NonSerialized()> Private omSrc1 As New clsVar
    <NonSerialized()> Private omSrc2 As New clsVar
    <NonSerialized()> Private omDst As New clsVar

#End Region

#Region " Constructors "

    ''' <summary>
    ''' Creates one input pin named by the "T" resource and one output named by "Q". The pin counts
    ''' are taken from the name lists, so each count ends up as 1.
    ''' </summary>
    Public Sub New(ByVal ovGrid As clsGrid)
        MyBase.New(ovGrid)
        btmBlockType = clsCell.enmBlocks.Arithmetic_Modulo
        strpName = ResrcF.GetString("MOD01")
        strmTypeName = ResrcF.GetString("Modulus Block")
        blnmIsAddressTypeCoil = True
        blnmIsContactRequiredInLadder = False

        MyBase.lmPinName.Add(ResrcF.GetString("T"))
        usmNumOfIps = lmPinName.Count
        MyBase.lmIp = New List(Of clsPin)
        MyBase.lmIp.Add(New clsPin(0, False))

        MyBase.lmOpPinName.Add(ResrcF.GetString("Q"))
        usmNoOfOps = lmOpPinName.Count
        MyBase.lmOp = New List(Of clsBit)
        MyBase.lmOp.Add(New clsBit)

        ' Assigned last, after the pins exist, so the block starts with the BYTE type before any
        ' operand is chosen.
        strpValType = ResrcF.GetString("BYTE")
    End Sub

#End Region
    <Category("Modulus Parameter"), DisplayName("Data Type"), TypeConverter(GetType(ArithOperDataTypes))> _
    <Browsable(True), Description("Specifies The Data Type of Block")> _
    Public Property strpValType() As String
        Get
            Return strmValType
        End Get
        Set(ByVal strvNewValue As String)
            strmValType = strvNewValue

        End Set
    End Property
    <TypeConverter(GetType(clsAddCollComboSrc1)), Browsable(True), DisplayName("Source 1")> _
    <Category("Modulus Parameter"), Description("The Address/Value of Source 1 of Arithmetic Block")> _
    Public Property opSrc1Add() As clsVar
        Get
            Return omSrc1
        End Get
        Set(ByVal ovNewValue As clsVar)
            ' A value that fails validation is dropped silently and the old operand stays. Only
            ' Source 1 passes Nothing as the last argument; the other two setters pass the block
            ' itself.
            If clsArithmeticAdd.ValidateData(ovNewValue, strmValType, True, Nothing) Then omSrc1 = ovNewValue
        End Set
    End Property
    <TypeConverter(GetType(clsAddCollComboSrc2)), Browsable(True), DisplayName("Source 2")> _
    <Category("Modulus Parameter"), Description("The Address/Value of Source 2 of Arithmetic Block")> _
    Public Property opSrc2Add() As clsVar
        Get
            Return omSrc2
        End Get
        Set(ByVal ovNewValue As clsVar)
            If clsArithmeticAdd.ValidateData(ovNewValue, strmValType, True, Me) Then omSrc2 = ovNewValue
        End Set
    End Property
    <TypeConverter(GetType(clsDestAddTxt)), Browsable(True), DisplayName("Destination")> _
    <Category("Modulus Parameter"), Description("The Address of Destination of Arithmetic Block")> _
    Public Property opDstAdd() As clsVar
        Get
            Return omDst
        End Get
        Set(ByVal ovNewValue As clsVar)
            If clsArithmeticAdd.ValidateData(ovNewValue, strmValType, True, Me) Then omDst = ovNewValue
        End Set
    End Property

    Public Overrides Property lpData(Optional ByVal btmSetVal As Byte = 0) As List(Of Byte)
        Get
            ' When reading or writing the variable file, nothing is added or parsed, and the
            ' getter returns lmData as it already is.
            If btmSetVal <> enmFileType.TopologyVarFileType Then 'Not While Reading/Writing Variable File
                'ID,Block TYPE,Cell Index of the block ,Data Type --- 
                ConvertDataToBytes(lmData, enmBlocks.Config) 'Storing the Config ID
                ConvertDataToBytes(lmData, btmBlockType) ' Storing the Block Type as Arithmetic Block !
                ConvertDataToBytes(lmData, usmIndex) ' Storing the Index of the Block (it self)
                'Converting the Value Type values into Byte 
                ConvertDataToBytes(lmData, clsArithmeticAdd.GetTypeData(strmValType))
                ConvertDataToBytes(lmData, omSrc1(0))    'Dividend
                ConvertDataToBytes(lmData, omSrc2(0))    'Divisor 
                ConvertDataToBytes(lmData, omDst(0))    'Remainder
            End If
            Return lmData
        End Get
        Set(ByVal lmvNewData As List(Of Byte))
            Dim ucSetValType As Byte
            If btmSetVal <> enmFileType.TopologyVarFileType Then 'Not While Reading/Writing Variable File
                ConvertBytesToData(lmvNewData, btmBlockType)
                ConvertBytesToData(lmvNewData, usmIndex)
                ConvertBytesToData(lmvNewData, ucSetValType)
                ' The numeric type code is mapped back to its type name before the operands are
                ' read.
                strmValType = clsArithmeticAdd.AssignDataType(ucSetValType)
                ConvertBytesToData(lmvNewData, omSrc1(0))
                ConvertBytesToData(lmvNewData, omSrc2(0))
                ConvertBytesToData(lmvNewData, omDst(0))
                ' Runs after all three operands are loaded so the freshly read variables are
                ' linked again.
                ReConfigureVariables()
            End If
        End Set

    End Property

    Public Overrides ReadOnly Property strpGetHelpID() As String
        Get
            Return "ArithmaticModulus.html"
        End Get
    End Property

    Public Overrides Sub CheckForErrors(ByVal ptvPos As Point)
        Dim usvTypeCode As UShort
        ' A slot marked with the local-variable error string (set by MakeItOrClrIt) or holding a
        ' Var source sends the block back for parameter configuration.
        If (omSrc1.strmErrName = ResrcF.GetString("LocalVarErrString")) Or (omSrc2.strmErrName = ResrcF.GetString("LocalVarErrString")) Or (omDst.strmErrName = ResrcF.GetString("LocalVarErrString")) Then
            ConfigureCoilParameter(ptvPos, Me(False))
        End If

        If (omSrc1.btmSourceType = enmItemType.Var) Or (omSrc2.btmSourceType = enmItemType.Var) Or (omDst.btmSourceType = enmItemType.Var) Then
            ConfigureCoilParameter(ptvPos, Me(False))
        End If

        usvTypeCode = clsArithmeticAdd.GetTypeData(strmValType)
        ' A constant divisor of 0 is reported as division by zero. For DWORD, a constant divisor
        ' must also fit WORD, so 70000 is rejected because WORD tops out at 65535. SDWORD likewise
        ' needs SWORD. A range failure stops all further checks.
        If omSrc2.btmSourceType = enmItemType.C Then
            If omSrc2.sdmVal = 0 Then
                DivideByZeroIsNotAllowed(ptvPos, Me(False))
            ElseIf usvTypeCode = clsArithmeticAdd.GetTypeData("DWORD") Then
                If Not clsArithmeticAdd.IsValueIsInTheRange(omSrc2, ResrcF.GetString("WORD")) Then
                    ValuWasEitherTooLargeOrTooSmall(ptvPos)
                    Exit Sub
                End If
            ElseIf usvTypeCode = clsArithmeticAdd.GetTypeData("SDWORD") Then
                If Not clsArithmeticAdd.IsValueIsInTheRange(omSrc2, ResrcF.GetString("SWORD")) Then
                    ValuWasEitherTooLargeOrTooSmall(ptvPos)
                    Exit Sub
                End If
            End If
        End If
        If Not clsArithmeticAdd.ValidateData(omSrc2, strmValType, False, Me) Then DataTypeMisMatchFound(ptvPos, Me(False))
        ' The dividend's type must equal the block's type code exactly.
        If usvTypeCode <> omSrc1.usmType Then DataTypeMisMatchFound(ptvPos, Me(False))

        ' A literal divisor, in any number notation, is checked against the block type's range.
        ' Otherwise a DWORD or SDWORD block needs a divisor of type WORD or SWORD.
        If (omSrc2.usmType = enmAddType.Number) Or (omSrc2.usmType = enmAddType.BinaryNumber) Or _
             (omSrc2.usmType = enmAddType.HexNumber) Or (omSrc2.usmType = enmAddType.OctalNumber) Or _
             (omSrc2.usmType = enmAddType.CharNumber) Or (omSrc2.usmType = enmAddType.FloatingPointNumber) Then
            If Not clsArithmeticAdd.IsValueIsInTheRange(omSrc2, strmValType) Then
                ValuWasEitherTooLargeOrTooSmall(ptvPos)
                Exit Sub
            End If
        ElseIf ((usvTypeCode = clsArithmeticAdd.GetTypeData("DWORD")) And clsArithmeticAdd.GetTypeData("WORD") <> omSrc2.usmType) _
        Or ((usvTypeCode = clsArithmeticAdd.GetTypeData("SDWORD")) And clsArithmeticAdd.GetTypeData("SWORD") <> omSrc2.usmType) Then
            DataTypeMisMatchFound(ptvPos, Me(False))
        End If
        ' For the 32-bit types the remainder destination must be the matching 16-bit type, WORD
        ' for DWORD and SWORD for SDWORD.
        If ((usvTypeCode = clsArithmeticAdd.GetTypeData("DWORD")) And omDst.usmType <> clsArithmeticAdd.GetTypeData("WORD")) _
        Or ((usvTypeCode = clsArithmeticAdd.GetTypeData("SDWORD")) And omDst.usmType <> clsArithmeticAdd.GetTypeData("SWORD")) Then
            DataTypeMisMatchFound(ptvPos, Me(False))
        End If
    End Sub

    Public Overrides Sub InitWatchColl()
        'no need of Data Watch Window!
    End Sub

    ''' <summary>
    ''' Slots are matched by name, so one variable can update several slots. Making replaces the
    ''' slot with the given object. Clearing keeps the old object but sets its error name, which
    ''' CheckForErrors later reports.
    ''' </summary>
    Public Overrides Sub MakeItOrClrIt(ByVal ovVar As clsVar, ByVal blnvMake As Boolean)
        If ovVar.Name = omSrc1.Name Then
            If blnvMake Then omSrc1 = ovVar Else omSrc1.strmErrName = ResrcF.GetString("LocalVarErrString")
        End If

        If ovVar.Name = omSrc2.Name Then
            If blnvMake Then omSrc2 = ovVar Else omSrc2.strmErrName = ResrcF.GetString("LocalVarErrString")
        End If

        If ovVar.Name = omDst.Name Then
            If blnvMake Then omDst = ovVar Else omDst.strmErrName = ResrcF.GetString("LocalVarErrString")
        End If
    End Sub

    Public Overrides Sub ReConfigureVariables()
        clsArithmeticAdd.ReConfigVar(omSrc1)
        clsArithmeticAdd.ReConfigVar(omSrc2)
        clsArithmeticAdd.ReConfigVar(omDst)
    End Sub

    Public Overrides Sub Init()
        MyBase.Init()
    End Sub

    Public Overrides Sub AssignVarAddr(ByRef usrAddr As UShort, ByVal ucvValType As Byte)
        'No need
    End Sub

    ''' <summary>
    ''' Adds the Source 1, Source 2 and Destination text lines before the base class draws the
    ''' block.
    ''' </summary>
    Public Overrides Sub Draw(ByVal ptvPos As Point)
        lmDispParams.Add(New clsDispPara(clsCell.omGrid.omEditBrush, ResrcF.GetString("S1") & " " & DisplayText(opSrc1Add)))
        lmDispParams.Add(New clsDispPara(clsCell.omGrid.omEditBrush, ResrcF.GetString("S2") & " " & DisplayText(opSrc2Add)))
        lmDispParams.Add(New clsDispPara(clsCell.omGrid.omEditBrush, ResrcF.GetString("D") & " " & DisplayText(opDstAdd)))
        MyBase.Draw(ptvPos)
    End Sub

    Public Overrides Function GetParameters() As System.Collections.ArrayList
        Dim alData As New ArrayList()
        alData.Add(strmTypeName)
        ' The index is zero-padded to three digits, so index 7 gives strpName followed by ".007".
        ' Label and value entries then follow in pairs.
        alData.Add(strpName & "." & usmIndex.ToString.PadLeft(3, "0"c))
        alData.Add(ResrcF.GetString("Data Type"))
        alData.Add(strpValType)
        alData.Add(ResrcF.GetString("Source 1"))
        alData.Add(omSrc1.ToString())
        alData.Add(ResrcF.GetString("Source 2"))
        alData.Add(omSrc2.ToString())
        alData.Add(ResrcF.GetString("Destination"))
        alData.Add(omDst.ToString())
        Return alData
    End Function

    Public Overrides Sub Evaluate(ByVal ptvPos As Point)
        ' Runs only when the input pin's trigger level is true. For example, 17 Mod 5 writes 2 to
        ' the destination. With VB Mod, the remainder's sign follows the dividend, so -7 Mod 3
        ' gives -1.
        If oIf(lmIp(0).omLevelTrg.opValue) Then
            omDst.opValue = omSrc1.opValue Mod omSrc2.opValue
            ' Q goes true only when the shared overflow flag's first output is not set, and is
            ' false otherwise.
            If oIf(Not clsCell.omGrid.omCoilColl.omOverflowFlg.lmOp(0).opValue) Then lmOp(0).opValue = omTrue
            If oElse() Then lmOp(0).opValue = omFalse
            oEndIf()
        End If
        ' When the input condition is false, Q is cleared and the destination is left unchanged.
        If oElse() Then lmOp(0).opValue = omFalse
        oEndIf()
    End Sub
End Class
