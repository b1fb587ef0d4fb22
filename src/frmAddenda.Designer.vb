<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddenda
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAddenda))
        Me.lbNombreCliente = New System.Windows.Forms.Label()
        Me.lbCliente = New System.Windows.Forms.Label()
        Me.cboCliente = New System.Windows.Forms.ComboBox()
        Me.ptrXml = New System.Windows.Forms.PictureBox()
        Me.lbAddenda = New System.Windows.Forms.Label()
        Me.txtAddenda = New System.Windows.Forms.TextBox()
        Me.btnExaminar = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.lb1 = New System.Windows.Forms.Label()
        Me.lb2 = New System.Windows.Forms.Label()
        Me.txtLectura = New System.Windows.Forms.TextBox()
        Me.pnlControles = New System.Windows.Forms.Panel()
        CType(Me.ptrXml, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbNombreCliente
        '
        Me.lbNombreCliente.AutoSize = True
        Me.lbNombreCliente.Location = New System.Drawing.Point(37, 91)
        Me.lbNombreCliente.Name = "lbNombreCliente"
        Me.lbNombreCliente.Size = New System.Drawing.Size(0, 13)
        Me.lbNombreCliente.TabIndex = 36
        '
        'lbCliente
        '
        Me.lbCliente.AutoSize = True
        Me.lbCliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCliente.Location = New System.Drawing.Point(44, 15)
        Me.lbCliente.Name = "lbCliente"
        Me.lbCliente.Size = New System.Drawing.Size(56, 16)
        Me.lbCliente.TabIndex = 34
        Me.lbCliente.Text = "Cliente"
        '
        'cboCliente
        '
        Me.cboCliente.FormattingEnabled = True
        Me.cboCliente.Items.AddRange(New Object() {"QuariVo", "PelbeTra"})
        Me.cboCliente.Location = New System.Drawing.Point(106, 14)
        Me.cboCliente.Name = "cboCliente"
        Me.cboCliente.Size = New System.Drawing.Size(222, 21)
        Me.cboCliente.TabIndex = 28
        '
        'ptrXml
        '
        Me.ptrXml.Image = My.Resources.Resources.xml
        Me.ptrXml.Location = New System.Drawing.Point(546, 3)
        Me.ptrXml.Name = "ptrXml"
        Me.ptrXml.Size = New System.Drawing.Size(64, 64)
        Me.ptrXml.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ptrXml.TabIndex = 33
        Me.ptrXml.TabStop = False
        '
        'lbAddenda
        '
        Me.lbAddenda.AutoSize = True
        Me.lbAddenda.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbAddenda.ForeColor = System.Drawing.Color.ForestGreen
        Me.lbAddenda.Location = New System.Drawing.Point(334, 0)
        Me.lbAddenda.Name = "lbAddenda"
        Me.lbAddenda.Size = New System.Drawing.Size(260, 55)
        Me.lbAddenda.TabIndex = 32
        Me.lbAddenda.Text = "ADDENDA"
        '
        'txtAddenda
        '
        Me.txtAddenda.Location = New System.Drawing.Point(162, 60)
        Me.txtAddenda.Name = "txtAddenda"
        Me.txtAddenda.ReadOnly = True
        Me.txtAddenda.Size = New System.Drawing.Size(378, 20)
        Me.txtAddenda.TabIndex = 29
        '
        'btnExaminar
        '
        Me.btnExaminar.Enabled = False
        Me.btnExaminar.Location = New System.Drawing.Point(40, 58)
        Me.btnExaminar.Name = "btnExaminar"
        Me.btnExaminar.Size = New System.Drawing.Size(116, 23)
        Me.btnExaminar.TabIndex = 30
        Me.btnExaminar.Text = "Examinar...."
        Me.btnExaminar.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'lb1
        '
        Me.lb1.AutoSize = True
        Me.lb1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb1.ForeColor = System.Drawing.Color.Green
        Me.lb1.Location = New System.Drawing.Point(4, 12)
        Me.lb1.Name = "lb1"
        Me.lb1.Size = New System.Drawing.Size(19, 20)
        Me.lb1.TabIndex = 37
        Me.lb1.Text = "1"
        '
        'lb2
        '
        Me.lb2.AutoSize = True
        Me.lb2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb2.ForeColor = System.Drawing.Color.Green
        Me.lb2.Location = New System.Drawing.Point(4, 61)
        Me.lb2.Name = "lb2"
        Me.lb2.Size = New System.Drawing.Size(19, 20)
        Me.lb2.TabIndex = 38
        Me.lb2.Text = "2"
        '
        'txtLectura
        '
        Me.txtLectura.Location = New System.Drawing.Point(291, 107)
        Me.txtLectura.Multiline = True
        Me.txtLectura.Name = "txtLectura"
        Me.txtLectura.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtLectura.Size = New System.Drawing.Size(319, 316)
        Me.txtLectura.TabIndex = 32
        '
        'pnlControles
        '
        Me.pnlControles.Location = New System.Drawing.Point(8, 107)
        Me.pnlControles.Name = "pnlControles"
        Me.pnlControles.Size = New System.Drawing.Size(277, 316)
        Me.pnlControles.TabIndex = 39
        '
        'frmAddenda
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(616, 435)
        Me.Controls.Add(Me.pnlControles)
        Me.Controls.Add(Me.txtLectura)
        Me.Controls.Add(Me.lb2)
        Me.Controls.Add(Me.lb1)
        Me.Controls.Add(Me.lbNombreCliente)
        Me.Controls.Add(Me.lbCliente)
        Me.Controls.Add(Me.cboCliente)
        Me.Controls.Add(Me.ptrXml)
        Me.Controls.Add(Me.lbAddenda)
        Me.Controls.Add(Me.txtAddenda)
        Me.Controls.Add(Me.btnExaminar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(630, 468)
        Me.Name = "frmAddenda"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Addendas                                                                       " & _
    "                       "
        CType(Me.ptrXml, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbNombreCliente As System.Windows.Forms.Label
    Friend WithEvents lbCliente As System.Windows.Forms.Label
    Friend WithEvents cboCliente As System.Windows.Forms.ComboBox
    Friend WithEvents ptrXml As System.Windows.Forms.PictureBox
    Friend WithEvents lbAddenda As System.Windows.Forms.Label
    Friend WithEvents txtAddenda As System.Windows.Forms.TextBox
    Friend WithEvents btnExaminar As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents lb1 As System.Windows.Forms.Label
    Friend WithEvents lb2 As System.Windows.Forms.Label
    Friend WithEvents txtLectura As System.Windows.Forms.TextBox
    Friend WithEvents pnlControles As System.Windows.Forms.Panel
End Class
