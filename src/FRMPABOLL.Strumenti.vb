' Toolbar handlers for a billing-document form, working on the business object oCleBoll: its
' header table dttET (always read at row 0) and its body rows in the "CORPO" table of dsBoll,
' shown in grvRighe. Most handlers check the focus or the current row, save the current body row
' through RecordSalva, and then change the tables, open a zoom or modal form, or start another
' child program through oMenu.RunChild. Copy and paste share lRigaCopiata, so "Copia riga" must
' run before "Incolla riga". Every handler except the printer setup sends exceptions to
' CLN__STD.GestError.
Partial Public Class FRMPABOLL
  Inherits FRM__CHIL

#Region " Dichiarazioni property e variabili "

#End Region

#Region " Gestione eventi tool bar "

  ''' <summary>
  ''' Opens the summary accounting view for the document's customer account. It builds a CLE__DCST
  ''' parameter object from the header row and passes it to FRMCGDCST inside a CLE__CLDP carrier.
  ''' </summary>
  Public Overridable Sub tlbDatiContabiliSintetici_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbDatiContabiliSintetici.ItemClick

    Dim oCleDcst As New CLE__CLDP
    Dim oParam As New CLE__DCST
    Try

      ' With no account (a value of 0) there is nothing to show, so the handler stops quietly.
      If CLN__STD.NTSCInt(Me.edEt_conto.Text) = 0 Then Exit Sub

      ' Totals are recalculated first so that the edEt_totdoc value passed below as today's amount
      ' is up to date; if the calculation fails, nothing is opened.
      If oCleBoll.CalcolaTotali() = False Then Exit Sub

      ' Routine per la visualizzazione dei dati contabili sintetici del cliente-conto
      Dim lEscomp As Integer
      ' EscompFromDate fills lEscomp by reference with the company's accounting year for the
      ' document date.
      oMenu.EscompFromDate(DittaCorrente, CLN__STD.NTSCDate(oCleBoll.dttET.Rows(0).Item("et_datdoc")), lEscomp, Nothing)

      With oParam
        .lConto = CLN__STD.NTSCInt(oCleBoll.dttET.Rows(0).Item("et_conto"))

        .nEscomp = lEscomp
        .strData = CLN__STD.NTSCDate(oCleBoll.dttET.Rows(0).Item("et_datdoc")).ToShortDateString

        ' Asks the target to run credit-limit, unpaid-item and payment-statistics checks, with no
        ' transaction table supplied.
        .bControllaFido = True
        .bControllaInsoluti = True
        .bStatPagamenti = True

        .dttMmtrans = Nothing

        .dImpOdierno = CLN__STD.NTSCDec(Me.edEt_totdoc.Text)

        ' An existing document (not bNew) is flagged as already open, and its type, year, series
        ' and number identify it to the target.
        .bOpendoc = Not oCleBoll.bNew

        .strTipork = oCleBoll.dttET.Rows(0).Item("et_tipork").ToString
        .nAnno = CLN__STD.NTSCInt(oCleBoll.dttET.Rows(0).Item("et_anno"))
        .strSerie = oCleBoll.dttET.Rows(0).Item("et_serie").ToString
        .lNumdoc = CLN__STD.NTSCInt(oCleBoll.dttET.Rows(0).Item("et_numdoc"))

        .bBlocca = False
        .bVisForm = True
        .bVismess = True
      End With

      oCleDcst.ctlPar1 = oParam
      oCleDcst.Ditta = DittaCorrente
      oCleDcst.strNomProg = "BNPABOLL"

      ' The carrier oCleDcst holds the parameters, company and calling program name; it is handed
      ' to the child form as its argument.
      oMenu.RunChild("SytaVan", "FRMCGDCST", _
                     "", DittaCorrente, "", _
                     "BNCGDCST", oCleDcst, "", _
                     True, True)

    Catch ex As Exception
      CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try

  End Sub

  ''' <summary>
  ''' Lets the user pick one of the customer's banks and writes ABI, CAB and both bank description
  ''' fields into the header row.
  ''' </summary>
  Public Overridable Sub tlbZoomBanche_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbZoomBanche.ItemClick

    Dim oRecZoom As New CLE__PATB
    Try
      ' Focus moves to the tab control when an account or bank editor has it, so that no editor is
      ' mid-edit while the zoom writes the same header fields below.
      If Me.edEt_conto.Focused Or Me.edEt_abi.Focused Or Me.edEt_cab.Focused _
         Or Me.edEt_banc1.Focused Or Me.edEt_banc2.Focused Then
        Me.tsBoll.Focus()
      End If

      ' The zoom is filtered by the account number, normalised to integer text.
      NTSZOOM.strIn = CLN__STD.NTSCInt(edEt_conto.Text).ToString
      NTSZOOM.ZoomStrIn("ZOOMCLIBANC", DittaCorrente, oRecZoom)

      ' An ABI of 0 is treated as no selection, and the header is left unchanged.
      If Not oRecZoom.nAbi = 0 Then
        oCleBoll.dttET.Rows(0).Item("et_abi") = CLN__STD.NTSCInt(oRecZoom.nAbi).ToString
        oCleBoll.dttET.Rows(0).Item("et_cab") = CLN__STD.NTSCInt(oRecZoom.nCab).ToString
        oCleBoll.dttET.Rows(0).Item("et_banc1") = oRecZoom.strBanc1
        oCleBoll.dttET.Rows(0).Item("et_banc2") = oRecZoom.strBanc2
      End If

    Catch ex As Exception
      CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try

  End Sub


  ''' <summary>
  ''' Records which body row is to be copied later by tlbIncollaRiga; nothing is duplicated here.
  ''' </summary>
  Public Overridable Sub tlbCopiaRiga_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbCopiaRiga.ItemClick

    Try
      ' controllo che l'utente sia posizionato sulla griglia delle righe degli articoli
      If grRighe.ContainsFocus = False Then
        oApp.MsgBoxErr(oApp.Tr(Me, 129055183611415758, "Posizionarsi nella griglia del corpo del documento sulla riga da copiare"))
        Exit Sub
      End If

      ' controllo che l'utente sia posizionato sulla riga da copiare
      If grvRighe.NTSGetCurrentDataRow() Is Nothing Then
        oApp.MsgBoxErr(oApp.Tr(Me, 129055183715040006, "Posizionarsi nella griglia del corpo del documento sulla riga da copiare"))
        Exit Sub
      End If

      ' salvataggio dati
      ValidaLastControl()
      ' The pending edit is validated and the current row saved first; if saving fails, the copy
      ' marker keeps its previous value.
      If oCleBoll.RecordSalva(dcBollRighe.Position, False, Nothing) = False Then Exit Sub

      ' Only the row number ec_riga is remembered, so the paste reads the row's saved values as
      ' they are at paste time, not a snapshot.
      lRigaCopiata = CLN__STD.NTSCInt(Me.grvRighe.NTSGetCurrentDataRow().Item("ec_riga"))

    Catch ex As Exception
      CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try

  End Sub

  ''' <summary>
  ''' Appends a new body row that takes most line-item fields from the row last marked by "Copia
  ''' riga".
  ''' </summary>
  Public Overridable Sub tlbIncollaRiga_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbIncollaRiga.ItemClick

    Dim dttmpRowsArt() As DataRow = Nothing
    Dim oRowCopiata As DataRow
    Try
      ' lRigaCopiata of 0 means no copy has been made yet.
      If Me.lRigaCopiata = 0 Then
        oApp.MsgBoxErr(oApp.Tr(Me, 129055183823665726, "Utilizzare prima la funzione 'Copia riga'"))
        Exit Sub
      End If

      ' controllo che l'utente sia posizionato sulla griglia delle righe degli articoli anche se in modalita inserimento
      If grRighe.ContainsFocus = False Or grvRighe.NTSGetCurrentDataRow() IsNot Nothing Then
        oApp.MsgBoxErr(oApp.Tr(Me, 129055183940731430, "Posizionarsi sull'ultima riga della griglia del corpo del documento"))
        Exit Sub
      End If

      ' The copied row is looked up again by number; if it has been deleted since the copy, the
      ' array is empty and the paste is refused.
      dttmpRowsArt = oCleBoll.dttEC.Select("ec_riga = " & Me.lRigaCopiata.ToString)

      If dttmpRowsArt.Length = 0 Then
        oApp.MsgBoxErr(oApp.Tr(Me, 129055184034040142, "Impossibile incollare la riga: non è stata trovata la riga n° |" & lRigaCopiata.ToString & "| copiata."))
        Exit Sub
      End If

      ' bInIncollaRiga stays true while the row is built and saved; the Finally block clears it on
      ' every path, including errors.
      oCleBoll.bInIncollaRiga = True

      dsBoll.Tables("CORPO").Rows.Add(dsBoll.Tables("CORPO").NewRow)
      oRowCopiata = dsBoll.Tables("CORPO").Rows(dsBoll.Tables("CORPO").Rows.Count - 1)

      ' codditt is first set to a placeholder so that the final assignment is always a change of
      ' value, even if the new row already holds the current company.
      oRowCopiata("codditt") = "."
      oRowCopiata("codditt") = DittaCorrente
      ' Only the columns listed here are carried over; ec_riga is not copied, so the new row does
      ' not reuse the source row's number.
      oRowCopiata("ec_codvpar") = dttmpRowsArt(0)("ec_codvpar")
      oRowCopiata("ec_unmis") = dttmpRowsArt(0)("ec_unmis")
      oRowCopiata("ec_descr") = dttmpRowsArt(0)("ec_descr")
      oRowCopiata("ec_quant") = dttmpRowsArt(0)("ec_quant")
      oRowCopiata("ec_prezzo") = dttmpRowsArt(0)("ec_prezzo")
      oRowCopiata("ec_scont1") = dttmpRowsArt(0)("ec_scont1")
      oRowCopiata("ec_scont2") = dttmpRowsArt(0)("ec_scont2")
      oRowCopiata("ec_scont3") = dttmpRowsArt(0)("ec_scont3")
      oRowCopiata("ec_valore") = dttmpRowsArt(0)("ec_valore")
      oRowCopiata("ec_codiva") = dttmpRowsArt(0)("ec_codiva")
      oRowCopiata("ec_note") = dttmpRowsArt(0)("ec_note")
      oRowCopiata("ec_controp") = dttmpRowsArt(0)("ec_controp")
      oRowCopiata("ec_contocontr") = dttmpRowsArt(0)("ec_contocontr")
      oRowCopiata("ec_stasino") = dttmpRowsArt(0)("ec_stasino")
      oRowCopiata("ec_contropac") = dttmpRowsArt(0)("ec_contropac")
      oRowCopiata("ec_contoconac") = dttmpRowsArt(0)("ec_contoconac")
      oRowCopiata("ec_codcfam") = dttmpRowsArt(0)("ec_codcfam")

      oRowCopiata("ec_commeca") = dttmpRowsArt(0)("ec_commeca")
      oRowCopiata("ec_subcommeca") = dttmpRowsArt(0)("ec_subcommeca")
      oRowCopiata("ec_codcena") = dttmpRowsArt(0)("ec_codcena")
      oRowCopiata("ec_mariga") = dttmpRowsArt(0)("ec_mariga")
      oRowCopiata("ec_datini") = dttmpRowsArt(0)("ec_datini")
      oRowCopiata("ec_datfin") = dttmpRowsArt(0)("ec_datfin")

      oRowCopiata = Nothing

      ' The last row of dttEC is saved, and the grid then moves to the last row.
      oCleBoll.RecordSalva(oCleBoll.dttEC.Rows.Count - 1, False, Nothing)

      grvRighe.MoveLast()
    Catch ex As Exception
      CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    Finally
      oCleBoll.bInIncollaRiga = False
    End Try

  End Sub

  ''' <summary>
  ''' Inserts an empty body row numbered halfway between the focused row and the row with the next
  ''' lower number. Example: focused row 20 and previous row 10 give 15; with no lower row, 10 gives
  ''' 5.
  ''' </summary>
  Public Overridable Sub tlbInsRiga_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbInsRiga.ItemClick

    Dim nRigaPrec As Integer = 0
    Dim lRigaToDiv As Integer = 0
    Dim dttmpRowsArt() As DataRow = Nothing
    Dim nContaRighe As Integer = 0

    Try
      ' An empty body has no row to insert before.
      If dsBoll.Tables("CORPO").Rows.Count = 0 Then Exit Sub

      If grvRighe.FocusedRowHandle < 0 Then
        oApp.MsgBoxErr(oApp.Tr(Me, 129055184125629598, "Posizionarsi prima su una riga già compilata"))
        Exit Sub
      Else

        Me.Cursor = Cursors.WaitCursor

        ' The focused row is saved before its number is read; a failed save cancels the insert.
        If oCleBoll.RecordSalva(dcBollRighe.Position, False, Nothing) = False Then Exit Sub

        ' Sorting descending makes element 0 the closest lower row number; when there is none,
        ' nRigaPrec stays 0.
        dttmpRowsArt = dsBoll.Tables.Item("CORPO").Select("ec_riga < " & CLN__STD.NTSCInt(Me.grvRighe.NTSGetCurrentDataRow().Item("ec_riga")).ToString, "ec_riga DESC")

        If dttmpRowsArt.Length > 0 Then nRigaPrec = CLN__STD.NTSCInt(dttmpRowsArt(0)("ec_riga"))

        ' Fix truncates the midpoint. Example: rows 10 and 11 give Fix(0.5 + 10) = 10, which
        ' already exists, so the check below refuses the insert.
        lRigaToDiv = CLN__STD.NTSCInt(Fix(CLN__STD.NTSCDec((CLN__STD.NTSCInt(Me.grvRighe.NTSGetCurrentDataRow().Item("ec_riga")) - nRigaPrec) / 2) + nRigaPrec))

        If dsBoll.Tables.Item("CORPO").Select("ec_riga = " & lRigaToDiv.ToString).Length > 0 Then
          oApp.MsgBoxErr(oApp.Tr(Me, 129055184230816806, "Impossibile inserire una riga intermedia; riga |" & lRigaToDiv.ToString & "| già presente nel corpo del documento"))
          Exit Sub
        End If

        dsBoll.Tables.Item("CORPO").Rows.Add(dsBoll.Tables.Item("CORPO").NewRow)
        dsBoll.Tables.Item("CORPO").Rows.Item(dsBoll.Tables.Item("CORPO").Rows.Count - 1).Item("codditt") = "."
        dsBoll.Tables.Item("CORPO").Rows.Item(dsBoll.Tables.Item("CORPO").Rows.Count - 1).Item("codditt") = DittaCorrente

        dsBoll.Tables.Item("CORPO").Rows.Item(dsBoll.Tables.Item("CORPO").Rows.Count - 1).Item("ec_riga") = lRigaToDiv

        ' Steps the row counter back by one increment; the inserted row carries its own midpoint
        ' number rather than the next counter value.
        oCleBoll.lCrighe -= oCleBoll.nIncremContatoreRiga

        ' Scans the visible grid rows for the new number, focuses that row and marks its DataRow
        ' as Added so that it is treated as a new row.
        For nContaRighe = 0 To grvRighe.RowCount - 1
          If CLN__STD.NTSCInt(grvRighe.GetRowCellValue(nContaRighe, "ec_riga")) = lRigaToDiv Then
            grvRighe.FocusedRowHandle = nContaRighe
            grvRighe.NTSGetCurrentDataRow.SetAdded()
            Exit For
          End If
        Next
      End If


    Catch ex As Exception
      CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    Finally
      Me.Cursor = Cursors.Default
    End Try

  End Sub

  ''' <summary>
  ''' Edits the focused row's note text in the modal message form and writes it back only when the
  ''' user confirms.
  ''' </summary>
  Public Overridable Sub tlbModificaTestoFatt_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbModificaTestoFatt.ItemClick

    Dim oFrm As FRM__MSG1
    Try
      ' The note column must be visible, because the value is read and written through that grid
      ' column.
      If Not Me.grvRighe.Columns("ec_note").Visible Then
        oApp.MsgBoxErr(oApp.Tr(Me, 128557689742844788, "La colonna 'NOTE' non è visibile; impossibile visualizzarne il contenuto"))
        Exit Sub
      End If

      If grvRighe.NTSGetCurrentDataRow() Is Nothing Then
        oApp.MsgBoxErr(oApp.Tr(Me, 128557689491840788, "Posizionarsi su una riga contenente un articolo"))
        Exit Sub
      End If

      ' Committing the active editor first makes the text shown in the dialog match the current
      ' value.
      ValidaLastControl()

      oFrm = CType(Me.NTSNewFormModal("FRM__MSG1"), FRM__MSG1)
      oFrm.Init(oMenu, Nothing, DittaCorrente, Nothing)

      oFrm.edMess.Text = grvRighe.GetFocusedRowCellValue(ec_note).ToString
      oFrm.Text = "NOTE RIGA"
      ' The account is passed to the dialog together with the text.
      oFrm.lConto = CLN__STD.NTSCInt(Me.edEt_conto.Text)

      oFrm.ShowDialog()

      If oFrm.bOk Then
        Me.grvRighe.SetFocusedRowCellValue(ec_note, oFrm.edMess.Text)
      End If

      ' The dialog is disposed on the normal path after its result has been read.
      oFrm.Dispose()
      oFrm = Nothing

    Catch ex As Exception
      CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try

  End Sub

  ''' <summary>
  ''' Opens activity selection for the linked activities; the False argument separates this from the
  ''' to-be-invoiced variant below.
  ''' </summary>
  Public Overridable Sub tlbAttivitaCollegate_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbAttivitaCollegate.ItemClick

    Try
      SelezionaAttivita(False)

    Catch ex As Exception
      CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try

  End Sub


  ''' <summary>
  ''' Same selection with True, for the activities still to be invoiced.
  ''' </summary>
  Public Overridable Sub tlbAttivitaDaFatt_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbAttivitaDaFatt.ItemClick

    Try
      SelezionaAttivita(True)

    Catch ex As Exception
      CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try

  End Sub

  ''' <summary>
  ''' Links earlier down-payment documents to the current invoice: it validates the reversal item
  ''' code, saves, lets the user choose documents in a zoom, and imports them.
  ''' </summary>
  Public Overridable Sub tlbPrecAcconti_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbPrecAcconti.ItemClick

    Dim oPar As New CLE__PATB
    Dim dttmpTab As New DataTable

    Try
      ' Rejected when the document is itself a down payment (et_ftacc = "S") or when its type,
      ' read as an integer, is above 1.
      If oCleBoll.dttET.Rows(0).Item("et_ftacc").ToString = "S" Or _
         CLN__STD.NTSCInt(oCleBoll.dttET.Rows(0).Item("et_tipork")) > 1 Then
        oApp.MsgBoxErr(oApp.Tr(Me, 129718877698437124, "Possono essere selezionati/agganciati precedenti acconti solo su documenti di tipo FATTURA"))
        Exit Sub
      End If

      ' Controllo la presenza della voce di storno acconti; se non è presente blocco la procedura
      If oCleBoll.strCodvparsa = " " Then
        oApp.MsgBoxErr(oApp.Tr(Me, 129718877683585094, "Non è stato indicato il codice voce parcellazione 'storno acconti'" & vbNewLine & _
                                                        "nei 'Dati aggiuntivi per parcellazione' nell'anagrafica della ditta '|" & _
                                                        DittaCorrente & "|' corrente." & vbNewLine & "Apertura acconti non possibile."))
        Exit Sub
      End If

      ' ValCodiceDb fills dttmpTab with the matching TABVPAR record; an empty table means the
      ' configured code does not exist.
      oMenu.ValCodiceDb(oCleBoll.strCodvparsa, DittaCorrente, "TABVPAR", "S", "", dttmpTab, "", "", "")

      If dttmpTab.Rows.Count = 0 Then
        oApp.MsgBoxErr(oApp.Tr(Me, 129718879247533854, "Il codice voce parcellazione 'storno acconti'" & vbNewLine & _
                                                       "indicato nei 'Dati aggiuntivi per parcellazione' nell'anagrafica della ditta '|" & _
                                                       DittaCorrente & "|' corrente non è valido." & vbNewLine & "Apertura acconti non possibile."))
        Exit Sub
      End If

      ' Controlla che ci siano dati a video
      If Not oCleBoll.OkTestata() Then
        Me.tsBoll.Focus()
        Exit Sub
      End If

      ' Richiede caricamento testata e salvataggio dei dati
      If oCleBoll.RecordSalva(dcBollRighe.Position, False, Nothing) = False Then Exit Sub

      ' The zoom receives the down-payment filter from GetWhereHltmAcconti in strDescr, with
      ' tipologia -2; the chosen documents come back as a DataTable in oParam.
      oPar.strDescr = oCleBoll.GetWhereHltmAcconti

      oPar.nTipologia = -2

      oPar.strTipo = ""

      NTSZOOM.ZoomStrIn("ZOOMTESTMAG", DittaCorrente, oPar)
      ' A cancelled zoom (no table) or an empty selection ends the handler without importing.
      If oPar.oParam Is Nothing Then Exit Sub
      If CType(oPar.oParam, DataTable).Rows.Count = 0 Then Exit Sub

      Me.Cursor = Cursors.WaitCursor

      ' The flag is set before ImportaAcconti, so the import runs with down payments already
      ' marked as checked.
      oCleBoll.bAccontiVerificati = True

      If oCleBoll.ImportaAcconti(CType(oPar.oParam, DataTable)) = False Then Exit Sub

      ' After a successful import, the grid is moved to a new row.
      Me.grvRighe.NTSNuovo("")
    Catch ex As Exception
      CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    Finally
      Me.Cursor = Cursors.Default
    End Try

  End Sub

  Public Overridable Sub tlbRicaricaGreg_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbRicaricaGreg.ItemClick
    '--------------------------------------------------------------------
    ' Richiamo del caricamento delle impostazioni funzionali Greg
    '--------------------------------------------------------------------
    Try
      Me.Cursor = Cursors.WaitCursor
      ' Caricamento delle impostazioni funzionali Greg
      If oCleBoll.LeggeTabpepa() Then
        oCleBoll.LeggiRegistro()
        oCleBoll.strLastTiporkRegistroDoc = "."
        ' The document registry is reread only while the document tabs are visible; type "6" is
        ' read with the settings of type "1".
        If tsBoll.Visible Then oCleBoll.LeggiRegistroDoc(CLN__STD.NTSCStr(IIf(cbTipoDoc.SelectedValue = "6", "1", cbTipoDoc.SelectedValue)))
      End If
      oApp.MsgBoxInfo(oApp.Tr(Me, 128521248721816000, "Configurazioni della Personalizzazione parcellazione e Registro di Business ricaricate"))

    Catch ex As Exception
      CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    Finally
      Me.Cursor = Cursors.Default
    End Try

  End Sub

  ''' <summary>
  ''' Opens the billing personalisation program as a child window, with no parameter object.
  ''' </summary>
  Public Overridable Sub tlbPersParc_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbPersParc.ItemClick

    Try
      oMenu.RunChild("BSPAPEPA", "CLSPAPEPA", _
                 oApp.Tr(Me, 128521251321846000, "Personalizzazione Parcellazione"), DittaCorrente, "", "", _
                 Nothing, "", True, True)

    Catch ex As Exception
      CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try

  End Sub

  ''' <summary>
  ''' Opens the numbering setup program as a child window.
  ''' </summary>
  Public Overridable Sub tlbNumerazioni_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbNumerazioni.ItemClick

    Try
      oMenu.RunChild("BS__NUME", "CLS__NUME", _
                 oApp.Tr(Me, 128521252906680000, "Numerazioni"), DittaCorrente, "", "", _
                 Nothing, "", True, True)

    Catch ex As Exception
      CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try

  End Sub

  ''' <summary>
  ''' Opens the stamp duty table program as a child window.
  ''' </summary>
  Public Overridable Sub tlbTabBolli_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbTabBolli.ItemClick

    Try
      oMenu.RunChild("BSVEBOTR", "CLSVEBOTR", _
                 oApp.Tr(Me, 128521252892016000, "Tabella bolli"), DittaCorrente, "", "", _
                 Nothing, "", True, True)

    Catch ex As Exception
      CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try

  End Sub

  ''' <summary>
  ''' Opens the report printer setup for this form; unlike the other handlers, it has no local
  ''' exception handling.
  ''' </summary>
  Public Overridable Sub tlbImpostaStampante_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbImpostaStampante.ItemClick

    oMenu.ReportImposta(Me)

  End Sub

#End Region

End Class
