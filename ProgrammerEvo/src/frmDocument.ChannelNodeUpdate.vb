' Updates a channel's entry in trvwCentrale: its node goes to EliminaNodo, then, if it has an
' area, the area's node goes to AggiungiNodo.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports ProtocolloTelegestione
Imports ProtocolloTelegestione.CentralProtocol
Imports ProtocolloTelegestione.CentralProtocol.ProgressEventArgs

Partial Friend Class frmDocument
    Inherits System.Windows.Forms.Form

    Private Sub AggiornaCanale()
        ' Numero 5 gives key "N05".
        LclCanale.EliminaNodo(trvwCentrale, FindNode(trvwCentrale.Nodes, "N" & VB6.Format(LclCanale.Numero, "00"), True))
        ' Area 0 converts to False and skips the add.
        If LclCanale.Area Then
            LclCanale.AggiungiNodo(trvwCentrale, FindNode(trvwCentrale.Nodes, "NA" & VB6.Format(LclCanale.Area, "00"), True))
        End If
    End Sub
End Class
