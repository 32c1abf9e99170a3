Option Strict Off
Option Explicit On

Imports System.ComponentModel
<Serializable()> Public Class clsArithmeticSub
    Inherits Main.clsCoil
    Dim strmValType As System.String

    Public Sub New(ByVal ovGrid As clsGrid)

        MyBase.New(ovGrid)
        'set the block type
        btmBlockType = 40

        'set the name of  the block
        strpName = ResrcF.GetString("SUB01")

        'set what type of coils this block comes in
        strmTypeName = ResrcF.GetString("Subtraction Block")

        'Set the property which decides whether the coil is configured with data using the edit cell
        blnmIsAddressTypeCoil = True

        'set whether or not the contact is required in ladder
        blnmIsContactRequiredInLadder = False

        'set the input pin names
        lmPinName.Add(ResrcF.GetString("T"))

        'set the number of IP pins
        usmNumOfIps = CUShort(lmPinName.Count)

        'create the correct number of input pin descriptors and initialise them
        lmIp = New List(Of clsPin)
        lmIp.Add(New clsPin(0, False))

        'set the output pin names
        lmOpPinName.Add(ResrcF.GetString("Q"))

        'set the number of OP pins
        usmNoOfOps = CUShort(lmOpPinName.Count)

        'create the correct number of output pin descriptors 
        lmOp = New List(Of clsBit)
        lmOp.Add(New clsBit)

        'Assign the arbitrary Datatype for Sub Block as Byte
        strpValType = ResrcF.GetString("BYTE")
    End Sub

#Region "Block Specific Properties"
    ''' <summary>
    ''' Gets and Sets strmValType
    ''' </summary>
    ''' <remarks></remarks>
    <DisplayName("Data Type"), _
    Category("Subtraction Parameter"), TypeConverter(GetType(ArithOperDataTypes)), _
    Description("Specifies The Data Type of Block"), Browsable(True)> _
    Public Property strpValType() As String
        Get
            Return strmValType
        End Get
        Set(ByVal value As String)
            strmValType = value
        End Set
    End Property

    Dim omSrc1 As New clsVar
    Dim omSrc2 As New clsVar
    Dim omDst As New clsVar

    ''' <summary>
    ''' Gets & Sets omSrc1
    ''' </summary>
    ''' <remarks></remarks>
    <TypeConverter(GetType(clsAddCollComboSrc1)), Category("Subtraction Parameter"), _
    Description("The Address/Value of Source 1 of Arithmetic Block"), Browsable(True), DisplayName("Source 1")> _
    Public Property opSrc1Add() As clsVar
        Get
            Return omSrc1
        End Get
        Set(ByVal value As clsVar)
            ' A value that fails validation against the current data type is silently dropped and
            ' the previous operand is kept. The data type therefore has to be set before the
            ' operands.
            If clsArithmeticAdd.ValidateData(value, strmValType, True, Nothing) Then
                omSrc1 = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Gets & Sets omSrc2
    ''' </summary>
    ''' <remarks></remarks>
    <TypeConverter(GetType(clsAddCollComboSrc2)), Category("Subtraction Parameter"), _
    Description("The Address/Value of Source 2 of Arithmetic Block"), Browsable(True), DisplayName("Source 2")> _
    Public Property opSrc2Add() As clsVar
        Get
            Return omSrc2
        End Get
        Set(ByVal value As clsVar)
            If clsArithmeticAdd.ValidateData(value, strmValType, True, Nothing) Then
                omSrc2 = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Gets & Sets omDst
    ''' </summary>
    ''' <remarks></remarks>
    <TypeConverter(GetType(clsDestAddTxt)), Category("Subtraction Parameter"), _
    Description("The Address of Destination of Arithmetic Block"), Browsable(True), DisplayName("Destination")> _
    Public Property opDstAdd() As clsVar
        Get
            Return omDst
        End Get
        Set(ByVal value As clsVar)
            If clsArithmeticAdd.ValidateData(value, strmValType, True, Nothing) Then
                omDst = value
            End If
        End Set
    End Property
#End Region

