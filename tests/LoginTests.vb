Public Class LoginTests

    <Fact>
    Public Sub LoginFormShowsItsBoxesWhileTheServerAnswers()
        Ui.Run(Sub()
                   ' Nothing removes the registry install path, so the boxes are expected to show
                   ' even without it; only reaching the server matters here.
                   Ui.OpenLogin(Nothing)
                   Assert.True(Forms.login.ID_TXT.Visible)
                   Assert.True(Forms.login.PASSWD_TXT.Visible)
                   Assert.True(Forms.login.LOGIN_BNT.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub LoginFormSaysTheServiceIsDownWhenTheServerCantBeFound()
        Dim hosts = File.ReadAllText("/etc/hosts")
        ' Every hosts line naming addon.example is dropped so the server's name stops resolving;
        ' Finally restores the original text so later tests reach the server again.
        File.WriteAllText("/etc/hosts", String.Join(vbLf, hosts.Split(ChrW(10)).Where(Function(line) Not line.Contains("addon.example"))))
        Try
            Ui.Run(Sub()
                       Ui.OpenLogin(Nothing)
                       ' When the server can't be reached, the ID box is expected hidden and the
                       ' error label shows the service text instead.
                       Assert.False(Forms.login.ID_TXT.Visible)
                       Assert.Equal("현재 서비스를 이용 할 수 없습니다. 잠시뒤에 다시 이용 해 주십시오.", Forms.login.CONN_ERR_LB.Text)
                   End Sub)
        Finally
            File.WriteAllText("/etc/hosts", hosts)
        End Try
    End Sub

    <Fact>
    Public Sub LoginShowsTheAccountAndInstallFolderOnTheMainForm()
        Dim stored = Ui.Stored("tester")
        Directory.CreateDirectory(Path.GetDirectoryName(stored))
        ' New Byte(1233) allocates 1234 bytes because the VB upper bound is inclusive; that is the
        ' size the server's addon.php reports and the label must show.
        File.WriteAllBytes(stored, New Byte(1233) {})
        Dim folder = Ui.NewFolder()
        Ui.Run(Sub()
                   Ui.LogIn("tester", "secret", folder)
                   Assert.False(Forms.login.Visible)
                   Assert.True(Forms.MAIN_FORM.Visible)
                   Assert.Equal("tester님의 정보", Forms.MAIN_FORM.HELLO_LB.Text)
                   Assert.Equal("애드온 사용 용량 : 1234 bytes", Forms.MAIN_FORM.STATUS_ADDON_LB.Text)
                   ' The date is the stored file's local write time in the server's "yyyy-MM-dd
                   ' HH:mm:ss" form, so the label is expected to carry the server's text
                   ' unchanged.
                   Assert.Equal("마지막 업로드 날짜 : " & File.GetLastWriteTime(stored).ToString("yyyy-MM-dd HH:mm:ss"), Forms.MAIN_FORM.STATUS_DATE_LB.Text)
                   Assert.Equal(folder, Forms.MAIN_FORM.OS_REG_LB.Text)
                   Assert.Equal(folder, Forms.MAIN_FORM.OS)
               End Sub)
    End Sub

    <Fact>
    Public Sub LoginWithoutInstallFolderInRegistryAsksForAFolderChange()
        ' With no install path the login still succeeds: the first box asks for a folder change,
        ' and MAIN_FORM stays shown afterwards.
        Assert.Equal("레지스트리 자동 검색 실패. 폴더 변경을 눌러주세요", Ui.Answer(Sub() Ui.LogIn("tester", "secret", Nothing)))
        Ui.Run(Sub() Assert.True(Forms.MAIN_FORM.Visible))
    End Sub

    <Fact>
    Public Sub PasswordWithAmpersandSpacePlusOrHashLogsIn()
        ' This password holds &, space, + and #, which carry meaning in a URL query; Null means no
        ' box appeared, so they must reach result.php intact to match accounts.txt.
        Assert.Null(Ui.Answer(Sub() Ui.LogIn("odd", "a&b +c#", Ui.NewFolder())))
        Ui.Run(Sub() Assert.True(Forms.MAIN_FORM.Visible))
    End Sub

    <Fact>
    Public Sub EmptyIdOrPasswordIsAskedFor()
        Assert.Equal("아이디를 입력 해 주세요", Ui.Answer(Sub() Ui.LogIn("", "secret", Nothing)))
        Assert.Equal("패스워드를 입력 해 주세요", Ui.Answer(Sub() Ui.LogIn("tester", "", Nothing)))
    End Sub

    <Fact>
    Public Sub WrongPasswordOrUnknownIdIsRefused()
        Assert.Equal("패스워드가 틀리게 입력 됐습니다", Ui.Answer(Sub() Ui.LogIn("tester", "wrong", Nothing)))
        Ui.Run(Sub()
                   ' After a refusal the password box is expected empty and the login button shown
                   ' again for another try.
                   Assert.Equal("", Forms.login.PASSWD_TXT.Text)
                   Assert.True(Forms.login.LOGIN_BNT.Visible)
               End Sub)
        Assert.Equal("아이디가 틀리게 입력 됐습니다", Ui.Answer(Sub() Ui.LogIn("stranger", "secret", Nothing)))
    End Sub

    <Fact>
    Public Sub FocusClearsTheBoxesAndEnterLogsIn()
        Dim folder = Ui.NewFolder()
        Ui.Run(Sub()
                   Ui.OpenLogin(folder)
                   Dim form = Forms.login
                   ' Focusing either box is expected to clear what it holds; the password box must
                   ' mask with 'O'.
                   form.ID_TXT.Focus()
                   Assert.Equal("", form.ID_TXT.Text)
                   form.ID_TXT.Text = "tester"
                   form.PASSWD_TXT.Focus()
                   Assert.Equal("", form.PASSWD_TXT.Text)
                   Assert.Equal("O"c, form.PASSWD_TXT.PasswordChar)
                   form.PASSWD_TXT.Text = "secret"
                   ' ChrW(13) is Enter; raising OnKeyPress runs the form's KeyPress handlers as
                   ' typing would, and that alone must log in.
                   Ui.Raise(form.PASSWD_TXT, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
                   Assert.True(Forms.MAIN_FORM.Visible)
               End Sub)
    End Sub
End Class
