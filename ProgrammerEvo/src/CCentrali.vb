' Keeps the CCentrale objects in a VB Collection keyed by IDChar followed by a two-digit Numero,
' for example "Y03" for IDChar "Y" and Numero 3.
Imports Microsoft.VisualBasic.Compatibility

Friend Class CCentrali
    Private mCentrali As Collection
    Public Sub New()
        Class_Initialize_Renamed()
    End Sub
    Private Sub Class_Initialize_Renamed()
        mCentrali = New Collection
    End Sub

    Protected Overrides Sub Finalize()
        Class_Terminate_Renamed()
        MyBase.Finalize()
    End Sub
    Private Sub Class_Terminate_Renamed()
        mCentrali = Nothing
    End Sub

    Public Function Aggiungi(ByVal nCentrale As CCentrale) As CCentrale
        Dim Chiave As String = nCentrale.IDChar & VB6.Format(nCentrale.Numero, "00")
        ' Collection.Add throws on a duplicate key, so an existing entry is removed first and the
        ' new object replaces it at the end of the order.
        If mCentrali.Contains(Chiave) Then
            mCentrali.Remove(Chiave)
        End If
        mCentrali.Add(nCentrale, Chiave)

        Aggiungi = nCentrale
    End Function

    Public Sub Elimina(ByVal Numero As Short)
        ' Lookups here build the key with a fixed "Y" prefix, so entries added under another
        ' IDChar are not found by Elimina, Contains or GetCentrale.
        If mCentrali.Contains("Y" & Numero.ToString("00")) Then
            mCentrali.Remove("Y" & Numero.ToString("00"))
        End If
    End Sub

    Public Function Contains(ByVal centrale As CCentrale) As Boolean
        Return mCentrali.Contains("Y" & centrale.Numero.ToString("00"))
    End Function

    Public Function GetCentrale(ByVal Numero As Short) As CCentrale
        ' A missing key makes the Collection indexer throw instead of returning Nothing.
        GetCentrale = mCentrali("Y" & VB6.Format(Numero, "00"))
    End Function

    Public Function Connesse() As Boolean
        Dim retValue As Boolean = False
        Dim mCentrale As CCentrale
        ' Stops at the first connected panel, and an empty collection gives False.
        For Each mCentrale In mCentrali
            retValue = mCentrale.Connessa
            If retValue Then Exit For
        Next

        Return retValue
    End Function

    Public ReadOnly Property Elenco() As Collection
        Get
            ' Returns the live collection itself, so callers that add or remove items change this
            ' object's contents.
            Elenco = mCentrali
        End Get
    End Property
End Class
