Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.Text
Imports System.Xml
Imports System.Resources

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the question text and the positions of up to eleven images for the question whose id
    ''' equals cbo_tipoB.Text into the course XML. Newly picked images are copied next to the
    ''' existing image, then the list is reloaded and the same question reselected.
    ''' </summary>
    Private Sub btn_guardarcambiosB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_guardarcambiosB.Click
        ' The pack button is enabled before the Try, so it stays enabled even when the save fails.
        ToolStripButton1_pack.Enabled = True
        ' One Try wraps the load, every edit, the save and the reload. Any failure in those steps
        ' is shown in the Catch's message box, and the click handler itself never throws to its
        ' caller.
        Try
            ' guardado is cleared at the start of every save attempt, before anything is read or
            ' written.
            guardado = False

            ''Aki comienza la pedda!!
            Dim m_xmld As XmlDocument
            ' m_nodelist is filled once from m_xmld by SelectNodes and is only walked by the loop
            ' below. The question nodes it holds are edited in place, so every change made through
            ' them is a change to m_xmld, and Save then writes it out.
            Dim m_nodelist As XmlNodeList
            ' A new document is built on every click. Each save therefore starts from the file as
            ' it is on disk, and edits left in memory by an earlier save that threw before Save
            ' are dropped.
            m_xmld = New XmlDocument()
            'funcion para poder guardar los acentos del XML con el lenguaje de comandos de  VB6
            'incluir -> asigna el archivo entero a un string cdo nos mete el xml mediante el commandos strings de VB6
            ' The reader is closed as soon as the file is loaded, so Save can write to the same path
            ' and a failed edit leaves no file open.
            Using m_srr As New IO.StreamReader(archivoXML, System.Text.Encoding.GetEncoding("UTF-8"))
                ' The parser gets text that the StreamReader has already decoded as UTF-8, so
                ' accented question text is read as UTF-8 whatever the XML declaration says. A
                ' file that is not well-formed throws here, before any image is copied and before
                ' anything is changed.
                m_xmld.Load(m_srr)
            End Using
            ' Only question elements at exactly course/module/level depth are edited. Questions
            ' placed any other way in the file are not found and keep their old values.
            m_nodelist = m_xmld.SelectNodes("/course/module/level/question")


            ' nodo_resp is the question element being edited. Every ChildNodes index used below
            ' counts among its children in document order, so index 0 is the first camino-like
            ' child, index 1 the second, and so on.
            Dim nodo_resp As XmlNode

            ' Every question whose id matches is updated, not just the first one, so duplicate ids
            ' all receive the same text and positions.
            For Each nodo_resp In m_nodelist
                ' A question without an id attribute makes GetNamedItem return Nothing and the
                ' comparison throws. The save then ends in the Catch before anything is written to
                ' the XML.
                If nodo_resp.Attributes.GetNamedItem("id").Value = cbo_tipoB.Text Then
                    ' The Text attribute must already exist on the question. The lookup returns Nothing
                    ' for a missing attribute, and the assignment throws.
                    nodo_resp.Attributes("Text").Value = txt_preguntaB.Text

                    ' Image slots map to children by position: slot n keeps its coordinates in
                    ' ChildNodes.Item(n - 1). Slot 1 only updates the first child and never
                    ' creates it. A question with no child makes Item(0) Nothing, and the save
                    ' ends in the Catch.
                    If picImg1.Image IsNot Nothing Then
                        ' Ultimo marks the element treated as the last. Each filled slot sets its
                        ' own element to "si" and the one before it to "no". When the slots are
                        ' filled without gaps, only the highest filled slot keeps "si".
                        nodo_resp.ChildNodes.Item(0).Attributes.GetNamedItem("Ultimo").Value = "si"
                        ' Coordinates are copied as the label text, with no check that they are
                        ' numbers.
                        nodo_resp.ChildNodes.Item(0).Attributes.GetNamedItem("cxp").Value = lbl_cxpImg1.Text
                        ' Each coordinate label is copied even when it is empty, so clearing a
                        ' label before saving stores an empty string in that attribute rather than
                        ' keeping the old value.
                        nodo_resp.ChildNodes.Item(0).Attributes.GetNamedItem("cyp").Value = lbl_cypImg1.Text
                        nodo_resp.ChildNodes.Item(0).Attributes.GetNamedItem("cxg").Value = lbl_cxgImg1.Text
                        nodo_resp.ChildNodes.Item(0).Attributes.GetNamedItem("cyg").Value = lbl_cygImg1.Text

                        ' A rooted path (with a drive letter on Windows) means the label holds a
                        ' newly picked file. Stored paths are built below with "/" relative to the
                        ' quiz folder, so an image already saved is not copied again.
                        If IO.Path.IsPathRooted(lbl_Img1.Text) Then
                            ' archivo_viejo only serves to locate the destination folder. The file
                            ' it names is neither opened, read nor changed here.
                            Dim archivo_viejo As String
                            ' Paths are built from the course file's folder plus
                            ' ruta_imagenI_vieja, not from this question. Example: txt_ruta =
                            ' C:\curso\curso.xml and ruta_imagenI_vieja = img\p1\a.png give
                            ' archivo_viejo = C:\curso\img\p1\a.png. The next step then gives
                            ' archivo_actual = C:\curso\img\p1\ followed by the name Extraer takes
                            ' from the picked path. New images from every slot go into that one
                            ' folder.
                            archivo_viejo = My.Computer.FileSystem.GetParentPath(txt_ruta.Text) & "\" & ruta_imagenI_vieja
                            ' archivo_actual keeps the picked file's own name but places it in
                            ' archivo_viejo's folder. Two picked files with the same name from
                            ' different source folders therefore end up at the same destination.
                            Dim archivo_actual As String
                            archivo_actual = My.Computer.FileSystem.GetParentPath(archivo_viejo) & "\" & Extraer(lbl_Img1.Text, "\")
                            ' Overwrite is on, so a file with the same name already in that folder
                            ' is replaced without warning. The copy happens before the XML is
                            ' saved. If a later step throws, the file stays copied while the XML
                            ' keeps its old contents.
                            File.Copy(lbl_Img1.Text, archivo_actual, True)
                            ' ruta_imag is built from ruta_imagenI_vieja alone, without the course
                            ' folder, which keeps the stored value relative to the folder that
                            ' holds the course file.
                            Dim ruta_imag As String
                            ' The stored path is relative and uses "/" separators. In the example
                            ' above, img\p1 becomes img/p1, and the stored value is img/p1/
                            ' followed by the new file name.
                            ruta_imag = My.Computer.FileSystem.GetParentPath(ruta_imagenI_vieja)
                            ' Only backslashes are replaced. Any "/" already present in
                            ' ruta_imagenI_vieja passes through as it is.
                            ruta_imag = ruta_imag.Replace("\", "/")
                            ' The name part comes from the same picked path that was used for the
                            ' copy above, so the stored path names the file that was just written.
                            ruta_imag = ruta_imag & "/" & Extraer(lbl_Img1.Text, "\")
                            ' Image 1's path goes into the Image1 attribute of the question
                            ' element itself, not into a camino element.
                            nodo_resp.Attributes("Image1").Value = ruta_imag
                            'para que al volver a guardar no duplique las capetas
                            lbl_Img1.Text = ruta_imag
                        End If
                    End If
                    ' Slot 2 traced: the previous element is Item(0), the creation check compares
                    ' the child count with 1, a new camino gets nivel "2", and the Else branch
                    ' rewrites Item(1) with the slot 2 coordinates.
                    If picImg2.Image IsNot Nothing Then
                        ' Slot n sets the previous element (index n - 2) to "no" before checking
                        ' the count. That element has to exist even when its own picture box is
                        ' empty, or the save ends in the Catch.
                        nodo_resp.ChildNodes.Item(0).Attributes.GetNamedItem("Ultimo").Value = "no"
                        ' A new camino is created only when the question holds exactly one child,
                        ' meaning the elements for images 1 to n-1 exist and the one for image n
                        ' does not. With any other count, the Else branch assumes element n
                        ' already exists and rewrites it. XmlDocument.Load drops insignificant
                        ' whitespace by default, so ChildNodes counts only the child elements. A
                        ' comment or text node inside a question would shift every index used
                        ' here.
                        If nodo_resp.ChildNodes.Count = 1 Then
                            ' xmlFragmento is appended before most of its attributes exist. It is
                            ' the same node object that sits in the tree, so attributes appended
                            ' afterwards still appear on it when the document is saved.
                            Dim xmlFragmento As XmlNode
                            ' Every camino gets the same eight attributes: id, nivel, cxp, cyp,
                            ' cxg, cyg, Ultimo and Imagen. The Else branches and later slots read
                            ' Ultimo, cxp, cyp, cxg, cyg and Imagen by name. If one is left out,
                            ' GetNamedItem returns Nothing on the next save and the assignment
                            ' throws.
                            xmlFragmento = m_xmld.CreateNode(XmlNodeType.Element, "camino", "camino", "")
                            ' atributo is only a reused variable. Each CreateAttribute call
                            ' returns a new attribute, so the ones already appended keep their own
                            ' names and values.
                            Dim atributo As XmlAttribute
                            ' The camino's id copies the question id from cbo_tipoB.Text. Each
                            ' camino thus carries its question's id as an attribute as well as
                            ' being nested inside it.
                            atributo = m_xmld.CreateAttribute("id")
                            atributo.Value = cbo_tipoB.Text
                            ' Attributes are appended in the order id, nivel, cxp, cyp, cxg, cyg,
                            ' Ultimo, Imagen, and that is the order they have in the saved
                            ' element.
                            xmlFragmento.Attributes.Append(atributo)
                            ' Appending a node that is already a child of nodo_resp moves it to
                            ' the end instead of adding a copy. The repeated AppendChild calls
                            ' below therefore leave exactly one new camino as the last child, and
                            ' the count becomes two.
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("nivel")
                            ' nivel holds the slot number as text, here "2" for the second image.
                            atributo.Value = "2"
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("cxp")
                            ' A new camino's coordinates come straight from the slot 2 labels as
                            ' text, in the same way that slot 1 writes its existing element.
                            atributo.Value = lbl_cxpImg2.Text
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("cyp")
                            atributo.Value = lbl_cypImg2.Text
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("cxg")
                            atributo.Value = lbl_cxgImg2.Text
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("cyg")
                            atributo.Value = lbl_cygImg2.Text
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("Ultimo")
                            ' The new element is marked as the last one. The element before it was
                            ' already set to "no" at the top of this slot.
                            atributo.Value = "si"
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("Imagen")
                            ' Imagen starts as an empty string, so a new camino already has the
                            ' attribute that a later save looks up by name.
                            atributo.Value = ""
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)
                        Else
                            ' Index 1, the existing element for slot 2, becomes the last one and
                            ' takes the slot 2 coordinates.
                            nodo_resp.ChildNodes.Item(0).Attributes.GetNamedItem("Ultimo").Value = "no"
                            ' This branch runs only when the question has two or more children. A
                            ' count of 1 takes the creation branch, and a question with no
                            ' children has already thrown at Item(0) above.
                            nodo_resp.ChildNodes.Item(1).Attributes.GetNamedItem("Ultimo").Value = "si"
                            ' Only Ultimo and the four coordinates are rewritten. The element's
                            ' id, nivel and Imagen keep the values they had in the file.
                            nodo_resp.ChildNodes.Item(1).Attributes.GetNamedItem("cxp").Value = lbl_cxpImg2.Text
                            nodo_resp.ChildNodes.Item(1).Attributes.GetNamedItem("cyp").Value = lbl_cypImg2.Text
                            nodo_resp.ChildNodes.Item(1).Attributes.GetNamedItem("cxg").Value = lbl_cxgImg2.Text
                            nodo_resp.ChildNodes.Item(1).Attributes.GetNamedItem("cyg").Value = lbl_cygImg2.Text
                        End If

                        ' The slot 2 file is copied and its path stored with the same steps as
                        ' slot 1, reading lbl_Img2 instead.
                        If IO.Path.IsPathRooted(lbl_Img2.Text) Then
                            Dim archivo_viejo As String
                            archivo_viejo = My.Computer.FileSystem.GetParentPath(txt_ruta.Text) & "\" & ruta_imagenI_vieja
                            Dim archivo_actual As String
                            archivo_actual = My.Computer.FileSystem.GetParentPath(archivo_viejo) & "\" & Extraer(lbl_Img2.Text, "\")
                            ' If the picked file is gone or the folder cannot be written,
                            ' File.Copy throws. The in-memory edits are then lost because Save has
                            ' not run, while a file already copied for slot 1 remains on disk.
                            File.Copy(lbl_Img2.Text, archivo_actual, True)
                            Dim ruta_imag As String
                            ' GetParentPath is applied to the relative ruta_imagenI_vieja, as in
                            ' slot 1, so the stored folder part is the same for every slot.
                            ruta_imag = My.Computer.FileSystem.GetParentPath(ruta_imagenI_vieja)
                            ruta_imag = ruta_imag.Replace("\", "/")
                            ruta_imag = ruta_imag & "/" & Extraer(lbl_Img2.Text, "\")
                            nodo_resp.ChildNodes.Item(0).Attributes.GetNamedItem("Imagen").Value = ruta_imag
                            lbl_Img2.Text = ruta_imag
                        End If

                    End If
                    ' Slots 3 to 11 repeat the slot 2 pattern, with every index and the expected
                    ' count raised by one. A change made to one slot has to be repeated in all of
                    ' them.
                    If picImg3.Image IsNot Nothing Then
                        ' Slot 3 traced: Item(1) loses its last mark, the count must be 2 for a
                        ' camino to be appended, the new one gets nivel "3", and the Else branch
                        ' rewrites Item(2). Example with a gap: slots 1 and 3 are filled, slot 2
                        ' is empty, and the question has one child. Item(1) is then Nothing on
                        ' this line, and the save ends in the Catch.
                        nodo_resp.ChildNodes.Item(1).Attributes.GetNamedItem("Ultimo").Value = "no"
                        ' Example without gaps: one child and slots 1 to 3 filled. Slot 1 sets
                        ' Item(0) to "si". Slot 2 sets it to "no" and appends child two with "si".
                        ' This slot sets Item(1) to "no" and appends child three with "si". The
                        ' Ultimo values end up as no, no, si.
                        If nodo_resp.ChildNodes.Count = 2 Then
                            Dim xmlFragmento As XmlNode
                            xmlFragmento = m_xmld.CreateNode(XmlNodeType.Element, "camino", "camino", "")
                            Dim atributo As XmlAttribute
                            atributo = m_xmld.CreateAttribute("id")
                            atributo.Value = cbo_tipoB.Text
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("nivel")
                            ' nivel "3" equals this element's position counted from one, since it
                            ' becomes the third child.
                            atributo.Value = "3"
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("cxp")
                            ' The third camino's coordinates come from the slot 3 labels,
                            ' lbl_cxpImg3 through lbl_cygImg3.
                            atributo.Value = lbl_cxpImg3.Text
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("cyp")
                            atributo.Value = lbl_cypImg3.Text
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("cxg")
                            atributo.Value = lbl_cxgImg3.Text
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("cyg")
                            atributo.Value = lbl_cygImg3.Text
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("Ultimo")
                            atributo.Value = "si"
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("Imagen")
                            atributo.Value = ""
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)
                        Else
                            nodo_resp.ChildNodes.Item(1).Attributes.GetNamedItem("Ultimo").Value = "no"
                            ' Item(2), the third child, becomes the last one here. The count is 3
                            ' or more in this branch, so Item(2) exists.
                            nodo_resp.ChildNodes.Item(2).Attributes.GetNamedItem("Ultimo").Value = "si"
                            ' Coordinates of the existing third camino are overwritten from the
                            ' slot 3 labels on every save, even when they have not changed.
                            nodo_resp.ChildNodes.Item(2).Attributes.GetNamedItem("cxp").Value = lbl_cxpImg3.Text
                            nodo_resp.ChildNodes.Item(2).Attributes.GetNamedItem("cyp").Value = lbl_cypImg3.Text
                            nodo_resp.ChildNodes.Item(2).Attributes.GetNamedItem("cxg").Value = lbl_cxgImg3.Text
                            nodo_resp.ChildNodes.Item(2).Attributes.GetNamedItem("cyg").Value = lbl_cygImg3.Text
                        End If
                        ' The slot 3 file is copied and stored with the same steps as slot 1,
                        ' reading lbl_Img3.
                        If IO.Path.IsPathRooted(lbl_Img3.Text) Then
                            Dim archivo_viejo As String
                            archivo_viejo = My.Computer.FileSystem.GetParentPath(txt_ruta.Text) & "\" & ruta_imagenI_vieja
                            Dim archivo_actual As String
                            archivo_actual = My.Computer.FileSystem.GetParentPath(archivo_viejo) & "\" & Extraer(lbl_Img3.Text, "\")
                            ' Every slot copies into the one folder derived from
                            ' ruta_imagenI_vieja. Picked files with the same name in, say, slots 1
                            ' and 3 therefore land on the same destination, and the later slot's
                            ' copy is the one left there.
                            File.Copy(lbl_Img3.Text, archivo_actual, True)
                            Dim ruta_imag As String
                            ruta_imag = My.Computer.FileSystem.GetParentPath(ruta_imagenI_vieja)
                            ruta_imag = ruta_imag.Replace("\", "/")
                            ruta_imag = ruta_imag & "/" & Extraer(lbl_Img3.Text, "\")
                            nodo_resp.ChildNodes.Item(1).Attributes.GetNamedItem("Imagen").Value = ruta_imag
                            lbl_Img3.Text = ruta_imag
                        End If
                    End If

                    ' This method never removes children. Example: three caminos were saved, then
                    ' picImg3 is emptied. Slot 3 is skipped, slot 2's Else branch marks Item(1)
                    ' "si", and the third camino stays in the file with its old coordinates and
                    ' its own Ultimo value.
                    If picImg4.Image IsNot Nothing Then
                        ' Slot 4 uses Item(2) as the previous element, needs a count of exactly 3
                        ' to append, and otherwise rewrites Item(3).
                        nodo_resp.ChildNodes.Item(2).Attributes.GetNamedItem("Ultimo").Value = "no"
                        ' Example: a question holding three caminos with a newly filled fourth
                        ' picture has a count of 3 here. A camino with nivel "4" is appended, the
                        ' count becomes 4, and slot 5 then compares against that 4.
                        If nodo_resp.ChildNodes.Count = 3 Then
                            Dim xmlFragmento As XmlNode
                            xmlFragmento = m_xmld.CreateNode(XmlNodeType.Element, "camino", "camino", "")
                            Dim atributo As XmlAttribute
                            atributo = m_xmld.CreateAttribute("id")
                            atributo.Value = cbo_tipoB.Text
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("nivel")
                            ' nivel "4" for what becomes the fourth child.
                            atributo.Value = "4"
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("cxp")
                            ' The fourth camino's coordinates come from lbl_cxpImg4 through
                            ' lbl_cygImg4, copied as text.
                            atributo.Value = lbl_cxpImg4.Text
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("cyp")
                            atributo.Value = lbl_cypImg4.Text
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("cxg")
                            atributo.Value = lbl_cxgImg4.Text
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("cyg")
                            atributo.Value = lbl_cygImg4.Text
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("Ultimo")
                            atributo.Value = "si"
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("Imagen")
                            atributo.Value = ""
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)
                        Else
                            nodo_resp.ChildNodes.Item(2).Attributes.GetNamedItem("Ultimo").Value = "no"
                            ' Item(3), the fourth child, becomes the last one and takes the slot 4
                            ' coordinates.
                            nodo_resp.ChildNodes.Item(3).Attributes.GetNamedItem("Ultimo").Value = "si"
                            nodo_resp.ChildNodes.Item(3).Attributes.GetNamedItem("cxp").Value = lbl_cxpImg4.Text
                            nodo_resp.ChildNodes.Item(3).Attributes.GetNamedItem("cyp").Value = lbl_cypImg4.Text
                            nodo_resp.ChildNodes.Item(3).Attributes.GetNamedItem("cxg").Value = lbl_cxgImg4.Text
                            nodo_resp.ChildNodes.Item(3).Attributes.GetNamedItem("cyg").Value = lbl_cygImg4.Text
                        End If
                        ' The slot 4 file is copied and stored as in slot 1, reading lbl_Img4.
                        If IO.Path.IsPathRooted(lbl_Img4.Text) Then
                            Dim archivo_viejo As String
                            archivo_viejo = My.Computer.FileSystem.GetParentPath(txt_ruta.Text) & "\" & ruta_imagenI_vieja
                            Dim archivo_actual As String
                            archivo_actual = My.Computer.FileSystem.GetParentPath(archivo_viejo) & "\" & Extraer(lbl_Img4.Text, "\")
                            ' The destination is recomputed from txt_ruta.Text and
                            ' ruta_imagenI_vieja in every slot. Neither value changes during the
                            ' loop, so every slot copies into the same folder.
                            File.Copy(lbl_Img4.Text, archivo_actual, True)
                            Dim ruta_imag As String
                            ruta_imag = My.Computer.FileSystem.GetParentPath(ruta_imagenI_vieja)
                            ruta_imag = ruta_imag.Replace("\", "/")
                            ruta_imag = ruta_imag & "/" & Extraer(lbl_Img4.Text, "\")
                            nodo_resp.ChildNodes.Item(2).Attributes.GetNamedItem("Imagen").Value = ruta_imag
                            ' From here on, the label shows the relative stored path instead of
                            ' the picked one, and that is what the form displays after the save.
                            lbl_Img4.Text = ruta_imag
                        End If
                    End If

                    ' Slot 5 follows the same scheme one step further: previous Item(3), a count
                    ' of 4 to append, nivel "5", and an Else branch that rewrites Item(4).
                    If picImg5.Image IsNot Nothing Then
                        ' With picImg5 filled, the question needs at least four children before
                        ' this line, whatever picImg1 to picImg4 hold, or the save ends in the
                        ' Catch.
                        nodo_resp.ChildNodes.Item(3).Attributes.GetNamedItem("Ultimo").Value = "no"
                        ' The count is 4 only when the file already held four children, or held
                        ' three and slot 4 just appended one.
                        If nodo_resp.ChildNodes.Count = 4 Then
                            Dim xmlFragmento As XmlNode
                            xmlFragmento = m_xmld.CreateNode(XmlNodeType.Element, "camino", "camino", "")
                            Dim atributo As XmlAttribute
                            atributo = m_xmld.CreateAttribute("id")
                            atributo.Value = cbo_tipoB.Text
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("nivel")
                            ' nivel "5" for what becomes the fifth child.
                            atributo.Value = "5"
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("cxp")
                            ' The fifth camino's coordinates come from lbl_cxpImg5 through
                            ' lbl_cygImg5.
                            atributo.Value = lbl_cxpImg5.Text
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("cyp")
                            atributo.Value = lbl_cypImg5.Text
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("cxg")
                            atributo.Value = lbl_cxgImg5.Text
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("cyg")
                            atributo.Value = lbl_cygImg5.Text
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("Ultimo")
                            atributo.Value = "si"
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("Imagen")
                            atributo.Value = ""
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)
                        Else
                            nodo_resp.ChildNodes.Item(3).Attributes.GetNamedItem("Ultimo").Value = "no"
                            ' Item(4), the fifth child, is the new last one. At least five
                            ' children exist in this branch.
                            nodo_resp.ChildNodes.Item(4).Attributes.GetNamedItem("Ultimo").Value = "si"
                            nodo_resp.ChildNodes.Item(4).Attributes.GetNamedItem("cxp").Value = lbl_cxpImg5.Text
                            nodo_resp.ChildNodes.Item(4).Attributes.GetNamedItem("cyp").Value = lbl_cypImg5.Text
                            nodo_resp.ChildNodes.Item(4).Attributes.GetNamedItem("cxg").Value = lbl_cxgImg5.Text
                            nodo_resp.ChildNodes.Item(4).Attributes.GetNamedItem("cyg").Value = lbl_cygImg5.Text
                        End If
                        ' The slot 5 file is copied and stored as in slot 1, reading lbl_Img5.
                        If IO.Path.IsPathRooted(lbl_Img5.Text) Then
                            Dim archivo_viejo As String
                            archivo_viejo = My.Computer.FileSystem.GetParentPath(txt_ruta.Text) & "\" & ruta_imagenI_vieja
                            Dim archivo_actual As String
                            archivo_actual = My.Computer.FileSystem.GetParentPath(archivo_viejo) & "\" & Extraer(lbl_Img5.Text, "\")
                            File.Copy(lbl_Img5.Text, archivo_actual, True)
                            Dim ruta_imag As String
                            ruta_imag = My.Computer.FileSystem.GetParentPath(ruta_imagenI_vieja)
                            ruta_imag = ruta_imag.Replace("\", "/")
                            ruta_imag = ruta_imag & "/" & Extraer(lbl_Img5.Text, "\")
                            nodo_resp.ChildNodes.Item(3).Attributes.GetNamedItem("Imagen").Value = ruta_imag
                            ' The label now holds the relative path for slot 5, so this slot's
                            ' copy is skipped on the next click.
                            lbl_Img5.Text = ruta_imag
                        End If
                    End If

                    ' Slot 6: previous Item(4), a count of 5 to append, nivel "6", and an Else
                    ' branch that rewrites Item(5).
                    If picImg6.Image IsNot Nothing Then
                        ' For a question that has exactly six filled slots, this line runs after
                        ' slot 5 has made Item(4) the last, and it moves the mark on.
                        nodo_resp.ChildNodes.Item(4).Attributes.GetNamedItem("Ultimo").Value = "no"
                        ' Example: a question saved earlier with five caminos and a sixth picture
                        ' now filled takes this branch and grows to six children.
                        If nodo_resp.ChildNodes.Count = 5 Then
                            Dim xmlFragmento As XmlNode
                            xmlFragmento = m_xmld.CreateNode(XmlNodeType.Element, "camino", "camino", "")
                            Dim atributo As XmlAttribute
                            atributo = m_xmld.CreateAttribute("id")
                            atributo.Value = cbo_tipoB.Text
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("nivel")
                            ' nivel "6" for what becomes the sixth child.
                            atributo.Value = "6"
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("cxp")
                            ' The sixth camino's coordinates come from lbl_cxpImg6 through
                            ' lbl_cygImg6.
                            atributo.Value = lbl_cxpImg6.Text
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("cyp")
                            atributo.Value = lbl_cypImg6.Text
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("cxg")
                            atributo.Value = lbl_cxgImg6.Text
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("cyg")
                            atributo.Value = lbl_cygImg6.Text
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("Ultimo")
                            atributo.Value = "si"
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("Imagen")
                            atributo.Value = ""
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)
                        Else
                            nodo_resp.ChildNodes.Item(4).Attributes.GetNamedItem("Ultimo").Value = "no"
                            ' Item(5), the sixth child, becomes the last one and takes the slot 6
                            ' coordinates.
                            nodo_resp.ChildNodes.Item(5).Attributes.GetNamedItem("Ultimo").Value = "si"
                            nodo_resp.ChildNodes.Item(5).Attributes.GetNamedItem("cxp").Value = lbl_cxpImg6.Text
                            nodo_resp.ChildNodes.Item(5).Attributes.GetNamedItem("cyp").Value = lbl_cypImg6.Text
                            nodo_resp.ChildNodes.Item(5).Attributes.GetNamedItem("cxg").Value = lbl_cxgImg6.Text
                            nodo_resp.ChildNodes.Item(5).Attributes.GetNamedItem("cyg").Value = lbl_cygImg6.Text
                        End If
                        ' The slot 6 file is copied and stored as in slot 1, reading lbl_Img6.
                        If IO.Path.IsPathRooted(lbl_Img6.Text) Then
                            Dim archivo_viejo As String
                            archivo_viejo = My.Computer.FileSystem.GetParentPath(txt_ruta.Text) & "\" & ruta_imagenI_vieja
                            Dim archivo_actual As String
                            archivo_actual = My.Computer.FileSystem.GetParentPath(archivo_viejo) & "\" & Extraer(lbl_Img6.Text, "\")
                            File.Copy(lbl_Img6.Text, archivo_actual, True)
                            Dim ruta_imag As String
                            ruta_imag = My.Computer.FileSystem.GetParentPath(ruta_imagenI_vieja)
                            ruta_imag = ruta_imag.Replace("\", "/")
                            ruta_imag = ruta_imag & "/" & Extraer(lbl_Img6.Text, "\")
                            nodo_resp.ChildNodes.Item(4).Attributes.GetNamedItem("Imagen").Value = ruta_imag
                            ' The relative path replaces the picked path in lbl_Img6 once the copy
                            ' has succeeded.
                            lbl_Img6.Text = ruta_imag
                        End If
                    End If

                    ' Slot 7: previous Item(5), a count of 6 to append, nivel "7", and an Else
                    ' branch that rewrites Item(6).
                    If picImg7.Image IsNot Nothing Then
                        ' Reaching this line with fewer than six children makes Item(5) Nothing,
                        ' and the save ends in the Catch before the XML is written.
                        nodo_resp.ChildNodes.Item(5).Attributes.GetNamedItem("Ultimo").Value = "no"
                        ' Example: six caminos and a newly filled seventh picture give a count of
                        ' 6, so a seventh camino is appended and the count becomes 7.
                        If nodo_resp.ChildNodes.Count = 6 Then
                            Dim xmlFragmento As XmlNode
                            xmlFragmento = m_xmld.CreateNode(XmlNodeType.Element, "camino", "camino", "")
                            Dim atributo As XmlAttribute
                            atributo = m_xmld.CreateAttribute("id")
                            atributo.Value = cbo_tipoB.Text
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("nivel")
                            ' nivel "7" for what becomes the seventh child.
                            atributo.Value = "7"
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("cxp")
                            ' The seventh camino's coordinates come from lbl_cxpImg7 through
                            ' lbl_cygImg7.
                            atributo.Value = lbl_cxpImg7.Text
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("cyp")
                            atributo.Value = lbl_cypImg7.Text
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("cxg")
                            atributo.Value = lbl_cxgImg7.Text
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("cyg")
                            atributo.Value = lbl_cygImg7.Text
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("Ultimo")
                            atributo.Value = "si"
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("Imagen")
                            atributo.Value = ""
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)
                        Else
                            nodo_resp.ChildNodes.Item(5).Attributes.GetNamedItem("Ultimo").Value = "no"
                            ' Item(6), the seventh child, becomes the last one and takes the slot
                            ' 7 coordinates.
                            nodo_resp.ChildNodes.Item(6).Attributes.GetNamedItem("Ultimo").Value = "si"
                            nodo_resp.ChildNodes.Item(6).Attributes.GetNamedItem("cxp").Value = lbl_cxpImg7.Text
                            nodo_resp.ChildNodes.Item(6).Attributes.GetNamedItem("cyp").Value = lbl_cypImg7.Text
                            nodo_resp.ChildNodes.Item(6).Attributes.GetNamedItem("cxg").Value = lbl_cxgImg7.Text
                            nodo_resp.ChildNodes.Item(6).Attributes.GetNamedItem("cyg").Value = lbl_cygImg7.Text
                        End If
                        ' The slot 7 file is copied and stored as in slot 1, reading lbl_Img7.
                        If IO.Path.IsPathRooted(lbl_Img7.Text) Then
                            Dim archivo_viejo As String
                            archivo_viejo = My.Computer.FileSystem.GetParentPath(txt_ruta.Text) & "\" & ruta_imagenI_vieja
                            Dim archivo_actual As String
                            archivo_actual = My.Computer.FileSystem.GetParentPath(archivo_viejo) & "\" & Extraer(lbl_Img7.Text, "\")
                            File.Copy(lbl_Img7.Text, archivo_actual, True)
                            Dim ruta_imag As String
                            ruta_imag = My.Computer.FileSystem.GetParentPath(ruta_imagenI_vieja)
                            ruta_imag = ruta_imag.Replace("\", "/")
                            ruta_imag = ruta_imag & "/" & Extraer(lbl_Img7.Text, "\")
                            nodo_resp.ChildNodes.Item(5).Attributes.GetNamedItem("Imagen").Value = ruta_imag
                            ' lbl_Img7 now holds the relative path, and the next save skips this
                            ' copy.
                            lbl_Img7.Text = ruta_imag
                        End If
                    End If

                    ' Slot 8: previous Item(6), a count of 7 to append, nivel "8", and an Else
                    ' branch that rewrites Item(7).
                    If picImg8.Image IsNot Nothing Then
                        ' With picImg8 filled, at least seven children must exist at this point.
                        nodo_resp.ChildNodes.Item(6).Attributes.GetNamedItem("Ultimo").Value = "no"
                        ' Example: a question with seven caminos and a newly filled eighth picture
                        ' has a count of 7, so one camino is appended and the count becomes 8 for
                        ' slot 9's check.
                        If nodo_resp.ChildNodes.Count = 7 Then
                            Dim xmlFragmento As XmlNode
                            xmlFragmento = m_xmld.CreateNode(XmlNodeType.Element, "camino", "camino", "")
                            Dim atributo As XmlAttribute
                            atributo = m_xmld.CreateAttribute("id")
                            atributo.Value = cbo_tipoB.Text
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("nivel")
                            ' nivel "8" for what becomes the eighth child.
                            atributo.Value = "8"
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("cxp")
                            ' The eighth camino's coordinates come from lbl_cxpImg8 through
                            ' lbl_cygImg8.
                            atributo.Value = lbl_cxpImg8.Text
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("cyp")
                            atributo.Value = lbl_cypImg8.Text
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("cxg")
                            atributo.Value = lbl_cxgImg8.Text
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("cyg")
                            atributo.Value = lbl_cygImg8.Text
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("Ultimo")
                            atributo.Value = "si"
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("Imagen")
                            atributo.Value = ""
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)
                        Else
                            nodo_resp.ChildNodes.Item(6).Attributes.GetNamedItem("Ultimo").Value = "no"
                            ' Item(7), the eighth child, becomes the last one and takes the slot 8
                            ' coordinates.
                            nodo_resp.ChildNodes.Item(7).Attributes.GetNamedItem("Ultimo").Value = "si"
                            nodo_resp.ChildNodes.Item(7).Attributes.GetNamedItem("cxp").Value = lbl_cxpImg8.Text
                            nodo_resp.ChildNodes.Item(7).Attributes.GetNamedItem("cyp").Value = lbl_cypImg8.Text
                            nodo_resp.ChildNodes.Item(7).Attributes.GetNamedItem("cxg").Value = lbl_cxgImg8.Text
                            nodo_resp.ChildNodes.Item(7).Attributes.GetNamedItem("cyg").Value = lbl_cygImg8.Text
                        End If
                        ' The slot 8 file is copied and stored as in slot 1, reading lbl_Img8.
                        If IO.Path.IsPathRooted(lbl_Img8.Text) Then
                            Dim archivo_viejo As String
                            archivo_viejo = My.Computer.FileSystem.GetParentPath(txt_ruta.Text) & "\" & ruta_imagenI_vieja
                            Dim archivo_actual As String
                            archivo_actual = My.Computer.FileSystem.GetParentPath(archivo_viejo) & "\" & Extraer(lbl_Img8.Text, "\")
                            File.Copy(lbl_Img8.Text, archivo_actual, True)
                            Dim ruta_imag As String
                            ruta_imag = My.Computer.FileSystem.GetParentPath(ruta_imagenI_vieja)
                            ruta_imag = ruta_imag.Replace("\", "/")
                            ruta_imag = ruta_imag & "/" & Extraer(lbl_Img8.Text, "\")
                            nodo_resp.ChildNodes.Item(6).Attributes.GetNamedItem("Imagen").Value = ruta_imag
                            ' lbl_Img8 now holds the relative path, and the next save skips this
                            ' copy.
                            lbl_Img8.Text = ruta_imag
                        End If
                    End If

                    ' Slot 9: previous Item(7), a count of 8 to append, nivel "9", and an Else
                    ' branch that rewrites Item(8).
                    If picImg9.Image IsNot Nothing Then
                        ' With picImg9 filled, at least eight children must exist here, or Item(7)
                        ' is Nothing and the save ends in the Catch.
                        nodo_resp.ChildNodes.Item(7).Attributes.GetNamedItem("Ultimo").Value = "no"
                        ' Example: eight caminos and a newly filled ninth picture give a count of
                        ' 8, so a ninth camino is appended and the count becomes 9.
                        If nodo_resp.ChildNodes.Count = 8 Then
                            Dim xmlFragmento As XmlNode
                            xmlFragmento = m_xmld.CreateNode(XmlNodeType.Element, "camino", "camino", "")
                            Dim atributo As XmlAttribute
                            atributo = m_xmld.CreateAttribute("id")
                            atributo.Value = cbo_tipoB.Text
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("nivel")
                            ' nivel "9" for what becomes the ninth child.
                            atributo.Value = "9"
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("cxp")
                            ' The ninth camino's coordinates come from lbl_cxpImg9 through
                            ' lbl_cygImg9.
                            atributo.Value = lbl_cxpImg9.Text
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("cyp")
                            atributo.Value = lbl_cypImg9.Text
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("cxg")
                            atributo.Value = lbl_cxgImg9.Text
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("cyg")
                            atributo.Value = lbl_cygImg9.Text
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("Ultimo")
                            atributo.Value = "si"
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("Imagen")
                            atributo.Value = ""
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)
                        Else
                            nodo_resp.ChildNodes.Item(7).Attributes.GetNamedItem("Ultimo").Value = "no"
                            ' Item(8), the ninth child, becomes the last one and takes the slot 9
                            ' coordinates.
                            nodo_resp.ChildNodes.Item(8).Attributes.GetNamedItem("Ultimo").Value = "si"
                            nodo_resp.ChildNodes.Item(8).Attributes.GetNamedItem("cxp").Value = lbl_cxpImg9.Text
                            nodo_resp.ChildNodes.Item(8).Attributes.GetNamedItem("cyp").Value = lbl_cypImg9.Text
                            nodo_resp.ChildNodes.Item(8).Attributes.GetNamedItem("cxg").Value = lbl_cxgImg9.Text
                            nodo_resp.ChildNodes.Item(8).Attributes.GetNamedItem("cyg").Value = lbl_cygImg9.Text
                        End If
                        ' The slot 9 file is copied and stored as in slot 1, reading lbl_Img9.
                        If IO.Path.IsPathRooted(lbl_Img9.Text) Then
                            Dim archivo_viejo As String
                            archivo_viejo = My.Computer.FileSystem.GetParentPath(txt_ruta.Text) & "\" & ruta_imagenI_vieja
                            Dim archivo_actual As String
                            archivo_actual = My.Computer.FileSystem.GetParentPath(archivo_viejo) & "\" & Extraer(lbl_Img9.Text, "\")
                            File.Copy(lbl_Img9.Text, archivo_actual, True)
                            Dim ruta_imag As String
                            ruta_imag = My.Computer.FileSystem.GetParentPath(ruta_imagenI_vieja)
                            ruta_imag = ruta_imag.Replace("\", "/")
                            ruta_imag = ruta_imag & "/" & Extraer(lbl_Img9.Text, "\")
                            nodo_resp.ChildNodes.Item(7).Attributes.GetNamedItem("Imagen").Value = ruta_imag
                            ' lbl_Img9 now holds the relative path, and the next save skips this
                            ' copy.
                            lbl_Img9.Text = ruta_imag
                        End If
                    End If


                    ' Slot 10: previous Item(8), a count of 9 to append, nivel "10", and an Else
                    ' branch that rewrites Item(9).
                    If picImg10.Image IsNot Nothing Then
                        ' With picImg10 filled, at least nine children must exist here.
                        nodo_resp.ChildNodes.Item(8).Attributes.GetNamedItem("Ultimo").Value = "no"
                        ' Example: nine caminos and a newly filled tenth picture give a count of
                        ' 9, so one camino is appended and slot 11 then sees a count of 10.
                        If nodo_resp.ChildNodes.Count = 9 Then
                            Dim xmlFragmento As XmlNode
                            xmlFragmento = m_xmld.CreateNode(XmlNodeType.Element, "camino", "camino", "")
                            Dim atributo As XmlAttribute
                            atributo = m_xmld.CreateAttribute("id")
                            atributo.Value = cbo_tipoB.Text
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("nivel")
                            ' nivel "10" for what becomes the tenth child. It is stored as the
                            ' text "10".
                            atributo.Value = "10"
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("cxp")
                            ' The tenth camino's coordinates come from lbl_cxpImg10 through
                            ' lbl_cygImg10.
                            atributo.Value = lbl_cxpImg10.Text
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("cyp")
                            atributo.Value = lbl_cypImg10.Text
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("cxg")
                            atributo.Value = lbl_cxgImg10.Text
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("cyg")
                            atributo.Value = lbl_cygImg10.Text
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("Ultimo")
                            atributo.Value = "si"
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("Imagen")
                            atributo.Value = ""
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)
                        Else
                            nodo_resp.ChildNodes.Item(8).Attributes.GetNamedItem("Ultimo").Value = "no"
                            ' Item(9), the tenth child, becomes the last one and takes the slot 10
                            ' coordinates.
                            nodo_resp.ChildNodes.Item(9).Attributes.GetNamedItem("Ultimo").Value = "si"
                            nodo_resp.ChildNodes.Item(9).Attributes.GetNamedItem("cxp").Value = lbl_cxpImg10.Text
                            nodo_resp.ChildNodes.Item(9).Attributes.GetNamedItem("cyp").Value = lbl_cypImg10.Text
                            nodo_resp.ChildNodes.Item(9).Attributes.GetNamedItem("cxg").Value = lbl_cxgImg10.Text
                            nodo_resp.ChildNodes.Item(9).Attributes.GetNamedItem("cyg").Value = lbl_cygImg10.Text
                        End If
                        ' The slot 10 file is copied and stored as in slot 1, reading lbl_Img10.
                        If IO.Path.IsPathRooted(lbl_Img10.Text) Then
                            Dim archivo_viejo As String
                            archivo_viejo = My.Computer.FileSystem.GetParentPath(txt_ruta.Text) & "\" & ruta_imagenI_vieja
                            Dim archivo_actual As String
                            archivo_actual = My.Computer.FileSystem.GetParentPath(archivo_viejo) & "\" & Extraer(lbl_Img10.Text, "\")
                            File.Copy(lbl_Img10.Text, archivo_actual, True)
                            Dim ruta_imag As String
                            ruta_imag = My.Computer.FileSystem.GetParentPath(ruta_imagenI_vieja)
                            ruta_imag = ruta_imag.Replace("\", "/")
                            ruta_imag = ruta_imag & "/" & Extraer(lbl_Img10.Text, "\")
                            nodo_resp.ChildNodes.Item(8).Attributes.GetNamedItem("Imagen").Value = ruta_imag
                            ' lbl_Img10 now holds the relative path, and the next save skips this
                            ' copy.
                            lbl_Img10.Text = ruta_imag
                        End If
                    End If


                    ' Slot 11: previous Item(9), a count of 10 to append, nivel "11", and an Else
                    ' branch that rewrites Item(10).
                    If picImg11.Image IsNot Nothing Then
                        ' With picImg11 filled, at least ten children must exist here.
                        nodo_resp.ChildNodes.Item(9).Attributes.GetNamedItem("Ultimo").Value = "no"
                        ' Slot 11 is the last one handled. Children beyond the eleventh are left
                        ' unchanged, including their Ultimo values.
                        If nodo_resp.ChildNodes.Count = 10 Then
                            Dim xmlFragmento As XmlNode
                            xmlFragmento = m_xmld.CreateNode(XmlNodeType.Element, "camino", "camino", "")
                            Dim atributo As XmlAttribute
                            atributo = m_xmld.CreateAttribute("id")
                            atributo.Value = cbo_tipoB.Text
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("nivel")
                            ' nivel "11" is the highest value this method writes.
                            atributo.Value = "11"
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("cxp")
                            ' The eleventh camino's coordinates come from lbl_cxpImg11 through
                            ' lbl_cygImg11.
                            atributo.Value = lbl_cxpImg11.Text
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("cyp")
                            atributo.Value = lbl_cypImg11.Text
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("cxg")
                            atributo.Value = lbl_cxgImg11.Text
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("cyg")
                            atributo.Value = lbl_cygImg11.Text
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("Ultimo")
                            atributo.Value = "si"
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)

                            atributo = m_xmld.CreateAttribute("Imagen")
                            atributo.Value = ""
                            xmlFragmento.Attributes.Append(atributo)
                            nodo_resp.AppendChild(xmlFragmento)
                        Else
                            nodo_resp.ChildNodes.Item(9).Attributes.GetNamedItem("Ultimo").Value = "no"
                            ' Item(10), the eleventh child, is the highest index this method
                            ' touches. It becomes the last one and takes the slot 11 coordinates.
                            nodo_resp.ChildNodes.Item(10).Attributes.GetNamedItem("Ultimo").Value = "si"
                            nodo_resp.ChildNodes.Item(10).Attributes.GetNamedItem("cxp").Value = lbl_cxpImg11.Text
                            nodo_resp.ChildNodes.Item(10).Attributes.GetNamedItem("cyp").Value = lbl_cypImg11.Text
                            nodo_resp.ChildNodes.Item(10).Attributes.GetNamedItem("cxg").Value = lbl_cxgImg11.Text
                            nodo_resp.ChildNodes.Item(10).Attributes.GetNamedItem("cyg").Value = lbl_cygImg11.Text
                        End If
                        ' The slot 11 file is copied and stored as in slot 1, reading lbl_Img11.
                        If IO.Path.IsPathRooted(lbl_Img11.Text) Then
                            Dim archivo_viejo As String
                            archivo_viejo = My.Computer.FileSystem.GetParentPath(txt_ruta.Text) & "\" & ruta_imagenI_vieja
                            Dim archivo_actual As String
                            archivo_actual = My.Computer.FileSystem.GetParentPath(archivo_viejo) & "\" & Extraer(lbl_Img11.Text, "\")
                            File.Copy(lbl_Img11.Text, archivo_actual, True)
                            Dim ruta_imag As String
                            ruta_imag = My.Computer.FileSystem.GetParentPath(ruta_imagenI_vieja)
                            ruta_imag = ruta_imag.Replace("\", "/")
                            ruta_imag = ruta_imag & "/" & Extraer(lbl_Img11.Text, "\")
                            nodo_resp.ChildNodes.Item(9).Attributes.GetNamedItem("Imagen").Value = ruta_imag
                            ' lbl_Img11 now holds the relative path, and the next save skips this
                            ' copy.
                            lbl_Img11.Text = ruta_imag
                        End If
                    End If


                End If
            Next

            'loo mismo pa todes
            ' The whole document is written back in one call, so the XML gets either every edit
            ' of this click or none of them.
            m_xmld.Save(archivoXML)

            ' The selected index is taken before Button2 reloads the list, so that the edited
            ' question can be selected again afterwards.
            Dim selinde As Integer
            ' SelectedIndex is -1 when the id was typed rather than picked from the list.
            ' Assigning -1 back after the reload clears the selection instead of throwing.
            selinde = cbo_tipoB.SelectedIndex

            'temporal para que recuago actualizado el combo
            Button2.PerformClick()

            ' Button2's Click only runs when the button can be selected, so a disabled or hidden
            ' Button2 leaves the list unreloaded. If the reload leaves fewer items than the saved
            ' index, this assignment throws. The error box then appears even though the file was
            ' already saved.
            cbo_tipoB.SelectedIndex = selinde
            ' The confirmation appears only after the save, the reload and the reselection have
            ' all succeeded.
            MsgBox("Guardado correctamente", MsgBoxStyle.Information, "Info")
            ' Focus returns the cursor to the question list for the next edit. This line runs only
            ' when no step above threw.
            cbo_tipoB.Focus()

        Catch ex As Exception
            ' Any exception from the steps above lands here, including ones raised after the file
            ' was written. Images copied before the failure stay in place.
            MsgBox("Error al guardar (B): " & ex.ToString, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
End Class
