Partial Class FRMPABOLL
  Inherits SytaVan.FRM__CHIL

  Private Sub InitializeComponentPart7()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRMPABOLL))
    Me.tlbMain.OptionsBar.DrawDragBorder = False
    Me.tlbMain.OptionsBar.UseWholeRow = True
    Me.tlbMain.Text = "tlbMain"
    Me.tlbNuovo.Caption = "Nuovo"
    Me.tlbNuovo.Glyph = CType(resources.GetObject("tlbNuovo.Glyph"), System.Drawing.Image)
    Me.tlbNuovo.GlyphPath = ""
    Me.tlbNuovo.Id = 0
    Me.tlbNuovo.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F2)
    Me.tlbNuovo.Name = "tlbNuovo"
    Me.tlbNuovo.Visible = True
    Me.tlbApri.Caption = "Apri"
    Me.tlbApri.Glyph = CType(resources.GetObject("tlbApri.Glyph"), System.Drawing.Image)
    Me.tlbApri.GlyphPath = ""
    Me.tlbApri.Id = 1
    Me.tlbApri.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F3)
    Me.tlbApri.Name = "tlbApri"
    Me.tlbApri.Visible = True
    Me.tlbSalva.Caption = "Salva"
    Me.tlbSalva.Glyph = CType(resources.GetObject("tlbSalva.Glyph"), System.Drawing.Image)
    Me.tlbSalva.GlyphPath = ""
    Me.tlbSalva.Id = 2
    Me.tlbSalva.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F9)
    Me.tlbSalva.Name = "tlbSalva"
    Me.tlbSalva.Visible = True
    Me.tlbRipristina.Caption = "Ripristina"
    Me.tlbRipristina.Glyph = CType(resources.GetObject("tlbRipristina.Glyph"), System.Drawing.Image)
    Me.tlbRipristina.GlyphPath = ""
    Me.tlbRipristina.Id = 4
    Me.tlbRipristina.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F8)
    Me.tlbRipristina.Name = "tlbRipristina"
    Me.tlbRipristina.Visible = True
    Me.tlbCancella.Caption = "Cancella"
    Me.tlbCancella.Glyph = CType(resources.GetObject("tlbCancella.Glyph"), System.Drawing.Image)
    Me.tlbCancella.GlyphPath = ""
    Me.tlbCancella.Id = 3
    Me.tlbCancella.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F4)
    Me.tlbCancella.Name = "tlbCancella"
    Me.tlbCancella.Visible = True
    Me.tlbZoom.Caption = "Zoom"
    Me.tlbZoom.Glyph = CType(resources.GetObject("tlbZoom.Glyph"), System.Drawing.Image)
    Me.tlbZoom.GlyphPath = ""
    Me.tlbZoom.Id = 5
    Me.tlbZoom.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F5)
    Me.tlbZoom.Name = "tlbZoom"
    Me.tlbZoom.Visible = True
    Me.tlbRecordCancella.Caption = "Cancella riga"
    Me.tlbRecordCancella.Glyph = CType(resources.GetObject("tlbRecordCancella.Glyph"), System.Drawing.Image)
    Me.tlbRecordCancella.GlyphPath = ""
    Me.tlbRecordCancella.Id = 6
    Me.tlbRecordCancella.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys))
    Me.tlbRecordCancella.Name = "tlbRecordCancella"
    Me.tlbRecordCancella.Visible = True
    Me.tlbRecordRipristina.Caption = "Ripristina riga"
    Me.tlbRecordRipristina.Glyph = CType(resources.GetObject("tlbRecordRipristina.Glyph"), System.Drawing.Image)
    Me.tlbRecordRipristina.GlyphPath = ""
    Me.tlbRecordRipristina.Id = 7
    Me.tlbRecordRipristina.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F8), System.Windows.Forms.Keys))
    Me.tlbRecordRipristina.Name = "tlbRecordRipristina"
    Me.tlbRecordRipristina.Visible = True
    Me.tlbMnuFile.Caption = "Menu &Testata"
    Me.tlbMnuFile.GlyphPath = ""
    Me.tlbMnuFile.Id = 24
    Me.tlbMnuFile.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tlbFileNuovoDaNota), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbDatiContabiliSintetici, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbZoomBanche)})
    Me.tlbMnuFile.Name = "tlbMnuFile"
    Me.tlbMnuFile.Visible = True
    Me.tlbFileNuovoDaNota.Caption = "Crea fattura da notula"
    Me.tlbFileNuovoDaNota.GlyphPath = ""
    Me.tlbFileNuovoDaNota.Id = 91
    Me.tlbFileNuovoDaNota.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F2), System.Windows.Forms.Keys))
    Me.tlbFileNuovoDaNota.Name = "tlbFileNuovoDaNota"
    Me.tlbFileNuovoDaNota.Visible = True
    Me.tlbDatiContabiliSintetici.Caption = "Dati contabili sintetici"
    Me.tlbDatiContabiliSintetici.GlyphPath = ""
    Me.tlbDatiContabiliSintetici.Id = 23
    Me.tlbDatiContabiliSintetici.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys))
    Me.tlbDatiContabiliSintetici.Name = "tlbDatiContabiliSintetici"
    Me.tlbDatiContabiliSintetici.Visible = True
    Me.tlbZoomBanche.Border = DevExpress.XtraEditors.Controls.BorderStyles.Flat
    Me.tlbZoomBanche.Caption = "Zoom banche"
    Me.tlbZoomBanche.GlyphPath = ""
    Me.tlbZoomBanche.Id = 100
    Me.tlbZoomBanche.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F5), System.Windows.Forms.Keys))
    Me.tlbZoomBanche.Name = "tlbZoomBanche"
    Me.tlbZoomBanche.Visible = True
    Me.tlbMnuRecord.Caption = "&Menu Riga"
    Me.tlbMnuRecord.GlyphPath = ""
    Me.tlbMnuRecord.Id = 8
    Me.tlbMnuRecord.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tlbCopiaRiga, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbIncollaRiga), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbInsRiga), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbModificaTestoFatt, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbAttivitaDaFatt, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbAttivitaCollegate), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbPrecAcconti, True)})
    Me.tlbMnuRecord.Name = "tlbMnuRecord"
    Me.tlbMnuRecord.Visible = True
    Me.tlbCopiaRiga.Caption = "Copia riga"
    Me.tlbCopiaRiga.GlyphPath = ""
    Me.tlbCopiaRiga.Id = 45
    Me.tlbCopiaRiga.Name = "tlbCopiaRiga"
    Me.tlbCopiaRiga.NTSIsCheckBox = False
    Me.tlbCopiaRiga.Visible = True
    Me.tlbIncollaRiga.Caption = "Incolla riga"
    Me.tlbIncollaRiga.GlyphPath = ""
    Me.tlbIncollaRiga.Id = 46
    Me.tlbIncollaRiga.Name = "tlbIncollaRiga"
    Me.tlbIncollaRiga.NTSIsCheckBox = False
    Me.tlbIncollaRiga.Visible = True
    Me.tlbInsRiga.Caption = "Inserisci riga"
    Me.tlbInsRiga.GlyphPath = ""
    Me.tlbInsRiga.Id = 65
    Me.tlbInsRiga.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F12), System.Windows.Forms.Keys))
    Me.tlbInsRiga.Name = "tlbInsRiga"
    Me.tlbInsRiga.NTSIsCheckBox = False
    Me.tlbInsRiga.Visible = True
    Me.tlbModificaTestoFatt.Caption = "Modifica testo fattura"
    Me.tlbModificaTestoFatt.GlyphPath = ""
    Me.tlbModificaTestoFatt.Id = 99
    Me.tlbModificaTestoFatt.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys))
    Me.tlbModificaTestoFatt.Name = "tlbModificaTestoFatt"
    Me.tlbModificaTestoFatt.Visible = True
    Me.tlbAttivitaDaFatt.Caption = "Seleziona attività da fatturare"
    Me.tlbAttivitaDaFatt.GlyphPath = ""
    Me.tlbAttivitaDaFatt.Id = 97
    Me.tlbAttivitaDaFatt.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys))
    Me.tlbAttivitaDaFatt.Name = "tlbAttivitaDaFatt"
    Me.tlbAttivitaDaFatt.Visible = True
    Me.tlbAttivitaCollegate.Caption = "Mostra attività collegate"
    Me.tlbAttivitaCollegate.GlyphPath = ""
    Me.tlbAttivitaCollegate.Id = 95
    Me.tlbAttivitaCollegate.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F7), System.Windows.Forms.Keys))
    Me.tlbAttivitaCollegate.Name = "tlbAttivitaCollegate"
    Me.tlbAttivitaCollegate.Visible = True
    Me.tlbPrecAcconti.Caption = "Seleziona precedenti acconti"
    Me.tlbPrecAcconti.GlyphPath = ""
    Me.tlbPrecAcconti.Id = 98
    Me.tlbPrecAcconti.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys))
    Me.tlbPrecAcconti.Name = "tlbPrecAcconti"
    Me.tlbPrecAcconti.Visible = True
    Me.tlbStrumenti.Caption = "Strumenti"
    Me.tlbStrumenti.Glyph = CType(resources.GetObject("tlbStrumenti.Glyph"), System.Drawing.Image)
    Me.tlbStrumenti.GlyphPath = ""
    Me.tlbStrumenti.Id = 15
    Me.tlbStrumenti.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tlbRicaricaGreg, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbOrdinaRighe, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbPersParc, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbNumerazioni), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbTabBolli), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbImpostaStampante, True)})
    Me.tlbStrumenti.Name = "tlbStrumenti"
    Me.tlbStrumenti.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
    Me.tlbStrumenti.Visible = True
    Me.tlbRicaricaGreg.Caption = "Ricarica configurazioni"
    Me.tlbRicaricaGreg.GlyphPath = ""
    Me.tlbRicaricaGreg.Id = 32
    Me.tlbRicaricaGreg.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys))
    Me.tlbRicaricaGreg.Name = "tlbRicaricaGreg"
    Me.tlbRicaricaGreg.NTSIsCheckBox = False
    Me.tlbRicaricaGreg.Visible = True
    Me.tlbOrdinaRighe.Caption = "Ordina righe per ..."
    Me.tlbOrdinaRighe.GlyphPath = ""
    Me.tlbOrdinaRighe.Id = 82
    Me.tlbOrdinaRighe.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tlbOrdinaRigheRiga), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbOrdinaRigheVoceParc), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbOrdinaRigheDescrizione), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbOrdinaRigheCommessa), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbRiordinarighe, True)})
    Me.tlbOrdinaRighe.Name = "tlbOrdinaRighe"
    Me.tlbOrdinaRighe.Visible = True
    Me.tlbOrdinaRigheRiga.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
    Me.tlbOrdinaRigheRiga.Caption = "Riga"
    Me.tlbOrdinaRigheRiga.Down = True
    Me.tlbOrdinaRigheRiga.GlyphPath = ""
    Me.tlbOrdinaRigheRiga.Id = 83
    Me.tlbOrdinaRigheRiga.Name = "tlbOrdinaRigheRiga"
    Me.tlbOrdinaRigheRiga.Visible = True
    Me.tlbOrdinaRigheVoceParc.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
    Me.tlbOrdinaRigheVoceParc.Caption = "Voce parcellazione"
    Me.tlbOrdinaRigheVoceParc.GlyphPath = ""
    Me.tlbOrdinaRigheVoceParc.Id = 84
    Me.tlbOrdinaRigheVoceParc.Name = "tlbOrdinaRigheVoceParc"
    Me.tlbOrdinaRigheVoceParc.Visible = True
    Me.tlbOrdinaRigheDescrizione.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
    Me.tlbOrdinaRigheDescrizione.Caption = "Descrizione"
    Me.tlbOrdinaRigheDescrizione.GlyphPath = ""
    Me.tlbOrdinaRigheDescrizione.Id = 85
    Me.tlbOrdinaRigheDescrizione.Name = "tlbOrdinaRigheDescrizione"
    Me.tlbOrdinaRigheDescrizione.Visible = True
    Me.tlbOrdinaRigheCommessa.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
    Me.tlbOrdinaRigheCommessa.Caption = "Commessa"
    Me.tlbOrdinaRigheCommessa.GlyphPath = ""
    Me.tlbOrdinaRigheCommessa.Id = 93
    Me.tlbOrdinaRigheCommessa.Name = "tlbOrdinaRigheCommessa"
    Me.tlbOrdinaRigheCommessa.Visible = True
    Me.tlbRiordinarighe.Caption = "Riordina righe"
    Me.tlbRiordinarighe.GlyphPath = ""
    Me.tlbRiordinarighe.Id = 90
    Me.tlbRiordinarighe.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType(((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Control) _
            Or System.Windows.Forms.Keys.F12), System.Windows.Forms.Keys))
    Me.tlbRiordinarighe.Name = "tlbRiordinarighe"
    Me.tlbRiordinarighe.NTSIsCheckBox = False
    Me.tlbRiordinarighe.Visible = True
    Me.tlbPersParc.Caption = "Personalizzazione parcellazione ..."
    Me.tlbPersParc.GlyphPath = ""
    Me.tlbPersParc.Id = 38
    Me.tlbPersParc.Name = "tlbPersParc"
    Me.tlbPersParc.NTSIsCheckBox = False
    Me.tlbPersParc.Visible = True
    Me.tlbNumerazioni.Caption = "Numerazioni"
    Me.tlbNumerazioni.GlyphPath = ""
    Me.tlbNumerazioni.Id = 40
    Me.tlbNumerazioni.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys))
    Me.tlbNumerazioni.Name = "tlbNumerazioni"
    Me.tlbNumerazioni.NTSIsCheckBox = False
    Me.tlbNumerazioni.Visible = True
    Me.tlbTabBolli.Caption = "Tabella bolli"
    Me.tlbTabBolli.GlyphPath = ""
    Me.tlbTabBolli.Id = 41
    Me.tlbTabBolli.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys))
    Me.tlbTabBolli.Name = "tlbTabBolli"
    Me.tlbTabBolli.NTSIsCheckBox = False
    Me.tlbTabBolli.Visible = True
    Me.tlbImpostaStampante.Caption = "Imposta Stampante"
    Me.tlbImpostaStampante.GlyphPath = ""
    Me.tlbImpostaStampante.Id = 16
    Me.tlbImpostaStampante.Name = "tlbImpostaStampante"
    Me.tlbImpostaStampante.Visible = True
    Me.tlbStampa.Caption = "Stampa"
    Me.tlbStampa.Glyph = CType(resources.GetObject("tlbStampa.Glyph"), System.Drawing.Image)
    Me.tlbStampa.GlyphPath = ""
    Me.tlbStampa.Id = 9
    Me.tlbStampa.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F6)
    Me.tlbStampa.Name = "tlbStampa"
    Me.tlbStampa.Visible = True
    Me.tlbStampaVideo.Caption = "StampaVideo"
    Me.tlbStampaVideo.Glyph = CType(resources.GetObject("tlbStampaVideo.Glyph"), System.Drawing.Image)
    Me.tlbStampaVideo.GlyphPath = ""
    Me.tlbStampaVideo.Id = 10
    Me.tlbStampaVideo.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F12)
    Me.tlbStampaVideo.Name = "tlbStampaVideo"
    Me.tlbStampaVideo.Visible = True
    Me.tlbStampaWord.Caption = "StampaWord"
    Me.tlbStampaWord.Glyph = CType(resources.GetObject("tlbStampaWord.Glyph"), System.Drawing.Image)
    Me.tlbStampaWord.GlyphPath = ""
    Me.tlbStampaWord.Id = 11
    Me.tlbStampaWord.Name = "tlbStampaWord"
    Me.tlbStampaWord.Visible = True
    Me.tlbStampaPdf.Caption = "StampaPdf"
    Me.tlbStampaPdf.Glyph = CType(resources.GetObject("tlbStampaPdf.Glyph"), System.Drawing.Image)
    Me.tlbStampaPdf.GlyphPath = ""
    Me.tlbStampaPdf.Id = 12
    Me.tlbStampaPdf.Name = "tlbStampaPdf"
    Me.tlbStampaPdf.Visible = True
    Me.tlbGuida.Caption = "Guida"
    Me.tlbGuida.Glyph = CType(resources.GetObject("tlbGuida.Glyph"), System.Drawing.Image)
    Me.tlbGuida.GlyphPath = ""
    Me.tlbGuida.Id = 13
    Me.tlbGuida.Name = "tlbGuida"
    Me.tlbGuida.Visible = True
    Me.tlbEsci.Caption = "Esci"
    Me.tlbEsci.Glyph = CType(resources.GetObject("tlbEsci.Glyph"), System.Drawing.Image)
    Me.tlbEsci.GlyphPath = ""
    Me.tlbEsci.Id = 14
    Me.tlbEsci.Name = "tlbEsci"
    Me.tlbEsci.Visible = True
    Me.tlbSeleziona.Alignment = DevExpress.XtraBars.BarItemLinkAlignment.Right
    Me.tlbSeleziona.Caption = "Seleziona ..."
    Me.tlbSeleziona.GlyphPath = ""
    Me.tlbSeleziona.Id = 96
    Me.tlbSeleziona.Name = "tlbSeleziona"
    Me.tlbSeleziona.Visible = True
    Me.RepositoryItemTextEdit1.AutoHeight = False
    Me.RepositoryItemTextEdit1.Name = "RepositoryItemTextEdit1"
    Me.DockManager1.Form = Me
    Me.DockManager1.TopZIndexControls.AddRange(New String() {"DevExpress.XtraBars.BarDockControl", "System.Windows.Forms.StatusBar"})
    Me.lbAnno.AutoSize = True
    Me.lbAnno.BackColor = System.Drawing.Color.Transparent
    Me.lbAnno.Location = New System.Drawing.Point(5, 26)
    Me.lbAnno.Name = "lbAnno"
    Me.lbAnno.NTSDbField = ""
    Me.lbAnno.Size = New System.Drawing.Size(32, 13)
    Me.lbAnno.TabIndex = 137
    Me.lbAnno.Text = "Anno"
    Me.lbAnno.Tooltip = ""
    Me.lbAnno.UseMnemonic = False
    Me.lbPercEnasarco.AutoSize = True
    Me.lbPercEnasarco.BackColor = System.Drawing.Color.Transparent
    Me.lbPercEnasarco.Font = New System.Drawing.Font("Tahoma", 8.25!)
    Me.lbPercEnasarco.Location = New System.Drawing.Point(3, 118)
    Me.lbPercEnasarco.Name = "lbPercEnasarco"
    Me.lbPercEnasarco.NTSDbField = ""
    Me.lbPercEnasarco.Size = New System.Drawing.Size(51, 13)
    Me.lbPercEnasarco.TabIndex = 119
    Me.lbPercEnasarco.Text = "Enasarco"
    Me.lbPercEnasarco.Tooltip = ""
    Me.lbPercEnasarco.UseMnemonic = False
    Me.edPercEnasarco.Cursor = System.Windows.Forms.Cursors.Default
    Me.edPercEnasarco.Location = New System.Drawing.Point(135, 115)
    Me.edPercEnasarco.Name = "edPercEnasarco"
    Me.edPercEnasarco.NTSDbField = ""
    Me.edPercEnasarco.NTSFormat = "0"
    Me.edPercEnasarco.NTSForzaVisZoom = False
    Me.edPercEnasarco.NTSOldValue = ""
    Me.edPercEnasarco.Properties.Appearance.Options.UseTextOptions = True
    Me.edPercEnasarco.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
    Me.edPercEnasarco.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
    Me.edPercEnasarco.Properties.AppearanceDisabled.Options.UseForeColor = True
    Me.edPercEnasarco.Properties.AutoHeight = False
    Me.edPercEnasarco.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
    Me.edPercEnasarco.Properties.MaxLength = 65536
    Me.edPercEnasarco.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.edPercEnasarco.Size = New System.Drawing.Size(93, 20)
    Me.edPercEnasarco.TabIndex = 118
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.ClientSize = New System.Drawing.Size(747, 572)
    Me.Controls.Add(Me.tsBoll)
    Me.Controls.Add(Me.pnTestataTop)
    Me.Controls.Add(Me.barDockControlLeft)
    Me.Controls.Add(Me.barDockControlRight)
    Me.Controls.Add(Me.barDockControlBottom)
    Me.Controls.Add(Me.barDockControlTop)
    Me.Cursor = System.Windows.Forms.Cursors.Default
    Me.Name = "FRMPABOLL"
    Me.NTSLastControlFocussed = Me.grRighe
    Me.Text = "GESTIONE PARCELLE E NOTULE"
    CType(Me.dttSmartArt, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.pnTestataTop, System.ComponentModel.ISupportInitialize).EndInit()
    Me.pnTestataTop.ResumeLayout(False)
    CType(Me.pnTestataClforn, System.ComponentModel.ISupportInitialize).EndInit()
    Me.pnTestataClforn.ResumeLayout(False)
    Me.pnTestataClforn.PerformLayout()
    CType(Me.edEt_datdoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edEt_conto.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.fmDocumento, System.ComponentModel.ISupportInitialize).EndInit()
    Me.fmDocumento.ResumeLayout(False)
    CType(Me.cbTipoDoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edAnnoDoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edSerieDoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edNumDoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    Me.TabPage4.ResumeLayout(False)
    CType(Me.pnPage4, System.ComponentModel.ISupportInitialize).EndInit()
    Me.pnPage4.ResumeLayout(False)
    CType(Me.edEt_note.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    Me.TabPage3.ResumeLayout(False)
    CType(Me.pnTab3, System.ComponentModel.ISupportInitialize).EndInit()
    Me.pnTab3.ResumeLayout(False)
    CType(Me.pnPiedesx, System.ComponentModel.ISupportInitialize).EndInit()
    Me.pnPiedesx.ResumeLayout(False)
    Me.pnPiedesx.PerformLayout()
    CType(Me.fmAcconto, System.ComponentModel.ISupportInitialize).EndInit()
    Me.fmAcconto.ResumeLayout(False)
    Me.fmAcconto.PerformLayout()
    CType(Me.edEt_totacceva.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.fmPartita, System.ComponentModel.ISupportInitialize).EndInit()
    Me.fmPartita.ResumeLayout(False)
    Me.fmPartita.PerformLayout()
    CType(Me.edEt_alfpar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edEt_datpar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edEt_numpar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edEt_annpar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edEt_coddest.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.fmDoc, System.ComponentModel.ISupportInitialize).EndInit()
    Me.fmDoc.ResumeLayout(False)
    Me.fmDoc.PerformLayout()
    CType(Me.edEt_rtprogr.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edEt_datregef.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edEt_numprot.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edEt_nregiva.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edEt_numregef.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.fmFattura, System.ComponentModel.ISupportInitialize).EndInit()
    Me.fmFattura.ResumeLayout(False)
    Me.fmFattura.PerformLayout()
    CType(Me.edXx_alfftnotula.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edXx_numftnotula.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edXx_annftnotula.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.fmNotula, System.ComponentModel.ISupportInitialize).EndInit()
    Me.fmNotula.ResumeLayout(False)
    Me.fmNotula.PerformLayout()
    CType(Me.edEt_alffat.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edEt_datfat.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edEt_numfat.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edEt_annfat.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edEt_dittcli.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.fmSpese, System.ComponentModel.ISupportInitialize).EndInit()
    Me.fmSpese.ResumeLayout(False)
    Me.fmSpese.PerformLayout()
    CType(Me.edEt_dtinc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ckEt_vistato.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edEt_rimanenza.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edEt_abbuono.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edEt_pagato.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edEt_totDaPagare.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edEt_baserit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edEt_altriprev.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edEt_ritenut.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edEt_totdoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edEt_totimp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edEt_totimpon.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edEt_bolli.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edEt_nonsogg.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edEt_nonsoggiva.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edEt_speinc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edEt_spegen.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edEt_totaccscal.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edEt_compens.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edEt_abi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edEt_banc1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edEt_banc2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edEt_cab.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edEt_datapag.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edEt_codpaga.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edEt_codbanc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    Me.TabPage2.ResumeLayout(False)
    CType(Me.pnGriglia, System.ComponentModel.ISupportInitialize).EndInit()
    Me.pnGriglia.ResumeLayout(False)
    CType(Me.grRighe, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.grvRighe, System.ComponentModel.ISupportInitialize).EndInit()
    Me.TabPage1.ResumeLayout(False)
    CType(Me.pnPag1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.pnPag1.ResumeLayout(False)
    Me.pnPag1.PerformLayout()
    CType(Me.pnTestataSxTop, System.ComponentModel.ISupportInitialize).EndInit()
    Me.pnTestataSxTop.ResumeLayout(False)
    Me.pnTestataSxTop.PerformLayout()
    CType(Me.edEt_tipobf.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edEt_controp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edEt_riferim.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edEt_codese.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edEt_annoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edEt_codcaus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edEt_codrtac.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.fmAnalitica, System.ComponentModel.ISupportInitialize).EndInit()
    Me.fmAnalitica.ResumeLayout(False)
    Me.fmAnalitica.PerformLayout()
    CType(Me.edEt_subcommeca.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edEt_codcfam.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edEt_codcena.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edEt_commeca.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.fmPercentuali, System.ComponentModel.ISupportInitialize).EndInit()
    Me.fmPercentuali.ResumeLayout(False)
    Me.fmPercentuali.PerformLayout()
    CType(Me.edEt_perspegen.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edEt_cascom.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edEt_percomp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edEt_perrite.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.fmTratDoc, System.ComponentModel.ISupportInitialize).EndInit()
    Me.fmTratDoc.ResumeLayout(False)
    Me.fmTratDoc.PerformLayout()
    CType(Me.ckEt_versrt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ckEt_flspinc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ckEt_flspegen.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ckEt_flcascom.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ckEt_flboll.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.tsBoll, System.ComponentModel.ISupportInitialize).EndInit()
    Me.tsBoll.ResumeLayout(False)
    CType(Me.NtsBarManager1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.edPercEnasarco.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub

End Class
