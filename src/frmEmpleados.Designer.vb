<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEmpleados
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEmpleados))
        Me.pnlEmpleados = New System.Windows.Forms.TabControl()
        Me.tbDatosPersonales = New System.Windows.Forms.TabPage()
        Me.cboPeriodoPago = New System.Windows.Forms.ComboBox()
        Me.lbPeriodoPago = New System.Windows.Forms.Label()
        Me.cboTipoNomina = New System.Windows.Forms.ComboBox()
        Me.lbTipoNomina = New System.Windows.Forms.Label()
        Me.lbEmisor = New System.Windows.Forms.Label()
        Me.cboEmisor = New System.Windows.Forms.ComboBox()
        Me.cboTipoRegimen = New System.Windows.Forms.ComboBox()
        Me.lbSueldoDiario = New System.Windows.Forms.Label()
        Me.txtSueldoDiario = New System.Windows.Forms.TextBox()
        Me.lbSalarioBase = New System.Windows.Forms.Label()
        Me.txtSalario = New System.Windows.Forms.TextBox()
        Me.lbTipoRegimen = New System.Windows.Forms.Label()
        Me.lbCurp = New System.Windows.Forms.Label()
        Me.txtCurp = New System.Windows.Forms.TextBox()
        Me.lbNss = New System.Windows.Forms.Label()
        Me.txtNss = New System.Windows.Forms.TextBox()
        Me.txtRfc = New System.Windows.Forms.TextBox()
        Me.lbRfc = New System.Windows.Forms.Label()
        Me.tbLaboral = New System.Windows.Forms.TabPage()
        Me.cboBanco = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboRiesgoTrabajo = New System.Windows.Forms.ComboBox()
        Me.lbRiesgoTrabajo = New System.Windows.Forms.Label()
        Me.txtRegistroPatronal = New System.Windows.Forms.TextBox()
        Me.txtNumEmpleado = New System.Windows.Forms.TextBox()
        Me.lbNumeroEmpleado = New System.Windows.Forms.Label()
        Me.lbRegistroPatronal = New System.Windows.Forms.Label()
        Me.cboTipoJornada = New System.Windows.Forms.ComboBox()
        Me.txtDepartamento = New System.Windows.Forms.TextBox()
        Me.lbTipoJornada = New System.Windows.Forms.Label()
        Me.lbDepartamento = New System.Windows.Forms.Label()
        Me.cboTipoContrato = New System.Windows.Forms.ComboBox()
        Me.lbFechaInicioLabores = New System.Windows.Forms.Label()
        Me.lbTipoContrato = New System.Windows.Forms.Label()
        Me.lbPuesto = New System.Windows.Forms.Label()
        Me.dtInicioLabores = New System.Windows.Forms.DateTimePicker()
        Me.txtPuesto = New System.Windows.Forms.TextBox()
        Me.tbDireccion = New System.Windows.Forms.TabPage()
        Me.txtNoInt = New System.Windows.Forms.TextBox()
        Me.lbNoInt = New System.Windows.Forms.Label()
        Me.lbEmail1 = New System.Windows.Forms.Label()
        Me.txtColoniaReceptor = New System.Windows.Forms.TextBox()
        Me.txtEmail1 = New System.Windows.Forms.TextBox()
        Me.lbEstadoReceptor = New System.Windows.Forms.Label()
        Me.txtPaisReceptor = New System.Windows.Forms.TextBox()
        Me.txtEstadoReceptor = New System.Windows.Forms.TextBox()
        Me.lbPaisReceptor = New System.Windows.Forms.Label()
        Me.txtCpReceptor = New System.Windows.Forms.TextBox()
        Me.txtCalleReceptor = New System.Windows.Forms.TextBox()
        Me.txtNoExtReceptor = New System.Windows.Forms.TextBox()
        Me.lbCalleReceptor = New System.Windows.Forms.Label()
        Me.lbMunicipioReceptor = New System.Windows.Forms.Label()
        Me.lbNoExtReceptor = New System.Windows.Forms.Label()
        Me.lbColoniaReceptor = New System.Windows.Forms.Label()
        Me.lbCpReceptor = New System.Windows.Forms.Label()
        Me.txtMunicipioReceptor = New System.Windows.Forms.TextBox()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.cboNombre = New System.Windows.Forms.ComboBox()
        Me.lbNombre = New System.Windows.Forms.Label()
        Me.btnModificar = New System.Windows.Forms.Button()
        Me.btnNuevo = New System.Windows.Forms.Button()
        Me.btnActualizar = New System.Windows.Forms.Button()
        Me.btnGuardar = New System.Windows.Forms.Button()
        Me.cboClaveEntidad = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlEmpleados.SuspendLayout()
        Me.tbDatosPersonales.SuspendLayout()
        Me.tbLaboral.SuspendLayout()
        Me.tbDireccion.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlEmpleados
        '
        Me.pnlEmpleados.Controls.Add(Me.tbDatosPersonales)
        Me.pnlEmpleados.Controls.Add(Me.tbLaboral)
        Me.pnlEmpleados.Controls.Add(Me.tbDireccion)
        Me.pnlEmpleados.Location = New System.Drawing.Point(12, 44)
        Me.pnlEmpleados.Name = "pnlEmpleados"
        Me.pnlEmpleados.SelectedIndex = 0
        Me.pnlEmpleados.Size = New System.Drawing.Size(406, 340)
        Me.pnlEmpleados.TabIndex = 111
        '
        'tbDatosPersonales
        '
        Me.tbDatosPersonales.BackColor = System.Drawing.Color.DarkGray
        Me.tbDatosPersonales.Controls.Add(Me.cboPeriodoPago)
        Me.tbDatosPersonales.Controls.Add(Me.lbPeriodoPago)
        Me.tbDatosPersonales.Controls.Add(Me.cboTipoNomina)
        Me.tbDatosPersonales.Controls.Add(Me.lbTipoNomina)
        Me.tbDatosPersonales.Controls.Add(Me.lbEmisor)
        Me.tbDatosPersonales.Controls.Add(Me.cboEmisor)
        Me.tbDatosPersonales.Controls.Add(Me.cboTipoRegimen)
        Me.tbDatosPersonales.Controls.Add(Me.lbSueldoDiario)
        Me.tbDatosPersonales.Controls.Add(Me.txtSueldoDiario)
        Me.tbDatosPersonales.Controls.Add(Me.lbSalarioBase)
        Me.tbDatosPersonales.Controls.Add(Me.txtSalario)
        Me.tbDatosPersonales.Controls.Add(Me.lbTipoRegimen)
        Me.tbDatosPersonales.Controls.Add(Me.lbCurp)
        Me.tbDatosPersonales.Controls.Add(Me.txtCurp)
        Me.tbDatosPersonales.Controls.Add(Me.lbNss)
        Me.tbDatosPersonales.Controls.Add(Me.txtNss)
        Me.tbDatosPersonales.Controls.Add(Me.txtRfc)
        Me.tbDatosPersonales.Controls.Add(Me.lbRfc)
        Me.tbDatosPersonales.Location = New System.Drawing.Point(4, 22)
        Me.tbDatosPersonales.Name = "tbDatosPersonales"
        Me.tbDatosPersonales.Padding = New System.Windows.Forms.Padding(3)
        Me.tbDatosPersonales.Size = New System.Drawing.Size(398, 314)
        Me.tbDatosPersonales.TabIndex = 0
        Me.tbDatosPersonales.Text = "Datos Pag 1"
        '
        'cboPeriodoPago
        '
        Me.cboPeriodoPago.FormattingEnabled = True
        Me.cboPeriodoPago.Location = New System.Drawing.Point(123, 133)
        Me.cboPeriodoPago.Name = "cboPeriodoPago"
        Me.cboPeriodoPago.Size = New System.Drawing.Size(249, 21)
        Me.cboPeriodoPago.TabIndex = 124
        '
        'lbPeriodoPago
        '
        Me.lbPeriodoPago.AutoSize = True
        Me.lbPeriodoPago.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPeriodoPago.ForeColor = System.Drawing.Color.White
        Me.lbPeriodoPago.Location = New System.Drawing.Point(10, 136)
        Me.lbPeriodoPago.Name = "lbPeriodoPago"
        Me.lbPeriodoPago.Size = New System.Drawing.Size(107, 13)
        Me.lbPeriodoPago.TabIndex = 123
        Me.lbPeriodoPago.Text = "Periodo de Pagos"
        '
        'cboTipoNomina
        '
        Me.cboTipoNomina.FormattingEnabled = True
        Me.cboTipoNomina.Items.AddRange(New Object() {"O - Nómina ordinaria", "E - Nómina extraordinaria"})
        Me.cboTipoNomina.Location = New System.Drawing.Point(123, 104)
        Me.cboTipoNomina.Name = "cboTipoNomina"
        Me.cboTipoNomina.Size = New System.Drawing.Size(249, 21)
        Me.cboTipoNomina.TabIndex = 122
        '
        'lbTipoNomina
        '
        Me.lbTipoNomina.AutoSize = True
        Me.lbTipoNomina.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTipoNomina.ForeColor = System.Drawing.Color.White
        Me.lbTipoNomina.Location = New System.Drawing.Point(10, 107)
        Me.lbTipoNomina.Name = "lbTipoNomina"
        Me.lbTipoNomina.Size = New System.Drawing.Size(96, 13)
        Me.lbTipoNomina.TabIndex = 121
        Me.lbTipoNomina.Text = "Tipo de Nomina"
        '
        'lbEmisor
        '
        Me.lbEmisor.AutoSize = True
        Me.lbEmisor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbEmisor.ForeColor = System.Drawing.Color.White
        Me.lbEmisor.Location = New System.Drawing.Point(12, 285)
        Me.lbEmisor.Name = "lbEmisor"
        Me.lbEmisor.Size = New System.Drawing.Size(44, 13)
        Me.lbEmisor.TabIndex = 120
        Me.lbEmisor.Text = "Emisor"
        '
        'cboEmisor
        '
        Me.cboEmisor.FormattingEnabled = True
        Me.cboEmisor.Location = New System.Drawing.Point(123, 282)
        Me.cboEmisor.Name = "cboEmisor"
        Me.cboEmisor.Size = New System.Drawing.Size(249, 21)
        Me.cboEmisor.TabIndex = 119
        '
        'cboTipoRegimen
        '
        Me.cboTipoRegimen.FormattingEnabled = True
        Me.cboTipoRegimen.Items.AddRange(New Object() {"02 Sueldos", "03 Jubilados", "04 Pensionados", "05 Asimilados Miembros Sociedades Cooperativas Produccion", "06 Asimilados Integrantes Sociedades Asociaciones Civiles", "07 Asimilados Miembros consejos", "08 Asimilados comisionistas", "09 Asimilados Honorarios", "10 Asimilados acciones", "11 Asimilados otros", "12 Jubilados o Pensionados", "13 Indemnizacion o Separacion", "99 Otro Regimen"})
        Me.cboTipoRegimen.Location = New System.Drawing.Point(123, 255)
        Me.cboTipoRegimen.Name = "cboTipoRegimen"
        Me.cboTipoRegimen.Size = New System.Drawing.Size(249, 21)
        Me.cboTipoRegimen.TabIndex = 118
        '
        'lbSueldoDiario
        '
        Me.lbSueldoDiario.AutoSize = True
        Me.lbSueldoDiario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbSueldoDiario.ForeColor = System.Drawing.Color.White
        Me.lbSueldoDiario.Location = New System.Drawing.Point(11, 216)
        Me.lbSueldoDiario.Name = "lbSueldoDiario"
        Me.lbSueldoDiario.Size = New System.Drawing.Size(83, 13)
        Me.lbSueldoDiario.TabIndex = 117
        Me.lbSueldoDiario.Text = "Sueldo Diario"
        '
        'txtSueldoDiario
        '
        Me.txtSueldoDiario.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSueldoDiario.Location = New System.Drawing.Point(123, 213)
        Me.txtSueldoDiario.Name = "txtSueldoDiario"
        Me.txtSueldoDiario.Size = New System.Drawing.Size(249, 20)
        Me.txtSueldoDiario.TabIndex = 116
        '
        'lbSalarioBase
        '
        Me.lbSalarioBase.AutoSize = True
        Me.lbSalarioBase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbSalarioBase.ForeColor = System.Drawing.Color.White
        Me.lbSalarioBase.Location = New System.Drawing.Point(11, 186)
        Me.lbSalarioBase.Name = "lbSalarioBase"
        Me.lbSalarioBase.Size = New System.Drawing.Size(78, 13)
        Me.lbSalarioBase.TabIndex = 115
        Me.lbSalarioBase.Text = "Salario Base"
        '
        'txtSalario
        '
        Me.txtSalario.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSalario.Location = New System.Drawing.Point(123, 183)
        Me.txtSalario.Name = "txtSalario"
        Me.txtSalario.Size = New System.Drawing.Size(249, 20)
        Me.txtSalario.TabIndex = 114
        '
        'lbTipoRegimen
        '
        Me.lbTipoRegimen.AutoSize = True
        Me.lbTipoRegimen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTipoRegimen.ForeColor = System.Drawing.Color.White
        Me.lbTipoRegimen.Location = New System.Drawing.Point(11, 258)
        Me.lbTipoRegimen.Name = "lbTipoRegimen"
        Me.lbTipoRegimen.Size = New System.Drawing.Size(85, 13)
        Me.lbTipoRegimen.TabIndex = 49
        Me.lbTipoRegimen.Text = "Tipo Regimen"
        '
        'lbCurp
        '
        Me.lbCurp.AutoSize = True
        Me.lbCurp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCurp.ForeColor = System.Drawing.Color.White
        Me.lbCurp.Location = New System.Drawing.Point(10, 79)
        Me.lbCurp.Name = "lbCurp"
        Me.lbCurp.Size = New System.Drawing.Size(41, 13)
        Me.lbCurp.TabIndex = 35
        Me.lbCurp.Text = "CURP"
        '
        'txtCurp
        '
        Me.txtCurp.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCurp.Location = New System.Drawing.Point(123, 76)
        Me.txtCurp.Name = "txtCurp"
        Me.txtCurp.Size = New System.Drawing.Size(249, 20)
        Me.txtCurp.TabIndex = 34
        '
        'lbNss
        '
        Me.lbNss.AutoSize = True
        Me.lbNss.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNss.ForeColor = System.Drawing.Color.White
        Me.lbNss.Location = New System.Drawing.Point(10, 50)
        Me.lbNss.Name = "lbNss"
        Me.lbNss.Size = New System.Drawing.Size(32, 13)
        Me.lbNss.TabIndex = 29
        Me.lbNss.Text = "NSS"
        '
        'txtNss
        '
        Me.txtNss.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNss.Location = New System.Drawing.Point(123, 47)
        Me.txtNss.Name = "txtNss"
        Me.txtNss.Size = New System.Drawing.Size(249, 20)
        Me.txtNss.TabIndex = 28
        '
        'txtRfc
        '
        Me.txtRfc.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRfc.Location = New System.Drawing.Point(123, 17)
        Me.txtRfc.Name = "txtRfc"
        Me.txtRfc.Size = New System.Drawing.Size(249, 20)
        Me.txtRfc.TabIndex = 94
        '
        'lbRfc
        '
        Me.lbRfc.AutoSize = True
        Me.lbRfc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbRfc.ForeColor = System.Drawing.Color.White
        Me.lbRfc.Location = New System.Drawing.Point(11, 21)
        Me.lbRfc.Name = "lbRfc"
        Me.lbRfc.Size = New System.Drawing.Size(31, 13)
        Me.lbRfc.TabIndex = 100
        Me.lbRfc.Text = "RFC"
        '
        'tbLaboral
        '
        Me.tbLaboral.BackColor = System.Drawing.Color.DimGray
        Me.tbLaboral.Controls.Add(Me.cboClaveEntidad)
        Me.tbLaboral.Controls.Add(Me.Label2)
        Me.tbLaboral.Controls.Add(Me.cboBanco)
        Me.tbLaboral.Controls.Add(Me.Label1)
        Me.tbLaboral.Controls.Add(Me.cboRiesgoTrabajo)
        Me.tbLaboral.Controls.Add(Me.lbRiesgoTrabajo)
        Me.tbLaboral.Controls.Add(Me.txtRegistroPatronal)
        Me.tbLaboral.Controls.Add(Me.txtNumEmpleado)
        Me.tbLaboral.Controls.Add(Me.lbNumeroEmpleado)
        Me.tbLaboral.Controls.Add(Me.lbRegistroPatronal)
        Me.tbLaboral.Controls.Add(Me.cboTipoJornada)
        Me.tbLaboral.Controls.Add(Me.txtDepartamento)
        Me.tbLaboral.Controls.Add(Me.lbTipoJornada)
        Me.tbLaboral.Controls.Add(Me.lbDepartamento)
        Me.tbLaboral.Controls.Add(Me.cboTipoContrato)
        Me.tbLaboral.Controls.Add(Me.lbFechaInicioLabores)
        Me.tbLaboral.Controls.Add(Me.lbTipoContrato)
        Me.tbLaboral.Controls.Add(Me.lbPuesto)
        Me.tbLaboral.Controls.Add(Me.dtInicioLabores)
        Me.tbLaboral.Controls.Add(Me.txtPuesto)
        Me.tbLaboral.Location = New System.Drawing.Point(4, 22)
        Me.tbLaboral.Name = "tbLaboral"
        Me.tbLaboral.Padding = New System.Windows.Forms.Padding(3)
        Me.tbLaboral.Size = New System.Drawing.Size(398, 314)
        Me.tbLaboral.TabIndex = 2
        Me.tbLaboral.Text = "Datos Pag 2"
        '
        'cboBanco
        '
        Me.cboBanco.FormattingEnabled = True
        Me.cboBanco.Items.AddRange(New Object() {"002 BANAMEX", "006 BANCOMEXT", "009 BANOBRAS", "012 BBVA BANCOMER", "014 SANTANDER", "019 BANJERCITO", "021 HSBC", "030 BAJIO", "032 IXE", "036 INBURSA", "037 INTERACCIONES", "042 MIFEL", "044 SCOTIABANK", "058 BANREGIO", "059 INVEX", "060 BANSI", "062 AFIRME", "072 BANORTE", "102 THE ROYAL BANK", "103 AMERICAN EXPRESS", "106 BAMSA", "108 TOKYO", "110 JP MORGAN", "112 BMONEX", "113 VE POR MAS", "116 ING", "124 DEUTSCHE", "126 CREDIT SUISSE", "127 AZTECA", "128 AUTOFIN", "129 BARCLAYS", "130 COMPARTAMOS", "131 BANCO FAMSA", "132 BMULTIVA", "133 ACTINVER", "134 WAL-MART", "135 NAFIN", "136 INTERBANCO", "137 BANCOPPEL", "138 ABC CAPITAL", "139 UBS BANK", "140 CONSUBANCO", "141 VOLKSWAGEN", "143 CIBANCO", "145 BBASE", "166 BANSEFI", "168 HIPOTECARIA FEDERAL", "600 MONEXCB", "601 GBM", "602 MASARI", "605 VALUE", "606 ESTRUCTURADORES", "607 TIBER", "608 VECTOR", "610 B&B", "614 ACCIVAL", "615 MERRILL LYNCH", "616 FINAMEX", "617 VALMEX", "618 UNICA", "619 MAPFRE", "620 PROFUTURO", "621 CB ACTINVER", "622 OACTIN", "623 SKANDIA", "626 CBDEUTSCHE", "627 ZURICH", "628 ZURICHVI", "629 SU CASITA", "630 CB INTERCAM", "631 CI BOLSA", "632 BULLTICK CB", "633 STERLING", "634 FINCOMUN", "636 HDI SEGUROS", "637 ORDER", "638 AKALA", "640 CB JPMORGAN", "642 REFORMA", "646 STP", "647 TELECOMM", "648 EVERCORE", "649 SKANDIA", "651 SEGMTY", "652 ASEA", "653 KUSPIT", "655 SOFIEXPRESS", "656 UNAGRA", "659 OPCIONES EMPRESARIALES DEL NOROESTE", "670 LIBERTAD", "901 CLS", "902 INDEVAL"})
        Me.cboBanco.Location = New System.Drawing.Point(119, 243)
        Me.cboBanco.Name = "cboBanco"
        Me.cboBanco.Size = New System.Drawing.Size(249, 21)
        Me.cboBanco.TabIndex = 115
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(15, 246)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 114
        Me.Label1.Text = "Banco"
        '
        'cboRiesgoTrabajo
        '
        Me.cboRiesgoTrabajo.FormattingEnabled = True
        Me.cboRiesgoTrabajo.Items.AddRange(New Object() {"1 Clase I", "2 Clase II", "3 Clase III", "4 Clase IV", "5 Clase V"})
        Me.cboRiesgoTrabajo.Location = New System.Drawing.Point(119, 213)
        Me.cboRiesgoTrabajo.Name = "cboRiesgoTrabajo"
        Me.cboRiesgoTrabajo.Size = New System.Drawing.Size(249, 21)
        Me.cboRiesgoTrabajo.TabIndex = 113
        '
        'lbRiesgoTrabajo
        '
        Me.lbRiesgoTrabajo.AutoSize = True
        Me.lbRiesgoTrabajo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbRiesgoTrabajo.ForeColor = System.Drawing.Color.White
        Me.lbRiesgoTrabajo.Location = New System.Drawing.Point(15, 216)
        Me.lbRiesgoTrabajo.Name = "lbRiesgoTrabajo"
        Me.lbRiesgoTrabajo.Size = New System.Drawing.Size(93, 13)
        Me.lbRiesgoTrabajo.TabIndex = 112
        Me.lbRiesgoTrabajo.Text = "Riesgo Trabajo"
        '
        'txtRegistroPatronal
        '
        Me.txtRegistroPatronal.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRegistroPatronal.Location = New System.Drawing.Point(119, 8)
        Me.txtRegistroPatronal.Name = "txtRegistroPatronal"
        Me.txtRegistroPatronal.Size = New System.Drawing.Size(249, 20)
        Me.txtRegistroPatronal.TabIndex = 30
        '
        'txtNumEmpleado
        '
        Me.txtNumEmpleado.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNumEmpleado.Location = New System.Drawing.Point(119, 37)
        Me.txtNumEmpleado.Name = "txtNumEmpleado"
        Me.txtNumEmpleado.Size = New System.Drawing.Size(249, 20)
        Me.txtNumEmpleado.TabIndex = 32
        '
        'lbNumeroEmpleado
        '
        Me.lbNumeroEmpleado.AutoSize = True
        Me.lbNumeroEmpleado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNumeroEmpleado.ForeColor = System.Drawing.Color.White
        Me.lbNumeroEmpleado.Location = New System.Drawing.Point(15, 40)
        Me.lbNumeroEmpleado.Name = "lbNumeroEmpleado"
        Me.lbNumeroEmpleado.Size = New System.Drawing.Size(95, 13)
        Me.lbNumeroEmpleado.TabIndex = 33
        Me.lbNumeroEmpleado.Text = "Num. Empleado"
        '
        'lbRegistroPatronal
        '
        Me.lbRegistroPatronal.AutoSize = True
        Me.lbRegistroPatronal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbRegistroPatronal.ForeColor = System.Drawing.Color.White
        Me.lbRegistroPatronal.Location = New System.Drawing.Point(15, 11)
        Me.lbRegistroPatronal.Name = "lbRegistroPatronal"
        Me.lbRegistroPatronal.Size = New System.Drawing.Size(105, 13)
        Me.lbRegistroPatronal.TabIndex = 31
        Me.lbRegistroPatronal.Text = "Registro Patronal"
        '
        'cboTipoJornada
        '
        Me.cboTipoJornada.FormattingEnabled = True
        Me.cboTipoJornada.Items.AddRange(New Object() {"01 Diurna", "02 Nocturna", "03 Mixta", "04 Por hora", "05 Reducida", "06 Continuada", "07 Partida", "08 Por turnos", "99 Otra Jornada"})
        Me.cboTipoJornada.Location = New System.Drawing.Point(119, 183)
        Me.cboTipoJornada.Name = "cboTipoJornada"
        Me.cboTipoJornada.Size = New System.Drawing.Size(249, 21)
        Me.cboTipoJornada.TabIndex = 109
        '
        'txtDepartamento
        '
        Me.txtDepartamento.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtDepartamento.Location = New System.Drawing.Point(119, 67)
        Me.txtDepartamento.Name = "txtDepartamento"
        Me.txtDepartamento.Size = New System.Drawing.Size(249, 20)
        Me.txtDepartamento.TabIndex = 56
        '
        'lbTipoJornada
        '
        Me.lbTipoJornada.AutoSize = True
        Me.lbTipoJornada.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTipoJornada.ForeColor = System.Drawing.Color.White
        Me.lbTipoJornada.Location = New System.Drawing.Point(15, 186)
        Me.lbTipoJornada.Name = "lbTipoJornada"
        Me.lbTipoJornada.Size = New System.Drawing.Size(81, 13)
        Me.lbTipoJornada.TabIndex = 108
        Me.lbTipoJornada.Text = "Tipo Jornada"
        '
        'lbDepartamento
        '
        Me.lbDepartamento.AutoSize = True
        Me.lbDepartamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbDepartamento.ForeColor = System.Drawing.Color.White
        Me.lbDepartamento.Location = New System.Drawing.Point(15, 70)
        Me.lbDepartamento.Name = "lbDepartamento"
        Me.lbDepartamento.Size = New System.Drawing.Size(86, 13)
        Me.lbDepartamento.TabIndex = 57
        Me.lbDepartamento.Text = "Departamento"
        '
        'cboTipoContrato
        '
        Me.cboTipoContrato.FormattingEnabled = True
        Me.cboTipoContrato.Items.AddRange(New Object() {"01 Contrato de trabajo por tiempo indeterminado", "02 Contrato de trabajo para obra determinada", "03 Contrato de trabajo por tiempo determinado", "04 Contrato de trabajo por temporada", "05 Contrato de trabajo sujeto a prueba", "06 Contrato de trabajo con capacitación inicial", "07 Modalidad de contratación por pago de hora laborada", "08 Modalidad de trabajo por comisión laboral", "09 Modalidades de contratación donde no existe relación de trabajo", "10 Jubilación, pensión, retiro.", "99 Otro contrato"})
        Me.cboTipoContrato.Location = New System.Drawing.Point(119, 153)
        Me.cboTipoContrato.Name = "cboTipoContrato"
        Me.cboTipoContrato.Size = New System.Drawing.Size(249, 21)
        Me.cboTipoContrato.TabIndex = 107
        '
        'lbFechaInicioLabores
        '
        Me.lbFechaInicioLabores.AutoSize = True
        Me.lbFechaInicioLabores.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbFechaInicioLabores.ForeColor = System.Drawing.Color.White
        Me.lbFechaInicioLabores.Location = New System.Drawing.Point(15, 100)
        Me.lbFechaInicioLabores.Name = "lbFechaInicioLabores"
        Me.lbFechaInicioLabores.Size = New System.Drawing.Size(87, 13)
        Me.lbFechaInicioLabores.TabIndex = 59
        Me.lbFechaInicioLabores.Text = "Inicio Labores"
        '
        'lbTipoContrato
        '
        Me.lbTipoContrato.AutoSize = True
        Me.lbTipoContrato.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTipoContrato.ForeColor = System.Drawing.Color.White
        Me.lbTipoContrato.Location = New System.Drawing.Point(15, 156)
        Me.lbTipoContrato.Name = "lbTipoContrato"
        Me.lbTipoContrato.Size = New System.Drawing.Size(84, 13)
        Me.lbTipoContrato.TabIndex = 106
        Me.lbTipoContrato.Text = "Tipo Contrato"
        '
        'lbPuesto
        '
        Me.lbPuesto.AutoSize = True
        Me.lbPuesto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPuesto.ForeColor = System.Drawing.Color.White
        Me.lbPuesto.Location = New System.Drawing.Point(15, 126)
        Me.lbPuesto.Name = "lbPuesto"
        Me.lbPuesto.Size = New System.Drawing.Size(46, 13)
        Me.lbPuesto.TabIndex = 63
        Me.lbPuesto.Text = "Puesto"
        '
        'dtInicioLabores
        '
        Me.dtInicioLabores.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtInicioLabores.Location = New System.Drawing.Point(119, 94)
        Me.dtInicioLabores.Name = "dtInicioLabores"
        Me.dtInicioLabores.Size = New System.Drawing.Size(249, 20)
        Me.dtInicioLabores.TabIndex = 104
        '
        'txtPuesto
        '
        Me.txtPuesto.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPuesto.Location = New System.Drawing.Point(119, 123)
        Me.txtPuesto.Name = "txtPuesto"
        Me.txtPuesto.Size = New System.Drawing.Size(249, 20)
        Me.txtPuesto.TabIndex = 62
        '
        'tbDireccion
        '
        Me.tbDireccion.BackColor = System.Drawing.Color.Gray
        Me.tbDireccion.Controls.Add(Me.txtNoInt)
        Me.tbDireccion.Controls.Add(Me.lbNoInt)
        Me.tbDireccion.Controls.Add(Me.lbEmail1)
        Me.tbDireccion.Controls.Add(Me.txtColoniaReceptor)
        Me.tbDireccion.Controls.Add(Me.txtEmail1)
        Me.tbDireccion.Controls.Add(Me.lbEstadoReceptor)
        Me.tbDireccion.Controls.Add(Me.txtPaisReceptor)
        Me.tbDireccion.Controls.Add(Me.txtEstadoReceptor)
        Me.tbDireccion.Controls.Add(Me.lbPaisReceptor)
        Me.tbDireccion.Controls.Add(Me.txtCpReceptor)
        Me.tbDireccion.Controls.Add(Me.txtCalleReceptor)
        Me.tbDireccion.Controls.Add(Me.txtNoExtReceptor)
        Me.tbDireccion.Controls.Add(Me.lbCalleReceptor)
        Me.tbDireccion.Controls.Add(Me.lbMunicipioReceptor)
        Me.tbDireccion.Controls.Add(Me.lbNoExtReceptor)
        Me.tbDireccion.Controls.Add(Me.lbColoniaReceptor)
        Me.tbDireccion.Controls.Add(Me.lbCpReceptor)
        Me.tbDireccion.Controls.Add(Me.txtMunicipioReceptor)
        Me.tbDireccion.Location = New System.Drawing.Point(4, 22)
        Me.tbDireccion.Name = "tbDireccion"
        Me.tbDireccion.Padding = New System.Windows.Forms.Padding(3)
        Me.tbDireccion.Size = New System.Drawing.Size(398, 314)
        Me.tbDireccion.TabIndex = 1
        Me.tbDireccion.Text = "Direccion"
        '
        'txtNoInt
        '
        Me.txtNoInt.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNoInt.Location = New System.Drawing.Point(96, 227)
        Me.txtNoInt.Name = "txtNoInt"
        Me.txtNoInt.Size = New System.Drawing.Size(278, 20)
        Me.txtNoInt.TabIndex = 47
        '
        'lbNoInt
        '
        Me.lbNoInt.AutoSize = True
        Me.lbNoInt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNoInt.ForeColor = System.Drawing.Color.White
        Me.lbNoInt.Location = New System.Drawing.Point(21, 230)
        Me.lbNoInt.Name = "lbNoInt"
        Me.lbNoInt.Size = New System.Drawing.Size(42, 13)
        Me.lbNoInt.TabIndex = 48
        Me.lbNoInt.Text = "No Int"
        '
        'lbEmail1
        '
        Me.lbEmail1.AutoSize = True
        Me.lbEmail1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbEmail1.ForeColor = System.Drawing.Color.White
        Me.lbEmail1.Location = New System.Drawing.Point(21, 256)
        Me.lbEmail1.Name = "lbEmail1"
        Me.lbEmail1.Size = New System.Drawing.Size(47, 13)
        Me.lbEmail1.TabIndex = 46
        Me.lbEmail1.Text = "email 1"
        '
        'txtColoniaReceptor
        '
        Me.txtColoniaReceptor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtColoniaReceptor.Location = New System.Drawing.Point(96, 70)
        Me.txtColoniaReceptor.Name = "txtColoniaReceptor"
        Me.txtColoniaReceptor.Size = New System.Drawing.Size(278, 20)
        Me.txtColoniaReceptor.TabIndex = 3
        '
        'txtEmail1
        '
        Me.txtEmail1.Location = New System.Drawing.Point(96, 253)
        Me.txtEmail1.Name = "txtEmail1"
        Me.txtEmail1.Size = New System.Drawing.Size(278, 20)
        Me.txtEmail1.TabIndex = 9
        '
        'lbEstadoReceptor
        '
        Me.lbEstadoReceptor.AutoSize = True
        Me.lbEstadoReceptor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbEstadoReceptor.ForeColor = System.Drawing.Color.White
        Me.lbEstadoReceptor.Location = New System.Drawing.Point(20, 126)
        Me.lbEstadoReceptor.Name = "lbEstadoReceptor"
        Me.lbEstadoReceptor.Size = New System.Drawing.Size(46, 13)
        Me.lbEstadoReceptor.TabIndex = 36
        Me.lbEstadoReceptor.Text = "Estado"
        '
        'txtPaisReceptor
        '
        Me.txtPaisReceptor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPaisReceptor.Location = New System.Drawing.Point(96, 96)
        Me.txtPaisReceptor.Name = "txtPaisReceptor"
        Me.txtPaisReceptor.Size = New System.Drawing.Size(278, 20)
        Me.txtPaisReceptor.TabIndex = 4
        '
        'txtEstadoReceptor
        '
        Me.txtEstadoReceptor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtEstadoReceptor.Location = New System.Drawing.Point(96, 123)
        Me.txtEstadoReceptor.Name = "txtEstadoReceptor"
        Me.txtEstadoReceptor.Size = New System.Drawing.Size(278, 20)
        Me.txtEstadoReceptor.TabIndex = 5
        '
        'lbPaisReceptor
        '
        Me.lbPaisReceptor.AutoSize = True
        Me.lbPaisReceptor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbPaisReceptor.ForeColor = System.Drawing.Color.White
        Me.lbPaisReceptor.Location = New System.Drawing.Point(21, 99)
        Me.lbPaisReceptor.Name = "lbPaisReceptor"
        Me.lbPaisReceptor.Size = New System.Drawing.Size(31, 13)
        Me.lbPaisReceptor.TabIndex = 44
        Me.lbPaisReceptor.Text = "Pais"
        '
        'txtCpReceptor
        '
        Me.txtCpReceptor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCpReceptor.Location = New System.Drawing.Point(96, 175)
        Me.txtCpReceptor.Name = "txtCpReceptor"
        Me.txtCpReceptor.Size = New System.Drawing.Size(278, 20)
        Me.txtCpReceptor.TabIndex = 7
        '
        'txtCalleReceptor
        '
        Me.txtCalleReceptor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCalleReceptor.Location = New System.Drawing.Point(96, 44)
        Me.txtCalleReceptor.Name = "txtCalleReceptor"
        Me.txtCalleReceptor.Size = New System.Drawing.Size(278, 20)
        Me.txtCalleReceptor.TabIndex = 1
        '
        'txtNoExtReceptor
        '
        Me.txtNoExtReceptor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNoExtReceptor.Location = New System.Drawing.Point(96, 201)
        Me.txtNoExtReceptor.Name = "txtNoExtReceptor"
        Me.txtNoExtReceptor.Size = New System.Drawing.Size(278, 20)
        Me.txtNoExtReceptor.TabIndex = 8
        '
        'lbCalleReceptor
        '
        Me.lbCalleReceptor.AutoSize = True
        Me.lbCalleReceptor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCalleReceptor.ForeColor = System.Drawing.Color.White
        Me.lbCalleReceptor.Location = New System.Drawing.Point(20, 47)
        Me.lbCalleReceptor.Name = "lbCalleReceptor"
        Me.lbCalleReceptor.Size = New System.Drawing.Size(35, 13)
        Me.lbCalleReceptor.TabIndex = 29
        Me.lbCalleReceptor.Text = "Calle"
        '
        'lbMunicipioReceptor
        '
        Me.lbMunicipioReceptor.AutoSize = True
        Me.lbMunicipioReceptor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbMunicipioReceptor.ForeColor = System.Drawing.Color.White
        Me.lbMunicipioReceptor.Location = New System.Drawing.Point(21, 152)
        Me.lbMunicipioReceptor.Name = "lbMunicipioReceptor"
        Me.lbMunicipioReceptor.Size = New System.Drawing.Size(61, 13)
        Me.lbMunicipioReceptor.TabIndex = 40
        Me.lbMunicipioReceptor.Text = "Municipio"
        '
        'lbNoExtReceptor
        '
        Me.lbNoExtReceptor.AutoSize = True
        Me.lbNoExtReceptor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNoExtReceptor.ForeColor = System.Drawing.Color.White
        Me.lbNoExtReceptor.Location = New System.Drawing.Point(21, 204)
        Me.lbNoExtReceptor.Name = "lbNoExtReceptor"
        Me.lbNoExtReceptor.Size = New System.Drawing.Size(45, 13)
        Me.lbNoExtReceptor.TabIndex = 42
        Me.lbNoExtReceptor.Text = "No Ext"
        '
        'lbColoniaReceptor
        '
        Me.lbColoniaReceptor.AutoSize = True
        Me.lbColoniaReceptor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbColoniaReceptor.ForeColor = System.Drawing.Color.White
        Me.lbColoniaReceptor.Location = New System.Drawing.Point(21, 73)
        Me.lbColoniaReceptor.Name = "lbColoniaReceptor"
        Me.lbColoniaReceptor.Size = New System.Drawing.Size(49, 13)
        Me.lbColoniaReceptor.TabIndex = 31
        Me.lbColoniaReceptor.Text = "Colonia"
        '
        'lbCpReceptor
        '
        Me.lbCpReceptor.AutoSize = True
        Me.lbCpReceptor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCpReceptor.ForeColor = System.Drawing.Color.White
        Me.lbCpReceptor.Location = New System.Drawing.Point(21, 178)
        Me.lbCpReceptor.Name = "lbCpReceptor"
        Me.lbCpReceptor.Size = New System.Drawing.Size(23, 13)
        Me.lbCpReceptor.TabIndex = 30
        Me.lbCpReceptor.Text = "CP"
        '
        'txtMunicipioReceptor
        '
        Me.txtMunicipioReceptor.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMunicipioReceptor.Location = New System.Drawing.Point(96, 149)
        Me.txtMunicipioReceptor.Name = "txtMunicipioReceptor"
        Me.txtMunicipioReceptor.Size = New System.Drawing.Size(278, 20)
        Me.txtMunicipioReceptor.TabIndex = 6
        '
        'btnCancelar
        '
        Me.btnCancelar.Location = New System.Drawing.Point(444, 122)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(75, 23)
        Me.btnCancelar.TabIndex = 104
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'cboNombre
        '
        Me.cboNombre.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboNombre.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboNombre.FormattingEnabled = True
        Me.cboNombre.Location = New System.Drawing.Point(65, 10)
        Me.cboNombre.Name = "cboNombre"
        Me.cboNombre.Size = New System.Drawing.Size(442, 21)
        Me.cboNombre.TabIndex = 109
        '
        'lbNombre
        '
        Me.lbNombre.AutoSize = True
        Me.lbNombre.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNombre.Location = New System.Drawing.Point(9, 13)
        Me.lbNombre.Name = "lbNombre"
        Me.lbNombre.Size = New System.Drawing.Size(50, 13)
        Me.lbNombre.TabIndex = 110
        Me.lbNombre.Text = "Nombre"
        '
        'btnModificar
        '
        Me.btnModificar.Location = New System.Drawing.Point(442, 303)
        Me.btnModificar.Name = "btnModificar"
        Me.btnModificar.Size = New System.Drawing.Size(75, 23)
        Me.btnModificar.TabIndex = 105
        Me.btnModificar.Text = "Modificar"
        Me.btnModificar.UseVisualStyleBackColor = True
        '
        'btnNuevo
        '
        Me.btnNuevo.Location = New System.Drawing.Point(444, 64)
        Me.btnNuevo.Name = "btnNuevo"
        Me.btnNuevo.Size = New System.Drawing.Size(75, 23)
        Me.btnNuevo.TabIndex = 106
        Me.btnNuevo.Text = "Nuevo"
        Me.btnNuevo.UseVisualStyleBackColor = True
        '
        'btnActualizar
        '
        Me.btnActualizar.Enabled = False
        Me.btnActualizar.Location = New System.Drawing.Point(442, 332)
        Me.btnActualizar.Name = "btnActualizar"
        Me.btnActualizar.Size = New System.Drawing.Size(75, 23)
        Me.btnActualizar.TabIndex = 107
        Me.btnActualizar.Text = "Actualizar"
        Me.btnActualizar.UseVisualStyleBackColor = True
        '
        'btnGuardar
        '
        Me.btnGuardar.Enabled = False
        Me.btnGuardar.Location = New System.Drawing.Point(444, 93)
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(75, 23)
        Me.btnGuardar.TabIndex = 108
        Me.btnGuardar.Text = "Guardar"
        Me.btnGuardar.UseVisualStyleBackColor = True
        '
        'cboClaveEntidad
        '
        Me.cboClaveEntidad.FormattingEnabled = True
        Me.cboClaveEntidad.Items.AddRange(New Object() {"AGU" & Global.Microsoft.VisualBasic.ChrW(9) & "MEX Aguascalientes", "BCN" & Global.Microsoft.VisualBasic.ChrW(9) & "MEX Baja California", "BCS" & Global.Microsoft.VisualBasic.ChrW(9) & "MEX Baja California Sur", "CAM" & Global.Microsoft.VisualBasic.ChrW(9) & "MEX Campeche", "CHP" & Global.Microsoft.VisualBasic.ChrW(9) & "MEX Chiapas", "CHH" & Global.Microsoft.VisualBasic.ChrW(9) & "MEX Chihuahua", "COA" & Global.Microsoft.VisualBasic.ChrW(9) & "MEX Coahuila", "COL" & Global.Microsoft.VisualBasic.ChrW(9) & "MEX Colima", "DIF" & Global.Microsoft.VisualBasic.ChrW(9) & "MEX Ciudad de México", "DUR" & Global.Microsoft.VisualBasic.ChrW(9) & "MEX Durango", "GUA" & Global.Microsoft.VisualBasic.ChrW(9) & "MEX Guanajuato", "GRO" & Global.Microsoft.VisualBasic.ChrW(9) & "MEX Guerrero", "HID" & Global.Microsoft.VisualBasic.ChrW(9) & "MEX Hidalgo", "JAL" & Global.Microsoft.VisualBasic.ChrW(9) & "MEX Jalisco", "MEX" & Global.Microsoft.VisualBasic.ChrW(9) & "MEX Estado de México", "MIC" & Global.Microsoft.VisualBasic.ChrW(9) & "MEX Michoacán", "MOR" & Global.Microsoft.VisualBasic.ChrW(9) & "MEX Morelos", "NAY" & Global.Microsoft.VisualBasic.ChrW(9) & "MEX Nayarit", "NLE" & Global.Microsoft.VisualBasic.ChrW(9) & "MEX Nuevo León", "OAX" & Global.Microsoft.VisualBasic.ChrW(9) & "MEX Oaxaca", "PUE" & Global.Microsoft.VisualBasic.ChrW(9) & "MEX Puebla", "QUE" & Global.Microsoft.VisualBasic.ChrW(9) & "MEX Querétaro", "ROO" & Global.Microsoft.VisualBasic.ChrW(9) & "MEX Quintana Roo", "SLP" & Global.Microsoft.VisualBasic.ChrW(9) & "MEX San Luis Potosí", "SIN" & Global.Microsoft.VisualBasic.ChrW(9) & "MEX Sinaloa", "SON" & Global.Microsoft.VisualBasic.ChrW(9) & "MEX Sonora", "TAB" & Global.Microsoft.VisualBasic.ChrW(9) & "MEX Tabasco", "TAM" & Global.Microsoft.VisualBasic.ChrW(9) & "MEX Tamaulipas", "TLA" & Global.Microsoft.VisualBasic.ChrW(9) & "MEX Tlaxcala", "VER" & Global.Microsoft.VisualBasic.ChrW(9) & "MEX Veracruz", "YUC" & Global.Microsoft.VisualBasic.ChrW(9) & "MEX Yucatán", "ZAC" & Global.Microsoft.VisualBasic.ChrW(9) & "MEX Zacatecas", "AL" & Global.Microsoft.VisualBasic.ChrW(9) & "USA Alabama", "AK" & Global.Microsoft.VisualBasic.ChrW(9) & "USA Alaska", "AZ" & Global.Microsoft.VisualBasic.ChrW(9) & "USA Arizona", "AR" & Global.Microsoft.VisualBasic.ChrW(9) & "USA Arkansas", "CA" & Global.Microsoft.VisualBasic.ChrW(9) & "USA California", "NC" & Global.Microsoft.VisualBasic.ChrW(9) & "USA Carolina del Norte", "SC" & Global.Microsoft.VisualBasic.ChrW(9) & "USA Carolina del Sur", "CO" & Global.Microsoft.VisualBasic.ChrW(9) & "USA Colorado", "CT" & Global.Microsoft.VisualBasic.ChrW(9) & "USA Connecticut", "ND" & Global.Microsoft.VisualBasic.ChrW(9) & "USA Dakota del Norte", "SD" & Global.Microsoft.VisualBasic.ChrW(9) & "USA Dakota del Sur", "DE" & Global.Microsoft.VisualBasic.ChrW(9) & "USA Delaware", "FL" & Global.Microsoft.VisualBasic.ChrW(9) & "USA Florida", "GA" & Global.Microsoft.VisualBasic.ChrW(9) & "USA Georgia", "HI" & Global.Microsoft.VisualBasic.ChrW(9) & "USA Hawái", "ID" & Global.Microsoft.VisualBasic.ChrW(9) & "USA Idaho", "IL" & Global.Microsoft.VisualBasic.ChrW(9) & "USA Illinois", "IN" & Global.Microsoft.VisualBasic.ChrW(9) & "USA Indiana", "IA" & Global.Microsoft.VisualBasic.ChrW(9) & "USA Iowa", "KS" & Global.Microsoft.VisualBasic.ChrW(9) & "USA Kansas", "KY" & Global.Microsoft.VisualBasic.ChrW(9) & "USA Kentucky", "LA" & Global.Microsoft.VisualBasic.ChrW(9) & "USA Luisiana", "ME" & Global.Microsoft.VisualBasic.ChrW(9) & "USA Maine", "MD" & Global.Microsoft.VisualBasic.ChrW(9) & "USA Maryland", "MA" & Global.Microsoft.VisualBasic.ChrW(9) & "USA Massachusetts", "MI" & Global.Microsoft.VisualBasic.ChrW(9) & "USA Míchigan", "MN" & Global.Microsoft.VisualBasic.ChrW(9) & "USA Minnesota", "MS" & Global.Microsoft.VisualBasic.ChrW(9) & "USA Misisipi", "MO" & Global.Microsoft.VisualBasic.ChrW(9) & "USA Misuri", "MT" & Global.Microsoft.VisualBasic.ChrW(9) & "USA Montana", "NE" & Global.Microsoft.VisualBasic.ChrW(9) & "USA Nebraska", "NV" & Global.Microsoft.VisualBasic.ChrW(9) & "USA Nevada", "NJ" & Global.Microsoft.VisualBasic.ChrW(9) & "USA Nueva Jersey", "NY" & Global.Microsoft.VisualBasic.ChrW(9) & "USA Nueva York", "NH" & Global.Microsoft.VisualBasic.ChrW(9) & "USA Nuevo Hampshire", "NM" & Global.Microsoft.VisualBasic.ChrW(9) & "USA Nuevo México", "OH" & Global.Microsoft.VisualBasic.ChrW(9) & "USA Ohio", "OK" & Global.Microsoft.VisualBasic.ChrW(9) & "USA Oklahoma", "OR" & Global.Microsoft.VisualBasic.ChrW(9) & "USA Oregón", "PA" & Global.Microsoft.VisualBasic.ChrW(9) & "USA Pensilvania", "RI" & Global.Microsoft.VisualBasic.ChrW(9) & "USA Rhode Island", "TN" & Global.Microsoft.VisualBasic.ChrW(9) & "USA Tennessee", "TX" & Global.Microsoft.VisualBasic.ChrW(9) & "USA Texas", "UT" & Global.Microsoft.VisualBasic.ChrW(9) & "USA Utah", "VT" & Global.Microsoft.VisualBasic.ChrW(9) & "USA Vermont", "VA" & Global.Microsoft.VisualBasic.ChrW(9) & "USA Virginia", "WV" & Global.Microsoft.VisualBasic.ChrW(9) & "USA Virginia Occidental", "WA" & Global.Microsoft.VisualBasic.ChrW(9) & "USA Washington", "WI" & Global.Microsoft.VisualBasic.ChrW(9) & "USA Wisconsin", "WY" & Global.Microsoft.VisualBasic.ChrW(9) & "USA Wyoming", "ON" & Global.Microsoft.VisualBasic.ChrW(9) & "CAN Ontario" & Global.Microsoft.VisualBasic.ChrW(160), "QC" & Global.Microsoft.VisualBasic.ChrW(9) & "CAN" & Global.Microsoft.VisualBasic.ChrW(160) & "Quebec" & Global.Microsoft.VisualBasic.ChrW(160), "NS" & Global.Microsoft.VisualBasic.ChrW(9) & "CAN" & Global.Microsoft.VisualBasic.ChrW(160) & "Nueva Escocia", "NB" & Global.Microsoft.VisualBasic.ChrW(9) & "CAN Nuevo Brunswick" & Global.Microsoft.VisualBasic.ChrW(160), "MB" & Global.Microsoft.VisualBasic.ChrW(9) & "CAN" & Global.Microsoft.VisualBasic.ChrW(160) & "Manitoba", "BC" & Global.Microsoft.VisualBasic.ChrW(9) & "CAN" & Global.Microsoft.VisualBasic.ChrW(160) & "Columbia Británica", "PE" & Global.Microsoft.VisualBasic.ChrW(9) & "CAN Isla del Príncipe Eduardo", "SK" & Global.Microsoft.VisualBasic.ChrW(9) & "CAN Saskatchewan", "AB" & Global.Microsoft.VisualBasic.ChrW(9) & "CAN" & Global.Microsoft.VisualBasic.ChrW(160) & "Alberta", "NL" & Global.Microsoft.VisualBasic.ChrW(9) & "CAN" & Global.Microsoft.VisualBasic.ChrW(160) & "Terranova y Labrador", "NT" & Global.Microsoft.VisualBasic.ChrW(9) & "CAN" & Global.Microsoft.VisualBasic.ChrW(160) & "Territorios del Noroeste", "YT" & Global.Microsoft.VisualBasic.ChrW(9) & "CAN" & Global.Microsoft.VisualBasic.ChrW(160) & "Yukón", "UN" & Global.Microsoft.VisualBasic.ChrW(9) & "CAN" & Global.Microsoft.VisualBasic.ChrW(160) & "Nunavut"})
        Me.cboClaveEntidad.Location = New System.Drawing.Point(119, 273)
        Me.cboClaveEntidad.Name = "cboClaveEntidad"
        Me.cboClaveEntidad.Size = New System.Drawing.Size(249, 21)
        Me.cboClaveEntidad.TabIndex = 117
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(15, 276)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 13)
        Me.Label2.TabIndex = 116
        Me.Label2.Text = "Clave Entidad"
        '
        'frmEmpleados
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(531, 385)
        Me.Controls.Add(Me.pnlEmpleados)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.cboNombre)
        Me.Controls.Add(Me.lbNombre)
        Me.Controls.Add(Me.btnModificar)
        Me.Controls.Add(Me.btnNuevo)
        Me.Controls.Add(Me.btnActualizar)
        Me.Controls.Add(Me.btnGuardar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmEmpleados"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Empleados"
        Me.pnlEmpleados.ResumeLayout(False)
        Me.tbDatosPersonales.ResumeLayout(False)
        Me.tbDatosPersonales.PerformLayout()
        Me.tbLaboral.ResumeLayout(False)
        Me.tbLaboral.PerformLayout()
        Me.tbDireccion.ResumeLayout(False)
        Me.tbDireccion.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlEmpleados As System.Windows.Forms.TabControl
    Friend WithEvents tbDatosPersonales As System.Windows.Forms.TabPage
    Friend WithEvents cboPeriodoPago As System.Windows.Forms.ComboBox
    Friend WithEvents lbPeriodoPago As System.Windows.Forms.Label
    Friend WithEvents cboTipoNomina As System.Windows.Forms.ComboBox
    Friend WithEvents lbTipoNomina As System.Windows.Forms.Label
    Friend WithEvents lbEmisor As System.Windows.Forms.Label
    Friend WithEvents cboEmisor As System.Windows.Forms.ComboBox
    Friend WithEvents cboTipoRegimen As System.Windows.Forms.ComboBox
    Friend WithEvents lbSueldoDiario As System.Windows.Forms.Label
    Friend WithEvents txtSueldoDiario As System.Windows.Forms.TextBox
    Friend WithEvents lbSalarioBase As System.Windows.Forms.Label
    Friend WithEvents txtSalario As System.Windows.Forms.TextBox
    Friend WithEvents lbTipoRegimen As System.Windows.Forms.Label
    Friend WithEvents lbCurp As System.Windows.Forms.Label
    Friend WithEvents txtCurp As System.Windows.Forms.TextBox
    Friend WithEvents lbNss As System.Windows.Forms.Label
    Friend WithEvents txtNss As System.Windows.Forms.TextBox
    Friend WithEvents txtRfc As System.Windows.Forms.TextBox
    Friend WithEvents lbRfc As System.Windows.Forms.Label
    Friend WithEvents tbLaboral As System.Windows.Forms.TabPage
    Friend WithEvents cboRiesgoTrabajo As System.Windows.Forms.ComboBox
    Friend WithEvents lbRiesgoTrabajo As System.Windows.Forms.Label
    Friend WithEvents txtRegistroPatronal As System.Windows.Forms.TextBox
    Friend WithEvents txtNumEmpleado As System.Windows.Forms.TextBox
    Friend WithEvents lbNumeroEmpleado As System.Windows.Forms.Label
    Friend WithEvents lbRegistroPatronal As System.Windows.Forms.Label
    Friend WithEvents cboTipoJornada As System.Windows.Forms.ComboBox
    Friend WithEvents txtDepartamento As System.Windows.Forms.TextBox
    Friend WithEvents lbTipoJornada As System.Windows.Forms.Label
    Friend WithEvents lbDepartamento As System.Windows.Forms.Label
    Friend WithEvents cboTipoContrato As System.Windows.Forms.ComboBox
    Friend WithEvents lbFechaInicioLabores As System.Windows.Forms.Label
    Friend WithEvents lbTipoContrato As System.Windows.Forms.Label
    Friend WithEvents lbPuesto As System.Windows.Forms.Label
    Friend WithEvents dtInicioLabores As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtPuesto As System.Windows.Forms.TextBox
    Friend WithEvents tbDireccion As System.Windows.Forms.TabPage
    Friend WithEvents txtNoInt As System.Windows.Forms.TextBox
    Friend WithEvents lbNoInt As System.Windows.Forms.Label
    Friend WithEvents lbEmail1 As System.Windows.Forms.Label
    Friend WithEvents txtColoniaReceptor As System.Windows.Forms.TextBox
    Friend WithEvents txtEmail1 As System.Windows.Forms.TextBox
    Friend WithEvents lbEstadoReceptor As System.Windows.Forms.Label
    Friend WithEvents txtPaisReceptor As System.Windows.Forms.TextBox
    Friend WithEvents txtEstadoReceptor As System.Windows.Forms.TextBox
    Friend WithEvents lbPaisReceptor As System.Windows.Forms.Label
    Friend WithEvents txtCpReceptor As System.Windows.Forms.TextBox
    Friend WithEvents txtCalleReceptor As System.Windows.Forms.TextBox
    Friend WithEvents txtNoExtReceptor As System.Windows.Forms.TextBox
    Friend WithEvents lbCalleReceptor As System.Windows.Forms.Label
    Friend WithEvents lbMunicipioReceptor As System.Windows.Forms.Label
    Friend WithEvents lbNoExtReceptor As System.Windows.Forms.Label
    Friend WithEvents lbColoniaReceptor As System.Windows.Forms.Label
    Friend WithEvents lbCpReceptor As System.Windows.Forms.Label
    Friend WithEvents txtMunicipioReceptor As System.Windows.Forms.TextBox
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents cboNombre As System.Windows.Forms.ComboBox
    Friend WithEvents lbNombre As System.Windows.Forms.Label
    Friend WithEvents btnModificar As System.Windows.Forms.Button
    Friend WithEvents btnNuevo As System.Windows.Forms.Button
    Friend WithEvents btnActualizar As System.Windows.Forms.Button
    Friend WithEvents btnGuardar As System.Windows.Forms.Button
    Friend WithEvents cboBanco As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboClaveEntidad As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
