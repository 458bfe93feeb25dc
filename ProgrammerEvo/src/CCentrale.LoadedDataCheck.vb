' Validates each loaded user's partition references by looking each one up in Partizioni, and
' resets any slot whose lookup throws to 255.
Imports ProgrammerEvo.Costanti
Imports ProgrammerEvo.ModConnessione
Imports ProgrammerEvo.CUtility
Imports ProgrammerEvo.ModuloParole
Imports Microsoft.VisualBasic.Compatibility

Partial Friend Class CCentrale

#Region "Funzioni"
    Public Sub VerificaDatiCaricati()
        Verifica_Partizioni_Utente()

        'per compatibilita' delle vecchie release
        Dim u As CUtente

        For Each u In mUtenti
            Dim p As CPartizione
            For j As Integer = 1 To NMAX_PARTIZIONI_PROTOCOLLO
                Try
                    ' Slot values are zero-based, so 0 builds key "P01" and 9 builds "P10"; if the
                    ' lookup throws, the slot is set to 255.
                    p = Partizioni("P" & VB6.Format((u.OrdinePartizioni(j)) + 1, "00"))
                Catch ex As Exception
                    u.OrdinePartizioni(j) = 255
                End Try
                Try
                    ' The same lookup and reset apply to the user's default indexed values here
                    ' and to PartizioniDisinseribili below.
                    p = Partizioni("P" & VB6.Format(u(j) + 1, "00"))
                Catch ex As Exception
                    u(j) = 255
                End Try
                Try
                    p = Partizioni("P" & VB6.Format((u.PartizioniDisinseribili(j)) + 1, "00"))
                Catch ex As Exception
                    u.PartizioniDisinseribili(j) = 255
                End Try
            Next
        Next
    End Sub
#End Region

End Class
