Imports Microsoft.VisualBasic.Compatibility

' The VB6 compatibility stand-in as the program rests on it: control-array events and VB6 Format.
<Collection("Programma")>
Public Class CompatTests

    <Fact>
    Public Sub MenuArrayMemberClickReachesTheFormHandlerWithItsIndex()
        Dim prima As String = GetSetting("CE64T", "Settings", "Icon", "0")
        Try
            ConProgramma(Sub(f)
                             f.CaricaImpianto(True, MODELLO)
                             ' mnuVisTipo_Click saves its Index, then checks that entry and toolbar button
                             f.mnuVisTipo(2).PerformClick()
                             Assert.Equal("2", GetSetting("CE64T", "Settings", "Icon", ""))
                             Assert.Equal({False, False, True, False}, Enumerable.Range(0, 4).Select(Function(i) f.mnuVisTipo(i).Checked).ToArray())
                             f.mnuVisTipo(0).PerformClick()
                             Assert.Equal("0", GetSetting("CE64T", "Settings", "Icon", ""))
                         End Sub)
        Finally
            SaveSetting("CE64T", "Settings", "Icon", prima)
        End Try
    End Sub

    <Fact>
    Public Sub Vb6DateFormatReadsMmAfterHoursAsMinutes()
        ' frmEventi lists the old event pages with "dd/mm/yyyy hh:mm": mm is the month after dd, minutes after hh
        Assert.Equal("07/03/2026 19:05", VB6.Format(New Date(2026, 3, 7, 19, 5, 0), "dd/mm/yyyy hh:mm"))
    End Sub
End Class
