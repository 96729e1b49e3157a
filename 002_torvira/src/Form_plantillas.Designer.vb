<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_plantillas
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lst_plantillas = New System.Windows.Forms.ListBox()
        Me.btn_descargar = New System.Windows.Forms.Button()
        Me.lbl_estado = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lst_plantillas
        '
        Me.lst_plantillas.Location = New System.Drawing.Point(12, 12)
        Me.lst_plantillas.Name = "lst_plantillas"
        Me.lst_plantillas.Size = New System.Drawing.Size(260, 160)
        '
        'btn_descargar
        '
        Me.btn_descargar.Location = New System.Drawing.Point(172, 180)
        Me.btn_descargar.Name = "btn_descargar"
        Me.btn_descargar.Size = New System.Drawing.Size(100, 25)
        Me.btn_descargar.Text = "Descargar"
        '
        'lbl_estado
        '
        Me.lbl_estado.Location = New System.Drawing.Point(12, 212)
        Me.lbl_estado.Name = "lbl_estado"
        Me.lbl_estado.Size = New System.Drawing.Size(260, 20)
        '
        'Form_plantillas
        '
        Me.ClientSize = New System.Drawing.Size(284, 240)
        Me.Controls.Add(Me.lst_plantillas)
        Me.Controls.Add(Me.btn_descargar)
        Me.Controls.Add(Me.lbl_estado)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "Form_plantillas"
        Me.Text = "Plantillas disponibles"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lst_plantillas As System.Windows.Forms.ListBox
    Friend WithEvents btn_descargar As System.Windows.Forms.Button
    Friend WithEvents lbl_estado As System.Windows.Forms.Label
End Class
