' Lets the user pick a ZIP module, checks its size and extension, and uploads it to an FTP server
' on a BackgroundWorker. Button1_Click sets the shared fields archivo, nombre and ftpFilePath and
' enables btnUpload, so it must run before btnUpload_Click_1 starts the worker with the chosen
' path. The worker reads the whole file, writes it in 1024-byte chunks while reporting progress,
' and sets e.Result to True; the completed handler then confirms the upload and hides the form.
Imports System.IO
Imports System.Net
Public Class ftpupload

    Dim FuncCls As New CommonFunctionsCls
    ''' <summary>
    ''' Field initializers run in order, so FuncCls exists before these calls; a failed decryption
    ''' leaves the value empty.
    ''' </summary>
    Dim ftpserver As String = FuncCls.DecryptPassword("")
    Dim ftpuser As String = FuncCls.DecryptPassword("")
    Dim ftppass As String = FuncCls.DecryptPassword("<FTP_PASSWORD_ENCRYPTED>")
    Dim ftpFilePath As String = Nothing
    Dim archivo As String = Nothing
    Dim nombre As String = Nothing

    Private Sub bWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bWorker.DoWork
        Try
            Dim ftpRequest As FtpWebRequest = FtpWebRequest.Create(New Uri(ftpFilePath))
            ftpRequest.Method = WebRequestMethods.Ftp.UploadFile
            ftpRequest.Credentials = New NetworkCredential(ftpuser, ftppass)

            ftpRequest.UseBinary = True
            ftpRequest.UsePassive = False

            ' e.Argument is the path given to RunWorkerAsync; the whole file is read into memory
            ' at once.
            Dim fileBytes As Byte() = System.IO.File.ReadAllBytes(e.Argument)
            Dim uploadStream As IO.Stream = ftpRequest.GetRequestStream
            Dim offset As Integer = 0
            Dim chunk As Integer
            ' For a 2500-byte file the offsets are 0, 1024 and 2048, the chunks 1024, 1024 and
            ' 452, and with PBar.Maximum at 100 the reported progress is 0, 41 and 82.
            For offset = 0 To fileBytes.Length Step 1024
                bWorker.ReportProgress(CInt(offset * Me.PBar.Maximum / fileBytes.Length))
                ' The chunk is the remaining byte count capped at 1024; when the length is a
                ' multiple of 1024 the final pass writes zero bytes.
                chunk = fileBytes.Length - offset
                If chunk > 1024 Then
                    chunk = 1024
                End If
                uploadStream.Write(fileBytes, offset, chunk)
            Next
            uploadStream.Close()
            uploadStream.Dispose()
            ' Set only after the stream closes without error; the completed handler tests this
            ' value.
            e.Result = True
        Catch ex As Exception
            MsgBox("Error: " & ex.ToString)
        End Try
    End Sub

    ''' <summary>The form is told of a finished upload on its own thread, not the worker's.</summary>
    Private Sub bWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bWorker.RunWorkerCompleted
        If e.Result = True Then
            MsgBox("(" & nombre & ")" & " Se compartió correctamente." & Environment.NewLine & "Cuando el administrador lo apruebe aparecerá para descargar.", MsgBoxStyle.Information, "Aviso")
            ' Button1_Click re-enables upload only when a new file passes its checks.
            btnUpload.Enabled = False
            Me.Hide()
        End If
    End Sub

    Private Sub bWorker_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bWorker.ProgressChanged
        ' The value was scaled to PBar.Maximum, so the label shows a true percentage only when
        ' Maximum is 100.
        Me.PBar.Value = e.ProgressPercentage
        Me.lblpercent.Text = CStr(e.ProgressPercentage) + " %"
    End Sub

    Private Sub ftpupload_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Upload stays disabled until Button1_Click accepts a file.
        btnUpload.Enabled = False
        Control.CheckForIllegalCrossThreadCalls = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        newFile.Filter = "Módulos (*.zip)|*.zip"
        newFile.InitialDirectory = Application.StartupPath & "\editar"
        newFile.Title = "Seleccione el módulo a compartir"
        If newFile.ShowDialog = DialogResult.OK Then
            txt_file.Text = newFile.FileName
            archivo = Path.GetFileName(txt_file.Text)
            ' A timestamp keeps repeat uploads distinct: modulo.zip chosen at 14:05:09 becomes
            ' modulo_<yyyyMMdd>_140509.zip.
            nombre = Path.GetFileNameWithoutExtension(archivo) & "_" & DateTime.Now.ToString("yyyyMMdd_HHmmss") & Path.GetExtension(archivo)
            ftpFilePath = ftpserver & "/" & nombre
        Else
            ' Cancelling leaves the earlier selection and button state unchanged.
            Exit Sub
        End If

        Dim fi As New FileInfo(newFile.FileName)
        ' 2097152 is 2 × 1024 × 1024 bytes; a file of exactly that size passes.
        If fi.Length > 2097152 Then
            MsgBox("Archivo más grande de 2 MBs." & Environment.NewLine & "Enviálo por email a jlopez a 'jlopez@correo.example'", MsgBoxStyle.Critical, "Error")
            btnUpload.Enabled = False
        Else
            btnUpload.Enabled = True
        End If

        ' This runs after the size check, so it disables upload even for a small file; ToUpper
        ' makes .Zip and .zip both pass.
        If Path.GetExtension(archivo).ToUpper <> ".ZIP" Then
            btnUpload.Enabled = False
            MsgBox("Solo se admiten módulos IT Txartela en formato ZIP", MsgBoxStyle.Exclamation, "Error")
        End If

    End Sub

    Private Sub btnUpload_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpload.Click
        ' A click while an upload is running starts no second one.
        If Not bWorker.IsBusy Then bWorker.RunWorkerAsync(txt_file.Text)
    End Sub

    Private Sub btn_salir_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_salir.Click
        ' Hiding keeps the form instance, so its fields keep the last selection.
        Me.Hide()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' A mailto target opens the default mail handler; any failure is shown in a message box.
        Try
            System.Diagnostics.Process.Start(String.Format("mailto:{0}", "jlopez@correo.example"))
        Catch ex As Exception
            MsgBox("Error: " & ex.ToString)
        End Try
    End Sub
End Class
