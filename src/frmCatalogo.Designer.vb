<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCatalogo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCatalogo))
        Me.lbCampo = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtPrecioVenta = New System.Windows.Forms.TextBox()
        Me.lbVenta = New System.Windows.Forms.Label()
        Me.txtPrecio = New System.Windows.Forms.TextBox()
        Me.lbPrecio = New System.Windows.Forms.Label()
        Me.txtMaximo = New System.Windows.Forms.TextBox()
        Me.lbMaximo = New System.Windows.Forms.Label()
        Me.txtMinimo = New System.Windows.Forms.TextBox()
        Me.lbMin = New System.Windows.Forms.Label()
        Me.txtImagen = New System.Windows.Forms.TextBox()
        Me.lbImagen = New System.Windows.Forms.Label()
        Me.ptrProducto = New System.Windows.Forms.PictureBox()
        Me.cboUnidad = New System.Windows.Forms.ComboBox()
        Me.txtCodeBarras = New System.Windows.Forms.TextBox()
        Me.lbCodBarras = New System.Windows.Forms.Label()
        Me.lbUnidad = New System.Windows.Forms.Label()
        Me.cboDescripcion = New System.Windows.Forms.ComboBox()
        Me.lbDescripcion = New System.Windows.Forms.Label()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.lbCodigo = New System.Windows.Forms.Label()
        Me.btnModificar = New System.Windows.Forms.Button()
        Me.btnNuevo = New System.Windows.Forms.Button()
        Me.btnActualizar = New System.Windows.Forms.Button()
        Me.btnGuardar = New System.Windows.Forms.Button()
        Me.btnBorrar = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.chkInactivos = New System.Windows.Forms.CheckBox()
        Me.btnActivar = New System.Windows.Forms.Button()
        Me.Panel2.SuspendLayout()
        CType(Me.ptrProducto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbCampo
        '
        Me.lbCampo.AutoSize = True
        Me.lbCampo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCampo.ForeColor = System.Drawing.Color.DarkRed
        Me.lbCampo.Location = New System.Drawing.Point(268, 8)
        Me.lbCampo.Name = "lbCampo"
        Me.lbCampo.Size = New System.Drawing.Size(68, 13)
        Me.lbCampo.TabIndex = 118
        Me.lbCampo.Text = "Obligatorio"
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.Gold
        Me.TextBox1.Enabled = False
        Me.TextBox1.Location = New System.Drawing.Point(339, 5)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(29, 20)
        Me.TextBox1.TabIndex = 117
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.txtPrecioVenta)
        Me.Panel2.Controls.Add(Me.lbVenta)
        Me.Panel2.Controls.Add(Me.txtPrecio)
        Me.Panel2.Controls.Add(Me.lbPrecio)
        Me.Panel2.Controls.Add(Me.txtMaximo)
        Me.Panel2.Controls.Add(Me.lbMaximo)
        Me.Panel2.Controls.Add(Me.txtMinimo)
        Me.Panel2.Controls.Add(Me.lbMin)
        Me.Panel2.Controls.Add(Me.txtImagen)
        Me.Panel2.Controls.Add(Me.lbImagen)
        Me.Panel2.Controls.Add(Me.ptrProducto)
        Me.Panel2.Controls.Add(Me.cboUnidad)
        Me.Panel2.Controls.Add(Me.txtCodeBarras)
        Me.Panel2.Controls.Add(Me.lbCodBarras)
        Me.Panel2.Controls.Add(Me.lbUnidad)
        Me.Panel2.Controls.Add(Me.cboDescripcion)
        Me.Panel2.Controls.Add(Me.lbDescripcion)
        Me.Panel2.Location = New System.Drawing.Point(12, 31)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(509, 277)
        Me.Panel2.TabIndex = 1
        '
        'txtPrecioVenta
        '
        Me.txtPrecioVenta.BackColor = System.Drawing.Color.Gold
        Me.txtPrecioVenta.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPrecioVenta.Enabled = False
        Me.txtPrecioVenta.Location = New System.Drawing.Point(448, 86)
        Me.txtPrecioVenta.Name = "txtPrecioVenta"
        Me.txtPrecioVenta.Size = New System.Drawing.Size(55, 20)
        Me.txtPrecioVenta.TabIndex = 6
        Me.txtPrecioVenta.Text = "0"
        '
        'lbVenta
        '
        Me.lbVenta.AutoSize = True
        Me.lbVenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbVenta.ForeColor = System.Drawing.Color.Black
        Me.lbVenta.Location = New System.Drawing.Point(389, 89)
        Me.lbVenta.Name = "lbVenta"
        Me.lbVenta.Size = New System.Drawing.Size(56, 13)
        Me.lbVenta.TabIndex = 125
        Me.lbVenta.Text = "P. Venta"
        '
        'txtPrecio
        '
        Me.txtPrecio.BackColor = System.Drawing.Color.Gold
        Me.txtPrecio.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPrecio.Enabled = False
        Me.txtPrecio.Location = New System.Drawing.Point(448, 58)
        Me.txtPrecio.Name = "txtPrecio"
        Me.txtPrecio.Size = New System.Drawing.Size(55, 20)
        Me.txtPrecio.TabIndex = 5
        Me.txtPrecio.Text = "0"
        '
        'lbPrecio
        '
        Me.lbPrecio.AutoSize = True
        Me.lbPrecio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPrecio.ForeColor = System.Drawing.Color.Black
        Me.lbPrecio.Location = New System.Drawing.Point(396, 59)
        Me.lbPrecio.Name = "lbPrecio"
        Me.lbPrecio.Size = New System.Drawing.Size(43, 13)
        Me.lbPrecio.TabIndex = 123
        Me.lbPrecio.Text = "Precio"
        '
        'txtMaximo
        '
        Me.txtMaximo.BackColor = System.Drawing.Color.White
        Me.txtMaximo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMaximo.Enabled = False
        Me.txtMaximo.Location = New System.Drawing.Point(343, 58)
        Me.txtMaximo.Name = "txtMaximo"
        Me.txtMaximo.Size = New System.Drawing.Size(36, 20)
        Me.txtMaximo.TabIndex = 4
        Me.txtMaximo.Text = "10"
        '
        'lbMaximo
        '
        Me.lbMaximo.AutoSize = True
        Me.lbMaximo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbMaximo.ForeColor = System.Drawing.Color.Black
        Me.lbMaximo.Location = New System.Drawing.Point(291, 59)
        Me.lbMaximo.Name = "lbMaximo"
        Me.lbMaximo.Size = New System.Drawing.Size(49, 13)
        Me.lbMaximo.TabIndex = 121
        Me.lbMaximo.Text = "Maximo"
        '
        'txtMinimo
        '
        Me.txtMinimo.BackColor = System.Drawing.Color.White
        Me.txtMinimo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMinimo.Enabled = False
        Me.txtMinimo.Location = New System.Drawing.Point(243, 59)
        Me.txtMinimo.Name = "txtMinimo"
        Me.txtMinimo.Size = New System.Drawing.Size(36, 20)
        Me.txtMinimo.TabIndex = 3
        Me.txtMinimo.Text = "0"
        '
        'lbMin
        '
        Me.lbMin.AutoSize = True
        Me.lbMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbMin.ForeColor = System.Drawing.Color.Black
        Me.lbMin.Location = New System.Drawing.Point(194, 59)
        Me.lbMin.Name = "lbMin"
        Me.lbMin.Size = New System.Drawing.Size(46, 13)
        Me.lbMin.TabIndex = 119
        Me.lbMin.Text = "Minimo"
        '
        'txtImagen
        '
        Me.txtImagen.BackColor = System.Drawing.Color.White
        Me.txtImagen.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtImagen.Enabled = False
        Me.txtImagen.Location = New System.Drawing.Point(83, 86)
        Me.txtImagen.Name = "txtImagen"
        Me.txtImagen.Size = New System.Drawing.Size(296, 20)
        Me.txtImagen.TabIndex = 7
        '
        'lbImagen
        '
        Me.lbImagen.AutoSize = True
        Me.lbImagen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbImagen.ForeColor = System.Drawing.Color.Black
        Me.lbImagen.Location = New System.Drawing.Point(23, 86)
        Me.lbImagen.Name = "lbImagen"
        Me.lbImagen.Size = New System.Drawing.Size(52, 13)
        Me.lbImagen.TabIndex = 117
        Me.lbImagen.Text = " Imagen"
        '
        'ptrProducto
        '
        Me.ptrProducto.Enabled = False
        Me.ptrProducto.Location = New System.Drawing.Point(12, 112)
        Me.ptrProducto.Name = "ptrProducto"
        Me.ptrProducto.Size = New System.Drawing.Size(490, 155)
        Me.ptrProducto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ptrProducto.TabIndex = 116
        Me.ptrProducto.TabStop = False
        '
        'cboUnidad
        '
        Me.cboUnidad.BackColor = System.Drawing.Color.Gold
        Me.cboUnidad.Enabled = False
        Me.cboUnidad.FormattingEnabled = True
        Me.cboUnidad.Items.AddRange(New Object() {"NO APLICA", "KILO  ", "GRAMO  ", "METRO LINEAL  ", "METRO CUADRADO  ", "METRO CUBICO  ", "PIEZA  ", "CABEZA  ", "LITRO  ", "PAR  ", "KILOWATT  ", "MILLAR  ", "JUEGO  ", "KILOWATT/HORA  ", "TONELADA", "BARRIL  ", "GRAMO NETO  ", "DECENAS  ", "CIENTOS", "DOCENAS  ", "CAJA  ", "BOTELLA", "SERVICIOS"})
        Me.cboUnidad.Location = New System.Drawing.Point(83, 58)
        Me.cboUnidad.Name = "cboUnidad"
        Me.cboUnidad.Size = New System.Drawing.Size(103, 21)
        Me.cboUnidad.TabIndex = 2
        '
        'txtCodeBarras
        '
        Me.txtCodeBarras.BackColor = System.Drawing.Color.White
        Me.txtCodeBarras.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodeBarras.Enabled = False
        Me.txtCodeBarras.Location = New System.Drawing.Point(83, 32)
        Me.txtCodeBarras.Name = "txtCodeBarras"
        Me.txtCodeBarras.Size = New System.Drawing.Size(419, 20)
        Me.txtCodeBarras.TabIndex = 1
        '
        'lbCodBarras
        '
        Me.lbCodBarras.AutoSize = True
        Me.lbCodBarras.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCodBarras.ForeColor = System.Drawing.Color.Black
        Me.lbCodBarras.Location = New System.Drawing.Point(3, 34)
        Me.lbCodBarras.Name = "lbCodBarras"
        Me.lbCodBarras.Size = New System.Drawing.Size(73, 13)
        Me.lbCodBarras.TabIndex = 44
        Me.lbCodBarras.Text = "COD Barras"
        '
        'lbUnidad
        '
        Me.lbUnidad.AutoSize = True
        Me.lbUnidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbUnidad.ForeColor = System.Drawing.Color.Black
        Me.lbUnidad.Location = New System.Drawing.Point(28, 61)
        Me.lbUnidad.Name = "lbUnidad"
        Me.lbUnidad.Size = New System.Drawing.Size(47, 13)
        Me.lbUnidad.TabIndex = 27
        Me.lbUnidad.Text = "Unidad"
        '
        'cboDescripcion
        '
        Me.cboDescripcion.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboDescripcion.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboDescripcion.BackColor = System.Drawing.Color.Gold
        Me.cboDescripcion.FormattingEnabled = True
        Me.cboDescripcion.Location = New System.Drawing.Point(83, 5)
        Me.cboDescripcion.Name = "cboDescripcion"
        Me.cboDescripcion.Size = New System.Drawing.Size(419, 21)
        Me.cboDescripcion.TabIndex = 0
        '
        'lbDescripcion
        '
        Me.lbDescripcion.AutoSize = True
        Me.lbDescripcion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbDescripcion.Location = New System.Drawing.Point(3, 8)
        Me.lbDescripcion.Name = "lbDescripcion"
        Me.lbDescripcion.Size = New System.Drawing.Size(74, 13)
        Me.lbDescripcion.TabIndex = 115
        Me.lbDescripcion.Text = "Descripcion"
        '
        'btnCancelar
        '
        Me.btnCancelar.Enabled = False
        Me.btnCancelar.Location = New System.Drawing.Point(540, 86)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(75, 23)
        Me.btnCancelar.TabIndex = 3
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'txtCodigo
        '
        Me.txtCodigo.BackColor = System.Drawing.Color.Gold
        Me.txtCodigo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodigo.Enabled = False
        Me.txtCodigo.Location = New System.Drawing.Point(56, 5)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(204, 20)
        Me.txtCodigo.TabIndex = 0
        '
        'lbCodigo
        '
        Me.lbCodigo.AutoSize = True
        Me.lbCodigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCodigo.Location = New System.Drawing.Point(4, 8)
        Me.lbCodigo.Name = "lbCodigo"
        Me.lbCodigo.Size = New System.Drawing.Size(46, 13)
        Me.lbCodigo.TabIndex = 114
        Me.lbCodigo.Text = "Codigo"
        '
        'btnModificar
        '
        Me.btnModificar.Location = New System.Drawing.Point(539, 138)
        Me.btnModificar.Name = "btnModificar"
        Me.btnModificar.Size = New System.Drawing.Size(75, 23)
        Me.btnModificar.TabIndex = 4
        Me.btnModificar.Text = "Modificar"
        Me.btnModificar.UseVisualStyleBackColor = True
        '
        'btnNuevo
        '
        Me.btnNuevo.Location = New System.Drawing.Point(539, 8)
        Me.btnNuevo.Name = "btnNuevo"
        Me.btnNuevo.Size = New System.Drawing.Size(75, 23)
        Me.btnNuevo.TabIndex = 1
        Me.btnNuevo.Text = "Nuevo"
        Me.btnNuevo.UseVisualStyleBackColor = True
        '
        'btnActualizar
        '
        Me.btnActualizar.Enabled = False
        Me.btnActualizar.Location = New System.Drawing.Point(539, 167)
        Me.btnActualizar.Name = "btnActualizar"
        Me.btnActualizar.Size = New System.Drawing.Size(75, 23)
        Me.btnActualizar.TabIndex = 5
        Me.btnActualizar.Text = "Actualizar"
        Me.btnActualizar.UseVisualStyleBackColor = True
        '
        'btnGuardar
        '
        Me.btnGuardar.Enabled = False
        Me.btnGuardar.Location = New System.Drawing.Point(539, 37)
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(75, 23)
        Me.btnGuardar.TabIndex = 2
        Me.btnGuardar.Text = "Guardar"
        Me.btnGuardar.UseVisualStyleBackColor = True
        '
        'btnBorrar
        '
        Me.btnBorrar.Location = New System.Drawing.Point(540, 277)
        Me.btnBorrar.Name = "btnBorrar"
        Me.btnBorrar.Size = New System.Drawing.Size(75, 23)
        Me.btnBorrar.TabIndex = 6
        Me.btnBorrar.Text = "Desactivar"
        Me.btnBorrar.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'chkInactivos
        '
        Me.chkInactivos.AutoSize = True
        Me.chkInactivos.Location = New System.Drawing.Point(406, 8)
        Me.chkInactivos.Name = "chkInactivos"
        Me.chkInactivos.Size = New System.Drawing.Size(107, 17)
        Me.chkInactivos.TabIndex = 119
        Me.chkInactivos.Text = "Mostrar Inactivos"
        Me.chkInactivos.UseVisualStyleBackColor = True
        '
        'btnActivar
        '
        Me.btnActivar.Location = New System.Drawing.Point(540, 234)
        Me.btnActivar.Name = "btnActivar"
        Me.btnActivar.Size = New System.Drawing.Size(75, 23)
        Me.btnActivar.TabIndex = 120
        Me.btnActivar.Text = "Activar"
        Me.btnActivar.UseVisualStyleBackColor = True
        '
        'frmCatalogo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DarkGray
        Me.ClientSize = New System.Drawing.Size(626, 320)
        Me.Controls.Add(Me.btnActivar)
        Me.Controls.Add(Me.chkInactivos)
        Me.Controls.Add(Me.btnBorrar)
        Me.Controls.Add(Me.lbCampo)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.txtCodigo)
        Me.Controls.Add(Me.lbCodigo)
        Me.Controls.Add(Me.btnModificar)
        Me.Controls.Add(Me.btnNuevo)
        Me.Controls.Add(Me.btnActualizar)
        Me.Controls.Add(Me.btnGuardar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmCatalogo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Catalogo"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.ptrProducto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lbCampo As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cboUnidad As System.Windows.Forms.ComboBox
    Friend WithEvents txtCodeBarras As System.Windows.Forms.TextBox
    Friend WithEvents lbCodBarras As System.Windows.Forms.Label
    Friend WithEvents lbUnidad As System.Windows.Forms.Label
    Friend WithEvents cboDescripcion As System.Windows.Forms.ComboBox
    Friend WithEvents lbDescripcion As System.Windows.Forms.Label
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents lbCodigo As System.Windows.Forms.Label
    Friend WithEvents btnModificar As System.Windows.Forms.Button
    Friend WithEvents btnNuevo As System.Windows.Forms.Button
    Friend WithEvents btnActualizar As System.Windows.Forms.Button
    Friend WithEvents btnGuardar As System.Windows.Forms.Button
    Friend WithEvents btnBorrar As System.Windows.Forms.Button
    Friend WithEvents lbImagen As System.Windows.Forms.Label
    Friend WithEvents ptrProducto As System.Windows.Forms.PictureBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents txtImagen As System.Windows.Forms.TextBox
    Friend WithEvents chkInactivos As System.Windows.Forms.CheckBox
    Friend WithEvents btnActivar As System.Windows.Forms.Button
    Friend WithEvents txtMaximo As System.Windows.Forms.TextBox
    Friend WithEvents lbMaximo As System.Windows.Forms.Label
    Friend WithEvents txtMinimo As System.Windows.Forms.TextBox
    Friend WithEvents lbMin As System.Windows.Forms.Label
    Friend WithEvents txtPrecio As System.Windows.Forms.TextBox
    Friend WithEvents lbPrecio As System.Windows.Forms.Label
    Friend WithEvents txtPrecioVenta As System.Windows.Forms.TextBox
    Friend WithEvents lbVenta As System.Windows.Forms.Label
End Class
