Option Strict Off
Option Explicit On
Imports System.ComponentModel
<Serializable()> Public Class clsHourCounter
    Inherits clsCoil
    Sub New(ByVal ovGrid As clsGrid)
        MyBase.New(ovGrid)
        btmBlockType = 32
        strpName = ResrcF.GetString("HC01")
        strmTypeName = ResrcF.GetString("Hour Counter")

        blnmIsContactRequiredInLadder = False
        blnmIsRetentive = True
        'Init all input pins in list
        lmPinName.Add(ResrcF.GetString("En"))
        lmPinName.Add(ResrcF.GetString("R"))
        lmPinName.Add(ResrcF.GetString("R All"))
        ' Pin order is fixed: Evaluate reads En as lmIp(0), R as lmIp(1) and R All as lmIp(2).
        usmNumOfIps = lmPinName.Count

        lmIp = New List(Of clsPin)
        lmIp.Add(New clsPin(1, False))
        lmIp.Add(New clsPin(2, True))
        lmIp.Add(New clsPin(2, True))

        'Add the output pin names and create thier object
        lmOpPinName.Add(ResrcF.GetString("Q"))
        usmNoOfOps = lmOpPinName.Count
        lmOp = New List(Of clsBit)
        lmOp.Add(New clsBit())

    End Sub

#Region "public variables"
    Public oulmMnSV As New clsVar(2)
    Public oulmMnCV As New clsVar(2)
    Public oulmOpCV As New clsVar(2)
    Public ousmTickCntr As New clsVar(1)
    Public blnmRetentivity As Boolean = False
#End Region

#Region "Properties"
    '*************************************************************************
    'Procedure Name: MnSV
    'Part Of     : clsHourCounter
    'Description : This property used to get/ set the string portion of Mnset of hour counter
    'Date        : 18 Apr 2008
    '*************************************************************************

    <Category("Hour Counter Parameter"), Browsable(True)> _
    <Description("The Value Of Maintenance Set Time Of Hour Counter")> _
    <DisplayName("Maintenance SV")> _
    Public Property MnSV() As String
        Get
            'Segregate Double portion
            Return Format(oulmMnSV.sdmVal / 100, "0.00")
        End Get
        Set(ByVal Value As String)
            Dim dbpVal As Double      'Local variable

            ' Entries that are no number in the current culture, or out of range, are ignored and
            ' the previous setpoint is kept.
            If Not Double.TryParse(Value, Globalization.NumberStyles.Float, Nothing, dbpVal) OrElse dbpVal < 0 Or dbpVal > 999999 Then
                Exit Property
            End If

            ' Values are held as hundredths, so "12.5" is stored as 1250 and shown again as
            ' "12.50".
            dbpVal = dbpVal * 100

            'Update SV value of hour counter
            oulmMnSV.sdmVal = CLng(dbpVal)

        End Set
    End Property
    <Browsable(True)> _
    <Category("Hour Counter Parameter"), Description("The Value Of Current Maintenance Time Of Hour Counter")> _
    <DisplayName("Maintenance CV")> _
    Public ReadOnly Property MnCV() As String
        Get
            'Segregate Double portion
            Return Format(oulmMnCV.sdmVal / 100, "0.00")
        End Get

    End Property
    <DisplayName("Operate Time")> _
     <Category("Hour Counter Parameter"), Browsable(True)> _
    <Description("The Value Of Operate Time Of Hour Counter")> _
    Public ReadOnly Property OpCV() As String
        Get
            'Segregate Double portion
            Return Format(oulmOpCV.sdmVal / 100, "0.00")
        End Get
    End Property

    '*************************************************************************
    'Procedure Name: lpData
    'Part Of     : clsHourCounter
    'Description : This property used to get the byte array
    '              When setBlkNo false then set value without block number
    'Date        : 06 Apr 2006
    '*************************************************************************
    Public Overrides Property lpData(Optional ByVal btmSetVal As Byte = 0) As List(Of Byte)
        Get
            ' Mode 1 carries only the Maintenance SV; any other mode carries the block type and
            ' index.
            If btmSetVal <> enmFileType.TopologyVarFileType Then
                ConvertDataToBytes(lmData, CByte(96))
                ConvertDataToBytes(lmData, btmBlockType)
                ConvertDataToBytes(lmData, usmIndex)
            Else
                ConvertDataToBytes(lmData, oulmMnSV)
            End If

            'Return Back the value of property
            Return lmData
        End Get
        Set(ByVal value As List(Of Byte))
            If btmSetVal <> enmFileType.TopologyVarFileType Then
                ConvertBytesToData(value, btmBlockType)
                ConvertBytesToData(value, usmIndex)
            Else
                ConvertBytesToData(value, oulmMnSV)
            End If
        End Set
    End Property
