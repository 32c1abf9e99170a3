Imports System.ComponentModel

''' <summary>
''' This class stores and provides the properties of Move Block.
''' This class inherits clsCoil Class and it overrides most of the properties and methods
''' </summary>
''' <remarks></remarks>
<Serializable()> Public Class clsMove
    Inherits clsCoil

    ''' <summary>
    ''' Srores the source variable
    ''' </summary>
    ''' <remarks></remarks>
    Private omSrc As New clsVar

    ''' <summary>
    ''' Stores the Destination Variable
    ''' </summary>
    ''' <remarks></remarks>
    Private omDst As New clsVar

    ''' <summary>
    ''' Constructor of class
    ''' </summary>
    ''' <param name="ovGrid"></param>
    ''' <remarks></remarks>
    Sub New(ByVal ovGrid As clsGrid)

        MyBase.New(ovGrid)
        ' Block type code, written and read back by lpData.
        btmBlockType = 49

        strpName = ResrcF.GetString("MOV01")
        strmTypeName = ResrcF.GetString("Move Block")
        blnmIsAddressTypeCoil = True
        blnmIsContactRequiredInLadder = False
        lmPinName.Add(ResrcF.GetString("T"))
        ' Counts are taken after each Add, so they include any names the base constructor already
        ' put in the lists.
        usmNumOfIps = lmPinName.Count
        ' Fresh lists leave exactly one input T and one output Q, both at index 0, the indexes
        ' Evaluate uses.
        lmIp = New List(Of clsPin)
        lmIp.Add(New clsPin)

        lmOpPinName.Add(ResrcF.GetString("Q"))
        usmNoOfOps = lmOpPinName.Count
        lmOp = New List(Of clsBit)
        lmOp.Add(New clsBit)

        ' Default data type; source and destination are validated against it when they are set.
        strpValType = ResrcF.GetString("BYTE")


    End Sub

    ''' <summary>
    ''' Stores the datatype of calculation
    ''' </summary>
    ''' <remarks></remarks>
    Protected Friend strmValType As String


    ''' <summary>
    ''' This property sets and returns the Specifies The Data Type of Block
    ''' </summary>
    ''' <remarks></remarks>
    <TypeConverter(GetType(ArithOperDataTypes))> _
    <Browsable(True), Category("Move Parameter"), Description("Specifies The Data Type of Block"), DisplayName("Data Type")> _
   Public Property strpValType() As String
        Get
            Return strmValType
        End Get
        Set(ByVal value As String)
            strmValType = value
        End Set
    End Property

    ''' <summary>
    ''' This property sets and returns the Address/Value of Source of Move Block
    ''' </summary>
    ''' <remarks></remarks>
    <Browsable(True), Category("Move Parameter"), Description("The Address/Value of Source of Move Block"), TypeConverter(GetType(clsAddCollComboSrc2)), DisplayName("Source")> _
   Public Property opSrcAdd() As clsVar
        Get
            Return omSrc
        End Get
        Set(ByVal ovValue As clsVar)
            ' A source with the same Name as the destination is rejected, as is one that fails
            ' validation; in both cases the old source stays. Validation uses the data type at the
            ' time of setting, and changing strpValType later does not recheck the stored source.
            If ovValue.Name <> omDst.Name Then
                If clsArithmeticAdd.ValidateData(ovValue, strmValType, True, Nothing) Then
                    omSrc = ovValue
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' This property sets and returns the Address of Destination of Move Block
    ''' </summary>
    ''' <remarks></remarks>
    <Browsable(True), Category("Move Parameter"), Description("The Address of Destination of Move Block"), TypeConverter(GetType(clsDestAddTxt)), DisplayName("Destination")> _
    Public Property opDstAdd() As clsVar
        Get
            Return omDst
        End Get
        Set(ByVal ovValues As clsVar)
            ' Same rules as the source: a Name equal to the source, or a value failing validation,
            ' leaves the old destination in place.
            If ovValues.Name <> omSrc.Name Then
                If clsArithmeticAdd.ValidateData(ovValues, strmValType, True, Nothing) Then
                    omDst = ovValues
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' This Property gets/sets the  Data of Block
    ''' </summary>
    ''' <remarks>Chacking of Data is done after setting</remarks>
    Public Overrides Property lpData(Optional ByVal btmSetVal As Byte = 0) As List(Of Byte)

        Get
            ' With btmSetVal 1 nothing is appended and lmData is returned unchanged.
            If btmSetVal <> enmFileType.TopologyVarFileType Then
                ' Field order must match the setter: type code, source, destination. The setter
                ' begins at the block type and does not read the &H60.
                ConvertDataToBytes(lmData, &H60)
                ConvertDataToBytes(lmData, btmBlockType)
                ConvertDataToBytes(lmData, usmIndex)

                ConvertDataToBytes(lmData, clsArithmeticAdd.GetTypeData(strmValType))
                ConvertDataToBytes(lmData, omSrc(0))
                ConvertDataToBytes(lmData, omDst(0))
            End If
            Return lmData
        End Get

        Set(ByVal lmDatas As List(Of Byte))

            If btmSetVal <> enmFileType.TopologyVarFileType Then

                ConvertBytesToData(lmDatas, btmBlockType)
                ConvertBytesToData(lmDatas, usmIndex)

                ' The data type is saved as a code and mapped back to its name here, so
                ' GetTypeData and AssignDataType must stay inverse for a saved block to reload
                ' with the same type.
                Dim lstvValType As Byte
                ConvertBytesToData(lmDatas, lstvValType)
                strmValType = clsArithmeticAdd.AssignDataType(lstvValType)

                ConvertBytesToData(lmDatas, omSrc(0))
                ConvertBytesToData(lmDatas, omDst(0))

                ' Runs after both variables are loaded, so they are reconfigured with the restored
                ' values.
                ReConfigureVariables()
            End If
        End Set
    End Property

    ''' <summary>
    ''' This Property returns the HTML Help File of Move block
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides ReadOnly Property strpGetHelpID() As String
        Get
            Return "Move.html"
        End Get
    End Property

    ''' <summary>
    ''' This method checks the following errors in the Move block
    ''' syn_LocOutVar_
    '''  Invalid_Place_for_Variable
    ''' dat_SourceDestMisMat_
    '''  Datas_in_Source_and_Destination_are_not_matching
    ''' dat_ADSRangeErr_
    '''  Value_was_either_too_large_or_too_small
    ''' </summary>
    ''' <param name="ptvPos"></param>
    ''' <remarks></remarks>
    Public Overrides Sub CheckForErrors(ByVal ptvPos As System.Drawing.Point)

        ' Checks run in order. A local-variable error is reported but checking continues; source
        ' type 0 stops all further checks; a range or type failure on the source ends the method.
        Dim lstvArithCheck As UInt16
        'Checks whether the variable in the block have a local variable.
        'If it is there calls the Configure Coil parameter.
        If (omSrc.strmErrName = ResrcF.GetString("LocalVarErrString") Or omDst.strmErrName = ResrcF.GetString("LocalVarErrString")) Then
            ' Me(False) reads the default property lpData with btmSetVal 0, since False converts
            ' to 0, so the block's bytes are built and passed along with the error.
            ConfigureCoilParameter(ptvPos, Me(False))
        End If

        'Checks whether the Source and Destinationtypes are of numeric type.
        'If it isn't it shows the error message.
        If (omSrc.btmSourceType = 0 Or omDst.btmSourceType = 0) Then
            ' Either variable with source type 0 is reported and nothing further is checked.
            ConfigureCoilParameter(ptvPos, Me(False))
            Exit Sub
        End If

        'Gets the data type of the variables used in the Block and check whether the datatype of the variables used in the blocks are matching.
        'If not match shows the error message.
        lstvArithCheck = clsArithmeticAdd.GetTypeData(strmValType)
        ' The destination must carry exactly the block's type code; no range test applies to it.
        If (lstvArithCheck <> omDst.usmType) Then
            DataTypeMisMatchFound(ptvPos, Me(False))
        End If

        'Checks whether the variable in the move block is within the range of data type used
        If (omSrc.usmType = 6 Or omSrc.usmType = 7 Or omSrc.usmType = 8 Or omSrc.usmType = 9 Or omSrc.usmType = 10 Or omSrc.usmType = 11) Then
            ' Source type codes 6 to 11 are tested against the range of the block's data type
            ' instead of needing an exact type match.
            If (clsArithmeticAdd.IsValueIsInTheRange(omSrc, strmValType) = False) Then
                ValuWasEitherTooLargeOrTooSmall(ptvPos)
                Exit Sub
            End If
        Else
            ' Every other source must carry exactly the block's type code.
            If (lstvArithCheck <> omSrc.usmType) Then
                DataTypeMisMatchFound(ptvPos, Me(False))
                Exit Sub
            End If
        End If

    End Sub

    ''' <summary>
    ''' Initialises all block related collections
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub InitWatchColl()

    End Sub

    ''' <summary>
    ''' The method uses the passed parameters ovVar and blnvMake
    ''' The passed name is of variable.
    ''' The boolean value specifies the the variable has to be 
    ''' Made or Cleared.
    ''' If the variable has to be cleared only the error name
    ''' for the variable is set as EmptyAddress else it is set.
    ''' </summary>
    ''' <param name="ovVar"></param>
    ''' <param name="blnvMake"></param>
    ''' <remarks></remarks>
    Public Overrides Sub MakeItOrClrIt(ByVal ovVar As clsVar, ByVal blnvMake As Boolean)

        ' Matching is by Name, and source and destination are tested separately.
        If (ovVar.Name = omSrc.Name) Then
            If (blnvMake = True) Then
                ' The block then holds the passed object itself as its source.
                omSrc = ovVar
            Else
                ' Clearing keeps the variable and marks it with the local-variable error text,
                ' which CheckForErrors later finds and reports.
                omSrc.strmErrName = ResrcF.GetString("LocalVarErrString")
            End If
        End If

        If (ovVar.Name = omDst.Name) Then
            If (blnvMake = True) Then
                omDst = ovVar
            Else
                omDst.strmErrName = ResrcF.GetString("LocalVarErrString")
            End If
        End If

    End Sub

    ''' <summary>
    ''' This Methods Re configures all variable according to their datatype
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub ReConfigureVariables()
        'This sub procedure calls the ReConfigVar() to re configure the variables used in the Move Block
        clsArithmeticAdd.ReConfigVar(omSrc)
        clsArithmeticAdd.ReConfigVar(omDst)
    End Sub

    ''' <summary>
    ''' This Method initialises all the data members of the blocks
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub Init()

        MyBase.Init()

    End Sub

    ''' <summary>
    ''' This Method Assigns addresses to a Variables which are used in the coil.
    ''' </summary>
    ''' <param name="usrAddr"></param>
    ''' <param name="ucvValType"></param>
    ''' <remarks></remarks>
    Public Overrides Sub AssignVarAddr(ByRef usrAddr As UInt16, ByVal ucvValType As Byte)

    End Sub

    ''' <summary>
    ''' This procedures draws the Move block on the grid
    ''' </summary>
    ''' <param name="ptvPos"></param>
    ''' <remarks></remarks>
    Public Overrides Sub Draw(ByVal ptvPos As System.Drawing.Point)

        'Addes the formatted string to input and the output params.
        lmDispParams.Add(New clsDispPara(clsCell.omGrid.omEditBrush, ResrcF.GetString("S") & " " & DisplayText(opSrcAdd)))
        lmDispParams.Add(New clsDispPara(clsCell.omGrid.omEditBrush, ResrcF.GetString("D") & " " & DisplayText(opDstAdd)))

        ' The entries are added before this call, so they are already in lmDispParams when the
        ' base draws.
        MyBase.Draw(ptvPos)

    End Sub


    ''' <summary>
    ''' This function returns the parameters and their values in an arraylist in order
    ''' to display in Coil settings window 
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function GetParameters() As ArrayList

        Dim lArr As New ArrayList

        lArr.Add(strmTypeName)
        ' Index 7 gives .007; larger indexes are not cut.
        lArr.Add(strpName & "." & usmIndex.ToString.PadLeft(3, "0"))

        lArr.Add(ResrcF.GetString("Data Type"))
        lArr.Add(strpValType())

        lArr.Add(ResrcF.GetString("Source"))
        lArr.Add(omSrc.ToString)

        lArr.Add(ResrcF.GetString("Destination"))
        lArr.Add(omDst.ToString)

        Return lArr

    End Function

    Public Overrides Sub Evaluate(ByVal ptvPos As System.Drawing.Point)

        Dim lvCost As New clsBit
        ' The overflow flag is saved here and written back at the end, so a move never leaves it
        ' changed, whatever the copy does to it.
        lvCost.opValue = omGrid.omCoilColl.omOverflowFlg.lmOp(0).opValue

        ' T is tested as a level: while it stays true the source is copied again on every scan.
        If oIf(lmIp(0).omLevelTrg.opValue) = True Then
            'If tic then copy
            omDst.opValue = omSrc.opValue
            lmOp(0).opValue = omTrue
        End If
        ' When T is false only Q changes; the destination keeps its last copied value.
        If oElse() = True Then
            lmOp(0).opValue = omFalse
        End If
        oEndIf()

        omGrid.omCoilColl.omOverflowFlg.lmOp(0).opValue = lvCost.opValue

    End Sub

