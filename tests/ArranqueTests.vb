''' <summary>
''' Checks that each program's main window opens as it does at start. The editor's default form
''' instance is reset and shown, then its size, tab titles, icon, toolbar image and a resource are
''' checked. The manager's default form is shown and its menu items are compared. Each body runs
''' through Ejecutar on the shared UI thread, and Procesar lets the form paint and load before any
''' assertion.
''' </summary>
Public Class ArranqueTests

    <Fact>
    Public Sub ElEditorAbreSuVentanaConRecursosYPestanas()
        Ejecutar(Sub()
                     ' A new default instance, as the program creates it at start.
                     torvira.My.MyProject.Forms.Form1 = Nothing
                     Dim editor As torvira.Form1 = torvira.My.MyProject.Forms.Form1
                     editor.Show()
                     Procesar()
                     Assert.Equal(New Size(717, 388), editor.Size)
                     Assert.Equal({"Módulo", "Tipo C", "Tipo I", "Tipo B"}, editor.TabControl1.TabPages.Cast(Of TabPage).Select(Function(p) p.Text))
                     Assert.NotNull(editor.Icon)
                     Assert.NotNull(editor.ToolStripButton1_pack.Image)
                     Assert.NotNull(torvira.My.Resources.Resources.cargando)
                 End Sub)
    End Sub

    <Fact>
    Public Sub ElGestorAbreSuVentanaConSuMenu()
        Ejecutar(Sub()
                     ' Not reset first, so this is whatever instance My.Forms already holds on the
                     ' UI thread, or a new one.
                     Dim inicio As solmenia.Form1 = solmenia.My.MyProject.Forms.Form1
                     inicio.Show()
                     Procesar()
                     Assert.True(inicio.Visible)
                     Assert.Equal({"Gestor de módulos", "Opciones de proxy"}, inicio.MenuStrip1.Items.Cast(Of ToolStripItem).Select(Function(i) i.Text))
                 End Sub)
    End Sub

End Class
