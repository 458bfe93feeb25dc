' Refreshes the monitor form's display for whichever page is active. PaginaAttiva selects the
' page, and one SubPagina...Attiva field for each of pages 1 to 7 supplies that page's sub-page to
' AggiornaStato. Page 0 instead goes to AggiornaStatiGenerali, and every call ends by clearing
' First.
Option Strict Off
Option Explicit On

Partial Friend Class frmMonitor
    Inherits System.Windows.Forms.Form

#Region "Codice generato da Progettazione Windows Form "
	Friend WithEvents _SSCmdPagine_7_ As System.Windows.Forms.Button
	Friend WithEvents _SSCmdPagine_6_ As System.Windows.Forms.Button
	Friend WithEvents _SSCmdPagine_5_ As System.Windows.Forms.Button
	Friend WithEvents _SSCmdPagine_4_ As System.Windows.Forms.Button
	Friend WithEvents _SSCmdPagine_3_ As System.Windows.Forms.Button
	Friend WithEvents _SSCmdPagine_2_ As System.Windows.Forms.Button
	Friend WithEvents _SSCmdPagine_0_ As System.Windows.Forms.Button
	Friend WithEvents _SSCmdPagine_1_ As System.Windows.Forms.Button
	Friend WithEvents _CmdPerPagina_4_ As System.Windows.Forms.Button
	Friend WithEvents _CmdPerPagina_3_ As System.Windows.Forms.Button
	Friend WithEvents _CmdPerPagina_2_ As System.Windows.Forms.Button
	Friend WithEvents _CmdPerPagina_1_ As System.Windows.Forms.Button
	Friend WithEvents _CmdPerPagina_0_ As System.Windows.Forms.Button
	Friend WithEvents _ZoneRangeSSCommand_1_ As System.Windows.Forms.Button
	Friend WithEvents _ZoneRangeSSCommand_0_ As System.Windows.Forms.Button
#End Region

    Private First As Boolean
    ''' <summary>
    ''' Active page index: 0 runs the general refresh, 1 to 7 each pass their own sub-page field,
    ''' and any other value refreshes nothing.
    ''' </summary>
    Private PaginaAttiva As Short
    ''' <summary>
    ''' Sub-page for page 1; the fields for C to H serve pages 2 to 7 in order.
    ''' </summary>
    Private SubPaginaBAttiva As Short
    Private SubPaginaCAttiva As Short
    Private SubPaginaDAttiva As Short
    Private SubPaginaEAttiva As Short
    Private SubPaginaFAttiva As Short
    Private SubPaginaGAttiva As Short
    Private SubPaginaHAttiva As Short

    Public Sub AggiornaStatoCentralecorrente()

        ' Sets the communication panel colour from an OLE colour integer, converted to a .NET
        ' Color, whatever page is active.
        sspComunic.BackColor = ColorTranslator.FromOle(&HFF00&)

        If (PaginaAttiva = 0) Then AggiornaStatiGenerali()
        If (PaginaAttiva = 1) Then AggiornaStato(SubPaginaBAttiva)
        If (PaginaAttiva = 2) Then AggiornaStato(SubPaginaCAttiva)
        If (PaginaAttiva = 3) Then AggiornaStato(SubPaginaDAttiva)
        If (PaginaAttiva = 4) Then AggiornaStato(SubPaginaEAttiva)
        If (PaginaAttiva = 5) Then AggiornaStato(SubPaginaFAttiva)
        If (PaginaAttiva = 6) Then AggiornaStato(SubPaginaGAttiva)
        If (PaginaAttiva = 7) Then AggiornaStato(SubPaginaHAttiva)
        ' Cleared after the dispatch, so code run by the refresh sees First as it was before this
        ' call.
        First = False
    End Sub

End Class
