Imports System.Xml

''' <summary>
''' One audio (microphone) module of the panel, built from a MODULOAUDIO element by LoadFromXml.
''' </summary>
Public Class CE64AudioModule

    ''' <summary>
    ''' This is not the XML tag: IsValidNode looks for MODULOAUDIO.
    ''' </summary>
    Public Const ObjectType As String = "AUDIOMODULE"
    Public ReadOnly Property IDChar As String = String.Empty
    Public ReadOnly Property Nome As String = String.Empty
    Public ReadOnly Property Descrizione As String = String.Empty
    Public ReadOnly Property Numero As Integer
    Public ReadOnly Property Area As Byte
    Public ReadOnly Property Modalità As Byte
    Public ReadOnly Property Presente As Boolean
    Public ReadOnly Property Escluso As Boolean
    Public ReadOnly Property VolumeAuto As Boolean

    Public Sub New()
    End Sub

    ''' <summary>
    ''' CE64Plant.LoadAudioModules uses this exact-name check to choose which children of
    ''' MODULIAUDIO become modules.
    ''' </summary>
    Public Shared Function IsValidNode(ByVal node As XmlNode) As Boolean
        Return node.Name = "MODULOAUDIO"
    End Function

    ''' <summary>
    ''' Unknown children are skipped and missing ones leave defaults. A value that fails to convert
    ''' returns False after earlier fields were already set.
    ''' </summary>
    Public Function LoadFromXml(ByVal root As XmlNode) As Boolean
        Try
            For Each n As XmlNode In root.ChildNodes
                Dim v As String = n.InnerText
                Select Case n.Name
                    Case "IDChar" : _IDChar = v
                    Case "Nome" : _Nome = v
                    Case "Descrizione" : _Descrizione = v
                    Case "Numero" : _Numero = Convert.ToInt32(v)
                    Case "Area" : _Area = Convert.ToByte(v)
                    ' The element is spelled Modalita without the accent, while the property keeps
                    ' it. An element spelled with the accent matches no case and leaves 0.
                    Case "Modalita" : _Modalità = Convert.ToByte(v)
                    Case "Presente" : _Presente = Convert.ToBoolean(v)
                    Case "Escluso" : _Escluso = Convert.ToBoolean(v)
                    Case "VolumeAuto" : _VolumeAuto = Convert.ToBoolean(v)
                End Select
            Next
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
