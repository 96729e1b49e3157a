Imports System.Net
Imports System.IO

Public Class Form_opciones
    ''' <summary>
    ''' Holds the proxy built on the last test with the proxy box ticked; ProbarConexion replaces it
    ''' on each such call.
    ''' </summary>
    Dim proxy As New WebProxy() 'Proxya sortu
    ''' <summary>
    ''' One client is shared by every connection test, and its Proxy is reassigned at the start of
    ''' each call.
    ''' </summary>
    Dim client As New WebClient() 'Gero erabili beharko dugun Browsera


    ''' <summary>
    ''' Both registry values are read once, when the form is created, from the current user's
    ''' Internet Settings; a value that is absent gives Nothing. Only the Load fallback branch uses
    ''' them.
    ''' </summary>
    Dim ProxyEnable As Object = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Internet Settings\", "ProxyEnable", Nothing)
    Dim ProxyServer As Object = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Internet Settings\", "ProxyServer", Nothing)
    Private FuncCls As New CommonFunctionsCls
    ''' <summary>
    ''' Holds the password that was in the box before chk_def was ticked, so unticking can restore
    ''' it.
    ''' </summary>
    Private claveEscrita As String = ""

    ''' <summary>
    ''' Any exception during setup or download returns False, so a bad proxy, wrong credentials and
    ''' an unreachable server all look the same. The downloaded bytes are discarded; only success
    ''' matters.
    ''' </summary>
    Public Function ProbarConexion() As Boolean
        Try
            ' Without "Navego a través de proxy" the test goes the system's way, as the downloads do.
            If chk_proxy.Checked = False Then
                client.Proxy = WebRequest.DefaultWebProxy
            Else
                proxy = New WebProxy(txt_proxy.Text + ":" + txt_port.Text)
                If chk_def.Checked = True Then
                    ' When chk_def is ticked, the Windows logon credentials are sent, and the
                    ' user, password and domain boxes are ignored.
                    proxy.UseDefaultCredentials = True
                    proxy.Credentials = CredentialCache.DefaultCredentials
                Else
                    proxy.UseDefaultCredentials = False
                    ' The credential is built from the three boxes as they are; an empty domain
                    ' box gives an empty domain.
                    proxy.Credentials = New NetworkCredential(txt_user.Text, txt_pass.Text, txt_domain.Text)
                End If
                client.Proxy = proxy
            End If
            'Hemen probatu hutsunea, interneterekin badagoen segurtasun bat emateko
            client.DownloadData("http://intranet.example/turnoa/bocatas/config.xml")

            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub


    ''' <summary>
    ''' With a saved proxy.xml, each box is filled by decrypting its attribute. Otherwise the boxes
    ''' are seeded from the Windows account and the registry proxy setting.
    ''' </summary>
    Private Sub Form_opciones_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim str_path As String = System.Windows.Forms.Application.StartupPath + "\proxy.xml"
        If File.Exists(str_path) Then
            'Proxy sartua badago, ireki eta bertatik hartu balio guztiak
            ' Create an XmlDocument object and open XML document.
            Dim xmlDoc As New System.Xml.XmlDocument
            ' With no resolver, the XML load does not fetch any external resources.
            xmlDoc.XmlResolver = Nothing

            Dim N As System.Xml.XmlNode ' node
            '     indizea ebatzi eta jartzeko 
            Using reader As New StreamReader(str_path, System.Text.Encoding.GetEncoding("UTF-8"))
                xmlDoc.Load(reader) ' reader-i qargatu 
            End Using
            ' Expects the layout written by btn_guardar_Click: a programa element under
            ' /config/datos with five attributes whose names match the ones written there.
            N = xmlDoc.DocumentElement.SelectSingleNode("/config/datos/programa")

            txt_proxy.Text = FuncCls.DecryptPassword(N.Attributes.GetNamedItem("proxy").Value)
            txt_user.Text = FuncCls.DecryptPassword(N.Attributes.GetNamedItem("usuario").Value)
            txt_pass.Text = FuncCls.DecryptPassword(N.Attributes.GetNamedItem("clave").Value)
            txt_port.Text = FuncCls.DecryptPassword(N.Attributes.GetNamedItem("puerto").Value)
            txt_domain.Text = FuncCls.DecryptPassword(N.Attributes.GetNamedItem("dominio").Value)

            ' A saved file is taken to mean a proxy is in use. If the check state changes,
            ' chk_proxy_CheckedChanged enables the boxes.
            chk_proxy.Checked = True


        Else
            chk_proxy.Checked = False
            txt_user.Text = Environment.UserName
            txt_pass.Text = ""
            txt_domain.Text = Environment.UserDomainName
            ' Only a registry value equal to 1 counts as an enabled proxy.
            If ProxyEnable = 1 Then
                txt_proxy.Text = ProxyServer
            Else
                txt_proxy.Text = "no encontrado"
            End If

            txt_port.Text = "80"
            ' The system's value is "host:port": the port goes to its own box.
            If InStr(txt_proxy.Text, ":") > 0 Then
                txt_port.Text = Mid(txt_proxy.Text, InStrRev(txt_proxy.Text, ":") + 1)
                txt_proxy.Text = Mid(txt_proxy.Text, 1, InStrRev(txt_proxy.Text, ":") - 1)
            End If

        End If
    End Sub

    ''' <summary>
    ''' The test uses whatever the boxes hold now, not the saved file.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'Aukeran dauden guztiekin probatu. Konextatzen bada internetera. Berdin zer
        If ProbarConexion() Then
            MsgBox("Conexión correcta")
        Else
            MsgBox("No se detecta conexión a internet")
        End If
    End Sub

    Private Sub btn_guardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_guardar.Click
        Dim str_path As String = System.Windows.Forms.Application.StartupPath + "\proxy.xml"
        Try
            ' Saving is skipped only when all five boxes are empty; one filled box is enough to
            ' write the file.
            If txt_domain.Text = "" And txt_pass.Text = "" And txt_port.Text = "" And txt_proxy.Text = "" And txt_user.Text = "" Then
                ' Gordeko da kasu egon bera fitxategia 
                Exit Sub
            End If
            ' A missing file is created here, but the next block deletes it anyway, so the file is
            ' always rewritten from scratch.
            If Not File.Exists(str_path) Then ' sortu barik badago
                Dim f As Stream = Nothing
                f = File.Create(str_path)
                f.Close()
                f.Dispose()
            End If

            If File.Exists(str_path) Then ' badagoeneko gorde egiten dugu
                My.Computer.FileSystem.DeleteFile(str_path, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently, FileIO.UICancelOption.DoNothing)


                Dim fileWriter As System.IO.StreamWriter
                ' StreamWriter writes UTF-8 by default, which matches the XML declaration and the
                ' reader used in Load.
                fileWriter = New System.IO.StreamWriter(str_path)




                Dim dato As String
                ' Each value is trimmed and then encrypted before it goes into a single-quoted
                ' attribute. The attribute names must match what Form_opciones_Load reads.
                dato = "<?xml version='1.0' encoding='UTF-8'?>" + vbCrLf + "<config>" + vbCrLf + "<datos>" + vbCrLf + "<programa proxy='" + FuncCls.EncryptPassword(txt_proxy.Text.Trim()) + "' puerto='" + FuncCls.EncryptPassword(txt_port.Text.Trim()) + "' usuario='" + FuncCls.EncryptPassword(txt_user.Text.Trim()) + "' clave='" + FuncCls.EncryptPassword(txt_pass.Text.Trim()) + "' dominio='" + FuncCls.EncryptPassword(txt_domain.Text.Trim()) + "' />" + vbCrLf + "</datos>" + vbCrLf + "</config>"

                fileWriter.WriteLine(dato)
                fileWriter.Flush()
                fileWriter.Close()
                fileWriter.Dispose()
            End If
        Catch ex As Exception
            ' The message shows the full exception text, including the stack trace.
            MsgBox("Ocurrió algún error al guardar" + vbCrLf + ex.ToString())
        End Try
    End Sub

    Private Sub chk_def_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_def.CheckedChanged
        ' Ticking fills the domain and user from the Windows account and locks them, because
        ' ProbarConexion then uses the default credentials.
        If chk_def.Checked Then
            txt_domain.Text = Environment.UserDomainName
            txt_domain.Enabled = False
            txt_user.Text = Environment.UserName
            txt_user.Enabled = False
            ' The typed password is kept while the box shows a placeholder, and comes back on untick.
            claveEscrita = txt_pass.Text
            txt_pass.Text = "abcdef"
            txt_pass.Enabled = False
        Else
            txt_domain.Enabled = True
            txt_user.Enabled = True
            txt_pass.Text = claveEscrita
            txt_pass.Enabled = True

        End If
    End Sub

    Private Sub chk_proxy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_proxy.CheckedChanged
        ' All five boxes are locked while no proxy is used; chk_def and its own locking are left
        ' untouched.
        If chk_proxy.Checked = False Then
            txt_user.Enabled = False
            txt_pass.Enabled = False
            txt_domain.Enabled = False
            txt_proxy.Enabled = False
            txt_port.Enabled = False
        Else
            txt_user.Enabled = True
            txt_pass.Enabled = True
            txt_domain.Enabled = True
            txt_proxy.Enabled = True
            txt_port.Enabled = True
        End If
    End Sub
End Class

''' <summary>
''' Both methods pass the same fixed key to EncryptDecryptClass, so DecryptPassword can reverse what
''' EncryptPassword wrote to proxy.xml.
''' </summary>
Public Class CommonFunctionsCls
    Public Function EncryptPassword(ByVal Password As String) As String
        Dim Ret As String = ""
        Dim PrivateKey As String = "ENCRYPTION_KEY_PLACEHOLDER"
        Try
            Ret = EncryptDecryptClass.EncryptPasswordMD5(Password, PrivateKey)
        Catch ex As Exception
            ' On failure the result is an empty string, so a box loads empty or an attribute is
            ' saved empty instead of an error being raised.
            Return Ret
        End Try
        Return Ret
    End Function

    Public Function DecryptPassword(ByVal Password As String) As String
        Dim Ret As String = ""
        Dim PrivateKey As String = "ENCRYPTION_KEY_PLACEHOLDER"
        Try
            Ret = EncryptDecryptClass.DecryptPasswordMD5(Password, PrivateKey)
        Catch ex As Exception
            ' As in EncryptPassword, a value that fails to decrypt comes back as an empty string.
            Return Ret
        End Try
        Return Ret
    End Function
End Class
