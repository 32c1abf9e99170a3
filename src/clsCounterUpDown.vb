' Models an up/down counter ladder block with three inputs (T count, R reset, D direction) and one
' output Q. Evaluate changes the current count and the output. AssignVarAddr places the count and
' the two thresholds in shared address tables, and Init clears the shared flags that limit that
' recording to one time. lpData serializes either the block identity or the threshold values,
' depending on the file type requested.
Imports System.ComponentModel
Imports System.Diagnostics.Debug

<Serializable()> _
Public Class clsCounterUpDown
   Inherits clsCoil

#Region "Function Related To UP/DOWN Counter"

#Region "Variable Declaration."
   Private ousmUpThreshold As New clsVar(1US) 'Up Counter Threshold // Modifed On 04 Oct 09
   Private ousmDnThreshold As New clsVar(1US) 'DOWN Counter Threshold // Modifed On 04 Oct 09
   Private ousmCV As New clsVar(1US)          'Current Value
   ''' <summary>
   ''' Shared by every instance, so only the first counter handled after Init writes the
   ''' settable-variable start address into ulgSVArr.
   ''' </summary>
   Private Shared blnmSVFlag As Boolean = False
   Private Shared blnmCVFlag As Boolean = False
#End Region

 
#Region "Constructor Of UP/DOWN Counter."
   ''' <summary>
   ''' The pin order fixes the indices Evaluate uses: lmIp(0) is T, read on its rising edge; lmIp(1)
   ''' is R and lmIp(2) is D, both read by level.
   ''' </summary>
   Public Sub New(ByVal ovGrid As clsGrid)
      MyBase.New(ovGrid)
      btmBlockType = 12
      strpName = ResrcF.GetString("C03")
      strmTypeName = ResrcF.GetString("Up Down Counter")

      blnmIsContactRequiredInLadder = False

      lmPinName.Add(ResrcF.GetString("T"))
      lmPinName.Add(ResrcF.GetString("R"))
      lmPinName.Add(ResrcF.GetString("D"))
      usmNumOfIps = lmPinName.Count
      lmIp = New List(Of clsPin)
      lmIp.Add(New clsPin(1, False))
      lmIp.Add(New clsPin(0, True))
      lmIp.Add(New clsPin(0, True))

      lmOpPinName.Add(ResrcF.GetString("Q"))
      usmNoOfOps = lmOpPinName.Count
      lmOp = New List(Of clsBit)
      lmOp.Add(New clsBit)

      ousmUpThreshold.opValue.sdmVal = 1
      ousmDnThreshold.opValue.sdmVal = 1
   End Sub
#End Region

#Region "Property."

    <Description("The Value Of The UP Threshold Of UP/DOWN Counter"), Browsable(True), Category("Counter Parameter"), DisplayName("UP Threshold")> _
    Public Property UpThreshold() As UShort
      Get
         Return ousmUpThreshold.sdmVal
      End Get
      Set(ByVal value As UShort)
         ' Zero is silently ignored, so the threshold keeps its previous value, which starts at 1.
         If (value = 0) Then
         Else
            ousmUpThreshold.sdmVal = value
         End If
      End Set
   End Property

    <Description("The Value Of DOWN Threshold Of UP/DOWN Counter"), Browsable(True), Category("Counter Parameter"), DisplayName("DOWN Threshold")> _
    Public Property DownThreshold() As UShort
      Get
         Return ousmDnThreshold.sdmVal
      End Get
         Set(ByVal value As UShort)
            ' Same rule as UpThreshold: a zero assignment leaves the stored value unchanged.
            If Value = 0 Then
            Else
         ousmDnThreshold.sdmVal = value
            End If
      End Set
   End Property

    <Description("The Value Of The Current Count Of UP/DOWN Counter"), Browsable(True), Category("Counter Parameter"), DisplayName("Current Count")> _
    Public ReadOnly Property CurrentValue() As UShort
      Get
         Return ousmCV.sdmVal
      End Get
   End Property

   Public Overrides Property lpData(Optional ByVal btmSetVal As Byte = 0) As List(Of Byte) 'Stap Is Used To Convert Data In Byte .

      Get
         ' Topology-variable files carry only the two thresholds. Every other file type carries
         ' the block identity. The getter appends to lmData and returns that same list.
         If btmSetVal <> enmFileType.TopologyVarFileType Then
            ConvertDataToBytes(lmData, CByte(96))
            ConvertDataToBytes(lmData, btmBlockType)
            ConvertDataToBytes(lmData, usmIndex)
         Else
            ConvertDataToBytes(lmData, ousmUpThreshold)
            ConvertDataToBytes(lmData, ousmDnThreshold)
         End If
         Return lmData
      End Get
      Set(ByVal value As List(Of Byte))
         ' Fields are read back from value in the order written: block type, then index, or up
         ' threshold, then down threshold.
         If btmSetVal <> enmFileType.TopologyVarFileType Then
            ConvertBytesToData(value, btmBlockType)
            ConvertBytesToData(value, usmIndex)
         Else
            ConvertBytesToData(value, ousmUpThreshold)
            ConvertBytesToData(value, ousmDnThreshold)

         End If
      End Set

   End Property
