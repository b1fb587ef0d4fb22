' Stand-in for the stamping provider's SDK and service (Profact.TimbraCFDI33), written for this
' project: the SAT Nómina 1.2 complement (namespace http://www.sat.gob.mx/nomina12), the members
' the program calls. Catalogue members are enums in SAT catalogue order, so the catalogue position
' the program assigns (a combo index, as Integer or as String) is written as the SAT code.
Imports System.Xml.Serialization

Namespace Profact.TimbraCFDI33

    <XmlType(AnonymousType:=True, Namespace:=Nomina.NsNomina)>
    <XmlRoot("Nomina", Namespace:=Nomina.NsNomina, IsNullable:=False)>
    Public Class Nomina
        Friend Const NsNomina As String = "http://www.sat.gob.mx/nomina12"

        Public Emisor As NominaEmisor
        Public Receptor As NominaReceptor
        Public Percepciones As NominaPercepciones
        Public Deducciones As NominaDeducciones
        <XmlArrayItem("Incapacidad", IsNullable:=False)> Public Incapacidades As NominaIncapacidad()

        <XmlAttribute()> Public Version As String = "1.2"
        <XmlAttribute()> Public TipoNomina As c_TipoNomina
        <XmlAttribute(DataType:="date")> Public FechaPago As Date
        <XmlAttribute(DataType:="date")> Public FechaInicialPago As Date
        <XmlAttribute(DataType:="date")> Public FechaFinalPago As Date
        <XmlAttribute()> Public NumDiasPagados As Decimal
        <XmlAttribute()> Public TotalPercepciones As Decimal
        <XmlIgnore()> Public TotalPercepcionesSpecified As Boolean
        <XmlAttribute()> Public TotalDeducciones As Decimal
        <XmlIgnore()> Public TotalDeduccionesSpecified As Boolean
        <XmlAttribute()> Public TotalOtrosPagos As Decimal
        <XmlIgnore()> Public TotalOtrosPagosSpecified As Boolean
    End Class

    <XmlType(AnonymousType:=True, Namespace:=Nomina.NsNomina)>
    Public Class NominaEmisor
        <XmlAttribute()> Public Curp As String
        <XmlAttribute()> Public RegistroPatronal As String
        <XmlAttribute()> Public RfcPatronOrigen As String
    End Class

    <XmlType(AnonymousType:=True, Namespace:=Nomina.NsNomina)>
    Public Class NominaReceptor
        <XmlAttribute()> Public Curp As String
        <XmlAttribute()> Public NumSeguridadSocial As String
        <XmlAttribute(DataType:="date")> Public FechaInicioRelLaboral As Date
        <XmlIgnore()> Public FechaInicioRelLaboralSpecified As Boolean
        <XmlAttribute()> Public Antigüedad As String
        <XmlAttribute()> Public TipoContrato As c_TipoContrato

        ' Optional, and the program sets no flag for it: written only once assigned.
        Private _tipoJornada As c_TipoJornada
        <XmlAttribute()>
        Public Property TipoJornada As c_TipoJornada
            Get
                Return _tipoJornada
            End Get
            Set(value As c_TipoJornada)
                _tipoJornada = value
                TipoJornadaSpecified = True
            End Set
        End Property
        <XmlIgnore()> Public TipoJornadaSpecified As Boolean

        <XmlAttribute()> Public TipoRegimen As c_TipoRegimen
        <XmlAttribute()> Public NumEmpleado As String
        <XmlAttribute()> Public Departamento As String
        <XmlAttribute()> Public Puesto As String
        <XmlAttribute()> Public RiesgoPuesto As c_RiesgoPuesto
        <XmlIgnore()> Public RiesgoPuestoSpecified As Boolean
        <XmlAttribute()> Public PeriodicidadPago As c_PeriodicidadPago
        <XmlAttribute()> Public Banco As c_Banco
        <XmlIgnore()> Public BancoSpecified As Boolean
        <XmlAttribute()> Public SalarioBaseCotApor As Decimal
        <XmlIgnore()> Public SalarioBaseCotAporSpecified As Boolean
        <XmlAttribute()> Public SalarioDiarioIntegrado As Decimal
        <XmlIgnore()> Public SalarioDiarioIntegradoSpecified As Boolean
        <XmlAttribute()> Public ClaveEntFed As c_Estado
    End Class

    <XmlType(AnonymousType:=True, Namespace:=Nomina.NsNomina)>
    Public Class NominaPercepciones
        <XmlElement("Percepcion", IsNullable:=False)> Public Percepcion As NominaPercepcionesPercepcion()
        <XmlAttribute()> Public TotalSueldos As Decimal
        <XmlIgnore()> Public TotalSueldosSpecified As Boolean
        <XmlAttribute()> Public TotalGravado As Decimal
        <XmlAttribute()> Public TotalExento As Decimal
    End Class

    ' TipoPercepcion and TipoDeduccion are written as given: the SAT code ("001", "019"...), as are
    ' TipoHoras and TipoIncapacidad ("01"...).
    <XmlType(AnonymousType:=True, Namespace:=Nomina.NsNomina)>
    Public Class NominaPercepcionesPercepcion
        <XmlElement("HorasExtra")> Public HorasExtra As NominaPercepcionesPercepcionHorasExtra()
        <XmlAttribute()> Public TipoPercepcion As String
        <XmlAttribute()> Public Clave As String
        <XmlAttribute()> Public Concepto As String
        <XmlAttribute()> Public ImporteGravado As Decimal
        <XmlAttribute()> Public ImporteExento As Decimal
    End Class

    <XmlType(AnonymousType:=True, Namespace:=Nomina.NsNomina)>
    Public Class NominaPercepcionesPercepcionHorasExtra
        <XmlAttribute()> Public Dias As Integer
        <XmlAttribute()> Public TipoHoras As String
        <XmlAttribute()> Public HorasExtra As Integer
        <XmlAttribute()> Public ImportePagado As Decimal
    End Class

    <XmlType(AnonymousType:=True, Namespace:=Nomina.NsNomina)>
    Public Class NominaDeducciones
        <XmlElement("Deduccion", IsNullable:=False)> Public Deduccion As NominaDeduccionesDeduccion()
        <XmlAttribute()> Public TotalOtrasDeducciones As Decimal
        <XmlIgnore()> Public TotalOtrasDeduccionesSpecified As Boolean
        <XmlAttribute()> Public TotalImpuestosRetenidos As Decimal
        <XmlIgnore()> Public TotalImpuestosRetenidosSpecified As Boolean
    End Class

    <XmlType(AnonymousType:=True, Namespace:=Nomina.NsNomina)>
    Public Class NominaDeduccionesDeduccion
        <XmlAttribute()> Public TipoDeduccion As String
        <XmlAttribute()> Public Clave As String
        <XmlAttribute()> Public Concepto As String
        <XmlAttribute()> Public Importe As Decimal
    End Class

    <XmlType(AnonymousType:=True, Namespace:=Nomina.NsNomina)>
    Public Class NominaIncapacidad
        <XmlAttribute()> Public DiasIncapacidad As Integer
        <XmlAttribute()> Public TipoIncapacidad As String
        <XmlAttribute()> Public ImporteMonetario As Decimal
    End Class

    ' c_TipoNomina.
    <XmlType(Namespace:=Nomina.NsNomina)>
    Public Enum c_TipoNomina
        [O]
        [E]
    End Enum

    ' c_TipoContrato.
    <XmlType(Namespace:=Nomina.NsNomina)>
    Public Enum c_TipoContrato
        <XmlEnum("01")> Item01
        <XmlEnum("02")> Item02
        <XmlEnum("03")> Item03
        <XmlEnum("04")> Item04
        <XmlEnum("05")> Item05
        <XmlEnum("06")> Item06
        <XmlEnum("07")> Item07
        <XmlEnum("08")> Item08
        <XmlEnum("09")> Item09
        <XmlEnum("10")> Item10
        <XmlEnum("99")> Item99
    End Enum

    ' c_TipoJornada.
    <XmlType(Namespace:=Nomina.NsNomina)>
    Public Enum c_TipoJornada
        <XmlEnum("01")> Item01
        <XmlEnum("02")> Item02
        <XmlEnum("03")> Item03
        <XmlEnum("04")> Item04
        <XmlEnum("05")> Item05
        <XmlEnum("06")> Item06
        <XmlEnum("07")> Item07
        <XmlEnum("08")> Item08
        <XmlEnum("99")> Item99
    End Enum

    ' c_TipoRegimen.
    <XmlType(Namespace:=Nomina.NsNomina)>
    Public Enum c_TipoRegimen
        <XmlEnum("02")> Item02
        <XmlEnum("03")> Item03
        <XmlEnum("04")> Item04
        <XmlEnum("05")> Item05
        <XmlEnum("06")> Item06
        <XmlEnum("07")> Item07
        <XmlEnum("08")> Item08
        <XmlEnum("09")> Item09
        <XmlEnum("10")> Item10
        <XmlEnum("11")> Item11
        <XmlEnum("12")> Item12
        <XmlEnum("13")> Item13
        <XmlEnum("99")> Item99
    End Enum

    ' c_PeriodicidadPago.
    <XmlType(Namespace:=Nomina.NsNomina)>
    Public Enum c_PeriodicidadPago
        <XmlEnum("01")> Item01
        <XmlEnum("02")> Item02
        <XmlEnum("03")> Item03
        <XmlEnum("04")> Item04
        <XmlEnum("05")> Item05
        <XmlEnum("06")> Item06
        <XmlEnum("07")> Item07
        <XmlEnum("08")> Item08
        <XmlEnum("09")> Item09
        <XmlEnum("10")> Item10
        <XmlEnum("99")> Item99
    End Enum

    ' c_RiesgoPuesto.
    <XmlType(Namespace:=Nomina.NsNomina)>
    Public Enum c_RiesgoPuesto
        <XmlEnum("1")> Item1
        <XmlEnum("2")> Item2
        <XmlEnum("3")> Item3
        <XmlEnum("4")> Item4
        <XmlEnum("5")> Item5
        <XmlEnum("99")> Item99
    End Enum

    ' c_Banco, in code order (the banks the program lists).
    <XmlType(Namespace:=Nomina.NsNomina)>
    Public Enum c_Banco
        <XmlEnum("002")> Item002
        <XmlEnum("006")> Item006
        <XmlEnum("009")> Item009
        <XmlEnum("012")> Item012
        <XmlEnum("014")> Item014
        <XmlEnum("019")> Item019
        <XmlEnum("021")> Item021
        <XmlEnum("030")> Item030
        <XmlEnum("032")> Item032
        <XmlEnum("036")> Item036
        <XmlEnum("037")> Item037
        <XmlEnum("042")> Item042
        <XmlEnum("044")> Item044
        <XmlEnum("058")> Item058
        <XmlEnum("059")> Item059
        <XmlEnum("060")> Item060
        <XmlEnum("062")> Item062
        <XmlEnum("072")> Item072
        <XmlEnum("102")> Item102
        <XmlEnum("103")> Item103
        <XmlEnum("106")> Item106
        <XmlEnum("108")> Item108
        <XmlEnum("110")> Item110
        <XmlEnum("112")> Item112
        <XmlEnum("113")> Item113
        <XmlEnum("116")> Item116
        <XmlEnum("124")> Item124
        <XmlEnum("126")> Item126
        <XmlEnum("127")> Item127
        <XmlEnum("128")> Item128
        <XmlEnum("129")> Item129
        <XmlEnum("130")> Item130
        <XmlEnum("131")> Item131
        <XmlEnum("132")> Item132
        <XmlEnum("133")> Item133
        <XmlEnum("134")> Item134
        <XmlEnum("135")> Item135
        <XmlEnum("136")> Item136
        <XmlEnum("137")> Item137
        <XmlEnum("138")> Item138
        <XmlEnum("139")> Item139
        <XmlEnum("140")> Item140
        <XmlEnum("141")> Item141
        <XmlEnum("143")> Item143
        <XmlEnum("145")> Item145
        <XmlEnum("166")> Item166
        <XmlEnum("168")> Item168
        <XmlEnum("600")> Item600
        <XmlEnum("601")> Item601
        <XmlEnum("602")> Item602
        <XmlEnum("605")> Item605
        <XmlEnum("606")> Item606
        <XmlEnum("607")> Item607
        <XmlEnum("608")> Item608
        <XmlEnum("610")> Item610
        <XmlEnum("614")> Item614
        <XmlEnum("615")> Item615
        <XmlEnum("616")> Item616
        <XmlEnum("617")> Item617
        <XmlEnum("618")> Item618
        <XmlEnum("619")> Item619
        <XmlEnum("620")> Item620
        <XmlEnum("621")> Item621
        <XmlEnum("622")> Item622
        <XmlEnum("623")> Item623
        <XmlEnum("626")> Item626
        <XmlEnum("627")> Item627
        <XmlEnum("628")> Item628
        <XmlEnum("629")> Item629
        <XmlEnum("630")> Item630
        <XmlEnum("631")> Item631
        <XmlEnum("632")> Item632
        <XmlEnum("633")> Item633
        <XmlEnum("634")> Item634
        <XmlEnum("636")> Item636
        <XmlEnum("637")> Item637
        <XmlEnum("638")> Item638
        <XmlEnum("640")> Item640
        <XmlEnum("642")> Item642
        <XmlEnum("646")> Item646
        <XmlEnum("647")> Item647
        <XmlEnum("648")> Item648
        <XmlEnum("649")> Item649
        <XmlEnum("651")> Item651
        <XmlEnum("652")> Item652
        <XmlEnum("653")> Item653
        <XmlEnum("655")> Item655
        <XmlEnum("656")> Item656
        <XmlEnum("659")> Item659
        <XmlEnum("670")> Item670
        <XmlEnum("901")> Item901
        <XmlEnum("902")> Item902
    End Enum

    ' c_Estado (Mexico, then USA and Canada, as the program lists them).
    <XmlType(Namespace:=Nomina.NsNomina)>
    Public Enum c_Estado
        [AGU]
        [BCN]
        [BCS]
        [CAM]
        [CHP]
        [CHH]
        [COA]
        [COL]
        [DIF]
        [DUR]
        [GUA]
        [GRO]
        [HID]
        [JAL]
        [MEX]
        [MIC]
        [MOR]
        [NAY]
        [NLE]
        [OAX]
        [PUE]
        [QUE]
        [ROO]
        [SLP]
        [SIN]
        [SON]
        [TAB]
        [TAM]
        [TLA]
        [VER]
        [YUC]
        [ZAC]
        [AL]
        [AK]
        [AZ]
        [AR]
        [CA]
        [NC]
        [SC]
        [CO]
        [CT]
        [ND]
        [SD]
        [DE]
        [FL]
        [GA]
        [HI]
        [ID]
        [IL]
        [IN]
        [IA]
        [KS]
        [KY]
        [LA]
        [ME]
        [MD]
        [MA]
        [MI]
        [MN]
        [MS]
        [MO]
        [MT]
        [NE]
        [NV]
        [NJ]
        [NY]
        [NH]
        [NM]
        [OH]
        [OK]
        [OR]
        [PA]
        [RI]
        [TN]
        [TX]
        [UT]
        [VT]
        [VA]
        [WV]
        [WA]
        [WI]
        [WY]
        [ON]
        [QC]
        [NS]
        [NB]
        [MB]
        [BC]
        [PE]
        [SK]
        [AB]
        [NL]
        [NT]
        [YT]
        [UN]
    End Enum

End Namespace
