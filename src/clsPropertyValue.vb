''' <summary>
''' clsPropertyValue keeps a named value on disk instead of in a field. The Value property writes a
''' clsGrid to "&lt;Name&gt;.bin" under the user app-data Undo or Redo folder, chosen by its Boolean
''' index, and reads it back from there. The constructor stores the name before writing because the
''' path is built from Name.
''' </summary>
<Serializable()> Public Class clsPropertyValue
    Private strmPropertyName As String

    Public Sub New(ByVal strvPropertyName As String, ByVal ovPropertyValue As Object, ByVal blnvUndoOrRedo As Boolean)
        strmPropertyName = strvPropertyName
        ' Name must already be set here, or the file path would lack the property name.
        Me.Value(blnvUndoOrRedo) = ovPropertyValue
    End Sub

    Public Property Name() As String
        Get
            Name = strmPropertyName
        End Get
        Set(ByVal vlValue As String)
            strmPropertyName = vlValue
        End Set
    End Property

    Default Public Property Value(ByVal blnvUndoOrRedo As Boolean) As Object
        Get
            ' Each read fills a new grid from the file, so callers never get the object that was
            ' written.
            Dim objvReadGrid As New clsGrid
            'Use the Grid to read and write (instead of a List)
            If blnvUndoOrRedo Then     'Undo
                ReadFile(System.Windows.Forms.Application.UserAppDataPath & "\Undo\" & Name & ".bin", objvReadGrid, 1, True)
            Else        'Redo
                ReadFile(System.Windows.Forms.Application.UserAppDataPath & "\Redo\" & Name & ".bin", objvReadGrid, 1, True)
            End If
            Value = objvReadGrid
        End Get
        Set(ByVal Value As Object)
            Dim objvWriteGrid As clsGrid
            If blnvUndoOrRedo Then     'Undo
                Dim strvUndoPath As String = System.Windows.Forms.Application.UserAppDataPath & "\Undo\" & Name & ".bin"
                ' Any value that is not a clsGrid makes this cast throw before anything is
                ' written.
                objvWriteGrid = CType(Value, clsGrid)
                WriteFile(strvUndoPath, objvWriteGrid, 1)
                Value = objvWriteGrid
            Else        'Redo
                Dim strvRedoPath As String = System.Windows.Forms.Application.UserAppDataPath & "\Redo\" & Name & ".bin"
                objvWriteGrid = CType(Value, clsGrid)
                WriteFile(strvRedoPath, objvWriteGrid, 1)
                Value = objvWriteGrid
            End If
        End Set
    End Property
End Class
