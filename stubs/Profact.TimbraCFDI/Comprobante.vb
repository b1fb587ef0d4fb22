' Stand-in for the stamping provider's SDK and service (Profact.TimbraCFDI), written for this
' project: the CFDI 3.2 object model, with the members the program calls and those a stamp needs.
' Names and namespace are those of the SAT CFDI 3.2 schema, so XmlSerializer writes cfdi XML.
Imports System.Globalization
Imports System.Xml
Imports System.Xml.Serialization

Namespace Profact.TimbraCFDI

    <XmlType(Namespace:=Comprobante.NsCfdi)>
    <XmlRoot("Comprobante", Namespace:=Comprobante.NsCfdi, IsNullable:=False)>
    Public Class Comprobante
        Friend Const NsCfdi As String = "http://www.sat.gob.mx/cfd/3"

        Public Emisor As ComprobanteEmisor
        Public Receptor As ComprobanteReceptor
        <XmlArrayItem("Concepto", IsNullable:=False)>
        Public Conceptos As ComprobanteConcepto()
        Public Impuestos As ComprobanteImpuestos
        Public Complemento As ComprobanteComplemento

        <XmlAttribute()> Public version As String = "3.2"
        <XmlAttribute()> Public serie As String
        <XmlAttribute()> Public folio As String
        <XmlIgnore()> Public fecha As Date

        ' fecha as the schema writes it (local time, no fraction, no zone).
        <XmlAttribute("fecha")>
        Public Property fechaTexto As String
            Get
                Return fecha.ToString("yyyy-MM-ddTHH:mm:ss", CultureInfo.InvariantCulture)
            End Get
            Set(value As String)
                fecha = Date.ParseExact(value, "yyyy-MM-ddTHH:mm:ss", CultureInfo.InvariantCulture)
            End Set
        End Property

        <XmlAttribute()> Public sello As String
        <XmlAttribute()> Public formaDePago As String
        <XmlAttribute()> Public noCertificado As String
        <XmlAttribute()> Public certificado As String
        <XmlAttribute()> Public subTotal As Decimal
        <XmlAttribute()> Public descuento As Decimal
        <XmlIgnore()> Public descuentoSpecified As Boolean
        <XmlAttribute()> Public motivoDescuento As String
        <XmlAttribute()> Public Moneda As String
        <XmlAttribute()> Public total As Decimal
        <XmlAttribute()> Public tipoDeComprobante As ComprobanteTipoDeComprobante
        <XmlAttribute()> Public metodoDePago As String
        <XmlAttribute()> Public LugarExpedicion As String
        <XmlAttribute()> Public NumCtaPago As String

        ' SDK extension: marks a comprobante that carries the Nómina 1.2 complement. Not written.
        <XmlIgnore()> Public Nomina12Specified As Boolean
    End Class

    <XmlType(Namespace:=Comprobante.NsCfdi)>
    Public Enum ComprobanteTipoDeComprobante
        ingreso
        egreso
        traslado
    End Enum

    <XmlType(AnonymousType:=True, Namespace:=Comprobante.NsCfdi)>
    Public Class ComprobanteEmisor
        Public DomicilioFiscal As t_UbicacionFiscal
        Public ExpedidoEn As t_Ubicacion
        <XmlElement("RegimenFiscal")> Public RegimenFiscal As ComprobanteEmisorRegimenFiscal()
        <XmlAttribute()> Public rfc As String
        <XmlAttribute()> Public nombre As String
    End Class

    <XmlType(AnonymousType:=True, Namespace:=Comprobante.NsCfdi)>
    Public Class ComprobanteEmisorRegimenFiscal
        <XmlAttribute()> Public Regimen As String
    End Class

    <XmlType(Namespace:=Comprobante.NsCfdi)>
    Public Class t_UbicacionFiscal
        <XmlAttribute()> Public calle As String
        <XmlAttribute()> Public noExterior As String
        <XmlAttribute()> Public noInterior As String
        <XmlAttribute()> Public colonia As String
        <XmlAttribute()> Public localidad As String
        <XmlAttribute()> Public municipio As String
        <XmlAttribute()> Public estado As String
        <XmlAttribute()> Public pais As String
        <XmlAttribute()> Public codigoPostal As String
    End Class

    <XmlType(Namespace:=Comprobante.NsCfdi)>
    Public Class t_Ubicacion
        <XmlAttribute()> Public calle As String
        <XmlAttribute()> Public noExterior As String
        <XmlAttribute()> Public noInterior As String
        <XmlAttribute()> Public colonia As String
        <XmlAttribute()> Public municipio As String
        <XmlAttribute()> Public estado As String
        <XmlAttribute()> Public pais As String
        <XmlAttribute()> Public codigoPostal As String
    End Class

    <XmlType(AnonymousType:=True, Namespace:=Comprobante.NsCfdi)>
    Public Class ComprobanteReceptor
        Public Domicilio As t_Ubicacion
        <XmlAttribute()> Public rfc As String
        <XmlAttribute()> Public nombre As String
    End Class

    <XmlType(AnonymousType:=True, Namespace:=Comprobante.NsCfdi)>
    Public Class ComprobanteConcepto
        <XmlAttribute()> Public cantidad As Decimal
        <XmlAttribute()> Public unidad As String
        <XmlAttribute()> Public noIdentificacion As String
        <XmlAttribute()> Public descripcion As String
        <XmlAttribute()> Public valorUnitario As Decimal
        <XmlAttribute()> Public importe As Decimal
    End Class

    <XmlType(AnonymousType:=True, Namespace:=Comprobante.NsCfdi)>
    Public Class ComprobanteImpuestos
        <XmlArrayItem("Retencion", IsNullable:=False)>
        Public Retenciones As ComprobanteImpuestosRetencion()
        <XmlArrayItem("Traslado", IsNullable:=False)>
        Public Traslados As ComprobanteImpuestosTraslado()
        <XmlAttribute()> Public totalImpuestosRetenidos As Decimal
        <XmlIgnore()> Public totalImpuestosRetenidosSpecified As Boolean
        <XmlAttribute()> Public totalImpuestosTrasladados As Decimal
        <XmlIgnore()> Public totalImpuestosTrasladadosSpecified As Boolean
    End Class

    <XmlType(AnonymousType:=True, Namespace:=Comprobante.NsCfdi)>
    Public Class ComprobanteImpuestosRetencion
        <XmlAttribute()> Public impuesto As ComprobanteImpuestosRetencionImpuesto
        <XmlAttribute()> Public importe As Decimal
    End Class

    <XmlType(AnonymousType:=True, Namespace:=Comprobante.NsCfdi)>
    Public Enum ComprobanteImpuestosRetencionImpuesto
        ISR
        IVA
    End Enum

    <XmlType(AnonymousType:=True, Namespace:=Comprobante.NsCfdi)>
    Public Class ComprobanteImpuestosTraslado
        <XmlAttribute()> Public impuesto As ComprobanteImpuestosTrasladoImpuesto
        <XmlAttribute()> Public tasa As Decimal
        <XmlAttribute()> Public importe As Decimal
    End Class

    <XmlType(AnonymousType:=True, Namespace:=Comprobante.NsCfdi)>
    Public Enum ComprobanteImpuestosTrasladoImpuesto
        IVA
        IEPS
    End Enum

    <XmlType(AnonymousType:=True, Namespace:=Comprobante.NsCfdi)>
    Public Class ComprobanteComplemento
        <XmlAnyElement()> Public Any As XmlElement()
    End Class

End Namespace
