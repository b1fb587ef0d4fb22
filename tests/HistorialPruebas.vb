Imports System.IO
Imports System.Reflection
Imports System.Text
Imports Facturacion.My
Imports Profact.TimbraCFDI
Imports Profact.TimbraCFDI33

''' <summary>
''' History (search, cancel, PDF, XML download) and e-mail (one document, mass mail). Each test
''' puts its own issuer (with a logo and the SMTP settings of its own listener) and customer.
''' </summary>
Public Class HistorialPruebas
    Implements IDisposable

    ' Names of this test's own: the database is shared, FACTURA names a document by serie and folio.
    Private ReadOnly Marca As String = "H" & Guid.NewGuid().ToString("N").Substring(0, 3).ToUpper()
    ''' <summary>
    ''' Field initializers run in declaration order, so Marca must stay above the names built from
    ''' it. For example, a GUID starting "a1b" gives Marca "HA1B" and RfcEmisor "HA1B010101AAA".
    ''' Dispose deletes rows and folders by these names, so each instance removes only its own data.
    ''' </summary>
    Private ReadOnly Emisor As String = "PRUEBA9 EMISOR " & Marca
    Private ReadOnly RfcEmisor As String = Marca & "010101AAA"
    Private ReadOnly Cliente As String = "PRUEBA9 CLIENTE " & Marca
    ''' <summary>
    ''' The listener starts when the instance is created, so its port is known before the
    ''' constructor stores it in the issuer's PORT column.
    ''' </summary>
    Private ReadOnly Smtp As New ServidorSmtp()
    ''' <summary>
    ''' This path is stored in the issuer's LOGO column, and the constructor writes an image file
    ''' there.
    ''' </summary>
    Private ReadOnly Logo As String = Path.Combine(Datos, "logo9.png")

    Public Sub New()
        Iniciar()
        ' A blank 8 x 8 bitmap is enough for a real image file to exist at the LOGO path.
        Using imagen As New Drawing.Bitmap(8, 8)
            imagen.Save(Logo)
        End Using
        Ejecutar("INSERT INTO EMISORES (EMPRESA, RFCEMISOR, CALLE, ESTADO, PAIS, CP, REGIMEN, EXPEDICION, SERIE, TIMBRES_ASIGNADOS, VIGENCIA, LOGO, EMAIL, HOST, PORT) " &
                 "VALUES (@p0, @p1, 'EMISORA 1', 'NUEVO LEON', 'MEXICO', '64000', '601 General de Ley', '64000', @p4, 50, '01/01/2030', @p2, 'emisor@prueba9.example', '127.0.0.1', @p3)",
                 Emisor, RfcEmisor, Logo, Smtp.Puerto, Marca)
        ' Both EMAIL1 and EMAIL2 are set, so the sent invoice is expected to reach two RCPT
        ' recipients. EMISOR links the account to this issuer by name.
        Ejecutar("INSERT INTO CUENTAS (NOMBRE, RFC, CALLE, PAIS, EMAIL1, EMAIL2, EMISOR) VALUES (@p0, 'XEXX010101000', 'CLIENTA 2', 'MEXICO', 'uno@cliente9.example', 'dos@cliente9.example', @p1)", Cliente, Emisor)
    End Sub

    ''' <summary>Stamps an invoice of 2 x 100 through the invoice wizard and GENERAR; frmEmail opens after it.</summary>
    Private Function Timbrar(mdi As frmMdi) As String
        Clic(mdi.btnNuevaFactura)
        ' The wizard's tabs are switched in order 1, 2, 4 before the fields of each are filled.
        Dim f = MyProject.Forms.frmFacturacion
        f.cboNombre.Text = Emisor
        f.chkMatriz.Checked = True
        f.tabFacturacion.SelectedIndex = 1
        f.cboNombreReceptor.Text = Cliente
        f.tabFacturacion.SelectedIndex = 2
        f.txtCantidad.Text = "2"
        f.cboUnidad.Text = "PIEZA"
        f.cboDescripcion.Text = "ARTICULO NUEVE"
        f.txtPrecioUnitario.Text = "100"
        Clic(mdi.btnAgregarItem)
        f.tabFacturacion.SelectedIndex = 4
        f.cboFormaPago.SelectedIndex = 0
        f.cboMetodoPago.SelectedIndex = 0
        f.cboMoneda.Text = "MXN Peso mexicano"
        Clic(mdi.btnGenerar)
        ' Recorded messages read "caption | text", so only the ending of the text is matched.
        Assert.Contains(Mensajes, Function(m) m.EndsWith("| CFDI generado correctamente"))
        ' The name GENERAR gave the document is the key used for its folder and its history row.
        Return modFacturacion.factura
    End Function

    ''' <summary>
    ''' A cancelled payroll receipt as the payroll wizard keeps it (that wizard is being finished
    ''' elsewhere): stamped by the stamping stand-in, its XML under TALVEBEX\Nomina and its row.
    ''' </summary>
    Private Function TimbrarRecibo() As String
        ' Taxed pay of 5000 less an ISR deduction of 600 gives the total of 4400 set below. The
        ' PDF must show that total as "$4,400.00", and the dates as "Periodo:
        ' 2017-01-01-2017-01-15".
        Dim nomina As New Nomina With {.FechaPago = Today, .FechaInicialPago = #1/1/2017#, .FechaFinalPago = #1/15/2017#, .NumDiasPagados = 15,
            .Percepciones = New NominaPercepciones With {.Percepcion = {New NominaPercepcionesPercepcion With {.TipoPercepcion = "001", .Clave = "001", .Concepto = "Sueldos nueve", .ImporteGravado = 5000}}},
            .Deducciones = New NominaDeducciones With {.TotalImpuestosRetenidos = 600, .TotalImpuestosRetenidosSpecified = True,
                .Deduccion = {New NominaDeduccionesDeduccion With {.TipoDeduccion = "002", .Clave = "002", .Concepto = "ISR nueve", .Importe = 600}}}}
        ' Registering the nomina12 prefix makes the serialized complement use that prefix and
        ' namespace.
        Dim espacios As New Xml.Serialization.XmlSerializerNamespaces()
        espacios.Add("nomina12", "http://www.sat.gob.mx/nomina12")
        Dim complemento As New Xml.XmlDocument()
        ' Complemento.Any takes XmlElement values, so the serialized text is loaded and its root
        ' element is used.
        complemento.LoadXml(XMLUtilerias.SerializaObjeto(nomina, GetType(Nomina), espacios))
        ' Serie Marca and folio "7" match the row name "Recibo Nomina_" & Marca & "7". The PDF
        ' title is expected as "Recibo de Nomina_" & Marca & " 7".
        Dim recibo As New Comprobante With {.serie = Marca, .folio = "7", .fecha = Now, .formaDePago = "PAGO EN UNA SOLA EXHIBICION", .metodoDePago = "NA",
            .subTotal = 5000, .descuento = 600, .descuentoSpecified = True, .total = 4400, .Moneda = "MXN", .tipoDeComprobante = ComprobanteTipoDeComprobante.egreso,
            .Emisor = New ComprobanteEmisor With {.rfc = RfcEmisor, .nombre = Emisor, .RegimenFiscal = {New ComprobanteEmisorRegimenFiscal With {.Regimen = "601"}}},
            .Receptor = New ComprobanteReceptor With {.rfc = "PEPJ800101AB1", .nombre = "PRUEBA9 EMPLEADO"},
            .Conceptos = {New ComprobanteConcepto With {.cantidad = 1, .unidad = "ACT", .descripcion = "Pago de nómina", .valorUnitario = 5000, .importe = 5000}},
            .Complemento = New ComprobanteComplemento With {.Any = {complemento.DocumentElement}}}
        ' The stamp gives the XML that is saved, plus FolioUUID and No_Certificado for the row.
        Dim timbre = New Conector(False).TimbraCFDI(recibo)
        Dim nombre = "Recibo Nomina_" & Marca & "7"
        ' The folder must exist before GuardaXml writes into it.
        Directory.CreateDirectory(Carpeta(nombre, "Nomina"))
        timbre.GuardaXml(Carpeta(nombre, "Nomina"), nombre & ".xml")
        ' The row gets today's date in dd/MM/yyyy form so that Historial's default month and year
        ' find it. Its CANCELADO state is why the receipt test also expects a CANCELACION.pdf.
        Ejecutar("INSERT INTO FACTURACION (CLIENTE, RFC, FACTURA, ESTADO, UUDI, FECHA, NOCSD, SUBTOTAL) VALUES ('PRUEBA9 EMPLEADO', @p0, @p1, 'CANCELADO', @p2, @p3, @p4, '$5,000.00')",
                 RfcEmisor, nombre, timbre.FolioUUID, Format(Now, "dd/MM/yyyy"), timbre.No_Certificado)
        Return nombre
    End Function

    ''' <summary>Opens HISTORIAL, searches the month and year given and clicks the document's row.</summary>
    Private Function Historial(mdi As frmMdi, factura As String, Optional mes As Integer = 0, Optional año As Integer = 0) As frmHistorial
        Clic(mdi.btnHistorial)
        Dim h = MyProject.Forms.frmHistorial
        ' The month list is zero-based, so mes 1 selects index 0. A zero for mes or año means the
        ' current month or year.
        h.cboMes.SelectedIndex = If(mes = 0, Now.Month, mes) - 1
        h.cboAño.Text = If(año = 0, Now.Year, año)
        h.btnBuscar.PerformClick()
        ' Column 3 holds the document name. If the search did not return the document, First
        ' throws and the test fails here.
        Dim fila = h.dgvHistorial.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(3).Value = factura)
        h.dgvHistorial.CurrentCell = fila.Cells(3)
        ' OnCellClick is not public, so it is invoked by reflection to raise CellClick as a user's
        ' click would. CurrentCell is set first so the current row matches the event's row.
        h.dgvHistorial.GetType().GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(h.dgvHistorial, {New DataGridViewCellEventArgs(3, fila.Index)})
        Return h
    End Function

    Private Function Carpeta(factura As String, Optional tipo As String = "facturacion") As String
        ' For example, Carpeta("Recibo Nomina_HA1B7", "Nomina") gives
        ' Datos\TALVEBEX\Nomina\HA1B010101AAA\Recibo Nomina_HA1B7.
        Return Path.Combine(Datos, "TALVEBEX", tipo, RfcEmisor, factura)
    End Function

    ''' <summary>The text the PDF's first page draws (its content stream).</summary>
    Private Shared Function TextoPdf(archivo As String) As String
        Dim lector As New iTextSharp.text.pdf.PdfReader(archivo)
        ' The content stream is raw bytes. Decoding them as code page 1252 keeps text operands
        ' such as "(CANCELADO)" searchable, which is why the checks look for parenthesized
        ' strings. Only page 1 is read.
        Dim texto = Encoding.GetEncoding(1252).GetString(lector.GetPageContent(1))
        ' The reader is closed before returning so the PDF is not left open.
        lector.Close()
        Return texto
    End Function

    ''' <summary>Waits up to 10 s for a message box (shown by frmEmail's worker) that starts with texto.</summary>
    Private Shared Sub EsperarMensaje(texto As String)
        Dim limite = Now.AddSeconds(10)
        ' frmEmail's worker reports from another thread, so the list is polled every 100 ms. After
        ' 10 s the loop ends and the assertion below fails.
        Do Until Mensajes.Exists(Function(m) m.StartsWith(texto)) OrElse Now > limite
            Esperar(100)
        Loop
        Assert.Contains(Mensajes, Function(m) m.StartsWith(texto))
    End Sub

    <Fact>
    Public Sub BuscarDevuelveSoloElMesElegido()
        ' January, November and December rows. FACTURA is Marca plus the date, so each name is
        ' distinct.
        For Each fecha In {"15/01/2017", "15/11/2017", "01/12/2017"}
            Ejecutar("INSERT INTO FACTURACION (CLIENTE, RFC, FACTURA, ESTADO, FECHA) VALUES (@p0, @p1, @p2, 'ACTIVA', @p3)", Cliente, RfcEmisor, Marca & fecha, fecha)
        Next
        Dim h = Historial(IniciarSesion("admin", "admin"), Marca & "15/01/2017", 1, 2017)
        ' The database is shared, so only rows whose column 2 holds this issuer's RFC are
        ' compared.
        Dim mias = h.dgvHistorial.Rows.Cast(Of DataGridViewRow).Where(Function(r) r.Cells(2).Value = RfcEmisor)
        ' Column 6 is the date, and the January 2017 search must return only the January row.
        Assert.Equal({"15/01/2017"}, mias.Select(Function(r) r.Cells(6).Value.ToString()))
        ' Clicking the row stores the issuer's RFC and enables cancelling.
        Assert.Equal(RfcEmisor, modFacturacion.rfc)
        Assert.True(MyProject.Forms.frmMdi.btnCancelarFactura.Enabled)
    End Sub

    <Fact>
    Public Sub CancelarUnaFacturaLaMarcaYEscribeSuAcuseUnaSolaVez()
        Dim mdi = IniciarSesion("admin", "admin")
        Dim factura = Timbrar(mdi)
        Historial(mdi, factura)
        Clic(mdi.btnCancelarFactura)
        ' This issuer has stamped only one invoice, so Rows(0) is that invoice.
        Dim fila = Consulta("SELECT ESTADO, FEC_CANCELACION FROM FACTURACION WHERE RFC = @p0", RfcEmisor).Rows(0)
        Assert.Equal({"CANCELADO", Format(Now, "dd/MM/yyyy")}, {fila(0), fila(1)})
        Dim acuse = Path.Combine(Carpeta(factura), factura & "CANCELACION.pdf")
        Assert.Contains("(CANCELADO)", TextoPdf(acuse))
        ' The write time is kept to prove that the second cancel does not rewrite the acuse.
        Dim escrito = File.GetLastWriteTimeUtc(acuse)

        ' Cleared so that the next check sees only the second cancel's message.
        Mensajes.Clear()
        Clic(mdi.btnCancelarFactura)
        Assert.Contains(Mensajes, Function(m) m.Contains("ya estaba cancelado"))
        Assert.Equal(escrito, File.GetLastWriteTimeUtc(acuse))
        Assert.Equal("CANCELADO", Consulta("SELECT ESTADO FROM FACTURACION WHERE RFC = @p0", RfcEmisor).Rows(0)(0))
    End Sub

    <Fact>
    Public Sub GenerarPdfRehaceFacturaYReciboDesdeSuXml()
        Dim mdi = IniciarSesion("admin", "admin")
        Dim factura = Timbrar(mdi)
        Dim pdf = Path.Combine(Carpeta(factura), factura & ".pdf")
        ' Deleting the PDF makes the file read below one that GENERAR PDF rebuilt from the XML.
        File.Delete(pdf)
        Historial(mdi, factura)
        Clic(mdi.btnGenerarPdf)
        Dim texto = TextoPdf(pdf)
        Dim uuid = Consulta("SELECT UUDI FROM FACTURACION WHERE RFC = @p0", RfcEmisor).Rows(0)(0)
        ' The last item is the start of the stamp's text: ||1.0| followed by the UUID stored in
        ' the row.
        For Each parte In {"(" & Emisor & ")", "(RFC EMISOR: " & RfcEmisor & ")", "FACTURA_" & Marca & " 1)", "(||1.0|" & uuid & "|"}
            Assert.Contains(parte, texto)
        Next
        ' A row whose amounts can't be read shows the error and writes no PDF with other totals.
        Ejecutar("UPDATE FACTURACION SET TIPOCAMBIO = '' WHERE RFC = @p0", RfcEmisor)
        ' Deleting it again lets File.Exists prove that the failed run wrote nothing.
        File.Delete(pdf)
        Clic(mdi.btnGenerarPdf)
        Assert.Contains(Mensajes, Function(m) m.StartsWith("Error | Error"))
        Assert.False(File.Exists(pdf))

        ' The receipt has its own row and folder under Nomina and is found through the same
        ' history search.
        Dim recibo = TimbrarRecibo()
        Historial(mdi, recibo)
        Clic(mdi.btnGenerarPdf)
        texto = TextoPdf(Path.Combine(Carpeta(recibo, "Nomina"), recibo & ".pdf"))
        For Each parte In {"(" & Emisor & ")", "(RFC EMISOR: " & RfcEmisor & ")", "(Recibo de Nomina_" & Marca & " 7)", "(Periodo: 2017-01-01-2017-01-15)", "(Sueldos nueve)", "(ISR nueve)", "($4,400.00)"}
            Assert.Contains(parte, texto)
        Next
        ' The receipt's row is CANCELADO, so generating its PDF also writes the cancellation
        ' acuse.
        Assert.True(File.Exists(Path.Combine(Carpeta(recibo, "Nomina"), recibo & "CANCELACION.pdf")))
    End Sub

    <Fact>
    Public Sub DescargarXmlLoTraePorSuUuidAunSinCarpeta()
        Dim mdi = IniciarSesion("admin", "admin")
        Dim factura = Timbrar(mdi)
        Dim xml = Path.Combine(Carpeta(factura), factura & ".xml")
        Dim timbrado = File.ReadAllText(xml)
        ' Deletes the parent of Carpeta(factura), the whole RFC folder, so neither the XML nor the
        ' folders remain.
        Directory.Delete(Path.GetDirectoryName(Carpeta(factura)), True)
        Historial(mdi, factura)
        Clic(mdi.btnGenerarPdf)
        Assert.Contains(Mensajes, Function(m) m.EndsWith("Favor de Descargar"))
        ' The download uses the UUID in the row. It must restore the XML text saved at stamping
        ' and the codigo.jpg image as well.
        Clic(mdi.btnXmlDescargar)
        Assert.Equal(timbrado, File.ReadAllText(xml))
        Assert.True(File.Exists(Path.Combine(Carpeta(factura), "codigo.jpg")))
    End Sub

    <Fact>
    Public Sub LaFacturaTimbradaSeEnviaConXmlPdfYLogo()
        Dim mdi = IniciarSesion("admin", "admin")
        Dim factura = Timbrar(mdi)
        ' frmEmail is already open after Timbrar, so sending goes straight to the listener.
        Clic(mdi.btnEnviarEmail)
        Dim correo = Smtp.Siguiente()
        ' "<imgLogo>" is how the embedded logo's Content-ID appears in the MIME data.
        For Each parte In {"RCPT TO:<uno@cliente9.example>", "RCPT TO:<dos@cliente9.example>", "filename=" & factura & ".xml", "filename=" & factura & ".pdf", "<imgLogo>"}
            Assert.Contains(parte, correo)
        Next
        ' The success message is shown after delivery, so it is waited for on its own.
        EsperarMensaje("Exito! | Mensaje enviado correctamente")
    End Sub

    <Fact>
    Public Sub UnaDireccionMalaSeLeMuestraAlUsuario()
        ' Parameters fill by position: @p2 is the date (third value) and @p3 the name (fourth
        ' value).
        Ejecutar("INSERT INTO FACTURACION (CLIENTE, RFC, FACTURA, ESTADO, FECHA) VALUES (@p0, @p1, @p3, 'ACTIVA', @p2)", Cliente, RfcEmisor, Format(Now, "dd/MM/yyyy"), "FACTURA_" & Marca & "5")
        Dim mdi = IniciarSesion("admin", "admin")
        Historial(mdi, "FACTURA_" & Marca & "5")
        Clic(mdi.btnEmail)
        MyProject.Forms.frmEmail.txtPara.Text = "sin arroba"
        Clic(mdi.btnEnviarEmail)
        ' "sin arroba" has no "@", so sending fails and the error is shown.
        EsperarMensaje("Error | Error:")
        ' The listener stores a message only when DATA ends, so an empty list means no mail was
        ' sent.
        Assert.Empty(Smtp.Mensajes)

        ' A customer with no account row gets no address of the one before.
        MyProject.Forms.frmEmail.Close()
        ' No CUENTAS row exists for 'PRUEBA9 SIN CUENTA'.
        Ejecutar("INSERT INTO FACTURACION (CLIENTE, RFC, FACTURA, ESTADO, FECHA) VALUES ('PRUEBA9 SIN CUENTA', @p0, @p2, 'ACTIVA', @p1)", RfcEmisor, Format(Now, "dd/MM/yyyy"), "FACTURA_" & Marca & "6")
        Historial(mdi, "FACTURA_" & Marca & "6")
        Clic(mdi.btnEmail)
        ' Both fields must be empty rather than holding the previous customer's uno@ and dos@
        ' addresses.
        Assert.Equal({"", ""}, {MyProject.Forms.frmEmail.txtPara.Text, MyProject.Forms.frmEmail.txtCc.Text})
    End Sub

    <Fact>
    Public Sub ElCorreoMasivoLlegaAlDirectorioDelEmisor()
        For Each contacto In {"ana@directorio9.example", "beto@directorio9.example"}
            ' Two contacts are tied to this issuer's customer. Choosing the issuer fills txtPara
            ' with them joined by ", ".
            Ejecutar("INSERT INTO DIRECTORIO (NOMBRE, TELEFONO, CORREO, CLIENTE) VALUES ('CONTACTO9', '1', @p0, @p1)", contacto, Cliente)
        Next
        Dim adjunto = Path.Combine(Datos, "lista9.txt")
        File.WriteAllText(adjunto, "precios")
        Dim mdi = IniciarSesion("admin", "admin")
        Clic(mdi.btnTalvebexExpress)
        Dim f = MyProject.Forms.frmCorreoTalvebex
        ' FindStringExact finds the issuer by its full name, and SelectedIndex fills txtPara from
        ' its contacts.
        f.cboEmisor.SelectedIndex = f.cboEmisor.FindStringExact(Emisor)
        Assert.Equal("ana@directorio9.example, beto@directorio9.example", f.txtPara.Text)
        f.txtAsunto.Text = "Ofertas"
        f.txtMensaje.Text = "Hola" & vbLf & "Saludos" ' Mono's text box breaks lines with a line feed
        f.lbAdjunto.Text = adjunto
        f.btnEnviar.PerformClick()
        Dim correo = Smtp.Siguiente()
        ' The issuer's own address is also a recipient. The body's line feed is expected to become
        ' <br/> in HTML.
        For Each parte In {"RCPT TO:<emisor@prueba9.example>", "RCPT TO:<ana@directorio9.example>", "RCPT TO:<beto@directorio9.example>", "filename=lista9.txt", "<imgLogo>", "<p>Hola<br/>Saludos</p>"}
            Assert.Contains(parte, correo)
        Next
        ' Splitting on the address and skipping the first piece counts its occurrences. For
        ' example, "x A y" split on A leaves one piece, so ana is listed exactly once.
        Assert.Single(correo.Split({"ana@directorio9.example"}, StringSplitOptions.None).Skip(1))

        ' With no contacts the list is empty: the error is shown and nothing is sent.
        f.txtPara.Text = ""
        f.btnEnviar.PerformClick()
        ' The failure surfaces as an ArgumentException in the message box.
        EsperarMensaje("Error! | System.ArgumentException")
        Assert.Empty(Smtp.Mensajes)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Cerrar runs first, then the listener stops, then files and rows are deleted.
        Cerrar()
        Smtp.Dispose()
        ' Both folder trees are removed for this issuer's RFC only.
        For Each tipo In {"facturacion", "Nomina"}
            Dim carpeta = Path.Combine(Datos, "TALVEBEX", tipo, RfcEmisor)
            If Directory.Exists(carpeta) Then Directory.Delete(carpeta, True)
        Next
        ' Document, contact and account rows are deleted before the issuer row they refer to by
        ' name.
        Ejecutar("DELETE FROM FACTURACION WHERE RFC = @p0", RfcEmisor)
        Ejecutar("DELETE FROM DIRECTORIO WHERE CLIENTE = @p0", Cliente)
        Ejecutar("DELETE FROM CUENTAS WHERE NOMBRE = @p0", Cliente)
        Ejecutar("DELETE FROM EMISORES WHERE EMPRESA = @p0", Emisor)
    End Sub
End Class

''' <summary>
''' Just enough SMTP on 127.0.0.1 for System.Net.Mail: 220, 250 to EHLO/HELO, MAIL and RCPT, 354 to
''' DATA up to the ".", 221 to QUIT. Each message is kept as its RCPT lines and its data.
''' </summary>
Public Class ServidorSmtp
    Implements IDisposable
    ''' <summary>
    ''' Port 0 lets the system choose a free loopback port. Puerto reads it after Start.
    ''' </summary>
    Private ReadOnly oyente As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
    ''' <summary>
    ''' The collection is shared between the listener thread, which adds, and the test thread, which
    ''' takes.
    ''' </summary>
    Public ReadOnly Mensajes As New Concurrent.BlockingCollection(Of String)

    Public Sub New()
        oyente.Start()
        ' As a background thread, a blocked AcceptTcpClient does not keep the test process alive.
        Dim hilo As New Threading.Thread(AddressOf Atender) With {.IsBackground = True}
        hilo.Start()
    End Sub

    Public ReadOnly Property Puerto As Integer
        Get
            Return CType(oyente.LocalEndpoint, Net.IPEndPoint).Port
        End Get
    End Property

    ''' <summary>The next message that arrives, waiting for it up to 10 s while the program runs.</summary>
    Public Function Siguiente() As String
        Dim mensaje As String = Nothing
        Dim limite = Now.AddSeconds(10)
        ' TryTake without a timeout returns at once, so it is retried every 100 ms. After 10 s
        ' mensaje stays Nothing and the assertion fails.
        Do Until Mensajes.TryTake(mensaje) OrElse Now > limite
            Esperar(100)
        Loop
        Assert.NotNull(mensaje)
        Return mensaje
    End Function

    Private Sub Atender()
        ' Dispose stops the listener, which makes the blocked accept throw. Catching that
        ' exception ends the thread quietly.
        Try
            Do
                ' Connections are served one at a time. AutoFlush sends each reply at once, and
                ' CRLF line ends follow SMTP.
                Using cliente = oyente.AcceptTcpClient(), flujo = cliente.GetStream(),
                      lector As New StreamReader(flujo), escritor As New StreamWriter(flujo) With {.AutoFlush = True, .NewLine = vbCrLf}
                    ' Each connection builds one string: its RCPT lines, then the data lines. This
                    ' is the text the tests search.
                    Dim mensaje As New StringBuilder
                    escritor.WriteLine("220 prueba")
                    Dim linea = lector.ReadLine()
                    ' A null line means the client closed the connection.
                    Do Until linea Is Nothing OrElse linea.ToUpperInvariant().StartsWith("QUIT")
                        If linea.ToUpperInvariant().StartsWith("DATA") Then
                            escritor.WriteLine("354 adelante")
                            linea = lector.ReadLine()
                            ' Data lines are kept as sent until the line holding only ".".
                            Do Until linea = "."
                                mensaje.AppendLine(linea)
                                linea = lector.ReadLine()
                            Loop
                            ' A message is stored only when its DATA ends, so a send that fails
                            ' earlier stores nothing.
                            Mensajes.Add(mensaje.ToString())
                        ElseIf linea.ToUpperInvariant().StartsWith("RCPT") Then
                            mensaje.AppendLine(linea)
                        End If
                        ' Every other command, and the final "." of DATA, gets 250.
                        escritor.WriteLine("250 ok")
                        linea = lector.ReadLine()
                    Loop
                    escritor.WriteLine("221 adios")
                End Using
            Loop
        Catch ex As Exception When TypeOf ex Is Net.Sockets.SocketException OrElse TypeOf ex Is ObjectDisposedException
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Stopping the listener ends Atender's accept loop.
        oyente.Stop()
    End Sub
End Class
