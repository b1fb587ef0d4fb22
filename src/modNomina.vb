' Builds payroll receipts. It copies the payroll form into shared variables, drives the XML,
' stamping, counter, database and PDF steps, and draws the receipt PDF with iTextSharp.
' asignar_valores_Nomina must run first: both PDF routines and guardarNomina read the totals and
' text it leaves in shared variables, and they also read the form's grids and date pickers
' directly. GenereArchivosNomina produces the XML and, unless bolBorrador is set, an unstamped
' preview PDF; GenereArchivosTimbradosNomina chains XML, stamping, counter, database insert and
' stamped PDF, each step gated on bolError. The PDFs are laid out at absolute coordinates on a
' letter page, with a y cursor that opens a new page when it falls to 150, and itsEventsNomina
' draws the footer on every page; CantidadLetra and PrecioLetra turn the total into the Spanish
' amount-in-words line.
Imports System.Data.SqlClient
Imports System.Xml
Imports Profact.TimbraCFDI
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports System.IO
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Net.Mail
Module modNomina
    ' Loop index of the seal-printing loops below; declared so that X does not bind to the namespace MySql.Data.MySqlClient.X.
    Private X As Integer
    Public reciboNomina As String
    Public subTotalExtento As Decimal
    Public SubtotalGravado As Decimal
    ''' <summary>
    ''' Payroll totals that asignar_valores_Nomina combines into vSubTotal and vTotal and that the
    ''' totals block of both PDFs and guardarNomina print or store. No routine in this module
    ''' assigns them, so they must hold the current receipt's figures before asignar_valores_Nomina
    ''' runs.
    ''' </summary>
    Public totalPercepciones As Decimal
    Public totalDeducciones As Decimal
    ''' <summary>
    ''' Printed as Descuento and stored in the DESCUENTO column; subtracted from the subtotal
    ''' together with totalImpuestosRetenidos to give the total.
    ''' </summary>
    Public totalOtrasDeducciones As Decimal
    ''' <summary>
    ''' Printed as Retenciones in the totals block and subtracted from the subtotal for both the
    ''' Total and Neto Recibo rows.
    ''' </summary>
    Public totalImpuestosRetenidos As Decimal
    ''' <summary>
    ''' Added to totalPercepciones to form the subtotal, so other payments raise the receipt total
    ''' alongside the perceptions.
    ''' </summary>
    Public totalOtrosPagos As Decimal
    ''' <summary>
    ''' Employee fields that asignar_valores_Nomina copies from frmNomina and both PDFs print in the
    ''' receptor box; they are copied once, so edits made on the form after that call do not reach
    ''' these values.
    ''' </summary>
    Public vNss As String
    Public vCurp As String
    Public vTipoRegimen As String
    Public vSalarioBase As String
    Public vSueldoDiario As String
    ''' <summary>
    ''' Printed after "Reg. Pat:" in both PDFs; asignar_valores_Nomina does not copy it from the
    ''' form, so it keeps whatever value it was given before.
    ''' </summary>
    Public vRegistroPatronal As String
    Public vNumeroEmpleado As String
    Public vDepartamento As String
    Public vInicioLabores As String
    Public vPuesto As String
    Public vTipoContrato As String
    Public vTipoJornada As String
    Public vPeriodoPago As String
    Public vRiesgoTrabajo As String
    Public vBanco As String
    Public vTipoNomina As String
    Public vAntiguedad As String
    Public vClaveEntidad As String
    Public vCurpEmisor As String
    Public vRfcPatronOrigen As String
    Public limiteInferior As Double
    Public limiteSuperior As Double
    Public cuotaFija As Double
    Public porsentajeExedente As Double
    Public limiteInferiorSubsidio As Double
    Public limiteSuperiorSubsidio As Double
    Public cuotaFijaSubsidio As Double
    Public sueldoCalculadora As Double
    ''' <summary>
    ''' Snapshots frmNomina into the shared emitter, receptor, employee and payment variables, then
    ''' derives the receipt amounts from the module totals. The PDF and database routines read these
    ''' copies, so this must run before the generation routines and again after any edit on the
    ''' form.
    ''' </summary>
    Public Sub asignar_valores_Nomina()
        vRfcEmisor = frmNomina.txtRfc.Text
        vEmpresaEmisor = frmNomina.cboNombre.Text
        vCpEmisor = frmNomina.txtCp.Text
        vCalleEmisor = frmNomina.txtCalle.Text
        vEstadoEmisor = frmNomina.txtEstado.Text
        vMunicipioEmisor = frmNomina.txtMunicipio.Text
        vPaisEmisor = frmNomina.txtPais.Text
        vColoniaEmisor = frmNomina.txtColonia.Text
        vLocalidadEmisor = frmNomina.txtLocalidad.Text
        vNoIntEmisor = frmNomina.txtNoInt.Text
        vNoExtEmisor = frmNomina.txtNoExt.Text
        vSerieEmisor = frmNomina.txtSerie.Text
        vFolio = frmNomina.txtFolio.Text
        vRegimenEmisor = frmNomina.txtRegFisc.Text
        ' The place of issue is the emitter's postal code, unless a branch issues the receipt, in
        ' which case vCpEmisorExp, which this routine does not set, is used instead.
        If bolExpedicionSucursal = False Then
            vExpedicion = vCpEmisor
        ElseIf bolExpedicionSucursal = True Then
            vExpedicion = vCpEmisorExp
        End If

        vEmpresaReceptor = frmNomina.cboNombreReceptor.Text
        vRfcReceptor = frmNomina.txtRfcReceptor.Text
        vCpReceptor = frmNomina.txtCpReceptor.Text
        vCalleReceptor = frmNomina.txtCalleReceptor.Text
        vColoniaReceptor = frmNomina.txtColoniaReceptor.Text
        vEstadoReceptor = frmNomina.txtEstadoReceptor.Text
        vMunicipioReceptor = frmNomina.txtMunicipioReceptor.Text
        vMunicipioReceptor = frmNomina.txtNoExtReceptor.Text
        vPaisReceptor = frmNomina.txtPaisReceptor.Text
        vNss = frmNomina.txtNss.Text
        vCurp = frmNomina.txtCurp.Text
        vSalarioBase = frmNomina.txtSalario.Text
        vSueldoDiario = frmNomina.txtSueldoDiario.Text
        vNumeroEmpleado = frmNomina.txtNumEmpleado.Text
        vDepartamento = frmNomina.txtDepartamento.Text
        vPuesto = frmNomina.txtPuesto.Text
        vFormaPago = frmNomina.cboFormaPago.Text
        vMetodoPago = frmNomina.cboMetodoPago.Text
        vCuenta = frmNomina.txtNoCuenta.Text
        ' A blank discount box is written back as 0, so the copy into vDescuentos and any later
        ' read of the form get a number.
        If frmNomina.txtDescuentos.Text = String.Empty Then
            frmNomina.txtDescuentos.Text = 0
        End If
        vDescuentos = frmNomina.txtDescuentos.Text
        vMoneda = frmNomina.cboMoneda.Text
        vTipoCambio = frmNomina.cboTipoCambio.Text
        vComentario = frmNomina.txtComentario.Text
        vTipoComprobanteGenerado = frmNomina.cboTipoComprobante.Text
        ' Worked example: perceptions 5,000 plus other payments 200 give a subtotal of 5,200; with
        ' 400 of withheld tax and 300 of other deductions the total is 5,200 − 400 − 300 = 4,500.
        ' The PDFs' Total and Neto Recibo rows recompute the same difference from vSubTotal.
        vSubTotal = totalPercepciones + totalOtrosPagos
        vTotal = (totalPercepciones + totalOtrosPagos) - totalImpuestosRetenidos - totalOtrasDeducciones
        bolNomina = True
        ' A receipt carries none of the taxes or complements an invoice made before may have left.
        bolIva = False : bolIeps = False : bolIvaRetenido = False : bolIsr = False : bolComplemento = False
        vIVA = 0 : vIEPS = 0 : vIVARetenido = 0

    End Sub

    ''' <summary>
    ''' Produces the unstamped files: RutaFact sets Rutafactura, the folder is created if absent
    ''' (CreateDirectory does nothing when it already exists), generarXml writes the XML, and only
    ''' when bolBorrador is False is the preview PDF drawn.
    ''' </summary>
    Public Sub GenereArchivosNomina()
        RutaFact()
        Directory.CreateDirectory(Rutafactura)
        generarXml()
        If bolBorrador = False Then
            ' The preview is named from the XML path inside Rutafactura, so it lands beside the
            ' XML with VistaPrevia.pdf in place of .xml.
            GeneraPDFsinTimbrarNomina(Rutafactura & "\" & Archivo_XML, Rutafactura)
        End If
    End Sub
    ''' <summary>
    ''' Runs the stamping chain in a fixed order: XML, stamp, counter increment, database insert,
    ''' stamped PDF. Each step after the XML runs only while bolError is False, so a step that sets
    ''' it stops everything after it, and the counter is advanced only after a stamp that left
    ''' bolError clear.
    ''' </summary>
    Public Sub GenereArchivosTimbradosNomina()
        RutaFact()
        Directory.CreateDirectory(Rutafactura)
        generarXml()
        If bolError = False Then
            timbrar()
        End If
        If bolError = False Then
            incrementarContador()
        End If
        If bolError = False Then
            ' guardarNomina catches its own exceptions and only reports them, so this check and
            ' the PDF step after it see bolError as the earlier steps left it.
            guardarNomina(Archivo_XML, Rutafactura)
        End If
        If bolError = False Then
            ' The stamped PDF is built last, after the row is stored, from the same shared stamp
            ' values the insert used.
            GeneraPDFTimbradoNomina(Rutafactura & "\" & Archivo_XML, Rutafactura)
        End If
    End Sub
    ''' <summary>
    ''' Draws the stamped receipt next to the XML, with .pdf in place of .xml, and opens it when
    ''' done. Layout is absolute: PDF y grows upward from the bottom of the 612 × 792 point letter
    ''' page, fixed boxes fill the top, and the integer cont tracks the next baseline as
    ''' perceptions, deductions, comment, totals and the seal block are written downward, opening a
    ''' page at 750 whenever it reaches 150. Any exception is rethrown with the PDF error prefix,
    ''' which also skips the final abrirDocumento.
    ''' </summary>
    Public Sub GeneraPDFTimbradoNomina(ByVal vArchivoXml As String, ByVal vRuta As String)
        Dim SALDOLETRA, vNombreArchivo As String
        ' The amount in words is built from vTotal before any drawing, so it spells the total
        ' asignar_valores_Nomina computed, not the figures recomputed in the totals block.
        SALDOLETRA = PrecioLetra(vTotal)
        Dim fs As FileStream
        Dim DOC As New Document(PageSize.LETTER, 0, 0, 0, 0) 'Establecemos el tamaño de la hoja carta
        Dim wri As PdfWriter
        Dim cb As PdfContentByte
        Dim bf As BaseFont
        Dim jpg As iTextSharp.text.Image
        ' Scratch buffer for wrapped text: every wrapping loop below stores the current slice in
        ' vSello(X) only to draw it on the next line.
        Dim vSello(20) As String
        Dim Altura, Unitalt As Integer
        Dim objEvent As itsEventsNomina
        ' Creates or empties the target file and closes it at once; the FileStream below reopens
        ' the same path with FileMode.Create and writes the real content.
        fs = File.Create(vArchivoXml.Replace(".xml", ".pdf"))
        fs.Close()
        ' Default accent colour. The template switch below may replace it, and it fills the later
        ' bands such as Régimen Fiscal, Cadena Original and Sello Digital.
        Dim RGB1 As New iTextSharp.text.BaseColor(0, 74, 127)
        Try
            vNombreArchivo = vArchivoXml.Replace(".xml", ".pdf")
            ' FileShare.None keeps the file locked until the stream is closed after DOC.Close.
            Dim flujo As New FileStream(vNombreArchivo, FileMode.Create, FileAccess.Write, FileShare.None)
            wri = PdfWriter.GetInstance(DOC, flujo) 'Se crea un objeto PDFWriter que nos va a ayudar a crear el documento PDF
            objEvent = New itsEventsNomina
            ' Registering the page event before DOC.Open makes itsEventsNomina.OnEndPage draw the
            ' footer on every page, including the pages opened by the overflow branches below.
            wri.PageEvent = objEvent
            DOC.Open() 'Se abre el documento
            cb = wri.DirectContent

            DOC.NewPage()

            ''SECCION 3 EMISOR Y RECEPTOR CUADROS SECUNDARIOS
            'Cuadro Codigo QR
            Dim cuadro As iTextSharp.text.Image
            ' One text object stays open for most of the method. Every page break below closes it
            ' with EndText before DOC.NewPage and reopens it with BeginText after, setting fill
            ' colour and font again because the new page's content starts without them.
            cb.BeginText()
            ' The template name sets stroke and fill for the frames drawn next and the accent
            ' colour in RGB1. A name outside the four cases leaves stroke and fill at their
            ' defaults while RGB1 keeps its initial dark blue.
            Select Case strPlantilla
                Case "AZUL"
                    cb.SetColorStroke(New iTextSharp.text.BaseColor(0, 148, 255))
                    cb.SetColorFill(New iTextSharp.text.BaseColor(0, 148, 255))
                    RGB1 = New iTextSharp.text.BaseColor(0, 148, 255)
                    Exit Select
                Case "VERDE"
                    cb.SetColorStroke(New iTextSharp.text.BaseColor(0, 127, 14))
                    cb.SetColorFill(New iTextSharp.text.BaseColor(0, 127, 14))
                    RGB1 = New iTextSharp.text.BaseColor(0, 127, 14)
                    Exit Select
                Case "ROJA"
                    cb.SetColorStroke(New iTextSharp.text.BaseColor(127, 0, 0))
                    cb.SetColorFill(New iTextSharp.text.BaseColor(127, 0, 0))
                    RGB1 = New iTextSharp.text.BaseColor(127, 0, 0)
                    Exit Select
                Case "AMARILLA"
                    cb.SetColorStroke(New iTextSharp.text.BaseColor(255, 216, 0))
                    cb.SetColorFill(New iTextSharp.text.BaseColor(255, 216, 0))
                    RGB1 = New iTextSharp.text.BaseColor(255, 216, 0)
                    Exit Select
            End Select
            ' Receptor box frame from (295, 579) to (570, 750); the employee lines drawn at x 300
            ' between y 740 and 598 fall inside it. The filled band after it, 297–390 by 680–710,
            ' holds the white issue labels, with their values at x 391.
            cb.MoveTo(295, 579) 'Recuadro de Cliente
            cb.LineTo(570, 579)
            cb.LineTo(570, 750)
            cb.LineTo(295, 750)
            cb.ClosePathStroke()
            'Cuadrito Cliente
            cb.MoveTo(297, 680)
            cb.LineTo(390, 680)
            cb.LineTo(390, 710)
            cb.LineTo(297, 710)
            cb.Fill()
            ' Filled band 40–190 by 660–675 that carries the white "Sello del SAT" heading; the
            ' seal text is written below it from y 650.
            cb.MoveTo(40, 660)
            cb.LineTo(190, 660)
            cb.LineTo(190, 675)
            cb.LineTo(40, 675)
            cb.Fill()
            ' Framed header strip 555–575 for the perceptions table; its titles are written at y
            ' 562 and the first row at 540.
            cb.MoveTo(40, 555)
            cb.LineTo(570, 555)
            cb.LineTo(570, 575)
            cb.LineTo(40, 575)
            cb.ClosePathStroke()
            ' The QR image is read from codigo.jpg in vRuta, so it must exist there before this
            ' call, or GetInstance throws and the failure surfaces as the PDF error. It is scaled
            ' to 92 × 92 at (195, 583), filling the gap between the seal column and the receptor
            ' box at x 295.
            cuadro = iTextSharp.text.Image.GetInstance(vRuta & "\" & "codigo.jpg")
            cuadro.SetAbsolutePosition(195, 583)
            cuadro.ScaleAbsoluteWidth(92)
            cuadro.ScaleAbsoluteHeight(92)
            DOC.Add(cuadro)

            'Logo 2da Parte
            If rutaLogo <> "" Then
                If File.Exists(rutaLogo) Then
                    jpg = iTextSharp.text.Image.GetInstance(rutaLogo)
                    jpg.SetAbsolutePosition(40, 680)
                    jpg.ScaleToFit(240, 100)
                    DOC.Add(jpg)
                End If
            End If

            ' FontFactory is used only to obtain the Helvetica BaseFont; the 12 does not matter
            ' because each SetFontAndSize call supplies the drawn size.
            bf = FontFactory.GetFont("Helvetica", 12, iTextSharp.text.Font.NORMAL).BaseFont
            cb.SetFontAndSize(bf, 7)
            cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, vEmpresaEmisor, 300, 740, 0) 'Imprimimos nombre de la empresa 
            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Reg. Pat: " & vRegistroPatronal, 300, 728, 0)
            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "RFC EMISOR: " & vRfcEmisor, 300, 716, 0)
            cb.SetFontAndSize(bf, 8)
            ' Issue place and date sit right of the filled band at x 391, on the same baselines as
            ' the white labels drawn later at 700 and 684.
            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, vExpedicion, 391, 700, 0)
            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, vFecha, 391, 684, 0)
            cb.SetFontAndSize(bf, 7)
            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, vEmpresaReceptor, 300, 668, 0) 'Imprimimos nombre del cliente
            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "RFC: " & vRfcReceptor, 300, 658, 0)
            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "NSS: " & vNss, 300, 648, 0)
            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "CURP: " & vCurp, 300, 638, 0)
            ' The period and the days paid come straight from the form's date pickers, not from
            ' the copied variables.
            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Periodo: " & frmNomina.dtFechainicioPago.Text & "-" & frmNomina.dtFechaFinPago.Text, 300, 628, 0)
            ' Days paid counts both ends: DateDiff gives the whole days between the two dates, so
            ' the 1st to the 15th of a month gives 14 + 1 = 15.
            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Dias Pagados: " & DateDiff(DateInterval.Day, frmNomina.dtFechainicioPago.Value.Date, frmNomina.dtFechaFinPago.Value.Date) + 1, 300, 618, 0)
            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Puesto: " & vPuesto, 300, 608, 0)
            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Depto: " & vDepartamento, 300, 598, 0)
            cb.SetFontAndSize(bf, 8)
            ' Changing bf has no effect until the next SetFontAndSize, so the Folio Fiscal and
            ' title lines below still use the 8-point Helvetica set just before.
            bf = FontFactory.GetFont("Helvetica", 12, iTextSharp.text.Font.ITALIC).BaseFont
            'ESC PARA CUANDO ES EGRESO
            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Folio Fiscal: " & foliFiscal, 300, 777, 0)
            ' Only the exact lowercase type "egreso" adds the series-and-folio title at y 765,
            ' just under the Folio Fiscal line at 777.
            Select Case vTipoComprobanteGenerado
                Case "egreso"
                    cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Recibo de Nomina_" & vSerieEmisor & " " & vFolio, 300, 765, 0)
            End Select

            bf = FontFactory.GetFont("Helvetica", 12, iTextSharp.text.Font.BOLD).BaseFont
            cb.SetFontAndSize(bf, 10)
            ' White text on the filled bands: the two issue labels and the seal heading. The bands
            ' were filled earlier, so text drawn now sits on top of them.
            cb.SetColorFill(iTextSharp.text.BaseColor.WHITE)
            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Lugar, Fecha y", 298, 700, 0) 'Imprimimos texto
            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Hora de Emisión:", 298, 684, 0) 'Imprimimos texto
            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Sello del SAT", 60, 663, 0) 'Imprimimos texto

            Dim longitud As Integer
            Dim Nolinea As Integer
            ' The SAT seal is wrapped into 30-character lines under its heading, at x 40 and 10
            ' points apart from y 650. The / division gives a Double that is rounded into the
            ' Integer; for example, 60 characters give Mod 0 and 2 lines at 650 and 640, and an
            ' empty seal gives zero lines, so the loop does not run.
            longitud = Len(selloSAT)
            cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
            bf = FontFactory.GetFont("Helvetica", 12, iTextSharp.text.Font.NORMAL).BaseFont
            cb.SetFontAndSize(bf, 8)
            If longitud Mod 30 > 0 Then
                Nolinea = (longitud / 30) + 1

            Else
                Nolinea = (longitud / 30)
            End If
            Dim Tlinea As Integer
            Tlinea = 650
            ' X is the module-level loop index, shared by every wrapping loop in both PDF
            ' routines.
            For X = 0 To Nolinea - 1
                vSello(X) = Mid(selloSAT, 1 + (X * 30), 30)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, vSello(X), 40, Tlinea, 0)
                Tlinea = Tlinea - 10
            Next X
            cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
            cb.SetFontAndSize(bf, 10)
            ' Column titles for the perceptions strip. Row values below use about the same x
            ' positions: 40 for type, 75 for key, 130 for description, 455 for taxed and 520 for
            ' exempt.
            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "TIPO", 45, 562, 0) 'CONCEPTOS
            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "CLAVE", 75, 562, 0) 'CONCEPTOS
            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "PERCEPCIONES", 130, 562, 0) 'CONCEPTOS
            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "GRAVADO", 455, 562, 0) 'CONCEPTOS
            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "EXENTO", 525, 562, 0) 'CONCEPTOS

            ''SECCION 4 CONCEPTOS SECUNDARIOS
            Dim Inicio As Integer = 1
            Dim cont, Tcutagro, tcantidadult, Tunitult As Integer
            ' cont is the baseline of the next row, starting at 540 just under the header strip;
            ' the string converts to 540 on assignment.
            cont = "540"

            ' Each perception row prints cells 0, 2, 3 and 4 on one baseline and wraps cell 1, the
            ' description, into 68-character lines at x 130, 10 points apart, then leaves a
            ' 14-point gap. Example: a row at 540 with a 100-character description gets 2 lines,
            ' at 540 and 530, and leaves cont at 540 − 20 − 14 = 506.
            For Each filader As DataGridViewRow In frmNomina.dgvConceptos.Rows
                ' VariantType.Empty is 0, so the first cell is compared with zero under late
                ' binding. An unset cell, such as the grid's new-row placeholder, counts as zero,
                ' so its row is skipped; a value in that cell has to convert to a number for the
                ' comparison.
                If filader.Cells(0).Value <> VariantType.Empty Then
                    ' A row starts on the current page only while cont is above 150; otherwise the
                    ' Else branch opens a page and draws the same row from 750.
                    If cont > 150 Then
                        bf = FontFactory.GetFont("Courier", 12, iTextSharp.text.Font.NORMAL).BaseFont
                        cb.SetFontAndSize(bf, 7)
                        cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, filader.Cells(0).Value.ToString(), 40, cont, 0) 'Producto
                        cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, filader.Cells(2).Value.ToString(), 75, cont, 0)
                        cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, filader.Cells(3).Value.ToString(), 455, cont, 0)
                        cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, filader.Cells(4).Value.ToString(), 520, cont, 0)
                        ' Descriptions are trimmed before they are measured and sliced, so leading
                        ' or trailing spaces take no line.
                        longitud = Len(filader.Cells(1).Value.ToString.Trim)
                        ' Line count examples: 136 characters give Mod 0 and exactly 2 lines; 100
                        ' characters give 1.47 + 1, stored as 2.
                        If longitud Mod 68 > 0 Then
                            Nolinea = (longitud / 68) + 1

                        Else
                            Nolinea = (longitud / 68)
                        End If
                        ' tcantidadult is the description's own baseline. It moves with cont, so a
                        ' page break inside the loop restarts both at 750.
                        tcantidadult = cont
                        For X = 0 To Nolinea - 1
                            ' A long description can cross the 150 limit partway through a row:
                            ' the remaining slices continue at the top of a new page, while the
                            ' row's other cells stay on the previous page.
                            If cont > 150 Then
                                vSello(X) = Mid(filader.Cells(1).Value.ToString.Trim, 1 + (X * 68), 68)
                                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, vSello(X).Trim, 130, tcantidadult, 0)
                                tcantidadult = tcantidadult - 10
                                cont = cont - 10
                            Else
                                cb.EndText()
                                DOC.NewPage()
                                cont = 750
                                tcantidadult = 750
                                cb.BeginText()
                                cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                                bf = FontFactory.GetFont("Courier", 12, iTextSharp.text.Font.NORMAL).BaseFont
                                cb.SetFontAndSize(bf, 7)
                                vSello(X) = Mid(filader.Cells(1).Value.ToString.Trim, 1 + (X * 68), 68)
                                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, vSello(X).Trim, 130, tcantidadult, 0)
                                tcantidadult = tcantidadult - 10
                                cont = cont - 10
                            End If

                        Next X
                        Inicio = Inicio + 1
                        ' The 14-point gap after the wrapped lines separates rows; the description
                        ' lines have already moved cont down 10 per line.
                        cont = cont - 14
                    Else
                        ' Same drawing as the branch above, but after closing the text object,
                        ' opening a page and resetting cont to 750. Fill and font are set again
                        ' because the new page's content starts without them.
                        cb.EndText()
                        DOC.NewPage()
                        cont = 750
                        cb.BeginText()
                        cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                        bf = FontFactory.GetFont("Courier", 12, iTextSharp.text.Font.NORMAL).BaseFont
                        cb.SetFontAndSize(bf, 7)
                        cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, filader.Cells(0).Value.ToString(), 40, cont, 0) 'Producto
                        cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, filader.Cells(2).Value.ToString(), 75, cont, 0)
                        cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, filader.Cells(3).Value.ToString(), 455, cont, 0)
                        cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, filader.Cells(4).Value.ToString(), 520, cont, 0)
                        longitud = Len(filader.Cells(1).Value.ToString.Trim)
                        If longitud Mod 68 > 0 Then
                            Nolinea = (longitud / 68) + 1

                        Else
                            Nolinea = (longitud / 68)
                        End If
                        Tunitult = cont
                        For X = 0 To Nolinea - 1
                            If cont > 150 Then
                                vSello(X) = Mid(filader.Cells(1).Value.ToString.Trim, 1 + (X * 68), 68)
                                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, vSello(X).Trim, 130, Tunitult, 0)
                                Tunitult = Tunitult - 10
                                cont = cont - 10
                            Else
                                cb.EndText()
                                DOC.NewPage()
                                cont = 750
                                Tunitult = 750
                                cb.BeginText()
                                cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                                bf = FontFactory.GetFont("Courier", 12, iTextSharp.text.Font.NORMAL).BaseFont
                                cb.SetFontAndSize(bf, 7)
                                vSello(X) = Mid(filader.Cells(1).Value.ToString.Trim, 1 + (X * 68), 68)
                                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, vSello(X).Trim, 130, Tunitult, 0)
                                Tunitult = Tunitult - 10
                                cont = cont - 10
                            End If
                        Next
                        Inicio = Inicio + 1
                        cont = cont - 14
                    End If


                End If
            Next

            ' A framed strip from cont − 5 to cont + 15 heads the deductions table at the cursor
            ' where the perceptions ended, so its position depends on how many perception lines
            ' were drawn.
            cb.MoveTo(40, cont - 05)
            cb.LineTo(570, cont - 05)
            cb.LineTo(570, cont + 15)
            cb.LineTo(40, cont + 15)
            cb.ClosePathStroke()

            bf = FontFactory.GetFont("Helvetica", 12, iTextSharp.text.Font.BOLD).BaseFont
            cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
            cb.SetFontAndSize(bf, 10)
            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "TIPO", 45, cont, 0) 'CONCEPTOS
            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "CLAVE", 75, cont, 0) 'CONCEPTOS
            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "DEDUCCIONES", 130, cont, 0) 'CONCEPTOS
            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "IMPORTE", 455, cont, 0) 'CONCEPTOS
            ' Deduction rows start 20 points below the heading strip's text baseline.
            cont = cont - 20

            Dim Inicio2 As Integer = 1

            ' Deduction rows follow the same wrap, gap and page-break rules as perceptions, but
            ' print only cells 0, 2 and 3, with cell 3 under IMPORTE, plus the wrapped description
            ' from cell 1.
            For Each filader2 As DataGridViewRow In frmNomina.dgvDeducciones.Rows
                If filader2.Cells(0).Value <> VariantType.Empty Then
                    If cont > 150 Then
                        bf = FontFactory.GetFont("Courier", 12, iTextSharp.text.Font.NORMAL).BaseFont
                        cb.SetFontAndSize(bf, 7)
                        cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, filader2.Cells(0).Value.ToString(), 40, cont, 0) 'Producto
                        cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, filader2.Cells(2).Value.ToString(), 75, cont, 0)
                        cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, filader2.Cells(3).Value.ToString(), 455, cont, 0)
                        longitud = Len(filader2.Cells(1).Value.ToString.Trim)
                        If longitud Mod 68 > 0 Then
                            Nolinea = (longitud / 68) + 1

                        Else
                            Nolinea = (longitud / 68)
                        End If
                        Tcutagro = cont
                        For X = 0 To Nolinea - 1
                            If cont > 150 Then
                                vSello(X) = Mid(filader2.Cells(1).Value.ToString.Trim, 1 + (X * 68), 68)
                                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, vSello(X).Trim, 130, Tcutagro, 0)
                                Tcutagro = Tcutagro - 10
                                cont = cont - 10
                            Else
                                cb.EndText()
                                DOC.NewPage()
                                cont = 750
                                Tcutagro = 750
                                cb.BeginText()
                                cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                                bf = FontFactory.GetFont("Courier", 12, iTextSharp.text.Font.NORMAL).BaseFont
                                cb.SetFontAndSize(bf, 7)
                                vSello(X) = Mid(filader2.Cells(1).Value.ToString.Trim, 1 + (X * 68), 68)
                                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, vSello(X).Trim, 130, Tcutagro, 0)
                                Tcutagro = Tcutagro - 10
                                cont = cont - 10
                            End If

                        Next
                        Inicio = Inicio + 1
                        cont = cont - 14
                    Else
                        cb.EndText()
                        DOC.NewPage()
                        cont = 750
                        cb.BeginText()
                        cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                        bf = FontFactory.GetFont("Courier", 12, iTextSharp.text.Font.NORMAL).BaseFont
                        cb.SetFontAndSize(bf, 7)
                        cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, filader2.Cells(0).Value.ToString(), 40, cont, 0) 'Producto
                        cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, filader2.Cells(2).Value.ToString(), 75, cont, 0)
                        cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, filader2.Cells(3).Value.ToString(), 455, cont, 0)
                        longitud = Len(filader2.Cells(1).Value.ToString.Trim)
                        If longitud Mod 68 > 0 Then
                            Nolinea = (longitud / 68) + 1

                        Else
                            Nolinea = (longitud / 68)
                        End If
                        Tunitult = cont
                        For X = 0 To Nolinea - 1
                            If cont > 150 Then
                                vSello(X) = Mid(filader2.Cells(1).Value.ToString.Trim, 1 + (X * 68), 68)
                                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, vSello(X).Trim, 130, Tunitult, 0)
                                Tunitult = Tunitult - 10
                                cont = cont - 10
                            Else
                                cb.EndText()
                                DOC.NewPage()
                                cont = 750
                                Tunitult = 750
                                cb.BeginText()
                                cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                                bf = FontFactory.GetFont("Courier", 12, iTextSharp.text.Font.NORMAL).BaseFont
                                cb.SetFontAndSize(bf, 7)
                                vSello(X) = Mid(filader2.Cells(1).Value.ToString.Trim, 1 + (X * 68), 68)
                                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, vSello(X).Trim, 130, Tunitult, 0)
                                Tunitult = Tunitult - 10
                                cont = cont - 10
                            End If
                        Next
                        Inicio = Inicio + 1
                        cont = cont - 14
                    End If


                End If
            Next
            'COMENTARIOS DEL CLIENTE SECCION 6
            ' ZONA DE TEXTO			
            bf = FontFactory.GetFont("Courier", 12, iTextSharp.text.Font.NORMAL).BaseFont
            cb.SetFontAndSize(bf, 8)

            ' The comment is wrapped at 105 characters in 8-point Courier from x 50, starting 7
            ' points below the cursor; 210 characters give 2 lines and move cont down 20.
            longitud = Len(vComentario.Trim)
            If longitud Mod 105 > 0 Then
                Nolinea = (longitud / 105) + 1
            Else
                Nolinea = (longitud / 105)
            End If
            Dim Zona As Integer
            Zona = cont - 07
            For X = 0 To Nolinea - 1
                ' The comment has its own page-break test for each line, so a long comment can
                ' continue at the top of a new page from y 750.
                If cont > 150 Then
                    vSello(X) = Mid(vComentario.Trim, 1 + (X * 105), 105)
                    cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, vSello(X).Trim, 50, Zona, 0)
                    Zona = Zona - 10
                    cont = cont - 10
                Else
                    cb.EndText()
                    DOC.NewPage()
                    cont = 750
                    Zona = 750
                    cb.BeginText()
                    cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                    cb.SetFontAndSize(bf, 8)
                    vSello(X) = Mid(vComentario.Trim, 1 + (X * 105), 105)
                    cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, vSello(X).Trim, 50, Zona, 0)
                    Zona = Zona - 10
                    cont = cont - 10
                End If
            Next

            bf = FontFactory.GetFont("Helvetica", 12, iTextSharp.text.Font.NORMAL).BaseFont
            cb.SetFontAndSize(bf, 8)
            cb.SetColorFill(RGB1)
            ' The totals block reaches 115 points below the current cont: a 25-point drop, then the
            ' signature line at 83 and the Régimen Fiscal box down to 90. At 150 or less, the rows'
            ' own limit, it would reach the footer, so the whole block moves to a new page and is
            ' laid out from y 750, 10 points lower than this branch.
            If cont > 150 Then
                cont = cont - 25


                ' Totals frame 470–570 from cont − 55 up to cont. The five amounts sit at x 480,
                ' from cont − 12 down to cont − 52 and 10 points apart, beside labels
                ' right-aligned to x 460.
                cb.MoveTo(470, cont - 55)
                cb.LineTo(570, cont - 55)
                cb.LineTo(570, cont)
                cb.LineTo(470, cont)
                cb.ClosePathStroke()

                bf = FontFactory.GetFont("Helvetica", 12, iTextSharp.text.Font.BOLD).BaseFont
                cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                cb.SetFontAndSize(bf, 10)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, vSubTotal.ToString("C"), 480, cont - 12, 0)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, totalOtrasDeducciones.ToString("C"), 480, cont - 22, 0)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, totalImpuestosRetenidos.ToString("C"), 480, cont - 32, 0)
                ' Total and Neto Recibo both show the subtotal minus other deductions minus
                ' retained tax; for example, 5,200 − 300 − 400 = 4,500 in each. ToString("C") uses
                ' the current culture's currency format, not vMoneda.
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, (vSubTotal - totalOtrasDeducciones - totalImpuestosRetenidos).ToString("C"), 480, cont - 42, 0)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, (vSubTotal - totalOtrasDeducciones - totalImpuestosRetenidos).ToString("C"), 480, cont - 52, 0)

                cb.SetFontAndSize(bf, 10)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_RIGHT, "Subtotal:", 460, cont - 12, 0)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_RIGHT, "Descuento:", 460, cont - 22, 0)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_RIGHT, "Retenciones:", 460, cont - 32, 0)
                ' The label carries only the first three characters of vMoneda, the same slice
                ' PrecioLetra uses to choose the currency wording.
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_RIGHT, "Total (" & Mid(vMoneda, 1, 3) & "):", 460, cont - 42, 0)
                cb.SetColorFill(iTextSharp.text.BaseColor.RED)
                cb.SetFontAndSize(bf, 10)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_RIGHT, "Neto Recibo:", 460, cont - 52, 0)
                cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                cb.SetFontAndSize(bf, 10)
                ' The signature line is right-aligned to x 570 at cont − 83, below the 55-point
                ' totals frame.
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_RIGHT, "Firma: __________________________", 570, cont - 83, 0)
                cb.SetColorFill(RGB1)
                cb.SetFontAndSize(bf, 6)
                'MONEDA
                Altura = cont
                cb.MoveTo(40, cont - 28)
                cb.LineTo(380, cont - 28)
                cb.LineTo(380, Altura)
                cb.LineTo(40, Altura)
                cb.ClosePathStroke()
                cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, SALDOLETRA, 50, Altura - 10, 0)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "(Tipo de Cambio: " & vTipoCambio & ")", 50, Altura - 20, 0)

                cb.SetFontAndSize(bf, 8)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "FORMA DE PAGO: " & vFormaPago, 50, Altura - 40, 0)
                ' Only the first two characters of vMetodoPago are printed.
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "METODO DE PAGO: " & Microsoft.VisualBasic.Mid(vMetodoPago, 1, 2), 50, Altura - 50, 0)
                ''REGIMEN FISCAL SECCIO 8
                cb.SetColorFill(RGB1)
                ' The Régimen Fiscal band lies below the payment lines at Altura − 40 and − 50:
                ' its top is at Altura − 57 and its bottom at Altura − 69, and the framed value
                ' box runs down 18 points from Altura − 72. Altura leaves the branch at that box
                ' top; for example, 460 becomes 388.
                Unitalt = Altura - 32 - 25
                cb.MoveTo(40, Altura - 32 - 12 - 25)
                cb.LineTo(380, Altura - 32 - 12 - 25)
                cb.LineTo(380, Unitalt)
                cb.LineTo(40, Unitalt)
                cb.Fill()
                cb.SetColorFill(iTextSharp.text.BaseColor.WHITE)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Régimen Fiscal", 60, Unitalt - 9, 0)
                Altura = Unitalt - 15
                cb.MoveTo(40, Unitalt - 15 - 18)
                cb.LineTo(380, Unitalt - 15 - 18)
                cb.LineTo(380, Altura)
                cb.LineTo(40, Altura)
                cb.ClosePathStroke()
                cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                cb.SetFontAndSize(bf, 7)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, vRegimenEmisor, 50, Altura - 12, 0)
            Else
                ' New-page totals: cont is 750 and each position is 10 points lower than
                ' cont-based offsets in the branch above, so the frame spans 685–740 and the
                ' amounts run from 728 down to 688.
                cb.EndText()
                DOC.NewPage()
                cont = 750
                cb.BeginText()
                cb.SetFontAndSize(bf, 10)
                cb.SetColorFill(RGB1)
                cb.MoveTo(470, cont - 10 - 55)
                cb.LineTo(570, cont - 10 - 55)
                cb.LineTo(570, cont - 10)
                cb.LineTo(470, cont - 10)
                cb.ClosePathStroke()

                bf = FontFactory.GetFont("Helvetica", 12, iTextSharp.text.Font.BOLD).BaseFont
                cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                cb.SetFontAndSize(bf, 10)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, vSubTotal.ToString("C"), 480, cont - 22, 0)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, totalOtrasDeducciones.ToString("C"), 480, cont - 32, 0)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, totalImpuestosRetenidos.ToString("C"), 480, cont - 42, 0)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, (vSubTotal - totalOtrasDeducciones - totalImpuestosRetenidos).ToString("C"), 480, cont - 52, 0)

                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, (vSubTotal - totalOtrasDeducciones - totalImpuestosRetenidos).ToString("C"), 480, cont - 62, 0)

                cb.SetFontAndSize(bf, 10)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_RIGHT, "Subtotal:", 460, cont - 22, 0)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_RIGHT, "Descuento:", 460, cont - 32, 0)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_RIGHT, "Retenciones:", 460, cont - 42, 0)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_RIGHT, "Total (" & Mid(vMoneda, 1, 3) & "):", 460, cont - 52, 0)
                cb.SetColorFill(iTextSharp.text.BaseColor.RED)
                cb.SetFontAndSize(bf, 10)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_RIGHT, "Neto Recibo:", 460, cont - 62, 0)
                cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                cb.SetFontAndSize(bf, 10)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_RIGHT, "Firma: __________________________", 570, cont - 93, 0)
                cb.SetColorFill(RGB1)
                cb.SetFontAndSize(bf, 6)
                'MONEDA
                Altura = cont - 10
                cb.MoveTo(40, cont - 10 - 28)
                cb.LineTo(380, cont - 10 - 28)
                cb.LineTo(380, Altura)
                cb.LineTo(40, Altura)
                cb.ClosePathStroke()
                cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, SALDOLETRA, 50, Altura - 10, 0)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "(Tipo de Cambio: " & vTipoCambio & ")", 50, Altura - 20, 0)

                cb.SetFontAndSize(bf, 8)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "FORMA DE PAGO: " & vFormaPago, 50, Altura - 35, 0)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "METODO DE PAGO: " & Microsoft.VisualBasic.Mid(vMetodoPago, 1, 2), 50, Altura - 45, 0)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "No. Cuenta: " & vCuenta, 300, Altura - 45, 0)
                ''REGIMEN FISCAL SECCIO 8

                cb.SetColorFill(RGB1)
                Unitalt = Altura - 32
                cb.MoveTo(40, Altura - 32 - 12)
                cb.LineTo(380, Altura - 32 - 12)
                cb.LineTo(380, Unitalt)
                cb.LineTo(40, Unitalt)
                cb.Fill()
                cb.SetColorFill(iTextSharp.text.BaseColor.WHITE)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Régimen Fiscal", 60, Unitalt - 9, 0)
                Altura = Unitalt - 15
                cb.MoveTo(40, Unitalt - 15 - 18)
                cb.LineTo(380, Unitalt - 15 - 18)
                cb.LineTo(380, Altura)
                cb.LineTo(40, Altura)
                cb.ClosePathStroke()
                cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                cb.SetFontAndSize(bf, 7)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, vRegimenEmisor, 50, Altura - 12, 0)

            End If

            'CONTROL DE PDF CONTINUADO
            If Altura > 111 Then
                cb.SetFontAndSize(bf, 8)
                cb.SetColorFill(RGB1)
                ' The Cadena Original band is drawn from Altura − 32 up to Altura − 21 (Unitalt +
                ' 3), with its white title at Unitalt − 5.
                Unitalt = Altura - 24
                cb.MoveTo(40, Altura - 24 - 8)
                cb.LineTo(380, Altura - 24 - 8)
                cb.LineTo(380, Unitalt + 3)
                cb.LineTo(40, Unitalt + 3)
                cb.Fill()
                cb.SetColorFill(iTextSharp.text.BaseColor.WHITE)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Cadena Original del Complemento de Certificación Digital del SAT", 60, Unitalt - 5, 0)

                ' The original chain in cadena is wrapped at 100 characters in 6-point type, 6
                ' points apart from Unitalt − 16, at x 40.
                longitud = Len(cadena)
                cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                cb.SetFontAndSize(bf, 6)
                If longitud Mod 100 > 0 Then
                    Nolinea = (longitud / 100) + 1

                Else
                    Nolinea = (longitud / 100)
                End If
                Dim AlturaCaden As Integer
                AlturaCaden = Unitalt - 16
                For X = 0 To Nolinea - 1
                    vSello(X) = Mid(cadena, 1 + (X * 100), 100)
                    cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, vSello(X), 40, AlturaCaden, 0)
                    AlturaCaden = AlturaCaden - 6
                Next X
                cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                ' The certificate numbers and the certification date are stacked at x 410, right
                ' of the 40–380 column, starting level with the band, with each value 10 points
                ' below its label.
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "No. de Serie del Certificado del SAT:  ", 410, Unitalt, 0)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, noCertificadoSat, 410, Unitalt - 10, 0)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Fecha y Hora de Certificación: ", 410, Unitalt - 30, 0)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, fechaCert, 410, Unitalt - 40, 0)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "No. de Serie del Certificado del CSD: ", 410, Unitalt - 60, 0)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, noCertificado, 410, Unitalt - 70, 0)

                cb.SetColorFill(RGB1)
                ' The Sello Digital band spans Unitalt − 51 to Unitalt − 41, with its title at
                ' Unitalt − 50.
                Altura = Unitalt - 39
                cb.MoveTo(40, Unitalt - 37 - 14)
                cb.LineTo(380, Unitalt - 37 - 14)
                cb.LineTo(380, Altura - 2)
                cb.LineTo(40, Altura - 2)
                cb.Fill()
                cb.SetColorFill(iTextSharp.text.BaseColor.WHITE)
                cb.SetFontAndSize(bf, 8)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Sello Digital del CFDI", 60, Altura - 11, 0)
                ' The CFDI seal uses the same 100-character wrap with 7-point spacing, from Altura
                ' − 18.
                longitud = Len(selloCFDI)
                cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                cb.SetFontAndSize(bf, 6)
                If longitud Mod 100 > 0 Then
                    Nolinea = (longitud / 100) + 1

                Else
                    Nolinea = (longitud / 100)
                End If
                AlturaCaden = Altura - 18
                For X = 0 To Nolinea - 1
                    vSello(X) = Mid(selloCFDI, 1 + (X * 100), 100)
                    cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, vSello(X), 40, AlturaCaden, 0)
                    AlturaCaden = AlturaCaden - 7
                Next X
            Else
                ' New-page variant: the Cadena Original band sits at 742–753, the certificate
                ' labels and values run from 738 down to 666 in 12-point steps, and the Sello
                ' Digital band spans 699–711, with the seal lines from 693.
                Dim AlturaCaden As Integer
                cb.EndText()
                DOC.NewPage()
                cb.BeginText()
                ' The certification block uses the bold Helvetica that both totals branches left
                ' in bf.
                cb.SetFontAndSize(bf, 8)
                cb.SetColorFill(RGB1)
                Unitalt = 750
                cb.MoveTo(40, Unitalt - 8)
                cb.LineTo(380, Unitalt - 8)
                cb.LineTo(380, Unitalt + 3)
                cb.LineTo(40, Unitalt + 3)
                cb.Fill()
                cb.SetColorFill(iTextSharp.text.BaseColor.WHITE)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Cadena Original del Complemento de Certificación Digital del SAT", 60, Unitalt - 5, 0)

                longitud = Len(cadena)
                cb.SetFontAndSize(bf, 6)
                cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                If longitud Mod 100 > 0 Then
                    Nolinea = (longitud / 100) + 1

                Else
                    Nolinea = (longitud / 100)
                End If

                AlturaCaden = Unitalt - 16
                For X = 0 To Nolinea - 1
                    vSello(X) = Mid(cadena, 1 + (X * 100), 100)
                    cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, vSello(X), 40, AlturaCaden, 0)
                    AlturaCaden = AlturaCaden - 6
                Next X
                cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "No. de Serie del Certificado del SAT:  ", 410, Unitalt - 12, 0)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, noCertificadoSat, 410, Unitalt - 24, 0)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Fecha y Hora de Certificación: ", 410, Unitalt - 42, 0)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, fechaCert, 410, Unitalt - 54, 0)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "No. de Serie del Certificado del CSD: ", 410, Unitalt - 72, 0)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, noCertificado, 410, Unitalt - 84, 0)

                cb.SetColorFill(RGB1)
                Altura = Unitalt - 37 - 12
                cb.MoveTo(40, Unitalt - 39)
                cb.LineTo(380, Unitalt - 39)
                cb.LineTo(380, Altura - 2)
                cb.LineTo(40, Altura - 2)
                cb.Fill()
                cb.SetColorFill(iTextSharp.text.BaseColor.WHITE)
                cb.SetFontAndSize(bf, 8)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Sello Digital del CFDI", 60, Unitalt - 37 - 11, 0)
                longitud = Len(selloCFDI)
                cb.SetFontAndSize(bf, 6)
                cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                If longitud Mod 100 > 0 Then
                    Nolinea = (longitud / 100) + 1

                Else
                    Nolinea = (longitud / 100)
                End If
                AlturaCaden = Unitalt - 37 - 20
                For X = 0 To Nolinea - 1
                    vSello(X) = Mid(selloCFDI, 1 + (X * 100), 100)
                    cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, vSello(X), 40, AlturaCaden, 0)
                    AlturaCaden = AlturaCaden - 7
                Next X
            End If


            ' Order matters: end the text object, flush, close the document so iText writes the
            ' last page and the file structure, then close the stream it wrote to.
            cb.EndText()
            wri.Flush()
            DOC.Close() 'Cerramos el documento
            flujo.Close()
            ' The success message is logged only after the file is complete; a failure jumps to
            ' the Catch and never logs it.
            strProceso = "PDF Generado Correctamente"
            agregar_proceso()
        Catch ex As Exception
            ' Any failure, such as a missing codigo.jpg or a target file that cannot be opened, is
            ' rethrown as one Exception that carries only the inner message under the PDF error
            ' prefix.
            Throw New Exception("Error al generar archivo PDF (" & ex.Message & ")")
        Finally
            cb = Nothing
            wri = Nothing
            DOC = Nothing
        End Try

        ' Reached only when the Try completed, since the Catch always rethrows.
        abrirDocumento(vArchivoXml.Replace(".xml", ".pdf"))
    End Sub


    ''' <summary>
    ''' Draws the unstamped preview, named with VistaPrevia before .pdf. It uses the stamped
    ''' layout's frames, tables, comment and totals, but has no QR image, Folio Fiscal or seal text,
    ''' so the seal heading, Cadena Original and Sello Digital bands and the certificate labels
    ''' appear without values. It is private, and within this module GenereArchivosNomina calls it
    ''' only after generarXml.
    ''' </summary>
    Private Sub GeneraPDFsinTimbrarNomina(ByVal vArchivoXml As String, ByVal vRuta As String)
        Dim SALDOLETRA, vNombreArchivo As String
        SALDOLETRA = PrecioLetra(vTotal)
        Dim fs As FileStream
        Dim DOC As New Document(PageSize.LETTER, 0, 0, 0, 0) 'Establecemos el tamaño de la hoja carta
        Dim wri As PdfWriter
        Dim cb As PdfContentByte
        Dim bf As BaseFont
        Dim jpg As iTextSharp.text.Image
        Dim vSello(20) As String
        Dim Altura, Unitalt As Integer
        Dim objEvent As itsEventsNomina


        ' Creates or empties the VistaPrevia.pdf file so the FileStream below can recreate it with
        ' FileMode.Create and FileShare.None.
        fs = File.Create(vArchivoXml.Replace(".xml", "VistaPrevia.pdf"))
        fs.Close()
        Dim RGB1 As New iTextSharp.text.BaseColor(0, 74, 127)
        Try
            vNombreArchivo = vArchivoXml.Replace(".xml", "VistaPrevia.pdf")
            Dim flujo As New FileStream(vNombreArchivo, FileMode.Create, FileAccess.Write, FileShare.None)
            wri = PdfWriter.GetInstance(DOC, flujo) 'Se crea un objeto PDFWriter que nos va a ayudar a crear el documento PDF
            objEvent = New itsEventsNomina
            wri.PageEvent = objEvent
            DOC.Open() 'Se abre el documento
            cb = wri.DirectContent

            DOC.NewPage()

            ''SECCION 3 EMISOR Y RECEPTOR CUADROS SECUNDARIOS
            cb.BeginText()
            ' Template colours as in the stamped receipt; the stroke chosen here frames the boxes
            ' drawn next on the first page.
            Select Case strPlantilla
                Case "AZUL"
                    cb.SetColorStroke(New iTextSharp.text.BaseColor(0, 148, 255))
                    cb.SetColorFill(New iTextSharp.text.BaseColor(0, 148, 255))
                    RGB1 = New iTextSharp.text.BaseColor(0, 148, 255)
                    Exit Select
                Case "VERDE"
                    cb.SetColorStroke(New iTextSharp.text.BaseColor(0, 127, 14))
                    cb.SetColorFill(New iTextSharp.text.BaseColor(0, 127, 14))
                    RGB1 = New iTextSharp.text.BaseColor(0, 127, 14)
                    Exit Select
                Case "ROJA"
                    cb.SetColorStroke(New iTextSharp.text.BaseColor(127, 0, 0))
                    cb.SetColorFill(New iTextSharp.text.BaseColor(127, 0, 0))
                    RGB1 = New iTextSharp.text.BaseColor(127, 0, 0)
                    Exit Select
                Case "AMARILLA"
                    cb.SetColorStroke(New iTextSharp.text.BaseColor(255, 216, 0))
                    cb.SetColorFill(New iTextSharp.text.BaseColor(255, 216, 0))
                    RGB1 = New iTextSharp.text.BaseColor(255, 216, 0)
                    Exit Select
            End Select
            cb.MoveTo(295, 579) 'Recuadro de Cliente
            cb.LineTo(570, 579)
            cb.LineTo(570, 750)
            cb.LineTo(295, 750)
            cb.ClosePathStroke()
            'Cuadrito Cliente
            cb.MoveTo(297, 680)
            cb.LineTo(390, 680)
            cb.LineTo(390, 710)
            cb.LineTo(297, 710)
            cb.Fill()
            ' The seal heading band is drawn here too, but the preview writes no seal text under
            ' it.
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


            'Logo 2da Parte
            If rutaLogo <> "" Then
                If File.Exists(rutaLogo) Then
                    jpg = iTextSharp.text.Image.GetInstance(rutaLogo)
                    jpg.SetAbsolutePosition(40, 680)
                    jpg.ScaleToFit(240, 100)
                    DOC.Add(jpg)
                End If
            End If

            bf = FontFactory.GetFont("Helvetica", 12, iTextSharp.text.Font.NORMAL).BaseFont
            cb.SetFontAndSize(bf, 7)
            cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, vEmpresaEmisor, 300, 740, 0) 'Imprimimos nombre de la empresa 
            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Reg. Pat: " & vRegistroPatronal, 300, 728, 0)
            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "RFC EMISOR: " & vRfcEmisor, 300, 716, 0)
            cb.SetFontAndSize(bf, 8)
            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, vExpedicion, 391, 700, 0)
            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, vFecha, 391, 684, 0)
            cb.SetFontAndSize(bf, 7)
            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, vEmpresaReceptor, 300, 668, 0) 'Imprimimos nombre del cliente
            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "RFC: " & vRfcReceptor, 300, 658, 0)
            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "NSS: " & vNss, 300, 648, 0)
            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "CURP: " & vCurp, 300, 638, 0)
            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Periodo: " & frmNomina.dtFechainicioPago.Text & "-" & frmNomina.dtFechaFinPago.Text, 300, 628, 0)
            ' Inclusive count as in the stamped receipt; for example, the 16th to the 31st gives
            ' 15 + 1 = 16.
            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Dias Pagados: " & DateDiff(DateInterval.Day, frmNomina.dtFechainicioPago.Value.Date, frmNomina.dtFechaFinPago.Value.Date) + 1, 300, 618, 0)
            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Puesto: " & vPuesto, 300, 608, 0)
            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Depto: " & vDepartamento, 300, 598, 0)
            cb.SetFontAndSize(bf, 8)
            bf = FontFactory.GetFont("Helvetica", 12, iTextSharp.text.Font.ITALIC).BaseFont
            'ESC PARA CUANDO ES EGRESO
            Select Case vTipoComprobanteGenerado
                Case "egreso"
                    cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Recibo de Nomina_" & vSerieEmisor & " " & vFolio, 300, 765, 0)
            End Select

            bf = FontFactory.GetFont("Helvetica", 12, iTextSharp.text.Font.BOLD).BaseFont
            cb.SetFontAndSize(bf, 10)
            cb.SetColorFill(iTextSharp.text.BaseColor.WHITE)
            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Lugar, Fecha y", 298, 700, 0) 'Imprimimos texto
            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Hora de Emisión:", 298, 684, 0) 'Imprimimos texto
            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Sello del SAT", 60, 663, 0) 'Imprimimos texto
            cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
            cb.SetFontAndSize(bf, 10)
            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "TIPO", 45, 562, 0) 'CONCEPTOS
            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "CLAVE", 75, 562, 0) 'CONCEPTOS
            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "PERCEPCIONES", 130, 562, 0) 'CONCEPTOS
            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "GRAVADO", 455, 562, 0) 'CONCEPTOS
            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "EXENTO", 525, 562, 0) 'CONCEPTOS


            ''SECCION 4 CONCEPTOS SECUNDARIOS
            Dim Inicio As Integer = 1
            Dim Tcutagro As Integer
            Dim tcantidadult, Tunitult As Integer
            ' cont, longitud and Nolinea are declared here because the preview has no seal step to
            ' declare them earlier; cont again starts at 540.
            Dim cont, longitud, Nolinea As Integer
            cont = "540"
            ' Perception rows use the same 68-character wrap, 10-point line step, 14-point gap and
            ' 150-point page limit as the stamped receipt; for example, a 150-character
            ' description gives 2.2 + 1, stored as 3 lines.
            For Each filader As DataGridViewRow In frmNomina.dgvConceptos.Rows
                If filader.Cells(0).Value <> VariantType.Empty Then
                    If cont > 150 Then
                        bf = FontFactory.GetFont("Courier", 12, iTextSharp.text.Font.NORMAL).BaseFont
                        cb.SetFontAndSize(bf, 7)
                        cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, filader.Cells(0).Value.ToString(), 40, cont, 0) 'Producto
                        cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, filader.Cells(2).Value.ToString(), 75, cont, 0)
                        cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, filader.Cells(3).Value.ToString(), 455, cont, 0)
                        cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, filader.Cells(4).Value.ToString(), 520, cont, 0)
                        longitud = Len(filader.Cells(1).Value.ToString.Trim)
                        If longitud Mod 68 > 0 Then
                            Nolinea = (longitud / 68) + 1

                        Else
                            Nolinea = (longitud / 68)
                        End If
                        tcantidadult = cont
                        For X = 0 To Nolinea - 1
                            If cont > 150 Then
                                vSello(X) = Mid(filader.Cells(1).Value.ToString.Trim, 1 + (X * 68), 68)
                                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, vSello(X).Trim, 130, tcantidadult, 0)
                                tcantidadult = tcantidadult - 10
                                cont = cont - 10
                            Else
                                cb.EndText()
                                DOC.NewPage()
                                cont = 750
                                tcantidadult = 750
                                cb.BeginText()
                                cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                                bf = FontFactory.GetFont("Courier", 12, iTextSharp.text.Font.NORMAL).BaseFont
                                cb.SetFontAndSize(bf, 7)
                                vSello(X) = Mid(filader.Cells(1).Value.ToString.Trim, 1 + (X * 68), 68)
                                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, vSello(X).Trim, 130, tcantidadult, 0)
                                tcantidadult = tcantidadult - 10
                                cont = cont - 10
                            End If

                        Next X
                        Inicio = Inicio + 1
                        cont = cont - 14
                    Else
                        cb.EndText()
                        DOC.NewPage()
                        cont = 750
                        cb.BeginText()
                        cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                        bf = FontFactory.GetFont("Courier", 12, iTextSharp.text.Font.NORMAL).BaseFont
                        cb.SetFontAndSize(bf, 7)
                        cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, filader.Cells(0).Value.ToString(), 40, cont, 0) 'Producto
                        cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, filader.Cells(2).Value.ToString(), 75, cont, 0)
                        cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, filader.Cells(3).Value.ToString(), 455, cont, 0)
                        cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, filader.Cells(4).Value.ToString(), 520, cont, 0)
                        longitud = Len(filader.Cells(1).Value.ToString.Trim)
                        If longitud Mod 68 > 0 Then
                            Nolinea = (longitud / 68) + 1

                        Else
                            Nolinea = (longitud / 68)
                        End If
                        Tunitult = cont
                        For X = 0 To Nolinea - 1
                            If cont > 150 Then
                                vSello(X) = Mid(filader.Cells(1).Value.ToString.Trim, 1 + (X * 68), 68)
                                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, vSello(X).Trim, 130, Tunitult, 0)
                                Tunitult = Tunitult - 10
                                cont = cont - 10
                            Else
                                cb.EndText()
                                DOC.NewPage()
                                cont = 750
                                Tunitult = 750
                                cb.BeginText()
                                cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                                bf = FontFactory.GetFont("Courier", 12, iTextSharp.text.Font.NORMAL).BaseFont
                                cb.SetFontAndSize(bf, 7)
                                vSello(X) = Mid(filader.Cells(1).Value.ToString.Trim, 1 + (X * 68), 68)
                                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, vSello(X).Trim, 130, Tunitult, 0)
                                Tunitult = Tunitult - 10
                                cont = cont - 10
                            End If
                        Next X
                        Inicio = Inicio + 1
                        cont = cont - 14
                    End If


                End If
            Next


            ' Deductions heading strip at the cursor, from cont − 5 to cont + 15, as in the
            ' stamped layout.
            cb.MoveTo(40, cont - 05)
            cb.LineTo(570, cont - 05)
            cb.LineTo(570, cont + 15)
            cb.LineTo(40, cont + 15)
            cb.ClosePathStroke()

            bf = FontFactory.GetFont("Helvetica", 12, iTextSharp.text.Font.BOLD).BaseFont
            cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
            cb.SetFontAndSize(bf, 10)
            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "TIPO", 45, cont, 0) 'CONCEPTOS
            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "CLAVE", 75, cont, 0) 'CONCEPTOS
            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "DEDUCCIONES", 130, cont, 0) 'CONCEPTOS
            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "IMPORTE", 455, cont, 0) 'CONCEPTOS
            cont = cont - 20

            Dim Inicio2 As Integer = 1

            ' Deduction rows print cells 0, 2 and 3 plus the wrapped description, under the same
            ' limits as the perceptions.
            For Each filader2 As DataGridViewRow In frmNomina.dgvDeducciones.Rows
                If filader2.Cells(0).Value <> VariantType.Empty Then
                    If cont > 150 Then
                        bf = FontFactory.GetFont("Courier", 12, iTextSharp.text.Font.NORMAL).BaseFont
                        cb.SetFontAndSize(bf, 7)
                        cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, filader2.Cells(0).Value.ToString(), 40, cont, 0) 'Producto
                        cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, filader2.Cells(2).Value.ToString(), 75, cont, 0)
                        cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, filader2.Cells(3).Value.ToString(), 455, cont, 0)
                        longitud = Len(filader2.Cells(1).Value.ToString.Trim)
                        If longitud Mod 68 > 0 Then
                            Nolinea = (longitud / 68) + 1

                        Else
                            Nolinea = (longitud / 68)
                        End If
                        Tcutagro = cont
                        For X = 0 To Nolinea - 1
                            If cont > 150 Then
                                vSello(X) = Mid(filader2.Cells(1).Value.ToString.Trim, 1 + (X * 68), 68)
                                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, vSello(X).Trim, 130, Tcutagro, 0)
                                Tcutagro = Tcutagro - 10
                                cont = cont - 10
                            Else
                                cb.EndText()
                                DOC.NewPage()
                                cont = 750
                                Tcutagro = 750
                                cb.BeginText()
                                cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                                bf = FontFactory.GetFont("Courier", 12, iTextSharp.text.Font.NORMAL).BaseFont
                                cb.SetFontAndSize(bf, 7)
                                vSello(X) = Mid(filader2.Cells(1).Value.ToString.Trim, 1 + (X * 68), 68)
                                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, vSello(X).Trim, 130, Tcutagro, 0)
                                Tcutagro = Tcutagro - 10
                                cont = cont - 10
                            End If

                        Next
                        Inicio = Inicio + 1
                        cont = cont - 14
                    Else
                        cb.EndText()
                        DOC.NewPage()
                        cont = 750
                        cb.BeginText()
                        cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                        bf = FontFactory.GetFont("Courier", 12, iTextSharp.text.Font.NORMAL).BaseFont
                        cb.SetFontAndSize(bf, 7)
                        cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, filader2.Cells(0).Value.ToString(), 40, cont, 0) 'Producto
                        cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, filader2.Cells(2).Value.ToString(), 75, cont, 0)
                        cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, filader2.Cells(3).Value.ToString(), 455, cont, 0)
                        longitud = Len(filader2.Cells(1).Value.ToString.Trim)
                        If longitud Mod 68 > 0 Then
                            Nolinea = (longitud / 68) + 1

                        Else
                            Nolinea = (longitud / 68)
                        End If
                        Tunitult = cont
                        For X = 0 To Nolinea - 1
                            If cont > 150 Then
                                vSello(X) = Mid(filader2.Cells(1).Value.ToString.Trim, 1 + (X * 68), 68)
                                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, vSello(X).Trim, 130, Tunitult, 0)
                                Tunitult = Tunitult - 10
                                cont = cont - 10
                            Else
                                cb.EndText()
                                DOC.NewPage()
                                cont = 750
                                Tunitult = 750
                                cb.BeginText()
                                cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                                bf = FontFactory.GetFont("Courier", 12, iTextSharp.text.Font.NORMAL).BaseFont
                                cb.SetFontAndSize(bf, 7)
                                vSello(X) = Mid(filader2.Cells(1).Value.ToString.Trim, 1 + (X * 68), 68)
                                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, vSello(X).Trim, 130, Tunitult, 0)
                                Tunitult = Tunitult - 10
                                cont = cont - 10
                            End If
                        Next X
                        Inicio = Inicio + 1
                        cont = cont - 14
                    End If


                End If
            Next
            'COMENTARIOS DEL CLIENTE SECCION 6
            ' ZONA DE TEXTO			
            bf = FontFactory.GetFont("Courier", 12, iTextSharp.text.Font.NORMAL).BaseFont
            cb.SetFontAndSize(bf, 8)

            ' The comment is wrapped at 105 characters from cont − 7, with its own page break for
            ' each line.
            longitud = Len(vComentario.Trim)
            If longitud Mod 105 > 0 Then
                Nolinea = (longitud / 105) + 1
            Else
                Nolinea = (longitud / 105)
            End If
            Dim Zona As Integer
            Zona = cont - 07
            For X = 0 To Nolinea - 1
                If cont > 150 Then
                    vSello(X) = Mid(vComentario.Trim, 1 + (X * 105), 105)
                    cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, vSello(X).Trim, 50, Zona, 0)
                    Zona = Zona - 10
                    cont = cont - 10
                Else
                    cb.EndText()
                    DOC.NewPage()
                    cont = 750
                    Zona = 750
                    cb.BeginText()
                    cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                    cb.SetFontAndSize(bf, 8)
                    vSello(X) = Mid(vComentario, 1 + (X * 105), 105)
                    cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, vSello(X).Trim, 50, Zona, 0)
                    Zona = Zona - 10
                    cont = cont - 10
                End If
            Next

            bf = FontFactory.GetFont("Helvetica", 12, iTextSharp.text.Font.NORMAL).BaseFont
            cb.SetFontAndSize(bf, 8)
            cb.SetColorFill(RGB1)
            ' Same 150-point limit and totals layout as the stamped receipt.
            If cont > 150 Then
                cont = cont - 25


                cb.MoveTo(470, cont - 55)
                cb.LineTo(570, cont - 55)
                cb.LineTo(570, cont)
                cb.LineTo(470, cont)
                cb.ClosePathStroke()

                bf = FontFactory.GetFont("Helvetica", 12, iTextSharp.text.Font.BOLD).BaseFont
                cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                cb.SetFontAndSize(bf, 10)
                ' The amounts come from the same shared totals as the stamped receipt, so a
                ' preview and its stamped PDF show the same figures if the totals did not change
                ' between the two calls.
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, vSubTotal.ToString("C"), 480, cont - 12, 0)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, totalOtrasDeducciones.ToString("C"), 480, cont - 22, 0)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, totalImpuestosRetenidos.ToString("C"), 480, cont - 32, 0)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, (vSubTotal - totalOtrasDeducciones - totalImpuestosRetenidos).ToString("C"), 480, cont - 42, 0)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, (vSubTotal - totalOtrasDeducciones - totalImpuestosRetenidos).ToString("C"), 480, cont - 52, 0)

                cb.SetFontAndSize(bf, 10)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_RIGHT, "Subtotal:", 460, cont - 12, 0)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_RIGHT, "Descuento:", 460, cont - 22, 0)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_RIGHT, "Retenciones:", 460, cont - 32, 0)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_RIGHT, "Total (" & Mid(vMoneda, 1, 3) & "):", 460, cont - 42, 0)
                cb.SetColorFill(iTextSharp.text.BaseColor.RED)
                cb.SetFontAndSize(bf, 10)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_RIGHT, "Neto Recibo:", 460, cont - 52, 0)
                cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                cb.SetFontAndSize(bf, 10)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_RIGHT, "Firma: __________________________", 570, cont - 83, 0)
                cb.SetColorFill(RGB1)
                cb.SetFontAndSize(bf, 6)
                'MONEDA
                Altura = cont
                cb.MoveTo(40, cont - 28)
                cb.LineTo(380, cont - 28)
                cb.LineTo(380, Altura)
                cb.LineTo(40, Altura)
                cb.ClosePathStroke()
                cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, SALDOLETRA, 50, Altura - 10, 0)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "(Tipo de Cambio: " & vTipoCambio & ")", 50, Altura - 20, 0)

                cb.SetFontAndSize(bf, 8)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "FORMA DE PAGO: " & vFormaPago, 50, Altura - 40, 0)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "METODO DE PAGO: " & Microsoft.VisualBasic.Mid(vMetodoPago, 1, 2), 50, Altura - 50, 0)
                ''REGIMEN FISCAL SECCIO 8
                cb.SetColorFill(RGB1)
                ' The band runs from Altura − 69 up to − 57 and the value box top is at Altura −
                ' 72, as in the stamped layout; Altura leaves this branch 72 below the cursor
                ' after its 25-point drop.
                Unitalt = Altura - 32 - 25
                cb.MoveTo(40, Altura - 32 - 12 - 25)
                cb.LineTo(380, Altura - 32 - 12 - 25)
                cb.LineTo(380, Unitalt)
                cb.LineTo(40, Unitalt)
                cb.Fill()
                cb.SetColorFill(iTextSharp.text.BaseColor.WHITE)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Régimen Fiscal", 60, Unitalt - 9, 0)
                Altura = Unitalt - 15
                cb.MoveTo(40, Unitalt - 15 - 18)
                cb.LineTo(380, Unitalt - 15 - 18)
                cb.LineTo(380, Altura)
                cb.LineTo(40, Altura)
                cb.ClosePathStroke()
                cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                cb.SetFontAndSize(bf, 7)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, vRegimenEmisor, 50, Altura - 12, 0)
            Else
                ' New-page totals laid out from 750 as in the stamped receipt; Altura ends at 693.
                cb.EndText()
                DOC.NewPage()
                cont = 750
                cb.BeginText()
                cb.SetFontAndSize(bf, 10)
                cb.SetColorFill(RGB1)
                cb.MoveTo(470, cont - 10 - 55)
                cb.LineTo(570, cont - 10 - 55)
                cb.LineTo(570, cont - 10)
                cb.LineTo(470, cont - 10)
                cb.ClosePathStroke()

                bf = FontFactory.GetFont("Helvetica", 12, iTextSharp.text.Font.BOLD).BaseFont
                cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                cb.SetFontAndSize(bf, 10)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, vSubTotal.ToString("C"), 480, cont - 22, 0)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, totalOtrasDeducciones.ToString("C"), 480, cont - 32, 0)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, totalImpuestosRetenidos.ToString("C"), 480, cont - 42, 0)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, (vSubTotal - totalOtrasDeducciones - totalImpuestosRetenidos).ToString("C"), 480, cont - 52, 0)

                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, (vSubTotal - totalOtrasDeducciones - totalImpuestosRetenidos).ToString("C"), 480, cont - 62, 0)

                cb.SetFontAndSize(bf, 10)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_RIGHT, "Subtotal:", 460, cont - 22, 0)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_RIGHT, "Descuento:", 460, cont - 32, 0)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_RIGHT, "Retenciones:", 460, cont - 42, 0)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_RIGHT, "Total (" & Mid(vMoneda, 1, 3) & "):", 460, cont - 52, 0)
                cb.SetColorFill(iTextSharp.text.BaseColor.RED)
                cb.SetFontAndSize(bf, 10)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_RIGHT, "Neto Recibo:", 460, cont - 62, 0)
                cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                cb.SetFontAndSize(bf, 10)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_RIGHT, "Firma: __________________________", 570, cont - 93, 0)
                cb.SetColorFill(RGB1)
                cb.SetFontAndSize(bf, 6)
                'MONEDA
                Altura = cont - 10
                cb.MoveTo(40, cont - 10 - 28)
                cb.LineTo(380, cont - 10 - 28)
                cb.LineTo(380, Altura)
                cb.LineTo(40, Altura)
                cb.ClosePathStroke()
                cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, SALDOLETRA, 50, Altura - 10, 0)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "(Tipo de Cambio: " & vTipoCambio & ")", 50, Altura - 20, 0)

                cb.SetFontAndSize(bf, 8)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "FORMA DE PAGO: " & vFormaPago, 50, Altura - 35, 0)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "METODO DE PAGO: " & Microsoft.VisualBasic.Mid(vMetodoPago, 1, 2), 50, Altura - 45, 0)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "No. Cuenta: " & vCuenta, 300, Altura - 45, 0)
                ''REGIMEN FISCAL SECCIO 8

                cb.SetColorFill(RGB1)
                Unitalt = Altura - 32
                cb.MoveTo(40, Altura - 32 - 12)
                cb.LineTo(380, Altura - 32 - 12)
                cb.LineTo(380, Unitalt)
                cb.LineTo(40, Unitalt)
                cb.Fill()
                cb.SetColorFill(iTextSharp.text.BaseColor.WHITE)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Régimen Fiscal", 60, Unitalt - 9, 0)
                Altura = Unitalt - 15
                cb.MoveTo(40, Unitalt - 15 - 18)
                cb.LineTo(380, Unitalt - 15 - 18)
                cb.LineTo(380, Altura)
                cb.LineTo(40, Altura)
                cb.ClosePathStroke()
                cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                cb.SetFontAndSize(bf, 7)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, vRegimenEmisor, 50, Altura - 12, 0)

            End If

            'CONTROL DE PDF CONTINUADO
            If Altura > 111 Then

                ' Same 111 threshold as the stamped receipt, but here only the band titles and
                ' certificate labels are drawn, without chain, seal or certificate values.
                cb.SetColorFill(RGB1)
                cb.SetFontAndSize(bf, 8)
                Unitalt = Altura - 24
                cb.MoveTo(40, Altura - 24 - 8)
                cb.LineTo(380, Altura - 24 - 8)
                cb.LineTo(380, Unitalt + 3)
                cb.LineTo(40, Unitalt + 3)
                cb.Fill()
                cb.SetColorFill(iTextSharp.text.BaseColor.WHITE)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Cadena Original del Complemento de Certificación Digital del SAT", 60, Unitalt - 5, 0)
                cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "No. de Serie del Certificado del SAT:  ", 410, Unitalt, 0)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Fecha y Hora de Certificación: ", 410, Unitalt - 30, 0)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "No. de Serie del Certificado del CSD: ", 410, Unitalt - 60, 0)

                cb.SetColorFill(RGB1)
                ' Altura is Unitalt − 37 here, so the empty Sello Digital band spans Unitalt − 51
                ' to Unitalt − 39, two points taller than in the stamped layout.
                Altura = Unitalt - 37
                cb.MoveTo(40, Unitalt - 37 - 14)
                cb.LineTo(380, Unitalt - 37 - 14)
                cb.LineTo(380, Altura - 2)
                cb.LineTo(40, Altura - 2)
                cb.Fill()
                cb.SetColorFill(iTextSharp.text.BaseColor.WHITE)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Sello Digital del CFDI", 60, Altura - 11, 0)

            Else
                ' New-page variant at 750, with the certificate labels at 738, 708 and 678 and the
                ' empty seal band at 699–711.
                cb.EndText()
                DOC.NewPage()
                cb.BeginText()
                cb.SetFontAndSize(bf, 8)
                cb.SetColorFill(RGB1)
                Unitalt = 750
                cb.MoveTo(40, Unitalt - 8)
                cb.LineTo(380, Unitalt - 8)
                cb.LineTo(380, Unitalt + 3)
                cb.LineTo(40, Unitalt + 3)
                cb.Fill()
                cb.SetColorFill(iTextSharp.text.BaseColor.WHITE)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Cadena Original del Complemento de Certificación Digital del SAT", 60, Unitalt - 5, 0)

                cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "No. de Serie del Certificado del SAT:  ", 410, Unitalt - 12, 0)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Fecha y Hora de Certificación: ", 410, Unitalt - 42, 0)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "No. de Serie del Certificado del CSD: ", 410, Unitalt - 72, 0)

                cb.SetColorFill(RGB1)
                Altura = Unitalt - 37 - 12
                cb.MoveTo(40, Unitalt - 39)
                cb.LineTo(380, Unitalt - 39)
                cb.LineTo(380, Altura - 2)
                cb.LineTo(40, Altura - 2)
                cb.Fill()
                cb.SetColorFill(iTextSharp.text.BaseColor.WHITE)
                cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_LEFT, "Sello Digital del CFDI", 60, Unitalt - 37 - 11, 0)
            End If
            ' Same close order as the stamped receipt: text object, flush, document, then stream.
            cb.EndText()
            wri.Flush()
            DOC.Close() 'Cerramos el documento
            flujo.Close()
        Catch ex As Exception
            ' Errors are rethrown with the same prefix, so they reach the caller of
            ' GenereArchivosNomina.
            Throw New Exception("Error al generar archivo PDF (" & ex.Message & ")")
        Finally
            cb = Nothing
            wri = Nothing
            DOC = Nothing
        End Try

        ' The preview opens only after a successful write.
        abrirDocumento(vArchivoXml.Replace(".xml", "VistaPrevia.pdf"))
    End Sub


    ''' <summary>
    ''' Spells a non-negative whole number in uppercase Spanish by recursion. Select Case tests its
    ''' cases in order, so exact words for 0–15, 20, the tens, 100, the irregular hundreds, 1,000,
    ''' 1,000,000 and 1,000,000,000,000 are checked before the range cases that split the number and
    ''' recurse on the parts. Example: 1,234 gives "MIL " + 234, and 234 gives "DOSCIENTOS" + " " +
    ''' "TREINTA Y CUATRO".
    ''' </summary>
    Private Function CantidadLetra(ByVal value As Double) As String
        Select Case value
            Case 0
                Return "CERO"
            Case 1
                ' One is UN, so 21 reads VEINTIUN and 21,000 reads VEINTIUN MIL.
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
            ' 16–19 reach this case because 0–15 matched above: 17 gives DIECI + SIETE.
            Case Is < 20
                Return "DIECI" & CantidadLetra(value - 10)
            Case 20
                Return "VEINTE"
            ' 21–29 join VEINTI with the units: 25 gives VEINTICINCO.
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
                ' \ is integer division, so 45 gives 40, spelled CUARENTA, then " Y ", then 45 Mod
                ' 10 = 5, spelled CINCO.
                Return CantidadLetra(Int(value \ 10) * 10) & " Y " & CantidadLetra(value Mod 10)
            Case 100
                Return "CIEN"
            Case Is < 200
                Return "CIENTO " & CantidadLetra(value - 100)
            Case 200, 300, 400, 600, 800
                ' These hundreds join the digit's word with CIENTOS: 300 gives TRES + CIENTOS =
                ' TRESCIENTOS. 500, 700 and 900 are irregular and have their own cases.
                Return CantidadLetra(Int(value \ 100)) & "CIENTOS"
            Case 500
                Return "QUINIENTOS"
            Case 700
                Return "SETECIENTOS"
            Case 900
                Return "NOVECIENTOS"
            Case Is < 1000
                ' Other hundreds split into the round hundred and the rest: 250 gives DOSCIENTOS
                ' CINCUENTA.
                Return CantidadLetra(Int(value \ 100) * 100) & " " & CantidadLetra(value Mod 100)
            Case 1000
                Return "MIL"
            Case Is < 2000
                Return "MIL " & CantidadLetra(value Mod 1000)
            Case Is < 1000000
                ' Thousands from 2,000: the thousands part is spelled and followed by MIL, and a
                ' non-zero remainder is appended, so 2,500 gives DOS MIL QUINIENTOS. Assigning to
                ' the function name sets the return value without leaving the Select.
                CantidadLetra = CantidadLetra(Int(value \ 1000)) & " MIL"
                If value Mod 1000 Then
                    CantidadLetra = CantidadLetra & " " & CantidadLetra(value Mod 1000)
                End If
            Case 1000000
                Return "UN MILLON"
            Case Is < 2000000
                Return "UN MILLON " & CantidadLetra(value Mod 1000000)
            Case Is < 1000000000000.0#
                ' Millions from 2,000,000 split with / and Int instead of \, keeping the
                ' arithmetic in Double: 3,000,500 gives TRES MILLONES followed by the spelled
                ' remainder of 500.
                CantidadLetra = CantidadLetra(Int(value / 1000000)) & " MILLONES "
                If (value - Int(value / 1000000) * 1000000) Then
                    CantidadLetra = CantidadLetra & " " & CantidadLetra(value - Int(value / 1000000) * 1000000)
                End If
            Case 1000000000000.0#
                Return "UN BILLON"
            ' Up to 1,999,999,999,999, UN BILLON precedes the remainder, and larger values fall to
            ' Case Else. PrecioLetra passes an Int32, so values coming from there stay below
            ' 2,147,483,648 and never reach the billion cases.
            Case Is < 2000000000000.0#
                Return "UN BILLON " & CantidadLetra(value - Int(value / 1000000000000.0#) * 1000000000000.0#)
            Case Else
                CantidadLetra = CantidadLetra(Int(value / 1000000000000.0#)) & " BILLONES"
                If (value - Int(value / 1000000000000.0#) * 1000000000000.0#) Then
                    CantidadLetra = CantidadLetra & " " & CantidadLetra(value - Int(value / 1000000000000.0#) * 1000000000000.0#)
                End If
        End Select
    End Function

    ''' <summary>
    ''' Builds the amount-in-words line printed in the totals area. The whole part is spelled by
    ''' CantidadLetra, the cents are truncated to two digits, and the currency wording depends on
    ''' the first three characters of vMoneda. Example with MXN: 1,234.56 gives MIL DOSCIENTOS
    ''' TREINTA Y CUATRO PESOS 56/100 M.N.
    ''' </summary>
    Private Function PrecioLetra(ByVal value As Decimal) As String
        Dim Num As Integer
        Dim Dec As Decimal
        Dim Letra As String
        Dim Decimales As String
        Dim vLeyenda As String
        ' Convert.ToInt32 throws OverflowException above Int32.MaxValue, so totals beyond about
        ' 2.1 billion cannot be spelled.
        Num = Convert.ToInt32(Math.Truncate(value))
        ' Dec is the fractional part of the Decimal; for example, 1,234.56 − 1,234 = 0.56.
        Dec = value - Num
        Letra = CantidadLetra(Num)
        ' Cents are truncated, not rounded: 10.999 gives 99, and 10.05 gives 5, which the next
        ' line pads to 05.
        Decimales = Convert.ToInt32(Math.Truncate(Dec * 100))
        If Decimales.Length = 1 Then Decimales = "0" & Decimales
        If Mid(vMoneda, 1, 3) = "MXN" Then
            vLeyenda = Letra & " PESOS " & Decimales & "/100 M.N."
        ElseIf Mid(vMoneda, 1, 3) = "USD" Then
            vLeyenda = Letra & " DOLARES " & Decimales & "/100 USD"
        ElseIf Mid(vMoneda, 1, 3) = "EUR" Then
            vLeyenda = Letra & " EUROS " & Decimales & "/100 EUR"
        Else
            ' Any other currency code gets a generic wording without a currency name.
            vLeyenda = Letra & "    " & Decimales & "/100 M. ."
        End If
        Return vLeyenda
    End Function

    ''' <summary>
    ''' Inserts one row for the stamped receipt into FACTURACION with ESTADO 'ACTIVA', passing the
    ''' values as parameters read from the form, the shared totals and the stamp results. Failures
    ''' are shown in a message box and logged, not rethrown, and Finally closes the connection
    ''' whenever it reached the Open state.
    ''' </summary>
    Public Sub guardarNomina(ByVal vArchivoXml As String, ByVal vRuta As String)
        Dim cn As New MySqlConnection
        Dim cm As New MySqlCommand
        Dim fecha As String

        ' The date is stored as a dd/MM/yyyy string; in a .NET custom format the / becomes the
        ' current culture's date separator.
        fecha = Format(Now, "dd/MM/yyyy")
        Try
            cn.ConnectionString = strconexion
            cn.Open()
            cm.Connection = cn
            '_______________________________________________________________________________________
            cm.CommandText = "INSERT INTO FACTURACION (CLIENTE,RFC,FACTURA,ESTADO,UUDI,FECHA,NOCSD,COMENTARIO," & _
                "SUBTOTAL,IVA,IEPS,IVA_RET,ISR_RET,TOTAL,MONEDA,TIPOCAMBIO,DIASCREDITO,FEC_VENCIMIENTO,DESCUENTO,FAMILIA, METODO_PAGO, PERSONA)" & _
                "VALUES(@cliente,@rfc,@factura,'ACTIVA',@uudi,@fecha,@nocsd,@comentario," & _
                "@subtotal,@iva,@ieps,@ivaRet,@isrRet,@total,@moneda,@tipoCambio,'','',@descuento,'',@metodoPago,'')"
            ' Several columns get literal values in the SQL itself (ESTADO, DIASCREDITO,
            ' FEC_VENCIMIENTO, FAMILIA, PERSONA), so only the named parameters vary from one
            ' receipt to the next.
            cm.Parameters.AddWithValue("@cliente", frmNomina.cboNombreReceptor.Text)
            cm.Parameters.AddWithValue("@rfc", frmNomina.txtRfc.Text)
            ' The invoice key is the file name passed in with .xml removed, the same base name the
            ' XML and the stamped PDF share.
            cm.Parameters.AddWithValue("@factura", vArchivoXml.Replace(".xml", ""))
            ' foliFiscal and noCertificado are read from shared state; within this module,
            ' guardarNomina is called only after timbrar has run without setting bolError.
            cm.Parameters.AddWithValue("@uudi", foliFiscal)
            cm.Parameters.AddWithValue("@fecha", fecha)
            cm.Parameters.AddWithValue("@nocsd", noCertificado)
            cm.Parameters.AddWithValue("@comentario", frmNomina.txtComentario.Text)
            ' Amounts are passed as text: subtotal and total as currency strings in the current
            ' culture's format, and the tax fields through CStr. vIVA, vIEPS and vIVARetenido are
            ' the zeros asignar_valores_Nomina set.
            cm.Parameters.AddWithValue("@subtotal", vSubTotal.ToString("C"))
            cm.Parameters.AddWithValue("@iva", CStr(vIVA))
            cm.Parameters.AddWithValue("@ieps", CStr(vIEPS))
            cm.Parameters.AddWithValue("@ivaRet", CStr(vIVARetenido))
            ' The ISR withheld from the employee, and the net pay as the total.
            cm.Parameters.AddWithValue("@isrRet", CStr(totalImpuestosRetenidos))
            cm.Parameters.AddWithValue("@total", vTotal.ToString("C"))
            cm.Parameters.AddWithValue("@moneda", frmNomina.cboMoneda.Text)
            cm.Parameters.AddWithValue("@tipoCambio", frmNomina.cboTipoCambio.Text)
            cm.Parameters.AddWithValue("@descuento", CStr(totalOtrasDeducciones))
            cm.Parameters.AddWithValue("@metodoPago", frmNomina.cboMetodoPago.Text)


            cm.ExecuteNonQuery()

            strProceso = "Factura en Sistema con estado: ACTIVA "
            agregar_proceso()

        Catch ex As Exception
            ' A failed insert is reported twice, in a message box and in the process log, and the
            ' caller carries on.
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
            strProceso = "Error al Guardar Factura: " & ex.Message
            agregar_proceso()
        Finally
            ' Closing only an open connection covers the case where Open itself threw.
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Page-event handler that iText calls as each page ends, including the pages added by NewPage
    ''' in the layout loops, so every page of both receipts gets the same two-line footer.
    ''' </summary>
    Public Class itsEventsNomina
        Inherits PdfPageEventHelper
        ''' <summary>
        ''' Writes on DirectContent in a text object of its own, begun and ended here, separate from
        ''' the one the layout routines open and close around each page break.
        ''' </summary>
        Public Overrides Sub OnEndPage(ByVal writer As PdfWriter, ByVal document As Document)
            Dim cb As PdfContentByte = writer.DirectContent ' cb es el objeto por medio del cual se va 'a colocar las coordenadas donde va hacer escrita la informacion del 'PDF. 
            cb.BeginText() ' para inicar la escritura. 
            Dim bf As BaseFont

            'CADENAS ORIGINALES
            bf = FontFactory.GetFont("Helvetica", 12, iTextSharp.text.Font.BOLD).BaseFont
            cb.SetFontAndSize(bf, 7)
            cb.SetColorFill(iTextSharp.text.BaseColor.BLACK)
            ' The footer is centered on x 300. Rows and the totals start above y 150, which keeps
            ' them clear of it.
            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_CENTER, "Este documento es una representación impresa de un CFDI, Ver. del comprobante: 3.2, Ver. del complemento 1.2", 300, 19, 0)
            bf = FontFactory.GetFont("Helvetica", 12, iTextSharp.text.Font.NORMAL).BaseFont
            cb.SetFontAndSize(bf, 6)
            ' The second footer line is 6-point regular Helvetica, 9 points below the first.
            cb.ShowTextAligned(iTextSharp.text.pdf.PdfContentByte.ALIGN_CENTER, "EL REGISTRO DE ESTE DOCUMENTO PUEDE SE VERIFICADO EN LA PAGINA DE INTENET DEL SAT http://sat.gob.mx", 300, 10, 0)
            cb.EndText()
        End Sub
    End Class


End Module
