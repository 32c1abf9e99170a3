''' <summary>
''' The editor's compile, and the register block commands of clsStrFun.
''' </summary>
<TestFixture()>
Public Class CompileTests
    Inherits EditorTests

    ''' <summary>
    ''' Filters the information window's entries to one category, so each assertion below looks only
    ''' at the errors or only at the information that the compile posted.
    ''' </summary>
    Private Function Entries(ByVal usvCategory As clsErrorOrWarning.enmCategory) As List(Of clsErrorOrWarning)
        Return Main.My.MyProject.Forms.frmInfoWindow.lmEntries.FindAll(Function(ovEntry) ovEntry.usmCategory = usvCategory)
    End Function

    <Test()>
    Public Sub CorrectLadderGivesItsBlocksDataAsImageAndItsSize()
        Dim ovGrid As clsGrid = frmmEditor.omLadderData
        frmmEditor.PlaceBlock(New clsInput(ovGrid), New Point(0, 0))
        frmmEditor.PlaceBlock(New clsOutput(ovGrid, clsOutput.enmOutputType.STATE_CHANGE_COIL), New Point(0, 0))
        ' Compile returns the image as a ListByteCommands, and the test compares it byte for byte
        ' with the expected array.
        Dim lbImage As ListByteCommands = frmmEditor.Compile()
        ' The input (96, block type 0, index 0), five gaps (16) and the coil (96, block type 1, index 0, type 0).
        Assert.That(lbImage, [Is].EqualTo(New Byte() {96, 0, 0, 0, 16, 16, 16, 16, 16, 96, 1, 0, 0, 0}))
        Assert.That(Entries(clsErrorOrWarning.enmCategory.ERRORS), [Is].Empty)
        ' The image holds 4 bytes for the input, 5 gap bytes and 5 bytes for the coil, so 4 + 5 +
        ' 5 = 14, the size that the single information entry must name.
        Assert.That(Entries(clsErrorOrWarning.enmCategory.INFORMATION).Single().strpDescription, Does.Contain("14"))
    End Sub

    <Test()>
    Public Sub BadSettingsGiveTheirErrorsAtTheirCells()
        Dim ovGrid As clsGrid = frmmEditor.omLadderData
        Dim ovModulus As New clsArithmeticMod(ovGrid)
        frmmEditor.PlaceBlock(ovModulus, New Point(0, 1))
        ' A constant operand (source C, kind Number) with the value 0 as the divisor of the
        ' modulus block is what must raise the divide-by-zero error.
        Dim ovDivisor As New clsVar(enmAddType.Number, 0)
        ovDivisor.btmSourceType = enmItemType.C
        ovModulus.opSrc2Add = ovDivisor
        Dim ovImmediate As New clsOutput(ovGrid, clsOutput.enmOutputType.IMM_STATE_CHANGE_COIL)
        frmmEditor.PlaceBlock(ovImmediate, New Point(0, 3))
        ' The index is set to the NumOfOutputs setting, and that index must give
        ' errInvalidHighSpeedSFB on the coil's row, 3.
        ovImmediate.uspIndex = Main.My.MySettings.Default.NumOfOutputs

        ' A compile that finds errors returns Nothing instead of an image.
        Assert.That(frmmEditor.Compile(), [Is].Null)
        Dim lmErrors As List(Of clsErrorOrWarning) = Entries(clsErrorOrWarning.enmCategory.ERRORS)
        ' The block is placed with column 0, yet its error must be reported at row 1 in the grid's
        ' last column.
        Assert.That(lmErrors.Exists(Function(ovEntry) ovEntry.strpDescription.StartsWith(ResrcF.GetString("errDivideByZero")) _
            AndAlso ovEntry.uspLineNum = 1 AndAlso ovEntry.uspColNum = clsGrid.NUM_OF_COLUMNS - 1), [Is].True)
        Assert.That(lmErrors.Exists(Function(ovEntry) ovEntry.strpDescription.StartsWith(ResrcF.GetString("errInvalidHighSpeedSFB")) _
            AndAlso ovEntry.uspLineNum = 3), [Is].True)
        Assert.That(Entries(clsErrorOrWarning.enmCategory.INFORMATION), [Is].Empty)
    End Sub

    <Test()>
    Public Sub ImageOverTheFlashSizeEndsInItsMessage()
        Dim ovGrid As clsGrid = frmmEditor.omLadderData
        ' Filling every cell of more than 1200 rows with inputs makes an image too big for the
        ' flash, so the compile must stop with exactly one error: the FlashMemoryOverFlowException
        ' message.
        ovGrid.AddRows(1200)
        For ilRow As Integer = 0 To ovGrid.almContact.Count - 1
            For ilCol As Integer = 0 To clsGrid.NUM_OF_COLUMNS - 1
                ovGrid(New Point(ilCol, ilRow)) = New clsInput(ovGrid)
            Next
        Next
        Assert.That(frmmEditor.Compile(), [Is].Null)
        Assert.That(Entries(clsErrorOrWarning.enmCategory.ERRORS).Single().strpDescription, [Is].EqualTo(New FlashMemoryOverFlowException().Message))
    End Sub

    <Test()>
    Public Sub BlockSetOfBothHalvesEndsWithTheJumpBackItsCommentGives()
        ' lmCmd is shared by the whole module, so it is cleared first; the counts and indices
        ' below then refer only to the commands this block set builds.
        lmCmd.Clear()
        ' 196612 = 3 × 65536 + 4, so the low half that the second command carries (LVal) is 4 and
        ' the high half that the third carries (HVal) is 3.
        Dim ovStrFun As New clsStrFun(1280UI, 196612L, 8US, 2)
        ovStrFun.BlockSet()
        Assert.That(lmCmd.Count, [Is].EqualTo(10))
        Assert.That(CType(lmCmd(1), Object())(3), [Is].EqualTo(4L), "LVal")
        Assert.That(CType(lmCmd(2), Object())(3), [Is].EqualTo(3L), "HVal")
        Assert.That(CType(lmCmd(9), Object())(0), [Is].EqualTo(CUShort(eCmd.JUMP)))
        ' The tenth and last command is a JUMP whose value is -6, a jump back by six commands.
        Assert.That(CType(lmCmd(9), Object())(3), [Is].EqualTo(-6L))

        lmCmd.Clear()
        ' 131071 = 1 × 65536 + 65535, so the value splits into 65535 for the low 16 bits and 1 for
        ' the high 16 bits.
        Call New clsStrFun(1280UI, 131071L, 8US, 5).BlockSet()
        Assert.That(CType(lmCmd(1), Object())(3), [Is].EqualTo(65535L), "LVal, the low 16 bits")
        Assert.That(CType(lmCmd(2), Object())(3), [Is].EqualTo(1L), "HVal, the high 16 bits")
    End Sub

    <Test()>
    Public Sub BlockCopyMakesFourMovesAndTheStringMove()
        lmCmd.Clear()
        Dim ovStrFun As New clsStrFun(100UI, 200UI, 8US)
        ovStrFun.BlockCopy()
        Dim lmValues As New List(Of Object)
        ' Element 3 of each command array is its value, in the layout that MakeCmd gives lmCmd.
        For Each objCmd As Object() In lmCmd
            lmValues.Add(objCmd(3))
        Next
        Assert.That(lmValues, [Is].EqualTo(New Object() {100L, 200L, 0L, 8L, 2L}))
        ' The fifth command is the one with the code &HE87C, which carries the value 2.
        Assert.That(CType(lmCmd(4), Object())(0), [Is].EqualTo(&HE87CUS))
    End Sub

End Class
