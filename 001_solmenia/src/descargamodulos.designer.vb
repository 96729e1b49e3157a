<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class descargamodulos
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
        Me.components = New System.ComponentModel.Container()
        Me.menu_modulos1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportarDatosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportarListaAExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BorrarMóduloSeleccionadoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.btn_filtro = New System.Windows.Forms.Button()
        Me.btn_descargarseleccionados = New System.Windows.Forms.Button()
        Me.tc1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ListView2 = New System.Windows.Forms.ListView()
        Me.menu_modulos1.SuspendLayout()
        Me.tc1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'menu_modulos1
        '
        Me.menu_modulos1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ExportarDatosToolStripMenuItem, Me.ExportarListaAExcelToolStripMenuItem, Me.BorrarMóduloSeleccionadoToolStripMenuItem})
        Me.menu_modulos1.Name = "menu_modulos1"
        Me.menu_modulos1.Size = New System.Drawing.Size(224, 92)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(223, 22)
        Me.ToolStripMenuItem1.Text = "Copiar todo"
        '
        'ExportarDatosToolStripMenuItem
        '
        Me.ExportarDatosToolStripMenuItem.Name = "ExportarDatosToolStripMenuItem"
        Me.ExportarDatosToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.ExportarDatosToolStripMenuItem.Text = "Exportar lista a html"
        '
        'ExportarListaAExcelToolStripMenuItem
        '
        Me.ExportarListaAExcelToolStripMenuItem.Name = "ExportarListaAExcelToolStripMenuItem"
        Me.ExportarListaAExcelToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.ExportarListaAExcelToolStripMenuItem.Text = "Exportar lista a excel"
        '
        'BorrarMóduloSeleccionadoToolStripMenuItem
        '
        Me.BorrarMóduloSeleccionadoToolStripMenuItem.Name = "BorrarMóduloSeleccionadoToolStripMenuItem"
        Me.BorrarMóduloSeleccionadoToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.BorrarMóduloSeleccionadoToolStripMenuItem.Text = "Borrar módulo seleccionado"
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(545, 536)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(85, 32)
        Me.Button1.TabIndex = 10
        Me.Button1.Text = "Cerrar"
        Me.ToolTip1.SetToolTip(Me.Button1, "Cierra esta ventana")
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button2.Location = New System.Drawing.Point(6, 374)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(362, 31)
        Me.Button2.TabIndex = 9
        Me.Button2.Text = "1º - Comprobar módulos disponibles para DESCARGAR o ACTUALIZAR"
        Me.ToolTip1.SetToolTip(Me.Button2, "Comprobar módulos disponibles para DESCARGAR o ACTUALIZAR")
        Me.Button2.UseVisualStyleBackColor = True
        '
        'btn_filtro
        '
        Me.btn_filtro.Enabled = False
        Me.btn_filtro.Location = New System.Drawing.Point(6, 411)
        Me.btn_filtro.Name = "btn_filtro"
        Me.btn_filtro.Size = New System.Drawing.Size(267, 31)
        Me.btn_filtro.TabIndex = 10
        Me.btn_filtro.Text = "2º - Filtrar resultados (Elimina de la lista los repetidos)"
        Me.ToolTip1.SetToolTip(Me.btn_filtro, "Filtra los repetidos")
        Me.btn_filtro.UseVisualStyleBackColor = True
        '
        'btn_descargarseleccionados
        '
        Me.btn_descargarseleccionados.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_descargarseleccionados.Location = New System.Drawing.Point(6, 448)
        Me.btn_descargarseleccionados.Name = "btn_descargarseleccionados"
        Me.btn_descargarseleccionados.Size = New System.Drawing.Size(163, 32)
        Me.btn_descargarseleccionados.TabIndex = 11
        Me.btn_descargarseleccionados.Text = "3º - Descargar Seleccionados"
        Me.ToolTip1.SetToolTip(Me.btn_descargarseleccionados, "Descarga los módulos selecionados a la carpeta módulos")
        Me.btn_descargarseleccionados.UseVisualStyleBackColor = True
        '
        'tc1
        '
        Me.tc1.Controls.Add(Me.TabPage1)
        Me.tc1.Controls.Add(Me.TabPage2)
        Me.tc1.Location = New System.Drawing.Point(12, 12)
        Me.tc1.Name = "tc1"
        Me.tc1.SelectedIndex = 0
        Me.tc1.Size = New System.Drawing.Size(618, 518)
        Me.tc1.TabIndex = 12
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.ListView1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(610, 492)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Módulos disponibles"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 355)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(430, 16)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Estos módulos son los que tienes actualmente en la carpeta ""módulos"""
        '
        'ListView1
        '
        Me.ListView1.AllowColumnReorder = True
        Me.ListView1.ContextMenuStrip = Me.menu_modulos1
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.Location = New System.Drawing.Point(6, 6)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(598, 346)
        Me.ListView1.TabIndex = 6
        Me.ListView1.UseCompatibleStateImageBehavior = False
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.btn_descargarseleccionados)
        Me.TabPage2.Controls.Add(Me.btn_filtro)
        Me.TabPage2.Controls.Add(Me.Button2)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.ListView2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(610, 492)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Descargar módulos"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 355)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(516, 16)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Estos módulos son los que están disponibles para descargar. Revisados por revisor01."
        '
        'ListView2
        '
        Me.ListView2.CheckBoxes = True
        Me.ListView2.GridLines = True
        Me.ListView2.Location = New System.Drawing.Point(6, 6)
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(598, 346)
        Me.ListView2.TabIndex = 7
        Me.ListView2.UseCompatibleStateImageBehavior = False
        '
        'descargamodulos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(646, 574)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.tc1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "descargamodulos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gestor de Módulos"
        Me.menu_modulos1.ResumeLayout(False)
        Me.tc1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents menu_modulos1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents BorrarMóduloSeleccionadoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ExportarDatosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportarListaAExcelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tc1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ListView2 As System.Windows.Forms.ListView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents btn_descargarseleccionados As System.Windows.Forms.Button
    Friend WithEvents btn_filtro As System.Windows.Forms.Button


End Class
