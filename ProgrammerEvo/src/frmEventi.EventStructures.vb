Partial Friend Class frmEventi
    Inherits System.Windows.Forms.Form

#Region "Type Definitions"

    ' Struct evento, da leggere come structure, legge 1 alla volta, alla struttura deve seguire l'interrogazione dell'area testo
    ' Posso appendere gli eventi
    Private Structure EV_Struct
        Dim Anno_Offset As Byte
        Dim Mese As Byte
        Dim Giorno As Byte
        Dim Ora As Byte
        Dim Minuto As Byte
        Dim Area As Byte
        Dim Evento As Byte
        Dim Codice As Byte
        Dim Partizione As Byte
        Dim Varie As Byte
    End Structure

    Public Structure MEM_EV_Struct
        Dim Anno_Offset As Byte
        Dim Mese As Byte
        Dim Giorno As Byte
        Dim Ora As Byte
        Dim Minuto As Byte
        Dim Area As Byte
        Dim Codice As Byte
        Dim SubCodice As Byte
        ''' <summary>
        ''' Upper bound 7, so eight bytes at indices 0 to 7; the attribute alone does not allocate
        ''' them.
        ''' </summary>
        <VBFixedArray(7)>
        Dim Tipo() As Byte

        ''' <summary>
        ''' Call before use, otherwise Tipo is Nothing and indexing it throws.
        ''' </summary>
        Public Sub Initialize()
            ReDim Tipo(7)
        End Sub
    End Structure

#End Region

End Class
