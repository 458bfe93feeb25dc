Option Strict Off
Option Explicit On
''' <summary>
''' About dialog that shows the application's description and version and tracks whether it is open.
''' Load sets the open flag, runs the multilingual string update, then appends the version to the
''' label. Closing clears the flag, and Visualizzata reports it.
''' </summary>
Friend Class frmAbout
	Inherits System.Windows.Forms.Form
	
	Dim mVisualizzata As Boolean
	
	Private Sub Form_Initialize_Renamed()
		
    End Sub
	
    Private Sub frmAbout_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		mVisualizzata = True
		
		'Gestione multilingua
		AggiornaStringhe(Me)
		
		lblVersion.Text = lblVersion.Text & My.Application.Info.Description & " " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build
		
	End Sub
	
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		Close()
	End Sub
	
	Private Sub frmAbout_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		' Cleared however the form closes, not only through cmdOK.
		mVisualizzata = False
	End Sub
	
	''' <summary>
	''' True only between Load and FormClosed.
	''' </summary>
	Public Function Visualizzata() As Boolean
		Visualizzata = mVisualizzata
	End Function
End Class
