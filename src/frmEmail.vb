' Shows a send form for one invoice or payroll receipt and emails its files over SMTP. On load it
' sets the attachment checkboxes from estado. It then reads the issuer's sender address and mail
' server settings by rfc, and the client's addresses by cliente, into shared values and text
' boxes. EnvioMail starts BackgroundWorker1, whose DoWork builds the message from those boxes and
' values, attaches files from the folder named after rfc and factura, sends it and records the
' outcome through agregar_proceso. RunWorkerCompleted reports any exception DoWork lets escape,
' and cargarEmisor must have run before a send because it fills the server settings DoWork reads.
Imports MySql.Data.MySqlClient
Imports System.Windows.Forms
Imports System.Drawing.Color
Imports System.IO
Imports System.Net.Mail

Public Class frmEmail

    Private Sub frmEmail_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed
        frmMdi.btnEnviarEmail.Enabled = False
    End Sub

    Private Sub frmEmail_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        txtDe.Text = ""
        txtPara.Text = ""
        txtCc.Text = ""
        txtEmisor.Text = ""
        ' Load enables btnEnviarEmail and the Disposed handler disables it again, so frmMdi's send
        ' button works only while this form exists.
        frmMdi.btnEnviarEmail.Enabled = True
        frmMdi.btnEmail.Enabled = False


        ' Any other estado leaves the checkboxes as they were, and DoWork then attaches nothing.
        If estado = "ACTIVA" Then
            chkPdf.Checked = True
            chkXml.Checked = True
            chkPdf.Enabled = True
            chkXml.Enabled = True
            chkPdfCancelada.Checked = False
            chkPdfCancelada.Enabled = False
        ElseIf estado = "CANCELADO" Then
            chkPdf.Checked = False
            chkXml.Checked = False
            chkPdf.Enabled = False
            chkXml.Enabled = False
            chkPdfCancelada.Checked = True
            chkPdfCancelada.Enabled = True
        End If

        ' cargarEmisor looks up by rfc and cargarCorreos by cliente. When a lookup finds no row,
        ' the module values keep whatever they held before, but for the addresses of another
        ' client, which cargarCorreos clears first.
        cargarEmisor()
        cargarCorreos()
        ' These boxes are filled only after both lookups because the lookups set email1 and email2
        ' and may replace them.
        txtPara.Text = email1
        txtCc.Text = email2
        txtEmisor.Text = rfc


        posXanimacion = 750
        posYanimacion = 50

        frmAnimacion.Show(frmMdi)

    End Sub


    ''' <summary>
    ''' RunWorkerAsync returns at once; calling it again while the worker is still busy throws
    ''' InvalidOperationException.
    ''' </summary>
    Public Sub EnvioMail()

        BackgroundWorker1.RunWorkerAsync()

    End Sub

    ''' <summary>
    ''' Only the first matching CUENTAS row is read, and both addresses are trimmed. A failed
    ''' connection or query shows a message and keeps the cleared values, and Finally closes the
    ''' connection in either case.
    ''' </summary>
    Sub cargarCorreos()

        Dim sqlDbconexion As New MySql.Data.MySqlClient.MySqlConnection
        Dim sqlDbcomando As New MySql.Data.MySqlClient.MySqlCommand
        Dim sqlDbdataAdapter As New MySqlDataAdapter
        Dim sqldatatable As New DataTable
        Dim sqlDbDataSet As New DataSet
        ' A payroll receipt keeps email1, the employee's address that frmNomina loaded.
        If Not factura.Contains("Nomina") Then email1 = String.Empty
        email2 = String.Empty

        Try

            sqlDbconexion.ConnectionString = strconexion
            sqlDbconexion.Open()
            Dim query As String
            ' The @nombre parameter carries the client name, so quotes in it cannot change the SQL
            ' text.
            query = String.Format("SELECT * FROM CUENTAS WHERE NOMBRE = @nombre")

            sqlDbdataAdapter.SelectCommand = New MySqlCommand(query, sqlDbconexion)
            sqlDbdataAdapter.SelectCommand.Parameters.AddWithValue("@nombre", cliente)
            sqlDbdataAdapter.Fill(sqlDbDataSet, "CUENTAS")
            If sqlDbDataSet.Tables("CUENTAS").DefaultView.Count > 0 Then

                email1 = sqlDbDataSet.Tables("CUENTAS").Rows(0).Item("EMAIL1").ToString.Trim()
                email2 = sqlDbDataSet.Tables("CUENTAS").Rows(0).Item("EMAIL2").ToString.Trim()

            End If


        Catch ex As Exception
            MsgBox("Error:" & ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            If sqlDbconexion.State = ConnectionState.Open Then
                sqlDbconexion.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Reads the first EMISORES row whose RFCEMISOR equals rfc. Its EMAIL goes straight into txtDe,
    ''' which DoWork uses both as the SMTP user name and as the From address, while HOST, PORT,
    ''' PASSMAIL and EST_SSL configure the SmtpClient. On error a message is shown and every value
    ''' keeps what it held.
    ''' </summary>
    Sub cargarEmisor()

        Dim sqlDbconexion As New MySql.Data.MySqlClient.MySqlConnection
        Dim sqlDbcomando As New MySql.Data.MySqlClient.MySqlCommand
        Dim sqlDbdataAdapter As New MySqlDataAdapter
        Dim sqldatatable As New DataTable
        Dim sqlDbDataSet As New DataSet

        Try

            sqlDbconexion.ConnectionString = strconexion
            sqlDbconexion.Open()
            Dim query As String
            query = String.Format("SELECT * FROM EMISORES WHERE RFCEMISOR = @rfc")

            sqlDbdataAdapter.SelectCommand = New MySqlCommand(query, sqlDbconexion)
            sqlDbdataAdapter.SelectCommand.Parameters.AddWithValue("@rfc", rfc)
            sqlDbdataAdapter.Fill(sqlDbDataSet, "EMISORES")
            If sqlDbDataSet.Tables("EMISORES").DefaultView.Count > 0 Then

                rutaLogo = sqlDbDataSet.Tables("EMISORES").Rows(0).Item("LOGO").ToString.Trim()
                strEmisor = sqlDbDataSet.Tables("EMISORES").Rows(0).Item("EMPRESA").ToString.Trim()
                txtDe.Text = sqlDbDataSet.Tables("EMISORES").Rows(0).Item("EMAIL").ToString.Trim()
                strhost = sqlDbDataSet.Tables("EMISORES").Rows(0).Item("HOST").ToString.Trim()
                strport = sqlDbDataSet.Tables("EMISORES").Rows(0).Item("PORT").ToString.Trim()
                strpassmail = sqlDbDataSet.Tables("EMISORES").Rows(0).Item("PASSMAIL").ToString.Trim()
                bolSsl = sqlDbDataSet.Tables("EMISORES").Rows(0).Item("EST_SSL").ToString.Trim()

            End If

        Catch ex As Exception
            MsgBox("Error" & ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            If sqlDbconexion.State = ConnectionState.Open Then
                sqlDbconexion.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Builds and sends the message in two stages: the first Try assembles recipients, attachments
    ''' and body, and the second sends and logs. A missing attachment file shows a message and
    ''' returns before anything is sent.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

        Dim msgM As New System.Net.Mail.MailMessage
        Dim clienteSmtp As New System.Net.Mail.SmtpClient

        ' Port and EnableSsl receive the strings strport and bolSsl, which VB converts on
        ' assignment. Text that does not convert throws InvalidCastException here, outside any
        ' Try, so RunWorkerCompleted reports it.
        clienteSmtp.Credentials = New Net.NetworkCredential(txtDe.Text.Trim(), strpassmail)
        clienteSmtp.Host = strhost
        clienteSmtp.Port = strport
        clienteSmtp.EnableSsl = bolSsl


        Try

            ' MailAddressCollection.Add accepts a comma-separated list. An empty or malformed
            ' address throws ArgumentException or FormatException, which the SmtpException handler
            ' below does not catch: RunWorkerCompleted shows it.
            msgM.To.Add(txtPara.Text.Trim())
            If txtCc.Text <> "" Then
                msgM.CC.Add(txtCc.Text.Trim())
            End If
            ' strEmisor becomes the display name shown beside the sender address, encoded in
            ' UTF-8.
            msgM.From = New System.Net.Mail.MailAddress(txtDe.Text, strEmisor, System.Text.Encoding.UTF8)
            msgM.Subject = txtAsunto.Text.ToString
            msgM.SubjectEncoding = System.Text.Encoding.UTF8
            msgM.BodyEncoding = System.Text.Encoding.UTF8
            msgM.Priority = Net.Mail.MailPriority.High
            msgM.IsBodyHtml = True


            'Para los archivos adjuntos

            If estado = "ACTIVA" Then


                ' The XML is attached before the PDF, and both come from the same document folder.
                If chkXml.Checked = True Then

                    Dim ruta_archivo As String

                    ' A factura name containing "Nomina" selects the nomina folder. For example,
                    ' factura "F100" with rfc "ABC" gives str\TALVEBEX\facturacion\ABC\F100\F100.xml.
                    If factura.Contains("Nomina") Then
                        ruta_archivo = str.Trim() & "\TALVEBEX\Nomina\" & rfc & "\" & factura & "\" & factura & ".xml"
                    Else
                        ruta_archivo = str.Trim() & "\TALVEBEX\facturacion\" & rfc & "\" & factura & "\" & factura & ".xml"
                    End If


                    If System.IO.File.Exists(ruta_archivo) Then

                        ' The Octet type sends the file as generic binary data, and the attachment
                        ' keeps the file's name.
                        Dim adjunto As New Attachment(ruta_archivo, System.Net.Mime.MediaTypeNames.Application.Octet)
                        msgM.Attachments.Add(adjunto)

                    Else
                        MsgBox("El archivo XML no Existe", MsgBoxStyle.Critical, "Error")
                        Exit Sub
                    End If

                End If

                If chkPdf.Checked = True Then
                    Dim ruta_archivo As String

                    If factura.Contains("Nomina") Then
                        ruta_archivo = str.Trim() & "\TALVEBEX\Nomina\" & rfc & "\" & factura & "\" & factura & ".pdf"
                    Else
                        ruta_archivo = str.Trim() & "\TALVEBEX\facturacion\" & rfc & "\" & factura & "\" & factura & ".pdf"
                    End If

                    If System.IO.File.Exists(ruta_archivo) Then

                        Dim adjunto As New Attachment(ruta_archivo, System.Net.Mime.MediaTypeNames.Application.Octet)
                        msgM.Attachments.Add(adjunto)
                    Else
                        MsgBox("El archivo PDF no Existe", MsgBoxStyle.Critical, "Error")
                        Exit Sub
                    End If
                End If

            ElseIf estado = "CANCELADO" Then

                ' A cancelled document sends only the file ending in CANCELACION.pdf; for factura
                ' "F100" that is F100CANCELACION.pdf.
                If chkPdfCancelada.Checked = True Then

                    Dim ruta_archivo As String

                    If factura.Contains("Nomina") Then
                        ruta_archivo = str.Trim() & "\TALVEBEX\Nomina\" & rfc & "\" & factura & "\" & factura & "CANCELACION.pdf"
                    Else
                        ruta_archivo = str.Trim() & "\TALVEBEX\facturacion\" & rfc & "\" & factura & "\" & factura & "CANCELACION.pdf"
                    End If

                    If System.IO.File.Exists(ruta_archivo) Then

                        Dim adjunto As New Attachment(ruta_archivo, System.Net.Mime.MediaTypeNames.Application.Octet)
                        msgM.Attachments.Add(adjunto)

                    Else
                        MsgBox("El archivo PDF Cancelado no Existe", MsgBoxStyle.Critical, "Error")
                        Exit Sub
                    End If

                End If


            End If


            Dim imagen As String
            Dim texto As String

            imagen = rutaLogo

            'Envio de logotipo


            texto = "<html>
                            <head>
                            <title>Facturacion</title>
                            </head>
                            <body>
                            <h3>Envio de factura</h3>
                            <p>Gracias por tu preferencia, Saludos</p>
                            <p><img src='cid:imgLogo'/></p>
                            </body>
                            </html>
                            "

            Dim viewHtml As System.Net.Mail.AlternateView

            viewHtml = System.Net.Mail.AlternateView.CreateAlternateViewFromString(texto, System.Text.Encoding.UTF8, "text/html")

            ' The content id matches the cid:imgLogo reference in texto. With an empty rutaLogo no
            ' resource is linked, so the img has nothing to show. LinkedResource opens the file at
            ' once, so a missing logo throws FileNotFoundException, which reaches
            ' RunWorkerCompleted.
            If imagen <> String.Empty Then
                Dim imagenLogo As System.Net.Mail.LinkedResource
                imagenLogo = New System.Net.Mail.LinkedResource(imagen, "image/jpeg")
                imagenLogo.ContentId = "imgLogo"
                viewHtml.LinkedResources.Add(imagenLogo)
            End If

            ' The same HTML also goes as the body: Mono's SmtpClient sends a lone alternate view
            ' without a body as the body alone and drops its linked logo.
            msgM.Body = texto
            msgM.AlternateViews.Add(viewHtml)

        Catch ex As SmtpException
            MessageBox.Show(ex.ToString(), "Error!", MessageBoxButtons.OK)
            Exit Sub
        End Try

        ' Exceptions from Send other than SmtpException, such as InvalidOperationException for an
        ' empty host, pass through Finally to RunWorkerCompleted without a log entry.
        Try
            clienteSmtp.Send(msgM)
            MessageBox.Show("Mensaje enviado correctamente", "Exito!", MessageBoxButtons.OK)

            ' On success and on failure, archivo_error and strProceso are both set before
            ' agregar_proceso is called. The path is the same factura.txt in the document folder,
            ' and only the strProceso text differs.
            If factura.Contains("Nomina") Then
                archivo_error = str.Trim() & "\TALVEBEX\Nomina\" & rfc & "\" & factura & "\" & factura & ".txt"
            Else
                archivo_error = str.Trim() & "\TALVEBEX\facturacion\" & rfc & "\" & factura & "\" & factura & ".txt"
            End If



            strProceso = "Envio de Correo Completo "

            agregar_proceso()

        Catch ex As SmtpException

            MessageBox.Show(ex.ToString(), "Error!", MessageBoxButtons.OK)

            If factura.Contains("Nomina") Then
                archivo_error = str.Trim() & "\TALVEBEX\Nomina\" & rfc & "\" & factura & "\" & factura & ".txt"
            Else
                archivo_error = str.Trim() & "\TALVEBEX\facturacion\" & rfc & "\" & factura & "\" & factura & ".txt"
            End If

            strProceso = "Error de Envio de Correo: " & ex.ToString
            agregar_proceso()
        Finally
            ' Disposing the message closes the attachments' files.
            msgM.Dispose()
            clienteSmtp.Dispose()
        End Try


    End Sub

    ''' <summary>
    ''' e.Error holds any exception that DoWork did not catch, and only its Message is shown.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As System.Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        If e.Error IsNot Nothing Then
            MsgBox("Error:" & e.Error.Message, MsgBoxStyle.Critical, "Error")
        End If
    End Sub

End Class
