' Keeps the parent MDI window's ribbon and buttons in step with the selected tab of this payroll
' form, and chooses whether the receipt is issued under chkMatriz or from a branch. When
' chkSucursal changes, the branch names for the issuer in cboNombre are loaded into
' cboExpedicionSucursal. Picking a branch reads its address, series, next folio and assigned
' stamps from SUCURSALES into shared variables and fields. It also sets bolCargarClientes, so the
' next visit to tab 1 reloads workers and clears the receiver fields. chkMatriz restores the
' series and folio from the vSerieEmisor and vFolio variables.
Imports MySql.Data
Imports MySql.Data.MySqlClient

Partial Public Class frmNomina
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only index 6 enables the view and generate receipt buttons, indices 2 to 5 enable
    ''' add-concept, and indices 0 and 1 disable all four. Every branch ends with the same four
    ''' backward ribbon steps and one forward step. If backward steps stop at the first ribbon tab,
    ''' the ribbon always ends on the second tab whatever tab was showing, e.g. from the fourth tab
    ''' it goes back to the first, then forward to the second.
    ''' </summary>
    Private Sub tabFacturacion_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles tabFacturacion.SelectedIndexChanged
        If tabFacturacion.SelectedIndex = 6 Then
            frmMdi.btnVizualizarRecibo.Enabled = True
            frmMdi.btnGenerarRecibo.Enabled = True
            frmMdi.btnAgregarConcepto.Enabled = False
            frmMdi.btnAgregar.Enabled = False
            frmMdi.rbnMdi.ActivatePreviousTab()
            frmMdi.rbnMdi.ActivatePreviousTab()
            frmMdi.rbnMdi.ActivatePreviousTab()
            frmMdi.rbnMdi.ActivatePreviousTab()
            frmMdi.rbnMdi.ActivateNextTab()
        ElseIf tabFacturacion.SelectedIndex = 2 Then
            frmMdi.btnAgregarConcepto.Enabled = True
            frmMdi.btnVizualizarRecibo.Enabled = False
            frmMdi.btnGenerarRecibo.Enabled = False
            frmMdi.btnAgregar.Enabled = False
            frmMdi.rbnMdi.ActivatePreviousTab()
            frmMdi.rbnMdi.ActivatePreviousTab()
            frmMdi.rbnMdi.ActivatePreviousTab()
            frmMdi.rbnMdi.ActivatePreviousTab()
            frmMdi.rbnMdi.ActivateNextTab()
            ' Only tab 2 moves keyboard focus, to the quantity box.
            txtCantidad.Focus()
        ElseIf tabFacturacion.SelectedIndex = 3 Then
            frmMdi.btnAgregarConcepto.Enabled = True
            frmMdi.btnVizualizarRecibo.Enabled = False
            frmMdi.btnGenerarRecibo.Enabled = False
            frmMdi.btnAgregar.Enabled = False
            frmMdi.rbnMdi.ActivatePreviousTab()
            frmMdi.rbnMdi.ActivatePreviousTab()
            frmMdi.rbnMdi.ActivatePreviousTab()
            frmMdi.rbnMdi.ActivatePreviousTab()
            frmMdi.rbnMdi.ActivateNextTab()
        ElseIf tabFacturacion.SelectedIndex = 4 Then
            frmMdi.btnAgregarConcepto.Enabled = True
            frmMdi.btnVizualizarRecibo.Enabled = False
            frmMdi.btnGenerarRecibo.Enabled = False
            frmMdi.btnAgregar.Enabled = False
            frmMdi.rbnMdi.ActivatePreviousTab()
            frmMdi.rbnMdi.ActivatePreviousTab()
            frmMdi.rbnMdi.ActivatePreviousTab()
            frmMdi.rbnMdi.ActivatePreviousTab()
            frmMdi.rbnMdi.ActivateNextTab()
        ElseIf tabFacturacion.SelectedIndex = 5 Then
            frmMdi.btnAgregarConcepto.Enabled = True
            frmMdi.btnVizualizarRecibo.Enabled = False
            frmMdi.btnGenerarRecibo.Enabled = False
            frmMdi.btnAgregar.Enabled = False
            frmMdi.rbnMdi.ActivatePreviousTab()
            frmMdi.rbnMdi.ActivatePreviousTab()
            frmMdi.rbnMdi.ActivatePreviousTab()
            frmMdi.rbnMdi.ActivatePreviousTab()
            frmMdi.rbnMdi.ActivateNextTab()
        ElseIf tabFacturacion.SelectedIndex = 1 Then
            frmMdi.btnVizualizarRecibo.Enabled = False
            frmMdi.btnGenerarRecibo.Enabled = False
            frmMdi.btnAgregarConcepto.Enabled = False
            frmMdi.btnAgregar.Enabled = False
            ' bolCargarClientes is set when a branch is selected, so workers are reloaded and the
            ' receiver fields cleared once per branch change, not on every visit to this tab.
            If bolCargarClientes = True Then
                cargar_trabajadores()

                ' Clearing the selection does not empty the combo text, so the text is blanked
                ' separately at the end of this list.
                cboNombreReceptor.SelectedIndex = -1
                txtRfcReceptor.Text = String.Empty
                txtCalleReceptor.Text = String.Empty
                txtColoniaReceptor.Text = String.Empty
                txtCpReceptor.Text = String.Empty
                txtEstadoReceptor.Text = String.Empty
                txtMunicipioReceptor.Text = String.Empty
                txtNoExtReceptor.Text = String.Empty
                txtNoIntReceptor.Text = String.Empty
                txtPaisReceptor.Text = String.Empty
                txtPuesto.Text = String.Empty
                txtSalario.Text = String.Empty
                txtSueldoDiario.Text = String.Empty
                txtDepartamento.Text = String.Empty
                txtNumEmpleado.Text = String.Empty
                txtCurp.Text = String.Empty
                txtNss.Text = String.Empty
                cboNombreReceptor.Text = String.Empty

                ' Resetting the flag makes later visits to tab 1 keep what the user has entered.
                bolCargarClientes = False
            End If
            frmMdi.rbnMdi.ActivatePreviousTab()
            frmMdi.rbnMdi.ActivatePreviousTab()
            frmMdi.rbnMdi.ActivatePreviousTab()
            frmMdi.rbnMdi.ActivatePreviousTab()
            frmMdi.rbnMdi.ActivateNextTab()
        ElseIf tabFacturacion.SelectedIndex = 0 Then
            frmMdi.btnVizualizarRecibo.Enabled = False
            frmMdi.btnGenerarRecibo.Enabled = False
            frmMdi.btnAgregarConcepto.Enabled = False
            frmMdi.btnAgregar.Enabled = False
            frmMdi.rbnMdi.ActivatePreviousTab()
            frmMdi.rbnMdi.ActivatePreviousTab()
            frmMdi.rbnMdi.ActivatePreviousTab()
            frmMdi.rbnMdi.ActivatePreviousTab()
            frmMdi.rbnMdi.ActivateNextTab()
        End If
    End Sub

    ''' <summary>
    ''' Runs on both check and uncheck. For CENTRAL and SUCURSAL terminals only the series and folio
    ''' reset below takes effect.
    ''' </summary>
    Private Sub chkMatriz_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkMatriz.CheckedChanged
        If strTerminal = "CENTRAL" Then
        ElseIf strTerminal = "SUCURSAL" Then
        ElseIf strTerminal = "GENERAL" Then
            ' Unchecking chkSucursal here raises its handler, which reloads branches and sets
            ' bolExpedicionSucursal to True. The False assignment at the end of this method runs
            ' after that and wins.
            If chkMatriz.Checked = True Then
                chkSucursal.Checked = False
                cboExpedicionSucursal.Enabled = False
            End If
        End If

        Me.txtSerie.Text = vSerieEmisor


        ' Receipt type 0 takes vFolioIngreso and type 1 takes vFolioEgreso. Any other selection,
        ' including none (-1), leaves the folio text as it was.
        If cboTipoComprobante.SelectedIndex = 0 Then
            txtFolio.Text = vFolioIngreso
        ElseIf cboTipoComprobante.SelectedIndex = 1 Then
            txtFolio.Text = vFolioEgreso
        End If
        bolExpedicionSucursal = False
    End Sub
    ''' <summary>
    ''' The branch list is reloaded on every change, checked or unchecked, before the terminal rules
    ''' below apply.
    ''' </summary>
    Private Sub chkSucursal_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkSucursal.CheckedChanged
        cargar_sucursales_nomina()
        If strTerminal = "CENTRAL" Then
        ElseIf strTerminal = "SUCURSAL" Then
            ' A SUCURSAL terminal cannot choose: the combo is disabled and its text forced to the
            ' user's own branch.
            cboExpedicionSucursal.Enabled = False
            cboExpedicionSucursal.Text = strSucursalUsuario
        ElseIf strTerminal = "GENERAL" Then
            If chkSucursal.Checked = True Then
                ' Unchecking chkMatriz runs its handler, which sets bolExpedicionSucursal to
                ' False. The assignment at the end of this method comes later, so True is what
                ' remains.
                chkMatriz.Checked = False
                cboExpedicionSucursal.Enabled = True
            End If
        End If
        bolExpedicionSucursal = True
    End Sub

    Private Sub cargar_sucursales_nomina()
        Dim cnn As New MySqlConnection
        Dim cmd As New MySqlCommand
        Dim da As New MySqlDataAdapter
        Dim dt As New DataTable
        Dim ds As New DataSet
        Dim dr As MySqlDataReader
        Dim drSucursales As MySqlDataReader
        Dim strCadena As String
        Try
            cnn.ConnectionString = strconexion
            cnn.Open()

            strCadena = String.Empty
            ' DISTINCT with ORDER BY gives each branch name of the current issuer once,
            ' alphabetically. The issuer is passed as a parameter, not concatenated into the SQL.
            strCadena = "SELECT DISTINCT NOMBRE FROM SUCURSALES WHERE EMISOR= @emisor ORDER BY NOMBRE asc"
            da.SelectCommand = New MySqlCommand(strCadena, cnn)
            da.SelectCommand.Parameters.AddWithValue("@emisor", cboNombre.Text)
            da.Fill(ds)
            cboExpedicionSucursal.DataSource = ds.Tables(0)
            ' The query returns a single column, so column 0 is NOMBRE and the combo shows the
            ' branch names.
            cboExpedicionSucursal.DisplayMember = ds.Tables(0).Columns(0).Caption.ToString
            ' Binding can leave the first row selected, so the selection is cleared and the user
            ' must pick a branch before its data is loaded.
            cboExpedicionSucursal.SelectedIndex = -1

            txtExpedicionSucursal.Text = String.Empty

        Catch ex As Exception
            ' On failure the combo keeps its previous list and the message is shown. The Finally
            ' block still closes the connection.
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            If cnn.State = ConnectionState.Open Then
                cnn.Close()
            End If
        End Try
    End Sub
    Private Sub cboExpedicionSucursal_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboExpedicionSucursal.SelectedIndexChanged
        Dim cnn As New MySqlConnection
        Dim cmd As New MySqlCommand
        Dim da As New MySqlDataAdapter
        Dim dt As New DataTable
        Dim ds As New DataSet
        Dim dr As MySqlDataReader
        Dim strCadena As String
        Dim strEmisor As String = cboNombre.Text.ToString
        ' Series and folio are blanked first, so they stay empty if no branch row matches or the
        ' query fails.
        txtFolio.Text = String.Empty
        txtSerie.Text = String.Empty
        ' The flag is set before the query, so even a failed lookup makes tab 1 reload workers.
        bolCargarClientes = True
        Try
            cnn.ConnectionString = strconexion
            cnn.Open()
            strCadena = String.Format("SELECT * FROM SUCURSALES WHERE EMISOR = @emisor AND NOMBRE= @nombre")
            da.SelectCommand = New MySqlCommand(strCadena, cnn)
            da.SelectCommand.Parameters.AddWithValue("@emisor", strEmisor)
            da.SelectCommand.Parameters.AddWithValue("@nombre", Me.cboExpedicionSucursal.Text)
            da.Fill(ds, "SUCURSALES")
            ' Only the first matching row is used. With no match, the address variables keep their
            ' previous branch values.
            If ds.Tables("SUCURSALES").DefaultView.Count > 0 Then
                vCalleEmisorExp = ds.Tables("SUCURSALES").Rows(0).Item("CALLE").ToString.Trim
                vCpEmisorExp = ds.Tables("SUCURSALES").Rows(0).Item("CP").ToString.Trim
                vColoniaEmisorExp = ds.Tables("SUCURSALES").Rows(0).Item("COLONIA").ToString.Trim
                vEstadoEmisorExp = ds.Tables("SUCURSALES").Rows(0).Item("ESTADO").ToString.Trim
                vMunicipioEmisorExp = ds.Tables("SUCURSALES").Rows(0).Item("MUNICIPIO").ToString.Trim
                vNoExtEmisorExp = ds.Tables("SUCURSALES").Rows(0).Item("NOEXT").ToString.Trim
                vNoIntEmisorExp = ds.Tables("SUCURSALES").Rows(0).Item("NOINT").ToString.Trim
                vPaisEmisorExp = ds.Tables("SUCURSALES").Rows(0).Item("PAIS").ToString.Trim

                txtSerie.Text = ds.Tables("SUCURSALES").Rows(0).Item("SERIE").ToString.Trim
                If cboTipoComprobante.SelectedIndex = 0 Then
                    ' The stored folio plus one becomes the proposed folio. VB converts the
                    ' trimmed text to a number, so "41" gives 42. A blank or non-numeric value
                    ' throws and is reported by the Catch. Type 0 reads FOLIO_EGRESO here, and
                    ' type 1 reads FOLIO_INGRESO.
                    txtFolio.Text = ds.Tables("SUCURSALES").Rows(0).Item("FOLIO_EGRESO").ToString.Trim + 1

                ElseIf cboTipoComprobante.SelectedIndex = 1 Then
                    txtFolio.Text = ds.Tables("SUCURSALES").Rows(0).Item("FOLIO_INGRESO").ToString.Trim + 1
                End If
                txtExpedicionSucursal.Text = ds.Tables("SUCURSALES").Rows(0).Item("NOMBRE").ToString.Trim
                ' A zero count only shows a notice and does not stop the branch from being
                ' selected.
                timbresAsignados = ds.Tables("SUCURSALES").Rows(0).Item("TIMBRES_ASIGNADOS").ToString.Trim
                If timbresAsignados = 0 Then
                    MsgBox("No cuentas con timbres asignados para poder facturar", MsgBoxStyle.Information, "Aviso")
                End If
            End If
        Catch ex As Exception
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            ' The connection is opened inside Try, so it is closed only if it actually reached the
            ' Open state.
            If cnn.State = ConnectionState.Open Then
                cnn.Close()
            End If
        End Try
    End Sub


End Class
