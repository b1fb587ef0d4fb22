' Builds the detail of a payroll receipt on the form. It loads the chosen employee from the
' EMPLEADOS table, lets the user add perceptions, deductions, disabilities and overtime as grid
' rows, and keeps running totals in form-level fields and text boxes. On each tab the user presses
' Enter to move through the fields; on the last field the matching agregar routine appends a row
' when its tab is the selected one, and the inputs are cleared. Perception totals go to
' txtSubTotal and deduction totals to txtIsr or txtDescuentos, and a change to any of those three
' boxes recomputes the net in txtImporte. Removing grid rows runs the eliminar routines, which
' rebuild the totals from the rows that remain.
Imports MySql.Data.MySqlClient

Partial Public Class frmNomina
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Looks up the employee whose NOMBRE equals the text of cboNombreReceptor. It copies that row
    ''' into the receiver text boxes and into form-level fields such as email1 and the v-prefixed
    ''' values. The name is passed as a parameter, so quotes in it reach the server as data, not
    ''' SQL. Errors show in a message box instead of propagating, and Finally closes the connection
    ''' whether or not the query succeeded.
    ''' </summary>
    Private Sub cargarReceptor()

        Dim mysqlconn As New MySqlConnection
        Dim command As New MySqlCommand
        Dim SDA As New MySqlDataAdapter
        Dim dbDataSet As New DataTable
        Dim bSource As New DataSet
        Dim FacturasRows As DataRow
        Dim nombreReceptor As String

        nombreReceptor = cboNombreReceptor.Text.ToString

        Try
            mysqlconn.ConnectionString = strconexion
            mysqlconn.Open()
            Dim Query As String
            Query = String.Format("SELECT * FROM EMPLEADOS WHERE NOMBRE = @nombre")
            SDA.SelectCommand = New MySqlCommand(Query, mysqlconn)
            SDA.SelectCommand.Parameters.AddWithValue("@nombre", nombreReceptor)
            ' Fill creates the EMPLEADOS table inside the DataSet, and the checks below read it by
            ' that name, so the two names must match.
            SDA.Fill(bSource, "EMPLEADOS")

            ' With no match, the receiver's boxes are cleared; with several matches, only the first
            ' row is read.
            If bSource.Tables("EMPLEADOS").DefaultView.Count > 0 Then
                txtRfcReceptor.Text = bSource.Tables("EMPLEADOS").Rows(0)("RFC").ToString.Trim
                txtCpReceptor.Text = bSource.Tables("EMPLEADOS").Rows(0)("CP").ToString.Trim
                txtCalleReceptor.Text = bSource.Tables("EMPLEADOS").Rows(0)("CALLE").ToString.Trim
                txtColoniaReceptor.Text = bSource.Tables("EMPLEADOS").Rows(0)("COLONIA").ToString.Trim
                txtEstadoReceptor.Text = bSource.Tables("EMPLEADOS").Rows(0)("ESTADO").ToString.Trim
                txtMunicipioReceptor.Text = bSource.Tables("EMPLEADOS").Rows(0)("MUNICIPIO").ToString.Trim
                txtNoExtReceptor.Text = bSource.Tables("EMPLEADOS").Rows(0)("NOEXT").ToString.Trim
                txtNoIntReceptor.Text = bSource.Tables("EMPLEADOS").Rows(0)("NOINT").ToString.Trim
                txtPaisReceptor.Text = bSource.Tables("EMPLEADOS").Rows(0)("PAIS").ToString.Trim
                email1 = bSource.Tables("EMPLEADOS").Rows(0)("EMAIL").ToString.Trim
                vRegistroPatronal = bSource.Tables("EMPLEADOS").Rows(0)("REGISTRO_PATRONAL").ToString.Trim
                txtNumEmpleado.Text = bSource.Tables("EMPLEADOS").Rows(0)("NUM_EMPLEADO").ToString.Trim
                txtCurp.Text = bSource.Tables("EMPLEADOS").Rows(0)("CURP").ToString.Trim
                vTipoRegimen = bSource.Tables("EMPLEADOS").Rows(0)("TIPO_REGIMEN").ToString.Trim
                txtNss.Text = bSource.Tables("EMPLEADOS").Rows(0)("NSS").ToString.Trim
                txtDepartamento.Text = bSource.Tables("EMPLEADOS").Rows(0)("DEPARTAMENTO").ToString.Trim
                vInicioLabores = bSource.Tables("EMPLEADOS").Rows(0)("INICIO_LABORES").ToString.Trim
                txtPuesto.Text = bSource.Tables("EMPLEADOS").Rows(0)("PUESTO").ToString.Trim
                vTipoContrato = bSource.Tables("EMPLEADOS").Rows(0)("TIPO_CONTRATO").ToString.Trim
                txtSalario.Text = bSource.Tables("EMPLEADOS").Rows(0)("SALARIO_BASE").ToString.Trim
                vRiesgoTrabajo = bSource.Tables("EMPLEADOS").Rows(0)("RIESGO_TRABAJO").ToString.Trim
                txtSueldoDiario.Text = bSource.Tables("EMPLEADOS").Rows(0)("SUELDO_DIARIO").ToString.Trim
                vPeriodoPago = bSource.Tables("EMPLEADOS").Rows(0)("PERIODO_PAGO").ToString.Trim
                vBanco = bSource.Tables("EMPLEADOS").Rows(0)("BANCO").ToString.Trim
                vTipoJornada = bSource.Tables("EMPLEADOS").Rows(0)("TIPO_JORNADA").ToString.Trim
                vTipoNomina = bSource.Tables("EMPLEADOS").Rows(0)("TIPO_NOMINA").ToString.Trim
                vClaveEntidad = bSource.Tables("EMPLEADOS").Rows(0)("CLAVE_ENTIDAD").ToString.Trim
            Else
                txtRfcReceptor.Text = String.Empty
                txtCpReceptor.Text = String.Empty
                txtCalleReceptor.Text = String.Empty
                txtColoniaReceptor.Text = String.Empty
                txtEstadoReceptor.Text = String.Empty
                txtMunicipioReceptor.Text = String.Empty
                txtNoExtReceptor.Text = String.Empty
                txtNoIntReceptor.Text = String.Empty
                txtPaisReceptor.Text = String.Empty
                email1 = String.Empty
                txtNumEmpleado.Text = String.Empty
                txtCurp.Text = String.Empty
                txtNss.Text = String.Empty
                txtDepartamento.Text = String.Empty
                txtPuesto.Text = String.Empty
                txtSalario.Text = String.Empty
                txtSueldoDiario.Text = String.Empty
            End If

        Catch ex As Exception
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            ' Open can throw before the connection is open, so the state is checked before
            ' closing.
            If mysqlconn.State = ConnectionState.Open Then
                mysqlconn.Close()
            End If
        End Try


    End Sub

    ''' <summary>
    ''' Appends one perception row from the input boxes when the perceptions tab (index 2) is
    ''' active. It then sums every row of dgvConceptos into SubtotalGravado and subTotalExtento, so
    ''' the totals cover the whole grid and not just the new entry. Writing txtSubTotal raises its
    ''' TextChanged handler, which recomputes txtImporte.
    ''' </summary>
    Public Sub agregarConcepto()


        If tabFacturacion.SelectedIndex = 2 Then


            Dim subTotalPrecioGravado As Decimal = (0)
            Dim subTotalPrecioExento As Decimal = (0)

            SubtotalGravado = (0)
            subTotalExtento = (0)

            ' An empty box counts as zero; any other text goes through CDec, which throws on text
            ' it cannot read as a number, e.g. a lone ".".
            If (txtImporteGravado.Text <> "") Then
                subTotalPrecioGravado = CDec(txtImporteGravado.Text)

            End If

            If (txtImporteExento.Text <> "") Then
                subTotalPrecioExento = CDec(txtImporteExento.Text)
            End If


            ' Columns are type, description, own key, taxed amount, exempt amount and the
            ' description's list index. Amounts are stored as currency-formatted text, e.g. 1500
            ' becomes "$1,500.00" under a culture that uses $ and commas.
            dgvConceptos.Rows.Add(txtTipo.Text, cboDescripcion.Text, txtClavePropia.Text, subTotalPrecioGravado.ToString("C"), subTotalPrecioExento.ToString("C"), cboDescripcion.SelectedIndex)
            txtCantidad.Focus()
        End If

        ' Cells 3 and 4 hold that formatted text, so each addition relies on the language
        ' converting it back to a number; any change to the column order must move these indexes
        ' too.
        For Each dgvprecioGravado As DataGridViewRow In dgvConceptos.Rows
            SubtotalGravado += dgvprecioGravado.Cells(3).Value
        Next

        For Each dgvpreciosExentos As DataGridViewRow In dgvConceptos.Rows
            subTotalExtento += dgvpreciosExentos.Cells(4).Value
        Next

        ' Example: one row with 1500 taxed and 250.50 exempt gives totalPercepciones 1750.50, and
        ' txtSubTotal shows the same sum as plain text.
        totalPercepciones = (SubtotalGravado + subTotalExtento)

        txtSubTotal.Text = SubtotalGravado + subTotalExtento




    End Sub

    ''' <summary>
    ''' Appends one deduction row when the deductions tab (index 3) is active. It then splits the
    ''' sum of every dgvDeducciones row into taxes withheld and other deductions.
    ''' </summary>
    Public Sub agregarDeduccion()


        If tabFacturacion.SelectedIndex = 3 Then


            Dim subTotalPrecioGravado As Decimal = (0)


            totalOtrasDeducciones = (0)
            totalImpuestosRetenidos = (0)

            If (txtImporteGravadoDeducciones.Text <> "") Then
                subTotalPrecioGravado = CDec(txtImporteGravadoDeducciones.Text)

            End If


            ' Columns are type, description, own key, amount as currency text, and the
            ' description's list index.
            dgvDeducciones.Rows.Add(txtTipoDeducciones.Text, cboDescripcionDeducciones.Text, txtClavePropiaDeducciones.Text, subTotalPrecioGravado.ToString("C"), cboDescripcionDeducciones.SelectedIndex)
            txtCantidad.Focus()
        End If

        Dim dgvDeduccion As DataGridViewRow
        For Each dgvDeduccion In dgvDeducciones.Rows


            ' Type "002", taken from the first three characters of the chosen description, marks
            ' withheld tax, and any other code counts as another deduction. Example: a "002" row
            ' of 300 plus another code's row of 50 give totalImpuestosRetenidos 300 and
            ' totalOtrasDeducciones 50.
            If (dgvDeduccion.Cells(0).Value = "002") Then
                totalImpuestosRetenidos += dgvDeduccion.Cells(3).Value

            Else
                totalOtrasDeducciones += dgvDeduccion.Cells(3).Value

            End If


        Next

        ' Only the box for the type just entered is rewritten, so adding a deduction of one kind
        ' leaves the other box as it was; the rewritten box's TextChanged handler then updates
        ' txtImporte.
        If txtTipoDeducciones.Text = "002" Then
            txtIsr.Text = totalImpuestosRetenidos
        Else
            txtDescuentos.Text = totalOtrasDeducciones
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds both deduction totals from the rows left in dgvDeducciones after a removal, using
    ''' the same "002" split as agregarDeduccion. It writes both boxes, since the removed row may
    ''' have been of either kind. Each write raises a TextChanged handler, so txtImporte is
    ''' recomputed twice.
    ''' </summary>
    Public Sub eliminarDeduccion()

        totalOtrasDeducciones = (0)
        totalImpuestosRetenidos = (0)

        Dim dgvDeduccion As DataGridViewRow
        For Each dgvDeduccion In dgvDeducciones.Rows


            If (dgvDeduccion.Cells(0).Value = "002") Then
                totalImpuestosRetenidos += dgvDeduccion.Cells(3).Value

            Else
                totalOtrasDeducciones += dgvDeduccion.Cells(3).Value

            End If


        Next

        txtIsr.Text = totalImpuestosRetenidos
        txtDescuentos.Text = totalOtrasDeducciones

    End Sub

    ''' <summary>
    ''' Recomputes the perception totals from the rows still in dgvConceptos after a removal, in the
    ''' same way agregarConcepto does after adding. It pushes the sum into txtSubTotal so that
    ''' txtImporte follows.
    ''' </summary>
    Public Sub eliminarPercepcion()



        SubtotalGravado = (0)
        subTotalExtento = (0)


        For Each dgvprecioGravado As DataGridViewRow In dgvConceptos.Rows
            SubtotalGravado += dgvprecioGravado.Cells(3).Value
        Next

        For Each dgvpreciosExentos As DataGridViewRow In dgvConceptos.Rows
            subTotalExtento += dgvpreciosExentos.Cells(4).Value
        Next

        totalPercepciones = (SubtotalGravado + subTotalExtento)

        txtSubTotal.Text = SubtotalGravado + subTotalExtento




    End Sub

    ''' <summary>
    ''' Adds a disability row (type, description, days, amount as currency text) only while tab
    ''' index 4 is active; no running total is kept for this grid.
    ''' </summary>
    Public Sub agregarIncapacidad()


        If tabFacturacion.SelectedIndex = 4 Then


            Dim subTotalPrecioGravado As Decimal = (0)

            ' An empty amount box is stored as zero, and any other text must convert with CDec or
            ' the call throws.
            If txtImporteDescuento.Text <> "" Then subTotalPrecioGravado = CDec(txtImporteDescuento.Text)
            dgvIncapacidades.Rows.Add(txtTipoIncapacidad.Text, cboIncapacidades.Text, txtDiasIncapacidad.Text, subTotalPrecioGravado.ToString("C"))
            cboIncapacidades.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Adds an overtime row (description, days, hours, amount as currency text) only while tab
    ''' index 5 is active; no total is kept for this grid either.
    ''' </summary>
    Public Sub agregarHorasExtras()


        If tabFacturacion.SelectedIndex = 5 Then


            Dim subTotalPrecioGravado As Decimal = (0)

            If txtImporteHorasExtras.Text <> "" Then subTotalPrecioGravado = CDec(txtImporteHorasExtras.Text)
            dgvHorasExtras.Rows.Add(cboHorasExtras.Text, txtNumeroDiasExtras.Text, txtNumeroHorasExtras.Text, subTotalPrecioGravado.ToString("C"))
            cboIncapacidades.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Enter is turned into Tab so the user can move to the next control in tab order, and setting
    ''' Handled stops the control from also processing the Enter key itself.
    ''' </summary>
    Private Sub cboFormaPago_KeyDown(sender As Object, e As KeyEventArgs) Handles cboFormaPago.KeyDown

        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
            e.Handled = True
        Else
            'nothing
        End If

    End Sub

    Private Sub cboMetodoPago_KeyDown(sender As Object, e As KeyEventArgs) Handles cboMetodoPago.KeyDown

        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
            e.Handled = True
        Else
            'nothing
        End If
    End Sub

    Private Sub txtNoCuenta_KeyDown(sender As Object, e As KeyEventArgs) Handles txtNoCuenta.KeyDown

        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
            e.Handled = True
        Else
            'nothing
        End If

    End Sub

    Private Sub cboMoneda_KeyDown(sender As Object, e As KeyEventArgs) Handles cboMoneda.KeyDown

        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
            e.Handled = True
        Else
            'nothing
        End If

    End Sub

    Private Sub cboTipoCambio_KeyDown(sender As Object, e As KeyEventArgs) Handles cboTipoCambio.KeyDown

        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
            e.Handled = True
        Else
            'nothing
        End If
    End Sub


    ''' <summary>
    ''' InStr returns 0 when the typed character is not in the allowed list (digits plus backspace,
    ''' Chr(8)). KeyChar is then set from an empty string, which converts to the null character, so
    ''' nothing is inserted.
    ''' </summary>
    Private Sub txtClavePropia_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtClavePropia.KeyPress
        If InStr(1, "0123456789" & Chr(8), e.KeyChar) = 0 Then e.KeyChar = ""
    End Sub

    ''' <summary>
    ''' Same filter as the own-key box with "." added for decimals.
    ''' </summary>
    Private Sub txtImporteGravado_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtImporteGravado.KeyPress
        If InStr(1, "0123456789." & Chr(8), e.KeyChar) = 0 Then e.KeyChar = ""
    End Sub
    Private Sub txtImporteExento_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtImporteExento.KeyPress
        If InStr(1, "0123456789." & Chr(8), e.KeyChar) = 0 Then e.KeyChar = ""
    End Sub


    ''' <summary>
    ''' One handler serves both cboDescripcion and txtImporteGravado, so Enter in either moves focus
    ''' onward; txtImporteExento has its own handler because Enter there adds the row.
    ''' </summary>
    Private Sub cboDescripcion_KeyDown(sender As Object, e As KeyEventArgs) Handles txtImporteGravado.KeyDown, cboDescripcion.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
            e.Handled = True
        Else
            'nothing
        End If
    End Sub

    ''' <summary>
    ''' Enter commits the perception when an exempt amount is present, or when both a taxed amount
    ''' and a description are present. After adding, the inputs are cleared and focus returns to the
    ''' description for the next entry.
    ''' </summary>
    Private Sub txtImporteExento_KeyDown(sender As Object, e As KeyEventArgs) Handles txtImporteExento.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtImporteExento.Text <> "" Or (txtImporteGravado.Text <> "" And cboDescripcion.Text <> "") Then
                agregarConcepto()

                txtClavePropia.Text = String.Empty
                cboDescripcion.Text = String.Empty
                txtTipo.Text = String.Empty
                txtImporteGravado.Text = String.Empty
                txtImporteExento.Text = String.Empty
                cboDescripcion.Focus()
            Else
                MsgBox("Llena los campo", MsgBoxStyle.Critical, "Error")
            End If

        Else

        End If

    End Sub

    ''' <summary>
    ''' Mid converts the string arguments "1" and "3" to numbers and takes the first three
    ''' characters, e.g. a description starting "001 " gives "001"; a shorter text is returned
    ''' whole.
    ''' </summary>
    Private Sub cboDescripcion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboDescripcion.SelectedIndexChanged
        txtTipo.Text = Mid(cboDescripcion.Text, "1", "3")

    End Sub

    Private Sub txtClavePropia_KeyDown(sender As Object, e As KeyEventArgs) Handles txtClavePropia.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
            e.Handled = True
        Else
            'nothing
        End If
    End Sub

    ''' <summary>
    ''' The deduction type comes from the same three-character prefix, and a value of "002" routes
    ''' the row's amount to the withheld-tax total.
    ''' </summary>
    Private Sub cboDescripcionDeducciones_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboDescripcionDeducciones.SelectedIndexChanged
        txtTipoDeducciones.Text = Mid(cboDescripcionDeducciones.Text, "1", "3")

    End Sub

    Private Sub txtClavePropiaDeducciones_KeyDown(sender As Object, e As KeyEventArgs) Handles txtClavePropiaDeducciones.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
            e.Handled = True
        Else
            'nothing
        End If
    End Sub


    ''' <summary>
    ''' Enter commits the deduction only when both the amount and the description are filled, then
    ''' clears the inputs and returns focus to the description.
    ''' </summary>
    Private Sub txtImporteGravadoDeducciones_KeyDown(sender As Object, e As KeyEventArgs) Handles txtImporteGravadoDeducciones.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtImporteGravadoDeducciones.Text <> "" And cboDescripcionDeducciones.Text <> "" Then
                agregarDeduccion()
                txtClavePropiaDeducciones.Text = String.Empty
                cboDescripcionDeducciones.Text = String.Empty
                txtTipoDeducciones.Text = String.Empty
                txtImporteGravadoDeducciones.Text = String.Empty
                cboDescripcionDeducciones.Focus()
            Else
                MsgBox("Llena los campo", MsgBoxStyle.Critical, "Error")
            End If

        Else

        End If
    End Sub

    ''' <summary>
    ''' Recomputes the net amount as subtotal minus other deductions minus withheld tax, with empty
    ''' boxes counting as zero. The same body runs when txtDescuentos or txtIsr changes, so any of
    ''' the three boxes drives txtImporte.
    ''' </summary>
    Private Sub txtSubTotal_TextChanged(sender As Object, e As EventArgs) Handles txtSubTotal.TextChanged
        Dim subtotalPrecio As Decimal = 0

        If (txtSubTotal.Text <> "") Then
            subtotalPrecio = CDec(txtSubTotal.Text)

        End If

        Dim descuento As Decimal = 0
        If (txtDescuentos.Text <> "") Then
            descuento = CDec(txtDescuentos.Text)

        End If

        Dim importeImpuestosRetenidos As Decimal = 0
        If (txtIsr.Text <> "") Then
            importeImpuestosRetenidos = CDec(txtIsr.Text)

        End If



        ' Each value is formatted as currency text, and the subtraction converts those strings
        ' back to numbers, so txtImporte receives an unformatted number. Example: 1750.50 - 50 -
        ' 300 gives 1400.5.
        txtImporte.Text = subtotalPrecio.ToString("C") - descuento.ToString("C") - importeImpuestosRetenidos.ToString("C")

    End Sub

    ''' <summary>
    ''' Identical to txtSubTotal_TextChanged; a change to the formula must be made in all three
    ''' handlers.
    ''' </summary>
    Private Sub txtDescuentos_TextChanged(sender As Object, e As EventArgs) Handles txtDescuentos.TextChanged
        Dim subtotalPrecio As Decimal = 0

        If (txtSubTotal.Text <> "") Then
            subtotalPrecio = CDec(txtSubTotal.Text)

        End If

        Dim descuento As Decimal = 0
        If (txtDescuentos.Text <> "") Then
            descuento = CDec(txtDescuentos.Text)

        End If

        Dim importeImpuestosRetenidos As Decimal = 0
        If (txtIsr.Text <> "") Then
            importeImpuestosRetenidos = CDec(txtIsr.Text)

        End If



        txtImporte.Text = subtotalPrecio.ToString("C") - descuento.ToString("C") - importeImpuestosRetenidos.ToString("C")

    End Sub

    ''' <summary>
    ''' Third copy of the net-amount calculation, run when the withheld-tax total changes.
    ''' </summary>
    Private Sub txtIsr_TextChanged(sender As Object, e As EventArgs) Handles txtIsr.TextChanged
        Dim subtotalPrecio As Decimal = 0

        If (txtSubTotal.Text <> "") Then
            subtotalPrecio = CDec(txtSubTotal.Text)

        End If

        Dim descuento As Decimal = 0
        If (txtDescuentos.Text <> "") Then
            descuento = CDec(txtDescuentos.Text)

        End If

        Dim importeImpuestosRetenidos As Decimal = 0
        If (txtIsr.Text <> "") Then
            importeImpuestosRetenidos = CDec(txtIsr.Text)

        End If



        txtImporte.Text = subtotalPrecio.ToString("C") - descuento.ToString("C") - importeImpuestosRetenidos.ToString("C")

    End Sub

    Private Sub cboIncapacidades_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboIncapacidades.SelectedIndexChanged
        ' The disability type is the two-digit code that starts the selection, e.g. "02".
        txtTipoIncapacidad.Text = Mid(cboIncapacidades.Text, "1", "2")

    End Sub

    ''' <summary>
    ''' Enter commits the disability when an amount is present, or when both days and a description
    ''' are present, then clears the inputs and refocuses the list.
    ''' </summary>
    Private Sub txtImporteDescuento_KeyDown(sender As Object, e As KeyEventArgs) Handles txtImporteDescuento.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtImporteDescuento.Text <> "" Or (txtDiasIncapacidad.Text <> "" And cboIncapacidades.Text <> "") Then
                agregarIncapacidad()
                cboIncapacidades.Text = String.Empty
                txtTipoIncapacidad.Text = String.Empty
                txtDiasIncapacidad.Text = String.Empty
                txtImporteDescuento.Text = String.Empty
                cboIncapacidades.Focus()
            Else
                MsgBox("Llena los campo", MsgBoxStyle.Critical, "Error")
            End If

        Else

        End If

    End Sub

    Private Sub cboDescripcionDeducciones_KeyDown(sender As Object, e As KeyEventArgs) Handles cboDescripcionDeducciones.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
            e.Handled = True
        Else
            'nothing
        End If
    End Sub

    Private Sub cboIncapacidades_KeyDown(sender As Object, e As KeyEventArgs) Handles cboIncapacidades.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
            e.Handled = True
        Else
            'nothing
        End If
    End Sub

    ''' <summary>
    ''' The disability and overtime boxes use the same Enter-to-Tab step, so the user reaches the
    ''' amount box, where Enter adds the row.
    ''' </summary>
    Private Sub txtDiasIncapacidad_KeyDown(sender As Object, e As KeyEventArgs) Handles txtDiasIncapacidad.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
            e.Handled = True
        Else
            'nothing
        End If
    End Sub

    Private Sub cboHorasExtras_KeyDown(sender As Object, e As KeyEventArgs) Handles cboHorasExtras.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
            e.Handled = True
        Else
            'nothing
        End If
    End Sub

    Private Sub txtNumeroDiasExtras_KeyDown(sender As Object, e As KeyEventArgs) Handles txtNumeroDiasExtras.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
            e.Handled = True
        Else
            'nothing
        End If
    End Sub

    Private Sub txtNumeroHorasExtras_KeyDown(sender As Object, e As KeyEventArgs) Handles txtNumeroHorasExtras.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
            e.Handled = True
        Else
            'nothing
        End If
    End Sub

    ''' <summary>
    ''' Enter commits the overtime entry when an amount is present, or when both hours and a
    ''' description are present; the days box is never required.
    ''' </summary>
    Private Sub txtImporteHorasExtras_KeyDown(sender As Object, e As KeyEventArgs) Handles txtImporteHorasExtras.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtImporteHorasExtras.Text <> "" Or (txtNumeroHorasExtras.Text <> "" And cboHorasExtras.Text <> "") Then
                agregarHorasExtras()
                cboHorasExtras.Text = String.Empty
                txtNumeroHorasExtras.Text = String.Empty
                txtNumeroDiasExtras.Text = String.Empty
                txtImporteHorasExtras.Text = String.Empty
                cboHorasExtras.Focus()
            Else
                MsgBox("Llena los campo", MsgBoxStyle.Critical, "Error")
            End If

        Else

        End If
    End Sub

    ''' <summary>
    ''' Any removal from the deductions grid, whether by the user or by code, rebuilds the deduction
    ''' totals.
    ''' </summary>
    Private Sub dgvDeducciones_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles dgvDeducciones.RowsRemoved
        eliminarDeduccion()
    End Sub

    ''' <summary>
    ''' Any removal from the perceptions grid rebuilds SubtotalGravado, subTotalExtento and
    ''' txtSubTotal from the remaining rows.
    ''' </summary>
    Private Sub dgvConceptos_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles dgvConceptos.RowsRemoved
        eliminarPercepcion()
    End Sub

End Class