#End Region

#Region "Check for Erorrs"
    Public Overrides Sub CheckForErrors(ByVal ptvPos As Point)

    End Sub
#End Region

#Region "help id for context help"
    Public Overrides ReadOnly Property strpGetHelpID() As String
        Get
            Return "HourMeter.html"
        End Get
    End Property
#End Region

#Region "Init Watch Collection for this block"
    '*************************************************************************
    'Procedure Name: InitWatchColl
    'Part Of     : clsHourCounter
    'Description : Init Watch collection for this object
    'Date        : 25 Sep 2006
    '*************************************************************************
    Public Overrides Sub InitWatchColl()
        'Init sub watch vars for hour counter    
        oulmMnSV.InitVar(lmWatchColl, Me.strpName & "." & ResrcF.GetString("Maintenance SV"), 1, Me.btmBlockType, Me.uspIndex)
        oulmMnCV.InitVar(lmWatchColl, Me.strpName & "." & ResrcF.GetString("Maintenance CV"), 1, Me.btmBlockType, Me.uspIndex)
        oulmOpCV.InitVar(lmWatchColl, Me.strpName & "." & ResrcF.GetString("Operate Time"), 1, Me.btmBlockType, Me.uspIndex)
    End Sub
#End Region

#Region "Make It or Clear it"
    '**************************************************************************************************
    'Procedure Name : MakeItOrClrIt
    'Action         : Forced Var
    'Return         : None
    '**************************************************************************************************
    Public Overrides Sub MakeItOrClrIt(ByVal ovVar As clsVar, ByVal blnvMake As Boolean)
    End Sub
#End Region

    ''' <summary>
    ''' Shared across every hour counter, so only the first instance assigned records the base
    ''' address.
    ''' </summary>
    Public Overrides Sub ReConfigureVariables()

    End Sub

    Public Overrides Sub Init()
        MyBase.Init()

        'Init All Static Variable With Value
        blnmCVFlag = False
        ' Clearing the shared flags lets the next address pass record a new base address.
        blnmSVFlag = False
    End Sub

    Public Shared blnmSVFlag As Boolean = False
    Public Shared blnmCVFlag As Boolean = False

#Region "Assign var addresses"
    Public Overrides Sub AssignVarAddr(ByRef usrAddr As UShort, ByVal ucvValType As Byte)
        'Check if it is CV variable then if CV member variable not assinged then store CV Address & Get Index
        If ucvValType = 0 Then
            If blnmCVFlag = False Then
                ' Only the first hour counter stores its address as the CV base for this block
                ' type.
                ulgCVArr(FindSFB_CvIndex(btmBlockType)) = usrAddr
                blnmCVFlag = True
            End If
            ' Maintenance CV is assigned before Operate Time, which fixes their relative
            ' addresses.
            oulmMnCV.AssignVarAddr(usrAddr, ucvValType, New clsVar(8, 0, oulmMnCV.usmAddr))
            oulmOpCV.AssignVarAddr(usrAddr, ucvValType, New clsVar(8, 0, oulmOpCV.usmAddr))
        ElseIf ucvValType = 1 Then 'Else if  it is SV variable then if SV member variable not assinged then store SV Address & Get Index
            If blnmSVFlag = False Then
                ulgSVArr(FindSFB_SvIndex(btmBlockType)) = usrAddr
                blnmSVFlag = True
            End If
            oulmMnSV.AssignVarAddr(usrAddr, ucvValType, Nothing)
        ElseIf ucvValType = 2 Then
            ousmTickCntr.AssignVarAddr(usrAddr, ucvValType, Nothing)
        End If
        ' Runs for every value type, including ones that match no branch.
        CheckUsedUnusedSFB(uspIndex, SetOffsetValue(btmBlockType)) 'check it is used or not
    End Sub
#End Region

