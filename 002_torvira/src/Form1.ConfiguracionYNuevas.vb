' Event handlers of the main form that edit two XML files on disk: the module configuration named
' in lbl_config_mod and the course file in archivoXML. Each edit loads the whole file through a
' UTF-8 reader, changes the DOM, saves it back over the same path and shows any exception in a
' message box. New questions are built as markup text, parsed into a fragment and appended to a
' level. Button2's click handler then runs before the last combo entry is selected. The image
' window is kept pinned to the form's left edge.
Imports System.Xml
Imports System.IO
Imports System.Text

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub btn_guardar_mod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_guardar_mod.Click
        Try
            Dim xmlConfig As XmlDocument = New XmlDocument
            Dim nodoConfig As XmlNode
            Dim atr As XmlAttribute
            ' The reader is closed as soon as the file is loaded, so Save can write to the same path
            ' and a failed edit leaves no file open.
            Using sr As StreamReader = New StreamReader(lbl_config_mod.Text, Encoding.GetEncoding("UTF-8"))
                xmlConfig.Load(sr)
            End Using

            ' The absolute path only matches a root element named configuracion; otherwise
            ' nodoConfig is Nothing and the next line throws into the Catch.
            nodoConfig = xmlConfig.DocumentElement.SelectSingleNode("/configuracion")
            ' If the configuracion element has no NModulo attribute, GetNamedItem returns Nothing
            ' and this line throws into the Catch, so nothing is saved.
            nodoConfig.Attributes.GetNamedItem("NModulo").Value = txt_nombre_mod.Text

            If nodoConfig.Attributes.GetNamedItem("Autor") IsNot Nothing Then
                nodoConfig.Attributes.GetNamedItem("Autor").Value = txt_autor_mod.Text
            Else
                atr = xmlConfig.CreateAttribute("Autor")
                ' A missing Autor attribute is created empty and inserted right after NModulo, so
                ' it sits next to it in the saved markup; its value is set by name on the next
                ' line.
                nodoConfig.Attributes.InsertAfter(atr, nodoConfig.Attributes.GetNamedItem("NModulo"))
                nodoConfig.Attributes.GetNamedItem("Autor").Value = txt_autor_mod.Text
            End If

            xmlConfig.Save(lbl_config_mod.Text)
            MsgBox("Guardado correctamente", MsgBoxStyle.Information, "Info")
            ' Packing is enabled and guardado cleared only after a successful save; a failed load
            ' or save leaves both as they were.
            ToolStripButton1_pack.Enabled = True
            guardado = False
        Catch ex As Exception
            MsgBox("Error (id:ini): " + ex.ToString, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ERROR")
        End Try
    End Sub

    Private Sub ToolStripButton1_pack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1_pack.Click
        GuardarDatos()
    End Sub

    Private Sub btn_editarimagen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_editarimagen.Click
        imgtipoB = False
        Form_imagen.Show()
        ' Places the image window flush against this form's left edge, top aligned; for example, a
        ' form at Left 500 and a window 300 wide puts the window at Left 200.
        Form_imagen.Left = Me.Left - Form_imagen.Width
        Form_imagen.Top = Me.Top
    End Sub

    ''' <summary>
    ''' Repeats the same placement on every move so the image window follows the form.
    ''' </summary>
    Private Sub Form1_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Move
        Form_imagen.Left = Me.Left - Form_imagen.Width
        Form_imagen.Top = Me.Top
        Form_imagen.Refresh()
    End Sub

    Private Sub btn_nuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_nuevo.Click
        Try
            Dim xmlDoc As New XmlDocument
            Using sr As StreamReader = New StreamReader(archivoXML, Encoding.GetEncoding("UTF-8"))
                xmlDoc.Load(sr)
            End Using

            Dim nl As XmlNodeList
            nl = xmlDoc.SelectNodes("/course/module/level/question")
            ' The count covers question elements under every module and level, so with 5 questions
            ' already in the file the new one gets id 6, and its camino child carries the same id.
            Dim nid As Integer = nl.Count
            Dim lineas As String = Environment.NewLine
            Dim strOuterXml As String = "<question id='" & nid + 1 & "' nivel='0' Text='pregunta' type='C' Image1='Imagenes/xx.gif'>" & lineas
            strOuterXml += "        <camino id='" & nid + 1 & "' resp1='1' resp2='2' resp3='3' resp4='4' correctas='1-2-3-4' />" & lineas
            strOuterXml += "      </question>"
            Dim dfrag As XmlDocumentFragment = xmlDoc.CreateDocumentFragment
            dfrag.InnerXml = strOuterXml
            Dim grupo As XmlNode
            ' SelectSingleNode returns the first matching level in document order, so the question
            ' always goes there; with no level at all, grupo is Nothing and AppendChild throws
            ' into the Catch.
            grupo = xmlDoc.DocumentElement.SelectSingleNode("/course/module/level")
            grupo.AppendChild(dfrag)
            xmlDoc.Save(archivoXML)

            ' The file is already saved when Button2's handler runs, and only afterwards is the
            ' last entry of cbo_id chosen.
            Button2.PerformClick()
            cbo_id.SelectedIndex = cbo_id.Items.Count - 1

        Catch ex As Exception
            MsgBox("Error al crear la pregunta (C): " + ex.ToString, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ERROR")
        End Try
    End Sub

    Private Sub btn_nuevoI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_nuevoI.Click
        Try
            Dim xmlDoc As New XmlDocument
            Using sr As StreamReader = New StreamReader(archivoXML, Encoding.GetEncoding("UTF-8"))
                xmlDoc.Load(sr)
            End Using

            Dim nl As XmlNodeList
            nl = xmlDoc.SelectNodes("/course/module/level/question")
            Dim nid As Integer = nl.Count
            Dim lineas As String = Environment.NewLine
            Dim img As String = Extraer(txt_ruta.Text, "\")
            ' Drops the last four characters, so a value of tema1.xml becomes tema1; a value
            ' shorter than four characters gives Left a negative length and throws into the Catch.
            img = Microsoft.VisualBasic.Left(img, Len(img) - 4)
            ' Escaped, so a name with an apostrophe or an ampersand keeps the markup well-formed.
            img = System.Security.SecurityElement.Escape(img)
            Dim strOuterXml As String = "<question id='" & nid + 1 & "' nivel='0' Text='pregunta' type='I' Image1='Imagenes/" & img & "/noimage.jpg'>" & lineas
            strOuterXml += "        <camino id='" & nid + 1 & "' resp1='1' resp2='2' resp3='3' resp4='4' correctas='1-2-3-4' />" & lineas
            strOuterXml += "      </question>"

            Dim dfrag As XmlDocumentFragment = xmlDoc.CreateDocumentFragment
            dfrag.InnerXml = strOuterXml
            Dim grupo As XmlNode
            grupo = xmlDoc.DocumentElement.SelectSingleNode("/course/module/level")
            grupo.AppendChild(dfrag)
            xmlDoc.Save(archivoXML)
            Button2.PerformClick()
            cbo_idI.SelectedIndex = cbo_idI.Items.Count - 1

        Catch ex As Exception
            MsgBox("Error al crear la pregunta (I): " + ex.ToString, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ERROR")
        End Try
    End Sub

End Class
