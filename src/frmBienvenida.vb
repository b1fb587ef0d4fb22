Imports System.Configuration
Imports System.Text

''' <summary>
''' Activates the application from a configuration key. The key typed in txtClave, which may be
''' prefilled on load from reg.txt, is Base64-decoded three times and then checked against the
''' "contraseña" app setting. On a match, the click handler writes the connection string, the
''' activation flag, the credential type and the credential into the executable's config file
''' through the Cambiar helpers. Each helper opens, saves and refreshes the configuration on its
''' own.
''' </summary>
Public Class frmBienvenida

    Private Sub btnAplicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAplicar.Click
        'cadena de conexion 
        Try

            'validar clave de configuracion
            Dim cadenaASCII As String = (New System.Text.ASCIIEncoding()).GetString(Convert.FromBase64String(txtClave.Text.Trim()))

            ' Each decode layer must be valid Base64 of ASCII text; a bad layer throws
            ' FormatException, which the Catch shows in a message box.
            Dim cadenaCred As String = (New System.Text.ASCIIEncoding()).GetString(Convert.FromBase64String(cadenaASCII))
            Dim Clave As String = (New System.Text.ASCIIEncoding()).GetString(Convert.FromBase64String(cadenaCred))
            ' The still-encoded key is stored before validation, so ClaveRegistro is set even when
            ' the check below fails.
            ClaveRegistro = txtClave.Text.Trim

            ' Decoded layout: character 1 is the credential type, characters 2 to 11 must equal
            ' the stored password, and character 12 onward is the connection string. A missing
            ' "contraseña" setting makes ToString throw.
            If (Mid(Clave, 2, 10) = System.Configuration.ConfigurationManager.AppSettings("contraseña").ToString) Then

                ' A length of Clave.Length overshoots, which Mid allows, so this takes everything
                ' from character 12 on; for example, a 40-character key gives a 29-character
                ' connection string.
                CambiarCadenaConexion("ConexionMysql", Mid(Clave, 12, Clave.Length))
                MsgBox("Configuracion Exitosa", MsgBoxStyle.Information, "Detalles de Configuracion")
                CambiarEstadoActivado("activado", "1")
                CambiarTipoCredencial("tipoCredencial", Mid(Clave, 1, 1))
                ' Any type other than 0 or 1 leaves the credential unchanged, though the type
                ' itself was already saved.
                If Mid(Clave, 1, 1) = "0" Then
                    CambiarCredencial("credencial", System.Configuration.ConfigurationManager.AppSettings("prueba").ToString)
                ElseIf Mid(Clave, 1, 1) = "1" Then
                    CambiarCredencial("credencial", System.Configuration.ConfigurationManager.AppSettings("productivo").ToString)
                End If
                Me.Close()
            Else
                MsgBox("Clave De configuracion Incorrecta", MsgBoxStyle.Information, "Error")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "Error")
        End Try

    End Sub
    Private Sub CambiarCadenaConexion(ByVal setName As String, ByVal cnString As String)
        Dim connectionStringSettings = New ConnectionStringSettings()
        connectionStringSettings.Name = setName
        connectionStringSettings.ConnectionString = cnString

        Dim config As Configuration = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None)
        ' Assigns into the existing named entry, so ConnectionMysql must already exist in the
        ' config file or this throws.
        config.ConnectionStrings.ConnectionStrings(setName).ConnectionString = cnString
        config.Save(ConfigurationSaveMode.Modified)
        ' Refreshing the section makes later ConfigurationManager reads see the saved value
        ' instead of the cached one.
        ConfigurationManager.RefreshSection("connectionStrings")
    End Sub
    ''' <summary>
    ''' Sets an existing appSettings key; like the two helpers below, it throws if the key is
    ''' absent.
    ''' </summary>
    Private Sub CambiarEstadoActivado(ByVal setActivado As String, ByVal estado As String)
        Dim config As Configuration = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None)
        config.AppSettings.Settings(setActivado).Value = estado
        config.Save(ConfigurationSaveMode.Modified)
        ConfigurationManager.RefreshSection("appSettings")
    End Sub
    Private Sub CambiarTipoCredencial(ByVal setActivado As String, ByVal estado As String)
        Dim config As Configuration = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None)
        config.AppSettings.Settings(setActivado).Value = estado
        config.Save(ConfigurationSaveMode.Modified)
        ConfigurationManager.RefreshSection("appSettings")
    End Sub
    Private Sub CambiarCredencial(ByVal setActivado As String, ByVal estado As String)
        Dim config As Configuration = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None)
        config.AppSettings.Settings(setActivado).Value = estado
        config.Save(ConfigurationSaveMode.Modified)
        ConfigurationManager.RefreshSection("appSettings")
    End Sub

    ''' <summary>
    ''' Prefills the key from reg.txt under the folder in str when that file exists; any read error
    ''' is ignored and the box keeps its text.
    ''' </summary>
    Private Sub frmBienvenida_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            If System.IO.File.Exists(str.Trim + "\TALVEBEX\reg.txt") Then
                Dim readFile As New System.IO.StreamReader(str.Trim + "\TALVEBEX\reg.txt", True)
                txtClave.Text = readFile.ReadToEnd.Trim
                readFile.Close()
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
