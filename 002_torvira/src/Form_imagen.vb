' Holds one editable picture in picClipB, loaded from the clipboard, a file, a template folder or
' a list of captures that Timer1 collects from the clipboard. The user can then zoom, fit, turn,
' mirror, draw an outline into the picture or cut a region from it. The enabled state of
' btnSeleccion, btnRecuadro and btnSeleccionAuto selects the mouse mode, and the mouse handlers
' share the crop fields: MouseDown sets the start, MouseMove sizes and previews, and MouseUp or
' Click does the work. A cut region is placed in a picture box on Form1 and written as a JPEG to
' the temp folder. Guardado records a save so that closing can offer one.
Imports System.Drawing.Imaging
Imports System.IO

Public Class Form_imagen

    ''' <summary>
    ''' Set to True by Guardar and by btnGuardar_Click after a write. FormClosing reads it to decide
    ''' whether to prompt.
    ''' </summary>
    Public Guardado As Boolean
    ''' <summary>
    ''' Name used by the parameterless Guardar and as the starting name in the save dialog.
    ''' </summary>
    Public FileName As String = "SinTitulo"
    Private Const guardadoComo As String = "Guardado como "
    Private selector As Boolean

    'SELECCIONAR ZONA
    Dim cropX As Integer = 0
    ''' <summary>
    ''' With cropX, the corner where a cut drag started, or the top-left of the fixed frame in auto
    ''' mode. MouseMove keeps it at the pointer in that mode.
    ''' </summary>
    Dim cropY As Integer = 0
    ''' <summary>
    ''' Start corner of a drag in outline mode, kept apart from the cut fields so each mode keeps
    ''' its own values.
    ''' </summary>
    Dim cropX2 As Integer = 0
    Dim cropY2 As Integer = 0
    ''' <summary>
    ''' Pointer position minus start, so dragging left or up makes it negative. MouseUp stops on a
    ''' negative width.
    ''' </summary>
    Dim cropWidth As Integer = 0
    Dim cropHeight As Integer = 0
    Dim cropWidth2 As Integer = 0
    Dim cropHeight2 As Integer = 0
    Dim oCropX As Integer = 0
    Dim oCropY As Integer = 0
    ''' <summary>
    ''' The last region that was cut. The same Bitmap object is assigned to Form1's picture box and
    ''' then saved to disk.
    ''' </summary>
    Dim cropBitmap As Bitmap
    Dim cropBitmap2 As Bitmap
    ''' <summary>
    ''' Rebuilt on each MouseDown and MouseEnter. The auto-mode frame in MouseMove is drawn with
    ''' whichever pen was built last, which is the white one after MouseEnter.
    ''' </summary>
    Public cropPen As Pen
    Public cropPenSize As Integer = 2
    Public cropDashStyle As System.Drawing.Drawing2D.DashStyle = Drawing2D.DashStyle.Solid
    Public cropPenColor As Color = Color.Black

    ''' <summary>
    ''' Saves under FileName as PNG. With the default "SinTitulo", ext is empty, so the file gets no
    ''' extension and the message shows none.
    ''' </summary>
    Public Sub Guardar()
        Guardar(FileName, ImageFormat.Png)
    End Sub

    ''' <summary>
    ''' A bare name (GetFileName returns it unchanged) goes to the user's Pictures folder. If that
    ''' file exists, " yyyyMMdd_HHmmss" is added before the extension, so "foto.png" becomes "foto
    ''' &lt;stamp&gt;.png". A name with a folder part is used as given.
    ''' </summary>
    Private Sub Guardar(ByVal nombre As String, ByVal formato As ImageFormat)


        Dim ext As String = IO.Path.GetExtension(nombre)
        If IO.Path.GetFileName(nombre).CompareTo(nombre) = 0 Then
            Dim misImagenes As String = My.Computer.FileSystem.SpecialDirectories.MyPictures
            If Not misImagenes.EndsWith("\") Then misImagenes += "\"
            nombre = misImagenes + nombre
            If IO.File.Exists(nombre) Then
                nombre = String.Concat(misImagenes, IO.Path.GetFileNameWithoutExtension(nombre), " ", DateTime.Now.ToString("yyyyMMdd_HHmmss"), ext)
            End If
        End If
        ' Needs an image in picClipB. Save throws when the image is Nothing.
        picClipB.Image.Save(nombre, formato)

        MsgBox("Imagen guardada como " + ext.ToUpper())
        ' The title shows the final name, which may carry the added timestamp.
        Me.Text = guardadoComo + IO.Path.GetFileName(nombre)
        Guardado = True

    End Sub

    ''' <summary>
    ''' ZoomValue is a percentage of the current image size, so calls compound: 200 followed by 50
    ''' returns roughly the size the image had first. For example, 800x600 at 150 becomes 1200x900.
    ''' </summary>
    Public Sub ZoomImage(ByRef ZoomValue As Integer)
        Dim newbmp As Image = picClipB.Image

        ' calculate image size
        Dim newImgWidth As Integer = Convert.ToInt32(newbmp.Width * ZoomValue) / 100
        ' Both dimensions round to the nearest integer with ties to even. For a width of 333 at
        ' 50, the result is 16650/100 = 166.5, which becomes 166. Width is rounded when the Double
        ' is assigned, height by Convert.ToInt32.
        Dim newImgHeight As Integer = Convert.ToInt32((newbmp.Height * ZoomValue) / 100)

        ' The Bitmap(Image, width, height) constructor does the scaling itself.
        Dim bmpImage As New Bitmap(newbmp, newImgWidth, newImgHeight)
        Dim gr As Graphics = Graphics.FromImage(bmpImage)
        gr.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        gr.Dispose()

        ' load the image
        picClipB.Image = Nothing
        picClipB.Image = bmpImage
        ' The replaced image is disposed only after picClipB holds the new one.
        newbmp.Dispose()

    End Sub
    ''' <summary>
    ''' GetImage returns Nothing when the clipboard holds no bitmap, so callers test ContainsImage
    ''' first.
    ''' </summary>
    Public Function GetWindowCapture() As Image
        Return My.Computer.Clipboard.GetImage
    End Function

    Private Sub Form_imagen_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' The prompt appears only when the user closes the form with a picture in it. Other close
        ' reasons skip it. Answering Yes opens the save dialog, and the form closes even if that
        ' dialog is cancelled.
        If (e.CloseReason = CloseReason.UserClosing) Then
            If Not Guardado And picClipB.Image IsNot Nothing Then
                ' The save handler is called directly. It ignores sender and e, so passing Nothing
                ' is accepted.
                If MessageBox.Show("La imagen no se ha guardado." + vbCrLf + "¿Quieres guardarla?", "Herramientas de imagen", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then btnGuardar_Click(Nothing, Nothing)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Getting focus back ends the capture session that btn_capturas_Click starts, so no more
    ''' clipboard images are collected.
    ''' </summary>
    Private Sub Form_imagen_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        Timer1.Stop()
        Timer1.Enabled = False
    End Sub


    ''' <summary>
    ''' Fills the template combo with the names of the folders directly under "plantillas" in the
    ''' startup folder, without their paths. The combo is cleared first, so it stays empty when the
    ''' folder is missing or unreadable, and any exception gives False.
    ''' </summary>
    Public Function CheckPlantillas() As Boolean
        'comprobar directorio plantillas

        Try
            ToolStripcbo_plantillas.Items.Clear()
            Dim dir As String
            Dim carpetas As String()

            ' Only the folder names are kept. ToolStripcbo_plantillas_SelectedIndexChanged
            ' rebuilds the full path from the same root.
            carpetas = System.IO.Directory.GetDirectories(Application.StartupPath & "\plantillas\", "*.*", SearchOption.TopDirectoryOnly)

            For Each dir In carpetas
                dir = IO.Path.GetFileName(dir)
                ToolStripcbo_plantillas.Items.Add(dir)
            Next

            Return True
        Catch
            Return False
        End Try
    End Function

    Private Sub Form_imagen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        btnDeshacer.Enabled = False
        selector = True
        If My.Computer.Clipboard.ContainsImage Then
            picClipB.SizeMode = PictureBoxSizeMode.Normal
            picClipB.Image = My.Computer.Clipboard.GetImage
            labelInfo.Text = "Imagen recuperada del portapapeles"
            ' In Normal mode the picture box takes the image's pixel size, so panelPic scrolls
            ' over it and mouse coordinates match image pixels.
            picClipB.Size = picClipB.Image.Size
        Else
            labelInfo.Text = "No hay imagen en el portapapeles"
            ' Saving is disabled while there is nothing to save.
            btnGuardar.Enabled = False
        End If
        picClipB.SizeMode = PictureBoxSizeMode.Normal
        btnEncajar.Enabled = True
        btnNormal.Enabled = False

        ' On a working area wider than 1024, Form1 is moved to the right edge and this form takes
        ' the rest of the width and Form1's height. With a working area 1920 wide and Form1 400
        ' wide, this form becomes 1520 wide.
        If My.Computer.Screen.WorkingArea.Width > 1024 Then
            Form1.Location = New Point((Screen.PrimaryScreen.WorkingArea.Right - Form1.Size.Width), Form1.Location.Y)
            Me.Size = New Size(My.Computer.Screen.WorkingArea.Width - Form1.Size.Width, Form1.Size.Height)
        End If

        'plantillas
        If CheckPlantillas() Then
            ' The template list is enabled only when the folder could be read.
            ToolStripcbo_plantillas.Enabled = True
        End If

    End Sub

    Private Sub btnGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGuardar.Click
        ' Unlike Guardar, this reports through labelInfo and leaves FileName and the title
        ' unchanged. Cancelling the dialog leaves Guardado as it was.
        Dim sfd As New SaveFileDialog()
        With sfd
            .Title = "Guardar la captura"
            .FileName = FileName
            .Filter = "PNG|*.png|JPG|*.jpg|JPEG|*.jpeg"
            Dim extension As String
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The format follows the extension typed in the name, not the selected filter. A
                ' name with any other extension is written as PNG, as Guardar does.
                extension = IO.Path.GetExtension(.FileName).ToLower()
                Select Case extension
                    Case ".jpg", ".jpeg"
                        picClipB.Image.Save(.FileName, ImageFormat.Jpeg)
                    Case Else
                        picClipB.Image.Save(.FileName, ImageFormat.Png)
                End Select
                labelInfo.Text = guardadoComo + IO.Path.GetFileName(.FileName)
                Guardado = True
            End If
        End With

    End Sub

    ''' <summary>
    ''' In stretch mode the picture box follows the panel's client size. In Normal mode it keeps the
    ''' image size and the panel scrolls.
    ''' </summary>
    Private Sub panelPic_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles panelPic.Resize
        If picClipB.SizeMode = PictureBoxSizeMode.StretchImage Then
            picClipB.Size = panelPic.ClientSize
        End If
    End Sub

    ''' <summary>
    ''' Same load as Form_imagen_Load, plus re-enabling save and returning to Normal view so that
    ''' box and image sizes match.
    ''' </summary>
    Private Sub btnpegar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnpegar.Click

        If My.Computer.Clipboard.ContainsImage Then
            picClipB.SizeMode = PictureBoxSizeMode.Normal
            picClipB.Image = My.Computer.Clipboard.GetImage
            labelInfo.Text = "Imagen recuperada del portapapeles"
            btnGuardar.Enabled = True
            picClipB.Size = picClipB.Image.Size
            btnEncajar.Enabled = True
            btnNormal.Enabled = False
        Else
            labelInfo.Text = "No hay imagen en el portapapeles"
            btnGuardar.Enabled = False
        End If

    End Sub


    ''' <summary>
    ''' Cut mode (btnSeleccion off) records the start in cropX/cropY with the configurable pen.
    ''' Outline mode (btnRecuadro off) records it in cropX2/cropY2 with the ColorDialog colour at
    ''' width 3, which is the pen MouseUp draws into the image. Refresh clears earlier previews,
    ''' which exist only on screen. Any exception is ignored.
    ''' </summary>
    Private Sub picClipB_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picClipB.MouseDown

        Try

            If e.Button = Windows.Forms.MouseButtons.Left And btnSeleccion.Enabled = False And btnRecuadro.Enabled = True Then
                cropX = e.X
                cropY = e.Y
                cropPen = New Pen(cropPenColor, cropPenSize)
                cropPen.DashStyle = Drawing2D.DashStyle.Solid
                Me.Cursor = Cursors.Hand
                selector = True
                picClipB.Refresh()
            ElseIf e.Button = Windows.Forms.MouseButtons.Left And btnRecuadro.Enabled = False And btnSeleccion.Enabled = True Then
                cropX2 = e.X
                cropY2 = e.Y
                cropPen = New Pen(ColorDialog1.Color, 3)
                cropPen.DashStyle = Drawing2D.DashStyle.Solid
                Me.Cursor = Cursors.Cross
                selector = False
                picClipB.Refresh()
            End If

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Draws a white 440x250 frame at the last frame position. Refresh repaints the box, which
    ''' removes drawings made through CreateGraphics. What remains after entering is a white 2-pixel
    ''' cropPen.
    ''' </summary>
    Private Sub picClipB_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles picClipB.MouseEnter

        If (Not picClipB.Image Is Nothing) Then

            cropPen = New Pen(Color.White, 2)
            cropPen.DashStyle = Drawing2D.DashStyle.Solid
            picClipB.CreateGraphics().DrawRectangle(cropPen, cropX, cropY, 440, 250)
            picClipB.Refresh()

        End If


    End Sub


    ''' <summary>
    ''' Every preview is drawn on screen through CreateGraphics after a Refresh, so it is never part
    ''' of the image. Nothing is drawn while picClipB is empty.
    ''' </summary>
    Private Sub picClipB_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picClipB.MouseMove
        Try
            If Not (picClipB.Image Is Nothing) Then

                ' Auto mode, with only btnSeleccionAuto off: a 440x250 frame, the size
                ' picClipB_Click cuts, follows the pointer and the label shows its position.
                If btnSeleccionAuto.Enabled = False And btnRecuadro.Enabled = True And btnSeleccion.Enabled = True Then
                    cropX = e.X
                    cropY = e.Y
                    ' The previous outline is erased first, then the new one drawn.
                    picClipB.Refresh()
                    Using g As Graphics = picClipB.CreateGraphics()
                        g.DrawRectangle(cropPen, e.X, e.Y, 440, 250)
                    End Using
                    labelInfo.Text = e.X & "," & e.Y
                End If

                ' Cut drag: starting at (100,50) with the pointer at (300,170) gives 200x120. The
                ' area is filled violet while dragging.
                If e.Button = Windows.Forms.MouseButtons.Left And btnSeleccion.Enabled = False And btnRecuadro.Enabled = True Then
                    picClipB.Refresh()
                    cropWidth = e.X - cropX
                    cropHeight = e.Y - cropY
                    labelInfo.Text = "Tamaño captura " & cropWidth & "x" & cropHeight
                    ToolStrip1.Refresh()
                    Using g As Graphics = picClipB.CreateGraphics()
                        g.DrawRectangle(cropPen, cropX, cropY, cropWidth, cropHeight)
                        ' The opaque fill covers the area being selected until the next Refresh.
                        g.FillRectangle(Brushes.Violet, cropX, cropY, cropWidth, cropHeight)
                    End Using
                ElseIf e.Button = Windows.Forms.MouseButtons.Left And btnRecuadro.Enabled = False And btnSeleccion.Enabled = True Then
                    picClipB.Refresh()
                    ' Outline drag: same arithmetic, from cropX2/cropY2.
                    cropWidth2 = e.X - cropX2
                    cropHeight2 = e.Y - cropY2
                    Using g As Graphics = picClipB.CreateGraphics()
                        g.DrawRectangle(cropPen, cropX2, cropY2, cropWidth2, cropHeight2)
                        ' A transparent fill paints nothing, so only the outline shows, as it will
                        ' look once MouseUp draws it.
                        g.FillRectangle(Brushes.Transparent, cropX2, cropY2, cropWidth2, cropHeight2)
                    End Using
                End If

            End If

        Catch ex As Exception
            If Err.Number = 5 Then
                Exit Sub
            End If

        End Try
    End Sub

    Private Sub picClipB_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picClipB.MouseUp

        Me.Cursor = Cursors.Default

        Try

            ' Both widths are checked in either mode, and each keeps its value from the last drag
            ' in its own mode. A zero width, or a zero or negative height, makes a Bitmap
            ' constructor below throw, and the Catch ends the handler without a message.
            If cropWidth < 0 Or cropWidth2 < 0 Then
                Exit Sub
            End If

            'BOTON CORTAR
            If btnSeleccion.Enabled = False And e.Button = Windows.Forms.MouseButtons.Left Then
                ' The rectangle is in picture-box coordinates, not image coordinates.
                Dim cloneRect As New Rectangle(cropX, cropY, cropWidth, cropHeight)
                Dim newClone As Bitmap
                ' Scaling the image to the box size makes box coordinates line up with pixels. In
                ' stretch mode the cut is taken from what is shown on screen, and in Normal mode
                ' the box equals the image, so the cut is 1:1.
                newClone = New Bitmap(picClipB.Image, picClipB.Width, picClipB.Height)
                cropBitmap = New Bitmap(cropWidth, cropHeight)
                Dim imgGraph As Graphics = Graphics.FromImage(cropBitmap)
                imgGraph.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                imgGraph.PixelOffsetMode = Drawing2D.PixelOffsetMode.HighQuality
                imgGraph.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
                ' Copies the source rectangle from newClone to the top-left of cropBitmap.
                imgGraph.DrawImage(newClone, 0, 0, cloneRect, GraphicsUnit.Pixel)
                imgGraph.Dispose()
                newClone.Dispose()

                ' Temp folder with a trailing separator, so the file name can be appended
                ' directly.
                Dim d As String = My.Computer.FileSystem.SpecialDirectories.Temp
                If Not d.EndsWith(IO.Path.DirectorySeparatorChar) Then d += IO.Path.DirectorySeparatorChar

                ' Form1.imgtipoB picks the destination. False goes to pb_tipoI. True goes to
                ' picImgN, where N is the TabControl2 index plus one (0 gives picImg1, 10 gives
                ' picImg11), and the matching label gets a temp path. An index above 10 sets no
                ' picture box.
                If Form1.imgtipoB = False Then
                    Form1.pb_tipoI.Image = cropBitmap
                ElseIf Form1.imgtipoB = True Then
                    If Form1.TabControl2.SelectedIndex = 0 Then
                        Form1.picImg1.Image = cropBitmap
                        Form1.lbl_Img1.Text = d + "cap_" + DateTime.Now.ToString("yyyyMMddHHmmss") + ".jpg"
                    ElseIf Form1.TabControl2.SelectedIndex = 1 Then
                        Form1.picImg2.Image = cropBitmap
                        Form1.lbl_Img2.Text = d + "cap_" + DateTime.Now.ToString("yyyyMMddHHmmss") + ".jpg"
                    ElseIf Form1.TabControl2.SelectedIndex = 2 Then
                        Form1.picImg3.Image = cropBitmap
                        Form1.lbl_Img3.Text = d + "cap_" + DateTime.Now.ToString("yyyyMMddHHmmss") + ".jpg"
                    ElseIf Form1.TabControl2.SelectedIndex = 3 Then
                        Form1.picImg4.Image = cropBitmap
                        Form1.lbl_Img4.Text = d + "cap_" + DateTime.Now.ToString("yyyyMMddHHmmss") + ".jpg"
                    ElseIf Form1.TabControl2.SelectedIndex = 4 Then
                        Form1.picImg5.Image = cropBitmap
                        Form1.lbl_Img5.Text = d + "cap_" + DateTime.Now.ToString("yyyyMMddHHmmss") + ".jpg"
                    ElseIf Form1.TabControl2.SelectedIndex = 5 Then
                        Form1.picImg6.Image = cropBitmap
                        Form1.lbl_Img6.Text = d + "cap_" + DateTime.Now.ToString("yyyyMMddHHmmss") + ".jpg"
                    ElseIf Form1.TabControl2.SelectedIndex = 6 Then
                        Form1.picImg7.Image = cropBitmap
                        Form1.lbl_Img7.Text = d + "cap_" + DateTime.Now.ToString("yyyyMMddHHmmss") + ".jpg"
                    ElseIf Form1.TabControl2.SelectedIndex = 7 Then
                        Form1.picImg8.Image = cropBitmap
                        Form1.lbl_Img8.Text = d + "cap_" + DateTime.Now.ToString("yyyyMMddHHmmss") + ".jpg"
                    ElseIf Form1.TabControl2.SelectedIndex = 8 Then
                        Form1.picImg9.Image = cropBitmap
                        Form1.lbl_Img9.Text = d + "cap_" + DateTime.Now.ToString("yyyyMMddHHmmss") + ".jpg"
                    ElseIf Form1.TabControl2.SelectedIndex = 9 Then
                        Form1.picImg10.Image = cropBitmap
                        Form1.lbl_Img10.Text = d + "cap_" + DateTime.Now.ToString("yyyyMMddHHmmss") + ".jpg"
                    ElseIf Form1.TabControl2.SelectedIndex = 10 Then
                        Form1.picImg11.Image = cropBitmap
                        Form1.lbl_Img11.Text = d + "cap_" + DateTime.Now.ToString("yyyyMMddHHmmss") + ".jpg"
                    End If

                End If

                labelInfo.Text = "Tamaño captura " & cropWidth & "x" & cropHeight


                ' Names follow cap_yyyyMMddHHmmss.jpg in the temp folder, so two cuts in the same
                ' second share a name and the later one overwrites the earlier. Each path here
                ' comes from its own call to DateTime.Now.
                Form1.ruta_imagenI_nueva = d + "cap_" + DateTime.Now.ToString("yyyyMMddHHmmss") + ".jpg"

                cropBitmap.Save(Form1.ruta_imagenI_nueva, ImageFormat.Jpeg)

                'BOTON SELECCIONADO
            ElseIf btnRecuadro.Enabled = False And e.Button = Windows.Forms.MouseButtons.Left Then
                ' Outline mode draws the rectangle into a copy scaled to the box. In stretch mode
                ' the stored image takes the panel's size from then on.
                Dim Newimage As New Bitmap(picClipB.Image, picClipB.Width, picClipB.Height)
                Dim bmp As New Bitmap(Newimage)
                Dim gr As Graphics = Graphics.FromImage(bmp)
                Dim r As New Pen(ColorDialog1.Color, 3)
                gr.DrawRectangle(r, cropX2, cropY2, cropWidth2, cropHeight2)
                gr.Dispose()
                r.Dispose()
                Newimage.Dispose()
                picClipB.Image = bmp

                ' Undo reloads the picture from the clipboard, which still holds the picture as it
                ' was before the outline.
                btnDeshacer.Enabled = True
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Uses the same panel margins as Form_imagen_Resize, so change both together. The picture box
    ''' goes back to the image's pixel size.
    ''' </summary>
    Private Sub btnNormal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNormal.Click
        picClipB.SizeMode = PictureBoxSizeMode.Normal
        btnEncajar.Enabled = True
        btnNormal.Enabled = False
        panelPic.AutoScroll = True
        panelPic.Size = New System.Drawing.Size(Me.Size.Width - 11, Me.Size.Height - 108)
        panelPic.Location = New System.Drawing.Point(0, 50)
        If picClipB.Image IsNot Nothing Then picClipB.Size = picClipB.Image.Size
    End Sub

    ''' <summary>
    ''' Fits the image to the panel. panelPic_Resize keeps it fitted while in this mode.
    ''' </summary>
    Private Sub btnEncajar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEncajar.Click
        picClipB.SizeMode = PictureBoxSizeMode.StretchImage
        picClipB.Size = panelPic.ClientSize
        btnEncajar.Enabled = False
        btnNormal.Enabled = True
    End Sub


    ''' <summary>
    ''' Modes: btnSeleccion off means a cut drag, btnRecuadro off means an outline drag,
    ''' btnSeleccionAuto off means a fixed-frame cut on click. Each handler disables its own button
    ''' and enables the other two.
    ''' </summary>
    Private Sub btnSeleccion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccion.Click
        btnSeleccion.Enabled = False
        btnSeleccionAuto.Enabled = True
        btnRecuadro.Enabled = True
        selector = True
    End Sub

    ''' <summary>
    ''' Outline mode also enables btnColor, which chooses the outline colour.
    ''' </summary>
    Private Sub btnRecuadro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRecuadro.Click
        btnRecuadro.Enabled = False
        btnSeleccion.Enabled = True
        btnSeleccionAuto.Enabled = True
        btnColor.Enabled = True
        selector = False
    End Sub

    ''' <summary>
    ''' Restores whatever the clipboard holds now. If nothing else has written to it, that is the
    ''' last picture loaded, because every load path reads from or writes to the clipboard. With no
    ''' image on the clipboard the box is emptied.
    ''' </summary>
    Private Sub btnDeshacer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeshacer.Click
        picClipB.Image = My.Computer.Clipboard.GetImage
    End Sub


    Private Sub btnColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnColor.Click
        ' The result is not checked. Cancelling keeps the previous colour, which MouseDown and
        ' MouseUp read in outline mode.
        ColorDialog1.ShowDialog()
    End Sub


    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        Dim OpenFD As New OpenFileDialog
        OpenFD.Filter = "Imágenes soportadas | *.jpg;*.jpeg;*.png"
        OpenFD.ShowDialog()
        ' Cancelling leaves FileNames empty, so nothing is loaded.
        If OpenFD.FileNames.Length > 0 Then
            ' Copied into a new Bitmap: libgdiplus draws a JPEG read straight from a file blank
            ' at its own size.
            picClipB.Image = New Bitmap(Image.FromFile(OpenFD.FileName))
            If picClipB.Image Is Nothing Then
            Else
                ' Copying to the clipboard makes this picture the one btnDeshacer restores.
                My.Computer.Clipboard.SetImage(picClipB.Image)
            End If

            ' Normal view at the file's pixel size.
            picClipB.Size = picClipB.Image.Size
            picClipB.SizeMode = PictureBoxSizeMode.Normal
            labelInfo.Text = "Imagen: " & OpenFD.FileName
        End If

    End Sub

    ''' <summary>
    ''' Every 500 ms while capturing, a clipboard image is saved as a JPEG in the temp folder and
    ''' its path is added to the capture list. These names have a space after "cap_", so they never
    ''' match the cut files.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        Dim dr As String = My.Computer.FileSystem.SpecialDirectories.Temp
        If My.Computer.Clipboard.ContainsImage = True Then
            If Not dr.EndsWith(IO.Path.DirectorySeparatorChar) Then dr += IO.Path.DirectorySeparatorChar

            Dim f As String = dr + "cap_ " + DateTime.Now.ToString("yyyyMMddHHmmss") + ".jpg"
            GetWindowCapture.Save(f, ImageFormat.Jpeg)
            ToolStripcbo_capturas.Items.Add(f)

        End If

        ' Clearing on every tick keeps one clipboard image from being saved twice. Two images in
        ' the same second still share a file name and give duplicate list entries.
        My.Computer.Clipboard.Clear()
    End Sub

    Private Sub VoltearHorizontalmenteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VoltearHorizontalmenteToolStripMenuItem.Click
        If Not picClipB.Image Is Nothing Then
            ' RotateFlip changes the bitmap in place, so the picture box must be refreshed to show
            ' it. A flip with no turn leaves a drawn bitmap unchanged under libgdiplus, so the
            ' mirror is made of turns that work.
            picClipB.Image.RotateFlip(RotateFlipType.Rotate90FlipX)
            ' A turn followed by a flip equals the flip followed by the opposite turn, so this
            ' second turn cancels the first and only the horizontal flip remains.
            picClipB.Image.RotateFlip(RotateFlipType.Rotate90FlipNone)
            picClipB.Refresh()
        End If
    End Sub

    Private Sub VoltearVerticalmenteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VoltearVerticalmenteToolStripMenuItem.Click
        If Not (picClipB.Image Is Nothing) Then
            ' A vertical mirror, made of turns (a flip with no turn does nothing under libgdiplus).
            picClipB.Image.RotateFlip(RotateFlipType.Rotate270FlipX)
            ' 270 degrees plus a flip, then 90 more, nets to a 180-degree turn with a horizontal
            ' flip, which is a vertical mirror.
            picClipB.Image.RotateFlip(RotateFlipType.Rotate90FlipNone)
            picClipB.Refresh()
        End If
    End Sub

    Private Sub Girar90ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Girar90ToolStripMenuItem.Click
        If Not (picClipB.Image Is Nothing) Then
            ' Turns clockwise in place. The box keeps its old size until btnNormal sets it to the
            ' turned image.
            picClipB.Image.RotateFlip(RotateFlipType.Rotate90FlipNone)
            picClipB.Refresh()
        End If
    End Sub

    Private Sub Girar180ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Girar180ToolStripMenuItem.Click
        If Not (picClipB.Image Is Nothing) Then
            picClipB.Image.RotateFlip(RotateFlipType.Rotate180FlipNone)
            picClipB.Refresh()
        End If
    End Sub

    Private Sub btnSeleccionAuto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionAuto.Click
        ' Auto mode is left by enabling it again. This button's own click only switches the other
        ' two back on.
        btnRecuadro.Enabled = True
        btnSeleccion.Enabled = True
        btnSeleccionAuto.Enabled = False
    End Sub

    Private Sub picClipB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picClipB.Click

        ' Click follows MouseUp. In auto mode both other mode buttons are on, so MouseUp does
        ' nothing and only this handler cuts. The frame is fixed at 440x250 at the last pointer
        ' position set by MouseMove.
        If btnSeleccionAuto.Enabled = False Then
            cropWidth = 440
            cropHeight = 250
            Dim cloneRect As New Rectangle(cropX, cropY, cropWidth, cropHeight)
            Dim newClone As Bitmap
            ' Same scaling to box coordinates as the cut in picClipB_MouseUp.
            newClone = New Bitmap(picClipB.Image, picClipB.Width, picClipB.Height)
            cropBitmap = New Bitmap(cropWidth, cropHeight)
            Dim imgGraph As Graphics = Graphics.FromImage(cropBitmap)
            imgGraph.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            imgGraph.PixelOffsetMode = Drawing2D.PixelOffsetMode.HighQuality
            imgGraph.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
            imgGraph.DrawImage(newClone, 0, 0, cloneRect, GraphicsUnit.Pixel)

            Dim d As String = My.Computer.FileSystem.SpecialDirectories.Temp
            If Not d.EndsWith(IO.Path.DirectorySeparatorChar) Then d += IO.Path.DirectorySeparatorChar

            ' Same destination choice by imgtipoB and the TabControl2 index as in
            ' picClipB_MouseUp.
            If Form1.imgtipoB = False Then
                Form1.pb_tipoI.Image = cropBitmap
            ElseIf Form1.imgtipoB = True Then
                If Form1.TabControl2.SelectedIndex = 0 Then
                    Form1.picImg1.Image = cropBitmap
                    Form1.lbl_Img1.Text = d + "cap_" + DateTime.Now.ToString("yyyyMMddHHmmss") + ".jpg"
                ElseIf Form1.TabControl2.SelectedIndex = 1 Then
                    Form1.picImg2.Image = cropBitmap
                    Form1.lbl_Img2.Text = d + "cap_" + DateTime.Now.ToString("yyyyMMddHHmmss") + ".jpg"
                ElseIf Form1.TabControl2.SelectedIndex = 2 Then
                    Form1.picImg3.Image = cropBitmap
                    Form1.lbl_Img3.Text = d + "cap_" + DateTime.Now.ToString("yyyyMMddHHmmss") + ".jpg"
                ElseIf Form1.TabControl2.SelectedIndex = 3 Then
                    Form1.picImg4.Image = cropBitmap
                    Form1.lbl_Img4.Text = d + "cap_" + DateTime.Now.ToString("yyyyMMddHHmmss") + ".jpg"
                ElseIf Form1.TabControl2.SelectedIndex = 4 Then
                    Form1.picImg5.Image = cropBitmap
                    Form1.lbl_Img5.Text = d + "cap_" + DateTime.Now.ToString("yyyyMMddHHmmss") + ".jpg"
                ElseIf Form1.TabControl2.SelectedIndex = 5 Then
                    Form1.picImg6.Image = cropBitmap
                    Form1.lbl_Img6.Text = d + "cap_" + DateTime.Now.ToString("yyyyMMddHHmmss") + ".jpg"
                ElseIf Form1.TabControl2.SelectedIndex = 6 Then
                    Form1.picImg7.Image = cropBitmap
                    Form1.lbl_Img7.Text = d + "cap_" + DateTime.Now.ToString("yyyyMMddHHmmss") + ".jpg"
                ElseIf Form1.TabControl2.SelectedIndex = 7 Then
                    Form1.picImg8.Image = cropBitmap
                    Form1.lbl_Img8.Text = d + "cap_" + DateTime.Now.ToString("yyyyMMddHHmmss") + ".jpg"
                ElseIf Form1.TabControl2.SelectedIndex = 8 Then
                    Form1.picImg9.Image = cropBitmap
                    Form1.lbl_Img9.Text = d + "cap_" + DateTime.Now.ToString("yyyyMMddHHmmss") + ".jpg"
                ElseIf Form1.TabControl2.SelectedIndex = 9 Then
                    Form1.picImg10.Image = cropBitmap
                    Form1.lbl_Img10.Text = d + "cap_" + DateTime.Now.ToString("yyyyMMddHHmmss") + ".jpg"
                ElseIf Form1.TabControl2.SelectedIndex = 10 Then
                    Form1.picImg11.Image = cropBitmap
                    Form1.lbl_Img11.Text = d + "cap_" + DateTime.Now.ToString("yyyyMMddHHmmss") + ".jpg"
                End If
            End If

            labelInfo.Text = "Tamaño captura " & cropWidth & "x" & cropHeight

            Form1.ruta_imagenI_nueva = d + "cap_" + DateTime.Now.ToString("yyyyMMddHHmmss") + ".jpg"
            ' Both Form1 paths get the cap_ timestamp pattern, each from its own DateTime.Now
            ' call.
            Form1.ruta_imagenB_nueva = d + "cap_" + DateTime.Now.ToString("yyyyMMddHHmmss") + ".jpg"

            cropBitmap.Save(Form1.ruta_imagenI_nueva, ImageFormat.Jpeg)

        End If

    End Sub


    Private Sub Form_imagen_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' recalcular todos los controles
        panelPic.AutoScroll = True
        ' The panel starts 50 pixels down and is 11 pixels narrower and 108 shorter than the form.
        ' btnNormal_Click uses the same numbers.
        panelPic.Size = New System.Drawing.Size(Me.Size.Width - 11, Me.Size.Height - 108)
        panelPic.Location = New System.Drawing.Point(0, 50)
    End Sub

    ''' <summary>
    ''' Starts capture collection. Both forms are minimized, and the clipboard is cleared first so
    ''' an older image is not saved on the first tick. Timer1 then checks every 500 ms until this
    ''' form gets focus again.
    ''' </summary>
    Private Sub btn_capturas_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_capturas.Click

        ToolStripcbo_capturas.Enabled = True
        Me.WindowState = FormWindowState.Minimized
        Form1.WindowState = FormWindowState.Minimized

        My.Computer.Clipboard.Clear()
        Timer1.Enabled = True
        Timer1.Interval = 500
        Timer1.Start()

    End Sub

    Private Sub ToolStripcbo_capturas_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripcbo_capturas.SelectedIndexChanged

        Try

            ' The capture is copied into a new Bitmap, replaces the picture and goes to the
            ' clipboard, so undo returns to it. Any error is shown in full in a message box.
            If ToolStripcbo_capturas.SelectedIndex <> 1000 Then
                ' Image.FromFile keeps the file open until the image is disposed. Captures are
                ' JPEGs, which libgdiplus draws blank unless copied into a new Bitmap.
                picClipB.Image = New Bitmap(Image.FromFile(ToolStripcbo_capturas.SelectedItem.ToString()))
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetImage(picClipB.Image)
            End If

        Catch ex As Exception
            MsgBox("Error: " & ex.ToString, MsgBoxStyle.Critical, "ERROR")
        End Try


    End Sub

    Private Sub ToolStripbtn_descargar_plantilla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripbtn_descargar_plantilla.Click
        ' Opens Form_plantillas.
        Form_plantillas.Show()

    End Sub

    Private Sub ToolStripcbo_plantillas_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripcbo_plantillas.SelectedIndexChanged
        Try

            Dim imagenPlantilla As String
            ToolStripcbo_imgplantilla.Items.Clear()

            ' Lists every PNG in the chosen template folder and all its subfolders, with full
            ' paths. The image list is enabled only when this succeeds and is disabled after an
            ' error.
            For Each imagenPlantilla In My.Computer.FileSystem.GetFiles(Application.StartupPath + "\plantillas\" + ToolStripcbo_plantillas.SelectedItem.ToString(), Microsoft.VisualBasic.FileIO.SearchOption.SearchAllSubDirectories, "*.png")
                ToolStripcbo_imgplantilla.Items.Add(imagenPlantilla)
            Next

            ToolStripcbo_imgplantilla.Enabled = True
        Catch ex As Exception
            MsgBox("Error: " & ex.ToString, MsgBoxStyle.Critical, "ERROR")
            ToolStripcbo_imgplantilla.Enabled = False

        End Try

    End Sub


    Private Sub ToolStripcbo_imgplantilla_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripcbo_imgplantilla.SelectedIndexChanged
        Try
            If ToolStripcbo_capturas.SelectedIndex <> 1000 Then
                ' Unlike opened files and captures, the template is shown as read by
                ' Image.FromFile, without a copy into a new Bitmap. It is also put on the
                ' clipboard for undo, and the box is sized to it.
                picClipB.Image = Image.FromFile(ToolStripcbo_imgplantilla.SelectedItem.ToString())
                If picClipB.Image Is Nothing Then
                Else
                    My.Computer.Clipboard.SetImage(picClipB.Image)
                End If

                picClipB.Size = picClipB.Image.Size
                picClipB.SizeMode = PictureBoxSizeMode.Normal
                labelInfo.Text = "Imagen: " & ToolStripcbo_imgplantilla.SelectedItem.ToString()
            End If
        Catch ex As Exception
            MsgBox("Error: " & ex.ToString, MsgBoxStyle.Critical, "ERROR")
        End Try

    End Sub

End Class
