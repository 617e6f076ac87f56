Public Class LoginTests

    <Fact>
    Public Sub LoginFormShowsItsBoxesWhileTheServerAnswers()
        Ui.Run(Sub()
                   Forms.login.Show()
                   Assert.True(Forms.login.ID_TXT.Visible)
                   Assert.True(Forms.login.PASSWD_TXT.Visible)
                   Assert.True(Forms.login.LOGIN_BNT.Visible)
                   Forms.login = Nothing
               End Sub)
    End Sub
End Class