#Region "Common Function Block Properties"
    ''' <summary>
    ''' Gets and Sets the data that is contained in this block
    ''' </summary>
    ''' <returns>a list of bytes representing each piece of data</returns>
    ''' <remarks></remarks>
    Public Overrides Property lpData(Optional ByVal btmSetVal As Byte = 0) As List(Of Byte)
        Get
            ' False converts to 0, so calls such as lpData(False) also take this branch and
            ' serialise the block; only 1 skips it and returns lmData unchanged.
            If btmSetVal <> enmFileType.TopologyVarFileType Then
                ' Write order is fixed: marker byte 96, block type, index, data type code, then
                ' Source 1, Source 2 and Destination. The setter below reads the same fields in
                ' the same order, minus the marker, so both must change together.
                mdlGenaralFunctions.ConvertDataToBytes(Me.lmData, CByte(96))
                mdlGenaralFunctions.ConvertDataToBytes(Me.lmData, btmBlockType)
                mdlGenaralFunctions.ConvertDataToBytes(Me.lmData, usmIndex)
                mdlGenaralFunctions.ConvertDataToBytes(Me.lmData, clsArithmeticAdd.GetTypeData(strmValType))
                mdlGenaralFunctions.ConvertDataToBytes(Me.lmData, omSrc1(0))
                mdlGenaralFunctions.ConvertDataToBytes(Me.lmData, omSrc2(0))
                mdlGenaralFunctions.ConvertDataToBytes(Me.lmData, omDst(0))
            End If
            Return Me.lmData
        End Get
        Set(ByVal value As List(Of Byte))
            Dim btmData As Byte
            ' Fields are read in the getter's order, starting at the block type, because the
            ' setter takes no marker byte.
            If btmSetVal <> enmFileType.TopologyVarFileType Then
                mdlGenaralFunctions.ConvertBytesToData(value, btmBlockType)
                mdlGenaralFunctions.ConvertBytesToData(value, usmIndex)
                mdlGenaralFunctions.ConvertBytesToData(value, btmData)
                ' The type is stored straight into the field, skipping property validation, so the
                ' operands loaded next are not checked against it here.
                strmValType = clsArithmeticAdd.AssignDataType(btmData)

                mdlGenaralFunctions.ConvertBytesToData(value, omSrc1(0))
                mdlGenaralFunctions.ConvertBytesToData(value, omSrc2(0))
                mdlGenaralFunctions.ConvertBytesToData(value, omDst(0))
                ' Runs only after all three operands are loaded, so each is reconfigured with its
                ' final value.
                ReConfigureVariables()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Gets the help ID
    ''' </summary>
    ''' <value>the file name in the help file to display when help is invoked for this block</value>
    ''' <returns>the file name in the help file to display when help is invoked for this block</returns>
    ''' <remarks></remarks>
    Public Overrides ReadOnly Property strpGetHelpID() As String
        Get
            Return ("ArithmaticSub.html")
        End Get
    End Property

    ''' <summary>
    ''' This function is used to check for errors on the block 
    ''' </summary>
    ''' <remarks>It should be called in the shared sub mdlErrorsAndWarnings.CheckForErrors</remarks>
    Public Overrides Sub CheckForErrors(ByVal ptvPos As Point)
        Dim blnvError As Boolean
        Dim usvTypVal As UShort
        'check the variable names
        blnvError = (omSrc1.strmErrName = ResrcF.GetString("LocalVarErrString") Or _
        omSrc2.strmErrName = ResrcF.GetString("LocalVarErrString") Or _
        omDst.strmErrName = ResrcF.GetString("LocalVarErrString"))
        If blnvError Then
            mdlErrorsAndWarnings.ConfigureCoilParameter(ptvPos, MyClass.lpData(False))
        End If
        'check if the addresses/values are assigned
        blnvError = omSrc1.btmSourceType = 0 Or _
        omSrc2.btmSourceType = 0 Or _
        omDst.btmSourceType = 0
        If blnvError Then
            mdlErrorsAndWarnings.ConfigureCoilParameter(ptvPos, MyClass.lpData(False))
        End If
        usvTypVal = clsArithmeticAdd.GetTypeData(strmValType)
        ' Source 1 and Destination must match the data type exactly. Source 2 is handled
        ' separately below.
        blnvError = (usvTypVal <> omSrc1.usmType Or _
                     usvTypVal <> omDst.usmType)

        If blnvError Then
            mdlErrorsAndWarnings.DataTypeMisMatchFound(ptvPos, MyClass.lpData(False))
        End If

        blnvError = (Not clsArithmeticAdd.ValidateData(omSrc2, strmValType, False, Nothing))
        If blnvError Then
            mdlErrorsAndWarnings.DataTypeMisMatchFound(ptvPos, MyClass.lpData(False))
        End If

        ' For Source 2 types 6 to 11, a range check against the data type replaces the exact type
        ' match required otherwise.
        blnvError = (omSrc2.usmType = 6 Or _
                     omSrc2.usmType = 7 Or _
                     omSrc2.usmType = 8 Or _
                     omSrc2.usmType = 9 Or _
                     omSrc2.usmType = 10 Or _
                     omSrc2.usmType = 11)

        If blnvError Then
            blnvError = (Not clsArithmeticAdd.IsValueIsInTheRange(omSrc2, strmValType))
            If blnvError Then
                mdlErrorsAndWarnings.ValuWasEitherTooLargeOrTooSmall(ptvPos)
            End If
        Else
            blnvError = usvTypVal <> omSrc2.usmType
            If blnvError Then
                mdlErrorsAndWarnings.DataTypeMisMatchFound(ptvPos, MyClass.lpData(False))
            End If
        End If
    End Sub

    Public Overrides Sub InitWatchColl()

    End Sub

    Public Overrides Sub MakeItOrClrIt(ByVal ovVar As clsVar, ByVal blnvMake As Boolean)

        'if we tried to add a variable with a name that we have already used then this 
        'will be stored in the name strmErrName. While constructing we wont mind but
        'an error will reported during error checking
        If ovVar.Name = omSrc1.Name Then
            If blnvMake Then
                omSrc1 = ovVar
            Else
                ' When not making, the operand keeps its variable and is only flagged by name, and
                ' CheckForErrors reports it later.
                omSrc1.strmErrName = ResrcF.GetString("LocalVarErrString")
                'cant change this name as someone referenced it
            End If
        End If
        If ovVar.Name = omSrc2.Name Then
            If blnvMake Then
                omSrc2 = ovVar
            Else
                omSrc2.strmErrName = ResrcF.GetString("LocalVarErrString")
                'cant change this name as someone referenced it
            End If
        End If
        If ovVar.Name = omDst.Name Then
            If blnvMake Then
                omDst = ovVar
            Else
                omDst.strmErrName = ResrcF.GetString("LocalVarErrString")
                'cant change this name as someone referenced it
            End If
        End If

    End Sub

    Public Overrides Sub ReConfigureVariables()
        clsArithmeticAdd.ReConfigVar(omSrc1)
        clsArithmeticAdd.ReConfigVar(omSrc2)
        clsArithmeticAdd.ReConfigVar(omDst)

    End Sub

    ''' <summary>
    ''' Initialises the clsCoil
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub Init()

        MyBase.Init()

    End Sub

    ''' <summary>
    ''' Address Can be assigned
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub AssignVarAddr(ByRef usrAddr As UShort, ByVal ucvValType As Byte)
    End Sub

    ''' <summary>
    ''' draw the block using the displayed parms
    ''' </summary>
    ''' <param name="ptvPos">the position to draw the block</param>
    ''' <remarks></remarks>
    Public Overrides Sub Draw(ByVal ptvPos As Point)

        ' Parameters are queued before the base Draw runs, in the order S1, S2, D.
        lmDispParams.Add(New clsDispPara(clsCell.omGrid.omEditBrush, ResrcF.GetString("S1") & " " & DisplayText(opSrc1Add)))
        lmDispParams.Add(New clsDispPara(clsCell.omGrid.omEditBrush, ResrcF.GetString("S2") & " " & DisplayText(opSrc2Add)))
        lmDispParams.Add(New clsDispPara(clsCell.omGrid.omEditBrush, ResrcF.GetString("D") & " " & DisplayText(opDstAdd)))
        MyBase.Draw(ptvPos)

    End Sub

    ''' <summary>
    ''' returns the parameters stored in this block
    ''' </summary>
    ''' <returns>an array list containing alternating names and values</returns>
    ''' <remarks></remarks>
    Public Overrides Function GetParameters() As ArrayList
        ' Entries alternate name and value after the leading type name, so any new parameter needs
        ' a pair added in that same pattern.
        GetParameters = New ArrayList
        GetParameters.Add(strmTypeName)
        'Add the Name of Block
        GetParameters.Add(strpName & "." & usmIndex.ToString.PadLeft(3, "0"c))
        'Add the Name of the DataType
        GetParameters.Add(ResrcF.GetString("Data Type"))
        GetParameters.Add(strpValType)
        'Adding Address/Value of Source 1
        GetParameters.Add(ResrcF.GetString("Source 1"))
        GetParameters.Add(Me.omSrc1.ToString)
        'Adding Address/Value of Source 2
        GetParameters.Add(ResrcF.GetString("Source 2"))
        GetParameters.Add(Me.omSrc2.ToString)
        'Adding Address of Destination
        GetParameters.Add(ResrcF.GetString("Destination"))
        GetParameters.Add(Me.omDst.ToString)
    End Function

    ''' <summary>
    ''' Subtract the value of Source1 with Source 2 and Store the result into Destination 
    ''' Check for the Overflow Flag if there is any Overflow the result is Invalid 
    ''' </summary>
    ''' <param name="ptvPos"></param>
    ''' <remarks></remarks>
    Public Overrides Sub Evaluate(ByVal ptvPos As System.Drawing.Point)

        If oIf(lmIp(0).omLevelTrg.opValue) Then

            ' The destination is written even when the overflow flag ends up set; only output Q
            ' reflects the overflow.
            omDst.opValue = omSrc1.opValue - omSrc2.opValue

            ' Q goes true only when the trigger is on and the grid's overflow flag is clear.
            If oIf(Not clsCell.omGrid.omCoilColl.omOverflowFlg.lmOp(0).opValue) Then
                Me.lmOp(0).opValue = omTrue
            End If
            If oElse() Then
                Me.lmOp(0).opValue = omFalse
            End If
            ' Closes the inner overflow test. The oElse below belongs to the trigger test, so this
            ' order must be kept.
            oEndIf()
        End If
        ' With the trigger off, Q is forced false and the destination is left unchanged.
        If oElse() Then
            Me.lmOp(0).opValue = omFalse
        End If

        oEndIf()

    End Sub
#End Region

End Class
