Partial Class frmDocument
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart14()
        Me.lblCodiceImp.BackColor = System.Drawing.SystemColors.Control
        Me.lblCodiceImp.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCodiceImp.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCodiceImp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCodiceImp.Location = New System.Drawing.Point(11, 17)
        Me.lblCodiceImp.Name = "lblCodiceImp"
        Me.lblCodiceImp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCodiceImp.Size = New System.Drawing.Size(158, 17)
        Me.lblCodiceImp.TabIndex = 660
        Me.lblCodiceImp.Tag = "1417"
        Me.lblCodiceImp.Text = "Codice Impianto :***"
        Me.lblCodiceImp.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._picDocument_16.BackColor = System.Drawing.SystemColors.Control
        Me._picDocument_16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._picDocument_16.Controls.Add(Me.grpRub)
        Me._picDocument_16.Controls.Add(Me._cmdModifica_16)
        Me._picDocument_16.Controls.Add(Me._cmdAggiorna_16)
        Me._picDocument_16.Cursor = System.Windows.Forms.Cursors.Default
        Me._picDocument_16.Dock = System.Windows.Forms.DockStyle.Fill
        Me._picDocument_16.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picDocument_16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picDocument.SetIndex(Me._picDocument_16, CType(16, Short))
        Me._picDocument_16.Location = New System.Drawing.Point(3, 3)
        Me._picDocument_16.Name = "_picDocument_16"
        Me._picDocument_16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picDocument_16.Size = New System.Drawing.Size(779, 482)
        Me._picDocument_16.TabIndex = 298
        Me._picDocument_16.TabStop = True
        Me.grpRub.Controls.Add(Me._lblConnessione_0)
        Me.grpRub.Controls.Add(Me.chkRubrica)
        Me.grpRub.Controls.Add(Me._lblConnessione_1)
        Me.grpRub.Controls.Add(Me._cmdCanaliConn_1)
        Me.grpRub.Controls.Add(Me._lblConnessione_2)
        Me.grpRub.Controls.Add(Me._cmdCanaliConn_0)
        Me.grpRub.Controls.Add(Me._lblConnessione_3)
        Me.grpRub.Controls.Add(Me._fraCanaliConn_1)
        Me.grpRub.Controls.Add(Me._txtConnessione_1)
        Me.grpRub.Controls.Add(Me._fraCanaliConn_0)
        Me.grpRub.Controls.Add(Me.cmbAreaConnessione)
        Me.grpRub.Controls.Add(Me._chkEscluso_16)
        Me.grpRub.Controls.Add(Me._txtConnessione_3)
        Me.grpRub.Location = New System.Drawing.Point(14, 41)
        Me.grpRub.Name = "grpRub"
        Me.grpRub.Size = New System.Drawing.Size(470, 397)
        Me.grpRub.TabIndex = 788
        Me.grpRub.TabStop = False
        Me.chkRubrica.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkRubrica.BackColor = System.Drawing.SystemColors.Control
        Me.chkRubrica.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkRubrica.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkRubrica.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRubrica.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkRubrica.Location = New System.Drawing.Point(164, 16)
        Me.chkRubrica.Name = "chkRubrica"
        Me.chkRubrica.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkRubrica.Size = New System.Drawing.Size(156, 19)
        Me.chkRubrica.TabIndex = 787
        Me.chkRubrica.Tag = "8111"
        Me.chkRubrica.Text = "Chiamata di Sicurezza*"
        Me.chkRubrica.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkRubrica.UseVisualStyleBackColor = False
        Me.chkRubrica.Visible = False
        Me._txtConnessione_1.AcceptsReturn = True
        Me._txtConnessione_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtConnessione_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtConnessione_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtConnessione_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtConnessione.SetIndex(Me._txtConnessione_1, CType(1, Short))
        Me._txtConnessione_1.Location = New System.Drawing.Point(164, 64)
        Me._txtConnessione_1.MaxLength = 16
        Me._txtConnessione_1.Name = "_txtConnessione_1"
        Me._txtConnessione_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtConnessione_1.Size = New System.Drawing.Size(295, 23)
        Me._txtConnessione_1.TabIndex = 484
        Me.cmbAreaConnessione.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAreaConnessione.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbAreaConnessione.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAreaConnessione.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAreaConnessione.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbAreaConnessione.Location = New System.Drawing.Point(164, 91)
        Me.cmbAreaConnessione.Name = "cmbAreaConnessione"
        Me.cmbAreaConnessione.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAreaConnessione.Size = New System.Drawing.Size(295, 24)
        Me.cmbAreaConnessione.TabIndex = 486
        Me._txtConnessione_3.AcceptsReturn = True
        Me._txtConnessione_3.BackColor = System.Drawing.SystemColors.Window
        Me._txtConnessione_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtConnessione_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtConnessione_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtConnessione.SetIndex(Me._txtConnessione_3, CType(3, Short))
        Me._txtConnessione_3.Location = New System.Drawing.Point(164, 118)
        Me._txtConnessione_3.MaxLength = 30
        Me._txtConnessione_3.Name = "_txtConnessione_3"
        Me._txtConnessione_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtConnessione_3.Size = New System.Drawing.Size(295, 23)
        Me._txtConnessione_3.TabIndex = 488
        Me._picDocument_5.BackColor = System.Drawing.SystemColors.Control
        Me._picDocument_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._picDocument_5.Controls.Add(Me.grpOut)
        Me._picDocument_5.Controls.Add(Me._cmdAggiorna_5)
        Me._picDocument_5.Controls.Add(Me._cmdModifica_5)
        Me._picDocument_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._picDocument_5.Dock = System.Windows.Forms.DockStyle.Fill
        Me._picDocument_5.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picDocument_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picDocument.SetIndex(Me._picDocument_5, CType(5, Short))
        Me._picDocument_5.Location = New System.Drawing.Point(3, 3)
        Me._picDocument_5.Name = "_picDocument_5"
        Me._picDocument_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picDocument_5.Size = New System.Drawing.Size(779, 482)
        Me._picDocument_5.TabIndex = 94
        Me._picDocument_5.TabStop = True
        Me._picDocument_5.Visible = False
        Me.grpOut.Controls.Add(Me._lblUscita_0)
        Me.grpOut.Controls.Add(Me._fraUscita_10)
        Me.grpOut.Controls.Add(Me._lblUscita_1)
        Me.grpOut.Controls.Add(Me._fraUscita_9)
        Me.grpOut.Controls.Add(Me._lblUscita_2)
        Me.grpOut.Controls.Add(Me._fraUscita_4)
        Me.grpOut.Controls.Add(Me._lblUscita_4)
        Me.grpOut.Controls.Add(Me._fraUscita_3)
        Me.grpOut.Controls.Add(Me._txtUscita_0)
        Me.grpOut.Controls.Add(Me._chkEscluso_5)
        Me.grpOut.Controls.Add(Me._txtUscita_1)
        Me.grpOut.Controls.Add(Me.fraEventi)
        Me.grpOut.Controls.Add(Me._fraUscita_0)
        Me.grpOut.Controls.Add(Me._fraUscita_1)
        Me.grpOut.Controls.Add(Me.chkIgnoraPartSet)
        Me.grpOut.Controls.Add(Me._fraUscita_2)
        Me.grpOut.Controls.Add(Me.chkUscitaManuale)
        Me.grpOut.Controls.Add(Me.cmbAreeUScita)
        Me.grpOut.Location = New System.Drawing.Point(22, 3)
        Me.grpOut.Name = "grpOut"
        Me.grpOut.Size = New System.Drawing.Size(581, 506)
        Me.grpOut.TabIndex = 569
        Me.grpOut.TabStop = False
        Me._txtUscita_0.AcceptsReturn = True
        Me._txtUscita_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtUscita_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtUscita_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtUscita_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtUscita.SetIndex(Me._txtUscita_0, CType(0, Short))
        Me._txtUscita_0.Location = New System.Drawing.Point(194, 21)
        Me._txtUscita_0.MaxLength = 16
        Me._txtUscita_0.Name = "_txtUscita_0"
        Me._txtUscita_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtUscita_0.Size = New System.Drawing.Size(186, 23)
        Me._txtUscita_0.TabIndex = 97
        Me._txtUscita_1.AcceptsReturn = True
        Me._txtUscita_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtUscita_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtUscita_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtUscita_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtUscita.SetIndex(Me._txtUscita_1, CType(1, Short))
        Me._txtUscita_1.Location = New System.Drawing.Point(194, 46)
        Me._txtUscita_1.MaxLength = 50
        Me._txtUscita_1.Name = "_txtUscita_1"
        Me._txtUscita_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtUscita_1.Size = New System.Drawing.Size(186, 23)
        Me._txtUscita_1.TabIndex = 99
        Me.fraEventi.BackColor = System.Drawing.SystemColors.Control
        Me.fraEventi.Controls.Add(Me._trvwEvUscita_0)
        Me.fraEventi.Controls.Add(Me._trvwEvUscita_1)
        Me.fraEventi.Controls.Add(Me.cmdAzzeraEventi)
        Me.fraEventi.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraEventi.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraEventi.Location = New System.Drawing.Point(11, 189)
        Me.fraEventi.Name = "fraEventi"
        Me.fraEventi.Padding = New System.Windows.Forms.Padding(0)
        Me.fraEventi.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraEventi.Size = New System.Drawing.Size(558, 297)
        Me.fraEventi.TabIndex = 246
        Me.fraEventi.TabStop = False
        Me.fraEventi.Tag = "1600"
        Me.fraEventi.Text = "Frame3"
        Me._trvwEvUscita_0.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._trvwEvUscita_0.HideSelection = False
        Me._trvwEvUscita_0.ImageIndex = 0
        Me._trvwEvUscita_0.ImageList = Me.ImgEventi
        Me.trvwEvUscita.SetIndex(Me._trvwEvUscita_0, CType(0, Short))
        Me._trvwEvUscita_0.Location = New System.Drawing.Point(8, 20)
        Me._trvwEvUscita_0.Name = "_trvwEvUscita_0"
        Me._trvwEvUscita_0.SelectedImageIndex = 0
        Me._trvwEvUscita_0.Size = New System.Drawing.Size(275, 241)
        Me._trvwEvUscita_0.Sorted = True
        Me._trvwEvUscita_0.TabIndex = 248
        Me._trvwEvUscita_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._trvwEvUscita_1.HideSelection = False
        Me._trvwEvUscita_1.ImageIndex = 0
        Me._trvwEvUscita_1.ImageList = Me.ImgEventi
        Me.trvwEvUscita.SetIndex(Me._trvwEvUscita_1, CType(1, Short))
        Me._trvwEvUscita_1.Location = New System.Drawing.Point(281, 20)
        Me._trvwEvUscita_1.Name = "_trvwEvUscita_1"
        Me._trvwEvUscita_1.SelectedImageIndex = 0
        Me._trvwEvUscita_1.Size = New System.Drawing.Size(271, 241)
        Me._trvwEvUscita_1.Sorted = True
        Me._trvwEvUscita_1.TabIndex = 263
        Me.cmdAzzeraEventi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAzzeraEventi.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAzzeraEventi.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAzzeraEventi.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAzzeraEventi.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAzzeraEventi.Location = New System.Drawing.Point(434, 267)
        Me.cmdAzzeraEventi.Name = "cmdAzzeraEventi"
        Me.cmdAzzeraEventi.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAzzeraEventi.Size = New System.Drawing.Size(118, 22)
        Me.cmdAzzeraEventi.TabIndex = 480
        Me.cmdAzzeraEventi.Tag = "1868"
        Me.cmdAzzeraEventi.Text = "Azzera Eventi***"
        Me.cmdAzzeraEventi.UseVisualStyleBackColor = False
        Me.chkIgnoraPartSet.BackColor = System.Drawing.Color.Transparent
        Me.chkIgnoraPartSet.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkIgnoraPartSet.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIgnoraPartSet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkIgnoraPartSet.Location = New System.Drawing.Point(450, 151)
        Me.chkIgnoraPartSet.Name = "chkIgnoraPartSet"
        Me.chkIgnoraPartSet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkIgnoraPartSet.Size = New System.Drawing.Size(131, 20)
        Me.chkIgnoraPartSet.TabIndex = 238
        Me.chkIgnoraPartSet.Tag = "1837"
        Me.chkIgnoraPartSet.Text = "Ignora tempo part set"
        Me.chkIgnoraPartSet.UseVisualStyleBackColor = False
        Me.chkUscitaManuale.BackColor = System.Drawing.SystemColors.Control
        Me.chkUscitaManuale.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkUscitaManuale.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUscitaManuale.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkUscitaManuale.Location = New System.Drawing.Point(333, 151)
        Me.chkUscitaManuale.Name = "chkUscitaManuale"
        Me.chkUscitaManuale.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkUscitaManuale.Size = New System.Drawing.Size(111, 20)
        Me.chkUscitaManuale.TabIndex = 237
        Me.chkUscitaManuale.Tag = "1836"
        Me.chkUscitaManuale.Text = "Uscita Manuale"
        Me.chkUscitaManuale.UseVisualStyleBackColor = False
        Me.cmbAreeUScita.BackColor = System.Drawing.SystemColors.Window
        Me.cmbAreeUScita.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbAreeUScita.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAreeUScita.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAreeUScita.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbAreeUScita.Location = New System.Drawing.Point(194, 71)
        Me.cmbAreeUScita.Name = "cmbAreeUScita"
        Me.cmbAreeUScita.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAreeUScita.Size = New System.Drawing.Size(186, 24)
        Me.cmbAreeUScita.TabIndex = 198
        Me._picDocument_6.BackColor = System.Drawing.SystemColors.Control
        Me._picDocument_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._picDocument_6.Controls.Add(Me.grpTast)
        Me._picDocument_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._picDocument_6.Dock = System.Windows.Forms.DockStyle.Fill
        Me._picDocument_6.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picDocument_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picDocument.SetIndex(Me._picDocument_6, CType(6, Short))
        Me._picDocument_6.Location = New System.Drawing.Point(3, 3)
        Me._picDocument_6.Name = "_picDocument_6"
        Me._picDocument_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picDocument_6.Size = New System.Drawing.Size(779, 482)
        Me._picDocument_6.TabIndex = 120
        Me._picDocument_6.TabStop = True
        Me.grpTast.Controls.Add(Me.Label18)
        Me.grpTast.Controls.Add(Me._txtTastiera_0)
        Me.grpTast.Controls.Add(Me.fraTastiFunzione)
        Me.grpTast.Controls.Add(Me._DipSwitch_6)
        Me.grpTast.Controls.Add(Me._fraOpzioniTastiera_4)
        Me.grpTast.Controls.Add(Me._lblTastiera_0)
        Me.grpTast.Controls.Add(Me.fraTastiLed)
        Me.grpTast.Controls.Add(Me.FraEventiLed)
        Me.grpTast.Controls.Add(Me._lblTastiera_1)
        Me.grpTast.Controls.Add(Me._CheckPar2_8)
        Me.grpTast.Controls.Add(Me._lblTastiera_2)
        Me.grpTast.Controls.Add(Me.lblContrastoTastiera)
        Me.grpTast.Controls.Add(Me._fraUscita_8)
        Me.grpTast.Controls.Add(Me._txtTastiera_1)
        Me.grpTast.Controls.Add(Me._cmdAggiorna_6)
        Me.grpTast.Controls.Add(Me._txtTastiera_2)
        Me.grpTast.Controls.Add(Me.UpDownTastiera)
        Me.grpTast.Controls.Add(Me._chkAreeTastiera_0)
        Me.grpTast.Controls.Add(Me._chkEscluso_6)
        Me.grpTast.Controls.Add(Me._chkAreeTastiera_1)
        Me.grpTast.Controls.Add(Me._fraOpzioniTastiera_2)
        Me.grpTast.Controls.Add(Me._chkAreeTastiera_2)
        Me.grpTast.Controls.Add(Me._fraOpzioniTastiera_3)
        Me.grpTast.Controls.Add(Me._chkAreeTastiera_3)
        Me.grpTast.Controls.Add(Me._fraOpzioniTastiera_1)
        Me.grpTast.Controls.Add(Me._chkAreeTastiera_4)
        Me.grpTast.Controls.Add(Me._fraOpzioniTastiera_0)
        Me.grpTast.Controls.Add(Me._chkAreeTastiera_5)
        Me.grpTast.Controls.Add(Me._cmdModifica_6)
        Me.grpTast.Controls.Add(Me._chkAreeTastiera_6)
        Me.grpTast.Controls.Add(Me._chkAreeTastiera_7)
        Me.grpTast.Location = New System.Drawing.Point(23, 3)
        Me.grpTast.Name = "grpTast"
        Me.grpTast.Size = New System.Drawing.Size(604, 474)
        Me.grpTast.TabIndex = 791
        Me.grpTast.TabStop = False
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(272, 29)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(58, 16)
        Me.Label18.TabIndex = 791
        Me.Label18.Text = "Label18"
        Me._txtTastiera_0.AcceptsReturn = True
        Me._txtTastiera_0.BackColor = System.Drawing.Color.Black
        Me._txtTastiera_0.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._txtTastiera_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtTastiera_0.Font = New System.Drawing.Font("Arial", 24!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtTastiera_0.ForeColor = System.Drawing.Color.White
        Me.txtTastiera.SetIndex(Me._txtTastiera_0, CType(0, Short))
        Me._txtTastiera_0.Location = New System.Drawing.Point(6, 19)
        Me._txtTastiera_0.MaxLength = 0
        Me._txtTastiera_0.Name = "_txtTastiera_0"
        Me._txtTastiera_0.ReadOnly = True
        Me._txtTastiera_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtTastiera_0.Size = New System.Drawing.Size(64, 46)
        Me._txtTastiera_0.TabIndex = 121
        Me._txtTastiera_0.Text = "16"
        Me._txtTastiera_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.fraTastiFunzione.BackColor = System.Drawing.SystemColors.Control
        Me.fraTastiFunzione.Controls.Add(Me._ListPart_1)
        Me.fraTastiFunzione.Controls.Add(Me._ListPart_0)
        Me.fraTastiFunzione.Controls.Add(Me.lstSupertasto)
        Me.fraTastiFunzione.Controls.Add(Me._cmbAzioneSuperTasto_1)
        Me.fraTastiFunzione.Controls.Add(Me._cmbCmdSuperTasto_1)
        Me.fraTastiFunzione.Controls.Add(Me._cmbAzioneSuperTasto_0)
        Me.fraTastiFunzione.Controls.Add(Me.ListUte)
        Me.fraTastiFunzione.Controls.Add(Me._cmbCmdSuperTasto_0)
        Me.fraTastiFunzione.Controls.Add(Me._lblAzioneSuperTasto_1)
        Me.fraTastiFunzione.Controls.Add(Me._lblAzioneSuperTasto_0)
        Me.fraTastiFunzione.Controls.Add(Me._lblAzioneSuperTasto_3)
        Me.fraTastiFunzione.Controls.Add(Me._lblAzioneSuperTasto_4)
        Me.fraTastiFunzione.Controls.Add(Me._lblAzioneSuperTasto_2)
        Me.fraTastiFunzione.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraTastiFunzione.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraTastiFunzione.Location = New System.Drawing.Point(159, 272)
        Me.fraTastiFunzione.Name = "fraTastiFunzione"
        Me.fraTastiFunzione.Padding = New System.Windows.Forms.Padding(0)
        Me.fraTastiFunzione.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraTastiFunzione.Size = New System.Drawing.Size(434, 154)
        Me.fraTastiFunzione.TabIndex = 788
        Me.fraTastiFunzione.TabStop = False
        Me.fraTastiFunzione.Tag = "1243"
        Me.fraTastiFunzione.Text = "Super Tasti **"
        Me.lstSupertasto.BackColor = System.Drawing.SystemColors.Window
        Me.lstSupertasto.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstSupertasto.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstSupertasto.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstSupertasto.ItemHeight = 16
        Me.lstSupertasto.Location = New System.Drawing.Point(17, 21)
        Me.lstSupertasto.Name = "lstSupertasto"
        Me.lstSupertasto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstSupertasto.Size = New System.Drawing.Size(140, 52)
        Me.lstSupertasto.TabIndex = 793
        Me.lstSupertasto.Tag = "1244"
        Me.ListUte.BackColor = System.Drawing.SystemColors.Window
        Me.ListUte.Cursor = System.Windows.Forms.Cursors.Default
        Me.ListUte.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListUte.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ListUte.Location = New System.Drawing.Point(59, 100)
        Me.ListUte.Name = "ListUte"
        Me.ListUte.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ListUte.Size = New System.Drawing.Size(98, 22)
        Me.ListUte.TabIndex = 789
        Me.ListUte.Visible = False
        Me._DipSwitch_6.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DipSwitch.SetIndex(Me._DipSwitch_6, 6)
        Me._DipSwitch_6.Indirizzo = CType(0, Byte)
        Me._DipSwitch_6.Location = New System.Drawing.Point(76, 19)
        Me._DipSwitch_6.Name = "_DipSwitch_6"
        Me._DipSwitch_6.Size = New System.Drawing.Size(175, 46)
        Me._DipSwitch_6.TabIndex = 233
        Me.fraTastiLed.BackColor = System.Drawing.SystemColors.Control
        Me.fraTastiLed.Controls.Add(Me._cmdled_0)
        Me.fraTastiLed.Controls.Add(Me._cmdled_1)
        Me.fraTastiLed.Controls.Add(Me._cmdled_4)
        Me.fraTastiLed.Controls.Add(Me._cmdled_3)
        Me.fraTastiLed.Controls.Add(Me._cmdled_2)
        Me.fraTastiLed.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.fraTastiLed.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraTastiLed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraTastiLed.Location = New System.Drawing.Point(89, 426)
        Me.fraTastiLed.Name = "fraTastiLed"
        Me.fraTastiLed.Padding = New System.Windows.Forms.Padding(0)
        Me.fraTastiLed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraTastiLed.Size = New System.Drawing.Size(418, 37)
        Me.fraTastiLed.TabIndex = 547
        Me.fraTastiLed.TabStop = False
        Me.fraTastiLed.Visible = False
        Me.FraEventiLed.BackColor = System.Drawing.SystemColors.Control
        Me.FraEventiLed.Controls.Add(Me.trvwEvLed)
        Me.FraEventiLed.Controls.Add(Me.cmdAzzeraEv)
        Me.FraEventiLed.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FraEventiLed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FraEventiLed.Location = New System.Drawing.Point(10, 172)
        Me.FraEventiLed.Name = "FraEventiLed"
        Me.FraEventiLed.Padding = New System.Windows.Forms.Padding(0)
        Me.FraEventiLed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FraEventiLed.Size = New System.Drawing.Size(583, 254)
        Me.FraEventiLed.TabIndex = 553
        Me.FraEventiLed.TabStop = False
        Me.FraEventiLed.Tag = "5645"
        Me.FraEventiLed.Text = "Eventi Attivanti*"
        Me.FraEventiLed.Visible = False
        Me.trvwEvLed.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.trvwEvLed.HideSelection = False
        Me.trvwEvLed.Location = New System.Drawing.Point(10, 14)
        Me.trvwEvLed.Name = "trvwEvLed"
        Me.trvwEvLed.Size = New System.Drawing.Size(564, 200)
        Me.trvwEvLed.Sorted = True
        Me.trvwEvLed.TabIndex = 554
        Me.cmdAzzeraEv.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAzzeraEv.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAzzeraEv.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAzzeraEv.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAzzeraEv.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAzzeraEv.Location = New System.Drawing.Point(463, 222)
        Me.cmdAzzeraEv.Name = "cmdAzzeraEv"
        Me.cmdAzzeraEv.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAzzeraEv.Size = New System.Drawing.Size(110, 22)
        Me.cmdAzzeraEv.TabIndex = 555
        Me.cmdAzzeraEv.Tag = "1868"
        Me.cmdAzzeraEv.Text = "AzzeraEventi **"
        Me.cmdAzzeraEv.UseVisualStyleBackColor = False
        Me.cmdAzzeraEv.Visible = False
        Me.lblContrastoTastiera.AutoSize = True
        Me.lblContrastoTastiera.BackColor = System.Drawing.SystemColors.Control
        Me.lblContrastoTastiera.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblContrastoTastiera.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContrastoTastiera.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblContrastoTastiera.Location = New System.Drawing.Point(466, 146)
        Me.lblContrastoTastiera.Name = "lblContrastoTastiera"
        Me.lblContrastoTastiera.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblContrastoTastiera.Size = New System.Drawing.Size(83, 16)
        Me.lblContrastoTastiera.TabIndex = 160
        Me.lblContrastoTastiera.Tag = "1242"
        Me.lblContrastoTastiera.Text = "Contrasto **"
        Me._txtTastiera_1.AcceptsReturn = True
        Me._txtTastiera_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtTastiera_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtTastiera_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtTastiera_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTastiera.SetIndex(Me._txtTastiera_1, CType(1, Short))
        Me._txtTastiera_1.Location = New System.Drawing.Point(165, 79)
        Me._txtTastiera_1.MaxLength = 16
        Me._txtTastiera_1.Name = "_txtTastiera_1"
        Me._txtTastiera_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtTastiera_1.Size = New System.Drawing.Size(260, 23)
        Me._txtTastiera_1.TabIndex = 123
        Me._txtTastiera_2.AcceptsReturn = True
        Me._txtTastiera_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtTastiera_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtTastiera_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtTastiera_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTastiera.SetIndex(Me._txtTastiera_2, CType(2, Short))
        Me._txtTastiera_2.Location = New System.Drawing.Point(165, 104)
        Me._txtTastiera_2.MaxLength = 50
        Me._txtTastiera_2.Name = "_txtTastiera_2"
        Me._txtTastiera_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtTastiera_2.Size = New System.Drawing.Size(260, 23)
        Me._txtTastiera_2.TabIndex = 125
        Me.UpDownTastiera.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.UpDownTastiera.Location = New System.Drawing.Point(545, 144)
        Me.UpDownTastiera.Name = "UpDownTastiera"
        Me.UpDownTastiera.Size = New System.Drawing.Size(48, 25)
        Me.UpDownTastiera.TabIndex = 162
        Me.UpDownTastiera.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me._picDocument_4.BackColor = System.Drawing.SystemColors.Control
        Me._picDocument_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._picDocument_4.Controls.Add(Me.grpMod)
        Me._picDocument_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._picDocument_4.Dock = System.Windows.Forms.DockStyle.Fill
        Me._picDocument_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picDocument_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picDocument.SetIndex(Me._picDocument_4, CType(4, Short))
        Me._picDocument_4.Location = New System.Drawing.Point(3, 3)
        Me._picDocument_4.Name = "_picDocument_4"
        Me._picDocument_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picDocument_4.Size = New System.Drawing.Size(779, 482)
        Me._picDocument_4.TabIndex = 63
        Me._picDocument_4.TabStop = True
        Me.grpMod.Controls.Add(Me.grdModuloIN)
        Me.grpMod.Controls.Add(Me.addIN)
        Me.grpMod.Controls.Add(Me.fraNLinee)
        Me.grpMod.Controls.Add(Me._lblModuloIN_0)
        Me.grpMod.Controls.Add(Me.chkModuloIN)
        Me.grpMod.Controls.Add(Me._lblModuloIN_1)
        Me.grpMod.Controls.Add(Me._cmdAggiorna_4)
        Me.grpMod.Controls.Add(Me.txtModuloIN)
        Me.grpMod.Controls.Add(Me._cmdAssociaModuloIN_2)
        Me.grpMod.Controls.Add(Me._chkEscluso_4)
        Me.grpMod.Controls.Add(Me._cmdAssociaModuloIN_1)
        Me.grpMod.Controls.Add(Me._cmdModifica_4)
        Me.grpMod.Controls.Add(Me._cmdAssociaModuloIN_0)
        Me.grpMod.Controls.Add(Me.lstLineeAssociabili)
        Me.grpMod.Controls.Add(Me._DipSwitch_4)
        Me.grpMod.Location = New System.Drawing.Point(63, 18)
        Me.grpMod.Name = "grpMod"
        Me.grpMod.Size = New System.Drawing.Size(534, 438)
        Me.grpMod.TabIndex = 243
        Me.grpMod.TabStop = False
        Me.grdModuloIN.AllowUserToAddRows = False
        Me.grdModuloIN.AllowUserToDeleteRows = False
        Me.grdModuloIN.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.grdModuloIN.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.grdModuloIN.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdModuloIN.curPos = 0
        Me.grdModuloIN.curValue = ""
        Me.grdModuloIN.Location = New System.Drawing.Point(293, 169)
        Me.grdModuloIN.MultiSelect = False
        Me.grdModuloIN.Name = "grdModuloIN"
        Me.grdModuloIN.ReadOnly = True
        Me.grdModuloIN.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdModuloIN.Size = New System.Drawing.Size(231, 256)
        Me.grdModuloIN.TabIndex = 497
        Me.addIN.BackColor = System.Drawing.SystemColors.Control
        Me.addIN.Cursor = System.Windows.Forms.Cursors.Default
        Me.addIN.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.addIN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.addIN.Location = New System.Drawing.Point(246, 271)
        Me.addIN.Name = "addIN"
        Me.addIN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.addIN.Size = New System.Drawing.Size(41, 24)
        Me.addIN.TabIndex = 496
        Me.addIN.Text = "->"
        Me.addIN.UseVisualStyleBackColor = False
        Me.fraNLinee.BackColor = System.Drawing.SystemColors.Control
        Me.fraNLinee.Controls.Add(Me._optNlinee_2)
        Me.fraNLinee.Controls.Add(Me._optNlinee_1)
        Me.fraNLinee.Controls.Add(Me._optNlinee_0)
        Me.fraNLinee.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraNLinee.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraNLinee.Location = New System.Drawing.Point(13, 105)
        Me.fraNLinee.Name = "fraNLinee"
        Me.fraNLinee.Padding = New System.Windows.Forms.Padding(0)
        Me.fraNLinee.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraNLinee.Size = New System.Drawing.Size(173, 55)
        Me.fraNLinee.TabIndex = 67
        Me.fraNLinee.TabStop = False
        Me.fraNLinee.Tag = "1263"
        Me.fraNLinee.Text = "Numero Linee **"
        Me.chkModuloIN.BackColor = System.Drawing.SystemColors.Control
        Me.chkModuloIN.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkModuloIN.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkModuloIN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkModuloIN.Location = New System.Drawing.Point(416, 43)
        Me.chkModuloIN.Name = "chkModuloIN"
        Me.chkModuloIN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkModuloIN.Size = New System.Drawing.Size(112, 20)
        Me.chkModuloIN.TabIndex = 72
        Me.chkModuloIN.Tag = "1135"
        Me.chkModuloIN.Text = "Modulo Wireless **"
        Me.chkModuloIN.UseVisualStyleBackColor = False
        Me.chkModuloIN.Visible = False
        Me.txtModuloIN.AcceptsReturn = True
        Me.txtModuloIN.BackColor = System.Drawing.SystemColors.Window
        Me.txtModuloIN.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtModuloIN.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtModuloIN.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtModuloIN.Location = New System.Drawing.Point(139, 79)
        Me.txtModuloIN.MaxLength = 16
        Me.txtModuloIN.Name = "txtModuloIN"
        Me.txtModuloIN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtModuloIN.Size = New System.Drawing.Size(385, 23)
        Me.txtModuloIN.TabIndex = 66
        Me.lstLineeAssociabili.BackColor = System.Drawing.SystemColors.Window
        Me.lstLineeAssociabili.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstLineeAssociabili.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstLineeAssociabili.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstLineeAssociabili.ItemHeight = 16
        Me.lstLineeAssociabili.Location = New System.Drawing.Point(13, 169)
        Me.lstLineeAssociabili.Name = "lstLineeAssociabili"
        Me.lstLineeAssociabili.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstLineeAssociabili.Size = New System.Drawing.Size(225, 244)
        Me.lstLineeAssociabili.Sorted = True
        Me.lstLineeAssociabili.TabIndex = 180
        Me._DipSwitch_4.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DipSwitch.SetIndex(Me._DipSwitch_4, 4)
        Me._DipSwitch_4.Indirizzo = CType(0, Byte)
        Me._DipSwitch_4.Location = New System.Drawing.Point(83, 19)
        Me._DipSwitch_4.Name = "_DipSwitch_4"
        Me._DipSwitch_4.Size = New System.Drawing.Size(175, 46)
        Me._DipSwitch_4.TabIndex = 234
        Me._picDocument_8.BackColor = System.Drawing.SystemColors.Control
        Me._picDocument_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._picDocument_8.Controls.Add(Me.grpModOut)
        Me._picDocument_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._picDocument_8.Dock = System.Windows.Forms.DockStyle.Fill
        Me._picDocument_8.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picDocument_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picDocument.SetIndex(Me._picDocument_8, CType(8, Short))
        Me._picDocument_8.Location = New System.Drawing.Point(3, 3)
        Me._picDocument_8.Name = "_picDocument_8"
        Me._picDocument_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picDocument_8.Size = New System.Drawing.Size(779, 482)
        Me._picDocument_8.TabIndex = 184
        Me._picDocument_8.TabStop = True
        Me.grpModOut.Controls.Add(Me.grdModuloOUT)
        Me.grpModOut.Controls.Add(Me.addOut)
        Me.grpModOut.Controls.Add(Me._lblModuloOUT_0)
        Me.grpModOut.Controls.Add(Me._cmdAggiorna_8)
        Me.grpModOut.Controls.Add(Me._lblModulOUT_1)
        Me.grpModOut.Controls.Add(Me.txtModuloOUT)
        Me.grpModOut.Controls.Add(Me.fraNUscite)
        Me.grpModOut.Controls.Add(Me._cmdAssociaModuloOUT_2)
        Me.grpModOut.Controls.Add(Me._chkEscluso_8)
        Me.grpModOut.Controls.Add(Me._cmdAssociaModuloOUT_1)
        Me.grpModOut.Controls.Add(Me._cmdModifica_8)
        Me.grpModOut.Controls.Add(Me._cmdAssociaModuloOUT_0)
        Me.grpModOut.Controls.Add(Me._DipSwitch_8)
        Me.grpModOut.Controls.Add(Me.lstUsciteAssociabili)
        Me.grpModOut.Location = New System.Drawing.Point(51, 3)
        Me.grpModOut.Name = "grpModOut"
        Me.grpModOut.Size = New System.Drawing.Size(553, 431)
        Me.grpModOut.TabIndex = 242
        Me.grpModOut.TabStop = False
        Me.grdModuloOUT.AllowUserToAddRows = False
        Me.grdModuloOUT.AllowUserToDeleteRows = False
        Me.grdModuloOUT.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.grdModuloOUT.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.grdModuloOUT.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdModuloOUT.curPos = 0
        Me.grdModuloOUT.curValue = ""
        Me.grdModuloOUT.Location = New System.Drawing.Point(302, 160)
        Me.grdModuloOUT.MultiSelect = False
        Me.grdModuloOUT.Name = "grdModuloOUT"
        Me.grdModuloOUT.ReadOnly = True
        Me.grdModuloOUT.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.grdModuloOUT.Size = New System.Drawing.Size(241, 256)
        Me.grdModuloOUT.TabIndex = 498
        Me.addOut.BackColor = System.Drawing.SystemColors.Control
        Me.addOut.Cursor = System.Windows.Forms.Cursors.Default
        Me.addOut.Enabled = False
        Me.addOut.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.addOut.ForeColor = System.Drawing.SystemColors.ControlText
        Me.addOut.Location = New System.Drawing.Point(255, 253)
        Me.addOut.Name = "addOut"
        Me.addOut.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.addOut.Size = New System.Drawing.Size(41, 24)
        Me.addOut.TabIndex = 495
        Me.addOut.Text = "->"
        Me.addOut.UseVisualStyleBackColor = False
        Me.txtModuloOUT.AcceptsReturn = True
        Me.txtModuloOUT.BackColor = System.Drawing.SystemColors.Window
        Me.txtModuloOUT.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtModuloOUT.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtModuloOUT.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtModuloOUT.Location = New System.Drawing.Point(150, 68)
        Me.txtModuloOUT.MaxLength = 16
        Me.txtModuloOUT.Name = "txtModuloOUT"
        Me.txtModuloOUT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtModuloOUT.Size = New System.Drawing.Size(393, 23)
        Me.txtModuloOUT.TabIndex = 195
        Me.fraNUscite.BackColor = System.Drawing.SystemColors.Control
        Me.fraNUscite.Controls.Add(Me._optNUscite_0)
        Me.fraNUscite.Controls.Add(Me._optNUscite_1)
        Me.fraNUscite.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraNUscite.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraNUscite.Location = New System.Drawing.Point(10, 102)
        Me.fraNUscite.Name = "fraNUscite"
        Me.fraNUscite.Padding = New System.Windows.Forms.Padding(0)
        Me.fraNUscite.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraNUscite.Size = New System.Drawing.Size(140, 52)
        Me.fraNUscite.TabIndex = 192
        Me.fraNUscite.TabStop = False
        Me.fraNUscite.Tag = "1615"
        Me.fraNUscite.Text = "Numero Linee **"
        Me._DipSwitch_8.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DipSwitch.SetIndex(Me._DipSwitch_8, 8)
        Me._DipSwitch_8.Indirizzo = CType(0, Byte)
        Me._DipSwitch_8.Location = New System.Drawing.Point(65, 16)
        Me._DipSwitch_8.Name = "_DipSwitch_8"
        Me._DipSwitch_8.Size = New System.Drawing.Size(175, 46)
        Me._DipSwitch_8.TabIndex = 235
        Me.lstUsciteAssociabili.BackColor = System.Drawing.SystemColors.Window
        Me.lstUsciteAssociabili.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstUsciteAssociabili.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstUsciteAssociabili.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstUsciteAssociabili.ItemHeight = 16
        Me.lstUsciteAssociabili.Location = New System.Drawing.Point(10, 160)
        Me.lstUsciteAssociabili.Name = "lstUsciteAssociabili"
        Me.lstUsciteAssociabili.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstUsciteAssociabili.Size = New System.Drawing.Size(239, 244)
        Me.lstUsciteAssociabili.Sorted = True
        Me.lstUsciteAssociabili.TabIndex = 188
        Me._picDocument_2.BackColor = System.Drawing.SystemColors.Control
        Me._picDocument_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._picDocument_2.Controls.Add(Me.grpPart)
        Me._picDocument_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._picDocument_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me._picDocument_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picDocument_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picDocument.SetIndex(Me._picDocument_2, CType(2, Short))
        Me._picDocument_2.Location = New System.Drawing.Point(3, 3)
        Me._picDocument_2.Name = "_picDocument_2"
        Me._picDocument_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picDocument_2.Size = New System.Drawing.Size(779, 482)
        Me._picDocument_2.TabIndex = 23
        Me._picDocument_2.TabStop = True
        Me._picDocument_2.Visible = False
        Me.grpPart.Controls.Add(Me._txtPartizione_0)
        Me.grpPart.Controls.Add(Me.frmParOpz)
        Me.grpPart.Controls.Add(Me._lblPartizione_0)
        Me.grpPart.Controls.Add(Me._cmdAggiorna_2)
        Me.grpPart.Controls.Add(Me._lblPartizione_1)
        Me.grpPart.Controls.Add(Me._cmdLineeAssociate_1)
        Me.grpPart.Controls.Add(Me._lblPartizione_2)
        Me.grpPart.Controls.Add(Me._cmdLineeAssociate_0)
        Me.grpPart.Controls.Add(Me._lblPartizione_3)
        Me.grpPart.Controls.Add(Me._lstLineeAssociate_1)
        Me.grpPart.Controls.Add(Me._lblLineeAssociate_0)
        Me.grpPart.Controls.Add(Me._lstLineeAssociate_0)
        Me.grpPart.Controls.Add(Me._lblLineeAssociate_1)
        Me.grpPart.Controls.Add(Me.cmbPartTipo)
        Me.grpPart.Controls.Add(Me._txtPartizione_1)
        Me.grpPart.Controls.Add(Me.cmbPartArea)
        Me.grpPart.Controls.Add(Me._cmdModifica_2)
        Me.grpPart.Controls.Add(Me._txtPartizione_2)
        Me.grpPart.Location = New System.Drawing.Point(14, 3)
        Me.grpPart.Name = "grpPart"
        Me.grpPart.Size = New System.Drawing.Size(667, 393)
        Me.grpPart.TabIndex = 633
        Me.grpPart.TabStop = False
        Me._txtPartizione_0.AcceptsReturn = True
        Me._txtPartizione_0.BackColor = System.Drawing.Color.Black
        Me._txtPartizione_0.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._txtPartizione_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPartizione_0.Enabled = False
        Me._txtPartizione_0.Font = New System.Drawing.Font("Arial", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPartizione_0.ForeColor = System.Drawing.Color.White
        Me.txtPartizione.SetIndex(Me._txtPartizione_0, CType(0, Short))
        Me._txtPartizione_0.Location = New System.Drawing.Point(10, 16)
        Me._txtPartizione_0.MaxLength = 0
        Me._txtPartizione_0.Name = "_txtPartizione_0"
        Me._txtPartizione_0.ReadOnly = True
        Me._txtPartizione_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPartizione_0.Size = New System.Drawing.Size(34, 27)
        Me._txtPartizione_0.TabIndex = 47
        Me._txtPartizione_0.Text = "16"
        Me._txtPartizione_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.frmParOpz.BackColor = System.Drawing.SystemColors.Control
        Me.frmParOpz.Controls.Add(Me._chkParOpz_2)
        Me.frmParOpz.Controls.Add(Me._chkParOpz_1)
        Me.frmParOpz.Controls.Add(Me._chkParOpz_0)
        Me.frmParOpz.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmParOpz.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmParOpz.Location = New System.Drawing.Point(457, 149)
        Me.frmParOpz.Name = "frmParOpz"
        Me.frmParOpz.Padding = New System.Windows.Forms.Padding(0)
        Me.frmParOpz.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmParOpz.Size = New System.Drawing.Size(200, 94)
        Me.frmParOpz.TabIndex = 632
        Me.frmParOpz.TabStop = False
        Me.frmParOpz.Tag = "5270"
        Me.frmParOpz.Text = "Opzioni***"
        Me.frmParOpz.Visible = False
        Me.cmbPartTipo.BackColor = System.Drawing.SystemColors.Window
        Me.cmbPartTipo.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbPartTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPartTipo.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPartTipo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbPartTipo.Location = New System.Drawing.Point(212, 101)
        Me.cmbPartTipo.Name = "cmbPartTipo"
        Me.cmbPartTipo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbPartTipo.Size = New System.Drawing.Size(283, 24)
        Me.cmbPartTipo.TabIndex = 52
        Me.cmbPartTipo.Tag = "1136"
        Me.cmbPartTipo.Visible = False
        Me._txtPartizione_1.AcceptsReturn = True
        Me._txtPartizione_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtPartizione_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPartizione_1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPartizione_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPartizione.SetIndex(Me._txtPartizione_1, CType(1, Short))
        Me._txtPartizione_1.Location = New System.Drawing.Point(212, 22)
        Me._txtPartizione_1.MaxLength = 16
        Me._txtPartizione_1.Name = "_txtPartizione_1"
        Me._txtPartizione_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPartizione_1.Size = New System.Drawing.Size(283, 23)
        Me._txtPartizione_1.TabIndex = 48
        Me.cmbPartArea.BackColor = System.Drawing.SystemColors.Window
        Me.cmbPartArea.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbPartArea.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPartArea.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPartArea.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbPartArea.Location = New System.Drawing.Point(212, 74)
        Me.cmbPartArea.Name = "cmbPartArea"
        Me.cmbPartArea.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbPartArea.Size = New System.Drawing.Size(283, 24)
        Me.cmbPartArea.TabIndex = 51
        Me._txtPartizione_2.AcceptsReturn = True
        Me._txtPartizione_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtPartizione_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtPartizione_2.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtPartizione_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPartizione.SetIndex(Me._txtPartizione_2, CType(2, Short))
        Me._txtPartizione_2.Location = New System.Drawing.Point(212, 48)
        Me._txtPartizione_2.MaxLength = 25
        Me._txtPartizione_2.Name = "_txtPartizione_2"
        Me._txtPartizione_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtPartizione_2.Size = New System.Drawing.Size(283, 23)
        Me._txtPartizione_2.TabIndex = 50
        Me._picDocument_3.BackColor = System.Drawing.SystemColors.Control
        Me._picDocument_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._picDocument_3.Controls.Add(Me.grpLin)
        Me._picDocument_3.Controls.Add(Me._cmdAggiorna_3)
        Me._picDocument_3.Controls.Add(Me._cmdModifica_3)
        Me._picDocument_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._picDocument_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me._picDocument_3.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._picDocument_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picDocument.SetIndex(Me._picDocument_3, CType(3, Short))
        Me._picDocument_3.Location = New System.Drawing.Point(3, 3)
        Me._picDocument_3.Name = "_picDocument_3"
        Me._picDocument_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._picDocument_3.Size = New System.Drawing.Size(779, 482)
        Me._picDocument_3.TabIndex = 24
        Me._picDocument_3.TabStop = True
        Me._picDocument_3.Visible = False
        Me.grpLin.Controls.Add(Me._fralinea_0)
        Me.grpLin.Controls.Add(Me.chkLineaInTest)
        Me.grpLin.Controls.Add(Me._chkEscluso_3)
        Me.grpLin.Controls.Add(Me._fralinea_3)
        Me.grpLin.Controls.Add(Me.fraSensibilità)
        Me.grpLin.Controls.Add(Me._fralinea_1)
        Me.grpLin.Controls.Add(Me._fralinea_2)
        Me.grpLin.Controls.Add(Me.fraBilanciamento)
        Me.grpLin.Location = New System.Drawing.Point(3, 3)
        Me.grpLin.Name = "grpLin"
        Me.grpLin.Size = New System.Drawing.Size(579, 500)
        Me.grpLin.TabIndex = 753
    End Sub
#End Region
End Class
