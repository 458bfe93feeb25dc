' Builds the display text for the non-periodic event held in mEventoNP. It is compiled only when
' the ENG_ symbol is not defined. StringaEventoNP first fetches a base description from the
' localized string table, keyed by the event code. It then picks a suffix through nested Select
' Case blocks on Codice, SubCodice and the Tipo bytes. Suffixes come either from further localized
' strings or from names looked up in the CentraleXEventi collections of users, outputs, keypads,
' inserters, input/output modules and external modules, and the two parts are joined at the end.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

#If ENG_ Then
#Else
Partial Class frmEventi
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Returns the base text followed by a suffix. The base always comes from Codice. The suffix
	''' testo starts empty and is then overwritten or extended by the branch matching Codice, so a
	''' branch that adds nothing yields only the base.
	''' </summary>
	Function StringaEventoNP() As String
		
		Dim st As String
		Dim testo As String
		Dim Utente As CUtente
		Dim Uscita As CUscita
		Dim Tastiera As CTastiera
		Dim Inseritore As CInseritore
		Dim ModuloInOut As CModuloInOut
		Dim ModuloEsterno As CModuloEsterno
		Dim conn As CConnessione
		Dim canale As CCanale
		
		testo = ""
		conn = Nothing
		canale = Nothing
		
		' Addition binds tighter than & in VB, so the sum is computed first: Codice 52 gives the
		' key "str7052", and Codice 0 gives "str7000".
		st = GetLocaleString(IDLingua, "str" & 7000 + mEventoNP.Codice)
		
		'-!!!!!!!!!!!!!!!!!!!!
		'-qui non gestito codice per Corpo TE-
		'-!!!!!!!!!!!!!!!!!!!!
		Select Case mEventoNP.Codice
		' Code 0 leaves testo empty. Because it has its own Case, it does not fall into Case Else,
		' and the result is just the base string.
		Case 0  'non associato agli eventi
			
		Case 1 To 8, 27 To 30  'massimali ANNULLATI
			testo = " - " & GetLocaleString(IDLingua, "str" & 1079)
			
		' Tipo(1) picks one of two prefixes: any nonzero value selects str1974 and zero selects
		' str5274. The actor name is appended after that prefix.
		Case 52 To 63   ' scrivi/leggi mem
			If mEventoNP.Tipo(1) <> 0 Then
				testo = " - " & GetLocaleString(IDLingua, "str" & 1974)
			Else
				testo = " - " & GetLocaleString(IDLingua, "str" & 5274)
			End If
			' A SubCodice matching none of the slots below leaves only the prefix chosen above.
			Select Case mEventoNP.SubCodice   'utente
				' Ordinary users use 1-based, two-digit keys: SubCodice 0 gives "XU01" and
				' SubCodice 9 gives "XU10". If the lookup yields Nothing, no name is added.
				Case 0 To NMAX_UTENTI - 1  'utente
					
					Utente = CentraleXEventi.Utenti("XU" & VB6.Format(Me.mEventoNP.SubCodice + 1, "00"))
					If Not (Utente Is Nothing) Then
						testo = testo & " - " & Utente.Nome
					End If
				' The slot at NMAX_UTENTI_PROTOCOLLO is the single XM user with the fixed key
				' "XM1". The next slot is the technician "XTI". The two slots after that are fixed
				' localized labels and are not collection lookups.
				Case NMAX_UTENTI_PROTOCOLLO  'utente M
					Utente = CentraleXEventi.Utenti("XM" & VB6.Format(1, "0"))
					If Not (Utente Is Nothing) Then
						testo = testo & " - " & Utente.Nome
					End If
				Case NMAX_UTENTI_PROTOCOLLO + 1 'tecnico
					Utente = CentraleXEventi.Utenti("XTI")
					If Not (Utente Is Nothing) Then
						testo = testo & " - " & Utente.Nome
					End If
				Case NMAX_UTENTI_PROTOCOLLO + 2 'configuratore
					testo = testo & " - " & GetLocaleString(IDLingua, "str" & 1342)
				Case NMAX_UTENTI_PROTOCOLLO + 3 'USER APP
					testo = testo & " - " & GetLocaleString(IDLingua, "str" & 9246)
			End Select
		Case 71
			' SubCodice 0 takes its detail from Tipo(0), which can be 0 or 1; any other Tipo(0)
			' leaves testo empty. SubCodice 1 to 5 reuse the same class labels as codes 64–81 and
			' 136–138.
			Select Case mEventoNP.SubCodice   'utente
				Case 0
					Select Case mEventoNP.Tipo(0)
						Case 0
							testo = " - " & GetLocaleString(IDLingua, "str" & 1588) & " - " & GetLocaleString(IDLingua, "str" & 8080)
						Case 1
							testo = " - " & GetLocaleString(IDLingua, "str" & 1588) & " - " & GetLocaleString(IDLingua, "str" & 8081)
					End Select
				Case 1
					'Selezionata
					testo = " - " & GetLocaleString(IDLingua, "str" & 1072)
				Case 2
					'senza fili
					testo = " - " & GetLocaleString(IDLingua, "str" & 1073)
				Case 3
					'Precofigurata completamente
					testo = " - " & GetLocaleString(IDLingua, "str" & 1058)
				Case 4
					'tutte le schede
					testo = " - " & GetLocaleString(IDLingua, "str" & 1065)
				Case 5
					testo = " - " & GetLocaleString(IDLingua, "str" & 1768)
			End Select
		Case 72 To 73  'eventi comportanti il salvataggio su uscita * scrivi Ram
			' Same layout as code 71, except that Tipo(0) has four values. Value 1 appends the
			' literal EEPROM, and value 3 appends the literal CRC before a localized word.
			Select Case mEventoNP.SubCodice   'utente
				Case 0
					Select Case mEventoNP.Tipo(0)
						Case 0
							testo = " - " & GetLocaleString(IDLingua, "str" & 1588) & " - " & GetLocaleString(IDLingua, "str" & 8082)
						Case 1
							testo = " - " & GetLocaleString(IDLingua, "str" & 1588) & " - EEPROM"
						Case 2
							testo = " - " & GetLocaleString(IDLingua, "str" & 1588) & " - " & GetLocaleString(IDLingua, "str" & 8081)
						Case 3
							testo = " - " & GetLocaleString(IDLingua, "str" & 1588) & " - CRC " & GetLocaleString(IDLingua, "str" & 1881)
					End Select
				Case 1
					'Selezionata
					testo = " - " & GetLocaleString(IDLingua, "str" & 1072)
				Case 2
					'senza fili
					testo = " - " & GetLocaleString(IDLingua, "str" & 1073)
				Case 3
					'Precofigurata completamente
					testo = " - " & GetLocaleString(IDLingua, "str" & 1058)
				Case 4
					'tutte le schede
					testo = " - " & GetLocaleString(IDLingua, "str" & 1065)
				Case 5
					testo = " - " & GetLocaleString(IDLingua, "str" & 1768)
			End Select
		Case 64 To 70, 74 To 81
			' Here SubCodice 0 gives the bare str1588 text, with no Tipo detail.
			Select Case mEventoNP.SubCodice
				Case 0  'Errore Generico
					testo = " - " & GetLocaleString(IDLingua, "str" & 1588)
				Case 1
					'Selezionata
					testo = " - " & GetLocaleString(IDLingua, "str" & 1072)
				Case 2
					'senza fili
					testo = " - " & GetLocaleString(IDLingua, "str" & 1073)
				Case 3
					'Precofigurata completamente
					testo = " - " & GetLocaleString(IDLingua, "str" & 1058)
				Case 4
					'tutte le schede
					testo = " - " & GetLocaleString(IDLingua, "str" & 1065)
				Case 5
					testo = " - " & GetLocaleString(IDLingua, "str" & 1768)
			End Select
		' The list covers every code from 87 to 92. Only the XM slot and the technician slot
		' produce text, both starting with str8000, and they use a single space instead of " - ".
		Case 87 To 88, 90, 92, 89, 91 'modalità / area / stato / utente / tecnico / Configuratore   ....Allarme associato
			Select Case mEventoNP.SubCodice   'utente
				Case NMAX_UTENTI_PROTOCOLLO  'utente M
					testo = " " & GetLocaleString(IDLingua, "str" & 8000) & " " & GetLocaleString(IDLingua, "str" & 1307)  'Alarm on
				Case NMAX_UTENTI_PROTOCOLLO + 1
					testo = " " & GetLocaleString(IDLingua, "str" & 8000) & " " & GetLocaleString(IDLingua, "str" & 1305)  'Alarm off
			End Select
		Case 114 'Richiesta stato azione    ....Allarme associato
			' SubCodice 0 to 3 each give a fixed phrase. Slot 3 ends with a literal " 0". Any
			' other value adds nothing.
			Select Case mEventoNP.SubCodice   'utente
				Case 0  'tecnico
					testo = " - " & GetLocaleString(IDLingua, "str" & 8000) & " " & GetLocaleString(IDLingua, "str" & 8083)
				Case 1  'lettore transponder
					testo = " - " & GetLocaleString(IDLingua, "str" & 8000) & " " & GetLocaleString(IDLingua, "str" & 8084)
				Case 2  'autorizzazione - richiesta azione
					testo = " - " & GetLocaleString(IDLingua, "str" & 1528) & " " & GetLocaleString(IDLingua, "str" & 1309) & " " & GetLocaleString(IDLingua, "str" & 1307)
				Case 3  'riconoscimento utente mediante richiesta
					testo = " - " & GetLocaleString(IDLingua, "str" & 8087) & " " & GetLocaleString(IDLingua, "str" & 1072) & " 0"
			End Select
		Case 115 'Allarme associato
			Select Case mEventoNP.SubCodice
				Case 0  'autorizzazione - richiesta azione
					testo = " - " & GetLocaleString(IDLingua, "str" & 8085)
				Case 1  'riconoscimento utente mediante richiesta
					testo = " - " & GetLocaleString(IDLingua, "str" & 8086)
			End Select
		Case 120 To 122, 147      'utente    ....Allarme associato
			' In these codes the name replaces testo instead of extending it. The Tipo(0) suffix
			' is added afterwards: for example, SubCodice 2 with Tipo(0) 3 gives " - " plus the
			' XU03 name, then " - " plus str5616.
			Select Case mEventoNP.SubCodice   'utente
				Case 0 To NMAX_UTENTI - 1  'utente
					Utente = CentraleXEventi.Utenti("XU" & VB6.Format(Me.mEventoNP.SubCodice + 1, "00"))
					If Not (Utente Is Nothing) Then
						testo = " - " & Utente.Nome
					End If
				Case NMAX_UTENTI_PROTOCOLLO  'utente M
					' An exception raised by this lookup is caught and turned into Nothing, so the
					' name is simply left out.
					Try
						Utente = CentraleXEventi.Utenti("XM" & VB6.Format(1, "0"))
					Catch ex As Exception
						Utente = Nothing
					End Try
					If Not (Utente Is Nothing) Then
						testo = " - " & Utente.Nome
					End If
				Case NMAX_UTENTI_PROTOCOLLO + 1 'tecnico
					Utente = CentraleXEventi.Utenti("XTI")
					If Not (Utente Is Nothing) Then
						testo = " - " & Utente.Nome
					End If
			End Select
			' Tipo(0) values 1 to 6 map to str5614 through str5619, that is 5613 + Tipo(0). A
			' value of 0 or anything else adds nothing. Exceptions here are swallowed, which keeps
			' the user part already built.
			Try
				Select Case mEventoNP.Tipo(0)
					Case 0
					Case 1
						testo = testo & " - " & GetLocaleString(IDLingua, "str" & 5614)
					Case 2
						testo = testo & " - " & GetLocaleString(IDLingua, "str" & 5615)
					Case 3
						testo = testo & " - " & GetLocaleString(IDLingua, "str" & 5616)
					Case 4
						testo = testo & " - " & GetLocaleString(IDLingua, "str" & 5617)
					Case 5
						testo = testo & " - " & GetLocaleString(IDLingua, "str" & 5618)
					Case 6
						testo = testo & " - " & GetLocaleString(IDLingua, "str" & 5619)
				End Select
			Catch ex As Exception
				
			End Try
		Case 125, 126
			' The output key is 1-based: Tipo(0) 0 gives "U01". The number printed comes from the
			' Uscita object, not from Tipo, and is formatted to two digits.
			Uscita = CentraleXEventi.Uscite("U" & VB6.Format(mEventoNP.Tipo(0) + 1, "00"))
			If Not (Uscita Is Nothing) Then
				testo = " - U" & VB6.Format(Uscita.Numero, "00") & " - " & Uscita.Nome
			End If
			Uscita = Nothing
			' The actor suffix follows the output name and uses the same slot layout as codes
			' 52–63.
			Select Case mEventoNP.SubCodice   'utente
				Case 0 To NMAX_UTENTI - 1  'utente
					Utente = CentraleXEventi.Utenti("XU" & VB6.Format(Me.mEventoNP.SubCodice + 1, "00"))
					If Not (Utente Is Nothing) Then testo = testo & " - " & Utente.Nome
				Case NMAX_UTENTI_PROTOCOLLO  'utente M
					Utente = CentraleXEventi.Utenti("XM" & VB6.Format(1, "0"))
					If Not (Utente Is Nothing) Then
						testo = testo & " - " & Utente.Nome
					End If
				Case NMAX_UTENTI_PROTOCOLLO + 1 'tecnico
					Utente = CentraleXEventi.Utenti("XTI")
					If Not (Utente Is Nothing) Then testo = testo & " - " & Utente.Nome
				Case NMAX_UTENTI_PROTOCOLLO + 2 'configuratore
					testo = testo & " - " & GetLocaleString(IDLingua, "str" & 1342)
				Case NMAX_UTENTI_PROTOCOLLO + 3 'USER APP
					testo = testo & " - " & GetLocaleString(IDLingua, "str" & 9246)
			End Select
		Case 127
			' SubCodice 2 and 3 reuse the labels of 0 and 1 with str8088 appended.
			Select Case mEventoNP.SubCodice
				Case 0
					'Puntuale
					testo = " - " & GetLocaleString(IDLingua, "str" & 8065)
				Case 1
					'Proporzionale
					testo = " - " & GetLocaleString(IDLingua, "str" & 8064)
				Case 2
					'Puntuale
					testo = " - " & GetLocaleString(IDLingua, "str" & 8065) & " " & GetLocaleString(IDLingua, "str" & 8088)
				Case 3
					'Proporzionale
					testo = " - " & GetLocaleString(IDLingua, "str" & 8064) & " " & GetLocaleString(IDLingua, "str" & 8088)
			End Select
		Case 128 To 131
			' As in codes 120–122, the found name replaces testo. Only users, the XM user and the
			' technician are covered.
			Select Case mEventoNP.SubCodice   'utente
				Case 0 To NMAX_UTENTI - 1  'utente
					
					Utente = CentraleXEventi.Utenti("XU" & VB6.Format(Me.mEventoNP.SubCodice + 1, "00"))
					If Not (Utente Is Nothing) Then
						testo = " - " & Utente.Nome
					End If
				Case NMAX_UTENTI_PROTOCOLLO  'utente M
					Utente = CentraleXEventi.Utenti("XM" & VB6.Format(1, "0"))
					If Not (Utente Is Nothing) Then
						testo = " - " & Utente.Nome
					End If
				Case NMAX_UTENTI_PROTOCOLLO + 1 'tecnico
					Utente = CentraleXEventi.Utenti("XTI")
					If Not (Utente Is Nothing) Then
						testo = " - " & Utente.Nome
					End If
			End Select
		Case 136 To 138 'tastiera modulo_in_out modulo_esterno
			' SubCodice picks the device class. Its label is written first, and the device name is
			' appended when the device is found. Unlike outputs, these keys use Tipo(0) unchanged:
			' Tipo(0) 3 gives "T03", "C03", "I03" or "O03".
			Select Case mEventoNP.SubCodice
				Case 1 'tastiera
					testo = " - " & GetLocaleString(IDLingua, "str" & 1072)
					Tastiera = CentraleXEventi.Tastiere("T" & VB6.Format(mEventoNP.Tipo(0), "00"))
					If Not (Tastiera Is Nothing) Then
						testo = testo & " : T" & Tastiera.Numero & " - " & Tastiera.Nome
					End If
					Tastiera = Nothing
				Case 2 'Inseritore
					testo = " - " & GetLocaleString(IDLingua, "str" & 1073)
					
					Inseritore = CentraleXEventi.Inseritori("C" & VB6.Format(mEventoNP.Tipo(0), "00"))
					If Not (Inseritore Is Nothing) Then
						testo = testo & " : C" & Inseritore.Numero & " - " & Inseritore.Nome
					End If
					Inseritore = Nothing
				Case 3 ' Modulo di input
					testo = " - " & GetLocaleString(IDLingua, "str" & 1058)
					
					ModuloInOut = CentraleXEventi.ModuliInput("I" & VB6.Format(mEventoNP.Tipo(0), "00"))
					If Not (ModuloInOut Is Nothing) Then
						testo = testo & " : I" & CStr(ModuloInOut.Numero) & " - " & ModuloInOut.Nome
					End If
					ModuloInOut = Nothing
				Case 4 'modulo di output
					testo = " - " & GetLocaleString(IDLingua, "str" & 1065)
					
					ModuloInOut = CentraleXEventi.ModuliOutput("O" & VB6.Format(mEventoNP.Tipo(0), "00"))
					If Not (ModuloInOut Is Nothing) Then
						testo = testo & " : O" & CStr(ModuloInOut.Numero) & " - " & ModuloInOut.Nome
					End If
					ModuloInOut = Nothing
				Case 5 ' modulo di espansione
					testo = " - " & GetLocaleString(IDLingua, "str" & 1768)
					
					' External modules are fetched by number through GetMPE and not by a string
					' key.
					ModuloEsterno = CentraleXEventi.GetMPE(mEventoNP.Tipo(0))
					If Not ModuloEsterno Is Nothing Then
						testo = testo & " : W" & CStr(ModuloEsterno.Numero) & " - " & ModuloEsterno.Nome
					End If
					ModuloEsterno = Nothing
					
					
			End Select
			
		Case 144 ' evento da MPE
			' SubCodice is the module number here, and the module formats the detail itself from
			' the whole event. This testo has no leading separator, so it follows the base text
			' directly. If no module is found, the generic str8097 text is used.
			ModuloEsterno = CentraleXEventi.GetMPE(mEventoNP.SubCodice)
			If Not ModuloEsterno Is Nothing Then
				testo = ModuloEsterno.Nome & ": " & ModuloEsterno.StringaEvento(mEventoNP)
			Else
				testo = GetLocaleString(IDLingua, "str" & 8097)
			End If
			
		Case 145
			' evento da MPU
			Select Case mEventoNP.Tipo(0)
				Case 0
					'"Eventuale fase: allarme Fuoco"
					testo = GetLocaleString(IDLingua, "str" & 8092)
				Case 1
					'ALLARME TECNICO
					testo = GetLocaleString(IDLingua, "str" & 8093)
				Case 2
					'ALLARME AUDIT
					testo = GetLocaleString(IDLingua, "str" & 8094)
				Case 3
					'ALLARME DISTRETTO
					testo = GetLocaleString(IDLingua, "str" & 8095)
				Case 4
					'ALLARME PREINDICAZIONE
					testo = GetLocaleString(IDLingua, "str" & 8096)
				Case 5
					'"SORVEGLIANZA"
					testo = GetLocaleString(IDLingua, "str" & 1477)
			End Select
			Select Case mEventoNP.SubCodice   'utente
				Case 0 To NMAX_UTENTI - 1  'utente
					
					Utente = CentraleXEventi.Utenti("XU" & VB6.Format(Me.mEventoNP.SubCodice + 1, "00"))
					If Not (Utente Is Nothing) Then
						testo = testo & " - " & Utente.Nome
					End If
				Case NMAX_UTENTI_PROTOCOLLO  'utente M
					Utente = CentraleXEventi.Utenti("XM" & VB6.Format(1, "0"))
					If Not (Utente Is Nothing) Then
						testo = testo & " - " & Utente.Nome
					End If
				Case NMAX_UTENTI_PROTOCOLLO + 1 'tecnico
					Utente = CentraleXEventi.Utenti("XTI")
					If Not (Utente Is Nothing) Then
						testo = testo & " - " & Utente.Nome
					End If

				Case NMAX_UTENTI_PROTOCOLLO + 3 'USER APP
					testo = testo & " - " & GetLocaleString(IDLingua, "str" & 9246)
			End Select
			
		Case 148 ' comunicazione dalla user - app
			
			' SubCodice 1 to 6 use the same str5614–str5619 mapping as Tipo(0) in codes 120–122
			' and 147, with a single space in front. A value of 0 adds nothing.
			Select Case mEventoNP.SubCodice   'utente
				Case 0
				Case 1
					testo = " " & GetLocaleString(IDLingua, "str" & 5614)
				Case 2
					testo = " " & GetLocaleString(IDLingua, "str" & 5615)
				Case 3
					testo = " " & GetLocaleString(IDLingua, "str" & 5616)
				Case 4
					testo = " " & GetLocaleString(IDLingua, "str" & 5617)
				Case 5
					testo = " " & GetLocaleString(IDLingua, "str" & 5618)
				Case 6
					testo = " " & GetLocaleString(IDLingua, "str" & 5619)
			End Select
			
		' These codes set testo explicitly so that they match a branch and do not get the generic
		' Case Else text.
		Case 116 To 119, 150
			testo = ""
			
		Case 154, 155
			Select Case mEventoNP.SubCodice
				Case 0 To NMAX_UTENTI - 1  'utente
					' Builds the same key as elsewhere, using ToString("00"): SubCodice 0 gives
					' "XU01".
					Utente = CentraleXEventi.Utenti("XU" & (Me.mEventoNP.SubCodice + 1).ToString("00"))
					If Not (Utente Is Nothing) Then
						testo = testo & " - " & Utente.Nome
					End If
				Case NMAX_UTENTI_PROTOCOLLO  'utente M
					Utente = CentraleXEventi.Utenti("XM1")
					If Not (Utente Is Nothing) Then
						testo = testo & " - " & Utente.Nome
					End If
				Case NMAX_UTENTI_PROTOCOLLO + 1 'tecnico
					
					Utente = CentraleXEventi.Utenti("XTI")
					If Not (Utente Is Nothing) Then
						testo = testo & " - " & Utente.Nome
					End If
			End Select
			' When Tipo(0) equals NMAX_UTENTI_PROTOCOLLO, str9247 is appended directly after the
			' name, with no separator.
			If mEventoNP.Tipo(0) = NMAX_UTENTI_PROTOCOLLO Then
				
				testo = testo & GetLocaleString(IDLingua, "str" & 9247)
			End If
			
		Case 160
			' Only the actor name is shown for this code. The configurator and app slots produce
			' nothing.
			Select Case mEventoNP.SubCodice
				Case 0 To NMAX_UTENTI - 1  'utente
					Utente = CentraleXEventi.Utenti("XU" & (Me.mEventoNP.SubCodice + 1).ToString("00"))
					If Not (Utente Is Nothing) Then
						testo = testo & " - " & Utente.Nome
					End If
				Case NMAX_UTENTI_PROTOCOLLO  'utente M
					Utente = CentraleXEventi.Utenti("XM1")
					If Not (Utente Is Nothing) Then
						testo = testo & " - " & Utente.Nome
					End If
				Case NMAX_UTENTI_PROTOCOLLO + 1 'tecnico
					
					Utente = CentraleXEventi.Utenti("XTI")
					If Not (Utente Is Nothing) Then
						testo = testo & " - " & Utente.Nome
					End If
			End Select
		Case Else
			' Any code not listed above gets the generic str8097 text after the base, so a new
			' code needs its own Case to avoid it.
			testo = GetLocaleString(IDLingua, "str" & 8097)
	End Select
	
	' For example, code 125 with Tipo(0) 0 and SubCodice 0 gives the str7125 text, then " - U"
	' with the output number and " - " with the output name, then " - " with the name of user
	' XU01, when those objects are found.
	Return (st & testo)
	
End Function

End Class
#End If
