''' <summary>
''' The tools window: the block library tree that clsProjectPanelView.Show fills. Choosing a block
''' of the tree chooses the block the next click on the ladder places.
''' </summary>
Public Class frmSfbToolsWindow
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The tags of the library nodes that have no number of their own; each value is a key in
    ''' Main.Strings.
    ''' </summary>
    Public Enum SelectedTreeNode
        IMM_NO_CONTACT = 336
        IMM_NC_CONTACT = 340
        IMM_STATE_CHANGE_COIL = 343
        IMM_LEVEL_CHANGE_COIL = 347
        IMM_BISTABLE_SET_RESET_COIL = 349
        TIMESWITCH_WEEKLY = 359
        TIMESWITCH_MONTHLY = 360
        TIMESWITCH_YEARLY = 361
        HOUR_METER = 377
    End Enum

    Friend WithEvents treSfbProjectTreeView As New System.Windows.Forms.TreeView
    Friend WithEvents ilTree As New System.Windows.Forms.ImageList
    ''' <summary>
    ''' The tag of the block chosen to be placed, 0 when none is.
    ''' </summary>
    Public ilmChosenTag As Integer

    Public Sub New()
        For ilImage As Integer = 0 To 7
            ilTree.Images.Add(New Bitmap(16, 16))
        Next
        treSfbProjectTreeView.ImageList = ilTree
        treSfbProjectTreeView.Dock = DockStyle.Fill
        Controls.Add(treSfbProjectTreeView)
        Text = ResrcF.GetString("Project Panel Window")
        ClientSize = New Size(220, 400)
    End Sub

    Private Sub treSfbProjectTreeView_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles treSfbProjectTreeView.AfterSelect
        If e.Node.Nodes.Count = 0 Then ilmChosenTag = CInt(Val(e.Node.Tag))
    End Sub

    ''' <summary>
    ''' A new block of the kind chosen in the tree, Nothing for a node with no block class.
    ''' </summary>
    Public Function CreateBlock(ByVal ovGrid As clsGrid) As clsCell
        Select Case ilmChosenTag
            Case SelectedTreeNode.IMM_NO_CONTACT : Return New clsContact(ovGrid, clsContact.enmContactType.NO)
            Case SelectedTreeNode.IMM_NC_CONTACT : Return New clsContact(ovGrid, clsContact.enmContactType.NC)
            Case 331 : Return New clsContact(ovGrid, clsContact.enmContactType.IMM_NO)
            Case 332 : Return New clsContact(ovGrid, clsContact.enmContactType.IMM_NC)
            Case SelectedTreeNode.IMM_STATE_CHANGE_COIL : Return New clsOutput(ovGrid, clsOutput.enmOutputType.STATE_CHANGE_COIL)
            Case SelectedTreeNode.IMM_LEVEL_CHANGE_COIL : Return New clsOutput(ovGrid, clsOutput.enmOutputType.LEVEL_CHANGE_COIL)
            Case SelectedTreeNode.IMM_BISTABLE_SET_RESET_COIL : Return New clsOutput(ovGrid, clsOutput.enmOutputType.BISTABLE_SET_RESET_COIL)
            Case 333 : Return New clsOutput(ovGrid, clsOutput.enmOutputType.IMM_STATE_CHANGE_COIL)
            Case 334 : Return New clsOutput(ovGrid, clsOutput.enmOutputType.IMM_LEVEL_CHANGE_COIL)
            Case 335 : Return New clsOutput(ovGrid, clsOutput.enmOutputType.IMM_BISTABLE_SET_RESET_COIL)
            Case 373 : Return New clsCounterUpDown(ovGrid)
            Case 374 : Return New clsRetentiveCounterUp(ovGrid)
            Case 375 : Return New clsRetentiveCounterDown(ovGrid)
            Case 376 : Return New clsRetentiveCounterUpDown(ovGrid)
            Case SelectedTreeNode.HOUR_METER : Return New clsHourCounter(ovGrid)
            Case 380 : Return New clsAuxRelay(ovGrid, 0)
            Case 381 : Return New clsPsw(ovGrid, 0)
            Case 386 : Return New clsArithmeticSub(ovGrid)
            Case 387 : Return New clsArithmeticMod(ovGrid)
            Case 388 : Return New clsLogicalOr(ovGrid)
            Case 389 : Return New clsMove(ovGrid)
            Case 390 : Return New clsProportionalIntegral(ovGrid)
            Case 391 : Return New clsProportional(ovGrid)
            Case 417 : Return New clsProportionalIntegralDerivative(ovGrid)
            Case 415 : Return New clsPwm2(ovGrid)
            Case 399 : Return New clsInput(ovGrid)
            Case 400 : Return New clsContact(ovGrid, clsContact.enmContactType.NO)
            Case 401 : Return New clsContact(ovGrid, clsContact.enmContactType.NC)
            Case 402 : Return New clsNotContact(ovGrid)
            Case 403 : Return New clsPosEdgContact(ovGrid, 0)
            Case 404 : Return New clsNegEdgContact(ovGrid, 0)
            Case 405 : Return New clsFirstScanContact(ovGrid, 0)
        End Select
        Return Nothing
    End Function
End Class
