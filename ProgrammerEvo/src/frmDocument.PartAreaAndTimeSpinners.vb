' Handlers that move a partition-area node one step down or up among its siblings in the central
' tree view, and that copy spinner values into LclArea. After each move, the re-inserted node's
' children are rebuilt from CentraleCorrente: the assigned lines and the dependent areas whose
' partition bitmask includes the partition's bit. RiempiCampi then refreshes the fields.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class frmDocument
	Inherits System.Windows.Forms.Form
	
	
	Private Sub UpDownPartArea_DownClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles UpDownPartArea.DownClick
		
		Dim NodoArea, NodoPart As System.Windows.Forms.TreeNode
		Dim StrChiave As String
		Dim IntMascheraPart As Long
		Dim Linea As CLinea
		Dim Area As CArea
		Dim Partizione As CPartizione = Nothing
		
		
		' The tree key is the first three characters of the selected list entry, which is also the
		' key for the Partizioni lookup.
		StrChiave = Strings.Left(VB6.GetItemString(Me.lstPartArea, lstPartArea.SelectedIndex), 3)
		
		NodoArea = FindNode(Me.trvwCentrale.Nodes, StrChiave, True)
		
		If NodoArea Is Nothing Then
			GoTo EventExitSub
		End If
		
		NodoPart = NodoArea.NextNode
		
		If NodoPart Is Nothing Then
			GoTo EventExitSub
		End If
		
		' Insert creates a new node from the removed node's name, text and images only, so its
		' children are rebuilt below.
		NodoArea.Remove()
		' Sorting is switched off so that Insert places the node at the given index.
		Me.trvwCentrale.Sorted = False
		' Removing NodoArea shifts the next sibling's index down by one, so Index + 1 puts
		' NodoArea after it. For example, if the area is at 2 and the next sibling at 3, the
		' sibling moves to 2 and the area is inserted at 3.
		NodoArea = NodoPart.Parent.Nodes.Insert(NodoPart.Index + 1, NodoArea.Name, NodoArea.Text, NodoArea.ImageIndex, NodoArea.SelectedImageIndex)
		Me.trvwCentrale.Sorted = True
		
		If Not CentraleCorrente Is Nothing Then
			Partizione = CentraleCorrente.Partizioni.Item(StrChiave)
		End If
		
		If Not Partizione Is Nothing Then
			' Each partition has one bit. For example, Numero 3 gives 2^2 = 4, and a line or area
			' belongs to the partition when bit 4 is set in its mask.
			IntMascheraPart = 2 ^ (Partizione.Numero - 1)
			
			For Each Linea In CentraleCorrente.Linee
				If Linea.Assegnata Then
					If (Linea.Partizione And IntMascheraPart) = IntMascheraPart Then
						Call Linea.AggiungiNodo(Me.trvwCentrale, NodoArea)
					End If
				End If
			Next Linea
			
			For Each Area In CentraleCorrente.Aree
				If Area.Definita And Area.Dipendenza <> 0 Then
					If (Area.PartAreaCom And IntMascheraPart) = IntMascheraPart Then
						' For example, partition 3 with Area 1 and area number 5 gives the key
						' "A030105" and the text "A05: " followed by the area's name.
						NodoArea.Nodes.Add("A" & VB6.Format(Partizione.Numero, "00") & VB6.Format(Partizione.Area, "00") & VB6.Format(Area.Numero, "00"), "A" & VB6.Format(Area.Numero, "00") & ": " & Area.Nome, 26)
					End If
				End If
			Next Area
			
			Call RiempiCampi(Strings.Left(NodoCorrente.Name, 1), 11)
		End If
		
EventExitSub: 
		
	End Sub
	
	Private Sub UpDownPartArea_UpClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles UpDownPartArea.UpClick
		
		Dim NodoArea, NodoPart As System.Windows.Forms.TreeNode
		Dim StrChiave As String
		Dim IntMascheraPart As Long
		Dim Linea As CLinea
		Dim Area As CArea
		Dim Partizione As CPartizione = Nothing
		
		
		StrChiave = Strings.Left(VB6.GetItemString(Me.lstPartArea, lstPartArea.SelectedIndex), 3)
		
		NodoArea = FindNode(Me.trvwCentrale.Nodes, StrChiave, True)
		
		If NodoArea Is Nothing Then
			GoTo EventExitSub
		End If
		
		NodoPart = NodoArea.PrevNode
		
		If NodoPart Is Nothing Then
			GoTo EventExitSub
		End If
		
		NodoArea.Remove()
		Me.trvwCentrale.Sorted = False
		' The previous sibling's index is unaffected by the removal, so inserting at its index
		' puts NodoArea before it.
		NodoArea = NodoPart.Parent.Nodes.Insert(NodoPart.Index, NodoArea.Name, NodoArea.Text, NodoArea.ImageIndex, NodoArea.SelectedImageIndex)
		Me.trvwCentrale.Sorted = True
		
		If Not CentraleCorrente Is Nothing Then
			Partizione = CentraleCorrente.Partizioni.Item(StrChiave)
		End If
		
		If Not Partizione Is Nothing Then
			IntMascheraPart = 2 ^ (Partizione.Numero - 1)
			
			For Each Linea In CentraleCorrente.Linee
				If Linea.Assegnata Then
					If (Linea.Partizione And IntMascheraPart) = IntMascheraPart Then
						Call Linea.AggiungiNodo(Me.trvwCentrale, NodoArea)
					End If
				End If
			Next Linea
			
			For Each Area In CentraleCorrente.Aree
				If Area.Definita And Area.Dipendenza <> 0 Then
					If (Area.PartAreaCom And IntMascheraPart) = IntMascheraPart Then
						NodoArea.Nodes.Add("A" & VB6.Format(Partizione.Numero, "00") & VB6.Format(Partizione.Area, "00") & VB6.Format(Area.Numero, "00"), "A" & VB6.Format(Area.Numero, "00") & ": " & Area.Nome, 26)
					End If
				End If
			Next Area
			
			Call RiempiCampi(Strings.Left(NodoCorrente.Name, 1), 11)
		End If
		
EventExitSub: 
		
	End Sub
	
	Private Sub UpDownTempoAnd_Change(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpDownTempoAnd.ValueChanged
		' Convert.ToByte throws OverflowException for values outside 0 to 255.
		LclArea.TempoAndLinea = Convert.ToByte(UpDownTempoAnd.Value)
	End Sub
	
	Private Sub UpDownTSF_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles UpDownTSF.ValueChanged
		Dim Index As Short = UpDownTSF.GetIndex(CType(eventSender, System.Windows.Forms.NumericUpDown))
		
		' Index 0 sets TempoISF and index 1 sets TempoRSF, and any other index is ignored.
		Select Case Index
			Case 0
				LclArea.TempoISF = Convert.ToByte(UpDownTSF(Index).Value)
			Case 1
				LclArea.TempoRSF = Convert.ToByte(UpDownTSF(Index).Value)
		End Select
	End Sub
End Class
