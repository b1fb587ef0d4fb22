' Drives the product, branch and tip parts of the invoice form, loading lookup lists from MySQL
' and recomputing totals from the text boxes. cargar_productos and cargar_sucursales fill the
' pickers, and picking an entry reads one matching row to fill the SKU and price or the branch
' address, serie and folio. Changes to the dgvConceptos rows set the subtotal, reset taxes and
' retentions, and raise bolCalcular; after that, the retention controls flip txtImpuestos to force
' a recalculation. Tips move from percentage to tip amount to grand total through a chain of
' TextChanged events.
Imports MySql.Data.MySqlClient

Partial Public Class frmFacturacion
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These are declared WithEvents so that the Handles clauses below can attach to their events.
    ''' </summary>
    Friend WithEvents cboExpedicionSucursal As System.Windows.Forms.ComboBox
    Friend WithEvents chkSucursal As System.Windows.Forms.CheckBox
    Friend WithEvents chkMatriz As System.Windows.Forms.CheckBox
    Friend WithEvents txtExpedicionSucursal As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalPropina As System.Windows.Forms.TextBox
    Friend WithEvents txtImportePropina As System.Windows.Forms.TextBox
    Friend WithEvents txtPropinaPor As System.Windows.Forms.TextBox
    Friend WithEvents chkPropina As System.Windows.Forms.CheckBox
    Friend WithEvents cboDirectorioPersonas As System.Windows.Forms.ComboBox

#Region "CLASES"
    'Productos
    Private Sub cargar_productos()
        ' Creamos los objetos necesarios para acceder a la BD
        Dim conexionSQL As New MySqlConnection
        Dim comandoSQL As New MySqlCommand
        Dim adaptadorSQL As New MySqlDataAdapter
        Dim tabla As New DataTable
        Dim dataSet As New DataSet
        Dim cadenaSQL As String

        ' Fills cboDescripcion with each distinct product description from CATALOGO, sorted
        ' alphabetically, and opens and closes a connection of its own on each call.
        Try
            ' Inicializamos la conexión
            conexionSQL.ConnectionString = strconexion
            conexionSQL.Open()

            ' Construimos la sentencia SQL para leer toda la tabla
            cadenaSQL = "SELECT DISTINCT DESCRIPCION FROM CATALOGO ORDER BY DESCRIPCION asc"

            ' Seleccionamos el comando a ejecutar
            adaptadorSQL.SelectCommand = New MySqlCommand(cadenaSQL, conexionSQL)

            ' Tomamos el tamaño del dataset acorde con la tabla que hemos leido
            adaptadorSQL.Fill(dataSet)


            ' Mostramos los datos, asignándoselos al cboDescripcion
            cboDescripcion.DataSource = dataSet.Tables(0)
            ' The query returns a single column, so its caption (DESCRIPCION) is the text the
            ' combo displays.
            cboDescripcion.DisplayMember = dataSet.Tables(0).Columns(0).Caption.ToString
            ' Starting with no selection means no SKU or price is filled in until the user picks a
            ' product.
            cboDescripcion.SelectedIndex = -1

        Catch ex As Exception
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            ' Cerramos el objeto de conexión con la BD
            If conexionSQL.State = ConnectionState.Open Then
                conexionSQL.Close()
            End If
        End Try

    End Sub
    'Productos
#End Region
    ''' <summary>
    ''' Enter moves focus to the next control, as Tab would, and marking the key handled stops the
    ''' combo from acting on Enter itself.
    ''' </summary>
    Private Sub cboDescripcion_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboDescripcion.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
            e.Handled = True
        Else
            Exit Sub
        End If
    End Sub

    Private Sub cboDescripcion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDescripcion.SelectedIndexChanged
        ' Creamos los objetos necesarios para acceder a la BD
        Dim conexionSQL As New MySqlConnection
        Dim comandoSQL As New MySqlCommand
        Dim adaptadorSQL As New MySqlDataAdapter
        Dim tabla As New DataTable
        Dim dataSet As New DataSet
        Dim cadenaSQL As String

        Dim vComprobante As String
        vComprobante = cboDescripcion.Text.ToString
        ' Finds the catalogue row whose description matches the combo text exactly, then copies
        ' its CODIGO and PRECIOV into the SKU and unit price boxes.
        Try
            ' Inicializamos la conexión
            conexionSQL.ConnectionString = strconexion
            conexionSQL.Open()

            ' Construimos la sentencia SQL para leer toda la tabla

            cadenaSQL = String.Format("SELECT * FROM CATALOGO WHERE DESCRIPCION = @descripcion")

            ' Seleccionamos el comando a ejecutar
            adaptadorSQL.SelectCommand = New MySqlCommand(cadenaSQL, conexionSQL)
            adaptadorSQL.SelectCommand.Parameters.AddWithValue("@descripcion", vComprobante)

            ' Tomamos el tamaño del dataset acorde con la tabla que hemos leido
            adaptadorSQL.Fill(dataSet, "CATALOGO")


            ' If several rows share the description, only the first row returned is used. If none
            ' match, the boxes keep the values cboDescripcion_TextChanged cleared.
            If dataSet.Tables("CATALOGO").DefaultView.Count > 0 Then
                txtSku.Text = dataSet.Tables("CATALOGO").Rows(0).Item("CODIGO").ToString.Trim
                txtPrecioUnitario.Text = dataSet.Tables("CATALOGO").Rows(0).Item("PRECIOV").ToString.Trim

            End If

        Catch ex As Exception
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            ' Cerramos el objeto de conexión con la BD
            If conexionSQL.State = ConnectionState.Open Then
                conexionSQL.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Sets the ISR retention rate, a percentage that txtRetenciones_TextChanged applies to the
    ''' discounted subtotal: 10 when checked, 0 otherwise.
    ''' </summary>
    Private Sub chkIsrRetenido_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIsrRetenido.CheckedChanged

        If chkIsrRetenido.Checked = True Then
            IsrRetencionPorsentaje = 10
        Else
            IsrRetencionPorsentaje = 0
        End If
        ' TextChanged fires only when the text really changes, so switching between "0" and "1"
        ' always raises it. This is done only after dgvConceptos_RowStateChanged has set
        ' bolCalcular.
        If bolCalcular = True Then
            If txtImpuestos.Text = "0" Then
                txtImpuestos.Text = "1"
            Else
                txtImpuestos.Text = "0"
            End If
        End If
    End Sub

    Private Sub chkIvaRetenido_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIvaRetenido.CheckedChanged

        ' Unchecked clears and locks the IVA retention choice. Checked selects option 0, which
        ' txtRetenciones_TextChanged treats as the two-thirds-of-IVA rule.
        If chkIvaRetenido.Checked = False Then
            cboIvaRetenido.SelectedIndex = -1
            cboIvaRetenido.Enabled = False
        ElseIf chkIvaRetenido.Checked = True Then
            cboIvaRetenido.SelectedIndex = 0
            cboIvaRetenido.Enabled = True
        Else
        End If
        If bolCalcular = True Then
            If txtImpuestos.Text = "0" Then
                txtImpuestos.Text = "1"
            Else
                txtImpuestos.Text = "0"
            End If
        End If
    End Sub

    Private Sub cboIvaRetenido_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboIvaRetenido.SelectedIndexChanged
        ' A change of IVA retention option uses the same txtImpuestos toggle to ask for a
        ' recalculation.
        If bolCalcular = True Then
            If txtImpuestos.Text = "0" Then
                txtImpuestos.Text = "1"
            Else
                txtImpuestos.Text = "0"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Recomputes retentions and the net amount from the subtotal, the discount percentage and the
    ''' tax percentages in the form. Every amount is based on the subtotal after the discount.
    ''' </summary>
    Private Sub txtRetenciones_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRetenciones.TextChanged
        Dim dblSubtotal As Decimal
        dblSubtotal = 0
        If txtSubTotal.Text <> "" Then
            dblSubtotal = txtSubTotal.Text
        End If

        Dim dblDescuentos As Decimal
        dblDescuentos = 0
        If txtDescuento.Text <> "" Then
            dblDescuentos = txtDescuento.Text
        End If

        Dim dblImpuestos As Decimal
        dblImpuestos = 0
        If txtImpuestos.Text <> "" Then
            ' Taxes are the discounted base times the sum of the IVA and IEPS percentages. For
            ' example, a subtotal of 1000 with a 10% discount gives a base of 900, and with 16 in
            ' the IVA box and 0 in IEPS that makes 144.
            dblImpuestos = ((dblSubtotal - dblSubtotal * (dblDescuentos / 100)) * Replace(txtIvaPorsentaje.Text, "", "0") / 100) + ((dblSubtotal - dblSubtotal * (dblDescuentos / 100)) * Replace(txtIepsPorsentaje.Text, "", "0") / 100)
        End If

        Dim dblRetenciones As Decimal
        dblRetenciones = 0
        If txtRetenciones.Text <> "" Then
            ' There are three cases. Option 0 retains two-thirds of the IVA plus ISR, option 1
            ' applies IvaRetencionPorsentaje plus ISR, and any other state applies ISR only. With
            ' a base of 900, IVA 16 and ISR 10, option 0 gives 96 + 90 = 186.
            If cboIvaRetenido.SelectedIndex = 0 And chkIvaRetenido.Checked = True Then
                dblRetenciones = ((dblSubtotal - dblSubtotal * (dblDescuentos / 100)) * Replace(txtIvaPorsentaje.Text, "", "0") / 100) / 3 * 2 + ((dblSubtotal - dblSubtotal * (dblDescuentos / 100)) * Replace(IsrRetencionPorsentaje, "", "0") / 100)
                ' Writing the result back re-enters this handler. The second pass computes the
                ' same rounded value, so the text does not change and the event stops there.
                txtRetenciones.Text = Math.Round(dblRetenciones, 2)
            ElseIf cboIvaRetenido.SelectedIndex = 1 And chkIvaRetenido.Checked = True Then
                dblRetenciones = ((dblSubtotal - dblSubtotal * (dblDescuentos / 100)) * Replace(IvaRetencionPorsentaje, "", "0") / 100) + ((dblSubtotal - dblSubtotal * (dblDescuentos / 100)) * Replace(IsrRetencionPorsentaje, "", "0") / 100)
                txtRetenciones.Text = Math.Round(dblRetenciones, 2)
            Else
                dblRetenciones = ((dblSubtotal - dblSubtotal * (dblDescuentos / 100)) * Replace(IsrRetencionPorsentaje, "", "0") / 100)
                txtRetenciones.Text = Math.Round(dblRetenciones, 2)
            End If
        End If

        ' Net amount = discounted subtotal + taxes − retentions. Using the example above with
        ' option 0: 900 + 144 − 186 = 858.
        txtImporte.Text = (dblSubtotal.ToString("C") - (dblSubtotal.ToString("C") * (dblDescuentos / 100))) + (dblImpuestos.ToString("C")) - (dblRetenciones.ToString("C"))
    End Sub

    ''' <summary>
    ''' Any edit to the description wipes the SKU and price, so they never belong to a different
    ''' product. A selection then refills them through cboDescripcion_SelectedIndexChanged.
    ''' </summary>
    Private Sub cboDescripcion_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDescripcion.TextChanged
        txtSku.Text = ""
        txtPrecioUnitario.Text = ""

        Exit Sub
    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' DoWork runs on a worker thread, but cargar_productos binds data to a control. Invoke
        ' therefore runs it on the UI thread, and the worker waits until it finishes.
        Me.Invoke(New MethodInvoker(AddressOf cargar_productos))

    End Sub

    ''' <summary>
    ''' Only a GENERAL terminal makes the checkbox exclusive with chkSucursal and locks the branch
    ''' picker. For every terminal type, the serie and folio are then reset to the emitter's own
    ''' values.
    ''' </summary>
    Private Sub chkMatriz_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMatriz.CheckedChanged
        'MATRIZ
        If strTerminal = "CENTRAL" Then
        ElseIf strTerminal = "SUCURSAL" Then
        ElseIf strTerminal = "GENERAL" Then
            If chkMatriz.Checked = True Then
                chkSucursal.Checked = False
                cboExpedicionSucursal.Enabled = False
            End If
        End If
        'MATRIZ
        txtSerie.Text = vSerieEmisor
        ' Type index 0 takes the ingreso folio and index 1 the egreso folio. Any other type leaves
        ' the current folio as it is.
        If cboTipoComprobante.SelectedIndex = 0 Then
            txtFolio.Text = vFolioIngreso
        ElseIf cboTipoComprobante.SelectedIndex = 1 Then
            txtFolio.Text = vFolioEgreso
        End If
    End Sub

    Private Sub chkSucursal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSucursal.CheckedChanged
        ' Reloads the branch list for the emitter in cboNombre on every toggle. Because this
        ' clears the branch selection and txtExpedicionSucursal, the terminal rules below apply to
        ' a fresh list.
        cargar_sucursales()
        If strTerminal = "CENTRAL" Then
            Exit Sub
        ElseIf strTerminal = "SUCURSAL" Then
            ' A SUCURSAL terminal gets its branch fixed to the user's own branch, set by text, and
            ' cannot change it.
            cboExpedicionSucursal.Enabled = False
            cboExpedicionSucursal.Text = strSucursalUsuario
        ElseIf strTerminal = "GENERAL" Then
            If chkSucursal.Checked = True Then
                chkMatriz.Checked = False
                cboExpedicionSucursal.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lists the distinct branch names registered for the emitter currently named in cboNombre. An
    ''' empty emitter name simply yields an empty list.
    ''' </summary>
    Private Sub cargar_sucursales()
        ' Creamos los objetos necesarios para acceder a la BD
        Dim conexionSQL As New MySqlConnection
        Dim comandoSQL As New MySqlCommand
        Dim adaptadorSQL As New MySqlDataAdapter
        Dim tabla As New DataTable
        Dim dataSet As New DataSet
        Dim cadenaSQL As String

        Try
            ' Inicializamos la conexión
            conexionSQL.ConnectionString = strconexion
            conexionSQL.Open()

            ' Construimos la sentencia SQL para leer toda la tabla
            cadenaSQL = "SELECT DISTINCT NOMBRE FROM SUCURSALES WHERE EMISOR= @emisor ORDER BY NOMBRE asc"

            ' Seleccionamos el comando a ejecutar
            adaptadorSQL.SelectCommand = New MySqlCommand(cadenaSQL, conexionSQL)
            adaptadorSQL.SelectCommand.Parameters.AddWithValue("@emisor", cboNombre.Text)

            ' Tomamos el tamaño del dataset acorde con la tabla que hemos leido
            adaptadorSQL.Fill(dataSet)


            ' Mostramos los datos, asignándoselos al cboExpedicionSucursal
            cboExpedicionSucursal.DataSource = dataSet.Tables(0)
            cboExpedicionSucursal.DisplayMember = dataSet.Tables(0).Columns(0).Caption.ToString
            cboExpedicionSucursal.SelectedIndex = -1
            txtExpedicionSucursal.Text = String.Empty
        Catch ex As Exception
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            ' Cerramos el objeto de conexión con la BD
            If conexionSQL.State = ConnectionState.Open Then
                conexionSQL.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Loads the chosen branch's row for the current emitter. It fills the expedition address
    ''' variables, the serie, the next folio and the stamp count that the invoice uses.
    ''' </summary>
    Private Sub cboExpedicionSucursal_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboExpedicionSucursal.SelectedIndexChanged
        ' Creamos los objetos necesarios para acceder a la BD
        Dim conexionSQL As New MySqlConnection
        Dim comandoSQL As New MySqlCommand
        Dim adaptadorSQL As New MySqlDataAdapter
        Dim tabla As New DataTable
        Dim dataSet As New DataSet
        Dim cadenaSQL As String

        Dim vNombreEmisor As String
        vNombreEmisor = cboNombre.Text.ToString

        ' Serie and folio are blanked first, so they stay empty when no branch row matches.
        txtFolio.Text = String.Empty
        txtSerie.Text = String.Empty

        bolCargarClientes = True
        Try
            ' Inicializamos la conexión
            conexionSQL.ConnectionString = strconexion
            conexionSQL.Open()

            ' Construimos la sentencia SQL para leer toda la tabla
            cadenaSQL = String.Format("SELECT * FROM SUCURSALES WHERE EMISOR = @emisor AND NOMBRE= @nombre")

            ' Seleccionamos el comando a ejecutar
            adaptadorSQL.SelectCommand = New MySqlCommand(cadenaSQL, conexionSQL)
            adaptadorSQL.SelectCommand.Parameters.AddWithValue("@emisor", vNombreEmisor)
            adaptadorSQL.SelectCommand.Parameters.AddWithValue("@nombre", cboExpedicionSucursal.Text)

            ' Tomamos el tamaño del dataset acorde con la tabla que hemos leido
            adaptadorSQL.Fill(dataSet, "SUCURSALES")

            If dataSet.Tables("SUCURSALES").DefaultView.Count > 0 Then
                vCalleEmisorExp = dataSet.Tables("SUCURSALES").Rows(0).Item("CALLE").ToString.Trim
                vCpEmisorExp = dataSet.Tables("SUCURSALES").Rows(0).Item("CP").ToString.Trim
                vColoniaEmisorExp = dataSet.Tables("SUCURSALES").Rows(0).Item("COLONIA").ToString.Trim
                vEstadoEmisorExp = dataSet.Tables("SUCURSALES").Rows(0).Item("ESTADO").ToString.Trim
                vMunicipioEmisorExp = dataSet.Tables("SUCURSALES").Rows(0).Item("MUNICIPIO").ToString.Trim
                vNoExtEmisorExp = dataSet.Tables("SUCURSALES").Rows(0).Item("NOEXT").ToString.Trim
                vNoIntEmisorExp = dataSet.Tables("SUCURSALES").Rows(0).Item("NOINT").ToString.Trim
                vPaisEmisorExp = dataSet.Tables("SUCURSALES").Rows(0).Item("PAIS").ToString.Trim

                txtSerie.Text = dataSet.Tables("SUCURSALES").Rows(0).Item("SERIE").ToString.Trim
                If cboTipoComprobante.SelectedIndex = 0 Then
                    ' The next folio is the stored counter plus one. For example, a stored value
                    ' of 41 shows 42. The column read depends on the receipt type index.
                    txtFolio.Text = CDbl(dataSet.Tables("SUCURSALES").Rows(0).Item("FOLIO_EGRESO").ToString.Trim) + 1
                ElseIf cboTipoComprobante.SelectedIndex = 1 Then
                    txtFolio.Text = CDbl(dataSet.Tables("SUCURSALES").Rows(0).Item("FOLIO_INGRESO").ToString.Trim) + 1
                End If

                txtExpedicionSucursal.Text = dataSet.Tables("SUCURSALES").Rows(0).Item("NOMBRE").ToString.Trim

                timbresAsignados = dataSet.Tables("SUCURSALES").Rows(0).Item("TIMBRES_ASIGNADOS").ToString.Trim
                ' A zero stamp count only warns the user; it does not block the selection.
                If timbresAsignados = 0 Then
                    MsgBox("No cuentas con timbres asignados para poder facturar", MsgBoxStyle.Information, "Aviso")
                End If
            End If


        Catch ex As Exception
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            ' Cerramos el objeto de conexión con la BD
            If conexionSQL.State = ConnectionState.Open Then
                conexionSQL.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the subtotal as the sum of the fifth cell of every row, each time any row's state
    ''' changes.
    ''' </summary>
    Private Sub dgvConceptos_RowStateChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowStateChangedEventArgs) Handles dgvConceptos.RowStateChanged
        Dim decSuma As Decimal

        For Each Row As DataGridViewRow In dgvConceptos.Rows
            decSuma += Row.Cells(4).Value
        Next
        txtSubTotal.Text = decSuma
        ' Resetting taxes and retentions to "0" raises txtRetenciones_TextChanged, so the net
        ' amount is recomputed from the new subtotal.
        txtImpuestos.Text = "0"
        txtRetenciones.Text = "0"

        ' From now on, the retention checkboxes and the IVA retention combo may request
        ' recalculations.
        bolCalcular = True
    End Sub

    Private Sub txtPropinaPor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPropinaPor.KeyPress
        ' Only digits and Backspace (Chr(8)) are accepted. Any other key is swallowed by replacing
        ' its character.
        If InStr(1, "0123456789" & Chr(8), e.KeyChar) = 0 Then
            e.KeyChar = ""
        End If
    End Sub

    Private Sub txtImportePropina_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtImportePropina.KeyPress
        ' Same filter as the percentage box, except that a decimal point is also allowed for
        ' amounts.
        If InStr(1, "0123456789." & Chr(8), e.KeyChar) = 0 Then
            e.KeyChar = ""
        End If
    End Sub

    Private Sub txtPropinaPor_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPropinaPor.TextChanged
        ' An emptied box is set back to 0. That assignment raises this handler again, which then
        ' computes a tip of zero.
        If txtPropinaPor.Text = "" Then
            txtPropinaPor.Text = 0
            Exit Sub
        End If
        If txtImporte.Text <> String.Empty Then
            ' Tip = net amount × percentage / 100; for example, 500 at 10% gives 50. Setting the
            ' tip amount then triggers txtImportePropina_TextChanged.
            txtImportePropina.Text = CDbl(txtImporte.Text) * (CDbl(txtPropinaPor.Text) / 100)
        End If
    End Sub

    Private Sub txtImportePropina_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtImportePropina.TextChanged
        If txtImportePropina.Text = "" Then
            txtImportePropina.Text = 0
            Exit Sub
        End If
        If txtImporte.Text <> String.Empty Then
            ' Grand total = tip + net amount; for example, 50 + 500 = 550.
            txtTotalPropina.Text = CDbl(txtImportePropina.Text) + CDbl(txtImporte.Text)
        End If
    End Sub

    Private Sub chkPropina_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPropina.CheckedChanged
        ' Checking sets a default 10% tip, and unchecking sets 0. Either value flows through the
        ' percentage → amount → total chain.
        If chkPropina.CheckState = CheckState.Checked Then
            txtPropinaPor.Text = 10
        ElseIf chkPropina.CheckState = CheckState.Unchecked Then
            txtPropinaPor.Text = 0
        End If
    End Sub

    Private Sub btnAgregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgregar.Click
        ' Writes the net amount, tip and grand total as currency text into the comment box.
        txtComentario.Text = "Total:" & CDbl(txtImporte.Text).ToString("C") & vbCrLf & "Propina:" & CDbl(txtImportePropina.Text).ToString("C") & vbCrLf & "T. Total:" & CDbl(txtTotalPropina.Text).ToString("C")

    End Sub

    'CARGAR DIRECTORIO DE PERSONAS
    Public Sub cargarPersonas()
        Dim Conexion As New MySqlConnection
        Dim Consulta As New MySqlCommand
        Dim daAdaptador As New MySqlDataAdapter
        Dim dtTablaUsuarios As New DataTable
        Dim dsdDataSet As New DataSet
        Dim vCliente As String
        ' Fills cboDirectorioPersonas with the directory names stored for the customer named in
        ' cboNombreReceptor.
        vCliente = cboNombreReceptor.Text.ToString
        Try
            Conexion.ConnectionString = strconexion
            Conexion.Open()

            Dim strSQL = String.Format("SELECT NOMBRE FROM DIRECTORIO WHERE CLIENTE = @cliente")
            daAdaptador.SelectCommand = New MySqlCommand(strSQL, Conexion)
            daAdaptador.SelectCommand.Parameters.AddWithValue("@cliente", vCliente)
            daAdaptador.Fill(dsdDataSet, "DIRECTORIO")

            cboDirectorioPersonas.DataSource = dsdDataSet.Tables("DIRECTORIO")
            cboDirectorioPersonas.DisplayMember = dsdDataSet.Tables(0).Columns(0).Caption.ToString

        Catch ex As Exception
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            ' Cerramos el objeto de conexión con la BD
            If Conexion.State = ConnectionState.Open Then
                Conexion.Close()
            End If
        End Try
    End Sub
    'CARGAR DIRECTORIO DE PERSONAS


    Private Sub btnNuevoCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNuevoCliente.Click

        ' Opens the accounts form as a child of the MDI parent and raises bolNuevoCliente after it
        ' has been shown.
        frmCuentas.MdiParent = frmMdi
        frmCuentas.Show()
        bolNuevoCliente = True
    End Sub


End Class
