Imports System.IO
Imports Facturacion.My
Imports iTextSharp.text.pdf

''' <summary>
''' Reports (ribbon REPORTES, frmGraficador) over invoices of the test's own customer, first in
''' the list: two in January 2016 and one in November 2016, stored as the program writes them,
''' with the customer's name as their comment.
''' </summary>
Public Class ReportesPruebas
    Implements IDisposable

    ''' <summary>
    ''' The random eight hex characters give each test instance a customer no other run shares, so
    ''' the exact invoice lists asserted below hold and Dispose removes only this instance's rows.
    ''' </summary>
    Private ReadOnly cliente As String = "0 REPORTES " & Guid.NewGuid().ToString("N").Substring(0, 8)
    Private mdi As frmMdi
    Private frm As frmGraficador

    Public Sub New()
        Ejecutar("INSERT INTO CUENTAS (NOMBRE, FAMILIA) VALUES (@p0, @p0)", cliente)
        ' Each entry is "invoice suffix|date", split on "|"; for example "A2|31/01/2016" stores
        ' invoice cliente-A2 dated 31/01/2016. Two entries fall in January and one in November.
        For Each f In {"A1|15/01/2016", "A2|31/01/2016", "A3|15/11/2016"}
            ' The amounts are stored as formatted text. COMENTARIO takes the customer name, which
            ' the search by comment relies on.
            Ejecutar("INSERT INTO FACTURACION (CLIENTE, RFC, FACTURA, FECHA, SUBTOTAL, TOTAL, MONEDA, FAMILIA, METODO_PAGO, COMENTARIO) " &
                     "VALUES (@p0, 'RPT010101AAA', @p1, @p2, '$1,234.50', '$1,432.02', 'MXN', @p0, '01 Efectivo', @p0)",
                     cliente, cliente & "-" & f.Split("|"c)(0), f.Split("|"c)(1))
        Next
        ' IniciarSesion calls Responder, so boxes shown during login and the ribbon click are
        ' already answered.
        mdi = IniciarSesion("admin", "admin")
        Clic(mdi.btnReportes)
        frm = MyProject.Forms.frmGraficador
    End Sub

    ''' <summary>Year, month (0 = Enero) and report type, as a user chooses them.</summary>
    Private Sub Elegir(mes As Integer, tipo As String)
        frm.cboAño.Text = "2016"
        ' The month combo is indexed from zero, so 0 selects January and 10 selects November.
        frm.cboMes.SelectedIndex = mes
        frm.cboTipoReporte.Text = tipo
    End Sub

    ''' <summary>A user's search: year, month, report type, value, then BUSCAR DATOS.</summary>
    Private Sub Buscar(mes As Integer, tipo As String, dato As String)
        Elegir(mes, tipo)
        frm.cboDatos.Text = dato
        ' BUSCAR DATOS is on the main window's ribbon, not on frm, so the click goes through mdi.
        Clic(mdi.btnBuscarDatos)
    End Sub

    ''' <summary>The customer's report for each month (0 = Enero), each one charted with GRAFICAR.</summary>
    Private Sub Graficar(ParamArray meses() As Integer)
        For Each mes In meses
            ' Each month is searched and then charted, so the chart gains one series per month in
            ' the order given.
            Buscar(mes, "CLIENTE", cliente)
            Clic(mdi.btnGraficar)
        Next
    End Sub

    Private Function Facturas() As List(Of String)
        ' Reads the FACTURA cell of every grid row as a string, in grid order.
        Return frm.dgvOp.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("FACTURA").Value)).ToList()
    End Function

    <Fact>
    Public Sub BuscarDatosLlenaLaRejillaConLasFacturasDelClienteEnElMes()
        Buscar(0, "CLIENTE", cliente)
        ' Only A1 and A2 fall in month 0, since A3 is dated November. The total is compared as the
        ' stored text.
        Assert.Equal({cliente & "-A1", cliente & "-A2"}, Facturas())
        Assert.Equal("$1,432.02", frm.dgvOp.Rows(0).Cells("TOTAL").Value)
    End Sub

    <Fact>
    Public Sub ElegirClienteMuestraAlPrimeroConSusFacturasDelMes()
        ' No BUSCAR DATOS click follows, so choosing the type alone must fill cboDatos and the
        ' grid.
        Elegir(0, "CLIENTE")
        Assert.Equal(cliente, frm.cboDatos.Text)
        Assert.Equal({cliente & "-A1", cliente & "-A2"}, Facturas())
    End Sub

    <Fact>
    Public Sub GraficarUnaBusquedaPorComentarioLaNombraEnLaGraficaYEnElPdf()
        Elegir(0, "COMENTARIO")
        ' The search goes through frm's own search box. The comment column holds the customer
        ' name, so January matches A1 and A2, and the single point's value is 2.
        frm.txtBuscar.Text = cliente
        frm.btnBuscar.PerformClick()
        Clic(mdi.btnGraficar)
        Dim serie = frm.chrOp.Series.Single()
        Assert.Equal({"REPORTE COMENTARIO - " & cliente & " - Enero", "2"}, {serie.Name, serie.Points.Single().YValues(0).ToString()})
        Clic(mdi.btnImprimir)
        ' File names embed a timestamp of fixed width, so the greatest name is the newest report.
        Dim lector As New PdfReader(Directory.GetFiles(Path.Combine(Datos, "TALVEBEX", "Reportes"), "reporte*.pdf").Max())
        Assert.Contains("(REPORTE COMENTARIO - " & cliente & " - Enero)", Text.Encoding.ASCII.GetString(lector.GetPageContent(1)))
    End Sub

    <Fact>
    Public Sub ElReportePorMetodoDePagoEncuentraLoQueGuardanLasFacturas()
        ' Passing "" leaves cboDatos to the list the form fills. Index 0 is then chosen and
        ' searched again in month 10, where A3 was stored as '01 Efectivo'.
        Buscar(10, "METODO DE PAGO", "")
        frm.cboDatos.SelectedIndex = 0 ' the list's first entry: cash
        Clic(mdi.btnBuscarDatos)
        Assert.Contains(cliente & "-A3", Facturas())
    End Sub

    <Fact>
    Public Sub GraficarDibujaUnaSeriePorBusquedaGuardada()
        Graficar(0, 10)
        Assert.Equal({"REPORTE CLIENTE - " & cliente & " - Enero", "REPORTE CLIENTE - " & cliente & " - Noviembre"},
                     frm.chrOp.Series.Select(Function(s) s.Name))
        Assert.Equal({2.0, 1.0}, frm.chrOp.Series.Select(Function(s) s.Points.Single().YValues(0)))
        ' contTablas and dtTotal are the program's shared state. Two charted searches make two
        ' tables, and the second, at index 1, holds only A3.
        Assert.Equal(2, contTablas)
        Assert.Equal(1, dtTotal(1).Rows.Count)
    End Sub

    <Fact>
    Public Sub ImprimirEscribeElPdfConLasTablasYLaGrafica()
        Graficar(0)
        Clic(mdi.btnImprimir)
        Dim pdf = Directory.GetFiles(Path.Combine(Datos, "TALVEBEX", "Reportes"), "reporte*.pdf").Max()
        Assert.Matches("reporte\d{8}_\d{6}\.pdf$", pdf)
        Dim lector As New PdfReader(pdf)
        ' Page 1 holds the tables and page 2 the chart.
        Assert.Equal(2, lector.NumberOfPages)
        Dim pagina1 = Text.Encoding.ASCII.GetString(lector.GetPageContent(1))
        Assert.Contains("(REPORTE CLIENTE - " & cliente & " - Enero)", pagina1)
        Assert.Contains("(31/01/2016)", pagina1)
        ' Page 2 shows the chart's image, as large as the chart on screen.
        Dim imagenes = lector.GetPageN(2).GetAsDict(PdfName.Resources).GetAsDict(PdfName.Xobject)
        ' Reads the Width of every image XObject on page 2 and expects one to equal the chart
        ' control's width.
        Assert.Contains(frm.chrOp.Width, imagenes.Keys.Cast(Of PdfName).Select(Function(k) CType(PdfReader.GetPdfObject(imagenes.Get(k)), PdfDictionary).GetAsNumber(PdfName.Width).IntValue))
    End Sub

    <Fact>
    Public Sub GenerarXlsEscribeUnaHojaPorTablaConLasFilasDeLaRejilla()
        Graficar(0, 10)
        ' One CSV is expected per charted table, Reporte CLIENTE0 and Reporte CLIENTE1. They are
        ' deleted first, so files from an earlier run cannot pass the test.
        Dim hojas = {0, 1}.Select(Function(i) Path.Combine(Datos, "excel", "Reporte CLIENTE" & i & ".csv")).ToArray()
        Array.ForEach(hojas, AddressOf File.Delete)
        Clic(mdi.btnGenerarXls)
        Dim fin = Now.AddSeconds(10)
        ' The export ends with a box captioned "Excel", which Responder records. The loop waits up
        ' to ten seconds for it.
        Do While Not Mensajes.Any(Function(m) m.StartsWith("Excel |")) AndAlso Now < fin
            Esperar(100)
        Loop
        Dim filas = hojas.Select(Function(h) File.ReadAllLines(h)).ToArray()
        Assert.StartsWith("ID,CLIENTE,RFC,FACTURA,", filas(0)(0))
        ' Column 3 is FACTURA, following the header ID,CLIENTE,RFC,FACTURA.
        Assert.Equal({cliente & "-A1", cliente & "-A2"}, filas(0).Skip(1).Select(Function(l) l.Split(","c)(3)))
        Assert.Equal({cliente & "-A3"}, filas(1).Skip(1).Select(Function(l) l.Split(","c)(3)))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Forms are closed first. The rows are then deleted by this instance's unique customer
        ' name.
        Cerrar()
        Ejecutar("DELETE FROM FACTURACION WHERE CLIENTE = @p0", cliente)
        Ejecutar("DELETE FROM CUENTAS WHERE NOMBRE = @p0", cliente)
    End Sub
End Class
