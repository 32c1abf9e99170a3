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
    Public WithEvents MyApp As clsSaveFlag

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

    Private Sub picDrawLadder_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs)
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
    Private Sub mnuToolUpdateFirware_Click(ByVal sender  As System.Object, ByVal e  As System.EventArgs	) 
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

        If omLadderData.IsCursorInRange(ptmMousePointer) = True Then Exit Sub
        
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


    End Sub

    Private Sub ctxtmnuHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim c As System.Drawing.Point
        c.X = 0
        c.Y = 0
        ' The handler reads neither the sender nor the event arguments, so a new PictureBox and
        ' the point (0,0) only fill the signature.
        picDrawLadder_HelpRequested(New System.Windows.Forms.PictureBox, New HelpEventArgs(c))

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
    Private Sub mnuToolsPasswordSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The dialog is modal and owned by frmMain. Any exception is shown to the user instead of
        ' leaving the handler.
        Try
            'Show the Set password Form
            frmSetPassword.ShowDialog(frmMain)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "PL-Soft", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub mnuDbgScanTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call mnuDebugScanTimeClick()
    End Sub

    Private Sub mnuDbgDeviceInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call mnuDebugDeviceInfoClick()
    End Sub

    Private Sub mnuDbgResetScantime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call mnuDebugResetScanTimeClick()
    End Sub

    
    Private Sub mnuToolsRetainSFBSetValue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Takes the menu's checked state as it stands when the click handler runs.
        blnmSFBRetainValue = Me.mnuToolsRetainSFBSetValue.Checked
        ' Marks the document as changed before UpdateSavebtn, so the save button reflects the new
        ' option.
        MyApp.SaveUndoRedoFlag = True
        frmMain.UpdateSavebtn()
    End Sub

    Private Sub frmDrawLadder_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
End Class ' frmDrawLadder
