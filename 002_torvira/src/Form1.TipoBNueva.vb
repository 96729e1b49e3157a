Option Strict Off
Option Explicit On
Imports Ionic.Zip
Imports System.Xml
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub btn_nuevoB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_nuevoB.Click
        Dim xmlDoc As XmlDocument
        Dim nuevaPregunta As XmlDocumentFragment
        Dim Questions As XmlNodeList
        Dim preguntas As String
        Dim retorno As XmlNode
        Dim NumPreguntas As Integer
        Dim NombreZip As String
        Dim rutaimages As String
        Dim Crlf As String
        Try
            'abrimos el documento  
            xmlDoc = New XmlDocument()

            ' The reader is closed as soon as the file is loaded, so Save can rewrite the same path
            ' and a failed edit leaves no file open.
            Using lector As New System.IO.StreamReader(archivoXML, System.Text.Encoding.GetEncoding("UTF-8"))
                xmlDoc.Load(lector)
            End Using

            'Obtenemos las preguntas que existen 
            Questions = xmlDoc.SelectNodes("/course/module/level/question")

            ' Counts questions across every module and level, so with 3 existing the new id is 4.
            NumPreguntas = Questions.Count

            NombreZip = My.Computer.FileSystem.GetName(Me.txt_ruta.Text)
            ' Drops the four-character extension: "curso1.zip" gives "curso1". A shorter name
            ' makes Left throw, which the Catch reports.
            NombreZip = Microsoft.VisualBasic.Left(NombreZip, Len(NombreZip) - 4)
            ' Escaped, so a name with an apostrophe or an ampersand keeps the markup well-formed.
            NombreZip = System.Security.SecurityElement.Escape(NombreZip)
            rutaimages = "Imagenes/" + NombreZip + "/noimage.jpg"
            Crlf = Environment.NewLine()

            'indica las imagenes que tendra cada pregunta 
            preguntas = "<question id='" & NumPreguntas + 1 & "' nivel='0' Text='pregunta' type='B' Image1='" & rutaimages & "'>" & Crlf & _
                "        <camino id='" & NumPreguntas + 1 & "' nivel='1' cxp='5' cyp='8' cxg='32' cyg='30' Ultimo='si' Imagen='" & rutaimages & "'/>" & Crlf & _
                "      </question>"


            ' creamos el fragmento 
            nuevaPregunta = xmlDoc.CreateDocumentFragment()

            'seteamos el contenido del nuevo elemento 
            nuevaPregunta.InnerXml = preguntas

            ' obtenemos el nodo donde lo insertaremos 
            retorno = xmlDoc.DocumentElement.SelectSingleNode("/course/module/level")

            ' Only the first level receives the question; with no level, retorno is Nothing and
            ' the append throws.
            retorno.AppendChild(nuevaPregunta)

            'guardamos los cambios 
            xmlDoc.Save(archivoXML)

            Button2.PerformClick()
            ' Runs after the refresh so the new question is already the list's last item.
            Me.cbo_tipoB.SelectedIndex = cbo_tipoB.Items.Count - 1
        Catch ex As Exception
            MsgBox("Error al crear la pregunta (B): " & ex.ToString, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

End Class
