' Reads a panel record's fields from XML child elements and declares the action codes and a small
' three-byte record. LoadFromXml walks the root's children and matches each element name to a
' field, converting its text with Convert. Unknown names and CRC are skipped. DataModifica is
' parsed with the invariant culture, so the stored text reads the same on any machine locale. The
' function returns True only if every child converts. A failing conversion returns False but
' leaves fields assigned before it set.
Partial Friend Class CCentrale

    Private Partial Structure rkPanelVO

        Public Function LoadFromXml(root As Xml.XmlNode) As Boolean
            Dim retValue As Boolean = False
            Dim errMsg As String = String.Empty
            Try
                For Each chl As Xml.XmlNode In root.ChildNodes
                    errMsg = chl.Name + ": " + chl.InnerText
                    Select Case chl.Name
                        Case "IDChar" : Me.IDChar = chl.InnerText
                        Case "Nome" : Me.Nome = chl.InnerText
                        Case "Descrizione" : Me.Descrizione = chl.InnerText
                        Case "Indirizzo" : Me.Indirizzo = chl.InnerText
                        Case "Citta" : Me.Città = chl.InnerText
                        Case "TelCliente" : Me.TelCliente = chl.InnerText
                        Case "TelCentrale" : Me.TelCentrale = chl.InnerText
                        Case "FirmWare" : Me.FirmWare = chl.InnerText
                        Case "DataModifica" : Me.DataModifica = Convert.ToDateTime(chl.InnerText, New Globalization.CultureInfo(""))
                        Case "Suoni" : Me.mSuoni = Convert.ToInt16(chl.InnerText)
                        Case "SchedaRTC" : Me.SchedaRTC = Convert.ToByte(chl.InnerText)
                        Case "Opzioni" : Me.Opzioni = Convert.ToByte(chl.InnerText)
                        Case "CRC"
                    End Select
                Next chl

                retValue = True
            Catch ex As Exception
                errMsg = ex.Message
            End Try

            Return retValue
        End Function
    End Structure

    ''' <summary>
    ''' Values are fixed explicitly from 0 to 7, so stored integers keep their meaning if members
    ''' are reordered.
    ''' </summary>
    Public Enum AzioniSupertasti As Integer
        NessunaAzione = 0
        Inserimento = 1
        Disinserimento = 2
        InserimentoDisinserimento = 3
        AttivaUscita = 4
        DisattivaUscita = 5
        AttDisUscita = 6
        Allarme = 7
    End Enum

    ''' <summary>
    ''' Three bytes hold Giorno, Mese and Anno separately, with no range checking in the shown code.
    ''' </summary>
    Private Structure lrkFesta
        Public Giorno As Byte
        Public Mese As Byte
        Public Anno As Byte
    End Structure


End Class
