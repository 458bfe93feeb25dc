Imports Microsoft.VisualBasic.Compatibility

Partial Friend Class frmDocument
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Rebuilds the output-event tree (trvwEvUscita(0)) for the current panel. Each node key is two
	''' characters: an event code, then an item index. Lookups by key depend on every key being
	''' unique in the tree. trvwEvUscita(1) is only locked and released here; nothing is added to
	''' it.
	''' </summary>
	Public Sub InitTreeEventiUscita()
		Dim i As Integer
		Dim xL As CLinea
		Dim xNodo As System.Windows.Forms.TreeNode
		Dim xP As CPartizione
		Dim temp As Boolean
		Dim xret As Object
		Dim xU As CUtente
		
		' FoundOTP is set only by the scans over external modules further down, and it decides
		' whether the optional sensor leaves and the output group are added at all.
		Dim FoundOTP As Boolean = False
		
		' Both trees are locked against repainting during the rebuild. Every path must reach the
		' EndUpdate calls at Uscita.
		trvwEvUscita(0).BeginUpdate()
		trvwEvUscita(1).BeginUpdate()
		
		' With no current panel the jump skips the Clear as well, so old nodes stay visible.
		' Jumping to Uscita rather than exiting makes sure both EndUpdate calls still balance the
		' BeginUpdate calls above.
		If modCE64.CentraleCorrente Is Nothing Then
			GoTo Uscita
		End If
		
		
		' FamigliaCentrale is read once. The first Case catches every family except DEFENDER, so
		' the Case Else below is the DEFENDER-only path, and it is the only path that builds the
		' tree.
		Select Case fmainform.FamigliaCentrale
			' Any family other than DEFENDER falls through with nothing done. The tree is not even
			' cleared, so it keeps whatever nodes it held before.
			Case Is <> Pelromex.Utils.PanelFamily.DEFENDER
			
			' Clear runs before anything is added, so a rebuild never mixes old and new nodes.
			' After it, each group key is added once on any path, which the Find(...)(0) lookups
			' below rely on.
			Case Else
				'Keypad ON
				trvwEvUscita(0).Nodes.Clear()
				' Group nodes use long text keys, so they can never equal a two-character event
				' key. Each label is looked up by building a resource name from a number, so 1473
				' becomes "str1473", read for the language in modMain.IDLingua.
				xNodo = trvwEvUscita(0).Nodes.Add("EAU_CENTRALE", GetLocaleString(modMain.IDLingua, "str" & CStr(1473)))
				xNodo.Collapse()
				
				' Stato picks one of two event lists for every group below. When it is 1 the codes
				' stay under 128. Any other value takes the Else branch, where most codes are the
				' Stato = 1 code plus 128 and a few entries exist only there.
				If LclUscita.Stato = 1 Then
					' Find(...)(0) throws if the key is missing. Every parent key must be added
					' before its children are attached.
					trvwEvUscita(0).Nodes.Find("EAU_CENTRALE", True)(0).Nodes.Add(Chr(15) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1453)) & " (ON)")
					' A leaf that stands for one event, rather than one leaf per item, carries
					' Chr(0) as its index. In this group each ON code is its OFF code plus 13, so
					' 15 pairs with 2 here and 14 pairs with 1 further down.
					trvwEvUscita(0).Nodes.Find("EAU_CENTRALE", True)(0).Nodes.Add(Chr(2) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1453)) & " (OFF)")
					' Codes 16, 12 and 13 have no ON/OFF partner. They also have no +128
					' counterpart in the Else branch.
					trvwEvUscita(0).Nodes.Find("EAU_CENTRALE", True)(0).Nodes.Add(Chr(16) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1454)))
					trvwEvUscita(0).Nodes.Find("EAU_CENTRALE", True)(0).Nodes.Add(Chr(12) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1476)))
					trvwEvUscita(0).Nodes.Find("EAU_CENTRALE", True)(0).Nodes.Add(Chr(13) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1610)))
					' The key EAU_PARTIZIONI_INSERITE must exist once only. Find reads only the
					' first match, so a second node with this key would never get children.
					xNodo = trvwEvUscita(0).Nodes.Find("EAU_CENTRALE", True)(0).Nodes.Add("EAU_PARTIZIONI_INSERITE", GetLocaleString(modMain.IDLingua, "str" & CStr(1455)))
					xNodo.Collapse()
					' The outer loop walks partitions in collection order. The inner loop scans
					' the lines until one matches, so the work grows with partitions times lines.
					' Exit For below leaves only the inner loop, and the outer loop goes on to the
					' next partition.
					For	Each xP In modCE64.CentraleCorrente.Partizioni
						For	Each xL In modCE64.CentraleCorrente.Linee
							' A line that is not Definita is ignored even when its mask has the
							' partition's bit set.
							If xL.Definita Then
								' Partition n owns bit 2^(n - 1) of the line's Partizione mask.
								' Partition 3 tests bit value 4. A line with mask 6 belongs to
								' partitions 2 and 3.
								temp = (xL.Partizione And CLng((2 ^ (xP.Numero - 1)))) <> 0
								If temp Then
									' The index is zero-based, so partition 3 becomes Chr(30) &
									' Chr(2). Exit For stops at the first matching line, so each
									' partition appears once. Partitions with no defined line are
									' never listed.
									trvwEvUscita(0).Nodes.Find("EAU_PARTIZIONI_INSERITE", True)(0).Nodes.Add(Chr(30) & Chr(xP.Numero - 1), xP.IDChar & VB6.Format(xP.Numero, "00") & " - " & Trim(xP.Nome))
									Exit For
								End If
							End If
						Next xL
					Next xP
					' This extra entry uses index NMAX_PARTIZIONI_PROTOCOLLO, not Numero - 1. It
					' stays clear of the per-partition keys only while partition numbers do not
					' exceed that constant.
					trvwEvUscita(0).Nodes.Find("EAU_PARTIZIONI_INSERITE", True)(0).Nodes.Add(Chr(30) & Chr(NMAX_PARTIZIONI_PROTOCOLLO), GetLocaleString(modMain.IDLingua, "str" & CStr(1974)))
					
					' "(ON)" and "(OFF)" are appended as fixed text after the localized string.
					' Only the string number before them changes with the language.
					trvwEvUscita(0).Nodes.Find("EAU_CENTRALE", True)(0).Nodes.Add(Chr(14) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(3523)) & " (ON)")
					' This group keeps the +13 rule: 14 and 1 form a pair, as do 17 and 4 below.
					' The pairs are not added in code order (20/7 comes before 19/6). A new pair
					' needs unused ON and OFF codes in this list, and the same codes plus 128 in
					' the Else list.
					trvwEvUscita(0).Nodes.Find("EAU_CENTRALE", True)(0).Nodes.Add(Chr(1) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(3523)) & " (OFF)")
					trvwEvUscita(0).Nodes.Find("EAU_CENTRALE", True)(0).Nodes.Add(Chr(17) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1456)) & " (ON)")
					trvwEvUscita(0).Nodes.Find("EAU_CENTRALE", True)(0).Nodes.Add(Chr(4) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1456)) & " (OFF)")
					' Like the ON/OFF suffix, " 24h" is fixed text appended after string 1053 and
					' does not change with the language.
					trvwEvUscita(0).Nodes.Find("EAU_CENTRALE", True)(0).Nodes.Add(Chr(18) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1053)) & " 24h (ON)")
					trvwEvUscita(0).Nodes.Find("EAU_CENTRALE", True)(0).Nodes.Add(Chr(5) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1053)) & " 24h (OFF)")
					trvwEvUscita(0).Nodes.Find("EAU_CENTRALE", True)(0).Nodes.Add(Chr(20) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1565)) & " (ON)")
					trvwEvUscita(0).Nodes.Find("EAU_CENTRALE", True)(0).Nodes.Add(Chr(7) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1565)) & " (OFF)")
					trvwEvUscita(0).Nodes.Find("EAU_CENTRALE", True)(0).Nodes.Add(Chr(19) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1457)) & " (ON)")
					trvwEvUscita(0).Nodes.Find("EAU_CENTRALE", True)(0).Nodes.Add(Chr(6) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1457)) & " (OFF)")
					trvwEvUscita(0).Nodes.Find("EAU_CENTRALE", True)(0).Nodes.Add(Chr(21) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1567)) & " (ON)")
					trvwEvUscita(0).Nodes.Find("EAU_CENTRALE", True)(0).Nodes.Add(Chr(8) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1567)) & " (OFF)")
					trvwEvUscita(0).Nodes.Find("EAU_CENTRALE", True)(0).Nodes.Add(Chr(22) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1568)) & " (ON)")
					trvwEvUscita(0).Nodes.Find("EAU_CENTRALE", True)(0).Nodes.Add(Chr(9) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1568)) & " (OFF)")
					trvwEvUscita(0).Nodes.Find("EAU_CENTRALE", True)(0).Nodes.Add(Chr(23) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1458)) & " (ON)")
					trvwEvUscita(0).Nodes.Find("EAU_CENTRALE", True)(0).Nodes.Add(Chr(10) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1458)) & " (OFF)")
					trvwEvUscita(0).Nodes.Find("EAU_CENTRALE", True)(0).Nodes.Add(Chr(24) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1459)) & " (ON)")
					trvwEvUscita(0).Nodes.Find("EAU_CENTRALE", True)(0).Nodes.Add(Chr(11) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1459)) & " (OFF)")
				Else
					' With Stato not 1 there are two partition groups instead of one. Their leaves
					' use 158, which is 30 + 128, and 240, which has no counterpart in the Stato =
					' 1 list.
					xNodo = trvwEvUscita(0).Nodes.Find("EAU_CENTRALE", True)(0).Nodes.Add("EAU_PARTIZIONI_INSERITE", GetLocaleString(modMain.IDLingua, "str" & CStr(1455)))
					xNodo.Collapse()
					xNodo = trvwEvUscita(0).Nodes.Find("EAU_CENTRALE", True)(0).Nodes.Add("EAU_PARTIZIONI_DISINSERITE", GetLocaleString(modMain.IDLingua, "str" & CStr(1399)))
					xNodo.Collapse()
					
					' This is the same partition-to-line scan as above, so a partition appears in
					' these groups only when some defined line carries its bit.
					For	Each xP In modCE64.CentraleCorrente.Partizioni
						For	Each xL In modCE64.CentraleCorrente.Linee
							If xL.Definita Then
								temp = (xL.Partizione And CLng((2 ^ (xP.Numero - 1)))) <> 0
								If temp Then
									' Codes from 128 to 255 go through Chr, which maps them with
									' the system ANSI code page. Code that reads these keys back
									' must use Asc, not AscW, to recover the same number.
									trvwEvUscita(0).Nodes.Find("EAU_PARTIZIONI_INSERITE", True)(0).Nodes.Add(Chr(158) & Chr(xP.Numero - 1), xP.IDChar & VB6.Format(xP.Numero, "00") & " - " & Trim(xP.Nome))
									' Both leaves are added in the same pass, so the two groups
									' always list the same partitions. The label is IDChar, then
									' the number padded to two digits, then the trimmed name, so
									' partition 3 reads IDChar & "03 - " & Trim(Nome).
									trvwEvUscita(0).Nodes.Find("EAU_PARTIZIONI_DISINSERITE", True)(0).Nodes.Add(Chr(240) & Chr(xP.Numero - 1), xP.IDChar & VB6.Format(xP.Numero, "00") & " - " & Trim(xP.Nome))
									Exit For
								End If
							End If
						Next xL
					Next xP
					' Each group gets its own extra entry at index NMAX_PARTIZIONI_PROTOCOLLO,
					' with the same label in both groups.
					trvwEvUscita(0).Nodes.Find("EAU_PARTIZIONI_INSERITE", True)(0).Nodes.Add(Chr(158) & Chr(NMAX_PARTIZIONI_PROTOCOLLO), GetLocaleString(modMain.IDLingua, "str" & CStr(1974)))
					trvwEvUscita(0).Nodes.Find("EAU_PARTIZIONI_DISINSERITE", True)(0).Nodes.Add(Chr(240) & Chr(NMAX_PARTIZIONI_PROTOCOLLO), GetLocaleString(modMain.IDLingua, "str" & CStr(1974)))
					
					' In this branch each code equals its counterpart in the Stato = 1 branch plus
					' 128, for example 17 → 145 and 4 → 132. Keep the two lists in step when
					' adding or changing an event.
					trvwEvUscita(0).Nodes.Find("EAU_CENTRALE", True)(0).Nodes.Add(Chr(145) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1456)) & " (ON)")
					' Only the pairs from 17/4 to 24/11 have +128 counterparts. The pairs 14/1 and
					' 15/2 and the single codes 16, 12 and 13 of the Stato = 1 list have none
					' here. The ON-minus-OFF gap of 13 still holds: 145 - 132 = 13.
					trvwEvUscita(0).Nodes.Find("EAU_CENTRALE", True)(0).Nodes.Add(Chr(132) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1456)) & " (OFF)")
					trvwEvUscita(0).Nodes.Find("EAU_CENTRALE", True)(0).Nodes.Add(Chr(146) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1053)) & " 24h (ON)")
					trvwEvUscita(0).Nodes.Find("EAU_CENTRALE", True)(0).Nodes.Add(Chr(133) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1053)) & " 24h (OFF)")
					trvwEvUscita(0).Nodes.Find("EAU_CENTRALE", True)(0).Nodes.Add(Chr(148) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1565)) & " (ON)")
					trvwEvUscita(0).Nodes.Find("EAU_CENTRALE", True)(0).Nodes.Add(Chr(135) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1565)) & " (OFF)")
					trvwEvUscita(0).Nodes.Find("EAU_CENTRALE", True)(0).Nodes.Add(Chr(147) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1457)) & " (ON)")
					trvwEvUscita(0).Nodes.Find("EAU_CENTRALE", True)(0).Nodes.Add(Chr(134) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1457)) & " (OFF)")
					trvwEvUscita(0).Nodes.Find("EAU_CENTRALE", True)(0).Nodes.Add(Chr(149) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1567)) & " (ON)")
					trvwEvUscita(0).Nodes.Find("EAU_CENTRALE", True)(0).Nodes.Add(Chr(136) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1567)) & " (OFF)")
					trvwEvUscita(0).Nodes.Find("EAU_CENTRALE", True)(0).Nodes.Add(Chr(150) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1568)) & " (ON)")
					trvwEvUscita(0).Nodes.Find("EAU_CENTRALE", True)(0).Nodes.Add(Chr(137) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1568)) & " (OFF)")
					trvwEvUscita(0).Nodes.Find("EAU_CENTRALE", True)(0).Nodes.Add(Chr(151) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1458)) & " (ON)")
					trvwEvUscita(0).Nodes.Find("EAU_CENTRALE", True)(0).Nodes.Add(Chr(138) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1458)) & " (OFF)")
					trvwEvUscita(0).Nodes.Find("EAU_CENTRALE", True)(0).Nodes.Add(Chr(152) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1459)) & " (ON)")
					trvwEvUscita(0).Nodes.Find("EAU_CENTRALE", True)(0).Nodes.Add(Chr(139) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1459)) & " (OFF)")
					
					' These four codes exist only in the Else branch and carry no +128 offset. 27
					' and 25 form an ON/OFF pair with a gap of 2, not 13, so the pair rule above
					' does not apply to them.
					trvwEvUscita(0).Nodes.Find("EAU_CENTRALE", True)(0).Nodes.Add(Chr(27) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1475)) & " (ON)")
					trvwEvUscita(0).Nodes.Find("EAU_CENTRALE", True)(0).Nodes.Add(Chr(25) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1475)) & " (OFF)")
					trvwEvUscita(0).Nodes.Find("EAU_CENTRALE", True)(0).Nodes.Add(Chr(28) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(3485)))
					trvwEvUscita(0).Nodes.Find("EAU_CENTRALE", True)(0).Nodes.Add(Chr(26) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(3494)))
					
				End If
				
				
				' EAU_LINEE is added at the root in both branches, so the line groups below can
				' find it by key whichever value Stato has.
				xNodo = trvwEvUscita(0).Nodes.Add("EAU_LINEE", GetLocaleString(modMain.IDLingua, "str" & CStr(1847)))
				xNodo.Collapse()
				
				
				
				If LclUscita.Stato = 1 Then
					' The Stato = 1 list has groups that the Else list lacks: TEMPO_USCITA,
					' APERTE_ON and APERTE_OFF. It also has the flat entries 63, 61, 62 and 60,
					' which the Else list lacks.
					xNodo = trvwEvUscita(0).Nodes.Find("EAU_LINEE", True)(0).Nodes.Add("EAU_LINEE_TEMPO_USCITA", GetLocaleString(modMain.IDLingua, "str" & CStr(1460)))
					xNodo.Collapse()
					trvwEvUscita(0).Nodes.Find("EAU_LINEE_TEMPO_USCITA", True)(0).Nodes.Add(Chr(46) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1265)))
					' The loop walks line numbers 1 to NMAX_LINEE rather than the collection
					' itself, so leaves are added in number order whatever order Linee holds.
					For i = 1 To NMAX_LINEE
						
						' The line is fetched by key "L" plus a two-digit number, so i = 7 looks
						' up "L07". Numbers with no item, or lines not Definita, are skipped.
						xL = CType(modCE64.CentraleCorrente.Linee.Item("L" & VB6.Format(i, "00")), Global.ProgrammerEvo.CLinea)
						If Not xL Is Nothing Then
							If xL.Definita Then
								' The index comes from the line's own Numero, not from i, so
								' Numero 7 gives the key Chr(33) & Chr(6). The label follows the
								' partition pattern: IDChar, two-digit number, trimmed name.
								trvwEvUscita(0).Nodes.Find("EAU_LINEE_TEMPO_USCITA", True)(0).Nodes.Add(Chr(33) & Chr(xL.Numero - 1), xL.IDChar & VB6.Format(xL.Numero, "00") & " - " & Trim(xL.Nome))
							End If
						End If
						
					Next 
					' The ON and OFF groups for open lines differ by 26 in the group leaf (64 and
					' 38) but by 1 in the per-line code (32 and 31).
					xNodo = trvwEvUscita(0).Nodes.Find("EAU_LINEE", True)(0).Nodes.Add("EAU_LINEE_APERTE_ON", GetLocaleString(modMain.IDLingua, "str" & CStr(1606)) & " (ON)")
					xNodo.Collapse()
					trvwEvUscita(0).Nodes.Find("EAU_LINEE_APERTE_ON", True)(0).Nodes.Add(Chr(64) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1265)))
					For i = 1 To NMAX_LINEE
						xL = CType(modCE64.CentraleCorrente.Linee.Item("L" & VB6.Format(i, "00")), Global.ProgrammerEvo.CLinea)
						If Not xL Is Nothing Then
							If xL.Definita Then
								trvwEvUscita(0).Nodes.Find("EAU_LINEE_APERTE_ON", True)(0).Nodes.Add(Chr(32) & Chr(xL.Numero - 1), xL.IDChar & VB6.Format(xL.Numero, "00") & " - " & Trim(xL.Nome))
							End If
						End If
					Next 'i
					xNodo = trvwEvUscita(0).Nodes.Find("EAU_LINEE", True)(0).Nodes.Add("EAU_LINEE_APERTE_OFF", GetLocaleString(modMain.IDLingua, "str" & CStr(1606)) & " (OFF)")
					xNodo.Collapse()
					trvwEvUscita(0).Nodes.Find("EAU_LINEE_APERTE_OFF", True)(0).Nodes.Add(Chr(38) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1265)))
					For i = 1 To NMAX_LINEE
						xL = CType(modCE64.CentraleCorrente.Linee.Item("L" & VB6.Format(i, "00")), Global.ProgrammerEvo.CLinea)
						If Not xL Is Nothing Then
							If xL.Definita Then
								trvwEvUscita(0).Nodes.Find("EAU_LINEE_APERTE_OFF", True)(0).Nodes.Add(Chr(31) & Chr(xL.Numero - 1), xL.IDChar & VB6.Format(xL.Numero, "00") & " - " & Trim(xL.Nome))
							End If
						End If
					Next 'i
					' This flat leaf sits directly under EAU_LINEE, between the groups, and has no
					' per-line children.
					trvwEvUscita(0).Nodes.Find("EAU_LINEE", True)(0).Nodes.Add(Chr(63) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1461)))
					' Codes 47 and 36 here become 175 and 164 in the Else branch. The +128 rule
					' applies to both the group leaf and the per-line code.
					xNodo = trvwEvUscita(0).Nodes.Find("EAU_LINEE", True)(0).Nodes.Add("EAU_LINEE_TEMPO_INGRESSO", GetLocaleString(modMain.IDLingua, "str" & CStr(1462)))
					xNodo.Collapse()
					trvwEvUscita(0).Nodes.Find("EAU_LINEE_TEMPO_INGRESSO", True)(0).Nodes.Add(Chr(47) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1265)))
					For i = 1 To NMAX_LINEE
						xL = CType(modCE64.CentraleCorrente.Linee.Item("L" & VB6.Format(i, "00")), Global.ProgrammerEvo.CLinea)
						If Not xL Is Nothing Then
							If xL.Definita Then
								trvwEvUscita(0).Nodes.Find("EAU_LINEE_TEMPO_INGRESSO", True)(0).Nodes.Add(Chr(36) & Chr(xL.Numero - 1), xL.IDChar & VB6.Format(xL.Numero, "00") & " - " & Trim(xL.Nome))
							End If
						End If
					Next 'i
					' The alarm groups do not follow the gap of 26. Their group leaves are 72 and
					' 59, which are 13 apart, and their per-line codes are 35 and 34.
					xNodo = trvwEvUscita(0).Nodes.Find("EAU_LINEE", True)(0).Nodes.Add("EAU_LINEE_ALLARME_ON", GetLocaleString(modMain.IDLingua, "str" & CStr(1527)) & " (ON)")
					xNodo.Collapse()
					trvwEvUscita(0).Nodes.Find("EAU_LINEE_ALLARME_ON", True)(0).Nodes.Add(Chr(72) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1265)))
					For i = 1 To NMAX_LINEE
						xL = CType(modCE64.CentraleCorrente.Linee.Item("L" & VB6.Format(i, "00")), Global.ProgrammerEvo.CLinea)
						If Not xL Is Nothing Then
							If xL.Definita Then
								trvwEvUscita(0).Nodes.Find("EAU_LINEE_ALLARME_ON", True)(0).Nodes.Add(Chr(35) & Chr(xL.Numero - 1), xL.IDChar & VB6.Format(xL.Numero, "00") & " - " & Trim(xL.Nome))
							End If
						End If
					Next 'i
					xNodo = trvwEvUscita(0).Nodes.Find("EAU_LINEE", True)(0).Nodes.Add("EAU_LINEE_ALLARME_OFF", GetLocaleString(modMain.IDLingua, "str" & CStr(1527)) & " (OFF)")
					xNodo.Collapse()
					trvwEvUscita(0).Nodes.Find("EAU_LINEE_ALLARME_OFF", True)(0).Nodes.Add(Chr(59) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1265)))
					For i = 1 To NMAX_LINEE
						xL = CType(modCE64.CentraleCorrente.Linee.Item("L" & VB6.Format(i, "00")), Global.ProgrammerEvo.CLinea)
						If Not xL Is Nothing Then
							If xL.Definita Then
								trvwEvUscita(0).Nodes.Find("EAU_LINEE_ALLARME_OFF", True)(0).Nodes.Add(Chr(34) & Chr(xL.Numero - 1), xL.IDChar & VB6.Format(xL.Numero, "00") & " - " & Trim(xL.Nome))
							End If
						End If
					Next 'i
					' Flat ON/OFF pairs under EAU_LINEE differ by 26, from 66 and 40 here down to
					' 71 and 45 below.
					trvwEvUscita(0).Nodes.Find("EAU_LINEE", True)(0).Nodes.Add(Chr(66) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1463)) & " (ON)")
					trvwEvUscita(0).Nodes.Find("EAU_LINEE", True)(0).Nodes.Add(Chr(40) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1463)) & " (OFF)")
					xNodo = trvwEvUscita(0).Nodes.Find("EAU_LINEE", True)(0).Nodes.Add("EAU_LINEE_RITARDO_ALLARME", GetLocaleString(modMain.IDLingua, "str" & CStr(1464)))
					xNodo.Collapse()
					trvwEvUscita(0).Nodes.Find("EAU_LINEE_RITARDO_ALLARME", True)(0).Nodes.Add(Chr(58) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1265)))
					For i = 1 To NMAX_LINEE
						xL = CType(modCE64.CentraleCorrente.Linee.Item("L" & VB6.Format(i, "00")), Global.ProgrammerEvo.CLinea)
						If Not xL Is Nothing Then
							If xL.Definita Then
								trvwEvUscita(0).Nodes.Find("EAU_LINEE_RITARDO_ALLARME", True)(0).Nodes.Add(Chr(37) & Chr(xL.Numero - 1), xL.IDChar & VB6.Format(xL.Numero, "00") & " - " & Trim(xL.Nome))
							End If
						End If
					Next 'i
					' Code 65 stands alone between the pairs. In the Else branch it becomes 193.
					trvwEvUscita(0).Nodes.Find("EAU_LINEE", True)(0).Nodes.Add(Chr(65) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1465)))
					trvwEvUscita(0).Nodes.Find("EAU_LINEE", True)(0).Nodes.Add(Chr(67) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1564)) & " (ON)")
					trvwEvUscita(0).Nodes.Find("EAU_LINEE", True)(0).Nodes.Add(Chr(41) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1564)) & " (OFF)")
					trvwEvUscita(0).Nodes.Find("EAU_LINEE", True)(0).Nodes.Add(Chr(68) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1466)) & " (ON)")
					trvwEvUscita(0).Nodes.Find("EAU_LINEE", True)(0).Nodes.Add(Chr(42) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1466)) & " (OFF)")
					trvwEvUscita(0).Nodes.Find("EAU_LINEE", True)(0).Nodes.Add(Chr(69) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1496)) & " (ON)")
					trvwEvUscita(0).Nodes.Find("EAU_LINEE", True)(0).Nodes.Add(Chr(43) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1496)) & " (OFF)")
					trvwEvUscita(0).Nodes.Find("EAU_LINEE", True)(0).Nodes.Add(Chr(70) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1467)) & " (ON)")
					trvwEvUscita(0).Nodes.Find("EAU_LINEE", True)(0).Nodes.Add(Chr(44) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1467)) & " (OFF)")
					trvwEvUscita(0).Nodes.Find("EAU_LINEE", True)(0).Nodes.Add(Chr(71) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1468)) & " (ON)")
					trvwEvUscita(0).Nodes.Find("EAU_LINEE", True)(0).Nodes.Add(Chr(45) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1468)) & " (OFF)")
					' Codes 61, 62 and 60 have no ON/OFF partner and no +128 counterpart. The Else
					' list ends instead with 201, which has a different label.
					trvwEvUscita(0).Nodes.Find("EAU_LINEE", True)(0).Nodes.Add(Chr(61) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1469)))
					trvwEvUscita(0).Nodes.Find("EAU_LINEE", True)(0).Nodes.Add(Chr(62) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1470)))
					trvwEvUscita(0).Nodes.Find("EAU_LINEE", True)(0).Nodes.Add(Chr(60) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1471)))
					
					' FoundOTP is reused by three scans in this method. It is reset before each
					' one so an earlier result cannot carry over.
					FoundOTP = False
					
					' mod_WL is declared inside this If block, which is why the Else block can
					' declare the same name again.
					Dim mod_WL As CModuloEsterno = Nothing
					' An empty ModuliEsterni collection, or one with no Tipo = 2 module reporting
					' a sensor, leaves FoundOTP False and skips both sensor entries.
					For	Each mod_WL In CentraleCorrente.ModuliEsterni
						' A module with Tipo = 2 must be a CModuloWL. Otherwise the CType below
						' throws InvalidCastException.
						If mod_WL.Tipo = 2 Then
							' The scan stops at the first module with a sensor. One is enough to
							' add both sensor entries.
							If CType(mod_WL, CModuloWL).HasSensor() Then
								FoundOTP = True
								Exit For
							End If
						End If
					Next
					
					If FoundOTP Then
						' These two codes are the same in both branches and are not offset by 128.
						trvwEvUscita(0).Nodes.Find("EAU_LINEE", True)(0).Nodes.Add(Chr(48) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(9155)))
						trvwEvUscita(0).Nodes.Find("EAU_LINEE", True)(0).Nodes.Add(Chr(49) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(9156)))
					End If
				Else
					' The Else branch starts straight with TEMPO_INGRESSO. Every code below except
					' 201, 48 and 49 is a Stato = 1 code plus 128, for example 175 = 47 + 128.
					xNodo = trvwEvUscita(0).Nodes.Find("EAU_LINEE", True)(0).Nodes.Add("EAU_LINEE_TEMPO_INGRESSO", GetLocaleString(modMain.IDLingua, "str" & CStr(1462)))
					xNodo.Collapse()
					trvwEvUscita(0).Nodes.Find("EAU_LINEE_TEMPO_INGRESSO", True)(0).Nodes.Add(Chr(175) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1265)))
					For i = 1 To NMAX_LINEE
						xL = CType(modCE64.CentraleCorrente.Linee.Item("L" & VB6.Format(i, "00")), Global.ProgrammerEvo.CLinea)
						If Not xL Is Nothing Then
							If xL.Definita Then
								trvwEvUscita(0).Nodes.Find("EAU_LINEE_TEMPO_INGRESSO", True)(0).Nodes.Add(Chr(164) & Chr(xL.Numero - 1), xL.IDChar & VB6.Format(xL.Numero, "00") & " - " & Trim(xL.Nome))
							End If
						End If
					Next 'i
					xNodo = trvwEvUscita(0).Nodes.Find("EAU_LINEE", True)(0).Nodes.Add("EAU_LINEE_ALLARME_ON", GetLocaleString(modMain.IDLingua, "str" & CStr(1527)) & " (ON)")
					xNodo.Collapse()
					trvwEvUscita(0).Nodes.Find("EAU_LINEE_ALLARME_ON", True)(0).Nodes.Add(Chr(200) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1265)))
					For i = 1 To NMAX_LINEE
						xL = CType(modCE64.CentraleCorrente.Linee.Item("L" & VB6.Format(i, "00")), Global.ProgrammerEvo.CLinea)
						If Not xL Is Nothing Then
							If xL.Definita Then
								trvwEvUscita(0).Nodes.Find("EAU_LINEE_ALLARME_ON", True)(0).Nodes.Add(Chr(163) & Chr(xL.Numero - 1), xL.IDChar & VB6.Format(xL.Numero, "00") & " - " & Trim(xL.Nome))
							End If
						End If
					Next 'i
					xNodo = trvwEvUscita(0).Nodes.Find("EAU_LINEE", True)(0).Nodes.Add("EAU_LINEE_ALLARME_OFF", GetLocaleString(modMain.IDLingua, "str" & CStr(1527)) & " (OFF)")
					xNodo.Collapse()
					trvwEvUscita(0).Nodes.Find("EAU_LINEE_ALLARME_OFF", True)(0).Nodes.Add(Chr(187) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1265)))
					For i = 1 To NMAX_LINEE
						xL = CType(modCE64.CentraleCorrente.Linee.Item("L" & VB6.Format(i, "00")), Global.ProgrammerEvo.CLinea)
						If Not xL Is Nothing Then
							If xL.Definita Then
								trvwEvUscita(0).Nodes.Find("EAU_LINEE_ALLARME_OFF", True)(0).Nodes.Add(Chr(162) & Chr(xL.Numero - 1), xL.IDChar & VB6.Format(xL.Numero, "00") & " - " & Trim(xL.Nome))
							End If
						End If
					Next 'i
					trvwEvUscita(0).Nodes.Find("EAU_LINEE", True)(0).Nodes.Add(Chr(194) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1463)) & " (ON)")
					trvwEvUscita(0).Nodes.Find("EAU_LINEE", True)(0).Nodes.Add(Chr(168) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1463)) & " (OFF)")
					xNodo = trvwEvUscita(0).Nodes.Find("EAU_LINEE", True)(0).Nodes.Add("EAU_LINEE_RITARDO_ALLARME", GetLocaleString(modMain.IDLingua, "str" & CStr(1464)))
					xNodo.Collapse()
					trvwEvUscita(0).Nodes.Find("EAU_LINEE_RITARDO_ALLARME", True)(0).Nodes.Add(Chr(186) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1265)))
					For i = 1 To NMAX_LINEE
						xL = CType(modCE64.CentraleCorrente.Linee.Item("L" & VB6.Format(i, "00")), Global.ProgrammerEvo.CLinea)
						If Not xL Is Nothing Then
							If xL.Definita Then
								trvwEvUscita(0).Nodes.Find("EAU_LINEE_RITARDO_ALLARME", True)(0).Nodes.Add(Chr(165) & Chr(xL.Numero - 1), xL.IDChar & VB6.Format(xL.Numero, "00") & " - " & Trim(xL.Nome))
							End If
						End If
					Next 'i
					trvwEvUscita(0).Nodes.Find("EAU_LINEE", True)(0).Nodes.Add(Chr(193) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1465)))
					trvwEvUscita(0).Nodes.Find("EAU_LINEE", True)(0).Nodes.Add(Chr(195) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1564)) & " (ON)")
					trvwEvUscita(0).Nodes.Find("EAU_LINEE", True)(0).Nodes.Add(Chr(169) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1564)) & " (OFF)")
					trvwEvUscita(0).Nodes.Find("EAU_LINEE", True)(0).Nodes.Add(Chr(196) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1466)) & " (ON)")
					trvwEvUscita(0).Nodes.Find("EAU_LINEE", True)(0).Nodes.Add(Chr(170) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1466)) & " (OFF)")
					trvwEvUscita(0).Nodes.Find("EAU_LINEE", True)(0).Nodes.Add(Chr(197) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1496)) & " (ON)")
					trvwEvUscita(0).Nodes.Find("EAU_LINEE", True)(0).Nodes.Add(Chr(171) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1496)) & " (OFF)")
					trvwEvUscita(0).Nodes.Find("EAU_LINEE", True)(0).Nodes.Add(Chr(198) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1467)) & " (ON)")
					trvwEvUscita(0).Nodes.Find("EAU_LINEE", True)(0).Nodes.Add(Chr(172) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1467)) & " (OFF)")
					trvwEvUscita(0).Nodes.Find("EAU_LINEE", True)(0).Nodes.Add(Chr(199) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1468)) & " (ON)")
					trvwEvUscita(0).Nodes.Find("EAU_LINEE", True)(0).Nodes.Add(Chr(173) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1468)) & " (OFF)")
					' 201 matches no code 73 in the Stato = 1 list, and it takes string 1201
					' rather than any label used there.
					trvwEvUscita(0).Nodes.Find("EAU_LINEE", True)(0).Nodes.Add(Chr(201) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1201)))
					FoundOTP = False
					
					' This scan repeats the one in the Stato = 1 branch line for line, so a change
					' to one must be made to the other.
					Dim mod_WL As CModuloEsterno = Nothing
					For	Each mod_WL In CentraleCorrente.ModuliEsterni
						If mod_WL.Tipo = 2 Then
							If CType(mod_WL, CModuloWL).HasSensor() Then
								FoundOTP = True
								Exit For
							End If
						End If
					Next
					
					If FoundOTP Then
						trvwEvUscita(0).Nodes.Find("EAU_LINEE", True)(0).Nodes.Add(Chr(48) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(9155)))
						trvwEvUscita(0).Nodes.Find("EAU_LINEE", True)(0).Nodes.Add(Chr(49) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(9156)))
					End If
				End If
				
				
				'Ogni utente
				If LclUscita.Stato = 1 Then
					' EAU_UTENTI and its access group are built the same way in both branches;
					' only the leaf code differs.
					xNodo = trvwEvUscita(0).Nodes.Add("EAU_UTENTI", GetLocaleString(modMain.IDLingua, "str" & CStr(1474)))
					xNodo.Collapse()
					xNodo = trvwEvUscita(0).Nodes.Find("EAU_UTENTI", True)(0).Nodes.Add("EAU_UTENTE_ACCESSO", GetLocaleString(modMain.IDLingua, "str" & CStr(1478)))
					xNodo.Collapse()
					
					' Users are listed in collection order. Inactive users, and users numbered
					' above NMAX_UTENTI_PROTOCOLLO + 1, get no leaf.
					For	Each xU In modCE64.CentraleCorrente.Utenti
						' Only active users are listed. A user numbered up to
						' NMAX_UTENTI_PROTOCOLLO gets index Numero - 1.
						If xU.Numero <= NMAX_UTENTI_PROTOCOLLO And xU.Attivo Then
							' The code character "'" is Chr(39). The other branch uses 167, which
							' is 39 + 128.
							trvwEvUscita(0).Nodes.Find("EAU_UTENTE_ACCESSO", True)(0).Nodes.Add("'" & Chr(xU.Numero - 1), xU.Nome)
						ElseIf xU.Numero = NMAX_UTENTI_PROTOCOLLO + 1 And xU.Attivo Then 
							' For Numero = NMAX_UTENTI_PROTOCOLLO + 1 the index
							' Chr(NMAX_UTENTI_PROTOCOLLO) equals Numero - 1, so both arms follow
							' the same key rule. Unlike lines and partitions, the label is the
							' bare Nome, with no prefix, number or Trim.
							trvwEvUscita(0).Nodes.Find("EAU_UTENTE_ACCESSO", True)(0).Nodes.Add("'" & Chr(NMAX_UTENTI_PROTOCOLLO), xU.Nome)
						End If
					Next xU
				Else
					xNodo = trvwEvUscita(0).Nodes.Add("EAU_UTENTI", GetLocaleString(modMain.IDLingua, "str" & CStr(1474)))
					xNodo.Collapse()
					xNodo = trvwEvUscita(0).Nodes.Find("EAU_UTENTI", True)(0).Nodes.Add("EAU_UTENTE_ACCESSO", GetLocaleString(modMain.IDLingua, "str" & CStr(1478)))
					xNodo.Collapse()
					For	Each xU In modCE64.CentraleCorrente.Utenti
						If xU.Numero <= NMAX_UTENTI_PROTOCOLLO And xU.Attivo Then
							' 167 is 39 + 128, the offset form of the "'" code used in the Stato =
							' 1 list.
							trvwEvUscita(0).Nodes.Find("EAU_UTENTE_ACCESSO", True)(0).Nodes.Add(Chr(167) & Chr(xU.Numero - 1), xU.Nome)
						ElseIf xU.Numero = NMAX_UTENTI_PROTOCOLLO + 1 And xU.Attivo Then 
							trvwEvUscita(0).Nodes.Find("EAU_UTENTE_ACCESSO", True)(0).Nodes.Add(Chr(167) & Chr(NMAX_UTENTI_PROTOCOLLO), xU.Nome)
						End If
					Next xU
					' This entry exists only when Stato is not 1 and uses an un-offset code.
					trvwEvUscita(0).Nodes.Find("EAU_UTENTI", True)(0).Nodes.Add(Chr(29) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(1477)))
				End If
				
				FoundOTP = False
				
				' mod_Out is declared outside both If blocks, after the two mod_WL declarations
				' have gone out of scope.
				Dim mod_Out As CModuloEsterno = Nothing
				' The output group depends only on whether some wireless module has outputs. It is
				' added whatever the value of Stato.
				For	Each mod_Out In CentraleCorrente.ModuliEsterni
					' This scan has the same shape as the sensor scans but asks HasOutput. A panel
					' can therefore show the sensor entries, the output group, both or neither.
					If mod_Out.Tipo = 2 Then
						If CType(mod_Out, CModuloWL).HasOutput() Then
							FoundOTP = True
							Exit For
						End If
					End If
				Next
				
				If FoundOTP Then
					'Programmazione delle uscite wireless
					xNodo = trvwEvUscita(0).Nodes.Add("EAU_USCITE", GetLocaleString(modMain.IDLingua, "str" & CStr(9157)))
					xNodo.Collapse()
					' These four codes are the same whichever value Stato has.
					trvwEvUscita(0).Nodes.Find("EAU_USCITE", True)(0).Nodes.Add(Chr(53) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(9158)))
					trvwEvUscita(0).Nodes.Find("EAU_USCITE", True)(0).Nodes.Add(Chr(52) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(9159)))
					trvwEvUscita(0).Nodes.Find("EAU_USCITE", True)(0).Nodes.Add(Chr(50) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(9182)))
					trvwEvUscita(0).Nodes.Find("EAU_USCITE", True)(0).Nodes.Add(Chr(51) & Chr(0), GetLocaleString(modMain.IDLingua, "str" & CStr(9183)))
				End If
				
				
		End Select
		
' Every path, including the early jump, ends here so that the update locks are released.
Uscita: 
		trvwEvUscita(0).EndUpdate()
		trvwEvUscita(1).EndUpdate()
	End Sub
End Class
