' Reads and writes INI-style text files as a list of Gruppo sections, each a dictionary of
' key/value strings. Load replaces the whole list from the file, and Save writes it back in the
' same order. Section names keep their brackets, so GetGroupByName must be given "[name]", and
' Save writes them out unchanged.
Imports System.IO
Imports System.Text
Imports System.Collections.Generic
Public Class Gruppo
    Inherits Dictionary(Of String, String)
    Private m_nome As String
    Public Sub New(ByVal nome As String)
        m_nome = nome
    End Sub

    Public Property Nome() As String
        Get
            Return m_nome
        End Get
        Set(ByVal Value As String)
            m_nome = Value
        End Set
    End Property
    ''' <summary>
    ''' Returns Nothing instead of throwing when the key is absent.
    ''' </summary>
    Public Function GetValueByKey(ByVal nomeChiave As String) As String
        If Me.ContainsKey(nomeChiave) Then
            Return MyBase.Item(nomeChiave)
        Else
            Return Nothing
        End If
    End Function
End Class

Public Class FileIni
    Inherits List(Of Gruppo)
    Private m_nomeFileCompleto As String

    Public Sub New(ByVal nomeFileCompleto As String)
        m_nomeFileCompleto = nomeFileCompleto
    End Sub
    ''' <summary>
    ''' Any groups already in the list are discarded before reading; the reader follows a byte order
    ''' mark if one is present and otherwise reads UTF-8.
    ''' </summary>
    Public Sub Load()
        Me.Clear()
        Using Tr As StreamReader = New StreamReader(m_nomeFileCompleto, System.Text.Encoding.UTF8, True)
            Dim line, chiave As String
            Dim keyValue() As String
            line = ""
            chiave = ""
            Dim value As String = ""
            Dim aGruppo As Gruppo = Nothing
            While Not (line Is Nothing)
                line = Tr.ReadLine
                ' At end of file ReadLine gives Nothing, which VB compares equal to "", so the
                ' loop skips it and then stops on the While test.
                If line = "" Then Continue While
                If line(0) = "[" And line(line.Length - 1) = "]" Then
                    aGruppo = New Gruppo(line)
                    Me.Add(aGruppo)
                    Continue While
                End If
                ' The split is limited to two parts, so "a=b=c" stores key "a" with value "b=c". A
                ' repeated key in one section makes Dictionary.Add throw.
                keyValue = line.Split(New Char() {"="c}, 2)
                chiave = keyValue(0)
                value = keyValue(1)
                aGruppo.Add(chiave, value)
            End While
            Tr.Close()
        End Using
    End Sub

    ''' <summary>
    ''' An empty list writes nothing, so an existing file is left as it was.
    ''' </summary>
    Public Sub Save()
        If Me.Count = 0 Then
            Exit Sub
        End If
        Using sw As TextWriter = File.CreateText(m_nomeFileCompleto)
            For Each aGroup As Gruppo In Me
                sw.WriteLine(aGroup.Nome)
                For Each aEntry As KeyValuePair(Of String, String) In aGroup
                    sw.WriteLine(aEntry.Key & "=" & aEntry.Value)
                Next
                sw.WriteLine("")
            Next
            sw.Flush()
            sw.Close()
        End Using
    End Sub

    Public Function GetGroupByName(ByVal nomeGruppo As String) As Gruppo
        For Each gr As Gruppo In Me
            If gr.Nome = nomeGruppo Then Return gr
        Next
        Return Nothing
    End Function

End Class
