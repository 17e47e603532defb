Public Class JobTests

    <Fact>
    Public Sub StartShowsTodaysPicture()
        UI.Run(Sub()
                   Dim main As Global.APoD.APoD = Global.APoD.My.MyProject.Forms.APoD
                   main.Show()
                   WaitFor(Function() main.a_savepanel.Enabled)
                   Assert.StartsWith("Sky of ", main.a_Title.Text)
               End Sub)
    End Sub
End Class
