#Region "Imports"
Imports System
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Runtime.InteropServices
#End Region
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Comprobar conexión a internet"
    Public Function IsOnline() As Boolean
        Dim objWebReq As System.Net.WebRequest
        Dim objResp As System.Net.WebResponse

        Dim uri As New System.Uri("http://www.google.es/")
        objWebReq = System.Net.WebRequest.Create(uri)
        objResp = Nothing

        Try
            ' GetResponse also throws on an HTTP error status, so a server error counts as offline
            ' as well as a network failure.
            objResp = objWebReq.GetResponse
            objResp.Close()
            objWebReq = Nothing
            Return True
        Catch ex As Exception
            If Not (objResp Is Nothing) Then
                objResp.Close()
                objWebReq = Nothing
            End If
            Return False
        End Try
    End Function
#End Region

#Region "Extraer palabra con delimitador: Extraer(PATH,delimitador)"
    'pe: Extraer("Texto",".") devolverá txt en caso que lo haya
    Public Function Extraer(ByVal Path As String, ByVal Caracter As String) As String
        Dim Palabra As String
        ' A missing "." returns Nothing instead of the whole string.
        If Caracter = "." And InStr(Path, Caracter) = 0 Then
            Exit Function
        Else
            ' Returns the text after the last Caracter: ("a\b\c.txt", "\") gives "c.txt". If any
            ' other character is missing, InStrRev gives 0 and the whole string comes back. "\"
            ' stands for the system's folder separator, so paths split the same on every system.
            If Caracter = "\" Then Path = Path.Replace(System.IO.Path.DirectorySeparatorChar, "\"c)
            Palabra = Microsoft.VisualBasic.Right(Path, Len(Path) - InStrRev(Path, Caracter))
            Return Palabra
        End If
    End Function
#End Region

#Region "Extraer solo los números y devolver los que hay"
    'pe: SoloNumeros("uno2tres45") devolverá 245
    Public Function SoloNumeros(ByVal strCadena As String) As Long
        Dim i As Integer
        For i = 1 To Len(strCadena)
            If Mid(strCadena, i, 1) Like "#" Then
                ' Each appended digit turns the Long back into a string and then into a Long
                ' again. Leading zeros vanish ("a007" gives 7), no digits gives 0, and more digits
                ' than a Long holds raises an overflow error.
                SoloNumeros &= Mid(strCadena, i, 1)
            End If
        Next
    End Function
#End Region

#Region "Comprobar permisos de administrador"
    Private Function EsAdministrador() As Boolean
        ' Binds My.User to the current Windows account so the role check applies to the user
        ' running the program.
        My.User.InitializeWithWindowsUser()
        Return My.User.IsInRole(ApplicationServices.BuiltInRole.Administrator)
    End Function
#End Region

#Region "Guardar datos"
    Private Function GuardarDatos() As Boolean
        Try
            Dim parent As String = My.Computer.FileSystem.GetParentPath(txt_ruta.Text)
            ' Drops the last 8 characters of the folder, so "C:\Mods\Demo\Modulo1" gives
            ' "C:\Mods\Demo". The result only sets the suggested zip name, "Demo.zip".
            Dim proyecto As String = Mid(parent, 1, Len(parent) - 8)
            Dim origen = My.Computer.FileSystem.GetParentPath(txt_ruta.Text) & "\Imagenes\"
            Dim filename As String
            Dim j As Integer = 0
            ' Old image copies named "_viejo*" are deleted before the dialog opens, so they stay
            ' out of the archive and are gone even if the user cancels.
            ' They sit beside the pictures they replaced, in the subfolders of Imagenes\.
            For Each filename In My.Computer.FileSystem.GetFiles(origen, FileIO.SearchOption.SearchAllSubDirectories, "_viejo*")
                j += 1
                My.Computer.FileSystem.DeleteFile(filename)
            Next
            Dim file As New SaveFileDialog()
            With file
                .Title = "Guardar el módulo"
                .Filter = "Módulos (*.zip)|*.zip"
                .FileName = My.Computer.FileSystem.GetName(proyecto) + ".zip"

                Dim resultado As DialogResult = .ShowDialog()
                If resultado = DialogResult.OK Then
                    Using zip As New Ionic.Zip.ZipFile(.FileName)
                        '.AddDirectory(DirectoryPath: String, directoryPathInArchive: String)
                        zip.AddDirectory(parent, "project\")
                        zip.Save(.FileName)
                    End Using
                    MsgBox("Guardado Correctamente", vbInformation, "Info")
                    ' The closing handler reads this flag to skip the save prompt.
                    guardado = True
                    Return True
                ElseIf resultado = DialogResult.Cancel Then
                    ' A cancelled dialog or a caught error returns False, which the closing
                    ' handler treats as not saved.
                    Return False
                ElseIf resultado = DialogResult.No Or resultado = DialogResult.Abort Or resultado = DialogResult.None Then
                    Return False
                End If
            End With
        Catch ex As Exception
            MsgBox("Error al empaquetar: " + ex.ToString, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Function
#End Region

#Region "Load Interfaz"
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ts_lbl_estado.Text = ""

        If TabControl1.Enabled = False Then
            lbl_config_mod.Text = ""
        End If

        Me.Size = New Size(717, 388)
        Me.CenterToScreen()
        ' Starts as unsaved, so the first close with a project open always asks.
        guardado = False

    End Sub
#End Region

#Region "Tratamiento de Cerrado de aplicación"
    ''' DEPENDE DE EL ESTADO DE GUARDADO O NO, QUE EL PROGRAMA PREGUNTE O CIERRE INMEDIATAMENTE
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The prompt appears only when a project path is set and nothing has been saved since
        ' loading.
        If txt_ruta.Text <> "" And guardado = False Then
            Dim response As MsgBoxResult = MsgBox("¿Guardar el módulo antes de salir?", MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel, "Salir del editor")
            If response = MsgBoxResult.Yes Then
                ' End stops the process at once. If saving returns False (cancelled or failed),
                ' the form stays open with the module unsaved.
                If GuardarDatos() Then
                    End
                Else
                    e.Cancel = True
                End If
            ElseIf response = MsgBoxResult.No Then
                End
            ElseIf response = MsgBoxResult.Cancel Then
                ' Cancel keeps the form open.
                e.Cancel = True
            End If
        End If

        ' With no project loaded, the application ends without any prompt.
        If txt_ruta.Text = "" Then
            End
        End If
    End Sub
#End Region

End Class
