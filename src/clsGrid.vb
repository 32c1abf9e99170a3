''' <summary>
''' The ladder: rows of cells (almContact(row)(column)), the coils and modules of the device, the
''' cursor and the drawing primitives the cells draw themselves with. Cells are CELL_WIDTH wide and
''' CELL_HEIGHT high, with the rung at y = 30 in each cell.
''' </summary>
Public Class clsGrid
    Public Enum enmMathsCoil As Byte
        DATA_LENTIFIER = 0
        OR_ = 1
    End Enum

    Public Const CELL_WIDTH As Integer = 95
    Public Const CELL_HEIGHT As Integer = 60
    Public Const NUM_OF_COLUMNS As Integer = 7
    Private Const NUM_OF_ROWS As Integer = 30
    Private Const NUM_OF_ANALOG_REGS As Integer = 4

    Public blnRunOrEditMode As Boolean
    Public blnmShowComments As Boolean
    Public almContact As New ArrayList
    Public omContact As clsCell
    Public omCoilColl As clsCoilCollection
    Public omModuleColl As New clsModuleCollection
    Public lmLocalVarColl As New List(Of clsVar)
    Public almAnaIpRegCollBuff As New List(Of clsVar)
    Public almAnaOpRegCollBuff As New List(Of clsVar)
    Public ptmScreenStart As Point
    Public ptmCursor As Point
    Public ptmGridCursor As Point
    Public usmVisibleRows As UShort = 10
    ''' <summary>
    ''' The ladder's password, "" while none is set.
    ''' </summary>
    Public strmPassword As String = ""
    ''' <summary>
    ''' The surface the cells draw on, set by the editor before it draws them.
    ''' </summary>
    Public grfmGraphics As Graphics

    Public omEditPen As New Pen(Color.Black, 1)
    Public omBackImagePen As New Pen(Color.LightGray, 1)
    Public omSimulationTruePen As New Pen(Color.Red, 2)
    Public omSimulationFalsePen As New Pen(Color.Blue, 1)
    Public omEditBrush As Brush = Brushes.Black
    Public omRunBrush As Brush = Brushes.Red
    Private omFont As New Font("Arial", 7.5)

    ''' <summary>
    ''' An empty ladder of NUM_OF_ROWS rows of blank cells, with the device's analog registers.
    ''' </summary>
    Public Sub New()
        omCoilColl = New clsCoilCollection(Me)
        AddRows(NUM_OF_ROWS)
        For ilReg As Integer = 0 To NUM_OF_ANALOG_REGS - 1
            almAnaIpRegCollBuff.Add(AnalogRegister("AI", ilReg))
            almAnaOpRegCollBuff.Add(AnalogRegister("AO", ilReg))
        Next
    End Sub

    ''' <summary>
    ''' A WORD register of the device's analog inputs or outputs.
    ''' </summary>
    Private Shared Function AnalogRegister(ByVal strvKey As String, ByVal ilvIndex As Integer) As clsVar
        Dim ovReg As New clsVar(clsArithmeticAdd.GetTypeData("WORD"))
        ovReg.Name = ResrcF.GetString(strvKey) & ilvIndex
        ovReg.btmSourceType = enmItemType.Addr
        Return ovReg
    End Function

    ''' <summary>
    ''' Appends rows of blank cells at the bottom of the ladder.
    ''' </summary>
    Public Sub AddRows(ByVal ivCount As Integer)
        For ilRow As Integer = 1 To ivCount
            Dim almRow As New ArrayList
            For ilCol As Integer = 1 To NUM_OF_COLUMNS
                almRow.Add(New clsBlankSpace(Me))
            Next
            almContact.Add(almRow)
        Next
    End Sub

    ''' <summary>
    ''' The cell at a grid position (column, row).
    ''' </summary>
    Default Public Property Item(ByVal ptvPos As Point) As clsCell
        Get
            Return CType(CType(almContact(ptvPos.Y), ArrayList)(ptvPos.X), clsCell)
        End Get
        Set(ByVal value As clsCell)
            CType(almContact(ptvPos.Y), ArrayList)(ptvPos.X) = value
        End Set
    End Property

    ''' <summary>
    ''' The blocks of the ladder, each once, in rung order.
    ''' </summary>
    Public Function GetBlocks() As List(Of clsCoil)
        Dim lmBlocks As New List(Of clsCoil)
        For Each almRow As ArrayList In almContact
            For Each ovCell As clsCell In almRow
                If TypeOf ovCell Is clsCoilPin Then ovCell = CType(ovCell, clsCoilPin).SfbCoil
                If TypeOf ovCell Is clsCoil AndAlso Not lmBlocks.Contains(CType(ovCell, clsCoil)) Then lmBlocks.Add(CType(ovCell, clsCoil))
            Next
        Next
        Return lmBlocks
    End Function

    ''' <summary>
    ''' Starts a simulation: every cell and the overflow flag back to their first state.
    ''' </summary>
    Public Sub InitScan()
        For Each almRow As ArrayList In almContact
            For Each ovCell As clsCell In almRow
                ovCell.Init()
            Next
        Next
        omCoilColl.omOverflowFlg.Init()
    End Sub

    ''' <summary>
    ''' One scan of the ladder, rung by rung and left to right, each cell by its own Evaluate. The
    ''' power of a rung starts at the left rail, passes blank cells and connections, and is
    ''' ANDed with each contact (a pin with only blank cells before it gets none); a contact block's output carries it on. A clsCoilPin feeds the
    ''' power to its block's pin, and a block is evaluated once, after its last pin is fed. At the
    ''' end the outputs' image (lmOp(1)) is copied to the outputs (lmOp(0)).
    ''' </summary>
    ''' <param name="slvTicks">The time of the scan, in ms.</param>
    Public Sub Scan(ByVal slvTicks As Long)
        clsCell.omGrid = Me
        ousgTmrTickCopy.sdmVal = slvTicks
        For ilRow As Integer = 0 To almContact.Count - 1
            Dim blnPower As Boolean = True
            Dim blnConnected As Boolean = False
            For ilCol As Integer = 0 To NUM_OF_COLUMNS - 1
                Dim ptlPos As New Point(ilCol, ilRow)
                Dim ovCell As clsCell = Me(ptlPos)
                If TypeOf ovCell Is clsCoilPin Then
                    Dim ovBlock As clsCoil = CType(CType(ovCell, clsCoilPin).SfbCoil, clsCoil)
                    FeedPin(ovBlock.GetPin(ovCell.uspIndex), blnPower And blnConnected)
                    If ovCell.uspIndex = ovBlock.uspNumOfIps - 1 Then ovBlock.Evaluate(New Point(ilCol, ilRow - ovCell.uspIndex))
                ElseIf TypeOf ovCell Is clsCoil Then
                    FeedPin(CType(ovCell, clsCoil).GetPin(0), blnPower)
                    ovCell.Evaluate(ptlPos)
                    blnPower = ovCell.blnpOutput
                ElseIf TypeOf ovCell Is clsContact Then
                    ovCell.Evaluate(ptlPos)
                    If ovCell.btpType <> clsContact.enmContactType.CONNECTION Then blnPower = blnPower And ovCell.blnpOutput
                    ovCell.blnpOutput = blnPower
                End If
                blnConnected = blnConnected Or Not TypeOf ovCell Is clsBlankSpace
            Next
        Next
        For Each ovBlock As clsCoil In GetBlocks()
            If TypeOf ovBlock Is clsOutput Then ovBlock.lmOp(0).blnmOp = ovBlock.lmOp(1).blnmOp
        Next
    End Sub

    ''' <summary>
    ''' Gives a pin the level of its rung and, for its trigger type, the edge since the previous
    ''' scan.
    ''' </summary>
    Private Shared Sub FeedPin(ByVal ovPin As clsPin, ByVal blnvLevel As Boolean)
        If ovPin Is Nothing Then Exit Sub
        Dim blnPrevious As Boolean = ovPin.omLevelTrg.blnmOp
        ovPin.omLevelTrg.blnmOp = blnvLevel
        If ovPin.btmTrgType = 1 Then ovPin.omPosEdgeTrg(0).blnmOp = blnvLevel And Not blnPrevious
        If ovPin.btmTrgType = 2 Then ovPin.omNegEdgeTrg.blnmOp = blnPrevious And Not blnvLevel
    End Sub

    ''' <summary>
    ''' Makes the cell at the grid position the current cell (omContact).
    ''' </summary>
    Public Sub GetCellObj(ByVal ptvPos As Point)
        omContact = Me(ptvPos)
    End Sub

    ''' <summary>
    ''' Moves the cursor to the grid position and makes its cell the current cell.
    ''' </summary>
    Public Sub GetCellUnderCursor(ByVal ptvPos As Point)
        ptmGridCursor = ptvPos
        ptmCursor = ptvPos - New Size(ptmScreenStart)
        GetCellObj(ptvPos)
    End Sub

    ''' <summary>
    ''' True when a point of the drawing (in pixels) lies on a cell of the ladder.
    ''' </summary>
    Public Function IsCursorInRange(ByVal ptvPos As Point) As Boolean
        Return ptvPos.X >= 0 And ptvPos.Y >= 0 And ptmScreenStart.X + ptvPos.X \ CELL_WIDTH < NUM_OF_COLUMNS And _
            ptmScreenStart.Y + ptvPos.Y \ CELL_HEIGHT < almContact.Count
    End Function

    ''' <summary>
    ''' The grid position (column, row) of a point of the drawing, in pixels.
    ''' </summary>
    Public Function PointToCell(ByVal ptvPos As Point) As Point
        Return ptmScreenStart + New Size(ptvPos.X \ CELL_WIDTH, ptvPos.Y \ CELL_HEIGHT)
    End Function

    Public Sub DrawLine(ByVal pen As Pen, ByVal ptvFrom As Point, ByVal ptvTo As Point)
        grfmGraphics.DrawLine(pen, ptvFrom, ptvTo)
    End Sub

    Public Sub DrawString(ByVal brush As Brush, ByVal strvText As String, ByVal ptvPos As Point)
        grfmGraphics.DrawString(strvText, omFont, brush, ptvPos)
    End Sub

    Public Sub DrawArc(ByVal pen As Pen, ByVal ptvPos As Point, ByVal width As Integer, ByVal height As Integer, ByVal startAngle As Integer, ByVal sweepAngle As Integer)
        grfmGraphics.DrawArc(pen, ptvPos.X, ptvPos.Y, width, height, startAngle, sweepAngle)
    End Sub

    ''' <summary>
    ''' Draws a block as a box over one row for each input pin: the rung into each pin with its
    ''' name, the output pin names at the right, the block's name and the values it shows.
    ''' </summary>
    Public Sub DrawBlock(ByVal ptvPos As Point, ByVal pen As Pen, ByVal lvPinName As List(Of String), ByVal lvOpPinName As List(Of String), ByVal ovCoil As clsCoil)
        Dim ilRows As Integer = Math.Max(1, lvPinName.Count)
        Dim rctBox As New Rectangle(ptvPos.X + 30, ptvPos.Y + 8, CELL_WIDTH - 32, ilRows * CELL_HEIGHT - 16)
        grfmGraphics.DrawRectangle(pen, rctBox)
        For ilPin As Integer = 0 To ilRows - 1
            DrawLine(pen, ptvPos + New Size(0, 30 + ilPin * CELL_HEIGHT), ptvPos + New Size(30, 30 + ilPin * CELL_HEIGHT))
            If ilPin < lvPinName.Count Then DrawString(omEditBrush, lvPinName(ilPin), ptvPos + New Size(32, 23 + ilPin * CELL_HEIGHT))
        Next
        For ilPin As Integer = 0 To lvOpPinName.Count - 1
            DrawString(omEditBrush, lvOpPinName(ilPin), ptvPos + New Size(CELL_WIDTH - 14, 23 + ilPin * CELL_HEIGHT))
        Next
        DrawString(omEditBrush, ovCoil(False), ptvPos + New Size(44, 9))
        For ilParam As Integer = 0 To ovCoil.lmDispParams.Count - 1
            DrawString(ovCoil.lmDispParams(ilParam).omColour, ovCoil.lmDispParams(ilParam).strmName, ptvPos + New Size(44, 20 + ilParam * 11))
        Next
    End Sub
End Class
