Partial Public Class FRMPABOLL
    Inherits FRM__CHIL

#Region " Windows Form Designer generated code "

    'Non modificare il metodo seguente.
    ''' <summary>
    ''' Metodo necessario per il supporto della finestra - Non modificare
    ''' il contenuto del metodo utilizzando l'editor del codice sorgente.
    ''' </summary> 
    Private Sub InitializeComponentPart6()
        '
        'lbEt_codese
        '
        Me.lbEt_codese.TabIndex = 98
        Me.lbEt_codese.Text = "Esenzione Iva"
        Me.lbEt_codese.Tooltip = ""
        Me.lbEt_codese.UseMnemonic = False
        '
        'lbXx_codese
        '
        Me.lbXx_codese.BackColor = System.Drawing.Color.Transparent
        Me.lbXx_codese.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbXx_codese.Location = New System.Drawing.Point(239, 55)
        Me.lbXx_codese.Name = "lbXx_codese"
        Me.lbXx_codese.NTSDbField = ""
        Me.lbXx_codese.Size = New System.Drawing.Size(234, 20)
        Me.lbXx_codese.TabIndex = 99
        Me.lbXx_codese.Tooltip = ""
        Me.lbXx_codese.UseMnemonic = False
        '
        'edEt_codese
        '
        Me.edEt_codese.Cursor = System.Windows.Forms.Cursors.Default
        Me.edEt_codese.Location = New System.Drawing.Point(138, 55)
        Me.edEt_codese.Name = "edEt_codese"
        Me.edEt_codese.NTSDbField = ""
        Me.edEt_codese.NTSFormat = "0"
        Me.edEt_codese.NTSForzaVisZoom = False
        Me.edEt_codese.NTSOldValue = ""
        Me.edEt_codese.Properties.Appearance.Options.UseTextOptions = True
        Me.edEt_codese.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edEt_codese.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edEt_codese.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edEt_codese.Properties.AutoHeight = False
        Me.edEt_codese.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edEt_codese.Properties.MaxLength = 65536
        Me.edEt_codese.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEt_codese.Size = New System.Drawing.Size(95, 20)
        Me.edEt_codese.TabIndex = 100
        '
        'lbEt_annoc
        '
        Me.lbEt_annoc.AutoSize = True
        Me.lbEt_annoc.BackColor = System.Drawing.Color.Transparent
        Me.lbEt_annoc.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.lbEt_annoc.Location = New System.Drawing.Point(5, 82)
        Me.lbEt_annoc.Name = "lbEt_annoc"
        Me.lbEt_annoc.NTSDbField = ""
        Me.lbEt_annoc.Size = New System.Drawing.Size(124, 13)
        Me.lbEt_annoc.TabIndex = 101
        Me.lbEt_annoc.Text = "Anno compet. certificaz."
        Me.lbEt_annoc.Tooltip = ""
        Me.lbEt_annoc.UseMnemonic = False
        '
        'edEt_annoc
        '
        Me.edEt_annoc.Cursor = System.Windows.Forms.Cursors.Default
        Me.edEt_annoc.Location = New System.Drawing.Point(138, 81)
        Me.edEt_annoc.Name = "edEt_annoc"
        Me.edEt_annoc.NTSDbField = ""
        Me.edEt_annoc.NTSFormat = "0"
        Me.edEt_annoc.NTSForzaVisZoom = False
        Me.edEt_annoc.NTSOldValue = ""
        Me.edEt_annoc.Properties.Appearance.Options.UseTextOptions = True
        Me.edEt_annoc.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edEt_annoc.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edEt_annoc.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edEt_annoc.Properties.AutoHeight = False
        Me.edEt_annoc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edEt_annoc.Properties.MaxLength = 65536
        Me.edEt_annoc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEt_annoc.Size = New System.Drawing.Size(95, 20)
        Me.edEt_annoc.TabIndex = 103
        '
        'lbEt_codcaus
        '
        Me.lbEt_codcaus.AutoSize = True
        Me.lbEt_codcaus.BackColor = System.Drawing.Color.Transparent
        Me.lbEt_codcaus.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.lbEt_codcaus.Location = New System.Drawing.Point(5, 108)
        Me.lbEt_codcaus.Name = "lbEt_codcaus"
        Me.lbEt_codcaus.NTSDbField = ""
        Me.lbEt_codcaus.Size = New System.Drawing.Size(95, 13)
        Me.lbEt_codcaus.TabIndex = 104
        Me.lbEt_codcaus.Text = "Causale ricorrente"
        Me.lbEt_codcaus.Tooltip = ""
        Me.lbEt_codcaus.UseMnemonic = False
        '
        'lbXx_codcaus
        '
        Me.lbXx_codcaus.BackColor = System.Drawing.Color.Transparent
        Me.lbXx_codcaus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbXx_codcaus.Location = New System.Drawing.Point(239, 107)
        Me.lbXx_codcaus.Name = "lbXx_codcaus"
        Me.lbXx_codcaus.NTSDbField = ""
        Me.lbXx_codcaus.Size = New System.Drawing.Size(234, 20)
        Me.lbXx_codcaus.TabIndex = 105
        Me.lbXx_codcaus.Tooltip = ""
        Me.lbXx_codcaus.UseMnemonic = False
        '
        'edEt_codcaus
        '
        Me.edEt_codcaus.Cursor = System.Windows.Forms.Cursors.Default
        Me.edEt_codcaus.Location = New System.Drawing.Point(138, 107)
        Me.edEt_codcaus.Name = "edEt_codcaus"
        Me.edEt_codcaus.NTSDbField = ""
        Me.edEt_codcaus.NTSFormat = "0"
        Me.edEt_codcaus.NTSForzaVisZoom = False
        Me.edEt_codcaus.NTSOldValue = ""
        Me.edEt_codcaus.Properties.Appearance.Options.UseTextOptions = True
        Me.edEt_codcaus.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edEt_codcaus.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edEt_codcaus.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edEt_codcaus.Properties.AutoHeight = False
        Me.edEt_codcaus.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edEt_codcaus.Properties.MaxLength = 65536
        Me.edEt_codcaus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEt_codcaus.Size = New System.Drawing.Size(95, 20)
        Me.edEt_codcaus.TabIndex = 106
        '
        'lbEt_codrtac
        '
        Me.lbEt_codrtac.AutoSize = True
        Me.lbEt_codrtac.BackColor = System.Drawing.Color.Transparent
        Me.lbEt_codrtac.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.lbEt_codrtac.Location = New System.Drawing.Point(5, 134)
        Me.lbEt_codrtac.Name = "lbEt_codrtac"
        Me.lbEt_codrtac.NTSDbField = ""
        Me.lbEt_codrtac.Size = New System.Drawing.Size(120, 13)
        Me.lbEt_codrtac.TabIndex = 107
        Me.lbEt_codrtac.Text = "Tipo ass. riten. acconto"
        Me.lbEt_codrtac.Tooltip = ""
        Me.lbEt_codrtac.UseMnemonic = False
        '
        'lbXx_codrtac
        '
        Me.lbXx_codrtac.BackColor = System.Drawing.Color.Transparent
        Me.lbXx_codrtac.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbXx_codrtac.Location = New System.Drawing.Point(239, 133)
        Me.lbXx_codrtac.Name = "lbXx_codrtac"
        Me.lbXx_codrtac.NTSDbField = ""
        Me.lbXx_codrtac.Size = New System.Drawing.Size(234, 20)
        Me.lbXx_codrtac.TabIndex = 108
        Me.lbXx_codrtac.Tooltip = ""
        Me.lbXx_codrtac.UseMnemonic = False
        '
        'edEt_codrtac
        '
        Me.edEt_codrtac.Cursor = System.Windows.Forms.Cursors.Default
        Me.edEt_codrtac.Location = New System.Drawing.Point(138, 133)
        Me.edEt_codrtac.Name = "edEt_codrtac"
        Me.edEt_codrtac.NTSDbField = ""
        Me.edEt_codrtac.NTSFormat = "0"
        Me.edEt_codrtac.NTSForzaVisZoom = False
        Me.edEt_codrtac.NTSOldValue = ""
        Me.edEt_codrtac.Properties.Appearance.Options.UseTextOptions = True
        Me.edEt_codrtac.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edEt_codrtac.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edEt_codrtac.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edEt_codrtac.Properties.AutoHeight = False
        Me.edEt_codrtac.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edEt_codrtac.Properties.MaxLength = 65536
        Me.edEt_codrtac.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEt_codrtac.Size = New System.Drawing.Size(95, 20)
        Me.edEt_codrtac.TabIndex = 109
        '
        'fmAnalitica
        '
        Me.fmAnalitica.AllowDrop = True
        Me.fmAnalitica.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmAnalitica.Appearance.Options.UseBackColor = True
        Me.fmAnalitica.Controls.Add(Me.edEt_subcommeca)
        Me.fmAnalitica.Controls.Add(Me.edEt_codcfam)
        Me.fmAnalitica.Controls.Add(Me.lbXx_codcena)
        Me.fmAnalitica.Controls.Add(Me.lbXx_commeca)
        Me.fmAnalitica.Controls.Add(Me.lbXx_codcfam)
        Me.fmAnalitica.Controls.Add(Me.lbEt_codcena)
        Me.fmAnalitica.Controls.Add(Me.edEt_codcena)
        Me.fmAnalitica.Controls.Add(Me.lbEt_commeca)
        Me.fmAnalitica.Controls.Add(Me.edEt_commeca)
        Me.fmAnalitica.Controls.Add(Me.lbEt_codcfam)
        Me.fmAnalitica.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmAnalitica.Location = New System.Drawing.Point(239, 184)
        Me.fmAnalitica.Name = "fmAnalitica"
        Me.fmAnalitica.Size = New System.Drawing.Size(493, 141)
        Me.fmAnalitica.TabIndex = 114
        Me.fmAnalitica.Text = "Contabilità Analitica: "
        '
        'edEt_subcommeca
        '
        Me.edEt_subcommeca.Cursor = System.Windows.Forms.Cursors.Default
        Me.edEt_subcommeca.Location = New System.Drawing.Point(203, 45)
        Me.edEt_subcommeca.Name = "edEt_subcommeca"
        Me.edEt_subcommeca.NTSDbField = ""
        Me.edEt_subcommeca.NTSForzaVisZoom = False
        Me.edEt_subcommeca.NTSOldValue = ""
        Me.edEt_subcommeca.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edEt_subcommeca.Properties.Appearance.Options.UseBackColor = True
        Me.edEt_subcommeca.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edEt_subcommeca.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edEt_subcommeca.Properties.AutoHeight = False
        Me.edEt_subcommeca.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edEt_subcommeca.Properties.MaxLength = 65536
        Me.edEt_subcommeca.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEt_subcommeca.Size = New System.Drawing.Size(36, 20)
        Me.edEt_subcommeca.TabIndex = 131
        '
        'edEt_codcfam
        '
        Me.edEt_codcfam.Cursor = System.Windows.Forms.Cursors.Default
        Me.edEt_codcfam.Location = New System.Drawing.Point(104, 23)
        Me.edEt_codcfam.Name = "edEt_codcfam"
        Me.edEt_codcfam.NTSDbField = ""
        Me.edEt_codcfam.NTSForzaVisZoom = False
        Me.edEt_codcfam.NTSOldValue = ""
        Me.edEt_codcfam.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edEt_codcfam.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edEt_codcfam.Properties.AutoHeight = False
        Me.edEt_codcfam.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edEt_codcfam.Properties.MaxLength = 65536
        Me.edEt_codcfam.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEt_codcfam.Size = New System.Drawing.Size(135, 20)
        Me.edEt_codcfam.TabIndex = 130
        '
        'lbXx_codcena
        '
        Me.lbXx_codcena.BackColor = System.Drawing.Color.Transparent
        Me.lbXx_codcena.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbXx_codcena.Location = New System.Drawing.Point(243, 69)
        Me.lbXx_codcena.Name = "lbXx_codcena"
        Me.lbXx_codcena.NTSDbField = ""
        Me.lbXx_codcena.Size = New System.Drawing.Size(246, 20)
        Me.lbXx_codcena.TabIndex = 129
        Me.lbXx_codcena.Tooltip = ""
        Me.lbXx_codcena.UseMnemonic = False
        '
        'lbXx_commeca
        '
        Me.lbXx_commeca.BackColor = System.Drawing.Color.Transparent
        Me.lbXx_commeca.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbXx_commeca.Location = New System.Drawing.Point(243, 45)
        Me.lbXx_commeca.Name = "lbXx_commeca"
        Me.lbXx_commeca.NTSDbField = ""
        Me.lbXx_commeca.Size = New System.Drawing.Size(246, 20)
        Me.lbXx_commeca.TabIndex = 127
        Me.lbXx_commeca.Tooltip = ""
        Me.lbXx_commeca.UseMnemonic = False
        '
        'lbXx_codcfam
        '
        Me.lbXx_codcfam.BackColor = System.Drawing.Color.Transparent
        Me.lbXx_codcfam.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbXx_codcfam.Location = New System.Drawing.Point(243, 23)
        Me.lbXx_codcfam.Name = "lbXx_codcfam"
        Me.lbXx_codcfam.NTSDbField = ""
        Me.lbXx_codcfam.Size = New System.Drawing.Size(246, 20)
        Me.lbXx_codcfam.TabIndex = 126
        Me.lbXx_codcfam.Tooltip = ""
        Me.lbXx_codcfam.UseMnemonic = False
        '
        'lbEt_codcena
        '
        Me.lbEt_codcena.AutoSize = True
        Me.lbEt_codcena.BackColor = System.Drawing.Color.Transparent
        Me.lbEt_codcena.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.lbEt_codcena.Location = New System.Drawing.Point(3, 72)
        Me.lbEt_codcena.Name = "lbEt_codcena"
        Me.lbEt_codcena.NTSDbField = ""
        Me.lbEt_codcena.Size = New System.Drawing.Size(40, 13)
        Me.lbEt_codcena.TabIndex = 125
        Me.lbEt_codcena.Text = "Centro"
        Me.lbEt_codcena.Tooltip = ""
        Me.lbEt_codcena.UseMnemonic = False
        '
        'edEt_codcena
        '
        Me.edEt_codcena.Cursor = System.Windows.Forms.Cursors.Default
        Me.edEt_codcena.Location = New System.Drawing.Point(104, 69)
        Me.edEt_codcena.Name = "edEt_codcena"
        Me.edEt_codcena.NTSDbField = ""
        Me.edEt_codcena.NTSFormat = "0"
        Me.edEt_codcena.NTSForzaVisZoom = False
        Me.edEt_codcena.NTSOldValue = ""
        Me.edEt_codcena.Properties.Appearance.Options.UseTextOptions = True
        Me.edEt_codcena.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edEt_codcena.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edEt_codcena.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edEt_codcena.Properties.AutoHeight = False
        Me.edEt_codcena.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edEt_codcena.Properties.MaxLength = 65536
        Me.edEt_codcena.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEt_codcena.Size = New System.Drawing.Size(135, 20)
        Me.edEt_codcena.TabIndex = 124
        '
        'lbEt_commeca
        '
        Me.lbEt_commeca.AutoSize = True
        Me.lbEt_commeca.BackColor = System.Drawing.Color.Transparent
        Me.lbEt_commeca.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.lbEt_commeca.Location = New System.Drawing.Point(3, 48)
        Me.lbEt_commeca.Name = "lbEt_commeca"
        Me.lbEt_commeca.NTSDbField = ""
        Me.lbEt_commeca.Size = New System.Drawing.Size(91, 13)
        Me.lbEt_commeca.TabIndex = 121
        Me.lbEt_commeca.Text = "Commessa/ subc."
        Me.lbEt_commeca.Tooltip = ""
        Me.lbEt_commeca.UseMnemonic = False
        '
        'edEt_commeca
        '
        Me.edEt_commeca.Cursor = System.Windows.Forms.Cursors.Default
        Me.edEt_commeca.Location = New System.Drawing.Point(104, 45)
        Me.edEt_commeca.Name = "edEt_commeca"
        Me.edEt_commeca.NTSDbField = ""
        Me.edEt_commeca.NTSFormat = "0"
        Me.edEt_commeca.NTSForzaVisZoom = False
        Me.edEt_commeca.NTSOldValue = ""
        Me.edEt_commeca.Properties.Appearance.Options.UseTextOptions = True
        Me.edEt_commeca.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edEt_commeca.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edEt_commeca.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edEt_commeca.Properties.AutoHeight = False
        Me.edEt_commeca.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edEt_commeca.Properties.MaxLength = 65536
        Me.edEt_commeca.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEt_commeca.Size = New System.Drawing.Size(97, 20)
        Me.edEt_commeca.TabIndex = 120
        '
        'lbEt_codcfam
        '
        Me.lbEt_codcfam.AutoSize = True
        Me.lbEt_codcfam.BackColor = System.Drawing.Color.Transparent
        Me.lbEt_codcfam.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.lbEt_codcfam.Location = New System.Drawing.Point(3, 26)
        Me.lbEt_codcfam.Name = "lbEt_codcfam"
        Me.lbEt_codcfam.NTSDbField = ""
        Me.lbEt_codcfam.Size = New System.Drawing.Size(32, 13)
        Me.lbEt_codcfam.TabIndex = 119
        Me.lbEt_codcfam.Text = "Linea"
        Me.lbEt_codcfam.Tooltip = ""
        Me.lbEt_codcfam.UseMnemonic = False
        '
        'fmPercentuali
        '
        Me.fmPercentuali.AllowDrop = True
        Me.fmPercentuali.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmPercentuali.Appearance.Options.UseBackColor = True
        Me.fmPercentuali.Controls.Add(Me.lbPercEnasarco)
        Me.fmPercentuali.Controls.Add(Me.edPercEnasarco)
        Me.fmPercentuali.Controls.Add(Me.lbEt_perspegen)
        Me.fmPercentuali.Controls.Add(Me.edEt_perspegen)
        Me.fmPercentuali.Controls.Add(Me.lbEt_cascom)
        Me.fmPercentuali.Controls.Add(Me.edEt_cascom)
        Me.fmPercentuali.Controls.Add(Me.lbEt_percomp)
        Me.fmPercentuali.Controls.Add(Me.edEt_percomp)
        Me.fmPercentuali.Controls.Add(Me.lbEt_perrite)
        Me.fmPercentuali.Controls.Add(Me.edEt_perrite)
        Me.fmPercentuali.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmPercentuali.Location = New System.Drawing.Point(3, 184)
        Me.fmPercentuali.Name = "fmPercentuali"
        Me.fmPercentuali.Size = New System.Drawing.Size(232, 141)
        Me.fmPercentuali.TabIndex = 113
        Me.fmPercentuali.Text = "Percentuali:"
        '
        'lbEt_perspegen
        '
        Me.lbEt_perspegen.AutoSize = True
        Me.lbEt_perspegen.BackColor = System.Drawing.Color.Transparent
        Me.lbEt_perspegen.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.lbEt_perspegen.Location = New System.Drawing.Point(2, 95)
        Me.lbEt_perspegen.Name = "lbEt_perspegen"
        Me.lbEt_perspegen.NTSDbField = ""
        Me.lbEt_perspegen.Size = New System.Drawing.Size(104, 13)
        Me.lbEt_perspegen.TabIndex = 117
        Me.lbEt_perspegen.Text = "Perc. spese generali"
        Me.lbEt_perspegen.Tooltip = ""
        Me.lbEt_perspegen.UseMnemonic = False
        '
        'edEt_perspegen
        '
        Me.edEt_perspegen.Cursor = System.Windows.Forms.Cursors.Default
        Me.edEt_perspegen.Location = New System.Drawing.Point(135, 92)
        Me.edEt_perspegen.Name = "edEt_perspegen"
        Me.edEt_perspegen.NTSDbField = ""
        Me.edEt_perspegen.NTSFormat = "0"
        Me.edEt_perspegen.NTSForzaVisZoom = False
        Me.edEt_perspegen.NTSOldValue = ""
        Me.edEt_perspegen.Properties.Appearance.Options.UseTextOptions = True
        Me.edEt_perspegen.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edEt_perspegen.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edEt_perspegen.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edEt_perspegen.Properties.AutoHeight = False
        Me.edEt_perspegen.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edEt_perspegen.Properties.MaxLength = 65536
        Me.edEt_perspegen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEt_perspegen.Size = New System.Drawing.Size(93, 20)
        Me.edEt_perspegen.TabIndex = 116
        '
        'lbEt_cascom
        '
        Me.lbEt_cascom.AutoSize = True
        Me.lbEt_cascom.BackColor = System.Drawing.Color.Transparent
        Me.lbEt_cascom.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.lbEt_cascom.Location = New System.Drawing.Point(3, 72)
        Me.lbEt_cascom.Name = "lbEt_cascom"
        Me.lbEt_cascom.NTSDbField = ""
        Me.lbEt_cascom.Size = New System.Drawing.Size(121, 13)
        Me.lbEt_cascom.TabIndex = 115
        Me.lbEt_cascom.Text = "Perc. cassa commercial."
        Me.lbEt_cascom.Tooltip = ""
        Me.lbEt_cascom.UseMnemonic = False
        '
        'edEt_cascom
        '
        Me.edEt_cascom.Cursor = System.Windows.Forms.Cursors.Default
        Me.edEt_cascom.Location = New System.Drawing.Point(135, 69)
        Me.edEt_cascom.Name = "edEt_cascom"
        Me.edEt_cascom.NTSDbField = ""
        Me.edEt_cascom.NTSFormat = "0"
        Me.edEt_cascom.NTSForzaVisZoom = False
        Me.edEt_cascom.NTSOldValue = ""
        Me.edEt_cascom.Properties.Appearance.Options.UseTextOptions = True
        Me.edEt_cascom.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edEt_cascom.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edEt_cascom.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edEt_cascom.Properties.AutoHeight = False
        Me.edEt_cascom.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edEt_cascom.Properties.MaxLength = 65536
        Me.edEt_cascom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEt_cascom.Size = New System.Drawing.Size(93, 20)
        Me.edEt_cascom.TabIndex = 114
        '
        'lbEt_percomp
        '
        Me.lbEt_percomp.AutoSize = True
        Me.lbEt_percomp.BackColor = System.Drawing.Color.Transparent
        Me.lbEt_percomp.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.lbEt_percomp.Location = New System.Drawing.Point(3, 50)
        Me.lbEt_percomp.Name = "lbEt_percomp"
        Me.lbEt_percomp.NTSDbField = ""
        Me.lbEt_percomp.Size = New System.Drawing.Size(115, 13)
        Me.lbEt_percomp.TabIndex = 113
        Me.lbEt_percomp.Text = "Percentuale compenso"
        Me.lbEt_percomp.Tooltip = ""
        Me.lbEt_percomp.UseMnemonic = False
        '
        'edEt_percomp
        '
        Me.edEt_percomp.Cursor = System.Windows.Forms.Cursors.Default
        Me.edEt_percomp.Location = New System.Drawing.Point(135, 46)
        Me.edEt_percomp.Name = "edEt_percomp"
        Me.edEt_percomp.NTSDbField = ""
        Me.edEt_percomp.NTSFormat = "0"
        Me.edEt_percomp.NTSForzaVisZoom = False
        Me.edEt_percomp.NTSOldValue = ""
        Me.edEt_percomp.Properties.Appearance.Options.UseTextOptions = True
        Me.edEt_percomp.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edEt_percomp.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edEt_percomp.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edEt_percomp.Properties.AutoHeight = False
        Me.edEt_percomp.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edEt_percomp.Properties.MaxLength = 65536
        Me.edEt_percomp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEt_percomp.Size = New System.Drawing.Size(93, 20)
        Me.edEt_percomp.TabIndex = 112
        '
        'lbEt_perrite
        '
        Me.lbEt_perrite.AutoSize = True
        Me.lbEt_perrite.BackColor = System.Drawing.Color.Transparent
        Me.lbEt_perrite.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.lbEt_perrite.Location = New System.Drawing.Point(2, 26)
        Me.lbEt_perrite.Name = "lbEt_perrite"
        Me.lbEt_perrite.NTSDbField = ""
        Me.lbEt_perrite.Size = New System.Drawing.Size(105, 13)
        Me.lbEt_perrite.TabIndex = 111
        Me.lbEt_perrite.Text = "Percentuale ritenuta"
        Me.lbEt_perrite.Tooltip = ""
        Me.lbEt_perrite.UseMnemonic = False
        '
        'edEt_perrite
        '
        Me.edEt_perrite.Cursor = System.Windows.Forms.Cursors.Default
        Me.edEt_perrite.Location = New System.Drawing.Point(135, 23)
        Me.edEt_perrite.Name = "edEt_perrite"
        Me.edEt_perrite.NTSDbField = ""
        Me.edEt_perrite.NTSFormat = "0"
        Me.edEt_perrite.NTSForzaVisZoom = False
        Me.edEt_perrite.NTSOldValue = ""
        Me.edEt_perrite.Properties.Appearance.Options.UseTextOptions = True
        Me.edEt_perrite.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edEt_perrite.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edEt_perrite.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edEt_perrite.Properties.AutoHeight = False
        Me.edEt_perrite.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edEt_perrite.Properties.MaxLength = 65536
        Me.edEt_perrite.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEt_perrite.Size = New System.Drawing.Size(93, 20)
        Me.edEt_perrite.TabIndex = 110
        '
        'fmTratDoc
        '
        Me.fmTratDoc.AllowDrop = True
        Me.fmTratDoc.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmTratDoc.Appearance.Options.UseBackColor = True
        Me.fmTratDoc.Controls.Add(Me.ckEt_versrt)
        Me.fmTratDoc.Controls.Add(Me.ckEt_flspinc)
        Me.fmTratDoc.Controls.Add(Me.ckEt_flspegen)
        Me.fmTratDoc.Controls.Add(Me.ckEt_flcascom)
        Me.fmTratDoc.Controls.Add(Me.ckEt_flboll)
        Me.fmTratDoc.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmTratDoc.Location = New System.Drawing.Point(479, 3)
        Me.fmTratDoc.Name = "fmTratDoc"
        Me.fmTratDoc.Size = New System.Drawing.Size(253, 124)
        Me.fmTratDoc.TabIndex = 110
        Me.fmTratDoc.Text = "Trattamento documento:"
        '
        'ckEt_versrt
        '
        Me.ckEt_versrt.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckEt_versrt.Location = New System.Drawing.Point(5, 96)
        Me.ckEt_versrt.Name = "ckEt_versrt"
        Me.ckEt_versrt.NTSCheckValue = "S"
        Me.ckEt_versrt.NTSUnCheckValue = "N"
        Me.ckEt_versrt.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckEt_versrt.Properties.Appearance.Options.UseBackColor = True
        Me.ckEt_versrt.Properties.AutoHeight = False
        Me.ckEt_versrt.Properties.Caption = "Genera F24 intestato al cliente"
        Me.ckEt_versrt.Size = New System.Drawing.Size(175, 19)
        Me.ckEt_versrt.TabIndex = 4
        '
        'ckEt_flspinc
        '
        Me.ckEt_flspinc.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckEt_flspinc.Location = New System.Drawing.Point(5, 77)
        Me.ckEt_flspinc.Name = "ckEt_flspinc"
        Me.ckEt_flspinc.NTSCheckValue = "S"
        Me.ckEt_flspinc.NTSUnCheckValue = "N"
        Me.ckEt_flspinc.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckEt_flspinc.Properties.Appearance.Options.UseBackColor = True
        Me.ckEt_flspinc.Properties.AutoHeight = False
        Me.ckEt_flspinc.Properties.Caption = "Addebita spese incasso"
        Me.ckEt_flspinc.Size = New System.Drawing.Size(143, 19)
        Me.ckEt_flspinc.TabIndex = 3
        '
        'ckEt_flspegen
        '
        Me.ckEt_flspegen.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckEt_flspegen.Location = New System.Drawing.Point(5, 58)
        Me.ckEt_flspegen.Name = "ckEt_flspegen"
        Me.ckEt_flspegen.NTSCheckValue = "S"
        Me.ckEt_flspegen.NTSUnCheckValue = "N"
        Me.ckEt_flspegen.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckEt_flspegen.Properties.Appearance.Options.UseBackColor = True
        Me.ckEt_flspegen.Properties.AutoHeight = False
        Me.ckEt_flspegen.Properties.Caption = "Applica spese generali"
        Me.ckEt_flspegen.Size = New System.Drawing.Size(134, 19)
        Me.ckEt_flspegen.TabIndex = 2
        '
        'ckEt_flcascom
        '
        Me.ckEt_flcascom.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckEt_flcascom.Location = New System.Drawing.Point(5, 39)
        Me.ckEt_flcascom.Name = "ckEt_flcascom"
        Me.ckEt_flcascom.NTSCheckValue = "S"
        Me.ckEt_flcascom.NTSUnCheckValue = "N"
        Me.ckEt_flcascom.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckEt_flcascom.Properties.Appearance.Options.UseBackColor = True
        Me.ckEt_flcascom.Properties.AutoHeight = False
        Me.ckEt_flcascom.Properties.Caption = "Applica cassa commercialisti"
        Me.ckEt_flcascom.Size = New System.Drawing.Size(162, 19)
        Me.ckEt_flcascom.TabIndex = 1
        '
        'ckEt_flboll
        '
        Me.ckEt_flboll.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckEt_flboll.Location = New System.Drawing.Point(5, 20)
        Me.ckEt_flboll.Name = "ckEt_flboll"
        Me.ckEt_flboll.NTSCheckValue = "S"
        Me.ckEt_flboll.NTSUnCheckValue = "N"
        Me.ckEt_flboll.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckEt_flboll.Properties.Appearance.Options.UseBackColor = True
        Me.ckEt_flboll.Properties.AutoHeight = False
        Me.ckEt_flboll.Properties.Caption = "Addebita bolli"
        Me.ckEt_flboll.Size = New System.Drawing.Size(91, 19)
        Me.ckEt_flboll.TabIndex = 0
        '
        'tsBoll
        '
        Me.tsBoll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tsBoll.Location = New System.Drawing.Point(0, 111)
        Me.tsBoll.Name = "tsBoll"
        Me.tsBoll.SelectedTabPage = Me.TabPage1
        Me.tsBoll.Size = New System.Drawing.Size(747, 461)
        Me.tsBoll.TabIndex = 45
        Me.tsBoll.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.TabPage1, Me.TabPage2, Me.TabPage3, Me.TabPage4})
        '
        'NtsBarManager1
        '
        Me.NtsBarManager1.AllowCustomization = False
        Me.NtsBarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.tlbMain})
        Me.NtsBarManager1.DockControls.Add(Me.barDockControlTop)
        Me.NtsBarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.NtsBarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.NtsBarManager1.DockControls.Add(Me.barDockControlRight)
        Me.NtsBarManager1.Form = Me
        Me.NtsBarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.tlbNuovo, Me.tlbApri, Me.tlbSalva, Me.tlbCancella, Me.tlbRipristina, Me.tlbZoom, Me.tlbRecordCancella, Me.tlbRecordRipristina, Me.tlbMnuRecord, Me.tlbStampa, Me.tlbStampaVideo, Me.tlbStampaWord, Me.tlbStampaPdf, Me.tlbGuida, Me.tlbEsci, Me.tlbStrumenti, Me.tlbImpostaStampante, Me.tlbDatiContabiliSintetici, Me.tlbMnuFile, Me.tlbRicaricaGreg, Me.tlbPersParc, Me.tlbNumerazioni, Me.tlbTabBolli, Me.tlbCopiaRiga, Me.tlbIncollaRiga, Me.tlbInsRiga, Me.tlbOrdinaRighe, Me.tlbOrdinaRigheRiga, Me.tlbOrdinaRigheVoceParc, Me.tlbOrdinaRigheDescrizione, Me.tlbRiordinarighe, Me.tlbFileNuovoDaNota, Me.tlbOrdinaRigheCommessa, Me.tlbAttivitaCollegate, Me.tlbSeleziona, Me.tlbAttivitaDaFatt, Me.tlbPrecAcconti, Me.tlbModificaTestoFatt, Me.tlbZoomBanche})
        Me.NtsBarManager1.MaxItemId = 102
        Me.NtsBarManager1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemTextEdit1})
        '
        'tlbMain
        '
        Me.tlbMain.BarName = "tlbMain"
        Me.tlbMain.DockCol = 0
        Me.tlbMain.DockRow = 0
        Me.tlbMain.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.tlbMain.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tlbNuovo), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbApri), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbSalva), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbRipristina), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbCancella), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbZoom), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbRecordCancella, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbRecordRipristina), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbMnuFile, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbMnuRecord), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbStrumenti, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbStampa, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbStampaVideo), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbStampaWord), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbStampaPdf), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbGuida, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbEsci)})
        Me.tlbMain.OptionsBar.AllowQuickCustomization = False
        Me.tlbMain.OptionsBar.DisableClose = True
        '
    End Sub

#End Region

End Class
