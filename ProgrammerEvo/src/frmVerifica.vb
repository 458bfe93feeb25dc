Option Strict Off
Option Explicit On
Friend Class frmVerifica
    Inherits System.Windows.Forms.Form

    'operatore da autenticare: Main vi passa OperatoreCorrente, che a verifica riuscita prende i dati dell'operatore
    Public CurrOp As UserCE64T.COperatore
    Public VerOK As Boolean

    ''' <summary>
    ''' Con interactive il dialogo torna finche' l'operatore non e' valido o l'utente annulla; senza,
    ''' si verificano solo user e pwd (-u/-s della riga di comando). VerOK dice l'esito.
    ''' </summary>
    Public Sub Authenticate(ByVal user As String, ByVal pwd As String, ByVal interactive As Boolean)
        VerOK = False
        If Not interactive Then
            VerOK = Verifica(user, pwd)
            If Not VerOK Then LclOptions.ExitCode = 128
            Exit Sub
        End If
        txtOperatore(0).Text = user
        txtOperatore(1).Text = pwd
        Do While ShowDialog() = DialogResult.OK
            VerOK = Verifica(txtOperatore(0).Text, txtOperatore(1).Text)
            If VerOK Then Exit Do
            MsgBox(GetLocaleString(IDLingua, "str" & 2067), MsgBoxStyle.Exclamation, Text)
            txtOperatore(1).Text = ""
        Loop
    End Sub

    ''' <summary>
    ''' Vero se l'operatore esiste con quella password. Finche' non esiste alcun operatore, il primo
    ''' accesso crea l'operatore digitato al livello piu' alto, perche' il programma si possa avviare
    ''' e gestire gli operatori.
    ''' </summary>
    Public Function Verifica(ByVal Nome As String, ByVal Password As String) As Boolean
        Dim Op As New UserCE64T.COperatore
        Dim Elenco As Object
        Op.Nome = UCase(Nome)
        If Op.Nome = "" Then Return False
        Elenco = GetAllSettings(Op.NomeApp, "Elenco")
        If Elenco Is Nothing Then
            Op.Password = Password
            Op.Livello = UserCE64T.COperatore.CE64TLivelli.CE64T_OPLVL_SEGR
            Op.Opzioni = 0
            Op.Salva()
        ElseIf Not Op.Esiste OrElse Op.Password <> Password Then
            Return False
        End If
        CurrOp.Nome = Op.Nome
        CurrOp.Password = Op.Password
        CurrOp.Livello = Op.Livello
        CurrOp.Opzioni = Op.Opzioni
        Return True
    End Function

    Private Sub frmVerifica_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        AggiornaStringhe(Me)
    End Sub
End Class
