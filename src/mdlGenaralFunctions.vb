Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

''' <summary>
''' The program's shared functions and globals: the string resources, the byte conversions the
''' blocks' lpData are made of, the command list, the addresses of the special function blocks,
''' the ladder files, help, and the editor that is active.
''' </summary>
Public Module mdlGenaralFunctions
    Public ResrcF As New System.Resources.ResourceManager("Main.Strings", GetType(frmMain).Assembly)

#Region "Enumerations"
    ''' <summary>
    ''' The kinds of value a retentive counter gives an address to.
    ''' </summary>
    Public Enum ValueType As Byte
        CounterValue = 0
        PresetValue = 1
        OpOperand = 2
        NOT_ALLOCATED = 3
    End Enum

    ''' <summary>
    ''' The retentive counters' kinds.
    ''' </summary>
    Public Enum BlockType As Byte
        RETUPCOUNTER = 0
        RETDOWNCOUNTER = 1
        RETUPDOWNCOUNTER = 2
    End Enum

    Public Enum enmFileType As Byte
        LadderFileType = 0
        TopologyVarFileType = 1
    End Enum

    ''' <summary>
    ''' Where a block's operand comes from: Var (not yet chosen), C (a constant) or Addr (a
    ''' variable of the ladder).
    ''' </summary>
    Public Enum enmItemType As Byte
        Var = 0
        C = 1
        Addr = 2
    End Enum

    Public Enum enmVariableType As Byte
        None = 0
    End Enum

    ''' <summary>
    ''' The kinds of constant an operand's usmType gives, after the data types' codes 0 to 5
    ''' (clsArithmeticAdd.GetTypeData).
    ''' </summary>
    Public Enum enmAddType As UShort
        Number = 6
        BinaryNumber = 7
        HexNumber = 8
        OctalNumber = 9
        CharNumber = 10
        FloatingPointNumber = 11
    End Enum

    ''' <summary>
    ''' The device's commands that clsStrFun builds register block commands from.
    ''' </summary>
    Public Enum eCmd As UShort
        BLOCK_COPY = &HE800
        BLOCK_SET = &HE801
        JUMP = &HE802
        JUMP_IF_BUSY = &HE803
        JUMP_IF_CFG_TRUE = &HE804
    End Enum
#End Region

    Public usmUINT16 As UShort = clsArithmeticAdd.GetTypeData("WORD")
    Public usmINT16 As UShort = clsArithmeticAdd.GetTypeData("SWORD")
    Public usmFLOAT32 As UShort = 12US
    Public blnShowBackImage As Boolean
    Public blnmSFBRetainValue As Boolean

#Region "Byte conversions"
    ''' <summary>
    ''' Appends a byte.
    ''' </summary>
    Public Sub ConvertDataToBytes(ByRef lrData As List(Of Byte), ByVal value As Byte)
        lrData.Add(value)
    End Sub

    ''' <summary>
    ''' Appends a word, low byte first.
    ''' </summary>
    Public Sub ConvertDataToBytes(ByRef lrData As List(Of Byte), ByVal value As UShort)
        lrData.AddRange(BitConverter.GetBytes(value))
    End Sub

    ''' <summary>
    ''' Appends a variable: its type, source, address and value (low byte first).
    ''' </summary>
    Public Sub ConvertDataToBytes(ByRef lrData As List(Of Byte), ByVal value As clsVar)
        ConvertDataToBytes(lrData, value.usmType)
        ConvertDataToBytes(lrData, value.btmSourceType)
        ConvertDataToBytes(lrData, value.usmAddr)
        lrData.AddRange(BitConverter.GetBytes(value.sdmVal))
    End Sub

    ''' <summary>
    ''' Takes a byte from the front of the list.
    ''' </summary>
    Public Sub ConvertBytesToData(ByRef lrData As List(Of Byte), ByRef value As Byte)
        value = lrData(0)
        lrData.RemoveAt(0)
    End Sub

    ''' <summary>
    ''' Takes a word, low byte first, from the front of the list.
    ''' </summary>
    Public Sub ConvertBytesToData(ByRef lrData As List(Of Byte), ByRef value As UShort)
        value = BitConverter.ToUInt16(lrData.ToArray(), 0)
        lrData.RemoveRange(0, 2)
    End Sub

    ''' <summary>
    ''' Takes a variable, as ConvertDataToBytes writes it, from the front of the list.
    ''' </summary>
    Public Sub ConvertBytesToData(ByRef lrData As List(Of Byte), ByRef value As clsVar)
        ConvertBytesToData(lrData, value.usmType)
        ConvertBytesToData(lrData, value.btmSourceType)
        ConvertBytesToData(lrData, value.usmAddr)
        value.sdmVal = BitConverter.ToInt64(lrData.ToArray(), 0)
        lrData.RemoveRange(0, 8)
    End Sub
