' Draws one shared selection rectangle, held in SelectionBoxObj, over whichever of the ten picture
' boxes picImg2 to picImg11 is repainting, and writes its corners into that picture's four labels.
' Switching tabs in TabControl2 can reset the shared rectangle to empty, and every paint handler
' then skips drawing until a new size is set. The menu handlers open a help PDF, which is
' downloaded once into an ayuda folder beside the executable. They also open web pages when
' IsOnline() returns True, show an about form and show a modal upload dialog. SelectionBox keeps
' the rectangle together with its border and fill style.
Imports System.IO
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
#Region "Gestion de menús y redimensionamiento de las imágenes"
#Region "Recuadro de selección sobre cada imagen"
    ''' <summary>
    ''' Paints the shared selection box on picImg2. SelectionBoxObj is one object for all ten
    ''' pictures, so a non-empty box is drawn on any of them that repaints, not only on the image
    ''' where it was made.
    ''' </summary>
    Private Sub picImg2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picImg2.Paint

        ' Skips drawing when either side is zero or negative. LinearGradientBrush throws for a
        ' rectangle with no width or height, and an empty box is how the tab handler hides the
        ' selection. In that case the labels keep their last values.
        If SelectionBoxObj.Width > 0 And SelectionBoxObj.Height > 0 Then

            'create gradient brush
            Dim m_Brush As New System.Drawing.Drawing2D.LinearGradientBrush( _
            SelectionBoxObj.RectangleF, _
            SelectionBoxObj.FillColor, _
            SelectionBoxObj.FillColor, _
            Drawing2D.LinearGradientMode.Vertical _
            )
            'fill rectangle with brush
            e.Graphics.FillRectangle(m_Brush, SelectionBoxObj.RectangleF)
            ' Both gradient stops are FillColor, so the brush gives a flat fill. Brush and pen
            ' hold GDI+ handles, so each paint releases them at once rather than waiting for the
            ' finalizer.
            m_Brush.Dispose()
            'draw rectangle with custom rectangle for variable thickness
            Dim m_Border As Pen = New Pen(SelectionBoxObj.BorderLineColor, SelectionBoxObj.BorderLineWidth)
            ' BorderLineType picks the dash pattern, and BorderLineWidth was passed to the Pen
            ' constructor as its width.
            m_Border.DashStyle = SelectionBoxObj.BorderLineType
            e.Graphics.DrawRectangle( _
              m_Border, _
              SelectionBoxObj.RectangleF.X, _
              SelectionBoxObj.RectangleF.Y, _
              SelectionBoxObj.RectangleF.Width, _
              SelectionBoxObj.RectangleF.Height _
            )
            m_Border.Dispose()
            ' Left and top are written as text using the current culture.
            lbl_cxpImg2.Text = SelectionBoxObj.RectangleF.X
            lbl_cypImg2.Text = SelectionBoxObj.RectangleF.Y
            ' With a String on one side, + converts the label text back to a number and adds it,
            ' so this shows the right edge. For X = 12.5 and Width = 40 the label reads 52.5. It
            ' relies on lbl_cxpImg2 having been set just above.
            lbl_cxgImg2.Text = SelectionBoxObj.RectangleF.Width + lbl_cxpImg2.Text
            ' Bottom edge in the same way: Y from the label plus Height. For Y = 8 and Height = 20
            ' it shows 28.
            lbl_cygImg2.Text = SelectionBoxObj.RectangleF.Height + lbl_cypImg2.Text
        End If
    End Sub
    ''' <summary>
    ''' Same routine as picImg2, for picImg3 and its labels. A change to the drawing has to be
    ''' repeated in all ten handlers.
    ''' </summary>
    Private Sub picImg3_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picImg3.Paint

        ' Guard against a zero-sized box, as in the other handlers.
        If SelectionBoxObj.Width > 0 And SelectionBoxObj.Height > 0 Then

            'create gradient brush
            Dim m_Brush As New System.Drawing.Drawing2D.LinearGradientBrush( _
            SelectionBoxObj.RectangleF, _
            SelectionBoxObj.FillColor, _
            SelectionBoxObj.FillColor, _
            Drawing2D.LinearGradientMode.Vertical _
            )
            'fill rectangle with brush
            e.Graphics.FillRectangle(m_Brush, SelectionBoxObj.RectangleF)
            m_Brush.Dispose()
            'draw rectangle with custom rectangle for variable thickness
            Dim m_Border As Pen = New Pen(SelectionBoxObj.BorderLineColor, SelectionBoxObj.BorderLineWidth)
            m_Border.DashStyle = SelectionBoxObj.BorderLineType
            e.Graphics.DrawRectangle( _
              m_Border, _
              SelectionBoxObj.RectangleF.X, _
              SelectionBoxObj.RectangleF.Y, _
              SelectionBoxObj.RectangleF.Width, _
              SelectionBoxObj.RectangleF.Height _
            )
            m_Border.Dispose()
            lbl_cxpImg3.Text = SelectionBoxObj.RectangleF.X
            lbl_cypImg3.Text = SelectionBoxObj.RectangleF.Y
            ' Right edge, computed as X + Width through the text round-trip.
            lbl_cxgImg3.Text = SelectionBoxObj.RectangleF.Width + lbl_cxpImg3.Text
            lbl_cygImg3.Text = SelectionBoxObj.RectangleF.Height + lbl_cypImg3.Text

        End If
    End Sub
    ''' <summary>
    ''' Draws the shared box on picImg4. The guard keeps an empty box away from the brush
    ''' constructor.
    ''' </summary>
    Private Sub picImg4_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picImg4.Paint

        If SelectionBoxObj.Width > 0 And SelectionBoxObj.Height > 0 Then

            'create gradient brush
            Dim m_Brush As New System.Drawing.Drawing2D.LinearGradientBrush( _
            SelectionBoxObj.RectangleF, _
            SelectionBoxObj.FillColor, _
            SelectionBoxObj.FillColor, _
            Drawing2D.LinearGradientMode.Vertical _
            )
            'fill rectangle with brush
            e.Graphics.FillRectangle(m_Brush, SelectionBoxObj.RectangleF)
            m_Brush.Dispose()
            'draw rectangle with custom rectangle for variable thickness
            Dim m_Border As Pen = New Pen(SelectionBoxObj.BorderLineColor, SelectionBoxObj.BorderLineWidth)
            m_Border.DashStyle = SelectionBoxObj.BorderLineType
            e.Graphics.DrawRectangle( _
              m_Border, _
              SelectionBoxObj.RectangleF.X, _
              SelectionBoxObj.RectangleF.Y, _
              SelectionBoxObj.RectangleF.Width, _
              SelectionBoxObj.RectangleF.Height _
            )
            m_Border.Dispose()
            lbl_cxpImg4.Text = SelectionBoxObj.RectangleF.X
            lbl_cypImg4.Text = SelectionBoxObj.RectangleF.Y
            ' Right edge: the label text from the line above is turned back into a number and
            ' added to Width.
            lbl_cxgImg4.Text = SelectionBoxObj.RectangleF.Width + lbl_cxpImg4.Text
            lbl_cygImg4.Text = SelectionBoxObj.RectangleF.Height + lbl_cypImg4.Text
        End If
    End Sub
    ''' <summary>
    ''' picImg5 version. Its labels receive the left, top, right and bottom of the shared box.
    ''' </summary>
    Private Sub picImg5_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picImg5.Paint

        If SelectionBoxObj.Width > 0 And SelectionBoxObj.Height > 0 Then

            'create gradient brush
            Dim m_Brush As New System.Drawing.Drawing2D.LinearGradientBrush( _
            SelectionBoxObj.RectangleF, _
            SelectionBoxObj.FillColor, _
            SelectionBoxObj.FillColor, _
            Drawing2D.LinearGradientMode.Vertical _
            )
            'fill rectangle with brush
            e.Graphics.FillRectangle(m_Brush, SelectionBoxObj.RectangleF)
            m_Brush.Dispose()
            'draw rectangle with custom rectangle for variable thickness
            Dim m_Border As Pen = New Pen(SelectionBoxObj.BorderLineColor, SelectionBoxObj.BorderLineWidth)
            m_Border.DashStyle = SelectionBoxObj.BorderLineType
            e.Graphics.DrawRectangle( _
              m_Border, _
              SelectionBoxObj.RectangleF.X, _
              SelectionBoxObj.RectangleF.Y, _
              SelectionBoxObj.RectangleF.Width, _
              SelectionBoxObj.RectangleF.Height _
            )
            m_Border.Dispose()
            lbl_cxpImg5.Text = SelectionBoxObj.RectangleF.X
            lbl_cypImg5.Text = SelectionBoxObj.RectangleF.Y
            lbl_cxgImg5.Text = SelectionBoxObj.RectangleF.Width + lbl_cxpImg5.Text
            lbl_cygImg5.Text = SelectionBoxObj.RectangleF.Height + lbl_cypImg5.Text
        End If
    End Sub
    ''' <summary>
    ''' picImg6 version of the same paint routine.
    ''' </summary>
    Private Sub picImg6_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picImg6.Paint
        If SelectionBoxObj.Width > 0 And SelectionBoxObj.Height > 0 Then

            'create gradient brush
            Dim m_Brush As New System.Drawing.Drawing2D.LinearGradientBrush( _
            SelectionBoxObj.RectangleF, _
            SelectionBoxObj.FillColor, _
            SelectionBoxObj.FillColor, _
            Drawing2D.LinearGradientMode.Vertical _
            )
            'fill rectangle with brush
            e.Graphics.FillRectangle(m_Brush, SelectionBoxObj.RectangleF)
            m_Brush.Dispose()
            'draw rectangle with custom rectangle for variable thickness
            Dim m_Border As Pen = New Pen(SelectionBoxObj.BorderLineColor, SelectionBoxObj.BorderLineWidth)
            m_Border.DashStyle = SelectionBoxObj.BorderLineType
            e.Graphics.DrawRectangle( _
              m_Border, _
              SelectionBoxObj.RectangleF.X, _
              SelectionBoxObj.RectangleF.Y, _
              SelectionBoxObj.RectangleF.Width, _
              SelectionBoxObj.RectangleF.Height _
            )
            m_Border.Dispose()
            lbl_cxpImg6.Text = SelectionBoxObj.RectangleF.X
            lbl_cypImg6.Text = SelectionBoxObj.RectangleF.Y
            ' Bottom-right corner is X + Width and Y + Height, each added after the text
            ' round-trip.
            lbl_cxgImg6.Text = SelectionBoxObj.RectangleF.Width + lbl_cxpImg6.Text
            lbl_cygImg6.Text = SelectionBoxObj.RectangleF.Height + lbl_cypImg6.Text
        End If
    End Sub
    ''' <summary>
    ''' picImg7 version. While the box is empty nothing is drawn and its labels are left unchanged.
    ''' </summary>
    Private Sub picImg7_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picImg7.Paint
        If SelectionBoxObj.Width > 0 And SelectionBoxObj.Height > 0 Then

            'create gradient brush
            Dim m_Brush As New System.Drawing.Drawing2D.LinearGradientBrush( _
            SelectionBoxObj.RectangleF, _
            SelectionBoxObj.FillColor, _
            SelectionBoxObj.FillColor, _
            Drawing2D.LinearGradientMode.Vertical _
            )
            'fill rectangle with brush
            e.Graphics.FillRectangle(m_Brush, SelectionBoxObj.RectangleF)
            m_Brush.Dispose()
            'draw rectangle with custom rectangle for variable thickness
            Dim m_Border As Pen = New Pen(SelectionBoxObj.BorderLineColor, SelectionBoxObj.BorderLineWidth)
            m_Border.DashStyle = SelectionBoxObj.BorderLineType
            e.Graphics.DrawRectangle( _
              m_Border, _
              SelectionBoxObj.RectangleF.X, _
              SelectionBoxObj.RectangleF.Y, _
              SelectionBoxObj.RectangleF.Width, _
              SelectionBoxObj.RectangleF.Height _
            )
            m_Border.Dispose()
            lbl_cxpImg7.Text = SelectionBoxObj.RectangleF.X
            lbl_cypImg7.Text = SelectionBoxObj.RectangleF.Y
            lbl_cxgImg7.Text = SelectionBoxObj.RectangleF.Width + lbl_cxpImg7.Text
            lbl_cygImg7.Text = SelectionBoxObj.RectangleF.Height + lbl_cypImg7.Text
        End If
    End Sub
    ''' <summary>
    ''' picImg8 version.
    ''' </summary>
    Private Sub picImg8_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picImg8.Paint
        If SelectionBoxObj.Width > 0 And SelectionBoxObj.Height > 0 Then

            'create gradient brush
            Dim m_Brush As New System.Drawing.Drawing2D.LinearGradientBrush( _
            SelectionBoxObj.RectangleF, _
            SelectionBoxObj.FillColor, _
            SelectionBoxObj.FillColor, _
            Drawing2D.LinearGradientMode.Vertical _
            )
            'fill rectangle with brush
            e.Graphics.FillRectangle(m_Brush, SelectionBoxObj.RectangleF)
            m_Brush.Dispose()
            'draw rectangle with custom rectangle for variable thickness
            Dim m_Border As Pen = New Pen(SelectionBoxObj.BorderLineColor, SelectionBoxObj.BorderLineWidth)
            m_Border.DashStyle = SelectionBoxObj.BorderLineType
            e.Graphics.DrawRectangle( _
              m_Border, _
              SelectionBoxObj.RectangleF.X, _
              SelectionBoxObj.RectangleF.Y, _
              SelectionBoxObj.RectangleF.Width, _
              SelectionBoxObj.RectangleF.Height _
            )
            m_Border.Dispose()
            lbl_cxpImg8.Text = SelectionBoxObj.RectangleF.X
            lbl_cypImg8.Text = SelectionBoxObj.RectangleF.Y
            lbl_cxgImg8.Text = SelectionBoxObj.RectangleF.Width + lbl_cxpImg8.Text
            lbl_cygImg8.Text = SelectionBoxObj.RectangleF.Height + lbl_cypImg8.Text
        End If
    End Sub
    ''' <summary>
    ''' picImg9 version.
    ''' </summary>
    Private Sub picImg9_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picImg9.Paint
        If SelectionBoxObj.Width > 0 And SelectionBoxObj.Height > 0 Then
            'create gradient brush
            Dim m_Brush As New System.Drawing.Drawing2D.LinearGradientBrush( _
            SelectionBoxObj.RectangleF, _
            SelectionBoxObj.FillColor, _
            SelectionBoxObj.FillColor, _
            Drawing2D.LinearGradientMode.Vertical _
            )
            'fill rectangle with brush
            e.Graphics.FillRectangle(m_Brush, SelectionBoxObj.RectangleF)
            m_Brush.Dispose()
            'draw rectangle with custom rectangle for variable thickness
            Dim m_Border As Pen = New Pen(SelectionBoxObj.BorderLineColor, SelectionBoxObj.BorderLineWidth)
            m_Border.DashStyle = SelectionBoxObj.BorderLineType
            e.Graphics.DrawRectangle( _
              m_Border, _
              SelectionBoxObj.RectangleF.X, _
              SelectionBoxObj.RectangleF.Y, _
              SelectionBoxObj.RectangleF.Width, _
              SelectionBoxObj.RectangleF.Height _
            )
            m_Border.Dispose()
            lbl_cxpImg9.Text = SelectionBoxObj.RectangleF.X
            lbl_cypImg9.Text = SelectionBoxObj.RectangleF.Y
            lbl_cxgImg9.Text = SelectionBoxObj.RectangleF.Width + lbl_cxpImg9.Text
            lbl_cygImg9.Text = SelectionBoxObj.RectangleF.Height + lbl_cypImg9.Text
        End If
    End Sub
    ''' <summary>
    ''' picImg10 version.
    ''' </summary>
    Private Sub picImg10_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picImg10.Paint
        If SelectionBoxObj.Width > 0 And SelectionBoxObj.Height > 0 Then
            'create gradient brush
            Dim m_Brush As New System.Drawing.Drawing2D.LinearGradientBrush( _
            SelectionBoxObj.RectangleF, _
            SelectionBoxObj.FillColor, _
            SelectionBoxObj.FillColor, _
            Drawing2D.LinearGradientMode.Vertical _
            )
            'fill rectangle with brush
            e.Graphics.FillRectangle(m_Brush, SelectionBoxObj.RectangleF)
            m_Brush.Dispose()
            'draw rectangle with custom rectangle for variable thickness
            Dim m_Border As Pen = New Pen(SelectionBoxObj.BorderLineColor, SelectionBoxObj.BorderLineWidth)
            m_Border.DashStyle = SelectionBoxObj.BorderLineType
            e.Graphics.DrawRectangle( _
              m_Border, _
              SelectionBoxObj.RectangleF.X, _
              SelectionBoxObj.RectangleF.Y, _
              SelectionBoxObj.RectangleF.Width, _
              SelectionBoxObj.RectangleF.Height _
            )
            m_Border.Dispose()
            lbl_cxpImg10.Text = SelectionBoxObj.RectangleF.X
            lbl_cypImg10.Text = SelectionBoxObj.RectangleF.Y
            lbl_cxgImg10.Text = SelectionBoxObj.RectangleF.Width + lbl_cxpImg10.Text
            lbl_cygImg10.Text = SelectionBoxObj.RectangleF.Height + lbl_cypImg10.Text
        End If
    End Sub
    ''' <summary>
    ''' picImg11 version. Its X label is the one the tab handler checks for tab index 10.
    ''' </summary>
    Private Sub picImg11_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picImg11.Paint
        If SelectionBoxObj.Width > 0 And SelectionBoxObj.Height > 0 Then
            'create gradient brush
            Dim m_Brush As New System.Drawing.Drawing2D.LinearGradientBrush( _
            SelectionBoxObj.RectangleF, _
            SelectionBoxObj.FillColor, _
            SelectionBoxObj.FillColor, _
            Drawing2D.LinearGradientMode.Vertical _
            )
            'fill rectangle with brush
            e.Graphics.FillRectangle(m_Brush, SelectionBoxObj.RectangleF)
            m_Brush.Dispose()
            'draw rectangle with custom rectangle for variable thickness
            Dim m_Border As Pen = New Pen(SelectionBoxObj.BorderLineColor, SelectionBoxObj.BorderLineWidth)
            m_Border.DashStyle = SelectionBoxObj.BorderLineType
            e.Graphics.DrawRectangle( _
              m_Border, _
              SelectionBoxObj.RectangleF.X, _
              SelectionBoxObj.RectangleF.Y, _
              SelectionBoxObj.RectangleF.Width, _
              SelectionBoxObj.RectangleF.Height _
            )
            m_Border.Dispose()
            lbl_cxpImg11.Text = SelectionBoxObj.RectangleF.X
            lbl_cypImg11.Text = SelectionBoxObj.RectangleF.Y
            lbl_cxgImg11.Text = SelectionBoxObj.RectangleF.Width + lbl_cxpImg11.Text
            lbl_cygImg11.Text = SelectionBoxObj.RectangleF.Height + lbl_cypImg11.Text
        End If
    End Sub
