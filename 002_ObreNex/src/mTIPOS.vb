''' <summary>
''' Holds the enumerations shared across the program: arrangement kinds, identity document kinds,
''' sex, burial place kinds, supporting documentation kinds and a key input classification. Their
''' underlying types differ (Byte, Short, default Integer). TiposDocumentoENUM and TiposSexoENUM
''' values are the keys written to the TIPOS_DOCUMENTO and TIPOS_SEXO tables. In KeyPressedEnum the
''' two long names are aliases, so NUMEROS_ENTEROS_DECIMALES equals Dec (1) and
''' NUMEROS_ENTEROS_SIN_DECIMALES equals Entero (2).
''' </summary>
Public Module mTIPOS
#Region "TIPOS_ARRENDAMIENTO"
    Public Enum TiposArrendamientoENUM As Byte
        Nada = 0
        RT = 1
        CertificadoPobreza = 2
        Otro = 99
    End Enum

#End Region

#Region "TIPOS_DOCUMENTO"
    Public Enum TiposDocumentoENUM As Short
        DNI = 1
        LE = 2
        LC = 3
        CI_EXTRANJERA = 4
        CI_POLICIA_FEDERAL = 5
        PASAPORTE = 6
        CERTIFICADO_DE_MIGRACION = 7
        CDI = 8
        NN = 99
    End Enum
#End Region

#Region "TIPOS_SEXO"
    Public Enum TiposSexoENUM As Byte
        Indefinido = 0
        Masculino = 1
        Femenino = 2
    End Enum
#End Region

#Region "TIPOS_SEPULTURA"
    Public Enum TiposSepulturaENUM As Byte
        Indefinido = 0
        Fosa = 1
        Nicho = 2
        Urna = 3
        Panteon = 4
    End Enum
#End Region

#Region "TIPOS_DOCUMENTACION"
    Public Enum TiposDocumentacionENUM As Byte
        CertificadoDefuncion = 1
        PermisoInhumacion = 2
        ReciboRecaudaciones = 3
        ConstanciaJudicial = 4
        CertificadoescasosRecursos = 5
        SolicitudMunicipal = 6
        Otros = 99
    End Enum
#End Region

#Region "TECLAS PRESIONADAS"
    Public Enum KeyPressedEnum
        Otros
        Dec
        Entero
        Mayusculas
        NUMEROS_ENTEROS_DECIMALES = Dec
        NUMEROS_ENTEROS_SIN_DECIMALES = Entero
    End Enum
#End Region
End Module
