' Stand-in for one runtime member, compiled into the program: under Mono,
' My.Computer.Network.DownloadFile with showUI True always throws (its progress dialog is never
' built), and a 10 ms connection timeout runs out before Mono's web stack is warm. This Network
' hands each download on to the runtime's own DownloadFile with showUI off and its default timeout.
Namespace My
    Partial Friend Class MyComputer
        Private ReadOnly mobjNetwork As New MyNetwork

        Public Shadows ReadOnly Property Network As MyNetwork
            Get
                Return mobjNetwork
            End Get
        End Property
    End Class

    Friend Class MyNetwork
        Inherits Microsoft.VisualBasic.Devices.Network

        Public Shadows Sub DownloadFile(ByVal address As String, ByVal destinationFileName As String, ByVal userName As String, ByVal password As String, ByVal showUI As Boolean, ByVal connectionTimeout As Integer, ByVal overwrite As Boolean)
            MyBase.DownloadFile(address, destinationFileName, userName, password, False, 100000, overwrite)
        End Sub
    End Class
End Namespace
