<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfiguracion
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfiguracion))
        Me.txtNomBd = New System.Windows.Forms.TextBox()
        Me.lbBase = New System.Windows.Forms.Label()
        Me.lbServidor = New System.Windows.Forms.Label()
        Me.btnGuardar = New System.Windows.Forms.Button()
        Me.txtContraseña = New System.Windows.Forms.TextBox()
        Me.txtUsuario = New System.Windows.Forms.TextBox()
        Me.lbHost = New System.Windows.Forms.Label()
        Me.lbContraseña = New System.Windows.Forms.Label()
        Me.lbUsuario = New System.Windows.Forms.Label()
        Me.txtConexion = New System.Windows.Forms.TextBox()
        Me.txtIp = New System.Windows.Forms.TextBox()
        Me.txtCredencialPrueba = New System.Windows.Forms.TextBox()
        Me.ptrServer = New System.Windows.Forms.PictureBox()
        Me.txtCredencialProduccion = New System.Windows.Forms.TextBox()
        Me.chkPrueba = New System.Windows.Forms.CheckBox()
        Me.chkProduccion = New System.Windows.Forms.CheckBox()
        Me.lbPrueba = New System.Windows.Forms.Label()
        Me.lbProduccion = New System.Windows.Forms.Label()
        CType(Me.ptrServer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtNomBd
        '
        Me.txtNomBd.Location = New System.Drawing.Point(95, 152)
        Me.txtNomBd.Name = "txtNomBd"
        Me.txtNomBd.Size = New System.Drawing.Size(159, 20)
        Me.txtNomBd.TabIndex = 32
        '
        'lbBase
        '
        Me.lbBase.AutoSize = True
        Me.lbBase.Location = New System.Drawing.Point(9, 155)
        Me.lbBase.Name = "lbBase"
        Me.lbBase.Size = New System.Drawing.Size(80, 13)
        Me.lbBase.TabIndex = 31
        Me.lbBase.Text = "Nombre de BD:"
        '
        'lbServidor
        '
        Me.lbServidor.AutoSize = True
        Me.lbServidor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbServidor.Location = New System.Drawing.Point(143, 9)
        Me.lbServidor.Name = "lbServidor"
        Me.lbServidor.Size = New System.Drawing.Size(72, 16)
        Me.lbServidor.TabIndex = 30
        Me.lbServidor.Text = "Conexion"
        '
        'btnGuardar
        '
        Me.btnGuardar.Location = New System.Drawing.Point(474, 249)
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(144, 23)
        Me.btnGuardar.TabIndex = 28
        Me.btnGuardar.Text = "Guardar"
        Me.btnGuardar.UseVisualStyleBackColor = True
        '
        'txtContraseña
        '
        Me.txtContraseña.Location = New System.Drawing.Point(95, 102)
        Me.txtContraseña.Name = "txtContraseña"
        Me.txtContraseña.Size = New System.Drawing.Size(159, 20)
        Me.txtContraseña.TabIndex = 26
        '
        'txtUsuario
        '
        Me.txtUsuario.Location = New System.Drawing.Point(95, 77)
        Me.txtUsuario.Name = "txtUsuario"
        Me.txtUsuario.Size = New System.Drawing.Size(159, 20)
        Me.txtUsuario.TabIndex = 25
        '
        'lbHost
        '
        Me.lbHost.AutoSize = True
        Me.lbHost.Location = New System.Drawing.Point(69, 130)
        Me.lbHost.Name = "lbHost"
        Me.lbHost.Size = New System.Drawing.Size(20, 13)
        Me.lbHost.TabIndex = 24
        Me.lbHost.Text = "IP:"
        '
        'lbContraseña
        '
        Me.lbContraseña.AutoSize = True
        Me.lbContraseña.Location = New System.Drawing.Point(25, 105)
        Me.lbContraseña.Name = "lbContraseña"
        Me.lbContraseña.Size = New System.Drawing.Size(64, 13)
        Me.lbContraseña.TabIndex = 23
        Me.lbContraseña.Text = "Contraseña:"
        '
        'lbUsuario
        '
        Me.lbUsuario.AutoSize = True
        Me.lbUsuario.Location = New System.Drawing.Point(43, 80)
        Me.lbUsuario.Name = "lbUsuario"
        Me.lbUsuario.Size = New System.Drawing.Size(46, 13)
        Me.lbUsuario.TabIndex = 22
        Me.lbUsuario.Text = "Usuario:"
        '
        'txtConexion
        '
        Me.txtConexion.Location = New System.Drawing.Point(12, 28)
        Me.txtConexion.Multiline = True
        Me.txtConexion.Name = "txtConexion"
        Me.txtConexion.Size = New System.Drawing.Size(349, 42)
        Me.txtConexion.TabIndex = 33
        '
        'txtIp
        '
        Me.txtIp.Location = New System.Drawing.Point(95, 127)
        Me.txtIp.Name = "txtIp"
        Me.txtIp.Size = New System.Drawing.Size(100, 20)
        Me.txtIp.TabIndex = 34
        '
        'txtCredencialPrueba
        '
        Me.txtCredencialPrueba.Location = New System.Drawing.Point(95, 215)
        Me.txtCredencialPrueba.Name = "txtCredencialPrueba"
        Me.txtCredencialPrueba.Size = New System.Drawing.Size(185, 20)
        Me.txtCredencialPrueba.TabIndex = 35
        Me.txtCredencialPrueba.Text = "CREDENCIAL_PRUEBA_PLACEHOLDER"
        '
        'ptrServer
        '
        Me.ptrServer.Image = CType(resources.GetObject("ptrServer.Image"), System.Drawing.Image)
        Me.ptrServer.Location = New System.Drawing.Point(439, 4)
        Me.ptrServer.Name = "ptrServer"
        Me.ptrServer.Size = New System.Drawing.Size(188, 192)
        Me.ptrServer.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ptrServer.TabIndex = 29
        Me.ptrServer.TabStop = False
        '
        'txtCredencialProduccion
        '
        Me.txtCredencialProduccion.Location = New System.Drawing.Point(95, 241)
        Me.txtCredencialProduccion.Name = "txtCredencialProduccion"
        Me.txtCredencialProduccion.Size = New System.Drawing.Size(185, 20)
        Me.txtCredencialProduccion.TabIndex = 36
        Me.txtCredencialProduccion.Text = "CREDENCIAL_PRODUCCION_PLACEHOLDER"
        '
        'chkPrueba
        '
        Me.chkPrueba.AutoSize = True
        Me.chkPrueba.Location = New System.Drawing.Point(95, 193)
        Me.chkPrueba.Name = "chkPrueba"
        Me.chkPrueba.Size = New System.Drawing.Size(113, 17)
        Me.chkPrueba.TabIndex = 37
        Me.chkPrueba.Text = "Credencial Prueba"
        Me.chkPrueba.UseVisualStyleBackColor = True
        '
        'chkProduccion
        '
        Me.chkProduccion.AutoSize = True
        Me.chkProduccion.Checked = True
        Me.chkProduccion.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkProduccion.Location = New System.Drawing.Point(225, 193)
        Me.chkProduccion.Name = "chkProduccion"
        Me.chkProduccion.Size = New System.Drawing.Size(133, 17)
        Me.chkProduccion.TabIndex = 38
        Me.chkProduccion.Text = "Credencial Produccion"
        Me.chkProduccion.UseVisualStyleBackColor = True
        '
        'lbPrueba
        '
        Me.lbPrueba.AutoSize = True
        Me.lbPrueba.Location = New System.Drawing.Point(9, 218)
        Me.lbPrueba.Name = "lbPrueba"
        Me.lbPrueba.Size = New System.Drawing.Size(41, 13)
        Me.lbPrueba.TabIndex = 39
        Me.lbPrueba.Text = "Prueba"
        '
        'lbProduccion
        '
        Me.lbProduccion.AutoSize = True
        Me.lbProduccion.Location = New System.Drawing.Point(9, 244)
        Me.lbProduccion.Name = "lbProduccion"
        Me.lbProduccion.Size = New System.Drawing.Size(61, 13)
        Me.lbProduccion.TabIndex = 40
        Me.lbProduccion.Text = "Produccion"
        '
        'frmConfiguracion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(630, 284)
        Me.Controls.Add(Me.lbProduccion)
        Me.Controls.Add(Me.lbPrueba)
        Me.Controls.Add(Me.chkProduccion)
        Me.Controls.Add(Me.chkPrueba)
        Me.Controls.Add(Me.txtCredencialProduccion)
        Me.Controls.Add(Me.txtCredencialPrueba)
        Me.Controls.Add(Me.txtIp)
        Me.Controls.Add(Me.txtConexion)
        Me.Controls.Add(Me.txtNomBd)
        Me.Controls.Add(Me.lbBase)
        Me.Controls.Add(Me.lbServidor)
        Me.Controls.Add(Me.ptrServer)
        Me.Controls.Add(Me.btnGuardar)
        Me.Controls.Add(Me.txtContraseña)
        Me.Controls.Add(Me.txtUsuario)
        Me.Controls.Add(Me.lbHost)
        Me.Controls.Add(Me.lbContraseña)
        Me.Controls.Add(Me.lbUsuario)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmConfiguracion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configuracion"
        CType(Me.ptrServer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtNomBd As System.Windows.Forms.TextBox
    Friend WithEvents lbBase As System.Windows.Forms.Label
    Friend WithEvents lbServidor As System.Windows.Forms.Label
    Friend WithEvents btnGuardar As System.Windows.Forms.Button
    Friend WithEvents txtContraseña As System.Windows.Forms.TextBox
    Friend WithEvents txtUsuario As System.Windows.Forms.TextBox
    Friend WithEvents lbHost As System.Windows.Forms.Label
    Friend WithEvents lbContraseña As System.Windows.Forms.Label
    Friend WithEvents lbUsuario As System.Windows.Forms.Label
    Friend WithEvents txtConexion As System.Windows.Forms.TextBox
    Friend WithEvents txtIp As System.Windows.Forms.TextBox
    Friend WithEvents txtCredencialPrueba As System.Windows.Forms.TextBox
    Friend WithEvents ptrServer As System.Windows.Forms.PictureBox
    Friend WithEvents txtCredencialProduccion As System.Windows.Forms.TextBox
    Friend WithEvents chkPrueba As System.Windows.Forms.CheckBox
    Friend WithEvents chkProduccion As System.Windows.Forms.CheckBox
    Friend WithEvents lbPrueba As System.Windows.Forms.Label
    Friend WithEvents lbProduccion As System.Windows.Forms.Label
End Class
