' Lets the main form drive a panel through the driver object LclCE64DRv and keep the interface in
' step with it. It starts downloads and uploads of module serial files and opens a downloaded
' panel as a document. It encrypts or decrypts codes one byte at a time through the driver, and
' enables menus and toolbar items by connection, session type and operator level.
' LeggiParametriCom and SalvaParametriCom move the same settings between Param.dat, the CCParam
' record, the m-prefixed fields and the driver. Connetti opens or closes the link and
' AttivaSessione starts or ends a session; both lean on SetAllMenu to refresh the menus
' afterwards.
#Region "Option declarations"

Imports System.IO
Imports Microsoft.VisualBasic.Compatibility

#End Region

#Region "Class"
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Methods"

#Region "Comunicazione con la centrale"
    ''' <summary>
    ''' Does nothing unless the driver reports connection state 7. Otherwise it shows the gauge
    ''' text, hands the file name to the driver and starts the download. The same localized string
    ''' 1630 is used for the gauge and the caption.
    ''' </summary>
    Public Sub ScaricaSerialsMod(ByRef NomeFile As String)

        If LclCE64DRv.CE64TDrvStatoConnessione <> 7 Then Exit Sub

        AggiornaGaugeBar(0, 1, 1, GetLocaleString(IDLingua, "str" & 1630))
        ' The driver's download call takes no arguments, so the target file name must be set on
        ' the driver before the call.
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaSerialsMod()
        fmainform.ScriviCaption(GetLocaleString(IDLingua, "str" & 1630))

    End Sub

    ''' <summary>
    ''' Sets the file name and sends the serials for the given family and group. Unlike the download
    ''' routines, it does not check the connection state first.
    ''' </summary>
    Public Sub InviaSerialsModNP(ByRef NomeFile As String, ByVal nFamiglia As Integer, ByVal nGruppo As Integer)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaSerialsModNP(nFamiglia, nGruppo)
    End Sub

    ''' <summary>
    ''' Returns False without touching the driver when the connection state is not 7. True only
    ''' means the download request was issued to the driver, not that it completed.
    ''' </summary>
    Public Function ScaricaSerialsModNP(ByRef nomefile As String, ByVal index As Integer, ByVal family As Integer, ByVal group As Integer) As Boolean

        If (LclCE64DRv.CE64TDrvStatoConnessione <> 7) Then Return False

        LclCE64DRv.CE64TDrvNomeFile = nomefile
        LclCE64DRv.CE64TDrvScaricaSerialsModNP(family, group)
        Return True
    End Function

    ' apre l'impianto scaricato dalla centrale, se tutto ok,  AllOk=True
    Public Sub ApriImpiantoScaricato(ByVal AllOk As Boolean)

        Dim pfrmObj As frmDocument
        Dim LclImpObj As CCentrale
        Dim I As Integer
        Dim strT As String

        ' AllOk True means the download finished well. Otherwise the pending panel object is
        ' dropped and a localized message is shown.
        If AllOk Then
            ' A new document is created when no child form is open or the downloaded panel is not
            ' yet in ElencoCentrali. Otherwise the already open document for that panel is
            ' refreshed in place.
            If frmChildren.Count = 0 Or ElencoCentrali.Contains(CentraleXScarico) = False Then
                If standAloneMode Then RipristinaDaIcona()
                ' Finds the smallest positive number not yet used as a child form key, giving up
                ' at 1000. For example, with children "1" and "2" open, the loop stops at I = 3.
                I = 0
                Do
                    I = I + 1
                Loop While frmChildren.Contains(CStr(I)) And I < 1000
                CentraleXScarico.Numero = I
                CentraleXScarico.Nuovo = True
                CentraleXScarico.NomeFile = ""
                ' An empty name or description defaults to the localized string 1050 plus the
                ' panel number, so panel 3 gets that text followed by " 3".
                If CentraleXScarico.Nome = "" Then CentraleXScarico.Nome = Trim(GetLocaleString(IDLingua, "str" & 1050)) & " " & CentraleXScarico.Numero
                If CentraleXScarico.Descrizione = "" Then CentraleXScarico.Descrizione = Trim(GetLocaleString(IDLingua, "str" & 1050)) & " " & CentraleXScarico.Numero
                CentraleXScarico.Connessa = True
                ' The object returned by Aggiungi becomes the current panel, and the later checks
                ' read it rather than CentraleXScarico.
                CentraleCorrente = ElencoCentrali.Aggiungi(CentraleXScarico)
                'controllo moduli sconosciuti
                If CentraleCorrente.Rilevato_ModuloSconosciuto Then MsgBox(GetLocaleString(IDLingua, "str" & 8122), vbOKOnly, My.Application.Info.Title)
                ImpostaNuovoImpianto()
            Else
                LclImpObj = CentraleXScarico
                ' The open document is found by the panel number as a string, the same key the
                ' numbering loop above tests. Its trees and picture are then rebuilt from the
                ' freshly downloaded data.
                pfrmObj = frmChildren.Item(CStr(LclImpObj.Numero))
                pfrmObj.InitTreeCentrale()
                pfrmObj.InitTreeHardWare()
                pfrmObj.RipristinaPicDocument()
                pfrmObj = Nothing
                AbilitaMenu()
            End If
            cmdChSessione.Enabled = True
        Else
            If standAloneMode Then
                RipristinaDaIcona()
            End If
            ' Clearing the pending download means a later call cannot reopen stale data.
            CentraleXScarico = Nothing
            MsgBox(GetLocaleString(IDLingua, "str" & 8002), vbOKOnly, My.Application.Info.Title)
        End If

    End Sub

    ''' <summary>
    ''' The request result, Cripta and DeCripta calls below are thin pass-throughs, each returning
    ''' the driver's value for a single Short.
    ''' </summary>
    Public Function ResetRisultatoRichiesta() As Short
        ResetRisultatoRichiesta = LclCE64DRv.CE64TDrvResetRisultatoRichiesta
    End Function

    Public Function CifraDato(ByRef Dato As Short) As Short
        CifraDato = LclCE64DRv.CE64TDrvCripta(Dato)
    End Function

    Public Function DecifraDato(ByRef Dato As Short) As Short
        DecifraDato = LclCE64DRv.CE64TDrvDeCripta(Dato)
    End Function

    ''' <summary>
    ''' Turns the byte array into a string and runs every character except Chr(255) through the
    ''' driver's CE64TDrvCifraFile. The value is read back from the variable passed in. Bytes equal
    ''' to 255 are copied unchanged, so the output has as many bytes as the input. For example, {65,
    ''' 255} yields the driver's result for 65 followed by 255.
    ''' </summary>
    Public Function CifraCodice(ByRef Usercode() As Byte) As Byte()

        Dim Chiaro As Short
        Dim Cifrato As Short
        Dim strApp As New VB6.FixedLengthString(1)
        Dim strAppS As String
        Dim strAppCif As String
        Dim I As Short

        strAppS = BytesArrayToString(Usercode)
        strAppCif = ""
        For I = 1 To Len(strAppS)
            strApp.Value = Mid(strAppS, I, 1)
            If strApp.Value = Chr(255) Then
                strAppCif = strAppCif & strApp.Value
            Else
                Chiaro = Asc(strApp.Value)
                ' The encrypted value is taken from Chiaro after this call, not from a return
                ' value.
                LclCE64DRv.CE64TDrvCifraFile(Chiaro)
                Cifrato = Chiaro
                strAppCif = strAppCif & Chr(Cifrato)
            End If
        Next I
        CifraCodice = StringToBytesArray(strAppCif)

    End Function

    ''' <summary>
    ''' Mirror of CifraCodice. Every character except Chr(255) is passed through
    ''' CE64TDrvDeCifraFile, and the result is read back from Cifrato. Bytes equal to 255 are kept
    ''' as they are, so the length is preserved.
    ''' </summary>
    Public Function DecifraCodice(ByRef Usercode() As Byte) As Byte()

        Dim DeCifrato As Short
        Dim DeCifrCodice() As Byte
        Dim Cifrato As Short
        Dim strApp As New VB6.FixedLengthString(1)
        Dim strAppS As String
        Dim strAppDeCif As String
        Dim I As Short

        strAppS = BytesArrayToString(Usercode)
        strAppDeCif = ""
        For I = 1 To Len(strAppS)
            strApp.Value = Mid(strAppS, I, 1)
            If strApp.Value = Chr(255) Then
                strAppDeCif = strAppDeCif & strApp.Value
            Else
                Cifrato = Asc(strApp.Value)
                LclCE64DRv.CE64TDrvDeCifraFile(Cifrato)
                DeCifrato = Cifrato
                strAppDeCif = strAppDeCif & Chr(DeCifrato)
            End If
        Next I
        DecifraCodice = StringToBytesArray(strAppDeCif)

    End Function

