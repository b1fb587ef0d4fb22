' Lets the user pick an issuing company, loads its mail settings and client addresses from MySQL,
' and sends one HTML message to all of that company's clients. On load the combo box is filled
' with company names. Choosing one copies that company's row into shared variables (logo path,
' sender, SMTP host, port, password, SSL flag) and rebuilds the recipient list. mandar_correos
' reads those variables, so a company must be selected before sending. The message goes to the
' sender's own address, with every client in blind copy and an optional image or file.
Imports MySql.Data.MySqlClient
Imports System.IO
Imports System.Net.Mail

Public Class frmCorreoTalvebex

    Private Sub frmCorreoTalvebex_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cargar_emisores()
    End Sub

    ''' <summary>
    ''' Binding the table as DataSource selects its first row, which raises SelectedIndexChanged and
    ''' so loads the first company's settings and recipients right after the form opens.
    ''' </summary>
    Private Sub cargar_emisores()
        Dim cn As New MySqlConnection
        Dim cmd As New MySqlCommand
        Dim da As New MySqlDataAdapter
        Dim dt As New DataTable
        Dim ds As New DataSet
        Dim str_select As String

        Try
            cn.ConnectionString = strconexion
            cn.Open()
            str_select = "SELECT DISTINCT EMPRESA FROM EMISORES ORDER BY EMPRESA asc"
            da.SelectCommand = New MySqlCommand(str_select, cn)
            da.Fill(ds)
            cboEmisor.DisplayMember = ds.Tables(0).Columns(0).Caption.ToString()
            cboEmisor.DataSource = ds.Tables(0)
        Catch ex As Exception
            ' On failure the error is only shown, and the combo box stays empty, so nothing
            ' further is loaded.
            MsgBox("Error" + ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
        End Try
    End Sub

    Private Sub cboEmisor_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboEmisor.SelectedIndexChanged
        cargarEmisor()
    End Sub

    ''' <summary>
    ''' Only the first matching EMISORES row is used. If no row matches, the shared settings and
    ''' txtDe/txtPara keep the previous company's values.
    ''' </summary>
    Private Sub cargarEmisor()
        Dim cn As New MySqlConnection
        Dim cmd As New MySqlCommand
        Dim da As New MySqlDataAdapter
        Dim dt As New DataTable
        Dim ds As New DataSet
        Dim str_select As String

        Dim emisor As String = cboEmisor.Text.ToString()

        Try
            cn.ConnectionString = strconexion
            cn.Open()

            str_select = "SELECT * FROM EMISORES WHERE EMPRESA = @emisor"

            da.SelectCommand = New MySqlCommand(str_select, cn)
            da.SelectCommand.Parameters.AddWithValue("@emisor", emisor)
            da.Fill(ds, "EMISORES")

            ' With no filter on the view, DefaultView.Count equals the number of rows returned.
            If (ds.Tables("EMISORES").DefaultView.Count > 0) Then

                rutaLogo = ds.Tables("EMISORES").Rows(0).Item("LOGO").ToString().Trim
                email1 = ds.Tables("EMISORES").Rows(0).Item("EMAIL").ToString().Trim
                strhost = ds.Tables("EMISORES").Rows(0).Item("HOST").ToString().Trim
                strport = ds.Tables("EMISORES").Rows(0).Item("PORT").ToString().Trim
                strpassmail = ds.Tables("EMISORES").Rows(0).Item("PASSMAIL").ToString().Trim
                bolSsl = ds.Tables("EMISORES").Rows(0).Item("EST_SSL").ToString().Trim

                txtDe.Text = email1

                cargar_destinatrios()

            End If

        Catch ex As Exception
            MsgBox("Error" + ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
        End Try

    End Sub


    ''' <summary>
    ''' Builds the recipient text as a comma-separated list of CORREO values for clients whose
    ''' account belongs to the selected company. The query has no DISTINCT, so one address can
    ''' appear more than once.
    ''' </summary>
    Sub cargar_destinatrios()
        Dim cn As New MySqlConnection
        Dim cmd As New MySqlCommand
        Dim da As New MySqlDataAdapter
        Dim dt As New DataTable
        Dim ds As New DataSet
        Dim str_select As String

        Dim emisor As String = cboEmisor.Text.ToString()

        ' Cleared first so that a failed query or zero rows leaves an empty list rather than the
        ' previous company's addresses.
        txtPara.Text = ""

        Try
            cn.ConnectionString = strconexion
            cn.Open()

            str_select = "SELECT a.CORREO, a.CLIENTE, b.NOMBRE, b.EMISOR FROM DIRECTORIO a, CUENTAS b  WHERE a.CLIENTE = b.NOMBRE AND b.EMISOR = @emisor ORDER BY a.CORREO ASC"

            da.SelectCommand = New MySqlCommand(str_select, cn)
            da.SelectCommand.Parameters.AddWithValue("@emisor", emisor)
            da.Fill(ds)

            For Each fila As DataRow In ds.Tables(0).Rows
                txtPara.Text += (fila("CORREO") & ", ")
            Next

            If txtPara.TextLength > 0 Then
                txtPara.Text = Mid(txtPara.Text, 1, txtPara.TextLength - 2)
            End If

        Catch ex As Exception
            MsgBox("Error" + ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            If cn.State = ConnectionState.Open Then
                cn.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' The chosen path lives only in lbAdjunto.Text, which mandar_correos reads to decide whether
    ''' and how to attach the file.
    ''' </summary>
    Private Sub PictureBox2_Click(sender As Object, e As EventArgs) Handles PictureBox2.Click

        Dim res As DialogResult = Me.OpenFileDialog1.ShowDialog()

        If res = Windows.Forms.DialogResult.OK Then
            Dim fileSelected As String = Me.OpenFileDialog1.FileName
            lbAdjunto.Text = fileSelected
            btnQuitarAdjunto.Visible = True
        End If

    End Sub

    Sub mandar_correos()

        Using mme As New System.Net.Mail.MailMessage
        Dim SmtpMailObj As New System.Net.Mail.SmtpClient

        Try
            ' The login user is the From text box, so editing txtDe changes both the sender and
            ' the SMTP account.
            SmtpMailObj.Credentials = New System.Net.NetworkCredential(txtDe.Text.Trim, strpassmail)
            SmtpMailObj.Host = strhost
            ' strport is converted implicitly to Integer. A non-numeric PORT throws here.
            SmtpMailObj.Port = strport
            ' bolSsl holds the EST_SSL text, and VB converts it to Boolean here. "True"/"False"
            ' and numeric strings convert, and anything else throws into the Catch below.
            SmtpMailObj.EnableSsl = bolSsl

            ' The sender is also the only visible recipient, while the clients receive it through
            ' Bcc.
            mme.To.Add(txtDe.Text.Trim)
            ' Bcc.Add parses the comma-separated list built by cargar_destinatrios, so every
            ' client goes in blind copy. An empty list makes Add throw ArgumentException.
            mme.Bcc.Add(txtPara.Text.Trim)
            mme.From = New MailAddress(txtDe.Text, cboEmisor.Text, System.Text.Encoding.UTF8)
            mme.Subject = txtAsunto.Text.ToString()
            mme.SubjectEncoding = System.Text.Encoding.UTF8
            mme.BodyEncoding = System.Text.Encoding.UTF8
            mme.Priority = MailPriority.High
            mme.IsBodyHtml = True

            Dim rutaDelLogo As String = rutaLogo
            ' CRLF is replaced before lone LF. Reversing the order would leave a stray CR before
            ' each break. For example, "a" CRLF "b" becomes "a<br/>b".
            Dim mensaje As String = txtMensaje.Text.Replace(vbNewLine, "<br/>").Replace(vbLf, "<br/>")

            ' This is a case-sensitive substring test on the whole path, so a file named FOTO.JPG
            ' takes the plain attachment branch instead.
            If (lbAdjunto.Text.Contains(".jpeg") Or lbAdjunto.Text.Contains(".png") Or lbAdjunto.Text.Contains(".jpg")) Then

                Dim cuerpo As String = "<html>
                            <head>
                            <title>" + Me.txtAsunto.Text + "</title>
                            </head>
                            <body>
                            <p>" + mensaje + "</p>
                            <p><img src='cid:imgFondo'/></p>
                            <p><br/></p>
                            <p><img src='cid:imgLogo'/></p>
                            </body>
                            </html>
                            "

                Dim av As AlternateView = AlternateView.CreateAlternateViewFromString(cuerpo, System.Text.Encoding.UTF8, "text/html")

                ' The logo is always labelled image/jpeg whatever its real type. Opening a missing
                ' logo file throws, which ends in the Catch below without sending.
                Dim logo As LinkedResource = New LinkedResource(rutaDelLogo, "image/jpeg")
                logo.ContentId = "imgLogo"

                av.LinkedResources.Add(logo)

                If lbAdjunto.Text <> String.Empty Then
                    If File.Exists(lbAdjunto.Text) Then

                        ' The content type is chosen from the path text, so any path containing
                        ' ".png" is sent as PNG and everything else as JPEG. The image is placed
                        ' inline through cid:imgFondo.
                        Dim adjunto As LinkedResource = New LinkedResource(lbAdjunto.Text, If(lbAdjunto.Text.Contains(".png"), "image/png", "image/jpeg"))
                        adjunto.ContentId = "imgFondo"

                        av.LinkedResources.Add(adjunto)

                    Else
                        MsgBox("El archivo XML no Existe", MsgBoxStyle.Critical, "Error")
                        Exit Sub
                    End If


                End If

                mme.Body = cuerpo ' Mono sends a lone alternate view without a body without its images
                mme.AlternateViews.Add(av)

            Else

                If lbAdjunto.Text <> String.Empty Then
                    If File.Exists(lbAdjunto.Text) Then

                        Dim attachment As System.Net.Mail.Attachment
                        ' Files that are not images are attached as application/octet-stream, so
                        ' mail clients treat them as a generic download.
                        attachment = New System.Net.Mail.Attachment(lbAdjunto.Text, Net.Mime.MediaTypeNames.Application.Octet)

                        mme.Attachments.Add(attachment)

                    Else
                        MsgBox("El archivo XML no Existe", MsgBoxStyle.Critical, "Error")
                        Exit Sub
                    End If
                End If

                Dim cuerpo As String = "<html>
                            <head>
                            <title>" + Me.txtAsunto.Text + "</title>
                            </head>
                            <body>
                            <p>" + mensaje + "</p>
                            <p><img src='cid:imgLogo'/></p>
                            </body>
                            </html>
                            "

                Dim av As AlternateView = AlternateView.CreateAlternateViewFromString(cuerpo, System.Text.Encoding.UTF8, "text/html")

                Dim logo As LinkedResource = New LinkedResource(rutaDelLogo, "image/jpeg")
                logo.ContentId = "imgLogo"

                av.LinkedResources.Add(logo)

                mme.Body = cuerpo
                mme.AlternateViews.Add(av)
            End If


        Catch ex As Exception
            ' Any failure while building the message, such as an empty recipient list, a bad port,
            ' a bad SSL value or a missing file, is reported here, and nothing is sent.
            MessageBox.Show(ex.ToString, "Error!", MessageBoxButtons.OK)
            Exit Sub
        End Try


        Try
            ' Only SmtpException is caught. Any other exception from Send leaves the method after
            ' Finally disposes the client.
            SmtpMailObj.Send(mme)
            MessageBox.Show("Mensaje enviado correctamente", "Exito!", MessageBoxButtons.OK)
        Catch ex As SmtpException
            MessageBox.Show(ex.ToString, "Error!", MessageBoxButtons.OK)
        Finally
            SmtpMailObj.Dispose()
        End Try
        End Using

    End Sub

    Private Sub btnEnviar_Click(sender As Object, e As EventArgs) Handles btnEnviar.Click
        mandar_correos()
    End Sub

    ''' <summary>
    ''' Clearing the label is what removes the attachment, because mandar_correos attaches nothing
    ''' when lbAdjunto.Text is empty.
    ''' </summary>
    Private Sub btnQuitarAdjunto_Click(sender As Object, e As EventArgs) Handles btnQuitarAdjunto.Click

        lbAdjunto.Text = String.Empty
        btnQuitarAdjunto.Visible = False

    End Sub

End Class
