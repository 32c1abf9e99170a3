Imports System
Imports System.Windows.Forms

'''**********************************************************************************************************************
''' Class Name        : frmDrawLadder
''' 
''' <summary>
''' Summary of frmDrawLadder.
''' </summary>
''' <remarks>
''' 
''' </remarks>
'''**********************************************************************************************************************
Partial Public Class frmDrawLadder
    Inherits System.Windows.Forms.Form

    Friend WithEvents mnuFileNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpContent As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents picDrawLadder As System.Windows.Forms.PictureBox
    Friend WithEvents ctxtMnu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctxtmnuProperties As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileRecentFiles As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxtmnuToggleContact As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditToggleContact As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolsRetainSFBSetValue As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Used here to flag an unsaved change when the retain option is switched.
    ''' </summary>
    Public WithEvents omSaveFlag As clsSaveFlag

    '''**********************************************************************************************************************
    ''' Type      : Module Level Variable  
    ''' 
    ''' <summary>
    ''' omLadderData is the instance of the class clsGrid which contains all the components in the ladder.
    ''' </summary>
    ''' <remarks>
    ''' omLadderData is updated (added / deleted) when a new component is placed / deleted form the ladder.
    ''' </remarks>
    ''' 
    '''*********************************************************************************************************************
    Public omLadderData As clsGrid

    '''**********************************************************************************************************************
    ''' Type      : Module Level Variable  
    ''' 
    ''' <summary>
    ''' ptmMousePointer is an instance of the class System.Drawing.Point which contains the coordinates of the mouse cursor.
    ''' </summary>
    ''' <remarks>
    ''' ptmMousePointer.X contains the X axis coordinate value.
    ''' ptmMousePointer.Y contains the Y axis coordinate value.
    ''' </remarks>
    ''' 
    '''*********************************************************************************************************************
    Private ptmMousePointer As Point
    
    '''*********************************************************************************************************************
    ''' Type      : Module Level Variable  
    ''' 
    ''' <summary>
    ''' blnmMnuHlpShown: This variable is used to  check whether help (F1 key) has been pressed.
    ''' </summary>
    ''' <remarks>
    ''' This is necessary because to press the escape key.
    ''' </remarks>
    ''' 
    '''*********************************************************************************************************************
    Public blnmMnuHlpShown As Boolean


    '''**********************************************************************************************************************
    ''' Type     : Event
    ''' 
    ''' <summary>
    ''' picDrawLadder_HelpRequested: This event handles the requirement of showing the help files as HTML for the current selected 
    ''' object.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="hlpevent"></param>
    ''' <remarks>
    ''' Algorithm(In Sequence):
    ''' 1. IsMenuSelected to check whether the menu option has been selected.
    ''' 2. If a menu option has been selected, then show the appropriate help page.
    ''' 3. Else
    '''    3.1. IsToolStripSelected to check whether a ToolStrip option is selected.
    '''    3.2. If ToolStrip option is selected then show the corresponding help page else
    '''    				3.2.1. Check for Coil SFBs and Contacts
    ''' </remarks>
    '''*********************************************************************************************************************

    Private Sub picDrawLadder_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles picDrawLadder.HelpRequested, Me.HelpRequested
        Dim strID As String

        ' While help is disabled on the main form, no help is shown at all, including help for
        ' elements.
        If False = frmMain.mnuHelpContent.Enabled Then
            Exit Sub
        End If

        ' Check if any menu option is selected. If yes then show the appropriate help page
        strID = Check_IsMenuSelected()
        ' An empty ID means nothing of that kind is selected. The sources are checked in order and
        ' the first non-empty ID wins, so a selected menu takes precedence over the toolbars, the
        ' context menu and the grid cell.
        If strID <> "" Then
            Show_Help(Me, strID & ".html")
            ' Only the menu path sets this flag. Help shown for a toolbar, the context menu or an
            ' element leaves it unchanged.
            blnmMnuHlpShown = True
            Exit Sub
        End If

        strID = Check_IsToolStripSelected(frmMain.StandardToolbar)
        If strID <> "" Then
            Show_Help(Me, strID & ".html")
            Exit Sub
        End If

        strID = Check_IsToolStripSelected(frmMain.CompileToolbar)
        If strID <> "" Then
            Show_Help(Me, strID & ".html")
            Exit Sub
        End If

        strID = Check_IsToolStripSelected(frmMain.DebugToolBar)
        If strID <> "" Then
            Show_Help(Me, strID & ".html")
            Exit Sub
        End If

        strID = Check_IsCantexMenuSelected(ctxtMnu)
        If strID <> "" Then
            Show_Help(Me, strID & ".html")
            Exit Sub
        End If

        'if any Contact is selected then show it's help page  
        omLadderData.GetCellObj(omLadderData.ptmGridCursor)
        Show_Help(Me, omLadderData.omContact.strpGetHelpID)

    End Sub ' picDrawLadder_HelpRequested

    '''**********************************************************************************************************************
    ''' Type      : Function
    ''' 
    ''' <summary>
    ''' FileSubMenuVisible	: Make file menu visible/un-vivisible.
    ''' </summary>
    ''' <param name="blnmVisible"></param>
    ''' <remarks></remarks>
    ''' 
    '''***********************************************************************************************************************
    Public Sub FileSubMenuVisible(ByVal  blnmVisible As Boolean	) 
        'Make file menu visible/un-vivisible.
        frmMain.mnuFileNew.Visible = blnmVisible
        frmMain.mnuFileOpen.Visible = blnmVisible
        frmMain.mnuFileExit.Visible = blnmVisible
        frmMain.mnuFileRecentFiles.Visible = blnmVisible
        ' On this form only New and Open follow the flag. mnuFileExit and mnuFileRecentFiles here
        ' keep their state.
        Me.mnuFileNew.Visible = blnmVisible
        Me.mnuFileOpen.Visible = blnmVisible

    End Sub	 'FileSubMenuVisible


    '''**********************************************************************************************************************
    ''' Type      : Subroutine
    ''' 
    ''' <summary>
    ''' PageUpFunctionality: This method is used to show the previous page of the ladder contents containing all the components defined.
    ''' </summary>
    ''' <remarks>
    ''' This method is called from mnuPageUp_Click event handler.
    ''' </remarks>
    ''' 
    '''*********************************************************************************************************************
    Public Sub PageUpFunctionality()
        Dim usmStartScreenPos As UInt16 = CUShort(omLadderData.ptmScreenStart.Y)
        'if we are already at top do not do anything
        If (omLadderData.ptmScreenStart.Y = 0 And omLadderData.ptmCursor.Y = 0) Then
            Exit Sub
        End If

        ' The view is less than a page from the top, so it snaps to row 0 and the check below
        ' exits. For example, start 3, cursor 2 and 10 visible rows give -5. The cursor row itself
        ' is never changed by this method.
        If (omLadderData.ptmScreenStart.Y + omLadderData.ptmCursor.Y - omLadderData.usmVisibleRows) < 0 Then
            omLadderData.ptmScreenStart.Y = 0
        End If

        'if after pressing page up total rows get below zero,do not do anything
        If (omLadderData.ptmScreenStart.Y = 0) Then
            Exit Sub
        End If
        
        ' Steps back one page without going below 0. For example, start 25 with 10 visible rows
        ' becomes 15, and start 10 becomes 0.
        If (omLadderData.ptmScreenStart.Y - omLadderData.usmVisibleRows) > 0 Then
            omLadderData.ptmScreenStart.Y -= omLadderData.usmVisibleRows
        Else
            omLadderData.ptmScreenStart.Y = 0
        End If
       
    End Sub


    '''**********************************************************************************************************************
    ''' Type      : Subroutine
    ''' 
    ''' <summary>
    ''' PageDownFunctionality: This method is used to show the next page of the ladder contents containing all the components defined.
    ''' </summary>
    ''' <remarks>
    ''' This method is called from mnuPageDown_Click event handler.
    ''' </remarks>
    '''*********************************************************************************************************************
    Public Sub PageDownFunctionality()

        'if at very bottom (last contact structure is visible)...do nothing
        If (omLadderData.ptmScreenStart.Y + omLadderData.ptmCursor.Y) >= (omLadderData.almContact.Count - 1) Then
            Exit Sub
        End If

        'if only one row left on the screen to move down...do nothing
        If (omLadderData.ptmScreenStart.Y + omLadderData.ptmCursor.Y) + omLadderData.usmVisibleRows >= omLadderData.almContact.Count Then
            ' There is less than a page below the cursor row, so the view stays put. For example,
            ' start 10, cursor 5 and 10 visible rows need more than 25 rows to move.
            Exit Sub
        End If

        'if cursor is already at very bottom  
        If omLadderData.ptmCursor.Y = omLadderData.usmVisibleRows Then
            ' With the cursor on the last visible row, the view advances a full page without
            ' checking how many rows are left.
            omLadderData.ptmScreenStart.Y += omLadderData.usmVisibleRows
        Else
            'if there are more rows exist below the first visible contact... 
            If (omLadderData.almContact.Count - 1 - (omLadderData.ptmScreenStart.Y + omLadderData.usmVisibleRows)) > omLadderData.usmVisibleRows Then
                ' More than a full page remains beyond the current page, so the view moves a whole
                ' page. For example, with 35 rows, start 10 and 10 visible rows, 34 - 20 = 14 > 10
                ' and the start becomes 20.
                omLadderData.ptmScreenStart.Y += omLadderData.usmVisibleRows
            Else
                ' Fewer than a full page remains beyond this page, so the view moves only far
                ' enough to end on the last row. For example, with 25 rows, start 10 and 10
                ' visible rows, 24 - 20 = 4 and the start becomes 14.
                omLadderData.ptmScreenStart.Y += (omLadderData.almContact.Count - 1) - (omLadderData.ptmScreenStart.Y + omLadderData.usmVisibleRows)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enables the toggle and property menus for the selected element. It only ever sets Enabled to
    ''' True, so it never disables a menu.
    ''' </summary>
    Public Sub ShowConfigureWindow()

        If TypeOf omLadderData.omContact Is clsCoilPin Then
            ' Assumes SfbCoil is a clsCoil, because CType throws InvalidCastException otherwise.
            ' The menus are enabled only when the coil does not allow contacts in the selection
            ' and is not a clsNotContact.
            If False = CType(CType(omLadderData.omContact, clsCoilPin).SfbCoil, clsCoil).blnmIsContactAllowedInSelection And _
                False = TypeOf CType(omLadderData.omContact, clsCoilPin).SfbCoil Is clsNotContact Then
                'last check has been added for TFS 9086 bug
                mnuEditToggleContact.Enabled = True
                ctxtmnuToggleContact.Enabled = True
                ctxtmnuProperties.Enabled = True
            End If
            
        Else
            mnuEditToggleContact.Enabled = True
            ctxtmnuToggleContact.Enabled = True
            ctxtmnuProperties.Enabled = True

        End If

    End Sub
    '''**********************************************************************************************************************
    ''' Type      : Event
    ''' 
    ''' <summary>
    ''' mnuToolUpdateFirware_Click: This method is used to update the firmware.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' This method is copied from frmmain.vb.
    ''' </remarks>
    '''**********************************************************************************************************************
    Private Sub mnuToolUpdateFirware_Click(ByVal sender  As System.Object, ByVal e  As System.EventArgs	) Handles mnuToolUpdateFirware.Click
        Call mnuToolUpdateFirwareClick()
    End Sub	 'mnuToolUpdateFirware_Click


    
    '''**********************************************************************************************************************
    ''' Type      : Event
    ''' 
    ''' <summary>
    ''' Show_Property_Window: The purpose of this method is to show the property window for ladder components when pressing F4
    ''' key.
    ''' </summary>
    ''' 
    '''**********************************************************************************************************************
    Public Sub Show_Property_Window()

        Dim blnShowPropertyWindow As Boolean = False
        ' These calls run before the mode checks below, so they take effect even when the method
        ' then leaves in run mode.
        omLadderData.GetCellUnderCursor(omLadderData.ptmGridCursor)
        
        'Before showing the Property window, fill it
        ContextHandler(picDrawLadder, New EventArgs)
        
        'Do not show the property window if the current mode is not edit mode
        If omLadderData.blnRunOrEditMode = True Then Exit Sub

        If omLadderData.IsCursorInRange(ptmMousePointer) = False Then Exit Sub
        
        omLadderData.GetCellObj(omLadderData.ptmGridCursor)

        If TypeOf omLadderData.omContact Is clsContact Then
            If Not omLadderData.omContact.btpType = clsElement.enmElementType.NotConnection Then
                blnShowPropertyWindow = True
            End If
        ElseIf TypeOf omLadderData.omContact Is clsCoilPin Then

            If TypeOf CType(omLadderData.omContact, clsCoilPin).SfbCoil Is clsOutput Then
                blnShowPropertyWindow = True

            End If
        ElseIf TypeOf omLadderData.omContact Is clsLineComment Then
            blnShowPropertyWindow = True

        End If
        If blnShowPropertyWindow Then frmMain.ShowToolWindow(frmPropertyWindow, True)


    End Sub

    Private Sub ctxtmnuHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxtmnuHelp.Click

        ' The handler reads neither the sender nor the event arguments, so a new PictureBox and
        ' the point (0,0) only fill the signature.
        picDrawLadder_HelpRequested(New System.Windows.Forms.PictureBox, New HelpEventArgs(Point.Empty))

    End Sub


    '''**********************************************************************************************************************
    ''' Type     : Event
    ''' 
    ''' <summary>
    ''' mnuToolsPasswordSettings_Click: This event shows the Set password form which is used to set/change/remove the current password
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' 
    '''**********************************************************************************************************************
    Private Sub mnuToolsPasswordSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolsPasswordSettings.Click
        ' The dialog is modal and owned by frmMain. Any exception is shown to the user instead of
        ' leaving the handler.
        Try
            'Show the Set password Form
            frmSetPassword.ShowDialog(frmMain)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "PL-Soft", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub mnuDbgScanTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDbgScanTime.Click
        Call mnuDebugScanTimeClick()
    End Sub

    Private Sub mnuDbgDeviceInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDbgDeviceInfo.Click
        Call mnuDebugDeviceInfoClick()
    End Sub

    Private Sub mnuDbgResetScantime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDbgResetScantime.Click
        Call mnuDebugResetScanTimeClick()
    End Sub

    
    Private Sub mnuToolsRetainSFBSetValue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolsRetainSFBSetValue.Click
        ' Takes the menu's checked state as it stands when the click handler runs.
        blnmSFBRetainValue = Me.mnuToolsRetainSFBSetValue.Checked
        ' Marks the document as changed before UpdateSavebtn, so the save button reflects the new
        ' option.
        omSaveFlag.SaveUndoRedoFlag = True
        frmMain.UpdateSavebtn()
    End Sub

    Private Sub frmDrawLadder_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
    '''**********************************************************************************************************************
    ''' <summary>
    ''' The rectangle dragged on the ladder, Nothing while no drag is under way.
    ''' </summary>
    '''**********************************************************************************************************************
    Private omSelectTool As clsSelectTool
    Private ptmDragStart As Point
    ''' <summary>
    ''' The block placed last that is no contact block.
    ''' </summary>
    Private omLastCoil As clsCoil

    ''' <summary>
    ''' An editor with an empty ladder, its unsaved flag and its history.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        omLadderData = New clsGrid
        omSaveFlag = New clsSaveFlag(Me)
        omSaveFlag_SaveFlagChanged(False)
        mnuDbgStopScan.Enabled = False
    End Sub

    ''' <summary>
    ''' Blocks drawn in the rung as contacts; every other block ends its rows at the right.
    ''' </summary>
    Private Shared Function IsContactBlock(ByVal ovCell As clsCell) As Boolean
        Return TypeOf ovCell Is clsContact Or TypeOf ovCell Is clsInput Or TypeOf ovCell Is clsNotContact Or _
            TypeOf ovCell Is clsPosEdgContact Or TypeOf ovCell Is clsNegEdgContact Or TypeOf ovCell Is clsFirstScanContact
    End Function

    ''' <summary>
    ''' Places a block at a grid position. A contact block takes that cell; a contact reads the
    ''' coil placed last (after Undo or Open, the lowest coil; the overflow flag while there is
    ''' none). A block takes the next index among the blocks of its class, and an input block
    ''' reads the device input of that index.
    ''' Any other block takes one row per input pin in the last column, each a clsCoilPin.
    ''' </summary>
    Public Sub PlaceBlock(ByVal ovBlock As clsCell, ByVal ptvPos As Point)
        Dim lmBlocks As List(Of clsCoil) = omLadderData.GetBlocks()
        If TypeOf ovBlock Is clsContact Then
            Dim ovCoil As clsCoil = omLadderData.omCoilColl.omOverflowFlg
            For Each ovPlaced As clsCoil In lmBlocks
                If Not IsContactBlock(ovPlaced) Then ovCoil = ovPlaced
            Next
            If lmBlocks.Contains(omLastCoil) Then ovCoil = omLastCoil
            CType(ovBlock, clsContact).opSfbType = ovCoil
            ovBlock.strpName = ovCoil.strpName
            ovBlock.uspIndex = ovCoil.uspIndex
        Else
            For Each ovPlaced As clsCoil In lmBlocks
                If ovPlaced.GetType() Is ovBlock.GetType() Then ovBlock.uspIndex += 1US
            Next
        End If
        If TypeOf ovBlock Is clsInput Then
            Dim almInputs As ArrayList = CType(omLadderData.omCoilColl.almCoilColl(0), ArrayList)
            CType(ovBlock, clsInput).opSfbType = CType(almInputs(ovBlock.uspIndex Mod almInputs.Count), clsCell)
        End If
        If IsContactBlock(ovBlock) Then
            omLadderData(ptvPos) = ovBlock
        Else
            Dim ovCoil As clsCoil = CType(ovBlock, clsCoil)
            omLastCoil = ovCoil
            If ptvPos.Y + ovCoil.uspNumOfIps > omLadderData.almContact.Count Then
                omLadderData.AddRows(ptvPos.Y + ovCoil.uspNumOfIps - omLadderData.almContact.Count)
            End If
            For usvPin As UShort = 0 To CUShort(ovCoil.uspNumOfIps - 1)
                omLadderData(New Point(clsGrid.NUM_OF_COLUMNS - 1, ptvPos.Y + usvPin)) = New clsCoilPin(omLadderData, ovCoil, usvPin)
            Next
        End If
        omSaveFlag.SaveUndoRedoFlag = True
        UpdateScrollBars()
        picDrawLadder.Invalidate()
    End Sub

    ''' <summary>
    ''' Fits the scroll bars to the ladder and to the rows the editor shows whole. As PageUp and
    ''' PageDown take it, the view's rows run from its first to usmVisibleRows below it.
    ''' </summary>
    Private Sub UpdateScrollBars()
        omLadderData.usmVisibleRows = CUShort(Math.Max(1, picDrawLadder.Height \ clsGrid.CELL_HEIGHT - 1))
        vsbDrawLad.Maximum = Math.Max(0, omLadderData.almContact.Count - 1)
        vsbDrawLad.LargeChange = omLadderData.usmVisibleRows + 1
        vsbDrawLad.Value = Math.Min(omLadderData.ptmScreenStart.Y, vsbDrawLad.Maximum)
        hsbDrawLad.Maximum = clsGrid.NUM_OF_COLUMNS - 1
        hsbDrawLad.LargeChange = Math.Max(1, picDrawLadder.Width \ clsGrid.CELL_WIDTH)
    End Sub

    Private Sub frmDrawLadder_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If omLadderData IsNot Nothing Then UpdateScrollBars()
    End Sub

    Private Sub vsbDrawLad_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs) Handles vsbDrawLad.Scroll
        omLadderData.ptmScreenStart.Y = e.NewValue
        picDrawLadder.Invalidate()
    End Sub

    Private Sub hsbDrawLad_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs) Handles hsbDrawLad.Scroll
        omLadderData.ptmScreenStart.X = e.NewValue
        picDrawLadder.Invalidate()
    End Sub

    ''' <summary>
    ''' Draws the left rail and every visible cell by its own Draw, the cursor, and the rectangle
    ''' being dragged.
    ''' </summary>
    Private Sub picDrawLadder_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles picDrawLadder.Paint
        clsCell.omGrid = omLadderData
        omLadderData.grfmGraphics = e.Graphics
        Dim ptlStart As Point = omLadderData.ptmScreenStart
        If ptlStart.X = 0 Then e.Graphics.DrawLine(omLadderData.omEditPen, 0, 0, 0, picDrawLadder.Height)
        For ilRow As Integer = ptlStart.Y To Math.Min(omLadderData.almContact.Count - 1, ptlStart.Y + omLadderData.usmVisibleRows)
            Dim ilFirstCell As Integer = clsGrid.NUM_OF_COLUMNS
            Dim ilLastCell As Integer = -1
            For ilCol As Integer = 0 To clsGrid.NUM_OF_COLUMNS - 1
                If Not TypeOf omLadderData(New Point(ilCol, ilRow)) Is clsBlankSpace Then
                    ilFirstCell = Math.Min(ilFirstCell, ilCol)
                    ilLastCell = ilCol
                End If
            Next
            For ilCol As Integer = ptlStart.X To clsGrid.NUM_OF_COLUMNS - 1
                Dim ptlPos As New Point((ilCol - ptlStart.X) * clsGrid.CELL_WIDTH, (ilRow - ptlStart.Y) * clsGrid.CELL_HEIGHT)
                ' A blank cell keeps the route clear: the rung runs through it to the cells after it.
                If ilCol > ilFirstCell AndAlso ilCol < ilLastCell AndAlso omLadderData(New Point(ilCol, ilRow)).IsRouteClear() Then
                    omLadderData.DrawLine(omLadderData.omEditPen, ptlPos + New Size(0, 30), ptlPos + New Size(clsGrid.CELL_WIDTH, 30))
                End If
                omLadderData(New Point(ilCol, ilRow)).Draw(ptlPos)
            Next
        Next
        e.Graphics.DrawRectangle(Pens.Gray, (omLadderData.ptmGridCursor.X - ptlStart.X) * clsGrid.CELL_WIDTH, _
            (omLadderData.ptmGridCursor.Y - ptlStart.Y) * clsGrid.CELL_HEIGHT, clsGrid.CELL_WIDTH - 1, clsGrid.CELL_HEIGHT - 1)
        If omSelectTool IsNot Nothing Then omSelectTool.Draw(e.Graphics)
    End Sub

    Private Sub picDrawLadder_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picDrawLadder.MouseDown
        ' The ladder takes the focus, so the keys reach the editor alone, not a scroll bar as well.
        picDrawLadder.Focus()
        ptmDragStart = e.Location
        If e.Button = MouseButtons.Left Then omSelectTool = New clsSelectTool(e.X, e.Y, e.X, e.Y)
    End Sub

    ''' <summary>
    ''' Shows the cell under the pointer in the status bar, and follows a drag with the dashed
    ''' rectangle.
    ''' </summary>
    Private Sub picDrawLadder_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picDrawLadder.MouseMove
        ptmMousePointer = e.Location
        If omLadderData.IsCursorInRange(e.Location) Then
            Dim ptlCell As Point = omLadderData.PointToCell(e.Location)
            frmMain.staLadderXYPlotter.Text = "X: " & ptlCell.X & "  Y: " & ptlCell.Y
        End If
        If omSelectTool IsNot Nothing Then
            omSelectTool.NewPoint(e.X, e.Y)
            picDrawLadder.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' A click selects the cell under the pointer, or places there the block chosen in the
    ''' library tree; the end of a drag takes the rectangle away.
    ''' </summary>
    Private Sub picDrawLadder_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picDrawLadder.MouseUp
        omSelectTool = Nothing
        If Math.Abs(e.X - ptmDragStart.X) < 4 And Math.Abs(e.Y - ptmDragStart.Y) < 4 Then ClickCell(e.Location)
        picDrawLadder.Invalidate()
    End Sub

    Public Sub ClickCell(ByVal ptvPoint As Point)
        If Not omLadderData.IsCursorInRange(ptvPoint) Then Exit Sub
        Dim ptlCell As Point = omLadderData.PointToCell(ptvPoint)
        Dim ovBlock As clsCell = Nothing
        If Not omLadderData.blnRunOrEditMode Then
            ovBlock = frmSfbToolsWindow.CreateBlock(omLadderData)
        ElseIf TypeOf omLadderData(ptlCell) Is clsInput Then
            ' In simulation a click on an input contact switches the device input it reads.
            Dim ovInput As clsCell = CType(omLadderData(ptlCell), clsInput).opSfbType
            ovInput.blnpOutput = Not ovInput.blnpOutput
        End If
        If ovBlock IsNot Nothing Then
            ' The block is placed once: its tree node is chosen again to place another.
            frmSfbToolsWindow.ilmChosenTag = 0
            frmSfbToolsWindow.treSfbProjectTreeView.SelectedNode = Nothing
            PlaceBlock(ovBlock, ptlCell)
        End If
        omLadderData.GetCellUnderCursor(ptlCell)
        ContextHandler(picDrawLadder, New EventArgs)
    End Sub

    Private WithEvents tmrScan As New Timer
    Private swmScanTime As New Stopwatch

    ''' <summary>
    ''' Enters simulation: the cells start again, the cells draw with the simulation pens, no
    ''' block is placed and the file commands are hidden.
    ''' </summary>
    Private Sub StartSimulation()
        If omLadderData.blnRunOrEditMode Then Exit Sub
        omLadderData.blnRunOrEditMode = True
        blnmSim = True
        omLadderData.InitScan()
        swmScanTime.Restart()
        FileSubMenuVisible(False)
        mnuDbgStopScan.Enabled = True
    End Sub

    ''' <summary>
    ''' One scan of the ladder, timed since the previous one, and its drawing.
    ''' </summary>
    Private Sub RunScan()
        omLadderData.Scan(swmScanTime.ElapsedMilliseconds)
        swmScanTime.Restart()
        picDrawLadder.Invalidate()
    End Sub

    Private Sub tmrScan_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrScan.Tick
        RunScan()
    End Sub

    Public Sub SingleScan() Handles mnuDebugSingleScan.Click
        StartSimulation()
        tmrScan.Stop()
        RunScan()
    End Sub

    Public Sub ContinuousScan() Handles mnuDebugContineousScan.Click
        StartSimulation()
        tmrScan.Interval = 100
        tmrScan.Start()
    End Sub

    ''' <summary>
    ''' Leaves simulation for edit mode.
    ''' </summary>
    Public Sub StopScan() Handles mnuDbgStopScan.Click
        tmrScan.Stop()
        omLadderData.blnRunOrEditMode = False
        blnmSim = False
        FileSubMenuVisible(True)
        mnuDbgStopScan.Enabled = False
        picDrawLadder.Invalidate()
    End Sub

    ''' <summary>
    ''' Tools > Compile: each cell's CheckForErrors posts its errors in the information window;
    ''' AssignVarAddr gives the blocks their addresses; with no error, the lpData of the cells of
    ''' every rung in order make the program image, whose size an information entry gives. An image
    ''' over the flash size ends in FlashMemoryOverFlowException's message. Returns the image, or
    ''' Nothing when there is none.
    ''' </summary>
    Public Function Compile() As ListByteCommands Handles mnuToolsCompile.Click
        clsCell.omGrid = omLadderData
        frmInfoWindow.ClearEntries()
        Dim lmBlocks As List(Of clsCoil) = omLadderData.GetBlocks()
        For ilRow As Integer = 0 To omLadderData.almContact.Count - 1
            For ilCol As Integer = 0 To clsGrid.NUM_OF_COLUMNS - 1
                Dim ovCell As clsCell = omLadderData(New Point(ilCol, ilRow))
                If TypeOf ovCell Is clsCoilPin AndAlso ovCell.uspIndex = 0 Then ovCell = CType(ovCell, clsCoilPin).SfbCoil
                If TypeOf ovCell Is clsCoil Then CType(ovCell, clsCoil).CheckForErrors(New Point(ilCol, ilRow))
            Next
        Next
        Dim usAddr As UShort = 0
        For Each ovBlock As clsCoil In lmBlocks
            ovBlock.Init()
        Next
        For btValType As Byte = 0 To 2
            For Each ovBlock As clsCoil In lmBlocks
                ovBlock.AssignVarAddr(usAddr, btValType)
            Next
        Next
        If frmInfoWindow.lmEntries.Count > 0 Then Return Nothing

        Dim lbImage As New ListByteCommands
        Try
            For Each almRow As ArrayList In omLadderData.almContact
                If almRow.ToArray().All(Function(ovCell) TypeOf ovCell Is clsBlankSpace) Then Continue For
                For Each ovCell As clsCell In almRow
                    If TypeOf ovCell Is clsCoilPin Then
                        If ovCell.uspIndex <> 0 Then Continue For
                        ovCell = CType(ovCell, clsCoilPin).SfbCoil
                    End If
                    For Each btSetVal As Byte In New Byte() {enmFileType.LadderFileType, enmFileType.TopologyVarFileType}
                        ovCell.ClearlpData()
                        lbImage.AddRange(ovCell.lpData(btSetVal))
                    Next
                Next
            Next
        Catch ex As FlashMemoryOverFlowException
            frmInfoWindow.AddEntry(New clsErrorOrWarning(clsErrorOrWarning.enmCategory.ERRORS, 0, ex.Message, 0, 0))
            Return Nothing
        End Try
        frmInfoWindow.AddEntry(New clsErrorOrWarning(clsErrorOrWarning.enmCategory.INFORMATION, 0, _
            String.Format(ResrcF.GetString("msgProgramSize"), lbImage.Count), 0, 0))
        Return lbImage
    End Function

    ''' <summary>
    ''' The file the ladder was last saved to or opened from, "" for a new ladder.
    ''' </summary>
    Public strmFilePath As String = ""

    ''' <summary>
    ''' Follows the unsaved flag and the history: Save, Undo and Redo, and the ladder drawn anew.
    ''' </summary>
    Private Sub omSaveFlag_SaveFlagChanged(ByVal blnvUnsaved As Boolean) Handles omSaveFlag.SaveFlagChanged
        mnuEditUndo.Enabled = omSaveFlag.CanUndo
        ctxtmnuUndo.Enabled = omSaveFlag.CanUndo
        mnuEditRedo.Enabled = omSaveFlag.CanRedo
        ctxtmnuRedo.Enabled = omSaveFlag.CanRedo
        frmMain.UpdateSavebtn()
        UpdateScrollBars()
        picDrawLadder.Invalidate()
    End Sub

    ''' <summary>
    ''' Writes the ladder to a file; it is then saved.
    ''' </summary>
    Public Sub SaveFile(ByVal strvPath As String)
        WriteFile(strvPath, omLadderData, enmFileType.LadderFileType)
        strmFilePath = strvPath
        Text = IO.Path.GetFileName(strvPath)
        omSaveFlag.SaveUndoRedoFlag = False
    End Sub

    ''' <summary>
    ''' Shows in this editor the ladder read from a file, its history starting with it.
    ''' </summary>
    Public Sub LoadFile(ByVal strvPath As String, ByVal ovvGrid As clsGrid)
        omLadderData = ovvGrid
        clsCell.omGrid = omLadderData
        For Each ovBlock As clsCoil In omLadderData.GetBlocks()
            ovBlock.ReConfigureVariables()
        Next
        omSaveFlag = New clsSaveFlag(Me)
        strmFilePath = strvPath
        Text = IO.Path.GetFileName(strvPath)
        mnuPass.Visible = omLadderData.strmPassword <> ""
        omSaveFlag_SaveFlagChanged(False)
    End Sub

    ''' <summary>
    ''' File > Save: to the ladder's file, or Save As for a new ladder. Returns False when the user
    ''' cancels.
    ''' </summary>
    Public Function Save() As Boolean
        If strmFilePath = "" Then Return SaveAs()
        SaveFile(strmFilePath)
        Return True
    End Function

    Public Function SaveAs() As Boolean
        If frmMain.dlgFileSave.ShowDialog(frmMain) <> DialogResult.OK Then Return False
        SaveFile(frmMain.dlgFileSave.FileName)
        Return True
    End Function

    ''' <summary>
    ''' Save and Save As act on the editor in front: Mono gives a shortcut key to the first enabled
    ''' menu item with it, of whichever editor.
    ''' </summary>
    Private Sub mnuFileSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileSave.Click
        ActiveChild().Save()
    End Sub

    Private Sub mnuFileSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileSaveAs.Click
        ActiveChild().SaveAs()
    End Sub

    Private Sub mnuFileNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileNew.Click
        frmMain.OpenEditor()
    End Sub

    Private Sub mnuFileOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileOpen.Click
        frmMain.OpenFile()
    End Sub

    Private Sub mnuFileClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileClose.Click
        Close()
    End Sub

    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click
        frmMain.Close()
    End Sub

    Private Sub mnuHelpContent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpContent.Click
        frmMain.ShowHelpContent()
    End Sub

    ''' <summary>
    ''' Closing a ladder with changes not saved asks first whether to save them.
    ''' </summary>
    Private Sub frmDrawLadder_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If Not omSaveFlag.SaveUndoRedoFlag Then Exit Sub
        Select Case MessageBox.Show(Text & ": " & ResrcF.GetString("msgSaveChanges"), "PL-Soft", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            Case DialogResult.Yes
                e.Cancel = Not Save()
            Case DialogResult.Cancel
                e.Cancel = True
        End Select
    End Sub

    ''' <summary>
    ''' Undo and Redo put the ladder of a snapshot in place; the property window then shows its
    ''' cell under the cursor.
    ''' </summary>
    Public Sub Undo() Handles mnuEditUndo.Click, ctxtmnuUndo.Click
        omSaveFlag.Undo()
        ContextHandler(picDrawLadder, New EventArgs)
    End Sub

    Public Sub Redo() Handles mnuEditRedo.Click, ctxtmnuRedo.Click
        omSaveFlag.Redo()
        ContextHandler(picDrawLadder, New EventArgs)
    End Sub

    ''' <summary>
    ''' A shortcut key of the editor's menus goes to its own menu item, in its menu bar or, while it
    ''' is in front, merged into the main window's; the item takes it when enabled. Mono gives it to
    ''' the first enabled menu item with it, of whichever editor.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        Dim ovItem As ToolStripMenuItem = If(FindShortcutItem(MdiChildMenuBar.Items, keyData), FindShortcutItem(frmMain.MdiParentMenuBar.Items, keyData))
        If ovItem Is Nothing Then Return MyBase.ProcessCmdKey(msg, keyData)
        If ovItem.Enabled Then ovItem.PerformClick()
        Return True
    End Function

    ''' <summary>
    ''' The menu item among ovItems and their submenus whose shortcut key is keyData, or Nothing.
    ''' </summary>
    Private Function FindShortcutItem(ByVal ovItems As ToolStripItemCollection, ByVal keyData As Keys) As ToolStripMenuItem
        For Each ovItem As ToolStripMenuItem In ovItems.OfType(Of ToolStripMenuItem)()
            If ovItem.ShortcutKeys = keyData Then Return ovItem
            Dim ovFound As ToolStripMenuItem = FindShortcutItem(ovItem.DropDownItems, keyData)
            If ovFound IsNot Nothing Then Return ovFound
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' PageUp and PageDown move the visible rows by a page; F2 opens the properties of the
    ''' selected cell and F4 the property window; Ctrl+Z undoes and Ctrl+Y redoes.
    ''' </summary>
    Private Sub frmDrawLadder_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.PageUp
                PageUpFunctionality()
            Case Keys.PageDown
                PageDownFunctionality()
            Case Keys.F2
                ctxtmnuProperties_Click(Me, e)
            Case Keys.F4
                Show_Property_Window()
            Case Keys.Z
                If e.Control Then Undo()
            Case Keys.Y
                If e.Control Then Redo()
            Case Else
                Exit Sub
        End Select
        UpdateScrollBars()
        picDrawLadder.Invalidate()
    End Sub

    ''' <summary>
    ''' Makes the cell under the cursor the current cell and sets the context menu for it.
    ''' </summary>
    Private Sub ContextHandler(ByVal sender As Object, ByVal e As EventArgs) Handles ctxtMnu.Opening
        omLadderData.GetCellObj(omLadderData.ptmGridCursor)
        If TypeOf omLadderData.omContact Is clsCoilPin Then
            frmPropertyWindow.pgProperties.SelectedObject = CType(omLadderData.omContact, clsCoilPin).SfbCoil
        ElseIf TypeOf omLadderData.omContact Is clsBlankSpace Then
            frmPropertyWindow.pgProperties.SelectedObject = Nothing
        Else
            frmPropertyWindow.pgProperties.SelectedObject = omLadderData.omContact
        End If
        ctxtmnuProperties.Enabled = False
        ctxtmnuToggleContact.Enabled = False
        mnuEditToggleContact.Enabled = False
        If Not TypeOf omLadderData.omContact Is clsBlankSpace Then ShowConfigureWindow()
    End Sub

    ''' <summary>
    ''' Properties (context menu, F2): the property window with the selected cell's block, in front.
    ''' </summary>
    Private Sub ctxtmnuProperties_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxtmnuProperties.Click
        ContextHandler(picDrawLadder, New EventArgs)
        frmMain.ShowToolWindow(frmPropertyWindow, True)
        frmPropertyWindow.BringToFront()
    End Sub

    Private Sub mnuViewPropertyWindow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewPropertyWindow.Click
        frmMain.ShowToolWindow(frmPropertyWindow, Not frmPropertyWindow.Visible)
    End Sub

    Private Sub mnuViewInfoWindow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewInfoWindow.Click
        frmMain.ShowToolWindow(frmInfoWindow, Not frmInfoWindow.Visible)
    End Sub

    Private Sub mnuViewStatusbar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewStatusbar.Click
        frmMain.ShowStatusBar(Not mnuViewStatusbar.Checked)
    End Sub
    ''' <summary>
    ''' Sets, changes or removes the ladder's password: the current password must be given, and
    ''' the new one typed twice must match; an empty new one removes it. The password mark shows
    ''' while one is set. Returns the message of a refusal, "" when done.
    ''' </summary>
    Public Function SetPassword(ByVal strvOld As String, ByVal strvNew As String, ByVal strvConfirm As String) As String
        If strvOld <> omLadderData.strmPassword Then Return ResrcF.GetString("msgWrongPassword")
        If strvNew <> strvConfirm Then Return ResrcF.GetString("msgPasswordMismatch")
        omLadderData.strmPassword = strvNew
        mnuPass.Visible = strvNew <> ""
        omSaveFlag.SaveUndoRedoFlag = True
        frmMain.UpdateSavebtn()
        Return ""
    End Function
End Class ' frmDrawLadder
