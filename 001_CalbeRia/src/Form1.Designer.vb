Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.ArchivoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.MinimizarAIconoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UsuariosToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ListadoDeUsuariosToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ImportarLosNuevosUsuariosDelTerminal1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImportarUsuariosDelTerminal1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DepartamentosToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.DepartamentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SeccionesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.FichajesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ListadoDeFichajesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ListadoDeFichajesEmparejadosToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ListadoDeFichajesTotalesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.EmpleadosTrabajandoActualmenteToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ImportarDatosDeTodosLosTerminalesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImportarFichajesDesdeArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HorariosToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.NuevoHorarioToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ListadoDeHorariosToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.BaseDeDatosToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.CrearBaseDeDatosToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.EliminarBaseDeDatosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopiaDeSeguridadDeLaBaseDeDatosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ConfiguracionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TerminalBiometricoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DistribuidorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ModificarCodigoAdministradorYUsuarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FichajesEIncidenciasManualesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImpresoraDePartesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EmpresaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator37 = New System.Windows.Forms.ToolStripSeparator
        Me.IdiomaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EspañolToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EnglishToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.AcercaDeDCPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AyudaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.RegistrarDCPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.VerVentanaEventosInicioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.IntroducirLaIDDeLicenciaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NotificarDeUnErrorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MinimizarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UsuariosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AltaDeUsuarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FicharToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ListadoDeUsuariosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ComprobacionDeHuellasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RegistrarIncidenciaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DepartamentosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DepartametosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SeccionesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FichajesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ListadoDeFichaesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ListadoDeFichajesEmparejadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EmpleadosTrabajandoActualmenteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BaseDeDatosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CrearBaseDeDatosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ElimiarBaseDeDatosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.IncidenciasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TiposDeIncidenciaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ListadoDeIncidenciasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EmpleadosEnIncidenciaAcToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HorariosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NuevoHorarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ListadoDeHorariosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AcercaDeDCPRetailToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AcercaDeDCPRetailToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.AyudaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RegistrarDCPRetailToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.server = New System.Windows.Forms.TextBox
        Me.password = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.ok = New System.Windows.Forms.Button
        Me.textcompro2 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.textcompro = New System.Windows.Forms.TextBox
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel5 = New System.Windows.Forms.ToolStripStatusLabel
        Me.impre = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel
        Me.Label3 = New System.Windows.Forms.Label
        Me.ver = New System.Windows.Forms.Label
        Me.checkbd = New System.Windows.Forms.Label
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.Label4 = New System.Windows.Forms.Label
        Me.distri = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.estinip1 = New System.Windows.Forms.TextBox
        Me.estinip2 = New System.Windows.Forms.TextBox
        Me.estinip3 = New System.Windows.Forms.TextBox
        Me.estinip4 = New System.Windows.Forms.TextBox
        Me.segaper = New System.Windows.Forms.TextBox
        Me.codusu = New System.Windows.Forms.TextBox
        Me.ip3 = New System.Windows.Forms.TextBox
        Me.ip4 = New System.Windows.Forms.TextBox
        Me.ip5 = New System.Windows.Forms.TextBox
        Me.ip2 = New System.Windows.Forms.TextBox
        Me.ip1 = New System.Windows.Forms.TextBox
        Me.codadmin = New System.Windows.Forms.TextBox
        Me.rp1 = New System.Windows.Forms.TextBox
        Me.ipp1 = New System.Windows.Forms.TextBox
        Me.rp2 = New System.Windows.Forms.TextBox
        Me.ipp2 = New System.Windows.Forms.TextBox
        Me.rp4 = New System.Windows.Forms.TextBox
        Me.ipp4 = New System.Windows.Forms.TextBox
        Me.rp3 = New System.Windows.Forms.TextBox
        Me.ipp3 = New System.Windows.Forms.TextBox
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.ipcam = New System.Windows.Forms.TextBox
        Me.ipcam2 = New System.Windows.Forms.TextBox
        Me.ipcam3 = New System.Windows.Forms.TextBox
        Me.ipcam4 = New System.Windows.Forms.TextBox
        Me.a = New System.Windows.Forms.TextBox
        Me.b = New System.Windows.Forms.TextBox
        Me.c = New System.Windows.Forms.TextBox
        Me.c2 = New System.Windows.Forms.TextBox
        Me.b2 = New System.Windows.Forms.TextBox
        Me.a2 = New System.Windows.Forms.TextBox
        Me.c3 = New System.Windows.Forms.TextBox
        Me.b3 = New System.Windows.Forms.TextBox
        Me.a3 = New System.Windows.Forms.TextBox
        Me.c4 = New System.Windows.Forms.TextBox
        Me.b4 = New System.Windows.Forms.TextBox
        Me.a4 = New System.Windows.Forms.TextBox
        Me.t4 = New System.Windows.Forms.TextBox
        Me.t3 = New System.Windows.Forms.TextBox
        Me.t2 = New System.Windows.Forms.TextBox
        Me.t = New System.Windows.Forms.TextBox
        Me.rutg = New System.Windows.Forms.TextBox
        Me.segg = New System.Windows.Forms.TextBox
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.Timer9 = New System.Windows.Forms.Timer(Me.components)
        Me.segaper2 = New System.Windows.Forms.TextBox
        Me.segaper3 = New System.Windows.Forms.TextBox
        Me.segaper4 = New System.Windows.Forms.TextBox
        Me.Timer10 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.ntarjeta = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.nserie = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.kbio2 = New System.Windows.Forms.TextBox
        Me.tt4 = New System.Windows.Forms.TextBox
        Me.tt3 = New System.Windows.Forms.TextBox
        Me.tt2 = New System.Windows.Forms.TextBox
        Me.tt1 = New System.Windows.Forms.TextBox
        Me.conv_hex_4 = New System.Windows.Forms.TextBox
        Me.conv_hex_3 = New System.Windows.Forms.TextBox
        Me.conv_hex_2 = New System.Windows.Forms.TextBox
        Me.conv_hex_1 = New System.Windows.Forms.TextBox
        Me.prtDialog = New System.Windows.Forms.PrintDialog
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.Label11 = New System.Windows.Forms.Label
        Me.la_ID_IAD = New System.Windows.Forms.Label
        Me.PictureBox11 = New System.Windows.Forms.PictureBox
        Me.PictureBox12 = New System.Windows.Forms.PictureBox
        Me.iadok = New System.Windows.Forms.Label
        Me.iad = New System.Windows.Forms.Label
        Me.aviso = New System.Windows.Forms.Label
        Me.Timer5 = New System.Windows.Forms.Timer(Me.components)
        Me.msgIAD = New System.Windows.Forms.Label
        Me.Text1 = New System.Windows.Forms.TextBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.carga = New System.Windows.Forms.Label
        Me.borrado = New System.Windows.Forms.Label
        Me.UFT = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ultima_version_Autorizada = New System.Windows.Forms.Label
        Me.f_hasta_asis = New System.Windows.Forms.Label
        Me.est_Asis = New System.Windows.Forms.Label
        Me.P_Act = New System.Windows.Forms.Panel
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.PictureBox13 = New System.Windows.Forms.PictureBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.asis_cuidado = New System.Windows.Forms.PictureBox
        Me.asis_no = New System.Windows.Forms.PictureBox
        Me.comen_asis = New System.Windows.Forms.Label
        Me.asis_si = New System.Windows.Forms.PictureBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.asis_nose = New System.Windows.Forms.PictureBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.estadoterminales = New System.Windows.Forms.GroupBox
        Me.desc5 = New System.Windows.Forms.Label
        Me.desc4 = New System.Windows.Forms.Label
        Me.desc3 = New System.Windows.Forms.Label
        Me.desc2 = New System.Windows.Forms.Label
        Me.desc1 = New System.Windows.Forms.Label
        Me.desc11 = New System.Windows.Forms.Label
        Me.e_p15 = New System.Windows.Forms.Panel
        Me.e_p14 = New System.Windows.Forms.Panel
        Me.e_p13 = New System.Windows.Forms.Panel
        Me.e_p12 = New System.Windows.Forms.Panel
        Me.e_p11 = New System.Windows.Forms.Panel
        Me.e_p10 = New System.Windows.Forms.Panel
        Me.e_p9 = New System.Windows.Forms.Panel
        Me.e_p8 = New System.Windows.Forms.Panel
        Me.e_p7 = New System.Windows.Forms.Panel
        Me.e_p6 = New System.Windows.Forms.Panel
        Me.e_p5 = New System.Windows.Forms.Panel
        Me.e_p4 = New System.Windows.Forms.Panel
        Me.e_p3 = New System.Windows.Forms.Panel
        Me.e_p2 = New System.Windows.Forms.Panel
        Me.e_p1 = New System.Windows.Forms.Panel
        Me.desc15 = New System.Windows.Forms.Label
        Me.desc14 = New System.Windows.Forms.Label
        Me.desc13 = New System.Windows.Forms.Label
        Me.desc12 = New System.Windows.Forms.Label
        Me.desc10 = New System.Windows.Forms.Label
        Me.desc9 = New System.Windows.Forms.Label
        Me.desc8 = New System.Windows.Forms.Label
        Me.desc7 = New System.Windows.Forms.Label
        Me.desc6 = New System.Windows.Forms.Label
        Me.Timer_reconexiones = New System.Windows.Forms.Timer(Me.components)
        Me.ip6 = New System.Windows.Forms.TextBox
        Me.ip9 = New System.Windows.Forms.TextBox
        Me.ip8 = New System.Windows.Forms.TextBox
        Me.ip7 = New System.Windows.Forms.TextBox
        Me.AVISOS = New System.Windows.Forms.TextBox
        Me.port_6 = New System.Windows.Forms.TextBox
        Me.port_9 = New System.Windows.Forms.TextBox
        Me.port_8 = New System.Windows.Forms.TextBox
        Me.port_7 = New System.Windows.Forms.TextBox
        Me.port_1 = New System.Windows.Forms.TextBox
        Me.port_2 = New System.Windows.Forms.TextBox
        Me.port_5 = New System.Windows.Forms.TextBox
        Me.port_4 = New System.Windows.Forms.TextBox
        Me.port_3 = New System.Windows.Forms.TextBox
        Me.pass_6 = New System.Windows.Forms.TextBox
        Me.pass_9 = New System.Windows.Forms.TextBox
        Me.pass_8 = New System.Windows.Forms.TextBox
        Me.pass_7 = New System.Windows.Forms.TextBox
        Me.pass_1 = New System.Windows.Forms.TextBox
        Me.pass_2 = New System.Windows.Forms.TextBox
        Me.pass_5 = New System.Windows.Forms.TextBox
        Me.pass_4 = New System.Windows.Forms.TextBox
        Me.pass_3 = New System.Windows.Forms.TextBox
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.ImportarDesdeArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.P_Act.SuspendLayout()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.asis_cuidado, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.asis_no, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.asis_si, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.asis_nose, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.estadoterminales.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem1, Me.UsuariosToolStripMenuItem1, Me.DepartamentosToolStripMenuItem1, Me.FichajesToolStripMenuItem1, Me.HorariosToolStripMenuItem1, Me.BaseDeDatosToolStripMenuItem1, Me.ConfiguracionToolStripMenuItem, Me.ToolStripMenuItem1})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(981, 24)
        Me.MenuStrip1.TabIndex = 5
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem1
        '
        Me.ArchivoToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MinimizarAIconoToolStripMenuItem})
        Me.ArchivoToolStripMenuItem1.Name = "ArchivoToolStripMenuItem1"
        Me.ArchivoToolStripMenuItem1.Size = New System.Drawing.Size(60, 20)
        Me.ArchivoToolStripMenuItem1.Text = "Archivo"
        '
        'MinimizarAIconoToolStripMenuItem
        '
        Me.MinimizarAIconoToolStripMenuItem.Name = "MinimizarAIconoToolStripMenuItem"
        Me.MinimizarAIconoToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.MinimizarAIconoToolStripMenuItem.Text = "Minimizar a icono"
        '
        'UsuariosToolStripMenuItem1
        '
        Me.UsuariosToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ListadoDeUsuariosToolStripMenuItem1, Me.ToolStripSeparator3, Me.ImportarLosNuevosUsuariosDelTerminal1ToolStripMenuItem, Me.ImportarUsuariosDelTerminal1ToolStripMenuItem, Me.ToolStripSeparator4, Me.ImportarDesdeArchivoToolStripMenuItem})
        Me.UsuariosToolStripMenuItem1.Name = "UsuariosToolStripMenuItem1"
        Me.UsuariosToolStripMenuItem1.Size = New System.Drawing.Size(64, 20)
        Me.UsuariosToolStripMenuItem1.Text = "Usuarios"
        '
        'ListadoDeUsuariosToolStripMenuItem1
        '
        Me.ListadoDeUsuariosToolStripMenuItem1.Name = "ListadoDeUsuariosToolStripMenuItem1"
        Me.ListadoDeUsuariosToolStripMenuItem1.Size = New System.Drawing.Size(407, 22)
        Me.ListadoDeUsuariosToolStripMenuItem1.Text = "Listado de Usuarios"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(404, 6)
        '
        'ImportarLosNuevosUsuariosDelTerminal1ToolStripMenuItem
        '
        Me.ImportarLosNuevosUsuariosDelTerminal1ToolStripMenuItem.Name = "ImportarLosNuevosUsuariosDelTerminal1ToolStripMenuItem"
        Me.ImportarLosNuevosUsuariosDelTerminal1ToolStripMenuItem.Size = New System.Drawing.Size(407, 22)
        Me.ImportarLosNuevosUsuariosDelTerminal1ToolStripMenuItem.Text = "Importar los Nuevos Usuarios del Terminal 1"
        '
        'ImportarUsuariosDelTerminal1ToolStripMenuItem
        '
        Me.ImportarUsuariosDelTerminal1ToolStripMenuItem.Name = "ImportarUsuariosDelTerminal1ToolStripMenuItem"
        Me.ImportarUsuariosDelTerminal1ToolStripMenuItem.Size = New System.Drawing.Size(407, 22)
        Me.ImportarUsuariosDelTerminal1ToolStripMenuItem.Text = "Importar Todos los Usuarios del Terminal 1 ( solo usar la 1ª vez)"
        '
        'DepartamentosToolStripMenuItem1
        '
        Me.DepartamentosToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DepartamentoToolStripMenuItem, Me.SeccionesToolStripMenuItem1})
        Me.DepartamentosToolStripMenuItem1.Name = "DepartamentosToolStripMenuItem1"
        Me.DepartamentosToolStripMenuItem1.Size = New System.Drawing.Size(100, 20)
        Me.DepartamentosToolStripMenuItem1.Text = "Departamentos"
        '
        'DepartamentoToolStripMenuItem
        '
        Me.DepartamentoToolStripMenuItem.Name = "DepartamentoToolStripMenuItem"
        Me.DepartamentoToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.DepartamentoToolStripMenuItem.Text = "Departamento"
        '
        'SeccionesToolStripMenuItem1
        '
        Me.SeccionesToolStripMenuItem1.Name = "SeccionesToolStripMenuItem1"
        Me.SeccionesToolStripMenuItem1.Size = New System.Drawing.Size(150, 22)
        Me.SeccionesToolStripMenuItem1.Text = "Secciones"
        '
        'FichajesToolStripMenuItem1
        '
        Me.FichajesToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ListadoDeFichajesToolStripMenuItem, Me.ListadoDeFichajesEmparejadosToolStripMenuItem1, Me.ListadoDeFichajesTotalesToolStripMenuItem, Me.ToolStripSeparator1, Me.EmpleadosTrabajandoActualmenteToolStripMenuItem1, Me.ToolStripSeparator2, Me.ImportarDatosDeTodosLosTerminalesToolStripMenuItem, Me.ImportarFichajesDesdeArchivoToolStripMenuItem})
        Me.FichajesToolStripMenuItem1.Name = "FichajesToolStripMenuItem1"
        Me.FichajesToolStripMenuItem1.Size = New System.Drawing.Size(61, 20)
        Me.FichajesToolStripMenuItem1.Text = "Fichajes"
        '
        'ListadoDeFichajesToolStripMenuItem
        '
        Me.ListadoDeFichajesToolStripMenuItem.Name = "ListadoDeFichajesToolStripMenuItem"
        Me.ListadoDeFichajesToolStripMenuItem.Size = New System.Drawing.Size(277, 22)
        Me.ListadoDeFichajesToolStripMenuItem.Text = "Listado de Fichajes"
        '
        'ListadoDeFichajesEmparejadosToolStripMenuItem1
        '
        Me.ListadoDeFichajesEmparejadosToolStripMenuItem1.Name = "ListadoDeFichajesEmparejadosToolStripMenuItem1"
        Me.ListadoDeFichajesEmparejadosToolStripMenuItem1.Size = New System.Drawing.Size(277, 22)
        Me.ListadoDeFichajesEmparejadosToolStripMenuItem1.Text = "Listado de Fichajes Emparejados"
        '
        'ListadoDeFichajesTotalesToolStripMenuItem
        '
        Me.ListadoDeFichajesTotalesToolStripMenuItem.Name = "ListadoDeFichajesTotalesToolStripMenuItem"
        Me.ListadoDeFichajesTotalesToolStripMenuItem.Size = New System.Drawing.Size(277, 22)
        Me.ListadoDeFichajesTotalesToolStripMenuItem.Text = "Listado de Fichajes Totales"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(274, 6)
        '
        'EmpleadosTrabajandoActualmenteToolStripMenuItem1
        '
        Me.EmpleadosTrabajandoActualmenteToolStripMenuItem1.Name = "EmpleadosTrabajandoActualmenteToolStripMenuItem1"
        Me.EmpleadosTrabajandoActualmenteToolStripMenuItem1.Size = New System.Drawing.Size(277, 22)
        Me.EmpleadosTrabajandoActualmenteToolStripMenuItem1.Text = "Empleado Trabajando"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(274, 6)
        '
        'ImportarDatosDeTodosLosTerminalesToolStripMenuItem
        '
        Me.ImportarDatosDeTodosLosTerminalesToolStripMenuItem.Name = "ImportarDatosDeTodosLosTerminalesToolStripMenuItem"
        Me.ImportarDatosDeTodosLosTerminalesToolStripMenuItem.Size = New System.Drawing.Size(277, 22)
        Me.ImportarDatosDeTodosLosTerminalesToolStripMenuItem.Text = "Importar datos de todos los terminales"
        '
        'ImportarFichajesDesdeArchivoToolStripMenuItem
        '
        Me.ImportarFichajesDesdeArchivoToolStripMenuItem.Name = "ImportarFichajesDesdeArchivoToolStripMenuItem"
        Me.ImportarFichajesDesdeArchivoToolStripMenuItem.Size = New System.Drawing.Size(277, 22)
        Me.ImportarFichajesDesdeArchivoToolStripMenuItem.Text = "Importar Fichajes desde Archivo"
        '
        'HorariosToolStripMenuItem1
        '
        Me.HorariosToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuevoHorarioToolStripMenuItem1, Me.ListadoDeHorariosToolStripMenuItem1})
        Me.HorariosToolStripMenuItem1.Name = "HorariosToolStripMenuItem1"
        Me.HorariosToolStripMenuItem1.Size = New System.Drawing.Size(64, 20)
        Me.HorariosToolStripMenuItem1.Text = "Horarios"
        '
        'NuevoHorarioToolStripMenuItem1
        '
        Me.NuevoHorarioToolStripMenuItem1.Name = "NuevoHorarioToolStripMenuItem1"
        Me.NuevoHorarioToolStripMenuItem1.Size = New System.Drawing.Size(176, 22)
        Me.NuevoHorarioToolStripMenuItem1.Text = "Nuevo Horario"
        '
        'ListadoDeHorariosToolStripMenuItem1
        '
        Me.ListadoDeHorariosToolStripMenuItem1.Name = "ListadoDeHorariosToolStripMenuItem1"
        Me.ListadoDeHorariosToolStripMenuItem1.Size = New System.Drawing.Size(176, 22)
        Me.ListadoDeHorariosToolStripMenuItem1.Text = "Listado de Horarios"
        '
        'BaseDeDatosToolStripMenuItem1
        '
        Me.BaseDeDatosToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CrearBaseDeDatosToolStripMenuItem1, Me.EliminarBaseDeDatosToolStripMenuItem, Me.CopiaDeSeguridadDeLaBaseDeDatosToolStripMenuItem})
        Me.BaseDeDatosToolStripMenuItem1.Name = "BaseDeDatosToolStripMenuItem1"
        Me.BaseDeDatosToolStripMenuItem1.Size = New System.Drawing.Size(92, 20)
        Me.BaseDeDatosToolStripMenuItem1.Text = "Base de Datos"
        '
        'CrearBaseDeDatosToolStripMenuItem1
        '
        Me.CrearBaseDeDatosToolStripMenuItem1.Name = "CrearBaseDeDatosToolStripMenuItem1"
        Me.CrearBaseDeDatosToolStripMenuItem1.Size = New System.Drawing.Size(281, 22)
        Me.CrearBaseDeDatosToolStripMenuItem1.Text = "Crear Base de Datos"
        '
        'EliminarBaseDeDatosToolStripMenuItem
        '
        Me.EliminarBaseDeDatosToolStripMenuItem.Name = "EliminarBaseDeDatosToolStripMenuItem"
        Me.EliminarBaseDeDatosToolStripMenuItem.Size = New System.Drawing.Size(281, 22)
        Me.EliminarBaseDeDatosToolStripMenuItem.Text = "Eliminar Base de Datos"
        '
        'CopiaDeSeguridadDeLaBaseDeDatosToolStripMenuItem
        '
        Me.CopiaDeSeguridadDeLaBaseDeDatosToolStripMenuItem.Name = "CopiaDeSeguridadDeLaBaseDeDatosToolStripMenuItem"
        Me.CopiaDeSeguridadDeLaBaseDeDatosToolStripMenuItem.Size = New System.Drawing.Size(281, 22)
        Me.CopiaDeSeguridadDeLaBaseDeDatosToolStripMenuItem.Text = "Copia de Seguridad de la Base de Datos"
        '
        'ConfiguracionToolStripMenuItem
        '
        Me.ConfiguracionToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TerminalBiometricoToolStripMenuItem, Me.DistribuidorToolStripMenuItem, Me.ModificarCodigoAdministradorYUsuarioToolStripMenuItem, Me.FichajesEIncidenciasManualesToolStripMenuItem, Me.ImpresoraDePartesToolStripMenuItem, Me.EmpresaToolStripMenuItem, Me.ToolStripSeparator37, Me.IdiomaToolStripMenuItem})
        Me.ConfiguracionToolStripMenuItem.Name = "ConfiguracionToolStripMenuItem"
        Me.ConfiguracionToolStripMenuItem.Size = New System.Drawing.Size(95, 20)
        Me.ConfiguracionToolStripMenuItem.Text = "Configuracion"
        '
        'TerminalBiometricoToolStripMenuItem
        '
        Me.TerminalBiometricoToolStripMenuItem.Name = "TerminalBiometricoToolStripMenuItem"
        Me.TerminalBiometricoToolStripMenuItem.Size = New System.Drawing.Size(298, 22)
        Me.TerminalBiometricoToolStripMenuItem.Text = "Terminal Biometrico"
        '
        'DistribuidorToolStripMenuItem
        '
        Me.DistribuidorToolStripMenuItem.Name = "DistribuidorToolStripMenuItem"
        Me.DistribuidorToolStripMenuItem.Size = New System.Drawing.Size(298, 22)
        Me.DistribuidorToolStripMenuItem.Text = "Distribuidor"
        '
        'ModificarCodigoAdministradorYUsuarioToolStripMenuItem
        '
        Me.ModificarCodigoAdministradorYUsuarioToolStripMenuItem.Name = "ModificarCodigoAdministradorYUsuarioToolStripMenuItem"
        Me.ModificarCodigoAdministradorYUsuarioToolStripMenuItem.Size = New System.Drawing.Size(298, 22)
        Me.ModificarCodigoAdministradorYUsuarioToolStripMenuItem.Text = "Modificar Codigo Administrador y Usuario"
        '
        'FichajesEIncidenciasManualesToolStripMenuItem
        '
        Me.FichajesEIncidenciasManualesToolStripMenuItem.Name = "FichajesEIncidenciasManualesToolStripMenuItem"
        Me.FichajesEIncidenciasManualesToolStripMenuItem.Size = New System.Drawing.Size(298, 22)
        Me.FichajesEIncidenciasManualesToolStripMenuItem.Text = "Fichajes  Manuales"
        '
        'ImpresoraDePartesToolStripMenuItem
        '
        Me.ImpresoraDePartesToolStripMenuItem.Name = "ImpresoraDePartesToolStripMenuItem"
        Me.ImpresoraDePartesToolStripMenuItem.Size = New System.Drawing.Size(298, 22)
        Me.ImpresoraDePartesToolStripMenuItem.Text = "Impresora de Partes"
        '
        'EmpresaToolStripMenuItem
        '
        Me.EmpresaToolStripMenuItem.Name = "EmpresaToolStripMenuItem"
        Me.EmpresaToolStripMenuItem.Size = New System.Drawing.Size(298, 22)
        Me.EmpresaToolStripMenuItem.Text = "Empresa"
        '
        'ToolStripSeparator37
        '
        Me.ToolStripSeparator37.Name = "ToolStripSeparator37"
        Me.ToolStripSeparator37.Size = New System.Drawing.Size(295, 6)
        '
        'IdiomaToolStripMenuItem
        '
        Me.IdiomaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EspañolToolStripMenuItem, Me.EnglishToolStripMenuItem})
        Me.IdiomaToolStripMenuItem.Name = "IdiomaToolStripMenuItem"
        Me.IdiomaToolStripMenuItem.Size = New System.Drawing.Size(298, 22)
        Me.IdiomaToolStripMenuItem.Text = "Idioma"
        '
        'EspañolToolStripMenuItem
        '
        Me.EspañolToolStripMenuItem.Checked = True
        Me.EspañolToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.EspañolToolStripMenuItem.Name = "EspañolToolStripMenuItem"
        Me.EspañolToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.EspañolToolStripMenuItem.Text = "Español"
        '
        'EnglishToolStripMenuItem
        '
        Me.EnglishToolStripMenuItem.Name = "EnglishToolStripMenuItem"
        Me.EnglishToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.EnglishToolStripMenuItem.Text = "English"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AcercaDeDCPToolStripMenuItem, Me.AyudaToolStripMenuItem1, Me.RegistrarDCPToolStripMenuItem, Me.VerVentanaEventosInicioToolStripMenuItem, Me.IntroducirLaIDDeLicenciaToolStripMenuItem, Me.NotificarDeUnErrorToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(24, 20)
        Me.ToolStripMenuItem1.Text = "?"
        '
        'AcercaDeDCPToolStripMenuItem
        '
        Me.AcercaDeDCPToolStripMenuItem.Name = "AcercaDeDCPToolStripMenuItem"
        Me.AcercaDeDCPToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.AcercaDeDCPToolStripMenuItem.Text = "Acerca de GarriNo"
        '
        'AyudaToolStripMenuItem1
        '
        Me.AyudaToolStripMenuItem1.Name = "AyudaToolStripMenuItem1"
        Me.AyudaToolStripMenuItem1.Size = New System.Drawing.Size(214, 22)
        Me.AyudaToolStripMenuItem1.Text = "Ayuda"
        '
        'RegistrarDCPToolStripMenuItem
        '
        Me.RegistrarDCPToolStripMenuItem.Name = "RegistrarDCPToolStripMenuItem"
        Me.RegistrarDCPToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.RegistrarDCPToolStripMenuItem.Text = "Registrar GarriNo"
        '
        'VerVentanaEventosInicioToolStripMenuItem
        '
        Me.VerVentanaEventosInicioToolStripMenuItem.Name = "VerVentanaEventosInicioToolStripMenuItem"
        Me.VerVentanaEventosInicioToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.VerVentanaEventosInicioToolStripMenuItem.Text = "Ver ventana eventos inicio"
        '
        'IntroducirLaIDDeLicenciaToolStripMenuItem
        '
        Me.IntroducirLaIDDeLicenciaToolStripMenuItem.Name = "IntroducirLaIDDeLicenciaToolStripMenuItem"
        Me.IntroducirLaIDDeLicenciaToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.IntroducirLaIDDeLicenciaToolStripMenuItem.Text = "Introducir la ID de Licencia"
        Me.IntroducirLaIDDeLicenciaToolStripMenuItem.Visible = False
        '
        'NotificarDeUnErrorToolStripMenuItem
        '
        Me.NotificarDeUnErrorToolStripMenuItem.Name = "NotificarDeUnErrorToolStripMenuItem"
        Me.NotificarDeUnErrorToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.NotificarDeUnErrorToolStripMenuItem.Text = "Notificar un Error"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(55, 20)
        Me.ArchivoToolStripMenuItem.Text = "Archivo"
        '
        'MinimizarToolStripMenuItem
        '
        Me.MinimizarToolStripMenuItem.Name = "MinimizarToolStripMenuItem"
        Me.MinimizarToolStripMenuItem.Size = New System.Drawing.Size(167, 22)
        Me.MinimizarToolStripMenuItem.Text = "Minimizar a Icono"
        '
        'UsuariosToolStripMenuItem
        '
        Me.UsuariosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AltaDeUsuarioToolStripMenuItem, Me.FicharToolStripMenuItem, Me.ListadoDeUsuariosToolStripMenuItem, Me.ComprobacionDeHuellasToolStripMenuItem, Me.RegistrarIncidenciaToolStripMenuItem})
        Me.UsuariosToolStripMenuItem.Name = "UsuariosToolStripMenuItem"
        Me.UsuariosToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.UsuariosToolStripMenuItem.Text = "Usuarios"
        '
        'AltaDeUsuarioToolStripMenuItem
        '
        Me.AltaDeUsuarioToolStripMenuItem.Name = "AltaDeUsuarioToolStripMenuItem"
        Me.AltaDeUsuarioToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.AltaDeUsuarioToolStripMenuItem.Text = "Alta de Usuario"
        '
        'FicharToolStripMenuItem
        '
        Me.FicharToolStripMenuItem.Name = "FicharToolStripMenuItem"
        Me.FicharToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.FicharToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.FicharToolStripMenuItem.Text = "Fichar Usuario"
        '
        'ListadoDeUsuariosToolStripMenuItem
        '
        Me.ListadoDeUsuariosToolStripMenuItem.Name = "ListadoDeUsuariosToolStripMenuItem"
        Me.ListadoDeUsuariosToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.ListadoDeUsuariosToolStripMenuItem.Text = "Listado de Usuarios"
        '
        'ComprobacionDeHuellasToolStripMenuItem
        '
        Me.ComprobacionDeHuellasToolStripMenuItem.Name = "ComprobacionDeHuellasToolStripMenuItem"
        Me.ComprobacionDeHuellasToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.ComprobacionDeHuellasToolStripMenuItem.Text = "Comprobacion de Huellas"
        '
        'RegistrarIncidenciaToolStripMenuItem
        '
        Me.RegistrarIncidenciaToolStripMenuItem.Name = "RegistrarIncidenciaToolStripMenuItem"
        Me.RegistrarIncidenciaToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.RegistrarIncidenciaToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.RegistrarIncidenciaToolStripMenuItem.Text = "Registrar Incidencia"
        '
        'DepartamentosToolStripMenuItem
        '
        Me.DepartamentosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DepartametosToolStripMenuItem, Me.SeccionesToolStripMenuItem})
        Me.DepartamentosToolStripMenuItem.Name = "DepartamentosToolStripMenuItem"
        Me.DepartamentosToolStripMenuItem.Size = New System.Drawing.Size(93, 20)
        Me.DepartamentosToolStripMenuItem.Text = "Departamentos"
        '
        'DepartametosToolStripMenuItem
        '
        Me.DepartametosToolStripMenuItem.Name = "DepartametosToolStripMenuItem"
        Me.DepartametosToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.DepartametosToolStripMenuItem.Text = "Departametos"
        '
        'SeccionesToolStripMenuItem
        '
        Me.SeccionesToolStripMenuItem.Name = "SeccionesToolStripMenuItem"
        Me.SeccionesToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.SeccionesToolStripMenuItem.Text = "Secciones"
        '
        'FichajesToolStripMenuItem
        '
        Me.FichajesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ListadoDeFichaesToolStripMenuItem, Me.ListadoDeFichajesEmparejadosToolStripMenuItem, Me.EmpleadosTrabajandoActualmenteToolStripMenuItem})
        Me.FichajesToolStripMenuItem.Name = "FichajesToolStripMenuItem"
        Me.FichajesToolStripMenuItem.Size = New System.Drawing.Size(58, 20)
        Me.FichajesToolStripMenuItem.Text = "Fichajes"
        '
        'ListadoDeFichaesToolStripMenuItem
        '
        Me.ListadoDeFichaesToolStripMenuItem.Name = "ListadoDeFichaesToolStripMenuItem"
        Me.ListadoDeFichaesToolStripMenuItem.Size = New System.Drawing.Size(266, 22)
        Me.ListadoDeFichaesToolStripMenuItem.Text = "Listado de Fichajes"
        '
        'ListadoDeFichajesEmparejadosToolStripMenuItem
        '
        Me.ListadoDeFichajesEmparejadosToolStripMenuItem.Name = "ListadoDeFichajesEmparejadosToolStripMenuItem"
        Me.ListadoDeFichajesEmparejadosToolStripMenuItem.Size = New System.Drawing.Size(266, 22)
        Me.ListadoDeFichajesEmparejadosToolStripMenuItem.Text = "Listado de Fichajes Emparejados"
        '
        'EmpleadosTrabajandoActualmenteToolStripMenuItem
        '
        Me.EmpleadosTrabajandoActualmenteToolStripMenuItem.Name = "EmpleadosTrabajandoActualmenteToolStripMenuItem"
        Me.EmpleadosTrabajandoActualmenteToolStripMenuItem.Size = New System.Drawing.Size(266, 22)
        Me.EmpleadosTrabajandoActualmenteToolStripMenuItem.Text = "Empleados Trabajando Actualmente"
        '
        'BaseDeDatosToolStripMenuItem
        '
        Me.BaseDeDatosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CrearBaseDeDatosToolStripMenuItem, Me.ElimiarBaseDeDatosToolStripMenuItem})
        Me.BaseDeDatosToolStripMenuItem.Name = "BaseDeDatosToolStripMenuItem"
        Me.BaseDeDatosToolStripMenuItem.Size = New System.Drawing.Size(88, 20)
        Me.BaseDeDatosToolStripMenuItem.Text = "Base de Datos"
        '
        'CrearBaseDeDatosToolStripMenuItem
        '
        Me.CrearBaseDeDatosToolStripMenuItem.Name = "CrearBaseDeDatosToolStripMenuItem"
        Me.CrearBaseDeDatosToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.CrearBaseDeDatosToolStripMenuItem.Text = "Crear Base de Datos"
        '
        'ElimiarBaseDeDatosToolStripMenuItem
        '
        Me.ElimiarBaseDeDatosToolStripMenuItem.Name = "ElimiarBaseDeDatosToolStripMenuItem"
        Me.ElimiarBaseDeDatosToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.ElimiarBaseDeDatosToolStripMenuItem.Text = "Eliminar Base de Datos"
        '
        'IncidenciasToolStripMenuItem
        '
        Me.IncidenciasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TiposDeIncidenciaToolStripMenuItem, Me.ListadoDeIncidenciasToolStripMenuItem, Me.EmpleadosEnIncidenciaAcToolStripMenuItem})
        Me.IncidenciasToolStripMenuItem.Name = "IncidenciasToolStripMenuItem"
        Me.IncidenciasToolStripMenuItem.Size = New System.Drawing.Size(72, 20)
        Me.IncidenciasToolStripMenuItem.Text = "Incidencias"
        '
        'TiposDeIncidenciaToolStripMenuItem
        '
        Me.TiposDeIncidenciaToolStripMenuItem.Name = "TiposDeIncidenciaToolStripMenuItem"
        Me.TiposDeIncidenciaToolStripMenuItem.Size = New System.Drawing.Size(276, 22)
        Me.TiposDeIncidenciaToolStripMenuItem.Text = "Tipos de Incidencia"
        '
        'ListadoDeIncidenciasToolStripMenuItem
        '
        Me.ListadoDeIncidenciasToolStripMenuItem.Name = "ListadoDeIncidenciasToolStripMenuItem"
        Me.ListadoDeIncidenciasToolStripMenuItem.Size = New System.Drawing.Size(276, 22)
        Me.ListadoDeIncidenciasToolStripMenuItem.Text = "Listado de Incidencias"
        '
        'EmpleadosEnIncidenciaAcToolStripMenuItem
        '
        Me.EmpleadosEnIncidenciaAcToolStripMenuItem.Name = "EmpleadosEnIncidenciaAcToolStripMenuItem"
        Me.EmpleadosEnIncidenciaAcToolStripMenuItem.Size = New System.Drawing.Size(276, 22)
        Me.EmpleadosEnIncidenciaAcToolStripMenuItem.Text = "Empleados en Incidencia Actualmente"
        '
        'HorariosToolStripMenuItem
        '
        Me.HorariosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuevoHorarioToolStripMenuItem, Me.ListadoDeHorariosToolStripMenuItem})
        Me.HorariosToolStripMenuItem.Name = "HorariosToolStripMenuItem"
        Me.HorariosToolStripMenuItem.Size = New System.Drawing.Size(59, 20)
        Me.HorariosToolStripMenuItem.Text = "Horarios"
        '
        'NuevoHorarioToolStripMenuItem
        '
        Me.NuevoHorarioToolStripMenuItem.Name = "NuevoHorarioToolStripMenuItem"
        Me.NuevoHorarioToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.NuevoHorarioToolStripMenuItem.Text = "Nuevo Horario"
        '
        'ListadoDeHorariosToolStripMenuItem
        '
        Me.ListadoDeHorariosToolStripMenuItem.Name = "ListadoDeHorariosToolStripMenuItem"
        Me.ListadoDeHorariosToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.ListadoDeHorariosToolStripMenuItem.Text = "Listado de Horarios"
        '
        'AcercaDeDCPRetailToolStripMenuItem
        '
        Me.AcercaDeDCPRetailToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AcercaDeDCPRetailToolStripMenuItem1, Me.AyudaToolStripMenuItem, Me.RegistrarDCPRetailToolStripMenuItem})
        Me.AcercaDeDCPRetailToolStripMenuItem.Name = "AcercaDeDCPRetailToolStripMenuItem"
        Me.AcercaDeDCPRetailToolStripMenuItem.Size = New System.Drawing.Size(24, 20)
        Me.AcercaDeDCPRetailToolStripMenuItem.Text = "?"
        '
        'AcercaDeDCPRetailToolStripMenuItem1
        '
        Me.AcercaDeDCPRetailToolStripMenuItem1.Name = "AcercaDeDCPRetailToolStripMenuItem1"
        Me.AcercaDeDCPRetailToolStripMenuItem1.Size = New System.Drawing.Size(152, 22)
        Me.AcercaDeDCPRetailToolStripMenuItem1.Text = "Acerca de DCP"
        '
        'AyudaToolStripMenuItem
        '
        Me.AyudaToolStripMenuItem.Name = "AyudaToolStripMenuItem"
        Me.AyudaToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.AyudaToolStripMenuItem.Text = "Ayuda"
        '
        'RegistrarDCPRetailToolStripMenuItem
        '
        Me.RegistrarDCPRetailToolStripMenuItem.Name = "RegistrarDCPRetailToolStripMenuItem"
        Me.RegistrarDCPRetailToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.RegistrarDCPRetailToolStripMenuItem.Text = "Registrar DCP"
        '
        'server
        '
        Me.server.Location = New System.Drawing.Point(577, 81)
        Me.server.Name = "server"
        Me.server.Size = New System.Drawing.Size(120, 20)
        Me.server.TabIndex = 7
        Me.server.Visible = False
        '
        'password
        '
        Me.password.Location = New System.Drawing.Point(577, 39)
        Me.password.Name = "password"
        Me.password.Size = New System.Drawing.Size(120, 20)
        Me.password.TabIndex = 8
        Me.password.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.ok)
        Me.GroupBox1.Controls.Add(Me.textcompro2)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.textcompro)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(4, 387)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(288, 130)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Comprobacion de Huellas"
        Me.GroupBox1.Visible = False
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(107, 95)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(168, 26)
        Me.Button1.TabIndex = 18
        Me.Button1.Text = "Nueva Comprobacion Huella"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ok
        '
        Me.ok.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ok.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ok.Location = New System.Drawing.Point(26, 95)
        Me.ok.Name = "ok"
        Me.ok.Size = New System.Drawing.Size(75, 26)
        Me.ok.TabIndex = 17
        Me.ok.Text = "Ok"
        Me.ok.UseVisualStyleBackColor = True
        '
        'textcompro2
        '
        Me.textcompro2.Location = New System.Drawing.Point(131, 69)
        Me.textcompro2.Name = "textcompro2"
        Me.textcompro2.Size = New System.Drawing.Size(144, 20)
        Me.textcompro2.TabIndex = 16
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(26, 75)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 13)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Nombre Usuario"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(26, 42)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 13)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Codigo Usuario"
        '
        'textcompro
        '
        Me.textcompro.Location = New System.Drawing.Point(132, 39)
        Me.textcompro.Name = "textcompro"
        Me.textcompro.Size = New System.Drawing.Size(48, 20)
        Me.textcompro.TabIndex = 13
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripProgressBar1, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel4, Me.ToolStripStatusLabel5, Me.impre})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 663)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(981, 24)
        Me.StatusStrip1.TabIndex = 14
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(59, 19)
        Me.ToolStripStatusLabel1.Text = "Sin datos"
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(85, 19)
        Me.ToolStripProgressBar1.Text = "Conection OK"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(0, 19)
        '
        'ToolStripStatusLabel4
        '
        Me.ToolStripStatusLabel4.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        Me.ToolStripStatusLabel4.Size = New System.Drawing.Size(14, 19)
        Me.ToolStripStatusLabel4.Text = "."
        '
        'ToolStripStatusLabel5
        '
        Me.ToolStripStatusLabel5.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.ToolStripStatusLabel5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripStatusLabel5.Name = "ToolStripStatusLabel5"
        Me.ToolStripStatusLabel5.Size = New System.Drawing.Size(102, 19)
        Me.ToolStripStatusLabel5.Text = "Impresora Partes:"
        '
        'impre
        '
        Me.impre.ForeColor = System.Drawing.SystemColors.ControlText
        Me.impre.Name = "impre"
        Me.impre.Size = New System.Drawing.Size(53, 19)
        Me.impre.Text = "Ninguna"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(55, 17)
        Me.ToolStripStatusLabel3.Text = "Sin datos."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(889, 633)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 12)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Version"
        '
        'ver
        '
        Me.ver.AutoSize = True
        Me.ver.BackColor = System.Drawing.Color.Transparent
        Me.ver.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ver.ForeColor = System.Drawing.Color.White
        Me.ver.Location = New System.Drawing.Point(930, 633)
        Me.ver.Name = "ver"
        Me.ver.Size = New System.Drawing.Size(44, 12)
        Me.ver.TabIndex = 16
        Me.ver.Text = "Version"
        '
        'checkbd
        '
        Me.checkbd.AutoSize = True
        Me.checkbd.BackColor = System.Drawing.Color.Transparent
        Me.checkbd.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.checkbd.ForeColor = System.Drawing.Color.White
        Me.checkbd.Location = New System.Drawing.Point(869, 649)
        Me.checkbd.Name = "checkbd"
        Me.checkbd.Size = New System.Drawing.Size(114, 12)
        Me.checkbd.TabIndex = 17
        Me.checkbd.Text = "Es preciso actualizar la BD"
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "GarriNo"
        Me.NotifyIcon1.Visible = True
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "C:\Documents and Settings\Usuario\Mis documentos\Ayuda BSO.chm"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(39, 84)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(39, 13)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "Label4"
        Me.Label4.Visible = False
        '
        'distri
        '
        Me.distri.AutoSize = True
        Me.distri.BackColor = System.Drawing.Color.Transparent
        Me.distri.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.distri.ForeColor = System.Drawing.SystemColors.ControlText
        Me.distri.Location = New System.Drawing.Point(450, 642)
        Me.distri.Name = "distri"
        Me.distri.Size = New System.Drawing.Size(15, 13)
        Me.distri.TabIndex = 20
        Me.distri.Text = "--"
        '
        'Timer1
        '
        Me.Timer1.Interval = 300000
        '
        'estinip1
        '
        Me.estinip1.Location = New System.Drawing.Point(749, 321)
        Me.estinip1.Name = "estinip1"
        Me.estinip1.Size = New System.Drawing.Size(100, 20)
        Me.estinip1.TabIndex = 21
        Me.estinip1.Text = "0"
        Me.estinip1.Visible = False
        '
        'estinip2
        '
        Me.estinip2.Location = New System.Drawing.Point(749, 347)
        Me.estinip2.Name = "estinip2"
        Me.estinip2.Size = New System.Drawing.Size(100, 20)
        Me.estinip2.TabIndex = 22
        Me.estinip2.Text = "0"
        Me.estinip2.Visible = False
        '
        'estinip3
        '
        Me.estinip3.Location = New System.Drawing.Point(749, 373)
        Me.estinip3.Name = "estinip3"
        Me.estinip3.Size = New System.Drawing.Size(100, 20)
        Me.estinip3.TabIndex = 23
        Me.estinip3.Text = "0"
        Me.estinip3.Visible = False
        '
        'estinip4
        '
        Me.estinip4.Location = New System.Drawing.Point(749, 399)
        Me.estinip4.Name = "estinip4"
        Me.estinip4.Size = New System.Drawing.Size(100, 20)
        Me.estinip4.TabIndex = 24
        Me.estinip4.Text = "0"
        Me.estinip4.Visible = False
        '
        'segaper
        '
        Me.segaper.Location = New System.Drawing.Point(688, 155)
        Me.segaper.Name = "segaper"
        Me.segaper.Size = New System.Drawing.Size(100, 20)
        Me.segaper.TabIndex = 25
        Me.segaper.Text = "10"
        Me.segaper.Visible = False
        '
        'codusu
        '
        Me.codusu.Location = New System.Drawing.Point(749, 490)
        Me.codusu.Name = "codusu"
        Me.codusu.Size = New System.Drawing.Size(100, 20)
        Me.codusu.TabIndex = 26
        Me.codusu.Visible = False
        '
        'ip3
        '
        Me.ip3.Location = New System.Drawing.Point(339, 255)
        Me.ip3.Name = "ip3"
        Me.ip3.Size = New System.Drawing.Size(46, 20)
        Me.ip3.TabIndex = 27
        Me.ip3.Visible = False
        '
        'ip4
        '
        Me.ip4.Location = New System.Drawing.Point(339, 281)
        Me.ip4.Name = "ip4"
        Me.ip4.Size = New System.Drawing.Size(46, 20)
        Me.ip4.TabIndex = 29
        Me.ip4.Visible = False
        '
        'ip5
        '
        Me.ip5.Location = New System.Drawing.Point(339, 307)
        Me.ip5.Name = "ip5"
        Me.ip5.Size = New System.Drawing.Size(46, 20)
        Me.ip5.TabIndex = 31
        Me.ip5.Visible = False
        '
        'ip2
        '
        Me.ip2.Location = New System.Drawing.Point(339, 229)
        Me.ip2.Name = "ip2"
        Me.ip2.Size = New System.Drawing.Size(46, 20)
        Me.ip2.TabIndex = 33
        Me.ip2.Visible = False
        '
        'ip1
        '
        Me.ip1.Location = New System.Drawing.Point(339, 203)
        Me.ip1.Name = "ip1"
        Me.ip1.Size = New System.Drawing.Size(46, 20)
        Me.ip1.TabIndex = 35
        Me.ip1.Visible = False
        '
        'codadmin
        '
        Me.codadmin.Location = New System.Drawing.Point(464, 490)
        Me.codadmin.Name = "codadmin"
        Me.codadmin.Size = New System.Drawing.Size(100, 20)
        Me.codadmin.TabIndex = 37
        Me.codadmin.Visible = False
        '
        'rp1
        '
        Me.rp1.Location = New System.Drawing.Point(540, 367)
        Me.rp1.Name = "rp1"
        Me.rp1.Size = New System.Drawing.Size(100, 20)
        Me.rp1.TabIndex = 45
        Me.rp1.Visible = False
        '
        'ipp1
        '
        Me.ipp1.Location = New System.Drawing.Point(424, 367)
        Me.ipp1.Name = "ipp1"
        Me.ipp1.Size = New System.Drawing.Size(100, 20)
        Me.ipp1.TabIndex = 44
        Me.ipp1.Visible = False
        '
        'rp2
        '
        Me.rp2.Location = New System.Drawing.Point(540, 393)
        Me.rp2.Name = "rp2"
        Me.rp2.Size = New System.Drawing.Size(100, 20)
        Me.rp2.TabIndex = 43
        Me.rp2.Visible = False
        '
        'ipp2
        '
        Me.ipp2.Location = New System.Drawing.Point(424, 393)
        Me.ipp2.Name = "ipp2"
        Me.ipp2.Size = New System.Drawing.Size(100, 20)
        Me.ipp2.TabIndex = 42
        Me.ipp2.Visible = False
        '
        'rp4
        '
        Me.rp4.Location = New System.Drawing.Point(540, 445)
        Me.rp4.Name = "rp4"
        Me.rp4.Size = New System.Drawing.Size(100, 20)
        Me.rp4.TabIndex = 41
        Me.rp4.Visible = False
        '
        'ipp4
        '
        Me.ipp4.Location = New System.Drawing.Point(424, 445)
        Me.ipp4.Name = "ipp4"
        Me.ipp4.Size = New System.Drawing.Size(100, 20)
        Me.ipp4.TabIndex = 40
        Me.ipp4.Visible = False
        '
        'rp3
        '
        Me.rp3.Location = New System.Drawing.Point(540, 419)
        Me.rp3.Name = "rp3"
        Me.rp3.Size = New System.Drawing.Size(100, 20)
        Me.rp3.TabIndex = 39
        Me.rp3.Visible = False
        '
        'ipp3
        '
        Me.ipp3.Location = New System.Drawing.Point(424, 419)
        Me.ipp3.Name = "ipp3"
        Me.ipp3.Size = New System.Drawing.Size(100, 20)
        Me.ipp3.TabIndex = 38
        Me.ipp3.Visible = False
        '
        'Timer4
        '
        Me.Timer4.Interval = 5000
        '
        'ipcam
        '
        Me.ipcam.Location = New System.Drawing.Point(98, 185)
        Me.ipcam.Name = "ipcam"
        Me.ipcam.Size = New System.Drawing.Size(61, 20)
        Me.ipcam.TabIndex = 46
        Me.ipcam.Text = "192.168.0.174"
        Me.ipcam.Visible = False
        '
        'ipcam2
        '
        Me.ipcam2.Location = New System.Drawing.Point(98, 211)
        Me.ipcam2.Name = "ipcam2"
        Me.ipcam2.Size = New System.Drawing.Size(61, 20)
        Me.ipcam2.TabIndex = 47
        Me.ipcam2.Text = "192.168.0.174"
        Me.ipcam2.Visible = False
        '
        'ipcam3
        '
        Me.ipcam3.Location = New System.Drawing.Point(98, 234)
        Me.ipcam3.Name = "ipcam3"
        Me.ipcam3.Size = New System.Drawing.Size(61, 20)
        Me.ipcam3.TabIndex = 48
        Me.ipcam3.Text = "192.168.0.174"
        Me.ipcam3.Visible = False
        '
        'ipcam4
        '
        Me.ipcam4.Location = New System.Drawing.Point(98, 260)
        Me.ipcam4.Name = "ipcam4"
        Me.ipcam4.Size = New System.Drawing.Size(61, 20)
        Me.ipcam4.TabIndex = 49
        Me.ipcam4.Text = "192.168.0.174"
        Me.ipcam4.Visible = False
        '
        'a
        '
        Me.a.Location = New System.Drawing.Point(165, 185)
        Me.a.Name = "a"
        Me.a.Size = New System.Drawing.Size(24, 20)
        Me.a.TabIndex = 50
        Me.a.Visible = False
        '
        'b
        '
        Me.b.Location = New System.Drawing.Point(195, 185)
        Me.b.Name = "b"
        Me.b.Size = New System.Drawing.Size(24, 20)
        Me.b.TabIndex = 51
        Me.b.Visible = False
        '
        'c
        '
        Me.c.Location = New System.Drawing.Point(225, 185)
        Me.c.Name = "c"
        Me.c.Size = New System.Drawing.Size(24, 20)
        Me.c.TabIndex = 52
        Me.c.Visible = False
        '
        'c2
        '
        Me.c2.Location = New System.Drawing.Point(225, 211)
        Me.c2.Name = "c2"
        Me.c2.Size = New System.Drawing.Size(24, 20)
        Me.c2.TabIndex = 55
        Me.c2.Visible = False
        '
        'b2
        '
        Me.b2.Location = New System.Drawing.Point(195, 211)
        Me.b2.Name = "b2"
        Me.b2.Size = New System.Drawing.Size(24, 20)
        Me.b2.TabIndex = 54
        Me.b2.Visible = False
        '
        'a2
        '
        Me.a2.Location = New System.Drawing.Point(165, 211)
        Me.a2.Name = "a2"
        Me.a2.Size = New System.Drawing.Size(24, 20)
        Me.a2.TabIndex = 53
        Me.a2.Visible = False
        '
        'c3
        '
        Me.c3.Location = New System.Drawing.Point(225, 234)
        Me.c3.Name = "c3"
        Me.c3.Size = New System.Drawing.Size(24, 20)
        Me.c3.TabIndex = 58
        Me.c3.Visible = False
        '
        'b3
        '
        Me.b3.Location = New System.Drawing.Point(195, 234)
        Me.b3.Name = "b3"
        Me.b3.Size = New System.Drawing.Size(24, 20)
        Me.b3.TabIndex = 57
        Me.b3.Visible = False
        '
        'a3
        '
        Me.a3.Location = New System.Drawing.Point(165, 234)
        Me.a3.Name = "a3"
        Me.a3.Size = New System.Drawing.Size(24, 20)
        Me.a3.TabIndex = 56
        Me.a3.Visible = False
        '
        'c4
        '
        Me.c4.Location = New System.Drawing.Point(225, 260)
        Me.c4.Name = "c4"
        Me.c4.Size = New System.Drawing.Size(24, 20)
        Me.c4.TabIndex = 61
        Me.c4.Visible = False
        '
        'b4
        '
        Me.b4.Location = New System.Drawing.Point(195, 260)
        Me.b4.Name = "b4"
        Me.b4.Size = New System.Drawing.Size(24, 20)
        Me.b4.TabIndex = 60
        Me.b4.Visible = False
        '
        'a4
        '
        Me.a4.Location = New System.Drawing.Point(165, 260)
        Me.a4.Name = "a4"
        Me.a4.Size = New System.Drawing.Size(24, 20)
        Me.a4.TabIndex = 59
        Me.a4.Visible = False
        '
        't4
        '
        Me.t4.Location = New System.Drawing.Point(255, 260)
        Me.t4.Name = "t4"
        Me.t4.Size = New System.Drawing.Size(24, 20)
        Me.t4.TabIndex = 65
        Me.t4.Visible = False
        '
        't3
        '
        Me.t3.Location = New System.Drawing.Point(255, 234)
        Me.t3.Name = "t3"
        Me.t3.Size = New System.Drawing.Size(24, 20)
        Me.t3.TabIndex = 64
        Me.t3.Visible = False
        '
        't2
        '
        Me.t2.Location = New System.Drawing.Point(255, 211)
        Me.t2.Name = "t2"
        Me.t2.Size = New System.Drawing.Size(24, 20)
        Me.t2.TabIndex = 63
        Me.t2.Visible = False
        '
        't
        '
        Me.t.Location = New System.Drawing.Point(255, 185)
        Me.t.Name = "t"
        Me.t.Size = New System.Drawing.Size(24, 20)
        Me.t.TabIndex = 62
        Me.t.Visible = False
        '
        'rutg
        '
        Me.rutg.Location = New System.Drawing.Point(98, 296)
        Me.rutg.Name = "rutg"
        Me.rutg.Size = New System.Drawing.Size(100, 20)
        Me.rutg.TabIndex = 66
        Me.rutg.Visible = False
        '
        'segg
        '
        Me.segg.Location = New System.Drawing.Point(214, 300)
        Me.segg.Name = "segg"
        Me.segg.Size = New System.Drawing.Size(100, 20)
        Me.segg.TabIndex = 67
        Me.segg.Visible = False
        '
        'segaper2
        '
        Me.segaper2.Location = New System.Drawing.Point(688, 182)
        Me.segaper2.Name = "segaper2"
        Me.segaper2.Size = New System.Drawing.Size(100, 20)
        Me.segaper2.TabIndex = 68
        Me.segaper2.Text = "10"
        Me.segaper2.Visible = False
        '
        'segaper3
        '
        Me.segaper3.Location = New System.Drawing.Point(688, 208)
        Me.segaper3.Name = "segaper3"
        Me.segaper3.Size = New System.Drawing.Size(100, 20)
        Me.segaper3.TabIndex = 69
        Me.segaper3.Text = "10"
        Me.segaper3.Visible = False
        '
        'segaper4
        '
        Me.segaper4.Location = New System.Drawing.Point(688, 234)
        Me.segaper4.Name = "segaper4"
        Me.segaper4.Size = New System.Drawing.Size(100, 20)
        Me.segaper4.TabIndex = 70
        Me.segaper4.Text = "10"
        Me.segaper4.Visible = False
        '
        'Timer10
        '
        Me.Timer10.Interval = 30000
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.ntarjeta)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.White
        Me.GroupBox2.Location = New System.Drawing.Point(356, 69)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(284, 105)
        Me.GroupBox2.TabIndex = 71
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Tarjeta de Proximidad Desconocida"
        Me.GroupBox2.Visible = False
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button2.Location = New System.Drawing.Point(190, 65)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(54, 25)
        Me.Button2.TabIndex = 17
        Me.Button2.Text = "Ok"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(18, 42)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(112, 13)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Numero de Tarjeta"
        '
        'ntarjeta
        '
        Me.ntarjeta.Location = New System.Drawing.Point(132, 39)
        Me.ntarjeta.Name = "ntarjeta"
        Me.ntarjeta.Size = New System.Drawing.Size(112, 20)
        Me.ntarjeta.TabIndex = 13
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(751, 63)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(205, 14)
        Me.Label7.TabIndex = 73
        Me.Label7.Text = "Velnenix Control de Acceso y Presencia"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(720, 31)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(261, 29)
        Me.Label5.TabIndex = 72
        Me.Label5.Text = "GarriNo Off Face"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Red
        Me.Label8.Location = New System.Drawing.Point(818, 58)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(0, 37)
        Me.Label8.TabIndex = 74
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(81, 646)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(200, 16)
        Me.Label9.TabIndex = 77
        Me.Label9.Text = "Software - Biometria - Seguridad"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(109, 612)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(146, 33)
        Me.Label10.TabIndex = 76
        Me.Label10.Text = "VelneNix"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(3, 579)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(103, 83)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 75
        Me.PictureBox1.TabStop = False
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.nserie)
        Me.GroupBox5.Controls.Add(Me.Label13)
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.ForeColor = System.Drawing.Color.White
        Me.GroupBox5.Location = New System.Drawing.Point(395, 180)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(191, 100)
        Me.GroupBox5.TabIndex = 92
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Aviso Importante"
        Me.GroupBox5.Visible = False
        '
        'nserie
        '
        Me.nserie.Location = New System.Drawing.Point(6, 82)
        Me.nserie.Name = "nserie"
        Me.nserie.Size = New System.Drawing.Size(179, 13)
        Me.nserie.TabIndex = 1
        Me.nserie.Text = "----------------------"
        Me.nserie.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(6, 16)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(176, 58)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Durante los proximos dias se cambiará el sistema. Por favor anote este Nº de ser" & _
            "ie para insertarlo cuando se lo pida: "
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'kbio2
        '
        Me.kbio2.Location = New System.Drawing.Point(24, 349)
        Me.kbio2.Name = "kbio2"
        Me.kbio2.Size = New System.Drawing.Size(28, 20)
        Me.kbio2.TabIndex = 93
        Me.kbio2.Visible = False
        '
        'tt4
        '
        Me.tt4.Location = New System.Drawing.Point(309, 265)
        Me.tt4.Name = "tt4"
        Me.tt4.Size = New System.Drawing.Size(24, 20)
        Me.tt4.TabIndex = 97
        Me.tt4.Visible = False
        '
        'tt3
        '
        Me.tt3.Location = New System.Drawing.Point(309, 239)
        Me.tt3.Name = "tt3"
        Me.tt3.Size = New System.Drawing.Size(24, 20)
        Me.tt3.TabIndex = 96
        Me.tt3.Visible = False
        '
        'tt2
        '
        Me.tt2.Location = New System.Drawing.Point(309, 216)
        Me.tt2.Name = "tt2"
        Me.tt2.Size = New System.Drawing.Size(24, 20)
        Me.tt2.TabIndex = 95
        Me.tt2.Visible = False
        '
        'tt1
        '
        Me.tt1.Location = New System.Drawing.Point(309, 190)
        Me.tt1.Name = "tt1"
        Me.tt1.Size = New System.Drawing.Size(24, 20)
        Me.tt1.TabIndex = 94
        Me.tt1.Visible = False
        '
        'conv_hex_4
        '
        Me.conv_hex_4.Location = New System.Drawing.Point(859, 497)
        Me.conv_hex_4.Name = "conv_hex_4"
        Me.conv_hex_4.Size = New System.Drawing.Size(100, 20)
        Me.conv_hex_4.TabIndex = 101
        Me.conv_hex_4.Text = "0"
        Me.conv_hex_4.Visible = False
        '
        'conv_hex_3
        '
        Me.conv_hex_3.Location = New System.Drawing.Point(859, 471)
        Me.conv_hex_3.Name = "conv_hex_3"
        Me.conv_hex_3.Size = New System.Drawing.Size(100, 20)
        Me.conv_hex_3.TabIndex = 100
        Me.conv_hex_3.Text = "0"
        Me.conv_hex_3.Visible = False
        '
        'conv_hex_2
        '
        Me.conv_hex_2.Location = New System.Drawing.Point(859, 445)
        Me.conv_hex_2.Name = "conv_hex_2"
        Me.conv_hex_2.Size = New System.Drawing.Size(100, 20)
        Me.conv_hex_2.TabIndex = 99
        Me.conv_hex_2.Text = "0"
        Me.conv_hex_2.Visible = False
        '
        'conv_hex_1
        '
        Me.conv_hex_1.Location = New System.Drawing.Point(859, 419)
        Me.conv_hex_1.Name = "conv_hex_1"
        Me.conv_hex_1.Size = New System.Drawing.Size(100, 20)
        Me.conv_hex_1.TabIndex = 98
        Me.conv_hex_1.Text = "0"
        Me.conv_hex_1.Visible = False
        '
        'prtDialog
        '
        Me.prtDialog.UseEXDialog = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(2, 60)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(25, 12)
        Me.Label11.TabIndex = 313
        Me.Label11.Text = "IAD:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'la_ID_IAD
        '
        Me.la_ID_IAD.AutoSize = True
        Me.la_ID_IAD.BackColor = System.Drawing.Color.Transparent
        Me.la_ID_IAD.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.la_ID_IAD.ForeColor = System.Drawing.Color.White
        Me.la_ID_IAD.Location = New System.Drawing.Point(26, 60)
        Me.la_ID_IAD.Name = "la_ID_IAD"
        Me.la_ID_IAD.Size = New System.Drawing.Size(8, 12)
        Me.la_ID_IAD.TabIndex = 312
        Me.la_ID_IAD.Text = "-"
        Me.la_ID_IAD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox11
        '
        Me.PictureBox11.BackColor = System.Drawing.Color.White
        Me.PictureBox11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox11.Image = CType(resources.GetObject("PictureBox11.Image"), System.Drawing.Image)
        Me.PictureBox11.Location = New System.Drawing.Point(3, 28)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(31, 31)
        Me.PictureBox11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox11.TabIndex = 311
        Me.PictureBox11.TabStop = False
        Me.PictureBox11.Visible = False
        '
        'PictureBox12
        '
        Me.PictureBox12.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox12.Image = CType(resources.GetObject("PictureBox12.Image"), System.Drawing.Image)
        Me.PictureBox12.Location = New System.Drawing.Point(3, 28)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(31, 31)
        Me.PictureBox12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox12.TabIndex = 310
        Me.PictureBox12.TabStop = False
        Me.PictureBox12.Visible = False
        '
        'iadok
        '
        Me.iadok.AutoSize = True
        Me.iadok.BackColor = System.Drawing.Color.Transparent
        Me.iadok.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.iadok.ForeColor = System.Drawing.Color.White
        Me.iadok.Location = New System.Drawing.Point(36, 31)
        Me.iadok.Name = "iadok"
        Me.iadok.Size = New System.Drawing.Size(155, 12)
        Me.iadok.TabIndex = 309
        Me.iadok.Text = "I.A.D.: Sistema Comprobado."
        Me.iadok.Visible = False
        '
        'iad
        '
        Me.iad.AutoSize = True
        Me.iad.BackColor = System.Drawing.Color.Transparent
        Me.iad.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.iad.ForeColor = System.Drawing.Color.White
        Me.iad.Location = New System.Drawing.Point(36, 31)
        Me.iad.Name = "iad"
        Me.iad.Size = New System.Drawing.Size(184, 12)
        Me.iad.TabIndex = 308
        Me.iad.Text = "I.A.D.: Comprobando el Sistema ..."
        Me.iad.Visible = False
        '
        'aviso
        '
        Me.aviso.AutoSize = True
        Me.aviso.BackColor = System.Drawing.Color.White
        Me.aviso.Location = New System.Drawing.Point(37, 46)
        Me.aviso.Name = "aviso"
        Me.aviso.Size = New System.Drawing.Size(39, 13)
        Me.aviso.TabIndex = 307
        Me.aviso.Text = "Label3"
        Me.aviso.Visible = False
        '
        'Timer5
        '
        Me.Timer5.Interval = 1000
        '
        'msgIAD
        '
        Me.msgIAD.BackColor = System.Drawing.Color.Transparent
        Me.msgIAD.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.msgIAD.ForeColor = System.Drawing.Color.White
        Me.msgIAD.Location = New System.Drawing.Point(309, 310)
        Me.msgIAD.Name = "msgIAD"
        Me.msgIAD.Size = New System.Drawing.Size(468, 80)
        Me.msgIAD.TabIndex = 314
        Me.msgIAD.Text = "Mensaje IAD"
        Me.msgIAD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.msgIAD.Visible = False
        '
        'Text1
        '
        Me.Text1.Location = New System.Drawing.Point(77, 373)
        Me.Text1.Multiline = True
        Me.Text1.Name = "Text1"
        Me.Text1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Text1.Size = New System.Drawing.Size(719, 121)
        Me.Text1.TabIndex = 315
        Me.Text1.Visible = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(808, 86)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(103, 110)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 318
        Me.PictureBox2.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(782, 203)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(150, 113)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 319
        Me.PictureBox3.TabStop = False
        '
        'carga
        '
        Me.carga.BackColor = System.Drawing.Color.PaleGreen
        Me.carga.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.carga.Location = New System.Drawing.Point(782, 321)
        Me.carga.Name = "carga"
        Me.carga.Size = New System.Drawing.Size(150, 20)
        Me.carga.TabIndex = 320
        Me.carga.Text = "Carga Fichajes Automatica"
        Me.carga.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.carga.Visible = False
        '
        'borrado
        '
        Me.borrado.BackColor = System.Drawing.Color.PaleGreen
        Me.borrado.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.borrado.Location = New System.Drawing.Point(782, 365)
        Me.borrado.Name = "borrado"
        Me.borrado.Size = New System.Drawing.Size(150, 20)
        Me.borrado.TabIndex = 321
        Me.borrado.Text = "Borrado Fichajes Automatico"
        Me.borrado.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.borrado.Visible = False
        '
        'UFT
        '
        Me.UFT.BackColor = System.Drawing.Color.Transparent
        Me.UFT.ForeColor = System.Drawing.Color.Black
        Me.UFT.Location = New System.Drawing.Point(782, 346)
        Me.UFT.Name = "UFT"
        Me.UFT.Size = New System.Drawing.Size(153, 13)
        Me.UFT.TabIndex = 322
        Me.UFT.Text = "--"
        Me.UFT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.ultima_version_Autorizada)
        Me.Panel1.Controls.Add(Me.f_hasta_asis)
        Me.Panel1.Controls.Add(Me.est_Asis)
        Me.Panel1.Controls.Add(Me.P_Act)
        Me.Panel1.Controls.Add(Me.Label42)
        Me.Panel1.Controls.Add(Me.asis_cuidado)
        Me.Panel1.Controls.Add(Me.asis_no)
        Me.Panel1.Controls.Add(Me.comen_asis)
        Me.Panel1.Controls.Add(Me.asis_si)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.asis_nose)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Location = New System.Drawing.Point(4, 75)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(205, 227)
        Me.Panel1.TabIndex = 323
        '
        'ultima_version_Autorizada
        '
        Me.ultima_version_Autorizada.AutoSize = True
        Me.ultima_version_Autorizada.BackColor = System.Drawing.Color.Transparent
        Me.ultima_version_Autorizada.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ultima_version_Autorizada.ForeColor = System.Drawing.Color.White
        Me.ultima_version_Autorizada.Location = New System.Drawing.Point(104, 109)
        Me.ultima_version_Autorizada.Name = "ultima_version_Autorizada"
        Me.ultima_version_Autorizada.Size = New System.Drawing.Size(72, 11)
        Me.ultima_version_Autorizada.TabIndex = 321
        Me.ultima_version_Autorizada.Text = "Sin determinar"
        '
        'f_hasta_asis
        '
        Me.f_hasta_asis.AutoSize = True
        Me.f_hasta_asis.BackColor = System.Drawing.Color.Transparent
        Me.f_hasta_asis.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.f_hasta_asis.ForeColor = System.Drawing.Color.White
        Me.f_hasta_asis.Location = New System.Drawing.Point(106, 73)
        Me.f_hasta_asis.Name = "f_hasta_asis"
        Me.f_hasta_asis.Size = New System.Drawing.Size(64, 12)
        Me.f_hasta_asis.TabIndex = 320
        Me.f_hasta_asis.Text = "Sin determinar"
        '
        'est_Asis
        '
        Me.est_Asis.AutoSize = True
        Me.est_Asis.BackColor = System.Drawing.Color.Transparent
        Me.est_Asis.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.est_Asis.ForeColor = System.Drawing.Color.White
        Me.est_Asis.Location = New System.Drawing.Point(106, 40)
        Me.est_Asis.Name = "est_Asis"
        Me.est_Asis.Size = New System.Drawing.Size(64, 12)
        Me.est_Asis.TabIndex = 319
        Me.est_Asis.Text = "Sin determinar"
        '
        'P_Act
        '
        Me.P_Act.BackColor = System.Drawing.Color.LightGreen
        Me.P_Act.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.P_Act.Controls.Add(Me.Label47)
        Me.P_Act.Controls.Add(Me.Label48)
        Me.P_Act.Controls.Add(Me.PictureBox13)
        Me.P_Act.Location = New System.Drawing.Point(2, 186)
        Me.P_Act.Name = "P_Act"
        Me.P_Act.Size = New System.Drawing.Size(198, 35)
        Me.P_Act.TabIndex = 318
        Me.P_Act.Visible = False
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.Black
        Me.Label47.Location = New System.Drawing.Point(39, 17)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(147, 11)
        Me.Label47.TabIndex = 314
        Me.Label47.Text = "Clic aqui para mas información"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.Black
        Me.Label48.Location = New System.Drawing.Point(48, 2)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(128, 12)
        Me.Label48.TabIndex = 303
        Me.Label48.Text = "Actualización disponible"
        '
        'PictureBox13
        '
        Me.PictureBox13.Image = CType(resources.GetObject("PictureBox13.Image"), System.Drawing.Image)
        Me.PictureBox13.Location = New System.Drawing.Point(4, 3)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(25, 28)
        Me.PictureBox13.TabIndex = 0
        Me.PictureBox13.TabStop = False
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.White
        Me.Label42.Location = New System.Drawing.Point(105, 91)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(99, 12)
        Me.Label42.TabIndex = 316
        Me.Label42.Text = "Version Permitida:"
        '
        'asis_cuidado
        '
        Me.asis_cuidado.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.asis_cuidado.Image = CType(resources.GetObject("asis_cuidado.Image"), System.Drawing.Image)
        Me.asis_cuidado.Location = New System.Drawing.Point(3, 23)
        Me.asis_cuidado.Name = "asis_cuidado"
        Me.asis_cuidado.Size = New System.Drawing.Size(96, 96)
        Me.asis_cuidado.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.asis_cuidado.TabIndex = 304
        Me.asis_cuidado.TabStop = False
        Me.asis_cuidado.Visible = False
        '
        'asis_no
        '
        Me.asis_no.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.asis_no.Image = CType(resources.GetObject("asis_no.Image"), System.Drawing.Image)
        Me.asis_no.Location = New System.Drawing.Point(3, 23)
        Me.asis_no.Name = "asis_no"
        Me.asis_no.Size = New System.Drawing.Size(96, 96)
        Me.asis_no.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.asis_no.TabIndex = 303
        Me.asis_no.TabStop = False
        Me.asis_no.Visible = False
        '
        'comen_asis
        '
        Me.comen_asis.AutoSize = True
        Me.comen_asis.BackColor = System.Drawing.Color.Transparent
        Me.comen_asis.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comen_asis.ForeColor = System.Drawing.Color.White
        Me.comen_asis.Location = New System.Drawing.Point(3, 136)
        Me.comen_asis.Name = "comen_asis"
        Me.comen_asis.Size = New System.Drawing.Size(84, 11)
        Me.comen_asis.TabIndex = 303
        Me.comen_asis.Text = "Sin Comentarios."
        '
        'asis_si
        '
        Me.asis_si.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.asis_si.Image = CType(resources.GetObject("asis_si.Image"), System.Drawing.Image)
        Me.asis_si.Location = New System.Drawing.Point(3, 23)
        Me.asis_si.Name = "asis_si"
        Me.asis_si.Size = New System.Drawing.Size(96, 96)
        Me.asis_si.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.asis_si.TabIndex = 302
        Me.asis_si.TabStop = False
        Me.asis_si.Visible = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(3, 122)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(33, 12)
        Me.Label14.TabIndex = 302
        Me.Label14.Text = "Nota:"
        '
        'asis_nose
        '
        Me.asis_nose.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.asis_nose.Image = CType(resources.GetObject("asis_nose.Image"), System.Drawing.Image)
        Me.asis_nose.Location = New System.Drawing.Point(3, 23)
        Me.asis_nose.Name = "asis_nose"
        Me.asis_nose.Size = New System.Drawing.Size(96, 96)
        Me.asis_nose.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.asis_nose.TabIndex = 296
        Me.asis_nose.TabStop = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(2, 4)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(192, 12)
        Me.Label12.TabIndex = 297
        Me.Label12.Text = "Asistencia Tecnica / Actualizaciones"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(105, 22)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(44, 12)
        Me.Label17.TabIndex = 298
        Me.Label17.Text = "Estado:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Location = New System.Drawing.Point(105, 55)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(74, 12)
        Me.Label18.TabIndex = 300
        Me.Label18.Text = "Valida Hasta:"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'estadoterminales
        '
        Me.estadoterminales.BackColor = System.Drawing.Color.Transparent
        Me.estadoterminales.Controls.Add(Me.desc5)
        Me.estadoterminales.Controls.Add(Me.desc4)
        Me.estadoterminales.Controls.Add(Me.desc3)
        Me.estadoterminales.Controls.Add(Me.desc2)
        Me.estadoterminales.Controls.Add(Me.desc1)
        Me.estadoterminales.Controls.Add(Me.desc11)
        Me.estadoterminales.Controls.Add(Me.e_p15)
        Me.estadoterminales.Controls.Add(Me.e_p14)
        Me.estadoterminales.Controls.Add(Me.e_p13)
        Me.estadoterminales.Controls.Add(Me.e_p12)
        Me.estadoterminales.Controls.Add(Me.e_p11)
        Me.estadoterminales.Controls.Add(Me.e_p10)
        Me.estadoterminales.Controls.Add(Me.e_p9)
        Me.estadoterminales.Controls.Add(Me.e_p8)
        Me.estadoterminales.Controls.Add(Me.e_p7)
        Me.estadoterminales.Controls.Add(Me.e_p6)
        Me.estadoterminales.Controls.Add(Me.e_p5)
        Me.estadoterminales.Controls.Add(Me.e_p4)
        Me.estadoterminales.Controls.Add(Me.e_p3)
        Me.estadoterminales.Controls.Add(Me.e_p2)
        Me.estadoterminales.Controls.Add(Me.e_p1)
        Me.estadoterminales.Controls.Add(Me.desc15)
        Me.estadoterminales.Controls.Add(Me.desc14)
        Me.estadoterminales.Controls.Add(Me.desc13)
        Me.estadoterminales.Controls.Add(Me.desc12)
        Me.estadoterminales.Controls.Add(Me.desc10)
        Me.estadoterminales.Controls.Add(Me.desc9)
        Me.estadoterminales.Controls.Add(Me.desc8)
        Me.estadoterminales.Controls.Add(Me.desc7)
        Me.estadoterminales.Controls.Add(Me.desc6)
        Me.estadoterminales.ForeColor = System.Drawing.Color.Black
        Me.estadoterminales.Location = New System.Drawing.Point(795, 404)
        Me.estadoterminales.Name = "estadoterminales"
        Me.estadoterminales.Size = New System.Drawing.Size(131, 200)
        Me.estadoterminales.TabIndex = 376
        Me.estadoterminales.TabStop = False
        Me.estadoterminales.Text = "Estado Terminales"
        '
        'desc5
        '
        Me.desc5.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.desc5.ForeColor = System.Drawing.Color.Black
        Me.desc5.Location = New System.Drawing.Point(7, 115)
        Me.desc5.Name = "desc5"
        Me.desc5.Size = New System.Drawing.Size(89, 20)
        Me.desc5.TabIndex = 35
        Me.desc5.Text = "Terminal 1"
        Me.desc5.Visible = False
        '
        'desc4
        '
        Me.desc4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.desc4.ForeColor = System.Drawing.Color.Black
        Me.desc4.Location = New System.Drawing.Point(7, 92)
        Me.desc4.Name = "desc4"
        Me.desc4.Size = New System.Drawing.Size(89, 20)
        Me.desc4.TabIndex = 34
        Me.desc4.Text = "Terminal 1"
        Me.desc4.Visible = False
        '
        'desc3
        '
        Me.desc3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.desc3.ForeColor = System.Drawing.Color.Black
        Me.desc3.Location = New System.Drawing.Point(7, 69)
        Me.desc3.Name = "desc3"
        Me.desc3.Size = New System.Drawing.Size(89, 20)
        Me.desc3.TabIndex = 33
        Me.desc3.Text = "Terminal 1"
        Me.desc3.Visible = False
        '
        'desc2
        '
        Me.desc2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.desc2.ForeColor = System.Drawing.Color.Black
        Me.desc2.Location = New System.Drawing.Point(7, 44)
        Me.desc2.Name = "desc2"
        Me.desc2.Size = New System.Drawing.Size(89, 20)
        Me.desc2.TabIndex = 32
        Me.desc2.Text = "Terminal 1"
        Me.desc2.Visible = False
        '
        'desc1
        '
        Me.desc1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.desc1.ForeColor = System.Drawing.Color.Black
        Me.desc1.Location = New System.Drawing.Point(7, 22)
        Me.desc1.Name = "desc1"
        Me.desc1.Size = New System.Drawing.Size(89, 20)
        Me.desc1.TabIndex = 31
        Me.desc1.Text = "Terminal 1"
        Me.desc1.Visible = False
        '
        'desc11
        '
        Me.desc11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.desc11.ForeColor = System.Drawing.Color.Black
        Me.desc11.Location = New System.Drawing.Point(7, 255)
        Me.desc11.Name = "desc11"
        Me.desc11.Size = New System.Drawing.Size(89, 20)
        Me.desc11.TabIndex = 30
        Me.desc11.Text = "Terminal 1"
        Me.desc11.Visible = False
        '
        'e_p15
        '
        Me.e_p15.BackColor = System.Drawing.Color.Red
        Me.e_p15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.e_p15.Location = New System.Drawing.Point(100, 348)
        Me.e_p15.Name = "e_p15"
        Me.e_p15.Size = New System.Drawing.Size(26, 19)
        Me.e_p15.TabIndex = 29
        Me.e_p15.Visible = False
        '
        'e_p14
        '
        Me.e_p14.BackColor = System.Drawing.Color.Red
        Me.e_p14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.e_p14.Location = New System.Drawing.Point(100, 325)
        Me.e_p14.Name = "e_p14"
        Me.e_p14.Size = New System.Drawing.Size(26, 19)
        Me.e_p14.TabIndex = 28
        Me.e_p14.Visible = False
        '
        'e_p13
        '
        Me.e_p13.BackColor = System.Drawing.Color.Red
        Me.e_p13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.e_p13.Location = New System.Drawing.Point(100, 302)
        Me.e_p13.Name = "e_p13"
        Me.e_p13.Size = New System.Drawing.Size(26, 19)
        Me.e_p13.TabIndex = 27
        Me.e_p13.Visible = False
        '
        'e_p12
        '
        Me.e_p12.BackColor = System.Drawing.Color.Red
        Me.e_p12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.e_p12.Location = New System.Drawing.Point(100, 278)
        Me.e_p12.Name = "e_p12"
        Me.e_p12.Size = New System.Drawing.Size(26, 19)
        Me.e_p12.TabIndex = 26
        Me.e_p12.Visible = False
        '
        'e_p11
        '
        Me.e_p11.BackColor = System.Drawing.Color.Red
        Me.e_p11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.e_p11.Location = New System.Drawing.Point(100, 254)
        Me.e_p11.Name = "e_p11"
        Me.e_p11.Size = New System.Drawing.Size(26, 19)
        Me.e_p11.TabIndex = 25
        Me.e_p11.Visible = False
        '
        'e_p10
        '
        Me.e_p10.BackColor = System.Drawing.Color.Red
        Me.e_p10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.e_p10.Location = New System.Drawing.Point(100, 231)
        Me.e_p10.Name = "e_p10"
        Me.e_p10.Size = New System.Drawing.Size(26, 19)
        Me.e_p10.TabIndex = 24
        Me.e_p10.Visible = False
        '
        'e_p9
        '
        Me.e_p9.BackColor = System.Drawing.Color.Red
        Me.e_p9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.e_p9.Location = New System.Drawing.Point(100, 206)
        Me.e_p9.Name = "e_p9"
        Me.e_p9.Size = New System.Drawing.Size(26, 19)
        Me.e_p9.TabIndex = 23
        Me.e_p9.Visible = False
        '
        'e_p8
        '
        Me.e_p8.BackColor = System.Drawing.Color.Red
        Me.e_p8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.e_p8.Location = New System.Drawing.Point(100, 183)
        Me.e_p8.Name = "e_p8"
        Me.e_p8.Size = New System.Drawing.Size(26, 19)
        Me.e_p8.TabIndex = 22
        Me.e_p8.Visible = False
        '
        'e_p7
        '
        Me.e_p7.BackColor = System.Drawing.Color.Red
        Me.e_p7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.e_p7.Location = New System.Drawing.Point(100, 160)
        Me.e_p7.Name = "e_p7"
        Me.e_p7.Size = New System.Drawing.Size(26, 19)
        Me.e_p7.TabIndex = 21
        Me.e_p7.Visible = False
        '
        'e_p6
        '
        Me.e_p6.BackColor = System.Drawing.Color.Red
        Me.e_p6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.e_p6.Location = New System.Drawing.Point(100, 136)
        Me.e_p6.Name = "e_p6"
        Me.e_p6.Size = New System.Drawing.Size(26, 19)
        Me.e_p6.TabIndex = 20
        Me.e_p6.Visible = False
        '
        'e_p5
        '
        Me.e_p5.BackColor = System.Drawing.Color.Red
        Me.e_p5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.e_p5.Location = New System.Drawing.Point(100, 113)
        Me.e_p5.Name = "e_p5"
        Me.e_p5.Size = New System.Drawing.Size(26, 19)
        Me.e_p5.TabIndex = 19
        Me.e_p5.Visible = False
        '
        'e_p4
        '
        Me.e_p4.BackColor = System.Drawing.Color.Red
        Me.e_p4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.e_p4.Location = New System.Drawing.Point(100, 89)
        Me.e_p4.Name = "e_p4"
        Me.e_p4.Size = New System.Drawing.Size(26, 19)
        Me.e_p4.TabIndex = 18
        Me.e_p4.Visible = False
        '
        'e_p3
        '
        Me.e_p3.BackColor = System.Drawing.Color.Red
        Me.e_p3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.e_p3.Location = New System.Drawing.Point(100, 66)
        Me.e_p3.Name = "e_p3"
        Me.e_p3.Size = New System.Drawing.Size(26, 19)
        Me.e_p3.TabIndex = 17
        Me.e_p3.Visible = False
        '
        'e_p2
        '
        Me.e_p2.BackColor = System.Drawing.Color.Red
        Me.e_p2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.e_p2.Location = New System.Drawing.Point(100, 43)
        Me.e_p2.Name = "e_p2"
        Me.e_p2.Size = New System.Drawing.Size(26, 19)
        Me.e_p2.TabIndex = 16
        Me.e_p2.Visible = False
        '
        'e_p1
        '
        Me.e_p1.BackColor = System.Drawing.Color.Green
        Me.e_p1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.e_p1.Location = New System.Drawing.Point(100, 20)
        Me.e_p1.Name = "e_p1"
        Me.e_p1.Size = New System.Drawing.Size(26, 19)
        Me.e_p1.TabIndex = 15
        Me.e_p1.Visible = False
        '
        'desc15
        '
        Me.desc15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.desc15.ForeColor = System.Drawing.Color.Black
        Me.desc15.Location = New System.Drawing.Point(7, 354)
        Me.desc15.Name = "desc15"
        Me.desc15.Size = New System.Drawing.Size(89, 20)
        Me.desc15.TabIndex = 14
        Me.desc15.Text = "Terminal 1"
        Me.desc15.Visible = False
        '
        'desc14
        '
        Me.desc14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.desc14.ForeColor = System.Drawing.Color.Black
        Me.desc14.Location = New System.Drawing.Point(7, 330)
        Me.desc14.Name = "desc14"
        Me.desc14.Size = New System.Drawing.Size(89, 20)
        Me.desc14.TabIndex = 13
        Me.desc14.Text = "Terminal 1"
        Me.desc14.Visible = False
        '
        'desc13
        '
        Me.desc13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.desc13.ForeColor = System.Drawing.Color.Black
        Me.desc13.Location = New System.Drawing.Point(7, 306)
        Me.desc13.Name = "desc13"
        Me.desc13.Size = New System.Drawing.Size(89, 20)
        Me.desc13.TabIndex = 12
        Me.desc13.Text = "Terminal 1"
        Me.desc13.Visible = False
        '
        'desc12
        '
        Me.desc12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.desc12.ForeColor = System.Drawing.Color.Black
        Me.desc12.Location = New System.Drawing.Point(7, 281)
        Me.desc12.Name = "desc12"
        Me.desc12.Size = New System.Drawing.Size(89, 20)
        Me.desc12.TabIndex = 11
        Me.desc12.Text = "Terminal 1"
        Me.desc12.Visible = False
        '
        'desc10
        '
        Me.desc10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.desc10.ForeColor = System.Drawing.Color.Black
        Me.desc10.Location = New System.Drawing.Point(7, 232)
        Me.desc10.Name = "desc10"
        Me.desc10.Size = New System.Drawing.Size(89, 20)
        Me.desc10.TabIndex = 10
        Me.desc10.Text = "Terminal 1"
        Me.desc10.Visible = False
        '
        'desc9
        '
        Me.desc9.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.desc9.ForeColor = System.Drawing.Color.Black
        Me.desc9.Location = New System.Drawing.Point(7, 208)
        Me.desc9.Name = "desc9"
        Me.desc9.Size = New System.Drawing.Size(89, 20)
        Me.desc9.TabIndex = 9
        Me.desc9.Text = "Terminal 1"
        Me.desc9.Visible = False
        '
        'desc8
        '
        Me.desc8.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.desc8.ForeColor = System.Drawing.Color.Black
        Me.desc8.Location = New System.Drawing.Point(7, 186)
        Me.desc8.Name = "desc8"
        Me.desc8.Size = New System.Drawing.Size(89, 20)
        Me.desc8.TabIndex = 8
        Me.desc8.Text = "Terminal 1"
        Me.desc8.Visible = False
        '
        'desc7
        '
        Me.desc7.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.desc7.ForeColor = System.Drawing.Color.Black
        Me.desc7.Location = New System.Drawing.Point(7, 163)
        Me.desc7.Name = "desc7"
        Me.desc7.Size = New System.Drawing.Size(89, 20)
        Me.desc7.TabIndex = 7
        Me.desc7.Text = "Terminal 1"
        Me.desc7.Visible = False
        '
        'desc6
        '
        Me.desc6.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.desc6.ForeColor = System.Drawing.Color.Black
        Me.desc6.Location = New System.Drawing.Point(7, 140)
        Me.desc6.Name = "desc6"
        Me.desc6.Size = New System.Drawing.Size(89, 20)
        Me.desc6.TabIndex = 6
        Me.desc6.Text = "Terminal 1"
        Me.desc6.Visible = False
        '
        'Timer_reconexiones
        '
        Me.Timer_reconexiones.Interval = 120000
        '
        'ip6
        '
        Me.ip6.Location = New System.Drawing.Point(339, 339)
        Me.ip6.Name = "ip6"
        Me.ip6.Size = New System.Drawing.Size(46, 20)
        Me.ip6.TabIndex = 380
        Me.ip6.Visible = False
        '
        'ip9
        '
        Me.ip9.Location = New System.Drawing.Point(339, 417)
        Me.ip9.Name = "ip9"
        Me.ip9.Size = New System.Drawing.Size(46, 20)
        Me.ip9.TabIndex = 379
        Me.ip9.Visible = False
        '
        'ip8
        '
        Me.ip8.Location = New System.Drawing.Point(339, 391)
        Me.ip8.Name = "ip8"
        Me.ip8.Size = New System.Drawing.Size(46, 20)
        Me.ip8.TabIndex = 378
        Me.ip8.Visible = False
        '
        'ip7
        '
        Me.ip7.Location = New System.Drawing.Point(339, 365)
        Me.ip7.Name = "ip7"
        Me.ip7.Size = New System.Drawing.Size(46, 20)
        Me.ip7.TabIndex = 377
        Me.ip7.Visible = False
        '
        'AVISOS
        '
        Me.AVISOS.BackColor = System.Drawing.Color.Black
        Me.AVISOS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AVISOS.ForeColor = System.Drawing.Color.LimeGreen
        Me.AVISOS.Location = New System.Drawing.Point(5, 483)
        Me.AVISOS.Multiline = True
        Me.AVISOS.Name = "AVISOS"
        Me.AVISOS.ReadOnly = True
        Me.AVISOS.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.AVISOS.Size = New System.Drawing.Size(783, 87)
        Me.AVISOS.TabIndex = 445
        Me.AVISOS.Text = "==============================================================================" & _
            "================================================"
        Me.AVISOS.Visible = False
        '
        'port_6
        '
        Me.port_6.Location = New System.Drawing.Point(594, 313)
        Me.port_6.Name = "port_6"
        Me.port_6.Size = New System.Drawing.Size(46, 20)
        Me.port_6.TabIndex = 454
        Me.port_6.Visible = False
        '
        'port_9
        '
        Me.port_9.Location = New System.Drawing.Point(594, 391)
        Me.port_9.Name = "port_9"
        Me.port_9.Size = New System.Drawing.Size(46, 20)
        Me.port_9.TabIndex = 453
        Me.port_9.Visible = False
        '
        'port_8
        '
        Me.port_8.Location = New System.Drawing.Point(594, 365)
        Me.port_8.Name = "port_8"
        Me.port_8.Size = New System.Drawing.Size(46, 20)
        Me.port_8.TabIndex = 452
        Me.port_8.Visible = False
        '
        'port_7
        '
        Me.port_7.Location = New System.Drawing.Point(594, 339)
        Me.port_7.Name = "port_7"
        Me.port_7.Size = New System.Drawing.Size(46, 20)
        Me.port_7.TabIndex = 451
        Me.port_7.Visible = False
        '
        'port_1
        '
        Me.port_1.Location = New System.Drawing.Point(594, 177)
        Me.port_1.Name = "port_1"
        Me.port_1.Size = New System.Drawing.Size(46, 20)
        Me.port_1.TabIndex = 450
        Me.port_1.Visible = False
        '
        'port_2
        '
        Me.port_2.Location = New System.Drawing.Point(594, 203)
        Me.port_2.Name = "port_2"
        Me.port_2.Size = New System.Drawing.Size(46, 20)
        Me.port_2.TabIndex = 449
        Me.port_2.Visible = False
        '
        'port_5
        '
        Me.port_5.Location = New System.Drawing.Point(594, 281)
        Me.port_5.Name = "port_5"
        Me.port_5.Size = New System.Drawing.Size(46, 20)
        Me.port_5.TabIndex = 448
        Me.port_5.Visible = False
        '
        'port_4
        '
        Me.port_4.Location = New System.Drawing.Point(594, 255)
        Me.port_4.Name = "port_4"
        Me.port_4.Size = New System.Drawing.Size(46, 20)
        Me.port_4.TabIndex = 447
        Me.port_4.Visible = False
        '
        'port_3
        '
        Me.port_3.Location = New System.Drawing.Point(594, 229)
        Me.port_3.Name = "port_3"
        Me.port_3.Size = New System.Drawing.Size(46, 20)
        Me.port_3.TabIndex = 446
        Me.port_3.Visible = False
        '
        'pass_6
        '
        Me.pass_6.Location = New System.Drawing.Point(646, 313)
        Me.pass_6.Name = "pass_6"
        Me.pass_6.Size = New System.Drawing.Size(46, 20)
        Me.pass_6.TabIndex = 463
        Me.pass_6.Visible = False
        '
        'pass_9
        '
        Me.pass_9.Location = New System.Drawing.Point(646, 391)
        Me.pass_9.Name = "pass_9"
        Me.pass_9.Size = New System.Drawing.Size(46, 20)
        Me.pass_9.TabIndex = 462
        Me.pass_9.Visible = False
        '
        'pass_8
        '
        Me.pass_8.Location = New System.Drawing.Point(646, 365)
        Me.pass_8.Name = "pass_8"
        Me.pass_8.Size = New System.Drawing.Size(46, 20)
        Me.pass_8.TabIndex = 461
        Me.pass_8.Visible = False
        '
        'pass_7
        '
        Me.pass_7.Location = New System.Drawing.Point(646, 339)
        Me.pass_7.Name = "pass_7"
        Me.pass_7.Size = New System.Drawing.Size(46, 20)
        Me.pass_7.TabIndex = 460
        Me.pass_7.Visible = False
        '
        'pass_1
        '
        Me.pass_1.Location = New System.Drawing.Point(646, 177)
        Me.pass_1.Name = "pass_1"
        Me.pass_1.Size = New System.Drawing.Size(46, 20)
        Me.pass_1.TabIndex = 459
        Me.pass_1.Visible = False
        '
        'pass_2
        '
        Me.pass_2.Location = New System.Drawing.Point(646, 203)
        Me.pass_2.Name = "pass_2"
        Me.pass_2.Size = New System.Drawing.Size(46, 20)
        Me.pass_2.TabIndex = 458
        Me.pass_2.Visible = False
        '
        'pass_5
        '
        Me.pass_5.Location = New System.Drawing.Point(646, 281)
        Me.pass_5.Name = "pass_5"
        Me.pass_5.Size = New System.Drawing.Size(46, 20)
        Me.pass_5.TabIndex = 457
        Me.pass_5.Visible = False
        '
        'pass_4
        '
        Me.pass_4.Location = New System.Drawing.Point(646, 255)
        Me.pass_4.Name = "pass_4"
        Me.pass_4.Size = New System.Drawing.Size(46, 20)
        Me.pass_4.TabIndex = 456
        Me.pass_4.Visible = False
        '
        'pass_3
        '
        Me.pass_3.Location = New System.Drawing.Point(646, 229)
        Me.pass_3.Name = "pass_3"
        Me.pass_3.Size = New System.Drawing.Size(46, 20)
        Me.pass_3.TabIndex = 455
        Me.pass_3.Visible = False
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(404, 6)
        '
        'ImportarDesdeArchivoToolStripMenuItem
        '
        Me.ImportarDesdeArchivoToolStripMenuItem.Name = "ImportarDesdeArchivoToolStripMenuItem"
        Me.ImportarDesdeArchivoToolStripMenuItem.Size = New System.Drawing.Size(407, 22)
        Me.ImportarDesdeArchivoToolStripMenuItem.Text = "Importar Todos los usuarios desde archivo"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(981, 687)
        Me.Controls.Add(Me.pass_6)
        Me.Controls.Add(Me.pass_9)
        Me.Controls.Add(Me.pass_8)
        Me.Controls.Add(Me.pass_7)
        Me.Controls.Add(Me.pass_1)
        Me.Controls.Add(Me.pass_2)
        Me.Controls.Add(Me.pass_5)
        Me.Controls.Add(Me.pass_4)
        Me.Controls.Add(Me.pass_3)
        Me.Controls.Add(Me.port_6)
        Me.Controls.Add(Me.port_9)
        Me.Controls.Add(Me.port_8)
        Me.Controls.Add(Me.port_7)
        Me.Controls.Add(Me.port_1)
        Me.Controls.Add(Me.port_2)
        Me.Controls.Add(Me.port_5)
        Me.Controls.Add(Me.port_4)
        Me.Controls.Add(Me.port_3)
        Me.Controls.Add(Me.AVISOS)
        Me.Controls.Add(Me.ip6)
        Me.Controls.Add(Me.ip9)
        Me.Controls.Add(Me.ip8)
        Me.Controls.Add(Me.ip7)
        Me.Controls.Add(Me.ip1)
        Me.Controls.Add(Me.ip2)
        Me.Controls.Add(Me.ip5)
        Me.Controls.Add(Me.ip4)
        Me.Controls.Add(Me.ip3)
        Me.Controls.Add(Me.estadoterminales)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.UFT)
        Me.Controls.Add(Me.borrado)
        Me.Controls.Add(Me.carga)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.msgIAD)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.la_ID_IAD)
        Me.Controls.Add(Me.PictureBox11)
        Me.Controls.Add(Me.PictureBox12)
        Me.Controls.Add(Me.iadok)
        Me.Controls.Add(Me.iad)
        Me.Controls.Add(Me.aviso)
        Me.Controls.Add(Me.conv_hex_4)
        Me.Controls.Add(Me.conv_hex_3)
        Me.Controls.Add(Me.conv_hex_2)
        Me.Controls.Add(Me.conv_hex_1)
        Me.Controls.Add(Me.tt4)
        Me.Controls.Add(Me.tt3)
        Me.Controls.Add(Me.tt2)
        Me.Controls.Add(Me.tt1)
        Me.Controls.Add(Me.kbio2)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.segaper4)
        Me.Controls.Add(Me.segaper3)
        Me.Controls.Add(Me.segaper2)
        Me.Controls.Add(Me.segg)
        Me.Controls.Add(Me.rutg)
        Me.Controls.Add(Me.t4)
        Me.Controls.Add(Me.t3)
        Me.Controls.Add(Me.t2)
        Me.Controls.Add(Me.t)
        Me.Controls.Add(Me.c4)
        Me.Controls.Add(Me.b4)
        Me.Controls.Add(Me.a4)
        Me.Controls.Add(Me.c3)
        Me.Controls.Add(Me.b3)
        Me.Controls.Add(Me.a3)
        Me.Controls.Add(Me.c2)
        Me.Controls.Add(Me.b2)
        Me.Controls.Add(Me.a2)
        Me.Controls.Add(Me.c)
        Me.Controls.Add(Me.b)
        Me.Controls.Add(Me.a)
        Me.Controls.Add(Me.ipcam4)
        Me.Controls.Add(Me.ipcam3)
        Me.Controls.Add(Me.ipcam2)
        Me.Controls.Add(Me.ipcam)
        Me.Controls.Add(Me.rp1)
        Me.Controls.Add(Me.ipp1)
        Me.Controls.Add(Me.rp2)
        Me.Controls.Add(Me.ipp2)
        Me.Controls.Add(Me.rp4)
        Me.Controls.Add(Me.ipp4)
        Me.Controls.Add(Me.rp3)
        Me.Controls.Add(Me.ipp3)
        Me.Controls.Add(Me.codadmin)
        Me.Controls.Add(Me.codusu)
        Me.Controls.Add(Me.segaper)
        Me.Controls.Add(Me.estinip4)
        Me.Controls.Add(Me.estinip3)
        Me.Controls.Add(Me.estinip2)
        Me.Controls.Add(Me.estinip1)
        Me.Controls.Add(Me.distri)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.checkbd)
        Me.Controls.Add(Me.ver)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.password)
        Me.Controls.Add(Me.server)
        Me.Controls.Add(Me.MenuStrip1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GarriNo Off Face"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.P_Act.ResumeLayout(False)
        Me.P_Act.PerformLayout()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.asis_cuidado, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.asis_no, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.asis_si, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.asis_nose, System.ComponentModel.ISupportInitialize).EndInit()
        Me.estadoterminales.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
