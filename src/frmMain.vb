'''**********************************************************************************************************************
''' Class Name        : frmMain
''' 
''' <summary>
''' The MDI parent window of the program: its menu bar, toolbars and status bar.
''' </summary>
'''**********************************************************************************************************************
Public Class frmMain

    ''' <summary>
    ''' mnuFileExit_Click: File > Exit ends the program.
    ''' </summary>
    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click
        Me.Close()
    End Sub

End Class
