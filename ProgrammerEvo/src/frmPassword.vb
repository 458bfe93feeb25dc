' Lets the current operator set a new password: loading clears both boxes, and confirming saves
' the first entry only when it matches the second.
Option Strict Off
Option Explicit On
Imports UserCE64T
Friend Class frmPassword
    Inherits System.Windows.Forms.Form
    Private COp As COperatore

    Private Sub cmdOperatore_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOperatore.Click
        ' Index 0 confirms and saves, index 1 closes without saving.
        Dim Index As Short = cmdOperatore.GetIndex(eventSender)

        Select Case Index
            Case 0
                ' A mismatch shows a warning and clears both boxes for retyping.
                If txtPwd(0).Text = txtPwd(1).Text Then
                    COp.Nome = OperatoreCorrente.Nome
                    COp.Password = txtPwd(0).Text
                    COp.Salva()
                    Me.Close()
                Else
                    MsgBox(GetLocaleString(IDLingua, "str" & 1887), 48, GetLocaleString(IDLingua, "str" & 1820))
                    txtPwd(0).Text = ""
                    txtPwd(1).Text = ""
                    txtPwd(0).Focus()
                End If
            Case 1 'Chiudi
                Me.Close()
        End Select
    End Sub

    Private Sub Form_Initialize_Renamed()

    End Sub

    Private Sub frmPassword_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        AggiornaStringhe(Me)
        txtPwd(0).Text = ""
        txtPwd(1).Text = ""

        ' COp is set only here, and the confirm branch writes and saves through it.
        COp = OperatoreCorrente
    End Sub
End Class
