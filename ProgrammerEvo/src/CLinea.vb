' Holds the settings of one panel line in a working structure and keeps its change tracking up to
' date. Property setters write into that structure and, usually only when a value changes, mark
' the line, its parent panel and the related partitions, areas or input modules for sending. The
' same structure is converted to a packed 215-byte record for FilePut/FileGet, written to and read
' from XML, exported to and imported from profile files, shown as a tree node and copied into
' report tables. Export and import use the section name built by the Numero property, so Numero
' must be read or set before either runs. Import, binary load and XML load write the structure
' directly, so they raise no send flags and reset no CRC.
Imports System.Runtime.InteropServices
Imports Pelromex.Utils
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

''' <summary>
''' One input line (zone) of a panel. Setters record what must be sent: the line's ToBeSend, the
''' parent's flags, and the affected partitions, areas and input modules. On DEFENDER they also reset
''' CRCs in the parent. Most members tolerate a Nothing parent, but the constructor reads it.
''' </summary>
Friend Class CLinea
    ''' <summary>
    ''' The panel this line belongs to; setters use it to reach the panel's send flags, its CRC
    ''' resets and its partition, area, module, user, output and line collections.
    ''' </summary>
    Private mParent As CCentrale
    Private xmlParentNode As System.Xml.XmlNode
    ''' <summary>
    ''' Profile section name used by Esporta and Importa; only the Numero getter and setter assign
    ''' it, so it stays Nothing until Numero has been touched.
    ''' </summary>
    Private strSezione As String

    Public Property XNode() As System.Xml.XmlNode
        Get
            Return xmlParentNode
        End Get
        Set(value As System.Xml.XmlNode)
            xmlParentNode = value
        End Set
    End Property
    ''' <summary>
    ''' Packed binary record for FilePut/FileGet. Pack:=1 removes padding, so the field sizes add up
    ''' exactly: 1 + 2 + 2 + 2 + 25 + 50 + 8 for the first seven, then the Shorts and Bytes below
    ''' and the 85-byte Void, total 215, which the constructor checks with Marshal.SizeOf. Adding,
    ''' removing, resizing or reordering a field changes the file layout and that total.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Pack:=1)>
    Private Structure rkLinea
        ''' <summary>
        ''' VBFixedArray(0) declares upper bound 0, one element, matching SizeConst:=1; VB file I/O
        ''' follows VBFixedArray while Marshal.SizeOf follows SizeConst, so the two must stay in
        ''' step on every array here.
        ''' </summary>
        <VBFixedArray(0), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=1)> Public IDChar() As Byte
        Public ModuloIngressi As Short
        Public Ingresso As Short

        Public Numero As Short
        <VBFixedArray(24), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=25)> Public Nome() As Byte
        <VBFixedArray(49), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=50)> Public Descrizione() As Byte
        ''' <summary>
        ''' Bit mask of partitions, eight bytes as a VB.NET Long: bit n (value 2^n) stands for the
        ''' partition keyed "P" plus n+1 in two digits, as the Partizione setter and CreaDBReport
        ''' read it.
        ''' </summary>
        Public Partizione As Long
        Public Area As Short
        Public Definita As Short
        Public Assegnata As Short

        Public TipoRFL As Short
        Public Tipo As Byte
        Public TIngresso As Byte
        Public Sensibilità As Short
        Public MaxDurataViolazione As Byte

        Public MaxDurataSupervisione As Byte
        Public Opzioni As Byte
        Public OptChiave As Byte
        Public OptSens As Byte
        Public Impulsi As Short

        Public TempoIntegrazione As Short
        Public InAndCon As Byte
        Public TUscita As Byte
        Public TRitardo As Byte
        Public UtenteChiave As Byte

        Public UtenteCMD As Byte
        Public InTest As Short
        Public Esclusa As Short
        ''' <summary>
        ''' Kept in the binary record, so a pending send survives a save through Salva and a reload
        ''' through Carica.
        ''' </summary>
        Public ToBeSend As Short
        Public TAllarme As Short

        Public MaxAllLinea As Byte
        Public UscitaChiave As Byte
        Public ImpulsiConferma As Byte
        Public TempoConferma As Byte
        Public NomeModificato As Short
        ''' <summary>
        ''' 85-byte tail that brings the record to 215 bytes; neither init method assigns it.
        ''' </summary>
        <VBFixedArray(84), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=85)> Public Void() As Byte

        ''' <summary>
        ''' Fills the packed record from the working copy field by field; the three strings go
        ''' through StringToBytesArray and the six Boolean flags through BooleanToUInt16 into Short
        ''' fields. Void is not assigned.
        ''' </summary>
        Public Sub init(ByVal valueObject As rkLineaVO)

            IDChar = StringToBytesArray(valueObject.IDChar)
            Nome = StringToBytesArray(valueObject.Nome)
            Descrizione = StringToBytesArray(valueObject.Descrizione)
            ModuloIngressi = valueObject.ModuloIngressi
            Ingresso = valueObject.Ingresso
            Numero = valueObject.Numero
            Partizione = valueObject.Partizione
            Area = valueObject.Area
            TipoRFL = valueObject.TipoRFL
            Tipo = valueObject.Tipo
            TIngresso = valueObject.TIngresso
            Sensibilità = valueObject.Sensibilità
            MaxDurataViolazione = valueObject.MaxDurataViolazione
            MaxDurataSupervisione = valueObject.MaxDurataSupervisione
            Opzioni = valueObject.Opzioni
            OptChiave = valueObject.OptChiave
            OptSens = valueObject.OptSens
            Impulsi = valueObject.Impulsi
            TempoIntegrazione = valueObject.TempoIntegrazione
            InAndCon = valueObject.InAndCon
            TUscita = valueObject.TUscita
            TRitardo = valueObject.TRitardo
            UtenteChiave = valueObject.UtenteChiave
            UtenteCMD = valueObject.UtenteCMD
            TAllarme = valueObject.TAllarme
            MaxAllLinea = valueObject.MaxAllLinea
            UscitaChiave = valueObject.UscitaChiave
            ImpulsiConferma = valueObject.ImpulsiConferma
            TempoConferma = valueObject.TempoConferma
            Definita = BooleanToUInt16(valueObject.Definita)
            Assegnata = BooleanToUInt16(valueObject.Assegnata)
            InTest = BooleanToUInt16(valueObject.InTest)
            Esclusa = BooleanToUInt16(valueObject.Esclusa)
            ToBeSend = BooleanToUInt16(valueObject.ToBeSend)
            NomeModificato = BooleanToUInt16(valueObject.NomeModificato)

        End Sub
    End Structure
    ''' <summary>
    ''' Working form of the line held in mLinea: strings and Booleans where the record has byte
    ''' arrays and Shorts, and no filler. It converts to and from rkLinea for binary files and
    ''' writes itself to and reads itself from XML.
    ''' </summary>
    Private Structure rkLineaVO
        Public IDChar As String
        Public ModuloIngressi As Short
        Public Ingresso As Short

        Public Numero As Short
        Public Nome As String
        Public Descrizione As String
        Public Partizione As Long
        Public Area As Short
        Public Definita As Boolean
        Public Assegnata As Boolean

        Public TipoRFL As Short
        Public Tipo As Byte
        Public TIngresso As Byte
        Public Sensibilità As Short
        Public MaxDurataViolazione As Byte

        Public MaxDurataSupervisione As Byte
        Public Opzioni As Byte
        Public OptChiave As Byte
        Public OptSens As Byte
        Public Impulsi As Short

        Public TempoIntegrazione As Short
        Public InAndCon As Byte
        Public TUscita As Byte
        Public TRitardo As Byte
        Public UtenteChiave As Byte

        Public UtenteCMD As Byte
        Public InTest As Boolean
        Public Esclusa As Boolean
        Public ToBeSend As Boolean
        Public NomeModificato As Boolean
        Public TAllarme As Short

        Public MaxAllLinea As Byte
        Public UscitaChiave As Byte
        Public ImpulsiConferma As Byte
        Public TempoConferma As Byte

        ''' <summary>
        ''' Reverse of rkLinea.init: byte arrays become strings through BytesArrayToString and the
        ''' Short flags become Booleans through UInt16ToBoolean; every record field except Void is
        ''' copied.
        ''' </summary>
        Public Sub init(ByVal record As rkLinea)

            IDChar = BytesArrayToString(record.IDChar)
            Nome = BytesArrayToString(record.Nome)
            Descrizione = BytesArrayToString(record.Descrizione)
            ModuloIngressi = record.ModuloIngressi
            Ingresso = record.Ingresso
            Numero = record.Numero
            Partizione = record.Partizione
            Area = record.Area
            TipoRFL = record.TipoRFL
            Tipo = record.Tipo
            TIngresso = record.TIngresso
            Sensibilità = record.Sensibilità
            MaxDurataViolazione = record.MaxDurataViolazione
            MaxDurataSupervisione = record.MaxDurataSupervisione
            Opzioni = record.Opzioni
            OptChiave = record.OptChiave
            OptSens = record.OptSens
            Impulsi = record.Impulsi
            TempoIntegrazione = record.TempoIntegrazione
            InAndCon = record.InAndCon
            TUscita = record.TUscita
            TRitardo = record.TRitardo
            UtenteChiave = record.UtenteChiave
            UtenteCMD = record.UtenteCMD
            TAllarme = record.TAllarme
            MaxAllLinea = record.MaxAllLinea
            UscitaChiave = record.UscitaChiave
            ImpulsiConferma = record.ImpulsiConferma
            TempoConferma = record.TempoConferma
            Definita = UInt16ToBoolean(record.Definita)
            Assegnata = UInt16ToBoolean(record.Assegnata)
            InTest = UInt16ToBoolean(record.InTest)
            Esclusa = UInt16ToBoolean(record.Esclusa)
            ToBeSend = UInt16ToBoolean(record.ToBeSend)
            NomeModificato = UInt16ToBoolean(record.NomeModificato)

        End Sub
        ''' <summary>
        ''' Appends one LINEA element under xarea with one child element per field, holding the
        ''' field's text form, and does nothing when xarea is Nothing. The element names match those
        ''' LoadFromXml reads; Descrizione, Tipo, MaxAllLinea, ToBeSend and NomeModificato are not
        ''' among them.
        ''' </summary>
        Public Sub SaveXml(ByVal xarea As System.Xml.XmlNode)
            If xarea Is Nothing Then
                Exit Sub
            End If

            Dim chiLinea As System.Xml.XmlNode = xarea.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "LINEA", "")
            ' The LINEA element is attached to xarea first and then filled; LoadFromXml matches
            ' children by name, so the order of the children below does not matter to it.
            xarea.AppendChild(chiLinea)

            Dim node As System.Xml.XmlNode

            node = chiLinea.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "IDChar", "")
            node.InnerText = IDChar.ToString
            chiLinea.AppendChild(node)
            node = chiLinea.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "Nome", "")
            node.InnerText = Nome.ToString
            chiLinea.AppendChild(node)

            node = chiLinea.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "ModuloIngressi", "")
            node.InnerText = ModuloIngressi.ToString
            chiLinea.AppendChild(node)
            node = chiLinea.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "Ingresso", "")
            node.InnerText = Ingresso.ToString
            chiLinea.AppendChild(node)

            node = chiLinea.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "Numero", "")
            node.InnerText = Numero.ToString
            chiLinea.AppendChild(node)

            node = chiLinea.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "Partizione", "")
            node.InnerText = Partizione.ToString
            chiLinea.AppendChild(node)


            node = chiLinea.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "Area", "")
            node.InnerText = Area.ToString
            chiLinea.AppendChild(node)

            node = chiLinea.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "TipoRFL", "")
            node.InnerText = TipoRFL.ToString
            chiLinea.AppendChild(node)

            node = chiLinea.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "TIngresso", "")
            node.InnerText = TIngresso.ToString
            chiLinea.AppendChild(node)

            node = chiLinea.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "Sensibilità", "")
            node.InnerText = Sensibilità.ToString
            chiLinea.AppendChild(node)

            node = chiLinea.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "MaxDurataViolazione", "")
            node.InnerText = MaxDurataViolazione.ToString
            chiLinea.AppendChild(node)

            node = chiLinea.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "MaxDurataSupervisione", "")
            node.InnerText = MaxDurataSupervisione.ToString
            chiLinea.AppendChild(node)

            node = chiLinea.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "Opzioni", "")
            node.InnerText = Opzioni.ToString
            chiLinea.AppendChild(node)

            node = chiLinea.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "OptChiave", "")
            node.InnerText = OptChiave.ToString
            chiLinea.AppendChild(node)

            node = chiLinea.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "OptSens", "")
            node.InnerText = OptSens.ToString
            chiLinea.AppendChild(node)

            node = chiLinea.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "Impulsi", "")
            node.InnerText = Impulsi.ToString
            chiLinea.AppendChild(node)

            node = chiLinea.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "TempoIntegrazione", "")
            node.InnerText = TempoIntegrazione.ToString
            chiLinea.AppendChild(node)

            node = chiLinea.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "InAndCon", "")
            node.InnerText = InAndCon.ToString
            chiLinea.AppendChild(node)

            node = chiLinea.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "TUscita", "")
            node.InnerText = TUscita.ToString
            chiLinea.AppendChild(node)

            node = chiLinea.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "TRitardo", "")
            node.InnerText = TRitardo.ToString
            chiLinea.AppendChild(node)

            node = chiLinea.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "UtenteChiave", "")
            node.InnerText = UtenteChiave.ToString
            chiLinea.AppendChild(node)

            node = chiLinea.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "UtenteCMD", "")
            node.InnerText = UtenteCMD.ToString
            chiLinea.AppendChild(node)

            node = chiLinea.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "TAllarme", "")
            node.InnerText = TAllarme.ToString
            chiLinea.AppendChild(node)

            node = chiLinea.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "UscitaChiave", "")
            node.InnerText = UscitaChiave.ToString
            chiLinea.AppendChild(node)

            node = chiLinea.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "ImpulsiConferma", "")
            node.InnerText = ImpulsiConferma.ToString
            chiLinea.AppendChild(node)

            node = chiLinea.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "TempoConferma", "")
            node.InnerText = TempoConferma.ToString
            chiLinea.AppendChild(node)

            node = chiLinea.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "Definita", "")
            ' Boolean.ToString writes "True" or "False", the forms Convert.ToBoolean in
            ' LoadFromXml reads back.
            node.InnerText = Definita.ToString
            chiLinea.AppendChild(node)

            node = chiLinea.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "Assegnata", "")
            node.InnerText = Assegnata.ToString
            chiLinea.AppendChild(node)

            node = chiLinea.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "InTest", "")
            node.InnerText = InTest.ToString
            chiLinea.AppendChild(node)

            node = chiLinea.OwnerDocument.CreateNode(System.Xml.XmlNodeType.Element, "Esclusa", "")
            node.InnerText = Esclusa.ToString
            chiLinea.AppendChild(node)

        End Sub
        ''' <summary>
        ''' True only for an element named exactly LINEA; the String comparison is ordinal, so
        ''' "linea" does not match.
        ''' </summary>
        Public Shared Function IsValidNode(ByVal node As System.Xml.XmlNode) As Boolean
            If (node.Name = "LINEA") Then
                Return True
            End If
            Return False

        End Function
        ''' <summary>
        ''' Walks the children of root and assigns each field whose element name it knows; unknown
        ''' elements are ignored and absent ones leave their field unchanged. The first conversion
        ''' that throws ends the loop and the result is False, while every field assigned before it
        ''' keeps its new value.
        ''' </summary>
        Public Function LoadFromXml(ByVal root As System.Xml.XmlNode) As Boolean
            Dim err As String = String.Empty
            LoadFromXml = False
            Try
                For Each node As System.Xml.XmlNode In root.ChildNodes
                    ' err first holds the element being converted and is replaced by the exception
                    ' text on failure; it stays local to this function.
                    err = node.Name
                    Select Case node.Name
                        Case "IDChar" : IDChar = node.InnerText
                        Case "Nome" : Nome = node.InnerText

                        ' Convert.ToInt32 yields an Integer that is narrowed into a Short field; a
                        ' value outside the Short range throws OverflowException, which the Catch
                        ' turns into a False result. Byte fields fail the same way above 255.
                        Case "ModuloIngressi" : ModuloIngressi = Convert.ToInt32(node.InnerText)
                        Case "Ingresso" : Ingresso = Convert.ToInt32(node.InnerText)

                        Case "Numero" : Numero = Convert.ToInt32(node.InnerText)
                        Case "Partizione" : Partizione = Convert.ToInt64(node.InnerText)
                        Case "Area" : Area = Convert.ToInt32(node.InnerText)

                        Case "TipoRFL" : TipoRFL = Convert.ToInt32(node.InnerText)
                        Case "TIngresso" : TIngresso = Convert.ToByte(node.InnerText)
                        Case "Sensibilità" : Sensibilità = Convert.ToInt32(node.InnerText)
                        Case "MaxDurataViolazione" : MaxDurataViolazione = Convert.ToByte(node.InnerText)

                        Case "MaxDurataSupervisione" : MaxDurataSupervisione = Convert.ToByte(node.InnerText)
                        Case "Opzioni" : Opzioni = Convert.ToByte(node.InnerText)
                        Case "OptChiave" : OptChiave = Convert.ToByte(node.InnerText)
                        Case "OptSens" : OptSens = Convert.ToByte(node.InnerText)
                        Case "Impulsi" : Impulsi = Convert.ToInt32(node.InnerText)

                        Case "TempoIntegrazione" : TempoIntegrazione = Convert.ToInt32(node.InnerText)
                        Case "InAndCon" : InAndCon = Convert.ToByte(node.InnerText)
                        Case "TUscita" : TUscita = Convert.ToByte(node.InnerText)
                        Case "TRitardo" : TRitardo = Convert.ToByte(node.InnerText)
                        Case "UtenteChiave" : UtenteChiave = Convert.ToByte(node.InnerText)

                        Case "UtenteCMD" : UtenteCMD = Convert.ToByte(node.InnerText)
                        Case "TAllarme" : TAllarme = Convert.ToInt32(node.InnerText)
                        Case "UscitaChiave" : UscitaChiave = Convert.ToByte(node.InnerText)
                        Case "ImpulsiConferma" : ImpulsiConferma = Convert.ToByte(node.InnerText)
                        Case "TempoConferma" : TempoConferma = Convert.ToByte(node.InnerText)

                        Case "Definita" : Definita = Convert.ToBoolean(node.InnerText)
                        Case "Assegnata" : Assegnata = Convert.ToBoolean(node.InnerText)
                        Case "InTest" : InTest = Convert.ToBoolean(node.InnerText)
                        Case "Esclusa" : Esclusa = Convert.ToBoolean(node.InnerText)
                    End Select
                Next
                ' Reached only when every child element was processed without an exception.
                LoadFromXml = True

            Catch e As Exception
                err = e.Message
            End Try
        End Function

    End Structure

    ''' <summary>
    ''' The line's working copy: every property reads or writes it, and Salva, Carica, LoadFromXml,
    ''' Esporta and Importa convert it. Being a structure stored in a field, methods called on it
    ''' change it in place.
    ''' </summary>
    Dim mLinea As rkLineaVO


    'IDChar
    Public ReadOnly Property IDChar() As String
        Get
            IDChar = mLinea.IDChar
        End Get
    End Property


    'Descrizione
    Public Property Descrizione() As String
        Get
            ' Descrizione raises no send flag and no CRC reset, unlike Nome; the getter trims,
            ' while the setter stores the text as given.
            Descrizione = Trim$(mLinea.Descrizione)
        End Get
        Set(ByVal Value As String)
            mLinea.Descrizione = Value
        End Set
    End Property

    'Nome: descrizione sintetica della linea
    Public Property Nome() As String
        Get
            Nome = Trim$(mLinea.Nome)
        End Get
        Set(ByVal Value As String)
            ' The comparison trims both sides, so a change in leading or trailing spaces alone
            ' raises no flag, e.g. "Hall " against "Hall".
            If StrComp(Trim$(mLinea.Nome), Trim$(Value)) <> 0 Then
                If mParent IsNot Nothing Then
                    If mParent.EditEnabled Then
                        ' A name change sets the parent's ToBeSent_Nomi(0) flag rather than the
                        ' line's own ToBeSend, and only in edit mode; NomeModificato is not
                        ' touched.
                        mParent.ToBeSent_Nomi(0) = True
                        Select Case GetFamigliaCentrale(mParent.ModelloCentrale)
                            Case PanelFamily.DEFENDER
                                mParent.AzzeraCRC(47)
                            Case PanelFamily.CE64
                        End Select
                    End If
                End If
            End If
            ' Stored untrimmed, even when the trimmed comparison saw no change.
            mLinea.Nome = Value
        End Set
    End Property

    'NomeModificato
    Public Property NomeModificato() As Boolean
        Get
            ' Plain flag with no side effects; the Nome setter leaves it unchanged.
            NomeModificato = mLinea.NomeModificato
        End Get
        Set(ByVal Value As Boolean)
            mLinea.NomeModificato = Value
        End Set
    End Property


    ''' <summary>
    ''' On DEFENDER, and only while the parent is in edit mode, this calls AzzeraCRC(7) on the parent.
    ''' For CE64, or with no parent, it does nothing.
    ''' </summary>
    Private Sub AzzeraCRCLinea()
        If mParent Is Nothing Then Exit Sub
        If Not mParent.EditEnabled Then Exit Sub
        Select Case GetFamigliaCentrale(mParent.ModelloCentrale)
            Case PanelFamily.DEFENDER : mParent.AzzeraCRC(7)
            Case PanelFamily.CE64
        End Select
    End Sub

    'Numero: numero univoco della linea
    Public Property Numero() As Short
        Get
            Numero = mLinea.Numero
            ' Reading Numero also rebuilds strSezione: the localized text for key "str1053", a
            ' space, and the number without padding, e.g. Numero 7 gives that text followed by "
            ' 7".
            strSezione = GetLocaleString(IDLingua, "str" & 1053) & " " & mLinea.Numero
        End Get
        Set(ByVal Value As Short)
            If mLinea.Numero <> Value Then
                ' A changed number marks the line even when there is no parent; AzzeraCRCLinea
                ' then decides whether the parent's CRC entry is reset.
                mLinea.ToBeSend = True
                Call AzzeraCRCLinea()
            End If
            mLinea.Numero = Value
            strSezione = GetLocaleString(IDLingua, "str" & 1053) & " " & mLinea.Numero
        End Set
    End Property


    'Definita: TRUE se la linea è stata definita
    Public Property Definita() As Boolean
        Get
            Definita = mLinea.Definita
        End Get
        Set(ByVal Value As Boolean)
            mLinea.Definita = Value
            ' Setting False also clears Assegnata directly, bypassing the Assegnata setter, so no
            ' ToBeSent_StatoLinee or area flag is raised; setting True only stores the value and
            ' resets nothing.
            If Value = False Then
                mLinea.Assegnata = False
                Call AzzeraCRCLinea()
            End If
        End Set
    End Property

    'Partizione: partizioni associate alla linea
    Public Property Partizione() As Long
        Get
            Partizione = mLinea.Partizione
        End Get
        Set(ByVal Value As Long)
            ' Beyond storing the mask, only a changed mask with a parent in edit mode has effects:
            ' DEFENDER resets three CRC entries, and each partition whose bit is set in the old or
            ' the new mask is flagged. The line's own ToBeSend is not set.
            If mLinea.Partizione <> Value Then
                If mParent IsNot Nothing Then
                    If mParent.EditEnabled Then

                        Select Case GetFamigliaCentrale(mParent.ModelloCentrale)
                            Case PanelFamily.DEFENDER
                                mParent.AzzeraCRC(7)
                                mParent.AzzeraCRC(5)
                                mParent.AzzeraCRC(3)
                            Case PanelFamily.CE64
                        End Select

                        Dim cnt As Byte
                        ' Worked example: old mask 5 (bits 0 and 2) and new mask 6 (bits 1 and 2)
                        ' flag P01, P02 and P03; P03 is flagged although its bit did not change,
                        ' because the test is old OR new.
                        For cnt = 0 To NMAX_PARTIZIONI - 1
                            Dim lngMask, lngMaskNew, lngMaskOld As Long
                            lngMask = 2 ^ cnt
                            lngMaskNew = Value And lngMask
                            lngMaskOld = mLinea.Partizione And lngMask
                            If lngMaskNew <> 0 Or lngMaskOld <> 0 Then
                                Dim vPar As CPartizione
                                ' cnt 0 gives key "P01"; a Nothing result from the collection is
                                ' skipped.
                                vPar = mParent.Partizioni("P" & VB6.Format(cnt + 1, "00"))
                                If vPar IsNot Nothing Then vPar.ToBeSend = True
                                vPar = Nothing
                            End If
                        Next
                    End If
                End If
            End If
            ' Stored only after the loop, because the loop compares against the old mask still
            ' held in mLinea.
            mLinea.Partizione = Value
        End Set
    End Property

    'Area: area associata alla linea
    Public Property Area() As Short
        Get
            Area = mLinea.Area
        End Get
        Set(ByVal Value As Short)
            ' On a change with a parent, DEFENDER in edit mode resets one CRC entry, and the old
            ' and new areas are flagged whether or not edit mode is on. Area 0 means no area and
            ' is never looked up; e.g. 2 to 5 flags "A02" and "A05", 0 to 5 flags only "A05".
            If mLinea.Area <> Value Then
                If mParent IsNot Nothing Then
                    Dim vArea As CArea
                    If mParent.EditEnabled Then
                        Select Case GetFamigliaCentrale(mParent.ModelloCentrale)
                            Case PanelFamily.DEFENDER
                                mParent.AzzeraCRC(3)
                            Case PanelFamily.CE64
                        End Select
                    End If
                    If mLinea.Area <> 0 Then
                        If mParent IsNot Nothing Then
                            vArea = mParent.Aree("A" & VB6.Format(mLinea.Area, "00"))
                            vArea.ToBeSend = True
                        End If
                    End If
                    If Value <> 0 Then
                        If mParent IsNot Nothing Then
                            vArea = mParent.Aree("A" & VB6.Format(Value, "00"))
                            vArea.ToBeSend = True
                        End If
                    End If
                End If
            End If
            ' Stored last, because the old-area lookup above reads mLinea.Area.
            mLinea.Area = Value
        End Set
    End Property

    ''' <summary>
    ''' On a change in edit mode, flags the input modules under both the new and the old number,
    ''' looked up by "I" plus two digits (3 gives "I03"); numbers absent from the parent's
    ''' ModuliInput are skipped. The line's own ToBeSend is not set, and AzzeraCRCLinea runs even
    ''' when the value is unchanged.
    ''' </summary>
    Public Property ModuloIngressi() As Short
        Get
            ModuloIngressi = mLinea.ModuloIngressi
        End Get
        Set(ByVal Value As Short)
            Dim vMod As CModuloInOut
            Dim key As String
            key = "I" & VB6.Format(Value, "00")
            If mParent IsNot Nothing Then
                If mParent.EditEnabled Then
                    If mParent.ModuliInput.Contains(key) Then
                        vMod = mParent.ModuliInput(key)
                        If vMod IsNot Nothing Then
                            If mLinea.ModuloIngressi <> Value Then vMod.ToBeSend = True
                        End If
                    End If
                    ' The old module key comes from mLinea.ModuloIngressi, so the new value can
                    ' only be stored after this lookup.
                    key = "I" & VB6.Format(mLinea.ModuloIngressi, "00")
                    If mParent.ModuliInput.Contains(key) Then
                        vMod = mParent.ModuliInput(key)
                        If vMod IsNot Nothing Then
                            If mLinea.ModuloIngressi <> Value Then vMod.ToBeSend = True
                        End If
                    End If
                End If
            End If
            Call AzzeraCRCLinea()
            mLinea.ModuloIngressi = Value
        End Set
    End Property
    Public Property Ingresso() As Short
        Get
            Ingresso = mLinea.Ingresso
        End Get
        Set(ByVal Value As Short)
            If mLinea.Ingresso <> Value Then
                mLinea.ToBeSend = True
                Call AzzeraCRCLinea()
            End If
            mLinea.Ingresso = Value
        End Set
    End Property

    'Assegnata: TRUE se la linea è assegnata ad un'area
    Public Property Assegnata() As Boolean
        Get
            Assegnata = mLinea.Assegnata
        End Get
        Set(ByVal Value As Boolean)
            ' A change marks the line, sets the parent's ToBeSent_StatoLinee and flags the line's
            ' current area, skipped for Area 0; e.g. Area 4 flags "A04".
            If mLinea.Assegnata <> Value Then
                mLinea.ToBeSend = True
                If mParent IsNot Nothing Then
                    mParent.ToBeSent_StatoLinee = True
                    If mLinea.Area <> 0 Then
                        Dim vArea As CArea
                        vArea = mParent.Aree("A" & VB6.Format(mLinea.Area, "00"))
                        vArea.ToBeSend = True
                    End If
                End If
                Call AzzeraCRCLinea()
            End If
            mLinea.Assegnata = Value
        End Set
    End Property

    'TipoRFL: tipo collegamento linea con RFL (Fine linea RFL)
    Public Property TipoRFL() As Short
        Get
            TipoRFL = mLinea.TipoRFL
        End Get
        Set(ByVal Value As Short)
            ' Pattern shared with Numero and Ingresso and repeated by the single-field setters
            ' below, except InTest, Esclusa and ToBeSend: a different value sets ToBeSend and
            ' calls AzzeraCRCLinea, an equal value is just stored again. No range check is made;
            ' CreaDBReport treats TipoRFL 4 specially.
            If mLinea.TipoRFL <> Value Then
                mLinea.ToBeSend = True
                Call AzzeraCRCLinea()
            End If
            mLinea.TipoRFL = Value
        End Set
    End Property

    'Tipo: tipo ingresso
    Public Property Tipo() As Byte
        Get
            Tipo = mLinea.Tipo
        End Get
        Set(ByVal Value As Byte)
            If mLinea.Tipo <> Value Then
                mLinea.ToBeSend = True
                Call AzzeraCRCLinea()
            End If
            mLinea.Tipo = Value
        End Set
    End Property

    'TIngresso
    Public Property TIngresso() As Byte
        Get
            TIngresso = mLinea.TIngresso
        End Get
        Set(ByVal Value As Byte)
            If mLinea.TIngresso <> Value Then
                mLinea.ToBeSend = True
                Call AzzeraCRCLinea()
            End If
            mLinea.TIngresso = Value
        End Set
    End Property

    'Sensibilità
    Public Property Sensibilità() As Short
        Get
            Sensibilità = mLinea.Sensibilità
        End Get
        Set(ByVal Value As Short)
            If mLinea.Sensibilità <> Value Then
                mLinea.ToBeSend = True
                Call AzzeraCRCLinea()
            End If
            mLinea.Sensibilità = Value
        End Set
    End Property

    Public Property MaxDurataViolazione() As Byte
        Get
            MaxDurataViolazione = mLinea.MaxDurataViolazione
        End Get
        Set(ByVal Value As Byte)
            If mLinea.MaxDurataViolazione <> Value Then
                mLinea.ToBeSend = True
                Call AzzeraCRCLinea()
            End If
            mLinea.MaxDurataViolazione = Value
        End Set
    End Property

    Public Property MaxDurataSupervisione() As Byte
        Get
            MaxDurataSupervisione = mLinea.MaxDurataSupervisione
        End Get
        Set(ByVal Value As Byte)
            If mLinea.MaxDurataSupervisione <> Value Then
                mLinea.ToBeSend = True
                Call AzzeraCRCLinea()
            End If
            mLinea.MaxDurataSupervisione = Value
        End Set
    End Property

    'Opzioni
    Public Property Opzioni() As Byte
        Get
            Opzioni = mLinea.Opzioni
        End Get
        Set(ByVal Value As Byte)
            If mLinea.Opzioni <> Value Then
                mLinea.ToBeSend = True
                Call AzzeraCRCLinea()
            End If
            mLinea.Opzioni = Value
        End Set
    End Property

    'OptChiave
    Public Property OptChiave() As Byte
        Get
            OptChiave = mLinea.OptChiave
        End Get
        Set(ByVal Value As Byte)
            If mLinea.OptChiave <> Value Then
                mLinea.ToBeSend = True
                Call AzzeraCRCLinea()
            End If
            mLinea.OptChiave = Value
        End Set
    End Property

    'OptSens
    Public Property OptSens() As Byte
        Get
            OptSens = mLinea.OptSens
        End Get
        Set(ByVal Value As Byte)
            If mLinea.OptSens <> Value Then
                mLinea.ToBeSend = True
                Call AzzeraCRCLinea()
            End If
            ' A changed OptSens also rewrites Impulsi directly, without using the Impulsi setter.
            ' 0 gives 0 and 1 gives 5. 2 gives 5 on DEFENDER and leaves Impulsi unchanged on CE64.
            ' Any other value is stored as 1 after a message, with Impulsi untouched.
            If Value <> mLinea.OptSens Then
                Select Case Value
                    Case 0
                        mLinea.Impulsi = 0
                    Case 1
                        mLinea.Impulsi = 5
                    Case 2
                        Select Case GetFamigliaCentrale(mParent.ModelloCentrale)
                            Case PanelFamily.DEFENDER
                                mLinea.Impulsi = 5
                            Case PanelFamily.CE64
                        End Select

                    Case Else
                        Value = 1
                        MsgBox("ERROR OptSens")
                End Select
            End If
            mLinea.OptSens = Value
        End Set
    End Property

    'Impulsi
    Public Property Impulsi() As Short
        Get
            Impulsi = mLinea.Impulsi
        End Get
        Set(ByVal Value As Short)
            If mLinea.Impulsi <> Value Then
                mLinea.ToBeSend = True
                Call AzzeraCRCLinea()
            End If
            mLinea.Impulsi = Value
        End Set
    End Property

    'TempoIntegrazione
    Public Property TempoIntegrazione() As Short
        Get
            TempoIntegrazione = mLinea.TempoIntegrazione
        End Get
        Set(ByVal Value As Short)
            If mLinea.TempoIntegrazione <> Value Then
                mLinea.ToBeSend = True
                Call AzzeraCRCLinea()
            End If
            mLinea.TempoIntegrazione = Value
        End Set
    End Property

    'InAndCon
    Public Property InAndCon() As Byte
        Get
            InAndCon = mLinea.InAndCon
        End Get
        Set(ByVal Value As Byte)
            If mLinea.InAndCon <> Value Then
                mLinea.ToBeSend = True
                Call AzzeraCRCLinea()
            End If
            mLinea.InAndCon = Value
        End Set
    End Property

    'TUscita
    Public Property TUscita() As Byte
        Get
            TUscita = mLinea.TUscita
        End Get
        Set(ByVal Value As Byte)
            If mLinea.TUscita <> Value Then
                mLinea.ToBeSend = True
                Call AzzeraCRCLinea()
            End If
            mLinea.TUscita = Value
        End Set
    End Property

    'TRitardo
    Public Property TRitardo() As Byte
        Get
            TRitardo = mLinea.TRitardo
        End Get
        Set(ByVal Value As Byte)
            If mLinea.TRitardo <> Value Then
                mLinea.ToBeSend = True
                Call AzzeraCRCLinea()
            End If
            mLinea.TRitardo = Value
        End Set
    End Property

    'UtenteChiave
    Public Property UtenteChiave() As Byte
        Get
            UtenteChiave = mLinea.UtenteChiave
        End Get
        Set(ByVal Value As Byte)
            If mLinea.UtenteChiave <> Value Then
                mLinea.ToBeSend = True
                Call AzzeraCRCLinea()
            End If
            mLinea.UtenteChiave = Value
        End Set
    End Property

    'UtenteCMD
    Public Property UtenteCMD() As Byte
        Get
            UtenteCMD = mLinea.UtenteCMD
        End Get
        Set(ByVal Value As Byte)
            If mLinea.UtenteCMD <> Value Then
                mLinea.ToBeSend = True
                Call AzzeraCRCLinea()
            End If
            mLinea.UtenteCMD = Value
        End Set
    End Property

    'InTest
    Public Property InTest() As Boolean
        Get
            InTest = mLinea.InTest
        End Get
        Set(ByVal Value As Boolean)
            ' InTest and Esclusa changes travel only through the parent's line-status flag: they
            ' set ToBeSent_StatoLinee, never the line's ToBeSend, and reset no CRC.
            If mParent IsNot Nothing Then
                If mLinea.InTest <> Value Then
                    mParent.ToBeSent_StatoLinee = True
                End If
            End If
            mLinea.InTest = Value
        End Set
    End Property

    'Esclusa
    Public Property Esclusa() As Boolean
        Get
            Esclusa = mLinea.Esclusa
        End Get
        Set(ByVal Value As Boolean)
            ' Same handling as InTest.
            If mParent IsNot Nothing Then
                If mLinea.Esclusa <> Value Then
                    mParent.ToBeSent_StatoLinee = True
                End If
            End If
            mLinea.Esclusa = Value
        End Set
    End Property

    'ToBeSend
    Public Property ToBeSend() As Boolean
        Get
            ToBeSend = mLinea.ToBeSend
        End Get
        Set(ByVal Value As Boolean)
            ' Raw setter with no side effects, so the flag can be cleared or forced without
            ' touching the parent.
            mLinea.ToBeSend = Value
        End Set
    End Property

    'TAllarme
    Public Property TAllarme() As Short
        Get
            TAllarme = mLinea.TAllarme
        End Get
        Set(ByVal Value As Short)
            If Value <> mLinea.TAllarme Then
                mLinea.ToBeSend = True
                Call AzzeraCRCLinea()
            End If
            mLinea.TAllarme = Value
        End Set
    End Property

    Public Property MaxAllLinea() As Byte
        Get
            MaxAllLinea = mLinea.MaxAllLinea
        End Get
        Set(ByVal Value As Byte)
            If Value <> mLinea.MaxAllLinea Then
                mLinea.ToBeSend = True
                Call AzzeraCRCLinea()
            End If
            mLinea.MaxAllLinea = Value
        End Set
    End Property

    Public Property UscitaChiave() As Byte
        Get
            UscitaChiave = mLinea.UscitaChiave
        End Get
        Set(ByVal Value As Byte)
            If Value <> mLinea.UscitaChiave Then
                mLinea.ToBeSend = True
                Call AzzeraCRCLinea()
            End If
            mLinea.UscitaChiave = Value
        End Set
    End Property
    Public Property ImpulsiConferma() As Byte
        Get
            ImpulsiConferma = mLinea.ImpulsiConferma
        End Get
        Set(ByVal Value As Byte)
            If Value <> mLinea.ImpulsiConferma Then
                mLinea.ToBeSend = True
                Call AzzeraCRCLinea()
            End If
            mLinea.ImpulsiConferma = Value
        End Set
    End Property
    Public Property TempoConferma() As Byte
        Get
            TempoConferma = mLinea.TempoConferma
        End Get
        Set(ByVal Value As Byte)
            If mLinea.TempoConferma <> Value Then
                mLinea.ToBeSend = True
                Call AzzeraCRCLinea()
            End If
            mLinea.TempoConferma = Value
        End Set
    End Property

    ''' <summary>
    ''' Converts mLinea into the packed record, writes it with FilePut at record number pos of the
    ''' open file FileNr, and appends a LINEA element under the node passed in. That parameter hides
    ''' the class field of the same name inside Salva. Returns the record size from Marshal.SizeOf,
    ''' 215 with the current layout.
    ''' </summary>
    Public Function Salva(ByVal FileNr As Short, ByVal pos As Integer, ByVal xmlParentNode As System.Xml.XmlNode) As Integer
        Dim r As rkLinea

        'Init the structure
        Call r.init(mLinea)

        'Save the structure
        Call FilePut(FileNr, r, pos)
        Call mLinea.SaveXml(xmlParentNode)
        Salva = Marshal.SizeOf(r)
    End Function

    ''' <summary>
    ''' Reads record RkNr of file FileNr and copies it into mLinea through rkLineaVO.init, bypassing
    ''' the setters; returns Len of the record.
    ''' </summary>
    Public Function Carica(ByVal FileNr As Short, ByVal RkNr As Integer) As Integer
        Dim r As rkLinea

        'Load the structure
        FileGet(FileNr, r, RkNr)

        'Init the class object
        Call mLinea.init(r)

        Carica = Len(r)
    End Function


    ''' <summary>
    ''' Runs from New: checks the record size, stores the parent and fills mLinea with defaults.
    ''' Fields not set here keep their structure defaults, e.g. Numero 0 and Partizione 0.
    ''' </summary>
    Private Sub Class_Initialize_Renamed(ByVal parent As CCentrale)
        Dim rkLen As Integer
        Dim v As rkLinea
        rkLen = Marshal.SizeOf(v)
        mParent = parent
        ' A size other than 215 only shows a message; construction continues.
        If rkLen <> 215 Then
            MessageBox.Show(Me.ToString & " record size invalid " & rkLen)
        End If
        ' IDChar "L" is the prefix of the tree keys and labels built in AggiungiNodo; TipoRFL 1
        ' gives tree image 5 and report key "str1132".
        With mLinea
            .NomeModificato = False
            .Nome = ""
            .Descrizione = ""
            .IDChar = "L"
            .Area = 0

            .Assegnata = False
            .TipoRFL = 1
            .Tipo = 0
            .InAndCon = 0
            .Opzioni = 0
            .OptSens = 0
            .ToBeSend = False
        End With
        ' Only DEFENDER gets timing defaults; on CE64 the timings stay 0.
        Select Case GetFamigliaCentrale(mParent.ModelloCentrale)
            Case PanelFamily.DEFENDER
                With mLinea
                    ' DEFENDER starting values; Importa falls back to different ones for missing
                    ' keys, e.g. Impulsi 1 and TempoIntegrazione 100 instead of 5 and 10.
                    .TUscita = 20

                    .TIngresso = 20
                    .Sensibilità = 10
                    .TempoIntegrazione = 10
                    .TRitardo = 20

                    .TAllarme = 180
                    .MaxAllLinea = 0
                    .ImpulsiConferma = 1
                    .TempoConferma = 0
                    .Impulsi = 5
                End With
            Case PanelFamily.CE64

        End Select
    End Sub
    Public Sub New(ByRef Parent As CCentrale)
        MyBase.New()
        Call Class_Initialize_Renamed(Parent)
    End Sub

    ''' <summary>
    ''' Adds this line as a child of Radice. On the panel tree (named "trvwCentrale") it is added
    ''' only when assigned, keyed by number; on any other tree only when defined, keyed by module
    ''' and input. Nothing happens when Radice is Nothing.
    ''' </summary>
    Public Sub AggiungiNodo(ByRef tvwCorr As TreeView, ByRef Radice As TreeNode)
        If Radice Is Nothing Then Exit Sub

        Dim nAdd As TreeNode
        Dim bAdd As Boolean
        Dim k, KV As String
        If tvwCorr.Name = "trvwCentrale" Then
            bAdd = mLinea.Assegnata
            ' Under a node whose name starts with "P", the key embeds the last two characters of
            ' that name, e.g. IDChar "L", parent "P03" and Numero 7 give "L0307"; elsewhere it is
            ' "L07". The label reads "L07: name - L07".
            If Left$(Radice.Name, 1) = "P" Then
                k = mLinea.IDChar & Right$(Radice.Name, 2) & _
                        VB6.Format(mLinea.Numero, "00")
            Else
                k = mLinea.IDChar & VB6.Format(mLinea.Numero, "00")
            End If
            KV = mLinea.IDChar & VB6.Format(mLinea.Numero, "00") _
                    & ": " & Trim$(mLinea.Nome) & " - " & mLinea.IDChar & VB6.Format(mLinea.Numero, "00")
        Else
            bAdd = mLinea.Definita
            ' Module 2 and input 5 give 2*100+5 = 205, formatted "0205", so the key is "L0205";
            ' keys stay unique only while Ingresso is below 100.
            k = mLinea.IDChar & VB6.Format(mLinea.ModuloIngressi * 100 + mLinea.Ingresso, "0000")
            KV = GetLocaleString(IDLingua, "str" & 1159) & " " & VB6.Format(mLinea.Ingresso, "00") _
                & ": " & Trim$(mLinea.Nome) & " - " & mLinea.IDChar & VB6.Format(mLinea.Numero, "00")
        End If

        If bAdd = True Then
            ' Image index is TipoRFL+4, e.g. TipoRFL 1 uses image 5.
            nAdd = Radice.Nodes.Add(k, KV, mLinea.TipoRFL + 4)
        End If
    End Sub
    ''' <summary>
    ''' Removes the node passed in, not a child of it, and only when the same condition that let
    ''' AggiungiNodo show the line holds on this tree.
    ''' </summary>
    Public Sub EliminaNodo(ByRef tvwCorr As TreeView, ByRef Radice As TreeNode)
        If Radice Is Nothing Then Exit Sub

        ' If the selected node has the same name as the node being removed, the selection is
        ' cleared first.
        If Not tvwCorr.SelectedNode Is Nothing Then
            If tvwCorr.SelectedNode.Name.Equals(Radice.Name) Then
                tvwCorr.SelectedNode = Nothing
            End If
        End If

        Dim rAdd As Boolean
        If tvwCorr.Name = "trvwCentrale" Then
            rAdd = mLinea.Assegnata
        Else
            rAdd = mLinea.Definita
        End If
        If rAdd Then Radice.Remove()
    End Sub

    ''' <summary>
    ''' Writes every field as a key in section strSezione of the profile file. Key names are
    ''' localized strings for IDLingua, so Importa finds them only when it builds the same names.
    ''' Numbers go out as zero-padded decimal, e.g. Opzioni 5 with "00000000" becomes "00000005",
    ''' not a bit string; Booleans and the DEFENDER-only fields are passed unformatted.
    ''' </summary>
    Public Sub Esporta(ByRef NomeProFile As String)

        'Parte Comune

        'Numero
        Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1067), VB6.Format(mLinea.Numero, "00"), NomeProFile)

        'ModuloIngressi
        Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1158), VB6.Format(mLinea.ModuloIngressi, "00"), NomeProFile)

        'Ingresso
        Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1159), VB6.Format(mLinea.Ingresso, "00"), NomeProFile)

        'Nome
        Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1148), Trim$(mLinea.Nome), NomeProFile)

        'Descrizione
        Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1149), Trim$(mLinea.Descrizione), NomeProFile)

        'Definita
        Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1057), mLinea.Definita, NomeProFile)

        'Assegnata
        Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1068), mLinea.Assegnata, NomeProFile)

        'Partizione
        Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1156), VB6.Format(mLinea.Partizione, "00"), NomeProFile)

        'Area
        Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1051), VB6.Format(mLinea.Area, "00"), NomeProFile)

        'Tipo
        Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1150), VB6.Format(mLinea.Tipo, "00"), NomeProFile)

        'TipoRFL
        Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1151), VB6.Format(mLinea.TipoRFL, "00"), NomeProFile)

        'TIngresso
        Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1152), VB6.Format(mLinea.TIngresso, "00000"), NomeProFile)

        'TUscita
        Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1276), VB6.Format(mLinea.TUscita, "0"), NomeProFile)

        'TRitardo
        Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1279), VB6.Format(mLinea.TRitardo, "0"), NomeProFile)

        'Sensibilità
        Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1153), VB6.Format(mLinea.Sensibilità, "00000"), NomeProFile)

        ' Impulsi is padded to three digits and TempoIntegrazione to five; Importa reads both back
        ' as integers, so the padding does not change the value.
        Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1221), VB6.Format(mLinea.Impulsi, "000"), NomeProFile)
        Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1222), VB6.Format(mLinea.TempoIntegrazione, "00000"), NomeProFile)

        'MaxDurataViolazione
        Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1154), VB6.Format(mLinea.MaxDurataViolazione, "00000"), NomeProFile)

        'MaxDurataSupervisione
        Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1155), VB6.Format(mLinea.MaxDurataSupervisione, "00000"), NomeProFile)

        'Opzioni
        Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1157), VB6.Format(mLinea.Opzioni, "00000000"), NomeProFile)

        'OptChiave
        Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1275), VB6.Format(mLinea.OptChiave, "00000000"), NomeProFile)

        'OptSens
        Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1207), VB6.Format(mLinea.OptSens, "0"), NomeProFile)

        'InAndCon
        Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1208), VB6.Format(mLinea.InAndCon, "0"), NomeProFile)
        'UtenteChiave
        Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1277), VB6.Format(mLinea.UtenteChiave, "0"), NomeProFile)
        ' Format "0" only sets a minimum of one digit, so 12 is written as "12".
        Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1278), VB6.Format(mLinea.UtenteCMD, "0"), NomeProFile)

        'Esclusa
        Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 3540), mLinea.Esclusa, NomeProFile)

        'In Test
        Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 3541), mLinea.InTest, NomeProFile)

        ' These five fields exist only for DEFENDER, and Importa reads them under the same condition.
        ' The TAllarme key has " :" appended, and Importa must use exactly the same key.
        If GetFamigliaCentrale(mParent.ModelloCentrale) = PanelFamily.DEFENDER Then
            'TAllarme 
            Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 5096) & " :", mLinea.TAllarme, NomeProFile)
            'MaxAllLinea
            Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1075), mLinea.MaxAllLinea, NomeProFile)

            'UscitaChiave 
            Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 5606), mLinea.UscitaChiave, NomeProFile)

            'ImpulsiConferma 
            Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 5604), mLinea.ImpulsiConferma, NomeProFile)

            'TempoConferma 
            Call WritePrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 5605), mLinea.TempoConferma, NomeProFile)

        End If
    End Sub
    ''' <summary>
    ''' Reads the keys written by Esporta straight into mLinea, bypassing the setters, so no send
    ''' flag or CRC reset is raised. The section is the one strSezione held before the call, even
    ''' though Numero itself is overwritten from the file. Missing numeric keys take the fallbacks
    ''' passed to GetPrivateProfileInt, e.g. TipoRFL 3 and Area 1.
    ''' </summary>
    Public Sub Importa(ByRef NomeProFile As String)
        ' Read buffers: five characters for the Boolean texts and fifteen for the partition mask
        ' text; each call passes the buffer length plus one.
        Dim Retstring As New VB6.FixedLengthString(5)
        Dim Retname As New VB6.FixedLengthString(15)
        Dim i As Short
        Dim sAppoggio As String = ""

        'Parte Comune

        'Numero
        mLinea.Numero = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1067), 1, NomeProFile)

        'ModuloIngressi
        mLinea.ModuloIngressi = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1158), 1, NomeProFile)

        'Ingresso
        mLinea.Ingresso = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1159), 1, NomeProFile)

        'Definita
        Call GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1057), "", Retstring.Value, Len(Retstring.Value) + 1, NomeProFile)
        ' Any text other than Falso.Value counts as True.
        mLinea.Definita = IIf(Retstring.Value = Falso.Value, False, True)

        'Assegnata
        Call GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1068), "", Retstring.Value, Len(Retstring.Value) + 1, NomeProFile)
        mLinea.Assegnata = IIf(Retstring.Value = Falso.Value, False, True)

        'Nome
        Call GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1148), "", mLinea.Nome, Len(mLinea.Nome) + 1, NomeProFile)
        ' The read can leave NUL characters in Nome; only non-NUL characters are copied, then
        ' trimmed, so "Hall" followed by NULs becomes "Hall". Descrizione gets no such cleanup.
        For i = 1 To Len(mLinea.Nome)
            If Asc(Mid$(mLinea.Nome, i, 1)) <> 0 Then sAppoggio = sAppoggio & Mid$(mLinea.Nome, i, 1)
        Next
        mLinea.Nome = Trim$(sAppoggio)

        'Descrizione
        Call GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1149), "", mLinea.Descrizione, Len(mLinea.Descrizione) + 1, NomeProFile)

        'Tipo
        mLinea.Tipo = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1150), 0, NomeProFile)

        'TipoRFL
        mLinea.TipoRFL = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1151), 3, NomeProFile)

        'TIngresso
        mLinea.TIngresso = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1152), 0, NomeProFile)

        'TUscita
        mLinea.TUscita = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1276), 0, NomeProFile)

        'TRitardo
        mLinea.TRitardo = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1279), 0, NomeProFile)

        'OptSens
        mLinea.OptSens = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1207), 1, NomeProFile)

        'Sensibilità
        mLinea.Sensibilità = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1153), 0, NomeProFile)

        ' Fallbacks differ from the DEFENDER constructor: Impulsi 1 and TempoIntegrazione 100
        ' against 5 and 10.
        mLinea.Impulsi = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1221), 1, NomeProFile)
        mLinea.TempoIntegrazione = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1222), 100, NomeProFile)

        'MaxDurataViolazione
        mLinea.MaxDurataViolazione = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1154), 0, NomeProFile)

        'MaxDurataSupervisione
        mLinea.MaxDurataSupervisione = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1155), 0, NomeProFile)

        'Partizione
        'NOTA: SE esistono due partizioni (la A e la B per DART,la D e la M per SmartLine).
        'la Lettera identificativa deve essere messa nella "sezione"
        Call GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 1156), "", Retname.Value, Len(Retname.Value) + 1, NomeProFile)
        ' Partizione is read as text of up to 15 characters and converted with Val, not with
        ' GetPrivateProfileInt.
        mLinea.Partizione = CLng(Val(Trim$(Retname.Value)))

        'Area
        mLinea.Area = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1051), 1, NomeProFile)

        'Opzioni
        mLinea.Opzioni = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1157), 0, NomeProFile)

        'OptChiave
        mLinea.OptChiave = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1275), 0, NomeProFile)

        'InAndCon
        mLinea.InAndCon = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1208), 0, NomeProFile)

        'UtenteChiave
        mLinea.UtenteChiave = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1277), 0, NomeProFile)
        mLinea.UtenteCMD = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1278), 0, NomeProFile)

        'Esclusa
        Call GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 3540), "", Retstring.Value, Len(Retstring.Value) + 1, NomeProFile)
        ' Same rule as Definita: anything other than Falso.Value reads as True.
        mLinea.Esclusa = IIf(Retstring.Value = Falso.Value, False, True)

        'In Test
        Call GetPrivateProfileString(strSezione, GetLocaleString(IDLingua, "str" & 3541), "", Retstring.Value, Len(Retstring.Value) + 1, NomeProFile)
        mLinea.InTest = IIf(Retstring.Value = Falso.Value, False, True)

        ' For other families these five fields keep their current values.
        If GetFamigliaCentrale(mParent.ModelloCentrale) = PanelFamily.DEFENDER Then
            'TAllarme 
            mLinea.TAllarme = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 5096) & " :", 0, NomeProFile)

            'MaxAllLinea
            mLinea.MaxAllLinea = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 1075), 0, NomeProFile)

            'UscitaChiave 
            mLinea.UscitaChiave = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 5606), 0, NomeProFile)

            'ImpulsiConferma 
            mLinea.ImpulsiConferma = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 5604), 0, NomeProFile)

            'TempoConferma 
            mLinea.TempoConferma = GetPrivateProfileInt(strSezione, GetLocaleString(IDLingua, "str" & 5605), 0, NomeProFile)

        End If
    End Sub

    ''' <summary>
    ''' Copies the line into two report tables: one row per line in rkLinee, keyed by Numero and
    ''' updated in place when present, and one row per partition bit set in rkLineePartizioni. Many
    ''' columns hold localized text instead of raw numbers, and the DEFENDER-only columns are left
    ''' untouched on CE64.
    ''' </summary>
    Public Sub CreaDBReport()
        Dim pos As Integer
        Dim cnt As Short
        Dim p As Long
        Dim strCODICE As String
        Dim bNew As Boolean = False

        'Creazione RecordSet delle Linee (ADO Disconnected)
        Dim oRowLinee As DataRow
        With rkLinee.Table

            ' The primary key is set on every call because Rows.Find needs it to look rows up by
            ' Numero.
            .PrimaryKey = {.Columns("Numero")}
            If .Rows.Count = 0 Then
                oRowLinee = .NewRow
                bNew = True
            Else
                ' An empty table always gets a new row; otherwise an existing row with the same
                ' Numero is reused and overwritten.
                oRowLinee = .Rows.Find(mLinea.Numero)
                If oRowLinee Is Nothing Then
                    oRowLinee = .NewRow
                    bNew = True
                End If
            End If

            ' IDChar is always written as "L", not taken from mLinea.IDChar.
            oRowLinee("IDChar") = "L"
            oRowLinee("ModuloIngressi") = mLinea.ModuloIngressi
            oRowLinee("Ingresso") = mLinea.Ingresso
            oRowLinee("Numero") = mLinea.Numero
            oRowLinee("Nome") = Trim$(mLinea.Nome)
            oRowLinee("Descrizione") = Trim$(mLinea.Descrizione)
            oRowLinee("Partizione") = mLinea.Partizione
            oRowLinee("Definita") = mLinea.Definita
            oRowLinee("Area") = mLinea.Area
            oRowLinee("Assegnata") = mLinea.Assegnata
            ' TipoRFL becomes the localized string at key 1131+TipoRFL, e.g. TipoRFL 1 gives
            ' "str1132".
            oRowLinee("TipoRFL") = GetLocaleString(IDLingua, "str" & (1131 + mLinea.TipoRFL))
            Select Case GetFamigliaCentrale(mParent.ModelloCentrale)
                Case PanelFamily.DEFENDER
                    ' The first matching Case wins: a Tipo from 0 to N_TIPI_LINEA uses key
                    ' 1180+Tipo (Tipo 3 gives "str1183"), so 9 and 10 reach their own strings only
                    ' when N_TIPI_LINEA is below them. A Tipo matching no case leaves the column
                    ' unchanged.
                    Select Case mLinea.Tipo 'Enum rkEnumTipoLinea
                        Case 0 To N_TIPI_LINEA
                            oRowLinee("Tipo") = GetLocaleString(IDLingua, "str" & (1180 + mLinea.Tipo))
                        Case 9
                            oRowLinee("Tipo") = GetLocaleString(IDLingua, "str" & 5269)
                        Case 10
                            oRowLinee("Tipo") = GetLocaleString(IDLingua, "str" & 5095)
                    End Select
                    ' On DEFENDER these report columns carry TAllarme and ImpulsiConferma, and
                    ' LineaComune below carries MaxAllLinea.
                    oRowLinee("MaxDurataViolazione") = mLinea.TAllarme
                    oRowLinee("MaxDurataSupervisione") = mLinea.ImpulsiConferma
                    oRowLinee("TempoConferma") = mLinea.TempoConferma
                    ' Opzioni bits: 32 marks PercorsoIngresso, 2 TerminazioneUscita, 4
                    ' AutoEsclusione, 8 Campanello; e.g. Opzioni 10 (8+2) puts "x" in Campanello
                    ' and TerminazioneUscita only.
                    oRowLinee("PercorsoIngresso") = IIf((mLinea.Opzioni And 32) = 32, "x", "")
                    oRowLinee("TerminazioneUscita") = IIf((mLinea.Opzioni And 2) = 2, "x", "")
                    oRowLinee("AutoEsclusione") = IIf((mLinea.Opzioni And 4) = 4, "x", "")
                    oRowLinee("Campanello") = IIf((mLinea.Opzioni And 8) = 8, "x", "")
                    oRowLinee("LineaComune") = mLinea.MaxAllLinea
                    ' Key columns are filled only for Tipo 8; for any other Tipo all four are
                    ' blanked.
                    If mLinea.Tipo = 8 Then
                        oRowLinee("OptChiave") = ""
                        oRowLinee("UtenteChiave") = ""
                        For i As Short = 0 To 7
                            Dim lngMask As Long
                            lngMask = 2 ^ i
                            ' Each set bit of OptChiave is listed 1-based after a localized
                            ' prefix, e.g. OptChiave 5 (bits 0 and 2) gives prefix "1, 3", with
                            ' bit 0 filling UtenteChiave and bit 2 filling UscitaChiave.
                            If (mLinea.OptChiave And lngMask) = lngMask Then
                                If oRowLinee("OptChiave") = "" Then
                                    oRowLinee("OptChiave") = GetLocaleString(IDLingua, "str" & 1157) & VB6.Format(i + 1, "0")
                                Else
                                    oRowLinee("OptChiave") = oRowLinee("OptChiave") & ", " & VB6.Format(i + 1, "0")
                                End If
                                Select Case i
                                    Case 0, 1
                                        Dim strUtente As String
                                        ' Codes up to NMAX_UTENTI become "XU" plus two digits,
                                        ' e.g. 4 gives "XU04"; higher ones become "XM" plus the
                                        ' amount above NMAX_UTENTI, so a value two above gives
                                        ' "XM2". The name comes from the parent's Utenti under
                                        ' that code.
                                        If mLinea.UtenteChiave <= NMAX_UTENTI Then
                                            strUtente = "XU" & VB6.Format(mLinea.UtenteChiave, "00")
                                        Else
                                            strUtente = "XM" & VB6.Format(mLinea.UtenteChiave - NMAX_UTENTI, "0")
                                        End If
                                        If mParent IsNot Nothing Then
                                            oRowLinee("UtenteChiave") = strUtente & " - " & mParent.Utenti(strUtente).Nome
                                        End If
                                    Case 2, 3
                                        ' The output is shown as "U" plus two digits and that
                                        ' output's name from the parent, e.g. UscitaChiave 6 gives
                                        ' "U06 - name".
                                        strCODICE = "U" & VB6.Format(mLinea.UscitaChiave, "00")
                                        If mParent IsNot Nothing Then
                                            oRowLinee("UscitaChiave") = strCODICE & " - " & mParent.Uscite(strCODICE).Nome
                                        End If
                                End Select
                            End If
                        Next
                        ' UtenteCMD is shown as one of two localized texts, one for 0 and one for
                        ' any other value.
                        If mLinea.UtenteCMD = 0 Then
                            oRowLinee("UtenteCMD") = GetLocaleString(IDLingua, "str" & 1280)
                        Else
                            oRowLinee("UtenteCMD") = GetLocaleString(IDLingua, "str" & 1341)
                        End If
                    Else
                        oRowLinee("OptChiave") = ""
                        oRowLinee("UtenteChiave") = ""
                        oRowLinee("UscitaChiave") = ""
                        oRowLinee("UtenteCMD") = ""
                    End If

                    ' TipoRFL 4 blanks the sensitivity columns; any other value copies OptSens,
                    ' Impulsi, TempoIntegrazione and Sensibilità.
                    If mLinea.TipoRFL <> 4 Then
                        ' OptSens text comes from key 1218+OptSens, e.g. OptSens 1 gives
                        ' "str1219".
                        oRowLinee("OptSens") = GetLocaleString(IDLingua, "str" & (1218 + mLinea.OptSens))
                        oRowLinee("Impulsi") = mLinea.Impulsi
                        oRowLinee("TempoIntegrazione") = mLinea.TempoIntegrazione
                        oRowLinee("Sensibilità") = mLinea.Sensibilità
                    Else
                        oRowLinee("OptSens") = ""
                        oRowLinee("Impulsi") = 0
                        oRowLinee("TempoIntegrazione") = 0
                        oRowLinee("Sensibilità") = 0
                    End If
                    ' InAndCon 0 shows a fixed localized text; any other value names the linked
                    ' line as "L" plus two digits and its name from the parent's Linee, e.g. 12
                    ' gives "L12 - name".
                    If mLinea.InAndCon = 0 Then
                        oRowLinee("InAndCon") = GetLocaleString(IDLingua, "str" & 1936)
                    Else
                        strCODICE = "L" & VB6.Format(mLinea.InAndCon, "00")
                        If mParent IsNot Nothing Then
                            oRowLinee("InAndCon") = strCODICE & " - " & mParent.Linee(strCODICE).Nome
                        End If
                    End If
                    'Nuovo Parametro sostitutivo di RitSpegnimpulso
                    oRowLinee("TIngresso") = mLinea.TIngresso
                    oRowLinee("TUscita") = mLinea.TUscita
                    oRowLinee("TRitardo") = mLinea.TRitardo
                Case PanelFamily.CE64

            End Select
            ' Esclusa and InTest are written for every family.
            oRowLinee("Esclusa") = mLinea.Esclusa
            oRowLinee("InTest") = mLinea.InTest

            ' A new row is added only once all its columns are set; an existing row was already
            ' changed in place.
            If bNew Then .Rows.Add(oRowLinee)
            rkLinee.UpdateData()

        End With

        bNew = False
        'Creazione RecordSet delle Linee-Partizioni (ADO Disconnected)
        Dim oRowLineePartizioni As DataRow
        With rkLineePartizioni.Table
            .PrimaryKey = {.Columns("IDLineaPart")}
            ' Here cnt is 1-based, so bit cnt-1 stands for partition cnt, as in the Partizione
            ' setter.
            For cnt = 1 To NMAX_PARTIZIONI
                p = 2 ^ (cnt - 1)
                If (mLinea.Partizione And p) = p Then
                    'PROBLEMA
                    'se esistono due partizioni (la A e la B)
                    'il numero immesso sotto come "indice" va sostituito
                    'con la Lettera, MA PURTROPPO ca va Sa va bloccato per renderlo stabile
                    pos = mLinea.Numero
                    pos = pos * 1000 + cnt
                    bNew = False
                    If .Rows.Count = 0 Then
                        oRowLineePartizioni = .NewRow
                        bNew = True
                    Else
                        oRowLineePartizioni = .Rows.Find(pos)
                        If oRowLineePartizioni Is Nothing Then
                            oRowLineePartizioni = .NewRow
                            bNew = True
                        End If
                    End If

                    oRowLineePartizioni("IDLineaPart") = pos
                    oRowLineePartizioni("linea") = mLinea.Numero
                    oRowLineePartizioni("Partizione") = cnt
                    oRowLineePartizioni("Tipo") = GetLocaleString(IDLingua, "str" & 1053)
                    oRowLineePartizioni("Descrizione") = "L" & VB6.Format(mLinea.Numero, "00") & " - " & Trim$(mLinea.Nome)
                    ' As for the line table, only new rows are added; rows for partitions whose
                    ' bit is no longer set are not removed here.
                    If bNew Then .Rows.Add(oRowLineePartizioni)
                    rkLineePartizioni.UpdateData()

                End If
            Next
        End With

    End Sub

    ''' <summary>
    ''' Delegates to the working copy; because mLinea is a field, values land in it directly, and a
    ''' False result can leave it partly loaded.
    ''' </summary>
    Public Function LoadFromXml(ByVal root As System.Xml.XmlNode) As Boolean
        Return mLinea.LoadFromXml(root)
    End Function
    ''' <summary>
    ''' Shared, so a node can be checked before any line exists; same rule as rkLineaVO.IsValidNode.
    ''' </summary>
    Public Shared Function IsValidNode(ByVal root As System.Xml.XmlNode) As Boolean
        Return rkLineaVO.IsValidNode(root)
    End Function
    ''' <summary>
    ''' Uses the ModelloCentrale passed in, not the parent's. DEFENDER gives str9150 with the number
    ''' unpadded (" 7"); other families give str1053 with two digits (" 07").
    ''' </summary>
    Public Function GetDefaultName(ByVal ModelloCentrale As Byte) As String
        Select Case GetFamigliaCentrale(ModelloCentrale)
            Case PanelFamily.DEFENDER
                Return GetLocaleString(IDLingua, "str" & 9150) & " " & mLinea.Numero.ToString("0")
        End Select
        Return GetLocaleString(IDLingua, "str" & 1053) & " " & mLinea.Numero.ToString("00")
    End Function


End Class
