' Edits two appSettings entries of the executable's config file: the avisoTimbres text and the
' animacion on/off flag. Each read opens the file again, and each write goes through CambiarClave,
' which saves and then refreshes the section. Saving also copies the stored text into
' contAvisoTimbres, and toggling keeps bolAnimacion and the button label matching the file.
Imports System.Configuration

Public Class frmConfiguracionSistema

    Private Sub frmConfiguracionSistema_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cargarConfiguracion()
        ' The setting is stored as "True" or "False" text, and this assignment converts it
        ' implicitly to the Boolean flag.
        bolAnimacion = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None).AppSettings.Settings("animacion").Value
        If bolAnimacion = True Then
            btnAnimacion.Text = "ANIMACION (ON)"
        ElseIf bolAnimacion = False Then
            btnAnimacion.Text = "ANIMACION (OFF)"
        End If
    End Sub
    Sub cargarConfiguracion()
        txtFaltaTimbres.Text = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None).AppSettings.Settings("avisoTimbres").Value
    End Sub


    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click

        CambiarClave("avisoTimbres", txtFaltaTimbres.Text)
        ' The Integer 1 is passed as a String, so the file holds "1".
        CambiarClave("configuracionEstado", 1)
        ' Read back from the file, so this holds the text just saved (Mono's RefreshSection leaves
        ' ConfigurationManager.AppSettings as it was read at start).
        contAvisoTimbres = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None).AppSettings.Settings("avisoTimbres").Value
        MsgBox("Tu Configuracion fue Guardada", vbInformation, "Configuracion")

    End Sub
    ''' <summary>
    ''' The key must already exist in appSettings, because its entry is looked up rather than added.
    ''' </summary>
    Public Sub CambiarClave(setName As String, usuario As String)
        'CHANGHE VALUE IN CONFIG FILE
        Dim objConfig As Configuration = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None)
        objConfig.AppSettings.Settings(setName).Value = usuario

        ' Modified mode writes back only the changed settings.
        objConfig.Save(ConfigurationSaveMode.Modified)
        ' Drops the cached appSettings on .NET; Mono keeps it, so this form reads the file itself.
        ConfigurationManager.RefreshSection("appSettings")

    End Sub

    Private Sub btnAnimacion_Click(sender As Object, e As EventArgs) Handles btnAnimacion.Click
        ' Reads again on each click so the toggle starts from the saved value; CambiarClave stores
        ' False as "False", which this line turns back into False.
        bolAnimacion = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None).AppSettings.Settings("animacion").Value
        Dim variable As Integer
        If bolAnimacion = True Then
            variable = MsgBox("Deceas desactivar la animacion?", MsgBoxStyle.YesNo, "Animacion")
            If variable = vbYes Then
                CambiarClave("animacion", False)
                btnAnimacion.Text = "ANIMACION (OFF)"
                ' Only a Yes answer changes the file, the label and the flag.
                bolAnimacion = False
            End If
        ElseIf bolAnimacion = False Then
            variable = MsgBox("Deceas activar la animacion?", MsgBoxStyle.YesNo, "Animacion")
            If variable = vbYes Then
                CambiarClave("animacion", True)
                btnAnimacion.Text = "ANIMACION (ON)"
                bolAnimacion = True
            End If
        End If

    End Sub


End Class
