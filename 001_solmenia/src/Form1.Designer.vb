<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.GestorDeMódulosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpcionesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cbo1 = New System.Windows.Forms.ComboBox()
        Me.list2 = New System.Windows.Forms.ListView()
        Me.pb2 = New System.Windows.Forms.PictureBox()
        Me.chk_resp1 = New System.Windows.Forms.CheckBox()
        Me.chk_resp2 = New System.Windows.Forms.CheckBox()
        Me.chk_resp3 = New System.Windows.Forms.CheckBox()
        Me.chk_resp4 = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.pb2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GestorDeMódulosToolStripMenuItem, Me.OpcionesToolStripMenuItem})
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'GestorDeMódulosToolStripMenuItem
        '
        Me.GestorDeMódulosToolStripMenuItem.Name = "GestorDeMódulosToolStripMenuItem"
        Me.GestorDeMódulosToolStripMenuItem.Text = "Gestor de módulos"
        '
        'OpcionesToolStripMenuItem
        '
        Me.OpcionesToolStripMenuItem.Name = "OpcionesToolStripMenuItem"
        Me.OpcionesToolStripMenuItem.Text = "Opciones de proxy"
        '
        'cbo1
        '
        Me.cbo1.Location = New System.Drawing.Point(12, 32)
        Me.cbo1.Name = "cbo1"
        Me.cbo1.Size = New System.Drawing.Size(376, 21)
        '
        'list2
        '
        Me.list2.Location = New System.Drawing.Point(12, 60)
        Me.list2.Name = "list2"
        Me.list2.Size = New System.Drawing.Size(376, 200)
        '
        'pb2
        '
        Me.pb2.Location = New System.Drawing.Point(396, 32)
        Me.pb2.Name = "pb2"
        Me.pb2.Size = New System.Drawing.Size(376, 228)
        Me.pb2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        '
        'chk_resp1
        '
        Me.chk_resp1.Location = New System.Drawing.Point(12, 270)
        Me.chk_resp1.Name = "chk_resp1"
        Me.chk_resp1.Size = New System.Drawing.Size(760, 24)
        '
        'chk_resp2
        '
        Me.chk_resp2.Location = New System.Drawing.Point(12, 296)
        Me.chk_resp2.Name = "chk_resp2"
        Me.chk_resp2.Size = New System.Drawing.Size(760, 24)
        '
        'chk_resp3
        '
        Me.chk_resp3.Location = New System.Drawing.Point(12, 322)
        Me.chk_resp3.Name = "chk_resp3"
        Me.chk_resp3.Size = New System.Drawing.Size(760, 24)
        '
        'chk_resp4
        '
        Me.chk_resp4.Location = New System.Drawing.Point(12, 348)
        Me.chk_resp4.Name = "chk_resp4"
        Me.chk_resp4.Size = New System.Drawing.Size(760, 24)
        '
        'Button1
        '
        Me.Button1.Enabled = False
        Me.Button1.Location = New System.Drawing.Point(672, 380)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(100, 28)
        Me.Button1.Text = "Comprobar"
        '
        'Form1
        '
        Me.ClientSize = New System.Drawing.Size(784, 420)
        Me.Controls.Add(Me.cbo1)
        Me.Controls.Add(Me.list2)
        Me.Controls.Add(Me.pb2)
        Me.Controls.Add(Me.chk_resp1)
        Me.Controls.Add(Me.chk_resp2)
        Me.Controls.Add(Me.chk_resp3)
        Me.Controls.Add(Me.chk_resp4)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "solmenia"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.pb2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents GestorDeMódulosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpcionesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cbo1 As System.Windows.Forms.ComboBox
    Friend WithEvents list2 As System.Windows.Forms.ListView
    Friend WithEvents pb2 As System.Windows.Forms.PictureBox
    Friend WithEvents chk_resp1 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_resp2 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_resp3 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_resp4 As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
