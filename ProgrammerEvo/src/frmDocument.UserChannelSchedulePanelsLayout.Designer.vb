Partial Class frmDocument
    Inherits System.Windows.Forms.Form
	
	
	'NOTE: The following procedure is required by the Windows Form Designer
	<System.Diagnostics.DebuggerStepThrough()>
	Private Sub InitializeComponentPart15()
        grpLin.TabStop = False
        chkLineaInTest.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        chkLineaInTest.BackColor = System.Drawing.SystemColors.Control
        chkLineaInTest.Cursor = System.Windows.Forms.Cursors.Default
        chkLineaInTest.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chkLineaInTest.ForeColor = System.Drawing.SystemColors.ControlText
        chkLineaInTest.Location = New System.Drawing.Point(331, 11)
        chkLineaInTest.Name = "chkLineaInTest"
        chkLineaInTest.RightToLeft = System.Windows.Forms.RightToLeft.No
        chkLineaInTest.Size = New System.Drawing.Size(106, 20)
        chkLineaInTest.TabIndex = 419
        chkLineaInTest.Tag = "3541"
        chkLineaInTest.Text = "Check1"
        chkLineaInTest.UseVisualStyleBackColor = False
        fraSensibilità.BackColor = System.Drawing.SystemColors.Control
        fraSensibilità.Controls.Add(ResetToDefaultLinee)
        fraSensibilità.Controls.Add(_UpDownLinea_0)
        fraSensibilità.Controls.Add(_optSensibilità_2)
        fraSensibilità.Controls.Add(_optSensibilità_1)
        fraSensibilità.Controls.Add(_optSensibilità_0)
        fraSensibilità.Controls.Add(_UpDownLinea_1)
        fraSensibilità.Controls.Add(_UpDownLinea_5)
        fraSensibilità.Controls.Add(_lblLinea_7)
        fraSensibilità.Controls.Add(_lblLinea_6)
        fraSensibilità.Controls.Add(_lblLinea_5)
        fraSensibilità.Controls.Add(_lblLinea_4)
        fraSensibilità.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        fraSensibilità.ForeColor = System.Drawing.SystemColors.ControlText
        fraSensibilità.Location = New System.Drawing.Point(273, 286)
        fraSensibilità.Name = "fraSensibilità"
        fraSensibilità.Padding = New System.Windows.Forms.Padding(0)
        fraSensibilità.RightToLeft = System.Windows.Forms.RightToLeft.No
        fraSensibilità.Size = New System.Drawing.Size(300, 138)
        fraSensibilità.TabIndex = 79
        fraSensibilità.TabStop = False
        fraSensibilità.Tag = "1207"
        fraSensibilità.Text = "Sesibilità **"
        ResetToDefaultLinee.BackColor = System.Drawing.SystemColors.Control
        ResetToDefaultLinee.Cursor = System.Windows.Forms.Cursors.Default
        ResetToDefaultLinee.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ResetToDefaultLinee.ForeColor = System.Drawing.SystemColors.ControlText
        ResetToDefaultLinee.Location = New System.Drawing.Point(160, 106)
        ResetToDefaultLinee.Name = "ResetToDefaultLinee"
        ResetToDefaultLinee.RightToLeft = System.Windows.Forms.RightToLeft.No
        ResetToDefaultLinee.Size = New System.Drawing.Size(134, 23)
        ResetToDefaultLinee.TabIndex = 532
        ResetToDefaultLinee.Tag = "8112"
        ResetToDefaultLinee.Text = "Reset a valori di Default*"
        ResetToDefaultLinee.UseVisualStyleBackColor = False
        _UpDownLinea_0.Font = New System.Drawing.Font("Arial", 9.0!)
        UpDownLinea.SetIndex(_UpDownLinea_0, CType(0, Short))
        _UpDownLinea_0.Location = New System.Drawing.Point(244, 25)
        _UpDownLinea_0.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        _UpDownLinea_0.Name = "_UpDownLinea_0"
        _UpDownLinea_0.Size = New System.Drawing.Size(50, 25)
        _UpDownLinea_0.TabIndex = 90
        _UpDownLinea_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        _UpDownLinea_0.Visible = False
        _UpDownLinea_1.Font = New System.Drawing.Font("Arial", 9.0!)
        UpDownLinea.SetIndex(_UpDownLinea_1, CType(1, Short))
        _UpDownLinea_1.Location = New System.Drawing.Point(244, 52)
        _UpDownLinea_1.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        _UpDownLinea_1.Name = "_UpDownLinea_1"
        _UpDownLinea_1.Size = New System.Drawing.Size(50, 25)
        _UpDownLinea_1.TabIndex = 91
        _UpDownLinea_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        _UpDownLinea_1.Visible = False
        _UpDownLinea_5.Font = New System.Drawing.Font("Arial", 9.0!)
        UpDownLinea.SetIndex(_UpDownLinea_5, CType(5, Short))
        _UpDownLinea_5.Location = New System.Drawing.Point(244, 79)
        _UpDownLinea_5.Name = "_UpDownLinea_5"
        _UpDownLinea_5.Size = New System.Drawing.Size(50, 25)
        _UpDownLinea_5.TabIndex = 119
        _UpDownLinea_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        _UpDownLinea_5.Visible = False
        fraBilanciamento.BackColor = System.Drawing.SystemColors.Control
        fraBilanciamento.Controls.Add(Picture1)
        fraBilanciamento.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        fraBilanciamento.ForeColor = System.Drawing.SystemColors.ControlText
        fraBilanciamento.Location = New System.Drawing.Point(6, 286)
        fraBilanciamento.Name = "fraBilanciamento"
        fraBilanciamento.Padding = New System.Windows.Forms.Padding(0)
        fraBilanciamento.RightToLeft = System.Windows.Forms.RightToLeft.No
        fraBilanciamento.Size = New System.Drawing.Size(261, 138)
        fraBilanciamento.TabIndex = 78
        fraBilanciamento.TabStop = False
        fraBilanciamento.Tag = "1151"
        fraBilanciamento.Text = "Bilanciamento **"
        Picture1.BackColor = System.Drawing.SystemColors.Control
        Picture1.Controls.Add(_optBilanciamento_0)
        Picture1.Controls.Add(_optBilanciamento_1)
        Picture1.Controls.Add(_optBilanciamento_2)
        Picture1.Controls.Add(_optBilanciamento_3)
        Picture1.Controls.Add(_optBilanciamento_4)
        Picture1.Cursor = System.Windows.Forms.Cursors.Default
        Picture1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Picture1.Location = New System.Drawing.Point(8, 16)
        Picture1.Name = "Picture1"
        Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Picture1.Size = New System.Drawing.Size(250, 119)
        Picture1.TabIndex = 805
        Picture1.TabStop = True
        _picDocument_18.BackColor = System.Drawing.SystemColors.Control
        _picDocument_18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        _picDocument_18.Controls.Add(grpdial)
        _picDocument_18.Controls.Add(_cmdModifica_18)
        _picDocument_18.Controls.Add(_cmdAggiorna_18)
        _picDocument_18.Cursor = System.Windows.Forms.Cursors.Default
        _picDocument_18.Dock = System.Windows.Forms.DockStyle.Fill
        _picDocument_18.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _picDocument_18.ForeColor = System.Drawing.SystemColors.ControlText
        picDocument.SetIndex(_picDocument_18, CType(18, Short))
        _picDocument_18.Location = New System.Drawing.Point(3, 3)
        _picDocument_18.Name = "_picDocument_18"
        _picDocument_18.RightToLeft = System.Windows.Forms.RightToLeft.No
        _picDocument_18.Size = New System.Drawing.Size(779, 482)
        _picDocument_18.TabIndex = 326
        _picDocument_18.TabStop = True
        grpdial.Controls.Add(_lblDialler_0)
        grpdial.Controls.Add(_chkEscluso_18)
        grpdial.Controls.Add(_fraOptDialler_3)
        grpdial.Controls.Add(_lblDialler_1)
        grpdial.Controls.Add(_fraOptDialler_0)
        grpdial.Controls.Add(_lblDialler_2)
        grpdial.Controls.Add(_fraOptArea_3)
        grpdial.Controls.Add(_lblDialler_3)
        grpdial.Controls.Add(_chkCanaliAd_0)
        grpdial.Controls.Add(_txtDialler_3)
        grpdial.Controls.Add(_chkCanaliAd_1)
        grpdial.Controls.Add(_txtDialler_2)
        grpdial.Controls.Add(_chkCanaliAd_2)
        grpdial.Controls.Add(_txtDialler_1)
        grpdial.Controls.Add(_chkCanaliAd_3)
        grpdial.Controls.Add(_chkCanaliAd_7)
        grpdial.Controls.Add(_chkCanaliAd_4)
        grpdial.Controls.Add(_chkCanaliAd_6)
        grpdial.Controls.Add(_chkCanaliAd_5)
        grpdial.Location = New System.Drawing.Point(18, 6)
        grpdial.Name = "grpdial"
        grpdial.Size = New System.Drawing.Size(633, 471)
        grpdial.TabIndex = 764
        grpdial.TabStop = False
        _txtDialler_3.AcceptsReturn = True
        _txtDialler_3.BackColor = System.Drawing.SystemColors.Window
        _txtDialler_3.Cursor = System.Windows.Forms.Cursors.IBeam
        _txtDialler_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _txtDialler_3.ForeColor = System.Drawing.SystemColors.WindowText
        txtDialler.SetIndex(_txtDialler_3, CType(3, Short))
        _txtDialler_3.Location = New System.Drawing.Point(150, 89)
        _txtDialler_3.MaxLength = 30
        _txtDialler_3.Name = "_txtDialler_3"
        _txtDialler_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        _txtDialler_3.Size = New System.Drawing.Size(260, 23)
        _txtDialler_3.TabIndex = 343
        _txtDialler_2.AcceptsReturn = True
        _txtDialler_2.BackColor = System.Drawing.SystemColors.Window
        _txtDialler_2.Cursor = System.Windows.Forms.Cursors.IBeam
        _txtDialler_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _txtDialler_2.ForeColor = System.Drawing.SystemColors.WindowText
        txtDialler.SetIndex(_txtDialler_2, CType(2, Short))
        _txtDialler_2.Location = New System.Drawing.Point(150, 62)
        _txtDialler_2.MaxLength = 2
        _txtDialler_2.Name = "_txtDialler_2"
        _txtDialler_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        _txtDialler_2.Size = New System.Drawing.Size(34, 23)
        _txtDialler_2.TabIndex = 341
        _txtDialler_1.AcceptsReturn = True
        _txtDialler_1.BackColor = System.Drawing.SystemColors.Window
        _txtDialler_1.Cursor = System.Windows.Forms.Cursors.IBeam
        _txtDialler_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _txtDialler_1.ForeColor = System.Drawing.SystemColors.WindowText
        txtDialler.SetIndex(_txtDialler_1, CType(1, Short))
        _txtDialler_1.Location = New System.Drawing.Point(150, 35)
        _txtDialler_1.MaxLength = 1
        _txtDialler_1.Name = "_txtDialler_1"
        _txtDialler_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        _txtDialler_1.Size = New System.Drawing.Size(34, 23)
        _txtDialler_1.TabIndex = 339
        _txtDialler_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        _picDocument_9.BackColor = System.Drawing.SystemColors.Control
        _picDocument_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        _picDocument_9.Controls.Add(grpUt)
        _picDocument_9.Cursor = System.Windows.Forms.Cursors.Default
        _picDocument_9.Dock = System.Windows.Forms.DockStyle.Fill
        _picDocument_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _picDocument_9.ForeColor = System.Drawing.SystemColors.ControlText
        picDocument.SetIndex(_picDocument_9, CType(9, Short))
        _picDocument_9.Location = New System.Drawing.Point(3, 3)
        _picDocument_9.Name = "_picDocument_9"
        _picDocument_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        _picDocument_9.Size = New System.Drawing.Size(779, 482)
        _picDocument_9.TabIndex = 204
        _picDocument_9.TabStop = True
        grpUt.Controls.Add(_lblUtenti_0)
        grpUt.Controls.Add(tabControlUtente)
        grpUt.Controls.Add(_cmdModifica_9)
        grpUt.Controls.Add(fraTipoUtente)
        grpUt.Controls.Add(_cmdAggiorna_9)
        grpUt.Controls.Add(fraCodiceUtente)
        grpUt.Controls.Add(_lblUtenti_1)
        grpUt.Controls.Add(cmbAreaUtente)
        grpUt.Controls.Add(_lblUtenti_2)
        grpUt.Controls.Add(_txtUtenti_2)
        grpUt.Controls.Add(_lblUtenti_3)
        grpUt.Controls.Add(_txtUtenti_1)
        grpUt.Location = New System.Drawing.Point(22, 3)
        grpUt.Name = "grpUt"
        grpUt.Size = New System.Drawing.Size(685, 474)
        grpUt.TabIndex = 490
        grpUt.TabStop = False
        tabControlUtente.Alignment = System.Windows.Forms.TabAlignment.Bottom
        tabControlUtente.Appearance = System.Windows.Forms.TabAppearance.Buttons
        tabControlUtente.Controls.Add(TabPage22)
        tabControlUtente.Controls.Add(TabPage32)
        tabControlUtente.Controls.Add(TabPage33)
        tabControlUtente.Location = New System.Drawing.Point(9, 131)
        tabControlUtente.Name = "tabControlUtente"
        tabControlUtente.SelectedIndex = 0
        tabControlUtente.Size = New System.Drawing.Size(673, 337)
        tabControlUtente.TabIndex = 0
        TabPage22.Controls.Add(_frAUtente_0)
        TabPage22.Location = New System.Drawing.Point(4, 4)
        TabPage22.Name = "TabPage22"
        TabPage22.Padding = New System.Windows.Forms.Padding(3)
        TabPage22.Size = New System.Drawing.Size(665, 306)
        TabPage22.TabIndex = 0
        TabPage22.Tag = "1849"
        TabPage22.Text = "TabPage22"
        TabPage22.UseVisualStyleBackColor = True
        TabPage32.Controls.Add(GroupBox4)
        TabPage32.Location = New System.Drawing.Point(4, 4)
        TabPage32.Name = "TabPage32"
        TabPage32.Padding = New System.Windows.Forms.Padding(3)
        TabPage32.Size = New System.Drawing.Size(665, 306)
        TabPage32.TabIndex = 1
        TabPage32.Tag = "1295"
        TabPage32.Text = "TabPage32"
        TabPage32.UseVisualStyleBackColor = True
        GroupBox4.BackColor = System.Drawing.SystemColors.Control
        GroupBox4.Controls.Add(DownUtenteUscita)
        GroupBox4.Controls.Add(UpUtenteUscita)
        GroupBox4.Controls.Add(TableLayoutPanelMaster)
        GroupBox4.Controls.Add(_cmdUtenteUscita_1)
        GroupBox4.Controls.Add(_cmdUtenteUscita_0)
        GroupBox4.Controls.Add(_lstUtenteUscita_1)
        GroupBox4.Controls.Add(_lstUtenteUscita_0)
        GroupBox4.Controls.Add(_lblUtenti_12)
        GroupBox4.Controls.Add(_lblUtenti_11)
        GroupBox4.Dock = System.Windows.Forms.DockStyle.Fill
        GroupBox4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBox4.ForeColor = System.Drawing.SystemColors.ControlText
        GroupBox4.Location = New System.Drawing.Point(3, 3)
        GroupBox4.Margin = New System.Windows.Forms.Padding(0)
        GroupBox4.Name = "GroupBox4"
        GroupBox4.Padding = New System.Windows.Forms.Padding(0)
        GroupBox4.RightToLeft = System.Windows.Forms.RightToLeft.No
        GroupBox4.Size = New System.Drawing.Size(659, 300)
        GroupBox4.TabIndex = 468
        GroupBox4.TabStop = False
        GroupBox4.Tag = "1295"
        GroupBox4.Text = "Frame1"
        DownUtenteUscita.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DownUtenteUscita.Location = New System.Drawing.Point(611, 118)
        DownUtenteUscita.Margin = New System.Windows.Forms.Padding(0)
        DownUtenteUscita.Name = "DownUtenteUscita"
        DownUtenteUscita.Size = New System.Drawing.Size(22, 21)
        DownUtenteUscita.TabIndex = 477
        DownUtenteUscita.Text = "▼"
        DownUtenteUscita.UseVisualStyleBackColor = True
        UpUtenteUscita.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        UpUtenteUscita.Location = New System.Drawing.Point(611, 85)
        UpUtenteUscita.Margin = New System.Windows.Forms.Padding(0)
        UpUtenteUscita.Name = "UpUtenteUscita"
        UpUtenteUscita.Size = New System.Drawing.Size(22, 21)
        UpUtenteUscita.TabIndex = 476
        UpUtenteUscita.Text = "▲"
        UpUtenteUscita.UseVisualStyleBackColor = True
        TableLayoutPanelMaster.ColumnCount = 4
        TableLayoutPanelMaster.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.0!))
        TableLayoutPanelMaster.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        TableLayoutPanelMaster.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.0!))
        TableLayoutPanelMaster.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        TableLayoutPanelMaster.Location = New System.Drawing.Point(122, 220)
        TableLayoutPanelMaster.Name = "TableLayoutPanelMaster"
        TableLayoutPanelMaster.RowCount = 2
        TableLayoutPanelMaster.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        TableLayoutPanelMaster.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 16.0!))
        TableLayoutPanelMaster.Size = New System.Drawing.Size(430, 48)
        TableLayoutPanelMaster.TabIndex = 0
        TabPage33.Controls.Add(_frAUtente_2)
        TabPage33.Location = New System.Drawing.Point(4, 4)
        TabPage33.Name = "TabPage33"
        TabPage33.Padding = New System.Windows.Forms.Padding(3)
        TabPage33.Size = New System.Drawing.Size(665, 306)
        TabPage33.TabIndex = 2
        TabPage33.Tag = "1269"
        TabPage33.Text = "TabPage33"
        TabPage33.UseVisualStyleBackColor = True
        fraTipoUtente.BackColor = System.Drawing.SystemColors.Control
        fraTipoUtente.Controls.Add(_optTipoUtente_3)
        fraTipoUtente.Controls.Add(_optTipoUtente_2)
        fraTipoUtente.Controls.Add(_optTipoUtente_1)
        fraTipoUtente.Controls.Add(_optTipoUtente_0)
        fraTipoUtente.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        fraTipoUtente.ForeColor = System.Drawing.SystemColors.ControlText
        fraTipoUtente.Location = New System.Drawing.Point(537, 33)
        fraTipoUtente.Name = "fraTipoUtente"
        fraTipoUtente.Padding = New System.Windows.Forms.Padding(0)
        fraTipoUtente.RightToLeft = System.Windows.Forms.RightToLeft.No
        fraTipoUtente.Size = New System.Drawing.Size(132, 40)
        fraTipoUtente.TabIndex = 488
        fraTipoUtente.TabStop = False
        fraTipoUtente.Tag = "1310"
        fraTipoUtente.Text = "Tipo Codice **"
        fraTipoUtente.Visible = False
        fraCodiceUtente.BackColor = System.Drawing.SystemColors.Control
        fraCodiceUtente.Controls.Add(_txtUtenti_3)
        fraCodiceUtente.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        fraCodiceUtente.ForeColor = System.Drawing.SystemColors.ControlText
        fraCodiceUtente.Location = New System.Drawing.Point(406, 33)
        fraCodiceUtente.Name = "fraCodiceUtente"
        fraCodiceUtente.Padding = New System.Windows.Forms.Padding(0)
        fraCodiceUtente.RightToLeft = System.Windows.Forms.RightToLeft.No
        fraCodiceUtente.Size = New System.Drawing.Size(130, 40)
        fraCodiceUtente.TabIndex = 487
        fraCodiceUtente.TabStop = False
        fraCodiceUtente.Tag = "1309"
        fraCodiceUtente.Text = "Codice **"
        _txtUtenti_3.AcceptsReturn = True
        _txtUtenti_3.BackColor = System.Drawing.SystemColors.Window
        _txtUtenti_3.Cursor = System.Windows.Forms.Cursors.IBeam
        _txtUtenti_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _txtUtenti_3.ForeColor = System.Drawing.SystemColors.WindowText
        _txtUtenti_3.ImeMode = System.Windows.Forms.ImeMode.Disable
        txtUtenti.SetIndex(_txtUtenti_3, CType(3, Short))
        _txtUtenti_3.Location = New System.Drawing.Point(16, 14)
        _txtUtenti_3.MaxLength = 7
        _txtUtenti_3.Name = "_txtUtenti_3"
        _txtUtenti_3.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        _txtUtenti_3.ReadOnly = True
        _txtUtenti_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        _txtUtenti_3.Size = New System.Drawing.Size(97, 23)
        _txtUtenti_3.TabIndex = 214
        _txtUtenti_3.Text = "0000000"
        cmbAreaUtente.BackColor = System.Drawing.SystemColors.Window
        cmbAreaUtente.Cursor = System.Windows.Forms.Cursors.Default
        cmbAreaUtente.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmbAreaUtente.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmbAreaUtente.ForeColor = System.Drawing.SystemColors.WindowText
        cmbAreaUtente.Location = New System.Drawing.Point(205, 103)
        cmbAreaUtente.Name = "cmbAreaUtente"
        cmbAreaUtente.RightToLeft = System.Windows.Forms.RightToLeft.No
        cmbAreaUtente.Size = New System.Drawing.Size(194, 24)
        cmbAreaUtente.TabIndex = 486
        _txtUtenti_2.AcceptsReturn = True
        _txtUtenti_2.BackColor = System.Drawing.SystemColors.Window
        _txtUtenti_2.Cursor = System.Windows.Forms.Cursors.IBeam
        _txtUtenti_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _txtUtenti_2.ForeColor = System.Drawing.SystemColors.WindowText
        txtUtenti.SetIndex(_txtUtenti_2, CType(2, Short))
        _txtUtenti_2.Location = New System.Drawing.Point(205, 77)
        _txtUtenti_2.MaxLength = 50
        _txtUtenti_2.Name = "_txtUtenti_2"
        _txtUtenti_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        _txtUtenti_2.Size = New System.Drawing.Size(463, 23)
        _txtUtenti_2.TabIndex = 484
        _txtUtenti_1.AcceptsReturn = True
        _txtUtenti_1.BackColor = System.Drawing.SystemColors.Window
        _txtUtenti_1.Cursor = System.Windows.Forms.Cursors.IBeam
        _txtUtenti_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _txtUtenti_1.ForeColor = System.Drawing.SystemColors.WindowText
        txtUtenti.SetIndex(_txtUtenti_1, CType(1, Short))
        _txtUtenti_1.Location = New System.Drawing.Point(206, 46)
        _txtUtenti_1.MaxLength = 16
        _txtUtenti_1.Name = "_txtUtenti_1"
        _txtUtenti_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        _txtUtenti_1.Size = New System.Drawing.Size(194, 23)
        _txtUtenti_1.TabIndex = 481
        _txtUtenti_1.Text = "Text1"
        _picDocument_11.BackColor = System.Drawing.SystemColors.Control
        _picDocument_11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        _picDocument_11.Controls.Add(grpParea)
        _picDocument_11.Cursor = System.Windows.Forms.Cursors.Default
        _picDocument_11.Dock = System.Windows.Forms.DockStyle.Fill
        _picDocument_11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _picDocument_11.ForeColor = System.Drawing.SystemColors.ControlText
        picDocument.SetIndex(_picDocument_11, CType(11, Short))
        _picDocument_11.Location = New System.Drawing.Point(3, 3)
        _picDocument_11.Name = "_picDocument_11"
        _picDocument_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        _picDocument_11.Size = New System.Drawing.Size(779, 482)
        _picDocument_11.TabIndex = 219
        _picDocument_11.TabStop = True
        grpParea.Controls.Add(_lblPartArea_0)
        grpParea.Controls.Add(UpDownPartArea)
        grpParea.Controls.Add(_lblPartArea_1)
        grpParea.Controls.Add(lstPartArea)
        grpParea.Location = New System.Drawing.Point(33, 3)
        grpParea.Name = "grpParea"
        grpParea.Size = New System.Drawing.Size(556, 385)
        grpParea.TabIndex = 224
        grpParea.TabStop = False
        UpDownPartArea.Location = New System.Drawing.Point(527, 204)
        UpDownPartArea.Margin = New System.Windows.Forms.Padding(4)
        UpDownPartArea.Maximum = 100
        UpDownPartArea.Minimum = 0
        UpDownPartArea.Name = "UpDownPartArea"
        UpDownPartArea.Size = New System.Drawing.Size(21, 42)
        UpDownPartArea.TabIndex = 223
        UpDownPartArea.Value = 0
        lstPartArea.BackColor = System.Drawing.SystemColors.Window
        lstPartArea.Cursor = System.Windows.Forms.Cursors.Default
        lstPartArea.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lstPartArea.ForeColor = System.Drawing.SystemColors.WindowText
        lstPartArea.ItemHeight = 16
        lstPartArea.Location = New System.Drawing.Point(7, 67)
        lstPartArea.Name = "lstPartArea"
        lstPartArea.RightToLeft = System.Windows.Forms.RightToLeft.No
        lstPartArea.Size = New System.Drawing.Size(513, 308)
        lstPartArea.TabIndex = 222
        _picDocument_17.BackColor = System.Drawing.SystemColors.Control
        _picDocument_17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        _picDocument_17.Controls.Add(grpCan)
        _picDocument_17.Controls.Add(_cmdAggiorna_17)
        _picDocument_17.Controls.Add(_cmdModifica_17)
        _picDocument_17.Cursor = System.Windows.Forms.Cursors.Default
        _picDocument_17.Dock = System.Windows.Forms.DockStyle.Fill
        _picDocument_17.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _picDocument_17.ForeColor = System.Drawing.SystemColors.ControlText
        picDocument.SetIndex(_picDocument_17, CType(17, Short))
        _picDocument_17.Location = New System.Drawing.Point(3, 3)
        _picDocument_17.Name = "_picDocument_17"
        _picDocument_17.RightToLeft = System.Windows.Forms.RightToLeft.No
        _picDocument_17.Size = New System.Drawing.Size(779, 482)
        _picDocument_17.TabIndex = 301
        _picDocument_17.TabStop = True
        grpCan.Controls.Add(_lblcanale_0)
        grpCan.Controls.Add(_chkEscluso_17)
        grpCan.Controls.Add(TabControlChannelType)
        grpCan.Controls.Add(_lblcanale_1)
        grpCan.Controls.Add(_lblcanale_2)
        grpCan.Controls.Add(fraTipoCanale)
        grpCan.Controls.Add(_txtCanale_1)
        grpCan.Controls.Add(cmbAreaCanale)
        grpCan.Location = New System.Drawing.Point(3, 3)
        grpCan.Name = "grpCan"
        grpCan.Size = New System.Drawing.Size(702, 494)
        grpCan.TabIndex = 588
        grpCan.TabStop = False
        TabControlChannelType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        TabControlChannelType.Appearance = System.Windows.Forms.TabAppearance.Buttons
        TabControlChannelType.Controls.Add(TabPage28)
        TabControlChannelType.Controls.Add(TabPage27)
        TabControlChannelType.Controls.Add(TabPage29)
        TabControlChannelType.Controls.Add(TabPage30)
        TabControlChannelType.Location = New System.Drawing.Point(10, 81)
        TabControlChannelType.Multiline = True
        TabControlChannelType.Name = "TabControlChannelType"
        TabControlChannelType.SelectedIndex = 0
        TabControlChannelType.Size = New System.Drawing.Size(686, 395)
        TabControlChannelType.TabIndex = 587
        TabPage28.Controls.Add(_fraParCanale_0)
        TabPage28.Location = New System.Drawing.Point(4, 27)
        TabPage28.Name = "TabPage28"
        TabPage28.Padding = New System.Windows.Forms.Padding(3)
        TabPage28.Size = New System.Drawing.Size(678, 364)
        TabPage28.TabIndex = 1
        TabPage28.Text = "Digitale"
        TabPage28.UseVisualStyleBackColor = True
        TabPage27.Controls.Add(_fraParCanale_1)
        TabPage27.Location = New System.Drawing.Point(4, 27)
        TabPage27.Name = "TabPage27"
        TabPage27.Padding = New System.Windows.Forms.Padding(3)
        TabPage27.Size = New System.Drawing.Size(678, 364)
        TabPage27.TabIndex = 0
        TabPage27.Text = "Vocale"
        TabPage27.UseVisualStyleBackColor = True
        TabPage29.Controls.Add(_fraParCanale_2)
        TabPage29.Location = New System.Drawing.Point(4, 27)
        TabPage29.Name = "TabPage29"
        TabPage29.Padding = New System.Windows.Forms.Padding(3)
        TabPage29.Size = New System.Drawing.Size(678, 364)
        TabPage29.TabIndex = 2
        TabPage29.Text = "SMS"
        TabPage29.UseVisualStyleBackColor = True
        TabPage30.Controls.Add(_fraParCanale_3)
        TabPage30.Location = New System.Drawing.Point(4, 27)
        TabPage30.Name = "TabPage30"
        TabPage30.Padding = New System.Windows.Forms.Padding(3)
        TabPage30.Size = New System.Drawing.Size(678, 364)
        TabPage30.TabIndex = 3
        TabPage30.Text = "Telecomando"
        TabPage30.UseVisualStyleBackColor = True
        fraTipoCanale.BackColor = System.Drawing.SystemColors.Control
        fraTipoCanale.Controls.Add(_optTipoCanale_3)
        fraTipoCanale.Controls.Add(_optTipoCanale_2)
        fraTipoCanale.Controls.Add(_optTipoCanale_1)
        fraTipoCanale.Controls.Add(_optTipoCanale_0)
        fraTipoCanale.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        fraTipoCanale.ForeColor = System.Drawing.SystemColors.ControlText
        fraTipoCanale.Location = New System.Drawing.Point(342, 15)
        fraTipoCanale.Name = "fraTipoCanale"
        fraTipoCanale.Padding = New System.Windows.Forms.Padding(0)
        fraTipoCanale.RightToLeft = System.Windows.Forms.RightToLeft.No
        fraTipoCanale.Size = New System.Drawing.Size(213, 60)
        fraTipoCanale.TabIndex = 309
        fraTipoCanale.TabStop = False
        fraTipoCanale.Tag = "1384"
        fraTipoCanale.Text = "Frame1"
        _txtCanale_1.AcceptsReturn = True
        _txtCanale_1.BackColor = System.Drawing.SystemColors.Window
        _txtCanale_1.Cursor = System.Windows.Forms.Cursors.IBeam
        _txtCanale_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _txtCanale_1.ForeColor = System.Drawing.SystemColors.WindowText
        txtCanale.SetIndex(_txtCanale_1, CType(1, Short))
        _txtCanale_1.Location = New System.Drawing.Point(170, 19)
        _txtCanale_1.MaxLength = 16
        _txtCanale_1.Name = "_txtCanale_1"
        _txtCanale_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        _txtCanale_1.Size = New System.Drawing.Size(156, 23)
        _txtCanale_1.TabIndex = 306
        cmbAreaCanale.BackColor = System.Drawing.SystemColors.Window
        cmbAreaCanale.Cursor = System.Windows.Forms.Cursors.Default
        cmbAreaCanale.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmbAreaCanale.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        cmbAreaCanale.ForeColor = System.Drawing.SystemColors.WindowText
        cmbAreaCanale.Location = New System.Drawing.Point(170, 53)
        cmbAreaCanale.Name = "cmbAreaCanale"
        cmbAreaCanale.RightToLeft = System.Windows.Forms.RightToLeft.No
        cmbAreaCanale.Size = New System.Drawing.Size(156, 24)
        cmbAreaCanale.TabIndex = 308
        _picDocument_14.BackColor = System.Drawing.SystemColors.Control
        _picDocument_14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        _picDocument_14.Controls.Add(grpAz)
        _picDocument_14.Controls.Add(_cmdAggiorna_14)
        _picDocument_14.Controls.Add(_cmdModifica_14)
        _picDocument_14.Cursor = System.Windows.Forms.Cursors.Default
        _picDocument_14.Dock = System.Windows.Forms.DockStyle.Fill
        _picDocument_14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _picDocument_14.ForeColor = System.Drawing.SystemColors.ControlText
        picDocument.SetIndex(_picDocument_14, CType(14, Short))
        _picDocument_14.Location = New System.Drawing.Point(3, 3)
        _picDocument_14.Name = "_picDocument_14"
        _picDocument_14.RightToLeft = System.Windows.Forms.RightToLeft.No
        _picDocument_14.Size = New System.Drawing.Size(779, 482)
        _picDocument_14.TabIndex = 266
        _picDocument_14.TabStop = True
        _picDocument_14.Visible = False
        grpAz.Controls.Add(_lblAzione_0)
        grpAz.Controls.Add(_fraAzioni_0)
        grpAz.Controls.Add(_lblAzione_1)
        grpAz.Controls.Add(_txtAzione_1)
        grpAz.Location = New System.Drawing.Point(32, 28)
        grpAz.Name = "grpAz"
        grpAz.Size = New System.Drawing.Size(467, 362)
        grpAz.TabIndex = 275
        grpAz.TabStop = False
        _txtAzione_1.AcceptsReturn = True
        _txtAzione_1.BackColor = System.Drawing.SystemColors.Window
        _txtAzione_1.Cursor = System.Windows.Forms.Cursors.IBeam
        _txtAzione_1.Enabled = False
        _txtAzione_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _txtAzione_1.ForeColor = System.Drawing.SystemColors.WindowText
        txtAzione.SetIndex(_txtAzione_1, CType(1, Short))
        _txtAzione_1.Location = New System.Drawing.Point(165, 36)
        _txtAzione_1.MaxLength = 16
        _txtAzione_1.Name = "_txtAzione_1"
        _txtAzione_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        _txtAzione_1.Size = New System.Drawing.Size(290, 23)
        _txtAzione_1.TabIndex = 273
        _picDocument_15.BackColor = System.Drawing.SystemColors.Control
        _picDocument_15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        _picDocument_15.Controls.Add(grdAzioni)
        _picDocument_15.Cursor = System.Windows.Forms.Cursors.Default
        _picDocument_15.Dock = System.Windows.Forms.DockStyle.Fill
        _picDocument_15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _picDocument_15.ForeColor = System.Drawing.SystemColors.ControlText
        picDocument.SetIndex(_picDocument_15, CType(15, Short))
        _picDocument_15.Location = New System.Drawing.Point(3, 3)
        _picDocument_15.Name = "_picDocument_15"
        _picDocument_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        _picDocument_15.Size = New System.Drawing.Size(779, 482)
        _picDocument_15.TabIndex = 269
        _picDocument_15.TabStop = True
        _picDocument_15.Visible = False
        grdAzioni.AllowUserToAddRows = False
        grdAzioni.AllowUserToDeleteRows = False
        grdAzioni.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        grdAzioni.Location = New System.Drawing.Point(0, 0)
        grdAzioni.Name = "grdAzioni"
        grdAzioni.ReadOnly = True
        grdAzioni.RowHeadersWidth = 51
        grdAzioni.Size = New System.Drawing.Size(775, 480)
        grdAzioni.TabIndex = 0
        _picDocument_13.BackColor = System.Drawing.SystemColors.Control
        _picDocument_13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        _picDocument_13.Controls.Add(_dtpProgOr_0)
        _picDocument_13.Controls.Add(fraProgOr)
        _picDocument_13.Controls.Add(_cmdModifica_13)
        _picDocument_13.Controls.Add(_cmdAggiorna_13)
        _picDocument_13.Controls.Add(_lblProgOr_0)
        _picDocument_13.Controls.Add(grpProgOrCentrale)
        _picDocument_13.Cursor = System.Windows.Forms.Cursors.Default
        _picDocument_13.Dock = System.Windows.Forms.DockStyle.Fill
        _picDocument_13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _picDocument_13.ForeColor = System.Drawing.SystemColors.ControlText
        picDocument.SetIndex(_picDocument_13, CType(13, Short))
        _picDocument_13.Location = New System.Drawing.Point(3, 3)
        _picDocument_13.Name = "_picDocument_13"
        _picDocument_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        _picDocument_13.Size = New System.Drawing.Size(779, 482)
        _picDocument_13.TabIndex = 249
        _picDocument_13.TabStop = True
        _dtpProgOr_0.CustomFormat = "dddd dd/MM/yyyy HH:mm"
        _dtpProgOr_0.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        _dtpProgOr_0.Location = New System.Drawing.Point(642, 74)
        _dtpProgOr_0.Name = "_dtpProgOr_0"
        _dtpProgOr_0.Size = New System.Drawing.Size(260, 23)
        _dtpProgOr_0.TabIndex = 257
        _dtpProgOr_0.Tag = 0
        fraProgOr.BackColor = System.Drawing.SystemColors.Control
        fraProgOr.Controls.Add(_chkOptDialler_13)
        fraProgOr.Controls.Add(_chkOptDialler_0)
        fraProgOr.Controls.Add(_chkOptDialler_1)
        fraProgOr.Controls.Add(_dtpProgOr_1)
        fraProgOr.Controls.Add(_dtpProgOr_2)
        fraProgOr.Controls.Add(_lblProgOr_3)
        fraProgOr.Controls.Add(_lblProgOr_2)
        fraProgOr.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        fraProgOr.ForeColor = System.Drawing.SystemColors.ControlText
        fraProgOr.Location = New System.Drawing.Point(642, 102)
        fraProgOr.Name = "fraProgOr"
        fraProgOr.Padding = New System.Windows.Forms.Padding(0)
        fraProgOr.RightToLeft = System.Windows.Forms.RightToLeft.No
        fraProgOr.Size = New System.Drawing.Size(334, 178)
        fraProgOr.TabIndex = 254
        fraProgOr.TabStop = False
        fraProgOr.Tag = "1347"
        fraProgOr.Text = "Frame3"
        _dtpProgOr_1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        _dtpProgOr_1.CustomFormat = "dd/MM/yyyy"
        _dtpProgOr_1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        _dtpProgOr_1.Location = New System.Drawing.Point(14, 36)
        _dtpProgOr_1.Name = "_dtpProgOr_1"
        _dtpProgOr_1.Size = New System.Drawing.Size(306, 23)
        _dtpProgOr_1.TabIndex = 258
        _dtpProgOr_1.Tag = 1
        _dtpProgOr_2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        _dtpProgOr_2.CustomFormat = "dd/MM/yyyy"
        _dtpProgOr_2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        _dtpProgOr_2.Location = New System.Drawing.Point(14, 87)
        _dtpProgOr_2.Name = "_dtpProgOr_2"
        _dtpProgOr_2.Size = New System.Drawing.Size(306, 23)
        _dtpProgOr_2.TabIndex = 259
        _dtpProgOr_2.Tag = 2
        grpProgOrCentrale.Controls.Add(grdFeste)
        grpProgOrCentrale.Controls.Add(chkAnnoInCorso)
        grpProgOrCentrale.Controls.Add(_cmdAddFesta_1)
        grpProgOrCentrale.Controls.Add(mvwProgOr)
        grpProgOrCentrale.Controls.Add(_cmdAddFesta_0)
        grpProgOrCentrale.Location = New System.Drawing.Point(19, 14)
        grpProgOrCentrale.Name = "grpProgOrCentrale"
        grpProgOrCentrale.Size = New System.Drawing.Size(584, 596)
        grpProgOrCentrale.TabIndex = 482
        grpProgOrCentrale.TabStop = False
        grdFeste.AllowUserToAddRows = False
        grdFeste.AllowUserToDeleteRows = False
        grdFeste.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        grdFeste.Location = New System.Drawing.Point(6, 19)
        grdFeste.Name = "grdFeste"
        grdFeste.ReadOnly = True
        grdFeste.RowHeadersWidth = 51
        grdFeste.Size = New System.Drawing.Size(323, 506)
        grdFeste.TabIndex = 482
        chkAnnoInCorso.BackColor = System.Drawing.SystemColors.Control
        chkAnnoInCorso.Cursor = System.Windows.Forms.Cursors.Default
        chkAnnoInCorso.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chkAnnoInCorso.ForeColor = System.Drawing.SystemColors.ControlText
        chkAnnoInCorso.Location = New System.Drawing.Point(335, 193)
        chkAnnoInCorso.Name = "chkAnnoInCorso"
        chkAnnoInCorso.RightToLeft = System.Windows.Forms.RightToLeft.No
        chkAnnoInCorso.Size = New System.Drawing.Size(160, 20)
        chkAnnoInCorso.TabIndex = 481
        chkAnnoInCorso.Tag = "1869"
        chkAnnoInCorso.Text = "Check1"
        chkAnnoInCorso.UseVisualStyleBackColor = False
        mvwProgOr.Location = New System.Drawing.Point(335, 19)
        mvwProgOr.MaxSelectionCount = 1
        mvwProgOr.Name = "mvwProgOr"
        mvwProgOr.TabIndex = 262
        _picDocument_7.BackColor = System.Drawing.SystemColors.Control
        _picDocument_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        _picDocument_7.Controls.Add(grpIns)
        _picDocument_7.Controls.Add(_cmdModifica_7)
        _picDocument_7.Cursor = System.Windows.Forms.Cursors.Default
        _picDocument_7.Dock = System.Windows.Forms.DockStyle.Fill
        _picDocument_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _picDocument_7.ForeColor = System.Drawing.SystemColors.ControlText
        picDocument.SetIndex(_picDocument_7, CType(7, Short))
        _picDocument_7.Location = New System.Drawing.Point(3, 3)
        _picDocument_7.Name = "_picDocument_7"
        _picDocument_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        _picDocument_7.Size = New System.Drawing.Size(779, 482)
        _picDocument_7.TabIndex = 163
        _picDocument_7.TabStop = True
        grpIns.Controls.Add(_txtInseritore_0)
        grpIns.Controls.Add(_lblInseritore_2)
        grpIns.Controls.Add(_txtInseritore_1)
        grpIns.Controls.Add(_lblInseritore_1)
        grpIns.Controls.Add(_txtInseritore_2)
        grpIns.Controls.Add(_lblInseritore_0)
        grpIns.Controls.Add(_chkAreeInseritore_0)
        grpIns.Controls.Add(_chkEscluso_7)
        grpIns.Controls.Add(_chkAreeInseritore_1)
        grpIns.Controls.Add(_chkAreeInseritore_7)
        grpIns.Controls.Add(_chkAreeInseritore_2)
        grpIns.Controls.Add(_chkAreeInseritore_6)
        grpIns.Controls.Add(_chkAreeInseritore_3)
        grpIns.Controls.Add(_chkAreeInseritore_5)
        grpIns.Controls.Add(_chkAreeInseritore_4)
        grpIns.Location = New System.Drawing.Point(81, 143)
        grpIns.Name = "grpIns"
        grpIns.Size = New System.Drawing.Size(467, 151)
        grpIns.TabIndex = 180
        grpIns.TabStop = False
        _txtInseritore_0.AcceptsReturn = True
        _txtInseritore_0.BackColor = System.Drawing.Color.Black
        _txtInseritore_0.BorderStyle = System.Windows.Forms.BorderStyle.None
        _txtInseritore_0.Cursor = System.Windows.Forms.Cursors.IBeam
        _txtInseritore_0.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _txtInseritore_0.ForeColor = System.Drawing.Color.White
        txtInseritore.SetIndex(_txtInseritore_0, CType(0, Short))
        _txtInseritore_0.Location = New System.Drawing.Point(6, 10)
        _txtInseritore_0.MaxLength = 0
        _txtInseritore_0.Name = "_txtInseritore_0"
        _txtInseritore_0.ReadOnly = True
        _txtInseritore_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        _txtInseritore_0.Size = New System.Drawing.Size(64, 46)
        _txtInseritore_0.TabIndex = 176
        _txtInseritore_0.Text = "16"
        _txtInseritore_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        _txtInseritore_1.AcceptsReturn = True
        _txtInseritore_1.BackColor = System.Drawing.SystemColors.Window
        _txtInseritore_1.Cursor = System.Windows.Forms.Cursors.IBeam
        _txtInseritore_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _txtInseritore_1.ForeColor = System.Drawing.SystemColors.WindowText
        txtInseritore.SetIndex(_txtInseritore_1, CType(1, Short))
        _txtInseritore_1.Location = New System.Drawing.Point(192, 57)
        _txtInseritore_1.MaxLength = 16
        _txtInseritore_1.Name = "_txtInseritore_1"
        _txtInseritore_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        _txtInseritore_1.Size = New System.Drawing.Size(260, 23)
        _txtInseritore_1.TabIndex = 175
        _txtInseritore_2.AcceptsReturn = True
        _txtInseritore_2.BackColor = System.Drawing.SystemColors.Window
        _txtInseritore_2.Cursor = System.Windows.Forms.Cursors.IBeam
        _txtInseritore_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _txtInseritore_2.ForeColor = System.Drawing.SystemColors.WindowText
        txtInseritore.SetIndex(_txtInseritore_2, CType(2, Short))
        _txtInseritore_2.Location = New System.Drawing.Point(192, 83)
        _txtInseritore_2.MaxLength = 50
        _txtInseritore_2.Name = "_txtInseritore_2"
        _txtInseritore_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        _txtInseritore_2.Size = New System.Drawing.Size(260, 23)
        _txtInseritore_2.TabIndex = 174
        _picDocument_12.BackColor = System.Drawing.SystemColors.Control
        _picDocument_12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        _picDocument_12.Controls.Add(grpAscAmb)
        _picDocument_12.Controls.Add(_cmdAggiorna_12)
        _picDocument_12.Controls.Add(_cmdModifica_12)
        _picDocument_12.Cursor = System.Windows.Forms.Cursors.Default
        _picDocument_12.Dock = System.Windows.Forms.DockStyle.Fill
        _picDocument_12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _picDocument_12.ForeColor = System.Drawing.SystemColors.ControlText
        picDocument.SetIndex(_picDocument_12, CType(12, Short))
        _picDocument_12.Location = New System.Drawing.Point(3, 3)
        _picDocument_12.Name = "_picDocument_12"
        _picDocument_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        _picDocument_12.Size = New System.Drawing.Size(779, 482)
        _picDocument_12.TabIndex = 224
        _picDocument_12.TabStop = True
        grpAscAmb.Controls.Add(_txtModAscolto_0)
        grpAscAmb.Controls.Add(_optAreeModAudio_0)
        grpAscAmb.Controls.Add(_DipSwitch_12)
        grpAscAmb.Controls.Add(_chkEscluso_12)
        grpAscAmb.Controls.Add(_lblModAscolto_0)
        grpAscAmb.Controls.Add(_optAreeModAudio_8)
        grpAscAmb.Controls.Add(_lblModAscolto_1)
        grpAscAmb.Controls.Add(_optAreeModAudio_7)
        grpAscAmb.Controls.Add(_lblModAscolto_2)
        grpAscAmb.Controls.Add(_optAreeModAudio_6)
        grpAscAmb.Controls.Add(_txtModAscolto_1)
        grpAscAmb.Controls.Add(_optAreeModAudio_5)
        grpAscAmb.Controls.Add(_txtModAscolto_2)
        grpAscAmb.Controls.Add(_optAreeModAudio_4)
        grpAscAmb.Controls.Add(_optAreeModAudio_1)
        grpAscAmb.Controls.Add(_optAreeModAudio_3)
        grpAscAmb.Controls.Add(_optAreeModAudio_2)
        grpAscAmb.Location = New System.Drawing.Point(75, 66)
        grpAscAmb.Name = "grpAscAmb"
        grpAscAmb.Size = New System.Drawing.Size(417, 217)
        grpAscAmb.TabIndex = 524
        grpAscAmb.TabStop = False
        _txtModAscolto_0.AcceptsReturn = True
        _txtModAscolto_0.BackColor = System.Drawing.Color.Black
        _txtModAscolto_0.BorderStyle = System.Windows.Forms.BorderStyle.None
        _txtModAscolto_0.Cursor = System.Windows.Forms.Cursors.IBeam
        _txtModAscolto_0.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _txtModAscolto_0.ForeColor = System.Drawing.Color.White
        txtModAscolto.SetIndex(_txtModAscolto_0, CType(0, Short))
        _txtModAscolto_0.Location = New System.Drawing.Point(12, 19)
        _txtModAscolto_0.MaxLength = 0
        _txtModAscolto_0.Name = "_txtModAscolto_0"
        _txtModAscolto_0.ReadOnly = True
        _txtModAscolto_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        _txtModAscolto_0.Size = New System.Drawing.Size(64, 46)
        _txtModAscolto_0.TabIndex = 231
        _txtModAscolto_0.Text = "16"
        _txtModAscolto_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        _DipSwitch_12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DipSwitch.SetIndex(_DipSwitch_12, CType(12, Short))
        _DipSwitch_12.Indirizzo = CType(0, Byte)
        _DipSwitch_12.Location = New System.Drawing.Point(82, 19)
        _DipSwitch_12.Name = "_DipSwitch_12"
        _DipSwitch_12.Size = New System.Drawing.Size(175, 46)
        _DipSwitch_12.TabIndex = 232
        _txtModAscolto_1.AcceptsReturn = True
        _txtModAscolto_1.BackColor = System.Drawing.SystemColors.Window
        _txtModAscolto_1.Cursor = System.Windows.Forms.Cursors.IBeam
        _txtModAscolto_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        _txtModAscolto_1.ForeColor = System.Drawing.SystemColors.WindowText
        txtModAscolto.SetIndex(_txtModAscolto_1, CType(1, Short))
        _txtModAscolto_1.Location = New System.Drawing.Point(138, 83)
        _txtModAscolto_1.MaxLength = 16
        _txtModAscolto_1.Name = "_txtModAscolto_1"
        _txtModAscolto_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        _txtModAscolto_1.Size = New System.Drawing.Size(267, 23)
        _txtModAscolto_1.TabIndex = 229
        _txtModAscolto_2.AcceptsReturn = True
        _txtModAscolto_2.BackColor = System.Drawing.SystemColors.Window
        _txtModAscolto_2.Cursor = System.Windows.Forms.Cursors.IBeam
End Sub
End Class
