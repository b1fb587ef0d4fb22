' Stand-in for the stamping provider's SDK and service (Profact.TimbraCFDI), written for this
' project: the XML helper the program calls to turn a complement object into an element.
Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization

Namespace Profact.TimbraCFDI

    Public Class XMLUtilerias

        ' The object's XML (no declaration), ready for XmlDocument.LoadXml.
        Public Shared Function SerializaObjeto(objeto As Object, tipo As Type, espacios As XmlSerializerNamespaces) As String
            Dim ajustes As New XmlWriterSettings With {.OmitXmlDeclaration = True}
            Using texto As New StringWriter()
                Using escritor = XmlWriter.Create(texto, ajustes)
                    Dim serializador As New XmlSerializer(tipo)
                    serializador.Serialize(escritor, objeto, espacios)
                End Using
                Return texto.ToString()
            End Using
        End Function

    End Class

End Namespace
