' Manages the CATALOGO product table from a Windows form. A combo lists distinct product
' descriptions, either active (ESTADO '1') or inactive (ESTADO '0'), and choosing one fills the
' edit fields from the first matching row. The buttons move the form between browse, new and edit
' modes by enabling and disabling fields and actions. Guardar inserts after a
' duplicate-description check, Actualizar updates by CODIGO, and Borrar and Activar switch ESTADO
' instead of deleting rows. Each database routine opens its own connection from strconexion,
' closes it in Finally, and reloads the combo through cargar_productos after a successful write.
Imports MySql.Data
Imports MySql.Data.MySqlClient
Public Class frmCatalogo
    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        ' The minimum must be strictly below the maximum, so 5 and 5 is rejected the same as 8 and
        ' 3. Val reads empty or non-numeric text as 0.
        If Val(txtMinimo.Text) < Val(txtMaximo.Text) Then
            ' GuardarProducto does its own check that description, code, unit and both prices are
            ' filled. Minimum and maximum are only tested by the comparison above.
            GuardarProducto()
        Else
            MsgBox("No puede ser mayor el valor Minimo que el Maximo", MsgBoxStyle.Critical, "Valores")
        End If
    End Sub

    ''' <summary>
    ''' Inserts a product only after three gates pass in order: no row shares the description, the
    ''' user answers Yes, and the mandatory fields are non-empty. Only then is the row written, the
    ''' list reloaded and the form returned to browse mode.
    ''' </summary>
    Private Sub GuardarProducto()

        Dim connect As New MySqlConnection
        Dim command As New MySqlCommand
        Dim da As New MySqlDataAdapter
        Dim tabla As New DataTable
        Dim ds As New DataSet
        Dim rowCount As Integer

        Try

            connect.ConnectionString = strconexion

            ' The duplicate check runs against CATALOGO by DESCRIPCION. Any matching row shows the
            ' "already exists" message, and only zero rows leads on to the insert prompt.
            command.CommandText = "SELECT * FROM CATALOGO WHERE DESCRIPCION = @nombre;"
            command.Parameters.AddWithValue("@nombre", cboDescripcion.Text)
            connect.Open()

            command.Connection = connect
            da.SelectCommand = command
            ' The result table is named "0" and then read by index 0. All columns are selected,
            ' but only the row count is used.
            da.Fill(ds, "0")
            rowCount = ds.Tables(0).Rows.Count
            If rowCount = 0 Then

                Dim act As DialogResult
                ' Answering No leaves the form in new mode with nothing written, so the user can
                ' still edit and press Guardar again.
                act = MessageBox.Show("Guardar Cuenta en Sistema", "Guardar", MessageBoxButtons.YesNo)
                If act = DialogResult.Yes Then
                    ' Barcode, image, minimum and maximum are not required here, so they can be
                    ' saved as empty text.
                    If cboDescripcion.Text <> String.Empty And txtCodigo.Text <> String.Empty And cboUnidad.Text <> String.Empty And txtPrecio.Text <> String.Empty And txtPrecioVenta.Text <> String.Empty Then
                        command.Connection = connect
                        ' The same command object is reused, so the @nombre parameter from the
                        ' duplicate query has to be cleared before the insert parameters are
                        ' added.
                        command.Parameters.Clear()
                        command.CommandText = "INSERT INTO CATALOGO (CODIGO,DESCRIPCION,COD_BARRAS,CANTIDAD,UNIDAD,IMAGEN,ESTADO,MIN,MAX,PRECIOU,PRECIOV)" &
                                                         "VALUES(@codigo,@descripcion,@codbarras,@cantidad,@unidad,@imagen,'1',@min,@max,@preciou,@preciov)"
                        command.Parameters.AddWithValue("@codigo", txtCodigo.Text)
                        command.Parameters.AddWithValue("@descripcion", cboDescripcion.Text)
                        command.Parameters.AddWithValue("@codbarras", txtCodeBarras.Text)
                        ' Every new product starts with quantity "0" and ESTADO '1', so it appears
                        ' in the active list once the combo reloads.
                        command.Parameters.AddWithValue("@cantidad", "0")
                        command.Parameters.AddWithValue("@unidad", cboUnidad.Text)
                        command.Parameters.AddWithValue("@imagen", txtImagen.Text)
                        command.Parameters.AddWithValue("@min", txtMinimo.Text)
                        command.Parameters.AddWithValue("@max", txtMaximo.Text)
                        command.Parameters.AddWithValue("@preciou", txtPrecio.Text)
                        command.Parameters.AddWithValue("@preciov", txtPrecioVenta.Text)
                        command.ExecuteNonQuery()
                        ' The combo is rebound before the buttons change, so the new description
                        ' shows in the list right away.
                        cargar_productos()
                        txtCodigo.Enabled = False
                        btnGuardar.Enabled = False
                        btnCancelar.Enabled = False
                        btnNuevo.Enabled = True
                        btnBorrar.Enabled = True
                    Else
                        MsgBox("Llena todos los Campos Obligatorios", MsgBoxStyle.Critical, "Alerta")
                        Exit Sub
                    End If
                    ' This line is reached only after a successful insert, because the branch for
                    ' missing fields exits first.
                    MsgBox("Guardada", MsgBoxStyle.Information, "Cuenta")

                Else
                    Exit Sub
                End If
            Else
                ' Only the description is compared, so a new code paired with an existing
                ' description is refused.
                MsgBox("Ya Existe el Registro", MsgBoxStyle.Critical, "Nuevo Receptor")
            End If
        Catch ex As Exception
            ' Failures from opening the connection, running the duplicate query or running the
            ' insert all end here. Finally then closes the connection if it is still open.
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            If connect.State = ConnectionState.Open Then connect.Close()
        End Try

    End Sub

    Private Sub frmCatalogo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cargar_productos()
    End Sub

    ''' <summary>
    ''' Rebinds the combo to distinct descriptions sorted ascending. It uses inactive rows when
    ''' chkInactivos is checked and active rows otherwise, and DISTINCT shows a repeated description
    ''' only once.
    ''' </summary>
    Private Sub cargar_productos()
        'Llenar combo de productos
        Dim connect As New MySqlConnection
        Dim command As New MySqlCommand
        Dim da As New MySqlDataAdapter
        Dim tabla As New DataTable

        Dim ds As DataSet = New DataSet()

        Try

            connect.ConnectionString = strconexion
            connect.Open()
            Dim query As String
            If chkInactivos.Checked = True Then
                query = "SELECT DISTINCT DESCRIPCION FROM CATALOGO WHERE ESTADO = '0'  ORDER BY DESCRIPCION asc"
            Else
                query = "SELECT DISTINCT DESCRIPCION FROM CATALOGO WHERE ESTADO = '1'  ORDER BY DESCRIPCION asc"
            End If
            da.SelectCommand = New MySqlCommand(query, connect)
            da.Fill(ds)

            ' The query returns one column, so its caption (DESCRIPCION) becomes the member the
            ' combo displays.
            cboDescripcion.DisplayMember = ds.Tables(0).Columns(0).Caption.ToString
            cboDescripcion.DataSource = ds.Tables(0)

        Catch ex As Exception
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            If connect.State = ConnectionState.Open Then connect.Close()
        End Try


    End Sub

    ''' <summary>
    ''' Enters new mode. It clears the entry fields and sets minimum 0 and maximum 10, so the
    ''' minimum-below-maximum check passes unless the user changes them. Both prices start at 0.
    ''' Modificar and Borrar are disabled, which leaves only Guardar or Cancelar as the next step.
    ''' </summary>
    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        txtCodigo.Enabled = True
        txtCodigo.Text = ""
        txtCodeBarras.Enabled = True
        txtCodeBarras.Text = ""
        cboUnidad.Enabled = True
        cboUnidad.Text = ""
        txtImagen.Enabled = True
        txtImagen.Text = ""
        cboDescripcion.Text = ""
        btnGuardar.Enabled = True
        btnCancelar.Enabled = True
        btnNuevo.Enabled = False
        btnModificar.Enabled = False
        btnBorrar.Enabled = False
        txtMinimo.Enabled = True
        txtMaximo.Enabled = True
        txtMinimo.Text = "0"
        txtMaximo.Text = "10"
        txtPrecio.Enabled = True
        ' The integer 0 is converted implicitly to the text "0".
        txtPrecio.Text = 0
        txtPrecioVenta.Text = 0
        txtPrecioVenta.Enabled = True
    End Sub

    ''' <summary>
    ''' Returns to browse mode by disabling the entry fields and Guardar and Actualizar. Field
    ''' values are left as they are, and nothing is reloaded from the database.
    ''' </summary>
    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        txtCodigo.Enabled = False
        txtCodeBarras.Enabled = False
        cboUnidad.Enabled = False
        txtImagen.Enabled = False
        btnGuardar.Enabled = False
        btnCancelar.Enabled = False
        btnNuevo.Enabled = True
        btnModificar.Enabled = True
        btnBorrar.Enabled = True
        btnActualizar.Enabled = False
        txtMinimo.Enabled = False
        txtMaximo.Enabled = False
        txtPrecio.Enabled = False
        txtPrecioVenta.Enabled = False
    End Sub

    ''' <summary>
    ''' Enters edit mode. The current values remain in place, and Actualizar becomes the way to save
    ''' them.
    ''' </summary>
    Private Sub btnModificar_Click(sender As Object, e As EventArgs) Handles btnModificar.Click
        btnModificar.Enabled = False
        btnActualizar.Enabled = True
        txtCodigo.Enabled = True
        txtCodeBarras.Enabled = True
        cboUnidad.Enabled = True
        txtImagen.Enabled = True
        btnCancelar.Enabled = True
        btnNuevo.Enabled = False
        btnBorrar.Enabled = False
        txtMinimo.Enabled = True
        txtMaximo.Enabled = True
        txtPrecio.Enabled = True
        txtPrecioVenta.Enabled = True
    End Sub

    Private Sub actualizar_producto()

        Dim connect As New MySqlConnection
        Dim command As New MySqlCommand
        Dim da As New MySqlDataAdapter
        Dim tabla As New DataTable

        Dim ds As DataSet = New DataSet()

        Try

            If cboDescripcion.Text <> String.Empty And txtCodigo.Text <> String.Empty And cboUnidad.Text <> String.Empty And txtPrecio.Text <> String.Empty And txtPrecioVenta.Text <> String.Empty Then
                connect.ConnectionString = strconexion
                Dim rowCount As Integer
                Dim Summcd As String = "UPDATE CATALOGO SET CODIGO = (@codigo), DESCRIPCION =(@descripcion), COD_BARRAS =(@codbarras)," &
                                                           " UNIDAD =(@unidad), IMAGEN =(@imagen), MIN =(@min), MAX =(@max)," &
                                                           " PRECIOU =(@preciou), PRECIOV =(@preciov) WHERE CODIGO = (@codigo) "
                connect.Open()
                command = New MySqlCommand(Summcd, connect)
                command.Parameters.AddWithValue("@codigo", txtCodigo.Text)
                command.Parameters.AddWithValue("@descripcion", cboDescripcion.Text)
                command.Parameters.AddWithValue("@codbarras", txtCodeBarras.Text)
                command.Parameters.AddWithValue("@unidad", cboUnidad.Text)
                command.Parameters.AddWithValue("@imagen", txtImagen.Text)
                command.Parameters.AddWithValue("@min", txtMinimo.Text)
                command.Parameters.AddWithValue("@max", txtMaximo.Text)
                command.Parameters.AddWithValue("@preciou", txtPrecio.Text)
                command.Parameters.AddWithValue("@preciov", txtPrecioVenta.Text)

                ' A code edited after Modificar matches no row, and nothing is saved.
                rowCount = command.ExecuteNonQuery
                ' The form stays in edit mode on this exit, so the user can correct the code and
                ' press Actualizar again.
                If rowCount = 0 Then
                    MsgBox("No se encontró el registro a modificar", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Alerta")
                    Exit Sub
                End If
                MsgBox("Registro Modificado", MsgBoxStyle.Information, "Aviso")

                ' This returns to browse mode only after a row was actually modified. The reload
                ' picks up a changed description.
                btnActualizar.Enabled = False
                btnGuardar.Enabled = False
                cargar_productos()
                txtCodigo.Enabled = False
                txtCodeBarras.Enabled = False
                cboUnidad.Enabled = False
                btnCancelar.Enabled = False
                btnBorrar.Enabled = True
                btnNuevo.Enabled = True
                btnModificar.Enabled = True
                txtImagen.Enabled = False
                txtMinimo.Enabled = False
                txtMaximo.Enabled = False
                txtPrecio.Enabled = False
                txtPrecioVenta.Enabled = False
            Else
                MsgBox("Llena todos los Campos Obligatorios", MsgBoxStyle.Critical, "Alerta")
                Exit Sub
            End If

        Catch ex As Exception
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            If connect.State = ConnectionState.Open Then connect.Close()
        End Try


    End Sub

    ''' <summary>
    ''' The same strict minimum-below-maximum rule used by Guardar is applied before any update.
    ''' </summary>
    Private Sub btnActualizar_Click(sender As Object, e As EventArgs) Handles btnActualizar.Click
        If Val(txtMinimo.Text) < Val(txtMaximo.Text) Then
            actualizar_producto()
        Else
            MsgBox("No puede ser mayor el valor Minimo que el Maximo", MsgBoxStyle.Critical, "Valores")
        End If
    End Sub

    Private Sub btnBorrar_Click(sender As Object, e As EventArgs) Handles btnBorrar.Click
        borrar_producto()
    End Sub

    ''' <summary>
    ''' Deactivates the product with the current code by setting ESTADO to '0'. The row stays in
    ''' CATALOGO and can be restored through activar_producto. The confirmation is shown whatever
    ''' the affected-row count is.
    ''' </summary>
    Private Sub borrar_producto()

        Dim connect As New MySqlConnection
        Dim command As New MySqlCommand
        Dim da As New MySqlDataAdapter
        Dim tabla As New DataTable

        Dim ds As DataSet = New DataSet()

        Try

            connect.ConnectionString = strconexion
            Dim rowCount As Integer
            Dim Summcd As String = "UPDATE CATALOGO SET ESTADO = ('0') WHERE CODIGO = (@codigo) "
            connect.Open()
            command = New MySqlCommand(Summcd, connect)
            command.Parameters.AddWithValue("@codigo", txtCodigo.Text)

            rowCount = command.ExecuteNonQuery
            MsgBox("Producto Deshabilitado", MsgBoxStyle.Information, "Aviso")
            ' The fields are cleared and the combo reloaded, so the deactivated product leaves the
            ' active list.
            txtCodigo.Text = ""
            txtCodeBarras.Text = ""
            cboUnidad.Text = ""
            txtImagen.Text = ""
            cboDescripcion.Text = ""
            txtMinimo.Text = ""
            txtMaximo.Text = ""
            txtPrecio.Text = ""
            txtPrecioVenta.Text = ""
            cargar_productos()

        Catch ex As Exception
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            If connect.State = ConnectionState.Open Then connect.Close()
        End Try


    End Sub

    ''' <summary>
    ''' Fills the fields from the first CATALOGO row whose description equals the combo text. If
    ''' several rows share a description, only the first row's values are shown.
    ''' </summary>
    Private Sub cboDescripcion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboDescripcion.SelectedIndexChanged
        Dim connect As New MySqlConnection
        Dim command As New MySqlCommand
        Dim da As New MySqlDataAdapter
        Dim tabla As New DataTable

        Dim ds As DataSet = New DataSet()

        Dim descripcion As String

        descripcion = cboDescripcion.Text.ToString

        Try

            connect.ConnectionString = strconexion
            Dim strSelect As String

            connect.Open()
            strSelect = String.Format("SELECT * FROM CATALOGO WHERE DESCRIPCION = @descripcion")

            da.SelectCommand = New MySqlCommand(strSelect, connect)
            da.SelectCommand.Parameters.AddWithValue("@descripcion", descripcion)
            da.Fill(ds, "CATALOGO")

            ' When nothing matches, for example when the text has been typed by hand, the fields
            ' keep their previous values.
            If ds.Tables("CATALOGO").DefaultView.Count > 0 Then
                txtCodigo.Text = ds.Tables("CATALOGO").Rows(0).Item("CODIGO").ToString.Trim
                txtCodeBarras.Text = ds.Tables("CATALOGO").Rows(0).Item("COD_BARRAS").ToString.Trim
                cboUnidad.Text = ds.Tables("CATALOGO").Rows(0).Item("UNIDAD").ToString.Trim
                txtImagen.Text = ds.Tables("CATALOGO").Rows(0).Item("IMAGEN").ToString.Trim
                txtMinimo.Text = ds.Tables("CATALOGO").Rows(0).Item("MIN").ToString.Trim
                txtMaximo.Text = ds.Tables("CATALOGO").Rows(0).Item("MAX").ToString.Trim
                txtPrecio.Text = ds.Tables("CATALOGO").Rows(0).Item("PRECIOU").ToString.Trim
                txtPrecioVenta.Text = ds.Tables("CATALOGO").Rows(0).Item("PRECIOV").ToString.Trim
                ' An empty IMAGEN clears the picture. A stored path that is missing on this
                ' machine shows a notice and also clears the picture.
                If ds.Tables("CATALOGO").Rows(0).Item("IMAGEN").ToString.Trim <> String.Empty Then
                    ' On this single-line If, both the notice and the clearing of the picture
                    ' belong to the Else part.
                    If IO.File.Exists(txtImagen.Text) Then ptrProducto.Image = Image.FromStream(IO.File.OpenRead(txtImagen.Text)) Else MsgBox("La Imagen no Se encuentra en el equipo", MsgBoxStyle.Information, "Archivo") : ptrProducto.Image = Nothing
                Else
                    ptrProducto.Image = Nothing
                End If
            End If

        Catch ex As Exception
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            If connect.State = ConnectionState.Open Then connect.Close()
        End Try

        ' Any selection change disables Actualizar and Guardar, so after switching products the
        ' user has to press Modificar or Nuevo again before saving.
        btnActualizar.Enabled = False
        btnGuardar.Enabled = False

    End Sub

    ''' <summary>
    ''' Lets the user pick an image and makes sure the stored path points into the TALVEBEX\Catalogo
    ''' folder under str. A file chosen elsewhere is copied into that folder, and the copy's path is
    ''' saved.
    ''' </summary>
    Private Sub txtImagen_Click(sender As Object, e As EventArgs) Handles txtImagen.Click

        OpenFileDialog1.InitialDirectory = str.Trim & "\" & "TALVEBEX\Catalogo\"
        ' "Logo" is offered as the default file name when the dialog opens.
        OpenFileDialog1.FileName = "Logo"
        Dim DialogResult As DialogResult

        DialogResult = OpenFileDialog1.ShowDialog

        If DialogResult = Windows.Forms.DialogResult.OK Then
            Dim miImagen As String

            miImagen = OpenFileDialog1.FileName
            ' GetDirectoryName returns the folder without a trailing backslash, so the comparison
            ' omits it. For example, with str.Trim "C:\Data", choosing
            ' "C:\Data\TALVEBEX\Catalogo\a.jpg" keeps the path as is. The match is an exact string
            ' comparison.
            If IO.Path.GetDirectoryName(OpenFileDialog1.FileName) = str.Trim & "\TALVEBEX\Catalogo" Then
                txtImagen.Text = miImagen
            Else
                ' CreateDirectory does nothing when the folder already exists. The copy overwrites
                ' any catalog file with the same name.
                IO.Directory.CreateDirectory(str.Trim & "\TALVEBEX\Catalogo")
                IO.File.Copy(miImagen, str.Trim & "\" & "TALVEBEX\Catalogo\" & IO.Path.GetFileName(OpenFileDialog1.FileName), True)
                txtImagen.Text = str.Trim & "\" & "TALVEBEX\Catalogo\" & IO.Path.GetFileName(OpenFileDialog1.FileName)
            End If
            ' The preview is loaded from the path now held in the text box, which is the copied
            ' file when a copy was made.
            ptrProducto.Image = Image.FromStream(IO.File.OpenRead(txtImagen.Text))
        End If
    End Sub

    Private Sub btnActivar_Click(sender As Object, e As EventArgs) Handles btnActivar.Click
        activar_producto()
    End Sub

    ''' <summary>
    ''' Restores a deactivated product by setting ESTADO back to '1' for the current code. The
    ''' fields are then cleared and the list reloaded, just as in borrar_producto.
    ''' </summary>
    Private Sub activar_producto()

        Dim connect As New MySqlConnection
        Dim command As New MySqlCommand
        Dim da As New MySqlDataAdapter
        Dim tabla As New DataTable

        Dim ds As DataSet = New DataSet()

        Try

            connect.ConnectionString = strconexion
            Dim rowCount As Integer
            Dim Summcd As String = "UPDATE CATALOGO SET ESTADO = ('1') WHERE CODIGO = (@codigo) "
            connect.Open()
            command = New MySqlCommand(Summcd, connect)
            command.Parameters.AddWithValue("@codigo", txtCodigo.Text)

            rowCount = command.ExecuteNonQuery
            MsgBox("Producto Habilitado", MsgBoxStyle.Information, "Aviso")
            txtCodigo.Text = ""
            txtCodeBarras.Text = ""
            cboUnidad.Text = ""
            txtImagen.Text = ""
            cboDescripcion.Text = ""
            txtMinimo.Text = ""
            txtMaximo.Text = ""
            txtPrecio.Text = ""
            txtPrecioVenta.Text = ""
            cargar_productos()

        Catch ex As Exception
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            If connect.State = ConnectionState.Open Then connect.Close()
        End Try


    End Sub

    ''' <summary>
    ''' Toggling the checkbox switches the combo between active and inactive products.
    ''' </summary>
    Private Sub chkInactivos_CheckedChanged(sender As Object, e As EventArgs) Handles chkInactivos.CheckedChanged
        cargar_productos()
    End Sub
End Class
