' Thin wrappers on frmMain that drive the LclCE64DRv object. Most public methods first assign a
' file name to LclCE64DRv.CE64TDrvNomeFile and then call one matching LclCE64DRv operation,
' passing on an index such as a keyboard, area, channel, user or output number. That property is
' shared by every wrapper, so each one assigns it right before its own driver call. Many wrappers
' that take a StrStato text call AggiornaGaugeBar first, which shows the gauge and places the bar
' at index + 1 within a range taken from an NMAX_ constant. A few wrappers translate their
' arguments, gate the driver call on CE64TDrvStatoConnessione being 7, or return a fixed value
' that does not come from the driver.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Makes the gauge visible, sets its range and caption, and positions the bar. Callers pass an
    ''' item index plus one, so the bar shows how far through a set of items the current one is. For
    ''' example, Min 0, Max NMAX_AREE and Value nArea + 1 are used for area nArea.
    ''' </summary>
    Public Sub AggiornaGaugeBar(ByVal Min As Long, ByVal Max As Long, ByVal Value As Long, ByVal Str As String)
        VisualizzaGaugeBar(True)
        ' A ProgressBar throws ArgumentOutOfRangeException when Value lies outside
        ' Minimum..Maximum, so the range is set before Value is assigned.
        prgBarGauge.Minimum = Min
        prgBarGauge.Maximum = Max
        ' Values at or above Max are pinned to Max. For example, Min 0, Max 7 and Value 9 show a
        ' full bar at 7.
        If Value < Max Then
            prgBarGauge.Value = Value
        Else
            prgBarGauge.Value = Max
        End If
        ' The caption is written after the bar is positioned, so label and bar change together on
        ' each call.
        lblGauge.Text = Str
    End Sub


    ''' <summary>
    ''' The gauge runs from 0 to NMAX_TASTIERE + 1 and shows Numero + 1, so keyboard 0 appears as
    ''' one step filled.
    ''' </summary>
    Public Sub InviaTastiera(ByVal Numero As Byte, ByRef NomeFile As String, ByRef StrStato As String)
        AggiornaGaugeBar(0, NMAX_TASTIERE + 1, Numero + 1, StrStato)
        ' The file name goes into the shared driver property before the call, so the driver
        ' operation that follows runs with this name and not one left by an earlier wrapper.
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaTastiera(Numero)
    End Sub
    ''' <summary>
    ''' Unlike InviaTastiera, this path has no gauge update; it only sets the file name and calls
    ''' the driver with Numero.
    ''' </summary>
    Public Sub InviaTastieraNP(ByRef NomeFile As String, ByVal Numero As Integer, ByVal par2 As Integer)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaTastieraNP(Numero)
    End Sub

    Public Sub InviaTasto(ByVal KeyCode0 As Byte, ByVal KeyCode1 As Byte, ByVal KeyCode2 As Byte, ByVal KeyCode3 As Byte, ByRef NomeFile As String)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        ' The keyboard address comes from the driver's own CE64TDrvIndirizzoTastiera and not from
        ' a parameter, so the four key codes go to whatever address the driver holds at that
        ' moment.
        LclCE64DRv.CE64TDrvKeyPressed(LclCE64DRv.CE64TDrvIndirizzoTastiera, KeyCode0, KeyCode1, KeyCode2, KeyCode3)
    End Sub


    ''' <summary>
    ''' Sends the area number only, with no gauge update.
    ''' </summary>
    Public Sub InviaCmdArea(ByVal nArea As Byte, ByRef NomeFile As String)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaComandoArea(nArea)
    End Sub
    Public Function ScaricaSupertasti(ByRef NomeFile As String, ByVal NumeroTastiera As Integer, ByVal famiglia As Integer, ByVal NumeroSupertasto As Integer) As Boolean
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaSuperKey(NumeroTastiera, NumeroSupertasto)
        ' Returns True regardless of how the driver call went.
        Return True
    End Function
    Public Sub InviaSupertasti(ByRef NomeFile As String, ByVal NumeroTastiera As Short, ByVal NumeroSupertasto As Byte)
        ' Copies LenFileAttesa into fmainform.LenDatiInvio before the driver call; InviaAreaNP is
        ' the only other wrapper here that does this.
        fmainform.LenDatiInvio = LenFileAttesa
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaSuperKey(NumeroTastiera, NumeroSupertasto)
    End Sub
    Public Sub ScaricaTastiera(ByVal Numero As Short, ByRef NomeFile As String, ByRef StrStato As String)
        ' Unlike InviaTastiera, the gauge gets Numero rather than Numero + 1, so keyboard 0 leaves
        ' the bar at 0 out of NMAX_TASTIERE + 1.
        AggiornaGaugeBar(0, NMAX_TASTIERE + 1, Numero, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaTastiera(Numero)
    End Sub
    Public Function ScaricaTastieraNP(ByRef NomeFile As String, ByVal Numero As Short, ByVal family As Integer, ByVal group As Integer) As Integer
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaTastieraNP(Numero)
        ' Always returns -1. Every Integer-returning wrapper in this class returns -1, and every
        ' Boolean one returns True except ScaricaStatoLinee.
        Return -1
    End Function
    Public Sub ScaricaTutteTastiere(ByRef NomeFile As String, ByRef StrStato As String)
        ' A range of 0 to 1 with value 1 shows a full bar. Whole-set operations use this instead
        ' of per-item progress.
        AggiornaGaugeBar(0, 1, 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaTastiere()
    End Sub
    Public Sub ScaricaStatoKeyb(ByVal NumKeyb As Short)
        ' Does not assign CE64TDrvNomeFile, so the driver runs with whatever value that property
        ' holds at that moment.
        LclCE64DRv.CE64TDrvStatoTastiera(NumKeyb)
    End Sub
    Public Sub InviaInfoModuli(ByRef NomeFile As String, ByVal NFamily As Integer, ByVal StrStato As Integer)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaModuli(NFamily)
    End Sub
    Public Function ScaricaInfoModuli(ByRef nomefile As String, ByVal index As Integer, ByVal family As Integer, ByVal group As Integer) As Boolean
        LclCE64DRv.CE64TDrvNomeFile = nomefile
        ' The driver receives family as its only argument.
        LclCE64DRv.CE64TDrvScaricaModuli(family)
        Return True
    End Function
    Public Sub ScaricaInfoModuliALL(ByRef NomeFile As String, ByRef StrStato As String)
        AggiornaGaugeBar(0, 1, 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaModuliALL()
    End Sub
    Public Sub InviaModuliIO(ByRef NomeFile As String, ByVal Numero As Integer, ByVal Tipo As Integer)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        ' The driver receives Tipo shifted down by 2: Tipo 2 becomes 0 and Tipo 3 becomes 1. This
        ' matches the Family mapping in ScaricaModuliIO.
        LclCE64DRv.CE64TDrvInviaModuliIO(Numero, Tipo - 2)
    End Sub
    Public Function ScaricaModuliIO(ByRef filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer) As Integer
        ' NFamily starts at the Byte default of 0, so any Family other than 2 or 3 is sent as 0,
        ' the same as Family 2.
        Dim NFamily As Byte
        If Family = 2 Then NFamily = 0
        If Family = 3 Then NFamily = 1
        LclCE64DRv.CE64TDrvNomeFile = filename
        ' Passes the mapped family and the index. For example, Family 3 with index 4 calls the
        ' driver with (1, 4).
        LclCE64DRv.CE64TDrvScaricaModuloI0(NFamily, index)
        Return -1
    End Function
    ''' <summary>
    ''' Takes no index and returns the fixed -1 like the other Integer wrappers.
    ''' </summary>
    Public Function ScaricaModuliEsterni(ByRef NomeFile As String) As Integer
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaModuloEsterni()
        Return -1
    End Function
    Public Function ScaricaModuloIFR(ByRef NomeFile As String) As Integer
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        ' The driver method called here is CE64TDrvScaricaCommonConfIFR, with no arguments besides
        ' the file name already set.
        LclCE64DRv.CE64TDrvScaricaCommonConfIFR()
        Return -1
    End Function
    Public Sub ScaricaModuloLAN(ByRef NomeFile As String, ByRef StrStato As String)
        AggiornaGaugeBar(0, 1, 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaModuloLAN()
    End Sub
    Public Sub ScaricaTuttiModuliIO(ByRef NomeFile As String, ByRef StrStato As String)
        AggiornaGaugeBar(0, 1, 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        ' Calls the all-modules variant with no index, so only the 0-to-1 full gauge is shown.
        LclCE64DRv.CE64TDrvScaricaModuliI0()
    End Sub
    Public Sub ScaricaNomi(ByVal NFamily As Byte, ByRef NomeFile As String, ByRef StrStato As String)
        ' Uses a range of 0 to 7 with NFamily + 1, so family 0 shows 1 of 7 and family 6 fills the
        ' bar. Higher families are pinned at 7 by AggiornaGaugeBar.
        AggiornaGaugeBar(0, 7, NFamily + 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaNomi(NFamily)
    End Sub
    Public Sub InviaNomi(ByVal NFamily As Byte, ByRef NomeFile As String, ByRef StrStato As String)
        AggiornaGaugeBar(0, 7, NFamily + 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaNomi(NFamily)
    End Sub
    Public Function ScaricaNomiShort(ByRef nomefile As String, ByVal index As Integer, ByVal family As Integer, ByVal group As Integer) As Boolean
        LclCE64DRv.CE64TDrvNomeFile = nomefile
        ' The driver receives family and group.
        LclCE64DRv.CE64TDrvScaricaNomiBrevi(family, group)
        Return True
    End Function
    Public Sub InviaNomiShort(ByVal NFamily As Byte, ByVal nGruppo As Byte, ByRef NomeFile As String, ByRef StrStato As String)
        ' This gauge uses 0 to 14, while ScaricaNomi and InviaNomi use 0 to 7. The position still
        ' comes from NFamily + 1 alone and does not depend on nGruppo.
        AggiornaGaugeBar(0, 14, NFamily + 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaNomiBrevi(NFamily, nGruppo)
    End Sub
    Public Sub InviaProgOrario(ByRef NomeFile As String, ByVal p1 As Integer, ByVal p2 As Integer)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        ' Calls the driver with no index; only the file name set just above reaches it.
        LclCE64DRv.CE64TDrvInviaProgOrario()
    End Sub
    Public Function ScaricaProgOrario(ByRef nomefile As String, ByVal index As Integer, ByVal family As Integer, ByVal group As Integer) As Boolean
        LclCE64DRv.CE64TDrvNomeFile = nomefile
        LclCE64DRv.CE64TDrvScaricaProgOrario()
        Return True
    End Function
    Public Sub ScaricaEnAdmin(ByRef NomeFile As String, ByRef StrStato As String)
        ' The enable pair ScaricaEnAdmin and InviaEnAdmin both show a full gauge before the call.
        AggiornaGaugeBar(0, 1, 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaAbilitazioneAdmin()
    End Sub
    Public Sub InviaEnAdmin(ByRef NomeFile As String, ByRef StrStato As String)
        AggiornaGaugeBar(0, 1, 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaAbilitazioneAdmin()
    End Sub
    Public Sub ScaricaAzioni(ByVal nArea As Byte, ByRef NomeFile As String, ByRef StrStato As String)
        ' Area nArea shows as nArea + 1 of NMAX_AREE, so the last area, NMAX_AREE - 1, fills the
        ' bar.
        AggiornaGaugeBar(0, NMAX_AREE, nArea + 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaAzioniArea(nArea)
    End Sub
    Public Function ScaricaAzioniNP(ByRef NomeFile As String, ByVal index As Integer, ByVal nArea As Integer, ByVal nGruppo As Integer) As Boolean
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        ' The driver takes the area first and index second, the reverse of the order in which this
        ' function receives those two values.
        LclCE64DRv.CE64TDrvScaricaAzioniAreaNP(nArea, index)
        Return True
    End Function
    Public Sub InviaAzioni(ByVal nArea As Byte, ByRef NomeFile As String, ByRef StrStato As String)
        AggiornaGaugeBar(0, NMAX_AREE, nArea + 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaAzioniArea(nArea)
    End Sub
    Public Sub InviaAzioniNP(ByVal nArea As Byte, ByVal nGruppo As Byte, ByRef NomeFile As String, ByRef StrStato As String)
        ' Unlike InviaAzioni, there is no gauge update here.
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaAzioniAreaNP(nArea, nGruppo)
    End Sub
    Public Sub ScaricaFeste(ByRef NomeFile As String)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        ' ScaricaFeste and InviaFeste pass no index; the driver works only from the file name set
        ' just above.
        LclCE64DRv.CE64TDrvScaricaFeste()

    End Sub
    Public Sub InviaFeste(ByRef NomeFile As String, ByVal par1 As Integer, ByVal par2 As Integer)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaFeste()
    End Sub
    Public Sub ScaricaDiallerNP(ByRef NomeFile As String)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaDiallerNP()
    End Sub
    Public Sub InviaDiallerNP(ByRef NomeFile As String, ByVal p1 As Integer, ByVal p2 As Integer)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaDiallerNP()
    End Sub
    Public Sub ScaricaDiallerArea(ByRef NomeFile As String, ByVal NumArea As Byte)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        ' The area number is forwarded on the download side only; InviaDiallerArea calls the
        ' driver with no area argument.
        LclCE64DRv.CE64TDrvScaricaDiallerArea(NumArea)
    End Sub
    Public Sub InviaDiallerArea(ByRef NomeFile As String, ByVal p1 As Integer, ByVal p2 As Integer)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaDiallerArea()
    End Sub
    Public Sub ScaricaDialler(ByRef NomeFile As String, ByRef StrStato As String)
        AggiornaGaugeBar(0, 1, 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaDialler()
    End Sub
    Public Sub InviaDialler(ByRef NomeFile As String, ByRef StrStato As String)
        AggiornaGaugeBar(0, 1, 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaDialler()
    End Sub
    Public Sub InviaRubricaNP(ByRef NomeFile As String, ByVal NConn As Integer, ByVal p2 As Integer)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        ' NConn arrives as an Integer here but as a Byte in ScaricaRubricaNP.
        LclCE64DRv.CE64TDrvInviaRubricaNP(NConn)
    End Sub
    Public Sub ScaricaRubricaNP(ByRef NomeFile As String, ByVal NConn As Byte)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaRubricaNP(NConn)
    End Sub
    Public Sub ScaricaRubrica(ByVal NConn As Byte, ByRef NomeFile As String, ByRef StrStato As String)
        ' Connection NConn shows as NConn + 1 of NMAX_CONN, the same range InviaRubrica uses.
        AggiornaGaugeBar(0, NMAX_CONN, NConn + 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaRubrica(NConn)
    End Sub
    Public Sub InviaRubrica(ByVal NConn As Byte, ByRef NomeFile As String, ByRef StrStato As String)
        AggiornaGaugeBar(0, NMAX_CONN, NConn + 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaRubrica(NConn)
    End Sub
    Public Sub Inviachiusura(ByRef NomeFile As String, ByVal p1 As Integer, ByVal p2 As Integer)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        ' Calls the driver with no arguments beyond the file name.
        LclCE64DRv.CE64TDrvInviachiusura()
    End Sub
    ''' <summary>
    ''' The channel wrappers from here to ScaricaCanaleTELE skip the gauge. Each sets the file name
    ''' and calls the driver method for its own kind of channel with NCanale.
    ''' </summary>
    Public Sub InviaCanaleNP(ByVal NCanale As Byte, ByRef NomeFile As String)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaCanaliNP(NCanale)
    End Sub
    Public Sub ScaricaCanaleNP(ByRef NomeFile As String, ByVal NCanale As Byte)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaCanaliNP(NCanale)
    End Sub
    Public Sub InviaCanaleAD1(ByVal NCanale As Byte, ByRef NomeFile As String)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaCanaliAD1(NCanale)
    End Sub
    Public Sub ScaricaCanaleAD1(ByRef NomeFile As String, ByVal NCanale As Byte)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaCanaliAD1(NCanale)
    End Sub
    Public Sub InviaCanaleAD2(ByVal NCanale As Byte, ByRef NomeFile As String)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaCanaliAD2(NCanale)
    End Sub
    Public Sub ScaricaCanaleAD2(ByRef NomeFile As String, ByVal NCanale As Byte)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaCanaliAD2(NCanale)
    End Sub
    Public Sub InviaCanaleSMS(ByVal NCanale As Byte, ByRef NomeFile As String)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaCanaliSMS(NCanale)
    End Sub
    Public Sub ScaricaCanaleSMS(ByRef NomeFile As String, ByVal NCanale As Byte)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaCanaliSMS(NCanale)
    End Sub
    Public Sub InviaCanaleTELE(ByVal NCanale As Byte, ByRef NomeFile As String)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaCanaliTELE(NCanale)
    End Sub
    Public Sub ScaricaCanaleTELE(ByRef NomeFile As String, ByVal NCanale As Byte)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaCanaliTELE(NCanale)
    End Sub
    Public Sub InviaCentrale(ByRef NomeFile As String, ByVal par1 As Integer, ByVal par2 As Integer)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        ' Calls the driver with no index.
        LclCE64DRv.CE64TDrvInviaCentrale()
    End Sub
    Public Sub ScaricaCanale(ByVal NCanale As Byte, ByRef NomeFile As String, ByRef StrStato As String)
        ' Shows NCanale + 1 of NMAX_CANALI; InviaCanale and the AD pair below use the same range.
        AggiornaGaugeBar(0, NMAX_CANALI, NCanale + 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaCanali(NCanale)
    End Sub
    Public Sub InviaCanale(ByVal NCanale As Byte, ByRef NomeFile As String, ByRef StrStato As String)
        AggiornaGaugeBar(0, NMAX_CANALI, NCanale + 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaCanali(NCanale)
    End Sub
    Public Sub ScaricaCanaleAD(ByVal NCanale As Byte, ByRef NomeFile As String, ByRef StrStato As String)
        AggiornaGaugeBar(0, NMAX_CANALI, NCanale + 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaCanaliAD(NCanale)
    End Sub
    Public Sub InviaCanaleAD(ByVal NCanale As Byte, ByRef NomeFile As String, ByRef StrStato As String)
        AggiornaGaugeBar(0, NMAX_CANALI, NCanale + 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaCanaliAD(NCanale)
    End Sub
    Public Sub ScaricaUtente(ByVal NUser As Short, ByRef NomeFile As String, ByRef StrStato As String)
        ' The range is NMAX_UTENTI + 10 with NUser + 1, so user 0 shows 1 of NMAX_UTENTI + 10.
        AggiornaGaugeBar(0, NMAX_UTENTI + 10, NUser + 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaUtente(NUser)
    End Sub
    Public Sub ScaricaUtenteNP(ByRef NomeFile As String, ByVal NUser As Short)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaUtenteNP(NUser)
    End Sub
    ''' <summary>
    ''' NUser is a Byte here but a Short in ScaricaUtente, so only users 0 to 255 can be passed in
    ''' this way.
    ''' </summary>
    Public Sub InviaUtente(ByVal NUser As Byte, ByRef NomeFile As String, ByRef StrStato As String)
        AggiornaGaugeBar(0, NMAX_UTENTI + 10, NUser + 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaUtente(NUser)
    End Sub
    Public Sub InviaUtenteNP(ByRef NomeFile As String, ByVal NUser As Integer, ByVal p1 As Integer)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaUtenteNP(NUser)
    End Sub
    Public Sub ScaricaEventiNP(ByVal filename As String, ByVal index As Integer, ByVal Family As Integer, ByVal Group As Integer)
        ' Tabella stays at its default of 0 for any Family not matched below.
        Dim Tabella As Short
        ' Maps Family to a table and index. Family 0 uses table 0 with the index as given. Family
        ' 1 uses table 0 with the index moved past the first NMAX_USCITE entries. Family 2 uses
        ' table 17. For example, Family 1 with index 2 gives table 0 and index NMAX_USCITE + 2.
        Select Case Family
            Case 0
                Tabella = 0
            Case 1
                ' index is ByVal, so this offset changes only the local copy passed to the driver.
                index = index + NMAX_USCITE
                Tabella = 0
            Case 2
                Tabella = 17
        End Select
        LclCE64DRv.CE64TDrvNomeFile = filename
        ' CByte throws OverflowException if Group is outside 0 to 255.
        LclCE64DRv.CE64TDrvScaricaEventiNP(Tabella, index, CByte(Group))
    End Sub
    ''' <summary>
    ''' Creates a new frmDocument and gives it the lowest free integer key from 1 upward in
    ''' frmChildren. It then registers the form, refreshes the menus and shows it.
    ''' </summary>
    Public Sub ImpostaNuovoImpianto()
        Dim NewChild As frmDocument
        Dim index As Integer
        Cursor.Current = Cursors.WaitCursor
        NewChild = New frmDocument
        'verifica dell'esistenza di form con lo stesso nome e ricerca formname
        Do
            ' Tries keys 1, 2, 3 and so on until one is not in frmChildren. The search stops once
            ' index reaches 1000, whether or not that key is free.
            index = index + 1
            NewChild.frmKey = index
        Loop While frmChildren.Contains(NewChild.frmKey) And index < 1000
        ' When the search reached 1000, the form is neither added nor shown, so keys 1 to 999 are
        ' the only ones handed out.
        If index < 1000 Then
            ' The form is added with frmKey as its collection key. The two trailing Nothing
            ' arguments give no before or after position.
            frmChildren.Add(NewChild, NewChild.frmKey, Nothing, Nothing)
            AbilitaMenu()
            NewChild.Show()
        End If
    End Sub
    Public Sub InviaArea(ByVal Numero As Byte, ByRef NomeFile As String, ByRef StrStato As String)
        AggiornaGaugeBar(0, NMAX_AREE, Numero + 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaArea(Numero)
    End Sub
    Public Sub InviaAreaNP(ByRef NomeFile As String, ByVal Numero As Integer, ByVal b2 As Integer)
        ' Same LenDatiInvio assignment as InviaSupertasti, made before the file name and driver
        ' call.
        fmainform.LenDatiInvio = LenFileAttesa
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaAreaNP(Numero)
    End Sub
    Public Sub ScaricaArea(ByVal Numero As Byte, ByRef NomeFile As String, ByRef StrStato As String)
        AggiornaGaugeBar(0, NMAX_AREE, Numero + 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaArea(Numero)
    End Sub
    Public Function ScaricaAreaNP(ByRef nomefile As String, ByVal index As Integer, ByVal family As Integer, ByVal group As Integer) As Boolean
        LclCE64DRv.CE64TDrvNomeFile = nomefile
        LclCE64DRv.CE64TDrvScaricaAreaNP(index)
        Return True
    End Function
    Public Sub ScaricaCRC(ByRef NomeFile As String)
        ' Work happens only when CE64TDrvStatoConnessione equals 7; otherwise there is no gauge,
        ' caption or driver call.
        If LclCE64DRv.CE64TDrvStatoConnessione = 7 Then
            ' The same localized text, id 1740, goes to both the gauge label and the main caption.
            AggiornaGaugeBar(0, 1, 1, GetLocaleString(IDLingua, "str" & 1740))
            fmainform.ScriviCaption(GetLocaleString(IDLingua, "str" & 1740))
            LclCE64DRv.CE64TDrvNomeFile = NomeFile
            LclCE64DRv.CE64TDrvScaricaCRC()
        End If
    End Sub
    Public Function ScaricaSeriale(ByRef nomefile As String, ByVal index As Integer, ByVal family As Integer, ByVal group As Integer) As Boolean
        ' Unlike ScaricaCRC and ScaricaVersion, there is no connection-state check here. It always
        ' returns True.
        AggiornaGaugeBar(0, 1, 1, GetLocaleString(IDLingua, "str" & 1982))
        fmainform.ScriviCaption(GetLocaleString(IDLingua, "str" & 1982))
        LclCE64DRv.CE64TDrvNomeFile = nomefile
        LclCE64DRv.CE64TDrvScaricaSerialeNP()
        Return True
    End Function
    Public Sub ScaricaVersion(ByRef NomeFile As String)
        ' Same state-7 gate as ScaricaCRC, using localized text id 1766.
        If LclCE64DRv.CE64TDrvStatoConnessione = 7 Then
            AggiornaGaugeBar(0, 1, 1, GetLocaleString(IDLingua, "str" & 1766))
            fmainform.ScriviCaption(GetLocaleString(IDLingua, "str" & 1766))
            LclCE64DRv.CE64TDrvNomeFile = NomeFile
            LclCE64DRv.CE64TDrvScaricaVersione()
        End If
    End Sub
    Public Function ScaricaVersione(ByRef nomefile As String, ByVal index As Integer, ByVal family As Integer, ByVal group As Integer) As Boolean
        ' Uses the same text as ScaricaVersion but has no state-7 check, and it calls the NP
        ' variant of the driver method.
        AggiornaGaugeBar(0, 1, 1, GetLocaleString(IDLingua, "str" & 1766))
        fmainform.ScriviCaption(GetLocaleString(IDLingua, "str" & 1766))
        LclCE64DRv.CE64TDrvNomeFile = nomefile
        LclCE64DRv.CE64TDrvScaricaVersioneNP()
        Return True
    End Function
    Public Sub InviaVersione(ByRef NomeFile As String, ByVal b1 As Integer, ByVal b2 As Integer)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaVersioneNP()
    End Sub
    Public Sub ScaricaTutteAree(ByRef NomeFile As String, ByRef StrStato As String)
        AggiornaGaugeBar(0, 1, 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaAree()
    End Sub
    Public Sub InviaPartizione(ByVal Numero As Byte, ByRef NomeFile As String, ByRef StrStato As String)
        ' Partition Numero shows as Numero + 1 of NMAX_PARTIZIONI; ScaricaPartizione uses the same
        ' range.
        AggiornaGaugeBar(0, NMAX_PARTIZIONI, Numero + 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaPartizione(Numero)
    End Sub
    Public Sub InviaPartizioneNP(ByRef NomeFile As String, ByVal Numero As Integer, ByVal par2 As Integer)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaPartizioneNP(Numero)
    End Sub
    Public Sub ScaricaPartizione(ByVal Numero As Byte, ByRef NomeFile As String, ByRef StrStato As String)
        AggiornaGaugeBar(0, NMAX_PARTIZIONI, Numero + 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaPartizione(Numero)
    End Sub
    Public Function ScaricaPartizioneNP(ByRef nomefile As String, ByVal index As Integer, ByVal family As Integer, ByVal group As Integer) As Boolean
        LclCE64DRv.CE64TDrvNomeFile = nomefile
        LclCE64DRv.CE64TDrvScaricaPartizioneNP(index)
        Return True
    End Function
    ''' <summary>
    ''' Takes no file name and does not assign CE64TDrvNomeFile before the driver call.
    ''' </summary>
    Public Sub ScaricaTuttePartizioni(ByRef StrStato As String)
        AggiornaGaugeBar(0, 1, 1, StrStato)
        LclCE64DRv.CE64TDrvScaricaPartizioni()
    End Sub
    Public Sub InviaLinea(ByVal Numero As Byte, ByRef NomeFile As String, ByRef StrStato As String)
        ' Line Numero shows as Numero + 1 of NMAX_LINEE, the same range ScaricaLinea uses.
        AggiornaGaugeBar(0, NMAX_LINEE, Numero + 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaLinea(Numero)
    End Sub
    Public Sub ScaricaLinea(ByVal Numero As Byte, ByRef NomeFile As String, ByRef StrStato As String)
        AggiornaGaugeBar(0, NMAX_LINEE, Numero + 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaLinea(Numero)
    End Sub
    Public Sub InviaLineaNP(ByRef NomeFile As String, ByVal Numero As Integer, ByVal par1 As Integer)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaLineaNP(Numero)
    End Sub
    Public Function ScaricaLineaNP(ByRef nomefile As String, ByVal index As Integer, ByVal family As Integer, ByVal group As Integer) As Integer
        LclCE64DRv.CE64TDrvNomeFile = nomefile
        LclCE64DRv.CE64TDrvScaricaLineaNP(index)
        Return -1
    End Function
    ''' <summary>
    ''' Has no gauge and no file name; the driver runs with whatever CE64TDrvNomeFile currently
    ''' holds.
    ''' </summary>
    Public Sub ScaricaTutteLinee()
        LclCE64DRv.CE64TDrvScaricaLinee()
    End Sub
    Public Sub InviaStatoLinee(ByRef NomeFile As String, ByRef StrStato As String)
        AggiornaGaugeBar(0, 1, 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaStatoLinee()
    End Sub
    Public Sub InviaStatoLineeNP(ByRef NomeFile As String, ByVal b1 As Integer, ByVal b2 As Integer)
        ' When CentraleCorrente exists, ScriviStatoLinee runs first, before the file name is set
        ' and the driver is called. With none, the driver call still happens.
        If CentraleCorrente IsNot Nothing Then
            CentraleCorrente.ScriviStatoLinee()
        End If
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaStatoLinee()
    End Sub
    Public Sub InviaConfLAN(ByRef NomeFile As String, ByVal p1 As Integer, ByVal p2 As Integer)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaConfLAN()
    End Sub
    Public Function ScaricaStatoLinee(ByRef NomeFile As String, ByVal index As Integer, ByVal family As Integer, ByVal grupo As Integer) As Boolean
        ' The only Boolean wrapper whose result varies. It returns True after calling the driver
        ' when the state is 7, and False without touching the driver or the file name otherwise.
        If LclCE64DRv.CE64TDrvStatoConnessione = 7 Then
            LclCE64DRv.CE64TDrvNomeFile = NomeFile
            LclCE64DRv.CE64TDrvScaricaStatoLinee()
            Return True
        Else
            Return False
        End If
    End Function
    Public Sub ScaricaConfLAN(ByRef NomeFile As String)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaConfLAN()
    End Sub
    Public Sub InviaUscita(ByVal Numero As Byte, ByRef NomeFile As String, ByRef StrStato As String)
        ' Output Numero shows as Numero + 1 of NMAX_USCITE; ScaricaUscita uses the same range.
        AggiornaGaugeBar(0, NMAX_USCITE, Numero + 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaUscita(Numero)
    End Sub
    Public Sub InviaUscitaNP(ByRef NomeFile As String, ByVal Numero As Integer, ByVal par1 As Integer)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaUscitaNP(Numero)
    End Sub
    Public Sub InviaEventiUscita(ByRef NomeFile As String, ByVal Numero As Byte, ByVal p1 As Integer)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaEventiUscita(Numero)
    End Sub
    ''' <summary>
    ''' No file name is assigned; only the output number reaches the driver.
    ''' </summary>
    Public Sub InviaCmdUscita(ByVal Numero As Byte)
        LclCE64DRv.CE64TDrvInviaComandoUscita(Numero)
    End Sub
    Public Sub ScaricaUscita(ByVal Numero As Byte, ByRef NomeFile As String, ByRef StrStato As String)
        AggiornaGaugeBar(0, NMAX_USCITE, Numero + 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaUscita(Numero)
    End Sub
    Public Function ScaricaUscitaNP(ByRef NomeFile As String, ByVal Numero As Byte) As Boolean
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaUscitaNP(Numero)
        ' Returns True regardless of how the driver call went.
        Return True
    End Function
    Public Sub InviaChiaviEl(ByRef NomeFile As String, ByRef StrStato As String)
        ' The InviaChiaviEl and ScaricaChiaviEl wrappers both show a full 0-to-1 gauge before the
        ' call.
        AggiornaGaugeBar(0, 1, 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaChiaviEl()
    End Sub
    Public Sub ScaricaChiaviEl(ByRef NomeFile As String, ByRef StrStato As String)
        AggiornaGaugeBar(0, 1, 1, StrStato)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaChiaviEL()
    End Sub
    Public Sub InviaChiaviElNP(ByRef NomeFile As String, ByVal nGruppo As Integer, ByVal par2 As Integer)
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvInviaChiaviElNP(nGruppo)
    End Sub

    ''' <summary>
    ''' nGruppo is a Byte here and is the only value passed to the driver.
    ''' </summary>
    Public Function ScaricaChiaviElNP(ByRef NomeFile As String, ByVal index As Integer, ByVal family As Integer, ByVal nGruppo As Byte) As Boolean
        LclCE64DRv.CE64TDrvNomeFile = NomeFile
        LclCE64DRv.CE64TDrvScaricaChiaviELNP(nGruppo)
        Return True
    End Function
End Class
