' Handles the monitor form's lifecycle and its button clicks, turning them into page changes,
' object selections and area commands for the panel. Loading resets every page, sub-page and
' selection counter to zero, translates the captions, draws the first page and centres the form
' horizontally on fmainform. The page buttons set PaginaAttiva and the sub-page buttons set the
' matching SubPagina*Attiva value, and ObjFrame_Click combines both to turn a clicked frame index
' into a one-based object number that it toggles as the selection. The command buttons write an
' area command through CentraleXMonitor.ScriviComandoArea and then, if ComArea.dat exists under
' NEW_DRV_PATH, hand that file to fmainform.InviaCmdArea. Closing ends the session on fmainform
' unless the application itself is exiting, and closes the helper forms.
#Region "Imports"

Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports Pelromex.Utils
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

#End Region


Partial Friend Class frmMonitor
    Inherits System.Windows.Forms.Form


#Region "Private Members"

    ''' <summary>
    ''' Holds the path of the area command file between building it and checking that it exists
    ''' before it is sent; it is rebuilt on every command click, so its old value never carries
    ''' over.
    ''' </summary>
    Private StrA As String

    ''' <summary>
    ''' Set True in Load and cleared to False within this form only by CloseSession; closing the
    ''' form any other way leaves it True, so Visualizzata then still reads True.
    ''' </summary>
    Private mDisponibile As Boolean
    Private FirstPagina As Boolean
    ''' <summary>
    ''' Starts at -1 in Load, a value that matches none of the page indices 0 to 7 that
    ''' AggiornaPaginaCorrente dispatches on.
    ''' </summary>
    Private OldPaginaAttiva As Short

    ''' <summary>
    ''' Every command branch sets this to 1 before its greater-than-zero test, so the test always
    ''' passes and the area byte sent is always 1 - 1 = 0.
    ''' </summary>
    Private AreaSelezionataAttiva As Short
    ''' <summary>
    ''' These selection fields each hold a one-based object number for their page, or 0 when nothing
    ''' is selected; ObjFrame_Click sets and clears them by toggling.
    ''' </summary>
    Private LineaSelezionataAttiva As Short
    Private UscitaSelezionataAttiva As Short
    Private TastieraSelezionataAttiva As Short
    Private InseritoreSelezionatoAttivo As Short
    Private ModuloLineeSelezionatoAttivo As Short
    Private ModuloUsciteSelezionatoAttivo As Short
    Private ModuloAusiliareSelezionatoAttivo As Short

#End Region

#Region "Public Members"

    ''' <summary>
    ''' Reports whether the form is still considered open, read straight from mDisponibile.
    ''' </summary>
    Public ReadOnly Property Visualizzata() As Boolean
        Get
            Return (mDisponibile)
        End Get
    End Property

