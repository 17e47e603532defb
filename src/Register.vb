''' <summary>
''' Saves the trimmed e-mail address and a registered flag to the user settings, then closes the
''' form; a blank or all-space address only shows a warning and leaves the form open with nothing
''' saved.
''' </summary>
Public Class Register

    Sub regSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles regSave.Click
        If (Trim(emailID.Text) = "") Then
            MsgBox("Please enter your e-mail address.", vbExclamation, "APoD - Register")
            Exit Sub
        End If

        My.Settings.userEmailID = Trim(emailID.Text)
        My.Settings.isRegistered = True
        My.Settings.Save()
        Me.Close()
    End Sub

End Class
