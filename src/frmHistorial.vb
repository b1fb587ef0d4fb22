Imports MySql.Data.MySqlClient
Imports System.IO
Imports System.Data.OleDb
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports System.Xml
Imports System.Text
Imports Profact.TimbraCFDI
Imports System.Math
Imports System.Security.Cryptography.X509Certificates
Imports System.Configuration

''' <summary>
''' Lists the FACTURACION rows of one month and year and carries the follow-up actions on the chosen
''' row. Those actions are cancelling it with the stamping connector, downloading its XML and
''' two-dimensional code image, re-rendering its PDF from the stored XML, stamping a CANCELADO copy
''' and marking it cancelled in the database. CellClick is the hand-off point. It copies the row
''' into txtRfc, txtUudi and the shared rfc, factura, cliente and estado, and the public routines
''' below read those, so a row has to be clicked before any of them runs.
''' </summary>
Public Class frmHistorial
    ''' <summary>
    ''' Result of the last CancelaCFDI call. It is kept public so code outside this form can read
    ''' Exitoso and Descripcion after cancelarFactura returns. It stays Nothing until the first
    ''' cancellation.
    ''' </summary>
    Public resultadoCancelacion As Profact.TimbraCFDI.ResultadoCancelacion

    ''' <summary>
    ''' Fills the grid with the invoices of the month in cboMes and the year in cboAño. A new
    ''' connection is opened on each call and closed in Finally, so the routine can run again at any
    ''' time, as btnBuscar does.
    ''' </summary>
    Public Sub cargar_historial()
        Dim cn As New MySqlConnection
        Dim cm As New MySqlCommand
        Dim da As New MySqlDataAdapter
        Dim ds As New DataSet
        Dim sSQL As String = ""

        Try
            cn.ConnectionString = strconexion
            cn.Open()
            'Cargando Tabla de Movimientos
            sSQL = "SELECT  ID,CLIENTE,RFC,FACTURA,ESTADO,UUDI,FECHA FROM FACTURACION WHERE FECHA Like @fecha ORDER BY ID DESC"
            ' The column order of this SELECT fixes the cell indexes read elsewhere: 1 CLIENTE, 2
            ' RFC, 3 FACTURA, 4 ESTADO, 5 UUDI. Adding or moving a column here shifts every
            ' Cells(n) in CellClick, the double-click handler and the PDF routines.
            da.SelectCommand = New MySqlCommand(sSQL, cn)
            ' FECHA is matched as text. cboMes index 0 is January, so the index plus one, padded
            ' to two digits, gives the month. With March (index 2) and year Y the parameter
            ' becomes %03/Y%, which finds any FECHA whose text contains 03/Y. Rows whose date text
            ' is laid out differently are not found.
            da.SelectCommand.Parameters.AddWithValue("@fecha", "%" & (cboMes.SelectedIndex + 1).ToString("00") & "/" & cboAño.Text.Trim & "%")
            da.Fill(ds)
            Dim tFacturas As DataTable
            tFacturas = ds.Tables(0)
            ' A grid bound to a DataTable shows its DefaultView, so this sort by FACTURA is the
            ' order the user sees. The ORDER BY ID DESC of the query only decides the row order
            ' inside the table itself.
            tFacturas.DefaultView.Sort = "FACTURA"
            ' Mono's grid cannot make its columns while it sizes them to every cell.
            dgvHistorial.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
            dgvHistorial.DataSource = tFacturas
            dgvHistorial.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells

        Catch ex As Exception

            ' On failure the grid keeps whatever it showed before, since DataSource is only
            ' replaced after the fill has succeeded.
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")

        Finally

            ' Open can fail before the connection opens, so Close is only called on a connection
            ' that is actually open.
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If

        End Try

    End Sub

    ''' <summary>
    ''' Runs on every cell click, including the first click of a double-click. It reads CurrentRow
    ''' rather than e.RowIndex and copies the row by cell position. The copies go into the text
    ''' boxes and the shared variables that the cancel, download, PDF, state and repair routines use
    ''' to build folder paths and queries.
    ''' </summary>
    Private Sub dgvHistorial_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvHistorial.CellClick

        ' Cell 5 is UUDI, the UUID by which the stamping connector, cargardatos and
        ' guardarCancelacion find the invoice.
        txtUudi.Text = dgvHistorial.CurrentRow.Cells(5).Value.ToString
        txtRfc.Text = dgvHistorial.CurrentRow.Cells(2).Value.ToString
        ' rfc repeats txtRfc. The download and repair routines build paths from rfc and factura,
        ' while the PDF routines use txtRfc and cell 3 instead. Both give the same folder because
        ' they are filled from the same row here.
        rfc = dgvHistorial.CurrentRow.Cells(2).Value.ToString
        factura = dgvHistorial.CurrentRow.Cells(3).Value.ToString
        cliente = dgvHistorial.CurrentRow.Cells(1).Value.ToString
        estado = dgvHistorial.CurrentRow.Cells(4).Value.ToString
        lbComentario.Visible = True

        ' Enables the parent form's actions only once a row is selected; frmHistorial_Disposed
        ' turns them off again.
        frmMdi.btnCancelarFactura.Enabled = True
        frmMdi.btnEmail.Enabled = True
        frmMdi.btnGenerarPdf.Enabled = True
        frmMdi.btnXmlDescargar.Enabled = True


    End Sub
    ''' <summary>
    ''' Closing the form leaves no selection, so the parent's row actions are disabled.
    ''' btnEnviarEmail is included even though CellClick never enables it.
    ''' </summary>
    Private Sub frmHistorial_Disposed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Disposed
        frmMdi.btnCancelarFactura.Enabled = False
        frmMdi.btnEnviarEmail.Enabled = False
        frmMdi.btnEmail.Enabled = False
        frmMdi.btnGenerarPdf.Enabled = False
        frmMdi.btnXmlDescargar.Enabled = False
    End Sub

    ''' <summary>
    ''' Asks the stamping service to cancel the selected CFDI, identified by the emitter RFC in
    ''' txtRfc and the UUID in txtUudi. bolError starts False and ends True only when the service
    ''' reports failure, so a caller can test it afterwards. In both outcomes strProceso and
    ''' archivo_error are set before agregar_proceso is called. The database is not touched here;
    ''' cambiarEstado and guardarCancelacion do that separately.
    ''' </summary>
    Public Sub cancelarFactura()
        bolError = False
        Dim produccion As Boolean

        ' TipoCredencial picks the environment: 0 gives a test connector and 1 a production one.
        ' Any other value leaves produccion at its default False. A missing key makes ToString
        ' throw, so both TipoCredencial and credencial must be present in the configuration.
        If ConfigurationManager.AppSettings("TipoCredencial").ToString() = "0" Then

            produccion = False

        ElseIf ConfigurationManager.AppSettings("TipoCredencial").ToString() = "1" Then

            produccion = True

        End If

        Dim conector As New Profact.TimbraCFDI.Conector(produccion)

        'Desencriptando Credencial
        Dim encodeStr As New ASCIIEncoding()
        ' The credencial setting is stored Base64-encoded three times over. Each step reads the
        ' previous bytes as ASCII text and Base64-decodes them again, and the last bytes are read
        ' as ASCII. A layer that is not valid Base64 raises FormatException, which this routine
        ' does not catch.
        Dim decData() As Byte = Convert.FromBase64String(ConfigurationManager.AppSettings("credencial").ToString())
        Dim decData2() As Byte = Convert.FromBase64String(encodeStr.GetString(decData))
        Dim decData3() As Byte = Convert.FromBase64String(encodeStr.GetString(decData2))
        Dim credencial As String = encodeStr.GetString(decData3)

        ' Credentials are handed to the connector before any request is made with it.
        conector.EstableceCredenciales(credencial)

        Dim rfcEmisor As String = txtRfc.Text.Trim()
        Dim uuid As String = txtUudi.Text.Trim()

        ' The result is stored in the public field rather than a local, so it outlives this call.
        resultadoCancelacion = conector.CancelaCFDI(rfcEmisor, uuid)

        If resultadoCancelacion.Exitoso Then
            MessageBox.Show("Cancelación exitosa " & resultadoCancelacion.Descripcion)

            ' Both branches set the same archivo_error path under facturacion. For rfc R and
            ' factura F7 it ends in \TALVEBEX\facturacion\R\F7\F7.txt.
            archivo_error = str.Trim & "\TALVEBEX\facturacion\" & rfc & "\" & factura & "\" & factura & ".txt"

            strProceso = "Se cancelo la Factura Exitosamente: " & resultadoCancelacion.Descripcion
            agregar_proceso()
        Else
            MessageBox.Show(resultadoCancelacion.Descripcion)
            ' Only the failure branch raises bolError; the success branch relies on the reset done
            ' at the top of the routine.
            bolError = True
            archivo_error = str.Trim & "\TALVEBEX\facturacion\" & rfc & "\" & factura & "\" & factura & ".txt"

            strProceso = "Error en cancelacion de la Factura: " & resultadoCancelacion.Descripcion
            agregar_proceso()
        End If

    End Sub
    ''' <summary>
    ''' Fetches the stamped CFDI for the selected RFC and UUID and stores two files in the invoice
    ''' folder: factura.xml, then codigo.jpg, the code image that both PDF routines place on the
    ''' page when it exists. A factura name containing Nomina sends both files to the Nomina tree;
    ''' any other name goes to facturacion. Settings and credentials are read exactly as in
    ''' cancelarFactura.
    ''' </summary>
    Public Sub descargarXml()

        Dim produccion As Boolean

        If ConfigurationManager.AppSettings("TipoCredencial").ToString() = "0" Then

            produccion = False

        ElseIf ConfigurationManager.AppSettings("TipoCredencial").ToString() = "1" Then

            produccion = True

        End If

        Dim conector As New Profact.TimbraCFDI.Conector(produccion)

        'Desencriptando Credencial
        Dim encodeStr As New ASCIIEncoding()
        Dim decData() As Byte = Convert.FromBase64String(ConfigurationManager.AppSettings("credencial").ToString())
        Dim decData2() As Byte = Convert.FromBase64String(encodeStr.GetString(decData))
        Dim decData3() As Byte = Convert.FromBase64String(encodeStr.GetString(decData2))
        Dim credencial As String = encodeStr.GetString(decData3)


        conector.EstableceCredenciales(credencial)

        Dim rfcEmisor As String = txtRfc.Text.Trim()
        Dim uuid As String = txtUudi.Text.Trim()

        ' One query serves both saves below; nothing is requested again for the image.
        Dim resultadoConsulta As ResultadoConsulta = conector.ObtieneCFDI(rfcEmisor, uuid)
        Dim bError As Boolean = False

        If resultadoConsulta.Exitoso Then
            ' Contains is case-sensitive. A factura named Nomina_15 goes to
            ' \TALVEBEX\Nomina\<rfc>\Nomina_15\Nomina_15.xml, while one named nomina_15 goes to
            ' the facturacion tree. reparar_xml and generarPdfCancelacion apply the same test, so
            ' they look in the folder chosen here.
            If factura.Contains("Nomina") Then
                ' GuardaXml takes the folder (ending in a backslash) and the file name separately,
                ' and reports success as a Boolean instead of throwing.
                If resultadoConsulta.GuardaXml(str.Trim & "\TALVEBEX\Nomina\" & rfc & "\" & factura & "\", factura & ".xml") Then
                    MessageBox.Show("El xml fue guardado correctamente")
                    ' The repair step reloads the file just written by its path, so it must come
                    ' after a successful save.
                    reparar_xml()
                Else
                    MessageBox.Show("Ocurrió un error al guardar el comprobante")
                End If
            Else
                If resultadoConsulta.GuardaXml(str.Trim & "\TALVEBEX\facturacion\" & rfc & "\" & factura & "\", factura & ".xml") Then
                    MessageBox.Show("El xml fue guardado correctamente")
                    reparar_xml()
                Else
                    MessageBox.Show("Ocurrió un error al guardar el comprobante")
                End If
            End If
        Else
            ' A failed query shows its description here and again in the image block below, since
            ' both blocks test the same Exitoso.
            MessageBox.Show(resultadoConsulta.Descripcion)
        End If

        'Obteniendo codigo bidimensional
        If resultadoConsulta.Exitoso Then
            If factura.Contains("Nomina") Then
                ' The name codigo.jpg is fixed because GeneraPDFTimbrado and
                ' GeneraPDFTimbradoNomina look for exactly pathfile & \codigo.jpg when they draw
                ' the page.
                If resultadoConsulta.GuardaCodigoBidimensional(str.Trim & "\TALVEBEX\Nomina\" & rfc & "\" & factura & "\", "codigo.jpg") Then
                    MessageBox.Show("El CODIGO fue guardado correctamente")


                Else
                    MessageBox.Show("Ocurrió un error al guardar el CODIGO")
                End If
            Else
                If resultadoConsulta.GuardaCodigoBidimensional(str.Trim & "\TALVEBEX\facturacion\" & rfc & "\" & factura & "\", "codigo.jpg") Then
                    MessageBox.Show("El CODIGO fue guardado correctamente")

                Else
                    MessageBox.Show("Ocurrió un error al guardar el CODIGO")
                End If
            End If
        Else
            MessageBox.Show(resultadoConsulta.Descripcion)
        End If

    End Sub
    ''' <summary>
    ''' Writes a copy of the invoice PDF with CANCELADO printed in red over page 1, then opens it.
    ''' If the base PDF does not exist, it is first generated from the stored XML, which also opens
    ''' that base PDF. The copy gets the suffix CANCELACION: for factura F7 the output is
    ''' F7CANCELACION.pdf beside F7.pdf. Any failure is rethrown as a new Exception, and the copy is
    ''' opened only when nothing was thrown.
    ''' </summary>
    Public Sub generarPdfCancelacion()
        Dim reader As PdfReader = Nothing
        Dim stamper As PdfStamper = Nothing
        Dim cb As PdfContentByte = Nothing
        Dim pagesize As iTextSharp.text.Rectangle = Nothing
        Dim pageIndex = 0
        Dim PathFilePDF As String
        Dim PathFileSaveCanc As String
        Try
            ' The folder choice uses the shared factura, while the path uses cell 3 of the current
            ' row and txtRfc; CellClick keeps these in step.
            If factura.Contains("Nomina") Then
                PathFilePDF = str.Trim & "\TALVEBEX\Nomina\" & txtRfc.Text.Trim & "\" & dgvHistorial.CurrentRow.Cells(3).Value.ToString & "\" & dgvHistorial.CurrentRow.Cells(3).Value.ToString & ".pdf"
                'Si no existe le pdf , Generarlo
                If Not File.Exists(PathFilePDF) Then
                    ' If the XML is also missing, the generator only reports it and sets bolError.
                    ' PdfReader below then fails on the absent file, and the error surfaces
                    ' through the Catch.
                    GeneraPDFTimbradoNomina()
                End If
                PathFileSaveCanc = str.Trim & "\TALVEBEX\Nomina\" & txtRfc.Text.Trim & "\" & dgvHistorial.CurrentRow.Cells(3).Value.ToString & "\" & dgvHistorial.CurrentRow.Cells(3).Value.ToString & "CANCELACION" & ".pdf"
            Else
                PathFilePDF = str.Trim & "\TALVEBEX\facturacion\" & txtRfc.Text.Trim & "\" & dgvHistorial.CurrentRow.Cells(3).Value.ToString & "\" & dgvHistorial.CurrentRow.Cells(3).Value.ToString & ".pdf"
                'Si no existe le pdf , Generarlo
                If Not File.Exists(PathFilePDF) Then
                    GeneraPDFTimbrado()
                End If
                PathFileSaveCanc = str.Trim & "\TALVEBEX\facturacion\" & txtRfc.Text.Trim & "\" & dgvHistorial.CurrentRow.Cells(3).Value.ToString & "\" & dgvHistorial.CurrentRow.Cells(3).Value.ToString & "CANCELACION" & ".pdf"
            End If
            ' PdfReader reads the base PDF. The stamper then copies it to PathFileSaveCanc with
            ' the added overlay and leaves the base file as it was.
            reader = New PdfReader(PathFilePDF)
            pagesize = reader.GetPageSizeWithRotation(1)
            ' FileMode.Create replaces a CANCELACION copy left by an earlier run.
            stamper = New PdfStamper(reader, New FileStream(PathFileSaveCanc, FileMode.Create))

            ' text over the existing page
            cb = stamper.GetOverContent(1)

            cb.BeginText()

            'Font
            Dim bf As BaseFont = FontFactory.GetFont(FontFactory.HELVETICA, 12, iTextSharp.text.Font.BOLD).BaseFont
            cb.SetFontAndSize(bf, 36)

            cb.SetColorFill(BaseColor.RED)
            ' PDF coordinates count points from the lower-left corner, so the text starts 50
            ' points from the left edge and 350 up. With rotation 0 it runs horizontally.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "CANCELADO", 50, 350, 0)
            cb.EndText()

            ' Close StamperS
            stamper.Close()
            ' Close Lecture of File PDF
            reader.Close()
            ' Reached only when the stamping succeeded, so agregar_proceso gets this message only
            ' for a written copy.
            strProceso = "Se Genero PDF de Cancelacion de Factura Exitosamente"
            agregar_proceso()

        Catch ex As Exception
            ' Callers receive only this wrapped message text. Catching code should expect an
            ' Exception whose message starts with Error al generar archivo PDF and holds the
            ' original message in parentheses.
            Throw New Exception("Error al generar archivo PDF (" + ex.Message + ")")
        Finally
            cb = Nothing
        End Try

        'Abrira archivo PDF
        If factura.Contains("Nomina") Then
            abrirDocumento(str.Trim & "\TALVEBEX\Nomina\" & txtRfc.Text.Trim & "\" & dgvHistorial.CurrentRow.Cells(3).Value.ToString & "\" & dgvHistorial.CurrentRow.Cells(3).Value.ToString & "CANCELACION" & ".pdf")
        Else
            abrirDocumento(str.Trim & "\TALVEBEX\facturacion\" & txtRfc.Text.Trim & "\" & dgvHistorial.CurrentRow.Cells(3).Value.ToString & "\" & dgvHistorial.CurrentRow.Cells(3).Value.ToString & "CANCELACION" & ".pdf")
        End If
    End Sub
    ''' <summary>
    ''' Opens the PDF of the double-clicked invoice: its CANCELACION copy when the row's ESTADO is
    ''' CANCELADO, the plain PDF otherwise. The preceding CellClick has already put this row's RFC
    ''' in txtRfc. Nothing is generated here; a missing file only shows a message.
    ''' </summary>
    Private Sub dgvHistorial_CellContentDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvHistorial.CellContentDoubleClick
        Try
            ' Unlike generarPdfCancelacion, the Nomina test here reads the trimmed FACTURA cell
            ' directly rather than the shared factura.
            Dim PathPDF_FAC As String = dgvHistorial.CurrentRow.Cells(3).Value.ToString.Trim
            Dim PathFile As String = ""

            ' The match is exact and case-sensitive against the value cambiarEstado writes. For
            ' F7, a CANCELADO row opens F7CANCELACION.pdf and any other state opens F7.pdf.
            If dgvHistorial.CurrentRow.Cells(4).Value.ToString = "CANCELADO" Then
                If PathPDF_FAC.Contains("Nomina") Then
                    PathFile = str.Trim & "\TALVEBEX\Nomina\" & txtRfc.Text.Trim & "\" & PathPDF_FAC & "\" & PathPDF_FAC & "CANCELACION" & ".pdf"
                Else
                    PathFile = str.Trim & "\TALVEBEX\facturacion\" & txtRfc.Text.Trim & "\" & PathPDF_FAC & "\" & PathPDF_FAC & "CANCELACION" & ".pdf"
                End If
            Else
                If PathPDF_FAC.Contains("Nomina") Then
                    PathFile = str.Trim & "\TALVEBEX\Nomina\" & txtRfc.Text.Trim & "\" & PathPDF_FAC & "\" & PathPDF_FAC & ".pdf"
                Else
                    PathFile = str.Trim & "\TALVEBEX\facturacion\" & txtRfc.Text.Trim & "\" & PathPDF_FAC & "\" & PathPDF_FAC & ".pdf"
                End If
            End If

            If System.IO.File.Exists(PathFile) = True Then
                abrirDocumento(PathFile)
            Else

                MsgBox("El archivo PDF no existe", MsgBoxStyle.Critical, "Error")

            End If


        Catch ex As ArgumentException
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub



    ''' <summary>
    ''' Marks the selected invoice as cancelled in FACTURACION by its FACTURA number, not its UUID.
    ''' Every row whose FACTURA equals the shared factura gets ESTADO CANCELADO. The success message
    ''' is recorded whenever the statement runs, even if it matched no row. cargar_historial must
    ''' run again for the grid to show the new state.
    ''' </summary>
    Public Sub cambiarEstado()
        Dim cn As New MySqlConnection
        Dim cmd As New MySqlCommand
        Dim da As New MySqlDataAdapter
        Dim dt As New DataTable
        Dim ds As New DataSet

        Dim strSQL As String
        Dim intMax As Integer
        Dim strId As String = 0
        Dim updateQuery As Integer

        Try
            cn.ConnectionString = strconexion
            cn.Open()
            strSQL = "UPDATE FACTURACION SET ESTADO = ('CANCELADO') WHERE FACTURA = (@factura) "
            cmd = New MySqlCommand(strSQL, cn)
            cmd.Parameters.AddWithValue("@factura", factura)
            updateQuery = cmd.ExecuteNonQuery()

            ' Closing here, before the message is recorded, means Finally finds the connection
            ' closed and skips its own Close.
            cn.Close()
            strProceso = "Se Cambio estado de Factura Exitosamente"
            agregar_proceso()

        Catch ex As Exception
            ' Connection and SQL errors both end here. The error text is passed through the same
            ' agregar_proceso call used on success.
            MsgBox("Error de Conexion Con Servidor:" & ex.Message, MsgBoxStyle.Critical, "Error")
            strProceso = "Error al Cambiar estado de Factura en sistema"
            agregar_proceso()
        Finally
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Renders the invoice PDF from the stored factura.xml of the selected row and opens it. Data
    ''' comes from three places: the XML itself (names, RFCs, dates, concepts, seals), FACTURACION
    ''' through cargardatos (totals, comment, CSD number) and EMISORES through cargarLogo (logo and
    ''' colour template); cargarEmisor and cargarReceptor run in between. Drawing goes top to bottom
    ''' on Letter pages with absolute coordinates. posY, then posVI, track the current height so
    ''' each block moves to a new page when it would run too low.
    ''' </summary>
    Public Sub GeneraPDFTimbrado()
        Dim document As Document
        Dim writer As PdfWriter
        Dim cb As PdfContentByte
        Dim punto_final As String = ""
        Dim punto_inicio As String = ""
        Dim numero_a_letra As String = ""
        Dim numero_a_letra_redondeado As String = ""
        Dim folio_fiscal1, sello1, num_serieSAT_CFDI_1 As String
        Dim Registros_XML As System.Xml.XmlDocument
        Registros_XML = New System.Xml.XmlDocument()
        ' With no resolver, external DTDs and entities referenced by the file are not fetched
        ' while it loads.
        Registros_XML.XmlResolver = Nothing

        Dim doc As PdfReader
        Dim serie As String
        Dim pathXml As String
        Dim pathfile As String

        'Creando Arreglos
        Dim string1 As String
        ' A declared bound of 20 gives slots 0 to 20. The array is scratch space reused by every
        ' wrapped text below, one slot per printed line, so a wrapped text gets at most 21 lines.
        Dim array1(20) As String
        Dim lenString1 As Integer
        Dim numReg1 As Integer

        ' serie is the FACTURA value and serves as both the folder name and the file base name.
        ' For RFC R and serie F7 the XML is read from ...\TALVEBEX\facturacion\R\F7\F7.xml, and
        ' the PDF goes to F7.pdf in the same folder.
        serie = dgvHistorial.CurrentRow.Cells(3).Value.ToString.Trim
        pathXml = str.Trim & "\TALVEBEX\facturacion\" & txtRfc.Text.Trim & "\" & serie & "\" & serie & ".xml"
        pathfile = str.Trim & "\TALVEBEX\facturacion\" & txtRfc.Text.Trim & "\" & serie

        archivo_error = str.Trim & "\TALVEBEX\facturacion\" & txtRfc.Text.Trim & "\" & dgvHistorial.CurrentRow.Cells(3).Value.ToString & "\" & dgvHistorial.CurrentRow.Cells(3).Value.ToString & ".txt"
        ' Without the XML nothing is drawn; the Else branch asks for the download instead.
        If System.IO.File.Exists(pathXml) = True Then
            Dim pathPDF As FileStream

            ' Zero margins: everything below is placed by absolute coordinates in points from the
            ' lower-left corner of a 612 by 792 Letter page.
            document = New Document(PageSize.LETTER, 0, 0, 0, 0)
            ' Starting colour for titles and boxes. It stays this blue when strPlantilla matches
            ' none of the four template names.
            Dim color As BaseColor = New BaseColor(0, 74, 127)
            Dim rfcEmisor As String
            Dim folio As String
            Dim fecha As String
            Dim cantidad As String
            Dim unidad As String
            Dim tasaiva As String
            Dim tasaieps As String
            Dim tasaretiva As String
            Dim tasaretisr As String
            Dim descripcion As String
            Dim desGlobal As String = ""
            Dim total_a_letra As String
            Dim cadena_original_XML As String
            Dim totalString As String
            Dim DireccionReceptor As String
            Dim subtotalString As String
            Dim descuentoString As String
            Dim descuentoC As String
            Dim ivaString As String
            Dim ieepsString As String
            Dim ivaretenido As String
            Dim isrretenido As String
            Dim totalFinalString As String
            Dim valorUnitarioString As String
            Dim importeString As String
            Dim iva As Decimal
            Dim ieeps As Decimal
            Dim retiva As Decimal
            Dim retisr As Decimal
            Dim descuentoD As Decimal
            Dim subtotal As Decimal
            Dim total As Decimal
            Dim totalFinal As Decimal
            Dim valorUnitario As Decimal
            Dim importe As Decimal

            Try
                Registros_XML.Load(pathXml)
                ' Builds the chain printed near the bottom from four stamp values:
                ' ||1.0|UUID|FechaTimbrado|sello|noCertificadoSAT||. sello comes from the
                ' Comprobante and the others from TimbreFiscalDigital. A missing element or
                ' attribute gives NullReferenceException, which the Catch rethrows as a PDF error.
                cadena_original_XML = "||1.0|" & _
                Registros_XML("cfdi:Comprobante")("cfdi:Complemento")("tfd:TimbreFiscalDigital").Attributes("UUID").Value _
                & "|" & Registros_XML("cfdi:Comprobante")("cfdi:Complemento")("tfd:TimbreFiscalDigital").Attributes("FechaTimbrado").Value _
                & "|" & Registros_XML("cfdi:Comprobante").Attributes("sello").Value & "|" & _
                Registros_XML("cfdi:Comprobante")("cfdi:Complemento")("tfd:TimbreFiscalDigital").Attributes("noCertificadoSAT").Value & "||"

                ' cargardatos must come first: it fills noCSD, vComentario and the totals by the
                ' UUID in txtUudi, and sets bolError when it fails. bolError is not cleared here,
                ' so a True left by an earlier routine also stops the PDF. The exit happens before
                ' any file is created, and Finally still runs.
                cargardatos()
                If bolError = True Then Exit Sub

                cargarEmisor()

                ' cargarLogo sets rutaLogo and strPlantilla, which are read further down, so it
                ' has to run before the drawing starts. When EMISORES has no row for the RFC, the
                ' values from the previous document remain.
                cargarLogo()

                vRfcReceptor = Registros_XML("cfdi:Comprobante")("cfdi:Receptor").Attributes("rfc").Value
                Try
                    ' Moneda is optional: a missing attribute makes .Value throw, and the Catch
                    ' turns that into an empty currency. It has to be set before PrecioLetra,
                    ' which picks the currency words from vMoneda.
                    vMoneda = Registros_XML("cfdi:Comprobante").Attributes("Moneda").Value
                Catch ex As Exception
                    vMoneda = ""
                End Try
                ' CDec converts the total with the current culture. A total of 1234.56 in MXN
                ' becomes MIL DOSCIENTOS TREINTA Y CUATRO PESOS 56/100 M.N., which is drawn in the
                ' amount box later.
                total_a_letra = PrecioLetra(CDec(Registros_XML("cfdi:Comprobante").Attributes("total").Value))

                cargarReceptor()

                ' File.Create makes or empties the PDF and is closed at once. The FileStream then
                ' reopens it for writing with no sharing, so the open fails if another process
                ' holds the file.
                pathPDF = File.Create(pathXml.Replace(".xml", ".pdf"))
                pathPDF.Close()
                Dim flujo As New FileStream(pathXml.Replace(".xml", ".pdf"), FileMode.Create, FileAccess.Write, FileShare.None)
                ' GetInstance ties the document to the stream and must come before document.Open;
                ' the writer sends the pages into flujo.
                writer = PdfWriter.GetInstance(document, flujo)

                ' The handler's OnEndPage draws the two footer lines on every page this document
                ' ends, including pages added by the overflow breaks below.
                Dim PageEventHandler As itsEvents = New itsEvents
                writer.PageEvent = PageEventHandler
                document.Open()
                cb = writer.DirectContent
                ' cb is the writer's direct content. Shapes and text are drawn on it directly; the
                ' document flow only receives the two images.
                document.NewPage()

                ' Text is drawn in one BeginText/EndText block per page. Every page break below
                ' closes the block with EndText before NewPage and opens a new one after it, so
                ' the footer's own text block in itsEvents never starts inside an open one.
                cb.BeginText()

                'RECTANGULOS
                If strPlantilla = "AZUL" Then

                    cb.SetColorStroke(New BaseColor(0, 74, 127))
                    cb.SetColorFill(New BaseColor(0, 74, 127))

                    'Definido color Nuevo al texto 
                    color = New BaseColor(0, 74, 127)


                ElseIf strPlantilla = "VERDE" Then

                    cb.SetColorStroke(New BaseColor(0, 127, 14))
                    cb.SetColorFill(New BaseColor(0, 127, 14))

                    'Definido color Nuevo al texto 
                    color = New BaseColor(0, 127, 14)

                ElseIf strPlantilla = "ROJA" Then

                    cb.SetColorStroke(New BaseColor(127, 0, 0))
                    cb.SetColorFill(New BaseColor(127, 0, 0))


                    'Definido color Nuevo al texto 
                    color = New BaseColor(127, 0, 0)

                ElseIf strPlantilla = "AMARILLA" Then

                    cb.SetColorStroke(New BaseColor(255, 216, 0))
                    cb.SetColorFill(New BaseColor(255, 216, 0))

                    'Definido color Nuevo al texto 
                    color = New BaseColor(255, 216, 0)

                End If

                ' Outline around the emitter and receiver block, x 295 to 570 and y 579 to 750.
                ' The text lines below sit inside it at x 300, between y 740 and 585.
                cb.MoveTo(295, 579)
                cb.LineTo(570, 579)
                cb.LineTo(570, 750)
                cb.LineTo(295, 750)
                cb.ClosePathStroke()

                ' Filled box, x 297 to 390 and y 655 to 685, behind the white Lugar, Fecha y Hora
                ' de Emisión label drawn at y 671 and 660. The place and date text goes to its
                ' right at x 395.
                cb.MoveTo(297, 655)
                cb.LineTo(390, 655)
                cb.LineTo(390, 685)
                cb.LineTo(297, 685)
                cb.Fill()

                ' Filled bar behind the white Sello del SAT title at y 663; the seal lines start
                ' below it at y 650.
                cb.MoveTo(40, 660)
                cb.LineTo(190, 660)
                cb.LineTo(190, 675)
                cb.LineTo(40, 675)
                cb.Fill()

                ' Outlined header row, y 555 to 575, for the column titles written at y 562.
                cb.MoveTo(40, 555)
                cb.LineTo(570, 555)
                cb.LineTo(570, 575)
                cb.LineTo(40, 575)
                cb.ClosePathStroke()

                ' codigo.jpg is the image saved by descargarXml. When present it goes between the
                ' seal column and the address block, forced to 92 by 92 points with its lower-left
                ' corner at (195, 583).
                If System.IO.File.Exists(pathfile & "\codigo.jpg") = True Then

                    Dim imgBidi As Image
                    imgBidi = Image.GetInstance(pathfile & "\codigo.jpg")
                    imgBidi.SetAbsolutePosition(195, 583)
                    imgBidi.ScaleAbsoluteWidth(92)
                    imgBidi.ScaleAbsoluteHeight(92)
                    document.Add(imgBidi)
                End If

                ' ScaleToFit keeps the logo's proportions inside a 240 by 100 box at (40, 680). An
                ' empty rutaLogo or a missing file leaves that space blank.
                If rutaLogo <> "" Then
                    If System.IO.File.Exists(rutaLogo) = True Then
                        Dim gif As Image

                        gif = Image.GetInstance(rutaLogo)
                        gif.SetAbsolutePosition(40, 680)
                        gif.ScaleToFit(240, 100)
                        document.Add(gif)
                    End If
                End If

                Dim bf As BaseFont = FontFactory.GetFont(FontFactory.HELVETICA, 12, iTextSharp.text.Font.NORMAL).BaseFont
                'Font
                cb.SetFontAndSize(bf, 7)


                cb.SetColorFill(BaseColor.BLACK)

                ' Emitter name and RFC come from the XML, while the street, colony and state lines
                ' come from the shared v...Emisor fields. Lowercase attribute names such as nombre
                ' and rfc must match the XML exactly.
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Registros_XML("cfdi:Comprobante")("cfdi:Emisor").Attributes("nombre").Value, 300, 740, 0)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, vCalleEmisor & " " & vNoExtEmisor & " " & vNoIntEmisor, 300, 728, 0)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, vColoniaEmisor, 300, 716, 0)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, vEstadoEmisor & " " & vMunicipioEmisor & " " & vCpEmisor, 300, 704, 0)
                cb.SetFontAndSize(bf, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "RFC EMISOR: " & Registros_XML("cfdi:Comprobante")("cfdi:Emisor").Attributes("rfc").Value, 300, 692, 0)

                ' Place and time of issue: the estado attribute of the emitter's DomicilioFiscal,
                ' followed by the fecha attribute with its T separator replaced by a space.
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Registros_XML("cfdi:Comprobante")("cfdi:Emisor")("cfdi:DomicilioFiscal").Attributes("estado").Value & " " & Replace(Registros_XML("cfdi:Comprobante").Attributes("fecha").Value, "T", " "), 395, 667, 0)

                'Font Receptor
                cb.SetFontAndSize(bf, 7)

                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Registros_XML("cfdi:Comprobante")("cfdi:Receptor").Attributes("nombre").Value, 300, 645, 0)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, vCalleReceptor & " " & vNoExtReceptor, 300, 633, 0)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, vColoniaReceptor, 300, 621, 0)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, vEstadoReceptor & " " & vMunicipioReceptor & " " & vCpReceptor, 300, 609, 0)
                cb.SetFontAndSize(bf, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "RFC RECEPTOR: " & Registros_XML("cfdi:Comprobante")("cfdi:Receptor").Attributes("rfc").Value, 300, 597, 0)

                'Font Cliente
                bf = FontFactory.GetFont(FontFactory.HELVETICA, 12, iTextSharp.text.Font.ITALIC).BaseFont
                cb.SetFontAndSize(bf, 6)

                ' vPersonas is the PERSONA column loaded by cargardatos.
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Cliente: " & vPersonas, 300, 585, 0)

                'Ventana Gris
                bf = FontFactory.GetFont(FontFactory.HELVETICA, 12, iTextSharp.text.Font.NORMAL).BaseFont
                cb.SetFontAndSize(bf, 8)

                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Folio Fiscal: " & Registros_XML("cfdi:Comprobante")("cfdi:Complemento")("tfd:TimbreFiscalDigital").Attributes("UUID").Value, 300, 777, 0)

                ' The title depends on tipoDeComprobante: egreso prints NC_ and ingreso prints the
                ' invoice title, each followed by the first four characters of the emitter RFC and
                ' the folio. An RFC starting ABCD with folio 15 gives NC_ABCD 15 for egreso.
                ' traslado and any other type print no title.
                Select Case Registros_XML("cfdi:Comprobante").Attributes("tipoDeComprobante").Value
                    Case "egreso"
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "NC_" & Mid(Registros_XML("cfdi:Comprobante")("cfdi:Emisor").Attributes("rfc").Value, 1, 4) & " " & Registros_XML("cfdi:Comprobante").Attributes("folio").Value, 300, 765, 0)

                    Case "ingreso"
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Factura Electronica (CFDI) FACTURA_" & Mid(Registros_XML("cfdi:Comprobante")("cfdi:Emisor").Attributes("rfc").Value, 1, 4) & " " & Registros_XML("cfdi:Comprobante").Attributes("folio").Value, 300, 765, 0)

                    Case "traslado"

                End Select

                '------------ rectangulo fecha emision
                bf = FontFactory.GetFont(FontFactory.HELVETICA, 12, iTextSharp.text.Font.BOLD).BaseFont
                cb.SetFontAndSize(bf, 10)
                cb.SetColorFill(BaseColor.WHITE)

                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Lugar, Fecha y", 298, 671, 0)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Hora de Emisión:", 298, 660, 0)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Sello del SAT", 60, 663, 0)
                '---------------

                'sello SAT
                Dim length As Integer
                Dim nLineas As Integer
                Dim posVI As Integer
                ' The SAT seal is printed in a narrow column at x 40, 30 characters per line, 10
                ' points apart from y 650 downward.
                length = Len(Registros_XML("cfdi:Comprobante")("cfdi:Complemento")("tfd:TimbreFiscalDigital").Attributes("selloSAT").Value)
                cb.SetColorFill(BaseColor.BLACK)
                bf = FontFactory.GetFont(FontFactory.HELVETICA, 12, iTextSharp.text.Font.NORMAL).BaseFont
                cb.SetFontAndSize(bf, 8)
                ' Line count: a remainder adds one line, and the Double quotient is rounded when
                ' stored in the Integer. For a 95-character seal, 95 Mod 30 is 5 and 95 / 30 + 1
                ' is 4.17, stored as 4. Mid then takes characters 1-30, 31-60, 61-90 and 91-95.
                If (length Mod 30) > 0 Then
                    nLineas = (length / 30) + 1
                Else
                    nLineas = length / 30
                End If
                ' posY is reused: after the seal column it is reset to 540 for the concepts, so
                ' the seal's height does not move the table.
                Dim posY As Integer = 650
                For i As Integer = 0 To nLineas - 1
                    array1(i) = Mid(Registros_XML("cfdi:Comprobante")("cfdi:Complemento")("tfd:TimbreFiscalDigital").Attributes("selloSAT").Value, 1 + (i * 30), 30)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, array1(i), 40, posY, 0)
                    posY = posY - 10
                Next
                'Fin sello SAT

                'Comentarios
                cb.SetColorFill(BaseColor.BLACK)
                cb.SetFontAndSize(bf, 10)
                ' Column positions shared by the concept rows below: quantity 40, unit 75,
                ' description 130, unit price 455, amount 520. Some titles start a few points to
                ' the right of their column.
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Cant.", 45, 562, 0)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Unidad", 75, 562, 0)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Conceptos", 130, 562, 0)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "P. Unitario", 455, 562, 0)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Total", 530, 562, 0)


                numReg1 = 0
                ' The string 540 is converted to Integer on assignment; concept rows start just
                ' under the header row.
                posY = "540"
                cb.SetFontAndSize(bf, 8)

                ' A second, streaming pass over the same file reads the cfdi:Concepto elements in
                ' document order. Each attribute is drawn as it is met, rather than through the
                ' XmlDocument already loaded.
                Dim reader As XmlTextReader
                reader = New XmlTextReader(pathXml)
                reader.XmlResolver = Nothing

                While (reader.Read())

                    Select Case reader.NodeType
                        Case XmlNodeType.Element
                            ' 150 points is the lowest y at which a concept row may start; below
                            ' it the row moves to a new page starting at y 750. The same limit is
                            ' checked again for each description line, so a long description can
                            ' also break across pages.
                            If reader.Name = "cfdi:Concepto" Then
                                If posY > 150 Then
                                    If reader.HasAttributes Then
                                        ' Attributes are drawn in the order they appear in the
                                        ' element. cantidad and unidad go at the current posY, and
                                        ' each description line lowers posY by 10. valorUnitario
                                        ' and importe are lifted back by nLineas times 10 to align
                                        ' with the first description line. cantidad or unidad
                                        ' placed after descripcion are drawn at the lowered
                                        ' height, and amounts placed before it use the previous
                                        ' wrap count.
                                        While reader.MoveToNextAttribute()
                                            If reader.Name = "cantidad" Then
                                                cantidad = reader.Value
                                                bf = FontFactory.GetFont(FontFactory.HELVETICA, 12, iTextSharp.text.Font.NORMAL).BaseFont
                                                cb.SetFontAndSize(bf, 8)
                                                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, reader.Value, 40, posY, 0)
                                            ElseIf reader.Name = "unidad" Then
                                                unidad = reader.Value
                                                bf = FontFactory.GetFont(FontFactory.HELVETICA, 12, iTextSharp.text.Font.NORMAL).BaseFont
                                                cb.SetFontAndSize(bf, 8)
                                                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, reader.Value, 75, posY, 0)
                                            ElseIf reader.Name = "descripcion" Then
                                                descripcion = reader.Value
                                                bf = FontFactory.GetFont(FontFactory.COURIER, 12, iTextSharp.text.Font.NORMAL).BaseFont
                                                cb.SetFontAndSize(bf, 8)
                                                ' Descriptions are trimmed and wrapped at 68 Courier
                                                ' characters. A 150-character description has
                                                ' remainder 14, and 150 / 68 + 1 = 3.21 is stored as
                                                ' 3 lines. posY drops by 30, and the amounts that
                                                ' follow are drawn at posY + 30, the row's first
                                                ' line.
                                                length = Len(reader.Value.Trim)
                                                If (length Mod 68) > 0 Then
                                                    nLineas = (length / 68) + 1
                                                Else
                                                    nLineas = length / 68
                                                End If
                                                Dim posDes As Integer
                                                posDes = posY
                                                For i As Integer = 0 To nLineas - 1
                                                    'overall 68 characters
                                                    If posY > 150 Then
                                                        array1(i) = Mid(reader.Value.Trim, 1 + (i * 68), 68)
                                                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, array1(i).Trim, 130, posDes, 0)
                                                        posDes = posDes - 10
                                                        posY = posY - 10
                                                    Else
                                                        cb.EndText()
                                                        document.NewPage()
                                                        posY = 750
                                                        posDes = 750
                                                        cb.BeginText()
                                                        cb.SetColorFill(BaseColor.BLACK)
                                                        cb.SetFontAndSize(bf, 8)
                                                        array1(i) = Mid(reader.Value.Trim, 1 + (i * 68), 68)
                                                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, array1(i).Trim, 130, posDes, 0)
                                                        posDes = posDes - 10
                                                        posY = posY - 10
                                                    End If
                                                Next
                                            ElseIf reader.Name = "valorUnitario" Then
                                                valorUnitarioString = reader.Value
                                                bf = FontFactory.GetFont(FontFactory.HELVETICA, 12, iTextSharp.text.Font.NORMAL).BaseFont
                                                cb.SetFontAndSize(bf, 8)
                                                ' CDec reads the value with the current culture, and
                                                ' the C format writes it with that culture's
                                                ' currency symbol and separators.
                                                valorUnitario = CDec(reader.Value)
                                                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, valorUnitario.ToString("C"), 455, posY + (nLineas * 10), 0)
                                            ElseIf reader.Name = "importe" Then
                                                importeString = reader.Value
                                                bf = FontFactory.GetFont(FontFactory.HELVETICA, 12, iTextSharp.text.Font.NORMAL).BaseFont
                                                cb.SetFontAndSize(bf, 8)
                                                importe = CDec(reader.Value)
                                                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, importe.ToString("C"), 520, posY + (nLineas * 10), 0)
                                            End If
                                        End While
                                    End If
                                    ' 14 more points separate one concept from the next, on top of
                                    ' the 10 per description line.
                                    posY = posY - 14
                                Else
                                    ' Same drawing as above, after first moving to a new page,
                                    ' with the row starting at y 750.
                                    cb.EndText()
                                    document.NewPage()
                                    posY = 750
                                    cb.BeginText()
                                    cb.SetColorFill(BaseColor.BLACK)
                                    cb.SetFontAndSize(bf, 8)
                                    If reader.HasAttributes Then
                                        While reader.MoveToNextAttribute()
                                            If reader.Name = "cantidad" Then
                                                cantidad = reader.Value
                                                bf = FontFactory.GetFont(FontFactory.HELVETICA, 12, iTextSharp.text.Font.NORMAL).BaseFont
                                                cb.SetFontAndSize(bf, 8)
                                                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, reader.Value, 40, posY, 0)
                                            ElseIf reader.Name = "unidad" Then
                                                unidad = reader.Value
                                                bf = FontFactory.GetFont(FontFactory.HELVETICA, 12, iTextSharp.text.Font.NORMAL).BaseFont
                                                cb.SetFontAndSize(bf, 8)
                                                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, reader.Value, 75, posY, 0)
                                            ElseIf reader.Name = "descripcion" Then
                                                descripcion = reader.Value
                                                bf = FontFactory.GetFont(FontFactory.COURIER, 12, iTextSharp.text.Font.NORMAL).BaseFont
                                                cb.SetFontAndSize(bf, 8)
                                                length = Len(reader.Value.Trim)
                                                If (length Mod 68) > 0 Then
                                                    nLineas = (length / 68) + 1
                                                Else
                                                    nLineas = length / 68
                                                End If
                                                Dim posDes As Integer
                                                posDes = posY
                                                For i As Integer = 0 To nLineas - 1
                                                    'overall 68 characters
                                                    If posY > 150 Then
                                                        array1(i) = Mid(reader.Value.Trim, 1 + (i * 68), 68)
                                                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, array1(i).Trim, 130, posDes, 0)
                                                        posDes = posDes - 10
                                                        posY = posY - 10
                                                    Else
                                                        cb.EndText()
                                                        document.NewPage()
                                                        posY = 750
                                                        posDes = 750
                                                        cb.BeginText()
                                                        cb.SetColorFill(BaseColor.BLACK)
                                                        cb.SetFontAndSize(bf, 8)
                                                        array1(i) = Mid(reader.Value.Trim, 1 + (i * 68), 68)
                                                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, array1(i).Trim, 130, posDes, 0)
                                                        posDes = posDes - 10
                                                        posY = posY - 10
                                                    End If
                                                Next
                                            ElseIf reader.Name = "valorUnitario" Then
                                                valorUnitarioString = reader.Value
                                                bf = FontFactory.GetFont(FontFactory.HELVETICA, 12, iTextSharp.text.Font.NORMAL).BaseFont
                                                cb.SetFontAndSize(bf, 8)
                                                valorUnitario = CDec(reader.Value)
                                                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, valorUnitario.ToString("C"), 455, posY + (nLineas * 10), 0)
                                            ElseIf reader.Name = "importe" Then
                                                importeString = reader.Value
                                                bf = FontFactory.GetFont(FontFactory.HELVETICA, 12, iTextSharp.text.Font.NORMAL).BaseFont
                                                cb.SetFontAndSize(bf, 8)
                                                importe = CDec(reader.Value)
                                                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, importe.ToString("C"), 520, posY + (nLineas * 10), 0)
                                            End If
                                        End While
                                    End If
                                    posY = posY - 14
                                End If
                            End If
                        ' Text and end-element nodes need no drawing; only the attribute pass on
                        ' the start element prints a concept.
                        Case XmlNodeType.Text

                        Case XmlNodeType.EndElement
                            If reader.Name = "cfdi:Concepto" Then

                            End If
                    End Select

                End While

                bf = FontFactory.GetFont(FontFactory.COURIER, 12, iTextSharp.text.Font.NORMAL).BaseFont
                cb.SetFontAndSize(bf, 8)
                ' The invoice comment from cargardatos is printed under the concepts in Courier,
                ' 105 characters per line and 10 points apart, starting 7 points below the last
                ' row. An empty comment has length 0, and 0 Mod 105 is 0, so nLineas is 0 and the
                ' loop prints nothing.
                length = Len(vComentario.Trim)
                If (length Mod 105) > 0 Then
                    nLineas = (length / 105) + 1
                Else
                    nLineas = length / 105
                End If
                Dim posDes2 As Integer
                posDes2 = posY - 7

                For i As Integer = 0 To nLineas - 1
                    If posY > 150 Then
                        array1(i) = Mid(vComentario.Trim, 1 + (i * 105), 105)
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, array1(i).Trim, 50, posDes2, 0)
                        posDes2 = posDes2 - 10
                        posY = posY - 10
                    Else
                        cb.EndText()
                        document.NewPage()
                        posY = 750
                        posDes2 = 750
                        cb.BeginText()
                        cb.SetColorFill(BaseColor.BLACK)
                        cb.SetFontAndSize(bf, 8)
                        array1(i) = Mid(vComentario.Trim, 1 + (i * 105), 105)
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, array1(i).Trim, 50, posDes2, 0)
                        posDes2 = posDes2 - 10
                        posY = posY - 10
                    End If
                Next

                'subotal iva descuento total
                bf = FontFactory.GetFont(FontFactory.HELVETICA, 12, iTextSharp.text.Font.NORMAL).BaseFont
                cb.SetFontAndSize(bf, 8)
                cb.SetColorFill(color)
                ' The totals block needs room above y 100: it starts 25 points under posY, and its
                ' box on the right is 85 points tall. With less room it goes to a new page in the
                ' Else branch, where the same layout starts at y 740.
                If posY > 100 Then
                    posY = posY - 25
                    cb.MoveTo(470, posY - 85)
                    cb.LineTo(570, posY - 85)
                    cb.LineTo(570, posY)
                    cb.LineTo(470, posY)
                    cb.ClosePathStroke()

                    bf = FontFactory.GetFont(FontFactory.HELVETICA, 12, iTextSharp.text.Font.BOLD).BaseFont
                    cb.SetColorFill(BaseColor.BLACK)
                    cb.SetFontAndSize(bf, 10)
                    ' Right-column values, 10 points apart. vDescuento is a percentage: the second
                    ' subtotal is vSubTotal minus vSubTotal times vDescuento / 100. The total adds
                    ' vIVA and vIEPS and subtracts both retentions. With vSubTotal 1000,
                    ' vDescuento 10, vIVA 144 and the rest 0, the lines read 1000, 10, 900, 144,
                    ' 0, 0, 0 and a total of 1044.
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, vSubTotal.ToString("C"), 480, posY - 12, 0)
                    ' Here the discount prints as the bare number; the new-page branch puts a % in
                    ' front of it.
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, vDescuento, 480, posY - 22, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, (vSubTotal - (vSubTotal * (vDescuento / 100))).ToString("C"), 480, posY - 32, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, vIVA.ToString("C"), 480, posY - 42, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, vIEPS.ToString("C"), 480, posY - 52, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, vIVARetenido.ToString("C"), 480, posY - 62, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, vISRRetenido.ToString("C"), 480, posY - 72, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, (vSubTotal - (vSubTotal * (vDescuento / 100)) + vIVA + vIEPS - vIVARetenido - vISRRetenido).ToString("C"), 480, posY - 82, 0)
                    cb.SetFontAndSize(bf, 10)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Subtotal:", 460, posY - 12, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Descuento:", 460, posY - 22, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Subtotal:", 460, posY - 32, 0)
                    ' The tax labels show each amount as a percentage of the discounted subtotal:
                    ' 144 × 100 / 900 gives IVA 16%. The Decimal quotient is printed in full. A
                    ' discounted subtotal of zero raises DivideByZeroException, which ends the PDF
                    ' through the Catch.
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "IVA " & (((vIVA * 100) / (vSubTotal - (vSubTotal * (vDescuento / 100)))) & "%"), 460, posY - 42, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "IEPS " & (((vIEPS * 100) / (vSubTotal - (vSubTotal * (vDescuento / 100)))) & "%"), 460, posY - 52, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "IVA Ret ", 460, posY - 62, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "ISR Ret " & (((vISRRetenido * 100) / (vSubTotal - (vSubTotal * (vDescuento / 100)))) & "%"), 460, posY - 72, 0)
                    ' Only the first three characters of vMoneda are shown; an empty currency
                    ' prints Total ():.
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Total (" & Mid(vMoneda, 1, 3) & "):", 460, posY - 82, 0)

                    cb.SetColorFill(color)
                    cb.SetFontAndSize(bf, 7)
                    ' posVI now tracks the left column under the totals. It starts with a 28-point
                    ' box holding the amount in words and the exchange rate.
                    posVI = posY
                    cb.MoveTo(40, posY - 28)
                    cb.LineTo(380, posY - 28)
                    cb.LineTo(380, posVI)
                    cb.LineTo(40, posVI)
                    cb.ClosePathStroke()

                    cb.SetColorFill(BaseColor.BLACK)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, total_a_letra, 50, posVI - 10, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "(Tipo de Cambio: " & vTipoCambio & ")", 50, posVI - 20, 0)

                    cb.SetFontAndSize(bf, 8)
                    ' formaDePago and metodoDePago must exist, or .Value throws and the PDF fails.
                    ' NumCtaPago is optional; its absence is swallowed by the empty Catch.
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "FORMA DE PAGO: " & Registros_XML("cfdi:Comprobante").Attributes("formaDePago").Value, 50, posVI - 40, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "METODO DE PAGO: " & Registros_XML("cfdi:Comprobante").Attributes("metodoDePago").Value, 50, posVI - 50, 0)
                    Try
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "No. Cuenta: " & Registros_XML("cfdi:Comprobante").Attributes("NumCtaPago").Value, 300, posVI - 50, 0)
                    Catch ex As Exception

                    End Try


                    cb.SetColorFill(color)
                    ' 57 points lower starts the filled Régimen Fiscal bar. It is followed by an
                    ' 18-point box with the Regimen attribute of the emitter's RegimenFiscal.
                    posVI = posVI - 32 - 25
                    cb.MoveTo(40, posVI - 12)
                    cb.LineTo(380, posVI - 12)
                    cb.LineTo(380, posVI)
                    cb.LineTo(40, posVI)
                    cb.Fill()
                    cb.SetColorFill(BaseColor.WHITE)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Régimen Fiscal", 60, posVI - 9, 0)

                    posVI = posVI - 15
                    cb.MoveTo(40, posVI - 18)
                    cb.LineTo(380, posVI - 18)
                    cb.LineTo(380, posVI)
                    cb.LineTo(40, posVI)
                    cb.ClosePathStroke()
                    cb.SetColorFill(BaseColor.BLACK)
                    cb.SetFontAndSize(bf, 7)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Registros_XML("cfdi:Comprobante")("cfdi:Emisor")("cfdi:RegimenFiscal").Attributes("Regimen").Value, 50, posVI - 12, 0)
                Else
                    ' New-page layout of the same block. The totals box is drawn from y 740 down,
                    ' and the rows are measured from there rather than from the end of the
                    ' comment.
                    cb.EndText()
                    document.NewPage()
                    posY = 750
                    cb.BeginText()

                    cb.SetFontAndSize(bf, 10)
                    cb.SetColorFill(color)
                    cb.MoveTo(470, posY - 10 - 85)
                    cb.LineTo(570, posY - 10 - 85)
                    cb.LineTo(570, posY - 10)
                    cb.LineTo(470, posY - 10)
                    cb.ClosePathStroke()

                    bf = FontFactory.GetFont(FontFactory.HELVETICA, 12, iTextSharp.text.Font.BOLD).BaseFont
                    cb.SetColorFill(BaseColor.BLACK)
                    cb.SetFontAndSize(bf, 10)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, vSubTotal.ToString("C"), 480, posY - 22, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "%" & vDescuento, 480, posY - 32, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, (vSubTotal - (vSubTotal * (vDescuento / 100))).ToString("C"), 480, posY - 42, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, vIVA.ToString("C"), 480, posY - 52, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, vIEPS.ToString("C"), 480, posY - 62, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, vIVARetenido.ToString("C"), 480, posY - 72, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, vISRRetenido.ToString("C"), 480, posY - 82, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, (vSubTotal - (vSubTotal * (vDescuento / 100)) + vIVA + vIEPS - vIVARetenido - vISRRetenido).ToString("C"), 480, posY - 92, 0)
                    cb.SetFontAndSize(bf, 10)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Subtotal:", 460, posY - 22, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Descuento:", 460, posY - 32, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Subtotal:", 460, posY - 42, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "IVA " & (((vIVA * 100) / (vSubTotal - (vSubTotal * (vDescuento / 100)))) & "%"), 460, posY - 52, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "IEPS " & (((vIEPS * 100) / (vSubTotal - (vSubTotal * (vDescuento / 100)))) & "%"), 460, posY - 62, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "IVA Ret ", 460, posY - 72, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "ISR Ret " & (((vISRRetenido * 100) / (vSubTotal - (vSubTotal * (vDescuento / 100)))) & "%"), 460, posY - 82, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Total (" & Mid(vMoneda, 1, 3) & "):", 460, posY - 92, 0)

                    cb.SetColorFill(color)
                    cb.SetFontAndSize(bf, 7)
                    posVI = posY - 10
                    cb.MoveTo(40, posY - 10 - 28)
                    cb.LineTo(380, posY - 10 - 28)
                    cb.LineTo(380, posVI)
                    cb.LineTo(40, posVI)
                    cb.ClosePathStroke()

                    cb.SetColorFill(BaseColor.BLACK)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, total_a_letra, 50, posVI - 10, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "(Tipo de Cambio: " & vTipoCambio & ")", 50, posVI - 20, 0)

                    cb.SetFontAndSize(bf, 8)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "FORMA DE PAGO: " & Registros_XML("cfdi:Comprobante").Attributes("formaDePago").Value, 50, posVI - 35, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "METODO DE PAGO: " & Registros_XML("cfdi:Comprobante").Attributes("metodoDePago").Value, 50, posVI - 45, 0)
                    Try
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "No. Cuenta: " & Registros_XML("cfdi:Comprobante").Attributes("NumCtaPago").Value, 300, posVI - 45, 0)
                    Catch ex As Exception

                    End Try


                    cb.SetColorFill(color)
                    posVI = posVI - 32
                    cb.MoveTo(40, posVI - 12)
                    cb.LineTo(380, posVI - 12)
                    cb.LineTo(380, posVI)
                    cb.LineTo(40, posVI)
                    cb.Fill()
                    cb.SetColorFill(BaseColor.WHITE)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Régimen Fiscal", 60, posVI - 9, 0)

                    posVI = posVI - 15
                    cb.MoveTo(40, posVI - 18)
                    cb.LineTo(380, posVI - 18)
                    cb.LineTo(380, posVI)
                    cb.LineTo(40, posVI)
                    cb.ClosePathStroke()
                    cb.SetColorFill(BaseColor.BLACK)
                    cb.SetFontAndSize(bf, 7)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Registros_XML("cfdi:Comprobante")("cfdi:Emisor")("cfdi:RegimenFiscal").Attributes("Regimen").Value, 50, posVI - 12, 0)
                End If


                ' The closing block needs posVI above 111 points; otherwise it starts on a new
                ' page at y 750. It holds the chain, the certificate numbers and the CFDI seal.
                ' Its right column at x 410 carries the SAT certificate number, the certification
                ' time and the CSD number from cargardatos.
                Dim posincTxt As Integer = 111
                If posVI > posincTxt Then
                    cb.SetFontAndSize(bf, 8)
                    cb.SetColorFill(color)

                    posVI = posVI - 24
                    cb.MoveTo(40, posVI - 8)
                    cb.LineTo(380, posVI - 8)
                    cb.LineTo(380, posVI + 3)
                    cb.LineTo(40, posVI + 3)
                    cb.Fill()
                    cb.SetColorFill(BaseColor.WHITE)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Cadena Original del Complemento de Certificación Digital del SAT", 60, posVI - 5, 0)

                    length = Len(cadena_original_XML)

                    cb.SetColorFill(BaseColor.BLACK)
                    cb.SetFontAndSize(bf, 6)
                    If (length Mod 100) > 0 Then
                        nLineas = (length / 100) + 1
                    Else
                        nLineas = length / 100
                    End If

                    Dim posCadO As Integer = posVI - 16
                    For i As Integer = 0 To nLineas - 1
                        array1(i) = Mid(cadena_original_XML, 1 + (i * 100), 100)
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, array1(i), 40, posCadO, 0)
                        posCadO = posCadO - 6
                    Next
                    cb.SetColorFill(BaseColor.BLACK)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "No. de Serie del Certificado del SAT:  ", 410, posVI, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Registros_XML("cfdi:Comprobante")("cfdi:Complemento")("tfd:TimbreFiscalDigital").Attributes("noCertificadoSAT").Value, 410, posVI - 10, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Fecha y Hora de Certificación: ", 410, posVI - 30, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Registros_XML("cfdi:Comprobante")("cfdi:Complemento")("tfd:TimbreFiscalDigital").Attributes("FechaTimbrado").Value, 410, posVI - 40, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "No. de Serie del Certificado del CSD: ", 410, posVI - 60, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, noCSD, 410, posVI - 70, 0)

                    cb.SetColorFill(color)
                    posVI = posVI - 39
                    cb.MoveTo(40, posVI - 12)
                    cb.LineTo(380, posVI - 12)
                    cb.LineTo(380, posVI)
                    cb.LineTo(40, posVI)
                    cb.Fill()
                    cb.SetColorFill(BaseColor.WHITE)
                    cb.SetFontAndSize(bf, 8)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Sello Digital del CFDI", 60, posVI - 11, 0)
                    'sello SAT
                    length = Len(Registros_XML("cfdi:Comprobante").Attributes("sello").Value)
                    cb.SetColorFill(BaseColor.BLACK)
                    cb.SetFontAndSize(bf, 6)
                    If (length Mod 100) > 0 Then
                        nLineas = (length / 100) + 1
                    Else
                        nLineas = length / 100
                    End If
                    posCadO = posVI - 18
                    For i As Integer = 0 To nLineas - 1
                        array1(i) = Mid(Registros_XML("cfdi:Comprobante").Attributes("sello").Value, 1 + (i * 100), 100)
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, array1(i), 40, posCadO, 0)
                        posCadO = posCadO - 7
                    Next
                    'Fin sello SAT
                Else
                    ' New page for the closing block. The offsets differ slightly from the branch
                    ' above: the certificate lines are 12 points apart, and the seal bar sits
                    ' about 49 points below the top.
                    cb.EndText()
                    document.NewPage()
                    cb.BeginText()

                    cb.SetFontAndSize(bf, 8)
                    cb.SetColorFill(color)
                    posVI = 750
                    cb.MoveTo(40, posVI - 8)
                    cb.LineTo(380, posVI - 8)
                    cb.LineTo(380, posVI + 3)
                    cb.LineTo(40, posVI + 3)
                    cb.Fill()
                    cb.SetColorFill(BaseColor.WHITE)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Cadena Original del Complemento de Certificación Digital del SAT", 60, posVI - 5, 0)

                    length = Len(cadena_original_XML)

                    cb.SetFontAndSize(bf, 6)
                    If (length Mod 100) > 0 Then
                        nLineas = (length / 100) + 1
                    Else
                        nLineas = length / 100
                    End If

                    Dim posCadO As Integer = posVI - 16
                    For i As Integer = 0 To nLineas - 1
                        array1(i) = Mid(cadena_original_XML, 1 + (i * 100), 100)
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, array1(i), 40, posCadO, 0)
                        posCadO = posCadO - 6
                    Next
                    cb.SetColorFill(BaseColor.BLACK)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "No. de Serie del Certificado del SAT:  ", 410, posVI - 12, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Registros_XML("cfdi:Comprobante")("cfdi:Complemento")("tfd:TimbreFiscalDigital").Attributes("noCertificadoSAT").Value, 410, posVI - 24, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Fecha y Hora de Certificación: ", 410, posVI - 42, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Registros_XML("cfdi:Comprobante")("cfdi:Complemento")("tfd:TimbreFiscalDigital").Attributes("FechaTimbrado").Value, 410, posVI - 54, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "No. de Serie del Certificado del CSD: ", 410, posVI - 72, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, noCSD, 410, posVI - 84, 0)

                    cb.SetColorFill(color)
                    posVI = posVI - 37 - 12
                    cb.MoveTo(40, posVI + 10)
                    cb.LineTo(380, posVI + 10)
                    cb.LineTo(380, posVI - 2)
                    cb.LineTo(40, posVI - 2)
                    cb.Fill()
                    cb.SetColorFill(BaseColor.WHITE)
                    cb.SetFontAndSize(bf, 8)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Sello Digital del CFDI", 60, posVI + 1, 0)
                    'sello SAT
                    length = Len(Registros_XML("cfdi:Comprobante").Attributes("sello").Value)
                    cb.SetFontAndSize(bf, 6)
                    If (length Mod 100) > 0 Then
                        nLineas = (length / 100) + 1
                    Else
                        nLineas = length / 100
                    End If
                    posCadO = posVI - 8
                    For i As Integer = 0 To nLineas - 1
                        array1(i) = Mid(Registros_XML("cfdi:Comprobante").Attributes("sello").Value, 1 + (i * 100), 100)
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, array1(i), 40, posCadO, 0)
                        posCadO = posCadO - 7
                    Next
                    'Fin sello SAT

                End If
                ' The last text block must be closed before document.Close, which ends the final
                ' page and triggers the footer once more.
                cb.EndText()
                writer.Flush()

                ' Closing the document finishes the PDF. The file is then handed to abrirDocumento
                ' by the same path, the XML path with .xml replaced by .pdf.
                document.Close()
                flujo.Close()

                'Abrirlo
                abrirDocumento(pathXml.Replace(".xml", ".pdf"))
            Catch ex As Exception
                ' Every failure during loading or drawing ends here, including a missing required
                ' attribute. It reaches the caller as one Exception with the original message in
                ' parentheses.
                Throw New Exception("Error al generar archivo PDF (" + ex.Message + ")")
            Finally
                ' Only references are cleared. Finally also runs on the early Exit Sub after
                ' cargardatos.
                cb = Nothing
                writer = Nothing
                document = Nothing
            End Try

        Else
            ' The folder is created so the XML has somewhere to go when it is downloaded. bolError
            ' tells a caller that no PDF was made.
            MsgBox("El archivo XML no existe, Favor de Descargar", MsgBoxStyle.Critical, "Error")
            If Not Directory.Exists(pathfile) Then
                Directory.CreateDirectory(pathfile)
            End If
            bolError = True

        End If

    End Sub
    ''' <summary>
    ''' Payroll version of GeneraPDFTimbrado: same page frame, chain, seal blocks and page-break
    ''' rules, but read from the Nomina tree and filled with the receipt's payroll complement. It
    ''' adds the employee data loaded by cargarEmpleado, the period and paid days of
    ''' nomina12:Nomina, and perception and deduction tables built by conceptosNomina. Its totals
    ''' box shows the subtotal minus other deductions and withheld taxes. On success it records PDF
    ''' Generado Correctamente before opening the file.
    ''' </summary>
    Public Sub GeneraPDFTimbradoNomina()
        Dim document As Document
        Dim writer As PdfWriter
        Dim cb As PdfContentByte
        Dim punto_final As String = ""
        Dim punto_inicio As String = ""
        Dim numero_a_letra As String = ""
        Dim numero_a_letra_redondeado As String = ""
        Dim folio_fiscal1, sello1, num_serieSAT_CFDI_1 As String
        Dim Registros_XML As System.Xml.XmlDocument
        Registros_XML = New System.Xml.XmlDocument()
        Registros_XML.XmlResolver = Nothing

        Dim doc As PdfReader
        Dim serie As String
        Dim pathXml As String
        Dim pathfile As String

        'Creando Arreglos
        Dim string1 As String
        Dim array1(20) As String
        Dim lenString1 As Integer
        Dim numReg1 As Integer

        serie = dgvHistorial.CurrentRow.Cells(3).Value.ToString.Trim
        ' Same layout as the invoice path but under Nomina. For RFC R and serie Nomina_15 the XML
        ' is ...\TALVEBEX\Nomina\R\Nomina_15\Nomina_15.xml.
        pathXml = str.Trim & "\TALVEBEX\Nomina\" & txtRfc.Text.Trim & "\" & serie & "\" & serie & ".xml"
        pathfile = str.Trim & "\TALVEBEX\Nomina\" & txtRfc.Text.Trim & "\" & serie

        archivo_error = str.Trim & "\TALVEBEX\Nomina\" & txtRfc.Text.Trim & "\" & dgvHistorial.CurrentRow.Cells(3).Value.ToString & "\" & dgvHistorial.CurrentRow.Cells(3).Value.ToString & ".txt"
        If System.IO.File.Exists(pathXml) = True Then
            Dim pathPDF As FileStream

            document = New Document(PageSize.LETTER, 0, 0, 0, 0)
            Dim color As BaseColor = New BaseColor(0, 74, 127)
            Dim rfcEmisor As String
            Dim folio As String
            Dim fecha As String
            Dim cantidad As String
            Dim unidad As String
            Dim tasaiva As String
            Dim tasaieps As String
            Dim tasaretiva As String
            Dim tasaretisr As String
            Dim descripcion As String
            Dim desGlobal As String = ""
            Dim total_a_letra As String
            Dim cadena_original_XML As String
            Dim totalString As String
            Dim DireccionReceptor As String
            Dim subtotalString As String
            Dim descuentoString As String
            Dim descuentoC As String
            Dim ivaString As String
            Dim ieepsString As String
            Dim ivaretenido As String
            Dim isrretenido As String
            Dim totalFinalString As String
            Dim valorUnitarioString As String
            Dim importeString As String
            Dim iva As Decimal
            Dim ieeps As Decimal
            Dim retiva As Decimal
            Dim retisr As Decimal
            Dim descuentoD As Decimal
            Dim subtotal As Decimal
            Dim total As Decimal
            Dim totalFinal As Decimal
            Dim valorUnitario As Decimal
            Dim importe As Decimal

            Try
                Registros_XML.Load(pathXml)
                cadena_original_XML = "||1.0|" &
                Registros_XML("cfdi:Comprobante")("cfdi:Complemento")("tfd:TimbreFiscalDigital").Attributes("UUID").Value _
                & "|" & Registros_XML("cfdi:Comprobante")("cfdi:Complemento")("tfd:TimbreFiscalDigital").Attributes("FechaTimbrado").Value _
                & "|" & Registros_XML("cfdi:Comprobante").Attributes("sello").Value & "|" &
                Registros_XML("cfdi:Comprobante")("cfdi:Complemento")("tfd:TimbreFiscalDigital").Attributes("noCertificadoSAT").Value & "||"
                ' Even for payroll, the totals, comment and CSD number come from FACTURACION by
                ' the UUID. A failure there, or a bolError still True from before, stops here
                ' before any file is created.
                cargardatos()
                If bolError = True Then Exit Sub

                cargarEmisor()

                cargarLogo()

                vRfcReceptor = Registros_XML("cfdi:Comprobante")("cfdi:Receptor").Attributes("rfc").Value
                Try
                    vMoneda = Registros_XML("cfdi:Comprobante").Attributes("Moneda").Value
                Catch ex As Exception
                    vMoneda = ""
                End Try
                total_a_letra = PrecioLetra(CDec(Registros_XML("cfdi:Comprobante").Attributes("total").Value))
                ' cargarEmpleado looks the employee up by vRfcReceptor, so it must come after
                ' vRfcReceptor is taken from the receiver's rfc just above.
                cargarEmpleado()
                ' The payroll complement is required. If nomina12:Nomina is missing, nomina is
                ' Nothing and the next line throws, which ends as a PDF error.
                Dim nomina As XmlElement = Registros_XML("cfdi:Comprobante")("cfdi:Complemento")("nomina12:Nomina")
                ' The null-conditional returns Nothing when there is no Deducciones element. Val
                ' of Nothing, or of a missing attribute's empty string, is 0. Val always reads a
                ' dot as the decimal point, so 1500.50 gives 1500.5 whatever the culture.
                Dim otrasDeducciones As Decimal = Val(nomina("nomina12:Deducciones")?.GetAttribute("TotalOtrasDeducciones"))
                Dim impuestosRetenidos As Decimal = Val(nomina("nomina12:Deducciones")?.GetAttribute("TotalImpuestosRetenidos"))

                pathPDF = File.Create(pathXml.Replace(".xml", ".pdf"))
                pathPDF.Close()
                Dim flujo As New FileStream(pathXml.Replace(".xml", ".pdf"), FileMode.Create, FileAccess.Write, FileShare.None)
                writer = PdfWriter.GetInstance(document, flujo)

                Dim PageEventHandler As itsEvents = New itsEvents
                writer.PageEvent = PageEventHandler
                document.Open()
                cb = writer.DirectContent
                document.NewPage()

                cb.BeginText()

                'RECTANGULOS
                If strPlantilla = "AZUL" Then
                    cb.SetColorStroke(New BaseColor(0, 148, 255))
                    cb.SetColorFill(New BaseColor(0, 148, 255))
                    color = New BaseColor(0, 148, 255)


                ElseIf strPlantilla = "VERDE" Then

                    cb.SetColorStroke(New BaseColor(0, 127, 14))
                    cb.SetColorFill(New BaseColor(0, 127, 14))

                    'Definido color Nuevo al texto 
                    color = New BaseColor(0, 127, 14)

                ElseIf strPlantilla = "ROJA" Then

                    cb.SetColorStroke(New BaseColor(127, 0, 0))
                    cb.SetColorFill(New BaseColor(127, 0, 0))


                    'Definido color Nuevo al texto 
                    color = New BaseColor(127, 0, 0)

                ElseIf strPlantilla = "AMARILLA" Then

                    cb.SetColorStroke(New BaseColor(255, 216, 0))
                    cb.SetColorFill(New BaseColor(255, 216, 0))

                    'Definido color Nuevo al texto
                    color = New BaseColor(255, 216, 0)

                End If

                cb.MoveTo(295, 579)
                cb.LineTo(570, 579)
                cb.LineTo(570, 750)
                cb.LineTo(295, 750)
                cb.ClosePathStroke()

                ' The date label box sits higher than on invoices, at y 680 to 710, with the
                ' labels at 700 and 684 and the date at x 391.
                cb.MoveTo(297, 680)
                cb.LineTo(390, 680)
                cb.LineTo(390, 710)
                cb.LineTo(297, 710)
                cb.Fill()

                cb.MoveTo(40, 660)
                cb.LineTo(190, 660)
                cb.LineTo(190, 675)
                cb.LineTo(40, 675)
                cb.Fill()

                cb.MoveTo(40, 555)
                cb.LineTo(570, 555)
                cb.LineTo(570, 575)
                cb.LineTo(40, 575)
                cb.ClosePathStroke()

                If System.IO.File.Exists(pathfile & "\codigo.jpg") = True Then

                    Dim imgBidi As Image
                    imgBidi = Image.GetInstance(pathfile & "\codigo.jpg")
                    imgBidi.SetAbsolutePosition(195, 583)
                    imgBidi.ScaleAbsoluteWidth(92)
                    imgBidi.ScaleAbsoluteHeight(92)
                    document.Add(imgBidi)
                End If

                If rutaLogo <> "" Then
                    If System.IO.File.Exists(rutaLogo) = True Then
                        Dim gif As Image

                        gif = Image.GetInstance(rutaLogo)
                        gif.SetAbsolutePosition(40, 680)
                        gif.ScaleToFit(240, 100)
                        document.Add(gif)
                    End If
                End If

                Dim bf As BaseFont = FontFactory.GetFont(FontFactory.HELVETICA, 12, iTextSharp.text.Font.NORMAL).BaseFont
                'Font
                cb.SetFontAndSize(bf, 7)


                cb.SetColorFill(BaseColor.BLACK)

                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Registros_XML("cfdi:Comprobante")("cfdi:Emisor").Attributes("nombre").Value, 300, 740, 0)
                ' The payroll header replaces the emitter address lines with the registration
                ' number filled by cargarEmpleado.
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Reg. Pat: " & vRegistroPatronal, 300, 728, 0)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "RFC EMISOR: " & Registros_XML("cfdi:Comprobante")("cfdi:Emisor").Attributes("rfc").Value, 300, 716, 0)
                cb.SetFontAndSize(bf, 8)
                ' Only the issue date is shown, with T replaced by a space; unlike the invoice, no
                ' state name comes before it.
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Replace(Registros_XML("cfdi:Comprobante").Attributes("fecha").Value, "T", " "), 391, 684, 0)

                'Font Receptor
                cb.SetFontAndSize(bf, 7)

                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Registros_XML("cfdi:Comprobante")("cfdi:Receptor").Attributes("nombre").Value, 300, 668, 0)

                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "RFC: " & Registros_XML("cfdi:Comprobante")("cfdi:Receptor").Attributes("rfc").Value, 300, 658, 0)
                ' NSS, CURP, position and department are the fields cargarEmpleado filled. They
                ' keep their earlier values when no employee matched.
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "NSS: " & vNss, 300, 648, 0)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "CURP: " & vCurp, 300, 638, 0)
                ' Period and paid days come straight from nomina12:Nomina. GetAttribute returns an
                ' empty string for a missing attribute, so these lines print blanks rather than
                ' throw.
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Periodo: " & nomina.GetAttribute("FechaInicialPago") & "-" & nomina.GetAttribute("FechaFinalPago"), 300, 628, 0)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Dias Pagados: " & nomina.GetAttribute("NumDiasPagados"), 300, 618, 0)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Puesto: " & vPuesto, 300, 608, 0)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Depto: " & vDepartamento, 300, 598, 0)
                cb.SetFontAndSize(bf, 8)


                'Ventana Gris
                bf = FontFactory.GetFont(FontFactory.HELVETICA, 12, iTextSharp.text.Font.ITALIC).BaseFont

                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Folio Fiscal: " & Registros_XML("cfdi:Comprobante")("cfdi:Complemento")("tfd:TimbreFiscalDigital").Attributes("UUID").Value, 300, 777, 0)

                ' Only egreso receipts get a title, built from serie and folio: serie A and folio
                ' 15 give Recibo de Nomina_A 15. Any other type prints none.
                Select Case Registros_XML("cfdi:Comprobante").Attributes("tipoDeComprobante").Value
                    Case "egreso"
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Recibo de Nomina_" & Registros_XML("cfdi:Comprobante").Attributes("serie").Value & " " & Registros_XML("cfdi:Comprobante").Attributes("folio").Value, 300, 765, 0)

                End Select

                '------------ rectangulo fecha emision
                bf = FontFactory.GetFont(FontFactory.HELVETICA, 12, iTextSharp.text.Font.BOLD).BaseFont

                cb.SetFontAndSize(bf, 10)
                cb.SetColorFill(BaseColor.WHITE)

                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Lugar, Fecha y", 298, 700, 0)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Hora de Emisión:", 298, 684, 0)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Sello del SAT", 60, 663, 0)

                '---------------

                'sello SAT
                Dim length As Integer
                Dim nLineas As Integer
                Dim posVI As Integer
                length = Len(Registros_XML("cfdi:Comprobante")("cfdi:Complemento")("tfd:TimbreFiscalDigital").Attributes("selloSAT").Value)
                cb.SetColorFill(BaseColor.BLACK)
                bf = FontFactory.GetFont(FontFactory.HELVETICA, 12, iTextSharp.text.Font.NORMAL).BaseFont
                cb.SetFontAndSize(bf, 8)
                If (length Mod 30) > 0 Then
                    nLineas = (length / 30) + 1
                Else
                    nLineas = length / 30
                End If
                Dim posY As Integer = 650
                For i As Integer = 0 To nLineas - 1
                    array1(i) = Mid(Registros_XML("cfdi:Comprobante")("cfdi:Complemento")("tfd:TimbreFiscalDigital").Attributes("selloSAT").Value, 1 + (i * 30), 30)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, array1(i), 40, posY, 0)
                    posY = posY - 10
                Next
                'Fin sello SAT

                'Comentarios
                cb.SetColorFill(BaseColor.BLACK)
                cb.SetFontAndSize(bf, 10)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "TIPO", 45, 562, 0)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "CLAVE", 75, 562, 0)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "PERCEPCIONES", 130, 562, 0)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "GRAVADO", 455, 562, 0)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "EXENTO", 525, 562, 0)


                Dim x As Integer = "1"
                posY = "540"

                ' conceptosNomina returns one row per nomina12:Percepcion, with cells
                ' TipoPercepcion, Concepto, Clave, ImporteGravado and ImporteExento. Cells 0, 2, 3
                ' and 4 go to x 40, 75, 455 and 520. Cell 1, the concept name, is wrapped at 68
                ' characters at x 130 like invoice descriptions.
                For Each row As DataGridViewRow In conceptosNomina(Registros_XML, "nomina12:Percepcion", "TipoPercepcion", "Concepto", "Clave", "ImporteGravado", "ImporteExento").Rows

                    ' A row whose type cell holds Nothing compares equal to vbEmpty and is
                    ' skipped.
                    If row.Cells(0).Value <> vbEmpty Then

                        ' Same 150-point rule as invoice concepts: a row that would start lower
                        ' moves to a new page at y 750, and long concept names can break across
                        ' pages line by line.
                        If posY > 150 Then

                            bf = FontFactory.GetFont(FontFactory.COURIER, 12, iTextSharp.text.Font.NORMAL).BaseFont
                            cb.SetFontAndSize(bf, 7)
                            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, row.Cells(0).Value.ToString, 40, posY, 0)
                            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, row.Cells(2).Value.ToString, 75, posY, 0)
                            ' Amounts are printed as the raw attribute text, without the currency
                            ' formatting used for invoice concepts.
                            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, row.Cells(3).Value.ToString, 455, posY, 0)
                            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, row.Cells(4).Value.ToString, 520, posY, 0)

                            length = Len(row.Cells(1).Value.ToString.Trim)

                            If (length Mod 68) > 0 Then
                                nLineas = (length / 68) + 1
                            Else
                                nLineas = length / 68
                            End If

                            Dim posDes As Integer
                            posDes = posY

                            For i As Integer = 0 To nLineas - 1
                                'overall 68 characters
                                If posY > 150 Then

                                    array1(i) = Mid(row.Cells(1).Value.ToString.Trim, 1 + (i * 68), 68)
                                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, array1(i).Trim, 130, posDes, 0)
                                    posDes = posDes - 10
                                    posY = posY - 10

                                Else
                                    cb.EndText()
                                    document.NewPage()
                                    posY = 750
                                    posDes = 750
                                    cb.BeginText()
                                    cb.SetColorFill(BaseColor.BLACK)
                                    bf = FontFactory.GetFont(FontFactory.COURIER, 12, iTextSharp.text.Font.NORMAL).BaseFont
                                    cb.SetFontAndSize(bf, 7)

                                    array1(i) = Mid(row.Cells(1).Value.ToString.Trim, 1 + (i * 68), 68)
                                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, array1(i).Trim, 130, posDes, 0)
                                    posDes = posDes - 10
                                    posY = posY - 10
                                End If

                            Next
                            x = x + 1
                            posY = posY - 14
                        Else

                            cb.EndText()
                            document.NewPage()
                            posY = 750
                            cb.BeginText()
                            cb.SetColorFill(BaseColor.BLACK)
                            bf = FontFactory.GetFont(FontFactory.COURIER, 12, iTextSharp.text.Font.NORMAL).BaseFont
                            cb.SetFontAndSize(bf, 7)


                            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, row.Cells(0).Value.ToString, 40, posY, 0)
                            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, row.Cells(2).Value.ToString, 75, posY, 0)
                            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, row.Cells(3).Value.ToString, 455, posY, 0)
                            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, row.Cells(4).Value.ToString, 520, posY, 0)

                            length = Len(row.Cells(1).Value.ToString.Trim)

                            If (length Mod 68) > 0 Then
                                nLineas = (length / 68) + 1
                            Else
                                nLineas = length / 68
                            End If

                            Dim posDes As Integer
                            posDes = posY

                            For i As Integer = 0 To nLineas - 1
                                'overall 68 characters
                                If posY > 150 Then

                                    array1(i) = Mid(row.Cells(1).Value.ToString.Trim, 1 + (i * 68), 68)
                                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, array1(i).Trim, 130, posDes, 0)
                                    posDes = posDes - 10
                                    posY = posY - 10

                                Else
                                    cb.EndText()
                                    document.NewPage()
                                    posY = 750
                                    posDes = 750
                                    cb.BeginText()
                                    cb.SetColorFill(BaseColor.BLACK)
                                    bf = FontFactory.GetFont(FontFactory.COURIER, 12, iTextSharp.text.Font.NORMAL).BaseFont
                                    cb.SetFontAndSize(bf, 7)

                                    array1(i) = Mid(row.Cells(1).Value.ToString.Trim, 1 + (i * 68), 68)
                                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, array1(i).Trim, 130, posDes, 0)
                                    posDes = posDes - 10
                                    posY = posY - 10
                                End If

                            Next
                            x = x + 1
                            posY = posY - 14
                        End If
                    End If
                Next

                ' Outlined header row for deductions, 20 points tall, placed right under the last
                ' perception row.
                cb.MoveTo(40, posY - 5)
                cb.LineTo(570, posY - 5)
                cb.LineTo(570, posY + 15)
                cb.LineTo(40, posY + 15)
                cb.ClosePathStroke()

                bf = FontFactory.GetFont(FontFactory.HELVETICA, 12, iTextSharp.text.Font.BOLD).BaseFont
                cb.SetColorFill(BaseColor.BLACK)
                cb.SetFontAndSize(bf, 10)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "TIPO", 45, posY, 0)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "CLAVE", 75, posY, 0)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "DEDUCCIONES", 130, posY, 0)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "IMPORTE", 455, posY, 0)


                ' Deduction rows start 20 points under their header.
                posY = posY - 20
                Dim x2 As Integer = "1"

                ' Deductions have four cells: TipoDeduccion, Concepto, Clave and Importe. Importe
                ' goes to x 455, and nothing is printed at x 520.
                For Each row As DataGridViewRow In conceptosNomina(Registros_XML, "nomina12:Deduccion", "TipoDeduccion", "Concepto", "Clave", "Importe").Rows

                    If row.Cells(0).Value <> vbEmpty Then

                        If posY > 150 Then
                            bf = FontFactory.GetFont(FontFactory.COURIER, 12, iTextSharp.text.Font.NORMAL).BaseFont
                            cb.SetFontAndSize(bf, 7)
                            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, row.Cells(0).Value.ToString, 40, posY, 0)
                            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, row.Cells(2).Value.ToString, 75, posY, 0)
                            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, row.Cells(3).Value.ToString, 455, posY, 0)

                            length = Len(row.Cells(1).Value.ToString.Trim)

                            If (length Mod 68) > 0 Then
                                nLineas = (length / 68) + 1
                            Else
                                nLineas = length / 68
                            End If

                            Dim posDes As Integer
                            posDes = posY

                            For i As Integer = 0 To nLineas - 1
                                'overall 68 characters
                                If posY > 150 Then

                                    array1(i) = Mid(row.Cells(1).Value.ToString.Trim, 1 + (i * 68), 68)
                                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, array1(i).Trim, 130, posDes, 0)
                                    posDes = posDes - 10
                                    posY = posY - 10

                                Else
                                    cb.EndText()
                                    document.NewPage()
                                    posY = 750
                                    posDes = 750
                                    cb.BeginText()
                                    cb.SetColorFill(BaseColor.BLACK)
                                    bf = FontFactory.GetFont(FontFactory.COURIER, 12, iTextSharp.text.Font.NORMAL).BaseFont
                                    cb.SetFontAndSize(bf, 7)

                                    array1(i) = Mid(row.Cells(1).Value.ToString.Trim, 1 + (i * 68), 68)
                                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, array1(i).Trim, 130, posDes, 0)
                                    posDes = posDes - 10
                                    posY = posY - 10
                                End If

                            Next
                            x = x + 1
                            posY = posY - 14
                        Else
                            cb.EndText()
                            document.NewPage()
                            posY = 750
                            cb.BeginText()
                            cb.SetColorFill(BaseColor.BLACK)
                            bf = FontFactory.GetFont(FontFactory.COURIER, 12, iTextSharp.text.Font.NORMAL).BaseFont
                            cb.SetFontAndSize(bf, 7)
                            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, row.Cells(0).Value.ToString, 40, posY, 0)
                            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, row.Cells(2).Value.ToString, 75, posY, 0)
                            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, row.Cells(3).Value.ToString, 455, posY, 0)

                            length = Len(row.Cells(1).Value.ToString.Trim)

                            If (length Mod 68) > 0 Then
                                nLineas = (length / 68) + 1
                            Else
                                nLineas = length / 68
                            End If

                            Dim posDes As Integer
                            posDes = posY

                            For i As Integer = 0 To nLineas - 1
                                'overall 68 characters
                                If posY > 150 Then

                                    array1(i) = Mid(row.Cells(1).Value.ToString.Trim, 1 + (i * 68), 68)
                                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, array1(i).Trim, 130, posDes, 0)
                                    posDes = posDes - 10
                                    posY = posY - 10

                                Else
                                    cb.EndText()
                                    document.NewPage()
                                    posY = 750
                                    posDes = 750
                                    cb.BeginText()
                                    cb.SetColorFill(BaseColor.BLACK)
                                    bf = FontFactory.GetFont(FontFactory.COURIER, 12, iTextSharp.text.Font.NORMAL).BaseFont
                                    cb.SetFontAndSize(bf, 7)

                                    array1(i) = Mid(row.Cells(1).Value.ToString.Trim, 1 + (i * 68), 68)
                                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, array1(i).Trim, 130, posDes, 0)
                                    posDes = posDes - 10
                                    posY = posY - 10
                                End If

                            Next
                            x = x + 1
                            posY = posY - 14
                        End If
                    End If
                Next

                ' Same comment wrapping as on invoices: 105 Courier characters per line, 10 points
                ' apart.
                bf = FontFactory.GetFont(FontFactory.COURIER, 12, iTextSharp.text.Font.NORMAL).BaseFont
                cb.SetFontAndSize(bf, 8)
                length = Len(vComentario.Trim)
                If (length Mod 105) > 0 Then
                    nLineas = (length / 105) + 1
                Else
                    nLineas = length / 105
                End If


                Dim posDes2 As Integer
                posDes2 = posY - 7

                For i As Integer = 0 To nLineas - 1
                    If posY > 150 Then
                        array1(i) = Mid(vComentario.Trim, 1 + (i * 105), 105)
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, array1(i).Trim, 50, posDes2, 0)
                        posDes2 = posDes2 - 10
                        posY = posY - 10
                    Else
                        cb.EndText()
                        document.NewPage()
                        posY = 750
                        posDes2 = 750
                        cb.BeginText()
                        cb.SetColorFill(BaseColor.BLACK)
                        cb.SetFontAndSize(bf, 8)
                        array1(i) = Mid(vComentario.Trim, 1 + (i * 105), 105)
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, array1(i).Trim, 50, posDes2, 0)
                        posDes2 = posDes2 - 10
                        posY = posY - 10
                    End If

                Next

                bf = FontFactory.GetFont(FontFactory.HELVETICA, 12, iTextSharp.text.Font.NORMAL).BaseFont
                cb.SetFontAndSize(bf, 8)
                cb.SetColorFill(color)
                ' Payroll totals use a 55-point box. It shows the subtotal, TotalOtrasDeducciones
                ' under the Descuento label, TotalImpuestosRetenidos under Retenciones, and the
                ' same difference twice, as Total and, in red, Neto Recibo. With vSubTotal 10000,
                ' other deductions 500 and withheld taxes 1200, both lines read 8300. A signature
                ' line follows at the right, 83 points under the box top.
                If posY > 100 Then

                    posY = posY - 25
                    cb.MoveTo(470, posY - 55)
                    cb.LineTo(570, posY - 55)
                    cb.LineTo(570, posY)
                    cb.LineTo(470, posY)
                    cb.ClosePathStroke()

                    bf = FontFactory.GetFont(FontFactory.HELVETICA, 12, iTextSharp.text.Font.BOLD).BaseFont
                    cb.SetColorFill(BaseColor.BLACK)
                    cb.SetFontAndSize(bf, 10)

                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, vSubTotal.ToString("C"), 480, posY - 12, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, otrasDeducciones.ToString("C"), 480, posY - 22, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, impuestosRetenidos.ToString("C"), 480, posY - 32, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, (vSubTotal - otrasDeducciones - impuestosRetenidos).ToString("C"), 480, posY - 42, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, (vSubTotal - otrasDeducciones - impuestosRetenidos).ToString("C"), 480, posY - 52, 0)
                    cb.SetFontAndSize(bf, 10)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Subtotal:", 460, posY - 12, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Descuento:", 460, posY - 22, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Retenciones:", 460, posY - 32, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Total (" & Mid(vMoneda, 1, 3) & "):", 460, posY - 42, 0)
                    cb.SetColorFill(BaseColor.RED)
                    cb.SetFontAndSize(bf, 10)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Neto Recibo:", 460, posY - 52, 0)
                    cb.SetColorFill(BaseColor.BLACK)
                    cb.SetFontAndSize(bf, 10)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Firma: __________________________", 570, posY - 83, 0)
                    cb.SetColorFill(color)
                    cb.SetFontAndSize(bf, 6)
                    'cuadro Total
                    posVI = posY
                    cb.MoveTo(40, posY - 28)
                    cb.LineTo(380, posY - 28)
                    cb.LineTo(380, posVI)
                    cb.LineTo(40, posVI)
                    cb.ClosePathStroke()

                    cb.SetColorFill(BaseColor.BLACK)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, total_a_letra, 50, posVI - 10, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "(Tipo de Cambio: " & vTipoCambio & ")", 50, posVI - 20, 0)

                    cb.SetFontAndSize(bf, 8)
                    ' The payroll layout prints no account number in this branch; the new-page
                    ' branch prints one through GetAttribute.
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "FORMA DE PAGO: " & Registros_XML("cfdi:Comprobante").Attributes("formaDePago").Value, 50, posVI - 40, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "METODO DE PAGO: " & Registros_XML("cfdi:Comprobante").Attributes("metodoDePago").Value, 50, posVI - 50, 0)

                    cb.SetColorFill(color)
                    posVI = posVI - 32 - 25
                    cb.MoveTo(40, posVI - 12)
                    cb.LineTo(380, posVI - 12)
                    cb.LineTo(380, posVI)
                    cb.LineTo(40, posVI)
                    cb.Fill()
                    cb.SetColorFill(BaseColor.WHITE)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Régimen Fiscal", 60, posVI - 9, 0)

                    posVI = posVI - 15
                    cb.MoveTo(40, posVI - 18)
                    cb.LineTo(380, posVI - 18)
                    cb.LineTo(380, posVI)
                    cb.LineTo(40, posVI)
                    cb.ClosePathStroke()
                    cb.SetColorFill(BaseColor.BLACK)
                    cb.SetFontAndSize(bf, 7)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Registros_XML("cfdi:Comprobante")("cfdi:Emisor")("cfdi:RegimenFiscal").Attributes("Regimen").Value, 50, posVI - 12, 0)
                Else
                    ' New-page variant of the totals block, drawn from y 740 with every row 10
                    ' points lower than measured from posY.
                    cb.EndText()
                    document.NewPage()
                    posY = 750
                    cb.BeginText()
                    cb.SetFontAndSize(bf, 10)
                    cb.SetColorFill(color)
                    cb.MoveTo(470, posY - 10 - 55)
                    cb.LineTo(570, posY - 10 - 55)
                    cb.LineTo(570, posY - 10)
                    cb.LineTo(470, posY - 10)
                    cb.ClosePathStroke()

                    bf = FontFactory.GetFont(FontFactory.HELVETICA, 12, iTextSharp.text.Font.BOLD).BaseFont
                    cb.SetColorFill(BaseColor.BLACK)
                    cb.SetFontAndSize(bf, 10)

                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, vSubTotal.ToString("C"), 480, posY - 22, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, otrasDeducciones.ToString("C"), 480, posY - 32, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, impuestosRetenidos.ToString("C"), 480, posY - 42, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, (vSubTotal - otrasDeducciones - impuestosRetenidos).ToString("C"), 480, posY - 52, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, (vSubTotal - otrasDeducciones - impuestosRetenidos).ToString("C"), 480, posY - 62, 0)
                    cb.SetFontAndSize(bf, 10)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Subtotal:", 460, posY - 22, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Descuento:", 460, posY - 32, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Retenciones:", 460, posY - 42, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Total (" & Mid(vMoneda, 1, 3) & "):", 460, posY - 52, 0)
                    cb.SetColorFill(BaseColor.RED)
                    cb.SetFontAndSize(bf, 10)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Neto Recibo:", 460, posY - 62, 0)
                    cb.SetColorFill(BaseColor.BLACK)
                    cb.SetFontAndSize(bf, 10)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Firma: __________________________", 570, posY - 93, 0)
                    cb.SetColorFill(color)
                    cb.SetFontAndSize(bf, 6)
                    'cuadro Total
                    posVI = posY - 10
                    cb.MoveTo(40, posY - 10 - 28)
                    cb.LineTo(380, posY - 10 - 28)
                    cb.LineTo(380, posVI)
                    cb.LineTo(40, posVI)
                    cb.ClosePathStroke()

                    cb.SetColorFill(BaseColor.BLACK)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, total_a_letra, 50, posVI - 10, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "(Tipo de Cambio: " & vTipoCambio & ")", 50, posVI - 20, 0)

                    cb.SetFontAndSize(bf, 8)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "FORMA DE PAGO: " & Registros_XML("cfdi:Comprobante").Attributes("formaDePago").Value, 50, posVI - 35, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "METODO DE PAGO: " & Registros_XML("cfdi:Comprobante").Attributes("metodoDePago").Value, 50, posVI - 45, 0)

                    ' GetAttribute gives an empty string for a missing NumCtaPago, so this prints
                    ' No. Cuenta: with nothing after it instead of throwing.
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "No. Cuenta: " & Registros_XML("cfdi:Comprobante").GetAttribute("NumCtaPago"), 300, posVI - 45, 0)
                    cb.SetColorFill(color)
                    posVI = posVI - 32
                    cb.MoveTo(40, posVI - 12)
                    cb.LineTo(380, posVI - 12)
                    cb.LineTo(380, posVI)
                    cb.LineTo(40, posVI)
                    cb.Fill()
                    cb.SetColorFill(BaseColor.WHITE)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Régimen Fiscal", 60, posVI - 9, 0)

                    posVI = posVI - 15
                    cb.MoveTo(40, posVI - 18)
                    cb.LineTo(380, posVI - 18)
                    cb.LineTo(380, posVI)
                    cb.LineTo(40, posVI)
                    cb.ClosePathStroke()
                    cb.SetColorFill(BaseColor.BLACK)
                    cb.SetFontAndSize(bf, 7)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Registros_XML("cfdi:Comprobante")("cfdi:Emisor")("cfdi:RegimenFiscal").Attributes("Regimen").Value, 50, posVI - 12, 0)
                End If

                ' Closing block of chain, certificate numbers and CFDI seal, laid out as in
                ' GeneraPDFTimbrado with the same 111-point threshold.
                Dim posincTxt As Integer = 111
                If posVI > posincTxt Then

                    cb.SetFontAndSize(bf, 8)
                    cb.SetColorFill(color)

                    posVI = posVI - 24
                    cb.MoveTo(40, posVI - 8)
                    cb.LineTo(380, posVI - 8)
                    cb.LineTo(380, posVI + 3)
                    cb.LineTo(40, posVI + 3)
                    cb.Fill()
                    cb.SetColorFill(BaseColor.WHITE)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Cadena Original del Complemento de Certificación Digital del SAT", 60, posVI - 5, 0)

                    length = Len(cadena_original_XML)

                    cb.SetColorFill(BaseColor.BLACK)
                    cb.SetFontAndSize(bf, 6)
                    If (length Mod 100) > 0 Then
                        nLineas = (length / 100) + 1
                    Else
                        nLineas = length / 100
                    End If

                    Dim posCadO As Integer = posVI - 16
                    For i As Integer = 0 To nLineas - 1
                        array1(i) = Mid(cadena_original_XML, 1 + (i * 100), 100)
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, array1(i), 40, posCadO, 0)
                        posCadO = posCadO - 6
                    Next
                    cb.SetColorFill(BaseColor.BLACK)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "No. de Serie del Certificado del SAT:  ", 410, posVI, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Registros_XML("cfdi:Comprobante")("cfdi:Complemento")("tfd:TimbreFiscalDigital").Attributes("noCertificadoSAT").Value, 410, posVI - 10, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Fecha y Hora de Certificación: ", 410, posVI - 30, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Registros_XML("cfdi:Comprobante")("cfdi:Complemento")("tfd:TimbreFiscalDigital").Attributes("FechaTimbrado").Value, 410, posVI - 40, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "No. de Serie del Certificado del CSD: ", 410, posVI - 60, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, noCSD, 410, posVI - 70, 0)

                    cb.SetColorFill(color)
                    ' The seal bar here runs from 2 to 12 points below posVI, slightly lower at
                    ' the top than the invoice version.
                    posVI = posVI - 39
                    cb.MoveTo(40, posVI - 12)
                    cb.LineTo(380, posVI - 12)
                    cb.LineTo(380, posVI - 2)
                    cb.LineTo(40, posVI - 2)
                    cb.Fill()
                    cb.SetColorFill(BaseColor.WHITE)
                    cb.SetFontAndSize(bf, 8)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Sello Digital del CFDI", 60, posVI - 11, 0)
                    'sello SAT
                    length = Len(Registros_XML("cfdi:Comprobante").Attributes("sello").Value)
                    cb.SetColorFill(BaseColor.BLACK)
                    cb.SetFontAndSize(bf, 6)
                    If (length Mod 100) > 0 Then
                        nLineas = (length / 100) + 1
                    Else
                        nLineas = length / 100
                    End If
                    posCadO = posVI - 18
                    For i As Integer = 0 To nLineas - 1
                        array1(i) = Mid(Registros_XML("cfdi:Comprobante").Attributes("sello").Value, 1 + (i * 100), 100)
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, array1(i), 40, posCadO, 0)
                        posCadO = posCadO - 7
                    Next
                    'Fin sello SAT
                Else
                    cb.EndText()
                    document.NewPage()

                    cb.BeginText()
                    cb.SetFontAndSize(bf, 8)
                    cb.SetColorFill(color)
                    posVI = 750
                    cb.MoveTo(40, posVI - 8)
                    cb.LineTo(380, posVI - 8)
                    cb.LineTo(380, posVI + 3)
                    cb.LineTo(40, posVI + 3)
                    cb.Fill()
                    cb.SetColorFill(BaseColor.WHITE)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Cadena Original del Complemento de Certificación Digital del SAT", 60, posVI - 5, 0)

                    length = Len(cadena_original_XML)
                    cb.SetFontAndSize(bf, 6)
                    If (length Mod 100) > 0 Then
                        nLineas = (length / 100) + 1
                    Else
                        nLineas = length / 100
                    End If

                    Dim posCadO As Integer = posVI - 16
                    For i As Integer = 0 To nLineas - 1
                        array1(i) = Mid(cadena_original_XML, 1 + (i * 100), 100)
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, array1(i), 40, posCadO, 0)
                        posCadO = posCadO - 6
                    Next
                    cb.SetColorFill(BaseColor.BLACK)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "No. de Serie del Certificado del SAT:  ", 410, posVI - 12, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Registros_XML("cfdi:Comprobante")("cfdi:Complemento")("tfd:TimbreFiscalDigital").Attributes("noCertificadoSAT").Value, 410, posVI - 24, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Fecha y Hora de Certificación: ", 410, posVI - 42, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Registros_XML("cfdi:Comprobante")("cfdi:Complemento")("tfd:TimbreFiscalDigital").Attributes("FechaTimbrado").Value, 410, posVI - 54, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "No. de Serie del Certificado del CSD: ", 410, posVI - 72, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, noCSD, 410, posVI - 84, 0)

                    cb.SetColorFill(color)
                    posVI = posVI - 37 - 12
                    cb.MoveTo(40, posVI + 10)
                    cb.LineTo(380, posVI + 10)
                    cb.LineTo(380, posVI - 2)
                    cb.LineTo(40, posVI - 2)
                    cb.Fill()
                    cb.SetColorFill(BaseColor.WHITE)
                    cb.SetFontAndSize(bf, 8)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Sello Digital del CFDI", 60, posVI + 1, 0)

                    'sello SAT
                    length = Len(Registros_XML("cfdi:Comprobante").Attributes("sello").Value)
                    cb.SetFontAndSize(bf, 6)
                    If (length Mod 100) > 0 Then
                        nLineas = (length / 100) + 1
                    Else
                        nLineas = length / 100
                    End If
                    posCadO = posVI - 8

                    For i As Integer = 0 To nLineas - 1
                        array1(i) = Mid(Registros_XML("cfdi:Comprobante").Attributes("sello").Value, 1 + (i * 100), 100)
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, array1(i), 40, posCadO, 0)
                        posCadO = posCadO - 7
                    Next
                End If
                ' As in the invoice version, the open text block is closed before the document is.
                cb.EndText()
                writer.Flush()

                document.Close()
                flujo.Close()
                ' The success message is recorded only after the file is complete and closed.
                strProceso = "PDF Generado Correctamente"
                agregar_proceso()
                'Abrirlo
                abrirDocumento(pathXml.Replace(".xml", ".pdf"))
            Catch ex As Exception
                Throw New Exception("Error al generar archivo PDF (" + ex.Message + ")")
            Finally
                cb = Nothing
                writer = Nothing
                document = Nothing
            End Try

        Else
            MsgBox("El archivo XML no existe, Favor de Descargar", MsgBoxStyle.Critical, "Error")
            If Not Directory.Exists(pathfile) Then
                Directory.CreateDirectory(pathfile)
            End If
            bolError = True

        End If

    End Sub
    ''' <summary>
    ''' The stored receipt's perceptions or deductions (nodo), one row per element with the given
    ''' attributes as cells, as the payroll form's grids lay them out: type, concept, key, amounts.
    ''' </summary>
    Private Function conceptosNomina(ByVal xml As XmlDocument, ByVal nodo As String, ByVal ParamArray atributos() As String) As DataGridView
        ' The grid is used only as a row container with one column per requested attribute; it is
        ' never shown.
        Dim conceptos As New DataGridView With {.ColumnCount = atributos.Length}
        ' GetElementsByTagName matches the prefixed name as written and searches the whole
        ' document in document order, so the prefix in nodo must match the one used in the file.
        For Each elemento As XmlElement In xml.GetElementsByTagName(nodo)
            ' ConvertAll maps each attribute name to its value on this element. A missing
            ' attribute yields an empty string, so every row has as many cells as names given.
            conceptos.Rows.Add(Array.ConvertAll(atributos, Function(a) elemento.GetAttribute(a)))
        Next
        Return conceptos
    End Function
    ''' <summary>
    ''' Spells out an amount for the words box. The integer part goes through CantidadLetra, and the
    ''' cents are truncated, not rounded, so 10.999 gives 99/100. The currency words follow the
    ''' first three characters of vMoneda: MXN, USD or EUR. Any other value, empty included, falls
    ''' back to pesos M.N. An integer part beyond the Int32 range makes Convert.ToInt32 throw
    ''' OverflowException.
    ''' </summary>
    Private Function PrecioLetra(ByVal value As Decimal) As String

        'Convertimos la parte entera a letras
        Dim ParteEntera As Integer = Convert.ToInt32(Math.Truncate(value))
        ' Decimales keeps the fraction: 1234.56 - 1234 = 0.56, and 0.56 × 100 truncated gives 56
        ' cents.
        Dim Decimales As Decimal = value - ParteEntera
        Dim TextoParteEntera As String = CantidadLetra(ParteEntera)
        Dim Centavos As Integer = Math.Truncate(Decimales * 100)
        Dim TextoCentavos As String = Centavos

        'Si los centavos tienen un solo digito, le agregamos un 0 para que siempre tenga 2 dígitos
        If TextoCentavos.Length = 1 Then
            TextoCentavos = "0" & TextoCentavos
        End If
        Dim TextoCompleto As String
        If Mid(vMoneda, 1, 3) = "MXN" Then
            TextoCompleto = TextoParteEntera & " PESOS " & TextoCentavos & "/100 M.N."
        ElseIf Mid(vMoneda, 1, 3) = "USD" Then
            TextoCompleto = TextoParteEntera & " DOLARES " & TextoCentavos & "/100 USD"
        ElseIf Mid(vMoneda, 1, 3) = "EUR" Then
            TextoCompleto = TextoParteEntera & " EUROS " & TextoCentavos & "/100 EUR"
        Else
            TextoCompleto = TextoParteEntera & " PESOS " & TextoCentavos & "/100 M.N."
        End If


        Return TextoCompleto

    End Function
    ''' <summary>
    ''' Recursive Spanish number words. Irregular words are single cases, and every other value is
    ''' split into a known head plus the words for the remainder. Case order matters: each Is &lt;
    ''' test is reached only after the exact values above it are ruled out. 1234 becomes MIL plus
    ''' 234, 234 becomes DOSCIENTOS plus 34, and 34 becomes TREINTA Y CUATRO. The value arrives as
    ''' the Integer from PrecioLetra, widened to Double.
    ''' </summary>
    Private Function CantidadLetra(ByVal value As Double) As String

        Select Case value
            Case 0
                Return "CERO"
            Case 1
                Return "UN"
            Case 2
                Return "DOS"
            Case 3
                Return "TRES"
            Case 4
                Return "CUATRO"
            Case 5
                Return "CINCO"
            Case 6
                Return "SEIS"
            Case 7
                Return "SIETE"
            Case 8
                Return "OCHO"
            Case 9
                Return "NUEVE"
            Case 10
                Return "DIEZ"
            Case 11
                Return "ONCE"
            Case 12
                Return "DOCE"
            Case 13
                Return "TRECE"
            Case 14
                Return "CATORCE"
            Case 15
                Return "QUINCE"
            ' 16 to 19 are built as DIECI plus the unit: 16 gives DIECISEIS.
            Case Is < 20
                Return "DIECI" & CantidadLetra(value - 10)
            Case 20
                Return "VEINTE"
            ' 21 to 29 join VEINTI and the unit word: 21 gives VEINTIUN and 24 gives VEINTICUATRO.
            Case Is < 30
                Return "VEINTI" & CantidadLetra(value - 20)
            Case 30
                Return "TREINTA"
            Case 40
                Return "CUARENTA"
            Case 50
                Return "CINCUENTA"
            Case 60
                Return "SESENTA"
            Case 70
                Return "SETENTA"
            Case 80
                Return "OCHENTA"
            Case 90
                Return "NOVENTA"
            Case Is < 100
                ' 31 to 99, outside the round tens, give the tens word, Y, then the unit. For 45,
                ' 45 \ 10 is 4, and times 10 that is 40, giving CUARENTA Y CINCO.
                Return CantidadLetra(Int(value \ 10) * 10) & " Y " & CantidadLetra(value Mod 10)
            Case 100
                Return "CIEN"
            Case Is < 200
                ' 101 to 199 put CIENTO before the rest: 150 gives CIENTO CINCUENTA.
                Return "CIENTO " & CantidadLetra(value - 100)
            Case 200, 300, 400, 600, 800
                ' Regular hundreds join the unit word and CIENTOS: 200 gives DOSCIENTOS and 600
                ' SEISCIENTOS. 500, 700 and 900 are irregular and have their own cases.
                Return CantidadLetra(Int(value \ 100)) & "CIENTOS"
            Case 500
                Return "QUINIENTOS"
            Case 700
                Return "SETECIENTOS"
            Case 900
                Return "NOVECIENTOS"
            Case Is < 1000
                ' Other values below 1000 print the round hundred and then the last two digits:
                ' 345 gives TRESCIENTOS CUARENTA Y CINCO.
                Return CantidadLetra(Int(value \ 100) * 100) & " " & CantidadLetra(value Mod 100)
            Case 1000
                Return "MIL"
            Case Is < 2000
                ' 1001 to 1999 begin with MIL alone, not UN MIL: 1500 gives MIL QUINIENTOS.
                Return "MIL " & CantidadLetra(value Mod 1000)
            Case Is < 1000000
                ' From 2000 up to a million, the thousands are spelled recursively and MIL is
                ' appended. The result is assigned to the function name and returned when the
                ' Select ends. 45000 gives CUARENTA Y CINCO MIL, with nothing added because 45000
                ' Mod 1000 is 0.
                CantidadLetra = CantidadLetra(Int(value \ 1000)) & " MIL"
                If value Mod 1000 <> 0 Then CantidadLetra = CantidadLetra & " " & CantidadLetra(value Mod 1000)
            Case 1000000
                Return "UN MILLON"
            Case Is < 2000000
                Return "UN MILLON " & CantidadLetra(value Mod 1000000)
            Case Is < 1000000000000.0#
                ' Millions from two upward take MILLONES. The remainder is computed by subtraction
                ' and spelled only when non-zero, and the value is again returned through the
                ' function name.
                CantidadLetra = CantidadLetra(Int(value / 1000000)) & " MILLONES "
                If (value - Int(value / 1000000) * 1000000) <> 0 Then CantidadLetra = CantidadLetra & " " & CantidadLetra(value - Int(value / 1000000) * 1000000)
            Case 1000000000000.0#
                Return "UN BILLON"
            Case Is < 2000000000000.0#
                Return "UN BILLON " & CantidadLetra(value - Int(value / 1000000000000.0#) * 1000000000000.0#)
            Case Else
                ' From a billion (10^12) upward, the count of billions gets BILLONES and the rest
                ' is spelled recursively. Below two billion, the singular UN BILLON cases apply
                ' instead.
                CantidadLetra = CantidadLetra(Int(value / 1000000000000.0#)) & " BILLONES"
                If (value - Int(value / 1000000000000.0#) * 1000000000000.0#) <> 0 Then CantidadLetra = CantidadLetra & " " & CantidadLetra(value - Int(value / 1000000000000.0#) * 1000000000000.0#)
                Return CantidadLetra
        End Select

    End Function
    ''' <summary>
    ''' Reads the emitter's logo path and colour template from EMISORES, by the RFC in txtRfc, into
    ''' rutaLogo and strPlantilla. Only the first matching row is used, and when none matches both
    ''' keep their previous values. Errors are shown and swallowed, so the PDF carries on with
    ''' whatever values are left.
    ''' </summary>
    Public Sub cargarLogo()

        Dim cn As New MySqlConnection
        Dim cmd As New MySqlCommand
        Dim da As New MySqlDataAdapter
        Dim dt As New DataTable
        Dim ds As New DataSet

        Dim strSQL As String
        Dim intMax As Integer
        Dim strId As String = 0
        Dim updateQuery As Integer


        Dim rfcEmisor As String = txtRfc.Text.ToString

        Try
            cn.ConnectionString = strconexion
            cn.Open()
            ' String.Format with no placeholders returns the text unchanged; the RFC goes in as
            ' the @rfc parameter.
            Dim strSqlGrilla = String.Format("SELECT * FROM EMISORES WHERE RFCEMISOR = @rfc")
            da.SelectCommand = New MySqlCommand(strSqlGrilla, cn)
            da.SelectCommand.Parameters.AddWithValue("@rfc", rfcEmisor)
            da.Fill(ds, "EMISORES")
            ' DefaultView.Count counts the fetched rows; only Rows(0) is read.
            If ds.Tables("EMISORES").DefaultView.Count > 0 Then
                rutaLogo = ds.Tables("EMISORES").Rows(0).Item("LOGO").ToString.Trim
                strPlantilla = ds.Tables("EMISORES").Rows(0).Item("PLANTILLA").ToString.Trim
            End If
        Catch ex As Exception

            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Loads the invoice data the XML does not carry into shared fields, looked up in FACTURACION
    ''' by the UUID in txtUudi. The fields are the CSD number, comment, tax and retention amounts,
    ''' discount, subtotal, exchange rate and PERSONA. They are assigned in order, so a failure
    ''' partway through leaves the earlier ones already updated. When no row matches, nothing
    ''' changes and bolError is not set.
    ''' </summary>
    Public Sub cargardatos()

        Dim cn As New MySqlConnection
        Dim cmd As New MySqlCommand
        Dim da As New MySqlDataAdapter
        Dim dt As New DataTable
        Dim ds As New DataSet

        Dim strSQL As String
        Dim intMax As Integer
        Dim strId As String = 0
        Dim updateQuery As Integer


        Dim uudi As String = txtUudi.Text.ToString

        Try
            cn.ConnectionString = strconexion
            cn.Open()
            Dim strSqlGrilla = String.Format("SELECT * FROM FACTURACION WHERE UUDI = @uudi")
            da.SelectCommand = New MySqlCommand(strSqlGrilla, cn)
            da.SelectCommand.Parameters.AddWithValue("@uudi", uudi)
            da.Fill(ds, "FACTURACION")
            If ds.Tables("FACTURACION").DefaultView.Count > 0 Then
                noCSD = ds.Tables("FACTURACION").Rows(0).Item("NOCSD").ToString.Trim
                vComentario = ds.Tables("FACTURACION").Rows(0).Item("COMENTARIO").ToString.Trim
                ' CDec parses each column's text with the current culture. An empty or NULL column
                ' gives an empty string, which CDec rejects, so the Catch shows the error and sets
                ' bolError.
                vIEPS = CDec(ds.Tables("FACTURACION").Rows(0).Item("IEPS").ToString.Trim)
                vIVA = CDec(ds.Tables("FACTURACION").Rows(0).Item("IVA").ToString.Trim)
                vIVARetenido = CDec(ds.Tables("FACTURACION").Rows(0).Item("IVA_RET").ToString.Trim)
                vISRRetenido = CDec(ds.Tables("FACTURACION").Rows(0).Item("ISR_RET").ToString.Trim)
                vDescuento = CDec(ds.Tables("FACTURACION").Rows(0).Item("DESCUENTO").ToString.Trim)
                vSubTotal = CDec(ds.Tables("FACTURACION").Rows(0).Item("SUBTOTAL").ToString.Trim)
                vTipoCambio = CDec(ds.Tables("FACTURACION").Rows(0).Item("TIPOCAMBIO").ToString.Trim)
                vPersonas = ds.Tables("FACTURACION").Rows(0).Item("PERSONA").ToString.Trim
            End If

        Catch ex As Exception

            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
            ' The PDF routines stop here, before they print the previous document's totals.
            bolError = True
        Finally
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Fills the year list from 2010 up to the current year, then preselects the first month and
    ''' the last year. cargar_historial turns the month's index into its number, so the month list
    ''' must hold the twelve months from January in order.
    ''' </summary>
    Private Sub frmHistorial_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim añoActual As Integer = Now.Year
        i = 2010
        While i <= añoActual
            cboAño.Items.Add(i)
            i += 1
        End While

        cboMes.SelectedIndex = 0
        ' The last item is the current year; Count - 1 is its index, converted through CDbl to the
        ' Integer SelectedIndex.
        cboAño.SelectedIndex = CDbl(cboAño.Items.Count.ToString) - 1

    End Sub
    ''' <summary>
    ''' Loads the downloaded XML and saves it back to the same path, so the file on disk becomes
    ''' what XmlDocument writes, which the PDF routines then read. The folder is chosen by the same
    ''' Nomina test as descargarXml. Any failure is rethrown with the PDF error wording.
    ''' </summary>
    Public Sub reparar_xml()
        Try
            Dim xmldoc As New System.Xml.XmlDocument
            xmldoc.XmlResolver = Nothing
            Dim pathFile As String

            If factura.Contains("Nomina") Then
                pathFile = str.Trim & "\TALVEBEX\Nomina\" & rfc & "\" & factura & "\" & factura & ".xml"
            Else
                pathFile = str.Trim & "\TALVEBEX\facturacion\" & rfc & "\" & factura & "\" & factura & ".xml"
            End If

            xmldoc.Load(pathFile)
            xmldoc.Save(pathFile)
            xmldoc = Nothing
        Catch ex As Exception
            Throw New Exception("Error al generar archivo PDF (" + ex.Message + ")")

        End Try
    End Sub
    ''' <summary>
    ''' Writes today's date, formatted dd/MM/yyyy, into FEC_CANCELACION of the row whose UUDI equals
    ''' txtUudi. It records only the date; ESTADO is changed by cambiarEstado.
    ''' </summary>
    Public Sub guardarCancelacion()
        Dim cn As New MySqlConnection
        Dim cmd As New MySqlCommand
        Dim da As New MySqlDataAdapter
        Dim dt As New DataTable
        Dim ds As New DataSet

        Dim updateQuery As Integer

        Try
            cn.ConnectionString = strconexion
            cn.Open()

            Dim updatestr As String = "UPDATE FACTURACION SET FEC_CANCELACION = ('" & Format(Now, "dd/MM/yyyy") & "') WHERE UUDI = (@uudi) "
            cmd = New MySqlCommand(updatestr, cn)
            cmd.Parameters.AddWithValue("@uudi", txtUudi.Text)
            updateQuery = cmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")

        Finally
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Reloads the grid for the chosen month and year.
    ''' </summary>
    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        cargar_historial()
    End Sub

    ''' <summary>
    ''' Loads the employee record from EMPLEADOS by vRfcReceptor, the receiver RFC of the receipt,
    ''' into the shared v fields. The payroll PDF prints the registration number, NSS, CURP,
    ''' position and department from them. Only the first match is used, and no match leaves the
    ''' previous values. The local named str hides the outer str within this method.
    ''' </summary>
    Private Sub cargarEmpleado()

        Dim cliente As New MySqlConnection
        Dim cmd As New MySqlCommand
        Dim da As New MySqlDataAdapter
        Dim dt As New DataTable
        Dim ds As New DataSet

        Try
            cliente.ConnectionString = strconexion
            cliente.Open()

            Dim str = String.Format("SELECT * FROM EMPLEADOS WHERE RFC = @rfc")
            da.SelectCommand = New MySqlCommand(str, cliente)
            da.SelectCommand.Parameters.AddWithValue("@rfc", vRfcReceptor)
            da.Fill(ds, "EMPLEADOS")
            If ds.Tables("EMPLEADOS").DefaultView.Count > 0 Then
                vRegistroPatronal = ds.Tables("EMPLEADOS").Rows(0).Item("REGISTRO_PATRONAL").ToString.Trim
                vNumeroEmpleado = ds.Tables("EMPLEADOS").Rows(0).Item("NUM_EMPLEADO").ToString.Trim
                vCurp = ds.Tables("EMPLEADOS").Rows(0).Item("CURP").ToString.Trim
                vTipoRegimen = ds.Tables("EMPLEADOS").Rows(0).Item("TIPO_REGIMEN").ToString.Trim
                vNss = ds.Tables("EMPLEADOS").Rows(0).Item("NSS").ToString.Trim
                vDepartamento = ds.Tables("EMPLEADOS").Rows(0).Item("DEPARTAMENTO").ToString.Trim
                vInicioLabores = ds.Tables("EMPLEADOS").Rows(0).Item("INICIO_LABORES").ToString.Trim
                vPuesto = ds.Tables("EMPLEADOS").Rows(0).Item("PUESTO").ToString.Trim
                vTipoContrato = ds.Tables("EMPLEADOS").Rows(0).Item("TIPO_CONTRATO").ToString.Trim
                vTipoJornada = ds.Tables("EMPLEADOS").Rows(0).Item("TIPO_JORNADA").ToString.Trim
                vSalarioBase = ds.Tables("EMPLEADOS").Rows(0).Item("SALARIO_BASE").ToString.Trim
                vRiesgoTrabajo = ds.Tables("EMPLEADOS").Rows(0).Item("RIESGO_TRABAJO").ToString.Trim
                vSueldoDiario = ds.Tables("EMPLEADOS").Rows(0).Item("SUELDO_DIARIO").ToString.Trim
                vBanco = ds.Tables("EMPLEADOS").Rows(0).Item("BANCO").ToString.Trim
                vTipoNomina = ds.Tables("EMPLEADOS").Rows(0).Item("TIPO_NOMINA").ToString.Trim
                vClaveEntidad = ds.Tables("EMPLEADOS").Rows(0).Item("CLAVE_ENTIDAD").ToString.Trim
                vPeriodoPago = ds.Tables("EMPLEADOS").Rows(0).Item("PERIODO_PAGO").ToString.Trim

            End If

        Catch ex As Exception

            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            If cliente.State = ConnectionState.Open Then
                cliente.Close()
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Page event handler attached to both PDF writers, so each generated page carries the same
    ''' footer.
    ''' </summary>
    Public Class itsEvents
        Inherits PdfPageEventHelper

        ''' <summary>
        ''' Runs as each page is finished, whether by NewPage or by document.Close, and adds two
        ''' footer lines at y 19 and y 10.
        ''' </summary>
        Public Overrides Sub OnEndPage(ByVal writer As PdfWriter,
ByVal document As Document)
            Dim cb As PdfContentByte = writer.DirectContent
            ' The footer opens and closes its own text block on the writer's direct content. The
            ' drawing routines close theirs before every page break, so the two blocks never
            ' overlap.
            cb.BeginText()


            Dim bf As BaseFont = FontFactory.GetFont(FontFactory.HELVETICA, 12, iTextSharp.text.Font.BOLD).BaseFont
            cb.SetFontAndSize(bf, 7)

            cb.SetColorFill(BaseColor.BLACK)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Este documento es una representación impresa de un CFDI", 50, 19, 0)
            bf = FontFactory.GetFont(FontFactory.HELVETICA, 12, iTextSharp.text.Font.NORMAL).BaseFont
            cb.SetFontAndSize(bf, 6)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "EL REGISTRO DE ESTE DOCUMENTO PUEDE SE VERIFICADO EN LA PAGINA DE INTENET DEL SAT http://sat.gob.mx", 50, 10, 0)

            cb.EndText()

        End Sub
    End Class
End Class
