Imports MySql.Data.MySqlClient
Imports System.Configuration
''' <summary>
''' Drives a login window with two paths chosen by chkConfiguracion: a master-user check against
''' Base64-encoded appSettings that opens frmConfiguracion, or a database check against the USUARIOS
''' table that opens frmMdi. The form loads in a splash layout, and clicking ptrInicioSesion
''' switches to the login panel. That click also prefills the last user, may show frmBienvenida when
''' "activado" is "0", and loads strconexion from the config file. A successful database login fills
''' the shared strTerminal, strEmisorUsuario, strSucursalUsuario and Usuario values and saves the
''' name as ultimoUsuario for the next start.
''' </summary>
Public Class loginFacturacion
    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        If chkConfiguracion.Checked = True Then
            ' The "usuario" setting is Base64-decoded three times as ASCII, and resultadoUsuario
            ' holds the third result; despite its name, pass is only the middle step.
            Dim usuario As String = New System.Text.ASCIIEncoding().GetString(System.Convert.FromBase64String(ConfigurationManager.AppSettings("usuario").ToString))
            Dim pass As String = New System.Text.ASCIIEncoding().GetString(System.Convert.FromBase64String(usuario))
            Dim resultadoUsuario As String = New System.Text.ASCIIEncoding().GetString(System.Convert.FromBase64String(pass))
            ' The "contraseña" setting goes through the same three decodings, ending in
            ' resultFinalpass.
            Dim contraseña As String = New System.Text.ASCIIEncoding().GetString(System.Convert.FromBase64String(ConfigurationManager.AppSettings("contraseña").ToString))
            Dim resultFinalusuario As String = New System.Text.ASCIIEncoding().GetString(System.Convert.FromBase64String(contraseña))
            Dim resultFinalpass As String = New System.Text.ASCIIEncoding().GetString(System.Convert.FromBase64String(resultFinalusuario))
            ' Both typed fields must equal their decoded settings exactly, case included.
            If UsernameTextBox.Text = resultadoUsuario And PasswordTextBox.Text = resultFinalpass Then
                frmConfiguracion.Show()
                Me.Close()
            Else
                MsgBox("Usuario Maestro Incorrecto", vbCritical, "Error")
            End If
        ElseIf chkConfiguracion.Checked = False Then
            ' With the box unchecked, the credentials are checked against the database instead.
            login()
        End If
    End Sub
    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub
    Private Sub login()
        Dim connection As New MySqlConnection
        Dim command As New MySqlCommand
        Dim da As New MySqlDataAdapter
        Dim dt As New DataTable
        Dim ds As New DataSet
        Dim nFilas As Integer


        Try
            connection.ConnectionString = strconexion
            command.CommandText = "SELECT * FROM USUARIOS WHERE Usuarios=@usuario AND Contraseña=@contrasena;"
            command.Parameters.AddWithValue("@usuario", UsernameTextBox.Text)
            ' The stored Contraseña is compared with what hashContraseña returns for the name and
            ' password pair, not with the typed password.
            command.Parameters.AddWithValue("@contrasena", hashContraseña(UsernameTextBox.Text, PasswordTextBox.Text))
            ' Because the connection is opened here, Fill leaves it open, so the Finally block
            ' must close it.
            connection.Open()
            command.Connection = connection
            da.SelectCommand = command
            da.Fill(ds, "USUARIOS")
            ' Only one table is filled, so Tables(0) is the same table as Tables("USUARIOS").
            nFilas = ds.Tables(0).Rows.Count
            If nFilas > 0 Then
                ' If several rows match, only the first row's TERMINAL, EMISOR and SUCURSAL are
                ' used.
                strTerminal = ds.Tables("USUARIOS").Rows(0)("TERMINAL").ToString.Trim
                strEmisorUsuario = ds.Tables("USUARIOS").Rows(0)("EMISOR").ToString.Trim
                strSucursalUsuario = ds.Tables("USUARIOS").Rows(0)("SUCURSAL").ToString.Trim
                Usuario = UsernameTextBox.Text
                PasswordTextBox.Text = String.Empty
                ' The saved name is read back by ptrInicioSesion_Click on a later start to prefill
                ' UsernameTextBox.
                CambiarUltimoUsuario("ultimoUsuario", UsernameTextBox.Text)
                frmMdi.Show()
                frmMdi.Text = frmMdi.Text + " Login Como: " + UsernameTextBox.Text
                Me.Close()
            Else
                MsgBox("Usuario Invalido", vbCritical, "Inicio de Sesion")
                UsernameTextBox.Clear()
                PasswordTextBox.Clear()
                UsernameTextBox.Focus()
            End If
        Catch ex As Exception
            ' Any exception lands here, including a missing column or a failed config save, and
            ' the form stays open.
            MsgBox("Error de Conexion Con Servidor:" & ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            If connection.State = ConnectionState.Open Then
                connection.Close()
            End If
        End Try
    End Sub
    Private Sub CambiarUltimoUsuario(ByVal setName As String, ByVal usuario As String)
        Dim config As Configuration = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None)
        ' The key must already exist in appSettings; otherwise the indexer returns Nothing and
        ' this line throws into login's Catch.
        config.AppSettings.Settings(setName).Value = usuario
        config.Save(ConfigurationSaveMode.Modified)
        ' Refreshing makes later AppSettings reads in this run see the saved value instead of the
        ' cached one.
        ConfigurationManager.RefreshSection("appSettings")
    End Sub
    ''' <summary>
    ''' The login panel starts hidden, and ptrInicioSesion_Click later swaps in the login layout.
    ''' </summary>
    Private Sub loginFacturacion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Opacity = 0.8
        lbVersion.Visible = False
        ptrTalvebex.Visible = True
        ptrKey.Visible = False
        pnlLogin.Visible = False
        ptrTalvebex.Location = New Point(130, 65)
        ptrTalvebex.Size = New Size(128, 128)
        ptrInicioSesion.Visible = True
        lbEasyFact.Visible = True
        lbFacturacionElectronica.Visible = True
        lbRecibosNomina.Visible = True
        lbInicioSesion.Visible = True
        lbFacturacionElectronica.Location = New Point(580, 68)
        lbRecibosNomina.Location = New Point(605, 108)
        lbEasyFact.Location = New Point(64, 9)
    End Sub

    Private Sub ptrKey_Click(sender As Object, e As EventArgs) Handles ptrKey.Click
        frmBienvenida.ShowDialog()
        ' The connection string is read after the modal dialog closes, so login uses whatever it
        ' holds then.
        strconexion = ConfigurationManager.ConnectionStrings("conexionMysql").ConnectionString
        UsernameTextBox.Focus()

    End Sub

    ''' <summary>
    ''' The ClickOnce version, in a method of its own: Mono's System.Deployment has no
    ''' ApplicationDeployment, so only a network-deployed program may compile this call.
    ''' </summary>
    Private Function versionPublicada() As System.Version
        ' CurrentDeployment throws when the program is not network-deployed, so the caller checks
        ' IsNetworkDeployed first.
        Return System.Deployment.Application.ApplicationDeployment.CurrentDeployment.CurrentVersion
    End Function

    Private Sub ptrInicioSesion_Click(sender As Object, e As EventArgs) Handles ptrInicioSesion.Click
        Me.Opacity = 0.9
        lbVersion.Visible = True
        ptrTalvebex.Visible = True
        ptrKey.Visible = True
        pnlLogin.Visible = True
        ptrTalvebex.Location = New Point(10, 33)
        ptrTalvebex.Size = New Size(307, 157)
        pnlLogin.Location = New Point(370, 20)
        ptrInicioSesion.Visible = False
        lbEasyFact.Visible = True
        lbFacturacionElectronica.Visible = False
        lbRecibosNomina.Visible = False
        lbInicioSesion.Visible = False
        lbEasyFact.Location = New Point(595, 70)
        lbEasyFact.ForeColor = Color.White
        If My.Application.IsNetworkDeployed Then
            Dim textoVersion As String
            Dim version As System.Version = versionPublicada()
            textoVersion = "Versión: " & version.Major & "." &
                                         version.Minor & "." &
                                         version.Build & "." &
                                         version.Revision
            lbVersion.Text = textoVersion
            version = Nothing
        End If
        If ConfigurationManager.AppSettings("ultimoUsuario").ToString <> "" Then
            UsernameTextBox.Text = ConfigurationManager.AppSettings("ultimoUsuario").ToString
            ' The form is shown before PasswordTextBox.Focus because focus only goes to a visible
            ' control.
            MyBase.Show()
            PasswordTextBox.Focus()
        End If
        ' "0" opens frmBienvenida modally before the connection string below is loaded.
        If ConfigurationManager.AppSettings("activado").ToString = "0" Then
            frmBienvenida.ShowDialog()
        End If
        ' Read from the file: on Mono, ConfigurationManager keeps the string read at start, not one
        ' saved since by frmConfiguracion.
        strconexion = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None).ConnectionStrings.ConnectionStrings("conexionMysql").ConnectionString
        ' Focus goes to the first field still needing input: the name, or the password when the
        ' name was prefilled.
        If UsernameTextBox.Text = "" Then
            UsernameTextBox.Focus()
        Else
            PasswordTextBox.Focus()
        End If
    End Sub
End Class
