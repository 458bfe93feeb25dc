' A form that edits the report option flags in OpzioniReport, a 16-bit mask where each chkRptOpt
' checkbox stands for one bit. Load and the command buttons call InitRptOptions to set the
' checkboxes from the mask, with First set to True around that call so the CheckStateChanged
' handler ignores those changes. Changes the user makes then set or clear the matching bit.
Option Strict Off
Option Explicit On
Friend Class frmSetReport
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' While True, checkbox change events are ignored, so redrawing from the mask cannot write back
    ''' into it.
    ''' </summary>
    Private First As Boolean
    Dim PMask As UShort
    Private Sub chkRptOpt_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkRptOpt.CheckStateChanged
        Dim Index As Short = chkRptOpt.GetIndex(eventSender)
        If First = True Then
            Exit Sub
        End If
        ' The last option is mapped to bit 32768; any other option uses bit 2^Index, so Index 3
        ' gives the mask 8.
        If Index = Costanti.NMAX_REPORT - 1 Then
            PMask = 32768
        Else
            PMask = CUShort(2 ^ Index)
        End If
        If chkRptOpt(Index).CheckState = CheckState.Checked Then
            OpzioniReport = OpzioniReport Or PMask
        Else
            OpzioniReport = OpzioniReport And Not PMask
        End If
    End Sub
    Private Sub cmdRptOpt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRptOpt.Click
        Dim Index As Short = cmdRptOpt.GetIndex(eventSender)
        ' Index 0 closes the form without refreshing. Index 1 clears every bit. Index 2 sets all
        ' bits for level 0 operators and a fixed subset for other operators.
        Select Case Index
            Case 0
                Me.Close()
                Exit Sub
            Case 1
                OpzioniReport = 0
            Case 2
                If OperatoreCorrente.Livello = 0 Then
                    OpzioniReport = 65535
                Else
                    OpzioniReport = 42016
                End If

        End Select
        ' This redraws the checkboxes from the new mask without triggering write-back.
        First = True
        InitRptOptions()
        First = False
    End Sub

    Private Sub Form_Initialize_Renamed()
    End Sub


    Private Sub frmSetReport_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load


        First = True
        AggiornaStringhe(Me)
        InitRptOptions()
        First = False

    End Sub


    Private Sub frmSetReport_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
        ' The frame is kept filling the whole client area.
        fraRptOpt.SetBounds(0, 0, Me.ClientRectangle.Width, Me.ClientRectangle.Height)
    End Sub

    Sub InitRptOptions()
        Dim i As Short
        ' For DEFENDER, items 7, 12 and 13 are only hidden. Their bits are still read and set.
        If Pelromex.Utils.GetFamigliaCentrale(fMainForm.Modello) = Pelromex.Utils.PanelFamily.DEFENDER Then
            chkRptOpt.Item(7).Visible = False
            chkRptOpt.Item(12).Visible = False
            chkRptOpt.Item(13).Visible = False
            chkRptOpt.Item(11).Text = GetLocaleString(IDLingua, "str" & CStr(1767))
        End If
        For i = 0 To Costanti.NMAX_REPORT - 1
            If OperatoreCorrente.Livello = 0 Then
                chkRptOpt(i).Enabled = True
            Else
                ' The box is unchecked first, but the bit test below checks it again if its mask
                ' bit is set.
                chkRptOpt(i).CheckState = System.Windows.Forms.CheckState.Unchecked
                Select Case i
                    Case 5, 10, 13, 15
                        chkRptOpt(i).Enabled = True
                    Case Else
                        chkRptOpt(i).Enabled = False
                End Select
            End If
            If i = Costanti.NMAX_REPORT - 1 Then
                PMask = 32768
            Else
                PMask = CUShort(2 ^ i)
            End If
            ' A box is checked only when its bit is present in OpzioniReport.
            If (OpzioniReport And PMask) = PMask Then
                chkRptOpt(i).CheckState = System.Windows.Forms.CheckState.Checked
            Else
                chkRptOpt(i).CheckState = System.Windows.Forms.CheckState.Unchecked
            End If
        Next i
    End Sub


End Class
