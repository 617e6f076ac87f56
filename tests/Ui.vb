<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Runs test steps on one thread that owns the forms, as the program's own thread does,
' and answers the modal boxes that a step shows.
Friend Module Ui
    Private ReadOnly Steps As New System.Collections.Concurrent.BlockingCollection(Of Action)
    Private Owner As Thread

    ' The server stand-in, started once for the tests on a new data folder with three accounts.
    Public Server As System.Net.HttpListener
    Public ReadOnly Data As String = StartServer()

    Private Function StartServer() As String
        Dim folder = NewFolder()
        File.WriteAllText(Path.Combine(folder, "accounts.txt"), "tester secret" & vbLf & "newcomer pass" & vbLf & "odd a&b +c#" & vbLf)
        Server = AddonServer.AddonServer.Start(folder, "http://*:80/")
        Return folder
    End Function

    ' Where the server stand-in keeps the id's upload.
    Public Function Stored(ByVal id As String) As String
        Return Path.Combine(Data, "UserData", id, "IAD.zip")
    End Function

    Public Function NewFolder() As String
        Return Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    End Function

    ' Opens a new login form, as the program starts, with the install folder in the registry (none for Nothing).
    Public Sub OpenLogin(ByVal installFolder As String)
        Dim key = "SOFTWARE\Blizzard Entertainment\World of Warcraft"
        Microsoft.Win32.Registry.LocalMachine.DeleteSubKeyTree(key, False)
        If installFolder IsNot Nothing Then Microsoft.Win32.Registry.LocalMachine.CreateSubKey(key).SetValue("InstallPath", installFolder)
        Forms.MAIN_FORM = Nothing
        Forms.login = Nothing
        Forms.login.Show()
    End Sub

    Public Sub LogIn(ByVal id As String, ByVal password As String, ByVal installFolder As String)
        OpenLogin(installFolder)
        Forms.login.ID_TXT.Text = id
        Forms.login.PASSWD_TXT.Text = password
        Forms.login.LOGIN_BNT.PerformClick()
    End Sub

    ' Raises a control's event as Windows Forms does, through its protected On... method.
    Public Sub Raise(ByVal control As Control, ByVal method As String, ByVal e As EventArgs)
        GetType(Control).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, New Object() {e})
    End Sub

    Public Sub Run(ByVal body As Action)
        If Owner Is Nothing Then
            Owner = New Thread(Sub()
                                   For Each s In Steps.GetConsumingEnumerable()
                                       s()
                                   Next
                               End Sub) With {.IsBackground = True}
            Owner.SetApartmentState(ApartmentState.STA)
            Owner.Start()
        End If
        Dim failure As Exception = Nothing
        Using done As New ManualResetEventSlim()
            Steps.Add(Sub()
                          Try
                              body()
                          Catch ex As Exception
                              failure = ex
                          End Try
                          done.Set()
                      End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ' Does the step on the forms' thread and accepts the first modal box it shows; gives that box's text, or Nothing.
    Public Function Answer(ByVal body As Action) As String
        Dim text As String = Nothing
        Run(Sub()
                Dim timer As New System.Windows.Forms.Timer With {.Interval = 100}
                AddHandler timer.Tick, Sub()
                                           Dim box = System.Windows.Forms.Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Modal)
                                           If box Is Nothing OrElse text IsNot Nothing Then Return
                                           Dim message = box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                           text = If(message Is Nothing, box.Text, message.GetValue(box))
                                           If box.AcceptButton IsNot Nothing Then box.AcceptButton.PerformClick() Else box.Close()
                                       End Sub
                timer.Start()
                Try
                    body()
                Finally
                    timer.Dispose()
                End Try
            End Sub)
        Return text
    End Function
End Module
