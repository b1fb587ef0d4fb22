''' <summary>
''' About box, shown modal from the ribbon's "Acerca de..".
''' </summary>
Public Class frmAcerca

    Private Sub frmAcerca_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The title is the one the login form shows; a fresh copy of that form is read and thrown
        ' away, so the open windows are left alone.
        Using login As New loginFacturacion
            lbTitulo.Text = login.lbEasyFact.Text
        End Using
        Dim version As System.Version = My.Application.Info.Version
        lbVersion.Text = "Versión: " & version.Major & "." & version.Minor & "." & version.Build & "." & version.Revision
        ' The same lines as frmMdi's Contacto.
        lbContacto.Text =
        "Soporte en" & vbCrLf & "soporte@ejemplo.example" & vbCrLf & vbCrLf &
        "Para Ventas" & vbCrLf & "ventas@ejemplo.example" & vbCrLf & vbCrLf &
        "o a los Tel:"
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        Me.Close()
    End Sub

End Class
