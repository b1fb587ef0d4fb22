<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFacturacion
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFacturacion))
        Me.tabFacturacion = New System.Windows.Forms.TabControl()
        Me.tabEmisor = New System.Windows.Forms.TabPage()
        Me.txtExpedicionSucursal = New System.Windows.Forms.TextBox()
        Me.cboExpedicionSucursal = New System.Windows.Forms.ComboBox()
        Me.chkSucursal = New System.Windows.Forms.CheckBox()
        Me.chkMatriz = New System.Windows.Forms.CheckBox()
        Me.txtSerie = New System.Windows.Forms.TextBox()
        Me.lbSerie = New System.Windows.Forms.Label()
        Me.txtExpedicion = New System.Windows.Forms.TextBox()
        Me.lbLugarExpedicion = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.cboNombre = New System.Windows.Forms.ComboBox()
        Me.lbNombre = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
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
        Me.txtLocalidad = New System.Windows.Forms.TextBox()
        Me.lbLocalidad = New System.Windows.Forms.Label()
        Me.ptrEmisor = New System.Windows.Forms.PictureBox()
        Me.txtFolio = New System.Windows.Forms.TextBox()
        Me.lbFolio = New System.Windows.Forms.Label()
        Me.tabReceptor = New System.Windows.Forms.TabPage()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.lbPersona = New System.Windows.Forms.Label()
        Me.cboDirectorioPersonas = New System.Windows.Forms.ComboBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.lbNombreReceptor = New System.Windows.Forms.Label()
        Me.cboNombreReceptor = New System.Windows.Forms.ComboBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtFamilia = New System.Windows.Forms.TextBox()
        Me.lbFamilia = New System.Windows.Forms.Label()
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
        Me.txtLocalidadReceptor = New System.Windows.Forms.TextBox()
        Me.txtCalleReceptor = New System.Windows.Forms.TextBox()
        Me.lbLocalidadReceptor = New System.Windows.Forms.Label()
        Me.txtCpReceptor = New System.Windows.Forms.TextBox()
        Me.txtEstadoReceptor = New System.Windows.Forms.TextBox()
        Me.txtColoniaReceptor = New System.Windows.Forms.TextBox()
        Me.lbEstadoReceptor = New System.Windows.Forms.Label()
        Me.ptrReceptor = New System.Windows.Forms.PictureBox()
        Me.tabConceptos = New System.Windows.Forms.TabPage()
        Me.lbAgregar = New System.Windows.Forms.Label()
        Me.txtSku = New System.Windows.Forms.TextBox()
        Me.cboDescripcion = New System.Windows.Forms.ComboBox()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.lbSku = New System.Windows.Forms.Label()
        Me.lbImporte = New System.Windows.Forms.Label()
        Me.lbConcepto = New System.Windows.Forms.Label()
        Me.lbPunitario = New System.Windows.Forms.Label()
        Me.lbUnidad = New System.Windows.Forms.Label()
        Me.lbCantidad = New System.Windows.Forms.Label()
        Me.cboUnidad = New System.Windows.Forms.ComboBox()
        Me.txtPrecioUnitario = New System.Windows.Forms.TextBox()
        Me.txtCantidad = New System.Windows.Forms.TextBox()
        Me.dgvConceptos = New System.Windows.Forms.DataGridView()
        Me.TabComplementos = New System.Windows.Forms.TabPage()
        Me.pnlControles = New System.Windows.Forms.Panel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.chkComplemento = New System.Windows.Forms.CheckBox()
        Me.lbTipoComplemento = New System.Windows.Forms.Label()
        Me.cboTipoComplemento = New System.Windows.Forms.ComboBox()
        Me.dgvComplementos = New System.Windows.Forms.DataGridView()
        Me.tabPago = New System.Windows.Forms.TabPage()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.btnAgregar = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtTotalPropina = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtImportePropina = New System.Windows.Forms.TextBox()
        Me.txtPropinaPor = New System.Windows.Forms.TextBox()
        Me.chkPropina = New System.Windows.Forms.CheckBox()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.txtDescuento = New System.Windows.Forms.TextBox()
        Me.lbTipoCambio = New System.Windows.Forms.Label()
        Me.lbDescuento = New System.Windows.Forms.Label()
        Me.cboTipoCambio = New System.Windows.Forms.ComboBox()
        Me.cboMotivoDescuento = New System.Windows.Forms.ComboBox()
        Me.lbMoneda = New System.Windows.Forms.Label()
        Me.lbMotivoDescuento = New System.Windows.Forms.Label()
        Me.cboMoneda = New System.Windows.Forms.ComboBox()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.chkIsrRetenido = New System.Windows.Forms.CheckBox()
        Me.chkIeps = New System.Windows.Forms.CheckBox()
        Me.chkIva = New System.Windows.Forms.CheckBox()
        Me.txtIepsPorsentaje = New System.Windows.Forms.TextBox()
        Me.txtIvaPorsentaje = New System.Windows.Forms.TextBox()
        Me.chkIvaRetenido = New System.Windows.Forms.CheckBox()
        Me.cboIvaRetenido = New System.Windows.Forms.ComboBox()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.txtDiasCredito = New System.Windows.Forms.TextBox()
        Me.lbDiasCredito = New System.Windows.Forms.Label()
        Me.dtFechaVencimiento = New System.Windows.Forms.DateTimePicker()
        Me.lbFechaVencimiento = New System.Windows.Forms.Label()
        Me.ptrPago = New System.Windows.Forms.PictureBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.lbRetenciones = New System.Windows.Forms.Label()
        Me.txtRetenciones = New System.Windows.Forms.TextBox()
        Me.txtImporte = New System.Windows.Forms.TextBox()
        Me.lbImpuestos = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtImpuestos = New System.Windows.Forms.TextBox()
        Me.lbDescuentos = New System.Windows.Forms.Label()
        Me.txtDescuentos = New System.Windows.Forms.TextBox()
        Me.lbSubTotal = New System.Windows.Forms.Label()
        Me.txtSubTotal = New System.Windows.Forms.TextBox()
        Me.cboTipoComprobante = New System.Windows.Forms.ComboBox()
        Me.lbTipoComprobante = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lbCuenta = New System.Windows.Forms.Label()
        Me.lbFormaPago = New System.Windows.Forms.Label()
        Me.txtNoCuenta = New System.Windows.Forms.TextBox()
        Me.cboFormaPago = New System.Windows.Forms.ComboBox()
        Me.cboMetodoPago = New System.Windows.Forms.ComboBox()
        Me.lbMetodoPago = New System.Windows.Forms.Label()
        Me.txtComentario = New System.Windows.Forms.TextBox()
        Me.lbComentario = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.btnNuevoCliente = New System.Windows.Forms.Button()
        Me.tabFacturacion.SuspendLayout()
        Me.tabEmisor.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.ptrEmisor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabReceptor.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.ptrReceptor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabConceptos.SuspendLayout()
        Me.Panel7.SuspendLayout()
        CType(Me.dgvConceptos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabComplementos.SuspendLayout()
        Me.Panel8.SuspendLayout()
        CType(Me.dgvComplementos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabPago.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel9.SuspendLayout()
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
        Me.tabFacturacion.Controls.Add(Me.TabComplementos)
        Me.tabFacturacion.Controls.Add(Me.tabPago)
        Me.tabFacturacion.Location = New System.Drawing.Point(4, 3)
        Me.tabFacturacion.Name = "tabFacturacion"
        Me.tabFacturacion.SelectedIndex = 0
        Me.tabFacturacion.Size = New System.Drawing.Size(785, 430)
        Me.tabFacturacion.TabIndex = 0
        '
        'tabEmisor
        '
        Me.tabEmisor.Controls.Add(Me.txtExpedicionSucursal)
        Me.tabEmisor.Controls.Add(Me.cboExpedicionSucursal)
        Me.tabEmisor.Controls.Add(Me.chkSucursal)
        Me.tabEmisor.Controls.Add(Me.chkMatriz)
        Me.tabEmisor.Controls.Add(Me.txtSerie)
        Me.tabEmisor.Controls.Add(Me.lbSerie)
        Me.tabEmisor.Controls.Add(Me.txtExpedicion)
        Me.tabEmisor.Controls.Add(Me.lbLugarExpedicion)
        Me.tabEmisor.Controls.Add(Me.Panel4)
        Me.tabEmisor.Controls.Add(Me.Panel1)
        Me.tabEmisor.Controls.Add(Me.ptrEmisor)
        Me.tabEmisor.Controls.Add(Me.txtFolio)
        Me.tabEmisor.Controls.Add(Me.lbFolio)
        Me.tabEmisor.Location = New System.Drawing.Point(4, 22)
        Me.tabEmisor.Name = "tabEmisor"
        Me.tabEmisor.Padding = New System.Windows.Forms.Padding(3)
        Me.tabEmisor.Size = New System.Drawing.Size(777, 404)
        Me.tabEmisor.TabIndex = 0
        Me.tabEmisor.Text = "DATOS DEL EMISOR"
        Me.tabEmisor.UseVisualStyleBackColor = True
        '
        'txtExpedicionSucursal
        '
        Me.txtExpedicionSucursal.Enabled = False
        Me.txtExpedicionSucursal.Location = New System.Drawing.Point(543, 340)
        Me.txtExpedicionSucursal.Name = "txtExpedicionSucursal"
        Me.txtExpedicionSucursal.Size = New System.Drawing.Size(205, 20)
        Me.txtExpedicionSucursal.TabIndex = 57
        '
        'cboExpedicionSucursal
        '
        Me.cboExpedicionSucursal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboExpedicionSucursal.Enabled = False
        Me.cboExpedicionSucursal.FormattingEnabled = True
        Me.cboExpedicionSucursal.Location = New System.Drawing.Point(543, 313)
        Me.cboExpedicionSucursal.Name = "cboExpedicionSucursal"
        Me.cboExpedicionSucursal.Size = New System.Drawing.Size(205, 21)
        Me.cboExpedicionSucursal.TabIndex = 56
        '
        'chkSucursal
        '
        Me.chkSucursal.AutoSize = True
        Me.chkSucursal.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.chkSucursal.Location = New System.Drawing.Point(467, 313)
        Me.chkSucursal.Name = "chkSucursal"
        Me.chkSucursal.Size = New System.Drawing.Size(67, 17)
        Me.chkSucursal.TabIndex = 55
        Me.chkSucursal.Text = "Sucursal"
        Me.chkSucursal.UseVisualStyleBackColor = True
        '
        'chkMatriz
        '
        Me.chkMatriz.AutoSize = True
        Me.chkMatriz.Checked = True
        Me.chkMatriz.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMatriz.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.chkMatriz.Location = New System.Drawing.Point(467, 286)
        Me.chkMatriz.Name = "chkMatriz"
        Me.chkMatriz.Size = New System.Drawing.Size(54, 17)
        Me.chkMatriz.TabIndex = 54
        Me.chkMatriz.Text = "Matriz"
        Me.chkMatriz.UseVisualStyleBackColor = True
        '
        'txtSerie
        '
        Me.txtSerie.Enabled = False
        Me.txtSerie.Location = New System.Drawing.Point(631, 376)
        Me.txtSerie.Name = "txtSerie"
        Me.txtSerie.Size = New System.Drawing.Size(103, 20)
        Me.txtSerie.TabIndex = 53
        '
        'lbSerie
        '
        Me.lbSerie.AutoSize = True
        Me.lbSerie.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbSerie.ForeColor = System.Drawing.Color.Red
        Me.lbSerie.Location = New System.Drawing.Point(578, 378)
        Me.lbSerie.Name = "lbSerie"
        Me.lbSerie.Size = New System.Drawing.Size(48, 15)
        Me.lbSerie.TabIndex = 52
        Me.lbSerie.Text = "SERIE"
        '
        'txtExpedicion
        '
        Me.txtExpedicion.Enabled = False
        Me.txtExpedicion.Location = New System.Drawing.Point(543, 284)
        Me.txtExpedicion.Name = "txtExpedicion"
        Me.txtExpedicion.Size = New System.Drawing.Size(205, 20)
        Me.txtExpedicion.TabIndex = 53
        '
        'lbLugarExpedicion
        '
        Me.lbLugarExpedicion.AutoSize = True
        Me.lbLugarExpedicion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbLugarExpedicion.ForeColor = System.Drawing.Color.DarkCyan
        Me.lbLugarExpedicion.Location = New System.Drawing.Point(381, 287)
        Me.lbLugarExpedicion.Name = "lbLugarExpedicion"
        Me.lbLugarExpedicion.Size = New System.Drawing.Size(69, 13)
        Me.lbLugarExpedicion.TabIndex = 52
        Me.lbLugarExpedicion.Text = "Expedicion"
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
        Me.Panel1.Controls.Add(Me.txtLocalidad)
        Me.Panel1.Controls.Add(Me.lbLocalidad)
        Me.Panel1.Location = New System.Drawing.Point(47, 52)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(327, 347)
        Me.Panel1.TabIndex = 50
        '
        'txtRegFisc
        '
        Me.txtRegFisc.Enabled = False
        Me.txtRegFisc.Location = New System.Drawing.Point(89, 264)
        Me.txtRegFisc.Multiline = True
        Me.txtRegFisc.Name = "txtRegFisc"
        Me.txtRegFisc.Size = New System.Drawing.Size(205, 67)
        Me.txtRegFisc.TabIndex = 55
        '
        'lbRegFisc
        '
        Me.lbRegFisc.AutoSize = True
        Me.lbRegFisc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbRegFisc.ForeColor = System.Drawing.Color.White
        Me.lbRegFisc.Location = New System.Drawing.Point(4, 292)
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
        Me.lbRfc.Location = New System.Drawing.Point(5, 7)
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
        Me.lbCalle.Location = New System.Drawing.Point(3, 33)
        Me.lbCalle.Name = "lbCalle"
        Me.lbCalle.Size = New System.Drawing.Size(35, 13)
        Me.lbCalle.TabIndex = 28
        Me.lbCalle.Text = "Calle"
        '
        'txtPais
        '
        Me.txtPais.Enabled = False
        Me.txtPais.Location = New System.Drawing.Point(89, 110)
        Me.txtPais.Name = "txtPais"
        Me.txtPais.Size = New System.Drawing.Size(205, 20)
        Me.txtPais.TabIndex = 46
        '
        'lbCp
        '
        Me.lbCp.AutoSize = True
        Me.lbCp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCp.ForeColor = System.Drawing.Color.White
        Me.lbCp.Location = New System.Drawing.Point(4, 188)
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
        Me.lbPais.Location = New System.Drawing.Point(3, 111)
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
        Me.lbColonia.Location = New System.Drawing.Point(3, 88)
        Me.lbColonia.Name = "lbColonia"
        Me.lbColonia.Size = New System.Drawing.Size(49, 13)
        Me.lbColonia.TabIndex = 30
        Me.lbColonia.Text = "Colonia"
        '
        'txtNoExt
        '
        Me.txtNoExt.Enabled = False
        Me.txtNoExt.Location = New System.Drawing.Point(89, 238)
        Me.txtNoExt.Name = "txtNoExt"
        Me.txtNoExt.Size = New System.Drawing.Size(205, 20)
        Me.txtNoExt.TabIndex = 44
        '
        'txtRfc
        '
        Me.txtRfc.Enabled = False
        Me.txtRfc.Location = New System.Drawing.Point(89, 6)
        Me.txtRfc.Name = "txtRfc"
        Me.txtRfc.Size = New System.Drawing.Size(205, 20)
        Me.txtRfc.TabIndex = 31
        '
        'lbNoExt
        '
        Me.lbNoExt.AutoSize = True
        Me.lbNoExt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNoExt.ForeColor = System.Drawing.Color.White
        Me.lbNoExt.Location = New System.Drawing.Point(3, 240)
        Me.lbNoExt.Name = "lbNoExt"
        Me.lbNoExt.Size = New System.Drawing.Size(45, 13)
        Me.lbNoExt.TabIndex = 43
        Me.lbNoExt.Text = "No Ext"
        '
        'txtCalle
        '
        Me.txtCalle.Enabled = False
        Me.txtCalle.Location = New System.Drawing.Point(89, 32)
        Me.txtCalle.Name = "txtCalle"
        Me.txtCalle.Size = New System.Drawing.Size(205, 20)
        Me.txtCalle.TabIndex = 32
        '
        'txtNoInt
        '
        Me.txtNoInt.Enabled = False
        Me.txtNoInt.Location = New System.Drawing.Point(89, 212)
        Me.txtNoInt.Name = "txtNoInt"
        Me.txtNoInt.Size = New System.Drawing.Size(205, 20)
        Me.txtNoInt.TabIndex = 42
        '
        'txtCp
        '
        Me.txtCp.Enabled = False
        Me.txtCp.Location = New System.Drawing.Point(89, 186)
        Me.txtCp.Name = "txtCp"
        Me.txtCp.Size = New System.Drawing.Size(205, 20)
        Me.txtCp.TabIndex = 33
        '
        'lbNoInt
        '
        Me.lbNoInt.AutoSize = True
        Me.lbNoInt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNoInt.ForeColor = System.Drawing.Color.White
        Me.lbNoInt.Location = New System.Drawing.Point(3, 214)
        Me.lbNoInt.Name = "lbNoInt"
        Me.lbNoInt.Size = New System.Drawing.Size(42, 13)
        Me.lbNoInt.TabIndex = 41
        Me.lbNoInt.Text = "No Int"
        '
        'txtColonia
        '
        Me.txtColonia.Enabled = False
        Me.txtColonia.Location = New System.Drawing.Point(89, 84)
        Me.txtColonia.Name = "txtColonia"
        Me.txtColonia.Size = New System.Drawing.Size(205, 20)
        Me.txtColonia.TabIndex = 34
        '
        'txtMunicipio
        '
        Me.txtMunicipio.Enabled = False
        Me.txtMunicipio.Location = New System.Drawing.Point(89, 162)
        Me.txtMunicipio.Name = "txtMunicipio"
        Me.txtMunicipio.Size = New System.Drawing.Size(205, 20)
        Me.txtMunicipio.TabIndex = 40
        '
        'lbEstado
        '
        Me.lbEstado.AutoSize = True
        Me.lbEstado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbEstado.ForeColor = System.Drawing.Color.White
        Me.lbEstado.Location = New System.Drawing.Point(3, 137)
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
        Me.lbMunicipio.Location = New System.Drawing.Point(4, 163)
        Me.lbMunicipio.Name = "lbMunicipio"
        Me.lbMunicipio.Size = New System.Drawing.Size(61, 13)
        Me.lbMunicipio.TabIndex = 39
        Me.lbMunicipio.Text = "Municipio"
        '
        'txtEstado
        '
        Me.txtEstado.Enabled = False
        Me.txtEstado.Location = New System.Drawing.Point(89, 136)
        Me.txtEstado.Name = "txtEstado"
        Me.txtEstado.Size = New System.Drawing.Size(205, 20)
        Me.txtEstado.TabIndex = 36
        '
        'txtLocalidad
        '
        Me.txtLocalidad.Enabled = False
        Me.txtLocalidad.Location = New System.Drawing.Point(89, 58)
        Me.txtLocalidad.Name = "txtLocalidad"
        Me.txtLocalidad.Size = New System.Drawing.Size(205, 20)
        Me.txtLocalidad.TabIndex = 38
        '
        'lbLocalidad
        '
        Me.lbLocalidad.AutoSize = True
        Me.lbLocalidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbLocalidad.ForeColor = System.Drawing.Color.White
        Me.lbLocalidad.Location = New System.Drawing.Point(4, 61)
        Me.lbLocalidad.Name = "lbLocalidad"
        Me.lbLocalidad.Size = New System.Drawing.Size(62, 13)
        Me.lbLocalidad.TabIndex = 37
        Me.lbLocalidad.Text = "Localidad"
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
        Me.txtFolio.Location = New System.Drawing.Point(455, 375)
        Me.txtFolio.Name = "txtFolio"
        Me.txtFolio.Size = New System.Drawing.Size(103, 20)
        Me.txtFolio.TabIndex = 48
        '
        'lbFolio
        '
        Me.lbFolio.AutoSize = True
        Me.lbFolio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbFolio.ForeColor = System.Drawing.Color.Red
        Me.lbFolio.Location = New System.Drawing.Point(402, 377)
        Me.lbFolio.Name = "lbFolio"
        Me.lbFolio.Size = New System.Drawing.Size(47, 15)
        Me.lbFolio.TabIndex = 47
        Me.lbFolio.Text = "FOLIO"
        '
        'tabReceptor
        '
        Me.tabReceptor.Controls.Add(Me.Panel13)
        Me.tabReceptor.Controls.Add(Me.Panel5)
        Me.tabReceptor.Controls.Add(Me.Panel2)
        Me.tabReceptor.Controls.Add(Me.ptrReceptor)
        Me.tabReceptor.Location = New System.Drawing.Point(4, 22)
        Me.tabReceptor.Name = "tabReceptor"
        Me.tabReceptor.Padding = New System.Windows.Forms.Padding(3)
        Me.tabReceptor.Size = New System.Drawing.Size(777, 404)
        Me.tabReceptor.TabIndex = 1
        Me.tabReceptor.Text = "DATOS DEL CLIENTE"
        Me.tabReceptor.UseVisualStyleBackColor = True
        '
        'Panel13
        '
        Me.Panel13.BackColor = System.Drawing.Color.Brown
        Me.Panel13.Controls.Add(Me.lbPersona)
        Me.Panel13.Controls.Add(Me.cboDirectorioPersonas)
        Me.Panel13.Location = New System.Drawing.Point(47, 67)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(327, 77)
        Me.Panel13.TabIndex = 55
        '
        'lbPersona
        '
        Me.lbPersona.AutoSize = True
        Me.lbPersona.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPersona.ForeColor = System.Drawing.Color.White
        Me.lbPersona.Location = New System.Drawing.Point(19, 12)
        Me.lbPersona.Name = "lbPersona"
        Me.lbPersona.Size = New System.Drawing.Size(295, 13)
        Me.lbPersona.TabIndex = 28
        Me.lbPersona.Text = "Directorio / Persona que solicita factura (opcional)"
        '
        'cboDirectorioPersonas
        '
        Me.cboDirectorioPersonas.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboDirectorioPersonas.FormattingEnabled = True
        Me.cboDirectorioPersonas.Location = New System.Drawing.Point(22, 38)
        Me.cboDirectorioPersonas.Name = "cboDirectorioPersonas"
        Me.cboDirectorioPersonas.Size = New System.Drawing.Size(282, 21)
        Me.cboDirectorioPersonas.TabIndex = 26
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.YellowGreen
        Me.Panel5.Controls.Add(Me.btnNuevoCliente)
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
        Me.lbNombreReceptor.Location = New System.Drawing.Point(8, 14)
        Me.lbNombreReceptor.Name = "lbNombreReceptor"
        Me.lbNombreReceptor.Size = New System.Drawing.Size(46, 13)
        Me.lbNombreReceptor.TabIndex = 28
        Me.lbNombreReceptor.Text = "Cliente"
        '
        'cboNombreReceptor
        '
        Me.cboNombreReceptor.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboNombreReceptor.FormattingEnabled = True
        Me.cboNombreReceptor.Location = New System.Drawing.Point(76, 11)
        Me.cboNombreReceptor.Name = "cboNombreReceptor"
        Me.cboNombreReceptor.Size = New System.Drawing.Size(441, 21)
        Me.cboNombreReceptor.TabIndex = 26
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Gray
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.txtFamilia)
        Me.Panel2.Controls.Add(Me.lbFamilia)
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
        Me.Panel2.Controls.Add(Me.txtLocalidadReceptor)
        Me.Panel2.Controls.Add(Me.txtCalleReceptor)
        Me.Panel2.Controls.Add(Me.lbLocalidadReceptor)
        Me.Panel2.Controls.Add(Me.txtCpReceptor)
        Me.Panel2.Controls.Add(Me.txtEstadoReceptor)
        Me.Panel2.Controls.Add(Me.txtColoniaReceptor)
        Me.Panel2.Controls.Add(Me.lbEstadoReceptor)
        Me.Panel2.Location = New System.Drawing.Point(432, 67)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(312, 294)
        Me.Panel2.TabIndex = 51
        '
        'txtFamilia
        '
        Me.txtFamilia.Enabled = False
        Me.txtFamilia.Location = New System.Drawing.Point(82, 252)
        Me.txtFamilia.Name = "txtFamilia"
        Me.txtFamilia.Size = New System.Drawing.Size(207, 20)
        Me.txtFamilia.TabIndex = 47
        '
        'lbFamilia
        '
        Me.lbFamilia.AutoSize = True
        Me.lbFamilia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbFamilia.ForeColor = System.Drawing.Color.White
        Me.lbFamilia.Location = New System.Drawing.Point(4, 254)
        Me.lbFamilia.Name = "lbFamilia"
        Me.lbFamilia.Size = New System.Drawing.Size(72, 13)
        Me.lbFamilia.TabIndex = 46
        Me.lbFamilia.Text = "Grp/Familia"
        '
        'txtPaisReceptor
        '
        Me.txtPaisReceptor.Enabled = False
        Me.txtPaisReceptor.Location = New System.Drawing.Point(82, 120)
        Me.txtPaisReceptor.Name = "txtPaisReceptor"
        Me.txtPaisReceptor.Size = New System.Drawing.Size(207, 20)
        Me.txtPaisReceptor.TabIndex = 45
        '
        'lbPaisReceptor
        '
        Me.lbPaisReceptor.AutoSize = True
        Me.lbPaisReceptor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPaisReceptor.ForeColor = System.Drawing.Color.White
        Me.lbPaisReceptor.Location = New System.Drawing.Point(4, 122)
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
        Me.lbRfcReceptor.Location = New System.Drawing.Point(4, 18)
        Me.lbRfcReceptor.Name = "lbRfcReceptor"
        Me.lbRfcReceptor.Size = New System.Drawing.Size(31, 13)
        Me.lbRfcReceptor.TabIndex = 27
        Me.lbRfcReceptor.Text = "RFC"
        '
        'txtNoExtReceptor
        '
        Me.txtNoExtReceptor.Enabled = False
        Me.txtNoExtReceptor.Location = New System.Drawing.Point(82, 226)
        Me.txtNoExtReceptor.Name = "txtNoExtReceptor"
        Me.txtNoExtReceptor.Size = New System.Drawing.Size(207, 20)
        Me.txtNoExtReceptor.TabIndex = 43
        '
        'lbCalleReceptor
        '
        Me.lbCalleReceptor.AutoSize = True
        Me.lbCalleReceptor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCalleReceptor.ForeColor = System.Drawing.Color.White
        Me.lbCalleReceptor.Location = New System.Drawing.Point(3, 44)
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
        Me.lbNoExtReceptor.Location = New System.Drawing.Point(4, 228)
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
        Me.lbCpReceptor.Location = New System.Drawing.Point(4, 202)
        Me.lbCpReceptor.Name = "lbCpReceptor"
        Me.lbCpReceptor.Size = New System.Drawing.Size(23, 13)
        Me.lbCpReceptor.TabIndex = 30
        Me.lbCpReceptor.Text = "CP"
        '
        'txtMunicipioReceptor
        '
        Me.txtMunicipioReceptor.Enabled = False
        Me.txtMunicipioReceptor.Location = New System.Drawing.Point(82, 174)
        Me.txtMunicipioReceptor.Name = "txtMunicipioReceptor"
        Me.txtMunicipioReceptor.Size = New System.Drawing.Size(207, 20)
        Me.txtMunicipioReceptor.TabIndex = 41
        '
        'lbColoniaReceptor
        '
        Me.lbColoniaReceptor.AutoSize = True
        Me.lbColoniaReceptor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbColoniaReceptor.ForeColor = System.Drawing.Color.White
        Me.lbColoniaReceptor.Location = New System.Drawing.Point(4, 96)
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
        Me.lbMunicipioReceptor.Location = New System.Drawing.Point(4, 176)
        Me.lbMunicipioReceptor.Name = "lbMunicipioReceptor"
        Me.lbMunicipioReceptor.Size = New System.Drawing.Size(61, 13)
        Me.lbMunicipioReceptor.TabIndex = 40
        Me.lbMunicipioReceptor.Text = "Municipio"
        '
        'txtRfcReceptor
        '
        Me.txtRfcReceptor.Enabled = False
        Me.txtRfcReceptor.Location = New System.Drawing.Point(82, 16)
        Me.txtRfcReceptor.Name = "txtRfcReceptor"
        Me.txtRfcReceptor.Size = New System.Drawing.Size(207, 20)
        Me.txtRfcReceptor.TabIndex = 32
        '
        'txtLocalidadReceptor
        '
        Me.txtLocalidadReceptor.Enabled = False
        Me.txtLocalidadReceptor.Location = New System.Drawing.Point(82, 68)
        Me.txtLocalidadReceptor.Name = "txtLocalidadReceptor"
        Me.txtLocalidadReceptor.Size = New System.Drawing.Size(207, 20)
        Me.txtLocalidadReceptor.TabIndex = 39
        '
        'txtCalleReceptor
        '
        Me.txtCalleReceptor.Enabled = False
        Me.txtCalleReceptor.Location = New System.Drawing.Point(82, 42)
        Me.txtCalleReceptor.Name = "txtCalleReceptor"
        Me.txtCalleReceptor.Size = New System.Drawing.Size(207, 20)
        Me.txtCalleReceptor.TabIndex = 33
        '
        'lbLocalidadReceptor
        '
        Me.lbLocalidadReceptor.AutoSize = True
        Me.lbLocalidadReceptor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbLocalidadReceptor.ForeColor = System.Drawing.Color.White
        Me.lbLocalidadReceptor.Location = New System.Drawing.Point(3, 71)
        Me.lbLocalidadReceptor.Name = "lbLocalidadReceptor"
        Me.lbLocalidadReceptor.Size = New System.Drawing.Size(62, 13)
        Me.lbLocalidadReceptor.TabIndex = 38
        Me.lbLocalidadReceptor.Text = "Localidad"
        '
        'txtCpReceptor
        '
        Me.txtCpReceptor.Enabled = False
        Me.txtCpReceptor.Location = New System.Drawing.Point(82, 200)
        Me.txtCpReceptor.Name = "txtCpReceptor"
        Me.txtCpReceptor.Size = New System.Drawing.Size(207, 20)
        Me.txtCpReceptor.TabIndex = 34
        '
        'txtEstadoReceptor
        '
        Me.txtEstadoReceptor.Enabled = False
        Me.txtEstadoReceptor.Location = New System.Drawing.Point(82, 148)
        Me.txtEstadoReceptor.Name = "txtEstadoReceptor"
        Me.txtEstadoReceptor.Size = New System.Drawing.Size(207, 20)
        Me.txtEstadoReceptor.TabIndex = 37
        '
        'txtColoniaReceptor
        '
        Me.txtColoniaReceptor.Enabled = False
        Me.txtColoniaReceptor.Location = New System.Drawing.Point(82, 94)
        Me.txtColoniaReceptor.Name = "txtColoniaReceptor"
        Me.txtColoniaReceptor.Size = New System.Drawing.Size(207, 20)
        Me.txtColoniaReceptor.TabIndex = 35
        '
        'lbEstadoReceptor
        '
        Me.lbEstadoReceptor.AutoSize = True
        Me.lbEstadoReceptor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbEstadoReceptor.ForeColor = System.Drawing.Color.White
        Me.lbEstadoReceptor.Location = New System.Drawing.Point(3, 150)
        Me.lbEstadoReceptor.Name = "lbEstadoReceptor"
        Me.lbEstadoReceptor.Size = New System.Drawing.Size(46, 13)
        Me.lbEstadoReceptor.TabIndex = 36
        Me.lbEstadoReceptor.Text = "Estado"
        '
        'ptrReceptor
        '
        Me.ptrReceptor.Image = My.Resources.Resources.Receptor
        Me.ptrReceptor.Location = New System.Drawing.Point(47, 150)
        Me.ptrReceptor.Name = "ptrReceptor"
        Me.ptrReceptor.Size = New System.Drawing.Size(327, 223)
        Me.ptrReceptor.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ptrReceptor.TabIndex = 52
        Me.ptrReceptor.TabStop = False
        '
        'tabConceptos
        '
        Me.tabConceptos.Controls.Add(Me.lbAgregar)
        Me.tabConceptos.Controls.Add(Me.txtSku)
        Me.tabConceptos.Controls.Add(Me.cboDescripcion)
        Me.tabConceptos.Controls.Add(Me.Panel7)
        Me.tabConceptos.Controls.Add(Me.cboUnidad)
        Me.tabConceptos.Controls.Add(Me.txtPrecioUnitario)
        Me.tabConceptos.Controls.Add(Me.txtCantidad)
        Me.tabConceptos.Controls.Add(Me.dgvConceptos)
        Me.tabConceptos.Location = New System.Drawing.Point(4, 22)
        Me.tabConceptos.Name = "tabConceptos"
        Me.tabConceptos.Padding = New System.Windows.Forms.Padding(3)
        Me.tabConceptos.Size = New System.Drawing.Size(777, 404)
        Me.tabConceptos.TabIndex = 2
        Me.tabConceptos.Text = "CONCEPTOS"
        Me.tabConceptos.UseVisualStyleBackColor = True
        '
        'lbAgregar
        '
        Me.lbAgregar.AutoSize = True
        Me.lbAgregar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbAgregar.ForeColor = System.Drawing.Color.DarkRed
        Me.lbAgregar.Location = New System.Drawing.Point(34, 63)
        Me.lbAgregar.Name = "lbAgregar"
        Me.lbAgregar.Size = New System.Drawing.Size(705, 13)
        Me.lbAgregar.TabIndex = 7
        Me.lbAgregar.Text = "Agregar conceptos en el listado de abajo. Op 1: Dando enter en P. Unitario, Op 2:" & _
    " en el menu ""Facturacion/ Agregar Item"""
        '
        'txtSku
        '
        Me.txtSku.Location = New System.Drawing.Point(183, 35)
        Me.txtSku.Name = "txtSku"
        Me.txtSku.Size = New System.Drawing.Size(88, 20)
        Me.txtSku.TabIndex = 6
        '
        'cboDescripcion
        '
        Me.cboDescripcion.FormattingEnabled = True
        Me.cboDescripcion.Location = New System.Drawing.Point(277, 35)
        Me.cboDescripcion.Name = "cboDescripcion"
        Me.cboDescripcion.Size = New System.Drawing.Size(323, 21)
        Me.cboDescripcion.TabIndex = 2
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.YellowGreen
        Me.Panel7.Controls.Add(Me.lbSku)
        Me.Panel7.Controls.Add(Me.lbImporte)
        Me.Panel7.Controls.Add(Me.lbConcepto)
        Me.Panel7.Controls.Add(Me.lbPunitario)
        Me.Panel7.Controls.Add(Me.lbUnidad)
        Me.Panel7.Controls.Add(Me.lbCantidad)
        Me.Panel7.Location = New System.Drawing.Point(6, 6)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(765, 26)
        Me.Panel7.TabIndex = 5
        '
        'lbSku
        '
        Me.lbSku.AutoSize = True
        Me.lbSku.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbSku.ForeColor = System.Drawing.Color.White
        Me.lbSku.Location = New System.Drawing.Point(205, 5)
        Me.lbSku.Name = "lbSku"
        Me.lbSku.Size = New System.Drawing.Size(38, 16)
        Me.lbSku.TabIndex = 5
        Me.lbSku.Text = "SKU"
        '
        'lbImporte
        '
        Me.lbImporte.AutoSize = True
        Me.lbImporte.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbImporte.ForeColor = System.Drawing.Color.White
        Me.lbImporte.Location = New System.Drawing.Point(702, 5)
        Me.lbImporte.Name = "lbImporte"
        Me.lbImporte.Size = New System.Drawing.Size(60, 16)
        Me.lbImporte.TabIndex = 4
        Me.lbImporte.Text = "Importe"
        '
        'lbConcepto
        '
        Me.lbConcepto.AutoSize = True
        Me.lbConcepto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbConcepto.ForeColor = System.Drawing.Color.White
        Me.lbConcepto.Location = New System.Drawing.Point(389, 5)
        Me.lbConcepto.Name = "lbConcepto"
        Me.lbConcepto.Size = New System.Drawing.Size(74, 16)
        Me.lbConcepto.TabIndex = 2
        Me.lbConcepto.Text = "Concepto"
        '
        'lbPunitario
        '
        Me.lbPunitario.AutoSize = True
        Me.lbPunitario.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPunitario.ForeColor = System.Drawing.Color.White
        Me.lbPunitario.Location = New System.Drawing.Point(615, 5)
        Me.lbPunitario.Name = "lbPunitario"
        Me.lbPunitario.Size = New System.Drawing.Size(80, 16)
        Me.lbPunitario.TabIndex = 3
        Me.lbPunitario.Text = "P. Unitario"
        '
        'lbUnidad
        '
        Me.lbUnidad.AutoSize = True
        Me.lbUnidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbUnidad.ForeColor = System.Drawing.Color.White
        Me.lbUnidad.Location = New System.Drawing.Point(99, 5)
        Me.lbUnidad.Name = "lbUnidad"
        Me.lbUnidad.Size = New System.Drawing.Size(58, 16)
        Me.lbUnidad.TabIndex = 1
        Me.lbUnidad.Text = "Unidad"
        '
        'lbCantidad
        '
        Me.lbCantidad.AutoSize = True
        Me.lbCantidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCantidad.ForeColor = System.Drawing.Color.White
        Me.lbCantidad.Location = New System.Drawing.Point(3, 5)
        Me.lbCantidad.Name = "lbCantidad"
        Me.lbCantidad.Size = New System.Drawing.Size(70, 16)
        Me.lbCantidad.TabIndex = 0
        Me.lbCantidad.Text = "Cantidad"
        '
        'cboUnidad
        '
        Me.cboUnidad.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cboUnidad.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboUnidad.FormattingEnabled = True
        Me.cboUnidad.Items.AddRange(New Object() {"NO APLICA", "KILO  ", "GRAMO  ", "METRO LINEAL  ", "METRO CUADRADO  ", "METRO CUBICO  ", "PIEZA  ", "CABEZA  ", "LITRO  ", "PAR  ", "KILOWATT  ", "MILLAR  ", "JUEGO  ", "KILOWATT/HORA  ", "TONELADA", "BARRIL  ", "GRAMO NETO  ", "DECENAS  ", "CIENTOS", "DOCENAS  ", "CAJA  ", "BOTELLA", "SERVICIOS"})
        Me.cboUnidad.Location = New System.Drawing.Point(85, 34)
        Me.cboUnidad.Name = "cboUnidad"
        Me.cboUnidad.Size = New System.Drawing.Size(92, 21)
        Me.cboUnidad.TabIndex = 1
        '
        'txtPrecioUnitario
        '
        Me.txtPrecioUnitario.Location = New System.Drawing.Point(621, 34)
        Me.txtPrecioUnitario.Name = "txtPrecioUnitario"
        Me.txtPrecioUnitario.Size = New System.Drawing.Size(82, 20)
        Me.txtPrecioUnitario.TabIndex = 3
        '
        'txtCantidad
        '
        Me.txtCantidad.Location = New System.Drawing.Point(6, 35)
        Me.txtCantidad.Name = "txtCantidad"
        Me.txtCantidad.Size = New System.Drawing.Size(73, 20)
        Me.txtCantidad.TabIndex = 0
        '
        'dgvConceptos
        '
        Me.dgvConceptos.AllowUserToAddRows = False
        Me.dgvConceptos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvConceptos.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvConceptos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvConceptos.Location = New System.Drawing.Point(6, 79)
        Me.dgvConceptos.Name = "dgvConceptos"
        Me.dgvConceptos.Size = New System.Drawing.Size(765, 319)
        Me.dgvConceptos.TabIndex = 4
        '
        'TabComplementos
        '
        Me.TabComplementos.Controls.Add(Me.pnlControles)
        Me.TabComplementos.Controls.Add(Me.Panel8)
        Me.TabComplementos.Controls.Add(Me.dgvComplementos)
        Me.TabComplementos.Location = New System.Drawing.Point(4, 22)
        Me.TabComplementos.Name = "TabComplementos"
        Me.TabComplementos.Padding = New System.Windows.Forms.Padding(3)
        Me.TabComplementos.Size = New System.Drawing.Size(777, 404)
        Me.TabComplementos.TabIndex = 4
        Me.TabComplementos.Text = "COMPLEMENTOS"
        Me.TabComplementos.UseVisualStyleBackColor = True
        '
        'pnlControles
        '
        Me.pnlControles.Location = New System.Drawing.Point(6, 52)
        Me.pnlControles.Name = "pnlControles"
        Me.pnlControles.Size = New System.Drawing.Size(268, 346)
        Me.pnlControles.TabIndex = 60
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.YellowGreen
        Me.Panel8.Controls.Add(Me.chkComplemento)
        Me.Panel8.Controls.Add(Me.lbTipoComplemento)
        Me.Panel8.Controls.Add(Me.cboTipoComplemento)
        Me.Panel8.Location = New System.Drawing.Point(42, 6)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(697, 40)
        Me.Panel8.TabIndex = 59
        '
        'chkComplemento
        '
        Me.chkComplemento.AutoSize = True
        Me.chkComplemento.Enabled = False
        Me.chkComplemento.Location = New System.Drawing.Point(557, 13)
        Me.chkComplemento.Name = "chkComplemento"
        Me.chkComplemento.Size = New System.Drawing.Size(90, 17)
        Me.chkComplemento.TabIndex = 57
        Me.chkComplemento.Text = "Complemento"
        Me.chkComplemento.UseVisualStyleBackColor = True
        '
        'lbTipoComplemento
        '
        Me.lbTipoComplemento.AutoSize = True
        Me.lbTipoComplemento.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTipoComplemento.ForeColor = System.Drawing.Color.White
        Me.lbTipoComplemento.Location = New System.Drawing.Point(3, 12)
        Me.lbTipoComplemento.Name = "lbTipoComplemento"
        Me.lbTipoComplemento.Size = New System.Drawing.Size(161, 16)
        Me.lbTipoComplemento.TabIndex = 0
        Me.lbTipoComplemento.Text = "Tipo de Complemento"
        '
        'cboTipoComplemento
        '
        Me.cboTipoComplemento.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cboTipoComplemento.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTipoComplemento.Enabled = False
        Me.cboTipoComplemento.FormattingEnabled = True
        Me.cboTipoComplemento.Items.AddRange(New Object() {"Timbre fiscal digital (TFD)", "Estado de cuenta de combustibles de monederos electrónicos", "Donatarias", "Compra venta de divisas", "Otros derechos e impuestos", "Leyendas fiscales", "Persona física integrante de coordinado", "Turista pasajero extranjero", "Spei de tercero a tercero", "Sector de ventas al detalle (Detallista)", "CFDI Registro fiscal", "Recibo de pago de nómina", "Pago en especie", "Vales de despensa", "Consumo de combustibles", "Aerolíneas", "Notarios Públicos", "Vehículo usado", "Servicios parciales de construcción", "Renovación y sustitución de vehículos", "Certificado de destrucción", "Obras de arte plásticas y antigüedades", "INE", "Comercio Exterior"})
        Me.cboTipoComplemento.Location = New System.Drawing.Point(170, 10)
        Me.cboTipoComplemento.Name = "cboTipoComplemento"
        Me.cboTipoComplemento.Size = New System.Drawing.Size(357, 21)
        Me.cboTipoComplemento.TabIndex = 56
        '
        'dgvComplementos
        '
        Me.dgvComplementos.AllowUserToAddRows = False
        Me.dgvComplementos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvComplementos.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvComplementos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvComplementos.Location = New System.Drawing.Point(280, 52)
        Me.dgvComplementos.Name = "dgvComplementos"
        Me.dgvComplementos.Size = New System.Drawing.Size(459, 346)
        Me.dgvComplementos.TabIndex = 54
        '
        'tabPago
        '
        Me.tabPago.Controls.Add(Me.Panel12)
        Me.tabPago.Controls.Add(Me.Panel11)
        Me.tabPago.Controls.Add(Me.Panel10)
        Me.tabPago.Controls.Add(Me.Panel9)
        Me.tabPago.Controls.Add(Me.ptrPago)
        Me.tabPago.Controls.Add(Me.Panel6)
        Me.tabPago.Controls.Add(Me.Panel3)
        Me.tabPago.Controls.Add(Me.txtComentario)
        Me.tabPago.Controls.Add(Me.lbComentario)
        Me.tabPago.Location = New System.Drawing.Point(4, 22)
        Me.tabPago.Name = "tabPago"
        Me.tabPago.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPago.Size = New System.Drawing.Size(777, 404)
        Me.tabPago.TabIndex = 3
        Me.tabPago.Text = "PAGO"
        Me.tabPago.UseVisualStyleBackColor = True
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.Silver
        Me.Panel12.Controls.Add(Me.btnAgregar)
        Me.Panel12.Controls.Add(Me.Label3)
        Me.Panel12.Controls.Add(Me.txtTotalPropina)
        Me.Panel12.Controls.Add(Me.Label2)
        Me.Panel12.Controls.Add(Me.txtImportePropina)
        Me.Panel12.Controls.Add(Me.txtPropinaPor)
        Me.Panel12.Controls.Add(Me.chkPropina)
        Me.Panel12.Location = New System.Drawing.Point(456, 296)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(282, 108)
        Me.Panel12.TabIndex = 61
        '
        'btnAgregar
        '
        Me.btnAgregar.BackColor = System.Drawing.Color.DodgerBlue
        Me.btnAgregar.Location = New System.Drawing.Point(199, 65)
        Me.btnAgregar.Name = "btnAgregar"
        Me.btnAgregar.Size = New System.Drawing.Size(75, 37)
        Me.btnAgregar.TabIndex = 79
        Me.btnAgregar.Text = "Agregar"
        Me.btnAgregar.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(11, 65)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(36, 13)
        Me.Label3.TabIndex = 78
        Me.Label3.Text = "Total"
        '
        'txtTotalPropina
        '
        Me.txtTotalPropina.Enabled = False
        Me.txtTotalPropina.Location = New System.Drawing.Point(120, 62)
        Me.txtTotalPropina.Name = "txtTotalPropina"
        Me.txtTotalPropina.Size = New System.Drawing.Size(64, 20)
        Me.txtTotalPropina.TabIndex = 77
        Me.txtTotalPropina.Text = "0"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(11, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 13)
        Me.Label2.TabIndex = 76
        Me.Label2.Text = "Importe Propina"
        '
        'txtImportePropina
        '
        Me.txtImportePropina.Location = New System.Drawing.Point(120, 35)
        Me.txtImportePropina.Name = "txtImportePropina"
        Me.txtImportePropina.Size = New System.Drawing.Size(64, 20)
        Me.txtImportePropina.TabIndex = 75
        Me.txtImportePropina.Text = "0"
        '
        'txtPropinaPor
        '
        Me.txtPropinaPor.Location = New System.Drawing.Point(120, 7)
        Me.txtPropinaPor.Name = "txtPropinaPor"
        Me.txtPropinaPor.Size = New System.Drawing.Size(64, 20)
        Me.txtPropinaPor.TabIndex = 74
        Me.txtPropinaPor.Text = "0"
        '
        'chkPropina
        '
        Me.chkPropina.AutoSize = True
        Me.chkPropina.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPropina.ForeColor = System.Drawing.Color.White
        Me.chkPropina.Location = New System.Drawing.Point(8, 9)
        Me.chkPropina.Name = "chkPropina"
        Me.chkPropina.Size = New System.Drawing.Size(82, 17)
        Me.chkPropina.TabIndex = 73
        Me.chkPropina.Text = "Propina %"
        Me.chkPropina.UseVisualStyleBackColor = True
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.DarkOrange
        Me.Panel11.Controls.Add(Me.txtDescuento)
        Me.Panel11.Controls.Add(Me.lbTipoCambio)
        Me.Panel11.Controls.Add(Me.lbDescuento)
        Me.Panel11.Controls.Add(Me.cboTipoCambio)
        Me.Panel11.Controls.Add(Me.cboMotivoDescuento)
        Me.Panel11.Controls.Add(Me.lbMoneda)
        Me.Panel11.Controls.Add(Me.lbMotivoDescuento)
        Me.Panel11.Controls.Add(Me.cboMoneda)
        Me.Panel11.Location = New System.Drawing.Point(42, 162)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(355, 128)
        Me.Panel11.TabIndex = 60
        '
        'txtDescuento
        '
        Me.txtDescuento.Location = New System.Drawing.Point(131, 8)
        Me.txtDescuento.Name = "txtDescuento"
        Me.txtDescuento.Size = New System.Drawing.Size(141, 20)
        Me.txtDescuento.TabIndex = 41
        '
        'lbTipoCambio
        '
        Me.lbTipoCambio.AutoSize = True
        Me.lbTipoCambio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTipoCambio.ForeColor = System.Drawing.Color.White
        Me.lbTipoCambio.Location = New System.Drawing.Point(17, 100)
        Me.lbTipoCambio.Name = "lbTipoCambio"
        Me.lbTipoCambio.Size = New System.Drawing.Size(95, 13)
        Me.lbTipoCambio.TabIndex = 53
        Me.lbTipoCambio.Text = "Tipo de Cambio"
        '
        'lbDescuento
        '
        Me.lbDescuento.AutoSize = True
        Me.lbDescuento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbDescuento.ForeColor = System.Drawing.Color.White
        Me.lbDescuento.Location = New System.Drawing.Point(26, 11)
        Me.lbDescuento.Name = "lbDescuento"
        Me.lbDescuento.Size = New System.Drawing.Size(89, 13)
        Me.lbDescuento.TabIndex = 46
        Me.lbDescuento.Text = "Descuento (%)"
        '
        'cboTipoCambio
        '
        Me.cboTipoCambio.FormattingEnabled = True
        Me.cboTipoCambio.Items.AddRange(New Object() {"1"})
        Me.cboTipoCambio.Location = New System.Drawing.Point(131, 97)
        Me.cboTipoCambio.Name = "cboTipoCambio"
        Me.cboTipoCambio.Size = New System.Drawing.Size(141, 21)
        Me.cboTipoCambio.TabIndex = 5
        '
        'cboMotivoDescuento
        '
        Me.cboMotivoDescuento.FormattingEnabled = True
        Me.cboMotivoDescuento.Items.AddRange(New Object() {"N/A", "PAGO EN EFECTIVO"})
        Me.cboMotivoDescuento.Location = New System.Drawing.Point(131, 34)
        Me.cboMotivoDescuento.Name = "cboMotivoDescuento"
        Me.cboMotivoDescuento.Size = New System.Drawing.Size(208, 21)
        Me.cboMotivoDescuento.TabIndex = 3
        '
        'lbMoneda
        '
        Me.lbMoneda.AutoSize = True
        Me.lbMoneda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbMoneda.ForeColor = System.Drawing.Color.White
        Me.lbMoneda.Location = New System.Drawing.Point(60, 73)
        Me.lbMoneda.Name = "lbMoneda"
        Me.lbMoneda.Size = New System.Drawing.Size(52, 13)
        Me.lbMoneda.TabIndex = 51
        Me.lbMoneda.Text = "Moneda"
        '
        'lbMotivoDescuento
        '
        Me.lbMotivoDescuento.AutoSize = True
        Me.lbMotivoDescuento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbMotivoDescuento.ForeColor = System.Drawing.Color.White
        Me.lbMotivoDescuento.Location = New System.Drawing.Point(5, 37)
        Me.lbMotivoDescuento.Name = "lbMotivoDescuento"
        Me.lbMotivoDescuento.Size = New System.Drawing.Size(110, 13)
        Me.lbMotivoDescuento.TabIndex = 48
        Me.lbMotivoDescuento.Text = "Motivo Descuento"
        '
        'cboMoneda
        '
        Me.cboMoneda.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMoneda.FormattingEnabled = True
        Me.cboMoneda.Items.AddRange(New Object() {"AED Dirham de los Emiratos Árabes Unidos", "AFN Afgani afgano", "ALL Lek albanés", "AMD Dram armenio", "ANG Florín antillano neerlandés", "AOA Kwanza angoleño", "ARS Peso argentino", "AUD Dólar australiano", "AWG Florín arubeño", "AZN Manat azerbaiyano", "BAM Marco convertible de Bosnia-Herzegovina", "BBD Dólar de Barbados", "BDT Taka de Bangladés", "BGN Lev búlgaro", "BHD Dinar bahreiní", "BIF Franco burundés", "BMD Dólar de Bermuda", "BND Dólar de Brunéi", "BOB Boliviano", "BOV Mvdol boliviano (código de fondos)", "BRL Real brasileño", "BSD Dólar bahameño", "BTN Ngultrum de Bután", "BWP Pula de Botsuana", "BYR Rublo bielorruso", "BZD Dólar de Belice", "CAD Dólar canadiense", "CDF Franco congoleño, o congolés", "CHF Franco suizo", "CLF Unidades de fomento chilenas (código de fondos)", "CLP Peso chileno", "CNY Yuan chino", "COP Peso colombiano", "COU Unidad de valor real colombiana (añadida al COP)", "CRC Colón costarricense", "CSD Dinar serbio (Reemplazado por RSD el 25 de octubre de 2006)", "CUP Peso cubano", "CUC Peso cubano convertible", "CVE Escudo caboverdiano", "CZK Koruna checa", "DJF Franco yibutiano", "DKK Corona danesa", "DOP Peso dominicano", "DZD Dinar argelino", "EGP Libra egipcia", "ERN Nakfa eritreo", "ETB Birr etíope", "EUR Euro", "FJD Dólar fiyiano", "FKP Libra malvinense", "GBP Libra esterlina (libra de Gran Bretaña)", "GEL Lari georgiano", "GHS Cedi ghanés", "GIP Libra de Gibraltar", "GMD Dalasi gambiano", "GNF Franco guineano", "GTQ Quetzal guatemalteco", "GYD Dólar guyanés", "HKD Dólar de Hong Kong", "HNL Lempira hondureño", "HRK Kuna croata", "HTG Gourde haitiano", "HUF Forint húngaro", "IDR Rupiah indonesia", "ILS Nuevo shéquel israelí", "INR Rupia india", "IQD Dinar iraquí", "IRR Rial iraní", "ISK Króna islandesa", "JMD Dólar jamaicano", "JOD Dinar jordano", "JPY Yen japonés", "KES Chelín keniata", "KGS Som kirguís (de Kirguistán)", "KHR Riel camboyano", "KMF Franco comoriano (de Comoras)", "KPW Won norcoreano", "KRW Won surcoreano", "KWD Dinar kuwaití", "KYD Dólar caimano (de Islas Caimán)", "KZT Tenge kazajo", "LAK Kip lao", "LBP Libra libanesa", "LKR Rupia de Sri Lanka", "LRD Dólar liberiano", "LSL Loti lesotense", "LTL Litas lituano", "LVL Lat letón", "LYD Dinar libio", "MAD Dirham marroquí", "MDL Leu moldavo", "MGA Ariary malgache", "MKD Denar macedonio", "MMK Kyat birmano", "MNT Tughrik mongol", "MOP Pataca de Macao", "MRO Ouguiya mauritana", "MUR Rupia mauricia", "MVR Rufiyaa maldiva", "MWK Kwacha malauí", "MXN Peso mexicano", "MXV Unidad de Inversión (UDI) mexicana (código de fondos)", "MYR Ringgit malayo", "MZN Metical mozambiqueño", "NAD Dólar namibio", "NGN Naira nigeriana", "NIO Córdoba nicaragüense", "NOK Corona noruega", "NPR Rupia nepalesa", "NZD Dólar neozelandés", "OMR Rial omaní", "PAB Balboa panameña", "PEN Nuevo sol peruano", "PGK Kina de Papúa Nueva Guinea", "PHP Peso filipino", "PKR Rupia pakistaní", "PLN zloty polaco", "PYG Guaraní paraguayo", "QAR Rial qatarí", "RON Leu rumano", "RUB Rublo ruso", "RWF Franco ruandés", "SAR Riyal saudí", "SBD Dólar de las Islas Salomón", "SCR Rupia de Seychelles", "SDG Dinar sudanés", "SEK Corona sueca", "SGD Dólar de Singapur", "SHP Libra de Santa Helena", "SLL Leone de Sierra Leona", "SOS Chelín somalí", "SRD Dólar surinamés", "STD Dobra de Santo Tomé y Príncipe", "SYP Libra siria", "SZL Lilangeni suazi", "THB Baht tailandés", "TJS Somoni tayik (de Tayikistán)", "TMT Manat turcomano", "TND Dinar tunecino", "TOP Pa'anga tongano", "TRY Lira turca", "TTD Dólar de Trinidad y Tobago", "TWD Dólar taiwanés", "TZS Chelín tanzano", "UAH Grivna ucraniana", "UGX Chelín ugandés", "USD Dólar estadounidense", "USN Dólar estadounidense (Siguiente día) (código de fondos)", "USS Dólar estadounidense (Mismo día) (código de fondos)", "UYU Peso uruguayo", "UZS Som uzbeko", "VEF Bolívar fuerte venezolano", "VND Dong vietnamita", "VUV Vatu vanuatense", "WST Tala samoana", "XAF Franco CFA de África Central", "XAG Onza de plata", "XAU Onza de oro", "XBA European Composite Unit (EURCO) (unidad del mercado de bonos)", "XBB European Monetary Unit (E.M.U.-6) (unidad del mercado de bonos)", "XBC European Unit of Account 9 (E.U.A.-9) (unidad del mercado de bonos)", "XBD European Unit of Account 17 (E.U.A.-17) (unidad del mercado de bonos)", "XCD Dólar del Caribe Oriental", "XDR Derechos Especiales de Giro (FMI)", "XFO Franco de oro (Special settlement currency)", "XFU Franco UIC (Special settlement currency)", "XOF Franco CFA de África Occidental", "XPD Onza de paladio", "XPF Franco CFP", "XPT Onza de platino", "XTS Reservado para pruebas", "XXX Sin divisa", "YER Rial yemení (de Yemen)", "ZAR Rand sudafricano", "ZMW Kwacha zambiano", "ZWL Dólar zimbabuense"})
        Me.cboMoneda.Location = New System.Drawing.Point(131, 70)
        Me.cboMoneda.Name = "cboMoneda"
        Me.cboMoneda.Size = New System.Drawing.Size(141, 21)
        Me.cboMoneda.TabIndex = 4
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.RoyalBlue
        Me.Panel10.Controls.Add(Me.chkIsrRetenido)
        Me.Panel10.Controls.Add(Me.chkIeps)
        Me.Panel10.Controls.Add(Me.chkIva)
        Me.Panel10.Controls.Add(Me.txtIepsPorsentaje)
        Me.Panel10.Controls.Add(Me.txtIvaPorsentaje)
        Me.Panel10.Controls.Add(Me.chkIvaRetenido)
        Me.Panel10.Controls.Add(Me.cboIvaRetenido)
        Me.Panel10.Location = New System.Drawing.Point(42, 296)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(355, 108)
        Me.Panel10.TabIndex = 59
        '
        'chkIsrRetenido
        '
        Me.chkIsrRetenido.AutoSize = True
        Me.chkIsrRetenido.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIsrRetenido.ForeColor = System.Drawing.Color.White
        Me.chkIsrRetenido.Location = New System.Drawing.Point(15, 86)
        Me.chkIsrRetenido.Name = "chkIsrRetenido"
        Me.chkIsrRetenido.Size = New System.Drawing.Size(137, 17)
        Me.chkIsrRetenido.TabIndex = 71
        Me.chkIsrRetenido.Text = "ISR Retenido - 10%"
        Me.chkIsrRetenido.UseVisualStyleBackColor = True
        '
        'chkIeps
        '
        Me.chkIeps.AutoSize = True
        Me.chkIeps.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIeps.ForeColor = System.Drawing.Color.White
        Me.chkIeps.Location = New System.Drawing.Point(14, 62)
        Me.chkIeps.Name = "chkIeps"
        Me.chkIeps.Size = New System.Drawing.Size(67, 17)
        Me.chkIeps.TabIndex = 67
        Me.chkIeps.Text = "IEPS %"
        Me.chkIeps.UseVisualStyleBackColor = True
        '
        'chkIva
        '
        Me.chkIva.AutoSize = True
        Me.chkIva.Checked = True
        Me.chkIva.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIva.ForeColor = System.Drawing.Color.White
        Me.chkIva.Location = New System.Drawing.Point(15, 6)
        Me.chkIva.Name = "chkIva"
        Me.chkIva.Size = New System.Drawing.Size(59, 17)
        Me.chkIva.TabIndex = 72
        Me.chkIva.Text = "IVA %"
        Me.chkIva.UseVisualStyleBackColor = True
        '
        'txtIepsPorsentaje
        '
        Me.txtIepsPorsentaje.Enabled = False
        Me.txtIepsPorsentaje.Location = New System.Drawing.Point(131, 60)
        Me.txtIepsPorsentaje.Name = "txtIepsPorsentaje"
        Me.txtIepsPorsentaje.Size = New System.Drawing.Size(64, 20)
        Me.txtIepsPorsentaje.TabIndex = 65
        Me.txtIepsPorsentaje.Text = "0"
        '
        'txtIvaPorsentaje
        '
        Me.txtIvaPorsentaje.Location = New System.Drawing.Point(131, 6)
        Me.txtIvaPorsentaje.Name = "txtIvaPorsentaje"
        Me.txtIvaPorsentaje.Size = New System.Drawing.Size(97, 20)
        Me.txtIvaPorsentaje.TabIndex = 63
        Me.txtIvaPorsentaje.Text = "16"
        '
        'chkIvaRetenido
        '
        Me.chkIvaRetenido.AutoSize = True
        Me.chkIvaRetenido.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIvaRetenido.ForeColor = System.Drawing.Color.White
        Me.chkIvaRetenido.Location = New System.Drawing.Point(14, 35)
        Me.chkIvaRetenido.Name = "chkIvaRetenido"
        Me.chkIvaRetenido.Size = New System.Drawing.Size(101, 17)
        Me.chkIvaRetenido.TabIndex = 69
        Me.chkIvaRetenido.Text = "IVA Retenido"
        Me.chkIvaRetenido.UseVisualStyleBackColor = True
        '
        'cboIvaRetenido
        '
        Me.cboIvaRetenido.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboIvaRetenido.FormattingEnabled = True
        Me.cboIvaRetenido.Items.AddRange(New Object() {"Arrendamiento y Honorarios", "Fletes 4%"})
        Me.cboIvaRetenido.Location = New System.Drawing.Point(131, 33)
        Me.cboIvaRetenido.Name = "cboIvaRetenido"
        Me.cboIvaRetenido.Size = New System.Drawing.Size(141, 21)
        Me.cboIvaRetenido.TabIndex = 70
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.Crimson
        Me.Panel9.Controls.Add(Me.txtDiasCredito)
        Me.Panel9.Controls.Add(Me.lbDiasCredito)
        Me.Panel9.Controls.Add(Me.dtFechaVencimiento)
        Me.Panel9.Controls.Add(Me.lbFechaVencimiento)
        Me.Panel9.Location = New System.Drawing.Point(456, 60)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(282, 73)
        Me.Panel9.TabIndex = 58
        '
        'txtDiasCredito
        '
        Me.txtDiasCredito.Location = New System.Drawing.Point(124, 12)
        Me.txtDiasCredito.MaxLength = 200
        Me.txtDiasCredito.Multiline = True
        Me.txtDiasCredito.Name = "txtDiasCredito"
        Me.txtDiasCredito.Size = New System.Drawing.Size(141, 20)
        Me.txtDiasCredito.TabIndex = 58
        '
        'lbDiasCredito
        '
        Me.lbDiasCredito.AutoSize = True
        Me.lbDiasCredito.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbDiasCredito.ForeColor = System.Drawing.Color.White
        Me.lbDiasCredito.Location = New System.Drawing.Point(11, 15)
        Me.lbDiasCredito.Name = "lbDiasCredito"
        Me.lbDiasCredito.Size = New System.Drawing.Size(94, 13)
        Me.lbDiasCredito.TabIndex = 59
        Me.lbDiasCredito.Text = "Dias de Credito"
        '
        'dtFechaVencimiento
        '
        Me.dtFechaVencimiento.Enabled = False
        Me.dtFechaVencimiento.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtFechaVencimiento.Location = New System.Drawing.Point(124, 38)
        Me.dtFechaVencimiento.Name = "dtFechaVencimiento"
        Me.dtFechaVencimiento.Size = New System.Drawing.Size(141, 20)
        Me.dtFechaVencimiento.TabIndex = 60
        '
        'lbFechaVencimiento
        '
        Me.lbFechaVencimiento.AutoSize = True
        Me.lbFechaVencimiento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbFechaVencimiento.ForeColor = System.Drawing.Color.White
        Me.lbFechaVencimiento.Location = New System.Drawing.Point(32, 44)
        Me.lbFechaVencimiento.Name = "lbFechaVencimiento"
        Me.lbFechaVencimiento.Size = New System.Drawing.Size(76, 13)
        Me.lbFechaVencimiento.TabIndex = 61
        Me.lbFechaVencimiento.Text = "Vencimiento"
        '
        'ptrPago
        '
        Me.ptrPago.Image = My.Resources.Resources.pagos
        Me.ptrPago.Location = New System.Drawing.Point(403, 139)
        Me.ptrPago.Name = "ptrPago"
        Me.ptrPago.Size = New System.Drawing.Size(174, 151)
        Me.ptrPago.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ptrPago.TabIndex = 53
        Me.ptrPago.TabStop = False
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.YellowGreen
        Me.Panel6.Controls.Add(Me.lbRetenciones)
        Me.Panel6.Controls.Add(Me.txtRetenciones)
        Me.Panel6.Controls.Add(Me.txtImporte)
        Me.Panel6.Controls.Add(Me.lbImpuestos)
        Me.Panel6.Controls.Add(Me.Label1)
        Me.Panel6.Controls.Add(Me.txtImpuestos)
        Me.Panel6.Controls.Add(Me.lbDescuentos)
        Me.Panel6.Controls.Add(Me.txtDescuentos)
        Me.Panel6.Controls.Add(Me.lbSubTotal)
        Me.Panel6.Controls.Add(Me.txtSubTotal)
        Me.Panel6.Controls.Add(Me.cboTipoComprobante)
        Me.Panel6.Controls.Add(Me.lbTipoComprobante)
        Me.Panel6.Location = New System.Drawing.Point(42, 6)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(697, 48)
        Me.Panel6.TabIndex = 52
        '
        'lbRetenciones
        '
        Me.lbRetenciones.AutoSize = True
        Me.lbRetenciones.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbRetenciones.ForeColor = System.Drawing.Color.Black
        Me.lbRetenciones.Location = New System.Drawing.Point(499, 3)
        Me.lbRetenciones.Name = "lbRetenciones"
        Me.lbRetenciones.Size = New System.Drawing.Size(104, 16)
        Me.lbRetenciones.TabIndex = 97
        Me.lbRetenciones.Text = "- Retenciones"
        '
        'txtRetenciones
        '
        Me.txtRetenciones.Enabled = False
        Me.txtRetenciones.Location = New System.Drawing.Point(502, 23)
        Me.txtRetenciones.Name = "txtRetenciones"
        Me.txtRetenciones.Size = New System.Drawing.Size(98, 20)
        Me.txtRetenciones.TabIndex = 98
        '
        'txtImporte
        '
        Me.txtImporte.Enabled = False
        Me.txtImporte.Location = New System.Drawing.Point(606, 23)
        Me.txtImporte.Name = "txtImporte"
        Me.txtImporte.Size = New System.Drawing.Size(82, 20)
        Me.txtImporte.TabIndex = 96
        '
        'lbImpuestos
        '
        Me.lbImpuestos.AutoSize = True
        Me.lbImpuestos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbImpuestos.ForeColor = System.Drawing.Color.Black
        Me.lbImpuestos.Location = New System.Drawing.Point(411, 3)
        Me.lbImpuestos.Name = "lbImpuestos"
        Me.lbImpuestos.Size = New System.Drawing.Size(87, 16)
        Me.lbImpuestos.TabIndex = 94
        Me.lbImpuestos.Text = "+Impuestos"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(619, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 16)
        Me.Label1.TabIndex = 91
        Me.Label1.Text = "Importe"
        '
        'txtImpuestos
        '
        Me.txtImpuestos.Enabled = False
        Me.txtImpuestos.Location = New System.Drawing.Point(414, 23)
        Me.txtImpuestos.Name = "txtImpuestos"
        Me.txtImpuestos.Size = New System.Drawing.Size(82, 20)
        Me.txtImpuestos.TabIndex = 95
        '
        'lbDescuentos
        '
        Me.lbDescuentos.AutoSize = True
        Me.lbDescuentos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbDescuentos.ForeColor = System.Drawing.Color.Black
        Me.lbDescuentos.Location = New System.Drawing.Point(321, 3)
        Me.lbDescuentos.Name = "lbDescuentos"
        Me.lbDescuentos.Size = New System.Drawing.Size(91, 16)
        Me.lbDescuentos.TabIndex = 92
        Me.lbDescuentos.Text = "- Descuento"
        '
        'txtDescuentos
        '
        Me.txtDescuentos.Enabled = False
        Me.txtDescuentos.Location = New System.Drawing.Point(326, 23)
        Me.txtDescuentos.Name = "txtDescuentos"
        Me.txtDescuentos.Size = New System.Drawing.Size(82, 20)
        Me.txtDescuentos.TabIndex = 93
        '
        'lbSubTotal
        '
        Me.lbSubTotal.AutoSize = True
        Me.lbSubTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbSubTotal.ForeColor = System.Drawing.Color.Black
        Me.lbSubTotal.Location = New System.Drawing.Point(240, 3)
        Me.lbSubTotal.Name = "lbSubTotal"
        Me.lbSubTotal.Size = New System.Drawing.Size(75, 16)
        Me.lbSubTotal.TabIndex = 84
        Me.lbSubTotal.Text = "Sub Total"
        '
        'txtSubTotal
        '
        Me.txtSubTotal.Enabled = False
        Me.txtSubTotal.Location = New System.Drawing.Point(238, 23)
        Me.txtSubTotal.Name = "txtSubTotal"
        Me.txtSubTotal.Size = New System.Drawing.Size(82, 20)
        Me.txtSubTotal.TabIndex = 85
        '
        'cboTipoComprobante
        '
        Me.cboTipoComprobante.Enabled = False
        Me.cboTipoComprobante.FormattingEnabled = True
        Me.cboTipoComprobante.Items.AddRange(New Object() {"egreso", "ingreso", "traslado"})
        Me.cboTipoComprobante.Location = New System.Drawing.Point(15, 22)
        Me.cboTipoComprobante.Name = "cboTipoComprobante"
        Me.cboTipoComprobante.Size = New System.Drawing.Size(106, 21)
        Me.cboTipoComprobante.TabIndex = 54
        '
        'lbTipoComprobante
        '
        Me.lbTipoComprobante.AutoSize = True
        Me.lbTipoComprobante.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTipoComprobante.ForeColor = System.Drawing.Color.White
        Me.lbTipoComprobante.Location = New System.Drawing.Point(9, 6)
        Me.lbTipoComprobante.Name = "lbTipoComprobante"
        Me.lbTipoComprobante.Size = New System.Drawing.Size(128, 13)
        Me.lbTipoComprobante.TabIndex = 55
        Me.lbTipoComprobante.Text = "Tipo de Comprobante"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.DarkSlateBlue
        Me.Panel3.Controls.Add(Me.lbCuenta)
        Me.Panel3.Controls.Add(Me.lbFormaPago)
        Me.Panel3.Controls.Add(Me.txtNoCuenta)
        Me.Panel3.Controls.Add(Me.cboFormaPago)
        Me.Panel3.Controls.Add(Me.cboMetodoPago)
        Me.Panel3.Controls.Add(Me.lbMetodoPago)
        Me.Panel3.Location = New System.Drawing.Point(42, 60)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(355, 98)
        Me.Panel3.TabIndex = 50
        '
        'lbCuenta
        '
        Me.lbCuenta.AutoSize = True
        Me.lbCuenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCuenta.ForeColor = System.Drawing.Color.White
        Me.lbCuenta.Location = New System.Drawing.Point(59, 71)
        Me.lbCuenta.Name = "lbCuenta"
        Me.lbCuenta.Size = New System.Drawing.Size(47, 13)
        Me.lbCuenta.TabIndex = 62
        Me.lbCuenta.Text = "Cuenta"
        '
        'lbFormaPago
        '
        Me.lbFormaPago.AutoSize = True
        Me.lbFormaPago.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbFormaPago.ForeColor = System.Drawing.Color.White
        Me.lbFormaPago.Location = New System.Drawing.Point(11, 10)
        Me.lbFormaPago.Name = "lbFormaPago"
        Me.lbFormaPago.Size = New System.Drawing.Size(92, 13)
        Me.lbFormaPago.TabIndex = 43
        Me.lbFormaPago.Text = "Forma de Pago"
        '
        'txtNoCuenta
        '
        Me.txtNoCuenta.Location = New System.Drawing.Point(112, 68)
        Me.txtNoCuenta.Name = "txtNoCuenta"
        Me.txtNoCuenta.Size = New System.Drawing.Size(141, 20)
        Me.txtNoCuenta.TabIndex = 2
        '
        'cboFormaPago
        '
        Me.cboFormaPago.FormattingEnabled = True
        Me.cboFormaPago.Items.AddRange(New Object() {"PAGO EN UNA SOLA EXHIBICION", "PAGO EN PARCIALIDADES"})
        Me.cboFormaPago.Location = New System.Drawing.Point(112, 7)
        Me.cboFormaPago.Name = "cboFormaPago"
        Me.cboFormaPago.Size = New System.Drawing.Size(227, 21)
        Me.cboFormaPago.TabIndex = 0
        '
        'cboMetodoPago
        '
        Me.cboMetodoPago.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMetodoPago.FormattingEnabled = True
        Me.cboMetodoPago.Items.AddRange(New Object() {"01 Efectivo", "02 Cheque nominativo", "03 Transferencia electronica de fondos", "04 Tarjeta de Crédito", "05 Monedero electrónico", "06 Dinero electrónico", "08 Vales de despensa", "28 Tarjeta de débito", "29 Tarjeta de servicio", "99 Otros"})
        Me.cboMetodoPago.Location = New System.Drawing.Point(112, 41)
        Me.cboMetodoPago.Name = "cboMetodoPago"
        Me.cboMetodoPago.Size = New System.Drawing.Size(227, 21)
        Me.cboMetodoPago.TabIndex = 1
        '
        'lbMetodoPago
        '
        Me.lbMetodoPago.AutoSize = True
        Me.lbMetodoPago.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbMetodoPago.ForeColor = System.Drawing.Color.White
        Me.lbMetodoPago.Location = New System.Drawing.Point(6, 44)
        Me.lbMetodoPago.Name = "lbMetodoPago"
        Me.lbMetodoPago.Size = New System.Drawing.Size(100, 13)
        Me.lbMetodoPago.TabIndex = 45
        Me.lbMetodoPago.Text = "Metodo de Pago"
        '
        'txtComentario
        '
        Me.txtComentario.Location = New System.Drawing.Point(592, 162)
        Me.txtComentario.MaxLength = 500
        Me.txtComentario.Multiline = True
        Me.txtComentario.Name = "txtComentario"
        Me.txtComentario.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtComentario.Size = New System.Drawing.Size(146, 128)
        Me.txtComentario.TabIndex = 56
        '
        'lbComentario
        '
        Me.lbComentario.AutoSize = True
        Me.lbComentario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbComentario.ForeColor = System.Drawing.Color.Black
        Me.lbComentario.Location = New System.Drawing.Point(636, 145)
        Me.lbComentario.Name = "lbComentario"
        Me.lbComentario.Size = New System.Drawing.Size(70, 13)
        Me.lbComentario.TabIndex = 57
        Me.lbComentario.Text = "Comentario"
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        '
        'btnNuevoCliente
        '
        Me.btnNuevoCliente.BackColor = System.Drawing.Color.SteelBlue
        Me.btnNuevoCliente.Location = New System.Drawing.Point(615, 6)
        Me.btnNuevoCliente.Name = "btnNuevoCliente"
        Me.btnNuevoCliente.Size = New System.Drawing.Size(75, 29)
        Me.btnNuevoCliente.TabIndex = 29
        Me.btnNuevoCliente.Text = "Nuevo"
        Me.btnNuevoCliente.UseVisualStyleBackColor = False
        '
        'frmFacturacion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 435)
        Me.Controls.Add(Me.tabFacturacion)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(806, 463)
        Me.Name = "frmFacturacion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Facturacion"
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
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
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
        Me.TabComplementos.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        CType(Me.dgvComplementos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabPago.ResumeLayout(False)
        Me.tabPago.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        CType(Me.ptrPago, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lbPersona As System.Windows.Forms.Label
    Friend WithEvents lbAgregar As System.Windows.Forms.Label
    Friend WithEvents btnNuevoCliente As System.Windows.Forms.Button
End Class
