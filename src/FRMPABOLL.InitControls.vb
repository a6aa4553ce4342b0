' Sets up every control on the parcel/invoice form in one pass: toolbar icons, in-memory
' code/description tables for the combo boxes, labels, formats and ranges for the header editors
' and the row grid columns, disabled state for computed or linked fields, zoom and required-field
' flags, and finally the custom script hook. The work is bracketed by InitControlsBeginEndInit(Me,
' False) and InitControlsBeginEndInit(Me, True), and a wait cursor is shown throughout. The combo
' tables are local DataTables that stay alive only because controls keep references to them after
' binding. Any exception in the main block is passed to CLN__STD.GestError instead of propagating,
' so the form still finishes initialising.
Imports System.Data
Imports System.Data.SqlClient
Imports SytaVan.CLN__STD
Imports SytaVan.CLE__APP
Imports SytaVan.CLE__CLDAT
Imports SytaVan.CLNS__SEARCH
Imports SytaVan.CLNS__CLDAT
Imports System.Security.Cryptography
Imports DevExpress.XtraEditors.Repository
Imports SytaVan.CLNS__FORMS
Imports SytaVan.CLE__RILEV
Imports SytaVan.BEPABOLL.Global

Partial Public Class FRMPABOLL
    Inherits FRM__CHIL

