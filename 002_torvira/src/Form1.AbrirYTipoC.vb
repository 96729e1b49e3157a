' Lets the user pick a zipped quiz module, unpack it under an "editar" folder next to the program,
' and edit its questions in place. btn_examinar_Click copies and extracts the zip, skipping
' entries that EntradaDentroDe places outside the target folder. It then locates the module's
' "*tema*.xml" file, stores its path in the form field archivoXML, and reads the module name and
' author from a "configuracionDemoM*.xml" file. Choosing an id in cbo_id reloads archivoXML and
' fills the question, answer and check boxes from the matching question element.
' btn_guardarcambios writes those controls back into the same element and saves the file, so
' archivoXML must be set by the browse step before either handler can work.
Imports System.IO
Imports System.Xml
Imports Ionic.Zip

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Declaraciones de rutas en global

#Region "Determinar archivo XML"

    'Desenplegamos las preguntas cuando escogemos una

    Private Sub cbo_id_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo_id.SelectedIndexChanged

        ' Any exception, such as a missing file or a missing required attribute, is reported in a
        ' message box and leaves the fields empty.
        Try
            ' Every field is cleared first, so a question with fewer answers does not keep values
            ' from the one shown before, and an id with no match leaves the form blank.
            txt_pregunta.Text = ""
            txt_resp1.Text = ""
            txt_resp2.Text = ""
            txt_resp3.Text = ""
            txt_resp4.Text = ""
            chk1.Checked = False
            chk2.Checked = False
            chk3.Checked = False
            chk4.Checked = False
            btn_guardarcambios.Enabled = True

            ' Only an index of exactly 5000 skips the load; every other index goes on to read the
            ' file.
            If Not cbo_id.SelectedIndex = 5000 Then

                Dim xmlDoc As New XmlDocument
                Dim Preguntas As XmlNodeList
                Dim RespuestasCorrectas As String

                ' With no resolver, external DTDs and entities are not fetched while loading.
                xmlDoc.XmlResolver = Nothing
                ' The reader is closed as soon as the file is loaded, also when loading fails.
                Using lector As StreamReader = New StreamReader(archivoXML, System.Text.Encoding.GetEncoding("UTF-8"))
                    xmlDoc.Load(lector)
                End Using

                ' Every question element under course/module/level is visited, and each one whose
                ' id matches is copied into the controls.
                Preguntas = xmlDoc.SelectNodes("/course/module/level/question")
                For Each pregunta As XmlNode In Preguntas
                    ' Items.Item returns an Object, so this is a late-bound comparison of the id
                    ' attribute with the selected item.
                    If pregunta.Attributes.GetNamedItem("id").Value = cbo_id.Items.Item(cbo_id.SelectedIndex) Then
                        txt_pregunta.Text = pregunta.Attributes.GetNamedItem("Text").Value
                        ' The answers are attributes of the question's last child node, and resp1
                        ' and resp2 are read without a presence check.
                        txt_resp1.Text = pregunta.LastChild.Attributes.GetNamedItem("resp1").Value
                        txt_resp2.Text = pregunta.LastChild.Attributes.GetNamedItem("resp2").Value
                        ' Presence is tested by searching the last child's serialized XML for the
                        ' text, so resp3 and resp4 are optional and stay blank when absent.
                        If pregunta.LastChild.OuterXml.Contains("resp3") Then
                            txt_resp3.Text = pregunta.LastChild.Attributes.GetNamedItem("resp3").Value
                        End If
                        If pregunta.LastChild.OuterXml.Contains("resp4") Then
                            txt_resp4.Text = pregunta.LastChild.Attributes.GetNamedItem("resp4").Value
                        End If

                        ' correctas holds answer numbers separated by one character, as the save
                        ' handler writes them, for example "1-3".
                        RespuestasCorrectas = pregunta.LastChild.Attributes.GetNamedItem("correctas").Value

                        ' The string's length gives the number of correct answers: 1, 3, 5 or 7
                        ' characters mean one to four. Any other length, including the empty value
                        ' written when no box is checked, leaves every box unchecked. The string
                        ' is compared with numbers through VB conversion.
                        If Len(RespuestasCorrectas) = 1 Then 'Preguntas con 1 respuesta correcta
                            If RespuestasCorrectas = 1 Then
                                chk1.Checked = True
                            ElseIf RespuestasCorrectas = 2 Then
                                chk2.Checked = True
                            ElseIf RespuestasCorrectas = 3 Then
                                chk3.Checked = True
                            ElseIf RespuestasCorrectas = 4 Then
                                chk4.Checked = True
                            End If
                        ElseIf Len(RespuestasCorrectas) = 3 Then 'Pregunta con 2 respuestas
                            ' The characters at positions 1 and 3 are kept and the separator is
                            ' dropped, so "2-4" becomes "24", and each digit then checks its own
                            ' box.
                            RespuestasCorrectas = Mid(RespuestasCorrectas, 1, 1) & Mid(RespuestasCorrectas, 3, 1)
                            If Mid(RespuestasCorrectas, 1, 1) = 1 Then
                                chk1.Checked = True
                            ElseIf Mid(RespuestasCorrectas, 1, 1) = 2 Then
                                chk2.Checked = True
                            ElseIf Mid(RespuestasCorrectas, 1, 1) = 3 Then
                                chk3.Checked = True
                            ElseIf Mid(RespuestasCorrectas, 1, 1) = 4 Then
                                chk4.Checked = True
                            End If
                            ' The boxes are not cleared between the two tests, so the second digit
                            ' adds its box to the one already checked.
                            If Mid(RespuestasCorrectas, 2, 1) = 1 Then
                                chk1.Checked = True
                            ElseIf Mid(RespuestasCorrectas, 2, 1) = 2 Then
                                chk2.Checked = True
                            ElseIf Mid(RespuestasCorrectas, 2, 1) = 3 Then
                                chk3.Checked = True
                            ElseIf Mid(RespuestasCorrectas, 2, 1) = 4 Then
                                chk4.Checked = True
                            End If
                        ElseIf Len(RespuestasCorrectas) = 5 Then 'Pregunta con 3 respuestas
                            ' Three answers: "1-3-4" becomes "134".
                            RespuestasCorrectas = Mid(RespuestasCorrectas, 1, 1) & Mid(RespuestasCorrectas, 3, 1) & Mid(RespuestasCorrectas, 5, 1)
                            If Mid(RespuestasCorrectas, 1, 1) = 1 Then
                                chk1.Checked = True
                            ElseIf Mid(RespuestasCorrectas, 1, 1) = 2 Then
                                chk2.Checked = True
                            ElseIf Mid(RespuestasCorrectas, 1, 1) = 3 Then
                                chk3.Checked = True
                            ElseIf Mid(RespuestasCorrectas, 1, 1) = 4 Then
                                chk4.Checked = True
                            End If
                            If Mid(RespuestasCorrectas, 2, 1) = 1 Then
                                chk1.Checked = True
                            ElseIf Mid(RespuestasCorrectas, 2, 1) = 2 Then
                                chk2.Checked = True
                            ElseIf Mid(RespuestasCorrectas, 2, 1) = 3 Then
                                chk3.Checked = True
                            ElseIf Mid(RespuestasCorrectas, 2, 1) = 4 Then
                                chk4.Checked = True
                            End If
                            If Mid(RespuestasCorrectas, 3, 1) = 1 Then
                                chk1.Checked = True
                            ElseIf Mid(RespuestasCorrectas, 3, 1) = 2 Then
                                chk2.Checked = True
                            ElseIf Mid(RespuestasCorrectas, 3, 1) = 3 Then
                                chk3.Checked = True
                            ElseIf Mid(RespuestasCorrectas, 3, 1) = 4 Then
                                chk4.Checked = True
                            End If
                        ElseIf Len(RespuestasCorrectas) = 7 Then 'Pregunta con 4 respuestas
                            ' Four answers: "1-2-3-4" becomes "1234", which checks all four boxes.
                            RespuestasCorrectas = Mid(RespuestasCorrectas, 1, 1) & Mid(RespuestasCorrectas, 3, 1) & Mid(RespuestasCorrectas, 5, 1) & Mid(RespuestasCorrectas, 7, 1)
                            If Mid(RespuestasCorrectas, 1, 1) = 1 Then
                                chk1.Checked = True
                            ElseIf Mid(RespuestasCorrectas, 1, 1) = 2 Then
                                chk2.Checked = True
                            ElseIf Mid(RespuestasCorrectas, 1, 1) = 3 Then
                                chk3.Checked = True
                            ElseIf Mid(RespuestasCorrectas, 1, 1) = 4 Then
                                chk4.Checked = True
                            End If
                            If Mid(RespuestasCorrectas, 2, 1) = 1 Then
                                chk1.Checked = True
                            ElseIf Mid(RespuestasCorrectas, 2, 1) = 2 Then
                                chk2.Checked = True
                            ElseIf Mid(RespuestasCorrectas, 2, 1) = 3 Then
                                chk3.Checked = True
                            ElseIf Mid(RespuestasCorrectas, 2, 1) = 4 Then
                                chk4.Checked = True
                            End If
                            If Mid(RespuestasCorrectas, 3, 1) = 1 Then
                                chk1.Checked = True
                            ElseIf Mid(RespuestasCorrectas, 3, 1) = 2 Then
                                chk2.Checked = True
                            ElseIf Mid(RespuestasCorrectas, 3, 1) = 3 Then
                                chk3.Checked = True
                            ElseIf Mid(RespuestasCorrectas, 3, 1) = 4 Then
                                chk4.Checked = True
                            End If
                            If Mid(RespuestasCorrectas, 4, 1) = 1 Then
                                chk1.Checked = True
                            ElseIf Mid(RespuestasCorrectas, 4, 1) = 2 Then
                                chk2.Checked = True
                            ElseIf Mid(RespuestasCorrectas, 4, 1) = 3 Then
                                chk3.Checked = True
                            ElseIf Mid(RespuestasCorrectas, 4, 1) = 4 Then
                                chk4.Checked = True
                            End If
                        End If
                    End If
                Next
            End If

        Catch ex As Exception
            ' The full exception text, including the stack trace, is shown.
            MsgBox("Error (cbo_id): " & ex.ToString, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

#End Region

#Region "GUARDAR"

    Private Sub btn_guardarcambios_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_guardarcambios.Click
        Try
            ' guardado is set to False at the start and is not set again in this method.
            guardado = False

            Dim docxml As New XmlDocument
            Dim Preguntas As XmlNodeList
            Dim xmlnewAttribute As XmlAttribute

            docxml.XmlResolver = Nothing
            ' The reader is closed as soon as the file is loaded, so Save can write to the same path
            ' and a failed edit leaves no file open.
            Using lector As StreamReader = New StreamReader(archivoXML, System.Text.Encoding.GetEncoding("UTF-8"))
                docxml.Load(lector)
            End Using

            Preguntas = docxml.SelectNodes("/course/module/level/question")

            For Each pregunta As XmlNode In Preguntas
                ' The match here uses the combo box's text, not its selected item as the load
                ' handler does.
                If pregunta.Attributes.GetNamedItem("id").Value = cbo_id.Text Then
                    ' The indexer returns Nothing when Text is missing, and the resulting
                    ' exception skips Save, so the file is written only when every change
                    ' succeeds.
                    pregunta.Attributes("Text").Value = txt_pregunta.Text


                    pregunta.LastChild.Attributes.GetNamedItem("resp1").Value = txt_resp1.Text
                    pregunta.LastChild.Attributes.GetNamedItem("resp2").Value = txt_resp2.Text

                    'resp3
                    If Not pregunta.LastChild.OuterXml.Contains("resp3") And Not txt_resp3.Text = "" Then

                        ' The new attribute goes on the question being edited, whatever its
                        ' position in the document.
                        ' CreateAttribute gives an attribute with no value, so the value is set
                        ' after it is appended.
                        xmlnewAttribute = docxml.CreateAttribute("resp3")
                        pregunta.LastChild.Attributes.Append(xmlnewAttribute)
                        pregunta.LastChild.Attributes.GetNamedItem("resp3").Value = txt_resp3.Text
                        ' Update only repaints the combo box and does not change the document.
                        cbo_id.Update()
                    Else
                        ' This branch runs when resp3 already exists or the box is empty.
                        ' Non-empty text overwrites the existing attribute. Empty text keeps the
                        ' attribute with an empty value, which loads back as an empty box. When
                        ' both are absent, nothing changes.
                        If Not txt_resp3.Text = "" Then
                            pregunta.LastChild.Attributes.GetNamedItem("resp3").Value = txt_resp3.Text
                        ElseIf pregunta.LastChild.OuterXml.Contains("resp3") Then
                            pregunta.LastChild.Attributes.GetNamedItem("resp3").Value = txt_resp3.Text
                        End If
                    End If

                    'resp4
                    If Not pregunta.LastChild.OuterXml.Contains("resp4") And Not txt_resp4.Text = "" Then

                        ' resp4 follows the same rules as resp3: it is created only when missing
                        ' and the box has text.
                        xmlnewAttribute = docxml.CreateAttribute("resp4")
                        pregunta.LastChild.Attributes.Append(xmlnewAttribute)
                        pregunta.LastChild.Attributes.GetNamedItem("resp4").Value = txt_resp4.Text
                        cbo_id.Update()
                    Else

                        ' An existing resp4 is overwritten, or emptied when the box is blank. The
                        ' attribute itself is never removed.
                        If Not txt_resp4.Text = "" Then
                            pregunta.LastChild.Attributes.GetNamedItem("resp4").Value = txt_resp4.Text
                        ElseIf pregunta.LastChild.OuterXml.Contains("resp4") Then
                            pregunta.LastChild.Attributes.GetNamedItem("resp4").Value = txt_resp4.Text
                        End If

                    End If


                    'resp correctas

                    If chk1.Checked = True And chk2.Checked = False And chk3.Checked = False And chk4.Checked = False Then
                        ' Each of the 16 check-box combinations is written as ascending digits
                        ' joined by hyphens. This matches the length-based parsing in the load
                        ' handler: chk1 and chk3 give "1-3", length 3, which loads back as "13".
                        pregunta.LastChild.Attributes.GetNamedItem("correctas").Value = "1"
                    ElseIf chk1.Checked = False And chk2.Checked = True And chk3.Checked = False And chk4.Checked = False Then
                        pregunta.LastChild.Attributes.GetNamedItem("correctas").Value = "2"
                    ElseIf chk1.Checked = False And chk2.Checked = False And chk3.Checked = True And chk4.Checked = False Then
                        pregunta.LastChild.Attributes.GetNamedItem("correctas").Value = "3"
                    ElseIf chk1.Checked = False And chk2.Checked = False And chk3.Checked = False And chk4.Checked = True Then
                        pregunta.LastChild.Attributes.GetNamedItem("correctas").Value = "4"

                    ElseIf chk1.Checked = True And chk2.Checked = True And chk3.Checked = False And chk4.Checked = False Then
                        pregunta.LastChild.Attributes.GetNamedItem("correctas").Value = "1-2"
                    ElseIf chk1.Checked = True And chk2.Checked = False And chk3.Checked = True And chk4.Checked = False Then
                        pregunta.LastChild.Attributes.GetNamedItem("correctas").Value = "1-3"
                    ElseIf chk1.Checked = True And chk2.Checked = False And chk3.Checked = False And chk4.Checked = True Then
                        pregunta.LastChild.Attributes.GetNamedItem("correctas").Value = "1-4"
                    ElseIf chk1.Checked = False And chk2.Checked = True And chk3.Checked = True And chk4.Checked = False Then
                        pregunta.LastChild.Attributes.GetNamedItem("correctas").Value = "2-3"
                    ElseIf chk1.Checked = False And chk2.Checked = True And chk3.Checked = False And chk4.Checked = True Then
                        pregunta.LastChild.Attributes.GetNamedItem("correctas").Value = "2-4"
                    ElseIf chk1.Checked = False And chk2.Checked = False And chk3.Checked = True And chk4.Checked = True Then
                        pregunta.LastChild.Attributes.GetNamedItem("correctas").Value = "3-4"

                    ElseIf chk1.Checked = True And chk2.Checked = True And chk3.Checked = True And chk4.Checked = False Then
                        pregunta.LastChild.Attributes.GetNamedItem("correctas").Value = "1-2-3"
                    ElseIf chk1.Checked = True And chk2.Checked = True And chk3.Checked = False And chk4.Checked = True Then
                        pregunta.LastChild.Attributes.GetNamedItem("correctas").Value = "1-2-4"
                    ElseIf chk1.Checked = True And chk2.Checked = False And chk3.Checked = True And chk4.Checked = True Then
                        pregunta.LastChild.Attributes.GetNamedItem("correctas").Value = "1-3-4"
                    ElseIf chk1.Checked = False And chk2.Checked = True And chk3.Checked = True And chk4.Checked = True Then
                        pregunta.LastChild.Attributes.GetNamedItem("correctas").Value = "2-3-4"
                    ElseIf chk1.Checked = True And chk2.Checked = True And chk3.Checked = True And chk4.Checked = True Then
                        pregunta.LastChild.Attributes.GetNamedItem("correctas").Value = "1-2-3-4"
                    Else
                        ' No box checked: no correct answer, which loads back with every box empty.
                        pregunta.LastChild.Attributes.GetNamedItem("correctas").Value = ""
                    End If

                End If
            Next


            ' Save writes to the same path that was read. This is possible because the reader was
            ' closed after loading.
            docxml.Save(archivoXML)

            MsgBox("Guardado correctamente", vbInformation, "Info")
            cbo_id.Focus()
            ' The pack button is enabled only after a save that raised no exception.
            ToolStripButton1_pack.Enabled = True
        Catch ex As Exception
            ' A failed save leaves the file as it was on disk.
            MsgBox("Error: " & ex.ToString, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

#End Region

#Region "Pestaña MODIFICAR modulos"

    ''' <summary>
    ''' Returns True only when the entry's resolved path lies inside the folder. The base is given
    ''' exactly one trailing separator, so a sibling such as "mod2" does not pass for "mod". For
    ''' example, with base "C:\app\editar\m\", the entry "..\x.txt" resolves to
    ''' "C:\app\editar\x.txt" and is rejected. A rooted entry name replaces the base in Path.Combine
    ''' and is also rejected. The comparison ignores case.
    ''' </summary>
    Private Shared Function EntradaDentroDe(ByVal carpeta As String, ByVal nombreEntrada As String) As Boolean
        Dim baseCompleta As String = Path.GetFullPath(carpeta).TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar) & Path.DirectorySeparatorChar
        Dim destino As String = Path.GetFullPath(Path.Combine(baseCompleta, nombreEntrada))
        Return destino.StartsWith(baseCompleta, StringComparison.OrdinalIgnoreCase)
    End Function

    Private Sub btn_examinar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_examinar.Click

        Dim direct As String

        ' The editar folder is created on demand, so the dialog has a starting folder and the copy
        ' has a destination.
        If Not System.IO.Directory.Exists(Application.StartupPath & "\editar") Then
            My.Computer.FileSystem.CreateDirectory(Application.StartupPath & "\editar")
        End If

        Dim resp_modex As Integer
        direct = Application.StartupPath & "\editar\"
        OFD1.InitialDirectory = Application.StartupPath & "\editar"
        OFD1.FileName = ""
        OFD1.Filter = "Zip(*.zip)|*.zip"
        OFD1.Title = "Seleccione el módulo a modificar"
        ' The DialogResult is held as an Integer and compared with the enum values below.
        resp_modex = OFD1.ShowDialog
        If resp_modex = DialogResult.Cancel Then
            Return
        ElseIf resp_modex = DialogResult.OK Then
            'copiamos el modulo
            Dim archivoModulo As New IO.FileInfo(OFD1.FileName)
            ' The zip is always read from this copy inside editar, whether or not a copy was made.
            Dim copiaModulo As New IO.FileInfo(direct & archivoModulo.Name)
            Dim carpetaDirect As String

            carpetaDirect = My.Computer.FileSystem.GetParentPath(OFD1.FileName)

            ' A file picked from editar itself is used in place. Any other file is copied there,
            ' overwriting an older copy with the same name.
            If Not carpetaDirect = IO.Path.Combine(Application.StartupPath, "editar") Then

                My.Computer.FileSystem.CopyFile(OFD1.FileName, direct & archivoModulo.Name, True)

            End If

            'descomprimimos

            If Not Directory.Exists(direct & Microsoft.VisualBasic.Left(archivoModulo.Name, Len(archivoModulo.Name) - 4)) Then

                ' The folder name is the file name minus its last four characters, so "tema1.zip"
                ' extracts to editar\tema1. The Using block closes the zip afterwards.
                Using zip As ZipFile = ZipFile.Read(copiaModulo.FullName)
                    Dim carpetaDestino As String = direct & Microsoft.VisualBasic.Left(archivoModulo.Name, Len(archivoModulo.Name) - 4)
                    For Each entrada As ZipEntry In zip
                        ' Entries that would land outside the target folder are skipped without
                        ' notice. The rest overwrite existing files.
                        If EntradaDentroDe(carpetaDestino, entrada.FileName) Then
                            entrada.Extract(carpetaDestino, ExtractExistingFileAction.OverwriteSilently)
                        End If
                    Next
                End Using
            Else
                ' An existing folder is reused without extracting, so edits made earlier stay in
                ' place.
                MsgBox("Ya existe la carpeta editar\" & Microsoft.VisualBasic.Left(archivoModulo.Name, Len(archivoModulo.Name) - 4) & " - Se editará desde ella.", MsgBoxStyle.Information, "Aviso")
                txt_ruta.Text = ""
            End If

            'abrirmos xml del modulo y sacamos datos



            Dim dirXMLproj As String
            ' A compatible module must contain a "project" subfolder holding its XML files.
            dirXMLproj = direct & Microsoft.VisualBasic.Left(archivoModulo.Name, Len(archivoModulo.Name) - 4) & "\project\"
            If Not Directory.Exists(dirXMLproj) Then
                MsgBox("El archivo que intentas abrir no es un módulo compatible.", MsgBoxStyle.Information, "Aviso")
                Exit Sub
            End If


            ' archivoXML is reset so a failed search leaves it empty. When several files match,
            ' the last one returned is used.
            archivoXML = ""
            For Each sFile As String In My.Computer.FileSystem.GetFiles(dirXMLproj, FileIO.SearchOption.SearchTopLevelOnly, "*tema*.xml")
                archivoXML = sFile
            Next

            ' Without a question file the method stops here, before the tab control is enabled.
            If archivoXML = "" Then
                MsgBox("El archivo que intentas abrir no es un módulo compatible.", MsgBoxStyle.Information, "Aviso")
                Exit Sub
            Else
                txt_ruta.Text = archivoXML
                ' Button2 is enabled only once a question file has been found.
                Button2.Enabled = True

            End If
            ' Cleared so a settings file without NModulo or Autor leaves the boxes empty, and a
            ' module without a settings file is not saved into the previous module's.
            txt_autor_mod.Text = ""
            txt_nombre_mod.Text = ""
            lbl_config_mod.Text = ""

            'sacamos datos xml

            Dim configuracionmodX As String
            ' The search for the settings file starts in the folder that holds the question file.
            configuracionmodX = My.Computer.FileSystem.GetParentPath(txt_ruta.Text)

            ' If no settings file matches, configuracionmodX still holds the folder path, and there is
            ' nothing to read.
            For Each sFile1 As String In My.Computer.FileSystem.GetFiles(configuracionmodX, FileIO.SearchOption.SearchTopLevelOnly, "configuracionDemoM*.xml")
                ' When several settings files match, the last one returned is used.
                configuracionmodX = sFile1
                lbl_config_mod.Text = sFile1
            Next

            ' File.Exists is False for a folder path, so nothing is read when no settings file
            ' matched.
            If File.Exists(configuracionmodX) Then
                Using xmlt As New XmlTextReader(configuracionmodX)
                    ' As with the question file, external resources are not resolved.
                    xmlt.XmlResolver = Nothing
                    'colocamos lector en el primer nodo
                    Do While (xmlt.Read())
                        ' Si el tipo de nodo es un elemento
                        ' entonces obtener los atributos del elemento.
                        Select Case xmlt.NodeType

                            ' Only elements named "configuracion" are examined. If there are
                            ' several, later ones overwrite the values read earlier.
                            Case XmlNodeType.Element
                                If xmlt.Name = "configuracion" Then
                                    If xmlt.HasAttributes Then

                                        'leemos todos los atributos del nodo xmlelement
                                        Do While (xmlt.MoveToNextAttribute())
                                            ' Only the NModulo and Autor attributes are read; any
                                            ' others are ignored.
                                            If xmlt.Name = "NModulo" Then
                                                txt_nombre_mod.Text = xmlt.Value
                                            End If
                                            If xmlt.Name = "Autor" Then
                                                txt_autor_mod.Text = xmlt.Value
                                            End If
                                        Loop
                                    End If
                                End If
                        End Select
                    Loop
                End Using
            End If
            ' The tab control is enabled only here, after a question file has been found.
            TabControl1.Enabled = True
        Else
            ' This branch runs only when the dialog returns something other than OK or Cancel.
            txt_ruta.Text = ""
            ts_lbl_estado.Text = "Carga cancelada"
        End If
    End Sub

#End Region

End Class
