''' <summary>
''' Stand-in for the driver of the HARDKey USB licence key (Melrilia_Driver_HARDKey_AS). There is
''' no key here: every connection fails and the expiry date cannot be read, so the licence check
''' never passes. The reason of the last failure is in mensaje_error.
''' </summary>
Public Class DriverHardKeyAC

    ''' <summary>
    ''' Main sets this to False on its first line, which switches the licence check off.
    ''' </summary>
    Public Shared VERIFICAR_PRESENCIA_HARDKEY As Boolean = True
    Public Shared mensaje_error As String = ""

    Public Shared Function ConectarHARDKeyOK(ByVal conexion As String, ByVal ip As String) As Boolean
        mensaje_error = "No se encontró la llave HARDKey (conexión " & conexion & ")."
        Return False
    End Function

    Public Shared Function ConectarHARDKeyLOCALOK() As Boolean
        mensaje_error = "No se encontró la llave HARDKey conectada en esta PC."
        Return False
    End Function

    Public Shared Function ConectarHARDKeyLANOK() As Boolean
        mensaje_error = "No se encontró la llave HARDKey en la red local."
        Return False
    End Function

    Public Shared Function ConectarHARDKeyIPOK(ByVal ip As String) As Boolean
        mensaje_error = "No se encontró la llave HARDKey en la dirección IP " & ip & "."
        Return False
    End Function

    Public Shared Sub FinConexionHARDKey()
    End Sub

    ''' <summary>
    ''' Returns the default Date (Nothing) because there is no key to read the date from.
    ''' </summary>
    Public Shared Function FechaVencimientoLicenciaUsoHARDKey() As Date
        mensaje_error = "No se pudo leer la fecha de vencimiento de la licencia de uso: no se encontró la llave HARDKey."
        Return Nothing
    End Function

End Class
