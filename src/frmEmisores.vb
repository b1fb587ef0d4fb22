Imports MySql.Data.MySqlClient

''' <summary>
''' Issuers (table EMISORES): address, fiscal data, certificate, PDF template and mail settings.
''' EMPRESA is the text key that customers, branches and users point at. TIMBRES_ASIGNADOS is
''' shown only: assigned stamps are bought, and no screen sets them.
''' </summary>
Public Class frmEmisores

    Private Sub frmEmisores_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cargar_emisores()
        ' Boxes open locked until Nuevo or Modificar is pressed; every later save, update or
        ' cancel locks them again.
        habilitarCampos(False)
    End Sub

    ''' <summary>
    ''' Binds cboNombre to each issuer name once, sorted; Finally closes this call's own connection
    ''' whenever Open succeeded.
    ''' </summary>
    Private Sub cargar_emisores()
        Dim NConexion As New MySqlConnection()
        Dim NAdaptador As New MySqlDataAdapter()
        Dim Nds As New DataSet

        Try
            NConexion.ConnectionString = strconexion
            NConexion.Open()

            NAdaptador.SelectCommand = New MySqlCommand("SELECT DISTINCT EMPRESA FROM EMISORES ORDER BY EMPRESA asc", NConexion)
            NAdaptador.Fill(Nds)
            ' Binding selects the first issuer, which fills the fields through
            ' cboNombre_SelectedIndexChanged; DisplayMember comes first so that the handler already
            ' reads the name, not the row object.
            cboNombre.DisplayMember = Nds.Tables(0).Columns(0).Caption.ToString
            cboNombre.DataSource = Nds.Tables(0)
        Catch ex As Exception
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            If NConexion.State = ConnectionState.Open Then
                NConexion.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Enables or disables every field of pnlDatos except the labels and the assigned stamps.
    ''' </summary>
    Private Sub habilitarCampos(ByVal estado As Boolean)
        For Each campo As Control In pnlDatos.Controls
            If Not TypeOf campo Is Label And campo IsNot txtTimbresAsignados Then
                campo.Enabled = estado
            End If
        Next
    End Sub

    ''' <summary>
    ''' Loads the selected issuer by EMPRESA, one query per selection change, including the changes
    ''' rebinding causes; Rows(0) fills every box, and no match leaves the boxes as they were.
    ''' </summary>
    Private Sub cboNombre_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboNombre.SelectedIndexChanged
        Dim NConexion As New MySqlConnection()
        Dim NAdaptador As New MySqlDataAdapter()
        Dim Nds As New DataSet

        Try
            NConexion.ConnectionString = strconexion
            NConexion.Open()

            NAdaptador.SelectCommand = New MySqlCommand("SELECT * FROM EMISORES WHERE EMPRESA = @EMPRESA", NConexion)
            NAdaptador.SelectCommand.Parameters.AddWithValue("@EMPRESA", cboNombre.Text)
            ' The table is filled under the name EMISORES and read back by that same name.
            NAdaptador.Fill(Nds, "EMISORES")

            If Nds.Tables("EMISORES").DefaultView.Count > 0 Then
                ' Only the first row is read; the checks in GuardarEmisor and btnActualizar_Click
                ' refuse a second row with the same EMPRESA.
                Dim fila As DataRow = Nds.Tables("EMISORES").Rows(0)
                ' ID goes to txtId because btnActualizar_Click uses it both to exclude the row
                ' from the duplicate check and in the UPDATE's WHERE.
                txtId.Text = fila("ID").ToString.Trim
                txtRfc.Text = fila("RFCEMISOR").ToString.Trim
                txtCalle.Text = fila("CALLE").ToString.Trim
                txtNoExtEmisor.Text = fila("NOEXT").ToString.Trim
                txtNoInteriorEmisor.Text = fila("NOINT").ToString.Trim
                txtColonia.Text = fila("COLONIA").ToString.Trim
                txtLocalidad.Text = fila("LOCALIDAD").ToString.Trim
                txtMunicipio.Text = fila("MUNICIPIO").ToString.Trim
                txtEstado.Text = fila("ESTADO").ToString.Trim
                txtPais.Text = fila("PAIS").ToString.Trim
                txtCp.Text = fila("CP").ToString.Trim
                cboRegimen.Text = fila("REGIMEN").ToString.Trim
                txtExpedicion.Text = fila("EXPEDICION").ToString.Trim
                txtSerie.Text = fila("SERIE").ToString.Trim
                txtFolioIngreso.Text = fila("FOLIO_INGRESO").ToString.Trim
                txtFolioEgreso.Text = fila("FOLIO_EGRESO").ToString.Trim
                txtCert.Text = fila("CERT").ToString.Trim
                txtKey.Text = fila("STRKEY").ToString.Trim
                txtPass.Text = fila("STRPASS").ToString.Trim
                ' VIGENCIA is stored as 'dd/MM/yyyy' text; other text leaves the picker as it was.
                Dim vigencia As Date
                If Date.TryParseExact(fila("VIGENCIA").ToString.Trim, "dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, vigencia) Then
                    dtVigencia.Value = vigencia
                End If
                txtLogo.Text = fila("LOGO").ToString.Trim
                ' FindStringExact returns -1 for a name not in the list, which clears the
                ' selection instead of keeping the previous issuer's template.
                cboPlantilla.SelectedIndex = cboPlantilla.FindStringExact(fila("PLANTILLA").ToString.Trim)
                txtEmail.Text = fila("EMAIL").ToString.Trim
                txtHost.Text = fila("HOST").ToString.Trim
                txtPuerto.Text = fila("PORT").ToString.Trim
                txtPassMail.Text = fila("PASSMAIL").ToString.Trim
                ' EST_SSL is stored as Boolean.ToString text, so only "True" checks the box; any
                ' other value, empty included, leaves it unchecked.
                chkSsl.Checked = (fila("EST_SSL").ToString.Trim = "True")
                ' Shown only. This box is never enabled and never written back.
                txtTimbresAsignados.Text = fila("TIMBRES_ASIGNADOS").ToString.Trim
            End If
        Catch ex As Exception
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            If NConexion.State = ConnectionState.Open Then
                NConexion.Close()
            End If
        End Try
        ' Every selection change leaves both save buttons off, so Nuevo or Modificar must be
        ' pressed again before anything can be written.
        btnActualizar.Enabled = False
        btnGuardar.Enabled = False
    End Sub

    ''' <summary>
    ''' A new issuer starts with both folios at "0" and the first template.
    ''' </summary>
    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        ' Enters new-issuer mode: boxes unlocked, only Guardar and Cancelar active, every field
        ' reset. txtId is cleared because the INSERT supplies no ID.
        habilitarCampos(True)
        btnGuardar.Enabled = True
        btnCancelar.Enabled = True
        btnNuevo.Enabled = False
        btnModificar.Enabled = False
        cboNombre.Text = String.Empty
        txtId.Text = String.Empty
        txtRfc.Text = String.Empty
        txtCalle.Text = String.Empty
        txtNoExtEmisor.Text = String.Empty
        txtNoInteriorEmisor.Text = String.Empty
        txtColonia.Text = String.Empty
        txtLocalidad.Text = String.Empty
        txtMunicipio.Text = String.Empty
        txtEstado.Text = String.Empty
        txtPais.Text = String.Empty
        txtCp.Text = String.Empty
        cboRegimen.Text = String.Empty
        txtExpedicion.Text = String.Empty
        txtSerie.Text = String.Empty
        txtFolioIngreso.Text = "0"
        txtFolioEgreso.Text = "0"
        txtCert.Text = String.Empty
        txtKey.Text = String.Empty
        txtPass.Text = String.Empty
        ' The picker always holds a date, so VIGENCIA is never blank and a new issuer starts with
        ' today's date.
        dtVigencia.Value = Today
        txtLogo.Text = String.Empty
        ' This needs at least one item in cboPlantilla, because setting index 0 on an empty list
        ' throws ArgumentOutOfRangeException.
        cboPlantilla.SelectedIndex = 0
        txtEmail.Text = String.Empty
        txtHost.Text = String.Empty
        txtPuerto.Text = String.Empty
        txtPassMail.Text = String.Empty
        chkSsl.Checked = False
        ' The box is cleared only on screen; the INSERT omits TIMBRES_ASIGNADOS, so a new row gets
        ' whatever the table itself supplies for it.
        txtTimbresAsignados.Text = String.Empty
        cboNombre.Focus()
    End Sub

    ''' <summary>
    ''' Discards edits: rebinding through cargar_emisores refills the boxes from the database.
    ''' </summary>
    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        habilitarCampos(False)
        btnActualizar.Enabled = False
        btnGuardar.Enabled = False
        btnCancelar.Enabled = False
        btnNuevo.Enabled = True
        btnModificar.Enabled = True
        cargar_emisores()
    End Sub

    ''' <summary>
    ''' Keeps the loaded values and txtId, the key of the later UPDATE; only Actualizar and Cancelar
    ''' stay active.
    ''' </summary>
    Private Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click
        habilitarCampos(True)
        btnActualizar.Enabled = True
        btnGuardar.Enabled = False
        btnCancelar.Enabled = True
        btnNuevo.Enabled = False
        btnModificar.Enabled = False
    End Sub

    ''' <summary>
    ''' The Gold fields: company, RFC, country, regime, place of issue, serie and both folios.
    ''' </summary>
    Private Function camposObligatorios() As Boolean
        ' And evaluates all eight tests, and the result is True only when none of the texts is
        ' empty. Spaces count as filled, and the "0" folios that Nuevo sets already pass.
        Return cboNombre.Text <> String.Empty And txtRfc.Text <> String.Empty And txtPais.Text <> String.Empty And cboRegimen.Text <> String.Empty And txtExpedicion.Text <> String.Empty And txtSerie.Text <> String.Empty And txtFolioIngreso.Text <> String.Empty And txtFolioEgreso.Text <> String.Empty
    End Function

    ''' <summary>
    ''' Values shared by the INSERT and the UPDATE. TIMBRES_ASIGNADOS is not among them.
    ''' </summary>
    Private Sub agregarParametros(ByVal NComando As MySqlCommand)
        ' These names must match the placeholders of both the INSERT and the UPDATE, and
        ' btnActualizar_Click adds @ID afterwards. Every value goes as text, folios and port
        ' included.
        NComando.Parameters.AddWithValue("@EMPRESA", cboNombre.Text)
        NComando.Parameters.AddWithValue("@RFCEMISOR", txtRfc.Text)
        NComando.Parameters.AddWithValue("@CALLE", txtCalle.Text)
        NComando.Parameters.AddWithValue("@NOEXT", txtNoExtEmisor.Text)
        NComando.Parameters.AddWithValue("@NOINT", txtNoInteriorEmisor.Text)
        NComando.Parameters.AddWithValue("@COLONIA", txtColonia.Text)
        NComando.Parameters.AddWithValue("@LOCALIDAD", txtLocalidad.Text)
        NComando.Parameters.AddWithValue("@MUNICIPIO", txtMunicipio.Text)
        NComando.Parameters.AddWithValue("@ESTADO", txtEstado.Text)
        NComando.Parameters.AddWithValue("@PAIS", txtPais.Text)
        NComando.Parameters.AddWithValue("@CP", txtCp.Text)
        NComando.Parameters.AddWithValue("@REGIMEN", cboRegimen.Text)
        NComando.Parameters.AddWithValue("@EXPEDICION", txtExpedicion.Text)
        NComando.Parameters.AddWithValue("@SERIE", txtSerie.Text)
        NComando.Parameters.AddWithValue("@FOLIO_INGRESO", txtFolioIngreso.Text)
        NComando.Parameters.AddWithValue("@FOLIO_EGRESO", txtFolioEgreso.Text)
        NComando.Parameters.AddWithValue("@CERT", txtCert.Text)
        NComando.Parameters.AddWithValue("@STRKEY", txtKey.Text)
        NComando.Parameters.AddWithValue("@STRPASS", txtPass.Text)
        ' The invariant culture and an explicit pattern make the text match the TryParseExact in
        ' the selection handler whatever the Windows regional settings are; a value stored in
        ' another shape would not load back into the picker.
        NComando.Parameters.AddWithValue("@VIGENCIA", dtVigencia.Value.ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture))
        NComando.Parameters.AddWithValue("@LOGO", txtLogo.Text)
        NComando.Parameters.AddWithValue("@PLANTILLA", cboPlantilla.Text)
        NComando.Parameters.AddWithValue("@EMAIL", txtEmail.Text)
        NComando.Parameters.AddWithValue("@HOST", txtHost.Text)
        NComando.Parameters.AddWithValue("@PORT", txtPuerto.Text)
        NComando.Parameters.AddWithValue("@PASSMAIL", txtPassMail.Text)
        ' Boolean.ToString gives "True" or "False", and the selection handler compares against
        ' exactly these texts.
        NComando.Parameters.AddWithValue("@EST_SSL", chkSsl.Checked.ToString)
    End Sub

    ''' <summary>
    ''' Rebinding resets cboNombre.Text, so the name is passed in already evaluated and set back
    ''' afterwards; this reselects the issuer and reloads its boxes from the saved row.
    ''' </summary>
    Private Sub terminarEdicion(ByVal nombre As String)
        habilitarCampos(False)
        btnActualizar.Enabled = False
        btnGuardar.Enabled = False
        btnCancelar.Enabled = False
        btnNuevo.Enabled = True
        btnModificar.Enabled = True
        cargar_emisores()
        cboNombre.Text = nombre
    End Sub

    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        GuardarEmisor()
    End Sub

    ''' <summary>
    ''' The steps follow the customer screen: check that EMPRESA is unused, ask, check the required
    ''' fields, then INSERT reusing the SELECT's command and connection.
    ''' </summary>
    Private Sub GuardarEmisor()
        Dim NConexion As New MySqlConnection()
        Dim NComando As New MySqlCommand()
        Dim NAdaptador As New MySqlDataAdapter()
        Dim Nds As New DataSet

        Try
            NConexion.ConnectionString = strconexion
            NComando.CommandText = "SELECT * FROM EMISORES WHERE EMPRESA = @EMPRESA;"
            NComando.Parameters.AddWithValue("@EMPRESA", cboNombre.Text)
            NConexion.Open()
            NComando.Connection = NConexion
            NAdaptador.SelectCommand = NComando
            ' The result table is named "0" and read back by position as Tables(0).
            NAdaptador.Fill(Nds, "0")

            If Nds.Tables(0).Rows.Count = 0 Then
                Dim resultadoMsg As DialogResult
                resultadoMsg = MessageBox.Show("Guardar Emisor en Sistema", "Guardar", MessageBoxButtons.YesNo)
                If resultadoMsg = DialogResult.Yes Then
                    If camposObligatorios() Then
                        NComando.CommandText = "INSERT INTO EMISORES (EMPRESA,RFCEMISOR,CALLE,NOEXT,NOINT,COLONIA,LOCALIDAD,MUNICIPIO,ESTADO,PAIS,CP,REGIMEN,EXPEDICION,SERIE,FOLIO_INGRESO,FOLIO_EGRESO,CERT,STRKEY,STRPASS,VIGENCIA,LOGO,PLANTILLA,EMAIL,HOST,PORT,PASSMAIL,EST_SSL)VALUES(@EMPRESA,@RFCEMISOR,@CALLE,@NOEXT,@NOINT,@COLONIA,@LOCALIDAD,@MUNICIPIO,@ESTADO,@PAIS,@CP,@REGIMEN,@EXPEDICION,@SERIE,@FOLIO_INGRESO,@FOLIO_EGRESO,@CERT,@STRKEY,@STRPASS,@VIGENCIA,@LOGO,@PLANTILLA,@EMAIL,@HOST,@PORT,@PASSMAIL,@EST_SSL)"
                        ' @EMPRESA is still attached from the SELECT; clearing first lets
                        ' agregarParametros supply each placeholder exactly once.
                        NComando.Parameters.Clear()
                        agregarParametros(NComando)
                        NComando.ExecuteNonQuery()
                        ' This runs before the "Guardado" message, so the list already shows the
                        ' new issuer when the message appears.
                        terminarEdicion(cboNombre.Text)
                    Else
                        MsgBox("LLena todos los Campos Obligatorios", MsgBoxStyle.Critical, "Alerta")
                        ' The form stays in new mode with the typed values in place, and Finally
                        ' still closes the connection.
                        Exit Sub
                    End If
                    MsgBox("Guardado", MsgBoxStyle.Information, "Emisor")
                Else
                    Exit Sub
                End If
            Else
                ' Nothing is written, and the form stays in new mode so another name can be tried.
                MsgBox("Ya Existe el Registro", MsgBoxStyle.Critical, "Agregar Emisor")
            End If
        Catch ex As Exception
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            If NConexion.State = ConnectionState.Open Then
                NConexion.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Validates the fields, rejects a name taken by another ID, then rewrites the row; every exit
    ''' path, the early ones included, closes the connection in Finally.
    ''' </summary>
    Private Sub btnActualizar_Click(sender As Object, e As EventArgs) Handles btnActualizar.Click
        Dim NConexion As New MySqlConnection()
        Dim NComando As New MySqlCommand()
        Dim NAdaptador As New MySqlDataAdapter()
        Dim Nds As New DataSet

        Try
            ' The required fields are checked before any connection is opened.
            If camposObligatorios() Then
                NConexion.ConnectionString = strconexion
                NConexion.Open()

                ' A rename may not take the name of another issuer.
                NComando = New MySqlCommand("SELECT * FROM EMISORES WHERE EMPRESA = @EMPRESA AND ID <> @ID", NConexion)
                NComando.Parameters.AddWithValue("@EMPRESA", cboNombre.Text)
                ' Excluding the row's own ID lets an unchanged EMPRESA pass, while a rename onto
                ' another issuer's name finds that row and is refused. Example: renaming ID 3 to a
                ' name held by ID 5 returns one row.
                NComando.Parameters.AddWithValue("@ID", txtId.Text)
                NAdaptador.SelectCommand = NComando
                NAdaptador.Fill(Nds, "0")
                If Nds.Tables(0).Rows.Count > 0 Then
                    MsgBox("Ya Existe el Registro", MsgBoxStyle.Critical, "Modificar Emisor")
                    Exit Sub
                End If

                ' Rewrites every column except ID and TIMBRES_ASIGNADOS, keyed on ID so EMPRESA
                ' itself may change; only EMISORES is written, so rows elsewhere that hold the old
                ' EMPRESA text keep it.
                NComando = New MySqlCommand("UPDATE EMISORES SET EMPRESA =(@EMPRESA), RFCEMISOR =(@RFCEMISOR), CALLE =(@CALLE), NOEXT =(@NOEXT), NOINT =(@NOINT), COLONIA =(@COLONIA), LOCALIDAD =(@LOCALIDAD), MUNICIPIO =(@MUNICIPIO), ESTADO =(@ESTADO), PAIS =(@PAIS), CP =(@CP), REGIMEN =(@REGIMEN), EXPEDICION =(@EXPEDICION), SERIE =(@SERIE), FOLIO_INGRESO =(@FOLIO_INGRESO), FOLIO_EGRESO =(@FOLIO_EGRESO), CERT =(@CERT), STRKEY =(@STRKEY), STRPASS =(@STRPASS), VIGENCIA =(@VIGENCIA), LOGO =(@LOGO), PLANTILLA =(@PLANTILLA), EMAIL =(@EMAIL), HOST =(@HOST), PORT =(@PORT), PASSMAIL =(@PASSMAIL), EST_SSL =(@EST_SSL) WHERE ID = (@ID)", NConexion)
                agregarParametros(NComando)
                ' @ID is added after the shared values; placeholders are matched by name, so the
                ' order does not matter.
                NComando.Parameters.AddWithValue("@ID", txtId.Text)
                NComando.ExecuteNonQuery()

                terminarEdicion(cboNombre.Text)
                MsgBox("Registro Modificado", MsgBoxStyle.Information, "Aviso")
            Else
                MsgBox("LLena todos los Campos Obligatorios", MsgBoxStyle.Critical, "Alerta")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            If NConexion.State = ConnectionState.Open Then
                NConexion.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Picks the certificate, the key or the logo file into the box beside the button.
    ''' </summary>
    Private Sub btnArchivo_Click(sender As Object, e As EventArgs) Handles btnCert.Click, btnKey.Click, btnLogo.Click
        ' sender picks both the filter and the target box; any sender other than btnCert or btnKey
        ' is treated as btnLogo.
        Dim destino As TextBox
        If sender Is btnCert Then
            ofdArchivo.Filter = "Certificado (*.cer)|*.cer"
            destino = txtCert
        ElseIf sender Is btnKey Then
            ofdArchivo.Filter = "Llave (*.key)|*.key"
            destino = txtKey
        Else
            ofdArchivo.Filter = "Imagen (*.jpg;*.png;*.gif;*.bmp)|*.jpg;*.png;*.gif;*.bmp"
            destino = txtLogo
        End If
        ' Preloading the current path lets the dialog open on the file already chosen. Cancel
        ' leaves the box unchanged, and OK stores the full path, not the file's contents.
        ofdArchivo.FileName = destino.Text
        If ofdArchivo.ShowDialog() = DialogResult.OK Then
            destino.Text = ofdArchivo.FileName
        End If
    End Sub

    ''' <summary>
    ''' Gold marks an empty required field and GreenYellow a filled one.
    ''' </summary>
    Private Sub campoObligatorio_TextChanged(sender As Object, e As EventArgs) Handles cboNombre.TextChanged, txtRfc.TextChanged, txtPais.TextChanged, cboRegimen.TextChanged, txtExpedicion.TextChanged, txtSerie.TextChanged, txtFolioIngreso.TextChanged, txtFolioEgreso.TextChanged
        ' This also runs when code fills or clears these eight boxes, so the colours follow record
        ' loads and Nuevo. Example: Nuevo sets both folios to "0", so they turn GreenYellow while
        ' the emptied RFC turns Gold.
        ctrl = sender
        If ctrl.Text = "" Then
            ctrl.BackColor = Color.Gold
        Else
            ctrl.BackColor = Color.GreenYellow
        End If
    End Sub

    ''' <summary>
    ''' Folios and the mail port are whole numbers.
    ''' </summary>
    Private Sub numero_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFolioIngreso.KeyPress, txtFolioEgreso.KeyPress, txtPuerto.KeyPress
        ' InStr gives 0 for a key outside the digit string, and such a key, unless it is
        ' Backspace, is replaced by Nothing and dropped. Example: "4" is kept while "-" and "."
        ' are not, so only non-negative whole numbers can be typed into folios and port.
        If InStr(1, "0123456789", e.KeyChar) = 0 And e.KeyChar <> ControlChars.Back Then
            e.KeyChar = Nothing
        End If
    End Sub

End Class
