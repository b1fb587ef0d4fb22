' Stand-in for the stamping provider's SDK and service (Profact.TimbraCFDI), written for this
' project: the SAT INE complement (namespace http://www.sat.gob.mx/ine), the members the program
' calls. The catalogue members are enums in the order of the SAT schema, so the combo position
' the program assigns (SelectedIndex) is written as the SAT value.
Imports System.Xml.Serialization

Namespace Profact.TimbraCFDI

    <XmlType(AnonymousType:=True, Namespace:=INE.NsIne)>
    <XmlRoot("INE", Namespace:=INE.NsIne, IsNullable:=False)>
    Public Class INE
        Friend Const NsIne As String = "http://www.sat.gob.mx/ine"

        <XmlElement("Entidad", IsNullable:=False)> Public Entidad As INEEntidad()
        <XmlAttribute()> Public Version As String
        <XmlAttribute()> Public TipoProceso As INETipoProceso
        <XmlAttribute()> Public TipoComite As INETipoComite
        <XmlIgnore()> Public TipoComiteSpecified As Boolean
        <XmlAttribute()> Public IdContabilidad As String
        <XmlIgnore()> Public IdContabilidadSpecified As Boolean
    End Class

    <XmlType(AnonymousType:=True, Namespace:=INE.NsIne)>
    Public Enum INETipoProceso
        Ordinario
        Precampaña
        Campaña
    End Enum

    <XmlType(AnonymousType:=True, Namespace:=INE.NsIne)>
    Public Enum INETipoComite
        <XmlEnum("Ejecutivo Nacional")> EjecutivoNacional
        <XmlEnum("Ejecutivo Estatal")> EjecutivoEstatal
        <XmlEnum("Directivo Estatal")> DirectivoEstatal
    End Enum

    <XmlType(AnonymousType:=True, Namespace:=INE.NsIne)>
    Public Class INEEntidad
        <XmlElement("Contabilidad", IsNullable:=False)> Public Contabilidad As INEEntidadContabilidad()
        <XmlAttribute()> Public ClaveEntidad As t_ClaveEntidad
        <XmlAttribute()> Public Ambito As INEEntidadAmbito
        <XmlIgnore()> Public AmbitoSpecified As Boolean
    End Class

    <XmlType(AnonymousType:=True, Namespace:=INE.NsIne)>
    Public Enum INEEntidadAmbito
        Local
        Federal
    End Enum

    <XmlType(AnonymousType:=True, Namespace:=INE.NsIne)>
    Public Class INEEntidadContabilidad
        <XmlAttribute()> Public IdContabilidad As String
    End Class

    <XmlType(Namespace:=INE.NsIne)>
    Public Enum t_ClaveEntidad
        AGU
        BCN
        BCS
        CAM
        CHP
        CHH
        COA
        COL
        DIF
        DUR
        GUA
        GRO
        HID
        JAL
        MEX
        MIC
        MOR
        NAY
        NLE
        OAX
        PUE
        QUE
        ROO
        SLP
        SIN
        SON
        TAB
        TAM
        TLA
        VER
        YUC
        ZAC
    End Enum

End Namespace
