Option Strict Off
Option Explicit On
Friend Class frmModemOption
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Load fills every field from the matching setting on fmainform, and cmdOK_Click writes the
    ''' same settings back, so a field added to one method must also be added to the other.
    ''' </summary>
    Private Sub frmModemOption_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        AggiornaStringhe(Me)
        With fmainform
            txtInitA.Text = .StringaInitA
            txtInitB.Text = .StringaInitB
            txtHangUp.Text = .StringaHangUp
            txtCallBack.Text = .StringaCallBack
            txtNumeroTel.Text = .StringaNumeroTel
            updTimeCallBack.Value = .MaxTimeCallback
            updTimeConnection.Value = .MaxTimeConnection
            txtHost.Text = .IpEndPoint.HostAddress
            updPort.Value = .IpEndPoint.Port
            updAuthPort.Value = .IpEndPoint.AuthenticationPort
        End With
    End Sub

    ''' <summary>
    ''' Riporta i valori nel form principale (e nel driver) e li salva in Param.dat.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Dim PuntoIP As CE64TDriver.CE64TDrv.LclIpEndPoint
        With fmainform
            .StringaInitA = txtInitA.Text
            .StringaInitB = txtInitB.Text
            .StringaHangUp = txtHangUp.Text
            .StringaCallBack = txtCallBack.Text
            .StringaNumeroTel = txtNumeroTel.Text
            .MaxTimeCallback = updTimeCallBack.Value
            .MaxTimeConnection = updTimeConnection.Value
            ' The endpoint is read into a local, its host and both ports are changed there, and
            ' the whole value is assigned back in one step.
            PuntoIP = .IpEndPoint
            PuntoIP.HostAddress = txtHost.Text
            PuntoIP.Port = updPort.Value
            PuntoIP.AuthenticationPort = updAuthPort.Value
            .IpEndPoint = PuntoIP
            ' The save runs only after every setting has been assigned, so what it stores includes
            ' the edits just made.
            .SalvaParametriCom()
        End With
        ' The form closes only after the save returns, so if SalvaParametriCom throws, the dialog
        ' stays open.
        Close()
    End Sub
End Class
