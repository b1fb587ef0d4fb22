Imports Facturacion.My

''' <summary>Customers (frmCuentas) and issuers (frmEmisores), as the invoice wizard then reads them.</summary>
Public Class CuentasEmisoresPruebas
    Implements IDisposable

    ''' <summary>
    ''' These fixed names key the rows these tests create, and Dispose deletes by them.
    ''' </summary>
    Private Const Emisor As String = "PRUEBA8 EMISOR"
    Private Const Cliente As String = "PRUEBA8 CLIENTE"

    ''' <summary>Nuevo, the fields, Guardar; antes runs once the form has listed the customers.</summary>
    Private Function NuevoCliente(mdi As frmMdi, Optional antes As Action = Nothing) As frmCuentas
        ' antes runs after frmCuentas has opened and listed its customers, but before Nuevo. This
        ' lets a test change the table behind the form's back.
        Clic(mdi.btnReceptor)
        Dim f = MyProject.Forms.frmCuentas
        If antes IsNot Nothing Then antes()
        f.btnNuevo.PerformClick()
        f.cboNombre.Text = Cliente
        f.txtRfc.Text = "XAXX010101000"
        ' The issuer is typed as text, so the saved customer's EMISOR column holds the exact
        ' string Emisor.
        f.cboEmisor.Text = Emisor
        f.btnGuardar.PerformClick()
        Return f
    End Function

    <Fact>
    Public Sub UnClienteGuardadoApareceEnElAsistenteDeFacturas()
        Dim mdi = IniciarSesion("admin", "admin")
        ' The issuer is inserted directly, so the customers form and the wizard can both pair the
        ' customer with it.
        Ejecutar("INSERT INTO EMISORES (EMPRESA, RFCEMISOR, VIGENCIA) VALUES (@p0, 'AAA010101AAA', '01/01/2030')", Emisor)
        NuevoCliente(mdi)
        Assert.Equal(Emisor, Consulta("SELECT EMISOR FROM CUENTAS WHERE NOMBRE = @p0", Cliente).Rows(0)(0))

        Clic(mdi.btnNuevaFactura)
        Dim factura = MyProject.Forms.frmFacturacion
        factura.cboNombre.Text = Emisor
        factura.tabFacturacion.SelectedIndex = 1
        ' The receiver list is bound to a DataTable. Its first column holds the customer names
        ' offered for the picked issuer.
        Dim clientes = CType(factura.cboNombreReceptor.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString())
        Assert.Contains(Cliente, clientes)
    End Sub

    <Fact>
    Public Sub UnEmisorGuardadoLoCargaElAsistenteDeFacturas()
        Dim mdi = IniciarSesion("admin", "admin")
        Clic(mdi.btnEmisor)
        Dim f = MyProject.Forms.frmEmisores
        f.btnNuevo.PerformClick()
        f.cboNombre.Text = Emisor
        f.txtRfc.Text = "AAA010101AAA"
        f.txtPais.Text = "MEXICO"
        f.cboRegimen.Text = "601 General de Ley Personas Morales"
        f.txtExpedicion.Text = "64000"
        f.txtSerie.Text = "P"
        ' The saved income folio is 41, so the wizard's next folio for this issuer is 42.
        f.txtFolioIngreso.Text = "41"
        f.btnGuardar.PerformClick()

        Clic(mdi.btnNuevaFactura)
        Dim factura = MyProject.Forms.frmFacturacion
        factura.cboNombre.Text = Emisor
        Assert.Equal("AAA010101AAA", factura.txtRfc.Text)
        Assert.Equal("42", factura.txtFolio.Text)
        Assert.StartsWith("601", factura.txtRegFisc.Text)
    End Sub

    <Fact>
    Public Sub UnNombreRepetidoSeRechaza()
        Dim mdi = IniciarSesion("admin", "admin")
        ' Another terminal saves the same name after this form listed the customers.
        NuevoCliente(mdi, Sub() Ejecutar("INSERT INTO CUENTAS (NOMBRE, RFC, EMISOR) VALUES (@p0, 'XAXX010101000', @p1)", Cliente, Emisor))
        ' The check matches only the end of the message, so any title before the bar is accepted.
        Assert.Contains(Mensajes, Function(m) m.EndsWith("| Ya Existe el Registro"))
        ' MySQL returns COUNT(*) as BIGINT, hence 1L. One row means the customer inserted through
        ' antes stayed and the form's Guardar added none.
        Assert.Equal(1L, Consulta("SELECT COUNT(*) FROM CUENTAS WHERE NOMBRE = @p0", Cliente).Rows(0)(0))
    End Sub

    ''' <summary>
    ''' Dispose closes the forms before deleting the fixed-name rows, whichever test made them.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Cerrar()
        Ejecutar("DELETE FROM CUENTAS WHERE NOMBRE = @p0", Cliente)
        Ejecutar("DELETE FROM EMISORES WHERE EMPRESA = @p0", Emisor)
    End Sub
End Class
