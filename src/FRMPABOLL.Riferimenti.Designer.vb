Partial Public Class FRMPABOLL
    Inherits FRM__CHIL

    Private Sub InitializeComponentPart2()
        '
        'edEt_totacceva
        '
        Me.edEt_totacceva.TabIndex = 135
        '
        'lbEt_totacceva
        '
        Me.lbEt_totacceva.AutoSize = True
        Me.lbEt_totacceva.BackColor = System.Drawing.Color.Transparent
        Me.lbEt_totacceva.Location = New System.Drawing.Point(0, 26)
        Me.lbEt_totacceva.Name = "lbEt_totacceva"
        Me.lbEt_totacceva.NTSDbField = ""
        Me.lbEt_totacceva.Size = New System.Drawing.Size(101, 13)
        Me.lbEt_totacceva.TabIndex = 134
        Me.lbEt_totacceva.Text = "Acconto già saldato"
        Me.lbEt_totacceva.Tooltip = ""
        Me.lbEt_totacceva.UseMnemonic = False
        '
        'lbXx_coddest
        '
        Me.lbXx_coddest.BackColor = System.Drawing.Color.Transparent
        Me.lbXx_coddest.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbXx_coddest.Location = New System.Drawing.Point(204, 8)
        Me.lbXx_coddest.Name = "lbXx_coddest"
        Me.lbXx_coddest.NTSDbField = ""
        Me.lbXx_coddest.Size = New System.Drawing.Size(271, 20)
        Me.lbXx_coddest.TabIndex = 145
        Me.lbXx_coddest.Tooltip = ""
        Me.lbXx_coddest.UseMnemonic = False
        '
        'fmPartita
        '
        Me.fmPartita.AllowDrop = True
        Me.fmPartita.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmPartita.Appearance.Options.UseBackColor = True
        Me.fmPartita.Controls.Add(Me.edEt_alfpar)
        Me.fmPartita.Controls.Add(Me.lbEt_datpar)
        Me.fmPartita.Controls.Add(Me.lbEt_numpar)
        Me.fmPartita.Controls.Add(Me.lbEt_annpar)
        Me.fmPartita.Controls.Add(Me.edEt_datpar)
        Me.fmPartita.Controls.Add(Me.edEt_numpar)
        Me.fmPartita.Controls.Add(Me.edEt_annpar)
        Me.fmPartita.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmPartita.Location = New System.Drawing.Point(5, 292)
        Me.fmPartita.Name = "fmPartita"
        Me.fmPartita.Size = New System.Drawing.Size(200, 135)
        Me.fmPartita.TabIndex = 150
        Me.fmPartita.Text = "Estremi partita/documento ricevuto: "
        '
        'edEt_alfpar
        '
        Me.edEt_alfpar.Cursor = System.Windows.Forms.Cursors.Default
        Me.edEt_alfpar.Location = New System.Drawing.Point(150, 23)
        Me.edEt_alfpar.Name = "edEt_alfpar"
        Me.edEt_alfpar.NTSDbField = ""
        Me.edEt_alfpar.NTSForzaVisZoom = False
        Me.edEt_alfpar.NTSOldValue = ""
        Me.edEt_alfpar.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edEt_alfpar.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edEt_alfpar.Properties.AutoHeight = False
        Me.edEt_alfpar.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edEt_alfpar.Properties.MaxLength = 65536
        Me.edEt_alfpar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEt_alfpar.Size = New System.Drawing.Size(45, 20)
        Me.edEt_alfpar.TabIndex = 141
        '
        'lbEt_datpar
        '
        Me.lbEt_datpar.AutoSize = True
        Me.lbEt_datpar.BackColor = System.Drawing.Color.Transparent
        Me.lbEt_datpar.Location = New System.Drawing.Point(1, 70)
        Me.lbEt_datpar.Name = "lbEt_datpar"
        Me.lbEt_datpar.NTSDbField = ""
        Me.lbEt_datpar.Size = New System.Drawing.Size(30, 13)
        Me.lbEt_datpar.TabIndex = 139
        Me.lbEt_datpar.Text = "Data"
        Me.lbEt_datpar.Tooltip = ""
        Me.lbEt_datpar.UseMnemonic = False
        '
        'lbEt_numpar
        '
        Me.lbEt_numpar.AutoSize = True
        Me.lbEt_numpar.BackColor = System.Drawing.Color.Transparent
        Me.lbEt_numpar.Location = New System.Drawing.Point(1, 48)
        Me.lbEt_numpar.Name = "lbEt_numpar"
        Me.lbEt_numpar.NTSDbField = ""
        Me.lbEt_numpar.Size = New System.Drawing.Size(44, 13)
        Me.lbEt_numpar.TabIndex = 138
        Me.lbEt_numpar.Text = "Numero"
        Me.lbEt_numpar.Tooltip = ""
        Me.lbEt_numpar.UseMnemonic = False
        '
        'lbEt_annpar
        '
        Me.lbEt_annpar.AutoSize = True
        Me.lbEt_annpar.BackColor = System.Drawing.Color.Transparent
        Me.lbEt_annpar.Location = New System.Drawing.Point(1, 25)
        Me.lbEt_annpar.Name = "lbEt_annpar"
        Me.lbEt_annpar.NTSDbField = ""
        Me.lbEt_annpar.Size = New System.Drawing.Size(65, 13)
        Me.lbEt_annpar.TabIndex = 137
        Me.lbEt_annpar.Text = "Anno / serie"
        Me.lbEt_annpar.Tooltip = ""
        Me.lbEt_annpar.UseMnemonic = False
        '
        'edEt_datpar
        '
        Me.edEt_datpar.Cursor = System.Windows.Forms.Cursors.Default
        Me.edEt_datpar.Location = New System.Drawing.Point(108, 67)
        Me.edEt_datpar.Name = "edEt_datpar"
        Me.edEt_datpar.NTSDbField = ""
        Me.edEt_datpar.NTSForzaVisZoom = False
        Me.edEt_datpar.NTSOldValue = ""
        Me.edEt_datpar.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edEt_datpar.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edEt_datpar.Properties.AutoHeight = False
        Me.edEt_datpar.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edEt_datpar.Properties.MaxLength = 65536
        Me.edEt_datpar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEt_datpar.Size = New System.Drawing.Size(88, 20)
        Me.edEt_datpar.TabIndex = 132
        '
        'edEt_numpar
        '
        Me.edEt_numpar.Cursor = System.Windows.Forms.Cursors.Default
        Me.edEt_numpar.Location = New System.Drawing.Point(108, 45)
        Me.edEt_numpar.Name = "edEt_numpar"
        Me.edEt_numpar.NTSDbField = ""
        Me.edEt_numpar.NTSFormat = "0"
        Me.edEt_numpar.NTSForzaVisZoom = False
        Me.edEt_numpar.NTSOldValue = ""
        Me.edEt_numpar.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edEt_numpar.Properties.Appearance.Options.UseBackColor = True
        Me.edEt_numpar.Properties.Appearance.Options.UseTextOptions = True
        Me.edEt_numpar.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edEt_numpar.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edEt_numpar.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edEt_numpar.Properties.AutoHeight = False
        Me.edEt_numpar.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edEt_numpar.Properties.MaxLength = 65536
        Me.edEt_numpar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEt_numpar.Size = New System.Drawing.Size(87, 20)
        Me.edEt_numpar.TabIndex = 59
        '
        'edEt_annpar
        '
        Me.edEt_annpar.Cursor = System.Windows.Forms.Cursors.Default
        Me.edEt_annpar.Location = New System.Drawing.Point(108, 23)
        Me.edEt_annpar.Name = "edEt_annpar"
        Me.edEt_annpar.NTSDbField = ""
        Me.edEt_annpar.NTSFormat = "0"
        Me.edEt_annpar.NTSForzaVisZoom = False
        Me.edEt_annpar.NTSOldValue = ""
        Me.edEt_annpar.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edEt_annpar.Properties.Appearance.Options.UseBackColor = True
        Me.edEt_annpar.Properties.Appearance.Options.UseTextOptions = True
        Me.edEt_annpar.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edEt_annpar.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edEt_annpar.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edEt_annpar.Properties.AutoHeight = False
        Me.edEt_annpar.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edEt_annpar.Properties.MaxLength = 65536
        Me.edEt_annpar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEt_annpar.Size = New System.Drawing.Size(42, 20)
        Me.edEt_annpar.TabIndex = 58
        '
        'edEt_coddest
        '
        Me.edEt_coddest.Cursor = System.Windows.Forms.Cursors.Default
        Me.edEt_coddest.Location = New System.Drawing.Point(111, 8)
        Me.edEt_coddest.Name = "edEt_coddest"
        Me.edEt_coddest.NTSDbField = ""
        Me.edEt_coddest.NTSFormat = "0"
        Me.edEt_coddest.NTSForzaVisZoom = False
        Me.edEt_coddest.NTSOldValue = ""
        Me.edEt_coddest.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edEt_coddest.Properties.Appearance.Options.UseBackColor = True
        Me.edEt_coddest.Properties.Appearance.Options.UseTextOptions = True
        Me.edEt_coddest.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edEt_coddest.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edEt_coddest.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edEt_coddest.Properties.AutoHeight = False
        Me.edEt_coddest.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edEt_coddest.Properties.MaxLength = 65536
        Me.edEt_coddest.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEt_coddest.Size = New System.Drawing.Size(87, 20)
        Me.edEt_coddest.TabIndex = 146
        '
        'fmDoc
        '
        Me.fmDoc.AllowDrop = True
        Me.fmDoc.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmDoc.Appearance.Options.UseBackColor = True
        Me.fmDoc.Controls.Add(Me.edEt_rtprogr)
        Me.fmDoc.Controls.Add(Me.edEt_datregef)
        Me.fmDoc.Controls.Add(Me.lbEt_rtprogr)
        Me.fmDoc.Controls.Add(Me.edEt_numprot)
        Me.fmDoc.Controls.Add(Me.lbEt_numprot)
        Me.fmDoc.Controls.Add(Me.edEt_nregiva)
        Me.fmDoc.Controls.Add(Me.lbEt_nregiva)
        Me.fmDoc.Controls.Add(Me.edEt_numregef)
        Me.fmDoc.Controls.Add(Me.lbEt_numregef)
        Me.fmDoc.Controls.Add(Me.lbEt_datregef)
        Me.fmDoc.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmDoc.Location = New System.Drawing.Point(207, 292)
        Me.fmDoc.Name = "fmDoc"
        Me.fmDoc.Size = New System.Drawing.Size(271, 135)
        Me.fmDoc.TabIndex = 149
        Me.fmDoc.Text = "Documento contabilizzato: "
        '
        'edEt_rtprogr
        '
        Me.edEt_rtprogr.Cursor = System.Windows.Forms.Cursors.Default
        Me.edEt_rtprogr.Enabled = False
        Me.edEt_rtprogr.Location = New System.Drawing.Point(178, 111)
        Me.edEt_rtprogr.Name = "edEt_rtprogr"
        Me.edEt_rtprogr.NTSDbField = ""
        Me.edEt_rtprogr.NTSFormat = "0"
        Me.edEt_rtprogr.NTSForzaVisZoom = False
        Me.edEt_rtprogr.NTSOldValue = ""
        Me.edEt_rtprogr.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edEt_rtprogr.Properties.Appearance.Options.UseBackColor = True
        Me.edEt_rtprogr.Properties.Appearance.Options.UseTextOptions = True
        Me.edEt_rtprogr.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edEt_rtprogr.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edEt_rtprogr.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edEt_rtprogr.Properties.AutoHeight = False
        Me.edEt_rtprogr.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edEt_rtprogr.Properties.MaxLength = 65536
        Me.edEt_rtprogr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEt_rtprogr.Size = New System.Drawing.Size(88, 20)
        Me.edEt_rtprogr.TabIndex = 78
        '
        'edEt_datregef
        '
        Me.edEt_datregef.Cursor = System.Windows.Forms.Cursors.Default
        Me.edEt_datregef.Enabled = False
        Me.edEt_datregef.Location = New System.Drawing.Point(178, 22)
        Me.edEt_datregef.Name = "edEt_datregef"
        Me.edEt_datregef.NTSDbField = ""
        Me.edEt_datregef.NTSForzaVisZoom = False
        Me.edEt_datregef.NTSOldValue = ""
        Me.edEt_datregef.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edEt_datregef.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edEt_datregef.Properties.AutoHeight = False
        Me.edEt_datregef.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edEt_datregef.Properties.MaxLength = 65536
        Me.edEt_datregef.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEt_datregef.Size = New System.Drawing.Size(89, 20)
        Me.edEt_datregef.TabIndex = 151
        '
        'lbEt_rtprogr
        '
        Me.lbEt_rtprogr.AutoSize = True
        Me.lbEt_rtprogr.BackColor = System.Drawing.Color.Transparent
        Me.lbEt_rtprogr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbEt_rtprogr.Location = New System.Drawing.Point(2, 114)
        Me.lbEt_rtprogr.Name = "lbEt_rtprogr"
        Me.lbEt_rtprogr.NTSDbField = ""
        Me.lbEt_rtprogr.Size = New System.Drawing.Size(171, 13)
        Me.lbEt_rtprogr.TabIndex = 77
        Me.lbEt_rtprogr.Text = "Codice identificativo del compenso"
        Me.lbEt_rtprogr.Tooltip = ""
        Me.lbEt_rtprogr.UseMnemonic = False
        '
        'edEt_numprot
        '
        Me.edEt_numprot.Cursor = System.Windows.Forms.Cursors.Default
        Me.edEt_numprot.Enabled = False
        Me.edEt_numprot.Location = New System.Drawing.Point(178, 89)
        Me.edEt_numprot.Name = "edEt_numprot"
        Me.edEt_numprot.NTSDbField = ""
        Me.edEt_numprot.NTSFormat = "0"
        Me.edEt_numprot.NTSForzaVisZoom = False
        Me.edEt_numprot.NTSOldValue = ""
        Me.edEt_numprot.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edEt_numprot.Properties.Appearance.Options.UseBackColor = True
        Me.edEt_numprot.Properties.Appearance.Options.UseTextOptions = True
        Me.edEt_numprot.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edEt_numprot.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edEt_numprot.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edEt_numprot.Properties.AutoHeight = False
        Me.edEt_numprot.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edEt_numprot.Properties.MaxLength = 65536
        Me.edEt_numprot.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEt_numprot.Size = New System.Drawing.Size(88, 20)
        Me.edEt_numprot.TabIndex = 76
        '
        'lbEt_numprot
        '
        Me.lbEt_numprot.AutoSize = True
        Me.lbEt_numprot.BackColor = System.Drawing.Color.Transparent
        Me.lbEt_numprot.Location = New System.Drawing.Point(3, 92)
        Me.lbEt_numprot.Name = "lbEt_numprot"
        Me.lbEt_numprot.NTSDbField = ""
        Me.lbEt_numprot.Size = New System.Drawing.Size(94, 13)
        Me.lbEt_numprot.TabIndex = 75
        Me.lbEt_numprot.Text = "Numero protocollo"
        Me.lbEt_numprot.Tooltip = ""
        Me.lbEt_numprot.UseMnemonic = False
        '
        'edEt_nregiva
        '
        Me.edEt_nregiva.Cursor = System.Windows.Forms.Cursors.Default
        Me.edEt_nregiva.Enabled = False
        Me.edEt_nregiva.Location = New System.Drawing.Point(178, 67)
        Me.edEt_nregiva.Name = "edEt_nregiva"
        Me.edEt_nregiva.NTSDbField = ""
        Me.edEt_nregiva.NTSFormat = "0"
        Me.edEt_nregiva.NTSForzaVisZoom = False
        Me.edEt_nregiva.NTSOldValue = ""
        Me.edEt_nregiva.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edEt_nregiva.Properties.Appearance.Options.UseBackColor = True
        Me.edEt_nregiva.Properties.Appearance.Options.UseTextOptions = True
        Me.edEt_nregiva.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edEt_nregiva.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edEt_nregiva.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edEt_nregiva.Properties.AutoHeight = False
        Me.edEt_nregiva.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edEt_nregiva.Properties.MaxLength = 65536
        Me.edEt_nregiva.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEt_nregiva.Size = New System.Drawing.Size(88, 20)
        Me.edEt_nregiva.TabIndex = 74
        '
        'lbEt_nregiva
        '
        Me.lbEt_nregiva.AutoSize = True
        Me.lbEt_nregiva.BackColor = System.Drawing.Color.Transparent
        Me.lbEt_nregiva.Location = New System.Drawing.Point(2, 70)
        Me.lbEt_nregiva.Name = "lbEt_nregiva"
        Me.lbEt_nregiva.NTSDbField = ""
        Me.lbEt_nregiva.Size = New System.Drawing.Size(128, 13)
        Me.lbEt_nregiva.TabIndex = 73
        Me.lbEt_nregiva.Text = "Numero registrazione Iva"
        Me.lbEt_nregiva.Tooltip = ""
        Me.lbEt_nregiva.UseMnemonic = False
        '
        'edEt_numregef
        '
        Me.edEt_numregef.Cursor = System.Windows.Forms.Cursors.Default
        Me.edEt_numregef.Enabled = False
        Me.edEt_numregef.Location = New System.Drawing.Point(178, 45)
        Me.edEt_numregef.Name = "edEt_numregef"
        Me.edEt_numregef.NTSDbField = ""
        Me.edEt_numregef.NTSFormat = "0"
        Me.edEt_numregef.NTSForzaVisZoom = False
        Me.edEt_numregef.NTSOldValue = ""
        Me.edEt_numregef.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edEt_numregef.Properties.Appearance.Options.UseBackColor = True
        Me.edEt_numregef.Properties.Appearance.Options.UseTextOptions = True
        Me.edEt_numregef.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edEt_numregef.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edEt_numregef.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edEt_numregef.Properties.AutoHeight = False
        Me.edEt_numregef.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edEt_numregef.Properties.MaxLength = 65536
        Me.edEt_numregef.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEt_numregef.Size = New System.Drawing.Size(88, 20)
        Me.edEt_numregef.TabIndex = 72
        '
        'lbEt_numregef
        '
        Me.lbEt_numregef.AutoSize = True
        Me.lbEt_numregef.BackColor = System.Drawing.Color.Transparent
        Me.lbEt_numregef.Location = New System.Drawing.Point(2, 48)
        Me.lbEt_numregef.Name = "lbEt_numregef"
        Me.lbEt_numregef.NTSDbField = ""
        Me.lbEt_numregef.Size = New System.Drawing.Size(109, 13)
        Me.lbEt_numregef.TabIndex = 71
        Me.lbEt_numregef.Text = "Numero registrazione"
        Me.lbEt_numregef.Tooltip = ""
        Me.lbEt_numregef.UseMnemonic = False
        '
        'lbEt_datregef
        '
        Me.lbEt_datregef.AutoSize = True
        Me.lbEt_datregef.BackColor = System.Drawing.Color.Transparent
        Me.lbEt_datregef.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbEt_datregef.Location = New System.Drawing.Point(2, 25)
        Me.lbEt_datregef.Name = "lbEt_datregef"
        Me.lbEt_datregef.NTSDbField = ""
        Me.lbEt_datregef.Size = New System.Drawing.Size(92, 13)
        Me.lbEt_datregef.TabIndex = 70
        Me.lbEt_datregef.Text = "Data registrazione"
        Me.lbEt_datregef.Tooltip = ""
        Me.lbEt_datregef.UseMnemonic = False
        '
        'lbXx_dittcli
        '
        Me.lbXx_dittcli.BackColor = System.Drawing.Color.Transparent
        Me.lbXx_dittcli.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbXx_dittcli.Location = New System.Drawing.Point(204, 34)
        Me.lbXx_dittcli.Name = "lbXx_dittcli"
        Me.lbXx_dittcli.NTSDbField = ""
        Me.lbXx_dittcli.Size = New System.Drawing.Size(271, 20)
        Me.lbXx_dittcli.TabIndex = 90
        Me.lbXx_dittcli.Tooltip = ""
        Me.lbXx_dittcli.UseMnemonic = False
        '
        'fmFattura
        '
        Me.fmFattura.AllowDrop = True
        Me.fmFattura.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmFattura.Appearance.Options.UseBackColor = True
        Me.fmFattura.Controls.Add(Me.lbXx_annftnotula)
        Me.fmFattura.Controls.Add(Me.edXx_alfftnotula)
        Me.fmFattura.Controls.Add(Me.lbXx_numftnotula)
        Me.fmFattura.Controls.Add(Me.edXx_numftnotula)
        Me.fmFattura.Controls.Add(Me.edXx_annftnotula)
        Me.fmFattura.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmFattura.Location = New System.Drawing.Point(6, 216)
        Me.fmFattura.Name = "fmFattura"
        Me.fmFattura.Size = New System.Drawing.Size(200, 73)
        Me.fmFattura.TabIndex = 148
        Me.fmFattura.Text = "Estremi fattura collegata (per notule): "
        '
        'lbXx_annftnotula
        '
        Me.lbXx_annftnotula.AutoSize = True
        Me.lbXx_annftnotula.BackColor = System.Drawing.Color.Transparent
        Me.lbXx_annftnotula.Location = New System.Drawing.Point(2, 26)
        Me.lbXx_annftnotula.Name = "lbXx_annftnotula"
        Me.lbXx_annftnotula.NTSDbField = ""
        Me.lbXx_annftnotula.Size = New System.Drawing.Size(65, 13)
        Me.lbXx_annftnotula.TabIndex = 147
        Me.lbXx_annftnotula.Text = "Anno / serie"
        Me.lbXx_annftnotula.Tooltip = ""
        Me.lbXx_annftnotula.UseMnemonic = False
        '
        'edXx_alfftnotula
        '
        Me.edXx_alfftnotula.Cursor = System.Windows.Forms.Cursors.Default
        Me.edXx_alfftnotula.Location = New System.Drawing.Point(150, 23)
        Me.edXx_alfftnotula.Name = "edXx_alfftnotula"
        Me.edXx_alfftnotula.NTSDbField = ""
        Me.edXx_alfftnotula.NTSForzaVisZoom = False
        Me.edXx_alfftnotula.NTSOldValue = ""
        Me.edXx_alfftnotula.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edXx_alfftnotula.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edXx_alfftnotula.Properties.AutoHeight = False
        Me.edXx_alfftnotula.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edXx_alfftnotula.Properties.MaxLength = 65536
        Me.edXx_alfftnotula.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edXx_alfftnotula.Size = New System.Drawing.Size(45, 20)
        Me.edXx_alfftnotula.TabIndex = 146
        '
        'lbXx_numftnotula
        '
        Me.lbXx_numftnotula.AutoSize = True
        Me.lbXx_numftnotula.BackColor = System.Drawing.Color.Transparent
        Me.lbXx_numftnotula.Location = New System.Drawing.Point(2, 48)
        Me.lbXx_numftnotula.Name = "lbXx_numftnotula"
        Me.lbXx_numftnotula.NTSDbField = ""
        Me.lbXx_numftnotula.Size = New System.Drawing.Size(44, 13)
        Me.lbXx_numftnotula.TabIndex = 144
        Me.lbXx_numftnotula.Text = "Numero"
        Me.lbXx_numftnotula.Tooltip = ""
        Me.lbXx_numftnotula.UseMnemonic = False
        '
        'edXx_numftnotula
        '
        Me.edXx_numftnotula.Cursor = System.Windows.Forms.Cursors.Default
        Me.edXx_numftnotula.Location = New System.Drawing.Point(107, 45)
        Me.edXx_numftnotula.Name = "edXx_numftnotula"
        Me.edXx_numftnotula.NTSDbField = ""
        Me.edXx_numftnotula.NTSFormat = "0"
        Me.edXx_numftnotula.NTSForzaVisZoom = False
        Me.edXx_numftnotula.NTSOldValue = ""
        Me.edXx_numftnotula.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edXx_numftnotula.Properties.Appearance.Options.UseBackColor = True
        Me.edXx_numftnotula.Properties.Appearance.Options.UseTextOptions = True
        Me.edXx_numftnotula.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edXx_numftnotula.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edXx_numftnotula.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edXx_numftnotula.Properties.AutoHeight = False
        Me.edXx_numftnotula.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edXx_numftnotula.Properties.MaxLength = 65536
        Me.edXx_numftnotula.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edXx_numftnotula.Size = New System.Drawing.Size(88, 20)
        Me.edXx_numftnotula.TabIndex = 143
        '
        'edXx_annftnotula
        '
        Me.edXx_annftnotula.Cursor = System.Windows.Forms.Cursors.Default
        Me.edXx_annftnotula.EditValue = ""
        Me.edXx_annftnotula.Location = New System.Drawing.Point(107, 23)
        Me.edXx_annftnotula.Name = "edXx_annftnotula"
        Me.edXx_annftnotula.NTSDbField = ""
        Me.edXx_annftnotula.NTSFormat = "0"
        Me.edXx_annftnotula.NTSForzaVisZoom = False
        Me.edXx_annftnotula.NTSOldValue = ""
        Me.edXx_annftnotula.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edXx_annftnotula.Properties.Appearance.Options.UseBackColor = True
        Me.edXx_annftnotula.Properties.Appearance.Options.UseTextOptions = True
        Me.edXx_annftnotula.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edXx_annftnotula.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edXx_annftnotula.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edXx_annftnotula.Properties.AutoHeight = False
        Me.edXx_annftnotula.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edXx_annftnotula.Properties.MaxLength = 65536
        Me.edXx_annftnotula.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edXx_annftnotula.Size = New System.Drawing.Size(42, 20)
        Me.edXx_annftnotula.TabIndex = 142
        '
        'fmNotula
        '
        Me.fmNotula.AllowDrop = True
        Me.fmNotula.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmNotula.Appearance.Options.UseBackColor = True
        Me.fmNotula.Controls.Add(Me.edEt_alffat)
        Me.fmNotula.Controls.Add(Me.lbEt_datfat)
        Me.fmNotula.Controls.Add(Me.lbEt_numfat)
        Me.fmNotula.Controls.Add(Me.lbEt_annfat)
        Me.fmNotula.Controls.Add(Me.edEt_datfat)
        Me.fmNotula.Controls.Add(Me.edEt_numfat)
        Me.fmNotula.Controls.Add(Me.edEt_annfat)
        Me.fmNotula.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmNotula.Location = New System.Drawing.Point(6, 117)
        Me.fmNotula.Name = "fmNotula"
        Me.fmNotula.Size = New System.Drawing.Size(200, 93)
        Me.fmNotula.TabIndex = 147
        Me.fmNotula.Text = "Estremi notula/fattura collegata: "
        '
        'edEt_alffat
        '
        Me.edEt_alffat.Cursor = System.Windows.Forms.Cursors.Default
        Me.edEt_alffat.Location = New System.Drawing.Point(151, 23)
        Me.edEt_alffat.Name = "edEt_alffat"
        Me.edEt_alffat.NTSDbField = ""
        Me.edEt_alffat.NTSForzaVisZoom = False
        Me.edEt_alffat.NTSOldValue = ""
        Me.edEt_alffat.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edEt_alffat.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edEt_alffat.Properties.AutoHeight = False
        Me.edEt_alffat.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edEt_alffat.Properties.MaxLength = 65536
        Me.edEt_alffat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEt_alffat.Size = New System.Drawing.Size(45, 20)
        Me.edEt_alffat.TabIndex = 141
        '
        'lbEt_datfat
        '
        Me.lbEt_datfat.AutoSize = True
        Me.lbEt_datfat.BackColor = System.Drawing.Color.Transparent
        Me.lbEt_datfat.Location = New System.Drawing.Point(1, 71)
        Me.lbEt_datfat.Name = "lbEt_datfat"
        Me.lbEt_datfat.NTSDbField = ""
        Me.lbEt_datfat.Size = New System.Drawing.Size(30, 13)
        Me.lbEt_datfat.TabIndex = 139
        Me.lbEt_datfat.Text = "Data"
        Me.lbEt_datfat.Tooltip = ""
        Me.lbEt_datfat.UseMnemonic = False
        '
        'lbEt_numfat
        '
        Me.lbEt_numfat.AutoSize = True
        Me.lbEt_numfat.BackColor = System.Drawing.Color.Transparent
        Me.lbEt_numfat.Location = New System.Drawing.Point(1, 48)
        Me.lbEt_numfat.Name = "lbEt_numfat"
        Me.lbEt_numfat.NTSDbField = ""
        Me.lbEt_numfat.Size = New System.Drawing.Size(44, 13)
        Me.lbEt_numfat.TabIndex = 138
        Me.lbEt_numfat.Text = "Numero"
        Me.lbEt_numfat.Tooltip = ""
        Me.lbEt_numfat.UseMnemonic = False
        '
        'lbEt_annfat
        '
        Me.lbEt_annfat.AutoSize = True
        Me.lbEt_annfat.BackColor = System.Drawing.Color.Transparent
        Me.lbEt_annfat.Location = New System.Drawing.Point(1, 26)
        Me.lbEt_annfat.Name = "lbEt_annfat"
        Me.lbEt_annfat.NTSDbField = ""
        Me.lbEt_annfat.Size = New System.Drawing.Size(65, 13)
        Me.lbEt_annfat.TabIndex = 137
        Me.lbEt_annfat.Text = "Anno / serie"
        Me.lbEt_annfat.Tooltip = ""
        Me.lbEt_annfat.UseMnemonic = False
        '
        'edEt_datfat
        '
        Me.edEt_datfat.Cursor = System.Windows.Forms.Cursors.Default
        Me.edEt_datfat.Location = New System.Drawing.Point(108, 68)
        Me.edEt_datfat.Name = "edEt_datfat"
        Me.edEt_datfat.NTSDbField = ""
        Me.edEt_datfat.NTSForzaVisZoom = False
        Me.edEt_datfat.NTSOldValue = ""
        Me.edEt_datfat.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edEt_datfat.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edEt_datfat.Properties.AutoHeight = False
        Me.edEt_datfat.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edEt_datfat.Properties.MaxLength = 65536
        Me.edEt_datfat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEt_datfat.Size = New System.Drawing.Size(88, 20)
        Me.edEt_datfat.TabIndex = 132
        '
        'edEt_numfat
        '
        Me.edEt_numfat.Cursor = System.Windows.Forms.Cursors.Default
        Me.edEt_numfat.Location = New System.Drawing.Point(108, 45)
        Me.edEt_numfat.Name = "edEt_numfat"
        Me.edEt_numfat.NTSDbField = ""
        Me.edEt_numfat.NTSFormat = "0"
        Me.edEt_numfat.NTSForzaVisZoom = False
        Me.edEt_numfat.NTSOldValue = ""
        Me.edEt_numfat.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edEt_numfat.Properties.Appearance.Options.UseBackColor = True
        Me.edEt_numfat.Properties.Appearance.Options.UseTextOptions = True
        Me.edEt_numfat.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edEt_numfat.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edEt_numfat.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edEt_numfat.Properties.AutoHeight = False
        Me.edEt_numfat.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edEt_numfat.Properties.MaxLength = 65536
        Me.edEt_numfat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEt_numfat.Size = New System.Drawing.Size(88, 20)
        Me.edEt_numfat.TabIndex = 59
        '
        'edEt_annfat
        '
        Me.edEt_annfat.Cursor = System.Windows.Forms.Cursors.Default
        Me.edEt_annfat.Location = New System.Drawing.Point(108, 23)
        Me.edEt_annfat.Name = "edEt_annfat"
        Me.edEt_annfat.NTSDbField = ""
        Me.edEt_annfat.NTSFormat = "0"
        Me.edEt_annfat.NTSForzaVisZoom = False
        Me.edEt_annfat.NTSOldValue = ""
        Me.edEt_annfat.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edEt_annfat.Properties.Appearance.Options.UseBackColor = True
    End Sub

End Class
