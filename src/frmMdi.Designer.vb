<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMdi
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
        Dim RibbonTab2 As System.Windows.Forms.RibbonTab
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMdi))
        Me.pnlFacturacion = New System.Windows.Forms.RibbonPanel()
        Me.btnNuevaFactura = New System.Windows.Forms.RibbonButton()
        Me.btnNuevaNc = New System.Windows.Forms.RibbonButton()
        Me.btnAgregarItem = New System.Windows.Forms.RibbonButton()
        Me.btnVizualizar = New System.Windows.Forms.RibbonButton()
        Me.btnGenerar = New System.Windows.Forms.RibbonButton()
        Me.RibbonButton1 = New System.Windows.Forms.RibbonButton()
        Me.btnBorrador = New System.Windows.Forms.RibbonButton()
        Me.pnlFacturas = New System.Windows.Forms.RibbonPanel()
        Me.btnFacturasEnPdf = New System.Windows.Forms.RibbonButton()
        Me.btnHistorial = New System.Windows.Forms.RibbonButton()
        Me.btnCancelarFactura = New System.Windows.Forms.RibbonButton()
        Me.btnEmail = New System.Windows.Forms.RibbonButton()
        Me.btnEnviarEmail = New System.Windows.Forms.RibbonButton()
        Me.pnlArchivos = New System.Windows.Forms.RibbonPanel()
        Me.btnGenerarPdf = New System.Windows.Forms.RibbonButton()
        Me.btnXmlDescargar = New System.Windows.Forms.RibbonButton()
        Me.btnAbrirBorrador = New System.Windows.Forms.RibbonButton()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.RibbonTab1 = New System.Windows.Forms.RibbonTab()
        Me.RibbonPanel1 = New System.Windows.Forms.RibbonPanel()
        Me.RibbonPanel4 = New System.Windows.Forms.RibbonPanel()
        Me.RibbonPanel5 = New System.Windows.Forms.RibbonPanel()
        Me.RibbonPanel6 = New System.Windows.Forms.RibbonPanel()
        Me.rbnMdi = New System.Windows.Forms.Ribbon()
        Me.btnSalir = New System.Windows.Forms.RibbonOrbMenuItem()
        Me.tbAddenda = New System.Windows.Forms.RibbonTab()
        Me.pnlAddendas = New System.Windows.Forms.RibbonPanel()
        Me.btnAddendas = New System.Windows.Forms.RibbonButton()
        Me.btnGenerarAddendas = New System.Windows.Forms.RibbonButton()
        Me.pnlComplementos = New System.Windows.Forms.RibbonPanel()
        Me.btnAgregar = New System.Windows.Forms.RibbonButton()
        Me.pnlNomina = New System.Windows.Forms.RibbonPanel()
        Me.btnNuevoRecibo = New System.Windows.Forms.RibbonButton()
        Me.btnVizualizarRecibo = New System.Windows.Forms.RibbonButton()
        Me.btnGenerarRecibo = New System.Windows.Forms.RibbonButton()
        Me.btnAgregarConcepto = New System.Windows.Forms.RibbonButton()
        Me.btnEmpleado = New System.Windows.Forms.RibbonButton()
        Me.btnCalculadoraIsr = New System.Windows.Forms.RibbonButton()
        Me.tbConfiguracion = New System.Windows.Forms.RibbonTab()
        Me.pnlEmisores = New System.Windows.Forms.RibbonPanel()
        Me.btnEmisor = New System.Windows.Forms.RibbonButton()
        Me.btnSucursales = New System.Windows.Forms.RibbonButton()
        Me.pnlReceptores = New System.Windows.Forms.RibbonPanel()
        Me.btnReceptor = New System.Windows.Forms.RibbonButton()
        Me.btnDirectorio = New System.Windows.Forms.RibbonButton()
        Me.pnlUsuarios = New System.Windows.Forms.RibbonPanel()
        Me.btnUsuario = New System.Windows.Forms.RibbonButton()
        Me.btnAnimacion = New System.Windows.Forms.RibbonButton()
        Me.btnConfiguracion = New System.Windows.Forms.RibbonButton()
        Me.tbHerramientas = New System.Windows.Forms.RibbonTab()
        Me.pnlReportes = New System.Windows.Forms.RibbonPanel()
        Me.btnReportes = New System.Windows.Forms.RibbonButton()
        Me.btnBuscarDatos = New System.Windows.Forms.RibbonButton()
        Me.btnGraficar = New System.Windows.Forms.RibbonButton()
        Me.btnImprimir = New System.Windows.Forms.RibbonButton()
        Me.btnGenerarXls = New System.Windows.Forms.RibbonButton()
        Me.pnlProductos = New System.Windows.Forms.RibbonPanel()
        Me.btnCatalogo = New System.Windows.Forms.RibbonButton()
        Me.btnRequisicion = New System.Windows.Forms.RibbonButton()
        Me.btnInventario = New System.Windows.Forms.RibbonButton()
        Me.btnPuntoVenta = New System.Windows.Forms.RibbonButton()
        Me.btnFacturarNota = New System.Windows.Forms.RibbonButton()
        Me.pnlCorreos = New System.Windows.Forms.RibbonPanel()
        Me.btnTalvebexExpress = New System.Windows.Forms.RibbonButton()
        Me.tbAyuda = New System.Windows.Forms.RibbonTab()
        Me.pnlSoporte = New System.Windows.Forms.RibbonPanel()
        Me.btnAcercaDe = New System.Windows.Forms.RibbonButton()
        Me.btnContacto = New System.Windows.Forms.RibbonButton()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.RibbonButton3 = New System.Windows.Forms.RibbonButton()
        Me.bgWorkGraficaExcel = New System.ComponentModel.BackgroundWorker()
        RibbonTab2 = New System.Windows.Forms.RibbonTab()
        Me.SuspendLayout()
        '
        'RibbonTab2
        '
        RibbonTab2.Panels.Add(Me.pnlFacturacion)
        RibbonTab2.Panels.Add(Me.pnlFacturas)
        RibbonTab2.Panels.Add(Me.pnlArchivos)
        RibbonTab2.Text = "Facturacion"
        '
        'pnlFacturacion
        '
        Me.pnlFacturacion.ButtonMoreEnabled = False
        Me.pnlFacturacion.ButtonMoreVisible = False
        Me.pnlFacturacion.Items.Add(Me.btnNuevaFactura)
        Me.pnlFacturacion.Items.Add(Me.btnNuevaNc)
        Me.pnlFacturacion.Items.Add(Me.btnAgregarItem)
        Me.pnlFacturacion.Items.Add(Me.btnVizualizar)
        Me.pnlFacturacion.Items.Add(Me.btnGenerar)
        Me.pnlFacturacion.Items.Add(Me.btnBorrador)
        Me.pnlFacturacion.Text = "FACTURACION"
        '
        'btnNuevaFactura
        '
        Me.btnNuevaFactura.Image = My.Resources.Resources.nuevaFactura
        Me.btnNuevaFactura.MinimumSize = New System.Drawing.Size(60, 0)
        Me.btnNuevaFactura.SmallImage = My.Resources.Resources.nuevaFactura16x16
        Me.btnNuevaFactura.Text = "NUEVA FACTURA"
        '
        'btnNuevaNc
        '
        Me.btnNuevaNc.Image = My.Resources.Resources.nuevaFactura
        Me.btnNuevaNc.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.btnNuevaNc.MinimumSize = New System.Drawing.Size(60, 0)
        Me.btnNuevaNc.SmallImage = My.Resources.Resources.nuevaFactura16x16
        Me.btnNuevaNc.Text = "NUEVA NC"
        '
        'btnAgregarItem
        '
        Me.btnAgregarItem.Enabled = False
        Me.btnAgregarItem.Image = My.Resources.Resources.item
        Me.btnAgregarItem.MinimumSize = New System.Drawing.Size(60, 0)
        Me.btnAgregarItem.SmallImage = My.Resources.Resources.item16x16
        Me.btnAgregarItem.Text = "AGREGAR ITEM"
        '
        'btnVizualizar
        '
        Me.btnVizualizar.Enabled = False
        Me.btnVizualizar.Image = My.Resources.Resources.facturacion
        Me.btnVizualizar.MinimumSize = New System.Drawing.Size(60, 0)
        Me.btnVizualizar.SmallImage = My.Resources.Resources.facturacion16x16
        Me.btnVizualizar.Text = "VIZUALIZAR"
        '
        'btnGenerar
        '
        Me.btnGenerar.DropDownItems.Add(Me.RibbonButton1)
        Me.btnGenerar.Enabled = False
        Me.btnGenerar.Image = My.Resources.Resources.facturacion
        Me.btnGenerar.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.btnGenerar.MinimumSize = New System.Drawing.Size(60, 0)
        Me.btnGenerar.SmallImage = My.Resources.Resources.facturacion16x16
        Me.btnGenerar.Text = "GENERAR"
        '
        'RibbonButton1
        '
        Me.RibbonButton1.Image = CType(resources.GetObject("RibbonButton1.Image"), System.Drawing.Image)
        Me.RibbonButton1.SmallImage = CType(resources.GetObject("RibbonButton1.SmallImage"), System.Drawing.Image)
        Me.RibbonButton1.Text = "RibbonButton1"
        '
        'btnBorrador
        '
        Me.btnBorrador.Enabled = False
        Me.btnBorrador.Image = My.Resources.Resources.borrador
        Me.btnBorrador.MinimumSize = New System.Drawing.Size(60, 0)
        Me.btnBorrador.SmallImage = My.Resources.Resources.borrador16x16
        Me.btnBorrador.Text = "GUARDAR BORRADOR"
        '
        'pnlFacturas
        '
        Me.pnlFacturas.ButtonMoreVisible = False
        Me.pnlFacturas.Items.Add(Me.btnFacturasEnPdf)
        Me.pnlFacturas.Items.Add(Me.btnHistorial)
        Me.pnlFacturas.Items.Add(Me.btnCancelarFactura)
        Me.pnlFacturas.Items.Add(Me.btnEmail)
        Me.pnlFacturas.Items.Add(Me.btnEnviarEmail)
        Me.pnlFacturas.Text = "FACTURAS"
        '
        'btnFacturasEnPdf
        '
        Me.btnFacturasEnPdf.Image = My.Resources.Resources.pdf
        Me.btnFacturasEnPdf.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.btnFacturasEnPdf.MinimumSize = New System.Drawing.Size(60, 0)
        Me.btnFacturasEnPdf.SmallImage = My.Resources.Resources.pdf16x16
        Me.btnFacturasEnPdf.Text = "FACTURAS EN PDF"
        '
        'btnHistorial
        '
        Me.btnHistorial.Image = My.Resources.Resources.cfdiBuscar
        Me.btnHistorial.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.btnHistorial.MinimumSize = New System.Drawing.Size(60, 0)
        Me.btnHistorial.SmallImage = My.Resources.Resources.cfdiBuscar16x16
        Me.btnHistorial.Text = "HISTORIAL"
        '
        'btnCancelarFactura
        '
        Me.btnCancelarFactura.Enabled = False
        Me.btnCancelarFactura.Image = My.Resources.Resources.cancelaFactura
        Me.btnCancelarFactura.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.btnCancelarFactura.MinimumSize = New System.Drawing.Size(60, 0)
        Me.btnCancelarFactura.SmallImage = My.Resources.Resources.cancelaFactura16x16
        Me.btnCancelarFactura.Text = "CANCELA FACTURA"
        '
        'btnEmail
        '
        Me.btnEmail.Enabled = False
        Me.btnEmail.Image = My.Resources.Resources.btnEmail
        Me.btnEmail.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.btnEmail.SmallImage = My.Resources.Resources.btnEmail16x16
        Me.btnEmail.Text = "EMAIL"
        '
        'btnEnviarEmail
        '
        Me.btnEnviarEmail.Enabled = False
        Me.btnEnviarEmail.Image = My.Resources.Resources.enviar
        Me.btnEnviarEmail.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.btnEnviarEmail.MinimumSize = New System.Drawing.Size(60, 0)
        Me.btnEnviarEmail.SmallImage = My.Resources.Resources.enviar16x16
        Me.btnEnviarEmail.Text = "ENVIAR EMAIL"
        '
        'pnlArchivos
        '
        Me.pnlArchivos.ButtonMoreEnabled = False
        Me.pnlArchivos.ButtonMoreVisible = False
        Me.pnlArchivos.Items.Add(Me.btnGenerarPdf)
        Me.pnlArchivos.Items.Add(Me.btnXmlDescargar)
        Me.pnlArchivos.Items.Add(Me.btnAbrirBorrador)
        Me.pnlArchivos.Text = "ARCHIVOS"
        '
        'btnGenerarPdf
        '
        Me.btnGenerarPdf.Enabled = False
        Me.btnGenerarPdf.Image = My.Resources.Resources.pdfArchivo
        Me.btnGenerarPdf.MaxSizeMode = System.Windows.Forms.RibbonElementSizeMode.Medium
        Me.btnGenerarPdf.MinimumSize = New System.Drawing.Size(60, 0)
        Me.btnGenerarPdf.SmallImage = My.Resources.Resources.pdfArchivo16x16
        Me.btnGenerarPdf.Text = "GENERAR PDF"
        '
        'btnXmlDescargar
        '
        Me.btnXmlDescargar.Enabled = False
        Me.btnXmlDescargar.Image = My.Resources.Resources.xml
        Me.btnXmlDescargar.MinimumSize = New System.Drawing.Size(60, 0)
        Me.btnXmlDescargar.SmallImage = My.Resources.Resources.xml16x16
        Me.btnXmlDescargar.Text = "DESCARGAR XML"
        '
        'btnAbrirBorrador
        '
        Me.btnAbrirBorrador.Enabled = False
        Me.btnAbrirBorrador.Image = My.Resources.Resources.abirBorradores
        Me.btnAbrirBorrador.MinimumSize = New System.Drawing.Size(60, 0)
        Me.btnAbrirBorrador.SmallImage = My.Resources.Resources.abirBorradores16x16
        Me.btnAbrirBorrador.Text = "ABRIR BORRADOR"
        '
        'RibbonTab1
        '
        Me.RibbonTab1.Panels.Add(Me.RibbonPanel1)
        Me.RibbonTab1.Panels.Add(Me.RibbonPanel4)
        Me.RibbonTab1.Panels.Add(Me.RibbonPanel5)
        Me.RibbonTab1.Panels.Add(Me.RibbonPanel6)
        Me.RibbonTab1.Text = "RibbonTab1"
        '
        'RibbonPanel1
        '
        Me.RibbonPanel1.Text = "RibbonPanel1"
        '
        'RibbonPanel4
        '
        Me.RibbonPanel4.Text = "RibbonPanel4"
        '
        'RibbonPanel5
        '
        Me.RibbonPanel5.Text = "RibbonPanel5"
        '
        'RibbonPanel6
        '
        Me.RibbonPanel6.Text = "RibbonPanel6"
        '
        'rbnMdi
        '
        Me.rbnMdi.CaptionBarVisible = False
        Me.rbnMdi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbnMdi.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.rbnMdi.Location = New System.Drawing.Point(0, 0)
        Me.rbnMdi.Minimized = False
        Me.rbnMdi.Name = "rbnMdi"
        '
        'rbnMdi.OrbDropDown
        '
        Me.rbnMdi.OrbDropDown.BorderRoundness = 8
        Me.rbnMdi.OrbDropDown.Location = New System.Drawing.Point(0, 0)
        Me.rbnMdi.OrbDropDown.MenuItems.Add(Me.btnSalir)
        Me.rbnMdi.OrbDropDown.Name = ""
        Me.rbnMdi.OrbDropDown.Size = New System.Drawing.Size(527, 116)
        Me.rbnMdi.OrbDropDown.TabIndex = 0
        Me.rbnMdi.OrbImage = My.Resources.Resources.talvebex16x16
        Me.rbnMdi.OrbStyle = System.Windows.Forms.RibbonOrbStyle.Office_2010
        Me.rbnMdi.RibbonTabFont = New System.Drawing.Font("Trebuchet MS", 9.0!)
        Me.rbnMdi.Size = New System.Drawing.Size(1128, 150)
        Me.rbnMdi.TabIndex = 9
        Me.rbnMdi.Tabs.Add(RibbonTab2)
        Me.rbnMdi.Tabs.Add(Me.tbAddenda)
        Me.rbnMdi.Tabs.Add(Me.tbConfiguracion)
        Me.rbnMdi.Tabs.Add(Me.tbHerramientas)
        Me.rbnMdi.Tabs.Add(Me.tbAyuda)
        Me.rbnMdi.TabsMargin = New System.Windows.Forms.Padding(12, 2, 20, 0)
        Me.rbnMdi.Text = "Ribbon1"
        Me.rbnMdi.ThemeColor = System.Windows.Forms.RibbonTheme.Blue
        '
        'btnSalir
        '
        Me.btnSalir.DropDownArrowDirection = System.Windows.Forms.RibbonArrowDirection.Left
        Me.btnSalir.Image = My.Resources.Resources.close
        Me.btnSalir.SmallImage = My.Resources.Resources.close
        Me.btnSalir.Text = "Salir"
        '
        'tbAddenda
        '
        Me.tbAddenda.Panels.Add(Me.pnlAddendas)
        Me.tbAddenda.Panels.Add(Me.pnlComplementos)
        Me.tbAddenda.Panels.Add(Me.pnlNomina)
        Me.tbAddenda.Text = "Addenda y Complemento"
        '
        'pnlAddendas
        '
        Me.pnlAddendas.Items.Add(Me.btnAddendas)
        Me.pnlAddendas.Items.Add(Me.btnGenerarAddendas)
        Me.pnlAddendas.Text = "ADDENDA"
        '
        'btnAddendas
        '
        Me.btnAddendas.Image = My.Resources.Resources.xml
        Me.btnAddendas.SmallImage = My.Resources.Resources.xml16x16
        Me.btnAddendas.Text = "ADDENDA"
        '
        'btnGenerarAddendas
        '
        Me.btnGenerarAddendas.Enabled = False
        Me.btnGenerarAddendas.Image = My.Resources.Resources.agregarAddenda
        Me.btnGenerarAddendas.SmallImage = My.Resources.Resources.agregarAddenda16x16
        Me.btnGenerarAddendas.Text = "GENERAR ADDENDAS"
        '
        'pnlComplementos
        '
        Me.pnlComplementos.Items.Add(Me.btnAgregar)
        Me.pnlComplementos.Text = "COMPLEMENTOS"
        '
        'btnAgregar
        '
        Me.btnAgregar.Enabled = False
        Me.btnAgregar.Image = My.Resources.Resources.item
        Me.btnAgregar.SmallImage = My.Resources.Resources.item16x16
        Me.btnAgregar.Text = "AGREGAR"
        '
        'pnlNomina
        '
        Me.pnlNomina.Items.Add(Me.btnNuevoRecibo)
        Me.pnlNomina.Items.Add(Me.btnVizualizarRecibo)
        Me.pnlNomina.Items.Add(Me.btnGenerarRecibo)
        Me.pnlNomina.Items.Add(Me.btnAgregarConcepto)
        Me.pnlNomina.Items.Add(Me.btnEmpleado)
        Me.pnlNomina.Items.Add(Me.btnCalculadoraIsr)
        Me.pnlNomina.Text = "NOMINA"
        '
        'btnNuevoRecibo
        '
        Me.btnNuevoRecibo.Image = My.Resources.Resources.nomina
        Me.btnNuevoRecibo.SmallImage = CType(resources.GetObject("btnNuevoRecibo.SmallImage"), System.Drawing.Image)
        Me.btnNuevoRecibo.Text = "NUEVO RECIBO"
        '
        'btnVizualizarRecibo
        '
        Me.btnVizualizarRecibo.Enabled = False
        Me.btnVizualizarRecibo.Image = My.Resources.Resources.facturacion
        Me.btnVizualizarRecibo.SmallImage = CType(resources.GetObject("btnVizualizarRecibo.SmallImage"), System.Drawing.Image)
        Me.btnVizualizarRecibo.Text = "VIZUALIZAR RECIBO"
        '
        'btnGenerarRecibo
        '
        Me.btnGenerarRecibo.Enabled = False
        Me.btnGenerarRecibo.Image = My.Resources.Resources.facturacion
        Me.btnGenerarRecibo.SmallImage = CType(resources.GetObject("btnGenerarRecibo.SmallImage"), System.Drawing.Image)
        Me.btnGenerarRecibo.Text = "GENERAR RECIBO"
        '
        'btnAgregarConcepto
        '
        Me.btnAgregarConcepto.Enabled = False
        Me.btnAgregarConcepto.Image = My.Resources.Resources.item
        Me.btnAgregarConcepto.SmallImage = CType(resources.GetObject("btnAgregarConcepto.SmallImage"), System.Drawing.Image)
        Me.btnAgregarConcepto.Text = "AGREGAR CONCEPTO"
        '
        'btnEmpleado
        '
        Me.btnEmpleado.Image = My.Resources.Resources.receptores
        Me.btnEmpleado.SmallImage = CType(resources.GetObject("btnEmpleado.SmallImage"), System.Drawing.Image)
        Me.btnEmpleado.Text = "EMPLEADOS"
        '
        'btnCalculadoraIsr
        '
        Me.btnCalculadoraIsr.Image = My.Resources.Resources.calculadora
        Me.btnCalculadoraIsr.SmallImage = CType(resources.GetObject("btnCalculadoraIsr.SmallImage"), System.Drawing.Image)
        Me.btnCalculadoraIsr.Text = "CALCULADORA ISR"
        '
        'tbConfiguracion
        '
        Me.tbConfiguracion.Panels.Add(Me.pnlEmisores)
        Me.tbConfiguracion.Panels.Add(Me.pnlReceptores)
        Me.tbConfiguracion.Panels.Add(Me.pnlUsuarios)
        Me.tbConfiguracion.Text = "Configuracion"
        '
        'pnlEmisores
        '
        Me.pnlEmisores.Items.Add(Me.btnEmisor)
        Me.pnlEmisores.Items.Add(Me.btnSucursales)
        Me.pnlEmisores.Text = "EMISORES"
        '
        'btnEmisor
        '
        Me.btnEmisor.Image = My.Resources.Resources.emisores
        Me.btnEmisor.MinimumSize = New System.Drawing.Size(80, 0)
        Me.btnEmisor.SmallImage = My.Resources.Resources.emisores16x16
        Me.btnEmisor.Text = "EMISOR"
        '
        'btnSucursales
        '
        Me.btnSucursales.Image = My.Resources.Resources.btnSucursales
        Me.btnSucursales.SmallImage = CType(resources.GetObject("btnSucursales.SmallImage"), System.Drawing.Image)
        Me.btnSucursales.Text = "SUCURSAL"
        '
        'pnlReceptores
        '
        Me.pnlReceptores.Items.Add(Me.btnReceptor)
        Me.pnlReceptores.Items.Add(Me.btnDirectorio)
        Me.pnlReceptores.Text = "CLIENTES"
        '
        'btnReceptor
        '
        Me.btnReceptor.Image = My.Resources.Resources.receptores
        Me.btnReceptor.MinimumSize = New System.Drawing.Size(80, 0)
        Me.btnReceptor.SmallImage = My.Resources.Resources.receptores16x16
        Me.btnReceptor.Text = "CLIENTE"
        '
        'btnDirectorio
        '
        Me.btnDirectorio.Image = My.Resources.Resources.directorio
        Me.btnDirectorio.SmallImage = CType(resources.GetObject("btnDirectorio.SmallImage"), System.Drawing.Image)
        Me.btnDirectorio.Text = "DIRECTORIO"
        '
        'pnlUsuarios
        '
        Me.pnlUsuarios.Items.Add(Me.btnUsuario)
        Me.pnlUsuarios.Items.Add(Me.btnAnimacion)
        Me.pnlUsuarios.Items.Add(Me.btnConfiguracion)
        Me.pnlUsuarios.Text = "SISTEMA"
        '
        'btnUsuario
        '
        Me.btnUsuario.Image = My.Resources.Resources.user
        Me.btnUsuario.MinimumSize = New System.Drawing.Size(80, 0)
        Me.btnUsuario.SmallImage = My.Resources.Resources.user16x16
        Me.btnUsuario.Text = "USUARIO"
        '
        'btnAnimacion
        '
        Me.btnAnimacion.Image = My.Resources.Resources.motion
        Me.btnAnimacion.SmallImage = CType(resources.GetObject("btnAnimacion.SmallImage"), System.Drawing.Image)
        Me.btnAnimacion.Text = "ANIMACION (ON)"
        '
        'btnConfiguracion
        '
        Me.btnConfiguracion.Image = My.Resources.Resources.configuracion
        Me.btnConfiguracion.SmallImage = CType(resources.GetObject("btnConfiguracion.SmallImage"), System.Drawing.Image)
        Me.btnConfiguracion.Text = "CONFIGURAR"
        '
        'tbHerramientas
        '
        Me.tbHerramientas.Panels.Add(Me.pnlReportes)
        Me.tbHerramientas.Panels.Add(Me.pnlProductos)
        Me.tbHerramientas.Panels.Add(Me.pnlCorreos)
        Me.tbHerramientas.Text = "Herramientas"
        '
        'pnlReportes
        '
        Me.pnlReportes.Items.Add(Me.btnReportes)
        Me.pnlReportes.Items.Add(Me.btnBuscarDatos)
        Me.pnlReportes.Items.Add(Me.btnGraficar)
        Me.pnlReportes.Items.Add(Me.btnImprimir)
        Me.pnlReportes.Items.Add(Me.btnGenerarXls)
        Me.pnlReportes.Text = "REPORTES"
        '
        'btnReportes
        '
        Me.btnReportes.Image = My.Resources.Resources.generar
        Me.btnReportes.MinimumSize = New System.Drawing.Size(80, 0)
        Me.btnReportes.SmallImage = My.Resources.Resources.generar16x16
        Me.btnReportes.Text = "REPORTES"
        '
        'btnBuscarDatos
        '
        Me.btnBuscarDatos.Enabled = False
        Me.btnBuscarDatos.Image = My.Resources.Resources.find
        Me.btnBuscarDatos.MinimumSize = New System.Drawing.Size(80, 0)
        Me.btnBuscarDatos.SmallImage = My.Resources.Resources.find16x16
        Me.btnBuscarDatos.Text = "BUSCAR DATOS"
        '
        'btnGraficar
        '
        Me.btnGraficar.Enabled = False
        Me.btnGraficar.Image = My.Resources.Resources._char
        Me.btnGraficar.MinimumSize = New System.Drawing.Size(80, 0)
        Me.btnGraficar.SmallImage = My.Resources.Resources.char16x16
        Me.btnGraficar.Text = "GRAFICAR"
        '
        'btnImprimir
        '
        Me.btnImprimir.Enabled = False
        Me.btnImprimir.Image = My.Resources.Resources.impresora
        Me.btnImprimir.MinimumSize = New System.Drawing.Size(80, 0)
        Me.btnImprimir.SmallImage = My.Resources.Resources.impresora16x16
        Me.btnImprimir.Text = "IMPRIMIR"
        '
        'btnGenerarXls
        '
        Me.btnGenerarXls.Enabled = False
        Me.btnGenerarXls.Image = My.Resources.Resources.xls
        Me.btnGenerarXls.SmallImage = My.Resources.Resources.xls16x16
        Me.btnGenerarXls.Text = "GENERAR XLS"
        '
        'pnlProductos
        '
        Me.pnlProductos.Items.Add(Me.btnCatalogo)
        Me.pnlProductos.Items.Add(Me.btnRequisicion)
        Me.pnlProductos.Items.Add(Me.btnInventario)
        Me.pnlProductos.Items.Add(Me.btnPuntoVenta)
        Me.pnlProductos.Items.Add(Me.btnFacturarNota)
        Me.pnlProductos.Text = "PRODUCTOS"
        '
        'btnCatalogo
        '
        Me.btnCatalogo.Image = My.Resources.Resources.catalogo
        Me.btnCatalogo.SmallImage = My.Resources.Resources.catalogo16x16
        Me.btnCatalogo.Text = "CATALOGO"
        '
        'btnRequisicion
        '
        Me.btnRequisicion.Image = My.Resources.Resources.requisicion
        Me.btnRequisicion.SmallImage = My.Resources.Resources.requisicion16x16
        Me.btnRequisicion.Text = "ORDEN COMPRA"
        '
        'btnInventario
        '
        Me.btnInventario.Image = My.Resources.Resources.inventario
        Me.btnInventario.SmallImage = My.Resources.Resources.inventario16x16
        Me.btnInventario.Text = "INVENTARIO"
        '
        'btnPuntoVenta
        '
        Me.btnPuntoVenta.Image = My.Resources.Resources.puntoVenta
        Me.btnPuntoVenta.SmallImage = CType(resources.GetObject("btnPuntoVenta.SmallImage"), System.Drawing.Image)
        Me.btnPuntoVenta.Text = "PUNTO DE VENTA"
        '
        'btnFacturarNota
        '
        Me.btnFacturarNota.Image = My.Resources.Resources.nota
        Me.btnFacturarNota.SmallImage = CType(resources.GetObject("btnFacturarNota.SmallImage"), System.Drawing.Image)
        Me.btnFacturarNota.Text = "FACTURAR NOTA"
        '
        'pnlCorreos
        '
        Me.pnlCorreos.Items.Add(Me.btnTalvebexExpress)
        Me.pnlCorreos.Text = "CORREOS"
        '
        'btnTalvebexExpress
        '
        Me.btnTalvebexExpress.Image = My.Resources.Resources.correo
        Me.btnTalvebexExpress.SmallImage = CType(resources.GetObject("btnTalvebexExpress.SmallImage"), System.Drawing.Image)
        Me.btnTalvebexExpress.Text = "TALVEBEX EMAILING"
        '
        'tbAyuda
        '
        Me.tbAyuda.Panels.Add(Me.pnlSoporte)
        Me.tbAyuda.Text = "Ayuda"
        '
        'pnlSoporte
        '
        Me.pnlSoporte.Items.Add(Me.btnAcercaDe)
        Me.pnlSoporte.Items.Add(Me.btnContacto)
        Me.pnlSoporte.Text = "SOPORTE"
        '
        'btnAcercaDe
        '
        Me.btnAcercaDe.Image = My.Resources.Resources.talvebex32x32
        Me.btnAcercaDe.MinimumSize = New System.Drawing.Size(150, 0)
        Me.btnAcercaDe.SmallImage = My.Resources.Resources.talvebex16x16
        Me.btnAcercaDe.Text = "Acerca de.."
        '
        'btnContacto
        '
        Me.btnContacto.Image = My.Resources.Resources.contactar
        Me.btnContacto.MinimumSize = New System.Drawing.Size(100, 0)
        Me.btnContacto.SmallImage = My.Resources.Resources.contactar16x16
        Me.btnContacto.Text = "Contacto"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'RibbonButton3
        '
        Me.RibbonButton3.Image = CType(resources.GetObject("RibbonButton3.Image"), System.Drawing.Image)
        Me.RibbonButton3.SmallImage = CType(resources.GetObject("RibbonButton3.SmallImage"), System.Drawing.Image)
        '
        'frmMdi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.CornflowerBlue
        Me.BackgroundImage = My.Resources.Resources.talvebexNombre
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ClientSize = New System.Drawing.Size(1128, 453)
        Me.Controls.Add(Me.rbnMdi)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Name = "frmMdi"
        Me.Text = "TALVEBEX Facturacion Electronica"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents RibbonTab1 As System.Windows.Forms.RibbonTab
    Friend WithEvents RibbonPanel1 As System.Windows.Forms.RibbonPanel
    Friend WithEvents RibbonPanel4 As System.Windows.Forms.RibbonPanel
    Friend WithEvents RibbonPanel5 As System.Windows.Forms.RibbonPanel
    Friend WithEvents RibbonPanel6 As System.Windows.Forms.RibbonPanel
    Friend WithEvents pnlFacturacion As System.Windows.Forms.RibbonPanel
    Friend WithEvents rbnMdi As System.Windows.Forms.Ribbon
    Friend WithEvents pnlFacturas As System.Windows.Forms.RibbonPanel
    Friend WithEvents btnNuevaFactura As RibbonButton
    Friend WithEvents btnNuevaNc As RibbonButton
    Friend WithEvents btnAgregarItem As System.Windows.Forms.RibbonButton
    Friend WithEvents btnVizualizar As System.Windows.Forms.RibbonButton
    Friend WithEvents btnGenerar As System.Windows.Forms.RibbonButton
    Friend WithEvents btnFacturasEnPdf As System.Windows.Forms.RibbonButton
    Friend WithEvents btnHistorial As System.Windows.Forms.RibbonButton
    Friend WithEvents btnCancelarFactura As System.Windows.Forms.RibbonButton
    Friend WithEvents btnEmail As System.Windows.Forms.RibbonButton
    Friend WithEvents btnEnviarEmail As System.Windows.Forms.RibbonButton
    Friend WithEvents tbConfiguracion As System.Windows.Forms.RibbonTab
    Friend WithEvents pnlEmisores As System.Windows.Forms.RibbonPanel
    Friend WithEvents btnEmisor As System.Windows.Forms.RibbonButton
    Friend WithEvents pnlReceptores As System.Windows.Forms.RibbonPanel
    Friend WithEvents btnReceptor As System.Windows.Forms.RibbonButton
    Friend WithEvents pnlUsuarios As System.Windows.Forms.RibbonPanel
    Friend WithEvents btnUsuario As System.Windows.Forms.RibbonButton
    Friend WithEvents tbAyuda As System.Windows.Forms.RibbonTab
    Friend WithEvents pnlSoporte As System.Windows.Forms.RibbonPanel
    Friend WithEvents btnAcercaDe As System.Windows.Forms.RibbonButton
    Friend WithEvents btnContacto As System.Windows.Forms.RibbonButton
    Friend WithEvents btnSalir As System.Windows.Forms.RibbonOrbMenuItem
    Friend WithEvents pnlArchivos As System.Windows.Forms.RibbonPanel
    Friend WithEvents btnGenerarPdf As System.Windows.Forms.RibbonButton
    Friend WithEvents btnXmlDescargar As System.Windows.Forms.RibbonButton
    Friend WithEvents tbHerramientas As System.Windows.Forms.RibbonTab
    Friend WithEvents pnlReportes As System.Windows.Forms.RibbonPanel
    Friend WithEvents btnReportes As System.Windows.Forms.RibbonButton
    Friend WithEvents btnBuscarDatos As System.Windows.Forms.RibbonButton
    Friend WithEvents btnGraficar As System.Windows.Forms.RibbonButton
    Friend WithEvents btnImprimir As System.Windows.Forms.RibbonButton
    Friend WithEvents RibbonButton1 As System.Windows.Forms.RibbonButton
    Friend WithEvents btnBorrador As System.Windows.Forms.RibbonButton
    Friend WithEvents btnAbrirBorrador As System.Windows.Forms.RibbonButton
    Friend WithEvents tbAddenda As System.Windows.Forms.RibbonTab
    Friend WithEvents pnlAddendas As System.Windows.Forms.RibbonPanel
    Friend WithEvents btnAddendas As System.Windows.Forms.RibbonButton
    Friend WithEvents btnGenerarAddendas As System.Windows.Forms.RibbonButton
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents RibbonButton3 As System.Windows.Forms.RibbonButton
    Friend WithEvents pnlComplementos As System.Windows.Forms.RibbonPanel
    Friend WithEvents btnAgregar As System.Windows.Forms.RibbonButton
    Friend WithEvents pnlProductos As System.Windows.Forms.RibbonPanel
    Friend WithEvents btnCatalogo As System.Windows.Forms.RibbonButton
    Friend WithEvents btnInventario As System.Windows.Forms.RibbonButton
    Friend WithEvents btnRequisicion As System.Windows.Forms.RibbonButton
    Friend WithEvents btnGenerarXls As System.Windows.Forms.RibbonButton
    Friend WithEvents btnSucursales As System.Windows.Forms.RibbonButton
    Friend WithEvents bgWorkGraficaExcel As System.ComponentModel.BackgroundWorker
    Friend WithEvents btnAnimacion As System.Windows.Forms.RibbonButton
    Friend WithEvents btnConfiguracion As System.Windows.Forms.RibbonButton
    Friend WithEvents btnDirectorio As System.Windows.Forms.RibbonButton
    Friend WithEvents pnlCorreos As System.Windows.Forms.RibbonPanel
    Friend WithEvents btnTalvebexExpress As System.Windows.Forms.RibbonButton
    Friend WithEvents pnlNomina As System.Windows.Forms.RibbonPanel
    Friend WithEvents btnNuevoRecibo As System.Windows.Forms.RibbonButton
    Friend WithEvents btnVizualizarRecibo As System.Windows.Forms.RibbonButton
    Friend WithEvents btnGenerarRecibo As System.Windows.Forms.RibbonButton
    Friend WithEvents btnAgregarConcepto As System.Windows.Forms.RibbonButton
    Friend WithEvents btnEmpleado As System.Windows.Forms.RibbonButton
    Friend WithEvents btnPuntoVenta As System.Windows.Forms.RibbonButton
    Friend WithEvents btnFacturarNota As System.Windows.Forms.RibbonButton
    Friend WithEvents btnCalculadoraIsr As System.Windows.Forms.RibbonButton

End Class
