''' <summary>
''' The coils of the device a ladder runs on: the digital inputs (almCoilColl(0), the cells the
''' input blocks link to), the outputs (almCoilColl(1)) and the overflow flag that the math blocks
''' set and the counters save and restore.
''' </summary>
<Serializable()> Public Class clsCoilCollection
    Public omOverflowFlg As clsCoil
    Public almCoilColl As New ArrayList

    Public Sub New(ByVal ovGrid As clsGrid)
        omOverflowFlg = New clsPsw(ovGrid, 0)
        Dim almInputs As New ArrayList
        Dim almOutputs As New ArrayList
        For usvIndex As UShort = 0 To CUShort(My.Settings.NumOfInputs - 1)
            Dim ovInput As New clsContact(ovGrid, clsContact.enmContactType.CONNECTION)
            ovInput.strpName = ResrcF.GetString("I")
            ovInput.uspIndex = usvIndex
            almInputs.Add(ovInput)
        Next
        For usvIndex As UShort = 0 To CUShort(My.Settings.NumOfOutputs - 1)
            Dim ovOutput As New clsOutput(ovGrid, clsOutput.enmOutputType.STATE_CHANGE_COIL)
            ovOutput.uspIndex = usvIndex
            almOutputs.Add(ovOutput)
        Next
        almCoilColl.Add(almInputs)
        almCoilColl.Add(almOutputs)
    End Sub

    ''' <summary>
    ''' The variables of the ladder's blocks, as their watch collections list them.
    ''' </summary>
    Public Function GetAddressCollection() As List(Of clsVar)
        Dim lmVars As New List(Of clsVar)
        For Each ovBlock As clsCoil In clsCell.omGrid.GetBlocks()
            ovBlock.InitWatchColl()
            lmVars.AddRange(ovBlock.lmWatchColl)
        Next
        Return lmVars
    End Function

    ''' <summary>
    ''' The variables a block may write to: the ladder's block variables.
    ''' </summary>
    Public Function GetDestAddrColl() As List(Of clsVar)
        Return GetAddressCollection()
    End Function
End Class
