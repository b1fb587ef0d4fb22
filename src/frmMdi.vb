' Serves as the main MDI shell: its buttons open child forms inside this window and pass commands
' on to those forms' shared default instances (invoicing, payroll, history, charts, addenda and
' others). Load must run first. It applies the terminal and animation settings and expands the
' system drive into the shared str, which later builds every folder path. It also opens the
' configuration form when setup is pending and fixes the thread culture. The invoice and payroll
' flows share one pattern: validate the form, reset bolError, call the form's work method, then
' open the email form only if bolError stayed False.
Imports System.Configuration
Imports System.ComponentModel

Public Class frmMdi

    ''' <summary>
    ''' Padded with spaces; every user of the expanded value in str calls Trim first, so for example
    ''' " C: " becomes "C:" before a folder is appended.
    ''' </summary>
    Dim query As String = " %SystemDrive% "

    ''' <summary>
    ''' Ends the whole application, not just this window, so every child form closes with it.
    ''' </summary>
    Private Sub btnSalir_Click(sender As System.Object, e As System.EventArgs) Handles btnSalir.Click
        Application.Exit()
    End Sub

    Private Sub btnUsuario_Click(sender As System.Object, e As System.EventArgs) Handles btnUsuario.Click
        ' Setting MdiParent before Show makes the default-instance form open inside this window;
        ' clicking again re-shows the same instance instead of creating a new one.
        frmUsuarios.MdiParent = Me
        frmUsuarios.Show()
    End Sub
    Private Sub btnReceptor_Click(sender As System.Object, e As System.EventArgs) Handles btnReceptor.Click
        frmCuentas.MdiParent = Me
        frmCuentas.Show()

    End Sub

    Private Sub btnEmisor_Click(sender As System.Object, e As System.EventArgs) Handles btnEmisor.Click
        frmEmisores.MdiParent = Me
        frmEmisores.Show()
    End Sub

    Private Sub btnNuevaFactura_Click(sender As System.Object, e As System.EventArgs) Handles btnNuevaFactura.Click
        frmFacturacion.MdiParent = Me
        ' Set before Show so the form already holds comprobante type index 1 when it appears; the
        ' next handler uses index 0 for the same form.
        frmFacturacion.cboTipoComprobante.SelectedIndex = 1
        frmFacturacion.Show()
    End Sub

    Private Sub btnNuevaNc_Click(sender As Object, e As EventArgs) Handles btnNuevaNc.Click
        frmFacturacion.MdiParent = Me
        frmFacturacion.cboTipoComprobante.SelectedIndex = 0
        frmFacturacion.Show()
    End Sub


    Private Sub btnAgregarItem_Click(sender As System.Object, e As System.EventArgs) Handles btnAgregarItem.Click
        ' All four fields must be non-empty; And evaluates every test, which is harmless here
        ' since each is a plain Text read.
        If frmFacturacion.txtPrecioUnitario.Text <> "" And frmFacturacion.txtCantidad.Text <> "" And
            frmFacturacion.cboUnidad.Text <> "" And
            frmFacturacion.cboDescripcion.Text <> "" Then
            ' The row is added first and the inputs cleared after, so a failure in agregarConcepto
            ' leaves the typed values in place for another try.
            frmFacturacion.agregarConcepto()
            frmFacturacion.txtCantidad.Text = String.Empty
            frmFacturacion.cboUnidad.Text = String.Empty
            frmFacturacion.cboDescripcion.Text = String.Empty
            frmFacturacion.txtPrecioUnitario.Text = String.Empty
            ' Focus returns to quantity so the next item can be typed at once.
            frmFacturacion.txtCantidad.Focus()
        Else
            MsgBox("Ilena todos los campo", vbCritical, "Error")
        End If
    End Sub

    Private Sub btnVizualizar_Click(sender As System.Object, e As System.EventArgs) Handles btnVizualizar.Click
        ' Checks run in order emisor, receptor, then concept rows, and only the first missing one
        ' is reported.
        If frmFacturacion.cboNombre.Text = String.Empty Then
            MsgBox("Selecciona un Emisor", vbInformation, "Aviso")
        ElseIf frmFacturacion.cboNombreReceptor.Text = String.Empty Then
            MsgBox("Selecciona un Cliente", vbInformation, "Aviso")
        ElseIf frmFacturacion.dgvConceptos.RowCount = 0 Then
            MsgBox("Agrega un Concepto", vbInformation, "Aviso")
        Else
            ' Values are assigned before the preview is built, the same order the stamping handler
            ' uses.
            asignar_valores_facturacion()
            frmFacturacion.generarVistaPrevia()
        End If

    End Sub

    Sub btnGenerar_Click(sender As System.Object, e As System.EventArgs) Handles btnGenerar.Click

        ' A stamp count of zero blocks stamping before any form field is checked.
        If timbresAsignados = 0 Then
            MsgBox("No cuentas con timbres asignados, favor de aquirir mas", vbInformation, "Aviso")
        Else

            If frmFacturacion.cboNombre.Text = String.Empty Then
                MsgBox("Selecciona un Emisor", vbInformation, "Aviso")
            ElseIf frmFacturacion.cboNombreReceptor.Text = String.Empty Then
                MsgBox("Selecciona un Cliente", vbInformation, "Aviso")
            ElseIf frmFacturacion.dgvConceptos.RowCount = 0 Then
                MsgBox("Agrega un Concepto", vbInformation, "Aviso")
            Else
                ' Cleared here so only a failure raised during this run blocks the email form.
                bolError = False
                asignar_valores_facturacion()


                If frmFacturacion.chkComplemento.Checked Then       'Preguntar si Generara Complemento SI / NO
                    ' With the complement box ticked, at least one complement row is required,
                    ' otherwise nothing is stamped.
                    If frmFacturacion.dgvComplementos.RowCount = 0 Then     'Preguntar si el Datagrid esta Vacio
                        MsgBox("Agrega el Complemento en el Menu ADDENDA y Complementos, o Deshabilitalo en la pestaña de Complementos", vbCritical, "Error")
                    Else                                                    'Si No esta Vacio Inicia el Proceso
                        frmFacturacion.generarFacturaTimbrada()
                        ' bolError is read after generarFacturaTimbrada returns; the email form
                        ' opens only when it stayed False.
                        If bolError = False Then
                            frmEmail.MdiParent = Me
                            frmEmail.Show()
                        End If
                    End If
                Else
                    frmFacturacion.generarFacturaTimbrada()     'El Chebox de Completo esta Falso Continua Proceso
                    If bolError = False Then
                        frmEmail.MdiParent = Me
                        frmEmail.Show()
                    End If
                End If

            End If

        End If

    End Sub

    Private Sub btnFacturasEnPdf_Click(sender As System.Object, e As System.EventArgs) Handles btnFacturasEnPdf.Click
        ' The /root switch makes Explorer open the invoice folder under the expanded system drive
        ' as the top of its tree.
        Shell("explorer.exe /root," & str.Trim & "\TALVEBEX\facturacion\", vbNormalFocus)
    End Sub

    Private Sub btnHistorial_Click(sender As System.Object, e As System.EventArgs) Handles btnHistorial.Click
        frmHistorial.MdiParent = Me
        frmHistorial.Show()
    End Sub

    Private Sub btnCancelarFactura_Click(sender As System.Object, e As System.EventArgs) Handles btnCancelarFactura.Click
        ' Only a Yes answer proceeds; No leaves the history untouched.
        Dim resp As DialogResult = MessageBox.Show("Quieres Cancelar la Factura", "Cancelar", MessageBoxButtons.YesNo)
        If resp = Windows.Forms.DialogResult.Yes Then
            frmHistorial.cancelarFactura()
            ' The four follow-up steps run only when cancelarFactura leaves bolError False, and in
            ' this order: state change, acuse PDF, grid reload, then saving the cancellation.
            If bolError = False Then
                frmHistorial.cambiarEstado()
                frmHistorial.generarPdfCancelacion() 'Generar el pdf del acuse de cancelacion
                frmHistorial.cargar_historial() 'hay que cargar de nuevo el datagrid
                frmHistorial.guardarCancelacion()
            End If
        End If
    End Sub

    Private Sub btnEmail_Click(sender As System.Object, e As System.EventArgs) Handles btnEmail.Click
        frmEmail.MdiParent = Me
        frmEmail.Show()
    End Sub

    Private Sub btnEnviarEmail_Click(sender As System.Object, e As System.EventArgs) Handles btnEnviarEmail.Click
        frmEmail.EnvioMail()
    End Sub

    Private Sub frmMdi_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        ' Only the GENERAL terminal can open user management; CENTRAL and SUCURSAL disable it, and
        ' any other value leaves the designer setting.
        If strTerminal = "CENTRAL" Then
            btnUsuario.Enabled = False
        ElseIf strTerminal = "SUCURSAL" Then
            btnUsuario.Enabled = False
        ElseIf strTerminal = "GENERAL" Then
            btnUsuario.Enabled = True
        End If

        ' The string from app.config, such as "True" or "False", is converted to Boolean on
        ' assignment; the comparison with Not True is simply a False test.
        bolAnimacion = ConfigurationManager.AppSettings("animacion").ToString

        If bolAnimacion Then
            btnAnimacion.Text = "ANIMACION (ON)"
        ElseIf bolAnimacion = Not True Then
            btnAnimacion.Text = "ANIMACION (OFF)"
        End If

        ' Must run before any handler that builds a path from str.
        str = System.Environment.ExpandEnvironmentVariables(query)

        btnNuevaFactura.Enabled = True
        btnFacturasEnPdf.Enabled = True
        btnHistorial.Enabled = True

        ' DirectCast throws for every control that is not an MdiClient, and the empty Catch skips
        ' it, so only the MDI client area takes the form's back color.
        For Each ctl As Control In Me.Controls
            Try
                Dim mdiControl As MdiClient
                mdiControl = DirectCast(ctl, MdiClient)
                mdiControl.BackColor = Me.BackColor
            Catch ex As InvalidCastException

            End Try
        Next


        confEstado = CInt(ConfigurationManager.AppSettings("configuracionEstado").ToString)

        ' A configuracionEstado of 0 means setup is pending, so the configuration form opens on
        ' top of the shell at start-up.
        If confEstado = 0 Then
            frmConfiguracionSistema.MdiParent = Me
            frmConfiguracionSistema.Show()
        End If

        contAvisoTimbres = CInt(ConfigurationManager.AppSettings("avisoTimbres").ToString)

        'Establece el lenguaje de separadores
        Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("es-MX")
        Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"

        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = "."
        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = ","

        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = "."
        Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = ","

    End Sub


    ''' <summary>
    ''' Disposing the shell exits the application so hidden default-instance forms do not keep it
    ''' running.
    ''' </summary>
    Private Sub frmMdi_Disposed(sender As Object, e As EventArgs) Handles MyBase.Disposed
        Application.Exit()
    End Sub

    Private Sub btnAcercaDe_Click(sender As System.Object, e As System.EventArgs) Handles btnAcercaDe.Click
        frmAcerca.ShowDialog()
    End Sub

    Private Sub btnGenerarPdf_Click_1(sender As Object, e As EventArgs) Handles btnGenerarPdf.Click

        ' The shared factura string picks the PDF path: any value containing "Nomina" uses the
        ' payroll generator, anything else the invoice one.
        If factura.Contains("Nomina") Then
            bolError = False 'VARIABLE DE ERROR
            frmHistorial.GeneraPDFTimbradoNomina() 'GENERAR PDF DE FACTURA TIMBRADA
            If bolError = False Then
                ' Cell 4 of the selected history row holds the status; a CANCELADO row also gets
                ' its cancellation acuse PDF, but only if the first PDF raised no error.
                If frmHistorial.dgvHistorial.CurrentRow.Cells(4).Value.ToString = "CANCELADO" Then
                    frmHistorial.generarPdfCancelacion()    'GENERAR PDF DE ACUSE DE CANCELACION
                End If
            End If
        Else
            bolError = False 'VARIABLE DE ERROR
            frmHistorial.GeneraPDFTimbrado() 'GENERAR PDF DE FACTURA TIMBRADA
            If bolError = False Then
                If frmHistorial.dgvHistorial.CurrentRow.Cells(4).Value.ToString = "CANCELADO" Then
                    frmHistorial.generarPdfCancelacion()    'GENERAR PDF DE ACUSE DE CANCELACION
                End If
            End If
        End If

    End Sub

    Private Sub btnXmlDescargar_Click(sender As Object, e As EventArgs) Handles btnXmlDescargar.Click
        frmHistorial.descargarXml()
    End Sub

    Private Sub btnContacto_Click(sender As Object, e As EventArgs) Handles btnContacto.Click
        MsgBox(
        "Soporte en" & vbCr & "soporte@ejemplo.example" & vbCr & vbCr &
        "Para Ventas" & vbCr & "ventas@ejemplo.example" & vbCr & vbCr &
        "o a los Tel:", vbInformation, "Contacto")
    End Sub

    Private Sub btnReportes_Click(sender As Object, e As EventArgs) Handles btnReportes.Click
        frmGraficador.MdiParent = Me
        frmGraficador.Show()
    End Sub

    Private Sub btnBuscarDatos_Click(sender As Object, e As EventArgs) Handles btnBuscarDatos.Click
        frmGraficador.cargarDatos()
    End Sub

    Private Sub btnGraficar_Click(sender As Object, e As EventArgs) Handles btnGraficar.Click
        frmGraficador.graficar()
        ' Stores the data just charted in the next free slot of dtTotal. After two chart runs
        ' contTablas is 2, and GridAExcel writes two sheets.
        dtTotal(contTablas) = dtDatos
        contTablas += 1
    End Sub

    Private Sub btnImprimir_Click(sender As Object, e As EventArgs) Handles btnImprimir.Click
        frmGraficador.GeneraPDF()
    End Sub


    Private Sub btnAddendas_Click(sender As System.Object, e As System.EventArgs) Handles btnAddendas.Click
        frmAddenda.MdiParent = Me
        frmAddenda.Show()
    End Sub

    Private Sub btnGenerarAddendas_Click(sender As System.Object, e As System.EventArgs) Handles btnGenerarAddendas.Click
        frmAddenda.agregarAddenda()
    End Sub

    Private Sub btnBorrador_Click(sender As System.Object, e As System.EventArgs) Handles btnBorrador.Click
        frmFacturacion.generarBorrador()
    End Sub

    Private Sub btnAbrirBorrador_Click(sender As System.Object, e As System.EventArgs) Handles btnAbrirBorrador.Click
        OpenFileDialog1.Filter = "Archivos XML (*.xml)|*.xml"
        OpenFileDialog1.InitialDirectory = str.Trim & "\TALVEBEX\Borradores\"

        Dim resp As DialogResult = OpenFileDialog1.ShowDialog()

        If resp = Windows.Forms.DialogResult.OK Then
            Dim Openfile As String = OpenFileDialog1.FileName
            ruta = IO.Path.GetDirectoryName(OpenFileDialog1.FileName)
            NomArchivo = IO.Path.GetFileNameWithoutExtension(OpenFileDialog1.FileName)
            frmFacturacion.extraerXml_Borrador(Openfile)
        Else
            Exit Sub
        End If
    End Sub

    Private Sub btnAgregar_Click(sender As System.Object, e As System.EventArgs) Handles btnAgregar.Click
        frmFacturacion.agregarComplemento()
    End Sub

    Private Sub btnCatalogo_Click(sender As System.Object, e As System.EventArgs) Handles btnCatalogo.Click
        frmCatalogo.MdiParent = Me
        frmCatalogo.Show()
    End Sub

    Private Sub btnInventario_Click(sender As System.Object, e As System.EventArgs) Handles btnInventario.Click
        frmInventario.MdiParent = Me
        frmInventario.Show()
    End Sub

    Private Sub btnRequisicion_Click(sender As System.Object, e As System.EventArgs) Handles btnRequisicion.Click
        frmRequisicion.MdiParent = Me
        frmRequisicion.Show()
    End Sub

    Private Sub btnGenerarXls_Click(sender As Object, e As EventArgs) Handles btnGenerarXls.Click
        MsgBox("Se esta generando el documento en Excel, no cerrar la aplicacion hasta que finalice", vbInformation, "Generacion de Excel")
        ' The argument reaches DoWork as e.Argument, which DoWork does not read. DoWork hands the
        ' export to the UI thread, whose frmGraficador is the form on screen. A click while the
        ' export still runs starts no second one.
        If Not bgWorkGraficaExcel.IsBusy Then bgWorkGraficaExcel.RunWorkerAsync(2000)
    End Sub

    ''' <summary>
    ''' Builds a new Excel workbook with one sheet per stored chart table. Each sheet is named from
    ''' the report type plus its index, e.g. "Reporte X0", "Reporte X1". The grid's column names go
    ''' in row 1 and each grid row follows from row 2, so a 3-column, 2-row grid fills A1:C3.
    ''' </summary>
    Function GridAExcel(ElGrid As DataGridView) As Boolean
        Dim Aplicacion As New Microsoft.Office.Interop.Excel.Application 'creamos la aplicacion
        Dim Libro As Microsoft.Office.Interop.Excel.Workbook
        Dim Hoja As Microsoft.Office.Interop.Excel.Worksheet = New Microsoft.Office.Interop.Excel.Worksheet


        Try 'Intentamos
            Dim i As Integer = 0
            Libro = Aplicacion.Workbooks.Add

            While i <= contTablas - 1

                ' Rebinding dgvOp to the i-th table before reading ElGrid is what makes each sheet
                ' hold a different table, since the caller passes dgvOp itself.
                frmGraficador.dgvOp.DataSource = dtTotal(i)
                Hoja = Libro.Worksheets.Add()
                Hoja.Name = "Reporte " & frmGraficador.cboTipoReporte.Text & i

                ' Despite the names, Filas holds the column count and Columnas the row count, and
                ' the loops below use them that way.
                Dim Filas As Integer = ElGrid.ColumnCount
                Dim Columnas As Integer = ElGrid.RowCount

                For j As Integer = 1 To Filas 'Recorremos todas las filas, y por cada fila todas las columnas

                    Hoja.Cells(1, j) = ElGrid.Columns(j - 1).Name.ToString()

                    'And escribimos en la hoja de trabajo
                Next


                For Fila As Integer = 0 To Columnas - 1 'Recorremos todas las filas, y por cada fila todas las columnas
                    For Columna As Integer = 0 To Filas - 1

                        Hoja.Cells(Fila + 2, Columna + 1) = ElGrid.Rows(Fila).Cells(Columna).Value

                        'And escribimos en la hoja de trabajo            
                    Next

                Next
                '---> Esta parte es para ponerle formato a las columnas
                Hoja.Rows(1).Font.Bold = 1
                ' A HorizontalAlignment of 3 centers the bold header row.
                Hoja.Rows(1).HorizontalAlignment = 3
                Hoja.Columns.AutoFit()
                i += 1
            End While

            'Mostramos el libro
            Aplicacion.Application.Visible = True

            Hoja = Nothing
            Libro = Nothing
            Aplicacion = Nothing

        Catch ex As Exception 'Si hay Problemas
            MsgBox(ex.Message, vbCritical, "Error al exportar a Excel")
            Return False


        Finally
            MsgBox("Se Genero el Documento de Excel Correctamente, Guarde el archivo antes de Cerrar", vbInformation, "Excel")
        End Try

        Return True

    End Function

    Private Sub btnSucursales_Click(sender As Object, e As EventArgs) Handles btnSucursales.Click
        frmSucursales.MdiParent = Me
        frmSucursales.Show()
    End Sub

    Private Sub bgWorkGraficaExcel_DoWork(sender As Object, e As DoWorkEventArgs) Handles bgWorkGraficaExcel.DoWork
        ' Invoke blocks the worker thread until the export returns, so the worker stays busy for
        ' the whole export.
        Invoke(Sub() GridAExcel(frmGraficador.dgvOp))
    End Sub


    Private Sub btnAnimacion_Click(sender As Object, e As EventArgs) Handles btnAnimacion.Click
        ' Reads the value straight from the exe config file rather than the cached AppSettings, so
        ' a change saved by CambiarClave is seen.
        bolAnimacion = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None).AppSettings.Settings("animacion").Value


        If bolAnimacion Then
            Dim msj As Integer = MsgBox("Deceas desactivar la animacion?", MsgBoxStyle.YesNo, "Animacion")

            ' MsgBox returns 6 for Yes; any other answer leaves the setting and label unchanged.
            If msj = 6 Then
                Me.CambiarClave("animacion", "False")
                btnAnimacion.Text = "ANIMACION (OFF)"
                bolAnimacion = False
            End If
        ElseIf bolAnimacion = Not True Then
            Dim msj As Integer = MsgBox("Deceas activar la animacion?", MsgBoxStyle.YesNo, "Animacion")
            If msj = 6 Then
                Me.CambiarClave("animacion", "True")
                btnAnimacion.Text = "ANIMACION (ON)"
                bolAnimacion = True
            End If
        End If

    End Sub


    ''' <summary>
    ''' The key must already exist in appSettings: only its value is replaced, no key is added.
    ''' Saving with Modified writes only changed entries, and RefreshSection makes later
    ''' ConfigurationManager.AppSettings reads return the new value.
    ''' </summary>
    Sub CambiarClave(setName As String, usuario As String)                              'CAMBIA EL ESTADO EN EL ARCHIVO APP.CONFIG
        Dim config As Configuration = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None)

        config.AppSettings.Settings(setName).Value = usuario

        config.Save(ConfigurationSaveMode.Modified)
        ConfigurationManager.RefreshSection("appSettings")
    End Sub

    Private Sub rbnMdi_ActiveTabChanged(sender As Object, e As EventArgs) Handles rbnMdi.ActiveTabChanged
        ' Any ribbon tab change closes the animation form.
        frmAnimacion.Close()
    End Sub

    Private Sub btnConfiguracion_Click(sender As Object, e As EventArgs) Handles btnConfiguracion.Click
        frmConfiguracionSistema.MdiParent = Me
        frmConfiguracionSistema.Show()
    End Sub

    Private Sub btnDirectorio_Click(sender As Object, e As EventArgs) Handles btnDirectorio.Click
        frmDirectorio.MdiParent = Me
        frmDirectorio.Show()
    End Sub

    Private Sub btnTalvebexExpress_Click(sender As Object, e As EventArgs) Handles btnTalvebexExpress.Click
        frmCorreoTalvebex.MdiParent = Me
        frmCorreoTalvebex.Show()
    End Sub

    Private Sub btnNuevoRecibo_Click(sender As Object, e As EventArgs) Handles btnNuevoRecibo.Click
        frmNomina.MdiParent = Me
        ' Set before Show, as the invoice buttons do: a branch loaded by Load reads it for its folio.
        frmNomina.cboTipoComprobante.SelectedIndex = 0
        frmNomina.Show()
    End Sub

    Private Sub btnAgregarConcepto_Click(sender As Object, e As EventArgs) Handles btnAgregarConcepto.Click
        ' Tabs 2 to 5 enable this button. As Enter on the tab's last field, it checks the tab's
        ' fields, adds the row with that tab's agregar* and clears the fields.
        Dim lleno As Boolean
        Dim campos() As Control
        Dim agregar As Action
        With frmNomina
            ' Tabs without a Case leave lleno False, so the error message shows and agregar, never
            ' set, is not called.
            Select Case .tabFacturacion.SelectedIndex
                Case 2
                    ' On tab 2 an exempt amount alone is enough, or else a taxed amount together
                    ' with a description. For example exempt "100" with the rest empty passes.
                    lleno = .txtImporteExento.Text <> "" Or (.txtImporteGravado.Text <> "" And .cboDescripcion.Text <> "")
                    campos = {.txtClavePropia, .cboDescripcion, .txtTipo, .txtImporteGravado, .txtImporteExento}
                    agregar = AddressOf .agregarConcepto
                Case 3
                    lleno = .txtImporteGravadoDeducciones.Text <> "" And .cboDescripcionDeducciones.Text <> ""
                    campos = {.txtClavePropiaDeducciones, .cboDescripcionDeducciones, .txtTipoDeducciones, .txtImporteGravadoDeducciones}
                    agregar = AddressOf .agregarDeduccion
                Case 4
                    lleno = .txtImporteDescuento.Text <> "" Or (.txtDiasIncapacidad.Text <> "" And .cboIncapacidades.Text <> "")
                    campos = {.cboIncapacidades, .txtTipoIncapacidad, .txtDiasIncapacidad, .txtImporteDescuento}
                    agregar = AddressOf .agregarIncapacidad
                Case 5
                    lleno = .txtImporteHorasExtras.Text <> "" Or (.txtNumeroHorasExtras.Text <> "" And .cboHorasExtras.Text <> "")
                    campos = {.cboHorasExtras, .txtNumeroHorasExtras, .txtNumeroDiasExtras, .txtImporteHorasExtras}
                    agregar = AddressOf .agregarHorasExtras
            End Select
            If lleno Then
                agregar()
                ' The tab's fields are cleared only after its agregar* runs.
                For Each campo In campos
                    campo.Text = String.Empty
                Next
            Else
                MsgBox("Llena los campo", vbCritical, "Error")
            End If
        End With
    End Sub

    Private Sub btnVizualizarRecibo_Click(sender As Object, e As EventArgs) Handles btnVizualizarRecibo.Click
        ' Same checks as the invoice preview, but against the payroll form, and reported as a
        ' missing employee instead of a client.
        If frmNomina.cboNombre.Text = String.Empty Then
            MsgBox("Selecciona un Emisor", vbInformation, "Aviso")
        ElseIf frmNomina.cboNombreReceptor.Text = String.Empty Then
            MsgBox("Selecciona un Empleado", vbInformation, "Aviso")
        ElseIf frmNomina.dgvConceptos.RowCount = 0 Then
            MsgBox("Agrega un Concepto", vbInformation, "Aviso")
        Else
            asignar_valores_Nomina()
            frmNomina.generarVistaPrevia()
        End If
    End Sub

    Private Sub btnGenerarRecibo_Click(sender As Object, e As EventArgs) Handles btnGenerarRecibo.Click
        If timbresAsignados = 0 Then
            MsgBox("No cuentas con timbres asignados, favor de aquirir mas", vbInformation, "Aviso")
        Else
            If frmNomina.cboNombre.Text = String.Empty Then
                MsgBox("Selecciona un Emisor", vbInformation, "Aviso")
            ElseIf frmNomina.cboNombreReceptor.Text = String.Empty Then
                MsgBox("Selecciona un Empleado", vbInformation, "Aviso")
            ElseIf frmNomina.dgvConceptos.RowCount = 0 Then
                MsgBox("Agrega una percepcion", vbInformation, "Aviso")
            Else

                ' Reset before stamping so the email form opens only if generarReciboTmbrado
                ' raises no error in this run.
                bolError = False 'VARIABLE DE ERROR

                asignar_valores_Nomina()
                frmNomina.generarReciboTmbrado()
                If bolError = False Then
                    frmEmail.MdiParent = Me
                    frmEmail.Show()
                End If
            End If
        End If
    End Sub

    Private Sub btnEmpleado_Click(sender As Object, e As EventArgs) Handles btnEmpleado.Click
        frmEmpleados.MdiParent = Me
        frmEmpleados.Show()
    End Sub

    Private Sub btnPuntoVenta_Click(sender As Object, e As EventArgs) Handles btnPuntoVenta.Click
        frmPuntoVenta.MdiParent = Me
        frmPuntoVenta.Show()
    End Sub

    Private Sub btnFacturarNota_Click(sender As Object, e As EventArgs) Handles btnFacturarNota.Click
        frmFacturacion.MdiParent = Me
        frmFacturacion.cboTipoComprobante.SelectedIndex = 1
        frmFacturacion.Show()
        ' ShowDialog blocks until the note picker closes, and only then does the invoice form
        ' switch to tab index 2.
        frmFacturarNota.ShowDialog()
        frmFacturacion.tabFacturacion.SelectedIndex = 2
    End Sub

    Private Sub btnCalculadoraIsr_Click(sender As Object, e As EventArgs) Handles btnCalculadoraIsr.Click
        frmCalculadoraIsr.MdiParent = Me
        frmCalculadoraIsr.Show()
    End Sub
End Class
