<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRequisicion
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRequisicion))
        Me.pnlRequsicion = New System.Windows.Forms.Panel()
        Me.lbNota = New System.Windows.Forms.Label()
        Me.lbTotal = New System.Windows.Forms.Label()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.ptrEmisorLogo = New System.Windows.Forms.PictureBox()
        Me.cboEmisor = New System.Windows.Forms.ComboBox()
        Me.lbEmisor = New System.Windows.Forms.Label()
        Me.lbStock = New System.Windows.Forms.Label()
        Me.lbAutorizado = New System.Windows.Forms.Label()
        Me.txtStock = New System.Windows.Forms.TextBox()
        Me.txtAutorizado = New System.Windows.Forms.TextBox()
        Me.cboDescripcion = New System.Windows.Forms.ComboBox()
        Me.lbDescripcion = New System.Windows.Forms.Label()
        Me.btnGenerar = New System.Windows.Forms.Button()
        Me.lbRecibido = New System.Windows.Forms.Label()
        Me.txtRecibido = New System.Windows.Forms.TextBox()
        Me.lbElaborado = New System.Windows.Forms.Label()
        Me.txtElaborado = New System.Windows.Forms.TextBox()
        Me.mskFechaEntrega = New System.Windows.Forms.MaskedTextBox()
        Me.mskFechaPedido = New System.Windows.Forms.MaskedTextBox()
        Me.lbFechaEntrega = New System.Windows.Forms.Label()
        Me.lbFechaPedido = New System.Windows.Forms.Label()
        Me.lbDepartamentoSolicita = New System.Windows.Forms.Label()
        Me.txtDepartamento = New System.Windows.Forms.TextBox()
        Me.lbNumeroRequisicion = New System.Windows.Forms.Label()
        Me.txtNoRequisicion = New System.Windows.Forms.TextBox()
        Me.lbRequisicionCompra = New System.Windows.Forms.Label()
        Me.dgvRequisicion = New System.Windows.Forms.DataGridView()
        Me.pnlRequsicion.SuspendLayout()
        CType(Me.ptrEmisorLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvRequisicion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlRequsicion
        '
        Me.pnlRequsicion.BackColor = System.Drawing.Color.White
        Me.pnlRequsicion.Controls.Add(Me.lbNota)
        Me.pnlRequsicion.Controls.Add(Me.lbTotal)
        Me.pnlRequsicion.Controls.Add(Me.txtTotal)
        Me.pnlRequsicion.Controls.Add(Me.ptrEmisorLogo)
        Me.pnlRequsicion.Controls.Add(Me.cboEmisor)
        Me.pnlRequsicion.Controls.Add(Me.lbEmisor)
        Me.pnlRequsicion.Controls.Add(Me.lbStock)
        Me.pnlRequsicion.Controls.Add(Me.lbAutorizado)
        Me.pnlRequsicion.Controls.Add(Me.txtStock)
        Me.pnlRequsicion.Controls.Add(Me.txtAutorizado)
        Me.pnlRequsicion.Controls.Add(Me.cboDescripcion)
        Me.pnlRequsicion.Controls.Add(Me.lbDescripcion)
        Me.pnlRequsicion.Controls.Add(Me.btnGenerar)
        Me.pnlRequsicion.Controls.Add(Me.lbRecibido)
        Me.pnlRequsicion.Controls.Add(Me.txtRecibido)
        Me.pnlRequsicion.Controls.Add(Me.lbElaborado)
        Me.pnlRequsicion.Controls.Add(Me.txtElaborado)
        Me.pnlRequsicion.Controls.Add(Me.mskFechaEntrega)
        Me.pnlRequsicion.Controls.Add(Me.mskFechaPedido)
        Me.pnlRequsicion.Controls.Add(Me.lbFechaEntrega)
        Me.pnlRequsicion.Controls.Add(Me.lbFechaPedido)
        Me.pnlRequsicion.Controls.Add(Me.lbDepartamentoSolicita)
        Me.pnlRequsicion.Controls.Add(Me.txtDepartamento)
        Me.pnlRequsicion.Controls.Add(Me.lbNumeroRequisicion)
        Me.pnlRequsicion.Controls.Add(Me.txtNoRequisicion)
        Me.pnlRequsicion.Controls.Add(Me.lbRequisicionCompra)
        Me.pnlRequsicion.Controls.Add(Me.dgvRequisicion)
        Me.pnlRequsicion.Location = New System.Drawing.Point(12, 3)
        Me.pnlRequsicion.Name = "pnlRequsicion"
        Me.pnlRequsicion.Size = New System.Drawing.Size(882, 439)
        Me.pnlRequsicion.TabIndex = 20
        '
        'lbNota
        '
        Me.lbNota.AutoSize = True
        Me.lbNota.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNota.ForeColor = System.Drawing.Color.DarkRed
        Me.lbNota.Location = New System.Drawing.Point(101, 413)
        Me.lbNota.Name = "lbNota"
        Me.lbNota.Size = New System.Drawing.Size(510, 15)
        Me.lbNota.TabIndex = 125
        Me.lbNota.Text = "El Precio de Venta no aparece en la Orden de Compra (Solo es de Referencia)"
        '
        'lbTotal
        '
        Me.lbTotal.AutoSize = True
        Me.lbTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTotal.Location = New System.Drawing.Point(713, 409)
        Me.lbTotal.Name = "lbTotal"
        Me.lbTotal.Size = New System.Drawing.Size(43, 15)
        Me.lbTotal.TabIndex = 124
        Me.lbTotal.Text = "Total:"
        '
        'txtTotal
        '
        Me.txtTotal.Enabled = False
        Me.txtTotal.Location = New System.Drawing.Point(768, 408)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.Size = New System.Drawing.Size(100, 20)
        Me.txtTotal.TabIndex = 123
        '
        'ptrEmisorLogo
        '
        Me.ptrEmisorLogo.Enabled = False
        Me.ptrEmisorLogo.Location = New System.Drawing.Point(543, 4)
        Me.ptrEmisorLogo.Name = "ptrEmisorLogo"
        Me.ptrEmisorLogo.Size = New System.Drawing.Size(262, 69)
        Me.ptrEmisorLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ptrEmisorLogo.TabIndex = 122
        Me.ptrEmisorLogo.TabStop = False
        '
        'cboEmisor
        '
        Me.cboEmisor.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboEmisor.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboEmisor.FormattingEnabled = True
        Me.cboEmisor.Location = New System.Drawing.Point(118, 50)
        Me.cboEmisor.Name = "cboEmisor"
        Me.cboEmisor.Size = New System.Drawing.Size(419, 21)
        Me.cboEmisor.TabIndex = 120
        '
        'lbEmisor
        '
        Me.lbEmisor.AutoSize = True
        Me.lbEmisor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbEmisor.Location = New System.Drawing.Point(34, 53)
        Me.lbEmisor.Name = "lbEmisor"
        Me.lbEmisor.Size = New System.Drawing.Size(48, 13)
        Me.lbEmisor.TabIndex = 121
        Me.lbEmisor.Text = "Emisor:"
        '
        'lbStock
        '
        Me.lbStock.AutoSize = True
        Me.lbStock.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbStock.Location = New System.Drawing.Point(487, 80)
        Me.lbStock.Name = "lbStock"
        Me.lbStock.Size = New System.Drawing.Size(46, 15)
        Me.lbStock.TabIndex = 119
        Me.lbStock.Text = "Stock:"
        '
        'lbAutorizado
        '
        Me.lbAutorizado.AutoSize = True
        Me.lbAutorizado.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbAutorizado.Location = New System.Drawing.Point(263, 136)
        Me.lbAutorizado.Name = "lbAutorizado"
        Me.lbAutorizado.Size = New System.Drawing.Size(105, 15)
        Me.lbAutorizado.TabIndex = 41
        Me.lbAutorizado.Text = "Autorizado Por:"
        '
        'txtStock
        '
        Me.txtStock.Enabled = False
        Me.txtStock.Location = New System.Drawing.Point(542, 79)
        Me.txtStock.Name = "txtStock"
        Me.txtStock.Size = New System.Drawing.Size(100, 20)
        Me.txtStock.TabIndex = 118
        '
        'txtAutorizado
        '
        Me.txtAutorizado.Location = New System.Drawing.Point(374, 135)
        Me.txtAutorizado.Name = "txtAutorizado"
        Me.txtAutorizado.Size = New System.Drawing.Size(177, 20)
        Me.txtAutorizado.TabIndex = 4
        '
        'cboDescripcion
        '
        Me.cboDescripcion.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboDescripcion.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboDescripcion.FormattingEnabled = True
        Me.cboDescripcion.Location = New System.Drawing.Point(118, 78)
        Me.cboDescripcion.Name = "cboDescripcion"
        Me.cboDescripcion.Size = New System.Drawing.Size(362, 21)
        Me.cboDescripcion.TabIndex = 0
        '
        'lbDescripcion
        '
        Me.lbDescripcion.AutoSize = True
        Me.lbDescripcion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbDescripcion.Location = New System.Drawing.Point(34, 81)
        Me.lbDescripcion.Name = "lbDescripcion"
        Me.lbDescripcion.Size = New System.Drawing.Size(78, 13)
        Me.lbDescripcion.TabIndex = 117
        Me.lbDescripcion.Text = "Descripcion:"
        '
        'btnGenerar
        '
        Me.btnGenerar.Image = My.Resources.Resources.impresora
        Me.btnGenerar.Location = New System.Drawing.Point(811, 3)
        Me.btnGenerar.Name = "btnGenerar"
        Me.btnGenerar.Size = New System.Drawing.Size(68, 68)
        Me.btnGenerar.TabIndex = 1
        Me.btnGenerar.UseVisualStyleBackColor = True
        '
        'lbRecibido
        '
        Me.lbRecibido.AutoSize = True
        Me.lbRecibido.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbRecibido.Location = New System.Drawing.Point(557, 137)
        Me.lbRecibido.Name = "lbRecibido"
        Me.lbRecibido.Size = New System.Drawing.Size(94, 15)
        Me.lbRecibido.TabIndex = 39
        Me.lbRecibido.Text = "Recibido Por:"
        '
        'txtRecibido
        '
        Me.txtRecibido.Location = New System.Drawing.Point(657, 136)
        Me.txtRecibido.Name = "txtRecibido"
        Me.txtRecibido.Size = New System.Drawing.Size(211, 20)
        Me.txtRecibido.TabIndex = 5
        '
        'lbElaborado
        '
        Me.lbElaborado.AutoSize = True
        Me.lbElaborado.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbElaborado.Location = New System.Drawing.Point(9, 135)
        Me.lbElaborado.Name = "lbElaborado"
        Me.lbElaborado.Size = New System.Drawing.Size(103, 15)
        Me.lbElaborado.TabIndex = 37
        Me.lbElaborado.Text = "Elaborado Por:"
        '
        'txtElaborado
        '
        Me.txtElaborado.Location = New System.Drawing.Point(118, 135)
        Me.txtElaborado.Name = "txtElaborado"
        Me.txtElaborado.Size = New System.Drawing.Size(141, 20)
        Me.txtElaborado.TabIndex = 3
        '
        'mskFechaEntrega
        '
        Me.mskFechaEntrega.Location = New System.Drawing.Point(768, 109)
        Me.mskFechaEntrega.Mask = "00/00/0000"
        Me.mskFechaEntrega.Name = "mskFechaEntrega"
        Me.mskFechaEntrega.Size = New System.Drawing.Size(100, 20)
        Me.mskFechaEntrega.TabIndex = 2
        Me.mskFechaEntrega.ValidatingType = GetType(Date)
        '
        'mskFechaPedido
        '
        Me.mskFechaPedido.Location = New System.Drawing.Point(542, 108)
        Me.mskFechaPedido.Mask = "00/00/0000"
        Me.mskFechaPedido.Name = "mskFechaPedido"
        Me.mskFechaPedido.Size = New System.Drawing.Size(100, 20)
        Me.mskFechaPedido.TabIndex = 1
        Me.mskFechaPedido.ValidatingType = GetType(Date)
        '
        'lbFechaEntrega
        '
        Me.lbFechaEntrega.AutoSize = True
        Me.lbFechaEntrega.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbFechaEntrega.Location = New System.Drawing.Point(658, 110)
        Me.lbFechaEntrega.Name = "lbFechaEntrega"
        Me.lbFechaEntrega.Size = New System.Drawing.Size(104, 15)
        Me.lbFechaEntrega.TabIndex = 27
        Me.lbFechaEntrega.Text = "Fecha Entrega:"
        '
        'lbFechaPedido
        '
        Me.lbFechaPedido.AutoSize = True
        Me.lbFechaPedido.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbFechaPedido.Location = New System.Drawing.Point(439, 109)
        Me.lbFechaPedido.Name = "lbFechaPedido"
        Me.lbFechaPedido.Size = New System.Drawing.Size(99, 15)
        Me.lbFechaPedido.TabIndex = 26
        Me.lbFechaPedido.Text = "Fecha Pedido:"
        '
        'lbDepartamentoSolicita
        '
        Me.lbDepartamentoSolicita.AutoSize = True
        Me.lbDepartamentoSolicita.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbDepartamentoSolicita.Location = New System.Drawing.Point(7, 106)
        Me.lbDepartamentoSolicita.Name = "lbDepartamentoSolicita"
        Me.lbDepartamentoSolicita.Size = New System.Drawing.Size(105, 15)
        Me.lbDepartamentoSolicita.TabIndex = 25
        Me.lbDepartamentoSolicita.Text = "Depto. Solicita:"
        '
        'txtDepartamento
        '
        Me.txtDepartamento.Location = New System.Drawing.Point(118, 105)
        Me.txtDepartamento.Name = "txtDepartamento"
        Me.txtDepartamento.Size = New System.Drawing.Size(315, 20)
        Me.txtDepartamento.TabIndex = 0
        '
        'lbNumeroRequisicion
        '
        Me.lbNumeroRequisicion.AutoSize = True
        Me.lbNumeroRequisicion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNumeroRequisicion.Location = New System.Drawing.Point(384, 12)
        Me.lbNumeroRequisicion.Name = "lbNumeroRequisicion"
        Me.lbNumeroRequisicion.Size = New System.Drawing.Size(62, 15)
        Me.lbNumeroRequisicion.TabIndex = 23
        Me.lbNumeroRequisicion.Text = "Numero:"
        '
        'txtNoRequisicion
        '
        Me.txtNoRequisicion.Location = New System.Drawing.Point(452, 11)
        Me.txtNoRequisicion.Name = "txtNoRequisicion"
        Me.txtNoRequisicion.Size = New System.Drawing.Size(54, 20)
        Me.txtNoRequisicion.TabIndex = 6
        '
        'lbRequisicionCompra
        '
        Me.lbRequisicionCompra.AutoSize = True
        Me.lbRequisicionCompra.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbRequisicionCompra.Location = New System.Drawing.Point(7, 6)
        Me.lbRequisicionCompra.Name = "lbRequisicionCompra"
        Me.lbRequisicionCompra.Size = New System.Drawing.Size(343, 25)
        Me.lbRequisicionCompra.TabIndex = 21
        Me.lbRequisicionCompra.Text = "Orden de Compra de Productos"
        '
        'dgvRequisicion
        '
        Me.dgvRequisicion.AllowUserToAddRows = False
        Me.dgvRequisicion.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvRequisicion.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvRequisicion.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvRequisicion.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRequisicion.Location = New System.Drawing.Point(9, 161)
        Me.dgvRequisicion.Name = "dgvRequisicion"
        Me.dgvRequisicion.Size = New System.Drawing.Size(859, 241)
        Me.dgvRequisicion.TabIndex = 20
        '
        'frmRequisicion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(906, 454)
        Me.Controls.Add(Me.pnlRequsicion)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRequisicion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Requisicion"
        Me.pnlRequsicion.ResumeLayout(False)
        Me.pnlRequsicion.PerformLayout()
        CType(Me.ptrEmisorLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvRequisicion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlRequsicion As System.Windows.Forms.Panel
    Friend WithEvents mskFechaEntrega As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskFechaPedido As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lbFechaEntrega As System.Windows.Forms.Label
    Friend WithEvents lbFechaPedido As System.Windows.Forms.Label
    Friend WithEvents lbDepartamentoSolicita As System.Windows.Forms.Label
    Friend WithEvents txtDepartamento As System.Windows.Forms.TextBox
    Friend WithEvents lbNumeroRequisicion As System.Windows.Forms.Label
    Friend WithEvents txtNoRequisicion As System.Windows.Forms.TextBox
    Friend WithEvents lbRequisicionCompra As System.Windows.Forms.Label
    Friend WithEvents dgvRequisicion As System.Windows.Forms.DataGridView
    Friend WithEvents cboDescripcion As System.Windows.Forms.ComboBox
    Friend WithEvents lbDescripcion As System.Windows.Forms.Label
    Friend WithEvents btnGenerar As System.Windows.Forms.Button
    Friend WithEvents lbAutorizado As System.Windows.Forms.Label
    Friend WithEvents txtAutorizado As System.Windows.Forms.TextBox
    Friend WithEvents lbRecibido As System.Windows.Forms.Label
    Friend WithEvents txtRecibido As System.Windows.Forms.TextBox
    Friend WithEvents lbElaborado As System.Windows.Forms.Label
    Friend WithEvents txtElaborado As System.Windows.Forms.TextBox
    Friend WithEvents lbStock As System.Windows.Forms.Label
    Friend WithEvents txtStock As System.Windows.Forms.TextBox
    Friend WithEvents cboEmisor As System.Windows.Forms.ComboBox
    Friend WithEvents lbEmisor As System.Windows.Forms.Label
    Friend WithEvents ptrEmisorLogo As System.Windows.Forms.PictureBox
    Friend WithEvents lbTotal As System.Windows.Forms.Label
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents lbNota As System.Windows.Forms.Label
End Class
