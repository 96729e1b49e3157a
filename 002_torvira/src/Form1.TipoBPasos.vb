' Handles the picture steps edited on tab indexes 0 to 10 of TabControl2, where index n works with
' picImgN+1, lbl_ImgN+1 and four coordinate labels for that image. An image file can be loaded
' into the selected tab's box, Form_imagen can be opened beside the form, and the selected tab's
' image can be cleared both on the form and in the course XML file whose path is in txt_ruta.
' Dragging over a picture box builds a selection rectangle in the shared fields IsMouseDown,
' SelectedObjPoint and SelectionBoxObj. MouseDown sets the anchor, each MouseMove resizes the box
' and repaints, Paint draws it and writes its corners to labels, and MouseUp ends the drag. The
' XML attributes cxp, cyp, cxg and cyg get the same default numbers as the labels of those names.
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Xml
Imports System.Text
Imports System.IO
Imports Ionic.Zip


Partial Public Class Form1
   Inherits System.Windows.Forms.Form

   ''' <summary>
   ''' Tab index n sends the picture to picImgN+1 and lbl_ImgN+1, so index 3 fills picImg4 and
   ''' lbl_Img4. An index outside 0 to 10 matches no branch, and then no box changes.
   ''' </summary>
   Private Sub btn_Sel_Img1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Sel_Img1.Click
      Dim ofd As OpenFileDialog = New OpenFileDialog()
      ' Only the part after the bar is used as the pattern, and the semicolons join the three
      ' extensions into a single filter entry.
      ofd.Filter = "Imágenes soportadas | *.jpg;*.jpeg;*.png"
      ' The result of ShowDialog is not checked. A cancelled dialog leaves FileNames empty, so the
      ' length test below is what skips the loading.
      ofd.ShowDialog()
      If ofd.FileNames.Length > 0 Then
         Dim sFile As String
         ' With several names, each one overwrites the same box, label and path field, so only the
         ' last file stays. The tab index is read again for each file but cannot change inside the
         ' loop.
         For Each sFile In ofd.FileNames
            If TabControl2.SelectedIndex = 0 Then
               ' Emptying the box first means it stays empty if FromFile throws on a file that is
               ' not a valid image. The picture is copied into a new Bitmap, as the question
               ' loading does: libgdiplus draws a JPEG read straight from a file blank in this box.
               picImg1.Image = Nothing
               picImg1.Image = New Bitmap(Image.FromFile(sFile))
               lbl_Img1.Text = sFile
               ' ruta_imagenI_nueva keeps only the most recent path, whichever tab it went to,
               ' while each tab's label keeps its own path.
               ruta_imagenI_nueva = sFile
            ElseIf TabControl2.SelectedIndex = 1 Then
               picImg2.Image = Nothing
               picImg2.Image = New Bitmap(Image.FromFile(sFile))
               lbl_Img2.Text = sFile
               ruta_imagenI_nueva = sFile
            ElseIf TabControl2.SelectedIndex = 2 Then
               picImg3.Image = Nothing
               picImg3.Image = New Bitmap(Image.FromFile(sFile))
               lbl_Img3.Text = sFile
               ruta_imagenI_nueva = sFile
            ElseIf TabControl2.SelectedIndex = 3 Then
               picImg4.Image = Nothing
               picImg4.Image = New Bitmap(Image.FromFile(sFile))
               lbl_Img4.Text = sFile
               ruta_imagenI_nueva = sFile
            ElseIf TabControl2.SelectedIndex = 4 Then
               picImg5.Image = Nothing
               picImg5.Image = New Bitmap(Image.FromFile(sFile))
               lbl_Img5.Text = sFile
               ruta_imagenI_nueva = sFile
            ElseIf TabControl2.SelectedIndex = 5 Then
               picImg6.Image = Nothing
               picImg6.Image = New Bitmap(Image.FromFile(sFile))
               lbl_Img6.Text = sFile
               ruta_imagenI_nueva = sFile
            ElseIf TabControl2.SelectedIndex = 6 Then
               picImg7.Image = Nothing
               picImg7.Image = New Bitmap(Image.FromFile(sFile))
               lbl_Img7.Text = sFile
               ruta_imagenI_nueva = sFile
            ElseIf TabControl2.SelectedIndex = 7 Then
               picImg8.Image = Nothing
               picImg8.Image = New Bitmap(Image.FromFile(sFile))
               lbl_Img8.Text = sFile
               ruta_imagenI_nueva = sFile
            ElseIf TabControl2.SelectedIndex = 8 Then
               picImg9.Image = Nothing
               picImg9.Image = New Bitmap(Image.FromFile(sFile))
               lbl_Img9.Text = sFile
               ruta_imagenI_nueva = sFile
            ElseIf TabControl2.SelectedIndex = 9 Then
               picImg10.Image = Nothing
               picImg10.Image = New Bitmap(Image.FromFile(sFile))
               lbl_Img10.Text = sFile
               ruta_imagenI_nueva = sFile
            ElseIf TabControl2.SelectedIndex = 10 Then
               picImg11.Image = Nothing
               picImg11.Image = New Bitmap(Image.FromFile(sFile))
               lbl_Img11.Text = sFile
               ruta_imagenI_nueva = sFile
            End If
         Next
      End If
      ' The dialog is released only after the loop, because FileNames is read from it for every
      ' file.
      ofd.Dispose()
   End Sub

   ''' <summary>
   ''' Sets imgtipoB before Show, so any code in Form_imagen that runs when it is shown already
   ''' finds the flag true.
   ''' </summary>
   Private Sub btn_Cap_Img1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Cap_Img1.Click
      imgtipoB = True
      Form_imagen.Show()
      ' Puts Form_imagen flush against the left edge of this form, with the tops aligned. For
      ' example, Me.Left 500 and a width of 300 give Left 200, and a form near the screen's left
      ' edge gives a negative Left. Because this runs after Show, the form can appear at its
      ' default place first.
      Form_imagen.Left = Me.Left - Form_imagen.Width
      Form_imagen.Top = Me.Top
   End Sub


   ''' <summary>
   ''' Clears the selected tab's image. A tab is cleared only when the next tab's box is empty, so
   ''' images leave from the end of the chain; index 10 has no next box and is always cleared. The
   ''' course file is loaded whole, edited in memory and written back.
   ''' </summary>
   Private Sub btn_borrarimgB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_borrarimgB.Click
      Dim xmlDoc As New XmlDocument
      ' With no resolver, external DTDs or entities referenced by the file are not fetched during
      ' loading.
      xmlDoc.XmlResolver = Nothing
      Dim preguntas As XmlNodeList
      ' The text is decoded as UTF-8 unless a byte order mark says otherwise. The encoding named
      ' in the XML declaration is not used when loading from a reader.
      ' The reader is closed as soon as the file is loaded, also when loading fails.
      Using lector As New System.IO.StreamReader(txt_ruta.Text, System.Text.Encoding.GetEncoding("UTF-8"))
         xmlDoc.Load(lector)
      End Using
      ' The path is absolute from the document root, so only question elements at exactly this
      ' depth under a root named course are visited; any other layout gives an empty list.
      preguntas = xmlDoc.SelectNodes("/course/module/level/question")
      ' The form reset sits inside this loop, so it runs once per question and repeats the same
      ' assignments. With no question nodes at all, nothing on the form is reset, yet the file is
      ' still saved at the end.
      For Each pregunta As XmlNode In preguntas
         ' Index 0 resets only the form; no question element is changed for the first image.
         If TabControl2.SelectedIndex = 0 Then
            If picImg2.Image Is Nothing Then
               ' These defaults match the numbers written to cxp, cxg, cyp and cyg below. Read as
               ' corners the way Paint fills the labels, they give a box from (5, 8) to (32, 30),
               ' which is 27 wide and 22 high.
               lbl_cxpImg1.Text = "5"
               lbl_cxgImg1.Text = "32"
               lbl_cypImg1.Text = "8"
               lbl_cygImg1.Text = "30"
               lbl_Img1.Text = ""
               picImg1.Image = Nothing
            End If
         ElseIf TabControl2.SelectedIndex = 1 Then
            If picImg3.Image Is Nothing Then
               lbl_cxpImg2.Text = "5"
               lbl_cxgImg2.Text = "32"
               lbl_cypImg2.Text = "8"
               lbl_cygImg2.Text = "30"
               lbl_Img2.Text = ""
               picImg2.Image = Nothing
               ' Only the question whose id equals cbo_tipoB's text and that has exactly two child
               ' nodes is edited, so the step for this tab must be its last child. And evaluates
               ' both sides, so a question without an id attribute throws even when the count
               ' differs. ChildNodes counts every child node, comments included.
               If pregunta.Attributes.GetNamedItem("id").Value = cbo_tipoB.Text And pregunta.ChildNodes.Count = 2 Then
                  ' The child before the cleared step loses its Imagen value and is marked with
                  ' Ultimo "si". The cleared child keeps its place in the file but drops that mark
                  ' and gets the default box. Every child must carry these attributes, because
                  ' GetNamedItem returns Nothing for a missing one.
                  pregunta.ChildNodes.Item(0).Attributes.GetNamedItem("Imagen").Value = ""
                  pregunta.ChildNodes.Item(0).Attributes.GetNamedItem("Ultimo").Value = "si"
                  pregunta.ChildNodes.Item(1).Attributes.GetNamedItem("Ultimo").Value = ""
                  pregunta.ChildNodes.Item(1).Attributes.GetNamedItem("cxp").Value = "5"
                  pregunta.ChildNodes.Item(1).Attributes.GetNamedItem("cyp").Value = "8"
                  pregunta.ChildNodes.Item(1).Attributes.GetNamedItem("cxg").Value = "32"
                  pregunta.ChildNodes.Item(1).Attributes.GetNamedItem("cyg").Value = "30"
               End If
            End If
         ElseIf TabControl2.SelectedIndex = 2 Then
            If picImg4.Image Is Nothing Then
               lbl_cxpImg3.Text = "5"
               lbl_cxgImg3.Text = "32"
               lbl_cypImg3.Text = "8"
               lbl_cygImg3.Text = "30"
               lbl_Img3.Text = ""
               picImg3.Image = Nothing
               ' Same rule one tab further: for index k the question needs k + 1 children, the
               ' child at k - 1 becomes the one marked "si", and the child at k is reset. Here k
               ' is 2.
               If pregunta.Attributes.GetNamedItem("id").Value = cbo_tipoB.Text And pregunta.ChildNodes.Count = 3 Then
                  pregunta.ChildNodes.Item(1).Attributes.GetNamedItem("Imagen").Value = ""
                  pregunta.ChildNodes.Item(1).Attributes.GetNamedItem("Ultimo").Value = "si"
                  pregunta.ChildNodes.Item(2).Attributes.GetNamedItem("Ultimo").Value = ""
                  pregunta.ChildNodes.Item(2).Attributes.GetNamedItem("cxp").Value = "5"
                  pregunta.ChildNodes.Item(2).Attributes.GetNamedItem("cyp").Value = "8"
                  pregunta.ChildNodes.Item(2).Attributes.GetNamedItem("cxg").Value = "32"
                  pregunta.ChildNodes.Item(2).Attributes.GetNamedItem("cyg").Value = "30"
               End If
            End If
         ElseIf TabControl2.SelectedIndex = 3 Then
            If picImg5.Image Is Nothing Then
               lbl_cxpImg4.Text = "5"
               lbl_cxgImg4.Text = "32"
               lbl_cypImg4.Text = "8"
               lbl_cygImg4.Text = "30"
               lbl_Img4.Text = ""
               picImg4.Image = Nothing
               ' Index 3 needs four children and touches children 2 and 3.
               If pregunta.Attributes.GetNamedItem("id").Value = cbo_tipoB.Text And pregunta.ChildNodes.Count = 4 Then
                  pregunta.ChildNodes.Item(2).Attributes.GetNamedItem("Imagen").Value = ""
                  pregunta.ChildNodes.Item(2).Attributes.GetNamedItem("Ultimo").Value = "si"
                  pregunta.ChildNodes.Item(3).Attributes.GetNamedItem("Ultimo").Value = ""
                  pregunta.ChildNodes.Item(3).Attributes.GetNamedItem("cxp").Value = "5"
                  pregunta.ChildNodes.Item(3).Attributes.GetNamedItem("cyp").Value = "8"
                  pregunta.ChildNodes.Item(3).Attributes.GetNamedItem("cxg").Value = "32"
                  pregunta.ChildNodes.Item(3).Attributes.GetNamedItem("cyg").Value = "30"
               End If
            End If
         ElseIf TabControl2.SelectedIndex = 4 Then
            If picImg6.Image Is Nothing Then
               lbl_cxpImg5.Text = "5"
               lbl_cxgImg5.Text = "32"
               lbl_cypImg5.Text = "8"
               lbl_cygImg5.Text = "30"
               lbl_Img5.Text = ""
               picImg5.Image = Nothing
               If pregunta.Attributes.GetNamedItem("id").Value = cbo_tipoB.Text And pregunta.ChildNodes.Count = 5 Then
                  pregunta.ChildNodes.Item(3).Attributes.GetNamedItem("Imagen").Value = ""
                  pregunta.ChildNodes.Item(3).Attributes.GetNamedItem("Ultimo").Value = "si"
                  pregunta.ChildNodes.Item(4).Attributes.GetNamedItem("Ultimo").Value = ""
                  pregunta.ChildNodes.Item(4).Attributes.GetNamedItem("cxp").Value = "5"
                  pregunta.ChildNodes.Item(4).Attributes.GetNamedItem("cyp").Value = "8"
                  pregunta.ChildNodes.Item(4).Attributes.GetNamedItem("cxg").Value = "32"
                  pregunta.ChildNodes.Item(4).Attributes.GetNamedItem("cyg").Value = "30"
               End If
            End If
         ElseIf TabControl2.SelectedIndex = 5 Then
            If picImg7.Image Is Nothing Then
               lbl_cxpImg6.Text = "5"
               lbl_cxgImg6.Text = "32"
               lbl_cypImg6.Text = "8"
               lbl_cygImg6.Text = "30"
               lbl_Img6.Text = ""
               picImg6.Image = Nothing
               If pregunta.Attributes.GetNamedItem("id").Value = cbo_tipoB.Text And pregunta.ChildNodes.Count = 6 Then
                  pregunta.ChildNodes.Item(4).Attributes.GetNamedItem("Imagen").Value = ""
                  pregunta.ChildNodes.Item(4).Attributes.GetNamedItem("Ultimo").Value = "si"
                  pregunta.ChildNodes.Item(5).Attributes.GetNamedItem("Ultimo").Value = ""
                  pregunta.ChildNodes.Item(5).Attributes.GetNamedItem("cxp").Value = "5"
                  pregunta.ChildNodes.Item(5).Attributes.GetNamedItem("cyp").Value = "8"
                  pregunta.ChildNodes.Item(5).Attributes.GetNamedItem("cxg").Value = "32"
                  pregunta.ChildNodes.Item(5).Attributes.GetNamedItem("cyg").Value = "30"
               End If
            End If
         ElseIf TabControl2.SelectedIndex = 6 Then
            If picImg8.Image Is Nothing Then
               lbl_cxpImg7.Text = "5"
               lbl_cxgImg7.Text = "32"
               lbl_cypImg7.Text = "8"
               lbl_cygImg7.Text = "30"
               lbl_Img7.Text = ""
               picImg7.Image = Nothing
               If pregunta.Attributes.GetNamedItem("id").Value = cbo_tipoB.Text And pregunta.ChildNodes.Count = 7 Then
                  pregunta.ChildNodes.Item(5).Attributes.GetNamedItem("Imagen").Value = ""
                  pregunta.ChildNodes.Item(5).Attributes.GetNamedItem("Ultimo").Value = "si"
                  pregunta.ChildNodes.Item(6).Attributes.GetNamedItem("Ultimo").Value = ""
                  pregunta.ChildNodes.Item(6).Attributes.GetNamedItem("cxp").Value = "5"
                  pregunta.ChildNodes.Item(6).Attributes.GetNamedItem("cyp").Value = "8"
                  pregunta.ChildNodes.Item(6).Attributes.GetNamedItem("cxg").Value = "32"
                  pregunta.ChildNodes.Item(6).Attributes.GetNamedItem("cyg").Value = "30"
               End If
            End If
         ElseIf TabControl2.SelectedIndex = 7 Then
            If picImg9.Image Is Nothing Then
               lbl_cxpImg8.Text = "5"
               lbl_cxgImg8.Text = "32"
               lbl_cypImg8.Text = "8"
               lbl_cygImg8.Text = "30"
               lbl_Img8.Text = ""
               picImg8.Image = Nothing
               If pregunta.Attributes.GetNamedItem("id").Value = cbo_tipoB.Text And pregunta.ChildNodes.Count = 8 Then
                  pregunta.ChildNodes.Item(6).Attributes.GetNamedItem("Imagen").Value = ""
                  pregunta.ChildNodes.Item(6).Attributes.GetNamedItem("Ultimo").Value = "si"
                  pregunta.ChildNodes.Item(7).Attributes.GetNamedItem("Ultimo").Value = ""
                  pregunta.ChildNodes.Item(7).Attributes.GetNamedItem("cxp").Value = "5"
                  pregunta.ChildNodes.Item(7).Attributes.GetNamedItem("cyp").Value = "8"
                  pregunta.ChildNodes.Item(7).Attributes.GetNamedItem("cxg").Value = "32"
                  pregunta.ChildNodes.Item(7).Attributes.GetNamedItem("cyg").Value = "30"
               End If
            End If
         ElseIf TabControl2.SelectedIndex = 8 Then
            If picImg10.Image Is Nothing Then
               lbl_cxpImg9.Text = "5"
               lbl_cxgImg9.Text = "32"
               lbl_cypImg9.Text = "8"
               lbl_cygImg9.Text = "30"
               lbl_Img9.Text = ""
               picImg9.Image = Nothing
               If pregunta.Attributes.GetNamedItem("id").Value = cbo_tipoB.Text And pregunta.ChildNodes.Count = 9 Then
                  pregunta.ChildNodes.Item(7).Attributes.GetNamedItem("Imagen").Value = ""
                  pregunta.ChildNodes.Item(7).Attributes.GetNamedItem("Ultimo").Value = "si"
                  pregunta.ChildNodes.Item(8).Attributes.GetNamedItem("Ultimo").Value = ""
                  pregunta.ChildNodes.Item(8).Attributes.GetNamedItem("cxp").Value = "5"
                  pregunta.ChildNodes.Item(8).Attributes.GetNamedItem("cyp").Value = "8"
                  pregunta.ChildNodes.Item(8).Attributes.GetNamedItem("cxg").Value = "32"
                  pregunta.ChildNodes.Item(8).Attributes.GetNamedItem("cyg").Value = "30"
               End If
            End If
         ElseIf TabControl2.SelectedIndex = 9 Then
            ' The test looks at picImg11, the box of the last handled tab.
            If picImg11.Image Is Nothing Then
               lbl_cxpImg10.Text = "5"
               lbl_cxgImg10.Text = "32"
               lbl_cypImg10.Text = "8"
               lbl_cygImg10.Text = "30"
               lbl_Img10.Text = ""
               picImg10.Image = Nothing
               If pregunta.Attributes.GetNamedItem("id").Value = cbo_tipoB.Text And pregunta.ChildNodes.Count = 10 Then
                  pregunta.ChildNodes.Item(8).Attributes.GetNamedItem("Imagen").Value = ""
                  pregunta.ChildNodes.Item(8).Attributes.GetNamedItem("Ultimo").Value = "si"
                  pregunta.ChildNodes.Item(9).Attributes.GetNamedItem("Ultimo").Value = ""
                  pregunta.ChildNodes.Item(9).Attributes.GetNamedItem("cxp").Value = "5"
                  pregunta.ChildNodes.Item(9).Attributes.GetNamedItem("cyp").Value = "8"
                  pregunta.ChildNodes.Item(9).Attributes.GetNamedItem("cxg").Value = "32"
                  pregunta.ChildNodes.Item(9).Attributes.GetNamedItem("cyg").Value = "30"
               End If
            End If
         ElseIf TabControl2.SelectedIndex = 10 Then
            ' The last handled tab has no following box to test, so its labels and picture are
            ' reset whenever this branch runs.
            lbl_cxpImg11.Text = "5"
            lbl_cxgImg11.Text = "32"
            lbl_cypImg11.Text = "8"
            lbl_cygImg11.Text = "30"
            lbl_Img11.Text = ""
            picImg11.Image = Nothing
            ' With eleven children, children 9 and 10 are edited, the highest indexes any branch
            ' reaches.
            If pregunta.Attributes.GetNamedItem("id").Value = cbo_tipoB.Text And pregunta.ChildNodes.Count = 11 Then
               pregunta.ChildNodes.Item(9).Attributes.GetNamedItem("Imagen").Value = ""
               pregunta.ChildNodes.Item(9).Attributes.GetNamedItem("Ultimo").Value = "si"
               pregunta.ChildNodes.Item(10).Attributes.GetNamedItem("Ultimo").Value = ""
               pregunta.ChildNodes.Item(10).Attributes.GetNamedItem("cxp").Value = "5"
               pregunta.ChildNodes.Item(10).Attributes.GetNamedItem("cyp").Value = "8"
               pregunta.ChildNodes.Item(10).Attributes.GetNamedItem("cxg").Value = "32"
               pregunta.ChildNodes.Item(10).Attributes.GetNamedItem("cyg").Value = "30"
            End If
         End If
      Next
      ' The whole document is written back to the same path even when no question matched.
      ' Whitespace between elements is not kept from the load, so the saved layout can differ from
      ' what was read.
      xmlDoc.Save(txt_ruta.Text)
   End Sub

   ''' <summary>
   ''' While the left button is held, rebuilds the shared box from the MouseDown anchor and the
   ''' pointer, so width and height stay non-negative whatever way the drag goes. For example,
   ''' anchor (50, 40) and pointer (20, 70) give X 20, width 30, Y 40 and height 30.
   ''' </summary>
   Private Sub Picimg1_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picImg1.MouseMove
      If IsMouseDown = True Then
         ' These are the picture box's client coordinates. They can drop below 0 or pass the box's
         ' size when the pointer leaves it mid-drag, because the control keeps getting moves while
         ' a button is held. They match image pixels only when the image is drawn unscaled from
         ' the top-left corner.
         If e.X < SelectedObjPoint.X Then
            SelectionBoxObj.X = e.X
            SelectionBoxObj.Width = SelectedObjPoint.X - e.X
         Else
            SelectionBoxObj.X = SelectedObjPoint.X
            SelectionBoxObj.Width = e.X - SelectedObjPoint.X
         End If
         If e.Y < SelectedObjPoint.Y Then
            SelectionBoxObj.Y = e.Y
            SelectionBoxObj.Height = SelectedObjPoint.Y - e.Y
         Else
            SelectionBoxObj.Y = SelectedObjPoint.Y
            SelectionBoxObj.Height = e.Y - SelectedObjPoint.Y
         End If
         ' Refreshing the picture box under the pointer raises its Paint, which draws the box.
         CType(sender, Control).Refresh()
      End If
   End Sub

   ''' <summary>
   ''' Same arithmetic as picImg1's handler, on the same shared fields, so a change to the box logic
   ''' must be made alike in all eleven handlers.
   ''' </summary>
   Private Sub Picimg2_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picImg2.MouseMove
      If IsMouseDown = True Then
         If e.X < SelectedObjPoint.X Then
            SelectionBoxObj.X = e.X
            SelectionBoxObj.Width = SelectedObjPoint.X - e.X
         Else
            SelectionBoxObj.X = SelectedObjPoint.X
            SelectionBoxObj.Width = e.X - SelectedObjPoint.X
         End If
         If e.Y < SelectedObjPoint.Y Then
            SelectionBoxObj.Y = e.Y
            SelectionBoxObj.Height = SelectedObjPoint.Y - e.Y
         Else
            SelectionBoxObj.Y = SelectedObjPoint.Y
            SelectionBoxObj.Height = e.Y - SelectedObjPoint.Y
         End If
         ' Refresh paints at once on every move rather than waiting for an idle repaint, so the
         ' drawn box follows the pointer.
         CType(sender, Control).Refresh()
      End If
   End Sub

   Private Sub Picimg3_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picImg3.MouseMove
      If IsMouseDown = True Then
         If e.X < SelectedObjPoint.X Then
            SelectionBoxObj.X = e.X
            SelectionBoxObj.Width = SelectedObjPoint.X - e.X
         Else
            SelectionBoxObj.X = SelectedObjPoint.X
            SelectionBoxObj.Width = e.X - SelectedObjPoint.X
         End If
         If e.Y < SelectedObjPoint.Y Then
            SelectionBoxObj.Y = e.Y
            SelectionBoxObj.Height = SelectedObjPoint.Y - e.Y
         Else
            SelectionBoxObj.Y = SelectedObjPoint.Y
            SelectionBoxObj.Height = e.Y - SelectedObjPoint.Y
         End If
         CType(sender, Control).Refresh()
      End If
   End Sub

   Private Sub Picimg4_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picImg4.MouseMove
      If IsMouseDown = True Then
         If e.X < SelectedObjPoint.X Then
            SelectionBoxObj.X = e.X
            SelectionBoxObj.Width = SelectedObjPoint.X - e.X
         Else
            SelectionBoxObj.X = SelectedObjPoint.X
            SelectionBoxObj.Width = e.X - SelectedObjPoint.X
         End If
         If e.Y < SelectedObjPoint.Y Then
            SelectionBoxObj.Y = e.Y
            SelectionBoxObj.Height = SelectedObjPoint.Y - e.Y
         Else
            SelectionBoxObj.Y = SelectedObjPoint.Y
            SelectionBoxObj.Height = e.Y - SelectedObjPoint.Y
         End If
         CType(sender, Control).Refresh()
      End If
   End Sub

   Private Sub Picimg5_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picImg5.MouseMove
      If IsMouseDown = True Then
         If e.X < SelectedObjPoint.X Then
            SelectionBoxObj.X = e.X
            SelectionBoxObj.Width = SelectedObjPoint.X - e.X
         Else
            SelectionBoxObj.X = SelectedObjPoint.X
            SelectionBoxObj.Width = e.X - SelectedObjPoint.X
         End If
         If e.Y < SelectedObjPoint.Y Then
            SelectionBoxObj.Y = e.Y
            SelectionBoxObj.Height = SelectedObjPoint.Y - e.Y
         Else
            SelectionBoxObj.Y = SelectedObjPoint.Y
            SelectionBoxObj.Height = e.Y - SelectedObjPoint.Y
         End If
         CType(sender, Control).Refresh()
      End If
   End Sub
   ''' <summary>
   ''' The sixth box repeats the normalisation exactly.
   ''' </summary>
   Private Sub Picimg6_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picImg6.MouseMove
      If IsMouseDown = True Then
         If e.X < SelectedObjPoint.X Then
            SelectionBoxObj.X = e.X
            SelectionBoxObj.Width = SelectedObjPoint.X - e.X
         Else
            SelectionBoxObj.X = SelectedObjPoint.X
            SelectionBoxObj.Width = e.X - SelectedObjPoint.X
         End If
         If e.Y < SelectedObjPoint.Y Then
            SelectionBoxObj.Y = e.Y
            SelectionBoxObj.Height = SelectedObjPoint.Y - e.Y
         Else
            SelectionBoxObj.Y = SelectedObjPoint.Y
            SelectionBoxObj.Height = e.Y - SelectedObjPoint.Y
         End If
         CType(sender, Control).Refresh()
      End If
   End Sub
   Private Sub Picimg7_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picImg7.MouseMove
      If IsMouseDown = True Then
         If e.X < SelectedObjPoint.X Then
            SelectionBoxObj.X = e.X
            SelectionBoxObj.Width = SelectedObjPoint.X - e.X
         Else
            SelectionBoxObj.X = SelectedObjPoint.X
            SelectionBoxObj.Width = e.X - SelectedObjPoint.X
         End If
         If e.Y < SelectedObjPoint.Y Then
            SelectionBoxObj.Y = e.Y
            SelectionBoxObj.Height = SelectedObjPoint.Y - e.Y
         Else
            SelectionBoxObj.Y = SelectedObjPoint.Y
            SelectionBoxObj.Height = e.Y - SelectedObjPoint.Y
         End If
         CType(sender, Control).Refresh()
      End If
   End Sub
   Private Sub Picimg8_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picImg8.MouseMove
      If IsMouseDown = True Then
         If e.X < SelectedObjPoint.X Then
            SelectionBoxObj.X = e.X
            SelectionBoxObj.Width = SelectedObjPoint.X - e.X
         Else
            SelectionBoxObj.X = SelectedObjPoint.X
            SelectionBoxObj.Width = e.X - SelectedObjPoint.X
         End If
         If e.Y < SelectedObjPoint.Y Then
            SelectionBoxObj.Y = e.Y
            SelectionBoxObj.Height = SelectedObjPoint.Y - e.Y
         Else
            SelectionBoxObj.Y = SelectedObjPoint.Y
            SelectionBoxObj.Height = e.Y - SelectedObjPoint.Y
         End If
         CType(sender, Control).Refresh()
      End If
   End Sub
   Private Sub Picimg9_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picImg9.MouseMove
      If IsMouseDown = True Then
         If e.X < SelectedObjPoint.X Then
            SelectionBoxObj.X = e.X
            SelectionBoxObj.Width = SelectedObjPoint.X - e.X
         Else
            SelectionBoxObj.X = SelectedObjPoint.X
            SelectionBoxObj.Width = e.X - SelectedObjPoint.X
         End If
         If e.Y < SelectedObjPoint.Y Then
            SelectionBoxObj.Y = e.Y
            SelectionBoxObj.Height = SelectedObjPoint.Y - e.Y
         Else
            SelectionBoxObj.Y = SelectedObjPoint.Y
            SelectionBoxObj.Height = e.Y - SelectedObjPoint.Y
         End If
         CType(sender, Control).Refresh()
      End If
   End Sub
   Private Sub Picimg10_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picImg10.MouseMove
      If IsMouseDown = True Then
         If e.X < SelectedObjPoint.X Then
            SelectionBoxObj.X = e.X
            SelectionBoxObj.Width = SelectedObjPoint.X - e.X
         Else
            SelectionBoxObj.X = SelectedObjPoint.X
            SelectionBoxObj.Width = e.X - SelectedObjPoint.X
         End If
         If e.Y < SelectedObjPoint.Y Then
            SelectionBoxObj.Y = e.Y
            SelectionBoxObj.Height = SelectedObjPoint.Y - e.Y
         Else
            SelectionBoxObj.Y = SelectedObjPoint.Y
            SelectionBoxObj.Height = e.Y - SelectedObjPoint.Y
         End If
         CType(sender, Control).Refresh()
      End If
   End Sub
   ''' <summary>
   ''' picImg11, the last of the eleven boxes, uses the same arithmetic and the same shared box.
   ''' </summary>
   Private Sub Picimg11_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picImg11.MouseMove
      If IsMouseDown = True Then
         If e.X < SelectedObjPoint.X Then
            SelectionBoxObj.X = e.X
            SelectionBoxObj.Width = SelectedObjPoint.X - e.X
         Else
            SelectionBoxObj.X = SelectedObjPoint.X
            SelectionBoxObj.Width = e.X - SelectedObjPoint.X
         End If
         If e.Y < SelectedObjPoint.Y Then
            SelectionBoxObj.Y = e.Y
            SelectionBoxObj.Height = SelectedObjPoint.Y - e.Y
         Else
            SelectionBoxObj.Y = SelectedObjPoint.Y
            SelectionBoxObj.Height = e.Y - SelectedObjPoint.Y
         End If
         CType(sender, Control).Refresh()
      End If
   End Sub

   ''' <summary>
   ''' Starts the drag that MouseMove and MouseUp continue: the left button anchors the box at the
   ''' pointer. One handler serves the eleven picture boxes, which share the box and the anchor.
   ''' </summary>
   Private Sub picImg_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picImg1.MouseDown, picImg2.MouseDown, picImg3.MouseDown, picImg4.MouseDown, picImg5.MouseDown, picImg6.MouseDown, picImg7.MouseDown, picImg8.MouseDown, picImg9.MouseDown, picImg10.MouseDown, picImg11.MouseDown
      ' Only the left button starts a drag. The box itself is not cleared here, so a click without
      ' movement leaves the previous box, and the labels it filled, unchanged.
      If e.Button = Windows.Forms.MouseButtons.Left Then
         IsMouseDown = True
         ' The anchor is in the pressed box's coordinates. That box keeps the mouse until release,
         ' so the following moves arrive at the same box's MouseMove.
         SelectedObjPoint = e.Location
      End If
   End Sub

   ''' <summary>
   ''' Any button release ends the drag, not only the left one. The box keeps its last size, so it
   ''' is still drawn on later repaints.
   ''' </summary>
   Private Sub picImg1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picImg1.MouseUp
      IsMouseDown = False
   End Sub
   Private Sub picImg2_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picImg2.MouseUp
      IsMouseDown = False

   End Sub
   Private Sub picImg3_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picImg3.MouseUp
      IsMouseDown = False
   End Sub
   Private Sub picImg4_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picImg4.MouseUp
      IsMouseDown = False
   End Sub
   Private Sub picImg5_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picImg5.MouseUp
      IsMouseDown = False
   End Sub
   Private Sub picImg6_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picImg6.MouseUp
      IsMouseDown = False
   End Sub
   Private Sub picImg7_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picImg7.MouseUp
      IsMouseDown = False
   End Sub
   Private Sub picImg8_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picImg8.MouseUp
      IsMouseDown = False
   End Sub
   Private Sub picImg9_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picImg9.MouseUp
      IsMouseDown = False
   End Sub
   Private Sub picImg10_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picImg10.MouseUp
      IsMouseDown = False
   End Sub
   ''' <summary>
   ''' As with the other ten boxes, the release arrives at the box where the press began, since that
   ''' box holds the mouse until then.
   ''' </summary>
   Private Sub picImg11_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picImg11.MouseUp
      IsMouseDown = False
   End Sub


   ''' <summary>
   ''' Draws the shared selection box over picImg1 and copies its corners into the first image's
   ''' four labels. The box is shared by all eleven picture boxes, so what is drawn and recorded
   ''' here is the last box dragged anywhere, on any repaint of picImg1.
   ''' </summary>
   Private Sub picImg1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picImg1.Paint
      ' Both sizes must be positive, because the gradient brush constructor throws on a rectangle
      ' with zero width or height. A drag along a straight horizontal or vertical line produces
      ' exactly that.
      If SelectionBoxObj.Width > 0 And SelectionBoxObj.Height > 0 Then
         ' Both gradient colours are the same FillColor, so the fill comes out as one flat colour;
         ' any transparency in that colour lets the image show through.
         Dim oFill As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(SelectionBoxObj.RectangleF, SelectionBoxObj.FillColor, SelectionBoxObj.FillColor, System.Drawing.Drawing2D.LinearGradientMode.Vertical)
         e.Graphics.FillRectangle(oFill, SelectionBoxObj.RectangleF)
         ' The brush and pen are released right after use because Paint runs on every Refresh,
         ' which during a drag means every mouse move.
         oFill.Dispose()
         Dim oPen As New Pen(SelectionBoxObj.BorderLineColor, SelectionBoxObj.BorderLineWidth)
         oPen.DashStyle = SelectionBoxObj.BorderLineType
         e.Graphics.DrawRectangle(oPen, SelectionBoxObj.RectangleF.X, SelectionBoxObj.RectangleF.Y, SelectionBoxObj.RectangleF.Width, SelectionBoxObj.RectangleF.Height)
         oPen.Dispose()
         ' The Single values become label text through implicit conversion; cxp and cyp hold the
         ' top-left corner.
         lbl_cxpImg1.Text = SelectionBoxObj.RectangleF.X
         lbl_cypImg1.Text = SelectionBoxObj.RectangleF.Y
         ' A + between a number and the label text adds numerically, turning the text back into a
         ' number, so cxg is the right edge. For example, X 20 and width 30 give cxp "20" and cxg
         ' "50", and Y 40 with height 30 gives cyp "40" and cyg "70".
         lbl_cxgImg1.Text = SelectionBoxObj.RectangleF.Width + lbl_cxpImg1.Text
         lbl_cygImg1.Text = SelectionBoxObj.RectangleF.Height + lbl_cypImg1.Text
      End If
   End Sub

End Class
