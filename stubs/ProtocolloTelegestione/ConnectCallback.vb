' Stand-in for the panel maker's remote-management protocol library (ProtocolloTelegestione):
' the connection result the driver reports in CE64TDrvRisultatoConnessione for the session this
' program opened (values above 1 are errors).
Namespace ProtocolloTelegestione

    Public Enum ConnectCallback As Short
        SessioneLocale = 0
    End Enum

End Namespace
