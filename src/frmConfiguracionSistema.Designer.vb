<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfiguracionSistema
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfiguracionSistema))
        Me.btnGuardar = New System.Windows.Forms.Button()
        Me.lbPlantilla = New System.Windows.Forms.Label()
        Me.txtFaltaTimbres = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnAnimacion = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnGuardar
        '
        Me.btnGuardar.BackColor = System.Drawing.Color.DarkTurquoise
        Me.btnGuardar.Location = New System.Drawing.Point(367, 75)
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(188, 42)
        Me.btnGuardar.TabIndex = 12
        Me.btnGuardar.Text = "Guardar"
        Me.btnGuardar.UseVisualStyleBackColor = False
        '
        'lbPlantilla
        '
        Me.lbPlantilla.AutoSize = True
        Me.lbPlantilla.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPlantilla.ForeColor = System.Drawing.Color.White
        Me.lbPlantilla.Location = New System.Drawing.Point(10, 12)
        Me.lbPlantilla.Name = "lbPlantilla"
        Me.lbPlantilla.Size = New System.Drawing.Size(380, 20)
        Me.lbPlantilla.TabIndex = 8
        Me.lbPlantilla.Text = "Aviso de falta de timbres cuando sea menor a:"
        '
        'txtFaltaTimbres
        '
        Me.txtFaltaTimbres.Location = New System.Drawing.Point(396, 14)
        Me.txtFaltaTimbres.Name = "txtFaltaTimbres"
        Me.txtFaltaTimbres.Size = New System.Drawing.Size(67, 20)
        Me.txtFaltaTimbres.TabIndex = 14
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(476, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 20)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "(Timbres)"
        '
        'btnAnimacion
        '
        Me.btnAnimacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAnimacion.ForeColor = System.Drawing.Color.Green
        Me.btnAnimacion.Image = My.Resources.Resources.motion
        Me.btnAnimacion.Location = New System.Drawing.Point(110, 45)
        Me.btnAnimacion.Name = "btnAnimacion"
        Me.btnAnimacion.Size = New System.Drawing.Size(137, 72)
        Me.btnAnimacion.TabIndex = 16
        Me.btnAnimacion.Text = "Animacion"
        Me.btnAnimacion.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(10, 70)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(92, 20)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "Animacion"
        '
        'frmConfiguracionSistema
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SlateGray
        Me.ClientSize = New System.Drawing.Size(567, 138)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnAnimacion)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtFaltaTimbres)
        Me.Controls.Add(Me.btnGuardar)
        Me.Controls.Add(Me.lbPlantilla)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmConfiguracionSistema"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configuracion Sistema"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnGuardar As System.Windows.Forms.Button
    Friend WithEvents lbPlantilla As System.Windows.Forms.Label
    Friend WithEvents txtFaltaTimbres As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnAnimacion As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