#End Region
#Region "Redibujar el picturebox.ENTER"
    ''' <summary>
    ''' Resets the shared selection box when the selected tab changes. Index 0 clears it whenever it
    ''' has a size. An index k from 1 to 10 clears it only if the X label of picImg(k+1) is
    ''' non-empty, which happens once that picture's paint handler has drawn a box. Otherwise, and
    ''' for any index above 10, the box keeps its coordinates and can be drawn on the newly shown
    ''' picture.
    ''' </summary>
    Private Sub TabControl2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl2.SelectedIndexChanged
        ' vacio keeps its default value, an all-zero RectangleF. Assigning it sets Width and
        ' Height to 0, which every paint handler treats as no box.
        Dim vacio As RectangleF
        ' No repaint is requested here, so a cleared box disappears from a picture only when that
        ' picture next paints.
        If TabControl2.SelectedIndex = 0 Then
            If SelectionBoxObj.Width > 0 And SelectionBoxObj.Height > 0 Then
                SelectionBoxObj.RectangleF = vacio
            End If
        ElseIf TabControl2.SelectedIndex = 1 And lbl_cxpImg2.Text <> "" Then
            If SelectionBoxObj.Width > 0 And SelectionBoxObj.Height > 0 Then
                SelectionBoxObj.RectangleF = vacio
            End If
        ElseIf TabControl2.SelectedIndex = 2 And lbl_cxpImg3.Text <> "" Then
            If SelectionBoxObj.Width > 0 And SelectionBoxObj.Height > 0 Then
                SelectionBoxObj.RectangleF = vacio
            End If
        ElseIf TabControl2.SelectedIndex = 3 And lbl_cxpImg4.Text <> "" Then
            If SelectionBoxObj.Width > 0 And SelectionBoxObj.Height > 0 Then
                SelectionBoxObj.RectangleF = vacio
            End If
        ElseIf TabControl2.SelectedIndex = 4 And lbl_cxpImg5.Text <> "" Then
            If SelectionBoxObj.Width > 0 And SelectionBoxObj.Height > 0 Then
                SelectionBoxObj.RectangleF = vacio
            End If
        ElseIf TabControl2.SelectedIndex = 5 And lbl_cxpImg6.Text <> "" Then
            If SelectionBoxObj.Width > 0 And SelectionBoxObj.Height > 0 Then
                SelectionBoxObj.RectangleF = vacio
            End If
        ElseIf TabControl2.SelectedIndex = 6 And lbl_cxpImg7.Text <> "" Then
            If SelectionBoxObj.Width > 0 And SelectionBoxObj.Height > 0 Then
                SelectionBoxObj.RectangleF = vacio
            End If
        ElseIf TabControl2.SelectedIndex = 7 And lbl_cxpImg8.Text <> "" Then
            If SelectionBoxObj.Width > 0 And SelectionBoxObj.Height > 0 Then
                SelectionBoxObj.RectangleF = vacio
            End If
        ElseIf TabControl2.SelectedIndex = 8 And lbl_cxpImg9.Text <> "" Then
            If SelectionBoxObj.Width > 0 And SelectionBoxObj.Height > 0 Then
                SelectionBoxObj.RectangleF = vacio
            End If
        ElseIf TabControl2.SelectedIndex = 9 And lbl_cxpImg10.Text <> "" Then
            If SelectionBoxObj.Width > 0 And SelectionBoxObj.Height > 0 Then
                SelectionBoxObj.RectangleF = vacio
            End If
        ElseIf TabControl2.SelectedIndex = 10 And lbl_cxpImg11.Text <> "" Then
            If SelectionBoxObj.Width > 0 And SelectionBoxObj.Height > 0 Then
                SelectionBoxObj.RectangleF = vacio
            End If

        End If
    End Sub
#End Region
    ''' <summary>
    ''' Opens the getting-started PDF from the ayuda folder beside the executable, downloading it
    ''' first when it is missing. After one successful download the local copy is reused and never
    ''' fetched again.
    ''' </summary>
    Private Sub CómoEmpezarToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CómoEmpezarToolStripMenuItem.Click


        Try
            ' The path is built from StartupPath, so the first download needs write access there.
            ' A failing CreateDirectory or DownloadFile throws into the Catch.
            Dim ruta As String = System.Windows.Forms.Application.StartupPath & "\ayuda\comoempezareditor.pdf"

            Dim urlpdf As String = "http://kappa-ayuda.example/itkappa/ayuda/comoempezareditor.pdf"
            ' The folder is created before downloading so that the target path has a directory to
            ' go into.
            If Not System.IO.Directory.Exists(System.Windows.Forms.Application.StartupPath & "\ayuda\") Then
                System.IO.Directory.CreateDirectory(System.Windows.Forms.Application.StartupPath & "\ayuda\")
            End If
            If Not System.IO.File.Exists(ruta) Then
                ' The arguments are: no user name or password, a progress dialog, a 100 s
                ' connection timeout, and overwrite on. A failed or cancelled download throws and
                ' ends in the Catch below.
                My.Computer.Network.DownloadFile(urlpdf, ruta, "", "", True, 100000, True)
            End If
            ' Rechecked after the optional download, so the message below appears only if the file
            ' is still missing and no exception was raised.
            If System.IO.File.Exists(ruta) Then
                ' Process.Start on a document path opens it with the program associated with .pdf
                ' files. If there is none, it throws and the Catch reports it.
                System.Diagnostics.Process.Start(ruta)
            Else
                MsgBox("No se encuentra el archivo comoempezareditor.pdf" & vbCrLf & "en la ruta especificada", MsgBoxStyle.Critical, "Error")
            End If
        Catch ex As Exception
            ' ex.ToString includes the exception type and stack trace, not only the message.
            MsgBox("Ocurrió algún error: " & ex.ToString, MsgBoxStyle.Critical, "ERROR")
        End Try


    End Sub

    ''' <summary>
    ''' Opens the feedback page in the default browser only when IsOnline() returns True. Otherwise
    ''' it warns that the connection failed.
    ''' </summary>
    Private Sub DudasSugerenciasYFallosToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DudasSugerenciasYFallosToolStripMenuItem.Click
        If IsOnline() = True Then
            System.Diagnostics.Process.Start("HTTP://kappa-ayuda.example/itkappa/feedback")
        Else
            MsgBox("Falló la conexión a internet." & vbCrLf & "Compruebe que está conectado correctamente", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Atención")
        End If
    End Sub

    ''' <summary>
    ''' Show opens the about form without blocking, so the main form stays usable while it is open.
    ''' </summary>
    Private Sub AcercaDeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AcercaDeToolStripMenuItem.Click
        Formabout.Show()
    End Sub

    ''' <summary>
    ''' Uses the same online check as the feedback item, then opens the video tutorial playlist in
    ''' the default browser.
    ''' </summary>
    Private Sub videotutorialesItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles videotutorialesItem.Click
        If IsOnline() = True Then
            System.Diagnostics.Process.Start("http://www.youtube.com/playlist?list=PL6mApIrwvMthQ_m3djCFgDioocj_b5c7B")
        Else
            MsgBox("Falló la conexión a internet." & vbCrLf & "Compruebe que está conectado correctamente", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Atención")
        End If
    End Sub

    ''' <summary>
    ''' ShowDialog makes the upload form modal, so this form waits until it closes.
    ''' </summary>
    Private Sub ToolStripbtncompartir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripbtncompartir.Click
        ftpupload.ShowDialog()
    End Sub
#End Region
End Class

#Region "SelectionBox"
    ' Defines the properties of a SelectionBox
    Public Class SelectionBox
        Private m_Name As String = "SelectionBox"
        ''' <summary>
        ''' The default border is fully opaque. The fill below uses the same red, green and blue at
        ''' alpha 40 of 255, so the box tints the image while leaving it visible.
        ''' </summary>
        Private m_BorderLineColor As Color = Color.FromArgb(255, 51, 153, 255)
        Private m_FillColor As Color = Color.FromArgb(40, 51, 153, 255)
        ''' <summary>
        ''' Dash style and width are read by the paint handlers for every draw.
        ''' </summary>
        Private m_BorderLineType As Drawing2D.DashStyle = Drawing2D.DashStyle.Solid
        Private m_BorderLineWidth As Integer = 1
        Private m_X As Single
        Private m_Y As Single
        Private m_Width As Single
        Private m_Height As Single
        ''' <summary>
        ''' Position and size are stored here. X, Y, Width and Height read and write this field.
        ''' </summary>
        Private m_RectangleF As RectangleF

        Public Property Name() As String
            Get
                Return m_Name
            End Get
            Set(ByVal value As String)
                m_Name = value
            End Set
        End Property

        Public Property BorderLineWidth() As Integer
            Get
                Return m_BorderLineWidth
            End Get
            Set(ByVal Value As Integer)
                m_BorderLineWidth = Value
            End Set
        End Property

        Public Property BorderLineType() As Drawing2D.DashStyle
            Get
                Return m_BorderLineType
            End Get
            Set(ByVal value As Drawing2D.DashStyle)
                m_BorderLineType = value
            End Set
        End Property

        Public Property BorderLineColor() As Color
            Get
                Return m_BorderLineColor
            End Get
            Set(ByVal v As Color)
                m_BorderLineColor = v
            End Set
        End Property

        Public Property FillColor() As Color
            Get
                Return m_FillColor
            End Get
            Set(ByVal v As Color)
                m_FillColor = v
            End Set
        End Property

        ''' <summary>
        ''' RectangleF is a structure, so changing a coordinate through the RectangleF property
        ''' would only alter a copy. These properties write the stored field directly.
        ''' </summary>
        Public Property X() As Single
            Get
                Return m_RectangleF.X
            End Get
            Set(ByVal value As Single)
                m_RectangleF.X = value
            End Set
        End Property

        Public Property Y() As Single
            Get
                Return m_RectangleF.Y
            End Get
            Set(ByVal value As Single)
                m_RectangleF.Y = value
            End Set
        End Property

        ''' <summary>
        ''' A Width or Height of 0 or less counts as no box, and the paint handlers skip drawing.
        ''' </summary>
        Public Property Width() As Single
            Get
                Return m_RectangleF.Width
            End Get
            Set(ByVal value As Single)
                m_RectangleF.Width = value
            End Set
        End Property

        Public Property Height() As Single
            Get
                Return m_RectangleF.Height
            End Get
            Set(ByVal value As Single)
                m_RectangleF.Height = value
            End Set
        End Property

        ''' <summary>
        ''' Returns and accepts the whole rectangle by value. Assigning a default RectangleF clears
        ''' position and size in one step, as the tab handler does.
        ''' </summary>
        Public Property RectangleF() As RectangleF
            Get
                Return m_RectangleF
            End Get
            Set(ByVal value As RectangleF)
                m_RectangleF = value
            End Set
        End Property
    End Class
#End Region
