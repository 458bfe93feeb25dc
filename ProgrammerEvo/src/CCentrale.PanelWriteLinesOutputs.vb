' Packs the panel's configuration objects (input lines, keypads, I/O modules, output or channel
' event lists, and outputs) into small binary .dat files under NEW_DRV_PATH, one record per call.
' Each writer looks its object up by a letter plus a two-digit key and deletes any earlier file of
' the same name. It then writes an operation code at byte 1 and packs fields into fixed byte
' positions behind it. Most writers also set the shared CodOp and LenFileAttesa fields, so each
' call replaces the values and file left by the previous call of the same kind.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility

Partial Friend Class CCentrale
	
	'local variable(s) to hold property value(s)
	
	Public Function ScriviLineaNP(ByRef filename As String, ByVal NLinea As Integer, ByVal par1 As Integer) As Boolean
		Dim linea As CLinea
		Dim modu As CModuloInOut
		Dim app As Byte
		Dim fil As Short
		Dim path As String
		Dim i As Short
		
		' Lines are keyed one-based ("L01" for NLinea 0), while the file carries the zero-based
		' number; when the lookup gives Nothing, no file is written and False is returned.
		linea = mLinee("L" & VB6.Format(NLinea + 1, "00"))
		If Not linea Is Nothing Then
			fil = FreeFile
			path = NEW_DRV_PATH & "Linea.dat"
			If System.IO.File.Exists(path) = True Then System.IO.File.Delete(path)
			
			CodOp = &H75 'Sottocodice programmer
			FileOpen(fil, path, OpenMode.Binary)
			FilePut(fil, CodOp, 1)
			FilePut(fil, CByte(NLinea), 2)
			
			' Byte 3 holds the low nibble of Opzioni plus the line type in the high nibble; types
			' from 9 up are shifted by one, so type 8 gives &H80, type 9 gives &HA0, and high
			' nibble 9 is never produced.
			app = 0
			app = app And &HF0
			app = app Or linea.Opzioni And &HF
			app = app And Not &HF0
			If linea.Tipo < 9 Then 'NA,NC,SA,SC,BIL
				app = app Or (linea.Tipo * &H10S)
			Else 'IR, INA,INC,ISA,ISC
				app = app Or ((linea.Tipo + 1) * &H10S)
			End If
			FilePut(fil, app, 3)
			
			' Byte 4 holds Opzioni bit 4 in bit 0, the mapped TipoRFL in bits 1-3 and Impulsi in
			' bits 4-7; for example Opzioni &H10, a two-line input module and Impulsi 3 give 1 +
			' 12 + &H30 = &H3D.
			app = 0
			app = app And &HFE
			app = app Or (linea.Opzioni And &H10) \ &H10
			app = app And &HF1
			i = linea.TipoRFL
			' TipoRFL 4 is sent as 0, and TipoRFL 0 becomes 6 when its input module exists with
			' two lines, or 0 when the module index is out of range.
			If linea.TipoRFL = 4 Then
				i = 0
			ElseIf linea.TipoRFL = 0 Then
				If linea.ModuloIngressi < NMAX_MODULI_INPUT Then
					modu = mModuliInput("I" & VB6.Format(linea.ModuloIngressi, "00"))
					If Not modu Is Nothing Then
						If modu.NLinee = 2 Then
							i = 6
						End If
					End If
				Else
					i = 0
				End If
			End If
			app = app Or (i * &H2S)
			app = app And Not &HF0
			app = app Or (linea.Impulsi * &H10S)
			FilePut(fil, app, 4)
			
			app = CByte(linea.Sensibilità)
			FilePut(fil, app, 5)
			
			app = CByte(linea.TempoIntegrazione)
			FilePut(fil, app, 6)
			
			' InAndCon is held one-based with 0 meaning none, and is written zero-based with &HFF
			' for none, so 3 is written as 2.
			app = linea.InAndCon
			If app = 0 Then
				app = &HFF
			Else
				app = app - 1
			End If
			FilePut(fil, app, 7)
			
			app = 0
			' Byte 8 depends on the type: type 8 sends the key user zero-based (&HFF when unset),
			' types 3 and 9 send TRitardo, and all others send TIngresso.
			If linea.Tipo = 8 Then
				If linea.UtenteChiave <> 0 Then
					app = linea.UtenteChiave - 1
				Else
					app = &HFF
				End If
			ElseIf linea.Tipo = 3 Or linea.Tipo = 9 Then
				app = linea.TRitardo
			Else
				app = linea.TIngresso
			End If
			FilePut(fil, app, 8)
			
			app = 0
			' For type 8, bit 0 carries UtenteCMD bit 0 and bits 1-7 carry OptChiave shifted left
			' by one; other types send TUscita whole.
			If linea.Tipo = 8 Then
				app = app And &HFE
				app = app Or linea.UtenteCMD And 1
				app = app And Not &HFE
				app = app Or (linea.OptChiave * 2) And &HFE
			Else
				app = linea.TUscita
			End If
			FilePut(fil, app, 9)
			
			app = 0
			If linea.Tipo = 8 Then
				' Type 8 fills byte 10 from UscitaChiave made zero-based when it is neither 0 nor
				' &HFF, else from UtenteChiave, and zeroes position 11.
				If linea.UscitaChiave <> &HFF And linea.UscitaChiave <> 0 Then
					app = linea.UscitaChiave - 1
				Else
					app = linea.UtenteChiave
				End If
				FilePut(fil, app, 10)
				FilePut(fil, 0, 11)
			Else
				' TAllarme passes through the Short i, so it fills two bytes, 10 and 11.
				i = linea.TAllarme
				FilePut(fil, i, 10)
			End If
			
			app = linea.MaxAllLinea
			FilePut(fil, app, 12)
			
			app = 0
			' Byte 13 holds ImpulsiConferma in bits 0-3, Opzioni bit 5 in bit 5 and OptSens in
			' bits 6-7.
			app = linea.ImpulsiConferma And &HF
			If (linea.Opzioni And &H20) = &H20 Then app = app Or &H20
			app = app And Not &HC0
			app = app Or linea.OptSens * &H40
			FilePut(fil, app, 13)
			
			app = linea.TempoConferma
			FilePut(fil, app, 14)
			
			FileClose(fil)
			' The expected length is read from the file named by filename, not from the Linea.dat
			' just written.
			LenFileAttesa = FileLen(filename)
			linea = Nothing
			ScriviLineaNP = True
		Else
			ScriviLineaNP = False
		End If
	End Function
	
	Public Function ScriviTastieraNP(ByRef filename As String, ByVal NKeyb As Integer, Optional ByVal par2 As Integer = 0) As Boolean
		Dim key As CTastiera
		Dim app As Byte
		Dim nfile As Short
		Dim path As String
		
		' NKeyb is used directly in the key, so keypad 0 is "T00", unlike the one-based line and
		' output keys.
		key = mTastiere("T" & VB6.Format(CByte(NKeyb), "00"))
		If Not key Is Nothing Then
			nfile = FreeFile
			path = NEW_DRV_PATH & "Tastiera.dat"
			If System.IO.File.Exists(path) = True Then System.IO.File.Delete(path)
			
			CodOp = &H7CS
			FileOpen(nfile, path, OpenMode.Binary)
			FilePut(nfile, CodOp, 1)
			FilePut(nfile, CByte(NKeyb), 2)
			
			app = key.AreeTastiera
			FilePut(nfile, app, 3)
			
			app = 0
			' Byte 4 holds the buzzer setting in its low six bits and the keypad model in the top
			' two.
			app = app Or key.Buzzer And &H3F
			app = app Or ((key.ModelloTastiera And 3S) * &H40S)
			FilePut(nfile, app, 4)
			
			' Byte 5 packs four 2-bit fields: key lighting in bits 0-1, LCD lighting in bits 2-3,
			' LED in bits 4-5 and lighting time in bits 6-7. For example 1, 2, 3, 1 gives 1 + 8 +
			' &H30 + &H40 = &H79.
			app = 0
			app = app And &HFC
			app = app Or key.IlluminazioneTasti
			app = app And &HF3
			app = app Or key.IlluminazioneLCD * 4
			app = app And &HCF
			app = app Or key.LED * &H10S
			app = app And &H3F
			app = app Or key.TempoIlluminazione * &H40S
			FilePut(nfile, app, 5)
			
			app = CByte(key.Contrasto)
			FilePut(nfile, app, 6)
			
			' Bytes 7 and 8 are written as zero padding; unlike the other writers, this one leaves
			' LenFileAttesa unchanged.
			app = 0
			FilePut(nfile, app, 7)
			app = 0
			FilePut(nfile, app, 8)
			
			FileClose(nfile)
			ScriviTastieraNP = True
		Else
			ScriviTastieraNP = False
		End If
		key = Nothing
		' True is returned only when the keypad is in the collection and the file is written.
	End Function
	
	Public Sub ScriviModuliIO(ByVal NModulo As Byte, ByVal TipoMod As Short)
		
		' Both are late-bound Objects so one body can serve input and output modules, whose
		' members are resolved at run time.
		Dim canpost As Object
		Dim unita As Object
		
		canpost = Nothing
		unita = Nothing
		fmainform.ADebug("ScriviModuliIO: tipo: " & TipoMod & " modulo " & NModulo)
		If TipoMod = 2 Then
			unita = mModuliInput("I" & VB6.Format(NModulo, "00"))
		Else
			unita = mModuliOutput("O" & VB6.Format(NModulo, "00"))
		End If
		If Not unita Is Nothing Then
			Dim nfile As Short
			Dim path As String
			Dim dato As Byte
			Dim i, strut As Short
			Dim fp, presente As Boolean
			
			nfile = FreeFile
			path = NEW_DRV_PATH & "ModIO.dat"
			If System.IO.File.Exists(path) = True Then System.IO.File.Delete(path)
			
			CodOp = 13
			FileOpen(nfile, path, OpenMode.Binary)
			FilePut(nfile, CodOp, 1)
			FilePut(nfile, NModulo, 2)
			
			'Dato deifinizione modulo IN e OUT
			dato = 0
			' Byte 3 holds the direction in bit 0 (0 input, 1 output), the size code times two in
			' bits 1-3, and the wireless flag in BIT7.
			If TipoMod = 2 Then
				'Modulo IN
				fmainform.ADebug("Modulo IN")
				'bit2,1
				Select Case unita.NLinee
					Case 2
						strut = 0
					Case 4
						strut = 1
					Case 8
						strut = 2
					Case Else
						strut = 2
				End Select
				' An absent input module gets code 4, which sets bit 3, while an absent output
				' module falls back to code 0.
				If unita.presente = False Then
					'Modulo assente
					strut = 4
				End If
			Else
				'Modulo OUT
				fmainform.ADebug("Modulo OUT")
				dato = 1
				'bit2,1
				Select Case unita.NUscite
					Case 4
						strut = 1
					Case 8
						strut = 2
					Case Else
						strut = 2
				End Select
				If unita.presente = False Then
					'Modulo assente
					strut = 0
				End If
			End If
			' For example, a present output module with 4 outputs gives 1 Or 2 = 3, and with the
			' wireless flag added it gives 3 Or BIT7.
			dato = dato Or CByte(strut * 2)
			If unita.Wireless Then
				dato = dato Or BIT7
			End If
			fmainform.ADebug("Dato =" & dato)
			FilePut(nfile, dato, 3)
			' strut is reused here as the terminal slot 1 to 8, and each slot's byte goes to
			' position slot + 3, covering bytes 4 to 11.
			For strut = 1 To 8
				
				dato = 0
				
				'Ricerca del canale/s nella collezione (puo' essercene
				'piu' di uno)
				fp = False
				' The search stops at the first line or output on this module whose terminal
				' matches the slot, so later matches are ignored.
				If TipoMod = 2 Then
					For Each canpost In mLinee
						
						If canpost.ModuloIngressi = unita.Numero Then
							If strut = canpost.Ingresso Then
								fp = True
								Exit For
							End If
						End If
						
					Next 
				Else
					For Each canpost In mUscite
						
						If canpost.ModuloUscite = unita.Numero Then
							If strut = canpost.Morsetto Then
								fp = True
								Exit For
							End If
						End If
						
					Next 
				End If
				' The fp flag, not canpost alone, decides whether a match was found; a match
				' writes its zero-based number, and an unused slot writes &HFF.
				If Not canpost Is Nothing And fp = True Then
					dato = canpost.Numero - 1
				Else
					dato = &HFFS 'non usati
				End If
				canpost = Nothing
				
				FilePut(nfile, dato, strut + 3)
			Next 
			
			FileClose(nfile)
		End If
		unita = Nothing
	End Sub
	
	
	''' <summary>
	''' Writes one page of an output's or channel's event list. Item(0) is the event count, and
	''' nGruppo selects which block of DimGruppo events is sent.
	''' </summary>
	Public Function ScriviEventiUscita(ByVal Tipo As Byte, ByVal NUscita As Byte, ByVal nGruppo As Byte, ByVal DimGruppo As Byte, ByVal Indirizzo As Byte) As Boolean
		
		Dim uscita As CUscita
		Dim canale As CCanale
		Dim nfile As Short
		Dim path As String
		Dim i, j As Byte
		Dim pos As Short
		Dim dato As Byte
		
		path = ""
		Dim app As New VB6.FixedLengthString(2)
		ScriviEventiUscita = False
		If Tipo = 0 Then
			uscita = mUscite("U" & VB6.Format(NUscita + 1, "00"))
			If Not uscita Is Nothing Then
				' An output with no events returns False at once, writes no file and leaves
				' LenFileAttesa untouched.
				If uscita.Item(0) = 0 Then
					uscita = Nothing
					Exit Function
				End If
				nfile = FreeFile
				path = NEW_DRV_PATH & "Uscita.dat"
				If System.IO.File.Exists(path) = True Then System.IO.File.Delete(path)
				
				CodOp = &H77S
				FileOpen(nfile, path, OpenMode.Binary)
				FilePut(nfile, CodOp, 1)
				FilePut(nfile, Tipo, 2)
				FilePut(nfile, NUscita, 3)
				' Byte 4 is &H80 Or DimGruppo while events remain after this page, else the
				' remainder; with 13 events and DimGruppo 5, pages 0 and 1 give &H85 and page 2
				' gives 3.
				If uscita.Item(0) - (DimGruppo * (nGruppo + 1)) > 0 Then
					'Ci sono ancora elementi
					dato = CByte(&H80S Or (DimGruppo And &H7F))
				Else
					dato = CByte(uscita.Item(0) - (DimGruppo * nGruppo))
				End If
				FilePut(nfile, dato, 4)
				FilePut(nfile, nGruppo, 5)
				j = 6
				For i = 0 To uscita.Item(0) - 1
					
					' Only indices in the window from nGruppo*DimGruppo up to, but not including,
					' (nGruppo+1)*DimGruppo are written, two characters each from byte 6 on.
					If nGruppo * DimGruppo <= i And i < (nGruppo + 1) * DimGruppo Then
						app.Value = uscita.GetEventiUscita(i)
						FilePut(nfile, app.Value, j, False)
						j = j + 2
					End If
				Next 
				FileClose(nfile)
				ScriviEventiUscita = True
			End If
			uscita = Nothing
		Else
			' Any Tipo other than 0 selects a channel in the collection at Item(Indirizzo), keyed
			' "N" with the one-based number.
			canale = Item(Indirizzo)("N" & (NUscita + 1).ToString("00"))
			If Not canale Is Nothing Then
				If canale.Item(0) = 0 Then
					canale = Nothing
					Exit Function
				End If
				nfile = FreeFile
				path = NEW_DRV_PATH & "Canale.dat"
				If System.IO.File.Exists(path) = True Then System.IO.File.Delete(path)
				
				CodOp = &H77S
				FileOpen(nfile, path, OpenMode.Binary)
				FilePut(nfile, CodOp, 1)
				FilePut(nfile, Tipo, 2)
				FilePut(nfile, NUscita, 3)
				If canale.Item(0) - (DimGruppo * (nGruppo + 1)) > 0 Then
					'Ci sono ancora elementi
					dato = CByte(&H80S Or (DimGruppo And &H7F))
				Else
					dato = CByte(canale.Item(0) - (DimGruppo * nGruppo))
				End If
				FilePut(nfile, dato, 4)
				FilePut(nfile, nGruppo, 5)
				j = 6
				For i = 0 To canale.Item(0) - 1
					
					If nGruppo * DimGruppo <= i And i < (nGruppo + 1) * DimGruppo Then
						app.Value = canale.GetEventiCanale(i)
						FilePut(nfile, app.Value, j, False)
						j = j + 2
					End If
				Next 
				FileClose(nfile)
				ScriviEventiUscita = True
			End If
			canale = Nothing
		End If
		' path stays empty unless a file was written, so the stored length changes only on
		' success; one byte is subtracted from the file size.
		If path <> "" Then
			LenFileAttesa = FileLen(path) - 1
			fmainform.LenDatiInvio = LenFileAttesa
		End If
	End Function
	
	
	
	Public Function ScriviUscitaNP(ByRef filename As String, ByVal NUscita As Integer, ByVal par1 As Integer) As Boolean
		Dim uscita As CUscita
		Dim nfile As Short
		Dim path As String
		Dim app As Byte
		Dim i As Short
		
		uscita = mUscite("U" & VB6.Format(NUscita + 1, "00"))
		If Not uscita Is Nothing Then
			fmainform.ADebug("ScriviUscitaNP: USCITA " & NUscita)
			nfile = FreeFile
			path = NEW_DRV_PATH & "Uscita.dat"
			If System.IO.File.Exists(path) = True Then System.IO.File.Delete(path)
			
			CodOp = &H76S
			FileOpen(nfile, path, OpenMode.Binary)
			FilePut(nfile, CodOp, 1)
			FilePut(nfile, CByte(NUscita), 2)
			
			app = 0
			' Byte 3 collects the manual, ignore-part-set and excluded flags; a defined output
			' adds its Stato low two bits times &H20, in bits 5-6, while an undefined one sets
			' BIT5 only.
			If uscita.Manuale = True Then app = app Or BIT0
			If uscita.IngnoraPartSet = True Then app = app Or BIT1
			If uscita.Esclusa = True Then app = app Or BIT2
			If uscita.Definita = True Then
				app = app Or BIT3 Or CByte((uscita.Stato And &H3S) * &H20S)
			Else
				app = app Or BIT5
			End If
			If uscita.Sicurezza = 1 Then
				app = app Or BIT7 'Non previsti su programmer
			End If
			FilePut(nfile, app, 3)
			
			app = 0
			' Byte 4 flags whether the output has any events in its list.
			If uscita.Item(0) > 0 Then app = app Or BIT2
			FilePut(nfile, app, 4)
			
			' Both times are written as Shorts, so the activation delay fills bytes 5-6 and the
			' duration fills bytes 7-8.
			i = uscita.RitardoAttivazione
			FilePut(nfile, i, 5)
			
			i = uscita.Durata
			FilePut(nfile, i, 7)
			
			FileClose(nfile)
			ScriviUscitaNP = True
			
			' As with lines, the expected length comes from the file named by filename rather than
			' from Uscita.dat.
			LenFileAttesa = FileLen(filename)
			uscita = Nothing
			ScriviUscitaNP = True
		Else
			ScriviUscitaNP = False
		End If
	End Function

End Class
