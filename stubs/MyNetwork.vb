' STAND-IN: Mono's My.Computer.Network.DownloadFile(..., showUI:=True, ...) throws a
' NullReferenceException in its progress dialog. This shadows Network with the same download done
' without that dialog. Compiled into both programs.
Namespace My

    Partial Friend Class MyComputer
        Private ReadOnly m_Red As New RedSinDialogo

        Public Shadows ReadOnly Property Network() As RedSinDialogo
            Get
                Return m_Red
            End Get
        End Property
    End Class

    Friend Class RedSinDialogo
        Inherits Global.Microsoft.VisualBasic.Devices.Network

        Public Shadows Sub DownloadFile(ByVal address As String, ByVal destinationFileName As String, ByVal userName As String, ByVal password As String, ByVal showUI As Boolean, ByVal connectionTimeout As Integer, ByVal overwrite As Boolean)
            MyBase.DownloadFile(address, destinationFileName, userName, password, False, connectionTimeout, overwrite)
        End Sub
    End Class

End Namespace
