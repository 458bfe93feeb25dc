' Draws an on-screen keypad with a two-line display, seven LEDs and a status bar over a stretched
' background image. Mouse clicks on fixed twip regions and keyboard keys both become one character
' code, which PremiTasto encodes with frmMain.CifraDato, writes to KeyPressed.dat and passes to
' fmainform.InviaTasto. In the other direction, tmUpdate and GestioneTastiera call
' AggiornStatoTastiera, which reads the device state from fmainform and repaints only what differs
' from the Curr* shadow fields. Init_Variables seeds those shadows so the first read paints
' everything. Two timers blink LEDs set to a blinking mode, and a third advances the clock shown
' on the second line.
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class frmTastiera
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Width in twips of one display character cell, used to place the cursor underline: column n
    ''' starts at 1400 + 200 * (n + 1) twips.
    ''' </summary>
    Const STD_CH_WIDTH As Integer = 200
    ''' <summary>
    ''' Each LED has a bright ON and a darker OFF shade. RGB gives an OLE colour value that FromOle
    ''' turns into a Color. Blinking alternates between the two shades of the same pair.
    ''' </summary>
    Private LED_ROSSO_ON As System.Drawing.Color = System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0))
    Private LED_ROSSO_OFF As System.Drawing.Color = System.Drawing.ColorTranslator.FromOle(RGB(128, 0, 0))
    Private LED_BLU_ON As System.Drawing.Color = System.Drawing.ColorTranslator.FromOle(RGB(0, 208, 255))
    Private LED_BLU_OFF As System.Drawing.Color = System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 128))
    Private LED_VERDE_ON As System.Drawing.Color = System.Drawing.ColorTranslator.FromOle(RGB(0, 255, 0))
    Private LED_VERDE_OFF As System.Drawing.Color = System.Drawing.ColorTranslator.FromOle(RGB(0, 128, 0))

    ''' <summary>
    ''' Set True on every activation and False by CloseSession before the form closes.
    ''' </summary>
    Public Visualizzata As Boolean

    Private lclKeybPicture As Image
    ''' <summary>
    ''' Number N of the resource image "bmpN" for the key last found by the hit test in
    ''' imgTastiera_MouseMove or frmTastiera_MouseDown. imgBtn_MouseEnter and imgBtn_MouseDown load
    ''' that image into the overlay.
    ''' </summary>
    Private ImgRes As Short

    ''' <summary>
    ''' Character code of the key last hit by the mouse or mapped from the keyboard; PremiTasto
    ''' receives it.
    ''' </summary>
    Private CKCode As Byte
    Private FlashLento, FlashVeloce As Boolean

    Private Result As Integer
    ''' <summary>
    ''' Full path of the WAV last chosen. It is compared with Sound.SoundLocation so the location is
    ''' reassigned only when the path changes.
    ''' </summary>
    Private NomeSoundFile As String
    Private SoundFlags As Integer
    Private CurrSound As Short


    ''' <summary>
    ''' Values filled by the fmainform state reads. The LED bytes hold LedConfig codes. Suono is a
    ''' sound number, where -1 switches the display to two fixed localized strings and 0 starts no
    ''' sound.
    ''' </summary>
    Private LedRosso, LedInserimento, LedRete, LedFunzione1, LedFunzione2, LedFunzione3, LedFunzione4 As Byte
    Private Suono As Short
    Private Stringa1, Stringa2 As String
    ''' <summary>
    ''' Bit &amp;H40 makes the cursor underline visible, and the low four bits give its column, 0 to
    ''' 15; other bits are ignored.
    ''' </summary>
    Private PosizioneCursore1, PosizioneCursore2 As Short
    ''' <summary>
    ''' ll takes the time of each mouse press on a key.
    ''' </summary>
    Public ll, ll2 As Date

    Private st As Byte = 0
    Private sss As String = ""

    ''' <summary>
    ''' One player is shared by key clicks and device sounds, so starting one sound replaces any
    ''' that is playing, including a loop.
    ''' </summary>
    Private Sound As New Media.SoundPlayer()
    ''' <summary>
    ''' Curr* fields are shadow copies of what is on screen. Each update compares the freshly read
    ''' value with its shadow, repaints only on a difference, then stores the new value.
    ''' </summary>
    Private CurrIndirizzo As Short
    Private CurrLingua As Short
    Private CurrDisplay As Boolean
    Private CurrTastiera As Boolean
    Private CurrLedRosso As Byte
    Private CurrLedInserimento As Byte
    Private CurrLedRete As Byte
    Private CurrLedFunzione1 As Byte
    Private CurrLedFunzione2 As Byte
    Private CurrLedFunzione3 As Byte
    Private CurrLedFunzione4 As Byte
    Private CurrSuono As Short
    Private CurrPosCurRiga1, CurrPosCurRiga2 As Short
    Private CurrStringaRiga1, CurrStringaRiga2 As String

    ''' <summary>
    ''' Blink phase, flipped on every tick of the matching timer.
    ''' </summary>
    Private toggle_veloce As Boolean
    Private toggle_lento As Boolean

    ''' <summary>
    ''' LED codes as the device reports them. CambioStatoLed sets a fixed colour only for LED_ON and
    ''' LED_OFF. LED_SLOW and LED_FAST are drawn only by the two blink timers.
    ''' </summary>
    Public Enum LedConfig
        LED_OFF = &H3
        LED_SLOW = &H1
        LED_FAST = &H2
        LED_ON = &H0
    End Enum

    ''' <summary>
    ''' Win32 call returning the handle of the window that currently has the user's input focus.
    ''' </summary>
    Private Declare Function GetForegroundWindow Lib "user32.dll" () As IntPtr

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        MdiParent = frmMain
        frmMain.Show()
        Form_Initialize_Renamed()
    End Sub

    ''' <summary>
    ''' True when the foreground window is this form, its parent control, one of its MDI children or
    ''' one of its owned forms, checked in that order.
    ''' </summary>
    Private ReadOnly Property IsForegroundWindow() As Boolean
        Get
            Dim hw As IntPtr, Winfrm As Form

            hw = GetForegroundWindow()
            If Handle = hw Then Return True
            If Parent.Handle = hw Then Return True
            For Each Winfrm In MdiChildren
                If Winfrm.Handle = hw Then Return True
            Next
            For Each Winfrm In OwnedForms
                If Winfrm.Handle = hw Then Return True
            Next
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Takes the control as Object, so BackColor is reached by late binding and any control with
    ''' that property can be passed. It assigns only when the colour differs, so a timer tick that
    ''' keeps the same colour does not repaint the control.
    ''' </summary>
    Private Sub SetLedColor(ByVal control As Object, ByVal color As System.Drawing.Color)
        If CType(control.backcolor, System.Drawing.Color) <> color Then
            control.backcolor = color
        End If
    End Sub

    ''' <summary>
    ''' The blink timers restart on every activation; only FormClosed stops them.
    ''' </summary>
    Private Sub frmTastiera_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        Timer_Veloce.Enabled = True
        Timer_Lento.Enabled = True
        Visualizzata = True
    End Sub

    Private Sub Form_Initialize_Renamed()
    End Sub

    ''' <summary>
    ''' AggiornaStringhe localizes the controls, and the explicit Resize call applies the fixed
    ''' layout. Init_Variables then seeds the shadows, so the first state read paints every LED,
    ''' line and status panel.
    ''' </summary>
    Private Sub frmTastiera_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        AggiornaStringhe(Me)
        FlashLento = False
        FlashVeloce = False

        PosizioneCursore1 = 0
        PosizioneCursore2 = 0

        CurrSound = 0

        frmTastiera_Resize(Me, New System.EventArgs())
        lclKeybPicture = My.Resources.Resources.bmp118
        Me.BackgroundImage = lclKeybPicture
        Me.BackgroundImageLayout = ImageLayout.Stretch
        Init_Variables()
    End Sub

    ''' <summary>
    ''' Any close other than one from Application.Exit ends the session and marks that a disconnect
    ''' is needed. Cancel is read and written back unchanged, so this handler never stops the close.
    ''' </summary>
    Private Sub frmTastiera_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        If UnloadMode <> System.Windows.Forms.CloseReason.ApplicationExitCall Then
            fmainform.AttivaSessione(False)
            frmMain.Disconnect_needed = True
        End If
        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' The size is forced on every resize: 10000 twips high, with the width three quarters of that.
    ''' At 96 DPI (15 twips per pixel) this is about 667 by 500 pixels. Setting the same size again
    ''' raises no further Resize, so the nested call stops. Among maximized MDI siblings the keypad
    ''' opens maximized, where setting the size raises Resize without end: it is restored once that
    ''' activation is over, and the Resize of the restore sets the size.
    ''' </summary>
    Private Sub frmTastiera_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
        If Me.WindowState = FormWindowState.Maximized Then BeginInvoke(Sub() Me.WindowState = FormWindowState.Normal) : Exit Sub
        Me.Height = VB6.TwipsToPixelsY(10000)
        Me.Width = VB6.TwipsToPixelsX(VB6.PixelsToTwipsY(Me.Height) * 3 \ 4)
        ' The fixed twip layout describes the area above the status bar, so vertical positions are
        ' stretched by ratio. Example: with a 667 px form and a 22 px bar, ratio is 667 / 645,
        ' about 1.034. A top of 6640 twips (about 443 px) then lands near 458 px.
        Dim ratio As Single = Me.Height / (Me.Height - stbBarKeyb.Height)
        ' The form is re-centred on the primary screen on every resize, so the next resize undoes
        ' any move.
        Me.Left = CInt((Screen.PrimaryScreen.Bounds.Width - Me.Width) / 2)
        Me.Top = CInt((Screen.PrimaryScreen.Bounds.Height - Me.Height) / 2)

        lblDisplay(0).BackColor = System.Drawing.Color.FromArgb(0, 0, 176)
        lblDisplay(1).BackColor = System.Drawing.Color.FromArgb(0, 0, 176)

        lblDisplay(0).Font = New System.Drawing.Font(lblDisplay(0).Font.Name, 18, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        lblDisplay(1).Font = New System.Drawing.Font(lblDisplay(1).Font.Name, 18, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        ' &H80000005 is an OLE system-colour value, so FromOle gives the system window colour for
        ' the display text and cursor lines.
        lblDisplay(0).ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000005)
        lblDisplay(1).ForeColor = System.Drawing.ColorTranslator.FromOle(&H80000005)
        CurrPos1.BorderColor = System.Drawing.ColorTranslator.FromOle(&H80000005)
        CurrPos2.BorderColor = System.Drawing.ColorTranslator.FromOle(&H80000005)


        ' For every LED, only the top is scaled by ratio; left, width and height stay at their
        ' twip values.
        shpLedRosso.SetBounds(VB6.TwipsToPixelsX(805), VB6.TwipsToPixelsY(6640) * ratio, VB6.TwipsToPixelsX(180), VB6.TwipsToPixelsY(180))

        shpLedInserimento.BackColor = System.Drawing.Color.FromArgb(0, 0, 192)

        shpLedInserimento.SetBounds(VB6.TwipsToPixelsX(790), VB6.TwipsToPixelsY(5700) * ratio, VB6.TwipsToPixelsX(180), VB6.TwipsToPixelsY(180))

        shpLedRete.BackColor = System.Drawing.Color.FromArgb(0, 0, 192)

        shpLedRete.SetBounds(VB6.TwipsToPixelsX(805), VB6.TwipsToPixelsY(4720) * ratio, VB6.TwipsToPixelsX(180), VB6.TwipsToPixelsY(180))

        ' The four function LEDs share one row at 3675 twips, just above the F-key row that the
        ' hit test places at 4080 to 4405.
        shpLedF1.SetBounds(VB6.TwipsToPixelsX(2000), VB6.TwipsToPixelsY(3675) * ratio, VB6.TwipsToPixelsX(180), VB6.TwipsToPixelsY(180))
        shpLedF1.Visible = True

        shpLedF2.SetBounds(VB6.TwipsToPixelsX(3065), VB6.TwipsToPixelsY(3675) * ratio, VB6.TwipsToPixelsX(180), VB6.TwipsToPixelsY(180))
        shpLedF2.Visible = True

        shpLedF3.SetBounds(VB6.TwipsToPixelsX(4185), VB6.TwipsToPixelsY(3675) * ratio, VB6.TwipsToPixelsX(180), VB6.TwipsToPixelsY(180))
        shpLedF3.Visible = True

        shpLedF4.SetBounds(VB6.TwipsToPixelsX(5250), VB6.TwipsToPixelsY(3675) * ratio, VB6.TwipsToPixelsX(180), VB6.TwipsToPixelsY(180))
        shpLedF4.Visible = True

        ' The two display lines are 500 twips apart. Both their top and height are scaled by
        ' ratio.
        lblDisplay(0).SetBounds(VB6.TwipsToPixelsX(1706), VB6.TwipsToPixelsY(1660) * ratio, VB6.TwipsToPixelsX(4030), VB6.TwipsToPixelsY(500) * ratio)
        lblDisplay(1).SetBounds(VB6.TwipsToPixelsX(1706), VB6.TwipsToPixelsY(2160) * ratio, VB6.TwipsToPixelsX(4030), VB6.TwipsToPixelsY(500) * ratio)
        lblDisplay(0).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        lblDisplay(1).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    End Sub

    ''' <summary>
    ''' Closes the two helper forms, stops any sound and the blink and clock timers, blanks
    ''' StringaOrario and raises modCE64.USCITA.
    ''' </summary>
    Private Sub frmTastiera_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        frmAbout.Close()
        frmModemOption.Close()
        Sound.Stop()
        Timer_Veloce.Enabled = False
        Timer_Lento.Enabled = False
        TimerOrario.Enabled = False
        StringaOrario = "        "
        modCE64.USCITA = True
    End Sub

    ''' <summary>
    ''' The flag is cleared before Close so that it is already False while the closing handlers run.
    ''' </summary>
    Public Sub CloseSession()

        Visualizzata = False

        Me.Close()

    End Sub

    ''' <summary>
    ''' Shows the highlight image of the key the last hit test chose, stamps the press time and
    ''' sends CKCode. frmTastiera_MouseDown also calls this directly, after it has set ImgRes and
    ''' CKCode itself.
    ''' </summary>
    Private Sub imgBtn_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgBtn.MouseDown
        If eventArgs.Button = Windows.Forms.MouseButtons.Right Then Return 'menu contestuale
        ' Integer division turns the MouseButtons and Keys flags into the small numbers of the
        ' older event style. Left (&H100000) gives 1 and Right gives 2. Shift (&H10000) gives 1,
        ' Control gives 2 and Alt gives 4.
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)
        ' GetObject returns Nothing when no "bmpN" resource exists, and then the overlay image is
        ' left as it is.
        Dim oimg As Object = My.Resources.ResourceManager.GetObject("bmp" & ImgRes, My.Resources.Culture)
        If oimg IsNot Nothing Then imgBtn.Image = DirectCast(oimg, Bitmap)
        ll = Date.Now

        PremiTasto(CKCode)


    End Sub

    ''' <summary>
    ''' The overlay becomes visible only when the highlight resource exists. MouseLeave hides it
    ''' again.
    ''' </summary>
    Private Sub imgBtn_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imgBtn.MouseEnter
        Dim oimg As Object = My.Resources.ResourceManager.GetObject("bmp" & ImgRes, My.Resources.Culture)
        If oimg IsNot Nothing Then imgBtn.Image = DirectCast(oimg, Bitmap) : imgBtn.Visible = True
    End Sub

    Private Sub imgBtn_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imgBtn.MouseLeave
        imgBtn.Visible = False
    End Sub

    ''' <summary>
    ''' Releasing the button hides the overlay and drops its image, so the highlight shows only
    ''' while the key is held or until the pointer enters it again.
    ''' </summary>
    Private Sub imgBtn_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles imgBtn.MouseUp
        If eventArgs.Button = Windows.Forms.MouseButtons.Right Then Return 'menu contestuale
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)

        imgBtn.Visible = False
        imgBtn.Image = Nothing
    End Sub

    ''' <summary>
    ''' The pointer position is converted to twips, and Y is divided by ratio to undo the status-bar
    ''' stretch, so the fixed bands match. Each Y band is a key row, and X ranges pick the key,
    ''' setting ImgRes, CKCode and the tooltip. Example: a point at 3500, 4900 twips lies in row 04
    ''' and in the 3280 to 4160 column, which gives key "2", ImgRes 122 and CKCode 50.
    ''' </summary>
    Private Sub imgTastiera_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove, ShapeContainer1.MouseMove
        Dim Button As Short = eventArgs.Button \ &H100000
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim ratio As Single = Me.Height / (Me.Height - stbBarKeyb.Height)
        Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y / ratio)
        Dim ImgLeft, ImgTop, ImgWidth, ImgHeight As Single

        Dim strRes As String = ""
        ' Ranges are inclusive, and the gaps between rows match no case. A Y in a gap leaves the
        ' local bounds at zero and strRes empty, so the overlay is hidden, collapsed to zero size
        ' and loses its tooltip.
        Select Case Y
            Case 4735 To 5235
                '04
                If X >= 2165 And X <= 3045 Then
                    ImgLeft = 2165
                    ImgRes = 121
                    strRes = GetLocaleString(IDLingua, "str1894") & " << " & "1" & " >>"
                    CKCode = Asc("1")
                ElseIf X >= 3280 And X <= 4160 Then
                    ImgLeft = 3280
                    ImgRes = 122
                    strRes = GetLocaleString(IDLingua, "str1894") & " << " & "2" & " >>"
                    CKCode = Asc("2")
                ElseIf X >= 4400 And X <= 5280 Then
                    ImgLeft = 4400
                    ImgRes = 123
                    strRes = GetLocaleString(IDLingua, "str1894") & " << " & "3" & " >>"
                    CKCode = Asc("3")
                Else
                    Exit Sub
                End If
                ImgTop = 4735
                ImgWidth = 880
                ImgHeight = 500

            Case 5380 To 5880
                '05
                If X >= 2165 And X <= 3045 Then
                    ImgLeft = 2165
                    ImgRes = 124
                    strRes = GetLocaleString(IDLingua, "str1894") & " << " & "4" & " >>"
                    CKCode = Asc("4")
                ElseIf X >= 3280 And X <= 4160 Then
                    ImgLeft = 3280
                    ImgRes = 125
                    strRes = GetLocaleString(IDLingua, "str1894") & " << " & "5" & " >>"
                    CKCode = Asc("5")
                ElseIf X >= 4400 And X <= 5280 Then
                    ImgLeft = 4400
                    ImgRes = 126
                    strRes = GetLocaleString(IDLingua, "str1894") & " << " & "6" & " >>"
                    CKCode = Asc("6")
                Else
                    Exit Sub
                End If
                ImgTop = 5380
                ImgWidth = 880
                ImgHeight = 500

            Case 6010 To 6510
                '06
                If X >= 2165 And X <= 3045 Then
                    ImgLeft = 2165
                    ImgRes = 127
                    strRes = GetLocaleString(IDLingua, "str1894") & " << " & "7" & " >>"
                    CKCode = Asc("7")
                ElseIf X >= 3280 And X <= 4160 Then
                    ImgLeft = 3280
                    ImgRes = 128
                    strRes = GetLocaleString(IDLingua, "str1894") & " << " & "8" & " >>"
                    CKCode = Asc("8")
                ElseIf X >= 4400 And X <= 5280 Then
                    ImgLeft = 4400
                    ImgRes = 129
                    strRes = GetLocaleString(IDLingua, "str1894") & " << " & "9" & " >>"
                    CKCode = Asc("9")
                Else
                    Exit Sub
                End If
                ImgTop = 6010
                ImgWidth = 880
                ImgHeight = 500

            Case 6650 To 7150
                '07
                If X >= 2165 And X <= 3045 Then
                    ' The two keys in the outer columns of this row get no tooltip text.
                    ImgLeft = 2165
                    ImgRes = 130
                    strRes = ""
                    CKCode = Asc("=")
                ElseIf X >= 3280 And X <= 4160 Then
                    ImgLeft = 3280
                    ImgRes = 120
                    strRes = GetLocaleString(IDLingua, "str1894") & " << " & "0" & " >>"
                    CKCode = Asc("0")
                ElseIf X >= 4400 And X <= 5280 Then
                    ImgLeft = 4400
                    ImgRes = 131
                    strRes = ""
                    CKCode = Asc("<")
                Else
                    Exit Sub
                End If
                ImgTop = 6650
                ImgWidth = 880
                ImgHeight = 500

            Case 7280 To 7780

                '08
                If X >= 2725 And X <= 3605 Then
                    ImgLeft = 2725
                    ImgRes = 132
                    strRes = GetLocaleString(IDLingua, "str1894") & " << " & "Enter" & " >>"
                    CKCode = Asc(":")
                ElseIf X >= 3850 And X <= 4730 Then
                    ImgLeft = 3850
                    ImgRes = 133
                    strRes = GetLocaleString(IDLingua, "str1894") & " << " & "Esc" & " >>"
                    CKCode = Asc(";")
                Else
                    Exit Sub
                End If
                ImgTop = 7280
                ImgWidth = 880
                ImgHeight = 500

            ' The F-key row is tested last but lies highest on the keypad, and its keys are
            ' smaller (825 by 325 twips).
            Case 4080 To 4405
                '03
                If X >= 1705 And X <= 2530 Then
                    ImgLeft = 1705
                    ImgRes = 134
                    strRes = GetLocaleString(IDLingua, "str1894") & " << " & "F1" & " >>"
                    CKCode = Asc(">")
                ElseIf X >= 2750 And X <= 3575 Then
                    ImgLeft = 2750
                    ImgRes = 135
                    strRes = GetLocaleString(IDLingua, "str1894") & " << " & "F2" & " >>"
                    CKCode = Asc("?")
                ElseIf X >= 3880 And X <= 4705 Then
                    ImgLeft = 3880
                    ImgRes = 136
                    strRes = GetLocaleString(IDLingua, "str1894") & " << " & "F3" & " >>"
                    CKCode = Asc("@")
                ElseIf X >= 4950 And X <= 5775 Then
                    ImgLeft = 4950
                    ImgRes = 137
                    strRes = GetLocaleString(IDLingua, "str1894") & " << " & "F4" & " >>"
                    CKCode = Asc("A")
                Else
                    ' A point inside the F row but between keys shows the overlay at its last
                    ' bounds and returns without moving it.
                    imgBtn.Visible = True
                    Exit Sub
                End If
                ImgTop = 4080 : ImgWidth = 825 : ImgHeight = 325

        End Select

        imgBtn.Visible = False
        ' As in the layout, left and width stay in plain twips, while top and height are scaled
        ' back up by ratio.
        imgBtn.SetBounds(VB6.TwipsToPixelsX(ImgLeft), VB6.TwipsToPixelsY(ImgTop) * ratio, VB6.TwipsToPixelsX(ImgWidth), VB6.TwipsToPixelsY(ImgHeight) * ratio)
        ' The tooltip is replaced only when its text changes.
        If ToolTip1.GetToolTip(imgBtn) <> strRes Then ToolTip1.SetToolTip(imgBtn, strRes)


    End Sub

    ''' <summary>
    ''' Writes one key record for the driver: the opcode value 50 at position 1, the keypad address
    ''' at 2 and the four key bytes at 3 to 6. FilePut positions are 1-based byte offsets in Binary
    ''' mode.
    ''' </summary>
    Public Sub ScriviTastoPremuto(ByVal NKeyb As System.Byte, ByVal K0 As System.Byte, ByVal K1 As System.Byte, ByVal K2 As System.Byte, ByVal K3 As System.Byte)
        Dim nomeFile As String, nF As Short
        ' cancello il file precedente per evitare che ci sia un tasto già premuto da mandare
        nomeFile = NEW_DRV_PATH & "KeyPressed.dat"
        If System.IO.File.Exists(nomeFile) Then System.IO.File.Delete(nomeFile)

        ' FreeFile returns a file number not yet in use, which FileClose releases at the end.
        nF = FreeFile()
        FileOpen(nF, nomeFile, OpenMode.Binary)
        FilePut(nF, CType(50, CE64TDriver.CE64TDrv.OpCodeConst), 1)
        FilePut(nF, NKeyb, 2)
        FilePut(nF, CType(K0, Byte), 3)
        FilePut(nF, CType(K1, Byte), 4)
        FilePut(nF, CType(K2, Byte), 5)
        FilePut(nF, CType(K3, Byte), 6)

        FileClose(nF)

    End Sub

    ''' <summary>
    ''' Encodes the character code with frmMain.CifraDato and plays Suoni\14.wav from the
    ''' application folder if it exists. It then writes the key record and raises the driver's
    ''' keyboard-send flag. Last, it passes the same bytes and the record path to InviaTasto, so the
    ''' file is complete before InviaTasto is called.
    ''' </summary>
    Sub PremiTasto(ByVal Tasto As Byte)
        Dim IndiceArray As Byte
        IndiceArray = frmMain.CifraDato(Tasto)

        NomeSoundFile = IO.Path.Combine(My.Application.Info.DirectoryPath, "Suoni", VB6.Format(14, "00") & ".wav")

        If Sound.SoundLocation <> NomeSoundFile Then Sound.SoundLocation = NomeSoundFile
        If System.IO.File.Exists(NomeSoundFile) Then
            Sound.Play()
        End If
        ScriviTastoPremuto(fmainform.IndirizzoTastiera, IndiceArray, 0, 0, 0)
        fmainform.LclCE64DRv.richiestaInvioDaTastiera = True
        fmainform.InviaTasto(IndiceArray, 0, 0, 0, NEW_DRV_PATH & "KeyPressed.dat")

    End Sub
    ''' <summary>
    ''' Does nothing while First is set. Otherwise it refreshes the status-bar texts and the device
    ''' state, then shows the form if it is hidden.
    ''' </summary>
    Sub GestioneTastiera()
        If Not First Then
            AggiornaTesti()
            AggiornStatoTastiera()
            If Not Visible Then Show()
        End If


    End Sub

    ''' <summary>
    ''' Each shadow is set to a value that differs from its source: plus one, negated, or with "!"
    ''' appended. The next compare therefore repaints everything. Example: LedRosso 0 gives
    ''' CurrLedRosso 1, so CambioStatoLed sets the red LED. KeyPreview sends keys to the form's
    ''' KeyUp even when a child control has focus.
    ''' </summary>
    Private Sub Init_Variables()
        KeyPreview = True

        CurrDisplay = Not fmainform.DisplayEnabled
        CurrTastiera = Not fmainform.KeybEnabled
        CurrIndirizzo = fmainform.IndirizzoTastiera + 1
        CurrLingua = IDLingua + 1

        CurrLedRosso = LedRosso + 1
        CurrLedInserimento = LedInserimento + 1
        CurrLedRete = LedRete + 1
        CurrSuono = Suono + 1

        CurrPosCurRiga1 = PosizioneCursore1 + 1
        CurrPosCurRiga2 = PosizioneCursore2 + 1
        CurrStringaRiga1 = Stringa1 & "!"
        CurrStringaRiga2 = Stringa2 & "!"
        CurrLedFunzione1 = LedFunzione1 + 1
        CurrLedFunzione2 = LedFunzione2 + 1
        CurrLedFunzione3 = LedFunzione3 + 1
        CurrLedFunzione4 = LedFunzione4 + 1

        toggle_lento = False
        toggle_veloce = False
    End Sub

    ''' <summary>
    ''' Maps keys to the same codes as the mouse hit test: Up and PageUp give "=", Down and PageDown
    ''' give "&lt;", Enter and V give ":", Escape and X give ";". Other keys pass their value
    ''' through. Keys.D1 is 49, which equals Asc("1"), so the top-row digits send the same codes as
    ''' the numpad.
    ''' </summary>
    Private Function ValutaTasto_KeyPress(ByVal i As Integer) As Integer
        Select Case i
            Case Keys.NumPad0 : Return Asc("0")
            Case Keys.NumPad1 : Return Asc("1")
            Case Keys.NumPad2 : Return Asc("2")
            Case Keys.NumPad3 : Return Asc("3")
            Case Keys.NumPad4 : Return Asc("4")
            Case Keys.NumPad5 : Return Asc("5")
            Case Keys.NumPad6 : Return Asc("6")
            Case Keys.NumPad7 : Return Asc("7")
            Case Keys.NumPad8 : Return Asc("8")
            Case Keys.NumPad9 : Return Asc("9")
            Case Keys.PageUp : Return Asc("=")
            Case Keys.PageDown : Return Asc("<")
            Case Keys.V : Return Asc(":")
            Case Keys.X : Return Asc(";")
            Case Keys.Escape : Return Asc(";")
            Case Keys.F1 : Return Asc(">")
            Case Keys.F2 : Return Asc("?")
            Case Keys.F3 : Return Asc("@")
            Case Keys.F4 : Return Asc("A")
            Case Keys.Up : Return Asc("=")
            Case Keys.Down : Return Asc("<")
            Case Keys.Enter : Return Asc(":")
            Case Else : Return i
        End Select
    End Function

    ''' <summary>
    ''' A key is sent once, on release, and not while the main form is minimized.
    ''' </summary>
    Private Sub frmTastiera_KeyUp(ByVal s As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If fmainform.WindowState = FormWindowState.Minimized Then Exit Sub
        CKCode = ValutaTasto_KeyPress(e.KeyValue)
        PremiTasto(CKCode)
    End Sub

    ''' <summary>
    ''' Each status panel is rewritten only when its source changes. CambioLingua is computed once
    ''' at the start. Later blocks therefore still see a language change even though the first block
    ''' has already updated CurrLingua.
    ''' </summary>
    Private Sub AggiornaTesti()
        Dim CambioLingua As Boolean = CurrLingua <> IDLingua
        If CambioLingua Then
            stbBarKeyb.Items(0).Text = " F1, F2, F3, F4 = " & GetLocaleString(IDLingua, "str1243")
            CurrLingua = IDLingua
        End If

        If CurrIndirizzo <> fmainform.IndirizzoTastiera Or CambioLingua Then
            stbBarKeyb.Items(2).Text = GetLocaleString(IDLingua, "str1072") & " N. " & fmainform.IndirizzoTastiera.ToString
            CurrIndirizzo = fmainform.IndirizzoTastiera
            CurrLingua = IDLingua
        End If
        If CurrDisplay <> fmainform.DisplayEnabled Or CurrTastiera <> fmainform.KeybEnabled Or CambioLingua Then

            stbBarKeyb.Items(1).Text = GetLocaleString(IDLingua, "str5102") & " = " & IIf(fmainform.KeybEnabled, "ON", "OFF") & "   |   " & GetLocaleString(IDLingua, "str5103") & " = " & IIf(fmainform.DisplayEnabled, "ON", "OFF")
            CurrDisplay = fmainform.DisplayEnabled
            CurrTastiera = fmainform.KeybEnabled
            CurrLingua = IDLingua
        End If


    End Sub

    ''' <summary>
    ''' Reads the device state without the four function LEDs and applies it. Unlike
    ''' leggiStatoTastieraDefender, it paints the text lines before the LEDs.
    ''' </summary>
    Private Sub leggiStatoTastieraPreDefender()
        fmainform.LeggiStatoTastiera(LedRosso, LedInserimento, LedRete, Suono, Stringa1, Stringa2, PosizioneCursore1, PosizioneCursore2)
        ' Once Suono is -1 and shown, every read returns here until the value changes, so the
        ' fixed message stays on screen.
        If CurrSuono = Suono And Suono = -1 Then Return
        If CurrSuono <> Suono Then
            ' Suono -1 puts the localized strings str1072 and str8015 on the two lines and returns
            ' before the LEDs and cursors are touched.
            If Suono = -1 Then
                Stringa1 = GetLocaleString(IDLingua, "str1072")
                Stringa2 = GetLocaleString(IDLingua, "str8015")
                lblDisplay(0).Text = LTrim(Stringa1)
                lblDisplay(1).Text = LTrim(Stringa2)
                CurrStringaRiga1 = Stringa1
                CurrStringaRiga2 = Stringa2
                CurrSuono = Suono
                Return
            ElseIf Suono <> 0 Then

                ' A sound starts only when Suono changes, so a steady value plays once, or keeps
                ' looping, instead of restarting on each read.
                NomeSoundFile = IO.Path.Combine(My.Application.Info.DirectoryPath, "Suoni", VB6.Format(Suono, "00") & ".wav")

                If Sound.SoundLocation <> NomeSoundFile Then Sound.SoundLocation = NomeSoundFile

                If System.IO.File.Exists(NomeSoundFile) Then
                    Select Case Suono
                        ' The numbers listed loop until another sound replaces them; all others
                        ' play once.
                        Case 1, 5 To 7, 10 To 13, 15 To 18
                            Sound.PlayLooping()
                        Case Else
                            Sound.Play()
                    End Select
                End If
            End If
            CurrSuono = Suono
        End If

        If CurrSuono = -1 Then Return
        If CurrStringaRiga1 <> Stringa1 Then
            lblDisplay(0).Text = LTrim(Stringa1)
            CurrStringaRiga1 = Stringa1
            ' A line with no leading spaces is left-aligned. A line with leading spaces has them
            ' trimmed for display and is centred. Example: " ABC" shows "ABC" centred, while "ABC"
            ' shows it left-aligned.
            If Len(CurrStringaRiga1) - Len(LTrim(CurrStringaRiga1)) = 0 Then
                lblDisplay(0).TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            Else
                lblDisplay(0).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End If
        End If

        If CurrStringaRiga2 <> Stringa2 Then

            ' A second line that starts with character 10 carries a time in its next three
            ' characters, as raw hour, minute and second codes. When the line differs from
            ' StringaOrario, the clock timer restarts from those values.
            If Asc(Strings.Left(Stringa2, 1)) = 10 Then
                If StrComp(Stringa2, StringaOrario) <> 0 Then
                    TimerOrario.Enabled = False
                    Ore = Asc(Mid(Stringa2, 2, 1))
                    Minuti = Asc(Mid(Stringa2, 3, 1))
                    Secondi = Asc(Mid(Stringa2, 4, 1))
                    TimerOrario.Enabled = True
                End If
                Dim tmpstr As String = Stringa2
                ' The Mid statement overwrites the start of the copy in place without changing its
                ' length, placing "    HH:MM:SS" over the first 12 characters, or as many as fit.
                Mid(tmpstr, 1) = "    " & VB6.Format(Ore, "00") & ":" & VB6.Format(Minuti, "00") & ":" & VB6.Format(Secondi, "00")
                lblDisplay(1).Text = LTrim(tmpstr)
                ' The shadow keeps the rewritten text, which starts with a space rather than
                ' character 10. The next compare therefore always differs, so every read repaints
                ' the clock with the time TimerOrario has advanced.
                CurrStringaRiga2 = tmpstr
            Else
                lblDisplay(1).Text = LTrim(Stringa2)
                CurrStringaRiga2 = Stringa2

            End If

            ' The clock text begins with four spaces, so it is always centred.
            If Len(CurrStringaRiga2) - Len(LTrim(CurrStringaRiga2)) = 0 Then
                lblDisplay(1).TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            Else
                lblDisplay(1).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End If
        End If

        CambioStatoLed()

        If CurrPosCurRiga1 <> PosizioneCursore1 Then
            ' Example: &H43 has bit &H40 set and column 3, so X1 is 1400 + 200 * 4 = 2200 twips
            ' (about 147 px at 15 twips per pixel), and X2 is 150 twips further right.
            If (PosizioneCursore1 And &H40) = &H40 Then
                If Not CurrPos1.Visible Then CurrPos1.Visible = True
                Dim iw As Short = PosizioneCursore1 And &HF
                CurrPos1.X1 = VB6.TwipsToPixelsX(1400 + STD_CH_WIDTH * (iw + 1))
                CurrPos1.X2 = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(CurrPos1.X1) + 150)
            Else
                If CurrPos1.Visible Then CurrPos1.Visible = False
            End If
            CurrPosCurRiga1 = PosizioneCursore1
        End If

        If CurrPosCurRiga2 <> PosizioneCursore2 Then
            If (PosizioneCursore2 And &H40) = &H40 Then
                If Not CurrPos2.Visible Then CurrPos2.Visible = True
                Dim iw As Short = PosizioneCursore2 And &HF
                CurrPos2.X1 = VB6.TwipsToPixelsX(1400 + STD_CH_WIDTH * (iw + 1))
                CurrPos2.X2 = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(CurrPos2.X1) + 150)
            Else
                If CurrPos2.Visible Then CurrPos2.Visible = False
            End If
            CurrPosCurRiga2 = PosizioneCursore2
        End If
    End Sub

    ''' <summary>
    ''' The variant used by AggiornStatoTastiera. It also reads the four function LEDs and updates
    ''' the LEDs before the text lines.
    ''' </summary>
    Private Sub leggiStatoTastieraDefender()
        fmainform.LeggiStatoTastieraNP(LedRosso, LedInserimento, LedRete, Suono, Stringa1, Stringa2, PosizioneCursore1, PosizioneCursore2, LedFunzione1, LedFunzione2, LedFunzione3, LedFunzione4)
        If CurrSuono = Suono And Suono = -1 Then Return
        If CurrSuono <> Suono Then
            If Suono = -1 Then
                Stringa1 = GetLocaleString(IDLingua, "str1072")
                Stringa2 = GetLocaleString(IDLingua, "str8015")
                lblDisplay(0).Text = LTrim(Stringa1)
                lblDisplay(1).Text = LTrim(Stringa2)
                CurrStringaRiga1 = Stringa1
                CurrStringaRiga2 = Stringa2
                CurrSuono = Suono
                Return
            ElseIf Suono <> 0 Then

                NomeSoundFile = IO.Path.Combine(My.Application.Info.DirectoryPath, "Suoni", VB6.Format(Suono, "00") & ".wav")

                If Sound.SoundLocation <> NomeSoundFile Then Sound.SoundLocation = NomeSoundFile

                If System.IO.File.Exists(NomeSoundFile) Then
                    Select Case Suono
                        Case 1, 5 To 7, 10 To 13, 15 To 18
                            Sound.PlayLooping()
                        Case Else
                            Sound.Play()
                    End Select
                End If
            End If
            CurrSuono = Suono
        End If

        If CurrSuono = -1 Then Return

        CambioStatoLed()

        If CurrStringaRiga1 <> Stringa1 Then
            lblDisplay(0).Text = LTrim(Stringa1)
            CurrStringaRiga1 = Stringa1
            If Len(CurrStringaRiga1) - Len(LTrim(CurrStringaRiga1)) = 0 Then
                lblDisplay(0).TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            Else
                lblDisplay(0).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            End If
        End If

        If CurrStringaRiga2 <> Stringa2 Then

            ' An empty second line is skipped entirely: the label keeps its old text and the
            ' shadow is not updated, so the check repeats on every read.
            If Len(Stringa2) <> 0 Then
                If Asc(Strings.Left(Stringa2, 1)) = 10 Then
                    If StrComp(Stringa2, StringaOrario) <> 0 Then
                        TimerOrario.Enabled = False
                        Ore = Asc(Mid(Stringa2, 2, 1))
                        Minuti = Asc(Mid(Stringa2, 3, 1))
                        Secondi = Asc(Mid(Stringa2, 4, 1))
                        TimerOrario.Enabled = True
                    End If
                    Dim tmpstr As String = Stringa2
                    Mid(tmpstr, 1) = "    " & VB6.Format(Ore, "00") & ":" & VB6.Format(Minuti, "00") & ":" & VB6.Format(Secondi, "00")
                    lblDisplay(1).Text = LTrim(tmpstr)
                    CurrStringaRiga2 = tmpstr
                Else
                    lblDisplay(1).Text = LTrim(Stringa2)
                    CurrStringaRiga2 = Stringa2

                End If

                If Len(CurrStringaRiga2) - Len(LTrim(CurrStringaRiga2)) = 0 Then
                    lblDisplay(1).TextAlign = System.Drawing.ContentAlignment.MiddleLeft
                Else
                    lblDisplay(1).TextAlign = System.Drawing.ContentAlignment.MiddleCenter
                End If
            End If
        End If

        If CurrPosCurRiga1 <> PosizioneCursore1 Then
            If (PosizioneCursore1 And &H40) = &H40 Then
                If Not CurrPos1.Visible Then CurrPos1.Visible = True
                Dim iw As Short = PosizioneCursore1 And &HF
                CurrPos1.X1 = VB6.TwipsToPixelsX(1400 + STD_CH_WIDTH * (iw + 1))
                CurrPos1.X2 = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(CurrPos1.X1) + 150)
            Else
                If CurrPos1.Visible Then CurrPos1.Visible = False
            End If
            CurrPosCurRiga1 = PosizioneCursore1
        End If

        If CurrPosCurRiga2 <> PosizioneCursore2 Then
            If (PosizioneCursore2 And &H40) = &H40 Then
                If Not CurrPos2.Visible Then CurrPos2.Visible = True
                Dim iw As Short = PosizioneCursore2 And &HF
                CurrPos2.X1 = VB6.TwipsToPixelsX(1400 + STD_CH_WIDTH * (iw + 1))
                CurrPos2.X2 = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(CurrPos2.X1) + 150)
            Else
                If CurrPos2.Visible Then CurrPos2.Visible = False
            End If
            CurrPosCurRiga2 = PosizioneCursore2
        End If
    End Sub

    ''' <summary>
    ''' Each LED is handled the same way. When its code differs from the shadow, LED_ON and LED_OFF
    ''' set a fixed colour, while the blinking codes and unknown values leave the colour alone. The
    ''' shadow is then updated, and the blink timers read it. The timers cover only the red, insert
    ''' and network LEDs.
    ''' </summary>
    Private Sub CambioStatoLed()
        If CurrLedRosso <> LedRosso Then
            Select Case LedRosso
                Case LedConfig.LED_ON
                    SetLedColor(shpLedRosso, LED_ROSSO_ON)
                Case LedConfig.LED_OFF
                    SetLedColor(shpLedRosso, LED_ROSSO_OFF)
            End Select
            CurrLedRosso = LedRosso
        End If

        If CurrLedInserimento <> LedInserimento Then
            Select Case LedInserimento
                Case LedConfig.LED_ON
                    SetLedColor(shpLedInserimento, LED_BLU_ON)
                Case LedConfig.LED_OFF
                    SetLedColor(shpLedInserimento, LED_BLU_OFF)
            End Select
            CurrLedInserimento = LedInserimento
        End If

        If CurrLedRete <> LedRete Then
            Select Case LedRete
                Case LedConfig.LED_ON
                    SetLedColor(shpLedRete, LED_BLU_ON)
                Case LedConfig.LED_OFF
                    SetLedColor(shpLedRete, LED_BLU_OFF)
            End Select
            CurrLedRete = LedRete
        End If

        If CurrLedFunzione1 <> LedFunzione1 Then
            Select Case LedFunzione1
                Case LedConfig.LED_ON
                    SetLedColor(shpLedF1, LED_BLU_ON)
                Case LedConfig.LED_OFF
                    SetLedColor(shpLedF1, LED_BLU_OFF)
            End Select
            CurrLedFunzione1 = LedFunzione1
        End If

        If CurrLedFunzione2 <> LedFunzione2 Then
            Select Case LedFunzione2
                Case LedConfig.LED_ON
                    SetLedColor(shpLedF2, LED_BLU_ON)
                Case LedConfig.LED_OFF
                    SetLedColor(shpLedF2, LED_BLU_OFF)
            End Select
            CurrLedFunzione2 = LedFunzione2
        End If

        If CurrLedFunzione3 <> LedFunzione3 Then
            Select Case LedFunzione3
                Case LedConfig.LED_ON
                    SetLedColor(shpLedF3, LED_BLU_ON)
                Case LedConfig.LED_OFF
                    SetLedColor(shpLedF3, LED_BLU_OFF)
            End Select
            CurrLedFunzione3 = LedFunzione3
        End If

        If CurrLedFunzione4 <> LedFunzione4 Then
            Select Case LedFunzione4
                Case LedConfig.LED_ON
                    SetLedColor(shpLedF4, LED_BLU_ON)
                Case LedConfig.LED_OFF
                    SetLedColor(shpLedF4, LED_BLU_OFF)
            End Select
            CurrLedFunzione4 = LedFunzione4
        End If

    End Sub
    ''' <summary>
    ''' Single entry point for polling, used by tmUpdate and GestioneTastiera.
    ''' </summary>
    Private Sub AggiornStatoTastiera()
        leggiStatoTastieraDefender()
    End Sub




    ''' <summary>
    ''' Flips the fast phase and recolours each LED whose shadow is LED_FAST. A new mode therefore
    ''' takes effect only after CambioStatoLed has stored it. IIf returns Object, which the
    ''' late-bound SetLedColor accepts.
    ''' </summary>
    Private Sub Lampeggio_TickVeloce(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer_Veloce.Tick
        toggle_veloce = Not toggle_veloce

        If CurrLedRosso = LedConfig.LED_FAST Then
            SetLedColor(shpLedRosso, IIf(toggle_veloce, LED_ROSSO_ON, LED_ROSSO_OFF))
        End If

        If CurrLedInserimento = LedConfig.LED_FAST Then
            SetLedColor(shpLedInserimento, IIf(toggle_veloce, LED_BLU_ON, LED_BLU_OFF))
        End If

        If CurrLedRete = LedConfig.LED_FAST Then
            SetLedColor(shpLedRete, IIf(toggle_veloce, LED_BLU_ON, LED_BLU_OFF))
        End If

    End Sub

    ''' <summary>
    ''' Same as the fast timer, but for LEDs whose shadow is LED_SLOW.
    ''' </summary>
    Private Sub Lampeggio_TickLento(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer_Lento.Tick
        toggle_lento = Not toggle_lento

        If CurrLedRosso = LedConfig.LED_SLOW Then
            SetLedColor(shpLedRosso, IIf(toggle_lento, LED_ROSSO_ON, LED_ROSSO_OFF))
        End If

        If CurrLedInserimento = LedConfig.LED_SLOW Then
            SetLedColor(shpLedInserimento, IIf(toggle_lento, LED_BLU_ON, LED_BLU_OFF))
        End If

        If CurrLedRete = LedConfig.LED_SLOW Then
            SetLedColor(shpLedRete, IIf(toggle_lento, LED_BLU_ON, LED_BLU_OFF))
        End If
    End Sub

    ''' <summary>
    ''' Advances the clock one second with carries, using the old values. Hours are computed first,
    ''' then minutes, then seconds, so that no carry is lost. Example: 23:59:59 gives a seconds
    ''' carry of 1 and a minutes carry of 1, so the hour becomes 24 Mod 24 = 0, and the result is
    ''' 00:00:00.
    ''' </summary>
    Private Sub TimerOrario_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TimerOrario.Tick
        Ore = (Ore + (Minuti + (Secondi + 1) \ 60) \ 60) Mod 24
        Minuti = (Minuti + (Secondi + 1) \ 60) Mod 60
        Secondi = (Secondi + 1) Mod 60
    End Sub

    ''' <summary>
    ''' Clicks on the form or the shape container run the same hit test as MouseMove. The code then
    ''' shows the overlay and calls imgBtn_MouseDown directly, so a key is sent even when no
    ''' MouseMove has placed the overlay first. Any exception is caught and dropped.
    ''' </summary>
    Private Sub frmTastiera_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown, ShapeContainer1.MouseDown
        Try
            If e.Button = Windows.Forms.MouseButtons.Right Then Return 'menu contestuale
            Dim Button As Short = e.Button \ &H100000
            Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
            Dim ratio As Single = Me.Height / (Me.Height - stbBarKeyb.Height)
            Dim X As Single = VB6.PixelsToTwipsX(e.X), Y As Single = VB6.PixelsToTwipsY(e.Y / ratio)
            Dim strRes As String = ""
            Dim ImgLeft, ImgTop, ImgWidth, ImgHeight As Single

            Select Case Y
                Case 4735 To 5235
                    '04
                    If X >= 2165 And X <= 3045 Then
                        ImgLeft = 2165
                        ImgRes = 121
                        strRes = GetLocaleString(IDLingua, "str1894") & " << " & "1" & " >>"
                        CKCode = Asc("1")
                    ElseIf X >= 3280 And X <= 4160 Then
                        ImgLeft = 3280
                        ImgRes = 122
                        strRes = GetLocaleString(IDLingua, "str1894") & " << " & "2" & " >>"
                        CKCode = Asc("2")
                    ElseIf X >= 4400 And X <= 5280 Then
                        ImgLeft = 4400
                        ImgRes = 123
                        strRes = GetLocaleString(IDLingua, "str1894") & " << " & "3" & " >>"
                        CKCode = Asc("3")
                    Else
                        Exit Sub
                    End If
                    ImgTop = 4735
                    ImgWidth = 880
                    ImgHeight = 500

                Case 5380 To 5880
                    '05
                    If X >= 2165 And X <= 3045 Then
                        ImgLeft = 2165
                        ImgRes = 124
                        strRes = GetLocaleString(IDLingua, "str1894") & " << " & "4" & " >>"
                        CKCode = Asc("4")
                    ElseIf X >= 3280 And X <= 4160 Then
                        ImgLeft = 3280
                        ImgRes = 125
                        strRes = GetLocaleString(IDLingua, "str1894") & " << " & "5" & " >>"
                        CKCode = Asc("5")
                    ElseIf X >= 4400 And X <= 5280 Then
                        ImgLeft = 4400
                        ImgRes = 126
                        strRes = GetLocaleString(IDLingua, "str1894") & " << " & "6" & " >>"
                        CKCode = Asc("6")
                    Else
                        Exit Sub
                    End If
                    ImgTop = 5380
                    ImgWidth = 880
                    ImgHeight = 500

                Case 6010 To 6510
                    '06
                    If X >= 2165 And X <= 3045 Then
                        ImgLeft = 2165
                        ImgRes = 127
                        strRes = GetLocaleString(IDLingua, "str1894") & " << " & "7" & " >>"
                        CKCode = Asc("7")
                    ElseIf X >= 3280 And X <= 4160 Then
                        ImgLeft = 3280
                        ImgRes = 128
                        strRes = GetLocaleString(IDLingua, "str1894") & " << " & "8" & " >>"
                        CKCode = Asc("8")
                    ElseIf X >= 4400 And X <= 5280 Then
                        ImgLeft = 4400
                        ImgRes = 129
                        strRes = GetLocaleString(IDLingua, "str1894") & " << " & "9" & " >>"
                        CKCode = Asc("9")
                    Else
                        Exit Sub
                    End If
                    ImgTop = 6010
                    ImgWidth = 880
                    ImgHeight = 500

                Case 6650 To 7150
                    '07
                    If X >= 2165 And X <= 3045 Then
                        ImgLeft = 2165
                        ImgRes = 130
                        strRes = ""
                        CKCode = Asc("=")
                    ElseIf X >= 3280 And X <= 4160 Then
                        ImgLeft = 3280
                        ImgRes = 120
                        strRes = GetLocaleString(IDLingua, "str1894") & " << " & "0" & " >>"
                        CKCode = Asc("0")
                    ElseIf X >= 4400 And X <= 5280 Then
                        ImgLeft = 4400
                        ImgRes = 131
                        strRes = ""
                        CKCode = Asc("<")
                    Else
                        Exit Sub
                    End If
                    ImgTop = 6650
                    ImgWidth = 880
                    ImgHeight = 500

                Case 7280 To 7780

                    '08
                    If X >= 2725 And X <= 3605 Then
                        ImgLeft = 2725
                        ImgRes = 132
                        strRes = GetLocaleString(IDLingua, "str1894") & " << " & "Enter" & " >>"
                        CKCode = Asc(":")
                    ElseIf X >= 3850 And X <= 4730 Then
                        ImgLeft = 3850
                        ImgRes = 133
                        strRes = GetLocaleString(IDLingua, "str1894") & " << " & "Esc" & " >>"
                        CKCode = Asc(";")
                    Else
                        Exit Sub
                    End If
                    ImgTop = 7280
                    ImgWidth = 880
                    ImgHeight = 500

                Case 4080 To 4405
                    '03
                    If X >= 1705 And X <= 2530 Then
                        ImgLeft = 1705
                        ImgRes = 134
                        strRes = GetLocaleString(IDLingua, "str1894") & " << " & "F1" & " >>"
                        CKCode = Asc(">")
                    ElseIf X >= 2750 And X <= 3575 Then
                        ImgLeft = 2750
                        ImgRes = 135
                        strRes = GetLocaleString(IDLingua, "str1894") & " << " & "F2" & " >>"
                        CKCode = Asc("?")
                    ElseIf X >= 3880 And X <= 4705 Then
                        ImgLeft = 3880
                        ImgRes = 136
                        strRes = GetLocaleString(IDLingua, "str1894") & " << " & "F3" & " >>"
                        CKCode = Asc("@")
                    ElseIf X >= 4950 And X <= 5775 Then
                        ImgLeft = 4950
                        ImgRes = 137
                        strRes = GetLocaleString(IDLingua, "str1894") & " << " & "F4" & " >>"
                        CKCode = Asc("A")
                    Else
                        imgBtn.Visible = True
                        Exit Sub
                    End If
                    ImgTop = 4080 : ImgWidth = 825 : ImgHeight = 325

            End Select

            imgBtn.Visible = False
            imgBtn.SetBounds(VB6.TwipsToPixelsX(ImgLeft), VB6.TwipsToPixelsY(ImgTop) * ratio, VB6.TwipsToPixelsX(ImgWidth), VB6.TwipsToPixelsY(ImgHeight) * ratio)
            If ToolTip1.GetToolTip(imgBtn) <> strRes Then ToolTip1.SetToolTip(imgBtn, strRes)

            imgBtn.Visible = True
            imgBtn_MouseDown(sender, e)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Polls the device state on each tick.
    ''' </summary>
    Private Sub tmUpdate_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmUpdate.Tick

        AggiornStatoTastiera()
    End Sub

    ''' <summary>
    ''' Each time the form becomes visible, the layout and stretched background are applied again.
    ''' </summary>
    Private Sub frmTastiera_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            frmTastiera_Resize(Me, New System.EventArgs())
            lclKeybPicture = My.Resources.Resources.bmp118
            Me.BackgroundImage = lclKeybPicture
            Me.BackgroundImageLayout = ImageLayout.Stretch
        End If
    End Sub
End Class
