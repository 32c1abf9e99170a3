''' <summary>
''' The information window: the errors, warnings and information of the last compile, one line
''' each with its category, description, line and column.
''' </summary>
Public Class frmInfoWindow
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The category images in clsErrorOrWarning.enmCategory's order (blank placeholders).
    ''' </summary>
    Friend WithEvents ilCategory As New System.Windows.Forms.ImageList
    Friend WithEvents lvwInfo As New System.Windows.Forms.ListView
    Public lmEntries As New List(Of clsErrorOrWarning)

    Public Sub New()
        For ilImage As Integer = 0 To clsErrorOrWarning.enmCategory.INFORMATION
            ilCategory.Images.Add(New Bitmap(16, 16))
        Next
        lvwInfo.Dock = DockStyle.Fill
        lvwInfo.View = View.Details
        lvwInfo.SmallImageList = ilCategory
        lvwInfo.Columns.Add("Description", 400)
        lvwInfo.Columns.Add("Line", 60)
        lvwInfo.Columns.Add("Column", 60)
        Controls.Add(lvwInfo)
        Text = ResrcF.GetString("Information Window")
        ClientSize = New Size(560, 140)
    End Sub


    ''' <summary>
    ''' Adds an entry to the list.
    ''' </summary>
    Public Sub AddEntry(ByVal ovEntry As clsErrorOrWarning)
        lmEntries.Add(ovEntry)
        lvwInfo.Items.Add(New ListViewItem(New String() {ovEntry.strpDescription, CStr(ovEntry.uspLineNum), CStr(ovEntry.uspColNum)}, ovEntry.usmCategory))
    End Sub

    ''' <summary>
    ''' Empties the list, as a new compile does.
    ''' </summary>
    Public Sub ClearEntries()
        lmEntries.Clear()
        lvwInfo.Items.Clear()
    End Sub
End Class
