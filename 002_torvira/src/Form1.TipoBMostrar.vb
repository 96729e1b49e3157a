' Fills the block tab's question view when an item is picked in cbo_tipoB. It reloads the course
' XML from archivoXML and finds the question whose id matches the selected item. It then shows
' that question's Text and loads up to eleven images into picImg1 to picImg11, drawing a black box
' on each. The box corners for each slot are read from the question's child elements and kept as
' text in the lbl_cxp, lbl_cyp, lbl_cxg and lbl_cyg labels, which are read back when drawing.
' Slots are filled in order until a child's Ultimo attribute is not "no". Image paths are resolved
' against the folder of the file named in txt_ruta, and any failure shows a message box while
' keeping whatever was already put on screen.
Imports System.Xml
Imports System.IO
Imports Ionic.Zip


Partial Public Class Form1
    Inherits System.Windows.Forms.Form


#Region "PESTAÑA BLOQUE, MOSTRAR"

    ''' <summary>
    ''' Runs on every selection change, including changes made from code, and rereads the XML file
    ''' from disk each time rather than using a cached copy.
    ''' </summary>
    Private Sub cbo_tipoB_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo_tipoB.SelectedIndexChanged
        ' The whole body sits in one Try, so an error at any step leaves the controls as far as
        ' they had been updated, for example slot 1 drawn while slot 2 still shows its reset
        ' state.
        Try
            ' The question text is cleared before the lookup, so it stays empty if no question
            ' carries the selected id, while the pictures and labels then keep the previous
            ' question's content, because they are only reset inside a match.
            txt_preguntaB.Text = ""
            ' The save button is enabled before any loading, so it is already on even when the
            ' load that follows fails.
            btn_guardarcambiosB.Enabled = True


            ' Any real index passes this test. A SelectedIndex of -1 also gets through, and the
            ' later Items(-1) lookup then throws as soon as a question node exists, which lands in
            ' the Catch.
            If cbo_tipoB.SelectedIndex <> 5000 Then

                Dim x_doc As XmlDocument
                Dim x_nodos As XmlNodeList
                Dim x_nodo As XmlNode

                'LOADING XML FILE
                x_doc = New XmlDocument
                ' The file is decoded as UTF-8 whatever encoding the XML declaration names,
                ' because the document is loaded from a text reader rather than from the path.
                ' The reader is closed as soon as the file is loaded, also when loading fails.
                Using LeerXml As New StreamReader(archivoXML, System.Text.Encoding.GetEncoding("UTF-8"))
                    x_doc.Load(LeerXml)
                End Using
                ' Only question elements nested exactly as course/module/level/question are found.
                ' With none, the loop does nothing and only the tab switch below runs.
                x_nodos = x_doc.SelectNodes("/course/module/level/question")

                ' The loop does not stop at a match, so if two questions share an id the later one
                ' overwrites everything the earlier one set.
                For Each x_nodo In x_nodos

                    ' The id attribute is compared with the selected combo item. A question with
                    ' no id attribute makes GetNamedItem return Nothing, and reading .Value then
                    ' throws and ends the whole load.
                    If x_nodo.Attributes.GetNamedItem("id").Value = cbo_tipoB.Items(cbo_tipoB.SelectedIndex) Then

                        ' A missing Text attribute throws here, before any picture is reset.
                        txt_preguntaB.Text = x_nodo.Attributes.GetNamedItem("Text").Value

                        ' All eleven slots are emptied first so that slots the new question does
                        ' not reach show no image left over from the previous question.
                        picImg1.Image = Nothing
                        picImg2.Image = Nothing
                        picImg3.Image = Nothing
                        picImg4.Image = Nothing
                        picImg5.Image = Nothing
                        picImg6.Image = Nothing
                        picImg7.Image = Nothing
                        picImg8.Image = Nothing
                        picImg9.Image = Nothing
                        picImg10.Image = Nothing
                        picImg11.Image = Nothing

                        ' The four defaults describe a box from (5,8) to (32,30). Slots not
                        ' reached by the chain keep these values in their labels.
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

                        ' Empty image names mark slots that the current question does not use.
                        lbl_Img1.Text = ""
                        lbl_Img2.Text = ""
                        lbl_Img3.Text = ""
                        lbl_Img4.Text = ""
                        lbl_Img5.Text = ""
                        lbl_Img6.Text = ""
                        lbl_Img7.Text = ""
                        lbl_Img8.Text = ""
                        lbl_Img9.Text = ""
                        lbl_Img10.Text = ""
                        lbl_Img11.Text = ""

                        ' salir gates the eleven blocks below. Block n runs only while every
                        ' earlier block read Ultimo = "no", so at most eleven slots are filled,
                        ' and a "no" on the eleventh child has no further effect.
                        Dim salir As Boolean = False

                        'LEER LOS DATOS DE X_NODO
                        '-------------------------------------------------------------------------------------------------

                        If salir = False Then
                            ' ChildNodes counts every child node, so a comment placed among the
                            ' question's child elements shifts these indices, and its missing
                            ' Attributes would throw.
                            lbl_cxpImg1.Text = x_nodo.ChildNodes(0).Attributes.GetNamedItem("cxp").Value
                            lbl_cypImg1.Text = x_nodo.ChildNodes(0).Attributes.GetNamedItem("cyp").Value
                            lbl_cxgImg1.Text = x_nodo.ChildNodes(0).Attributes.GetNamedItem("cxg").Value
                            lbl_cygImg1.Text = x_nodo.ChildNodes(0).Attributes.GetNamedItem("cyg").Value
                            ' Slot 1 takes its image name from the question's own Image1
                            ' attribute, while every later slot takes it from a child element.
                            lbl_Img1.Text = x_nodo.Attributes.GetNamedItem("Image1").Value

                            Dim cxp, cyp As Integer
                            Dim cxg, cyg As Integer

                            ' ruta_imagenI_vieja is not declared in this method. Each block
                            ' overwrites it, so after the load it holds the name of the last slot
                            ' reached.
                            ruta_imagenI_vieja = lbl_Img1.Text.Replace("/", IO.Path.DirectorySeparatorChar)
                            ' The stored name is relative to the folder holding the file named in
                            ' txt_ruta, with forward slashes turned into the system's separator,
                            ' e.g. "img/p1.png" becomes "<that folder>\img\p1.png" on Windows. A
                            ' missing file raises in FromFile and ends the load.
                            picImg1.Image = New Bitmap(Image.FromFile(IO.Path.Combine(My.Computer.FileSystem.GetParentPath(txt_ruta.Text), ruta_imagenI_vieja)))

                            'CUADRO
                            '-------------------------------------------------------------------------------------------------
                            bitmapB = New Bitmap(picImg1.Image)
                            ' The box is drawn on a further copy of the displayed image, and that
                            ' copy replaces it below. graficoB and lapizB are also reassigned in
                            ' every block.
                            graficoB = Graphics.FromImage(bitmapB)
                            lapizB = New Pen(Color.Black, 2)

                            ' The two top-left values are rounded differently: CInt rounds half to
                            ' even while Int floors first. So cxp "5.5" gives 6 and cyp "8.5"
                            ' gives 8. The strings are parsed with the current culture's decimal
                            ' separator.
                            cxp = CInt(lbl_cxpImg1.Text)
                            cyp = CInt(Int(lbl_cypImg1.Text))

                            ' The size is the far corner minus the near corner. With the defaults,
                            ' 32 - 5 gives a width of 27 and 30 - 8 gives a height of 22.
                            cxg = CInt(CDbl(lbl_cxgImg1.Text) - CDbl(lbl_cxpImg1.Text))

                            cyg = CInt(CDbl(lbl_cygImg1.Text) - CDbl(lbl_cypImg1.Text))

                            ' The 2-pixel pen is centred on the outline, so about one pixel of the
                            ' line falls outside the given rectangle.
                            graficoB.DrawRectangle(lapizB, cxp, cyp, cxg, cyg)

                            ' The picture box now shows the boxed copy, and Refresh repaints it
                            ' straight away rather than waiting for the next paint.
                            picImg1.Image = bitmapB
                            picImg1.Refresh()

                            ' Any value other than exactly "no", such as a different case, ends
                            ' the chain after this slot. A missing Ultimo attribute throws
                            ' instead.
                            If x_nodo.ChildNodes(0).Attributes.GetNamedItem("Ultimo").Value = "no" Then
                                salir = False
                            Else
                                salir = True
                            End If
                        End If
                        ''-------------------------------------------------------------------------------------------------


                        If salir = False Then
                            ' Slot 2 takes its coordinates from the second child element.
                            lbl_cxpImg2.Text = x_nodo.ChildNodes(1).Attributes.GetNamedItem("cxp").Value
                            lbl_cypImg2.Text = x_nodo.ChildNodes(1).Attributes.GetNamedItem("cyp").Value
                            lbl_cxgImg2.Text = x_nodo.ChildNodes(1).Attributes.GetNamedItem("cxg").Value
                            lbl_cygImg2.Text = x_nodo.ChildNodes(1).Attributes.GetNamedItem("cyg").Value
                            ' The image name for slot 2 comes from the first child's Imagen
                            ' attribute, one position behind the child that supplies its
                            ' coordinates. The same offset holds for every later slot.
                            lbl_Img2.Text = x_nodo.ChildNodes(0).Attributes.GetNamedItem("Imagen").Value

                            Dim cxp, cyp As Integer
                            Dim cxg, cyg As Integer


                            ' Path handling matches slot 1: the name is made relative to the
                            ' folder of txt_ruta's file.
                            ruta_imagenI_vieja = lbl_Img2.Text.Replace("/", IO.Path.DirectorySeparatorChar)
                            picImg2.Image = New Bitmap(Image.FromFile(IO.Path.Combine(My.Computer.FileSystem.GetParentPath(txt_ruta.Text), ruta_imagenI_vieja)))

                            'CUADRO
                            '-------------------------------------------------------------------------------------------------

                            bitmapB = New Bitmap(picImg2.Image)
                            ' The same drawing objects are replaced again, so only the last slot's
                            ' graphics and pen remain referenced after the load.
                            graficoB = Graphics.FromImage(bitmapB)
                            lapizB = New Pen(Color.Black, 2)

                            cxp = CInt(lbl_cxpImg2.Text)
                            cyp = CInt(Int(lbl_cypImg2.Text))

                            ' cxg and cyg are the opposite corner, not a size. For example, cxp 10
                            ' and cxg 60 give a width of 50.
                            cxg = CInt(CDbl(lbl_cxgImg2.Text) - CDbl(lbl_cxpImg2.Text))

                            cyg = CInt(CDbl(lbl_cygImg2.Text) - CDbl(lbl_cypImg2.Text))

                            graficoB.DrawRectangle(lapizB, cxp, cyp, cxg, cyg)

                            picImg2.Image = bitmapB
                            picImg2.Refresh()

                            ' The second child's Ultimo decides whether slot 3 is attempted.
                            If x_nodo.ChildNodes(1).Attributes.GetNamedItem("Ultimo").Value = "no" Then
                                salir = False
                            Else
                                salir = True

                            End If
                        End If
                        ''--------------------------------------------------------

                        If salir = False Then
                            ' Slot 3 takes its coordinates from the third child element.
                            lbl_cxpImg3.Text = x_nodo.ChildNodes(2).Attributes.GetNamedItem("cxp").Value
                            lbl_cypImg3.Text = x_nodo.ChildNodes(2).Attributes.GetNamedItem("cyp").Value
                            lbl_cxgImg3.Text = x_nodo.ChildNodes(2).Attributes.GetNamedItem("cxg").Value
                            lbl_cygImg3.Text = x_nodo.ChildNodes(2).Attributes.GetNamedItem("cyg").Value
                            ' Its image name comes from the second child.
                            lbl_Img3.Text = x_nodo.ChildNodes(1).Attributes.GetNamedItem("Imagen").Value

                            Dim cxp, cyp As Integer
                            Dim cxg, cyg As Integer

                            ruta_imagenI_vieja = lbl_Img3.Text.Replace("/", IO.Path.DirectorySeparatorChar)
                            picImg3.Image = New Bitmap(Image.FromFile(IO.Path.Combine(My.Computer.FileSystem.GetParentPath(txt_ruta.Text), ruta_imagenI_vieja)))

                            'CUADRO
                            '-------------------------------------------------------------------------------------------------

                            bitmapB = New Bitmap(picImg3.Image)
                            graficoB = Graphics.FromImage(bitmapB)
                            lapizB = New Pen(Color.Black, 2)

                            cxp = CInt(lbl_cxpImg3.Text)
                            cyp = CInt(Int(lbl_cypImg3.Text))

                            cxg = CInt(CDbl(lbl_cxgImg3.Text) - CDbl(lbl_cxpImg3.Text))

                            cyg = CInt(CDbl(lbl_cygImg3.Text) - CDbl(lbl_cypImg3.Text))

                            graficoB.DrawRectangle(lapizB, cxp, cyp, cxg, cyg)

                            picImg3.Image = bitmapB
                            picImg3.Refresh()

                            ' Continuing to slot 4 requires the third child to exist with Ultimo =
                            ' "no".
                            If x_nodo.ChildNodes(2).Attributes.GetNamedItem("Ultimo").Value = "no" Then
                                salir = False
                            Else
                                salir = True
                            End If
                        End If
                        ''--------------------------------------------------------

                        If salir = False Then
                            ' Slot 4 takes its coordinates from the fourth child element.
                            lbl_cxpImg4.Text = x_nodo.ChildNodes(3).Attributes.GetNamedItem("cxp").Value
                            lbl_cypImg4.Text = x_nodo.ChildNodes(3).Attributes.GetNamedItem("cyp").Value
                            lbl_cxgImg4.Text = x_nodo.ChildNodes(3).Attributes.GetNamedItem("cxg").Value
                            lbl_cygImg4.Text = x_nodo.ChildNodes(3).Attributes.GetNamedItem("cyg").Value
                            ' Its image name comes from the third child.
                            lbl_Img4.Text = x_nodo.ChildNodes(2).Attributes.GetNamedItem("Imagen").Value

                            Dim cxp, cyp As Integer
                            Dim cxg, cyg As Integer

                            ruta_imagenI_vieja = lbl_Img4.Text.Replace("/", IO.Path.DirectorySeparatorChar)
                            picImg4.Image = New Bitmap(Image.FromFile(IO.Path.Combine(My.Computer.FileSystem.GetParentPath(txt_ruta.Text), ruta_imagenI_vieja)))

                            'CUADRO
                            '-------------------------------------------------------------------------------------------------

                            bitmapB = New Bitmap(picImg4.Image)
                            graficoB = Graphics.FromImage(bitmapB)
                            lapizB = New Pen(Color.Black, 2)

                            cxp = CInt(lbl_cxpImg4.Text)
                            cyp = CInt(Int(lbl_cypImg4.Text))

                            cxg = CInt(CDbl(lbl_cxgImg4.Text) - CDbl(lbl_cxpImg4.Text))

                            cyg = CInt(CDbl(lbl_cygImg4.Text) - CDbl(lbl_cypImg4.Text))

                            graficoB.DrawRectangle(lapizB, cxp, cyp, cxg, cyg)

                            picImg4.Image = bitmapB
                            picImg4.Refresh()

                            ' The fourth child's Ultimo controls slot 5.
                            If x_nodo.ChildNodes(3).Attributes.GetNamedItem("Ultimo").Value = "no" Then
                                salir = False
                            Else
                                salir = True

                            End If
                        End If
                        ''--------------------------------------------------------

                        If salir = False Then
                            ' Slot 5 takes its coordinates from the fifth child element.
                            lbl_cxpImg5.Text = x_nodo.ChildNodes(4).Attributes.GetNamedItem("cxp").Value
                            lbl_cypImg5.Text = x_nodo.ChildNodes(4).Attributes.GetNamedItem("cyp").Value
                            lbl_cxgImg5.Text = x_nodo.ChildNodes(4).Attributes.GetNamedItem("cxg").Value
                            lbl_cygImg5.Text = x_nodo.ChildNodes(4).Attributes.GetNamedItem("cyg").Value
                            ' Its image name comes from the fourth child.
                            lbl_Img5.Text = x_nodo.ChildNodes(3).Attributes.GetNamedItem("Imagen").Value

                            Dim cxp, cyp As Integer
                            Dim cxg, cyg As Integer

                            ruta_imagenI_vieja = lbl_Img5.Text.Replace("/", IO.Path.DirectorySeparatorChar)
                            picImg5.Image = New Bitmap(Image.FromFile(IO.Path.Combine(My.Computer.FileSystem.GetParentPath(txt_ruta.Text), ruta_imagenI_vieja)))

                            'CUADRO
                            '-------------------------------------------------------------------------------------------------

                            bitmapB = New Bitmap(picImg5.Image)
                            graficoB = Graphics.FromImage(bitmapB)
                            lapizB = New Pen(Color.Black, 2)

                            cxp = CInt(lbl_cxpImg5.Text)
                            cyp = CInt(Int(lbl_cypImg5.Text))

                            cxg = CInt(CDbl(lbl_cxgImg5.Text) - CDbl(lbl_cxpImg5.Text))

                            cyg = CInt(CDbl(lbl_cygImg5.Text) - CDbl(lbl_cypImg5.Text))

                            graficoB.DrawRectangle(lapizB, cxp, cyp, cxg, cyg)

                            picImg5.Image = bitmapB
                            picImg5.Refresh()

                            ' The fifth child's Ultimo controls slot 6.
                            If x_nodo.ChildNodes(4).Attributes.GetNamedItem("Ultimo").Value = "no" Then
                                salir = False
                            Else
                                salir = True

                            End If
                        End If
                        ''--------------------------------------------------------

                        If salir = False Then
                            ' Slot 6 takes its coordinates from the sixth child element.
                            lbl_cxpImg6.Text = x_nodo.ChildNodes(5).Attributes.GetNamedItem("cxp").Value
                            lbl_cypImg6.Text = x_nodo.ChildNodes(5).Attributes.GetNamedItem("cyp").Value
                            lbl_cxgImg6.Text = x_nodo.ChildNodes(5).Attributes.GetNamedItem("cxg").Value
                            lbl_cygImg6.Text = x_nodo.ChildNodes(5).Attributes.GetNamedItem("cyg").Value
                            ' Its image name comes from the fifth child.
                            lbl_Img6.Text = x_nodo.ChildNodes(4).Attributes.GetNamedItem("Imagen").Value

                            Dim cxp, cyp As Integer
                            Dim cxg, cyg As Integer

                            ruta_imagenI_vieja = lbl_Img6.Text.Replace("/", IO.Path.DirectorySeparatorChar)
                            picImg6.Image = New Bitmap(Image.FromFile(IO.Path.Combine(My.Computer.FileSystem.GetParentPath(txt_ruta.Text), ruta_imagenI_vieja)))

                            'CUADRO
                            '-------------------------------------------------------------------------------------------------

                            bitmapB = New Bitmap(picImg6.Image)
                            graficoB = Graphics.FromImage(bitmapB)
                            lapizB = New Pen(Color.Black, 2)

                            cxp = CInt(lbl_cxpImg6.Text)
                            cyp = CInt(Int(lbl_cypImg6.Text))

                            cxg = CInt(CDbl(lbl_cxgImg6.Text) - CDbl(lbl_cxpImg6.Text))

                            cyg = CInt(CDbl(lbl_cygImg6.Text) - CDbl(lbl_cypImg6.Text))

                            graficoB.DrawRectangle(lapizB, cxp, cyp, cxg, cyg)

                            picImg6.Image = bitmapB
                            picImg6.Refresh()

                            ' The sixth child's Ultimo controls slot 7.
                            If x_nodo.ChildNodes(5).Attributes.GetNamedItem("Ultimo").Value = "no" Then
                                salir = False
                            Else
                                salir = True

                            End If
                        End If
                        ''--------------------------------------------------------

                        If salir = False Then
                            ' Slot 7 takes its coordinates from the seventh child element.
                            lbl_cxpImg7.Text = x_nodo.ChildNodes(6).Attributes.GetNamedItem("cxp").Value
                            lbl_cypImg7.Text = x_nodo.ChildNodes(6).Attributes.GetNamedItem("cyp").Value
                            lbl_cxgImg7.Text = x_nodo.ChildNodes(6).Attributes.GetNamedItem("cxg").Value
                            lbl_cygImg7.Text = x_nodo.ChildNodes(6).Attributes.GetNamedItem("cyg").Value
                            ' Its image name comes from the sixth child.
                            lbl_Img7.Text = x_nodo.ChildNodes(5).Attributes.GetNamedItem("Imagen").Value

                            Dim cxp, cyp As Integer
                            Dim cxg, cyg As Integer
                            ' A missing image for this slot throws in FromFile, and slots 8 to 11
                            ' then keep their reset state.
                            ruta_imagenI_vieja = lbl_Img7.Text.Replace("/", IO.Path.DirectorySeparatorChar)
                            picImg7.Image = New Bitmap(Image.FromFile(IO.Path.Combine(My.Computer.FileSystem.GetParentPath(txt_ruta.Text), ruta_imagenI_vieja)))

                            'CUADRO
                            '-------------------------------------------------------------------------------------------------

                            bitmapB = New Bitmap(picImg7.Image)
                            graficoB = Graphics.FromImage(bitmapB)
                            lapizB = New Pen(Color.Black, 2)

                            cxp = CInt(lbl_cxpImg7.Text)
                            cyp = CInt(Int(lbl_cypImg7.Text))

                            cxg = CInt(CDbl(lbl_cxgImg7.Text) - CDbl(lbl_cxpImg7.Text))

                            cyg = CInt(CDbl(lbl_cygImg7.Text) - CDbl(lbl_cypImg7.Text))

                            graficoB.DrawRectangle(lapizB, cxp, cyp, cxg, cyg)

                            ' From slot 7 on, no Refresh follows the assignment, so the picture
                            ' box repaints on its next paint rather than at once.
                            picImg7.Image = bitmapB

                            ' The seventh child's Ultimo controls slot 8.
                            If x_nodo.ChildNodes(6).Attributes.GetNamedItem("Ultimo").Value = "no" Then
                                salir = False
                            Else
                                salir = True

                            End If
                        End If
                        ''--------------------------------------------------------

                        If salir = False Then
                            ' Slot 8 takes its coordinates from the eighth child element.
                            lbl_cxpImg8.Text = x_nodo.ChildNodes(7).Attributes.GetNamedItem("cxp").Value
                            lbl_cypImg8.Text = x_nodo.ChildNodes(7).Attributes.GetNamedItem("cyp").Value
                            lbl_cxgImg8.Text = x_nodo.ChildNodes(7).Attributes.GetNamedItem("cxg").Value
                            lbl_cygImg8.Text = x_nodo.ChildNodes(7).Attributes.GetNamedItem("cyg").Value
                            ' Its image name comes from the seventh child.
                            lbl_Img8.Text = x_nodo.ChildNodes(6).Attributes.GetNamedItem("Imagen").Value

                            Dim cxp, cyp As Integer
                            Dim cxg, cyg As Integer

                            ruta_imagenI_vieja = lbl_Img8.Text.Replace("/", IO.Path.DirectorySeparatorChar)
                            picImg8.Image = New Bitmap(Image.FromFile(IO.Path.Combine(My.Computer.FileSystem.GetParentPath(txt_ruta.Text), ruta_imagenI_vieja)))

                            'CUADRO
                            '-------------------------------------------------------------------------------------------------
                            bitmapB = New Bitmap(picImg8.Image)
                            graficoB = Graphics.FromImage(bitmapB)
                            lapizB = New Pen(Color.Black, 2)

                            cxp = CInt(lbl_cxpImg8.Text)
                            cyp = CInt(Int(lbl_cypImg8.Text))

                            cxg = CInt(CDbl(lbl_cxgImg8.Text) - CDbl(lbl_cxpImg8.Text))

                            cyg = CInt(CDbl(lbl_cygImg8.Text) - CDbl(lbl_cypImg8.Text))

                            graficoB.DrawRectangle(lapizB, cxp, cyp, cxg, cyg)

                            picImg8.Image = bitmapB

                            ' The eighth child's Ultimo controls slot 9.
                            If x_nodo.ChildNodes(7).Attributes.GetNamedItem("Ultimo").Value = "no" Then
                                salir = False
                            Else
                                salir = True

                            End If
                        End If
                        ''--------------------------------------------------------

                        If salir = False Then
                            ' Slot 9 takes its coordinates from the ninth child element.
                            lbl_cxpImg9.Text = x_nodo.ChildNodes(8).Attributes.GetNamedItem("cxp").Value
                            lbl_cypImg9.Text = x_nodo.ChildNodes(8).Attributes.GetNamedItem("cyp").Value
                            lbl_cxgImg9.Text = x_nodo.ChildNodes(8).Attributes.GetNamedItem("cxg").Value
                            lbl_cygImg9.Text = x_nodo.ChildNodes(8).Attributes.GetNamedItem("cyg").Value
                            ' Its image name comes from the eighth child.
                            lbl_Img9.Text = x_nodo.ChildNodes(7).Attributes.GetNamedItem("Imagen").Value

                            Dim cxp, cyp As Integer
                            Dim cxg, cyg As Integer

                            ruta_imagenI_vieja = lbl_Img9.Text.Replace("/", IO.Path.DirectorySeparatorChar)
                            picImg9.Image = New Bitmap(Image.FromFile(IO.Path.Combine(My.Computer.FileSystem.GetParentPath(txt_ruta.Text), ruta_imagenI_vieja)))

                            'CUADRO
                            '-------------------------------------------------------------------------------------------------

                            bitmapB = New Bitmap(picImg9.Image)
                            graficoB = Graphics.FromImage(bitmapB)
                            lapizB = New Pen(Color.Black, 2)

                            cxp = CInt(lbl_cxpImg9.Text)
                            cyp = CInt(Int(lbl_cypImg9.Text))

                            cxg = CInt(CDbl(lbl_cxgImg9.Text) - CDbl(lbl_cxpImg9.Text))

                            cyg = CInt(CDbl(lbl_cygImg9.Text) - CDbl(lbl_cypImg9.Text))

                            graficoB.DrawRectangle(lapizB, cxp, cyp, cxg, cyg)

                            picImg9.Image = bitmapB

                            ' The ninth child's Ultimo controls slot 10.
                            If x_nodo.ChildNodes(8).Attributes.GetNamedItem("Ultimo").Value = "no" Then
                                salir = False
                            Else
                                salir = True

                            End If
                        End If
                        ''--------------------------------------------------------

                        If salir = False Then
                            ' Slot 10 takes its coordinates from the tenth child element.
                            lbl_cxpImg10.Text = x_nodo.ChildNodes(9).Attributes.GetNamedItem("cxp").Value
                            lbl_cypImg10.Text = x_nodo.ChildNodes(9).Attributes.GetNamedItem("cyp").Value
                            lbl_cxgImg10.Text = x_nodo.ChildNodes(9).Attributes.GetNamedItem("cxg").Value
                            lbl_cygImg10.Text = x_nodo.ChildNodes(9).Attributes.GetNamedItem("cyg").Value
                            ' Its image name comes from the ninth child.
                            lbl_Img10.Text = x_nodo.ChildNodes(8).Attributes.GetNamedItem("Imagen").Value

                            Dim cxp, cyp As Integer
                            Dim cxg, cyg As Integer

                            ruta_imagenI_vieja = lbl_Img10.Text.Replace("/", IO.Path.DirectorySeparatorChar)
                            picImg10.Image = New Bitmap(Image.FromFile(IO.Path.Combine(My.Computer.FileSystem.GetParentPath(txt_ruta.Text), ruta_imagenI_vieja)))

                            'CUADRO
                            '-------------------------------------------------------------------------------------------------

                            bitmapB = New Bitmap(picImg10.Image)
                            graficoB = Graphics.FromImage(bitmapB)
                            lapizB = New Pen(Color.Black, 2)

                            cxp = CInt(lbl_cxpImg10.Text)
                            cyp = CInt(Int(lbl_cypImg10.Text))

                            cxg = CInt(CDbl(lbl_cxgImg10.Text) - CDbl(lbl_cxpImg10.Text))

                            cyg = CInt(CDbl(lbl_cygImg10.Text) - CDbl(lbl_cypImg10.Text))

                            graficoB.DrawRectangle(lapizB, cxp, cyp, cxg, cyg)

                            picImg10.Image = bitmapB

                            ' The tenth child's Ultimo controls slot 11.
                            If x_nodo.ChildNodes(9).Attributes.GetNamedItem("Ultimo").Value = "no" Then
                                salir = False
                            Else
                                salir = True

                            End If
                        End If
                        ''------------------------------------------------------------

                        If salir = False Then
                            ' Slot 11 takes its coordinates from the eleventh child element, the
                            ' last one this method ever reads.
                            lbl_cxpImg11.Text = x_nodo.ChildNodes(10).Attributes.GetNamedItem("cxp").Value
                            lbl_cypImg11.Text = x_nodo.ChildNodes(10).Attributes.GetNamedItem("cyp").Value
                            lbl_cxgImg11.Text = x_nodo.ChildNodes(10).Attributes.GetNamedItem("cxg").Value
                            lbl_cygImg11.Text = x_nodo.ChildNodes(10).Attributes.GetNamedItem("cyg").Value
                            ' Its image name comes from the tenth child.
                            lbl_Img11.Text = x_nodo.ChildNodes(9).Attributes.GetNamedItem("Imagen").Value

                            Dim cxp, cyp As Integer
                            Dim cxg, cyg As Integer

                            ruta_imagenI_vieja = lbl_Img11.Text.Replace("/", IO.Path.DirectorySeparatorChar)
                            picImg11.Image = New Bitmap(Image.FromFile(IO.Path.Combine(My.Computer.FileSystem.GetParentPath(txt_ruta.Text), ruta_imagenI_vieja)))

                            'CUADRO
                            '-------------------------------------------------------------------------------------------------

                            bitmapB = New Bitmap(picImg11.Image)
                            graficoB = Graphics.FromImage(bitmapB)
                            lapizB = New Pen(Color.Black, 2)

                            cxp = CInt(lbl_cxpImg11.Text)
                            cyp = CInt(Int(lbl_cypImg11.Text))

                            cxg = CInt(CDbl(lbl_cxgImg11.Text) - CDbl(lbl_cxpImg11.Text))

                            cyg = CInt(CDbl(lbl_cygImg11.Text) - CDbl(lbl_cypImg11.Text))

                            graficoB.DrawRectangle(lapizB, cxp, cyp, cxg, cyg)

                            ' Slot 11 is the last one shown, so its image reaches the screen on
                            ' the next paint.
                            picImg11.Image = bitmapB
                            ' The result only sets salir, and no further block reads it.
                            If x_nodo.ChildNodes(10).Attributes.GetNamedItem("Ultimo").Value = "no" Then
                                salir = False
                            Else
                                salir = True

                            End If
                        End If
                        '------------------------------------------------------------

                    End If

                Next

                ' TabControl2 is moved to the tab at index 5 and then straight back to the first
                ' tab, so it always ends on index 0 after a load that does not throw. A failure
                ' above skips both switches.
                TabControl2.SelectedIndex = 5
                TabControl2.SelectedIndex = 0
                ' Focus goes back to the combo box so another id can be chosen right away.
                cbo_tipoB.Focus()

            End If

        Catch ex As Exception
            ' The message carries the full exception text with its stack trace. Typical causes are
            ' a missing attribute or child, a missing image file, or a coordinate that cannot be
            ' parsed as a number.
            MsgBox("Error (cbo_idB): " & ex.ToString, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

#End Region


End Class
