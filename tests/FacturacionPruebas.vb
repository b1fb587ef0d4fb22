Imports System.IO
Imports System.Text
Imports System.Xml
Imports Facturacion.My

''' <summary>
''' Invoicing jobs driven from the main window's ribbon, with the test's own issuer
''' (20 assigned stamps, folios 7 and 3), branch, customer, contact and product rows.
''' </summary>
Public Class FacturacionPruebas
    Implements IDisposable

    ''' <summary>
    ''' Six upper-case hex characters from a new GUID make this instance's names and RFC unique.
    ''' That keeps them apart from other runs, and Dispose deletes by them.
    ''' </summary>
    Private ReadOnly sufijo As String = Guid.NewGuid().ToString("N").Substring(0, 6).ToUpper()
    Private ReadOnly empresa As String = "FAC Emisor " & sufijo
    Private ReadOnly rfcEmisor As String = "FAC" & sufijo & "A1"
    Private ReadOnly clienteNombre As String = "FAC Cliente " & sufijo
    Private ReadOnly persona As String = "FAC Persona " & sufijo
    Private ReadOnly producto As String = "FAC Producto " & sufijo
    ''' <summary>
    ''' mdi is set by Abrir, or directly in FacturarNota. AgregarConcepto and the tests click the
    ''' ribbon through it, so it must be set before they run.
    ''' </summary>
    Private mdi As frmMdi

    Public Sub New()
        ' The issuer has series F, income folio 7, credit folio 3 and 20 assigned stamps. The
        ' first invoice is therefore FACTURA_F8 and the first credit note from the issuer is
        ' NC_F4.
        Ejecutar("INSERT INTO EMISORES (EMPRESA,RFCEMISOR,CALLE,CP,PAIS,REGIMEN,EXPEDICION,SERIE,FOLIO_INGRESO,FOLIO_EGRESO,TIMBRES_ASIGNADOS,VIGENCIA) " &
                 "VALUES (@p0,@p1,'Reforma','64000','MEXICO','601 General de Ley','Monterrey','F','7','3',20,'31/12/2099')", empresa, rfcEmisor)
        ' Branch Norte has series S, folios 40 and 11, and 9 stamps. A branch credit note is
        ' therefore NC_S12, and 9 stamps is below the warning threshold of 10.
        Ejecutar("INSERT INTO SUCURSALES (NOMBRE,CALLE,CP,PAIS,EMISOR,SERIE,FOLIO_INGRESO,FOLIO_EGRESO,TIMBRES_ASIGNADOS) VALUES ('Norte','Hidalgo','66000','MEXICO',@p0,'S','40','11',9)", empresa)
        ' The customer starts with DESCUENTO '0'. TotalesConIva changes it to 10 for its own case.
        Ejecutar("INSERT INTO CUENTAS (NOMBRE,RFC,CALLE,CP,PAIS,EMAIL1,DESCUENTO,EMISOR) VALUES (@p0,'XAXX010101000','Juarez','01000','MEXICO','cliente@ejemplo.example','0',@p1)", clienteNombre, empresa)
        Ejecutar("INSERT INTO DIRECTORIO (NOMBRE,CLIENTE) VALUES (@p0,@p1)", persona, clienteNombre)
        Ejecutar("INSERT INTO CATALOGO (CODIGO,DESCRIPCION,PRECIOV) VALUES ('SKU9',@p0,12.50)", producto)
        ' The connector's available stamps are set to 50 here, and Dispose sets them back to 0.
        Profact.TimbraCFDI.Conector.TimbresDisponibles = 50
    End Sub

    ''' <summary>Logs in and opens NUEVA FACTURA (or NUEVA NC).</summary>
    Private Function Abrir(Optional notaCredito As Boolean = False) As frmFacturacion
        ' Each call logs in again and stores the main window in mdi, which the ribbon helpers use.
        mdi = IniciarSesion("admin", "admin")
        Clic(If(notaCredito, mdi.btnNuevaNc, mdi.btnNuevaFactura))
        Return MyProject.Forms.frmFacturacion
    End Function

    ''' <summary>
    ''' Unlike the Elegir in the other test class, this one neither asserts nor raises the event
    ''' again. Text that is not listed sets the index to -1, which clears the selection.
    ''' </summary>
    Private Sub Elegir(combo As ComboBox, texto As String)
        combo.SelectedIndex = combo.FindStringExact(texto)
    End Sub

    ''' <summary>Picks this test's issuer and customer (tabs 0 and 1).</summary>
    Private Sub ElegirEmisorYCliente(f As frmFacturacion)
        ' Tab 0 holds the issuer and tab 1 the receiver. The tab is switched before the receiver
        ' is picked.
        Elegir(f.cboNombre, empresa)
        f.tabFacturacion.SelectedIndex = 1
        Elegir(f.cboNombreReceptor, clienteNombre)
    End Sub

    ''' <summary>Adds one concept on tab 2 with AGREGAR ITEM.</summary>
    Private Sub AgregarConcepto(f As frmFacturacion, cantidad As String, descripcion As String, precio As String)
        ' The concept fields are filled on tab 2. AGREGAR ITEM is then clicked on the ribbon, so
        ' mdi must already hold the open window.
        f.tabFacturacion.SelectedIndex = 2
        f.txtCantidad.Text = cantidad
        f.cboUnidad.Text = "PIEZA"
        f.cboDescripcion.Text = descripcion
        f.txtPrecioUnitario.Text = precio
        Clic(mdi.btnAgregarItem)
    End Sub

    ''' <summary>A new invoice with issuer, customer and 2 × the price, left on tab 4.</summary>
    Private Function FacturaLista(Optional descripcion As String = "Servicio", Optional precio As String = "500") As frmFacturacion
        ' The default concept is 2 × 500 = 1000. With 16 % IVA that gives the 1,160.00 total that
        ' several tests expect.
        Dim f = Abrir()
        ElegirEmisorYCliente(f)
        AgregarConcepto(f, "2", descripcion, precio)
        f.tabFacturacion.SelectedIndex = 4
        Return f
    End Function

    Private Function Carpeta(nombre As String) As String
        ' The invoice's folder sits under Datos, then TALVEBEX, facturacion and the issuer's RFC,
        ' then the invoice name. The XML, PDF and QR image are looked for there.
        Return Path.Combine(Datos, "TALVEBEX", "facturacion", rfcEmisor, nombre)
    End Function

    Private Function Emisor(columna As String) As String
        ' The column name goes into the SQL text, while the RFC goes in as a parameter. The value
        ' comes back as text, so folio and stamp counts compare as strings.
        Return Consulta("SELECT " & columna & " FROM EMISORES WHERE RFCEMISOR = @p0", rfcEmisor).Rows(0)(0).ToString()
    End Function

    Private Function Cfdi(nombre As String) As XmlDocument
        Dim doc As New XmlDocument
        doc.Load(Path.Combine(Carpeta(nombre), nombre & ".xml"))
        Return doc
    End Function

    ''' <summary>The text drawn on a PDF's first page (its content stream).</summary>
    Private Function TextoPdf(archivo As String) As String
        Dim lector As New iTextSharp.text.pdf.PdfReader(archivo)
        ' The raw content stream of page 1 is decoded with code page 1252. Text drawn by the PDF
        ' appears as literal strings in parentheses, which is why the checks search for
        ' "($1,160.00)".
        TextoPdf = Encoding.GetEncoding(1252).GetString(lector.GetPageContent(1))
        lector.Close()
    End Function

    <Fact>
    Public Sub NuevaFacturaAbreListaConEmisorClienteYPersonas()
        ' The certificate's VIGENCIA is set to the last day of the current month, as dd/MM/yyyy.
        ' The expiry warning then counts the days left in the month; on day 10 of a 30-day month
        ' it reports 20.
        Ejecutar("UPDATE EMISORES SET VIGENCIA = @p0 WHERE RFCEMISOR = @p1", Format(New Date(Today.Year, Today.Month, Date.DaysInMonth(Today.Year, Today.Month)), "dd/MM/yyyy"), rfcEmisor)
        Dim f = Abrir()
        Assert.Equal(Consulta("SELECT RFCEMISOR FROM EMISORES WHERE EMPRESA = @p0", f.cboNombre.Text).Rows(0)(0), f.txtRfc.Text)
        Assert.Equal({"Cantidad", "Unidad", "Descripción", "P. Unitario", "Importe"}, f.dgvConceptos.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText))
        Assert.StartsWith("MXN", f.cboMoneda.Text)
        Assert.Equal("0", f.txtDescuento.Text)
        Assert.True(f.chkComplemento.Enabled)
        Assert.True(mdi.btnAbrirBorrador.Enabled)

        ElegirEmisorYCliente(f)
        Assert.Equal(rfcEmisor, f.txtRfc.Text)
        Assert.Equal("F", f.txtSerie.Text)
        ' Folio 8 is the issuer's FOLIO_INGRESO of 7 plus one.
        Assert.Equal("8", f.txtFolio.Text)
        Dim dias = DateDiff("d", Today, New Date(Today.Year, Today.Month, Date.DaysInMonth(Today.Year, Today.Month)))
        Assert.Contains("vencimiento | " & dias & " Dias para que caduque tu certificado (.cer)", Mensajes)
        Assert.Equal("XAXX010101000", f.txtRfcReceptor.Text)
        ' The customer's only contact becomes the one shown.
        Assert.Equal(persona, f.cboDirectorioPersonas.Text)
        f.btnNuevoCliente.PerformClick()
        ' The new-customer button opens frmCuentas as a child of the same main window.
        Assert.Same(mdi, MyProject.Forms.frmCuentas.MdiParent)

        f.tabFacturacion.SelectedIndex = 2
        Elegir(f.cboDescripcion, producto)
        Assert.Equal("SKU9", f.txtSku.Text)
        Assert.Equal("12.50", f.txtPrecioUnitario.Text)
    End Sub

    <Fact>
    Public Sub ConceptosSeAgreganYSeQuitanConTotalYPropina()
        Dim f = Abrir()
        ElegirEmisorYCliente(f)
        AgregarConcepto(f, "2", "Uno", "100")
        AgregarConcepto(f, "1", "Dos", "50")
        ' Two concepts give 2 × 100 + 1 × 50 = 250. Removing the first row leaves a subtotal of
        ' 50, and a total of 50 plus 16 % IVA = 58.
        Assert.Equal(250D, CDec(f.txtSubTotal.Text))
        f.dgvConceptos.Rows.RemoveAt(0)
        Assert.Equal(50D, CDec(f.txtSubTotal.Text))
        Assert.Equal(58D, CDec(f.txtImporte.Text))

        f.tabFacturacion.SelectedIndex = 4
        f.chkPropina.Checked = True
        ' Turning on the tip fills a default of 10 %. The total with tip is then 58 × 1.10 = 63.8.
        Assert.Equal("10", f.txtPropinaPor.Text)
        Assert.Equal(63.8, CDbl(f.txtTotalPropina.Text))
        f.btnAgregar.PerformClick()
        ' Agregar appends the tip amount, 58 × 0.10 = 5.80, to the comment.
        Assert.Contains("Propina:$5.80", f.txtComentario.Text)
    End Sub

    <Fact>
    Public Sub VizualizarEscribeLaVistaPreviaSinTimbrar()
        Dim f = FacturaLista()
        ' ISR withholding is turned on, previewed, turned off and previewed again. The PDF checked
        ' is the second one, so its total must be the plain 1000 + 160 IVA.
        f.chkIsrRetenido.Checked = True
        Clic(mdi.btnVizualizar)
        f.chkIsrRetenido.Checked = False
        Clic(mdi.btnVizualizar)
        Dim pdf = Path.Combine(Carpeta("FACTURA_F8"), "FACTURA_F8VistaPrevia.pdf")
        Assert.True(File.Exists(pdf))
        Assert.Contains("Aviso | PDF generado correctamente", Mensajes)
        Assert.Contains("($1,160.00)", TextoPdf(pdf))
        ' A preview leaves the folio at 7 and writes no FACTURACION row.
        Assert.Equal("7", Emisor("FOLIO_INGRESO"))
        Assert.Equal(0, Consulta("SELECT * FROM FACTURACION WHERE RFC = @p0", rfcEmisor).Rows.Count)

        ' With 17 rows, the last at y 156, the totals and the tax regime stay above the footer.
        For vez = 1 To 16
            ' Sixteen added rows plus the first concept make 17 rows in all.
            AgregarConcepto(f, "1", "Servicio", "10")
        Next
        Clic(mdi.btnVizualizar)
        ' The pattern captures the y of each Tm text matrix that is followed by a string, skipping
        ' strings that start with "Este" or "EL REG". The smallest y is the lowest of the checked
        ' texts.
        Dim alturas = RegularExpressions.Regex.Matches(Programa.TextoPdf(pdf), "(-?[\d.]+) Tm\n\((?!Este|EL REG)").Cast(Of RegularExpressions.Match).Select(Function(m) CDbl(m.Groups(1).Value))
        Assert.True(alturas.Min() > 30, "y " & alturas.Min())
    End Sub

    <Fact>
    Public Sub GenerarTimbraGuardaCuentaYAbreElCorreo()
        ' The & checks XML escaping. 2 × 500.25 = 1000.50, plus 16 % IVA of 160.08, gives the
        ' stored total of 1,160.58.
        FacturaLista("Tornillos & Tuercas", "500.25")
        Clic(mdi.btnGenerar)
        Dim carpeta = Me.Carpeta("FACTURA_F8")
        Assert.True(File.Exists(Path.Combine(carpeta, "codigo.jpg")))
        Assert.True(File.Exists(Path.Combine(carpeta, "FACTURA_F8.pdf")))
        Dim cfdi = Me.Cfdi("FACTURA_F8")
        ' The description is stored with a leading space.
        Assert.Equal(" Tornillos & Tuercas", cfdi.GetElementsByTagName("cfdi:Concepto")(0).Attributes("descripcion").Value)
        ' With no customer discount, the root element has no descuento attribute.
        Assert.False(cfdi.DocumentElement.HasAttribute("descuento"))
        Dim uuid = cfdi.GetElementsByTagName("tfd:TimbreFiscalDigital")(0).Attributes("UUID").Value
        Dim fila = Consulta("SELECT * FROM FACTURACION WHERE RFC = @p0", rfcEmisor).Rows.Cast(Of DataRow).Single()
        Assert.Equal({"FACTURA_F8", "ACTIVA", uuid, clienteNombre, persona, "$1,160.58"}, {fila("FACTURA"), fila("ESTADO"), fila("UUDI"), fila("CLIENTE"), fila("PERSONA"), fila("TOTAL")})
        ' Stamping moves the income folio to 8 and takes one stamp, from 20 to 19.
        Assert.Equal("8", Emisor("FOLIO_INGRESO"))
        Assert.Equal("19", Emisor("TIMBRES_ASIGNADOS"))
        Dim correo = Application.OpenForms.OfType(Of frmEmail).Single()
        ' The mail form opens addressed to the customer's EMAIL1 and carries the issuer's RFC.
        Assert.Equal({"cliente@ejemplo.example", rfcEmisor}, {correo.txtPara.Text, correo.txtEmisor.Text})

        ' A quantity edited to text in the next invoice stops its stamping: nothing is stamped anew.
        correo.Close()
        MyProject.Forms.frmFacturacion.Close()
        Dim f = Abrir()
        ElegirEmisorYCliente(f)
        AgregarConcepto(f, "1", "Otro", "10")
        ' The quantity cell is set to text after the row was added, so Generar meets a quantity
        ' that is not a number.
        f.dgvConceptos.Rows(0).Cells(0).Value = "uno"
        f.tabFacturacion.SelectedIndex = 4
        Clic(mdi.btnGenerar)
        ' No F9 XML is written and the folio stays at 8, so the failed attempt used up nothing.
        Assert.False(File.Exists(Path.Combine(Me.Carpeta("FACTURA_F9"), "FACTURA_F9.xml")))
        Assert.Equal("8", Emisor("FOLIO_INGRESO"))
    End Sub

    <Fact>
    Public Sub NotaDeCreditoDeSucursalTimbraConLosContadoresDeLaSucursal()
        ' The support mail goes to a port where nothing listens, and its error is answered.
        Ejecutar("UPDATE EMISORES SET EMAIL = 'facturas@emisor.example', HOST = '127.0.0.1', PORT = '1' WHERE RFCEMISOR = @p0", rfcEmisor)
        ' Abrir with notaCredito clicks NUEVA NC, so the comprobante type is egreso and the credit
        ' folio is used.
        Dim f = Abrir(notaCredito:=True)
        Elegir(f.cboNombre, empresa)
        f.chkSucursal.Checked = True
        ' Checking chkSucursal leaves chkMatriz cleared.
        Assert.False(f.chkMatriz.Checked)
        Elegir(f.cboExpedicionSucursal, "Norte")
        ' The branch gives series S and credit folio 11 + 1 = 12, and its name fills the place of
        ' issue.
        Assert.Equal({"S", "12", "Norte"}, {f.txtSerie.Text, f.txtFolio.Text, f.txtExpedicionSucursal.Text})
        f.tabFacturacion.SelectedIndex = 1
        Elegir(f.cboNombreReceptor, clienteNombre)
        AgregarConcepto(f, "1", "Devolucion", "100")
        f.tabFacturacion.SelectedIndex = 4
        ' The branch's 9 stamps are under the warning's 10: Yes mails support and opens the purchase page.
        Assert.Contains("http://www.proveedor-timbres.example/timbres.php", Abiertos(Sub() Clic(mdi.btnGenerar)))
        ' The file name NC_S12 is built from the branch's series and folio.
        Dim raiz = Cfdi("NC_S12").DocumentElement
        Assert.Equal("egreso", raiz.GetAttribute("tipoDeComprobante"))
        Assert.Equal("Norte", raiz.GetAttribute("LugarExpedicion"))
        Assert.Equal("Hidalgo", raiz.GetElementsByTagName("cfdi:ExpedidoEn")(0).Attributes("calle").Value)
        Dim sucursal = Consulta("SELECT FOLIO_EGRESO, TIMBRES_ASIGNADOS FROM SUCURSALES WHERE EMISOR = @p0", empresa).Rows(0)
        ' The branch's credit folio is now 12 and its stamps went from 9 to 8.
        Assert.Equal({"12", "8"}, {sucursal(0).ToString(), sucursal(1).ToString()})
        ' The issuer's own counters stay at 3 and 20, because a branch invoice uses the branch's
        ' counters.
        Assert.Equal({"3", "20"}, {Emisor("FOLIO_EGRESO"), Emisor("TIMBRES_ASIGNADOS")})
    End Sub

    <Fact>
    Public Sub BorradorSeGuardaYSeVuelveAAbrir()
        Dim f = FacturaLista()
        f.txtComentario.Text = "Pendiente"
        f.chkIsrRetenido.Checked = True
        ' The extras cost 0, so the subtotal stays at 1000.
        For k = 1 To 11 ' twelve concepts in all
            AgregarConcepto(f, "1", "Extra", "0")
        Next
        f.tabFacturacion.SelectedIndex = 4
        Clic(mdi.btnBorrador)
        ' The draft file is named Borrador_ followed by the customer name, an underscore and a
        ' suffix. Single requires exactly one such file for this run's unique customer.
        Dim borrador = Directory.GetFiles(Path.Combine(Datos, "TALVEBEX", "Borradores"), "Borrador_" & clienteNombre & "_*.xml").Single()
        Cerrar()

        f = Abrir()
        ' ruta and NomArchivo are set from the draft's path before extraerXml_Borrador loads it.
        ruta = Path.GetDirectoryName(borrador)
        NomArchivo = Path.GetFileNameWithoutExtension(borrador)
        f.extraerXml_Borrador(borrador)
        f.tabFacturacion.SelectedIndex = 1
        ' All twelve concepts come back from the draft.
        Assert.Equal(12, f.dgvConceptos.RowCount)
        Assert.Equal({"2", "PIEZA", " Servicio", "$500.00", "$1,000.00"}, f.dgvConceptos.Rows(0).Cells.Cast(Of DataGridViewCell).Select(Function(c) c.Value.ToString()))
        Assert.Equal({empresa, rfcEmisor, clienteNombre, "XAXX010101000", "Pendiente", "ingreso"}, {f.cboNombre.Text, f.txtRfc.Text, f.cboNombreReceptor.Text, f.txtRfcReceptor.Text, f.txtComentario.Text, f.cboTipoComprobante.Text})
        Assert.True(f.chkIsrRetenido.Checked)
        ' 1000 + 160 IVA − 100 ISR withheld at 10 % = 1060, so both the concepts and the ISR box
        ' were restored.
        Assert.Equal(1060D, CDec(f.txtImporte.Text))
        f.tabFacturacion.SelectedIndex = 4
        Clic(mdi.btnGenerar)
        ' Stamping the reloaded draft still takes folio 8 and writes the customer's RFC in the
        ' receiver element.
        Assert.Equal("XAXX010101000", Cfdi("FACTURA_F8").GetElementsByTagName("cfdi:Receptor")(0).Attributes("rfc").Value)
    End Sub

    <Fact>
    Public Sub ComplementoIneSeTimbraEnElXml()
        Dim f = FacturaLista()
        f.tabFacturacion.SelectedIndex = 3
        f.chkComplemento.Checked = True
        ' The complement type is chosen by its index in the list. Picking it builds the
        ' complement's fields in pnlControles, named "1", "2" and so on.
        f.cboTipoComplemento.SelectedIndex = 22
        ' campo looks up a generated field by its numeric name.
        Dim campo = Function(n As Integer) f.pnlControles.Controls(n.ToString())
        ' Ordinario opens the committee list, and the committee picked there stays.
        CType(campo(1), ComboBox).SelectedIndex = 0
        CType(campo(2), ComboBox).SelectedIndex = 0
        Assert.Equal("Ejecutivo Nacional", campo(2).Text)
        CType(campo(1), ComboBox).SelectedIndex = 1
        ' The entity is picked by list position, and the XML check below expects index 13 to give
        ' JAL.
        CType(campo(4), ComboBox).SelectedIndex = 13
        CType(campo(5), ComboBox).SelectedIndex = 0
        campo(6).Text = "123456"
        Clic(mdi.btnAgregar)
        Assert.Equal(1, f.dgvComplementos.RowCount)
        f.tabFacturacion.SelectedIndex = 4
        Clic(mdi.btnGenerar)
        ' The INE element is found by local name and namespace, so its prefix does not matter.
        Dim ine = CType(Cfdi("FACTURA_F8").GetElementsByTagName("INE", "http://www.sat.gob.mx/ine")(0), XmlElement)
        Assert.Equal("Precampaña", ine.GetAttribute("TipoProceso"))
        Dim entidad = CType(ine.FirstChild, XmlElement)
        Assert.Equal({"JAL", "Local", "123456"}, {entidad.GetAttribute("ClaveEntidad"), entidad.GetAttribute("Ambito"), CType(entidad.FirstChild, XmlElement).GetAttribute("IdContabilidad")})
    End Sub

    <Fact>
    Public Sub FacturarNotaCargaLasLineasDeLaNotaEnLosConceptos()
        ' A random four-digit folio keeps this run's note lines apart from other notes.
        Dim folio = New Random().Next(1000, 9999)
        ' The three lines are Tornillo twice, 2 + 1 = 3 at 1.50 = 4.5, and Tuerca, 3 at 0.75 =
        ' 2.25. The subtotal is 6.75.
        For Each linea In {({"2", "Tornillo", "1.50"}), ({"3", "Tuerca", "0.75"}), ({"1", "Tornillo", "1.50"})}
            Ejecutar("INSERT INTO MOV_ALMACEN (TIPO,CANTIDAD,DESCRIPCION,PRODUCTO,PRECIO,PRECIO_VENTA,FECHA,USUARIO,FOLIO,UNIDAD,COD_BARRAS) VALUES ('SALIDA',@p0,'Punto de Venta',@p1,'',@p2,'02/01/1999',@p3,@p4,'PIEZA','')",
                     linea(0), linea(1), linea(2), "FAC" & sufijo, folio.ToString())
        Next
        mdi = IniciarSesion("admin", "admin")
        Clic(mdi.btnFacturarNota)
        Dim f = MyProject.Forms.frmFacturacion
        ' FACTURAR NOTA leaves the wizard on the concepts tab.
        Assert.Equal(2, f.tabFacturacion.SelectedIndex)
        ' The modal note dialog was answered; its own Agregar click reads the barcode.
        Dim nota = MyProject.Forms.frmFacturarNota
        nota.txtCode_Barras.Text = "123"
        Clic(nota.btnAgregar)
        ' The bad barcode "123" gives exactly one message, an error.
        Assert.StartsWith("Error | Error", Mensajes.Single())
        ' The valid barcode is the FECHA digits of the movements followed by their FOLIO.
        nota.txtCode_Barras.Text = "02011999" & folio
        Clic(nota.btnAgregar)
        Assert.Contains("Aviso | Nota Agregada", Mensajes)
        ' Lines with the same description are merged: quantity, description and amount are read
        ' from cells 0, 2 and 4.
        Assert.Equal({"3 Tornillo 4.5", "3 Tuerca 2.25"}, f.dgvConceptos.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value & " " & r.Cells(2).Value & " " & r.Cells(4).Value))
        Assert.Equal(6.75D, CDec(f.txtSubTotal.Text))

        Elegir(f.cboNombre, empresa)
        ' Picking the issuer after loading the note gives an ingreso with folio 7 + 1.
        Assert.Equal({"ingreso", "8"}, {f.cboTipoComprobante.Text, f.txtFolio.Text})
    End Sub

    <Fact>
    Public Sub AddendaConservaElTimbre()
        FacturaLista()
        Clic(mdi.btnGenerar)
        ' The XML path is kept so it can be typed into the addenda form after the file dialog was
        ' cancelled.
        Dim xml = Path.Combine(Carpeta("FACTURA_F8"), "FACTURA_F8.xml")
        Clic(mdi.btnAddendas)
        Dim a = MyProject.Forms.frmAddenda
        a.cboCliente.SelectedIndex = 0
        Clic(a.btnExaminar)
        ' The file dialog was answered with Cancel; the chosen file goes in as btnExaminar_Click puts it.
        a.txtAddenda.Text = xml
        ruta = Path.GetDirectoryName(xml)
        NomArchivo = Path.GetFileNameWithoutExtension(xml)
        extraerXml_QuariVo()
        a.Controles_QuariVo()
        For Each n In {1, 2, 4, 5}
            a.pnlControles.Controls(n.ToString()).Text = "dato" & n
        Next
        a.pnlControles.Controls("6").Text = "999.00"
        Clic(mdi.btnGenerarAddendas)
        ' Only the last message is compared, so messages from the stamping step do not matter.
        Assert.Equal({"ADDENDA | XML Modificada"}, Mensajes.Skip(Mensajes.Count - 1))

        Dim doc As New XmlDocument
        doc.Load(Path.Combine(ruta, "FACTURA_F8_addenda.xml"))
        Dim ns As New XmlNamespaceManager(doc.NameTable)
        ns.AddNamespace("cfdi", "http://www.sat.gob.mx/cfd/3")
        ns.AddNamespace("tfd", "http://www.sat.gob.mx/TimbreFiscalDigital")
        ' The UUID in the addenda file matches the stamped XML, so the added addenda leaves the
        ' stamp in place.
        Assert.Equal(Cfdi("FACTURA_F8").SelectSingleNode("//tfd:TimbreFiscalDigital/@UUID", ns).Value, doc.SelectSingleNode("/cfdi:Comprobante/cfdi:Complemento/tfd:TimbreFiscalDigital/@UUID", ns).Value)
        Dim pedido = CType(doc.SelectSingleNode("/cfdi:Comprobante/cfdi:Addenda/RequestCFD", ns), XmlElement)
        ' Field 1 fills mailProveedor and field 5 fills oc. The test expects oru to be "8", the
        ' invoice's folio.
        Assert.Equal({"facturas@cliente.example", "dato1", "8", "dato5"}, {pedido.GetAttribute("mailInterno"), pedido.GetAttribute("mailProveedor"), pedido.GetAttribute("oru"), pedido.GetAttribute("oc")})
        Assert.Equal("999.00", pedido.SelectSingleNode("Total/Total/@Importe").Value)
        Assert.Equal(" Servicio", pedido.SelectSingleNode("Items/Item/@Descripcion").Value)
    End Sub

    <Fact>
    Public Sub TotalesConIvaIepsRetencionesYDescuento()
        ' The customer discount of 10 % is read when the customer is picked inside FacturaLista.
        Ejecutar("UPDATE CUENTAS SET DESCUENTO = '10' WHERE NOMBRE = @p0", clienteNombre)
        Dim f = FacturaLista()
        f.chkIeps.Checked = True
        f.txtIepsPorsentaje.Text = "8"
        f.chkIvaRetenido.Checked = True
        f.chkIsrRetenido.Checked = True
        ' 1000 less 10 % = 900; IVA 144, IEPS 72, IVA withheld 96, ISR withheld 90.
        Assert.Equal({100D, 216D, 186D, 930D}, {CDec(f.txtDescuentos.Text), CDec(f.txtImpuestos.Text), CDec(f.txtRetenciones.Text), CDec(f.txtImporte.Text)})
        f.cboMotivoDescuento.SelectedIndex = 1
        Clic(mdi.btnGenerar)
        Dim raiz = Cfdi("FACTURA_F8").DocumentElement
        ' The total is 900 + 216 in taxes − 186 withheld = 930.
        Assert.Equal({1000D, 100D, 930D}, {"subTotal", "descuento", "total"}.Select(Function(a) CDec(raiz.GetAttribute(a))))
        Assert.Equal("$930.00", Consulta("SELECT TOTAL FROM FACTURACION WHERE RFC = @p0", rfcEmisor).Rows(0)(0))
        Dim pdf = TextoPdf(Path.Combine(Carpeta("FACTURA_F8"), "FACTURA_F8.pdf"))
        Assert.Contains("($900.00)", pdf)
        Assert.Contains("($930.00)", pdf)

        ' The next wizard withholds only what its boxes show: 100 less 10 % plus IVA.
        f.Close()
        Clic(mdi.btnNuevaNc)
        f = MyProject.Forms.frmFacturacion
        ElegirEmisorYCliente(f)
        AgregarConcepto(f, "1", "Devolucion", "100")
        f.tabFacturacion.SelectedIndex = 4
        Clic(mdi.btnGenerar)
        ' The credit folio is 3 + 1, so NC_F4. The total is 100 − 10 % = 90, plus 16 % IVA of
        ' 14.4, giving 104.4.
        Assert.Equal(104.4D, CDec(Cfdi("NC_F4").DocumentElement.GetAttribute("total")))
        Assert.Equal("$104.40", Consulta("SELECT TOTAL FROM FACTURACION WHERE FACTURA = 'NC_F4' AND RFC = @p0", rfcEmisor).Rows(0)(0))
    End Sub

    <Fact>
    Public Sub LosBotonesRehusanLoQueFalta()
        ' With 0 issuer stamps, Generar from the issuer is refused, while the branch still has 9
        ' stamps.
        Ejecutar("UPDATE EMISORES SET TIMBRES_ASIGNADOS = 0 WHERE RFCEMISOR = @p0", rfcEmisor)
        Dim f = Abrir()
        f.cboNombre.SelectedIndex = -1
        ' The messages are cleared after opening, so the final check compares only the six
        ' refusals in order.
        Mensajes.Clear()
        f.tabFacturacion.SelectedIndex = 2
        Clic(mdi.btnAgregarItem)
        f.tabFacturacion.SelectedIndex = 4
        ' Each Vizualizar or Generar click below adds one refusal, matching the six messages in
        ' order.
        Clic(mdi.btnVizualizar)
        Elegir(f.cboNombre, empresa)
        Clic(mdi.btnVizualizar)
        ' With the issuer picked but no customer, Generar answers with the stamps message.
        Clic(mdi.btnGenerar)
        f.tabFacturacion.SelectedIndex = 1
        Elegir(f.cboNombreReceptor, clienteNombre)
        f.tabFacturacion.SelectedIndex = 4
        Clic(mdi.btnVizualizar)
        ' The branch still has stamps; the complement box is checked but no complement was added.
        f.chkSucursal.Checked = True
        Elegir(f.cboExpedicionSucursal, "Norte")
        AgregarConcepto(f, "1", "Pieza", "10")
        f.chkComplemento.Checked = True
        f.tabFacturacion.SelectedIndex = 4
        ' With the branch's stamps in use and a complement box checked but no complement added,
        ' Generar refuses with the complement error.
        Clic(mdi.btnGenerar)
        Assert.Equal({"Error | Ilena todos los campo", "Aviso | Selecciona un Emisor", "Aviso | Selecciona un Cliente", "Aviso | No cuentas con timbres asignados, favor de aquirir mas",
                      "Aviso | Agrega un Concepto", "Error | Agrega el Complemento en el Menu ADDENDA y Complementos, o Deshabilitalo en la pestaña de Complementos"}, Mensajes)
        ' No folder exists for the issuer, so none of the refused actions wrote a file.
        Assert.False(Directory.Exists(Path.Combine(Datos, "TALVEBEX", "facturacion", rfcEmisor)))
    End Sub

    ''' <summary>
    ''' The rows are deleted by this instance's suffix-based names, and the connector's stamps are
    ''' set back to 0.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Cerrar()
        Ejecutar("DELETE FROM FACTURACION WHERE RFC = @p0", rfcEmisor)
        Ejecutar("DELETE FROM DIRECTORIO WHERE CLIENTE = @p0", clienteNombre)
        Ejecutar("DELETE FROM CUENTAS WHERE EMISOR = @p0", empresa)
        Ejecutar("DELETE FROM SUCURSALES WHERE EMISOR = @p0", empresa)
        Ejecutar("DELETE FROM EMISORES WHERE RFCEMISOR = @p0", rfcEmisor)
        Ejecutar("DELETE FROM CATALOGO WHERE DESCRIPCION = @p0", producto)
        Ejecutar("DELETE FROM MOV_ALMACEN WHERE USUARIO = @p0", "FAC" & sufijo)
        Profact.TimbraCFDI.Conector.TimbresDisponibles = 0
    End Sub
End Class
