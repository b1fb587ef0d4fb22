' Runs a multi-tab invoicing wizard hosted in frmMdi: it loads issuers and customers from MySQL,
' collects concept lines into dgvConceptos, and hands off to shared routines that write the draft,
' preview or stamped XML. The tab handler decides which frmMdi ribbon buttons are enabled, so the
' MDI commands follow the wizard's current step. Much of the state is shared through globals
' rather than parameters. Flags such as bolcargar, bolCargarClientes, bolBorrador and bolCalcular
' coordinate the event handlers. The v* fields and file-path globals carry data between
' nombrarComprobante, the generation routines and the e-mail and history steps.
Imports MySql.Data.MySqlClient
Imports System.IO
Imports System.Net.Mail

Partial Public Class frmFacturacion
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnAgregar As System.Windows.Forms.Button

#Region "Botones"

    ''' <summary>
    ''' Runs each time the wizard changes tab. It closes the animation form first, so at most one
    ''' copy shows, then reopens it only for tabs 2 and 4.
    ''' </summary>
    Private Sub tabFacturacion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tabFacturacion.SelectedIndexChanged

        frmAnimacion.Close()
        ' Tab 4 is the last step: only preview, generate and draft are enabled there. The four
        ' ActivatePreviousTab calls walk the frmMdi ribbon back toward its first tab.
        If tabFacturacion.SelectedIndex = 4 Then

            frmMdi.btnVizualizar.Enabled = True
            frmMdi.btnGenerar.Enabled = True
            frmMdi.btnBorrador.Enabled = True
            frmMdi.btnAgregarItem.Enabled = False
            frmMdi.btnAgregar.Enabled = False

            frmMdi.rbnMdi.ActivatePreviousTab()
            frmMdi.rbnMdi.ActivatePreviousTab()
            frmMdi.rbnMdi.ActivatePreviousTab()
            frmMdi.rbnMdi.ActivatePreviousTab()
            ' The shared position globals are set before Show, so the animation form opens already
            ' placed over the active tab.
            posXanimacion = 250
            posYanimacion = 50
            frmAnimacion.Show(frmMdi)

        ElseIf tabFacturacion.SelectedIndex = 2 Then
            frmMdi.btnAgregarItem.Enabled = True
            frmMdi.btnVizualizar.Enabled = False
            frmMdi.btnBorrador.Enabled = False
            frmMdi.btnGenerar.Enabled = False
            frmMdi.btnAgregar.Enabled = False

            frmMdi.rbnMdi.ActivatePreviousTab()
            frmMdi.rbnMdi.ActivatePreviousTab()
            frmMdi.rbnMdi.ActivatePreviousTab()
            frmMdi.rbnMdi.ActivatePreviousTab()
            posXanimacion = 115
            posYanimacion = 50
            frmAnimacion.Show(frmMdi)
            txtCantidad.Focus()

        ElseIf tabFacturacion.SelectedIndex = 3 Then
            frmMdi.btnAgregarItem.Enabled = False
            frmMdi.btnVizualizar.Enabled = False
            frmMdi.btnBorrador.Enabled = False
            frmMdi.btnGenerar.Enabled = False
            frmMdi.btnAgregar.Enabled = True

            frmMdi.rbnMdi.ActivatePreviousTab()
            frmMdi.rbnMdi.ActivatePreviousTab()
            frmMdi.rbnMdi.ActivatePreviousTab()
            frmMdi.rbnMdi.ActivatePreviousTab()

            frmMdi.rbnMdi.ActivateNextTab()
        ElseIf tabFacturacion.SelectedIndex = 1 Then
            frmMdi.btnVizualizar.Enabled = False
            frmMdi.btnGenerar.Enabled = False
            frmMdi.btnAgregarItem.Enabled = False
            frmMdi.btnBorrador.Enabled = False
            frmMdi.btnAgregar.Enabled = False
            ' bolCargarClientes is raised by cboNombre_SelectedIndexChanged. The customer list is
            ' therefore reloaded and the customer fields are blanked once per issuer change, not
            ' on every visit to this tab.
            If bolCargarClientes Then
                cargar_receptores()
                ' Setting SelectedIndex to -1 makes cboNombreReceptor_SelectedIndexChanged exit
                ' early, so clearing the list doesn't load a customer.
                cboNombreReceptor.SelectedIndex = -1
                txtRfcReceptor.Text = String.Empty
                txtCalleReceptor.Text = String.Empty
                txtColoniaReceptor.Text = String.Empty
                txtCpReceptor.Text = String.Empty
                txtEstadoReceptor.Text = String.Empty
                txtLocalidadReceptor.Text = String.Empty
                txtMunicipioReceptor.Text = String.Empty
                txtNoExtReceptor.Text = String.Empty
                txtPaisReceptor.Text = String.Empty
                txtDescuento.Text = String.Empty
                txtFamilia.Text = String.Empty
                cboNombreReceptor.Text = String.Empty
                bolCargarClientes = False
            End If
            frmMdi.rbnMdi.ActivatePreviousTab()
            frmMdi.rbnMdi.ActivatePreviousTab()
            frmMdi.rbnMdi.ActivatePreviousTab()
            frmMdi.rbnMdi.ActivatePreviousTab()

        ElseIf tabFacturacion.SelectedIndex = 0 Then
            frmMdi.btnVizualizar.Enabled = False
            frmMdi.btnGenerar.Enabled = False
            frmMdi.btnAgregarItem.Enabled = False
            frmMdi.btnBorrador.Enabled = False
            frmMdi.btnAgregar.Enabled = False

            frmMdi.rbnMdi.ActivatePreviousTab()
            frmMdi.rbnMdi.ActivatePreviousTab()
            frmMdi.rbnMdi.ActivatePreviousTab()
            frmMdi.rbnMdi.ActivatePreviousTab()

        End If
    End Sub

    ''' <summary>
    ''' Resets the frmMdi buttons this form enabled and clears bolCalcular, so the MDI doesn't offer
    ''' wizard commands once the form is gone.
    ''' </summary>
    Private Sub frmFacturacion_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        frmMdi.btnVizualizar.Enabled = False
        frmMdi.btnAgregarItem.Enabled = False
        frmMdi.btnGenerar.Enabled = False
        frmMdi.btnBorrador.Enabled = False
        frmMdi.btnAbrirBorrador.Enabled = False
        bolCalcular = False
    End Sub

    ''' <summary>
    ''' Adds one concept row built from the entry fields and recomputes the subtotal from every row
    ''' in the grid. It is called from txtPrecioUnitario_KeyDown after all four fields have been
    ''' checked as non-empty.
    ''' </summary>
    Public Sub agregarConcepto()

        Dim precio As Decimal
        Dim importe As Decimal

        precio = CType(txtPrecioUnitario.Text.ToString, System.Decimal)

        ' The amount is quantity × unit price. For example, 2 × 15.50 gives 31.00, stored in cell
        ' 4 as currency text.
        importe = CDec(txtCantidad.Text) * CDec(txtPrecioUnitario.Text)
        dgvConceptos.Rows.Add(txtCantidad.Text, cboUnidad.Text, (txtSku.Text & " " & cboDescripcion.Text), precio.ToString("C"), importe.ToString("C"))
        txtCantidad.Focus()
        ' The sum starts at zero and covers all rows, not just the new one. Cell 4 holds
        ' currency-formatted text that is converted back to Decimal implicitly when it is added.
        Dim sumatoria As Decimal
        For Each DGVR As DataGridViewRow In dgvConceptos.Rows
            sumatoria += DGVR.Cells(4).Value
        Next
        txtSubTotal.Text = sumatoria
        ' Taxes, withholdings and discounts are reset to "0" and bolCalcular is raised, marking
        ' the totals as needing a recalculation.
        txtImpuestos.Text = "0"
        txtRetenciones.Text = "0"
        txtDescuentos.Text = "0"
        bolCalcular = True
        Exit Sub

    End Sub

    Public Sub agregarComplemento()
        ' Copies only row 0 of arrayDatosComplemento, seven columns, into a new grid row.
        ' contComplementos counts the rows added this way.
        dgvComplementos.Rows.Add(arrayDatosComplemento(0, 0), arrayDatosComplemento(0, 1), arrayDatosComplemento(0, 2), arrayDatosComplemento(0, 3), arrayDatosComplemento(0, 4), arrayDatosComplemento(0, 5), arrayDatosComplemento(0, 6))
        contComplementos += 1
    End Sub

    ''' <summary>
    ''' Enter acts as Tab, moving focus to the next field. Handled = True suppresses the default
    ''' Enter handling. The KeyDown handlers below it repeat the same pattern for their own
    ''' controls.
    ''' </summary>
    Private Sub txtCantidad_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCantidad.KeyDown
        If e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.Send("{TAB}")
            e.Handled = True
        Else

        End If
    End Sub

    Private Sub cboUnidad_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboUnidad.KeyDown
        If e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.Send("{TAB}")
            e.Handled = True
        Else

        End If
    End Sub

    Private Sub cboFormaPago_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboFormaPago.KeyDown
        If e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.Send("{TAB}")
            e.Handled = True
        Else

        End If
    End Sub

    Private Sub cboMetodoPago_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMetodoPago.KeyDown
        If e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.Send("{TAB}")
            e.Handled = True
        Else

        End If
    End Sub

    Private Sub txtNoCuenta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNoCuenta.KeyDown
        If e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.Send("{TAB}")
            e.Handled = True
        Else

        End If
    End Sub

    Private Sub txtDescuento_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDescuento.KeyDown
        If e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.Send("{TAB}")
            e.Handled = True
        Else

        End If
    End Sub

    Private Sub cboMotivoDescuento_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMotivoDescuento.KeyDown
        If e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.Send("{TAB}")
            e.Handled = True
        Else

        End If
    End Sub

    Private Sub cboMoneda_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMoneda.KeyDown
        If e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.Send("{TAB}")
            e.Handled = True
        Else

        End If
    End Sub

    Private Sub cboTipoCambio_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboTipoCambio.KeyDown
        If e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.Send("{TAB}")
            e.Handled = True
        Else

        End If
    End Sub

    ''' <summary>
    ''' Enter on the price is the last step of a concept line. The line is only added when quantity,
    ''' unit, description and price are all filled in. After that the fields are cleared and focus
    ''' returns to quantity for the next line.
    ''' </summary>
    Private Sub txtPrecioUnitario_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPrecioUnitario.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtPrecioUnitario.Text <> "" And txtCantidad.Text <> "" And cboUnidad.Text <> "" And cboDescripcion.Text <> "" Then
                agregarConcepto()
                txtCantidad.Text = String.Empty
                cboUnidad.Text = String.Empty
                cboDescripcion.Text = String.Empty
                txtPrecioUnitario.Text = String.Empty
                txtCantidad.Focus()
            Else
                MsgBox("Llena todos los campo", MsgBoxStyle.Critical, "Error")

            End If
        Else
        End If
    End Sub

    ''' <summary>
    ''' Only digits, '.', '-' and backspace (Chr(8)) get through. Replacing KeyChar with Chr(0)
    ''' drops the key, so "12.5" can be typed but a letter is ignored.
    ''' </summary>
    Private Sub txtPrecioUnitario_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPrecioUnitario.KeyPress
        If InStr(1, "0123456789.-" & Chr(8), e.KeyChar) = 0 Then
            e.KeyChar = Chr(0)
        End If
    End Sub

    Private Sub txtCantidad_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCantidad.KeyPress
        ' Quantity accepts digits, '.' and backspace but not '-'.
        If InStr(1, "0123456789." & Chr(8), e.KeyChar) = 0 Then
            e.KeyChar = Chr(0)
        End If
    End Sub

    Private Sub txtDescuento_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDescuento.KeyPress
        ' The discount accepts whole digits and backspace only.
        If InStr(1, "0123456789" & Chr(8), e.KeyChar) = 0 Then
            e.KeyChar = Chr(0)
        End If
    End Sub

#End Region

    ''' <summary>
    ''' The due date is recomputed from today on every edit, so repeated typing doesn't keep adding
    ''' days. For example, "30" gives today plus 30 days, and an empty box leaves the date at today.
    ''' </summary>
    Private Sub txtDiasCredito_TextChanged(sender As Object, e As EventArgs) Handles txtDiasCredito.TextChanged
        dtFechaVencimiento.Value = Today()
        If txtDiasCredito.Text <> "" Then
            dtFechaVencimiento.Value = dtFechaVencimiento.Value.Add(TimeSpan.FromDays(txtDiasCredito.Text))
        End If
    End Sub


    ''' <summary>
    ''' Rebuilds the wizard from a draft written by generarBorrador. An XmlDocument supplies the
    ''' concept count and the cfdi:Comprobante settings, and a separate XmlTextReader streams the
    ''' cfdi:Concepto attributes into arrayContenedor.
    ''' </summary>
    Public Sub extraerXml_Borrador(ByVal path As String)

        Dim my_new_xml_document As System.Xml.XmlDocument
        Dim my_root_node As System.Xml.XmlNode
        Dim my_new_node As System.Xml.XmlNode
        Dim MyXmlTextReader As New System.Xml.XmlTextReader(path)
        my_new_xml_document = New System.Xml.XmlDocument()
        my_new_xml_document.Load(path)
        ' filasConceptos is the highest row index, one less than the number of concepts. With 3
        ' concepts the rows are 0 to 2.
        Dim filasConceptos As Integer = my_new_xml_document.GetElementsByTagName("cfdi:Concepto").Count - 1
        ReDim arrayContenedor(filasConceptos, 0)

        ' i (row), j (column) and count aren't declared in this method. count starts at 1 so that
        ' columns are added while the first concept is read.
        i = 0
        j = 0
        count = 1
        While (MyXmlTextReader.Read())
            Select Case MyXmlTextReader.NodeType

                Case System.Xml.XmlNodeType.Element
                    If MyXmlTextReader.Name = "cfdi:Concepto" Then
                        If MyXmlTextReader.HasAttributes Then
                            While MyXmlTextReader.MoveToNextAttribute()
                                If count >= 1 Then
                                    ' ReDim Preserve may only resize the last dimension, so rows
                                    ' are sized once to the draft's concept count. Only
                                    ' the columns grow, one per attribute of the first concept.
                                    ReDim Preserve arrayContenedor(filasConceptos, count - 1)
                                    ReDim Preserve arrayNombres(count - 1)
                                    count = count + 1
                                End If
                                ' Column j follows attribute order within the element. The reads
                                ' below use column 0 as quantity, 1 as unit, 3 as description and
                                ' 4 as unit price.
                                arrayContenedor(i, j) = MyXmlTextReader.Value
                                arrayNombres(j) = MyXmlTextReader.Name
                                j = j + 1
                            End While
                        End If
                        ' After the first concept, count stays 0, so later concepts fill the
                        ' columns already sized without resizing again.
                        count = 0
                        i = i + 1
                        j = 0
                    End If
                Case System.Xml.XmlNodeType.Text
                Case System.Xml.XmlNodeType.EndElement
                    If MyXmlTextReader.Name = "cfdi:Concepto" Then

                    End If
            End Select
        End While
        MyXmlTextReader.Close()


        Dim sumatoria As Decimal
        items = 0

        Dim cantidad As Decimal
        Dim valorUnitario As Decimal

        ' i now equals the number of concepts read, so rows 0 to i-1 are added to the grid.
        While items <= i - 1
            valorUnitario = CDec(arrayContenedor(items, 4))
            ' cantidad holds the line amount, quantity × unit price. For example, 3 × 10 gives 30,
            ' shown in the Importe column.
            cantidad = CDec(arrayContenedor(items, 0)) * CDec(arrayContenedor(items, 4))
            dgvConceptos.Rows.Add(arrayContenedor(items, 0), arrayContenedor(items, 1), arrayContenedor(items, 3), valorUnitario.ToString("C"), cantidad.ToString("C"))
            items += 1
        End While

        ' The subtotal is summed over the whole grid, so any rows already present before the draft
        ' loaded are included.
        For Each DGVR As DataGridViewRow In dgvConceptos.Rows
            sumatoria += DGVR.Cells(4).Value
        Next
        txtSubTotal.Text = sumatoria
        txtImpuestos.Text = "0"
        txtRetenciones.Text = "0"

        bolCalcular = True
        cboTipoComprobante.Text = my_new_xml_document.Item("cfdi:Comprobante").Attributes("tipoDeComprobante").Value
        cboFormaPago.Text = my_new_xml_document.Item("cfdi:Comprobante").Attributes("formaDePago").Value
        ' metodoDePago is stored 1-based and the combo is 0-based. The Mid call keeps the whole
        ' value, which is converted to a number, so "3" selects index 2.
        cboMetodoPago.SelectedIndex = Mid(my_new_xml_document.Item("cfdi:Comprobante").Attributes("metodoDePago").Value, 1, my_new_xml_document.Item("cfdi:Comprobante").Attributes("metodoDePago").Value.Length) - 1
        txtNoCuenta.Text = my_new_xml_document.Item("cfdi:Comprobante").Attributes("cuenta").Value
        txtDescuento.Text = my_new_xml_document.Item("cfdi:Comprobante").Attributes("descuento").Value
        cboMotivoDescuento.Text = my_new_xml_document.Item("cfdi:Comprobante").Attributes("motivoDescuento").Value
        cboMoneda.Text = my_new_xml_document.Item("cfdi:Comprobante").Attributes("Moneda").Value
        cboTipoCambio.Text = my_new_xml_document.Item("cfdi:Comprobante").Attributes("TipoCambio").Value
        txtIvaPorsentaje.Text = my_new_xml_document.Item("cfdi:Comprobante").Attributes("iva").Value
        ' An ieps value of "0" means no IEPS. Any other value both checks the box and becomes the
        ' percentage.
        If my_new_xml_document.Item("cfdi:Comprobante").Attributes("ieps").Value <> "0" Then
            chkIeps.Checked = True
            txtIepsPorsentaje.Text = my_new_xml_document.Item("cfdi:Comprobante").Attributes("ieps").Value
        Else
            chkIeps.Checked = False
        End If

        ' The *Estate attributes are "1" when the matching withholding is on.
        If my_new_xml_document.Item("cfdi:Comprobante").Attributes("ivaRetenidoEstate").Value = "1" Then
            chkIvaRetenido.Checked = True
            cboIvaRetenido.Text = my_new_xml_document.Item("cfdi:Comprobante").Attributes("ivaRetenido").Value
        End If

        If my_new_xml_document.Item("cfdi:Comprobante").Attributes("isrRetenidoEstate").Value = "1" Then
            chkIsrRetenido.Checked = True
        Else
            chkIsrRetenido.Checked = False
        End If

        txtDiasCredito.Text = my_new_xml_document.Item("cfdi:Comprobante").Attributes("credito").Value
        txtComentario.Text = my_new_xml_document.Item("cfdi:Comprobante").Attributes("comentario").Value
        ' Both names are blanked first so that assigning the draft's values always counts as a
        ' change.
        cboNombre.Text = ""
        cboNombreReceptor.Text = ""
        ' bolcargar makes cboNombre_SelectedIndexChanged exit early while the draft's issuer and
        ' customer are assigned.
        bolcargar = True
        cboNombre.Text = my_new_xml_document.Item("cfdi:Comprobante").Attributes("emisor").Value
        cboNombreReceptor.Text = my_new_xml_document.Item("cfdi:Comprobante").Attributes("receptor").Value
        bolcargar = False
        ' The issuer's loaders ask for the customer list to be reloaded, which would clear the
        ' draft's customer on its tab.
        bolCargarClientes = False
        my_new_xml_document = Nothing
        my_new_node = Nothing
        MyXmlTextReader = Nothing
        my_root_node = Nothing

        ' The window title follows the voucher type: index 0 is a credit note and index 1 an
        ' invoice.
        If cboTipoComprobante.SelectedIndex = 0 Then
            Me.Text = "Nota de Credito"
        ElseIf cboTipoComprobante.SelectedIndex = 1 Then
            Me.Text = "Factura"
        End If

    End Sub
    ''' <summary>
    ''' Opens the wizard ready to use: issuers, terminal rules, the concept grid's columns, the
    ''' products and the usual payment defaults.
    ''' </summary>
    Private Sub frmFacturacion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The issuer list must be bound before the terminal rules assign strEmisorUsuario to
        ' cboNombre.
        cargar_emisores()
        ' Same terminal rules as frmNomina_Load: CENTRAL fixes the issuer and the matrix, SUCURSAL
        ' the branch, GENERAL lets the user choose.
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
            chkMatriz.Enabled = True
            chkMatriz.Checked = True
            chkSucursal.Enabled = True
            chkSucursal.Checked = False
            cboExpedicionSucursal.Enabled = False
        End If
        ' The grid is read by position: 0 quantity, 1 unit, 2 description, 3 unit price, 4 amount.
        dgvConceptos.Columns.Add("Cantidad", "Cantidad")
        dgvConceptos.Columns.Add("Unidad", "Unidad")
        dgvConceptos.Columns.Add("Descripcion", "Descripción")
        dgvConceptos.Columns.Add("PUnitario", "P. Unitario")
        dgvConceptos.Columns.Add("Importe", "Importe")
        ' Products are loaded only after the grid columns exist.
        cargar_productos()
        ' Index 100 is "MXN Peso mexicano".
        cboMoneda.SelectedIndex = 100
        cboFormaPago.SelectedIndex = 0
        cboMetodoPago.SelectedIndex = 0
        cboTipoCambio.SelectedIndex = 0
        ' The ISR withholding rate is 10 when the box is checked and 0 otherwise.
        IsrRetencionPorsentaje = If(chkIsrRetenido.Checked, 10, 0)
        txtDescuento.Text = "0"
        chkComplemento.Enabled = True
        ' Opening a draft is enabled only while this form is loaded. The Disposed handler disables
        ' it again.
        frmMdi.btnAbrirBorrador.Enabled = True
    End Sub

    ''' <summary>
    ''' Fills cboNombre from the distinct EMISORES.EMPRESA values. The first column's caption
    ''' becomes the DisplayMember.
    ''' </summary>
    Private Sub cargar_emisores()
        Dim cnn As New MySqlConnection
        Dim da As New MySqlDataAdapter
        Dim ds As New DataSet
        Try
            cnn.ConnectionString = strconexion
            cnn.Open()
            da.SelectCommand = New MySqlCommand("SELECT DISTINCT EMPRESA FROM EMISORES ORDER BY EMPRESA asc", cnn)
            da.Fill(ds)
            cboNombre.DisplayMember = ds.Tables(0).Columns(0).Caption.ToString()
            cboNombre.DataSource = ds.Tables(0)
        Catch ex As Exception
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            ' The connection is closed only if Open succeeded, so a failed connection ends at the
            ' error box without a second exception.
            If cnn.State = ConnectionState.Open Then cnn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Customers of the chosen issuer (CUENTAS.EMISOR holds the issuer's EMPRESA).
    ''' </summary>
    Private Sub cargar_receptores()
        Dim cnn As New MySqlConnection
        Dim da As New MySqlDataAdapter
        Dim ds As New DataSet
        Try
            cnn.ConnectionString = strconexion
            cnn.Open()
            da.SelectCommand = New MySqlCommand("SELECT DISTINCT NOMBRE FROM CUENTAS WHERE EMISOR = @emisor ORDER BY NOMBRE asc", cnn)
            ' The issuer filter is read from cboNombre.Text, so the list reflects whichever issuer
            ' is selected when tab 1 triggers the reload.
            da.SelectCommand.Parameters.AddWithValue("@emisor", cboNombre.Text)
            da.Fill(ds)
            cboNombreReceptor.DisplayMember = ds.Tables(0).Columns(0).Caption.ToString()
            cboNombreReceptor.DataSource = ds.Tables(0)
        Catch ex As Exception
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            If cnn.State = ConnectionState.Open Then cnn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Raising bolCargarClientes defers the customer reload to the next visit to tab 1.
    ''' cargarEmisor then loads the newly chosen issuer.
    ''' </summary>
    Private Sub cboNombre_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboNombre.SelectedIndexChanged
        ' While a draft loads, cboNombre_TextChanged loads the issuer and the draft's customer stays.
        If cboNombre.SelectedIndex = -1 Or bolcargar Then Exit Sub
        bolCargarClientes = True
        cargarEmisor()
    End Sub

    Private Sub cboNombreReceptor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboNombreReceptor.SelectedIndexChanged
        ' Index -1 occurs when the list is cleared or rebound, and no customer is loaded then.
        If cboNombreReceptor.SelectedIndex = -1 Then Exit Sub
        ' The customer's details are loaded first, then cargarPersonas runs.
        cargarReceptor()
        cargarPersonas()
    End Sub

    ''' <summary>
    ''' Names the document after its serie and folio, FACTURA_ for an invoice and NC_ for a credit
    ''' note, and sets the globals that the PDF, history and e-mail steps read.
    ''' </summary>
    Private Sub nombrarComprobante()
        ' For example, type "egreso" with serie "A" and folio 15 gives "NC_A15.xml", and factura
        ' becomes "NC_A15". Any other type gives "FACTURA_A15.xml".
        If vTipoComprobanteGenerado = "egreso" Then
            Archivo_XML = "NC_" & vSerieEmisor & vFolio & ".xml"
        Else
            Archivo_XML = "FACTURA_" & vSerieEmisor & vFolio & ".xml"
        End If
        factura = Archivo_XML.Replace(".xml", "")
        rfc = vRfcEmisor
        cliente = vEmpresaReceptor
        estado = "ACTIVA"
        ' Directorio_Guardado is built from the global str. The stamped-file path in
        ' generarFacturaTimbrada is built under it.
        Directorio_Guardado = str.Trim & "\TALVEBEX\facturacion\"
        bolBorrador = False
    End Sub

    Public Sub generarVistaPrevia()
        ' Naming has to come first because GenereArchivos reads the globals it sets.
        nombrarComprobante()
        GenereArchivos()
        MsgBox("PDF generado correctamente", MsgBoxStyle.Information, "Aviso")
    End Sub

    Public Sub generarFacturaTimbrada()
        nombrarComprobante()
        ' archivo_error takes the form <Directorio_Guardado><issuer RFC>\<factura>\<Archivo_XML>,
        ' so it depends on nombrarComprobante having run just before.
        archivo_error = Directorio_Guardado & vRfcEmisor.Trim & "\" & factura & "\" & Archivo_XML
        ' RutaFact sets Rutafactura, and the folder is created before the process log and the
        ' stamped files are written.
        RutaFact()
        IO.Directory.CreateDirectory(Rutafactura)
        ' The process log is created first. Each agregar_proceso call then records the current
        ' strProceso, so each value must be set before its call.
        generarArchivo_procesos()
        strProceso = "Fecha: " & Now
        agregar_proceso()
        strProceso = "Ruta del XML: " & archivo_error
        agregar_proceso()
        strProceso = "Emisor: " & vRfcEmisor
        agregar_proceso()
        strProceso = "Receptor: " & vRfcReceptor
        agregar_proceso()
        GenereArchivosTimbrados()
        ' The success message is skipped when GenereArchivosTimbrados leaves bolError set.
        If bolError = False Then
            MsgBox("CFDI generado correctamente", MsgBoxStyle.Information, "Aviso")
        End If
    End Sub

    ''' <summary>
    ''' Saves the wizard as a draft under TALVEBEX\Borradores in the layout extraerXml_Borrador reads
    ''' back: the form settings on cfdi:Comprobante and one cfdi:Concepto per grid row.
    ''' </summary>
    Public Sub generarBorrador()
        Rutafactura = str.Trim & "\TALVEBEX\Borradores"
        ' The name combines the customer and a ddMMyyyy_HHmmss timestamp, so drafts saved in
        ' different seconds don't overwrite each other.
        Archivo_XML = "Borrador_" & cboNombreReceptor.Text & "_" & Format(Now, "ddMMyyyy_HHmmss") & ".xml"
        IO.Directory.CreateDirectory(Rutafactura)
        ' bolBorrador is raised only for the duration of this save and lowered again afterwards.
        bolBorrador = True
        CreaComprobante()
        ' The document is saved once with only the comprobante node, then saved again after the
        ' concepts are appended.
        m_xmlDOM.Save(Rutafactura & "\" & Archivo_XML)
        vSubTotal = 0
        For Each fila As DataGridViewRow In dgvConceptos.Rows
            ' Arguments are quantity, description, 1-based line number, unit and unit price. Cell
            ' 3 holds currency text, which is converted back with CDec.
            AgraegaDatosConceptos(fila.Cells(0).Value, fila.Cells(2).Value, fila.Index + 1, fila.Cells(1).Value, CDec(fila.Cells(3).Value))
        Next
        m_xmlDOM.Save(Rutafactura & "\" & Archivo_XML)
        bolBorrador = False
        MsgBox("Borrador guardado: " & Archivo_XML, MsgBoxStyle.Information, "Aviso")
    End Sub

    ''' <summary>
    ''' Fills the customer fields from the first CUENTAS row whose NOMBRE matches the selected
    ''' customer. If there is no match, the fields keep their values.
    ''' </summary>
    Private Sub cargarReceptor()
        Dim conconceptos As New MySqlConnection
        Dim comconceptos As New MySqlCommand
        Dim dacconceptos As New MySqlDataAdapter
        Dim dtconceptos As New DataTable
        Dim dsconceptos As New DataSet
        Dim cuenta As String = cboNombreReceptor.Text.ToString
        Try
            conconceptos.ConnectionString = strconexion
            conconceptos.Open()
            Dim selectSQL As String = "SELECT * FROM CUENTAS WHERE NOMBRE = @nombre"
            dacconceptos.SelectCommand = New MySqlCommand(selectSQL, conconceptos)
            dacconceptos.SelectCommand.Parameters.AddWithValue("@nombre", cuenta)
            dacconceptos.Fill(dsconceptos, "CUENTAS")

            If dsconceptos.Tables("CUENTAS").DefaultView.Count > 0 Then
                txtRfcReceptor.Text = dsconceptos.Tables("CUENTAS").Rows(0).Item("RFC").ToString.Trim
                txtCpReceptor.Text = dsconceptos.Tables("CUENTAS").Rows(0).Item("CP").ToString.Trim
                txtCalleReceptor.Text = dsconceptos.Tables("CUENTAS").Rows(0).Item("CALLE").ToString.Trim
                txtColoniaReceptor.Text = dsconceptos.Tables("CUENTAS").Rows(0).Item("COLONIA").ToString.Trim
                txtEstadoReceptor.Text = dsconceptos.Tables("CUENTAS").Rows(0).Item("ESTADO").ToString.Trim
                txtLocalidadReceptor.Text = dsconceptos.Tables("CUENTAS").Rows(0).Item("LOCALIDAD").ToString.Trim
                txtMunicipioReceptor.Text = dsconceptos.Tables("CUENTAS").Rows(0).Item("MUNICIPIO").ToString.Trim
                txtNoExtReceptor.Text = dsconceptos.Tables("CUENTAS").Rows(0).Item("NOEXT").ToString.Trim
                txtPaisReceptor.Text = dsconceptos.Tables("CUENTAS").Rows(0).Item("PAIS").ToString.Trim
                ' email1 and email2 are globals, so the customer's addresses stay available after
                ' this method returns.
                email1 = dsconceptos.Tables("CUENTAS").Rows(0).Item("EMAIL1").ToString.Trim
                email2 = dsconceptos.Tables("CUENTAS").Rows(0).Item("EMAIL2").ToString.Trim
                txtFamilia.Text = dsconceptos.Tables("CUENTAS").Rows(0).Item("FAMILIA").ToString.Trim
                ' The customer's stored discount replaces the "0" set when the form loads.
                txtDescuento.Text = dsconceptos.Tables("CUENTAS").Rows(0).Item("DESCUENTO").ToString.Trim
            End If

        Catch ex As Exception
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")

        Finally
            If conconceptos.State = ConnectionState.Open Then
                conconceptos.Close()
            End If
        End Try
    End Sub
End Class
