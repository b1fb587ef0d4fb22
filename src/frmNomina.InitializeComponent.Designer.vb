Partial Class frmNomina
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNomina))
        Me.tabFacturacion = New System.Windows.Forms.TabControl()
        Me.tabEmisor = New System.Windows.Forms.TabPage()
        Me.txtSerie = New System.Windows.Forms.TextBox()
        Me.lbSerie = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.cboNombre = New System.Windows.Forms.ComboBox()
        Me.lbNombre = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtLocalidad = New System.Windows.Forms.TextBox()
        Me.lbLocalidad = New System.Windows.Forms.Label()
        Me.txtRegFisc = New System.Windows.Forms.TextBox()
        Me.lbRegFisc = New System.Windows.Forms.Label()
        Me.lbRfc = New System.Windows.Forms.Label()
        Me.lbCalle = New System.Windows.Forms.Label()
        Me.txtPais = New System.Windows.Forms.TextBox()
        Me.lbCp = New System.Windows.Forms.Label()
        Me.lbPais = New System.Windows.Forms.Label()
        Me.lbColonia = New System.Windows.Forms.Label()
        Me.txtNoExt = New System.Windows.Forms.TextBox()
        Me.txtRfc = New System.Windows.Forms.TextBox()
        Me.lbNoExt = New System.Windows.Forms.Label()
        Me.txtCalle = New System.Windows.Forms.TextBox()
        Me.txtNoInt = New System.Windows.Forms.TextBox()
        Me.txtCp = New System.Windows.Forms.TextBox()
        Me.lbNoInt = New System.Windows.Forms.Label()
        Me.txtColonia = New System.Windows.Forms.TextBox()
        Me.txtMunicipio = New System.Windows.Forms.TextBox()
        Me.lbEstado = New System.Windows.Forms.Label()
        Me.lbMunicipio = New System.Windows.Forms.Label()
        Me.txtEstado = New System.Windows.Forms.TextBox()
        Me.ptrEmisor = New System.Windows.Forms.PictureBox()
        Me.txtFolio = New System.Windows.Forms.TextBox()
        Me.lbFolio = New System.Windows.Forms.Label()
        Me.tabReceptor = New System.Windows.Forms.TabPage()
        Me.txtSueldoDiario = New System.Windows.Forms.TextBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.lbNombreReceptor = New System.Windows.Forms.Label()
        Me.cboNombreReceptor = New System.Windows.Forms.ComboBox()
        Me.lbSueldoDiario = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtDepartamento = New System.Windows.Forms.TextBox()
        Me.lbDepartamento = New System.Windows.Forms.Label()
        Me.txtNumEmpleado = New System.Windows.Forms.TextBox()
        Me.lbNumEmpleado = New System.Windows.Forms.Label()
        Me.txtCurp = New System.Windows.Forms.TextBox()
        Me.lbCurp = New System.Windows.Forms.Label()
        Me.lbNss = New System.Windows.Forms.Label()
        Me.txtNss = New System.Windows.Forms.TextBox()
        Me.txtNoIntReceptor = New System.Windows.Forms.TextBox()
        Me.lbNoInterior = New System.Windows.Forms.Label()
        Me.txtPaisReceptor = New System.Windows.Forms.TextBox()
        Me.lbPaisReceptor = New System.Windows.Forms.Label()
        Me.lbRfcReceptor = New System.Windows.Forms.Label()
        Me.txtNoExtReceptor = New System.Windows.Forms.TextBox()
        Me.lbCalleReceptor = New System.Windows.Forms.Label()
        Me.lbNoExtReceptor = New System.Windows.Forms.Label()
        Me.lbCpReceptor = New System.Windows.Forms.Label()
        Me.txtMunicipioReceptor = New System.Windows.Forms.TextBox()
        Me.lbColoniaReceptor = New System.Windows.Forms.Label()
        Me.lbMunicipioReceptor = New System.Windows.Forms.Label()
        Me.txtRfcReceptor = New System.Windows.Forms.TextBox()
        Me.txtCalleReceptor = New System.Windows.Forms.TextBox()
        Me.txtCpReceptor = New System.Windows.Forms.TextBox()
        Me.txtEstadoReceptor = New System.Windows.Forms.TextBox()
        Me.txtColoniaReceptor = New System.Windows.Forms.TextBox()
        Me.lbEstadoReceptor = New System.Windows.Forms.Label()
        Me.txtSalario = New System.Windows.Forms.TextBox()
        Me.ptrReceptor = New System.Windows.Forms.PictureBox()
        Me.lbSalario = New System.Windows.Forms.Label()
        Me.txtPuesto = New System.Windows.Forms.TextBox()
        Me.lbPuesto = New System.Windows.Forms.Label()
        Me.tabConceptos = New System.Windows.Forms.TabPage()
        Me.txtImporteExento = New System.Windows.Forms.TextBox()
        Me.txtImporteGravado = New System.Windows.Forms.TextBox()
        Me.txtTipo = New System.Windows.Forms.TextBox()
        Me.txtClavePropia = New System.Windows.Forms.TextBox()
        Me.cboDescripcion = New System.Windows.Forms.ComboBox()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.lbImporteExento = New System.Windows.Forms.Label()
        Me.lbImporteGravado = New System.Windows.Forms.Label()
        Me.lbPercepciones = New System.Windows.Forms.Label()
        Me.lbTipo = New System.Windows.Forms.Label()
        Me.lbClavePropia = New System.Windows.Forms.Label()
        Me.dgvConceptos = New System.Windows.Forms.DataGridView()
        Me.tabDeducciones = New System.Windows.Forms.TabPage()
        Me.txtImporteGravadoDeducciones = New System.Windows.Forms.TextBox()
        Me.txtTipoDeducciones = New System.Windows.Forms.TextBox()
        Me.txtClavePropiaDeducciones = New System.Windows.Forms.TextBox()
        Me.cboDescripcionDeducciones = New System.Windows.Forms.ComboBox()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lbDeducciones = New System.Windows.Forms.Label()
        Me.lbTipoPercepciones = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dgvDeducciones = New System.Windows.Forms.DataGridView()
        Me.tabIncapacidad = New System.Windows.Forms.TabPage()
        Me.txtImporteDescuento = New System.Windows.Forms.TextBox()
        Me.txtDiasIncapacidad = New System.Windows.Forms.TextBox()
        Me.txtTipoIncapacidad = New System.Windows.Forms.TextBox()
        Me.cboIncapacidades = New System.Windows.Forms.ComboBox()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.dgvIncapacidades = New System.Windows.Forms.DataGridView()
        Me.tabHorasExtras = New System.Windows.Forms.TabPage()
        Me.txtNumeroHorasExtras = New System.Windows.Forms.TextBox()
        Me.txtImporteHorasExtras = New System.Windows.Forms.TextBox()
        Me.txtNumeroDiasExtras = New System.Windows.Forms.TextBox()
        Me.cboHorasExtras = New System.Windows.Forms.ComboBox()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.dgvHorasExtras = New System.Windows.Forms.DataGridView()
        Me.tabPago = New System.Windows.Forms.TabPage()
        Me.ptrPago = New System.Windows.Forms.PictureBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.txtImporte = New System.Windows.Forms.TextBox()
        Me.lbIsr = New System.Windows.Forms.Label()
        Me.lbImporte = New System.Windows.Forms.Label()
        Me.txtIsr = New System.Windows.Forms.TextBox()
        Me.lbDescuentos = New System.Windows.Forms.Label()
        Me.txtDescuentos = New System.Windows.Forms.TextBox()
        Me.txtDescripcion = New System.Windows.Forms.TextBox()
        Me.lbConcepto = New System.Windows.Forms.Label()
        Me.txtUnidad = New System.Windows.Forms.TextBox()
        Me.lbSubTotal = New System.Windows.Forms.Label()
        Me.lbUnidad = New System.Windows.Forms.Label()
        Me.lbCantidad = New System.Windows.Forms.Label()
        Me.txtSubTotal = New System.Windows.Forms.TextBox()
        Me.txtCantidad = New System.Windows.Forms.TextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.cboTipoComprobante = New System.Windows.Forms.ComboBox()
        Me.lbFinPago = New System.Windows.Forms.Label()
        Me.lbTipoComprobante = New System.Windows.Forms.Label()
        Me.lbFechaInicioPago = New System.Windows.Forms.Label()
        Me.dtFechaFinPago = New System.Windows.Forms.DateTimePicker()
        Me.dtFechainicioPago = New System.Windows.Forms.DateTimePicker()
        Me.lbComentario = New System.Windows.Forms.Label()
        Me.txtComentario = New System.Windows.Forms.TextBox()
        Me.lbTipoCambio = New System.Windows.Forms.Label()
        Me.cboTipoCambio = New System.Windows.Forms.ComboBox()
        Me.lbMoneda = New System.Windows.Forms.Label()
        Me.cboMoneda = New System.Windows.Forms.ComboBox()
        Me.lbFormaPago = New System.Windows.Forms.Label()
        Me.txtNoCuenta = New System.Windows.Forms.TextBox()
        Me.cboFormaPago = New System.Windows.Forms.ComboBox()
        Me.cboMetodoPago = New System.Windows.Forms.ComboBox()
        Me.lbMetodoPago = New System.Windows.Forms.Label()
        Me.txtExpedicionSucursal = New System.Windows.Forms.TextBox()
        Me.cboExpedicionSucursal = New System.Windows.Forms.ComboBox()
        Me.chkSucursal = New System.Windows.Forms.CheckBox()
        Me.chkMatriz = New System.Windows.Forms.CheckBox()
        Me.txtExpedicion = New System.Windows.Forms.TextBox()
        Me.lbLugarExpedicion = New System.Windows.Forms.Label()
        Me.tabFacturacion.SuspendLayout()
        Me.tabEmisor.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.ptrEmisor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabReceptor.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.ptrReceptor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabConceptos.SuspendLayout()
        Me.Panel7.SuspendLayout()
        CType(Me.dgvConceptos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabDeducciones.SuspendLayout()
        Me.Panel8.SuspendLayout()
        CType(Me.dgvDeducciones, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabIncapacidad.SuspendLayout()
        Me.Panel9.SuspendLayout()
        CType(Me.dgvIncapacidades, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabHorasExtras.SuspendLayout()
        Me.Panel10.SuspendLayout()
        CType(Me.dgvHorasExtras, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabPago.SuspendLayout()
        CType(Me.ptrPago, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabFacturacion
        '
        Me.tabFacturacion.Controls.Add(Me.tabEmisor)
        Me.tabFacturacion.Controls.Add(Me.tabReceptor)
        Me.tabFacturacion.Controls.Add(Me.tabConceptos)
        Me.tabFacturacion.Controls.Add(Me.tabDeducciones)
        Me.tabFacturacion.Controls.Add(Me.tabIncapacidad)
        Me.tabFacturacion.Controls.Add(Me.tabHorasExtras)
        Me.tabFacturacion.Controls.Add(Me.tabPago)
        Me.tabFacturacion.Location = New System.Drawing.Point(5, 5)
        Me.tabFacturacion.Name = "tabFacturacion"
        Me.tabFacturacion.SelectedIndex = 0
        Me.tabFacturacion.Size = New System.Drawing.Size(785, 437)
        Me.tabFacturacion.TabIndex = 30
        '
        'tabEmisor
        '
        Me.tabEmisor.Controls.Add(Me.txtExpedicionSucursal)
        Me.tabEmisor.Controls.Add(Me.cboExpedicionSucursal)
        Me.tabEmisor.Controls.Add(Me.chkSucursal)
        Me.tabEmisor.Controls.Add(Me.chkMatriz)
        Me.tabEmisor.Controls.Add(Me.txtExpedicion)
        Me.tabEmisor.Controls.Add(Me.lbLugarExpedicion)
        Me.tabEmisor.Controls.Add(Me.txtSerie)
        Me.tabEmisor.Controls.Add(Me.lbSerie)
        Me.tabEmisor.Controls.Add(Me.Panel4)
        Me.tabEmisor.Controls.Add(Me.Panel1)
        Me.tabEmisor.Controls.Add(Me.ptrEmisor)
        Me.tabEmisor.Controls.Add(Me.txtFolio)
        Me.tabEmisor.Controls.Add(Me.lbFolio)
        Me.tabEmisor.Location = New System.Drawing.Point(4, 22)
        Me.tabEmisor.Name = "tabEmisor"
        Me.tabEmisor.Padding = New System.Windows.Forms.Padding(3)
        Me.tabEmisor.Size = New System.Drawing.Size(777, 411)
        Me.tabEmisor.TabIndex = 0
        Me.tabEmisor.Text = "DATOS DEL EMISOR"
        Me.tabEmisor.UseVisualStyleBackColor = True
        '
        'txtSerie
        '
        Me.txtSerie.Enabled = False
        Me.txtSerie.Location = New System.Drawing.Point(641, 379)
        Me.txtSerie.Name = "txtSerie"
        Me.txtSerie.Size = New System.Drawing.Size(103, 20)
        Me.txtSerie.TabIndex = 53
        '
        'lbSerie
        '
        Me.lbSerie.AutoSize = True
        Me.lbSerie.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbSerie.ForeColor = System.Drawing.Color.Red
        Me.lbSerie.Location = New System.Drawing.Point(588, 381)
        Me.lbSerie.Name = "lbSerie"
        Me.lbSerie.Size = New System.Drawing.Size(48, 15)
        Me.lbSerie.TabIndex = 52
        Me.lbSerie.Text = "SERIE"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.YellowGreen
        Me.Panel4.Controls.Add(Me.cboNombre)
        Me.Panel4.Controls.Add(Me.lbNombre)
        Me.Panel4.Location = New System.Drawing.Point(47, 6)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(697, 40)
        Me.Panel4.TabIndex = 51
        '
        'cboNombre
        '
        Me.cboNombre.FormattingEnabled = True
        Me.cboNombre.Location = New System.Drawing.Point(92, 9)
        Me.cboNombre.Name = "cboNombre"
        Me.cboNombre.Size = New System.Drawing.Size(374, 21)
        Me.cboNombre.TabIndex = 25
        '
        'lbNombre
        '
        Me.lbNombre.AutoSize = True
        Me.lbNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNombre.ForeColor = System.Drawing.Color.White
        Me.lbNombre.Location = New System.Drawing.Point(10, 14)
        Me.lbNombre.Name = "lbNombre"
        Me.lbNombre.Size = New System.Drawing.Size(50, 13)
        Me.lbNombre.TabIndex = 27
        Me.lbNombre.Text = "Nombre"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.txtLocalidad)
        Me.Panel1.Controls.Add(Me.lbLocalidad)
        Me.Panel1.Controls.Add(Me.txtRegFisc)
        Me.Panel1.Controls.Add(Me.lbRegFisc)
        Me.Panel1.Controls.Add(Me.lbRfc)
        Me.Panel1.Controls.Add(Me.lbCalle)
        Me.Panel1.Controls.Add(Me.txtPais)
        Me.Panel1.Controls.Add(Me.lbCp)
        Me.Panel1.Controls.Add(Me.lbPais)
        Me.Panel1.Controls.Add(Me.lbColonia)
        Me.Panel1.Controls.Add(Me.txtNoExt)
        Me.Panel1.Controls.Add(Me.txtRfc)
        Me.Panel1.Controls.Add(Me.lbNoExt)
        Me.Panel1.Controls.Add(Me.txtCalle)
        Me.Panel1.Controls.Add(Me.txtNoInt)
        Me.Panel1.Controls.Add(Me.txtCp)
        Me.Panel1.Controls.Add(Me.lbNoInt)
        Me.Panel1.Controls.Add(Me.txtColonia)
        Me.Panel1.Controls.Add(Me.txtMunicipio)
        Me.Panel1.Controls.Add(Me.lbEstado)
        Me.Panel1.Controls.Add(Me.lbMunicipio)
        Me.Panel1.Controls.Add(Me.txtEstado)
        Me.Panel1.Location = New System.Drawing.Point(47, 52)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(327, 347)
        Me.Panel1.TabIndex = 50
        '
        'txtLocalidad
        '
        Me.txtLocalidad.Enabled = False
        Me.txtLocalidad.Location = New System.Drawing.Point(89, 252)
        Me.txtLocalidad.Name = "txtLocalidad"
        Me.txtLocalidad.Size = New System.Drawing.Size(205, 20)
        Me.txtLocalidad.TabIndex = 57
        '
        'lbLocalidad
        '
        Me.lbLocalidad.AutoSize = True
        Me.lbLocalidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbLocalidad.ForeColor = System.Drawing.Color.White
        Me.lbLocalidad.Location = New System.Drawing.Point(4, 255)
        Me.lbLocalidad.Name = "lbLocalidad"
        Me.lbLocalidad.Size = New System.Drawing.Size(62, 13)
        Me.lbLocalidad.TabIndex = 56
        Me.lbLocalidad.Text = "Localidad"
        '
        'txtRegFisc
        '
        Me.txtRegFisc.Enabled = False
        Me.txtRegFisc.Location = New System.Drawing.Point(89, 278)
        Me.txtRegFisc.Multiline = True
        Me.txtRegFisc.Name = "txtRegFisc"
        Me.txtRegFisc.Size = New System.Drawing.Size(205, 55)
        Me.txtRegFisc.TabIndex = 55
        '
        'lbRegFisc
        '
        Me.lbRegFisc.AutoSize = True
        Me.lbRegFisc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbRegFisc.ForeColor = System.Drawing.Color.White
        Me.lbRegFisc.Location = New System.Drawing.Point(4, 294)
        Me.lbRegFisc.Name = "lbRegFisc"
        Me.lbRegFisc.Size = New System.Drawing.Size(56, 13)
        Me.lbRegFisc.TabIndex = 54
        Me.lbRegFisc.Text = "Regimen"
        '
        'lbRfc
        '
        Me.lbRfc.AutoSize = True
        Me.lbRfc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbRfc.ForeColor = System.Drawing.Color.White
        Me.lbRfc.Location = New System.Drawing.Point(5, 19)
        Me.lbRfc.Name = "lbRfc"
        Me.lbRfc.Size = New System.Drawing.Size(31, 13)
        Me.lbRfc.TabIndex = 26
        Me.lbRfc.Text = "RFC"
        '
        'lbCalle
        '
        Me.lbCalle.AutoSize = True
        Me.lbCalle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCalle.ForeColor = System.Drawing.Color.White
        Me.lbCalle.Location = New System.Drawing.Point(3, 45)
        Me.lbCalle.Name = "lbCalle"
        Me.lbCalle.Size = New System.Drawing.Size(35, 13)
        Me.lbCalle.TabIndex = 28
        Me.lbCalle.Text = "Calle"
        '
        'txtPais
        '
        Me.txtPais.Enabled = False
        Me.txtPais.Location = New System.Drawing.Point(89, 96)
        Me.txtPais.Name = "txtPais"
        Me.txtPais.Size = New System.Drawing.Size(205, 20)
        Me.txtPais.TabIndex = 46
        '
        'lbCp
        '
        Me.lbCp.AutoSize = True
        Me.lbCp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCp.ForeColor = System.Drawing.Color.White
        Me.lbCp.Location = New System.Drawing.Point(4, 176)
        Me.lbCp.Name = "lbCp"
        Me.lbCp.Size = New System.Drawing.Size(23, 13)
        Me.lbCp.TabIndex = 29
        Me.lbCp.Text = "CP"
        '
        'lbPais
        '
        Me.lbPais.AutoSize = True
        Me.lbPais.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPais.ForeColor = System.Drawing.Color.White
        Me.lbPais.Location = New System.Drawing.Point(3, 97)
        Me.lbPais.Name = "lbPais"
        Me.lbPais.Size = New System.Drawing.Size(31, 13)
        Me.lbPais.TabIndex = 45
        Me.lbPais.Text = "Pais"
        '
        'lbColonia
        '
        Me.lbColonia.AutoSize = True
        Me.lbColonia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbColonia.ForeColor = System.Drawing.Color.White
        Me.lbColonia.Location = New System.Drawing.Point(3, 74)
        Me.lbColonia.Name = "lbColonia"
        Me.lbColonia.Size = New System.Drawing.Size(49, 13)
        Me.lbColonia.TabIndex = 30
        Me.lbColonia.Text = "Colonia"
        '
        'txtNoExt
        '
        Me.txtNoExt.Enabled = False
        Me.txtNoExt.Location = New System.Drawing.Point(89, 226)
        Me.txtNoExt.Name = "txtNoExt"
        Me.txtNoExt.Size = New System.Drawing.Size(205, 20)
        Me.txtNoExt.TabIndex = 44
        '
        'txtRfc
        '
        Me.txtRfc.Enabled = False
        Me.txtRfc.Location = New System.Drawing.Point(89, 18)
        Me.txtRfc.Name = "txtRfc"
        Me.txtRfc.Size = New System.Drawing.Size(205, 20)
        Me.txtRfc.TabIndex = 31
        '
        'lbNoExt
        '
        Me.lbNoExt.AutoSize = True
        Me.lbNoExt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNoExt.ForeColor = System.Drawing.Color.White
        Me.lbNoExt.Location = New System.Drawing.Point(3, 228)
        Me.lbNoExt.Name = "lbNoExt"
        Me.lbNoExt.Size = New System.Drawing.Size(45, 13)
        Me.lbNoExt.TabIndex = 43
        Me.lbNoExt.Text = "No Ext"
        '
        'txtCalle
        '
        Me.txtCalle.Enabled = False
        Me.txtCalle.Location = New System.Drawing.Point(89, 44)
        Me.txtCalle.Name = "txtCalle"
        Me.txtCalle.Size = New System.Drawing.Size(205, 20)
        Me.txtCalle.TabIndex = 32
        '
        'txtNoInt
        '
        Me.txtNoInt.Enabled = False
        Me.txtNoInt.Location = New System.Drawing.Point(89, 200)
        Me.txtNoInt.Name = "txtNoInt"
        Me.txtNoInt.Size = New System.Drawing.Size(205, 20)
        Me.txtNoInt.TabIndex = 42
        '
        'txtCp
        '
        Me.txtCp.Enabled = False
        Me.txtCp.Location = New System.Drawing.Point(89, 174)
        Me.txtCp.Name = "txtCp"
        Me.txtCp.Size = New System.Drawing.Size(205, 20)
        Me.txtCp.TabIndex = 33
        '
        'lbNoInt
        '
        Me.lbNoInt.AutoSize = True
        Me.lbNoInt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNoInt.ForeColor = System.Drawing.Color.White
        Me.lbNoInt.Location = New System.Drawing.Point(3, 202)
        Me.lbNoInt.Name = "lbNoInt"
        Me.lbNoInt.Size = New System.Drawing.Size(42, 13)
        Me.lbNoInt.TabIndex = 41
        Me.lbNoInt.Text = "No Int"
        '
        'txtColonia
        '
        Me.txtColonia.Enabled = False
        Me.txtColonia.Location = New System.Drawing.Point(89, 70)
        Me.txtColonia.Name = "txtColonia"
        Me.txtColonia.Size = New System.Drawing.Size(205, 20)
        Me.txtColonia.TabIndex = 34
        '
        'txtMunicipio
        '
        Me.txtMunicipio.Enabled = False
        Me.txtMunicipio.Location = New System.Drawing.Point(89, 148)
        Me.txtMunicipio.Name = "txtMunicipio"
        Me.txtMunicipio.Size = New System.Drawing.Size(205, 20)
        Me.txtMunicipio.TabIndex = 40
        '
        'lbEstado
        '
        Me.lbEstado.AutoSize = True
        Me.lbEstado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbEstado.ForeColor = System.Drawing.Color.White
        Me.lbEstado.Location = New System.Drawing.Point(3, 123)
        Me.lbEstado.Name = "lbEstado"
        Me.lbEstado.Size = New System.Drawing.Size(46, 13)
        Me.lbEstado.TabIndex = 35
        Me.lbEstado.Text = "Estado"
        '
        'lbMunicipio
        '
        Me.lbMunicipio.AutoSize = True
        Me.lbMunicipio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbMunicipio.ForeColor = System.Drawing.Color.White
        Me.lbMunicipio.Location = New System.Drawing.Point(4, 149)
        Me.lbMunicipio.Name = "lbMunicipio"
        Me.lbMunicipio.Size = New System.Drawing.Size(61, 13)
        Me.lbMunicipio.TabIndex = 39
        Me.lbMunicipio.Text = "Municipio"
        '
        'txtEstado
        '
        Me.txtEstado.Enabled = False
        Me.txtEstado.Location = New System.Drawing.Point(89, 122)
        Me.txtEstado.Name = "txtEstado"
        Me.txtEstado.Size = New System.Drawing.Size(205, 20)
        Me.txtEstado.TabIndex = 36
        '
        'ptrEmisor
        '
        Me.ptrEmisor.Image = My.Resources.Resources.Emisor
        Me.ptrEmisor.Location = New System.Drawing.Point(380, 52)
        Me.ptrEmisor.Name = "ptrEmisor"
        Me.ptrEmisor.Size = New System.Drawing.Size(364, 223)
        Me.ptrEmisor.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ptrEmisor.TabIndex = 49
        Me.ptrEmisor.TabStop = False
        '
        'txtFolio
        '
        Me.txtFolio.Enabled = False
        Me.txtFolio.Location = New System.Drawing.Point(455, 378)
        Me.txtFolio.Name = "txtFolio"
        Me.txtFolio.Size = New System.Drawing.Size(103, 20)
        Me.txtFolio.TabIndex = 48
        '
        'lbFolio
        '
        Me.lbFolio.AutoSize = True
        Me.lbFolio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbFolio.ForeColor = System.Drawing.Color.Red
        Me.lbFolio.Location = New System.Drawing.Point(402, 380)
        Me.lbFolio.Name = "lbFolio"
        Me.lbFolio.Size = New System.Drawing.Size(47, 15)
        Me.lbFolio.TabIndex = 47
        Me.lbFolio.Text = "FOLIO"
        '
        'tabReceptor
        '
        Me.tabReceptor.Controls.Add(Me.txtSueldoDiario)
        Me.tabReceptor.Controls.Add(Me.Panel5)
        Me.tabReceptor.Controls.Add(Me.lbSueldoDiario)
        Me.tabReceptor.Controls.Add(Me.Panel2)
        Me.tabReceptor.Controls.Add(Me.txtSalario)
        Me.tabReceptor.Controls.Add(Me.ptrReceptor)
        Me.tabReceptor.Controls.Add(Me.lbSalario)
        Me.tabReceptor.Controls.Add(Me.txtPuesto)
        Me.tabReceptor.Controls.Add(Me.lbPuesto)
        Me.tabReceptor.Location = New System.Drawing.Point(4, 22)
        Me.tabReceptor.Name = "tabReceptor"
        Me.tabReceptor.Padding = New System.Windows.Forms.Padding(3)
        Me.tabReceptor.Size = New System.Drawing.Size(777, 411)
        Me.tabReceptor.TabIndex = 1
        Me.tabReceptor.Text = "DATOS DEL EMPLEADO"
        Me.tabReceptor.UseVisualStyleBackColor = True
        '
        'txtSueldoDiario
        '
        Me.txtSueldoDiario.Enabled = False
        Me.txtSueldoDiario.Location = New System.Drawing.Point(169, 374)
        Me.txtSueldoDiario.Name = "txtSueldoDiario"
        Me.txtSueldoDiario.Size = New System.Drawing.Size(207, 20)
        Me.txtSueldoDiario.TabIndex = 63
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.YellowGreen
        Me.Panel5.Controls.Add(Me.lbNombreReceptor)
        Me.Panel5.Controls.Add(Me.cboNombreReceptor)
        Me.Panel5.Location = New System.Drawing.Point(47, 6)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(697, 40)
        Me.Panel5.TabIndex = 53
        '
        'lbNombreReceptor
        '
        Me.lbNombreReceptor.AutoSize = True
        Me.lbNombreReceptor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNombreReceptor.ForeColor = System.Drawing.Color.White
        Me.lbNombreReceptor.Location = New System.Drawing.Point(6, 14)
        Me.lbNombreReceptor.Name = "lbNombreReceptor"
        Me.lbNombreReceptor.Size = New System.Drawing.Size(50, 13)
        Me.lbNombreReceptor.TabIndex = 28
        Me.lbNombreReceptor.Text = "Nombre"
        '
        'cboNombreReceptor
        '
        Me.cboNombreReceptor.FormattingEnabled = True
        Me.cboNombreReceptor.Location = New System.Drawing.Point(92, 9)
        Me.cboNombreReceptor.Name = "cboNombreReceptor"
        Me.cboNombreReceptor.Size = New System.Drawing.Size(351, 21)
        Me.cboNombreReceptor.TabIndex = 26
        '
        'lbSueldoDiario
        '
        Me.lbSueldoDiario.AutoSize = True
        Me.lbSueldoDiario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbSueldoDiario.ForeColor = System.Drawing.Color.Black
        Me.lbSueldoDiario.Location = New System.Drawing.Point(85, 376)
        Me.lbSueldoDiario.Name = "lbSueldoDiario"
        Me.lbSueldoDiario.Size = New System.Drawing.Size(83, 13)
        Me.lbSueldoDiario.TabIndex = 62
        Me.lbSueldoDiario.Text = "Sueldo Diario"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Gray
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.txtDepartamento)
        Me.Panel2.Controls.Add(Me.lbDepartamento)
        Me.Panel2.Controls.Add(Me.txtNumEmpleado)
        Me.Panel2.Controls.Add(Me.lbNumEmpleado)
        Me.Panel2.Controls.Add(Me.txtCurp)
        Me.Panel2.Controls.Add(Me.lbCurp)
        Me.Panel2.Controls.Add(Me.lbNss)
        Me.Panel2.Controls.Add(Me.txtNss)
        Me.Panel2.Controls.Add(Me.txtNoIntReceptor)
        Me.Panel2.Controls.Add(Me.lbNoInterior)
        Me.Panel2.Controls.Add(Me.txtPaisReceptor)
        Me.Panel2.Controls.Add(Me.lbPaisReceptor)
        Me.Panel2.Controls.Add(Me.lbRfcReceptor)
        Me.Panel2.Controls.Add(Me.txtNoExtReceptor)
        Me.Panel2.Controls.Add(Me.lbCalleReceptor)
        Me.Panel2.Controls.Add(Me.lbNoExtReceptor)
        Me.Panel2.Controls.Add(Me.lbCpReceptor)
        Me.Panel2.Controls.Add(Me.txtMunicipioReceptor)
        Me.Panel2.Controls.Add(Me.lbColoniaReceptor)
        Me.Panel2.Controls.Add(Me.lbMunicipioReceptor)
        Me.Panel2.Controls.Add(Me.txtRfcReceptor)
        Me.Panel2.Controls.Add(Me.txtCalleReceptor)
        Me.Panel2.Controls.Add(Me.txtCpReceptor)
        Me.Panel2.Controls.Add(Me.txtEstadoReceptor)
        Me.Panel2.Controls.Add(Me.txtColoniaReceptor)
        Me.Panel2.Controls.Add(Me.lbEstadoReceptor)
        Me.Panel2.Location = New System.Drawing.Point(431, 52)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(312, 356)
        Me.Panel2.TabIndex = 51
        '
        'txtDepartamento
        '
        Me.txtDepartamento.Enabled = False
        Me.txtDepartamento.Location = New System.Drawing.Point(85, 322)
        Me.txtDepartamento.Name = "txtDepartamento"
        Me.txtDepartamento.Size = New System.Drawing.Size(207, 20)
        Me.txtDepartamento.TabIndex = 55
        '
        'lbDepartamento
        '
        Me.lbDepartamento.AutoSize = True
        Me.lbDepartamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbDepartamento.ForeColor = System.Drawing.Color.White
        Me.lbDepartamento.Location = New System.Drawing.Point(7, 324)
        Me.lbDepartamento.Name = "lbDepartamento"
        Me.lbDepartamento.Size = New System.Drawing.Size(45, 13)
        Me.lbDepartamento.TabIndex = 54
        Me.lbDepartamento.Text = "Depto."
        '
        'txtNumEmpleado
        '
        Me.txtNumEmpleado.Enabled = False
        Me.txtNumEmpleado.Location = New System.Drawing.Point(85, 296)
        Me.txtNumEmpleado.Name = "txtNumEmpleado"
        Me.txtNumEmpleado.Size = New System.Drawing.Size(207, 20)
        Me.txtNumEmpleado.TabIndex = 53
        '
        'lbNumEmpleado
        '
        Me.lbNumEmpleado.AutoSize = True
        Me.lbNumEmpleado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNumEmpleado.ForeColor = System.Drawing.Color.White
        Me.lbNumEmpleado.Location = New System.Drawing.Point(7, 298)
        Me.lbNumEmpleado.Name = "lbNumEmpleado"
        Me.lbNumEmpleado.Size = New System.Drawing.Size(79, 13)
        Me.lbNumEmpleado.TabIndex = 52
        Me.lbNumEmpleado.Text = "N. Empleado"
        '
        'txtCurp
        '
        Me.txtCurp.Enabled = False
        Me.txtCurp.Location = New System.Drawing.Point(85, 270)
        Me.txtCurp.Name = "txtCurp"
        Me.txtCurp.Size = New System.Drawing.Size(207, 20)
        Me.txtCurp.TabIndex = 51
        '
        'lbCurp
        '
        Me.lbCurp.AutoSize = True
        Me.lbCurp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCurp.ForeColor = System.Drawing.Color.White
        Me.lbCurp.Location = New System.Drawing.Point(7, 272)
        Me.lbCurp.Name = "lbCurp"
        Me.lbCurp.Size = New System.Drawing.Size(41, 13)
        Me.lbCurp.TabIndex = 50
        Me.lbCurp.Text = "CURP"
        '
        'lbNss
        '
        Me.lbNss.AutoSize = True
        Me.lbNss.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNss.ForeColor = System.Drawing.Color.White
        Me.lbNss.Location = New System.Drawing.Point(7, 246)
        Me.lbNss.Name = "lbNss"
        Me.lbNss.Size = New System.Drawing.Size(32, 13)
        Me.lbNss.TabIndex = 48
        Me.lbNss.Text = "NSS"
        '
        'txtNss
        '
        Me.txtNss.Enabled = False
        Me.txtNss.Location = New System.Drawing.Point(85, 244)
        Me.txtNss.Name = "txtNss"
        Me.txtNss.Size = New System.Drawing.Size(207, 20)
        Me.txtNss.TabIndex = 49
        '
        'txtNoIntReceptor
        '
        Me.txtNoIntReceptor.Enabled = False
        Me.txtNoIntReceptor.Location = New System.Drawing.Point(85, 218)
        Me.txtNoIntReceptor.Name = "txtNoIntReceptor"
        Me.txtNoIntReceptor.Size = New System.Drawing.Size(207, 20)
        Me.txtNoIntReceptor.TabIndex = 47
        '
        'lbNoInterior
        '
        Me.lbNoInterior.AutoSize = True
        Me.lbNoInterior.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNoInterior.ForeColor = System.Drawing.Color.White
        Me.lbNoInterior.Location = New System.Drawing.Point(7, 220)
        Me.lbNoInterior.Name = "lbNoInterior"
        Me.lbNoInterior.Size = New System.Drawing.Size(42, 13)
        Me.lbNoInterior.TabIndex = 46
        Me.lbNoInterior.Text = "No Int"
        '
        'txtPaisReceptor
        '
        Me.txtPaisReceptor.Enabled = False
        Me.txtPaisReceptor.Location = New System.Drawing.Point(85, 86)
        Me.txtPaisReceptor.Name = "txtPaisReceptor"
        Me.txtPaisReceptor.Size = New System.Drawing.Size(207, 20)
        Me.txtPaisReceptor.TabIndex = 45
        '
        'lbPaisReceptor
        '
        Me.lbPaisReceptor.AutoSize = True
        Me.lbPaisReceptor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPaisReceptor.ForeColor = System.Drawing.Color.White
        Me.lbPaisReceptor.Location = New System.Drawing.Point(7, 88)
        Me.lbPaisReceptor.Name = "lbPaisReceptor"
        Me.lbPaisReceptor.Size = New System.Drawing.Size(31, 13)
        Me.lbPaisReceptor.TabIndex = 44
        Me.lbPaisReceptor.Text = "Pais"
        '
        'lbRfcReceptor
        '
        Me.lbRfcReceptor.AutoSize = True
        Me.lbRfcReceptor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbRfcReceptor.ForeColor = System.Drawing.Color.White
        Me.lbRfcReceptor.Location = New System.Drawing.Point(7, 10)
        Me.lbRfcReceptor.Name = "lbRfcReceptor"
        Me.lbRfcReceptor.Size = New System.Drawing.Size(31, 13)
        Me.lbRfcReceptor.TabIndex = 27
        Me.lbRfcReceptor.Text = "RFC"
        '
        'txtNoExtReceptor
        '
        Me.txtNoExtReceptor.Enabled = False
        Me.txtNoExtReceptor.Location = New System.Drawing.Point(85, 192)
        Me.txtNoExtReceptor.Name = "txtNoExtReceptor"
        Me.txtNoExtReceptor.Size = New System.Drawing.Size(207, 20)
        Me.txtNoExtReceptor.TabIndex = 43
        '
        'lbCalleReceptor
        '
        Me.lbCalleReceptor.AutoSize = True
        Me.lbCalleReceptor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCalleReceptor.ForeColor = System.Drawing.Color.White
        Me.lbCalleReceptor.Location = New System.Drawing.Point(6, 36)
        Me.lbCalleReceptor.Name = "lbCalleReceptor"
        Me.lbCalleReceptor.Size = New System.Drawing.Size(35, 13)
        Me.lbCalleReceptor.TabIndex = 29
        Me.lbCalleReceptor.Text = "Calle"
        '
        'lbNoExtReceptor
        '
        Me.lbNoExtReceptor.AutoSize = True
        Me.lbNoExtReceptor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNoExtReceptor.ForeColor = System.Drawing.Color.White
        Me.lbNoExtReceptor.Location = New System.Drawing.Point(7, 194)
        Me.lbNoExtReceptor.Name = "lbNoExtReceptor"
        Me.lbNoExtReceptor.Size = New System.Drawing.Size(45, 13)
        Me.lbNoExtReceptor.TabIndex = 42
        Me.lbNoExtReceptor.Text = "No Ext"
        '
        'lbCpReceptor
        '
        Me.lbCpReceptor.AutoSize = True
        Me.lbCpReceptor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCpReceptor.ForeColor = System.Drawing.Color.White
        Me.lbCpReceptor.Location = New System.Drawing.Point(7, 168)
        Me.lbCpReceptor.Name = "lbCpReceptor"
        Me.lbCpReceptor.Size = New System.Drawing.Size(23, 13)
        Me.lbCpReceptor.TabIndex = 30
        Me.lbCpReceptor.Text = "CP"
        '
        'txtMunicipioReceptor
        '
        Me.txtMunicipioReceptor.Enabled = False
        Me.txtMunicipioReceptor.Location = New System.Drawing.Point(85, 140)
        Me.txtMunicipioReceptor.Name = "txtMunicipioReceptor"
        Me.txtMunicipioReceptor.Size = New System.Drawing.Size(207, 20)
        Me.txtMunicipioReceptor.TabIndex = 41
        '
        'lbColoniaReceptor
        '
        Me.lbColoniaReceptor.AutoSize = True
        Me.lbColoniaReceptor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbColoniaReceptor.ForeColor = System.Drawing.Color.White
        Me.lbColoniaReceptor.Location = New System.Drawing.Point(7, 62)
        Me.lbColoniaReceptor.Name = "lbColoniaReceptor"
        Me.lbColoniaReceptor.Size = New System.Drawing.Size(49, 13)
        Me.lbColoniaReceptor.TabIndex = 31
        Me.lbColoniaReceptor.Text = "Colonia"
        '
        'lbMunicipioReceptor
        '
        Me.lbMunicipioReceptor.AutoSize = True
        Me.lbMunicipioReceptor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbMunicipioReceptor.ForeColor = System.Drawing.Color.White
        Me.lbMunicipioReceptor.Location = New System.Drawing.Point(7, 142)
        Me.lbMunicipioReceptor.Name = "lbMunicipioReceptor"
        Me.lbMunicipioReceptor.Size = New System.Drawing.Size(61, 13)
        Me.lbMunicipioReceptor.TabIndex = 40
        Me.lbMunicipioReceptor.Text = "Municipio"
        '
        'txtRfcReceptor
        '
        Me.txtRfcReceptor.Enabled = False
        Me.txtRfcReceptor.Location = New System.Drawing.Point(85, 8)
        Me.txtRfcReceptor.Name = "txtRfcReceptor"
        Me.txtRfcReceptor.Size = New System.Drawing.Size(207, 20)
        Me.txtRfcReceptor.TabIndex = 32
        '
        'txtCalleReceptor
        '
        Me.txtCalleReceptor.Enabled = False
        Me.txtCalleReceptor.Location = New System.Drawing.Point(85, 34)
        Me.txtCalleReceptor.Name = "txtCalleReceptor"
        Me.txtCalleReceptor.Size = New System.Drawing.Size(207, 20)
        Me.txtCalleReceptor.TabIndex = 33
        '
        'txtCpReceptor
        '
        Me.txtCpReceptor.Enabled = False
        Me.txtCpReceptor.Location = New System.Drawing.Point(85, 166)
        Me.txtCpReceptor.Name = "txtCpReceptor"
        Me.txtCpReceptor.Size = New System.Drawing.Size(207, 20)
        Me.txtCpReceptor.TabIndex = 34
        '
        'txtEstadoReceptor
        '
        Me.txtEstadoReceptor.Enabled = False
        Me.txtEstadoReceptor.Location = New System.Drawing.Point(85, 114)
        Me.txtEstadoReceptor.Name = "txtEstadoReceptor"
        Me.txtEstadoReceptor.Size = New System.Drawing.Size(207, 20)
        Me.txtEstadoReceptor.TabIndex = 37
        '
        'txtColoniaReceptor
        '
        Me.txtColoniaReceptor.Enabled = False
        Me.txtColoniaReceptor.Location = New System.Drawing.Point(85, 60)
        Me.txtColoniaReceptor.Name = "txtColoniaReceptor"
        Me.txtColoniaReceptor.Size = New System.Drawing.Size(207, 20)
        Me.txtColoniaReceptor.TabIndex = 35
        '
        'lbEstadoReceptor
        '
        Me.lbEstadoReceptor.AutoSize = True
        Me.lbEstadoReceptor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbEstadoReceptor.ForeColor = System.Drawing.Color.White
        Me.lbEstadoReceptor.Location = New System.Drawing.Point(6, 116)
        Me.lbEstadoReceptor.Name = "lbEstadoReceptor"
        Me.lbEstadoReceptor.Size = New System.Drawing.Size(46, 13)
        Me.lbEstadoReceptor.TabIndex = 36
        Me.lbEstadoReceptor.Text = "Estado"
        '
        'txtSalario
        '
        Me.txtSalario.Enabled = False
        Me.txtSalario.Location = New System.Drawing.Point(169, 348)
        Me.txtSalario.Name = "txtSalario"
        Me.txtSalario.Size = New System.Drawing.Size(207, 20)
        Me.txtSalario.TabIndex = 61
        '
        'ptrReceptor
        '
        Me.ptrReceptor.Image = My.Resources.Resources.Receptor
        Me.ptrReceptor.Location = New System.Drawing.Point(47, 52)
        Me.ptrReceptor.Name = "ptrReceptor"
        Me.ptrReceptor.Size = New System.Drawing.Size(378, 240)
        Me.ptrReceptor.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ptrReceptor.TabIndex = 52
        Me.ptrReceptor.TabStop = False
        '
        'lbSalario
        '
        Me.lbSalario.AutoSize = True
        Me.lbSalario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbSalario.ForeColor = System.Drawing.Color.Black
        Me.lbSalario.Location = New System.Drawing.Point(85, 350)
        Me.lbSalario.Name = "lbSalario"
        Me.lbSalario.Size = New System.Drawing.Size(46, 13)
        Me.lbSalario.TabIndex = 60
        Me.lbSalario.Text = "Salario"
        '
        'txtPuesto
        '
        Me.txtPuesto.Enabled = False
        Me.txtPuesto.Location = New System.Drawing.Point(169, 319)
        Me.txtPuesto.Name = "txtPuesto"
        Me.txtPuesto.Size = New System.Drawing.Size(207, 20)
        Me.txtPuesto.TabIndex = 57
        '
        'lbPuesto
        '
        Me.lbPuesto.AutoSize = True
        Me.lbPuesto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPuesto.ForeColor = System.Drawing.Color.Black
        Me.lbPuesto.Location = New System.Drawing.Point(85, 321)
        Me.lbPuesto.Name = "lbPuesto"
        Me.lbPuesto.Size = New System.Drawing.Size(46, 13)
        Me.lbPuesto.TabIndex = 56
        Me.lbPuesto.Text = "Puesto"
        '
        'tabConceptos
        '
        Me.tabConceptos.Controls.Add(Me.txtImporteExento)
        Me.tabConceptos.Controls.Add(Me.txtImporteGravado)
        Me.tabConceptos.Controls.Add(Me.txtTipo)
        Me.tabConceptos.Controls.Add(Me.txtClavePropia)
        Me.tabConceptos.Controls.Add(Me.cboDescripcion)
        Me.tabConceptos.Controls.Add(Me.Panel7)
        Me.tabConceptos.Controls.Add(Me.dgvConceptos)
        Me.tabConceptos.Location = New System.Drawing.Point(4, 22)
        Me.tabConceptos.Name = "tabConceptos"
        Me.tabConceptos.Padding = New System.Windows.Forms.Padding(3)
        Me.tabConceptos.Size = New System.Drawing.Size(777, 411)
        Me.tabConceptos.TabIndex = 2
        Me.tabConceptos.Text = "PERCEPCIONES"
        Me.tabConceptos.UseVisualStyleBackColor = True
        '
        'txtImporteExento
        '
        Me.txtImporteExento.Location = New System.Drawing.Point(642, 52)
        Me.txtImporteExento.Name = "txtImporteExento"
        Me.txtImporteExento.Size = New System.Drawing.Size(97, 20)
        Me.txtImporteExento.TabIndex = 3
        '
        'txtImporteGravado
        '
        Me.txtImporteGravado.Location = New System.Drawing.Point(536, 52)
        Me.txtImporteGravado.Name = "txtImporteGravado"
        Me.txtImporteGravado.Size = New System.Drawing.Size(97, 20)
        Me.txtImporteGravado.TabIndex = 2
        '
        'txtTipo
        '
        Me.txtTipo.Enabled = False
        Me.txtTipo.Location = New System.Drawing.Point(42, 53)
        Me.txtTipo.Name = "txtTipo"
        Me.txtTipo.Size = New System.Drawing.Size(67, 20)
        Me.txtTipo.TabIndex = 57
        '
        'txtClavePropia
        '
        Me.txtClavePropia.Location = New System.Drawing.Point(431, 52)
        Me.txtClavePropia.Name = "txtClavePropia"
        Me.txtClavePropia.Size = New System.Drawing.Size(97, 20)
        Me.txtClavePropia.TabIndex = 1
        '
        'cboDescripcion
        '
        Me.cboDescripcion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDescripcion.FormattingEnabled = True
        Me.cboDescripcion.Items.AddRange(New Object() {"001 Sueldos, Salarios  Rayas y Jornales", "002 Gratificación Anual (Aguinaldo)", "003 Participación de los Trabajadores en las Utilidades PTU", "004 Reembolso de Gastos Médicos Dentales y Hospitalarios", "005 Fondo de Ahorro", "006 Caja de ahorro", "009 Contribuciones a Cargo del Trabajador Pagadas por el Patrón", "010 Premios por puntualidad", "011 Prima de Seguro de vida", "012 Seguro de Gastos Médicos Mayores", "013 Cuotas Sindicales Pagadas por el Patrón", "014 Subsidios por incapacidad", "015 Becas para trabajadores y/o hijos", "019 Horas extra", "020 Prima dominical", "021 Prima vacacional", "022 Prima por antigüedad", "023 Pagos por separación", "024 Seguro de retiro", "025 Indemnizaciones", "026 Reembolso por funeral", "027 Cuotas de seguridad social pagadas por el patrón", "028 Comisiones", "029 Vales de despensa", "030 Vales de restaurante", "031 Vales de gasolina", "032 Vales de ropa", "033 Ayuda para renta", "034 Ayuda para artículos escolares", "035 Ayuda para anteojos", "036 Ayuda para transporte", "037 Ayuda para gastos de funeral", "038 Otros ingresos por salarios", "039 Jubilaciones, pensiones o haberes de retiro", "044 Jubilaciones, pensiones o haberes de retiro en parcialidades", "045 Ingresos en acciones o títulos valor que representan bienes", "046 Ingresos asimilados a salarios", "047 Alimentación", "048 Habitación", "049 Premios por asistencia", "050 Viáticos"})
        Me.cboDescripcion.Location = New System.Drawing.Point(115, 52)
        Me.cboDescripcion.Name = "cboDescripcion"
        Me.cboDescripcion.Size = New System.Drawing.Size(310, 21)
        Me.cboDescripcion.TabIndex = 0
        '
        'Panel7
        '
        Me.Panel7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel7.BackColor = System.Drawing.Color.YellowGreen
        Me.Panel7.Controls.Add(Me.lbImporteExento)
        Me.Panel7.Controls.Add(Me.lbImporteGravado)
        Me.Panel7.Controls.Add(Me.lbPercepciones)
        Me.Panel7.Controls.Add(Me.lbTipo)
        Me.Panel7.Controls.Add(Me.lbClavePropia)
        Me.Panel7.Location = New System.Drawing.Point(42, 6)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(697, 40)
        Me.Panel7.TabIndex = 53
        '
        'lbImporteExento
        '
        Me.lbImporteExento.AutoSize = True
        Me.lbImporteExento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbImporteExento.ForeColor = System.Drawing.Color.White
        Me.lbImporteExento.Location = New System.Drawing.Point(606, 13)
        Me.lbImporteExento.Name = "lbImporteExento"
        Me.lbImporteExento.Size = New System.Drawing.Size(88, 16)
        Me.lbImporteExento.TabIndex = 6
        Me.lbImporteExento.Text = "Imp. Exento"
        '
        'lbImporteGravado
        '
        Me.lbImporteGravado.AutoSize = True
        Me.lbImporteGravado.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbImporteGravado.ForeColor = System.Drawing.Color.White
        Me.lbImporteGravado.Location = New System.Drawing.Point(491, 13)
        Me.lbImporteGravado.Name = "lbImporteGravado"
        Me.lbImporteGravado.Size = New System.Drawing.Size(101, 16)
        Me.lbImporteGravado.TabIndex = 5
        Me.lbImporteGravado.Text = "Imp. Gravado"
        '
        'lbPercepciones
        '
        Me.lbPercepciones.AutoSize = True
        Me.lbPercepciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPercepciones.ForeColor = System.Drawing.Color.White
        Me.lbPercepciones.Location = New System.Drawing.Point(179, 13)
        Me.lbPercepciones.Name = "lbPercepciones"
        Me.lbPercepciones.Size = New System.Drawing.Size(104, 16)
        Me.lbPercepciones.TabIndex = 4
        Me.lbPercepciones.Text = "Percepciones"
        '
        'lbTipo
        '
        Me.lbTipo.AutoSize = True
        Me.lbTipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTipo.ForeColor = System.Drawing.Color.White
        Me.lbTipo.Location = New System.Drawing.Point(6, 13)
        Me.lbTipo.Name = "lbTipo"
        Me.lbTipo.Size = New System.Drawing.Size(40, 16)
        Me.lbTipo.TabIndex = 3
        Me.lbTipo.Text = "Tipo"
        '
        'lbClavePropia
        '
        Me.lbClavePropia.AutoSize = True
        Me.lbClavePropia.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbClavePropia.ForeColor = System.Drawing.Color.White
        Me.lbClavePropia.Location = New System.Drawing.Point(388, 13)
        Me.lbClavePropia.Name = "lbClavePropia"
        Me.lbClavePropia.Size = New System.Drawing.Size(98, 16)
        Me.lbClavePropia.TabIndex = 2
        Me.lbClavePropia.Text = "Clave Propia"
        '
        'dgvConceptos
        '
        Me.dgvConceptos.AllowUserToAddRows = False
        Me.dgvConceptos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvConceptos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvConceptos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvConceptos.Location = New System.Drawing.Point(42, 79)
        Me.dgvConceptos.Name = "dgvConceptos"
        Me.dgvConceptos.Size = New System.Drawing.Size(697, 319)
        Me.dgvConceptos.TabIndex = 0
        '
        'tabDeducciones
        '
        Me.tabDeducciones.Controls.Add(Me.txtImporteGravadoDeducciones)
        Me.tabDeducciones.Controls.Add(Me.txtTipoDeducciones)
        Me.tabDeducciones.Controls.Add(Me.txtClavePropiaDeducciones)
        Me.tabDeducciones.Controls.Add(Me.cboDescripcionDeducciones)
        Me.tabDeducciones.Controls.Add(Me.Panel8)
        Me.tabDeducciones.Controls.Add(Me.dgvDeducciones)
        Me.tabDeducciones.Location = New System.Drawing.Point(4, 22)
        Me.tabDeducciones.Name = "tabDeducciones"
        Me.tabDeducciones.Padding = New System.Windows.Forms.Padding(3)
        Me.tabDeducciones.Size = New System.Drawing.Size(777, 411)
        Me.tabDeducciones.TabIndex = 4
        Me.tabDeducciones.Text = "DEDUCCIONES"
        Me.tabDeducciones.UseVisualStyleBackColor = True
        '
        'txtImporteGravadoDeducciones
        '
        Me.txtImporteGravadoDeducciones.Location = New System.Drawing.Point(642, 53)
        Me.txtImporteGravadoDeducciones.Name = "txtImporteGravadoDeducciones"
        Me.txtImporteGravadoDeducciones.Size = New System.Drawing.Size(97, 20)
        Me.txtImporteGravadoDeducciones.TabIndex = 2
        '
        'txtTipoDeducciones
        '
        Me.txtTipoDeducciones.Enabled = False
        Me.txtTipoDeducciones.Location = New System.Drawing.Point(42, 53)
        Me.txtTipoDeducciones.Name = "txtTipoDeducciones"
        Me.txtTipoDeducciones.Size = New System.Drawing.Size(67, 20)
        Me.txtTipoDeducciones.TabIndex = 64
        '
        'txtClavePropiaDeducciones
        '
        Me.txtClavePropiaDeducciones.Location = New System.Drawing.Point(539, 52)
        Me.txtClavePropiaDeducciones.Name = "txtClavePropiaDeducciones"
        Me.txtClavePropiaDeducciones.Size = New System.Drawing.Size(97, 20)
        Me.txtClavePropiaDeducciones.TabIndex = 1
        '
        'cboDescripcionDeducciones
        '
        Me.cboDescripcionDeducciones.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDescripcionDeducciones.FormattingEnabled = True
        Me.cboDescripcionDeducciones.Items.AddRange(New Object() {"001 Seguridad social", "002 ISR", "003 Aportaciones a retiro, cesantía en edad avanzada y vejez.", "004 Otros", "005 Aportaciones a Fondo de vivienda", "006 Descuento por incapacidad", "007 Pensión alimenticia", "008 Renta", "009 Préstamos provenientes del Fondo Nacional de la Vivienda para los Trabajadores", "010 Pago por crédito de vivienda", "011 Pago de abonos INFONACOT", "012 Anticipo de salarios", "013 Pagos hechos con exceso al trabajador", "014 Errores", "015 Pérdidas", "016 Averías", "017 Adquisición de artículos producidos por la empresa o establecimiento", "018 Cuotas para la constitución y fomento de sociedades cooperativas y de cajas de ahorro", "019 Cuotas sindicales", "020 Ausencia (Ausentismo)", "021 Cuotas obrero patronales", "022 Impuestos Locales", "023 Aportaciones voluntarias", "024 Ajuste en Gratificación Anual (Aguinaldo) Exento", "025 Ajuste en Gratificación Anual (Aguinaldo) Gravado", "026 Ajuste en Participación de los Trabajadores en las Utilidades PTU Exento", "027 Ajuste en Participación de los Trabajadores en las Utilidades PTU Gravado", "028 Ajuste en Reembolso de Gastos Médicos Dentales y Hospitalarios Exento", "029 Ajuste en Fondo de ahorro Exento", "030 Ajuste en Caja de ahorro Exento", "031 Ajuste en Contribuciones a Cargo del Trabajador Pagadas por el Patrón Exento", "032 Ajuste en Premios por puntualidad Gravado", "033 Ajuste en Prima de Seguro de vida Exento", "034 Ajuste en Seguro de Gastos Médicos Mayores Exento", "035 Ajuste en Cuotas Sindicales Pagadas por el Patrón Exento", "036 Ajuste en Subsidios por incapacidad Exento", "037 Ajuste en Becas para trabajadores y/o hijos Exento", "038 Ajuste en Horas extra Exento", "039 Ajuste en Horas extra Gravado", "040 Ajuste en Prima dominical Exento", "041 Ajuste en Prima dominical Gravado", "042 Ajuste en Prima vacacional Exento", "043 Ajuste en Prima vacacional Gravado", "044 Ajuste en Prima por antigüedad Exento", "045 Ajuste en Prima por antigüedad Gravado", "046 Ajuste en Pagos por separación Exento", "047 Ajuste en Pagos por separación Gravado", "048 Ajuste en Seguro de retiro Exento", "049 Ajuste en Indemnizaciones Exento", "050 Ajuste en Indemnizaciones Gravado", "051 Ajuste en Reembolso por funeral Exento", "052 Ajuste en Cuotas de seguridad social pagadas por el patrón Exento", "053 Ajuste en Comisiones Gravado", "054 Ajuste en Vales de despensa Exento", "055 Ajuste en Vales de restaurante Exento", "056 Ajuste en Vales de gasolina Exento", "057 Ajuste en Vales de ropa Exento", "058 Ajuste en Ayuda para renta Exento", "059 Ajuste en Ayuda para artículos escolares Exento", "060 Ajuste en Ayuda para anteojos Exento", "061 Ajuste en Ayuda para transporte Exento", "062 Ajuste en Ayuda para gastos de funeral Exento", "063 Ajuste en Otros ingresos por salarios Exento", "064 Ajuste en Otros ingresos por salarios Gravado", "065 Ajuste en Jubilaciones, pensiones o haberes de retiro Exento", "066 Ajuste en Jubilaciones, pensiones o haberes de retiro Gravado", "067 Ajuste en Pagos por separación Acumulable", "068 Ajuste en Pagos por separación No acumulable", "069 Ajuste en Jubilaciones, pensiones o haberes de retiro Acumulable", "070 Ajuste en Jubilaciones, pensiones o haberes de retiro No acumulable", "071 Ajuste en Subsidio para el empleo (efectivamente entregado al trabajador)", "072 Ajuste en Ingresos en acciones o títulos valor que representan bienes Exento", "073 Ajuste en Ingresos en acciones o títulos valor que representan bienes Gravado", "074 Ajuste en Alimentación Exento", "075 Ajuste en Alimentación Gravado", "076 Ajuste en Habitación Exento", "077 Ajuste en Habitación Gravado", "078 Ajuste en Premios por asistencia", "079 Ajuste en Pagos distintos a los listados y que no deben considerarse como ingreso por sueldos, salarios o ingresos asimilados.", "080 Ajuste en Viáticos no comprobados", "081 Ajuste en Viáticos anticipados", "082 Ajuste en Fondo de ahorro Gravado", "083 Ajuste en Caja de ahorro Gravado", "084 Ajuste en Prima de Seguro de vida Gravado", "085 Ajuste en Seguro de Gastos Médicos Mayores Gravado", "086 Ajuste en Subsidios por incapacidad Gravado", "087 Ajuste en Becas para trabajadores y/o hijos Gravado", "088 Ajuste en Seguro de retiro Gravado", "089 Ajuste en Vales de despensa Gravado", "090 Ajuste en Vales de restaurante Gravado", "091 Ajuste en Vales de gasolina Gravado", "092 Ajuste en Vales de ropa Gravado", "093 Ajuste en Ayuda para renta Gravado", "094 Ajuste en Ayuda para artículos escolares Gravado", "095 Ajuste en Ayuda para anteojos Gravado", "096 Ajuste en Ayuda para transporte Gravado", "097 Ajuste en Ayuda para gastos de funeral Gravado", "098 Ajuste a ingresos asimilados a salarios gravados", "099 Ajuste a ingresos por sueldos y salarios gravados"})
        Me.cboDescripcionDeducciones.Location = New System.Drawing.Point(115, 52)
        Me.cboDescripcionDeducciones.Name = "cboDescripcionDeducciones"
        Me.cboDescripcionDeducciones.Size = New System.Drawing.Size(418, 21)
        Me.cboDescripcionDeducciones.TabIndex = 0
        '
        'Panel8
        '
        Me.Panel8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel8.BackColor = System.Drawing.Color.YellowGreen
        Me.Panel8.Controls.Add(Me.Label2)
        Me.Panel8.Controls.Add(Me.lbDeducciones)
        Me.Panel8.Controls.Add(Me.lbTipoPercepciones)
        Me.Panel8.Controls.Add(Me.Label5)
        Me.Panel8.Location = New System.Drawing.Point(42, 6)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(697, 40)
        Me.Panel8.TabIndex = 61
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(617, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 16)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Importe"
        '
        'lbDeducciones
        '
        Me.lbDeducciones.AutoSize = True
        Me.lbDeducciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbDeducciones.ForeColor = System.Drawing.Color.White
        Me.lbDeducciones.Location = New System.Drawing.Point(240, 13)
        Me.lbDeducciones.Name = "lbDeducciones"
        Me.lbDeducciones.Size = New System.Drawing.Size(99, 16)
        Me.lbDeducciones.TabIndex = 4
        Me.lbDeducciones.Text = "Deducciones"
        '
        'lbTipoPercepciones
        '
        Me.lbTipoPercepciones.AutoSize = True
        Me.lbTipoPercepciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTipoPercepciones.ForeColor = System.Drawing.Color.White
        Me.lbTipoPercepciones.Location = New System.Drawing.Point(6, 13)
        Me.lbTipoPercepciones.Name = "lbTipoPercepciones"
        Me.lbTipoPercepciones.Size = New System.Drawing.Size(40, 16)
        Me.lbTipoPercepciones.TabIndex = 3
        Me.lbTipoPercepciones.Text = "Tipo"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(496, 13)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(98, 16)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Clave Propia"
        '
        'dgvDeducciones
        '
        Me.dgvDeducciones.AllowUserToAddRows = False
        Me.dgvDeducciones.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvDeducciones.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvDeducciones.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDeducciones.Location = New System.Drawing.Point(42, 79)
        Me.dgvDeducciones.Name = "dgvDeducciones"
        Me.dgvDeducciones.Size = New System.Drawing.Size(697, 319)
        Me.dgvDeducciones.TabIndex = 60
        '
        'tabIncapacidad
        '
        Me.tabIncapacidad.Controls.Add(Me.txtImporteDescuento)
        Me.tabIncapacidad.Controls.Add(Me.txtDiasIncapacidad)
        Me.tabIncapacidad.Controls.Add(Me.txtTipoIncapacidad)
        Me.tabIncapacidad.Controls.Add(Me.cboIncapacidades)
        Me.tabIncapacidad.Controls.Add(Me.Panel9)
        Me.tabIncapacidad.Controls.Add(Me.dgvIncapacidades)
        Me.tabIncapacidad.Location = New System.Drawing.Point(4, 22)
        Me.tabIncapacidad.Name = "tabIncapacidad"
        Me.tabIncapacidad.Padding = New System.Windows.Forms.Padding(3)
        Me.tabIncapacidad.Size = New System.Drawing.Size(777, 411)
        Me.tabIncapacidad.TabIndex = 5
        Me.tabIncapacidad.Text = "INCAPACIDAD"
        Me.tabIncapacidad.UseVisualStyleBackColor = True
        '
        'txtImporteDescuento
        '
        Me.txtImporteDescuento.Location = New System.Drawing.Point(622, 52)
        Me.txtImporteDescuento.Name = "txtImporteDescuento"
        Me.txtImporteDescuento.Size = New System.Drawing.Size(112, 20)
        Me.txtImporteDescuento.TabIndex = 2
        '
        'txtDiasIncapacidad
        '
        Me.txtDiasIncapacidad.Location = New System.Drawing.Point(485, 52)
        Me.txtDiasIncapacidad.Name = "txtDiasIncapacidad"
        Me.txtDiasIncapacidad.Size = New System.Drawing.Size(127, 20)
        Me.txtDiasIncapacidad.TabIndex = 1
        '
        'txtTipoIncapacidad
        '
        Me.txtTipoIncapacidad.Enabled = False
        Me.txtTipoIncapacidad.Location = New System.Drawing.Point(42, 53)
        Me.txtTipoIncapacidad.Name = "txtTipoIncapacidad"
        Me.txtTipoIncapacidad.Size = New System.Drawing.Size(67, 20)
        Me.txtTipoIncapacidad.TabIndex = 71
        '
        'cboIncapacidades
        '
        Me.cboIncapacidades.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboIncapacidades.FormattingEnabled = True
        Me.cboIncapacidades.Items.AddRange(New Object() {"01 Riesgo de Trabajo", "02 Enfermedad en General", "03 Maternidad"})
        Me.cboIncapacidades.Location = New System.Drawing.Point(115, 52)
        Me.cboIncapacidades.Name = "cboIncapacidades"
        Me.cboIncapacidades.Size = New System.Drawing.Size(310, 21)
        Me.cboIncapacidades.TabIndex = 0
        '
        'Panel9
        '
        Me.Panel9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel9.BackColor = System.Drawing.Color.YellowGreen
        Me.Panel9.Controls.Add(Me.Label3)
        Me.Panel9.Controls.Add(Me.Label4)
        Me.Panel9.Controls.Add(Me.Label6)
        Me.Panel9.Controls.Add(Me.Label7)
        Me.Panel9.Location = New System.Drawing.Point(42, 6)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(697, 40)
        Me.Panel9.TabIndex = 68
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(577, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(115, 16)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Imp. Descuento"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(440, 13)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(130, 16)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Dias Incapacidad"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(179, 13)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(111, 16)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Incapacidades"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(6, 13)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 16)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Tipo"
        '
        'dgvIncapacidades
        '
        Me.dgvIncapacidades.AllowUserToAddRows = False
        Me.dgvIncapacidades.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvIncapacidades.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvIncapacidades.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvIncapacidades.Location = New System.Drawing.Point(42, 79)
        Me.dgvIncapacidades.Name = "dgvIncapacidades"
        Me.dgvIncapacidades.Size = New System.Drawing.Size(697, 319)
        Me.dgvIncapacidades.TabIndex = 67
        '
        'tabHorasExtras
        '
        Me.tabHorasExtras.Controls.Add(Me.txtNumeroHorasExtras)
        Me.tabHorasExtras.Controls.Add(Me.txtImporteHorasExtras)
        Me.tabHorasExtras.Controls.Add(Me.txtNumeroDiasExtras)
        Me.tabHorasExtras.Controls.Add(Me.cboHorasExtras)
        Me.tabHorasExtras.Controls.Add(Me.Panel10)
        Me.tabHorasExtras.Controls.Add(Me.dgvHorasExtras)
        Me.tabHorasExtras.Location = New System.Drawing.Point(4, 22)
        Me.tabHorasExtras.Name = "tabHorasExtras"
        Me.tabHorasExtras.Padding = New System.Windows.Forms.Padding(3)
        Me.tabHorasExtras.Size = New System.Drawing.Size(777, 411)
        Me.tabHorasExtras.TabIndex = 6
        Me.tabHorasExtras.Text = "HORAS EXTRAS"
        Me.tabHorasExtras.UseVisualStyleBackColor = True
        '
        'txtNumeroHorasExtras
        '
        Me.txtNumeroHorasExtras.Location = New System.Drawing.Point(491, 52)
        Me.txtNumeroHorasExtras.Name = "txtNumeroHorasExtras"
        Me.txtNumeroHorasExtras.Size = New System.Drawing.Size(127, 20)
        Me.txtNumeroHorasExtras.TabIndex = 2
        '
        'txtImporteHorasExtras
        '
        Me.txtImporteHorasExtras.Location = New System.Drawing.Point(622, 52)
        Me.txtImporteHorasExtras.Name = "txtImporteHorasExtras"
        Me.txtImporteHorasExtras.Size = New System.Drawing.Size(112, 20)
        Me.txtImporteHorasExtras.TabIndex = 3
        '
        'txtNumeroDiasExtras
        '
        Me.txtNumeroDiasExtras.Location = New System.Drawing.Point(358, 52)
        Me.txtNumeroDiasExtras.Name = "txtNumeroDiasExtras"
        Me.txtNumeroDiasExtras.Size = New System.Drawing.Size(127, 20)
        Me.txtNumeroDiasExtras.TabIndex = 1
        '
        'cboHorasExtras
        '
        Me.cboHorasExtras.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboHorasExtras.FormattingEnabled = True
        Me.cboHorasExtras.Items.AddRange(New Object() {"01 Dobles", "02 Triples"})
        Me.cboHorasExtras.Location = New System.Drawing.Point(42, 52)
        Me.cboHorasExtras.Name = "cboHorasExtras"
        Me.cboHorasExtras.Size = New System.Drawing.Size(310, 21)
        Me.cboHorasExtras.TabIndex = 0
        '
        'Panel10
        '
        Me.Panel10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel10.BackColor = System.Drawing.Color.YellowGreen
        Me.Panel10.Controls.Add(Me.Label11)
        Me.Panel10.Controls.Add(Me.Label8)
        Me.Panel10.Controls.Add(Me.Label9)
        Me.Panel10.Controls.Add(Me.Label10)
        Me.Panel10.Location = New System.Drawing.Point(42, 6)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(697, 40)
        Me.Panel10.TabIndex = 75
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(446, 13)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(130, 16)
        Me.Label11.TabIndex = 7
        Me.Label11.Text = "Numero de Horas"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(587, 13)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(96, 16)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "Imp. Pagado"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(313, 13)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(120, 16)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "Numero de Dias"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(93, 13)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(97, 16)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Horas Extras"
        '
        'dgvHorasExtras
        '
        Me.dgvHorasExtras.AllowUserToAddRows = False
        Me.dgvHorasExtras.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                Or System.Windows.Forms.AnchorStyles.Left) _
                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvHorasExtras.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvHorasExtras.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvHorasExtras.Location = New System.Drawing.Point(42, 79)
        Me.dgvHorasExtras.Name = "dgvHorasExtras"
        Me.dgvHorasExtras.Size = New System.Drawing.Size(697, 319)
        Me.dgvHorasExtras.TabIndex = 74
        '
        'tabPago
        '
        Me.tabPago.Controls.Add(Me.ptrPago)
        Me.tabPago.Controls.Add(Me.Panel6)
        Me.tabPago.Controls.Add(Me.Panel3)
        Me.tabPago.Location = New System.Drawing.Point(4, 22)
        Me.tabPago.Name = "tabPago"
        Me.tabPago.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPago.Size = New System.Drawing.Size(777, 411)
        Me.tabPago.TabIndex = 3
        Me.tabPago.Text = "PAGO"
        Me.tabPago.UseVisualStyleBackColor = True
        '
        'ptrPago
        '
        Me.ptrPago.Image = My.Resources.Resources.pagos
        Me.ptrPago.Location = New System.Drawing.Point(386, 72)
        Me.ptrPago.Name = "ptrPago"
        Me.ptrPago.Size = New System.Drawing.Size(384, 192)
        Me.ptrPago.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ptrPago.TabIndex = 53
        Me.ptrPago.TabStop = False
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.YellowGreen
        Me.Panel6.Controls.Add(Me.txtImporte)
        Me.Panel6.Controls.Add(Me.lbIsr)
        Me.Panel6.Controls.Add(Me.lbImporte)
        Me.Panel6.Controls.Add(Me.txtIsr)
        Me.Panel6.Controls.Add(Me.lbDescuentos)
        Me.Panel6.Controls.Add(Me.txtDescuentos)
        Me.Panel6.Controls.Add(Me.txtDescripcion)
        Me.Panel6.Controls.Add(Me.lbConcepto)
        Me.Panel6.Controls.Add(Me.txtUnidad)
        Me.Panel6.Controls.Add(Me.lbSubTotal)
        Me.Panel6.Controls.Add(Me.lbUnidad)
        Me.Panel6.Controls.Add(Me.lbCantidad)
        Me.Panel6.Controls.Add(Me.txtSubTotal)
        Me.Panel6.Controls.Add(Me.txtCantidad)
        Me.Panel6.Location = New System.Drawing.Point(6, 6)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(764, 60)
        Me.Panel6.TabIndex = 52
        '
        'txtImporte
        '
        Me.txtImporte.Enabled = False
        Me.txtImporte.Location = New System.Drawing.Point(672, 30)
        Me.txtImporte.Name = "txtImporte"
        Me.txtImporte.Size = New System.Drawing.Size(82, 20)
        Me.txtImporte.TabIndex = 90
        '
        'lbIsr
        '
        Me.lbIsr.AutoSize = True
        Me.lbIsr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbIsr.ForeColor = System.Drawing.Color.Black
        Me.lbIsr.Location = New System.Drawing.Point(598, 10)
        Me.lbIsr.Name = "lbIsr"
        Me.lbIsr.Size = New System.Drawing.Size(42, 16)
        Me.lbIsr.TabIndex = 88
        Me.lbIsr.Text = "- ISR"
        '
        'lbImporte
        '
        Me.lbImporte.AutoSize = True
        Me.lbImporte.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbImporte.ForeColor = System.Drawing.Color.Black
        Me.lbImporte.Location = New System.Drawing.Point(685, 10)
        Me.lbImporte.Name = "lbImporte"
        Me.lbImporte.Size = New System.Drawing.Size(60, 16)
        Me.lbImporte.TabIndex = 81
        Me.lbImporte.Text = "Importe"
        '
        'txtIsr
        '
        Me.txtIsr.Enabled = False
        Me.txtIsr.Location = New System.Drawing.Point(584, 30)
        Me.txtIsr.Name = "txtIsr"
        Me.txtIsr.Size = New System.Drawing.Size(82, 20)
        Me.txtIsr.TabIndex = 89
        '
        'lbDescuentos
        '
        Me.lbDescuentos.AutoSize = True
        Me.lbDescuentos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbDescuentos.ForeColor = System.Drawing.Color.Black
        Me.lbDescuentos.Location = New System.Drawing.Point(491, 10)
        Me.lbDescuentos.Name = "lbDescuentos"
        Me.lbDescuentos.Size = New System.Drawing.Size(91, 16)
        Me.lbDescuentos.TabIndex = 86
        Me.lbDescuentos.Text = "- Descuento"
        '
        'txtDescuentos
        '
        Me.txtDescuentos.Enabled = False
        Me.txtDescuentos.Location = New System.Drawing.Point(496, 30)
        Me.txtDescuentos.Name = "txtDescuentos"
        Me.txtDescuentos.Size = New System.Drawing.Size(82, 20)
        Me.txtDescuentos.TabIndex = 87
        '
        'txtDescripcion
        '
        Me.txtDescripcion.Location = New System.Drawing.Point(127, 30)
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.Size = New System.Drawing.Size(274, 20)
        Me.txtDescripcion.TabIndex = 85
        Me.txtDescripcion.Text = "Pago de nómina"
        '
        'lbConcepto
        '
        Me.lbConcepto.AutoSize = True
        Me.lbConcepto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbConcepto.ForeColor = System.Drawing.Color.Black
        Me.lbConcepto.Location = New System.Drawing.Point(226, 10)
        Me.lbConcepto.Name = "lbConcepto"
        Me.lbConcepto.Size = New System.Drawing.Size(74, 16)
        Me.lbConcepto.TabIndex = 77
        Me.lbConcepto.Text = "Concepto"
        '
        'txtUnidad
        '
        Me.txtUnidad.Enabled = False
        Me.txtUnidad.Location = New System.Drawing.Point(58, 30)
        Me.txtUnidad.Name = "txtUnidad"
        Me.txtUnidad.Size = New System.Drawing.Size(63, 20)
        Me.txtUnidad.TabIndex = 84
        Me.txtUnidad.Text = "ACT"
        '
        'lbSubTotal
        '
        Me.lbSubTotal.AutoSize = True
        Me.lbSubTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbSubTotal.ForeColor = System.Drawing.Color.Black
        Me.lbSubTotal.Location = New System.Drawing.Point(410, 10)
        Me.lbSubTotal.Name = "lbSubTotal"
        Me.lbSubTotal.Size = New System.Drawing.Size(75, 16)
        Me.lbSubTotal.TabIndex = 78
        Me.lbSubTotal.Text = "Sub Total"
        '
        'lbUnidad
        '
        Me.lbUnidad.AutoSize = True
        Me.lbUnidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbUnidad.ForeColor = System.Drawing.Color.Black
        Me.lbUnidad.Location = New System.Drawing.Point(63, 10)
        Me.lbUnidad.Name = "lbUnidad"
        Me.lbUnidad.Size = New System.Drawing.Size(58, 16)
        Me.lbUnidad.TabIndex = 79
        Me.lbUnidad.Text = "Unidad"
        '
        'lbCantidad
        '
        Me.lbCantidad.AutoSize = True
        Me.lbCantidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCantidad.ForeColor = System.Drawing.Color.Black
        Me.lbCantidad.Location = New System.Drawing.Point(11, 10)
        Me.lbCantidad.Name = "lbCantidad"
        Me.lbCantidad.Size = New System.Drawing.Size(43, 16)
        Me.lbCantidad.TabIndex = 80
        Me.lbCantidad.Text = "Cant."
        '
        'txtSubTotal
        '
        Me.txtSubTotal.Enabled = False
        Me.txtSubTotal.Location = New System.Drawing.Point(408, 30)
        Me.txtSubTotal.Name = "txtSubTotal"
        Me.txtSubTotal.Size = New System.Drawing.Size(82, 20)
        Me.txtSubTotal.TabIndex = 83
        '
        'txtCantidad
        '
        Me.txtCantidad.Enabled = False
        Me.txtCantidad.Location = New System.Drawing.Point(12, 30)
        Me.txtCantidad.Name = "txtCantidad"
        Me.txtCantidad.Size = New System.Drawing.Size(40, 20)
        Me.txtCantidad.TabIndex = 82
        Me.txtCantidad.Text = "1"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.DarkSlateBlue
        Me.Panel3.Controls.Add(Me.cboTipoComprobante)
        Me.Panel3.Controls.Add(Me.lbFinPago)
        Me.Panel3.Controls.Add(Me.lbTipoComprobante)
        Me.Panel3.Controls.Add(Me.lbFechaInicioPago)
        Me.Panel3.Controls.Add(Me.dtFechaFinPago)
        Me.Panel3.Controls.Add(Me.dtFechainicioPago)
        Me.Panel3.Controls.Add(Me.lbComentario)
        Me.Panel3.Controls.Add(Me.txtComentario)
        Me.Panel3.Controls.Add(Me.lbTipoCambio)
        Me.Panel3.Controls.Add(Me.cboTipoCambio)
        Me.Panel3.Controls.Add(Me.lbMoneda)
        Me.Panel3.Controls.Add(Me.cboMoneda)
        Me.Panel3.Controls.Add(Me.lbFormaPago)
        Me.Panel3.Controls.Add(Me.txtNoCuenta)
        Me.Panel3.Controls.Add(Me.cboFormaPago)
        Me.Panel3.Controls.Add(Me.cboMetodoPago)
        Me.Panel3.Controls.Add(Me.lbMetodoPago)
        Me.Panel3.Location = New System.Drawing.Point(6, 72)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(374, 326)
        Me.Panel3.TabIndex = 50
        '
        'cboTipoComprobante
        '
        Me.cboTipoComprobante.Enabled = False
        Me.cboTipoComprobante.FormattingEnabled = True
        Me.cboTipoComprobante.Items.AddRange(New Object() {"egreso", "ingreso", "traslado"})
        Me.cboTipoComprobante.Location = New System.Drawing.Point(253, 292)
        Me.cboTipoComprobante.Name = "cboTipoComprobante"
        Me.cboTipoComprobante.Size = New System.Drawing.Size(106, 21)
        Me.cboTipoComprobante.TabIndex = 56
        '
        'lbFinPago
        '
        Me.lbFinPago.AutoSize = True
        Me.lbFinPago.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbFinPago.ForeColor = System.Drawing.Color.White
        Me.lbFinPago.Location = New System.Drawing.Point(11, 204)
        Me.lbFinPago.Name = "lbFinPago"
        Me.lbFinPago.Size = New System.Drawing.Size(57, 13)
        Me.lbFinPago.TabIndex = 67
        Me.lbFinPago.Text = "Fin Pago"
        '
        'lbTipoComprobante
        '
        Me.lbTipoComprobante.AutoSize = True
        Me.lbTipoComprobante.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTipoComprobante.ForeColor = System.Drawing.Color.White
        Me.lbTipoComprobante.Location = New System.Drawing.Point(233, 267)
        Me.lbTipoComprobante.Name = "lbTipoComprobante"
        Me.lbTipoComprobante.Size = New System.Drawing.Size(128, 13)
        Me.lbTipoComprobante.TabIndex = 57
        Me.lbTipoComprobante.Text = "Tipo de Comprobante"
        '
        'lbFechaInicioPago
        '
        Me.lbFechaInicioPago.AutoSize = True
        Me.lbFechaInicioPago.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbFechaInicioPago.ForeColor = System.Drawing.Color.White
        Me.lbFechaInicioPago.Location = New System.Drawing.Point(11, 178)
        Me.lbFechaInicioPago.Name = "lbFechaInicioPago"
        Me.lbFechaInicioPago.Size = New System.Drawing.Size(71, 13)
        Me.lbFechaInicioPago.TabIndex = 66
        Me.lbFechaInicioPago.Text = "Inicio Pago"
        '
        'dtFechaFinPago
        '
        Me.dtFechaFinPago.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtFechaFinPago.Location = New System.Drawing.Point(136, 198)
        Me.dtFechaFinPago.Name = "dtFechaFinPago"
        Me.dtFechaFinPago.Size = New System.Drawing.Size(223, 20)
        Me.dtFechaFinPago.TabIndex = 65
        '
        'dtFechainicioPago
        '
        Me.dtFechainicioPago.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtFechainicioPago.Location = New System.Drawing.Point(136, 172)
        Me.dtFechainicioPago.Name = "dtFechainicioPago"
        Me.dtFechainicioPago.Size = New System.Drawing.Size(223, 20)
        Me.dtFechainicioPago.TabIndex = 64
        '
        'lbComentario
        '
        Me.lbComentario.AutoSize = True
        Me.lbComentario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbComentario.ForeColor = System.Drawing.Color.White
        Me.lbComentario.Location = New System.Drawing.Point(7, 123)
        Me.lbComentario.Name = "lbComentario"
        Me.lbComentario.Size = New System.Drawing.Size(70, 13)
        Me.lbComentario.TabIndex = 57
        Me.lbComentario.Text = "Comentario"
        '
        'txtComentario
        '
        Me.txtComentario.Location = New System.Drawing.Point(136, 123)
        Me.txtComentario.MaxLength = 200
        Me.txtComentario.Multiline = True
        Me.txtComentario.Name = "txtComentario"
        Me.txtComentario.Size = New System.Drawing.Size(223, 43)
        Me.txtComentario.TabIndex = 56
        '
        'lbTipoCambio
        '
        Me.lbTipoCambio.AutoSize = True
        Me.lbTipoCambio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTipoCambio.ForeColor = System.Drawing.Color.White
        Me.lbTipoCambio.Location = New System.Drawing.Point(7, 98)
        Me.lbTipoCambio.Name = "lbTipoCambio"
        Me.lbTipoCambio.Size = New System.Drawing.Size(95, 13)
        Me.lbTipoCambio.TabIndex = 53
        Me.lbTipoCambio.Text = "Tipo de Cambio"
        '
        'cboTipoCambio
        '
        Me.cboTipoCambio.FormattingEnabled = True
        Me.cboTipoCambio.Items.AddRange(New Object() {"1"})
        Me.cboTipoCambio.Location = New System.Drawing.Point(136, 96)
        Me.cboTipoCambio.Name = "cboTipoCambio"
        Me.cboTipoCambio.Size = New System.Drawing.Size(225, 21)
        Me.cboTipoCambio.TabIndex = 5
        '
        'lbMoneda
        '
        Me.lbMoneda.AutoSize = True
        Me.lbMoneda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbMoneda.ForeColor = System.Drawing.Color.White
        Me.lbMoneda.Location = New System.Drawing.Point(7, 71)
        Me.lbMoneda.Name = "lbMoneda"
        Me.lbMoneda.Size = New System.Drawing.Size(52, 13)
        Me.lbMoneda.TabIndex = 51
        Me.lbMoneda.Text = "Moneda"
        '
        'cboMoneda
        '
        Me.cboMoneda.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMoneda.FormattingEnabled = True
        Me.cboMoneda.Items.AddRange(New Object() {"AED Dirham de los Emiratos Árabes Unidos", "AFN Afgani afgano", "ALL Lek albanés", "AMD Dram armenio", "ANG Florín antillano neerlandés", "AOA Kwanza angoleño", "ARS Peso argentino", "AUD Dólar australiano", "AWG Florín arubeño", "AZN Manat azerbaiyano", "BAM Marco convertible de Bosnia-Herzegovina", "BBD Dólar de Barbados", "BDT Taka de Bangladés", "BGN Lev búlgaro", "BHD Dinar bahreiní", "BIF Franco burundés", "BMD Dólar de Bermuda", "BND Dólar de Brunéi", "BOB Boliviano", "BOV Mvdol boliviano (código de fondos)", "BRL Real brasileño", "BSD Dólar bahameño", "BTN Ngultrum de Bután", "BWP Pula de Botsuana", "BYR Rublo bielorruso", "BZD Dólar de Belice", "CAD Dólar canadiense", "CDF Franco congoleño, o congolés", "CHF Franco suizo", "CLF Unidades de fomento chilenas (código de fondos)", "CLP Peso chileno", "CNY Yuan chino", "COP Peso colombiano", "COU Unidad de valor real colombiana (añadida al COP)", "CRC Colón costarricense", "CSD Dinar serbio (Reemplazado por RSD el 25 de octubre de 2006)", "CUP Peso cubano", "CUC Peso cubano convertible", "CVE Escudo caboverdiano", "CZK Koruna checa", "DJF Franco yibutiano", "DKK Corona danesa", "DOP Peso dominicano", "DZD Dinar argelino", "EGP Libra egipcia", "ERN Nakfa eritreo", "ETB Birr etíope", "EUR Euro", "FJD Dólar fiyiano", "FKP Libra malvinense", "GBP Libra esterlina (libra de Gran Bretaña)", "GEL Lari georgiano", "GHS Cedi ghanés", "GIP Libra de Gibraltar", "GMD Dalasi gambiano", "GNF Franco guineano", "GTQ Quetzal guatemalteco", "GYD Dólar guyanés", "HKD Dólar de Hong Kong", "HNL Lempira hondureño", "HRK Kuna croata", "HTG Gourde haitiano", "HUF Forint húngaro", "IDR Rupiah indonesia", "ILS Nuevo shéquel israelí", "INR Rupia india", "IQD Dinar iraquí", "IRR Rial iraní", "ISK Króna islandesa", "JMD Dólar jamaicano", "JOD Dinar jordano", "JPY Yen japonés", "KES Chelín keniata", "KGS Som kirguís (de Kirguistán)", "KHR Riel camboyano", "KMF Franco comoriano (de Comoras)", "KPW Won norcoreano", "KRW Won surcoreano", "KWD Dinar kuwaití", "KYD Dólar caimano (de Islas Caimán)", "KZT Tenge kazajo", "LAK Kip lao", "LBP Libra libanesa", "LKR Rupia de Sri Lanka", "LRD Dólar liberiano", "LSL Loti lesotense", "LTL Litas lituano", "LVL Lat letón", "LYD Dinar libio", "MAD Dirham marroquí", "MDL Leu moldavo", "MGA Ariary malgache", "MKD Denar macedonio", "MMK Kyat birmano", "MNT Tughrik mongol", "MOP Pataca de Macao", "MRO Ouguiya mauritana", "MUR Rupia mauricia", "MVR Rufiyaa maldiva", "MWK Kwacha malauí", "MXN Peso mexicano", "MXV Unidad de Inversión (UDI) mexicana (código de fondos)", "MYR Ringgit malayo", "MZN Metical mozambiqueño", "NAD Dólar namibio", "NGN Naira nigeriana", "NIO Córdoba nicaragüense", "NOK Corona noruega", "NPR Rupia nepalesa", "NZD Dólar neozelandés", "OMR Rial omaní", "PAB Balboa panameña", "PEN Nuevo sol peruano", "PGK Kina de Papúa Nueva Guinea", "PHP Peso filipino", "PKR Rupia pakistaní", "PLN zloty polaco", "PYG Guaraní paraguayo", "QAR Rial qatarí", "RON Leu rumano", "RUB Rublo ruso", "RWF Franco ruandés", "SAR Riyal saudí", "SBD Dólar de las Islas Salomón", "SCR Rupia de Seychelles", "SDG Dinar sudanés", "SEK Corona sueca", "SGD Dólar de Singapur", "SHP Libra de Santa Helena", "SLL Leone de Sierra Leona", "SOS Chelín somalí", "SRD Dólar surinamés", "STD Dobra de Santo Tomé y Príncipe", "SYP Libra siria", "SZL Lilangeni suazi", "THB Baht tailandés", "TJS Somoni tayik (de Tayikistán)", "TMT Manat turcomano", "TND Dinar tunecino", "TOP Pa'anga tongano", "TRY Lira turca", "TTD Dólar de Trinidad y Tobago", "TWD Dólar taiwanés", "TZS Chelín tanzano", "UAH Grivna ucraniana", "UGX Chelín ugandés", "USD Dólar estadounidense", "USN Dólar estadounidense (Siguiente día) (código de fondos)", "USS Dólar estadounidense (Mismo día) (código de fondos)", "UYU Peso uruguayo", "UZS Som uzbeko", "VEF Bolívar fuerte venezolano", "VND Dong vietnamita", "VUV Vatu vanuatense", "WST Tala samoana", "XAF Franco CFA de África Central", "XAG Onza de plata", "XAU Onza de oro", "XBA European Composite Unit (EURCO) (unidad del mercado de bonos)", "XBB European Monetary Unit (E.M.U.-6) (unidad del mercado de bonos)", "XBC European Unit of Account 9 (E.U.A.-9) (unidad del mercado de bonos)", "XBD European Unit of Account 17 (E.U.A.-17) (unidad del mercado de bonos)", "XCD Dólar del Caribe Oriental", "XDR Derechos Especiales de Giro (FMI)", "XFO Franco de oro (Special settlement currency)", "XFU Franco UIC (Special settlement currency)", "XOF Franco CFA de África Occidental", "XPD Onza de paladio", "XPF Franco CFP", "XPT Onza de platino", "XTS Reservado para pruebas", "XXX Sin divisa", "YER Rial yemení (de Yemen)", "ZAR Rand sudafricano", "ZMW Kwacha zambiano", "ZWL Dólar zimbabuense"})
        Me.cboMoneda.Location = New System.Drawing.Point(136, 69)
        Me.cboMoneda.Name = "cboMoneda"
        Me.cboMoneda.Size = New System.Drawing.Size(225, 21)
        Me.cboMoneda.TabIndex = 4
        '
        'lbFormaPago
        '
        Me.lbFormaPago.AutoSize = True
        Me.lbFormaPago.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbFormaPago.ForeColor = System.Drawing.Color.White
        Me.lbFormaPago.Location = New System.Drawing.Point(7, 17)
        Me.lbFormaPago.Name = "lbFormaPago"
        Me.lbFormaPago.Size = New System.Drawing.Size(92, 13)
        Me.lbFormaPago.TabIndex = 43
        Me.lbFormaPago.Text = "Forma de Pago"
        '
        'txtNoCuenta
        '
        Me.txtNoCuenta.Location = New System.Drawing.Point(294, 42)
        Me.txtNoCuenta.Name = "txtNoCuenta"
        Me.txtNoCuenta.Size = New System.Drawing.Size(68, 20)
        Me.txtNoCuenta.TabIndex = 2
        '
        'cboFormaPago
        '
        Me.cboFormaPago.FormattingEnabled = True
        Me.cboFormaPago.Items.AddRange(New Object() {"PAGO EN UNA SOLA EXHIBICION", "PAGO EN PARCIALIDADES"})
        Me.cboFormaPago.Location = New System.Drawing.Point(136, 15)
        Me.cboFormaPago.Name = "cboFormaPago"
        Me.cboFormaPago.Size = New System.Drawing.Size(225, 21)
        Me.cboFormaPago.TabIndex = 0
        '
        'cboMetodoPago
        '
        Me.cboMetodoPago.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMetodoPago.FormattingEnabled = True
        Me.cboMetodoPago.Items.AddRange(New Object() {"NA"})
        Me.cboMetodoPago.Location = New System.Drawing.Point(136, 42)
        Me.cboMetodoPago.Name = "cboMetodoPago"
        Me.cboMetodoPago.Size = New System.Drawing.Size(152, 21)
        Me.cboMetodoPago.TabIndex = 1
        '
        'lbMetodoPago
        '
        Me.lbMetodoPago.AutoSize = True
        Me.lbMetodoPago.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbMetodoPago.ForeColor = System.Drawing.Color.White
        Me.lbMetodoPago.Location = New System.Drawing.Point(7, 43)
        Me.lbMetodoPago.Name = "lbMetodoPago"
        Me.lbMetodoPago.Size = New System.Drawing.Size(100, 13)
        Me.lbMetodoPago.TabIndex = 45
        Me.lbMetodoPago.Text = "Metodo de Pago"
        '
        'txtExpedicionSucursal
        '
        Me.txtExpedicionSucursal.Enabled = False
        Me.txtExpedicionSucursal.Location = New System.Drawing.Point(539, 348)
        Me.txtExpedicionSucursal.Name = "txtExpedicionSucursal"
        Me.txtExpedicionSucursal.Size = New System.Drawing.Size(205, 20)
        Me.txtExpedicionSucursal.TabIndex = 63
        '
        'cboExpedicionSucursal
        '
        Me.cboExpedicionSucursal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboExpedicionSucursal.Enabled = False
        Me.cboExpedicionSucursal.FormattingEnabled = True
        Me.cboExpedicionSucursal.Location = New System.Drawing.Point(539, 321)
        Me.cboExpedicionSucursal.Name = "cboExpedicionSucursal"
        Me.cboExpedicionSucursal.Size = New System.Drawing.Size(205, 21)
        Me.cboExpedicionSucursal.TabIndex = 62
        '
        'chkSucursal
        '
        Me.chkSucursal.AutoSize = True
        Me.chkSucursal.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.chkSucursal.Location = New System.Drawing.Point(463, 321)
        Me.chkSucursal.Name = "chkSucursal"
        Me.chkSucursal.Size = New System.Drawing.Size(67, 17)
        Me.chkSucursal.TabIndex = 61
        Me.chkSucursal.Text = "Sucursal"
        Me.chkSucursal.UseVisualStyleBackColor = True
        '
        'chkMatriz
        '
        Me.chkMatriz.AutoSize = True
        Me.chkMatriz.Checked = True
        Me.chkMatriz.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMatriz.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.chkMatriz.Location = New System.Drawing.Point(463, 294)
        Me.chkMatriz.Name = "chkMatriz"
        Me.chkMatriz.Size = New System.Drawing.Size(54, 17)
        Me.chkMatriz.TabIndex = 60
        Me.chkMatriz.Text = "Matriz"
        Me.chkMatriz.UseVisualStyleBackColor = True
        '
        'txtExpedicion
        '
        Me.txtExpedicion.Enabled = False
        Me.txtExpedicion.Location = New System.Drawing.Point(539, 292)
        Me.txtExpedicion.Name = "txtExpedicion"
        Me.txtExpedicion.Size = New System.Drawing.Size(205, 20)
        Me.txtExpedicion.TabIndex = 59
        '
        'lbLugarExpedicion
        '
        Me.lbLugarExpedicion.AutoSize = True
        Me.lbLugarExpedicion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbLugarExpedicion.ForeColor = System.Drawing.Color.DarkCyan
        Me.lbLugarExpedicion.Location = New System.Drawing.Point(377, 295)
        Me.lbLugarExpedicion.Name = "lbLugarExpedicion"
        Me.lbLugarExpedicion.Size = New System.Drawing.Size(69, 13)
        Me.lbLugarExpedicion.TabIndex = 58
        Me.lbLugarExpedicion.Text = "Expedicion"
        '
        'frmNomina
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(794, 449)
        Me.Controls.Add(Me.tabFacturacion)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmNomina"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Recibo de Nomina"
        Me.tabFacturacion.ResumeLayout(False)
        Me.tabEmisor.ResumeLayout(False)
        Me.tabEmisor.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.ptrEmisor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabReceptor.ResumeLayout(False)
        Me.tabReceptor.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.ptrReceptor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabConceptos.ResumeLayout(False)
        Me.tabConceptos.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        CType(Me.dgvConceptos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabDeducciones.ResumeLayout(False)
        Me.tabDeducciones.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        CType(Me.dgvDeducciones, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabIncapacidad.ResumeLayout(False)
        Me.tabIncapacidad.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        CType(Me.dgvIncapacidades, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabHorasExtras.ResumeLayout(False)
        Me.tabHorasExtras.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        CType(Me.dgvHorasExtras, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabPago.ResumeLayout(False)
        CType(Me.ptrPago, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
