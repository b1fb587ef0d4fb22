' Builds, stamps, records and prints electronic invoices (CFDI), keeping every value in the
' module's public fields instead of passing it between methods. asignar_valores_facturacion copies
' the invoicing form into those fields. generarXml turns them and the form's concept grid into a
' Comprobante object held in comprobante2, and computes the tax amounts. GenereArchivosTimbrados
' then runs generarXml, timbrar (Profact stamping service), incrementarContador (folio and stamp
' counters in MySQL), guardarFactura (one FACTURACION row) and GeneraPDFTimbrado, each gated by
' bolError; GenereArchivos only builds and draws a preview PDF. Stamp results travel from timbrar
' to the later steps through module fields, so the order matters, and most steps append a progress
' line through agregar_proceso.
Imports System.Net.Mail
Imports System.Text
Imports System.Xml
Imports System.IO


Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html


Imports Profact.TimbraCFDI
Imports MySql.Data.MySqlClient
Module modFacturacion
    ''' <summary>
    ''' MySQL connection string. Each database method here opens its own connection with it and
    ''' closes that connection in its Finally block.
    ''' </summary>
    Public strconexion As String
    Public str As String
    ''' <summary>
    ''' Base folder for invoice output. RutaFact joins it straight to the emitter RFC with no
    ''' separator in between, so it needs its own trailing backslash or the RFC is glued onto the
    ''' last folder name.
    ''' </summary>
    Public Directorio_Guardado As String
    ''' <summary>
    ''' Archivo_XML is a file name that includes ".xml"; RutaFact derives Carpeta_xml by removing
    ''' that extension and builds Rutafactura, the per-invoice folder, from it.
    ''' </summary>
    Public Carpeta_xml, Archivo_XML, Rutafactura As String
    ''' <summary>
    ''' Only used with ".xml" replaced by ".txt": that text file is the progress log written by
    ''' agregar_proceso, so this value must contain ".xml" or the log path equals this path.
    ''' </summary>
    Public archivo_error As String
    Public rutacert As String
    Public rutaKey As String
    Public rutaLogo As String
    Public ClaveRegistro As String
    ''' <summary>
    ''' XML document built by CreaComprobante and extended by AgregaNodoConceptos and
    ''' AgraegaDatosConceptos; Nodo holds the element that new children are appended to.
    ''' </summary>
    Public m_xmlDOM As XmlDocument
    Public Nodo As XmlNode
    Public Usuario As String
    Public Tipo As String
    Public strcelda As String
    Public strEstado As String
    Public strEstadoOc As String
    Public strSeleccionEstado As String
    Public strWinSt As String
    Public strCodigo As String
    Public strOp As String
    Public factura As String
    Public rfc As String
    Public cliente As String
    Public estado As String
    Public passArchivos As String
    Public strPlantilla As String
    Public noCSD As String
    ''' <summary>
    ''' Text of the next progress log line. Callers set it immediately before calling
    ''' agregar_proceso, which writes whatever it holds at that moment.
    ''' </summary>
    Public strProceso As String
    ''' <summary>
    ''' Set by generarXml from vRfcEmisor. incrementarContador looks up the EMISORES row with it,
    ''' and mensajeSoporteTimbres uses it as the sender's display name and in the body.
    ''' </summary>
    Public strRfc As String
    ''' <summary>
    ''' Filled by timbrar from a successful stamp result. guardarFactura stores foliFiscal and
    ''' noCertificado, and GeneraPDFTimbrado prints all of them, so they describe the last
    ''' successful stamp until the next one.
    ''' </summary>
    Public fechaCert As String
    Public foliFiscal As String
    Public selloCFDI As String
    Public selloSAT As String
    Public cadena As String
    Public noCertificado As String
    Public noCertificadoSat As String
    Public strTerminal, strEmisorUsuario, strSucursalUsuario, strEmisor, strSucursal As String
    Public vFormaPago As String
    Public vMetodoPago As String
    Public vCuenta As String
    Public vDescuentos As String
    Public vMotivoDescuento As String
    Public vMoneda As String
    Public vComentario As String
    Public vDiasCredito As String
    Public vFechaVencimiento As String
    Public vTipoComprobante As String
    Public vTipoComprobanteGenerado As String
    ''' <summary>
    ''' Percentages kept as text and used directly in arithmetic in generarXml, relying on implicit
    ''' conversion: "16" acts as 16 when multiplied.
    ''' </summary>
    Public vIvaPorsentaje As String
    Public vIepsPorsentaje As String
    Public vTipoIvaRetenido As String
    Public vTipoComplemento As String
    Public vNuevoCliente As String
    ''' <summary>
    ''' Computed tax amounts. generarXml resets them to 0 and recalculates them on every build;
    ''' guardarFactura and the PDF methods read them afterwards.
    ''' </summary>
    Public vIVA As Decimal
    Public vIVARetenido As Decimal
    Public vIEPS As Decimal
    Public vISRRetenido As Decimal
    Public vSubTotal As Decimal
    Public vDescuento As Decimal
    Public vTotal As Decimal
    Public vTipoCambio As Decimal
    Public bolIva As Boolean
    Public bolIvaRetenido As Boolean
    Public bolIeps As Boolean
    Public bolIsr As Boolean
    Public bolComplemento As Boolean
    Public bolNomina As Boolean
    Public IvaRetencionPorsentaje As Integer = 4
    ''' <summary>
    ''' Printed only in the "ISR Ret" label of the PDF totals box; generarXml computes the ISR
    ''' retention with a fixed factor of 10 percent.
    ''' </summary>
    Public IsrRetencionPorsentaje As Integer

    'emisor
    Public vFecha As DateTime
    Public vEmpresaEmisor As String
    Public vRfcEmisor As String
    Public vCpEmisor As String
    Public vCalleEmisor As String
    Public vEstadoEmisor As String
    Public vMunicipioEmisor As String
    Public vPaisEmisor As String
    Public vColoniaEmisor As String
    Public vLocalidadEmisor As String
    Public vNoIntEmisor As String
    Public vNoExtEmisor As String
    Public vSerieEmisor As String
    Public vFolioIngreso As String
    Public vFolioEgreso As String
    Public vRegimenEmisor As String
    Public vExpedicion As String
    Public vFolio As String
    Public email1 As String
    Public email2 As String
    Public strhost As String
    Public strport As String
    Public strpassmail As String
    Public bolSsl As Boolean
    Public vCpEmisorExp As String
    Public vCalleEmisorExp As String
    Public vEstadoEmisorExp As String
    Public vMunicipioEmisorExp As String
    Public vPaisEmisorExp As String
    Public vColoniaEmisorExp As String
    Public vNoIntEmisorExp As String
    Public vNoExtEmisorExp As String
    Public bolExpedicionSucursal As Boolean

    'receptor
    Public vEmpresaReceptor As String
    Public vRfcReceptor As String
    Public vCpReceptor As String
    Public vCalleReceptor As String
    Public vEstadoReceptor As String
    Public vMunicipioReceptor As String
    Public vPaisReceptor As String
    Public vColoniaReceptor As String
    Public vLocalidadReceptor As String
    Public vNoIntReceptor As String
    Public vNoExtReceptor As String
    Public vPersonas As String

    'ANIMACION
    Public posXanimacion As String
    Public posYanimacion As String
    Public bolAnimacion As Boolean
    'ANIMACION

    Public vFamilia As String
    Public bolCargarClientes As Boolean
    ''' <summary>
    ''' Text holding a stamp count. incrementarContador reads it from the database, subtracts 1
    ''' through implicit conversion and writes it back; consultaTimbres compares it with
    ''' contAvisoTimbres.
    ''' </summary>
    Public timbresAsignados As String
    Public intTimbresAsignados As Integer


    Public strEstadoFrm As Boolean = False
    Public strEstadoFrmOc As Boolean = False
    Public bolError As Boolean = False
    Public bolBorrador As Boolean = False
    Public bolCalcular As Boolean = False
    Public strSeries(10) As String
    Public bolcargar As Boolean = False
    Public contTablas As Integer = 0
    Public dtTotal(10) As DataTable
    Public dtDatos As New DataTable
    ''' <summary>
    ''' The object that timbrar sends for stamping. generarXml replaces it on every successful
    ''' build.
    ''' </summary>
    Public comprobante2 As Comprobante = New Comprobante
    Public bolNuevoCliente As Boolean = False

    Public confEstado As Integer
    ''' <summary>
    ''' Warning threshold for consultaTimbres: stamp counts below it trigger the purchase prompt.
    ''' </summary>
    Public contAvisoTimbres As Integer
    ''' <summary>
    ''' The stored form of a password: PBKDF2 (RFC 2898) salted with the user name in capitals, in
    ''' Base64. The login compares it in its query, so one name and password always give one text.
    ''' </summary>
    Public Function hashContraseña(usuario As String, contraseña As String) As String
        ' The salt depends only on the trimmed, upper-cased user name, so " ana" and "ANA" hash
        ' with the same salt and the same password to the same stored text.
        Dim sal As Byte() = System.Security.Cryptography.SHA256.Create().ComputeHash(Encoding.UTF8.GetBytes(usuario.Trim.ToUpperInvariant))
        ' 10,000 PBKDF2 iterations. Changing the iteration count, the salt rule or the output
        ' length changes every stored hash, and existing passwords would no longer match at login.
        Using pbkdf2 As New System.Security.Cryptography.Rfc2898DeriveBytes(contraseña, sal, 10000)
            ' 32 derived bytes encode to 44 Base64 characters (ceil(32 / 3) × 4 = 44, with one
            ' trailing "=").
            Return Convert.ToBase64String(pbkdf2.GetBytes(32))
        End Using
    End Function

    ''' <summary>
    ''' Creates or empties the progress log. agregar_proceso writes only when this file exists, so
    ''' this has to run before the first step of an invoice, or its log lines are dropped without
    ''' any error.
    ''' </summary>
    Public Sub generarArchivo_procesos()
        ' Example: archivo_error "C:\logs\A100.xml" gives "C:\logs\A100.txt". Replace changes
        ' every ".xml" in the path, not only the extension.
        Dim archivo As FileStream = File.Create(archivo_error.Replace(".xml", ".txt"))
        archivo.Close()
    End Sub

    ''' <summary>
    ''' Appends strProceso as one line to the log. When the log file is missing it does nothing, so
    ''' a failed log never interrupts invoicing.
    ''' </summary>
    Public Sub agregar_proceso()
        If File.Exists(archivo_error.Replace(".xml", ".txt")) = True Then
            Dim txtproceso As StreamWriter
            ' The True argument opens the file for appending, so earlier lines of the same invoice
            ' are kept.
            txtproceso = New StreamWriter(archivo_error.Replace(".xml", ".txt"), True)
            txtproceso.WriteLine(strProceso)
            txtproceso.Close()
        End If
    End Sub

    Public Sub RutaFact()
        Carpeta_xml = Archivo_XML.Replace(".xml", "")
        ' Example: Archivo_XML "A100.xml" and vRfcEmisor " ABC123 " give Carpeta_xml "A100" and
        ' Rutafactura Directorio_Guardado & "ABC123\A100". Both fields must be set before this
        ' runs.
        Rutafactura = Directorio_Guardado & "" & vRfcEmisor.Trim & "\" & Carpeta_xml
    End Sub

    ''' <summary>
    ''' Preview path: builds the comprobante object and, unless bolBorrador is set, draws a preview
    ''' PDF. It does not stamp, touch the counters or save a database row.
    ''' </summary>
    Public Sub GenereArchivos()
        RutaFact()
        ' CreateDirectory also creates any missing parent folders and does nothing if the folder
        ' already exists, so repeating a preview for the same invoice does not fail here.
        Directory.CreateDirectory(Rutafactura)

        generarXml()
        If bolBorrador = False Then
            ' generarXml writes no file; the XML path is passed only so that GeneraPDFsinTimbrar
            ' can derive the preview PDF name from it by replacing ".xml".
            GeneraPDFsinTimbrar(Rutafactura & "\" & Archivo_XML, Rutafactura)
        End If
    End Sub


    ''' <summary>
    ''' Full issue path. Each step after generarXml runs only while bolError is False, so a failed
    ''' build or stamp stops the counters, the database row and the final PDF.
    ''' </summary>
    Public Sub GenereArchivosTimbrados()

        RutaFact()
        Directory.CreateDirectory(Rutafactura)

        ' Rebuilds comprobante2 from the current module fields, so asignar_valores_facturacion (or
        ' the payroll equivalent) must have run first.
        generarXml()

        ' bolError must be False on entry. In this module only generarXml and timbrar set it, and
        ' it stays True until the caller clears it. Errors inside incrementarContador and
        ' guardarFactura are shown by their own handlers and do not stop the later steps.
        If bolError = False Then timbrar()

        ' Runs after stamping, so the folio and stamp counters advance only for comprobantes the
        ' service actually stamped.
        If bolError = False Then incrementarContador()

        ' Reads foliFiscal and noCertificado, which timbrar has just set, so this must stay after
        ' timbrar.
        If bolError = False Then guardarFactura(Archivo_XML, Rutafactura)


        ' Needs codigo.jpg and the stamp fields that timbrar produced in Rutafactura and in module
        ' fields.
        If bolError = False Then GeneraPDFTimbrado(Rutafactura & "\" & Archivo_XML, Rutafactura)

    End Sub
    ''' <summary>
    ''' Asks the stamping service for the RFC's remaining stamps and compares that count and the
    ''' locally assigned count with contAvisoTimbres. Example with a threshold of 10: 5 available
    ''' and "3" assigned shows both numbers; 20 available and "3" assigned shows only the assigned
    ''' count. At exactly 10 available, or with 10 or more assigned, no prompt appears.
    ''' </summary>
    Public Sub consultaTimbres()

        Dim pruebas As Boolean
        Try
            ' The "TipoCredencial" setting picks the Conector mode: "1" makes pruebas True; "0"
            ' and any other value leave it False. A missing key makes ToString throw, which the
            ' Catch below shows as a message.
            Dim tipoCredencial = System.Configuration.ConfigurationManager.AppSettings("TipoCredencial").ToString

            If tipoCredencial = "0" Then
                pruebas = False
            ElseIf tipoCredencial = "1" Then
                pruebas = True
            End If


            ' Same connector setup as in timbrar; a change to the credential handling must be made
            ' in both places.
            Dim tfdconexion As Profact.TimbraCFDI.Conector = New Profact.TimbraCFDI.Conector(pruebas)
            'Establecemos las credenciales
            Dim ascii As ASCIIEncoding = New System.Text.ASCIIEncoding()
            ' The setting is stored Base64-encoded three times; each layer is read as ASCII text
            ' and decoded again, and only the third result is passed to EstableceCredenciales.
            Dim decoded = System.Convert.FromBase64String(System.Configuration.ConfigurationManager.AppSettings("credencial").ToString)
            Dim cadena = ascii.GetString(decoded)
            Dim decoded2 = System.Convert.FromBase64String(cadena)
            Dim cadena2 = ascii.GetString(decoded2)
            Dim decoded3 = System.Convert.FromBase64String(cadena2)
            Dim credencial = ascii.GetString(decoded3)
            tfdconexion.EstableceCredenciales(credencial)

            'Consultamos los timbres disponibles
            Dim timbres As Profact.TimbraCFDI.ResultadoConsultaTimbres = tfdconexion.ObtieneTimbresDisponibles(frmFacturacion.txtRfc.Text)
            If timbres.Exitoso = True Then
                ' timbresAsignados is text; comparing it with an Integer converts it to a number,
                ' so a non-numeric value throws and ends up in the Catch.
                If timbres.Disponibles < contAvisoTimbres And timbresAsignados < contAvisoTimbres Then
                    Dim respuesta As MsgBoxResult = MsgBox("Tu numero actual de timbres es: " & timbres.Disponibles & vbNewLine & "y tu numero actual de timbres asignados es: " & timbresAsignados & vbNewLine & " Contactenos para adquirir mas Timbres" & vbNewLine & vbNewLine & "¿Deceas adquirir ahora timbres?", MsgBoxStyle.YesNo, "Timbres")
                    If respuesta = MsgBoxResult.Yes Then
                        ' Yes first e-mails the support request and then opens the purchase page;
                        ' a mail error is shown by mensajeSoporteTimbres itself and the page still
                        ' opens.
                        mensajeSoporteTimbres()
                        abrirDocumento("http://www.proveedor-timbres.example/timbres.php")
                    End If
                ElseIf timbres.Disponibles > contAvisoTimbres And timbresAsignados < contAvisoTimbres Then
                    Dim respuesta As MsgBoxResult = MsgBox("Tu numero actual de timbres asignados es: " & timbresAsignados & vbNewLine & " Contactenos para adquirir mas Timbres" & vbNewLine & vbNewLine & "¿Deceas adquirir ahora timbres?", MsgBoxStyle.YesNo, "Timbres")
                    If respuesta = MsgBoxResult.Yes Then
                        mensajeSoporteTimbres()
                        abrirDocumento("http://www.proveedor-timbres.example/timbres.php")
                    End If

                End If

            Else
                ' An unsuccessful query only shows the service's description; it does not set
                ' bolError.
                MsgBox(timbres.Descripcion, MsgBoxStyle.Information, "Informe")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Inserts one FACTURACION row for the stamped invoice, taking customer data from the form's
    ''' controls and amounts from the module fields. Errors are shown and logged but not rethrown,
    ''' and bolError stays unchanged, so the PDF is still produced.
    ''' </summary>
    Public Sub guardarFactura(ByVal vArchivoXml As String, ByVal vRuta As String)
        Dim sqlConn As New MySqlConnection
        Dim cmddatos As New MySqlCommand
        Dim fecha As String
        ' The date is stored as text in day/month/year order with two-digit day and month, in the
        ' format Format produces, not as a database date value.
        fecha = Format(Now, "dd/MM/yyyy")
        Try
            'Abrimos la conexión a la base de datos 
            sqlConn.ConnectionString = strconexion
            sqlConn.Open()
            cmddatos.Connection = sqlConn

            cmddatos.CommandText = "INSERT INTO FACTURACION (CLIENTE,RFC,FACTURA,ESTADO,UUDI,FECHA,NOCSD,COMENTARIO,SUBTOTAL,IVA,IEPS,IVA_RET,ISR_RET,TOTAL,MONEDA,TIPOCAMBIO,DIASCREDITO,FEC_VENCIMIENTO,DESCUENTO,FAMILIA, METODO_PAGO, PERSONA)" & _
                                    "VALUES(@cliente,@rfc,@factura,@estado,@uudi,@fecha,@nocsd,@comentario,@subtotal,@iva,@ieps,@ivaret,@isrret,@total,@moneda,@tipocambio,@diascredito,@fecvencimiento,@descuento,@familia,@metodopago,@persona)"
            cmddatos.Parameters.AddWithValue("@cliente", frmFacturacion.cboNombreReceptor.Text)
            cmddatos.Parameters.AddWithValue("@rfc", frmFacturacion.txtRfc.Text)
            ' The FACTURA column holds the file name without its extension: "A100.xml" is stored
            ' as "A100".
            cmddatos.Parameters.AddWithValue("@factura", vArchivoXml.Replace(".xml", ""))
            cmddatos.Parameters.AddWithValue("@estado", "ACTIVA")
            cmddatos.Parameters.AddWithValue("@uudi", foliFiscal)
            cmddatos.Parameters.AddWithValue("@fecha", fecha)
            cmddatos.Parameters.AddWithValue("@nocsd", noCertificado)
            cmddatos.Parameters.AddWithValue("@comentario", frmFacturacion.txtComentario.Text)
            ' The subtotal is stored as currency text formatted by the current culture, for
            ' example 1000 becomes "$1,000.00" under a dollar-sign culture, while the tax columns
            ' below are plain numbers converted with CStr.
            cmddatos.Parameters.AddWithValue("@subtotal", vSubTotal.ToString("C"))
            cmddatos.Parameters.AddWithValue("@iva", CStr(vIVA))
            cmddatos.Parameters.AddWithValue("@ieps", CStr(vIEPS))
            cmddatos.Parameters.AddWithValue("@ivaret", CStr(vIVARetenido))
            cmddatos.Parameters.AddWithValue("@isrret", CStr(vISRRetenido))
            ' The stored total applies vDescuento as a percentage. Example: subtotal 1000 with a
            ' 10 percent discount gives 900; IVA 144, IEPS 0, IVA retenido 96 and ISR 90 give 900
            ' + 144 − 96 − 90 = 858, stored as currency text.
            cmddatos.Parameters.AddWithValue("@total", (((vSubTotal - (vSubTotal * (vDescuento / 100)) + vIVA) + vIEPS - vIVARetenido - vISRRetenido).ToString("C")))
            cmddatos.Parameters.AddWithValue("@moneda", frmFacturacion.cboMoneda.Text)
            cmddatos.Parameters.AddWithValue("@tipocambio", frmFacturacion.cboTipoCambio.Text)
            cmddatos.Parameters.AddWithValue("@diascredito", frmFacturacion.txtDiasCredito.Text)
            cmddatos.Parameters.AddWithValue("@fecvencimiento", frmFacturacion.dtFechaVencimiento.Text)
            cmddatos.Parameters.AddWithValue("@descuento", CStr(vDescuento))
            cmddatos.Parameters.AddWithValue("@familia", frmFacturacion.txtFamilia.Text)
            cmddatos.Parameters.AddWithValue("@metodopago", frmFacturacion.cboMetodoPago.Text)
            cmddatos.Parameters.AddWithValue("@persona", frmFacturacion.cboDirectorioPersonas.Text)
            ' A failure here (connection, missing column, constraint) goes to the Catch, which
            ' shows it and writes the error to the log; the success line below is then skipped.
            cmddatos.ExecuteNonQuery()


            strProceso = "Factura en Sistema con estado: ACTIVA "
            agregar_proceso()
        Catch ex As Exception
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
            strProceso = "Error al Guardar Factura: " & ex.Message
            agregar_proceso()
        Finally
            'Nos aseguramos que cierre la base
            If sqlConn.State = ConnectionState.Open Then sqlConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Advances the counters for the comprobante just stamped: it reads the current folio and
    ''' TIMBRES_ASIGNADOS from the matching SUCURSALES or EMISORES row, adds 1 to the folio,
    ''' subtracts 1 from the stamps and writes both back. The comprobante type chooses the folio
    ''' column; the form's checkboxes or the payroll flags choose the table and key.
    ''' </summary>
    Public Sub incrementarContador()
        Dim sqlConn As New MySqlConnection
        Dim cmddatos As New MySqlCommand
        Dim daRegistro As New MySqlDataAdapter
        Dim dtRegistro As New DataTable
        Dim dsRegistro As New DataSet
        Dim strcmd As String
        ' Starts as the text "0", which is what the log line shows when no branch below runs, as
        ' for traslado or when neither checkbox is ticked.
        Dim serieNumero As String = 0

        Try
            Select Case vTipoComprobanteGenerado
                Case "egreso"
                    ' Egreso has four cases: the branch checkbox without payroll keys SUCURSALES
                    ' by the invoicing form's emitter and branch names; the head-office checkbox
                    ' without payroll keys EMISORES by strRfc; payroll keys on
                    ' bolExpedicionSucursal, using EMISORES by strRfc or SUCURSALES by the payroll
                    ' form's names.
                    If frmFacturacion.chkSucursal.Checked = True And bolNomina = False Then
                        'Abrimos la conexión a la base de datos 
                        sqlConn.ConnectionString = strconexion
                        sqlConn.Open()
                        strcmd = String.Format("SELECT * FROM SUCURSALES WHERE EMISOR = @emisor AND NOMBRE = @nombre ")
                        daRegistro.SelectCommand = New MySqlCommand(strcmd, sqlConn)
                        daRegistro.SelectCommand.Parameters.AddWithValue("@emisor", frmFacturacion.cboNombre.Text)
                        daRegistro.SelectCommand.Parameters.AddWithValue("@nombre", frmFacturacion.cboExpedicionSucursal.Text)
                        daRegistro.Fill(dsRegistro, "SUCURSALES")

                        ' Rows(0) throws when no row matches, which jumps to the Catch; nothing
                        ' has been written yet, so both counters stay as they were.
                        serieNumero = dsRegistro.Tables("SUCURSALES").Rows(0)("FOLIO_EGRESO").ToString.Trim

                        timbresAsignados = dsRegistro.Tables("SUCURSALES").Rows(0)("TIMBRES_ASIGNADOS").ToString.Trim

                        ' Implicit conversions: "25" − 1 gives 24, stored back as "24", and "117"
                        ' + 1 adds numerically to 118 because one operand is a number, so
                        ' serieNumero becomes "118".
                        timbresAsignados = timbresAsignados - 1
                        serieNumero = serieNumero + 1
                        ' The same connection object is closed after the read and reopened for the
                        ' update; the read and the write are two separate statements.
                        sqlConn.Close()
                        'Actualizamos el consecutivo y folio fiscal
                        sqlConn.ConnectionString = strconexion
                        sqlConn.Open()
                        strcmd = "UPDATE SUCURSALES SET FOLIO_EGRESO = (@folio), TIMBRES_ASIGNADOS = (@timbres) WHERE EMISOR = (@emisor) AND NOMBRE = (@nombre) "
                        cmddatos = New MySqlCommand(strcmd, sqlConn)
                        cmddatos.Parameters.AddWithValue("@folio", serieNumero)
                        cmddatos.Parameters.AddWithValue("@timbres", timbresAsignados)
                        cmddatos.Parameters.AddWithValue("@emisor", frmFacturacion.cboNombre.Text)
                        cmddatos.Parameters.AddWithValue("@nombre", frmFacturacion.cboExpedicionSucursal.Text)
                        'Ejecutamos el commando 
                        Dim rows As Integer = cmddatos.ExecuteNonQuery()
                    ElseIf frmFacturacion.chkMatriz.Checked = True And bolNomina = False Then
                        'Abrimos la conexión a la base de datos 
                        sqlConn.ConnectionString = strconexion
                        ' Head-office case: the row is found by strRfc, which generarXml set from
                        ' vRfcEmisor during this build.
                        sqlConn.Open()
                        strcmd = String.Format("SELECT * FROM EMISORES WHERE RFCEMISOR = @rfc")
                        daRegistro.SelectCommand = New MySqlCommand(strcmd, sqlConn)
                        daRegistro.SelectCommand.Parameters.AddWithValue("@rfc", strRfc)
                        daRegistro.Fill(dsRegistro, "EMISORES")

                        serieNumero = dsRegistro.Tables("EMISORES").Rows(0)("FOLIO_EGRESO").ToString.Trim

                        timbresAsignados = dsRegistro.Tables("EMISORES").Rows(0)("TIMBRES_ASIGNADOS").ToString.Trim
                        timbresAsignados = timbresAsignados - 1
                        serieNumero = serieNumero + 1

                        sqlConn.Close()
                        'Actualizamos el consecutivo y folio fiscal
                        sqlConn.ConnectionString = strconexion
                        sqlConn.Open()
                        strcmd = "UPDATE EMISORES SET FOLIO_EGRESO = (@folio), TIMBRES_ASIGNADOS = (@timbres) WHERE RFCEMISOR = (@rfc) "
                        cmddatos = New MySqlCommand(strcmd, sqlConn)
                        cmddatos.Parameters.AddWithValue("@folio", serieNumero)
                        cmddatos.Parameters.AddWithValue("@timbres", timbresAsignados)
                        cmddatos.Parameters.AddWithValue("@rfc", strRfc)
                        'Ejecutamos el commando 
                        Dim rows As Integer = cmddatos.ExecuteNonQuery()
                    ElseIf bolNomina = True And bolExpedicionSucursal = False Then
                        'Abrimos la conexión a la base de datos 
                        sqlConn.ConnectionString = strconexion
                        ' Payroll without a branch also uses EMISORES and FOLIO_EGRESO; here the
                        ' branch choice comes from bolExpedicionSucursal and not from the
                        ' invoicing form's checkboxes.
                        sqlConn.Open()
                        strcmd = String.Format("SELECT * FROM EMISORES WHERE RFCEMISOR = @rfc")
                        daRegistro.SelectCommand = New MySqlCommand(strcmd, sqlConn)
                        daRegistro.SelectCommand.Parameters.AddWithValue("@rfc", strRfc)
                        daRegistro.Fill(dsRegistro, "EMISORES")

                        serieNumero = dsRegistro.Tables("EMISORES").Rows(0)("FOLIO_EGRESO").ToString.Trim

                        timbresAsignados = dsRegistro.Tables("EMISORES").Rows(0)("TIMBRES_ASIGNADOS").ToString.Trim
                        timbresAsignados = timbresAsignados - 1
                        serieNumero = serieNumero + 1

                        sqlConn.Close()
                        'Actualizamos el consecutivo y folio fiscal
                        sqlConn.ConnectionString = strconexion
                        sqlConn.Open()
                        strcmd = "UPDATE EMISORES SET FOLIO_EGRESO = (@folio), TIMBRES_ASIGNADOS = (@timbres) WHERE RFCEMISOR = (@rfc) "
                        cmddatos = New MySqlCommand(strcmd, sqlConn)
                        cmddatos.Parameters.AddWithValue("@folio", serieNumero)
                        cmddatos.Parameters.AddWithValue("@timbres", timbresAsignados)
                        cmddatos.Parameters.AddWithValue("@rfc", strRfc)
                        'Ejecutamos el commando 
                        Dim rows As Integer = cmddatos.ExecuteNonQuery()

                    ElseIf bolNomina = True And bolExpedicionSucursal = True Then
                        'Abrimos la conexión a la base de datos 
                        sqlConn.ConnectionString = strconexion
                        ' Payroll with a branch takes the emitter and branch names from the
                        ' payroll form rather than the invoicing form.
                        sqlConn.Open()
                        strcmd = String.Format("SELECT * FROM SUCURSALES WHERE EMISOR = @emisor AND NOMBRE = @nombre ")
                        daRegistro.SelectCommand = New MySqlCommand(strcmd, sqlConn)
                        daRegistro.SelectCommand.Parameters.AddWithValue("@emisor", frmNomina.cboNombre.Text)
                        daRegistro.SelectCommand.Parameters.AddWithValue("@nombre", frmNomina.cboExpedicionSucursal.Text)
                        daRegistro.Fill(dsRegistro, "SUCURSALES")

                        serieNumero = dsRegistro.Tables("SUCURSALES").Rows(0)("FOLIO_EGRESO").ToString.Trim

                        timbresAsignados = dsRegistro.Tables("SUCURSALES").Rows(0)("TIMBRES_ASIGNADOS").ToString.Trim

                        timbresAsignados = timbresAsignados - 1
                        serieNumero = serieNumero + 1
                        sqlConn.Close()
                        'Actualizamos el consecutivo y folio fiscal
                        sqlConn.ConnectionString = strconexion
                        sqlConn.Open()
                        strcmd = "UPDATE SUCURSALES SET FOLIO_EGRESO = (@folio), TIMBRES_ASIGNADOS = (@timbres) WHERE EMISOR = (@emisor) AND NOMBRE = (@nombre) "
                        cmddatos = New MySqlCommand(strcmd, sqlConn)
                        cmddatos.Parameters.AddWithValue("@folio", serieNumero)
                        cmddatos.Parameters.AddWithValue("@timbres", timbresAsignados)
                        cmddatos.Parameters.AddWithValue("@emisor", frmNomina.cboNombre.Text)
                        cmddatos.Parameters.AddWithValue("@nombre", frmNomina.cboExpedicionSucursal.Text)
                        'Ejecutamos el commando 
                        Dim rows As Integer = cmddatos.ExecuteNonQuery()
                    End If
                ' Ingreso advances FOLIO_INGRESO and has no payroll cases; only the branch and
                ' head-office checkboxes decide the table.
                Case "ingreso"
                    ' The branch checkbox is tested first, so when both boxes are ticked the
                    ' branch row is the one updated.
                    If frmFacturacion.chkSucursal.Checked = True Then 'persona moral con sucursal
                        'Abrimos la conexión a la base de datos 
                        sqlConn.ConnectionString = strconexion
                        sqlConn.Open()
                        strcmd = String.Format("SELECT * FROM SUCURSALES WHERE EMISOR = @emisor AND NOMBRE = @nombre ")
                        daRegistro.SelectCommand = New MySqlCommand(strcmd, sqlConn)
                        daRegistro.SelectCommand.Parameters.AddWithValue("@emisor", frmFacturacion.cboNombre.Text)
                        daRegistro.SelectCommand.Parameters.AddWithValue("@nombre", frmFacturacion.cboExpedicionSucursal.Text)
                        daRegistro.Fill(dsRegistro, "SUCURSALES")

                        serieNumero = dsRegistro.Tables("SUCURSALES").Rows(0)("FOLIO_INGRESO").ToString.Trim

                        timbresAsignados = dsRegistro.Tables("SUCURSALES").Rows(0)("TIMBRES_ASIGNADOS").ToString.Trim

                        timbresAsignados = timbresAsignados - 1
                        serieNumero = serieNumero + 1
                        sqlConn.Close()
                        'Actualizamos el consecutivo y folio fiscal
                        sqlConn.ConnectionString = strconexion
                        sqlConn.Open()
                        strcmd = "UPDATE SUCURSALES SET FOLIO_INGRESO = (@folio), TIMBRES_ASIGNADOS = (@timbres) WHERE EMISOR = (@emisor) AND NOMBRE = (@nombre) "
                        cmddatos = New MySqlCommand(strcmd, sqlConn)
                        cmddatos.Parameters.AddWithValue("@folio", serieNumero)
                        cmddatos.Parameters.AddWithValue("@timbres", timbresAsignados)
                        cmddatos.Parameters.AddWithValue("@emisor", frmFacturacion.cboNombre.Text)
                        cmddatos.Parameters.AddWithValue("@nombre", frmFacturacion.cboExpedicionSucursal.Text)
                        'Ejecutamos el commando
                        Dim rows As Integer = cmddatos.ExecuteNonQuery()
                    ElseIf frmFacturacion.chkMatriz.Checked = True Then 'persona moral o fisica matriz
                        'Abrimos la conexión a la base de datos 
                        sqlConn.ConnectionString = strconexion
                        sqlConn.Open()
                        strcmd = String.Format("SELECT * FROM EMISORES WHERE RFCEMISOR = @rfc")
                        daRegistro.SelectCommand = New MySqlCommand(strcmd, sqlConn)
                        daRegistro.SelectCommand.Parameters.AddWithValue("@rfc", strRfc)
                        daRegistro.Fill(dsRegistro, "EMISORES")

                        serieNumero = dsRegistro.Tables("EMISORES").Rows(0)("FOLIO_INGRESO").ToString.Trim

                        timbresAsignados = dsRegistro.Tables("EMISORES").Rows(0)("TIMBRES_ASIGNADOS").ToString.Trim

                        timbresAsignados = timbresAsignados - 1
                        serieNumero = serieNumero + 1
                        sqlConn.Close()
                        'Actualizamos el consecutivo y folio fiscal
                        sqlConn.ConnectionString = strconexion
                        sqlConn.Open()
                        strcmd = "UPDATE EMISORES SET FOLIO_INGRESO = (@folio), TIMBRES_ASIGNADOS = (@timbres) WHERE RFCEMISOR = (@rfc) "
                        cmddatos = New MySqlCommand(strcmd, sqlConn)
                        cmddatos.Parameters.AddWithValue("@folio", serieNumero)
                        cmddatos.Parameters.AddWithValue("@timbres", timbresAsignados)
                        cmddatos.Parameters.AddWithValue("@rfc", strRfc)
                        'Ejecutamos el commando
                        Dim rows As Integer = cmddatos.ExecuteNonQuery()
                    End If
                ' Traslado changes no counter; the log line below still runs and shows serie "0".
                Case "traslado"

            End Select

            ' Logs the new folio, for example "Tipo de Comprobante: ingreso Serie 118".
            strProceso = "Tipo de Comprobante: " & vTipoComprobanteGenerado & " Serie " & serieNumero
            agregar_proceso()
        Catch ex As Exception
            ' Errors are shown and logged with the folio reached so far, but bolError is not set;
            ' the steps that follow in GenereArchivosTimbrados still run.
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
            strProceso = "Error al incrementar Serie: " & serieNumero
            agregar_proceso()
        Finally
            'Nos aseguramos que cierre la base
            If sqlConn.State = ConnectionState.Open Then sqlConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Sends comprobante2 to the stamping service. On success it saves the stamped XML and the
    ''' two-dimensional code into Rutafactura, copies the stamp data into module fields, logs the
    ''' UUID, re-saves the XML through reparar_xml and checks the stamp balance. A service refusal
    ''' or any exception sets bolError, which stops the later steps.
    ''' </summary>
    Public Sub timbrar()

        Dim pruebas As Boolean
        Try
            ' Mode and credential handling match consultaTimbres line for line.
            Dim tipoCredencial = System.Configuration.ConfigurationManager.AppSettings("TipoCredencial").ToString

            If tipoCredencial = "0" Then
                pruebas = False
            ElseIf tipoCredencial = "1" Then
                pruebas = True
            End If

            Dim tfdconexion As Profact.TimbraCFDI.Conector = New Profact.TimbraCFDI.Conector(pruebas)
            Dim ascii As ASCIIEncoding = New System.Text.ASCIIEncoding()
            Dim decoded = System.Convert.FromBase64String(System.Configuration.ConfigurationManager.AppSettings("credencial").ToString)
            Dim cadena1 = ascii.GetString(decoded)
            Dim decoded2 = System.Convert.FromBase64String(cadena1)
            Dim cadena2 = ascii.GetString(decoded2)
            Dim decoded3 = System.Convert.FromBase64String(cadena2)
            Dim credencial = ascii.GetString(decoded3)
            tfdconexion.EstableceCredenciales(credencial)

            Dim archivo As String = Rutafactura & "\" & Archivo_XML
            ' The request uses comprobante2 as generarXml left it, including any complement added
            ' after it was assigned.
            Dim resultadoTimbre As Profact.TimbraCFDI.ResultadoTimbre = tfdconexion.TimbraCFDI(comprobante2)

            If resultadoTimbre.Exitoso Then
                ' The folder is passed with a trailing backslash and the name separately. A save
                ' failure only shows a message; if reparar_xml then cannot load the file it
                ' throws, and the Catch below sets bolError although the stamp itself succeeded.
                If resultadoTimbre.GuardaXml(Rutafactura & "\", Archivo_XML) Then

                Else
                    MessageBox.Show("Ocurrió un error al guardar el comprobante")
                End If

                ' The image saved here as codigo.jpg is what GeneraPDFTimbrado loads from the same
                ' folder. Both names have to stay in step, or the stamped PDF throws when it loads
                ' the image.
                If resultadoTimbre.GuardaCodigoBidimensional(Rutafactura & "\", "codigo.jpg") Then

                Else
                    MessageBox.Show("Ocurrió un error al guardar el código bidimensional")

                End If


                ' These fields carry the stamp to later steps: guardarFactura reads the UUID and
                ' the certificate number, and GeneraPDFTimbrado prints all of them.
                foliFiscal = resultadoTimbre.FolioUUID
                noCertificado = resultadoTimbre.No_Certificado
                noCertificadoSat = resultadoTimbre.No_Certificado_SAT
                fechaCert = resultadoTimbre.FechaCertificacion
                selloCFDI = resultadoTimbre.SelloCFDI
                selloSAT = resultadoTimbre.SelloSAT
                cadena = resultadoTimbre.CadenaTimbre

                ' The success message appears before reparar_xml and consultaTimbres run, so a
                ' later exception in reparar_xml still sets bolError after the user has seen it.
                MsgBox("Timbrado Exitoso", MsgBoxStyle.Information, "Aviso")
                strProceso = "UUID: " & foliFiscal
                agregar_proceso()
                ' Reloads and re-saves the file just written by GuardaXml; its exception carries
                ' its own message and is caught below.
                reparar_xml()
                ' Balance check after each stamp; its own Try shows any error, so it never sets
                ' bolError.
                consultaTimbres()


            Else
                ' The service's description explains the refusal; the log line below records the
                ' same text.
                MessageBox.Show(resultadoTimbre.Descripcion)
                bolError = True
                strProceso = "Timbrado error: " & resultadoTimbre.Descripcion
                agregar_proceso()
            End If
        Catch ex As Exception
            ' Shows the full exception text, including the stack trace, not only the message.
            MessageBox.Show("Ocurrió un error: " & ex.ToString)
            bolError = True

        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Spells a whole number in upper-case Spanish words by recursion. The first matching Case
    ''' wins, so exact values come before each range and ranges rise in order. Examples: 16 gives
    ''' "DIECI" &amp; "SEIS" = "DIECISEIS"; 45 gives "CUARENTA Y CINCO"; 1 is "UN", so 21 gives
    ''' "VEINTIUN" and 21000 gives "VEINTIUN MIL".
    ''' </summary>
    Private Function CantidadLetra(ByVal value As Double) As String

        Select Case value
            Case 0
                CantidadLetra = "CERO"
            Case 1
                CantidadLetra = "UN"
            Case 2
                CantidadLetra = "DOS"
            Case 3
                CantidadLetra = "TRES"
            Case 4
                CantidadLetra = "CUATRO"
            Case 5
                CantidadLetra = "CINCO"
            Case 6
                CantidadLetra = "SEIS"
            Case 7
                CantidadLetra = "SIETE"
            Case 8
                CantidadLetra = "OCHO"
            Case 9
                CantidadLetra = "NUEVE"
            Case 10
                CantidadLetra = "DIEZ"
            Case 11
                CantidadLetra = "ONCE"
            Case 12
                CantidadLetra = "DOCE"
            Case 13
                CantidadLetra = "TRECE"
            Case 14
                CantidadLetra = "CATORCE"
            Case 15
                CantidadLetra = "QUINCE"
            ' Only 16 to 19 reach this Case, because 0 to 15 matched above; value − 10 supplies
            ' the units word.
            Case Is < 20
                CantidadLetra = "DIECI" & CantidadLetra(value - 10)
            Case 20
                CantidadLetra = "VEINTE"
            ' 21 to 29 are written as one word: 27 gives "VEINTI" & "SIETE" = "VEINTISIETE".
            Case Is < 30
                CantidadLetra = "VEINTI" & CantidadLetra(value - 20)
            Case 30
                CantidadLetra = "TREINTA"
            Case 40
                CantidadLetra = "CUARENTA"
            Case 50
                CantidadLetra = "CINCUENTA"
            Case 60
                CantidadLetra = "SESENTA"
            Case 70
                CantidadLetra = "SETENTA"
            Case 80
                CantidadLetra = "OCHENTA"
            Case 90
                CantidadLetra = "NOVENTA"
            Case Is < 100
                ' Tens plus units: 73 gives CantidadLetra(70) & " Y " & CantidadLetra(3) =
                ' "SETENTA Y TRES". The backslash is integer division, so 73 \ 10 is 7.
                CantidadLetra = CantidadLetra(Int(value \ 10) * 10) & " Y " & CantidadLetra(value Mod 10)
            Case 100
                CantidadLetra = "CIEN"
            Case Is < 200
                CantidadLetra = "CIENTO " & CantidadLetra(value - 100)
            Case 200, 300, 400, 600, 800
                ' Regular hundreds are formed by prefix: 300 gives "TRES" & "CIENTOS" =
                ' "TRESCIENTOS". 500, 700 and 900 are irregular and listed on their own.
                CantidadLetra = CantidadLetra(Int(value \ 100)) & "CIENTOS"
            Case 500
                CantidadLetra = "QUINIENTOS"
            Case 700
                CantidadLetra = "SETECIENTOS"
            Case 900
                CantidadLetra = "NOVECIENTOS"
            Case Is < 1000
                ' Hundreds plus the rest: 347 gives CantidadLetra(300) & " " & CantidadLetra(47) =
                ' "TRESCIENTOS CUARENTA Y SIETE".
                CantidadLetra = CantidadLetra(Int(value \ 100) * 100) & " " & CantidadLetra(value Mod 100)
            Case 1000
                CantidadLetra = "MIL"
            Case Is < 2000
                CantidadLetra = "MIL " & CantidadLetra(value Mod 1000)
            Case Is < 1000000
                CantidadLetra = CantidadLetra(Int(value \ 1000)) & " MIL"
                ' A nonzero remainder converts to True, so the rest is appended only when present:
                ' 5000 gives "CINCO MIL", 5020 gives "CINCO MIL VEINTE".
                If value Mod 1000 Then CantidadLetra = CantidadLetra & " " & CantidadLetra(value Mod 1000)
            Case 1000000
                CantidadLetra = "UN MILLON"
            Case Is < 2000000
                CantidadLetra = "UN MILLON " & CantidadLetra(value Mod 1000000)
            Case Is < 1000000000000
                ' Millions use floating division with Int, e.g. 3,500,000 gives CantidadLetra(3) &
                ' " MILLONES " followed by the words for 500,000.
                CantidadLetra = CantidadLetra(Int(value / 1000000)) & " MILLONES "
                If (value - Int(value / 1000000) * 1000000) Then CantidadLetra = CantidadLetra & " " & CantidadLetra(value - Int(value / 1000000) * 1000000)
            Case 1000000000000
                CantidadLetra = "UN BILLON"
            Case Is < 2000000000000
                ' Values from 1e12 up to 2e12 get "UN BILLON" plus the spelled remainder; larger
                ' ones go to Case Else and get a count of BILLONES.
                CantidadLetra = "UN BILLON " & CantidadLetra(value - Int(value / 1000000000000) * 1000000000000)
            Case Else
                CantidadLetra = CantidadLetra(Int(value / 1000000000000)) & " BILLONES"
                If (value - Int(value / 1000000000000) * 1000000000000) Then CantidadLetra = CantidadLetra & " " & CantidadLetra(value - Int(value / 1000000000000) * 1000000000000)
        End Select
    End Function

    ''' <summary>
    ''' Writes an amount as words plus hundredths for the PDF. Example: 1234.567 in MXN gives "MIL
    ''' DOSCIENTOS TREINTA Y CUATRO PESOS 56/100 M.N."; the cents are truncated, not rounded.
    ''' </summary>
    Private Function PrecioLetra(ByVal value As Decimal) As String
        ' Convert.ToInt32 accepts only values that fit in an Int32, about 2.1 billion; a larger
        ' amount throws OverflowException, which becomes the PDF methods' wrapped error.
        Dim IntValue As Integer = Convert.ToInt32(Math.Truncate(value))
        Dim DecValue As Decimal = value - IntValue
        Dim Cantidad As String = CantidadLetra(IntValue)
        ' Hundredths are truncated: a fraction of 0.567 becomes 56.7 and then 56.
        Dim Decimales As Integer = Convert.ToInt32(Math.Truncate(DecValue * 100))

        Dim sDecimales As String = Decimales
        ' A single digit is padded, so 5 cents prints as "05/100".
        If sDecimales.Length = 1 Then sDecimales = "0" & sDecimales
        ' Only the first three characters of vMoneda are compared, e.g. "MXN" followed by any
        ' description; an unknown code gets no currency word.
        If Mid(vMoneda, 1, 3) = "MXN" Then
            PrecioLetra = Cantidad & " PESOS " & sDecimales & "/100 M.N."
        ElseIf Mid(vMoneda, 1, 3) = "USD" Then
            PrecioLetra = Cantidad & " DOLARES " & sDecimales & "/100 USD"
        ElseIf Mid(vMoneda, 1, 3) = "EUR" Then
            PrecioLetra = Cantidad & " EUROS " & sDecimales & "/100 EUR"
        Else
            PrecioLetra = Cantidad & "    " & sDecimales & "/100 M. ."
        End If
    End Function


    ''' <summary>
    ''' Builds the Comprobante object for stamping from the module fields and the form's concept
    ''' grid. It computes the line amounts and taxes, updating vIVA, vIEPS, vIVARetenido and
    ''' vISRRetenido for the later steps, then hands the object over as comprobante2 and adds
    ''' complements. It writes no file; any exception is shown and sets bolError.
    ''' </summary>
    Public Sub generarXml()
        Try
            Dim conceptos() As ComprobanteConcepto
            Dim comprobante1 As Comprobante = New Comprobante()
            Dim emisor As ComprobanteEmisor
            Dim receptor As ComprobanteReceptor
            Dim expedidoEn As t_Ubicacion
            Dim regimenFiscal As ComprobanteEmisorRegimenFiscal()
            Dim domicilioFiscal As t_UbicacionFiscal
            Dim domicilio2 As t_Ubicacion
            Dim impuestos As ComprobanteImpuestos
            Dim traslados() As ComprobanteImpuestosTraslado
            Dim retenidos() As ComprobanteImpuestosRetencion
            Dim subTotal As Decimal

            '********************************************************************************* ENCABEZADOS COMPROBANTE Y EMISOR
            comprobante1.serie = vSerieEmisor
            ' Serie and folio come from the form as they were before incrementarContador runs; the
            ' database counters are advanced only after stamping.
            comprobante1.folio = vFolio
            ' The comprobante date and vFecha, which the PDFs print, come from two separate reads
            ' of the clock.
            comprobante1.fecha = DateTime.Now
            vFecha = DateTime.Now
            ' The account is set only when vCuenta has text; VB treats Nothing as equal to
            ' String.Empty here, so an unset field is skipped too.
            If vCuenta <> String.Empty Then comprobante1.NumCtaPago = vCuenta
            comprobante1.formaDePago = vFormaPago
            ' Only the first two characters of the payment method text are sent, e.g. "04 ..."
            ' becomes "04".
            comprobante1.metodoDePago = Mid(vMetodoPago, 1, 2)
            comprobante1.subTotal = vSubTotal
            comprobante1.total = vTotal
            ' A zero amount ("0", "0.0") turns the discount off. Payroll always drops it and sets
            ' vDescuentos back to "0" for the PDF.
            If Val(vDescuentos) <> 0 And bolNomina = False Then
                comprobante1.descuentoSpecified = True
                comprobante1.descuento = CDec(vDescuentos)
                comprobante1.motivoDescuento = vMotivoDescuento
            Else
                comprobante1.descuentoSpecified = False
                vDescuentos = "0"
            End If

            ' The currency code is the first three characters of the form's currency text, the
            ' same rule PrecioLetra and the PDF label use.
            comprobante1.Moneda = Mid(vMoneda, 1, 3)
            ' An unmatched type text leaves tipoDeComprobante at its default value.
            If vTipoComprobanteGenerado = "egreso" Then
                comprobante1.tipoDeComprobante = ComprobanteTipoDeComprobante.egreso
            ElseIf vTipoComprobanteGenerado = "ingreso" Then
                comprobante1.tipoDeComprobante = ComprobanteTipoDeComprobante.ingreso
            ElseIf vTipoComprobanteGenerado = "traslado" Then
                comprobante1.tipoDeComprobante = ComprobanteTipoDeComprobante.traslado
            End If
            comprobante1.LugarExpedicion = vExpedicion

            'emisor
            emisor = New ComprobanteEmisor()
            emisor.rfc = vRfcEmisor
            ' Copies the emitter RFC into strRfc so incrementarContador updates the EMISORES row
            ' of this same emitter.
            strRfc = vRfcEmisor
            emisor.nombre = vEmpresaEmisor
            ' Payroll omits the emitter's fiscal address. Optional address parts are set only when
            ' they have text, so empty text produces no attribute.
            If bolNomina = False Then
                domicilioFiscal = New t_UbicacionFiscal()
                domicilioFiscal.calle = vCalleEmisor
                domicilioFiscal.municipio = vMunicipioEmisor
                domicilioFiscal.estado = vEstadoEmisor
                domicilioFiscal.pais = vPaisEmisor
                domicilioFiscal.codigoPostal = vCpEmisor
                If vNoExtEmisor <> String.Empty Then domicilioFiscal.noExterior = vNoExtEmisor
                If vNoIntEmisor <> String.Empty Then domicilioFiscal.noInterior = vNoIntEmisor
                If vColoniaEmisor <> String.Empty Then domicilioFiscal.colonia = vColoniaEmisor
                If vLocalidadEmisor <> String.Empty Then domicilioFiscal.localidad = vLocalidadEmisor
                emisor.DomicilioFiscal = domicilioFiscal
            End If

            ' One-element regime array holding the first three characters of the form's regime
            ' text.
            regimenFiscal = New ComprobanteEmisorRegimenFiscal(0) {}
            regimenFiscal(0) = New ComprobanteEmisorRegimenFiscal()
            regimenFiscal(0).Regimen = Mid(vRegimenEmisor, 1, 3)
            emisor.RegimenFiscal = regimenFiscal
            ' The issuing-branch address is added only for a branch and never for payroll; the
            ' country is always set, the other parts only when they have text.
            If bolExpedicionSucursal = True And bolNomina = False Then
                expedidoEn = New t_Ubicacion()
                expedidoEn.pais = vPaisEmisorExp
                If vCalleEmisorExp <> String.Empty Then expedidoEn.calle = vCalleEmisorExp
                If vNoExtEmisorExp <> String.Empty Then expedidoEn.noExterior = vNoExtEmisorExp
                If vNoIntEmisorExp <> String.Empty Then expedidoEn.noInterior = vNoIntEmisorExp
                If vColoniaEmisorExp <> String.Empty Then expedidoEn.colonia = vColoniaEmisorExp
                If vMunicipioEmisorExp <> String.Empty Then expedidoEn.municipio = vMunicipioEmisorExp
                If vEstadoEmisorExp <> String.Empty Then expedidoEn.estado = vEstadoEmisorExp
                If vCpEmisorExp <> String.Empty Then expedidoEn.codigoPostal = vCpEmisorExp
                emisor.ExpedidoEn = expedidoEn
            End If

            comprobante1.Emisor = emisor

            '********************************************************************************* ENCABEZADOS COMPROBANTE Y EMISOR FIN

            '********************************************************************************* ENCABEZADOS RECEPTOR
            receptor = New ComprobanteReceptor()
            ' Receptor RFC and name are always set; the receptor address is added only outside
            ' payroll.
            receptor.rfc = vRfcReceptor
            receptor.nombre = vEmpresaReceptor

            If bolNomina = False Then
                domicilio2 = New t_Ubicacion()
                domicilio2.pais = vPaisReceptor
                If vCalleReceptor <> String.Empty Then domicilio2.calle = vCalleReceptor
                If vNoExtReceptor <> String.Empty Then domicilio2.noExterior = vNoExtReceptor
                If vColoniaReceptor <> String.Empty Then domicilio2.colonia = vColoniaReceptor
                If vMunicipioReceptor <> String.Empty Then domicilio2.municipio = vMunicipioReceptor
                If vEstadoReceptor <> String.Empty Then domicilio2.estado = vEstadoReceptor
                If vCpReceptor <> String.Empty Then domicilio2.codigoPostal = vCpReceptor
                receptor.Domicilio = domicilio2
            End If
            comprobante1.Receptor = receptor
            '********************************************************************************* ENCABEZADOS RECEPTOR FIN

            '********************************************************************************* CONCEPTOS
            conceptos = New ComprobanteConcepto(300) {}
            ' Counter converted from "1" to the integer 1; it is both the array position (minus 1)
            ' and the noIdentificacion of each concept.
            Dim noIdentificador As Integer = "1"


            ' The concept array has 301 slots (0 to 300). Unfilled slots stay Nothing, and a 302nd
            ' filled row throws IndexOutOfRangeException, which ends in the Catch with bolError
            ' set.
            For Each Row As DataGridViewRow In frmFacturacion.dgvConceptos.Rows
                ' Rows whose quantity cell is empty, such as the grid's new-row line, are skipped
                ' and do not use up a number.
                If Not Row.Cells(0).Value = Nothing Then
                    conceptos(noIdentificador - 1) = New ComprobanteConcepto()
                    conceptos(noIdentificador - 1).cantidad = CDec(Row.Cells(0).Value.ToString)
                    conceptos(noIdentificador - 1).unidad = Row.Cells(1).Value.ToString
                    ' noIdentificacion numbers only the filled rows: 1, 2, 3… in grid order.
                    conceptos(noIdentificador - 1).noIdentificacion = noIdentificador
                    conceptos(noIdentificador - 1).descripcion = Row.Cells(2).Value.ToString
                    conceptos(noIdentificador - 1).valorUnitario = CDec(Row.Cells(3).Value.ToString)
                    ' Line amount is quantity × unit price, e.g. 3 × 12.50 = 37.50, recomputed
                    ' here rather than read from the grid's total column.
                    conceptos(noIdentificador - 1).importe = CDec(Row.Cells(0).Value.ToString) * Row.Cells(3).Value.ToString
                    ' The taxes below are computed from this local sum of the grid rows, not from
                    ' vSubTotal, which still supplies comprobante1.subTotal.
                    subTotal = subTotal + conceptos(noIdentificador - 1).importe
                    noIdentificador = noIdentificador + 1
                End If
            Next


            comprobante1.Conceptos = conceptos
            '*******************************************************************************CONCEPTOS FIN

            '*******************************************************************************IMPUESTOS TRASLADADOS Y RETENIDOS
            traslados = New ComprobanteImpuestosTraslado(1) {}


            ' Impuestos is always attached, even when no tax applies.
            impuestos = New ComprobanteImpuestos()
            comprobante1.Impuestos = impuestos
            ' A tax that does not apply is 0 here, not the amount of the previous comprobante.
            vIVA = 0 : vIEPS = 0 : vIVARetenido = 0 : vISRRetenido = 0
            ' IVA is skipped in payroll; the two-slot array keeps IVA in slot 0 and IEPS in slot
            ' 1, so with IEPS alone slot 0 stays Nothing.
            If bolIva = True And bolNomina = False Then
                traslados(0) = New ComprobanteImpuestosTraslado()
                ' IVA base is the grid subtotal minus vDescuento percent: 1000 with a 10 percent
                ' discount and a rate of "16" gives 900 × 16 / 100 = 144.
                traslados(0).importe = (subTotal - (subTotal * (vDescuento / 100))) * vIvaPorsentaje / 100
                vIVA = (subTotal - (subTotal * (vDescuento / 100))) * vIvaPorsentaje / 100 'iva Trasladado
                traslados(0).impuesto = ComprobanteImpuestosTrasladoImpuesto.IVA
                traslados(0).tasa = vIvaPorsentaje
                impuestos.Traslados = traslados
            End If

            ' IEPS has no payroll check; it is added whenever bolIeps is set and uses the same
            ' discounted base.
            If bolIeps = True Then
                traslados(1) = New ComprobanteImpuestosTraslado()
                traslados(1).importe = (subTotal - (subTotal * (vDescuento / 100))) * vIepsPorsentaje / 100
                vIEPS = (subTotal - (subTotal * (vDescuento / 100))) * vIepsPorsentaje / 100 'ieps Trasladado
                traslados(1).impuesto = ComprobanteImpuestosTrasladoImpuesto.IEPS
                traslados(1).tasa = vIepsPorsentaje
                impuestos.Traslados = traslados
            End If


            ' Two retention slots: 0 for IVA and 1 for ISR.
            retenidos = New ComprobanteImpuestosRetencion(1) {}
            If bolIvaRetenido = True Then 'iva retenido
                retenidos(0) = New ComprobanteImpuestosRetencion()
                ' vTipoIvaRetenido is the combo index. Index 0 keeps two thirds of the IVA,
                ' rounded to two decimals: 144 gives 96. Index 1 takes 4 percent of the discounted
                ' base: 900 gives 36. Any other index leaves the retention at 0.
                If vTipoIvaRetenido = 0 Then
                    vIVARetenido = Math.Round(((vIVA / 3) * 2), 2)
                ElseIf vTipoIvaRetenido = 1 Then
                    vIVARetenido = ((subTotal - (subTotal * (vDescuento / 100))) * 4) / 100
                End If

                retenidos(0).importe = vIVARetenido
                retenidos(0).impuesto = ComprobanteImpuestosRetencionImpuesto.IVA
                impuestos.Retenciones = retenidos
            End If

            If bolIsr = True Then 'isr retenido
                retenidos(1) = New ComprobanteImpuestosRetencion()
                ' ISR retention is a fixed 10 percent of the discounted base: 900 gives 90.
                vISRRetenido = ((subTotal - (subTotal * (vDescuento / 100))) * 10) / 100
                retenidos(1).importe = vISRRetenido
                retenidos(1).impuesto = ComprobanteImpuestosRetencionImpuesto.ISR
                impuestos.Retenciones = retenidos
            End If
            ' timbrar sends comprobante2, so anything that has to be stamped must be on it by the
            ' time timbrar runs. A failure in this Sub sets bolError, so the stamping steps do not
            ' send comprobante2 from the previous build.
            comprobante2 = comprobante1
            If bolComplemento = True Then
                ' vTipoComplemento is the complement combo's SelectedIndex, so 22 means its 23rd
                ' entry.
                If vTipoComplemento = 22 Then
                    complemento_ine()
                End If
            End If
            If bolNomina = True Then
                complemento_nomina()
            End If
        Catch ex As Exception
            ' comprobante2 is replaced only when the build reaches the assignment above; a failure
            ' before it leaves the previous object there, which bolError keeps from being sent.
            bolError = True
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error")
        End Try


    End Sub
    Public Sub reparar_xml()
        Try
            Dim xmlDom As New XmlDocument
            ' Loads the stamped XML written by timbrar and saves it again through XmlDocument, so
            ' the file on disk is left as XmlDocument writes it.
            xmlDom.Load(Rutafactura & "\" & Archivo_XML)
            xmlDom.Save(Rutafactura & "\" & Archivo_XML)
            xmlDom = Nothing
            strProceso = "Reparacion de XML: " & Archivo_XML
            agregar_proceso()
        Catch ex As Exception
            'controlo el error y lo propago "hacia arriba"
            Throw New Exception("Error al generar archivo PDF (" & ex.Message & ")")
        End Try
    End Sub
    ''' <summary>
    ''' Draws the stamped invoice on letter-size pages with iTextSharp at absolute coordinates
    ''' (points, origin at the bottom left), then opens the file. It reads only module fields, the
    ''' form's concept grid and codigo.jpg. Any error is rethrown wrapped, and the file is opened
    ''' only when drawing succeeded.
    ''' </summary>
    Public Sub GeneraPDFTimbrado(ByVal vArchivoXml As String, ByVal vRuta As String)
        ' The amount in words is built from vTotal, the form's total, not from the totals computed
        ' below.
        Dim vTotalLetra As String = PrecioLetra(vTotal)
        ' Creates or empties the PDF file first; the FileStream below opens it again with
        ' FileMode.Create.
        Dim archivo As FileStream = File.Create(vArchivoXml.Replace(".xml", ".pdf"))
        archivo.Close()

        ' Zero margins, so every coordinate below is measured from the page edge.
        Dim documento As New Document(PageSize.LETTER, 0, 0, 0, 0)
        Dim writer As iTextSharp.text.pdf.PdfWriter
        Dim cb As PdfContentByte
        Dim bf As BaseFont
        Dim logo, logo2 As Image
        Dim ColorPrincipal As New BaseColor(0, 74, 127)

        Dim PosY, PosY2, PosY3, contlineas, lineas As Integer

        Dim arr(20) As String

        Try
            Dim flujo As New FileStream(vArchivoXml.Replace(".xml", ".pdf"), FileMode.Create, FileAccess.Write, FileShare.None)
            writer = PdfWriter.GetInstance(documento, flujo)
            ' The page event draws the footer each time a page ends, including pages added by
            ' NewPage below.
            Dim eventos As New itsEvents()
            writer.PageEvent = eventos
            documento.Open()
            cb = writer.DirectContent
            documento.NewPage()
            cb.BeginText()
            ' The template name sets the stroke and fill colour and ColorPrincipal; any other name
            ' leaves the content's colours at their defaults while ColorPrincipal keeps the blue
            ' it was declared with.
            If strPlantilla = "AZUL" Then
                cb.SetColorStroke(New BaseColor(0, 74, 127))
                cb.SetColorFill(New BaseColor(0, 74, 127))
                ColorPrincipal = New BaseColor(0, 74, 127)
            ElseIf strPlantilla = "VERDE" Then
                cb.SetColorStroke(New BaseColor(0, 127, 14))
                cb.SetColorFill(New BaseColor(0, 127, 14))
                ColorPrincipal = New BaseColor(0, 127, 14)
            ElseIf strPlantilla = "ROJA" Then
                cb.SetColorStroke(New BaseColor(127, 0, 0))
                cb.SetColorFill(New BaseColor(127, 0, 0))
                ColorPrincipal = New BaseColor(127, 0, 0)
            ElseIf strPlantilla = "AMARILLA" Then
                cb.SetColorStroke(New BaseColor(255, 216, 0))
                cb.SetColorFill(New BaseColor(255, 216, 0))
                ColorPrincipal = New BaseColor(255, 216, 0)
            End If


            '#Region "ENCABEZADO"
            cb.MoveTo(295, 579)
            ' Header frame from x 295 to 570 and y 579 to 750; the two filled tabs that follow
            ' later receive white label text.
            cb.LineTo(570, 579)
            cb.LineTo(570, 750)
            cb.LineTo(295, 750)
            cb.ClosePathStroke()



            cb.MoveTo(297, 655)
            cb.LineTo(390, 655)
            cb.LineTo(390, 685)
            cb.LineTo(297, 685)
            cb.Fill()

            cb.MoveTo(40, 660)
            cb.LineTo(190, 660)
            cb.LineTo(190, 675)
            cb.LineTo(40, 675)
            cb.Fill()

            '**************************************************************************************************************************************************************************************
            'NUMERO DE SERIE
            '**************************************************************************************************************************************************************************************

            cb.MoveTo(40, 555)
            ' Frame for the column headings of the concept list, y 555 to 575.
            cb.LineTo(570, 555)
            cb.LineTo(570, 575)
            cb.LineTo(40, 575)
            cb.ClosePathStroke()

            ' The QR image is placed at x 195, y 583 and scaled to 92 × 92 points.
            logo2 = Image.GetInstance(vRuta & "\" & "codigo.jpg")
            logo2.SetAbsolutePosition(195, 583)
            logo2.ScaleAbsoluteWidth(92)
            logo2.ScaleAbsoluteHeight(92)
            documento.Add(logo2)

            '****************************************************************************** LOGO

            If rutaLogo <> "" Then
                ' The logo is drawn only when its path is set and the file exists; ScaleToFit
                ' keeps its proportions inside 240 × 100 points.
                If File.Exists(rutaLogo) Then
                    logo = Image.GetInstance(rutaLogo)
                    logo.SetAbsolutePosition(40, 680)
                    logo.ScaleToFit(240, 100)
                    documento.Add(logo)
                End If
            End If

            '****************************************************************************** LOGO FIN

            'Tamaño y tipo de letra a utilizar.
            bf = FontFactory.GetFont("Helvetica", 12, iTextSharp.text.Font.NORMAL).BaseFont
            ' Emitter lines at 7 points, stepping down 12 points from y 740.
            cb.SetFontAndSize(bf, 7)
            cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
            cb.ShowTextAligned(0, vEmpresaEmisor, 300, 740, 0)
            cb.ShowTextAligned(0, vCalleEmisor & " " & vNoExtEmisor & " " & vNoIntEmisor, 300, 728, 0)
            cb.ShowTextAligned(0, vColoniaEmisor, 300, 716, 0)
            cb.ShowTextAligned(0, vEstadoEmisor & " " & vLocalidadEmisor & " " & vMunicipioEmisor & " " & vCpEmisor, 300, 704, 0)
            'Tamaño y tipo de letra a utilizar.
            cb.SetFontAndSize(bf, 8)
            cb.ShowTextAligned(0, "RFC EMISOR: " & vRfcEmisor, 300, 692, 0)
            cb.ShowTextAligned(0, vExpedicion, 391, 675, 0)
            ' vFecha is a DateTime and is converted to text in the current culture's format to be
            ' drawn.
            cb.ShowTextAligned(0, vFecha, 391, 659, 0)

            cb.SetFontAndSize(bf, 7)
            cb.ShowTextAligned(0, vEmpresaReceptor, 300, 645, 0)
            cb.ShowTextAligned(0, vCalleReceptor & " " & vNoExtReceptor, 300, 633, 0)
            cb.ShowTextAligned(0, vColoniaReceptor, 300, 621, 0)
            cb.ShowTextAligned(0, vEstadoReceptor & " " & vLocalidadReceptor & " " & vMunicipioReceptor & " " & vCpReceptor, 300, 609, 0)
            'Tamaño y tipo de letra a utilizar.
            cb.SetFontAndSize(bf, 8)
            cb.ShowTextAligned(0, "RFC RECEPTOR: " & vRfcReceptor, 300, 597, 0)

            bf = FontFactory.GetFont("Helvetica", 12, iTextSharp.text.Font.ITALIC).BaseFont
            cb.SetFontAndSize(bf, 6)
            cb.ShowTextAligned(0, "Cliente: " & vPersonas, 300, 585, 0)

            bf = FontFactory.GetFont("Helvetica", 12, iTextSharp.text.Font.NORMAL).BaseFont
            cb.SetFontAndSize(bf, 8)
            ' The UUID from timbrar goes above the header frame, at y 777.
            cb.ShowTextAligned(0, "Folio Fiscal: " & foliFiscal, 300, 777, 0)

            ' Only egreso and ingreso get a title line; traslado prints none.
            Select Case vTipoComprobanteGenerado
                Case "egreso"
                    cb.ShowTextAligned(0, "NC_" & vSerieEmisor & " " & vFolio, 300, 765, 0)
                Case "ingreso"
                    cb.ShowTextAligned(0, "Factura Electronica (CFDI) FACTURA_" & vSerieEmisor & " " & vFolio, 300, 765, 0)
                Case "traslado"

            End Select


            '***********************************************************************************************************************************************************************************
            'GUARDAR NUMERO DE SERIE, FOLIO Y SU VALORES
            '***********************************************************************************************************************************************************************************

            bf = FontFactory.GetFont("Helvetica", 12, iTextSharp.text.Font.BOLD).BaseFont
            ' White bold text over the filled tabs drawn earlier.
            cb.SetFontAndSize(bf, 10)
            cb.SetColorFill(iTextSharp.text.BaseColor.WHITE)
            cb.ShowTextAligned(0, "Lugar, Fecha y", 298, 671, 0)
            cb.ShowTextAligned(0, "Hora de Emisión:", 298, 660, 0)
            cb.ShowTextAligned(0, "Sello del SAT", 60, 663, 0)


            Dim intTam As Integer
            Dim inttotRen As Integer
            ' The SAT seal is wrapped at 30 characters per line, starting at y 650 and going down
            ' 10 points per line.
            intTam = Len(selloSAT)
            PosY = 650
            cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)

            bf = FontFactory.GetFont("Helvetica", 12, iTextSharp.text.Font.NORMAL).BaseFont
            cb.SetFontAndSize(bf, 8)

            ' The count uses floating division and rounds on assignment, so it can exceed the
            ' lines needed by one: 50 characters gives 1.67 + 1, rounded to 3. The extra Mid
            ' returns an empty string, which draws nothing.
            If intTam Mod 30 > 0 Then
                inttotRen = (intTam / 30) + 1
            Else
                inttotRen = (intTam / 30)
            End If
            ' arr has indices 0 to 20, so any text wrapped through it must need at most 21 lines.
            For j = 0 To inttotRen - 1

                arr(j) = Mid(selloSAT, 1 + (j * 30), 30)
                cb.ShowTextAligned(0, arr(j), 40, PosY, 0)
                PosY = PosY - 10
            Next


            '********************************************************************************************************************************************************************************
            'ENCABEZADO
            cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
            ' Column headings sit inside the frame drawn at y 555 to 575.
            cb.SetFontAndSize(bf, 10)

            cb.ShowTextAligned(0, "Cant.", 45, 562, 0)
            cb.ShowTextAligned(0, "Unidad", 75, 562, 0)
            cb.ShowTextAligned(0, "Conceptos", 130, 562, 0)
            cb.ShowTextAligned(0, "P. Unitario", 455, 562, 0)
            cb.ShowTextAligned(0, "Total", 530, 562, 0)

            '*****************************************************************************************************************************************************************************************

            '*********************************************************************************************************************************************************************************************
            'PARTIDAS
            '*********************************************************************************************************************************************************************************************
            Dim nume As Integer = "1"
            ' Rows start at y 540. Each filled row prints quantity, unit, unit price and the
            ' grid's own total column, then its description wrapped at 68 characters, 10 points
            ' per line.
            PosY = 540
            For Each Row As DataGridViewRow In frmFacturacion.dgvConceptos.Rows
                ' Same empty-row rule as generarXml, so the PDF lists the same rows that were sent
                ' for stamping.
                If Not Row.Cells(0).Value = Nothing Then

                    ' 150 points is the lowest row position; below it a new page starts at y 750,
                    ' after closing the open text block because the footer opens its own.
                    If PosY > 150 Then
                        bf = FontFactory.GetFont("Courier", 12, iTextSharp.text.Font.NORMAL).BaseFont
                        cb.SetFontAndSize(bf, 7) 'tamaño letra

                        cb.ShowTextAligned(0, Row.Cells(0).Value.ToString, 40, PosY, 0) 'cantidad
                        cb.ShowTextAligned(0, Row.Cells(1).Value.ToString, 75, PosY, 0) 'm4
                        cb.ShowTextAligned(0, Row.Cells(3).Value.ToString, 455, PosY, 0) 'vunitario
                        ' Every cell printed here is read with .Value.ToString, so an empty unit,
                        ' description, price or total cell throws and the PDF fails with the
                        ' wrapped error.
                        cb.ShowTextAligned(0, Row.Cells(4).Value.ToString, 520, PosY, 0) 'subtotal

                        intTam = Len(Row.Cells(2).Value.ToString.Trim)

                        ' Description lines: 150 characters gives 2.2 + 1, rounded to 3 lines of
                        ' 68 characters.
                        If intTam Mod 68 > 0 Then
                            inttotRen = (intTam / 68) + 1
                        Else
                            inttotRen = (intTam / 68)
                        End If

                        Dim PosY5 As Integer
                        PosY5 = PosY
                        ' PosY5 places each description line and PosY follows as the page cursor;
                        ' both restart at 750 when a description runs past the bottom.
                        For k = 0 To inttotRen - 1
                            If PosY > 150 Then
                                arr(k) = Mid(Row.Cells(2).Value.ToString.Trim, 1 + (k * 68), 68)
                                cb.ShowTextAligned(0, arr(k).Trim, 130, PosY5, 0) 'descripcion
                                PosY5 = PosY5 - 10
                                PosY = PosY - 10
                            Else
                                ' Page break inside a long description: the text block is closed,
                                ' the page turned, and font and colour set again because a new
                                ' text block does not keep them.
                                cb.EndText()
                                documento.NewPage()
                                PosY = 750
                                PosY5 = 750
                                cb.BeginText()
                                cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                                bf = FontFactory.GetFont("Courier", 12, iTextSharp.text.Font.NORMAL).BaseFont
                                cb.SetFontAndSize(bf, 7) 'tamaño letra
                                arr(k) = Mid(Row.Cells(2).Value.ToString.Trim, 1 + (k * 68), 68)
                                cb.ShowTextAligned(0, arr(k).Trim, 130, PosY5, 0) 'descripcion
                                PosY5 = PosY5 - 10
                                PosY = PosY - 10
                            End If

                        Next
                        ' nume counts printed rows but is not drawn.
                        nume = nume + 1
                        ' A 14-point gap separates rows: a row with a two-line description
                        ' starting at 540 leaves the cursor at 540 − 20 − 14 = 506.
                        PosY = PosY - 14
                    Else
                        ' Page break before a row starts; the row is then drawn exactly as in the
                        ' branch above, from y 750.
                        cb.EndText()
                        documento.NewPage()
                        PosY = 750
                        cb.BeginText()
                        cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                        bf = FontFactory.GetFont("Courier", 12, iTextSharp.text.Font.NORMAL).BaseFont
                        cb.SetFontAndSize(bf, 7) 'tamaño letra

                        cb.ShowTextAligned(0, Row.Cells(0).Value.ToString, 40, PosY, 0) 'cantidad
                        cb.ShowTextAligned(0, Row.Cells(1).Value.ToString, 75, PosY, 0) 'm4
                        cb.ShowTextAligned(0, Row.Cells(3).Value.ToString, 455, PosY, 0) 'vunitario
                        cb.ShowTextAligned(0, Row.Cells(4).Value.ToString, 520, PosY, 0) 'subtotal

                        intTam = Len(Row.Cells(2).Value.ToString.Trim)

                        If intTam Mod 68 > 0 Then
                            inttotRen = (intTam / 68) + 1
                        Else
                            inttotRen = (intTam / 68)
                        End If

                        Dim PosY5 As Integer
                        PosY5 = PosY
                        For k = 0 To inttotRen - 1
                            If PosY > 150 Then
                                arr(k) = Mid(Row.Cells(2).Value.ToString.Trim, 1 + (k * 68), 68)
                                cb.ShowTextAligned(0, arr(k).Trim, 130, PosY5, 0) 'descripcion
                                PosY5 = PosY5 - 10
                                PosY = PosY - 10
                            Else
                                cb.EndText()
                                documento.NewPage()
                                PosY = 750
                                PosY5 = 750
                                cb.BeginText()
                                cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                                bf = FontFactory.GetFont("Courier", 12, iTextSharp.text.Font.NORMAL).BaseFont
                                cb.SetFontAndSize(bf, 7) 'tamaño letra
                                arr(k) = Mid(Row.Cells(2).Value.ToString.Trim, 1 + (k * 68), 68)
                                cb.ShowTextAligned(0, arr(k).Trim, 130, PosY5, 0) 'descripcion
                                PosY5 = PosY5 - 10
                                PosY = PosY - 10
                            End If

                        Next
                        nume = nume + 1
                        PosY = PosY - 14
                    End If

                End If
            Next

            bf = FontFactory.GetFont("Courier", 12, iTextSharp.text.Font.NORMAL).BaseFont
            cb.SetFontAndSize(bf, 8)
            ' The comment is wrapped at 105 characters, starting 7 points under the cursor, with
            ' the same page-break rule as the rows.
            intTam = Len(vComentario.Trim)

            If intTam Mod 105 > 0 Then
                inttotRen = (intTam / 105) + 1
            Else
                inttotRen = (intTam / 105)
            End If


            Dim PosY6 As Integer
            PosY6 = PosY - 7
            For k = 0 To inttotRen - 1
                If PosY > 150 Then
                    arr(k) = Mid(vComentario.Trim, 1 + (k * 105), 105)
                    cb.ShowTextAligned(0, arr(k).Trim, 50, PosY6, 0) 'descripcion
                    PosY6 = PosY6 - 10
                    PosY = PosY - 10
                Else
                    cb.EndText()
                    documento.NewPage()
                    PosY = 750
                    PosY6 = 750
                    cb.BeginText()
                    cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                    cb.SetFontAndSize(bf, 8)
                    arr(k) = Mid(vComentario.Trim, 1 + (k * 105), 105)
                    cb.ShowTextAligned(0, arr(k).Trim, 50, PosY6, 0) 'descripcion
                    PosY6 = PosY6 - 10
                    PosY = PosY - 10
                End If

            Next

            bf = FontFactory.GetFont("Helvetica", 12, iTextSharp.text.Font.NORMAL).BaseFont
            cb.SetFontAndSize(bf, 8)
            cb.SetColorFill(ColorPrincipal)

            ' The totals box is 85 points tall, and the boxes beside and below it reach 115 points
            ' under PosY. With PosY at 150 or less, the rows' own limit, they would reach the
            ' footer, so they move to a new page and are drawn 10 points down from y 750.
            If PosY > 150 Then
                ' 25 points of space above the totals box.
                PosY = PosY - 25
                'CUADRO TOTALES
                cb.MoveTo(470, PosY - 85)
                cb.LineTo(570, PosY - 85)
                cb.LineTo(570, PosY)
                cb.LineTo(470, PosY)
                cb.ClosePathStroke()

                bf = FontFactory.GetFont("Helvetica", 12, iTextSharp.text.Font.BOLD).BaseFont
                cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                cb.SetFontAndSize(bf, 10)

                ' Amounts are left-aligned at x 480 and labels right-aligned at x 460 (alignment
                ' 2), so the two columns meet at the box edge.
                cb.ShowTextAligned(0, vSubTotal.ToString("C"), 480, PosY - 12, 0)
                cb.ShowTextAligned(0, vDescuentos, 480, PosY - 22, 0)
                ' vDescuentos is the discount amount as text, converted for the subtraction: 1000
                ' − "100" gives 900. generarXml set it to "0" when no discount applies.
                cb.ShowTextAligned(0, (vSubTotal - vDescuentos).ToString("C"), 480, PosY - 32, 0)
                cb.ShowTextAligned(0, vIVA.ToString("C"), 480, PosY - 42, 0)
                cb.ShowTextAligned(0, vIEPS.ToString("C"), 480, PosY - 52, 0)
                cb.ShowTextAligned(0, vIVARetenido.ToString("C"), 480, PosY - 62, 0)
                cb.ShowTextAligned(0, vISRRetenido.ToString("C"), 480, PosY - 72, 0)

                ' This total subtracts the discount amount, while guardarFactura stores a total
                ' computed from the percentage vDescuento; the two agree only when the amount
                ' equals subtotal × percentage / 100.
                cb.ShowTextAligned(0, ((vSubTotal - vDescuentos) + vIVA + vIEPS - vIVARetenido - vISRRetenido).ToString("C"), 480, PosY - 82, 0)

                cb.SetFontAndSize(bf, 10)
                cb.ShowTextAligned(2, "Subtotal:", 460, PosY - 12, 0)
                cb.ShowTextAligned(2, "Descuento:", 460, PosY - 22, 0)
                cb.ShowTextAligned(2, "Subtotal:", 460, PosY - 32, 0)
                cb.ShowTextAligned(2, "IVA " & vIvaPorsentaje & "%", 460, PosY - 42, 0)
                cb.ShowTextAligned(2, "IEPS " & vIepsPorsentaje & "%", 460, PosY - 52, 0)
                cb.ShowTextAligned(2, "IVA Ret ", 460, PosY - 62, 0)
                cb.ShowTextAligned(2, "ISR Ret " & IsrRetencionPorsentaje & "%", 460, PosY - 72, 0)
                cb.ShowTextAligned(2, "Total (" & Mid(vMoneda, 1, 3) & "):", 460, PosY - 82, 0) '****************************************************************************************************************************************************************
                'CUADRO LETRA
                cb.SetColorFill(ColorPrincipal)
                cb.SetFontAndSize(bf, 6)
                ' lineas follows the lower edge of the last box drawn. With PosY at 400: the words
                ' box spans 372 to 400, the regime bar 331 to 343, and the regime box 310 to 328,
                ' leaving lineas at 328.
                lineas = PosY
                cb.MoveTo(40, PosY - 28)
                cb.LineTo(380, PosY - 28)
                cb.LineTo(380, lineas)
                cb.LineTo(40, lineas)
                cb.ClosePathStroke()
                cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                cb.ShowTextAligned(0, vTotalLetra, 50, lineas - 10, 0)
                cb.ShowTextAligned(0, "(Tipo de Cambio: " & vTipoCambio & ")", 50, lineas - 20, 0)
                cb.SetFontAndSize(bf, 8)
                cb.ShowTextAligned(0, "FORMA DE PAGO: " & vFormaPago, 50, lineas - 40, 0)
                cb.ShowTextAligned(0, "METODO DE PAGO: " & Mid(vMetodoPago, 1, 2), 50, lineas - 50, 0)
                cb.ShowTextAligned(0, "No. Cuenta: " & vCuenta, 300, lineas - 50, 0)

                '****************************************************************************************************************************************************************
                'REGIMEN FISCAL
                cb.SetColorFill(ColorPrincipal)
                ' The regime bar starts 57 points under the top of the words box, below the
                ' payment lines printed at 40 and 50 points down.
                PosY2 = lineas - 32 - 25
                cb.MoveTo(40, lineas - 32 - 12 - 25)
                cb.LineTo(380, lineas - 32 - 12 - 25)
                cb.LineTo(380, PosY2)
                cb.LineTo(40, PosY2)
                cb.Fill()
                cb.SetColorFill(iTextSharp.text.BaseColor.WHITE)
                cb.ShowTextAligned(0, "Régimen Fiscal", 60, PosY2 - 9, 0)

                lineas = PosY2 - 15
                cb.MoveTo(40, PosY2 - 15 - 18)
                cb.LineTo(380, PosY2 - 15 - 18)
                cb.LineTo(380, lineas)
                cb.LineTo(40, lineas)
                cb.ClosePathStroke()
                cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                cb.SetFontAndSize(bf, 7)
                cb.ShowTextAligned(0, vRegimenEmisor, 50, lineas - 12, 0)
            Else
                cb.EndText()
                documento.NewPage()
                PosY = 750
                cb.BeginText()
                cb.SetFontAndSize(bf, 10)
                cb.SetColorFill(ColorPrincipal)

                'CUADRO TOTALES
                cb.MoveTo(470, PosY - 10 - 85)
                cb.LineTo(570, PosY - 10 - 85)
                cb.LineTo(570, PosY - 10)
                cb.LineTo(470, PosY - 10)
                cb.ClosePathStroke()

                bf = FontFactory.GetFont("Helvetica", 12, iTextSharp.text.Font.BOLD).BaseFont
                cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                cb.SetFontAndSize(bf, 10)

                cb.ShowTextAligned(0, vSubTotal.ToString("C"), 480, PosY - 22, 0)
                cb.ShowTextAligned(0, vDescuentos, 480, PosY - 32, 0)
                cb.ShowTextAligned(0, (vSubTotal - vDescuentos).ToString("C"), 480, PosY - 42, 0)
                cb.ShowTextAligned(0, vIVA.ToString("C"), 480, PosY - 52, 0)
                cb.ShowTextAligned(0, vIEPS.ToString("C"), 480, PosY - 62, 0)
                cb.ShowTextAligned(0, vIVARetenido.ToString("C"), 480, PosY - 72, 0)
                cb.ShowTextAligned(0, vISRRetenido.ToString("C"), 480, PosY - 82, 0)

                cb.ShowTextAligned(0, ((vSubTotal - vDescuentos) + vIVA + vIEPS - vIVARetenido - vISRRetenido).ToString("C"), 480, PosY - 92, 0)

                cb.SetFontAndSize(bf, 10)
                cb.ShowTextAligned(2, "Subtotal:", 460, PosY - 22, 0)
                cb.ShowTextAligned(2, "Descuento:", 460, PosY - 32, 0)
                cb.ShowTextAligned(2, "Subtotal:", 460, PosY - 42, 0)
                cb.ShowTextAligned(2, "IVA " & vIvaPorsentaje & "%", 460, PosY - 52, 0)
                cb.ShowTextAligned(2, "IEPS " & vIepsPorsentaje & "%", 460, PosY - 62, 0)
                cb.ShowTextAligned(2, "IVA Ret ", 460, PosY - 72, 0)
                cb.ShowTextAligned(2, "ISR Ret " & IsrRetencionPorsentaje & "%", 460, PosY - 82, 0)
                cb.ShowTextAligned(2, "Total (" & Mid(vMoneda, 1, 3) & "):", 460, PosY - 92, 0) '****************************************************************************************************************************************************************
                'CUADRO LETRA

                cb.SetColorFill(ColorPrincipal)
                cb.SetFontAndSize(bf, 6)
                lineas = PosY - 10
                cb.MoveTo(40, PosY - 10 - 28)
                cb.LineTo(380, PosY - 10 - 28)
                cb.LineTo(380, lineas)
                cb.LineTo(40, lineas)
                cb.ClosePathStroke()
                cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                cb.ShowTextAligned(0, vTotalLetra, 50, lineas - 10, 0)
                cb.ShowTextAligned(0, "(Tipo de Cambio: " & vTipoCambio & ")", 50, lineas - 20, 0)
                cb.SetFontAndSize(bf, 8)
                cb.ShowTextAligned(0, "FORMA DE PAGO: " & vFormaPago, 50, lineas - 35, 0)
                cb.ShowTextAligned(0, "METODO DE PAGO: " & Mid(vMetodoPago, 1, 2), 50, lineas - 45, 0)
                cb.ShowTextAligned(0, "No. Cuenta: " & vCuenta, 300, lineas - 45, 0)


                '****************************************************************************************************************************************************************
                'REGIMEN FISCAL
                cb.SetColorFill(ColorPrincipal)
                ' On the new page the regime bar starts 32 points below the words box, not 57.
                PosY2 = lineas - 32
                cb.MoveTo(40, lineas - 32 - 12)
                cb.LineTo(380, lineas - 32 - 12)
                cb.LineTo(380, PosY2)
                cb.LineTo(40, PosY2)
                cb.Fill()
                cb.SetColorFill(iTextSharp.text.BaseColor.WHITE)
                cb.ShowTextAligned(0, "Régimen Fiscal", 60, PosY2 - 9, 0)

                lineas = PosY2 - 15
                cb.MoveTo(40, PosY2 - 15 - 18)
                cb.LineTo(380, PosY2 - 15 - 18)
                cb.LineTo(380, lineas)
                cb.LineTo(40, lineas)
                cb.ClosePathStroke()
                cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                cb.SetFontAndSize(bf, 7)
                cb.ShowTextAligned(0, vRegimenEmisor, 50, lineas - 12, 0)
            End If


            ' The certification block needs about 111 points under the regime box; with less room
            ' it moves to a new page with its heading at y 750.
            If lineas > 111 Then

                cb.SetFontAndSize(bf, 8)
                cb.SetColorFill(ColorPrincipal)
                ' Example from lineas 328: the chain heading bar spans 296 to 307, its text lines
                ' start at 288 going down 6 points, and the seal bar spans 253 to 263.
                PosY2 = lineas - 24
                cb.MoveTo(40, lineas - 24 - 8)
                cb.LineTo(380, lineas - 24 - 8)
                cb.LineTo(380, PosY2 + 3)
                cb.LineTo(40, PosY2 + 3)
                cb.Fill()
                cb.SetColorFill(iTextSharp.text.BaseColor.WHITE)
                cb.ShowTextAligned(0, "Cadena Original del Complemento de Certificación Digital del SAT", 60, PosY2 - 5, 0)
                'ImprimeCadena
                intTam = Len(cadena)
                ' The original chain is wrapped at 100 characters per line; arr again limits it to
                ' 21 lines.
                cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                cb.SetFontAndSize(bf, 6)
                Dim y, PosY4 As Integer
                If intTam Mod 100 > 0 Then
                    inttotRen = (intTam / 100) + 1
                Else
                    inttotRen = (intTam / 100)
                End If
                PosY4 = PosY2 - 16
                For y = 0 To inttotRen - 1
                    arr(y) = Mid(cadena, 1 + (y * 100), 100)
                    cb.ShowTextAligned(0, arr(y), 40, PosY4, 0)
                    PosY4 = PosY4 - 6
                Next
                'FinaliImprimeCadena
                cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                ' Certificate numbers and the certification date go in a right-hand column at x
                ' 410, 10 to 70 points under the chain heading.
                cb.ShowTextAligned(0, "No. de Serie del Certificado del SAT:  ", 410, PosY2, 0)
                cb.ShowTextAligned(0, noCertificadoSat, 410, PosY2 - 10, 0)

                cb.ShowTextAligned(0, "Fecha y Hora de Certificación: ", 410, PosY2 - 30, 0)
                cb.ShowTextAligned(0, fechaCert, 410, PosY2 - 40, 0)

                cb.ShowTextAligned(0, "No. de Serie del Certificado del CSD: ", 410, PosY2 - 60, 0)
                cb.ShowTextAligned(0, noCertificado, 410, PosY2 - 70, 0)


                cb.SetColorFill(ColorPrincipal)
                ' The CFDI seal heading sits 39 points under the chain heading; its text starts 18
                ' points lower, at 7 points per line.
                lineas = PosY2 - 39
                cb.MoveTo(40, PosY2 - 37 - 14)
                cb.LineTo(380, PosY2 - 37 - 14)
                cb.LineTo(380, lineas - 2)
                cb.LineTo(40, lineas - 2)
                cb.Fill()
                cb.SetColorFill(iTextSharp.text.BaseColor.WHITE)
                cb.SetFontAndSize(bf, 8)
                cb.ShowTextAligned(0, "Sello Digital del CFDI", 60, lineas - 11, 0)
                'ImprimeSelloCFDI
                intTam = Len(selloCFDI)
                PosY3 = lineas - 18
                cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                cb.SetFontAndSize(bf, 6)
                If intTam Mod 100 > 0 Then
                    inttotRen = (intTam / 100) + 1
                Else
                    inttotRen = (intTam / 100)
                End If
                For i As Integer = 0 To inttotRen - 1
                    arr(i) = Mid(selloCFDI, 1 + (i * 100), 100)
                    cb.ShowTextAligned(0, arr(i), 40, PosY3, 0)
                    PosY3 = PosY3 - 7
                Next
                'FinImprimeSelloCFDI

            Else

                ' Certification block on a fresh page: same content, measured from y 750.
                cb.EndText()
                documento.NewPage()
                cb.BeginText()
                cb.SetFontAndSize(bf, 8)
                cb.SetColorFill(ColorPrincipal)

                lineas = 750
                cb.MoveTo(40, lineas - 8)
                cb.LineTo(380, lineas - 8)
                cb.LineTo(380, lineas + 3)
                cb.LineTo(40, lineas + 3)
                cb.Fill()
                cb.SetColorFill(iTextSharp.text.BaseColor.WHITE)
                cb.ShowTextAligned(0, "Cadena Original del Complemento de Certificación Digital del SAT", 60, lineas - 5, 0)
                'ImprimeCadena
                intTam = Len(cadena)
                cb.SetFontAndSize(bf, 6)
                cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                Dim y As Integer
                If intTam Mod 100 > 0 Then
                    inttotRen = (intTam / 100) + 1
                Else
                    inttotRen = (intTam / 100)
                End If
                Dim PosY7 As Integer
                PosY7 = lineas - 16
                For y = 0 To inttotRen - 1
                    arr(y) = Mid(cadena, 1 + (y * 100), 100)
                    cb.ShowTextAligned(0, arr(y), 40, PosY7, 0)
                    PosY7 = PosY7 - 6
                Next
                'FinaliImprimeCadena
                cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                cb.ShowTextAligned(0, "No. de Serie del Certificado del SAT:  ", 410, lineas - 12, 0)
                cb.ShowTextAligned(0, noCertificadoSat, 410, lineas - 24, 0)

                cb.ShowTextAligned(0, "Fecha y Hora de Certificación: ", 410, lineas - 42, 0)
                cb.ShowTextAligned(0, fechaCert, 410, lineas - 54, 0)

                cb.ShowTextAligned(0, "No. de Serie del Certificado del CSD: ", 410, lineas - 72, 0)
                cb.ShowTextAligned(0, noCertificado, 410, lineas - 84, 0)

                cb.SetColorFill(ColorPrincipal)
                PosY = lineas - 37 - 12
                cb.MoveTo(40, lineas - 39)
                cb.LineTo(380, lineas - 39)
                cb.LineTo(380, PosY - 2)
                cb.LineTo(40, PosY - 2)
                cb.Fill()
                cb.SetColorFill(iTextSharp.text.BaseColor.WHITE)
                cb.SetFontAndSize(bf, 8)
                cb.ShowTextAligned(0, "Sello Digital del CFDI", 60, lineas - 37 - 11, 0)
                'ImprimeSelloCFDI
                intTam = Len(selloCFDI)
                PosY = lineas - 37 - 20
                cb.SetFontAndSize(bf, 6)
                cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                If intTam Mod 100 > 0 Then
                    inttotRen = (intTam / 100) + 1
                Else
                    inttotRen = (intTam / 100)
                End If
                For i As Integer = 0 To inttotRen - 1
                    arr(i) = Mid(selloCFDI, 1 + (i * 100), 100)
                    cb.ShowTextAligned(0, arr(i), 40, PosY, 0)
                    PosY = PosY - 7
                Next

            End If

            'Cerramos el flujo de contenido y escribimos en el documento físico.
            cb.EndText()
            ' Flush and Close write the finished document; the stream is closed only after the
            ' document, which needs it to finish writing.
            writer.Flush()
            documento.Close()
            flujo.Close()
            strProceso = "PDF Generado Correctamente"
            agregar_proceso()
        Catch ex As Exception
            'Obtenemos un posible error en la creación del documento.
            'envio el error "hacia arriba" así el evento que llamó al sub
            'lo puede atrapar con el try catch nomás
            Throw New Exception("Error al generar archivo PDF (" & ex.Message & ")")

        Finally
            'Nos aseguramos de liberar recursos
            cb = Nothing
            writer = Nothing
            documento = Nothing
        End Try
        ' Opens the PDF only after the Try completed; an exception has already left the method
        ' through the rethrow.
        abrirDocumento(vArchivoXml.Replace(".xml", ".pdf"))
    End Sub

    ''' <summary>
    ''' Preview version of the stamped PDF with the same layout, coordinates and page breaks, but
    ''' with no QR image, UUID, certificate data, original chain or seals; the certification
    ''' headings print without content.
    ''' </summary>
    Private Sub GeneraPDFsinTimbrar(ByVal vArchivoXml As String, ByVal vRuta As String)
        Dim vTotalLetra As String = PrecioLetra(vTotal)
        ' The preview name replaces ".xml" with "VistaPrevia.pdf": "A100.xml" gives
        ' "A100VistaPrevia.pdf" in the same folder.
        Dim archivo As FileStream = File.Create(vArchivoXml.Replace(".xml", "VistaPrevia.pdf"))
        archivo.Close()

        Dim documento As New Document(PageSize.LETTER, 0, 0, 0, 0)
        Dim writer As iTextSharp.text.pdf.PdfWriter
        Dim cb As PdfContentByte
        Dim bf As BaseFont
        Dim logo As Image
        Dim ColorPrincipal As New BaseColor(0, 74, 127)

        Dim PosY, PosY2, PosY3, contlineas, lineas As Integer
        Dim intTam, inttotRen As Integer
        Dim arr(20) As String

        Try
            Dim flujo As New FileStream(vArchivoXml.Replace(".xml", "VistaPrevia.pdf"), FileMode.Create, FileAccess.Write, FileShare.None)
            writer = PdfWriter.GetInstance(documento, flujo)
            Dim eventos As New itsEvents()
            writer.PageEvent = eventos
            documento.Open()
            cb = writer.DirectContent
            documento.NewPage()
            cb.BeginText()
            If strPlantilla = "AZUL" Then
                cb.SetColorStroke(New BaseColor(0, 74, 127))
                cb.SetColorFill(New BaseColor(0, 74, 127))
                ColorPrincipal = New BaseColor(0, 74, 127)
            ElseIf strPlantilla = "VERDE" Then
                cb.SetColorStroke(New BaseColor(0, 127, 14))
                cb.SetColorFill(New BaseColor(0, 127, 14))
                ColorPrincipal = New BaseColor(0, 127, 14)
            ElseIf strPlantilla = "ROJA" Then
                cb.SetColorStroke(New BaseColor(127, 0, 0))
                cb.SetColorFill(New BaseColor(127, 0, 0))
                ColorPrincipal = New BaseColor(127, 0, 0)
            ElseIf strPlantilla = "AMARILLA" Then
                cb.SetColorStroke(New BaseColor(255, 216, 0))
                cb.SetColorFill(New BaseColor(255, 216, 0))
                ColorPrincipal = New BaseColor(255, 216, 0)
            End If


            '#Region "ENCABEZADO"
            cb.MoveTo(295, 579)
            cb.LineTo(570, 579)
            cb.LineTo(570, 750)
            cb.LineTo(295, 750)
            cb.ClosePathStroke()

            cb.MoveTo(297, 655)
            cb.LineTo(390, 655)
            cb.LineTo(390, 685)
            cb.LineTo(297, 685)
            cb.Fill()

            cb.MoveTo(40, 660)
            cb.LineTo(190, 660)
            cb.LineTo(190, 675)
            cb.LineTo(40, 675)
            cb.Fill()

            '**************************************************************************************************************************************************************************************
            'NUMERO DE SERIE
            '**************************************************************************************************************************************************************************************

            cb.MoveTo(40, 555)
            cb.LineTo(570, 555)
            cb.LineTo(570, 575)
            cb.LineTo(40, 575)
            ' Nothing is drawn in the space to the right of x 190 where the stamped version places
            ' the QR image.
            cb.ClosePathStroke()

            '****************************************************************************** LOGO

            If rutaLogo <> "" Then
                ' The logo follows the same existence check and scaling as the stamped PDF.
                If File.Exists(rutaLogo) Then
                    logo = Image.GetInstance(rutaLogo)
                    logo.SetAbsolutePosition(40, 680)
                    logo.ScaleToFit(240, 100)
                    documento.Add(logo)
                End If
            End If


            '****************************************************************************** LOGO FIN

            'Tamaño y tipo de letra a utilizar.
            bf = FontFactory.GetFont("Helvetica", 12, iTextSharp.text.Font.NORMAL).BaseFont
            cb.SetFontAndSize(bf, 7)
            cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
            cb.ShowTextAligned(0, vEmpresaEmisor, 300, 740, 0)
            cb.ShowTextAligned(0, vCalleEmisor & " " & vNoExtEmisor & " " & vNoIntEmisor, 300, 728, 0)
            cb.ShowTextAligned(0, vColoniaEmisor, 300, 716, 0)
            cb.ShowTextAligned(0, vEstadoEmisor & " " & vLocalidadEmisor & " " & vMunicipioEmisor & " " & vCpEmisor, 300, 704, 0)
            'Tamaño y tipo de letra a utilizar.
            cb.SetFontAndSize(bf, 8)
            cb.ShowTextAligned(0, "RFC EMISOR: " & vRfcEmisor, 300, 692, 0)
            cb.ShowTextAligned(0, vExpedicion, 391, 675, 0)
            cb.ShowTextAligned(0, vFecha, 391, 659, 0)

            cb.SetFontAndSize(bf, 7)
            cb.ShowTextAligned(0, vEmpresaReceptor, 300, 645, 0)
            cb.ShowTextAligned(0, vCalleReceptor & " " & vNoExtReceptor, 300, 633, 0)
            cb.ShowTextAligned(0, vColoniaReceptor, 300, 621, 0)
            cb.ShowTextAligned(0, vEstadoReceptor & " " & vLocalidadReceptor & " " & vMunicipioReceptor & " " & vCpReceptor, 300, 609, 0)
            'Tamaño y tipo de letra a utilizar.
            cb.SetFontAndSize(bf, 8)
            cb.ShowTextAligned(0, "RFC RECEPTOR: " & vRfcReceptor, 300, 597, 0)

            bf = FontFactory.GetFont("Helvetica", 12, iTextSharp.text.Font.ITALIC).BaseFont
            cb.SetFontAndSize(bf, 6)
            cb.ShowTextAligned(0, "Cliente: " & vPersonas, 300, 585, 0)

            bf = FontFactory.GetFont("Helvetica", 12, iTextSharp.text.Font.NORMAL).BaseFont
            cb.SetFontAndSize(bf, 8)
            ' No UUID line exists here; only the type title goes at y 765.
            Select Case vTipoComprobanteGenerado
                Case "egreso"
                    cb.ShowTextAligned(0, "NC_" & vSerieEmisor & " " & vFolio, 300, 765, 0)
                Case "ingreso"
                    cb.ShowTextAligned(0, "Factura Electronica (CFDI) FACTURA_" & vSerieEmisor & " " & vFolio, 300, 765, 0)
                Case "traslado"

            End Select


            '***********************************************************************************************************************************************************************************
            'GUARDAR NUMERO DE SERIE, FOLIO Y SU VALORES
            '***********************************************************************************************************************************************************************************

            bf = FontFactory.GetFont("Helvetica", 12, iTextSharp.text.Font.BOLD).BaseFont
            cb.SetFontAndSize(bf, 10)
            cb.SetColorFill(iTextSharp.text.BaseColor.WHITE)
            cb.ShowTextAligned(0, "Lugar, Fecha y", 298, 671, 0)
            cb.ShowTextAligned(0, "Hora de Emisión:", 298, 660, 0)
            ' The SAT seal heading is printed without seal text under it.
            cb.ShowTextAligned(0, "Sello del SAT", 60, 663, 0)

            '********************************************************************************************************************************************************************************
            'ENCABEZADO
            cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
            cb.SetFontAndSize(bf, 10)

            cb.ShowTextAligned(0, "Cant.", 45, 562, 0)
            cb.ShowTextAligned(0, "Unidad", 75, 562, 0)
            cb.ShowTextAligned(0, "Conceptos", 130, 562, 0)
            cb.ShowTextAligned(0, "P. Unitario", 455, 562, 0)
            cb.ShowTextAligned(0, "Total", 530, 562, 0)

            '*****************************************************************************************************************************************************************************************

            '*********************************************************************************************************************************************************************************************
            'PARTIDAS
            '*********************************************************************************************************************************************************************************************
            Dim nume As Integer = "1"
            ' Rows use the same 540 start, 150-point page limit and 68-character wrap as the
            ' stamped PDF.
            PosY = 540
            For Each Row As DataGridViewRow In frmFacturacion.dgvConceptos.Rows
                If Not Row.Cells(0).Value = Nothing Then

                    If PosY > 150 Then
                        bf = FontFactory.GetFont("Courier", 12, iTextSharp.text.Font.NORMAL).BaseFont
                        cb.SetFontAndSize(bf, 7) 'tamaño letra

                        cb.ShowTextAligned(0, Row.Cells(0).Value.ToString, 40, PosY, 0) 'cantidad
                        cb.ShowTextAligned(0, Row.Cells(1).Value.ToString, 75, PosY, 0) 'm4
                        cb.ShowTextAligned(0, Row.Cells(3).Value.ToString, 455, PosY, 0) 'vunitario
                        cb.ShowTextAligned(0, Row.Cells(4).Value.ToString, 520, PosY, 0) 'subtotal

                        intTam = Len(Row.Cells(2).Value.ToString.Trim)

                        If intTam Mod 68 > 0 Then
                            inttotRen = (intTam / 68) + 1
                        Else
                            inttotRen = (intTam / 68)
                        End If

                        Dim PosY5 As Integer
                        PosY5 = PosY
                        For k = 0 To inttotRen - 1
                            If PosY > 150 Then
                                arr(k) = Mid(Row.Cells(2).Value.ToString.Trim, 1 + (k * 68), 68)
                                cb.ShowTextAligned(0, arr(k).Trim, 130, PosY5, 0) 'descripcion
                                PosY5 = PosY5 - 10
                                PosY = PosY - 10
                            Else
                                cb.EndText()
                                documento.NewPage()
                                PosY = 750
                                PosY5 = 750
                                cb.BeginText()
                                cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                                bf = FontFactory.GetFont("Courier", 12, iTextSharp.text.Font.NORMAL).BaseFont
                                cb.SetFontAndSize(bf, 7) 'tamaño letra
                                arr(k) = Mid(Row.Cells(2).Value.ToString.Trim, 1 + (k * 68), 68)
                                cb.ShowTextAligned(0, arr(k).Trim, 130, PosY5, 0) 'descripcion
                                PosY5 = PosY5 - 10
                                PosY = PosY - 10
                            End If

                        Next
                        nume = nume + 1
                        PosY = PosY - 14
                    Else
                        cb.EndText()
                        documento.NewPage()
                        PosY = 750
                        cb.BeginText()
                        cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                        bf = FontFactory.GetFont("Courier", 12, iTextSharp.text.Font.NORMAL).BaseFont
                        cb.SetFontAndSize(bf, 7) 'tamaño letra

                        cb.ShowTextAligned(0, Row.Cells(0).Value.ToString, 40, PosY, 0) 'cantidad
                        cb.ShowTextAligned(0, Row.Cells(1).Value.ToString, 75, PosY, 0) 'm4
                        cb.ShowTextAligned(0, Row.Cells(3).Value.ToString, 455, PosY, 0) 'vunitario
                        cb.ShowTextAligned(0, Row.Cells(4).Value.ToString, 520, PosY, 0) 'subtotal

                        intTam = Len(Row.Cells(2).Value.ToString.Trim)

                        If intTam Mod 68 > 0 Then
                            inttotRen = (intTam / 68) + 1
                        Else
                            inttotRen = (intTam / 68)
                        End If

                        Dim PosY5 As Integer
                        PosY5 = PosY
                        For k = 0 To inttotRen - 1
                            If PosY > 150 Then
                                arr(k) = Mid(Row.Cells(2).Value.ToString.Trim, 1 + (k * 68), 68)
                                cb.ShowTextAligned(0, arr(k).Trim, 130, PosY5, 0) 'descripcion
                                PosY5 = PosY5 - 10
                                PosY = PosY - 10
                            Else
                                cb.EndText()
                                documento.NewPage()
                                PosY = 750
                                PosY5 = 750
                                cb.BeginText()
                                cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                                bf = FontFactory.GetFont("Courier", 12, iTextSharp.text.Font.NORMAL).BaseFont
                                cb.SetFontAndSize(bf, 7) 'tamaño letra
                                arr(k) = Mid(Row.Cells(2).Value.ToString.Trim, 1 + (k * 68), 68)
                                cb.ShowTextAligned(0, arr(k).Trim, 130, PosY5, 0) 'descripcion
                                PosY5 = PosY5 - 10
                                PosY = PosY - 10
                            End If

                        Next
                        nume = nume + 1
                        PosY = PosY - 14
                    End If

                End If
            Next

            bf = FontFactory.GetFont("Courier", 12, iTextSharp.text.Font.NORMAL).BaseFont
            cb.SetFontAndSize(bf, 8)
            ' The comment uses the same 105-character wrap as the stamped PDF.
            intTam = Len(vComentario.Trim)

            If intTam Mod 105 > 0 Then
                inttotRen = (intTam / 105) + 1
            Else
                inttotRen = (intTam / 105)
            End If


            Dim PosY6 As Integer
            PosY6 = PosY - 7
            For k = 0 To inttotRen - 1
                If PosY > 150 Then
                    arr(k) = Mid(vComentario.Trim, 1 + (k * 105), 105)
                    cb.ShowTextAligned(0, arr(k).Trim, 50, PosY6, 0) 'descripcion
                    PosY6 = PosY6 - 10
                    PosY = PosY - 10
                Else
                    cb.EndText()
                    documento.NewPage()
                    PosY = 750
                    PosY6 = 750
                    cb.BeginText()
                    cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                    cb.SetFontAndSize(bf, 8)
                    arr(k) = Mid(vComentario, 1 + (k * 105), 105)
                    cb.ShowTextAligned(0, arr(k).Trim, 50, PosY6, 0) 'descripcion
                    PosY6 = PosY6 - 10
                    PosY = PosY - 10
                End If

            Next

            bf = FontFactory.GetFont("Helvetica", 12, iTextSharp.text.Font.NORMAL).BaseFont
            cb.SetFontAndSize(bf, 8)
            cb.SetColorFill(ColorPrincipal)

            ' Same 150-point limit and box geometry as the stamped PDF, with contlineas playing
            ' the part of lineas.
            If PosY > 150 Then
                PosY = PosY - 25
                'CUADRO TOTALES
                cb.MoveTo(470, PosY - 85)
                cb.LineTo(570, PosY - 85)
                cb.LineTo(570, PosY)
                cb.LineTo(470, PosY)
                cb.ClosePathStroke()

                bf = FontFactory.GetFont("Helvetica", 12, iTextSharp.text.Font.BOLD).BaseFont
                cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                cb.SetFontAndSize(bf, 10)

                cb.ShowTextAligned(0, vSubTotal.ToString("C"), 480, PosY - 12, 0)
                ' The discount line shows the form's text box directly, so it shows what was typed
                ' even when generarXml set vDescuentos to "0" for the subtraction below.
                cb.ShowTextAligned(0, frmFacturacion.txtDescuentos.Text, 480, PosY - 22, 0)
                cb.ShowTextAligned(0, (vSubTotal - vDescuentos).ToString("C"), 480, PosY - 32, 0)
                cb.ShowTextAligned(0, vIVA.ToString("C"), 480, PosY - 42, 0)
                cb.ShowTextAligned(0, vIEPS.ToString("C"), 480, PosY - 52, 0)
                cb.ShowTextAligned(0, vIVARetenido.ToString("C"), 480, PosY - 62, 0)
                cb.ShowTextAligned(0, vISRRetenido.ToString("C"), 480, PosY - 72, 0)

                cb.ShowTextAligned(0, ((vSubTotal - vDescuentos) + vIVA + vIEPS - vIVARetenido - vISRRetenido).ToString("C"), 480, PosY - 82, 0)

                cb.SetFontAndSize(bf, 10)
                cb.ShowTextAligned(2, "Subtotal:", 460, PosY - 12, 0)
                cb.ShowTextAligned(2, "Descuento:", 460, PosY - 22, 0)
                cb.ShowTextAligned(2, "Subtotal:", 460, PosY - 32, 0)
                cb.ShowTextAligned(2, "IVA " & vIvaPorsentaje & "%", 460, PosY - 42, 0)
                cb.ShowTextAligned(2, "IEPS " & vIepsPorsentaje & "%", 460, PosY - 52, 0)
                cb.ShowTextAligned(2, "IVA Ret ", 460, PosY - 62, 0)
                cb.ShowTextAligned(2, "ISR Ret " & IsrRetencionPorsentaje & "%", 460, PosY - 72, 0)
                cb.ShowTextAligned(2, "Total (" & Mid(vMoneda, 1, 3) & "):", 460, PosY - 82, 0) '****************************************************************************************************************************************************************
                'CUADRO LETRA
                cb.SetColorFill(ColorPrincipal)
                cb.SetFontAndSize(bf, 6)
                contlineas = PosY
                cb.MoveTo(40, PosY - 28)
                cb.LineTo(380, PosY - 28)
                cb.LineTo(380, contlineas)
                cb.LineTo(40, contlineas)
                cb.ClosePathStroke()
                cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                cb.ShowTextAligned(0, vTotalLetra, 50, contlineas - 10, 0)
                cb.ShowTextAligned(0, "(Tipo de Cambio: " & vTipoCambio & ")", 50, contlineas - 20, 0)
                cb.SetFontAndSize(bf, 8)
                cb.ShowTextAligned(0, "FORMA DE PAGO: " & vFormaPago, 50, contlineas - 40, 0)
                cb.ShowTextAligned(0, "METODO DE PAGO: " & Mid(vMetodoPago, 1, 2), 50, contlineas - 50, 0)
                cb.ShowTextAligned(0, "No. Cuenta: " & vCuenta, 300, contlineas - 50, 0)

                '****************************************************************************************************************************************************************
                'REGIMEN FISCAL
                cb.SetColorFill(ColorPrincipal)
                PosY2 = contlineas - 32 - 25
                cb.MoveTo(40, contlineas - 32 - 12 - 25)
                cb.LineTo(380, contlineas - 32 - 12 - 25)
                cb.LineTo(380, PosY2)
                cb.LineTo(40, PosY2)
                cb.Fill()
                cb.SetColorFill(iTextSharp.text.BaseColor.WHITE)
                cb.ShowTextAligned(0, "Régimen Fiscal", 60, PosY2 - 9, 0)

                contlineas = PosY2 - 15
                cb.MoveTo(40, PosY2 - 15 - 18)
                cb.LineTo(380, PosY2 - 15 - 18)
                cb.LineTo(380, contlineas)
                cb.LineTo(40, contlineas)
                cb.ClosePathStroke()
                cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                cb.SetFontAndSize(bf, 7)
                cb.ShowTextAligned(0, vRegimenEmisor, 50, contlineas - 12, 0)
            Else
                cb.EndText()
                documento.NewPage()
                PosY = 750
                cb.BeginText()
                cb.SetFontAndSize(bf, 10)
                cb.SetColorFill(ColorPrincipal)

                'CUADRO TOTALES
                cb.MoveTo(470, PosY - 10 - 85)
                cb.LineTo(570, PosY - 10 - 85)
                cb.LineTo(570, PosY - 10)
                cb.LineTo(470, PosY - 10)
                cb.ClosePathStroke()

                bf = FontFactory.GetFont("Helvetica", 12, iTextSharp.text.Font.BOLD).BaseFont
                cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                cb.SetFontAndSize(bf, 10)

                cb.ShowTextAligned(0, vSubTotal.ToString("C"), 480, PosY - 22, 0)
                cb.ShowTextAligned(0, frmFacturacion.txtDescuentos.Text, 480, PosY - 32, 0)
                cb.ShowTextAligned(0, (vSubTotal - vDescuentos).ToString("C"), 480, PosY - 42, 0)
                cb.ShowTextAligned(0, vIVA.ToString("C"), 480, PosY - 52, 0)
                cb.ShowTextAligned(0, vIEPS.ToString("C"), 480, PosY - 62, 0)
                cb.ShowTextAligned(0, vIVARetenido.ToString("C"), 480, PosY - 72, 0)
                cb.ShowTextAligned(0, vISRRetenido.ToString("C"), 480, PosY - 82, 0)

                cb.ShowTextAligned(0, ((vSubTotal - vDescuentos) + vIVA + vIEPS - vIVARetenido - vISRRetenido).ToString("C"), 480, PosY - 92, 0)

                cb.SetFontAndSize(bf, 10)
                cb.ShowTextAligned(2, "Subtotal:", 460, PosY - 22, 0)
                cb.ShowTextAligned(2, "Descuento:", 460, PosY - 32, 0)
                cb.ShowTextAligned(2, "Subtotal:", 460, PosY - 42, 0)
                cb.ShowTextAligned(2, "IVA " & vIvaPorsentaje & "%", 460, PosY - 52, 0)
                cb.ShowTextAligned(2, "IEPS " & vIepsPorsentaje & "%", 460, PosY - 62, 0)
                cb.ShowTextAligned(2, "IVA Ret ", 460, PosY - 72, 0)
                cb.ShowTextAligned(2, "ISR Ret " & IsrRetencionPorsentaje & "%", 460, PosY - 82, 0)
                cb.ShowTextAligned(2, "Total (" & Mid(vMoneda, 1, 3) & "):", 460, PosY - 92, 0) '****************************************************************************************************************************************************************
                'CUADRO LETRA

                cb.SetColorFill(ColorPrincipal)
                cb.SetFontAndSize(bf, 6)
                contlineas = PosY - 10
                cb.MoveTo(40, PosY - 10 - 28)
                cb.LineTo(380, PosY - 10 - 28)
                cb.LineTo(380, contlineas)
                cb.LineTo(40, contlineas)
                cb.ClosePathStroke()
                cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                cb.ShowTextAligned(0, vTotalLetra, 50, contlineas - 10, 0)
                cb.ShowTextAligned(0, "(Tipo de Cambio: " & vTipoCambio & ")", 50, contlineas - 20, 0)
                cb.SetFontAndSize(bf, 8)
                cb.ShowTextAligned(0, "FORMA DE PAGO: " & vFormaPago, 50, contlineas - 35, 0)
                cb.ShowTextAligned(0, "METODO DE PAGO: " & Mid(vMetodoPago, 1, 2), 50, contlineas - 45, 0)
                cb.ShowTextAligned(0, "No. Cuenta: " & vCuenta, 300, contlineas - 45, 0)

                '****************************************************************************************************************************************************************
                'REGIMEN FISCAL
                cb.SetColorFill(ColorPrincipal)
                PosY2 = contlineas - 32
                cb.MoveTo(40, contlineas - 32 - 12)
                cb.LineTo(380, contlineas - 32 - 12)
                cb.LineTo(380, PosY2)
                cb.LineTo(40, PosY2)
                cb.Fill()
                cb.SetColorFill(iTextSharp.text.BaseColor.WHITE)
                cb.ShowTextAligned(0, "Régimen Fiscal", 60, PosY2 - 9, 0)

                contlineas = PosY2 - 15
                cb.MoveTo(40, PosY2 - 15 - 18)
                cb.LineTo(380, PosY2 - 15 - 18)
                cb.LineTo(380, contlineas)
                cb.LineTo(40, contlineas)
                cb.ClosePathStroke()
                cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                cb.SetFontAndSize(bf, 7)
                cb.ShowTextAligned(0, vRegimenEmisor, 50, contlineas - 12, 0)
            End If


            ' Same 111-point rule as the stamped PDF, but only the headings and labels are drawn.
            If contlineas > 111 Then
                cb.SetColorFill(ColorPrincipal)
                cb.SetFontAndSize(bf, 8)
                PosY2 = contlineas - 24
                cb.MoveTo(40, contlineas - 24 - 8)
                cb.LineTo(380, contlineas - 24 - 8)
                cb.LineTo(380, PosY2 + 3)
                cb.LineTo(40, PosY2 + 3)
                cb.Fill()
                cb.SetColorFill(iTextSharp.text.BaseColor.WHITE)
                cb.ShowTextAligned(0, "Cadena Original del Complemento de Certificación Digital del SAT", 60, PosY2 - 5, 0)

                cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                cb.ShowTextAligned(0, "No. de Serie del Certificado del SAT:  ", 410, PosY2, 0)
                cb.ShowTextAligned(0, "Fecha y Hora de Certificación: ", 410, PosY2 - 30, 0)

                cb.ShowTextAligned(0, "No. de Serie del Certificado del CSD: ", 410, PosY2 - 60, 0)

                cb.SetColorFill(ColorPrincipal)
                contlineas = PosY2 - 37
                cb.MoveTo(40, PosY2 - 37 - 14)
                cb.LineTo(380, PosY2 - 37 - 14)
                cb.LineTo(380, contlineas - 2)
                cb.LineTo(40, contlineas - 2)
                cb.Fill()
                cb.SetColorFill(iTextSharp.text.BaseColor.WHITE)
                cb.ShowTextAligned(0, "Sello Digital del CFDI", 60, contlineas - 11, 0)

            Else

                ' With too little room, the headings move to a new page measured from y 750.
                cb.EndText()
                documento.NewPage()
                cb.BeginText()
                cb.SetFontAndSize(bf, 8)
                cb.SetColorFill(ColorPrincipal)

                contlineas = 750
                cb.MoveTo(40, contlineas - 8)
                cb.LineTo(380, contlineas - 8)
                cb.LineTo(380, contlineas + 3)
                cb.LineTo(40, contlineas + 3)
                cb.Fill()
                cb.SetColorFill(iTextSharp.text.BaseColor.WHITE)
                cb.ShowTextAligned(0, "Cadena Original del Complemento de Certificación Digital del SAT", 60, contlineas - 5, 0)

                cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                cb.ShowTextAligned(0, "No. de Serie del Certificado del SAT:  ", 410, contlineas - 12, 0)
                cb.ShowTextAligned(0, "Fecha y Hora de Certificación: ", 410, contlineas - 42, 0)

                cb.ShowTextAligned(0, "No. de Serie del Certificado del CSD: ", 410, contlineas - 72, 0)

                cb.SetColorFill(ColorPrincipal)
                PosY = contlineas - 37 - 12
                cb.MoveTo(40, contlineas - 39)
                cb.LineTo(380, contlineas - 39)
                cb.LineTo(380, PosY - 2)
                cb.LineTo(40, PosY - 2)
                cb.Fill()
                cb.SetColorFill(iTextSharp.text.BaseColor.WHITE)
                cb.ShowTextAligned(0, "Sello Digital del CFDI", 60, contlineas - 37 - 11, 0)

            End If

            'Cerramos el flujo de contenido y escribimos en el documento físico.
            cb.EndText()
            ' Document and stream close as in the stamped version.
            writer.Flush()
            documento.Close()
            flujo.Close()
        Catch ex As Exception
            'Obtenemos un posible error en la creación del documento.
            'envio el error "hacia arriba" así el evento que llamó al sub
            'lo puede atrapar con el try catch nomás
            Throw New Exception("Error al generar archivo PDF (" & ex.Message & ")")

        Finally
            'Nos aseguramos de liberar recursos
            cb = Nothing
            writer = Nothing
            documento = Nothing
        End Try
        ' Opens the preview the same way as the final PDF, after a successful Try.
        abrirDocumento(vArchivoXml.Replace(".xml", "VistaPrevia.pdf"))
    End Sub
    ''' <summary>
    ''' Footer drawer registered on each PdfWriter created here: iTextSharp calls OnEndPage as each
    ''' page ends, so every page, including those added by NewPage, gets the same two footer lines
    ''' at the bottom.
    ''' </summary>
    Public Class itsEvents
        Inherits PdfPageEventHelper
        Public Overrides Sub OnEndPage(ByVal writer As iTextSharp.text.pdf.PdfWriter, ByVal document As iTextSharp.text.Document)
            Dim cb As PdfContentByte
            Dim bf As BaseFont
            cb = writer.DirectContent
            ' The footer opens and closes its own text block; this works because the drawing code
            ' closes its block with EndText before every NewPage and reopens it afterwards.
            cb.BeginText()
            'Tamaño y tipo de letra a utilizar.
            bf = FontFactory.GetFont("Helvetica", 12, iTextSharp.text.Font.BOLD).BaseFont
            cb.SetFontAndSize(bf, 7)
            cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
            'Escribimos el texto en la posición X,Y especificada.
            cb.ShowTextAligned(0, "Este documento es una representación impresa de un CFDI, Ver. del comprobante: 3.2", 50, 19, 0)

            bf = FontFactory.GetFont("Helvetica", 12, iTextSharp.text.Font.NORMAL).BaseFont
            cb.SetFontAndSize(bf, 6)
            ' Second footer line in 6-point normal type, 9 points below the first, at y 10.
            cb.ShowTextAligned(0, "EL REGISTRO DE ESTE DOCUMENTO PUEDE SER VERIFICADO EN LA PAGINA DE INTENET DEL SAT http://sat.gob.mx", 50, 10, 0)

            'Cerramos el flujo de contenido y liberamos recursos.
            cb.EndText()
        End Sub
    End Class
    ''' <summary>
    ''' Fills the emitter address fields from the EMISORES row whose RFC equals the module field
    ''' rfc, not vRfcEmisor. Only the first row is read; with no row the fields keep their previous
    ''' values, and errors are shown, not thrown.
    ''' </summary>
    Public Sub cargarEmisor()
        Dim sqlConn As New MySqlConnection
        Dim cmddatos As New MySqlCommand
        Dim daDatos As New MySqlDataAdapter
        Dim dtTabla As New DataTable
        Dim ds As New DataSet
        Try
            'Abrimos la conexión a la base de datos 
            sqlConn.ConnectionString = strconexion
            sqlConn.Open()
            'Asignamos como fuente de datos la consulta deseada
            Dim strCmd As String = String.Format("SELECT * FROM EMISORES WHERE RFCEMISOR = @rfc")
            daDatos.SelectCommand = New MySqlCommand(strCmd, sqlConn)
            ' Parameterised value, so the RFC text is sent as data and not as part of the SQL.
            daDatos.SelectCommand.Parameters.AddWithValue("@rfc", rfc)
            daDatos.Fill(ds, "EMISORES")

            ' DefaultView.Count is the number of rows read; zero leaves the fields unchanged.
            If ds.Tables("EMISORES").DefaultView.Count > 0 Then
                vEmpresaEmisor = ds.Tables("EMISORES").Rows(0).Item("EMPRESA").ToString.Trim
                vCpEmisor = ds.Tables("EMISORES").Rows(0).Item("CP").ToString.Trim
                vCalleEmisor = ds.Tables("EMISORES").Rows(0).Item("CALLE").ToString.Trim
                vEstadoEmisor = ds.Tables("EMISORES").Rows(0).Item("ESTADO").ToString.Trim
                vMunicipioEmisor = ds.Tables("EMISORES").Rows(0).Item("MUNICIPIO").ToString.Trim
                vPaisEmisor = ds.Tables("EMISORES").Rows(0).Item("PAIS").ToString.Trim
                vColoniaEmisor = ds.Tables("EMISORES").Rows(0).Item("COLONIA").ToString.Trim
                vLocalidadEmisor = ds.Tables("EMISORES").Rows(0).Item("LOCALIDAD").ToString.Trim
                vNoIntEmisor = ds.Tables("EMISORES").Rows(0).Item("NOINT").ToString.Trim
                vNoExtEmisor = ds.Tables("EMISORES").Rows(0).Item("NOEXT").ToString.Trim

            End If
        Catch ex As Exception
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            'Nos aseguramos que cierre la base
            If sqlConn.State = ConnectionState.Open Then sqlConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Fills the receptor address fields from the first CUENTAS row whose RFC equals vRfcReceptor.
    ''' Interior number is not loaded; with no row the fields keep their earlier values.
    ''' </summary>
    Public Sub cargarReceptor()
        Dim sqlConn As New MySqlConnection
        Dim cmddatos As New MySqlCommand
        Dim daDatos As New MySqlDataAdapter
        Dim dtTabla As New DataTable
        Dim ds As New DataSet
        Try
            'Abrimos la conexión a la base de datos 
            sqlConn.ConnectionString = strconexion
            sqlConn.Open()

            'Asignamos como fuente de datos la consulta deseada
            Dim strCmd As String = String.Format("SELECT * FROM CUENTAS WHERE RFC = @rfc")
            daDatos.SelectCommand = New MySqlCommand(strCmd, sqlConn)
            daDatos.SelectCommand.Parameters.AddWithValue("@rfc", vRfcReceptor)
            daDatos.Fill(ds, "CUENTAS")



            ' The company name comes from the NOMBRE column here, where the emitter lookup reads
            ' EMPRESA.
            If ds.Tables("CUENTAS").DefaultView.Count > 0 Then
                vEmpresaReceptor = ds.Tables("CUENTAS").Rows(0).Item("NOMBRE").ToString.Trim
                vCpReceptor = ds.Tables("CUENTAS").Rows(0).Item("CP").ToString.Trim
                vCalleReceptor = ds.Tables("CUENTAS").Rows(0).Item("CALLE").ToString.Trim
                vEstadoReceptor = ds.Tables("CUENTAS").Rows(0).Item("ESTADO").ToString.Trim
                vMunicipioReceptor = ds.Tables("CUENTAS").Rows(0).Item("MUNICIPIO").ToString.Trim
                vPaisReceptor = ds.Tables("CUENTAS").Rows(0).Item("PAIS").ToString.Trim
                vColoniaReceptor = ds.Tables("CUENTAS").Rows(0).Item("COLONIA").ToString.Trim
                vLocalidadReceptor = ds.Tables("CUENTAS").Rows(0).Item("LOCALIDAD").ToString.Trim
                vNoExtReceptor = ds.Tables("CUENTAS").Rows(0).Item("NOEXT").ToString.Trim
            End If
        Catch ex As Exception
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            'Nos aseguramos que cierre la base
            If sqlConn.State = ConnectionState.Open Then sqlConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Starts a new XML document in m_xmlDOM with a declaration and a Comprobante root in the SAT
    ''' cfd/3 namespace whose attributes copy the invoicing form, adds an empty Conceptos element,
    ''' and gives the root the cfdi prefix. Nodo ends pointing at the root, which
    ''' AgregaNodoConceptos uses as its parent.
    ''' </summary>
    Public Sub CreaComprobante()

        Dim raiz As XmlElement
        Dim xmlDOM As New XmlDocument()

        ' The declaration is created as a processing instruction and must be the document's first
        ' child, which is why it is appended before the root.
        Nodo = xmlDOM.CreateProcessingInstruction("xml", "version=""1.0"" encoding=""UTF-8""")
        xmlDOM.AppendChild(Nodo)
        m_xmlDOM = xmlDOM
        m_xmlDOM.Normalize()

        'Creamos Nodo Raiz
        raiz = m_xmlDOM.CreateElement("Comprobante", "http://www.sat.gob.mx/cfd/3")


        'Agregamos atributos al nodo raíz de comprobante
        With raiz
            .SetAttribute("tipoDeComprobante", frmFacturacion.cboTipoComprobante.Text)
            .SetAttribute("formaDePago", frmFacturacion.cboFormaPago.Text)

            ' Method text is built from the combo position: index 0 gives "01", index 4 gives
            ' "05", index 9 gives "010", and no selection (−1) gives "00".
            .SetAttribute("metodoDePago", "0" & (frmFacturacion.cboMetodoPago.SelectedIndex + 1))

            .SetAttribute("cuenta", frmFacturacion.txtNoCuenta.Text)
            .SetAttribute("descuento", frmFacturacion.txtDescuento.Text)
            .SetAttribute("motivoDescuento", frmFacturacion.cboMotivoDescuento.Text)
            .SetAttribute("Moneda", frmFacturacion.cboMoneda.Text)
            .SetAttribute("TipoCambio", frmFacturacion.cboTipoCambio.Text)
            .SetAttribute("iva", frmFacturacion.txtIvaPorsentaje.Text)
            .SetAttribute("ieps", frmFacturacion.txtIepsPorsentaje.Text)
            .SetAttribute("ivaRetenido", frmFacturacion.cboIvaRetenido.Text)
            ' CheckState is written as its number: 0 unchecked, 1 checked, 2 indeterminate.
            .SetAttribute("ivaRetenidoEstate", frmFacturacion.chkIvaRetenido.CheckState)
            .SetAttribute("isrRetenidoEstate", frmFacturacion.chkIsrRetenido.CheckState)

            .SetAttribute("credito", frmFacturacion.txtDiasCredito.Text)
            .SetAttribute("comentario", frmFacturacion.txtComentario.Text)
            .SetAttribute("emisor", frmFacturacion.cboNombre.Text)
            .SetAttribute("receptor", frmFacturacion.cboNombreReceptor.Text)


        End With

        ' The root is appended after the declaration, so it becomes the document element.
        m_xmlDOM.AppendChild(raiz)
        Nodo = raiz
        ' Text newline nodes before and after Conceptos place it on its own line when the document
        ' is written.
        InsentarNodo(raiz)
        AgregaNodoConceptos()
        InsentarNodo(raiz)

        ' The prefix is set last; because the root was created in the SAT namespace, setting
        ' Prefix makes it serialize as cfdi:Comprobante.
        raiz.Prefix = "cfdi"

    End Sub
    ''' <summary>
    ''' Appends a newline text node so the next element starts on a new line when written.
    ''' </summary>
    Private Sub InsentarNodo(ByVal Nodo As XmlElement)
        Nodo.AppendChild(m_xmlDOM.CreateTextNode(vbNewLine))
    End Sub
    Private Sub AgregaNodoConceptos()

        Dim comprobantes As XmlElement
        ' Conceptos is created in the same namespace as the root, so the XPath in
        ' AgraegaDatosConceptos finds it with the cfdi prefix.
        comprobantes = CrearNodo("cfdi", "Conceptos")
        InsentarNodo(comprobantes)
        ' Appended under Nodo, which CreaComprobante has just set to the root; calling this with
        ' Nodo pointing elsewhere puts Conceptos there instead.
        Nodo.AppendChild(comprobantes)

    End Sub
    Private Function CrearNodo(ByVal prefijo As String, ByVal Nombre As String) As XmlNode
        ' Element with the given prefix in the SAT cfd/3 namespace. It is returned as XmlNode, and
        ' callers assign it to XmlElement variables through an implicit conversion.
        CrearNodo = m_xmlDOM.CreateNode(XmlNodeType.Element, prefijo, Nombre, "http://www.sat.gob.mx/cfd/3")
    End Function

    ''' <summary>
    ''' Adds one cfdi:Concepto to the Conceptos element of m_xmlDOM and adds its amount to
    ''' vSubTotal. CreaComprobante must have run, and EditarNodo must be able to load
    ''' Rutafactura\Archivo_XML. vSubTotal keeps growing across calls, so the caller has to reset it
    ''' before the first concept.
    ''' </summary>
    Public Sub AgraegaDatosConceptos(ByVal vCantidad As String, ByVal vDescripcion As String, ByVal vnoIdentificacion As String, ByVal vUnidad As String, ByVal vValorUnitario As Decimal, Optional ByVal vRecalcularTotales As Boolean = True)

        Dim NodoC As XmlElement
        Dim comprobante As XmlElement
        Dim Importe As Decimal
        ' With recalculation the amount is quantity × unit price: "2" × 150.5 gives 301.0. Without
        ' it the unit price is taken as the amount itself.
        If vRecalcularTotales = True Then
            Importe = CDbl(vCantidad) * CDec(vValorUnitario)
        Else
            Importe = CDec(vValorUnitario)
        End If
        ' When no Conceptos element is found this returns Nothing, and AppendChild below throws
        ' NullReferenceException.
        NodoC = EditarNodo("/cfdi:Comprobante/cfdi:Conceptos")

        comprobante = CrearNodo("cfdi", "Concepto")

        comprobante.SetAttribute("cantidad", vCantidad)
        comprobante.SetAttribute("unidad", vUnidad)
        comprobante.SetAttribute("noIdentificacion", vnoIdentificacion)
        comprobante.SetAttribute("descripcion", vDescripcion)
        ' Decimal values become attribute text by implicit conversion in the current culture.
        comprobante.SetAttribute("valorUnitario", vValorUnitario)
        comprobante.SetAttribute("importe", Importe)
        NodoC.AppendChild(comprobante)
        InsentarNodo(NodoC)

        comprobante = Nothing

        ' The subtotal is accumulated here, so adding the same concept twice counts it twice.
        vSubTotal = vSubTotal + Importe

    End Sub
    ''' <summary>
    ''' Runs the XPath on m_xmlDOM; the file on disk is loaded only to supply the namespace
    ''' manager's name table, so it must exist and be valid XML even though it is not searched.
    ''' </summary>
    Private Function EditarNodo(ByVal Nombre As String) As XmlElement

        Dim xmlDom As New XmlDocument
        xmlDom.Load(Rutafactura & "\" & Archivo_XML)

        'Creamos el administrador de nombres para gestionar el acceso
        Dim nsmgr As XmlNamespaceManager = New XmlNamespaceManager(xmlDom.NameTable)
        'Le añadimos el prefijo y el nombre de los espacios de nombres
        nsmgr.AddNamespace("cfdi", "http://www.sat.gob.mx/cfd/3")
        'Ahora puedes hacer las busquedas
        Dim hijo As XmlElement = xmlDom.DocumentElement

        ' With the cfdi prefix mapped, "/cfdi:Comprobante/cfdi:Conceptos" matches elements in the
        ' SAT namespace; a miss returns Nothing.
        Return m_xmlDOM.SelectSingleNode(Nombre, nsmgr)

    End Function

    ''' <summary>
    ''' Sends a high-priority plain-text support request for stamps from email1, with the RFC as
    ''' display name, through the SMTP settings held in module fields. Only SmtpException is caught
    ''' and shown.
    ''' </summary>
    Public Sub mensajeSoporteTimbres()
        Dim message = New System.Net.Mail.MailMessage() 'Crear el objeto del mensaje
        Dim smtp As System.Net.Mail.SmtpClient 'Clase smtpClient que enviara el correo   
        smtp = New SmtpClient 'Crear el objeto que envie el mensaje

        ' email1 is both the login user and the sender address, with strpassmail as the password.
        smtp.Credentials = New System.Net.NetworkCredential(email1, strpassmail) ' Credenciales para enviar el mail.
        smtp.Host = strhost   'Host del correo
        ' strport is text converted to the Integer port; non-numeric text throws outside any Try
        ' and reaches the caller, consultaTimbres, whose Catch shows it.
        smtp.Port = strport  'Puerto 
        smtp.EnableSsl = bolSsl 'TRUE - Habilitamos la conexión ssl
        'Propiedades del mensaje
        Try
            ' An invalid address here throws FormatException, which this Catch does not handle, so
            ' it also reaches the caller.
            message.To.Add("soporte@proveedor-timbres.example")
            message.CC.Add("ventas@proveedor-timbres.example")

            ' The RFC appears as the sender's display name, encoded as UTF-8.
            message.From = New System.Net.Mail.MailAddress(email1, strRfc, System.Text.Encoding.UTF8) 'Direccion desde la que envia
            message.Subject = "Soporte para Timbres" 'Asunto del mensaje
            message.SubjectEncoding = System.Text.Encoding.UTF8 'Codificación del texto
            message.Body = "Solicitud para soporte de timbres Emisor:" & strRfc  'Cuerpo del mensaje
            message.BodyEncoding = System.Text.Encoding.UTF8 'Codificacion del cuerpo
            message.Priority = System.Net.Mail.MailPriority.High 'Prioridad
            message.IsBodyHtml = False 'Si se puede enviar cuerpo en formato HTML
        Catch e As System.Net.Mail.SmtpException
            MessageBox.Show(e.ToString(), "Error!", MessageBoxButtons.OK)
        End Try
        'Enviar mensaje
        Try
            ' Dispose runs only after a successful send.
            smtp.Send(message)
            MessageBox.Show("Envio de informacion correcta", "Timbres", MessageBoxButtons.OK)
            smtp.Dispose()
        Catch ex As System.Net.Mail.SmtpException
            MessageBox.Show(ex.ToString(), "Error!", MessageBoxButtons.OK)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the invoicing form into the module fields read by generarXml, guardarFactura and the
    ''' PDFs, so it must run before them. It always clears bolNomina. Numeric fields are converted
    ''' from text implicitly, so an empty subtotal, total, discount or exchange-rate box throws
    ''' InvalidCastException to the caller.
    ''' </summary>
    Public Sub asignar_valores_facturacion()

        ' The emitter RFC comes from the same text box that consultaTimbres queries.
        vRfcEmisor = frmFacturacion.txtRfc.Text
        vEmpresaEmisor = frmFacturacion.cboNombre.Text
        vCpEmisor = frmFacturacion.txtCp.Text
        vCalleEmisor = frmFacturacion.txtCalle.Text
        vEstadoEmisor = frmFacturacion.txtEstado.Text
        vMunicipioEmisor = frmFacturacion.txtMunicipio.Text
        vPaisEmisor = frmFacturacion.txtPais.Text
        vColoniaEmisor = frmFacturacion.txtColonia.Text
        vLocalidadEmisor = frmFacturacion.txtLocalidad.Text
        vNoIntEmisor = frmFacturacion.txtNoInt.Text
        vNoExtEmisor = frmFacturacion.txtNoExt.Text
        vSerieEmisor = frmFacturacion.txtSerie.Text
        vFolio = frmFacturacion.txtFolio.Text
        vRegimenEmisor = frmFacturacion.txtRegFisc.Text

        ' Branch takes precedence over head office; with neither ticked, vExpedicion and
        ' bolExpedicionSucursal keep their values from the previous invoice.
        If frmFacturacion.chkSucursal.Checked = True Then
            vExpedicion = frmFacturacion.txtExpedicionSucursal.Text
            bolExpedicionSucursal = True
        ElseIf frmFacturacion.chkMatriz.Checked = True Then
            vExpedicion = frmFacturacion.txtExpedicion.Text
            bolExpedicionSucursal = False
        End If


        vEmpresaReceptor = frmFacturacion.cboNombreReceptor.Text
        vRfcReceptor = frmFacturacion.txtRfcReceptor.Text
        vCpReceptor = frmFacturacion.txtCpReceptor.Text
        vCalleReceptor = frmFacturacion.txtCalleReceptor.Text
        vColoniaReceptor = frmFacturacion.txtColoniaReceptor.Text
        vEstadoReceptor = frmFacturacion.txtEstadoReceptor.Text
        vLocalidadReceptor = frmFacturacion.txtLocalidadReceptor.Text
        vMunicipioReceptor = frmFacturacion.txtMunicipioReceptor.Text
        vNoExtReceptor = frmFacturacion.txtNoExtReceptor.Text
        vPaisReceptor = frmFacturacion.txtPaisReceptor.Text

        vFamilia = frmFacturacion.txtFamilia.Text
        ' vDescuento is the discount percentage (from txtDescuento) used in tax bases and the
        ' stored total; vDescuentos below is the discount amount (from txtDescuentos) sent in the
        ' comprobante and subtracted in the PDFs.
        vDescuento = frmFacturacion.txtDescuento.Text
        vPersonas = frmFacturacion.cboDirectorioPersonas.Text

        vFormaPago = frmFacturacion.cboFormaPago.Text
        vMetodoPago = frmFacturacion.cboMetodoPago.Text
        vCuenta = frmFacturacion.txtNoCuenta.Text
        vDescuentos = frmFacturacion.txtDescuentos.Text
        vMotivoDescuento = frmFacturacion.cboMotivoDescuento.Text
        vMoneda = frmFacturacion.cboMoneda.Text
        vTipoCambio = frmFacturacion.cboTipoCambio.Text

        vComentario = frmFacturacion.txtComentario.Text
        vDiasCredito = frmFacturacion.txtDiasCredito.Text
        vFechaVencimiento = frmFacturacion.dtFechaVencimiento.Text

        vTipoComprobanteGenerado = frmFacturacion.cboTipoComprobante.Text

        ' Form subtotal and total feed comprobante1.subTotal, comprobante1.total and the PDF
        ' totals; the taxes are computed from the grid rows instead.
        vSubTotal = frmFacturacion.txtSubTotal.Text
        vTotal = frmFacturacion.txtImporte.Text
        vIvaPorsentaje = frmFacturacion.txtIvaPorsentaje.Text
        vIepsPorsentaje = frmFacturacion.txtIepsPorsentaje.Text


        ' CBool on CheckState makes both Checked (1) and Indeterminate (2) True.
        bolIva = CBool(frmFacturacion.chkIva.CheckState)
        bolIvaRetenido = CBool(frmFacturacion.chkIvaRetenido.CheckState)
        bolIeps = CBool(frmFacturacion.chkIeps.CheckState)
        bolIsr = CBool(frmFacturacion.chkIsrRetenido.CheckState)
        bolComplemento = CBool(frmFacturacion.chkComplemento.CheckState)
        bolNomina = False
        ' Combo positions: nothing selected gives −1, which matches neither retention rule in
        ' generarXml and leaves the IVA retention at 0.
        vTipoIvaRetenido = frmFacturacion.cboIvaRetenido.SelectedIndex
        vTipoComplemento = frmFacturacion.cboTipoComplemento.SelectedIndex

    End Sub
    ''' <summary>
    ''' iTextSharp.LGPLv2.Core takes a picture as encoded bytes: the image is saved in the given
    ''' format and handed over as such.
    ''' </summary>
    Public Function imagenPdf(ByVal imagen As System.Drawing.Image, ByVal formato As System.Drawing.Imaging.ImageFormat) As iTextSharp.text.Image
        Using ms As New MemoryStream
            imagen.Save(ms, formato)
            ' ToArray copies the encoded bytes before the stream is disposed at End Using.
            Return iTextSharp.text.Image.GetInstance(ms.ToArray())
        End Using
    End Function
    ''' <summary>
    ''' Opens a document or a web address with the desktop's program for its type. Mono on Linux
    ''' refuses to shell-open a file that is not executable (Access denied) and cannot shell-open an
    ''' address, so there the desktop's opener is asked directly.
    ''' </summary>
    Public Sub abrirDocumento(ByVal ruta As String)
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            ' Backslashes are turned into slashes, so "facturas\ABC123\A100\A100.pdf" becomes
            ' "facturas/ABC123/A100/A100.pdf", and the path is quoted so spaces stay in one
            ' argument.
            Process.Start(New ProcessStartInfo("xdg-open", """" & ruta.Replace("\", "/") & """") With {.UseShellExecute = False})
        Else
            ' Elsewhere the shell opens the path with the program registered for its type, or the
            ' browser for a web address.
            Process.Start(ruta)
        End If
    End Sub
End Module
