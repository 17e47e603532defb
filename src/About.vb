''' <summary>
''' Shows the program's version from APoD.version when the form opens, and the OK button closes the
''' form.
''' </summary>
Public Class About

    Sub About_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        a_version.Text = "Version " & APoD.version
    End Sub

    Sub a_ok_Click(ByVal sender As Object, ByVal e As EventArgs) Handles a_ok.Click
        Me.Close()
    End Sub

End Class
