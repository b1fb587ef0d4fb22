' Builds the optional complements of the shared comprobante2 invoice object: an INE complement and
' a payroll (nómina) complement. Controles_Ine lays out seven label/input rows on frmFacturacion's
' panel, naming each input after its index, "0" to "6". validar_Complemento and validar_ine then
' use those names to enable and clear the inputs as the process or committee combo changes.
' complemento_ine turns arrayDatosComplemento and the filled rows of dgvComplementos into an INE
' element. complemento_nomina turns frmNomina's fields and grids and the totals kept in modNomina
' into a Nomina element. Each builder replaces comprobante2.Complemento with a one-element array,
' so only the complement built last is kept.
Imports System.Deployment.Application
Imports System.Xml.Serialization
Imports System.Xml
Module modComplementos
    ''' <summary>
    ''' Shared value grid. Row 0 holds the version at column 0 and the start-up text of the inputs.
    ''' Row 1, columns 1 to 3, holds the process, committee and accounting id. Rows n+1, columns 4
    ''' to 6, hold the entity, ambit and accounting id of the nth filled grid row, so entity rows
    ''' run from 1 to 12.
    ''' </summary>
    Public arrayDatosComplemento(12, 12) As String
    ''' <summary>
    ''' Captions for the seven rows, indexed by the same number that becomes each input's Name.
    ''' </summary>
    Public arrayControles(6) As String
    ''' <summary>
    ''' Loop counter for Controles_Ine that doubles as the Name given to each input; after a layout
    ''' it is left at 7.
    ''' </summary>
    Public iControl As Integer = 0
    ''' <summary>
    ''' Y coordinate of the next row: it starts at 15 and grows by 25, so the rows land at 15, 40,
    ''' 65 and on to 165.
    ''' </summary>
    Public posControl As Integer = 15
    Public contComplementos As Integer = 1

    ''' <summary>
    ''' Rebuilds the INE input panel from scratch. Row i puts its label at x=5 and its input at
    ''' x=105, at y = 15 + 25·i; row 4, for example, sits at y=115. Only the process combo (row 1)
    ''' starts enabled, and validar_ine enables the other inputs later. The Integer index is
    ''' converted implicitly to the String Name, so the input in row 3 is named "3".
    ''' </summary>
    Public Sub Controles_Ine()
        ' ReDim without Preserve allocates a fresh seven-element array (indexes 0 to 6) either
        ' way, so the captions below fill every slot.
        arrayControles = Nothing
        ReDim arrayControles(6)
        arrayControles(0) = "Version"
        arrayControles(1) = "Tipo de Proceso"
        arrayControles(2) = "Tipo de Comite"
        arrayControles(3) = "ID de Contabilidad"
        arrayControles(4) = "Clave de Entidad"
        arrayControles(5) = "Ambito"
        arrayControles(6) = "ID de Contabilidad Entidad"
        ' The version is fixed here, before the loop, so the Version textbox shows "1.0" and
        ' complemento_ine later reads the same cell.
        arrayDatosComplemento(0, 0) = "1.0"
        ' Clearing the panel and resetting both counters lets this method run again without
        ' stacking a second set of controls below the first.
        frmFacturacion.pnlControles.Controls.Clear()
        iControl = 0
        posControl = 15
        ' Every branch ends by advancing iControl and posControl, and that is what ends the loop
        ' after index 6. The branches are tested in the order 1, 2, 4, 5, 3, 6, and index 0 falls
        ' through to the final Else.
        While iControl < 7
            ' Process combo with three choices; validar_Complemento reacts to a change here
            ' because its Name is "1".
            If iControl = 1 Then
                Dim lb As New Label
                Dim cb As New ComboBox
                lb.Name = "lb" & iControl
                cb.Name = iControl
                ctrl.Name = iControl
                lb.Text = arrayControles(iControl)
                cb.Width = 160
                lb.Location = (New Point(5, posControl))
                cb.Location = (New Point(105, posControl))
                frmFacturacion.pnlControles.Controls.Add(lb)
                frmFacturacion.pnlControles.Controls.Add(cb)
                cb.Items.Add("Ordinario")
                cb.Items.Add("Precampaña")
                cb.Items.Add("Campaña")
                AddHandler cb.SelectedIndexChanged, AddressOf frmFacturacion.Control_SelectedIndexChanged
                iControl += 1
                posControl += 25
            ElseIf iControl = 2 Then
                Dim lb As New Label
                Dim cb As New ComboBox
                lb.Name = "lb" & iControl
                cb.Name = iControl
                cb.Enabled = False
                ctrl.Name = iControl
                lb.Text = arrayControles(iControl)
                cb.Width = 160
                lb.Location = (New Point(5, posControl))
                cb.Location = (New Point(105, posControl))
                frmFacturacion.pnlControles.Controls.Add(lb)
                frmFacturacion.pnlControles.Controls.Add(cb)
                cb.Items.Add("Ejecutivo Nacional")
                cb.Items.Add("Ejecutivo Estatal")
                AddHandler cb.SelectedIndexChanged, AddressOf frmFacturacion.Control_SelectedIndexChanged
                iControl += 1
                posControl += 25
            ElseIf iControl = 4 Then
                Dim lb As New Label
                Dim cb As New ComboBox
                lb.Name = "lb" & iControl
                cb.Name = iControl
                cb.Enabled = False
                ctrl.Name = iControl
                lb.Text = arrayControles(iControl)
                cb.Width = 160
                lb.Location = (New Point(5, posControl))
                cb.Location = (New Point(105, posControl))
                frmFacturacion.pnlControles.Controls.Add(lb)
                frmFacturacion.pnlControles.Controls.Add(cb)
                cb.Items.Add("AGU")
                cb.Items.Add("BCN")
                cb.Items.Add("BCS")
                cb.Items.Add("CAM")
                cb.Items.Add("CHP")
                cb.Items.Add("CHH")
                cb.Items.Add("COA")
                cb.Items.Add("COL")
                cb.Items.Add("DIF")
                cb.Items.Add("DUR")
                cb.Items.Add("GUA")
                cb.Items.Add("GRO")
                cb.Items.Add("HID")
                cb.Items.Add("JAL")
                cb.Items.Add("MEX")
                cb.Items.Add("MIC")
                cb.Items.Add("MOR")
                cb.Items.Add("NAY")
                cb.Items.Add("NLE")
                cb.Items.Add("OAX")
                cb.Items.Add("PUE")
                cb.Items.Add("QTO")
                cb.Items.Add("ROO")
                cb.Items.Add("SLP")
                cb.Items.Add("SIN")
                cb.Items.Add("SON")
                cb.Items.Add("TAB")
                cb.Items.Add("TAM")
                cb.Items.Add("TLA")
                cb.Items.Add("VER")
                cb.Items.Add("YUC")
                cb.Items.Add("ZAC")
                AddHandler cb.SelectedIndexChanged, AddressOf frmFacturacion.Control_SelectedIndexChanged
                iControl += 1
                posControl += 25
            ElseIf iControl = 5 Then
                Dim lb As New Label
                Dim cb As New ComboBox
                lb.Name = "lb" & iControl
                cb.Name = iControl
                cb.Enabled = False
                ctrl.Name = iControl
                lb.Text = arrayControles(iControl)
                cb.Width = 160
                lb.Location = (New Point(5, posControl))
                cb.Location = (New Point(105, posControl))
                frmFacturacion.pnlControles.Controls.Add(lb)
                frmFacturacion.pnlControles.Controls.Add(cb)
                cb.Items.Add("Local")
                cb.Items.Add("Federal")
                AddHandler cb.SelectedIndexChanged, AddressOf frmFacturacion.Control_SelectedIndexChanged
                iControl += 1
                posControl += 25
            ElseIf iControl = 3 Then
                Dim txt As New TextBox
                Dim lb As New Label
                lb.Name = "lb" & iControl
                txt.Name = iControl
                txt.MaxLength = 6
                txt.Enabled = False
                ctrl.Name = iControl
                lb.Text = arrayControles(iControl)
                ' VB string equality treats Nothing as "", so a cell that was never written also
                ' shows the caption as placeholder text.
                If arrayDatosComplemento(0, iControl) = "" Then
                    txt.Text = arrayControles(iControl)
                Else
                    txt.Text = arrayDatosComplemento(0, iControl)
                End If
                txt.Width = 160
                ' Every textbox built here gets TabIndex 0.
                txt.TabIndex = 0
                txt.Location = (New Point(105, posControl))
                lb.Location = (New Point(5, posControl))
                ' Textboxes are added before their labels, unlike the combos; validar_ine matches
                ' controls by name, so this order does not change its outcome.
                frmFacturacion.pnlControles.Controls.Add(txt)
                frmFacturacion.pnlControles.Controls.Add(lb)
                AddHandler txt.TextChanged, AddressOf frmFacturacion.Control_TextChanged
                iControl += 1
                posControl += 25
            ElseIf iControl = 6 Then
                Dim txt As New TextBox
                Dim lb As New Label
                lb.Name = "lb" & iControl
                txt.Name = iControl
                txt.MaxLength = 6
                txt.Enabled = False
                ctrl.Name = iControl
                lb.Text = arrayControles(iControl)
                If arrayDatosComplemento(0, iControl) = "" Then
                    txt.Text = arrayControles(iControl)
                Else
                    txt.Text = arrayDatosComplemento(0, iControl)
                End If
                txt.Width = 160
                txt.TabIndex = 0
                txt.Location = (New Point(105, posControl))
                lb.Location = (New Point(5, posControl))
                frmFacturacion.pnlControles.Controls.Add(txt)
                frmFacturacion.pnlControles.Controls.Add(lb)
                AddHandler txt.TextChanged, AddressOf frmFacturacion.Control_TextChanged
                iControl += 1
                posControl += 25
            Else
                Dim txt As New TextBox
                Dim lb As New Label
                lb.Name = "lb" & iControl
                txt.Name = iControl
                txt.Enabled = False
                ctrl.Name = iControl
                lb.Text = arrayControles(iControl)
                If arrayDatosComplemento(0, iControl) = "" Then
                    txt.Text = arrayControles(iControl)
                Else
                    txt.Text = arrayDatosComplemento(0, iControl)
                End If
                txt.Width = 160
                txt.TabIndex = 0
                txt.Location = (New Point(105, posControl))
                lb.Location = (New Point(5, posControl))
                frmFacturacion.pnlControles.Controls.Add(txt)
                frmFacturacion.pnlControles.Controls.Add(lb)
                AddHandler txt.TextChanged, AddressOf frmFacturacion.Control_TextChanged
                iControl += 1
                posControl += 25
            End If
        End While
    End Sub
    ''' <summary>
    ''' Forwards to validar_ine only when the complement type combo is at index 22 and the input in
    ''' ctrlCboBox is named "1" or "2". Names are unique on the panel, so at most one of the two
    ''' checks passes for a given control.
    ''' </summary>
    Public Sub validar_Complemento()
        If frmFacturacion.cboTipoComplemento.SelectedIndex = 22 Then
            If ctrlCboBox.Name = "1" Then
                validar_ine()
            End If
            If ctrlCboBox.Name = "2" Then
                validar_ine()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Worked states for each choice. "Ordinario" enables 2 and disables 3 to 6. "Precampaña" and
    ''' "Campaña" disable 2 and 3 and enable 4, 5 and 6. "Ejecutivo Nacional" enables 2 and 3 and
    ''' disables 4 to 6. "Ejecutivo Estatal" enables 2, 4 and 6 and disables 3 and 5. Name 1 appears
    ''' in neither chain, so the process selection itself is never cleared or disabled here.
    ''' </summary>
    Public Sub validar_ine()
        ' The process values and the committee values are checked in two separate chains.
        ' ctrlCboBox is whichever combo box raised the change, so only one chain matches. Every
        ' match clears controls 2 to 6, apart from the combo box that raised the change.
        If ctrlCboBox.Text = "Ordinario" Then
            For Each ctrl As Control In frmFacturacion.pnlControles.Controls
                ' The type filter must come before the Name comparison. Labels are named "lb2" and
                ' so on, and comparing such a name to a number would make the implicit numeric
                ' conversion throw.
                If TypeOf (ctrl) Is ComboBox Or TypeOf (ctrl) Is TextBox Then
                    ' Name is a String, and comparing it to the Integer 2 converts it to a number,
                    ' so "2" matches.
                    If ctrl.Name = 2 Then
                        ctrl.Enabled = True
                        ctrl.Text = String.Empty
                    ElseIf ctrl.Name = 3 Then
                        ctrl.Enabled = False
                        ctrl.Text = String.Empty
                    ElseIf ctrl.Name = 4 Then
                        ctrl.Enabled = False
                        ctrl.Text = String.Empty
                    ElseIf ctrl.Name = 5 Then
                        ctrl.Enabled = False
                        ctrl.Text = String.Empty
                    ElseIf ctrl.Name = 6 Then
                        ctrl.Enabled = False
                        ctrl.Text = String.Empty
                    End If
                End If
            Next
        ElseIf ctrlCboBox.Text = "Precampaña" Then
            For Each ctrl As Control In frmFacturacion.pnlControles.Controls
                If TypeOf (ctrl) Is ComboBox Or TypeOf (ctrl) Is TextBox Then
                    If ctrl.Name = 2 Then
                        ctrl.Enabled = False
                        ctrl.Text = String.Empty
                    ElseIf ctrl.Name = 3 Then
                        ctrl.Enabled = False
                        ctrl.Text = String.Empty
                    ElseIf ctrl.Name = 4 Then
                        ctrl.Enabled = True
                        ctrl.Text = String.Empty
                    ElseIf ctrl.Name = 5 Then
                        ctrl.Enabled = True
                        ctrl.Text = String.Empty
                    ElseIf ctrl.Name = 6 Then
                        ctrl.Enabled = True
                        ctrl.Text = String.Empty
                    End If
                End If
            Next
        ElseIf ctrlCboBox.Text = "Campaña" Then
            For Each ctrl As Control In frmFacturacion.pnlControles.Controls
                If TypeOf (ctrl) Is ComboBox Or TypeOf (ctrl) Is TextBox Then
                    If ctrl.Name = 2 Then
                        ctrl.Enabled = False
                        ctrl.Text = String.Empty
                    ElseIf ctrl.Name = 3 Then
                        ctrl.Enabled = False
                        ctrl.Text = String.Empty
                    ElseIf ctrl.Name = 4 Then
                        ctrl.Enabled = True
                        ctrl.Text = String.Empty
                    ElseIf ctrl.Name = 5 Then
                        ctrl.Enabled = True
                        ctrl.Text = String.Empty
                    ElseIf ctrl.Name = 6 Then
                        ctrl.Enabled = True
                        ctrl.Text = String.Empty
                    End If
                End If
            Next
        End If
        ' A separate If rather than ElseIf, because the committee values can never equal the
        ' process values; a change to combo "2" falls through the first chain and lands here.
        If ctrlCboBox.Text = "Ejecutivo Nacional" Then
            For Each ctrl As Control In frmFacturacion.pnlControles.Controls
                If TypeOf (ctrl) Is ComboBox Or TypeOf (ctrl) Is TextBox Then
                    If ctrl.Name = 2 Then
                        ctrl.Enabled = True
                        ' Here the sender is combo "2", so clearing its text would erase the
                        ' selection that triggered this call; the IsNot guard keeps it.
                        If ctrl IsNot ctrlCboBox Then ctrl.Text = String.Empty
                    ElseIf ctrl.Name = 3 Then
                        ctrl.Enabled = True
                        ctrl.Text = String.Empty
                    ElseIf ctrl.Name = 4 Then
                        ctrl.Enabled = False
                        ctrl.Text = String.Empty
                    ElseIf ctrl.Name = 5 Then
                        ctrl.Enabled = False
                        ctrl.Text = String.Empty
                    ElseIf ctrl.Name = 6 Then
                        ctrl.Enabled = False
                        ctrl.Text = String.Empty
                    End If
                End If
            Next
        ElseIf ctrlCboBox.Text = "Ejecutivo Estatal" Then
            For Each ctrl As Control In frmFacturacion.pnlControles.Controls
                If TypeOf (ctrl) Is ComboBox Or TypeOf (ctrl) Is TextBox Then
                    If ctrl.Name = 2 Then
                        ctrl.Enabled = True
                        If ctrl IsNot ctrlCboBox Then ctrl.Text = String.Empty
                    ElseIf ctrl.Name = 3 Then
                        ctrl.Enabled = False
                        ctrl.Text = String.Empty
                    ElseIf ctrl.Name = 4 Then
                        ctrl.Enabled = True
                        ctrl.Text = String.Empty
                    ElseIf ctrl.Name = 5 Then
                        ctrl.Enabled = False
                        ctrl.Text = String.Empty
                    ElseIf ctrl.Name = 6 Then
                        ctrl.Enabled = True
                        ctrl.Text = String.Empty
                    End If
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Maps arrayDatosComplemento onto the INE object. Optional values are set only when non-empty,
    ''' together with their Specified flag, so that the serializer emits them. The object is
    ''' serialized with the ine prefix, re-parsed, and its root element becomes the only entry of
    ''' comprobante2.Complemento.Any.
    ''' </summary>
    Public Sub complemento_ine()
        Dim COMPLEMENTOS As New List(Of XmlElement)

        Dim ineComplemento As New Profact.TimbraCFDI.INE
        ineComplemento.Version = arrayDatosComplemento(0, 0)
        ineComplemento.TipoProceso = arrayDatosComplemento(1, 1)
        ' Using <> against String.Empty also treats a Nothing cell as empty, so unset committee or
        ' accounting values are left out.
        If arrayDatosComplemento(1, 2) <> String.Empty Then
            ineComplemento.TipoComite = arrayDatosComplemento(1, 2)
            ineComplemento.TipoComiteSpecified = True
        End If
        If arrayDatosComplemento(1, 3) <> String.Empty Then
            ineComplemento.IdContabilidad = arrayDatosComplemento(1, 3)
            ineComplemento.IdContabilidadSpecified = True
        End If

        ' n counts the filled grid rows and serves as the entity index; the nth filled row reads
        ' its values from array row n+1. With filled, blank and filled grid rows, entidad(0) comes
        ' from row 1 and entidad(1) from row 2.
        Dim n As Integer = 0

        ' The whole entity section is skipped when the first entity row has no key.
        If arrayDatosComplemento(n + 1, 4) <> String.Empty Then
            ' Has 65 slots (0 to 64). Slots past the last filled row stay Nothing, and the whole
            ' array is assigned as it is.
            Dim entidad(64) As Profact.TimbraCFDI.INEEntidad
            For Each row As DataGridViewRow In frmFacturacion.dgvComplementos.Rows
                ' Grid rows whose first cell compares equal to vbEmpty are skipped and do not
                ' advance n, so array rows stay in step with the filled rows only.
                If row.Cells(0).Value <> vbEmpty Then
                    entidad(n) = New Profact.TimbraCFDI.INEEntidad

                    entidad(n).ClaveEntidad = arrayDatosComplemento(n + 1, 4)
                    If arrayDatosComplemento(n + 1, 5) <> String.Empty Then
                        entidad(n).Ambito = arrayDatosComplemento(n + 1, 5)
                        entidad(n).AmbitoSpecified = True
                    End If

                    If arrayDatosComplemento(n + 1, 6) <> String.Empty Then
                        ' Each entity gets a one-element accounting list, and only when its
                        ' accounting id is non-empty.
                        Dim contabilidad(0) As Profact.TimbraCFDI.INEEntidadContabilidad
                        contabilidad(0) = New Profact.TimbraCFDI.INEEntidadContabilidad
                        contabilidad(0).IdContabilidad = arrayDatosComplemento(n + 1, 6)
                        entidad(n).Contabilidad = contabilidad
                    End If
                    n += 1
                End If

            Next
            ineComplemento.Entidad = entidad
        End If
        ' Declares the prefixes that the serializer writes on the root element: "ine" for the INE
        ' namespace and an entry named schemaLocation.
        Dim ns As New XmlSerializerNamespaces()
        ns.Add("ine", "http://www.sat.gob.mx/ine")
        ns.Add("schemaLocation", "http://www.sat.gob.mx/ine http://www.sat.gob.mx/sitio_internet/cfd/ine/ine10.xsd")

        Dim INE As String = Profact.TimbraCFDI.XMLUtilerias.SerializaObjeto(ineComplemento, GetType(Profact.TimbraCFDI.INE), ns)

        ' The serialized string is parsed back so that its root element can be placed into
        ' Complemento.Any, which holds XmlElement values.
        Dim doc3 As New XmlDocument()
        doc3.LoadXml(INE)
        COMPLEMENTOS.Add(doc3.DocumentElement)
        ' Creating a new Complemento discards any complement set before, such as one from
        ' complemento_nomina.
        comprobante2.Complemento = New Profact.TimbraCFDI.ComprobanteComplemento()
        comprobante2.Complemento.Any = COMPLEMENTOS.ToArray()
    End Sub
    ''' <summary>
    ''' Replaces comprobante2.Conceptos with one payroll concept and builds the Nomina object from
    ''' modNomina's values and from frmNomina's perception, deduction, overtime and disability
    ''' grids. It serializes the object with the nomina12 prefix and sets its root element as the
    ''' invoice's only complement. Any conversion failure, such as a non-numeric quantity, an empty
    ''' required cell or an invalid date, jumps to the Catch. By then comprobante2 may already be
    ''' partly changed.
    ''' </summary>
    Public Sub complemento_nomina()
        Try
            Dim concepto(0) As Profact.TimbraCFDI.ComprobanteConcepto
            concepto(0) = New Profact.TimbraCFDI.ComprobanteConcepto
            concepto(0).cantidad = CDec(frmNomina.txtCantidad.Text)
            concepto(0).unidad = frmNomina.txtUnidad.Text
            concepto(0).descripcion = "Pago de nómina"
            ' The unit value and the amount are both perceptions plus other payments: 5000 + 200
            ' gives 5200 for each.
            concepto(0).valorUnitario = modNomina.totalPercepciones + modNomina.totalOtrosPagos
            concepto(0).importe = modNomina.totalPercepciones + modNomina.totalOtrosPagos

            modFacturacion.comprobante2.Conceptos = concepto
            Dim complementos As New List(Of XmlElement)
            Dim nomComplemento As New Profact.TimbraCFDI33.Nomina
            nomComplemento.TipoNomina = CInt(modNomina.vTipoNomina)
            ' The payment date is the moment the complement is built, not a date taken from the
            ' form.
            nomComplemento.FechaPago = DateTime.Now
            nomComplemento.FechaInicialPago = CDate(frmNomina.dtFechainicioPago.Text)
            nomComplemento.FechaFinalPago = CDate(frmNomina.dtFechaFinPago.Text)
            ' Inclusive day count over the date parts only. A period from the 1st to the 15th
            ' gives DateDiff 14, plus 1, so 15 days.
            nomComplemento.NumDiasPagados = CDec(DateDiff(DateInterval.Day, frmNomina.dtFechainicioPago.Value.Date, frmNomina.dtFechaFinPago.Value.Date, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) + 1)

            If modNomina.totalPercepciones <> 0 Then
                nomComplemento.TotalPercepciones = modNomina.totalPercepciones
                nomComplemento.TotalPercepcionesSpecified = True
            Else
                nomComplemento.TotalPercepcionesSpecified = False
            End If

            ' Deductions are recomputed here and written back to modNomina: 600 withheld + 150
            ' other gives 750. The same figure becomes the invoice discount below.
            modNomina.totalDeducciones = modNomina.totalImpuestosRetenidos + modNomina.totalOtrasDeducciones
            If modNomina.totalDeducciones <> 0 Then
                nomComplemento.TotalDeducciones = modNomina.totalDeducciones
                nomComplemento.TotalDeduccionesSpecified = True
                ' The discount is set only when deductions are non-zero; otherwise
                ' comprobante2.descuento keeps whatever value it already had.
                comprobante2.descuento = modNomina.totalDeducciones
                comprobante2.descuentoSpecified = True
            Else
                nomComplemento.TotalDeduccionesSpecified = False
            End If

            modNomina.totalOtrosPagos = modNomina.totalOtrosPagos
            If modNomina.totalOtrosPagos <> 0 Then
                nomComplemento.TotalOtrosPagos = modNomina.totalOtrosPagos
                nomComplemento.TotalOtrosPagosSpecified = True
            Else
                nomComplemento.TotalOtrosPagosSpecified = False
            End If
            nomComplemento.Emisor = New Profact.TimbraCFDI33.NominaEmisor
            ' The employer CURP, employer registration and origin RFC are optional and set only
            ' when non-empty.
            If modNomina.vCurpEmisor <> String.Empty Then
                nomComplemento.Emisor.Curp = modNomina.vCurpEmisor
            End If
            If modNomina.vRegistroPatronal <> String.Empty Then
                nomComplemento.Emisor.RegistroPatronal = modNomina.vRegistroPatronal
            End If
            If modNomina.vRfcPatronOrigen <> String.Empty Then
                nomComplemento.Emisor.RfcPatronOrigen = modNomina.vRfcPatronOrigen
            End If

            nomComplemento.Receptor = New Profact.TimbraCFDI33.NominaReceptor
            nomComplemento.Receptor.Curp = modNomina.vCurp
            If modNomina.vNss <> String.Empty Then
                nomComplemento.Receptor.NumSeguridadSocial = modNomina.vNss
            End If
            If modNomina.vInicioLabores <> String.Empty Then
                nomComplemento.Receptor.FechaInicioRelLaboral = CDate(modNomina.vInicioLabores)
                nomComplemento.Receptor.FechaInicioRelLaboralSpecified = True
            Else
                nomComplemento.Receptor.FechaInicioRelLaboralSpecified = False
            End If

            ' This conversion runs only when a start date is recorded.
            If modNomina.vInicioLabores <> String.Empty Then
                Dim nFechaNom As Date = CDate(modNomina.vInicioLabores)

                ' DateDiff with DateInterval.Weekday counts whole weeks between the two dates. A
                ' start 70 days ago gives 10, so the seniority text is "P10W".
                nomComplemento.Receptor.Antigüedad = "P" & DateDiff(DateInterval.Weekday, nFechaNom, Now(), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) & "W"
            End If

            nomComplemento.Receptor.TipoContrato = modNomina.vTipoContrato

            If modNomina.vTipoJornada <> String.Empty Then
                nomComplemento.Receptor.TipoJornada = modNomina.vTipoJornada
            End If

            nomComplemento.Receptor.TipoRegimen = modNomina.vTipoRegimen
            nomComplemento.Receptor.NumEmpleado = modNomina.vNumeroEmpleado
            If modNomina.vDepartamento <> String.Empty Then
                nomComplemento.Receptor.Departamento = modNomina.vDepartamento
            End If
            If modNomina.vPuesto <> String.Empty Then
                nomComplemento.Receptor.Puesto = modNomina.vPuesto
            End If
            If modNomina.vRiesgoTrabajo <> String.Empty Then
                ' CInt and CDec throw on text that is not numeric; such a failure ends the whole
                ' build in the Catch.
                nomComplemento.Receptor.RiesgoPuesto = CInt(modNomina.vRiesgoTrabajo)
                nomComplemento.Receptor.RiesgoPuestoSpecified = True
            Else
                nomComplemento.Receptor.RiesgoPuestoSpecified = False
            End If
            ' Nómina E (TIPO_NOMINA 1) lists only period 99, whose catalogue position is 10.
            nomComplemento.Receptor.PeriodicidadPago = If(modNomina.vTipoNomina = "1", "10", modNomina.vPeriodoPago)
            If modNomina.vBanco <> String.Empty Then
                nomComplemento.Receptor.Banco = CInt(modNomina.vBanco)
                nomComplemento.Receptor.BancoSpecified = True
            Else
                nomComplemento.Receptor.BancoSpecified = False
            End If
            If modNomina.vSalarioBase <> String.Empty Then
                nomComplemento.Receptor.SalarioBaseCotApor = CDec(modNomina.vSalarioBase)
                nomComplemento.Receptor.SalarioBaseCotAporSpecified = True
            Else
                nomComplemento.Receptor.SalarioBaseCotAporSpecified = False
            End If
            If modNomina.vSueldoDiario <> String.Empty Then
                nomComplemento.Receptor.SalarioDiarioIntegrado = CDec(modNomina.vSueldoDiario)
                nomComplemento.Receptor.SalarioDiarioIntegradoSpecified = True
            Else
                nomComplemento.Receptor.SalarioDiarioIntegradoSpecified = False
            End If
            ' Unlike the fields above, this one is not guarded, so an empty vClaveEntidad makes
            ' CInt throw.
            nomComplemento.Receptor.ClaveEntFed = CInt(modNomina.vClaveEntidad)


            'percepciones
            nomComplemento.Percepciones = New Profact.TimbraCFDI33.NominaPercepciones
            ' Starts with one slot and grows one slot at a time below, so its length ends up equal
            ' to the number of filled perception rows, with a minimum of one.
            nomComplemento.Percepciones.Percepcion = New Profact.TimbraCFDI33.NominaPercepcionesPercepcion(0) {}
            ' The salaries total is taken as the whole perceptions total; the taxed and exempt
            ' totals come from modNomina.
            nomComplemento.Percepciones.TotalSueldos = modNomina.totalPercepciones
            nomComplemento.Percepciones.TotalSueldosSpecified = True
            nomComplemento.Percepciones.TotalGravado = modNomina.SubtotalGravado
            nomComplemento.Percepciones.TotalExento = modNomina.subTotalExtento

            ' The String "1" converts implicitly to 1. n is one ahead of the slot it fills, hence
            ' n - 1 throughout.
            Dim n As Integer = "1"
            For Each row As DataGridViewRow In frmNomina.dgvConceptos.Rows
                If row.Cells(0).Value <> vbEmpty Then
                    ' Grows the array only when the next slot is past its end. The first filled
                    ' row uses the pre-made slot 0, and each later filled row adds exactly one
                    ' slot.
                    If n - 1 > nomComplemento.Percepciones.Percepcion.GetUpperBound(0) Then
                        ReDim Preserve nomComplemento.Percepciones.Percepcion(n - 1)
                    End If
                    nomComplemento.Percepciones.Percepcion(n - 1) = New Profact.TimbraCFDI33.NominaPercepcionesPercepcion

                    ' Grid columns for perceptions are: 0 SAT type, 1 concept, 2 key, 3 taxed amount,
                    ' 4 exempt amount, 5 the description's combo index.
                    nomComplemento.Percepciones.Percepcion(n - 1).TipoPercepcion = row.Cells(0).Value.ToString
                    nomComplemento.Percepciones.Percepcion(n - 1).Clave = row.Cells(2).Value.ToString
                    nomComplemento.Percepciones.Percepcion(n - 1).Concepto = row.Cells(1).Value.ToString
                    nomComplemento.Percepciones.Percepcion(n - 1).ImporteGravado = CDec(row.Cells(3).Value.ToString)
                    nomComplemento.Percepciones.Percepcion(n - 1).ImporteExento = CDec(row.Cells(4).Value.ToString)
                    ' Overtime rows go under the 019 (horas extra) perception. Grid columns for
                    ' overtime are: 0 type ("01 Dobles"), 1 days, 2 hours, 3 amount paid.
                    If row.Cells(0).Value.ToString = "019" Then
                        Dim h As Integer = 0
                        For Each horas As DataGridViewRow In frmNomina.dgvHorasExtras.Rows
                            ReDim Preserve nomComplemento.Percepciones.Percepcion(n - 1).HorasExtra(h)
                            nomComplemento.Percepciones.Percepcion(n - 1).HorasExtra(h) = New Profact.TimbraCFDI33.NominaPercepcionesPercepcionHorasExtra
                            ' Val returns 0 for text that is not numeric instead of throwing,
                            ' unlike the CDec used for the amount.
                            nomComplemento.Percepciones.Percepcion(n - 1).HorasExtra(h).Dias = Val(horas.Cells(1).Value)
                            ' Keeps the first two characters of the type text, so "01 Dobles"
                            ' becomes "01".
                            nomComplemento.Percepciones.Percepcion(n - 1).HorasExtra(h).TipoHoras = Mid(horas.Cells(0).Value.ToString, 1, 2)
                            nomComplemento.Percepciones.Percepcion(n - 1).HorasExtra(h).HorasExtra = Val(horas.Cells(2).Value)
                            nomComplemento.Percepciones.Percepcion(n - 1).HorasExtra(h).ImportePagado = CDec(horas.Cells(3).Value.ToString)
                            h += 1
                        Next
                    End If
                    n += 1
                End If
            Next
            'deducciones
            nomComplemento.Deducciones = New Profact.TimbraCFDI33.NominaDeducciones
            ' There are 11 deduction slots to begin with, and the array grows by one for each
            ' filled deduction row past the eleventh.
            nomComplemento.Deducciones.Deduccion = New Profact.TimbraCFDI33.NominaDeduccionesDeduccion(10) {}
            ' The deduction totals are emitted only when non-zero, through their Specified flags.
            If modNomina.totalImpuestosRetenidos <> 0 Then
                nomComplemento.Deducciones.TotalImpuestosRetenidos = modNomina.totalImpuestosRetenidos
                nomComplemento.Deducciones.TotalImpuestosRetenidosSpecified = True
            Else
                nomComplemento.Deducciones.TotalImpuestosRetenidosSpecified = False
            End If
            If modNomina.totalOtrasDeducciones <> 0 Then
                nomComplemento.Deducciones.TotalOtrasDeducciones = modNomina.totalOtrasDeducciones
                nomComplemento.Deducciones.TotalOtrasDeduccionesSpecified = True
            Else
                nomComplemento.Deducciones.TotalOtrasDeduccionesSpecified = False
            End If

            ' Counts like n above, one ahead of the slot being filled.
            Dim m As Integer = "1"
            For Each row As DataGridViewRow In frmNomina.dgvDeducciones.Rows
                If row.Cells(0).Value <> vbEmpty Then
                    ' With three filled rows, slots 0 to 2 are filled and slots 3 to 10 stay
                    ' Nothing.
                    If m - 1 > nomComplemento.Deducciones.Deduccion.GetUpperBound(0) Then
                        ReDim Preserve nomComplemento.Deducciones.Deduccion(m - 1)
                    End If
                    nomComplemento.Deducciones.Deduccion(m - 1) = New Profact.TimbraCFDI33.NominaDeduccionesDeduccion

                    ' Grid columns for deductions are: 0 SAT type, 1 concept, 2 key, 3 amount, 4 combo
                    ' index.
                    nomComplemento.Deducciones.Deduccion(m - 1).TipoDeduccion = row.Cells(0).Value.ToString
                    nomComplemento.Deducciones.Deduccion(m - 1).Clave = row.Cells(2).Value.ToString
                    nomComplemento.Deducciones.Deduccion(m - 1).Concepto = row.Cells(1).Value.ToString
                    nomComplemento.Deducciones.Deduccion(m - 1).Importe = CDec(row.Cells(3).Value.ToString)
                    m += 1
                End If
            Next
            'incapacidades
            ' Grid columns for disabilities are: 0 SAT type, 1 concept, 2 days, 3 amount.
            Dim k As Integer = 0
            ' Every row of the disability grid becomes one entry, with no filled-row check. If the
            ' grid has no rows, Incapacidades is never assigned.
            For Each row As DataGridViewRow In frmNomina.dgvIncapacidades.Rows
                ReDim Preserve nomComplemento.Incapacidades(k)
                nomComplemento.Incapacidades(k) = New Profact.TimbraCFDI33.NominaIncapacidad
                ' Days go through Val, so text that is not numeric becomes 0, while the amount
                ' goes through CDec, which throws.
                nomComplemento.Incapacidades(k).DiasIncapacidad = Val(row.Cells(2).Value)
                nomComplemento.Incapacidades(k).TipoIncapacidad = row.Cells(0).Value.ToString
                nomComplemento.Incapacidades(k).ImporteMonetario = CDec(row.Cells(3).Value.ToString)
                k += 1
            Next

            ' Only the nomina12 prefix is declared for this element.
            Dim ns As New XmlSerializerNamespaces()
            ns.Add("nomina12", "http://www.sat.gob.mx/nomina12")
            Dim intNomina As String = Profact.TimbraCFDI.XMLUtilerias.SerializaObjeto(nomComplemento, GetType(Profact.TimbraCFDI33.Nomina), ns)
            Dim doc3 As New XmlDocument()
            doc3.LoadXml(intNomina)
            ' The payroll flag on the invoice is set only once serialization and parsing have
            ' succeeded.
            comprobante2.Nomina12Specified = True
            complementos.Add(doc3.DocumentElement)
            ' Replaces any earlier complement, including an INE one, with the payroll element
            ' alone.
            modFacturacion.comprobante2.Complemento = New Profact.TimbraCFDI.ComprobanteComplemento()
            modFacturacion.comprobante2.Complemento.Any = complementos.ToArray()

        Catch ex As Exception
            ' The error is only shown to the user; it is not rethrown, so the caller cannot tell
            ' that the build failed.
            MsgBox(ex.Message, vbExclamation, "Error")
        End Try
    End Sub

End Module
