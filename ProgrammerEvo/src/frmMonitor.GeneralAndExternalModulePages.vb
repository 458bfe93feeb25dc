Option Strict Off
Option Explicit On

Partial Friend Class frmMonitor
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    ''' <summary>
    ''' Pagina A (0): stato generale. Il riquadro della comunicazione, i comandi, lo stato delle aree e
    ''' gli allarmi di centrale sono impilati a sinistra; il riquadro degli oggetti (4) è nascosto.
    ''' </summary>
    Private Sub PaginaA()
        ImpostaPagina(0)
        fraStato(0).Left = CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(30))
        fraStato(0).Top = CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsY(30))
        fraStato(0).Visible = True
        ImpilaSotto(1, 0)
        ImpilaSotto(2, 1)
        ImpilaSotto(5, 2)
        ImpilaSotto(3, 5)
        fraStato(4).Left = CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(-20000))
        fraStato(4).Visible = False
        fraLegendA.Visible = True
        If Not First Then AggiornaStatiGenerali()
    End Sub

    ''' <summary>
    ''' Pagina B (1): moduli esterni, con la stessa disposizione delle pagine C..H.
    ''' </summary>
    Private Sub PaginaB()
        ImpostaPagina(1)
        ' 0 nessun modulo scelto; altrimenti il modulo è il valore meno uno ("W" e due cifre).
        If ModuloAusiliareSelezionatoAttivo = 0 Then
            fraStato(4).Text = GetLocaleString(IDLingua, "str5100")
        Else
            fraStato(4).Text = GetLocaleString(IDLingua, "str5101") & (ModuloAusiliareSelezionatoAttivo - 1).ToString("00") & " - " & CentraleXMonitor.ModuliEsterni("W" & (ModuloAusiliareSelezionatoAttivo - 1).ToString("00")).Nome
        End If
        fraStato(0).Left = CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(-20000))
        fraStato(1).Top = CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsY(30))
        ImpilaSotto(2, 1)
        fraStato(3).Left = CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(-20000))
        fraStato(3).Visible = False
        fraStato(4).Left = CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(30))
        fraStato(4).Visible = True
        ImpilaSotto(5, 2)
        fraLegendA.Visible = True
        SubPagina(SubPaginaBAttiva)
    End Sub

    ' Mette il riquadro Indice 50 twip sotto il riquadro Sopra, a 30 twip dal bordo, e lo mostra.
    Private Sub ImpilaSotto(ByVal Indice As Short, ByVal Sopra As Short)
        fraStato(Indice).Left = CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(30))
        fraStato(Indice).Top = CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsY(Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsY(fraStato(Sopra).Top) + Microsoft.VisualBasic.Compatibility.VB6.PixelsToTwipsY(fraStato(Sopra).Height) + 50))
        fraStato(Indice).Visible = True
    End Sub

    ''' <summary>
    ''' Parte comune alle pagine (come in PaginaC..H): pulsanti di pagina con quello della pagina
    ''' mostrata disabilitato, oggetti nascosti, pulsanti di comando e legenda.
    ''' </summary>
    Private Sub ImpostaPagina(ByVal Pagina As Short)
        Dim I As Short
        For I = 0 To 7
            If I <> 1 Or Pagina = 1 Then SSCmdPagine(I).Enabled = (I <> Pagina)
        Next I
        Select Case fmainform.FamigliaCentrale
            Case PanelFamily.DEFENDER
                ' Pulsanti larghi 1000 twip ogni 1100 a partire da 150; il pulsante 1 non si sposta.
                For I = 0 To 7
                    If I <> 1 Then
                        SSCmdPagine(I).Left = CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(150 + 1100 * IIf(I = 0, 0, I - 1)))
                        SSCmdPagine(I).Width = CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(1000))
                    End If
                Next I
                SSCmdPagine(1).Visible = True
                If Pagina <> 1 Then SSCmdPagine(1).Enabled = True
                If Is_Base_Model(fmainform.Modello) Then SSCmdPagine(7).Enabled = False
        End Select

        For I = 0 To 1
            ZoneRangeSSCommand(I).Visible = False
        Next I
        For I = 0 To 63
            ObjFrame(I).Visible = False
        Next I

        CmdPerPagina(0).Visible = True
        Select Case fmainform.FamigliaCentrale
            Case PanelFamily.DEFENDER
                CmdPerPagina(0).Left = CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(1900))
                CmdPerPagina(1).Visible = False
                CmdPerPagina(2).Left = CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(5400))
                shpStatoAllarme.Visible = True
                lblshpStatoAllarme.Visible = True
        End Select
        CmdPerPagina(2).Visible = True
        CmdPerPagina(3).Visible = False
        CmdPerPagina(4).Visible = False
        CmdPerPagina(0).Text = GetLocaleString(IDLingua, "str1965")
        CmdPerPagina(1).Text = GetLocaleString(IDLingua, "str1966")
        CmdPerPagina(2).Text = GetLocaleString(IDLingua, "str1967")

        lblLegendA(0).Text = GetLocaleString(IDLingua, "str1575")
        lblLegendA(1).Text = GetLocaleString(IDLingua, "str1576")
        lblLegendA(2).Text = GetLocaleString(IDLingua, "str1578")
        lblLegendA(3).Text = GetLocaleString(IDLingua, "str1577")
        lblLegendA(4).Text = GetLocaleString(IDLingua, "str1579")
        ' Colori OLE (BGR) dei bordi delle aree, come nelle altre pagine.
        Dim Colori() As Integer = {&H800000, &H808000, &H8000, &H8080, &H80FF, &HFF, &H80, &H800080}
        For I = 0 To 7
            shpStatoA(I).BorderColor = System.Drawing.ColorTranslator.FromOle(Colori(I))
        Next I
    End Sub

End Class
