Imports System.IO
Imports System.Xml

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the id list for one question type from the file on disk, chosen by the opt_c, opt_b
    ''' and opt_i options, and moves the window and tab to that type's editor.
    ''' </summary>
    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        '------------------------------------------------
        'CUANDO SE HACE CLICK EN EL BOTÓN 'CARGAR'
        '------------------------------------------------
        Try
            ' The id lists and fields of all three types are cleared whatever type is loaded, so
            ' ids from an earlier load never stay in a list.
            ts_pbar.Value = 0
            cbo_id.Items.Clear()
            txt_pregunta.Text = ""
            txt_resp1.Text = ""
            txt_resp2.Text = ""
            txt_resp3.Text = ""
            txt_resp4.Text = ""
            ts_pbar.Value = 0
            cbo_idI.Items.Clear()
            txt_preguntaI.Text = ""
            txt_resp1I.Text = ""
            txt_resp2I.Text = ""
            txt_resp3I.Text = ""
            txt_resp4I.Text = ""
            ts_pbar.Value = 0
            cbo_tipoB.Items.Clear()
            txt_preguntaB.Text = ""
            ' Each of the eleven image rows gets the same four default label values on every load,
            ' before the chosen type is even checked.
            lbl_cxgImg1.Text = "32"
            lbl_cxgImg2.Text = "32"
            lbl_cxgImg3.Text = "32"
            lbl_cxgImg4.Text = "32"
            lbl_cxgImg5.Text = "32"
            lbl_cxgImg6.Text = "32"
            lbl_cxgImg7.Text = "32"
            lbl_cxgImg8.Text = "32"
            lbl_cxgImg9.Text = "32"
            lbl_cxgImg10.Text = "32"
            lbl_cxgImg11.Text = "32"
            lbl_cxpImg1.Text = "5"
            lbl_cxpImg2.Text = "5"
            lbl_cxpImg3.Text = "5"
            lbl_cxpImg4.Text = "5"
            lbl_cxpImg5.Text = "5"
            lbl_cxpImg6.Text = "5"
            lbl_cxpImg7.Text = "5"
            lbl_cxpImg8.Text = "5"
            lbl_cxpImg9.Text = "5"
            lbl_cxpImg10.Text = "5"
            lbl_cxpImg11.Text = "5"
            lbl_cypImg1.Text = "8"
            lbl_cypImg2.Text = "8"
            lbl_cypImg3.Text = "8"
            lbl_cypImg4.Text = "8"
            lbl_cypImg5.Text = "8"
            lbl_cypImg6.Text = "8"
            lbl_cypImg7.Text = "8"
            lbl_cypImg8.Text = "8"
            lbl_cypImg9.Text = "8"
            lbl_cypImg10.Text = "8"
            lbl_cypImg11.Text = "8"
            lbl_cygImg1.Text = "30"
            lbl_cygImg2.Text = "30"
            lbl_cygImg3.Text = "30"
            lbl_cygImg4.Text = "30"
            lbl_cygImg5.Text = "30"
            lbl_cygImg6.Text = "30"
            lbl_cygImg7.Text = "30"
            lbl_cygImg8.Text = "30"
            lbl_cygImg9.Text = "30"
            lbl_cygImg10.Text = "30"
            lbl_cygImg11.Text = "30"

            ' contador counts only questions of the chosen type; when no option is checked or
            ' txt_ruta is empty no branch runs, it stays 0 and the status line reports 0
            ' questions.
            Dim contador As Integer = 0
            ' This is enabled before any type test, so it is on even when nothing loads.
            btn_guardar_mod.Enabled = True
            'Comprobando qué tipo de pregunta se va a cargar...
            If txt_ruta.Text <> "" And opt_c.Checked Then
                '-----------------------------
                'Pregunta TIPO COMPLETAR
                '-----------------------------
                Me.Size = New Size(717, 644)
                gp1.Enabled = True
                gp1.Visible = True
                gp2_tipoI.Enabled = False
                gp2_tipoI.Visible = False
                TabControl1.SelectedIndex = 1
                Dim xmlDoc1 As New XmlDocument
                ' Reading through a StreamReader decodes the file as UTF-8, whatever encoding the
                ' XML declaration names. The reader is closed as soon as the file is loaded.
                Using reader1 As New StreamReader(archivoXML, System.Text.Encoding.GetEncoding("UTF-8"))
                    xmlDoc1.Load(reader1)
                End Using
                ' All questions are read, whatever their type; the type filter is applied in the
                ' loop.
                Dim xmlNodeList1 As XmlNodeList = xmlDoc1.SelectNodes("/course/module/level/question")
                ' The division is floating point and the +1 is added after it, then the result
                ' becomes the Integer Step: 4 questions give 25 + 1 = 26. With no question at all
                ' the division gives infinity, the conversion throws and the Catch reports it.
                ts_pbar.Step = 100 / xmlNodeList1.Count + 1
                contador = 0

                For Each xmlNode As XmlNode In xmlNodeList1
                    ' GetNamedItem gives Nothing for a question without a type attribute, so
                    ' .Value throws and the load stops in the Catch with only the ids added so
                    ' far.
                    If xmlNode.Attributes.GetNamedItem("type").Value = "C" Then
                        contador = contador + 1
                        cbo_id.Items.Add(xmlNode.Attributes.GetNamedItem("id").Value)
                        ts_pbar.PerformStep()
                        ' The percentage is taken over all questions, not only this type: with 10
                        ' questions of which 3 are type C, the label ends at "Cargando   30%".
                        ts_lbl_estado.Text = "Cargando   " & Int((contador * 100) / xmlNodeList1.Count) & "%"
                    End If
                Next

                cbo_id.Focus()
                ' With no type C question the list is empty, so this assignment throws and the
                ' Catch reports it, instead of the "Ninguna pregunta" notice the other types show.
                cbo_id.SelectedIndex = 0

            ElseIf txt_ruta.Text <> "" And opt_b.Checked Then
                '-----------------------------
                'Pregunta TIPO BLOQUE
                '-----------------------------
                GroupBox2.Enabled = True
                ' Type B only enables GroupBox2 and resizes; gp1 and gp2_tipoI keep their earlier
                ' state.
                Me.Size = New Size(717, 693)
                TabControl1.SelectedIndex = 3
                Dim xmlDoc2 As New XmlDocument
                Using reader2 As New StreamReader(archivoXML, System.Text.Encoding.GetEncoding("UTF-8"))
                    xmlDoc2.Load(reader2)
                End Using
                Dim xmlNodeList2 As XmlNodeList = xmlDoc2.SelectNodes("/course/module/level/question")
                ts_pbar.Step = 100 / xmlNodeList2.Count + 1
                contador = 0

                For Each xmlNode As XmlNode In xmlNodeList2
                    If xmlNode.Attributes.GetNamedItem("type").Value = "B" Then
                        contador = contador + 1
                        cbo_tipoB.Items.Add(xmlNode.Attributes.GetNamedItem("id").Value)
                        ts_pbar.PerformStep()
                        ts_lbl_estado.Text = "Cargando   " & Int((contador * 100) / xmlNodeList2.Count) & "%"
                    End If
                Next

                ' With no type B question the combo stays empty and SelectedIndex is left alone,
                ' so no selection event fires.
                If contador = 0 Then
                    MsgBox("Ninguna pregunta encontrada." & vbCrLf & "Crea una pregunta nueva para empezar.", MsgBoxStyle.Exclamation, "Aviso")
                Else
                    cbo_tipoB.Focus()
                    cbo_tipoB.SelectedIndex = 0
                End If

            ElseIf txt_ruta.Text <> "" And opt_i.Checked Then
                '-----------------------------
                'Pregunta TIPO IMAGEN
                '-----------------------------
                Me.Size = New Size(717, 716)
                gp2_tipoI.Enabled = True
                gp2_tipoI.Visible = True
                gp1.Enabled = False
                gp1.Visible = False
                TabControl1.SelectedIndex = 2
                Dim xmlDoc3 As New XmlDocument
                Using reader3 As New StreamReader(archivoXML, System.Text.Encoding.GetEncoding("UTF-8"))
                    xmlDoc3.Load(reader3)
                End Using
                Dim xmlNodeList3 As XmlNodeList = xmlDoc3.SelectNodes("/course/module/level/question")
                ts_pbar.Step = 100 / xmlNodeList3.Count + 1
                contador = 0

                For Each xmlNode As XmlNode In xmlNodeList3
                    If xmlNode.Attributes.GetNamedItem("type").Value = "I" Then
                        contador = contador + 1
                        cbo_idI.Items.Add(xmlNode.Attributes.GetNamedItem("id").Value)
                        ts_pbar.PerformStep()
                        ts_lbl_estado.Text = "Cargando   " & Int((contador * 100) / xmlNodeList3.Count) & "%"
                    End If
                Next

                If contador = 0 Then
                    MsgBox("Ninguna pregunta encontrada." & vbCrLf & "Crea una pregunta nueva para empezar.", MsgBoxStyle.Exclamation, "Aviso")
                Else
                    cbo_idI.Focus()
                    cbo_idI.SelectedIndex = 0
                End If

            End If

            ' The bar is reset once the list is filled, so its steps only show while loading.
            ts_pbar.Value = 0
            ts_lbl_estado.Text = contador & " Preguntas cargadas correctamente"

        Catch ex As Exception
            ' ex.ToString includes the exception type and stack trace, not only the message.
            MsgBox("Error al cargar: " & ex.ToString, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub ToolStripButton2_salir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2_salir.Click
        Me.Close()
    End Sub


    Private Sub cbo_idI_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo_idI.SelectedIndexChanged
        Try
            ' Clearing first keeps values of the previous question from staying when the new one
            ' has no resp3 or resp4 or its picture fails to load.
            txt_preguntaI.Text = ""
            txt_resp1I.Text = ""
            txt_resp2I.Text = ""
            txt_resp3I.Text = ""
            txt_resp4I.Text = ""
            chk1I.Checked = False
            chk2I.Checked = False
            chk3I.Checked = False
            chk4I.Checked = False
            btn_guardarcambiosI.Enabled = True
            If cbo_idI.SelectedIndex <> 5000 Then
                Dim xmlDoc As New XmlDocument
                Using reader As New StreamReader(archivoXML, System.Text.Encoding.GetEncoding("UTF-8"))
                    xmlDoc.Load(reader)
                End Using
                Dim xmlNodeList As XmlNodeList = xmlDoc.SelectNodes("/course/module/level/question")

                For Each xmlNode As XmlNode In xmlNodeList
                    ' The loop does not stop at a match, so with duplicate ids the last matching
                    ' question fills the editor.
                    If xmlNode.Attributes.GetNamedItem("id").Value = cbo_idI.Items(cbo_idI.SelectedIndex) Then
                        txt_preguntaI.Text = xmlNode.Attributes.GetNamedItem("Text").Value
                        ' resp1 and resp2 are required: if either is missing GetNamedItem gives
                        ' Nothing and the Catch reports it.
                        txt_resp1I.Text = xmlNode.LastChild.Attributes.GetNamedItem("resp1").Value
                        txt_resp2I.Text = xmlNode.LastChild.Attributes.GetNamedItem("resp2").Value
                        ' Presence of resp3 is judged by a substring search of the last child's
                        ' whole markup rather than by looking up the attribute.
                        If xmlNode.LastChild.OuterXml.Contains("resp3") Then
                            txt_resp3I.Text = xmlNode.LastChild.Attributes.GetNamedItem("resp3").Value
                        End If
                        If xmlNode.LastChild.OuterXml.Contains("resp4") Then
                            txt_resp4I.Text = xmlNode.LastChild.Attributes.GetNamedItem("resp4").Value
                        End If
                        ' If the picture file named by Image1 is missing, Image.FromFile throws
                        ' after the text boxes are filled, so the Catch runs before the
                        ' correct-answer boxes below are set.
                        lbl_ruta_imagenI.Text = xmlNode.Attributes.GetNamedItem("Image1").Value
                        ' Image1 is stored with forward slashes, relative to the quiz file's
                        ' folder. For example, "img/p1.jpg" becomes "img\p1.jpg" (the system's
                        ' separator) and is joined to the folder holding txt_ruta.Text.
                        ' ruta_imagenI_vieja keeps it for the rename on save.
                        ruta_imagenI_vieja = lbl_ruta_imagenI.Text.Replace("/", IO.Path.DirectorySeparatorChar)

                        ' The copy is shown and the file released, so a save can rename it.
                        Using enArchivo As Image = Image.FromFile(IO.Path.Combine(My.Computer.FileSystem.GetParentPath(txt_ruta.Text), ruta_imagenI_vieja))
                            pb_tipoI.Image = New Bitmap(enArchivo)
                        End Using

                        'Extraer correctas
                        Dim correctas As String = xmlNode.LastChild.Attributes.GetNamedItem("correctas").Value
                        ' correctas holds ascending answer numbers joined by "-", as the save
                        ' handler writes them, so lengths 1, 3, 5 and 7 hold one to four numbers
                        ' at odd positions; an empty value matches no branch and leaves every box
                        ' unchecked.
                        If Len(correctas) = 1 Then
                            ' A String compared with an Integer is converted and compared as a
                            ' number, so "3" = 3 is True.
                            If correctas = 1 Then chk1I.Checked = True
                            If correctas = 2 Then chk2I.Checked = True
                            If correctas = 3 Then chk3I.Checked = True
                            If correctas = 4 Then chk4I.Checked = True
                        ElseIf Len(correctas) = 3 Then
                            ' The numbers are taken from positions 1 and 3: "2-4" becomes "24",
                            ' which checks chk2I and chk4I.
                            correctas = Mid(correctas, 1, 1) & Mid(correctas, 3, 1)
                            If Mid(correctas, 1, 1) = 1 Then chk1I.Checked = True
                            If Mid(correctas, 1, 1) = 2 Then chk2I.Checked = True
                            If Mid(correctas, 1, 1) = 3 Then chk3I.Checked = True
                            If Mid(correctas, 1, 1) = 4 Then chk4I.Checked = True
                            If Mid(correctas, 2, 1) = 1 Then chk1I.Checked = True
                            If Mid(correctas, 2, 1) = 2 Then chk2I.Checked = True
                            If Mid(correctas, 2, 1) = 3 Then chk3I.Checked = True
                            If Mid(correctas, 2, 1) = 4 Then chk4I.Checked = True
                        ElseIf Len(correctas) = 5 Then
                            correctas = Mid(correctas, 1, 1) & Mid(correctas, 3, 1) & Mid(correctas, 5, 1)
                            If Mid(correctas, 1, 1) = 1 Then chk1I.Checked = True
                            If Mid(correctas, 1, 1) = 2 Then chk2I.Checked = True
                            If Mid(correctas, 1, 1) = 3 Then chk3I.Checked = True
                            If Mid(correctas, 1, 1) = 4 Then chk4I.Checked = True
                            If Mid(correctas, 2, 1) = 1 Then chk1I.Checked = True
                            If Mid(correctas, 2, 1) = 2 Then chk2I.Checked = True
                            If Mid(correctas, 2, 1) = 3 Then chk3I.Checked = True
                            If Mid(correctas, 2, 1) = 4 Then chk4I.Checked = True
                            If Mid(correctas, 3, 1) = 1 Then chk1I.Checked = True
                            If Mid(correctas, 3, 1) = 2 Then chk2I.Checked = True
                            If Mid(correctas, 3, 1) = 3 Then chk3I.Checked = True
                            If Mid(correctas, 3, 1) = 4 Then chk4I.Checked = True
                        ElseIf Len(correctas) = 7 Then
                            ' "1-2-3-4" becomes "1234" and all four boxes are checked.
                            correctas = Mid(correctas, 1, 1) & Mid(correctas, 3, 1) & Mid(correctas, 5, 1) & Mid(correctas, 7, 1)
                            If Mid(correctas, 1, 1) = 1 Then chk1I.Checked = True
                            If Mid(correctas, 1, 1) = 2 Then chk2I.Checked = True
                            If Mid(correctas, 1, 1) = 3 Then chk3I.Checked = True
                            If Mid(correctas, 1, 1) = 4 Then chk4I.Checked = True
                            If Mid(correctas, 2, 1) = 1 Then chk1I.Checked = True
                            If Mid(correctas, 2, 1) = 2 Then chk2I.Checked = True
                            If Mid(correctas, 2, 1) = 3 Then chk3I.Checked = True
                            If Mid(correctas, 2, 1) = 4 Then chk4I.Checked = True
                            If Mid(correctas, 3, 1) = 1 Then chk1I.Checked = True
                            If Mid(correctas, 3, 1) = 2 Then chk2I.Checked = True
                            If Mid(correctas, 3, 1) = 3 Then chk3I.Checked = True
                            If Mid(correctas, 3, 1) = 4 Then chk4I.Checked = True
                            If Mid(correctas, 4, 1) = 1 Then chk1I.Checked = True
                            If Mid(correctas, 4, 1) = 2 Then chk2I.Checked = True
                            If Mid(correctas, 4, 1) = 3 Then chk3I.Checked = True
                            If Mid(correctas, 4, 1) = 4 Then chk4I.Checked = True
                        End If

                    End If
                Next
            End If
        Catch ex As Exception
            MsgBox("Error (cbo_idI): " & ex.ToString, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub


    Private Sub btn_rutaI_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_rutaI.Click
        Dim Dialogo As New OpenFileDialog
        Dialogo.Filter = "Imágenes soportadas | *.jpg;*.jpeg;*.png"
        Dialogo.ShowDialog()
        Dim ruta_img As String

        ' A cancelled dialog leaves FileNames empty, so the current picture and ruta_imagenI_nueva
        ' stay as they were; without Multiselect the loop runs at most once.
        If Dialogo.FileNames.Length > 0 Then
            For Each ruta_img In Dialogo.FileNames
                ' A copy is shown, so the chosen file is not kept open.
                Using elegida As Image = Image.FromFile(ruta_img)
                    pb_tipoI.Image = New Bitmap(elegida)
                End Using
                ' Only remembered here; the save handler copies this file and then clears the
                ' field.
                ruta_imagenI_nueva = ruta_img
            Next
        End If
    End Sub

    Private Sub btn_guardarcambiosI_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_guardarcambiosI.Click
        ' Enabled before the Try, so the button turns on even when the save fails.
        ToolStripButton1_pack.Enabled = True
        Try
            guardado = False
            Dim xmlDoc As New XmlDocument
            ' The reader is closed as soon as the file is loaded, so Save can write to the same path
            ' and a failed edit leaves no file open.
            Using reader As New StreamReader(archivoXML, System.Text.Encoding.GetEncoding("UTF-8"))
                xmlDoc.Load(reader)
            End Using
            Dim xmlNodeList As XmlNodeList = xmlDoc.SelectNodes("/course/module/level/question")
            For Each xmlNode As XmlNode In xmlNodeList
                ' The match uses the combo's text, so it is the id shown in the box that gets
                ' updated.
                If xmlNode.Attributes.GetNamedItem("id").Value = cbo_idI.Text Then
                    xmlNode.Attributes("Text").Value = txt_preguntaI.Text
                    xmlNode.LastChild.Attributes.GetNamedItem("resp1").Value = txt_resp1I.Text
                    xmlNode.LastChild.Attributes.GetNamedItem("resp2").Value = txt_resp2I.Text

                    ' Three cases: no resp3 in the markup and text given, the attribute is created
                    ' and filled; text given and resp3 present, it is overwritten; text empty and
                    ' resp3 present, the next branch sets it to an empty value.
                    If Not (xmlNode.LastChild.OuterXml.Contains("resp3")) And (txt_resp3I.Text <> "") Then
                        Dim attr As XmlAttribute = xmlDoc.CreateAttribute("resp3")
                        xmlNode.LastChild.Attributes.Append(attr)

                        xmlNode.LastChild.Attributes.GetNamedItem("resp3").Value = txt_resp3I.Text
                        cbo_idI.Update()
                    ElseIf Not (txt_resp3I.Text = "") Then
                        xmlNode.LastChild.Attributes.GetNamedItem("resp3").Value = txt_resp3I.Text
                    ElseIf xmlNode.LastChild.OuterXml.Contains("resp3") Then
                        ' The emptied attribute is kept rather than removed, and it loads back as
                        ' an empty text box.
                        xmlNode.LastChild.Attributes.GetNamedItem("resp3").Value = txt_resp3I.Text
                    End If

                    ' resp4 follows the same three cases as resp3.
                    If Not (xmlNode.LastChild.OuterXml.Contains("resp4")) And (txt_resp4I.Text <> "") Then
                        Dim attr As XmlAttribute = xmlDoc.CreateAttribute("resp4")
                        xmlNode.LastChild.Attributes.Append(attr)

                        xmlNode.LastChild.Attributes.GetNamedItem("resp4").Value = txt_resp4I.Text
                        cbo_idI.Update()
                    ElseIf Not (txt_resp4I.Text = "") Then
                        xmlNode.LastChild.Attributes.GetNamedItem("resp4").Value = txt_resp4I.Text
                    ElseIf xmlNode.LastChild.OuterXml.Contains("resp4") Then
                        xmlNode.LastChild.Attributes.GetNamedItem("resp4").Value = txt_resp4I.Text
                    End If


                    ' Runs only when a picture was picked since the last save, because the field
                    ' is cleared at the end of this block.
                    If ruta_imagenI_nueva <> "" Then

                        ' The old picture's full path is the quiz file's folder joined with the
                        ' relative path kept when the question was selected.
                        Dim archivo_viejo As String = My.Computer.FileSystem.GetParentPath(txt_ruta.Text) & "\" & ruta_imagenI_vieja
                        'Renombramos el archivo viejo
                        If Extraer(archivo_viejo, "\") <> "noimage.jpg" Then
                            ' RenameFile takes only a new name, so the old picture stays in its
                            ' folder with "_viejo" before its name; this happens before the copy,
                            ' so a failing copy leaves it renamed and the XML unsaved.
                            My.Computer.FileSystem.RenameFile(archivo_viejo, "_viejo" & Extraer(archivo_viejo, "\"))
                        End If

                        ' The new picture is copied into the same folder as the old one,
                        ' overwriting any file there with that name.
                        Dim archivo_actual As String = My.Computer.FileSystem.GetParentPath(archivo_viejo) & "\" & Extraer(ruta_imagenI_nueva, "\")
                        'Copiamos el archivo al nuevo destino
                        File.Copy(ruta_imagenI_nueva, archivo_actual, True)

                        'Establecemos nueva ruta en los label
                        Dim ruta_completa As String = My.Computer.FileSystem.GetParentPath(lbl_ruta_imagenI.Text)
                        ' GetParentPath returns the folder with the system separator; it is turned
                        ' back to "/" for the XML, so "img/p1.jpg" gives "img" and then "img/"
                        ' followed by the value Extraer gives for the new path.
                        ruta_completa = ruta_completa.Replace("\", "/")
                        ruta_completa = ruta_completa & "/" & Extraer(ruta_imagenI_nueva, "\")

                        'Actualizamos la ruta del fichero en el XML
                        xmlNode.Attributes("Image1").Value = ruta_completa
                        'Actualizamos ruta en el label
                        lbl_ruta_imagenI.Text = ruta_completa
                        ' The picture now in use is the one a later change renames.
                        ruta_imagenI_vieja = ruta_completa.Replace("/", IO.Path.DirectorySeparatorChar)
                        'Evitar que vuelva a entrar en el acceso
                        ruta_imagenI_nueva = ""
                    End If

                    'Guardar respuestas correctas
                    If chk1I.Checked = True And chk2I.Checked = False And chk3I.Checked = False And chk4I.Checked = False Then
                        ' Each of the 15 combinations of checked boxes is written as ascending
                        ' numbers joined by "-", giving the lengths 1, 3, 5 and 7 the selection
                        ' handler parses: chk1I and chk3I checked give "1-3".
                        xmlNode.LastChild.Attributes.GetNamedItem("correctas").Value = "1"
                    ElseIf chk1I.Checked = False And chk2I.Checked = True And chk3I.Checked = False And chk4I.Checked = False Then
                        xmlNode.LastChild.Attributes.GetNamedItem("correctas").Value = "2"
                    ElseIf chk1I.Checked = False And chk2I.Checked = False And chk3I.Checked = True And chk4I.Checked = False Then
                        xmlNode.LastChild.Attributes.GetNamedItem("correctas").Value = "3"
                    ElseIf chk1I.Checked = False And chk2I.Checked = False And chk3I.Checked = False And chk4I.Checked = True Then
                        xmlNode.LastChild.Attributes.GetNamedItem("correctas").Value = "4"
                    ElseIf chk1I.Checked = True And chk2I.Checked = True And chk3I.Checked = False And chk4I.Checked = False Then
                        xmlNode.LastChild.Attributes.GetNamedItem("correctas").Value = "1-2"
                    ElseIf chk1I.Checked = True And chk2I.Checked = False And chk3I.Checked = True And chk4I.Checked = False Then
                        xmlNode.LastChild.Attributes.GetNamedItem("correctas").Value = "1-3"
                    ElseIf chk1I.Checked = True And chk2I.Checked = False And chk3I.Checked = False And chk4I.Checked = True Then
                        xmlNode.LastChild.Attributes.GetNamedItem("correctas").Value = "1-4"
                    ElseIf chk1I.Checked = False And chk2I.Checked = True And chk3I.Checked = True And chk4I.Checked = False Then
                        xmlNode.LastChild.Attributes.GetNamedItem("correctas").Value = "2-3"
                    ElseIf chk1I.Checked = False And chk2I.Checked = True And chk3I.Checked = False And chk4I.Checked = True Then
                        xmlNode.LastChild.Attributes.GetNamedItem("correctas").Value = "2-4"
                    ElseIf chk1I.Checked = False And chk2I.Checked = False And chk3I.Checked = True And chk4I.Checked = True Then
                        xmlNode.LastChild.Attributes.GetNamedItem("correctas").Value = "3-4"
                    ElseIf chk1I.Checked = True And chk2I.Checked = True And chk3I.Checked = True And chk4I.Checked = False Then
                        xmlNode.LastChild.Attributes.GetNamedItem("correctas").Value = "1-2-3"
                    ElseIf chk1I.Checked = True And chk2I.Checked = True And chk3I.Checked = False And chk4I.Checked = True Then
                        xmlNode.LastChild.Attributes.GetNamedItem("correctas").Value = "1-2-4"
                    ElseIf chk1I.Checked = True And chk2I.Checked = False And chk3I.Checked = True And chk4I.Checked = True Then
                        xmlNode.LastChild.Attributes.GetNamedItem("correctas").Value = "1-3-4"
                    ElseIf chk1I.Checked = False And chk2I.Checked = True And chk3I.Checked = True And chk4I.Checked = True Then
                        xmlNode.LastChild.Attributes.GetNamedItem("correctas").Value = "2-3-4"
                    ElseIf chk1I.Checked = True And chk2I.Checked = True And chk3I.Checked = True And chk4I.Checked = True Then
                        xmlNode.LastChild.Attributes.GetNamedItem("correctas").Value = "1-2-3-4"
                    Else
                        ' No box checked: no correct answer, which loads back with every box empty.
                        xmlNode.LastChild.Attributes.GetNamedItem("correctas").Value = ""
                    End If
                End If
            Next

            ' The file is saved and success reported even when no question matched the id.
            xmlDoc.Save(archivoXML)
            MsgBox("Guardado correctamente", MsgBoxStyle.Information, "Info")
            cbo_idI.Focus()
        Catch ex As Exception
            ' Any failure skips the save, but a picture already renamed or copied stays so on
            ' disk.
            MsgBox("Error al guardar (I): " & ex.ToString, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

End Class
