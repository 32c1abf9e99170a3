' A ladder block for proportional-integral-derivative control, with one enable input and no
' outputs. Its tuning values (set point, gain, sample time, integral time and derivative time)
' live in clsVar objects and are exposed as property-grid properties, with gain and sample time
' held as tenths. lpData writes and reads those values, along with the current value and the
' output, in one fixed order. AssignVarAddr places the runtime values and the tuning values in
' separate passes, chosen by value type. GetParameters turns the same values into label and value
' pairs for display.
Imports System.Drawing
Imports System.Collections.Generic
Imports System.ComponentModel
<Serializable()> _
Public Class clsProportionalIntegralDerivative : Inherits clsCoil
    ''' <summary>
    ''' Adds the one pin name "En" and then takes usmNumOfIps from the name count after the add. The
    ''' single clsPin put in lmIp backs that input, and usmNoOfOps is zero because the block drives
    ''' no output bit.
    ''' </summary>
    Public Sub New(ByVal ovGrid As clsGrid)
        MyBase.New(ovGrid)
        btmBlockType = &H47
        strpName = Main.mdlGenaralFunctions.ResrcF.GetString("PID01")
        strmTypeName = mdlGenaralFunctions.ResrcF.GetString("Proportional Integral Derivative block")
        blnmIsContactRequiredInLadder = False
        lmPinName.Add(mdlGenaralFunctions.ResrcF.GetString("En"))
        usmNumOfIps = lmPinName.Count
        lmIp = New List(Of clsPin)
        lmIp.Add(New clsPin(0, False))
        usmNoOfOps = 0
    End Sub
    <Browsable(True), Category("PID01 Parameter"), Description("The value of Set Point of PID block"), DisplayName("Set Point")> Public Property SetPoint() As Int16
        Get
            Return ossmSetPoint.sdmVal
        End Get
        Set(ByVal value As Int16)
            ossmSetPoint.sdmVal = value
        End Set
    End Property
    Dim ossmSetPoint As New clsVar(usmINT16)
    <Browsable(True), Category("PID01 Parameter"), Description("The value of Gain of PID Block"), DisplayName("Gain")> Public Property Gain() As Single
        Get
            ' Gain is kept as an unsigned count of tenths, so setting 2.5 stores 25 and reading 25
            ' gives 25 / 10 = 2.5.
            Return ousmGain.sdmVal / 10
        End Get
        Set(ByVal value As Single)
            ousmGain.sdmVal = value * 10
        End Set
    End Property
    Dim ousmGain As New clsVar(usmUINT16)
    <Browsable(True), Category("PID01 Parameter"), Description("The value of Sample Time of PID Block"), DisplayName("Sample Time")> Public Property SampleTime() As Single
        Get
            Return ousmSampleTime.sdmVal / 10
        End Get
        Set(ByVal value As Single)
            ' Sample time uses the same tenths scaling as Gain: 1.2 is stored as 12 and read back
            ' as 1.2.
            ousmSampleTime.sdmVal = value * 10
        End Set
    End Property
    Dim ousmSampleTime As New clsVar(usmUINT16)
    <Browsable(True), Category("PID01 Parameter"), Description("The value of Integral Time of PID Block"), DisplayName("Integral Time")> Public Property IntegralTime() As UInt16
        Get
            Return ousmIntegralTime.sdmVal
        End Get
        Set(ByVal value As UInt16)
            ousmIntegralTime.sdmVal = value
        End Set
    End Property
    Dim ousmIntegralTime As New clsVar(usmUINT16)
    <Browsable(True), Category("PID01 Parameter"), Description("The value of Derivative Time of PID Block"), DisplayName("Derivative Time")> Public Property DerivativeTime() As UInt16
        Get
            Return ousmDerivativeTime.sdmVal
        End Get
        Set(ByVal value As UInt16)
            ousmDerivativeTime.sdmVal = value
        End Set
    End Property
    Dim ousmDerivativeTime As New clsVar(usmUINT16)
    ''' <summary>
    ''' Hands out the clsVar object itself rather than a number, so assigning a new one replaces the
    ''' object that lpData and AssignVarAddr later use.
    ''' </summary>
    <Browsable(True), Category("PID01 Parameter"), Description("The value of current value of PID Block"), DisplayName("Current Value")> Public Property CurrentValue() As clsVar
        Get
            Return ossmCV
        End Get
        Set(ByVal value As clsVar)
            ossmCV = value
        End Set
    End Property
    <Browsable(True), Category("PID01 Parameter"), Description("The value of Output of PID Block"), DisplayName("PID Output")> Public Property PIDOutput() As clsVar
        Get
            Return oslmOpVal
        End Get
        Set(ByVal value As clsVar)
            oslmOpVal = value
        End Set
    End Property
    Dim oslmOpVal As New clsVar(usmFLOAT32)
    Dim ossmCV As New clsVar(usmINT16)
    Dim ossmPrevCV As New clsVar(usmINT16)
    Dim ousmCurTime As New clsVar(usmUINT16)

    ''' <summary>
    ''' Except for the topology variable file type, the getter appends to lmData a leading byte 96,
    ''' then the block type, index, five tuning values, current value and output. It then returns
    ''' lmData. For the topology variable file type it returns lmData as it stands.
    ''' </summary>
    Public Overrides Property lpData(Optional ByVal btmSetVal As Byte = 0) As System.Collections.Generic.List(Of Byte)
        Get
            If btmSetVal <> enmFileType.TopologyVarFileType Then
                ConvertDataToBytes(lmData, CByte(96)) 'Block Info

                ConvertDataToBytes(lmData, btmBlockType) 'Block Info
                ConvertDataToBytes(lmData, usmIndex) 'Block Index
                ConvertDataToBytes(lmData, ossmSetPoint)
                ConvertDataToBytes(lmData, ousmGain)
                ConvertDataToBytes(lmData, ousmSampleTime)
                ConvertDataToBytes(lmData, ousmIntegralTime)
                ConvertDataToBytes(lmData, ousmDerivativeTime)
                ConvertDataToBytes(lmData, ossmCV)
                ConvertDataToBytes(lmData, oslmOpVal)
            End If
            Return lmData
        End Get

        Set(ByVal value As System.Collections.Generic.List(Of Byte))
            ' Reads in the getter's order but without the leading 96, so value must start at the
            ' block type byte. Any change to either list must be mirrored in the other.
            If btmSetVal <> enmFileType.TopologyVarFileType Then
                ConvertBytesToData(value, btmBlockType)
                ConvertBytesToData(value, usmIndex)
                ConvertBytesToData(value, ossmSetPoint)
                ConvertBytesToData(value, ousmGain)
                ConvertBytesToData(value, ousmSampleTime)
                ConvertBytesToData(value, ousmIntegralTime)
                ConvertBytesToData(value, ousmDerivativeTime)
                ConvertBytesToData(value, ossmCV)
                ConvertBytesToData(value, oslmOpVal) '(4 byte)
            End If
        End Set
    End Property

    Public Overrides ReadOnly Property strpGetHelpID() As String
        Get
            Return "ProportionalIntegralDerivativeCtrl.html"
        End Get
    End Property

    ''' <summary>
    ''' For this block, CheckForErrors, InitWatchColl, MakeItOrClrIt and ReConfigureVariables do
    ''' nothing.
    ''' </summary>
    Public Overrides Sub CheckForErrors(ByVal ptvPos As System.Drawing.Point)

    End Sub

    Public Overrides Sub InitWatchColl()

    End Sub

    Public Overrides Sub MakeItOrClrIt(ByVal ovVar As Main.clsVar, ByVal blnvMake As Boolean)

    End Sub

    Public Overrides Sub ReConfigureVariables()

    End Sub

    ''' <summary>
    ''' Only the base initialisation runs, and nothing here resets the output, current value or
    ''' timing values.
    ''' </summary>
    Public Overrides Sub Init()
        MyBase.Init()
    End Sub


    ''' <summary>
    ''' Value type 0 places the runtime values in the order current time, output, current value,
    ''' previous current value. Value type 1 places the five tuning values. Any other type places
    ''' nothing. The same usrAddr is passed by reference through each call in turn.
    ''' </summary>
    Public Overrides Sub AssignVarAddr(ByRef usrAddr As UShort, ByVal ucvValType As Byte)
        If ucvValType = 0 Then
            ousmCurTime.AssignVarAddr(usrAddr, ucvValType, New clsVar(2, 0, ousmCurTime.usmAddr))
            oslmOpVal.AssignVarAddr(usrAddr, ucvValType, New clsVar(usmFLOAT32, 0, oslmOpVal.usmAddr))
            ossmCV.AssignVarAddr(usrAddr, ucvValType, New clsVar(usmINT16, 0, ossmCV.usmAddr))

            ossmPrevCV.AssignVarAddr(usrAddr, ucvValType, New clsVar(usmINT16, 0, ossmPrevCV.usmAddr))
        ElseIf ucvValType = 1 Then
            ossmSetPoint.AssignVarAddr(usrAddr, ucvValType, Nothing)
            ousmGain.AssignVarAddr(usrAddr, ucvValType, Nothing)
            ousmSampleTime.AssignVarAddr(usrAddr, ucvValType, Nothing)
            ousmIntegralTime.AssignVarAddr(usrAddr, ucvValType, Nothing)
            ousmDerivativeTime.AssignVarAddr(usrAddr, ucvValType, Nothing)
        End If
    End Sub

    Public Overrides Sub Draw(ByVal ptvPos As System.Drawing.Point)
        MyBase.Draw(ptvPos)
    End Sub

    ''' <summary>
    ''' Builds a flat list of alternating label and value, starting with the type name and then the
    ''' name joined to the index padded to three digits. For example, index 7 gives name &amp;
    ''' ".007".
    ''' </summary>
    Public Overrides Function GetParameters() As System.Collections.ArrayList
        Dim llclsParas As New ArrayList

        llclsParas.Add(strmTypeName)
        llclsParas.Add(Me.strpName & "." & usmIndex.ToString.PadLeft(3, "0"c))
        llclsParas.Add(mdlGenaralFunctions.ResrcF.GetString("Set Point"))
        ' Str gives these numbers a leading space when they are not negative. Gain and SampleTime
        ' appear in their scaled form, for example 2.5, not 25.
        llclsParas.Add(Str(SetPoint))
        llclsParas.Add(mdlGenaralFunctions.ResrcF.GetString("Gain"))
        llclsParas.Add(Str(Gain))
        llclsParas.Add(mdlGenaralFunctions.ResrcF.GetString("Sample Time"))
        llclsParas.Add(Str(SampleTime))
        llclsParas.Add(mdlGenaralFunctions.ResrcF.GetString("Integral Time"))
        llclsParas.Add(Str(IntegralTime))
        llclsParas.Add(mdlGenaralFunctions.ResrcF.GetString("Derivative Time"))
        llclsParas.Add(Str(DerivativeTime))
        llclsParas.Add(mdlGenaralFunctions.ResrcF.GetString("Current Value"))
        ' The current value is shown through its clsVar ToString, not Str, and the PID output is
        ' not listed.
        llclsParas.Add(CurrentValue.ToString)
        Return llclsParas

    End Function

    Public Overrides Sub Evaluate(ByVal ptvPos As System.Drawing.Point)
    End Sub


End Class
