' Stand-in for the Internet Transfer ActiveX control (AxInetCtlsObjects.AxInet),
' which can't be had without COM. A plain control that keeps no state;
' OpenURL fetches the URL with an HTTP GET and returns the body as a String.
Namespace AxInetCtlsObjects

    Public Class AxInet
        Inherits System.Windows.Forms.Control

        Public Property OcxState As System.Windows.Forms.AxHost.State

        Public Function OpenURL(ByVal url As String, ByVal dataType As Object) As String
            Using client As New System.Net.WebClient()
                client.Encoding = System.Text.Encoding.UTF8
                Return client.DownloadString(url)
            End Using
        End Function
    End Class
End Namespace
