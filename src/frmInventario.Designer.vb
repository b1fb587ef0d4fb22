<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInventario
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInventario))
        Me.txtCode_Barras = New System.Windows.Forms.TextBox
        Me.lbCode_Barras = New System.Windows.Forms.Label
        Me.lbProducto = New System.Windows.Forms.Label
        Me.txtCodigo = New System.Windows.Forms.TextBox
        Me.lbCodigo = New System.Windows.Forms.Label
        Me.txtProducto = New System.Windows.Forms.TextBox
        Me.ptrProducto = New System.Windows.Forms.PictureBox
        Me.txtCantidad = New System.Windows.Forms.TextBox
        Me.lbPzas = New System.Windows.Forms.Label
        Me.lbUnidad = New System.Windows.Forms.Label
        Me.txtUnidad = New System.Windows.Forms.TextBox
        Me.btnEntrada = New System.Windows.Forms.Button
        Me.txtPiezas = New System.Windows.Forms.TextBox
        Me.pnlListado = New System.Windows.Forms.Panel
        Me.grpFiltro = New System.Windows.Forms.GroupBox
        Me.chkAbajoMinimo = New System.Windows.Forms.CheckBox
        Me.chkAbajoMax = New System.Windows.Forms.CheckBox
        Me.btnActualizar = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.lbA = New System.Windows.Forms.Label
        Me.txtIntervaloMayor = New System.Windows.Forms.TextBox
        Me.txtIntervaloMenor = New System.Windows.Forms.TextBox
        Me.chkIntervalo0to5 = New System.Windows.Forms.CheckBox
        Me.chkTodos = New System.Windows.Forms.CheckBox
        Me.cboPorDescripcion = New System.Windows.Forms.ComboBox
        Me.cboPorCodigo = New System.Windows.Forms.ComboBox
        Me.lbPorCodigo = New System.Windows.Forms.Label
        Me.lbPorDescripcion = New System.Windows.Forms.Label
        Me.lbListado = New System.Windows.Forms.Label
        Me.pagMovimientos = New System.Windows.Forms.TabControl
        Me.pagProductos = New System.Windows.Forms.TabPage
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtDescripcionMovimiento = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboTipoMovimiento = New System.Windows.Forms.ComboBox
        Me.lbMov = New System.Windows.Forms.Label
        Me.txtPrecioVenta = New System.Windows.Forms.TextBox
        Me.lbPrecioVenta = New System.Windows.Forms.Label
        Me.txtPrecio = New System.Windows.Forms.TextBox
        Me.lbPrecio = New System.Windows.Forms.Label
        Me.txtMaximo = New System.Windows.Forms.TextBox
        Me.lbMaximo = New System.Windows.Forms.Label
        Me.txtMinimo = New System.Windows.Forms.TextBox
        Me.lbMin = New System.Windows.Forms.Label
        Me.pagTabla = New System.Windows.Forms.TabPage
        Me.btnImprimir = New System.Windows.Forms.Button
        Me.btnGenerar = New System.Windows.Forms.Button
        Me.dgvInventario = New System.Windows.Forms.DataGridView
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.dgvMovimientos = New System.Windows.Forms.DataGridView
        Me.pnlHistorial = New System.Windows.Forms.Panel
        Me.btnImprimirMovimientos = New System.Windows.Forms.Button
        Me.btnBuscar = New System.Windows.Forms.Button
        Me.cboMes = New System.Windows.Forms.ComboBox
        Me.lbAño = New System.Windows.Forms.Label
        Me.cboAño = New System.Windows.Forms.ComboBox
        Me.lbMes = New System.Windows.Forms.Label
        Me.btnGenerarXml = New System.Windows.Forms.Button
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker
        CType(Me.ptrProducto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlListado.SuspendLayout()
        Me.grpFiltro.SuspendLayout()
        Me.pagMovimientos.SuspendLayout()
        Me.pagProductos.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pagTabla.SuspendLayout()
        CType(Me.dgvInventario, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage1.SuspendLayout()
        CType(Me.dgvMovimientos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHistorial.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtCode_Barras
        '
        Me.txtCode_Barras.Location = New System.Drawing.Point(126, 72)
        Me.txtCode_Barras.Name = "txtCode_Barras"
        Me.txtCode_Barras.Size = New System.Drawing.Size(167, 20)
        Me.txtCode_Barras.TabIndex = 0
        '
        'lbCode_Barras
        '
        Me.lbCode_Barras.AutoSize = True
        Me.lbCode_Barras.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCode_Barras.Location = New System.Drawing.Point(16, 74)
        Me.lbCode_Barras.Name = "lbCode_Barras"
        Me.lbCode_Barras.Size = New System.Drawing.Size(104, 13)
        Me.lbCode_Barras.TabIndex = 2
        Me.lbCode_Barras.Text = "Codigo de Barras"
        '
        'lbProducto
        '
        Me.lbProducto.AutoSize = True
        Me.lbProducto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbProducto.Location = New System.Drawing.Point(495, 161)
        Me.lbProducto.Name = "lbProducto"
        Me.lbProducto.Size = New System.Drawing.Size(58, 13)
        Me.lbProducto.TabIndex = 118
        Me.lbProducto.Text = "Producto"
        '
        'txtCodigo
        '
        Me.txtCodigo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodigo.Location = New System.Drawing.Point(126, 38)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(167, 20)
        Me.txtCodigo.TabIndex = 116
        '
        'lbCodigo
        '
        Me.lbCodigo.AutoSize = True
        Me.lbCodigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCodigo.Location = New System.Drawing.Point(74, 41)
        Me.lbCodigo.Name = "lbCodigo"
        Me.lbCodigo.Size = New System.Drawing.Size(46, 13)
        Me.lbCodigo.TabIndex = 117
        Me.lbCodigo.Text = "Codigo"
        '
        'txtProducto
        '
        Me.txtProducto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtProducto.Enabled = False
        Me.txtProducto.Location = New System.Drawing.Point(575, 158)
        Me.txtProducto.Name = "txtProducto"
        Me.txtProducto.Size = New System.Drawing.Size(342, 20)
        Me.txtProducto.TabIndex = 119
        '
        'ptrProducto
        '
        Me.ptrProducto.Enabled = False
        Me.ptrProducto.Location = New System.Drawing.Point(6, 243)
        Me.ptrProducto.Name = "ptrProducto"
        Me.ptrProducto.Size = New System.Drawing.Size(456, 221)
        Me.ptrProducto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ptrProducto.TabIndex = 120
        Me.ptrProducto.TabStop = False
        '
        'txtCantidad
        '
        Me.txtCantidad.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCantidad.Enabled = False
        Me.txtCantidad.Location = New System.Drawing.Point(575, 252)
        Me.txtCantidad.Name = "txtCantidad"
        Me.txtCantidad.Size = New System.Drawing.Size(55, 20)
        Me.txtCantidad.TabIndex = 121
        '
        'lbPzas
        '
        Me.lbPzas.AutoSize = True
        Me.lbPzas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPzas.Location = New System.Drawing.Point(467, 255)
        Me.lbPzas.Name = "lbPzas"
        Me.lbPzas.Size = New System.Drawing.Size(100, 13)
        Me.lbPzas.TabIndex = 122
        Me.lbPzas.Text = "Piezas En Stock"
        '
        'lbUnidad
        '
        Me.lbUnidad.AutoSize = True
        Me.lbUnidad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbUnidad.ForeColor = System.Drawing.Color.Black
        Me.lbUnidad.Location = New System.Drawing.Point(773, 192)
        Me.lbUnidad.Name = "lbUnidad"
        Me.lbUnidad.Size = New System.Drawing.Size(47, 13)
        Me.lbUnidad.TabIndex = 124
        Me.lbUnidad.Text = "Unidad"
        '
        'txtUnidad
        '
        Me.txtUnidad.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtUnidad.Enabled = False
        Me.txtUnidad.Location = New System.Drawing.Point(831, 189)
        Me.txtUnidad.Name = "txtUnidad"
        Me.txtUnidad.Size = New System.Drawing.Size(86, 20)
        Me.txtUnidad.TabIndex = 125
        '
        'btnEntrada
        '
        Me.btnEntrada.Location = New System.Drawing.Point(106, 142)
        Me.btnEntrada.Name = "btnEntrada"
        Me.btnEntrada.Size = New System.Drawing.Size(75, 23)
        Me.btnEntrada.TabIndex = 126
        Me.btnEntrada.Text = "Efectuar"
        Me.btnEntrada.UseVisualStyleBackColor = True
        '
        'txtPiezas
        '
        Me.txtPiezas.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPiezas.Location = New System.Drawing.Point(13, 137)
        Me.txtPiezas.Name = "txtPiezas"
        Me.txtPiezas.Size = New System.Drawing.Size(67, 29)
        Me.txtPiezas.TabIndex = 128
        '
        'pnlListado
        '
        Me.pnlListado.BackColor = System.Drawing.Color.Silver
        Me.pnlListado.Controls.Add(Me.grpFiltro)
        Me.pnlListado.Controls.Add(Me.cboPorDescripcion)
        Me.pnlListado.Controls.Add(Me.cboPorCodigo)
        Me.pnlListado.Controls.Add(Me.lbPorCodigo)
        Me.pnlListado.Controls.Add(Me.lbPorDescripcion)
        Me.pnlListado.Controls.Add(Me.lbListado)
        Me.pnlListado.Location = New System.Drawing.Point(6, 7)
        Me.pnlListado.Name = "pnlListado"
        Me.pnlListado.Size = New System.Drawing.Size(456, 229)
        Me.pnlListado.TabIndex = 134
        '
        'grpFiltro
        '
        Me.grpFiltro.BackColor = System.Drawing.Color.White
        Me.grpFiltro.Controls.Add(Me.chkAbajoMinimo)
        Me.grpFiltro.Controls.Add(Me.chkAbajoMax)
        Me.grpFiltro.Controls.Add(Me.btnActualizar)
        Me.grpFiltro.Controls.Add(Me.Label1)
        Me.grpFiltro.Controls.Add(Me.lbA)
        Me.grpFiltro.Controls.Add(Me.txtIntervaloMayor)
        Me.grpFiltro.Controls.Add(Me.txtIntervaloMenor)
        Me.grpFiltro.Controls.Add(Me.chkIntervalo0to5)
        Me.grpFiltro.Controls.Add(Me.chkTodos)
        Me.grpFiltro.Location = New System.Drawing.Point(22, 101)
        Me.grpFiltro.Name = "grpFiltro"
        Me.grpFiltro.Size = New System.Drawing.Size(423, 120)
        Me.grpFiltro.TabIndex = 139
        Me.grpFiltro.TabStop = False
        Me.grpFiltro.Text = "Filtro"
        '
        'chkAbajoMinimo
        '
        Me.chkAbajoMinimo.AutoSize = True
        Me.chkAbajoMinimo.Location = New System.Drawing.Point(12, 92)
        Me.chkAbajoMinimo.Name = "chkAbajoMinimo"
        Me.chkAbajoMinimo.Size = New System.Drawing.Size(106, 17)
        Me.chkAbajoMinimo.TabIndex = 138
        Me.chkAbajoMinimo.Text = "Abajo del Minimo"
        Me.chkAbajoMinimo.UseVisualStyleBackColor = True
        '
        'chkAbajoMax
        '
        Me.chkAbajoMax.AutoSize = True
        Me.chkAbajoMax.Location = New System.Drawing.Point(12, 68)
        Me.chkAbajoMax.Name = "chkAbajoMax"
        Me.chkAbajoMax.Size = New System.Drawing.Size(109, 17)
        Me.chkAbajoMax.TabIndex = 137
        Me.chkAbajoMax.Text = "Abajo del Maximo"
        Me.chkAbajoMax.UseVisualStyleBackColor = True
        '
        'btnActualizar
        '
        Me.btnActualizar.Location = New System.Drawing.Point(214, 88)
        Me.btnActualizar.Name = "btnActualizar"
        Me.btnActualizar.Size = New System.Drawing.Size(75, 23)
        Me.btnActualizar.TabIndex = 135
        Me.btnActualizar.Text = "Actualizar"
        Me.btnActualizar.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(336, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 13)
        Me.Label1.TabIndex = 136
        Me.Label1.Text = "Piezas"
        '
        'lbA
        '
        Me.lbA.AutoSize = True
        Me.lbA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbA.ForeColor = System.Drawing.Color.Black
        Me.lbA.Location = New System.Drawing.Point(202, 45)
        Me.lbA.Name = "lbA"
        Me.lbA.Size = New System.Drawing.Size(15, 13)
        Me.lbA.TabIndex = 135
        Me.lbA.Text = "A"
        '
        'txtIntervaloMayor
        '
        Me.txtIntervaloMayor.Location = New System.Drawing.Point(230, 43)
        Me.txtIntervaloMayor.Name = "txtIntervaloMayor"
        Me.txtIntervaloMayor.Size = New System.Drawing.Size(100, 20)
        Me.txtIntervaloMayor.TabIndex = 3
        Me.txtIntervaloMayor.Text = "5"
        '
        'txtIntervaloMenor
        '
        Me.txtIntervaloMenor.Location = New System.Drawing.Point(93, 43)
        Me.txtIntervaloMenor.Name = "txtIntervaloMenor"
        Me.txtIntervaloMenor.Size = New System.Drawing.Size(100, 20)
        Me.txtIntervaloMenor.TabIndex = 2
        Me.txtIntervaloMenor.Text = "0"
        '
        'chkIntervalo0to5
        '
        Me.chkIntervalo0to5.AutoSize = True
        Me.chkIntervalo0to5.Location = New System.Drawing.Point(12, 45)
        Me.chkIntervalo0to5.Name = "chkIntervalo0to5"
        Me.chkIntervalo0to5.Size = New System.Drawing.Size(67, 17)
        Me.chkIntervalo0to5.TabIndex = 1
        Me.chkIntervalo0to5.Text = "Intervalo"
        Me.chkIntervalo0to5.UseVisualStyleBackColor = True
        '
        'chkTodos
        '
        Me.chkTodos.AutoSize = True
        Me.chkTodos.Checked = True
        Me.chkTodos.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTodos.Location = New System.Drawing.Point(12, 20)
        Me.chkTodos.Name = "chkTodos"
        Me.chkTodos.Size = New System.Drawing.Size(56, 17)
        Me.chkTodos.TabIndex = 0
        Me.chkTodos.Text = "Todos"
        Me.chkTodos.UseVisualStyleBackColor = True
        '
        'cboPorDescripcion
        '
        Me.cboPorDescripcion.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cboPorDescripcion.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboPorDescripcion.FormattingEnabled = True
        Me.cboPorDescripcion.Location = New System.Drawing.Point(139, 37)
        Me.cboPorDescripcion.Name = "cboPorDescripcion"
        Me.cboPorDescripcion.Size = New System.Drawing.Size(306, 21)
        Me.cboPorDescripcion.TabIndex = 138
        '
        'cboPorCodigo
        '
        Me.cboPorCodigo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cboPorCodigo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboPorCodigo.FormattingEnabled = True
        Me.cboPorCodigo.Location = New System.Drawing.Point(139, 63)
        Me.cboPorCodigo.Name = "cboPorCodigo"
        Me.cboPorCodigo.Size = New System.Drawing.Size(306, 21)
        Me.cboPorCodigo.TabIndex = 137
        '
        'lbPorCodigo
        '
        Me.lbPorCodigo.AutoSize = True
        Me.lbPorCodigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPorCodigo.Location = New System.Drawing.Point(45, 63)
        Me.lbPorCodigo.Name = "lbPorCodigo"
        Me.lbPorCodigo.Size = New System.Drawing.Size(69, 13)
        Me.lbPorCodigo.TabIndex = 136
        Me.lbPorCodigo.Text = "Por Codigo"
        '
        'lbPorDescripcion
        '
        Me.lbPorDescripcion.AutoSize = True
        Me.lbPorDescripcion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPorDescripcion.Location = New System.Drawing.Point(10, 37)
        Me.lbPorDescripcion.Name = "lbPorDescripcion"
        Me.lbPorDescripcion.Size = New System.Drawing.Size(97, 13)
        Me.lbPorDescripcion.TabIndex = 135
        Me.lbPorDescripcion.Text = "Por Descripcion"
        '
        'lbListado
        '
        Me.lbListado.AutoSize = True
        Me.lbListado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbListado.Location = New System.Drawing.Point(10, 7)
        Me.lbListado.Name = "lbListado"
        Me.lbListado.Size = New System.Drawing.Size(127, 13)
        Me.lbListado.TabIndex = 134
        Me.lbListado.Text = "Listado de Productos"
        '
        'pagMovimientos
        '
        Me.pagMovimientos.Controls.Add(Me.pagProductos)
        Me.pagMovimientos.Controls.Add(Me.pagTabla)
        Me.pagMovimientos.Controls.Add(Me.TabPage1)
        Me.pagMovimientos.Location = New System.Drawing.Point(2, 4)
        Me.pagMovimientos.Name = "pagMovimientos"
        Me.pagMovimientos.SelectedIndex = 0
        Me.pagMovimientos.Size = New System.Drawing.Size(953, 496)
        Me.pagMovimientos.TabIndex = 135
        '
        'pagProductos
        '
        Me.pagProductos.Controls.Add(Me.Panel2)
        Me.pagProductos.Controls.Add(Me.Panel1)
        Me.pagProductos.Controls.Add(Me.txtPrecioVenta)
        Me.pagProductos.Controls.Add(Me.lbPrecioVenta)
        Me.pagProductos.Controls.Add(Me.txtPrecio)
        Me.pagProductos.Controls.Add(Me.lbPrecio)
        Me.pagProductos.Controls.Add(Me.txtMaximo)
        Me.pagProductos.Controls.Add(Me.lbMaximo)
        Me.pagProductos.Controls.Add(Me.txtMinimo)
        Me.pagProductos.Controls.Add(Me.lbMin)
        Me.pagProductos.Controls.Add(Me.ptrProducto)
        Me.pagProductos.Controls.Add(Me.pnlListado)
        Me.pagProductos.Controls.Add(Me.txtUnidad)
        Me.pagProductos.Controls.Add(Me.lbProducto)
        Me.pagProductos.Controls.Add(Me.lbUnidad)
        Me.pagProductos.Controls.Add(Me.txtProducto)
        Me.pagProductos.Controls.Add(Me.txtCantidad)
        Me.pagProductos.Controls.Add(Me.lbPzas)
        Me.pagProductos.Location = New System.Drawing.Point(4, 22)
        Me.pagProductos.Name = "pagProductos"
        Me.pagProductos.Padding = New System.Windows.Forms.Padding(3)
        Me.pagProductos.Size = New System.Drawing.Size(945, 470)
        Me.pagProductos.TabIndex = 0
        Me.pagProductos.Text = "Productos"
        Me.pagProductos.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.YellowGreen
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.txtCodigo)
        Me.Panel2.Controls.Add(Me.lbCodigo)
        Me.Panel2.Controls.Add(Me.txtCode_Barras)
        Me.Panel2.Controls.Add(Me.lbCode_Barras)
        Me.Panel2.Location = New System.Drawing.Point(576, 7)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(310, 131)
        Me.Panel2.TabIndex = 144
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(8, 106)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(201, 13)
        Me.Label6.TabIndex = 119
        Me.Label6.Text = "Nota: Ingresa el codigo y da enter"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(14, 7)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(205, 18)
        Me.Label5.TabIndex = 118
        Me.Label5.Text = "Buscador de producto por"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.DarkCyan
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.txtDescripcionMovimiento)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.cboTipoMovimiento)
        Me.Panel1.Controls.Add(Me.lbMov)
        Me.Panel1.Controls.Add(Me.txtPiezas)
        Me.Panel1.Controls.Add(Me.btnEntrada)
        Me.Panel1.Location = New System.Drawing.Point(577, 288)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(309, 176)
        Me.Panel1.TabIndex = 143
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(10, 116)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(57, 13)
        Me.Label4.TabIndex = 150
        Me.Label4.Text = "Cantidad"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(10, 59)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(163, 13)
        Me.Label3.TabIndex = 149
        Me.Label3.Text = "Descripcion del Movimiento"
        '
        'txtDescripcionMovimiento
        '
        Me.txtDescripcionMovimiento.Location = New System.Drawing.Point(8, 77)
        Me.txtDescripcionMovimiento.Name = "txtDescripcionMovimiento"
        Me.txtDescripcionMovimiento.Size = New System.Drawing.Size(285, 20)
        Me.txtDescripcionMovimiento.TabIndex = 148
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(10, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 13)
        Me.Label2.TabIndex = 147
        Me.Label2.Text = "Tipo"
        '
        'cboTipoMovimiento
        '
        Me.cboTipoMovimiento.FormattingEnabled = True
        Me.cboTipoMovimiento.Items.AddRange(New Object() {"ENTRADA", "SALIDA", "DEVOLUCION", "TRASPASO"})
        Me.cboTipoMovimiento.Location = New System.Drawing.Point(54, 32)
        Me.cboTipoMovimiento.Name = "cboTipoMovimiento"
        Me.cboTipoMovimiento.Size = New System.Drawing.Size(121, 21)
        Me.cboTipoMovimiento.TabIndex = 146
        '
        'lbMov
        '
        Me.lbMov.AutoSize = True
        Me.lbMov.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbMov.ForeColor = System.Drawing.Color.White
        Me.lbMov.Location = New System.Drawing.Point(73, 7)
        Me.lbMov.Name = "lbMov"
        Me.lbMov.Size = New System.Drawing.Size(160, 16)
        Me.lbMov.TabIndex = 145
        Me.lbMov.Text = "Movimientos de Stock"
        '
        'txtPrecioVenta
        '
        Me.txtPrecioVenta.BackColor = System.Drawing.Color.White
        Me.txtPrecioVenta.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPrecioVenta.Enabled = False
        Me.txtPrecioVenta.Location = New System.Drawing.Point(576, 215)
        Me.txtPrecioVenta.Name = "txtPrecioVenta"
        Me.txtPrecioVenta.Size = New System.Drawing.Size(55, 20)
        Me.txtPrecioVenta.TabIndex = 142
        Me.txtPrecioVenta.Text = "0"
        '
        'lbPrecioVenta
        '
        Me.lbPrecioVenta.AutoSize = True
        Me.lbPrecioVenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPrecioVenta.ForeColor = System.Drawing.Color.Black
        Me.lbPrecioVenta.Location = New System.Drawing.Point(490, 218)
        Me.lbPrecioVenta.Name = "lbPrecioVenta"
        Me.lbPrecioVenta.Size = New System.Drawing.Size(80, 13)
        Me.lbPrecioVenta.TabIndex = 141
        Me.lbPrecioVenta.Text = "Precio Venta"
        '
        'txtPrecio
        '
        Me.txtPrecio.BackColor = System.Drawing.Color.White
        Me.txtPrecio.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPrecio.Enabled = False
        Me.txtPrecio.Location = New System.Drawing.Point(576, 189)
        Me.txtPrecio.Name = "txtPrecio"
        Me.txtPrecio.Size = New System.Drawing.Size(55, 20)
        Me.txtPrecio.TabIndex = 140
        Me.txtPrecio.Text = "0"
        '
        'lbPrecio
        '
        Me.lbPrecio.AutoSize = True
        Me.lbPrecio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPrecio.ForeColor = System.Drawing.Color.Black
        Me.lbPrecio.Location = New System.Drawing.Point(479, 192)
        Me.lbPrecio.Name = "lbPrecio"
        Me.lbPrecio.Size = New System.Drawing.Size(89, 13)
        Me.lbPrecio.TabIndex = 139
        Me.lbPrecio.Text = "Precio Compra"
        '
        'txtMaximo
        '
        Me.txtMaximo.BackColor = System.Drawing.Color.White
        Me.txtMaximo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMaximo.Enabled = False
        Me.txtMaximo.Location = New System.Drawing.Point(797, 252)
        Me.txtMaximo.Name = "txtMaximo"
        Me.txtMaximo.Size = New System.Drawing.Size(36, 20)
        Me.txtMaximo.TabIndex = 138
        Me.txtMaximo.Text = "10"
        '
        'lbMaximo
        '
        Me.lbMaximo.AutoSize = True
        Me.lbMaximo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbMaximo.ForeColor = System.Drawing.Color.Black
        Me.lbMaximo.Location = New System.Drawing.Point(745, 255)
        Me.lbMaximo.Name = "lbMaximo"
        Me.lbMaximo.Size = New System.Drawing.Size(49, 13)
        Me.lbMaximo.TabIndex = 137
        Me.lbMaximo.Text = "Maximo"
        '
        'txtMinimo
        '
        Me.txtMinimo.BackColor = System.Drawing.Color.White
        Me.txtMinimo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMinimo.Enabled = False
        Me.txtMinimo.Location = New System.Drawing.Point(690, 252)
        Me.txtMinimo.Name = "txtMinimo"
        Me.txtMinimo.Size = New System.Drawing.Size(36, 20)
        Me.txtMinimo.TabIndex = 136
        Me.txtMinimo.Text = "0"
        '
        'lbMin
        '
        Me.lbMin.AutoSize = True
        Me.lbMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbMin.ForeColor = System.Drawing.Color.Black
        Me.lbMin.Location = New System.Drawing.Point(641, 255)
        Me.lbMin.Name = "lbMin"
        Me.lbMin.Size = New System.Drawing.Size(46, 13)
        Me.lbMin.TabIndex = 135
        Me.lbMin.Text = "Minimo"
        '
        'pagTabla
        '
        Me.pagTabla.Controls.Add(Me.btnImprimir)
        Me.pagTabla.Controls.Add(Me.btnGenerar)
        Me.pagTabla.Controls.Add(Me.dgvInventario)
        Me.pagTabla.Location = New System.Drawing.Point(4, 22)
        Me.pagTabla.Name = "pagTabla"
        Me.pagTabla.Padding = New System.Windows.Forms.Padding(3)
        Me.pagTabla.Size = New System.Drawing.Size(945, 470)
        Me.pagTabla.TabIndex = 1
        Me.pagTabla.Text = "Registros de Inventario"
        Me.pagTabla.UseVisualStyleBackColor = True
        '
        'btnImprimir
        '
        Me.btnImprimir.BackColor = System.Drawing.Color.White
        Me.btnImprimir.Image = My.Resources.Resources.impresora
        Me.btnImprimir.Location = New System.Drawing.Point(871, 6)
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Size = New System.Drawing.Size(68, 68)
        Me.btnImprimir.TabIndex = 137
        Me.btnImprimir.UseVisualStyleBackColor = False
        '
        'btnGenerar
        '
        Me.btnGenerar.Location = New System.Drawing.Point(6, 29)
        Me.btnGenerar.Name = "btnGenerar"
        Me.btnGenerar.Size = New System.Drawing.Size(143, 23)
        Me.btnGenerar.TabIndex = 136
        Me.btnGenerar.Text = "Generar Registros"
        Me.btnGenerar.UseVisualStyleBackColor = True
        '
        'dgvInventario
        '
        Me.dgvInventario.AllowUserToAddRows = False
        Me.dgvInventario.AllowUserToDeleteRows = False
        Me.dgvInventario.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvInventario.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvInventario.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvInventario.Location = New System.Drawing.Point(6, 80)
        Me.dgvInventario.Name = "dgvInventario"
        Me.dgvInventario.Size = New System.Drawing.Size(933, 384)
        Me.dgvInventario.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.dgvMovimientos)
        Me.TabPage1.Controls.Add(Me.pnlHistorial)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(945, 470)
        Me.TabPage1.TabIndex = 2
        Me.TabPage1.Text = "Registro de Movimientos"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'dgvMovimientos
        '
        Me.dgvMovimientos.AllowUserToAddRows = False
        Me.dgvMovimientos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvMovimientos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvMovimientos.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvMovimientos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMovimientos.Location = New System.Drawing.Point(6, 89)
        Me.dgvMovimientos.Name = "dgvMovimientos"
        Me.dgvMovimientos.Size = New System.Drawing.Size(933, 375)
        Me.dgvMovimientos.TabIndex = 17
        '
        'pnlHistorial
        '
        Me.pnlHistorial.BackColor = System.Drawing.Color.LimeGreen
        Me.pnlHistorial.Controls.Add(Me.btnGenerarXml)
        Me.pnlHistorial.Controls.Add(Me.btnImprimirMovimientos)
        Me.pnlHistorial.Controls.Add(Me.btnBuscar)
        Me.pnlHistorial.Controls.Add(Me.cboMes)
        Me.pnlHistorial.Controls.Add(Me.lbAño)
        Me.pnlHistorial.Controls.Add(Me.cboAño)
        Me.pnlHistorial.Controls.Add(Me.lbMes)
        Me.pnlHistorial.Location = New System.Drawing.Point(6, 6)
        Me.pnlHistorial.Name = "pnlHistorial"
        Me.pnlHistorial.Size = New System.Drawing.Size(933, 77)
        Me.pnlHistorial.TabIndex = 16
        '
        'btnImprimirMovimientos
        '
        Me.btnImprimirMovimientos.BackColor = System.Drawing.Color.White
        Me.btnImprimirMovimientos.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnImprimirMovimientos.Image = My.Resources.Resources.impresora
        Me.btnImprimirMovimientos.Location = New System.Drawing.Point(857, 5)
        Me.btnImprimirMovimientos.Name = "btnImprimirMovimientos"
        Me.btnImprimirMovimientos.Size = New System.Drawing.Size(68, 68)
        Me.btnImprimirMovimientos.TabIndex = 138
        Me.btnImprimirMovimientos.UseVisualStyleBackColor = False
        '
        'btnBuscar
        '
        Me.btnBuscar.BackColor = System.Drawing.Color.SteelBlue
        Me.btnBuscar.Location = New System.Drawing.Point(352, 25)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(114, 30)
        Me.btnBuscar.TabIndex = 30
        Me.btnBuscar.Text = "Buscar"
        Me.btnBuscar.UseVisualStyleBackColor = False
        '
        'cboMes
        '
        Me.cboMes.FormattingEnabled = True
        Me.cboMes.Items.AddRange(New Object() {"Enero", "Febrero", "Marzo", "Abril", "Mayo", "Junio", "Julio", "Agosto", "Septiembre", "Octubre", "Noviembre", "Diciembre"})
        Me.cboMes.Location = New System.Drawing.Point(222, 31)
        Me.cboMes.Name = "cboMes"
        Me.cboMes.Size = New System.Drawing.Size(121, 21)
        Me.cboMes.TabIndex = 29
        '
        'lbAño
        '
        Me.lbAño.AutoSize = True
        Me.lbAño.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbAño.ForeColor = System.Drawing.Color.Black
        Me.lbAño.Location = New System.Drawing.Point(13, 34)
        Me.lbAño.Name = "lbAño"
        Me.lbAño.Size = New System.Drawing.Size(33, 13)
        Me.lbAño.TabIndex = 27
        Me.lbAño.Text = "AÑO"
        '
        'cboAño
        '
        Me.cboAño.FormattingEnabled = True
        Me.cboAño.Location = New System.Drawing.Point(52, 31)
        Me.cboAño.Name = "cboAño"
        Me.cboAño.Size = New System.Drawing.Size(121, 21)
        Me.cboAño.TabIndex = 26
        '
        'lbMes
        '
        Me.lbMes.AutoSize = True
        Me.lbMes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbMes.ForeColor = System.Drawing.Color.Black
        Me.lbMes.Location = New System.Drawing.Point(183, 34)
        Me.lbMes.Name = "lbMes"
        Me.lbMes.Size = New System.Drawing.Size(33, 13)
        Me.lbMes.TabIndex = 28
        Me.lbMes.Text = "MES"
        '
        'btnGenerarXml
        '
        Me.btnGenerarXml.BackColor = System.Drawing.Color.White
        Me.btnGenerarXml.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnGenerarXml.Image = My.Resources.Resources.xls
        Me.btnGenerarXml.Location = New System.Drawing.Point(783, 5)
        Me.btnGenerarXml.Name = "btnGenerarXml"
        Me.btnGenerarXml.Size = New System.Drawing.Size(68, 68)
        Me.btnGenerarXml.TabIndex = 139
        Me.btnGenerarXml.UseVisualStyleBackColor = False
        '
        'BackgroundWorker1
        '
        '
        'frmInventario
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(957, 505)
        Me.Controls.Add(Me.pagMovimientos)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmInventario"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Inventario"
        CType(Me.ptrProducto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlListado.ResumeLayout(False)
        Me.pnlListado.PerformLayout()
        Me.grpFiltro.ResumeLayout(False)
        Me.grpFiltro.PerformLayout()
        Me.pagMovimientos.ResumeLayout(False)
        Me.pagProductos.ResumeLayout(False)
        Me.pagProductos.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pagTabla.ResumeLayout(False)
        CType(Me.dgvInventario, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage1.ResumeLayout(False)
        CType(Me.dgvMovimientos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHistorial.ResumeLayout(False)
        Me.pnlHistorial.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtCode_Barras As System.Windows.Forms.TextBox
    Friend WithEvents lbCode_Barras As System.Windows.Forms.Label
    Friend WithEvents lbProducto As System.Windows.Forms.Label
    Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents lbCodigo As System.Windows.Forms.Label
    Friend WithEvents txtProducto As System.Windows.Forms.TextBox
    Friend WithEvents ptrProducto As System.Windows.Forms.PictureBox
    Friend WithEvents txtCantidad As System.Windows.Forms.TextBox
    Friend WithEvents lbPzas As System.Windows.Forms.Label
    Friend WithEvents lbUnidad As System.Windows.Forms.Label
    Friend WithEvents txtUnidad As System.Windows.Forms.TextBox
    Friend WithEvents btnEntrada As System.Windows.Forms.Button
    Friend WithEvents txtPiezas As System.Windows.Forms.TextBox
    Friend WithEvents pnlListado As System.Windows.Forms.Panel
    Friend WithEvents grpFiltro As System.Windows.Forms.GroupBox
    Friend WithEvents btnActualizar As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbA As System.Windows.Forms.Label
    Friend WithEvents txtIntervaloMayor As System.Windows.Forms.TextBox
    Friend WithEvents txtIntervaloMenor As System.Windows.Forms.TextBox
    Friend WithEvents chkIntervalo0to5 As System.Windows.Forms.CheckBox
    Friend WithEvents chkTodos As System.Windows.Forms.CheckBox
    Friend WithEvents cboPorDescripcion As System.Windows.Forms.ComboBox
    Friend WithEvents cboPorCodigo As System.Windows.Forms.ComboBox
    Friend WithEvents lbPorCodigo As System.Windows.Forms.Label
    Friend WithEvents lbPorDescripcion As System.Windows.Forms.Label
    Friend WithEvents lbListado As System.Windows.Forms.Label
    Friend WithEvents pagMovimientos As System.Windows.Forms.TabControl
    Friend WithEvents pagProductos As System.Windows.Forms.TabPage
    Friend WithEvents pagTabla As System.Windows.Forms.TabPage
    Friend WithEvents btnGenerar As System.Windows.Forms.Button
    Friend WithEvents dgvInventario As System.Windows.Forms.DataGridView
    Friend WithEvents btnImprimir As System.Windows.Forms.Button
    Friend WithEvents chkAbajoMinimo As System.Windows.Forms.CheckBox
    Friend WithEvents chkAbajoMax As System.Windows.Forms.CheckBox
    Friend WithEvents txtPrecio As System.Windows.Forms.TextBox
    Friend WithEvents lbPrecio As System.Windows.Forms.Label
    Friend WithEvents txtMaximo As System.Windows.Forms.TextBox
    Friend WithEvents lbMaximo As System.Windows.Forms.Label
    Friend WithEvents txtMinimo As System.Windows.Forms.TextBox
    Friend WithEvents lbMin As System.Windows.Forms.Label
    Friend WithEvents txtPrecioVenta As System.Windows.Forms.TextBox
    Friend WithEvents lbPrecioVenta As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboTipoMovimiento As System.Windows.Forms.ComboBox
    Friend WithEvents lbMov As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtDescripcionMovimiento As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents dgvMovimientos As System.Windows.Forms.DataGridView
    Friend WithEvents pnlHistorial As System.Windows.Forms.Panel
    Friend WithEvents btnBuscar As System.Windows.Forms.Button
    Friend WithEvents cboMes As System.Windows.Forms.ComboBox
    Friend WithEvents lbAño As System.Windows.Forms.Label
    Friend WithEvents cboAño As System.Windows.Forms.ComboBox
    Friend WithEvents lbMes As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnImprimirMovimientos As System.Windows.Forms.Button
    Friend WithEvents btnGenerarXml As System.Windows.Forms.Button
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
End Class
