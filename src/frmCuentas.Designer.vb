<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCuentas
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCuentas))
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
        Me.txtCalleReceptor = New System.Windows.Forms.TextBox()
        Me.lbColonia = New System.Windows.Forms.Label()
        Me.txtColoniaReceptor = New System.Windows.Forms.TextBox()
        Me.lbLocalidad = New System.Windows.Forms.Label()
        Me.txtLocalidadReceptor = New System.Windows.Forms.TextBox()
        Me.lbMunicipio = New System.Windows.Forms.Label()
        Me.txtMunicipioReceptor = New System.Windows.Forms.TextBox()
        Me.lbEstado = New System.Windows.Forms.Label()
        Me.txtEstadoReceptor = New System.Windows.Forms.TextBox()
        Me.lbEmisor = New System.Windows.Forms.Label()
        Me.cboEmisor = New System.Windows.Forms.ComboBox()
        Me.lbNoExt = New System.Windows.Forms.Label()
        Me.txtNoExtReceptor = New System.Windows.Forms.TextBox()
        Me.lbCp = New System.Windows.Forms.Label()
        Me.txtCpReceptor = New System.Windows.Forms.TextBox()
        Me.lbPais = New System.Windows.Forms.Label()
        Me.txtPaisReceptor = New System.Windows.Forms.TextBox()
        Me.lbEmail1 = New System.Windows.Forms.Label()
        Me.txtEmail1 = New System.Windows.Forms.TextBox()
        Me.lbEmail2 = New System.Windows.Forms.Label()
        Me.txtEmail2 = New System.Windows.Forms.TextBox()
        Me.lbFamilia = New System.Windows.Forms.Label()
        Me.txtFamilia = New System.Windows.Forms.TextBox()
        Me.lbDescuento = New System.Windows.Forms.Label()
        Me.txtDescuento = New System.Windows.Forms.TextBox()
        Me.btnNuevo = New System.Windows.Forms.Button()
        Me.btnGuardar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnModificar = New System.Windows.Forms.Button()
        Me.btnActualizar = New System.Windows.Forms.Button()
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
        Me.lbNombre.Location = New System.Drawing.Point(140, 16)
        Me.lbNombre.Name = "lbNombre"
        Me.lbNombre.Size = New System.Drawing.Size(45, 13)
        Me.lbNombre.TabIndex = 32
        Me.lbNombre.Text = "Nombre"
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
        Me.lbCampo.Location = New System.Drawing.Point(595, 17)
        Me.lbCampo.Name = "lbCampo"
        Me.lbCampo.Size = New System.Drawing.Size(110, 13)
        Me.lbCampo.TabIndex = 33
        Me.lbCampo.Text = "Campo Obligatorio"
        '
        'txtCampo
        '
        Me.txtCampo.BackColor = System.Drawing.Color.Gold
        Me.txtCampo.Location = New System.Drawing.Point(713, 14)
        Me.txtCampo.Name = "txtCampo"
        Me.txtCampo.Size = New System.Drawing.Size(29, 20)
        Me.txtCampo.TabIndex = 34
        Me.txtCampo.TabStop = False
        '
        'pnlDatos
        '
        Me.pnlDatos.Controls.Add(Me.txtDescuento)
        Me.pnlDatos.Controls.Add(Me.lbDescuento)
        Me.pnlDatos.Controls.Add(Me.txtFamilia)
        Me.pnlDatos.Controls.Add(Me.lbFamilia)
        Me.pnlDatos.Controls.Add(Me.txtEmail2)
        Me.pnlDatos.Controls.Add(Me.lbEmail2)
        Me.pnlDatos.Controls.Add(Me.txtEmail1)
        Me.pnlDatos.Controls.Add(Me.lbEmail1)
        Me.pnlDatos.Controls.Add(Me.txtPaisReceptor)
        Me.pnlDatos.Controls.Add(Me.lbPais)
        Me.pnlDatos.Controls.Add(Me.txtCpReceptor)
        Me.pnlDatos.Controls.Add(Me.lbCp)
        Me.pnlDatos.Controls.Add(Me.txtNoExtReceptor)
        Me.pnlDatos.Controls.Add(Me.lbNoExt)
        Me.pnlDatos.Controls.Add(Me.cboEmisor)
        Me.pnlDatos.Controls.Add(Me.lbEmisor)
        Me.pnlDatos.Controls.Add(Me.txtEstadoReceptor)
        Me.pnlDatos.Controls.Add(Me.lbEstado)
        Me.pnlDatos.Controls.Add(Me.txtMunicipioReceptor)
        Me.pnlDatos.Controls.Add(Me.lbMunicipio)
        Me.pnlDatos.Controls.Add(Me.txtLocalidadReceptor)
        Me.pnlDatos.Controls.Add(Me.lbLocalidad)
        Me.pnlDatos.Controls.Add(Me.txtColoniaReceptor)
        Me.pnlDatos.Controls.Add(Me.lbColonia)
        Me.pnlDatos.Controls.Add(Me.txtCalleReceptor)
        Me.pnlDatos.Controls.Add(Me.lbCalle)
        Me.pnlDatos.Controls.Add(Me.txtRfc)
        Me.pnlDatos.Controls.Add(Me.lbRfc)
        Me.pnlDatos.Location = New System.Drawing.Point(0, 40)
        Me.pnlDatos.Name = "pnlDatos"
        Me.pnlDatos.Size = New System.Drawing.Size(640, 225)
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
        Me.lbRfc.TabIndex = 50
        Me.lbRfc.Text = "RFC"
        '
        'txtRfc
        '
        Me.txtRfc.BackColor = System.Drawing.Color.Gold
        Me.txtRfc.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRfc.Enabled = False
        Me.txtRfc.Location = New System.Drawing.Point(86, 8)
        Me.txtRfc.Name = "txtRfc"
        Me.txtRfc.Size = New System.Drawing.Size(201, 20)
        Me.txtRfc.TabIndex = 0
        '
        'lbCalle
        '
        Me.lbCalle.AutoSize = True
        Me.lbCalle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCalle.ForeColor = System.Drawing.Color.White
        Me.lbCalle.Location = New System.Drawing.Point(8, 41)
        Me.lbCalle.Name = "lbCalle"
        Me.lbCalle.Size = New System.Drawing.Size(38, 13)
        Me.lbCalle.TabIndex = 51
        Me.lbCalle.Text = "Calle"
        '
        'txtCalleReceptor
        '
        Me.txtCalleReceptor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCalleReceptor.Enabled = False
        Me.txtCalleReceptor.Location = New System.Drawing.Point(86, 38)
        Me.txtCalleReceptor.Name = "txtCalleReceptor"
        Me.txtCalleReceptor.Size = New System.Drawing.Size(201, 20)
        Me.txtCalleReceptor.TabIndex = 1
        '
        'lbColonia
        '
        Me.lbColonia.AutoSize = True
        Me.lbColonia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbColonia.ForeColor = System.Drawing.Color.White
        Me.lbColonia.Location = New System.Drawing.Point(8, 71)
        Me.lbColonia.Name = "lbColonia"
        Me.lbColonia.Size = New System.Drawing.Size(52, 13)
        Me.lbColonia.TabIndex = 52
        Me.lbColonia.Text = "Colonia"
        '
        'txtColoniaReceptor
        '
        Me.txtColoniaReceptor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtColoniaReceptor.Enabled = False
        Me.txtColoniaReceptor.Location = New System.Drawing.Point(86, 68)
        Me.txtColoniaReceptor.Name = "txtColoniaReceptor"
        Me.txtColoniaReceptor.Size = New System.Drawing.Size(201, 20)
        Me.txtColoniaReceptor.TabIndex = 2
        '
        'lbLocalidad
        '
        Me.lbLocalidad.AutoSize = True
        Me.lbLocalidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbLocalidad.ForeColor = System.Drawing.Color.White
        Me.lbLocalidad.Location = New System.Drawing.Point(8, 101)
        Me.lbLocalidad.Name = "lbLocalidad"
        Me.lbLocalidad.Size = New System.Drawing.Size(66, 13)
        Me.lbLocalidad.TabIndex = 53
        Me.lbLocalidad.Text = "Localidad"
        '
        'txtLocalidadReceptor
        '
        Me.txtLocalidadReceptor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtLocalidadReceptor.Enabled = False
        Me.txtLocalidadReceptor.Location = New System.Drawing.Point(86, 98)
        Me.txtLocalidadReceptor.Name = "txtLocalidadReceptor"
        Me.txtLocalidadReceptor.Size = New System.Drawing.Size(201, 20)
        Me.txtLocalidadReceptor.TabIndex = 3
        '
        'lbMunicipio
        '
        Me.lbMunicipio.AutoSize = True
        Me.lbMunicipio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbMunicipio.ForeColor = System.Drawing.Color.White
        Me.lbMunicipio.Location = New System.Drawing.Point(8, 131)
        Me.lbMunicipio.Name = "lbMunicipio"
        Me.lbMunicipio.Size = New System.Drawing.Size(66, 13)
        Me.lbMunicipio.TabIndex = 54
        Me.lbMunicipio.Text = "Municipio"
        '
        'txtMunicipioReceptor
        '
        Me.txtMunicipioReceptor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMunicipioReceptor.Enabled = False
        Me.txtMunicipioReceptor.Location = New System.Drawing.Point(86, 128)
        Me.txtMunicipioReceptor.Name = "txtMunicipioReceptor"
        Me.txtMunicipioReceptor.Size = New System.Drawing.Size(201, 20)
        Me.txtMunicipioReceptor.TabIndex = 4
        '
        'lbEstado
        '
        Me.lbEstado.AutoSize = True
        Me.lbEstado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbEstado.ForeColor = System.Drawing.Color.White
        Me.lbEstado.Location = New System.Drawing.Point(8, 161)
        Me.lbEstado.Name = "lbEstado"
        Me.lbEstado.Size = New System.Drawing.Size(45, 13)
        Me.lbEstado.TabIndex = 55
        Me.lbEstado.Text = "Estado"
        '
        'txtEstadoReceptor
        '
        Me.txtEstadoReceptor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtEstadoReceptor.Enabled = False
        Me.txtEstadoReceptor.Location = New System.Drawing.Point(86, 158)
        Me.txtEstadoReceptor.Name = "txtEstadoReceptor"
        Me.txtEstadoReceptor.Size = New System.Drawing.Size(201, 20)
        Me.txtEstadoReceptor.TabIndex = 5
        '
        'lbEmisor
        '
        Me.lbEmisor.AutoSize = True
        Me.lbEmisor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbEmisor.ForeColor = System.Drawing.Color.White
        Me.lbEmisor.Location = New System.Drawing.Point(8, 191)
        Me.lbEmisor.Name = "lbEmisor"
        Me.lbEmisor.Size = New System.Drawing.Size(45, 13)
        Me.lbEmisor.TabIndex = 56
        Me.lbEmisor.Text = "Emisor"
        '
        'cboEmisor
        '
        Me.cboEmisor.BackColor = System.Drawing.Color.Gold
        Me.cboEmisor.Enabled = False
        Me.cboEmisor.FormattingEnabled = True
        Me.cboEmisor.Location = New System.Drawing.Point(86, 188)
        Me.cboEmisor.Name = "cboEmisor"
        Me.cboEmisor.Size = New System.Drawing.Size(201, 21)
        Me.cboEmisor.TabIndex = 6
        '
        'lbNoExt
        '
        Me.lbNoExt.AutoSize = True
        Me.lbNoExt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNoExt.ForeColor = System.Drawing.Color.White
        Me.lbNoExt.Location = New System.Drawing.Point(330, 11)
        Me.lbNoExt.Name = "lbNoExt"
        Me.lbNoExt.Size = New System.Drawing.Size(45, 13)
        Me.lbNoExt.TabIndex = 60
        Me.lbNoExt.Text = "No Ext"
        '
        'txtNoExtReceptor
        '
        Me.txtNoExtReceptor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNoExtReceptor.Enabled = False
        Me.txtNoExtReceptor.Location = New System.Drawing.Point(409, 8)
        Me.txtNoExtReceptor.Name = "txtNoExtReceptor"
        Me.txtNoExtReceptor.Size = New System.Drawing.Size(201, 20)
        Me.txtNoExtReceptor.TabIndex = 7
        '
        'lbCp
        '
        Me.lbCp.AutoSize = True
        Me.lbCp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCp.ForeColor = System.Drawing.Color.White
        Me.lbCp.Location = New System.Drawing.Point(330, 41)
        Me.lbCp.Name = "lbCp"
        Me.lbCp.Size = New System.Drawing.Size(17, 13)
        Me.lbCp.TabIndex = 61
        Me.lbCp.Text = "CP"
        '
        'txtCpReceptor
        '
        Me.txtCpReceptor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCpReceptor.Enabled = False
        Me.txtCpReceptor.Location = New System.Drawing.Point(409, 38)
        Me.txtCpReceptor.Name = "txtCpReceptor"
        Me.txtCpReceptor.Size = New System.Drawing.Size(201, 20)
        Me.txtCpReceptor.TabIndex = 8
        '
        'lbPais
        '
        Me.lbPais.AutoSize = True
        Me.lbPais.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPais.ForeColor = System.Drawing.Color.White
        Me.lbPais.Location = New System.Drawing.Point(330, 71)
        Me.lbPais.Name = "lbPais"
        Me.lbPais.Size = New System.Drawing.Size(31, 13)
        Me.lbPais.TabIndex = 62
        Me.lbPais.Text = "Pais"
        '
        'txtPaisReceptor
        '
        Me.txtPaisReceptor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPaisReceptor.Enabled = False
        Me.txtPaisReceptor.Location = New System.Drawing.Point(409, 68)
        Me.txtPaisReceptor.Name = "txtPaisReceptor"
        Me.txtPaisReceptor.Size = New System.Drawing.Size(201, 20)
        Me.txtPaisReceptor.TabIndex = 9
        '
        'lbEmail1
        '
        Me.lbEmail1.AutoSize = True
        Me.lbEmail1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbEmail1.ForeColor = System.Drawing.Color.White
        Me.lbEmail1.Location = New System.Drawing.Point(330, 101)
        Me.lbEmail1.Name = "lbEmail1"
        Me.lbEmail1.Size = New System.Drawing.Size(52, 13)
        Me.lbEmail1.TabIndex = 63
        Me.lbEmail1.Text = "email 1"
        '
        'txtEmail1
        '
        Me.txtEmail1.Enabled = False
        Me.txtEmail1.Location = New System.Drawing.Point(409, 98)
        Me.txtEmail1.Name = "txtEmail1"
        Me.txtEmail1.Size = New System.Drawing.Size(201, 20)
        Me.txtEmail1.TabIndex = 10
        '
        'lbEmail2
        '
        Me.lbEmail2.AutoSize = True
        Me.lbEmail2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbEmail2.ForeColor = System.Drawing.Color.White
        Me.lbEmail2.Location = New System.Drawing.Point(330, 131)
        Me.lbEmail2.Name = "lbEmail2"
        Me.lbEmail2.Size = New System.Drawing.Size(52, 13)
        Me.lbEmail2.TabIndex = 64
        Me.lbEmail2.Text = "email 2"
        '
        'txtEmail2
        '
        Me.txtEmail2.Enabled = False
        Me.txtEmail2.Location = New System.Drawing.Point(409, 128)
        Me.txtEmail2.Name = "txtEmail2"
        Me.txtEmail2.Size = New System.Drawing.Size(201, 20)
        Me.txtEmail2.TabIndex = 11
        '
        'lbFamilia
        '
        Me.lbFamilia.AutoSize = True
        Me.lbFamilia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbFamilia.ForeColor = System.Drawing.Color.White
        Me.lbFamilia.Location = New System.Drawing.Point(330, 161)
        Me.lbFamilia.Name = "lbFamilia"
        Me.lbFamilia.Size = New System.Drawing.Size(52, 13)
        Me.lbFamilia.TabIndex = 65
        Me.lbFamilia.Text = "Familia"
        '
        'txtFamilia
        '
        Me.txtFamilia.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFamilia.Enabled = False
        Me.txtFamilia.Location = New System.Drawing.Point(409, 158)
        Me.txtFamilia.Name = "txtFamilia"
        Me.txtFamilia.Size = New System.Drawing.Size(201, 20)
        Me.txtFamilia.TabIndex = 12
        '
        'lbDescuento
        '
        Me.lbDescuento.AutoSize = True
        Me.lbDescuento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbDescuento.ForeColor = System.Drawing.Color.White
        Me.lbDescuento.Location = New System.Drawing.Point(330, 191)
        Me.lbDescuento.Name = "lbDescuento"
        Me.lbDescuento.Size = New System.Drawing.Size(80, 13)
        Me.lbDescuento.TabIndex = 66
        Me.lbDescuento.Text = "Descuento %"
        '
        'txtDescuento
        '
        Me.txtDescuento.BackColor = System.Drawing.Color.Gold
        Me.txtDescuento.Enabled = False
        Me.txtDescuento.Location = New System.Drawing.Point(409, 188)
        Me.txtDescuento.Name = "txtDescuento"
        Me.txtDescuento.Size = New System.Drawing.Size(60, 20)
        Me.txtDescuento.TabIndex = 13
        Me.txtDescuento.Text = "0"
        '
        'btnNuevo
        '
        Me.btnNuevo.Location = New System.Drawing.Point(669, 54)
        Me.btnNuevo.Name = "btnNuevo"
        Me.btnNuevo.Size = New System.Drawing.Size(75, 23)
        Me.btnNuevo.TabIndex = 2
        Me.btnNuevo.Text = "Nuevo"
        Me.btnNuevo.UseVisualStyleBackColor = True
        '
        'btnGuardar
        '
        Me.btnGuardar.Enabled = False
        Me.btnGuardar.Location = New System.Drawing.Point(669, 88)
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(75, 23)
        Me.btnGuardar.TabIndex = 3
        Me.btnGuardar.Text = "Guardar"
        Me.btnGuardar.UseVisualStyleBackColor = True
        '
        'btnCancelar
        '
        Me.btnCancelar.Enabled = False
        Me.btnCancelar.Location = New System.Drawing.Point(669, 122)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(75, 23)
        Me.btnCancelar.TabIndex = 4
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnModificar
        '
        Me.btnModificar.Location = New System.Drawing.Point(669, 202)
        Me.btnModificar.Name = "btnModificar"
        Me.btnModificar.Size = New System.Drawing.Size(75, 23)
        Me.btnModificar.TabIndex = 5
        Me.btnModificar.Text = "Modificar"
        Me.btnModificar.UseVisualStyleBackColor = True
        '
        'btnActualizar
        '
        Me.btnActualizar.Enabled = False
        Me.btnActualizar.Location = New System.Drawing.Point(669, 231)
        Me.btnActualizar.Name = "btnActualizar"
        Me.btnActualizar.Size = New System.Drawing.Size(75, 23)
        Me.btnActualizar.TabIndex = 6
        Me.btnActualizar.Text = "Actualizar"
        Me.btnActualizar.UseVisualStyleBackColor = True
        '
        'frmCuentas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.ClientSize = New System.Drawing.Size(756, 265)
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
        Me.Name = "frmCuentas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Clientes"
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
    Friend WithEvents txtCalleReceptor As System.Windows.Forms.TextBox
    Friend WithEvents lbColonia As System.Windows.Forms.Label
    Friend WithEvents txtColoniaReceptor As System.Windows.Forms.TextBox
    Friend WithEvents lbLocalidad As System.Windows.Forms.Label
    Friend WithEvents txtLocalidadReceptor As System.Windows.Forms.TextBox
    Friend WithEvents lbMunicipio As System.Windows.Forms.Label
    Friend WithEvents txtMunicipioReceptor As System.Windows.Forms.TextBox
    Friend WithEvents lbEstado As System.Windows.Forms.Label
    Friend WithEvents txtEstadoReceptor As System.Windows.Forms.TextBox
    Friend WithEvents lbEmisor As System.Windows.Forms.Label
    Friend WithEvents cboEmisor As System.Windows.Forms.ComboBox
    Friend WithEvents lbNoExt As System.Windows.Forms.Label
    Friend WithEvents txtNoExtReceptor As System.Windows.Forms.TextBox
    Friend WithEvents lbCp As System.Windows.Forms.Label
    Friend WithEvents txtCpReceptor As System.Windows.Forms.TextBox
    Friend WithEvents lbPais As System.Windows.Forms.Label
    Friend WithEvents txtPaisReceptor As System.Windows.Forms.TextBox
    Friend WithEvents lbEmail1 As System.Windows.Forms.Label
    Friend WithEvents txtEmail1 As System.Windows.Forms.TextBox
    Friend WithEvents lbEmail2 As System.Windows.Forms.Label
    Friend WithEvents txtEmail2 As System.Windows.Forms.TextBox
    Friend WithEvents lbFamilia As System.Windows.Forms.Label
    Friend WithEvents txtFamilia As System.Windows.Forms.TextBox
    Friend WithEvents lbDescuento As System.Windows.Forms.Label
    Friend WithEvents txtDescuento As System.Windows.Forms.TextBox
    Friend WithEvents btnNuevo As System.Windows.Forms.Button
    Friend WithEvents btnGuardar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnModificar As System.Windows.Forms.Button
    Friend WithEvents btnActualizar As System.Windows.Forms.Button
End Class
