' Builds a purchase requisition in a Windows Forms window backed by MySQL, and prints it as a PDF.
' On load, the form fills the issuer and product combo boxes and reads the current requisition
' number from REQUISICION row ID 1. Picking a product adds a grid row whose order quantity tops
' stock up to the catalog maximum, and each add, edit or removal recomputes the total in txtTotal.
' GeneraPDF writes the grid to a Letter-size file under str, while the nested itsEvents class
' draws a header on each page from the form's fields and from rutaLogo, which the issuer handler
' sets. Only after the file is written does the stored number advance by one, and then the form
' closes.
Imports System.IO
Imports MySql.Data.MySqlClient
Imports System.Data
Imports System.Windows
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Color
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Public Class frmRequisicion
    ''' <summary>
    ''' Stays False until the load sequence finishes. The product handler checks it, so binding the
    ''' product list does not insert a grid row.
    ''' </summary>
    Public estado As Boolean = False
    ''''''''''''''''''''''''''''''''' Evento al Cargar el Formulario '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub frmRequisicion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ''''''''''''''''''''''''''' Inserta las Columnas Al dataGrid ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Me.dgvRequisicion.Columns.Add("Minimo", "Minimo")
        ' The column order set by these Add calls is relied on by index elsewhere: 3 is the
        ' quantity, 7 the unit price, 8 the line total and 9 the sale price. The PDF prints
        ' positions 0 to 8, so inserting or reordering columns shifts all of them.
        Me.dgvRequisicion.Columns.Add("Maximo", "Maximo")
        Me.dgvRequisicion.Columns.Add("Stock", "Stock")
        Me.dgvRequisicion.Columns.Add("Cantidad a Pedir", "Cantidad a Pedir")
        Me.dgvRequisicion.Columns.Add("Unidad", "Unidad")
        Me.dgvRequisicion.Columns.Add("Codigo", "Codigo")
        Me.dgvRequisicion.Columns.Add("Articulo", "Articulo")
        Me.dgvRequisicion.Columns.Add("Precio", "Precio")
        Me.dgvRequisicion.Columns.Add("Total", "Total")
        Me.dgvRequisicion.Columns.Add("P. Venta", "P. Venta")
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        cargar_productos()
        num_requisicion()
        cargar_emisores()
        ' Set last because setting the product combo's DataSource can raise SelectedIndexChanged,
        ' and while estado is still False that event adds nothing to the grid.
        estado = True
    End Sub
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''' Carga los Emisores ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub cargar_emisores()
        ' Loads the distinct company names from EMISORES, sorted, into cboEmisor. Any failure only
        ' shows a message, and the Finally block closes the connection only if it reached the open
        ' state.
        Dim conn As MySqlConnection = New MySqlConnection
        Dim comm As MySqlCommand = New MySqlCommand
        Dim da As MySqlDataAdapter = New MySqlDataAdapter
        Dim dt As DataTable = New DataTable
        Dim dst As DataSet = New DataSet
        Dim strsql As String
        Try
            conn.ConnectionString = strconexion
            conn.Open()
            strsql = "SELECT DISTINCT EMPRESA FROM EMISORES ORDER BY EMPRESA asc"
            da.SelectCommand = New MySqlCommand(strsql, conn)
            da.Fill(dst)
            ' DisplayMember is set before DataSource, so the first bound item already shows the
            ' EMPRESA text, which the issuer handler reads through cboEmisor.Text.
            cboEmisor.DisplayMember = dst.Tables(0).Columns(0).Caption.ToString
            ' The issuer handler has no estado guard, so the logo lookup for the first company can
            ' already run here during load.
            cboEmisor.DataSource = dst.Tables(0)

        Catch ex As Exception
            ''''''''''''''''''''' Mensaje en Caso de Error ''''''''''''''''''''''''''''''
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try
    End Sub
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''Cargar los Productos ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub cargar_productos()
        ' Same pattern as the issuer list, over the DESCRIPCION values of CATALOGO. The product
        ' handler later looks a product up by that exact text.
        Dim conn As MySqlConnection = New MySqlConnection
        Dim comm As MySqlCommand = New MySqlCommand
        Dim da As MySqlDataAdapter = New MySqlDataAdapter
        Dim dt As DataTable = New DataTable
        Dim dst As DataSet = New DataSet
        Dim strsql As String
        Try
            conn.ConnectionString = strconexion
            conn.Open()
            strsql = "SELECT DISTINCT DESCRIPCION FROM CATALOGO ORDER BY DESCRIPCION asc"
            da.SelectCommand = New MySqlCommand(strsql, conn)
            da.Fill(dst)
            cboDescripcion.DataSource = dst.Tables(0)
            cboDescripcion.DisplayMember = dst.Tables(0).Columns(0).Caption.ToString

        Catch ex As Exception
            ''''''''''''''''''''' Mensaje en Caso de Error ''''''''''''''''''''''''''''''
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try
    End Sub
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''''''''''''''''''''''''''''''''''''''''''''''' Al Cambiar de Articulo '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub cboDescripcion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboDescripcion.SelectedIndexChanged
        ' Reads the first CATALOGO row whose DESCRIPCION equals the combo text, turns it into one
        ' requisition line and recomputes the total. Selecting a product again after another one
        ' adds a second row for it.
        If estado = True Then
            Dim conn As MySqlConnection = New MySqlConnection
            Dim comm As MySqlCommand = New MySqlCommand
            Dim da As MySqlDataAdapter = New MySqlDataAdapter
            Dim dt As DataTable = New DataTable
            Dim dst As DataSet = New DataSet
            Dim strsql As String
            Dim articulo As String = cboDescripcion.Text.ToString
            Try
                conn.ConnectionString = strconexion
                conn.Open()
                strsql = "SELECT * FROM CATALOGO WHERE DESCRIPCION = @descripcion"
                da.SelectCommand = New MySqlCommand(strsql, conn)
                da.SelectCommand.Parameters.AddWithValue("@descripcion", articulo)
                da.Fill(dst, "CATALOGO")
                ' With no matching row, the grid and the total stay untouched.
                If dst.Tables("CATALOGO").DefaultView.Count > 0 Then
                    ' Stock
                    txtStock.Text = dst.Tables("CATALOGO").Rows(0).Item("CANTIDAD").ToString.Trim
                    ' The quantity to order is what lifts stock up to MAX: MAX 50 and CANTIDAD 12
                    ' give 38. Both fields must hold integer text, or CInt throws and the catch
                    ' shows the error message.
                    Dim maximo As Integer = CInt(dst.Tables("CATALOGO").Rows(0).Item("MAX").ToString.Trim) - CInt(dst.Tables("CATALOGO").Rows(0).Item("CANTIDAD").ToString.Trim)
                    ' Computed before the sign check, so it can be negative, but it is only used
                    ' when maximo is positive; price 15 and 38 units give 570.
                    Dim subtotal As Decimal = CDec(dst.Tables("CATALOGO").Rows(0).Item("PRECIOU").ToString.Trim) * maximo
                    ' When stock is at or above the maximum, the row is still added, with quantity
                    ' and total 0, so the item appears on the requisition.
                    If maximo <= 0 Then
                        MsgBox("El Stock es Igual o Mayor al Maximo, no es necesario solicitar mas", MsgBoxStyle.Information, "Aviso")
                        dgvRequisicion.Rows.Add(dst.Tables("CATALOGO").Rows(0).Item("MIN").ToString.Trim, dst.Tables("CATALOGO").Rows(0).Item("MAX").ToString.Trim, dst.Tables("CATALOGO").Rows(0).Item("CANTIDAD").ToString.Trim, 0, dst.Tables("CATALOGO").Rows(0).Item("UNIDAD").ToString.Trim, dst.Tables("CATALOGO").Rows(0).Item("CODIGO").ToString.Trim, dst.Tables("CATALOGO").Rows(0).Item("DESCRIPCION").ToString.Trim, dst.Tables("CATALOGO").Rows(0).Item("PRECIOU").ToString.Trim, 0, dst.Tables("CATALOGO").Rows(0).Item("PRECIOV").ToString.Trim)
                    Else
                        ' Values follow the column order set on load. PRECIOV fills the sale price
                        ' column, which the PDF leaves out.
                        dgvRequisicion.Rows.Add(dst.Tables("CATALOGO").Rows(0).Item("MIN").ToString.Trim, dst.Tables("CATALOGO").Rows(0).Item("MAX").ToString.Trim, dst.Tables("CATALOGO").Rows(0).Item("CANTIDAD").ToString.Trim, maximo, dst.Tables("CATALOGO").Rows(0).Item("UNIDAD").ToString.Trim, dst.Tables("CATALOGO").Rows(0).Item("CODIGO").ToString.Trim, dst.Tables("CATALOGO").Rows(0).Item("DESCRIPCION").ToString.Trim, dst.Tables("CATALOGO").Rows(0).Item("PRECIOU").ToString.Trim, subtotal, dst.Tables("CATALOGO").Rows(0).Item("PRECIOV").ToString.Trim)
                    End If
                    sumar_conceptos()
                End If
            Catch ex As Exception
                ''''''''''''''''''''' Mensaje en Caso de Error ''''''''''''''''''''''''''''''
                MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
            Finally
                If conn.State = ConnectionState.Open Then
                    conn.Close()
                End If
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Shows the current requisition number kept in NO_REQ of REQUISICION row ID 1. folio is a
    ''' String holding "1" that is passed as the parameter. With no such row, txtNoRequisicion keeps
    ''' whatever text it had.
    ''' </summary>
    Private Sub num_requisicion()

        Dim conn As MySqlConnection = New MySqlConnection
        Dim comm As MySqlCommand = New MySqlCommand
        Dim da As MySqlDataAdapter = New MySqlDataAdapter
        Dim dt As DataTable = New DataTable
        Dim dst As DataSet = New DataSet
        Dim strsql As String
        Dim folio As String = 1
        Try
            conn.ConnectionString = strconexion
            conn.Open()
            strsql = "SELECT NO_REQ FROM REQUISICION WHERE ID = @id"
            da.SelectCommand = New MySqlCommand(strsql, conn)
            da.SelectCommand.Parameters.AddWithValue("@id", folio)
            da.Fill(dst, "REQUISICION")
            If dst.Tables("REQUISICION").DefaultView.Count > 0 Then
                txtNoRequisicion.Text = dst.Tables("REQUISICION").Rows(0).Item("NO_REQ").ToString.Trim
            End If
        Catch ex As Exception
            ''''''''''''''''''''' Mensaje en Caso de Error ''''''''''''''''''''''''''''''
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try
    End Sub
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''''''''''''''''''''''''''''''''''''''''''''''''' Clic en Botón Generar '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub btnGenerar_Click(sender As Object, e As EventArgs) Handles btnGenerar.Click
        ' Any exception from GeneraPDF is rethrown there wrapped in a new exception and is not
        ' caught in this handler.
        GeneraPDF()
    End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''          CODIGO PARA GENERAR EL ARCHIVO PDF        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Sub GeneraPDF()
        ' Writes the grid to RequisicionNum followed by the shown number, opens the file, advances
        ' the stored number and closes the form; an empty grid only shows a notice. The page is
        ' Letter size, with margins of 30 left, right and bottom and 160 top, and all lines and
        ' text are placed at absolute coordinates measured from the bottom-left corner.
        Dim archivoPDF As System.IO.FileStream
        Dim doc As Document = New Document(PageSize.LETTER, 30, 30, 160, 30)
        Dim writer As PdfWriter
        Dim cb As PdfContentByte
        Dim bf As BaseFont
        Dim color As New BaseColor(0, 74, 127)

        If dgvRequisicion.RowCount <> 0 Then
            ''''''''''''' Definir ruta y datos del archivo PDF '''''''''''''''''''''''''''
            Dim ruta As String = str.Trim & "\TALVEBEX\Requisicion\RequisicionNum" & txtNoRequisicion.Text & ".pdf"
            ' CreateDirectory builds any missing folders on the path and does nothing when they
            ' already exist.
            Directory.CreateDirectory(str.Trim & "\TALVEBEX\Requisicion")
            ''''''''''''' Crear archivo PDF '''''''''''''''''''''''''''
            archivoPDF = System.IO.File.Create(str.Trim & "\TALVEBEX\Requisicion\RequisicionNum" & txtNoRequisicion.Text & ".pdf")
            ' The empty file is closed at once because File.Create keeps it open. Without this,
            ' the FileStream below could not open it with FileShare.None; FileMode.Create then
            ' truncates it again.
            archivoPDF.Close()
            Try
                ''''''''''''' Asociamos el archivo con el objeto Writter '''''''''''''''''''''
                Dim salida As New System.IO.FileStream(ruta, IO.FileMode.Create, IO.FileAccess.Write, IO.FileShare.None)
                writer = PdfWriter.GetInstance(doc, salida)
                ' The page event is registered before doc.Open, so itsEvents draws the header on
                ' the first page as well as on each page that NewPage starts.
                Dim events As New itsEvents

                writer.PageEvent = events
                doc.Open()

                cb = writer.DirectContent
                cb.BeginText()

                ' The outlined box from y 640 to 720 and the filled band from 615 to 630 are drawn
                ' once, on the first page only. Later pages get the itsEvents header but no column
                ' labels.
                cb.SetColorStroke(New BaseColor(0, 74, 127))
                cb.SetColorFill(New BaseColor(0, 74, 127))

                color = New BaseColor(0, 74, 127)

                cb.MoveTo(40, 640)
                cb.LineTo(580, 640)
                cb.LineTo(580, 720)
                cb.LineTo(40, 720)
                cb.ClosePathStroke()

                cb.MoveTo(40, 630)
                cb.LineTo(580, 630)
                cb.LineTo(580, 615)
                cb.LineTo(40, 615)
                cb.ClosePathFillStroke()

                ' A white fill makes the labels visible on the blue band. Black is restored right
                ' after them for the row text.
                cb.SetColorFill(BaseColor.WHITE)

                ' Style 1 is bold and 0 is normal. Only the BaseFont is kept, so the size 12 here
                ' is replaced by the size passed to SetFontAndSize.
                bf = FontFactory.GetFont(FontFactory.HELVETICA, 12, 1).BaseFont
                cb.SetFontAndSize(bf, 9)
                ' Labels at y 620 sit inside the band drawn from 615 to 630.
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "MIN", 40, 620, 0)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "MAX", 65, 620, 0)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "STOCK", 90, 620, 0)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "CANT", 130, 620, 0)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "UNIDAD", 162, 620, 0)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "CODIGO", 210, 620, 0)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "DESCRIPCION", 285, 620, 0)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "PRECIO", 490, 620, 0)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "SUBTOTAL", 530, 620, 0)
                cb.SetColorFill(BaseColor.BLACK)

                Dim num As Integer = "1"
                ' Rows go 14 points apart from 600 down, below the header, on every page; a row is
                ' written while altura is above 50, so a page holds 40 rows.
                Dim altura As Integer = "600"
                ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                bf = FontFactory.GetFont(FontFactory.HELVETICA, 12, 0).BaseFont
                cb.SetFontAndSize(bf, 8)

                ' A row whose first cell holds Nothing, such as a blank entry row, is skipped and
                ' takes no vertical space.
                For Each fila As DataGridViewRow In dgvRequisicion.Rows
                    If fila.Cells(0).Value IsNot Nothing Then
                        ' A page break ends the text object, starts a new page (which fires
                        ' itsEvents again) and sets the fill colour and font once more, because
                        ' the new page's content starts without them.
                        If altura <= 50 Then
                            cb.EndText()
                            doc.NewPage()
                            altura = 600
                            cb.BeginText()
                            cb.SetColorFill(BaseColor.BLACK)
                            cb.SetFontAndSize(bf, 8)
                        End If
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, fila.Cells(0).Value.ToString, 42, altura, 0)
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, fila.Cells(1).Value.ToString, 67, altura, 0)
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, fila.Cells(2).Value.ToString, 95, altura, 0)
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, fila.Cells(3).Value.ToString, 135, altura, 0)
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, fila.Cells(4).Value.ToString, 165, altura, 0)
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, fila.Cells(5).Value.ToString, 210, altura, 0)
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, fila.Cells(6).Value.ToString, 285, altura, 0)
                        ' Price and line total are right-aligned at x 515 and 570, so their digits
                        ' line up on the right edge. The other values start at, or a few points
                        ' right of, their labels.
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, fila.Cells(7).Value.ToString, 515, altura, 0)
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, fila.Cells(8).Value.ToString, 570, altura, 0)
                        num = num + 1
                        altura = altura - 14
                    End If
                Next

                ' The text object is ended before the document closes; Flush and Close finish
                ' writing the PDF into salida.
                cb.EndText()
                writer.Flush()
                doc.Close()
                ' iTextSharp.LGPLv2.Core closes not the stream it was given: it is closed here.
                salida.Close()
            Catch ex As Exception
                ' The inner message is kept inside the new exception. The steps after the Try are
                ' skipped, so a failed write neither opens a file nor advances the number.
                Throw New Exception("Error al generar archivo PDF (" & ex.Message & ")")
            Finally
                cb = Nothing
                writer = Nothing
                doc = Nothing
            End Try
            ''''''''''''''''''''''''' Manda ejecutar el documento pdf '''''''''''''''''''''''''''''''''''''
            abrirDocumento(ruta)
            ' The counter advances only after the PDF has been written and passed to
            ' abrirDocumento, and before the form closes, so the next requisition starts with the
            ' next number.
            actualizar_numeroRequisicion()
            Me.Close()
        Else
            MsgBox("No se encontraron Registros", MsgBoxStyle.Information, "Aviso")
        End If
    End Sub

    '########################################            Al imprimir actualiza el No.Requisicion   ##################################
    Private Sub actualizar_numeroRequisicion()
        ' Stores the shown number plus one in NO_REQ of REQUISICION row ID 1: with 41 shown, "42"
        ' is written. The text is converted implicitly to Integer, so non-numeric text throws and
        ' ends in the error message with nothing updated.
        Dim conn As MySqlConnection = New MySqlConnection
        Dim comm As MySqlCommand = New MySqlCommand
        Dim da As MySqlDataAdapter = New MySqlDataAdapter
        Dim dt As DataTable = New DataTable
        Dim dst As DataSet = New DataSet
        Try
            Dim Requsicion As Integer = txtNoRequisicion.Text
            Dim nuevaRequsicion As Integer = Requsicion + 1

            Dim strsql As String = "UPDATE REQUISICION SET NO_REQ = (@noReq) WHERE ID = ('1') "

            conn.ConnectionString = strconexion
            conn.Open()
            comm = New MySqlCommand(strsql, conn)
            comm.Parameters.AddWithValue("@noReq", CStr(nuevaRequsicion))
            Dim execQuery As Integer = comm.ExecuteNonQuery()
        Catch ex As Exception
            ''''''''''''''''''''' Mensaje en Caso de Error ''''''''''''''''''''''''''''''
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try
    End Sub
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''''''''''''''''''''''''''''''''''''''''''''''''''' Editar Celda ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub dgvRequisicion_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvRequisicion.CellEndEdit
        ' After any cell edit, the current row's line total in cell 8 is recomputed as quantity
        ' (cell 3) times unit price (cell 7): 10 times 15.5 gives 155.0. A value typed straight
        ' into the total is overwritten this way. Both source cells need decimal text, or CDec
        ' throws.
        dgvRequisicion.CurrentRow.Cells(8).Value = CDec(dgvRequisicion.CurrentRow.Cells(3).Value.ToString) * CDec(dgvRequisicion.CurrentRow.Cells(7).Value.ToString)
        sumar_conceptos()
    End Sub
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''''''''''''''''''''''''''''''''''''''''''''''' Al cambiar el Emisor '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub cboEmisor_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboEmisor.SelectedIndexChanged
        ' Looks up the selected company in EMISORES. From the first match's LOGO path, it shows
        ' the image on the form and sets rutaLogo, which itsEvents places on each PDF page. With
        ' no match, both are left as they were.
        Dim conn As MySqlConnection = New MySqlConnection
        Dim comm As MySqlCommand = New MySqlCommand
        Dim da As MySqlDataAdapter = New MySqlDataAdapter
        Dim dt As DataTable = New DataTable
        Dim dstEmisores As DataSet = New DataSet
        Dim strsql As String
        Dim nombreFiscal As String = cboEmisor.Text.ToString
        Try
            conn.ConnectionString = strconexion
            conn.Open()
            strsql = "SELECT * FROM EMISORES WHERE EMPRESA = @empresa"
            da.SelectCommand = New MySqlCommand(strsql, conn)
            da.SelectCommand.Parameters.AddWithValue("@empresa", nombreFiscal)
            da.Fill(dstEmisores, "EMISORES")
            If dstEmisores.Tables("EMISORES").DefaultView.Count > 0 Then
                If File.Exists(dstEmisores.Tables("EMISORES").Rows(0).Item("LOGO").ToString.Trim) Then
                    ' rutaLogo is set only when the file exists. If it is missing, it is cleared,
                    ' and the PDF header goes without a logo.
                    ptrEmisorLogo.Image = New Bitmap(dstEmisores.Tables("EMISORES").Rows(0).Item("LOGO").ToString.Trim)
                    rutaLogo = dstEmisores.Tables("EMISORES").Rows(0).Item("LOGO").ToString.Trim
                Else
                    MsgBox("El Logo no Se encuentra en el equipo", MsgBoxStyle.Information, "Archivo")
                    ptrEmisorLogo.Image = Nothing
                    rutaLogo = String.Empty
                End If
            End If
        Catch ex As Exception
            ''''''''''''''''''''' Mensaje en Caso de Error ''''''''''''''''''''''''''''''
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Removing rows recomputes the total, so txtTotal matches the rows that remain.
    ''' </summary>
    Private Sub dgvRequisicion_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles dgvRequisicion.RowsRemoved
        eliminarConcepto()
    End Sub
    ''' <summary>
    ''' Adds up cell 8 over every grid row and writes the sum to txtTotal, the same work that
    ''' sumar_conceptos does. Each cell holds an Object and is converted to Decimal as it is added.
    ''' </summary>
    Public Sub eliminarConcepto()
        Dim subtotal As Decimal
        For Each fila As DataGridViewRow In dgvRequisicion.Rows
            subtotal += fila.Cells(8).Value
        Next
        txtTotal.Text = subtotal
    End Sub
    ''' <summary>
    ''' Runs after a product row is added and after a cell edit: lines of 570 and 155 give 725.
    ''' itsEvents prints txtTotal as it stands when the PDF is generated.
    ''' </summary>
    Public Sub sumar_conceptos()
        Dim subtotal As Decimal
        For Each fila As DataGridViewRow In dgvRequisicion.Rows

            subtotal += fila.Cells(8).Value
        Next
        txtTotal.Text = subtotal
    End Sub

    Private Sub lbEmisor_Click(sender As Object, e As EventArgs) Handles lbEmisor.Click

    End Sub
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Class itsEvents
        Inherits PdfPageEventHelper
        ''''''''''' Sobrescribimos el evento que ocurre al inicio de cada página '''''''''''''''''''
        Public Overrides Sub OnStartPage(ByVal writer As iTextSharp.text.pdf.PdfWriter, ByVal document As iTextSharp.text.Document)

            ' Runs as each page starts. It draws the header from the current field values of the
            ' default form instance My.Forms.frmRequisicion, so the same header, total included,
            ' repeats on every page.
            Dim cbx As PdfContentByte = writer.DirectContent
            cbx.BeginText()

            ''''''''''''''''' Cabecera de encabezado '''''''''''''
            Dim bfx As BaseFont = FontFactory.GetFont(FontFactory.HELVETICA, 12, 1).BaseFont
            cbx.SetFontAndSize(bfx, 14)
            cbx.SetColorFill(BaseColor.BLACK)
            cbx.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Orden de Compra de Productos", 230, 745, 0)


            bfx = FontFactory.GetFont(FontFactory.HELVETICA, 12, 0).BaseFont

            cbx.SetFontAndSize(bfx, 10)

            cbx.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Departamento que Solicita: " & My.Forms.frmRequisicion.txtDepartamento.Text, 330, 710, 0)
            cbx.ShowTextAligned(PdfContentByte.ALIGN_LEFT, My.Forms.frmRequisicion.cboEmisor.Text, 50, 710, 0)
            cbx.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Fecha de Pedido: " & My.Forms.frmRequisicion.mskFechaPedido.Text, 60, 695, 0)
            cbx.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Fecha de Entrega: " & My.Forms.frmRequisicion.mskFechaEntrega.Text, 210, 695, 0)
            ' The label sits beside a blue box spanning x 530 to 580 and y 690 to 705, and the
            ' number itself is written into that box in white at x 535.
            cbx.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Num Requisicion: ", 450, 694, 0)
            ' Only the TOTAL line is red; the fill goes back to black right after it.
            cbx.SetColorFill(BaseColor.RED)
            cbx.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "TOTAL " & My.Forms.frmRequisicion.txtTotal.Text, 450, 670, 0)
            cbx.SetColorFill(BaseColor.BLACK)
            cbx.SetColorStroke(New BaseColor(0, 74, 127))
            cbx.SetColorFill(New BaseColor(0, 74, 127))
            cbx.MoveTo(530, 690)
            cbx.LineTo(580, 690)
            cbx.LineTo(580, 705)
            cbx.LineTo(530, 705)
            cbx.ClosePathFillStroke()
            cbx.SetColorFill(BaseColor.WHITE)
            cbx.SetFontAndSize(bfx, 11)
            cbx.ShowTextAligned(PdfContentByte.ALIGN_LEFT, My.Forms.frmRequisicion.txtNoRequisicion.Text, 535, 694, 0)
            cbx.SetColorFill(BaseColor.BLACK)
            cbx.SetFontAndSize(bfx, 10)
            cbx.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Elavorado Por: " & My.Forms.frmRequisicion.txtElaborado.Text, 60, 645, 0)
            cbx.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Autorizado Por: " & My.Forms.frmRequisicion.txtAutorizado.Text, 230, 645, 0)
            cbx.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Recibido Por: " & My.Forms.frmRequisicion.txtRecibido.Text, 420, 645, 0)


            cbx.EndText()

            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            Dim imagenCabecera As iTextSharp.text.Image
            '' Colocamos la imagen en la parte superior
            If File.Exists(rutaLogo) Then
                ' The logo's lower-left corner goes at 50, 720, just above the outlined box that
                ' ends at 720. ScaleToFit keeps its proportions within 200 by 57 points. When
                ' rutaLogo is empty or points to no file, no logo is drawn.
                imagenCabecera = iTextSharp.text.Image.GetInstance(rutaLogo)
                imagenCabecera.SetAbsolutePosition(50, 720)
                imagenCabecera.ScaleToFit(200, 57)
                document.Add(imagenCabecera)
            End If
        End Sub
    End Class
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
End Class
