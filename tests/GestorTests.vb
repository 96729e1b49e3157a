Imports solmenia

Public Class GestorTests

    ''' <summary>
    ''' These return default instances from My.Forms, so the start window, the module manager and
    ''' the options form are the same objects across tests while they stay open.
    ''' </summary>
    Private Shared ReadOnly Property Inicio As solmenia.Form1
        Get
            Return solmenia.My.MyProject.Forms.Form1
        End Get
    End Property

    Private Shared ReadOnly Property Gestor As descargamodulos
        Get
            Return solmenia.My.MyProject.Forms.descargamodulos
        End Get
    End Property

    Private Shared ReadOnly Property Opciones As Form_opciones
        Get
            Return solmenia.My.MyProject.Forms.Form_opciones
        End Get
    End Property

    ''' <summary>
    ''' This is the local module folder next to the executable; the manager lists the zips found
    ''' here.
    ''' </summary>
    Private Shared ReadOnly Modulos As String = Path.Combine(Application.StartupPath, "modulos")
    ''' <summary>
    ''' This file holds the saved proxy settings. Tests delete it so the options form falls back to
    ''' its defaults or to the system's proxy.
    ''' </summary>
    Private Shared ReadOnly ProxyXml As String = Path.Combine(Application.StartupPath, "proxy.xml")
    ''' <summary>
    ''' This folder holds the offered zips, and downloaded files are checked against them by hash.
    ''' </summary>
    Private Shared ReadOnly Servidor As String = Path.Combine(Application.StartupPath, "www", "kappamodulos.example", "it-txartela", "itkappa", "modulos")

    ''' <summary>modulos\ with one of the offered modules and a subfolder; the manager opened from the start window.</summary>
    Private Shared Sub AbrirGestor()
        ' The whole folder is deleted first, so each test starts with exactly one zip and one
        ' subfolder, whatever an earlier test left behind.
        If Directory.Exists(Modulos) Then Directory.Delete(Modulos, True)
        ' The viejo subfolder is there to show that opening the manager removes subfolders of
        ' modulos.
        Directory.CreateDirectory(Path.Combine(Modulos, "viejo"))
        File.Copy(Path.Combine(Servidor, "ofimatica.zip"), Path.Combine(Modulos, "ofimatica.zip"))
        Inicio.Show()
        Dialogos.Responder()
        Inicio.GestorDeMódulosToolStripMenuItem.PerformClick()
        Procesar()
    End Sub

    ''' <summary>Saves the proxy options pointing at the stand-in, as its user does.</summary>
    Private Shared Sub GuardarProxy(ByVal puerto As Integer)
        ' The file is deleted first, so whatever is on disk afterwards comes from this save alone.
        If File.Exists(ProxyXml) Then File.Delete(ProxyXml)
        Opciones.Show()
        ' Ticking chk_proxy enables the proxy fields before they are filled, as the options test
        ' checks.
        Opciones.chk_proxy.Checked = True
        Opciones.txt_proxy.Text = "127.0.0.1"
        Opciones.txt_port.Text = CStr(puerto)
        Dialogos.Responder()
        Opciones.btn_guardar.PerformClick()
        ' Closing the form lets the next menu click open it anew.
        Opciones.Close()
    End Sub

    Private Shared Function Hash(ByVal archivo As String) As String
        Using md5 As Security.Cryptography.MD5 = Security.Cryptography.MD5.Create(), f As FileStream = File.OpenRead(archivo)
            ' This is the MD5 of the whole file as upper-case hex. BitConverter gives pairs such
            ' as 0A-1B, and removing the hyphens leaves 0A1B, the form the manager's hash column
            ' is compared with.
            Return BitConverter.ToString(md5.ComputeHash(f)).Replace("-", "")
        End Using
    End Function

    <Fact>
    Public Sub AbrirElGestorPreparaElInicioYListaLosModulosLocales()
        Ejecutar(Sub()
                     ' First run: no modulos\ yet; it is created without an error message.
                     If Directory.Exists(Modulos) Then Directory.Delete(Modulos, True)
                     Inicio.Show()
                     Dialogos.Responder()
                     Inicio.GestorDeMódulosToolStripMenuItem.PerformClick()
                     Assert.Empty(Dialogos.Mensajes)
                     Assert.True(Directory.Exists(Modulos))
                     ' Closing the manager lets AbrirGestor open it again from the menu.
                     Gestor.Close()
                     AbrirGestor()
                     Assert.True(Gestor.Visible)
                     ' Opening the manager also resets the start window: list2 gets its columns,
                     ' cbo1 shows its caption and is disabled, and chk_resp1 is hidden.
                     Assert.True(Inicio.list2.Columns.Count > 0)
                     Assert.Equal(" Certificaciones Disponibles", Inicio.cbo1.Text)
                     Assert.False(Inicio.cbo1.Enabled)
                     Assert.False(Inicio.chk_resp1.Visible)
                     Assert.False(Directory.Exists(Path.Combine(Modulos, "viejo")))
                     ' Single also proves the subfolder is not listed, since the only row is the
                     ' zip.
                     Dim fila As ListViewItem = Gestor.ListView1.Items.Cast(Of ListViewItem).Single()
                     ' The size column is the byte count divided by 1048576, rounded to two places
                     ' and followed by MB. For example, a 1,572,864-byte file shows as 1.5 MB.
                     Dim tamano As String = Math.Round(New FileInfo(Path.Combine(Modulos, "ofimatica.zip")).Length / 1048576, 2).ToString() & " MB"
                     ' The row's columns are name, MD5 hash, size and extension.
                     Assert.Equal({"ofimatica.zip", Hash(Path.Combine(Servidor, "ofimatica.zip")), tamano, ".zip"}, fila.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))
                     Gestor.Button1.PerformClick()
                     ' Button1 hides the manager.
                     Assert.False(Gestor.Visible)
                 End Sub)
    End Sub

    <Fact>
    Public Sub ComprobarFiltrarYDescargarAtravesDelProxy()
        Ejecutar(Sub()
                     Using web As New Kappaweb()
                         ' The proxy is saved pointing at the local host on Kappaweb's port, so
                         ' the list and the download go through that proxy.
                         GuardarProxy(web.Puerto)
                         AbrirGestor()
                         ' Tab 1 holds the online list in ListView2.
                         Gestor.tc1.SelectedIndex = 1
                         Procesar()
                         Gestor.Button2.PerformClick()
                         ' Button2 fetches the offered list: ofimatica.zip first, then
                         ' internet.zip, whose third column holds its author.
                         Assert.Equal({"ofimatica.zip", "internet.zip"}, Gestor.ListView2.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
                         Assert.Equal("Jon", Gestor.ListView2.Items(1).SubItems(2).Text)
                         ' Reading the list leaves no modulos.xml behind in the executable's
                         ' folder.
                         Assert.False(File.Exists(Path.Combine(Application.StartupPath, "modulos.xml")))
                         Dialogos.Responder()
                         Gestor.btn_filtro.PerformClick()
                         ' ofimatica.zip is already in modulos, so the filter drops it and reports
                         ' one duplicate.
                         Assert.StartsWith("1 Elemento(s) duplicado(s) borrado(s).", Dialogos.Mensajes.Single())
                         Assert.Equal({"internet.zip"}, Gestor.ListView2.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
                         Gestor.ListView2.Items(0).Checked = True
                         Dialogos.Responder()
                         Gestor.btn_descargarseleccionados.PerformClick()
                         ' Downloaded items leave the online list and appear in the local list
                         ' with the served file's hash.
                         Assert.Empty(Gestor.ListView2.Items)
                         Dim descargado As ListViewItem = Gestor.ListView1.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "internet.zip")
                         Assert.Equal(Hash(Path.Combine(Servidor, "internet.zip")), descargado.SubItems(1).Text)
                     End Using
                     Gestor.Close()
                 End Sub)
    End Sub

    <Fact>
    Public Sub FiltrarSinNadaNuevoAvisaDeQueYaEstanTodos()
        Ejecutar(Sub()
                     AbrirGestor()
                     ' Both offered zips are now local, and llenarlistview1 refills the local list
                     ' from the folder.
                     File.Copy(Path.Combine(Servidor, "internet.zip"), Path.Combine(Modulos, "internet.zip"))
                     Gestor.llenarlistview1()
                     For Each nombre As String In {"ofimatica.zip", "internet.zip"}
                         ' The online list is filled by hand with the same names and hashes, so
                         ' the filter finds nothing new without asking any server.
                         Gestor.ListView2.Items.Add(New ListViewItem({nombre, Hash(Path.Combine(Servidor, nombre)), "", ""}))
                     Next
                     Gestor.btn_filtro.Enabled = True
                     Gestor.tc1.SelectedIndex = 1
                     Procesar()
                     Dialogos.Responder()
                     Gestor.btn_filtro.PerformClick()
                     Assert.EndsWith("Ya Tienes todos los módulos disponibles", Dialogos.Mensajes.Single())
                     ' With nothing left to fetch, the download button stays disabled.
                     Assert.False(Gestor.btn_descargarseleccionados.Enabled)
                     Gestor.Close()
                 End Sub)
    End Sub

    <Fact>
    Public Sub SinProxyXmlSeDescargaPorLaViaDelSistema()
        Ejecutar(Sub()
                     If File.Exists(ProxyXml) Then File.Delete(ProxyXml)
                     ' A server that takes a moment to answer, as over an ordinary network.
                     Using New Kappaweb(300)
                         AbrirGestor()
                         Gestor.tc1.SelectedIndex = 1
                         Procesar()
                         Dialogos.Responder()
                         Gestor.Button2.PerformClick()
                         Assert.Equal({"ofimatica.zip", "internet.zip"}, Gestor.ListView2.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
                         Gestor.ListView2.Items(1).Checked = True
                         ' The filter was not run here, so the button is enabled by hand.
                         Gestor.btn_descargarseleccionados.Enabled = True
                         Gestor.btn_descargarseleccionados.PerformClick()
                     End Using
                     Assert.Empty(Dialogos.Mensajes)
                     Assert.Equal(Hash(Path.Combine(Servidor, "internet.zip")), Hash(Path.Combine(Modulos, "internet.zip")))
                     Gestor.Close()
                 End Sub)
    End Sub

    <Fact>
    Public Sub UnNombreQueSaleDeModulosNoSeDescarga()
        Ejecutar(Sub()
                     Using New Kappaweb()
                         AbrirGestor()
                         ' This checked row's name climbs out of modulos with .., and it is not
                         ' downloaded. Nothing appears in the executable's folder, no message is
                         ' shown, and the row stays in the list.
                         Gestor.ListView2.Items.Add(New ListViewItem({"../fuera.zip", "", "", ""}) With {.Checked = True})
                         Gestor.btn_descargarseleccionados.Enabled = True
                         Gestor.tc1.SelectedIndex = 1
                         Procesar()
                         Dialogos.Responder()
                         Gestor.btn_descargarseleccionados.PerformClick()
                     End Using
                     Assert.Empty(Dialogos.Mensajes)
                     Assert.False(File.Exists(Path.Combine(Application.StartupPath, "fuera.zip")))
                     Assert.Single(Gestor.ListView2.Items)
                     Gestor.Close()
                 End Sub)
    End Sub

    <Fact>
    Public Sub MenuDeLaListaCopiaBorraYExporta()
        Ejecutar(Sub()
                     AbrirGestor()
                     ' An empty list copies nothing.
                     Gestor.ListView1.Items.Clear()
                     Gestor.ToolStripMenuItem1.PerformClick()
                     File.Copy(Path.Combine(Servidor, "internet.zip"), Path.Combine(Modulos, "internet.zip"))
                     Gestor.llenarlistview1()
                     Gestor.ToolStripMenuItem1.PerformClick()
                     ' In the copied text, the module's name is preceded by a tab and followed by
                     ' a tab and its hash.
                     Assert.Contains(vbTab & "ofimatica.zip" & vbTab & Hash(Path.Combine(Servidor, "ofimatica.zip")), Clipboard.GetText())
                     ' Exports from earlier runs are deleted first, so Single finds exactly the
                     ' file this run writes.
                     For Each viejo As String In Directory.GetFiles(Application.StartupPath, "Modulos(*")
                         File.Delete(viejo)
                     Next
                     ' Opening the written file fails in Mono 6.8; the file on disk is the result.
                     For Each exportar As ToolStripMenuItem In {Gestor.ExportarDatosToolStripMenuItem, Gestor.ExportarListaAExcelToolStripMenuItem}
                         Try
                             exportar.PerformClick()
                         Catch ex As ComponentModel.Win32Exception
                         End Try
                     Next
                     Dim html As String = File.ReadAllText(Directory.GetFiles(Application.StartupPath, "Modulos(*).html").Single())
                     ' Each cell of the HTML export ends with a carriage return before </td>.
                     Assert.Contains("<td>internet.zip" & vbCr & "</td>", html)
                     Dim csv As String() = File.ReadAllLines(Directory.GetFiles(Application.StartupPath, "Modulos(*).csv").Single())
                     ' The CSV export separates columns with semicolons and starts with a header
                     ' row.
                     Assert.Equal("Módulo;Hash;Tamaño;Extensión", csv(0))
                     Assert.StartsWith("ofimatica.zip;" & Hash(Path.Combine(Servidor, "ofimatica.zip")), csv.First(Function(l) l.StartsWith("ofimatica")))
                     Gestor.ListView1.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "internet.zip").Selected = True
                     ' Deleting the selected row removes its zip from modulos and the row from the
                     ' list.
                     Gestor.BorrarMóduloSeleccionadoToolStripMenuItem.PerformClick()
                     Assert.False(File.Exists(Path.Combine(Modulos, "internet.zip")))
                     Assert.Equal({"ofimatica.zip"}, Gestor.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
                     Gestor.Close()
                 End Sub)
    End Sub

    <Fact>
    Public Sub OpcionesDeProxyPorDefectoGuardarReabrirYComprobar()
        Ejecutar(Sub()
                     If File.Exists(ProxyXml) Then File.Delete(ProxyXml)
                     Inicio.Show()
                     Inicio.OpcionesToolStripMenuItem.PerformClick()
                     ' Without proxy.xml, the form offers the signed-in user's name, the text no
                     ' encontrado for the proxy and port 80.
                     Assert.Equal(Environment.UserName, Opciones.txt_user.Text)
                     Assert.Equal("no encontrado", Opciones.txt_proxy.Text)
                     Assert.Equal("80", Opciones.txt_port.Text)
                     Opciones.chk_proxy.Checked = True
                     Assert.True(Opciones.txt_proxy.Enabled)
                     Opciones.chk_proxy.Checked = False
                     ' The proxy box enables and disables the proxy host field.
                     Assert.False(Opciones.txt_proxy.Enabled)
                     Opciones.chk_proxy.Checked = True
                     Opciones.txt_pass.Text = "secreta"
                     Opciones.chk_def.Checked = True
                     Assert.False(Opciones.txt_user.Enabled)
                     Opciones.chk_def.Checked = False
                     ' Ticking chk_def disables the user field, and unticking it keeps what was
                     ' typed in the password box.
                     Assert.Equal("secreta", Opciones.txt_pass.Text)
                     For Each t As TextBox In {Opciones.txt_user, Opciones.txt_pass, Opciones.txt_domain, Opciones.txt_proxy, Opciones.txt_port}
                         t.Text = ""
                     Next
                     Opciones.btn_guardar.PerformClick()
                     ' With every field empty, the save writes no proxy.xml.
                     Assert.False(File.Exists(ProxyXml))
                     Opciones.Close()
                     Using web As New Kappaweb()
                         GuardarProxy(web.Puerto)
                         Dim guardado As String = File.ReadAllText(ProxyXml)
                         ' The saved file does not hold the host in plain text; the last test
                         ' checks the encrypt and decrypt round trip.
                         Assert.DoesNotContain("127.0.0.1", guardado)
                         Inicio.OpcionesToolStripMenuItem.PerformClick()
                         Assert.True(Opciones.chk_proxy.Checked)
                         Assert.Equal("127.0.0.1", Opciones.txt_proxy.Text)
                         ' Reopening the form shows the saved values decrypted.
                         Assert.Equal(CStr(web.Puerto), Opciones.txt_port.Text)
                         Dialogos.Responder()
                         Opciones.Button1.PerformClick()
                         ' Changing the port makes the next check report no connection.
                         Opciones.txt_port.Text = CStr(web.Puerto + 1)
                         Opciones.Button1.PerformClick()
                         ' Without the proxy box ticked the test goes the system's way.
                         Opciones.chk_proxy.Checked = False
                         Opciones.Button1.PerformClick()
                         ' Button1 checks the connection on each click: first with the right port,
                         ' then with the wrong one, then by the system's route.
                         Assert.Equal({"Conexión correcta", "No se detecta conexión a internet", "Conexión correcta"}, Dialogos.Mensajes)
                     End Using
                     Opciones.Close()
                 End Sub)
    End Sub

    <Fact>
    Public Sub SinProxyXmlLasOpcionesTomanElProxyDelSistema()
        Ejecutar(Sub()
                     If File.Exists(ProxyXml) Then File.Delete(ProxyXml)
                     Using web As New Kappaweb(), sistema As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Internet Settings")
                         ' The system's proxy setting holds host and port together.
                         sistema.SetValue("ProxyEnable", 1)
                         ' The options form splits this host:port value into its host and port
                         ' boxes, as the checks after opening show.
                         sistema.SetValue("ProxyServer", "127.0.0.1:" & web.Puerto)
                         Try
                             Inicio.Show()
                             Inicio.OpcionesToolStripMenuItem.PerformClick()
                         Finally
                             ' The values are deleted in Finally, straight after the form opens,
                             ' so they leave the registry even if opening throws.
                             sistema.DeleteValue("ProxyEnable")
                             sistema.DeleteValue("ProxyServer")
                         End Try
                         Assert.Equal("127.0.0.1", Opciones.txt_proxy.Text)
                         Assert.Equal(CStr(web.Puerto), Opciones.txt_port.Text)
                         Opciones.chk_proxy.Checked = True
                         Dialogos.Responder()
                         Opciones.Button1.PerformClick()
                         Assert.Equal({"Conexión correcta"}, Dialogos.Mensajes)
                     End Using
                     Opciones.Close()
                 End Sub)
    End Sub

    <Fact>
    Public Sub ProxyXmlSeCifraYSeDescifraConLaMismaClave()
        Dim funciones As New solmenia.CommonFunctionsCls
        ' Encrypting the host must change it, and decrypting must give it back.
        Dim cifrado As String = funciones.EncryptPassword("127.0.0.1")
        Assert.NotEqual("127.0.0.1", cifrado)
        Assert.Equal("127.0.0.1", funciones.DecryptPassword(cifrado))
        ' Input that is not Base64 decrypts to an empty string instead of throwing.
        Assert.Equal("", funciones.DecryptPassword("no es base64"))
    End Sub

End Class
