Imports System.IO
Imports System.Reflection
Imports System.Xml
Imports Facturacion.My

''' <summary>
''' Payroll jobs of the ribbon panel NOMINA: the receipt wizard (preview and stamp), employees and
''' the ISR calculator. Each test puts its own issuer and employee rows and removes them.
''' </summary>
Public Class NominaPruebas
    Implements IDisposable

    ''' <summary>
    ''' Each instance gets its own tag: "NOM" plus the first six hex digits of a new GUID, in upper
    ''' case. The issuer name, employee name and RFC below all carry it. Lookups therefore never
    ''' match rows from other runs, and Dispose can delete exactly what this test created.
    ''' </summary>
    Private ReadOnly marca As String = "NOM" & Guid.NewGuid().ToString("N").Substring(0, 6).ToUpper()
    Private ReadOnly empresa As String = "NOMINA PRUEBA " & marca
    Private ReadOnly empleado As String = "EMPLEADO " & marca
    ''' <summary>
    ''' The RFC is the tag followed by "0101A1", so it is unique per instance too. It names the
    ''' receipt folder (see Carpeta) and keys the FACTURACION and EMISORES clean-up.
    ''' </summary>
    Private ReadOnly rfc As String = marca & "0101A1"

    ''' <summary>
    ''' xUnit builds a new instance for every test, so this constructor seeds one issuer and one
    ''' employee before each test, and Dispose removes them afterwards.
    ''' </summary>
    Public Sub New()
        Iniciar()
        ' FOLIO_EGRESO '41' makes the next receipt folio 42, which ReciboCapturado and the N42
        ' file names rely on. Serie 'N' prefixes the receipt name. TIMBRES_ASIGNADOS 50 lets the
        ' stamping test check that one stamp is spent, leaving 49.
        Ejecutar("INSERT INTO EMISORES (EMPRESA,RFCEMISOR,CP,REGIMEN,SERIE,FOLIO_EGRESO,TIMBRES_ASIGNADOS,VIGENCIA,PLANTILLA) " &
                 "VALUES (@p0,@p1,'06000','601 General de Ley Personas Morales','N','41',50,'31/12/2099','AZUL')", empresa, rfc)
        ' Catalogue columns hold combo positions: 99 Otro Regimen, contrato 01, jornada 01, 99 Otra
        ' Periodicidad, Clase I, 670 LIBERTAD, extraordinaria, Estado de México (MEX).
        Ejecutar("INSERT INTO EMPLEADOS (RFC,NOMBRE,EMISOR,CURP,NSS,NUM_EMPLEADO,INICIO_LABORES,TIPO_REGIMEN,TIPO_CONTRATO," &
                 "TIPO_JORNADA,PERIODO_PAGO,RIESGO_TRABAJO,BANCO,TIPO_NOMINA,CLAVE_ENTIDAD,SALARIO_BASE,SUELDO_DIARIO,REGISTRO_PATRONAL) " &
                 "VALUES ('PEPJ800101AB1',@p0,@p1,'PEPJ800101HDFRRN09','12345678901','7','01/01/2020','12','0','0','0','0','89','1','14','350.00','366.50','B5510768108')",
                 empleado, empresa)
    End Sub

    ''' <summary>A key pressed in a control, as the user does.</summary>
    Private Shared Sub Tecla(control As Control, tecla As Keys)
        ' OnKeyDown is protected, so it is reached by reflection. Invoking it runs the control's
        ' KeyDown handlers directly, with no window message and no focus needed.
        control.GetType().GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {New KeyEventArgs(tecla)})
    End Sub

    Private Shared Sub Elegir(combo As ComboBox, inicio As String)
        ' FindString matches the first item that begins with the text. When none does it returns
        ' -1, which clears the selection instead of throwing, so a missing row shows up as a later
        ' assertion failure.
        combo.SelectedIndex = combo.FindString(inicio)
    End Sub

    ''' <summary>
    ''' On a tab of the receipt, picks the item that starts with inicio, fills the boxes (box, text,
    ''' box, text...) and adds the row with AGREGAR CONCEPTO or with Enter in the last box.
    ''' </summary>
    Private Shared Sub Fila(mdi As frmMdi, pestaña As Integer, combo As ComboBox, inicio As String, conRibbon As Boolean, ParamArray cajasYTextos() As Object)
        ' The target tab is shown first, and AGREGAR CONCEPTO must be enabled there even when the
        ' row is then added with Enter.
        MyProject.Forms.frmNomina.tabFacturacion.SelectedIndex = pestaña
        Assert.True(mdi.btnAgregarConcepto.Enabled)
        Elegir(combo, inicio)
        ' cajasYTextos alternates control and text, so the loop steps by two: index i is a box and
        ' i + 1 is its text. The boxes are typed Object, so .Text is resolved late-bound at run
        ' time.
        For i = 0 To cajasYTextos.Length - 1 Step 2
            cajasYTextos(i).Text = cajasYTextos(i + 1)
        Next
        ' The last box sits at Length - 2, because the final element is its text. For example,
        ' with six elements the boxes are at 0, 2 and 4, and Enter goes to 4.
        If conRibbon Then Clic(mdi.btnAgregarConcepto) Else Tecla(cajasYTextos(cajasYTextos.Length - 2), Keys.Enter)
    End Sub

    ''' <summary>
    ''' Logs in, opens NUEVO RECIBO, picks the test's issuer and employee and adds perceptions
    ''' 001 (5,000 + 200 exempt, with Enter) and 019 (300, with AGREGAR CONCEPTO), deductions
    ''' 002 ISR 600 (Enter) and 001 IMSS 150 (ribbon), one disability and one overtime row.
    ''' </summary>
    Private Function ReciboCapturado() As frmMdi
        Dim mdi = IniciarSesion("admin", "admin")
        Clic(mdi.btnNuevoRecibo)
        Dim nom = MyProject.Forms.frmNomina
        ' Picking the issuer fills its RFC and proposes the next folio, 41 + 1 = 42.
        Elegir(nom.cboNombre, empresa)
        Assert.Equal(rfc, nom.txtRfc.Text)
        Assert.Equal("42", nom.txtFolio.Text)
        ' Tab 1 holds the receiver. Its employee list depends on the chosen issuer, so the issuer
        ' is picked first.
        nom.tabFacturacion.SelectedIndex = 1
        Elegir(nom.cboNombreReceptor, empleado)
        Assert.Equal("PEPJ800101AB1", nom.txtRfcReceptor.Text)

        ' Tabs 2 to 5 are perceptions, deductions, disabilities and overtime. Rows alternate
        ' between Enter in the last box and the ribbon button, so both ways of adding a row are
        ' exercised.
        Fila(mdi, 2, nom.cboDescripcion, "001", False, nom.txtImporteGravado, "5000", nom.txtImporteExento, "200")
        Fila(mdi, 2, nom.cboDescripcion, "019", True, nom.txtImporteGravado, "300")
        Fila(mdi, 3, nom.cboDescripcionDeducciones, "002", False, nom.txtImporteGravadoDeducciones, "600")
        Fila(mdi, 3, nom.cboDescripcionDeducciones, "001", True, nom.txtImporteGravadoDeducciones, "150")
        Fila(mdi, 4, nom.cboIncapacidades, "02", True, nom.txtDiasIncapacidad, "2", nom.txtImporteDescuento, "500")
        Fila(mdi, 5, nom.cboHorasExtras, "02", False, nom.txtNumeroDiasExtras, "1", nom.txtNumeroHorasExtras, "3", nom.txtImporteHorasExtras, "375")
        nom.tabFacturacion.SelectedIndex = 6
        ' Each grid counts only its own rows: two perceptions, two deductions and one overtime
        ' row. The disability row is identified by its type code "02" in the first cell.
        Assert.Equal(2, nom.dgvConceptos.RowCount)
        Assert.Equal(2, nom.dgvDeducciones.RowCount)
        Assert.Equal("02", nom.dgvIncapacidades.Rows(0).Cells(0).Value)
        Assert.Equal(1, nom.dgvHorasExtras.RowCount)
        ' The two texts joined give "", so both the deduction amount box and the disability amount
        ' box were cleared after their rows were added.
        Assert.Equal("", nom.txtImporteGravadoDeducciones.Text & nom.txtImporteDescuento.Text)
        ' Net pay is perceptions less deductions: 5,000 + 200 + 300 = 5,500, less 600 + 150 = 750,
        ' gives 4,750. The disability discount of 500 and the overtime 375 leave it unchanged.
        Assert.Equal(4750D, CDec(nom.txtImporte.Text))
        Return mdi
    End Function

    Private Function Carpeta() As String
        ' The folder is TALVEBEX\Nomina\<issuer RFC>\Recibo Nomina_N42, where the receipt name is
        ' serie N plus folio 42.
        Return Path.Combine(Datos, "TALVEBEX", "Nomina", rfc, "Recibo Nomina_N42")
    End Function

    <Fact>
    Public Sub GenerarReciboTimbraConNomina12GuardaYAbreElCorreo()
        Dim mdi = ReciboCapturado()
        ' With these shared values set, the later check that no cfdi:Traslado is written shows
        ' that a payroll receipt does not pick them up.
        bolIeps = True : vIVA = 16D ' as an invoice with IEPS and IVA leaves them
        Clic(mdi.btnGenerarRecibo)
        Esperar()

        Dim doc As New XmlDocument()
        doc.Load(Path.Combine(Carpeta(), "Recibo Nomina_N42.xml"))
        Dim ns As New XmlNamespaceManager(doc.NameTable)
        ' The prefixes must be bound to the exact URIs of CFDI 3, the nomina12 complement and the
        ' stamp, or the XPath queries match nothing.
        ns.AddNamespace("cfdi", "http://www.sat.gob.mx/cfd/3")
        ns.AddNamespace("nomina12", "http://www.sat.gob.mx/nomina12")
        ns.AddNamespace("tfd", "http://www.sat.gob.mx/TimbreFiscalDigital")
        Dim nomina = CType(doc.SelectSingleNode("//nomina12:Nomina", ns), XmlElement)
        ' Deductions total 600 + 150 = 750. The root's total is the net 5,500 - 750 = 4,750,
        ' written without decimals.
        Assert.Equal("750", nomina.GetAttribute("TotalDeducciones"))
        Assert.Equal("4750", doc.DocumentElement.GetAttribute("total"))
        Assert.Null(doc.SelectSingleNode("//cfdi:Traslado", ns))
        ' tipos joins one attribute of every matching node in document order. "001,019" therefore
        ' also checks that rows keep the order in which they were captured.
        Dim tipos = Function(xpath As String, atributo As String) String.Join(",", doc.SelectNodes(xpath, ns).Cast(Of XmlElement).Select(Function(x) x.GetAttribute(atributo)))
        Assert.Equal("001,019", tipos("//nomina12:Percepcion", "TipoPercepcion"))
        Assert.Equal("002,001", tipos("//nomina12:Deduccion", "TipoDeduccion"))
        ' valores reads several "|"-separated attributes from the first node matching xpath
        ' relative to the Nomina element, and joins the values back with "|".
        Dim valores = Function(xpath As String, atributos As String) String.Join("|", atributos.Split("|"c).Select(Function(a) CType(nomina.SelectSingleNode(xpath, ns), XmlElement).GetAttribute(a)))
        Assert.Equal("02|2|500.00", valores("nomina12:Incapacidades/nomina12:Incapacidad", "TipoIncapacidad|DiasIncapacidad|ImporteMonetario"))
        ' The overtime row is written inside perception 019, with its amount in two decimals.
        Assert.Equal("02|1|3|375.00", valores("nomina12:Percepciones/nomina12:Percepcion[@TipoPercepcion='019']/nomina12:HorasExtra", "TipoHoras|Dias|HorasExtra|ImportePagado"))
        Dim receptor = CType(doc.SelectSingleNode("//nomina12:Receptor", ns), XmlElement)
        ' The employee's TIPO_NOMINA, stored as '1', comes out as "E".
        Assert.Equal("E", nomina.GetAttribute("TipoNomina"))
        ' The receiver codes come from the stored combo positions: TIPO_REGIMEN 12 gives 99, BANCO
        ' 89 gives 670 and CLAVE_ENTIDAD 14 gives MEX.
        Assert.Equal("99|01|01|99|670|MEX", String.Join("|", {"TipoRegimen", "TipoContrato", "TipoJornada", "PeriodicidadPago", "Banco", "ClaveEntFed"}.Select(Function(a) receptor.GetAttribute(a))))
        ' The stamp's UUID is kept so it can be matched against the FACTURACION row below.
        Dim uuid = CType(doc.SelectSingleNode("//tfd:TimbreFiscalDigital", ns), XmlElement).GetAttribute("UUID")
        Assert.True(File.Exists(Path.Combine(Carpeta(), "Recibo Nomina_N42.pdf")))
        Assert.True(File.Exists(Path.Combine(Carpeta(), "codigo.jpg")))

        ' Single fails unless exactly one receipt row exists for this RFC, so a double save would
        ' show.
        Dim fila = Consulta("SELECT * FROM FACTURACION WHERE RFC = @p0", rfc).Rows.Cast(Of DataRow).Single()
        ' SUBTOTAL and TOTAL are stored as currency text: $5,500.00 of perceptions and $4,750.00
        ' net. ISR_RET holds the 600 of deduction 002, and the UUID column is named UUDI.
        Assert.Equal({"Recibo Nomina_N42", empleado, uuid, "$5,500.00", "$4,750.00", "600", "0", "0"},
                     {fila("FACTURA"), fila("CLIENTE"), fila("UUDI"), fila("SUBTOTAL"), fila("TOTAL"), fila("ISR_RET"), fila("IVA"), fila("IVA_RET")})
        ' Stamping advances the stored folio from 41 to 42 and spends one of the 50 stamps.
        Dim emisor = Consulta("SELECT FOLIO_EGRESO, TIMBRES_ASIGNADOS FROM EMISORES WHERE RFCEMISOR = @p0", rfc).Rows(0)
        Assert.Equal("42", emisor("FOLIO_EGRESO"))
        Assert.Equal(49, CInt(emisor("TIMBRES_ASIGNADOS")))
        Assert.Equal("Recibo Nomina_N42", modFacturacion.factura)
        ' After a stamped receipt, the email form is among the open forms.
        Assert.Contains(Application.OpenForms.Cast(Of Form), Function(f) TypeOf f Is frmEmail)
    End Sub

    <Fact>
    Public Sub SucursalDaSuSerieYSusEmpleadosYMatrizVuelveALosDelEmisor()
        Dim sucursal = "SUCURSAL " & marca
        ' The branch has serie S and folio 7, so choosing it should propose folio 8. It belongs to
        ' the test's issuer through EMISOR.
        Ejecutar("INSERT INTO SUCURSALES (NOMBRE,EMISOR,CP,SERIE,FOLIO_EGRESO,TIMBRES_ASIGNADOS) VALUES (@p0,@p1,'44100','S','7',5)", sucursal, empresa)
        ' This employee's EMISOR is the branch name. Its name starts with empleado, so Dispose's
        ' LIKE also removes it.
        Ejecutar("INSERT INTO EMPLEADOS (RFC,NOMBRE,EMISOR) VALUES ('SUCU800101AB1',@p0,@p1)", empleado & " SUCURSAL", sucursal)
        Dim mdi = IniciarSesion("admin", "admin")
        Clic(mdi.btnNuevoRecibo)
        Dim nom = MyProject.Forms.frmNomina
        Elegir(nom.cboNombre, empresa)
        nom.chkSucursal.Checked = True
        ' Checking Sucursal unchecks Matriz.
        Assert.False(nom.chkMatriz.Checked)
        Elegir(nom.cboExpedicionSucursal, sucursal)
        Assert.Equal({"S", "8"}, {nom.txtSerie.Text, nom.txtFolio.Text})
        nom.tabFacturacion.SelectedIndex = 1
        ' With the branch selected, the issuer's own employee is not listed; only the branch's
        ' employees are.
        Assert.Equal(-1, nom.cboNombreReceptor.FindStringExact(empleado))
        Elegir(nom.cboNombreReceptor, empleado & " SUCURSAL")
        Assert.Equal("SUCU800101AB1", nom.txtRfcReceptor.Text)
        ' A typed name that matches no employee leaves no other employee's data.
        nom.cboNombreReceptor.Text = "NADIE " & marca
        Assert.Equal("", nom.txtRfcReceptor.Text)
        ' Returning to Matriz restores the issuer's serie N and folio 42.
        nom.chkMatriz.Checked = True
        Assert.Equal({"N", "42"}, {nom.txtSerie.Text, nom.txtFolio.Text})
    End Sub

    <Fact>
    Public Sub VizualizarReciboEscribeLaVistaPreviaSinTimbrar()
        Dim mdi = ReciboCapturado()
        Clic(mdi.btnVizualizarRecibo)
        Dim pdf = Path.Combine(Carpeta(), "Recibo Nomina_N42VistaPrevia.pdf")
        Assert.True(File.Exists(pdf))
        ' The preview writes only the VistaPrevia PDF: no XML, no FACTURACION row, and the folio
        ' stays at 41.
        Assert.False(File.Exists(Path.Combine(Carpeta(), "Recibo Nomina_N42.xml")))
        Assert.Equal(0, Consulta("SELECT * FROM FACTURACION WHERE RFC = @p0", rfc).Rows.Count)
        Assert.Equal("41", Consulta("SELECT FOLIO_EGRESO FROM EMISORES WHERE RFCEMISOR = @p0", rfc).Rows(0)(0))
        Assert.Contains("Aviso | PDF generado correctamente", Mensajes)

        ' With 12 perceptions, the last at y 176, and no deductions, the totals and the signature
        ' stay above the footer.
        Dim nom = MyProject.Forms.frmNomina
        ' Deductions are cleared so the page holds only perceptions; the two captured rows plus
        ' ten added make the twelve.
        nom.dgvDeducciones.Rows.Clear()
        For vez = 1 To 10
            ' Odd passes add 002 and even passes add 001, ten rows of 10 each.
            Fila(mdi, 2, nom.cboDescripcion, If(vez Mod 2 = 0, "001", "002"), True, nom.txtImporteGravado, "10")
        Next
        Clic(mdi.btnVizualizarRecibo)
        ' Tm takes six operands and the last is the vertical position. The regex captures the y
        ' set just before the "Firma:" text, and a value above 30 keeps the signature clear of the
        ' footer.
        Dim firma = Text.RegularExpressions.Regex.Match(TextoPdf(pdf), "(-?[\d.]+) Tm\n\(Firma:")
        Assert.True(CDbl(firma.Groups(1).Value) > 30, "Firma en y " & firma.Groups(1).Value)
    End Sub

    <Fact>
    Public Sub QuitarFilasVuelveASumarElNeto()
        ReciboCapturado()
        Dim nom = MyProject.Forms.frmNomina
        ' Removing the IMSS deduction (row 1, 150) gives 4,750 + 150 = 4,900. Removing perception
        ' 019 (row 1, 300) then gives 4,600, so the net is recomputed on removal, not only on add.
        nom.dgvDeducciones.Rows.RemoveAt(1)
        Assert.Equal(4900D, CDec(nom.txtImporte.Text))
        nom.dgvConceptos.Rows.RemoveAt(1)
        Assert.Equal(4600D, CDec(nom.txtImporte.Text))
        ' asignar_valores_Nomina fills the shared vSubTotal and vTotal from the form. The subtotal
        ' is the remaining perceptions, 5,000 + 200 = 5,200, and the total is the net, 4,600.
        asignar_valores_Nomina()
        Assert.Equal({5200D, 4600D}, {vSubTotal, vTotal})
    End Sub

    <Fact>
    Public Sub CamposVaciosYSinTimbresSeRechazan()
        ' With zero stamps, Generar is refused at the end of this test.
        Ejecutar("UPDATE EMISORES SET TIMBRES_ASIGNADOS = 0 WHERE RFCEMISOR = @p0", rfc)
        Dim mdi = IniciarSesion("admin", "admin")
        Clic(mdi.btnNuevoRecibo)
        Dim nom = MyProject.Forms.frmNomina
        Elegir(nom.cboNombre, empresa)
        ' Messages from logging in and choosing the issuer are dropped, so the exact list below
        ' holds only this test's refusals.
        Mensajes.Clear()
        nom.tabFacturacion.SelectedIndex = 2
        ' Enter in the empty exempt box and AGREGAR CONCEPTO with nothing filled each give one
        ' "Llena los campo". On the deductions tab, an amount with no concept chosen gives the
        ' third, and no row is added anywhere.
        Tecla(nom.txtImporteExento, Keys.Enter)
        Clic(mdi.btnAgregarConcepto)
        nom.tabFacturacion.SelectedIndex = 3
        nom.txtImporteGravadoDeducciones.Text = "100"
        Clic(mdi.btnAgregarConcepto)
        Assert.Equal(0, nom.dgvConceptos.RowCount + nom.dgvDeducciones.RowCount)
        nom.tabFacturacion.SelectedIndex = 6
        ' With no employee chosen the preview asks for one, and Generar stops on the zero stamps.
        ' Assert.Equal checks all five messages in this exact order.
        Clic(mdi.btnVizualizarRecibo)
        Clic(mdi.btnGenerarRecibo)
        Assert.Equal({"Error | Llena los campo", "Error | Llena los campo", "Error | Llena los campo",
                      "Aviso | Selecciona un Empleado", "Aviso | No cuentas con timbres asignados, favor de aquirir mas"}, Mensajes)
    End Sub

    <Fact>
    Public Sub EmpleadosListaMuestraGuardaModificaYCancela()
        Dim mdi = IniciarSesion("admin", "admin")
        Clic(mdi.btnEmpleado)
        Dim emp = MyProject.Forms.frmEmpleados
        Elegir(emp.cboNombre, empleado)
        ' Loading by name shows the stored positions as their captions; the periodicity item has
        ' two spaces after 99.
        Assert.Equal({"PEPJ800101AB1", "99 Otro Regimen", "670 LIBERTAD", "99  Otra Periodicidad", empresa},
                     {emp.txtRfc.Text, emp.cboTipoRegimen.Text, emp.cboBanco.Text, emp.cboPeriodoPago.Text, emp.cboEmisor.Text})

        Dim nuevo = empleado & " NUEVO"
        emp.btnNuevo.PerformClick()
        emp.cboNombre.Text = nuevo
        ' Saving with a name but no RFC is refused: the prompt and the "Introduce Referencia"
        ' alert are logged, and the RFC box stays editable.
        emp.btnGuardar.PerformClick()
        Assert.True(emp.txtRfc.Enabled) ' refused for want of an RFC, which can still be typed
        emp.txtRfc.Text = "NUEV900101AB1"
        emp.txtCurp.Text = "NUEV900101HDFRRN01"
        emp.cboTipoRegimen.SelectedIndex = 0
        emp.cboTipoNomina.SelectedIndex = 0
        ' The combos are stored by position: periodicity index 4 is saved as "4" and bank index 0
        ' as "0". The start date is saved as dd/MM/yyyy text.
        emp.cboPeriodoPago.SelectedIndex = 4
        emp.cboBanco.SelectedIndex = 0
        emp.cboEmisor.Text = empresa
        ' The start date lives on the Laboral tab, which is shown before the picker is set.
        emp.pnlEmpleados.SelectedTab = emp.tbLaboral
        emp.dtInicioLabores.Value = #3/15/2021#
        emp.btnGuardar.PerformClick()
        Dim fila = Consulta("SELECT RFC, EMISOR, PERIODO_PAGO, BANCO, INICIO_LABORES FROM EMPLEADOS WHERE NOMBRE = @p0", nuevo).Rows(0)
        Assert.Equal({"NUEV900101AB1", empresa, "4", "0", "15/03/2021"}, fila.ItemArray)

        Elegir(emp.cboNombre, nuevo)
        ' Modificar then Actualizar saves CONTADOR. A second Modificar whose edit ends in Cancelar
        ' must leave the stored value untouched.
        emp.btnModificar.PerformClick()
        emp.txtPuesto.Text = "CONTADOR"
        emp.btnActualizar.PerformClick()
        emp.btnModificar.PerformClick()
        emp.txtPuesto.Text = "OTRO"
        emp.btnCancelar.PerformClick()
        Assert.Equal("CONTADOR", Consulta("SELECT PUESTO FROM EMPLEADOS WHERE NOMBRE = @p0", nuevo).Rows(0)(0))
        ' A name edited while modifying renames the record.
        Elegir(emp.cboNombre, nuevo)
        emp.btnModificar.PerformClick()
        emp.cboNombre.Text = nuevo & " B"
        emp.btnActualizar.PerformClick()
        Assert.Equal("CONTADOR", Consulta("SELECT PUESTO FROM EMPLEADOS WHERE NOMBRE = @p0", nuevo & " B").Rows(0)(0))
        ' Nuevo resets every catalogue combo to -1, empties the bank text and enables the RFC box
        ' again.
        emp.btnNuevo.PerformClick()
        Assert.True(emp.txtRfc.Enabled)
        Assert.Equal({-1, -1, -1, -1, ""}, {emp.cboTipoRegimen.SelectedIndex, emp.cboTipoNomina.SelectedIndex, emp.cboPeriodoPago.SelectedIndex, emp.cboBanco.SelectedIndex, emp.cboBanco.Text})
        ' Each Guardar press logs the save prompt first, so it appears twice. Each of the two
        ' updates logs "Registro modificado", and Cancelar logs nothing.
        Assert.Equal({"Guardar | Guardar Empleado en Sistema", "Alerta | Introduce Referencia de Cliente Y Nombre", "Guardar | Guardar Empleado en Sistema", "Cuenta | Guardada", "Empleados | Registro modificado", "Empleados | Registro modificado"}, Mensajes)
    End Sub

    <Fact>
    Public Sub CalculadoraIsrMensualYSemanalConTablasDeLaBase()
        Dim mdi = IniciarSesion("admin", "admin")
        Clic(mdi.btnCalculadoraIsr)
        Dim calc = MyProject.Forms.frmCalculadoraIsr
        calc.chkSueldosSalarios.Checked = True
        calc.txtSueldo.Text = "10000"
        calc.btnCalcular.PerformClick()
        ' A monthly salary of 10,000 gives 912.2864, compared to six decimals.
        Assert.Equal(912.2864, CDbl(calc.txtResultado.Text), 6)
        ' 1,250 a week is 5,000 a month: 298.101328 of tax less 324.87 of subsidy, a quarter of it.
        calc.cboPerioPeriodo.SelectedIndex = 2
        calc.txtSueldo.Text = "1250"
        calc.btnCalcular.PerformClick()
        ' The result goes negative when the subsidy exceeds the tax: (298.101328 - 324.87) / 4 =
        ' -6.692168.
        Assert.Equal(-6.692168, CDbl(calc.txtResultado.Text), 6)
        calc.txtSueldo.Text = "0" ' below the first bracket: no tax
        calc.btnCalcular.PerformClick()
        Assert.Equal("0", calc.txtResultado.Text)
        ' None of the three calculations logged a message; only the empty salary below does.
        Assert.Empty(Mensajes)
        calc.txtSueldo.Text = ""
        calc.btnCalcular.PerformClick()
        Assert.Equal({"Error | Sueldo no válido"}, Mensajes)
    End Sub

    ''' <summary>
    ''' Cerrar runs before the deletes. Receipts and employees go first (the LIKE also catches the
    ''' branch employee), then branches, and the issuer last.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Cerrar()
        Ejecutar("DELETE FROM FACTURACION WHERE RFC = @p0", rfc)
        Ejecutar("DELETE FROM EMPLEADOS WHERE NOMBRE LIKE @p0", empleado & "%")
        Ejecutar("DELETE FROM SUCURSALES WHERE EMISOR = @p0", empresa)
        Ejecutar("DELETE FROM EMISORES WHERE RFCEMISOR = @p0", rfc)
    End Sub
End Class
