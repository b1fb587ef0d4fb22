<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCalculadoraIsr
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCalculadoraIsr))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtResultado = New System.Windows.Forms.TextBox()
        Me.btnCalcular = New System.Windows.Forms.Button()
        Me.chkAsimiladosSalarios = New System.Windows.Forms.CheckBox()
        Me.chkSueldosSalarios = New System.Windows.Forms.CheckBox()
        Me.txtSueldo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboPerioPeriodo = New System.Windows.Forms.ComboBox()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.ForestGreen
        Me.Panel1.Controls.Add(Me.txtResultado)
        Me.Panel1.Controls.Add(Me.btnCalcular)
        Me.Panel1.Controls.Add(Me.chkAsimiladosSalarios)
        Me.Panel1.Controls.Add(Me.chkSueldosSalarios)
        Me.Panel1.Controls.Add(Me.txtSueldo)
        Me.Panel1.Location = New System.Drawing.Point(12, 45)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(253, 284)
        Me.Panel1.TabIndex = 0
        '
        'txtResultado
        '
        Me.txtResultado.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtResultado.ForeColor = System.Drawing.Color.SteelBlue
        Me.txtResultado.Location = New System.Drawing.Point(16, 235)
        Me.txtResultado.Name = "txtResultado"
        Me.txtResultado.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtResultado.Size = New System.Drawing.Size(222, 31)
        Me.txtResultado.TabIndex = 5
        Me.txtResultado.Text = "0.00"
        '
        'btnCalcular
        '
        Me.btnCalcular.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnCalcular.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalcular.ForeColor = System.Drawing.Color.White
        Me.btnCalcular.Location = New System.Drawing.Point(104, 155)
        Me.btnCalcular.Name = "btnCalcular"
        Me.btnCalcular.Size = New System.Drawing.Size(70, 52)
        Me.btnCalcular.TabIndex = 3
        Me.btnCalcular.Text = "="
        Me.btnCalcular.UseVisualStyleBackColor = False
        '
        'chkAsimiladosSalarios
        '
        Me.chkAsimiladosSalarios.AutoSize = True
        Me.chkAsimiladosSalarios.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAsimiladosSalarios.ForeColor = System.Drawing.Color.White
        Me.chkAsimiladosSalarios.Location = New System.Drawing.Point(16, 104)
        Me.chkAsimiladosSalarios.Name = "chkAsimiladosSalarios"
        Me.chkAsimiladosSalarios.Size = New System.Drawing.Size(179, 20)
        Me.chkAsimiladosSalarios.TabIndex = 4
        Me.chkAsimiladosSalarios.Text = "Asimilados a Salarios"
        Me.chkAsimiladosSalarios.UseVisualStyleBackColor = True
        '
        'chkSueldosSalarios
        '
        Me.chkSueldosSalarios.AutoSize = True
        Me.chkSueldosSalarios.Checked = True
        Me.chkSueldosSalarios.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSueldosSalarios.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSueldosSalarios.ForeColor = System.Drawing.Color.White
        Me.chkSueldosSalarios.Location = New System.Drawing.Point(16, 78)
        Me.chkSueldosSalarios.Name = "chkSueldosSalarios"
        Me.chkSueldosSalarios.Size = New System.Drawing.Size(158, 20)
        Me.chkSueldosSalarios.TabIndex = 3
        Me.chkSueldosSalarios.Text = "Sueldos y Salarios"
        Me.chkSueldosSalarios.UseVisualStyleBackColor = True
        '
        'txtSueldo
        '
        Me.txtSueldo.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSueldo.ForeColor = System.Drawing.Color.SteelBlue
        Me.txtSueldo.Location = New System.Drawing.Point(16, 12)
        Me.txtSueldo.Name = "txtSueldo"
        Me.txtSueldo.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtSueldo.Size = New System.Drawing.Size(222, 31)
        Me.txtSueldo.TabIndex = 3
        Me.txtSueldo.Text = "0.00"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 18)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Sueldo"
        '
        'cboPerioPeriodo
        '
        Me.cboPerioPeriodo.FormattingEnabled = True
        Me.cboPerioPeriodo.Items.AddRange(New Object() {"Mensual", "Quincenal", "Semanal"})
        Me.cboPerioPeriodo.Location = New System.Drawing.Point(78, 10)
        Me.cboPerioPeriodo.Name = "cboPerioPeriodo"
        Me.cboPerioPeriodo.Size = New System.Drawing.Size(187, 21)
        Me.cboPerioPeriodo.TabIndex = 2
        '
        'frmCalculadoraIsr
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(277, 341)
        Me.Controls.Add(Me.cboPerioPeriodo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmCalculadoraIsr"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Calculadora de ISR"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents chkSueldosSalarios As System.Windows.Forms.CheckBox
    Friend WithEvents txtSueldo As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboPerioPeriodo As System.Windows.Forms.ComboBox
    Friend WithEvents chkAsimiladosSalarios As System.Windows.Forms.CheckBox
    Friend WithEvents txtResultado As System.Windows.Forms.TextBox
    Friend WithEvents btnCalcular As System.Windows.Forms.Button
End Class
