Imports System.ComponentModel

''' <summary>
''' OR function block: one input T, one output Q, two source variables and a destination variable,
''' all checked against one selected data type.
''' </summary>
<Serializable()> Public Class clsLogicalOr
    Inherits clsCoil

    Sub New(ByVal ovGrid As clsGrid)
        MyBase.New(ovGrid)

        omSrc1 = New clsVar
        omSrc2 = New clsVar
        omDst = New clsVar

        btmBlockType = clsGrid.enmMathsCoil.OR_
        strpName = ResrcF.GetString("OR01")
        strmTypeName = ResrcF.GetString("Oring Block")
        blnmIsAddressTypeCoil = True
        blnmIsContactRequiredInLadder = False

        lmPinName.Add(ResrcF.GetString("T"))
        ' The count comes from the pin-name list, here 1 (T). Any pin name added must have a
        ' matching clsPin in lmIp.
        usmNumOfIps = lmPinName.Count
        lmIp = New List(Of clsPin)
        ' Evaluate reads the level of input 0.
        lmIp.Add(New clsPin(0, False))

        lmOpPinName.Add(ResrcF.GetString("Q"))
        usmNoOfOps = lmOpPinName.Count
        lmOp = New List(Of clsBit)
        ' Evaluate drives output 0 (Q).
        lmOp.Add(New clsBit)

        ' The source and destination setters validate against strmValType, so this default must be
        ' set before any variable is assigned through the dialog.
        strpValType = ResrcF.GetString("BYTE")

    End Sub

    '************************************************************************************
    'Name				    :Oring Block Parameters
    'Input arguments	:
    '                   :1) Name 
    '                   :2) Data Type
    '                   :3) Source
    '                   :4) Destination
    'Output arguments   :
    'Function			    :The public properties displayed on Setup Dialog
    '                    box of Coil are enclosed in this section.
    '**************************************************************************************

    <CategoryAttribute("Oring Parameter"), TypeConverterAttribute(GetType(ArithOperDataTypes)), DescriptionAttribute("Specifies The Data Type of Block"), DisplayNameAttribute("Data Type"), BrowsableAttribute(True)> Public Property strpValType() As String
        Get
            strpValType = strmValType
        End Get
        Set(ByVal value As String)
            strmValType = value
        End Set
    End Property

    <CategoryAttribute("Oring Parameter"), TypeConverterAttribute(GetType(clsAddCollComboSrc1)), DescriptionAttribute("The Address/Value of Source 1 of Block"), DisplayNameAttribute("Source 1"), BrowsableAttribute(True)> Public Property opSrc1Add() As clsVar
        Get
            opSrc1Add = omSrc1
        End Get
        Set(ByVal value As clsVar)
            'For combobox it is must to provide default setting to prevent wrong configuration 
            If clsArithmeticAdd.ValidateData(value, strmValType, True, Nothing) Then omSrc1 = value
        End Set
    End Property

    <CategoryAttribute("Oring Parameter"), TypeConverterAttribute(GetType(clsAddCollComboSrc2)), DescriptionAttribute("The Address/Value of Source 2 of Block"), DisplayNameAttribute("Source 2"), BrowsableAttribute(True)> Public Property opSrc2Add() As clsVar
        Get
            opSrc2Add = omSrc2
        End Get
        Set(ByVal value As clsVar)
            ' A value that fails validation is dropped without notice and the previous variable
            ' stays.
            If clsArithmeticAdd.ValidateData(value, strmValType, True, Nothing) Then omSrc2 = value
        End Set
    End Property

    <CategoryAttribute("Oring Parameter"), TypeConverterAttribute(GetType(clsDestAddTxt)), DescriptionAttribute("The Address of Destination of Block"), DisplayNameAttribute("Destination"), BrowsableAttribute(True)> Public Property opDstAdd() As clsVar
        Get
            opDstAdd = omDst
        End Get
        Set(ByVal value As clsVar)
            ' The destination is validated against the data type in the same way as the sources.
            If clsArithmeticAdd.ValidateData(value, strmValType, True, Nothing) Then omDst = value
        End Set
    End Property

    '************************************************************************************
    'Name				    :lpdata
    'Input arguments	:Set  
    '                   :  Status
    '                        0 For get
    '                        1 For set
    '                   : the contents in set along with
    '                        1 For get the predicted list of bytes.
    '                       other for get the actual list of bytes
    '                  : 
    'Output arguments  :List<byte> Return List of bytes  
    'Function			    :Gets the Data in bytes to be written to the file into byte array,
    '                    sets the values from the file into the respective private variables.
    '**************************************************************************************

    Public Overrides Property lpData(Optional ByVal btmSetVal As Byte = 0) As List(Of Byte)
        'Get block values as bytes
        Get
            ' A value of 1 returns lmData as it stands. Any other value appends this block's
            ' fields to lmData.
            If btmSetVal = enmFileType.TopologyVarFileType Then
                'do nothing
            Else
                ' The field order here is the saved layout, and the Set below must read the fields
                ' back in the same order. Set starts at the block type, so the DATA_LENTIFIER
                ' marker written first is not part of what Set reads.
                ConvertDataToBytes(lmData, clsGrid.enmMathsCoil.DATA_LENTIFIER)
                ConvertDataToBytes(lmData, btmBlockType)
                ConvertDataToBytes(lmData, usmIndex)
                ' The data type is saved as the code from GetTypeData and turned back into text by
                ' AssignDataType on load.
                ConvertDataToBytes(lmData, clsArithmeticAdd.GetTypeData(strmValType))
                ' Only element 0 of each variable is saved and loaded.
                ConvertDataToBytes(lmData, omSrc1(0))
                ConvertDataToBytes(lmData, omSrc2(0))
                ConvertDataToBytes(lmData, omDst(0))
            End If
            Return lmData
        End Get
        'Get values from file and set as block parameters
        Set(ByVal value As List(Of Byte))
            Dim btSettype As Byte

            If btmSetVal = enmFileType.TopologyVarFileType Then
                'do nothing
            Else
                ConvertBytesToData(value, btmBlockType)
                ConvertBytesToData(value, usmIndex)
                ConvertBytesToData(value, btSettype)
                strmValType = clsArithmeticAdd.AssignDataType(btSettype)
                ConvertBytesToData(value, omSrc1(0))
                ConvertBytesToData(value, omSrc2(0))
                ConvertBytesToData(value, omDst(0))
                ' Called only after all three variables have been read, so every one is
                ' reconfigured from its loaded contents.
                ReConfigureVariables()
            End If
        End Set
    End Property

    '************************************************************************************
    'Name				    :strpGetHelpID
    'Input arguments	:None
    'Output arguments   :Returns the Help ID
    'Function			    :Returns the Help ID corresponding to the selected Block
    '                    type.
    '**************************************************************************************

    Public Overrides ReadOnly Property strpGetHelpID() As String
        Get
            strpGetHelpID = "LogicalOr.html"
        End Get
    End Property

    '************************************************************************************
    'Name				    :CheckForErrors
    'Input arguments	:ptvPos
    'Output arguments   :None
    'Function			    :This subroutine checks and throws errors if there are any.
    '**************************************************************************************
    Public Overrides Sub CheckForErrors(ByVal ptvPos As Point)
        Dim Type As UShort

        'Verify for errors/warnings corresponding to source and destination.
        If (omSrc1.strmErrName = ResrcF.GetString("LocalVarErrString")) Or (omSrc2.strmErrName = ResrcF.GetString("LocalVarErrString")) Or (omDst.strmErrName = ResrcF.GetString("LocalVarErrString")) Then
            ConfigureCoilParameter(ptvPos, Me.strpName)
        End If

        'Verify whether the source and destination is not set to LOCAL/EXTERNAL as their source type.
        If omSrc1.btmSourceType = enmVariableType.None Or omSrc2.btmSourceType = enmVariableType.None Or omDst.btmSourceType = enmVariableType.None Then
            ConfigureCoilParameter(ptvPos, Me.strpName)
        End If

        'Verify whether the source and destination data types are of same types for all comparison registers
        Type = clsArithmeticAdd.GetTypeData(strmValType)
        ' Source 2 is left out here because it gets its own checks below.
        If Not (Type = omSrc1.usmType) Or Not (Type = omDst.usmType) Then
            DataTypeMisMatchFound(ptvPos, Me.strpName)
        End If

        'If source 2 is either temparary or direct address then check for data type missmatch
        'If source 2 is a value in the tag bar, check for its data range
        If Not clsArithmeticAdd.ValidateData(omSrc2, strmValType, False, Nothing) Then
            DataTypeMisMatchFound(ptvPos, Me.strpName)
        End If

        ' Source 2 types 6 to 11 get a range check against the block's data type. Any other type
        ' must equal that data type exactly.
        If omSrc2.usmType = 6 Or omSrc2.usmType = 7 Or omSrc2.usmType = 8 Or omSrc2.usmType = 9 Or omSrc2.usmType = 10 Or omSrc2.usmType = 11 Then
            If clsArithmeticAdd.IsValueIsInTheRange(omSrc2, strmValType) = False Then
                ValuWasEitherTooLargeOrTooSmall(ptvPos)
            End If
        Else
            If Not (Type = omSrc2.usmType) Then
                DataTypeMisMatchFound(ptvPos, Me.strpName)
            End If
        End If
    End Sub

    '************************************************************************************
    'Name				    :InitWatchColl
    'Input arguments	:None
    'Output arguments   :None
    '**************************************************************************************
    Public Overrides Sub InitWatchColl()

    End Sub

    '************************************************************************************
    'Name				    :MakeItOrClrIt
    'Input arguments	:ovVar
    '                   :blnvMake
    'Output arguments   :None
    'Function			    :This sub makes address to Block or removes it with error accordingly.
    '**************************************************************************************
    ''' <summary>
    ''' Procedure for making variable error flag indicating that its either used or not 
    ''' </summary>
    ''' <param name="ovVar">variable for which the procuedure has to execute</param>
    ''' <param name="blnvMake">True = value used or
    ''' <para>
    ''' False = value not used
    ''' </para></param>
    ''' <remarks>
    ''' When the variable gets erased from or added to the coil, its error string is 
    ''' updated with a suitable error name. this function is created to handle that
    ''' </remarks>
    Public Overrides Sub MakeItOrClrIt(ByVal ovVar As clsVar, ByVal blnvMake As Boolean)
        ' The three slots are checked independently, so a variable used in several slots is
        ' updated in each of them. Make replaces the slot with ovVar. Clear keeps the object and
        ' only sets its error text, which CheckForErrors then reports.
        If ovVar.Name = omSrc1.Name Then
            If blnvMake = True Then
                omSrc1 = ovVar
            Else
                omSrc1.strmErrName = ResrcF.GetString("LocalVarErrString")
            End If
        End If

        If ovVar.Name = omSrc2.Name Then
            If blnvMake = True Then
                omSrc2 = ovVar
            Else
                omSrc2.strmErrName = ResrcF.GetString("LocalVarErrString")
            End If
        End If

        If ovVar.Name = omDst.Name Then
            If blnvMake = True Then
                omDst = ovVar
            Else
                omDst.strmErrName = ResrcF.GetString("LocalVarErrString")
            End If
        End If
    End Sub

    '************************************************************************************
    'Name				    :ReConfigureVariables
    'Input arguments	:None
    'Output arguments   :None
    'Function			    :This sub reconfigures all the three variables Source 1, Source 2 and Destination.
    '**************************************************************************************
    '''<summary>
    ''' Procedure for reconfiguring all the three variables- Source 1, Source 2 and Destination.
    '''</summary>
    Public Overrides Sub ReConfigureVariables()
        'reconfigure all the three variables -Source 1,Source 2 and Destination
        'for updated modification.
        clsArithmeticAdd.ReConfigVar(omSrc1)
        clsArithmeticAdd.ReConfigVar(omSrc2)
        clsArithmeticAdd.ReConfigVar(omDst)
    End Sub

    '************************************************************************************
    'Name				    :Init
    'Input arguments	:None
    'Output arguments   :None
    'Function			    :Initializes the Block through the base coil.
    '**************************************************************************************
    Public Overrides Sub Init()
        MyBase.Init()
    End Sub

    '************************************************************************************
    'Name				    :AssignVarAddr  
    'Input arguments	:usrAddr
    '                   :ucvValType
    'Output arguments   :None
    '**************************************************************************************
    Public Overrides Sub AssignVarAddr(ByRef usrAddr As UShort, ByVal ucvValType As Byte)
    End Sub

    '************************************************************************************
    'Name				    :Draw 
    'Input arguments	:ptvPos
    'Output arguments   :None
    'Function			    :Draws the block in Ladder coil with the Source 1,Source2 and destination
    '**************************************************************************************
    Public Overrides Sub Draw(ByVal ptvPos As System.Drawing.Point)
        lmDispParams.Add(New clsDispPara(omGrid.omEditBrush, ResrcF.GetString("S1") & " " & DisplayText(opSrc1Add)))
        lmDispParams.Add(New clsDispPara(omGrid.omEditBrush, ResrcF.GetString("S2") & " " & DisplayText(opSrc2Add)))
        lmDispParams.Add(New clsDispPara(omGrid.omEditBrush, ResrcF.GetString("D") & " " & DisplayText(opDstAdd)))

        MyBase.Draw(ptvPos)
    End Sub

    '************************************************************************************
    'Name				    :GetParameters 
    'Input arguments	:None
    'Output arguments   :Returns a collection of arraylist
    'Function			    :Returns an arraylist consisting of parameters of a particular
    '                    Block
    '**************************************************************************************
    Public Overrides Function GetParameters() As ArrayList
        Dim colmData As ArrayList

        colmData = New ArrayList
        colmData.Add(strmTypeName)
        ' The index is padded to three digits, so index 7 gives "OR01.007" when the name resolves
        ' to OR01. Indexes above 999 are not shortened.
        colmData.Add(Me.strpName & "." & usmIndex.ToString.PadLeft(3, "0"c))
        colmData.Add(ResrcF.GetString("Data Type"))
        colmData.Add(strpValType)
        colmData.Add(ResrcF.GetString("Source 1"))
        colmData.Add(omSrc1.ToString)
        colmData.Add(ResrcF.GetString("Source 2"))
        colmData.Add(omSrc2.ToString)
        colmData.Add(ResrcF.GetString("Destination"))
        colmData.Add(omDst.ToString)

        Return colmData
    End Function
    ''' <summary>
    ''' Runs each scan as an oIf/oElse/oEndIf block on input T. The destination is written only
    ''' while T is true. When T is false, only Q is cleared and the destination keeps its last
    ''' value.
    ''' </summary>
    Public Overrides Sub Evaluate(ByVal ptvPos As System.Drawing.Point)
        If oIf(lmIp(0).omLevelTrg.opValue) Then
            ' Bitwise OR of the two source values. For example, 0x0C Or 0x05 gives 0x0D.
            omDst.opValue = omSrc1.opValue Or omSrc2.opValue ' Or on Source 1 and Source 2
            lmOp(0).opValue = omTrue
        End If
        If oElse() Then
            ' if input not true then drive output to false

            lmOp(0).opValue = omFalse
        End If

        ' Closes the block opened by oIf, so it is needed on both paths.
        oEndIf()
    End Sub

End Class
