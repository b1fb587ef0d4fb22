<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPuntoVenta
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPuntoVenta))
        Me.lbTotal = New System.Windows.Forms.Label()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.cboDescripcion = New System.Windows.Forms.ComboBox()
        Me.lbDescripcion = New System.Windows.Forms.Label()
        Me.lbNumeroRequisicion = New System.Windows.Forms.Label()
        Me.txtNoFolio = New System.Windows.Forms.TextBox()
        Me.dgvPuntoDeVenta = New System.Windows.Forms.DataGridView()
        Me.txtCode_Barras = New System.Windows.Forms.TextBox()
        Me.lbCode_Barras = New System.Windows.Forms.Label()
        Me.txtCobrar = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboEmisor = New System.Windows.Forms.ComboBox()
        Me.lbEmisor = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtImporte = New System.Windows.Forms.TextBox()
        Me.txtIva = New System.Windows.Forms.TextBox()
        Me.chkIva = New System.Windows.Forms.CheckBox()
        Me.btnAgregar = New System.Windows.Forms.Button()
        CType(Me.dgvPuntoDeVenta, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbTotal
        '
        Me.lbTotal.AutoSize = True
        Me.lbTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTotal.ForeColor = System.Drawing.Color.White
        Me.lbTotal.Location = New System.Drawing.Point(75, 363)
        Me.lbTotal.Name = "lbTotal"
        Me.lbTotal.Size = New System.Drawing.Size(43, 15)
        Me.lbTotal.TabIndex = 131
        Me.lbTotal.Text = "Total:"
        '
        'txtTotal
        '
        Me.txtTotal.Enabled = False
        Me.txtTotal.Location = New System.Drawing.Point(130, 362)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.Size = New System.Drawing.Size(100, 20)
        Me.txtTotal.TabIndex = 130
        Me.txtTotal.Text = "0"
        '
        'cboDescripcion
        '
        Me.cboDescripcion.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboDescripcion.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboDescripcion.FormattingEnabled = True
        Me.cboDescripcion.Location = New System.Drawing.Point(23, 249)
        Me.cboDescripcion.Name = "cboDescripcion"
        Me.cboDescripcion.Size = New System.Drawing.Size(261, 21)
        Me.cboDescripcion.TabIndex = 1
        '
        'lbDescripcion
        '
        Me.lbDescripcion.AutoSize = True
        Me.lbDescripcion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbDescripcion.ForeColor = System.Drawing.Color.White
        Me.lbDescripcion.Location = New System.Drawing.Point(20, 233)
        Me.lbDescripcion.Name = "lbDescripcion"
        Me.lbDescripcion.Size = New System.Drawing.Size(78, 13)
        Me.lbDescripcion.TabIndex = 129
        Me.lbDescripcion.Text = "Descripcion:"
        '
        'lbNumeroRequisicion
        '
        Me.lbNumeroRequisicion.AutoSize = True
        Me.lbNumeroRequisicion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNumeroRequisicion.ForeColor = System.Drawing.Color.White
        Me.lbNumeroRequisicion.Location = New System.Drawing.Point(21, 66)
        Me.lbNumeroRequisicion.Name = "lbNumeroRequisicion"
        Me.lbNumeroRequisicion.Size = New System.Drawing.Size(43, 15)
        Me.lbNumeroRequisicion.TabIndex = 128
        Me.lbNumeroRequisicion.Text = "Folio:"
        '
        'txtNoFolio
        '
        Me.txtNoFolio.Enabled = False
        Me.txtNoFolio.Location = New System.Drawing.Point(70, 65)
        Me.txtNoFolio.Name = "txtNoFolio"
        Me.txtNoFolio.Size = New System.Drawing.Size(54, 20)
        Me.txtNoFolio.TabIndex = 126
        '
        'dgvPuntoDeVenta
        '
        Me.dgvPuntoDeVenta.AllowUserToAddRows = False
        Me.dgvPuntoDeVenta.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvPuntoDeVenta.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvPuntoDeVenta.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvPuntoDeVenta.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPuntoDeVenta.Location = New System.Drawing.Point(377, 13)
        Me.dgvPuntoDeVenta.Name = "dgvPuntoDeVenta"
        Me.dgvPuntoDeVenta.Size = New System.Drawing.Size(511, 373)
        Me.dgvPuntoDeVenta.TabIndex = 127
        '
        'txtCode_Barras
        '
        Me.txtCode_Barras.Location = New System.Drawing.Point(23, 194)
        Me.txtCode_Barras.Name = "txtCode_Barras"
        Me.txtCode_Barras.Size = New System.Drawing.Size(230, 20)
        Me.txtCode_Barras.TabIndex = 0
        '
        'lbCode_Barras
        '
        Me.lbCode_Barras.AutoSize = True
        Me.lbCode_Barras.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCode_Barras.ForeColor = System.Drawing.Color.White
        Me.lbCode_Barras.Location = New System.Drawing.Point(20, 178)
        Me.lbCode_Barras.Name = "lbCode_Barras"
        Me.lbCode_Barras.Size = New System.Drawing.Size(104, 13)
        Me.lbCode_Barras.TabIndex = 133
        Me.lbCode_Barras.Text = "Codigo de Barras"
        '
        'txtCobrar
        '
        Me.txtCobrar.BackColor = System.Drawing.Color.LimeGreen
        Me.txtCobrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCobrar.ForeColor = System.Drawing.Color.White
        Me.txtCobrar.Location = New System.Drawing.Point(251, 357)
        Me.txtCobrar.Name = "txtCobrar"
        Me.txtCobrar.Size = New System.Drawing.Size(100, 29)
        Me.txtCobrar.TabIndex = 2
        Me.txtCobrar.Text = "Cobrar"
        Me.txtCobrar.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("BN Machine", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(16, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(248, 38)
        Me.Label1.TabIndex = 135
        Me.Label1.Text = "Punto de Venta"
        '
        'cboEmisor
        '
        Me.cboEmisor.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboEmisor.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboEmisor.FormattingEnabled = True
        Me.cboEmisor.Location = New System.Drawing.Point(23, 115)
        Me.cboEmisor.Name = "cboEmisor"
        Me.cboEmisor.Size = New System.Drawing.Size(338, 21)
        Me.cboEmisor.TabIndex = 136
        '
        'lbEmisor
        '
        Me.lbEmisor.AutoSize = True
        Me.lbEmisor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbEmisor.ForeColor = System.Drawing.Color.White
        Me.lbEmisor.Location = New System.Drawing.Point(20, 99)
        Me.lbEmisor.Name = "lbEmisor"
        Me.lbEmisor.Size = New System.Drawing.Size(48, 13)
        Me.lbEmisor.TabIndex = 137
        Me.lbEmisor.Text = "Emisor:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(64, 313)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 15)
        Me.Label2.TabIndex = 139
        Me.Label2.Text = "Importe:"
        '
        'txtImporte
        '
        Me.txtImporte.Enabled = False
        Me.txtImporte.Location = New System.Drawing.Point(130, 312)
        Me.txtImporte.Name = "txtImporte"
        Me.txtImporte.Size = New System.Drawing.Size(100, 20)
        Me.txtImporte.TabIndex = 138
        Me.txtImporte.Text = "0"
        '
        'txtIva
        '
        Me.txtIva.Enabled = False
        Me.txtIva.Location = New System.Drawing.Point(130, 336)
        Me.txtIva.Name = "txtIva"
        Me.txtIva.Size = New System.Drawing.Size(100, 20)
        Me.txtIva.TabIndex = 140
        Me.txtIva.Text = "0"
        '
        'chkIva
        '
        Me.chkIva.AutoSize = True
        Me.chkIva.Checked = True
        Me.chkIva.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIva.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIva.ForeColor = System.Drawing.Color.White
        Me.chkIva.Location = New System.Drawing.Point(72, 336)
        Me.chkIva.Name = "chkIva"
        Me.chkIva.Size = New System.Drawing.Size(50, 19)
        Me.chkIva.TabIndex = 142
        Me.chkIva.Text = "IVA:"
        Me.chkIva.UseVisualStyleBackColor = True
        '
        'btnAgregar
        '
        Me.btnAgregar.BackColor = System.Drawing.Color.Orange
        Me.btnAgregar.Location = New System.Drawing.Point(290, 249)
        Me.btnAgregar.Name = "btnAgregar"
        Me.btnAgregar.Size = New System.Drawing.Size(71, 23)
        Me.btnAgregar.TabIndex = 143
        Me.btnAgregar.Text = "Agregar"
        Me.btnAgregar.UseVisualStyleBackColor = False
        '
        'frmPuntoVenta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ClientSize = New System.Drawing.Size(900, 398)
        Me.Controls.Add(Me.btnAgregar)
        Me.Controls.Add(Me.chkIva)
        Me.Controls.Add(Me.txtIva)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtImporte)
        Me.Controls.Add(Me.cboEmisor)
        Me.Controls.Add(Me.lbEmisor)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtCobrar)
        Me.Controls.Add(Me.txtCode_Barras)
        Me.Controls.Add(Me.lbCode_Barras)
        Me.Controls.Add(Me.lbTotal)
        Me.Controls.Add(Me.txtTotal)
        Me.Controls.Add(Me.cboDescripcion)
        Me.Controls.Add(Me.lbDescripcion)
        Me.Controls.Add(Me.lbNumeroRequisicion)
        Me.Controls.Add(Me.txtNoFolio)
        Me.Controls.Add(Me.dgvPuntoDeVenta)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPuntoVenta"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Punto de Venta"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.dgvPuntoDeVenta, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbTotal As System.Windows.Forms.Label
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents cboDescripcion As System.Windows.Forms.ComboBox
    Friend WithEvents lbDescripcion As System.Windows.Forms.Label
    Friend WithEvents lbNumeroRequisicion As System.Windows.Forms.Label
    Friend WithEvents txtNoFolio As System.Windows.Forms.TextBox
    Friend WithEvents dgvPuntoDeVenta As System.Windows.Forms.DataGridView
    Friend WithEvents txtCode_Barras As System.Windows.Forms.TextBox
    Friend WithEvents lbCode_Barras As System.Windows.Forms.Label
    Friend WithEvents txtCobrar As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboEmisor As System.Windows.Forms.ComboBox
    Friend WithEvents lbEmisor As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtImporte As System.Windows.Forms.TextBox
    Friend WithEvents txtIva As System.Windows.Forms.TextBox
    Friend WithEvents chkIva As System.Windows.Forms.CheckBox
    Friend WithEvents btnAgregar As System.Windows.Forms.Button
End Class