#End Region

#Region " Setup Comunicazione "
    ''' <summary>
    ''' LFlag is the global on/off switch. Items that need a live panel also require
    ''' CentraleCorrente.Connessa, which counts as False when there is no current panel. After
    ''' these, the operator level decides backup, restore and New, and the session type decides the
    ''' file, options and connection menus.
    ''' </summary>
    Public Sub SetAllMenu(ByVal LFlag As Boolean)

        Dim strAppo As String
        Dim I As Short
        Dim Bck0 As Boolean
        Dim Bck1 As Boolean
        Dim BckXCE64 As Boolean
        Dim UsaBkPwd As Boolean
        Dim CentraleConnessa As Boolean
        Dim BckBPwd As Boolean

        If CentraleCorrente IsNot Nothing Then CentraleConnessa = CentraleCorrente.Connessa Else CentraleConnessa = False

        ' Menu File
        fmainform.mnuUpload.Enabled = (LFlag And CentraleConnessa)
        fmainform.mnuDownLoad.Enabled = (LFlag And CentraleConnessa)
        ' Toolbar
        fmainform.tlbStandard.Items(6).Enabled = (LFlag And CentraleConnessa)
        CType(fmainform.tlbStandard.Items(6), System.Windows.Forms.ToolStripSplitButton).DropDownItems(0).Enabled = (LFlag And CentraleConnessa)
        CType(fmainform.tlbStandard.Items(6), System.Windows.Forms.ToolStripSplitButton).DropDownItems(1).Enabled = (LFlag And CentraleConnessa)
        ' This button is available only while no child document is open.
        fmainform.ToolStripButton1.Enabled = LFlag And frmChildren.Count = 0
        fmainform.tspRepository.Enabled = LFlag
        fmainform.mnuWizard.Enabled = LFlag
        fmainform.mnuScaricoEventi.Enabled = (LFlag And CentraleConnessa)

        ' Both manufacturer levels and the specialized technician and installer levels lose
        ' backup, restore and New whatever LFlag is.
        If OperatoreCorrente.Livello = UserCE64T.COperatore.CE64TLivelli.Manifatturiero Or OperatoreCorrente.Livello = UserCE64T.COperatore.CE64TLivelli.Head_Manufacturer Then
            fmainform.mnuBackUp.Item(0).Enabled = False 'Backup On Disk
            fmainform.mnuBackUp.Item(1).Enabled = False 'Restore from File...
            fmainform.mnuNuovo.Enabled = False 'New
            fmainform.tlbStandard.Items(0).Enabled = False 'nuovo
        ElseIf OperatoreCorrente.Livello = UserCE64T.COperatore.CE64TLivelli.Tecnico_specializzato Or OperatoreCorrente.Livello = UserCE64T.COperatore.CE64TLivelli.Installatore Then
            fmainform.mnuBackUp.Item(0).Enabled = False 'Backup On Disk
            fmainform.mnuBackUp.Item(1).Enabled = False  'Restore from File...
            fmainform.mnuNuovo.Enabled = False 'New
            fmainform.tlbStandard.Items(0).Enabled = False 'nuovo
        Else
            ' For other operator levels, restore needs a complete backup on disk. For the DEFENDER
            ' family, all 512 files EEPR000.dat to EEPR511.dat must exist under NEW_BCK_PATH, and
            ' the first missing one stops the scan. For example, page 7 is looked for as
            ' EEPR007.dat. For other families BckXCE64 stays True.
            BckXCE64 = True
            Dim NumPag As Short
            Dim LName As String
            Select Case fmainform.FamigliaCentrale
                Case Pelromex.Utils.PanelFamily.DEFENDER
                    For NumPag = 0 To 511
                        LName = String.Concat(NEW_BCK_PATH, "EEPR", VB6.Format(NumPag, "000"), ".dat")
                        If File.Exists(LName) = False Then BckXCE64 = False : Exit For
                    Next NumPag
                Case Else
            End Select

            fmainform.mnuBackUp.Item(1).Enabled = (LFlag And CentraleConnessa And BckXCE64) 'Restore from File...
            fmainform.mnuBackUp.Item(0).Enabled = (LFlag And CentraleConnessa)    'Backup On Disk
            ' New is off by default and is turned back on only in a plant-management session with
            ' no panel connected.
            fmainform.mnuNuovo.Enabled = False 'New
            fmainform.tlbStandard.Items(0).Enabled = False 'nuovo
            If LclCE64DRv.CE64TDrvTipoInterfacciaSessione = CE64TDriver.ConsoleType.CE64GestioneImpianto Then
                fmainform.mnuNuovo.Enabled = (LFlag And (Not CentraleConnessa))
                fmainform.tlbStandard.Items(0).Enabled = (LFlag And (Not CentraleConnessa))
            End If

        End If

        Select Case LclCE64DRv.CE64TDrvTipoInterfacciaSessione
            Case CE64TDriver.ConsoleType.CE64GestioneImpianto
                If fmainform.mnuApri.Enabled <> (LFlag And (Not CentraleConnessa)) Then fmainform.mnuApri.Enabled = (LFlag And (Not CentraleConnessa))
                If fmainform.tlbStandard.Items(1).Enabled <> (LFlag And (Not CentraleConnessa)) Then fmainform.tlbStandard.Items(1).Enabled = (LFlag And (Not CentraleConnessa))
                If fmainform.mnuImporta.Enabled <> (LFlag And (Not CentraleConnessa)) Then fmainform.mnuImporta.Enabled = (LFlag And (Not CentraleConnessa))
                If fmainform.mnuEsci.Enabled <> (LFlag And (Not CentraleConnessa)) Then fmainform.mnuEsci.Enabled = (LFlag And (Not CentraleConnessa))
                fmainform.mnuOperatori.Enabled = (LFlag And (Not CentraleConnessa))
                fmainform.mnuVisToolBar.Enabled = (LFlag And (Not CentraleConnessa))
                fmainform.mnuLingua.Enabled = (LFlag And (Not CentraleConnessa))
                fmainform.mnuHelpAbout.Enabled = (LFlag And (Not CentraleConnessa))
                fmainform.mnuWindow.Visible = False

                fmainform.mnuSetConn.Enabled = (LFlag And (Not CentraleConnessa))
            Case CE64TDriver.ConsoleType.CE64Tastiera
                fmainform.mnuSetConn.Enabled = LFlag And (Not frmTastiera.Visualizzata)
                fmainform.mnuApri.Enabled = False
                fmainform.tlbStandard.Items(1).Enabled = False
                fmainform.mnuImporta.Enabled = False
                fmainform.mnuEsci.Enabled = LFlag And (Not frmTastiera.Visualizzata)
                fmainform.mnuOperatori.Enabled = LFlag And (Not frmTastiera.Visualizzata)
                fmainform.mnuVisToolBar.Enabled = LFlag And (Not frmTastiera.Visualizzata)
                fmainform.mnuLingua.Enabled = LFlag And (Not frmTastiera.Visualizzata)
                fmainform.mnuHelpAbout.Enabled = LFlag And (Not frmTastiera.Visualizzata)
                fmainform.mnuWindow.Visible = False
            Case CE64TDriver.ConsoleType.CE64Monitor
                fmainform.mnuSetConn.Enabled = LFlag And (Not frmMonitor.Visualizzata)
                fmainform.mnuApri.Enabled = False
                fmainform.tlbStandard.Items(1).Enabled = False
                fmainform.mnuImporta.Enabled = False
                fmainform.mnuEsci.Enabled = LFlag And (Not frmMonitor.Visualizzata)
                fmainform.mnuOperatori.Enabled = LFlag And (Not frmMonitor.Visualizzata)
                fmainform.mnuVisToolBar.Enabled = LFlag And (Not frmMonitor.Visualizzata)
                fmainform.mnuLingua.Enabled = LFlag And (Not frmMonitor.Visualizzata)
                fmainform.mnuHelpAbout.Enabled = LFlag And (Not frmMonitor.Visualizzata)
                fmainform.mnuWindow.Visible = False

        End Select

    End Sub

    ''' <summary>
    ''' While DAINVIO is True, the label and progress bar stay visible whatever VFlag asks for.
    ''' </summary>
    Public Sub VisualizzaGaugeBar(ByVal VFlag As Boolean)
        If Not DAINVIO Then
            lblGauge.Visible = VFlag
            prgBarGauge.Visible = VFlag
        Else
            lblGauge.Visible = True
            prgBarGauge.Visible = True
        End If
    End Sub
#End Region

#Region " Canale Parametri Driver "
    ''' <summary>
    ''' Reads the communication settings into CCParam and then into the m-prefixed fields. Param.dat
    ''' is first copied from the old driver folder to the new one if only the old copy exists. When
    ''' no file exists in the new folder, the values come from the driver's current properties
    ''' instead. The form's port, speed and modem controls are set last.
    ''' </summary>
    Public Sub LeggiParametriCom()

        Dim VFileNumber As Short
        Dim LName As String
        Dim Usata As String
        Dim VTrovata As Boolean
        Dim ValModulator As Boolean

        VFileNumber = FreeFile()
        LName = String.Concat(OLD_DRV_PATH, "Param.dat")
        VTrovata = File.Exists(LName)
        If VTrovata Then
            LName = String.Concat(NEW_DRV_PATH, "Param.dat")
            If File.Exists(LName) = False Then
                FileCopy(String.Concat(OLD_DRV_PATH, "Param.dat"), String.Concat(NEW_DRV_PATH, "Param.dat"))
            End If
        End If

        ' carica da new
        LName = String.Concat(NEW_DRV_PATH, "Param.dat")
        If File.Exists(LName) Then

            ' The whole record is read in binary mode. The layout must match what
            ' SalvaParametriCom writes with FilePut.
            FileOpen(VFileNumber, String.Concat(NEW_DRV_PATH, "Param.dat"), OpenMode.Binary)
            FileGet(VFileNumber, CCParam)
            FileClose(VFileNumber)
        Else

            ' The port number is the driver's port string with "COM" removed. For example, "COM3"
            ' gives 3, and a non-numeric remainder gives 0.
            CCParam.Porta = CShort(IIf(IsNumeric(Trim(Replace(LclCE64DRv.CE64TDrvPortaDiComunicazione, "COM", ""))), Trim(Replace(LclCE64DRv.CE64TDrvPortaDiComunicazione, "COM", "")), 0))
            ' Baud rate is stored as log2(baud / 1200), the index later used for cmbBps. For
            ' example, 1200 gives 0, 9600 gives 3 and 19200 gives 4.
            CCParam.BRate = CShort(Math.Log((LclCE64DRv.CE64TDrvBaudeRate / 1200)) / Math.Log(2))
            CCParam.LModem = LclCE64DRv.CE64TDrvConnessioneModem
            CCParam.MTImeCB = LclCE64DRv.CE64TDrvModemMaxTimeCallBack
            CCParam.MTimeCon = LclCE64DRv.CE64TDrvModemMaxTimeConnection
            CCParam.CDelay = LclCE64DRv.CE64TDrvReadIntervalTimeout
            CCParam.CMult = LclCE64DRv.CE64TDrvReadTotalTimeoutMultiplier
            CCParam.CTotal = LclCE64DRv.CE64TDrvReadTotalTimeoutConstant
            CCParam.SInitA = LclCE64DRv.CE64TDrvStringaModemInitA
            CCParam.SInitB = LclCE64DRv.CE64TDrvStringaModemInitB
            CCParam.SHangUp = LclCE64DRv.CE64TDrvStringaModemHangUp
            CCParam.SCallBack = LclCE64DRv.CE64TDrvStringaModemCallBack
            CCParam.SNumeroTel = LclCE64DRv.CE64TDrvStringaModemTelefono
            ' An empty panel address from the driver defaults to "1".
            CCParam.CAddress = CStr(IIf(LclCE64DRv.CE64TDrvIndirizzoCentrale = "", 1, LclCE64DRv.CE64TDrvIndirizzoCentrale))
            CCParam.TAddress = LclCE64DRv.CE64TDrvIndirizzoTastiera
            CCParam.KyebEnOpt = LclCE64DRv.CE64TDRVKeybSet
            CCParam.ModemOpTime = LclCE64DRv.CE64TDrvModemOperationTime
            CCParam.IpEndPoint = LclCE64DRv.CE64TDrvIpEndPoint
        End If

        ' distribuisce i parametri
        If LclLanConnectionInfo.Valid = False Then mIpEndPoint = CCParam.IpEndPoint Else CCParam.IpEndPoint = mIpEndPoint
        mPortaDiComunicazione = CCParam.Porta
        mBaudeRate = CCParam.BRate
        mLineaModem = CCParam.LModem
        mMaxTimeCallBack = CCParam.MTImeCB
        mMaxTimeConnection = CCParam.MTimeCon
        mReadIntervalTimeout = CCParam.CDelay
        mReadTotalTimeoutConstant = CCParam.CTotal
        mReadTotalTimeoutMultiplier = CCParam.CMult
        mStringaInitA = CCParam.SInitA
        mStringaInitB = CCParam.SInitB
        mStringaHangUp = CCParam.SHangUp
        mStringaCallBack = CCParam.SCallBack
        mStringaNumeroTel = CCParam.SNumeroTel
        ' The phone number and panel address are also written back to the driver, so it uses the
        ' loaded values at once.
        LclCE64DRv.CE64TDrvStringaModemTelefono = mStringaNumeroTel
        mIndirizzoCentrale = CCParam.CAddress
        LclCE64DRv.CE64TDrvIndirizzoCentrale = mIndirizzoCentrale
        mIndirizzoTastiera = CCParam.TAddress
        mKeyboardSet = CCParam.KyebEnOpt
        mModemOperationTime = CCParam.ModemOpTime

        ' imposta il Form 
        bNoSavePar = True
        ' An index outside a list's range throws, and the remaining assignments in the block are
        ' skipped. The exception is swallowed, so loading still finishes and EnableDisableControls
        ' runs.
        Try
            cmbPort.SelectedIndex = mPortaDiComunicazione
            cmbBps.SelectedIndex = mBaudeRate
            chkModem.Checked = mLineaModem
        Catch ex As Exception

        End Try

        bNoSavePar = False
        EnableDisableControls()

    End Sub

    ''' <summary>
    ''' Reverse of LeggiParametriCom. The m-prefixed fields are copied into CCParam, the IP endpoint
    ''' is pushed to the driver, and the record is written in binary mode to Param.dat in the new
    ''' folder. The old file is migrated first when only it exists.
    ''' </summary>
    Public Sub SalvaParametriCom()
        Dim VFileNumber As Short
        Dim LclIpEndPoint As CE64TDriver.CE64TDrv.LclIpEndPoint

        With CCParam
            .Porta = mPortaDiComunicazione
            .BRate = mBaudeRate
            .LModem = mLineaModem
            .MTImeCB = mMaxTimeCallBack
            .MTimeCon = mMaxTimeConnection
            .CDelay = mReadIntervalTimeout
            .CMult = mReadTotalTimeoutMultiplier
            .CTotal = mReadTotalTimeoutConstant
            .SInitA = mStringaInitA
            .SInitB = mStringaInitB
            .SHangUp = mStringaHangUp
            .SCallBack = mStringaCallBack
            .SNumeroTel = mStringaNumeroTel
            .CAddress = mIndirizzoCentrale
            .TAddress = mIndirizzoTastiera
            .KyebEnOpt = mKeyboardSet
            .ModemOpTime = mModemOperationTime
            .IpEndPoint = mIpEndPoint
        End With

        ' The driver receives a new endpoint object filled field by field from CCParam, holding
        ' host, port and both authentication values.
        LclIpEndPoint = New CE64TDriver.CE64TDrv.LclIpEndPoint
        LclIpEndPoint.HostAddress = CCParam.IpEndPoint.HostAddress
        LclIpEndPoint.Port = CCParam.IpEndPoint.Port
        LclIpEndPoint.AuthenticationCode = CCParam.IpEndPoint.AuthenticationCode
        LclIpEndPoint.AuthenticationPort = CCParam.IpEndPoint.AuthenticationPort
        LclCE64DRv.CE64TDrvIpEndPoint = LclIpEndPoint

        VFileNumber = FreeFile()
        Dim LName As String
        LName = String.Concat(OLD_DRV_PATH, "Param.dat")
        If File.Exists(String.Concat(NEW_DRV_PATH, "Param.dat")) = False And File.Exists(LName) Then
            FileCopy(LName, String.Concat(NEW_DRV_PATH, "Param.dat"))
        End If
        ' salva su File come prima
        FileOpen(VFileNumber, String.Concat(NEW_DRV_PATH, "Param.dat"), OpenMode.Binary)
        If Err.Number = 0 Then
            FilePut(VFileNumber, CCParam)
        End If
        FileClose(VFileNumber)

    End Sub

    ''' <summary>
    ''' Acts only when the driver's enable/disable call returns 0; any other value returns False
    ''' without changing anything. The session type then decides what turning the session on or off
    ''' means for menus, documents and the keyboard or monitor forms.
    ''' </summary>
    Public Function AttivaSessione(ByVal OnOff As Boolean) As Boolean
        Dim oCentrale As CCentrale
        Dim strMsg As String
        Dim I As Integer
        Dim result As Boolean = True
        If LclCE64DRv.CE64TDrvAbilitaDisabilitaSessione = 0 Then

            Select Case LclCE64DRv.CE64TDrvTipoInterfacciaSessione
                Case CE64TDriver.ConsoleType.CE64GestioneImpianto

                    If OnOff Then
                        cmdChSessione.Enabled = False
                        ' With no document open, turning on just enables the menus and calls
                        ' ScaricaPresente. With documents open, the current panel is marked
                        ' connected and its forms are locked.
                        If fmainform.frmChildren.Count = 0 Then
                            fmainform.AbilitaMenu()
                            fmainform.ScaricaPresente()
                        Else
                            If CentraleCorrente IsNot Nothing Then
                                strMsg = "CentraleCorrente connessa"
                                ADebug(strMsg)
                                CentraleCorrente.Connessa = True
                            Else
                                strMsg = "CentraleCorrente=nothing"
                                ADebug(strMsg)
                                ' Without a current panel the call reports False, and Exit Select
                                ' skips the rest of the activation.
                                result = False
                                Exit Select
                            End If

                            '23/04/01:
                            ' Se la forma su cui è caricata la pagina è aperta (basta cercare nella 
                            ' collection il Num. della centrale) disabilita le campoFinestre interne 
                            ' se è chiusa la riaprele sempre ma con tutti i controlli disattivati
                            BloccaChildForm(True)
                            fmainform.AbilitaMenu()
                            fmainform.SetAllMenu(True)

                            '21/08/01
                            If BkgrndActivity = False And CentraleCorrente.Connessa = True Then

                                Me.Refresh()
                                ' aspetta fino a quando il driver non ha finito la sessione
                                I = 0
                                ' Polls every 200 ms while the driver reports state 2, giving up
                                ' after 30000 ms, which is 150 polls. This wait happens only when
                                ' no background activity is running.
                                While LclCE64DRv.CE64TDrvStatoConnessione = 2
                                    System.Threading.Thread.Sleep(200)
                                    I = I + 200
                                    If I >= 30000 Then Exit While
                                End While
                            End If
                            If LclSelectObj.Valid Then
                                If Not BkgrndActivity And CentraleCorrente IsNot Nothing Then fmainform.ScaricaPresenteModificata()
                            End If
                        End If


                    Else

                        ' azzera tutte le connessioni
                        For Each oCentrale In ElencoCentrali.Elenco
                            ' Every panel in the list is marked disconnected. The current panel is
                            ' also cleared separately in case it is not held in the list.
                            oCentrale.Connessa = False
                        Next
                        If CentraleCorrente IsNot Nothing Then CentraleCorrente.Connessa = False
                        AzioneSelezionata = MenuType.Nessuno
                        cmdChSessione.Enabled = False
                        BloccaChildForm(True)
                        fmainform.AbilitaMenu()
                        fmainform.SetAllMenu(True)

                    End If

                Case CE64TDriver.ConsoleType.CE64Tastiera
                    If OnOff Then
                        cmdChSessione.Enabled = True
                        AzioneSelezionata = MenuType.Nessuno
                        fmainform.AbilitaMenu()
                        ' While the virtual keyboard session is active, SetAllMenu(False) turns
                        ' the menus off, and ending the session restores them.
                        fmainform.SetAllMenu(False)
                        TastieraVirtuale = True
                    Else
                        frmTastiera.CloseSession()
                        fmainform.AbilitaMenu()
                        fmainform.SetAllMenu(True)
                        cmdChSessione.Enabled = False
                        TastieraVirtuale = False
                        AzioneSelezionata = MenuType.Nessuno
                    End If
                Case CE64TDriver.ConsoleType.CE64Monitor
                    If OnOff Then
                        ' For the monitor, turning on only opens the monitor. Turning off closes
                        ' its session and restores the menus.
                        ApriMonitor()
                    Else
                        frmMonitor.CloseSession()
                        cmdChSessione.Enabled = False
                        fmainform.AbilitaMenu()
                        fmainform.SetAllMenu(True)
                    End If
            End Select
        Else
            ' ATTENZIONE: la tastieraVirtuale Or l'interfaccia per comunicare fra le due versioni
            ' dovremmo fare un' interfaccia del Driver per poterlo caricare in maniera esterna
            result = False
        End If
        Return result
    End Function

    ''' <summary>
    ''' Turning on opens the driver connection and, if that works, runs Login. Turning off ends any
    ''' open session and clears the operator and pending download state.
    ''' </summary>
    Public Sub Connetti(ByVal OnOff As Boolean)
        Dim strApp As String
        If OnOff Then

            Me.Cursor = Cursors.WaitCursor

            '22/05/04
            If (LclCE64DRv.CE64TDrvPortaDiComunicazione.Contains("IP") And standAloneMode) Then
                If Replace(CodiceUtenteSessione, Chr(0), "") = "" Then
                    If frmLogin.ShowDialog = Windows.Forms.DialogResult.Abort Then
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End If
                End If
                ' The code with NUL characters removed goes into the endpoint, which is then
                ' handed back to the driver before the connection is opened.
                CCParam.IpEndPoint.AuthenticationCode = Replace(CodiceUtenteSessione, Chr(0), "")
                LclCE64DRv.CE64TDrvIpEndPoint = CCParam.IpEndPoint
            End If

            ' A result of 0 or less counts as failure. With ExitOnCompletion or AutoConnect set,
            ' the form closes with exit code 129. Otherwise the user sees a serial or IP specific
            ' message, and the IP one includes the driver's connection result.
            If LclCE64DRv.CE64TDrvApriConnessione() <= 0 Then
                ' modifiche per la versione Headless
                If LclOptions.ExitOnCompletion Then
                    LclOptions.ExitCode = 129
                    Me.Close()
                Else
                    ' The session code is cleared so the next IP attempt asks for login again.
                    CodiceUtenteSessione = ""
                    If Not LclOptions.AutoConnect Then
                        If LclCE64DRv.CE64TDrvPortaDiComunicazione.Contains("IP") = False Then
                            MsgBox(GetLocaleString(IDLingua, "str" & 1959), vbOKOnly, Me.Text)
                        Else
                            MsgBox(GetLocaleString(IDLingua, "str" & 8270) & vbNewLine & vbNewLine & LclCE64DRv.CE64TDevGetConnResult, vbOKOnly, Me.Text)
                        End If
                    Else
                        LclOptions.ExitCode = 129
                        Me.Close()
                    End If
                    Me.Cursor = Cursors.Default
                    CodiceOperatoreAttivo = False
                    Disconnect_needed = True
                End If
                Exit Sub
            Else
                If (LclCE64DRv.CE64TDrvPortaDiComunicazione.Contains("IP")) Then
                    ' For IP links the host address is kept in strServer, and an empty string is
                    ' used if reading it throws.
                    Try : strServer = LclCE64DRv.CE64TDrvIpEndPoint.HostAddress : Catch ex As Exception : strServer = "" : End Try
                End If
                Me.Cursor = Cursors.Default
                Login()
            End If


        Else
            ' Disconnecting first ends a session still open, then clears the operator flag, marks a
            ' disconnect as needed and drops any pending download.
            If StatoSessioneCorrente <> 0 Then AttivaSessione(False)
            CodiceOperatoreAttivo = False
            Disconnect_needed = True
            CentraleXScarico = Nothing
        End If
    End Sub
#End Region

#End Region

End Class
#End Region