#End Region

   Public Overrides ReadOnly Property strpGetHelpID() As String
      Get
         Return "updowncounter.html"
      End Get
   End Property

   Public Overrides Sub CheckForErrors(ByVal ptvPos As Point)

   End Sub

   Public Overrides Sub InitWatchColl()
      'Local Varible 
      Call ousmUpThreshold.InitVar(lmWatchColl, Me(False) & "." & ResrcF.GetString("UP Threshold"), 1US, btmBlockType, uspIndex)
      Call ousmDnThreshold.InitVar(lmWatchColl, Me(False) & "." & ResrcF.GetString("DOWN Threshold"), 1US, btmBlockType, uspIndex)
      Call ousmCV.InitVar(lmWatchColl, Me(False) & "." & ResrcF.GetString("Current Count"), 1US, btmBlockType, uspIndex)
   End Sub


   Public Overrides Sub MakeItOrClrIt(ByVal ovVar As clsVar, ByVal blnvMake As Boolean)
   End Sub
   Public Overrides Sub ReConfigureVariables()

   End Sub
   Public Overrides Sub Init()
      MyBase.Init()
      ' Each Init starts the count at zero and re-arms both shared flags, so the next address
      ' assignment records fresh base addresses.
      ousmCV.opValue.sdmVal = 0
      blnmSVFlag = False 'This  flag is usied to set settable variable address only once 
      blnmCVFlag = False 'This  flag is usied to set current value address only once 
   End Sub
   Public Overrides Sub AssignVarAddr(ByRef usrAddr As UShort, ByVal ucvValType As Byte)

      ' Type 0 places the current value and type 1 places both thresholds. Any other type places
      ' nothing but still reaches CheckUsedUnusedSFB.
      If ucvValType = 0 Then
         If blnmCVFlag = False Then
            ' Only the first call after Init stores usrAddr, in the slot FindSFB_CvIndex picks for
            ' this block type. Later counters leave that slot untouched.
            ulgCVArr(FindSFB_CvIndex(btmBlockType)) = usrAddr
            blnmCVFlag = True
         End If
         Call ousmCV.AssignVarAddr(usrAddr, ucvValType, New clsVar(7US, 0US, ousmCV.usmAddr))
      ElseIf ucvValType = 1 Then
         If blnmSVFlag = False Then
            ulgSVArr(FindSFB_SvIndex(btmBlockType)) = usrAddr
            blnmSVFlag = True
         End If
         ' Up threshold is placed before down threshold, matching the order lpData serializes
         ' them.
         Call ousmUpThreshold.AssignVarAddr(usrAddr, ucvValType, Nothing)
         Call ousmDnThreshold.AssignVarAddr(usrAddr, ucvValType, Nothing)
      End If

      CheckUsedUnusedSFB(uspIndex, SetOffsetValue(btmBlockType))

   End Sub

   Public Overrides Sub Draw(ByVal ptvPos As Point)
      lmDispParams.Add(New clsDispPara(omGrid.omEditBrush, ResrcF.GetString("CuTh") & " " & UpThreshold))
      lmDispParams.Add(New clsDispPara(omGrid.omEditBrush, ResrcF.GetString("CdTh") & " " & DownThreshold))
      ' The current count is shown only when blnRunOrEditMode is true. The thresholds are always
      ' shown.
      If omGrid.blnRunOrEditMode Then
         lmDispParams.Add(New clsDispPara(omGrid.omRunBrush, ResrcF.GetString("Cu") & " " & CurrentValue))
      End If
      MyBase.Draw(ptvPos)
   End Sub


   Public Overrides Function GetParameters() As Collections.ArrayList
      Dim oplArrayList As New ArrayList
      oplArrayList.Add(strmTypeName)
      ' Index is zero-padded to three digits, so index 7 gives the name suffix ".007".
      oplArrayList.Add(strpName & "." & usmIndex.ToString.PadLeft(3, "0"c))
      oplArrayList.Add(ResrcF.GetString("UP Threshold"))
      ' Str puts a leading space before non-negative numbers, so a threshold of 5 is listed as "
      ' 5".
      oplArrayList.Add(Str(UpThreshold))
      oplArrayList.Add(ResrcF.GetString("DOWN Threshold"))
      oplArrayList.Add(Str(DownThreshold))
      oplArrayList.Add(ResrcF.GetString("Current Count"))
      oplArrayList.Add(Str(CurrentValue))
      Return oplArrayList
   End Function

   Public Overrides Sub Evaluate(ByVal ptvPos As Point)
      ' The overflow flag is saved here and written back at the end. This way the increments and
      ' decrements below leave the flag as it was before this block ran.
      Dim OldValOfOverflowFlag As New clsBit
      OldValOfOverflowFlag.opValue = omGrid.omCoilColl.omOverflowFlg.lmOp(0).opValue

      ' Reset has priority: while R is high, the count goes to zero, Q goes off, and the counting
      ' branch is skipped.
      If oIf(lmIp(1).omLevelTrg.opValue) Then
         ousmCV.opValue = New clsVar(7US, 0L) 'Reset Current Value
         lmOp(0).opValue = omFalse
      End If
      If oElse() Then
         ' The count changes and Q is re-evaluated only inside this T rising-edge branch. A scan
         ' without an edge leaves both as they were.
         If oIf(lmIp(0).omPosEdgeTrg(0).opValue) Then
            If oIf(lmIp(2).omLevelTrg.opValue) Then     'If Input Is Down Counter Then
               ' The count stops at 0 on the way down and at 65535 on the way up, so it never
               ' wraps.
               If oIf(ousmCV.opValue <> New clsVar(7US, 0L)) Then 'If CurrentValue()>0
                  ousmCV.opValue -= 1L 'Counter Down
               End If
               oEndIf()
            End If
            If oElse() Then       'Else
               If oIf(ousmCV.opValue < New clsVar(7US, CLng(UInt16.MaxValue))) Then
                  ousmCV.opValue += 1L 'Counter Up
               End If
               oEndIf()
            End If
            oEndIf()

            'If the Up Theshold is Greater than or Equal to Down Threshold then
            '1. If the Current Value is Greater than or Equal to Up Threshold then Make Turn on the Output (1)
            '2. If the Current Value is Less than Down Threshold then TurnOff the Output (0)
            If oIf(ousmUpThreshold.opValue >= ousmDnThreshold.opValue) Then
               ' With Up=10 and Dn=5, Q turns on at 10, turns off at 4, and keeps its last state
               ' for counts 5 to 9.
               If oIf(ousmCV.opValue >= ousmUpThreshold.opValue) Then
                  lmOp(0).opValue = omTrue
               End If
               oEndIf()
               If oIf(ousmCV.opValue < ousmDnThreshold.opValue) Then
                  lmOp(0).opValue = omFalse
               End If
               oEndIf()
            End If

            'If Down Threshold is Greater than Up Threshold then
            '1. If the Current Value is Greater than or Equal to Up Threshold and Less than Down Threshold then Turn on the Output (1)
            '2. Otherwise Turn off the Output (0)
            If oElse() Then
               ' With Up=3 and Dn=8, counts 3 to 7 give Q on. Count 2 or count 8 gives Q off.
               lmOp(0).opValue = omFalse          'default put 0 in output
               If oIf(ousmCV.opValue >= ousmUpThreshold.opValue) Then
                  If oIf(ousmCV.opValue < ousmDnThreshold.opValue) Then
                     lmOp(0).opValue = omTrue
                  End If
                  oEndIf()
               End If
               oEndIf()
            End If
            oEndIf()
         End If
         oEndIf()
      End If
      oEndIf()

      ' Restoring the saved value discards any overflow-flag change made by the counter arithmetic
      ' above.
      omGrid.omCoilColl.omOverflowFlg.lmOp(0).opValue = OldValOfOverflowFlag.opValue
   End Sub

#End Region
End Class
