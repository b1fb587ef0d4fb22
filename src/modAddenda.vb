' Reads a CFDI invoice XML whose path is in frmAddenda.txtAddenda. It pulls header values into
' arrayDatos and every cfdi:Concepto attribute into arrayContenedor, then writes a copy of the
' invoice with an addenda appended. An extraerXml_ routine must run before its matching addenda
' routine: the extractor fills the module-level arrays and leaves i equal to the number of
' concepts, and the addenda routine loops items from its current value up to i - 1. Each extractor
' also echoes concept tags, their attributes and every text node of the file into
' frmAddenda.txtLectura. The addenda routines save to ruta + "/" + NomArchivo + "_addenda.xml", so
' both must be set first.
Imports System.Xml

Module modAddenda
    'Aqui se declararan las variables

    Public contControls, i, j, count, items, conceptos As Integer
    ''' <summary>
    ''' arrayDatos holds header values by slot (0 to 12) and arrayRecepcion holds one reception id
    ''' per concept (0 to 30); the addenda routines read both by index.
    ''' </summary>
    Public arrayDatos(12), arrayRecepcion(30), ruta, NomArchivo As String
    ''' <summary>
    ''' Row is the concept index and column is the attribute position. ReDim Preserve can only grow
    ''' the last dimension, so the rows are sized from the concept count before each file is
    ''' read.
    ''' </summary>
    Public arrayContenedor(10, 0), arrayNombres(0) As String
    Public ctrl As New Control
    Public ctrlCboBox As New ComboBox
    Public ctrlCboBoxName As New ComboBox
    Public itemCboBox As String

    ''' <summary>
    ''' The file is loaded twice: once as an XmlDocument for header attributes and the concept
    ''' count, then with a forward-only XmlTextReader that copies each concept's attributes in
    ''' document order.
    ''' </summary>
    Public Sub extraerXml_QuariVo()

        Dim xmlDocumento As New XmlDocument
        ' With no resolver, the loader does not fetch external DTDs or entities that the file
        ' refers to.
        xmlDocumento.XmlResolver = Nothing
        xmlDocumento.Load(frmAddenda.txtAddenda.Text)

        'Aqui se declaran las variables
        Dim Subtotales As XmlNode
        Dim xmlNode1, xmlnode3 As XmlNode

        'Aqui se declaran los valores que van en el proveedor
        Subtotales = xmlDocumento.ChildNodes(1).Attributes.GetNamedItem("subTotal")
        arrayDatos(6) = CType(Subtotales.Value, String)

        xmlNode1 = xmlDocumento.ChildNodes(1).Attributes.GetNamedItem("folio")
        arrayDatos(3) = CType(xmlNode1.Value, String)

        xmlnode3 = xmlDocumento.LastChild.ChildNodes(1).Attributes.GetNamedItem("nombre")
        frmAddenda.lbNombreCliente.Text = CType(xmlnode3.Value, String)
        'Aquí se definen los datos del proveedor
        arrayDatos(0) = "facturas@cliente.example"

        ' For example, 3 concepts give Max(10, 2) = 10, so rows 0 to 10, and 15 concepts give 14,
        ' so rows 0 to 14; the column dimension starts at 0 and is widened during the read.
        ReDim arrayContenedor(Math.Max(10, xmlDocumento.GetElementsByTagName("cfdi:Concepto").Count - 1), 0)
        Dim reader As New XmlTextReader(frmAddenda.txtAddenda.Text)
        reader.XmlResolver = Nothing
        i = 0
        j = 0
        count = 1
        Try
        While reader.Read


            Select Case reader.NodeType
                Case XmlNodeType.Element

                    If reader.Name = "cfdi:Concepto" Then
                        frmAddenda.txtLectura.Text += "<" + reader.Name

                        If reader.HasAttributes Then
                            Do While (reader.MoveToNextAttribute)
                                frmAddenda.txtLectura.Text += " " + reader.Name + "=" + reader.Value

                                If count >= 1 Then
                                    ' Count starts at 1 and is set to 0 after the first concept,
                                    ' so the first concept sets the columns. A later concept with
                                    ' more attributes widens them below.
                                    ReDim Preserve arrayContenedor(UBound(arrayContenedor, 1), count - 1)
                                    ReDim Preserve arrayNombres(count - 1)
                                    count += 1
                                ElseIf j > UBound(arrayContenedor, 2) Then
                                    ReDim Preserve arrayContenedor(UBound(arrayContenedor, 1), j)
                                    ReDim Preserve arrayNombres(j)
                                End If
                                ' Values are stored by position, not by name. arrayNombres keeps
                                ' only the latest names, and the addenda routines read fixed
                                ' columns (0 quantity, 1 unit, 3 description, 4 unit price, 5
                                ' amount), so concept attributes are expected in that order.
                                arrayContenedor(i, j) = reader.Value
                                arrayNombres(j) = reader.Name
                                j += 1
                            Loop
                        End If
                        ' Once the loop ends, i equals the number of concept elements, and the
                        ' addenda loops use it as their bound.
                        count = 0
                        i = i + 1
                        j = 0
                        frmAddenda.txtLectura.Text += ">" + vbNewLine

                    End If
                ' Text nodes anywhere in the file are echoed, not only those inside concepts.
                Case XmlNodeType.Text
                    frmAddenda.txtLectura.Text += reader.Value
                Case XmlNodeType.EndElement
                    If reader.Name = "cfdi:Concepto" Then
                        frmAddenda.txtLectura.Text += "</" + reader.Name
                        frmAddenda.txtLectura.Text += ">" + vbNewLine
                    End If
            End Select
        End While
        Finally
            reader.Close()
        End Try

        xmlDocumento = Nothing
        Subtotales = Nothing
        reader = Nothing
        xmlNode1 = Nothing
    End Sub

    ''' <summary>
    ''' Runs the same concept scan as extraerXml_QuariVo, but the header comes from constants and
    ''' the stamp UUID instead of subTotal and folio. If the file has no stamp, it stops before the
    ''' arrays are touched.
    ''' </summary>
    Public Sub extraerXml_PelbeTra()

        Dim xmlDocumento As New XmlDocument
        Dim Subtotales As XmlNode
        Dim xmlNode1, xmlnode3 As XmlNode
        Dim reader As XmlTextReader

        xmlDocumento.XmlResolver = Nothing
        xmlDocumento.Load(frmAddenda.txtAddenda.Text)

        arrayDatos(0) = "AddendaPCO"
        arrayDatos(1) = "2.0"

        'ENVIO LOS DATOS DE PELBETRA
        Try
            ' The element indexer returns the first child element of that name or Nothing, so a
            ' missing Comprobante, Complemento, TimbreFiscalDigital or UUID makes the chain throw
            ' and lands in the Catch.
            arrayDatos(3) = xmlDocumento("cfdi:Comprobante")("cfdi:Complemento")("tfd:TimbreFiscalDigital").Attributes("UUID").Value
        Catch e As Exception
            MsgBox("XML sin Timbrar, seleccione otro Archivo", MsgBoxStyle.Exclamation, "Aviso")
            ' On this exit arrayDatos slots 0 and 1 are already set, while arrayContenedor, i and
            ' the form keep what the previous file left.
            Exit Sub
        Finally

        End Try

        arrayDatos(4) = "1"


        xmlnode3 = xmlDocumento.LastChild.ChildNodes(1).Attributes.GetNamedItem("nombre")
        frmAddenda.lbNombreCliente.Text = CType(xmlnode3.Value, String)

        ReDim arrayContenedor(Math.Max(10, xmlDocumento.GetElementsByTagName("cfdi:Concepto").Count - 1), 0)
        reader = New XmlTextReader(frmAddenda.txtAddenda.Text)
        reader.XmlResolver = Nothing
        i = 0
        j = 0
        'Aqui se declara el numero de lineas de conceptos
        conceptos = 0
        count = 1
        Try
        While reader.Read
            Select Case reader.NodeType
                Case XmlNodeType.Element

                    If reader.Name = "cfdi:Concepto" Then
                        frmAddenda.txtLectura.Text += "<" + reader.Name

                        If reader.HasAttributes Then
                            Do While (reader.MoveToNextAttribute)
                                frmAddenda.txtLectura.Text += " " + reader.Name + "=" + reader.Value

                                If count >= 1 Then
                                    ReDim Preserve arrayContenedor(UBound(arrayContenedor, 1), count - 1)
                                    ReDim Preserve arrayNombres(count - 1)
                                    count += 1
                                ElseIf j > UBound(arrayContenedor, 2) Then
                                    ReDim Preserve arrayContenedor(UBound(arrayContenedor, 1), j)
                                    ReDim Preserve arrayNombres(j)
                                End If
                                arrayContenedor(i, j) = reader.Value
                                arrayNombres(j) = reader.Name
                                j += 1
                            Loop
                        End If

                        count = 0
                        ' conceptos ends equal to i; addendaPelbeTra bounds its loop by i, not
                        ' conceptos.
                        conceptos += 1
                        i = i + 1
                        j = 0
                        frmAddenda.txtLectura.Text += ">" + vbNewLine

                    End If
                Case XmlNodeType.Text
                    frmAddenda.txtLectura.Text += reader.Value
                Case XmlNodeType.EndElement
                    If reader.Name = "cfdi:Concepto" Then
                        frmAddenda.txtLectura.Text += "</" + reader.Name
                        frmAddenda.txtLectura.Text += ">" + vbNewLine
                    End If
            End Select
        End While
        Finally
            reader.Close()
        End Try

        xmlDocumento = Nothing
        Subtotales = Nothing
        reader = Nothing
        xmlNode1 = Nothing
    End Sub

    ''' <summary>
    ''' Builds a RequestCFD addenda holding header attributes from arrayDatos, one Item per stored
    ''' concept and a Total carrying the subtotal, then saves the file.
    ''' </summary>
    Public Sub addendaAte()


        Dim xmlDocumento As New XmlDocument
        xmlDocumento.XmlResolver = Nothing
        xmlDocumento.Load(frmAddenda.txtAddenda.Text)

        Dim Archivo() As String = frmAddenda.txtAddenda.Text.Split("\"c)
        Dim Posicion As Integer = Archivo.Length
        Posicion -= 1

        'nodo AddendaComprobante

        Dim texto As String = Archivo(Posicion)
        ' The cfdi prefix with the root's namespace URI puts Addenda in the root's namespace.
        ' Appending it first makes it the root's last child, which the later
        ' DocumentElement.LastChild append relies on.
        Dim nodo_addenda As XmlElement = xmlDocumento.CreateElement("cfdi:Addenda", xmlDocumento.DocumentElement.NamespaceURI)
        xmlDocumento.DocumentElement.AppendChild(nodo_addenda)
        nodo_addenda.LocalName.Remove(1, 3)

        ' It is created without a namespace URI, so RequestCFD and the elements under it are in no
        ' namespace.
        Dim requestcfd As XmlElement = xmlDocumento.CreateElement("RequestCFD")
        requestcfd.SetAttribute("mailInterno", arrayDatos(0))
        ' Only slots 0, 3 and 6 are filled by extraerXml_QuariVo. Slots 1, 2, 4 and 5 must already
        ' hold values when this runs.
        requestcfd.SetAttribute("cveProveedor", arrayDatos(2))
        requestcfd.SetAttribute("oru", arrayDatos(3))                  'Folio    
        requestcfd.SetAttribute("mailProveedor", arrayDatos(1))
        requestcfd.SetAttribute("texto", arrayDatos(4))
        requestcfd.SetAttribute("oc", arrayDatos(5))


        Dim Items As XmlElement = xmlDocumento.CreateElement("Items")
        ' Item has slots 0 to i. With i = 2, the loop builds Item(0) and Item(1) with ItemOrder 1
        ' and 2, and Item(2) stays empty.
        Dim Item(i) As XmlElement
        ' items must be 0 on entry for every concept to be written; if items is already 2 and i =
        ' 2, no Item is created.
        While modAddenda.items <= i - 1
            Item(modAddenda.items) = xmlDocumento.CreateElement("Item")
            Item(modAddenda.items).SetAttribute("cantidad", arrayContenedor(modAddenda.items, 0))
            Item(modAddenda.items).SetAttribute("Descripcion", arrayContenedor(modAddenda.items, 3))
            Item(modAddenda.items).SetAttribute("cveMaterial", "0")
            Item(modAddenda.items).SetAttribute("PrecioUnitario", arrayContenedor(modAddenda.items, 4))
            Item(modAddenda.items).SetAttribute("OC", arrayDatos(5))
            Item(modAddenda.items).SetAttribute("UM", arrayContenedor(modAddenda.items, 1))
            Item(modAddenda.items).SetAttribute("ItemOrder", CType(modAddenda.items + 1, String))
            Items.AppendChild(Item(modAddenda.items))

            modAddenda.items += 1
        End While

        ' The outer Total has no attributes; only the inner one carries Importe, the subTotal read
        ' by extraerXml_QuariVo.
        Dim nodo_base1 As XmlElement = xmlDocumento.CreateElement("Total")
        Dim nodo_base2 As XmlElement = xmlDocumento.CreateElement("Total")
        nodo_base2.SetAttribute("Importe", arrayDatos(6))

        xmlDocumento.DocumentElement.LastChild.AppendChild(requestcfd)

        requestcfd.AppendChild(Items)
        requestcfd.AppendChild(nodo_base1)
        nodo_base1.AppendChild(nodo_base2)

        ' Save overwrites any existing file with that name.
        xmlDocumento.Save(ruta + "/" + NomArchivo + "_addenda.xml")
        xmlDocumento = Nothing
        Archivo = Nothing
    End Sub

    ''' <summary>
    ''' Builds a RequestCFD addenda with Documento, Proveedor and one Recepcion per stored concept,
    ''' under the same Addenda node and output path as addendaAte.
    ''' </summary>
    Public Sub addendaPelbeTra()

        Dim xmlDocumento As New XmlDocument
        xmlDocumento.XmlResolver = Nothing
        xmlDocumento.Load(frmAddenda.txtAddenda.Text)

        Dim Archivo() As String = frmAddenda.txtAddenda.Text.Split("\"c)
        Dim Posicion As Integer = Archivo.Length
        Posicion -= 1

        'nodo AddendaComprobante
        Dim texto As String = Archivo(Posicion)
        Dim nodo_addenda As XmlElement = xmlDocumento.CreateElement("cfdi:Addenda", xmlDocumento.DocumentElement.NamespaceURI)
        xmlDocumento.DocumentElement.AppendChild(nodo_addenda)
        nodo_addenda.LocalName.Remove(1, 3)

        'Nodo RequestCFD
        Dim requestcfd As XmlElement = xmlDocumento.CreateElement("RequestCFD")
        requestcfd.SetAttribute("tipo", arrayDatos(0))                  'AddendaPCO
        requestcfd.SetAttribute("version", arrayDatos(1))               'Version del Estandar '1.0, 2.0 ETC
        ' extraerXml_PelbeTra fills slots 0, 1, 3 and 4 only, so idPedido here and idProveedor
        ' below take whatever slots 2 and 5 already hold.
        requestcfd.SetAttribute("idPedido", arrayDatos(2))              'Not null

        Dim DocNode As XmlElement = xmlDocumento.CreateElement("Documento")
        DocNode.SetAttribute("folioUUID", arrayDatos(3))    'UUID
        DocNode.SetAttribute("tipoDoc", arrayDatos(4))  '1 Es factura 2 es nota de credito

        'Proveedor
        Dim proveedorNode As XmlElement = xmlDocumento.CreateElement("Proveedor")
        proveedorNode.SetAttribute("idProveedor", arrayDatos(5))


        Dim RecepcionsNode As XmlElement = xmlDocumento.CreateElement("Recepciones")
        Dim recepcioNode As XmlElement
        ' Each Recepcion wraps a single Concepto. idRecepcion comes from arrayRecepcion at the
        ' concept's own index, so that array needs one entry per concept, within its slots 0 to
        ' 30.
        While items <= i - 1
            recepcioNode = xmlDocumento.CreateElement("Recepcion")
            recepcioNode.SetAttribute("idRecepcion", arrayRecepcion(items))


            ' The array is declared anew on each pass with slots 0 to items, and only the last
            ' slot is filled.
            Dim itemNode(items) As XmlElement
            itemNode(items) = xmlDocumento.CreateElement("Concepto")
            itemNode(items).SetAttribute("cantidad", arrayContenedor(items, 0))
            itemNode(items).SetAttribute("unidad", arrayContenedor(items, 1))
            itemNode(items).SetAttribute("descripcion", arrayContenedor(items, 3))
            itemNode(items).SetAttribute("valorUnitario", arrayContenedor(items, 4))
            itemNode(items).SetAttribute("importe", arrayContenedor(items, 5))


            recepcioNode.AppendChild(itemNode(items))
            RecepcionsNode.AppendChild(recepcioNode)
            items += 1
        End While
        'ACA CREO EL NODO DE ADDENDA
        xmlDocumento.DocumentElement.LastChild.AppendChild(requestcfd)
        requestcfd.AppendChild(DocNode)
        requestcfd.AppendChild(proveedorNode)
        requestcfd.AppendChild(RecepcionsNode)

        xmlDocumento.Save(ruta + "/" + NomArchivo + "_addenda.xml")
        xmlDocumento = Nothing
        Archivo = Nothing
    End Sub
End Module
