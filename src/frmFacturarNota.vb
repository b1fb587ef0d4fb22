' Looks up warehouse movement rows by the folio and date packed into a scanned barcode and copies
' them into frmFacturacion's concept grid, merging rows whose column 4 value already appears in a
' grid row's third cell. Enter in the barcode box and the add button run the same lookup. Errors
' appear in a message box and clear the barcode box.
Imports MySql.Data.MySqlClient

Public Class frmFacturarNota

    Private Sub txtCode_Barras_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCode_Barras.KeyDown
        If e.KeyCode = Keys.Enter Then busqueda_producto()
    End Sub

    Private Sub busqueda_producto()
        Dim Mysqlconex As New MySqlConnection
        Dim Comm As New MySqlCommand
        Dim dataAdapter1 As New MySqlDataAdapter
        Dim dataGridView1 As New DataSet

        Try
            ' Characters 9 to 12 are the folio. For "0105202400071234" this gives "0007", and CInt
            ' turns it into 7. Non-numeric text throws and goes to the Catch.
            Dim Folio As String = CInt(Mid(txtCode_Barras.Text.ToString(), 9, 4))
            ' The first eight characters become 2, 2 and 4 characters joined by slashes, so the
            ' same example gives "01/05/2024".
            Dim FechaCode As String = Mid(txtCode_Barras.Text.ToString(), 1, 2) & "/" & (Mid(txtCode_Barras.Text.ToString(), 3, 2) & "/" & Mid(txtCode_Barras.Text.ToString(), 5, 4))

            Mysqlconex.ConnectionString = strconexion
            Mysqlconex.Open()

            Dim query As String

            query = String.Format("SELECT * FROM MOV_ALMACEN WHERE FOLIO = @folio AND FECHA = @fecha")
            dataAdapter1.SelectCommand = New MySqlCommand(query, Mysqlconex)
            dataAdapter1.SelectCommand.Parameters.AddWithValue("@folio", Folio)
            dataAdapter1.SelectCommand.Parameters.AddWithValue("@fecha", FechaCode)
            dataAdapter1.Fill(dataGridView1, "MOV_ALMACEN")

            ' When no rows match, nothing is added and no message is shown.
            If dataGridView1.Tables("MOV_ALMACEN").DefaultView.Count > 0 Then
                With dataGridView1.Tables(0)
                    .DefaultView.Sort = "ID"

                    For Each Rows As DataRow In .Rows
                        If frmFacturacion.dgvConceptos.Rows.Count = 0 Then
                            ' Cells get row columns 2, 10, 4 and 6, then column 6 times column 2.
                            frmFacturacion.dgvConceptos.Rows.Add({Rows(2).ToString.Trim, Rows(10).ToString.Trim, Rows(4).ToString.Trim, Rows(6).ToString.Trim, Rows(6).ToString.Trim * Rows(2).ToString.Trim})

                        Else
                            For Each dgv As DataGridViewRow In frmFacturacion.dgvConceptos.Rows
                                If Rows(4).ToString.Trim = dgv.Cells(2).Value Then
                                    ' With a grid quantity of 3, adding 2 gives 5. If column 6 is
                                    ' 10, the total becomes 50.
                                    dgv.Cells(0).Value += CInt(Rows(2).ToString.Trim)
                                    dgv.Cells(4).Value = CDbl(dgv.Cells(0).Value) * Rows(6).ToString.Trim
                                    ' Skips the add loop so that a merged row is not added again.
                                    GoTo Siguiente
                                End If
                            Next
                            ' Nothing matched above, so the first grid row differs and exactly one
                            ' row is added.
                            For Each dgv As DataGridViewRow In frmFacturacion.dgvConceptos.Rows
                                If Rows(4).ToString.Trim <> dgv.Cells(2).Value Then
                                    frmFacturacion.dgvConceptos.Rows.Add({Rows(2).ToString.Trim, Rows(10).ToString.Trim, Rows(4).ToString.Trim, Rows(6).ToString.Trim, Rows(6).ToString.Trim * Rows(2).ToString.Trim})
                                    Exit For
                                End If
                            Next
                        End If
Siguiente:
                    Next
                    MsgBox("Nota Agregada", 64, "Aviso")
                    txtCode_Barras.Text = String.Empty
                    txtCode_Barras.Focus()

                End With
            End If


        Catch ex As Exception
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
            txtCode_Barras.Text = String.Empty

        Finally
            ' State 1 is ConnectionState.Open.
            If Mysqlconex.State = 1 Then Mysqlconex.Close()
        End Try
    End Sub

    Private Sub btnAgregar_Click(sender As Object, e As EventArgs) Handles btnAgregar.Click
        busqueda_producto()
    End Sub
End Class
