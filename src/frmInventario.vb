' Keeps a catalog's stock on a Windows form: it finds products in the CATALOGO table by barcode,
' code or description, records each stock movement in MOV_ALMACEN and then writes the new quantity
' back to CATALOGO. Lookups fill the text boxes, and those boxes, not fresh queries, supply the
' values that btnEntrada_Click checks, GuardarMovimiento stores and actualizar_CANTIDAD writes,
' with PIEZAS, STOCK and TOTAL carrying the numbers between them. Four filter check boxes, each
' clearing the others when checked, choose the filter that the inventory grid and the two search
' combos apply. Other paths print the inventory grid or one month's movements to PDF with
' iTextSharp, using two page-event classes for per-page headings, and copy the movements grid into
' a new Excel workbook on a background worker. Every database step opens its own MySQL connection
' and closes it in Finally.
Imports MySql.Data.MySqlClient
Imports System.IO

#Region "ITEXTSHARP"
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
#End Region

Public Class frmInventario

    ''' <summary>
    ''' Shared by btnEntrada_Click and actualizar_CANTIDAD. PIEZAS is the pieces moved, STOCK the
    ''' quantity shown in txtCantidad, and TOTAL the new quantity that actualizar_CANTIDAD writes.
    ''' All three are set again on every click, so TOTAL must be assigned before actualizar_CANTIDAD
    ''' runs, or the value left by the previous movement would be written.
    ''' </summary>
    Public PIEZAS As Integer
    Public STOCK As Integer
    Public TOTAL As Integer

    Private Sub frmInventario_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both search combos are filled with whichever filter box is checked when the form loads;
        ' if none is checked, both loaders skip every branch and the combos are left as they are.
        cargar_productosCodigo()
        cargar_productosDescripcion()

        'LLENADO DINAMICO DE AÑO (DESDE 2010 HASTA EL ACTUAL)
        Dim year As Integer = Now.Year
        ' The loop includes both ends, so one item is added for each year from 2010 through
        ' Now.Year, with the newest year last.
        For i = 2010 To year
            cboAño.Items.Add(i)
        Next
    End Sub

    ''' <summary>
    ''' Fills dgvInventario from CATALOGO with the same seven columns in every branch, chosen by the
    ''' checked filter box: all rows, a CANTIDAD range, below MAX or below MIN. With no box checked
    ''' the grid keeps what it showed. The grid binds to the table's DefaultView sorted by CODIGO
    ''' ascending, so the SQL ORDER BY does not decide the order on screen. The column order
    ''' matters: dgvInventario_CellClick reads cell 6 as COD_BARRAS, and GeneraPDF prints cells 0 to
    ''' 6 under fixed titles.
    ''' </summary>
    Private Sub cargar_datos()

        Dim cnn As New MySqlConnection
        Dim cmd As New MySqlCommand
        Dim da As New MySqlDataAdapter
        Dim ds As New DataSet
        Dim strSQL = ""

        Try
            cnn.ConnectionString = strconexion
            cnn.Open()

            '************************************************TODOS*********************************************************************
            If chkTodos.Checked Then
                strSQL = "SELECT  MIN,MAX,CANTIDAD,UNIDAD,CODIGO,DESCRIPCION,COD_BARRAS FROM CATALOGO  ORDER BY DESCRIPCION DESC"
                da.SelectCommand = New MySqlCommand(strSQL, cnn)
                ' An empty result still yields a table with the columns, so binding it clears the
                ' grid rather than leaving the old rows.
                da.Fill(ds)
                Dim dt As DataTable = ds.Tables(0)
                dt.DefaultView.Sort = "CODIGO"
                dgvInventario.DataSource = dt
                ' Setting dt to Nothing only drops the local reference; the grid keeps the table
                ' it is bound to.
                dt = Nothing

                '************************************************INTERVALO 0-5*********************************************************************
            ElseIf chkIntervalo0to5.Checked Then
                ' BETWEEN includes both ends: with 0 and 5 typed, quantities 0 through 5 are
                ' listed, and a lower bound above the upper one lists nothing. The bounds travel
                ' as the two boxes' text.
                strSQL = "SELECT MIN,MAX,CANTIDAD,UNIDAD,CODIGO,DESCRIPCION,COD_BARRAS FROM CATALOGO WHERE CANTIDAD BETWEEN (@menor) AND (@mayor) ORDER BY CODIGO DESC"

                da.SelectCommand = New MySqlCommand(strSQL, cnn)
                da.SelectCommand.Parameters.AddWithValue("@menor", txtIntervaloMenor.Text)
                da.SelectCommand.Parameters.AddWithValue("@mayor", txtIntervaloMayor.Text)
                da.Fill(ds)
                Dim dt As DataTable = ds.Tables(0)
                dt.DefaultView.Sort = "CODIGO"
                dgvInventario.DataSource = dt
                dt = Nothing

                '*********************************************************************************************************************
            ElseIf chkAbajoMax.Checked Then
                ' Quantities equal to MAX are left out: with MAX 20, a quantity of 19 is listed
                ' and 20 is not.
                strSQL = "SELECT MIN,MAX,CANTIDAD,UNIDAD,CODIGO,DESCRIPCION,COD_BARRAS FROM CATALOGO WHERE CANTIDAD < MAX ORDER BY CODIGO DESC"

                da.SelectCommand = New MySqlCommand(strSQL, cnn)
                da.Fill(ds)
                Dim dt As DataTable = ds.Tables(0)
                dt.DefaultView.Sort = "CODIGO"
                dgvInventario.DataSource = dt
                dt = Nothing

                '*********************************************************************************************************************
            ElseIf chkAbajoMinimo.Checked Then
                ' Strictly below MIN: with MIN 5, a quantity of 4 is listed and 5 is not.
                strSQL = "SELECT MIN,MAX,CANTIDAD,UNIDAD,CODIGO,DESCRIPCION,COD_BARRAS FROM CATALOGO WHERE CANTIDAD < MIN ORDER BY CODIGO DESC"

                da.SelectCommand = New MySqlCommand(strSQL, cnn)
                da.Fill(ds)
                Dim dt As DataTable = ds.Tables(0)
                dt.DefaultView.Sort = "CODIGO"
                dgvInventario.DataSource = dt
                dt = Nothing

            End If
        Catch ex As Exception
            ' A failure anywhere from opening the connection to binding shows one message; the
            ' grid keeps its rows, because DataSource is set only after a successful Fill.
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            If cnn.State = ConnectionState.Open Then cnn.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Looks up the product whose COD_BARRAS equals txtCode_Barras and copies its catalog fields
    ''' into the detail boxes and the picture. Only the first returned row is used. With no match
    ''' nothing on the form changes, so the boxes keep the previous product. It fills every detail
    ''' box except txtCode_Barras itself; Enter in that box and a click on the inventory grid both
    ''' run it.
    ''' </summary>
    Private Sub busqueda_producto()
        'BUSCA EL PRODUCTO Y MUESTRA SUS DATOS

        Dim cnn As New MySqlConnection
        Dim cmd As New MySqlCommand
        Dim da As New MySqlDataAdapter
        Dim dt As New DataTable
        Dim ds As New DataSet

        Dim cod_b = txtCode_Barras.Text.ToString

        Try
            cnn.ConnectionString = strconexion
            cnn.Open()
            ' String.Format has no placeholders here, so the SQL text stays as written and the
            ' barcode travels only as the @cod_b parameter.
            Dim strSQL As String = String.Format("SELECT * FROM CATALOGO WHERE COD_BARRAS = @cod_b")
            da.SelectCommand = New MySqlCommand(strSQL, cnn)
            da.SelectCommand.Parameters.AddWithValue("@cod_b", cod_b)
            da.Fill(ds, "CATALOGO")

            If ds.Tables("CATALOGO").DefaultView.Count > 0 Then

                ' Every value is copied as trimmed text; CANTIDAD in particular becomes the stock
                ' that btnEntrada_Click later reads back from txtCantidad.
                txtCodigo.Text = ds.Tables("CATALOGO").Rows(0).Item("CODIGO").ToString.Trim
                txtProducto.Text = ds.Tables("CATALOGO").Rows(0).Item("DESCRIPCION").ToString.Trim
                txtCantidad.Text = ds.Tables("CATALOGO").Rows(0).Item("CANTIDAD").ToString.Trim
                txtUnidad.Text = ds.Tables("CATALOGO").Rows(0).Item("UNIDAD").ToString.Trim

                txtMinimo.Text = ds.Tables("CATALOGO").Rows(0).Item("MIN").ToString.Trim
                txtMaximo.Text = ds.Tables("CATALOGO").Rows(0).Item("MAX").ToString.Trim
                txtPrecio.Text = ds.Tables("CATALOGO").Rows(0).Item("PRECIOU").ToString.Trim
                txtPrecioVenta.Text = ds.Tables("CATALOGO").Rows(0).Item("PRECIOV").ToString.Trim

                ' IMAGEN holds a file path. Here a missing file makes File.OpenRead throw
                ' and ends in the error message, whereas the combo lookups check File.Exists
                ' first.
                If Not ds.Tables("CATALOGO").Rows(0).Item("IMAGEN").ToString.Trim = String.Empty Then
                    ptrProducto.Image = New System.Drawing.Bitmap(File.OpenRead(ds.Tables("CATALOGO").Rows(0).Item("IMAGEN").ToString.Trim))
                Else
                    ' A blank IMAGEN clears the picture, so the previous product's image does not
                    ' stay on screen.
                    ptrProducto.Image = Nothing
                End If

            End If


        Catch ex As Exception
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            If cnn.State = ConnectionState.Open Then cnn.Close()
        End Try

    End Sub
    ''' <summary>
    ''' The same lookup keyed on CODIGO from txtCodigo; it also fills txtCode_Barras, so both
    ''' identifiers on the form then come from one catalog row. Enter in txtCodigo runs it, and
    ''' actualizar_CANTIDAD calls it to reload txtCantidad after writing the new quantity, which is
    ''' the value the next movement reads as STOCK.
    ''' </summary>
    Private Sub busqueda_producto_Codigo()
        'BUSCA EL PRODUCTO Y MUESTRA SUS DATOS

        Dim cnn As New MySqlConnection
        Dim cmd As New MySqlCommand
        Dim da As New MySqlDataAdapter
        Dim dt As New DataTable
        Dim ds As New DataSet

        Dim cod_b = txtCodigo.Text.ToString

        Try
            cnn.ConnectionString = strconexion
            cnn.Open()
            Dim strSQL As String = String.Format("SELECT * FROM CATALOGO WHERE CODIGO = @cod_b")
            da.SelectCommand = New MySqlCommand(strSQL, cnn)
            da.SelectCommand.Parameters.AddWithValue("@cod_b", cod_b)
            da.Fill(ds, "CATALOGO")

            If ds.Tables("CATALOGO").DefaultView.Count > 0 Then

                txtCode_Barras.Text = ds.Tables("CATALOGO").Rows(0).Item("COD_BARRAS").ToString.Trim
                ' txtCodigo is overwritten with the stored, trimmed code, so the box shows the
                ' catalog's form of the code.
                txtCodigo.Text = ds.Tables("CATALOGO").Rows(0).Item("CODIGO").ToString.Trim
                txtProducto.Text = ds.Tables("CATALOGO").Rows(0).Item("DESCRIPCION").ToString.Trim
                txtCantidad.Text = ds.Tables("CATALOGO").Rows(0).Item("CANTIDAD").ToString.Trim
                txtUnidad.Text = ds.Tables("CATALOGO").Rows(0).Item("UNIDAD").ToString.Trim

                txtMinimo.Text = ds.Tables("CATALOGO").Rows(0).Item("MIN").ToString.Trim
                txtMaximo.Text = ds.Tables("CATALOGO").Rows(0).Item("MAX").ToString.Trim
                txtPrecio.Text = ds.Tables("CATALOGO").Rows(0).Item("PRECIOU").ToString.Trim
                txtPrecioVenta.Text = ds.Tables("CATALOGO").Rows(0).Item("PRECIOV").ToString.Trim

                ' The text boxes are filled before the image file is read, so an error while
                ' reading the image leaves them showing the product that was found.
                If Not ds.Tables("CATALOGO").Rows(0).Item("IMAGEN").ToString.Trim = String.Empty Then
                    ptrProducto.Image = New System.Drawing.Bitmap(File.OpenRead(ds.Tables("CATALOGO").Rows(0).Item("IMAGEN").ToString.Trim))
                Else
                    ptrProducto.Image = Nothing
                End If

            End If

        Catch ex As Exception
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            If cnn.State = ConnectionState.Open Then cnn.Close()
        End Try

    End Sub

    'EVENTO PARA CONSULTAR EN LA DB
    Private Sub txtCode_Barras_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCode_Barras.KeyDown
        ' Only Enter starts the search; other keys edit the box as usual.
        If e.KeyCode = Keys.Enter Then
            busqueda_producto()
        End If
    End Sub
    Private Sub txtCodigo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the code box searches by CODIGO instead of by barcode.
            busqueda_producto_Codigo()
        End If
    End Sub

    'BOTON AGREGAR Y RESTAR PIEZAS
    Private Sub btnEntrada_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEntrada.Click

        'ENTRADA
        ' Pieces and the loaded product's stock must be numbers, or the message below shows.
        If IsNumeric(txtPiezas.Text) And IsNumeric(txtCantidad.Text) And Not txtDescripcionMovimiento.Text = String.Empty And Not cboTipoMovimiento.Text = String.Empty Then

            ' The type is matched on the combo's exact text; text other than the four types does
            ' nothing and shows no message. ENTRADA and DEVOLUCION add PIEZAS to STOCK; SALIDA and
            ' TRASPASO subtract it, after checks for zero stock and too few pieces.
            If cboTipoMovimiento.Text = "ENTRADA" Then

                ' Assigning text to an Integer uses Visual Basic conversion. A decimal rounds to
                ' even, so "2.5" becomes 2 and "3.5" becomes 4.
                PIEZAS = txtPiezas.Text
                ' STOCK comes from txtCantidad as the last lookup or reload left it, not from a
                ' fresh read of CATALOGO.
                STOCK = txtCantidad.Text

                ' Example: stock 10 and 4 pieces give TOTAL 14. Negative pieces pass IsNumeric, so
                ' -3 pieces on stock 10 give 7.
                TOTAL = STOCK + PIEZAS

                ' When the movement cannot be stored, the quantity is not written, so no stock
                ' change happens without a MOV_ALMACEN row.
                If Not GuardarMovimiento() Then Exit Sub
                actualizar_CANTIDAD()


                'SALIDA
            ElseIf cboTipoMovimiento.Text = "SALIDA" Then

                PIEZAS = txtPiezas.Text
                STOCK = txtCantidad.Text

                ' For an Integer, Nothing is 0, so both tests check the same thing: zero stock
                ' stops the withdrawal before anything is saved.
                If STOCK = Nothing Or STOCK = 0 Then
                    MsgBox("Hay Cero Piezas, No Puedes Retirar", MsgBoxStyle.Critical, "Error")
                Else

                    ' Equal values pass: stock 5 and 5 pieces leave TOTAL 0. Stock 3 with 5 pieces
                    ' stops here, and nothing is saved.
                    If STOCK < PIEZAS Then
                        MsgBox("No Hay Ese Numero de Piezas en Stock, Retira menos o Solicita mas Stock", MsgBoxStyle.Critical, "Error")
                    Else

                        ' GuardarMovimiento does not read TOTAL, so recording the movement first
                        ' is harmless; TOTAL only has to be set before actualizar_CANTIDAD. A
                        ' movement that is not stored leaves the stock as it is.
                        If Not GuardarMovimiento() Then Exit Sub

                        TOTAL = STOCK - PIEZAS

                        actualizar_CANTIDAD()
                    End If

                End If

                'DEVOLUCION
            ElseIf cboTipoMovimiento.Text = "DEVOLUCION" Then

                ' DEVOLUCION follows the same path as ENTRADA: stock 10 with 2 pieces returned
                ' writes 12.
                PIEZAS = txtPiezas.Text
                STOCK = txtCantidad.Text

                TOTAL = STOCK + PIEZAS

                If Not GuardarMovimiento() Then Exit Sub
                actualizar_CANTIDAD()

                'TRASPASO
            ElseIf cboTipoMovimiento.Text = "TRASPASO" Then

                ' TRASPASO uses the same checks and subtraction as SALIDA: stock 8 with 3 pieces
                ' writes 5.
                PIEZAS = txtPiezas.Text
                STOCK = txtCantidad.Text

                If STOCK = Nothing Or STOCK = 0 Then
                    MsgBox("Hay Cero Piezas, No Puedes Retirar", MsgBoxStyle.Critical, "Error")
                Else

                    If STOCK < PIEZAS Then
                        MsgBox("No Hay Ese Numero de Piezas en Stock, Retira menos o Solicita mas Stock", MsgBoxStyle.Critical, "Error")
                    Else

                        If Not GuardarMovimiento() Then Exit Sub

                        TOTAL = STOCK - PIEZAS

                        actualizar_CANTIDAD()
                    End If

                End If
            End If

        Else
            ' Shown when the pieces or the stock is not numeric, or the description or type is
            ' empty; all four tests are evaluated with And, and nothing is saved.
            MsgBox("Llena todos los campos", MsgBoxStyle.Critical, "Error")
        End If

    End Sub

    'ACTUALIZAR
    Private Sub actualizar_CANTIDAD()


        ' Writes TOTAL as the new CANTIDAD of the product whose CODIGO is in txtCodigo, then
        ' reloads that product, so the form shows the stored value, and resets the pieces box.
        ' Callers set TOTAL first and call this only after GuardarMovimiento returned True.
        Dim cnn As New MySqlConnection
        Dim cmd As New MySqlCommand
        Dim da As New MySqlDataAdapter
        Dim dt As New DataTable
        Dim ds As New DataSet

        Try
            cnn.ConnectionString = strconexion
            Dim r As Integer
            ' The row is matched on CODIGO taken from txtCodigo, which every lookup fills, so a
            ' product with no barcode changes alone.
            Dim update As String = "UPDATE CATALOGO SET CANTIDAD = (@total) WHERE CODIGO = (@codigo) "
            cnn.Open()

            cmd = New MySqlCommand(update, cnn)
            ' TOTAL is sent in its text form, so a total of 14 goes to the server as "14".
            cmd.Parameters.AddWithValue("@total", CStr(TOTAL))
            cmd.Parameters.AddWithValue("@codigo", txtCodigo.Text)
            ' When no row has that code, ExecuteNonQuery returns 0 and no exception occurs; r
            ' receives that count.
            r = cmd.ExecuteNonQuery


            ' This runs while the update connection is still open; busqueda_producto_Codigo opens
            ' its own connection and reloads txtCantidad from the catalog by code.
            busqueda_producto_Codigo()
            ' txtPiezas shows 0 after every movement that reached this point.
            txtPiezas.Text = 0
        Catch ex As Exception
            ' Errors from the update land here; an error inside busqueda_producto_Codigo shows its
            ' own message there and does not reach this Catch.
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            If cnn.State = ConnectionState.Open Then cnn.Close()
        End Try

    End Sub

    'GUARDAR EL MOVIMIENTO DANDO PIEZAS DE ENTRADA O SALIDA

    ''' <summary>
    ''' True once the movement is stored; the callers change the stock only then.
    ''' </summary>
    Private Function GuardarMovimiento() As Boolean

        ' Inserts one MOV_ALMACEN row built only from the form's current boxes and Usuario. When
        ' any step throws, the Catch shows the error and the function ends without a Return, so
        ' the Boolean result is False and the caller leaves the stock alone.
        Dim cnn As New MySqlConnection
        Dim cmd As New MySqlCommand
        Dim da As New MySqlDataAdapter
        Dim dt As New DataTable
        Dim ds As New DataSet

        Try

            cnn.ConnectionString = strconexion

            cnn.Open()

            cmd.Connection = cnn
            ' FOLIO is always the literal 'S/F'; the other ten values are parameters taken from
            ' the form.
            cmd.CommandText = "INSERT INTO MOV_ALMACEN (TIPO,CANTIDAD,DESCRIPCION,PRODUCTO,PRECIO,PRECIO_VENTA,FECHA,USUARIO,FOLIO,UNIDAD,COD_BARRAS)VALUES(@tipo,@cantidad,@descripcion,@producto,@precio,@precio_venta,@fecha,@usuario,'S/F',@unidad,@cod_barras)"
            cmd.Parameters.AddWithValue("@tipo", cboTipoMovimiento.Text)
            ' CANTIDAD stores the pieces text as typed, not the Integer PIEZAS that the stock
            ' calculation uses.
            cmd.Parameters.AddWithValue("@cantidad", txtPiezas.Text)
            cmd.Parameters.AddWithValue("@descripcion", txtDescripcionMovimiento.Text)
            ' The product is recorded by its description text and barcode; CODIGO is not among the
            ' inserted columns.
            cmd.Parameters.AddWithValue("@producto", txtProducto.Text)
            cmd.Parameters.AddWithValue("@precio", txtPrecio.Text)
            cmd.Parameters.AddWithValue("@precio_venta", txtPrecioVenta.Text)
            ' FECHA is text in day/month/year order; cargar_Movimientos relies on this when it
            ' finds a month and year with LIKE.
            cmd.Parameters.AddWithValue("@fecha", Format(Today, "dd/MM/yyyy"))
            cmd.Parameters.AddWithValue("@usuario", Usuario)
            cmd.Parameters.AddWithValue("@unidad", txtUnidad.Text)
            cmd.Parameters.AddWithValue("@cod_barras", txtCode_Barras.Text)
            cmd.ExecuteNonQuery()
            ' The success message appears before the stock is written, so it confirms the movement
            ' row only.
            MsgBox("Movimiento guardado", MsgBoxStyle.Information, "Movimiento")
            Return True
        Catch ex As Exception
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            If cnn.State = ConnectionState.Open Then cnn.Close()
        End Try

    End Function

    'BOTON ACTUALIZAR
    Private Sub btnActualizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActualizar.Click
        ' Reloads both search combos with the current filter box and clears their text, without
        ' touching the grid or the detail boxes.
        cargar_productosCodigo()
        cargar_productosDescripcion()

        cboPorCodigo.Text = ""
        cboPorDescripcion.Text = ""

    End Sub

    'CHECKEAR ELEMENTOS DEL FILTRADO
    Private Sub chkTodos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTodos.CheckedChanged
        ' Checking this box clears the other three, which raises their CheckedChanged handlers;
        ' those do nothing, because each acts only when its own box becomes checked. Unchecking
        ' leaves all four clear, and then cargar_datos and both combo loaders skip every branch.
        If chkTodos.Checked = True Then
            chkIntervalo0to5.Checked = False
            chkAbajoMax.Checked = False
            chkAbajoMinimo.Checked = False
        End If
    End Sub
    Private Sub chkIntervalo0to5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIntervalo0to5.CheckedChanged
        ' Same rule as chkTodos: checking this box clears the other three.
        If chkIntervalo0to5.Checked = True Then
            chkTodos.Checked = False
            chkAbajoMax.Checked = False
            chkAbajoMinimo.Checked = False
        End If
    End Sub

    'BUSCADOR DE PRODUCTOS POR CODIGO Y DESCRIPCION
    Private Sub cboPorDescripcion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPorDescripcion.SelectedIndexChanged
        ' Looks up the first CATALOGO row whose DESCRIPCION equals the selected text and fills
        ' every detail box, both codes included. When descriptions repeat, the row the query
        ' returns first is the one loaded.
        Dim cnn As New MySqlConnection
        Dim cmd As New MySqlCommand
        Dim da As New MySqlDataAdapter
        Dim dt As New DataTable
        Dim ds As New DataSet

        Dim cod_b = cboPorDescripcion.Text.ToString

        Try
            cnn.ConnectionString = strconexion
            cnn.Open()
            Dim strSQL As String = String.Format("SELECT * FROM CATALOGO WHERE DESCRIPCION = @cod_b")
            da.SelectCommand = New MySqlCommand(strSQL, cnn)
            da.SelectCommand.Parameters.AddWithValue("@cod_b", cod_b)
            da.Fill(ds, "CATALOGO")

            If ds.Tables("CATALOGO").DefaultView.Count > 0 Then

                txtCode_Barras.Text = ds.Tables("CATALOGO").Rows(0).Item("COD_BARRAS").ToString.Trim
                txtCodigo.Text = ds.Tables("CATALOGO").Rows(0).Item("CODIGO").ToString.Trim
                txtProducto.Text = ds.Tables("CATALOGO").Rows(0).Item("DESCRIPCION").ToString.Trim
                txtCantidad.Text = ds.Tables("CATALOGO").Rows(0).Item("CANTIDAD").ToString.Trim
                txtUnidad.Text = ds.Tables("CATALOGO").Rows(0).Item("UNIDAD").ToString.Trim
                txtMinimo.Text = ds.Tables("CATALOGO").Rows(0).Item("MIN").ToString.Trim
                txtMaximo.Text = ds.Tables("CATALOGO").Rows(0).Item("MAX").ToString.Trim
                txtPrecio.Text = ds.Tables("CATALOGO").Rows(0).Item("PRECIOU").ToString.Trim
                txtPrecioVenta.Text = ds.Tables("CATALOGO").Rows(0).Item("PRECIOV").ToString.Trim

                If Not ds.Tables("CATALOGO").Rows(0).Item("IMAGEN").ToString.Trim = String.Empty Then
                    ' A stored path that is missing on this machine gives an information message
                    ' and an empty picture rather than an error.
                    If System.IO.File.Exists(ds.Tables("CATALOGO").Rows(0).Item("IMAGEN").ToString.Trim) Then
                        ptrProducto.Image = New System.Drawing.Bitmap(File.OpenRead(ds.Tables("CATALOGO").Rows(0).Item("IMAGEN").ToString.Trim))
                    Else
                        MsgBox("La Imagen no Se encuentra en el equipo", MsgBoxStyle.Information, "Archivo")
                        ptrProducto.Image = Nothing
                    End If

                Else
                    ptrProducto.Image = Nothing
                End If

                ' The code combo is cleared so that it does not show a code other than the product
                ' now loaded.
                cboPorCodigo.Text = ""

            End If


        Catch ex As Exception
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            If cnn.State = ConnectionState.Open Then cnn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' The counterpart of the description lookup, keyed on CODIGO; it clears the description
    ''' combo's text once a row is found.
    ''' </summary>
    Private Sub cboPorCodigo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPorCodigo.SelectedIndexChanged

        Dim cnn As New MySqlConnection
        Dim cmd As New MySqlCommand
        Dim da As New MySqlDataAdapter
        Dim dt As New DataTable
        Dim ds As New DataSet

        Dim cod_b = cboPorCodigo.Text.ToString

        Try
            cnn.ConnectionString = strconexion
            cnn.Open()
            Dim strSQL As String = String.Format("SELECT * FROM CATALOGO WHERE CODIGO = @cod_b")
            da.SelectCommand = New MySqlCommand(strSQL, cnn)
            da.SelectCommand.Parameters.AddWithValue("@cod_b", cod_b)
            da.Fill(ds, "CATALOGO")

            If ds.Tables("CATALOGO").DefaultView.Count > 0 Then

                txtCode_Barras.Text = ds.Tables("CATALOGO").Rows(0).Item("COD_BARRAS").ToString.Trim
                txtCodigo.Text = ds.Tables("CATALOGO").Rows(0).Item("CODIGO").ToString.Trim
                txtProducto.Text = ds.Tables("CATALOGO").Rows(0).Item("DESCRIPCION").ToString.Trim
                txtCantidad.Text = ds.Tables("CATALOGO").Rows(0).Item("CANTIDAD").ToString.Trim
                txtUnidad.Text = ds.Tables("CATALOGO").Rows(0).Item("UNIDAD").ToString.Trim
                txtMinimo.Text = ds.Tables("CATALOGO").Rows(0).Item("MIN").ToString.Trim
                txtMaximo.Text = ds.Tables("CATALOGO").Rows(0).Item("MAX").ToString.Trim
                txtPrecio.Text = ds.Tables("CATALOGO").Rows(0).Item("PRECIOU").ToString.Trim
                txtPrecioVenta.Text = ds.Tables("CATALOGO").Rows(0).Item("PRECIOV").ToString.Trim

                If Not ds.Tables("CATALOGO").Rows(0).Item("IMAGEN").ToString.Trim = String.Empty Then
                    If System.IO.File.Exists(ds.Tables("CATALOGO").Rows(0).Item("IMAGEN").ToString.Trim) Then
                        ptrProducto.Image = New System.Drawing.Bitmap(File.OpenRead(ds.Tables("CATALOGO").Rows(0).Item("IMAGEN").ToString.Trim))
                    Else
                        MsgBox("La Imagen no Se encuentra en el equipo", MsgBoxStyle.Information, "Archivo")
                        ptrProducto.Image = Nothing
                    End If
                Else
                    ptrProducto.Image = Nothing
                End If

                cboPorDescripcion.Text = ""

            End If


        Catch ex As Exception
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            If cnn.State = ConnectionState.Open Then cnn.Close()
        End Try

    End Sub

    'GENERAR LISTADO FILTRADO
    Private Sub btnGenerar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerar.Click
        ' Applies the checked filter to the grid only; btnActualizar refreshes the combos.
        cargar_datos()
    End Sub

    'CARGAR PRODUCTO POR CLICK EN EL DATAGRIDVIEW DE INVENTARIO
    Private Sub dgvInventario_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvInventario.CellClick
        ' Cell 6 is COD_BARRAS, the last of the seven columns cargar_datos selects, so the clicked
        ' row is reloaded through the barcode lookup, which takes the first product carrying that
        ' barcode.
        txtCode_Barras.Text = dgvInventario.CurrentRow.Cells(6).Value.ToString
        busqueda_producto()
    End Sub

    ''' <summary>
    ''' Binds cboPorCodigo to the distinct CODIGO values that pass the checked filter, in ascending
    ''' order. The conditions are the same as in cargar_datos, so with one filter the combo and the
    ''' grid list the same products. DisplayMember is the caption of the single returned column,
    ''' which is its name, CODIGO.
    ''' </summary>
    Private Sub cargar_productosCodigo()
        Dim cnn As New MySqlConnection
        Dim cmd As New MySqlCommand
        Dim da As New MySqlDataAdapter
        Dim dt As New DataTable
        Dim ds As New DataSet

        Try
            cnn.ConnectionString = strconexion
            cnn.Open()
            Dim strsql As String
            '************************************************TODOS*********************************************************************

            If chkTodos.Checked Then
                strsql = "SELECT DISTINCT CODIGO FROM CATALOGO ORDER BY CODIGO asc"

                da.SelectCommand = New MySqlCommand(strsql, cnn)
                da.Fill(ds)
                Me.cboPorCodigo.DataSource = ds.Tables(0)
                Me.cboPorCodigo.DisplayMember = ds.Tables(0).Columns(0).Caption.ToString()

                '************************************************INTERVALO 0-5*********************************************************************
            ElseIf chkIntervalo0to5.Checked Then

                ' The same inclusive range as the grid's interval filter, read from the same two
                ' boxes.
                strsql = "SELECT DISTINCT CODIGO FROM CATALOGO WHERE CANTIDAD BETWEEN (@menor) AND (@mayor) ORDER BY CODIGO asc"

                da.SelectCommand = New MySqlCommand(strsql, cnn)
                da.SelectCommand.Parameters.AddWithValue("@menor", txtIntervaloMenor.Text)
                da.SelectCommand.Parameters.AddWithValue("@mayor", txtIntervaloMayor.Text)
                da.Fill(ds)
                Me.cboPorCodigo.DataSource = ds.Tables(0)
                Me.cboPorCodigo.DisplayMember = ds.Tables(0).Columns(0).Caption.ToString()

                '*********************************************************************************************************************
            ElseIf chkAbajoMax.Checked Then

                strsql = "SELECT DISTINCT CODIGO FROM CATALOGO WHERE CANTIDAD < MAX ORDER BY CODIGO asc"

                da.SelectCommand = New MySqlCommand(strsql, cnn)
                da.Fill(ds)
                Me.cboPorCodigo.DataSource = ds.Tables(0)
                Me.cboPorCodigo.DisplayMember = ds.Tables(0).Columns(0).Caption.ToString()

                '*********************************************************************************************************************
            ElseIf chkAbajoMinimo.Checked Then

                strsql = "SELECT DISTINCT CODIGO FROM CATALOGO WHERE CANTIDAD < MIN ORDER BY CODIGO asc"
                da.SelectCommand = New MySqlCommand(strsql, cnn)
                da.Fill(ds)
                Me.cboPorCodigo.DataSource = ds.Tables(0)
                Me.cboPorCodigo.DisplayMember = ds.Tables(0).Columns(0).Caption.ToString()

            End If
        Catch ex As Exception
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            If cnn.State = ConnectionState.Open Then cnn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Binds cboPorDescripcion in the same way with distinct DESCRIPCION values. The all-rows
    ''' branch sorts by description; the filtered branches sort by CODIGO.
    ''' </summary>
    Private Sub cargar_productosDescripcion()

        Dim cnn As New MySqlConnection
        Dim cmd As New MySqlCommand
        Dim da As New MySqlDataAdapter
        Dim dt As New DataTable
        Dim ds As New DataSet

        Try
            cnn.ConnectionString = strconexion
            cnn.Open()
            Dim strsql As String
            '************************************************TODOS*********************************************************************
            If chkTodos.Checked Then
                strsql = "SELECT DISTINCT DESCRIPCION FROM CATALOGO ORDER BY DESCRIPCION asc"

                da.SelectCommand = New MySqlCommand(strsql, cnn)
                da.Fill(ds)
                Me.cboPorDescripcion.DataSource = ds.Tables(0)
                Me.cboPorDescripcion.DisplayMember = ds.Tables(0).Columns(0).Caption.ToString()

                '************************************************INTERVALO 0-5*********************************************************************
            ElseIf chkIntervalo0to5.Checked Then

                strsql = "SELECT DISTINCT DESCRIPCION FROM CATALOGO WHERE CANTIDAD BETWEEN (@menor) AND (@mayor) ORDER BY CODIGO asc"

                da.SelectCommand = New MySqlCommand(strsql, cnn)
                da.SelectCommand.Parameters.AddWithValue("@menor", txtIntervaloMenor.Text)
                da.SelectCommand.Parameters.AddWithValue("@mayor", txtIntervaloMayor.Text)
                da.Fill(ds)
                Me.cboPorDescripcion.DataSource = ds.Tables(0)
                Me.cboPorDescripcion.DisplayMember = ds.Tables(0).Columns(0).Caption.ToString()

                '*********************************************************************************************************************
            ElseIf chkAbajoMax.Checked Then

                strsql = "SELECT DISTINCT DESCRIPCION FROM CATALOGO WHERE CANTIDAD < MAX ORDER BY CODIGO asc"

                da.SelectCommand = New MySqlCommand(strsql, cnn)
                da.Fill(ds)
                Me.cboPorDescripcion.DataSource = ds.Tables(0)
                Me.cboPorDescripcion.DisplayMember = ds.Tables(0).Columns(0).Caption.ToString()

                '*********************************************************************************************************************
            ElseIf chkAbajoMinimo.Checked Then

                strsql = "SELECT DISTINCT DESCRIPCION FROM CATALOGO WHERE CANTIDAD < MIN ORDER BY CODIGO asc"
                da.SelectCommand = New MySqlCommand(strsql, cnn)
                da.Fill(ds)
                Me.cboPorDescripcion.DataSource = ds.Tables(0)
                Me.cboPorDescripcion.DisplayMember = ds.Tables(0).Columns(0).Caption.ToString()

            End If
        Catch ex As Exception
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            If cnn.State = ConnectionState.Open Then cnn.Close()
        End Try
    End Sub

    'IMPRIMIR
    Private Sub btnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprimir.Click

        ' Prints whatever dgvInventario holds at that moment, so btnGenerar has to load it first.
        GeneraPDF()
    End Sub

    Private Sub chkAbajoMax_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAbajoMax.CheckedChanged
        ' Same exclusive-choice rule as the other filter boxes.
        If chkAbajoMax.Checked = True Then
            chkTodos.Checked = False
            chkIntervalo0to5.Checked = False
            chkAbajoMinimo.Checked = False
        End If
    End Sub
    Private Sub chkAbajoMinimo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAbajoMinimo.CheckedChanged
        ' Same exclusive-choice rule as the other filter boxes.
        If chkAbajoMinimo.Checked = True Then
            chkTodos.Checked = False
            chkAbajoMax.Checked = False
            chkIntervalo0to5.Checked = False
        End If
    End Sub

