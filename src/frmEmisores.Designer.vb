<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEmisores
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEmisores))
        Me.lbId = New System.Windows.Forms.Label()
        Me.txtId = New System.Windows.Forms.TextBox()
        Me.lbNombre = New System.Windows.Forms.Label()
        Me.cboNombre = New System.Windows.Forms.ComboBox()
        Me.lbCampo = New System.Windows.Forms.Label()
        Me.txtCampo = New System.Windows.Forms.TextBox()
        Me.pnlDatos = New System.Windows.Forms.Panel()
        Me.lbRfc = New System.Windows.Forms.Label()
        Me.txtRfc = New System.Windows.Forms.TextBox()
        Me.lbCalle = New System.Windows.Forms.Label()
        Me.txtCalle = New System.Windows.Forms.TextBox()
        Me.lbNoExt = New System.Windows.Forms.Label()
        Me.txtNoExtEmisor = New System.Windows.Forms.TextBox()
        Me.lbNoInteriorEmisor = New System.Windows.Forms.Label()
        Me.txtNoInteriorEmisor = New System.Windows.Forms.TextBox()
        Me.lbColonia = New System.Windows.Forms.Label()
        Me.txtColonia = New System.Windows.Forms.TextBox()
        Me.lbLocalidad = New System.Windows.Forms.Label()
        Me.txtLocalidad = New System.Windows.Forms.TextBox()
        Me.lbMunicipio = New System.Windows.Forms.Label()
        Me.txtMunicipio = New System.Windows.Forms.TextBox()
        Me.lbEstado = New System.Windows.Forms.Label()
        Me.txtEstado = New System.Windows.Forms.TextBox()
        Me.lbPais = New System.Windows.Forms.Label()
        Me.txtPais = New System.Windows.Forms.TextBox()
        Me.lbCp = New System.Windows.Forms.Label()
        Me.txtCp = New System.Windows.Forms.TextBox()
        Me.lbRegimen = New System.Windows.Forms.Label()
        Me.cboRegimen = New System.Windows.Forms.ComboBox()
        Me.lbExpedicion = New System.Windows.Forms.Label()
        Me.txtExpedicion = New System.Windows.Forms.TextBox()
        Me.lbSerie = New System.Windows.Forms.Label()
        Me.txtSerie = New System.Windows.Forms.TextBox()
        Me.lbFolioIngreso = New System.Windows.Forms.Label()
        Me.txtFolioIngreso = New System.Windows.Forms.TextBox()
        Me.lbFolioEgreso = New System.Windows.Forms.Label()
        Me.txtFolioEgreso = New System.Windows.Forms.TextBox()
        Me.lbCert = New System.Windows.Forms.Label()
        Me.txtCert = New System.Windows.Forms.TextBox()
        Me.btnCert = New System.Windows.Forms.Button()
        Me.lbKey = New System.Windows.Forms.Label()
        Me.txtKey = New System.Windows.Forms.TextBox()
        Me.btnKey = New System.Windows.Forms.Button()
        Me.lbPass = New System.Windows.Forms.Label()
        Me.txtPass = New System.Windows.Forms.TextBox()
        Me.lbVigencia = New System.Windows.Forms.Label()
        Me.dtVigencia = New System.Windows.Forms.DateTimePicker()
        Me.lbLogo = New System.Windows.Forms.Label()
        Me.txtLogo = New System.Windows.Forms.TextBox()
        Me.btnLogo = New System.Windows.Forms.Button()
        Me.lbPlantilla = New System.Windows.Forms.Label()
        Me.cboPlantilla = New System.Windows.Forms.ComboBox()
        Me.lbEmail = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.lbHost = New System.Windows.Forms.Label()
        Me.txtHost = New System.Windows.Forms.TextBox()
        Me.lbPuerto = New System.Windows.Forms.Label()
        Me.txtPuerto = New System.Windows.Forms.TextBox()
        Me.lbPassMail = New System.Windows.Forms.Label()
        Me.txtPassMail = New System.Windows.Forms.TextBox()
        Me.chkSsl = New System.Windows.Forms.CheckBox()
        Me.lbTimbresAsignados = New System.Windows.Forms.Label()
        Me.txtTimbresAsignados = New System.Windows.Forms.TextBox()
        Me.btnNuevo = New System.Windows.Forms.Button()
        Me.btnGuardar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnModificar = New System.Windows.Forms.Button()
        Me.btnActualizar = New System.Windows.Forms.Button()
        Me.ofdArchivo = New System.Windows.Forms.OpenFileDialog()
        Me.pnlDatos.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbId
        '
        Me.lbId.AutoSize = True
        Me.lbId.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbId.Location = New System.Drawing.Point(9, 16)
        Me.lbId.Name = "lbId"
        Me.lbId.Size = New System.Drawing.Size(17, 13)
        Me.lbId.TabIndex = 30
        Me.lbId.Text = "ID"
        '
        'txtId
        '
        Me.txtId.BackColor = System.Drawing.Color.White
        Me.txtId.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtId.Enabled = False
        Me.txtId.Location = New System.Drawing.Point(35, 13)
        Me.txtId.Name = "txtId"
        Me.txtId.Size = New System.Drawing.Size(73, 20)
        Me.txtId.TabIndex = 31
        '
        'lbNombre
        '
        Me.lbNombre.AutoSize = True
        Me.lbNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNombre.Location = New System.Drawing.Point(133, 16)
        Me.lbNombre.Name = "lbNombre"
        Me.lbNombre.Size = New System.Drawing.Size(52, 13)
        Me.lbNombre.TabIndex = 32
        Me.lbNombre.Text = "Empresa"
        '
        'cboNombre
        '
        Me.cboNombre.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboNombre.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboNombre.BackColor = System.Drawing.Color.Gold
        Me.cboNombre.FormattingEnabled = True
        Me.cboNombre.Location = New System.Drawing.Point(192, 13)
        Me.cboNombre.Name = "cboNombre"
        Me.cboNombre.Size = New System.Drawing.Size(380, 21)
        Me.cboNombre.TabIndex = 0
        '
        'lbCampo
        '
        Me.lbCampo.AutoSize = True
        Me.lbCampo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCampo.ForeColor = System.Drawing.Color.DarkRed
        Me.lbCampo.Location = New System.Drawing.Point(860, 17)
        Me.lbCampo.Name = "lbCampo"
        Me.lbCampo.Size = New System.Drawing.Size(110, 13)
        Me.lbCampo.TabIndex = 33
        Me.lbCampo.Text = "Campo Obligatorio"
        '
        'txtCampo
        '
        Me.txtCampo.BackColor = System.Drawing.Color.Gold
        Me.txtCampo.Location = New System.Drawing.Point(978, 14)
        Me.txtCampo.Name = "txtCampo"
        Me.txtCampo.Size = New System.Drawing.Size(29, 20)
        Me.txtCampo.TabIndex = 34
        Me.txtCampo.TabStop = False
        '
        'pnlDatos
        '
        Me.pnlDatos.Controls.Add(Me.txtTimbresAsignados)
        Me.pnlDatos.Controls.Add(Me.lbTimbresAsignados)
        Me.pnlDatos.Controls.Add(Me.chkSsl)
        Me.pnlDatos.Controls.Add(Me.txtPassMail)
        Me.pnlDatos.Controls.Add(Me.lbPassMail)
        Me.pnlDatos.Controls.Add(Me.txtPuerto)
        Me.pnlDatos.Controls.Add(Me.lbPuerto)
        Me.pnlDatos.Controls.Add(Me.txtHost)
        Me.pnlDatos.Controls.Add(Me.lbHost)
        Me.pnlDatos.Controls.Add(Me.txtEmail)
        Me.pnlDatos.Controls.Add(Me.lbEmail)
        Me.pnlDatos.Controls.Add(Me.cboPlantilla)
        Me.pnlDatos.Controls.Add(Me.lbPlantilla)
        Me.pnlDatos.Controls.Add(Me.btnLogo)
        Me.pnlDatos.Controls.Add(Me.txtLogo)
        Me.pnlDatos.Controls.Add(Me.lbLogo)
        Me.pnlDatos.Controls.Add(Me.dtVigencia)
        Me.pnlDatos.Controls.Add(Me.lbVigencia)
        Me.pnlDatos.Controls.Add(Me.txtPass)
        Me.pnlDatos.Controls.Add(Me.lbPass)
        Me.pnlDatos.Controls.Add(Me.btnKey)
        Me.pnlDatos.Controls.Add(Me.txtKey)
        Me.pnlDatos.Controls.Add(Me.lbKey)
        Me.pnlDatos.Controls.Add(Me.btnCert)
        Me.pnlDatos.Controls.Add(Me.txtCert)
        Me.pnlDatos.Controls.Add(Me.lbCert)
        Me.pnlDatos.Controls.Add(Me.txtFolioEgreso)
        Me.pnlDatos.Controls.Add(Me.lbFolioEgreso)
        Me.pnlDatos.Controls.Add(Me.txtFolioIngreso)
        Me.pnlDatos.Controls.Add(Me.lbFolioIngreso)
        Me.pnlDatos.Controls.Add(Me.txtSerie)
        Me.pnlDatos.Controls.Add(Me.lbSerie)
        Me.pnlDatos.Controls.Add(Me.txtExpedicion)
        Me.pnlDatos.Controls.Add(Me.lbExpedicion)
        Me.pnlDatos.Controls.Add(Me.cboRegimen)
        Me.pnlDatos.Controls.Add(Me.lbRegimen)
        Me.pnlDatos.Controls.Add(Me.txtCp)
        Me.pnlDatos.Controls.Add(Me.lbCp)
        Me.pnlDatos.Controls.Add(Me.txtPais)
        Me.pnlDatos.Controls.Add(Me.lbPais)
        Me.pnlDatos.Controls.Add(Me.txtEstado)
        Me.pnlDatos.Controls.Add(Me.lbEstado)
        Me.pnlDatos.Controls.Add(Me.txtMunicipio)
        Me.pnlDatos.Controls.Add(Me.lbMunicipio)
        Me.pnlDatos.Controls.Add(Me.txtLocalidad)
        Me.pnlDatos.Controls.Add(Me.lbLocalidad)
        Me.pnlDatos.Controls.Add(Me.txtColonia)
        Me.pnlDatos.Controls.Add(Me.lbColonia)
        Me.pnlDatos.Controls.Add(Me.txtNoInteriorEmisor)
        Me.pnlDatos.Controls.Add(Me.lbNoInteriorEmisor)
        Me.pnlDatos.Controls.Add(Me.txtNoExtEmisor)
        Me.pnlDatos.Controls.Add(Me.lbNoExt)
        Me.pnlDatos.Controls.Add(Me.txtCalle)
        Me.pnlDatos.Controls.Add(Me.lbCalle)
        Me.pnlDatos.Controls.Add(Me.txtRfc)
        Me.pnlDatos.Controls.Add(Me.lbRfc)
        Me.pnlDatos.Location = New System.Drawing.Point(0, 40)
        Me.pnlDatos.Name = "pnlDatos"
        Me.pnlDatos.Size = New System.Drawing.Size(965, 285)
        Me.pnlDatos.TabIndex = 1
        '
        'lbRfc
        '
        Me.lbRfc.AutoSize = True
        Me.lbRfc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbRfc.ForeColor = System.Drawing.Color.White
        Me.lbRfc.Location = New System.Drawing.Point(8, 11)
        Me.lbRfc.Name = "lbRfc"
        Me.lbRfc.Size = New System.Drawing.Size(24, 13)
        Me.lbRfc.TabIndex = 60
        Me.lbRfc.Text = "RFC"
        '
        'txtRfc
        '
        Me.txtRfc.BackColor = System.Drawing.Color.Gold
        Me.txtRfc.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRfc.Enabled = False
        Me.txtRfc.Location = New System.Drawing.Point(92, 8)
        Me.txtRfc.Name = "txtRfc"
        Me.txtRfc.Size = New System.Drawing.Size(201, 20)
        Me.txtRfc.TabIndex = 0
        '
        'lbCalle
        '
        Me.lbCalle.AutoSize = True
        Me.lbCalle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCalle.ForeColor = System.Drawing.Color.White
        Me.lbCalle.Location = New System.Drawing.Point(8, 38)
        Me.lbCalle.Name = "lbCalle"
        Me.lbCalle.Size = New System.Drawing.Size(38, 13)
        Me.lbCalle.TabIndex = 61
        Me.lbCalle.Text = "Calle"
        '
        'txtCalle
        '
        Me.txtCalle.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCalle.Enabled = False
        Me.txtCalle.Location = New System.Drawing.Point(92, 35)
        Me.txtCalle.Name = "txtCalle"
        Me.txtCalle.Size = New System.Drawing.Size(201, 20)
        Me.txtCalle.TabIndex = 1
        '
        'lbNoExt
        '
        Me.lbNoExt.AutoSize = True
        Me.lbNoExt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNoExt.ForeColor = System.Drawing.Color.White
        Me.lbNoExt.Location = New System.Drawing.Point(8, 65)
        Me.lbNoExt.Name = "lbNoExt"
        Me.lbNoExt.Size = New System.Drawing.Size(45, 13)
        Me.lbNoExt.TabIndex = 62
        Me.lbNoExt.Text = "No Ext"
        '
        'txtNoExtEmisor
        '
        Me.txtNoExtEmisor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNoExtEmisor.Enabled = False
        Me.txtNoExtEmisor.Location = New System.Drawing.Point(92, 62)
        Me.txtNoExtEmisor.Name = "txtNoExtEmisor"
        Me.txtNoExtEmisor.Size = New System.Drawing.Size(201, 20)
        Me.txtNoExtEmisor.TabIndex = 2
        '
        'lbNoInteriorEmisor
        '
        Me.lbNoInteriorEmisor.AutoSize = True
        Me.lbNoInteriorEmisor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNoInteriorEmisor.ForeColor = System.Drawing.Color.White
        Me.lbNoInteriorEmisor.Location = New System.Drawing.Point(8, 92)
        Me.lbNoInteriorEmisor.Name = "lbNoInteriorEmisor"
        Me.lbNoInteriorEmisor.Size = New System.Drawing.Size(45, 13)
        Me.lbNoInteriorEmisor.TabIndex = 63
        Me.lbNoInteriorEmisor.Text = "No Int"
        '
        'txtNoInteriorEmisor
        '
        Me.txtNoInteriorEmisor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNoInteriorEmisor.Enabled = False
        Me.txtNoInteriorEmisor.Location = New System.Drawing.Point(92, 89)
        Me.txtNoInteriorEmisor.Name = "txtNoInteriorEmisor"
        Me.txtNoInteriorEmisor.Size = New System.Drawing.Size(201, 20)
        Me.txtNoInteriorEmisor.TabIndex = 3
        '
        'lbColonia
        '
        Me.lbColonia.AutoSize = True
        Me.lbColonia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbColonia.ForeColor = System.Drawing.Color.White
        Me.lbColonia.Location = New System.Drawing.Point(8, 119)
        Me.lbColonia.Name = "lbColonia"
        Me.lbColonia.Size = New System.Drawing.Size(52, 13)
        Me.lbColonia.TabIndex = 64
        Me.lbColonia.Text = "Colonia"
        '
        'txtColonia
        '
        Me.txtColonia.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtColonia.Enabled = False
        Me.txtColonia.Location = New System.Drawing.Point(92, 116)
        Me.txtColonia.Name = "txtColonia"
        Me.txtColonia.Size = New System.Drawing.Size(201, 20)
        Me.txtColonia.TabIndex = 4
        '
        'lbLocalidad
        '
        Me.lbLocalidad.AutoSize = True
        Me.lbLocalidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbLocalidad.ForeColor = System.Drawing.Color.White
        Me.lbLocalidad.Location = New System.Drawing.Point(8, 146)
        Me.lbLocalidad.Name = "lbLocalidad"
        Me.lbLocalidad.Size = New System.Drawing.Size(66, 13)
        Me.lbLocalidad.TabIndex = 65
        Me.lbLocalidad.Text = "Localidad"
        '
        'txtLocalidad
        '
        Me.txtLocalidad.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtLocalidad.Enabled = False
        Me.txtLocalidad.Location = New System.Drawing.Point(92, 143)
        Me.txtLocalidad.Name = "txtLocalidad"
        Me.txtLocalidad.Size = New System.Drawing.Size(201, 20)
        Me.txtLocalidad.TabIndex = 5
        '
        'lbMunicipio
        '
        Me.lbMunicipio.AutoSize = True
        Me.lbMunicipio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbMunicipio.ForeColor = System.Drawing.Color.White
        Me.lbMunicipio.Location = New System.Drawing.Point(8, 173)
        Me.lbMunicipio.Name = "lbMunicipio"
        Me.lbMunicipio.Size = New System.Drawing.Size(66, 13)
        Me.lbMunicipio.TabIndex = 66
        Me.lbMunicipio.Text = "Municipio"
        '
        'txtMunicipio
        '
        Me.txtMunicipio.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMunicipio.Enabled = False
        Me.txtMunicipio.Location = New System.Drawing.Point(92, 170)
        Me.txtMunicipio.Name = "txtMunicipio"
        Me.txtMunicipio.Size = New System.Drawing.Size(201, 20)
        Me.txtMunicipio.TabIndex = 6
        '
        'lbEstado
        '
        Me.lbEstado.AutoSize = True
        Me.lbEstado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbEstado.ForeColor = System.Drawing.Color.White
        Me.lbEstado.Location = New System.Drawing.Point(8, 200)
        Me.lbEstado.Name = "lbEstado"
        Me.lbEstado.Size = New System.Drawing.Size(45, 13)
        Me.lbEstado.TabIndex = 67
        Me.lbEstado.Text = "Estado"
        '
        'txtEstado
        '
        Me.txtEstado.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtEstado.Enabled = False
        Me.txtEstado.Location = New System.Drawing.Point(92, 197)
        Me.txtEstado.Name = "txtEstado"
        Me.txtEstado.Size = New System.Drawing.Size(201, 20)
        Me.txtEstado.TabIndex = 7
        '
        'lbPais
        '
        Me.lbPais.AutoSize = True
        Me.lbPais.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPais.ForeColor = System.Drawing.Color.White
        Me.lbPais.Location = New System.Drawing.Point(8, 227)
        Me.lbPais.Name = "lbPais"
        Me.lbPais.Size = New System.Drawing.Size(31, 13)
        Me.lbPais.TabIndex = 68
        Me.lbPais.Text = "Pais"
        '
        'txtPais
        '
        Me.txtPais.BackColor = System.Drawing.Color.Gold
        Me.txtPais.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPais.Enabled = False
        Me.txtPais.Location = New System.Drawing.Point(92, 224)
        Me.txtPais.Name = "txtPais"
        Me.txtPais.Size = New System.Drawing.Size(201, 20)
        Me.txtPais.TabIndex = 8
        '
        'lbCp
        '
        Me.lbCp.AutoSize = True
        Me.lbCp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCp.ForeColor = System.Drawing.Color.White
        Me.lbCp.Location = New System.Drawing.Point(8, 254)
        Me.lbCp.Name = "lbCp"
        Me.lbCp.Size = New System.Drawing.Size(17, 13)
        Me.lbCp.TabIndex = 69
        Me.lbCp.Text = "CP"
        '
        'txtCp
        '
        Me.txtCp.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCp.Enabled = False
        Me.txtCp.Location = New System.Drawing.Point(92, 251)
        Me.txtCp.Name = "txtCp"
        Me.txtCp.Size = New System.Drawing.Size(201, 20)
        Me.txtCp.TabIndex = 9
        '
        'lbRegimen
        '
        Me.lbRegimen.AutoSize = True
        Me.lbRegimen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbRegimen.ForeColor = System.Drawing.Color.White
        Me.lbRegimen.Location = New System.Drawing.Point(310, 11)
        Me.lbRegimen.Name = "lbRegimen"
        Me.lbRegimen.Size = New System.Drawing.Size(52, 13)
        Me.lbRegimen.TabIndex = 70
        Me.lbRegimen.Text = "Regimen"
        '
        'cboRegimen
        '
        Me.cboRegimen.BackColor = System.Drawing.Color.Gold
        Me.cboRegimen.DropDownWidth = 480
        Me.cboRegimen.Enabled = False
        Me.cboRegimen.FormattingEnabled = True
        Me.cboRegimen.Items.AddRange(New Object() {"601 General de Ley Personas Morales", "603 Personas Morales con Fines no Lucrativos", "605 Sueldos y Salarios e Ingresos Asimilados a Salarios", "606 Arrendamiento", "607 Régimen de Enajenación o Adquisición de Bienes", "608 Demás ingresos", "610 Residentes en el Extranjero sin Establecimiento Permanente en México", "611 Ingresos por Dividendos (socios y accionistas)", "612 Personas Físicas con Actividades Empresariales y Profesionales", "614 Ingresos por intereses", "615 Régimen de los ingresos por obtención de premios", "616 Sin obligaciones fiscales", "620 Sociedades Cooperativas de Producción que optan por diferir sus ingresos", "621 Incorporación Fiscal", "622 Actividades Agrícolas, Ganaderas, Silvícolas y Pesqueras", "623 Opcional para Grupos de Sociedades", "624 Coordinados", "625 Régimen de las Actividades Empresariales con ingresos a través de Plataformas Tecnológicas", "626 Régimen Simplificado de Confianza"})
        Me.cboRegimen.Location = New System.Drawing.Point(420, 8)
        Me.cboRegimen.Name = "cboRegimen"
        Me.cboRegimen.Size = New System.Drawing.Size(196, 21)
        Me.cboRegimen.TabIndex = 10
        '
        'lbExpedicion
        '
        Me.lbExpedicion.AutoSize = True
        Me.lbExpedicion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbExpedicion.ForeColor = System.Drawing.Color.White
        Me.lbExpedicion.Location = New System.Drawing.Point(310, 38)
        Me.lbExpedicion.Name = "lbExpedicion"
        Me.lbExpedicion.Size = New System.Drawing.Size(115, 13)
        Me.lbExpedicion.TabIndex = 71
        Me.lbExpedicion.Text = "Lugar Expedicion"
        '
        'txtExpedicion
        '
        Me.txtExpedicion.BackColor = System.Drawing.Color.Gold
        Me.txtExpedicion.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtExpedicion.Enabled = False
        Me.txtExpedicion.Location = New System.Drawing.Point(420, 35)
        Me.txtExpedicion.Name = "txtExpedicion"
        Me.txtExpedicion.Size = New System.Drawing.Size(196, 20)
        Me.txtExpedicion.TabIndex = 11
        '
        'lbSerie
        '
        Me.lbSerie.AutoSize = True
        Me.lbSerie.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbSerie.ForeColor = System.Drawing.Color.White
        Me.lbSerie.Location = New System.Drawing.Point(310, 65)
        Me.lbSerie.Name = "lbSerie"
        Me.lbSerie.Size = New System.Drawing.Size(38, 13)
        Me.lbSerie.TabIndex = 72
        Me.lbSerie.Text = "Serie"
        '
        'txtSerie
        '
        Me.txtSerie.BackColor = System.Drawing.Color.Gold
        Me.txtSerie.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSerie.Enabled = False
        Me.txtSerie.Location = New System.Drawing.Point(420, 62)
        Me.txtSerie.Name = "txtSerie"
        Me.txtSerie.Size = New System.Drawing.Size(196, 20)
        Me.txtSerie.TabIndex = 12
        '
        'lbFolioIngreso
        '
        Me.lbFolioIngreso.AutoSize = True
        Me.lbFolioIngreso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbFolioIngreso.ForeColor = System.Drawing.Color.White
        Me.lbFolioIngreso.Location = New System.Drawing.Point(310, 92)
        Me.lbFolioIngreso.Name = "lbFolioIngreso"
        Me.lbFolioIngreso.Size = New System.Drawing.Size(94, 13)
        Me.lbFolioIngreso.TabIndex = 73
        Me.lbFolioIngreso.Text = "Folio Ingreso"
        '
        'txtFolioIngreso
        '
        Me.txtFolioIngreso.BackColor = System.Drawing.Color.Gold
        Me.txtFolioIngreso.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFolioIngreso.Enabled = False
        Me.txtFolioIngreso.Location = New System.Drawing.Point(420, 89)
        Me.txtFolioIngreso.Name = "txtFolioIngreso"
        Me.txtFolioIngreso.Size = New System.Drawing.Size(118, 20)
        Me.txtFolioIngreso.TabIndex = 13
        Me.txtFolioIngreso.Text = "0"
        '
        'lbFolioEgreso
        '
        Me.lbFolioEgreso.AutoSize = True
        Me.lbFolioEgreso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbFolioEgreso.ForeColor = System.Drawing.Color.White
        Me.lbFolioEgreso.Location = New System.Drawing.Point(310, 119)
        Me.lbFolioEgreso.Name = "lbFolioEgreso"
        Me.lbFolioEgreso.Size = New System.Drawing.Size(87, 13)
        Me.lbFolioEgreso.TabIndex = 74
        Me.lbFolioEgreso.Text = "Folio Egreso"
        '
        'txtFolioEgreso
        '
        Me.txtFolioEgreso.BackColor = System.Drawing.Color.Gold
        Me.txtFolioEgreso.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFolioEgreso.Enabled = False
        Me.txtFolioEgreso.Location = New System.Drawing.Point(420, 116)
        Me.txtFolioEgreso.Name = "txtFolioEgreso"
        Me.txtFolioEgreso.Size = New System.Drawing.Size(118, 20)
        Me.txtFolioEgreso.TabIndex = 14
        Me.txtFolioEgreso.Text = "0"
        '
        'lbCert
        '
        Me.lbCert.AutoSize = True
        Me.lbCert.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCert.ForeColor = System.Drawing.Color.White
        Me.lbCert.Location = New System.Drawing.Point(310, 146)
        Me.lbCert.Name = "lbCert"
        Me.lbCert.Size = New System.Drawing.Size(80, 13)
        Me.lbCert.TabIndex = 75
        Me.lbCert.Text = "Certificado"
        '
        'txtCert
        '
        Me.txtCert.Enabled = False
        Me.txtCert.Location = New System.Drawing.Point(420, 143)
        Me.txtCert.Name = "txtCert"
        Me.txtCert.Size = New System.Drawing.Size(167, 20)
        Me.txtCert.TabIndex = 15
        '
        'btnCert
        '
        Me.btnCert.Enabled = False
        Me.btnCert.Location = New System.Drawing.Point(591, 142)
        Me.btnCert.Name = "btnCert"
        Me.btnCert.Size = New System.Drawing.Size(25, 22)
        Me.btnCert.TabIndex = 16
        Me.btnCert.Text = "..."
        Me.btnCert.UseVisualStyleBackColor = True
        '
        'lbKey
        '
        Me.lbKey.AutoSize = True
        Me.lbKey.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbKey.ForeColor = System.Drawing.Color.White
        Me.lbKey.Location = New System.Drawing.Point(310, 173)
        Me.lbKey.Name = "lbKey"
        Me.lbKey.Size = New System.Drawing.Size(87, 13)
        Me.lbKey.TabIndex = 76
        Me.lbKey.Text = "Llave (.key)"
        '
        'txtKey
        '
        Me.txtKey.Enabled = False
        Me.txtKey.Location = New System.Drawing.Point(420, 170)
        Me.txtKey.Name = "txtKey"
        Me.txtKey.Size = New System.Drawing.Size(167, 20)
        Me.txtKey.TabIndex = 17
        '
        'btnKey
        '
        Me.btnKey.Enabled = False
        Me.btnKey.Location = New System.Drawing.Point(591, 169)
        Me.btnKey.Name = "btnKey"
        Me.btnKey.Size = New System.Drawing.Size(25, 22)
        Me.btnKey.TabIndex = 18
        Me.btnKey.Text = "..."
        Me.btnKey.UseVisualStyleBackColor = True
        '
        'lbPass
        '
        Me.lbPass.AutoSize = True
        Me.lbPass.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPass.ForeColor = System.Drawing.Color.White
        Me.lbPass.Location = New System.Drawing.Point(310, 200)
        Me.lbPass.Name = "lbPass"
        Me.lbPass.Size = New System.Drawing.Size(73, 13)
        Me.lbPass.TabIndex = 77
        Me.lbPass.Text = "Contraseña"
        '
        'txtPass
        '
        Me.txtPass.Enabled = False
        Me.txtPass.Location = New System.Drawing.Point(420, 197)
        Me.txtPass.Name = "txtPass"
        Me.txtPass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPass.Size = New System.Drawing.Size(196, 20)
        Me.txtPass.TabIndex = 19
        '
        'lbVigencia
        '
        Me.lbVigencia.AutoSize = True
        Me.lbVigencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbVigencia.ForeColor = System.Drawing.Color.White
        Me.lbVigencia.Location = New System.Drawing.Point(310, 227)
        Me.lbVigencia.Name = "lbVigencia"
        Me.lbVigencia.Size = New System.Drawing.Size(59, 13)
        Me.lbVigencia.TabIndex = 78
        Me.lbVigencia.Text = "Vigencia"
        '
        'dtVigencia
        '
        Me.dtVigencia.CustomFormat = "dd/MM/yyyy"
        Me.dtVigencia.Enabled = False
        Me.dtVigencia.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtVigencia.Location = New System.Drawing.Point(420, 224)
        Me.dtVigencia.Name = "dtVigencia"
        Me.dtVigencia.Size = New System.Drawing.Size(118, 20)
        Me.dtVigencia.TabIndex = 20
        '
        'lbLogo
        '
        Me.lbLogo.AutoSize = True
        Me.lbLogo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbLogo.ForeColor = System.Drawing.Color.White
        Me.lbLogo.Location = New System.Drawing.Point(640, 11)
        Me.lbLogo.Name = "lbLogo"
        Me.lbLogo.Size = New System.Drawing.Size(31, 13)
        Me.lbLogo.TabIndex = 80
        Me.lbLogo.Text = "Logo"
        '
        'txtLogo
        '
        Me.txtLogo.Enabled = False
        Me.txtLogo.Location = New System.Drawing.Point(760, 8)
        Me.txtLogo.Name = "txtLogo"
        Me.txtLogo.Size = New System.Drawing.Size(171, 20)
        Me.txtLogo.TabIndex = 21
        '
        'btnLogo
        '
        Me.btnLogo.Enabled = False
        Me.btnLogo.Location = New System.Drawing.Point(935, 7)
        Me.btnLogo.Name = "btnLogo"
        Me.btnLogo.Size = New System.Drawing.Size(25, 22)
        Me.btnLogo.TabIndex = 22
        Me.btnLogo.Text = "..."
        Me.btnLogo.UseVisualStyleBackColor = True
        '
        'lbPlantilla
        '
        Me.lbPlantilla.AutoSize = True
        Me.lbPlantilla.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPlantilla.ForeColor = System.Drawing.Color.White
        Me.lbPlantilla.Location = New System.Drawing.Point(640, 38)
        Me.lbPlantilla.Name = "lbPlantilla"
        Me.lbPlantilla.Size = New System.Drawing.Size(66, 13)
        Me.lbPlantilla.TabIndex = 81
        Me.lbPlantilla.Text = "Plantilla"
        '
        'cboPlantilla
        '
        Me.cboPlantilla.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPlantilla.Enabled = False
        Me.cboPlantilla.FormattingEnabled = True
        Me.cboPlantilla.Items.AddRange(New Object() {"AZUL", "VERDE", "ROJA", "AMARILLA"})
        Me.cboPlantilla.Location = New System.Drawing.Point(760, 35)
        Me.cboPlantilla.Name = "cboPlantilla"
        Me.cboPlantilla.Size = New System.Drawing.Size(200, 21)
        Me.cboPlantilla.TabIndex = 23
        '
        'lbEmail
        '
        Me.lbEmail.AutoSize = True
        Me.lbEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbEmail.ForeColor = System.Drawing.Color.White
        Me.lbEmail.Location = New System.Drawing.Point(640, 65)
        Me.lbEmail.Name = "lbEmail"
        Me.lbEmail.Size = New System.Drawing.Size(38, 13)
        Me.lbEmail.TabIndex = 82
        Me.lbEmail.Text = "Email"
        '
        'txtEmail
        '
        Me.txtEmail.Enabled = False
        Me.txtEmail.Location = New System.Drawing.Point(760, 62)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(200, 20)
        Me.txtEmail.TabIndex = 24
        '
        'lbHost
        '
        Me.lbHost.AutoSize = True
        Me.lbHost.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbHost.ForeColor = System.Drawing.Color.White
        Me.lbHost.Location = New System.Drawing.Point(640, 92)
        Me.lbHost.Name = "lbHost"
        Me.lbHost.Size = New System.Drawing.Size(31, 13)
        Me.lbHost.TabIndex = 83
        Me.lbHost.Text = "Host"
        '
        'txtHost
        '
        Me.txtHost.Enabled = False
        Me.txtHost.Location = New System.Drawing.Point(760, 89)
        Me.txtHost.Name = "txtHost"
        Me.txtHost.Size = New System.Drawing.Size(200, 20)
        Me.txtHost.TabIndex = 25
        '
        'lbPuerto
        '
        Me.lbPuerto.AutoSize = True
        Me.lbPuerto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPuerto.ForeColor = System.Drawing.Color.White
        Me.lbPuerto.Location = New System.Drawing.Point(640, 119)
        Me.lbPuerto.Name = "lbPuerto"
        Me.lbPuerto.Size = New System.Drawing.Size(45, 13)
        Me.lbPuerto.TabIndex = 84
        Me.lbPuerto.Text = "Puerto"
        '
        'txtPuerto
        '
        Me.txtPuerto.Enabled = False
        Me.txtPuerto.Location = New System.Drawing.Point(760, 116)
        Me.txtPuerto.Name = "txtPuerto"
        Me.txtPuerto.Size = New System.Drawing.Size(80, 20)
        Me.txtPuerto.TabIndex = 26
        '
        'lbPassMail
        '
        Me.lbPassMail.AutoSize = True
        Me.lbPassMail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPassMail.ForeColor = System.Drawing.Color.White
        Me.lbPassMail.Location = New System.Drawing.Point(640, 146)
        Me.lbPassMail.Name = "lbPassMail"
        Me.lbPassMail.Size = New System.Drawing.Size(73, 13)
        Me.lbPassMail.TabIndex = 85
        Me.lbPassMail.Text = "Pass Email"
        '
        'txtPassMail
        '
        Me.txtPassMail.Enabled = False
        Me.txtPassMail.Location = New System.Drawing.Point(760, 143)
        Me.txtPassMail.Name = "txtPassMail"
        Me.txtPassMail.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassMail.Size = New System.Drawing.Size(200, 20)
        Me.txtPassMail.TabIndex = 27
        '
        'chkSsl
        '
        Me.chkSsl.AutoSize = True
        Me.chkSsl.Enabled = False
        Me.chkSsl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSsl.ForeColor = System.Drawing.Color.White
        Me.chkSsl.Location = New System.Drawing.Point(760, 172)
        Me.chkSsl.Name = "chkSsl"
        Me.chkSsl.Size = New System.Drawing.Size(47, 17)
        Me.chkSsl.TabIndex = 28
        Me.chkSsl.Text = "SSL"
        Me.chkSsl.UseVisualStyleBackColor = True
        '
        'lbTimbresAsignados
        '
        Me.lbTimbresAsignados.AutoSize = True
        Me.lbTimbresAsignados.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTimbresAsignados.ForeColor = System.Drawing.Color.White
        Me.lbTimbresAsignados.Location = New System.Drawing.Point(640, 227)
        Me.lbTimbresAsignados.Name = "lbTimbresAsignados"
        Me.lbTimbresAsignados.Size = New System.Drawing.Size(122, 13)
        Me.lbTimbresAsignados.TabIndex = 86
        Me.lbTimbresAsignados.Text = "Timbres Asignados"
        '
        'txtTimbresAsignados
        '
        Me.txtTimbresAsignados.Enabled = False
        Me.txtTimbresAsignados.Location = New System.Drawing.Point(760, 224)
        Me.txtTimbresAsignados.Name = "txtTimbresAsignados"
        Me.txtTimbresAsignados.Size = New System.Drawing.Size(80, 20)
        Me.txtTimbresAsignados.TabIndex = 29
        '
        'btnNuevo
        '
        Me.btnNuevo.Location = New System.Drawing.Point(980, 54)
        Me.btnNuevo.Name = "btnNuevo"
        Me.btnNuevo.Size = New System.Drawing.Size(75, 23)
        Me.btnNuevo.TabIndex = 2
        Me.btnNuevo.Text = "Nuevo"
        Me.btnNuevo.UseVisualStyleBackColor = True
        '
        'btnGuardar
        '
        Me.btnGuardar.Enabled = False
        Me.btnGuardar.Location = New System.Drawing.Point(980, 88)
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(75, 23)
        Me.btnGuardar.TabIndex = 3
        Me.btnGuardar.Text = "Guardar"
        Me.btnGuardar.UseVisualStyleBackColor = True
        '
        'btnCancelar
        '
        Me.btnCancelar.Enabled = False
        Me.btnCancelar.Location = New System.Drawing.Point(980, 122)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(75, 23)
        Me.btnCancelar.TabIndex = 4
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnModificar
        '
        Me.btnModificar.Location = New System.Drawing.Point(980, 202)
        Me.btnModificar.Name = "btnModificar"
        Me.btnModificar.Size = New System.Drawing.Size(75, 23)
        Me.btnModificar.TabIndex = 5
        Me.btnModificar.Text = "Modificar"
        Me.btnModificar.UseVisualStyleBackColor = True
        '
        'btnActualizar
        '
        Me.btnActualizar.Enabled = False
        Me.btnActualizar.Location = New System.Drawing.Point(980, 231)
        Me.btnActualizar.Name = "btnActualizar"
        Me.btnActualizar.Size = New System.Drawing.Size(75, 23)
        Me.btnActualizar.TabIndex = 6
        Me.btnActualizar.Text = "Actualizar"
        Me.btnActualizar.UseVisualStyleBackColor = True
        '
        'ofdArchivo
        '
        '
        'frmEmisores
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.ClientSize = New System.Drawing.Size(1070, 325)
        Me.Controls.Add(Me.btnActualizar)
        Me.Controls.Add(Me.btnModificar)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnGuardar)
        Me.Controls.Add(Me.btnNuevo)
        Me.Controls.Add(Me.pnlDatos)
        Me.Controls.Add(Me.txtCampo)
        Me.Controls.Add(Me.lbCampo)
        Me.Controls.Add(Me.cboNombre)
        Me.Controls.Add(Me.lbNombre)
        Me.Controls.Add(Me.txtId)
        Me.Controls.Add(Me.lbId)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmEmisores"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Emisores"
        Me.pnlDatos.ResumeLayout(False)
        Me.pnlDatos.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbId As System.Windows.Forms.Label
    Friend WithEvents txtId As System.Windows.Forms.TextBox
    Friend WithEvents lbNombre As System.Windows.Forms.Label
    Friend WithEvents cboNombre As System.Windows.Forms.ComboBox
    Friend WithEvents lbCampo As System.Windows.Forms.Label
    Friend WithEvents txtCampo As System.Windows.Forms.TextBox
    Friend WithEvents pnlDatos As System.Windows.Forms.Panel
    Friend WithEvents lbRfc As System.Windows.Forms.Label
    Friend WithEvents txtRfc As System.Windows.Forms.TextBox
    Friend WithEvents lbCalle As System.Windows.Forms.Label
    Friend WithEvents txtCalle As System.Windows.Forms.TextBox
    Friend WithEvents lbNoExt As System.Windows.Forms.Label
    Friend WithEvents txtNoExtEmisor As System.Windows.Forms.TextBox
    Friend WithEvents lbNoInteriorEmisor As System.Windows.Forms.Label
    Friend WithEvents txtNoInteriorEmisor As System.Windows.Forms.TextBox
    Friend WithEvents lbColonia As System.Windows.Forms.Label
    Friend WithEvents txtColonia As System.Windows.Forms.TextBox
    Friend WithEvents lbLocalidad As System.Windows.Forms.Label
    Friend WithEvents txtLocalidad As System.Windows.Forms.TextBox
    Friend WithEvents lbMunicipio As System.Windows.Forms.Label
    Friend WithEvents txtMunicipio As System.Windows.Forms.TextBox
    Friend WithEvents lbEstado As System.Windows.Forms.Label
    Friend WithEvents txtEstado As System.Windows.Forms.TextBox
    Friend WithEvents lbPais As System.Windows.Forms.Label
    Friend WithEvents txtPais As System.Windows.Forms.TextBox
    Friend WithEvents lbCp As System.Windows.Forms.Label
    Friend WithEvents txtCp As System.Windows.Forms.TextBox
    Friend WithEvents lbRegimen As System.Windows.Forms.Label
    Friend WithEvents cboRegimen As System.Windows.Forms.ComboBox
    Friend WithEvents lbExpedicion As System.Windows.Forms.Label
    Friend WithEvents txtExpedicion As System.Windows.Forms.TextBox
    Friend WithEvents lbSerie As System.Windows.Forms.Label
    Friend WithEvents txtSerie As System.Windows.Forms.TextBox
    Friend WithEvents lbFolioIngreso As System.Windows.Forms.Label
    Friend WithEvents txtFolioIngreso As System.Windows.Forms.TextBox
    Friend WithEvents lbFolioEgreso As System.Windows.Forms.Label
    Friend WithEvents txtFolioEgreso As System.Windows.Forms.TextBox
    Friend WithEvents lbCert As System.Windows.Forms.Label
    Friend WithEvents txtCert As System.Windows.Forms.TextBox
    Friend WithEvents btnCert As System.Windows.Forms.Button
    Friend WithEvents lbKey As System.Windows.Forms.Label
    Friend WithEvents txtKey As System.Windows.Forms.TextBox
    Friend WithEvents btnKey As System.Windows.Forms.Button
    Friend WithEvents lbPass As System.Windows.Forms.Label
    Friend WithEvents txtPass As System.Windows.Forms.TextBox
    Friend WithEvents lbVigencia As System.Windows.Forms.Label
    Friend WithEvents dtVigencia As System.Windows.Forms.DateTimePicker
    Friend WithEvents lbLogo As System.Windows.Forms.Label
    Friend WithEvents txtLogo As System.Windows.Forms.TextBox
    Friend WithEvents btnLogo As System.Windows.Forms.Button
    Friend WithEvents lbPlantilla As System.Windows.Forms.Label
    Friend WithEvents cboPlantilla As System.Windows.Forms.ComboBox
    Friend WithEvents lbEmail As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents lbHost As System.Windows.Forms.Label
    Friend WithEvents txtHost As System.Windows.Forms.TextBox
    Friend WithEvents lbPuerto As System.Windows.Forms.Label
    Friend WithEvents txtPuerto As System.Windows.Forms.TextBox
    Friend WithEvents lbPassMail As System.Windows.Forms.Label
    Friend WithEvents txtPassMail As System.Windows.Forms.TextBox
    Friend WithEvents chkSsl As System.Windows.Forms.CheckBox
    Friend WithEvents lbTimbresAsignados As System.Windows.Forms.Label
    Friend WithEvents txtTimbresAsignados As System.Windows.Forms.TextBox
    Friend WithEvents btnNuevo As System.Windows.Forms.Button
    Friend WithEvents btnGuardar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnModificar As System.Windows.Forms.Button
    Friend WithEvents btnActualizar As System.Windows.Forms.Button
    Friend WithEvents ofdArchivo As System.Windows.Forms.OpenFileDialog
End Class
