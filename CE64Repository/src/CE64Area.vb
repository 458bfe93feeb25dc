Imports System.Xml

''' <summary>
''' One area of the panel, built from an AREA element by LoadFromXml.
''' </summary>
Public Class CE64Area

    Public Const ObjectType As String = "AREA"
    ''' <summary>
    ''' Each read-only property keeps its default (empty string, 0 or False) until LoadFromXml meets
    ''' a child element of the same name, so a missing element is not an error.
    ''' </summary>
    Public ReadOnly Property IDChar As String = String.Empty
    Public ReadOnly Property Nome As String = String.Empty
    Public ReadOnly Property Descrizione As String = String.Empty
    Public ReadOnly Property CodiceConferma As String = String.Empty
    Public ReadOnly Property Definita As Boolean
    Public ReadOnly Property HaAreeComuni As Boolean
    Public ReadOnly Property Numero As Integer
    Public ReadOnly Property MaxAllarmiLinea As Integer
    Public ReadOnly Property RitMancRete As Integer
    Public ReadOnly Property TempoAttivazione As Integer
    Public ReadOnly Property MassimoStraordinario As Integer
    Public ReadOnly Property KeyNumTentativi As Integer
    Public ReadOnly Property KeyLockTime As Integer
    Public ReadOnly Property RemNumTentativi As Integer
    Public ReadOnly Property RemLockTime As Integer
    Public ReadOnly Property Opzioni As Integer
    Public ReadOnly Property Dipendenza As Byte
    Public ReadOnly Property UMRitMancRete As Byte
    Public ReadOnly Property PartAreaComune As Integer
    Public ReadOnly Property Suoni As Integer
    Public ReadOnly Property TempoAndLinea As Integer
    Public ReadOnly Property FineTempoUscita As Integer
    Public ReadOnly Property TempoISF As Byte
    Public ReadOnly Property TempoRSF As Byte
    Public ReadOnly Property IndCentrale As Byte
    Public ReadOnly Property OpzioniDialler As Byte

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Only an element named exactly AREA passes. CE64Plant.LoadAree uses this to pick children of
    ''' AREE and skips any other child without reporting it.
    ''' </summary>
    Public Shared Function IsValidNode(ByVal node As XmlNode) As Boolean
        Return node.Name = "AREA"
    End Function

    ''' <summary>
    ''' The direct children are walked once in document order. Unlisted names are ignored, and a
    ''' name that appears twice leaves its later value. Any conversion error is caught and returned
    ''' as False, but fields set before the failing element keep their new values, so the object is
    ''' half filled. CE64Plant does not add such an object.
    ''' </summary>
    Public Function LoadFromXml(ByVal root As XmlNode) As Boolean
        Try
            For Each n As XmlNode In root.ChildNodes
                Dim v As String = n.InnerText
                Select Case n.Name
                    Case "IDChar" : _IDChar = v
                    Case "Nome" : _Nome = v
                    Case "Descrizione" : _Descrizione = v
                    Case "CodiceConferma" : _CodiceConferma = v
                    ' Convert.ToBoolean accepts only True or False text, ignoring case and
                    ' surrounding spaces. "1" or "0" throws FormatException, and the load returns
                    ' False.
                    Case "Definita" : _Definita = Convert.ToBoolean(v)
                    Case "HaAreeComuni" : _HaAreeComuni = Convert.ToBoolean(v)
                    ' The text may carry surrounding spaces or a sign. Empty text throws
                    ' FormatException, so an empty element fails the whole load rather than giving
                    ' 0.
                    Case "Numero" : _Numero = Convert.ToInt32(v)
                    Case "MaxAllarmiLinea" : _MaxAllarmiLinea = Convert.ToInt32(v)
                    Case "RitMancRete" : _RitMancRete = Convert.ToInt32(v)
                    Case "TempoAttivazione" : _TempoAttivazione = Convert.ToInt32(v)
                    Case "MassimoStraordinario" : _MassimoStraordinario = Convert.ToInt32(v)
                    Case "KeyNumTentativi" : _KeyNumTentativi = Convert.ToInt32(v)
                    Case "KeyLockTime" : _KeyLockTime = Convert.ToInt32(v)
                    Case "RemNumTentativi" : _RemNumTentativi = Convert.ToInt32(v)
                    Case "RemLockTime" : _RemLockTime = Convert.ToInt32(v)
                    Case "Opzioni" : _Opzioni = Convert.ToInt32(v)
                    ' Byte fields take only 0 to 255. "255" loads, while "256" or "-1" throws
                    ' OverflowException and the method returns False.
                    Case "Dipendenza" : _Dipendenza = Convert.ToByte(v)
                    Case "UMRitMancRete" : _UMRitMancRete = Convert.ToByte(v)
                    Case "PartAreaComune" : _PartAreaComune = Convert.ToInt32(v)
                    Case "Suoni" : _Suoni = Convert.ToInt32(v)
                    Case "TempoAndLinea" : _TempoAndLinea = Convert.ToInt32(v)
                    Case "FineTempoUscita" : _FineTempoUscita = Convert.ToInt32(v)
                    Case "TempoISF" : _TempoISF = Convert.ToByte(v)
                    Case "TempoRSF" : _TempoRSF = Convert.ToByte(v)
                    Case "IndCentrale" : _IndCentrale = Convert.ToByte(v)
                    Case "OpzioniDialler" : _OpzioniDialler = Convert.ToByte(v)
                End Select
            Next
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
