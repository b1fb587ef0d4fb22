<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBienvenida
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBienvenida))
        Me.lbLeyenda1 = New System.Windows.Forms.Label()
        Me.txtClave = New System.Windows.Forms.TextBox()
        Me.btnAplicar = New System.Windows.Forms.Button()
        Me.ptrLogo = New System.Windows.Forms.PictureBox()
        CType(Me.ptrLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbLeyenda1
        '
        Me.lbLeyenda1.AutoSize = True
        Me.lbLeyenda1.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbLeyenda1.ForeColor = System.Drawing.Color.SteelBlue
        Me.lbLeyenda1.Location = New System.Drawing.Point(19, 140)
        Me.lbLeyenda1.Name = "lbLeyenda1"
        Me.lbLeyenda1.Size = New System.Drawing.Size(610, 18)
        Me.lbLeyenda1.TabIndex = 1
        Me.lbLeyenda1.Text = "Si tienes Clave de Configuracion Ingresala Aqui Para Configurar El Software"
        '
        'txtClave
        '
        Me.txtClave.Location = New System.Drawing.Point(22, 162)
        Me.txtClave.Multiline = True
        Me.txtClave.Name = "txtClave"
        Me.txtClave.Size = New System.Drawing.Size(607, 58)
        Me.txtClave.TabIndex = 2
        '
        'btnAplicar
        '
        Me.btnAplicar.BackColor = System.Drawing.Color.White
        Me.btnAplicar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAplicar.ForeColor = System.Drawing.Color.SteelBlue
        Me.btnAplicar.Location = New System.Drawing.Point(289, 226)
        Me.btnAplicar.Name = "btnAplicar"
        Me.btnAplicar.Size = New System.Drawing.Size(85, 31)
        Me.btnAplicar.TabIndex = 3
        Me.btnAplicar.Text = "Aplicar"
        Me.btnAplicar.UseVisualStyleBackColor = False
        '
        'ptrLogo
        '
        Me.ptrLogo.Image = My.Resources.Resources.talvebexNombre
        Me.ptrLogo.Location = New System.Drawing.Point(14, 8)
        Me.ptrLogo.Margin = New System.Windows.Forms.Padding(2)
        Me.ptrLogo.Name = "ptrLogo"
        Me.ptrLogo.Size = New System.Drawing.Size(619, 114)
        Me.ptrLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ptrLogo.TabIndex = 4
        Me.ptrLogo.TabStop = False
        '
        'frmBienvenida
        '
        Me.AcceptButton = Me.btnAplicar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(641, 262)
        Me.Controls.Add(Me.ptrLogo)
        Me.Controls.Add(Me.btnAplicar)
        Me.Controls.Add(Me.txtClave)
        Me.Controls.Add(Me.lbLeyenda1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmBienvenida"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Bienvenido"
        CType(Me.ptrLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbLeyenda1 As System.Windows.Forms.Label
    Friend WithEvents txtClave As System.Windows.Forms.TextBox
    Friend WithEvents btnAplicar As System.Windows.Forms.Button
    Friend WithEvents ptrLogo As System.Windows.Forms.PictureBox
End Class
