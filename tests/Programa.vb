Imports System.Configuration
Imports System.IO
Imports System.Reflection
Imports MySql.Data.MySqlClient
Imports Facturacion.My

''' <summary>
''' What the tests share: the program's own App.config in a fresh copy, a data folder for
''' %SystemDrive%, the database of the run, and an answer for every modal box the program shows.
''' </summary>
Public Module Programa
    Public ReadOnly Datos As String = Path.Combine(Path.GetTempPath(), "facturacion-pruebas-" & Process.GetCurrentProcess().Id)
    ''' <summary>Texts of the message boxes answered so far (caption | text).</summary>
    Public ReadOnly Mensajes As New List(Of String)
    ''' <summary>Answer given to a Yes/No box.</summary>
    Public RespuestaSiNo As DialogResult = DialogResult.Yes
    Private iniciado As Boolean
    Private respondedor As Timer

    ''' <summary>
    ''' Points the program's folders at Datos. Mono reads the configuration of the process's exe, so
    ''' probar.sh runs the tests with the program's own config as the runner's.
    ''' </summary>
    Public Sub Iniciar()
        If iniciado Then Return
        iniciado = True
        Directory.CreateDirectory(Datos)
        Environment.SetEnvironmentVariable("SystemDrive", Datos)
        Environment.SetEnvironmentVariable("TIMBRADO_DATOS", Path.Combine(Datos, "timbrado"))
        Environment.SetEnvironmentVariable("EXCEL_SALIDA", Path.Combine(Datos, "excel"))
        Environment.SetEnvironmentVariable("ABIERTOS_LOG", Path.Combine(Datos, "abiertos.log"))
        modFacturacion.strconexion = ConfigurationManager.ConnectionStrings("conexionMysql").ConnectionString
        modFacturacion.str = Datos
    End Sub

    ''' <summary>
    ''' Answers every modal form the program opens on this thread (message boxes, dialogs) while
    ''' the test runs, recording the message boxes' texts.
    ''' </summary>
    Public Sub Responder()
        Iniciar()
        Mensajes.Clear()
        If respondedor IsNot Nothing Then respondedor.Dispose()
        respondedor = New Timer With {.Interval = 50}
        AddHandler respondedor.Tick, AddressOf CerrarModales
        respondedor.Start()
    End Sub

    Private Sub CerrarModales(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms
            If Not f.Modal Then Continue For
            Dim campo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            If campo Is Nothing Then
                f.Close()
            Else
                Mensajes.Add(f.Text & " | " & campo.GetValue(f))
                Dim botones = f.GetType().GetField("msgbox_buttons", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
                f.DialogResult = If(botones = MessageBoxButtons.YesNo, RespuestaSiNo, DialogResult.OK)
            End If
            Return
        Next
    End Sub

    ''' <summary>Lets queued window messages and timers run.</summary>
    Public Sub Esperar(Optional ms As Integer = 200)
        Dim fin = Now.AddMilliseconds(ms)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop While Now < fin
    End Sub

    ''' <summary>A user's click on a control that has no PerformClick (pictures, labels, ribbon buttons).</summary>
    Public Sub Clic(control As Object)
        Dim metodo = control.GetType().GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance)
        metodo.Invoke(control, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>What the desktop's opener (stubs/opener) was asked to open while the action ran.</summary>
    Public Function Abiertos(accion As Action) As String
        Dim registro = Environment.GetEnvironmentVariable("ABIERTOS_LOG")
        File.Delete(registro)
        accion()
        For i = 1 To 50
            If File.Exists(registro) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Return File.ReadAllText(registro)
    End Function

    ''' <summary>The content streams of every page of a PDF, where its text shows as (text) Tj.</summary>
    Public Function TextoPdf(archivo As String) As String
        Dim lector As New iTextSharp.text.pdf.PdfReader(archivo)
        Dim sb As New Text.StringBuilder
        For p = 1 To lector.NumberOfPages
            sb.Append(Text.Encoding.GetEncoding(1252).GetString(lector.GetPageContent(p)))
        Next
        lector.Close()
        Return sb.ToString()
    End Function

    Public Function Consulta(sql As String, ParamArray valores() As Object) As DataTable
        Iniciar()
        Using cn As New MySqlConnection(modFacturacion.strconexion)
            Dim da As New MySqlDataAdapter(sql, cn)
            For i = 0 To valores.Length - 1
                da.SelectCommand.Parameters.AddWithValue("@p" & i, valores(i))
            Next
            Dim dt As New DataTable
            da.Fill(dt)
            Return dt
        End Using
    End Function

    Public Sub Ejecutar(sql As String, ParamArray valores() As Object)
        Iniciar()
        Using cn As New MySqlConnection(modFacturacion.strconexion)
            cn.Open()
            Dim cmd As New MySqlCommand(sql, cn)
            For i = 0 To valores.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, valores(i))
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Logs in through the login form as a user does: the welcome picture, then user, password and
    ''' OK. Returns the main window when it opened.
    ''' </summary>
    Public Function IniciarSesion(usuario As String, contraseña As String) As frmMdi
        Responder()
        Dim login = MyProject.Forms.loginFacturacion
        login.Show()
        Clic(login.ptrInicioSesion)
        login.UsernameTextBox.Text = usuario
        login.PasswordTextBox.Text = contraseña
        login.OK.PerformClick()
        Esperar()
        Return Application.OpenForms.OfType(Of frmMdi)().FirstOrDefault()
    End Function

    ''' <summary>
    ''' Closes every form the test left open. Closing frmMdi calls Application.Exit, whose quit
    ''' message DoEvents takes off the queue, or the next test's message boxes would close unseen.
    ''' </summary>
    Public Sub Cerrar()
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
        Application.DoEvents()
    End Sub
End Module
