' Builds a one-line, localized description of the event held in mEvento for the events form.
' StringaEvento first looks up the event's name, then branches on the event code and reads Codice,
' Partizione and Varie from mEvento. It turns them into numbered, named items such as lines,
' users, outputs, keypads or partitions, taken from the collections in CentraleXEventi. Most
' labels come from GetLocaleString with the current IDLingua, so the text follows the selected
' language, while a few words are literal. The method only reads shared form state and returns the
' joined text.
Imports Microsoft.VisualBasic.Compatibility

Imports ProgrammerEvo.Costanti
Imports ProgrammerEvo.CE64Address
Imports ProgrammerEvo.RepositoryBrowser
Imports ProgrammerEvo.ClsStrutture

Partial Friend Class frmEventi
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Returns the event name followed by a detail suffix; an event code with no branch yields just
	''' the name. mEvento, CentraleXEventi and IDLingua must already be set, because every branch
	''' reads them directly.
	''' </summary>
	Public Function StringaEvento() As String
		Dim NomeEv As String
		Dim Idx As Short
		Dim Stringa As String
		
		
		' Stringa must start empty because some branches (4/21/33, 18, 22) append to it rather
		' than assign it. Event codes with no branch then add nothing.
		Stringa = ""
		' The name key is "str" followed by 5000 plus the event code, so event 12 reads key
		' "str5012".
		NomeEv = GetLocaleString(IDLingua, "str" & CStr(5000 + mEvento.Evento))
		
		' Codice and Partizione are zero-based, so most branches add 1 both to the number shown
		' and to the index used in the CentraleXEventi collections.
		Select Case mEvento.Evento
			Case 1, 2, 3
				' A Codice at or past NMAX_LINEE is not indexed directly but shown as line
				' NMAX_LINEE+1. Every out-of-range value therefore collapses onto that single
				' entry. This branch starts with a plain space, unlike the " - " used by the other
				' line branches.
				If mEvento.Codice < NMAX_LINEE Then
					Stringa = " " & GetLocaleString(IDLingua, "str" & CStr(1053)) & " n. " & VB6.Format(mEvento.Codice + 1, "00") & " - " & CentraleXEventi.Linee(mEvento.Codice + 1).Nome
				Else
					Stringa = " " & GetLocaleString(IDLingua, "str" & CStr(1053)) & " n. " & VB6.Format(NMAX_LINEE + 1, "00") & " - " & CentraleXEventi.Linee(NMAX_LINEE + 1).Nome
				End If
			Case 4, 21, 33
				' Codice picks the kind of device and Partizione its number. The number is printed
				' as stored, but the collection lookup uses Partizione+1.
				Select Case mEvento.Codice
					Case 0
						' Codice 0 prints only the number, with no type label or name.
						Stringa = Stringa & " " & "n. " & VB6.Format(mEvento.Partizione, "00")
					Case 1
						Stringa = Stringa & " " & GetLocaleString(IDLingua, "str" & CStr(1072))
						Stringa = Stringa & " " & "n. " & VB6.Format(mEvento.Partizione, "00")
						Stringa = Stringa & " - " & CentraleXEventi.Tastiere(mEvento.Partizione + 1).Nome
					Case 2
						Stringa = Stringa & " " & GetLocaleString(IDLingua, "str" & CStr(1073))
						Stringa = Stringa & " " & "n. " & VB6.Format(mEvento.Partizione, "00")
						Stringa = Stringa & " - " & CentraleXEventi.Inseritori(mEvento.Partizione + 1).Nome
					Case 3
						Stringa = Stringa & " " & GetLocaleString(IDLingua, "str" & CStr(1058))
						Stringa = Stringa & " " & "n. " & VB6.Format(mEvento.Partizione, "00")
						Stringa = Stringa & " - " & CentraleXEventi.ModuliInput(mEvento.Partizione + 1).Nome
					Case 4
						Stringa = Stringa & " " & GetLocaleString(IDLingua, "str" & CStr(1065))
						Stringa = Stringa & " " & "n. " & VB6.Format(mEvento.Partizione, "00")
						Stringa = Stringa & " - " & CentraleXEventi.ModuliOutput(mEvento.Partizione + 1).Nome
					' VB Case blocks do not fall through, so Codice 5 to 9 add nothing here; only
					' Codice 10 adds the audio-module text.
					Case 5
					Case 6
					Case 7
					Case 8
					Case 9
					Case 10
						Stringa = Stringa & " " & GetLocaleString(IDLingua, "str" & CStr(1088))
						Stringa = Stringa & " " & "n. " & VB6.Format(mEvento.Partizione, "00")
						Stringa = Stringa & " - " & CentraleXEventi.ModuliAudio(mEvento.Partizione + 1).Nome
				End Select
			Case 6, 7, 8, 9
				' User numbers at or past NMAX_UTENTI_PROTOCOLLO are shifted by NMAX_UTENTI -
				' NMAX_UTENTI_PROTOCOLLO. For example, Codice equal to NMAX_UTENTI_PROTOCOLLO
				' becomes entry NMAX_UTENTI+1, which sits after the regular users. Lower codes map
				' to Codice+1.
				If mEvento.Codice >= NMAX_UTENTI_PROTOCOLLO Then
					Stringa = " - " & GetLocaleString(IDLingua, "str" & CStr(1289)) & " n. " & VB6.Format(mEvento.Codice + NMAX_UTENTI - NMAX_UTENTI_PROTOCOLLO + 1, "00") & " - " & CentraleXEventi.Utenti(mEvento.Codice + NMAX_UTENTI - NMAX_UTENTI_PROTOCOLLO + 1).Nome
				Else
					Stringa = " - " & GetLocaleString(IDLingua, "str" & CStr(1289)) & " n. " & VB6.Format(mEvento.Codice + 1, "00") & " - " & CentraleXEventi.Utenti(mEvento.Codice + 1).Nome
				End If
				' Partizione 0 adds no partition and values above NMAX_PARTIZIONI get the fixed
				' label 1974. Values in between index Partizioni directly, without the +1 used
				' elsewhere. Each path ends with label 8000 and a space, ready for the Varie word.
				If mEvento.Partizione = 0 Then
					Stringa = Stringa & " - " & GetLocaleString(IDLingua, "str" & CStr(8000)) & " "
				ElseIf mEvento.Partizione <= NMAX_PARTIZIONI Then
					Stringa = Stringa & " - Part. " & VB6.Format(mEvento.Partizione, "00")
					Stringa = Stringa & " - " & CentraleXEventi.Partizioni(mEvento.Partizione).Nome & " - " & GetLocaleString(IDLingua, "str" & CStr(8000)) & " "
				Else
					Stringa = Stringa & " - " & GetLocaleString(IDLingua, "str" & CStr(1974)) & " " & GetLocaleString(IDLingua, "str" & CStr(8000)) & " "
				End If
				' Varie picks a source word that closes the sentence; 5 and 6 are literal text.
				' Any value outside 0 to 7 leaves the string ending in a trailing space.
				Select Case mEvento.Varie
					Case 0
						Stringa = Stringa & GetLocaleString(IDLingua, "str" & CStr(1072))
					Case 1
						Stringa = Stringa & GetLocaleString(IDLingua, "str" & CStr(1053)) & " " & GetLocaleString(IDLingua, "str" & CStr(8061))
					Case 2
						Stringa = Stringa & GetLocaleString(IDLingua, "str" & CStr(8061))
					Case 3
						Stringa = Stringa & GetLocaleString(IDLingua, "str" & CStr(5027))
					Case 4
						Stringa = Stringa & GetLocaleString(IDLingua, "str" & CStr(8062))
					Case 5
						Stringa = Stringa & "Web"
					Case 6
						Stringa = Stringa & "DTMF"
					Case 7
						Stringa = Stringa & GetLocaleString(IDLingua, "str" & CStr(8063))
				End Select
			Case 12
				' The number shown is Partizione+1, and Codice+1 selects the Azioni entry.
				Stringa = " - " & GetLocaleString(IDLingua, "str" & CStr(1343)) & " n. " & VB6.Format(mEvento.Partizione + 1, "00")
				' IIf evaluates both GetLocaleString calls before choosing: Varie 0 picks label
				' 1255 and any other value picks 1254.
				Stringa = Stringa & " - " & CentraleXEventi.Azioni(mEvento.Codice + 1).Nome & " - " & IIf(mEvento.Varie = 0, GetLocaleString(IDLingua, "str" & CStr(1255)), GetLocaleString(IDLingua, "str" & CStr(1254)))
			Case 13
				If mEvento.Codice >= NMAX_UTENTI_PROTOCOLLO Then
					Stringa = " - " & GetLocaleString(IDLingua, "str" & CStr(1289)) & " n. " & VB6.Format(mEvento.Codice + NMAX_UTENTI - NMAX_UTENTI_PROTOCOLLO + 1, "00") & " - " & CentraleXEventi.Utenti(mEvento.Codice + NMAX_UTENTI - NMAX_UTENTI_PROTOCOLLO + 1).Nome
				Else
					Stringa = " - " & GetLocaleString(IDLingua, "str" & CStr(1289)) & " n. " & VB6.Format(mEvento.Codice + 1, "00") & " - " & CentraleXEventi.Utenti(mEvento.Codice + 1).Nome
				End If
			Case 14, 15
				' Uses the same NMAX_LINEE clamping as events 1 to 3 but with a " - " prefix.
				If mEvento.Codice < NMAX_LINEE Then
					Stringa = " - " & GetLocaleString(IDLingua, "str" & CStr(1053)) & " n. " & VB6.Format(mEvento.Codice + 1, "00") & " - " & CentraleXEventi.Linee(mEvento.Codice + 1).Nome
				Else
					Stringa = " - " & GetLocaleString(IDLingua, "str" & CStr(1053)) & " n. " & VB6.Format(NMAX_LINEE + 1, "00") & " - " & CentraleXEventi.Linee(NMAX_LINEE + 1).Nome
				End If
				' "Fine" and "Inizio" are literal words, not localized, chosen by whether
				' Partizione is zero.
				Stringa = Stringa & " - " & IIf(mEvento.Partizione = 0, "Fine", "Inizio")
			Case 16, 31, 32, 39, 40, 41, 42, 43
				' These event codes show only the line, clamped the same way, with nothing after
				' it.
				If mEvento.Codice < NMAX_LINEE Then
					Stringa = " - " & GetLocaleString(IDLingua, "str" & CStr(1053)) & " n. " & VB6.Format(mEvento.Codice + 1, "00") & " - " & CentraleXEventi.Linee(mEvento.Codice + 1).Nome
				Else
					Stringa = " - " & GetLocaleString(IDLingua, "str" & CStr(1053)) & " n. " & VB6.Format(NMAX_LINEE + 1, "00") & " - " & CentraleXEventi.Linee(NMAX_LINEE + 1).Nome
				End If
			Case 17, 34
				' Events 17 and 34 share the start/end and Varie tail. The subject differs: 17
				' shows an output by Codice+1, while 34 shows a user with the shifted numbering.
				If mEvento.Evento = 17 Then
					Stringa = " - " & GetLocaleString(IDLingua, "str" & CStr(1160)) & " n. " & VB6.Format(mEvento.Codice + 1, "00") & " - " & CentraleXEventi.Uscite(mEvento.Codice + 1).Nome
				Else
					If mEvento.Codice >= NMAX_UTENTI_PROTOCOLLO Then
						Stringa = " - " & GetLocaleString(IDLingua, "str" & CStr(1289)) & " n. " & VB6.Format(mEvento.Codice + NMAX_UTENTI - NMAX_UTENTI_PROTOCOLLO + 1, "00") & " - " & CentraleXEventi.Utenti(mEvento.Codice + NMAX_UTENTI - NMAX_UTENTI_PROTOCOLLO + 1).Nome
					Else
						Stringa = " - " & GetLocaleString(IDLingua, "str" & CStr(1289)) & " n. " & VB6.Format(mEvento.Codice + 1, "00") & " - " & CentraleXEventi.Utenti(mEvento.Codice + 1).Nome
					End If
				End If
				' Here too "Fine" and "Inizio" are literal words chosen by whether Partizione is
				' zero, followed by label 8000.
				If mEvento.Partizione = 0 Then
					Stringa = Stringa & " - Fine " & GetLocaleString(IDLingua, "str" & CStr(8000)) & " "
				Else
					Stringa = Stringa & " - Inizio " & GetLocaleString(IDLingua, "str" & CStr(8000)) & " "
				End If
				Select Case mEvento.Varie
					Case 0
						Stringa = Stringa & GetLocaleString(IDLingua, "str" & CStr(1072))
					Case 1
						Stringa = Stringa & GetLocaleString(IDLingua, "str" & CStr(1053)) & " " & GetLocaleString(IDLingua, "str" & CStr(8061))
					Case 2
						Stringa = Stringa & GetLocaleString(IDLingua, "str" & CStr(8061))
					Case 3
						Stringa = Stringa & GetLocaleString(IDLingua, "str" & CStr(5027))
					Case 4
						Stringa = Stringa & GetLocaleString(IDLingua, "str" & CStr(8062))
					Case 5
						Stringa = Stringa & "Web"
					Case 6
						Stringa = Stringa & "DTMF"
					Case 7
						Stringa = Stringa & GetLocaleString(IDLingua, "str" & CStr(8063))
				End Select
			Case 18
				' Stringa is still empty here, so the result starts with " - ". Codice 0 uses
				' label 8064 and any other value uses 8065.
				If mEvento.Codice = 0 Then
					Stringa = Stringa & " - " & GetLocaleString(IDLingua, "str" & CStr(8064)) & " " & GetLocaleString(IDLingua, "str" & CStr(8000)) & " "
				Else
					Stringa = Stringa & " - " & GetLocaleString(IDLingua, "str" & CStr(8065)) & " " & GetLocaleString(IDLingua, "str" & CStr(8000)) & " "
				End If
				Select Case mEvento.Varie
					Case 0
						Stringa = Stringa & GetLocaleString(IDLingua, "str" & CStr(1072))
					Case 1
						Stringa = Stringa & GetLocaleString(IDLingua, "str" & CStr(1053)) & " " & GetLocaleString(IDLingua, "str" & CStr(8061))
					Case 2
						Stringa = Stringa & GetLocaleString(IDLingua, "str" & CStr(8061))
					Case 3
						Stringa = Stringa & GetLocaleString(IDLingua, "str" & CStr(5027))
					Case 4
						Stringa = Stringa & GetLocaleString(IDLingua, "str" & CStr(8062))
					Case 5
						Stringa = Stringa & "Web"
					Case 6
						Stringa = Stringa & "DTMF"
					Case 7
						Stringa = Stringa & GetLocaleString(IDLingua, "str" & CStr(8063))
				End Select
			Case 22
				' The device mapping matches events 4/21/33, but the collections are read by a
				' string key of a letter plus a two-digit number. For example, Codice 1 with
				' Partizione 3 reads Tastiere("T03"), with no +1.
				Select Case mEvento.Codice
					Case 0
						Stringa = Stringa & " " & GetLocaleString(IDLingua, "str" & CStr(1588)) & " - "
					Case 1
						Stringa = Stringa & " " & GetLocaleString(IDLingua, "str" & CStr(1072))
						Stringa = Stringa & " " & "n. " & VB6.Format(mEvento.Partizione, "00")
						Stringa = Stringa & " - " & CentraleXEventi.Tastiere("T" & VB6.Format(mEvento.Partizione, "00")).Nome
					Case 2
						Stringa = Stringa & " " & GetLocaleString(IDLingua, "str" & CStr(1073))
						Stringa = Stringa & " " & "n. " & VB6.Format(mEvento.Partizione, "00")
						Stringa = Stringa & " - " & CentraleXEventi.Inseritori("C" & VB6.Format(mEvento.Partizione, "00")).Nome
					Case 3
						Stringa = Stringa & " " & GetLocaleString(IDLingua, "str" & CStr(1058))
						Stringa = Stringa & " " & "n. " & VB6.Format(mEvento.Partizione, "00")
						Stringa = Stringa & " - " & CentraleXEventi.ModuliInput("I" & VB6.Format(mEvento.Partizione, "00")).Nome
					Case 4
						Stringa = Stringa & " " & GetLocaleString(IDLingua, "str" & CStr(1065))
						Stringa = Stringa & " " & "n. " & VB6.Format(mEvento.Partizione, "00")
						Stringa = Stringa & " - " & CentraleXEventi.ModuliOutput("O" & VB6.Format(mEvento.Partizione, "00")).Nome
					' As above, Codice 5 to 9 add nothing, and only 10 adds the audio-module text.
					Case 5
					Case 6
					Case 7
					Case 8
					Case 9
					Case 10
						Stringa = Stringa & " " & GetLocaleString(IDLingua, "str" & CStr(1088))
						Stringa = Stringa & " " & "n. " & VB6.Format(mEvento.Partizione, "00")
						Stringa = Stringa & " - " & CentraleXEventi.ModuliAudio("H" & VB6.Format(mEvento.Partizione, "00")).Nome
				End Select
				' This is appended with no separator, so it joins straight onto the device name.
				' Only the Codice 0 text ends in " - ". Varie 1 gives label 1589 and any other
				' value gives 1528.
				Stringa = Stringa & GetLocaleString(IDLingua, "str" & CStr(IIf(mEvento.Varie = 1, 1589, 1528)))
			Case 25
				' The output number and lookup both use Codice+1. Partizione 0 then picks label
				' 8066 and any other value picks 8067.
				Stringa = " - " & GetLocaleString(IDLingua, "str" & CStr(1160)) & " n. " & VB6.Format(mEvento.Codice + 1, "00") & " - " & CentraleXEventi.Uscite(mEvento.Codice + 1).Nome
				If mEvento.Partizione = 0 Then
					Stringa = Stringa & " - " & GetLocaleString(IDLingua, "str" & CStr(8066)) & " " & GetLocaleString(IDLingua, "str" & CStr(8000)) & " "
				Else
					Stringa = Stringa & " - " & GetLocaleString(IDLingua, "str" & CStr(8067)) & " " & GetLocaleString(IDLingua, "str" & CStr(8000)) & " "
				End If
				Select Case mEvento.Varie
					Case 0
						Stringa = Stringa & GetLocaleString(IDLingua, "str" & CStr(1072))
					Case 1
						Stringa = Stringa & GetLocaleString(IDLingua, "str" & CStr(1053)) & " " & GetLocaleString(IDLingua, "str" & CStr(8061))
					Case 2
						Stringa = Stringa & GetLocaleString(IDLingua, "str" & CStr(8061))
					Case 3
						Stringa = Stringa & GetLocaleString(IDLingua, "str" & CStr(5027))
					Case 4
						Stringa = Stringa & GetLocaleString(IDLingua, "str" & CStr(8062))
					Case 5
						Stringa = Stringa & "Web"
					Case 6
						Stringa = Stringa & "DTMF"
					Case 7
						Stringa = Stringa & GetLocaleString(IDLingua, "str" & CStr(8063))
				End Select
			Case 26
				' Only Codice 0 to 2 produce text; any other value leaves Stringa empty, so only
				' the event name is returned.
				Select Case mEvento.Codice
					Case 0
						Stringa = " - " & GetLocaleString(IDLingua, "str" & CStr(8068))
					Case 1
						Stringa = " - " & GetLocaleString(IDLingua, "str" & CStr(8069))
					Case 2
						Stringa = " - " & GetLocaleString(IDLingua, "str" & CStr(8070))
				End Select
			Case 27
				' The user uses the same shifted numbering. Label 8000 is then appended without a
				' dash, before the Varie word.
				If mEvento.Codice >= NMAX_UTENTI_PROTOCOLLO Then
					Stringa = " - " & GetLocaleString(IDLingua, "str" & CStr(1289)) & " n. " & VB6.Format(mEvento.Codice + NMAX_UTENTI - NMAX_UTENTI_PROTOCOLLO + 1, "00") & " - " & CentraleXEventi.Utenti(mEvento.Codice + NMAX_UTENTI - NMAX_UTENTI_PROTOCOLLO + 1).Nome
				Else
					Stringa = " - " & GetLocaleString(IDLingua, "str" & CStr(1289)) & " n. " & VB6.Format(mEvento.Codice + 1, "00") & " - " & CentraleXEventi.Utenti(mEvento.Codice + 1).Nome
				End If
				Stringa = Stringa & " " & GetLocaleString(IDLingua, "str" & CStr(8000)) & " "
				Select Case mEvento.Varie
					Case 0
						Stringa = Stringa & GetLocaleString(IDLingua, "str" & CStr(1072))
					Case 1
						Stringa = Stringa & GetLocaleString(IDLingua, "str" & CStr(1053)) & " " & GetLocaleString(IDLingua, "str" & CStr(8061))
					Case 2
						Stringa = Stringa & GetLocaleString(IDLingua, "str" & CStr(8061))
					Case 3
						Stringa = Stringa & GetLocaleString(IDLingua, "str" & CStr(5027))
					Case 4
						Stringa = Stringa & GetLocaleString(IDLingua, "str" & CStr(8062))
					Case 5
						Stringa = Stringa & "Web"
					Case 6
						Stringa = Stringa & "DTMF"
					Case 7
						Stringa = Stringa & GetLocaleString(IDLingua, "str" & CStr(8063))
				End Select
			Case 28, 29
				' Canali() is called first and its result is indexed with Codice+1. Connessioni on
				' the following line works the same way.
				Stringa = " - " & GetLocaleString(IDLingua, "str" & CStr(1346)) & " n. " & VB6.Format(mEvento.Codice + 1, "00") & " - " & CentraleXEventi.Canali()(mEvento.Codice + 1).Nome
			Case 30
				' The word "Connessione" is literal here, not taken from the locale table.
				Stringa = " - " & "Connessione n. " & VB6.Format(mEvento.Codice + 1, "00") & " - " & CentraleXEventi.Connessioni()(mEvento.Codice + 1).Nome
				' Partizione is read as a bit mask, and bits 0 to 3 each append their own label in
				' ascending order. For example, Partizione 5 (binary 0101) adds label 8071, then
				' 8073, and higher bits are ignored.
				For Idx = 0 To 3
					If (mEvento.Partizione And 2 ^ Idx) = 2 ^ Idx Then
						Select Case Idx
							Case 0
								Stringa = Stringa & " - " & GetLocaleString(IDLingua, "str" & CStr(8071))
							Case 1
								Stringa = Stringa & " - " & GetLocaleString(IDLingua, "str" & CStr(8072))
							Case 2
								Stringa = Stringa & " - " & GetLocaleString(IDLingua, "str" & CStr(8073))
							Case 3
								Stringa = Stringa & " - " & GetLocaleString(IDLingua, "str" & CStr(8074))
						End Select
					End If
				Next 
			Case 36, 37
				' Codice 0 to 2 choose the subject label. For other values Stringa stays empty,
				' and the result continues with the " - " tail below.
				Select Case mEvento.Codice
					Case 0
						Stringa = " - " & GetLocaleString(IDLingua, "str" & CStr(8075))
					Case 1
						Stringa = " - " & GetLocaleString(IDLingua, "str" & CStr(8076))
					Case 2
						Stringa = " - " & GetLocaleString(IDLingua, "str" & CStr(8077))
				End Select
				' The tail pairs label 1053 with label 1528 when Partizione is 0, and with label
				' 8078 otherwise.
				If mEvento.Partizione = 0 Then
					Stringa = Stringa & " - " & GetLocaleString(IDLingua, "str" & CStr(1528)) & " " & GetLocaleString(IDLingua, "str" & CStr(1053))
				Else
					Stringa = Stringa & " - " & GetLocaleString(IDLingua, "str" & CStr(8078)) & " " & GetLocaleString(IDLingua, "str" & CStr(1053))
				End If
			Case 38
				' Codice 0 uses label 5033 and any other value uses 8079; both are followed by
				' label 8000 and the Varie word.
				If mEvento.Codice = 0 Then
					Stringa = " - " & GetLocaleString(IDLingua, "str" & CStr(5033)) & " " & GetLocaleString(IDLingua, "str" & CStr(8000)) & " "
				Else
					Stringa = " - " & GetLocaleString(IDLingua, "str" & CStr(8079)) & " " & GetLocaleString(IDLingua, "str" & CStr(8000)) & " "
				End If
				Select Case mEvento.Varie
					Case 0
						Stringa = Stringa & GetLocaleString(IDLingua, "str" & CStr(1072))
					Case 1
						Stringa = Stringa & GetLocaleString(IDLingua, "str" & CStr(1053)) & " " & GetLocaleString(IDLingua, "str" & CStr(8061))
					Case 2
						Stringa = Stringa & GetLocaleString(IDLingua, "str" & CStr(8061))
					Case 3
						Stringa = Stringa & GetLocaleString(IDLingua, "str" & CStr(5027))
					Case 4
						Stringa = Stringa & GetLocaleString(IDLingua, "str" & CStr(8062))
					Case 5
						Stringa = Stringa & "Web"
					Case 6
						Stringa = Stringa & "DTMF"
					Case 7
						Stringa = Stringa & GetLocaleString(IDLingua, "str" & CStr(8063))
				End Select
			Case 45
				If mEvento.Codice >= NMAX_UTENTI_PROTOCOLLO Then
					Stringa = " - " & GetLocaleString(IDLingua, "str" & CStr(1289)) & " n. " & VB6.Format(mEvento.Codice + NMAX_UTENTI - NMAX_UTENTI_PROTOCOLLO + 1, "00") & " - " & CentraleXEventi.Utenti(mEvento.Codice + NMAX_UTENTI - NMAX_UTENTI_PROTOCOLLO + 1).Nome
				Else
					Stringa = " - " & GetLocaleString(IDLingua, "str" & CStr(1289)) & " n. " & VB6.Format(mEvento.Codice + 1, "00") & " - " & CentraleXEventi.Utenti(mEvento.Codice + 1).Nome
				End If
				' Partizione is multiplied by 15 and formatted with at least two digits. For
				' example, 3 gives "45", 0 gives "00" and 7 gives "105".
				Stringa = Stringa & " - " & GetLocaleString(IDLingua, "str" & CStr(1092)) & " = " & VB6.Format(mEvento.Partizione * 15, "00")
			Case 46
				' This branch uses a fixed label and nothing from Codice or Partizione; only Varie
				' adds to it.
				Stringa = " - " & GetLocaleString(IDLingua, "str" & CStr(5046)) & " " & GetLocaleString(IDLingua, "str" & CStr(8000)) & " "
				Select Case mEvento.Varie
					Case 0
						Stringa = Stringa & GetLocaleString(IDLingua, "str" & CStr(1072))
					Case 1
						Stringa = Stringa & GetLocaleString(IDLingua, "str" & CStr(1053)) & " " & GetLocaleString(IDLingua, "str" & CStr(8061))
					Case 2
						Stringa = Stringa & GetLocaleString(IDLingua, "str" & CStr(8061))
					Case 3
						Stringa = Stringa & GetLocaleString(IDLingua, "str" & CStr(5027))
					Case 4
						Stringa = Stringa & GetLocaleString(IDLingua, "str" & CStr(8062))
					Case 5
						Stringa = Stringa & "Web"
					Case 6
						Stringa = Stringa & "DTMF"
					Case 7
						Stringa = Stringa & GetLocaleString(IDLingua, "str" & CStr(8063))
				End Select
		End Select
		
		' The name and details are joined with no separator, so each branch must supply its own
		' leading space or " - ".
		NomeEv = NomeEv & Stringa
		StringaEvento = NomeEv
	End Function
End Class
