' Stand-in for one member of Visual Basic's runtime, compiled into the program: under Mono,
' My.Computer.Network.DownloadFile with showUI True throws NullReferenceException inside the
' runtime's progress dialog. My.Computer.Network here downloads through the runtime's own
' DownloadFile with showUI off, so the program's call stays as it is.
Namespace My
    Partial Friend Class MyComputer
        Private ReadOnly downloads As New DownloadNetwork()

        Public Shadows ReadOnly Property Network() As DownloadNetwork
            Get
                Return downloads
            End Get
        End Property
    End Class

    Friend Class DownloadNetwork
        Inherits Global.Microsoft.VisualBasic.Devices.Network

        Public Shadows Sub DownloadFile(ByVal address As String, ByVal destinationFileName As String, ByVal userName As String, ByVal password As String, ByVal showUI As Boolean, ByVal connectionTimeout As Integer, ByVal overwrite As Boolean)
            MyBase.DownloadFile(address, destinationFileName, userName, password, False, connectionTimeout, overwrite)
        End Sub
    End Class
End Namespace
