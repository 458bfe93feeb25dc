' Holds one partition of the control panel as a plain data object. The constructor clears every
' field, and LoadFromXml then overwrites the fields whose elements are children of an XML node.
' IsValidNode recognises the matching element name, but LoadFromXml does not check it itself.
' ToBeSend is never read from XML, so only Defaults or a caller sets it.
Imports System.Xml

Public Class CE64Partition

    Public Const ObjectType As String = "PARTITION"
    Private _IDChar As String
    Private _Numero As Integer
    Private _Nome As String
    Private _Descrizione As String
    Private _Area As Integer
    Private _Assegnata As Boolean
    Private _Tipo As Integer
    Private _Ordine As Integer
    Private _ToBeSend As Boolean
    Private _OptPart As Byte


    ''' <summary>
    ''' Calling Defaults ensures the strings start empty rather than Nothing.
    ''' </summary>
    Public Sub New()
        Defaults()
    End Sub

    Public Property IDChar() As String
        Get
            Return _IDChar
        End Get
        Set(ByVal value As String)
            _IDChar = value
        End Set
    End Property


    Public Property Numero() As Integer
        Get
            Return _Numero
        End Get
        Set(ByVal value As Integer)
            _Numero = value
        End Set
    End Property
    Public Property Nome() As String
        Get
            Return _Nome
        End Get
        Set(ByVal value As String)
            _Nome = value
        End Set
    End Property
    Public Property Descrizione() As String
        Get
            Return _Descrizione
        End Get
        Set(ByVal value As String)
            _Descrizione = value
        End Set
    End Property
    Public Property Area() As Integer
        Get
            Return _Area
        End Get
        Set(ByVal value As Integer)
            _Area = value
        End Set
    End Property
    Public Property Assegnata() As Boolean
        Get
            Return _Assegnata
        End Get
        Set(ByVal value As Boolean)
            _Assegnata = value
        End Set
    End Property
    Public Property Tipo() As Integer
        Get
            Return _Tipo
        End Get
        Set(ByVal value As Integer)
            _Tipo = value
        End Set
    End Property
    Public Property Ordine() As Integer
        Get
            Return _Ordine
        End Get
        Set(ByVal value As Integer)
            _Ordine = value
        End Set
    End Property
    Public Property ToBeSend() As Boolean
        Get
            Return _ToBeSend
        End Get
        Set(ByVal value As Boolean)
            _ToBeSend = value
        End Set
    End Property
    Public Property OptPart() As Byte
        Get
            Return _OptPart
        End Get
        Set(ByVal value As Byte)
            _OptPart = value
        End Set
    End Property

    ''' <summary>
    ''' Assigns through the property setters, which only store the value, so the effect is the same
    ''' as writing the fields directly.
    ''' </summary>
    Private Sub Defaults()

        IDChar = String.Empty
        Numero = 0
        Nome = String.Empty
        Descrizione = String.Empty
        Area = 0
        Assegnata = False
        Tipo = 0
        Ordine = 0
        ToBeSend = False
        OptPart = 0
    End Sub
    ''' <summary>
    ''' Exact, case-sensitive match on the qualified element name. A prefixed or lower-case name
    ''' returns False.
    ''' </summary>
    Public Shared Function IsValidNode(ByVal node As XmlNode) As Boolean
        If node.Name = "PARTIZIONE" Then Return True Else Return False
    End Function
    ''' <summary>
    ''' Reads the direct children of root in order, so a repeated element leaves its last value.
    ''' Unknown names, text nodes and comments are skipped. The method returns True when every child
    ''' converted and False on the first exception. Fields set before the failing child keep their
    ''' new values. For example, &lt;Ordine&gt;abc&lt;/Ordine&gt; throws FormatException and stops
    ''' the loop there.
    ''' </summary>
    Public Function LoadFromXml(ByVal root As XmlNode)

        Dim sNodeValue As String = String.Empty
        Dim bRet As Object = False

        Try

            For Each n As XmlNode In root.ChildNodes

                sNodeValue = n.Name
                Select Case n.Name
                    Case "IDChar"
                        IDChar = n.InnerText
                    Case "Numero"
                        Numero = Convert.ToInt32(n.InnerText)
                    Case "Nome"
                        Nome = n.InnerText
                    Case "Descrizione"
                        Descrizione = n.InnerText
                    Case "Area"
                        Area = Convert.ToInt32(n.InnerText)
                    Case "Assegnata"
                        ' Accepts only "True" or "False", in any letter case. Other text ends the
                        ' load with False.
                        Assegnata = Convert.ToBoolean(n.InnerText)
                    Case "Tipo"
                        Tipo = Convert.ToInt32(n.InnerText)
                    Case "Ordine"
                        Ordine = Convert.ToInt32(n.InnerText)
                    Case "OptPart"
                        ' Values outside 0 to 255 throw OverflowException, which makes the method
                        ' return False.
                        OptPart = Convert.ToByte(n.InnerText)
                End Select
            Next
            ' Reached only when every child node was processed without an exception.
            bRet = True

        Catch ex As Exception
            Dim sExcp As String = ex.Message
        End Try

        Return bRet

    End Function

End Class
