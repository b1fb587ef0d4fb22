Imports Facturacion.My

Public Class InicioSesionPruebas
    Implements IDisposable

    <Fact>
    Public Sub ElPrimerUsuarioEntraYSeAbreLaVentanaPrincipal()
        Dim mdi = IniciarSesion("admin", "admin")
        Assert.NotNull(mdi)
        ' The main window's title ends with the user who logged in.
        Assert.EndsWith(" Login Como: admin", mdi.Text)
        Assert.Equal("GENERAL", modFacturacion.strTerminal)
    End Sub

    <Fact>
    Public Sub UnaContraseñaEquivocadaDejaCerradaLaVentanaPrincipal()
        Dim mdi = IniciarSesion("admin", "otra")
        Assert.Null(mdi)
        ' Only the end of the message is checked, so its prefix is left free.
        Assert.Contains(Mensajes, Function(m) m.EndsWith("| Usuario Invalido"))
    End Sub

    <Fact>
    Public Sub FacturasEnPdfAbreLaCarpetaDeFacturas()
        Dim mdi = IniciarSesion("admin", "admin")
        ' Abiertos returns, trimmed, what the click opened: the facturacion folder under
        ' Datos\TALVEBEX.
        Assert.Equal(Datos & "\TALVEBEX\facturacion\", Abiertos(Sub() Clic(mdi.btnFacturasEnPdf)).Trim())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' xUnit disposes each test's instance, so Cerrar runs after every test.
        Cerrar()
    End Sub
End Class
