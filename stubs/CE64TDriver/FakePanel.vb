' Stand-in for the alarm panel itself (a device that can't be had): a plain in-memory panel behind the
' CE64TDrv stand-in. It keeps the records sent, per-block CRC words, a hardware profile, area and line
' states, an event ring, a small keypad and 512 EEPROM pages. Nothing here touches a network or a port.
' Out of the box it holds what a new installation of its model holds (area 1 defined, keypad contrast 4).
Option Strict Off
Option Explicit On

Namespace CE64TDriver

    Friend Class CentraleFinta
        Public Const MODULO_CENTRALE As Integer = 30
        Private Const N_EVENTI As Integer = 1000
        Private Const DIM_EEPROM As Integer = 128

        Private ReadOnly Archivio As New Dictionary(Of String, Byte())
        Private ReadOnly CRC As New Dictionary(Of Integer, UShort())
        Private ReadOnly Eeprom(511)() As Byte
        Private ReadOnly Eventi As New List(Of Byte())

        Public Modello As Short
        Public FwMaggiore As Byte = 10
        Public FwMinore As Byte
        Public Seriale As UInteger
        Public CodiceInstallatore As String
        ' presence / exclusion masks per family (0 keypads, 1 inseritori, 2 in, 3 out, 10 MPE)
        Public ReadOnly Presenti(10) As UInteger
        Public ReadOnly Esclusi(10) As UInteger
        Public ReadOnly StatoAree(7) As Byte
        ' areas the model has: all the protocol's on a multi-area model, else one
        Public ReadOnly NAree As Integer

        ' keypad
        Public Digitato As String = ""
        Public Messaggio As String = ""
        Private MessaggioFino As Date
        Public Suono As Short

        Public Sub New()
            Modello = CShort(Impostazione("CE64T_MODELLO", "3"))
            FwMinore = CByte(Impostazione("CE64T_FW_MINORE", "0"))
            Seriale = CUInt(Impostazione("CE64T_SERIALE", "1"))
            CodiceInstallatore = Impostazione("CE64T_CODICE_INSTALLATORE", "999999")
            ' modules fitted: hex masks per family (default: keypad 1 only); MPE types per module address
            For Each f As Integer In {0, 1, 2, 3, 10}
                Presenti(f) = CUInt(Val("&H" & Impostazione("CE64T_PRESENTI_" & f, If(f = 0, "1", "0")) & "&"))
            Next
            For i As Integer = 0 To 511 : Eeprom(i) = New Byte(DIM_EEPROM - 1) {} : Next
            NAree = If(Pelromex.Utils.IsCentraleMultiarea(CType(Modello, Pelromex.Utils.PanelModel)), StatoAree.Length, 1)
        End Sub

        ' a record size of the program's own (modCE64.AggiornaModello sets them for the panel's model before a read)
        Private Shared Function Dimensione(Nome As String) As Integer
            Dim t As Type = Type.GetType("ProgrammerEvo.Costanti, ProgrammerEvo")
            Return If(t Is Nothing, 0, CInt(t.GetField(Nome).GetValue(Nothing)))
        End Function

        Private Shared Function Impostazione(Nome As String, Predefinito As String) As String
            Dim s As String = Environ(Nome)
            If s = "" Then s = GetSetting("CE64TDriver", "Centrale", Nome, Predefinito)
            Return s
        End Function

        Private Function ParoleCRC(Modulo As Integer) As UShort()
            If Not CRC.ContainsKey(Modulo) Then
                Dim w(23) As UShort
                For i As Integer = 0 To 23 : w(i) = 1US : Next
                CRC(Modulo) = w
            End If
            Return CRC(Modulo)
        End Function

        Private Sub IncrementaCRC(Modulo As Integer, Blocco As Integer)
            Dim w() As UShort = ParoleCRC(Modulo)
            w(Blocco) = CUShort(If(w(Blocco) = UShort.MaxValue, 1, w(Blocco) + 1))
        End Sub

        ' block word of the 140 reply a record belongs to (CRC offset = 2 * word + 1)
        Private Shared Function BloccoCRC(Op As Integer, Chiave As Byte(), Modulo As Integer) As Integer
            If Modulo <> MODULO_CENTRALE Then Return 0
            Select Case Op
                Case &H74 : Return 0
                Case &H78 : Return 2
                Case &H75 : Return 3
                Case &H76 : Return If(Chiave(0) >= 32, 6, 5)
                Case &H77 : Return 6
                Case &HD : Return If(Chiave(0) = 0, 14, 16)
                Case &HC, &H8A
                    Dim f() As Integer = {9, 11, 13, 15}
                    Dim b As Integer = If(Chiave(0) < 4, f(Chiave(0)), 17)
                    Return If(Op = &H8A, b + 1, b)
                Case &H7C, &H7D : Return 10
                Case &H89 : Return 19
                Case &H8B : Return 20
                Case 8 : Return 21
                Case &H79 : Return 22
                Case &HB : Return 23
                Case Else : Return 1
            End Select
        End Function

        ' key bytes of a record as the send file carries them (13: family only in the call)
        Private Shared Function ChiaveRecord(Rec As Byte(), Fam As Integer) As Byte()
            Dim b = Function(i As Integer) CByte(If(i < Rec.Length, Rec(i), 0))
            Select Case Rec(0)
                Case &H74, &H75, &H76, &H78, &H79, &H7C, &H89, &HC, &H7F, &H80, &H81, &H82, &H83, &H84, &H86
                    Return {b(1)}
                Case &H7D, &HB, &H8B, &H8A, &H92, &H93, &H94
                    Return {b(1), b(2)}
                Case &H77 : Return {b(1), b(2), b(4)}
                Case &HD : Return {CByte(Fam And 1), b(1)}
                Case Else : Return New Byte() {}
            End Select
        End Function

        Private Shared Function Chiave(Modulo As Integer, Op As Integer, K As Byte()) As String
            Return Modulo & ":" & Op & ":" & BitConverter.ToString(K)
        End Function

        Public Function Memorizza(Modulo As Integer, Rec As Byte(), Fam As Integer) As Boolean
            If Rec Is Nothing OrElse Rec.Length = 0 Then Return False
            Dim k() As Byte = ChiaveRecord(Rec, Fam)
            Archivio(Chiave(Modulo, Rec(0), k)) = CType(Rec.Clone(), Byte())
            If Rec(0) = &HC AndAlso Rec.Length >= 10 AndAlso Modulo = MODULO_CENTRALE AndAlso Rec(1) <= 10 Then
                Presenti(Rec(1)) = (CUInt(Rec(2)) << 24) Or (CUInt(Rec(3)) << 16) Or (CUInt(Rec(4)) << 8) Or Rec(5)
                Esclusi(Rec(1)) = (CUInt(Rec(6)) << 24) Or (CUInt(Rec(7)) << 16) Or (CUInt(Rec(8)) << 8) Or Rec(9)
            End If
            IncrementaCRC(Modulo, BloccoCRC(Rec(0), If(k.Length > 0, k, New Byte() {0}), Modulo))
            Return True
        End Function

        Public Function Leggi(Modulo As Integer, Op As Integer, K As Byte()) As Byte()
            Dim r As New List(Of Byte)
            r.Add(CByte(Op))
            Select Case Op
                Case &H8D : r.Add(FwMaggiore) : r.Add(FwMinore)
                Case &HA0 : r.AddRange(BitConverter.GetBytes(Seriale))
                Case &H8C
                    For Each w As UShort In ParoleCRC(Modulo) : r.Add(CByte(w >> 8)) : r.Add(CByte(w And &HFF)) : Next
                Case &H8A
                    r.Add(K(0)) : r.Add(1)
                    Dim n As Integer = If(K(0) = 2, 16, If(K(0) = 10, 6, 8))
                    For i As Integer = 0 To n - 1
                        If K(0) <= 10 AndAlso (Presenti(K(0)) And (1UI << i)) <> 0 Then
                            r.AddRange(BitConverter.GetBytes((Seriale << 8) Or (CUInt(K(0)) << 5) Or CUInt(i)))
                        Else
                            r.AddRange(New Byte() {255, 255, 255, 255})
                        End If
                    Next
                Case &H7E : r.Add(CByte(Impostazione("CE64T_TIPO_MPE_" & Modulo, "0"))) : r.Add(1)
                Case Else
                    Dim s As String = Chiave(Modulo, Op, K)
                    If Archivio.ContainsKey(s) Then Return Archivio(s)
                    Return Vuoto(Op, K)
            End Select
            Return r.ToArray()
        End Function

        ' a record never sent, as the panel holds it out of the box: blank but for a new installation's values
        Private Function Vuoto(Op As Integer, K As Byte()) As Byte()
            Dim lung As Integer = 64, riemp As Byte = 0, r() As Byte
            Select Case Op
                Case &HB : lung = 131 : riemp = 32
                Case &H71 : lung = 33
                Case 8 : lung = 97 : riemp = 255
                Case &H89 : lung = 82
                Case &H8B : lung = 206
                Case &H79, 6, &H80 To &H85 : lung = 128
                Case &HD : lung = 11 : riemp = 255
                Case &H77 : lung = 5
                Case &HC : lung = 10
            End Select
            r = New Byte(lung - 1) {}
            For i As Integer = 1 To lung - 1 : r(i) = riemp : Next
            r(0) = CByte(Op)
            Select Case Op
                Case &H77 : r(1) = K(0) : r(2) = K(1) : r(3) = 0 : r(4) = K(2)
                Case &HD : r(1) = K(1) : r(2) = K(0)
                Case &HC
                    Dim p As UInteger = If(K(0) <= 10, Presenti(K(0)), 0UI)
                    r(1) = K(0) : r(2) = CByte(p >> 24) : r(3) = CByte((p >> 16) And 255) : r(4) = CByte((p >> 8) And 255) : r(5) = CByte(p And 255)
                Case Else
                    For i As Integer = 0 To K.Length - 1 : r(i + 1) = K(i) : Next
            End Select
            Select Case Op
                Case &H7C : r(5) = 4     ' keypad contrast
                Case &H74                ' area 1 defined: its own bit in the areas byte, after the bitmaps
                    If K(0) = 0 Then r(2 + Dimensione("NBYTE_LINEE") + Dimensione("NBYTE_USCITE") + Dimensione("NBYTE_PARTIZIONI") + Dimensione("NBYTE_AUDIO") + Dimensione("NBYTE_INSERITORI")) = 1
            End Select
            Return r
        End Function

        Public Function Installati(Op As Integer, N As Integer) As UInteger()
            ' bit i of word (i \ 32): record of item i stored at the panel
            Dim m((N - 1) \ 32) As UInteger
            For i As Integer = 0 To N - 1
                If Archivio.ContainsKey(Chiave(MODULO_CENTRALE, Op, {CByte(i)})) Then m(i \ 32) = m(i \ 32) Or (1UI << (i Mod 32))
            Next
            Return m
        End Function

        Public Function StatoLinee() As Byte()
            Dim s As String = Chiave(MODULO_CENTRALE, &H71, New Byte() {})
            Return If(Archivio.ContainsKey(s), Archivio(s), Nothing)
        End Function

        ' ---- EEPROM ----
        Public Function PaginaEeprom(Pagina As Integer) As Byte()
            Dim r(DIM_EEPROM) As Byte
            r(0) = &H87
            Array.Copy(Eeprom(Pagina And 511), 0, r, 1, DIM_EEPROM)
            Return r
        End Function

        Public Sub ScriviEeprom(Pagina As Integer, Rec As Byte())
            Array.Clear(Eeprom(Pagina And 511), 0, DIM_EEPROM)
            Array.Copy(Rec, 1, Eeprom(Pagina And 511), 0, Math.Min(DIM_EEPROM, Rec.Length - 1))
        End Sub

        ' ---- event ring: [yy][mm][dd][hh][mi][area][code][sub][data] ----
        Public Sub RegistraEvento(Codice As Byte, Area As Byte, SubCodice As Byte, ParamArray Dati() As Byte)
            Dim t As Date = Now
            Dim e As New List(Of Byte) From {CByte(t.Year - 2000), CByte(t.Month), CByte(t.Day), CByte(t.Hour), CByte(t.Minute), Area, Codice, SubCodice}
            e.AddRange(Dati)
            Eventi.Add(e.ToArray())
            If Eventi.Count > N_EVENTI Then Eventi.RemoveAt(0)
        End Sub

        Public Function PaginaEventi(Gruppo As Integer) As Byte()
            Dim r As New List(Of Byte) From {&H88, 0}
            For i As Integer = Gruppo * 10 To Gruppo * 10 + 9
                If i < Eventi.Count Then
                    r.AddRange(Eventi(Eventi.Count - 1 - i)) : r(1) = CByte(r(1) + 1)
                Else
                    r.AddRange(New Byte(7) {})
                End If
            Next
            Return r.ToArray()
        End Function

        ' ---- areas: 0 off, 1..32 partial, 33 total; bit 7 alarm memory ----
        ' commands as the monitor's buttons send them: 97 arm total, 225 arm partial, 33 disarm
        ' the event logs the partitions the command acted on: the area's, as the area record sent holds them
        Public Sub ComandoArea(Area As Integer, Comando As Byte, Utente As Byte)
            If Area < 0 OrElse Area >= NAree Then Return
            Dim r() As Byte = Leggi(MODULO_CENTRALE, &H74, {CByte(Area)})
            Dim p As Integer = 2 + Dimensione("NBYTE_LINEE") + Dimensione("NBYTE_USCITE"), n As Integer = Dimensione("NBYTE_PARTIZIONI")
            Dim b = Function(i As Integer) CByte(If(i < n AndAlso p + i < r.Length, r(p + i), 0))
            Dim codice As Byte
            Select Case Comando
                Case 97 : StatoAree(Area) = 33 : codice = 52
                Case 225 : StatoAree(Area) = 1 : codice = 53
                Case Else : StatoAree(Area) = 0 : codice = 54
            End Select
            RegistraEvento(codice, CByte(Area), Utente, b(0), b(1))
        End Sub

        Public Function AreeInserite() As Boolean
            For Each a As Byte In StatoAree
                If (a And 127) <> 0 Then Return True
            Next
            Return False
        End Function

        ' user number of a code, -1 if no user has it (installer: the factory code until users are sent)
        Public Function CercaUtente(Codice As String) As Integer
            Codice = Replace(Trim(Codice), Chr(0), "")
            If Codice = "" Then Return -1
            Dim ciSonoCodici As Boolean = False
            For Each kv In Archivio
                Dim r() As Byte = kv.Value
                If r(0) = &H79 AndAlso r.Length >= 9 Then
                    Dim c As String = ""
                    For i As Integer = 2 To 8
                        If r(i) >= 48 AndAlso r(i) <= 57 Then c &= Chr(r(i))
                    Next
                    If c <> "" Then ciSonoCodici = True
                    If c = Codice Then Return r(1)
                End If
            Next
            If Not ciSonoCodici AndAlso Codice = CodiceInstallatore Then Return 25
            Return -1
        End Function

        ' ---- keypad: digits build a code, ':' (Enter) arms or disarms the model's areas, ';' (Esc) clears ----
        Public Sub Tasto(K As Byte)
            Suono = 0
            Select Case Chr(K)
                Case "0" To "9"
                    If Digitato.Length < 7 Then Digitato &= Chr(K)
                Case ";"
                    Digitato = ""
                Case ":"
                    Dim u As Integer = CercaUtente(Digitato)
                    Digitato = ""
                    If u < 0 Then
                        Mostra("CODICE ERRATO") : Suono = 2
                    Else
                        Dim inserisci As Boolean = Not AreeInserite()
                        For a As Integer = 0 To NAree - 1
                            ComandoArea(a, CByte(If(inserisci, 97, 33)), CByte(u))
                        Next
                        Mostra(If(inserisci, "INSERITA", "DISINSERITA"))
                    End If
            End Select
        End Sub

        Private Sub Mostra(Testo As String)
            Messaggio = Testo : MessaggioFino = Now.AddSeconds(3)
        End Sub

        Public Function Riga(N As Integer) As String
            Dim t As String
            If N = 1 Then
                t = If(Now < MessaggioFino, Messaggio, If(AreeInserite(), "CENTRALE INSER.", "CENTRALE DISINS."))
            ElseIf Digitato <> "" Then
                t = "CODICE " & New String("*"c, Digitato.Length)
            Else
                t = Format(Now, "dd/MM/yy HH:mm")
            End If
            Dim s As String = ""
            For Each c As Char In Left(t & Space(16), 16)
                s &= Chr(0) & c
            Next
            Return s
        End Function

        Public Function PosizioneCursore(N As Integer) As Short
            If N = 2 AndAlso Digitato <> "" Then Return CShort(&H40 Or (7 + Digitato.Length))
            Return 0
        End Function
    End Class

End Namespace
