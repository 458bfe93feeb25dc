Imports System.Xml

''' <summary>
''' One line (input) of the panel, built from a LINEA element by LoadFromXml.
''' </summary>
Public Class CE64Line

    ''' <summary>
    ''' This is not the XML tag: IsValidNode matches LINEA.
    ''' </summary>
    Public Const ObjectType As String = "LINE"
    ''' <summary>
    ''' Unlike the module classes, a line has no Descrizione, and its Area is Integer rather than
    ''' Byte.
    ''' </summary>
    Public ReadOnly Property IDChar As String = String.Empty
    Public ReadOnly Property Nome As String = String.Empty
    Public ReadOnly Property ModuloIngressi As Integer
    Public ReadOnly Property Ingresso As Integer
    Public ReadOnly Property Numero As Integer
    ''' <summary>
    ''' Partizione is the only 64-bit field among these part classes.
    ''' </summary>
    Public ReadOnly Property Partizione As Long
    Public ReadOnly Property Area As Integer
    Public ReadOnly Property TipoRFL As Integer
    Public ReadOnly Property TIngresso As Byte
    Public ReadOnly Property Sensibilità As Integer
    Public ReadOnly Property MaxDurataViolazione As Byte
    Public ReadOnly Property MaxDurataSupervisione As Byte
    Public ReadOnly Property Opzioni As Byte
    Public ReadOnly Property OptChiave As Byte
    Public ReadOnly Property OptSens As Byte
    Public ReadOnly Property Impulsi As Integer
    Public ReadOnly Property TempoIntegrazione As Integer
    Public ReadOnly Property InAndCon As Byte
    Public ReadOnly Property TUscita As Byte
    Public ReadOnly Property TRitardo As Byte
    Public ReadOnly Property UtenteChiave As Byte
    Public ReadOnly Property UtenteCMD As Byte
    Public ReadOnly Property TAllarme As Integer
    Public ReadOnly Property UscitaChiave As Byte
    Public ReadOnly Property ImpulsiConferma As Byte
    Public ReadOnly Property TempoConferma As Byte
    Public ReadOnly Property Definita As Boolean
    Public ReadOnly Property Assegnata As Boolean
    Public ReadOnly Property InTest As Boolean
    Public ReadOnly Property Esclusa As Boolean

    Public Sub New()
    End Sub

    ''' <summary>
    ''' CE64Plant.LoadLines applies this filter to the children of LINEE and skips anything else
    ''' silently.
    ''' </summary>
    Public Shared Function IsValidNode(ByVal node As XmlNode) As Boolean
        Return node.Name = "LINEA"
    End Function

    ''' <summary>
    ''' Children are read in document order. Names not listed are ignored, and a repeated name keeps
    ''' its later value. Any conversion error returns False with the fields read so far already set,
    ''' and the caller then leaves the line out.
    ''' </summary>
    Public Function LoadFromXml(ByVal root As XmlNode) As Boolean
        Try
            For Each n As XmlNode In root.ChildNodes
                Dim v As String = n.InnerText
                Select Case n.Name
                    Case "IDChar" : _IDChar = v
                    Case "Nome" : _Nome = v
                    Case "ModuloIngressi" : _ModuloIngressi = Convert.ToInt32(v)
                    Case "Ingresso" : _Ingresso = Convert.ToInt32(v)
                    Case "Numero" : _Numero = Convert.ToInt32(v)
                    ' ToInt64 accepts text such as "4294967296", which Int32 could not hold. Text
                    ' beyond the Int64 range throws OverflowException and fails the load.
                    Case "Partizione" : _Partizione = Convert.ToInt64(v)
                    Case "Area" : _Area = Convert.ToInt32(v)
                    Case "TipoRFL" : _TipoRFL = Convert.ToInt32(v)
                    ' The Byte fields accept only 0 to 255. A value like "300" ends the load with
                    ' False even when every other element is valid.
                    Case "TIngresso" : _TIngresso = Convert.ToByte(v)
                    ' The element name carries the accent here, unlike Modalita in
                    ' CE64AudioModule. An unaccented Sensibilita element therefore matches nothing
                    ' and leaves 0.
                    Case "Sensibilità" : _Sensibilità = Convert.ToInt32(v)
                    Case "MaxDurataViolazione" : _MaxDurataViolazione = Convert.ToByte(v)
                    Case "MaxDurataSupervisione" : _MaxDurataSupervisione = Convert.ToByte(v)
                    Case "Opzioni" : _Opzioni = Convert.ToByte(v)
                    Case "OptChiave" : _OptChiave = Convert.ToByte(v)
                    Case "OptSens" : _OptSens = Convert.ToByte(v)
                    Case "Impulsi" : _Impulsi = Convert.ToInt32(v)
                    Case "TempoIntegrazione" : _TempoIntegrazione = Convert.ToInt32(v)
                    Case "InAndCon" : _InAndCon = Convert.ToByte(v)
                    Case "TUscita" : _TUscita = Convert.ToByte(v)
                    Case "TRitardo" : _TRitardo = Convert.ToByte(v)
                    Case "UtenteChiave" : _UtenteChiave = Convert.ToByte(v)
                    Case "UtenteCMD" : _UtenteCMD = Convert.ToByte(v)
                    ' TAllarme is Integer, unlike TUscita and TRitardo, which are bytes, so it
                    ' alone accepts values above 255.
                    Case "TAllarme" : _TAllarme = Convert.ToInt32(v)
                    Case "UscitaChiave" : _UscitaChiave = Convert.ToByte(v)
                    Case "ImpulsiConferma" : _ImpulsiConferma = Convert.ToByte(v)
                    Case "TempoConferma" : _TempoConferma = Convert.ToByte(v)
                    ' These four flags need True or False text. A numeric 1 or 0 throws
                    ' FormatException.
                    Case "Definita" : _Definita = Convert.ToBoolean(v)
                    Case "Assegnata" : _Assegnata = Convert.ToBoolean(v)
                    Case "InTest" : _InTest = Convert.ToBoolean(v)
                    Case "Esclusa" : _Esclusa = Convert.ToBoolean(v)
                End Select
            Next
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
