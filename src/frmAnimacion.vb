''' <summary>
''' Places the form at the posXanimacion/posYanimacion point and closes it at once if bolAnimacion
''' is False, otherwise on the first tmrCerrar tick.
''' </summary>
Public Class frmAnimacion



    Private Sub frmAnimacion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If bolAnimacion = False Then
            Me.Close()
        End If

        Me.Location = New Point(CInt(posXanimacion), CInt(posYanimacion))

    End Sub

    Private Sub tmrCerrar_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrCerrar.Tick
        Me.Close()
    End Sub
End Class
