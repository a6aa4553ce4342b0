Partial Class FRMPABOLL
     Inherits SytaVan.FRM__CHIL
    
    'Nota: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Public Overridable Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.pnTestataTop = New SytaVan.NTSPanel
        Me.pnTestataClforn = New SytaVan.NTSPanel
        Me.lbXx_conto = New SytaVan.NTSLabel
        Me.edEt_datdoc = New SytaVan.NTSTextBoxData
        Me.lbEt_datdoc = New SytaVan.NTSLabel
        Me.edEt_conto = New SytaVan.NTSTextBoxNum
        Me.lbEt_codlead = New SytaVan.NTSLabel
        Me.fmDocumento = New SytaVan.NTSGroupBox
        Me.cbTipoDoc = New SytaVan.NTSComboBox
        Me.edAnnoDoc = New SytaVan.NTSTextBoxNum
        Me.edSerieDoc = New SytaVan.NTSTextBoxStr
        Me.edNumDoc = New SytaVan.NTSTextBoxNum
        Me.TabPage4 = New SytaVan.NTSTabPage
        Me.pnPage4 = New SytaVan.NTSPanel
        Me.edEt_note = New SytaVan.NTSMemoBox
        Me.TabPage3 = New SytaVan.NTSTabPage
        Me.pnTab3 = New SytaVan.NTSPanel
        Me.pnPiedesx = New SytaVan.NTSPanel
        Me.lbEt_coddest = New SytaVan.NTSLabel
        Me.fmAcconto = New SytaVan.NTSGroupBox
        Me.edEt_totacceva = New SytaVan.NTSTextBoxNum
        Me.lbEt_totacceva = New SytaVan.NTSLabel
        Me.lbXx_coddest = New SytaVan.NTSLabel
        Me.fmPartita = New SytaVan.NTSGroupBox
        Me.edEt_alfpar = New SytaVan.NTSTextBoxStr
        Me.lbEt_datpar = New SytaVan.NTSLabel
        Me.lbEt_numpar = New SytaVan.NTSLabel
        Me.lbEt_annpar = New SytaVan.NTSLabel
        Me.edEt_datpar = New SytaVan.NTSTextBoxData
        Me.edEt_numpar = New SytaVan.NTSTextBoxNum
        Me.edEt_annpar = New SytaVan.NTSTextBoxNum
        Me.edEt_coddest = New SytaVan.NTSTextBoxNum
        Me.fmDoc = New SytaVan.NTSGroupBox
        Me.edEt_rtprogr = New SytaVan.NTSTextBoxNum
        Me.edEt_datregef = New SytaVan.NTSTextBoxData
        Me.lbEt_rtprogr = New SytaVan.NTSLabel
        Me.edEt_numprot = New SytaVan.NTSTextBoxNum
        Me.lbEt_numprot = New SytaVan.NTSLabel
        Me.edEt_nregiva = New SytaVan.NTSTextBoxNum
        Me.lbEt_nregiva = New SytaVan.NTSLabel
        Me.edEt_numregef = New SytaVan.NTSTextBoxNum
        Me.lbEt_numregef = New SytaVan.NTSLabel
        Me.lbEt_datregef = New SytaVan.NTSLabel
        Me.lbXx_dittcli = New SytaVan.NTSLabel
        Me.fmFattura = New SytaVan.NTSGroupBox
        Me.lbXx_annftnotula = New SytaVan.NTSLabel
        Me.edXx_alfftnotula = New SytaVan.NTSTextBoxStr
        Me.lbXx_numftnotula = New SytaVan.NTSLabel
        Me.edXx_numftnotula = New SytaVan.NTSTextBoxNum
        Me.edXx_annftnotula = New SytaVan.NTSTextBoxNum
        Me.fmNotula = New SytaVan.NTSGroupBox
        Me.edEt_alffat = New SytaVan.NTSTextBoxStr
        Me.lbEt_datfat = New SytaVan.NTSLabel
        Me.lbEt_numfat = New SytaVan.NTSLabel
        Me.lbEt_annfat = New SytaVan.NTSLabel
        Me.edEt_datfat = New SytaVan.NTSTextBoxData
        Me.edEt_numfat = New SytaVan.NTSTextBoxNum
        Me.edEt_annfat = New SytaVan.NTSTextBoxNum
        Me.cmdModifScad = New SytaVan.NTSButton
        Me.lbEt_dittcli = New SytaVan.NTSLabel
        Me.edEt_dittcli = New SytaVan.NTSTextBoxStr
        Me.fmSpese = New SytaVan.NTSGroupBox
        Me.lbRiga3 = New SytaVan.NTSLabel
        Me.lbRiga1 = New SytaVan.NTSLabel
        Me.edEt_dtinc = New SytaVan.NTSTextBoxData
        Me.ckEt_vistato = New SytaVan.NTSCheckBox
        Me.edEt_rimanenza = New SytaVan.NTSTextBoxNum
        Me.lbEt_rimanenza = New SytaVan.NTSLabel
        Me.edEt_abbuono = New SytaVan.NTSTextBoxNum
        Me.lbEt_abbuono = New SytaVan.NTSLabel
        Me.lbEt_dtinc = New SytaVan.NTSLabel
        Me.edEt_pagato = New SytaVan.NTSTextBoxNum
        Me.edEt_totDaPagare = New SytaVan.NTSTextBoxNum
        Me.lbEt_totDaPagare = New SytaVan.NTSLabel
        Me.edEt_baserit = New SytaVan.NTSTextBoxNum
        Me.edEt_altriprev = New SytaVan.NTSTextBoxNum
        Me.lbEt_altriprev = New SytaVan.NTSLabel
        Me.edEt_ritenut = New SytaVan.NTSTextBoxNum
        Me.lbEt_ritenut = New SytaVan.NTSLabel
        Me.edEt_totdoc = New SytaVan.NTSTextBoxNum
        Me.lbEt_totdoc = New SytaVan.NTSLabel
        Me.edEt_totimp = New SytaVan.NTSTextBoxNum
        Me.lbEt_totimp = New SytaVan.NTSLabel
        Me.edEt_totimpon = New SytaVan.NTSTextBoxNum
        Me.lbEt_totimpon = New SytaVan.NTSLabel
        Me.edEt_bolli = New SytaVan.NTSTextBoxNum
        Me.lbEt_bolli = New SytaVan.NTSLabel
        Me.edEt_nonsogg = New SytaVan.NTSTextBoxNum
        Me.lbEt_nonsogg = New SytaVan.NTSLabel
        Me.edEt_nonsoggiva = New SytaVan.NTSTextBoxNum
        Me.lbEt_nonsoggiva = New SytaVan.NTSLabel
        Me.edEt_speinc = New SytaVan.NTSTextBoxNum
        Me.lbEt_speinc = New SytaVan.NTSLabel
        Me.edEt_spegen = New SytaVan.NTSTextBoxNum
        Me.lbEt_spegen = New SytaVan.NTSLabel
        Me.edEt_totaccscal = New SytaVan.NTSTextBoxNum
        Me.lbEt_totaccscal = New SytaVan.NTSLabel
        Me.edEt_compens = New SytaVan.NTSTextBoxNum
        Me.lbEt_compens = New SytaVan.NTSLabel
        Me.lbRiga2 = New SytaVan.NTSLabel
        Me.edEt_abi = New SytaVan.NTSTextBoxNum
        Me.edEt_banc1 = New SytaVan.NTSTextBoxStr
        Me.lbEt_abi = New SytaVan.NTSLabel
        Me.edEt_banc2 = New SytaVan.NTSTextBoxStr
        Me.lbEt_cab = New SytaVan.NTSLabel
        Me.edEt_cab = New SytaVan.NTSTextBoxNum
        Me.lbEt_datapag = New SytaVan.NTSLabel
        Me.edEt_datapag = New SytaVan.NTSTextBoxData
        Me.edEt_codpaga = New SytaVan.NTSTextBoxNum
        Me.lbXx_codpaga = New SytaVan.NTSLabel
        Me.lbEt_codpaga = New SytaVan.NTSLabel
        Me.lbXx_codbanc = New SytaVan.NTSLabel
        Me.lbEt_codbanc = New SytaVan.NTSLabel
        Me.edEt_codbanc = New SytaVan.NTSTextBoxNum
        Me.TabPage2 = New SytaVan.NTSTabPage
        Me.pnGriglia = New SytaVan.NTSPanel
        Me.grRighe = New SytaVan.NTSGrid
        Me.grvRighe = New SytaVan.NTSGridView
        Me.ec_riga = New SytaVan.NTSGridColumn
        Me.ec_codvpar = New SytaVan.NTSGridColumn
        Me.ec_descr = New SytaVan.NTSGridColumn
        Me.ec_note = New SytaVan.NTSGridColumn
        Me.ec_valore = New SytaVan.NTSGridColumn
        Me.ec_unmis = New SytaVan.NTSGridColumn
        Me.ec_quant = New SytaVan.NTSGridColumn
        Me.ec_prezzo = New SytaVan.NTSGridColumn
        Me.ec_scont1 = New SytaVan.NTSGridColumn
        Me.ec_scont2 = New SytaVan.NTSGridColumn
        Me.ec_scont3 = New SytaVan.NTSGridColumn
        Me.ec_codiva = New SytaVan.NTSGridColumn
        Me.xxo_codiva = New SytaVan.NTSGridColumn
        Me.ec_controp = New SytaVan.NTSGridColumn
        Me.xxo_controp = New SytaVan.NTSGridColumn
        Me.ec_mariga = New SytaVan.NTSGridColumn
        Me.ec_stasino = New SytaVan.NTSGridColumn
        Me.ec_codcfam = New SytaVan.NTSGridColumn
        Me.xxo_codcfam = New SytaVan.NTSGridColumn
        Me.ec_commeca = New SytaVan.NTSGridColumn
        Me.xxo_commeca = New SytaVan.NTSGridColumn
        Me.ec_subcommeca = New SytaVan.NTSGridColumn
        Me.ec_contocontr = New SytaVan.NTSGridColumn
        Me.xxo_contocontr = New SytaVan.NTSGridColumn
        Me.ec_codcena = New SytaVan.NTSGridColumn
        Me.xxo_codcena = New SytaVan.NTSGridColumn
        Me.ec_datini = New SytaVan.NTSGridColumn
        Me.ec_datfin = New SytaVan.NTSGridColumn
        Me.ec_actipo = New SytaVan.NTSGridColumn
        Me.ec_acanno = New SytaVan.NTSGridColumn
        Me.ec_acserie = New SytaVan.NTSGridColumn
        Me.ec_acnum = New SytaVan.NTSGridColumn
        Me.ec_tiporiga = New SytaVan.NTSGridColumn
        Me.TabPage1 = New SytaVan.NTSTabPage
        Me.pnPag1 = New SytaVan.NTSPanel
        Me.pnTestataSxTop = New SytaVan.NTSPanel
        Me.lbEt_tipobf = New SytaVan.NTSLabel
        Me.lbXx_tipobf = New SytaVan.NTSLabel
        Me.edEt_tipobf = New SytaVan.NTSTextBoxNum
        Me.lbEt_riferim = New SytaVan.NTSLabel
        Me.lbEt_controp = New SytaVan.NTSLabel
        Me.lbXx_controp = New SytaVan.NTSLabel
        Me.edEt_controp = New SytaVan.NTSTextBoxNum
        Me.edEt_riferim = New SytaVan.NTSTextBoxStr
        Me.lbEt_codese = New SytaVan.NTSLabel
        Me.lbXx_codese = New SytaVan.NTSLabel
        Me.edEt_codese = New SytaVan.NTSTextBoxNum
        Me.lbEt_annoc = New SytaVan.NTSLabel
        Me.edEt_annoc = New SytaVan.NTSTextBoxNum
        Me.lbEt_codcaus = New SytaVan.NTSLabel
        Me.lbXx_codcaus = New SytaVan.NTSLabel
        Me.edEt_codcaus = New SytaVan.NTSTextBoxNum
        Me.lbEt_codrtac = New SytaVan.NTSLabel
        Me.lbXx_codrtac = New SytaVan.NTSLabel
        Me.edEt_codrtac = New SytaVan.NTSTextBoxNum
        Me.fmAnalitica = New SytaVan.NTSGroupBox
        Me.edEt_subcommeca = New SytaVan.NTSTextBoxStr
        Me.edEt_codcfam = New SytaVan.NTSTextBoxStr
        Me.lbXx_codcena = New SytaVan.NTSLabel
        Me.lbXx_commeca = New SytaVan.NTSLabel
        Me.lbXx_codcfam = New SytaVan.NTSLabel
        Me.lbEt_codcena = New SytaVan.NTSLabel
        Me.edEt_codcena = New SytaVan.NTSTextBoxNum
        Me.lbEt_commeca = New SytaVan.NTSLabel
        Me.edEt_commeca = New SytaVan.NTSTextBoxNum
        Me.lbEt_codcfam = New SytaVan.NTSLabel
        Me.fmPercentuali = New SytaVan.NTSGroupBox
        Me.lbEt_perspegen = New SytaVan.NTSLabel
        Me.edEt_perspegen = New SytaVan.NTSTextBoxNum
        Me.lbEt_cascom = New SytaVan.NTSLabel
        Me.edEt_cascom = New SytaVan.NTSTextBoxNum
        Me.lbEt_percomp = New SytaVan.NTSLabel
        Me.edEt_percomp = New SytaVan.NTSTextBoxNum
        Me.lbEt_perrite = New SytaVan.NTSLabel
        Me.edEt_perrite = New SytaVan.NTSTextBoxNum
        Me.fmTratDoc = New SytaVan.NTSGroupBox
        Me.ckEt_versrt = New SytaVan.NTSCheckBox
        Me.ckEt_flspinc = New SytaVan.NTSCheckBox
        Me.ckEt_flspegen = New SytaVan.NTSCheckBox
        Me.ckEt_flcascom = New SytaVan.NTSCheckBox
        Me.ckEt_flboll = New SytaVan.NTSCheckBox
        Me.tsBoll = New SytaVan.NTSTabControl
        Me.NtsBarManager1 = New SytaVan.NTSBarManager
        Me.tlbMain = New SytaVan.NTSBar
        Me.tlbNuovo = New SytaVan.NTSBarButtonItem
        Me.tlbApri = New SytaVan.NTSBarButtonItem
        Me.tlbSalva = New SytaVan.NTSBarButtonItem
        Me.tlbRipristina = New SytaVan.NTSBarButtonItem
        Me.tlbCancella = New SytaVan.NTSBarButtonItem
        Me.tlbZoom = New SytaVan.NTSBarButtonItem
        Me.tlbRecordCancella = New SytaVan.NTSBarButtonItem
        Me.tlbRecordRipristina = New SytaVan.NTSBarButtonItem
        Me.tlbMnuFile = New SytaVan.NTSBarSubItem
        Me.tlbFileNuovoDaNota = New SytaVan.NTSBarButtonItem
        Me.tlbDatiContabiliSintetici = New SytaVan.NTSBarButtonItem
        Me.tlbZoomBanche = New SytaVan.NTSBarButtonItem
        Me.tlbMnuRecord = New SytaVan.NTSBarSubItem
        Me.tlbCopiaRiga = New SytaVan.NTSBarMenuItem
        Me.tlbIncollaRiga = New SytaVan.NTSBarMenuItem
        Me.tlbInsRiga = New SytaVan.NTSBarMenuItem
        Me.tlbModificaTestoFatt = New SytaVan.NTSBarButtonItem
        Me.tlbAttivitaDaFatt = New SytaVan.NTSBarButtonItem
        Me.tlbAttivitaCollegate = New SytaVan.NTSBarButtonItem
        Me.tlbPrecAcconti = New SytaVan.NTSBarButtonItem
        Me.tlbStrumenti = New SytaVan.NTSBarSubItem
        Me.tlbRicaricaGreg = New SytaVan.NTSBarMenuItem
        Me.tlbOrdinaRighe = New SytaVan.NTSBarSubItem
        Me.tlbOrdinaRigheRiga = New SytaVan.NTSBarButtonItem
        Me.tlbOrdinaRigheVoceParc = New SytaVan.NTSBarButtonItem
        Me.tlbOrdinaRigheDescrizione = New SytaVan.NTSBarButtonItem
        Me.tlbOrdinaRigheCommessa = New SytaVan.NTSBarButtonItem
        Me.tlbRiordinarighe = New SytaVan.NTSBarMenuItem
        Me.tlbPersParc = New SytaVan.NTSBarMenuItem
        Me.tlbNumerazioni = New SytaVan.NTSBarMenuItem
        Me.tlbTabBolli = New SytaVan.NTSBarMenuItem
        Me.tlbImpostaStampante = New SytaVan.NTSBarButtonItem
        Me.tlbStampa = New SytaVan.NTSBarButtonItem
        Me.tlbStampaVideo = New SytaVan.NTSBarButtonItem
        Me.tlbStampaWord = New SytaVan.NTSBarButtonItem
        Me.tlbStampaPdf = New SytaVan.NTSBarButtonItem
        Me.tlbGuida = New SytaVan.NTSBarButtonItem
        Me.tlbEsci = New SytaVan.NTSBarButtonItem
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
        Me.tlbSeleziona = New SytaVan.NTSBarSubItem
        Me.RepositoryItemTextEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager
        Me.lbAnno = New SytaVan.NTSLabel
        Me.lbPercEnasarco = New SytaVan.NTSLabel
        Me.edPercEnasarco = New SytaVan.NTSTextBoxNum
        CType(Me.dttSmartArt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnTestataTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnTestataTop.SuspendLayout()
        CType(Me.pnTestataClforn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnTestataClforn.SuspendLayout()
        CType(Me.edEt_datdoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edEt_conto.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fmDocumento, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmDocumento.SuspendLayout()
        CType(Me.cbTipoDoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edAnnoDoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edSerieDoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edNumDoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.pnPage4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnPage4.SuspendLayout()
        CType(Me.edEt_note.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.pnTab3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnTab3.SuspendLayout()
        CType(Me.pnPiedesx, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnPiedesx.SuspendLayout()
        CType(Me.fmAcconto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmAcconto.SuspendLayout()
        CType(Me.edEt_totacceva.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fmPartita, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmPartita.SuspendLayout()
        CType(Me.edEt_alfpar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edEt_datpar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edEt_numpar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edEt_annpar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edEt_coddest.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fmDoc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmDoc.SuspendLayout()
        CType(Me.edEt_rtprogr.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edEt_datregef.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edEt_numprot.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edEt_nregiva.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edEt_numregef.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fmFattura, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmFattura.SuspendLayout()
        CType(Me.edXx_alfftnotula.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edXx_numftnotula.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edXx_annftnotula.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fmNotula, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmNotula.SuspendLayout()
        CType(Me.edEt_alffat.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edEt_datfat.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edEt_numfat.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edEt_annfat.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edEt_dittcli.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fmSpese, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmSpese.SuspendLayout()
        CType(Me.edEt_dtinc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckEt_vistato.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edEt_rimanenza.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edEt_abbuono.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edEt_pagato.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edEt_totDaPagare.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edEt_baserit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edEt_altriprev.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edEt_ritenut.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edEt_totdoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edEt_totimp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edEt_totimpon.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edEt_bolli.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edEt_nonsogg.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edEt_nonsoggiva.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edEt_speinc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edEt_spegen.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edEt_totaccscal.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edEt_compens.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edEt_abi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edEt_banc1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edEt_banc2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edEt_cab.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edEt_datapag.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edEt_codpaga.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edEt_codbanc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.pnGriglia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnGriglia.SuspendLayout()
        CType(Me.grRighe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvRighe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage1.SuspendLayout()
        CType(Me.pnPag1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnPag1.SuspendLayout()
        CType(Me.pnTestataSxTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnTestataSxTop.SuspendLayout()
        CType(Me.edEt_tipobf.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edEt_controp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edEt_riferim.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edEt_codese.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edEt_annoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edEt_codcaus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edEt_codrtac.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fmAnalitica, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmAnalitica.SuspendLayout()
        CType(Me.edEt_subcommeca.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edEt_codcfam.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edEt_codcena.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edEt_commeca.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fmPercentuali, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmPercentuali.SuspendLayout()
        CType(Me.edEt_perspegen.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edEt_cascom.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edEt_percomp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edEt_perrite.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fmTratDoc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmTratDoc.SuspendLayout()
        CType(Me.ckEt_versrt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckEt_flspinc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckEt_flspegen.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckEt_flcascom.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckEt_flboll.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tsBoll, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsBoll.SuspendLayout()
        CType(Me.NtsBarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edPercEnasarco.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'frmPopup
        '
        Me.frmPopup.Appearance.BackColor = System.Drawing.Color.Red
        Me.frmPopup.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.frmPopup.Appearance.Options.UseBackColor = True
        Me.frmPopup.Appearance.Options.UseImage = True
        '
        'frmAuto
        '
        Me.frmAuto.Appearance.BackColor = System.Drawing.Color.Black
        Me.frmAuto.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.frmAuto.Appearance.Options.UseBackColor = True
        Me.frmAuto.Appearance.Options.UseImage = True
        '
        'pnTestataTop
        '
        Me.pnTestataTop.AllowDrop = True
        Me.pnTestataTop.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnTestataTop.Appearance.Options.UseBackColor = True
        Me.pnTestataTop.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnTestataTop.Controls.Add(Me.pnTestataClforn)
        Me.pnTestataTop.Controls.Add(Me.fmDocumento)
        Me.pnTestataTop.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnTestataTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnTestataTop.Location = New System.Drawing.Point(0, 30)
        Me.pnTestataTop.Name = "pnTestataTop"
        Me.pnTestataTop.NTSActiveTrasparency = True
        Me.pnTestataTop.Size = New System.Drawing.Size(747, 81)
        Me.pnTestataTop.TabIndex = 41
        '
        'pnTestataClforn
        '
        Me.pnTestataClforn.AllowDrop = True
        Me.pnTestataClforn.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnTestataClforn.Appearance.Options.UseBackColor = True
        Me.pnTestataClforn.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnTestataClforn.Controls.Add(Me.lbXx_conto)
        Me.pnTestataClforn.Controls.Add(Me.edEt_datdoc)
        Me.pnTestataClforn.Controls.Add(Me.lbEt_datdoc)
        Me.pnTestataClforn.Controls.Add(Me.edEt_conto)
        Me.pnTestataClforn.Controls.Add(Me.lbEt_codlead)
        Me.pnTestataClforn.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnTestataClforn.Location = New System.Drawing.Point(207, 1)
        Me.pnTestataClforn.Name = "pnTestataClforn"
        Me.pnTestataClforn.NTSActiveTrasparency = True
        Me.pnTestataClforn.Size = New System.Drawing.Size(540, 75)
        Me.pnTestataClforn.TabIndex = 48
        '
        'lbXx_conto
        '
        Me.lbXx_conto.BackColor = System.Drawing.Color.Transparent
        Me.lbXx_conto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbXx_conto.Location = New System.Drawing.Point(188, 2)
        Me.lbXx_conto.Name = "lbXx_conto"
        Me.lbXx_conto.NTSDbField = ""
        Me.lbXx_conto.Size = New System.Drawing.Size(340, 67)
        Me.lbXx_conto.TabIndex = 89
        Me.lbXx_conto.Tooltip = ""
        Me.lbXx_conto.UseMnemonic = False
        '
        'edEt_datdoc
        '
        Me.edEt_datdoc.Cursor = System.Windows.Forms.Cursors.Hand
        Me.edEt_datdoc.Location = New System.Drawing.Point(99, 3)
        Me.edEt_datdoc.Name = "edEt_datdoc"
        Me.edEt_datdoc.NTSDbField = ""
        Me.edEt_datdoc.NTSForzaVisZoom = False
        Me.edEt_datdoc.NTSOldValue = ""
        Me.edEt_datdoc.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edEt_datdoc.Properties.Appearance.Options.UseBackColor = True
        Me.edEt_datdoc.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edEt_datdoc.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edEt_datdoc.Properties.AutoHeight = False
        Me.edEt_datdoc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edEt_datdoc.Properties.MaxLength = 65536
        Me.edEt_datdoc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEt_datdoc.Size = New System.Drawing.Size(85, 20)
        Me.edEt_datdoc.TabIndex = 87
        '
        'lbEt_datdoc
        '
        Me.lbEt_datdoc.AutoSize = True
        Me.lbEt_datdoc.BackColor = System.Drawing.Color.Transparent
        Me.lbEt_datdoc.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.lbEt_datdoc.Location = New System.Drawing.Point(6, 7)
        Me.lbEt_datdoc.Name = "lbEt_datdoc"
        Me.lbEt_datdoc.NTSDbField = ""
        Me.lbEt_datdoc.Size = New System.Drawing.Size(87, 13)
        Me.lbEt_datdoc.TabIndex = 85
        Me.lbEt_datdoc.Text = "Data Documento"
        Me.lbEt_datdoc.Tooltip = ""
        Me.lbEt_datdoc.UseMnemonic = False
        '
        'edEt_conto
        '
        Me.edEt_conto.Cursor = System.Windows.Forms.Cursors.Default
        Me.edEt_conto.Location = New System.Drawing.Point(99, 28)
        Me.edEt_conto.Name = "edEt_conto"
        Me.edEt_conto.NTSDbField = ""
        Me.edEt_conto.NTSFormat = "0"
        Me.edEt_conto.NTSForzaVisZoom = False
        Me.edEt_conto.NTSOldValue = ""
        Me.edEt_conto.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edEt_conto.Properties.Appearance.Options.UseBackColor = True
        Me.edEt_conto.Properties.Appearance.Options.UseTextOptions = True
        Me.edEt_conto.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edEt_conto.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edEt_conto.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edEt_conto.Properties.AutoHeight = False
        Me.edEt_conto.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edEt_conto.Properties.MaxLength = 65536
        Me.edEt_conto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEt_conto.Size = New System.Drawing.Size(85, 20)
        Me.edEt_conto.TabIndex = 88
        '
        'lbEt_codlead
        '
        Me.lbEt_codlead.AutoSize = True
        Me.lbEt_codlead.BackColor = System.Drawing.Color.Transparent
        Me.lbEt_codlead.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbEt_codlead.Location = New System.Drawing.Point(6, 31)
        Me.lbEt_codlead.Name = "lbEt_codlead"
        Me.lbEt_codlead.NTSDbField = ""
        Me.lbEt_codlead.Size = New System.Drawing.Size(85, 13)
        Me.lbEt_codlead.TabIndex = 86
        Me.lbEt_codlead.Text = "Codice cliente"
        Me.lbEt_codlead.Tooltip = ""
        Me.lbEt_codlead.UseMnemonic = False
        '
        'fmDocumento
        '
        Me.fmDocumento.AllowDrop = True
        Me.fmDocumento.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmDocumento.Appearance.Options.UseBackColor = True
        Me.fmDocumento.Controls.Add(Me.cbTipoDoc)
        Me.fmDocumento.Controls.Add(Me.edAnnoDoc)
        Me.fmDocumento.Controls.Add(Me.edSerieDoc)
        Me.fmDocumento.Controls.Add(Me.edNumDoc)
        Me.fmDocumento.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmDocumento.Location = New System.Drawing.Point(3, 3)
        Me.fmDocumento.Name = "fmDocumento"
        Me.fmDocumento.Size = New System.Drawing.Size(198, 73)
        Me.fmDocumento.TabIndex = 42
        Me.fmDocumento.Text = "Anno / serie / numero"
        '
        'cbTipoDoc
        '
        Me.cbTipoDoc.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbTipoDoc.DataSource = Nothing
        Me.cbTipoDoc.DisplayMember = ""
        Me.cbTipoDoc.Location = New System.Drawing.Point(9, 23)
        Me.cbTipoDoc.Name = "cbTipoDoc"
        Me.cbTipoDoc.NTSDbField = ""
        Me.cbTipoDoc.Properties.AutoHeight = False
        Me.cbTipoDoc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbTipoDoc.Properties.DropDownRows = 30
        Me.cbTipoDoc.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.cbTipoDoc.SelectedValue = ""
        Me.cbTipoDoc.Size = New System.Drawing.Size(177, 20)
        Me.cbTipoDoc.TabIndex = 43
        Me.cbTipoDoc.ValueMember = ""
        '
        'edAnnoDoc
        '
        Me.edAnnoDoc.Cursor = System.Windows.Forms.Cursors.Default
        Me.edAnnoDoc.EditValue = "2011"
        Me.edAnnoDoc.Location = New System.Drawing.Point(9, 47)
        Me.edAnnoDoc.Name = "edAnnoDoc"
        Me.edAnnoDoc.NTSDbField = ""
        Me.edAnnoDoc.NTSFormat = "0"
        Me.edAnnoDoc.NTSForzaVisZoom = False
        Me.edAnnoDoc.NTSOldValue = "2011"
        Me.edAnnoDoc.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edAnnoDoc.Properties.Appearance.Options.UseBackColor = True
        Me.edAnnoDoc.Properties.Appearance.Options.UseTextOptions = True
        Me.edAnnoDoc.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edAnnoDoc.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edAnnoDoc.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edAnnoDoc.Properties.AutoHeight = False
        Me.edAnnoDoc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edAnnoDoc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edAnnoDoc.Size = New System.Drawing.Size(54, 20)
        Me.edAnnoDoc.TabIndex = 42
        '
        'edSerieDoc
        '
        Me.edSerieDoc.Cursor = System.Windows.Forms.Cursors.Default
        Me.edSerieDoc.EditValue = " "
        Me.edSerieDoc.Location = New System.Drawing.Point(69, 47)
        Me.edSerieDoc.Name = "edSerieDoc"
        Me.edSerieDoc.NTSDbField = ""
        Me.edSerieDoc.NTSForzaVisZoom = False
        Me.edSerieDoc.NTSOldValue = " "
        Me.edSerieDoc.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edSerieDoc.Properties.Appearance.Options.UseBackColor = True
        Me.edSerieDoc.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edSerieDoc.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edSerieDoc.Properties.AutoHeight = False
        Me.edSerieDoc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edSerieDoc.Properties.MaxLength = 65536
        Me.edSerieDoc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edSerieDoc.Size = New System.Drawing.Size(45, 20)
        Me.edSerieDoc.TabIndex = 2
        '
        'edNumDoc
        '
        Me.edNumDoc.Cursor = System.Windows.Forms.Cursors.Default
        Me.edNumDoc.EditValue = "0"
        Me.edNumDoc.Location = New System.Drawing.Point(120, 47)
        Me.edNumDoc.Name = "edNumDoc"
        Me.edNumDoc.NTSDbField = ""
        Me.edNumDoc.NTSFormat = "0"
        Me.edNumDoc.NTSForzaVisZoom = False
        Me.edNumDoc.NTSOldValue = ""
        Me.edNumDoc.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edNumDoc.Properties.Appearance.Options.UseBackColor = True
        Me.edNumDoc.Properties.Appearance.Options.UseTextOptions = True
        Me.edNumDoc.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edNumDoc.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edNumDoc.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edNumDoc.Properties.AutoHeight = False
        Me.edNumDoc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edNumDoc.Properties.MaxLength = 65536
        Me.edNumDoc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edNumDoc.Size = New System.Drawing.Size(66, 20)
        Me.edNumDoc.TabIndex = 4
        '
        'TabPage4
        '
        Me.TabPage4.AllowDrop = True
        Me.TabPage4.Controls.Add(Me.pnPage4)
        Me.TabPage4.Enable = True
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(738, 431)
        Me.TabPage4.Text = "&4 - Note"
        '
        'pnPage4
        '
        Me.pnPage4.AllowDrop = True
        Me.pnPage4.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnPage4.Appearance.Options.UseBackColor = True
        Me.pnPage4.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnPage4.Controls.Add(Me.edEt_note)
        Me.pnPage4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnPage4.Location = New System.Drawing.Point(0, 0)
        Me.pnPage4.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnPage4.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnPage4.Name = "pnPage4"
        Me.pnPage4.NTSActiveTrasparency = True
        Me.pnPage4.Size = New System.Drawing.Size(738, 431)
        Me.pnPage4.TabIndex = 0
        '
        'edEt_note
        '
        Me.edEt_note.Cursor = System.Windows.Forms.Cursors.Default
        Me.edEt_note.Dock = System.Windows.Forms.DockStyle.Fill
        Me.edEt_note.Location = New System.Drawing.Point(0, 0)
        Me.edEt_note.Name = "edEt_note"
        Me.edEt_note.NTSDbField = ""
        Me.edEt_note.Properties.Appearance.BackColor = System.Drawing.Color.LightYellow
        Me.edEt_note.Properties.Appearance.Options.UseBackColor = True
        Me.edEt_note.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEt_note.Size = New System.Drawing.Size(738, 431)
        Me.edEt_note.TabIndex = 1
        '
        'TabPage3
        '
        Me.TabPage3.AllowDrop = True
        Me.TabPage3.Controls.Add(Me.pnTab3)
        Me.TabPage3.Enable = True
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(738, 431)
        Me.TabPage3.Text = "&3 - Piede"
        '
        'pnTab3
        '
        Me.pnTab3.AllowDrop = True
        Me.pnTab3.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnTab3.Appearance.Options.UseBackColor = True
        Me.pnTab3.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnTab3.Controls.Add(Me.pnPiedesx)
        Me.pnTab3.Controls.Add(Me.fmSpese)
        Me.pnTab3.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnTab3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnTab3.Location = New System.Drawing.Point(0, 0)
        Me.pnTab3.Name = "pnTab3"
        Me.pnTab3.NTSActiveTrasparency = True
        Me.pnTab3.Size = New System.Drawing.Size(738, 431)
        Me.pnTab3.TabIndex = 127
        Me.pnTab3.Text = "SolnonexPanel1"
        '
        'pnPiedesx
        '
        Me.pnPiedesx.AllowDrop = True
        Me.pnPiedesx.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnPiedesx.Appearance.Options.UseBackColor = True
        Me.pnPiedesx.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnPiedesx.Controls.Add(Me.lbEt_coddest)
        Me.pnPiedesx.Controls.Add(Me.fmAcconto)
        Me.pnPiedesx.Controls.Add(Me.lbXx_coddest)
        Me.pnPiedesx.Controls.Add(Me.fmPartita)
        Me.pnPiedesx.Controls.Add(Me.edEt_coddest)
        Me.pnPiedesx.Controls.Add(Me.fmDoc)
        Me.pnPiedesx.Controls.Add(Me.lbXx_dittcli)
        Me.pnPiedesx.Controls.Add(Me.fmFattura)
        Me.pnPiedesx.Controls.Add(Me.fmNotula)
        Me.pnPiedesx.Controls.Add(Me.cmdModifScad)
        Me.pnPiedesx.Controls.Add(Me.lbEt_dittcli)
        Me.pnPiedesx.Controls.Add(Me.edEt_dittcli)
        Me.pnPiedesx.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnPiedesx.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnPiedesx.Location = New System.Drawing.Point(0, 0)
        Me.pnPiedesx.Name = "pnPiedesx"
        Me.pnPiedesx.NTSActiveTrasparency = True
        Me.pnPiedesx.Size = New System.Drawing.Size(480, 431)
        Me.pnPiedesx.TabIndex = 153
        Me.pnPiedesx.Text = "SolnonexPanel1"
        '
        'lbEt_coddest
        '
        Me.lbEt_coddest.AutoSize = True
        Me.lbEt_coddest.BackColor = System.Drawing.Color.Transparent
        Me.lbEt_coddest.Location = New System.Drawing.Point(3, 11)
        Me.lbEt_coddest.Name = "lbEt_coddest"
        Me.lbEt_coddest.NTSDbField = ""
        Me.lbEt_coddest.Size = New System.Drawing.Size(106, 13)
        Me.lbEt_coddest.TabIndex = 144
        Me.lbEt_coddest.Text = "Destinazione diversa"
        Me.lbEt_coddest.Tooltip = ""
        Me.lbEt_coddest.UseMnemonic = False
        '
        'fmAcconto
        '
        Me.fmAcconto.AllowDrop = True
        Me.fmAcconto.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmAcconto.Appearance.Options.UseBackColor = True
        Me.fmAcconto.Controls.Add(Me.edEt_totacceva)
        Me.fmAcconto.Controls.Add(Me.lbEt_totacceva)
        Me.fmAcconto.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmAcconto.Location = New System.Drawing.Point(6, 60)
        Me.fmAcconto.Name = "fmAcconto"
        Me.fmAcconto.Size = New System.Drawing.Size(199, 51)
        Me.fmAcconto.TabIndex = 152
        Me.fmAcconto.Text = "Documento di acconto evaso"
        '
        'edEt_totacceva
        '
        Me.edEt_totacceva.Cursor = System.Windows.Forms.Cursors.Default
        Me.edEt_totacceva.Location = New System.Drawing.Point(107, 23)
        Me.edEt_totacceva.Name = "edEt_totacceva"
        Me.edEt_totacceva.NTSDbField = ""
        Me.edEt_totacceva.NTSFormat = "0"
        Me.edEt_totacceva.NTSForzaVisZoom = False
        Me.edEt_totacceva.NTSOldValue = ""
        Me.edEt_totacceva.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edEt_totacceva.Properties.Appearance.Options.UseBackColor = True
        Me.edEt_totacceva.Properties.Appearance.Options.UseTextOptions = True
        Me.edEt_totacceva.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edEt_totacceva.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edEt_totacceva.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edEt_totacceva.Properties.AutoHeight = False
        Me.edEt_totacceva.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edEt_totacceva.Properties.MaxLength = 65536
        Me.edEt_totacceva.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEt_totacceva.Size = New System.Drawing.Size(88, 20)
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
        InitializeComponentPart7()

    End Sub
    
End Class
