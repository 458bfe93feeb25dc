' Bridges the UI to the driver object LclCE64DRv: it decodes the keypad's two display lines and
' LED bitfields into ByRef outputs, passes monitor status queries straight through to driver
' properties, and starts EEPROM backup and restore after updating the gauge bar and setting the
' driver's file name. It also runs configuration transfers through shared form state:
' AzioneSelezionata, ReqDaEvadereUp/Dn, NumeroDaScaricare and the LclOptions progress flags. A
' read from the panel starts in StartReadingConfigurationFromDevice, which sets AzioneSelezionata
' to 1, and ends in ApriScaricato, which sets it back to 0 and calls
' EndReadingConfigurationFromDevice. Every send path shown calls StartSendingConfigurationToDevice
' before InviaPresente, and EndSendingConfigurationToDevice clears the flags afterwards. Toolbar
' handlers do nothing while bkgrndActivity is set, and the port combo rebuilds its list from the
' serial ports plus PortaLan.
Option Strict Off
Option Explicit On

Imports UserCE64TLib
Imports Microsoft.Win32
Imports System.Collections.ObjectModel
Imports System.Net.Sockets
Imports CE64TDriver
Imports System.Security.Cryptography
Imports System.Collections.Generic
Imports ScaricoUtente64T
Imports System.IO.Ports


Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form


	''' <summary>
	''' Decodes each display line two characters at a time into one output character, so the output
	''' is half the input length. The first character of a pair is checked only for code 128, which
	''' gives a space. Otherwise the second character is used, with codes 1, 2 and 3 replaced by
	''' Chr(198), Chr(230) and Chr(165). For example, Chr(128)&amp;"A" gives " ", Chr(0)&amp;Chr(2)
	''' gives Chr(230), and Chr(0)&amp;"B" gives "B".
	''' </summary>
	Public Sub LeggiStatoTastiera(ByRef LedRosso As Byte, ByRef LedInserimento As Byte, ByRef LedRete As Byte, ByRef Suono As Short, ByRef Stringa1 As String, ByRef Stringa2 As String, ByRef PosCur1 As Short, ByRef PosCur2 As Short)
		Dim AppStr As String
		Dim StrLine(2) As String
		Dim iIndex As Byte
		Dim TmpStr As String
		AppStr = ""
        StrLine(1) = LclCE64DRv.CE64TDrvKeybLCD1
        StrLine(2) = LclCE64DRv.CE64TDrvKeybLCD2
		' Step 2 walks pair starts 1, 3, 5 and so on. On an odd-length line the last Mid returns a
		' single character, so Left and Right both read that same character.
		For iIndex = 1 To Len(StrLine(1)) Step 2
			TmpStr = Mid(StrLine(1), iIndex, 2)
			' The code-128 test on the first character runs first, so it wins over any
			' substitution the second character would trigger.
			If Asc(Microsoft.VisualBasic.Left(TmpStr, 1)) = 128 Then
				AppStr = AppStr & " "
			ElseIf Asc(Microsoft.VisualBasic.Right(TmpStr, 1)) = 1 Then 
				AppStr = AppStr & Chr(198)
			ElseIf Asc(Microsoft.VisualBasic.Right(TmpStr, 1)) = 2 Then 
				AppStr = AppStr & Chr(230)
            ElseIf Asc(Microsoft.VisualBasic.Right(TmpStr, 1)) = 3 Then
                AppStr = AppStr & Chr(165)
            Else
                AppStr = AppStr & Microsoft.VisualBasic.Right(TmpStr, 1)
			End If
		Next iIndex
		Stringa1 = AppStr
		AppStr = ""
		For iIndex = 1 To Len(StrLine(2)) Step 2
			TmpStr = Mid(StrLine(2), iIndex, 2)
			If Asc(Microsoft.VisualBasic.Left(TmpStr, 1)) = 128 Then
				AppStr = AppStr & " "
			ElseIf Asc(Microsoft.VisualBasic.Right(TmpStr, 1)) = 1 Then 
				AppStr = AppStr & Chr(198)
            ElseIf Asc(Microsoft.VisualBasic.Right(TmpStr, 1)) = 2 Then
                AppStr = AppStr & Chr(230)
            ElseIf Asc(Microsoft.VisualBasic.Right(TmpStr, 1)) = 3 Then
                AppStr = AppStr & Chr(165)
            Else
                AppStr = AppStr & Microsoft.VisualBasic.Right(TmpStr, 1)
			End If
		Next iIndex
		Stringa2 = AppStr
        ' Each LED is a two-bit field in CE64TDrvKeybLed: bits 2-3, 4-5 and 6-7. For example, a
        ' value of 100 (binary 01100100) gives LedRosso = 4\4 = 1, LedInserimento = 32\16 = 2 and
        ' LedRete = 64\64 = 1. Bits 0-1 are not read here.
        LedRosso = (LclCE64DRv.CE64TDrvKeybLed And 12) \ 4
        LedInserimento = (LclCE64DRv.CE64TDrvKeybLed And 48) \ 16
        LedRete = (LclCE64DRv.CE64TDrvKeybLed And 192) \ 64
        Suono = LclCE64DRv.CE64TDrvKeybSound
        PosCur1 = LclCE64DRv.CE64TDrvKeybCurPos1
        PosCur2 = LclCE64DRv.CE64TDrvKeybCurPos2
	End Sub

	Public Sub LeggiStatoTastieraNP(ByRef LedRosso As Byte, ByRef LedInserimento As Byte, ByRef LedRete As Byte, ByRef Suono As Short, ByRef Stringa1 As String, ByRef Stringa2 As String, ByRef PosCur1 As Short, ByRef PosCur2 As Short, ByRef LedFunzione1 As Byte, ByRef LedFunzione2 As Byte, ByRef LedFunzione3 As Byte, ByRef LedFunzione4 As Byte)
		Dim AppStr As String
		Dim StrLine(2) As String
		Dim iIndex As Byte
		Dim TmpStr As String
		AppStr = ""
        StrLine(1) = LclCE64DRv.CE64TDrvKeybLCD1
        StrLine(2) = LclCE64DRv.CE64TDrvKeybLCD2
        For iIndex = 1 To Len(StrLine(1)) Step 2
            TmpStr = Mid(StrLine(1), iIndex, 2)
            If Asc(Microsoft.VisualBasic.Left(TmpStr, 1)) = 128 Then
                AppStr = AppStr & " "
            ElseIf Asc(Microsoft.VisualBasic.Right(TmpStr, 1)) = 1 Then
                AppStr = AppStr & Chr(198)
            ElseIf Asc(Microsoft.VisualBasic.Right(TmpStr, 1)) = 2 Then
                AppStr = AppStr & Chr(230)
            ElseIf Asc(Microsoft.VisualBasic.Right(TmpStr, 1)) = 3 Then
                AppStr = AppStr & Chr(165)
            Else
                AppStr = AppStr & Microsoft.VisualBasic.Right(TmpStr, 1)
            End If
        Next iIndex
        Stringa1 = AppStr
        AppStr = ""
        If Len(StrLine(2)) = 0 Then
            ' non_fare_niente
        ElseIf Asc(Mid(StrLine(2), 2, 1)) = Asc(vbLf) Then
            For iIndex = 1 To Len(StrLine(2)) Step 2
                TmpStr = Mid(StrLine(2), iIndex, 2)
                If iIndex <= 8 Then
                    If Asc(Microsoft.VisualBasic.Left(TmpStr, 1)) = 128 Then
                        AppStr = AppStr & vbNullChar
                    Else
                        AppStr = AppStr & Microsoft.VisualBasic.Right(TmpStr, 1)
                    End If
                Else
                    AppStr = AppStr & " "
                End If
            Next iIndex
        Else
            For iIndex = 1 To Len(StrLine(2)) Step 2
                TmpStr = Mid(StrLine(2), iIndex, 2)
                If Asc(Microsoft.VisualBasic.Left(TmpStr, 1)) = 128 Then
                    AppStr = AppStr & " "
                ElseIf Asc(Microsoft.VisualBasic.Right(TmpStr, 1)) = 1 Then
                    AppStr = AppStr & Chr(198)
                ElseIf Asc(Microsoft.VisualBasic.Right(TmpStr, 1)) = 2 Then
                    AppStr = AppStr & Chr(230)
                ElseIf Asc(Microsoft.VisualBasic.Right(TmpStr, 1)) = 3 Then
                    AppStr = AppStr & Chr(165)
                Else
                    AppStr = AppStr & Microsoft.VisualBasic.Right(TmpStr, 1)
                End If
            Next iIndex
        End If
        Stringa2 = AppStr
        ' In this layout the LEDs start at bit 0: bits 0-1, 2-3 and 4-5. This is one field lower
        ' than in LeggiStatoTastiera, and bits 6-7 are not read.
        LedRosso = LclCE64DRv.CE64TDrvKeybLed And 3
        LedInserimento = (LclCE64DRv.CE64TDrvKeybLed And 12) \ 4
        LedRete = (LclCE64DRv.CE64TDrvKeybLed And 48) \ 16
        Suono = LclCE64DRv.CE64TDrvKeybSound
        ' Four two-bit fields come from CE64TDrvKeybLedFunzione. For example, 27 (binary 00011011)
        ' gives LedFunzione1 = 3, LedFunzione2 = 8\4 = 2, LedFunzione3 = 16\16 = 1 and
        ' LedFunzione4 = 0.
        LedFunzione1 = LclCE64DRv.CE64TDrvKeybLedFunzione And 3
        LedFunzione2 = (LclCE64DRv.CE64TDrvKeybLedFunzione And 12) \ 4
        LedFunzione3 = (LclCE64DRv.CE64TDrvKeybLedFunzione And 48) \ 16
        LedFunzione4 = (LclCE64DRv.CE64TDrvKeybLedFunzione And 192) \ 64
        PosCur1 = LclCE64DRv.CE64TDrvKeybCurPos1
        PosCur2 = LclCE64DRv.CE64TDrvKeybCurPos2
	End Sub

	''' <summary>
	''' Each Monitor function here returns the driver property of the same suffix unchanged. The
	''' first three return Short and the rest return String. Nothing is cached in the form; every
	''' call reads the property again.
	''' </summary>
	Public Function MonitorCentraleAllarmeChiavi() As Short
        MonitorCentraleAllarmeChiavi = LclCE64DRv.CE64DRVMonitorCentraleAllarmeChiavi
	End Function
	Public Function MonitorCentraleGuasti() As Short
        MonitorCentraleGuasti = LclCE64DRv.CE64DRVMonitorCentraleGuasti
	End Function
	Public Function MonitorCentraleSovraccarico() As Short
        MonitorCentraleSovraccarico = LclCE64DRv.CE64DRVMonitorCentraleSovraccarico
	End Function
	Public Function MonitorCentraleStatoAree() As String
        MonitorCentraleStatoAree = LclCE64DRv.CE64DRVMonitorCentraleStatoAree
	End Function
	Public Function MonitorLineeAllarmeAntintrusione() As String
        MonitorLineeAllarmeAntintrusione = LclCE64DRv.CE64DRVMonitorLineeAllarmeAntintrusione
	End Function
	Public Function MonitorLineeAllarmeAntirapina() As String
        MonitorLineeAllarmeAntirapina = LclCE64DRv.CE64DRVMonitorLineeAllarmeAntirapina
	End Function
	Public Function MonitorLineeAllarmeEmergenza() As String
        MonitorLineeAllarmeEmergenza = LclCE64DRv.CE64DRVMonitorLineeAllarmeEmergenza
	End Function
	Public Function MonitorLineeAllarmeMedico() As String
        MonitorLineeAllarmeMedico = LclCE64DRv.CE64DRVMonitorLineeAllarmeMedico
	End Function
	Public Function MonitorLineeAllarmeTecnologico() As String
        MonitorLineeAllarmeTecnologico = LclCE64DRv.CE64DRVMonitorLineeAllarmeTecnologico
	End Function
	Public Function MonitorLineeLineeAperte() As String
        MonitorLineeLineeAperte = LclCE64DRv.CE64DRVMonitorLineeLineeAperte
	End Function
	Public Function MonitorLineeLineeInAllarme() As String
        MonitorLineeLineeInAllarme = LclCE64DRv.CE64DRVMonitorLineeLineeInAllarme
	End Function
	Public Function MonitorLineeTamper() As String
        MonitorLineeTamper = LclCE64DRv.CE64DRVMonitorLineeTamper
	End Function
	Public Function MonitorLineeTempoIngresso() As String
        MonitorLineeTempoIngresso = LclCE64DRv.CE64DRVMonitorLineeTempoIngresso
	End Function
	Public Function MonitorLineeTempoUscita() As String
        MonitorLineeTempoUscita = LclCE64DRv.CE64DRVMonitorLineeTempoUscita
	End Function
	Public Function MonitorLineeInstallate() As String
        MonitorLineeInstallate = LclCE64DRv.CE64DRVMonitorLineeInstallate
	End Function
	Public Function MonitorLineeInserite() As String
        MonitorLineeInserite = LclCE64DRv.CE64DRVMonitorLineeInserite
	End Function
	Public Function MonitorLineeEscluse() As String
        MonitorLineeEscluse = LclCE64DRv.CE64DRVMonitorLineeEscluse
	End Function
	Public Function MonitorLineeInTest() As String
        MonitorLineeInTest = LclCE64DRv.CE64DRVMonitorLineeInTest
	End Function
	''' <summary>
	''' The module groups (keypads, Inseritori, lines, outputs and Ausiliari) each expose the same
	''' seven status properties: tamper, overload, anomalies, installed, excluded, supervision and
	''' low battery.
	''' </summary>
	Public Function MonitorModuloTastiereTamper() As String
        MonitorModuloTastiereTamper = LclCE64DRv.CE64DRVMonitorModuloTastiereTamper
	End Function
	Public Function MonitorModuloTastiereSovraccarico() As String
        MonitorModuloTastiereSovraccarico = LclCE64DRv.CE64DRVMonitorModuloTastiereSovraccarico
	End Function
	Public Function MonitorModuloTastiereAnomalie() As String
        MonitorModuloTastiereAnomalie = LclCE64DRv.CE64DRVMonitorModuloTastiereAnomalie
	End Function
	Public Function MonitorModuloTastiereInstallato() As String
        MonitorModuloTastiereInstallato = LclCE64DRv.CE64DRVMonitorModuloTastiereInstallato
	End Function
	Public Function MonitorModuloTastiereEscluso() As String
        MonitorModuloTastiereEscluso = LclCE64DRv.CE64DRVMonitorModuloTastiereEscluso
	End Function
	Public Function MonitorModuloTastiereSupervisione() As String
        MonitorModuloTastiereSupervisione = LclCE64DRv.CE64DRVMonitorModuloTastiereSupervisione
	End Function
	Public Function MonitorModuloTastiereBatteryLow() As String
        MonitorModuloTastiereBatteryLow = LclCE64DRv.CE64DRVMonitorModuloTastiereBatteryLow
	End Function
	Public Function MonitorModuloInseritoriTamper() As String
        MonitorModuloInseritoriTamper = LclCE64DRv.CE64DRVMonitorModuloInseritoriTamper
	End Function
	Public Function MonitorModuloInseritoriSovraccarico() As String
        MonitorModuloInseritoriSovraccarico = LclCE64DRv.CE64DRVMonitorModuloInseritoriSovraccarico
	End Function
	Public Function MonitorModuloInseritoriAnomalie() As String
        MonitorModuloInseritoriAnomalie = LclCE64DRv.CE64DRVMonitorModuloInseritoriAnomalie
	End Function
	Public Function MonitorModuloInseritoriInstallato() As String
        MonitorModuloInseritoriInstallato = LclCE64DRv.CE64DRVMonitorModuloInseritoriInstallato
	End Function
	Public Function MonitorModuloInseritoriEscluso() As String
        MonitorModuloInseritoriEscluso = LclCE64DRv.CE64DRVMonitorModuloInseritoriEscluso
	End Function
	Public Function MonitorModuloInseritoriSupervisione() As String
        MonitorModuloInseritoriSupervisione = LclCE64DRv.CE64DRVMonitorModuloInseritoriSupervisione
	End Function
	Public Function MonitorModuloInseritoriBatteryLow() As String
        MonitorModuloInseritoriBatteryLow = LclCE64DRv.CE64DRVMonitorModuloInseritoriBatteryLow
	End Function
	Public Function MonitorModuloLineeTamper() As String
        MonitorModuloLineeTamper = LclCE64DRv.CE64DRVMonitorModuloLineeTamper
	End Function
	Public Function MonitorModuloLineeSovraccarico() As String
        MonitorModuloLineeSovraccarico = LclCE64DRv.CE64DRVMonitorModuloLineeSovraccarico
	End Function
	Public Function MonitorModuloLineeAnomalie() As String
        MonitorModuloLineeAnomalie = LclCE64DRv.CE64DRVMonitorModuloLineeAnomalie
	End Function
	Public Function MonitorModuloLineeInstallato() As String
        MonitorModuloLineeInstallato = LclCE64DRv.CE64DRVMonitorModuloLineeInstallato
	End Function
	Public Function MonitorModuloLineeEscluso() As String
        MonitorModuloLineeEscluso = LclCE64DRv.CE64DRVMonitorModuloLineeEscluso
	End Function
	Public Function MonitorModuloLineeSupervisione() As String
        MonitorModuloLineeSupervisione = LclCE64DRv.CE64DRVMonitorModuloLineeSupervisione
	End Function
	Public Function MonitorModuloLineeBatteryLow() As String
        MonitorModuloLineeBatteryLow = LclCE64DRv.CE64DRVMonitorModuloLineeBatteryLow
	End Function
	Public Function MonitorModuloUsciteTamper() As String
        MonitorModuloUsciteTamper = LclCE64DRv.CE64DRVMonitorModuloUsciteTamper
	End Function
	Public Function MonitorModuloUsciteSovraccarico() As String
        MonitorModuloUsciteSovraccarico = LclCE64DRv.CE64DRVMonitorModuloUsciteSovraccarico
	End Function
	Public Function MonitorModuloUsciteAnomalie() As String
        MonitorModuloUsciteAnomalie = LclCE64DRv.CE64DRVMonitorModuloUsciteAnomalie
	End Function
	Public Function MonitorModuloUsciteInstallato() As String
        MonitorModuloUsciteInstallato = LclCE64DRv.CE64DRVMonitorModuloUsciteInstallato
	End Function
	Public Function MonitorModuloUsciteEscluso() As String
        MonitorModuloUsciteEscluso = LclCE64DRv.CE64DRVMonitorModuloUsciteEscluso
	End Function
	Public Function MonitorModuloUsciteSupervisione() As String
        MonitorModuloUsciteSupervisione = LclCE64DRv.CE64DRVMonitorModuloUsciteSupervisione
	End Function
	Public Function MonitorModuloUsciteBatteryLow() As String
        MonitorModuloUsciteBatteryLow = LclCE64DRv.CE64DRVMonitorModuloUsciteBatteryLow
	End Function
	Public Function MonitorUsciteInstallate() As String
        MonitorUsciteInstallate = LclCE64DRv.CE64DRVMonitorUsciteInstallate
	End Function
	Public Function MonitorUsciteAttive() As String
        MonitorUsciteAttive = LclCE64DRv.CE64DRVMonitorUsciteAttive
	End Function
	Public Function MonitorUsciteAttiveM() As String
        MonitorUsciteAttiveM = LclCE64DRv.CE64DRVMonitorUsciteAttiveM
	End Function
	Public Function MonitorUsciteEscluse() As String
        MonitorUsciteEscluse = LclCE64DRv.CE64DRVMonitorUsciteEscluse
	End Function
	Public Function MonitorUsciteManuali() As String
        MonitorUsciteManuali = LclCE64DRv.CE64DRVMonitorUsciteManuali
	End Function
	Public Function MonitorModuloAusiliariTamper() As String
        MonitorModuloAusiliariTamper = LclCE64DRv.CE64DRVMonitorModuloAusiliariTamper
	End Function
	Public Function MonitorModuloAusiliariAnomalie() As String
        MonitorModuloAusiliariAnomalie = LclCE64DRv.CE64DRVMonitorModuloAusiliariAnomalie
	End Function
	Public Function MonitorModuloAusiliariInstallato() As String
        MonitorModuloAusiliariInstallato = LclCE64DRv.CE64DRVMonitorModuloAusiliariInstallato
	End Function
	Public Function MonitorModuloAusiliariEscluso() As String
        MonitorModuloAusiliariEscluso = LclCE64DRv.CE64DRVMonitorModuloAusiliariEscluso
	End Function
	Public Function MonitorModuloAusiliariSupervisione() As String
        MonitorModuloAusiliariSupervisione = LclCE64DRv.CE64DRVMonitorModuloAusiliariSupervisione
	End Function
	Public Function MonitorModuloAusiliariBatteryLow() As String
        MonitorModuloAusiliariBatteryLow = LclCE64DRv.CE64DRVMonitorModuloAusiliariBatteryLow
	End Function
	Public Function MonitorModuloAusiliariSovraccarico() As String
        MonitorModuloAusiliariSovraccarico = LclCE64DRv.CE64DRVMonitorModuloAusiliariSovraccarico
	End Function
	''' <summary>
	''' Passes 0, 31 and the block number to AggiornaGaugeBar. It then stores the file name in the
	''' driver, where NomeFile() reads it back, and only after that starts the EEPROM download for
	''' that block.
	''' </summary>
	Public Sub ConfBackUp(ByVal NEEPROM As Byte, ByRef NomeFile As String, ByRef StrStato As String)
        AggiornaGaugeBar(0, 31, NEEPROM, StrStato)
		LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaEEPROM(NEEPROM)
	End Sub

	''' <summary>
	''' Same sequence as ConfBackUp, but with a Short block number, 511 as the upper gauge argument,
	''' and the NP download call.
	''' </summary>
	Public Sub ConfBackUpNP(ByVal NEEPROM As Short, ByRef NomeFile As String, ByRef StrStato As String)
        AggiornaGaugeBar(0, 511, NEEPROM, StrStato)
		LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaEEPROMNP(NEEPROM)
	End Sub

	''' <summary>
	''' Restore counterpart of ConfBackUp: same gauge update and file name assignment, then
	''' CE64TDrvInviaEEPROM sends the block.
	''' </summary>
	Public Sub ConfRestore(ByVal NEEPROM As Byte, ByRef NomeFile As String, ByRef StrStato As String)
        AggiornaGaugeBar(0, 31, NEEPROM, StrStato)
		LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaEEPROM(NEEPROM)
	End Sub

	Public Sub ConfRestoreNP(ByVal NEEPROM As Short, ByRef NomeFile As String, ByRef StrStato As String)
        ' The gauge receives 511 - NEEPROM rather than NEEPROM. As the block number counts down
        ' from 511 to 0, the value passed rises from 0 to 511; ConfRestore passes the block number
        ' directly.
        AggiornaGaugeBar(0, 511, 511 - NEEPROM, StrStato)
		LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaEEPROMNP(NEEPROM)
	End Sub

	''' <summary>
	''' Builds a fresh CCentrale used only for monitoring. The model is applied through
	''' AggiornaModello and assigned before CreaStruttura, and the on-board lines are removed after
	''' the structure exists. Menus are disabled, AzioneSelezionata is set to 6, and then the
	''' complete download state machine starts.
	''' </summary>
	Public Sub ApriMonitor()
		CentraleXMonitor = New CCentrale
		AggiornaModello(CByte(ModelloDaCentrale))
		CentraleXMonitor.ModelloCentrale = ModelloDaCentrale
		CentraleXMonitor.CreaStruttura()
		CentraleXMonitor.EliminaLineeOnBoard()
		fmainform.SetAllMenu(False)
		AzioneSelezionata = 6
        SM_Scarico.IniziaScaricoCompletoSM()
	End Sub

	''' <summary>
	''' Locks the UI and creates a new download target. Only when the current panel is an EvoPlant
	''' does the target copy its Numero, get marked connected, build its structure and set its
	''' on-board outputs; otherwise it is left as a plain new CCentrale. The read flags are then set
	''' through StartReadingConfigurationFromDevice.
	''' </summary>
	Public Sub ScaricaPresente()
		SetAllMenu(False)
        cmdChSessione.Enabled = False
		BloccaChildForm(False)
		CentraleXScarico = New CCentrale
		If Not CentraleCorrente Is Nothing Then
			If CentraleCorrente.IsEvoPlant Then
				CentraleXScarico.Numero = CentraleCorrente.Numero
				CentraleXScarico.Connessa = True
				CentraleXScarico.CreaStruttura()
				CentraleXScarico.ImpostaUsciteOnBoard()
			End If
		End If
        StartReadingConfigurationFromDevice()
	End Sub

	''' <summary>
	''' For an EvoPlant, the current panel object itself becomes CentraleXScarico, so the download
	''' works on that same instance. For any other panel, it is disconnected and cleared, and then
	''' ScaricaPresente runs; with CentraleCorrente now Nothing, that call builds an unconfigured
	''' target. Nothing happens when there is no current panel.
	''' </summary>
	Public Sub ScaricaPresenteModificata()
		If Not CentraleCorrente Is Nothing Then
			If CentraleCorrente.IsEvoPlant Then
				SetAllMenu(False)
                cmdChSessione.Enabled = False
				BloccaChildForm(False)
				CentraleXScarico = CentraleCorrente
                StartReadingConfigurationFromDevice()
			Else
				CentraleCorrente.Connessa = False
				CentraleCorrente = Nothing
				AbilitaMenu()
				ScaricaPresente()
			End If
		End If
	End Sub

	''' <summary>
	''' Switches to action 2 with the download counter and ReqDaEvadereDn reset. The toolbar send
	''' paths call StartSendingConfigurationToDevice before this so that UploadInProgress is already
	''' set.
	''' </summary>
	Public Sub InviaPresente()
		SetAllMenu(False)
        cmdChSessione.Enabled = False
		BloccaChildForm(False)
		NumeroDaScaricare = 0
		AzioneSelezionata = 2
        ReqDaEvadereDn = CE64TDrv.OpCodeConst.NULL
	End Sub

	''' <summary>
	''' Completes a read from the panel. It resets AzioneSelezionata and ReqDaEvadereUp, clears the
	''' status bar icon, marks the panel connected, dumps its CRC, re-enables menus, opens the
	''' downloaded plant and saves it. The read flags are closed at the very end.
	''' </summary>
	Public Sub ApriScaricato(ByVal AllOk As Boolean)
        Dim TmpConnessa As Boolean = True
        Dim mm() As Byte
        Dim c As String
        c = "inizio"
        ADebug(c)
        AzioneSelezionata = 0
        fmainform.ReqDaEvadereUp = CE64TDrv.OpCodeConst.NULL
        fmainform.sbStatusBar.Items.Item(0).Image = Nothing


        If Not CentraleCorrente Is Nothing Then
            CentraleCorrente.Connessa = True
        End If

        ReDim mm(105)

        If Not IsNothing(CentraleCorrente) Then
            c = "crc centrale"
            ADebug(c)
            With CentraleCorrente
                DumpCRC(.CodiceCRC)
            End With
        End If

        fmainform.SetAllMenu(True)
        fmainform.ApriImpiantoScaricato(AllOk)
        ' TmpConnessa actually holds the Nuovo flag. It is read before SalvaImpianto and written
        ' back afterwards, so the save cannot leave Nuovo changed. CentraleCorrente is tested
        ' again each time because ApriImpiantoScaricato runs in between.
        If Not IsNothing(CentraleCorrente) Then
            TmpConnessa = CentraleCorrente.Nuovo
        End If

        fmainform.SalvaImpianto(False, False, True)

        If Not IsNothing(CentraleCorrente) Then
            CentraleCorrente.Nuovo = TmpConnessa
        End If

        ' In standalone mode this whole block is skipped. Otherwise, with ExitOnCompletion set and
        ' a successful transfer, exit code 0 is set and the form is closed; Close returns, so
        ' EndReadingConfigurationFromDevice below still runs.
        If Not fmainform.standAloneMode Then
            If LclOptions.VirtualKeyboardMode Then
                AttivaSessione(True)
            End If

            If LclOptions.ExitOnCompletion And AllOk Then
                LclOptions.ExitCode = 0
                Close()
            End If
        End If

        EndReadingConfigurationFromDevice()
        c = "Fine"
        ADebug(c)
	End Sub


	''' <summary>
	''' Communication is reset only if the driver reports 0 from CambiaSessione. The session
	''' interface type then chooses the next step: 0 reads the panel when no child form is open, or
	''' otherwise just reconnects the current panel and restores the menus; 1 shows the keypad form;
	''' 2 opens the monitor. Other type values do nothing. Login runs whether or not the switch
	''' succeeded.
	''' </summary>
	Public Sub CambiaSessione()
		If LclCE64DRv.CE64TDrvCambiaSessione() = 0 Then
			ResetComunicazione()
			Select Case LclCE64DRv.CE64TDrvTipoInterfacciaSessione
				Case 0
					If frmChildren.Count = 0 Then
                        fmainform.cmdChSessione.Enabled = False
						fmainform.ScaricaPresente()
					Else
						If Not CentraleCorrente Is Nothing Then
							CentraleCorrente.Connessa = True
						End If
						fmainform.SetAllMenu(True)
                        fmainform.cmdChSessione.Enabled = True
					End If
				Case 1
                    fmainform.cmdChSessione.Enabled = True
					frmTastiera.Show()
				Case 2
					AzioneSelezionata = 6
                    fmainform.cmdChSessione.Enabled = False
					fmainform.ApriMonitor()
			End Select
		End If
		Login()
	End Sub

	''' <summary>
	''' Returns the file name last stored in the driver by the backup, restore or download methods.
	''' </summary>
	Public Function NomeFile() As String
        NomeFile = LclCE64DRv.CE64TDrvNomeFile
	End Function

	Public Sub RipristinaDaIcona()
		Text = My.Application.Info.Title
		WindowState = FormWindowState.Maximized
	End Sub

	''' <summary>
	''' The status text is shown in the caption only while the window is minimized. In any other
	''' state the application title is restored.
	''' </summary>
	Public Sub ScriviCaption(ByRef StrStato As String)
        If fmainform.WindowState = FormWindowState.Minimized Then
            fmainform.Text = StrStato
        Else
            fmainform.Text = My.Application.Info.Title
        End If
	End Sub

	''' <summary>
	''' Passes 0, 1 and 1 to AggiornaGaugeBar together with the status text.
	''' </summary>
	Public Sub AttesaCalcoloCRC(ByRef StrStato As String)
		AggiornaGaugeBar(0, 1, 1, StrStato)
	End Sub
	
	''' <summary>
	''' Stores the file name in the driver and starts the full panel download. It always returns
	''' True, whatever the driver does.
	''' </summary>
	Public Function ScaricaCentrale(ByRef nomefile As String, ByVal index As Integer, ByVal family As Integer, ByVal group As Integer) As Boolean
        LclCE64DRv.CE64TDrvNomeFile = nomefile
        LclCE64DRv.CE64TDrvScaricaCentrale()
		ScaricaCentrale = True
	End Function
	
	''' <summary>
	''' Same pattern as ScaricaCentrale, but for the CRC_B download; it also always returns True.
	''' </summary>
	Public Function ScaricaCRC_B(ByRef nomefile As String, ByVal index As Integer, ByVal family As Integer, ByVal group As Integer) As Boolean
		LclCE64DRv.CE64TDrvNomeFile = nomefile
        LclCE64DRv.CE64TDrvScaricaCRC_B()
		ScaricaCRC_B = True
	End Function
	
	
	''' <summary>
	''' The popup is hidden and emptied first. It is reshown only when the given menu item has at
	''' least one drop-down item.
	''' </summary>
	Private Sub PopupMenu(ByVal mnuStrip As ToolStripMenuItem)
		mnuVisToolBarPopup.Hide()
		mnuVisToolBarPopup.Items.Clear()

		If mnuStrip.DropDownItems.Count > 0 Then
			mnuVisToolBarPopup.Show()
		End If
	End Sub

    ''' <summary>
    ''' The modem checkbox and baud-rate combo are shown only for a selected port whose text does
    ''' not contain "IP", such as a COM port. With no selection, both are hidden.
    ''' </summary>
    Private Sub EnableDisableControls()
        If cmbPort.SelectedItem IsNot Nothing Then
            If cmbPort.SelectedItem.ToString.Contains("IP") Then
                chkModem.Visible = False
                cmbBps.Visible = False
            Else
                chkModem.Visible = True
                cmbBps.Visible = True
            End If
        Else
            chkModem.Visible = False
            cmbBps.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Opening is cancelled while background work runs or while the current panel is connected.
    ''' With no current panel, the menu always opens.
    ''' </summary>
    Private Sub mnuVisToolBarPopup_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles mnuVisToolBarPopup.Opening
        If CentraleCorrente IsNot Nothing Then
            e.Cancel = bkgrndActivity Or CentraleCorrente.Connessa
        End If
    End Sub

    Public ReadOnly Property ClientAreaHeight As Integer
        Get
            Return m_ClientAreaHeight
        End Get
    End Property

    ''' <summary>
    ''' FromSaveBtn is raised before saving so the send-completion logic knows the save button
    ''' started it; EndSendingConfigurationToDevice clears it. Modificato is cleared only when
    ''' SalvaImpianto reports success.
    ''' </summary>
    Private Sub _tlbStandard_Button3_Click(sender As Object, e As EventArgs) Handles _tlbStandard_Button3.Click
        If Not bkgrndActivity Then
            If CentraleCorrente IsNot Nothing Then
                LclOptions.FromSaveBtn = True
                If SalvaImpianto(CentraleCorrente.Nuovo, True, False) Then
                    CentraleCorrente.Modificato = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The button's ImageKey, set by the two drop-down items below, decides between preview
    ''' ("Anteprima") and direct print.
    ''' </summary>
    Private Sub _tlbStandard_Button5_Click(sender As Object, e As EventArgs) Handles _tlbStandard_Button5.ButtonClick
        If Not bkgrndActivity Then
            If _tlbStandard_Button5.ImageKey = "Anteprima" Then
                StampaImpianto(True)
            Else
                StampaImpianto(False)
            End If
        End If
    End Sub

    Private Sub _tlbStandard_Button5_ButtonMenu1_Click(sender As Object, e As EventArgs) Handles _tlbStandard_Button5_ButtonMenu1.Click
        If Not bkgrndActivity Then
            _tlbStandard_Button5.ImageKey = "Anteprima"
        End If
    End Sub
    Private Sub _tlbStandard_Button5_ButtonMenu2_Click(sender As Object, e As EventArgs) Handles _tlbStandard_Button5_ButtonMenu2.Click
        If Not bkgrndActivity Then
            _tlbStandard_Button5.ImageKey = "Stampa"
        End If
    End Sub

    ''' <summary>
    ''' A send is allowed only for a connected panel. The upload flags are set before InviaPresente
    ''' switches AzioneSelezionata to 2.
    ''' </summary>
    Private Sub _tlbStandard_Button7_Click(sender As Object, e As EventArgs) Handles _tlbStandard_Button7.ButtonClick
        If Not bkgrndActivity Then
            If CentraleCorrente IsNot Nothing Then
                If CentraleCorrente.Connessa Then
                    LclOptions.FromDownloadBtn = True
                    StartSendingConfigurationToDevice()
                    fmainform.InviaPresente()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' A re-read runs only for a connected panel, but the button image is reset to "DnLoad" in
    ''' every case.
    ''' </summary>
    Private Sub _tlbStandard_Button7_ButtonMenu1_Click(sender As Object, e As EventArgs) Handles _tlbStandard_Button7_ButtonMenu1.Click
        If CentraleCorrente IsNot Nothing Then
            If CentraleCorrente.Connessa Then
                fmainform.ScaricaPresenteModificata()
            End If
        End If
        _tlbStandard_Button7.ImageKey = "DnLoad"
    End Sub
    Private Sub _tlbStandard_Button7_ButtonMenu2_Click(sender As Object, e As EventArgs) Handles _tlbStandard_Button7_ButtonMenu2.Click
        If CentraleCorrente IsNot Nothing Then
            If CentraleCorrente.Connessa Then
                LclOptions.FromDownloadBtn = True
                StartSendingConfigurationToDevice()
                fmainform.InviaPresente()
            End If
        End If
        _tlbStandard_Button7.ImageKey = "DnLoad"
    End Sub

    Private Sub cmbPort_Click(sender As Object, e As EventArgs) Handles cmbPort.Click
        aggiornaListaPorte()

    End Sub

    ''' <summary>
    ''' The list holds the serial port names reported by the system, with PortaLan appended as the
    ''' last entry.
    ''' </summary>
    Private Sub aggiornaListaPorte()
        ' elenco delle porte su pc
        Dim myPorts As New ArrayList
        'ottengo tutti gli oggetti SerialPort
        Dim sss = System.IO.Ports.SerialPort.GetPortNames()
        Dim l = sss.ToList

        myPorts.AddRange(l)
        myPorts.Add(PortaLan)

        updateList(cmbPort.ComboBox, myPorts.ToArray(Type.GetType("System.String")))

    End Sub

    ''' <summary>
    ''' The DataSource is replaced only when the list content differs, so an unchanged list is not
    ''' rebound. The previous selection is read from and restored to cmbPort.ComboBox, and
    ''' bNoSavePar is held True while the binding and selection change. On the first call, the
    ''' DataSource is set to s, so the comparison that follows finds no difference.
    ''' </summary>
    Private Sub updateList(ByVal c As ComboBox, ByVal s() As String)
        If s Is Nothing Then Exit Sub
        If cmbPort Is Nothing Then Exit Sub
        If c Is Nothing Then Exit Sub
        Dim selected As Object
        selected = cmbPort.ComboBox.SelectedItem
        bNoSavePar = True
        If c.DataSource Is Nothing Then c.DataSource = s
        Dim cur() As String
        cur = CType(c.DataSource, String())
        If cur.Length <> s.Length Then
            c.DataSource = s
        Else
            If areDifferent(cur, s) Then
                c.DataSource = s
            End If
        End If

        cmbPort.ComboBox.SelectedItem = selected
        bNoSavePar = False

    End Sub

    ''' <summary>
    ''' Compares the arrays position by position and stops at the first mismatch. For example,
    ''' {"COM1","IP"} against {"COM3","IP"} returns True at index 0. Arrays of different lengths are
    ''' always different.
    ''' </summary>
    Private Function areDifferent(ByVal s1() As String, ByVal s2() As String) As Boolean
        Dim differnt As Boolean
        Dim i As Integer
        differnt = False
        If s1.Length = s2.Length Then
            For i = 0 To s1.Length - 1
                If s1(i) <> s2(i) Then
                    differnt = True
                    Exit For
                End If
            Next
        Else
            differnt = True
        End If
        areDifferent = differnt
    End Function


    ''' <summary>
    ''' Returns True only outside standalone mode and only when all of these hold: ExitOnCompletion
    ''' is off, CreatePlant is negative, BackGround and VirtualKeyboardMode are off, and no upload
    ''' has been executed or is in progress. In addition, the flow must not come from the download
    ''' button, and no download may be in progress. Any other combination gives False.
    ''' </summary>
    Private Function ShallSendConfigurationToDevice() As Boolean
        Dim result As Boolean
        result = False
        If standAloneMode Then
        Else
            If Not LclOptions.ExitOnCompletion Then
                If LclOptions.CreatePlant < 0 Then
                    If Not LclOptions.BackGround Then
                        If Not LclOptions.VirtualKeyboardMode Then
                            If Not LclOptions.UploadExecuted Then
                                If Not LclOptions.UploadInProgress Then
                                    If Not LclOptions.FromDownloadBtn Then
                                        If Not LclOptions.DownloadInProgress Then
                                            result = True
                                        Else 'If Not LclOptions.DownloadInProgress Then'
                                        End If 'If Not LclOptions.DownloadInProgress Then'
                                    Else 'If Not LclOptions.FromDownloadBtn Then'
                                    End If 'If Not LclOptions.FromDownloadBtn Then'
                                Else 'If Not LclOptions.UploadInProgress Then'
                                End If 'If Not LclOptions.UploadInProgress Then'
                            Else 'If Not LclOptions.UploadExecuted Then'
                            End If 'If Not LclOptions.UploadExecuted Then'
                        Else 'If Not LclOptions.VirtualKeyboardMode Then'
                        End If 'If Not LclOptions.VirtualKeyboardMode Then'
                    Else 'If Not LclOptions.BackGround Then'
                    End If 'If Not LclOptions.BackGround Then'
                Else ' If LclOptions.CreatePlant <0 then not plant is created for a panel which name is being edited
                End If
            Else 'If Not LclOptions.ExitOnCompletion Then'
            End If 'If Not LclOptions.ExitOnCompletion Then'
        End If ' If standAloneMode Then '
        Return result
    End Function
    ''' <summary>
    ''' Marks an upload as running and not yet executed. SendingConfigurationToDevice reports this
    ''' flag.
    ''' </summary>
    Private Sub StartSendingConfigurationToDevice()
        LclOptions.UploadInProgress = True
        LclOptions.UploadExecuted = False

    End Sub
    ''' <summary>
    ''' Marks a read as running and resets the download counter and pending request. It sets
    ''' AzioneSelezionata to 1.
    ''' </summary>
    Private Sub StartReadingConfigurationFromDevice()
        LclOptions.DownloadInProgress = True
        LclOptions.DownloadFinished = False
        NumeroDaScaricare = 0
        ReqDaEvadereUp = CE64TDrv.OpCodeConst.NULL
        AzioneSelezionata = 1
    End Sub
    ''' <summary>
    ''' Closes the read state opened by StartReadingConfigurationFromDevice. ApriScaricato calls it
    ''' as its final step.
    ''' </summary>
    Private Sub EndReadingConfigurationFromDevice()
        LclOptions.DownloadInProgress = False
        LclOptions.DownloadFinished = True

    End Sub

    ''' <summary>
    ''' UploadExecuted is cleared when the send came from the save or download button. The exit
    ''' check must read UploadInProgress before the flag is reset below. Close returns, so the three
    ''' flags are still reset afterwards.
    ''' </summary>
    Sub EndSendingConfigurationToDevice()

        If LclOptions.FromSaveBtn Or LclOptions.FromDownloadBtn Then
            LclOptions.UploadExecuted = False
        End If


        If LclOptions.ExitOnCompletion And LclOptions.UploadInProgress Then
            LclOptions.ExitCode = 0
            Close()
        End If

        LclOptions.UploadInProgress = False
        LclOptions.FromSaveBtn = False
        LclOptions.FromDownloadBtn = False

    End Sub
    ''' <summary>
    ''' True between StartSendingConfigurationToDevice and EndSendingConfigurationToDevice.
    ''' </summary>
    Private Function SendingConfigurationToDevice() As Boolean
        Return LclOptions.UploadInProgress
    End Function


End Class
