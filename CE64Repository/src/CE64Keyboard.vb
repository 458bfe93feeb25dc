Imports System.Xml

''' <summary>
''' One keypad of the panel, built from a TASTIERA element by LoadFromXml. The key groups
''' (AzioneTasto, UscitaTasto, ...) hold one child per key, read by position.
''' </summary>
Public Class CE64Keyboard

    ''' <summary>
    ''' This is not the XML tag: IsValidNode matches TASTIERA.
    ''' </summary>
    Public Const ObjectType As String = "KEYBOARD"
    Public ReadOnly Property IDChar As String = String.Empty
    Public ReadOnly Property Nome As String = String.Empty
    Public ReadOnly Property Descrizione As String = String.Empty
    Public ReadOnly Property Escluso As Boolean
    Public ReadOnly Property Presente As Boolean
    Public ReadOnly Property Numero As Integer
    Public ReadOnly Property NLinee As Integer
    Public ReadOnly Property ModuloIngressi As Integer
    Public ReadOnly Property AreeTastiera As Byte
    Public ReadOnly Property IlluminazioneTasti As Byte
    Public ReadOnly Property IlluminazioneLCD As Byte
    Public ReadOnly Property LED As Byte
    Public ReadOnly Property Buzzer As Byte
    Public ReadOnly Property TempoIlluminazione As Integer
    Public ReadOnly Property Contrasto As Integer
    ''' <summary>
    ''' The five key lists are created with the object and are only appended to by LoadFromXml. The
    ''' property hands out the list itself, so a caller can change its contents.
    ''' </summary>
    Public ReadOnly Property AzioneTasto As New List(Of Byte)
    Public ReadOnly Property UscitaTasto As New List(Of Integer)
    Public ReadOnly Property SecondaAzioneTasto As New List(Of Byte)
    Public ReadOnly Property SecondaUscitaTasto As New List(Of Integer)
    Public ReadOnly Property AbilitazioneSuperTasti As New List(Of Integer)
    Public ReadOnly Property ModelloTastiera As Byte
    Public ReadOnly Property PartTotSuper As Integer

    Public Sub New()
    End Sub

    ''' <summary>
    ''' CE64Plant.LoadKeyboards uses this to pick keypads among the children of TASTIERE.
    ''' </summary>
    Public Shared Function IsValidNode(ByVal node As XmlNode) As Boolean
        Return node.Name = "TASTIERA"
    End Function

    ''' <summary>
    ''' Scalar fields are overwritten on every call, but the key lists are appended to. Calling this
    ''' twice on one object, or a key group appearing twice in one element, therefore doubles the
    ''' entries. A failure returns False and may leave lists partly filled.
    ''' </summary>
    Public Function LoadFromXml(ByVal root As XmlNode) As Boolean
        Try
            For Each n As XmlNode In root.ChildNodes
                Dim v As String = n.InnerText
                Select Case n.Name
                    Case "IDChar" : _IDChar = v
                    Case "Nome" : _Nome = v
                    Case "Descrizione" : _Descrizione = v
                    Case "Escluso" : _Escluso = Convert.ToBoolean(v)
                    Case "Presente" : _Presente = Convert.ToBoolean(v)
                    Case "Numero" : _Numero = Convert.ToInt32(v)
                    Case "NLinee" : _NLinee = Convert.ToInt32(v)
                    Case "ModuloIngressi" : _ModuloIngressi = Convert.ToInt32(v)
                    Case "AreeTastiera" : _AreeTastiera = Convert.ToByte(v)
                    Case "IlluminazioneTasti" : _IlluminazioneTasti = Convert.ToByte(v)
                    Case "IlluminazioneLCD" : _IlluminazioneLCD = Convert.ToByte(v)
                    Case "LED" : _LED = Convert.ToByte(v)
                    Case "Buzzer" : _Buzzer = Convert.ToByte(v)
                    Case "TempoIlluminazione" : _TempoIlluminazione = Convert.ToInt32(v)
                    Case "Contrasto" : _Contrasto = Convert.ToInt32(v)
                    ' Each child of the group is one key, taken in order, and the child's own name
                    ' is not checked. Children with 3 and 5 give AzioneTasto(0) = 3 and
                    ' AzioneTasto(1) = 5. A child whose text is not a byte stops the load with
                    ' False.
                    Case "AzioneTasto" : For Each k As XmlNode In n.ChildNodes : AzioneTasto.Add(Convert.ToByte(k.InnerText)) : Next
                    ' The output lists hold Integer while the action lists hold Byte. Each list's
                    ' count comes only from its own group in the XML, and the counts are never
                    ' compared.
                    Case "UscitaTasto" : For Each k As XmlNode In n.ChildNodes : UscitaTasto.Add(Convert.ToInt32(k.InnerText)) : Next
                    Case "SecondaAzioneTasto" : For Each k As XmlNode In n.ChildNodes : SecondaAzioneTasto.Add(Convert.ToByte(k.InnerText)) : Next
                    Case "SecondaUscitaTasto" : For Each k As XmlNode In n.ChildNodes : SecondaUscitaTasto.Add(Convert.ToInt32(k.InnerText)) : Next
                    ' An empty AbilitazioneSuperTasti element adds nothing and leaves the list
                    ' empty.
                    Case "AbilitazioneSuperTasti" : For Each k As XmlNode In n.ChildNodes : AbilitazioneSuperTasti.Add(Convert.ToInt32(k.InnerText)) : Next
                    Case "ModelloTastiera" : _ModelloTastiera = Convert.ToByte(v)
                    Case "PartTotSuper" : _PartTotSuper = Convert.ToInt32(v)
                End Select
            Next
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