#Region " Metodi Automatici"

    ''' <summary>
    ''' Init dei controlli
    ''' </summary>
    ''' <remarks></remarks>
    Public Overridable Sub InitControls()
        InitControlsBeginEndInit(Me, False)

        ' Five local code/description tables are built here; four are handed to controls below,
        ' which keep the references, so they outlive this method.
        Dim DtTipoDoc As New DataTable
        Dim DtFlgRgCns As New DataTable
        Dim DtTpRigaPrt As New DataTable
        Dim DtTpFtAcc As New DataTable
        Dim DtTrpPrz As New DataTable

        Try
            ' The inner Try covers only the toolbar glyph paths. An exception there is swallowed,
            ' and the rest of the setup still runs with whatever icons were already assigned.
            Try
                ' The wait cursor is reset to Default on both the normal path and the catch path,
                ' so it never stays on after this method.
                Cursor = Cursors.WaitCursor
                ' Each glyph path is oApp.ChildImageDir joined with a backslash and a file name,
                ' so every icon must sit directly in that folder.
                tlbNuovo.GlyphPath = oApp.ChildImageDir & "\new.gif"
                tlbApri.GlyphPath = oApp.ChildImageDir & "\open.gif"
                tlbSalva.GlyphPath = oApp.ChildImageDir & "\save.gif"
                tlbCancella.GlyphPath = oApp.ChildImageDir & "\delete.gif"
                tlbRipristina.GlyphPath = oApp.ChildImageDir & "\restore.gif"
                tlbZoom.GlyphPath = oApp.ChildImageDir & "\zoom.gif"
                tlbRecordCancella.GlyphPath = oApp.ChildImageDir & "\recdelete.gif"
                tlbRecordRipristina.GlyphPath = oApp.ChildImageDir & "\recrestore.gif"
                tlbStrumenti.GlyphPath = oApp.ChildImageDir & "\options.gif"
                tlbStampa.GlyphPath = oApp.ChildImageDir & "\print.gif"
                tlbStampaVideo.GlyphPath = oApp.ChildImageDir & "\prnscreen.gif"
                tlbStampaWord.GlyphPath = oApp.ChildImageDir & "\word.gif"
                tlbStampaPdf.GlyphPath = oApp.ChildImageDir & "\pdf.gif"
                tlbGuida.GlyphPath = oApp.ChildImageDir & "\help.gif"
                tlbEsci.GlyphPath = oApp.ChildImageDir & "\exit.gif"
            Catch ex As Exception
            End Try

            ' Runs after all glyph paths are assigned. If the inner Try stopped early, this still
            ' runs on whatever toolbar state exists.
            tlbMain.NTSSetToolTip()

            '------------------------------------------------------------------------------
            'inizializzo il contestuale sulla Griglia
            '------------------------------------------------------------------------------
            grvRighe.NTSMenuContext = tlbMnuRecord


            '------------------------------------------------------------------------------
            ' Carico la combo Tipo documento
            '------------------------------------------------------------------------------            

            DtTipoDoc.Columns.Add("cod", GetType(Integer))
            ' The document type table is the only one with an Integer "cod" column, so cbTipoDoc
            ' returns numeric values, while the other tables use one-character string codes.
            DtTipoDoc.Columns.Add("val", GetType(String))

            ' The combo lists rows in insertion order, not code order: code 6 appears second.
            ' Selecting "Fattura di acconto" gives cbTipoDoc a value of 6 through ValueMember
            ' "cod".
            DtTipoDoc.Rows.Add(1, "Fattura")
            DtTipoDoc.Rows.Add(6, "Fattura di acconto")
            DtTipoDoc.Rows.Add(2, "Nota di accredito/storno fattura")
            DtTipoDoc.Rows.Add(3, "Avviso di parcella/notula")
            DtTipoDoc.Rows.Add(4, "Nota di accredito")
            DtTipoDoc.Rows.Add(5, "Corrispettivo")

            ' AcceptChanges marks the hand-added rows as Unchanged, so the table starts with no
            ' pending changes once it is bound.
            DtTipoDoc.AcceptChanges()

            ' DataSource is set first, then ValueMember and DisplayMember name its "cod" and "val"
            ' columns. The combo stores the code and shows the description.
            cbTipoDoc.DataSource = DtTipoDoc
            cbTipoDoc.ValueMember = "cod"
            cbTipoDoc.DisplayMember = "val"

            DtFlgRgCns.Columns.Add("cod", GetType(String))
            DtFlgRgCns.Columns.Add("val", GetType(String))

            DtFlgRgCns.Rows.Add("S", "Si")
            DtFlgRgCns.Rows.Add("N", "No")
            DtFlgRgCns.Rows.Add("B", "Solo in bolla")
            DtFlgRgCns.Rows.Add("D", "Solo in fattura")
            DtFlgRgCns.Rows.Add("O", "Omaggi")
            DtFlgRgCns.Rows.Add("P", "Omaggi merce NC")
            DtFlgRgCns.Rows.Add("M", "Sconto merce")
            DtFlgRgCns.Rows.Add("X", "Sconto merce NP")

            DtFlgRgCns.AcceptChanges()


            ' Carico la combo Tipo riga parcella
            DtTpRigaPrt.Columns.Add("cod", GetType(String))
            ' Same "cod"/"val" layout as the other tables, with codes V, Q, P and X.
            DtTpRigaPrt.Columns.Add("val", GetType(String))

            DtTpRigaPrt.Rows.Add("V", "Valore")
            DtTpRigaPrt.Rows.Add("Q", "Quantità")
            DtTpRigaPrt.Rows.Add("P", "Qta e prezzo")
            DtTpRigaPrt.Rows.Add("X", "Qta e valore")

            DtTpRigaPrt.AcceptChanges()

            DtTpFtAcc.Columns.Add("cod", GetType(String))
            DtTpFtAcc.Columns.Add("val", GetType(String))

            ' The single-space code is the "(Nessuno)" choice, so a row with no linked advance
            ' document shows that text rather than nothing.
            DtTpFtAcc.Rows.Add(" ", "(Nessuno)")
            DtTpFtAcc.Rows.Add("1", "Fattura")
            DtTpFtAcc.Rows.Add("2", "Nota di accredito/storno fattura")
            DtTpFtAcc.Rows.Add("3", "Avviso di parcella/notula")
            DtTpFtAcc.Rows.Add("4", "Nota di accredito")
            DtTpFtAcc.Rows.Add("5", "Corrispettivo")
            DtTpFtAcc.AcceptChanges()

            DtTrpPrz.Columns.Add("cod", GetType(String))
            DtTrpPrz.Columns.Add("val", GetType(String))

            DtTrpPrz.Rows.Add("C", "Compenso")
            DtTrpPrz.Rows.Add("K", "Cassa commercialisti")
            DtTrpPrz.Rows.Add("S", "Spese generali")
            DtTrpPrz.Rows.Add("N", "Spese anticipate dallo studio")
            DtTrpPrz.Rows.Add("T", "Spese anticipate dal cliente")
            DtTrpPrz.AcceptChanges()

            '------------------------------------------------------------------------------
            'carica le label testata
            '------------------------------------------------------------------------------
            edEt_riferim.NTSSetParam(oMenu, oApp.Tr(Me, 129642919537601355, "Riferimenti"), 50)
            edEt_codcfam.NTSSetParamTabe(oMenu, oApp.Tr(Me, 129642919537757606, "Linea/famiglia"), 99, False)
            edEt_codcena.NTSSetParamTabe(oMenu, oApp.Tr(Me, 129642919538695112, "Centro"), 97)
            edEt_subcommeca.NTSSetParamTabe(oMenu, oApp.Tr(Me, 129642919539007614, "Sottocommessa"), 11, False)
            edEt_commeca.NTSSetParamTabe(oMenu, oApp.Tr(Me, 129642919539320116, "Commessa"), 10)
            ' The percentage editors share oApp.FormatSconti, a length of 6 and a range of -100 to
            ' 100, so negative percentages down to -100 are accepted.
            edEt_perspegen.NTSSetParam(oMenu, oApp.Tr(Me, 129642919539632618, "Perc. spese generali"), oApp.FormatSconti, 6, -100, 100)
            edEt_cascom.NTSSetParam(oMenu, oApp.Tr(Me, 129642919539945120, "Perc. cassa commercial."), oApp.FormatSconti, 6, -100, 100)
            edEt_percomp.NTSSetParam(oMenu, oApp.Tr(Me, 129642919540257622, "Percentuale compenso"), oApp.FormatSconti, 6, -100, 100)
            edEt_perrite.NTSSetParam(oMenu, oApp.Tr(Me, 129642919540570124, "Percentuale ritenuta"), oApp.FormatSconti, 6, -100, 100)
            ckEt_versrt.NTSSetParam(oMenu, oApp.Tr(Me, 129642919540882626, "Genera F24 intestato al cliente"), "S", "N")
            ckEt_flspinc.NTSSetParam(oMenu, oApp.Tr(Me, 129642919541038877, "Addebita spese incasso"), "S", "N")
            ckEt_flspegen.NTSSetParam(oMenu, oApp.Tr(Me, 129642919541195128, "Applica spese generali"), "S", "N")
            ckEt_flcascom.NTSSetParam(oMenu, oApp.Tr(Me, 129642919541351379, "Applica cassa commercialisti"), "S", "N")
            ckEt_flboll.NTSSetParam(oMenu, oApp.Tr(Me, 129642919541507630, "Addebita bolli"), "S", "N")
            edEt_codrtac.NTSSetParamTabe(oMenu, oApp.Tr(Me, 129645472337049143, "Tipo ass. riten. acconto"), 248)

            edEt_codcaus.NTSSetParamTabe(oMenu, oApp.Tr(Me, 129642919542132634, "Causale ricorrente"), 88)
            edEt_annoc.NTSSetParam(oMenu, oApp.Tr(Me, 129642919542601387, "Anno compet. certificaz."), "0", 4, 1900, 2099)
            edEt_codese.NTSSetParamTabe(oMenu, oApp.Tr(Me, 129642919542913889, "Esenzione Iva"), 110)
            edEt_controp.NTSSetParamTabe(oMenu, oApp.Tr(Me, 129642919543382642, "Contropartita"), 128)
            edEt_tipobf.NTSSetParamTabe(oMenu, oApp.Tr(Me, 129642919543851395, "Tipo bolla/fattura"), 283)
            edEt_dittcli.NTSSetParam(oMenu, oApp.Tr(Me, 129642919544476399, "Ditta di destinazione"), 0)
            ' Every series field in header, linked-document and search editors uses the same
            ' SerieMaxLen, so changing it changes all of them.
            edEt_alfpar.NTSSetParam(oMenu, oApp.Tr(Me, 129642919544945152, "Serie"), SerieMaxLen)
            edEt_datpar.NTSSetParam(oMenu, oApp.Tr(Me, 129642919545726407, "Data"), True)
            ' Document number allows 9 digits, 0 to 999999999; the search editor edNumDoc and grid
            ' column ec_acnum use the same limits.
            edEt_numpar.NTSSetParam(oMenu, oApp.Tr(Me, 129642919545882658, "Numero"), "0", 9, 0, 999999999)
            edEt_annpar.NTSSetParam(oMenu, oApp.Tr(Me, 129642919546038909, "Anno"), "0", 4, 0, 2099)
            edEt_datregef.NTSSetParam(oMenu, oApp.Tr(Me, 129642919546195160, "Data registrazione"), True)
            edEt_rtprogr.NTSSetParam(oMenu, oApp.Tr(Me, 129642919546351411, "Codice identificativo del compenso"), "0")
            edEt_numprot.NTSSetParam(oMenu, oApp.Tr(Me, 129642919546663913, "Numero protocollo"), "0")
            edEt_nregiva.NTSSetParam(oMenu, oApp.Tr(Me, 129642919546976415, "Numero registrazione Iva"), "0")
            edEt_numregef.NTSSetParam(oMenu, oApp.Tr(Me, 129642919547288917, "Numero registrazione"), "0")
            edXx_alfftnotula.NTSSetParam(oMenu, oApp.Tr(Me, 129642919547913921, "Serie"), SerieMaxLen)
            edXx_numftnotula.NTSSetParam(oMenu, oApp.Tr(Me, 129642919548382674, "Numero"), "0")
            edXx_annftnotula.NTSSetParam(oMenu, oApp.Tr(Me, 129642919548538925, "Anno"), "0")
            edEt_alffat.NTSSetParam(oMenu, oApp.Tr(Me, 129642919548695176, "Serie"), SerieMaxLen)
            edEt_datfat.NTSSetParam(oMenu, oApp.Tr(Me, 129642919549476431, "Data"), True)
            edEt_numfat.NTSSetParam(oMenu, oApp.Tr(Me, 129642919549632682, "Numero"), "0")
            edEt_annfat.NTSSetParam(oMenu, oApp.Tr(Me, 129642919549788933, "Anno"), "0")
            edEt_coddest.NTSSetParamTabe(oMenu, oApp.Tr(Me, 129645472714022481, "Destinazione diversa"), 8)
            edEt_coddest.CliePerDestdiv = edEt_conto

            edEt_banc2.NTSSetParam(oMenu, oApp.Tr(Me, 129642919550413937, "Banca2"), 50)
            edEt_cab.NTSSetParamTabe(oMenu, oApp.Tr(Me, 129642919550570188, "Codice CAB"), 49)
            edEt_banc1.NTSSetParam(oMenu, oApp.Tr(Me, 129642919550726439, "Banca1"), 50)
            edEt_abi.NTSSetParamTabe(oMenu, oApp.Tr(Me, 129642919551038941, "Codice ABI"), 48)
            ' Amount editors share oApp.FormatImporti, so totals, payments and charges all show
            ' the same number format.
            edEt_totacceva.NTSSetParam(oMenu, oApp.Tr(Me, 129642919551507694, "Totale acconto già saldato"), oApp.FormatImporti)
            edEt_datapag.NTSSetParam(oMenu, oApp.Tr(Me, 129642919551976447, "Data 1° pagamento"), True)
            edEt_codpaga.NTSSetParamTabe(oMenu, oApp.Tr(Me, 129642919552132698, "Pagamento"), 215)
            edEt_codbanc.NTSSetParamTabe(oMenu, oApp.Tr(Me, 129642919552913953, "Codice nostra banca"), 62)
            edEt_dtinc.NTSSetParam(oMenu, oApp.Tr(Me, 129642919553070204, "Data incasso"), True)
            ckEt_vistato.NTSSetParam(oMenu, oApp.Tr(Me, 129642919553226455, "Incassato"), "S", "N")
            edEt_rimanenza.NTSSetParam(oMenu, oApp.Tr(Me, 129642919553382706, "Rimanenza"), oApp.FormatImporti)
            edEt_abbuono.NTSSetParam(oMenu, oApp.Tr(Me, 129642919553695208, "Abbuono"), oApp.FormatImporti)
            edEt_pagato.NTSSetParam(oMenu, oApp.Tr(Me, 129642919554163961, "Pagato"), oApp.FormatImporti)
            edEt_totDaPagare.NTSSetParam(oMenu, oApp.Tr(Me, 129642919554320212, "Totale da pagare"), oApp.FormatImporti)
            edEt_baserit.NTSSetParam(oMenu, oApp.Tr(Me, 129642919554632714, "Ritenuta base"), oApp.FormatImporti)
            edEt_altriprev.NTSSetParam(oMenu, oApp.Tr(Me, 129642919555257718, "Enasarco/altri previdenziali"), oApp.FormatImporti)
            edEt_ritenut.NTSSetParam(oMenu, oApp.Tr(Me, 129642919555570220, "Ritenuta base"), oApp.FormatImporti)
            edEt_totdoc.NTSSetParam(oMenu, oApp.Tr(Me, 129642919555882722, "Totale documento"), oApp.FormatImporti)
            edEt_totimp.NTSSetParam(oMenu, oApp.Tr(Me, 129642919556195224, "Imposta"), oApp.FormatImporti)
            edEt_totimpon.NTSSetParam(oMenu, oApp.Tr(Me, 129642919556507726, "Imponibile"), oApp.FormatImporti)
            edEt_bolli.NTSSetParam(oMenu, oApp.Tr(Me, 129642919556820228, "Spese bolli"), oApp.FormatImporti)
            edEt_nonsogg.NTSSetParam(oMenu, oApp.Tr(Me, 129642919557132730, "Spese anticipate"), oApp.FormatImporti)
            edEt_nonsoggiva.NTSSetParam(oMenu, oApp.Tr(Me, 129642919557445232, "Cassa commercialisti"), oApp.FormatImporti)
            edEt_speinc.NTSSetParam(oMenu, oApp.Tr(Me, 129642919557757734, "Spese incasso"), oApp.FormatImporti)
            edEt_spegen.NTSSetParam(oMenu, oApp.Tr(Me, 129642919558070236, "Spese generali"), oApp.FormatImporti)
            edEt_totaccscal.NTSSetParam(oMenu, oApp.Tr(Me, 129642919558382738, "- Acconti"), oApp.FormatImporti)
            edEt_compens.NTSSetParam(oMenu, oApp.Tr(Me, 129642919558695240, "Compensi"), oApp.FormatImporti)
            edEt_note.NTSSetParam(oMenu, oApp.Tr(Me, 129642919558851491, "Note"), 0)
            edEt_datdoc.NTSSetParam(oMenu, oApp.Tr(Me, 129642919559788997, "Data Documento"), True)
            edEt_conto.NTSSetParamTabe(oMenu, oApp.Tr(Me, 129642919560101499, "Codice cliente"), 3)
            cbTipoDoc.NTSSetParam(oApp.Tr(Me, 129642919560257750, "Tipo documento"))
            edPercEnasarco.NTSSetParam(oMenu, oApp.Tr(Me, 130929402098954534, "Percentuale Enasarco"), oApp.FormatSconti)

            edEt_conto.nMaxLen = 11
            edEt_conto.Properties.MaxLength = 11

            ' These three editors set year, series and number (series not required) for the
            ' separate document search fields, apart from the header's own edEt_annpar,
            ' edEt_alfpar and edEt_numpar.
            edAnnoDoc.NTSSetParam(oMenu, oApp.Tr(Me, 129055176609336762, "Anno documento"), "0", 4, 1900, 2099)
            edSerieDoc.NTSSetParam(oMenu, oApp.Tr(Me, 129055176628714118, "Serie documento"), SerieMaxLen, False)
            edNumDoc.NTSSetParam(oMenu, oApp.Tr(Me, 129055176648091474, "Numero documento"), "0", 9, 0, 999999999)
            '------------------------------------------------------------------------------

            '------------------------------------------------------------------------------
            'carica le label di Griglia
            '------------------------------------------------------------------------------
            grvRighe.NTSSetParam(oMenu, oApp.Tr(Me, 129642919512601195, "Righe"))
            ' Grid columns are set with typed variants (NUM, STR, CHK, CMB, DATA and the Tabe
            ' forms), matched to each column's data type.
            ec_riga.NTSSetParamNUM(oMenu, oApp.Tr(Me, 129642919513694952, "Riga"), "0", 9, 0, 999999999)
            ' Rows take a voice code through a table lookup. Its description goes in ec_descr; the
            ' True flag passed to the description-style columns also appears on every xxo_ column.
            ec_codvpar.NTSSetParamSTRTabe(oMenu, oApp.Tr(Me, 129642919513851203, "Voce parc."), 305, False)
            ec_descr.NTSSetParamSTR(oMenu, oApp.Tr(Me, 129642919514007454, "Descrizione voce"), 50, True)

            ' ******************************************************************************
            ' Cerco di velocizzare aggiungendo la size della colonna
            ' 2008 07 26
            ' ******************************************************************************
            ec_note.NTSSetParamSTR(oMenu, oApp.Tr(Me, 129642919514163705, "Testo fattura"), 0, True)
            ' Numeric columns pass a format from oApp and a width of 15: amounts use
            ' FormatImporti, discounts FormatSconti, price FormatPrzUn, quantity FormatQta.
            ec_valore.NTSSetParamNUM(oMenu, oApp.Tr(Me, 129642919514319956, "Valore"), oApp.FormatImporti, 15)
            ec_unmis.NTSSetParamSTR(oMenu, oApp.Tr(Me, 129642919514476207, "U.M."), 3, False)
            ec_scont1.NTSSetParamNUM(oMenu, oApp.Tr(Me, 129642919514632458, "Sconto 1"), oApp.FormatSconti, 15)
            ec_prezzo.NTSSetParamNUM(oMenu, oApp.Tr(Me, 129642919514788709, "Prezzo"), oApp.FormatPrzUn, 15)
            ec_scont3.NTSSetParamNUM(oMenu, oApp.Tr(Me, 129642919514944960, "Sconto 3"), oApp.FormatSconti, 15)
            ec_scont2.NTSSetParamNUM(oMenu, oApp.Tr(Me, 129642919515101211, "Sconto 2"), oApp.FormatSconti, 15)
            ec_quant.NTSSetParamNUM(oMenu, oApp.Tr(Me, 129642919515257462, "Quantità"), oApp.FormatQta, 15)
            ec_codiva.NTSSetParamNUMTabe(oMenu, oApp.Tr(Me, 129642919515413713, "Cod. Iva"), 110)
            xxo_codiva.NTSSetParamSTR(oMenu, oApp.Tr(Me, 129642919515569964, "Descrizione  Iva"), 40, True)
            ec_controp.NTSSetParamNUMTabe(oMenu, oApp.Tr(Me, 129642919515726215, "Contropartita"), 128)
            xxo_controp.NTSSetParamSTR(oMenu, oApp.Tr(Me, 129642919515882466, "Descrizione controp."), 40, True)
            ec_mariga.NTSSetParamCHK(oMenu, oApp.Tr(Me, 129642919516038717, "Collegata riga attivit."), 1, 0)
            ' Binds DtFlgRgCns: "val" is shown in the cell and "cod" is stored, so the row keeps
            ' one letter such as "B" for "Solo in bolla".
            ec_stasino.NTSSetParamCMB(oMenu, oApp.Tr(Me, 129642919516194968, "Tipo stampa"), DtFlgRgCns, "val", "cod")
            ec_codcfam.NTSSetParamSTRTabe(oMenu, oApp.Tr(Me, 129642919516351219, "Linea CA"), 99, False)
            xxo_codcfam.NTSSetParamSTR(oMenu, oApp.Tr(Me, 129642919516507470, "Descrizione linea"), 50, True)
            ec_commeca.NTSSetParamNUMTabe(oMenu, oApp.Tr(Me, 129642919516663721, "Commessa CA"), 10)
            xxo_commeca.NTSSetParamSTR(oMenu, oApp.Tr(Me, 129642919516819972, "Descrizione comm."), 40, True)
            ec_subcommeca.NTSSetParamSTRTabe(oMenu, oApp.Tr(Me, 129642919516976223, "Sottocommessa"), 11, False)
            ec_contocontr.NTSSetParamNUMTabe(oMenu, oApp.Tr(Me, 129642919517288725, "Conto controp. CA"), 12)
            xxo_contocontr.NTSSetParamSTR(oMenu, oApp.Tr(Me, 129642919517444976, "Des.conto controp. CA"), 50, True)
            ec_codcena.NTSSetParamNUMTabe(oMenu, oApp.Tr(Me, 129642919517601227, "Centro CA"), 97)
            xxo_codcena.NTSSetParamSTR(oMenu, oApp.Tr(Me, 129642919517757478, "Descr.centro CA"), 40, True)
            ec_datini.NTSSetParamDATA(oMenu, oApp.Tr(Me, 129642919518069980, "Data in.comp.ec"), False)
            ec_datfin.NTSSetParamDATA(oMenu, oApp.Tr(Me, 129642919518226231, "Data fi.comp.ec"), False)
            ' Uses DtTpFtAcc in the same val/cod order. An unlinked row holds the single-space
            ' code and shows "(Nessuno)".
            ec_actipo.NTSSetParamCMB(oMenu, oApp.Tr(Me, 130371276367956724, "T.doc.fatt.acc."), DtTpFtAcc, "val", "cod")
            ' The linked advance-invoice year allows 0 to 9999 with 4 digits, a wider range than
            ' the header year fields.
            ec_acanno.NTSSetParamNUM(oMenu, oApp.Tr(Me, 129642919520257494, "Anno doc.fatt.acc."), "0", 4, 0, 9999)
            ec_acserie.NTSSetParamSTR(oMenu, oApp.Tr(Me, 129642919520413745, "Serie doc.fatt.acc."), SerieMaxLen, True)
            ec_acnum.NTSSetParamNUM(oMenu, oApp.Tr(Me, 129642919520569996, "N.doc.fatt.acc."), "0", 9, 0, 999999999)
            ' The row type column reads from DtTrpPrz; for example, choosing "Spese generali"
            ' stores "S".
            ec_tiporiga.NTSSetParamCMB(oMenu, oApp.Tr(Me, 130371282148945099, "Tipo riga parc."), DtTrpPrz, "val", "cod")

            ' Totals, charges, withholding and balance fields are disabled so the user cannot type
            ' into them on this form.
            edEt_compens.Enabled = False
            edEt_totaccscal.Enabled = False
            edEt_spegen.Enabled = False
            edEt_speinc.Enabled = False
            edEt_nonsoggiva.Enabled = False
            edEt_nonsogg.Enabled = False
            edEt_bolli.Enabled = False
            edEt_totimpon.Enabled = False
            edEt_totimp.Enabled = False
            edEt_totdoc.Enabled = False
            edEt_baserit.Enabled = False
            edEt_ritenut.Enabled = False
            edEt_totDaPagare.Enabled = False
            edEt_rimanenza.Enabled = False
            edEt_datapag.Enabled = False
            edEt_totacceva.Enabled = False
            ' Linked invoice and notula references (year, series, number, date) are disabled too,
            ' so they cannot be edited here.
            edEt_annfat.Enabled = False
            edEt_alffat.Enabled = False
            edEt_numfat.Enabled = False
            edEt_datfat.Enabled = False
            edXx_annftnotula.Enabled = False
            edXx_alfftnotula.Enabled = False
            edXx_numftnotula.Enabled = False
            ' Registration, VAT registration, protocol and compensation-identifier numbers are
            ' read-only for the user in the same way.
            edEt_datregef.Enabled = False
            edEt_numregef.Enabled = False
            edEt_nregiva.Enabled = False
            edEt_numprot.Enabled = False
            edEt_rtprogr.Enabled = False

            ' ******************************************************************************
            ' Modifiche per gestione zoom doppio click
            ' 2009 01 20
            ' ******************************************************************************
            edNumDoc.NTSForzaVisZoom = True
            ' The company field gets the "ZOOMDITTE" zoom, while edNumDoc is forced to show its
            ' zoom through NTSForzaVisZoom.
            edEt_dittcli.NTSSetParamZoom("ZOOMDITTE")

            ' ******************************************************************************
            ' Metto i campi in Stello giallo se richiesti
            ' 2013 03 06
            ' ******************************************************************************
            ec_codvpar.NTSSetRichiesto()
            ' Quantity, price, value, VAT code and contra-account are flagged as required
            ' alongside the voice code; the rows' main inputs are the ones flagged.
            ec_quant.NTSSetRichiesto()
            ec_prezzo.NTSSetRichiesto()
            ec_valore.NTSSetRichiesto()
            ec_codiva.NTSSetRichiesto()
            ec_controp.NTSSetRichiesto()


            '------------------------------------------------------------------------------
            'Script Personalizzati da ADD_EVENTI (Tabella _OGGETTI) 
            '------------------------------------------------------------------------------
            NTSScriptExec("InitControls", Me, Nothing)
            '------------------------------------------------------------------------------

            Cursor = Cursors.Default
        Catch ex As Exception
            ' The cursor is reset before the error is reported, so it is already back to normal
            ' while any error message is shown.
            Cursor = Cursors.Default
            ' The final True argument and the oApp error info and log file settings are passed to
            ' the shared handler. Execution then continues to the closing init call.
            CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

        InitControlsBeginEndInit(Me, True)

    End Sub

#End Region

End Class
