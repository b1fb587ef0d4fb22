' Keeps the invoice form's issuer data, totals and complement inputs in step with what the user
' types or picks. Choosing an issuer name loads its row from the EMISORES table into the issuer
' boxes and into shared state such as the certificate, key, template and mail settings. Edits to
' the subtotal, discount, tax rates or tax box all end in one recalculation of discount, taxes,
' retentions and amount. The taxes box is toggled between "0" and "1" only to fire that
' recalculation, guarded by bolCalcular. Complement fields write into arrayDatosComplemento at the
' row given by contComplementos.
Imports MySql.Data.MySqlClient
Partial Public Class frmFacturacion
    Inherits Form

    ''' <summary>
    ''' Loads the issuer whose EMPRESA matches the chosen name and fills the form and shared fields
    ''' from the first matching row; if nothing matches, the form keeps its previous values. Any
    ''' error is shown in a message box and not rethrown.
    ''' </summary>
    Private Sub cargarEmisor()
        Dim cn As New MySqlConnection
        Dim cmd As New MySqlCommand
        Dim da As New MySqlDataAdapter
        Dim dt As New DataTable
        Dim ds As New DataSet
        ' The name goes to the query as the @empresa parameter, not spliced into the SQL text.
        Dim Nombre As String = cboNombre.Text.ToString
        strEmisor = cboNombre.Text.ToString
        Try
            cn.ConnectionString = strconexion
            cn.Open()
            Dim query As String
            query = String.Format("SELECT * FROM EMISORES WHERE EMPRESA = @empresa")
            da.SelectCommand = New MySqlCommand(query, cn)
            da.SelectCommand.Parameters.AddWithValue("@empresa", Nombre)
            da.Fill(ds, "EMISORES")
            If ds.Tables("EMISORES").DefaultView.Count > 0 Then
                txtRfc.Text = ds.Tables("EMISORES").Rows(0)("RFCEMISOR").ToString().Trim
                txtCp.Text = ds.Tables("EMISORES").Rows(0)("CP").ToString().Trim
                txtCalle.Text = ds.Tables("EMISORES").Rows(0)("CALLE").ToString().Trim
                txtEstado.Text = ds.Tables("EMISORES").Rows(0)("ESTADO").ToString().Trim
                txtMunicipio.Text = ds.Tables("EMISORES").Rows(0)("MUNICIPIO").ToString().Trim
                txtPais.Text = ds.Tables("EMISORES").Rows(0)("PAIS").ToString().Trim
                txtColonia.Text = ds.Tables("EMISORES").Rows(0)("COLONIA").ToString().Trim
                txtLocalidad.Text = ds.Tables("EMISORES").Rows(0)("LOCALIDAD").ToString().Trim
                txtNoInt.Text = ds.Tables("EMISORES").Rows(0)("NOINT").ToString().Trim
                txtNoExt.Text = ds.Tables("EMISORES").Rows(0)("NOEXT").ToString().Trim
                txtSerie.Text = ds.Tables("EMISORES").Rows(0)("SERIE").ToString().Trim
                vSerieEmisor = ds.Tables("EMISORES").Rows(0)("SERIE").ToString().Trim
                ' The next folio is the stored counter plus one, read from a different column for
                ' each voucher type; for example, a stored value of 41 gives folio 42. Other
                ' voucher types leave the folio box unchanged.
                If cboTipoComprobante.SelectedIndex = 0 Then
                    txtFolio.Text = ds.Tables("EMISORES").Rows(0)("FOLIO_EGRESO").ToString().Trim + 1
                    vFolioIngreso = ds.Tables("EMISORES").Rows(0)("FOLIO_EGRESO").ToString().Trim + 1
                ElseIf cboTipoComprobante.SelectedIndex = 1 Then
                    txtFolio.Text = ds.Tables("EMISORES").Rows(0)("FOLIO_INGRESO").ToString().Trim + 1
                    vFolioEgreso = ds.Tables("EMISORES").Rows(0)("FOLIO_INGRESO").ToString().Trim + 1
                End If
                txtRegFisc.Text = ds.Tables("EMISORES").Rows(0)("REGIMEN").ToString().Trim
                txtExpedicion.Text = ds.Tables("EMISORES").Rows(0)("EXPEDICION").ToString().Trim
                rutacert = ds.Tables("EMISORES").Rows(0)("CERT").ToString().Trim
                rutaKey = ds.Tables("EMISORES").Rows(0)("STRKEY").ToString().Trim
                passArchivos = ds.Tables("EMISORES").Rows(0)("STRPASS").ToString().Trim
                rutaLogo = ds.Tables("EMISORES").Rows(0)("LOGO").ToString().Trim
                strPlantilla = ds.Tables("EMISORES").Rows(0)("PLANTILLA").ToString().Trim
                email1 = ds.Tables("EMISORES").Rows(0)("EMAIL").ToString().Trim
                strhost = ds.Tables("EMISORES").Rows(0)("HOST").ToString().Trim
                strport = ds.Tables("EMISORES").Rows(0)("PORT").ToString().Trim
                strpassmail = ds.Tables("EMISORES").Rows(0)("PASSMAIL").ToString().Trim
                bolSsl = ds.Tables("EMISORES").Rows(0)("EST_SSL").ToString().Trim
                Dim vigenca As Date
                vigenca = ds.Tables("EMISORES").Rows(0)("VIGENCIA").ToString().Trim
                Dim hoy As Date = Today()
                ' Warns only when the certificate expiry falls in the current calendar month and
                ' year; an expiry on the 28th checked on the 10th of that month reports 18 days.
                If DateDiff("m", vigenca, hoy) = 0 And DateDiff("yyyy", vigenca, hoy) = 0 Then
                    MsgBox(DateDiff("d", hoy, vigenca) & " Dias para que caduque tu certificado (.cer)", MsgBoxStyle.Information, "vencimiento")
                End If
                timbresAsignados = ds.Tables("EMISORES").Rows(0)("TIMBRES_ASIGNADOS").ToString().Trim
            End If
        Catch ex As Exception
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")

        Finally
            ' The connection is closed here whether loading succeeded or failed, so no connection
            ' is left open after each issuer change.
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
        End Try
    End Sub
    Private Sub txtIvaPorsentaje_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtIvaPorsentaje.KeyPress
        ' Lets through only digits, the decimal point and Backspace; any other key gets a null
        ' character, which drops the keypress.
        If InStr(1, "0123456789.", e.KeyChar) = 0 And e.KeyChar <> ControlChars.Back Then
            e.KeyChar = Nothing
        End If
    End Sub
    Private Sub txtIepsPorsentaje_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtIepsPorsentaje.KeyPress
        If InStr(1, "0123456789.", e.KeyChar) = 0 And e.KeyChar <> ControlChars.Back Then
            e.KeyChar = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Recalculates everything from the boxes on each change: discount amount = subtotal ×
    ''' discount% / 100, taxes = (subtotal − discount) × (IVA% + IEPS%) / 100. For example, subtotal
    ''' 1000 with 10% discount gives 100, so the base is 900 and IVA 16 gives taxes of 144.
    ''' </summary>
    Private Sub txtSubTotal_TextChanged(sender As Object, e As EventArgs) Handles txtSubTotal.TextChanged
        Dim sTotal As Decimal = 0
        If txtSubTotal.Text <> "" Then
            sTotal = txtSubTotal.Text
        End If
        Dim dcto As Decimal = 0
        If txtDescuento.Text <> "" Then
            dcto = txtDescuento.Text
        End If
        txtDescuentos.Text = sTotal * (dcto / 100)
        Dim descuentos As Decimal = 0
        If txtDescuentos.Text <> "" Then
            descuentos = txtDescuentos.Text
        End If
        Dim impuestos As Decimal = 0
        If txtImpuestos.Text <> "" Then
            ' Taxes are recalculated only when the taxes box is not empty; writing the result back
            ' is how the "0"/"1" toggle set by the rate handlers gets replaced by the real amount.
            impuestos = ((sTotal - descuentos) * Replace(txtIvaPorsentaje.Text, "", "0") / 100) + ((sTotal - descuentos) * Replace(txtIepsPorsentaje.Text, "", "0") / 100)
            txtImpuestos.Text = impuestos
        End If
        Dim retenciones As Decimal = 0
        If txtRetenciones.Text <> "" Then
            ' With the first retained-IVA option checked, two thirds of the IVA rate is withheld
            ' plus the ISR rate: on a base of 900 at 16% that is 96 plus ISR. The second option
            ' uses IvaRetencionPorsentaje instead, and otherwise only ISR is withheld. Each result
            ' is rounded to two decimals.
            If cboIvaRetenido.SelectedIndex = 0 And chkIvaRetenido.Checked = True Then
                retenciones = ((sTotal - descuentos) * Replace(txtIvaPorsentaje.Text, "", "0") / 100 / 3 * 2) + ((sTotal - descuentos) * Replace(IsrRetencionPorsentaje, "", "0") / 100)
                txtRetenciones.Text = Math.Round(retenciones, 2)
            ElseIf cboIvaRetenido.SelectedIndex = 1 And chkIvaRetenido.Checked = True Then
                retenciones = ((sTotal - descuentos) * Replace(IvaRetencionPorsentaje, "", "0") / 100) + ((sTotal - descuentos) * Replace(IsrRetencionPorsentaje, "", "0") / 100)
                txtRetenciones.Text = Math.Round(retenciones, 2)
            Else
                retenciones = ((sTotal - descuentos) * Replace(IsrRetencionPorsentaje, "", "0") / 100)
                txtRetenciones.Text = Math.Round(retenciones, 2)
            End If
        End If
        txtImporte.Text = sTotal.ToString("C") - descuentos + impuestos.ToString("C") - retenciones.ToString("C")
    End Sub
    ''' <summary>
    ''' Runs the same recalculation as the subtotal handler when the discount amount box changes, so
    ''' setting that box from the discount percentage also refreshes taxes, retentions and amount.
    ''' </summary>
    Private Sub txtDescuentos_TextChanged(sender As Object, e As EventArgs) Handles txtDescuentos.TextChanged
        Dim sTotal As Decimal = 0
        If txtSubTotal.Text <> "" Then
            sTotal = txtSubTotal.Text
        End If
        Dim dcto As Decimal = 0
        If txtDescuento.Text <> "" Then
            dcto = txtDescuento.Text
        End If
        txtDescuentos.Text = sTotal * (dcto / 100)
        Dim descuentos As Decimal = 0
        If txtDescuentos.Text <> "" Then
            descuentos = txtDescuentos.Text
        End If
        Dim impuestos As Decimal = 0
        If txtImpuestos.Text <> "" Then
            impuestos = ((sTotal - descuentos) * Replace(txtIvaPorsentaje.Text, "", "0") / 100) + ((sTotal - descuentos) * Replace(txtIepsPorsentaje.Text, "", "0") / 100)
            txtImpuestos.Text = impuestos
        End If
        Dim retenciones As Decimal = 0
        If txtRetenciones.Text <> "" Then
            If cboIvaRetenido.SelectedIndex = 0 And chkIvaRetenido.Checked = True Then
                retenciones = ((sTotal - descuentos) * Replace(txtIvaPorsentaje.Text, "", "0") / 100 / 3 * 2) + ((sTotal - descuentos) * Replace(IsrRetencionPorsentaje, "", "0") / 100)
                txtRetenciones.Text = Math.Round(retenciones, 2)
            ElseIf cboIvaRetenido.SelectedIndex = 1 And chkIvaRetenido.Checked = True Then
                retenciones = ((sTotal - descuentos) * Replace(IvaRetencionPorsentaje, "", "0") / 100) + ((sTotal - descuentos) * Replace(IsrRetencionPorsentaje, "", "0") / 100)
                txtRetenciones.Text = Math.Round(retenciones, 2)
            Else
                retenciones = ((sTotal - descuentos) * Replace(IsrRetencionPorsentaje, "", "0") / 100)
                txtRetenciones.Text = Math.Round(retenciones, 2)
            End If
        End If
        txtImporte.Text = sTotal.ToString("C") - descuentos + impuestos.ToString("C") - retenciones.ToString("C")
    End Sub
    ''' <summary>
    ''' Runs the same recalculation as the subtotal handler; it is the target of the "0"/"1"
    ''' toggling, so each rate change ends here and the box is overwritten with the computed tax.
    ''' </summary>
    Private Sub txtImpuestos_TextChanged(sender As Object, e As EventArgs) Handles txtImpuestos.TextChanged
        Dim sTotal As Decimal = 0
        If txtSubTotal.Text <> "" Then
            sTotal = txtSubTotal.Text
        End If
        Dim dcto As Decimal = 0
        If txtDescuento.Text <> "" Then
            dcto = txtDescuento.Text
        End If
        txtDescuentos.Text = sTotal * (dcto / 100)
        Dim descuentos As Decimal = 0
        If txtDescuentos.Text <> "" Then
            descuentos = txtDescuentos.Text
        End If
        Dim impuestos As Decimal = 0
        If txtImpuestos.Text <> "" Then
            impuestos = ((sTotal - descuentos) * Replace(txtIvaPorsentaje.Text, "", "0") / 100) + ((sTotal - descuentos) * Replace(txtIepsPorsentaje.Text, "", "0") / 100)
            txtImpuestos.Text = impuestos
        End If
        Dim retenciones As Decimal = 0
        If txtRetenciones.Text <> "" Then
            If cboIvaRetenido.SelectedIndex = 0 And chkIvaRetenido.Checked = True Then
                retenciones = ((sTotal - descuentos) * Replace(txtIvaPorsentaje.Text, "", "0") / 100 / 3 * 2) + ((sTotal - descuentos) * Replace(IsrRetencionPorsentaje, "", "0") / 100)
                txtRetenciones.Text = Math.Round(retenciones, 2)
            ElseIf cboIvaRetenido.SelectedIndex = 1 And chkIvaRetenido.Checked = True Then
                retenciones = ((sTotal - descuentos) * Replace(IvaRetencionPorsentaje, "", "0") / 100) + ((sTotal - descuentos) * Replace(IsrRetencionPorsentaje, "", "0") / 100)
                txtRetenciones.Text = Math.Round(retenciones, 2)
            Else
                retenciones = ((sTotal - descuentos) * Replace(IsrRetencionPorsentaje, "", "0") / 100)
                txtRetenciones.Text = Math.Round(retenciones, 2)
            End If
        End If
        txtImporte.Text = sTotal.ToString("C") - (descuentos) + impuestos.ToString("C") - retenciones.ToString("C")
    End Sub
    ''' <summary>
    ''' Unchecking disables the IEPS rate and sets it to 0, which fires its TextChanged handler and
    ''' so recalculates taxes without IEPS.
    ''' </summary>
    Private Sub chkIeps_CheckedChanged(sender As Object, e As EventArgs) Handles chkIeps.CheckedChanged
        If chkIeps.Checked Then
            txtIepsPorsentaje.Enabled = True
        Else
            txtIepsPorsentaje.Enabled = False
            txtIepsPorsentaje.Text = 0
        End If
    End Sub
    ''' <summary>
    ''' An emptied discount is put back to 0 so the percentage is never blank. Writing the discount
    ''' amount then fires the txtDescuentos handler, which redoes the full totals; for example,
    ''' subtotal 1000 at 10 gives 100.
    ''' </summary>
    Private Sub txtDescuento_TextChanged(sender As Object, e As EventArgs) Handles txtDescuento.TextChanged
        If txtDescuento.Text = String.Empty Then
            txtDescuento.Text = 0
        End If
        Dim sTotal As Decimal = 0
        If txtSubTotal.Text <> "" Then
            sTotal = txtSubTotal.Text
        End If
        Dim dcto As Decimal = 0
        If txtDescuento.Text <> "" Then
            dcto = txtDescuento.Text
        End If
        txtDescuentos.Text = sTotal * (dcto / 100)
    End Sub
    ''' <summary>
    ''' Subtotal is the sum of cell 4 of every concept row. Resetting taxes to "0" afterwards
    ''' recomputes them, as adding a concept does.
    ''' </summary>
    Public Sub eliminarConcepto()
        Dim importeTotal As Decimal
        For Each fil As DataGridViewRow In dgvConceptos.Rows
            ' Adds column 4 of every row into the subtotal; a cell whose value is Nothing adds
            ' zero under late-bound conversion.
            importeTotal += fil.Cells(4).Value
        Next fil
        txtSubTotal.Text = importeTotal
        txtImpuestos.Text = "0"
    End Sub
    ''' <summary>
    ''' Deleting concept rows recomputes the subtotal from the rows that remain.
    ''' </summary>
    Private Sub dgvConceptos_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles dgvConceptos.RowsRemoved
        eliminarConcepto()
    End Sub
    Private Sub txtIepsPorsentaje_TextChanged(sender As Object, e As EventArgs) Handles txtIepsPorsentaje.TextChanged
        ' Flipping the taxes box between "0" and "1" serves only to fire txtImpuestos_TextChanged,
        ' which then writes the real tax. While bolCalcular is False, rate edits leave the totals
        ' unchanged.
        If bolCalcular = True Then
            If txtImpuestos.Text = "0" Then
                txtImpuestos.Text = "1"
            Else
                txtImpuestos.Text = "0"
            End If
        End If
    End Sub
    Private Sub txtIvaPorsentaje_TextChanged(sender As Object, e As EventArgs) Handles txtIvaPorsentaje.TextChanged
        If bolCalcular = True Then
            If txtImpuestos.Text = "0" Then
                txtImpuestos.Text = "1"
            Else
                txtImpuestos.Text = "0"
            End If
        End If
    End Sub
    ''' <summary>
    ''' A blank IVA rate becomes 16 when focus leaves, and that text change triggers a recalculation
    ''' through the TextChanged handler.
    ''' </summary>
    Private Sub txtIvaPorsentaje_Leave(sender As Object, e As EventArgs) Handles txtIvaPorsentaje.Leave
        If txtIvaPorsentaje.Text = "" Then
            txtIvaPorsentaje.Text = 16
        End If
    End Sub
    ''' <summary>
    ''' A blank IEPS rate unchecks IEPS, and the checkbox handler then disables the rate box and
    ''' sets it to 0.
    ''' </summary>
    Private Sub txtIepsPorsentaje_Leave(sender As Object, e As EventArgs) Handles txtIepsPorsentaje.Leave
        If txtIepsPorsentaje.Text = "" Then
            chkIeps.Checked = False
        End If
    End Sub
    Private Sub cboNombreReceptor_TextChanged(sender As Object, e As EventArgs) Handles cboNombreReceptor.TextChanged
        ' bolcargar keeps receiver lookups from running while it is False, for example while the
        ' combo is being filled.
        If bolcargar = True Then
            cargarReceptor()
        End If
    End Sub
    Private Sub cboNombre_TextChanged(sender As Object, e As EventArgs) Handles cboNombre.TextChanged
        ' Same guard as the receiver combo; each text change with bolcargar True reloads the
        ' issuer from the database.
        If bolcargar = True Then
            cargarEmisor()
        End If
    End Sub
    ''' <summary>
    ''' Starts a fresh complement: new 13×13 value array, no dynamic controls, no grid columns, and
    ''' the counter back at row 1. Index 22 builds the INE controls and their seven grid columns and
    ''' enables the MDI parent's add button.
    ''' </summary>
    Private Sub cboTipoComplemento_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTipoComplemento.SelectedIndexChanged
        arrayDatosComplemento = Nothing
        arrayDatosComplemento = New String(12, 12) {}
        ' Disposing a control removes it from the panel's collection, so the loop walks from the
        ' last index down to keep each remaining index valid.
        For iQuitar As Integer = pnlControles.Controls.Count - 1 To 0 Step -1
            pnlControles.Controls(iQuitar).Dispose()
        Next
        pnlControles.Controls.Clear()
        dgvComplementos.Columns.Clear()
        contComplementos = 1
        If cboTipoComplemento.SelectedIndex = 22 Then
            Controles_Ine()
            dgvComplementos.Columns.Add("Version", "Version")
            dgvComplementos.Columns.Add("TipoProceso", "TipoProceso")
            dgvComplementos.Columns.Add("TipoComite", "TipoComite")
            dgvComplementos.Columns.Add("idContabilidad", "idContabilidad")
            dgvComplementos.Columns.Add("ClaveEntidad", "ClaveEntidad")
            dgvComplementos.Columns.Add("Ambito", "Ambito")
            dgvComplementos.Columns.Add("idContabilidad", "idContabilidadEntidad")
            frmMdi.btnAgregar.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' The sender's Name must be an integer from 0 to 12, because it is used as the column in
    ''' arrayDatosComplemento; any other name makes CInt throw. Row 0 holds the latest value and row
    ''' contComplementos holds the complement being entered.
    ''' </summary>
    Public Sub Control_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ctrl = sender
        arrayDatosComplemento(0, CInt(ctrl.Name.ToString())) = ctrl.Text
        arrayDatosComplemento(contComplementos, CInt(ctrl.Name.ToString())) = ctrl.Text
    End Sub
    ''' <summary>
    ''' Like Control_TextChanged, but row 0 gets the displayed text while the current row gets the
    ''' selected index. Validation then runs on every selection.
    ''' </summary>
    Public Sub Control_SelectedIndexChanged(ByVal sender2 As System.Object, ByVal e1 As System.EventArgs)
        ctrlCboBox = sender2
        arrayDatosComplemento(0, CInt(ctrlCboBox.Name.ToString())) = ctrlCboBox.Text
        arrayDatosComplemento(contComplementos, CInt(ctrlCboBox.Name.ToString())) = ctrlCboBox.SelectedIndex
        validar_Complemento()
    End Sub
    Private Sub dgvComplementos_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles dgvComplementos.RowsRemoved
        ' Moves the counter back by the number of rows removed, so the next entry is written into
        ' the row after the last remaining complement.
        contComplementos -= e.RowCount
    End Sub
    Private Sub chkComplemento_CheckedChanged(sender As Object, e As EventArgs) Handles chkComplemento.CheckedChanged
        ' Unchecking turns complements off and removes the dynamic controls from the panel;
        ' checking only re-enables the type selector.
        If chkComplemento.Checked Then
            cboTipoComplemento.Enabled = True
        Else
            cboTipoComplemento.Enabled = False
            cboTipoComplemento.Text = String.Empty
            pnlControles.Controls.Clear()
        End If
    End Sub
End Class
