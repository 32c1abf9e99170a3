''' <summary>
''' The errors and warnings a compile finds: each procedure posts one entry in the information
''' window, naming the block and its cell (line = row, column).
''' </summary>
Public Module mdlErrorsAndWarnings

    ''' <summary>
    ''' Posts an error with the message of the resource key given, the block's name after it.
    ''' </summary>
    Private Sub PostError(ByVal ptvPos As Point, ByVal strvKey As String, ByVal strvBlockName As String)
        frmInfoWindow.AddEntry(New clsErrorOrWarning(clsErrorOrWarning.enmCategory.ERRORS, 0, _
            (ResrcF.GetString(strvKey) & " " & strvBlockName).Trim(), ptvPos.Y, ptvPos.X))
    End Sub

    ''' <summary>
    ''' The name of the block whose data is given: the block of the ladder's cell at ptvPos.
    ''' </summary>
    Private Function BlockName(ByVal ptvPos As Point, ByVal lvBlockData As List(Of Byte)) As String
        Return clsCell.omGrid(ptvPos).strpDescription(False)
    End Function

    Public Sub ConfigureCoilParameter(ByVal ptvPos As Point, ByVal strvBlockName As String)
        PostError(ptvPos, "errConfigureCoilParameter", strvBlockName)
    End Sub

    Public Sub ConfigureCoilParameter(ByVal ptvPos As Point, ByVal lvBlockData As List(Of Byte))
        ConfigureCoilParameter(ptvPos, BlockName(ptvPos, lvBlockData))
    End Sub

    Public Sub DataTypeMisMatchFound(ByVal ptvPos As Point, ByVal strvBlockName As String)
        PostError(ptvPos, "errDataTypeMisMatch", strvBlockName)
    End Sub

    Public Sub DataTypeMisMatchFound(ByVal ptvPos As Point, ByVal lvBlockData As List(Of Byte))
        DataTypeMisMatchFound(ptvPos, BlockName(ptvPos, lvBlockData))
    End Sub

    Public Sub ValuWasEitherTooLargeOrTooSmall(ByVal ptvPos As Point)
        PostError(ptvPos, "errValueOutOfRange", clsCell.omGrid(ptvPos).strpDescription(False))
    End Sub

    Public Sub DivideByZeroIsNotAllowed(ByVal ptvPos As Point, ByVal strvBlockName As String)
        PostError(ptvPos, "errDivideByZero", strvBlockName)
    End Sub

    Public Sub InvalidHighSpeedSFBError(ByVal ptvPos As Point)
        PostError(ptvPos, "errInvalidHighSpeedSFB", clsCell.omGrid(ptvPos).strpDescription(False))
    End Sub
End Module
