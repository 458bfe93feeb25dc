Partial Class frmDocument
	Inherits System.Windows.Forms.Form
	#Region "Codice generato da Progettazione Windows Form "
	Public WithEvents _chkEscluso_7 As System.Windows.Forms.CheckBox
	Public WithEvents _lblInseritore_0 As System.Windows.Forms.Label
	Public WithEvents _lblInseritore_1 As System.Windows.Forms.Label
	Public WithEvents _lblInseritore_2 As System.Windows.Forms.Label
	Public WithEvents _picDocument_7 As System.Windows.Forms.Panel
	Public WithEvents _optAreeModAudio_0 As System.Windows.Forms.RadioButton
	Public WithEvents _cmdAggiorna_12 As System.Windows.Forms.Button
	Public WithEvents _optAreeModAudio_8 As System.Windows.Forms.RadioButton
	Public WithEvents _optAreeModAudio_7 As System.Windows.Forms.RadioButton
	Public WithEvents _optAreeModAudio_6 As System.Windows.Forms.RadioButton
	Public WithEvents _optAreeModAudio_5 As System.Windows.Forms.RadioButton
	Public WithEvents _optAreeModAudio_4 As System.Windows.Forms.RadioButton
	Public WithEvents _optAreeModAudio_3 As System.Windows.Forms.RadioButton
	Public WithEvents _optAreeModAudio_2 As System.Windows.Forms.RadioButton
	Public WithEvents _optAreeModAudio_1 As System.Windows.Forms.RadioButton
	Public WithEvents _cmdModifica_12 As System.Windows.Forms.Button
	Public WithEvents _DipSwitch_12 As CE64DipSwitch.CE64DipSW
	Public WithEvents _txtModAscolto_0 As System.Windows.Forms.TextBox
	Public WithEvents _txtModAscolto_2 As System.Windows.Forms.TextBox
	Public WithEvents _txtModAscolto_1 As System.Windows.Forms.TextBox
	Public WithEvents _chkEscluso_12 As System.Windows.Forms.CheckBox
	Public WithEvents _lblModAscolto_2 As System.Windows.Forms.Label
	Public WithEvents _lblModAscolto_1 As System.Windows.Forms.Label
	Public WithEvents _lblModAscolto_0 As System.Windows.Forms.Label
	Public WithEvents _picDocument_12 As System.Windows.Forms.Panel
	Public WithEvents _picDocument_10 As System.Windows.Forms.Panel
	Public WithEvents _lsvwDocument_ColumnHeader_1 As System.Windows.Forms.ColumnHeader
	Public WithEvents _txtcliente_8 As System.Windows.Forms.TextBox
	Public WithEvents _cmdAggiorna_0 As System.Windows.Forms.Button
	Public WithEvents _txtcliente_1 As System.Windows.Forms.TextBox
	Public WithEvents _txtcliente_7 As System.Windows.Forms.TextBox
	Public WithEvents _txtcliente_6 As System.Windows.Forms.TextBox
	Public WithEvents _txtcliente_5 As System.Windows.Forms.TextBox
	Public WithEvents _txtcliente_3 As System.Windows.Forms.TextBox
	Public WithEvents _txtcliente_2 As System.Windows.Forms.TextBox
	Public WithEvents _txtcliente_0 As System.Windows.Forms.TextBox
	Public WithEvents _txtcliente_4 As System.Windows.Forms.TextBox
	Public WithEvents _lblCliente_8 As System.Windows.Forms.Label
	Public WithEvents _lblCliente_7 As System.Windows.Forms.Label
	Public WithEvents _lblCliente_6 As System.Windows.Forms.Label
	Public WithEvents _lblCliente_5 As System.Windows.Forms.Label
	Public WithEvents _lblCliente_3 As System.Windows.Forms.Label
	Public WithEvents _lblCliente_2 As System.Windows.Forms.Label
	Public WithEvents _lblCliente_1 As System.Windows.Forms.Label
	Public WithEvents _lblCliente_0 As System.Windows.Forms.Label
	Public WithEvents _lblCliente_4 As System.Windows.Forms.Label
	Public WithEvents _picDocument_0 As System.Windows.Forms.Panel
	Public WithEvents trvwHardWare As TreeView
	Public WithEvents ImgEventi As ImageList
	Public WithEvents CheckPar2 As Compatibility.VB6.CheckBoxArray
	Public WithEvents CmbCanaleVocabolario As Compatibility.VB6.ComboBoxArray
	Public WithEvents DipSwitch As CE64DipSWArray
	Public WithEvents ListPart As Compatibility.VB6.CheckedListBoxArray
	Public WithEvents UpDnCanale As NumericUpDownArray
	Public WithEvents UpDownArea As NumericUpDownArray
	Public WithEvents UpDownLinea As NumericUpDownArray
	Public WithEvents UpDownNumMax As NumericUpDownArray
	Public WithEvents UpDownTSF As NumericUpDownArray
	Public WithEvents UpDownUscita As NumericUpDownArray
#End Region

	Public WithEvents lsvwDocument As ListView

End Class
