' Stand-in for two members of Mono's Visual Basic runtime that fail here: My.Computer.Network's
' UploadFile and DownloadFile with showUI True throw inside Mono's progress dialog. This Network
' makes the same transfers without the dialog; its other members are the runtime's own.
Namespace My

    Partial Friend Class MyComputer
        Private ReadOnly TransferNetwork As New MyNetwork()

        Public Shadows ReadOnly Property Network As MyNetwork
            Get
                Return TransferNetwork
            End Get
        End Property
    End Class

    Friend Class MyNetwork
        Inherits Microsoft.VisualBasic.Devices.Network

        Public Shadows Sub UploadFile(ByVal sourceFileName As String, ByVal address As String, ByVal userName As String, ByVal password As String, ByVal showUI As Boolean, ByVal connectionTimeout As Integer, ByVal onUserCancel As FileIO.UICancelOption)
            MyBase.UploadFile(sourceFileName, address, userName, password, False, connectionTimeout, onUserCancel)
        End Sub

        Public Shadows Sub DownloadFile(ByVal address As String, ByVal destinationFileName As String, ByVal userName As String, ByVal password As String, ByVal showUI As Boolean, ByVal connectionTimeout As Integer, ByVal overwrite As Boolean)
            MyBase.DownloadFile(address, destinationFileName, userName, password, False, connectionTimeout, overwrite)
        End Sub
    End Class
End Namespace
