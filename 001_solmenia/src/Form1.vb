''' <summary>
''' Start window of the module manager program. Its question area (picture, question list,
''' certification combo and answer boxes) is what the module manager resets when it opens.
''' </summary>
Public Class Form1

    Private Sub GestorDeMódulosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GestorDeMódulosToolStripMenuItem.Click
        descargamodulos.Show()
    End Sub

    Private Sub OpcionesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpcionesToolStripMenuItem.Click
        Form_opciones.Show()
    End Sub

End Class
