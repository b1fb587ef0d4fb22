<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGraficador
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
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGraficador))
        Me.tcOp = New System.Windows.Forms.TabControl()
        Me.tpDatos = New System.Windows.Forms.TabPage()
        Me.dgvOp = New System.Windows.Forms.DataGridView()
        Me.tpGrafica = New System.Windows.Forms.TabPage()
        Me.chrOp = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.cboTipoReporte = New System.Windows.Forms.ComboBox()
        Me.lbTipoReporte = New System.Windows.Forms.Label()
        Me.lbMes = New System.Windows.Forms.Label()
        Me.lbAño = New System.Windows.Forms.Label()
        Me.ptrLogo = New System.Windows.Forms.PictureBox()
        Me.cboDatos = New System.Windows.Forms.ComboBox()
        Me.txtBuscar = New System.Windows.Forms.TextBox()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.cboAño = New System.Windows.Forms.ComboBox()
        Me.cboMes = New System.Windows.Forms.ComboBox()
        Me.lbComentario = New System.Windows.Forms.Label()
        Me.tcOp.SuspendLayout()
        Me.tpDatos.SuspendLayout()
        CType(Me.dgvOp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpGrafica.SuspendLayout()
        CType(Me.chrOp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ptrLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tcOp
        '
        Me.tcOp.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tcOp.Controls.Add(Me.tpDatos)
        Me.tcOp.Controls.Add(Me.tpGrafica)
        Me.tcOp.Location = New System.Drawing.Point(155, 12)
        Me.tcOp.Name = "tcOp"
        Me.tcOp.SelectedIndex = 0
        Me.tcOp.Size = New System.Drawing.Size(670, 463)
        Me.tcOp.TabIndex = 18
        '
        'tpDatos
        '
        Me.tpDatos.Controls.Add(Me.dgvOp)
        Me.tpDatos.Location = New System.Drawing.Point(4, 22)
        Me.tpDatos.Name = "tpDatos"
        Me.tpDatos.Padding = New System.Windows.Forms.Padding(3)
        Me.tpDatos.Size = New System.Drawing.Size(662, 437)
        Me.tpDatos.TabIndex = 0
        Me.tpDatos.Text = "Datos"
        Me.tpDatos.UseVisualStyleBackColor = True
        '
        'dgvOp
        '
        Me.dgvOp.AllowUserToAddRows = False
        Me.dgvOp.AllowUserToDeleteRows = False
        Me.dgvOp.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvOp.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvOp.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvOp.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvOp.Location = New System.Drawing.Point(5, 6)
        Me.dgvOp.Name = "dgvOp"
        Me.dgvOp.ReadOnly = True
        Me.dgvOp.Size = New System.Drawing.Size(651, 425)
        Me.dgvOp.TabIndex = 10
        '
        'tpGrafica
        '
        Me.tpGrafica.Controls.Add(Me.chrOp)
        Me.tpGrafica.Location = New System.Drawing.Point(4, 22)
        Me.tpGrafica.Name = "tpGrafica"
        Me.tpGrafica.Padding = New System.Windows.Forms.Padding(3)
        Me.tpGrafica.Size = New System.Drawing.Size(662, 437)
        Me.tpGrafica.TabIndex = 1
        Me.tpGrafica.Text = "Grafica"
        Me.tpGrafica.UseVisualStyleBackColor = True
        '
        'chrOp
        '
        Me.chrOp.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        ChartArea1.Name = "ChartArea1"
        Me.chrOp.ChartAreas.Add(ChartArea1)
        Legend1.Name = "Legend1"
        Me.chrOp.Legends.Add(Legend1)
        Me.chrOp.Location = New System.Drawing.Point(3, 6)
        Me.chrOp.Margin = New System.Windows.Forms.Padding(1)
        Me.chrOp.MaximumSize = New System.Drawing.Size(653, 425)
        Me.chrOp.MinimumSize = New System.Drawing.Size(653, 425)
        Me.chrOp.Name = "chrOp"
        Me.chrOp.Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.Pastel
        Me.chrOp.Size = New System.Drawing.Size(653, 425)
        Me.chrOp.TabIndex = 1
        Me.chrOp.Text = "Chart1"
        '
        'cboTipoReporte
        '
        Me.cboTipoReporte.FormattingEnabled = True
        Me.cboTipoReporte.Items.AddRange(New Object() {"CLIENTE", "EDO FACTURA", "EMISOR", "GRUPO FAMILIA", "COMENTARIO", "METODO DE PAGO"})
        Me.cboTipoReporte.Location = New System.Drawing.Point(15, 132)
        Me.cboTipoReporte.Name = "cboTipoReporte"
        Me.cboTipoReporte.Size = New System.Drawing.Size(121, 21)
        Me.cboTipoReporte.TabIndex = 19
        '
        'lbTipoReporte
        '
        Me.lbTipoReporte.AutoSize = True
        Me.lbTipoReporte.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTipoReporte.Location = New System.Drawing.Point(12, 110)
        Me.lbTipoReporte.Name = "lbTipoReporte"
        Me.lbTipoReporte.Size = New System.Drawing.Size(122, 16)
        Me.lbTipoReporte.TabIndex = 20
        Me.lbTipoReporte.Text = "Tipo de Reporte"
        '
        'lbMes
        '
        Me.lbMes.AutoSize = True
        Me.lbMes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbMes.ForeColor = System.Drawing.Color.Black
        Me.lbMes.Location = New System.Drawing.Point(12, 56)
        Me.lbMes.Name = "lbMes"
        Me.lbMes.Size = New System.Drawing.Size(33, 13)
        Me.lbMes.TabIndex = 24
        Me.lbMes.Text = "MES"
        '
        'lbAño
        '
        Me.lbAño.AutoSize = True
        Me.lbAño.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbAño.ForeColor = System.Drawing.Color.Black
        Me.lbAño.Location = New System.Drawing.Point(12, 9)
        Me.lbAño.Name = "lbAño"
        Me.lbAño.Size = New System.Drawing.Size(33, 13)
        Me.lbAño.TabIndex = 23
        Me.lbAño.Text = "AÑO"
        '
        'ptrLogo
        '
        Me.ptrLogo.Image = My.Resources.Resources.talvebexSiglas
        Me.ptrLogo.Location = New System.Drawing.Point(9, 313)
        Me.ptrLogo.Name = "ptrLogo"
        Me.ptrLogo.Size = New System.Drawing.Size(146, 162)
        Me.ptrLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ptrLogo.TabIndex = 11
        Me.ptrLogo.TabStop = False
        '
        'cboDatos
        '
        Me.cboDatos.FormattingEnabled = True
        Me.cboDatos.Location = New System.Drawing.Point(15, 159)
        Me.cboDatos.Name = "cboDatos"
        Me.cboDatos.Size = New System.Drawing.Size(121, 21)
        Me.cboDatos.TabIndex = 2
        '
        'txtBuscar
        '
        Me.txtBuscar.Enabled = False
        Me.txtBuscar.Location = New System.Drawing.Point(15, 220)
        Me.txtBuscar.Multiline = True
        Me.txtBuscar.Name = "txtBuscar"
        Me.txtBuscar.Size = New System.Drawing.Size(121, 44)
        Me.txtBuscar.TabIndex = 11
        '
        'btnBuscar
        '
        Me.btnBuscar.Enabled = False
        Me.btnBuscar.Location = New System.Drawing.Point(15, 268)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(119, 23)
        Me.btnBuscar.TabIndex = 11
        Me.btnBuscar.Text = "Buscar"
        Me.btnBuscar.UseVisualStyleBackColor = True
        '
        'cboAño
        '
        Me.cboAño.FormattingEnabled = True
        Me.cboAño.Location = New System.Drawing.Point(12, 25)
        Me.cboAño.Name = "cboAño"
        Me.cboAño.Size = New System.Drawing.Size(121, 21)
        Me.cboAño.TabIndex = 11
        '
        'cboMes
        '
        Me.cboMes.FormattingEnabled = True
        Me.cboMes.Items.AddRange(New Object() {"Enero", "Febrero", "Marzo", "Abril", "Mayo", "Junio", "Julio", "Agosto", "Septiembre", "Octubre", "Noviembre", "Diciembre"})
        Me.cboMes.Location = New System.Drawing.Point(12, 72)
        Me.cboMes.Name = "cboMes"
        Me.cboMes.Size = New System.Drawing.Size(121, 21)
        Me.cboMes.TabIndex = 25
        '
        'lbComentario
        '
        Me.lbComentario.AutoSize = True
        Me.lbComentario.Location = New System.Drawing.Point(12, 204)
        Me.lbComentario.Name = "lbComentario"
        Me.lbComentario.Size = New System.Drawing.Size(79, 13)
        Me.lbComentario.TabIndex = 11
        Me.lbComentario.Text = "Por Comentario"
        '
        'frmGraficador
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.ClientSize = New System.Drawing.Size(833, 487)
        Me.Controls.Add(Me.lbComentario)
        Me.Controls.Add(Me.cboMes)
        Me.Controls.Add(Me.cboAño)
        Me.Controls.Add(Me.btnBuscar)
        Me.Controls.Add(Me.txtBuscar)
        Me.Controls.Add(Me.cboDatos)
        Me.Controls.Add(Me.ptrLogo)
        Me.Controls.Add(Me.lbMes)
        Me.Controls.Add(Me.lbAño)
        Me.Controls.Add(Me.lbTipoReporte)
        Me.Controls.Add(Me.cboTipoReporte)
        Me.Controls.Add(Me.tcOp)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmGraficador"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reportes"
        Me.tcOp.ResumeLayout(False)
        Me.tpDatos.ResumeLayout(False)
        CType(Me.dgvOp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpGrafica.ResumeLayout(False)
        CType(Me.chrOp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ptrLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tcOp As System.Windows.Forms.TabControl
    Friend WithEvents tpDatos As System.Windows.Forms.TabPage
    Friend WithEvents dgvOp As System.Windows.Forms.DataGridView
    Friend WithEvents tpGrafica As System.Windows.Forms.TabPage
    Friend WithEvents cboTipoReporte As System.Windows.Forms.ComboBox
    Friend WithEvents lbTipoReporte As System.Windows.Forms.Label
    Friend WithEvents lbMes As System.Windows.Forms.Label
    Friend WithEvents lbAño As System.Windows.Forms.Label
    Friend WithEvents ptrLogo As System.Windows.Forms.PictureBox
    Friend WithEvents chrOp As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents cboDatos As System.Windows.Forms.ComboBox
    Friend WithEvents txtBuscar As System.Windows.Forms.TextBox
    Friend WithEvents btnBuscar As System.Windows.Forms.Button
    Friend WithEvents cboAño As System.Windows.Forms.ComboBox
    Friend WithEvents cboMes As System.Windows.Forms.ComboBox
    Friend WithEvents lbComentario As System.Windows.Forms.Label
End Class
