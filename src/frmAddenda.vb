''' <summary>
''' Builds the addenda fields for the chosen customer; combo index 0 is QuariVo and 1 is PelbeTra,
''' following the Items order set in the designer.
''' </summary>
Public Class frmAddenda
    ''' <summary>
    ''' Clears the previous read, resets arrayDatos to 13 empty slots and arrayRecepcion to 31, then
    ''' lets the user pick an XML invoice; cancelling the dialog leaves those arrays empty and the
    ''' panel unchanged.
    ''' </summary>
    Private Sub btnExaminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExaminar.Click

        Dim RouteFile As String
        Dim result As DialogResult

        ' Turns on the MDI generate button; frmAddenda_Disposed turns it off again.
        frmMdi.btnGenerarAddendas.Enabled = True

        txtLectura.Text = String.Empty
        arrayDatos = Nothing
        arrayDatos = New String(12) {}

        arrayRecepcion = Nothing
        arrayRecepcion = New String(30) {}

        OpenFileDialog1.Filter = "Archivos XML (*.xml)|*.xml"
        OpenFileDialog1.InitialDirectory = str.Trim & "\TALVEBEX\facturacion\"
        OpenFileDialog1.FileName = "Factura en XML"

        result = OpenFileDialog1.ShowDialog

        If result = Windows.Forms.DialogResult.OK Then
            RouteFile = OpenFileDialog1.FileName
            ' The folder and the bare file name go into the shared fields ruta and NomArchivo.
            ruta = IO.Path.GetDirectoryName(OpenFileDialog1.FileName)
            NomArchivo = IO.Path.GetFileNameWithoutExtension(OpenFileDialog1.FileName)
            txtAddenda.Text = RouteFile


            ' Each Controles_* routine reads arrayDatos when it fills its boxes, so it runs after
            ' the extraction step for the same customer.
            If cboCliente.SelectedIndex = 0 Then
                extraerXml_QuariVo()
                Controles_QuariVo()
            ElseIf cboCliente.SelectedIndex = 1 Then
                extraerXml_PelbeTra()
                Controles_PelbeTra()
            End If
        End If

    End Sub

    Public Sub agregarAddenda()

        ' Resets the shared items counter before the selected customer's addenda is written.
        items = 0

        If cboCliente.SelectedIndex = 0 Then
            addendaAte()
        ElseIf cboCliente.SelectedIndex = 1 Then
            addendaPelbeTra()
        End If

        MsgBox("XML Modificada", MsgBoxStyle.Information, "ADDENDA")
        ' Closing the form fires frmAddenda_Disposed, which disables the generate and browse
        ' buttons.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Switching customer drops the typed values and the fields, so a file must be picked again;
    ''' arrayRecepcion is only reset by btnExaminar_Click.
    ''' </summary>
    Private Sub cboCliente_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCliente.SelectedIndexChanged
        arrayDatos = Nothing
        arrayDatos = New String(12) {}

        pnlControles.Controls.Clear()

        txtLectura.Text = String.Empty
        lbNombreCliente.Text = String.Empty
        btnExaminar.Enabled = True

    End Sub

    Private Sub frmAddenda_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        frmMdi.btnGenerarAddendas.Enabled = False
        btnExaminar.Enabled = False
    End Sub

    Public Sub Controles_QuariVo()
        Dim controles() As String = New String(6) {"Mail Cliente", "Mail Emisor", "Clave Proveedor", "Factura", "Tipo de Compra", "Orde de Compra", "Importe"}

        Dim N As Int32 = 0
        Dim y As Integer = 15

        pnlControles.Controls.Clear()

        ' Seven rows, 25 pixels apart from y=15, so they sit at 15, 40, … 165.
        While (N < 7)

            Dim lb As New Label
            Dim txt As New TextBox

            lb.Name = "lb" & N
            ' The box is named with its index so Control_TextChanged can map it back to
            ' arrayDatos(N).
            txt.Name = N
            lb.Text = controles(N)

            ' In VB, a Nothing slot equals String.Empty, so fields with no value show the label
            ' text instead.
            If (arrayDatos(N) = String.Empty) Then
                txt.Text = controles(N)
            Else
                txt.Text = arrayDatos(N)
            End If

            txt.Width = 150
            txt.TabIndex = 0
            txt.Location = New System.Drawing.Point(100, y)
            lb.Location = New System.Drawing.Point(10, y)

            pnlControles.Controls.Add(txt)
            pnlControles.Controls.Add(lb)

            ' The handler is attached after Text is set, so the initial fill is not copied into
            ' arrayDatos.
            AddHandler txt.TextChanged, AddressOf Control_TextChanged

            N += 1
            y += 25
        End While

    End Sub

    Public Sub Controles_PelbeTra()

        Dim controlesPCO() As String = New String(6) {"Tipo", "Version", "ID Pedido", "Folio UUID", "Tipo Documento", "ID Proveedor", "ID Recepcion"}
        Dim N As Int32 = 0
        Dim y As Integer = 15

        pnlControles.Controls.Clear()


        While (N < 7)

            ' Only row 6 (receipt) gets an item combo beside its box, pushing the box to x=165.
            If (N = 6) Then

                Dim lb As New Label
                Dim txt As New TextBox
                Dim cmb As New ComboBox

                lb.Name = "lb" & N
                txt.Name = N
                cmb.Name = N
                ctrl.Name = N
                lb.Text = controlesPCO(N)

                If (arrayDatos(N) = String.Empty) Then
                    txt.Text = controlesPCO(N)
                Else
                    txt.Text = arrayDatos(N)
                End If

                txt.Width = 100
                cmb.Width = 50
                txt.TabIndex = 0
                lb.Location = New System.Drawing.Point(5, y)
                cmb.Location = New System.Drawing.Point(105, y)
                txt.Location = New System.Drawing.Point(165, y)

                pnlControles.Controls.Add(txt)
                pnlControles.Controls.Add(lb)
                pnlControles.Controls.Add(cmb)

                ' Items are listed as 1 to conceptos; a conceptos of 0 or less leaves the combo
                ' empty.
                For X As Integer = 1 To conceptos
                    cmb.Items.Add(X)
                Next

                AddHandler txt.TextChanged, AddressOf Control_TextChanged
                AddHandler cmb.SelectedIndexChanged, AddressOf Control_SelectedIndexChanged
                N += 1
                y += 25

            Else

                Dim lb As New Label
                Dim txt As New TextBox

                lb.Name = "lb" & N
                txt.Name = N
                ctrl.Name = N
                lb.Text = controlesPCO(N)

                If (arrayDatos(N) = String.Empty) Then
                    txt.Text = controlesPCO(N)
                Else
                    txt.Text = arrayDatos(N)
                End If

                txt.Width = 160
                txt.TabIndex = 0
                txt.Location = New System.Drawing.Point(105, y)
                lb.Location = New System.Drawing.Point(5, y)

                pnlControles.Controls.Add(txt)
                pnlControles.Controls.Add(lb)

                AddHandler txt.TextChanged, AddressOf Control_TextChanged

                N += 1
                y += 25

            End If
        End While

    End Sub

    Sub Control_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        ctrl = CType(sender, Control)

        ' For PelbeTra, field 6 is the receipt number, stored per item in arrayRecepcion instead of
        ' arrayDatos; for QuariVo it is the amount.
        If CDbl(ctrl.Name.ToString) <> 6 Or cboCliente.SelectedIndex = 0 Then
            arrayDatos(CInt(ctrl.Name.ToString)) = ctrl.Text
        ElseIf CDbl(ctrl.Name.ToString) = 6 Then
            If itemCboBox <> "" Then
                arrayRecepcion(CInt(CDbl(itemCboBox) - 1)) = ctrl.Text
            Else
                ' Without a selected item nothing is stored.
                MsgBox("Selecciona un Item", MsgBoxStyle.Information, "Alerta")
            End If
        End If
    End Sub

    Sub Control_SelectedIndexChanged(ByVal sender2 As Object, ByVal e1 As EventArgs)

        ctrlCboBox = CType(sender2, ComboBox)
        ' The chosen item's text is kept in itemCboBox for Control_TextChanged to use.
        itemCboBox = ctrlCboBox.Text

        ' When ctrl is the box named 6, it shows the receipt saved for the chosen item; this
        ' assignment raises TextChanged, which writes the same value back.
        If CDbl(ctrl.Name) = 6 Then
            ctrl.Text = arrayRecepcion(CInt(CDbl(itemCboBox) - 1))
        End If

    End Sub

    Private Sub frmAddenda_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub
End Class
