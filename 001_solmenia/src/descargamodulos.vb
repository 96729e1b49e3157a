Imports System.IO
Imports System.Net
Imports System.Security.Cryptography
Imports System.Xml
Imports System.Text


Public Class descargamodulos

    ''' <summary>
    ''' Shared by proxyactive and ProbarProxy, which both replace it with a proxy built from the
    ''' loaded settings; after a successful setup it is also assigned to client.Proxy.
    ''' </summary>
    Dim proxy As New WebProxy
    ''' <summary>
    ''' One WebClient serves the proxy probes and the proxied downloads, so the Proxy set on it
    ''' stays in force for later calls.
    ''' </summary>
    Dim client As New WebClient

    Dim FuncCls As New CommonFunctionsCls
    ''' <summary>
    ''' Filled only by proxyactive from the decrypted proxy.xml attributes and read by ProbarProxy;
    ''' until proxyactive has read the file they are all Nothing.
    ''' </summary>
    Dim host, user, pass, port, domain As String


    ''' <summary>
    ''' Resets the question controls on Form1, removes every subfolder of the modules folder, lays
    ''' out the local and remote lists and fills the local one. Filtering and downloading stay
    ''' disabled until a remote list has been fetched.
    ''' </summary>
    Private Sub descargamodulos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Form1.pb2.Image = Nothing
        Form1.list2.Clear()
        ' Only id and Pregunta get a visible width; every other column is width 0, so it holds
        ' data without showing it. Subitems are addressed by position, so this order fixes each
        ' value's index: Resp1–Resp4 are 2–5, Correctas 6, Tipo 7, Image1 8, then the six-column
        ' group cxp…Ultimo starts at 9 and repeats eleven times.
        With Form1.list2
            .View = View.Details
            .Columns.Add("id", 45, HorizontalAlignment.Left)
            .Columns.Add("Pregunta", 320, HorizontalAlignment.Left)
            .Columns.Add("Resp1 ", 0, HorizontalAlignment.Left)
            .Columns.Add("Resp2", 0, HorizontalAlignment.Left)
            .Columns.Add("Resp3", 0, HorizontalAlignment.Left)
            .Columns.Add("Resp4", 0, HorizontalAlignment.Left)
            .Columns.Add("Correctas", 0, HorizontalAlignment.Left)
            .Columns.Add("Tipo", 0, HorizontalAlignment.Left)
            .Columns.Add("Image1", 0, HorizontalAlignment.Left)
            .Columns.Add("cxp", 0, HorizontalAlignment.Left)
            .Columns.Add("cyp", 0, HorizontalAlignment.Left)
            .Columns.Add("cxg", 0, HorizontalAlignment.Left)
            .Columns.Add("cyg", 0, HorizontalAlignment.Left)
            .Columns.Add("Imagen", 0, HorizontalAlignment.Left)
            .Columns.Add("Ultimo", 0, HorizontalAlignment.Left)
            .Columns.Add("cxp", 0, HorizontalAlignment.Left)
            .Columns.Add("cyp", 0, HorizontalAlignment.Left)
            .Columns.Add("cxg", 0, HorizontalAlignment.Left)
            .Columns.Add("cyg", 0, HorizontalAlignment.Left)
            .Columns.Add("Imagen", 0, HorizontalAlignment.Left)
            .Columns.Add("Ultimo", 0, HorizontalAlignment.Left)
            .Columns.Add("cxp", 0, HorizontalAlignment.Left)
            .Columns.Add("cyp", 0, HorizontalAlignment.Left)
            .Columns.Add("cxg", 0, HorizontalAlignment.Left)
            .Columns.Add("cyg", 0, HorizontalAlignment.Left)
            .Columns.Add("Imagen", 0, HorizontalAlignment.Left)
            .Columns.Add("Ultimo", 0, HorizontalAlignment.Left)
            .Columns.Add("cxp", 0, HorizontalAlignment.Left)
            .Columns.Add("cyp", 0, HorizontalAlignment.Left)
            .Columns.Add("cxg", 0, HorizontalAlignment.Left)
            .Columns.Add("cyg", 0, HorizontalAlignment.Left)
            .Columns.Add("Imagen", 0, HorizontalAlignment.Left)
            .Columns.Add("Ultimo", 0, HorizontalAlignment.Left)
            .Columns.Add("cxp", 0, HorizontalAlignment.Left)
            .Columns.Add("cyp", 0, HorizontalAlignment.Left)
            .Columns.Add("cxg", 0, HorizontalAlignment.Left)
            .Columns.Add("cyg", 0, HorizontalAlignment.Left)
            .Columns.Add("Imagen", 0, HorizontalAlignment.Left)
            .Columns.Add("Ultimo", 0, HorizontalAlignment.Left)
            .Columns.Add("cxp", 0, HorizontalAlignment.Left)
            .Columns.Add("cyp", 0, HorizontalAlignment.Left)
            .Columns.Add("cxg", 0, HorizontalAlignment.Left)
            .Columns.Add("cyg", 0, HorizontalAlignment.Left)
            .Columns.Add("Imagen", 0, HorizontalAlignment.Left)
            .Columns.Add("Ultimo", 0, HorizontalAlignment.Left)
            .Columns.Add("cxp", 0, HorizontalAlignment.Left)
            .Columns.Add("cyp", 0, HorizontalAlignment.Left)
            .Columns.Add("cxg", 0, HorizontalAlignment.Left)
            .Columns.Add("cyg", 0, HorizontalAlignment.Left)
            .Columns.Add("Imagen", 0, HorizontalAlignment.Left)
            .Columns.Add("Ultimo", 0, HorizontalAlignment.Left)
            .Columns.Add("cxp", 0, HorizontalAlignment.Left)
            .Columns.Add("cyp", 0, HorizontalAlignment.Left)
            .Columns.Add("cxg", 0, HorizontalAlignment.Left)
            .Columns.Add("cyg", 0, HorizontalAlignment.Left)
            .Columns.Add("Imagen", 0, HorizontalAlignment.Left)
            .Columns.Add("Ultimo", 0, HorizontalAlignment.Left)
            .Columns.Add("cxp", 0, HorizontalAlignment.Left)
            .Columns.Add("cyp", 0, HorizontalAlignment.Left)
            .Columns.Add("cxg", 0, HorizontalAlignment.Left)
            .Columns.Add("cyg", 0, HorizontalAlignment.Left)
            .Columns.Add("Imagen", 0, HorizontalAlignment.Left)
            .Columns.Add("Ultimo", 0, HorizontalAlignment.Left)
            .Columns.Add("cxp", 0, HorizontalAlignment.Left)
            .Columns.Add("cyp", 0, HorizontalAlignment.Left)
            .Columns.Add("cxg", 0, HorizontalAlignment.Left)
            .Columns.Add("cyg", 0, HorizontalAlignment.Left)
            .Columns.Add("Imagen", 0, HorizontalAlignment.Left)
            .Columns.Add("Ultimo", 0, HorizontalAlignment.Left)
            .Columns.Add("cxp", 0, HorizontalAlignment.Left)
            .Columns.Add("cyp", 0, HorizontalAlignment.Left)
            .Columns.Add("cxg", 0, HorizontalAlignment.Left)
            .Columns.Add("cyg", 0, HorizontalAlignment.Left)
            .Columns.Add("Imagen", 0, HorizontalAlignment.Left)
            .Columns.Add("Ultimo", 0, HorizontalAlignment.Left)

        End With

        Form1.cbo1.Items.Clear()
        Form1.cbo1.Text = " Certificaciones Disponibles"
        Form1.cbo1.Enabled = False
        Form1.chk_resp1.Visible = False
        Form1.chk_resp2.Visible = False
        Form1.chk_resp3.Visible = False
        Form1.chk_resp4.Visible = False


        ' The folder is created first, so its subfolders can be listed on the first run too.
        Dim Directorio As String = System.Windows.Forms.Application.StartupPath + "\modulos"
        If Not System.IO.Directory.Exists(Directorio) Then
            My.Computer.FileSystem.CreateDirectory(Directorio)
        End If

        Try
            ' SearchAllSubDirectories also returns nested folders. Once a parent has been deleted
            ' with recursive True, its children are already gone, which is why each path is
            ' checked before deleting. Only top-level files survive, and those are all
            ' llenarlistview1 lists.
            For Each directorios As String In My.Computer.FileSystem.GetDirectories(Directorio, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                If System.IO.Directory.Exists(directorios) Then
                    System.IO.Directory.Delete(directorios, True)
                End If
            Next


        Catch ex As Exception
            MsgBox("Error al abrir el gestor de módulos: " & ex.Message, vbCritical, "Error")
        End Try

        ' Button1 on Form1 is turned back on whenever this form loads.
        Form1.Button1.Enabled = True

        ' The Hash column (subitem 1) is what btn_filtro compares against subitem 1 of ListView2
        ' to decide which remote modules are already present.
        With ListView1
            .View = View.Details
            .Columns.Add("Módulo", 180)
            .Columns.Add("Hash", 250)
            .Columns.Add("Tamaño", 80)
            .Columns.Add("Extensión", 70)
        End With
        ListView1.Items.Clear()


        With ListView2
            .View = View.Details
            .Columns.Add("Módulo", 180)
            .Columns.Add("Hash", 240)
            .Columns.Add("Autor", 70)
            .Columns.Add("Última modificación", 100)
        End With
        ListView2.Items.Clear()


        llenarlistview1()
        ' Filtering is enabled by a successful list download in Button2, and downloading by a
        ' filter pass that leaves modules to fetch. Starting both disabled enforces that order.
        btn_descargarseleccionados.Enabled = False
        btn_filtro.Enabled = False

    End Sub


    ''' <summary>
    ''' Rebuilds ListView1 from the top-level files of the modules folder. It runs on load and again
    ''' after downloads, so the hashes the filter compares are always taken from disk at that
    ''' moment.
    ''' </summary>
    Public Function llenarlistview1() As Boolean

        Dim Directorio As String = System.Windows.Forms.Application.StartupPath + "\modulos"

        ListView1.Items.Clear()


        Try
            For Each ficheros As String In My.Computer.FileSystem.GetFiles(Directorio, FileIO.SearchOption.SearchTopLevelOnly, "*.*")
                Dim info As New System.IO.FileInfo(ficheros)

                ' Each row is name, MD5, size and extension. The size is bytes divided by 1048576
                ' and rounded to two decimals, e.g. 1572864 bytes gives "1.5 MB". The name comes
                ' from Extraer with "\", so it is the bare file name that the delete handler later
                ' appends to the folder path.
                ListView1.Items.Add(New ListViewItem(New String() {Extraer(ficheros, "\"), ObtenerMD5(ficheros), Math.Round(info.Length / 1048576, 2).ToString + " MB", info.Extension}))

            Next

        Catch ex As Exception
            ' A failure on any file, such as one locked while ObtenerMD5 opens it, ends the loop,
            ' so later files are left out of the list.
            MsgBox("Error: " + ex.Message, vbCritical, "Error")
        End Try


    End Function


    ''' <summary>
    ''' Returns the text after the last occurrence of Caracter. For example, "C:\app\modulos\a.zip"
    ''' with "\" gives "a.zip", and "a.tar.gz" with "." gives "gz".
    ''' </summary>
    Function Extraer(ByVal Path As String, ByVal Caracter As String) As String
        ' With "." and no dot at all, the function exits without a value and returns Nothing
        ' rather than the whole path.
        If Caracter = "." And InStr(Path, Caracter) = 0 Then
            Exit Function
        End If
        ' "\" stands for the system's folder separator, so paths split the same on every system.
        If Caracter = "\" Then Path = Path.Replace(System.IO.Path.DirectorySeparatorChar, "\"c)
        ' If Caracter is absent, InStrRev gives 0 and Right returns the full path unchanged.
        Return (Microsoft.VisualBasic.Right(Path, Len(Path) - InStrRev(Path, Caracter)))
    End Function

    ''' <summary>
    ''' Función que devuelve el Hash MD5 de un fichero mediante su ruta
    ''' </summary>
    ''' <param name="fichero">Ruta del fichero</param>
    ''' <returns>Cadena con el hash MD5</returns>
    ''' <remarks></remarks>
    Private Function ObtenerMD5(ByVal fichero As String) As String
        Dim resultado As String = ""
        Dim proveedor As New MD5CryptoServiceProvider
        Dim archivo As FileStream = _
            File.Open(fichero, FileMode.Open, FileAccess.Read)
        Dim aHash As Byte() = proveedor.ComputeHash(archivo)
        ' The stream is closed explicitly. If ComputeHash throws, this line is skipped and the
        ' exception goes to the caller.
        archivo.Close()
        resultado = BitConverter.ToString(aHash)
        resultado = resultado.Replace("-", "")
        Return resultado
    End Function

    ''' <summary>
    ''' Copies one line per local module to the clipboard: a leading tab, the name, a tab, the hash
    ''' and a carriage return.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        Dim cadena As String = ""

        For n As Integer = 0 To ListView1.Items.Count - 1
            cadena = cadena & vbTab & ListView1.Items(n).Text.Trim & vbTab & ListView1.Items(n).SubItems(1).Text.Trim & vbCr
        Next
        ' An empty list leaves nothing to copy: SetText refuses an empty text.
        If cadena <> "" Then Clipboard.SetText(cadena)

    End Sub

    ''' <summary>
    ''' Builds a proxy from host, port and the credential fields, then probes it with a download. It
    ''' reports True only if that download completes without an exception.
    ''' </summary>
    Function ProbarProxy() As Boolean
        Try
            proxy = New WebProxy(host & ":" & port)

            proxy.UseDefaultCredentials = True
            proxy.Credentials = CredentialCache.DefaultCredentials

            ' These settings replace the default credentials set just above, so only the explicit
            ' user, password and domain take effect.
            proxy.UseDefaultCredentials = False
            proxy.Credentials = New NetworkCredential(user, pass, domain)

            client.Proxy = proxy

            client.DownloadData("http://kappamodulos.example/turnoa/bocatas/config.xml")

            Return True

        Catch ex As Exception
            Return False

        End Try
    End Function

    ''' <summary>
    ''' Returns True only when proxy.xml exists and every step succeeds: parsing it, decrypting its
    ''' five attributes, building the proxy and the probe download. Any exception, including a
    ''' missing node or attribute, gives False, and callers then fall back to
    ''' My.Computer.Network.DownloadFile.
    ''' </summary>
    Function proxyactive() As Boolean
        Try

            Dim xmlfile = System.Windows.Forms.Application.StartupPath + "\proxy.xml"
            If System.IO.File.Exists(xmlfile) Then

                Dim documento As New XmlDocument
                Dim xn As XmlNode

                ' With no resolver, the document does not fetch external resources such as DTDs
                ' while loading.
                documento.XmlResolver = Nothing
                Using reader As New StreamReader(xmlfile, System.Text.Encoding.GetEncoding("UTF-8"))
                    documento.Load(reader)
                End Using

                xn = documento.DocumentElement.SelectSingleNode("/config/datos/programa")
                ' Each attribute is stored encrypted and goes through FuncCls.DecryptPassword,
                ' which also applies to host and port.
                host = FuncCls.DecryptPassword(xn.Attributes.GetNamedItem("proxy").Value)
                user = FuncCls.DecryptPassword(xn.Attributes.GetNamedItem("usuario").Value)
                pass = FuncCls.DecryptPassword(xn.Attributes.GetNamedItem("clave").Value)
                port = FuncCls.DecryptPassword(xn.Attributes.GetNamedItem("puerto").Value)
                domain = FuncCls.DecryptPassword(xn.Attributes.GetNamedItem("dominio").Value)

                proxy = New WebProxy(host & ":" & port)
                proxy.UseDefaultCredentials = False
                proxy.Credentials = New NetworkCredential(user, pass, domain)

                client.Proxy = proxy
                ' The probe download is repeated on every call. The download handler calls this
                ' once per checked module, so each file costs an extra request.
                client.DownloadData("http://kappamodulos.example/turnoa/bocatas/config.xml")

            End If

            ' Without proxy.xml no proxy is set up, and the downloads go the system's way.
            Return System.IO.File.Exists(xmlfile)

        Catch ex As Exception
            Return False

        End Try
    End Function

    ''' <summary>
    ''' Deletes the file named in the first column of a selected row, then removes that row.
    ''' </summary>
    Private Sub BorrarMóduloSeleccionadoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrarMóduloSeleccionadoToolStripMenuItem.Click

        Dim iSelectedIndex As Integer
        If ListView1.SelectedIndices.Count <> 0 Then
            ' iSelectedIndex is still 0 here, so this takes the first selected index; with several
            ' rows selected, only that one is deleted.
            iSelectedIndex = ListView1.SelectedIndices(iSelectedIndex)
            My.Computer.FileSystem.DeleteFile(System.Windows.Forms.Application.StartupPath + "\modulos\" & ListView1.Items.Item(iSelectedIndex).SubItems(0).Text)
            ListView1.Items.RemoveAt(iSelectedIndex)
        End If

    End Sub

    ''' <summary>
    ''' Closes the form.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Me.Close()

    End Sub

    Private Sub ExportarDatosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportarDatosToolStripMenuItem.Click
        ' Both export commands work on the local list ListView1.
        ExportarListViewAHtml(ListView1)
    End Sub


    Private Sub ExportarListaAExcelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportarListaAExcelToolStripMenuItem.Click
        ExportListview2Excel(ListView1)
    End Sub

    ''' <summary>
    ''' Writes the list as an HTML table and opens it with the system's default handler for .html.
    ''' It returns False without writing anything if the view is not Details or has no rows.
    ''' </summary>
    Private Function ExportarListViewAHtml(ByVal milistView As ListView) As Boolean

        If milistView.View <> System.Windows.Forms.View.Details Then
            Return False
        End If

        If milistView.Items.Count = 0 Then
            Return False
        End If

        Dim builder As New StringBuilder
        Dim renglon As String = String.Empty

        renglon &= String.Format("{0}", "<!DOCTYPE html PUBLIC '-//W3C//DTD XHTML 1.0 Transitional//EN' 'http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd'>" & vbCr)
        renglon &= String.Format("{0}", "<html xmlns='http://www.w3.org/1999/xhtml'>" & vbCr)
        renglon &= String.Format("{0}", "<head>" & vbCr)
        renglon &= String.Format("{0}", "<meta http-equiv='Content-Type' content='text/html; charset=ISO-8859-1' />" & vbCr)
        renglon &= String.Format("{0}", "<title>IT KaPpa - Módulos disponibles</title>" & vbCr)
        renglon &= String.Format("{0}", "</head>" & vbCr)
        renglon &= String.Format("{0}", "<body>" & vbCr)

        renglon &= String.Format("<h1>{0}</h1>", "Módulos disponibles " & Date.Now.ToString("dd/MM/yyyy HH:mm:ss" & vbCr))
        renglon &= String.Format("{0}", "")

        renglon &= String.Format("{0}", "<table width='95%' border='1'>" & vbCr)

        ' Column titles are written as cells before the row loop, one cell per column.
        For i As Integer = 0 To milistView.Columns.Count - 1
            renglon &= String.Format("<td><b>{0}</b></td>", milistView.Columns(i).Text & vbCr)
        Next
        builder.AppendLine(String.Format("{0}", renglon))
        renglon = String.Empty


        For Each item As ListViewItem In milistView.Items
            renglon &= String.Format("{0}", "<tr>" & vbCr)

            For Each subitem As ListViewItem.ListViewSubItem In item.SubItems
                renglon &= String.Format("<td>{0}</td>", subitem.Text & vbCr)
            Next
            renglon &= String.Format("{0}", "</tr>" & vbCr)
            builder.AppendLine(String.Format("{0}", renglon))
            renglon = String.Empty

        Next

        renglon &= String.Format("{0}", "</table>" & vbCr)
        renglon &= String.Format("{0}", "</body>" & vbCr)
        renglon &= String.Format("{0}", "</html>" & vbCr)
        builder.AppendLine(String.Format("{0}", renglon))
        renglon = String.Empty


        ' A leftover file with the fixed name modulos.html is removed. New exports carry a
        ' timestamp, so exports in different seconds never overwrite each other.
        If File.Exists(System.Windows.Forms.Application.StartupPath + "\modulos.html") Then
            My.Computer.FileSystem.DeleteFile(System.Windows.Forms.Application.StartupPath + "\modulos.html", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
        End If

        Dim nombre As String = System.Windows.Forms.Application.StartupPath & "\Modulos(" & Date.Now.ToString("dd-MM-yyyy_HHmmss") & ").html"

        Dim writer As New System.IO.StreamWriter(nombre, False, System.Text.Encoding.Default)

        writer.WriteLine(builder.ToString())
        writer.Flush()
        writer.Dispose()
        ' Process.Start opens the file in whatever program the system associates with it.
        System.Diagnostics.Process.Start(nombre)

    End Function



    ''' <summary>
    ''' Writes a semicolon-separated file, one line per row and a header of column titles, and opens
    ''' it.
    ''' </summary>
    Private Function ExportListview2Excel(ByVal lstview As ListView) As Boolean
        Dim builder As New StringBuilder
        Dim renglon As String = String.Empty

        For i As Integer = 0 To lstview.Columns.Count - 1
            renglon &= String.Format("{0};", lstview.Columns(i).Text)
        Next

        ' The trailing semicolon is cut off: "Módulo;Hash;Tamaño;Extensión;" becomes
        ' "Módulo;Hash;Tamaño;Extensión". With no columns, the string is empty and Substring
        ' throws.
        builder.AppendLine(renglon.Substring(0, renglon.Length - 1))

        renglon = String.Empty

        For Each item As ListViewItem In lstview.Items
            For Each subitem As ListViewItem.ListViewSubItem In item.SubItems
                renglon &= String.Format("{0};", subitem.Text)
            Next
            ' A ListViewItem always has its text as subitem 0, so every data line has at least one
            ' field to trim.
            builder.AppendLine(renglon.Substring(0, renglon.Length - 1))
            renglon = String.Empty

        Next


        Dim nombre As String = System.Windows.Forms.Application.StartupPath & "\Modulos(" & Date.Now.ToString("dd-MM-yyyy_HHmmss") & ").csv"

        Dim writer As New System.IO.StreamWriter(nombre, False, System.Text.Encoding.Default)

        writer.WriteLine(builder.ToString())
        writer.Flush()
        writer.Dispose()
        System.Diagnostics.Process.Start(nombre)

    End Function

    ''' <summary>
    ''' Fetches the remote module catalogue into a temporary modulos.xml, fills ListView2 with one
    ''' row per &lt;modulo&gt; element, then deletes the file. Filtering is enabled only after all
    ''' of that succeeds.
    ''' </summary>
    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Try

            Dim urlLista As String

            ListView2.Items.Clear()
            urlLista = "HTTP://www.kappamodulos.example/it-txartela/itkappa/modulos/modulos.xml"
            If proxyactive() = True Then
                client.Proxy = proxy
                client.DownloadFile(urlLista, System.Windows.Forms.Application.StartupPath & "\modulos.xml")
            Else
                ' Without a working proxy the download shows a progress dialog, waits up to 100000
                ' ms to connect and overwrites any existing file.
                My.Computer.Network.DownloadFile(urlLista, System.Windows.Forms.Application.StartupPath & "\modulos.xml", "", "", True, 100000, True)
            End If


            Dim documento As New XmlDocument
            Dim contenido As XmlNodeList
            Dim modulo As XmlNode
            documento.XmlResolver = Nothing
            Using reader As New StreamReader(System.Windows.Forms.Application.StartupPath & "\modulos.xml", System.Text.Encoding.GetEncoding("UTF-8"))
                documento.Load(reader)
            End Using


            contenido = documento.SelectNodes("/config/modulos/modulo")


            For Each modulo In contenido
                ' Every modulo needs the nombre, hash, autor and mod attributes. A missing one
                ' makes GetNamedItem return Nothing and throws, which skips the delete below and
                ' leaves modulos.xml on disk.
                ListView2.Items.Add(New ListViewItem(New String() {modulo.Attributes.GetNamedItem("nombre").Value, modulo.Attributes.GetNamedItem("hash").Value, modulo.Attributes.GetNamedItem("autor").Value, modulo.Attributes.GetNamedItem("mod").Value}))
            Next

            My.Computer.FileSystem.DeleteFile(System.Windows.Forms.Application.StartupPath & "\modulos.xml")
            btn_filtro.Enabled = True

        Catch ex As Exception
            MsgBox("Error: " + ex.Message, vbCritical, "Error")
        End Try

    End Sub

    ''' <summary>
    ''' Removes from ListView2 every remote module whose hash equals the hash of any local file,
    ''' then reports how many were removed and how many remain.
    ''' </summary>
    Private Sub btn_filtro_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_filtro.Click
        Try

            Dim n2 As Integer
            Dim repetidos As Integer

            n2 = ListView2.Items.Count
            For n As Integer = 0 To ListView1.Items.Count - 1
                ' The inner loop runs backwards so RemoveAt does not shift rows that have not been
                ' visited yet.
                For n1 As Integer = ListView2.Items.Count - 1 To 0 Step -1
                    ' The comparison is made with =, so under the default binary comparison the
                    ' remote hash must use the same uppercase hex that ObtenerMD5 produces.
                    If ListView1.Items(n).SubItems(1).Text.Trim = ListView2.Items(n1).SubItems(1).Text.Trim Then
                        ListView2.Items.RemoveAt(n1)
                        repetidos = repetidos + 1
                    End If
                Next
            Next

            ' An emptied list means every remote module is already held locally, so both buttons
            ' are disabled.
            If ListView2.Items.Count = 0 Then
                MsgBox(CStr(repetidos) + " Elemento(s) duplicado(s) borrado(s)." + vbCr + vbCr + "Ya Tienes todos los módulos disponibles", vbInformation, "Atención")
                btn_filtro.Enabled = False
                btn_descargarseleccionados.Enabled = False
                Exit Sub
            End If

            ' Each removal takes out a distinct row, so a non-empty list means repetidos < n2. For
            ' example, n2 = 5 with 2 matches reports 2 removed and 3 available, and unlocks
            ' downloading.
            If repetidos < n2 Then
                MsgBox(CStr(repetidos) + " Elemento(s) duplicado(s) borrado(s)." + vbCr + vbCr + " " & CStr(n2 - repetidos) + " elemento(s) disponible(s)", vbInformation, "Atención")
                btn_descargarseleccionados.Enabled = True
                btn_filtro.Enabled = False
            End If

        Catch ex As Exception
            MsgBox("Error: " + ex.Message, vbCritical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Downloads each checked remote module into the modules folder and removes its row, then
    ''' relists the local files.
    ''' </summary>
    Private Sub btn_descargarseleccionados_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_descargarseleccionados.Click
        Dim descarga As String
        Try

            descarga = "http://kappamodulos.example/it-txartela/itkappa/modulos/"

            ' The loop runs backwards because downloaded rows are removed inside it.
            For n As Integer = ListView2.Items.Count - 1 To 0 Step -1
                If ListView2.Items(n).Checked = True Then

                    Dim nombreModulo As String = ListView2.Items(n).SubItems(0).Text.Trim
                    Dim destino As String = RutaEnModulos(nombreModulo)
                    ' A name that would not resolve inside the modules folder is skipped, and its
                    ' row stays in the list.
                    If destino Is Nothing Then
                        Continue For
                    End If

                    ' The proxy settings are re-read and probed before every file.
                    If proxyactive() = True Then

                        client.Proxy = proxy
                        client.DownloadFile(descarga & nombreModulo, destino)

                    Else

                        My.Computer.Network.DownloadFile(descarga & nombreModulo, destino, "", "", True, 100000, True)

                    End If
                    ' Only a completed download removes its row. An exception jumps to the Catch,
                    ' which leaves the remaining rows and skips the relisting below.
                    ListView2.Items.RemoveAt(n)
                End If
            Next

            llenarlistview1()


        Catch ex As Exception
            MsgBox("Error: " & Err.Number & " - " & ex.Message, vbCritical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Resolves a module name to a full path and returns Nothing unless that path lies strictly
    ''' inside the modules folder. A separator is appended to the base, so a sibling such as
    ''' "…\modulos2\a" does not pass the prefix test with "…\modulos\".
    ''' </summary>
    Private Function RutaEnModulos(ByVal nombre As String) As String
        Dim baseDir As String = Path.GetFullPath(Path.Combine(System.Windows.Forms.Application.StartupPath, "modulos")).TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar
        Dim destino As String = Path.GetFullPath(Path.Combine(baseDir, nombre))
        ' For example, "..\x.exe" resolves to the startup folder and is refused, an absolute name
        ' replaces the base in Combine and fails the prefix test, and an empty name resolves to
        ' the folder itself, which the length check refuses.
        If Not destino.StartsWith(baseDir, StringComparison.OrdinalIgnoreCase) OrElse destino.Length = baseDir.Length Then
            Return Nothing
        End If
        Return destino
    End Function
End Class
