Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEmail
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEmail))
        Me.ptrEmail = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtEmisor = New System.Windows.Forms.TextBox()
        Me.lbEmisor = New System.Windows.Forms.Label()
        Me.chkPdfCancelada = New System.Windows.Forms.CheckBox()
        Me.chkPdf = New System.Windows.Forms.CheckBox()
        Me.chkXml = New System.Windows.Forms.CheckBox()
        Me.txtDe = New System.Windows.Forms.TextBox()
        Me.txtAsunto = New System.Windows.Forms.TextBox()
        Me.lbPara = New System.Windows.Forms.Label()
        Me.lbAsunto = New System.Windows.Forms.Label()
        Me.txtPara = New System.Windows.Forms.TextBox()
        Me.txtCc = New System.Windows.Forms.TextBox()
        Me.lbDe = New System.Windows.Forms.Label()
        Me.lbCc = New System.Windows.Forms.Label()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        CType(Me.ptrEmail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ptrEmail
        '
        Me.ptrEmail.Image = My.Resources.Resources.email
        Me.ptrEmail.Location = New System.Drawing.Point(12, 22)
        Me.ptrEmail.Name = "ptrEmail"
        Me.ptrEmail.Size = New System.Drawing.Size(171, 152)
        Me.ptrEmail.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ptrEmail.TabIndex = 11
        Me.ptrEmail.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.YellowGreen
        Me.Panel1.Controls.Add(Me.txtEmisor)
        Me.Panel1.Controls.Add(Me.lbEmisor)
        Me.Panel1.Controls.Add(Me.chkPdfCancelada)
        Me.Panel1.Controls.Add(Me.chkPdf)
        Me.Panel1.Controls.Add(Me.chkXml)
        Me.Panel1.Controls.Add(Me.txtDe)
        Me.Panel1.Controls.Add(Me.txtAsunto)
        Me.Panel1.Controls.Add(Me.lbPara)
        Me.Panel1.Controls.Add(Me.lbAsunto)
        Me.Panel1.Controls.Add(Me.txtPara)
        Me.Panel1.Controls.Add(Me.txtCc)
        Me.Panel1.Controls.Add(Me.lbDe)
        Me.Panel1.Controls.Add(Me.lbCc)
        Me.Panel1.Location = New System.Drawing.Point(193, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(439, 169)
        Me.Panel1.TabIndex = 10
        '
        'txtEmisor
        '
        Me.txtEmisor.Enabled = False
        Me.txtEmisor.Location = New System.Drawing.Point(110, 15)
        Me.txtEmisor.Name = "txtEmisor"
        Me.txtEmisor.Size = New System.Drawing.Size(253, 20)
        Me.txtEmisor.TabIndex = 13
        '
        'lbEmisor
        '
        Me.lbEmisor.AutoSize = True
        Me.lbEmisor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbEmisor.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbEmisor.Location = New System.Drawing.Point(12, 15)
        Me.lbEmisor.Name = "lbEmisor"
        Me.lbEmisor.Size = New System.Drawing.Size(60, 16)
        Me.lbEmisor.TabIndex = 11
        Me.lbEmisor.Text = "Emisor:"
        '
        'chkPdfCancelada
        '
        Me.chkPdfCancelada.AutoSize = True
        Me.chkPdfCancelada.Enabled = False
        Me.chkPdfCancelada.Location = New System.Drawing.Point(237, 145)
        Me.chkPdfCancelada.Name = "chkPdfCancelada"
        Me.chkPdfCancelada.Size = New System.Drawing.Size(125, 17)
        Me.chkPdfCancelada.TabIndex = 10
        Me.chkPdfCancelada.Text = "PDF CANCELACION"
        Me.chkPdfCancelada.UseVisualStyleBackColor = True
        '
        'chkPdf
        '
        Me.chkPdf.AutoSize = True
        Me.chkPdf.Checked = True
        Me.chkPdf.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPdf.Location = New System.Drawing.Point(178, 145)
        Me.chkPdf.Name = "chkPdf"
        Me.chkPdf.Size = New System.Drawing.Size(47, 17)
        Me.chkPdf.TabIndex = 9
        Me.chkPdf.Text = "PDF"
        Me.chkPdf.UseVisualStyleBackColor = True
        '
        'chkXml
        '
        Me.chkXml.AutoSize = True
        Me.chkXml.Checked = True
        Me.chkXml.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkXml.Location = New System.Drawing.Point(110, 145)
        Me.chkXml.Name = "chkXml"
        Me.chkXml.Size = New System.Drawing.Size(48, 17)
        Me.chkXml.TabIndex = 8
        Me.chkXml.Text = "XML"
        Me.chkXml.UseVisualStyleBackColor = True
        '
        'txtDe
        '
        Me.txtDe.Enabled = False
        Me.txtDe.Location = New System.Drawing.Point(110, 41)
        Me.txtDe.Name = "txtDe"
        Me.txtDe.Size = New System.Drawing.Size(253, 20)
        Me.txtDe.TabIndex = 3
        '
        'txtAsunto
        '
        Me.txtAsunto.Location = New System.Drawing.Point(110, 119)
        Me.txtAsunto.Name = "txtAsunto"
        Me.txtAsunto.Size = New System.Drawing.Size(253, 20)
        Me.txtAsunto.TabIndex = 7
        Me.txtAsunto.Text = "Enviar Factura...."
        '
        'lbPara
        '
        Me.lbPara.AutoSize = True
        Me.lbPara.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPara.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbPara.Location = New System.Drawing.Point(13, 67)
        Me.lbPara.Name = "lbPara"
        Me.lbPara.Size = New System.Drawing.Size(45, 16)
        Me.lbPara.TabIndex = 0
        Me.lbPara.Text = "Para:"
        '
        'lbAsunto
        '
        Me.lbAsunto.AutoSize = True
        Me.lbAsunto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbAsunto.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbAsunto.Location = New System.Drawing.Point(13, 119)
        Me.lbAsunto.Name = "lbAsunto"
        Me.lbAsunto.Size = New System.Drawing.Size(59, 16)
        Me.lbAsunto.TabIndex = 6
        Me.lbAsunto.Text = "Asunto:"
        '
        'txtPara
        '
        Me.txtPara.Enabled = False
        Me.txtPara.Location = New System.Drawing.Point(110, 67)
        Me.txtPara.Name = "txtPara"
        Me.txtPara.Size = New System.Drawing.Size(253, 20)
        Me.txtPara.TabIndex = 1
        '
        'txtCc
        '
        Me.txtCc.Location = New System.Drawing.Point(110, 93)
        Me.txtCc.Name = "txtCc"
        Me.txtCc.Size = New System.Drawing.Size(253, 20)
        Me.txtCc.TabIndex = 5
        '
        'lbDe
        '
        Me.lbDe.AutoSize = True
        Me.lbDe.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbDe.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbDe.Location = New System.Drawing.Point(13, 41)
        Me.lbDe.Name = "lbDe"
        Me.lbDe.Size = New System.Drawing.Size(32, 16)
        Me.lbDe.TabIndex = 2
        Me.lbDe.Text = "De:"
        '
        'lbCc
        '
        Me.lbCc.AutoSize = True
        Me.lbCc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCc.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbCc.Location = New System.Drawing.Point(13, 93)
        Me.lbCc.Name = "lbCc"
        Me.lbCc.Size = New System.Drawing.Size(32, 16)
        Me.lbCc.TabIndex = 4
        Me.lbCc.Text = "CC:"
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        '
        'frmEmail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(644, 193)
        Me.Controls.Add(Me.ptrEmail)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(658, 205)
        Me.Name = "frmEmail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Email"
        CType(Me.ptrEmail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ptrEmail As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents chkPdfCancelada As System.Windows.Forms.CheckBox
    Friend WithEvents chkPdf As System.Windows.Forms.CheckBox
    Friend WithEvents chkXml As System.Windows.Forms.CheckBox
    Friend WithEvents txtDe As System.Windows.Forms.TextBox
    Friend WithEvents txtAsunto As System.Windows.Forms.TextBox
    Friend WithEvents lbPara As System.Windows.Forms.Label
    Friend WithEvents lbAsunto As System.Windows.Forms.Label
    Friend WithEvents txtPara As System.Windows.Forms.TextBox
    Friend WithEvents txtCc As System.Windows.Forms.TextBox
    Friend WithEvents lbDe As System.Windows.Forms.Label
    Friend WithEvents lbCc As System.Windows.Forms.Label
    Friend WithEvents lbEmisor As System.Windows.Forms.Label
    Friend WithEvents txtEmisor As System.Windows.Forms.TextBox
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
End Class
