''' <summary>
''' Raises DoubleClickEx instead of normal mouse-down handling when a press comes within the system
''' double-click time of the last handled press; lastClickTick starts one interval back.
''' </summary>
Public Class MyCalendar
    Inherits System.Windows.Forms.MonthCalendar
    Private lastClickTick As Integer = Environment.TickCount - SystemInformation.DoubleClickTime

    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim tickCount As Integer = Environment.TickCount
        If (tickCount - lastClickTick) <= SystemInformation.DoubleClickTime Then
            RaiseEvent DoubleClickEx(Me)
            Exit Sub
        End If
        MyBase.OnMouseDown(e)
        lastClickTick = tickCount
    End Sub

    Public Event DoubleClickEx(ByVal sender As Object)
End Class
