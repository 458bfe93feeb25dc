' Maps an event code to the number of bytes its data takes. A single Select Case groups codes by
' length: 8, 9, 10, 11 or 16 bytes. Any code not listed falls back to 16.
Option Strict Off
Option Explicit On
Partial Friend Class frmEventi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Select Case stops at the first Case list that contains Codice, so a value shared by two
    ''' EvDefender constants gets the earlier group's length.
    ''' </summary>
    Public Function LunghezzaDatiEvento(ByVal Codice As Integer) As Integer
        ' in byte

        'per default restituisce tutte le possibili informazioni dell'evento

        Select Case Codice
            ' EV_NO_EVENT returns 8 bytes, the same length as the group further down.
            Case EvDefender.EV_NO_EVENT
                Return 8
            Case EvDefender.EVL_RITARDO_ALLARME_INIZIO, EvDefender.EVL_ALLARME_INIZIO, EvDefender.EVL_TAMPER_ALLARME, EvDefender.EVL_AUTOESCLUSE, EvDefender.EVL_ESCLUSE, EvDefender.EVL_INCLUSE, EvDefender.EVL_TEST_INIZIO, EvDefender.EVL_TEST_FINE
                Return 16
            Case EvDefender.EVC_INSERITA, EvDefender.EVP_INSERITE, EvDefender.EVC_DISINSERITA, EvDefender.EVP_DISINSERITE
                Return 10
            ' This group returns 10, the same as the group just above, so merging the two lists
            ' would not change any result.
            Case EvDefender.EVM_BUS_ERROR, EvDefender.EVM_BUS_ERROR_FINE, EvDefender.EVM_SERIAL_ERROR, EvDefender.EVM_SERIAL_ERROR_FINE, EvDefender.EVS_BATTERIA_PREALLARME_INIZIO, EvDefender.EVS_BATTERIA_PREALLARME_FINE, EvDefender.EVS_BATTERIA_ALLARME_INIZIO, EvDefender.EVS_RESET_INIZIO, EvDefender.EVS_GUASTO_INIZIO, EvDefender.EVS_GUASTO_FINE, EvDefender.EVS_SOVRACCARICO_INIZIO, EvDefender.EVS_SOVRACCARICO_FINE, EvDefender.EVS_LINEA_PSTN_INIZIO, EvDefender.EVS_LINEA_PSTN_FINE, EvDefender.EVS_CAMPO_GSM_INIZIO, EvDefender.EVS_CAMPO_GSM_FINE, EvDefender.EVS_TAMPER_APERTO, EvDefender.EVS_POWER_ON
                Return 10
            Case EvDefender.EVC_LOGIN, EvDefender.EVC_CONNESSIONE_MONITOR_INIZIO, EvDefender.EVC_CONNESSIONE_MONITOR_FINE, EvDefender.EVU_ATTIVA_USCITA, EvDefender.EVU_DISATTIVA_USCITA, EvDefender.EVM_ESCLUSIONE, EvDefender.EVM_INCLUSIONE, EvDefender.EVM_CANCELLAZIONE, EvDefender.EVU_ALLARME_MANUALE, EvDefender.EVC_COSTRIZIONE, EvDefender.EVC_BLOCCO_ACCESSO
                Return 9
            Case EvDefender.EVU_USCITE_ESCLUSE, EvDefender.EVU_USCITE_INCLUSE
                Return 11
            Case EvDefender.EVC_FACTORY_DEFAULT, EvDefender.EVC_PERDITA_DATA, EvDefender.EVC_CAMBIO_CONFIGURAZIONE, EvDefender.EVS_TIMER_MANCANZA_RETE_FINE, EvDefender.EVS_TIMER_RIPRISTINO_RETE_FINE, EvDefender.EVC_L24H, EvDefender.EVC_VKEYB, EvDefender.EVU_STOP_COMUNICATORE_INIZIO, EvDefender.EVU_STOP_COMUNICATORE_FINE, EvDefender.EVU_STOP_PROGRAMMATORE_INIZIO, EvDefender.EVU_STOP_PROGRAMMATORE_FINE
                Return 8
            ' This code returns 16, the same as the fallback, so its result would not change if it
            ' were left to Case Else.
            Case EvDefender.EVM_MEMORIA_EVENTI_MPE
                Return 16
            ' Any code that matches none of the lists above, including a new one, gets 16 bytes.
            Case Else
                Return 16
        End Select
    End Function
End Class
