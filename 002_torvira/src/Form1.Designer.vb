Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.OFD1 = New System.Windows.Forms.OpenFileDialog()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.opt_i = New System.Windows.Forms.RadioButton()
        Me.opt_c = New System.Windows.Forms.RadioButton()
        Me.opt_b = New System.Windows.Forms.RadioButton()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.txt_ruta = New System.Windows.Forms.TextBox()
        Me.btn_examinar = New System.Windows.Forms.Button()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ts_lbl_about = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripButton2_salir = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripDropDownButton1_ayuda = New System.Windows.Forms.ToolStripDropDownButton()
        Me.CómoEmpezarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.videotutorialesItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DudasSugerenciasYFallosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AcercaDeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ts_pbar = New System.Windows.Forms.ToolStripProgressBar()
        Me.ts_lbl_estado = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripButton1_pack = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripbtncompartir = New System.Windows.Forms.ToolStripButton()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.Tabmodulo = New System.Windows.Forms.TabPage()
        Me.lbl_config_mod = New System.Windows.Forms.Label()
        Me.btn_guardar_mod = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txt_autor_mod = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txt_nombre_mod = New System.Windows.Forms.TextBox()
        Me.TabC = New System.Windows.Forms.TabPage()
        Me.gp1 = New System.Windows.Forms.GroupBox()
        Me.btn_guardarcambios = New System.Windows.Forms.Button()
        Me.btn_nuevo = New System.Windows.Forms.Button()
        Me.chk4 = New System.Windows.Forms.CheckBox()
        Me.chk3 = New System.Windows.Forms.CheckBox()
        Me.chk2 = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chk1 = New System.Windows.Forms.CheckBox()
        Me.cbo_id = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_resp4 = New System.Windows.Forms.TextBox()
        Me.txt_resp3 = New System.Windows.Forms.TextBox()
        Me.txt_resp2 = New System.Windows.Forms.TextBox()
        Me.txt_resp1 = New System.Windows.Forms.TextBox()
        Me.txt_pregunta = New System.Windows.Forms.TextBox()
        Me.TabI = New System.Windows.Forms.TabPage()
        Me.gp2_tipoI = New System.Windows.Forms.GroupBox()
        Me.btn_nuevoI = New System.Windows.Forms.Button()
        Me.btn_editarimagen = New System.Windows.Forms.Button()
        Me.chk4I = New System.Windows.Forms.CheckBox()
        Me.chk3I = New System.Windows.Forms.CheckBox()
        Me.chk2I = New System.Windows.Forms.CheckBox()
        Me.chk1I = New System.Windows.Forms.CheckBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.btn_guardarcambiosI = New System.Windows.Forms.Button()
        Me.cbo_idI = New System.Windows.Forms.ComboBox()
        Me.btn_rutaI = New System.Windows.Forms.Button()
        Me.lbl_ruta_imagenI = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txt_resp4I = New System.Windows.Forms.TextBox()
        Me.txt_resp3I = New System.Windows.Forms.TextBox()
        Me.txt_resp2I = New System.Windows.Forms.TextBox()
        Me.txt_resp1I = New System.Windows.Forms.TextBox()
        Me.txt_preguntaI = New System.Windows.Forms.TextBox()
        Me.pb_tipoI = New System.Windows.Forms.PictureBox()
        Me.TabB = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btn_borrarimgB = New System.Windows.Forms.Button()
        Me.btn_Sel_Img1 = New System.Windows.Forms.Button()
        Me.btn_Cap_Img1 = New System.Windows.Forms.Button()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.Img1 = New System.Windows.Forms.TabPage()
        Me.lbl_cygImg1 = New System.Windows.Forms.Label()
        Me.lbl_cypImg1 = New System.Windows.Forms.Label()
        Me.lbl_cxgImg1 = New System.Windows.Forms.Label()
        Me.lbl_cxpImg1 = New System.Windows.Forms.Label()
        Me.lbl_Img1 = New System.Windows.Forms.Label()
        Me.picImg1 = New System.Windows.Forms.PictureBox()
        Me.Img2 = New System.Windows.Forms.TabPage()
        Me.lbl_cygImg2 = New System.Windows.Forms.Label()
        Me.lbl_cypImg2 = New System.Windows.Forms.Label()
        Me.lbl_cxgImg2 = New System.Windows.Forms.Label()
        Me.lbl_cxpImg2 = New System.Windows.Forms.Label()
        Me.lbl_Img2 = New System.Windows.Forms.Label()
        Me.picImg2 = New System.Windows.Forms.PictureBox()
        Me.Img3 = New System.Windows.Forms.TabPage()
        Me.lbl_cygImg3 = New System.Windows.Forms.Label()
        Me.lbl_cypImg3 = New System.Windows.Forms.Label()
        Me.lbl_cxgImg3 = New System.Windows.Forms.Label()
        Me.lbl_cxpImg3 = New System.Windows.Forms.Label()
        Me.lbl_Img3 = New System.Windows.Forms.Label()
        Me.picImg3 = New System.Windows.Forms.PictureBox()
        Me.Img4 = New System.Windows.Forms.TabPage()
        Me.lbl_cygImg4 = New System.Windows.Forms.Label()
        Me.lbl_cypImg4 = New System.Windows.Forms.Label()
        Me.lbl_cxgImg4 = New System.Windows.Forms.Label()
        Me.lbl_cxpImg4 = New System.Windows.Forms.Label()
        Me.lbl_Img4 = New System.Windows.Forms.Label()
        Me.picImg4 = New System.Windows.Forms.PictureBox()
        Me.Img5 = New System.Windows.Forms.TabPage()
        Me.lbl_cygImg5 = New System.Windows.Forms.Label()
        Me.lbl_cypImg5 = New System.Windows.Forms.Label()
        Me.lbl_cxgImg5 = New System.Windows.Forms.Label()
        Me.lbl_cxpImg5 = New System.Windows.Forms.Label()
        Me.lbl_Img5 = New System.Windows.Forms.Label()
        Me.picImg5 = New System.Windows.Forms.PictureBox()
        Me.Img6 = New System.Windows.Forms.TabPage()
        Me.lbl_cygImg6 = New System.Windows.Forms.Label()
        Me.lbl_cypImg6 = New System.Windows.Forms.Label()
        Me.lbl_cxgImg6 = New System.Windows.Forms.Label()
        Me.lbl_cxpImg6 = New System.Windows.Forms.Label()
        Me.lbl_Img6 = New System.Windows.Forms.Label()
        Me.picImg6 = New System.Windows.Forms.PictureBox()
        Me.Img7 = New System.Windows.Forms.TabPage()
        Me.lbl_cygImg7 = New System.Windows.Forms.Label()
        Me.lbl_cypImg7 = New System.Windows.Forms.Label()
        Me.lbl_cxgImg7 = New System.Windows.Forms.Label()
        Me.lbl_cxpImg7 = New System.Windows.Forms.Label()
        Me.lbl_Img7 = New System.Windows.Forms.Label()
        Me.picImg7 = New System.Windows.Forms.PictureBox()
        Me.Img8 = New System.Windows.Forms.TabPage()
        Me.lbl_cygImg8 = New System.Windows.Forms.Label()
        Me.lbl_cypImg8 = New System.Windows.Forms.Label()
        Me.lbl_cxgImg8 = New System.Windows.Forms.Label()
        Me.lbl_cxpImg8 = New System.Windows.Forms.Label()
        Me.lbl_Img8 = New System.Windows.Forms.Label()
        Me.picImg8 = New System.Windows.Forms.PictureBox()
        Me.Img9 = New System.Windows.Forms.TabPage()
        Me.lbl_cygImg9 = New System.Windows.Forms.Label()
        Me.lbl_cypImg9 = New System.Windows.Forms.Label()
        Me.lbl_cxgImg9 = New System.Windows.Forms.Label()
        Me.lbl_cxpImg9 = New System.Windows.Forms.Label()
        Me.lbl_Img9 = New System.Windows.Forms.Label()
        Me.picImg9 = New System.Windows.Forms.PictureBox()
        Me.Img10 = New System.Windows.Forms.TabPage()
        Me.lbl_cygImg10 = New System.Windows.Forms.Label()
        Me.lbl_cypImg10 = New System.Windows.Forms.Label()
        Me.lbl_cxgImg10 = New System.Windows.Forms.Label()
        Me.lbl_cxpImg10 = New System.Windows.Forms.Label()
        Me.lbl_Img10 = New System.Windows.Forms.Label()
        Me.picImg10 = New System.Windows.Forms.PictureBox()
        Me.Img11 = New System.Windows.Forms.TabPage()
        Me.lbl_cygImg11 = New System.Windows.Forms.Label()
        Me.lbl_cypImg11 = New System.Windows.Forms.Label()
        Me.lbl_cxgImg11 = New System.Windows.Forms.Label()
        Me.lbl_cxpImg11 = New System.Windows.Forms.Label()
        Me.lbl_Img11 = New System.Windows.Forms.Label()
        Me.picImg11 = New System.Windows.Forms.PictureBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txt_preguntaB = New System.Windows.Forms.TextBox()
        Me.btn_nuevoB = New System.Windows.Forms.Button()
        Me.btn_guardarcambiosB = New System.Windows.Forms.Button()
        Me.cbo_tipoB = New System.Windows.Forms.ComboBox()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.Tabmodulo.SuspendLayout()
        Me.TabC.SuspendLayout()
        Me.gp1.SuspendLayout()
        Me.TabI.SuspendLayout()
        Me.gp2_tipoI.SuspendLayout()
        CType(Me.pb_tipoI, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabB.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.Img1.SuspendLayout()
        CType(Me.picImg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Img2.SuspendLayout()
        CType(Me.picImg2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Img3.SuspendLayout()
        CType(Me.picImg3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Img4.SuspendLayout()
        CType(Me.picImg4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Img5.SuspendLayout()
        CType(Me.picImg5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Img6.SuspendLayout()
        CType(Me.picImg6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Img7.SuspendLayout()
        CType(Me.picImg7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Img8.SuspendLayout()
        CType(Me.picImg8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Img9.SuspendLayout()
        CType(Me.picImg9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Img10.SuspendLayout()
        CType(Me.picImg10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Img11.SuspendLayout()
        CType(Me.picImg11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OFD1
        '
        Me.OFD1.FileName = "OpenFileDialog1"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.opt_i)
        Me.GroupBox1.Controls.Add(Me.opt_c)
        Me.GroupBox1.Controls.Add(Me.opt_b)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.txt_ruta)
        Me.GroupBox1.Controls.Add(Me.btn_examinar)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 37)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(671, 85)
        Me.GroupBox1.TabIndex = 22
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Selecciona el Módulo a modificar"
        '
        'opt_i
        '
        Me.opt_i.AutoSize = True
        Me.opt_i.Location = New System.Drawing.Point(562, 53)
        Me.opt_i.Name = "opt_i"
        Me.opt_i.Size = New System.Drawing.Size(52, 17)
        Me.opt_i.TabIndex = 26
        Me.opt_i.Text = "Tipo I"
        Me.ToolTip.SetToolTip(Me.opt_i, "Imagen + Pregunta + Respuestas")
        Me.opt_i.UseVisualStyleBackColor = True
        '
        'opt_c
        '
        Me.opt_c.AutoSize = True
        Me.opt_c.Checked = True
        Me.opt_c.Location = New System.Drawing.Point(500, 53)
        Me.opt_c.Name = "opt_c"
        Me.opt_c.Size = New System.Drawing.Size(56, 17)
        Me.opt_c.TabIndex = 25
        Me.opt_c.TabStop = True
        Me.opt_c.Text = "Tipo C"
        Me.ToolTip.SetToolTip(Me.opt_c, "Pregunta + Respuestas")
        Me.opt_c.UseVisualStyleBackColor = True
        '
        'opt_b
        '
        Me.opt_b.AutoSize = True
        Me.opt_b.Location = New System.Drawing.Point(438, 53)
        Me.opt_b.Name = "opt_b"
        Me.opt_b.Size = New System.Drawing.Size(56, 17)
        Me.opt_b.TabIndex = 24
        Me.opt_b.Text = "Tipo B"
        Me.ToolTip.SetToolTip(Me.opt_b, "Simulación de Programa")
        Me.opt_b.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.Enabled = False
        Me.Button2.Image = My.Resources.Resources.actualizar
        Me.Button2.Location = New System.Drawing.Point(620, 45)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(32, 32)
        Me.Button2.TabIndex = 23
        Me.ToolTip.SetToolTip(Me.Button2, "Cargar las preguntas seleccionadas")
        Me.Button2.UseVisualStyleBackColor = False
        '
        'txt_ruta
        '
        Me.txt_ruta.Location = New System.Drawing.Point(88, 19)
        Me.txt_ruta.Name = "txt_ruta"
        Me.txt_ruta.ReadOnly = True
        Me.txt_ruta.Size = New System.Drawing.Size(564, 20)
        Me.txt_ruta.TabIndex = 22
        '
        'btn_examinar
        '
        Me.btn_examinar.Location = New System.Drawing.Point(15, 19)
        Me.btn_examinar.Name = "btn_examinar"
        Me.btn_examinar.Size = New System.Drawing.Size(67, 20)
        Me.btn_examinar.TabIndex = 21
        Me.btn_examinar.Text = "Examinar"
        Me.ToolTip.SetToolTip(Me.btn_examinar, "Examinar")
        Me.btn_examinar.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ts_lbl_about, Me.ToolStripButton2_salir, Me.ToolStripSeparator1, Me.ToolStripDropDownButton1_ayuda, Me.ToolStripSeparator3, Me.ts_pbar, Me.ts_lbl_estado, Me.ToolStripLabel2, Me.ToolStripButton1_pack, Me.ToolStripLabel1, Me.ToolStripbtncompartir})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(711, 25)
        Me.ToolStrip1.TabIndex = 23
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ts_lbl_about
        '
        Me.ts_lbl_about.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ts_lbl_about.Enabled = False
        Me.ts_lbl_about.Font = New System.Drawing.Font("Tahoma", 7.0!)
        Me.ts_lbl_about.Name = "ts_lbl_about"
        Me.ts_lbl_about.Size = New System.Drawing.Size(51, 22)
        Me.ts_lbl_about.Text = "by nordavan"
        '
        'ToolStripButton2_salir
        '
        Me.ToolStripButton2_salir.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton2_salir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2_salir.Image = My.Resources.Resources.salir
        Me.ToolStripButton2_salir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2_salir.Name = "ToolStripButton2_salir"
        Me.ToolStripButton2_salir.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton2_salir.Text = "Salir"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripDropDownButton1_ayuda
        '
        Me.ToolStripDropDownButton1_ayuda.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripDropDownButton1_ayuda.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButton1_ayuda.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CómoEmpezarToolStripMenuItem, Me.videotutorialesItem, Me.DudasSugerenciasYFallosToolStripMenuItem, Me.AcercaDeToolStripMenuItem})
        Me.ToolStripDropDownButton1_ayuda.Image = My.Resources.Resources.ayuda
        Me.ToolStripDropDownButton1_ayuda.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1_ayuda.Name = "ToolStripDropDownButton1_ayuda"
        Me.ToolStripDropDownButton1_ayuda.Size = New System.Drawing.Size(29, 22)
        Me.ToolStripDropDownButton1_ayuda.Text = "Ayuda"
        '
        'CómoEmpezarToolStripMenuItem
        '
        Me.CómoEmpezarToolStripMenuItem.Name = "CómoEmpezarToolStripMenuItem"
        Me.CómoEmpezarToolStripMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.CómoEmpezarToolStripMenuItem.Text = "Como empezar"
        '
        'videotutorialesItem
        '
        Me.videotutorialesItem.Name = "videotutorialesItem"
        Me.videotutorialesItem.Size = New System.Drawing.Size(216, 22)
        Me.videotutorialesItem.Text = "Video Tutoriales"
        '
        'DudasSugerenciasYFallosToolStripMenuItem
        '
        Me.DudasSugerenciasYFallosToolStripMenuItem.Name = "DudasSugerenciasYFallosToolStripMenuItem"
        Me.DudasSugerenciasYFallosToolStripMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.DudasSugerenciasYFallosToolStripMenuItem.Text = "Dudas, Sugerencias y fallos"
        '
        'AcercaDeToolStripMenuItem
        '
        Me.AcercaDeToolStripMenuItem.Name = "AcercaDeToolStripMenuItem"
        Me.AcercaDeToolStripMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.AcercaDeToolStripMenuItem.Text = "Acerca de..."
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'ts_pbar
        '
        Me.ts_pbar.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ts_pbar.Name = "ts_pbar"
        Me.ts_pbar.Size = New System.Drawing.Size(100, 22)
        Me.ts_pbar.Step = 1
        '
        'ts_lbl_estado
        '
        Me.ts_lbl_estado.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ts_lbl_estado.Font = New System.Drawing.Font("Tahoma", 7.0!)
        Me.ts_lbl_estado.Name = "ts_lbl_estado"
        Me.ts_lbl_estado.Size = New System.Drawing.Size(61, 22)
        Me.ts_lbl_estado.Text = "ts_lbl_estado"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Enabled = False
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(71, 22)
        Me.ToolStripLabel2.Text = "Empaquetar"
        '
        'ToolStripButton1_pack
        '
        Me.ToolStripButton1_pack.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1_pack.Enabled = False
        Me.ToolStripButton1_pack.Image = My.Resources.Resources.pack
        Me.ToolStripButton1_pack.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1_pack.Name = "ToolStripButton1_pack"
        Me.ToolStripButton1_pack.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton1_pack.Text = "Empaquetar módulo"
        Me.ToolStripButton1_pack.ToolTipText = "Empaquetar módulo"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(61, 22)
        Me.ToolStripLabel1.Text = "Compartir"
        '
        'ToolStripbtncompartir
        '
        Me.ToolStripbtncompartir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripbtncompartir.Image = My.Resources.Resources.internet
        Me.ToolStripbtncompartir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripbtncompartir.Name = "ToolStripbtncompartir"
        Me.ToolStripbtncompartir.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripbtncompartir.Text = "Compartir módulo"
        '
        'TabControl1
        '
        Me.TabControl1.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.TabControl1.Controls.Add(Me.Tabmodulo)
        Me.TabControl1.Controls.Add(Me.TabC)
        Me.TabControl1.Controls.Add(Me.TabI)
        Me.TabControl1.Controls.Add(Me.TabB)
        Me.TabControl1.Enabled = False
        Me.TabControl1.Location = New System.Drawing.Point(12, 128)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(687, 564)
        Me.TabControl1.TabIndex = 25
        '
        'Tabmodulo
        '
        Me.Tabmodulo.Controls.Add(Me.lbl_config_mod)
        Me.Tabmodulo.Controls.Add(Me.btn_guardar_mod)
        Me.Tabmodulo.Controls.Add(Me.Label14)
        Me.Tabmodulo.Controls.Add(Me.txt_autor_mod)
        Me.Tabmodulo.Controls.Add(Me.Label13)
        Me.Tabmodulo.Controls.Add(Me.txt_nombre_mod)
        Me.Tabmodulo.Location = New System.Drawing.Point(4, 25)
        Me.Tabmodulo.Name = "Tabmodulo"
        Me.Tabmodulo.Size = New System.Drawing.Size(679, 535)
        Me.Tabmodulo.TabIndex = 3
        Me.Tabmodulo.Text = "Módulo"
        Me.Tabmodulo.UseVisualStyleBackColor = True
        '
        'lbl_config_mod
        '
        Me.lbl_config_mod.AutoSize = True
        Me.lbl_config_mod.Enabled = False
        Me.lbl_config_mod.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_config_mod.Location = New System.Drawing.Point(130, 183)
        Me.lbl_config_mod.Name = "lbl_config_mod"
        Me.lbl_config_mod.Size = New System.Drawing.Size(77, 13)
        Me.lbl_config_mod.TabIndex = 23
        Me.lbl_config_mod.Text = "lbl_config_mod"
        '
        'btn_guardar_mod
        '
        Me.btn_guardar_mod.Image = My.Resources.Resources.guardar
        Me.btn_guardar_mod.Location = New System.Drawing.Point(512, 116)
        Me.btn_guardar_mod.Name = "btn_guardar_mod"
        Me.btn_guardar_mod.Size = New System.Drawing.Size(32, 32)
        Me.btn_guardar_mod.TabIndex = 22
        Me.btn_guardar_mod.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(130, 135)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(86, 13)
        Me.Label14.TabIndex = 8
        Me.Label14.Text = "Autor del módulo"
        '
        'txt_autor_mod
        '
        Me.txt_autor_mod.Location = New System.Drawing.Point(133, 151)
        Me.txt_autor_mod.Name = "txt_autor_mod"
        Me.txt_autor_mod.Size = New System.Drawing.Size(357, 20)
        Me.txt_autor_mod.TabIndex = 7
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(130, 78)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(97, 13)
        Me.Label13.TabIndex = 6
        Me.Label13.Text = "Nombre del módulo"
        '
        'txt_nombre_mod
        '
        Me.txt_nombre_mod.Location = New System.Drawing.Point(133, 94)
        Me.txt_nombre_mod.Name = "txt_nombre_mod"
        Me.txt_nombre_mod.Size = New System.Drawing.Size(357, 20)
        Me.txt_nombre_mod.TabIndex = 0
        '
        'TabC
        '
        Me.TabC.BackColor = System.Drawing.SystemColors.Control
        Me.TabC.Controls.Add(Me.gp1)
        Me.TabC.Location = New System.Drawing.Point(4, 25)
        Me.TabC.Name = "TabC"
        Me.TabC.Padding = New System.Windows.Forms.Padding(3)
        Me.TabC.Size = New System.Drawing.Size(679, 535)
        Me.TabC.TabIndex = 0
        Me.TabC.Text = "Tipo C"
        Me.TabC.UseVisualStyleBackColor = True
        '
        'gp1
        '
        Me.gp1.BackColor = System.Drawing.Color.Transparent
        Me.gp1.Controls.Add(Me.btn_guardarcambios)
        Me.gp1.Controls.Add(Me.btn_nuevo)
        Me.gp1.Controls.Add(Me.chk4)
        Me.gp1.Controls.Add(Me.chk3)
        Me.gp1.Controls.Add(Me.chk2)
        Me.gp1.Controls.Add(Me.Label6)
        Me.gp1.Controls.Add(Me.chk1)
        Me.gp1.Controls.Add(Me.cbo_id)
        Me.gp1.Controls.Add(Me.Label5)
        Me.gp1.Controls.Add(Me.Label4)
        Me.gp1.Controls.Add(Me.Label3)
        Me.gp1.Controls.Add(Me.Label2)
        Me.gp1.Controls.Add(Me.Label1)
        Me.gp1.Controls.Add(Me.txt_resp4)
        Me.gp1.Controls.Add(Me.txt_resp3)
        Me.gp1.Controls.Add(Me.txt_resp2)
        Me.gp1.Controls.Add(Me.txt_resp1)
        Me.gp1.Controls.Add(Me.txt_pregunta)
        Me.gp1.Enabled = False
        Me.gp1.Location = New System.Drawing.Point(6, 6)
        Me.gp1.Name = "gp1"
        Me.gp1.Size = New System.Drawing.Size(668, 451)
        Me.gp1.TabIndex = 1
        Me.gp1.TabStop = False
        Me.gp1.Text = "Pregunta Tipo C"
        Me.gp1.Visible = False
        '
        'btn_guardarcambios
        '
        Me.btn_guardarcambios.Enabled = False
        Me.btn_guardarcambios.Image = My.Resources.Resources.guardar
        Me.btn_guardarcambios.Location = New System.Drawing.Point(126, 25)
        Me.btn_guardarcambios.Name = "btn_guardarcambios"
        Me.btn_guardarcambios.Size = New System.Drawing.Size(32, 32)
        Me.btn_guardarcambios.TabIndex = 21
        Me.ToolTip.SetToolTip(Me.btn_guardarcambios, "Guardar los cambios")
        Me.btn_guardarcambios.UseVisualStyleBackColor = True
        '
        'btn_nuevo
        '
        Me.btn_nuevo.Image = My.Resources.Resources.nuevo
        Me.btn_nuevo.Location = New System.Drawing.Point(88, 25)
        Me.btn_nuevo.Name = "btn_nuevo"
        Me.btn_nuevo.Size = New System.Drawing.Size(32, 32)
        Me.btn_nuevo.TabIndex = 20
        Me.ToolTip.SetToolTip(Me.btn_nuevo, "Nueva pregunta")
        Me.btn_nuevo.UseVisualStyleBackColor = True
        '
        'chk4
        '
        Me.chk4.AutoSize = True
        Me.chk4.Location = New System.Drawing.Point(611, 420)
        Me.chk4.Name = "chk4"
        Me.chk4.Size = New System.Drawing.Size(15, 14)
        Me.chk4.TabIndex = 15
        Me.chk4.UseVisualStyleBackColor = True
        '
        'chk3
        '
        Me.chk3.AutoSize = True
        Me.chk3.Location = New System.Drawing.Point(611, 344)
        Me.chk3.Name = "chk3"
        Me.chk3.Size = New System.Drawing.Size(15, 14)
        Me.chk3.TabIndex = 14
        Me.chk3.UseVisualStyleBackColor = True
        '
        'chk2
        '
        Me.chk2.AutoSize = True
        Me.chk2.Location = New System.Drawing.Point(611, 268)
        Me.chk2.Name = "chk2"
        Me.chk2.Size = New System.Drawing.Size(15, 14)
        Me.chk2.TabIndex = 13
        Me.chk2.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(605, 57)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(59, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "¿Correcta?"
        '
        'chk1
        '
        Me.chk1.AutoSize = True
        Me.chk1.Location = New System.Drawing.Point(611, 192)
        Me.chk1.Name = "chk1"
        Me.chk1.Size = New System.Drawing.Size(15, 14)
        Me.chk1.TabIndex = 11
        Me.chk1.UseVisualStyleBackColor = True
        '
        'cbo_id
        '
        Me.cbo_id.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbo_id.FormattingEnabled = True
        Me.cbo_id.Location = New System.Drawing.Point(15, 33)
        Me.cbo_id.Name = "cbo_id"
        Me.cbo_id.Size = New System.Drawing.Size(67, 21)
        Me.cbo_id.TabIndex = 10
        Me.cbo_id.Text = "id"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(12, 361)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(66, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Respuesta 4"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 285)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Respuesta 3"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 209)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(66, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Respuesta 2"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 133)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Respuesta 1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Pregunta"
        '
        'txt_resp4
        '
        Me.txt_resp4.BackColor = System.Drawing.Color.CadetBlue
        Me.txt_resp4.Location = New System.Drawing.Point(15, 377)
        Me.txt_resp4.Multiline = True
        Me.txt_resp4.Name = "txt_resp4"
        Me.txt_resp4.Size = New System.Drawing.Size(590, 57)
        Me.txt_resp4.TabIndex = 4
        '
        'txt_resp3
        '
        Me.txt_resp3.BackColor = System.Drawing.Color.CadetBlue
        Me.txt_resp3.Location = New System.Drawing.Point(15, 301)
        Me.txt_resp3.Multiline = True
        Me.txt_resp3.Name = "txt_resp3"
        Me.txt_resp3.Size = New System.Drawing.Size(590, 57)
        Me.txt_resp3.TabIndex = 3
        '
        'txt_resp2
        '
        Me.txt_resp2.BackColor = System.Drawing.Color.CadetBlue
        Me.txt_resp2.Location = New System.Drawing.Point(15, 225)
        Me.txt_resp2.Multiline = True
        Me.txt_resp2.Name = "txt_resp2"
        Me.txt_resp2.Size = New System.Drawing.Size(590, 57)
        Me.txt_resp2.TabIndex = 2
        '
        'txt_resp1
        '
        Me.txt_resp1.BackColor = System.Drawing.Color.CadetBlue
        Me.txt_resp1.Location = New System.Drawing.Point(15, 149)
        Me.txt_resp1.Multiline = True
        Me.txt_resp1.Name = "txt_resp1"
        Me.txt_resp1.Size = New System.Drawing.Size(590, 57)
        Me.txt_resp1.TabIndex = 1
        '
        'txt_pregunta
        '
        Me.txt_pregunta.BackColor = System.Drawing.Color.Tomato
        Me.txt_pregunta.Location = New System.Drawing.Point(15, 73)
        Me.txt_pregunta.Multiline = True
        Me.txt_pregunta.Name = "txt_pregunta"
        Me.txt_pregunta.Size = New System.Drawing.Size(590, 57)
        Me.txt_pregunta.TabIndex = 0
        '
        'TabI
        '
        Me.TabI.Controls.Add(Me.gp2_tipoI)
        Me.TabI.Location = New System.Drawing.Point(4, 25)
        Me.TabI.Name = "TabI"
        Me.TabI.Padding = New System.Windows.Forms.Padding(3)
        Me.TabI.Size = New System.Drawing.Size(679, 535)
        Me.TabI.TabIndex = 1
        Me.TabI.Text = "Tipo I"
        Me.TabI.UseVisualStyleBackColor = True
        '
        'gp2_tipoI
        '
        Me.gp2_tipoI.Controls.Add(Me.btn_nuevoI)
        Me.gp2_tipoI.Controls.Add(Me.btn_editarimagen)
        Me.gp2_tipoI.Controls.Add(Me.chk4I)
        Me.gp2_tipoI.Controls.Add(Me.chk3I)
        Me.gp2_tipoI.Controls.Add(Me.chk2I)
        Me.gp2_tipoI.Controls.Add(Me.chk1I)
        Me.gp2_tipoI.Controls.Add(Me.Label12)
        Me.gp2_tipoI.Controls.Add(Me.btn_guardarcambiosI)
        Me.gp2_tipoI.Controls.Add(Me.cbo_idI)
        Me.gp2_tipoI.Controls.Add(Me.btn_rutaI)
        Me.gp2_tipoI.Controls.Add(Me.lbl_ruta_imagenI)
        Me.gp2_tipoI.Controls.Add(Me.Label11)
        Me.gp2_tipoI.Controls.Add(Me.Label10)
        Me.gp2_tipoI.Controls.Add(Me.Label9)
        Me.gp2_tipoI.Controls.Add(Me.Label8)
        Me.gp2_tipoI.Controls.Add(Me.Label7)
        Me.gp2_tipoI.Controls.Add(Me.txt_resp4I)
        Me.gp2_tipoI.Controls.Add(Me.txt_resp3I)
        Me.gp2_tipoI.Controls.Add(Me.txt_resp2I)
        Me.gp2_tipoI.Controls.Add(Me.txt_resp1I)
        Me.gp2_tipoI.Controls.Add(Me.txt_preguntaI)
        Me.gp2_tipoI.Controls.Add(Me.pb_tipoI)
        Me.gp2_tipoI.Enabled = False
        Me.gp2_tipoI.Location = New System.Drawing.Point(11, 11)
        Me.gp2_tipoI.Name = "gp2_tipoI"
        Me.gp2_tipoI.Size = New System.Drawing.Size(660, 515)
        Me.gp2_tipoI.TabIndex = 25
        Me.gp2_tipoI.TabStop = False
        Me.gp2_tipoI.Text = "Pregunta Tipo I"
        Me.gp2_tipoI.Visible = False
        '
        'btn_nuevoI
        '
        Me.btn_nuevoI.Image = My.Resources.Resources.nuevo
        Me.btn_nuevoI.Location = New System.Drawing.Point(77, 237)
        Me.btn_nuevoI.Name = "btn_nuevoI"
        Me.btn_nuevoI.Size = New System.Drawing.Size(32, 32)
        Me.btn_nuevoI.TabIndex = 31
        Me.ToolTip.SetToolTip(Me.btn_nuevoI, "Nueva pregunta")
        Me.btn_nuevoI.UseVisualStyleBackColor = True
        '
        'btn_editarimagen
        '
        Me.btn_editarimagen.Image = My.Resources.Resources.captura
        Me.btn_editarimagen.Location = New System.Drawing.Point(602, 199)
        Me.btn_editarimagen.Name = "btn_editarimagen"
        Me.btn_editarimagen.Size = New System.Drawing.Size(32, 32)
        Me.btn_editarimagen.TabIndex = 30
        Me.ToolTip.SetToolTip(Me.btn_editarimagen, "Herramientas de imagen")
        Me.btn_editarimagen.UseVisualStyleBackColor = True
        '
        'chk4I
        '
        Me.chk4I.AutoSize = True
        Me.chk4I.Location = New System.Drawing.Point(602, 486)
        Me.chk4I.Name = "chk4I"
        Me.chk4I.Size = New System.Drawing.Size(15, 14)
        Me.chk4I.TabIndex = 29
        Me.chk4I.UseVisualStyleBackColor = True
        '
        'chk3I
        '
        Me.chk3I.AutoSize = True
        Me.chk3I.Location = New System.Drawing.Point(602, 446)
        Me.chk3I.Name = "chk3I"
        Me.chk3I.Size = New System.Drawing.Size(15, 14)
        Me.chk3I.TabIndex = 28
        Me.chk3I.UseVisualStyleBackColor = True
        '
        'chk2I
        '
        Me.chk2I.AutoSize = True
        Me.chk2I.Location = New System.Drawing.Point(602, 401)
        Me.chk2I.Name = "chk2I"
        Me.chk2I.Size = New System.Drawing.Size(15, 14)
        Me.chk2I.TabIndex = 27
        Me.chk2I.UseVisualStyleBackColor = True
        '
        'chk1I
        '
        Me.chk1I.AutoSize = True
        Me.chk1I.Location = New System.Drawing.Point(602, 356)
        Me.chk1I.Name = "chk1I"
        Me.chk1I.Size = New System.Drawing.Size(15, 14)
        Me.chk1I.TabIndex = 26
        Me.chk1I.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(599, 322)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(58, 13)
        Me.Label12.TabIndex = 25
        Me.Label12.Text = "¿Correcta?"
        '
        'btn_guardarcambiosI
        '
        Me.btn_guardarcambiosI.Enabled = False
        Me.btn_guardarcambiosI.Image = My.Resources.Resources.guardar
        Me.btn_guardarcambiosI.Location = New System.Drawing.Point(115, 237)
        Me.btn_guardarcambiosI.Name = "btn_guardarcambiosI"
        Me.btn_guardarcambiosI.Size = New System.Drawing.Size(32, 32)
        Me.btn_guardarcambiosI.TabIndex = 24
        Me.ToolTip.SetToolTip(Me.btn_guardarcambiosI, "Guardar los cambios")
        Me.btn_guardarcambiosI.UseVisualStyleBackColor = True
        '
        'cbo_idI
        '
        Me.cbo_idI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbo_idI.FormattingEnabled = True
        Me.cbo_idI.Location = New System.Drawing.Point(77, 210)
        Me.cbo_idI.Name = "cbo_idI"
        Me.cbo_idI.Size = New System.Drawing.Size(70, 21)
        Me.cbo_idI.TabIndex = 23
        Me.cbo_idI.Text = "id"
        '
        'btn_rutaI
        '
        Me.btn_rutaI.Image = My.Resources.Resources.imagen
        Me.btn_rutaI.Location = New System.Drawing.Point(602, 237)
        Me.btn_rutaI.Name = "btn_rutaI"
        Me.btn_rutaI.Size = New System.Drawing.Size(32, 32)
        Me.btn_rutaI.TabIndex = 22
        Me.ToolTip.SetToolTip(Me.btn_rutaI, "Cargar imagen externa")
        Me.btn_rutaI.UseVisualStyleBackColor = True
        '
        'lbl_ruta_imagenI
        '
        Me.lbl_ruta_imagenI.AutoSize = True
        Me.lbl_ruta_imagenI.Enabled = False
        Me.lbl_ruta_imagenI.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ruta_imagenI.Location = New System.Drawing.Point(153, 272)
        Me.lbl_ruta_imagenI.Name = "lbl_ruta_imagenI"
        Me.lbl_ruta_imagenI.Size = New System.Drawing.Size(65, 13)
        Me.lbl_ruta_imagenI.TabIndex = 11
        Me.lbl_ruta_imagenI.Text = "ruta_imagen"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(6, 457)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(66, 13)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "Respuesta 4"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(6, 412)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(66, 13)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "Respuesta 3"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(6, 367)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(66, 13)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "Respuesta 2"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(6, 322)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(66, 13)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Respuesta 1"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(6, 277)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(50, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Pregunta"
        '
        'txt_resp4I
        '
        Me.txt_resp4I.BackColor = System.Drawing.Color.CadetBlue
        Me.txt_resp4I.Location = New System.Drawing.Point(6, 472)
        Me.txt_resp4I.Multiline = True
        Me.txt_resp4I.Name = "txt_resp4I"
        Me.txt_resp4I.Size = New System.Drawing.Size(590, 28)
        Me.txt_resp4I.TabIndex = 5
        '
        'txt_resp3I
        '
        Me.txt_resp3I.BackColor = System.Drawing.Color.CadetBlue
        Me.txt_resp3I.Location = New System.Drawing.Point(6, 428)
        Me.txt_resp3I.Multiline = True
        Me.txt_resp3I.Name = "txt_resp3I"
        Me.txt_resp3I.Size = New System.Drawing.Size(590, 28)
        Me.txt_resp3I.TabIndex = 4
        '
        'txt_resp2I
        '
        Me.txt_resp2I.BackColor = System.Drawing.Color.CadetBlue
        Me.txt_resp2I.Location = New System.Drawing.Point(6, 383)
        Me.txt_resp2I.Multiline = True
        Me.txt_resp2I.Name = "txt_resp2I"
        Me.txt_resp2I.Size = New System.Drawing.Size(590, 28)
        Me.txt_resp2I.TabIndex = 3
        '
        'txt_resp1I
        '
        Me.txt_resp1I.BackColor = System.Drawing.Color.CadetBlue
        Me.txt_resp1I.Location = New System.Drawing.Point(6, 338)
        Me.txt_resp1I.Multiline = True
        Me.txt_resp1I.Name = "txt_resp1I"
        Me.txt_resp1I.Size = New System.Drawing.Size(590, 28)
        Me.txt_resp1I.TabIndex = 2
        '
        'txt_preguntaI
        '
        Me.txt_preguntaI.BackColor = System.Drawing.Color.Tomato
        Me.txt_preguntaI.Location = New System.Drawing.Point(6, 293)
        Me.txt_preguntaI.Multiline = True
        Me.txt_preguntaI.Name = "txt_preguntaI"
        Me.txt_preguntaI.Size = New System.Drawing.Size(590, 28)
        Me.txt_preguntaI.TabIndex = 1
        '
        'pb_tipoI
        '
        Me.pb_tipoI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pb_tipoI.Location = New System.Drawing.Point(156, 19)
        Me.pb_tipoI.Name = "pb_tipoI"
        Me.pb_tipoI.Size = New System.Drawing.Size(440, 250)
        Me.pb_tipoI.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pb_tipoI.TabIndex = 0
        Me.pb_tipoI.TabStop = False
        '
        'TabB
        '
        Me.TabB.Controls.Add(Me.GroupBox2)
        Me.TabB.Location = New System.Drawing.Point(4, 25)
        Me.TabB.Name = "TabB"
        Me.TabB.Size = New System.Drawing.Size(679, 535)
        Me.TabB.TabIndex = 2
        Me.TabB.Text = "Tipo B"
        Me.TabB.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btn_borrarimgB)
        Me.GroupBox2.Controls.Add(Me.btn_Sel_Img1)
        Me.GroupBox2.Controls.Add(Me.btn_Cap_Img1)
        Me.GroupBox2.Controls.Add(Me.TabControl2)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.txt_preguntaB)
        Me.GroupBox2.Controls.Add(Me.btn_nuevoB)
        Me.GroupBox2.Controls.Add(Me.btn_guardarcambiosB)
        Me.GroupBox2.Controls.Add(Me.cbo_tipoB)
        Me.GroupBox2.Enabled = False
        Me.GroupBox2.Location = New System.Drawing.Point(11, 11)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(668, 492)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Pregunta Tipo B"
        '
        'btn_borrarimgB
        '
        Me.btn_borrarimgB.Image = My.Resources.Resources.borrar
        Me.btn_borrarimgB.Location = New System.Drawing.Point(96, 64)
        Me.btn_borrarimgB.Name = "btn_borrarimgB"
        Me.btn_borrarimgB.Size = New System.Drawing.Size(32, 32)
        Me.btn_borrarimgB.TabIndex = 45
        Me.ToolTip.SetToolTip(Me.btn_borrarimgB, "Borrar la pestaña actual")
        Me.btn_borrarimgB.UseVisualStyleBackColor = True
        '
        'btn_Sel_Img1
        '
        Me.btn_Sel_Img1.Image = My.Resources.Resources.imagen
        Me.btn_Sel_Img1.Location = New System.Drawing.Point(58, 102)
        Me.btn_Sel_Img1.Name = "btn_Sel_Img1"
        Me.btn_Sel_Img1.Size = New System.Drawing.Size(32, 32)
        Me.btn_Sel_Img1.TabIndex = 44
        Me.ToolTip.SetToolTip(Me.btn_Sel_Img1, "Cargar imagen externa")
        Me.btn_Sel_Img1.UseVisualStyleBackColor = True
        '
        'btn_Cap_Img1
        '
        Me.btn_Cap_Img1.Image = My.Resources.Resources.captura
        Me.btn_Cap_Img1.Location = New System.Drawing.Point(20, 102)
        Me.btn_Cap_Img1.Name = "btn_Cap_Img1"
        Me.btn_Cap_Img1.Size = New System.Drawing.Size(32, 32)
        Me.btn_Cap_Img1.TabIndex = 43
        Me.ToolTip.SetToolTip(Me.btn_Cap_Img1, "Capturar tu propia imagen")
        Me.btn_Cap_Img1.UseVisualStyleBackColor = True
        '
        'TabControl2
        '
        Me.TabControl2.Appearance = System.Windows.Forms.TabAppearance.Buttons
        Me.TabControl2.Controls.Add(Me.Img1)
        Me.TabControl2.Controls.Add(Me.Img2)
        Me.TabControl2.Controls.Add(Me.Img3)
        Me.TabControl2.Controls.Add(Me.Img4)
        Me.TabControl2.Controls.Add(Me.Img5)
        Me.TabControl2.Controls.Add(Me.Img6)
        Me.TabControl2.Controls.Add(Me.Img7)
        Me.TabControl2.Controls.Add(Me.Img8)
        Me.TabControl2.Controls.Add(Me.Img9)
        Me.TabControl2.Controls.Add(Me.Img10)
        Me.TabControl2.Controls.Add(Me.Img11)
        Me.TabControl2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl2.Location = New System.Drawing.Point(20, 145)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(585, 341)
        Me.TabControl2.TabIndex = 36
        '
        'Img1
        '
        Me.Img1.Controls.Add(Me.lbl_cygImg1)
        Me.Img1.Controls.Add(Me.lbl_cypImg1)
        Me.Img1.Controls.Add(Me.lbl_cxgImg1)
        Me.Img1.Controls.Add(Me.lbl_cxpImg1)
        Me.Img1.Controls.Add(Me.lbl_Img1)
        Me.Img1.Controls.Add(Me.picImg1)
        Me.Img1.Location = New System.Drawing.Point(4, 24)
        Me.Img1.Name = "Img1"
        Me.Img1.Padding = New System.Windows.Forms.Padding(3)
        Me.Img1.Size = New System.Drawing.Size(577, 313)
        Me.Img1.TabIndex = 0
        Me.Img1.Text = "Img 1"
        Me.Img1.UseVisualStyleBackColor = True
        '
        'lbl_cygImg1
        '
        Me.lbl_cygImg1.AutoSize = True
        Me.lbl_cygImg1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_cygImg1.Location = New System.Drawing.Point(21, 111)
        Me.lbl_cygImg1.Name = "lbl_cygImg1"
        Me.lbl_cygImg1.Size = New System.Drawing.Size(62, 13)
        Me.lbl_cygImg1.TabIndex = 40
        Me.lbl_cygImg1.Text = "lbl_cygImg1"
        '
        'lbl_cypImg1
        '
        Me.lbl_cypImg1.AutoSize = True
        Me.lbl_cypImg1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_cypImg1.Location = New System.Drawing.Point(21, 88)
        Me.lbl_cypImg1.Name = "lbl_cypImg1"
        Me.lbl_cypImg1.Size = New System.Drawing.Size(62, 13)
        Me.lbl_cypImg1.TabIndex = 39
        Me.lbl_cypImg1.Text = "lbl_cypImg1"
        '
        'lbl_cxgImg1
        '
        Me.lbl_cxgImg1.AutoSize = True
        Me.lbl_cxgImg1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_cxgImg1.Location = New System.Drawing.Point(21, 64)
        Me.lbl_cxgImg1.Name = "lbl_cxgImg1"
        Me.lbl_cxgImg1.Size = New System.Drawing.Size(62, 13)
        Me.lbl_cxgImg1.TabIndex = 38
        Me.lbl_cxgImg1.Text = "lbl_cxgImg1"
        '
        'lbl_cxpImg1
        '
        Me.lbl_cxpImg1.AutoSize = True
        Me.lbl_cxpImg1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_cxpImg1.Location = New System.Drawing.Point(21, 39)
        Me.lbl_cxpImg1.Name = "lbl_cxpImg1"
        Me.lbl_cxpImg1.Size = New System.Drawing.Size(62, 13)
        Me.lbl_cxpImg1.TabIndex = 37
        Me.lbl_cxpImg1.Text = "lbl_cxpImg1"
        '
        'lbl_Img1
        '
        Me.lbl_Img1.AutoSize = True
        Me.lbl_Img1.Enabled = False
        Me.lbl_Img1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Img1.Location = New System.Drawing.Point(86, 292)
        Me.lbl_Img1.Name = "lbl_Img1"
        Me.lbl_Img1.Size = New System.Drawing.Size(46, 13)
        Me.lbl_Img1.TabIndex = 36
        Me.lbl_Img1.Text = "lbl_Img1"
        '
        'picImg1
        '
        Me.picImg1.Location = New System.Drawing.Point(89, 39)
        Me.picImg1.Margin = New System.Windows.Forms.Padding(0)
        Me.picImg1.Name = "picImg1"
        Me.picImg1.Size = New System.Drawing.Size(440, 250)
        Me.picImg1.TabIndex = 0
        Me.picImg1.TabStop = False
        '
        'Img2
        '
        Me.Img2.Controls.Add(Me.lbl_cygImg2)
        Me.Img2.Controls.Add(Me.lbl_cypImg2)
        Me.Img2.Controls.Add(Me.lbl_cxgImg2)
        Me.Img2.Controls.Add(Me.lbl_cxpImg2)
        Me.Img2.Controls.Add(Me.lbl_Img2)
        Me.Img2.Controls.Add(Me.picImg2)
        Me.Img2.Location = New System.Drawing.Point(4, 24)
        Me.Img2.Name = "Img2"
        Me.Img2.Padding = New System.Windows.Forms.Padding(3)
        Me.Img2.Size = New System.Drawing.Size(577, 313)
        Me.Img2.TabIndex = 1
        Me.Img2.Text = "Img 2"
        Me.Img2.UseVisualStyleBackColor = True
        '
        'lbl_cygImg2
        '
        Me.lbl_cygImg2.AutoSize = True
        Me.lbl_cygImg2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_cygImg2.Location = New System.Drawing.Point(21, 111)
        Me.lbl_cygImg2.Name = "lbl_cygImg2"
        Me.lbl_cygImg2.Size = New System.Drawing.Size(62, 13)
        Me.lbl_cygImg2.TabIndex = 45
        Me.lbl_cygImg2.Text = "lbl_cygImg2"
        '
        'lbl_cypImg2
        '
        Me.lbl_cypImg2.AutoSize = True
        Me.lbl_cypImg2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_cypImg2.Location = New System.Drawing.Point(21, 88)
        Me.lbl_cypImg2.Name = "lbl_cypImg2"
        Me.lbl_cypImg2.Size = New System.Drawing.Size(62, 13)
        Me.lbl_cypImg2.TabIndex = 44
        Me.lbl_cypImg2.Text = "lbl_cypImg2"
        '
        'lbl_cxgImg2
        '
        Me.lbl_cxgImg2.AutoSize = True
        Me.lbl_cxgImg2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_cxgImg2.Location = New System.Drawing.Point(21, 64)
        Me.lbl_cxgImg2.Name = "lbl_cxgImg2"
        Me.lbl_cxgImg2.Size = New System.Drawing.Size(62, 13)
        Me.lbl_cxgImg2.TabIndex = 43
        Me.lbl_cxgImg2.Text = "lbl_cxgImg2"
        '
        'lbl_cxpImg2
        '
        Me.lbl_cxpImg2.AutoSize = True
        Me.lbl_cxpImg2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_cxpImg2.Location = New System.Drawing.Point(21, 39)
        Me.lbl_cxpImg2.Name = "lbl_cxpImg2"
        Me.lbl_cxpImg2.Size = New System.Drawing.Size(62, 13)
        Me.lbl_cxpImg2.TabIndex = 42
        Me.lbl_cxpImg2.Text = "lbl_cxpImg2"
        '
        'lbl_Img2
        '
        Me.lbl_Img2.AutoSize = True
        Me.lbl_Img2.Enabled = False
        Me.lbl_Img2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Img2.Location = New System.Drawing.Point(86, 292)
        Me.lbl_Img2.Name = "lbl_Img2"
        Me.lbl_Img2.Size = New System.Drawing.Size(46, 13)
        Me.lbl_Img2.TabIndex = 41
        Me.lbl_Img2.Text = "lbl_Img2"
        '
        'picImg2
        '
        Me.picImg2.Location = New System.Drawing.Point(89, 39)
        Me.picImg2.Name = "picImg2"
        Me.picImg2.Size = New System.Drawing.Size(440, 250)
        Me.picImg2.TabIndex = 1
        Me.picImg2.TabStop = False
        '
        'Img3
        '
        Me.Img3.Controls.Add(Me.lbl_cygImg3)
        Me.Img3.Controls.Add(Me.lbl_cypImg3)
        Me.Img3.Controls.Add(Me.lbl_cxgImg3)
        Me.Img3.Controls.Add(Me.lbl_cxpImg3)
        Me.Img3.Controls.Add(Me.lbl_Img3)
        Me.Img3.Controls.Add(Me.picImg3)
        Me.Img3.Location = New System.Drawing.Point(4, 24)
        Me.Img3.Name = "Img3"
        Me.Img3.Size = New System.Drawing.Size(577, 313)
        Me.Img3.TabIndex = 2
        Me.Img3.Text = "Img 3"
        Me.Img3.UseVisualStyleBackColor = True
        '
        'lbl_cygImg3
        '
        Me.lbl_cygImg3.AutoSize = True
        Me.lbl_cygImg3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_cygImg3.Location = New System.Drawing.Point(21, 111)
        Me.lbl_cygImg3.Name = "lbl_cygImg3"
        Me.lbl_cygImg3.Size = New System.Drawing.Size(62, 13)
        Me.lbl_cygImg3.TabIndex = 50
        Me.lbl_cygImg3.Text = "lbl_cygImg3"
        '
        'lbl_cypImg3
        '
        Me.lbl_cypImg3.AutoSize = True
        Me.lbl_cypImg3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_cypImg3.Location = New System.Drawing.Point(21, 88)
        Me.lbl_cypImg3.Name = "lbl_cypImg3"
        Me.lbl_cypImg3.Size = New System.Drawing.Size(62, 13)
        Me.lbl_cypImg3.TabIndex = 49
        Me.lbl_cypImg3.Text = "lbl_cypImg3"
        '
        'lbl_cxgImg3
        '
        Me.lbl_cxgImg3.AutoSize = True
        Me.lbl_cxgImg3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_cxgImg3.Location = New System.Drawing.Point(21, 64)
        Me.lbl_cxgImg3.Name = "lbl_cxgImg3"
        Me.lbl_cxgImg3.Size = New System.Drawing.Size(62, 13)
        Me.lbl_cxgImg3.TabIndex = 48
        Me.lbl_cxgImg3.Text = "lbl_cxgImg3"
        '
        'lbl_cxpImg3
        '
        Me.lbl_cxpImg3.AutoSize = True
        Me.lbl_cxpImg3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_cxpImg3.Location = New System.Drawing.Point(21, 39)
        Me.lbl_cxpImg3.Name = "lbl_cxpImg3"
        Me.lbl_cxpImg3.Size = New System.Drawing.Size(62, 13)
        Me.lbl_cxpImg3.TabIndex = 47
        Me.lbl_cxpImg3.Text = "lbl_cxpImg3"
        '
        'lbl_Img3
        '
        Me.lbl_Img3.AutoSize = True
        Me.lbl_Img3.Enabled = False
        Me.lbl_Img3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Img3.Location = New System.Drawing.Point(86, 292)
        Me.lbl_Img3.Name = "lbl_Img3"
        Me.lbl_Img3.Size = New System.Drawing.Size(46, 13)
        Me.lbl_Img3.TabIndex = 46
        Me.lbl_Img3.Text = "lbl_Img3"
        '
        'picImg3
        '
        Me.picImg3.Location = New System.Drawing.Point(89, 39)
        Me.picImg3.Name = "picImg3"
        Me.picImg3.Size = New System.Drawing.Size(440, 250)
        Me.picImg3.TabIndex = 1
        Me.picImg3.TabStop = False
        '
        'Img4
        '
        Me.Img4.Controls.Add(Me.lbl_cygImg4)
        Me.Img4.Controls.Add(Me.lbl_cypImg4)
        Me.Img4.Controls.Add(Me.lbl_cxgImg4)
        Me.Img4.Controls.Add(Me.lbl_cxpImg4)
        Me.Img4.Controls.Add(Me.lbl_Img4)
        Me.Img4.Controls.Add(Me.picImg4)
        Me.Img4.Location = New System.Drawing.Point(4, 24)
        Me.Img4.Name = "Img4"
        Me.Img4.Size = New System.Drawing.Size(577, 313)
        Me.Img4.TabIndex = 3
        Me.Img4.Text = "Img 4"
        Me.Img4.UseVisualStyleBackColor = True
        '
        'lbl_cygImg4
        '
        Me.lbl_cygImg4.AutoSize = True
        Me.lbl_cygImg4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_cygImg4.Location = New System.Drawing.Point(21, 111)
        Me.lbl_cygImg4.Name = "lbl_cygImg4"
        Me.lbl_cygImg4.Size = New System.Drawing.Size(62, 13)
        Me.lbl_cygImg4.TabIndex = 50
        Me.lbl_cygImg4.Text = "lbl_cygImg4"
        '
        'lbl_cypImg4
        '
        Me.lbl_cypImg4.AutoSize = True
        Me.lbl_cypImg4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_cypImg4.Location = New System.Drawing.Point(21, 88)
        Me.lbl_cypImg4.Name = "lbl_cypImg4"
        Me.lbl_cypImg4.Size = New System.Drawing.Size(62, 13)
        Me.lbl_cypImg4.TabIndex = 49
        Me.lbl_cypImg4.Text = "lbl_cypImg4"
        '
        'lbl_cxgImg4
        '
        Me.lbl_cxgImg4.AutoSize = True
        Me.lbl_cxgImg4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_cxgImg4.Location = New System.Drawing.Point(21, 64)
        Me.lbl_cxgImg4.Name = "lbl_cxgImg4"
        Me.lbl_cxgImg4.Size = New System.Drawing.Size(62, 13)
        Me.lbl_cxgImg4.TabIndex = 48
        Me.lbl_cxgImg4.Text = "lbl_cxgImg4"
        '
        'lbl_cxpImg4
        '
        Me.lbl_cxpImg4.AutoSize = True
        Me.lbl_cxpImg4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_cxpImg4.Location = New System.Drawing.Point(21, 39)
        Me.lbl_cxpImg4.Name = "lbl_cxpImg4"
        Me.lbl_cxpImg4.Size = New System.Drawing.Size(62, 13)
        Me.lbl_cxpImg4.TabIndex = 47
        Me.lbl_cxpImg4.Text = "lbl_cxpImg4"
        '
        'lbl_Img4
        '
        Me.lbl_Img4.AutoSize = True
        Me.lbl_Img4.Enabled = False
        Me.lbl_Img4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Img4.Location = New System.Drawing.Point(86, 292)
        Me.lbl_Img4.Name = "lbl_Img4"
        Me.lbl_Img4.Size = New System.Drawing.Size(46, 13)
        Me.lbl_Img4.TabIndex = 46
        Me.lbl_Img4.Text = "lbl_Img4"
        '
        'picImg4
        '
        Me.picImg4.Location = New System.Drawing.Point(89, 39)
        Me.picImg4.Name = "picImg4"
        Me.picImg4.Size = New System.Drawing.Size(440, 250)
        Me.picImg4.TabIndex = 1
        Me.picImg4.TabStop = False
        '
        'Img5
        '
        Me.Img5.Controls.Add(Me.lbl_cygImg5)
        Me.Img5.Controls.Add(Me.lbl_cypImg5)
        Me.Img5.Controls.Add(Me.lbl_cxgImg5)
        Me.Img5.Controls.Add(Me.lbl_cxpImg5)
        Me.Img5.Controls.Add(Me.lbl_Img5)
        Me.Img5.Controls.Add(Me.picImg5)
        Me.Img5.Location = New System.Drawing.Point(4, 24)
        Me.Img5.Name = "Img5"
        Me.Img5.Size = New System.Drawing.Size(577, 313)
        Me.Img5.TabIndex = 4
        Me.Img5.Text = "Img 5"
        Me.Img5.UseVisualStyleBackColor = True
        '
        'lbl_cygImg5
        '
        Me.lbl_cygImg5.AutoSize = True
        Me.lbl_cygImg5.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_cygImg5.Location = New System.Drawing.Point(21, 111)
        Me.lbl_cygImg5.Name = "lbl_cygImg5"
        Me.lbl_cygImg5.Size = New System.Drawing.Size(62, 13)
        Me.lbl_cygImg5.TabIndex = 50
        Me.lbl_cygImg5.Text = "lbl_cygImg5"
        '
        'lbl_cypImg5
        '
        Me.lbl_cypImg5.AutoSize = True
        Me.lbl_cypImg5.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_cypImg5.Location = New System.Drawing.Point(21, 88)
        Me.lbl_cypImg5.Name = "lbl_cypImg5"
        Me.lbl_cypImg5.Size = New System.Drawing.Size(62, 13)
        Me.lbl_cypImg5.TabIndex = 49
        Me.lbl_cypImg5.Text = "lbl_cypImg5"
        '
        'lbl_cxgImg5
        '
        Me.lbl_cxgImg5.AutoSize = True
        Me.lbl_cxgImg5.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_cxgImg5.Location = New System.Drawing.Point(21, 64)
        Me.lbl_cxgImg5.Name = "lbl_cxgImg5"
        Me.lbl_cxgImg5.Size = New System.Drawing.Size(62, 13)
        Me.lbl_cxgImg5.TabIndex = 48
        Me.lbl_cxgImg5.Text = "lbl_cxgImg5"
        '
        'lbl_cxpImg5
        '
        Me.lbl_cxpImg5.AutoSize = True
        Me.lbl_cxpImg5.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_cxpImg5.Location = New System.Drawing.Point(21, 39)
        Me.lbl_cxpImg5.Name = "lbl_cxpImg5"
        Me.lbl_cxpImg5.Size = New System.Drawing.Size(62, 13)
        Me.lbl_cxpImg5.TabIndex = 47
        Me.lbl_cxpImg5.Text = "lbl_cxpImg5"
        '
        'lbl_Img5
        '
        Me.lbl_Img5.AutoSize = True
        Me.lbl_Img5.Enabled = False
        Me.lbl_Img5.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Img5.Location = New System.Drawing.Point(86, 292)
        Me.lbl_Img5.Name = "lbl_Img5"
        Me.lbl_Img5.Size = New System.Drawing.Size(46, 13)
        Me.lbl_Img5.TabIndex = 46
        Me.lbl_Img5.Text = "lbl_Img5"
        '
        'picImg5
        '
        Me.picImg5.Location = New System.Drawing.Point(89, 39)
        Me.picImg5.Name = "picImg5"
        Me.picImg5.Size = New System.Drawing.Size(440, 250)
        Me.picImg5.TabIndex = 1
        Me.picImg5.TabStop = False
        '
        'Img6
        '
        Me.Img6.Controls.Add(Me.lbl_cygImg6)
        Me.Img6.Controls.Add(Me.lbl_cypImg6)
        Me.Img6.Controls.Add(Me.lbl_cxgImg6)
        Me.Img6.Controls.Add(Me.lbl_cxpImg6)
        Me.Img6.Controls.Add(Me.lbl_Img6)
        Me.Img6.Controls.Add(Me.picImg6)
        Me.Img6.Location = New System.Drawing.Point(4, 24)
        Me.Img6.Name = "Img6"
        Me.Img6.Size = New System.Drawing.Size(577, 313)
        Me.Img6.TabIndex = 5
        Me.Img6.Text = "Img 6"
        Me.Img6.UseVisualStyleBackColor = True
        '
        'lbl_cygImg6
        '
        Me.lbl_cygImg6.AutoSize = True
        Me.lbl_cygImg6.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_cygImg6.Location = New System.Drawing.Point(21, 111)
        Me.lbl_cygImg6.Name = "lbl_cygImg6"
        Me.lbl_cygImg6.Size = New System.Drawing.Size(45, 13)
        Me.lbl_cygImg6.TabIndex = 50
        Me.lbl_cygImg6.Text = "Label31"
        '
        'lbl_cypImg6
        '
        Me.lbl_cypImg6.AutoSize = True
        Me.lbl_cypImg6.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_cypImg6.Location = New System.Drawing.Point(21, 88)
        Me.lbl_cypImg6.Name = "lbl_cypImg6"
        Me.lbl_cypImg6.Size = New System.Drawing.Size(45, 13)
        Me.lbl_cypImg6.TabIndex = 49
        Me.lbl_cypImg6.Text = "Label32"
        '
        'lbl_cxgImg6
        '
        Me.lbl_cxgImg6.AutoSize = True
        Me.lbl_cxgImg6.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_cxgImg6.Location = New System.Drawing.Point(21, 64)
        Me.lbl_cxgImg6.Name = "lbl_cxgImg6"
        Me.lbl_cxgImg6.Size = New System.Drawing.Size(62, 13)
        Me.lbl_cxgImg6.TabIndex = 48
        Me.lbl_cxgImg6.Text = "lbl_cxgImg6"
        '
        'lbl_cxpImg6
        '
        Me.lbl_cxpImg6.AutoSize = True
        Me.lbl_cxpImg6.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_cxpImg6.Location = New System.Drawing.Point(21, 39)
        Me.lbl_cxpImg6.Name = "lbl_cxpImg6"
        Me.lbl_cxpImg6.Size = New System.Drawing.Size(62, 13)
        Me.lbl_cxpImg6.TabIndex = 47
        Me.lbl_cxpImg6.Text = "lbl_cxpImg6"
        '
        'lbl_Img6
        '
        Me.lbl_Img6.AutoSize = True
        Me.lbl_Img6.Enabled = False
        Me.lbl_Img6.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Img6.Location = New System.Drawing.Point(86, 292)
        Me.lbl_Img6.Name = "lbl_Img6"
        Me.lbl_Img6.Size = New System.Drawing.Size(45, 13)
        Me.lbl_Img6.TabIndex = 46
        Me.lbl_Img6.Text = "Label35"
        '
        'picImg6
        '
        Me.picImg6.Location = New System.Drawing.Point(89, 39)
        Me.picImg6.Name = "picImg6"
        Me.picImg6.Size = New System.Drawing.Size(440, 250)
        Me.picImg6.TabIndex = 1
        Me.picImg6.TabStop = False
        '
        'Img7
        '
        Me.Img7.Controls.Add(Me.lbl_cygImg7)
        Me.Img7.Controls.Add(Me.lbl_cypImg7)
        Me.Img7.Controls.Add(Me.lbl_cxgImg7)
        Me.Img7.Controls.Add(Me.lbl_cxpImg7)
        Me.Img7.Controls.Add(Me.lbl_Img7)
        Me.Img7.Controls.Add(Me.picImg7)
        Me.Img7.Location = New System.Drawing.Point(4, 24)
        Me.Img7.Name = "Img7"
        Me.Img7.Size = New System.Drawing.Size(577, 313)
        Me.Img7.TabIndex = 6
        Me.Img7.Text = "Img 7"
        Me.Img7.UseVisualStyleBackColor = True
        '
        'lbl_cygImg7
        '
        Me.lbl_cygImg7.AutoSize = True
        Me.lbl_cygImg7.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_cygImg7.Location = New System.Drawing.Point(21, 111)
        Me.lbl_cygImg7.Name = "lbl_cygImg7"
        Me.lbl_cygImg7.Size = New System.Drawing.Size(45, 13)
        Me.lbl_cygImg7.TabIndex = 50
        Me.lbl_cygImg7.Text = "Label36"
        '
        'lbl_cypImg7
        '
        Me.lbl_cypImg7.AutoSize = True
        Me.lbl_cypImg7.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_cypImg7.Location = New System.Drawing.Point(21, 88)
        Me.lbl_cypImg7.Name = "lbl_cypImg7"
        Me.lbl_cypImg7.Size = New System.Drawing.Size(45, 13)
        Me.lbl_cypImg7.TabIndex = 49
        Me.lbl_cypImg7.Text = "Label37"
        '
        'lbl_cxgImg7
        '
        Me.lbl_cxgImg7.AutoSize = True
        Me.lbl_cxgImg7.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_cxgImg7.Location = New System.Drawing.Point(21, 64)
        Me.lbl_cxgImg7.Name = "lbl_cxgImg7"
        Me.lbl_cxgImg7.Size = New System.Drawing.Size(62, 13)
        Me.lbl_cxgImg7.TabIndex = 48
        Me.lbl_cxgImg7.Text = "lbl_cxgImg7"
        '
        'lbl_cxpImg7
        '
        Me.lbl_cxpImg7.AutoSize = True
        Me.lbl_cxpImg7.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_cxpImg7.Location = New System.Drawing.Point(21, 39)
        Me.lbl_cxpImg7.Name = "lbl_cxpImg7"
        Me.lbl_cxpImg7.Size = New System.Drawing.Size(62, 13)
        Me.lbl_cxpImg7.TabIndex = 47
        Me.lbl_cxpImg7.Text = "lbl_cxpImg7"
        '
        'lbl_Img7
        '
        Me.lbl_Img7.AutoSize = True
        Me.lbl_Img7.Enabled = False
        Me.lbl_Img7.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Img7.Location = New System.Drawing.Point(86, 292)
        Me.lbl_Img7.Name = "lbl_Img7"
        Me.lbl_Img7.Size = New System.Drawing.Size(45, 13)
        Me.lbl_Img7.TabIndex = 46
        Me.lbl_Img7.Text = "Label40"
        '
        'picImg7
        '
        Me.picImg7.Location = New System.Drawing.Point(89, 39)
        Me.picImg7.Name = "picImg7"
        Me.picImg7.Size = New System.Drawing.Size(440, 250)
        Me.picImg7.TabIndex = 1
        Me.picImg7.TabStop = False
        '
        'Img8
        '
        Me.Img8.Controls.Add(Me.lbl_cygImg8)
        Me.Img8.Controls.Add(Me.lbl_cypImg8)
        Me.Img8.Controls.Add(Me.lbl_cxgImg8)
        Me.Img8.Controls.Add(Me.lbl_cxpImg8)
        Me.Img8.Controls.Add(Me.lbl_Img8)
        Me.Img8.Controls.Add(Me.picImg8)
        Me.Img8.Location = New System.Drawing.Point(4, 24)
        Me.Img8.Name = "Img8"
        Me.Img8.Size = New System.Drawing.Size(577, 313)
        Me.Img8.TabIndex = 7
        Me.Img8.Text = "Img 8"
        Me.Img8.UseVisualStyleBackColor = True
        '
        'lbl_cygImg8
        '
        Me.lbl_cygImg8.AutoSize = True
        Me.lbl_cygImg8.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_cygImg8.Location = New System.Drawing.Point(21, 111)
        Me.lbl_cygImg8.Name = "lbl_cygImg8"
        Me.lbl_cygImg8.Size = New System.Drawing.Size(45, 13)
        Me.lbl_cygImg8.TabIndex = 50
        Me.lbl_cygImg8.Text = "Label41"
        '
        'lbl_cypImg8
        '
        Me.lbl_cypImg8.AutoSize = True
        Me.lbl_cypImg8.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_cypImg8.Location = New System.Drawing.Point(21, 88)
        Me.lbl_cypImg8.Name = "lbl_cypImg8"
        Me.lbl_cypImg8.Size = New System.Drawing.Size(45, 13)
        Me.lbl_cypImg8.TabIndex = 49
        Me.lbl_cypImg8.Text = "Label42"
        '
        'lbl_cxgImg8
        '
        Me.lbl_cxgImg8.AutoSize = True
        Me.lbl_cxgImg8.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_cxgImg8.Location = New System.Drawing.Point(21, 64)
        Me.lbl_cxgImg8.Name = "lbl_cxgImg8"
        Me.lbl_cxgImg8.Size = New System.Drawing.Size(62, 13)
        Me.lbl_cxgImg8.TabIndex = 48
        Me.lbl_cxgImg8.Text = "lbl_cxgImg8"
        '
        'lbl_cxpImg8
        '
        Me.lbl_cxpImg8.AutoSize = True
        Me.lbl_cxpImg8.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_cxpImg8.Location = New System.Drawing.Point(21, 39)
        Me.lbl_cxpImg8.Name = "lbl_cxpImg8"
        Me.lbl_cxpImg8.Size = New System.Drawing.Size(62, 13)
        Me.lbl_cxpImg8.TabIndex = 47
        Me.lbl_cxpImg8.Text = "lbl_cxpImg8"
        '
        'lbl_Img8
        '
        Me.lbl_Img8.AutoSize = True
        Me.lbl_Img8.Enabled = False
        Me.lbl_Img8.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Img8.Location = New System.Drawing.Point(86, 292)
        Me.lbl_Img8.Name = "lbl_Img8"
        Me.lbl_Img8.Size = New System.Drawing.Size(45, 13)
        Me.lbl_Img8.TabIndex = 46
        Me.lbl_Img8.Text = "Label45"
        '
        'picImg8
        '
        Me.picImg8.Location = New System.Drawing.Point(89, 39)
        Me.picImg8.Name = "picImg8"
        Me.picImg8.Size = New System.Drawing.Size(440, 250)
        Me.picImg8.TabIndex = 1
        Me.picImg8.TabStop = False
        '
        'Img9
        '
        Me.Img9.Controls.Add(Me.lbl_cygImg9)
        Me.Img9.Controls.Add(Me.lbl_cypImg9)
        Me.Img9.Controls.Add(Me.lbl_cxgImg9)
        Me.Img9.Controls.Add(Me.lbl_cxpImg9)
        Me.Img9.Controls.Add(Me.lbl_Img9)
        Me.Img9.Controls.Add(Me.picImg9)
        Me.Img9.Location = New System.Drawing.Point(4, 24)
        Me.Img9.Name = "Img9"
        Me.Img9.Size = New System.Drawing.Size(577, 313)
        Me.Img9.TabIndex = 8
        Me.Img9.Text = "Img 9"
        Me.Img9.UseVisualStyleBackColor = True
        '
        'lbl_cygImg9
        '
        Me.lbl_cygImg9.AutoSize = True
        Me.lbl_cygImg9.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_cygImg9.Location = New System.Drawing.Point(21, 111)
        Me.lbl_cygImg9.Name = "lbl_cygImg9"
        Me.lbl_cygImg9.Size = New System.Drawing.Size(45, 13)
        Me.lbl_cygImg9.TabIndex = 50
        Me.lbl_cygImg9.Text = "Label46"
        '
        'lbl_cypImg9
        '
        Me.lbl_cypImg9.AutoSize = True
        Me.lbl_cypImg9.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_cypImg9.Location = New System.Drawing.Point(21, 88)
        Me.lbl_cypImg9.Name = "lbl_cypImg9"
        Me.lbl_cypImg9.Size = New System.Drawing.Size(45, 13)
        Me.lbl_cypImg9.TabIndex = 49
        Me.lbl_cypImg9.Text = "Label47"
        '
        'lbl_cxgImg9
        '
        Me.lbl_cxgImg9.AutoSize = True
        Me.lbl_cxgImg9.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_cxgImg9.Location = New System.Drawing.Point(21, 64)
        Me.lbl_cxgImg9.Name = "lbl_cxgImg9"
        Me.lbl_cxgImg9.Size = New System.Drawing.Size(62, 13)
        Me.lbl_cxgImg9.TabIndex = 48
        Me.lbl_cxgImg9.Text = "lbl_cxgImg9"
        '
        'lbl_cxpImg9
        '
        Me.lbl_cxpImg9.AutoSize = True
        Me.lbl_cxpImg9.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_cxpImg9.Location = New System.Drawing.Point(21, 39)
        Me.lbl_cxpImg9.Name = "lbl_cxpImg9"
        Me.lbl_cxpImg9.Size = New System.Drawing.Size(62, 13)
        Me.lbl_cxpImg9.TabIndex = 47
        Me.lbl_cxpImg9.Text = "lbl_cxpImg9"
        '
        'lbl_Img9
        '
        Me.lbl_Img9.AutoSize = True
        Me.lbl_Img9.Enabled = False
        Me.lbl_Img9.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Img9.Location = New System.Drawing.Point(86, 292)
        Me.lbl_Img9.Name = "lbl_Img9"
        Me.lbl_Img9.Size = New System.Drawing.Size(45, 13)
        Me.lbl_Img9.TabIndex = 46
        Me.lbl_Img9.Text = "Label50"
        '
        'picImg9
        '
        Me.picImg9.Location = New System.Drawing.Point(89, 39)
        Me.picImg9.Name = "picImg9"
        Me.picImg9.Size = New System.Drawing.Size(440, 250)
        Me.picImg9.TabIndex = 1
        Me.picImg9.TabStop = False
        '
        'Img10
        '
        Me.Img10.Controls.Add(Me.lbl_cygImg10)
        Me.Img10.Controls.Add(Me.lbl_cypImg10)
        Me.Img10.Controls.Add(Me.lbl_cxgImg10)
        Me.Img10.Controls.Add(Me.lbl_cxpImg10)
        Me.Img10.Controls.Add(Me.lbl_Img10)
        Me.Img10.Controls.Add(Me.picImg10)
        Me.Img10.Location = New System.Drawing.Point(4, 24)
        Me.Img10.Name = "Img10"
        Me.Img10.Size = New System.Drawing.Size(577, 313)
        Me.Img10.TabIndex = 9
        Me.Img10.Text = "Img 10"
        Me.Img10.UseVisualStyleBackColor = True
        '
        'lbl_cygImg10
        '
        Me.lbl_cygImg10.AutoSize = True
        Me.lbl_cygImg10.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_cygImg10.Location = New System.Drawing.Point(21, 111)
        Me.lbl_cygImg10.Name = "lbl_cygImg10"
        Me.lbl_cygImg10.Size = New System.Drawing.Size(45, 13)
        Me.lbl_cygImg10.TabIndex = 50
        Me.lbl_cygImg10.Text = "Label51"
        '
        'lbl_cypImg10
        '
        Me.lbl_cypImg10.AutoSize = True
        Me.lbl_cypImg10.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_cypImg10.Location = New System.Drawing.Point(21, 88)
        Me.lbl_cypImg10.Name = "lbl_cypImg10"
        Me.lbl_cypImg10.Size = New System.Drawing.Size(45, 13)
        Me.lbl_cypImg10.TabIndex = 49
        Me.lbl_cypImg10.Text = "Label52"
        '
        'lbl_cxgImg10
        '
        Me.lbl_cxgImg10.AutoSize = True
        Me.lbl_cxgImg10.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_cxgImg10.Location = New System.Drawing.Point(21, 64)
        Me.lbl_cxgImg10.Name = "lbl_cxgImg10"
        Me.lbl_cxgImg10.Size = New System.Drawing.Size(68, 13)
        Me.lbl_cxgImg10.TabIndex = 48
        Me.lbl_cxgImg10.Text = "lbl_cxgImg10"
        '
        'lbl_cxpImg10
        '
        Me.lbl_cxpImg10.AutoSize = True
        Me.lbl_cxpImg10.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_cxpImg10.Location = New System.Drawing.Point(21, 39)
        Me.lbl_cxpImg10.Name = "lbl_cxpImg10"
        Me.lbl_cxpImg10.Size = New System.Drawing.Size(68, 13)
        Me.lbl_cxpImg10.TabIndex = 47
        Me.lbl_cxpImg10.Text = "lbl_cxpImg10"
        '
        'lbl_Img10
        '
        Me.lbl_Img10.AutoSize = True
        Me.lbl_Img10.Enabled = False
        Me.lbl_Img10.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Img10.Location = New System.Drawing.Point(86, 292)
        Me.lbl_Img10.Name = "lbl_Img10"
        Me.lbl_Img10.Size = New System.Drawing.Size(45, 13)
        Me.lbl_Img10.TabIndex = 46
        Me.lbl_Img10.Text = "Label55"
        '
        'picImg10
        '
        Me.picImg10.Location = New System.Drawing.Point(89, 39)
        Me.picImg10.Name = "picImg10"
        Me.picImg10.Size = New System.Drawing.Size(440, 250)
        Me.picImg10.TabIndex = 1
        Me.picImg10.TabStop = False
        '
        'Img11
        '
        Me.Img11.Controls.Add(Me.lbl_cygImg11)
        Me.Img11.Controls.Add(Me.lbl_cypImg11)
        Me.Img11.Controls.Add(Me.lbl_cxgImg11)
        Me.Img11.Controls.Add(Me.lbl_cxpImg11)
        Me.Img11.Controls.Add(Me.lbl_Img11)
        Me.Img11.Controls.Add(Me.picImg11)
        Me.Img11.Location = New System.Drawing.Point(4, 24)
        Me.Img11.Name = "Img11"
        Me.Img11.Size = New System.Drawing.Size(577, 313)
        Me.Img11.TabIndex = 10
        Me.Img11.Text = "Img 11"
        Me.Img11.UseVisualStyleBackColor = True
        '
        'lbl_cygImg11
        '
        Me.lbl_cygImg11.AutoSize = True
        Me.lbl_cygImg11.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_cygImg11.Location = New System.Drawing.Point(21, 111)
        Me.lbl_cygImg11.Name = "lbl_cygImg11"
        Me.lbl_cygImg11.Size = New System.Drawing.Size(45, 13)
        Me.lbl_cygImg11.TabIndex = 50
        Me.lbl_cygImg11.Text = "Label56"
        '
        'lbl_cypImg11
        '
        Me.lbl_cypImg11.AutoSize = True
        Me.lbl_cypImg11.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_cypImg11.Location = New System.Drawing.Point(21, 88)
        Me.lbl_cypImg11.Name = "lbl_cypImg11"
        Me.lbl_cypImg11.Size = New System.Drawing.Size(45, 13)
        Me.lbl_cypImg11.TabIndex = 49
        Me.lbl_cypImg11.Text = "Label57"
        '
        'lbl_cxgImg11
        '
        Me.lbl_cxgImg11.AutoSize = True
        Me.lbl_cxgImg11.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_cxgImg11.Location = New System.Drawing.Point(21, 64)
        Me.lbl_cxgImg11.Name = "lbl_cxgImg11"
        Me.lbl_cxgImg11.Size = New System.Drawing.Size(68, 13)
        Me.lbl_cxgImg11.TabIndex = 48
        Me.lbl_cxgImg11.Text = "lbl_cxgImg11"
        '
        'lbl_cxpImg11
        '
        Me.lbl_cxpImg11.AutoSize = True
        Me.lbl_cxpImg11.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_cxpImg11.Location = New System.Drawing.Point(21, 39)
        Me.lbl_cxpImg11.Name = "lbl_cxpImg11"
        Me.lbl_cxpImg11.Size = New System.Drawing.Size(68, 13)
        Me.lbl_cxpImg11.TabIndex = 47
        Me.lbl_cxpImg11.Text = "lbl_cxpImg11"
        '
        'lbl_Img11
        '
        Me.lbl_Img11.AutoSize = True
        Me.lbl_Img11.Enabled = False
        Me.lbl_Img11.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Img11.Location = New System.Drawing.Point(86, 292)
        Me.lbl_Img11.Name = "lbl_Img11"
        Me.lbl_Img11.Size = New System.Drawing.Size(45, 13)
        Me.lbl_Img11.TabIndex = 46
        Me.lbl_Img11.Text = "Label60"
        '
        'picImg11
        '
        Me.picImg11.Location = New System.Drawing.Point(89, 39)
        Me.picImg11.Name = "picImg11"
        Me.picImg11.Size = New System.Drawing.Size(440, 250)
        Me.picImg11.TabIndex = 1
        Me.picImg11.TabStop = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(162, 55)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(50, 13)
        Me.Label15.TabIndex = 35
        Me.Label15.Text = "Pregunta"
        '
        'txt_preguntaB
        '
        Me.txt_preguntaB.BackColor = System.Drawing.Color.Tomato
        Me.txt_preguntaB.Location = New System.Drawing.Point(165, 71)
        Me.txt_preguntaB.Multiline = True
        Me.txt_preguntaB.Name = "txt_preguntaB"
        Me.txt_preguntaB.Size = New System.Drawing.Size(440, 35)
        Me.txt_preguntaB.TabIndex = 34
        '
        'btn_nuevoB
        '
        Me.btn_nuevoB.Image = My.Resources.Resources.nuevo
        Me.btn_nuevoB.Location = New System.Drawing.Point(20, 64)
        Me.btn_nuevoB.Name = "btn_nuevoB"
        Me.btn_nuevoB.Size = New System.Drawing.Size(32, 32)
        Me.btn_nuevoB.TabIndex = 33
        Me.ToolTip.SetToolTip(Me.btn_nuevoB, "Nueva pregunta")
        Me.btn_nuevoB.UseVisualStyleBackColor = True
        '
        'btn_guardarcambiosB
        '
        Me.btn_guardarcambiosB.Image = My.Resources.Resources.guardar
        Me.btn_guardarcambiosB.Location = New System.Drawing.Point(58, 64)
        Me.btn_guardarcambiosB.Name = "btn_guardarcambiosB"
        Me.btn_guardarcambiosB.Size = New System.Drawing.Size(32, 32)
        Me.btn_guardarcambiosB.TabIndex = 32
        Me.ToolTip.SetToolTip(Me.btn_guardarcambiosB, "Guardar los cambios")
        Me.btn_guardarcambiosB.UseVisualStyleBackColor = True
        '
        'cbo_tipoB
        '
        Me.cbo_tipoB.FormattingEnabled = True
        Me.cbo_tipoB.Location = New System.Drawing.Point(20, 37)
        Me.cbo_tipoB.Name = "cbo_tipoB"
        Me.cbo_tipoB.Size = New System.Drawing.Size(70, 21)
        Me.cbo_tipoB.TabIndex = 0
        Me.cbo_tipoB.Text = "id"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(711, 691)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SOS IT Txartela kaPpa - Editor de módulos"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.Tabmodulo.ResumeLayout(False)
        Me.Tabmodulo.PerformLayout()
        Me.TabC.ResumeLayout(False)
        Me.gp1.ResumeLayout(False)
        Me.gp1.PerformLayout()
        Me.TabI.ResumeLayout(False)
        Me.gp2_tipoI.ResumeLayout(False)
        Me.gp2_tipoI.PerformLayout()
        CType(Me.pb_tipoI, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabB.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabControl2.ResumeLayout(False)
        Me.Img1.ResumeLayout(False)
        Me.Img1.PerformLayout()
        CType(Me.picImg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Img2.ResumeLayout(False)
        Me.Img2.PerformLayout()
        CType(Me.picImg2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Img3.ResumeLayout(False)
        Me.Img3.PerformLayout()
        CType(Me.picImg3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Img4.ResumeLayout(False)
        Me.Img4.PerformLayout()
        CType(Me.picImg4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Img5.ResumeLayout(False)
        Me.Img5.PerformLayout()
        CType(Me.picImg5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Img6.ResumeLayout(False)
        Me.Img6.PerformLayout()
        CType(Me.picImg6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Img7.ResumeLayout(False)
        Me.Img7.PerformLayout()
        CType(Me.picImg7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Img8.ResumeLayout(False)
        Me.Img8.PerformLayout()
        CType(Me.picImg8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Img9.ResumeLayout(False)
        Me.Img9.PerformLayout()
        CType(Me.picImg9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Img10.ResumeLayout(False)
        Me.Img10.PerformLayout()
        CType(Me.picImg10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Img11.ResumeLayout(False)
        Me.Img11.PerformLayout()
        CType(Me.picImg11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
