Imports torvira
Imports tests.EditorModuloTests

Public Class EditorImagenTests

    ''' <summary>
    ''' Writes a 400 by 250 PNG filled with one named colour to a new path from Temporal and returns
    ''' that path. Tests pass different colours so that successive pictures differ, and so that the
    ''' JPEG test can check the colour on screen.
    ''' </summary>
    Private Shared Function Imagen(ByVal nombreColor As String) As String
        Dim ruta As String = Temporal("img", ".png")
        Using b As New Bitmap(400, 250)
            Using g As Graphics = Graphics.FromImage(b)
                ' Color.FromName knows only the standard colour names and gives an empty colour
                ' for any other, so callers pass names such as Red, Blue or Green.
                g.Clear(Color.FromName(nombreColor))
            End Using
            ' The Using block has already disposed the Graphics here, so the fill is finished
            ' before the bitmap is written.
            b.Save(ruta, Imaging.ImageFormat.Png)
        End Using
        Return ruta
    End Function

    ''' <summary>
    ''' Returns the module's picture folder, Imagenes\ofimatica_tema1 next to the open XML file. The
    ''' relative paths stored in the XML, such as Imagenes/ofimatica_tema1/i1.png, point into this
    ''' same folder.
    ''' </summary>
    Private Shared Function Carpeta() As String
        Return Path.Combine(Path.GetDirectoryName(Editor.archivoXML), "Imagenes", "ofimatica_tema1")
    End Function

    <Fact>
    Public Sub CargarPreguntasIMuestraLaImagenYLasCorrectas()
        Ejecutar(Sub()
                     AbrirModulo(Editor, CopiaDelModulo())
                     Cargar(Editor.opt_i)
                     ' Only questions 3 and 4 of the sample are of type I, so the combo lists
                     ' their ids and question 3 is shown on load.
                     Assert.Equal({"3", "4"}, Editor.cbo_idI.Items.Cast(Of String))
                     Assert.Equal("¿Qué icono es la papelera?", Editor.txt_preguntaI.Text)
                     ' The label keeps the path as the XML stores it, relative and with forward
                     ' slashes. The picture box holds the loaded image at its own size.
                     Assert.Equal("Imagenes/ofimatica_tema1/i1.png", Editor.lbl_ruta_imagenI.Text)
                     Assert.Equal(New Size(400, 250), Editor.pb_tipoI.Image.Size)
                     Assert.Equal({False, True, False, False}, {Editor.chk1I.Checked, Editor.chk2I.Checked, Editor.chk3I.Checked, Editor.chk4I.Checked})
                 End Sub)
    End Sub

    <Fact>
    Public Sub GuardarPreguntaIConImagenNuevaRenombraLaViejaYCopiaLaNueva()
        Ejecutar(Sub()
                     AbrirModulo(Editor, CopiaDelModulo())
                     ' Question 3 without resp4, and question 1 moved last: ids and positions differ.
                     Dim d As XmlDocument = Xml()
                     ' Without resp4, the save has to create the attribute rather than overwrite
                     ' it, and the resp4 check further down depends on that.
                     d.SelectSingleNode("//question[@id='3']/camino").Attributes.RemoveNamedItem("resp4")
                     Dim primera As XmlNode = d.SelectSingleNode("//question[@id='1']")
                     ' AppendChild on a node already in the document moves the node, so question 1
                     ' now comes after the others and no question sits at the position its id
                     ' suggests.
                     primera.ParentNode.AppendChild(primera)
                     d.Save(Editor.archivoXML)
                     Cargar(Editor.opt_i)
                     Dim nueva As String = Imagen("Red")
                     ' The path handed over here is the file that the next btn_rutaI click takes
                     ' as the picked picture.
                     Dialogos.Responder(nueva)
                     Editor.btn_rutaI.PerformClick()
                     Editor.txt_resp4I.Text = "Ninguno"
                     Editor.chk3I.Checked = True
                     Dialogos.Responder()
                     Editor.btn_guardarcambiosI.PerformClick()
                     Assert.Equal({"Guardado correctamente"}, Dialogos.Mensajes)
                     ' Saving a new picture renames the one it replaces by putting _viejo in front
                     ' of its name, so i1.png becomes _viejoi1.png. The new file is copied in
                     ' beside it under its own name.
                     Assert.True(File.Exists(Path.Combine(Carpeta(), "_viejoi1.png")))
                     Assert.True(File.Exists(Path.Combine(Carpeta(), Path.GetFileName(nueva))))
                     Dim q As XmlNode = Pregunta("3")
                     Assert.Equal("Imagenes/ofimatica_tema1/" & Path.GetFileName(nueva), q.Attributes("Image1").Value)
                     Assert.Equal("Ninguno", q.FirstChild.Attributes("resp4").Value)
                     ' Box 2 came ticked from the loaded question and box 3 was ticked here. The
                     ' numbers of the ticked boxes are joined with hyphens in box order, which
                     ' gives 2-3.
                     Assert.Equal("2-3", q.FirstChild.Attributes("correctas").Value)
                     ' A second change renames the picture the first one put in.
                     Dim otra As String = Imagen("Blue")
                     Dialogos.Responder(otra)
                     Editor.btn_rutaI.PerformClick()
                     Dialogos.Responder()
                     Editor.btn_guardarcambiosI.PerformClick()
                     Assert.Equal({"Guardado correctamente"}, Dialogos.Mensajes)
                     ' The second save renames the file the first save copied in, so _viejo goes
                     ' in front of the red picture's file name.
                     Assert.True(File.Exists(Path.Combine(Carpeta(), "_viejo" & Path.GetFileName(nueva))))
                     Assert.Equal("Imagenes/ofimatica_tema1/" & Path.GetFileName(otra), Pregunta("3").Attributes("Image1").Value)
                     ' Question 4 keeps its resp4, which shows that the save wrote only the node
                     ' of question 3.
                     Assert.Equal("Juegos", Pregunta("4").FirstChild.Attributes("resp4").Value)
                     TodasYNinguna({Editor.chk1I, Editor.chk2I, Editor.chk3I, Editor.chk4I}, Editor.btn_guardarcambiosI, "3")
                     UnaRotaNoImpideGuardarOtra("correctas", Editor.cbo_idI, Editor.btn_guardarcambiosI, "4", "3")
                 End Sub)
    End Sub

    <Fact>
    Public Sub NuevaPreguntaIUsaNoimageYNoLaRenombraAlCambiarla()
        Ejecutar(Sub()
                     AbrirModulo(Editor, CopiaDelModulo())
                     Cargar(Editor.opt_i)
                     Dialogos.Responder()
                     Editor.btn_nuevoI.PerformClick()
                     Procesar()
                     Assert.Equal("Imagenes/ofimatica_tema1/noimage.jpg", Pregunta("7").Attributes("Image1").Value)
                     Assert.Equal("7", Editor.cbo_idI.SelectedItem)
                     Dim nueva As String = Imagen("Blue")
                     Dialogos.Responder(nueva)
                     Editor.btn_rutaI.PerformClick()
                     Dialogos.Responder()
                     Editor.btn_guardarcambiosI.PerformClick()
                     ' Unlike i1.png earlier, the placeholder keeps its name when a picture
                     ' replaces it, and no _viejo file appears for it.
                     Assert.True(File.Exists(Path.Combine(Carpeta(), "noimage.jpg")))
                     Assert.False(File.Exists(Path.Combine(Carpeta(), "_viejonoimage.jpg")))
                 End Sub)
    End Sub

    <Fact>
    Public Sub CargarPreguntasBSigueLaCadenaYDibujaLosRecuadros()
        Ejecutar(Sub()
                     AbrirModulo(Editor, CopiaDelModulo())
                     Cargar(Editor.opt_b)
                     ' Questions 5 and 6 are the type B ones. The steps of question 5 fill
                     ' pictures 1 to 3, so picture 4 stays empty.
                     Assert.Equal({"5", "6"}, Editor.cbo_tipoB.Items.Cast(Of String))
                     Assert.Equal("Abre el menú Archivo y pulsa Guardar", Editor.txt_preguntaB.Text)
                     Assert.NotNull(Editor.picImg3.Image)
                     Assert.Null(Editor.picImg4.Image)
                     Assert.Equal("Imagenes/ofimatica_tema1/b3.png", Editor.lbl_Img3.Text)
                     ' The four labels show the third step's box as stored in cxp, cyp, cxg and
                     ' cyg.
                     Assert.Equal({"200", "100", "300", "160"}, {Editor.lbl_cxpImg3.Text, Editor.lbl_cypImg3.Text, Editor.lbl_cxgImg3.Text, Editor.lbl_cygImg3.Text})
                     ' The box from (10,20) to (60,50) is drawn in black on the first picture.
                     Assert.Equal(Color.Black.ToArgb(), CType(Editor.picImg1.Image, Bitmap).GetPixel(10, 35).ToArgb())
                     ' The second question has one step: its Ultimo "si" ends the chain.
                     Editor.cbo_tipoB.SelectedIndex = 1
                     ' Switching to question 6 clears the boxes left over from question 5, so only
                     ' its first picture is filled.
                     Assert.NotNull(Editor.picImg1.Image)
                     Assert.Null(Editor.picImg2.Image)
                 End Sub)
    End Sub

    <Fact>
    Public Sub AnadirUnPasoConRecuadroArrastradoYGuardarPreguntaB()
        Ejecutar(Sub()
                     AbrirModulo(Editor, CopiaDelModulo())
                     Cargar(Editor.opt_b)
                     ' Tab 3 is the fourth step. The picture button acts on the step whose tab is
                     ' selected, so the picked file lands in picImg4 and lbl_Img4.
                     Editor.TabControl2.SelectedIndex = 3
                     Procesar()
                     ' A JPEG larger than the step's box, which shows it from the corner.
                     Dim nueva As String = Temporal("img", ".jpg")
                     ' The green PNG is stretched to 600 by 400 and saved as JPEG, which is larger
                     ' than the 400 by 250 source.
                     Call New Bitmap(Image.FromFile(Imagen("Green")), 600, 400).Save(nueva, Imaging.ImageFormat.Jpeg)
                     Dialogos.Responder(nueva)
                     Editor.btn_Sel_Img1.PerformClick()
                     ' Until the question is saved, the label holds the full path that was picked.
                     ' After the save, the XML holds a relative path into the module folder.
                     Assert.Equal(nueva, Editor.lbl_Img4.Text)
                     Dim visto As Color = EnPantalla(Editor.picImg4, 220, 125)
                     ' JPEG compression shifts colours slightly, so the check asks only for little
                     ' red and much green rather than an exact value.
                     Assert.True(visto.R < 60 And visto.G > 100, visto.ToString())
                     Arrastrar(Editor.picImg4, 120, 90, 20, 30)
                     ' The labels hold 20 and 30 in the first pair and 120 and 90 in the second,
                     ' the reverse of the order in which the points were passed to Arrastrar.
                     Assert.Equal({"20", "30", "120", "90"}, {Editor.lbl_cxpImg4.Text, Editor.lbl_cypImg4.Text, Editor.lbl_cxgImg4.Text, Editor.lbl_cygImg4.Text})
                     Editor.txt_preguntaB.Text = "Guarda el archivo"
                     Dialogos.Responder()
                     Editor.btn_guardarcambiosB.PerformClick()
                     Assert.Equal({"Guardado correctamente"}, Dialogos.Mensajes)
                     Dim caminos As XmlNodeList = Pregunta("5").ChildNodes
                     Assert.Equal(4, caminos.Count)
                     ' Only the new fourth step carries Ultimo si. The third step, which ended the
                     ' chain before, now reads no.
                     Assert.Equal({"no", "no", "no", "si"}, caminos.Cast(Of XmlNode).Select(Function(c) c.Attributes("Ultimo").Value))
                     Assert.Equal({"20", "30", "120", "90"}, {"cxp", "cyp", "cxg", "cyg"}.Select(Function(a) caminos(3).Attributes(a).Value))
                     Assert.Equal("Imagenes/ofimatica_tema1/" & Path.GetFileName(nueva), caminos(2).Attributes("Imagen").Value)
                     ' Saving copies the picked JPEG into the module folder under its own file
                     ' name.
                     Assert.True(File.Exists(Path.Combine(Carpeta(), Path.GetFileName(nueva))))
                     Assert.Equal("Guarda el archivo", Pregunta("5").Attributes("Text").Value)
                     UnaRotaNoImpideGuardarOtra("Ultimo", Editor.cbo_tipoB, Editor.btn_guardarcambiosB, "6", "5")
                 End Sub)
    End Sub

    <Fact>
    Public Sub BorrarElUltimoPasoVuelveALosValoresPorDefecto()
        Ejecutar(Sub()
                     AbrirModulo(Editor, CopiaDelModulo())
                     Cargar(Editor.opt_b)
                     ' Tab 2 is the third step, the last filled one of question 5.
                     Editor.TabControl2.SelectedIndex = 2
                     Editor.btn_borrarimgB.PerformClick()
                     Assert.Null(Editor.picImg3.Image)
                     ' With its picture gone, the box goes back to the default values 5, 8, 32 and
                     ' 30.
                     Assert.Equal({"5", "8", "32", "30"}, {Editor.lbl_cxpImg3.Text, Editor.lbl_cypImg3.Text, Editor.lbl_cxgImg3.Text, Editor.lbl_cygImg3.Text})
                     Dim caminos As XmlNodeList = Pregunta("5").ChildNodes
                     Assert.Equal("", caminos(1).Attributes("Imagen").Value)
                     ' The step before the deleted one now ends the chain. The deleted step's
                     ' Ultimo is left empty rather than set to no.
                     Assert.Equal("si", caminos(1).Attributes("Ultimo").Value)
                     Assert.Equal("", caminos(2).Attributes("Ultimo").Value)
                     ' A step followed by a filled one is not cleared.
                     Editor.TabControl2.SelectedIndex = 0
                     Editor.btn_borrarimgB.PerformClick()
                     ' The first step is followed by a filled second one, so the delete button
                     ' leaves its picture in place.
                     Assert.NotNull(Editor.picImg1.Image)
                 End Sub)
    End Sub

    <Fact>
    Public Sub NuevaPreguntaBSeAnadeConUnCaminoYSinPreguntasBSeAvisa()
        Ejecutar(Sub()
                     AbrirModulo(Editor, CopiaDelModulo())
                     Dim d As XmlDocument = Xml()
                     For Each q As XmlNode In d.SelectNodes("//question[@type='B']")
                         q.ParentNode.RemoveChild(q)
                     Next
                     d.Save(Editor.archivoXML)
                     Cargar(Editor.opt_b)
                     ' With no type B question left, the load shows a single message and nothing
                     ' else.
                     Assert.StartsWith("Ninguna pregunta encontrada.", Dialogos.Mensajes.Single())
                     Dialogos.Responder()
                     Editor.btn_nuevoB.PerformClick()
                     Procesar()
                     Dim nueva As XmlNode = Pregunta("5")
                     Assert.Equal("B", nueva.Attributes("type").Value)
                     ' A new type B question is created with one camino and the placeholder
                     ' picture. With 5 and 6 removed, the highest id left is 4, and the new
                     ' question takes 5.
                     Assert.Equal(1, nueva.ChildNodes.Count)
                     Assert.Equal("Imagenes/ofimatica_tema1/noimage.jpg", nueva.Attributes("Image1").Value)
                     Assert.Equal("5", Editor.cbo_tipoB.SelectedItem)
                 End Sub)
    End Sub

End Class
