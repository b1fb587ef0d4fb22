' Stand-in for the stamping provider's SDK and service (Profact.TimbraCFDI), written for this
' project: the answers of the stamping service, with the members the program calls.
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports QRCoder

Namespace Profact.TimbraCFDI

    Public Class ResultadoConsulta
        Public Property Exitoso As Boolean
        Public Property Descripcion As String
        Friend Property Xml As String

        Friend Sub New()
        End Sub

        ' Writes the stamped XML (UTF-8) as ruta & archivo (the callers end ruta with "\").
        Public Function GuardaXml(ruta As String, archivo As String) As Boolean
            If Not Exitoso Then Return False
            Try
                File.WriteAllText(RutaDe(ruta, archivo), Xml, New UTF8Encoding(False))
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        ' Writes the QR image (PNG data) of the CFDI verification text under the name given.
        Public Function GuardaCodigoBidimensional(ruta As String, archivo As String) As Boolean
            If Not Exitoso Then Return False
            Try
                Dim datos = Conector.DatosDe(Xml)
                Dim total = Decimal.Parse(datos(2), CultureInfo.InvariantCulture)
                Dim texto = "?re=" & datos(0) & "&rr=" & datos(1) &
                            "&tt=" & total.ToString("0000000000.000000", CultureInfo.InvariantCulture) & "&id=" & datos(3)
                Using generador As New QRCodeGenerator()
                    Using codigo = generador.CreateQrCode(texto, QRCodeGenerator.ECCLevel.M)
                        File.WriteAllBytes(RutaDe(ruta, archivo), New PngByteQRCode(codigo).GetGraphic(4))
                    End Using
                End Using
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        Private Shared Function RutaDe(carpeta As String, archivo As String) As String
            If carpeta.EndsWith("\") OrElse carpeta.EndsWith("/") Then Return carpeta & archivo
            Return Path.Combine(carpeta, archivo)
        End Function
    End Class

    Public Class ResultadoTimbre
        Inherits ResultadoConsulta
        Public Property FolioUUID As String
        Public Property No_Certificado As String
        Public Property No_Certificado_SAT As String
        Public Property FechaCertificacion As String
        Public Property SelloCFDI As String
        Public Property SelloSAT As String
        Public Property CadenaTimbre As String
    End Class

    Public Class ResultadoCancelacion
        Public Property Exitoso As Boolean
        Public Property Descripcion As String
    End Class

    Public Class ResultadoConsultaTimbres
        Public Property Exitoso As Boolean
        Public Property Descripcion As String
        Public Property Disponibles As Integer
    End Class

End Namespace
