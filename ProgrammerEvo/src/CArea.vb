' Holds the settings of one area in a private value structure and moves them between several
' forms: a fixed 215-byte record for file storage, an AREA XML element, an INI section, rows of
' two report tables and nodes of a configuration TreeView. Property setters write to the value
' structure and, when a value changes, tell the owning CCentrale through SetToBeSent or the name
' counters. Salva and Carica convert through rkArea on each call. Numero must be read or set
' before Esporta or Importa, because that property alone fills strSezione. Most steps that need
' the parent are skipped when it is Nothing.
Imports ProgrammerEvo.modMain
Imports ProgrammerEvo.modADOReport
Imports ProgrammerEvo.Costanti
Imports UserCE64T
Imports Pelromex.Utils

Imports System.Runtime.InteropServices

''' <summary>
''' The owning CCentrale is given to the constructor and may be Nothing. In that case the change
''' flags, tree children, report options and detach work that use it are left out.
''' </summary>
Friend Class CArea

    '* ===================================================================
    '* Struttura di scambio dati con CE64Repository
    '* ==================================================================

    <StructLayout(LayoutKind.Sequential, Pack:=1)>
    Private Structure rkArea
        ''' <summary>
        ''' Sequential layout with Pack 1 leaves no padding, so the size is the plain sum of the
        ''' fields. 1 + 2 + 25 + 2 + 50 + 9×2 + 3 + 1 + 1 + 8 + 5×2 + 4×1 + 90 = 215. The
        ''' constructor checks this value at run time.
        ''' </summary>
        <VBFixedArray(0), MarshalAs(UnmanagedType.ByValArray, sizeconst:=1)>
        Public IDChar() As Byte
        ''' <summary>
        ''' Short fields such as this take two bytes each in the record. Their order must match the
        ''' file layout, so moving a field changes every stored record.
        ''' </summary>
        Public Numero As Short
        <VBFixedArray(24), MarshalAs(UnmanagedType.ByValArray, SizeConst:=25)>
        Public Nome() As Byte
        ''' <summary>
        ''' Booleans are kept as two-byte Short values in the record. The two init methods convert
        ''' them through BooleanToUInt16 and UInt16ToBoolean.
        ''' </summary>
        Public Definita As Short
        <VBFixedArray(49), MarshalAs(UnmanagedType.ByValArray, sizeconst:=50)>
        Public Descrizione() As Byte
        Public MaxAllarmiLinea As Short
        Public RitMancRete As Short
        Public TempoAttivazione As Short
        Public MassimoStraordinario As Short
        Public KeyNumTentativi As Short
        Public KeyLockTime As Short
        Public RemNumTentativi As Short
        Public RemLockTime As Short
        Public Opzioni As Short
        <VBFixedArray(2), MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)>
        Public CodiceConferma() As Byte
        Public Dipendenza As Byte
        Public UMRitMancRete As Byte
        ''' <summary>
        ''' Eight bytes wide. CreaDBReport reads it as a bit mask with one bit per partition.
        ''' </summary>
        Public PartAreaComune As Long
        Public HaAreeComuni As Short
        Public ToBeSend As Short
        Public Suoni As Short
        Public TempoAndLinea As Short
        Public FineTempoUscita As Short
        Public TempoISF As Byte
        Public TempoRSF As Byte
        Public IndCentrale As Byte
        Public OpzioniDialler As Byte
        ''' <summary>
        ''' The filler bytes bring the record to 215. Neither init method sets or reads them.
        ''' </summary>
        <VBFixedArray(89), MarshalAs(UnmanagedType.ByValArray, sizeconst:=90)>
        Public Void() As Byte


        ''' <summary>
        ''' Fills the record from the in-memory copy before FilePut. Strings go through
        ''' StringToBytesArray into arrays whose marshalled sizes are 1, 25, 50 and 3 bytes.
        ''' ToBeSend is copied as well, so the pending-send flag is stored with the record.
        ''' </summary>
        Sub init(valueObject As rkAreaVO)
            IDChar = StringToBytesArray(valueObject.IDChar)
            Nome = StringToBytesArray(valueObject.Nome)
            Descrizione = StringToBytesArray(valueObject.Descrizione)
            CodiceConferma = StringToBytesArray(valueObject.CodiceConferma)

            ' Each Boolean becomes a Short here, to match the two-byte slot it has in the record.
            Definita = BooleanToUInt16(valueObject.Definita)
            HaAreeComuni = BooleanToUInt16(valueObject.HaAreeComuni)
            ToBeSend = BooleanToUInt16(valueObject.ToBeSend)

            Numero = valueObject.Numero
            MaxAllarmiLinea = valueObject.MaxAllarmiLinea
            RitMancRete = valueObject.RitMancRete
            TempoAttivazione = valueObject.TempoAttivazione
            MassimoStraordinario = valueObject.MassimoStraordinario
            KeyNumTentativi = valueObject.KeyNumTentativi
            KeyLockTime = valueObject.KeyLockTime
            RemNumTentativi = valueObject.RemNumTentativi
            RemLockTime = valueObject.RemLockTime
            Opzioni = valueObject.Opzioni
            Dipendenza = valueObject.Dipendenza
            UMRitMancRete = valueObject.UMRitMancRete
            PartAreaComune = valueObject.PartAreaComune
            Suoni = valueObject.Suoni
            TempoAndLinea = valueObject.TempoAndLinea
            FineTempoUscita = valueObject.FineTempoUscita
            TempoISF = valueObject.TempoISF
            TempoRSF = valueObject.TempoRSF
            IndCentrale = valueObject.IndCentrale
            OpzioniDialler = valueObject.OpzioniDialler
        End Sub


    End Structure

    ''' <summary>
    ''' In-memory working copy of one area. Strings have variable length here and are only fixed in
    ''' size when converted to rkArea. The trailing comments give each field's width in the record.
    ''' </summary>
    Private Structure rkAreaVO
        Dim IDChar As String
        Dim Numero As Short '2 bytes
        Dim Nome As String '25 bytes
        Dim Definita As Boolean '2 bytes
        Dim Descrizione As String '50 bytes
        Dim MaxAllarmiLinea As Short '2 bytes
        Dim RitMancRete As Short '2 bytes
        Dim TempoAttivazione As Short '2 bytes
        Dim MassimoStraordinario As Short '2 bytes
        Dim KeyNumTentativi As Short '2 bytes
        Dim KeyLockTime As Short '2 bytes
        Dim RemNumTentativi As Short '2 bytes
        Dim RemLockTime As Short '2 bytes
        Dim Opzioni As Short '2 bytes
        Dim CodiceConferma As String '3 bytes
        Dim Dipendenza As Byte '1 byte
        Dim UMRitMancRete As Byte '1 byte
        Dim PartAreaComune As Long    '8 bytes
        Dim HaAreeComuni As Boolean '2bytes
        Dim ToBeSend As Boolean '2bytes
        Dim Suoni As Short
        Dim TempoAndLinea As Short
        Dim FineTempoUscita As Short
        Dim TempoISF As Byte
        Dim TempoRSF As Byte
        Dim IndCentrale As Byte
        Dim OpzioniDialler As Byte

        ''' <summary>
        ''' Fills the working copy from a record that FileGet has just read. It is the reverse of
        ''' rkArea.init, field for field, with ToBeSend included.
        ''' </summary>
        Sub init(record As rkArea)
            IDChar = BytesArrayToString(record.IDChar)
            Nome = BytesArrayToString(record.Nome)
            Descrizione = BytesArrayToString(record.Descrizione)
            CodiceConferma = BytesArrayToString(record.CodiceConferma)

            Definita = UInt16ToBoolean(record.Definita)
            HaAreeComuni = UInt16ToBoolean(record.HaAreeComuni)
            ToBeSend = UInt16ToBoolean(record.ToBeSend)

            Numero = record.Numero
            MaxAllarmiLinea = record.MaxAllarmiLinea
            RitMancRete = record.RitMancRete
            TempoAttivazione = record.TempoAttivazione
            MassimoStraordinario = record.MassimoStraordinario
            KeyNumTentativi = record.KeyNumTentativi
            KeyLockTime = record.KeyLockTime
            RemNumTentativi = record.RemNumTentativi
            RemLockTime = record.RemLockTime
            Opzioni = record.Opzioni
            Dipendenza = record.Dipendenza
            UMRitMancRete = record.UMRitMancRete
            PartAreaComune = record.PartAreaComune
            Suoni = record.Suoni
            TempoAndLinea = record.TempoAndLinea
            FineTempoUscita = record.FineTempoUscita
            TempoISF = record.TempoISF
            TempoRSF = record.TempoRSF
            IndCentrale = record.IndCentrale
            OpzioniDialler = record.OpzioniDialler
        End Sub


        ''' <summary>
        ''' Appends one AREA element under the given node, with one child element per field.
        ''' ToBeSend and the filler bytes are not written. A Nothing node writes nothing. Each call
        ''' appends a new AREA element, so calling it twice under the same node gives two of them.
        ''' </summary>
        Public Sub SaveXml(xarea As Xml.XmlNode)
            Dim nf As Xml.XmlNode
            If xarea Is Nothing Then
                Return
            End If
            ' The element is created through the owner document of the passed node, so that node
            ' must belong to an XmlDocument.
            Dim nh As Xml.XmlNode = xarea.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "AREA", "")
            xarea.AppendChild(nh)

            nf = nh.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "IDChar", "")
            nf.InnerText = IDChar.ToString
            nh.AppendChild(nf)

            nf = nh.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Nome", "")
            nf.InnerText = Nome.ToString
            nh.AppendChild(nf)

            nf = nh.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Descrizione", "")
            nf.InnerText = Descrizione.ToString
            nh.AppendChild(nf)

            nf = nh.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "CodiceConferma", "")
            nf.InnerText = CodiceConferma.ToString
            nh.AppendChild(nf)

            nf = nh.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Definita", "")
            ' Boolean.ToString gives "True" or "False". LoadFromXml reads these back with
            ' Convert.ToBoolean.
            nf.InnerText = Definita.ToString
            nh.AppendChild(nf)

            nf = nh.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "HaAreeComuni", "")
            nf.InnerText = HaAreeComuni.ToString
            nh.AppendChild(nf)

            nf = nh.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Numero", "")
            ' Numbers are written with ToString in the current culture and read back with Convert
            ' in that culture. For these integer fields that means plain digits.
            nf.InnerText = Numero.ToString
            nh.AppendChild(nf)

            nf = nh.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "MaxAllarmiLinea", "")
            nf.InnerText = MaxAllarmiLinea.ToString
            nh.AppendChild(nf)

            nf = nh.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "RitMancRete", "")
            nf.InnerText = RitMancRete.ToString
            nh.AppendChild(nf)

            nf = nh.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "TempoAttivazione", "")
            nf.InnerText = TempoAttivazione.ToString
            nh.AppendChild(nf)

            nf = nh.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "MassimoStraordinario", "")
            nf.InnerText = MassimoStraordinario.ToString
            nh.AppendChild(nf)

            nf = nh.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "KeyNumTentativi", "")
            nf.InnerText = KeyNumTentativi.ToString
            nh.AppendChild(nf)

            nf = nh.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "KeyLockTime", "")
            nf.InnerText = KeyLockTime.ToString
            nh.AppendChild(nf)

            nf = nh.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "RemNumTentativi", "")
            nf.InnerText = RemNumTentativi.ToString
            nh.AppendChild(nf)

            nf = nh.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "RemLockTime", "")
            nf.InnerText = RemLockTime.ToString
            nh.AppendChild(nf)

            nf = nh.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Opzioni", "")
            nf.InnerText = Opzioni.ToString
            nh.AppendChild(nf)

            nf = nh.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Dipendenza", "")
            nf.InnerText = Dipendenza.ToString
            nh.AppendChild(nf)

            nf = nh.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "UMRitMancRete", "")
            nf.InnerText = UMRitMancRete.ToString
            nh.AppendChild(nf)

            nf = nh.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "PartAreaComune", "")
            nf.InnerText = PartAreaComune.ToString
            nh.AppendChild(nf)

            nf = nh.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "Suoni", "")
            nf.InnerText = Suoni.ToString
            nh.AppendChild(nf)


            nf = nh.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "TempoAndLinea", "")
            nf.InnerText = TempoAndLinea.ToString
            nh.AppendChild(nf)

            nf = nh.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "FineTempoUscita", "")
            nf.InnerText = FineTempoUscita.ToString
            nh.AppendChild(nf)

            nf = nh.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "TempoISF", "")
            nf.InnerText = TempoISF.ToString
            nh.AppendChild(nf)


            nf = nh.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "TempoRSF", "")
            nf.InnerText = TempoRSF.ToString
            nh.AppendChild(nf)

            nf = nh.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "IndCentrale", "")
            nf.InnerText = IndCentrale.ToString
            nh.AppendChild(nf)

            nf = nh.OwnerDocument.CreateNode(Xml.XmlNodeType.Element, "OpzioniDialler", "")
            nf.InnerText = OpzioniDialler.ToString
            nh.AppendChild(nf)
        End Sub

        ''' <summary>
        ''' Matches only an element named exactly "AREA", the name SaveXml gives the element it
        ''' creates.
        ''' </summary>
        Public Shared Function IsValidNode(node As Xml.XmlNode) As Boolean
            If node.Name = "AREA" Then
                Return True
            End If
            Return False
        End Function


        ''' <summary>
        ''' Reads the children of root by name, so root must be the AREA element itself, not its
        ''' parent. Elements with unknown names are skipped. Fields with no element keep their
        ''' current values. Values go straight into the structure, so no change flags are raised.
        ''' </summary>
        Public Function LoadFromXml(ByVal root As Xml.XmlNode) As Boolean
            Dim temp As String = String.Empty
            Dim result As Boolean = False
            Try

                For Each node As Xml.XmlNode In root.ChildNodes
                    temp = node.Name
                    Select Case node.Name
                        Case "IDChar"
                            Me.IDChar = node.InnerText
                        Case "Numero"
                            ' Convert.ToInt32 parses the text and the result is narrowed to Short
                            ' on assignment. Text outside the Short range throws, and the catch
                            ' below handles it.
                            Me.Numero = Convert.ToInt32(node.InnerText)
                        Case "Nome"
                            Me.Nome = node.InnerText
                        Case "Definita"
                            ' Convert.ToBoolean accepts "True" or "False" in any letter case.
                            ' Other text throws.
                            Me.Definita = Convert.ToBoolean(node.InnerText)
                        Case "Descrizione"
                            Me.Descrizione = node.InnerText
                        Case "MaxAllarmiLinea"
                            Me.MaxAllarmiLinea = Convert.ToInt32(node.InnerText)
                        Case "RitMancRete"
                            Me.RitMancRete = Convert.ToInt32(node.InnerText)
                        Case "TempoAttivazione"
                            Me.TempoAttivazione = Convert.ToInt32(node.InnerText)
                        Case "MassimoStraordinario"
                            Me.MassimoStraordinario = Convert.ToInt32(node.InnerText)
                        Case "KeyNumTentativi"
                            Me.KeyNumTentativi = Convert.ToInt32(node.InnerText)
                        Case "KeyLockTime"
                            Me.KeyLockTime = Convert.ToInt32(node.InnerText)
                        Case "RemNumTentativi"
                            Me.RemNumTentativi = Convert.ToInt32(node.InnerText)
                        Case "RemLockTime"
                            Me.RemLockTime = Convert.ToInt32(node.InnerText)
                        Case "Opzioni"
                            Me.Opzioni = Convert.ToInt32(node.InnerText)
                        Case "CodiceConferma"
                            Me.CodiceConferma = node.InnerText
                        Case "Dipendenza"
                            ' Byte fields are parsed with Convert.ToByte, so text outside 0 to 255
                            ' throws.
                            Me.Dipendenza = Convert.ToByte(node.InnerText)
                        Case "UMRitMancRete"
                            Me.UMRitMancRete = Convert.ToByte(node.InnerText)
                        Case "PartAreaComune"
                            ' The eight-byte PartAreaComune field is parsed through
                            ' Convert.ToInt32 here.
                            Me.PartAreaComune = Convert.ToInt32(node.InnerText)
                        Case "HaAreeComuni"
                            Me.HaAreeComuni = Convert.ToBoolean(node.InnerText)
                        Case "Suoni"
                            Me.Suoni = Convert.ToInt32(node.InnerText)
                        Case "TempoAndLinea"
                            Me.TempoAndLinea = Convert.ToInt32(node.InnerText)
                        Case "FineTempoUscita"
                            Me.FineTempoUscita = Convert.ToInt32(node.InnerText)
                        Case "TempoISF"
                            Me.TempoISF = Convert.ToByte(node.InnerText)
                        Case "TempoRSF"
                            Me.TempoRSF = Convert.ToByte(node.InnerText)
                        Case "IndCentrale"
                            Me.IndCentrale = Convert.ToByte(node.InnerText)
                        Case "OpzioniDialler"
                            Me.OpzioniDialler = Convert.ToByte(node.InnerText)

                    End Select
                Next
                ' Reached only when every child element was handled without an exception.
                result = True
            Catch ex As Exception
                ' When a child fails, the loop stops and the function returns False. Fields
                ' assigned before the failure keep their new values.
                temp = ex.Message
            End Try
            Return result
        End Function


    End Structure

    '* ===================================================================
    '* Fine struturatura
    '* ==================================================================

    Private xmlParentNode As Xml.XmlNode

    ''' <summary>
    ''' The owning panel. It may be Nothing, and every use of it is guarded by a check.
    ''' </summary>
    Private mParent As CCentrale

    ''' <summary>
    ''' INI section name, for example the localized "str1051" text followed by " 3" for area 3. Only
    ''' the Numero getter and setter write it.
    ''' </summary>
    Private strSezione As String
    ''' <summary>
    ''' The Structure is held by value in this field, so the property setters change its fields in
    ''' place.
    ''' </summary>
    Private mArea As rkAreaVO


    ''' <summary>
    ''' Salva takes its own xmlParentNode parameter, which hides this field inside Salva. The XML is
    ''' written under the node passed to Salva, not under the node stored here.
    ''' </summary>
    Public Property XNode() As Xml.XmlNode
        Get
            Return xmlParentNode
        End Get
        Set(value As Xml.XmlNode)
            xmlParentNode = value
        End Set
    End Property

    ''' <summary>
    ''' Read-only from outside. The constructor sets it to "A", and Carica or LoadFromXml can
    ''' replace it.
    ''' </summary>
    Public ReadOnly Property IDChar As String
        Get
            Return mArea.IDChar
        End Get
    End Property
    ''' <summary>
    ''' The getter trims the stored text. The setter stores the value untrimmed.
    ''' </summary>
    Public Property Nome() As String
        Get
            Nome = Trim$(mArea.Nome)
        End Get
        Set(value As String)
            ' Compares the trimmed old and new values. Changing "Hall" to "Hall " raises no flag.
            ' A real change marks name list 6 for sending and clears CRC 47 instead of calling
            ' SetToBeSent.
            If StrComp(Trim(mArea.Nome), Trim(value)) <> 0 Then
                If Not mParent Is Nothing Then
                    If mParent.EditEnabled = True Then
                        mParent.ToBeSent_Nomi(6) = True
                        mParent.AzzeraCRC(47)
                    End If
                End If
            End If
            mArea.Nome = value
        End Set
    End Property

    ''' <summary>
    ''' Exposed as Byte while the field is a Short. Both the getter and the setter rebuild
    ''' strSezione, so even a read changes that state.
    ''' </summary>
    Public Property Numero() As Byte
        Get
            Numero = mArea.Numero

            ' The section text uses the current language. Exporting and importing must therefore
            ' run with the same IDLingua to reach the same section.
            strSezione = GetLocaleString(IDLingua, "str1051") & " " & CStr(mArea.Numero)
        End Get
        Set(value As Byte)
            mArea.Numero = value

            strSezione = GetLocaleString(IDLingua, "str1051") & " " & CStr(mArea.Numero)
        End Set
    End Property

    ''' <summary>
    ''' A change raises the send flag through SetToBeSent. Setting the same value again does nothing
    ''' beyond the assignment.
    ''' </summary>
    Public Property Definita() As Boolean
        Get
            Definita = mArea.Definita
        End Get
        Set(value As Boolean)
            Dim OldUtente As CUtente = Nothing


            ' The comparison runs before the assignment, so it sees the old value. The setters
            ' below follow the same order.
            If value <> mArea.Definita Then SetToBeSent()
            mArea.Definita = value '***
        End Set
    End Property

    ''' <summary>
    ''' The getter trims. The setter assigns the value as given and raises no send flag.
    ''' </summary>
    Public Property Descrizione() As String
        Get
            Descrizione = Trim$(mArea.Descrizione)
        End Get
        Set(value As String)
            mArea.Descrizione = value '***
        End Set
    End Property

    ''' <summary>
    ''' Shared by most setters. It marks the area as pending and, when the parent allows editing,
    ''' clears CRC 3. It never clears ToBeSend. Only the ToBeSend property or a reload resets it.
    ''' </summary>
    Private Sub SetToBeSent()
        mArea.ToBeSend = True
        ' With no parent, or with editing disabled, only the local flag is set.
        If Not mParent Is Nothing Then
            If mParent.EditEnabled = True Then
                mParent.AzzeraCRC(3)
            End If
        End If
    End Sub
    Public Property MaxAllarmiLinea() As Short
        Get
            MaxAllarmiLinea = mArea.MaxAllarmiLinea
        End Get
        Set(value As Short)
            ' Example: setting 3 when the field holds 3 leaves ToBeSend as it was. Setting 4 sets
            ' ToBeSend to True and then stores 4.
            If value <> mArea.MaxAllarmiLinea Then SetToBeSent()
            mArea.MaxAllarmiLinea = value
        End Set
    End Property

    Public Property RitMancRete() As Short
        Get
            RitMancRete = mArea.RitMancRete
        End Get
        Set(value As Short)
            If value <> mArea.RitMancRete Then SetToBeSent()
            mArea.RitMancRete = value
        End Set
    End Property

    Public Property Opzioni() As Short
        Get
            Opzioni = mArea.Opzioni
        End Get
        Set(value As Short)
            ' Opzioni is a bit mask. CreaDBReport reads its bits 0 to 6, 12 and 13.
            If value <> mArea.Opzioni Then SetToBeSent()
            mArea.Opzioni = value
        End Set
    End Property

    ''' <summary>
    ''' Key and Rem attempt and lock-time pairs each use the same flag-on-change pattern.
    ''' </summary>
    Public Property KeyNumTentativi As Short
        Get
            KeyNumTentativi = mArea.KeyNumTentativi
        End Get
        Set(value As Short)
            If value <> mArea.KeyNumTentativi Then SetToBeSent()
            mArea.KeyNumTentativi = value
        End Set
    End Property

    Public Property KeyLockTime As Short
        Get
            KeyLockTime = mArea.KeyLockTime
        End Get
        Set(value As Short)
            If value <> mArea.KeyLockTime Then SetToBeSent()
            mArea.KeyLockTime = value
        End Set
    End Property

    Public Property RemNumTentativi As Short
        Get
            RemNumTentativi = mArea.RemNumTentativi
        End Get
        Set(value As Short)
            If value <> mArea.RemNumTentativi Then SetToBeSent()
            mArea.RemNumTentativi = value
        End Set
    End Property

    Public Property RemLockTime As Short
        Get
            RemLockTime = mArea.RemLockTime
        End Get
        Set(value As Short)
            If value <> mArea.RemLockTime Then SetToBeSent()
            mArea.RemLockTime = value
        End Set
    End Property

    Public Property TempoAttivazione() As Short
        Get
            TempoAttivazione = mArea.TempoAttivazione
        End Get
        Set(value As Short)
            If value <> mArea.TempoAttivazione Then SetToBeSent()
            mArea.TempoAttivazione = value
        End Set
    End Property

    Public Property MassimoStraordinario() As Short
        Get
            MassimoStraordinario = mArea.MassimoStraordinario
        End Get
        Set(value As Short)
            If value <> mArea.MassimoStraordinario Then SetToBeSent()
            mArea.MassimoStraordinario = value
        End Set
    End Property
    ''' <summary>
    ''' The getter trims. The setter stores the value without raising any change flag.
    ''' </summary>
    Public Property CodiceConferma() As String
        Get
            CodiceConferma = Trim$(mArea.CodiceConferma)
        End Get
        Set(value As String)
            Dim OldUtente As CDialler = Nothing

            mArea.CodiceConferma = value '***
        End Set
    End Property
    ''' <summary>
    ''' Dipendenza 0 makes AggiungiNodo add the partition, module and serial children. Any other
    ''' value leaves them out.
    ''' </summary>
    Public Property Dipendenza() As Byte
        Get
            Dipendenza = mArea.Dipendenza
        End Get
        Set(value As Byte)
            If value <> mArea.Dipendenza Then SetToBeSent()
            mArea.Dipendenza = value
        End Set
    End Property

    Public Property UMRitMancRete() As Byte
        Get
            UMRitMancRete = mArea.UMRitMancRete
        End Get
        Set(value As Byte)
            If value <> mArea.UMRitMancRete Then SetToBeSent()
            mArea.UMRitMancRete = value
        End Set
    End Property

    ''' <summary>
    ''' Bit mask of partitions, with bit i-1 for partition i. The setter raises no change flag.
    ''' </summary>
    Public Property PartAreaCom() As Long
        Get
            PartAreaCom = mArea.PartAreaComune
        End Get
        Set(value As Long)
            mArea.PartAreaComune = value
        End Set
    End Property

    ''' <summary>
    ''' No change flag here either. The constructor sets it to False through this property.
    ''' </summary>
    Public Property HaAreeComuni() As Boolean
        Get
            HaAreeComuni = mArea.HaAreeComuni
        End Get
        Set(value As Boolean)
            mArea.HaAreeComuni = value
        End Set
    End Property

    ''' <summary>
    ''' The only setter that can clear the pending-send flag. SetToBeSent only ever sets it.
    ''' </summary>
    Public Property ToBeSend() As Boolean
        Get
            ToBeSend = mArea.ToBeSend
        End Get
        Set(value As Boolean)
            mArea.ToBeSend = value
        End Set
    End Property

    Public Property Suoni() As Short
        Get
            Suoni = mArea.Suoni
        End Get
        Set(value As Short)
            If value <> mArea.Suoni Then
                SetToBeSent()
            End If
            mArea.Suoni = value
        End Set
    End Property

    ''' <summary>
    ''' Byte view of a Short field. A stored value outside 0 to 255, for example 300, overflows on
    ''' the conversion, and the catch makes the getter return 0.
    ''' </summary>
    Public Property TempoAndLinea As Byte
        Get
            Try
                TempoAndLinea = mArea.TempoAndLinea
            Catch ex As Exception
                TempoAndLinea = 0
            End Try
        End Get
        Set(value As Byte)
            If value <> mArea.TempoAndLinea Then
                SetToBeSent()
            End If
            mArea.TempoAndLinea = value
        End Set
    End Property

    ''' <summary>
    ''' Byte properties such as this narrow the Short field on read. The setter widens the Byte back
    ''' into it.
    ''' </summary>
    Public Property FineTempoUscita() As Byte
        Get
            FineTempoUscita = mArea.FineTempoUscita
        End Get
        Set(value As Byte)
            If value <> mArea.FineTempoUscita Then
                SetToBeSent()
            End If
            mArea.FineTempoUscita = value
        End Set
    End Property

    Public Property TempoISF() As Byte
        Get
            TempoISF = mArea.TempoISF
        End Get
        Set(value As Byte)
            If value <> mArea.TempoISF Then
                SetToBeSent()
            End If
            mArea.TempoISF = value
        End Set
    End Property

    Public Property TempoRSF() As Byte
        Get
            TempoRSF = mArea.TempoRSF
        End Get
        Set(value As Byte)
            If value <> mArea.TempoRSF Then
                SetToBeSent()
            End If
            mArea.TempoRSF = value
        End Set
    End Property

    Public Property IndCentrale() As Byte
        Get
            IndCentrale = mArea.IndCentrale
        End Get
        Set(value As Byte)
            If value <> mArea.IndCentrale Then
                SetToBeSent()
            End If
            mArea.IndCentrale = value
        End Set
    End Property

    Public Property OpzioniDialler() As Byte
        Get
            OpzioniDialler = mArea.OpzioniDialler
        End Get
        Set(value As Byte)
            If value <> mArea.OpzioniDialler Then
                SetToBeSent()
            End If
            mArea.OpzioniDialler = value
        End Set
    End Property
    ''' <summary>
    ''' Shared setup called by New. It records the parent, checks the record size and loads factory
    ''' defaults.
    ''' </summary>
    Private Sub Class_Initialize_Renamed(parent As CCentrale)
        ' Marshal.SizeOf measures the unmanaged layout given by the StructLayout and MarshalAs
        ' attributes, which is 215 bytes as declared.
        Dim RecordSize As Integer = Marshal.SizeOf(Of rkArea)(New rkArea())
        mParent = parent

        ' A mismatch only shows a message box. Construction continues anyway.
        If RecordSize <> 215 Then MessageBox.Show(ToString() & " record size invalid " & CStr(RecordSize))

        ' Factory defaults. Numero, Definita, Dipendenza and the Rem fields are not set here, so
        ' they keep their zero values until a load or a setter changes them.
        With mArea
            .Descrizione = ""
            .Nome = ""
            .IDChar = "A"
            .ToBeSend = False
            .CodiceConferma = "555"
            .UMRitMancRete = 1
            .RitMancRete = 60
            .PartAreaComune = 0
            'Init dei ritardi di serie
            .Suoni = &H3D7
            .TempoAttivazione = 20
            .MassimoStraordinario = 0
            .Opzioni = &H20A6
            .KeyLockTime = 1
            .KeyNumTentativi = 0
            .TempoAndLinea = 0
            .FineTempoUscita = 5
            .TempoISF = 5
            .TempoRSF = 5
            .IndCentrale = 1
            ' Goes through the class property rather than the With target, which stores into the
            ' same mArea field.
            Me.HaAreeComuni = False
        End With
    End Sub

    ''' <summary>
    ''' The parent may be Nothing. An area built that way works alone, without CRC or tree links.
    ''' </summary>
    Public Sub New(parent As CCentrale)
        Class_Initialize_Renamed(parent)
    End Sub

    ''' <summary>
    ''' Converts the working copy into a fresh rkArea, writes it to the open file and then writes
    ''' the XML copy. It returns Len of the record.
    ''' </summary>
    Public Function Salva(FileNr As Short, offset As Integer, xmlParentNode As Xml.XmlNode) As Integer
        Dim record As rkArea

        record = New rkArea
        ' A new record is built on each call, so no state from earlier calls remains.
        record.init(mArea)

        ' FilePut writes the structure at position offset of the file opened as FileNr. The caller
        ' chooses the position.
        FilePut(FileNr, record, offset)

        ' SaveXml returns at once when the node is Nothing, so passing Nothing writes the file
        ' record only.
        mArea.SaveXml(xmlParentNode)

        Salva = Len(record)
    End Function


    ''' <summary>
    ''' Reads record RkNr from the open file and replaces the whole working copy with it. It returns
    ''' Len of the record.
    ''' </summary>
    Public Function Carica(FileNr As Short, RkNr As Integer) As Integer
        Dim record As rkArea

        record = New rkArea
        FileGet(FileNr, record, RkNr)
        ' Writes straight into mArea, skipping the property setters, so loading raises no send
        ' flags or CRC resets. strSezione is refreshed only on the next use of Numero.
        mArea.init(record)

        Carica = Len(record)
    End Function


    ''' <summary>
    ''' Adds this area's node under Radice and fills its children according to the operator level.
    ''' Standard gets modules, partitions, outputs, channels, actions, users, connections and lines.
    ''' Avanzato and Costruttore get ports, serial access, actions, users and connections. It
    ''' returns the area node.
    ''' </summary>
    Public Function AggiungiNodo(ByRef tvwCorr As Windows.Forms.TreeView, ByRef Radice As Windows.Forms.TreeNode, ByRef opLivello As COperatore.CE64TLivelli, ByRef opOpzioni As Short) As Windows.Forms.TreeNode
        'Imposta ad Nothing il valore di ritorno della funzione
        AggiungiNodo = Nothing

        ' Keys are built from IDChar and the two-digit number. With IDChar "A" and Numero 3, the
        ' area key is "A03" and the child keys are "LA03", "PA03", "OA03", "XA03" and "GA03".
        With Radice.Nodes

            'Aggiunge il nodo relativo all'area
            Dim nodoArea As Windows.Forms.TreeNode = .Add(mArea.IDChar & Format$(mArea.Numero, "00"), GetLocaleString(IDLingua, "str1552"), Icone.Area)
            ' Assigned right after creation, so the caller gets the area node even when later
            ' children are left out.
            AggiungiNodo = nodoArea
            'Standard

            If opLivello = COperatore.CE64TLivelli.Standard Then
                'Inserimento MPE WL

                If Has_Wireless_Onboard(fmainform.Modello) Then
                    ' The onboard wireless module is taken from the parent as MPE 0 and cast to
                    ' CModuloWL. Its sensor, output, remote and keypad subtrees are built here,
                    ' and the keypad node only when NumeroTastiere is above zero.
                    If Not mParent Is Nothing Then
                        Dim M As CModuloEsterno = mParent.GetMPE(0)

                        Dim nodoModuloWL As Windows.Forms.TreeNode = nodoArea.Nodes.Add("w" & Radice.Name & M.Numero, GetLocaleString(IDLingua, "str9152"), Icone.WirelessOnboard)

                        Dim nodoSensoriWL As Windows.Forms.TreeNode = nodoModuloWL.Nodes.Add("s" & nodoArea.Name & "w" & M.Numero, GetLocaleString(IDLingua, "str9120"), Icone.Sensori)
                        CType(M, CModuloWL).ImpostaSensori(nodoSensoriWL)

                        Dim nodoUsciteWL As Windows.Forms.TreeNode = nodoModuloWL.Nodes.Add("u" & nodoArea.Name & "w" & M.Numero, GetLocaleString(IDLingua, "str1083"), Icone.Uscite)
                        CType(M, CModuloWL).ImpostaUscite(nodoUsciteWL)

                        Dim nodoTelecomandoWL As Windows.Forms.TreeNode = nodoModuloWL.Nodes.Add("t" & nodoArea.Name & "w" & M.Numero, GetLocaleString(IDLingua, "str9121"), Icone.RadioTX)
                        CType(M, CModuloWL).ImpostaTelecomandi(nodoTelecomandoWL)

                        If CType(M, CModuloWL).NumeroTastiere > 0 Then
                            Dim nodoTastieraWL As Windows.Forms.TreeNode = nodoModuloWL.Nodes.Add("k" & nodoArea.Name & "w" & M.Numero, GetLocaleString(IDLingua, "str1080"), Icone.Tastiera)
                            CType(M, CModuloWL).ImpostaTastiere(nodoTastieraWL)
                        End If

                    End If
                End If

                'Aggiunge il nodo relativo alle linee
                nodoArea.Nodes.Add("L" & nodoArea.Name, GetLocaleString(IDLingua, "str1079"), Icone.Linee)

                'Se non dipendente aggiunge il nodo relativo alle partizioni
                If mArea.Dipendenza = 0 Then
                    ' The partition, output, module, serial and RTC children are added only for an
                    ' area with Dipendenza 0.
                    nodoArea.Nodes.Add("P" & nodoArea.Name, GetLocaleString(IDLingua, "str1078"), Icone.Partizione)

                    'Aggiunge il nodo relativo all'oro 2013-04-08
                    nodoArea.Nodes.Add("O" & nodoArea.Name, GetLocaleString(IDLingua, "str1083"), Icone.OroFiscale)

                    'Aggiunge tutti i moduli esterni della centrale
                    If Not mParent Is Nothing Then
                        Dim M As CModuloEsterno

                        For Each M In mParent.ModuliEsterni
                            ' Module 0 is skipped when the model has onboard wireless, because it
                            ' was already added above.
                            If M.Numero = 0 And Has_Wireless_Onboard(fmainform.Modello) Then Continue For


                            If M.Presente = True Then
                                ' Tipo chooses the node shape. Types 0, 1 and 4 get a board node
                                ' with remote-output and port children. Type 3 gets one SMS board
                                ' node. Type 2 gets a full wireless subtree. Any other type gets a
                                ' plain board node.
                                Select Case M.Tipo
                                    Case 0, 1, 4
                                        'Nodo relativo alla singola scheda
                                        Dim nodoModulo As Windows.Forms.TreeNode = nodoArea.Nodes.Add("D" & Radice.Name & M.Numero, GetLocaleString(IDLingua, "str1414") & ": " & M.Nome, Icone.Centrale)

                                        'Nodo relativo all'uscita remota
                                        nodoModulo.Nodes.Add("N" & nodoArea.Name & M.Numero, GetLocaleString(IDLingua, "str1388"), Icone.UscitaRemota)

                                        'Aggiunge il nodo relativo alla porta remota e alla porta ausiliaria
                                        nodoModulo.Nodes.Add("R" & nodoArea.Name & M.Numero, GetLocaleString(IDLingua, "str1345"), Icone.Frecce)
                                    Case 3
                                        'Nodo relativo alla singola scheda
                                        Dim nodoModulo As Windows.Forms.TreeNode = nodoArea.Nodes.Add("l" & Radice.Name & M.Numero, GetLocaleString(IDLingua, "str9020") & ": " & M.Nome, Icone.SchedaSMS)
                                    Case 2
                                        'Nodo relativo alla singola scheda
                                        Dim strModello As String
                                        Dim rd As CModuloWL = CType(M, CModuloWL)
                                        ' The model picks the localized caption key. Modello 1
                                        ' gives "str9149", Modello 4 gives "str9180", and any
                                        ' other value gives "str????".
                                        Select Case rd.Modello
                                            Case 1
                                                strModello = "9149"
                                            Case 4
                                                strModello = "9180"
                                            Case Else
                                                strModello = "????"
                                        End Select

                                        Dim nodoModuloWL As Windows.Forms.TreeNode = nodoArea.Nodes.Add("w" & Radice.Name & M.Numero, GetLocaleString(IDLingua, "str" & strModello) & ": " & M.Nome, Icone.ModuloWL)

                                        Dim nodoSensoriWL As Windows.Forms.TreeNode = nodoModuloWL.Nodes.Add("s" & nodoArea.Name & "w" & M.Numero, GetLocaleString(IDLingua, "str9120"), Icone.Sensori)
                                        CType(M, CModuloWL).ImpostaSensori(nodoSensoriWL)

                                        Dim nodoUsciteWL As Windows.Forms.TreeNode = nodoModuloWL.Nodes.Add("u" & nodoArea.Name & "w" & M.Numero, GetLocaleString(IDLingua, "str1083"), Icone.Uscite)
                                        CType(M, CModuloWL).ImpostaUscite(nodoUsciteWL)

                                        Dim nodoTelecomandoWL As Windows.Forms.TreeNode = nodoModuloWL.Nodes.Add("t" & nodoArea.Name & "w" & M.Numero, GetLocaleString(IDLingua, "str9121"), Icone.RadioTX)
                                        CType(M, CModuloWL).ImpostaTelecomandi(nodoTelecomandoWL)

                                        If CType(M, CModuloWL).NumeroTastiere > 0 Then
                                            Dim nodoTastieraWL As Windows.Forms.TreeNode = nodoModuloWL.Nodes.Add("k" & nodoArea.Name & "w" & M.Numero, GetLocaleString(IDLingua, "str1080"), Icone.Tastiera)
                                            CType(M, CModuloWL).ImpostaTastiere(nodoTastieraWL)
                                        End If

                                    Case Else
                                        'Nodo relativo alla singola scheda
                                        Dim nodoModulo As Windows.Forms.TreeNode = nodoArea.Nodes.Add("W" & Radice.Name & M.Numero, GetLocaleString(IDLingua, "str9021"), Icone.Centrale)


                                End Select
                            End If
                        Next
                    End If

                    'Aggiunge il nodo relativo agli accessi seriali
                    nodoArea.Nodes.Add("X" & nodoArea.Name, GetLocaleString(IDLingua, "str1288"), Icone.AccessoSeriale)

                    'Aggiunge il nodo relativo all'RTC ed alle azioni orarie
                    If Not mParent Is Nothing Then
                        ' Bit 0 of SchedaRTC turns on the RTC node and the fixed "GY" node.
                        ' Because "GY" does not contain the area key, every qualifying area adds a
                        ' node with that same key.
                        If (mParent.SchedaRTC And 1) = 1 Then
                            nodoArea.Nodes.Add("G" & nodoArea.Name, GetLocaleString(IDLingua, "str1342"), Icone.RTC)
                            nodoArea.Nodes.Add("GY", GetLocaleString(IDLingua, "str1344"), Icone.Scadenze)
                        End If
                    End If

                    'Aggiunge nelle partizioni sotto le aree i nodi delle partizioni assegnate
                    Dim P As CPartizione
                    Dim nodoP As Windows.Forms.TreeNode

                    If Not mParent Is Nothing Then
                        ' Partitions of this area are inserted under the "PA" node in ascending
                        ' Ordine. Each one goes before the first sibling with a higher Ordine, or
                        ' after the last sibling.
                        For Each P In mParent.Partizioni
                            If P.Area = mArea.Numero Then
                                ' This key matches "P" & nodoArea.Name only while IDChar is "A".
                                ' The same holds for the "OA", "NA", "GA", "XA" and "RA" lookups
                                ' below.
                                nodoP = FindNode(tvwCorr.Nodes, "PA" & Format$(mArea.Numero, "00") & "", True)
                                Dim nodo As Windows.Forms.TreeNode
                                If nodoP.FirstNode Is Nothing Then
                                    P.AggiungiNodo(tvwCorr, nodoP, CPartizione.Relationship.Child)
                                Else
                                    nodo = nodoP.FirstNode

                                    Do While Not nodo Is Nothing
                                        ' Siblings are looked up in mParent.Partizioni by node
                                        ' name, so each partition node's name must be its key in
                                        ' that collection.
                                        If P.Ordine < mParent.Partizioni(nodo.Name).Ordine Then
                                            P.AggiungiNodo(tvwCorr, nodo, CPartizione.Relationship.Previous)
                                            Exit Do
                                        Else
                                            If nodo.NextNode Is Nothing Then
                                                P.AggiungiNodo(tvwCorr, nodo, CPartizione.Relationship.Following)
                                                Exit Do
                                            Else
                                                nodo = nodo.NextNode
                                            End If
                                        End If
                                    Loop
                                End If
                            End If
                        Next
                        'Aggiunge eventuali uscite oro
                        Dim U As CUscita
                        Dim nodoU As Windows.Forms.TreeNode
                        ' Outputs with a non-zero area are added under this area's "OA" node only
                        ' when their area number matches.
                        For Each U In mParent.Uscite
                            If U.Area <> 0 Then
                                nodoU = FindNode(tvwCorr.Nodes, "OA" & Format$(mArea.Numero, "00") & "", True)
                                If Not nodoU Is Nothing Then
                                    If U.Area = mArea.Numero Then
                                        U.AggiungiNodo(tvwCorr, nodoU)
                                    End If
                                End If
                            End If
                        Next
                    End If

                    'Aggiunte le uscite remote
                    Dim nodoM As CModuloEsterno
                    Dim nodoC As CCanale
                    Dim nodoCombinatore As Windows.Forms.TreeNode

                    If Not mParent Is Nothing Then
                        For Each nodoM In mParent.ModuliEsterni
                            If nodoM.IsCombinatore Then
                                For Each nodoC In CType(nodoM, CCTBUS).Canali
                                    If nodoC.Area <> 0 Then
                                        ' The key ends with the one-digit module number. Area 3
                                        ' with module 2 gives "NA032". Only channels with Presente
                                        ' = 1 are added.
                                        nodoCombinatore = FindNode(tvwCorr.Nodes, "NA" & Format$(mArea.Numero, "00") & "" & Format$(nodoM.Numero, "0") & "", True)
                                        If Not nodoCombinatore Is Nothing Then
                                            If nodoC.Presente = 1 Then
                                                nodoC.AggiungiNodo(tvwCorr, nodoCombinatore)
                                            End If
                                        End If
                                    End If
                                Next
                            End If
                        Next

                        'Aggiunge i nodi delle azioni orarie
                        If (mParent.SchedaRTC And 1) = 1 Then
                            Dim R As CAzione
                            Dim nodoR As Windows.Forms.TreeNode
                            For Each R In mParent.Azioni
                                ' The RTC bit is tested again inside the loop, although the outer
                                ' If has already checked it.
                                If R.Definita = True And R.Area = mArea.Numero And (mParent.SchedaRTC And 1) = 1 Then
                                    nodoR = FindNode(tvwCorr.Nodes, "GA" & Format$(mArea.Numero, "00"), True)
                                    If Not nodoR Is Nothing Then
                                        R.AggiungiNodo(tvwCorr, nodoR)
                                    End If
                                End If
                            Next
                        End If

                    End If
                End If

                'Aggiunte nei seriali gli utenti
                If Not mParent Is Nothing Then
                    Dim U As CUtente
                    Dim nodoU As Windows.Forms.TreeNode
                    ' A user gets the serial-access node if its number is at most NMAX_UTENTI, or
                    ' is one of the two numbers after NMAX_UTENTI_PROTOCOLLO. It is added only if
                    ' its Area equals this area's number.
                    For Each U In mParent.Utenti
                        nodoU = Nothing
                        If U.Numero <= NMAX_UTENTI Then
                            nodoU = FindNode(tvwCorr.Nodes, "XA" & Format$(mArea.Numero, "00") & "", True)
                        End If

                        ' These checks are separate If statements, so a number that meets more
                        ' than one of them still ends with the same "XA" node.
                        If U.Numero = NMAX_UTENTI_PROTOCOLLO + 1 Then 'Utente speciale per la programmazione
                            nodoU = FindNode(tvwCorr.Nodes, "XA" & Format$(mArea.Numero, "00") & "", True)
                        End If

                        If U.Numero = NMAX_UTENTI_PROTOCOLLO + 2 Then 'Secondo utente speciale
                            nodoU = FindNode(tvwCorr.Nodes, "XA" & Format$(mArea.Numero, "00") & "", True)
                        End If

                        If Not nodoU Is Nothing Then
                            If U.Area = mArea.Numero Then
                                U.AggiungiNodo(tvwCorr, nodoU)
                            End If
                        End If
                    Next

                    'Aggiunte le connessioni per le interfacce seriali
                    Dim nodoM1 As CModuloEsterno
                    Dim nodoR As CConnessione
                    Dim nodoCombinatore1 As Windows.Forms.TreeNode


                    For Each nodoM1 In mParent.ModuliEsterni
                        If nodoM1.IsCombinatore Then
                            For Each nodoR In CType(nodoM1, CCTBUS).Connessioni
                                If nodoR.Area <> 0 Then
                                    ' Connections attach to the "RA" node of their module, for
                                    ' example "RA031" for area 3 and module 1. They must be
                                    ' defined and assigned to this area.
                                    nodoCombinatore1 = FindNode(tvwCorr.Nodes, "RA" & Format$(mArea.Numero, "00") & "" & Format$(nodoM1.Numero, "0") & "", True)
                                    If Not nodoCombinatore1 Is Nothing Then
                                        If nodoR.Area = mArea.Numero Then
                                            If nodoR.Definita = True Then
                                                nodoR.AggiungiNodo(tvwCorr, nodoCombinatore1)
                                            End If
                                        End If
                                    End If
                                End If
                            Next
                        End If
                    Next

                End If

            ElseIf opLivello = COperatore.CE64TLivelli.Avanzato Or opLivello = COperatore.CE64TLivelli.Costruttore Then
                'Aggiunge il nodo relativo alle partizioni
                If mArea.Dipendenza = 0 And Not mParent Is Nothing Then
                    'Aggiunge tutte le porte remote della centrale
                    Dim M As CModuloEsterno

                    ' At the advanced levels, only present modules that are combiners get a
                    ' remote-port node. No module boards or partitions are shown.
                    For Each M In mParent.ModuliEsterni
                        If M.IsCombinatore = True Then
                            If M.Presente = True Then

                                'Nodo relativo alla porta remota
                                nodoArea.Nodes.Add("R" & nodoArea.Name & M.Numero, GetLocaleString(IDLingua, "str1345"), Icone.Frecce)
                            End If
                        End If
                    Next

                    'Aggiunge il nodo relativo agli accessi seriali
                    nodoArea.Nodes.Add("X" & nodoArea.Name, GetLocaleString(IDLingua, "str1288"), Icone.AccessoSeriale)

                    'Aggiunge il nodo relativo all'RTC ed alle azioni orarie
                    If (mParent.SchedaRTC And 1) = 1 Then
                        nodoArea.Nodes.Add("G" & nodoArea.Name, GetLocaleString(IDLingua, "str1342"), Icone.RTC)
                    End If

                    'Aggiunte nei seriali le azioni orarie
                    Dim R As CAzione
                    Dim nodoR As Windows.Forms.TreeNode

                    ' nodoR is reset on each pass, so a failed lookup never reuses the node from
                    ' the previous action.
                    For Each R In mParent.Azioni
                        nodoR = Nothing
                        If R.Definita = True And R.Area = mArea.Numero And (mParent.SchedaRTC And 1) = 1 Then
                            nodoR = FindNode(tvwCorr.Nodes, "GA" & Format$(mArea.Numero, "00"), True)
                            If Not nodoR Is Nothing Then
                                R.AggiungiNodo(tvwCorr, nodoR)
                            End If
                        End If
                    Next

                    If Not mParent Is Nothing Then
                        'Aggiunte nei seriali gli utenti
                        Dim U As CUtente
                        Dim nodoU As Windows.Forms.TreeNode

                        ' Same user rule as in the Standard branch, written as one If/ElseIf
                        ' chain.
                        For Each U In mParent.Utenti
                            nodoU = Nothing
                            If U.Numero <= NMAX_UTENTI Then
                                nodoU = FindNode(tvwCorr.Nodes, "XA" & Format$(mArea.Numero, "00") & "", True)
                            ElseIf U.Numero = NMAX_UTENTI_PROTOCOLLO + 1 Then
                                nodoU = FindNode(tvwCorr.Nodes, "XA" & Format$(mArea.Numero, "00") & "", True)
                            ElseIf U.Numero = NMAX_UTENTI_PROTOCOLLO + 2 Then
                                nodoU = FindNode(tvwCorr.Nodes, "XA" & Format$(mArea.Numero, "00") & "", True)
                            End If

                            If Not nodoU Is Nothing Then
                                If U.Area = mArea.Numero Then
                                    U.AggiungiNodo(tvwCorr, nodoU)
                                End If
                            End If
                        Next

                        'Aggiunte le connessioni per le interfacce seriali
                        Dim nodoM As CModuloEsterno
                        Dim nodoRe As CConnessione
                        Dim nodoCombinatore As Windows.Forms.TreeNode

                        For Each nodoM In mParent.ModuliEsterni
                            If nodoM.IsCombinatore Then
                                For Each nodoRe In CType(nodoM, CCTBUS).Connessioni
                                    If nodoRe.Area <> 0 Then
                                        nodoCombinatore = FindNode(tvwCorr.Nodes, "RA" & Format$(mArea.Numero, "00") & "" & Format$(nodoM.Numero, "0") & "", True)
                                        If Not nodoCombinatore Is Nothing Then
                                            If nodoRe.Area = mArea.Numero Then
                                                If nodoRe.Definita Then
                                                    nodoRe.AggiungiNodo(tvwCorr, nodoCombinatore)
                                                End If
                                            End If
                                        End If
                                    End If
                                Next
                            End If
                        Next

                    End If
                End If
            End If

            'Inserisce i nodi delle linee 
            If opLivello = COperatore.CE64TLivelli.Standard And Not mParent Is Nothing Then
                Dim L As CLinea
                Dim nodoL As Windows.Forms.TreeNode
                Dim currLinea As Short
                Dim currLineaVal As Long
                ' Lines are placed only at the Standard level. Each matching line goes under "L" &
                ' the area key, and also under every partition its mask selects.
                For Each L In mParent.Linee
                    nodoL = Nothing

                    nodoL = FindNode(tvwCorr.Nodes, "L" & nodoArea.Name, True)
                    ' A line numbered NMAX_LINEE + 1 is added under every area, whatever its Area
                    ' value.
                    If L.Area = mArea.Numero Or L.Numero = NMAX_LINEE + 1 Then

                        L.AggiungiNodo(tvwCorr, nodoL)

                        If mArea.Dipendenza = 0 Then
                            If L.Partizione <> 0 Then
                                For currLinea = 1 To NMAX_PARTIZIONI
                                    ' The bit for partition n is 2^(n-1). Partizione = 5 has bits
                                    ' 1 and 4 set, so the line is also added under "P01" and
                                    ' "P03".
                                    currLineaVal = 2 ^ (currLinea - 1)
                                    If (L.Partizione And currLineaVal) = currLineaVal Then
                                        'trovato nodo
                                        nodoL = FindNode(tvwCorr.Nodes, "P" & Format$(currLinea, "00"), True)
                                        L.AggiungiNodo(tvwCorr, nodoL)
                                    End If
                                Next
                            End If
                        End If
                    End If
                Next

            End If

        End With
    End Function

    ''' <summary>
    ''' Removes Radice from the tree. Before that it clears the TreeView selection when the selected
    ''' node has the same name, so the selection does not stay on a removed node.
    ''' </summary>
    Public Sub EliminaNodo(ByRef tvwCorr As Windows.Forms.TreeView, ByRef Radice As Windows.Forms.TreeNode)
        Dim currNodo As Windows.Forms.TreeNode

        currNodo = Radice.Parent

        ' The names are compared, not the node references. Any selected node that shares Radice's
        ' name also clears the selection.
        If tvwCorr.SelectedNode.Name.Equals(Radice.Name) Then
            tvwCorr.SelectedNode = Nothing
        End If

        Radice.Remove()

    End Sub

    ''' <summary>
    ''' Writes every field as a key under section strSezione of the INI file. The key names are
    ''' localized strings, so Importa can read them back only in the same language.
    ''' </summary>
    Public Sub Esporta(ByRef NomeProFile As String)
        'Esporta l'area in formato .INI su disco

        'Numero
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str1067"), CStr(mArea.Numero), NomeProFile)

        'Nome
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str1055"), Trim$(mArea.Nome), NomeProFile)
        'Definita e descrizione
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str1057"), CStr(mArea.Definita), NomeProFile)
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str1056"), Trim$(mArea.Descrizione), NomeProFile)

        'Dipendenza
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str1074"), CStr(mArea.Dipendenza), NomeProFile)

        'Massimo numero di allarmi per linee
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str1075"), CStr(mArea.MaxAllarmiLinea), NomeProFile)

        'Ritardo mancanza rete
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str1076"), CStr(mArea.RitMancRete), NomeProFile)

        'Tempo di attivazione
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str1089"), CStr(mArea.TempoAttivazione), NomeProFile)

        'Massimo Straordinario
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str1090"), CStr(mArea.MassimoStraordinario), NomeProFile)

        'Key
        WritePrivateProfileString(strSezione, "K" & GetLocaleString(IDLingua, "str1198"), CStr(mArea.KeyNumTentativi), NomeProFile)
        ' The same two localized captions serve both the keypad and remote settings. The "K" and
        ' "R" prefixes keep the four keys apart.
        WritePrivateProfileString(strSezione, "K" & GetLocaleString(IDLingua, "str1199"), CStr(mArea.KeyLockTime), NomeProFile)

        'Remoto
        WritePrivateProfileString(strSezione, "R" & GetLocaleString(IDLingua, "str1198"), CStr(mArea.RemNumTentativi), NomeProFile)
        WritePrivateProfileString(strSezione, "R" & GetLocaleString(IDLingua, "str1199"), CStr(mArea.RemLockTime), NomeProFile)

        'Codice di Conferma
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str1216"), Trim$(mArea.CodiceConferma), NomeProFile)

        'Opzioni
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str1217"), CStr(mArea.Opzioni), NomeProFile)

        'Unità di Misura Mancanza Rete
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str1270"), CStr(mArea.UMRitMancRete), NomeProFile)

        'Area Comune
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str1846"), CStr(mArea.PartAreaComune), NomeProFile)

        'AreaComune
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str1963"), CStr(mArea.HaAreeComuni), NomeProFile)

        'Suoni
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str5073") & " :", CStr(mArea.Suoni), NomeProFile)

        'Tempo di entrata
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str5079") & " :", CStr(mArea.TempoAndLinea), NomeProFile)

        'Tempo di uscita
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str5080") & " :", CStr(mArea.FineTempoUscita), NomeProFile)

        'Tempi di Inserimento/disinserimento
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str5081") & " " & GetLocaleString(IDLingua, "str5082") & " :", CStr(mArea.TempoISF), NomeProFile)    'Pulsante NC inserimento
        ' The two time keys share the "str5081" caption and differ only in the second localized
        ' word.
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str5081") & " " & GetLocaleString(IDLingua, "str5083") & " :", CStr(mArea.TempoRSF), NomeProFile)    'Pulsante NC disinserimento

        'Tastiere agganciate
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str1417"), CStr(mArea.IndCentrale), NomeProFile)

        ' Keys written with the " :" suffix must be read with the same suffix, as Importa does.
        WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str1418") & " :", CStr(mArea.OpzioniDialler), NomeProFile)

    End Sub

    ''' <summary>
    ''' Reads back what Esporta wrote under section strSezione, straight into mArea. The send flags
    ''' are not raised. A missing key gets the default passed to each call.
    ''' </summary>
    Public Sub Importa(ByRef NomeProFile As String)
        ' A five-character buffer for the Boolean text values.
        Dim cVal As New Compatibility.VB6.FixedLengthString(5)

        'Numero
        mArea.Numero = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str1067"), 1, NomeProFile)

        'Definita
        GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str1057"), Falso.Value, cVal.Value, Len(cVal.Value) + 1, NomeProFile)
        ' The stored value is False only when the trimmed text equals Falso.Value. Any other text,
        ' including an unknown word, becomes True.
        mArea.Definita = IIf(Trim$(cVal.Value) = Falso.Value, False, True)

        'Nome
        GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str1055"), "", mArea.Nome, Len(mArea.Nome) + 1, NomeProFile)

        'Descrizione
        GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str1056"), "", mArea.Descrizione, Len(mArea.Descrizione) + 1, NomeProFile)

        'Dipendenza
        mArea.Dipendenza = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str1074"), 0, NomeProFile)

        'Massimo numero di allarmi per linee
        mArea.MaxAllarmiLinea = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str1075"), 3, NomeProFile)

        'Ritardo mancanza rete
        mArea.RitMancRete = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str1076"), 2, NomeProFile)

        'Tempo di attivazione
        mArea.TempoAttivazione = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str1089"), 30, NomeProFile)

        'Massimo Straordinario
        mArea.MassimoStraordinario = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str1090"), 180, NomeProFile)

        'Key
        mArea.KeyNumTentativi = GetPrivateProfileInt(strSezione, "K" & GetLocaleString(IDLingua, "str1198"), 5, NomeProFile)
        ' A missing lock-time key gives 30, and a missing attempt count gives 5. These differ from
        ' the constructor's defaults.
        mArea.KeyLockTime = GetPrivateProfileInt(strSezione, "K" & GetLocaleString(IDLingua, "str1199"), 30, NomeProFile)

        'Remoto
        mArea.RemNumTentativi = GetPrivateProfileInt(strSezione, "R" & GetLocaleString(IDLingua, "str1198"), 5, NomeProFile)
        mArea.RemLockTime = GetPrivateProfileInt(strSezione, "R" & GetLocaleString(IDLingua, "str1199"), 30, NomeProFile)

        'Codice di Conferma
        GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str1216"), "55555", mArea.CodiceConferma, Len(mArea.CodiceConferma) + 1, NomeProFile)

        'Opzioni
        mArea.Opzioni = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str1217"), 0, NomeProFile)

        'Unità di Misura Mancanza Rete
        mArea.UMRitMancRete = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str1270"), 0, NomeProFile)

        'Area Comune
        mArea.PartAreaComune = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str1846"), 0, NomeProFile)

        'AreaComune
        GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str1963"), Falso.Value, cVal.Value, Len(cVal.Value) + 1, NomeProFile)
        ' Same text-to-Boolean rule as Definita, reusing the same buffer.
        mArea.HaAreeComuni = IIf(Trim$(cVal.Value) = Falso.Value, False, True)

        'Suoni
        mArea.Suoni = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str5073") & " :", 0, NomeProFile)
        'Tempo entrata
        mArea.TempoAndLinea = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str5079") & " :", 0, NomeProFile)
        'Tempo uscita
        mArea.FineTempoUscita = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str5080") & " :", 0, NomeProFile)

        'Tempo ISF
        mArea.TempoISF = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str5081") & " " & GetLocaleString(IDLingua, "str5082") & " :", 0, NomeProFile)
        'Tempo RSF
        mArea.TempoRSF = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str5081") & " " & GetLocaleString(IDLingua, "str5083") & " :", 0, NomeProFile)

        'Tastiere Agganciate
        mArea.IndCentrale = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str1417"), 0, NomeProFile)
        'OpzioniDialler
        mArea.OpzioniDialler = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str1418") & " :", 0, NomeProFile)
    End Sub


    ''' <summary>
    ''' Inserts or updates this area's row in the rkAree report table. It then adds one
    ''' rkLineePartizioni row for each partition bit set in PartAreaComune.
    ''' </summary>
    Public Sub CreaDBReport()

        Dim i As Short, Currlinea As Long
        Dim isNew As Boolean = False

        With rkAree.Table
            ' Rows.Find needs a primary key. It is set again on every call, with Numero as the
            ' key.
            .PrimaryKey = {.Columns("Numero")}

            Dim newRow As DataRow
            If .Rows.Count = 0 Then
                newRow = .NewRow
                isNew = True
            Else
                ' Looks up this area's existing row, so a second report run updates that row
                ' instead of adding another.
                newRow = .Rows.Find(mArea.Numero)
                If newRow Is Nothing Then
                    newRow = .NewRow
                    isNew = True
                End If
            End If
            ' The IDChar column is always written as "A", whatever the field holds.
            newRow("IDChar") = "A"
            newRow("Numero") = mArea.Numero
            If Me.mParent IsNot Nothing Then newRow("IdCentrale") = Me.mParent.IDChar
            newRow("Nome") = Trim$(mArea.Nome)
            newRow("Descrizione") = Trim$(mArea.Descrizione)
            newRow("Definita") = mArea.Definita
            newRow("MaxAllarmiLinea") = mArea.MaxAllarmiLinea
            newRow("RitardoMancanzaRete") = mArea.RitMancRete

            newRow("TempoAttivazione") = mArea.TempoAttivazione
            newRow("MassimoStraordinario") = mArea.MassimoStraordinario

            newRow("KeyNumeroTentativi") = mArea.KeyNumTentativi
            newRow("KeyTempoBlocco") = mArea.KeyLockTime
            newRow("RemNumeroTentativi") = mArea.RemNumTentativi
            newRow("RemTempoBlocco") = mArea.RemLockTime

            newRow("CodiceConferma") = mArea.CodiceConferma
            newRow("Dipendenza") = mArea.Dipendenza
            newRow("UMRitMancRete") = mArea.UMRitMancRete
            newRow("PartAreaComune") = mArea.PartAreaComune
            newRow("TempoAnd") = mArea.TempoAndLinea
            newRow("FineTempoUscita") = mArea.FineTempoUscita

            ' Options 0 to 6 show "x" for bits 0 to 6 of Opzioni. With Opzioni = 5, Opzione0 and
            ' Opzione2 get "x" and the others stay empty.
            newRow("Opzione0") = IIf((mArea.Opzioni And 1) = 1, "x", "")
            newRow("Opzione1") = IIf((mArea.Opzioni And 2) = 2, "x", "")
            newRow("Opzione2") = IIf((mArea.Opzioni And 4) = 4, "x", "")
            newRow("Opzione3") = IIf((mArea.Opzioni And 8) = 8, "x", "")
            newRow("Opzione4") = IIf((mArea.Opzioni And 16) = 16, "x", "")
            newRow("Opzione5") = IIf((mArea.Opzioni And 32) = 32, "x", "")
            newRow("Opzione6") = IIf((mArea.Opzioni And 64) = 64, "x", "")
            If Me.mParent IsNot Nothing Then
                ' Opzione7 and Opzione9 to 11 come from the parent, not from this area. Without a
                ' parent, those columns are not written.
                newRow("Opzione7") = IIf((Me.mParent.SchedaRTC And 1) = 1, "x", "")
            End If
            newRow("Opzione8") = Format$(mArea.IndCentrale, "0")
            If Me.mParent IsNot Nothing Then
                newRow("Opzione9") = IIf((mParent.Opzioni And 1) = 1, "x", "")
                newRow("Opzione10") = IIf((mParent.Opzioni And 4) = 4, "x", "")
                newRow("Opzione11") = IIf((mParent.Opzioni And 2) = 2, "x", "")

            End If

            ' Opzione12 and Opzione13 show bits 12 and 13 of Opzioni.
            newRow("Opzione12") = IIf((mArea.Opzioni And 4096) = 4096, "x", "")
            newRow("Opzione13") = IIf((mArea.Opzioni And 8192) = 8192, "x", "")

            ' Only a new row is added. A found row has already been changed in place.
            If isNew Then .Rows.Add(newRow)

            rkAree.UpdateData()

        End With

        With rkLineePartizioni.Table
            .PrimaryKey = {.Columns("IDLineaPart")}
            ' One row for each set bit. Area 2 with PartAreaComune = 6 has bits 2 and 3 set, which
            ' gives rows 202 and 203 with partitions 2 and 3.
            For i = 1 To NMAX_PARTIZIONI
                Currlinea = 2 ^ (i - 1)
                If (mArea.PartAreaComune And Currlinea) = Currlinea Then

                    Dim newRow As DataRow
                    Dim isNewRow As Boolean = False
                    If .Rows.Count = 0 Then
                        newRow = .NewRow
                        isNewRow = True
                    Else
                        ' The key Numero × 100 + i keeps the rows of different areas apart, as
                        ' long as the partition count stays below 100.
                        newRow = .Rows.Find((mArea.Numero * 100) + i)
                        If newRow Is Nothing Then
                            newRow = .NewRow
                            isNewRow = True
                        End If
                    End If
                    newRow("IDLineaPart") = (mArea.Numero * 100) + i
                    newRow("linea") = mArea.Numero
                    newRow("Partizione") = i
                    newRow("Tipo") = GetLocaleString(IDLingua, "str1838")
                    ' For area 2 named "Hall", the description reads "A2 - Hall", using the number
                    ' without zero padding.
                    newRow("Descrizione") = "A" & Format$(mArea.Numero, "0") & " - " & Trim$(mArea.Nome)

                    If isNewRow Then .Rows.Add(newRow)

                    rkLineePartizioni.UpdateData()


                End If

            Next

        End With

    End Sub

    ''' <summary>
    ''' Detaches this area from everything that refers to it: partitions, users, keypads,
    ''' inseritori, outputs, microphones, channels and connections. Each one is released through its
    ''' own SganciaAreaComune method.
    ''' </summary>
    Public Sub SvuotaArea()

        Dim i As Short
        Dim j As Byte
        Dim aU As CUtente
        Dim aT As CTastiera = Nothing


        ' Needs the parent's collections. Without a parent, nothing is done.
        If mParent Is Nothing Then Exit Sub

        'Toglie l'area alle partizioni
        For Each aP As CPartizione In mParent.Partizioni
            If aP.Area = mArea.Numero Then
                aP.SganciaAreaComune()
            End If
        Next

        'Toglie agli utenti modificati l'area
        For i = 1 To NMAX_UTENTI + 8
            ' The users are looked up by key, "XU01" to NMAX_UTENTI and then "XM1" to "XM8".
            If i <= NMAX_UTENTI Then
                aU = CType(mParent.Utenti.Item("XU" & Format$(i, "00")), CUtente)
            Else
                aU = CType(mParent.Utenti.Item("XM" & Format$((i - NMAX_UTENTI), "0")), CUtente)
            End If

            If Not aU Is Nothing Then
                If aU.Area = mArea.Numero Then
                    aU.SganciaAreaComune()
                End If
            End If
        Next


        'Toglie alle tastiere l'area
        For i = 0 To NMAX_TASTIERE - 1
            ' Keypads hold areas as a bit mask. Area 3 tests bit 4, and area 8 tests bit 128.
            aT = CType(mParent.Tastiere.Item("T" & Format$(i, "00")), CTastiera)

            If Not aT Is Nothing Then
                ' Area 8 sets 128 directly, which is the same value as 2^7.
                If mArea.Numero = 8 Then
                    j = 128
                Else
                    j = 2 ^ (mArea.Numero - 1)
                End If
                If (aT.AreeTastiera And j) = j Then
                    ' The detach call takes the zero-based area index, which is Numero − 1.
                    aT.SgianciaAreaComune(mArea.Numero - 1)
                End If
            End If
        Next


        'Svuota gli inseritori agganciati alla centrale

        For i = 0 To NMAX_INSERITORI - 1
            ' Inseritori follow the same bit-mask and zero-based index rule as the keypads, with
            ' keys "C00" upward.
            Dim aInseritore As CInseritore = CType(mParent.Inseritori.Item("C" & Format$(i, "00")), CInseritore)
            If Not aInseritore Is Nothing Then
                If mArea.Numero = 8 Then
                    j = 128
                Else
                    j = 2 ^ (mArea.Numero - 1)
                End If

                If (aInseritore.Area And j) = j Then
                    aInseritore.SgianciaAreaComune(mArea.Numero - 1)
                End If
            End If
        Next


        'Toglie le aree alle uscite a relè
        For Each aU1 As CUscita In mParent.Uscite
            ' Outputs, microphones, channels and connections store a single area number, so
            ' equality is enough here.
            If aU1.Area = mArea.Numero Then
                aU1.SganciaAreaComune()
            End If
        Next

        'Toglie le aree ai microfoni
        For Each aM1 As CMicrofono In mParent.ModuliAudio
            If aM1.Area = mArea.Numero Then
                aM1.SganciaAreaComune()
            End If
        Next

        'Toglie l'area ai canali delle interfacce
        For Each aC As CCanale In mParent.Canali
            If aC.Area = mArea.Numero Then
                aC.SganciaAreaComune()
            End If
        Next

        'Toglie le area alle connessioni delle porte di comunicazione
        For Each aR As CConnessione In mParent.Connessioni
            If aR.Area = mArea.Numero Then
                aR.SganciaAreaComune()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Passes on to the value structure. The AREA element is expected as root.
    ''' </summary>
    Public Function LoadFromXml(ByVal root As Xml.XmlNode) As Boolean
        Return mArea.LoadFromXml(root)
    End Function

    ''' <summary>
    ''' Passes on to the value structure, which accepts only an element named "AREA".
    ''' </summary>
    Public Shared Function IsValidNode(root As Xml.XmlNode) As Boolean
        Return rkAreaVO.IsValidNode(root)
    End Function


End Class
