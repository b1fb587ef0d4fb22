<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSucursales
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSucursales))
        Me.lbCampo = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.cboNombre = New System.Windows.Forms.ComboBox()
        Me.lbNombre = New System.Windows.Forms.Label()
        Me.btnModificar = New System.Windows.Forms.Button()
        Me.btnNuevo = New System.Windows.Forms.Button()
        Me.btnActualizar = New System.Windows.Forms.Button()
        Me.btnGuardar = New System.Windows.Forms.Button()
        Me.lbEstado = New System.Windows.Forms.Label()
        Me.txtColonia = New System.Windows.Forms.TextBox()
        Me.txtEstado = New System.Windows.Forms.TextBox()
        Me.txtCp = New System.Windows.Forms.TextBox()
        Me.txtCalle = New System.Windows.Forms.TextBox()
        Me.lbMunicipio = New System.Windows.Forms.Label()
        Me.lbColonia = New System.Windows.Forms.Label()
        Me.txtMunicipio = New System.Windows.Forms.TextBox()
        Me.lbCp = New System.Windows.Forms.Label()
        Me.lbNoExt = New System.Windows.Forms.Label()
        Me.lbCalle = New System.Windows.Forms.Label()
        Me.txtNoExtEmisor = New System.Windows.Forms.TextBox()
        Me.lbPais = New System.Windows.Forms.Label()
        Me.txtPais = New System.Windows.Forms.TextBox()
        Me.txtNoInteriorEmisor = New System.Windows.Forms.TextBox()
        Me.lbNoInteriorEmisor = New System.Windows.Forms.Label()
        Me.lbEmisor = New System.Windows.Forms.Label()
        Me.cboEmisor = New System.Windows.Forms.ComboBox()
        Me.txtSerie = New System.Windows.Forms.TextBox()
        Me.lbSerie = New System.Windows.Forms.Label()
        Me.lbFolioEgreso = New System.Windows.Forms.Label()
        Me.txtFolioEgreso = New System.Windows.Forms.TextBox()
        Me.lbFolioIngreso = New System.Windows.Forms.Label()
        Me.txtFolioIngreso = New System.Windows.Forms.TextBox()
        Me.txtTimbresAsignados = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtId = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lbCampo
        '
        Me.lbCampo.AutoSize = True
        Me.lbCampo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCampo.ForeColor = System.Drawing.Color.DarkRed
        Me.lbCampo.Location = New System.Drawing.Point(595, 17)
        Me.lbCampo.Name = "lbCampo"
        Me.lbCampo.Size = New System.Drawing.Size(110, 13)
        Me.lbCampo.TabIndex = 114
        Me.lbCampo.Text = "Campo Obligatorio"
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.Gold
        Me.TextBox1.Location = New System.Drawing.Point(713, 14)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(29, 20)
        Me.TextBox1.TabIndex = 113
        '
        'btnCancelar
        '
        Me.btnCancelar.Enabled = False
        Me.btnCancelar.Location = New System.Drawing.Point(669, 122)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(75, 23)
        Me.btnCancelar.TabIndex = 105
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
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
        'lbNombre
        '
        Me.lbNombre.AutoSize = True
        Me.lbNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNombre.Location = New System.Drawing.Point(136, 16)
        Me.lbNombre.Name = "lbNombre"
        Me.lbNombre.Size = New System.Drawing.Size(50, 13)
        Me.lbNombre.TabIndex = 111
        Me.lbNombre.Text = "Nombre"
        '
        'btnModificar
        '
        Me.btnModificar.Location = New System.Drawing.Point(669, 202)
        Me.btnModificar.Name = "btnModificar"
        Me.btnModificar.Size = New System.Drawing.Size(75, 23)
        Me.btnModificar.TabIndex = 106
        Me.btnModificar.Text = "Modificar"
        Me.btnModificar.UseVisualStyleBackColor = True
        '
        'btnNuevo
        '
        Me.btnNuevo.Location = New System.Drawing.Point(669, 54)
        Me.btnNuevo.Name = "btnNuevo"
        Me.btnNuevo.Size = New System.Drawing.Size(75, 23)
        Me.btnNuevo.TabIndex = 107
        Me.btnNuevo.Text = "Nuevo"
        Me.btnNuevo.UseVisualStyleBackColor = True
        '
        'btnActualizar
        '
        Me.btnActualizar.Enabled = False
        Me.btnActualizar.Location = New System.Drawing.Point(669, 231)
        Me.btnActualizar.Name = "btnActualizar"
        Me.btnActualizar.Size = New System.Drawing.Size(75, 23)
        Me.btnActualizar.TabIndex = 108
        Me.btnActualizar.Text = "Actualizar"
        Me.btnActualizar.UseVisualStyleBackColor = True
        '
        'btnGuardar
        '
        Me.btnGuardar.Enabled = False
        Me.btnGuardar.Location = New System.Drawing.Point(669, 88)
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(75, 23)
        Me.btnGuardar.TabIndex = 109
        Me.btnGuardar.Text = "Guardar"
        Me.btnGuardar.UseVisualStyleBackColor = True
        '
        'lbEstado
        '
        Me.lbEstado.AutoSize = True
        Me.lbEstado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbEstado.ForeColor = System.Drawing.Color.White
        Me.lbEstado.Location = New System.Drawing.Point(8, 117)
        Me.lbEstado.Name = "lbEstado"
        Me.lbEstado.Size = New System.Drawing.Size(46, 13)
        Me.lbEstado.TabIndex = 134
        Me.lbEstado.Text = "Estado"
        '
        'txtColonia
        '
        Me.txtColonia.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtColonia.Enabled = False
        Me.txtColonia.Location = New System.Drawing.Point(409, 114)
        Me.txtColonia.Name = "txtColonia"
        Me.txtColonia.Size = New System.Drawing.Size(201, 20)
        Me.txtColonia.TabIndex = 9
        '
        'txtEstado
        '
        Me.txtEstado.BackColor = System.Drawing.SystemColors.Window
        Me.txtEstado.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtEstado.Enabled = False
        Me.txtEstado.Location = New System.Drawing.Point(78, 114)
        Me.txtEstado.Name = "txtEstado"
        Me.txtEstado.Size = New System.Drawing.Size(201, 20)
        Me.txtEstado.TabIndex = 3
        '
        'txtCp
        '
        Me.txtCp.BackColor = System.Drawing.SystemColors.Window
        Me.txtCp.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCp.Enabled = False
        Me.txtCp.Location = New System.Drawing.Point(78, 177)
        Me.txtCp.Name = "txtCp"
        Me.txtCp.Size = New System.Drawing.Size(201, 20)
        Me.txtCp.TabIndex = 5
        '
        'txtCalle
        '
        Me.txtCalle.BackColor = System.Drawing.SystemColors.Window
        Me.txtCalle.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCalle.Enabled = False
        Me.txtCalle.Location = New System.Drawing.Point(78, 51)
        Me.txtCalle.Name = "txtCalle"
        Me.txtCalle.Size = New System.Drawing.Size(201, 20)
        Me.txtCalle.TabIndex = 1
        '
        'lbMunicipio
        '
        Me.lbMunicipio.AutoSize = True
        Me.lbMunicipio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbMunicipio.ForeColor = System.Drawing.Color.White
        Me.lbMunicipio.Location = New System.Drawing.Point(9, 148)
        Me.lbMunicipio.Name = "lbMunicipio"
        Me.lbMunicipio.Size = New System.Drawing.Size(61, 13)
        Me.lbMunicipio.TabIndex = 136
        Me.lbMunicipio.Text = "Municipio"
        '
        'lbColonia
        '
        Me.lbColonia.AutoSize = True
        Me.lbColonia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbColonia.ForeColor = System.Drawing.Color.White
        Me.lbColonia.Location = New System.Drawing.Point(345, 117)
        Me.lbColonia.Name = "lbColonia"
        Me.lbColonia.Size = New System.Drawing.Size(49, 13)
        Me.lbColonia.TabIndex = 133
        Me.lbColonia.Text = "Colonia"
        '
        'txtMunicipio
        '
        Me.txtMunicipio.BackColor = System.Drawing.SystemColors.Window
        Me.txtMunicipio.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMunicipio.Enabled = False
        Me.txtMunicipio.Location = New System.Drawing.Point(78, 145)
        Me.txtMunicipio.Name = "txtMunicipio"
        Me.txtMunicipio.Size = New System.Drawing.Size(201, 20)
        Me.txtMunicipio.TabIndex = 4
        '
        'lbCp
        '
        Me.lbCp.AutoSize = True
        Me.lbCp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCp.ForeColor = System.Drawing.Color.White
        Me.lbCp.Location = New System.Drawing.Point(40, 180)
        Me.lbCp.Name = "lbCp"
        Me.lbCp.Size = New System.Drawing.Size(23, 13)
        Me.lbCp.TabIndex = 132
        Me.lbCp.Text = "CP"
        '
        'lbNoExt
        '
        Me.lbNoExt.AutoSize = True
        Me.lbNoExt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNoExt.ForeColor = System.Drawing.Color.White
        Me.lbNoExt.Location = New System.Drawing.Point(349, 54)
        Me.lbNoExt.Name = "lbNoExt"
        Me.lbNoExt.Size = New System.Drawing.Size(45, 13)
        Me.lbNoExt.TabIndex = 137
        Me.lbNoExt.Text = "No Ext"
        '
        'lbCalle
        '
        Me.lbCalle.AutoSize = True
        Me.lbCalle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCalle.ForeColor = System.Drawing.Color.White
        Me.lbCalle.Location = New System.Drawing.Point(8, 54)
        Me.lbCalle.Name = "lbCalle"
        Me.lbCalle.Size = New System.Drawing.Size(35, 13)
        Me.lbCalle.TabIndex = 131
        Me.lbCalle.Text = "Calle"
        '
        'txtNoExtEmisor
        '
        Me.txtNoExtEmisor.BackColor = System.Drawing.SystemColors.Window
        Me.txtNoExtEmisor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNoExtEmisor.Enabled = False
        Me.txtNoExtEmisor.Location = New System.Drawing.Point(409, 51)
        Me.txtNoExtEmisor.Name = "txtNoExtEmisor"
        Me.txtNoExtEmisor.Size = New System.Drawing.Size(201, 20)
        Me.txtNoExtEmisor.TabIndex = 7
        '
        'lbPais
        '
        Me.lbPais.AutoSize = True
        Me.lbPais.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPais.ForeColor = System.Drawing.Color.White
        Me.lbPais.Location = New System.Drawing.Point(9, 85)
        Me.lbPais.Name = "lbPais"
        Me.lbPais.Size = New System.Drawing.Size(31, 13)
        Me.lbPais.TabIndex = 138
        Me.lbPais.Text = "Pais"
        '
        'txtPais
        '
        Me.txtPais.BackColor = System.Drawing.Color.Gold
        Me.txtPais.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPais.Enabled = False
        Me.txtPais.Location = New System.Drawing.Point(78, 82)
        Me.txtPais.Name = "txtPais"
        Me.txtPais.Size = New System.Drawing.Size(201, 20)
        Me.txtPais.TabIndex = 2
        '
        'txtNoInteriorEmisor
        '
        Me.txtNoInteriorEmisor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNoInteriorEmisor.Enabled = False
        Me.txtNoInteriorEmisor.Location = New System.Drawing.Point(409, 82)
        Me.txtNoInteriorEmisor.Name = "txtNoInteriorEmisor"
        Me.txtNoInteriorEmisor.Size = New System.Drawing.Size(201, 20)
        Me.txtNoInteriorEmisor.TabIndex = 8
        '
        'lbNoInteriorEmisor
        '
        Me.lbNoInteriorEmisor.AutoSize = True
        Me.lbNoInteriorEmisor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNoInteriorEmisor.ForeColor = System.Drawing.Color.White
        Me.lbNoInteriorEmisor.Location = New System.Drawing.Point(352, 85)
        Me.lbNoInteriorEmisor.Name = "lbNoInteriorEmisor"
        Me.lbNoInteriorEmisor.Size = New System.Drawing.Size(42, 13)
        Me.lbNoInteriorEmisor.TabIndex = 139
        Me.lbNoInteriorEmisor.Text = "No Int"
        '
        'lbEmisor
        '
        Me.lbEmisor.AutoSize = True
        Me.lbEmisor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbEmisor.ForeColor = System.Drawing.Color.White
        Me.lbEmisor.Location = New System.Drawing.Point(8, 208)
        Me.lbEmisor.Name = "lbEmisor"
        Me.lbEmisor.Size = New System.Drawing.Size(44, 13)
        Me.lbEmisor.TabIndex = 141
        Me.lbEmisor.Text = "Emisor"
        '
        'cboEmisor
        '
        Me.cboEmisor.BackColor = System.Drawing.Color.Gold
        Me.cboEmisor.Enabled = False
        Me.cboEmisor.FormattingEnabled = True
        Me.cboEmisor.Location = New System.Drawing.Point(78, 208)
        Me.cboEmisor.Name = "cboEmisor"
        Me.cboEmisor.Size = New System.Drawing.Size(272, 21)
        Me.cboEmisor.TabIndex = 6
        '
        'txtSerie
        '
        Me.txtSerie.BackColor = System.Drawing.Color.Gold
        Me.txtSerie.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSerie.Enabled = False
        Me.txtSerie.Location = New System.Drawing.Point(409, 145)
        Me.txtSerie.Name = "txtSerie"
        Me.txtSerie.Size = New System.Drawing.Size(201, 20)
        Me.txtSerie.TabIndex = 10
        '
        'lbSerie
        '
        Me.lbSerie.AutoSize = True
        Me.lbSerie.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbSerie.ForeColor = System.Drawing.Color.White
        Me.lbSerie.Location = New System.Drawing.Point(358, 148)
        Me.lbSerie.Name = "lbSerie"
        Me.lbSerie.Size = New System.Drawing.Size(36, 13)
        Me.lbSerie.TabIndex = 147
        Me.lbSerie.Text = "Serie"
        '
        'lbFolioEgreso
        '
        Me.lbFolioEgreso.AutoSize = True
        Me.lbFolioEgreso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbFolioEgreso.ForeColor = System.Drawing.Color.White
        Me.lbFolioEgreso.Location = New System.Drawing.Point(406, 214)
        Me.lbFolioEgreso.Name = "lbFolioEgreso"
        Me.lbFolioEgreso.Size = New System.Drawing.Size(77, 13)
        Me.lbFolioEgreso.TabIndex = 146
        Me.lbFolioEgreso.Text = "Folio Egreso"
        '
        'txtFolioEgreso
        '
        Me.txtFolioEgreso.BackColor = System.Drawing.Color.Gold
        Me.txtFolioEgreso.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFolioEgreso.Enabled = False
        Me.txtFolioEgreso.Location = New System.Drawing.Point(492, 211)
        Me.txtFolioEgreso.Name = "txtFolioEgreso"
        Me.txtFolioEgreso.Size = New System.Drawing.Size(118, 20)
        Me.txtFolioEgreso.TabIndex = 12
        Me.txtFolioEgreso.Text = "0"
        '
        'lbFolioIngreso
        '
        Me.lbFolioIngreso.AutoSize = True
        Me.lbFolioIngreso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbFolioIngreso.ForeColor = System.Drawing.Color.White
        Me.lbFolioIngreso.Location = New System.Drawing.Point(406, 183)
        Me.lbFolioIngreso.Name = "lbFolioIngreso"
        Me.lbFolioIngreso.Size = New System.Drawing.Size(80, 13)
        Me.lbFolioIngreso.TabIndex = 145
        Me.lbFolioIngreso.Text = "Folio Ingreso"
        '
        'txtFolioIngreso
        '
        Me.txtFolioIngreso.BackColor = System.Drawing.Color.Gold
        Me.txtFolioIngreso.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFolioIngreso.Enabled = False
        Me.txtFolioIngreso.Location = New System.Drawing.Point(492, 180)
        Me.txtFolioIngreso.Name = "txtFolioIngreso"
        Me.txtFolioIngreso.Size = New System.Drawing.Size(118, 20)
        Me.txtFolioIngreso.TabIndex = 11
        Me.txtFolioIngreso.Text = "0"
        '
        'txtTimbresAsignados
        '
        Me.txtTimbresAsignados.Enabled = False
        Me.txtTimbresAsignados.Location = New System.Drawing.Point(492, 237)
        Me.txtTimbresAsignados.Name = "txtTimbresAsignados"
        Me.txtTimbresAsignados.Size = New System.Drawing.Size(118, 20)
        Me.txtTimbresAsignados.TabIndex = 13
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(370, 240)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(113, 13)
        Me.Label1.TabIndex = 148
        Me.Label1.Text = "Timbres Asignados"
        '
        'txtId
        '
        Me.txtId.BackColor = System.Drawing.Color.White
        Me.txtId.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtId.Enabled = False
        Me.txtId.Location = New System.Drawing.Point(35, 13)
        Me.txtId.Name = "txtId"
        Me.txtId.Size = New System.Drawing.Size(73, 20)
        Me.txtId.TabIndex = 149
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(9, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(20, 13)
        Me.Label2.TabIndex = 150
        Me.Label2.Text = "ID"
        '
        'frmSucursales
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.ClientSize = New System.Drawing.Size(756, 260)
        Me.Controls.Add(Me.txtId)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtTimbresAsignados)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtSerie)
        Me.Controls.Add(Me.lbSerie)
        Me.Controls.Add(Me.lbFolioEgreso)
        Me.Controls.Add(Me.txtFolioEgreso)
        Me.Controls.Add(Me.lbFolioIngreso)
        Me.Controls.Add(Me.txtFolioIngreso)
        Me.Controls.Add(Me.lbEmisor)
        Me.Controls.Add(Me.cboEmisor)
        Me.Controls.Add(Me.lbEstado)
        Me.Controls.Add(Me.txtColonia)
        Me.Controls.Add(Me.txtEstado)
        Me.Controls.Add(Me.txtCp)
        Me.Controls.Add(Me.txtCalle)
        Me.Controls.Add(Me.lbMunicipio)
        Me.Controls.Add(Me.lbColonia)
        Me.Controls.Add(Me.txtMunicipio)
        Me.Controls.Add(Me.lbCp)
        Me.Controls.Add(Me.lbNoExt)
        Me.Controls.Add(Me.lbCalle)
        Me.Controls.Add(Me.txtNoExtEmisor)
        Me.Controls.Add(Me.lbPais)
        Me.Controls.Add(Me.txtPais)
        Me.Controls.Add(Me.txtNoInteriorEmisor)
        Me.Controls.Add(Me.lbNoInteriorEmisor)
        Me.Controls.Add(Me.lbCampo)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.cboNombre)
        Me.Controls.Add(Me.lbNombre)
        Me.Controls.Add(Me.btnModificar)
        Me.Controls.Add(Me.btnNuevo)
        Me.Controls.Add(Me.btnActualizar)
        Me.Controls.Add(Me.btnGuardar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSucursales"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sucursales"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbCampo As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents cboNombre As System.Windows.Forms.ComboBox
    Friend WithEvents lbNombre As System.Windows.Forms.Label
    Friend WithEvents btnModificar As System.Windows.Forms.Button
    Friend WithEvents btnNuevo As System.Windows.Forms.Button
    Friend WithEvents btnActualizar As System.Windows.Forms.Button
    Friend WithEvents btnGuardar As System.Windows.Forms.Button
    Friend WithEvents lbEstado As System.Windows.Forms.Label
    Friend WithEvents txtColonia As System.Windows.Forms.TextBox
    Friend WithEvents txtEstado As System.Windows.Forms.TextBox
    Friend WithEvents txtCp As System.Windows.Forms.TextBox
    Friend WithEvents txtCalle As System.Windows.Forms.TextBox
    Friend WithEvents lbMunicipio As System.Windows.Forms.Label
    Friend WithEvents lbColonia As System.Windows.Forms.Label
    Friend WithEvents txtMunicipio As System.Windows.Forms.TextBox
    Friend WithEvents lbCp As System.Windows.Forms.Label
    Friend WithEvents lbNoExt As System.Windows.Forms.Label
    Friend WithEvents lbCalle As System.Windows.Forms.Label
    Friend WithEvents txtNoExtEmisor As System.Windows.Forms.TextBox
    Friend WithEvents lbPais As System.Windows.Forms.Label
    Friend WithEvents txtPais As System.Windows.Forms.TextBox
    Friend WithEvents txtNoInteriorEmisor As System.Windows.Forms.TextBox
    Friend WithEvents lbNoInteriorEmisor As System.Windows.Forms.Label
    Friend WithEvents lbEmisor As System.Windows.Forms.Label
    Friend WithEvents cboEmisor As System.Windows.Forms.ComboBox
    Friend WithEvents txtSerie As System.Windows.Forms.TextBox
    Friend WithEvents lbSerie As System.Windows.Forms.Label
    Friend WithEvents lbFolioEgreso As System.Windows.Forms.Label
    Friend WithEvents txtFolioEgreso As System.Windows.Forms.TextBox
    Friend WithEvents lbFolioIngreso As System.Windows.Forms.Label
    Friend WithEvents txtFolioIngreso As System.Windows.Forms.TextBox
    Friend WithEvents txtTimbresAsignados As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtId As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
