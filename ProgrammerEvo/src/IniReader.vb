Imports System.IO

Namespace Org.Mentalis.Files

    ''' <summary>
    ''' Reads and writes one INI file for the Get/WritePrivateProfile* functions of modMain, through FileIni.
    ''' </summary>
    Public Class IniReader
        ''' <summary>
        ''' The whole file is held in memory here. Reads use only this copy, and each Write changes
        ''' it and then saves it.
        ''' </summary>
        Private m_File As FileIni

        ''' <summary>
        ''' A missing file is not an error. m_File is still created but never loaded, so every read
        ''' returns its default until a Write adds values.
        ''' </summary>
        Public Sub New(ByVal nomeFile As String)
            Filename = nomeFile
            m_File = New FileIni(nomeFile)
            If File.Exists(nomeFile) Then m_File.Load()
        End Sub

        Public ReadOnly Property Filename As String

        Public Function ReadString(ByVal section As String, ByVal key As String, ByVal defVal As String) As String
            ' Groups are stored under their bracketed name, so section "Main" is looked up as
            ' "[Main]".
            Dim gr As Gruppo = m_File.GetGroupByName("[" & section & "]")
            Dim value As String = Nothing
            If gr IsNot Nothing Then value = gr.GetValueByKey(key)
            ' A missing section, or a Nothing value from GetValueByKey, falls back to defVal.
            Return If(value, defVal)
        End Function

        Public Function ReadInteger(ByVal section As String, ByVal key As String, ByVal defVal As Integer) As Integer
            Dim value As Integer
            ' A missing key reads as "", which fails TryParse and gives defVal. So does text like
            ' "12abc" or a number outside the Integer range, while "42" gives 42.
            If Integer.TryParse(ReadString(section, key, ""), value) Then Return value
            Return defVal
        End Function

        Public Function Write(ByVal section As String, ByVal key As String, ByVal value As String) As Boolean
            Try
                Dim gr As Gruppo = m_File.GetGroupByName("[" & section & "]")
                ' A section that does not exist yet is created under the same bracketed name that
                ' reads use.
                If gr Is Nothing Then
                    gr = New Gruppo("[" & section & "]")
                    m_File.Add(gr)
                End If
                gr(key) = value
                ' The whole file is saved on every Write, so each call rewrites it.
                m_File.Save()
                Return True
            Catch ex As Exception
                ' Any exception from the lookup, the assignment or Save gives False. If Save
                ' itself fails, the new value stays in memory without being saved.
                Return False
            End Try
        End Function
    End Class

End Namespace
