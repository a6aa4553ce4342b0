Partial Class FRMPABOLL
    Inherits FRM__CHIL

#Region " Codice generato da Progettazione Windows Form "


    Public WithEvents tlbRecordRipristina As NTSBarButtonItem
    Public WithEvents tlbMnuRecord As NTSBarSubItem
    Public WithEvents tlbStampa As NTSBarButtonItem
    Public WithEvents tlbStampaVideo As NTSBarButtonItem
    Public WithEvents tlbStampaWord As NTSBarButtonItem
    Public WithEvents tlbStampaPdf As NTSBarButtonItem
    Public WithEvents tlbGuida As NTSBarButtonItem
    Public WithEvents tlbEsci As NTSBarButtonItem
    Public WithEvents tlbStrumenti As NTSBarSubItem
    Public WithEvents tlbImpostaStampante As NTSBarButtonItem
    Public WithEvents tlbDatiContabiliSintetici As NTSBarButtonItem
    Public WithEvents tlbMnuFile As NTSBarSubItem
    Public WithEvents DockManager1 As DevExpress.XtraBars.Docking.DockManager
    Public WithEvents grRighe As SytaVan.NTSGrid
    Public WithEvents grvRighe As SytaVan.NTSGridView
    Public WithEvents ec_riga As SytaVan.NTSGridColumn
    Public WithEvents ec_note As SytaVan.NTSGridColumn
    Public WithEvents ec_valore As SytaVan.NTSGridColumn
    Public WithEvents ec_unmis As SytaVan.NTSGridColumn
    Public WithEvents ec_scont1 As SytaVan.NTSGridColumn
    Public WithEvents ec_prezzo As SytaVan.NTSGridColumn
    Public WithEvents ec_scont3 As SytaVan.NTSGridColumn
    Public WithEvents ec_scont2 As SytaVan.NTSGridColumn
    Public WithEvents ec_quant As SytaVan.NTSGridColumn
    Public WithEvents ec_codiva As SytaVan.NTSGridColumn
    Public WithEvents xxo_codiva As SytaVan.NTSGridColumn
    Public WithEvents xxo_controp As SytaVan.NTSGridColumn
    Public WithEvents ec_mariga As SytaVan.NTSGridColumn
    Public WithEvents xxo_codcfam As SytaVan.NTSGridColumn
    Public WithEvents ec_commeca As SytaVan.NTSGridColumn
    Public WithEvents ec_subcommeca As SytaVan.NTSGridColumn
    Public WithEvents ec_contocontr As SytaVan.NTSGridColumn
    Public WithEvents xxo_contocontr As SytaVan.NTSGridColumn
    Public WithEvents ec_codcena As SytaVan.NTSGridColumn
    Public WithEvents xxo_codcena As SytaVan.NTSGridColumn
    Public WithEvents ec_datini As SytaVan.NTSGridColumn
    Public WithEvents ec_datfin As SytaVan.NTSGridColumn
    Public WithEvents tlbRicaricaGreg As NTSBarMenuItem
    Public WithEvents tlbPersParc As NTSBarMenuItem
    Public WithEvents tlbNumerazioni As NTSBarMenuItem
    Public WithEvents tlbTabBolli As NTSBarMenuItem
    Public WithEvents tlbCopiaRiga As NTSBarMenuItem
    Public WithEvents tlbIncollaRiga As NTSBarMenuItem
    Public WithEvents tlbInsRiga As NTSBarMenuItem
    Public WithEvents pnPag1 As SytaVan.NTSPanel
    Public WithEvents lbEt_dittcli As SytaVan.NTSLabel
    Public WithEvents edEt_conto As SytaVan.NTSTextBoxNum
    Public WithEvents edEt_datdoc As NTSTextBoxData
    Public WithEvents lbEt_codlead As NTSLabel
    Public WithEvents lbEt_datdoc As NTSLabel
    Public WithEvents lbXx_conto As NTSLabel
    Public WithEvents ec_controp As NTSGridColumn
    Public WithEvents ec_stasino As NTSGridColumn
    Public WithEvents ec_codcfam As NTSGridColumn
    Public WithEvents xxo_commeca As NTSGridColumn
    Public WithEvents ec_actipo As NTSGridColumn
#End Region

End Class
