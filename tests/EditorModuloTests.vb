Imports torvira

Public Class EditorModuloTests

    ''' <summary>
    ''' Each call returns the form's default instance from My.Forms, so tests and helpers all work
    ''' on the same Form1 object while it stays open.
    ''' </summary>
    Friend Shared ReadOnly Property Editor As Form1
        Get
            Return torvira.My.MyProject.Forms.Form1
        End Get
    End Property

    ''' <summary>A copy of the sample module under a name of its own, so each test unpacks anew.</summary>
    Friend Shared Function CopiaDelModulo() As String
        ' The sample module lies under www beside the test executable. It is only ever copied
        ' here, never opened in place.
        Dim origen As String = Path.Combine(Application.StartupPath, "www", "kappamodulos.example", "it-txartela", "itkappa", "modulos", "ofimatica.zip")
        Dim carpeta As String = Temporal("tv", "")
        Directory.CreateDirectory(carpeta)
        ' The zip takes the name of the folder made for it. The editor's copy in editar goes by
        ' that name, as the first test checks.
        Dim destino As String = Path.Combine(carpeta, Path.GetFileName(carpeta) & ".zip")
        File.Copy(origen, destino)
        Return destino
    End Function

    ''' <summary>
    ''' The zip path handed to Dialogos.Responder is the file that btn_examinar opens.
    ''' </summary>
    Friend Shared Sub AbrirModulo(ByVal f As Form1, ByVal zip As String)
        f.Show()
        Procesar()
        Dialogos.Responder(zip)
        f.btn_examinar.PerformClick()
        Procesar()
    End Sub

    <Fact>
    Public Sub AbrirModuloLoCopiaYDescomprimeEnEditar()
        Ejecutar(Sub()
                     Dim zip As String = CopiaDelModulo()
                     AbrirModulo(Editor, zip)
                     Dim nombre As String = Path.GetFileNameWithoutExtension(zip)
                     ' Opening copies the zip into the editar folder next to the executable under
                     ' the same file name, and the path box ends on the unpacked theme XML.
                     Assert.True(File.Exists(Path.Combine(Application.StartupPath, "editar", nombre & ".zip")))
                     Assert.EndsWith("ofimatica_tema1.xml", Editor.txt_ruta.Text)
                     Assert.Equal("Módulo ofimatica", Editor.txt_nombre_mod.Text)
                     Assert.Equal("Ane", Editor.txt_autor_mod.Text)
                     ' Button2, the load button that Cargar clicks, is usable once a module is
                     ' open.
                     Assert.True(Editor.Button2.Enabled)
                     ' A module without a settings file opens too, with empty name and author.
                     Dim sinConfiguracion As String = Temporal("sc", ".zip")
                     Using z As New Ionic.Zip.ZipFile()
                         ' A zip holding only a project folder with a _tema1 XML is enough to
                         ' count as a module. The name, author and lbl_config_mod, which otherwise
                         ' holds the settings file path, then stay empty.
                         z.AddEntry("project/prueba_tema1.xml", "<course />")
                         z.Save(sinConfiguracion)
                     End Using
                     AbrirModulo(Editor, sinConfiguracion)
                     Assert.EndsWith("prueba_tema1.xml", Editor.txt_ruta.Text)
                     Assert.Equal({"", "", ""}, {Editor.txt_nombre_mod.Text, Editor.txt_autor_mod.Text, Editor.lbl_config_mod.Text})
                 End Sub)
    End Sub

    Friend Shared Function Xml() As XmlDocument
        Dim d As New XmlDocument
        ' The file is read again on every call, so checks see what the editor wrote to disk, not
        ' what it holds in memory.
        d.Load(Editor.archivoXML)
        Return d
    End Function

    Friend Shared Function Pregunta(ByVal id As String) As XmlNode
        ' The id goes straight into the XPath, so it must not contain a quote. SelectSingleNode
        ' gives Nothing when no question has that id.
        Return Xml().SelectSingleNode("/course/module/level/question[@id='" & id & "']")
    End Function

    ''' <summary>Checks all four answers and saves, then none and saves; correctas follows.</summary>
    Friend Shared Sub TodasYNinguna(ByVal casillas As CheckBox(), ByVal guardar As Button, ByVal id As String)
        For Each marcadas As Boolean In {True, False}
            For Each c As CheckBox In casillas
                c.Checked = marcadas
            Next
            guardar.PerformClick()
            ' With all four boxes ticked the value is 1-2-3-4. With none ticked the attribute is
            ' still there but empty.
            Assert.Equal(If(marcadas, "1-2-3-4", ""), Pregunta(id).FirstChild.Attributes("correctas").Value)
        Next
    End Sub

    ''' <summary>
    ''' Takes an attribute off the first step of question rota, which then can be neither shown nor
    ''' saved; picking or saving it leaves no file open, so question buena still saves after each.
    ''' </summary>
    Friend Shared Sub UnaRotaNoImpideGuardarOtra(ByVal atributo As String, ByVal combo As ComboBox, ByVal guardar As Button, ByVal rota As String, ByVal buena As String)
        Dim d As XmlDocument = Xml()
        ' Only the first camino of the broken question loses the attribute; every other question
        ' keeps it.
        d.SelectSingleNode("//question[@id='" & rota & "']/camino").Attributes.RemoveNamedItem(atributo)
        d.Save(Editor.archivoXML)
        Dialogos.Responder()
        ' Five messages come out, in this order. On the first pass, picking rota fails and saving
        ' buena succeeds. On the second pass, picking rota fails, saving it fails, and saving
        ' buena succeeds. That gives False, True, False, False, True.
        For Each conGuardar As Boolean In {False, True}
            combo.SelectedItem = rota
            If conGuardar Then guardar.PerformClick()
            combo.SelectedItem = buena
            guardar.PerformClick()
        Next
        Assert.Equal({False, True, False, False, True}, Dialogos.Mensajes.Select(Function(m) m = "Guardado correctamente"))
    End Sub

    Friend Shared Sub Cargar(ByVal tipo As RadioButton)
        ' The radio button picks the question type, and Button2 then loads every question of that
        ' type into the matching tab.
        tipo.Checked = True
        Dialogos.Responder()
        Editor.Button2.PerformClick()
        Procesar()
    End Sub

    <Fact>
    Public Sub AbrirUnZipSinProyectoOSinTemaNoEsUnModulo()
        Ejecutar(Sub()
                     ' The first entry has no project folder at all. The second has one, but with
                     ' only a settings file and no theme XML. Both are turned down with the same
                     ' single message.
                     For Each entrada As String In {"otro/a.txt", "project/configuracionDemoM1.xml"}
                         Dim zip As String = Temporal("nm", ".zip")
                         Using z As New Ionic.Zip.ZipFile()
                             z.AddEntry(entrada, "<configuracion />")
                             z.Save(zip)
                         End Using
                         Editor.Show()
                         Dialogos.Responder(zip)
                         Editor.btn_examinar.PerformClick()
                         Assert.Equal({"El archivo que intentas abrir no es un módulo compatible."}, Dialogos.Mensajes)
                     Next
                 End Sub)
    End Sub

    <Fact>
    Public Sub AbrirDeNuevoElMismoModuloAvisaYEditaDesdeEditar()
        Ejecutar(Sub()
                     Dim zip As String = CopiaDelModulo()
                     AbrirModulo(Editor, zip)
                     ' Picked the second time from editar itself: it is not copied onto itself.
                     Dim enEditar As String = Path.Combine(Application.StartupPath, "editar", Path.GetFileName(zip))
                     Dialogos.Responder(enEditar)
                     Editor.btn_examinar.PerformClick()
                     Assert.Single(Dialogos.Mensajes)
                     ' The warning names the existing folder as editar\ followed by the zip name
                     ' without its extension.
                     Assert.StartsWith("Ya existe la carpeta editar\" & Path.GetFileNameWithoutExtension(zip), Dialogos.Mensajes(0))
                     Assert.EndsWith("ofimatica_tema1.xml", Editor.txt_ruta.Text)
                 End Sub)
    End Sub

    <Fact>
    Public Sub CargarPreguntasCMuestraLaPrimera()
        Ejecutar(Sub()
                     AbrirModulo(Editor, CopiaDelModulo())
                     Cargar(Editor.opt_c)
                     ' Questions 1 and 2 are the type C ones in the sample, and question 1 is
                     ' shown first.
                     Assert.Equal({"1", "2"}, Editor.cbo_id.Items.Cast(Of String))
                     Assert.Equal("¿Qué tecla copia?", Editor.txt_pregunta.Text)
                     Assert.Equal("Ctrl+X", Editor.txt_resp3.Text)
                     ' Question 1 has no resp4 attribute, and the missing answer shows as an empty
                     ' box.
                     Assert.Equal("", Editor.txt_resp4.Text)
                     Assert.Equal({True, False, False, False}, {Editor.chk1.Checked, Editor.chk2.Checked, Editor.chk3.Checked, Editor.chk4.Checked})
                     ' The status bar counts the questions loaded for the chosen type.
                     Assert.Equal("2 Preguntas cargadas correctamente", Editor.ts_lbl_estado.Text)
                 End Sub)
    End Sub

    ''' <summary>
    ''' Each row sets question 2's correctas and lists the boxes it should tick. 3 ticks box 3, 2-4
    ''' ticks boxes 2 and 4, 1-2-3-4 ticks all, and 12, two characters without a hyphen, ticks none.
    ''' </summary>
    <Theory>
    <InlineData("3", False, False, True, False)>
    <InlineData("2-4", False, True, False, True)>
    <InlineData("1-2-4", True, True, False, True)>
    <InlineData("1-2-3-4", True, True, True, True)>
    <InlineData("12", False, False, False, False)>
    Public Sub CorrectasMarcaLasCasillasSegunSuLongitud(ByVal correctas As String, ByVal c1 As Boolean, ByVal c2 As Boolean, ByVal c3 As Boolean, ByVal c4 As Boolean)
        Ejecutar(Sub()
                     AbrirModulo(Editor, CopiaDelModulo())
                     Dim d As XmlDocument = Xml()
                     d.SelectSingleNode("//question[@id='2']/camino").Attributes("correctas").Value = correctas
                     d.Save(Editor.archivoXML)
                     Cargar(Editor.opt_c)
                     ' Index 1 is question 2, the second id in the type C combo.
                     Editor.cbo_id.SelectedIndex = 1
                     Assert.Equal({c1, c2, c3, c4}, {Editor.chk1.Checked, Editor.chk2.Checked, Editor.chk3.Checked, Editor.chk4.Checked})
                 End Sub)
    End Sub

    <Fact>
    Public Sub GuardarPreguntaCEscribeTextoRespuestasYCorrectas()
        Ejecutar(Sub()
                     AbrirModulo(Editor, CopiaDelModulo())
                     ' Question 1 (without resp4) second in the file: ids and positions differ.
                     Dim d As XmlDocument = Xml()
                     Dim primera As XmlNode = d.SelectSingleNode("//question[@id='1']")
                     ' InsertAfter with a node already in the document moves the node, putting
                     ' question 1 after question 2.
                     primera.ParentNode.InsertAfter(primera, d.SelectSingleNode("//question[@id='2']"))
                     d.Save(Editor.archivoXML)
                     Cargar(Editor.opt_c)
                     Editor.cbo_id.SelectedItem = "1"
                     Editor.txt_pregunta.Text = "¿Qué atajo copia?"
                     Editor.txt_resp1.Text = "Control+C"
                     Editor.txt_resp4.Text = "Ctrl+Z"
                     Editor.chk2.Checked = True
                     ' Box 1 came ticked from the loaded question, so adding boxes 2 and 4 gives a
                     ' saved value of 1-2-4.
                     Editor.chk4.Checked = True
                     Dialogos.Responder()
                     Editor.btn_guardarcambios.PerformClick()
                     Assert.Equal({"Guardado correctamente"}, Dialogos.Mensajes)
                     Dim q As XmlNode = Pregunta("1")
                     Assert.Equal("¿Qué atajo copia?", q.Attributes("Text").Value)
                     Assert.Equal("Control+C", q.FirstChild.Attributes("resp1").Value)
                     Assert.Equal("Ctrl+Z", q.FirstChild.Attributes("resp4").Value)
                     Assert.Equal("1-2-4", q.FirstChild.Attributes("correctas").Value)
                     ' Question 2 keeps its own resp4, so only the selected question's node was
                     ' written.
                     Assert.Equal("Paint", Pregunta("2").FirstChild.Attributes("resp4").Value)
                     TodasYNinguna({Editor.chk1, Editor.chk2, Editor.chk3, Editor.chk4}, Editor.btn_guardarcambios, "1")
                 End Sub)
    End Sub

    <Fact>
    Public Sub NuevaPreguntaCSeAnadeConIdSiguienteYQuedaElegida()
        Ejecutar(Sub()
                     AbrirModulo(Editor, CopiaDelModulo())
                     Cargar(Editor.opt_c)
                     Dialogos.Responder()
                     Editor.btn_nuevo.PerformClick()
                     Procesar()
                     ' The sample ids run to 6, so the new type C question takes 7. It gets the
                     ' default text pregunta and is selected.
                     Dim q As XmlNode = Pregunta("7")
                     Assert.Equal("C", q.Attributes("type").Value)
                     Assert.Equal("7", Editor.cbo_id.SelectedItem)
                     Assert.Equal("pregunta", Editor.txt_pregunta.Text)
                     ' A question without a type stops the load; a new question is still saved.
                     Dim d As XmlDocument = Xml()
                     ' Question 6 is left without a type, which makes the next load of type C
                     ' questions stop with one error message.
                     d.SelectSingleNode("//question[@id='6']").Attributes.RemoveNamedItem("type")
                     d.Save(Editor.archivoXML)
                     Cargar(Editor.opt_c)
                     Assert.StartsWith("Error al cargar", Dialogos.Mensajes.Single())
                     Editor.btn_nuevo.PerformClick()
                     ' Even after the failed load, the new button appends a question, numbered 8.
                     Assert.NotNull(Pregunta("8"))
                 End Sub)
    End Sub

    <Fact>
    Public Sub GuardarModuloEscribeNombreYAutorDespuesDeNModulo()
        Ejecutar(Sub()
                     AbrirModulo(Editor, CopiaDelModulo())
                     Cargar(Editor.opt_c)
                     ' lbl_config_mod holds the settings file path. The file is overwritten with a
                     ' root holding NModulo and one other attribute, so the attribute order after
                     ' saving can be checked.
                     File.WriteAllText(Editor.lbl_config_mod.Text, "<?xml version=""1.0"" encoding=""UTF-8""?><configuracion NModulo=""x"" Otro=""y"" />")
                     Editor.txt_nombre_mod.Text = "Ofimática básica"
                     Editor.txt_autor_mod.Text = "Miren"
                     Editor.TabControl1.SelectedIndex = 0
                     Procesar()
                     Dialogos.Responder()
                     Editor.btn_guardar_mod.PerformClick()
                     Assert.Equal({"Guardado correctamente"}, Dialogos.Mensajes)
                     Dim config As New XmlDocument
                     config.Load(Editor.lbl_config_mod.Text)
                     Dim raiz As XmlElement = config.DocumentElement
                     ' Autor is inserted right after NModulo, and the other attribute keeps its
                     ' place after it.
                     Assert.Equal({"NModulo", "Autor", "Otro"}, raiz.Attributes.Cast(Of XmlAttribute).Select(Function(a) a.Name))
                     Assert.Equal("Ofimática básica", raiz.GetAttribute("NModulo"))
                     Assert.Equal("Miren", raiz.GetAttribute("Autor"))
                 End Sub)
    End Sub

    <Fact>
    Public Sub EmpaquetarBorraLosViejosYEscribeUnZipQueSeVuelveAAbrir()
        Ejecutar(Sub()
                     AbrirModulo(Editor, CopiaDelModulo())
                     Dim imagenes As String = Path.Combine(Path.GetDirectoryName(Editor.archivoXML), "Imagenes")
                     ' One _viejo file sits in Imagenes itself and one in the theme subfolder.
                     File.WriteAllText(Path.Combine(imagenes, "_viejoa.png"), "x")
                     File.WriteAllText(Path.Combine(imagenes, "ofimatica_tema1", "_viejob.png"), "x")
                     Dim destino As String = Temporal("pk", ".zip")
                     Dialogos.Responder(destino)
                     Editor.ToolStripButton1_pack.PerformClick()
                     Assert.Equal({"Guardado Correctamente"}, Dialogos.Mensajes)
                     ' Packing deletes the _viejo file in Imagenes from disk. The zip holds
                     ' neither _viejo file, and its entries keep the project/ prefix.
                     Assert.False(File.Exists(Path.Combine(imagenes, "_viejoa.png")))
                     Using z As Ionic.Zip.ZipFile = Ionic.Zip.ZipFile.Read(destino)
                         Assert.DoesNotContain(z.EntryFileNames, Function(n) n.Contains("_viejo"))
                         Assert.Contains("project/Imagenes/ofimatica_tema1/i1.png", z.EntryFileNames)
                     End Using
                     ' The packed zip opens as a module again and is unpacked under its own name.
                     AbrirModulo(Editor, destino)
                     Assert.EndsWith("ofimatica_tema1.xml", Editor.txt_ruta.Text)
                     Assert.Contains(Path.GetFileNameWithoutExtension(destino), Editor.txt_ruta.Text)
                 End Sub)
    End Sub

    <Fact>
    Public Sub SalirConUnModuloAbiertoPreguntaYCancelarLoMantiene()
        Ejecutar(Sub()
                     AbrirModulo(Editor, CopiaDelModulo())
                     ' Cancel on the save prompt keeps the form open.
                     Dialogos.Responder(DialogResult.Cancel)
                     Editor.ToolStripButton2_salir.PerformClick()
                     Assert.Equal({"¿Guardar el módulo antes de salir?"}, Dialogos.Mensajes)
                     Assert.True(Editor.Visible)
                     ' Yes, then the save dialog cancelled: the module is not saved, so it stays open.
                     Dialogos.Responder(DialogResult.Yes, Nothing)
                     Editor.ToolStripButton2_salir.PerformClick()
                     Assert.Equal({"¿Guardar el módulo antes de salir?"}, Dialogos.Mensajes)
                     Assert.True(Editor.Visible)
                 End Sub)
    End Sub

End Class