#End Region

    Private frmmLastEditor As frmDrawLadder

    ''' <summary>
    ''' The editor the user works in: the active child of frmMain, else (while a tool window is
    ''' active) the editor active last, else its first editor.
    ''' </summary>
    Public Function ActiveChild() As frmDrawLadder
        If TypeOf frmMain.ActiveMdiChild Is frmDrawLadder Then frmmLastEditor = CType(frmMain.ActiveMdiChild, frmDrawLadder)
        If Array.IndexOf(frmMain.MdiChildren, frmmLastEditor) >= 0 Then Return frmmLastEditor
        For Each frmChild As Form In frmMain.MdiChildren
            If TypeOf frmChild Is frmDrawLadder Then Return CType(frmChild, frmDrawLadder)
        Next
        Return Nothing
    End Function

#Region "Command list"
    ''' <summary>
    ''' The commands built so far, each an array of its code, the access types of its two
    ''' operands (clsACmd.eVType), its value and its extra word.
    ''' </summary>
    Public lmCmd As New List(Of Object)

    Public Sub MakeCmd(ByVal usvCmd As UShort, ByVal usvArg1 As UShort, ByVal usvArg2 As UShort, ByVal slvValue As Long, ByVal slvExtra As Long)
        lmCmd.Add(New Object() {usvCmd, usvArg1, usvArg2, slvValue, slvExtra})
    End Sub

    ''' <summary>
    ''' Appends a jump by ssvOffset commands, backward when it is negative.
    ''' </summary>
    Public Sub MakeCmdJump(ByVal usvCmd As UShort, ByVal ssvOffset As Short)
        MakeCmd(usvCmd, clsACmd.eVType.IMM, clsACmd.eVType.NO_TYPE, ssvOffset, 0)
    End Sub
#End Region

#Region "Special function blocks"
    ''' <summary>
    ''' The first current-value and set-value address of each kind of special function block, by
    ''' the kind's index (FindSFB_CvIndex, FindSFB_SvIndex).
    ''' </summary>
    Public ulgCVArr(15) As UInteger
    Public ulgSVArr(15) As UInteger
    ''' <summary>
    ''' For each kind of special function block, a bit for each index in use.
    ''' </summary>
    Public ulgUsedSFB(15) As UInteger
    Private lmSfbTypes As New List(Of Byte)

    ''' <summary>
    ''' The index of a kind of special function block, by its block type; a new kind gets the
    ''' next index.
    ''' </summary>
    Public Function FindSFB_CvIndex(ByVal btvBlockType As Byte) As Integer
        If Not lmSfbTypes.Contains(btvBlockType) Then lmSfbTypes.Add(btvBlockType)
        Return lmSfbTypes.IndexOf(btvBlockType)
    End Function

    Public Function FindSFB_SvIndex(ByVal btvBlockType As Byte) As Integer
        Return FindSFB_CvIndex(btvBlockType)
    End Function

    Public Function SetOffsetValue(ByVal btvBlockType As Byte) As Byte
        Return CByte(FindSFB_CvIndex(btvBlockType))
    End Function

    ''' <summary>
    ''' Marks the block of the index given as used among the blocks of its kind (btvOffset).
    ''' </summary>
    Public Sub CheckUsedUnusedSFB(ByVal usvIndex As UShort, ByVal btvOffset As Byte)
        If usvIndex < 32 Then ulgUsedSFB(btvOffset) = ulgUsedSFB(btvOffset) Or (1UI << usvIndex)
    End Sub
#End Region

#Region "Ladder files"
    ''' <summary>
    ''' Writes the ladder of the grid to a file, making its folder first: its cells with their
    ''' settings, the device's coils they link to, its password, and each block's lpData.
    ''' </summary>
    Public Sub WriteFile(ByVal strvPath As String, ByVal ovGrid As clsGrid, ByVal btvFileType As Byte)
        strvPath = strvPath.Replace("\"c, Path.DirectorySeparatorChar)
        Directory.CreateDirectory(Path.GetDirectoryName(strvPath))
        Dim lmBlockData As New List(Of Byte())
        For Each ovBlock As clsCoil In ovGrid.GetBlocks()
            ovBlock.ClearlpData()
            lmBlockData.Add(ovBlock.lpData(enmFileType.LadderFileType).ToArray())
        Next
        Using fsFile As New FileStream(strvPath, FileMode.Create)
            Dim bfWriter As New BinaryFormatter
            bfWriter.Serialize(fsFile, New Object() {ovGrid.almContact, ovGrid.omCoilColl, ovGrid.strmPassword, lmBlockData})
        End Using
    End Sub

    ''' <summary>
    ''' Reads a ladder written by WriteFile into the grid given.
    ''' </summary>
    Public Sub ReadFile(ByVal strvPath As String, ByRef orGrid As clsGrid, ByVal btvFileType As Byte, ByVal blnvFlag As Boolean)
        Dim lmBlockData As List(Of Byte())
        strvPath = strvPath.Replace("\"c, Path.DirectorySeparatorChar)
        Using fsFile As New FileStream(strvPath, FileMode.Open)
            Dim bfReader As New BinaryFormatter
            Dim objlData() As Object = CType(bfReader.Deserialize(fsFile), Object())
            orGrid.almContact = CType(objlData(0), ArrayList)
            orGrid.omCoilColl = CType(objlData(1), clsCoilCollection)
            orGrid.strmPassword = CStr(objlData(2))
            lmBlockData = CType(objlData(3), List(Of Byte()))
        End Using
        clsCell.omGrid = orGrid
        ' The variables a block keeps out of serialization come back new, and its data through
        ' its lpData (whose first byte the setters do not read).
        Dim lmBlocks As List(Of clsCoil) = orGrid.GetBlocks()
        For ilBlock As Integer = 0 To lmBlocks.Count - 1
            For Each fiVar As Reflection.FieldInfo In lmBlocks(ilBlock).GetType().GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                If fiVar.FieldType Is GetType(clsVar) AndAlso fiVar.GetValue(lmBlocks(ilBlock)) Is Nothing Then fiVar.SetValue(lmBlocks(ilBlock), New clsVar)
            Next
            Dim lmData As New List(Of Byte)(lmBlockData(ilBlock))
            If lmData.Count > 0 Then
                lmData.RemoveAt(0)
                lmBlocks(ilBlock).lpData(enmFileType.LadderFileType) = lmData
            End If
        Next
    End Sub
#End Region

#Region "Help"
    ''' <summary>
    ''' Shows a page of the program's help file (frmMain's hlpHelp) through Windows' HTML Help.
    ''' </summary>
    Public Sub Show_Help(ByVal frmvOwner As Form, ByVal strvHelpPage As String)
        Help.ShowHelp(frmvOwner, frmMain.hlpHelp.HelpNamespace, HelpNavigator.Topic, strvHelpPage)
    End Sub

    ''' <summary>
    ''' The help id (Tag) of the selected item among menu or toolbar items, looking into the
    ''' drop-downs that are open; "" when none is selected.
    ''' </summary>
    Private Function SelectedItemTag(ByVal tsvItems As ToolStripItemCollection) As String
        For Each tsiItem As ToolStripItem In tsvItems
            If TypeOf tsiItem Is ToolStripDropDownItem AndAlso CType(tsiItem, ToolStripDropDownItem).DropDown.Visible Then
                Dim strID As String = SelectedItemTag(CType(tsiItem, ToolStripDropDownItem).DropDownItems)
                If strID <> "" Then Return strID
            End If
            If tsiItem.Selected AndAlso tsiItem.Tag IsNot Nothing Then Return CStr(tsiItem.Tag)
        Next
        Return ""
    End Function

    ''' <summary>
    ''' The editor's menu items stand in frmMain's menu bar while the editor is merged into it.
    ''' </summary>
    Public Function Check_IsMenuSelected() As String
        Dim strID As String = SelectedItemTag(ActiveChild().MdiChildMenuBar.Items)
        If strID = "" Then strID = SelectedItemTag(frmMain.MdiParentMenuBar.Items)
        Return strID
    End Function

    Public Function Check_IsToolStripSelected(ByVal tsvStrip As ToolStrip) As String
        Return SelectedItemTag(tsvStrip.Items)
    End Function

    Public Function Check_IsCantexMenuSelected(ByVal cmsvMenu As ContextMenuStrip) As String
        Return SelectedItemTag(cmsvMenu.Items)
    End Function
#End Region

#Region "Device commands"
    ''' <summary>
    ''' Runs a device command and posts its answer, or the message it failed with, in the
    ''' information window.
    ''' </summary>
    Private Sub PostDeviceAnswer(ByVal fnvCommand As Func(Of String()))
        frmInfoWindow.ClearEntries()
        Try
            For Each strLine As String In fnvCommand()
                frmInfoWindow.AddEntry(New clsErrorOrWarning(clsErrorOrWarning.enmCategory.INFORMATION, 0, strLine, 0, 0))
            Next
        Catch ex As Exception
            frmInfoWindow.AddEntry(New clsErrorOrWarning(clsErrorOrWarning.enmCategory.ERRORS, 0, ex.Message, 0, 0))
        End Try
        frmMain.ShowToolWindow(frmInfoWindow, True)
    End Sub

    ''' <summary>
    ''' Debug > Scan Time: the device's scan time, in ms.
    ''' </summary>
    Public Sub mnuDebugScanTimeClick()
        PostDeviceAnswer(Function() New String() {String.Format(ResrcF.GetString("msgScanTime"), New clsPlcLink().ReadScanTime() / 10)})
    End Sub

    Public Sub mnuDebugResetScanTimeClick()
        PostDeviceAnswer(Function()
                             Call New clsPlcLink().ResetScanTime()
                             Return New String() {ResrcF.GetString("msgScanTimeReset")}
                         End Function)
    End Sub

    ''' <summary>
    ''' Debug > Device Info: the fields of the device's information, one line each.
    ''' </summary>
    Public Sub mnuDebugDeviceInfoClick()
        PostDeviceAnswer(Function()
                             Dim ovInfo As clsDeviceInfo = New clsPlcLink().ReadDeviceInfo()
                             Dim objlValues() As Object = {ovInfo.btpSlaveID, ovInfo.uspModuleID, ovInfo.btpBootRunCompatibility, ovInfo.uspBootCodeRevision, _
                                 ovInfo.btpBaseBootExtnBootCompatibility, ovInfo.uspRunCodeRevision, ovInfo.btpBaseRunExtnRunCompatibility, ovInfo.uspLadderCompatibility}
                             Dim strlKeys() As String = {"Slave ID", "Module ID", "Boot Run Compatibility", "Boot Code Revision", _
                                 "Base Boot Extension Boot Compatibility", "Run Code Revision", "Base Run Extension Run Compatibility", "Ladder Compatibility"}
                             Return strlKeys.Select(Function(strKey, ilField) ResrcF.GetString(strKey) & ": " & CStr(objlValues(ilField))).ToArray()
                         End Function)
    End Sub

    ''' <summary>
    ''' Tools > Transfer > Update Firmware: a firmware file chosen by the user, sent to the device.
    ''' </summary>
    Public Sub mnuToolUpdateFirwareClick()
        If frmMain.dlgFileOpen.ShowDialog(frmMain) = DialogResult.OK Then UpdateFirmware(frmMain.dlgFileOpen.FileName)
    End Sub

    ''' <summary>
    ''' Sends a firmware file to the device, its progress in the status bar.
    ''' </summary>
    Public Sub UpdateFirmware(ByVal strvPath As String)
        PostDeviceAnswer(Function()
                             Call New clsPlcLink().SendFirmware(strvPath, frmMain.staMenuTransferPrg)
                             Return New String() {String.Format(ResrcF.GetString("msgFirmwareSent"), New IO.FileInfo(strvPath).Length)}
                         End Function)
    End Sub
#End Region
End Module
