' Empty handlers for the Enter events of three status frames and the Click events of two buttons
' on the monitor form; each body is empty, so these events have no effect here.
Option Strict Off
Option Explicit On
Partial Friend Class frmMonitor
	Inherits System.Windows.Forms.Form
	
	Private Sub _fraStato_4_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _fraStato_4.Enter
		
	End Sub
	
	Private Sub _fraStato_0_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _fraStato_0.Enter
		
	End Sub
	
	Private Sub _fraStato_5_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _fraStato_5.Enter
		
	End Sub
	
	Private Sub _CmdPerPagina_0__Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _CmdPerPagina_0_.Click
		
	End Sub
	
	Private Sub _SSCmdPagine_7__Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _SSCmdPagine_7_.Click
	End Sub
End Class
