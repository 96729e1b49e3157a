''' <summary>
''' Fills the about box's caption, title and version from the running assembly's information on
''' load; the button only closes it.
''' </summary>
Public Class Formabout

    Private Sub Formabout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Title and version come from the program's assembly information.
        Me.Text = "Acerca de " & My.Application.Info.Title
        lbl_titulo.Text = My.Application.Info.Title
        ' Version.ToString gives all four parts, such as 1.0.0.0.
        lbl_version.Text = "Versión " & My.Application.Info.Version.ToString
    End Sub

    Private Sub btn_cerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_cerrar.Click
        Me.Close()
    End Sub

End Class