#Region "Draw the object"
    '**************************************************************************************************
    'Procedure Name : Draw
    'Action         : Used To Draw The Object
    'Return         : None
    '**************************************************************************************************

    Public Overrides Sub Draw(ptvPos As Point)
        ' Current values are only added in run mode, and all lines are queued before the base
        ' class draws.
        lmDispParams.Add(New clsDispPara(clsCell.omGrid.omEditBrush, ResrcF.GetString("MnSV") & " " & MnSV))

        If clsCell.omGrid.blnRunOrEditMode Then

            lmDispParams.Add(New clsDispPara(clsCell.omGrid.omRunBrush, ResrcF.GetString("MnCV") & " " & MnCV))
            lmDispParams.Add(New clsDispPara(clsCell.omGrid.omRunBrush, ResrcF.GetString("OpCV") & " " & OpCV))
        End If

        MyBase.Draw(ptvPos)
    End Sub
#End Region

    Public Overrides Function GetParameters() As ArrayList
        Dim ovDispInfoColl As ArrayList = New ArrayList

        ovDispInfoColl.Add(strmTypeName)
        ovDispInfoColl.Add(strpName & "." & usmIndex.ToString.PadLeft(3, "0"c))

        'set block specific infomration parameters
        '******************
        ovDispInfoColl.Add(ResrcF.GetString("Maintenance SV"))
        ovDispInfoColl.Add(Str(MnSV))
        ovDispInfoColl.Add(ResrcF.GetString("Maintenance CV"))
        ovDispInfoColl.Add(Str(MnCV))
        ovDispInfoColl.Add(ResrcF.GetString("Operate Time"))
        ovDispInfoColl.Add(Str(OpCV))
        '******************

        Return ovDispInfoColl
    End Function

#Region "Evaluate Function"

    Public Overrides Sub Evaluate(ptvPos As Point)
        Dim ovOverflowbit As New clsBit
        ' Saved here and restored at the end, so the arithmetic below leaves the shared overflow
        ' flag as it found it.
        ovOverflowbit.opValue = clsCell.omGrid.omCoilColl.omOverflowFlg.lmOp(0).opValue
        ' Each oIf is closed by the oEndIf after its block, so the two must stay paired.
        If oIf(lmIp(0).omLevelTrg.opValue) Then
            ' Ticks only build up while En is high; any remainder is kept when En drops.
            ousmTickCntr.opValue += ousgTmrTickCopy.opValue


            ' Every 36000 ticks adds 1, which is 0.01 in the displayed value. Subtracting rather
            ' than zeroing keeps the leftover ticks.
            If oIf(ousmTickCntr.opValue >= New clsVar(7, 36000)) Then
                ' Both counts stop at 99999900, which is 999999.00 when displayed.
                If oIf(oulmMnCV.opValue < New clsVar(8, 99999900)) Then
                    oulmMnCV.opValue += New clsVar(8, 1)
                End If
                oEndIf()

                If oIf(oulmOpCV.opValue < New clsVar(8, 99999900)) Then
                    oulmOpCV.opValue += New clsVar(8, 1)
                End If
                oEndIf()
                ousmTickCntr.opValue -= New clsVar(7, 36000)
            End If
            oEndIf()

            ' Q is only set while En is high. Once set, it stays on until R or R All clears it.
            If oIf(oulmMnCV.opValue >= oulmMnSV.opValue) Then
                lmOp(0).opValue = omTrue
            End If
            oEndIf()
        End If
        oEndIf()
        ' The resets run after counting, so a reset in the same scan wins.
        If oIf(lmIp(1).omLevelTrg.opValue) Then
            ' R clears only the maintenance count; operate time and the remaining ticks are kept.
            oulmMnCV.opValue = New clsVar(8, 0)
            lmOp(0).opValue = omFalse
        End If
        oEndIf()

        If oIf(lmIp(2).omLevelTrg.opValue) Then
            oulmOpCV.opValue = New clsVar(8, 0)
            oulmMnCV.opValue = New clsVar(8, 0)
            lmOp(0).opValue = omFalse
            ' R All also drops the ticks toward the next count.
            ousmTickCntr.opValue = New clsVar(7, 0)

        End If
        oEndIf()
        clsCell.omGrid.omCoilColl.omOverflowFlg.lmOp(0).opValue = ovOverflowbit.opValue
    End Sub

#End Region

End Class
