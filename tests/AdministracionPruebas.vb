Imports System.Configuration
Imports System.IO
Imports System.Reflection
Imports Facturacion.My
Imports MySql.Data.MySqlClient

''' <summary>
''' Ribbon Configuracion: users, branches, contacts, system configuration, and the server
''' connection behind the master-user login. Each test puts back the program's config file and
''' connection string, and removes its own rows.
''' </summary>
Public Class AdministracionPruebas
    Implements IDisposable

    ''' <summary>
    ''' Every row this class writes is keyed by one of these fixed names, so Limpiar can find and
    ''' delete them. Emisor fills EMISORES.EMPRESA and also the EMISOR column of the branches and
    ''' users made here. Cliente fills both CUENTAS.NOMBRE and DIRECTORIO.CLIENTE.
    ''' </summary>
    Private Const Emisor As String = "ADMPRB Emisor"
    Private Const Sucursal As String = "ADMPRB Sucursal"
    Private Const Cliente As String = "ADMPRB Cliente"
    Private Const Usuario As String = "admprbusuario"
    ''' <summary>
    ''' archivoConfig holds the path of the program's exe config file, and copiaConfig holds its
    ''' bytes as read in New. Dispose writes those bytes back, so keys a test saves through the
    ''' forms (avisoTimbres, animacion, activado and others) do not reach the next test.
    ''' </summary>
    Private ReadOnly archivoConfig As String
    Private ReadOnly copiaConfig As Byte()
    ''' <summary>
    ''' This is the connection string as it stood in New. Dispose puts it back in
    ''' modFacturacion.strconexion, which a login can replace with the connection saved through
    ''' frmConfiguracion.
    ''' </summary>
    Private ReadOnly conexion As String

    ''' <summary>
    ''' xUnit builds a new instance for each Fact, so New and Dispose wrap every test. Because
    ''' Limpiar runs before the insert, each test starts with exactly one ADMPRB issuer, even after
    ''' an interrupted earlier run.
    ''' </summary>
    Public Sub New()
        Iniciar()
        archivoConfig = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None).FilePath
        copiaConfig = File.ReadAllBytes(archivoConfig)
        conexion = modFacturacion.strconexion
        Limpiar()
        Ejecutar("INSERT INTO EMISORES (EMPRESA, RFCEMISOR) VALUES (@p0, 'ADMP010101AAA')", Emisor)
    End Sub

    Private Sub Limpiar()
        Ejecutar("DELETE FROM USUARIOS WHERE Usuarios = @p0", Usuario)
        Ejecutar("DELETE FROM EMISORES WHERE EMPRESA = @p0", Emisor)
        ' Branches are deleted by issuer and not by name, so the extra branch named Sucursal & "
        ' B" goes too.
        Ejecutar("DELETE FROM SUCURSALES WHERE EMISOR = @p0", Emisor)
        Ejecutar("DELETE FROM CUENTAS WHERE NOMBRE = @p0", Cliente)
        Ejecutar("DELETE FROM DIRECTORIO WHERE CLIENTE = @p0", Cliente)
    End Sub

    ''' <summary>
    ''' A user's pick in a list. As Mono's drop-down does, picking the item already shown raises
    ''' SelectedIndexChanged again.
    ''' </summary>
    Private Sub Elegir(lista As ComboBox, texto As String)
        ' FindStringExact gives -1 for text that is not listed, so the test fails at this point
        ' rather than quietly clearing the selection.
        Dim i = lista.FindStringExact(texto)
        Assert.NotEqual(-1, i)
        ' In WinForms, setting SelectedIndex to the index it already has raises no event. The
        ' protected OnSelectedIndexChanged is therefore called through reflection, so the form's
        ' handler runs as it would for a new pick.
        If lista.SelectedIndex = i Then
            lista.GetType().GetMethod("OnSelectedIndexChanged", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(lista, {EventArgs.Empty})
        Else
            lista.SelectedIndex = i
        End If
    End Sub

    ''' <summary>
    ''' Each call reopens the config file, so the value comes from what the form saved to disk. A
    ''' missing key gives Nothing from Settings, and .Value then throws.
    ''' </summary>
    Private Function Clave(nombre As String) As String
        Return ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None).AppSettings.Settings(nombre).Value
    End Function

    <Fact>
    Public Sub UnUsuarioNuevoEntraConLaContraseñaCambiada()
        ' The branch is inserted before the users form opens, so its branch list can offer it once
        ' the issuer is picked.
        Ejecutar("INSERT INTO SUCURSALES (NOMBRE, EMISOR, SERIE, PAIS) VALUES (@p0, @p1, 'A', 'MX')", Sucursal, Emisor)
        Dim mdi = IniciarSesion("admin", "admin")
        Assert.True(mdi.btnUsuario.Enabled)
        Clic(mdi.btnUsuario)
        Dim f = MyProject.Forms.frmUsuarios
        f.btnNuevo.PerformClick()
        f.cboUsuario.Text = Usuario
        f.txtContraseña.Text = "uno"
        f.cboTerminal.Text = "SUCURSAL"
        Elegir(f.cboEmisor, Emisor)
        Elegir(f.cboSucursal, Sucursal)
        ' "unp" differs from "uno" on purpose. Guardar must refuse it, and the next check confirms
        ' that no user row was written.
        f.txtConfirmar.Text = "unp"
        f.btnGuardar.PerformClick()
        Assert.Contains("Error | Contraseñas Incorrectas", Mensajes)
        Assert.Equal(0, Consulta("SELECT ID FROM USUARIOS WHERE Usuarios = @p0", Usuario).Rows.Count)
        f.txtConfirmar.Text = "uno"
        f.btnGuardar.PerformClick()
        Dim fila = Consulta("SELECT TERMINAL, EMISOR, SUCURSAL FROM USUARIOS WHERE Usuarios = @p0", Usuario).Rows(0)
        Assert.Equal({"SUCURSAL", Emisor, Sucursal}, fila.ItemArray)
        ' The stored password is not the typed text, so a login with "uno" has to go through
        ' whatever transform the form applies.
        Assert.NotEqual("uno", Consulta("SELECT `Contraseña` FROM USUARIOS WHERE Usuarios = @p0", Usuario).Rows(0)(0))

        ' Picking the saved user loads its row, so btnCambiarContraseña acts on that user.
        Elegir(f.cboUsuario, Usuario)
        f.txtContraseña.Text = "dos"
        f.txtConfirmar.Text = "dos"
        f.btnCambiarContraseña.PerformClick()
        Assert.NotEqual("dos", Consulta("SELECT `Contraseña` FROM USUARIOS WHERE Usuarios = @p0", Usuario).Rows(0)(0))
        Cerrar()

        ' Only the changed password "dos" is used for the login, so a non-Nothing window shows
        ' that the change reached the row the login reads.
        mdi = IniciarSesion(Usuario, "dos")
        Assert.NotNull(mdi)
        Assert.Equal({"SUCURSAL", Emisor, Sucursal}, {modFacturacion.strTerminal, modFacturacion.strEmisorUsuario, modFacturacion.strSucursalUsuario})
        ' This user is a SUCURSAL user and not admin, and for this user the users button comes up
        ' disabled.
        Assert.False(mdi.btnUsuario.Enabled)
    End Sub

    <Fact>
    Public Sub ElUsuarioMasterNoSeEliminaYOtroSi()
        ' The user is seeded directly with a CENTRAL terminal and this test's issuer. Its password
        ' does not matter, because it is only deleted.
        Ejecutar("INSERT INTO USUARIOS (Usuarios, `Contraseña`, TERMINAL, EMISOR) VALUES (@p0, 'x', 'CENTRAL', @p1)", Usuario, Emisor)
        Clic(IniciarSesion("admin", "admin").btnUsuario)
        Dim f = MyProject.Forms.frmUsuarios
        ' The list opens on the first user, the master: its terminal shows, and Eliminar refuses.
        ' Should a Yes/No box come instead, No keeps the seed row.
        Assert.Equal({"admin", "GENERAL"}, {f.cboUsuario.Text, f.cboTerminal.Text})
        RespuestaSiNo = DialogResult.No
        f.btnEliminar.PerformClick()
        ' Yes is restored before the second Eliminar, so any confirmation for the seed user goes
        ' through and its row is removed.
        RespuestaSiNo = DialogResult.Yes
        Assert.Contains("Error | No se Puede eliminar el Usuario Master:", Mensajes)
        Assert.Equal(1, Consulta("SELECT ID FROM USUARIOS WHERE Usuarios = 'admin'").Rows.Count)

        ' Switching the list to the seed user is what lets Eliminar act on a user other than
        ' admin.
        Elegir(f.cboUsuario, Usuario)
        f.btnEliminar.PerformClick()
        Assert.Equal(0, Consulta("SELECT ID FROM USUARIOS WHERE Usuarios = @p0", Usuario).Rows.Count)
    End Sub

    ''' <summary>Types a branch's required fields, with this test's issuer and country MX.</summary>
    Private Sub LlenarSucursal(f As frmSucursales, nombre As String, serie As String, folioIngreso As String, folioEgreso As String)
        ' The branch name is typed and not picked, because after Nuevo the name field is free
        ' text.
        f.cboNombre.Text = nombre
        f.txtPais.Text = "MX"
        Elegir(f.cboEmisor, Emisor)
        f.txtSerie.Text = serie
        f.txtFolioIngreso.Text = folioIngreso
        f.txtFolioEgreso.Text = folioEgreso
    End Sub

    <Fact>
    Public Sub UnaSucursalGuardadaYModificadaDaSerieYFolioALaFactura()
        Dim mdi = IniciarSesion("admin", "admin")
        Clic(mdi.btnSucursales)
        Dim f = MyProject.Forms.frmSucursales
        f.btnNuevo.PerformClick()
        ' The folios are saved as text: income "41" and credit "7". The update below changes only
        ' the income folio.
        LlenarSucursal(f, Sucursal, "ADMP", "41", "7")
        f.btnGuardar.PerformClick()
        Elegir(f.cboNombre, Sucursal)
        f.btnModificar.PerformClick()
        ' Changing only the income folio to 50 is what makes the invoice at the end show folio 51.
        f.txtFolioIngreso.Text = "50"
        f.btnActualizar.PerformClick()
        Dim fila = Consulta("SELECT EMISOR, SERIE, FOLIO_INGRESO, FOLIO_EGRESO FROM SUCURSALES WHERE NOMBRE = @p0", Sucursal).Rows(0)
        Assert.Equal({Emisor, "ADMP", "50", "7"}, fila.ItemArray)

        ' After Nuevo no row is selected, and another branch's name is taken: neither changes a row.
        f.btnNuevo.PerformClick()
        f.btnModificar.PerformClick()
        LlenarSucursal(f, Sucursal & " B", "B", "1", "1")
        f.btnActualizar.PerformClick()
        Assert.Contains("Alerta | No se encontró el registro a modificar", Mensajes)
        f.btnCancelar.PerformClick()
        ' A second branch is inserted directly so that the rename below collides with an existing
        ' name.
        Ejecutar("INSERT INTO SUCURSALES (NOMBRE, EMISOR, SERIE, PAIS) VALUES (@p0, @p1, 'B', 'MX')", Sucursal & " B", Emisor)
        Elegir(f.cboNombre, Sucursal)
        f.btnModificar.PerformClick()
        ' Renaming the first branch to the second one's name must be refused with "Ya Existe el
        ' Registro".
        f.cboNombre.Text = Sucursal & " B"
        f.btnActualizar.PerformClick()
        Assert.Contains("Modificar Sucursal | Ya Existe el Registro", Mensajes)
        ' Each of the two names still has exactly one row, which shows that neither the failed
        ' update nor the refused rename inserted or merged rows.
        Assert.Equal({1, 1}, {Sucursal, Sucursal & " B"}.Select(Function(n) Consulta("SELECT ID FROM SUCURSALES WHERE NOMBRE = @p0", n).Rows.Count))

        Clic(mdi.btnNuevaFactura)
        Dim fa = MyProject.Forms.frmFacturacion
        Elegir(fa.cboNombre, Emisor)
        ' Checking chkSucursal makes the wizard take its series and folio from the picked branch
        ' instead of the issuer.
        fa.chkSucursal.Checked = True
        Elegir(fa.cboExpedicionSucursal, Sucursal)
        ' Series ADMP comes from the branch. Folio 51 is the stored FOLIO_INGRESO of 50 plus one.
        Assert.Equal({"ADMP", "51"}, {fa.txtSerie.Text, fa.txtFolio.Text})
    End Sub

    <Fact>
    Public Sub LaListaDeSucursalesAbreConLosDatosDeLaPrimera()
        ' The branch uses this test's issuer, so at least one branch exists when the form opens.
        Ejecutar("INSERT INTO SUCURSALES (NOMBRE, EMISOR, SERIE, PAIS) VALUES (@p0, @p1, 'ADMP', 'MX')", Sucursal, Emisor)
        Clic(IniciarSesion("admin", "admin").btnSucursales)
        Dim f = MyProject.Forms.frmSucursales
        ' The query reads whichever branch the form shows first, which need not be this test's
        ' branch. It then checks that the issuer, series and ID fields match that row; ID goes
        ' through ToString because txtId holds text.
        Dim fila = Consulta("SELECT EMISOR, SERIE, ID FROM SUCURSALES WHERE NOMBRE = @p0", f.cboNombre.Text).Rows(0)
        Assert.Equal({fila(0), fila(1), fila(2).ToString}, {f.cboEmisor.Text, f.txtSerie.Text, f.txtId.Text})
    End Sub

    <Fact>
    Public Sub UnContactoGuardadoSaleEnLaFacturaDeSuCliente()
        ' The customer belongs to this test's issuer, so the invoice wizard lists it once that
        ' issuer is picked.
        Ejecutar("INSERT INTO CUENTAS (NOMBRE, RFC, EMISOR) VALUES (@p0, 'XAXX010101000', @p1)", Cliente, Emisor)
        Dim mdi = IniciarSesion("admin", "admin")
        Clic(mdi.btnDirectorio)
        Dim f = MyProject.Forms.frmDirectorio
        ' The customer is picked before Nuevo, so the contact is saved under it.
        Elegir(f.cboCliente, Cliente)
        f.btnNuevo.PerformClick()
        f.cboNombre.Text = "Berta Admprb"
        f.txtTelefono.Text = "55-1"
        f.txtCorreo.Text = "berta@admprb.example"
        f.btnGuardar.PerformClick()
        ' The customer is picked again and then the contact, which loads the saved contact so
        ' Modificar edits it.
        Elegir(f.cboCliente, Cliente)
        Elegir(f.cboNombre, "Berta Admprb")
        f.btnModificar.PerformClick()
        f.txtTelefono.Text = "55-2"
        f.btnActualizar.PerformClick()
        ' Single requires exactly one directory row, so Actualizar changed the contact in place
        ' and did not add a second one.
        Dim fila = Consulta("SELECT NOMBRE, TELEFONO, CORREO FROM DIRECTORIO WHERE CLIENTE = @p0", Cliente).Rows.Cast(Of DataRow).Single()
        Assert.Equal({"Berta Admprb", "55-2", "berta@admprb.example"}, fila.ItemArray)

        Clic(mdi.btnNuevaFactura)
        Dim fa = MyProject.Forms.frmFacturacion
        Elegir(fa.cboNombre, Emisor)
        ' Tab 1 of the wizard holds the receiver fields.
        fa.tabFacturacion.SelectedIndex = 1
        Elegir(fa.cboNombreReceptor, Cliente)
        ' The customer's contact list holds only the contact saved above.
        Assert.Equal({"Berta Admprb"}, fa.cboDirectorioPersonas.Items.Cast(Of Object).Select(Function(p) fa.cboDirectorioPersonas.GetItemText(p)))
    End Sub

    <Fact>
    Public Sub ElAvisoDeTimbresYLaAnimacionSeGuardanYSeLeen()
        ' configuracionEstado is 0 in the shipped config: the main window opens the form itself.
        Dim mdi = IniciarSesion("admin", "admin")
        ' The form is already open as a child of the main window, so no ribbon click is needed to
        ' reach it.
        Dim f = MyProject.Forms.frmConfiguracionSistema
        Assert.Contains(f, mdi.MdiChildren)
        f.txtFaltaTimbres.Text = "23"
        f.btnGuardar.PerformClick()
        ' Guardar writes the stamps warning and also sets configuracionEstado to 1 in the file.
        Assert.Equal({"23", "1"}, {Clave("avisoTimbres"), Clave("configuracionEstado")})
        Assert.Equal(23, modFacturacion.contAvisoTimbres)
        ' The animation button flips the saved setting, here from its starting value to "False".
        ' Its caption then reads OFF when the form is reopened.
        f.btnAnimacion.PerformClick()
        Assert.Equal("False", Clave("animacion"))
        f.Close()

        ' Reopening the form from the ribbon shows that both values are read back from the saved
        ' config.
        Clic(mdi.btnConfiguracion)
        f = MyProject.Forms.frmConfiguracionSistema
        Assert.Equal({"23", "ANIMACION (OFF)"}, {f.txtFaltaTimbres.Text, f.btnAnimacion.Text})
        ' The ribbon's own animation button flips the setting back to "True" and updates its
        ' caption to match.
        Clic(mdi.btnAnimacion)
        Assert.Equal({"True", "ANIMACION (ON)"}, {Clave("animacion"), mdi.btnAnimacion.Text})
    End Sub

    <Fact>
    Public Sub LaConexionGuardadaEsLaQueUsaElInicioDeSesion()
        ' The master-user login that opens this form is a licence check: the test opens it directly.
        Dim datos As New MySqlConnectionStringBuilder(conexion)
        ' The form's fields are filled from the parts of the current connection string, so the
        ' saved connection points at the same database.
        Responder()
        Dim f = MyProject.Forms.frmConfiguracion
        f.Show()
        f.txtIp.Text = datos.Server
        f.txtNomBd.Text = datos.Database
        f.txtUsuario.Text = datos.UserID
        f.txtContraseña.Text = datos.Password
        f.btnGuardar.PerformClick()
        ' This is the exact string the form is expected to build, including the key order and the
        ' trailing semicolon. It is compared once with the message text and once with the
        ' connection a new login uses.
        Dim guardada = String.Format("server={0};database={1};User ID={2};Password={3};", datos.Server, datos.Database, datos.UserID, datos.Password)
        Assert.Contains("Configuracion Guardada | " & guardada, Mensajes)
        Assert.Equal({"1", "1", "CREDENCIAL_PRODUCCION_PLACEHOLDER"}, {Clave("activado"), Clave("tipoCredencial"), Clave("credencial")})
        Cerrar()

        Assert.NotNull(IniciarSesion("admin", "admin"))
        ' After the new login, strconexion holds the saved string. Dispose later puts back the
        ' value captured in New.
        Assert.Equal(guardada, modFacturacion.strconexion)
    End Sub

    ''' <summary>
    ''' Dispose closes the forms, then writes back the config bytes and the connection string, then
    ''' deletes the ADMPRB rows. Because Limpiar also runs in New, the rows are gone even if a test
    ''' fails halfway.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Cerrar()
        File.WriteAllBytes(archivoConfig, copiaConfig)
        modFacturacion.strconexion = conexion
        Limpiar()
    End Sub
End Class
