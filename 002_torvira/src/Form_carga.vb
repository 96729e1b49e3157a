''' <summary>
''' Covers Form1 with a picture of the same size and position when it loads, and closes and disposes
''' itself when the picture is clicked.
''' </summary>
Public Class Form_carga

    Private Sub Form_carga_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Size = Form1.Size
        Me.PictureBox1.Size = Me.Size
        Me.Location = Form1.Location
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Me.Close()
        Me.Dispose()
    End Sub

End Class