End Class
'---------------------------------End Of Class-------------------------

''' <summary>
''' This class stores and provides the properties of PID 2(clsProportional Integral Block)
''' This class inherits clsCoil class and it overrides most of the properties and methods
''' </summary>
''' <remarks></remarks>
<Serializable()> Public Class clsProportionalIntegral
    Inherits clsCoil

    ''' <summary>
    ''' This Variable stores the Set Point of PID
    ''' </summary>
    ''' <remarks></remarks>
    Private ossmSetPoint As New clsVar(4)

    ''' <summary>
    ''' This Variable stores the Gain of PID Block
    ''' </summary>
    ''' <remarks></remarks>
    Private ousmGain As New clsVar(1)

    ''' <summary>
    ''' This Variable stores the Sample Time of PID Block
    ''' </summary>
    ''' <remarks></remarks>
    Private ousmSampleTime As New clsVar(1)

    ''' <summary>
    ''' This Variable stores the Integral Time of PID Block
    ''' </summary>
    ''' <remarks></remarks>
    Private ousmIntegralTime As New clsVar(1)


    ''' <summary>
    ''' This Variable stores the PID Output
    ''' </summary>
    ''' <remarks></remarks>
    Private oslmOpVal As New clsVar(5)

    ''' <summary>
    ''' This Variable stores the Current Value of PID Block
    ''' </summary>
    ''' <remarks></remarks>
    Private ossmCV As New clsVar(4)


    ''' <summary>
    ''' This Variable stores the immediate previous Current Value of PID Block
    ''' </summary>
    ''' <remarks></remarks>
    Private ossmPrevCV As New clsVar(4)

    ''' <summary>
    ''' This Variable stores the current time of PID
    ''' </summary>
    ''' <remarks></remarks>
    Private ousmCurTime As New clsVar(1)


    ''' <summary>
    ''' Constructor of class
    ''' </summary>
    ''' <param name="ovGrid"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal ovGrid As clsGrid)

        MyBase.New(ovGrid)
        ' Block type code, written and read back by lpData.
        btmBlockType = 70

        strpName = ResrcF.GetString("PI01")
        strmTypeName = ResrcF.GetString("Proportional Integral block")

        blnmIsContactRequiredInLadder = False


        lmPinName.Add(ResrcF.GetString("En"))
        ' A single En input at index 0 and no outputs.
        usmNumOfIps = lmPinName.Count
        lmIp = New List(Of clsPin)
        lmIp.Add(New clsPin(0))

        usmNoOfOps = 0

    End Sub

    ''' <summary>
    ''' Gets and Sets the value of PI set point
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Browsable(True), Category("PID01 Parameter"), Description("The value of Set Point of PID block"), DisplayName("Set Point")> _
    Public Property SetPoint() As Int16
        Get
            Return ossmSetPoint.sdmVal
        End Get
        Set(ByVal Value As Int16)
            ossmSetPoint.sdmVal = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets and sets the Value of Gain of PID block
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <DisplayName("Gain"), Browsable(True), Category("PID01 Parameter"), Description("The value of Gain of PID Block")> _
    Public Property Gain() As Single
        Get
            ' Gain and sample time are kept in tenths, as in the proportional block: 2.5 stores
            ' 25.
            Return (ousmGain.sdmVal / 10)
        End Get
        Set(ByVal Value As Single)
            ousmGain.sdmVal = Value * 10
        End Set
    End Property

    ''' <summary>
    ''' Gets and sets the value Sample Time of PID Block
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <DisplayName("Sample Time"), Browsable(True), Category("PID01 Parameter"), Description("The value of Sample Time of PID Block")> _
    Public Property SampleTime() As Single
        Get
            Return (ousmSampleTime.sdmVal / 10)
        End Get
        Set(ByVal Value As Single)
            ousmSampleTime.sdmVal = Value * 10
        End Set
    End Property

    ''' <summary>
    ''' Gets and sets the value of Integral Time of PID block
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Browsable(True), DisplayName("Integral Time"), Category("PID01 Parameter"), Description("The value of Integral Time of PID Block")> _
    Public Property IntegralTime() As UInt16
        Get
            ' Integral time is stored times ten and read with integer division, so 30 stores 300
            ' and reads back as 30; only whole values can be set.
            Return ousmIntegralTime.sdmVal \ 10
        End Get
        Set(ByVal Value As UInt16)
            ousmIntegralTime.sdmVal = Value * 10
        End Set
    End Property

    ''' <summary>
    ''' Gets and sets the value of Current Value of PID Block
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Browsable(True), DisplayName("Current Value"), Category("PID01 Parameter"), Description("The value of current value of PID Block")> _
    Public Property CurrentValue() As clsVar
        Get
            Return ossmCV
        End Get
        Set(ByVal Value As clsVar)
            ossmCV = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets and Sets the PID output
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Browsable(True), DisplayName("PID Output"), Category("PID01 Parameter"), Description("The value of Output of PID Block")> _
    Public Property PIDOutput() As clsVar
        Get
            Return oslmOpVal
        End Get
        Set(ByVal Value As clsVar)
            oslmOpVal = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets and Sets the data of Block in the coil
    ''' </summary>
    ''' <param name="btmSetVal"></param>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Overloads Property lpData(Optional ByVal btmSetVal As Byte = 0) As List(Of Byte)
        Get
            ' Same layout as the proportional block, with integral time in place of bias; field
            ' order must match the setter.
            If btmSetVal <> enmFileType.TopologyVarFileType Then
                ConvertDataToBytes(lmData, &H60)
                ConvertDataToBytes(lmData, btmBlockType)
                ConvertDataToBytes(lmData, usmIndex)

                ConvertDataToBytes(lmData, ossmSetPoint)
                ConvertDataToBytes(lmData, ousmGain)
                ConvertDataToBytes(lmData, ousmSampleTime)
                ConvertDataToBytes(lmData, ousmIntegralTime)
                ConvertDataToBytes(lmData, ossmCV)
                ConvertDataToBytes(lmData, oslmOpVal)

            End If
            Return lmData

        End Get
        Set(ByVal lmDatas As List(Of Byte))

            If btmSetVal <> enmFileType.TopologyVarFileType Then

                ConvertBytesToData(lmDatas, btmBlockType)
                ConvertBytesToData(lmDatas, usmIndex)

                ConvertBytesToData(lmDatas, ossmSetPoint)
                ConvertBytesToData(lmDatas, ousmGain)
                ConvertBytesToData(lmDatas, ousmSampleTime)
                ConvertBytesToData(lmDatas, ousmIntegralTime)
                ConvertBytesToData(lmDatas, ossmCV)
                ConvertBytesToData(lmDatas, oslmOpVal)

            End If

        End Set
    End Property

    ''' <summary>
    ''' This Property sets and returns the HTML Help File of PID Coil
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides ReadOnly Property strpGetHelpID() As String
        Get
            Return "ProportionalIntegralCtrl.html"
        End Get
    End Property

    ''' <summary>
    ''' This Method Checks Errors In PID coils, since there are nothing to check
    ''' it is empty
    ''' </summary>
    ''' <param name="ptvPos"></param>
    ''' <remarks></remarks>
    Public Overrides Sub CheckForErrors(ByVal ptvPos As System.Drawing.Point)

    End Sub

    ''' <summary>
    ''' Initialises all block related collections
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub InitWatchColl()

    End Sub

    ''' <summary>
    ''' The method uses the passed parameters ovVar and blnvMake
    ''' The passed name is of variable.
    ''' The boolean value specifies the the variable has to be 
    ''' Made or Cleared.
    ''' If the variable has to be cleared only the error name
    ''' for the variable is set as EmptyAddress else it is set.
    ''' </summary>
    ''' <param name="ovVar"></param>
    ''' <param name="blnvMake"></param>
    ''' <remarks></remarks>
    Public Overrides Sub MakeItOrClrIt(ByVal ovVar As clsVar, ByVal blnvMake As Boolean)

    End Sub

    ''' <summary>
    ''' This Methods Re configures all variable according to their datatype
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub ReConfigureVariables()

    End Sub

    ''' <summary>
    ''' This Method initialises all the data members of the PID coil
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides Sub Init()

        MyBase.Init()

    End Sub

    ''' <summary>
    ''' This Method Assigns addresses to a Variables which are used in the coil
    ''' </summary>
    ''' <param name="usrAddr"></param>
    ''' <param name="ucvValType"></param>
    ''' <remarks></remarks>
    Public Overrides Sub AssignVarAddr(ByRef usrAddr As UInt16, ByVal ucvValType As Byte)

        ' Type 0 adds the previous current value to the same runtime values as the proportional
        ' block. Codes other than 0 and 1 assign nothing.
        If ucvValType = 0 Then    'BitValue

            ousmCurTime.AssignVarAddr(usrAddr, ucvValType, New clsVar(2, 0, ousmCurTime.usmAddr))
            oslmOpVal.AssignVarAddr(usrAddr, ucvValType, New clsVar(5, 0, oslmOpVal.usmAddr))
            ossmCV.AssignVarAddr(usrAddr, ucvValType, New clsVar(4, 0, ossmCV.usmAddr))
            ossmPrevCV.AssignVarAddr(usrAddr, ucvValType, New clsVar(4, 0, ossmPrevCV.usmAddr))

        ElseIf ucvValType = 1 Then    'Byte values

            ossmSetPoint.AssignVarAddr(usrAddr, ucvValType, Nothing)
            ousmGain.AssignVarAddr(usrAddr, ucvValType, Nothing)
            ousmSampleTime.AssignVarAddr(usrAddr, ucvValType, Nothing)
            ousmIntegralTime.AssignVarAddr(usrAddr, ucvValType, Nothing)

        End If


    End Sub

    ''' <summary>
    ''' This procedures draws the clsProportional Integral block on the grid
    ''' </summary>
    ''' <param name="ptvPos"></param>
    ''' <remarks></remarks>
    Public Overrides Sub Draw(ByVal ptvPos As System.Drawing.Point)

        MyBase.Draw(ptvPos)

    End Sub


    ''' <summary>
    ''' This function returns the parameters and their values in a array list in order
    ''' to display in Coil settings window 
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function GetParameters() As ArrayList

        Dim lArr As New ArrayList

        lArr.Add(strmTypeName)
        ' Index padding and Str spacing work as in the proportional block: index 7 gives .007, and
        ' Str(30) gives " 30".
        lArr.Add(strpName & "." & usmIndex.ToString.PadLeft(3, "0")) 'pads 0's to the index

        lArr.Add(ResrcF.GetString("Set Point"))
        lArr.Add(Str(SetPoint)) 'Always remember to add a blank space at the end

        lArr.Add(ResrcF.GetString("Gain"))
        lArr.Add(Str(Gain)) 'Always remember to add a blank space at the end 

        lArr.Add(ResrcF.GetString("Sample Time"))
        lArr.Add(Str(SampleTime)) 'Always remember to add a blank space at the end 

        lArr.Add(ResrcF.GetString("Integral Time"))
        lArr.Add(Str(IntegralTime)) 'Always remember to add a blank space at the end 

        lArr.Add(ResrcF.GetString("Current Value"))
        lArr.Add(CurrentValue.ToString)

        Return lArr

    End Function

    Public Overrides Sub Evaluate(ByVal ptvPos As System.Drawing.Point)

    End Sub


End Class
'---------------------------------End Of Class-------------------------
