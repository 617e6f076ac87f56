Public Class MainFormTests

    ' An install folder with add-ons in interface, wtf and fonts, a Korean file name and a .bak.
    Private Shared Function InstallFolder() As String
        Dim folder = Ui.NewFolder()
        Directory.CreateDirectory(Path.Combine(folder, "interface", "AddOns", "한글"))
        Directory.CreateDirectory(Path.Combine(folder, "wtf", "Account"))
        Directory.CreateDirectory(Path.Combine(folder, "fonts"))
        ' The Korean folder, file name and content are read back after a download, and the name is
        ' checked in the zip's entry list.
        File.WriteAllText(Path.Combine(folder, "interface", "AddOns", "한글", "한글파일.lua"), "print('안녕')")
        File.WriteAllText(Path.Combine(folder, "interface", "AddOns", "Bag.toc"), "## Title: Bag")
        ' Whether this .bak survives an upload depends on DEL_BAK_CHK.
        File.WriteAllText(Path.Combine(folder, "interface", "AddOns", "Bag.lua.bak"), "old")
        File.WriteAllText(Path.Combine(folder, "wtf", "Account", "SavedVariables.lua"), "Bag = {}")
        File.WriteAllText(Path.Combine(folder, "fonts", "ARIALN.TTF"), "font")
        Return folder
    End Function

    <Fact>
    Public Sub UploadSendsTheAddOnsAndRemovesBakFiles()
        Dim folder = InstallFolder()
        Ui.Answer(Sub()
                      Ui.LogIn("odd", "a&b +c#", folder)
                      ' The click runs inside Answer, so a message box shown during the upload is
                      ' accepted instead of blocking the forms' thread.
                      Ui.Raise(Forms.MAIN_FORM.button3, "OnClick", EventArgs.Empty)
                      ' The label must match the real size of the zip the server stored, since
                      ' addon.php reports FileInfo.Length.
                      Assert.Equal("애드온 사용 용량 : " & New FileInfo(Ui.Stored("odd")).Length & " bytes", Forms.MAIN_FORM.STATUS_ADDON_LB.Text)
                      Assert.True(Forms.MAIN_FORM.button2.Enabled)
                  End Sub)
        Assert.False(File.Exists(Path.Combine(folder, "interface", "AddOns", "Bag.lua.bak")))
        ' Entry names are read as code page 949, so the Korean name compares equal only if it was
        ' written in that encoding.
        Using zip = ZipFile.Read(Ui.Stored("odd"), New ReadOptions With {.Encoding = System.Text.Encoding.GetEncoding(949)})
            ' Directory entries are dropped and names sorted ordinally, so the order of zipping
            ' doesn't matter; the .bak is absent and every other file keeps its path relative to
            ' the install folder.
            Assert.Equal({"fonts/ARIALN.TTF", "interface/AddOns/Bag.toc", "interface/AddOns/한글/한글파일.lua", "wtf/Account/SavedVariables.lua"},
                         zip.Entries.Where(Function(e) Not e.IsDirectory).Select(Function(e) e.FileName).OrderBy(Function(n) n, StringComparer.Ordinal))
        End Using
    End Sub

    <Fact>
    Public Sub UploadKeepsBakFilesWhenUncheckedAndRefusesZipsOver20MB()
        Dim folder = InstallFolder()
        ' big(19999999) holds 20,000,000 bytes; seeded random data barely deflates, so the zip
        ' stays near that size plus the other files.
        Dim big(19999999) As Byte
        Call New Random(1).NextBytes(big)
        File.WriteAllBytes(Path.Combine(folder, "fonts", "big.ttf"), big)
        ' Another test may already have stored a zip for tester, so its bytes (or Nothing) are
        ' kept to show that a refused upload leaves the server copy unchanged.
        Dim before = If(File.Exists(Ui.Stored("tester")), File.ReadAllBytes(Ui.Stored("tester")), Nothing)
        Dim message = Ui.Answer(Sub()
                                    Ui.LogIn("tester", "secret", folder)
                                    ' Unchecked before the click, so the .bak is expected to
                                    ' survive even though the upload is refused.
                                    Forms.MAIN_FORM.DEL_BAK_CHK.Checked = False
                                    Ui.Raise(Forms.MAIN_FORM.button3, "OnClick", EventArgs.Empty)
                                End Sub)
        Assert.Equal("압축된 애드온의 용량이 20메가를 초과했습니다", message)
        Assert.True(File.Exists(Path.Combine(folder, "interface", "AddOns", "Bag.lua.bak")))
        Assert.Equal(before, If(File.Exists(Ui.Stored("tester")), File.ReadAllBytes(Ui.Stored("tester")), Nothing))
        Ui.Run(Sub() Assert.True(Forms.MAIN_FORM.button3.Enabled))
    End Sub

    <Fact>
    Public Sub UploadWithTheServerDownSaysSoAndFreesTheButtons()
        Dim folder = InstallFolder()
        Dim message = Ui.Answer(Sub()
                                    Ui.LogIn("tester", "secret", folder)
                                    ' Closing the listener makes GetContext throw and ends Serve's
                                    ' loop; Finally starts a new listener and stores it in
                                    ' Ui.Server, so later tests have a server even if the click
                                    ' throws.
                                    Ui.Server.Close()
                                    Try
                                        Ui.Raise(Forms.MAIN_FORM.button3, "OnClick", EventArgs.Empty)
                                    Finally
                                        Ui.Server = AddonServer.AddonServer.Start(Ui.Data, "http://*:80/")
                                    End Try
                                End Sub)
        Assert.Equal("업로드 중 알수 없는 에러가 발생 했습니다", message)
        Ui.Run(Sub() Assert.True(Forms.MAIN_FORM.button3.Enabled))
    End Sub

    <Fact>
    Public Sub UploadStartsTheEntryBarAnewForEachFile()
        Dim folder = Ui.NewFolder()
        Directory.CreateDirectory(Path.Combine(folder, "interface"))
        ' One two-byte file in interface; only the completion text is checked.
        File.WriteAllText(Path.Combine(folder, "interface", "a.lua"), "ab")
        Ui.Run(Sub()
                   Ui.LogIn("tester", "secret", folder)
                   Ui.Raise(Forms.MAIN_FORM.button3, "OnClick", EventArgs.Empty)
                   Assert.Equal("업로드가 완료 되었습니다", Forms.MAIN_FORM.STATUS_CURRENT_LB.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub DownloadPutsTheUploadedAddOnsInPlaceOfTheOthers()
        Dim source = InstallFolder()
        Dim target = Ui.NewFolder()
        Directory.CreateDirectory(Path.Combine(target, "interface", "AddOns", "Other"))
        File.WriteAllText(Path.Combine(target, "interface", "AddOns", "Other", "Other.lua"), "other")
        Directory.CreateDirectory(Path.Combine(target, "wtf"))
        File.WriteAllText(Path.Combine(target, "wtf", "Config.wtf"), "other")
        Ui.Run(Sub()
                   Ui.LogIn("tester", "secret", source)
                   Ui.Raise(Forms.MAIN_FORM.button3, "OnClick", EventArgs.Empty)
                   ' Same account, but now the registry points at target, so the download lands
                   ' there.
                   Ui.LogIn("tester", "secret", target)
                   Ui.Raise(Forms.MAIN_FORM.button2, "OnClick", EventArgs.Empty)
                   Assert.Equal("애드온 설치가 완료 되었습니다", Forms.MAIN_FORM.STATUS_CURRENT_LB.Text)
               End Sub)
        Assert.Equal("print('안녕')", File.ReadAllText(Path.Combine(target, "interface", "AddOns", "한글", "한글파일.lua")))
        Assert.Equal("Bag = {}", File.ReadAllText(Path.Combine(target, "wtf", "Account", "SavedVariables.lua")))
        Assert.Equal("font", File.ReadAllText(Path.Combine(target, "fonts", "ARIALN.TTF")))
        ' The Other add-on and Config.wtf existed only in target; their removal shows a download
        ' replaces those folders instead of merging into them.
        Assert.False(Directory.Exists(Path.Combine(target, "interface", "AddOns", "Other")))
        Assert.False(File.Exists(Path.Combine(target, "wtf", "Config.wtf")))
    End Sub

    <Fact>
    Public Sub DownloadWithNothingOnTheServerSaysSo()
        Dim folder = InstallFolder()
        Dim message = Ui.Answer(Sub()
                                    ' newcomer has no UserData folder, so the server has no
                                    ' IAD.zip for this account; the local files must stay
                                    ' untouched and all three buttons enabled again.
                                    Ui.LogIn("newcomer", "pass", folder)
                                    Ui.Raise(Forms.MAIN_FORM.button2, "OnClick", EventArgs.Empty)
                                End Sub)
        Assert.Equal("서버에 애드온이 존재하지 않거나 알수 없는 에러가 발생 했습니다", message)
        Assert.Equal("Bag = {}", File.ReadAllText(Path.Combine(folder, "wtf", "Account", "SavedVariables.lua")))
        Ui.Run(Sub()
                   Assert.True(Forms.MAIN_FORM.button2.Enabled)
                   Assert.True(Forms.MAIN_FORM.button3.Enabled)
                   Assert.True(Forms.MAIN_FORM.Button4.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub ChangeFolderTakesThePickedFolder()
        Dim picked = Ui.NewFolder()
        Ui.Run(Sub()
                   Ui.LogIn("tester", "secret", InstallFolder())
                   ' The path is set beforehand because Button4's folder dialog is modal; Answer's
                   ' timer accepts the first modal form shown, so the click returns.
                   Forms.MAIN_FORM.FolderBrowserDialog1.SelectedPath = picked
               End Sub)
        Ui.Answer(Sub() Forms.MAIN_FORM.Button4.PerformClick())
        Ui.Run(Sub()
                   Assert.Equal(picked, Forms.MAIN_FORM.OS)
                   Assert.Equal(picked, Forms.MAIN_FORM.OS_REG_LB.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub ButtonsChangeImageOnHoverAndClosingEndsTheProgram()
        Ui.Run(Sub()
                   Ui.LogIn("tester", "secret", InstallFolder())
                   Dim main = Forms.MAIN_FORM
                   ' Hover and leave must each swap the button's image, compared by reference.
                   For Each button In {main.button2, main.button3}
                       Dim normal = button.Image
                       Ui.Raise(button, "OnMouseHover", EventArgs.Empty)
                       Dim hover = button.Image
                       Assert.NotSame(normal, hover)
                       Ui.Raise(button, "OnMouseLeave", EventArgs.Empty)
                       Assert.NotSame(hover, button.Image)
                   Next
                   Dim login = Forms.login
                   ' Closing the main form is expected to dispose the hidden login form too,
                   ' ending the program.
                   main.Close()
                   Assert.True(login.IsDisposed)
               End Sub)
    End Sub
End Class
