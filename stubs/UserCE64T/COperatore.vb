' Stand-in for the panel maker's operator library (UserCE64T): an operator of the program,
' kept in the VB settings of application NomeApp: section "Elenco" lists the names, and a
' section per operator holds "Password", "Livello" and "Opzioni".
Namespace UserCE64T

    Public Class COperatore

        ' Operator levels: lower is more powerful; the callers use several names for one level.
        Public Enum CE64TLivelli As Short
            CE64T_OPLVL_SEGR = 0
            CE64T_OPLVL_CSTM = 1
            CE64T_OPLVL_UTNT = 2
            CE64T_OPLVL_TECN = 3
            Livello0 = 0
            Livello1 = 1
            Livello2 = 2
            Livello3 = 3
            Livello4 = 4
            CE64Tlevel_0 = 0
            CE64Tlevel_1 = 1
            Standard = 0
            Installer = 0
            CE64TLCC = 0
            Costruttore = 1
            Avanzato = 1
            Superattivatore = 1
            PELROMEX = 1
            Head_Manufacturer = 1
            Manifatturiero = 2
            INSTALLATORE_SISTEMA = 2
            TECNICO = 3
            Tecnico_specializzato = 3
            Installatore = 3
            MANUTENTORE = 3
            OpLivSuperAdmin = 255
        End Enum

        ' Consents: an operator whose Opzioni is at most OpConsGestioneCentrale manages the panel.
        Public Enum CE64TConsensi As Byte
            OpConsGestioneCentrale = 1
            OpConsSuperAdmin = 2
        End Enum

        Private Const ELENCO As String = "Elenco"
        Public Property Nome As String = ""
        Public Property Password As String = ""
        Public Property Livello As CE64TLivelli
        Public Property Opzioni As Short

        Public ReadOnly Property NomeApp As String
            Get
                Return "CE64TOperatori"
            End Get
        End Property

        ' True when the operator Nome is saved; then reads its password, level and options.
        Public ReadOnly Property Esiste As Boolean
            Get
                If Nome = "" OrElse GetSetting(NomeApp, ELENCO, Nome) = "" Then Return False
                Password = GetSetting(NomeApp, Nome, "Password")
                Livello = CShort(GetSetting(NomeApp, Nome, "Livello", "0"))
                Opzioni = CShort(GetSetting(NomeApp, Nome, "Opzioni", "0"))
                Return True
            End Get
        End Property

        Public Sub Salva()
            SaveSetting(NomeApp, ELENCO, Nome, Nome)
            SaveSetting(NomeApp, Nome, "Password", Password)
            SaveSetting(NomeApp, Nome, "Livello", CStr(CShort(Livello)))
            SaveSetting(NomeApp, Nome, "Opzioni", CStr(Opzioni))
        End Sub

        Public Sub Elimina()
            DeleteSetting(NomeApp, Nome)
            DeleteSetting(NomeApp, ELENCO, Nome)
        End Sub

    End Class

End Namespace
