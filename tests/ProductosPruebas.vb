Imports System.Drawing
Imports System.IO
Imports System.Reflection
Imports System.Text
Imports Facturacion.My
Imports iTextSharp.text.pdf

''' <summary>
''' Ribbon Herramientas → PRODUCTOS: catalogue, inventory, purchase requisition and point of sale,
''' each driven from the main window on CATALOGO rows of the test's own (codes ending in its tag).
''' </summary>
Public Class ProductosPruebas
    Implements IDisposable

    ''' <summary>Unique per test: every CODIGO, DESCRIPCION, COD_BARRAS and EMPRESA carries it.</summary>
    Private ReadOnly marca As String = "PR" & (DateTime.Now.Ticks Mod 10000000000L).ToString()

    ''' <summary>Puts a product of this test into CATALOGO; returns its description.</summary>
    Private Function Producto(letra As String, cantidad As Integer, min As Integer, max As Integer, costo As String, venta As String) As String
        ' The code is letra & marca and the barcode is "B" & letra & marca. For example, letter
        ' "A" with tag "PR1234567890" gives code "APR1234567890". ESTADO '1' makes the product
        ' active, and IMAGEN is left empty.
        Dim descripcion = "PRUEBA " & letra & " " & marca
        Ejecutar("INSERT INTO CATALOGO (CODIGO,DESCRIPCION,COD_BARRAS,CANTIDAD,UNIDAD,IMAGEN,ESTADO,MIN,MAX,PRECIOU,PRECIOV) " &
                 "VALUES (@p0,@p1,@p2,@p3,'PIEZA','','1',@p4,@p5,@p6,@p7)",
                 letra & marca, descripcion, Barras(letra), cantidad, min, max, costo, venta)
        ' Callers pick the product in the form lists by this description.
        Return descripcion
    End Function

    ''' <summary>
    ''' The barcode carries both letter and tag, so every product of a test has its own barcode.
    ''' </summary>
    Private Function Barras(letra As String) As String
        Return "B" & letra & marca
    End Function

    Private Function Cantidad(letra As String) As Integer
        ' Stock is read by barcode; Rows(0) throws when the product is missing, which fails the
        ' test.
        Return CInt(Consulta("SELECT CANTIDAD FROM CATALOGO WHERE COD_BARRAS = @p0", Barras(letra)).Rows(0)(0))
    End Function

    ''' <summary>An issuer of this test whose LOGO is a picture that exists.</summary>
    Private Function Emisor() As String
        ' LOGO points at a real picture so the PDFs can draw it. The name ends in " " & marca,
        ' which Dispose's LIKE matches, as it does the "SIN LOGO" issuer.
        Dim logo = Imagen("logo")
        Ejecutar("INSERT INTO EMISORES (EMPRESA, RFCEMISOR, LOGO, EMAIL) VALUES (@p0, 'XAXX010101000', @p1, 'ventas@example.com')", "EMISOR " & marca, logo)
        Return "EMISOR " & marca
    End Function

    ''' <summary>A small picture file of this test in Datos.</summary>
    Private Function Imagen(nombre As String) As String
        Iniciar()
        Dim archivo = Path.Combine(Datos, nombre & marca & ".png")
        ' A blank 40 × 20 bitmap is enough. Using disposes it after Save, so the file is not held
        ' open when a form copies or loads it.
        Using b As New Bitmap(40, 20)
            b.Save(archivo, Imaging.ImageFormat.Png)
        End Using
        Return archivo
    End Function

    ''' <summary>Picks the item whose text is given, as a user's choice in the list does.</summary>
    Private Shared Sub Elegir(combo As ComboBox, texto As String)
        ' FindStringExact needs the whole text, ignoring case, and returns -1 when nothing
        ' matches, which clears the selection. Setting SelectedIndex raises SelectedIndexChanged
        ' as a user's choice does.
        combo.SelectedIndex = combo.FindStringExact(texto)
    End Sub

    ''' <summary>Raises a control's event as the user's act does, through its On... method.</summary>
    Private Shared Sub Lanzar(control As Control, metodo As String, e As EventArgs)
        ' The On... methods are protected, so they are found by name with NonPublic and Instance
        ' and invoked with the given event args.
        control.GetType().GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {e})
    End Sub

    ''' <summary>Enter pressed in a box, as a scanner ends a code.</summary>
    Private Shared Sub Enter(caja As TextBox)
        Lanzar(caja, "OnKeyDown", New KeyEventArgs(Keys.Enter))
    End Sub

    ''' <summary>
    ''' Reads back the Code 39 barcode that a PDF's first page shows: its image 44 pixels high
    ''' (30 of bars, 14 of caption), scanned along a row of bars, 1 pixel a narrow element.
    ''' </summary>
    Private Shared Function CodigoDeBarras(archivo As String) As String
        ' Each entry is a nine-element narrow/wide pattern (1 = wide), in the same order as the
        ' characters "0123456789*" below, so index i of patrones is character i.
        Dim patrones = {"000110100", "100100001", "001100001", "101100000", "000110001", "100110000", "001110000", "000100101", "100100100", "001100100", "010010100"}
        Dim lector As New PdfReader(archivo)
        Dim objetos = lector.GetPageN(1).GetAsDict(PdfName.Resources).GetAsDict(PdfName.Xobject)
        ' The barcode is the single XObject on page 1 that is 44 pixels high and has a soft mask.
        ' Single throws if there is none or more than one.
        Dim imagen = objetos.Keys.Cast(Of PdfName).Select(Function(k) CType(PdfReader.GetPdfObject(objetos.Get(k)), PRStream)).Single(Function(i) i.GetAsNumber(PdfName.Height).IntValue = 44 AndAlso i.Contains(PdfName.Smask))
        Dim ancho = imagen.GetAsNumber(PdfName.Width).IntValue
        ' GetStreamBytes gives the decoded pixels. They are read three bytes a pixel, so (row ×
        ' width + x) × 3 is the first channel of pixel (x, row).
        Dim pixeles = PdfReader.GetStreamBytes(imagen)
        Dim tramos As New List(Of Integer)
        For x = 0 To ancho - 1
            ' Row 15 lies within the 30 rows of bars, and a first channel below 128 counts as
            ' black.
            Dim negro = pixeles((15 * ancho + x) * 3) < 128
            ' tramos holds run lengths alternating black, white, black. A new run opens on black
            ' when the count is even and on white when it is odd, so leading white pixels are
            ' skipped. For example, pixels W W B W B B give [1, 1, 2].
            If negro = (tramos.Count Mod 2 = 0) Then tramos.Add(0)
            If tramos.Count > 0 Then tramos(tramos.Count - 1) += 1
        Next
        lector.Close()
        Dim codigo As New StringBuilder
        ' Each character takes 9 elements plus one narrow gap, or 10 runs. (Count - 1) \ 10 + 1
        ' characters are read, so a trailing white run adds none: 39 or 40 runs both give 4
        ' characters.
        For c = 0 To (tramos.Count - 1) \ 10
            ' A run wider than one pixel counts as wide. A pattern not found in patrones gives -1,
            ' and the indexing then throws.
            Dim patron = String.Concat(tramos.Skip(c * 10).Take(9).Select(Function(t) If(t > 1, "1", "0")))
            codigo.Append("0123456789*"(Array.IndexOf(patrones, patron)))
        Next
        ' Trim strips the start and stop asterisks.
        Return codigo.ToString().Trim("*"c)
    End Function

    ''' <summary>A path (x y m, x y l) between BT and ET, which a PDF does not allow.</summary>
    Private Const TrazoEnTexto As String = "BT\n(?:(?!ET\n).*\n)*?[-\d.]+ [-\d.]+ [ml]\n"

    Private Function Carpeta(nombre As String) As String
        ' The forms' output folders live under Datos\TALVEBEX.
        Return Path.Combine(Datos, "TALVEBEX", nombre)
    End Function

    <Fact>
    Public Sub CatalogoAgregaConImagenBuscaModificaDesactivaYReactiva()
        Dim mdi = IniciarSesion("admin", "admin")
        Clic(mdi.btnCatalogo)
        Dim f = MyProject.Forms.frmCatalogo
        Dim descripcion = "PRUEBA CATALOGO " & marca
        ' The picture lives in Datos; saving the product copies it into TALVEBEX\Catalogo.
        Dim foto = Imagen("foto")

        f.btnNuevo.PerformClick()
        f.cboDescripcion.Text = descripcion
        f.txtCodigo.Text = "C" & marca
        f.txtCodeBarras.Text = Barras("C")
        f.cboUnidad.Text = "PIEZA"
        f.txtPrecio.Text = "10.50"
        f.txtPrecioVenta.Text = "15.75"
        ' The file dialog opens from a click on the image box, and ElegirArchivo answers it with
        ' foto.
        ElegirArchivo(f.OpenFileDialog1, foto, Sub() Clic(f.txtImagen))
        ' Empty minimum and maximum are refused, on saving as on updating.
        f.txtMinimo.Text = ""
        f.txtMaximo.Text = ""
        f.btnGuardar.PerformClick()
        ' The refusal reuses the min/max message, and no row is written.
        Assert.Contains("Valores | No puede ser mayor el valor Minimo que el Maximo", Mensajes)
        Assert.Equal(0, Consulta("SELECT * FROM CATALOGO WHERE CODIGO = @p0", "C" & marca).Rows.Count)
        f.txtMinimo.Text = "0"
        f.txtMaximo.Text = "10"
        f.btnGuardar.PerformClick()
        Esperar()

        ' The copy keeps the picture's file name. IMAGEN stores the copy's path, compared after
        ' making the slashes uniform.
        Dim copia = Path.Combine(Carpeta("Catalogo"), Path.GetFileName(foto))
        Dim fila = Consulta("SELECT * FROM CATALOGO WHERE CODIGO = @p0", "C" & marca).Rows(0)
        Assert.Equal(descripcion, fila("DESCRIPCION"))
        Assert.Equal("1", fila("ESTADO"))
        Assert.Equal(15.75D, fila("PRECIOV"))
        Assert.True(File.Exists(copia))
        Assert.Equal(copia.Replace("/", "\"), fila("IMAGEN").ToString().Replace("/", "\"))

        ' Reopening the form reloads its list, so the new description can be picked.
        f.Close()
        Clic(mdi.btnCatalogo)
        f = MyProject.Forms.frmCatalogo
        Elegir(f.cboDescripcion, descripcion)
        Assert.Equal("C" & marca, f.txtCodigo.Text)
        Assert.Equal("15.75", f.txtPrecioVenta.Text)
        ' Picking the product loads its picture from the stored path.
        Assert.NotNull(f.ptrProducto.Image)

        f.btnModificar.PerformClick()
        f.txtMinimo.Text = ""
        f.txtMaximo.Text = ""
        ' Cleared so the list holds only the update's refusal.
        Mensajes.Clear()
        f.btnActualizar.PerformClick()
        Assert.Equal({"Valores | No puede ser mayor el valor Minimo que el Maximo"}, Mensajes)
        f.txtMinimo.Text = "0"
        f.txtMaximo.Text = "10"
        f.txtPrecioVenta.Text = "16.25"
        f.btnActualizar.PerformClick()
        Esperar()
        ' Once the bounds are valid, Actualizar stores the new sale price.
        Assert.Equal(16.25D, Consulta("SELECT PRECIOV FROM CATALOGO WHERE CODIGO = @p0", "C" & marca).Rows(0)(0))
        ' A code edited after Modificar matches no row: nothing is saved, and the user is told.
        f.btnModificar.PerformClick()
        f.txtCodigo.Text = "D" & marca
        Mensajes.Clear()
        f.btnActualizar.PerformClick()
        Assert.Equal({"Alerta | No se encontró el registro a modificar"}, Mensajes)
        Assert.Equal(1, Consulta("SELECT * FROM CATALOGO WHERE CODIGO = @p0", "C" & marca).Rows.Count)
        ' Cancelar leaves edit mode before the product is picked again.
        f.btnCancelar.PerformClick()

        Elegir(f.cboDescripcion, descripcion)
        ' Borrar deactivates rather than deletes. ESTADO becomes "0" and the product leaves the
        ' active list; with chkInactivos checked it can be picked again, and Activar sets "1".
        f.btnBorrar.PerformClick()
        Esperar()
        Assert.Equal("0", Consulta("SELECT ESTADO FROM CATALOGO WHERE CODIGO = @p0", "C" & marca).Rows(0)(0))
        Assert.Equal(-1, f.cboDescripcion.FindStringExact(descripcion))
        f.chkInactivos.Checked = True
        Elegir(f.cboDescripcion, descripcion)
        Assert.Equal("C" & marca, f.txtCodigo.Text)
        f.btnActivar.PerformClick()
        Esperar()
        Assert.Equal("1", Consulta("SELECT ESTADO FROM CATALOGO WHERE CODIGO = @p0", "C" & marca).Rows(0)(0))
        ' No step logged an error.
        Assert.DoesNotContain(Mensajes, Function(m) m.StartsWith("Error"))
    End Sub

    ''' <summary>
    ''' Answers the file dialog that abrir opens with the given file, as a user who types its path
    ''' and presses Open. The box-answering timer is held meanwhile, or it would cancel the dialog.
    ''' </summary>
    Private Shared Sub ElegirArchivo(dialogo As FileDialog, archivo As String, abrir As Action)
        ' The field is private and shared, so it is reached by reflection on Programa.
        Dim respondedor = CType(GetType(Programa).GetField("respondedor", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing), Timer)
        ' campo reads a private instance field of the dialog by name. The fields read are "form",
        ' "fileNameComboBox" and "openSaveButton".
        Dim campo = Function(nombre As String) GetType(FileDialog).GetField(nombre, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialogo)
        ' A WinForms Timer ticks on the UI thread and keeps ticking while ShowDialog runs its
        ' modal loop, so the handler can act on the open dialog.
        Dim reloj As New Timer With {.Interval = 20}
        AddHandler reloj.Tick, Sub()
                                   Dim forma = CType(campo("form"), Form)
                                   ' Until the dialog's form exists and is visible, the tick does
                                   ' nothing, and polling continues every 20 ms.
                                   If forma Is Nothing OrElse Not forma.Visible Then Return
                                   ' The timer is stopped first, so the path is typed and Open
                                   ' pressed just once.
                                   reloj.Stop()
                                   CType(campo("fileNameComboBox"), ComboBox).Text = archivo
                                   CType(campo("openSaveButton"), Button).PerformClick()
                               End Sub
        ' respondedor stops before the local timer starts. The Finally disposes the local timer
        ' and restarts respondedor even if abrir throws.
        respondedor.Stop()
        reloj.Start()
        Try
            abrir()
        Finally
            reloj.Dispose()
            respondedor.Start()
        End Try
    End Sub

    <Fact>
    Public Sub CatalogoRechazaUnaDescripcionRepetida()
        Dim mdi = IniciarSesion("admin", "admin")
        Clic(mdi.btnCatalogo)
        Dim f = MyProject.Forms.frmCatalogo
        ' Another terminal saves the same description after this form listed the products.
        Dim descripcion = Producto("D", 0, 0, 10, "1", "2")
        ' The form listed its products before this row was inserted, so the duplicate must be
        ' caught when saving.
        f.btnNuevo.PerformClick()
        f.cboDescripcion.Text = descripcion
        f.txtCodigo.Text = "E" & marca
        f.cboUnidad.Text = "PIEZA"
        f.btnGuardar.PerformClick()
        Esperar()
        ' Only the message's end is checked; the row count shows that no second row was written.
        Assert.Contains(Mensajes, Function(m) m.EndsWith("| Ya Existe el Registro"))
        Assert.Equal(1, Consulta("SELECT * FROM CATALOGO WHERE DESCRIPCION = @p0", descripcion).Rows.Count)
    End Sub

    <Fact>
    Public Sub InventarioRegistraUnaEntradaYRechazaUnaSalidaMayorQueElStock()
        ' Stock 5, minimum 1, maximum 20, cost 10.00, sale price 14.50.
        Producto("I", 5, 1, 20, "10.00", "14.50")
        ' IMAGEN is set to Datos\ plus the picture's file name, which is the very file Imagen
        ' wrote, so the form has a picture to show.
        Ejecutar("UPDATE CATALOGO SET IMAGEN = @p0 WHERE CODIGO = @p1", Datos & "\" & Path.GetFileName(Imagen("foto")), "I" & marca)
        Dim mdi = IniciarSesion("admin", "admin")
        Clic(mdi.btnInventario)
        Dim f = MyProject.Forms.frmInventario
        ' A movement before a product is loaded asks for the fields.
        f.cboTipoMovimiento.Text = "ENTRADA"
        f.txtPiezas.Text = "3"
        f.txtDescripcionMovimiento.Text = "sin producto"
        f.btnEntrada.PerformClick()
        ' Only the fields refusal is logged, since no product is loaded yet.
        Assert.Equal({"Error | Llena todos los campos"}, Mensajes)
        f.txtCode_Barras.Text = Barras("I")
        ' Enter in the barcode box loads the product as a scanner does, showing stock 5 and its
        ' picture.
        Enter(f.txtCode_Barras)
        Assert.Equal("5", f.txtCantidad.Text)
        Assert.NotNull(f.ptrProducto.Image)

        f.cboTipoMovimiento.Text = "ENTRADA"
        f.txtPiezas.Text = "3"
        f.txtDescripcionMovimiento.Text = "compra de prueba"
        f.btnEntrada.PerformClick()
        Esperar()
        ' The entry raises the stock by 3 to 8, both in CATALOGO and on the form.
        Assert.Equal(8, Cantidad("I"))
        Assert.Equal("8", f.txtCantidad.Text)
        Dim mov = Consulta("SELECT * FROM MOV_ALMACEN WHERE COD_BARRAS = @p0", Barras("I"))
        Assert.Equal(1, mov.Rows.Count)
        ' Skip(1) drops ID. The next ten columns are TIPO, CANTIDAD, DESCRIPCION, PRODUCTO,
        ' PRECIO, PRECIO_VENTA, FECHA, USUARIO, FOLIO and UNIDAD, compared as text; the date is
        ' dd/MM/yyyy and FOLIO is "S/F".
        Assert.Equal({"ENTRADA", "3", "compra de prueba", "PRUEBA I " & marca, "10.00", "14.50", Format(Today, "dd/MM/yyyy"), "admin", "S/F", "PIEZA"},
                     mov.Rows(0).ItemArray.Skip(1).Take(10).Select(Function(v) v.ToString()).ToArray())

        f.txtCodigo.Text = "I" & marca
        ' This time the product is loaded by its code, and the same button records an exit: SALIDA
        ' of 9 against a stock of 8.
        Enter(f.txtCodigo)
        f.cboTipoMovimiento.Text = "SALIDA"
        f.txtPiezas.Text = "9"
        f.btnEntrada.PerformClick()
        Esperar()
        ' The exit is refused: stock stays at 8 and no second movement row is written.
        Assert.Contains(Mensajes, Function(m) m.EndsWith("| No Hay Ese Numero de Piezas en Stock, Retira menos o Solicita mas Stock"))
        Assert.Equal(8, Cantidad("I"))
        Assert.Equal(1, Consulta("SELECT * FROM MOV_ALMACEN WHERE COD_BARRAS = @p0", Barras("I")).Rows.Count)

        ' A movement that is not stored (its description is too long) leaves the stock as it is.
        f.cboTipoMovimiento.Text = "ENTRADA"
        f.txtPiezas.Text = "2"
        ' 300 characters keep the movement from being stored, so the stock must stay at 8.
        f.txtDescripcionMovimiento.Text = New String("x"c, 300)
        f.btnEntrada.PerformClick()
        Esperar()
        Assert.Equal(8, Cantidad("I"))

        ' Of two products with no barcode, the one loaded by its code alone receives the entry.
        Ejecutar("INSERT INTO CATALOGO (CODIGO,DESCRIPCION,COD_BARRAS,CANTIDAD,MIN,MAX) VALUES (@p0,@p0,'',2,0,10), (@p1,@p1,'',5,0,10)", "J" & marca, "K" & marca)
        f.txtCodigo.Text = "J" & marca
        Enter(f.txtCodigo)
        f.txtDescripcionMovimiento.Text = "sin codigo de barras"
        ' ENTRADA and 2 pieces are still on the form, so J goes from 2 to 4 and K stays at 5.
        f.btnEntrada.PerformClick()
        Esperar()
        Assert.Equal({4, 5}, {"J", "K"}.Select(Function(c) CInt(Consulta("SELECT CANTIDAD FROM CATALOGO WHERE CODIGO = @p0", c & marca).Rows(0)(0))))
    End Sub

    <Fact>
    Public Sub InventarioImprimeLaExistenciaDeTodosLosProductos()
        ' S and T are two products of this test; both codes must appear in the printout.
        Producto("S", 3, 0, 10, "1", "2")
        Producto("T", 7, 2, 10, "1", "2")
        Dim mdi = IniciarSesion("admin", "admin")
        Clic(mdi.btnInventario)
        Dim f = MyProject.Forms.frmInventario
        f.pagMovimientos.SelectedTab = f.pagTabla
        f.btnGenerar.PerformClick()
        ' Column 6 of the grid holds the barcode, and T's row is found by it.
        Dim i = f.dgvInventario.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(6).Value.ToString() = Barras("T")).Index
        f.dgvInventario.CurrentCell = f.dgvInventario.Rows(i).Cells(0)
        ' CurrentCell is set before the click event is raised, so the handler sees the selected
        ' row and loads T's code.
        Lanzar(f.dgvInventario, "OnCellClick", New DataGridViewCellEventArgs(0, i))
        Assert.Equal("T" & marca, f.txtCodigo.Text)

        f.btnImprimir.PerformClick()
        Esperar()
        ' The file is named Inventario plus today's date as ddMMyyyy.
        Dim texto = TextoPdf(Path.Combine(Carpeta("Inventarios"), "Inventario" & Format(Today, "ddMMyyyy") & ".pdf"))
        ' PDF text strings are written in parentheses, so "(code)" is text drawn on the page.
        Assert.Contains("(S" & marca & ")", texto)
        Assert.Contains("(T" & marca & ")", texto)
        ' TrazoEnTexto matches a moveto or lineto inside a BT…ET text object; none may appear.
        Assert.DoesNotMatch(TrazoEnTexto, texto)
    End Sub

    <Fact>
    Public Sub InventarioMuestraImprimeYExportaLosMovimientosDelMes()
        Producto("M", 5, 0, 10, "1", "2")
        ' The dates are dd/MM/yyyy: two fall in January 2011 and 05/11/2011 falls in November. The
        ' date also serves as the description.
        For Each fecha In {"05/01/2011", "05/11/2011", "21/01/2011"}
            Ejecutar("INSERT INTO MOV_ALMACEN (TIPO,CANTIDAD,DESCRIPCION,PRODUCTO,PRECIO,PRECIO_VENTA,FECHA,USUARIO,FOLIO,UNIDAD,COD_BARRAS) " &
                     "VALUES ('ENTRADA','1',@p0,@p1,'1','2',@p0,'admin','S/F','PIEZA',@p2)", fecha, "PRUEBA M " & marca, Barras("M"))
        Next
        Dim mdi = IniciarSesion("admin", "admin")
        Clic(mdi.btnInventario)
        Dim f = MyProject.Forms.frmInventario
        f.pagMovimientos.SelectedTab = f.TabPage1
        ' Month index 0 is January, as the "Enero" in the file name below confirms.
        f.cboMes.SelectedIndex = 0
        f.cboAño.Text = "2011"
        f.btnBuscar.PerformClick()
        ' Column 11 is the barcode and column 7 the date. Only this product's two January rows are
        ' listed.
        Dim fechas = f.dgvMovimientos.Rows.Cast(Of DataGridViewRow).Where(Function(r) r.Cells(11).Value.ToString() = Barras("M")).Select(Function(r) r.Cells(7).Value.ToString())
        Assert.Equal({"05/01/2011", "21/01/2011"}, fechas.ToArray())

        f.btnImprimirMovimientos.PerformClick()
        Esperar()
        Dim texto = TextoPdf(Path.Combine(Carpeta("Inventarios"), "Movimientos_Mes Enero_Año 2011.pdf"))
        Assert.Contains("(Movimientos del Mes de Enero y A", texto)
        Assert.Contains("(21/01/2011)", texto)
        Assert.DoesNotContain("(05/11/2011)", texto)
        Assert.DoesNotMatch(TrazoEnTexto, texto)

        Dim csv = Path.Combine(Datos, "excel", "Movimientos del Mes.csv")
        ' The old file is deleted so a stale export cannot pass.
        File.Delete(csv)
        f.btnGenerarXml.PerformClick()
        ' Polls for up to ten seconds while the worker is busy, with Esperar(100) between checks.
        ' If the file is still missing, ReadAllLines then fails the test.
        Dim limite = Now.AddSeconds(10)
        Do While f.BackgroundWorker1.IsBusy AndAlso Now < limite
            Esperar(100)
        Loop
        ' The export runs on the worker's thread and reads the grid of the form on screen.
        Dim lineas = File.ReadAllLines(csv)
        Assert.StartsWith("ID,TIPO,CANTIDAD,DESCRIPCION,PRODUCTO", lineas(0))
        ' The lines ending in this test's barcode are the two January movements.
        Assert.Equal(2, lineas.Count(Function(l) l.EndsWith("," & Barras("M"))))
        Assert.DoesNotContain(Mensajes, Function(m) m.StartsWith("Error"))
    End Sub

    <Fact>
    Public Sub RequisicionPideHastaElMaximoImprimeYAvanzaElNumero()
        Dim empresa = Emisor()
        ' A has stock 4 and maximum 10; B has stock 12 and maximum 10.
        Dim a = Producto("A", 4, 1, 10, "12.50", "20")
        Dim b = Producto("B", 12, 1, 10, "3.25", "5")
        Dim antes = CInt(Consulta("SELECT NO_REQ FROM REQUISICION WHERE ID = 1").Rows(0)(0))
        Dim mdi = IniciarSesion("admin", "admin")
        Clic(mdi.btnRequisicion)
        Dim f = MyProject.Forms.frmRequisicion
        Elegir(f.cboEmisor, empresa)
        ' B is chosen first so it becomes row 0, and A becomes row 1.
        Elegir(f.cboDescripcion, b)
        Elegir(f.cboDescripcion, a)
        Dim filas = f.dgvRequisicion.Rows.Cast(Of DataGridViewRow).ToList()
        ' Cells(3) is the quantity to order. B, at 12 over a maximum of 10, asks 0, and A asks 10
        ' - 4 = 6.
        Assert.Equal({"0", "6"}, filas.Select(Function(r) r.Cells(3).Value.ToString()).ToArray())
        ' Cells(8) is quantity × cost: 6 × 12.50 = 75.
        Assert.Equal(75D, CDec(filas(1).Cells(8).Value))

        f.dgvRequisicion.CurrentCell = filas(0).Cells(3)
        filas(0).Cells(3).Value = "2"
        ' The value and current cell are set before CellEndEdit is raised, so the total is
        ' recomputed: 2 × 3.25 = 6.50, plus 75, gives 81.5.
        Lanzar(f.dgvRequisicion, "OnCellEndEdit", New DataGridViewCellEventArgs(3, 0))
        Assert.Equal(81.5D, CDec(f.txtTotal.Text))
        f.txtDepartamento.Text = "ALMACEN"
        f.btnGenerar.PerformClick()
        Esperar()

        ' The PDF is named with the number read before generating, and the stored NO_REQ then goes
        ' up by one.
        Dim texto = TextoPdf(Path.Combine(Carpeta("Requisicion"), "RequisicionNum" & antes & ".pdf"))
        Assert.Contains("(" & a & ")", texto)
        Assert.Contains("(TOTAL 81.5", texto)
        Assert.Equal(antes + 1, CInt(Consulta("SELECT NO_REQ FROM REQUISICION WHERE ID = 1").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub RequisicionDeDosPaginasConCentavosYSinLogo()
        Dim empresa = Emisor()
        ' This issuer's LOGO names a file that is never written, so its requisition must print
        ' without a picture.
        Ejecutar("INSERT INTO EMISORES (EMPRESA, RFCEMISOR, LOGO) VALUES (@p0, 'XAXX010101000', @p1)", "SIN LOGO " & marca, Path.Combine(Datos, "falta.png"))
        Dim c = Producto("C", 0, 0, 38, "99999.99", "1")
        Dim mdi = IniciarSesion("admin", "admin")
        Clic(mdi.btnRequisicion)
        Dim f = MyProject.Forms.frmRequisicion
        ' The first issuer is chosen and then replaced, so a logo left over from the first choice
        ' would show on the page.
        Elegir(f.cboEmisor, empresa)
        Elegir(f.cboEmisor, "SIN LOGO " & marca)
        ' Resetting to -1 makes each pick of the same product a real change, so 41 rows are added.
        For i = 1 To 41
            f.cboDescripcion.SelectedIndex = -1
            Elegir(f.cboDescripcion, c)
        Next
        ' Maximum 38 less stock 0 orders 38, and 38 × 99,999.99 = 3,799,999.62, cents kept.
        Assert.Equal(3799999.62D, CDec(f.dgvRequisicion.Rows(0).Cells(8).Value))
        ' The file name is taken before Generar, which advances the number.
        Dim archivo = Path.Combine(Carpeta("Requisicion"), "RequisicionNum" & f.txtNoRequisicion.Text & ".pdf")
        f.btnGenerar.PerformClick()
        Esperar()

        ' The 41st row opens page 2 below its header, and no page shows the other issuer's logo.
        Dim lector As New PdfReader(archivo)
        ' Page 2's raw content stream is decoded as Windows-1252 text so its Tm operators can be
        ' searched.
        Dim pagina2 = Encoding.GetEncoding(1252).GetString(lector.GetPageContent(2))
        Dim imagenes = lector.GetPageN(1).GetAsDict(PdfName.Resources).GetAsDict(PdfName.Xobject)
        lector.Close()
        Assert.Contains(" 600 Tm", pagina2)
        Assert.DoesNotContain(" 750 Tm", pagina2)
        ' Page 1 has no XObject dictionary, so no image was drawn.
        Assert.Null(imagenes)
    End Sub

    <Fact>
    Public Sub PuntoDeVentaCobraYLaNotaSeLeePorSuCodigoDeBarras()
        Dim empresa = Emisor()
        Producto("V", 10, 1, 20, "60", "100")
        ' V sells for 100 and W for 50.
        Dim w = Producto("W", 5, 1, 20, "30", "50")
        Dim mdi = IniciarSesion("admin", "admin")
        Clic(mdi.btnPuntoVenta)
        Dim f = MyProject.Forms.frmPuntoVenta
        ' The folio shown on opening names the note, and it is checked to advance by one.
        Dim folio = f.txtNoFolio.Text
        ' Cobrar with nothing to charge shows the notice, twice, and keeps the folio.
        f.txtCobrar.PerformClick()
        f.txtCobrar.PerformClick()
        ' Both presses only warn, and the folio is not consumed.
        Assert.Equal({"Aviso | No se encontraron Registros", "Aviso | No se encontraron Registros"}, Mensajes)
        Assert.Equal(folio, f.txtNoFolio.Text)
        Elegir(f.cboEmisor, empresa)
        For i = 1 To 2
            f.txtCode_Barras.Text = Barras("V")
            ' Two scans of V make 200; adding W's 50 gives 250. IVA at 16% is 40, for a total of
            ' 290.
            Enter(f.txtCode_Barras)
        Next
        Elegir(f.cboDescripcion, w)
        f.btnAgregar.PerformClick()
        Assert.Equal({"250", "40", "290"}, {f.txtImporte.Text, f.txtIva.Text, f.txtTotal.Text})

        f.txtCobrar.PerformClick()
        Esperar()
        Assert.DoesNotContain(Mensajes, Function(m) m.StartsWith("Error"))
        Dim ticket = TextoPdf(Path.Combine(Carpeta("Requisicion"), "NotaNum" & folio & ".pdf"))
        Assert.Contains("(Nota de Venta No. " & folio & ")", ticket)
        Assert.Contains("(" & empresa & ")", ticket)
        ' Charging takes 2 of V (10 → 8) and 1 of W (5 → 4).
        Assert.Equal(8, Cantidad("V"))
        Assert.Equal(4, Cantidad("W"))
        ' NO_FOLIO in row 1 of REQUISICION and the folio box both move to the next folio.
        Assert.Equal(CInt(folio) + 1, CInt(Consulta("SELECT NO_FOLIO FROM REQUISICION WHERE ID = 1").Rows(0)(0)))
        Assert.Equal(CStr(CInt(folio) + 1), f.txtNoFolio.Text)

        ' The barcode ddMMyyyy + folio, read back as frmFacturarNota reads it.
        Dim codigo = CodigoDeBarras(Path.Combine(Carpeta("Requisicion"), "NotaNum" & folio & ".pdf"))
        ' The 12-digit code is today's ddMMyyyy followed by the folio padded to four digits.
        Assert.Equal(Format(Today, "ddMMyyyy") & folio.PadLeft(4, "0"c), codigo)
        ' The code is split back apart. Characters 9 to 12 give the folio, and CStr(CInt()) drops
        ' the leading zeros. Characters 1 to 8 give the date as dd/MM/yyyy, which finds the note's
        ' movements.
        Dim nota = Consulta("SELECT * FROM MOV_ALMACEN WHERE FOLIO = @p0 AND FECHA = @p1 AND PRODUCTO LIKE @p2 ORDER BY ID",
                            CStr(CInt(Mid(codigo, 9, 4))), Mid(codigo, 1, 2) & "/" & Mid(codigo, 3, 2) & "/" & Mid(codigo, 5, 4), "%" & marca)
        ' Columns 1, 2, 4 and 6 are type, quantity, product and sale price. The two scans of V
        ' form one row with quantity 2.
        Assert.Equal({"SALIDA 2 PRUEBA V " & marca & " 100.00", "SALIDA 1 " & w & " 50.00"},
                     nota.Rows.Cast(Of DataRow).Select(Function(r) r(1) & " " & r(2) & " " & r(4) & " " & r(6)).ToArray())

        ' Without IVA, an item added afterwards shows no IVA either.
        f.chkIva.Checked = False
        ' After charging, the ticket starts empty, so one V gives 100 with 0 IVA.
        f.txtCode_Barras.Text = Barras("V")
        Enter(f.txtCode_Barras)
        Assert.Equal({"100", "0", "100"}, {f.txtImporte.Text, f.txtIva.Text, f.txtTotal.Text})
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Movements are matched by barcode or product suffix, and catalogue rows by code suffix,
        ' which also covers J and K with their empty barcodes. Issuers are matched by a name
        ' ending in " " & marca.
        Cerrar()
        Ejecutar("DELETE FROM MOV_ALMACEN WHERE COD_BARRAS LIKE @p0 OR PRODUCTO LIKE @p0", "%" & marca)
        Ejecutar("DELETE FROM CATALOGO WHERE CODIGO LIKE @p0", "%" & marca)
        Ejecutar("DELETE FROM EMISORES WHERE EMPRESA LIKE @p0", "% " & marca)
    End Sub
End Class
