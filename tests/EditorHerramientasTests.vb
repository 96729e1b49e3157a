Imports System.Reflection
Imports torvira
Imports tests.EditorModuloTests

Public Class EditorHerramientasTests

    ''' <summary>
    ''' Read through My.Forms on each use, so after the form is disposed the next access gets a new
    ''' instance rather than the disposed one.
    ''' </summary>
    Private Shared ReadOnly Property Herramientas As Form_imagen
        Get
            Return torvira.My.MyProject.Forms.Form_imagen
        End Get
    End Property

    ''' <summary>
    ''' Makes a white picture with its top-left quarter red. For 600x400 the red covers x 0–299 and
    ''' y 0–199, so flips and turns can be told apart by sampling corners.
    ''' </summary>
    Private Shared Function Dibujo(ByVal ancho As Integer, ByVal alto As Integer) As Bitmap
        Dim b As New Bitmap(ancho, alto)
        Using g As Graphics = Graphics.FromImage(b)
            g.Clear(Color.White)
            g.FillRectangle(Brushes.Red, 0, 0, ancho \ 2, alto \ 2)
        End Using
        Return b
    End Function

    ''' <summary>The colour of a pixel of the picture shown in the image tools.</summary>
    Private Shared Function Pixel(ByVal x As Integer, ByVal y As Integer) As Integer
        ' ToArgb gives an Integer that compares directly with values such as Color.Red.ToArgb().
        ' The cast needs picClipB to hold a Bitmap.
        Return CType(Herramientas.picClipB.Image, Bitmap).GetPixel(x, y).ToArgb()
    End Function

    ''' <summary>Opens the image tools from the I tab with a picture opened from a file.</summary>
    Private Shared Sub AbrirConImagen()
        AbrirModulo(Editor, CopiaDelModulo())
        Cargar(Editor.opt_i)
        ' With the clipboard empty, the tools open with no picture from it, so the file opened
        ' next is what they show.
        torvira.My.MyProject.Computer.Clipboard.Clear()
        Editor.btn_editarimagen.PerformClick()
        Procesar()
        ' The third toolbar button opens a file dialog, and Dialogos types this path into it. The
        ' 600x400 size is what the tests below measure against.
        Dim archivo As String = Temporal("ab", ".png")
        Dibujo(600, 400).Save(archivo, Imaging.ImageFormat.Png)
        Dialogos.Responder(archivo)
        Herramientas.ToolStripButton3.PerformClick()
    End Sub

    <Fact>
    Public Sub AyudaComoEmpezarDescargaElPdfEnAyuda()
        Ejecutar(Sub()
                     ' The PDF is deleted first, so finding it afterwards shows that this click
                     ' downloaded it.
                     Dim pdf As String = Path.Combine(Application.StartupPath, "ayuda", "comoempezareditor.pdf")
                     If File.Exists(pdf) Then File.Delete(pdf)
                     ' A server that takes a moment to answer, as over an ordinary network.
                     Using New Kappaweb(300)
                         Editor.Show()
                         ' With no answers queued, any message box raised during the download is
                         ' recorded and closed with OK instead of blocking the UI thread.
                         Dialogos.Responder()
                         Editor.CómoEmpezarToolStripMenuItem.PerformClick()
                     End Using
                     ' Checked after the server has stopped, because PerformClick returns only
                     ' when the download has finished.
                     Assert.StartsWith("%PDF", File.ReadAllText(pdf))
                 End Sub)
    End Sub

    <Fact>
    Public Sub LaComprobacionDeConexionPasaPorElServidor()
        Ejecutar(Sub()
                     Using New Kappaweb()
                         ' IsOnline is true only while requests reach the local content server.
                         ' After Dispose the process is killed, and DefaultWebProxy still points
                         ' at its dead port, so the check fails.
                         Assert.True(Editor.IsOnline())
                     End Using
                     Assert.False(Editor.IsOnline())
                     ' The failed connection raises one message box, which is recorded and closed
                     ' with OK. Single also asserts it was the only one.
                     Dialogos.Responder()
                     Editor.DudasSugerenciasYFallosToolStripMenuItem.PerformClick()
                     Assert.StartsWith("Falló la conexión a internet.", Dialogos.Mensajes.Single())
                 End Sub)
    End Sub

    <Fact>
    Public Sub LasHerramientasSeAbrenJuntoAlEditorYLoSiguen()
        Ejecutar(Sub()
                     AbrirConImagen()
                     Assert.True(Herramientas.Visible)
                     ' The tools sit flush left of the editor and follow it. For example, an
                     ' editor at Left 500 with tools 300 wide gives 200; after the 30 move it
                     ' gives 230, with the same Top.
                     Assert.Equal(Editor.Left - Herramientas.Width, Herramientas.Left)
                     Editor.Left += 30
                     Procesar()
                     Assert.Equal(Editor.Left - Herramientas.Width, Herramientas.Left)
                     Assert.Equal(Editor.Top, Herramientas.Top)
                 End Sub)
    End Sub

    <Fact>
    Public Sub AbrirAjustarLaImagen()
        Ejecutar(Sub()
                     AbrirConImagen()
                     ' The picture opens at the file's own size, 600x400.
                     Assert.Equal(New Size(600, 400), Herramientas.picClipB.Image.Size)
                     Herramientas.btnEncajar.PerformClick()
                     Assert.Equal(PictureBoxSizeMode.StretchImage, Herramientas.picClipB.SizeMode)
                     ' Fit switches to StretchImage and sizes the picture box to the panel's
                     ' client area.
                     Assert.Equal(Herramientas.panelPic.ClientSize, Herramientas.picClipB.Size)
                     Herramientas.btnNormal.PerformClick()
                     Assert.Equal(New Size(600, 400), Herramientas.picClipB.Size)
                     ' ZoomImage rescales the image itself, not only the box: at 50, 600x400
                     ' becomes 300x200.
                     Herramientas.ZoomImage(50)
                     Assert.Equal(New Size(300, 200), Herramientas.picClipB.Image.Size)
                 End Sub)
    End Sub

    <Fact>
    Public Sub VoltearYGirarLaImagen()
        Ejecutar(Sub()
                     AbrirConImagen()
                     Herramientas.VoltearHorizontalmenteToolStripMenuItem.PerformClick()
                     ' After the horizontal flip the red quarter spans x 300–599, so (10,10) is
                     ' white and (590,10) is red.
                     Assert.Equal({Color.White.ToArgb(), Color.Red.ToArgb()}, {Pixel(10, 10), Pixel(590, 10)})
                     Herramientas.VoltearVerticalmenteToolStripMenuItem.PerformClick()
                     ' The vertical flip moves the red to the bottom-right, y 200–399, so (590,10)
                     ' turns white and (590,390) red.
                     Assert.Equal({Color.White.ToArgb(), Color.Red.ToArgb()}, {Pixel(590, 10), Pixel(590, 390)})
                     Herramientas.Girar90ToolStripMenuItem.PerformClick()
                     ' A quarter turn swaps the sides to 400x600, and the bottom-right red ends up
                     ' around (10,590).
                     Assert.Equal(New Size(400, 600), Herramientas.picClipB.Image.Size)
                     Assert.Equal(Color.Red.ToArgb(), Pixel(10, 590))
                 End Sub)
    End Sub

    <Fact>
    Public Sub RecortarVaALaImagenDeLaPreguntaIOAlPasoBElegido()
        Ejecutar(Sub()
                     AbrirConImagen()
                     Herramientas.btnSeleccion.PerformClick()
                     Arrastrar(Herramientas.picClipB, 10, 10, 110, 60)
                     Assert.Equal(New Size(100, 50), Editor.pb_tipoI.Image.Size)
                     Assert.True(File.Exists(Editor.ruta_imagenI_nueva))
                     ' From a B step the cut goes to that step's picture, with its file in the label.
                     Cargar(Editor.opt_b)
                     ' The third tab of TabControl2 is selected, and the results are looked for in
                     ' picImg3 and lbl_Img3.
                     Editor.TabControl2.SelectedIndex = 2
                     Editor.btn_Cap_Img1.PerformClick()
                     Procesar()
                     Herramientas.btnSeleccionAuto.PerformClick()
                     ' The pointer is moved to (5,5) before the click, so automatic selection
                     ' works from that point.
                     Raton(Herramientas.picClipB, "OnMouseMove", 5, 5)
                     ' The click leaves the picture in the tools as it is.
                     Dim mostrada As Image = Herramientas.picClipB.Image
                     Raton(Herramientas.picClipB, "OnMouseDown", 5, 5)
                     Raton(Herramientas.picClipB, "OnMouseUp", 5, 5)
                     ' picClipB_Click is invoked by reflection because Raton raises only the
                     ' protected mouse methods, and those do not raise Click.
                     Herramientas.GetType().GetMethod("picClipB_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Herramientas, {Herramientas.picClipB, EventArgs.Empty})
                     Assert.Same(mostrada, Herramientas.picClipB.Image)
                     ' The B step's picture gets a 440x250 image, and its label holds the path of
                     ' a file that exists.
                     Assert.Equal(New Size(440, 250), Editor.picImg3.Image.Size)
                     Assert.True(File.Exists(Editor.lbl_Img3.Text))
                 End Sub)
    End Sub

    <Fact>
    Public Sub RecuadroSeQuemaYDeshacerVuelveAlArchivo()
        Ejecutar(Sub()
                     AbrirConImagen()
                     Herramientas.btnRecuadro.PerformClick()
                     ' The border is burnt into the image in ColorDialog1's colour. (400,150) lies
                     ' on the left edge, and (450,150) is inside and stays white because the red
                     ' quarter ends at x 299.
                     Arrastrar(Herramientas.picClipB, 400, 100, 500, 200)
                     Assert.Equal(Herramientas.ColorDialog1.Color.ToArgb(), Pixel(400, 150))
                     Assert.Equal(Color.White.ToArgb(), Pixel(450, 150))
                     ' Undo reloads the picture from the file, so the border pixel is white again
                     ' and the red corner is untouched.
                     Herramientas.btnDeshacer.PerformClick()
                     Assert.Equal(Color.White.ToArgb(), Pixel(400, 150))
                     Assert.Equal(Color.Red.ToArgb(), Pixel(10, 10))
                 End Sub)
    End Sub

    <Fact>
    Public Sub AbrirConUnaImagenEnElPortapapelesYPegar()
        Ejecutar(Sub()
                     AbrirModulo(Editor, CopiaDelModulo())
                     Cargar(Editor.opt_i)
                     ' With no picture: fit, normal size, and closing ask nothing and do not fail.
                     Herramientas.Dispose()
                     torvira.My.MyProject.Computer.Clipboard.Clear()
                     Editor.btn_editarimagen.PerformClick()
                     Assert.Equal("No hay imagen en el portapapeles", Herramientas.labelInfo.Text)
                     Herramientas.btnEncajar.PerformClick()
                     Herramientas.btnNormal.PerformClick()
                     ' A Yes and a file name are queued in case a save prompt appears. Mensajes
                     ' staying empty shows that closing without a picture asked nothing.
                     Dialogos.Responder(DialogResult.Yes, Temporal("sv", ".png"))
                     Herramientas.Close()
                     Assert.Empty(Dialogos.Mensajes)
                     Dim otra As String = Temporal("pp", ".png")
                     Dibujo(300, 200).Save(otra, Imaging.ImageFormat.Png)
                     ' xclip puts the PNG on the X clipboard from another process, so reopening
                     ' the tools finds it there.
                     AlPortapapeles(otra)
                     Editor.btn_editarimagen.PerformClick()
                     Assert.Equal("Imagen recuperada del portapapeles", Herramientas.labelInfo.Text)
                     Assert.Equal(New Size(300, 200), Herramientas.picClipB.Image.Size)
                     torvira.My.MyProject.Computer.Clipboard.Clear()
                     ' Paste on an emptied clipboard reports no image and keeps the current
                     ' picture.
                     Herramientas.btnpegar.PerformClick()
                     Assert.Equal("No hay imagen en el portapapeles", Herramientas.labelInfo.Text)
                     Dibujo(200, 100).Save(otra, Imaging.ImageFormat.Png)
                     AlPortapapeles(otra)
                     Herramientas.btnpegar.PerformClick()
                     Assert.Equal("Imagen recuperada del portapapeles", Herramientas.labelInfo.Text)
                     ' After a paste the picture box itself takes the image's 200x100 size.
                     Assert.Equal(New Size(200, 100), Herramientas.picClipB.Size)
                 End Sub)
    End Sub

    <Fact>
    Public Sub CapturasTomanLasImagenesDelPortapapelesYSeEligen()
        Ejecutar(Sub()
                     AbrirConImagen()
                     Herramientas.btn_capturas.PerformClick()
                     Dim otra As String = Temporal("cp", ".png")
                     Dibujo(300, 200).Save(otra, Imaging.ImageFormat.Png)
                     AlPortapapeles(otra)
                     ' Capture mode collects clipboard pictures. This waits up to 30 rounds of
                     ' Procesar, at least 3 seconds, for the first one to appear.
                     For i As Integer = 1 To 30
                         Procesar()
                         If Herramientas.ToolStripcbo_capturas.Items.Count > 0 Then Exit For
                     Next
                     ' Back in the image tools, the capture ends.
                     Herramientas.GetType().GetMethod("OnGotFocus", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Herramientas, {EventArgs.Empty})
                     Editor.WindowState = FormWindowState.Normal
                     Herramientas.WindowState = FormWindowState.Normal
                     ' The same picture was put on the clipboard once, so the list holds exactly
                     ' one capture.
                     Assert.Single(Herramientas.ToolStripcbo_capturas.Items)
                     Herramientas.ToolStripcbo_capturas.SelectedIndex = 0
                     Assert.Equal(New Size(300, 200), Herramientas.picClipB.Image.Size)
                     Herramientas.btnDeshacer.PerformClick()
                     ' Undo after choosing a capture keeps its 300x200 picture instead of
                     ' returning to the 600x400 file.
                     Assert.Equal(New Size(300, 200), Herramientas.picClipB.Image.Size)
                 End Sub)
    End Sub

    <Fact>
    Public Sub GuardarCapturaSegunLaExtensionYAvisarAlCerrarSinGuardar()
        Ejecutar(Sub()
                     AbrirConImagen()
                     Dim png As String = Temporal("gc", ".png")
                     Dim jpg As String = Path.ChangeExtension(png, ".jpg")
                     Dim otra As String = Path.ChangeExtension(png, ".bmp")
                     For Each archivo As String In {png, jpg, otra}
                         ' Each save dialog is answered with the next path in turn: .png, .jpg,
                         ' then .bmp.
                         Dialogos.Responder(archivo)
                         Herramientas.btnGuardar.PerformClick()
                     Next
                     Assert.Equal(Imaging.ImageFormat.Png, Image.FromFile(png).RawFormat)
                     Assert.Equal(Imaging.ImageFormat.Jpeg, Image.FromFile(jpg).RawFormat)
                     ' Any other extension is written as PNG.
                     Assert.Equal(Imaging.ImageFormat.Png, Image.FromFile(otra).RawFormat)
                     ' Guardado set to False makes Close warn. Answering No closes without saving,
                     ' and the warning text is recorded.
                     Herramientas.Guardado = False
                     Dialogos.Responder(DialogResult.No)
                     Herramientas.Close()
                     Assert.StartsWith("La imagen no se ha guardado.", Dialogos.Mensajes.Single())
                 End Sub)
    End Sub

    <Fact>
    Public Sub PlantillasSeDescarganDelServidorYSeListan()
        Ejecutar(Sub()
                     Dim carpeta As String = Path.Combine(Application.StartupPath, "plantillas")
                     ' The templates folder is emptied and recreated, so only the download can
                     ' fill it.
                     If Directory.Exists(carpeta) Then Directory.Delete(carpeta, True)
                     Directory.CreateDirectory(carpeta)
                     AbrirConImagen()
                     Using New Kappaweb()
                         Herramientas.ToolStripbtn_descargar_plantilla.PerformClick()
                         Procesar()
                         Dim lista As Form_plantillas = torvira.My.MyProject.Forms.Form_plantillas
                         ' The server's template list holds one entry, basicas.zip.
                         Assert.Equal({"basicas.zip"}, lista.lst_plantillas.Items.Cast(Of String))
                         lista.lst_plantillas.SelectedIndex = 0
                         ' Any message box raised by the download is closed with OK.
                         Dialogos.Responder()
                         lista.btn_descargar.PerformClick()
                         lista.Close()
                     End Using
                     ' The downloaded zip is listed without its extension, and choosing it lists
                     ' its two pictures. The first one opens at 440x250.
                     Assert.Equal({"basicas"}, Herramientas.ToolStripcbo_plantillas.Items.Cast(Of String))
                     Herramientas.ToolStripcbo_plantillas.SelectedIndex = 0
                     Assert.Equal(2, Herramientas.ToolStripcbo_imgplantilla.Items.Count)
                     Herramientas.ToolStripcbo_imgplantilla.SelectedIndex = 0
                     Assert.Equal(New Size(440, 250), Herramientas.picClipB.Image.Size)
                 End Sub)
    End Sub

    <Fact>
    Public Sub AcercaDeMuestraTituloYVersionYSeCierra()
        Ejecutar(Sub()
                     Editor.Show()
                     Editor.AcercaDeToolStripMenuItem.PerformClick()
                     Dim acerca As Formabout = torvira.My.MyProject.Forms.Formabout
                     Assert.True(acerca.Visible)
                     Assert.Equal(torvira.My.MyProject.Application.Info.Title, acerca.lbl_titulo.Text)
                     Assert.Equal("Versión " & torvira.My.MyProject.Application.Info.Version.ToString(), acerca.lbl_version.Text)
                     ' The close button hides the form, which the Visible check confirms.
                     acerca.btn_cerrar.PerformClick()
                     Assert.False(acerca.Visible)
                 End Sub)
    End Sub

    <Fact>
    Public Sub CompartirAdmiteSoloZipsDeHastaDosMegas()
        Ejecutar(Sub()
                     Dim compartir As ftpupload = torvira.My.MyProject.Forms.ftpupload
                     compartir.Show()
                     Dim zip As String = CopiaDelModulo()
                     ' The file dialog opened by Button1 is answered with the module zip, and
                     ' accepting it enables upload.
                     Dialogos.Responder(zip)
                     compartir.Button1.PerformClick()
                     Assert.True(compartir.btnUpload.Enabled)
                     ' A second click while the upload runs starts nothing more; it ends in the form's error.
                     Dialogos.Responder()
                     compartir.btnUpload.PerformClick()
                     compartir.btnUpload.PerformClick()
                     ' Waits up to 50 rounds of Procesar for the background worker to finish.
                     For i As Integer = 1 To 50
                         Procesar()
                         If Not compartir.bWorker.IsBusy Then Exit For
                     Next
                     Assert.StartsWith("Error: ", Dialogos.Mensajes.Single())
                     Dim grande As String = Path.ChangeExtension(zip, ".grande.zip")
                     ' New Byte(2097152) makes 2,097,153 bytes, one byte over 2 MB (2,097,152), so
                     ' the size check rejects the file and upload stays disabled.
                     File.WriteAllBytes(grande, New Byte(2097152) {})
                     Dialogos.Responder(grande)
                     compartir.Button1.PerformClick()
                     Assert.StartsWith("Archivo más grande de 2 MBs.", Dialogos.Mensajes.Single())
                     Assert.False(compartir.btnUpload.Enabled)
                     Dim texto As String = Path.ChangeExtension(zip, ".txt")
                     File.WriteAllText(texto, "x")
                     ' The filter is emptied so the dialog accepts a .txt name, and the form's own
                     ' extension check is what rejects it.
                     compartir.newFile.Filter = ""
                     Dialogos.Responder(texto)
                     compartir.Button1.PerformClick()
                     ' Comparing with a one-item array asserts that the ZIP-only warning was the
                     ' only message.
                     Assert.Equal({"Solo se admiten módulos IT Txartela en formato ZIP"}, Dialogos.Mensajes)
                     Assert.False(compartir.btnUpload.Enabled)
                     ' Hidden rather than closed, so the default instance is not disposed.
                     compartir.Hide()
                 End Sub)
    End Sub

End Class
