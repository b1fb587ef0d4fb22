' A point-of-sale form builds a sales ticket in a six-column grid from catalog products found by
' barcode or by description. It keeps the amount, VAT and total boxes in step with the grid. On
' charging, it writes a PDF note, stock movements, the next folio and reduced stock to MySQL. On
' load it reads the current folio, the issuing companies and the product descriptions; choosing a
' company copies its details into shared variables that the page-start handler prints at the top
' of each PDF page. Grid cells are addressed by position throughout, and the PDF and movements
' must use the folio shown on screen before it is advanced.
Imports MySql.Data.MySqlClient

Imports System.Drawing
Imports System.IO
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Public Class frmPuntoVenta
    Private Sub frmPuntoVenta_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The six columns fix the cell indexes used everywhere in this form and in the PDF: 0
        ' quantity, 1 unit, 2 description, 3 unit price, 4 line amount, 5 barcode. Adding,
        ' reordering or removing a column shifts every Cells(n).
        dgvPuntoDeVenta.Columns.Add("Cantidad", "Cantidad")
        dgvPuntoDeVenta.Columns.Add("Unidad", "Unidad")
        dgvPuntoDeVenta.Columns.Add("Descripcion", "Descripcion")
        dgvPuntoDeVenta.Columns.Add("Precio Unitario", "Precio Unitario")
        dgvPuntoDeVenta.Columns.Add("Importe", "Importe")
        dgvPuntoDeVenta.Columns.Add("Codigo de Barras", "Codigo de Barras")
        ' The folio is read first, so txtNoFolio already holds the number that the PDF name, the
        ' movements and the folio increment will use.
        num_folio()
        cargar_emisores()
        cargar_productos()

        txtCode_Barras.Focus()
    End Sub

    ''' <summary>
    ''' Fills the description combo with each distinct catalog description in ascending order;
    ''' btnAgregar_Click later looks a product up by the text chosen here. On a failure it shows the
    ''' message and leaves the combo unbound.
    ''' </summary>
    Private Sub cargar_productos()
        Dim conn As New MySqlConnection
        Dim comand As New MySqlCommand
        Dim adapter As New MySqlDataAdapter
        Dim tabla As New DataTable
        Dim ds As New DataSet

        Try
            conn.ConnectionString = strconexion
            conn.Open()
            Dim sql As String = "SELECT DISTINCT DESCRIPCION FROM CATALOGO ORDER BY DESCRIPCION asc"
            adapter.SelectCommand = New MySqlCommand(sql, conn)
            adapter.Fill(ds)
            cboDescripcion.DataSource = ds.Tables(0)
            ' The display member is the name of the single selected column, so the combo shows the
            ' descriptions themselves.
            cboDescripcion.DisplayMember = ds.Tables(0).Columns(0).Caption.ToString()

        Catch ex As Exception
            MsgBox("Error" & ex.Message, vbCritical, "Error")
        Finally
            If conn.State = ConnectionState.Open Then conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Fills the company combo with distinct EMPRESA values; the chosen company's details are
    ''' loaded by cboEmisor_SelectedIndexChanged and printed in each PDF header.
    ''' </summary>
    Private Sub cargar_emisores()
        Dim conn As New MySqlConnection
        Dim comand As New MySqlCommand
        Dim adapter As New MySqlDataAdapter
        Dim tabla As New DataTable
        Dim ds As New DataSet

        Try
            conn.ConnectionString = strconexion
            conn.Open()
            Dim sql As String = "SELECT DISTINCT EMPRESA FROM EMISORES ORDER BY EMPRESA asc"
            adapter.SelectCommand = New MySqlCommand(sql, conn)
            adapter.Fill(ds)
            ' DisplayMember is set before DataSource so that, once bound, the combo text is the
            ' company name that the selection handler searches for.
            cboEmisor.DisplayMember = ds.Tables(0).Columns(0).Caption.ToString()
            cboEmisor.DataSource = ds.Tables(0)

        Catch ex As Exception
            MsgBox("Error" & ex.Message, vbCritical, "Error")
        Finally
            If conn.State = ConnectionState.Open Then conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Reads the current folio from the REQUISICION row whose ID is 1 and shows it in txtNoFolio.
    ''' The folio is only read here; actualizar_numeroFolio writes it back one higher after a sale,
    ''' and txtCobrar_Click calls this again so the screen shows the new value. When no such row
    ''' exists, the box keeps whatever text it had.
    ''' </summary>
    Private Sub num_folio()
        Dim conn As New MySqlConnection
        Dim comand As New MySqlCommand
        Dim adapter As New MySqlDataAdapter
        Dim tabla As New DataTable
        Dim ds As New DataSet
        ' The Integer 1 becomes the string "1", so the query selects ID = '1', the same row that
        ' actualizar_numeroFolio updates.
        Dim folioR As String = 1
        Try
            conn.ConnectionString = strconexion
            conn.Open()
            Dim sql2 As String = String.Format("SELECT * FROM REQUISICION WHERE ID = '" + folioR + "'")
            adapter.SelectCommand = New MySqlCommand(sql2, conn)
            adapter.Fill(ds, "REQUISICION")
            If ds.Tables("REQUISICION").DefaultView.Count > 0 Then
                txtNoFolio.Text = ds.Tables("REQUISICION").Rows(0)("NO_FOLIO").ToString().Trim

            End If
        Catch ex As Exception
            MsgBox("Error" & ex.Message, vbCritical, "Error")
        Finally
            If conn.State = ConnectionState.Open Then conn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Only Enter triggers a lookup; other keys just edit the barcode text, so an input that ends
    ''' each read with Enter adds one product per read.
    ''' </summary>
    Private Sub txtCode_Barras_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCode_Barras.KeyDown


        If e.KeyCode = Keys.Enter Then
            busqueda_producto()
        End If


    End Sub

    ''' <summary>
    ''' Looks up the barcode in CATALOGO and either adds a new grid line or adds one unit to the
    ''' line with the same barcode, then clears the box and refreshes the amount. Only the first
    ''' matching catalog row is used. An unknown barcode changes nothing and keeps the typed text;
    ''' an error shows a message and clears the box.
    ''' </summary>
    Private Sub busqueda_producto()
        Dim conn As New MySqlConnection
        Dim comand As New MySqlCommand
        Dim adapter As New MySqlDataAdapter
        Dim tabla As New DataTable
        Dim ds As New DataSet
        Dim codBarras As String = txtCode_Barras.Text.ToString()

        Try
            conn.ConnectionString = strconexion
            conn.Open()
            Dim sql2 As String = String.Format("SELECT * FROM CATALOGO WHERE COD_BARRAS = @codBarras")
            adapter.SelectCommand = New MySqlCommand(sql2, conn)
            adapter.SelectCommand.Parameters.AddWithValue("@codBarras", codBarras)
            adapter.Fill(ds, "CATALOGO")
            If ds.Tables("CATALOGO").DefaultView.Count > 0 Then
                If dgvPuntoDeVenta.Rows.Count = 0 Then
                    ' First line of an empty ticket: quantity 1, and the amount is 1.0 times the
                    ' price text, which Visual Basic converts to a Double, so a price of "12.50"
                    ' gives 12.5.
                    dgvPuntoDeVenta.Rows.Add(1, ds.Tables("CATALOGO").Rows(0)("UNIDAD").ToString().Trim, ds.Tables("CATALOGO").Rows(0)("DESCRIPCION").ToString().Trim, ds.Tables("CATALOGO").Rows(0)("PRECIOV").ToString().Trim, 1.0 * ds.Tables("CATALOGO").Rows(0)("PRECIOV").ToString().Trim, ds.Tables("CATALOGO").Rows(0)("COD_BARRAS").ToString().Trim)
                Else
                    ' A line whose barcode already matches gets one more unit, and its amount is
                    ' recomputed from the catalog price just read. For example, price 12.50 with
                    ' quantity 2 becoming 3 gives 37.5. The GoTo leaves the loop at once.
                    For Each Fila As DataGridViewRow In dgvPuntoDeVenta.Rows
                        If ds.Tables("CATALOGO").Rows(0)("COD_BARRAS").ToString().Trim = Fila.Cells(5).Value Then
                            Fila.Cells(0).Value += 1
                            Fila.Cells(4).Value = CDbl(Fila.Cells(0).Value) * CDbl(ds.Tables("CATALOGO").Rows(0)("PRECIOV").ToString().Trim)
                            GoTo vsalir
                        End If

                    Next
                    ' Reached only when no line matched, so the first line already differs and
                    ' exactly one new line is added. Jumping out right after Rows.Add means the
                    ' loop does not go on over the grid it just changed.
                    For Each Fila As DataGridViewRow In dgvPuntoDeVenta.Rows
                        If ds.Tables("CATALOGO").Rows(0)("COD_BARRAS").ToString().Trim <> Fila.Cells(5).Value Then
                            dgvPuntoDeVenta.Rows.Add(1, ds.Tables("CATALOGO").Rows(0)("UNIDAD").ToString().Trim, ds.Tables("CATALOGO").Rows(0)("DESCRIPCION").ToString().Trim, ds.Tables("CATALOGO").Rows(0)("PRECIOV").ToString().Trim, 1.0 * ds.Tables("CATALOGO").Rows(0)("PRECIOV").ToString().Trim, ds.Tables("CATALOGO").Rows(0)("COD_BARRAS").ToString().Trim)
                            GoTo vsalir
                        End If
                    Next

                End If
' Both branches meet here, so the box is emptied and refocused for the next read and the amount is
' summed again only when a product was found.
vsalir:
                txtCode_Barras.Text = String.Empty
                txtCode_Barras.Focus()
                sumar_conceptos()
            End If

        Catch ex As Exception
            MsgBox("Error" & ex.Message, vbCritical, "Error")
            txtCode_Barras.Text = String.Empty
        Finally
            If conn.State = ConnectionState.Open Then conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Adds the amount cell of every line and writes the sum into txtImporte, whose TextChanged
    ''' handler then derives VAT and total; an empty grid writes 0. Lines of 2 × 10 and 1 × 5.5 give
    ''' 25.5. It also runs whenever lines are deleted from the grid.
    ''' </summary>
    Public Sub sumar_conceptos()
        Dim Importe As Decimal
        For Each fila As DataGridViewRow In dgvPuntoDeVenta.Rows
            Importe += CDbl(fila.Cells(4).Value)

        Next fila
        txtImporte.Text = Importe
    End Sub

    ''' <summary>
    ''' The order matters. The PDF, the movements and the stock update all read the grid, and the
    ''' first two also read the current folio, so the folio is advanced after they run and the grid
    ''' is cleared last. An empty grid, an exception thrown by GeneraPDF, or movements that could
    ''' not be saved leave this handler before the folio or the stock is changed.
    ''' </summary>
    Private Sub txtCobrar_Click(sender As Object, e As EventArgs) Handles txtCobrar.Click
        GeneraPDF()
        If dgvPuntoDeVenta.RowCount = 0 Then Exit Sub
        If Not GuardarMovimiento() Then Exit Sub
        actualizar_numeroFolio()
        actualizar_CANTIDAD()

        txtTotal.Text = String.Empty
        dgvPuntoDeVenta.Rows.Clear()
        ' Reloads the folio that actualizar_numeroFolio just stored, so a sale on folio 41 leaves
        ' 42 on screen for the next note.
        num_folio()

    End Sub

    ''' <summary>
    ''' Inserts one SALIDA row per grid line, all stamped with the folio still shown on screen. Rows
    ''' inserted before a failure remain. True once every row is stored.
    ''' </summary>
    Private Function GuardarMovimiento() As Boolean
        Dim conn As New MySqlConnection
        Dim comand As New MySqlCommand
        Dim adapter As New MySqlDataAdapter
        Dim tabla As New DataTable
        Dim ds As New DataSet
        Try
            conn.ConnectionString = strconexion
            conn.Open()
            comand.Connection = conn
            For Each fila As DataGridViewRow In dgvPuntoDeVenta.Rows
                ' The same command is reused for every line: its text is set again each time and
                ' the parameters are cleared below, so each insert carries only this line's
                ' values. DESCRIPCION is always the literal "Punto de Venta" and PRECIO an empty
                ' string, while PRECIO_VENTA takes the unit price cell.
                comand.CommandText = "INSERT INTO MOV_ALMACEN " & "(TIPO,CANTIDAD,DESCRIPCION,PRODUCTO,PRECIO,PRECIO_VENTA,FECHA,USUARIO,FOLIO,UNIDAD,COD_BARRAS)" & "VALUES(" & "'SALIDA',@cantidad,'" & "Punto de Venta" & "',@producto,'" & "" & "',@precioVenta,@fecha,@usuario,@folio,@unidad,@codBarras)"
                comand.Parameters.Clear()
                comand.Parameters.AddWithValue("@cantidad", Convert.ToString(fila.Cells(0).Value))
                comand.Parameters.AddWithValue("@producto", Convert.ToString(fila.Cells(2).Value))
                comand.Parameters.AddWithValue("@precioVenta", Convert.ToString(fila.Cells(3).Value))
                ' The date is stored as text in dd/MM/yyyy form rather than as a date value.
                comand.Parameters.AddWithValue("@fecha", Format(Today, "dd/MM/yyyy"))
                comand.Parameters.AddWithValue("@usuario", Convert.ToString(Usuario))
                comand.Parameters.AddWithValue("@folio", txtNoFolio.Text)
                comand.Parameters.AddWithValue("@unidad", Convert.ToString(fila.Cells(1).Value))
                comand.Parameters.AddWithValue("@codBarras", Convert.ToString(fila.Cells(5).Value))

                comand.ExecuteNonQuery()
            Next fila

            MsgBox("Movimiento guardado", vbInformation, "Movimiento")
            ' Reaching here means every line was inserted. An exception skips this Return, and the
            ' Function ends with its default Boolean value False, which makes txtCobrar_Click stop
            ' before touching the folio or the stock.
            Return True
        Catch ex As Exception
            MsgBox("Error" & ex.Message, vbCritical, "Error")
        Finally
            If conn.State = ConnectionState.Open Then conn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Writes the shown folio plus one into NO_FOLIO of the row with ID 1, so 41 is stored as 42.
    ''' It relies on txtNoFolio still holding the folio used for this sale, so it must run before
    ''' num_folio reloads the box.
    ''' </summary>
    Private Sub actualizar_numeroFolio()
        Dim conn As New MySqlConnection
        Dim comand As New MySqlCommand
        Dim adapter As New MySqlDataAdapter
        Dim tabla As New DataTable
        Dim ds As New DataSet
        Dim nFolio As Integer
        Dim mySQLr As String

        Try


            ' Assigning the text to an Integer converts it, so a box that is empty or not numeric
            ' raises an exception here; it is caught below and leaves the stored folio unchanged.
            nFolio = txtNoFolio.Text
            nFolio = nFolio + 1
            conn.ConnectionString = strconexion
            mySQLr = "UPDATE REQUISICION SET NO_FOLIO = ('" & nFolio & "') WHERE ID = ('1') "
            conn.Open()
            comand = New MySqlCommand(mySQLr, conn)
            nFolio = comand.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox("Error" & ex.Message, vbCritical, "Error")
        Finally
            If conn.State = ConnectionState.Open Then conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' For each grid line, reads the product's current CANTIDAD by barcode, subtracts the quantity
    ''' sold and writes the result back, so stock 10 with quantity 3 stores 7. All lines share one
    ''' open connection. An error stops the loop, and lines already updated keep their new stock.
    ''' </summary>
    Private Sub actualizar_CANTIDAD()
        Dim conn As New MySqlConnection
        Dim comand As New MySqlCommand
        Dim adapter As New MySqlDataAdapter
        Dim tabla As New DataTable
        Dim ds As New DataSet
        Dim rAfec As Integer

        Dim mySQLr As String
        Dim canti As Double
        Dim RestaC As Double

        Try

            conn.ConnectionString = strconexion
            conn.Open()
            For Each Fila As DataGridViewRow In dgvPuntoDeVenta.Rows
                mySQLr = String.Format("SELECT * FROM CATALOGO WHERE COD_BARRAS = @codBarras")
                adapter.SelectCommand = New MySqlCommand(mySQLr, conn)
                adapter.SelectCommand.Parameters.AddWithValue("@codBarras", Convert.ToString(Fila.Cells(5).Value))
                ' Fill appends to an existing table, so the table is emptied first; otherwise
                ' Rows(0) would still be the product from the first line on every pass.
                If ds.Tables.Contains("CATALOGO") Then ds.Tables("CATALOGO").Clear()
                adapter.Fill(ds, "CATALOGO")
                If ds.Tables("CATALOGO").DefaultView.Count > 0 Then
                    canti = ds.Tables("CATALOGO").Rows(0)("CANTIDAD").ToString().Trim
                End If
                RestaC = canti - CDbl(Fila.Cells(0).Value)
                mySQLr = "UPDATE CATALOGO SET CANTIDAD = (@cantidad)WHERE COD_BARRAS = (@codBarras) "
                comand = New MySqlCommand(mySQLr, conn)
                ' The new stock is sent as the text that CStr produces from the Double difference.
                comand.Parameters.AddWithValue("@cantidad", CStr(RestaC))
                comand.Parameters.AddWithValue("@codBarras", Convert.ToString(Fila.Cells(5).Value))
                rAfec = comand.ExecuteNonQuery()
            Next

        Catch ex As Exception
            MsgBox("Error" & ex.Message, vbCritical, "Error")
        Finally
            If conn.State = ConnectionState.Open Then conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Loads the chosen company's details into shared variables that itsEvents.OnStartPage reads as
    ''' each PDF page begins, so a note carries the company selected when GeneraPDF runs. If the
    ''' name matches no row, the variables keep the previous company's values.
    ''' </summary>
    Private Sub cboEmisor_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboEmisor.SelectedIndexChanged
        Dim conn As New MySqlConnection
        Dim comand As New MySqlCommand
        Dim adapter As New MySqlDataAdapter
        Dim tabla As New DataTable
        Dim ds As New DataSet
        Dim val_emisor As String = cboEmisor.Text.ToString()

        Try
            conn.ConnectionString = strconexion
            conn.Open()
            Dim sql2 As String = String.Format("SELECT * FROM EMISORES WHERE EMPRESA = @empresa")
            adapter.SelectCommand = New MySqlCommand(sql2, conn)
            adapter.SelectCommand.Parameters.AddWithValue("@empresa", val_emisor)
            adapter.Fill(ds, "EMISORES")
            If ds.Tables("EMISORES").DefaultView.Count > 0 Then
                ' Only the first row is used when several rows share the same company name.
                vEmpresaEmisor = ds.Tables("EMISORES").Rows(0)("EMPRESA").ToString().Trim
                vRfcEmisor = ds.Tables("EMISORES").Rows(0)("RFCEMISOR").ToString().Trim
                rutaLogo = ds.Tables("EMISORES").Rows(0)("LOGO").ToString().Trim
                email1 = ds.Tables("EMISORES").Rows(0)("EMAIL").ToString().Trim
                vCalleEmisor = ds.Tables("EMISORES").Rows(0)("CALLE").ToString().Trim
                vNoExtEmisor = ds.Tables("EMISORES").Rows(0)("NOEXT").ToString().Trim
                vCpEmisor = ds.Tables("EMISORES").Rows(0)("CP").ToString().Trim
                vEstadoEmisor = ds.Tables("EMISORES").Rows(0)("ESTADO").ToString().Trim
                vMunicipioEmisor = ds.Tables("EMISORES").Rows(0)("MUNICIPIO").ToString().Trim
                vPaisEmisor = ds.Tables("EMISORES").Rows(0)("PAIS").ToString().Trim
                vColoniaEmisor = ds.Tables("EMISORES").Rows(0)("COLONIA").ToString().Trim


            End If
            txtCode_Barras.Focus()
        Catch ex As Exception
            MsgBox("Error" & ex.Message, vbCritical, "Error")
        Finally
            If conn.State = ConnectionState.Open Then conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The amount in words is taken from txtTotal, where an empty box counts as 0. An empty grid
    ''' shows a notice and creates no file.
    ''' </summary>
    Public Sub GeneraPDF()
        Dim cantLetra As String
        cantLetra = PrecioLetra(Val(txtTotal.Text))
        Dim strPath As String

        If dgvPuntoDeVenta.RowCount = 0 Then
            MsgBox("No se encontraron Registros", vbInformation, "Aviso")
        Else

            ' The file is named from the folio, so folio 27 writes NotaNum27.pdf in the
            ' Requisicion folder under the base path held in str. A later note with the same folio
            ' replaces that file.
            strPath = str.Trim + "\TALVEBEX\Requisicion\NotaNum" + txtNoFolio.Text + ".pdf"
            ' Creates or empties the file, then closes it before PdfWriter opens it with
            ' FileShare.None.
            Directory.CreateDirectory(str.Trim + "\TALVEBEX\Requisicion")
            Dim fs As System.IO.FileStream = File.Create(str.Trim + "\TALVEBEX\Requisicion\NotaNum" + txtNoFolio.Text + ".pdf")
            fs.Close()


            ' Letter-size page with margins of 30 points left, right and bottom and 160 at the
            ' top. The drawing below uses absolute coordinates measured from the bottom-left
            ' corner.
            Dim document As New Document(PageSize.LETTER, 30, 30, 160, 30)
            Dim writer As PdfWriter
            Dim cb As PdfContentByte
            Dim boldFont As BaseFont
            Dim vcolor As New BaseColor(0, 74, 127)

            Try

                Dim salida As New FileStream(strPath, FileMode.Create, FileAccess.Write, FileShare.None)
                writer = PdfWriter.GetInstance(document, salida)
                ' The page event draws the header and logo each time a page starts, including the
                ' first, which begins at document.Open below.
                Dim itsEvents As New itsEvents()
                writer.PageEvent = itsEvents
                document.Open()

                cb = writer.DirectContent
                cb.BeginText()

                cb.SetColorStroke(New BaseColor(0, 74, 127))
                cb.SetColorFill(New BaseColor(0, 74, 127))

                vcolor = New BaseColor(0, 74, 127)

                ' Fills a band from x 40 to 580 and y 665 to 680 in the blue stroke and fill
                ' colour, then writes the column titles in white on it at baseline 670.
                cb.MoveTo(40, 665)
                cb.LineTo(580, 665)
                cb.LineTo(580, 680)
                cb.LineTo(40, 680)
                cb.ClosePathFillStroke()

                cb.SetColorFill(BaseColor.WHITE)
                boldFont = FontFactory.GetFont("Helvetica", 12, iTextSharp.text.Font.BOLD).BaseFont
                cb.SetFontAndSize(boldFont, 9)


                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "CANT", 45, 670, 0)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "UNIDAD", 75, 670, 0)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "DESCRIPCION", 130, 670, 0)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "PRECIO", 480, 670, 0)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "IMPORTE", 530, 670, 0)

                ' Lines below use black 8-point regular Helvetica; boldFont now holds the regular
                ' face and is reused after page breaks.
                cb.SetColorFill(BaseColor.BLACK)
                Dim linea As Integer
                linea = "1"
                ' Each line starts at baseline 650 and moves down 14 points. A line goes on the
                ' current page only while the baseline is above 50, so the first page takes 43
                ' lines (650 down to 62) and the 44th starts a new page at 650.
                Dim Linea_Reng As Integer = "650"
                boldFont = FontFactory.GetFont("Helvetica", 12, iTextSharp.text.Font.NORMAL).BaseFont
                cb.SetFontAndSize(boldFont, 8)

                For Each Fila As DataGridViewRow In dgvPuntoDeVenta.Rows


                    ' Lines whose quantity compares equal to vbEmpty are not printed.
                    If Fila.Cells(0).Value <> vbEmpty Then
                        If Linea_Reng > 50 Then
                            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Fila.Cells(0).Value.ToString(), 42, Linea_Reng, 0)
                            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Fila.Cells(1).Value.ToString(), 75, Linea_Reng, 0)
                            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Fila.Cells(2).Value.ToString(), 130, Linea_Reng, 0)
                            ' Prices and amounts are parsed from the cell text and shown in the
                            ' current culture's currency format.
                            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, CDbl(Fila.Cells(3).Value.ToString()).ToString("C"), 480, Linea_Reng, 0)
                            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, CDbl(Fila.Cells(4).Value.ToString()).ToString("C"), 530, Linea_Reng, 0)

                            linea = linea + 1
                            Linea_Reng = Linea_Reng - 14
                        Else
                            ' Text mode is closed before NewPage and opened again after it, and
                            ' colour and font are set again, so the lines continue on the fresh
                            ' page with the same look.
                            cb.EndText()
                            document.NewPage()
                            Linea_Reng = 650
                            cb.BeginText()


                            cb.SetColorFill(BaseColor.BLACK)
                            cb.SetFontAndSize(boldFont, 8)


                            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Fila.Cells(0).Value.ToString(), 42, Linea_Reng, 0)
                            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Fila.Cells(1).Value.ToString(), 75, Linea_Reng, 0)
                            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Fila.Cells(2).Value.ToString(), 130, Linea_Reng, 0)
                            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, CDbl(Fila.Cells(3).Value.ToString()).ToString("C"), 480, Linea_Reng, 0)
                            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, CDbl(Fila.Cells(4).Value.ToString()).ToString("C"), 530, Linea_Reng, 0)

                            linea = linea + 1
                            Linea_Reng = Linea_Reng - 14
                        End If

                    End If

                Next

                ' One blank 14-point step separates the lines from the totals, which use baselines
                ' y, y − 15 and y − 30 right-aligned at 570, with the amount in words centred at x
                ' 270 on the first. With three lines, the last baseline is 622, so the totals
                ' start at 594.
                Linea_Reng = Linea_Reng - 14
                ' When the totals would start at 50 or lower, they go to the top of a new page
                ' instead.
                If Linea_Reng > 50 Then


                    ' txtImporte, txtIva and txtTotal must hold numbers; CDbl of an empty or
                    ' non-numeric box throws, and the catch below rethrows it as a PDF error.
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "IMPORTE " & CDbl(txtImporte.Text).ToString("C"), 570, Linea_Reng, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "IVA " & CDbl(txtIva.Text).ToString("C"), 570, Linea_Reng - 15, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "TOTAL " & CDbl(txtTotal.Text).ToString("C"), 570, Linea_Reng - 30, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_CENTER, cantLetra, 270, Linea_Reng, 0)

                Else
                    cb.EndText()
                    document.NewPage()
                    Linea_Reng = 650
                    cb.BeginText()
                    cb.SetColorFill(BaseColor.BLACK)
                    cb.SetFontAndSize(boldFont, 8)

                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "IMPORTE " & CDbl(txtImporte.Text).ToString("C"), 570, Linea_Reng, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "IVA " & CDbl(txtIva.Text).ToString("C"), 570, Linea_Reng - 15, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "TOTAL " & CDbl(txtTotal.Text).ToString("C"), 570, Linea_Reng - 30, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_CENTER, cantLetra, 270, Linea_Reng, 0)

                End If




                ' The barcode sits 50 points below the totals' first baseline and is placed 10
                ' lower still, so with totals at 594 its image is positioned at y 534.
                Linea_Reng = Linea_Reng - 50
                If Linea_Reng > 50 Then
                    ' The barcode text is the eight date digits followed by the folio padded with
                    ' zeros to four characters, so folio 27 ends in 0027 and a longer folio is
                    ' kept whole. It is drawn 30 units high with the text under the bars.
                    Dim generado As Bitmap = Code39(Format(Today, "ddMMyyyy") & txtNoFolio.Text.PadLeft(4, "0"), True, 30)
                    Dim imagen As iTextSharp.text.Image = imagenPdf(generado, System.Drawing.Imaging.ImageFormat.Png)
                    imagen.SetAbsolutePosition(230, Linea_Reng - 10)
                    document.Add(imagen)

                Else
                    cb.EndText()
                    document.NewPage()
                    Linea_Reng = 650
                    cb.BeginText()
                    cb.SetColorFill(BaseColor.BLACK)
                    cb.SetFontAndSize(boldFont, 8)

                    Dim generado As Bitmap = Code39(Format(Today, "ddMMyyyy") & txtNoFolio.Text.PadLeft(4, "0"), True, 30)
                    Dim imagen As iTextSharp.text.Image = imagenPdf(generado, System.Drawing.Imaging.ImageFormat.Png)
                    imagen.SetAbsolutePosition(230, Linea_Reng - 10)
                    document.Add(imagen)

                End If

                ' Closing the document writes the rest of the PDF into the stream.
                cb.EndText()
                writer.Flush()
                document.Close()
                ' iTextSharp.LGPLv2.Core closes not the stream it was given: it is closed here.
                salida.Close()
            Catch ex As Exception
                ' The original message is kept inside the new exception text.
                Throw New Exception("Error al generar archivo PDF (" + ex.Message + ")")
            Finally
                cb = Nothing
                writer = Nothing
                document = Nothing
            End Try
            ' Opens the finished file; it is reached only when the try block completed, since a
            ' failure is rethrown.
            abrirDocumento(strPath)
        End If


    End Sub


    ''' <summary>
    ''' VAT is 16% of the amount, e.g. 100 gives 16, and the total is 116 when the box is checked.
    ''' When it is unchecked, VAT shows 0 and the total equals the amount. It runs again when the
    ''' checkbox changes, so the total follows it.
    ''' </summary>
    Private Sub txtImporte_TextChanged(sender As Object, e As EventArgs) Handles txtImporte.TextChanged, chkIva.CheckedChanged
        ' The VAT is kept in vIVA, which is not local to this handler, and is computed from the
        ' amount text, which must be numeric, as sumar_conceptos writes it.
        vIVA = (CDbl(txtImporte.Text * 0.16))
        If chkIva.Checked = True Then
            txtIva.Text = vIVA
            txtTotal.Text = CDbl(txtImporte.Text) + vIVA
        Else
            txtIva.Text = 0
            txtTotal.Text = CDbl(txtImporte.Text)
        End If
    End Sub

    ''' <summary>
    ''' Builds a Codabar barcode bitmap from _code, optionally with a checksum and with the code
    ''' printed under the bars, and returns Nothing for blank input. A Height of 0 keeps the
    ''' library's default bar height.
    ''' </summary>
    Public Function CodeCodABAR(ByVal _code As String, Optional ByVal PrintTextInCode As Boolean = False, Optional ByVal Height As Single = 0, Optional ByVal GenerateChecksum As Boolean = False, Optional ByVal ChecksumText As Boolean = False) As Bitmap
        If _code.Trim = "" Then
            Return Nothing
        End If

        Dim barcode As iTextSharp.text.pdf.BarcodeCodabar = New BarcodeCodabar()
        barcode.StartStopText = True
        barcode.GenerateChecksum = GenerateChecksum
        barcode.ChecksumText = ChecksumText

        If Height <> 0 Then
            barcode.BarHeight = Height
        End If

        barcode.Code = _code

        Try
            ' The library renders a SkiaSharp image, which is encoded as PNG at quality 100 and
            ' read back as a System.Drawing Bitmap.
            Dim bitmap As Bitmap = New Bitmap(barcode.CreateDrawingImage(Drawing.Color.Black, Drawing.Color.White).Encode(SkiaSharp.SKEncodedImageFormat.Png, 100).AsStream())
            If Not PrintTextInCode Then
                Return bitmap
            End If

            ' With text requested, a canvas 14 pixels taller is filled white, the bars are copied
            ' to the top and the text is drawn in the extra strip starting at the bars' bottom
            ' edge.
            Dim image As System.Drawing.Image = New Bitmap(bitmap.Width, bitmap.Height + 14)
            Dim g As Graphics = Graphics.FromImage(image)
            g.FillRectangle(New SolidBrush(Drawing.Color.White), 0, 0, bitmap.Width, bitmap.Height + 14)
            Dim font As System.Drawing.Font = New System.Drawing.Font("Arial", 10)
            Dim solidBrush As SolidBrush = New SolidBrush(Drawing.Color.Black)
            Dim stringSize As SizeF = New SizeF()
            stringSize = g.MeasureString(_code, font)
            Dim X As Single = (bitmap.Width - stringSize.Width) / 2
            Dim centerX As Single = X
            Dim Y As Single = bitmap.Height
            Dim stringFormat As StringFormat = New StringFormat()
            stringFormat.FormatFlags = StringFormatFlags.NoWrap
            g.DrawImage(bitmap, 0, 0)
            ' The printed text drops the first and last characters of _code, so "A1234B" prints
            ' 1234.
            Dim codeOnly As String = _code.Substring(1, _code.Length - 2)
            g.DrawString(codeOnly, font, solidBrush, centerX, Y, stringFormat)
            Return image
        Catch ex As Exception
            Throw New Exception("Error generating EAN13 barcode. Desc:" & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Shared Code 39 counterpart of CodeCodABAR, called by GeneraPDF. It prints the whole code in
    ''' 8-point Arial under the bars and returns Nothing for blank input.
    ''' </summary>
    Public Shared Function Code39(ByVal _code As String, Optional ByVal PrintTextInCode As Boolean = False, Optional ByVal Height As Single = 0, Optional ByVal GenerateChecksum As Boolean = False, Optional ByVal ChecksumText As Boolean = False) As Bitmap
        If _code.Trim = "" Then
            Return Nothing
        End If

        Dim barcode As Barcode39 = New Barcode39()
        barcode.StartStopText = True
        barcode.GenerateChecksum = GenerateChecksum
        barcode.ChecksumText = ChecksumText

        If Height <> 0 Then
            barcode.BarHeight = Height
        End If

        barcode.Code = _code

        Try
            Dim bitmap As Bitmap = New Bitmap(barcode.CreateDrawingImage(Drawing.Color.Black, Drawing.Color.White).Encode(SkiaSharp.SKEncodedImageFormat.Png, 100).AsStream())
            If Not PrintTextInCode Then
                Return bitmap
            End If

            Dim image As System.Drawing.Image = New Bitmap(bitmap.Width, bitmap.Height + 14)
            Dim g As Graphics = Graphics.FromImage(image)
            g.FillRectangle(New SolidBrush(Drawing.Color.White), 0, 0, bitmap.Width, bitmap.Height + 14)
            Dim font As System.Drawing.Font = New System.Drawing.Font("Arial", 8)
            Dim solidBrush As SolidBrush = New SolidBrush(Drawing.Color.Black)
            Dim stringSize As SizeF = New SizeF()
            stringSize = g.MeasureString(_code, font)
            ' The text is centred by subtracting its measured width from the bitmap width and
            ' halving, so 200-pixel bars with 80-pixel text start it at x 60.
            Dim X As Single = (bitmap.Width - stringSize.Width) / 2
            Dim centerX As Single = X
            Dim Y As Single = bitmap.Height
            Dim stringFormat As StringFormat = New StringFormat()
            stringFormat.FormatFlags = StringFormatFlags.NoWrap
            g.DrawImage(bitmap, 0, 0)
            g.DrawString(_code, font, solidBrush, centerX, Y, stringFormat)
            Return image
        Catch ex As Exception
            Throw New Exception("Error generating code39 barcode. Desc:" & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Deleting lines from the grid recomputes the amount, which in turn updates VAT and total.
    ''' </summary>
    Private Sub dgvPuntoDeVenta_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles dgvPuntoDeVenta.RowsRemoved
        sumar_conceptos()
    End Sub

    ''' <summary>
    ''' Runs the same add-or-increment logic as busqueda_producto, but keyed on the description
    ''' chosen in cboDescripcion. The barcode read from the catalog row still decides whether an
    ''' existing line is incremented. Unlike the barcode path, an error leaves the barcode box text
    ''' as it was.
    ''' </summary>
    Private Sub btnAgregar_Click(sender As Object, e As EventArgs) Handles btnAgregar.Click
        Dim conn As New MySqlConnection
        Dim comand As New MySqlCommand
        Dim adapter As New MySqlDataAdapter
        Dim tabla As New DataTable
        Dim ds As New DataSet
        Dim desc As String = cboDescripcion.Text.ToString()

        Try
            conn.ConnectionString = strconexion
            conn.Open()
            Dim sql2 As String = String.Format("SELECT * FROM CATALOGO WHERE DESCRIPCION = @descripcion")
            adapter.SelectCommand = New MySqlCommand(sql2, conn)
            adapter.SelectCommand.Parameters.AddWithValue("@descripcion", desc)
            adapter.Fill(ds, "CATALOGO")
            If ds.Tables("CATALOGO").DefaultView.Count > 0 Then
                If dgvPuntoDeVenta.Rows.Count = 0 Then
                    dgvPuntoDeVenta.Rows.Add(1, ds.Tables("CATALOGO").Rows(0)("UNIDAD").ToString().Trim, ds.Tables("CATALOGO").Rows(0)("DESCRIPCION").ToString().Trim, ds.Tables("CATALOGO").Rows(0)("PRECIOV").ToString().Trim, 1.0 * ds.Tables("CATALOGO").Rows(0)("PRECIOV").ToString().Trim, ds.Tables("CATALOGO").Rows(0)("COD_BARRAS").ToString().Trim)
                Else
                    For Each Fila As DataGridViewRow In dgvPuntoDeVenta.Rows
                        If ds.Tables("CATALOGO").Rows(0)("COD_BARRAS").ToString().Trim = Fila.Cells(5).Value Then
                            Fila.Cells(0).Value += 1
                            Fila.Cells(4).Value = CDbl(Fila.Cells(0).Value) * CDbl(ds.Tables("CATALOGO").Rows(0)("PRECIOV").ToString().Trim)
                            GoTo vsalir
                        End If

                    Next
                    For Each Fila As DataGridViewRow In dgvPuntoDeVenta.Rows
                        If ds.Tables("CATALOGO").Rows(0)("COD_BARRAS").ToString().Trim <> Fila.Cells(5).Value Then
                            dgvPuntoDeVenta.Rows.Add(1, ds.Tables("CATALOGO").Rows(0)("UNIDAD").ToString().Trim, ds.Tables("CATALOGO").Rows(0)("DESCRIPCION").ToString().Trim, ds.Tables("CATALOGO").Rows(0)("PRECIOV").ToString().Trim, 1.0 * ds.Tables("CATALOGO").Rows(0)("PRECIOV").ToString().Trim, ds.Tables("CATALOGO").Rows(0)("COD_BARRAS").ToString().Trim)
                            GoTo vsalir
                        End If
                    Next

                End If
