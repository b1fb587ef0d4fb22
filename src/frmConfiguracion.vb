' Lets the user edit the program's stored MySQL connection and credential settings in the
' executable's config file. On load it shows the saved "ConexionMysql" string. Saving builds a new
' string from the text boxes, writes it, shows it as read back from the file, sets "activado" to
' "1", and stores either the trial or the production credential with "tipoCredencial" "0" or "1".
' Each helper opens the file afresh, changes one existing entry, saves and refreshes the cached
' section, so each setting is a separate write. Closing the form shows loginFacturacion again.
Imports System.Configuration
Public Class frmConfiguracion
    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click

        ' Only the IP is trimmed. IP "srv", database "fact", user "admin" and password "x" give
        ' "server=srv;database=fact;User ID=admin;Password=x;". A value containing ";" splits into
        ' extra keys.
        CambiarCadenaConexion("ConexionMysql", "server=" & txtIp.Text.Trim & ";database=" & txtNomBd.Text & ";User ID=" & txtUsuario.Text & ";Password=" & txtContraseña.Text & ";")
        ' Reads the string back from the file rather than from the cached section, so the message
        ' shows what was actually saved.
        MessageBox.Show(ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None).ConnectionStrings.ConnectionStrings("ConexionMysql").ConnectionString, "Configuracion Guardada")

        ' Set to "1" on every save, whichever checkbox is ticked.
        CambiarEstadoActivado("activado", "1")
        ' With neither box ticked, "credencial" and "tipoCredencial" keep their previous values.
        If chkPrueba.Checked = True Then
            CambiarCredencial("credencial", txtCredencialPrueba.Text.Trim)
            CambiarTipoCredencial("tipoCredencial", "0")
        Else
            If chkProduccion.Checked = True Then
                CambiarCredencial("credencial", txtCredencialProduccion.Text.Trim)
                CambiarTipoCredencial("tipoCredencial", "1")
            End If
        End If
    End Sub
    Private Sub CambiarCadenaConexion(setName As String, cnString As String)
        Dim ConnectionStringSettings As New System.Configuration.ConnectionStringSettings()
        ConnectionStringSettings.Name = setName
        ConnectionStringSettings.ConnectionString = cnString
        Dim config As System.Configuration.Configuration = ConfigurationManager.OpenExeConfiguration(System.Configuration.ConfigurationUserLevel.None)
        ' Only an existing entry can be changed: if "ConexionMysql" is missing from the file, the
        ' indexer gives Nothing and this line throws before anything is saved.
        config.ConnectionStrings.ConnectionStrings(setName).ConnectionString = cnString
        config.Save(System.Configuration.ConfigurationSaveMode.Modified)
        ' Mono's RefreshSection leaves ConfigurationManager's cached section as it was, so what was
        ' saved is read back from the file itself.
        ConfigurationManager.RefreshSection("connectionStrings")
    End Sub
    Private Sub frmConfiguracion_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        loginFacturacion.Show()
    End Sub

    Private Sub frmConfiguracion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim conexion As String
        ' Throws if the file has no "ConexionMysql" entry, since the indexer then gives Nothing.
        conexion = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None).ConnectionStrings.ConnectionStrings("ConexionMysql").ConnectionString
        txtConexion.Text = conexion
    End Sub
    Private Sub CambiarEstadoActivado(setActivado As String, estado As String)

        Dim config As System.Configuration.Configuration = ConfigurationManager.OpenExeConfiguration(System.Configuration.ConfigurationUserLevel.None)
        ' The key must already exist in appSettings, or the indexer gives Nothing and setting
        ' Value throws; the other two appSettings helpers share this rule.
        config.AppSettings.Settings(setActivado).Value = estado
        config.Save(System.Configuration.ConfigurationSaveMode.Modified)
        ConfigurationManager.RefreshSection("appSettings")

    End Sub
    Private Sub chkProduccion_CheckedChanged(sender As Object, e As EventArgs) Handles chkProduccion.CheckedChanged
        ' Ticking one box clears the other, but unticking leaves both clear, which the save
        ' handler treats as keeping the old credential.
        If chkProduccion.Checked = True Then
            chkPrueba.Checked = False
        End If
    End Sub

    Private Sub chkPrueba_CheckedChanged(sender As Object, e As EventArgs) Handles chkPrueba.CheckedChanged
        If chkPrueba.Checked = True Then
            chkProduccion.Checked = False
        End If
    End Sub

    Private Sub CambiarCredencial(setCredencial As String, valor As String)
        Dim config As System.Configuration.Configuration = ConfigurationManager.OpenExeConfiguration(System.Configuration.ConfigurationUserLevel.None)
        config.AppSettings.Settings(setCredencial).Value = valor
        config.Save(System.Configuration.ConfigurationSaveMode.Modified)
        ConfigurationManager.RefreshSection("appSettings")
    End Sub
    ''' <summary>
    ''' Same steps as CambiarCredencial; only the key and value passed in differ.
    ''' </summary>
    Private Sub CambiarTipoCredencial(setCredencial As String, valor As String)
        Dim config As System.Configuration.Configuration = ConfigurationManager.OpenExeConfiguration(System.Configuration.ConfigurationUserLevel.None)
        config.AppSettings.Settings(setCredencial).Value = valor
        config.Save(System.Configuration.ConfigurationSaveMode.Modified)
        ConfigurationManager.RefreshSection("appSettings")
    End Sub
End Class
