Imports System.Collections.Concurrent
Imports System.Net
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs every test body on one long-lived UI thread, as the programs run on theirs: the default
''' form instances (My.Forms) belong to the thread that creates them.
''' </summary>
Public Module Ui
    Private ReadOnly cola As New BlockingCollection(Of Action)
    Private hilo As Thread

    Public Sub Ejecutar(ByVal accion As Action)
        SyncLock cola
            If hilo Is Nothing Then
                hilo = New Thread(Sub()
                                      For Each a As Action In cola.GetConsumingEnumerable()
                                          a()
                                      Next
                                  End Sub)
                hilo.IsBackground = True
                hilo.SetApartmentState(ApartmentState.STA)
                hilo.Start()
            End If
        End SyncLock
        Dim fallo As Exception = Nothing
        Dim hecho As New ManualResetEventSlim
        cola.Add(Sub()
                     Try
                         accion()
                         Application.DoEvents()
                     Catch ex As Exception
                         fallo = ex
                     Finally
                         Dialogos.Parar()
                         hecho.Set()
                     End Try
                 End Sub)
        If Not hecho.Wait(30000) Then Throw New TimeoutException("UI thread")
        If fallo IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(fallo).Throw()
    End Sub

    ''' <summary>A new path in the temp folder: prefix, eight random characters, extension.</summary>
    Public Function Temporal(ByVal prefijo As String, ByVal extension As String) As String
        Return Path.Combine(Path.GetTempPath(), prefijo & Guid.NewGuid().ToString("N").Substring(0, 8) & extension)
    End Function

    ''' <summary>Raises a left-button mouse event (OnMouseDown, OnMouseMove, OnMouseUp) on a control.</summary>
    Public Sub Raton(ByVal c As Control, ByVal evento As String, ByVal x As Integer, ByVal y As Integer)
        c.GetType().GetMethod(evento, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)})
    End Sub

    ''' <summary>A left-button drag on a control from one point to another.</summary>
    Public Sub Arrastrar(ByVal c As Control, ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer)
        Raton(c, "OnMouseDown", x1, y1)
        Raton(c, "OnMouseMove", x2, y2)
        Raton(c, "OnMouseUp", x2, y2)
    End Sub

    ''' <summary>Puts a PNG file on the X clipboard from another program (xclip), as a screenshot tool does.</summary>
    Public Sub AlPortapapeles(ByVal png As String)
        Process.Start(New ProcessStartInfo("xclip", "-selection clipboard -t image/png -i """ & png & """") With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}).WaitForExit()
    End Sub

    ''' <summary>The colour shown on screen at a point of a control, once it has painted.</summary>
    Public Function EnPantalla(ByVal c As Control, ByVal x As Integer, ByVal y As Integer) As Color
        c.Refresh()
        Procesar()
        Using b As New Bitmap(1, 1)
            Using g As Graphics = Graphics.FromImage(b)
                g.CopyFromScreen(c.PointToScreen(New Point(x, y)), Point.Empty, New Size(1, 1))
            End Using
            Return b.GetPixel(0, 0)
        End Using
    End Function

    ''' <summary>Lets the form paint and its events run.</summary>
    Public Sub Procesar()
        For i As Integer = 1 To 5
            Application.DoEvents()
            Thread.Sleep(20)
        Next
    End Sub
End Module

''' <summary>
''' Answers the modal dialogs that the next action opens. Mono's message boxes and file dialogs are
''' managed forms in Application.OpenForms: a DialogResult answers the next message box (its text is
''' kept in Mensajes), a String is typed as the file name of the next file dialog and accepted,
''' Nothing cancels it. Message boxes with no answer left are closed with OK.
''' </summary>
Public Module Dialogos
    Public ReadOnly Mensajes As New List(Of String)
    Private ReadOnly respuestas As New Queue(Of Object)
    Private ReadOnly atendidos As New HashSet(Of Form)
    Private WithEvents temporizador As System.Windows.Forms.Timer

    Public Sub Responder(ByVal ParamArray r As Object())
        Mensajes.Clear()
        respuestas.Clear()
        atendidos.Clear()
        For Each x As Object In r
            respuestas.Enqueue(x)
        Next
        If temporizador Is Nothing Then temporizador = New System.Windows.Forms.Timer With {.Interval = 100}
        temporizador.Start()
    End Sub

    Friend Sub Parar()
        If temporizador IsNot Nothing Then temporizador.Stop()
    End Sub

    Private Sub Revisar(ByVal sender As Object, ByVal e As EventArgs) Handles temporizador.Tick
        ' A dialog component reuses its form, so a form counts as answered only while it is shown.
        atendidos.RemoveWhere(Function(x) Not x.Visible)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Modal OrElse atendidos.Contains(f) Then Continue For
            Dim texto As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            If texto IsNot Nothing Then
                atendidos.Add(f)
                Mensajes.Add(CStr(texto.GetValue(f)))
                If respuestas.Count > 0 AndAlso TypeOf respuestas.Peek() Is DialogResult Then
                    f.DialogResult = CType(respuestas.Dequeue(), DialogResult)
                Else
                    f.DialogResult = DialogResult.OK
                End If
            ElseIf respuestas.Count > 0 AndAlso Not TypeOf respuestas.Peek() Is DialogResult Then
                atendidos.Add(f)
                Dim nombre As String = CStr(respuestas.Dequeue())
                If nombre Is Nothing Then
                    f.DialogResult = DialogResult.Cancel
                Else
                    Dim combo As ComboBox = Controles(f).OfType(Of ComboBox).First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown)
                    combo.Text = nombre
                    CType(f.AcceptButton, Button).PerformClick()
                End If
            ElseIf respuestas.Count = 0 AndAlso f.GetType().Assembly Is GetType(Form).Assembly Then
                ' An unexpected dialog (an error report, say) is recorded and closed, not waited on.
                atendidos.Add(f)
                Mensajes.Add(f.Text)
                f.DialogResult = DialogResult.Cancel
            End If
        Next
    End Sub

    Public Function Controles(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(h) {h}.Concat(Controles(h)))
    End Function
End Module

''' <summary>Starts the content-server stand-in on a free port and sends the test's requests through it.</summary>
Public Class Kappaweb
    Implements IDisposable
    Public ReadOnly Puerto As Integer
    Private ReadOnly proceso As Process
    Private ReadOnly relevo As Sockets.TcpListener

    Public Sub New()
        Dim l As New Sockets.TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Puerto = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        proceso = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(Application.StartupPath, "kappaweb.exe") & """ " & Puerto) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        proceso.StandardOutput.ReadLine()
        WebRequest.DefaultWebProxy = New WebProxy("127.0.0.1", Puerto)
    End Sub

    ''' <summary>
    ''' The same, reached through a relay that holds each request back demora milliseconds, as a server
    ''' across an ordinary network answers.
    ''' </summary>
    Public Sub New(ByVal demora As Integer)
        Me.New()
        relevo = New Sockets.TcpListener(IPAddress.Loopback, 0)
        relevo.Start()
        Dim hiloRelevo As New Thread(Sub()
                                        Do
                                            Try
                                                Using cliente As Sockets.TcpClient = relevo.AcceptTcpClient(), servidor As New Sockets.TcpClient("127.0.0.1", Puerto)
                                                    Dim lector As New StreamReader(cliente.GetStream(), Text.Encoding.ASCII)
                                                    Dim peticion As String = ""
                                                    Dim linea As String
                                                    Do
                                                        linea = lector.ReadLine()
                                                        peticion &= linea & vbCrLf
                                                    Loop Until String.IsNullOrEmpty(linea)
                                                    Thread.Sleep(demora)
                                                    Dim bytes As Byte() = Text.Encoding.ASCII.GetBytes(peticion)
                                                    servidor.GetStream().Write(bytes, 0, bytes.Length)
                                                    servidor.GetStream().CopyTo(cliente.GetStream())
                                                End Using
                                            Catch ex As IOException
                                            Catch ex As Exception
                                                Exit Do
                                            End Try
                                        Loop
                                    End Sub) With {.IsBackground = True}
        hiloRelevo.Start()
        WebRequest.DefaultWebProxy = New WebProxy("127.0.0.1", CType(relevo.LocalEndpoint, IPEndPoint).Port)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If relevo IsNot Nothing Then relevo.Stop()
        proceso.Kill()
        proceso.WaitForExit()
    End Sub
End Class