#End Region

    Private Sub Form_Initialize_Renamed()
    End Sub


    ''' <summary>
    ''' Runs once when the form loads and puts all page and selection state back to its starting
    ''' values before the first page is drawn.
    ''' </summary>
    Private Sub frmMonitor_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        mDisponibile = True
        First = True
        FirstPagina = True

        ' Page 0 is the first page, so the form always opens on PaginaA.
        PaginaAttiva = 0
        OldPaginaAttiva = -1
        SubPaginaBAttiva = 0
        SubPaginaCAttiva = 0
        SubPaginaDAttiva = 0
        SubPaginaEAttiva = 0
        SubPaginaGAttiva = 0
        SubPaginaHAttiva = 0
        AreaSelezionataAttiva = 0
        LineaSelezionataAttiva = 0
        UscitaSelezionataAttiva = 0
        InseritoreSelezionatoAttivo = 0
        TastieraSelezionataAttiva = 0
        ModuloLineeSelezionatoAttivo = 0
        ModuloUsciteSelezionatoAttivo = 0
        ModuloAusiliareSelezionatoAttivo = 0

        ' traduzione
        modMain.AggiornaStringhe(Me)

        ' Called after the captions are translated so the first page is drawn with the localized
        ' strings already in place.
        AggiornaPaginaCorrente()
        ' Centres the form horizontally over fmainform by converting both widths to twips and
        ' back; for example a 1000-pixel main form and a 600-pixel monitor give Left = 500 - 300 =
        ' 200 pixels.
        Me.Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(fmainform.Width) / 2 - VB6.PixelsToTwipsX(Me.Width) / 2)
    End Sub

    ''' <summary>
    ''' Closing the monitor ends the session on fmainform, except when the whole application is
    ''' exiting.
    ''' </summary>
    Private Sub frmMonitor_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The original Cancel value is read and written back unchanged, so this handler never
        ' blocks the close.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason

        ' With an ApplicationExitCall close AttivaSessione is skipped; every other reason,
        ' including the user closing the window, deactivates the session.
        If UnloadMode <> System.Windows.Forms.CloseReason.ApplicationExitCall Then
            fmainform.AttivaSessione(False)
        End If
        eventArgs.Cancel = Cancel

    End Sub
    ''' <summary>
    ''' After the monitor has closed, the About and modem option forms are closed too and
    ''' modCE64.USCITA is raised.
    ''' </summary>
    Private Sub frmMonitor_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        frmAbout.Close()
        frmModemOption.Close()
        modCE64.USCITA = True

    End Sub
    ''' <summary>
    ''' Clears mDisponibile before closing so Visualizzata already reads False while the closing
    ''' events run.
    ''' </summary>
    Public Sub CloseSession()
        mDisponibile = False
        Me.Close()


    End Sub


    ''' <summary>
    ''' Sends an area command for the button pressed: index 0 asks for activation, 1 for
    ''' deactivation and 2 for an alarm reset, and the button index itself is the command byte
    ''' passed to ScriviComandoArea.
    ''' </summary>
    Private Sub CmdPerPagina_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdPerPagina.Click
        Dim Index As Short = CmdPerPagina.GetIndex(eventSender)
        Select Case Index
            Case 0
                ' richiedi attivazione
                Select Case PaginaAttiva
                    ' Each page branch does the same thing: fix the area to 1, write the command
                    ' for area 0 with the button index as command, then send ComArea.dat only if
                    ' that file exists, so a missing file means nothing is sent and no error is
                    ' raised.
                    Case 0
                        AreaSelezionataAttiva = 1
                        If AreaSelezionataAttiva > 0 Then
                            ' CByte of area minus one gives the zero-based area number; with the
                            ' area fixed to 1 this is always 0.
                            CentraleXMonitor.ScriviComandoArea(CByte(AreaSelezionataAttiva - 1), CByte(Index))
                            ' The file name is appended straight to NEW_DRV_PATH, so that path
                            ' must already end with a separator for the existence check to find
                            ' the file.
                            StrA = NEW_DRV_PATH & "ComArea.dat"
                            If System.IO.File.Exists(StrA) Then
                                fmainform.InviaCmdArea(CByte(AreaSelezionataAttiva - 1), StrA)
                            End If
                        End If
                    Case 1
                        AreaSelezionataAttiva = 1
                        If AreaSelezionataAttiva > 0 Then
                            CentraleXMonitor.ScriviComandoArea(CByte(AreaSelezionataAttiva - 1), CByte(Index))
                            StrA = NEW_DRV_PATH & "ComArea.dat"
                            If System.IO.File.Exists(StrA) Then
                                fmainform.InviaCmdArea(CByte(AreaSelezionataAttiva - 1), StrA)
                            End If
                        End If
                    Case 2
                        AreaSelezionataAttiva = 1
                        If LineaSelezionataAttiva > 0 Then
                        End If
                        If AreaSelezionataAttiva > 0 Then
                            CentraleXMonitor.ScriviComandoArea(CByte(AreaSelezionataAttiva - 1), CByte(Index))
                            StrA = NEW_DRV_PATH & "ComArea.dat"
                            If System.IO.File.Exists(StrA) Then
                                fmainform.InviaCmdArea(CByte(AreaSelezionataAttiva - 1), StrA)
                            End If
                        End If
                    Case 3
                        AreaSelezionataAttiva = 1
                        If UscitaSelezionataAttiva > 0 Then
                        End If
                        If AreaSelezionataAttiva > 0 Then
                            CentraleXMonitor.ScriviComandoArea(CByte(AreaSelezionataAttiva - 1), CByte(Index))
                            StrA = NEW_DRV_PATH & "ComArea.dat"
                            If System.IO.File.Exists(StrA) Then
                                fmainform.InviaCmdArea(CByte(AreaSelezionataAttiva - 1), StrA)
                            End If
                        End If
                    Case 4
                        AreaSelezionataAttiva = 1
                        If TastieraSelezionataAttiva > 0 Then
                        End If
                        If AreaSelezionataAttiva > 0 Then
                            CentraleXMonitor.ScriviComandoArea(CByte(AreaSelezionataAttiva - 1), CByte(Index))
                            StrA = NEW_DRV_PATH & "ComArea.dat"
                            If System.IO.File.Exists(StrA) Then
                                fmainform.InviaCmdArea(CByte(AreaSelezionataAttiva - 1), StrA)
                            End If
                        End If
                    Case Else
                        AreaSelezionataAttiva = 1
                        If AreaSelezionataAttiva > 0 Then
                            CentraleXMonitor.ScriviComandoArea(CByte(AreaSelezionataAttiva - 1), CByte(Index))
                            StrA = NEW_DRV_PATH & "ComArea.dat"
                            If System.IO.File.Exists(StrA) Then
                                fmainform.InviaCmdArea(CByte(AreaSelezionataAttiva - 1), StrA)
                            End If
                        End If
                End Select
            ' Same sequence as activation, but with Index 1, so the command byte written for area
            ' 0 is 1.
            Case 1
                ' richiedi disattivazione
                Select Case PaginaAttiva
                    Case 0
                        AreaSelezionataAttiva = 1
                        If AreaSelezionataAttiva > 0 Then
                            CentraleXMonitor.ScriviComandoArea(CByte(AreaSelezionataAttiva - 1), CByte(Index))
                            StrA = NEW_DRV_PATH & "ComArea.dat"
                            If System.IO.File.Exists(StrA) Then
                                fmainform.InviaCmdArea(CByte(AreaSelezionataAttiva - 1), StrA)
                            End If
                        End If
                    Case 1
                        AreaSelezionataAttiva = 1
                        If AreaSelezionataAttiva > 0 Then
                            CentraleXMonitor.ScriviComandoArea(CByte(AreaSelezionataAttiva - 1), CByte(Index))
                            StrA = NEW_DRV_PATH & "ComArea.dat"
                            If System.IO.File.Exists(StrA) Then
                                fmainform.InviaCmdArea(CByte(AreaSelezionataAttiva - 1), StrA)
                            End If
                        End If
                    Case 2
                        AreaSelezionataAttiva = 1
                        If LineaSelezionataAttiva > 0 Then
                        End If
                        If AreaSelezionataAttiva > 0 Then
                            CentraleXMonitor.ScriviComandoArea(CByte(AreaSelezionataAttiva - 1), CByte(Index))
                            StrA = NEW_DRV_PATH & "ComArea.dat"
                            If System.IO.File.Exists(StrA) Then
                                fmainform.InviaCmdArea(CByte(AreaSelezionataAttiva - 1), StrA)
                            End If
                        End If
                    Case 3
                        AreaSelezionataAttiva = 1
                        If UscitaSelezionataAttiva > 0 Then
                        End If
                        If AreaSelezionataAttiva > 0 Then
                            CentraleXMonitor.ScriviComandoArea(CByte(AreaSelezionataAttiva - 1), CByte(Index))
                            StrA = NEW_DRV_PATH & "ComArea.dat"
                            If System.IO.File.Exists(StrA) Then
                                fmainform.InviaCmdArea(CByte(AreaSelezionataAttiva - 1), StrA)
                            End If
                        End If
                    Case 4
                        AreaSelezionataAttiva = 1
                        If TastieraSelezionataAttiva > 0 Then
                        End If
                        If AreaSelezionataAttiva > 0 Then
                            CentraleXMonitor.ScriviComandoArea(CByte(AreaSelezionataAttiva - 1), CByte(Index))
                            StrA = NEW_DRV_PATH & "ComArea.dat"
                            If System.IO.File.Exists(StrA) Then
                                fmainform.InviaCmdArea(CByte(AreaSelezionataAttiva - 1), StrA)
                            End If
                        End If
                    Case Else
                        AreaSelezionataAttiva = 1
                        If AreaSelezionataAttiva > 0 Then
                            CentraleXMonitor.ScriviComandoArea(CByte(AreaSelezionataAttiva - 1), CByte(Index))
                            StrA = NEW_DRV_PATH & "ComArea.dat"
                            If System.IO.File.Exists(StrA) Then
                                fmainform.InviaCmdArea(CByte(AreaSelezionataAttiva - 1), StrA)
                            End If
                        End If
                End Select
            ' Same sequence again with Index 2 as the command byte; pages 0 to 3 and any other
            ' page all send it to area 0.
            Case 2
                ' richiedi reset allarme
                Select Case PaginaAttiva
                    Case 0
                        AreaSelezionataAttiva = 1
                        If AreaSelezionataAttiva > 0 Then
                            CentraleXMonitor.ScriviComandoArea(CByte(AreaSelezionataAttiva - 1), CByte(Index))
                            StrA = NEW_DRV_PATH & "ComArea.dat"
                            If System.IO.File.Exists(StrA) Then
                                fmainform.InviaCmdArea(CByte(AreaSelezionataAttiva - 1), StrA)
                            End If
                        End If
                    Case 1
                        AreaSelezionataAttiva = 1
                        If AreaSelezionataAttiva > 0 Then
                            CentraleXMonitor.ScriviComandoArea(CByte(AreaSelezionataAttiva - 1), CByte(Index))
                            StrA = NEW_DRV_PATH & "ComArea.dat"
                            If System.IO.File.Exists(StrA) Then
                                fmainform.InviaCmdArea(CByte(AreaSelezionataAttiva - 1), StrA)
                            End If
                        End If
                    Case 2
                        AreaSelezionataAttiva = 1
                        If AreaSelezionataAttiva > 0 Then
                            CentraleXMonitor.ScriviComandoArea(CByte(AreaSelezionataAttiva - 1), CByte(Index))
                            StrA = NEW_DRV_PATH & "ComArea.dat"
                            If System.IO.File.Exists(StrA) Then
                                fmainform.InviaCmdArea(CByte(AreaSelezionataAttiva - 1), StrA)
                            End If
                        End If
                    Case 3
                        AreaSelezionataAttiva = 1
                        If AreaSelezionataAttiva > 0 Then
                            CentraleXMonitor.ScriviComandoArea(CByte(AreaSelezionataAttiva - 1), CByte(Index))
                            StrA = NEW_DRV_PATH & "ComArea.dat"
                            If System.IO.File.Exists(StrA) Then
                                fmainform.InviaCmdArea(CByte(AreaSelezionataAttiva - 1), StrA)
                            End If
                        End If
                    Case Else
                        AreaSelezionataAttiva = 1
                        If AreaSelezionataAttiva > 0 Then
                            CentraleXMonitor.ScriviComandoArea(CByte(AreaSelezionataAttiva - 1), CByte(Index))
                            StrA = NEW_DRV_PATH & "ComArea.dat"
                            If System.IO.File.Exists(StrA) Then
                                fmainform.InviaCmdArea(CByte(AreaSelezionataAttiva - 1), StrA)
                            End If
                        End If
                End Select

            Case 3
                ' stampa lista stati
                Select Case PaginaAttiva
                    Case 0
                    Case Else
                End Select

            Case 4
                ' richiedi lista errori

        End Select
    End Sub

    ''' <summary>
    ''' Redraws only the page whose index is in PaginaAttiva, mapping 0 to 7 onto PaginaA to
    ''' PaginaH; any other value draws nothing.
    ''' </summary>
    Private Sub AggiornaPaginaCorrente()
        '- aggiorna solo la pagina corrente di visualizzazione:
        Select Case PaginaAttiva
            Case 0
                PaginaA()
            Case 1
                PaginaB()
            Case 2
                PaginaC()
            Case 3
                PaginaD()
            Case 4
                PaginaE()
            Case 5
                PaginaF()
            Case 6
                PaginaG()
            Case 7
                PaginaH()
        End Select
    End Sub
    Private Sub ObjFrameA_Click(ByRef Index As Short)
    End Sub

    '- clic su pagina A-H
    Private Sub SSCmdPagine_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles SSCmdPagine.Click
        ' The button's position in the control array becomes the page number, so button 2 selects
        ' page 2 and PaginaC is drawn.
        Dim Index As Short = SSCmdPagine.GetIndex(eventSender)

        PaginaAttiva = CShort(Index)

        '- aggiorna solo la pagina corrente di visualizzazione
        AggiornaPaginaCorrente()
    End Sub

    '- seleziona oggetto
    Private Sub ObjFrame_Click(ByRef Index As Short)
        ' Turns a clicked frame index into a one-based object number for the current page:
        ' sub-page times objects per sub-page plus index plus one; clicking the already selected
        ' object clears the selection to 0 and shows the "nothing selected" text instead.
        Dim NUM_OGGETTI As Short
        Select Case PaginaAttiva
            Case 1
                ' Only the DEFENDER family has selectable items on this page, and clicks
                ' under other families change nothing.
                Select Case fmainform.FamigliaCentrale
                    Case PanelFamily.DEFENDER
                        ' On page 1 with a DEFENDER panel each sub-page holds NMAX_MPE objects,
                        ' and the name shown comes from ModuliEsterni keyed "W" plus the
                        ' zero-based number, i.e. the stored value minus one.
                        NUM_OGGETTI = Costanti.NMAX_MPE '- elementi A-H
                        If ModuloAusiliareSelezionatoAttivo = SubPaginaBAttiva * NUM_OGGETTI + Index + 1 Then
                            ModuloAusiliareSelezionatoAttivo = 0
                            fraStato.Item(4).Text = GetLocaleString(IDLingua, "str5100")
                        Else
                            ModuloAusiliareSelezionatoAttivo = SubPaginaBAttiva * NUM_OGGETTI + Index + 1
                            fraStato.Item(4).Text = GetLocaleString(IDLingua, "str5101") & VB6.Format(ModuloAusiliareSelezionatoAttivo - 1, "00") & " - " & CentraleXMonitor.ModuliEsterni("W" & VB6.Format(ModuloAusiliareSelezionatoAttivo - 1, "00")).Nome
                        End If
                        ' The value passed is the selection minus one, so a cleared selection
                        ' passes -1 here.
                        SelezionaOggetto(CShort(ModuloAusiliareSelezionatoAttivo - 1)) '- gestione lampeggi
                End Select
            Case 2
                ' Lines come 64 per sub-page; for example SubPaginaCAttiva = 1 and Index = 5 give
                ' 1 * 64 + 5 + 1 = 70, shown as line "70" and looked up as key "L70".
                NUM_OGGETTI = 64 '- elementi A-H
                If LineaSelezionataAttiva = SubPaginaCAttiva * NUM_OGGETTI + Index + 1 Then
                    LineaSelezionataAttiva = 0
                    fraStato.Item(4).Text = GetLocaleString(IDLingua, "str1539")
                Else
                    LineaSelezionataAttiva = SubPaginaCAttiva * NUM_OGGETTI + Index + 1
                    fraStato.Item(4).Text = GetLocaleString(IDLingua, "str1540") & VB6.Format(LineaSelezionataAttiva, "00") & " - " & CentraleXMonitor.Linee("L" & VB6.Format(LineaSelezionataAttiva, "00")).Nome
                End If
                ' The one-based line number is passed unchanged, so a cleared selection passes 0.
                SelezionaOggetto(LineaSelezionataAttiva) '- gestione lampeggi

            Case 3
                ' Outputs also come 64 per sub-page and, like lines, use the one-based number for
                ' both the text and the "U" key and pass it unchanged to SelezionaOggetto.
                NUM_OGGETTI = 64 '- elementi A-H
                If UscitaSelezionataAttiva = SubPaginaDAttiva * NUM_OGGETTI + Index + 1 Then
                    UscitaSelezionataAttiva = 0
                    fraStato.Item(4).Text = GetLocaleString(IDLingua, "str1541")
                Else
                    UscitaSelezionataAttiva = SubPaginaDAttiva * NUM_OGGETTI + Index + 1
                    fraStato.Item(4).Text = GetLocaleString(IDLingua, "str1542") & VB6.Format(UscitaSelezionataAttiva, "00") & " - " & CentraleXMonitor.Uscite("U" & VB6.Format(UscitaSelezionataAttiva, "00")).Nome
                End If
                SelezionaOggetto(UscitaSelezionataAttiva) '- gestione lampeggi

            Case 4
                ' Keyboards use NMAX_TASTIERE per sub-page and are shown and looked up zero-based:
                ' selection 1 becomes "T00", and a cleared selection passes -1 to
                ' SelezionaOggetto.
                NUM_OGGETTI = Costanti.NMAX_TASTIERE '- elementi A-H
                If TastieraSelezionataAttiva = SubPaginaEAttiva * NUM_OGGETTI + Index + 1 Then
                    TastieraSelezionataAttiva = 0
                    fraStato.Item(4).Text = GetLocaleString(IDLingua, "str1543")
                Else
                    TastieraSelezionataAttiva = SubPaginaEAttiva * NUM_OGGETTI + Index + 1
                    fraStato.Item(4).Text = GetLocaleString(IDLingua, "str1544") & VB6.Format(TastieraSelezionataAttiva - 1, "00") & " - " & CentraleXMonitor.Tastiere("T" & VB6.Format(TastieraSelezionataAttiva - 1, "00")).Nome
                End If
                SelezionaOggetto(CShort(TastieraSelezionataAttiva - 1)) '- gestione lampeggi

            Case 5
                ' Inserters follow the same zero-based scheme with NMAX_INSERITORI per sub-page
                ' and keys "C" plus two digits; the page index is 5 while the offset uses
                ' SubPaginaFAttiva.
                NUM_OGGETTI = Costanti.NMAX_INSERITORI '- elementi A-H
                If InseritoreSelezionatoAttivo = SubPaginaFAttiva * NUM_OGGETTI + Index + 1 Then
                    InseritoreSelezionatoAttivo = 0
                    fraStato.Item(4).Text = GetLocaleString(IDLingua, "str1545")
                Else
                    InseritoreSelezionatoAttivo = SubPaginaFAttiva * NUM_OGGETTI + Index + 1
                    fraStato.Item(4).Text = GetLocaleString(IDLingua, "str1546") & VB6.Format(InseritoreSelezionatoAttivo - 1, "00") & " - " & CentraleXMonitor.Inseritori("C" & VB6.Format(InseritoreSelezionatoAttivo - 1, "00")).Nome
                End If
                SelezionaOggetto(CShort(InseritoreSelezionatoAttivo - 1)) '- gestione lampeggi

            Case 6
                ' Input modules use NMAX_MODULI_INPUT per sub-page with keys "I" plus the
                ' zero-based number.
                NUM_OGGETTI = Costanti.NMAX_MODULI_INPUT '- elementi A-H
                If ModuloLineeSelezionatoAttivo = SubPaginaGAttiva * NUM_OGGETTI + Index + 1 Then
                    ModuloLineeSelezionatoAttivo = 0
                    fraStato.Item(4).Text = GetLocaleString(IDLingua, "str1547")
                Else
                    ModuloLineeSelezionatoAttivo = SubPaginaGAttiva * NUM_OGGETTI + Index + 1
                    fraStato.Item(4).Text = GetLocaleString(IDLingua, "str1548") & VB6.Format(ModuloLineeSelezionatoAttivo - 1, "00") & " - " & CentraleXMonitor.ModuliInput("I" & VB6.Format(ModuloLineeSelezionatoAttivo - 1, "00")).Nome
                End If
                SelezionaOggetto(CShort(ModuloLineeSelezionatoAttivo - 1)) '- gestione lampeggi

            Case 7
                ' Output modules use NMAX_MODULI_OUTPUT per sub-page with keys "O" plus the
                ' zero-based number.
                NUM_OGGETTI = Costanti.NMAX_MODULI_OUTPUT '- elementi A-H
                If ModuloUsciteSelezionatoAttivo = SubPaginaHAttiva * NUM_OGGETTI + Index + 1 Then
                    ModuloUsciteSelezionatoAttivo = 0
                    fraStato.Item(4).Text = GetLocaleString(IDLingua, "str1549")
                Else
                    ModuloUsciteSelezionatoAttivo = SubPaginaHAttiva * NUM_OGGETTI + Index + 1
                    fraStato.Item(4).Text = GetLocaleString(IDLingua, "str1550") & VB6.Format(ModuloUsciteSelezionatoAttivo - 1, "00") & " - " & CentraleXMonitor.ModuliOutput("O" & VB6.Format(ModuloUsciteSelezionatoAttivo - 1, "00")).Nome
                End If
                SelezionaOggetto(CShort(ModuloUsciteSelezionatoAttivo - 1)) '- gestione lampeggi

        End Select
    End Sub

    ''' <summary>
    ''' Stores the clicked range button index as the sub-page of the current page and redraws that
    ''' sub-page; page 0 has no branch, so these buttons change nothing there.
    ''' </summary>
    Private Sub ZoneRangeSSCommand_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ZoneRangeSSCommand.Click
        Dim Index As Short = ZoneRangeSSCommand.GetIndex(eventSender)
        Select Case PaginaAttiva
            Case 1
                ' The stored sub-page is what ObjFrame_Click multiplies by the objects per
                ' sub-page, so it must be updated before objects on the new range are clicked.
                SubPaginaBAttiva = Index
                SubPagina(SubPaginaBAttiva)
            Case 2
                SubPaginaCAttiva = Index
                SubPagina(SubPaginaCAttiva)
            Case 3
                SubPaginaDAttiva = Index
                SubPagina(SubPaginaDAttiva)

            Case 4
                SubPaginaEAttiva = Index
                SubPagina(SubPaginaEAttiva)

            Case 5
                SubPaginaFAttiva = Index
                SubPagina(SubPaginaFAttiva)

            Case 6
                SubPaginaGAttiva = Index
                SubPagina(SubPaginaGAttiva)

            Case 7
                SubPaginaHAttiva = Index
                SubPagina(SubPaginaHAttiva)
        End Select
    End Sub

End Class
