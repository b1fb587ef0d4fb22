' Stand-in for the stamping provider's SDK and service (Profact.TimbraCFDI), written for this
' project: the connector, as a local stamping service with the members the program calls. It seals
' and stamps what it is given with RSA keys it makes once, and keeps every stamped CFDI and every
' cancellation in its data folder: %TIMBRADO_DATOS%, else <temp>/timbrado.
Imports System.Globalization
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports System.Xml
Imports System.Xml.Serialization

Namespace Profact.TimbraCFDI

    Public Class Conector
        Friend Const NsTfd As String = "http://www.sat.gob.mx/TimbreFiscalDigital"

        ' The provider's stamp balance is a purchase: unpaid, it is 0. Only a test sets another value.
        Public Shared Property TimbresDisponibles As Integer

        ' The mode (test or production) and the credential are accepted as given, not checked.
        Public Sub New(modo As Boolean)
        End Sub

        Public Sub EstableceCredenciales(credencial As String)
        End Sub

        ''' <summary>
        ''' The rfc is ignored, and the query always succeeds with the shared balance.
        ''' </summary>
        Public Function ObtieneTimbresDisponibles(rfc As String) As ResultadoConsultaTimbres
            Return New ResultadoConsultaTimbres With {.Exitoso = True, .Disponibles = TimbresDisponibles}
        End Function

        Public Function TimbraCFDI(comprobante As Comprobante) As ResultadoTimbre
            Dim falta = QueFalta(comprobante)
            If falta IsNot Nothing Then Return New ResultadoTimbre With {.Descripcion = falta}

            ' Seal: cadena original of the comprobante, signed with the issuer's key (csd).
            Dim csd = Llave("csd")
            comprobante.version = "3.2"
            comprobante.sello = Nothing
            comprobante.noCertificado = NumeroCertificado(csd)
            ' The certificado written here is the public key as a CSP blob in base64, not the
            ' base64 X.509 certificate that the CFDI 3.2 attribute holds.
            comprobante.certificado = Convert.ToBase64String(csd.ExportCspBlob(False))
            comprobante.sello = Firma(csd, CadenaOriginal(XmlDe(comprobante).DocumentElement))
            Dim doc = XmlDe(comprobante)

            ' Stamp: the TimbreFiscalDigital 1.0, signed with the service's own key (sat).
            Dim sat = Llave("sat")
            Dim uuid = Guid.NewGuid().ToString().ToUpperInvariant()
            Dim fecha = Date.Now.ToString("yyyy-MM-ddTHH:mm:ss", CultureInfo.InvariantCulture)
            Dim noCertificadoSat = NumeroCertificado(sat)
            Dim cadena = "||1.0|" & uuid & "|" & fecha & "|" & comprobante.sello & "|" & noCertificadoSat & "||"
            Dim selloSat = Firma(sat, cadena)

            Dim tfd = doc.CreateElement("tfd", "TimbreFiscalDigital", NsTfd)
            tfd.SetAttribute("version", "1.0")
            tfd.SetAttribute("UUID", uuid)
            tfd.SetAttribute("FechaTimbrado", fecha)
            tfd.SetAttribute("selloCFD", comprobante.sello)
            tfd.SetAttribute("noCertificadoSAT", noCertificadoSat)
            tfd.SetAttribute("selloSAT", selloSat)
            Dim complemento = doc.DocumentElement("Complemento", Comprobante.NsCfdi)
            If complemento Is Nothing Then
                complemento = doc.CreateElement("cfdi", "Complemento", Comprobante.NsCfdi)
                doc.DocumentElement.AppendChild(complemento)
            End If
            complemento.AppendChild(tfd)

            Dim xml = TextoXml(doc)
            File.WriteAllText(ArchivoCfdi(uuid), xml, New UTF8Encoding(False))

            Return New ResultadoTimbre With {
                .Exitoso = True, .Descripcion = "Comprobante timbrado: " & uuid, .Xml = xml,
                .FolioUUID = uuid, .No_Certificado = comprobante.noCertificado,
                .No_Certificado_SAT = noCertificadoSat, .FechaCertificacion = fecha,
                .SelloCFDI = comprobante.sello, .SelloSAT = selloSat, .CadenaTimbre = cadena}
        End Function

        Public Function CancelaCFDI(rfcEmisor As String, uuid As String) As ResultadoCancelacion
            uuid = If(uuid, "").Trim().ToUpperInvariant()
            Dim xml = CfdiDe(rfcEmisor, uuid)
            If xml Is Nothing Then
                Return New ResultadoCancelacion With {.Descripcion = "El UUID " & uuid & " no existe para el RFC " & rfcEmisor}
            End If
            Dim marca = Path.Combine(Carpeta("cancelados"), uuid & ".txt")
            If File.Exists(marca) Then
                Return New ResultadoCancelacion With {.Descripcion = "El UUID " & uuid & " ya estaba cancelado (" & File.ReadAllText(marca) & ")"}
            End If
            Dim fecha = Date.Now.ToString("yyyy-MM-ddTHH:mm:ss", CultureInfo.InvariantCulture)
            File.WriteAllText(marca, fecha)
            Return New ResultadoCancelacion With {.Exitoso = True, .Descripcion = "UUID " & uuid & " cancelado el " & fecha}
        End Function

        Public Function ObtieneCFDI(rfcEmisor As String, uuid As String) As ResultadoConsulta
            uuid = If(uuid, "").Trim().ToUpperInvariant()
            Dim xml = CfdiDe(rfcEmisor, uuid)
            If xml Is Nothing Then
                Return New ResultadoConsulta With {.Descripcion = "El UUID " & uuid & " no existe para el RFC " & rfcEmisor}
            End If
            Return New ResultadoConsulta With {.Exitoso = True, .Descripcion = "CFDI " & uuid, .Xml = xml}
        End Function

        ''' <summary>
        ''' Only these few checks are made here; a stamping service validates the whole comprobante
        ''' against the CFDI schema and the SAT rules before stamping it.
        ''' </summary>
        Private Shared Function QueFalta(c As Comprobante) As String
            If c Is Nothing Then Return "No se recibió el comprobante"
            If c.Emisor Is Nothing OrElse String.IsNullOrWhiteSpace(c.Emisor.rfc) Then Return "Falta el RFC del emisor"
            If c.Receptor Is Nothing OrElse String.IsNullOrWhiteSpace(c.Receptor.rfc) Then Return "Falta el RFC del receptor"
            If c.Conceptos Is Nothing OrElse Array.TrueForAll(c.Conceptos, Function(x) x Is Nothing) Then Return "El comprobante no tiene conceptos"
            If c.total <= 0 AndAlso c.tipoDeComprobante <> ComprobanteTipoDeComprobante.traslado Then Return "Falta el total del comprobante"
            Return Nothing
        End Function

        ' The stored stamped XML of uuid (upper case) when this service stamped it for rfc, else Nothing.
        Private Shared Function CfdiDe(rfc As String, uuid As String) As String
            Dim g As Guid
            If Not Guid.TryParse(uuid, g) Then Return Nothing
            Dim archivo = ArchivoCfdi(uuid)
            If Not File.Exists(archivo) Then Return Nothing
            Dim xml = File.ReadAllText(archivo, Encoding.UTF8)
            Dim datos = DatosDe(xml)
            If Not String.Equals(datos(0), If(rfc, "").Trim(), StringComparison.OrdinalIgnoreCase) Then Return Nothing
            Return xml
        End Function

        ' Emitter RFC, receiver RFC, total and UUID of a stamped XML.
        Friend Shared Function DatosDe(xml As String) As String()
            Dim doc As New XmlDocument()
            doc.LoadXml(xml)
            Dim raiz = doc.DocumentElement
            Dim tfd = raiz("Complemento", Comprobante.NsCfdi)("TimbreFiscalDigital", NsTfd)
            Return {raiz("Emisor", Comprobante.NsCfdi).GetAttribute("rfc"),
                    raiz("Receptor", Comprobante.NsCfdi).GetAttribute("rfc"),
                    raiz.GetAttribute("total"), tfd.GetAttribute("UUID")}
        End Function

        Private Shared Function XmlDe(c As Comprobante) As XmlDocument
            Dim espacios As New XmlSerializerNamespaces()
            espacios.Add("cfdi", Comprobante.NsCfdi)
            Dim doc As New XmlDocument()
            doc.LoadXml(XMLUtilerias.SerializaObjeto(c, GetType(Comprobante), espacios))
            Return doc
        End Function

        Private Shared Function TextoXml(doc As XmlDocument) As String
            Dim ajustes As New XmlWriterSettings With {.Encoding = New UTF8Encoding(False)}
            Using memoria As New MemoryStream()
                Using escritor = XmlWriter.Create(memoria, ajustes)
                    doc.Save(escritor)
                End Using
                Return New UTF8Encoding(False).GetString(memoria.ToArray())
            End Using
        End Function

        ' ||value|value|...||: every attribute value of the comprobante and its parts in document
        ' order, spaces collapsed, leaving out the seal and certificate and any stamp.
        Private Shared Function CadenaOriginal(raiz As XmlElement) As String
            ' The SAT builds the cadena original with its own XSLT, which fixes which attributes
            ' go in and in which order; this one takes every attribute in the order the serializer
            ' wrote them.
            Dim partes As New List(Of String)
            Recorre(raiz, raiz, partes)
            Return "||" & String.Join("|", partes) & "||"
        End Function

        Private Shared Sub Recorre(e As XmlElement, raiz As XmlElement, partes As List(Of String))
            For Each a As XmlAttribute In e.Attributes
                If a.Name = "xmlns" OrElse a.Prefix = "xmlns" OrElse a.Prefix = "xsi" Then Continue For
                If e Is raiz AndAlso (a.Name = "sello" OrElse a.Name = "certificado") Then Continue For
                Dim valor = String.Join(" ", a.Value.Split({" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries))
                If valor <> "" Then partes.Add(valor)
            Next
            For Each hijo In e.ChildNodes
                Dim h = TryCast(hijo, XmlElement)
                If h IsNot Nothing AndAlso h.NamespaceURI <> NsTfd Then Recorre(h, raiz, partes)
            Next
        End Sub

        Private Shared Function Firma(llave As RSA, texto As String) As String
            Dim bytes = Encoding.UTF8.GetBytes(texto)
            ' Signs with SHA-256, whereas CFDI 3.2 and TimbreFiscalDigital 1.0 seals are RSA with
            ' SHA-1.
            Return Convert.ToBase64String(llave.SignData(bytes, HashAlgorithmName.SHA256, RSASignaturePadding.Pkcs1))
        End Function

        ' 20 digits taken from the SHA-256 of the public key.
        Private Shared Function NumeroCertificado(llave As RSACryptoServiceProvider) As String
            Using sha = SHA256.Create()
                Dim h = sha.ComputeHash(llave.ExportCspBlob(False))
                Dim numero As New StringBuilder()
                For i = 0 To 19
                    ' Each digit is one hash byte mod 10, so the number depends only on the public
                    ' key; a real noCertificado is the serial number of the certificate the SAT
                    ' issued.
                    numero.Append(h(i) Mod 10)
                Next
                Return numero.ToString()
            End Using
        End Function

        ' The key pair named nombre, made on first use and kept as llave_<nombre>.xml.
        Private Shared Function Llave(nombre As String) As RSACryptoServiceProvider
            Dim archivo = Path.Combine(Carpeta(""), "llave_" & nombre & ".xml")
            If Not File.Exists(archivo) Then
                Using nueva As New RSACryptoServiceProvider(2048)
                    nueva.PersistKeyInCsp = False
                    File.WriteAllText(archivo, nueva.ToXmlString(True))
                End Using
            End If
            Dim llaveRsa As New RSACryptoServiceProvider()
            llaveRsa.PersistKeyInCsp = False
            llaveRsa.FromXmlString(File.ReadAllText(archivo))
            Return llaveRsa
        End Function

        Private Shared Function ArchivoCfdi(uuid As String) As String
            Return Path.Combine(Carpeta("cfdi"), uuid & ".xml")
        End Function

        Private Shared Function Carpeta(subcarpeta As String) As String
            Dim datos = Environment.GetEnvironmentVariable("TIMBRADO_DATOS")
            If String.IsNullOrEmpty(datos) Then datos = Path.Combine(Path.GetTempPath(), "timbrado")
            Dim carpetaDatos = Path.Combine(datos, subcarpeta)
            Directory.CreateDirectory(carpetaDatos)
            Return carpetaDatos
        End Function
    End Class

End Namespace
