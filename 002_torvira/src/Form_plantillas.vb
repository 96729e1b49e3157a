Imports System.IO
Imports System.Xml
Imports Ionic.Zip

''' <summary>
''' Lists the template sets offered by the content server, downloads the chosen zip and unpacks it
''' into plantillas\&lt;name&gt; beside the program, where the image tools look for them.
''' </summary>
Public Class Form_plantillas

    ''' <summary>
    ''' Base address of the content server; the list file and each template zip are fetched by
    ''' appending their names to it.
    ''' </summary>
    Private Const servidor As String = "http://kappamodulos.example/it-txartela/itkappa/plantillas/"

    ''' <summary>
    ''' Refills the list on every load with the download button off; any download or parse error
    ''' goes to the status label.
    ''' </summary>
    Private Sub Form_plantillas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lst_plantillas.Items.Clear()
        btn_descargar.Enabled = False
        Try
            Dim lista As String = Path.Combine(Path.GetTempPath, "plantillas.xml")
            ' Overwrites a list left in the temp folder and shows the progress dialog; the empty
            ' strings mean no credentials.
            My.Computer.Network.DownloadFile(servidor & "plantillas.xml", lista, "", "", True, 160, True)
            Dim documento As New XmlDocument
            documento.XmlResolver = Nothing
            documento.Load(lista)
            For Each plantilla As XmlNode In documento.SelectNodes("/config/plantillas/plantilla")
                ' A plantilla element without a nombre attribute throws here, so the list keeps
                ' the names read before it and the label shows the error.
                lst_plantillas.Items.Add(plantilla.Attributes.GetNamedItem("nombre").Value)
            Next
            File.Delete(lista)
            lbl_estado.Text = lst_plantillas.Items.Count & " plantillas disponibles"
        Catch ex As Exception
            lbl_estado.Text = "Error: " & ex.Message
        End Try
    End Sub

    Private Sub lst_plantillas_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lst_plantillas.SelectedIndexChanged
        ' SelectedIndex is -1 when nothing is selected, which disables the button again.
        btn_descargar.Enabled = lst_plantillas.SelectedIndex >= 0
    End Sub

    Private Sub btn_descargar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_descargar.Click
        Try
            Dim nombre As String = lst_plantillas.SelectedItem.ToString
            Dim zipTemporal As String = Path.Combine(Path.GetTempPath, nombre)
            My.Computer.Network.DownloadFile(servidor & nombre, zipTemporal, "", "", True, 160, True)
            ' A name such as basico.zip unpacks into plantillas\basico under the startup folder.
            Dim carpeta As String = Path.Combine(Application.StartupPath, "plantillas", Path.GetFileNameWithoutExtension(nombre))
            Using zip As ZipFile = ZipFile.Read(zipTemporal)
                ' Existing files are replaced without asking; files already in the folder that the
                ' zip lacks are kept.
                zip.ExtractAll(carpeta, ExtractExistingFileAction.OverwriteSilently)
            End Using
            File.Delete(zipTemporal)
            ' The image tools' template list is read again so the new set shows at once.
            If Form_imagen.CheckPlantillas() Then
                Form_imagen.ToolStripcbo_plantillas.Enabled = True
            End If
            lbl_estado.Text = "Plantilla " & Path.GetFileNameWithoutExtension(nombre) & " descargada"
        Catch ex As Exception
            MsgBox("Error: " & ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

End Class
