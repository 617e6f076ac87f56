Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Runs test steps on one thread that owns the forms, as the program's own thread does,
' and answers the modal boxes that a step shows.
Friend Module Ui
    Private ReadOnly Steps As New System.Collections.Concurrent.BlockingCollection(Of Action)
    Private Owner As Thread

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
