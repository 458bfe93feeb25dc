Partial Class frmDocument
    Inherits System.Windows.Forms.Form

    Public WithEvents optStatoUscita As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    Public WithEvents optTipoAzione As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    Public WithEvents optTipoCanale As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    Public WithEvents optTipoComando As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    Public WithEvents optTipoUtente As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
    Public WithEvents picDocument As Microsoft.VisualBasic.Compatibility.VB6.PanelArray
    Public WithEvents trvwEvUscita As Microsoft.VisualBasic.Compatibility.VB6.TreeViewArray
    Public WithEvents txtArea As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtAzione As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtCR As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtCanale As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtConnessione As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtDialler As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtInseritore As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtLinea As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtMPE As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtModAscolto As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtNumMax As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtOptTelegest As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtPartizione As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtRitAtt As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtTSF As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtTastiera As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtTempoAllarme As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtUscita As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtUtenti As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    Public WithEvents txtcliente As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
End Class
