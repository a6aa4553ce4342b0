' Toolbar handlers for the document form. They look up values for the focused field, delete and
' restore grid rows, print to printer, video, Word or PDF, open help, exit, and create a new
' document from the current saved one. All handlers work on the shared oCleBoll entity and on the
' row position of dcBollRighe. Every print path first calls Salva when saving is enabled, and exit
' either saves or restores the document. Modal dialogs are disposed in Finally blocks, so they are
' released even on an early Return.
Imports SytaVan.CLN__STD
Imports DevExpress.XtraBars

Partial Public Class FRMPABOLL
  Inherits FRM__CHIL

#Region " Dichiarazioni"

#End Region

#Region " Eventi Toolbar"

  ''' <summary>
  ''' Picks a lookup from whichever control has focus. Most branches fill clP, seed NTSZOOM.strIn,
  ''' run the named zoom, and write back through NTSTextDB only when the returned strIn differs from
  ''' the field text. An unchanged result leaves the field untouched.
  ''' </summary>
  Public Overridable Sub tlbZoom_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbZoom.ItemClick
    Dim oCtl As Control = Nothing
    Dim oFrm As FRMPASEDO = Nothing
    Dim clP As New CLE__PATB
    Dim clpSrc As CLE__CLDP

    Try

      ' The account lookup opens with a visible grid and a proposed type, with strTipo "C" and
      ' nMastro 0.
      If edEt_conto.Focused = True Then
        SetFastZoom(edEt_conto.Text, clP)
        NTSZOOM.strIn = edEt_conto.Text
        clP.bVisGriglia = True
        clP.bTipoProposto = True
        clP.nMastro = 0
        clP.strTipo = "C"
        NTSZOOM.ZoomStrIn("ZOOMANAGRA", DittaCorrente, clP)
        If Not NTSZOOM.strIn = edEt_conto.Text Then edEt_conto.NTSTextDB = NTSZOOM.strIn


      ElseIf edEt_coddest.Focused = True Then
        SetFastZoom(edEt_coddest.Text, clP)
        NTSZOOM.strIn = edEt_coddest.Text
        ' The destination lookup is restricted to the account typed in edEt_conto, converted with
        ' NTSCInt.
        clP.lContoCF = NTSCInt(edEt_conto.Text)
        NTSZOOM.ZoomStrIn("ZOOMDESTDIV", DittaCorrente, clP)
        If Not NTSZOOM.strIn = edEt_coddest.Text Then edEt_coddest.NTSTextDB = NTSZOOM.strIn

      ElseIf edNumDoc.Focused = True Or edSerieDoc.Focused = True Or edAnnoDoc.Focused = True Or cbTipoDoc.Focused = True Then
        ' The document search is not offered while tsBoll is visible.
        If tsBoll.Visible = True Then Return
        oFrm = NTSNewFormModal("FRMPASEDO")
        clpSrc = New CLE__CLDP
        ' Type, series and year go to FRMPASEDO in strPar1 to strPar3. The dialog hands back
        ' series, year and number in strPar2 to strPar4 and sets bPar1 when a document was chosen.
        clpSrc.strPar1 = cbTipoDoc.SelectedValue.ToString
        clpSrc.strPar2 = edSerieDoc.Text
        clpSrc.strPar3 = edAnnoDoc.Text
        oFrm.Init(oMenu, clpSrc, DittaCorrente, Nothing)
        oFrm.InitEntity(oCleBoll)
        oFrm.Text = oApp.Tr(Me, 129690165122095929, "Seleziona documenti di tipo ") & cbTipoDoc.Text
        oFrm.ShowDialog()
        ' If bPar1 is still False, the dialog closed without a selection and nothing is loaded.
        If clpSrc.bPar1 = False Then Return
        edAnnoDoc.Text = clpSrc.strPar3
        edSerieDoc.Text = clpSrc.strPar2
        edNumDoc.Text = clpSrc.strPar4
        ' The key fields must be filled before tlbApri_ItemClick runs, because it opens the
        ' document they identify.
        tlbApri_ItemClick(Me, Nothing)


      ElseIf edEt_cab.Focused = True Then
        SetFastZoom(edEt_cab.Text, clP)
        ' The ABI code goes in strDescr, and strIn starts empty instead of holding the current
        ' field text.
        clP.strDescr = edEt_abi.Text
        NTSZOOM.strIn = ""
        NTSZOOM.ZoomStrIn("ZOOMABICAB", DittaCorrente, clP)
        If Not NTSZOOM.strIn = edEt_cab.Text Then edEt_cab.NTSTextDB = NTSZOOM.strIn

      ElseIf edEt_subcommeca.Focused = True Then

        ' A sub-job lookup needs a job code. When edEt_commeca converts to 0, a message is shown
        ' and no lookup runs.
        If NTSCInt(edEt_commeca.Text) = 0 Then
          oApp.MsgBoxInfo(oApp.Tr(Me, 128776115155766000, "Indicare prima il codice commessa"))
          Return
        End If
        SetFastZoom(edEt_subcommeca.Text, clP)
        clP.lCommessa = NTSCInt(edEt_commeca.Text)
        NTSZOOM.strIn = ""
        NTSZOOM.ZoomStrIn("ZOOMSUBCOMM", DittaCorrente, clP)
        ' An empty result never overwrites the field, so closing the lookup without a choice keeps
        ' the typed value.
        If Not NTSZOOM.strIn = edEt_subcommeca.Text And Not NTSZOOM.strIn = "" Then edEt_subcommeca.NTSTextDB = NTSZOOM.strIn


      ElseIf edEt_dittcli.Focused = True Then
        ' The company lookup runs through oMenu.RunZoomNet. Its numeric parameters are zeroed,
        ' strPar1 is "0", and the result comes back in clpSrc.Ditta.
        clpSrc = New CLE__CLDP
        clpSrc.strNomProg = "BNPABOLL" 'NOme del Programma del Menu
        clpSrc.dPar1 = 0
        clpSrc.dPar2 = 0
        clpSrc.dPar3 = 0
        clpSrc.dPar4 = 0
        clpSrc.dPar5 = 0
        clpSrc.strPar1 = "0"
        oMenu.RunZoomNet("SytaVan", "FRM__HLDI", "", "BN__HLDI", "Zoom ditte", DittaCorrente, clpSrc)
        ' The field is changed only when the returned company differs both from the field text and
        ' from DittaCorrente.
        If Not edEt_dittcli.Text = clpSrc.Ditta And Not clpSrc.Ditta = DittaCorrente Then
          edEt_dittcli.Text = clpSrc.Ditta
        End If
        clpSrc = Nothing

      ElseIf edEt_codcaus.Focused = True Then
        SetFastZoom(edEt_codcaus.Text, clP)
        ' The reason-code lookup is filtered by the year in edEt_annoc.
        clP.nAnno = NTSCInt(edEt_annoc.Text)
        NTSZOOM.strIn = ""
        NTSZOOM.ZoomStrIn("ZOOMTABCAUS", DittaCorrente, clP)
        If Not NTSZOOM.strIn = edEt_codcaus.Text Then edEt_codcaus.NTSTextDB = NTSZOOM.strIn


      Else
        ' Fallback for every other control. A control counts as a grid when its type name contains
        ' "NTSGrid".
        oCtl = NTSFindControlForZoom()
        If oCtl Is Nothing Then Return
        If oCtl.GetType.ToString.IndexOf("NTSGrid") > -1 Then '	Lo Zoom è stato lanciato nella griglia
          ' EditingValue is the value still being typed in the grid cell, not the committed cell
          ' content.
          SetFastZoom(NTSCStr(grvRighe.EditingValue), clP)
          If Me.grvRighe.FocusedColumn.Equals(ec_subcommeca) Then
            ' For the sub-job column, the job code is read from ec_commeca on the same focused
            ' row. A value of 0 stops the lookup, just as in the header branch.
            If NTSCInt(grvRighe.GetRowCellValue(grvRighe.FocusedRowHandle, ec_commeca)) = 0 Then
              oApp.MsgBoxInfo(oApp.Tr(Me, 128776115180102000, "Indicare prima il codice commessa"))
              Return
            End If

            NTSZOOM.strIn = NTSCStr(grvRighe.EditingValue)
            clP.lCommessa = NTSCInt(grvRighe.GetRowCellValue(grvRighe.FocusedRowHandle, ec_commeca))

            NTSZOOM.ZoomStrIn("ZOOMSUBCOMM", DittaCorrente, clP)
            If Not NTSZOOM.strIn = NTSCStr(grvRighe.EditingValue) Then
              ' The result is written into the focused cell only when it differs from the editing
              ' value.
              grvRighe.SetFocusedValue(NTSZOOM.strIn)
            End If
          Else
            ' Lancia zoom standard
            NTSCallStandardZoom()

          End If
        Else
          ' Lancia zoom standard
          NTSCallStandardZoom()

        End If
      End If

    Catch ex As Exception
      GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    Finally
      ' oFrm is created only in the document-search branch. Disposing it here covers the normal
      ' path and the early Return after ShowDialog.
      If oFrm IsNot Nothing Then oFrm.Dispose()
      oFrm = Nothing
    End Try

  End Sub

  ''' <summary>
  ''' Deletes the focused grid row and saves straight away. The entity check CorpoTestPreCancella
  ''' can veto the deletion before anything is removed.
  ''' </summary>
  Public Overridable Sub tlbRecordCancella_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbRecordCancella.ItemClick

    Dim drIns As DataRow = Nothing
    Dim nIndex As Integer = 0

    Try

      If grvRighe.Focused = False Then
        oApp.MsgBoxErr(oApp.Tr(Me, 129055183334459246, "Posizionarsi prima nella griglia e selezionare la riga da cancellare"))
        Return
      End If

      Me.Cursor = Cursors.WaitCursor

      If oCleBoll.CorpoTestPreCancella(Me.dcBollRighe.Position) = False Then Return

      ' The position is captured before deletion, because NTSDeleteRigaCorrente changes the
      ' binding position. RecordSalva needs the index the row had.
      nIndex = Me.dcBollRighe.Position


      If grvRighe.NTSDeleteRigaCorrente(dcBollRighe, True, drIns) = False Then Return

      ' drIns goes from the delete call to RecordSalva together with the pre-delete index.
      Me.oCleBoll.RecordSalva(nIndex, True, drIns)
      Bloccaconto()

      ' Calls the focused-row handler by hand so dependent controls refresh. The grid then scrolls
      ' back to the left and focus moves to ec_codvpar.
      grvRighe_NTSFocusedRowChanged(grvRighe, Nothing)
      grvRighe.LeftCoord = 0
      grvRighe.FocusedColumn = ec_codvpar


    Catch ex As Exception
      GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    Finally
      ' The wait cursor is reset here, so the early Returns inside the Try also restore it.
      Me.Cursor = Cursors.Default
    End Try

  End Sub

  ''' <summary>
  ''' Restores the focused row in three steps. The grid pre-check runs first. The entity then
  ''' restores the row at the current position, using the active Filter. The grid post-step runs
  ''' only when the entity reports success.
  ''' </summary>
  Public Overridable Sub tlbRecordRipristina_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbRecordRipristina.ItemClick

    Try

      If grvRighe.Focused = False Then
        oApp.MsgBoxErr(oApp.Tr(Me, 127791222115937500, "Posizionarsi prima nella griglia e selezionare la riga da ripristinare"))
        Return
      End If

      If grvRighe.NTSRipristinaRigaCorrenteBefore(dcBollRighe, True) = False Then Return

      If oCleBoll.RecordRipristina(Me.dcBollRighe.Position, dcBollRighe.Filter) = True Then
        grvRighe.NTSRipristinaRigaCorrenteAfter()
      End If

    Catch ex As Exception
      GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try

  End Sub

  ''' <summary>
  ''' Prints to the printer. A new document cannot be printed without save rights, because it would
  ''' exist only in memory. With save rights, a failed Salva cancels the print.
  ''' </summary>
  Public Overridable Sub tlbStampa_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbStampa.ItemClick

    Try

      If tlbSalva.Enabled = False And Me.oCleBoll.bNew Then
        oApp.MsgBoxErr(oApp.Tr(Me, 128776115307634000, "Impossibile stampare un nuovo documento non possedendo i privilegi di salvataggio."))
        Return
      End If

      If tlbSalva.Enabled Then
        If Salva(-1, False) = False Then Return
      End If

      Stampa(ENUM_STAMPA.Stampante)

    Catch ex As Exception
      GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try

  End Sub

  ''' <summary>
  ''' Same flow as tlbStampa_ItemClick, but the output goes to screen preview.
  ''' </summary>
  Public Overridable Sub tlbStampaVideo_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbStampaVideo.ItemClick

    Try

      If tlbSalva.Enabled = False And Me.oCleBoll.bNew Then
        oApp.MsgBoxErr(oApp.Tr(Me, 128776115324170000, "Impossibile stampare un nuovo documento non possedendo i privilegi di salvataggio."))
        Return
      End If

      If tlbSalva.Enabled Then
        If Salva(-1, False) = False Then Return
      End If

      Stampa(ENUM_STAMPA.Video)

    Catch ex As Exception
      GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try

  End Sub

  ''' <summary>
  ''' Builds a Word merge query for the current document and opens FRM__STW3 with it.
  ''' </summary>
  Public Overridable Sub tlbStampaWord_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbStampaWord.ItemClick
    Dim clP As CLE__CLDP = Nothing
    Dim strQuery As String = ""
    Dim TipoOrd As String = ""
    Dim AnnoOrd As Integer = 0
    Dim NumOrd As Integer = 0
    Dim SerieOrd As String = ""

    Try

      If tlbSalva.Enabled = False And Me.oCleBoll.bNew Then
        oApp.MsgBoxErr(oApp.Tr(Me, 128776135749972000, "Impossibile stampare un nuovo ordine non possedendo i privilegi di salvataggio."))
        Return
      End If

      ' The document key is read from the header fields before Salva runs.
      TipoOrd = cbTipoDoc.SelectedValue
      AnnoOrd = NTSCInt(edAnnoDoc.Text)
      SerieOrd = edSerieDoc.Text
      NumOrd = NTSCInt(edNumDoc.Text)

      If tlbSalva.Enabled Then
        If Salva(-1, False) = False Then Return
      End If

      ' An empty query ends the command silently.
      strQuery = oCleBoll.GetQueryStampaWord(TipoOrd, AnnoOrd, SerieOrd, NumOrd)
      If strQuery = "" Then Return

      clP = New CLE__CLDP

      clP.Ditta = DittaCorrente
      clP.strPar1 = "BNPABOLL"
      clP.strPar2 = strQuery
      clP.strPar3 = cbTipoDoc.SelectedValue
      clP.bPar5 = False
      clP.bPar1 = False
      ' The two base amounts from the entity travel in dPar1 and dPar2 alongside the query in
      ' strPar2.
      clP.dPar1 = oCleBoll.dBaseRit
      clP.dPar2 = oCleBoll.dBaseCascom
      oMenu.RunChild("SytaVan", "FRM__STW3", "", DittaCorrente, "", "BN__STWO", clP, "", True, True)


    Catch ex As Exception
      GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try

  End Sub

  ''' <summary>
  ''' Prepares a PDF print. A query comes from the entity, a DataTable carries two named amounts,
  ''' and a selection formula is passed to FRMPDGENP.
  ''' </summary>
  Public Overridable Sub tlbStampaPdf_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbStampaPdf.ItemClick
    Dim dtBaseTot As New System.Data.DataTable
    Dim ndoc As Integer = 0
    Dim clP As CLE__CLDP = Nothing
    Dim selection As String = ""
    Dim selectionFormula As String = ""
    Dim iniselection As String = ""
    Dim selectionForEnd As String = ""


    Try

      If tlbSalva.Enabled = False And Me.oCleBoll.bNew Then
        oApp.MsgBoxErr(oApp.Tr(Me, 128776115344762000, "Impossibile stampare un nuovo documento non possedendo i privilegi di salvataggio."))
        Return
      End If

      If tlbSalva.Enabled Then
        If Salva(-1, False) = False Then Return
      End If

      iniselection = oCleBoll.GetQueryStampaPdf

      selectionForEnd = iniselection

      ' Both strings hold the same value, so an empty query from GetQueryStampaPdf ends the
      ' command.
      If iniselection = "" Or selectionForEnd = "" Then
        Return
      End If

      ' Each row pairs a name with a value in one of the typed columns. Here only "num" is filled,
      ' once for BASERIT and once for BASECASCOM.
      dtBaseTot.Columns.Add("name", GetType(String))
      dtBaseTot.Columns.Add("num", GetType(Decimal))
      dtBaseTot.Columns.Add("str", GetType(String))
      dtBaseTot.Columns.Add("data", GetType(Date))
      dtBaseTot.Columns.Item("name").DefaultValue = Nothing
      dtBaseTot.Columns.Item("num").DefaultValue = Nothing
      dtBaseTot.Columns.Item("str").DefaultValue = Nothing
      dtBaseTot.Columns.Item("data").DefaultValue = Nothing
      dtBaseTot.AcceptChanges()

      dtBaseTot.Rows.Add("BASERIT", oCleBoll.dBaseRit, Nothing, Nothing)
      dtBaseTot.Rows.Add("BASECASCOM", oCleBoll.dBaseCascom, Nothing, Nothing)

      ' DittaCorrente is concatenated into the formula as a quoted literal. The |anno|, |numero|,
      ' |serie| and |tipork| markers are left unresolved in this method.
      selection = "{MOVPAR.codditt} = '" + DittaCorrente + "' AND {MOVPAR.mm_stasino} <> 'N' AND {MOVPAR.mm_anno} = |anno| AND {MOVPAR.mm_numdoc} = |numero| AND {MOVPAR.mm_serie} = |serie| AND {MOVPAR.mm_tipork} = |tipork|"

      selectionFormula = selection

      clP = New CLE__CLDP

      clP.Ditta = DittaCorrente
      clP.strPar1 = "BSPABOLL"
      clP.strPar2 = selection
      clP.strPar3 = selectionFormula
      clP.strPar4 = iniselection
      clP.strPar5 = selectionForEnd
      clP.strParam = "Stampa documenti"
      ' The form itself and the amount table are handed over through ctlPar1 and ctlPar2.
      clP.ctlPar1 = Me
      clP.ctlPar2 = dtBaseTot
      clP.bPar5 = False
      clP.bPar4 = False
      oMenu.RunChild("SytaVan", "FRMPDGENP", "", DittaCorrente, "", "BNPDGENP", clP, "", True, True)


      ' bPar4 is reset to False before the call. If it comes back True, the document is also sent
      ' to the printer through Stampa.
      If clP.bPar4 = True Then
        Stampa(ENUM_STAMPA.Stampante)
      End If


    Catch ex As Exception
      GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try

  End Sub

  Public Overridable Sub tlbGuida_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbGuida.ItemClick
    ' Simulates an F1 key press on the focused control.
    SendKeys.Send("{F1}")
  End Sub

  ''' <summary>
  ''' On exit the form saves when saving is enabled, and otherwise restores the document. If either
  ''' step fails, the form stays open.
  ''' </summary>
  Public Overridable Sub tlbEsci_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbEsci.ItemClick

    Try

      If tlbSalva.Enabled Then
        If Salva(-1, True) = False Then Return

      Else
        If RipristinaDocumento() = False Then Return

      End If
      SetStato(ENUM__STATO.Visibile, False)
      Me.Close()

    Catch ex As Exception
      GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try

  End Sub

  ''' <summary>
  ''' Creates a new document from the current one, which must be saved and unchanged. The target
  ''' type, year, series and number are collected in FRMPASEBO, then the entity runs
  ''' FatturaDaNotula.
  ''' </summary>
  Public Overridable Sub tlbFileNuovoDaNota_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbFileNuovoDaNota.ItemClick
    Dim nAnno As Integer = 0
    Dim nNumDoc As Integer = 0
    Dim sSerie As String = ""
    Dim sTipoDoc As String = ""
    Dim dtTipo As DataTable = New DataTable
    Dim oFrmEstremi As FRMPASEBO = Nothing

    Try

      If Me.oCleBoll.bNew Then
        oApp.MsgBoxInfo(oApp.Tr(Me, 128602555183593750, "Il comando può essere utilizzato solo su documenti già salvati"))
        Return
      End If

      ' Header changes made since opening block the command. It works only from the stored
      ' version.
      If Me.oCleBoll.bHasChangesET = True Then
        oApp.MsgBoxErr(oApp.Tr(Me, 128602622670156250, "Il documento ha subito delle modifiche dopo la sua apertura. Creazione fattura non possibile"))
        Return
      End If

      Me.Cursor = Cursors.WaitCursor

      ' The current row is committed first. If that fails, the command stops before any dialog
      ' appears.
      If Me.oCleBoll.RecordSalva(Me.dcBollRighe.Position, False, Nothing) = False Then Return

      Me.Cursor = Cursors.Default

      oFrmEstremi = NTSNewFormModal("FRMPASEBO")
      oFrmEstremi.Init(oMenu, Nothing, DittaCorrente, Nothing)
      ' The dialog receives the entity's RemoteEvent only while it is shown. The handler is
      ' removed right after ShowDialog.
      AddHandler Me.oCleBoll.RemoteEvent, AddressOf oFrmEstremi.GestisciEventiEntity

      oFrmEstremi.oCleBoll = oCleBoll
      oFrmEstremi.Text = oApp.Tr(Me, 128776115422052000, "Estremi nuovo documento")

      ' The dialog gets a cloned DataTable of types. This keeps its combo from sharing the main
      ' form's data source and selection.
      dtTipo = cbTipoDoc.DataSource.Clone
      For Each drRow As DataRow In cbTipoDoc.DataSource.Rows
        dtTipo.ImportRow(drRow)
      Next

      oFrmEstremi.cbTipo.DataSource = dtTipo
      oFrmEstremi.cbTipo.ValueMember = Me.cbTipoDoc.ValueMember
      oFrmEstremi.cbTipo.DisplayMember = Me.cbTipoDoc.DisplayMember
      oFrmEstremi.cbTipo.SelectedValue = Me.cbTipoDoc.SelectedValue
      oFrmEstremi.cbTipo.Enabled = True

      oFrmEstremi.edAnno.Text = edAnnoDoc.Text
      oFrmEstremi.edSerie.Text = edSerieDoc.Text

      ' The year defaults to the stored "LastDocNewAnno" setting, falling back to the year shown
      ' on this form.
      oFrmEstremi.edAnno.Text = oMenu.GetSettingBusDitt(DittaCorrente, "BNPABOLL", "Recent", ".", "LastDocNewAnno", oFrmEstremi.edAnno.Text, " ", oFrmEstremi.edAnno.Text)

      oFrmEstremi.ShowDialog()

      RemoveHandler Me.oCleBoll.RemoteEvent, AddressOf oFrmEstremi.GestisciEventiEntity

      If oFrmEstremi.bOk = False Then Return

      sTipoDoc = oFrmEstremi.cbTipo.SelectedValue
      nAnno = NTSCInt(oFrmEstremi.edAnno.Text)
      ' The series is upper-cased. A year of 0, an empty series or a number of 0 ends the command
      ' without a message.
      sSerie = oFrmEstremi.edSerie.Text.ToUpper
      nNumDoc = NTSCInt(oFrmEstremi.edNumero.Text)

      If nAnno = 0 Then Return
      If sSerie = "" Then Return
      If nNumDoc = 0 Then Return

      Me.Cursor = Cursors.WaitCursor

      SetStato(ENUM__STATO.Visibile, False)

      ' When the target type differs from the header's et_tipork, GctlTipoDoc is set and
      ' GctlSetRoules runs again before the new document is created.
      If Me.oCleBoll.dttET.Rows(0)("et_tipork").ToString <> sTipoDoc Then
        GctlTipoDoc = sTipoDoc
        GctlSetRoules()
      End If

      ' On success, the key fields show the new document, the grid moves to its first cell and the
      ' first tab is selected. Save stays disabled, the document is editable, and the form enters
      ' Modifica state.
      If Me.oCleBoll.FatturaDaNotula(sTipoDoc, nAnno, sSerie, nNumDoc) Then
        cbTipoDoc.SelectedValue = sTipoDoc
        edAnnoDoc.Text = nAnno.ToString
        edSerieDoc.Text = sSerie
        edNumDoc.Text = nNumDoc.ToString

        grvRighe.NTSMoveFirstRowColunn()
        tsBoll.SelectedTabPageIndex = 0

        GctlSetVisEnab(tlbSalva, False)
        Me.oCleBoll.bDocNonModificabile = False
        SetStato(ENUM__STATO.Modifica, False)
        AbilitaDisabilitaControlli(True)
        oApp.MsgBoxInfo(oApp.Tr(Me, 128602591253906250, "Duplicazione documento terminata"))

      Else
        oApp.MsgBoxErr(oApp.Tr(Me, 128602620241093750, "Duplicazione documento non eseguita"))
        ' On failure, and on any exception, Ripristina is called to reload the form.
        Ripristina()

      End If


    Catch ex As Exception
      GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
      Ripristina()
    Finally
      ' The dialog is disposed and the cursor reset on every exit path, including the silent
      ' Returns after the dialog closes.
      If oFrmEstremi IsNot Nothing Then oFrmEstremi.Dispose()
      oFrmEstremi = Nothing
      Me.Cursor = Cursors.Default
    End Try

  End Sub

#End Region


End Class