vsalir:
                txtCode_Barras.Text = String.Empty
                txtCode_Barras.Focus()
                sumar_conceptos()
            End If

        Catch ex As Exception
            MsgBox("Error" & ex.Message, vbCritical, "Error")
        Finally
            If conn.State = ConnectionState.Open Then conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Spells a whole number in Spanish capitals by recursion: tens, hundreds, thousands, millions
    ''' and billions are split into a named head and a remainder that is spelled again. Case order
    ''' matters, since each Is &lt; n only catches what the exact cases above it did not. For
    ''' example, Case Is &lt; 20 receives 16 to 19 and returns DIECI plus SEIS for 16.
    ''' </summary>
    Private Function CantidadLetra(ByVal value As Double) As String
        Dim cantidad As String
        Select Case value
            Case 0 : cantidad = "CERO"
            Case 1 : cantidad = "UN"
            Case 2 : cantidad = "DOS"
            Case 3 : cantidad = "TRES"
            Case 4 : cantidad = "CUATRO"
            Case 5 : cantidad = "CINCO"
            Case 6 : cantidad = "SEIS"
            Case 7 : cantidad = "SIETE"
            Case 8 : cantidad = "OCHO"
            Case 9 : cantidad = "NUEVE"
            Case 10 : cantidad = "DIEZ"
            Case 11 : cantidad = "ONCE"
            Case 12 : cantidad = "DOCE"
            Case 13 : cantidad = "TRECE"
            Case 14 : cantidad = "CATORCE"
            Case 15 : cantidad = "QUINCE"
            Case Is < 20 : cantidad = "DIECI" & CantidadLetra(value - 10)
            Case 20 : cantidad = "VEINTE"
            Case Is < 30 : cantidad = "VEINTI" & CantidadLetra(value - 20)
            Case 30 : cantidad = "TREINTA"
            Case 40 : cantidad = "CUARENTA"
            Case 50 : cantidad = "CINCUENTA"
            Case 60 : cantidad = "SESENTA"
            Case 70 : cantidad = "SETENTA"
            Case 80 : cantidad = "OCHENTA"
            Case 90 : cantidad = "NOVENTA"
            ' Non-round values from 31 to 99 join tens and units with " Y ", so 45 gives CUARENTA
            ' Y CINCO.
            Case Is < 100 : cantidad = CantidadLetra(Int(CLng(value) \ 10) * 10) & " Y " & CantidadLetra(value Mod 10)
            Case 100 : cantidad = "CIEN"
            ' Values from 101 to 199 take the prefix CIENTO, so 123 gives CIENTO VEINTITRES.
            Case Is < 200 : cantidad = "CIENTO " & CantidadLetra(value - 100)
            ' For these hundreds the digit word and CIENTOS are joined without a space, so 200
            ' gives DOSCIENTOS; 500, 700 and 900 have their own words.
            Case 200, 300, 400, 600, 800 : cantidad = CantidadLetra(Int(CLng(value) \ 100)) & "CIENTOS"
            Case 500 : cantidad = "QUINIENTOS"
            Case 700 : cantidad = "SETECIENTOS"
            Case 900 : cantidad = "NOVECIENTOS"
            ' Other values below 1000 split into hundreds and remainder, so 250 gives DOSCIENTOS
            ' CINCUENTA.
            Case Is < 1000 : cantidad = CantidadLetra(Int(CLng(value) \ 100) * 100) & " " & CantidadLetra(value Mod 100)
            Case 1000 : cantidad = "MIL"
            Case Is < 2000 : cantidad = "MIL " & CantidadLetra(value Mod 1000)
            ' Below a million, the count of thousands is spelled and MIL appended, then the
            ' remainder if any, so 2000 gives DOS MIL and 2500 gives DOS MIL QUINIENTOS.
            Case Is < 1000000
                cantidad = CantidadLetra(Int(CLng(value) \ 1000)) & " MIL"
                If value Mod 1000 <> 0 Then cantidad = cantidad & " " & CantidadLetra(value Mod 1000)
            Case 1000000 : cantidad = "UN MILLON"
            Case Is < 2000000 : cantidad = "UN MILLON " & CantidadLetra(value Mod 1000000)
            Case Is < 1000000000000.0#
                ' Millions are counted with Int of value / 1000000, and the remainder is taken by
                ' subtraction, so 3000000 gives TRES MILLONES followed by a space.
                cantidad = CantidadLetra(Int(value / 1000000)) + " MILLONES "
                If (value - Int(value / 1000000) * 1000000) <> 0 Then
                    cantidad = cantidad & " " & CantidadLetra(value - Int(value / 1000000) * 1000000)
                End If
            Case 1000000000000.0# : cantidad = "UN BILLON"
            Case Is < 2000000000000.0#
                cantidad = "UN BILLON " & CantidadLetra(value - Int(value / 1000000000000.0#) * 1000000000000.0#)
            Case Else
                cantidad = CantidadLetra(Int(value / 1000000000000.0#)) + " BILLONES"
                If (value - Int(value / 1000000000000.0#) * 1000000000000.0#) <> 0 Then
                    cantidad = cantidad & " " & CantidadLetra(value - Int(value / 1000000000000.0#) * 1000000000000.0#)
                End If
        End Select
        Return cantidad
    End Function

    ''' <summary>
    ''' Splits an amount into whole pesos, spelled by CantidadLetra, and cents written as two digits
    ''' over 100. For example, 123.45 gives CIENTO VEINTITRES PESOS 45/100 M.N., and 116 gives
    ''' CIENTO DIECISEIS PESOS 00/100 M.N.
    ''' </summary>
    Private Function PrecioLetra(ByVal value As Decimal) As String
        ' Convert.ToInt32 limits the whole part to the Integer range; a larger amount throws here.
        Dim number As Integer = Convert.ToInt32(Math.Truncate(value))
        Dim entera As String = CantidadLetra(number)
        Dim decimal_Renamed As Decimal = System.Decimal.Subtract(value, number)
        ' Cents are truncated, not rounded, so 10.999 gives 99. A single digit is padded with a
        ' zero below, so 5.07 gives 07.
        Dim millar As Integer = Convert.ToInt32(Math.Truncate(decimal_Renamed * 100))
        Dim strDecimal As String = millar

        If strDecimal.Length = 1 Then
            strDecimal = "0" & strDecimal
        End If
        Dim Cantidad As String = entera & " PESOS " & strDecimal & "/100 M.N."

        Return Cantidad
    End Function


    ''' <summary>
    ''' Page event attached by GeneraPDF. OnStartPage runs as each page begins and draws the note
    ''' number, the issuing company's details, a footer line and the logo, so every page of a
    ''' multi-page note repeats the same header.
    ''' </summary>
    Public Class itsEvents
        Inherits PdfPageEventHelper
        Public Overrides Sub OnStartPage(ByVal writer As PdfWriter, ByVal document As Document)
            Dim cb As PdfContentByte = writer.DirectContent
            cb.BeginText()
            Dim boldFont As BaseFont = FontFactory.GetFont("Helvetica", 12, iTextSharp.text.Font.BOLD).BaseFont
            cb.SetFontAndSize(boldFont, 12)
            cb.SetColorFill(BaseColor.BLACK)
            ' The folio is read through My.Forms from this form's default instance, right-aligned
            ' at x 580 near the top of the page.
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Nota de Venta No. " & My.Forms.frmPuntoVenta.txtNoFolio.Text, 580, 750, 0)

            boldFont = FontFactory.GetFont("Helvetica", 12, iTextSharp.text.Font.NORMAL).BaseFont
            cb.SetFontAndSize(boldFont, 10)
            cb.ShowTextAligned(PdfContentByte.ALIGN_CENTER, vEmpresaEmisor, 250, 730, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_CENTER, vRfcEmisor, 250, 715, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_CENTER, email1, 250, 700, 0)

            ' Street, number and postal code share one line right-aligned at x 580; colony, then
            ' state and country, follow 15 points lower each.
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, vCalleEmisor & " " & vNoExtEmisor & ", " & vCpEmisor, 580, 730, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, vColoniaEmisor, 580, 715, 0)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, vEstadoEmisor & ", " & vPaisEmisor, 580, 700, 0)

            cb.SetFontAndSize(boldFont, 8)
            cb.SetColorFill(BaseColor.BLACK)
            ' Footer text is centred near the bottom edge at baseline 19.
            cb.ShowTextAligned(PdfContentByte.ALIGN_CENTER, "www.notaventa.example", 320, 19, 0)


            cb.EndText()

            Dim talvebexLogo As iTextSharp.text.Image
            ' The logo comes from the project resources and is placed with its lower-left corner
            ' at 50, 680 after being scaled to fit within 200 by 100 points.
            talvebexLogo = imagenPdf(My.Resources.talvebexSiglas, System.Drawing.Imaging.ImageFormat.Png)
            talvebexLogo.SetAbsolutePosition(50, 680)
            talvebexLogo.ScaleToFit(200, 100)
            document.Add(talvebexLogo)
        End Sub
    End Class
End Class
