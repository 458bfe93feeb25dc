' Manages operator accounts in a tree whose root nodes are access levels and whose child nodes are
' the operators kept in application settings. On load, InitTree builds the tree once, then
' ExpandTree opens the roots and selects the first one. CurrNode holds the selected node;
' ExpandTree and the node-click handler set it, and every button in CmdOp_Click acts on it. An
' operator's level is read back from the last character of its root's key, so that key must end in
' a single digit. Only levels whose number is not below the current operator's level are shown or
' can be managed.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility.VB6.Support
Friend Class frmOperatori
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Scratch object reused to read, save and delete one operator at a time.
	''' </summary>
	Private COp As New UserCE64T.COperatore
	Private CurrNode As System.Windows.Forms.TreeNode
	''' <summary>
	''' Count of operators read at load plus those added since. It supplies the OP key of each new
	''' node and is never lowered on delete, so later keys stay distinct.
	''' </summary>
	Private NumOP As Short
	
	Public Sub InitTree()
		
		Dim tmpNode As System.Windows.Forms.TreeNode
		Dim i As UserCE64T.COperatore.CE64TLivelli
		Dim Tmp As String
		Dim argKey As String
		Tmp = ""
		' Root keys are LVL followed by the level number, for example LVL2, which the handlers
		' later parse with Right(..., 1).
		For i = UserCE64T.COperatore.CE64TLivelli.CE64T_OPLVL_SEGR To UserCE64T.COperatore.CE64TLivelli.CE64T_OPLVL_TECN
			Select Case i
				Case UserCE64T.COperatore.CE64TLivelli.CE64T_OPLVL_SEGR
					argKey = "str" & 1305
                    Tmp = GetLocaleString(IDLingua, argKey)
				Case UserCE64T.COperatore.CE64TLivelli.CE64T_OPLVL_CSTM
					argKey = "str" & 1306
                    Tmp = GetLocaleString(IDLingua, argKey)
				Case UserCE64T.COperatore.CE64TLivelli.CE64T_OPLVL_UTNT
					argKey = "str" & 1307
                    Tmp = GetLocaleString(IDLingua, argKey)
				Case UserCE64T.COperatore.CE64TLivelli.CE64T_OPLVL_TECN
					argKey = "str" & 1309
                    Tmp = GetLocaleString(IDLingua, argKey) & " " & _
                          GetLocaleString(IDLingua, "str" & 1311)
			End Select 
			' Levels numbered below the current operator's are skipped, and the check at the
			' operator loop hides their operators as well.
			If i >= OperatoreCorrente.Livello Then
				tmpNode = treeOperatore.Nodes.Add("LVL" & CStr(i), Tmp)
			End If 
		Next i
		
		Dim CurrOP As Object
		Dim j As Byte
		' GetAllSettings gives a two-dimensional array of key/value pairs. Column 1 holds the
		' operator name, and the upper bound plus one gives NumOP.
		CurrOP = GetAllSettings(OperatoreCorrente.NomeApp, "Elenco")
		NumOP = UBound(CurrOP) + 1
		For j = 0 To NumOP - 1
			
			With COp
				.Nome = CurrOP(j, 1)
				.Password = GetSetting(.NomeApp, .Nome, "Password")
				.Livello = CShort(GetSetting(.NomeApp, .Nome, "Livello"))
				.Opzioni = CByte(GetSetting(.NomeApp, .Nome, "Opzioni"))
				If .Livello >= OperatoreCorrente.Livello Then
                    tmpNode = FindNode((treeOperatore.Nodes), "LVL" & CStr(.Livello), True)
					' Operator keys are OP1, OP2 and so on, taken from the settings index plus
					' one.
					CurrNode = tmpNode.Nodes.Add("OP" & CStr(j + 1), .Nome)
					tmpNode = Nothing
				End If
			End With
			
		Next j
	End Sub
	
	''' <summary>
	''' Expands each root, using CurrNode as the loop variable, then selects the first root and
	''' points CurrNode at it so the buttons have a node to act on.
	''' </summary>
	Private Sub ExpandTree()
		For	Each CurrNode In treeOperatore.Nodes
			CurrNode.Expand()
		Next 
		treeOperatore.SelectedNode = treeOperatore.Nodes(0)
		CurrNode = treeOperatore.SelectedNode
	End Sub
	
	
	Private Sub CmdOp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOp.Click
		Dim index As Short = CmdOp.GetIndex(eventSender)
		
		Dim tmpNode As System.Windows.Forms.TreeNode
        Dim Livello As Short
        Dim argKey As String
		Select Case index
			Case 0 'Chiudi
				Me.Close()
			Case 1 'Aggiungi Operatore
                ' If an operator is selected, the new one goes under that operator's level root;
                ' if a root is selected, it goes under the root itself.
                tmpNode = CurrNode.Parent
                If tmpNode Is Nothing Then
                    tmpNode = CurrNode
                Else
                    tmpNode = CurrNode.Parent
                End If
				' The last character of the root key gives the level, so LVL2 gives 2.
				Livello = Strings.Right(tmpNode.Name, 1)
				If OperatoreCorrente.Livello <= Livello Then
                    argKey = "str" & 1871
                    COp.Nome = UCase(InputBox(GetLocaleString(IDLingua, argKey)))
					If COp.Nome <> "" Then
						'È stato scritto un nuovo operatore OK quindi vediamo se esiste
                        Do While COp.Esiste
                            argKey = "str" & 1872
                            MsgBox(GetLocaleString(IDLingua, argKey), MsgBoxStyle.Exclamation, Me.Text)
                            argKey = "str" & 1871
							COp.Nome = UCase(InputBox(GetLocaleString(IDLingua, argKey)))

                            If COp.Nome = "" Then Exit Sub
						Loop 
						
						COp.Password = ""
						COp.Livello = CShort(Livello)
						' Default options by level: level 0 gives 0, level 1 gives 9, and any
						' other level gives 1.
						COp.Opzioni = CByte(IIf(Livello = 0, 0, IIf(Livello = 1, 9, 1)))
						
						COp.Salva()
						
						' Incrementing first puts the new key past every OP key already in the
						' tree.
						NumOP = NumOP + 1
						CurrNode = tmpNode.Nodes.Add("OP" & CStr(NumOP), COp.Nome)
					End If 
				Else
                    argKey = "str" & 1874
                    MsgBox(GetLocaleString(IDLingua, argKey), MsgBoxStyle.Exclamation, Me.Text)
				End If 
			Case 2 'Elimina Operatore
                ' Roots are levels, not operators, so they cannot be deleted, and the check below
                ' also stops an operator from deleting itself.
                tmpNode = CurrNode.Parent
                If tmpNode Is Nothing Then
                    argKey = "str" & 1875
                    MsgBox(GetLocaleString(IDLingua, argKey), MsgBoxStyle.Exclamation, Me.Text)
                    Exit Sub
                End If
                Livello = Strings.Right(tmpNode.Name, 1)
                If OperatoreCorrente.Nome = CurrNode.Text Then
                    argKey = "str" & 1876
                    MsgBox(GetLocaleString(IDLingua, argKey), MsgBoxStyle.Exclamation, Me.Text)
                    Exit Sub
                End If
                If OperatoreCorrente.Livello <= Livello Then
                    COp.Nome = CurrNode.Text
                    ' The settings entry is removed before the node, and only if it still exists.
                    If COp.Esiste() Then
                        COp.Elimina()
                        CurrNode.Remove()
                    End If
                Else
                    argKey = "str" & 1874
                    MsgBox(GetLocaleString(IDLingua, argKey), MsgBoxStyle.Exclamation, Me.Text)
                End If
            Case 3 'Proprietà
                tmpNode = CurrNode.Parent
                If tmpNode Is Nothing Then
                    argKey = "str" & 1877
                    MsgBox(GetLocaleString(IDLingua, argKey) & ". " & _
                        GetLocaleString(IDLingua, "str" & 1879), MsgBoxStyle.Exclamation, Me.Text)
                    Exit Sub
                End If
                If OperatoreCorrente.Nome = CurrNode.Text Then
                    ShowForm(frmPassword, 1, Me)
                Else
                    argKey = "str" & 1878
                    MsgBox(GetLocaleString(IDLingua, argKey), MsgBoxStyle.Exclamation, Me.Text)
                    Exit Sub
                End If
            Case 4 'Proprietà
                tmpNode = CurrNode.Parent
                If tmpNode Is Nothing Then
                    argKey = "str" & 1877
                    MsgBox(GetLocaleString(IDLingua, argKey) & ". " & _
                        GetLocaleString(IDLingua, "str" & 1879), MsgBoxStyle.Exclamation, Me.Text)
					Exit Sub
                Else
                    ' Parameters can be edited for the operator's own node or for operators with a
                    ' strictly higher level number; an equal level is refused.
                    Livello = Strings.Right(tmpNode.Name, 1)
                    If OperatoreCorrente.Nome = CurrNode.Text Then
                        frmParOperatori.Nome = CurrNode.Text
                        ShowForm(frmParOperatori, 1, Me)
                    Else
                        If Livello > OperatoreCorrente.Livello Then
                            frmParOperatori.Nome = CurrNode.Text
                            ShowForm(frmParOperatori, 1, Me)
                        Else
                            argKey = "str" & 1886
                            MsgBox(GetLocaleString(IDLingua, argKey), MsgBoxStyle.Exclamation, Me.Text)
                            Exit Sub
                        End If
                    End If
                End If

        End Select
	End Sub
	
	
	
	
	Private Sub Form_Initialize_Renamed()
	End Sub
	
	
	Private Sub frmOperatori_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        AggiornaStringhe(Me)

		' The tree is built only when it is empty, so reloading with surviving nodes does not
		' duplicate them. ExpandTree then expects at least one root.
		If treeOperatore.Nodes.Count = 0 Then
			InitTree()
		End If 
		
		ExpandTree()
	End Sub
	
	
	''' <summary>
	''' Enables the buttons that suit the clicked node and stores it in CurrNode for CmdOp_Click. A
	''' root allows only Add; an operator allows Delete and Password, plus Parameters when its level
	''' is CE64T_OPLVL_UTNT or higher.
	''' </summary>
	Private Sub treeOperatore_NodeClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles treeOperatore.NodeMouseClick
		Dim Node As System.Windows.Forms.TreeNode = eventArgs.Node
        Dim Livello As UserCE64T.COperatore.CE64TLivelli
		
		If Node.Parent Is Nothing Then
            Livello = CShort(Strings.Right(Node.Name, 1))
            CmdOp(1).Enabled = True
            CmdOp(2).Enabled = False
            CmdOp(3).Enabled = False
            CmdOp(4).Enabled = False
        Else
            Livello = CShort(Strings.Right(Node.Parent.Name, 1))
            CmdOp(1).Enabled = False
            CmdOp(2).Enabled = True
            CmdOp(3).Enabled = True
            If Livello >= UserCE64T.COperatore.CE64TLivelli.CE64T_OPLVL_UTNT Then
                CmdOp(4).Enabled = True
            Else
                CmdOp(4).Enabled = False
            End If
		End If
		CurrNode = Node
	End Sub
End Class
