<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_imagen
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton
        Me.btnGuardar = New System.Windows.Forms.ToolStripButton
        Me.btnpegar = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel
        Me.btnNormal = New System.Windows.Forms.ToolStripButton
        Me.btnEncajar = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel
        Me.btnSeleccionAuto = New System.Windows.Forms.ToolStripButton
        Me.btnSeleccion = New System.Windows.Forms.ToolStripButton
        Me.btnRecuadro = New System.Windows.Forms.ToolStripButton
        Me.btnColor = New System.Windows.Forms.ToolStripButton
        Me.btnDeshacer = New System.Windows.Forms.ToolStripButton
        Me.panelPic = New System.Windows.Forms.Panel
        Me.picClipB = New System.Windows.Forms.PictureBox
        Me.mnu_picture = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.VoltearVerticalmenteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VoltearHorizontalmenteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GirarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Girar90ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Girar180ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel
        Me.btn_capturas = New System.Windows.Forms.ToolStripButton
        Me.ToolStripcbo_capturas = New System.Windows.Forms.ToolStripComboBox
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.labelInfo = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip
        Me.ToolStripbtn_descargar_plantilla = New System.Windows.Forms.ToolStripButton
        Me.ToolStripLabel5 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripcbo_plantillas = New System.Windows.Forms.ToolStripComboBox
        Me.ToolStripLabel6 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripcbo_imgplantilla = New System.Windows.Forms.ToolStripComboBox
        Me.ToolStrip1.SuspendLayout()
        Me.panelPic.SuspendLayout()
        CType(Me.picClipB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnu_picture.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripButton3, Me.btnGuardar, Me.btnpegar, Me.ToolStripSeparator2, Me.ToolStripLabel3, Me.btnNormal, Me.btnEncajar, Me.ToolStripSeparator1, Me.ToolStripLabel4, Me.btnSeleccionAuto, Me.btnSeleccion, Me.btnRecuadro, Me.btnColor, Me.btnDeshacer})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(597, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Font = New System.Drawing.Font("Tahoma", 7.0!)
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(47, 22)
        Me.ToolStripLabel1.Text = "Opciones"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton3.Image = My.Resources.Resources.carpeta
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton3.Text = "ToolStripButton3"
        Me.ToolStripButton3.ToolTipText = "Abrir imagen desde archivo..."
        '
        'btnGuardar
        '
        Me.btnGuardar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnGuardar.Image = My.Resources.Resources.guardar
        Me.btnGuardar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(23, 22)
        Me.btnGuardar.Text = "Guardar captura actual"
        '
        'btnpegar
        '
        Me.btnpegar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnpegar.Image = My.Resources.Resources.pegar
        Me.btnpegar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnpegar.Name = "btnpegar"
        Me.btnpegar.Size = New System.Drawing.Size(23, 22)
        Me.btnpegar.Text = "Pegar imagen del portapapeles"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Font = New System.Drawing.Font("Tahoma", 7.0!)
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(39, 22)
        Me.ToolStripLabel3.Text = "Imagen"
        '
        'btnNormal
        '
        Me.btnNormal.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnNormal.Image = My.Resources.Resources.imagen_normal
        Me.btnNormal.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnNormal.Name = "btnNormal"
        Me.btnNormal.Size = New System.Drawing.Size(23, 22)
        Me.btnNormal.Text = "Mostrar tamaño normal de imagen"
        '
        'btnEncajar
        '
        Me.btnEncajar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnEncajar.Image = My.Resources.Resources.imagen_encajar
        Me.btnEncajar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnEncajar.Name = "btnEncajar"
        Me.btnEncajar.Size = New System.Drawing.Size(23, 22)
        Me.btnEncajar.Text = "Ajustar imagen a la ventana"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Font = New System.Drawing.Font("Tahoma", 7.0!)
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(35, 22)
        Me.ToolStripLabel4.Text = "Dibujo"
        '
        'btnSeleccionAuto
        '
        Me.btnSeleccionAuto.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSeleccionAuto.Enabled = False
        Me.btnSeleccionAuto.Image = My.Resources.Resources.imagen_seleccionar
        Me.btnSeleccionAuto.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSeleccionAuto.Name = "btnSeleccionAuto"
        Me.btnSeleccionAuto.Size = New System.Drawing.Size(23, 22)
        Me.btnSeleccionAuto.Text = "Seleccionar Area Automáticamente"
        '
        'btnSeleccion
        '
        Me.btnSeleccion.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnSeleccion.Image = My.Resources.Resources.area
        Me.btnSeleccion.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSeleccion.Name = "btnSeleccion"
        Me.btnSeleccion.Size = New System.Drawing.Size(23, 22)
        Me.btnSeleccion.Text = "Seleccionar Area"
        '
        'btnRecuadro
        '
        Me.btnRecuadro.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnRecuadro.Image = My.Resources.Resources.pincel
        Me.btnRecuadro.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRecuadro.Name = "btnRecuadro"
        Me.btnRecuadro.Size = New System.Drawing.Size(23, 22)
        Me.btnRecuadro.Text = "Crear Recuadro"
        '
        'btnColor
        '
        Me.btnColor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnColor.Image = My.Resources.Resources.paleta
        Me.btnColor.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnColor.Name = "btnColor"
        Me.btnColor.Size = New System.Drawing.Size(23, 22)
        Me.btnColor.Text = "Seleccionar color"
        '
        'btnDeshacer
        '
        Me.btnDeshacer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnDeshacer.Image = My.Resources.Resources.deshacer
        Me.btnDeshacer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDeshacer.Name = "btnDeshacer"
        Me.btnDeshacer.Size = New System.Drawing.Size(23, 22)
        Me.btnDeshacer.Text = "Deshacer"
        '
        'panelPic
        '
        Me.panelPic.AutoScroll = True
        Me.panelPic.Controls.Add(Me.picClipB)
        Me.panelPic.Location = New System.Drawing.Point(3, 77)
        Me.panelPic.Name = "panelPic"
        Me.panelPic.Size = New System.Drawing.Size(594, 437)
        Me.panelPic.TabIndex = 1
        '
        'picClipB
        '
        Me.picClipB.ContextMenuStrip = Me.mnu_picture
        Me.picClipB.Location = New System.Drawing.Point(0, 0)
        Me.picClipB.Name = "picClipB"
        Me.picClipB.Size = New System.Drawing.Size(494, 386)
        Me.picClipB.TabIndex = 0
        Me.picClipB.TabStop = False
        '
        'mnu_picture
        '
        Me.mnu_picture.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VoltearVerticalmenteToolStripMenuItem, Me.VoltearHorizontalmenteToolStripMenuItem, Me.GirarToolStripMenuItem})
        Me.mnu_picture.Name = "mnu_picture"
        Me.mnu_picture.Size = New System.Drawing.Size(204, 70)
        '
        'VoltearVerticalmenteToolStripMenuItem
        '
        Me.VoltearVerticalmenteToolStripMenuItem.Image = My.Resources.Resources.shape_flip_vertical
        Me.VoltearVerticalmenteToolStripMenuItem.Name = "VoltearVerticalmenteToolStripMenuItem"
        Me.VoltearVerticalmenteToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.VoltearVerticalmenteToolStripMenuItem.Text = "Voltear Verticalmente"
        '
        'VoltearHorizontalmenteToolStripMenuItem
        '
        Me.VoltearHorizontalmenteToolStripMenuItem.Image = My.Resources.Resources.shape_flip_horizontal
        Me.VoltearHorizontalmenteToolStripMenuItem.Name = "VoltearHorizontalmenteToolStripMenuItem"
        Me.VoltearHorizontalmenteToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.VoltearHorizontalmenteToolStripMenuItem.Text = "Voltear Horizontalmente"
        '
        'GirarToolStripMenuItem
        '
        Me.GirarToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Girar90ToolStripMenuItem, Me.Girar180ToolStripMenuItem})
        Me.GirarToolStripMenuItem.Name = "GirarToolStripMenuItem"
        Me.GirarToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.GirarToolStripMenuItem.Text = "Girar"
        '
        'Girar90ToolStripMenuItem
        '
        Me.Girar90ToolStripMenuItem.Image = My.Resources.Resources.arrow_turn_right
        Me.Girar90ToolStripMenuItem.Name = "Girar90ToolStripMenuItem"
        Me.Girar90ToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.Girar90ToolStripMenuItem.Text = "90º horario"
        '
        'Girar180ToolStripMenuItem
        '
        Me.Girar180ToolStripMenuItem.Image = My.Resources.Resources.arrow_undo
        Me.Girar180ToolStripMenuItem.Name = "Girar180ToolStripMenuItem"
        Me.Girar180ToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.Girar180ToolStripMenuItem.Text = "180º"
        '
        'ColorDialog1
        '
        Me.ColorDialog1.Color = System.Drawing.Color.Red
        '
        'Timer1
        '
        '
        'ToolStrip2
        '
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2, Me.btn_capturas, Me.ToolStripcbo_capturas})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 25)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip2.Size = New System.Drawing.Size(597, 25)
        Me.ToolStrip2.TabIndex = 2
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Font = New System.Drawing.Font("Tahoma", 7.0!)
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(86, 22)
        Me.ToolStripLabel2.Text = "Capturar Pantallas"
        '
        'btn_capturas
        '
        Me.btn_capturas.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_capturas.Image = My.Resources.Resources.capturas
        Me.btn_capturas.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_capturas.Name = "btn_capturas"
        Me.btn_capturas.Size = New System.Drawing.Size(23, 22)
        Me.btn_capturas.Text = "ToolStripButton4"
        Me.btn_capturas.ToolTipText = "Se minimizará la aplicación  para realizar capturas de pantalla"
        '
        'ToolStripcbo_capturas
        '
        Me.ToolStripcbo_capturas.DropDownWidth = 300
        Me.ToolStripcbo_capturas.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ToolStripcbo_capturas.Name = "ToolStripcbo_capturas"
        Me.ToolStripcbo_capturas.Size = New System.Drawing.Size(250, 25)
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.labelInfo})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 517)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(597, 22)
        Me.StatusStrip1.TabIndex = 3
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'labelInfo
        '
        Me.labelInfo.Name = "labelInfo"
        Me.labelInfo.Size = New System.Drawing.Size(17, 17)
        Me.labelInfo.Text = "xx"
        '
        'ToolStrip3
        '
        Me.ToolStrip3.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripbtn_descargar_plantilla, Me.ToolStripLabel5, Me.ToolStripcbo_plantillas, Me.ToolStripLabel6, Me.ToolStripcbo_imgplantilla})
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 50)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(597, 25)
        Me.ToolStrip3.TabIndex = 4
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'ToolStripbtn_descargar_plantilla
        '
        Me.ToolStripbtn_descargar_plantilla.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripbtn_descargar_plantilla.Image = My.Resources.Resources.enlaces
        Me.ToolStripbtn_descargar_plantilla.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripbtn_descargar_plantilla.Name = "ToolStripbtn_descargar_plantilla"
        Me.ToolStripbtn_descargar_plantilla.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripbtn_descargar_plantilla.Text = "ToolStripButton1"
        Me.ToolStripbtn_descargar_plantilla.ToolTipText = "Comprobar plantillas disponibles"
        '
        'ToolStripLabel5
        '
        Me.ToolStripLabel5.Name = "ToolStripLabel5"
        Me.ToolStripLabel5.Size = New System.Drawing.Size(124, 22)
        Me.ToolStripLabel5.Text = "Plantillas de imágenes"
        '
        'ToolStripcbo_plantillas
        '
        Me.ToolStripcbo_plantillas.Enabled = False
        Me.ToolStripcbo_plantillas.Name = "ToolStripcbo_plantillas"
        Me.ToolStripcbo_plantillas.Size = New System.Drawing.Size(121, 25)
        '
        'ToolStripLabel6
        '
        Me.ToolStripLabel6.Name = "ToolStripLabel6"
        Me.ToolStripLabel6.Size = New System.Drawing.Size(121, 22)
        Me.ToolStripLabel6.Text = "Imágenes disponibles"
        '
        'ToolStripcbo_imgplantilla
        '
        Me.ToolStripcbo_imgplantilla.Enabled = False
        Me.ToolStripcbo_imgplantilla.Name = "ToolStripcbo_imgplantilla"
        Me.ToolStripcbo_imgplantilla.Size = New System.Drawing.Size(121, 25)
        '
        'Form_imagen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(597, 539)
        Me.Controls.Add(Me.ToolStrip3)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.panelPic)
        Me.Location = New System.Drawing.Point(100, 100)
        Me.MinimumSize = New System.Drawing.Size(150, 150)
        Me.Name = "Form_imagen"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Herramientas de imagen"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.panelPic.ResumeLayout(False)
        CType(Me.picClipB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnu_picture.ResumeLayout(False)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents panelPic As System.Windows.Forms.Panel
    Friend WithEvents picClipB As System.Windows.Forms.PictureBox
    Friend WithEvents btnGuardar As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnpegar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents btnNormal As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnEncajar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnSeleccion As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnRecuadro As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnDeshacer As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnColor As System.Windows.Forms.ToolStripButton
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents btn_capturas As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripcbo_capturas As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents labelInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents mnu_picture As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents VoltearVerticalmenteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VoltearHorizontalmenteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GirarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Girar90ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Girar180ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnSeleccionAuto As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel5 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripcbo_plantillas As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripLabel6 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripcbo_imgplantilla As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripbtn_descargar_plantilla As System.Windows.Forms.ToolStripButton
End Class
