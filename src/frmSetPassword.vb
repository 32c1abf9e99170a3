''' <summary>
''' Sets, changes or removes the password of the active editor's ladder. To change or remove a
''' password the current one must be given; a new one is typed twice and both must match.
''' </summary>
Public Class frmSetPassword
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtOldPassword As New TextBox
    Friend WithEvents txtNewPassword As New TextBox
    Friend WithEvents txtConfirmPassword As New TextBox
    Friend WithEvents btnOk As New Button
    Friend WithEvents btnCancel As New Button

    Public Sub New()
        Dim strlLabels() As String = {"Current Password", "New Password", "Confirm Password"}
        Dim txtlBoxes() As TextBox = {txtOldPassword, txtNewPassword, txtConfirmPassword}
        ' Each of the three rows puts a caption and a masked text box 30 pixels below the previous
        ' row, so captions sit at y 12, 42 and 72, and each box sits 2 pixels higher than its
        ' caption.
        For ilRow As Integer = 0 To 2
            Dim lblCaption As New Label
            ' The Tag keeps the untranslated key, and the Text shows its ResrcF string.
            lblCaption.Tag = strlLabels(ilRow)
            lblCaption.Text = ResrcF.GetString(strlLabels(ilRow))
            lblCaption.SetBounds(10, 12 + ilRow * 30, 120, 20)
            txtlBoxes(ilRow).SetBounds(135, 10 + ilRow * 30, 150, 20)
            txtlBoxes(ilRow).UseSystemPasswordChar = True
            Controls.Add(lblCaption)
            Controls.Add(txtlBoxes(ilRow))
        Next
        btnOk.Text = ResrcF.GetString("OK")
        btnOk.SetBounds(120, 105, 75, 25)
        btnCancel.Text = ResrcF.GetString("Cancel")
        btnCancel.SetBounds(210, 105, 75, 25)
        ' Only Cancel closes the dialog by itself; OK closes it only when btnOk_Click sets
        ' DialogResult.
        btnCancel.DialogResult = DialogResult.Cancel
        Controls.Add(btnOk)
        Controls.Add(btnCancel)
        AcceptButton = btnOk
        CancelButton = btnCancel
        FormBorderStyle = FormBorderStyle.FixedDialog
        Text = ResrcF.GetString("Password Settings")
        ClientSize = New Size(300, 140)
    End Sub

    Private Sub frmSetPassword_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        txtOldPassword.Clear()
        txtNewPassword.Clear()
        txtConfirmPassword.Clear()
        ' The current-password box is usable only when the active ladder already has a password.
        txtOldPassword.Enabled = ActiveChild().omLadderData.strmPassword <> ""
    End Sub

    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOk.Click
        ' SetPassword returns an empty string when it succeeds; any other text is shown to the
        ' user, and the dialog stays open.
        Dim strMessage As String = ActiveChild().SetPassword(txtOldPassword.Text, txtNewPassword.Text, txtConfirmPassword.Text)
        If strMessage <> "" Then
            MessageBox.Show(strMessage, "PL-Soft", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            DialogResult = DialogResult.OK
        End If
    End Sub
End Class
