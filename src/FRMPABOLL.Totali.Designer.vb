Partial Class FRMPABOLL
    Inherits SytaVan.FRM__CHIL

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata  mediante l'utilizzo di Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    Private Sub InitializeComponentPart3()
        
        Me.edEt_annfat.Properties.Appearance.Options.UseTextOptions = True
        Me.edEt_annfat.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edEt_annfat.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edEt_annfat.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edEt_annfat.Properties.AutoHeight = False
        Me.edEt_annfat.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edEt_annfat.Properties.MaxLength = 65536
        Me.edEt_annfat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEt_annfat.Size = New System.Drawing.Size(42, 20)
        Me.edEt_annfat.TabIndex = 58
        '
        'cmdModifScad
        '
        Me.cmdModifScad.ImagePath = ""
        Me.cmdModifScad.ImageText = ""
        Me.cmdModifScad.Location = New System.Drawing.Point(369, 256)
        Me.cmdModifScad.Name = "cmdModifScad"
        Me.cmdModifScad.NTSContextMenu = Nothing
        Me.cmdModifScad.Size = New System.Drawing.Size(106, 28)
        Me.cmdModifScad.TabIndex = 143
        Me.cmdModifScad.Text = "Modifica scadenze"
        '
        'lbEt_dittcli
        '
        Me.lbEt_dittcli.AutoSize = True
        Me.lbEt_dittcli.BackColor = System.Drawing.Color.Transparent
        Me.lbEt_dittcli.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.lbEt_dittcli.Location = New System.Drawing.Point(3, 37)
        Me.lbEt_dittcli.Name = "lbEt_dittcli"
        Me.lbEt_dittcli.NTSDbField = ""
        Me.lbEt_dittcli.Size = New System.Drawing.Size(104, 13)
        Me.lbEt_dittcli.TabIndex = 82
        Me.lbEt_dittcli.Text = "Ditta di destinazione"
        Me.lbEt_dittcli.Tooltip = ""
        Me.lbEt_dittcli.UseMnemonic = False
        '
        'edEt_dittcli
        '
        Me.edEt_dittcli.Cursor = System.Windows.Forms.Cursors.Default
        Me.edEt_dittcli.Location = New System.Drawing.Point(111, 34)
        Me.edEt_dittcli.Name = "edEt_dittcli"
        Me.edEt_dittcli.NTSDbField = ""
        Me.edEt_dittcli.NTSForzaVisZoom = False
        Me.edEt_dittcli.NTSOldValue = ""
        Me.edEt_dittcli.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edEt_dittcli.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edEt_dittcli.Properties.AutoHeight = False
        Me.edEt_dittcli.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edEt_dittcli.Properties.MaxLength = 65536
        Me.edEt_dittcli.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEt_dittcli.Size = New System.Drawing.Size(87, 20)
        Me.edEt_dittcli.TabIndex = 85
        '
        'fmSpese
        '
        Me.fmSpese.AllowDrop = True
        Me.fmSpese.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmSpese.Appearance.Options.UseBackColor = True
        Me.fmSpese.Controls.Add(Me.lbRiga3)
        Me.fmSpese.Controls.Add(Me.lbRiga1)
        Me.fmSpese.Controls.Add(Me.edEt_dtinc)
        Me.fmSpese.Controls.Add(Me.ckEt_vistato)
        Me.fmSpese.Controls.Add(Me.edEt_rimanenza)
        Me.fmSpese.Controls.Add(Me.lbEt_rimanenza)
        Me.fmSpese.Controls.Add(Me.edEt_abbuono)
        Me.fmSpese.Controls.Add(Me.lbEt_abbuono)
        Me.fmSpese.Controls.Add(Me.lbEt_dtinc)
        Me.fmSpese.Controls.Add(Me.edEt_pagato)
        Me.fmSpese.Controls.Add(Me.edEt_totDaPagare)
        Me.fmSpese.Controls.Add(Me.lbEt_totDaPagare)
        Me.fmSpese.Controls.Add(Me.edEt_baserit)
        Me.fmSpese.Controls.Add(Me.edEt_altriprev)
        Me.fmSpese.Controls.Add(Me.lbEt_altriprev)
        Me.fmSpese.Controls.Add(Me.edEt_ritenut)
        Me.fmSpese.Controls.Add(Me.lbEt_ritenut)
        Me.fmSpese.Controls.Add(Me.edEt_totdoc)
        Me.fmSpese.Controls.Add(Me.lbEt_totdoc)
        Me.fmSpese.Controls.Add(Me.edEt_totimp)
        Me.fmSpese.Controls.Add(Me.lbEt_totimp)
        Me.fmSpese.Controls.Add(Me.edEt_totimpon)
        Me.fmSpese.Controls.Add(Me.lbEt_totimpon)
        Me.fmSpese.Controls.Add(Me.edEt_bolli)
        Me.fmSpese.Controls.Add(Me.lbEt_bolli)
        Me.fmSpese.Controls.Add(Me.edEt_nonsogg)
        Me.fmSpese.Controls.Add(Me.lbEt_nonsogg)
        Me.fmSpese.Controls.Add(Me.edEt_nonsoggiva)
        Me.fmSpese.Controls.Add(Me.lbEt_nonsoggiva)
        Me.fmSpese.Controls.Add(Me.edEt_speinc)
        Me.fmSpese.Controls.Add(Me.lbEt_speinc)
        Me.fmSpese.Controls.Add(Me.edEt_spegen)
        Me.fmSpese.Controls.Add(Me.lbEt_spegen)
        Me.fmSpese.Controls.Add(Me.edEt_totaccscal)
        Me.fmSpese.Controls.Add(Me.lbEt_totaccscal)
        Me.fmSpese.Controls.Add(Me.edEt_compens)
        Me.fmSpese.Controls.Add(Me.lbEt_compens)
        Me.fmSpese.Controls.Add(Me.lbRiga2)
        Me.fmSpese.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmSpese.Location = New System.Drawing.Point(481, 0)
        Me.fmSpese.Name = "fmSpese"
        Me.fmSpese.Size = New System.Drawing.Size(251, 427)
        Me.fmSpese.TabIndex = 0
        Me.fmSpese.Text = "Spese / totali"
        '
        'lbRiga3
        '
        Me.lbRiga3.BackColor = System.Drawing.Color.Transparent
        Me.lbRiga3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbRiga3.Location = New System.Drawing.Point(6, 303)
        Me.lbRiga3.Name = "lbRiga3"
        Me.lbRiga3.NTSDbField = ""
        Me.lbRiga3.Size = New System.Drawing.Size(239, 1)
        Me.lbRiga3.TabIndex = 135
        Me.lbRiga3.Tooltip = ""
        Me.lbRiga3.UseMnemonic = False
        '
        'lbRiga1
        '
        Me.lbRiga1.BackColor = System.Drawing.Color.Transparent
        Me.lbRiga1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbRiga1.Location = New System.Drawing.Point(6, 177)
        Me.lbRiga1.Name = "lbRiga1"
        Me.lbRiga1.NTSDbField = ""
        Me.lbRiga1.Size = New System.Drawing.Size(239, 1)
        Me.lbRiga1.TabIndex = 134
        Me.lbRiga1.Tooltip = ""
        Me.lbRiga1.UseMnemonic = False
        '
        'edEt_dtinc
        '
        Me.edEt_dtinc.Cursor = System.Windows.Forms.Cursors.Hand
        Me.edEt_dtinc.Location = New System.Drawing.Point(159, 357)
        Me.edEt_dtinc.Name = "edEt_dtinc"
        Me.edEt_dtinc.NTSDbField = ""
        Me.edEt_dtinc.NTSForzaVisZoom = False
        Me.edEt_dtinc.NTSOldValue = ""
        Me.edEt_dtinc.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edEt_dtinc.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edEt_dtinc.Properties.AutoHeight = False
        Me.edEt_dtinc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edEt_dtinc.Properties.MaxLength = 65536
        Me.edEt_dtinc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEt_dtinc.Size = New System.Drawing.Size(87, 20)
        Me.edEt_dtinc.TabIndex = 133
        '
        'ckEt_vistato
        '
        Me.ckEt_vistato.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckEt_vistato.Location = New System.Drawing.Point(5, 334)
        Me.ckEt_vistato.Name = "ckEt_vistato"
        Me.ckEt_vistato.NTSCheckValue = "S"
        Me.ckEt_vistato.NTSUnCheckValue = "N"
        Me.ckEt_vistato.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckEt_vistato.Properties.Appearance.Options.UseBackColor = True
        Me.ckEt_vistato.Properties.AutoHeight = False
        Me.ckEt_vistato.Properties.Caption = "Incassato"
        Me.ckEt_vistato.Size = New System.Drawing.Size(74, 19)
        Me.ckEt_vistato.TabIndex = 128
        '
        'edEt_rimanenza
        '
        Me.edEt_rimanenza.Cursor = System.Windows.Forms.Cursors.Default
        Me.edEt_rimanenza.Enabled = False
        Me.edEt_rimanenza.Location = New System.Drawing.Point(159, 402)
        Me.edEt_rimanenza.Name = "edEt_rimanenza"
        Me.edEt_rimanenza.NTSDbField = ""
        Me.edEt_rimanenza.NTSFormat = "0"
        Me.edEt_rimanenza.NTSForzaVisZoom = False
        Me.edEt_rimanenza.NTSOldValue = ""
        Me.edEt_rimanenza.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edEt_rimanenza.Properties.Appearance.Options.UseBackColor = True
        Me.edEt_rimanenza.Properties.Appearance.Options.UseTextOptions = True
        Me.edEt_rimanenza.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edEt_rimanenza.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edEt_rimanenza.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edEt_rimanenza.Properties.AutoHeight = False
        Me.edEt_rimanenza.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edEt_rimanenza.Properties.MaxLength = 65536
        Me.edEt_rimanenza.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEt_rimanenza.Size = New System.Drawing.Size(87, 20)
        Me.edEt_rimanenza.TabIndex = 112
        '
        'lbEt_rimanenza
        '
        Me.lbEt_rimanenza.AutoSize = True
        Me.lbEt_rimanenza.BackColor = System.Drawing.Color.Transparent
        Me.lbEt_rimanenza.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbEt_rimanenza.Location = New System.Drawing.Point(6, 405)
        Me.lbEt_rimanenza.Name = "lbEt_rimanenza"
        Me.lbEt_rimanenza.NTSDbField = ""
        Me.lbEt_rimanenza.Size = New System.Drawing.Size(60, 13)
        Me.lbEt_rimanenza.TabIndex = 111
        Me.lbEt_rimanenza.Text = "Rimanenza"
        Me.lbEt_rimanenza.Tooltip = ""
        Me.lbEt_rimanenza.UseMnemonic = False
        '
        'edEt_abbuono
        '
        Me.edEt_abbuono.Cursor = System.Windows.Forms.Cursors.Default
        Me.edEt_abbuono.Enabled = False
        Me.edEt_abbuono.Location = New System.Drawing.Point(159, 380)
        Me.edEt_abbuono.Name = "edEt_abbuono"
        Me.edEt_abbuono.NTSDbField = ""
        Me.edEt_abbuono.NTSFormat = "0"
        Me.edEt_abbuono.NTSForzaVisZoom = False
        Me.edEt_abbuono.NTSOldValue = ""
        Me.edEt_abbuono.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edEt_abbuono.Properties.Appearance.Options.UseBackColor = True
        Me.edEt_abbuono.Properties.Appearance.Options.UseTextOptions = True
        Me.edEt_abbuono.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edEt_abbuono.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edEt_abbuono.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edEt_abbuono.Properties.AutoHeight = False
        Me.edEt_abbuono.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edEt_abbuono.Properties.MaxLength = 65536
        Me.edEt_abbuono.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEt_abbuono.Size = New System.Drawing.Size(87, 20)
        Me.edEt_abbuono.TabIndex = 110
        '
        'lbEt_abbuono
        '
        Me.lbEt_abbuono.AutoSize = True
        Me.lbEt_abbuono.BackColor = System.Drawing.Color.Transparent
        Me.lbEt_abbuono.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbEt_abbuono.Location = New System.Drawing.Point(6, 383)
        Me.lbEt_abbuono.Name = "lbEt_abbuono"
        Me.lbEt_abbuono.NTSDbField = ""
        Me.lbEt_abbuono.Size = New System.Drawing.Size(50, 13)
        Me.lbEt_abbuono.TabIndex = 109
        Me.lbEt_abbuono.Text = "Abbuono"
        Me.lbEt_abbuono.Tooltip = ""
        Me.lbEt_abbuono.UseMnemonic = False
        '
        'lbEt_dtinc
        '
        Me.lbEt_dtinc.AutoSize = True
        Me.lbEt_dtinc.BackColor = System.Drawing.Color.Transparent
        Me.lbEt_dtinc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbEt_dtinc.Location = New System.Drawing.Point(5, 361)
        Me.lbEt_dtinc.Name = "lbEt_dtinc"
        Me.lbEt_dtinc.NTSDbField = ""
        Me.lbEt_dtinc.Size = New System.Drawing.Size(69, 13)
        Me.lbEt_dtinc.TabIndex = 107
        Me.lbEt_dtinc.Text = "Data incasso"
        Me.lbEt_dtinc.Tooltip = ""
        Me.lbEt_dtinc.UseMnemonic = False
        '
        'edEt_pagato
        '
        Me.edEt_pagato.Cursor = System.Windows.Forms.Cursors.Default
        Me.edEt_pagato.Enabled = False
        Me.edEt_pagato.Location = New System.Drawing.Point(159, 334)
        Me.edEt_pagato.Name = "edEt_pagato"
        Me.edEt_pagato.NTSDbField = ""
        Me.edEt_pagato.NTSFormat = "0"
        Me.edEt_pagato.NTSForzaVisZoom = False
        Me.edEt_pagato.NTSOldValue = ""
        Me.edEt_pagato.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edEt_pagato.Properties.Appearance.Options.UseBackColor = True
        Me.edEt_pagato.Properties.Appearance.Options.UseTextOptions = True
        Me.edEt_pagato.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edEt_pagato.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edEt_pagato.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edEt_pagato.Properties.AutoHeight = False
        Me.edEt_pagato.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edEt_pagato.Properties.MaxLength = 65536
        Me.edEt_pagato.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEt_pagato.Size = New System.Drawing.Size(87, 20)
        Me.edEt_pagato.TabIndex = 106
        '
        'edEt_totDaPagare
        '
        Me.edEt_totDaPagare.Cursor = System.Windows.Forms.Cursors.Default
        Me.edEt_totDaPagare.Enabled = False
        Me.edEt_totDaPagare.Location = New System.Drawing.Point(159, 308)
        Me.edEt_totDaPagare.Name = "edEt_totDaPagare"
        Me.edEt_totDaPagare.NTSDbField = ""
        Me.edEt_totDaPagare.NTSFormat = "0"
        Me.edEt_totDaPagare.NTSForzaVisZoom = False
        Me.edEt_totDaPagare.NTSOldValue = ""
        Me.edEt_totDaPagare.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edEt_totDaPagare.Properties.Appearance.Options.UseBackColor = True
        Me.edEt_totDaPagare.Properties.Appearance.Options.UseTextOptions = True
        Me.edEt_totDaPagare.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edEt_totDaPagare.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edEt_totDaPagare.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edEt_totDaPagare.Properties.AutoHeight = False
        Me.edEt_totDaPagare.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edEt_totDaPagare.Properties.MaxLength = 65536
        Me.edEt_totDaPagare.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEt_totDaPagare.Size = New System.Drawing.Size(87, 20)
        Me.edEt_totDaPagare.TabIndex = 104
        '
        'lbEt_totDaPagare
        '
        Me.lbEt_totDaPagare.AutoSize = True
        Me.lbEt_totDaPagare.BackColor = System.Drawing.Color.Transparent
        Me.lbEt_totDaPagare.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbEt_totDaPagare.Location = New System.Drawing.Point(5, 311)
        Me.lbEt_totDaPagare.Name = "lbEt_totDaPagare"
        Me.lbEt_totDaPagare.NTSDbField = ""
        Me.lbEt_totDaPagare.Size = New System.Drawing.Size(104, 13)
        Me.lbEt_totDaPagare.TabIndex = 103
        Me.lbEt_totDaPagare.Text = "Totale da pagare"
        Me.lbEt_totDaPagare.Tooltip = ""
        Me.lbEt_totDaPagare.UseMnemonic = False
        '
        'edEt_baserit
        '
        Me.edEt_baserit.Cursor = System.Windows.Forms.Cursors.Default
        Me.edEt_baserit.Location = New System.Drawing.Point(77, 256)
        Me.edEt_baserit.Name = "edEt_baserit"
        Me.edEt_baserit.NTSDbField = ""
        Me.edEt_baserit.NTSFormat = "0"
        Me.edEt_baserit.NTSForzaVisZoom = False
        Me.edEt_baserit.NTSOldValue = ""
        Me.edEt_baserit.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edEt_baserit.Properties.Appearance.Options.UseBackColor = True
        Me.edEt_baserit.Properties.Appearance.Options.UseTextOptions = True
        Me.edEt_baserit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edEt_baserit.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edEt_baserit.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edEt_baserit.Properties.AutoHeight = False
        Me.edEt_baserit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edEt_baserit.Properties.MaxLength = 65536
        Me.edEt_baserit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEt_baserit.Size = New System.Drawing.Size(77, 20)
        Me.edEt_baserit.TabIndex = 102
        '
        'edEt_altriprev
        '
        Me.edEt_altriprev.Cursor = System.Windows.Forms.Cursors.Default
        Me.edEt_altriprev.Enabled = False
        Me.edEt_altriprev.Location = New System.Drawing.Point(159, 279)
        Me.edEt_altriprev.Name = "edEt_altriprev"
        Me.edEt_altriprev.NTSDbField = ""
        Me.edEt_altriprev.NTSFormat = "0"
        Me.edEt_altriprev.NTSForzaVisZoom = False
        Me.edEt_altriprev.NTSOldValue = ""
        Me.edEt_altriprev.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edEt_altriprev.Properties.Appearance.Options.UseBackColor = True
        Me.edEt_altriprev.Properties.Appearance.Options.UseTextOptions = True
        Me.edEt_altriprev.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edEt_altriprev.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edEt_altriprev.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edEt_altriprev.Properties.AutoHeight = False
        Me.edEt_altriprev.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edEt_altriprev.Properties.MaxLength = 65536
        Me.edEt_altriprev.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEt_altriprev.Size = New System.Drawing.Size(87, 20)
        Me.edEt_altriprev.TabIndex = 93
        '
        'lbEt_altriprev
        '
        Me.lbEt_altriprev.AutoSize = True
        Me.lbEt_altriprev.BackColor = System.Drawing.Color.Transparent
        Me.lbEt_altriprev.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbEt_altriprev.Location = New System.Drawing.Point(6, 282)
        Me.lbEt_altriprev.Name = "lbEt_altriprev"
        Me.lbEt_altriprev.NTSDbField = ""
        Me.lbEt_altriprev.Size = New System.Drawing.Size(134, 13)
        Me.lbEt_altriprev.TabIndex = 92
        Me.lbEt_altriprev.Text = "Enasarco/altri previdenziali"
        Me.lbEt_altriprev.Tooltip = ""
        Me.lbEt_altriprev.UseMnemonic = False
        '
        'edEt_ritenut
        '
        Me.edEt_ritenut.Cursor = System.Windows.Forms.Cursors.Default
        Me.edEt_ritenut.Location = New System.Drawing.Point(159, 256)
        Me.edEt_ritenut.Name = "edEt_ritenut"
        Me.edEt_ritenut.NTSDbField = ""
        Me.edEt_ritenut.NTSFormat = "0"
        Me.edEt_ritenut.NTSForzaVisZoom = False
        Me.edEt_ritenut.NTSOldValue = ""
        Me.edEt_ritenut.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edEt_ritenut.Properties.Appearance.Options.UseBackColor = True
        Me.edEt_ritenut.Properties.Appearance.Options.UseTextOptions = True
        Me.edEt_ritenut.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edEt_ritenut.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edEt_ritenut.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edEt_ritenut.Properties.AutoHeight = False
        Me.edEt_ritenut.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edEt_ritenut.Properties.MaxLength = 65536
        Me.edEt_ritenut.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEt_ritenut.Size = New System.Drawing.Size(87, 20)
        Me.edEt_ritenut.TabIndex = 90
        '
        'lbEt_ritenut
        '
        Me.lbEt_ritenut.AutoSize = True
        Me.lbEt_ritenut.BackColor = System.Drawing.Color.Transparent
        Me.lbEt_ritenut.Location = New System.Drawing.Point(5, 259)
        Me.lbEt_ritenut.Name = "lbEt_ritenut"
        Me.lbEt_ritenut.NTSDbField = ""
        Me.lbEt_ritenut.Size = New System.Drawing.Size(74, 13)
        Me.lbEt_ritenut.TabIndex = 89
        Me.lbEt_ritenut.Text = "Ritenuta base"
        Me.lbEt_ritenut.Tooltip = ""
        Me.lbEt_ritenut.UseMnemonic = False
        '
        'edEt_totdoc
        '
        Me.edEt_totdoc.Cursor = System.Windows.Forms.Cursors.Default
        Me.edEt_totdoc.Enabled = False
        Me.edEt_totdoc.Location = New System.Drawing.Point(159, 232)
        Me.edEt_totdoc.Name = "edEt_totdoc"
        Me.edEt_totdoc.NTSDbField = ""
        Me.edEt_totdoc.NTSFormat = "0"
        Me.edEt_totdoc.NTSForzaVisZoom = False
        Me.edEt_totdoc.NTSOldValue = ""
        Me.edEt_totdoc.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edEt_totdoc.Properties.Appearance.Options.UseBackColor = True
        Me.edEt_totdoc.Properties.Appearance.Options.UseTextOptions = True
        Me.edEt_totdoc.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edEt_totdoc.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edEt_totdoc.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edEt_totdoc.Properties.AutoHeight = False
        Me.edEt_totdoc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edEt_totdoc.Properties.MaxLength = 65536
        Me.edEt_totdoc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEt_totdoc.Size = New System.Drawing.Size(87, 20)
        Me.edEt_totdoc.TabIndex = 84
        '
        'lbEt_totdoc
        '
        Me.lbEt_totdoc.AutoSize = True
        Me.lbEt_totdoc.BackColor = System.Drawing.Color.Transparent
        Me.lbEt_totdoc.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbEt_totdoc.Location = New System.Drawing.Point(5, 235)
        Me.lbEt_totdoc.Name = "lbEt_totdoc"
        Me.lbEt_totdoc.NTSDbField = ""
        Me.lbEt_totdoc.Size = New System.Drawing.Size(110, 13)
        Me.lbEt_totdoc.TabIndex = 83
        Me.lbEt_totdoc.Text = "Totale documento"
        Me.lbEt_totdoc.Tooltip = ""
        Me.lbEt_totdoc.UseMnemonic = False
        '
        'edEt_totimp
        '
        Me.edEt_totimp.Cursor = System.Windows.Forms.Cursors.Default
        Me.edEt_totimp.Enabled = False
        Me.edEt_totimp.Location = New System.Drawing.Point(159, 204)
        Me.edEt_totimp.Name = "edEt_totimp"
        Me.edEt_totimp.NTSDbField = ""
        Me.edEt_totimp.NTSFormat = "0"
        Me.edEt_totimp.NTSForzaVisZoom = False
        Me.edEt_totimp.NTSOldValue = ""
        Me.edEt_totimp.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edEt_totimp.Properties.Appearance.Options.UseBackColor = True
        Me.edEt_totimp.Properties.Appearance.Options.UseTextOptions = True
        Me.edEt_totimp.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edEt_totimp.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edEt_totimp.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edEt_totimp.Properties.AutoHeight = False
        Me.edEt_totimp.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edEt_totimp.Properties.MaxLength = 65536
        Me.edEt_totimp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEt_totimp.Size = New System.Drawing.Size(87, 20)
        Me.edEt_totimp.TabIndex = 81
        '
        'lbEt_totimp
        '
        Me.lbEt_totimp.AutoSize = True
        Me.lbEt_totimp.BackColor = System.Drawing.Color.Transparent
        Me.lbEt_totimp.Location = New System.Drawing.Point(5, 207)
        Me.lbEt_totimp.Name = "lbEt_totimp"
        Me.lbEt_totimp.NTSDbField = ""
        Me.lbEt_totimp.Size = New System.Drawing.Size(46, 13)
        Me.lbEt_totimp.TabIndex = 80
        Me.lbEt_totimp.Text = "Imposta"
        Me.lbEt_totimp.Tooltip = ""
        Me.lbEt_totimp.UseMnemonic = False
        '
        'edEt_totimpon
        '
        Me.edEt_totimpon.Cursor = System.Windows.Forms.Cursors.Default
        Me.edEt_totimpon.Enabled = False
        Me.edEt_totimpon.Location = New System.Drawing.Point(159, 181)
        Me.edEt_totimpon.Name = "edEt_totimpon"
        Me.edEt_totimpon.NTSDbField = ""
        Me.edEt_totimpon.NTSFormat = "0"
        Me.edEt_totimpon.NTSForzaVisZoom = False
        Me.edEt_totimpon.NTSOldValue = ""
        Me.edEt_totimpon.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edEt_totimpon.Properties.Appearance.Options.UseBackColor = True
        Me.edEt_totimpon.Properties.Appearance.Options.UseTextOptions = True
        Me.edEt_totimpon.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edEt_totimpon.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edEt_totimpon.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edEt_totimpon.Properties.AutoHeight = False
        Me.edEt_totimpon.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edEt_totimpon.Properties.MaxLength = 65536
        Me.edEt_totimpon.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEt_totimpon.Size = New System.Drawing.Size(87, 20)
        Me.edEt_totimpon.TabIndex = 78
        '
        'lbEt_totimpon
        '
        Me.lbEt_totimpon.AutoSize = True
        Me.lbEt_totimpon.BackColor = System.Drawing.Color.Transparent
        Me.lbEt_totimpon.Location = New System.Drawing.Point(5, 184)
        Me.lbEt_totimpon.Name = "lbEt_totimpon"
        Me.lbEt_totimpon.NTSDbField = ""
        Me.lbEt_totimpon.Size = New System.Drawing.Size(55, 13)
        Me.lbEt_totimpon.TabIndex = 77
        Me.lbEt_totimpon.Text = "Imponibile"
        Me.lbEt_totimpon.Tooltip = ""
        Me.lbEt_totimpon.UseMnemonic = False
        '
        'edEt_bolli
        '
        Me.edEt_bolli.Cursor = System.Windows.Forms.Cursors.Default
        Me.edEt_bolli.Enabled = False
        Me.edEt_bolli.Location = New System.Drawing.Point(159, 154)
        Me.edEt_bolli.Name = "edEt_bolli"
        Me.edEt_bolli.NTSDbField = ""
        Me.edEt_bolli.NTSFormat = "0"
        Me.edEt_bolli.NTSForzaVisZoom = False
        Me.edEt_bolli.NTSOldValue = ""
        Me.edEt_bolli.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edEt_bolli.Properties.Appearance.Options.UseBackColor = True
        Me.edEt_bolli.Properties.Appearance.Options.UseTextOptions = True
        Me.edEt_bolli.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edEt_bolli.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edEt_bolli.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edEt_bolli.Properties.AutoHeight = False
        Me.edEt_bolli.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edEt_bolli.Properties.MaxLength = 65536
        Me.edEt_bolli.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEt_bolli.Size = New System.Drawing.Size(87, 20)
        Me.edEt_bolli.TabIndex = 75
        '
        'lbEt_bolli
        '
        Me.lbEt_bolli.AutoSize = True
        Me.lbEt_bolli.BackColor = System.Drawing.Color.Transparent
        Me.lbEt_bolli.Location = New System.Drawing.Point(5, 157)
        Me.lbEt_bolli.Name = "lbEt_bolli"
        Me.lbEt_bolli.NTSDbField = ""
        Me.lbEt_bolli.Size = New System.Drawing.Size(57, 13)
        Me.lbEt_bolli.TabIndex = 74
        Me.lbEt_bolli.Text = "Spese bolli"
        Me.lbEt_bolli.Tooltip = ""
        Me.lbEt_bolli.UseMnemonic = False
        '
        'edEt_nonsogg
        '
        Me.edEt_nonsogg.Cursor = System.Windows.Forms.Cursors.Default
        Me.edEt_nonsogg.Enabled = False
        Me.edEt_nonsogg.Location = New System.Drawing.Point(159, 132)
        Me.edEt_nonsogg.Name = "edEt_nonsogg"
        Me.edEt_nonsogg.NTSDbField = ""
        Me.edEt_nonsogg.NTSFormat = "0"
        Me.edEt_nonsogg.NTSForzaVisZoom = False
        Me.edEt_nonsogg.NTSOldValue = ""
        Me.edEt_nonsogg.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edEt_nonsogg.Properties.Appearance.Options.UseBackColor = True
        Me.edEt_nonsogg.Properties.Appearance.Options.UseTextOptions = True
        Me.edEt_nonsogg.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edEt_nonsogg.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edEt_nonsogg.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edEt_nonsogg.Properties.AutoHeight = False
        Me.edEt_nonsogg.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edEt_nonsogg.Properties.MaxLength = 65536
        Me.edEt_nonsogg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEt_nonsogg.Size = New System.Drawing.Size(87, 20)
        Me.edEt_nonsogg.TabIndex = 72
        '
        'lbEt_nonsogg
        '
        Me.lbEt_nonsogg.AutoSize = True
        Me.lbEt_nonsogg.BackColor = System.Drawing.Color.Transparent
        Me.lbEt_nonsogg.Location = New System.Drawing.Point(5, 135)
        Me.lbEt_nonsogg.Name = "lbEt_nonsogg"
        Me.lbEt_nonsogg.NTSDbField = ""
        Me.lbEt_nonsogg.Size = New System.Drawing.Size(86, 13)
        Me.lbEt_nonsogg.TabIndex = 71
        Me.lbEt_nonsogg.Text = "Spese anticipate"
        Me.lbEt_nonsogg.Tooltip = ""
        Me.lbEt_nonsogg.UseMnemonic = False
        '
        'edEt_nonsoggiva
        '
        Me.edEt_nonsoggiva.Cursor = System.Windows.Forms.Cursors.Default
        Me.edEt_nonsoggiva.Enabled = False
        Me.edEt_nonsoggiva.Location = New System.Drawing.Point(159, 110)
        Me.edEt_nonsoggiva.Name = "edEt_nonsoggiva"
        Me.edEt_nonsoggiva.NTSDbField = ""
        Me.edEt_nonsoggiva.NTSFormat = "0"
        Me.edEt_nonsoggiva.NTSForzaVisZoom = False
        Me.edEt_nonsoggiva.NTSOldValue = ""
        Me.edEt_nonsoggiva.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edEt_nonsoggiva.Properties.Appearance.Options.UseBackColor = True
        Me.edEt_nonsoggiva.Properties.Appearance.Options.UseTextOptions = True
        Me.edEt_nonsoggiva.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edEt_nonsoggiva.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edEt_nonsoggiva.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edEt_nonsoggiva.Properties.AutoHeight = False
    End Sub

End Class
