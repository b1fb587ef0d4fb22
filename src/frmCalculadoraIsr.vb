' Calculates income tax (ISR) for a salary over a period picked in the combo box: the salary is
' scaled to a 30.4-day base, and the matching bracket and subsidy rows are read from MySQL.
' btnCalcular_Click stores the scaled salary in sueldoCalculadora, then calls cargarImpuestos and
' cargarSubsidio in turn. Those two read that value and fill the bracket and subsidy fields that
' the formula then uses. tarifaEncontrada carries success of the bracket lookup back to the click
' handler.
Imports MySql.Data.MySqlClient

Public Class frmCalculadoraIsr

    Private tarifaEncontrada As Boolean

    Private Sub frmCalculadoraIsr_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Starting at index 0 means a period branch always runs unless the user picks an index
        ' other than 0 to 2, in which case the result shown is 0.
        cboPerioPeriodo.SelectedIndex = 0
    End Sub

    Private Sub chkSueldosSalarios_CheckedChanged(sender As Object, e As EventArgs) Handles chkSueldosSalarios.CheckedChanged
        ' The two handlers keep the boxes mutually exclusive, but both may be unchecked; the
        ' calculation then treats that like asimilados and subtracts no subsidy.
        If chkSueldosSalarios.Checked = True Then
            chkAsimiladosSalarios.Checked = False
        End If
    End Sub

    Private Sub chkAsimiladosSalarios_CheckedChanged(sender As Object, e As EventArgs) Handles chkAsimiladosSalarios.CheckedChanged
        If chkAsimiladosSalarios.Checked = True Then
            chkSueldosSalarios.Checked = False
        End If
    End Sub

    Private Sub btnCalcular_Click(sender As Object, e As EventArgs) Handles btnCalcular.Click
        ' Non-numeric text is rejected before CDbl, which parses with the current culture.
        If Not IsNumeric(txtSueldo.Text) Then
            MsgBox("Sueldo no válido", MsgBoxStyle.Exclamation, "Error")
            Exit Sub
        End If
        Dim sueldoGravableCal As Double = CDbl(txtSueldo.Text)

        Dim isr As Double = 0.0
        ' Only cargarImpuestos can turn this False, so it is reset here for each click.
        tarifaEncontrada = True

        If cboPerioPeriodo.SelectedIndex = 0 Then
            ' This must be set before the two loaders run, because they query with
            ' sueldoCalculadora rather than a parameter.
            sueldoCalculadora = sueldoGravableCal
            cargarImpuestos()
            cargarSubsidio()
            If chkSueldosSalarios.Checked = True Then
                ' Example with bracket values limiteInferior 3000, porsentajeExedente 10 and
                ' cuotaFija 50 for a salary of 3040: (40 × 0.10) + 50 = 54, less
                ' cuotaFijaSubsidio.
                isr = ((sueldoGravableCal - limiteInferior) * (porsentajeExedente / 100)) + cuotaFija - cuotaFijaSubsidio
            Else
                isr = ((sueldoGravableCal - limiteInferior) * (porsentajeExedente / 100)) + cuotaFija
            End If
        ElseIf cboPerioPeriodo.SelectedIndex = 1 Then
            ' Scales the salary to the 30.4-day base; for example 1520 / 15.2 × 30.4 = 3040, so
            ' the bracket lookup always works on that base.
            sueldoGravableCal = (sueldoGravableCal / 15.2) * 30.4
            sueldoCalculadora = sueldoGravableCal
            cargarImpuestos()
            cargarSubsidio()
            If chkSueldosSalarios.Checked = True Then
                isr = ((sueldoGravableCal - limiteInferior) * (porsentajeExedente / 100)) + cuotaFija - cuotaFijaSubsidio
            Else
                isr = ((sueldoGravableCal - limiteInferior) * (porsentajeExedente / 100)) + cuotaFija
            End If
            ' Brings the tax back to the entered period; 54 on the base becomes 54 / 30.4 × 15.2 =
            ' 27.
            isr = (isr / 30.4) * 15.2
        ElseIf cboPerioPeriodo.SelectedIndex = 2 Then
            ' Same scaling for the 7.6-day period: 760 becomes 3040, and the tax is cut back to a
            ' quarter afterwards.
            sueldoGravableCal = (sueldoGravableCal / 7.6) * 30.4
            sueldoCalculadora = sueldoGravableCal
            cargarImpuestos()
            cargarSubsidio()
            If chkSueldosSalarios.Checked = True Then
                isr = ((sueldoGravableCal - limiteInferior) * (porsentajeExedente / 100)) + cuotaFija - cuotaFijaSubsidio
            Else
                isr = ((sueldoGravableCal - limiteInferior) * (porsentajeExedente / 100)) + cuotaFija
            End If
            isr = (isr / 30.4) * 7.6
        End If

        If Not tarifaEncontrada Then
            txtResultado.Text = ""
            Exit Sub
        End If
        ' The value is shown unrounded, formatted with the current culture.
        txtResultado.Text = CStr(isr)


    End Sub

    Sub cargarImpuestos()
        ' Cleared first so that a thrown exception leaves it False and the click handler blanks
        ' the result.
        tarifaEncontrada = False

        Dim cnn As New MySqlConnection
        Dim cmd As New MySqlCommand
        Dim da As New MySqlDataAdapter
        Dim dtbl As New DataTable
        Dim ds As New DataSet
        Dim sql As String

        Dim strConn As String = System.Configuration.ConfigurationManager.ConnectionStrings("conexionIsr").ConnectionString

        Try
            cnn.ConnectionString = strConn
            cnn.Open()
            sql = String.Format("SELECT * FROM IMPUESTOS WHERE LIMITE_INF <= @sueldo AND LIMITE_SUP >= @sueldo ")
            da.SelectCommand = New MySqlCommand(sql, cnn)
            ' Both bounds are inclusive; if several rows match, only the first returned row is
            ' used.
            da.SelectCommand.Parameters.AddWithValue("@sueldo", CDec(sueldoCalculadora))
            da.Fill(ds, "IMPUESTOS")
            ' When no bracket matches, as for 0, no tax applies. When the query fails, no result
            ' is shown.
            If ds.Tables("IMPUESTOS").DefaultView.Count > 0 Then
                'TIMBRADO
                limiteInferior = CDbl(ds.Tables("IMPUESTOS").Rows(0).Item("LIMITE_INF").ToString().Trim)
                limiteSuperior = CDbl(ds.Tables("IMPUESTOS").Rows(0).Item("LIMITE_SUP").ToString().Trim)
                cuotaFija = CDbl(ds.Tables("IMPUESTOS").Rows(0).Item("CUOTA_FIJA").ToString().Trim)
                porsentajeExedente = CDbl(ds.Tables("IMPUESTOS").Rows(0).Item("PORSENTAJE").ToString().Trim)

            Else
                limiteInferior = 0
                cuotaFija = 0
                porsentajeExedente = 0
            End If
            tarifaEncontrada = True

        Catch ex As Exception
            ' The error is shown and the bracket fields keep their earlier values, but the cleared
            ' flag stops them from being used.
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            ' The connection may never have opened if Open threw, so it is only closed when open.
            If cnn.State = ConnectionState.Open Then
                cnn.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Looks up the employment subsidy for sueldoCalculadora the same way as cargarImpuestos, but
    ''' it does not touch tarifaEncontrada. A failure here shows the error and leaves
    ''' cuotaFijaSubsidio at its earlier value, and the tax is still displayed.
    ''' </summary>
    Sub cargarSubsidio()

        Dim cnn As New MySqlConnection
        Dim cmd As New MySqlCommand
        Dim da As New MySqlDataAdapter
        Dim dtbl As New DataTable
        Dim ds As New DataSet
        Dim sql As String

        Dim strConn As String = System.Configuration.ConfigurationManager.ConnectionStrings("conexionIsr").ConnectionString

        Try
            cnn.ConnectionString = strConn
            cnn.Open()
            sql = String.Format("SELECT * FROM SUBSIDIO_EMPLEO WHERE LIMITE_INF <= @sueldo AND LIMITE_SUP >= @sueldo ")
            da.SelectCommand = New MySqlCommand(sql, cnn)
            da.SelectCommand.Parameters.AddWithValue("@sueldo", CDec(sueldoCalculadora))
            da.Fill(ds, "SUBSIDIO_EMPLEO")
            If ds.Tables("SUBSIDIO_EMPLEO").DefaultView.Count > 0 Then
                'TIMBRADO
                limiteInferiorSubsidio = CDbl(ds.Tables("SUBSIDIO_EMPLEO").Rows(0).Item("LIMITE_INF").ToString().Trim)
                limiteSuperiorSubsidio = CDbl(ds.Tables("SUBSIDIO_EMPLEO").Rows(0).Item("LIMITE_SUP").ToString().Trim)
                cuotaFijaSubsidio = CDbl(ds.Tables("SUBSIDIO_EMPLEO").Rows(0).Item("CUOTA_FIJA").ToString().Trim)

            Else
                ' No matching subsidy row means nothing is subtracted from the tax.
                cuotaFijaSubsidio = 0
            End If

        Catch ex As Exception
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            If cnn.State = ConnectionState.Open Then
                cnn.Close()
            End If
        End Try

    End Sub

End Class
