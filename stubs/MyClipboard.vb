' STAND-IN: under Mono 6.8, My.Computer.Clipboard cannot carry pictures (GetImage gives Nothing
' for a picture this program set; one set by another X program throws ExecutionEngineException).
' This shadows Clipboard with the four members the editor calls, which carry pictures through the
' X clipboard (the CLIPBOARD selection) as PNG with Debian's xclip. Compiled into the editor only.
Namespace My

    Partial Friend Class MyComputer
        Private ReadOnly m_Portapapeles As New PortapapelesX

        Public Shadows ReadOnly Property Clipboard() As PortapapelesX
            Get
                Return m_Portapapeles
            End Get
        End Property
    End Class

    Friend Class PortapapelesX

        ''' <summary>
        ''' Runs xclip on the CLIPBOARD selection. With input it offers that input and returns at
        ''' once (xclip stays in the background to serve it); without, it returns what xclip read,
        ''' empty when xclip failed.
        ''' </summary>
        Private Shared Function Xclip(ByVal argumentos As String, Optional ByVal entrada As Byte() = Nothing) As Byte()
            Dim info As New ProcessStartInfo("xclip", "-selection clipboard " & argumentos)
            info.UseShellExecute = False
            info.RedirectStandardInput = True
            info.RedirectStandardOutput = True
            info.RedirectStandardError = True
            Using p As Process = Process.Start(info)
                If entrada IsNot Nothing Then
                    p.StandardInput.BaseStream.Write(entrada, 0, entrada.Length)
                    p.StandardInput.Close()
                    p.WaitForExit()
                    Return Nothing
                End If
                p.StandardInput.Close()
                Dim salida As New IO.MemoryStream
                ' A selection owned by this program's own window is answered by its UI thread,
                ' which waits here, so xclip is not waited for long.
                Dim lectura As Threading.Tasks.Task = p.StandardOutput.BaseStream.CopyToAsync(salida)
                If Not p.WaitForExit(2000) Then p.Kill()
                lectura.Wait()
                p.WaitForExit()
                Return If(p.ExitCode = 0, salida.ToArray(), New Byte() {})
            End Using
        End Function

        Public Function ContainsImage() As Boolean
            Return Text.Encoding.ASCII.GetString(Xclip("-t TARGETS -o")).Split(ChrW(10)).Contains("image/png")
        End Function

        Public Function GetImage() As Image
            Dim png As Byte() = Xclip("-t image/png -o")
            If png.Length = 0 Then Return Nothing
            Return New Bitmap(New IO.MemoryStream(png))
        End Function

        Public Sub SetImage(ByVal image As Image)
            Using png As New IO.MemoryStream
                image.Save(png, Imaging.ImageFormat.Png)
                Xclip("-t image/png -i", png.ToArray())
            End Using
        End Sub

        Public Sub Clear()
            Xclip("-i", New Byte() {})
        End Sub

    End Class

End Namespace
