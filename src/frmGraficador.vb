' Builds invoice reports from the FACTURACION table for one month and year, then shows them on a
' chart and writes them to a PDF. Choosing a report type fills cboDatos with values to filter on.
' Choosing a value, or pressing btnBuscar for the comment search, runs a parameterised query whose
' rows fill dgvOp and dtDatos and set bolGraficar. Opening the second tab calls graficar, which
' adds a series holding the grid's row count and stores its name in strSeries. GeneraPDF walks
' dtTotal and strSeries together up to contTablas and finishes with the chart image.
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.IO

Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html

Imports System.Windows.Forms.DataVisualization.Charting

Public Class frmGraficador
    ''' <summary>
    ''' cargarDatos and buscarDatos set this flag and graficar clears it, so each query adds at most
    ''' one series to the chart.
    ''' </summary>
    Private bolGraficar As Boolean = False

    ''' <summary>
    ''' Queries FACTURACION for the chosen report type, matching one column exactly against
    ''' cboDatos.Text: CLIENTE for index 0, ESTADO for 1, RFC for 2, FAMILIA for 3 and METODO_PAGO
    ''' for 5. Index 4 has no branch here, because its rows come from buscarDatos. Any error is
    ''' shown in a message box, and the Finally block still closes the connection.
    ''' </summary>
    Public Sub cargarDatos()
        Dim micon As New MySqlConnection
        Dim micommand As New MySqlCommand
        Dim miadapater As New MySqlDataAdapter
        Dim mds As New DataSet
        Dim strQuery As String = ""
        Try
            micon.ConnectionString = strconexion
            micon.Open()

            ' If the report type or the value is empty, no query runs and the grid and bolGraficar
            ' stay as they were.
            If cboDatos.Text <> "" And cboTipoReporte.Text <> "" Then

                If cboTipoReporte.SelectedIndex = 0 Then 'CLIENTES
                    Dim mds2 As New DataSet
                    strQuery = "SELECT  ID,CLIENTE,RFC,FACTURA,ESTADO,UUDI,FECHA,SUBTOTAL,IVA,TOTAL,MONEDA,TIPOCAMBIO,DIASCREDITO,FEC_VENCIMIENTO,FEC_CANCELACION,FAMILIA,METODO_PAGO,PERSONA" & " FROM FACTURACION WHERE CLIENTE = @dato  AND FECHA LIKE CONCAT('%', @fecha, '%') "
                    miadapater.SelectCommand = New MySqlCommand(strQuery, micon)
                    miadapater.SelectCommand.Parameters.AddWithValue("@dato", cboDatos.Text)
                    ' The parameter is the two-digit month and year joined by a slash. March 2015
                    ' gives "03/2015", and the LIKE keeps rows whose FECHA text contains that piece
                    ' anywhere.
                    miadapater.SelectCommand.Parameters.AddWithValue("@fecha", Format(cboMes.SelectedIndex + 1, "00") & "/" & cboAño.Text.Trim)
                    miadapater.Fill(mds2)
                    ' dtDatos refers to the same DataTable the grid is bound to, not a copy.
                    ' Sorting its DefaultView by ID orders the grid rows without reordering the
                    ' table itself.
                    Dim dtsource As DataTable = mds2.Tables(0)
                    dtDatos = mds2.Tables(0)
                    dtsource.DefaultView.Sort = ("ID")
                    dgvOp.DataSource = dtsource
                ElseIf cboTipoReporte.SelectedIndex = 1 Then 'ESTADO FACTURA
                    Dim mds2 As New DataSet
                    strQuery = "SELECT  ID,CLIENTE,RFC,FACTURA,ESTADO,UUDI,FECHA,SUBTOTAL,IVA,TOTAL,MONEDA,TIPOCAMBIO,DIASCREDITO,FEC_VENCIMIENTO,FEC_CANCELACION,FAMILIA,METODO_PAGO,PERSONA" & " FROM FACTURACION WHERE ESTADO = @dato  AND FECHA LIKE CONCAT('%', @fecha, '%') "
                    miadapater.SelectCommand = New MySqlCommand(strQuery, micon)
                    miadapater.SelectCommand.Parameters.AddWithValue("@dato", cboDatos.Text)
                    miadapater.SelectCommand.Parameters.AddWithValue("@fecha", Format(cboMes.SelectedIndex + 1, "00") & "/" & cboAño.Text.Trim)
                    miadapater.Fill(mds2)
                    Dim dtsource As DataTable = mds2.Tables(0)
                    dtDatos = mds2.Tables(0)
                    dtsource.DefaultView.Sort = ("ID")
                    dgvOp.DataSource = dtsource
                ElseIf cboTipoReporte.SelectedIndex = 2 Then 'EMISOR
                    Dim mds2 As New DataSet
                    strQuery = "SELECT  ID,CLIENTE,RFC,FACTURA,ESTADO,UUDI,FECHA,SUBTOTAL,IVA,TOTAL,MONEDA,TIPOCAMBIO,DIASCREDITO,FEC_VENCIMIENTO,FEC_CANCELACION,FAMILIA, METODO_PAGO,PERSONA" & " FROM FACTURACION WHERE RFC = @dato  AND FECHA LIKE CONCAT('%', @fecha, '%') "
                    miadapater.SelectCommand = New MySqlCommand(strQuery, micon)
                    miadapater.SelectCommand.Parameters.AddWithValue("@dato", cboDatos.Text)
                    miadapater.SelectCommand.Parameters.AddWithValue("@fecha", Format(cboMes.SelectedIndex + 1, "00") & "/" & cboAño.Text.Trim)
                    miadapater.Fill(mds2)
                    Dim dtsource As DataTable = mds2.Tables(0)
                    dtDatos = mds2.Tables(0)
                    dtsource.DefaultView.Sort = ("ID")
                    dgvOp.DataSource = dtsource
                ElseIf cboTipoReporte.SelectedIndex = 3 Then 'FAMILIA
                    Dim mds2 As New DataSet
                    strQuery = "SELECT  ID,CLIENTE,RFC,FACTURA,ESTADO,UUDI,FECHA,SUBTOTAL,IVA,TOTAL,MONEDA,TIPOCAMBIO,DIASCREDITO,FEC_VENCIMIENTO,FEC_CANCELACION,FAMILIA,METODO_PAGO,PERSONA" & " FROM FACTURACION WHERE FAMILIA = @dato  AND FECHA LIKE CONCAT('%', @fecha, '%') "
                    miadapater.SelectCommand = New MySqlCommand(strQuery, micon)
                    miadapater.SelectCommand.Parameters.AddWithValue("@dato", cboDatos.Text)
                    miadapater.SelectCommand.Parameters.AddWithValue("@fecha", Format(cboMes.SelectedIndex + 1, "00") & "/" & cboAño.Text.Trim)
                    miadapater.Fill(mds2)
                    Dim dtsource As DataTable = mds2.Tables(0)
                    dtDatos = mds2.Tables(0)
                    dtsource.DefaultView.Sort = ("ID")
                    dgvOp.DataSource = dtsource
                ElseIf cboTipoReporte.SelectedIndex = 5 Then 'METODO DE PAGO
                    Dim mds2 As New DataSet
                    ' METODO_PAGO is compared with the whole combo text, code and description
                    ' together, such as "01 Efectivo".
                    strQuery = "SELECT  ID,CLIENTE,RFC,FACTURA,ESTADO,UUDI,FECHA,SUBTOTAL,IVA,TOTAL,MONEDA,TIPOCAMBIO,DIASCREDITO,FEC_VENCIMIENTO,FEC_CANCELACION,FAMILIA,METODO_PAGO,PERSONA" & " FROM FACTURACION WHERE METODO_PAGO = @dato  AND FECHA LIKE CONCAT('%', @fecha, '%') "
                    miadapater.SelectCommand = New MySqlCommand(strQuery, micon)
                    miadapater.SelectCommand.Parameters.AddWithValue("@dato", cboDatos.Text)
                    miadapater.SelectCommand.Parameters.AddWithValue("@fecha", Format(cboMes.SelectedIndex + 1, "00") & "/" & cboAño.Text.Trim)
                    miadapater.Fill(mds2)
                    Dim dtsource As DataTable = mds2.Tables(0)
                    dtDatos = mds2.Tables(0)
                    dtsource.DefaultView.Sort = ("ID")
                    dgvOp.DataSource = dtsource
                End If

                ' Set whenever both combo texts are non-empty, whichever branch ran, so the next
                ' graficar call plots the grid's current row count.
                bolGraficar = True
            Else

            End If

        Catch ex As Exception
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
        Finally
            If micon.State = ConnectionState.Open Then
                micon.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Refills cboDatos with the values the chosen type filters on. These are distinct NOMBRE from
    ''' CUENTAS for clients, a fixed pair of states, distinct RFCEMISOR from EMISORES, distinct
    ''' FAMILIA from CUENTAS, or a fixed list of payment methods. Index 4 switches input to
    ''' txtBuscar and btnBuscar instead. An index of -1, set by the month and year handlers, matches
    ''' no branch and changes nothing.
    ''' </summary>
    Private Sub cboTipoReporte_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboTipoReporte.SelectedIndexChanged
        If cboTipoReporte.SelectedIndex = 0 Then 'CLIENTES
            ' The binding is removed first because ComboBox.Items can't be cleared or added to
            ' while DataSource is set.
            cboDatos.DataSource = Nothing
            cboDatos.Items.Clear()
            Dim micon As New MySqlConnection
            Dim micommand As New MySqlCommand
            Dim miadapater As New MySqlDataAdapter
            Dim dt As New DataTable
            Dim mds As New DataSet
            Try
                micon.ConnectionString = strconexion
                micon.Open()
                Dim strQuery As String = "SELECT DISTINCT NOMBRE FROM CUENTAS ORDER BY NOMBRE asc"
                miadapater.SelectCommand = New MySqlCommand(strQuery, micon)
                miadapater.Fill(mds)

                ' A filled column's caption defaults to its name, so the combo displays the NOMBRE
                ' values.
                cboDatos.DisplayMember = mds.Tables(0).Columns(0).Caption.ToString
                ' Binding selects the first row and raises cboDatos.SelectedIndexChanged, so
                ' cargarDatos runs at once for the first value in the list.
                cboDatos.DataSource = mds.Tables(0)

                txtBuscar.Enabled = False
                cboDatos.Enabled = True
                btnBuscar.Enabled = False

            Catch ex As Exception
                MsgBox("Error" & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
            Finally
                If micon.State = ConnectionState.Open Then
                    micon.Close()
                End If
            End Try
        ElseIf cboTipoReporte.SelectedIndex = 1 Then 'ESTADO FACTURAS
            cboDatos.DataSource = Nothing
            cboDatos.Items.Clear()

            txtBuscar.Enabled = False
            cboDatos.Enabled = True
            btnBuscar.Enabled = False

            ' Adding items selects none of them, so unlike the bound branches no query runs until
            ' the user picks a state.
            cboDatos.Items.Add("ACTIVA")
            cboDatos.Items.Add("CANCELADO")

        ElseIf cboTipoReporte.SelectedIndex = 2 Then 'EMISOR
            cboDatos.DataSource = Nothing
            cboDatos.Items.Clear()
            Dim micon As New MySqlConnection
            Dim micommand As New MySqlCommand
            Dim miadapater As New MySqlDataAdapter
            Dim dt As New DataTable
            Dim mds As New DataSet
            Try
                micon.ConnectionString = strconexion
                micon.Open()
                Dim strQuery As String = "SELECT DISTINCT RFCEMISOR FROM EMISORES ORDER BY RFCEMISOR asc"
                miadapater.SelectCommand = New MySqlCommand(strQuery, micon)
                miadapater.Fill(mds)

                cboDatos.DisplayMember = mds.Tables(0).Columns(0).Caption.ToString
                cboDatos.DataSource = mds.Tables(0)
                txtBuscar.Enabled = False
                cboDatos.Enabled = True
                btnBuscar.Enabled = False

            Catch ex As Exception
                MsgBox("Error" & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
            Finally
                If micon.State = ConnectionState.Open Then
                    micon.Close()
                End If
            End Try
        ElseIf cboTipoReporte.SelectedIndex = 3 Then
            cboDatos.DataSource = Nothing
            cboDatos.Items.Clear()
            Dim micon As New MySqlConnection
            Dim micommand As New MySqlCommand
            Dim miadapater As New MySqlDataAdapter
            Dim dt As New DataTable
            Dim mds As New DataSet
            Try
                micon.ConnectionString = strconexion
                micon.Open()
                Dim strQuery As String = "SELECT DISTINCT FAMILIA FROM CUENTAS ORDER BY FAMILIA asc"
                miadapater.SelectCommand = New MySqlCommand(strQuery, micon)
                miadapater.Fill(mds)

                cboDatos.DisplayMember = mds.Tables(0).Columns(0).Caption.ToString
                cboDatos.DataSource = mds.Tables(0)
                txtBuscar.Enabled = False
                cboDatos.Enabled = True
                btnBuscar.Enabled = False

            Catch ex As Exception
                MsgBox("Error" & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
            Finally
                If micon.State = ConnectionState.Open Then
                    micon.Close()
                End If
            End Try

        ElseIf cboTipoReporte.SelectedIndex = 4 Then

            ' cboDatos keeps whatever list it had but is disabled, and the comment search reads
            ' txtBuscar instead.
            txtBuscar.Enabled = True
            cboDatos.Enabled = False
            btnBuscar.Enabled = True

        ElseIf cboTipoReporte.SelectedIndex = 5 Then 'METODO DE PAGO
            cboDatos.DataSource = Nothing
            cboDatos.Items.Clear()

            txtBuscar.Enabled = False
            cboDatos.Enabled = True
            btnBuscar.Enabled = False

            ' Each entry is passed unchanged to the METODO_PAGO comparison in cargarDatos, so
            ' these texts must match the stored values exactly.
            cboDatos.Items.Add("01 Efectivo")
            cboDatos.Items.Add("02 Cheque nominativo")
            cboDatos.Items.Add("03 Transferencia electronica de fondos")
            cboDatos.Items.Add("04 Tarjeta de Crédito")
            cboDatos.Items.Add("05 Monedero electrónico")
            cboDatos.Items.Add("06 Dinero electrónico")
            cboDatos.Items.Add("08 Vales de despensa")
            cboDatos.Items.Add("28 Tarjeta de débito")
            cboDatos.Items.Add("29 Tarjeta de servicio")
            cboDatos.Items.Add("99 Otros")

        Else
        End If
    End Sub

    ''' <summary>
    ''' Adds one chart series per finished query, then clears bolGraficar, so coming back to the
    ''' chart tab without a new query adds nothing. The series has one point at X "Total" whose
    ''' value and label are dgvOp.RowCount; a grid of 12 rows gives a bar labelled "12". The series
    ''' name is also stored in strSeries at position contTablas, where GeneraPDF reads it as a table
    ''' title.
    ''' </summary>
    Public Sub graficar()
        Try
            If bolGraficar Then
                If cboTipoReporte.Text <> "COMENTARIO" Then
                    ' The name is built from type, value and month; the year is not part of it.
                    ' Repeating a query gives the same name, the chart rejects a duplicate series
                    ' name, and the exception appears as an Aviso message.
                    chrOp.Series.Add("REPORTE " & cboTipoReporte.Text & " - " & cboDatos.Text & " - " & cboMes.Text)
                    Dim nombreserie As String = "REPORTE " & cboTipoReporte.Text & " - " & cboDatos.Text & " - " & cboMes.Text
                    strSeries(contTablas) = nombreserie
                    Dim total As String = dgvOp.RowCount.ToString
                    chrOp.Series(nombreserie).Points.AddXY("Total", total)
                    chrOp.Series(nombreserie).Points.Last.Label = total
                Else
                    ' The COMENTARIO report has no cboDatos value, so its series is named after
                    ' the search text instead.
                    chrOp.Series.Add("REPORTE " & cboTipoReporte.Text & " - " & txtBuscar.Text & " - " & cboMes.Text)
                    Dim nombreserie As String = "REPORTE " & cboTipoReporte.Text & " - " & txtBuscar.Text & " - " & cboMes.Text
                    strSeries(contTablas) = nombreserie
                    Dim total As String = dgvOp.RowCount.ToString
                    chrOp.Series(nombreserie).Points.AddXY("Total", total)
                    chrOp.Series(nombreserie).Points.Last.Label = total
                End If
                bolGraficar = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Aviso")
        End Try
    End Sub

    ''' <summary>
    ''' Writes every stored result table into a new Letter-size PDF under the Reportes folder, puts
    ''' the chart on a final page, then opens the file. The file name carries the current day and
    ''' time down to the second in ddMMyyyy_HHmmss form. Errors during writing are rethrown inside a
    ''' new exception, so abrirDocumento is reached only after a successful write.
    ''' </summary>
    Sub GeneraPDF()
        ' Margins are 30 points left, 30 right, 100 top and 30 bottom. On a 792-point-high Letter
        ' page the body starts at 692, below the header that itsEvents draws between 710 and 767.
        Dim documentoPDF As Document = New Document(PageSize.LETTER, 30, 30, 100, 30)
        Dim writer As PdfWriter
        Dim cb As PdfContentByte
        Dim fs As FileStream
        Dim baseFont As BaseFont

        Dim archivoPDF As String = str.Trim & "\TALVEBEX\Reportes\reporte" & Format(Now, "ddMMyyyy_HHmmss") & ".pdf"
        ' This runs outside the Try, after the Reportes folder is made when missing.
        Directory.CreateDirectory(str.Trim & "\TALVEBEX\Reportes")
        fs = File.Create(str.Trim & "\TALVEBEX\Reportes\reporte" & Format(Now, "ddMMyyyy_HHmmss") & ".pdf")
        fs.Close()

        Try
            ' FileMode.Create replaces any file already at archivoPDF.
            Dim flujo As New FileStream(archivoPDF, FileMode.Create, FileAccess.Write, FileShare.None)
            ' The page event is set before Open so that the first page also gets the header.
            writer = PdfWriter.GetInstance(documentoPDF, flujo)
            Dim events As New itsEvents()
            writer.PageEvent = events
            documentoPDF.Open()

            Dim iTabla As Integer = 0
            ' Walks indexes 0 to contTablas - 1, pairing dtTotal(i) with strSeries(i); with
            ' contTablas = 0 the loop body never runs.
            While iTabla <= (contTablas - 1)
                ' Each table is bound to dgvOp so the PDF reuses the grid's columns, headers and
                ' cell values. After the loop the grid shows the last table.
                dgvOp.DataSource = dtTotal(iTabla)

                If dgvOp.ColumnCount Then
                    ' One PDF column per grid column. Header cells are added first, so the cells
                    ' fill the table row by row in grid order.
                    Dim datagrid As New PdfPTable(dgvOp.ColumnCount)

                    datagrid.DefaultCell.Padding = 1
                    datagrid.WidthPercentage = 100
                    datagrid.HorizontalAlignment = Element.ALIGN_CENTER
                    datagrid.DefaultCell.BorderWidth = 1

                    Dim cellencabezado As PdfPCell
                    'Datagrid columns
                    baseFont = FontFactory.GetFont(FontFactory.HELVETICA, 12, iTextSharp.text.Font.ITALIC).BaseFont
                    For Each column As DataGridViewColumn In dgvOp.Columns
                        cellencabezado = New PdfPCell(New Phrase(column.HeaderText, New iTextSharp.text.Font(baseFont, 6)))
                        cellencabezado.BackgroundColor = New BaseColor(240, 240, 240)
                        datagrid.AddCell(cellencabezado)
                    Next


                    ' Values use 5-point Helvetica, while headers use 6-point italic Helvetica on
                    ' a light grey background.
                    baseFont = FontFactory.GetFont(FontFactory.HELVETICA, 12, iTextSharp.text.Font.NORMAL).BaseFont
                    'datagridview values
                    For Each row As DataGridViewRow In dgvOp.Rows
                        For Each cell As DataGridViewCell In row.Cells
                            Dim celltexto As New PdfPCell(New Phrase(cell.Value.ToString(), New iTextSharp.text.Font(baseFont, 5)))
                            datagrid.AddCell(celltexto)

                        Next
                    Next

                    ' Titulo
                    Dim titulodoc As Paragraph = New Paragraph(strSeries(iTabla))
                    documentoPDF.Add(titulodoc)

                    ' Cuerpo del documento
                    documentoPDF.Add(datagrid)


                Else
                    MsgBox("No se encontraron Registros", MsgBoxStyle.Information, "Aviso")
                End If

                iTabla += 1

                ' A blank paragraph separates consecutive tables but is not added after the last
                ' one.
                If iTabla < contTablas Then
                    Dim linea As Paragraph = New Paragraph(vbNewLine)
                    documentoPDF.Add(linea)
                End If

            End While

            ' Nueva Pagina
            documentoPDF.NewPage()

            ' The chart is rendered to PNG in memory and embedded at 60% scale on the page that
            ' NewPage started.
            Dim bm As MemoryStream = New MemoryStream()
            chrOp.SaveImage(bm, System.Drawing.Imaging.ImageFormat.Png)

            Dim logo As iTextSharp.text.Image
            logo = iTextSharp.text.Image.GetInstance(bm.GetBuffer())
            logo.ScalePercent(60)

            logo.Alignment = iTextSharp.text.Image.MIDDLE_ALIGN
            documentoPDF.Add(logo)

            ' The document is closed, which completes the PDF, before the underlying file stream
            ' is closed.
            writer.Flush()
            documentoPDF.Close()
            flujo.Close()
        Catch ex As Exception
            Throw New Exception("Error al generar archivo PDF (" & ex.Message & ")")
        Finally
            cb = Nothing
            writer = Nothing
            documentoPDF = Nothing
        End Try

        abrirDocumento(archivoPDF)
    End Sub

    ''' <summary>
    ''' Page event that stamps each new page with the word Reportes in 18-point Helvetica at (300,
    ''' 735) and a resource logo at (50, 710), stretched to 200 by 57 points. Positions are measured
    ''' in points from the bottom-left corner, so both sit inside the 100-point top margin that
    ''' GeneraPDF reserves.
    ''' </summary>
    Public Class itsEvents
        Inherits PdfPageEventHelper
        Public Sub New()
        End Sub

        Public Overrides Sub OnStartPage(ByVal writer As PdfWriter, ByVal document As Document)
            Dim cb As PdfContentByte = writer.DirectContent
            cb.BeginText()

            Dim f2 As BaseFont = FontFactory.GetFont(FontFactory.HELVETICA, 12, iTextSharp.text.Font.NORMAL).BaseFont
            cb.SetFontAndSize(f2, 18)   ' Tamaño de fuente
            cb.SetColorFill(BaseColor.BLACK)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Reportes", 300, 735, 0)

            cb.EndText()

            'Add image
            Dim logo As iTextSharp.text.Image
            ' The resource bitmap goes through imagenPdf as PNG. Its absolute position keeps
            ' document.Add from placing it in the text flow.
            logo = imagenPdf(My.Resources.talvebexNombre, System.Drawing.Imaging.ImageFormat.Png)
            logo.SetAbsolutePosition(50, 710)
            logo.ScaleAbsoluteWidth(200)
            logo.ScaleAbsoluteHeight(57)
            document.Add(logo)
        End Sub

    End Class

    ''' <summary>
    ''' Enables the four frmMdi buttons that the Disposed handler disables again. Fills cboAño with
    ''' every year from 2010 to the current one.
    ''' </summary>
    Private Sub frmGraficador_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        contTablas = 0

        frmMdi.btnGraficar.Enabled = True
        frmMdi.btnImprimir.Enabled = True
        frmMdi.btnBuscarDatos.Enabled = True
        frmMdi.btnGenerarXls.Enabled = True

        Dim fechaActual As Integer = Now.Year
        For i = 2010 To fechaActual
            cboAño.Items.Add(i)
        Next
        ' Selecting month 01 and the year raises their change handlers, which clear the report
        ' type before the user picks anything.
        cboMes.SelectedIndex = 0
        ' Count.ToString - 1 relies on implicit conversion back to a number: with N years the
        ' index is N - 1, the latest year.
        cboAño.SelectedIndex = (cboAño.Items.Count.ToString - 1)
    End Sub

    ''' <summary>
    ''' Reverses the button state set in Load.
    ''' </summary>
    Private Sub frmGraficador_Disposed(sender As System.Object, e As System.EventArgs) Handles Me.Disposed
        frmMdi.btnGraficar.Enabled = False
        frmMdi.btnImprimir.Enabled = False
        frmMdi.btnBuscarDatos.Enabled = False
        frmMdi.btnGenerarXls.Enabled = False
    End Sub

    Private Sub btnBuscar_Click(sender As System.Object, e As System.EventArgs) Handles btnBuscar.Click
        buscarDatos()
    End Sub

    ''' <summary>
    ''' Every new value selection reruns the query, including the selection raised when cboDatos is
    ''' rebound.
    ''' </summary>
    Private Sub cboDatos_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboDatos.SelectedIndexChanged
        cargarDatos()
    End Sub

    ''' <summary>
    ''' Comment search that returns the month's rows whose COMENTARIO contains txtBuscar, sorted by
    ''' FECHA. Compared with cargarDatos, the column list has no ID, METODO_PAGO or PERSONA but adds
    ''' COMENTARIO. An empty search text becomes '%%', which matches every row in that month with a
    ''' non-NULL COMENTARIO. Only the report type is checked for input.
    ''' </summary>
    Public Sub buscarDatos()
        Dim micon As New MySqlConnection
        Dim micommand As New MySqlCommand
        Dim miadapater As New MySqlDataAdapter
        Dim mds As New DataSet
        Dim strQuery As String = ""

        Try
            micon.ConnectionString = strconexion
            micon.Open()

            If cboTipoReporte.Text <> "" Then
                Dim mds2 As New DataSet
                strQuery = "Select  CLIENTE,RFC,FACTURA,ESTADO,UUDI,FECHA,SUBTOTAL,IVA,TOTAL,MONEDA,TIPOCAMBIO,DIASCREDITO,FEC_VENCIMIENTO,FEC_CANCELACION,FAMILIA,COMENTARIO" & " FROM FACTURACION WHERE COMENTARIO Like CONCAT('%', @buscar, '%')  AND FECHA LIKE CONCAT('%', @fecha, '%') "
                miadapater.SelectCommand = New MySqlCommand(strQuery, micon)
                miadapater.SelectCommand.Parameters.AddWithValue("@buscar", txtBuscar.Text)
                miadapater.SelectCommand.Parameters.AddWithValue("@fecha", Format(cboMes.SelectedIndex + 1, "00") & "/" & cboAño.Text.Trim)
                miadapater.Fill(mds2)
                Dim dtsource As DataTable = mds2.Tables(0)
                dtDatos = mds2.Tables(0)
                dtsource.DefaultView.Sort = ("FECHA")
                dgvOp.DataSource = dtsource
                bolGraficar = True
            Else
                MsgBox("Llena todos los Datos", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
            End If

        Catch ex As Exception
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
        Finally
            If micon.State = ConnectionState.Open Then
                micon.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' A new month leaves the current report out of date, so type and value are cleared and input
    ''' returns to cboDatos. Picking a type again reloads its values for the new period.
    ''' </summary>
    Private Sub cboMes_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboMes.SelectedIndexChanged
        cboTipoReporte.SelectedIndex = -1
        cboDatos.SelectedIndex = -1

        txtBuscar.Enabled = False
        cboDatos.Enabled = True
        btnBuscar.Enabled = False
    End Sub

    ''' <summary>
    ''' Same reset as the month handler, for a change of year.
    ''' </summary>
    Private Sub cboAño_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboAño.SelectedIndexChanged
        cboTipoReporte.SelectedIndex = -1
        cboDatos.SelectedIndex = -1

        txtBuscar.Enabled = False
        cboDatos.Enabled = True
        btnBuscar.Enabled = False
    End Sub

    ''' <summary>
    ''' Opening the second tab plots the latest query. graficar does nothing when bolGraficar is
    ''' already clear.
    ''' </summary>
    Private Sub tcOp_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles tcOp.SelectedIndexChanged
        If tcOp.SelectedIndex = 1 Then
            graficar()
        End If
    End Sub


End Class
