Imports System.IO
Imports Ionic.Zip


''' <summary>
''' Backs up, restores and resets the interface, wtf and fonts folders under the folder held in OS,
''' syncing them with a web server through one zip named IAD.zip. The upload path copies those
''' folders into an IAD staging folder and zips it with code page 949 entry names. It rejects
''' archives of 20,000,000 bytes or more, then uploads and shows the server's usage and date
''' replies. The download path fetches the same zip and extracts it over OS, so the archive layout
''' lands back in place. During Save, DotNetZip SaveProgress events drive two bars: STATUS_PB counts
''' entries and ProgressBar2 tracks bytes of the current entry, with Maximum = 1 marking a fresh
''' entry. All work runs on the UI thread, so the handlers force repaints and disable the three
''' action buttons until they finish.
''' </summary>
Public Class MAIN_FORM
    ''' <summary>
    ''' Matches the signature of StepArchiveProgress and StepEntryProgress, so either can re-enter
    ''' itself on the control's thread through Control.Invoke.
    ''' </summary>
    Private Delegate Sub SaveEntryProgress(ByVal e As SaveProgressEventArgs)
    Private _backgroundWorker1 As System.ComponentModel.BackgroundWorker

    ' Not bothering with progress for Extraction.
    Private _saveCanceled As Boolean

    ''' <summary>
    ''' Sums of compressed and uncompressed entry sizes; StepArchiveProgress adds each written
    ''' entry's sizes to them.
    ''' </summary>
    Private _totalBytesAfterCompress As Int64
    Private _totalBytesBeforeCompress As Int64
    ''' <summary>
    ''' _entriesToZip becomes STATUS_PB.Maximum; _progress2MaxFactor is the right-shift count that
    ''' scales the current entry's byte counts into Int32 range for ProgressBar2.
    ''' </summary>
    Private _nFilesCompleted, _progress2MaxFactor, _entriesToZip As Int32

    ''' <summary>
    ''' Root folder that every path in this form is built from; it is set from login at load, from
    ''' the registry, or from the folder dialog.
    ''' </summary>
    Public OS As String
    Public success As String

    Private Sub MAIN_FORM_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        login.Dispose()
        Me.Dispose()
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starts from the folder chosen in login; Button4 can replace it later.
        OS = login.OS
        Me.WebBrowser1.Navigate("http://addon-disk.example/IDisk/html/logo.html")
    End Sub

    Private Sub OS_XP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' When the registry value is missing, the user is told to choose the folder by hand and OS
        ' keeps its current value; otherwise OS becomes the stored install path. Registry value
        ' names are case-insensitive, so InstallPath and installPath read the same value.
        If My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Wow6432Node\Blizzard Entertainment\World of Warcraft", "InstallPath", Nothing) Is Nothing Then
            MsgBox("레지스트리에서 와우 설치 폴더를 찾을 수 없습니다. OS 를 재선택하시거나 수동으로 설정 해 주세요")
        Else
            OS = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Wow6432Node\Blizzard Entertainment\World of Warcraft", "installPath", Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Upload sequence: optional .bak cleanup, a fresh IAD staging copy, zip, size check, upload,
    ''' then the usage labels; PictureBox7_Click runs the same steps with label refreshes.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        button3.Enabled = False
        button2.Enabled = False
        Button4.Enabled = False

        If DEL_BAK_CHK.Checked = True Then
            STATUS_CURRENT_LB.Text = ".bak 파일들을 삭제중입니다"
            ' Searches every subfolder of OS. An IOException, such as a locked file, skips only
            ' that file, so the rest are still removed.
            For Each foundFile As String In My.Computer.FileSystem.GetFiles(OS & "\", FileIO.SearchOption.SearchAllSubDirectories, "*.bak")
                Try
                    My.Computer.FileSystem.DeleteFile(foundFile)
                Catch ex As IOException
                End Try
            Next
        End If

        ' An existing IAD folder is removed whole, so files already deleted from the live folders
        ' don't linger in the backup; CopyDirectory below creates the destination folders it
        ' needs.
        If My.Computer.FileSystem.DirectoryExists(OS & "\IAD") = True Then
            STATUS_CURRENT_LB.Text = "기존의 IAD 파일을 삭제 중입니다"
            STATUS_PB.Value = 20
            My.Computer.FileSystem.DeleteDirectory(OS & "\IAD", FileIO.DeleteDirectoryOption.DeleteAllContents)
        Else
            My.Computer.FileSystem.CreateDirectory(OS & "\IAD")
        End If

        If My.Computer.FileSystem.DirectoryExists(OS & "\interface") = True Then
            STATUS_CURRENT_LB.Text = "Interface 파일을 백업중입니다"
            STATUS_PB.Value = 40
            My.Computer.FileSystem.CopyDirectory(OS & "\interface", OS & "\IAD\interface", True)
        End If

        If My.Computer.FileSystem.DirectoryExists(OS & "\wtf") = True Then
            STATUS_CURRENT_LB.Text = "Wtf 파일을 백업중입니다"
            STATUS_PB.Value = 60
            My.Computer.FileSystem.CopyDirectory(OS & "\wtf", OS & "\IAD\wtf", True)
        End If

        If My.Computer.FileSystem.DirectoryExists(OS & "\fonts") = True Then
            STATUS_CURRENT_LB.Text = "Fonts 파일을 백업중입니다"
            STATUS_PB.Value = 80
            My.Computer.FileSystem.CopyDirectory(OS & "\fonts", OS & "\IAD\fonts", True)
        End If

        ' The name is empty because the path is given at Save. TextWriter.Null drops status text,
        ' and code page 949 encodes entry names, so Korean file names round-trip with the Read
        ' calls that use the same encoding.
        Using zip1 As ZipFile = New ZipFile("", TextWriter.Null, System.Text.Encoding.GetEncoding(949))
            STATUS_CURRENT_LB.Text = "애드온을 압축하는 중입니다"
            ' AddDirectory puts the contents of IAD at the archive root, so entries start with
            ' interface/, wtf/ or fonts/. That is why extracting into OS later puts them back
            ' where they came from.
            zip1.AddDirectory(OS & "\IAD")

            ' For the save progress bars in the GUI form
            _entriesToZip = zip1.EntryFileNames.Count
            ' Must run before Save: it sizes STATUS_PB to one step per entry and sets
            ' ProgressBar2.Maximum to 1, the marker StepEntryProgress reads for a new entry.
            SetProgressBars()
            ' Subscribed before Save because the progress events fire while Save runs.
            AddHandler zip1.SaveProgress, AddressOf zip1_SaveProgress
            zip1.Save(OS & "\IAD.zip")
            zip1.Dispose()
        End Using


        Dim addon_zip As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(OS & "\IAD.zip")

        ' The check uses the file just written. For example, 19,999,999 bytes proceeds to upload,
        ' while 20,000,000 bytes shows the over-limit message.
        If addon_zip.Length < 20000000 Then
            STATUS_CURRENT_LB.Text = "애드온을 업로드하는 중입니다"
            Try
                ' showUI True shows the upload dialog. A user cancel is thrown as an exception
                ' and, like any network failure, lands in the Catch below; the buttons are
                ' re-enabled after it either way.
                My.Computer.Network.UploadFile(OS & "\IAD.zip", "http://addon-disk.example/IDisk/html/file_test.php?id=" & Uri.EscapeDataString(login.ID_TXT.Text), "", "", True, 60, FileIO.UICancelOption.ThrowException)
                STATUS_CURRENT_LB.Text = "업로드가 완료 되었습니다"

                STATUS_PB.Value = 0
                ProgressBar2.Value = 0

                Dim addon_usage As Object
                ' Whatever OpenURL returns is joined into the labels as it is, with no parsing, so
                ' the server's reply becomes the usage and date text.
                addon_usage = AxInet.OpenURL("http://addon-disk.example/IDisk/html/addon.php?mode=du&file=addons&id=" & Uri.EscapeDataString(login.ID_TXT.Text) & "&pw=" & Uri.EscapeDataString(login.PASSWD_TXT.Text), 0)

                Dim last_upload As Object
                last_upload = AxInet.OpenURL("http://addon-disk.example/IDisk/html/addon.php?mode=du&file=update&id=" & Uri.EscapeDataString(login.ID_TXT.Text) & "&pw=" & Uri.EscapeDataString(login.PASSWD_TXT.Text), 0)

                STATUS_ADDON_LB.Text = "애드온 사용 용량 : " & addon_usage
                STATUS_DATE_LB.Text = "마지막 업로드 날짜 : " & last_upload
            Catch ex As Exception
                MsgBox("업로드 중 알수 없는 에러가 발생 했습니다")
            End Try

            button3.Enabled = True
            button2.Enabled = True
            Button4.Enabled = True
        Else
            MsgBox("압축된 애드온의 용량이 20메가를 초과했습니다")
            button3.Enabled = True
            button2.Enabled = True
            Button4.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Download without clearing: the server zip is extracted over the existing folders, so files
    ''' missing from the archive stay on disk.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim e3 As ZipEntry

        button3.Enabled = False
        button2.Enabled = False
        Button4.Enabled = False

        STATUS_CURRENT_LB.Text = "서버에서 파일을 가져오는 중입니다"
        Try
            ' The last argument True overwrites any earlier IAD.zip in OS. A missing file on the
            ' server raises an exception, which goes to the Catch.
            My.Computer.Network.DownloadFile("http://addon-disk.example/IDisk/UserData/" & Uri.EscapeDataString(login.ID_TXT.Text) & "/IAD.zip", OS & "\IAD.zip", "", "", True, 60, True)

            STATUS_CURRENT_LB.Text = "파일의 압축을 해제하는 중입니다"
            Using zip1 As ZipFile = ZipFile.Read(OS & "\IAD.zip", New ReadOptions With {.StatusMessageWriter = TextWriter.Null, .Encoding = System.Text.Encoding.GetEncoding(949)})

                ' One step per entry, so Value reaches Maximum after the last entry; the
                ' increments assume Value starts at 0.
                STATUS_PB.Maximum = zip1.Entries.Count
                For Each e3 In zip1
                    ' OverwriteSilently replaces same-named files without prompting.
                    e3.Extract(OS, ExtractExistingFileAction.OverwriteSilently)
                    STATUS_PB.Value = STATUS_PB.Value + 1
                Next
            End Using

            STATUS_PB.Value = 0
            STATUS_CURRENT_LB.Text = "애드온 설치가 완료 되었습니다"
        Catch ex As Exception
            MsgBox("서버에 애드온이 존재하지 않거나 알수 없는 에러가 발생 했습니다")
        End Try
        button3.Enabled = True
        button2.Enabled = True
        Button4.Enabled = True
    End Sub

    ''' <summary>
    ''' Reset: after a Yes, deletes interface, wtf and fonts under OS. A No leaves everything in
    ''' place and only re-enables the buttons.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        button3.Enabled = False
        button2.Enabled = False
        Button4.Enabled = False

        If MsgBox("정말 정말 정말로 PC의 애드온 관련 자료를 초기화 하시겠습니까??", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            If My.Computer.FileSystem.DirectoryExists(OS & "\interface") = True Then
                My.Computer.FileSystem.DeleteDirectory(OS & "\interface", FileIO.DeleteDirectoryOption.DeleteAllContents)
            End If

            If My.Computer.FileSystem.DirectoryExists(OS & "\wtf") = True Then
                My.Computer.FileSystem.DeleteDirectory(OS & "\wtf", FileIO.DeleteDirectoryOption.DeleteAllContents)
            End If

            If My.Computer.FileSystem.DirectoryExists(OS & "\fonts") = True Then
                My.Computer.FileSystem.DeleteDirectory(OS & "\fonts", FileIO.DeleteDirectoryOption.DeleteAllContents)
            End If
        End If
        button3.Enabled = True
        button2.Enabled = True
        Button4.Enabled = True
    End Sub


    Private Sub Button4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Only OK changes OS; DirectoryInfo.FullName gives the absolute path shown in OS_REG_LB.
        If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim di As New DirectoryInfo(FolderBrowserDialog1.SelectedPath)
            OS_REG_LB.Text = di.FullName
            OS = di.FullName
        End If
    End Sub


    ''' <summary>
    ''' Handles only two event types: the end of an entry steps the archive bar, and byte reads step
    ''' the entry bar. Every other SaveProgress event is ignored.
    ''' </summary>
    Private Sub zip1_SaveProgress(ByVal sender As Object, ByVal e As SaveProgressEventArgs)
        Select Case e.EventType
            'Entry Save 될때 마다 들어오는 부분입니다.
            Case ZipProgressEventType.Saving_AfterWriteEntry
                StepArchiveProgress(e)

            Case ZipProgressEventType.Saving_EntryBytesRead
                StepEntryProgress(e)
        End Select
    End Sub


    Private Sub StepArchiveProgress(ByVal e As SaveProgressEventArgs)
        ' Off the UI thread, the method re-enters itself through Invoke with the same event args;
        ' on the UI thread it does the update.
        If STATUS_PB.InvokeRequired Then
            STATUS_PB.Invoke(New SaveEntryProgress(AddressOf StepArchiveProgress), New Object() {e})
        Else
            If (Not _saveCanceled) Then
                _nFilesCompleted = _nFilesCompleted + 1
                ' Advances by Step, which SetProgressBars sets to 1, so after n entries STATUS_PB
                ' shows n of _entriesToZip.
                STATUS_PB.PerformStep()
                _totalBytesAfterCompress = _totalBytesAfterCompress + e.CurrentEntry.CompressedSize
                _totalBytesBeforeCompress = _totalBytesBeforeCompress + e.CurrentEntry.UncompressedSize
                ' Setting Maximum back to 1 tells StepEntryProgress that the next byte event
                ' belongs to a new entry.
                ProgressBar2.Value = 0
                ProgressBar2.Maximum = 1
                ' Save runs on the UI thread, so the form would not repaint without this forced
                ' Update.
                Me.Update()
            End If

        End If
    End Sub


    ''' <summary>
    ''' Scales the current entry's byte counts into ProgressBar2, which accepts only Int32 values.
    ''' </summary>
    Private Sub StepEntryProgress(ByVal e As SaveProgressEventArgs)
        'work out the progress bar maximum on the first loop through for this entry
        If ProgressBar2.InvokeRequired Then
            ProgressBar2.Invoke(New SaveEntryProgress(AddressOf StepEntryProgress), New Object() {e})
        Else
            If (Not _saveCanceled) Then

                Dim value As Int32

                If ProgressBar2.Maximum = 1 Then
                    ' this is the first time entering the method for this entry
                    Dim max As Int64 = e.TotalBytesToTransfer
                    _progress2MaxFactor = 0
                    ' Halves the total until it fits Int32, counting the halvings. Example:
                    ' 5,000,000,000 becomes 2,500,000,000 and then 1,250,000,000, so Maximum is
                    ' 1,250,000,000 and the factor is 2. A read count of 4,000,000,000 then shifts
                    ' to 1,000,000,000. Totals already within Int32 leave the factor at 0.
                    Do While max > Int32.MaxValue
                        max = max / 2
                        _progress2MaxFactor += 1
                    Loop

                    ' A negative total is turned positive, so Maximum is never set below zero,
                    ' which the ProgressBar rejects.
                    If max < 0 Then
                        max = max * (-1)
                    End If

                    ' An entry whose total is exactly 1 byte leaves Maximum at 1, so this block
                    ' simply runs again on its next event with the same result.
                    ProgressBar2.Maximum = CInt(max)
                End If

                ' Shifting by the same factor used for halving keeps value in proportion to
                ' Maximum. The clamp below keeps Value at or under Maximum if more bytes are
                ' reported than the total.
                value = CInt(e.BytesTransferred >> _progress2MaxFactor)
                ProgressBar2.Value = IIf(value >= ProgressBar2.Maximum, ProgressBar2.Maximum, value)

                Me.Update()

            End If
        End If
    End Sub


    ''' <summary>
    ''' Resets both bars before a Save: STATUS_PB counts entries in steps of 1, and ProgressBar2
    ''' starts at Maximum 1, the new-entry marker.
    ''' </summary>
    Private Sub SetProgressBars()
        ' must always set progress bar from the GUI/UI thread.
        If Me.STATUS_PB.InvokeRequired Then
            Me.STATUS_PB.Invoke(New MethodInvoker(AddressOf SetProgressBars))
        Else
            STATUS_PB.Value = 0
            STATUS_PB.Maximum = Me._entriesToZip
            STATUS_PB.Minimum = 0
            STATUS_PB.Step = 1
            ProgressBar2.Value = 0
            ProgressBar2.Minimum = 0
            ProgressBar2.Maximum = 1
            ProgressBar2.Step = 2
        End If
    End Sub


    ''' <summary>
    ''' Opens the addon board page in a browser window created through COM late binding. Navigate2
    ''' loads the page, and setting Visible shows the window.
    ''' </summary>
    Private Sub PictureBox5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Hstr As String
        Dim Hie As Object

        Hstr = "http://addon-board.example/dataninfo/addonpds/list.php"

        Hie = CreateObject("InternetExplorer.Application")
        Hie.Navigate2(Hstr)
        Hie.Visible = True
    End Sub


    ''' <summary>
    ''' Restore: the download comes first, and interface, wtf and fonts are deleted only after it
    ''' succeeds, so a failed download leaves the current folders untouched; the archive is then
    ''' extracted into OS. Any exception in these steps shows one message and re-enables the
    ''' buttons.
    ''' </summary>
    Private Sub PictureBox6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button2.Click

        button3.Enabled = False
        button2.Enabled = False
        Button4.Enabled = False

        Try
            STATUS_CURRENT_LB.Text = "서버에서 파일을 가져오는 중입니다"
            ' Refresh repaints the label now, because the UI thread stays busy until the handler
            ' returns.
            STATUS_CURRENT_LB.Refresh()
            My.Computer.Network.DownloadFile("http://addon-disk.example/IDisk/UserData/" & Uri.EscapeDataString(login.ID_TXT.Text) & "/IAD.zip", OS & "\IAD.zip", "", "", True, 60, True)

            If My.Computer.FileSystem.DirectoryExists(OS & "\interface") = True Then
                STATUS_CURRENT_LB.Text = "기존의 애드온 파일을 삭제 중입니다"
                STATUS_CURRENT_LB.Refresh()
                My.Computer.FileSystem.DeleteDirectory(OS & "\interface", FileIO.DeleteDirectoryOption.DeleteAllContents)
            End If

            If My.Computer.FileSystem.DirectoryExists(OS & "\wtf") = True Then
                STATUS_CURRENT_LB.Text = "기존의 애드온 파일을 삭제 중입니다"
                STATUS_CURRENT_LB.Refresh()
                My.Computer.FileSystem.DeleteDirectory(OS & "\wtf", FileIO.DeleteDirectoryOption.DeleteAllContents)
            End If

            If My.Computer.FileSystem.DirectoryExists(OS & "\fonts") = True Then
                STATUS_CURRENT_LB.Text = "기존의 애드온 파일을 삭제 중입니다"
                STATUS_CURRENT_LB.Refresh()
                My.Computer.FileSystem.DeleteDirectory(OS & "\fonts", FileIO.DeleteDirectoryOption.DeleteAllContents)
            End If

            STATUS_CURRENT_LB.Text = "파일의 압축을 해제하는 중입니다"
            STATUS_CURRENT_LB.Refresh()

            Dim e3 As ZipEntry
            Using zip1 As ZipFile = ZipFile.Read(OS & "\IAD.zip", New ReadOptions With {.StatusMessageWriter = TextWriter.Null, .Encoding = System.Text.Encoding.GetEncoding(949)})
                ' One step per entry, so Value ends at Maximum just before the reset below.
                STATUS_PB.Maximum = zip1.Entries.Count
                For Each e3 In zip1
                    e3.Extract(OS, ExtractExistingFileAction.OverwriteSilently)
                    STATUS_PB.Value = STATUS_PB.Value + 1
                Next

                STATUS_PB.Value = 0
            End Using
            STATUS_CURRENT_LB.Text = "애드온 설치가 완료 되었습니다"

            button3.Enabled = True
            button2.Enabled = True
            Button4.Enabled = True
        Catch ex As Exception
            MsgBox("서버에 애드온이 존재하지 않거나 알수 없는 에러가 발생 했습니다")
            button3.Enabled = True
            button2.Enabled = True
            Button4.Enabled = True
        End Try

    End Sub


    ''' <summary>
    ''' Upload handler for button3; same sequence as Button2_Click, with Refresh calls so each
    ''' status message paints before its blocking step.
    ''' </summary>
    Private Sub PictureBox7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button3.Click
        STATUS_CURRENT_LB.Text = "애드온 업로드를 준비중입니다"
        STATUS_CURRENT_LB.Refresh()

        button3.Enabled = False
        button2.Enabled = False
        Button4.Enabled = False

        If DEL_BAK_CHK.Checked = True Then
            STATUS_CURRENT_LB.Text = ".bak 파일들을 삭제중입니다"
            STATUS_CURRENT_LB.Refresh()
            For Each foundFile As String In My.Computer.FileSystem.GetFiles(OS & "\", FileIO.SearchOption.SearchAllSubDirectories, "*.bak")
                Try
                    My.Computer.FileSystem.DeleteFile(foundFile)
                Catch ex As IOException
                End Try
            Next
        End If

        STATUS_CURRENT_LB.Text = "기존의 IAD 파일을 삭제 중입니다"
        STATUS_CURRENT_LB.Refresh()

        If My.Computer.FileSystem.DirectoryExists(OS & "\IAD") = True Then
            My.Computer.FileSystem.DeleteDirectory(OS & "\IAD", FileIO.DeleteDirectoryOption.DeleteAllContents)
        Else
            My.Computer.FileSystem.CreateDirectory(OS & "\IAD")
        End If

        If My.Computer.FileSystem.DirectoryExists(OS & "\interface") = True Then
            STATUS_CURRENT_LB.Text = "Interface 파일을 백업중입니다"
            STATUS_CURRENT_LB.Refresh()
            My.Computer.FileSystem.CopyDirectory(OS & "\interface", OS & "\IAD\interface", True)
        End If

        If My.Computer.FileSystem.DirectoryExists(OS & "\wtf") = True Then
            STATUS_CURRENT_LB.Text = "Wtf 파일을 백업중입니다"
            STATUS_CURRENT_LB.Refresh()
            My.Computer.FileSystem.CopyDirectory(OS & "\wtf", OS & "\IAD\wtf", True)
        End If

        ' This message is shown even when there is no fonts folder to copy.
        STATUS_CURRENT_LB.Text = "Fonts 파일을 백업중입니다"
        STATUS_CURRENT_LB.Refresh()

        If My.Computer.FileSystem.DirectoryExists(OS & "\fonts") = True Then
            My.Computer.FileSystem.CopyDirectory(OS & "\fonts", OS & "\IAD\fonts", True)
        End If

        Using zip1 As ZipFile = New ZipFile("", TextWriter.Null, System.Text.Encoding.GetEncoding(949))

            STATUS_CURRENT_LB.Text = "애드온을 압축하는 중입니다"
            STATUS_CURRENT_LB.Refresh()
            zip1.AddDirectory(OS & "\IAD")

            ' For the save progress bars in the GUI form
            _entriesToZip = zip1.EntryFileNames.Count
            SetProgressBars()
            AddHandler zip1.SaveProgress, AddressOf zip1_SaveProgress
            zip1.Save(OS & "\IAD.zip")
            zip1.Dispose()
        End Using


        Dim addon_zip As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(OS & "\IAD.zip")

        ' The same 20,000,000-byte limit as Button2_Click applies to the freshly written zip.
        If addon_zip.Length < 20000000 Then
            STATUS_CURRENT_LB.Text = "애드온을 업로드하는 중입니다"
            Try
                My.Computer.Network.UploadFile(OS & "\IAD.zip", "http://addon-disk.example/IDisk/html/file_test.php?id=" & Uri.EscapeDataString(login.ID_TXT.Text), "", "", True, 60, FileIO.UICancelOption.ThrowException)
                STATUS_CURRENT_LB.Text = "업로드가 완료 되었습니다"

                STATUS_PB.Value = 0
                ProgressBar2.Value = 0

                Dim addon_usage As Object
                addon_usage = AxInet.OpenURL("http://addon-disk.example/IDisk/html/addon.php?mode=du&file=addons&id=" & Uri.EscapeDataString(login.ID_TXT.Text) & "&pw=" & Uri.EscapeDataString(login.PASSWD_TXT.Text), 0)

                Dim last_upload As Object
                last_upload = AxInet.OpenURL("http://addon-disk.example/IDisk/html/addon.php?mode=du&file=update&id=" & Uri.EscapeDataString(login.ID_TXT.Text) & "&pw=" & Uri.EscapeDataString(login.PASSWD_TXT.Text), 0)

                STATUS_ADDON_LB.Text = "애드온 사용 용량 : " & addon_usage
                STATUS_DATE_LB.Text = "마지막 업로드 날짜 : " & last_upload
            Catch ex As Exception
                MsgBox("업로드 중 알수 없는 에러가 발생 했습니다")
            End Try

            button3.Enabled = True
            button2.Enabled = True
            Button4.Enabled = True
        Else
            MsgBox("압축된 애드온의 용량이 20메가를 초과했습니다")
            button3.Enabled = True
            button2.Enabled = True
            Button4.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Same confirm-then-delete reset as Button1_Click; the buttons are disabled while the dialog
    ''' is open.
    ''' </summary>
    Private Sub PictureBox6_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        button3.Enabled = False
        button2.Enabled = False
        Button4.Enabled = False

        If MsgBox("정말 정말 정말로 PC의 애드온 관련 자료를 초기화 하시겠습니까??", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            If My.Computer.FileSystem.DirectoryExists(OS & "\interface") = True Then
                My.Computer.FileSystem.DeleteDirectory(OS & "\interface", FileIO.DeleteDirectoryOption.DeleteAllContents)
            End If

            If My.Computer.FileSystem.DirectoryExists(OS & "\wtf") = True Then
                My.Computer.FileSystem.DeleteDirectory(OS & "\wtf", FileIO.DeleteDirectoryOption.DeleteAllContents)
            End If

            If My.Computer.FileSystem.DirectoryExists(OS & "\fonts") = True Then
                My.Computer.FileSystem.DeleteDirectory(OS & "\fonts", FileIO.DeleteDirectoryOption.DeleteAllContents)
            End If
        End If
        button3.Enabled = True
        button2.Enabled = True
        Button4.Enabled = True
    End Sub


    ''' <summary>
    ''' Opens the same board page as PictureBox5_Click.
    ''' </summary>
    Private Sub PictureBox6_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Hstr As String
        Dim Hie As Object

        Hstr = "http://addon-board.example/dataninfo/addonpds/list.php"

        Hie = CreateObject("InternetExplorer.Application")
        Hie.Navigate2(Hstr)
        Hie.Visible = True
    End Sub

    Private Sub PictureBox5_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Hstr As String
        Dim Hie As Object

        Hstr = "http://addon-board.example/dataninfo/addonpds/list.php"

        Hie = CreateObject("InternetExplorer.Application")
        Hie.Navigate2(Hstr)
        Hie.Visible = True
    End Sub

    ''' <summary>
    ''' Hover and leave swap button3 between its highlighted and normal images; the button2 handlers
    ''' below do the same.
    ''' </summary>
    Private Sub button3_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button3.MouseHover
        button3.Image = My.Resources.IAD_UPLOAD_BNT_p
    End Sub

    Private Sub button3_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button3.MouseLeave
        button3.Image = My.Resources.IAD_UPLOAD_BNT
    End Sub

    Private Sub button2_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button2.MouseHover
        button2.Image = My.Resources.IAD_DOWNLOAD_BNT_p
    End Sub

    Private Sub button2_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button2.MouseLeave
        button2.Image = My.Resources.IAD_DOWNLOAD_BNT
    End Sub
End Class
