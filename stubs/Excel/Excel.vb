' A plain stand-in for the Excel host program (Microsoft.Office.Interop.Excel): only the members
' that the program calls. It keeps what the code writes into its sheets, and when the application is
' made visible it saves each sheet of each workbook as "<sheet name>.csv" (RFC 4180) in the folder
' named by the environment variable EXCEL_SALIDA, or in <temp folder>/excel when that is not set.
Imports System.Collections.Generic
Imports System.Globalization
Imports System.IO
Imports System.Text

Namespace Microsoft.Office.Interop.Excel

    Public Class Application
        Private _visible As Boolean
        Private ReadOnly _workbooks As New Workbooks()

        Public ReadOnly Property Application As Application
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property Workbooks As Workbooks
            Get
                Return _workbooks
            End Get
        End Property

        ''' <summary>Setting it to True saves every sheet as a CSV file.</summary>
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                If value Then GuardarCsv()
            End Set
        End Property

        Private Sub GuardarCsv()
            Dim carpeta As String = Environment.GetEnvironmentVariable("EXCEL_SALIDA")
            If String.IsNullOrEmpty(carpeta) Then carpeta = Path.Combine(Path.GetTempPath(), "excel")
            Directory.CreateDirectory(carpeta)
            For Each libro As Workbook In _workbooks.Lista
                For Each hoja As Worksheet In libro.Worksheets.Lista
                    File.WriteAllText(Path.Combine(carpeta, hoja.Name & ".csv"), hoja.ACsv(), New UTF8Encoding(False))
                Next
            Next
        End Sub
    End Class

    Public Class Workbooks
        Friend ReadOnly Lista As New List(Of Workbook)

        Public Function Add(Optional Template As Object = Nothing) As Workbook
            Dim libro As New Workbook()
            Lista.Add(libro)
            Return libro
        End Function
    End Class

    Public Class Workbook
        ''' <summary>
        ''' Starts empty: a workbook here has no sheet until Worksheets.Add is called, whereas a new
        ''' Excel workbook already holds its default sheets.
        ''' </summary>
        Private ReadOnly _worksheets As New Sheets()

        Public ReadOnly Property Worksheets As Sheets
            Get
                Return _worksheets
            End Get
        End Property
    End Class

    Public Class Sheets
        Friend ReadOnly Lista As New List(Of Worksheet)

        Public Function Add(Optional Before As Object = Nothing, Optional After As Object = Nothing,
                            Optional Count As Object = Nothing, Optional Type As Object = Nothing) As Object
            ' Before, After, Count and Type are ignored, and one sheet is always appended at the
            ' end; Excel inserts before the active sheet when no position is given and can add
            ' several at once.
            Dim hoja As New Worksheet()
            hoja.Name = "Hoja" & (Lista.Count + 1).ToString(CultureInfo.InvariantCulture)
            Lista.Add(hoja)
            Return hoja
        End Function
    End Class

    Public Class Worksheet
        Friend ReadOnly Valores As New Dictionary(Of Long, Object)
        Friend MaxFila As Integer
        Friend MaxColumna As Integer

        Public Property Name As String = "Hoja1"

        ''' <summary>Cells(r, c) reads or writes the value of one cell.</summary>
        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Me, True)
            End Get
        End Property

        Public ReadOnly Property Rows As Range
            Get
                Return New Range(Me, False)
            End Get
        End Property

        Public ReadOnly Property Columns As Range
            Get
                Return New Range(Me, False)
            End Get
        End Property

        Friend Function ACsv() As String
            Dim sb As New StringBuilder()
            For f As Integer = 1 To MaxFila
                For c As Integer = 1 To MaxColumna
                    If c > 1 Then sb.Append(","c)
                    Dim valor As Object = Nothing
                    Valores.TryGetValue(Clave(f, c), valor)
                    sb.Append(Campo(valor))
                Next
                sb.Append(vbCrLf)
            Next
            Return sb.ToString()
        End Function

        Friend Shared Function Clave(fila As Integer, columna As Integer) As Long
            Return CLng(fila) * 100000L + columna
        End Function

        Private Shared Function Campo(valor As Object) As String
            If valor Is Nothing OrElse TypeOf valor Is DBNull Then Return ""
            Dim texto As String = Convert.ToString(valor, CultureInfo.InvariantCulture)
            If texto.IndexOfAny(New Char() {","c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0 Then
                Return """" & texto.Replace("""", """""") & """"
            End If
            Return texto
        End Function
    End Class

    ''' <summary>
    ''' A range of a sheet. On Cells the default property holds cell values; on Rows and Columns it
    ''' gives a range whose formatting (Font.Bold, HorizontalAlignment, AutoFit) is accepted and ignored.
    ''' </summary>
    Public Class Range
        Private ReadOnly _hoja As Worksheet
        Private ReadOnly _celdas As Boolean

        Friend Sub New(hoja As Worksheet, celdas As Boolean)
            _hoja = hoja
            _celdas = celdas
        End Sub

        Default Public Property Item(RowIndex As Object, Optional ColumnIndex As Object = Nothing) As Object
            Get
                If Not _celdas Then Return New Range(_hoja, False)
                Dim valor As Object = Nothing
                ' Reading gives the stored value itself, Nothing for a cell never written, and not
                ' a Range object as Excel's Cells(r, c) does.
                _hoja.Valores.TryGetValue(Worksheet.Clave(CInt(RowIndex), CInt(ColumnIndex)), valor)
                Return valor
            End Get
            Set(value As Object)
                If Not _celdas Then Return
                Dim fila As Integer = CInt(RowIndex)
                Dim columna As Integer = CInt(ColumnIndex)
                _hoja.Valores(Worksheet.Clave(fila, columna)) = value
                If fila > _hoja.MaxFila Then _hoja.MaxFila = fila
                If columna > _hoja.MaxColumna Then _hoja.MaxColumna = columna
            End Set
        End Property

        Public ReadOnly Property Font As Font = New Font()

        Public Property HorizontalAlignment As Object

        Public Function AutoFit() As Object
            Return True
        End Function
    End Class

    Public Class Font
        Public Property Bold As Object
    End Class

End Namespace
