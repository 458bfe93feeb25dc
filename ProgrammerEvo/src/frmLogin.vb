' Login dialog where the operator types a numeric session code on an on-screen keypad or the
' keyboard, and picks an interface type from a list that depends on the current operator level.
' Confirming with the OK button or Enter writes the code, user type and interface type into
' fmainform. In a few cases that step also passes the code to fmainform.mIpEndPoint and re-enables
' the main menus. Load saves fmainform's current session values. The flags closeByOk and
' CloseWithValidCodes are set before Close so FormClosing can choose between aborting, keeping the
' new values or restoring the saved ones. Riconnessione must be set before the form loads, because
' Load reads it to lock code entry.
Option Strict Off
Option Explicit On
Imports System.Globalization.CultureInfo
Imports UserCE64T
Friend Class frmLogin
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Set True together with closeByOk by both confirm paths; FormClosing restores the saved
    ''' session values only while this is False.
    ''' </summary>
    Private CloseWithValidCodes As Boolean = False
    Private I As Short
    ''' <summary>
    ''' Marks a close requested by confirm; Escape or the window's close box leave it False, so
    ''' FormClosing takes the abort branch.
    ''' </summary>
    Private closeByOk As Boolean = False
    Private TipoInterfaccia As Short
    Private TipoSessione As Short
    ''' <summary>
    ''' Snapshot of fmainform.CodiceUtenteSessione taken at Load, written back by FormClosing when
    ''' the dialog closes without valid codes.
    ''' </summary>
    Private CodiceSessione As String
    ''' <summary>
    ''' When True, InitPulsanti disables the digit buttons and text box, and confirm updates only
    ''' the interface type, leaving code and user type untouched.
    ''' </summary>
    Public Riconnessione As Boolean
    Private Sub cmbTipoInterfaccia_SelectedIndexChanged(eventSender As Object, eventArgs As EventArgs) Handles cmbTipoInterfaccia.SelectedIndexChanged
        ' Writes straight to fmainform on every selection change, including the programmatic one
        ' made in Load, so fmainform reflects the list before the dialog closes.
        fmainform.TipoInterfacciaSessione = Strings.Left(cmbTipoInterfaccia.Text, 1)
    End Sub
    Private Sub cmbTipoUSer_SelectedIndexChanged(eventSender As Object, eventArgs As EventArgs) Handles cmbTipoUSer.SelectedIndexChanged
        fmainform.TipoUtenteSessione = Strings.Left(cmbTipoUSer.Text, 1)
    End Sub
    Private Sub Form_Initialize_Renamed()
    End Sub
    Private Sub frmLogin_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load
        'al Load della maschera aggiorno la caption delle risorse lingua
        AggiornaStringhe(Me)
        InitPulsanti()
        ' These three values are the state FormClosing puts back if the form closes for a reason
        ' other than the user's confirm or cancel.
        CodiceSessione = fmainform.CodiceUtenteSessione
        TipoSessione = OperatoreCorrente.Livello
        ' A level of 255 is treated as level 0, which also picks which interface types are offered
        ' and which user-type row is shown.
        TipoSessione = IIf(TipoSessione = 255, 0, TipoSessione)
        TipoInterfaccia = fmainform.TipoInterfacciaSessione
        Dim IndiceInterfaccia As Short = TipoInterfaccia

        CloseWithValidCodes = False
        '
        cmbTipoInterfaccia.Items.Clear()
        ' Each level gets a different list; level 4 and any unlisted level leave it empty, so the
        ' clamp below sets SelectedIndex to -1.
        Select Case TipoSessione
            Case 0
                If fmainform.frmChildren.Count = 0 Then
                    cmbTipoInterfaccia.Items.Add("0 - " & GetLocaleString(IDLingua, "str" & 1881))
                    cmbTipoInterfaccia.Items.Add("1 - " & GetLocaleString(IDLingua, "str" & 1832))
                Else
                    cmbTipoInterfaccia.Items.Add("0 - " & GetLocaleString(IDLingua, "str" & 1881))
                End If
            Case 1, 2
                cmbTipoInterfaccia.Items.Add("0 - " & GetLocaleString(IDLingua, "str" & 1881))
                cmbTipoInterfaccia.Items.Add("1 - " & GetLocaleString(IDLingua, "str" & 1832))
                cmbTipoInterfaccia.Items.Add("2 - " & GetLocaleString(IDLingua, "str" & 1882))
            Case 3
                cmbTipoInterfaccia.Items.Add("1 - " & GetLocaleString(IDLingua, "str" & 1832))
                cmbTipoInterfaccia.Items.Add("2 - " & GetLocaleString(IDLingua, "str" & 1882))
                ' For level 3 the list starts at code 1, so a stored code shifts down one slot;
                ' e.g. code 2 becomes index 1, which is "2 - ...".
                If IndiceInterfaccia <> 0 Then
                    IndiceInterfaccia = IndiceInterfaccia - 1
                End If
            Case 4
                'nulla per ora
        End Select

        ' An index past the end of the list built above selects its last item, e.g. "0" while
        ' child windows are open. Setting it raises SelectedIndexChanged, which writes the code
        ' back to fmainform.
        If IndiceInterfaccia >= cmbTipoInterfaccia.Items.Count Then IndiceInterfaccia = cmbTipoInterfaccia.Items.Count - 1
        cmbTipoInterfaccia.SelectedIndex = IndiceInterfaccia
        'l'operatore sceglie il tipo di sessione tra quelli ammessi
        cmbTipoInterfaccia.Enabled = True
        '
        cmbTipoUSer.Items.Clear()
        cmbTipoUSer.Items.Add("0 - " & GetLocaleString(IDLingua, "str" & 1305))
        cmbTipoUSer.Items.Add("1 - " & GetLocaleString(IDLingua, "str" & 1306))
        cmbTipoUSer.Items.Add("2 - " & GetLocaleString(IDLingua, "str" & 1307))
        cmbTipoUSer.Items.Add("3 - " & GetLocaleString(IDLingua, "str" & 1309) & " " & GetLocaleString(IDLingua, "str" & 1311))
        cmbTipoUSer.Items.Add("4 - " & GetLocaleString(IDLingua, "str" & 1309) & " " & GetLocaleString(IDLingua, "str" & 1312))
        ' The five user-type rows follow codes 0 to 4, so the level is used directly as the index.
        ' This also raises cmbTipoUSer's handler, which writes the code into fmainform.
        cmbTipoUSer.SelectedIndex = TipoSessione
        'solo lettura
        cmbTipoUSer.Enabled = False
        If Not String.IsNullOrEmpty(CodiceSessione) Then
            txtLogin.Text = CodiceSessione
        End If
    End Sub
    ''' <summary>
    ''' Me.Close() also arrives here as UserClosing, so the closeByOk flag, not the close reason,
    ''' separates confirm from Escape or the close box.
    ''' </summary>
    Private Sub frmLogin_FormClosing(eventSender As Object, eventArgs As FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        ' On abort, nothing restores fmainform, so any interface-type change already written by
        ' the combo handler stays.
        If UnloadMode = System.Windows.Forms.CloseReason.UserClosing And Not closeByOk Then
            CodiceOperatoreAttivo = False
            Me.DialogResult = DialogResult.Abort
            closeByOk = False
        Else
            ' Reached for confirm, where CloseWithValidCodes is always True, or for non-user close
            ' reasons, where the Load snapshot is restored.
            If CloseWithValidCodes = False Then
                fmainform.CodiceUtenteSessione = CodiceSessione
                fmainform.TipoUtenteSessione = TipoSessione
                fmainform.TipoInterfacciaSessione = TipoInterfaccia
                CodiceOperatoreAttivo = False
            End If
            eventArgs.Cancel = Cancel
            closeByOk = False
        End If
    End Sub
    ''' <summary>
    ''' Keypad control array: indexes 1 to 10 insert a digit (10 inserts "0"), 11 deletes, 12
    ''' confirms.
    ''' </summary>
    Private Sub ssCmdNumeri_ClickEvent(eventSender As Object, eventArgs As EventArgs) Handles ssCmdNumeri.Click
        Dim Index As Short = ssCmdNumeri.GetIndex(eventSender)
        Dim S As String
        Dim start, length As Short
        ' With an empty box this puts the caret at 0, so the insertion below starts from the
        ' beginning.
        If txtLogin.Text = "" Then txtLogin.SelectionStart = Len(txtLogin.Text)
        '***
        Select Case Index
            Case 1 To 10
                ' The digit replaces any selection: with "123", caret at 1 and one character
                ' selected, pressing 5 gives "1" & "5" & Mid("123", 3), which is "153".
                S = Strings.Left(txtLogin.Text, txtLogin.SelectionStart)
                If Index = 10 Then
                    S = S & CStr(0) & Mid(txtLogin.Text, txtLogin.SelectionStart + txtLogin.SelectionLength + 1)
                Else
                    S = S & CStr(Index) & Mid(txtLogin.Text, txtLogin.SelectionStart + txtLogin.SelectionLength + 1)
                End If
                txtLogin.Text = S
                'sposto il cursore alla fine della nuova stringa
                txtLogin.SelectionStart = Len(txtLogin.Text)
            Case 11
                If txtLogin.Text = "" Then Exit Sub
                ' With no selection it deletes the character before the caret: "153" with the
                ' caret at 3 gives start 2, length 1, so the result is "15".
                If txtLogin.SelectionLength = 0 Then
                    length = 1
                    start = txtLogin.SelectionStart - 1
                Else
                    start = txtLogin.SelectionStart
                    length = txtLogin.SelectionLength
                End If
                ' Caret at position 0 with nothing selected leaves nothing to delete.
                If start < 0 Then Exit Sub
                S = Strings.Left(txtLogin.Text, start)
                S = S & Mid(txtLogin.Text, start + length + 1)
                txtLogin.Text = S
                'il cursore dovrebbe essere tornato indietro
                txtLogin.SelectionStart = Len(txtLogin.Text)
            Case 12
                'sul pulsante OK dovrebbe essere atomaticamente controllato il codice del Superattivatore ed il Superattivatore Rimanage, solo in questi 2 casi dovrebbero essere aggiornate le info della Form chiamante
                If OperatoreCorrente.Livello = COperatore.CE64TLivelli.Superattivatore And Strings.Left(txtLogin.Text, 1) = "9" Then
                    ' During reconnection the code and user type stay as they were; only the
                    ' interface type is replaced.
                    If Not Riconnessione Then
                        CodiceOperatoreAttivo = True
                        fmainform.CodiceUtenteSessione = txtLogin.Text
                        fmainform.TipoUtenteSessione = Strings.Left(cmbTipoUSer.Text, 1)
                    End If
                    fmainform.TipoInterfacciaSessione = Strings.Left(cmbTipoInterfaccia.Text, 1)
                    CloseWithValidCodes = True
                    closeByOk = True
                    Me.Close()
                Else
                    If Not Riconnessione Then
                        CodiceOperatoreAttivo = True
                        fmainform.CodiceUtenteSessione = txtLogin.Text
                        fmainform.TipoUtenteSessione = Strings.Left(cmbTipoUSer.Text, 1)
                        ' Any exception from setting the endpoint's code is swallowed, so the
                        ' dialog still closes and the menus are re-enabled.
                        Try
                            If fmainform.standAloneMode = False Then
                                fmainform.mIpEndPoint.AuthenticationCode = txtLogin.Text
                            End If
                        Catch ex As Exception
                        End Try
                    End If
                    fmainform.TipoInterfacciaSessione = Strings.Left(cmbTipoInterfaccia.Text, 1)
                    CloseWithValidCodes = True
                    closeByOk = True
                    Me.Close()
                    ' Runs after Close returns; unlike the Superattivatore branch above, this one
                    ' re-enables the main menus.
                    fmainform.AbilitaMenu()
                    fmainform.SetAllMenu(True)
                End If
        End Select
    End Sub
    Private Sub InitPulsanti()
        For I = 1 To 10
            ssCmdNumeri.Item(I).Enabled = Not Riconnessione
        Next I
        txtLogin.Enabled = Not Riconnessione
    End Sub
    Private Sub txtLogin_KeyDown(sender As Object, e As KeyEventArgs) Handles txtLogin.KeyDown
        ' Duplicates the keypad OK branch; any change to one confirm path must be mirrored in the
        ' other. KeyData equals Keys.Enter only with no modifier held.
        If e.KeyData = Keys.Enter Then
            'stesso codice del click sul pulsante OK
            If OperatoreCorrente.Livello = COperatore.CE64TLivelli.Superattivatore And Strings.Left(txtLogin.Text, 1) = "9" Then
                If Not Riconnessione Then
                    CodiceOperatoreAttivo = True
                    fmainform.CodiceUtenteSessione = txtLogin.Text
                    fmainform.TipoUtenteSessione = Strings.Left(cmbTipoUSer.Text, 1)
                End If
                fmainform.TipoInterfacciaSessione = Strings.Left(cmbTipoInterfaccia.Text, 1)
                CloseWithValidCodes = True
                closeByOk = True
                Me.Close()
            Else
                If Not Riconnessione Then
                    CodiceOperatoreAttivo = True
                    fmainform.CodiceUtenteSessione = txtLogin.Text
                    fmainform.TipoUtenteSessione = Strings.Left(cmbTipoUSer.Text, 1)
                    Try
                        If fmainform.standAloneMode = False Then
                            fmainform.mIpEndPoint.AuthenticationCode = txtLogin.Text
                        End If
                    Catch ex As Exception
                    End Try
                End If
                fmainform.TipoInterfacciaSessione = Strings.Left(cmbTipoInterfaccia.Text, 1)
                CloseWithValidCodes = True
                closeByOk = True
                Me.Close()
                fmainform.AbilitaMenu()
                fmainform.SetAllMenu(True)
            End If
        End If
        ' closeByOk False sends FormClosing into the abort branch, yet the menus are re-enabled
        ' here as well.
        If e.KeyData = Keys.Escape Then
            closeByOk = False
            Me.Close()
            fmainform.AbilitaMenu()
            fmainform.SetAllMenu(True)
        End If
    End Sub
    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click

    End Sub
    Private Sub txtLogin_TextChanged(sender As Object, e As EventArgs) Handles txtLogin.TextChanged

    End Sub
End Class
