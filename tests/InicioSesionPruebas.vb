Imports Facturacion.My

Public Class InicioSesionPruebas
    Implements IDisposable

    <Fact>
    Public Sub ElPrimerUsuarioEntraYSeAbreLaVentanaPrincipal()
        Dim mdi = IniciarSesion("admin", "admin")
        Assert.NotNull(mdi)
        Assert.EndsWith(" Login Como: admin", mdi.Text)
        Assert.Equal("GENERAL", modFacturacion.strTerminal)
    End Sub

    <Fact>
    Public Sub UnaContraseñaEquivocadaDejaCerradaLaVentanaPrincipal()
        Dim mdi = IniciarSesion("admin", "otra")
        Assert.Null(mdi)
        Assert.Contains(Mensajes, Function(m) m.EndsWith("| Usuario Invalido"))
    End Sub

    <Fact>
    Public Sub FacturasEnPdfAbreLaCarpetaDeFacturas()
        Dim mdi = IniciarSesion("admin", "admin")
        Dim registro = Environment.GetEnvironmentVariable("ABIERTOS_LOG")
        IO.File.Delete(registro)
        Clic(mdi.btnFacturasEnPdf)
        For i = 1 To 50
            If IO.File.Exists(registro) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.Equal(Datos & "\TALVEBEX\facturacion\", IO.File.ReadAllText(registro).Trim())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Cerrar()
    End Sub
End Class
