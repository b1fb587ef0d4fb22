' Builds a payroll receipt form that reads issuer and employee data from MySQL and hands off to
' the XML and PDF generation routines. On load it fills the issuer list, sets which issuer and
' matriz/sucursal choices can change according to strTerminal, picks default selections and
' creates the columns of the perception, deduction, incapacity and overtime grids. Choosing an
' issuer copies its address, series, next folio, certificate paths and template into text boxes
' and shared variables, and warns when the certificate expires in the current month. The two
' generation methods set the shared file-name variables first and then call the routines that
' write the receipt.
Imports System.IO
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports System.Data
Imports System.Data.Odbc
Imports System.Windows.Forms.DataVisualization.Charting
Imports ProFact.TimbraCFDI
Partial Public Class frmNomina
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs cargar_emisores first, so the issuer list is bound before the terminal branch sets
    ''' cboNombre.Text to the user's issuer. If strTerminal matches none of the three values, the
    ''' controls keep the state set in the designer.
    ''' </summary>
    Private Sub frmNomina_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cargar_emisores()
        ' CENTRAL and SUCURSAL both lock the issuer to strEmisorUsuario. They differ only in which
        ' of chkMatriz and chkSucursal is forced on, and CENTRAL also disables the branch combo.
        If strTerminal = "CENTRAL" Then
            cboNombre.Enabled = False
            cboNombre.Text = strEmisorUsuario
            cboExpedicionSucursal.Enabled = False
            chkMatriz.Enabled = False
            chkMatriz.Checked = True

            chkSucursal.Enabled = False
            chkSucursal.Checked = False
        ElseIf strTerminal = "SUCURSAL" Then
            cboNombre.Enabled = False
            cboNombre.Text = strEmisorUsuario
            chkMatriz.Enabled = False
            chkMatriz.Checked = False
            chkSucursal.Enabled = False
            chkSucursal.Checked = True

        ElseIf strTerminal = "GENERAL" Then
            ' GENERAL leaves both checkboxes editable and starts on matriz, so the branch combo
            ' stays disabled until sucursal is chosen.
            chkMatriz.Enabled = True
            chkMatriz.Checked = True
            chkSucursal.Enabled = True
            chkSucursal.Checked = False
            cboExpedicionSucursal.Enabled = False

        End If
        cboNombreReceptor.Text = "" 'esto se hace para mandar a llamar al querys de la configuracion.
        ' SelectedIndex 100 needs cboMoneda to hold at least 101 items. With fewer, the setter
        ' throws ArgumentOutOfRangeException, which is not caught here.
        cboMoneda.SelectedIndex = 100
        cboFormaPago.SelectedIndex = 0
        cboMetodoPago.SelectedIndex = 0
        cboMoneda.SelectedIndex = 100
        cboTipoCambio.SelectedIndex = 0
        dtFechainicioPago.Value = Today
        dtFechaFinPago.Value = Today
        txtDescripcion.CharacterCasing = CharacterCasing.Upper
        ' Unnamed text columns are added in code and then labelled by position, so the order of
        ' the headers below decides which column each value lands in.
        dgvConceptos.Columns.Add(New DataGridViewTextBoxColumn)
        dgvConceptos.Columns.Add(New DataGridViewTextBoxColumn)
        dgvConceptos.Columns.Add(New DataGridViewTextBoxColumn)
        dgvConceptos.Columns.Add(New DataGridViewTextBoxColumn)
        dgvConceptos.Columns.Add(New DataGridViewTextBoxColumn)
        dgvConceptos.Columns.Add(New DataGridViewTextBoxColumn)
        With dgvConceptos.Columns
            .Item(0).HeaderText = "TIPO"
            .Item(1).HeaderText = "PERCEPCION"
            .Item(2).HeaderText = "CLAVE PRIVADA"
            .Item(3).HeaderText = "IMPORTE GRAVADO"
            .Item(4).HeaderText = "IMPORTE EXENTO"
            ' The last column of each grid holds an ID, after the visible amounts.
            .Item(5).HeaderText = "ID"
        End With

        dgvDeducciones.Columns.Add(New DataGridViewTextBoxColumn)
        dgvDeducciones.Columns.Add(New DataGridViewTextBoxColumn)
        dgvDeducciones.Columns.Add(New DataGridViewTextBoxColumn)
        dgvDeducciones.Columns.Add(New DataGridViewTextBoxColumn)
        dgvDeducciones.Columns.Add(New DataGridViewTextBoxColumn)

        With dgvDeducciones.Columns
            .Item(0).HeaderText = "TIPO"
            .Item(1).HeaderText = "DEDUCCIONES"
            .Item(2).HeaderText = "CLAVE PRIVADA"
            .Item(3).HeaderText = "IMPORTE"
            .Item(4).HeaderText = "ID"
        End With

        dgvIncapacidades.Columns.Add(New DataGridViewTextBoxColumn)
        dgvIncapacidades.Columns.Add(New DataGridViewTextBoxColumn)
        dgvIncapacidades.Columns.Add(New DataGridViewTextBoxColumn)
        dgvIncapacidades.Columns.Add(New DataGridViewTextBoxColumn)
        dgvIncapacidades.Columns.Add(New DataGridViewTextBoxColumn)

        With dgvIncapacidades.Columns
            .Item(0).HeaderText = "TIPO"
            .Item(1).HeaderText = "INCAPACIDAD"
            .Item(2).HeaderText = "DIAS INCAPACIDAD"
            .Item(3).HeaderText = "IMPORTE DESCUENTO"
            .Item(4).HeaderText = "ID"
        End With

        dgvHorasExtras.Columns.Add(New DataGridViewTextBoxColumn)
        dgvHorasExtras.Columns.Add(New DataGridViewTextBoxColumn)
        dgvHorasExtras.Columns.Add(New DataGridViewTextBoxColumn)
        dgvHorasExtras.Columns.Add(New DataGridViewTextBoxColumn)
        dgvHorasExtras.Columns.Add(New DataGridViewTextBoxColumn)

        With dgvHorasExtras.Columns
            .Item(0).HeaderText = "HORAS EXTRAS"
            .Item(1).HeaderText = "NUMERO DIAS"
            .Item(2).HeaderText = "NUMERO HORAS"
            .Item(3).HeaderText = "IMPORTE PAGADO"
            .Item(4).HeaderText = "ID"
        End With
        ' Week of the year, with weeks starting on Sunday and week 1 being the one that contains
        ' January 1. For example, if January 1 is a Sunday, January 8 falls in week 2.
        vAntiguedad = DatePart("ww", Today, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)

    End Sub
    ''' <summary>
    ''' Loads the distinct EMPRESA names in ascending order into cboNombre. Any failure shows its
    ''' message, and the Finally block closes the connection only if it was opened.
    ''' </summary>
    Private Sub cargar_emisores()
        Dim cnn As New MySqlConnection
        Dim cmd As New MySqlCommand
        Dim da As New MySqlDataAdapter
        Dim dt As New DataTable
        Dim ds As New DataSet
        Dim consulta As String
        Dim conex As New System.Data.Odbc.OdbcConnection
        Dim comando2 As System.Data.Odbc.OdbcCommand
        Dim adapter2 As System.Data.Odbc.OdbcDataAdapter
        Dim existeTabla As Int16
        Dim i As New System.Data.DataTable
        Try
            cnn.ConnectionString = strconexion
            cnn.Open()
            consulta = "SELECT DISTINCT EMPRESA FROM EMISORES ORDER BY EMPRESA asc"
            da.SelectCommand = New MySqlCommand(consulta, cnn)
            da.Fill(ds)
            ' The display member is taken from the first column's caption, which here is EMPRESA,
            ' so it always matches the query's single column.
            cboNombre.DisplayMember = ds.Tables(0).Columns(0).Caption.ToString()
            cboNombre.DataSource = ds.Tables(0)

        Catch ex As Exception
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            If cnn.State = ConnectionState.Open Then cnn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Lists employees who belong to the chosen issuer plus those whose EMISOR is COMPARTIDO. The
    ''' issuer comes from cboNombre when matriz is checked and from cboExpedicionSucursal when
    ''' sucursal is checked.
    ''' </summary>
    Private Sub cargar_trabajadores()
        Dim cnn As New MySqlConnection
        Dim cmd As New MySqlCommand
        Dim da As New MySqlDataAdapter
        Dim dt As New DataTable
        Dim ds As New DataSet
        Dim consulta As String
        Dim conex As New System.Data.Odbc.OdbcConnection
        Dim comando2 As System.Data.Odbc.OdbcCommand
        Dim adapter2 As System.Data.Odbc.OdbcDataAdapter
        Dim existeTabla As Int16
        Dim i As New System.Data.DataTable
        Dim emisor As String = ""
        Try
            cnn.ConnectionString = strconexion
            cnn.Open()

            If chkMatriz.Checked = True Then
                consulta = "SELECT DISTINCT NOMBRE FROM EMPLEADOS WHERE EMISOR= @emisor  OR EMISOR= 'COMPARTIDO' ORDER BY NOMBRE asc"
                emisor = cboNombre.Text
            ElseIf chkSucursal.Checked = True Then
                consulta = "SELECT DISTINCT NOMBRE FROM EMPLEADOS WHERE EMISOR= @emisor  OR EMISOR= 'COMPARTIDO' ORDER BY NOMBRE asc"
                emisor = cboExpedicionSucursal.Text
            End If

            da.SelectCommand = New MySqlCommand(consulta, cnn)
            ' The issuer name goes in as a parameter, so quotes in a company name do not change
            ' the SQL text.
            da.SelectCommand.Parameters.AddWithValue("@emisor", emisor)
            da.Fill(ds)
            cboNombreReceptor.DataSource = ds.Tables(0)
            cboNombreReceptor.DisplayMember = ds.Tables(0).Columns(0).Caption.ToString()

        Catch ex As Exception
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            If cnn.State = ConnectionState.Open Then cnn.Close()
        End Try

    End Sub
    Sub generarVistaPrevia()
        Dim tipo As String = "egreso"
        ' With serie "A" and folio "12", both the XML name and factura become "Recibo Nomina_A12",
        ' with ".xml" added only to the XML name.
        Archivo_XML = "Recibo Nomina_" & vSerieEmisor & vFolio & ".xml"
        Dim RutaArchivo As String = vRfcEmisor
        factura = "Recibo Nomina_" & vSerieEmisor & vFolio
        rfc = vRfcEmisor
        cliente = vEmpresaReceptor
        estado = "ACTIVA"
        ' The preview sets the same shared names as the stamped path but creates no folders and
        ' writes no process log. The success message follows GenereArchivosNomina without checking
        ' bolError.
        Directorio_Guardado = str.Trim() & ("\TALVEBEX\Nomina\")
        GenereArchivosNomina()
        MsgBox("PDF generado correctamente", MsgBoxStyle.Information, "Aviso")
    End Sub

    ''' <summary>
    ''' Runs in this order: it sets the names, resolves and creates the receipt folder, opens the
    ''' process log and records four lines, then stamps. The form closes only when bolError is still
    ''' False, so after an error it stays open with its data.
    ''' </summary>
    Sub generarReciboTmbrado()
        Dim tipo As String = "egreso"
        Archivo_XML = "Recibo Nomina_" & vSerieEmisor & vFolio & ".xml"
        Dim RutaArchivo As String = vRfcEmisor
        factura = "Recibo Nomina_" & vSerieEmisor & vFolio
        rfc = vRfcEmisor
        cliente = vEmpresaReceptor
        estado = "ACTIVA"
        Directorio_Guardado = (str.Trim() & "\TALVEBEX\Nomina\")
        ' With serie "A" and folio "12" this becomes str\TALVEBEX\Nomina\<RFC>\Recibo
        ' Nomina_A12\Recibo Nomina_A12.xml.
        archivo_error = str.Trim() & "\TALVEBEX\Nomina\" & vRfcEmisor.Trim() & "\" & Archivo_XML.Replace(".xml", "") & "\" & Archivo_XML
        RutaFact()
        ' CreateDirectory also creates any missing parent folders and does nothing if the folder
        ' already exists.
        IO.Directory.CreateDirectory(Rutafactura)

        generarArchivo_procesos()
        ' Each log line is passed through the shared strProceso, so it must be assigned right
        ' before each agregar_proceso call.
        strProceso = "Fecha: " & Now
        agregar_proceso()
        strProceso = "Ruta del XML: " & archivo_error
        agregar_proceso()
        strProceso = "Emisor: " & vRfcEmisor
        agregar_proceso()
        strProceso = "Receptor: " & vRfcReceptor
        agregar_proceso()
        GenereArchivosTimbradosNomina()
        If bolError = False Then
            MsgBox("CDFI generado correctamente", MsgBoxStyle.Information, "Aviso")
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Looks up the chosen EMPRESA and fills the issuer fields from the first matching row only. If
    ''' nothing matches, the fields keep their previous values, and bolCargarClientes is still set
    ''' to True.
    ''' </summary>
    Private Sub cboNombre_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboNombre.SelectedIndexChanged
        bolCargarClientes = True
        Dim cnn As New MySqlConnection
        Dim cmd As New MySqlCommand
        Dim da As New MySqlDataAdapter
        Dim dt As New DataTable
        Dim ds As New DataSet
        Dim consulta As String

        Dim usuario As String = cboNombre.Text.ToString

        Try
            cnn.ConnectionString = strconexion
            cnn.Open()
            consulta = String.Format("SELECT * FROM EMISORES WHERE EMPRESA = @empresa")
            da.SelectCommand = New MySqlCommand(consulta, cnn)
            da.SelectCommand.Parameters.AddWithValue("@empresa", usuario)
            da.Fill(ds, "EMISORES")

            If ds.Tables("EMISORES").DefaultView.Count > 0 Then


                txtRfc.Text = ds.Tables("EMISORES").Rows(0).Item("RFCEMISOR").ToString.Trim
                txtCp.Text = ds.Tables("EMISORES").Rows(0).Item("CP").ToString.Trim
                txtCalle.Text = ds.Tables("EMISORES").Rows(0).Item("CALLE").ToString.Trim
                txtColonia.Text = ds.Tables("EMISORES").Rows(0).Item("COLONIA").ToString.Trim
                txtEstado.Text = ds.Tables("EMISORES").Rows(0).Item("ESTADO").ToString.Trim
                txtMunicipio.Text = ds.Tables("EMISORES").Rows(0).Item("MUNICIPIO").ToString.Trim
                txtNoInt.Text = ds.Tables("EMISORES").Rows(0).Item("NOINT").ToString.Trim
                txtNoExt.Text = ds.Tables("EMISORES").Rows(0).Item("NOEXT").ToString.Trim
                txtPais.Text = ds.Tables("EMISORES").Rows(0).Item("PAIS").ToString.Trim
                txtSerie.Text = ds.Tables("EMISORES").Rows(0).Item("SERIE").ToString.Trim
                ' Kept as frmFacturacion keeps them, for chkMatriz_CheckedChanged to put back.
                vSerieEmisor = txtSerie.Text
                ' The trimmed FOLIO_EGRESO string goes through Val and gets 1 added, so "41"
                ' becomes "42". An empty folio counts as 0 and gives "1".
                txtFolio.Text = CStr(Val(ds.Tables("EMISORES").Rows(0).Item("FOLIO_EGRESO").ToString.Trim) + 1)
                ' The folio shown, which is based on FOLIO_EGRESO, is stored in vFolioIngreso.
                vFolioIngreso = txtFolio.Text
                txtRegFisc.Text = ds.Tables("EMISORES").Rows(0).Item("REGIMEN").ToString.Trim
                txtExpedicion.Text = ds.Tables("EMISORES").Rows(0).Item("EXPEDICION").ToString.Trim
                ' The certificate, key, password, logo, template and stamp-count values are kept
                ' in shared variables for the later generation steps rather than in controls.
                rutacert = ds.Tables("EMISORES").Rows(0).Item("CERT").ToString.Trim
                rutaKey = ds.Tables("EMISORES").Rows(0).Item("STRKEY").ToString.Trim
                passArchivos = ds.Tables("EMISORES").Rows(0).Item("STRPASS").ToString.Trim
                rutaLogo = ds.Tables("EMISORES").Rows(0).Item("LOGO").ToString.Trim
                strPlantilla = ds.Tables("EMISORES").Rows(0).Item("PLANTILLA").ToString.Trim
                timbresAsignados = ds.Tables("EMISORES").Rows(0).Item("TIMBRES_ASIGNADOS").ToString.Trim
                ' VIGENCIA is converted from its trimmed text to Date by implicit conversion. Text
                ' that cannot be read as a date throws, and the Catch below shows the error.
                Dim strVIgencia As Date = ds.Tables("EMISORES").Rows(0).Item("VIGENCIA").ToString.Trim
                Dim strFechaActual As Date = Today
                ' Both differences are zero only when the expiry falls in the current calendar
                ' month and year; March 31 against April 1 already counts as one month. An expiry
                ' earlier in the same month gives a negative count, for example expiry on the 3rd
                ' and today the 10th gives -7.
                If DateDiff("m", strVIgencia, strFechaActual) = 0 And DateDiff("yyyy", strVIgencia, strFechaActual) = 0 Then
                    ' The day count is the expiry date minus today: expiry on the 20th, today
                    ' the 5th gives 15.
                    MsgBox(CStr(DateDiff("d", strFechaActual, strVIgencia)) & " Dias" + " para que caduque tu certificado (.cer)", MsgBoxStyle.Information, "vencimiento")
                End If
            End If
        Catch ex As Exception
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            If cnn.State = ConnectionState.Open Then cnn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Because TextChanged is also handled, cargarReceptor runs on every keystroke typed into the
    ''' combo, and can run twice when a selection also changes the text.
    ''' </summary>
    Private Sub cboNombreReceptor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboNombreReceptor.SelectedIndexChanged, cboNombreReceptor.TextChanged
        cargarReceptor()
    End Sub
End Class