#Region "TALVEBEX"
    ''' <summary>
    ''' Loads the movements for the month chosen in cboMes and the year in cboAño.
    ''' </summary>
    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        cargar_Movimientos()
    End Sub

    ''' <summary>
    ''' Loads every MOV_ALMACEN column for rows whose FECHA text contains the chosen month and year,
    ''' and shows them in dgvMovimientos. The match depends on GuardarMovimiento storing FECHA as
    ''' dd/MM/yyyy text. The movements PDF and the Excel export both read this grid, so it has to be
    ''' loaded before either runs.
    ''' </summary>
    Public Sub cargar_Movimientos()
        Dim cnn As New MySqlConnection
        Dim cmd As New MySqlCommand
        Dim da As New MySqlDataAdapter
        Dim ds As New DataSet
        Dim strSQL As String = ""

        Try
            cnn.ConnectionString = strconexion
            cnn.Open()

            strSQL = "SELECT  * FROM MOV_ALMACEN WHERE FECHA Like CONCAT('%', @fecha, '%') ORDER BY ID DESC"
            da.SelectCommand = New MySqlCommand(strSQL, cnn)
            ' The pattern is the two-digit month number, a slash and the year text. Marzo is index
            ' 2, so it gives "03/" plus the year, which LIKE finds inside a stored "15/03/" date.
            ' With no month chosen, SelectedIndex is -1 and the pattern begins "00/".
            da.SelectCommand.Parameters.AddWithValue("@fecha", Format(cboMes.SelectedIndex + 1, "00") & "/" & cboAño.Text.Trim)
            da.Fill(ds)

            'Ordenacion del datagrid por el valor de ID
            Dim dt As DataTable = ds.Tables(0)
            ' The view's ascending ID sort sets the order on screen, whatever the ORDER BY ID DESC
            ' returned.
            dt.DefaultView.Sort = "ID"

            dgvMovimientos.DataSource = dt
        Catch ex As Exception
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            If cnn.State = ConnectionState.Open Then cnn.Close()
        End Try
    End Sub

    'GENERAR PDF
    Public Sub GeneraPDF()
        ' Writes dgvInventario to a letter-size PDF, one line for each row whose first cell holds
        ' a value, in the inventory folder, then passes the path to abrirDocumento. The margins
        ' given are left 30, right 30, top 160 and bottom 30, but all text is drawn at absolute
        ' coordinates on the direct content, so they do not place it. A letter page is 612 by 792
        ' points, with y counted up from the bottom.
        Dim doc As New iTextSharp.text.Document(PageSize.LETTER, 30, 30, 160, 30)
        Dim dest As iTextSharp.text.pdf.PdfWriter
        Dim cb As iTextSharp.text.pdf.PdfContentByte
        Dim bf As iTextSharp.text.pdf.BaseFont
        Dim color As BaseColor = New BaseColor(0, 74, 127)
        Dim linea As String

        ' RowCount acts as a Boolean here: any nonzero count is True.
        If dgvInventario.RowCount Then
            ' There is one file per day, so printing twice on the same day overwrites it.
            linea = str.Trim & "\TALVEBEX\Inventarios\Inventario" & Format(Today, "ddMMyyyy") & ".pdf"
            ' CreateDirectory makes any missing folders on the path and does nothing when they
            ' already exist.
            Directory.CreateDirectory(str.Trim & "\TALVEBEX\Inventarios")
            ' The file is created and closed at once, then opened again below with FileShare.None
            ' for the real write, so no other process can open it while the PDF is built.
            Dim filestream As FileStream = File.Create(str.Trim & "\TALVEBEX\Inventarios\Inventario" & Format(Today, "ddMMyyyy") & ".pdf")
            filestream.Close()

            Try
                Dim salida As New FileStream(linea, FileMode.Create, FileAccess.Write, FileShare.None)
                ' The page event is set before doc.Open, which starts the first page, so that page
                ' also gets the heading.
                dest = PdfWriter.GetInstance(doc, salida)

                Dim evento As itsEvents = New itsEvents
                dest.PageEvent = evento

                doc.Open()
                cb = dest.DirectContent
                ' The header bar runs from 40 to 580 across and 705 to 720 up. The white column
                ' titles drawn at 710 sit inside it. It is drawn before the text block opens.
                cb.SetColorStroke(New BaseColor(0, 74, 127))
                cb.SetColorFill(New BaseColor(0, 74, 127))
                color = New BaseColor(0, 74, 127)
                '*******************************************************
                cb.MoveTo(40, 705)
                cb.LineTo(580, 705)
                cb.LineTo(580, 720)
                cb.LineTo(40, 720)
                cb.ClosePathFillStroke()
                cb.BeginText()
                cb.SetColorFill(BaseColor.WHITE)
                ' GetFont's size 12 is dropped; only its Helvetica Bold base font is kept and set
                ' to 9 points on the next line.
                bf = FontFactory.GetFont(FontFactory.HELVETICA, 12, iTextSharp.text.Font.BOLD).BaseFont
                cb.SetFontAndSize(bf, 9)


                '*******************************************************
                'titulo de encabezado
                cb.ShowTextAligned(0, "MIN", 40, 710, 0)
                ' Each title's x must match its value column below: 40, 65, 90, 130, 195, 280 and
                ' 490, with the first three values drawn 2 to 3 points further right.
                cb.ShowTextAligned(0, "MAX", 65, 710, 0)
                cb.ShowTextAligned(0, "CANT", 90, 710, 0)
                cb.ShowTextAligned(0, "UNIDAD", 130, 710, 0)
                cb.ShowTextAligned(0, "CODIGO", 195, 710, 0)
                cb.ShowTextAligned(0, "DESCRIPCION", 280, 710, 0)
                cb.ShowTextAligned(0, "COD_BARRAS", 490, 710, 0)
                '*******************************************************
                cb.SetColorFill(BaseColor.BLACK)
                Dim i As Integer = "1"
                ' The Integer locals take string literals that Visual Basic converts, so x, the
                ' baseline of the next row, starts at 690, 20 points below the titles at 710, and
                ' drops 14 for each row.
                Dim x As Integer = "690"
                ' The plain font (style 0) at 8 points is used for every row and is set again
                ' after each page break, because a new text block starts there.
                bf = FontFactory.GetFont(FontFactory.HELVETICA, 12, 0).BaseFont
                cb.SetFontAndSize(bf, 8)

                For Each fila As DataGridViewRow In dgvInventario.Rows
                    If fila.Cells(0).Value IsNot Nothing Then
                        ' Page break: on the first page, rows run from 690 down to 60, which is 46
                        ' rows, because the 47th would sit at 46, at most 50. Later pages start at
                        ' 750 and hold 50 rows, down to 64, since the 51st would sit at 50. The
                        ' bar and column titles appear on the first page only.
                        If x <= 50 Then
                            'necesita nueva pagina
                            cb.EndText()
                            'finaliza el texto para poner imagen de la seccion
                            doc.NewPage()
                            'creando nueva pagina
                            x = 750
                            'vuelve a comenzar el texto antes de elementos en la seccion
                            cb.BeginText()
                            cb.SetColorFill(BaseColor.BLACK)
                            cb.SetFontAndSize(bf, 8)
                            'genera los nuevos elementos en la nueva pagina
                        End If
                        ' Cells 0 to 6 are MIN, MAX, CANTIDAD, UNIDAD, CODIGO, DESCRIPCION and
                        ' COD_BARRAS, in the order cargar_datos selects them.
                        cb.ShowTextAligned(0, fila.Cells(0).Value.ToString, 43, x, 0)
                        cb.ShowTextAligned(0, fila.Cells(1).Value.ToString, 67, x, 0)
                        cb.ShowTextAligned(0, fila.Cells(2).Value.ToString, 93, x, 0)
                        cb.ShowTextAligned(0, fila.Cells(3).Value.ToString, 130, x, 0)
                        cb.ShowTextAligned(0, fila.Cells(4).Value.ToString, 195, x, 0)
                        cb.ShowTextAligned(0, fila.Cells(5).Value.ToString, 280, x, 0)
                        cb.ShowTextAligned(0, fila.Cells(6).Value.ToString, 490, x, 0)
                        i = i + 1
                        x = x - 14
                    End If
                Next

                ' The text block is ended before the document closes; doc.Close writes the last
                ' page and completes the file.
                cb.EndText()
                dest.Flush()
                doc.Close()
                ' iTextSharp.LGPLv2.Core closes not the stream it was given: it is closed here.
                salida.Close()
            Catch de As Exception
                ' Any failure is thrown again with its message wrapped, which leaves the method
                ' before abrirDocumento runs; Finally drops the references either way.
                Throw New Exception("Error al generar archivo PDF (" & de.Message & ")")
            Finally
                cb = Nothing
                dest = Nothing
                doc = Nothing
            End Try
            'abre el pdf

            abrirDocumento(linea)
        Else
            ' Shown when the grid has no rows; no file is created in that case.
            MsgBox("No se encontraron Registros", vbInformation, "Aviso")
        End If
    End Sub


#End Region

    Private Sub btnImprimirMovimientos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprimirMovimientos.Click

        ' Sorting by TIPO ascending groups the movements by type before printing, so DEVOLUCION,
        ' ENTRADA, SALIDA and TRASPASO come in that order, and the numbers in the PDF follow this
        ' sorted order. The grid needs a column named TIPO, so the movements must already be
        ' loaded.
        dgvMovimientos.Sort(dgvMovimientos.Columns.Item("TIPO"), System.ComponentModel.ListSortDirection.Ascending)

        GeneraPDF_Movimientos()

    End Sub

    ''' <summary>
    ''' Writes dgvMovimientos to a letter-size PDF as labelled boxes, two to a band: the left box
    ''' spans x 40 to 250 and the right one 310 to 520. The flag y says which column takes the next
    ''' movement, and after a right-hand box x drops 120 for the next band. Bands stand at 690, 570,
    ''' 450, 330 and 210; once x falls to 90, at most 150, the next movement starts a new page at
    ''' 690, so each page holds 10 movements. The file name carries only the month and year text, so
    ''' printing the same month again replaces the file.
    ''' </summary>
    Public Sub GeneraPDF_Movimientos()
        Dim doc As New iTextSharp.text.Document(PageSize.LETTER, 30, 30, 160, 30)
        Dim dest As iTextSharp.text.pdf.PdfWriter
        Dim cb As iTextSharp.text.pdf.PdfContentByte
        Dim bf As iTextSharp.text.pdf.BaseFont
        Dim color As BaseColor = New BaseColor(0, 74, 127)
        Dim linea As String

        ' RowCount is used as a Boolean; dgvMovimientos disallows adding rows, so it counts data
        ' rows only.
        If dgvMovimientos.RowCount Then
            linea = str.Trim & "\TALVEBEX\Inventarios\Movimientos_Mes " & Me.cboMes.Text & "_Año " & Me.cboAño.Text & ".pdf"

            'Verifica si el PDF está ABIERTO
            Try
                ' OpenWrite fails while another program holds the file, and also on any other
                ' write error, such as a denied permission; every such failure shows the open-file
                ' message and ends the method. When the file does not exist yet, the check is
                ' skipped.
                If IO.File.Exists(linea) Then
                    Dim VP As IO.FileStream = IO.File.OpenWrite(linea)
                    VP.Close()
                End If
            Catch ex As Exception
                MsgBox("El PDF esta abierto, por favor cierralo", MsgBoxStyle.Exclamation, "Error")
                Return ''Sale de el procedimiento
            End Try

            Directory.CreateDirectory(str.Trim & "\TALVEBEX\Inventarios")
            Dim filestream As FileStream = File.Create(str.Trim & "\TALVEBEX\Inventarios\Movimientos_Mes " & Me.cboMes.Text & "_Año " & Me.cboAño.Text & ".pdf")
            filestream.Close()

            Try
                Dim salida As New FileStream(linea, FileMode.Create, FileAccess.Write, FileShare.None)
                dest = PdfWriter.GetInstance(doc, salida)

                Dim evento As itsEventsMovimientos = New itsEventsMovimientos
                dest.PageEvent = evento

                doc.Open()
                cb = dest.DirectContent
                ' Unlike GeneraPDF, there is no header bar: the page event draws the heading and
                ' logo, and each movement draws its own colored box.
                cb.BeginText()
                '*******************************************************
                Dim i As Integer = "1"
                Dim x As Integer = "690"
                ' y True means the next movement goes in the left column; it flips after every
                ' box.
                Dim y As Boolean = True
                ' This plain 8-point font is replaced by Helvetica Bold 9 at the first box and
                ' never restored, so all movement text is bold.
                bf = FontFactory.GetFont(FontFactory.HELVETICA, 12, 0).BaseFont
                cb.SetFontAndSize(bf, 8)

                For Each fila As DataGridViewRow In dgvMovimientos.Rows
                    ' Rows whose first cell holds no value are skipped and take no number.
                    If fila.Cells(0).Value <> Nothing Then
                        ' A band is drawn only while x is above 150; the lowest band, at 210, puts
                        ' its last line at x-80, which is 130.
                        If x > 150 Then
                            If y = True Then
                                ' The box color follows the type text in cell 1, one color for
                                ' each of the four types. Any other text sets no color, so the box
                                ' takes the current fill: the black left by the previous
                                ' movement's values, or the PDF default of black on the first box.
                                If fila.Cells(1).Value.ToString = "ENTRADA" Then
                                    cb.SetColorStroke(New BaseColor(15, 255, 23))
                                    cb.SetColorFill(New BaseColor(15, 255, 23))
                                    color = New BaseColor(15, 255, 23)
                                ElseIf fila.Cells(1).Value.ToString = "SALIDA" Then
                                    cb.SetColorStroke(New BaseColor(0, 148, 255))
                                    cb.SetColorFill(New BaseColor(0, 148, 255))
                                    color = New BaseColor(0, 148, 255)
                                ElseIf fila.Cells(1).Value.ToString = "DEVOLUCION" Then
                                    cb.SetColorStroke(New BaseColor(255, 40, 44))
                                    cb.SetColorFill(New BaseColor(255, 40, 44))
                                    color = New BaseColor(255, 40, 44)
                                ElseIf fila.Cells(1).Value.ToString = "TRASPASO" Then
                                    cb.SetColorStroke(New BaseColor(255, 212, 40))
                                    cb.SetColorFill(New BaseColor(255, 212, 40))
                                    color = New BaseColor(255, 212, 40)
                                Else
                                End If

                                ' The colored box spans from x up to x+20, and the "Movimiento
                                ' numero" title sits at x+6 inside it. Labels and values run from
                                ' x-8 down to x-80 in steps of 8, which the 120-point band step
                                ' clears.
                                ' A path may not stand inside a text block, which closes around each box.
                                cb.EndText()
                                cb.MoveTo(40, x)
                                cb.LineTo(250, x)
                                cb.LineTo(250, x + 20)
                                cb.LineTo(40, x + 20)
                                ' Fill paints the rectangle with the fill color only; the stroke
                                ' color set above plays no part in it.
                                cb.Fill()
                                cb.BeginText()
                                cb.SetColorFill(BaseColor.WHITE)
                                bf = FontFactory.GetFont(FontFactory.HELVETICA, 12, iTextSharp.text.Font.BOLD).BaseFont
                                cb.SetFontAndSize(bf, 9)

                                ' i numbers the printed movements from 1 across all pages, in the
                                ' grid's sorted order.
                                cb.ShowTextAligned(0, "Movimiento numero:" & i, 50, x + 6, 0)

                                cb.SetColorFill(BaseColor.BLUE)
                                bf = FontFactory.GetFont(FontFactory.HELVETICA, 12, iTextSharp.text.Font.BOLD).BaseFont
                                cb.SetFontAndSize(bf, 9)

                                cb.ShowTextAligned(0, "TIPO", 40, x - 8, 0)
                                cb.ShowTextAligned(0, "CANT", 40, x - 16, 0)
                                cb.ShowTextAligned(0, "UNIDAD", 40, x - 24, 0)
                                cb.ShowTextAligned(0, "DESCRIPCION", 40, x - 32, 0)
                                cb.ShowTextAligned(0, "PRODUCTO", 40, x - 40, 0)
                                cb.ShowTextAligned(0, "PRECIO", 40, x - 48, 0)
                                cb.ShowTextAligned(0, "PRECIO VENTA", 40, x - 56, 0)
                                cb.ShowTextAligned(0, "FECHA", 40, x - 64, 0)
                                cb.ShowTextAligned(0, "USUARIO", 40, x - 72, 0)
                                cb.ShowTextAligned(0, "FOLIO", 40, x - 80, 0)

                                cb.SetColorFill(BaseColor.BLACK)

                                ' Cells 1 to 9 are printed against the labels in order, except
                                ' UNIDAD, which takes cell 10; each value's x starts just right of
                                ' its label.
                                cb.ShowTextAligned(0, fila.Cells(1).Value.ToString, 65, x - 8, 0)
                                cb.ShowTextAligned(0, fila.Cells(2).Value.ToString, 67, x - 16, 0)
                                cb.ShowTextAligned(0, fila.Cells(10).Value.ToString, 80, x - 24, 0)
                                cb.ShowTextAligned(0, fila.Cells(3).Value.ToString, 107, x - 32, 0)
                                cb.ShowTextAligned(0, fila.Cells(4).Value.ToString, 96, x - 40, 0)
                                cb.ShowTextAligned(0, fila.Cells(5).Value.ToString, 80, x - 48, 0)
                                cb.ShowTextAligned(0, fila.Cells(6).Value.ToString, 110, x - 56, 0)
                                cb.ShowTextAligned(0, fila.Cells(7).Value.ToString, 75, x - 64, 0)
                                cb.ShowTextAligned(0, fila.Cells(8).Value.ToString, 84, x - 72, 0)
                                cb.ShowTextAligned(0, fila.Cells(9).Value.ToString, 73, x - 80, 0)

                                i = i + 1
                                ' The next movement goes in the right column of the same band, at
                                ' the same x.
                                y = False
                            ElseIf y = False Then
                                If fila.Cells(1).Value.ToString = "ENTRADA" Then
                                    cb.SetColorStroke(New BaseColor(15, 255, 23))
                                    cb.SetColorFill(New BaseColor(15, 255, 23))
                                    color = New BaseColor(15, 255, 23)
                                ElseIf fila.Cells(1).Value.ToString = "SALIDA" Then
                                    cb.SetColorStroke(New BaseColor(0, 148, 255))
                                    cb.SetColorFill(New BaseColor(0, 148, 255))
                                    color = New BaseColor(0, 148, 255)
                                ElseIf fila.Cells(1).Value.ToString = "DEVOLUCION" Then
                                    cb.SetColorStroke(New BaseColor(255, 40, 44))
                                    cb.SetColorFill(New BaseColor(255, 40, 44))
                                    color = New BaseColor(255, 40, 44)
                                ElseIf fila.Cells(1).Value.ToString = "TRASPASO" Then
                                    cb.SetColorStroke(New BaseColor(255, 212, 40))
                                    cb.SetColorFill(New BaseColor(255, 212, 40))
                                    color = New BaseColor(255, 212, 40)
                                Else
                                End If

                                ' The right box is the left one moved 270 points across: box from
                                ' 310 to 520, title at 320, labels at 310, and each value 270
                                ' points right of its left-hand position.
                                cb.EndText()
                                cb.MoveTo(310, x)
                                cb.LineTo(520, x)
                                cb.LineTo(520, x + 20)
                                cb.LineTo(310, x + 20)
                                cb.Fill()
                                cb.BeginText()
                                cb.SetColorFill(BaseColor.WHITE)
                                bf = FontFactory.GetFont(FontFactory.HELVETICA, 12, iTextSharp.text.Font.BOLD).BaseFont
                                cb.SetFontAndSize(bf, 9)

                                cb.ShowTextAligned(0, "Movimiento numero:" & i, 320, x + 6, 0)

                                cb.SetColorFill(BaseColor.BLUE)
                                bf = FontFactory.GetFont(FontFactory.HELVETICA, 12, iTextSharp.text.Font.BOLD).BaseFont
                                cb.SetFontAndSize(bf, 9)

                                cb.ShowTextAligned(0, "TIPO", 310, x - 8, 0)
                                cb.ShowTextAligned(0, "CANT", 310, x - 16, 0)
                                cb.ShowTextAligned(0, "UNIDAD", 310, x - 24, 0)
                                cb.ShowTextAligned(0, "DESCRIPCION", 310, x - 32, 0)
                                cb.ShowTextAligned(0, "PRODUCTO", 310, x - 40, 0)
                                cb.ShowTextAligned(0, "PRECIO", 310, x - 48, 0)
                                cb.ShowTextAligned(0, "PRECIO VENTA", 310, x - 56, 0)
                                cb.ShowTextAligned(0, "FECHA", 310, x - 64, 0)
                                cb.ShowTextAligned(0, "USUARIO", 310, x - 72, 0)
                                cb.ShowTextAligned(0, "FOLIO", 310, x - 80, 0)

                                cb.SetColorFill(BaseColor.BLACK)

                                cb.ShowTextAligned(0, fila.Cells(1).Value.ToString, 335, x - 8, 0)
                                cb.ShowTextAligned(0, fila.Cells(2).Value.ToString, 337, x - 16, 0)
                                cb.ShowTextAligned(0, fila.Cells(10).Value.ToString, 350, x - 24, 0)
                                cb.ShowTextAligned(0, fila.Cells(3).Value.ToString, 377, x - 32, 0)
                                cb.ShowTextAligned(0, fila.Cells(4).Value.ToString, 366, x - 40, 0)
                                cb.ShowTextAligned(0, fila.Cells(5).Value.ToString, 350, x - 48, 0)
                                cb.ShowTextAligned(0, fila.Cells(6).Value.ToString, 380, x - 56, 0)
                                cb.ShowTextAligned(0, fila.Cells(7).Value.ToString, 345, x - 64, 0)
                                cb.ShowTextAligned(0, fila.Cells(8).Value.ToString, 354, x - 72, 0)
                                cb.ShowTextAligned(0, fila.Cells(9).Value.ToString, 343, x - 80, 0)

                                i = i + 1
                                ' Only a right-hand box lowers x, so every band is filled left box
                                ' first, then right; from 690 it goes to 570 here.
                                x = x - 120
                                y = True
                            End If
                        Else
                            'necesita nueva pagina
                            cb.EndText()
                            'finaliza el texto para poner imagen de la seccion
                            doc.NewPage()
                            'creando nueva pagina
                            x = 690
                            'vuelve a comenzar el texto antes de elementos en la seccion
                            cb.BeginText()

                            ' The row that found no room is drawn here at 690 on the new page, in
                            ' the column that y names, with the same layout as the first band.
                            If y = True Then
                                If fila.Cells(1).Value.ToString = "ENTRADA" Then
                                    cb.SetColorStroke(New BaseColor(15, 255, 23))
                                    cb.SetColorFill(New BaseColor(15, 255, 23))
                                    color = New BaseColor(15, 255, 23)
                                ElseIf fila.Cells(1).Value.ToString = "SALIDA" Then
                                    cb.SetColorStroke(New BaseColor(0, 148, 255))
                                    cb.SetColorFill(New BaseColor(0, 148, 255))
                                    color = New BaseColor(0, 148, 255)
                                ElseIf fila.Cells(1).Value.ToString = "DEVOLUCION" Then
                                    cb.SetColorStroke(New BaseColor(255, 40, 44))
                                    cb.SetColorFill(New BaseColor(255, 40, 44))
                                    color = New BaseColor(255, 40, 44)
                                ElseIf fila.Cells(1).Value.ToString = "TRASPASO" Then
                                    cb.SetColorStroke(New BaseColor(255, 212, 40))
                                    cb.SetColorFill(New BaseColor(255, 212, 40))
                                    color = New BaseColor(255, 212, 40)
                                Else
                                End If

                                cb.EndText()
                                ' The first box on a new page stands at 690, as on the first page,
                                ' which leaves the page event's heading and logo above it.
                                cb.MoveTo(40, x)
                                cb.LineTo(250, x)
                                cb.LineTo(250, x + 20)
                                cb.LineTo(40, x + 20)
                                cb.Fill()
                                cb.BeginText()
                                cb.SetColorFill(BaseColor.WHITE)
                                bf = FontFactory.GetFont(FontFactory.HELVETICA, 12, iTextSharp.text.Font.BOLD).BaseFont
                                cb.SetFontAndSize(bf, 9)

                                cb.ShowTextAligned(0, "Movimiento numero:" & i, 50, x + 6, 0)

                                cb.SetColorFill(BaseColor.BLUE)
                                bf = FontFactory.GetFont(FontFactory.HELVETICA, 12, iTextSharp.text.Font.BOLD).BaseFont
                                cb.SetFontAndSize(bf, 9)

                                cb.ShowTextAligned(0, "TIPO", 40, x - 8, 0)
                                cb.ShowTextAligned(0, "CANT", 40, x - 16, 0)
                                cb.ShowTextAligned(0, "UNIDAD", 40, x - 24, 0)
                                cb.ShowTextAligned(0, "DESCRIPCION", 40, x - 32, 0)
                                cb.ShowTextAligned(0, "PRODUCTO", 40, x - 40, 0)
                                cb.ShowTextAligned(0, "PRECIO", 40, x - 48, 0)
                                cb.ShowTextAligned(0, "PRECIO VENTA", 40, x - 56, 0)
                                cb.ShowTextAligned(0, "FECHA", 40, x - 64, 0)
                                cb.ShowTextAligned(0, "USUARIO", 40, x - 72, 0)
                                cb.ShowTextAligned(0, "FOLIO", 40, x - 80, 0)

                                cb.SetColorFill(BaseColor.BLACK)
                                cb.ShowTextAligned(0, fila.Cells(1).Value.ToString, 65, x - 8, 0)
                                cb.ShowTextAligned(0, fila.Cells(2).Value.ToString, 67, x - 16, 0)
                                cb.ShowTextAligned(0, fila.Cells(10).Value.ToString, 80, x - 24, 0)
                                cb.ShowTextAligned(0, fila.Cells(3).Value.ToString, 107, x - 32, 0)
                                cb.ShowTextAligned(0, fila.Cells(4).Value.ToString, 96, x - 40, 0)
                                cb.ShowTextAligned(0, fila.Cells(5).Value.ToString, 80, x - 48, 0)
                                cb.ShowTextAligned(0, fila.Cells(6).Value.ToString, 110, x - 56, 0)
                                cb.ShowTextAligned(0, fila.Cells(7).Value.ToString, 75, x - 64, 0)
                                cb.ShowTextAligned(0, fila.Cells(8).Value.ToString, 84, x - 72, 0)
                                cb.ShowTextAligned(0, fila.Cells(9).Value.ToString, 73, x - 80, 0)

                                ' y becomes False so that the next row fills the right column of
                                ' this first band.
                                i = i + 1
                                y = False
                            ElseIf y = False Then
                                If fila.Cells(1).Value.ToString = "ENTRADA" Then
                                    cb.SetColorStroke(New BaseColor(15, 255, 23))
                                    cb.SetColorFill(New BaseColor(15, 255, 23))
                                    color = New BaseColor(15, 255, 23)
                                ElseIf fila.Cells(1).Value.ToString = "SALIDA" Then
                                    cb.SetColorStroke(New BaseColor(0, 148, 255))
                                    cb.SetColorFill(New BaseColor(0, 148, 255))
                                    color = New BaseColor(0, 148, 255)
                                ElseIf fila.Cells(1).Value.ToString = "DEVOLUCION" Then
                                    cb.SetColorStroke(New BaseColor(255, 40, 44))
                                    cb.SetColorFill(New BaseColor(255, 40, 44))
                                    color = New BaseColor(255, 40, 44)
                                ElseIf fila.Cells(1).Value.ToString = "TRASPASO" Then
                                    cb.SetColorStroke(New BaseColor(255, 212, 40))
                                    cb.SetColorFill(New BaseColor(255, 212, 40))
                                    color = New BaseColor(255, 212, 40)
                                Else
                                End If

                                cb.EndText()
                                cb.MoveTo(310, x)
                                cb.LineTo(520, x)
                                cb.LineTo(520, x + 20)
                                cb.LineTo(310, x + 20)
                                cb.Fill()
                                cb.BeginText()
                                cb.SetColorFill(BaseColor.WHITE)
                                bf = FontFactory.GetFont(FontFactory.HELVETICA, 12, iTextSharp.text.Font.BOLD).BaseFont
                                cb.SetFontAndSize(bf, 9)

                                cb.ShowTextAligned(0, "Movimiento numero:" & i, 320, x + 6, 0)

                                cb.SetColorFill(BaseColor.BLUE)
                                bf = FontFactory.GetFont(FontFactory.HELVETICA, 12, iTextSharp.text.Font.BOLD).BaseFont
                                cb.SetFontAndSize(bf, 9)

                                cb.ShowTextAligned(0, "TIPO", 310, x - 8, 0)
                                cb.ShowTextAligned(0, "CANT", 310, x - 16, 0)
                                cb.ShowTextAligned(0, "UNIDAD", 310, x - 24, 0)
                                cb.ShowTextAligned(0, "DESCRIPCION", 310, x - 32, 0)
                                cb.ShowTextAligned(0, "PRODUCTO", 310, x - 40, 0)
                                cb.ShowTextAligned(0, "PRECIO", 310, x - 48, 0)
                                cb.ShowTextAligned(0, "PRECIO VENTA", 310, x - 56, 0)
                                cb.ShowTextAligned(0, "FECHA", 310, x - 64, 0)
                                cb.ShowTextAligned(0, "USUARIO", 310, x - 72, 0)
                                cb.ShowTextAligned(0, "FOLIO", 310, x - 80, 0)

                                cb.SetColorFill(BaseColor.BLACK)

                                cb.ShowTextAligned(0, fila.Cells(1).Value.ToString, 335, x - 8, 0)
                                cb.ShowTextAligned(0, fila.Cells(2).Value.ToString, 337, x - 16, 0)
                                cb.ShowTextAligned(0, fila.Cells(10).Value.ToString, 350, x - 24, 0)
                                cb.ShowTextAligned(0, fila.Cells(3).Value.ToString, 377, x - 32, 0)
                                cb.ShowTextAligned(0, fila.Cells(4).Value.ToString, 366, x - 40, 0)
                                cb.ShowTextAligned(0, fila.Cells(5).Value.ToString, 350, x - 48, 0)
                                cb.ShowTextAligned(0, fila.Cells(6).Value.ToString, 380, x - 56, 0)
                                cb.ShowTextAligned(0, fila.Cells(7).Value.ToString, 345, x - 64, 0)
                                cb.ShowTextAligned(0, fila.Cells(8).Value.ToString, 354, x - 72, 0)
                                cb.ShowTextAligned(0, fila.Cells(9).Value.ToString, 343, x - 80, 0)

                                i = i + 1
                                ' As in the main path, a right-hand box lowers x by 120 and hands
                                ' the next movement to the left column.
                                x = x - 120
                                y = True
                            End If
                        End If
                    End If
                Next

                ' The last text block closes before doc.Close; a count that ends on a left box
                ' leaves the right half of that band empty.
                cb.EndText()
                dest.Flush()
                doc.Close()
                ' iTextSharp.LGPLv2.Core closes not the stream it was given: it is closed here.
                salida.Close()
            Catch de As Exception
                ' As in GeneraPDF, a failure leaves through this Throw, and abrirDocumento is not
                ' reached.
                Throw New Exception("Error al generar archivo PDF (" & de.Message & ")")
            Finally
                cb = Nothing
                dest = Nothing
                doc = Nothing
            End Try
            'abre el pdf

            abrirDocumento(linea)
        Else
            MsgBox("No se encontraron Registros", vbInformation, "Aviso")
        End If
    End Sub

    Private Sub btnGenerarXml_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerarXml.Click
        ' MsgBox blocks until it is dismissed, so the export starts only after the user closes
        ' this notice.
        MsgBox("Se esta generando el documento en Excel, no cerrar la aplicacion hasta que finalice", MsgBoxStyle.Information, "Generacion de Excel")
        ' RunWorkerAsync raises DoWork on a background thread and passes 2000 as e.Argument. A
        ' second click while the export is still running makes RunWorkerAsync throw, because the
        ' worker is busy.
        BackgroundWorker1.RunWorkerAsync(2000)
    End Sub
    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' Exports whatever dgvMovimientos holds at the moment DoWork runs.
        GridAExcel(dgvMovimientos)
    End Sub
    ''' <summary>
    ''' Copies a grid into a new sheet named "Movimientos del Mes" in a new Excel workbook: column
    ''' names in row 1, then each grid row as one sheet row, written one cell at a time. The
    ''' workbook is made visible and left unsaved for the user. Returns True when the copy completes
    ''' and False when an Excel call throws.
    ''' </summary>
    Public Function GridAExcel(ByVal ElGrid As DataGridView) As Boolean

        Dim oExcel As New Microsoft.Office.Interop.Excel.Application
        Dim oBook As Microsoft.Office.Interop.Excel.Workbook
        Dim oSheet As New Microsoft.Office.Interop.Excel.Worksheet
        'Crear el libro 
        '******************************************

        Try
            oBook = oExcel.Workbooks.Add()
            ' Worksheets.Add inserts a new sheet into the new workbook, and that sheet is the one
            ' named and filled.
            oSheet = oBook.Worksheets.Add()
            oSheet.Name = "Movimientos del Mes"

            Dim ColumnasTotal As Integer
            Dim FilasTotal As Integer
            'Cargar los valores iniciales 
            ColumnasTotal = ElGrid.ColumnCount
            FilasTotal = ElGrid.RowCount

            ' Cargar encabezados de columnas 
            ' **************************************

            For i As Integer = 1 To ColumnasTotal
                ' Headers use each column's Name, not its header text; with three columns, grid
                ' columns 0, 1 and 2 go to sheet cells (1,1), (1,2) and (1,3).
                oSheet.Cells(1, i) = ElGrid.Columns(i - 1).Name.ToString
            Next

            'Cargar todos los registros a la Hoja 
            ' ***************************************

            For filas As Integer = 0 To FilasTotal - 1
                For Col As Integer = 0 To ColumnasTotal - 1

                    ' Excel cells are 1-based and row 1 holds the headers, so grid cell (0,0) goes
                    ' to sheet cell (2,1).
                    oSheet.Cells(filas + 2, Col + 1) = ElGrid.Rows(filas).Cells(Col).Value

                Next
            Next


            oSheet.Rows(1).Font.Bold = 1
            'El rango (1) indica que la fila se pone en negrita


            oSheet.Rows(1).HorizontalAlignment = 3
            ' El area del Rango (1) esta delimitada para todo el numero de columnas que tenga la Hoja 

            '*****************************************
            ' ajuste a tamaño o ancho de columnas 
            '*****************************************
            oSheet.Columns.AutoFit()
            ' Making Excel visible hands the workbook to the user; the references are cleared, but
            ' Excel stays open with the unsaved book.
            oExcel.Application.Visible = True
            oSheet = Nothing
            oBook = Nothing
            oExcel = Nothing

        Catch eEXCEL As Exception
            'Usar el Interception de Excepciones para personalizar los mensajes de error  
            MsgBox(eEXCEL.Message, MsgBoxStyle.Critical, "Error al exportar a Excel")
            Return False
        Finally
            MsgBox("Se Genero el Documento de Excel Correctamente, Guarde el archivo antes de Cerrar", MsgBoxStyle.Information, "Excel")
        End Try
        Return True
    End Function


    ''' <summary>
    ''' Page event for the inventory PDF: at the start of each page it writes "Inventario" in
    ''' Helvetica Bold 14 at (230, 745), above the bar that GeneraPDF draws on the first page from
    ''' 705 to 720. It opens and ends its own text block, which is why GeneraPDF calls EndText
    ''' before NewPage.
    ''' </summary>
    Public Class itsEvents
        Inherits PdfPageEventHelper

        Public Sub New()
        End Sub
        ''' <summary>
        ''' iText calls this when a page starts: once when doc.Open begins the first page and again
        ''' at every NewPage.
        ''' </summary>
        Public Overrides Sub OnStartPage(ByVal writer As iTextSharp.text.pdf.PdfWriter, ByVal document As iTextSharp.text.Document)
            Dim cb As iTextSharp.text.pdf.PdfContentByte
            cb = writer.DirectContent
            cb.BeginText()
            Dim bf As iTextSharp.text.pdf.BaseFont = FontFactory.GetFont(FontFactory.HELVETICA, 12, iTextSharp.text.Font.BOLD).BaseFont
            cb.SetFontAndSize(bf, 14)
            cb.SetColorFill(BaseColor.BLACK)
            cb.ShowTextAligned(0, "Inventario", 230, 745, 0)
            cb.EndText()
        End Sub
    End Class

    ''' <summary>
    ''' Page event for the movements PDF: each new page gets a heading with the month and year from
    ''' the form's combos, followed by the logo image at fixed coordinates.
    ''' </summary>
    Public Class itsEventsMovimientos
        Inherits PdfPageEventHelper

        Public Sub New()
        End Sub
        ''' <summary>
        ''' Runs at the start of every page, first at doc.Open and then at each NewPage, the same as
        ''' in itsEvents.
        ''' </summary>
        Public Overrides Sub OnStartPage(ByVal writer As iTextSharp.text.pdf.PdfWriter, ByVal document As iTextSharp.text.Document)
            Dim cb As iTextSharp.text.pdf.PdfContentByte
            cb = writer.DirectContent
            cb.BeginText()
            Dim bf As iTextSharp.text.pdf.BaseFont = FontFactory.GetFont(FontFactory.HELVETICA, 12, iTextSharp.text.Font.BOLD).BaseFont
            cb.SetFontAndSize(bf, 14)
            cb.SetColorFill(BaseColor.BLACK)
            ' frmInventario here is the form's Visual Basic default instance, and its combo text
            ' is what the heading shows.
            cb.ShowTextAligned(0, "Movimientos del Mes de " & frmInventario.cboMes.Text & " y Año " & frmInventario.cboAño.Text, 250, 745, 0)
            cb.EndText()

            'imagen representativa del sistema
            Dim logoTalvebex As iTextSharp.text.Image = imagenPdf(My.Resources.talvebexNombre, System.Drawing.Imaging.ImageFormat.Png)
            ' Scaled to 200 by 57 points with its lower-left corner at (50, 720), the logo covers
            ' x 50 to 250 and y 720 to 777, ending where the heading text begins at x 250, while
            ' the first band's boxes reach up only to 710.
            logoTalvebex.SetAbsolutePosition(50, 720)
            logoTalvebex.ScaleAbsoluteWidth(200)
            logoTalvebex.ScaleAbsoluteHeight(57)
            ' document.Add places an image that has an absolute position at those coordinates
            ' rather than in the text flow.
            document.Add(logoTalvebex)

        End Sub
    End Class
End Class
