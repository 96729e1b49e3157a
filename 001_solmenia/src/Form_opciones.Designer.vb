<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_opciones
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
        Me.txt_user = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txt_port = New System.Windows.Forms.TextBox()
        Me.chk_def = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txt_proxy = New System.Windows.Forms.TextBox()
        Me.chk_proxy = New System.Windows.Forms.CheckBox()
        Me.txt_domain = New System.Windows.Forms.TextBox()
        Me.txt_pass = New System.Windows.Forms.TextBox()
        Me.btn_guardar = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txt_user
        '
        Me.txt_user.Location = New System.Drawing.Point(6, 68)
        Me.txt_user.Name = "txt_user"
        Me.txt_user.Size = New System.Drawing.Size(210, 20)
        Me.txt_user.TabIndex = 2
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txt_port)
        Me.GroupBox1.Controls.Add(Me.chk_def)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.txt_proxy)
        Me.GroupBox1.Controls.Add(Me.chk_proxy)
        Me.GroupBox1.Controls.Add(Me.txt_domain)
        Me.GroupBox1.Controls.Add(Me.txt_pass)
        Me.GroupBox1.Controls.Add(Me.txt_user)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(223, 218)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        '
        'txt_port
        '
        Me.txt_port.Location = New System.Drawing.Point(172, 42)
        Me.txt_port.Name = "txt_port"
        Me.txt_port.Size = New System.Drawing.Size(44, 20)
        Me.txt_port.TabIndex = 9
        '
        'chk_def
        '
        Me.chk_def.AutoSize = True
        Me.chk_def.Location = New System.Drawing.Point(6, 146)
        Me.chk_def.Name = "chk_def"
        Me.chk_def.Size = New System.Drawing.Size(117, 17)
        Me.chk_def.TabIndex = 8
        Me.chk_def.Text = "Usar usuario actual"
        Me.chk_def.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(7, 169)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(210, 43)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "Comprobar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txt_proxy
        '
        Me.txt_proxy.Location = New System.Drawing.Point(6, 42)
        Me.txt_proxy.Name = "txt_proxy"
        Me.txt_proxy.Size = New System.Drawing.Size(160, 20)
        Me.txt_proxy.TabIndex = 6
        '
        'chk_proxy
        '
        Me.chk_proxy.AutoSize = True
        Me.chk_proxy.Location = New System.Drawing.Point(6, 19)
        Me.chk_proxy.Name = "chk_proxy"
        Me.chk_proxy.Size = New System.Drawing.Size(148, 17)
        Me.chk_proxy.TabIndex = 5
        Me.chk_proxy.Text = "Navego a través de proxy"
        Me.chk_proxy.UseVisualStyleBackColor = True
        '
        'txt_domain
        '
        Me.txt_domain.Location = New System.Drawing.Point(6, 120)
        Me.txt_domain.Name = "txt_domain"
        Me.txt_domain.Size = New System.Drawing.Size(210, 20)
        Me.txt_domain.TabIndex = 4
        '
        'txt_pass
        '
        Me.txt_pass.Location = New System.Drawing.Point(6, 94)
        Me.txt_pass.Name = "txt_pass"
        Me.txt_pass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_pass.Size = New System.Drawing.Size(210, 20)
        Me.txt_pass.TabIndex = 3
        '
        'btn_guardar
        '
        Me.btn_guardar.Location = New System.Drawing.Point(12, 236)
        Me.btn_guardar.Name = "btn_guardar"
        Me.btn_guardar.Size = New System.Drawing.Size(223, 41)
        Me.btn_guardar.TabIndex = 4
        Me.btn_guardar.Text = "Guardar los cambios"
        Me.btn_guardar.UseVisualStyleBackColor = True
        '
        'Form_opciones
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(248, 291)
        Me.Controls.Add(Me.btn_guardar)
        Me.Controls.Add(Me.GroupBox1)
        Me.MaximizeBox = False
        Me.Name = "Form_opciones"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configurar Proxy"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txt_user As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_domain As System.Windows.Forms.TextBox
    Friend WithEvents txt_pass As System.Windows.Forms.TextBox
    Friend WithEvents chk_proxy As System.Windows.Forms.CheckBox
    Friend WithEvents txt_proxy As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btn_guardar As System.Windows.Forms.Button
    Friend WithEvents chk_def As System.Windows.Forms.CheckBox
    Friend WithEvents txt_port As System.Windows.Forms.TextBox
End Class
