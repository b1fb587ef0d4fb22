<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHistorial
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHistorial))
        Me.lbRfcReceptor = New System.Windows.Forms.Label()
        Me.txtRfc = New System.Windows.Forms.TextBox()
        Me.lbUudi = New System.Windows.Forms.Label()
        Me.txtUudi = New System.Windows.Forms.TextBox()
        Me.dgvHistorial = New System.Windows.Forms.DataGridView()
        Me.pnlHistorial = New System.Windows.Forms.Panel()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.cboMes = New System.Windows.Forms.ComboBox()
        Me.lbComentario = New System.Windows.Forms.Label()
        Me.lbAño = New System.Windows.Forms.Label()
        Me.cboAño = New System.Windows.Forms.ComboBox()
        Me.lbMes = New System.Windows.Forms.Label()
        CType(Me.dgvHistorial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHistorial.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbRfcReceptor
        '
        Me.lbRfcReceptor.AutoSize = True
        Me.lbRfcReceptor.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbRfcReceptor.Location = New System.Drawing.Point(407, 44)
        Me.lbRfcReceptor.Name = "lbRfcReceptor"
        Me.lbRfcReceptor.Size = New System.Drawing.Size(89, 24)
        Me.lbRfcReceptor.TabIndex = 15
        Me.lbRfcReceptor.Text = "EMISOR"
        '
        'txtRfc
        '
        Me.txtRfc.Enabled = False
        Me.txtRfc.Location = New System.Drawing.Point(502, 45)
        Me.txtRfc.Name = "txtRfc"
        Me.txtRfc.Size = New System.Drawing.Size(276, 20)
        Me.txtRfc.TabIndex = 14
        '
        'lbUudi
        '
        Me.lbUudi.AutoSize = True
        Me.lbUudi.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbUudi.Location = New System.Drawing.Point(12, 44)
        Me.lbUudi.Name = "lbUudi"
        Me.lbUudi.Size = New System.Drawing.Size(57, 24)
        Me.lbUudi.TabIndex = 13
        Me.lbUudi.Text = "UUDI"
        '
        'txtUudi
        '
        Me.txtUudi.Enabled = False
        Me.txtUudi.Location = New System.Drawing.Point(75, 45)
        Me.txtUudi.Name = "txtUudi"
        Me.txtUudi.Size = New System.Drawing.Size(314, 20)
        Me.txtUudi.TabIndex = 12
        '
        'dgvHistorial
        '
        Me.dgvHistorial.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvHistorial.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvHistorial.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvHistorial.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvHistorial.Location = New System.Drawing.Point(12, 71)
        Me.dgvHistorial.Name = "dgvHistorial"
        Me.dgvHistorial.Size = New System.Drawing.Size(766, 359)
        Me.dgvHistorial.TabIndex = 11
        '
        'pnlHistorial
        '
        Me.pnlHistorial.BackColor = System.Drawing.Color.Gold
        Me.pnlHistorial.Controls.Add(Me.btnBuscar)
        Me.pnlHistorial.Controls.Add(Me.cboMes)
        Me.pnlHistorial.Controls.Add(Me.lbComentario)
        Me.pnlHistorial.Controls.Add(Me.lbAño)
        Me.pnlHistorial.Controls.Add(Me.cboAño)
        Me.pnlHistorial.Controls.Add(Me.lbMes)
        Me.pnlHistorial.Location = New System.Drawing.Point(12, 5)
        Me.pnlHistorial.Name = "pnlHistorial"
        Me.pnlHistorial.Size = New System.Drawing.Size(766, 35)
        Me.pnlHistorial.TabIndex = 10
        '
        'btnBuscar
        '
        Me.btnBuscar.BackColor = System.Drawing.Color.SteelBlue
        Me.btnBuscar.Location = New System.Drawing.Point(352, 3)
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
        Me.cboMes.Location = New System.Drawing.Point(222, 9)
        Me.cboMes.Name = "cboMes"
        Me.cboMes.Size = New System.Drawing.Size(121, 21)
        Me.cboMes.TabIndex = 29
        '
        'lbComentario
        '
        Me.lbComentario.AutoSize = True
        Me.lbComentario.Location = New System.Drawing.Point(522, 12)
        Me.lbComentario.Name = "lbComentario"
        Me.lbComentario.Size = New System.Drawing.Size(184, 13)
        Me.lbComentario.TabIndex = 7
        Me.lbComentario.Text = "Doble Click en Factura  para ver PDF"
        Me.lbComentario.Visible = False
        '
        'lbAño
        '
        Me.lbAño.AutoSize = True
        Me.lbAño.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbAño.ForeColor = System.Drawing.Color.Black
        Me.lbAño.Location = New System.Drawing.Point(13, 12)
        Me.lbAño.Name = "lbAño"
        Me.lbAño.Size = New System.Drawing.Size(33, 13)
        Me.lbAño.TabIndex = 27
        Me.lbAño.Text = "AÑO"
        '
        'cboAño
        '
        Me.cboAño.FormattingEnabled = True
        Me.cboAño.Location = New System.Drawing.Point(52, 9)
        Me.cboAño.Name = "cboAño"
        Me.cboAño.Size = New System.Drawing.Size(121, 21)
        Me.cboAño.TabIndex = 26
        '
        'lbMes
        '
        Me.lbMes.AutoSize = True
        Me.lbMes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbMes.ForeColor = System.Drawing.Color.Black
        Me.lbMes.Location = New System.Drawing.Point(183, 12)
        Me.lbMes.Name = "lbMes"
        Me.lbMes.Size = New System.Drawing.Size(33, 13)
        Me.lbMes.TabIndex = 28
        Me.lbMes.Text = "MES"
        '
        'frmHistorial
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(787, 435)
        Me.Controls.Add(Me.lbRfcReceptor)
        Me.Controls.Add(Me.txtRfc)
        Me.Controls.Add(Me.lbUudi)
        Me.Controls.Add(Me.txtUudi)
        Me.Controls.Add(Me.dgvHistorial)
        Me.Controls.Add(Me.pnlHistorial)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(801, 468)
        Me.Name = "frmHistorial"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Historial"
        CType(Me.dgvHistorial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHistorial.ResumeLayout(False)
        Me.pnlHistorial.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbRfcReceptor As System.Windows.Forms.Label
    Friend WithEvents txtRfc As System.Windows.Forms.TextBox
    Friend WithEvents lbUudi As System.Windows.Forms.Label
    Friend WithEvents txtUudi As System.Windows.Forms.TextBox
    Friend WithEvents dgvHistorial As System.Windows.Forms.DataGridView
    Friend WithEvents pnlHistorial As System.Windows.Forms.Panel
    Friend WithEvents lbComentario As System.Windows.Forms.Label
    Friend WithEvents cboMes As System.Windows.Forms.ComboBox
    Friend WithEvents lbAño As System.Windows.Forms.Label
    Friend WithEvents cboAño As System.Windows.Forms.ComboBox
    Friend WithEvents lbMes As System.Windows.Forms.Label
    Friend WithEvents btnBuscar As System.Windows.Forms.Button
End Class
