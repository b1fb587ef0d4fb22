<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class loginFacturacion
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

    Friend WithEvents UsernameLabel As System.Windows.Forms.Label
    Friend WithEvents PasswordLabel As System.Windows.Forms.Label
    Friend WithEvents UsernameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PasswordTextBox As System.Windows.Forms.TextBox
    Friend WithEvents OK As System.Windows.Forms.Button
    Friend WithEvents Cancel As System.Windows.Forms.Button

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(loginFacturacion))
        Me.UsernameLabel = New System.Windows.Forms.Label()
        Me.PasswordLabel = New System.Windows.Forms.Label()
        Me.UsernameTextBox = New System.Windows.Forms.TextBox()
        Me.PasswordTextBox = New System.Windows.Forms.TextBox()
        Me.OK = New System.Windows.Forms.Button()
        Me.Cancel = New System.Windows.Forms.Button()
        Me.chkConfiguracion = New System.Windows.Forms.CheckBox()
        Me.lbVersion = New System.Windows.Forms.Label()
        Me.ptrKey = New System.Windows.Forms.PictureBox()
        Me.ptrTalvebex = New System.Windows.Forms.PictureBox()
        Me.pnlLogin = New System.Windows.Forms.Panel()
        Me.ptrInicioSesion = New System.Windows.Forms.PictureBox()
        Me.lbInicioSesion = New System.Windows.Forms.Label()
        Me.lbEasyFact = New System.Windows.Forms.Label()
        Me.lbFacturacionElectronica = New System.Windows.Forms.Label()
        Me.lbRecibosNomina = New System.Windows.Forms.Label()
        CType(Me.ptrKey, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ptrTalvebex, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlLogin.SuspendLayout()
        CType(Me.ptrInicioSesion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UsernameLabel
        '
        Me.UsernameLabel.BackColor = System.Drawing.Color.Transparent
        Me.UsernameLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UsernameLabel.ForeColor = System.Drawing.Color.White
        Me.UsernameLabel.Location = New System.Drawing.Point(9, 9)
        Me.UsernameLabel.Name = "UsernameLabel"
        Me.UsernameLabel.Size = New System.Drawing.Size(156, 23)
        Me.UsernameLabel.TabIndex = 0
        Me.UsernameLabel.Text = "&Nombre de usuario"
        Me.UsernameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PasswordLabel
        '
        Me.PasswordLabel.BackColor = System.Drawing.Color.Transparent
        Me.PasswordLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PasswordLabel.ForeColor = System.Drawing.Color.White
        Me.PasswordLabel.Location = New System.Drawing.Point(8, 57)
        Me.PasswordLabel.Name = "PasswordLabel"
        Me.PasswordLabel.Size = New System.Drawing.Size(157, 23)
        Me.PasswordLabel.TabIndex = 2
        Me.PasswordLabel.Text = "&Contraseña"
        Me.PasswordLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UsernameTextBox
        '
        Me.UsernameTextBox.BackColor = System.Drawing.Color.LightSteelBlue
        Me.UsernameTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsernameTextBox.Location = New System.Drawing.Point(13, 32)
        Me.UsernameTextBox.Name = "UsernameTextBox"
        Me.UsernameTextBox.Size = New System.Drawing.Size(152, 20)
        Me.UsernameTextBox.TabIndex = 1
        '
        'PasswordTextBox
        '
        Me.PasswordTextBox.BackColor = System.Drawing.Color.LightSteelBlue
        Me.PasswordTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PasswordTextBox.Location = New System.Drawing.Point(12, 80)
        Me.PasswordTextBox.Name = "PasswordTextBox"
        Me.PasswordTextBox.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.PasswordTextBox.Size = New System.Drawing.Size(153, 20)
        Me.PasswordTextBox.TabIndex = 3
        '
        'OK
        '
        Me.OK.BackColor = System.Drawing.Color.AliceBlue
        Me.OK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OK.Location = New System.Drawing.Point(13, 144)
        Me.OK.Name = "OK"
        Me.OK.Size = New System.Drawing.Size(95, 25)
        Me.OK.TabIndex = 4
        Me.OK.Text = "&Aceptar"
        Me.OK.UseVisualStyleBackColor = False
        '
        'Cancel
        '
        Me.Cancel.BackColor = System.Drawing.Color.AliceBlue
        Me.Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel.Location = New System.Drawing.Point(126, 144)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(95, 25)
        Me.Cancel.TabIndex = 5
        Me.Cancel.Text = "&Cancelar"
        Me.Cancel.UseVisualStyleBackColor = False
        '
        'chkConfiguracion
        '
        Me.chkConfiguracion.AutoSize = True
        Me.chkConfiguracion.BackColor = System.Drawing.Color.Transparent
        Me.chkConfiguracion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkConfiguracion.ForeColor = System.Drawing.Color.White
        Me.chkConfiguracion.Location = New System.Drawing.Point(13, 108)
        Me.chkConfiguracion.Name = "chkConfiguracion"
        Me.chkConfiguracion.Size = New System.Drawing.Size(122, 20)
        Me.chkConfiguracion.TabIndex = 6
        Me.chkConfiguracion.Text = "Configuracion"
        Me.chkConfiguracion.UseVisualStyleBackColor = False
        '
        'lbVersion
        '
        Me.lbVersion.AutoSize = True
        Me.lbVersion.BackColor = System.Drawing.Color.Transparent
        Me.lbVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbVersion.ForeColor = System.Drawing.Color.White
        Me.lbVersion.Location = New System.Drawing.Point(12, 7)
        Me.lbVersion.Name = "lbVersion"
        Me.lbVersion.Size = New System.Drawing.Size(15, 15)
        Me.lbVersion.TabIndex = 7
        Me.lbVersion.Text = "V"
        '
        'ptrKey
        '
        Me.ptrKey.BackColor = System.Drawing.Color.Transparent
        Me.ptrKey.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ptrKey.Image = My.Resources.key
        Me.ptrKey.Location = New System.Drawing.Point(858, 163)
        Me.ptrKey.Name = "ptrKey"
        Me.ptrKey.Size = New System.Drawing.Size(32, 32)
        Me.ptrKey.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ptrKey.TabIndex = 9
        Me.ptrKey.TabStop = False
        '
        'ptrTalvebex
        '
        Me.ptrTalvebex.Image = My.Resources.talvebexSiglas
        Me.ptrTalvebex.Location = New System.Drawing.Point(12, 143)
        Me.ptrTalvebex.Name = "ptrTalvebex"
        Me.ptrTalvebex.Size = New System.Drawing.Size(157, 52)
        Me.ptrTalvebex.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ptrTalvebex.TabIndex = 10
        Me.ptrTalvebex.TabStop = False
        '
        'pnlLogin
        '
        Me.pnlLogin.Controls.Add(Me.UsernameTextBox)
        Me.pnlLogin.Controls.Add(Me.UsernameLabel)
        Me.pnlLogin.Controls.Add(Me.PasswordLabel)
        Me.pnlLogin.Controls.Add(Me.PasswordTextBox)
        Me.pnlLogin.Controls.Add(Me.OK)
        Me.pnlLogin.Controls.Add(Me.chkConfiguracion)
        Me.pnlLogin.Controls.Add(Me.Cancel)
        Me.pnlLogin.Location = New System.Drawing.Point(559, 8)
        Me.pnlLogin.Name = "pnlLogin"
        Me.pnlLogin.Size = New System.Drawing.Size(234, 182)
        Me.pnlLogin.TabIndex = 11
        '
        'ptrInicioSesion
        '
        Me.ptrInicioSesion.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ptrInicioSesion.Image = My.Resources.user_sesion
        Me.ptrInicioSesion.Location = New System.Drawing.Point(370, 7)
        Me.ptrInicioSesion.Name = "ptrInicioSesion"
        Me.ptrInicioSesion.Size = New System.Drawing.Size(169, 160)
        Me.ptrInicioSesion.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ptrInicioSesion.TabIndex = 12
        Me.ptrInicioSesion.TabStop = False
        '
        'lbInicioSesion
        '
        Me.lbInicioSesion.AutoSize = True
        Me.lbInicioSesion.Font = New System.Drawing.Font("Nunito", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbInicioSesion.ForeColor = System.Drawing.Color.Gainsboro
        Me.lbInicioSesion.Location = New System.Drawing.Point(396, 170)
        Me.lbInicioSesion.Name = "lbInicioSesion"
        Me.lbInicioSesion.Size = New System.Drawing.Size(131, 25)
        Me.lbInicioSesion.TabIndex = 13
        Me.lbInicioSesion.Text = "Iniciar Sesion"
        '
        'lbEasyFact
        '
        Me.lbEasyFact.AutoSize = True
        Me.lbEasyFact.Font = New System.Drawing.Font("Arial Rounded MT Bold", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbEasyFact.ForeColor = System.Drawing.Color.Black
        Me.lbEasyFact.Location = New System.Drawing.Point(51, 9)
        Me.lbEasyFact.Name = "lbEasyFact"
        Me.lbEasyFact.Size = New System.Drawing.Size(281, 55)
        Me.lbEasyFact.TabIndex = 14
        Me.lbEasyFact.Text = "Easy - Fact"
        '
        'lbFacturacionElectronica
        '
        Me.lbFacturacionElectronica.AutoSize = True
        Me.lbFacturacionElectronica.Font = New System.Drawing.Font("Arial Rounded MT Bold", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbFacturacionElectronica.ForeColor = System.Drawing.Color.White
        Me.lbFacturacionElectronica.Location = New System.Drawing.Point(26, 88)
        Me.lbFacturacionElectronica.Name = "lbFacturacionElectronica"
        Me.lbFacturacionElectronica.Size = New System.Drawing.Size(253, 24)
        Me.lbFacturacionElectronica.TabIndex = 15
        Me.lbFacturacionElectronica.Text = "Facturación Electrónica"
        '
        'lbRecibosNomina
        '
        Me.lbRecibosNomina.AutoSize = True
        Me.lbRecibosNomina.Font = New System.Drawing.Font("Arial Rounded MT Bold", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbRecibosNomina.ForeColor = System.Drawing.Color.White
        Me.lbRecibosNomina.Location = New System.Drawing.Point(26, 116)
        Me.lbRecibosNomina.Name = "lbRecibosNomina"
        Me.lbRecibosNomina.Size = New System.Drawing.Size(206, 24)
        Me.lbRecibosNomina.TabIndex = 16
        Me.lbRecibosNomina.Text = "Recibos de Nomina"
        '
        'loginFacturacion
        '
        Me.AcceptButton = Me.OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SlateGray
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CancelButton = Me.Cancel
        Me.ClientSize = New System.Drawing.Size(897, 201)
        Me.Controls.Add(Me.lbRecibosNomina)
        Me.Controls.Add(Me.lbFacturacionElectronica)
        Me.Controls.Add(Me.lbEasyFact)
        Me.Controls.Add(Me.lbInicioSesion)
        Me.Controls.Add(Me.ptrInicioSesion)
        Me.Controls.Add(Me.pnlLogin)
        Me.Controls.Add(Me.ptrTalvebex)
        Me.Controls.Add(Me.ptrKey)
        Me.Controls.Add(Me.lbVersion)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "loginFacturacion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Login"
        Me.TransparencyKey = System.Drawing.Color.Beige
        CType(Me.ptrKey, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ptrTalvebex, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlLogin.ResumeLayout(False)
        Me.pnlLogin.PerformLayout()
        CType(Me.ptrInicioSesion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkConfiguracion As System.Windows.Forms.CheckBox
    Friend WithEvents lbVersion As System.Windows.Forms.Label
    Friend WithEvents ptrKey As System.Windows.Forms.PictureBox
    Friend WithEvents ptrTalvebex As System.Windows.Forms.PictureBox
    Friend WithEvents pnlLogin As System.Windows.Forms.Panel
    Friend WithEvents ptrInicioSesion As System.Windows.Forms.PictureBox
    Friend WithEvents lbInicioSesion As System.Windows.Forms.Label
    Friend WithEvents lbEasyFact As System.Windows.Forms.Label
    Friend WithEvents lbFacturacionElectronica As System.Windows.Forms.Label
    Friend WithEvents lbRecibosNomina As System.Windows.Forms.Label

End Class
