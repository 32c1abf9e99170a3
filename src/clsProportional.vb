Imports System.ComponentModel

''' <summary>
''' This class stores and provides the properties of PID 1 (clsProportional Integral Block)
''' This class inherits clsCoil class and it overrides most of the properties and methods
''' </summary>
''' <remarks></remarks>
<Serializable()> Public Class clsProportional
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
    ''' This Variable stores the Bias of PID Block
    ''' </summary>
    ''' <remarks></remarks>
    Private ossmBias As New clsVar(4)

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
        btmBlockType = 69
        strpName = ResrcF.GetString("P01")
        strmTypeName = ResrcF.GetString("Proportional block")
        blnmIsContactRequiredInLadder = False

        ' The pin count is taken after this Add, so it includes any names the base constructor
        ' already placed in the list.
        lmPinName.Add(ResrcF.GetString("En"))
        usmNumOfIps = CUShort(lmPinName.Count)
        ' A fresh list replaces any inputs from the base class, leaving the single En pin at
        ' index 0 that Evaluate reads.
        lmIp = New List(Of clsPin)
        lmIp.Add(New clsPin(0, False))
        ' No output pins; the result is held in oslmOpVal.
        usmNoOfOps = 0
    End Sub

    ''' <summary>
    ''' Gets and Sets the value of PID Set Point
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Browsable(True), Category("PID01 Parameter"), Description("The value of Set Point of PID block"), DisplayName("Set Point")> _
    Public Property SetPoint() As Int16
        Get
            Return CShort(ossmSetPoint.sdmVal)
        End Get
        Set(ByVal value As Int16)
            ossmSetPoint.sdmVal = value
        End Set
    End Property

    ''' <summary>
    ''' Gets and sets the Value of Gain of PID block
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Browsable(True), DisplayName("Gain"), Category("PID01 Parameter"), Description("The value of Gain of PID Block")> _
    Public Property Gain() As Single
        Get
            ' Gain is kept in tenths: setting 2.5 stores 25 and reading divides by 10. CLng
            ' rounds half to even, so 1.25 stores 12 and reads back as 1.2.
            Return CSng(ousmGain.sdmVal / 10)
        End Get
        Set(ByVal value As Single)
            ousmGain.sdmVal = CLng(value * 10)
        End Set
    End Property

    ''' <summary>
    ''' Gets and sets the value Sample Time of PID Block
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Browsable(True), DisplayName("Sample Time"), Category("PID01 Parameter"), Description("The value of Sample Time of PID Block")> _
    Public Property SampleTime() As Single
        Get
            ' Sample time uses the same tenths scale, e.g. 0.5 stores 5.
            Return CSng(ousmSampleTime.sdmVal / 10)
        End Get
        Set(ByVal value As Single)
            ousmSampleTime.sdmVal = CLng(value * 10)
        End Set
    End Property

    ''' <summary>
    ''' Gets and sets the value of Bias of PID block
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Browsable(True), DisplayName("Bias"), Category("PID01 Parameter"), Description("The value of Bias of PID block")> _
    Public Property Bias() As UInt16
        Get
            Return CUShort(ossmBias.sdmVal)
        End Get
        Set(ByVal value As UInt16)
            ossmBias.sdmVal = value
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
        Set(ByVal value As clsVar)
            ossmCV = value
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
        Set(ByVal value As clsVar)
            oslmOpVal = value
        End Set
    End Property

    ''' <summary>
    ''' Gets and Sets the data of Block in the coil
    ''' </summary>
    ''' <param name="btmSetVal"></param>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Property lpData(Optional ByVal btmSetVal As Byte = 0) As List(Of Byte)
        Get
            ' With btmSetVal 1 nothing is appended and lmData is returned as it stands.
            If btmSetVal <> enmFileType.TopologyVarFileType Then
                ' Field order here must match the setter below. The setter starts reading at
                ' the block type and does not read back the &H60 written first.
                ConvertDataToBytes(lmData, &H60)
                ConvertDataToBytes(lmData, btmBlockType)
                ConvertDataToBytes(lmData, usmIndex)

                ConvertDataToBytes(lmData, ossmSetPoint)
                ConvertDataToBytes(lmData, ousmGain)
                ConvertDataToBytes(lmData, ossmBias)
                ConvertDataToBytes(lmData, ousmSampleTime)
                ConvertDataToBytes(lmData, ossmCV)
                ConvertDataToBytes(lmData, oslmOpVal)
            End If
            Return lmData
        End Get
        Set(ByVal value As List(Of Byte))

            ' With btmSetVal 1 every field is left unchanged.
            If btmSetVal <> enmFileType.TopologyVarFileType Then
                ConvertBytesToData(value, btmBlockType)
                ConvertBytesToData(value, usmIndex)

                ConvertBytesToData(value, ossmSetPoint)
                ConvertBytesToData(value, ousmGain)
                ConvertBytesToData(value, ossmBias)
                ConvertBytesToData(value, ousmSampleTime)
                ConvertBytesToData(value, ossmCV)
                ConvertBytesToData(value, oslmOpVal)
            End If

        End Set
    End Property

    ''' <summary>
    ''' This Property sets and returns the HTML Help File of PID Coil
    ''' </summary>
    ''' <remarks></remarks>
    Public Overrides ReadOnly Property strpGetHelpID() As String
        Get
            Return "ProportionalCtrl.html"
        End Get
    End Property

    ''' <summary>
    ''' This Method Checks Errors In PID coils, since there are nothing to check
    ''' it is empty
    ''' </summary>
    ''' <param name="ptvPos"></param>
    ''' <remarks></remarks>
    Public Overrides Sub CheckForErrors(ByVal ptvPos As Point)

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
        If ucvValType = 0 Then
            ' Type 0 covers the values the block changes while running, each given a template
            ' built from its current address. Codes other than 0 and 1 assign nothing.
            ousmCurTime.AssignVarAddr(usrAddr, ucvValType, New clsVar(2, 0, ousmCurTime.usmAddr))
            oslmOpVal.AssignVarAddr(usrAddr, ucvValType, New clsVar(5, 0, oslmOpVal.usmAddr))
            ossmCV.AssignVarAddr(usrAddr, ucvValType, New clsVar(4, 0, ossmCV.usmAddr))
        ElseIf ucvValType = 1 Then
            ' Type 1 covers the settings, which get no template.
            ossmSetPoint.AssignVarAddr(usrAddr, ucvValType, Nothing)
            ousmGain.AssignVarAddr(usrAddr, ucvValType, Nothing)
            ousmSampleTime.AssignVarAddr(usrAddr, ucvValType, Nothing)
            ossmBias.AssignVarAddr(usrAddr, ucvValType, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' This procedures draws the clsProportional Integral block on the grid
    ''' </summary>
    ''' <param name="ptvPos"></param>
    ''' <remarks></remarks>
    Public Overrides Sub Draw(ByVal ptvPos As Point)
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

        ' PadLeft only widens: index 7 gives .007, and index 1234 keeps all four digits.
        lArr.Add(strpName & "." & usmIndex.ToString().PadLeft(3, "0"c)) 'pads 0's to the index

        lArr.Add(ResrcF.GetString("Set Point"))
        ' Str reserves a leading space for the sign of non-negative numbers, so a set point of
        ' 500 gives " 500".
        lArr.Add(Str(SetPoint)) 'Always remember to add a blank space at the end

        lArr.Add(ResrcF.GetString("Gain"))
        lArr.Add(Str(Gain)) 'Always remember to add a blank space at the end 

        lArr.Add(ResrcF.GetString("Sample Time"))
        lArr.Add(Str(SampleTime)) 'Always remember to add a blank space at the end 

        lArr.Add(ResrcF.GetString("Bias"))
        lArr.Add(Str(Bias)) 'Always remember to add a blank space at the end

        lArr.Add(ResrcF.GetString("Current Value"))
        lArr.Add(CurrentValue.ToString)

        Return lArr
    End Function

    ''' <summary>
    ''' This procedure checks if the En Pin is high and if it is high
    ''' then in this thread it is incrementing current time and if current time
    ''' greater than sample time then it is calculating the PID output and 
    ''' initialising current time to zero
    ''' </summary>
    ''' <param name="ptvPos"></param>
    ''' <remarks></remarks>
    Public Overrides Sub Evaluate(ByVal ptvPos As Point)
        ' While En is high, the tick copy is added to the current time on every scan. Because
        ' the test is >=, a sample time of 0 recomputes the output on every enabled scan.
        If oIf(lmIp(0).omLevelTrg.opValue) = True Then
            ousmCurTime.opValue += ousgTmrTickCopy.opValue
            If oIf(ousmCurTime >= ousmSampleTime) = True Then
                ' The steps reuse oslmOpVal, so their order gives (SetPoint - CV) x stored
                ' gain / 10 + Bias, the gain being stored in tenths. Example: set point 500,
                ' current value 450, gain 2.5 (stored 25) and bias 100 give 50 x 25 / 10 + 100 = 225.
                oslmOpVal.opValue = ossmSetPoint.opValue - ossmCV.opValue
                oslmOpVal.opValue *= ousmGain.opValue
                oslmOpVal.sdmVal \= 10
                oslmOpVal.opValue += ossmBias.opValue

                ' Restarting at zero drops any time that ran past the sample period.
                ousmCurTime.opValue = New clsVar(1, 0)
            End If
            ' This oEndIf closes the sample-time oIf in the same branch, so oIf and oEndIf
            ' calls stay paired on every scan whichever way En goes.
            oEndIf()
        End If
        ' When En is low, time, output and current value go back to zero, so re-enabling waits
        ' a full sample period before the first new output.
        If oElse() = True Then
            ousmCurTime.opValue = New clsVar(1, 0)
            oslmOpVal.opValue = New clsVar(5, 0)
            ossmCV.opValue = New clsVar(4, 0)
        End If
        oEndIf()
    End Sub

End Class
