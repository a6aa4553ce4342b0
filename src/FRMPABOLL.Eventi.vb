' Binds the document form's header controls to "testa" fields and turns notification strings from
' the entity object oCleBoll into UI actions. It also handles load, first activation, closing and
' the type/year/series selector. On load the entity is initialised and dsBoll is built with empty
' TESTA and CORPO tables behind dcBoll and dcBollRighe. The saved row ordering is then applied and
' the date and percentage fields are locked. First activation restores the last selector values
' and may create or open a document from a semicolon-separated call parameter. Closing saves or
' restores a pending document before persisting the selector, and can cancel the close.
Imports SytaVan.CLN__STD
Imports SytaVan.CLE__CLDP
Imports SytaVan.CLN__Chil
Imports SytaVan.CLE__APP

Partial Public Class FRMPABOLL
  Inherits FRM__CHIL

#Region "Binding controlli & Gestione Eventi Entity"
  'Reso Virtual
  Public Overridable Sub Bindcontrols()
    Try
      ' Existing bindings are cleared first and re-added at the end, so a second call rebinds from
      ' scratch instead of stacking bindings.
      NTSFormClearDataBinding(Me)

      '### TAB: Tabella (testa)
      'Binding campi TAB TESTA
      edEt_riferim.NTSDbField = "testa.et_riferim"
      ' Editable ed* controls map to et_ columns, while lb* labels map to xx_ columns that carry
      ' the descriptions shown next to the codes.
      edEt_codcfam.NTSDbField = "testa.et_codcfam"
      lbXx_codcena.NTSDbField = "testa.xx_codcena"
      lbXx_commeca.NTSDbField = "testa.xx_commeca"
      lbXx_codcfam.NTSDbField = "testa.xx_codcfam"
      edEt_codcena.NTSDbField = "testa.et_codcena"
      edEt_subcommeca.NTSDbField = "testa.et_subcommeca"
      edEt_commeca.NTSDbField = "testa.et_commeca"
      edEt_perspegen.NTSDbField = "testa.et_perspegen"
      edEt_cascom.NTSDbField = "testa.et_cascom"
      edEt_percomp.NTSDbField = "testa.et_percomp"
      edEt_perrite.NTSDbField = "testa.et_perrite"
      ' Check boxes are bound through their NTSText sub-control rather than the check box itself.
      ckEt_versrt.NTSText.NTSDbField = "testa.et_versrt"
      ckEt_flspinc.NTSText.NTSDbField = "testa.et_flspinc"
      ckEt_flspegen.NTSText.NTSDbField = "testa.et_flspegen"
      ckEt_flcascom.NTSText.NTSDbField = "testa.et_flcascom"
      ckEt_flboll.NTSText.NTSDbField = "testa.et_flboll"
      edEt_codrtac.NTSDbField = "testa.et_codrtac"
      lbXx_codrtac.NTSDbField = "testa.xx_codrtac"
      edEt_codcaus.NTSDbField = "testa.et_codcaus"
      lbXx_codcaus.NTSDbField = "testa.xx_codcaus"
      edEt_annoc.NTSDbField = "testa.et_annoc"
      edEt_codese.NTSDbField = "testa.et_codese"
      lbXx_codese.NTSDbField = "testa.xx_codese"
      edEt_controp.NTSDbField = "testa.et_controp"
      lbXx_controp.NTSDbField = "testa.xx_controp"
      edEt_tipobf.NTSDbField = "testa.et_tipobf"
      lbXx_tipobf.NTSDbField = "testa.xx_tipobf"
      lbXx_dittcli.NTSDbField = "testa.xx_dittcli"
      edEt_dittcli.NTSDbField = "testa.et_dittcli"
      edEt_alfpar.NTSDbField = "testa.et_alfpar"
      edEt_datpar.NTSDbField = "testa.et_datpar"
      edEt_numpar.NTSDbField = "testa.et_numpar"
      edEt_annpar.NTSDbField = "testa.et_annpar"
      edEt_datregef.NTSDbField = "testa.et_datregef"
      edEt_rtprogr.NTSDbField = "testa.et_rtprogr"
      edEt_numprot.NTSDbField = "testa.et_numprot"
      edEt_nregiva.NTSDbField = "testa.et_nregiva"
      edEt_numregef.NTSDbField = "testa.et_numregef"
      edEt_alffat.NTSDbField = "testa.et_alffat"
      edEt_numfat.NTSDbField = "testa.et_numfat"
      edEt_annfat.NTSDbField = "testa.et_annfat"
      edEt_datfat.NTSDbField = "testa.et_datfat"
      edXx_annftnotula.NTSDbField = "testa.xx_annftnotula"
      edXx_alfftnotula.NTSDbField = "testa.xx_alfftnotula"
      edXx_numftnotula.NTSDbField = "testa.xx_numftnotula"
      edEt_coddest.NTSDbField = "testa.et_coddest"
      lbXx_coddest.NTSDbField = "testa.xx_coddest"
      edEt_banc2.NTSDbField = "testa.et_banc2"
      edEt_cab.NTSDbField = "testa.et_cab"
      edEt_banc1.NTSDbField = "testa.et_banc1"
      edEt_abi.NTSDbField = "testa.et_abi"
      edEt_totacceva.NTSDbField = "testa.et_totacceva"
      edEt_datapag.NTSDbField = "testa.et_datapag"
      edEt_codpaga.NTSDbField = "testa.et_codpaga"
      lbXx_codpaga.NTSDbField = "testa.xx_codpaga"
      lbXx_codbanc.NTSDbField = "testa.xx_codbanc"
      edEt_codbanc.NTSDbField = "testa.et_codbanc"
      edEt_dtinc.NTSDbField = "testa.et_dtinc"
      ckEt_vistato.NTSText.NTSDbField = "testa.et_vistato"
      edEt_abbuono.NTSDbField = "testa.et_abbuono"
      edEt_pagato.NTSDbField = "testa.et_pagato"
      edEt_altriprev.NTSDbField = "testa.et_altriprev"
      edEt_ritenut.NTSDbField = "testa.et_ritenut"
      edEt_totdoc.NTSDbField = "testa.et_totdoc"
      edEt_bolli.NTSDbField = "testa.et_bolli"
      edEt_nonsogg.NTSDbField = "testa.et_nonsogg"
      edEt_nonsoggiva.NTSDbField = "testa.et_nonsoggiva"
      edEt_speinc.NTSDbField = "testa.et_speinc"
      edEt_spegen.NTSDbField = "testa.et_spegen"
      edEt_totaccscal.NTSDbField = "testa.et_totaccscal"
      edEt_compens.NTSDbField = "testa.et_compens"
      edEt_note.NTSDbField = "testa.et_note"

      lbXx_conto.NTSDbField = "testa.xx_conto"
      edEt_datdoc.NTSDbField = "testa.et_datdoc"
      edEt_conto.NTSDbField = "testa.et_conto"
      lbXx_codrtac.NTSDbField = "testa.xx_codrtac"
      lbXx_codcaus.NTSDbField = "testa.xx_codcaus"

      ' Registration happens only after every NTSDbField is set; the two binding sources receive
      ' their DataSource tables in FRMPABOLL_Load.
      NTSFormAddDataBinding(dcBoll, Me)
      NTSFormAddDataBinding(dcBollRighe, Me)

    Catch ex As Exception
      CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try

  End Sub

  Public Overrides Sub GestisciEventiEntity(ByVal sender As Object, ByRef e As NTSEventArgs)
    Dim frmMsg As FRM__MSG1 = Nothing
    Dim i As Integer = 0
    Dim strEventi() As String
    Dim strTmp() As String

    ' Events not meant for this form return before the base handler runs.
    If Not IsMyThrowRemoteEvent() Then Return
    MyBase.GestisciEventiEntity(sender, e)

    Try
      ' While a document is loading, entity notifications are ignored so the form does not react
      ' to its own loading.
      If bInLoadDoc Then Return
      ' Each tag is exactly ten characters, so a trimmed string shorter than that cannot hold any
      ' tag.
      If e.TipoEvento.Trim.Length < 10 Then Return

      ' Several events can arrive together separated by "|". Each one starts with a ten-character
      ' tag; for most, one character after the tag is skipped and the payload starts at index 11.
      ' For example, "VNoteConto" plus a separator plus "text" shows "text".
      strEventi = e.TipoEvento.Split("|"c)
      For i = 0 To strEventi.Length - 1
        Select Case strEventi(i).Substring(0, 10)
          Case "PRINTWORD:"
            ' PRINTWORD: includes its colon, so its payload starts at index 10 and becomes part of
            ' the window caption.
            Me.Text = oApp.Tr(Me, 127826697267656250, "Elaborazione documento ") & strEventi(i).Substring(10)

          Case "edDtPrimoP"
            ' The flag character after the tag decides the handling: "N" only disables the field,
            ' any other value passes it to GctlSetVisEnab with False.
            If strEventi(i).Substring(11, 1) = "N" Then
              edEt_datapag.Enabled = False
            Else
              GctlSetVisEnab(edEt_datapag, False)
            End If

          Case "ChiediDest"
            ' Defaults to Yes; on Yes the destination code field gets focus and the zoom toolbar
            ' handler is run for it.
            If oApp.MsgBoxInfoYesNo_DefYes(oApp.Tr(Me, 127791955341718750, "Il cliente/fornitore indicato non possiede alcuna destinazione diversa predefinita; provvedere alla selezione?")) = System.Windows.Forms.DialogResult.Yes Then
              edEt_coddest.Focus()
              tlbZoom_ItemClick(Me, Nothing)
            End If

          Case "VNoteConto"
            ' The message form shows the payload as the account's notes, with zoom and cancel
            ' hidden so only confirmation closes it. It is disposed right after the modal dialog
            ' returns.
            frmMsg = CType(NTSNewFormModal("FRM__MSG1"), FRM__MSG1)
            frmMsg.Init(oMenu, Nothing, DittaCorrente, Nothing)
            frmMsg.cmdZoom.Visible = False
            frmMsg.cmdAnnulla.Visible = False
            frmMsg.edMess.Text = strEventi(i).Substring(11)
            frmMsg.Text = "NOTE RELATIVE AL CONTO " & oCleBoll.lContoCF.ToString
            frmMsg.ShowDialog()
            frmMsg.Dispose()
            frmMsg = Nothing

          Case "VNoteContD"
            ' Same dialog as VNoteConto, captioned for the account's alternative destination
            ' notes.
            frmMsg = CType(NTSNewFormModal("FRM__MSG1"), FRM__MSG1)
            frmMsg.Init(oMenu, Nothing, DittaCorrente, Nothing)
            frmMsg.cmdZoom.Visible = False
            frmMsg.cmdAnnulla.Visible = False
            frmMsg.edMess.Text = strEventi(i).Substring(11)
            frmMsg.Text = "NOTE RELATIVE ALLA DESTINAZIONE DIVERSA DEL CONTO " & oCleBoll.lContoCF.ToString
            frmMsg.ShowDialog()
            frmMsg.Dispose()
            frmMsg = Nothing

          Case "CambioDtPg"
            ' While the payment date is locked, and Load locks it, it follows the document date.
            If Not edEt_datapag.Enabled Then edEt_datapag.Text = edEt_datdoc.Text

          Case "AggTotali."
            ' The payload holds five "§"-separated values in fixed order: taxable, tax,
            ' withholding base, amount to pay, remainder. For example, "100§22§100§122§0" fills
            ' the five total fields in that order. At least five parts must be present.
            strTmp = strEventi(i).Substring(11).Split("§"c)
            edEt_totimpon.NTSTextDB = strTmp(0)
            edEt_totimp.NTSTextDB = strTmp(1)
            edEt_baserit.NTSTextDB = strTmp(2)
            edEt_totDaPagare.NTSTextDB = strTmp(3)
            edEt_rimanenza.NTSTextDB = strTmp(4)

          Case "AddAcconti"
            ' Switches to the second tab page first, then runs the previous-advances toolbar
            ' handler as if its button were clicked.
            tsBoll.SelectedTabPageIndex = 1
            tlbPrecAcconti_ItemClick(tlbPrecAcconti, Nothing)

          Case "Enasarco.."
            ' The payload is not read; the percentage already shown in edPercEnasarco is copied
            ' into the entity as a decimal.
            oCleBoll.dPercEnasarcoDOC = NTSCDec(edPercEnasarco.Text)
        End Select
      Next

    Catch ex As Exception
      CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

#End Region


#Region " OVERRIDES eventi form "
  Public Overridable Sub FRMPABOLL_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Try
      ' The wait cursor is reset in Finally, which also runs on the early Exit Sub when
      ' initialisation fails.
      Me.Cursor = Cursors.WaitCursor

      '-Inizializzazione Settings STANDARD
      If Not oCleBoll.InitExt Then
        ' If the entity cannot initialise, the form closes and nothing below runs.
        Me.Close() : Exit Sub
      End If


      'Init Controls
      InitControls()


      ' Each test checks one bit of the company's module masks; a set bit turns on the matching
      ' flag in the entity.
      If (oMenu.ModuliDittaDitt(DittaCorrente) And 131072) <> 0 Then oCleBoll.bModPM = True
      If (oMenu.ModuliExtDittaDitt(DittaCorrente) And 32768) <> 0 Then oCleBoll.bModLEX = True


      '###DATASET tabelle & MASTER LINK
      dsBoll = New DataSet
      ' Both tables start empty and AcceptChanges leaves no pending changes, so the bound controls
      ' have a target before any document is read.
      dsBoll.Tables.Add("TESTA")
      dsBoll.Tables.Add("CORPO")
      dsBoll.AcceptChanges()
      dcBoll.DataSource = dsBoll.Tables("TESTA")
      dcBollRighe.DataSource = dsBoll.Tables("CORPO")

      'SetStato
      SetStato(ENUM__STATO.Visibile, False)


      '###LEGGIMI: Init valori
      Select Case oCleBoll.nOrdrig
        ' nOrdrig picks the row ordering: 1, 2 and 3 select voice, description and commission,
        ' anything else row order. The handlers are called with Nothing arguments, so they must
        ' not depend on sender or e.
        Case 1 ' "Voce parcella"
          tlbOrdinaRigheVoceParc.Down = True
          tlbOrdinaRigheVoceParc_ItemClick(Nothing, Nothing)
        Case 2 '"Descrizione"
          tlbOrdinaRigheDescrizione.Down = True
          tlbOrdinaRigheDescrizione_ItemClick(Nothing, Nothing)
        Case 3 '"Commessa"
          tlbOrdinaRigheCommessa.Down = True
          tlbOrdinaRigheCommessa_ItemClick(Nothing, Nothing)
        Case Else 'Riga
          tlbOrdinaRigheRiga.Down = True
          tlbOrdinaRigheRiga_ItemClick(Nothing, Nothing)
      End Select

      '-In modifica/nuovo data pagamento e' sempre disabilitate
      edEt_datapag.Enabled = False
      ' Withholding and compensation percentages are locked along with the payment date.
      edEt_perrite.Enabled = False
      edEt_percomp.Enabled = False

      '-Legge x tipo documento
      GctlTipoDoc = ""
      ' GctlTipoDoc is emptied before applying the rules, so the next type selection always
      ' differs from it and rereads the register.
      GctlSetRoules()

      ' Visible state is applied again after the ordering and rules may have changed controls.
      SetStato(ENUM__STATO.Visibile, False)

    Catch ex As Exception
      CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    Finally
      Me.Cursor = Cursors.Default
    End Try
  End Sub


  '-Evento lanciando all'apertura della forma prima di passare il controllo alla prima applicazione
  Public Overridable Sub FRMPABOLL_ActivatedFirst(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ActivatedFirst
    Dim strTmp() As String

    Try
      'Tipo Cod = 1
      cbTipoDoc.SelectedValue = oMenu.GetSettingBusDitt(DittaCorrente, "BNPABOLL", "Recent", ".", "LastTipoDoc", "1", " ", "1")

      'Anno
      edAnnoDoc.Text = oMenu.GetSettingBus("BNPABOLL", "Recent", ".", "LastAnnoDoc", DateTime.Now.Year.ToString, " ", DateTime.Now.Year.ToString)

      'Serie
      edSerieDoc.Text = oMenu.GetSettingBus("BNPABOLL", "Recent", ".", "LastSerieDoc", " ", " ", " ").PadLeft(1)

      ' Called explicitly so the series rule, register read and autocomplete type run for the
      ' restored type, whether or not the assignments above raised SelectedIndexChanged.
      cbTipoDoc_SelectedIndexChanged(cbTipoDoc, Nothing)

      '###Se Cal aggiorna docuento
      If Not oCallParams Is Nothing Then
        If oCallParams.strParam <> "" Then
          ' The first token selects the mode and the rest are positional. A type of "U" is always
          ' mapped to "T", and a type missing from the combo's data source stops processing.
          strTmp = oCallParams.strParam.Split(";"c)

          Select Case strTmp(0)
            ' For example, "NUOV;U;A;123;1;0;5;rif" gives type T, series A, account 123, tipobf 1,
            ' commission 0, payment code 5 and reference "rif".
            Case "NUOV" 'NUOV;TipoDoc;Serie;IntNet;TIPOBF;COMMESSA;CODPAGA[;RIFERIM]
              If Me.tlbNuovo.Visible And Me.tlbNuovo.Enabled Then
                If cbTipoDoc.DataSource.Select("cod = '" & IIf(strTmp(1) = "U", "T", strTmp(1)).ToString & "'").Length = 0 Then Exit Sub

                cbTipoDoc.SelectedValue = IIf(strTmp(1) = "U", "T", strTmp(1)).ToString

                If cbTipoDoc.SelectedIndex = -1 Then
                  cbTipoDoc.SelectedIndex = 0
                Else
                  edSerieDoc.Text = strTmp(2)
                  ' An empty dttET after the new-document handler means no header was created, so
                  ' no fields are filled.
                  tlbNuovo_ItemClick(tlbNuovo, Nothing)
                  'se il documento e' bloccato
                  If oCleBoll.dttET.Rows.Count = 0 Then Exit Sub

                  edEt_conto.Text = NTSCInt(strTmp(3)).ToString
                  edEt_tipobf.Text = NTSCInt(strTmp(4)).ToString
                  edEt_commeca.Text = NTSCInt(strTmp(5)).ToString
                  edEt_codpaga.Text = NTSCInt(strTmp(6)).ToString
                  If strTmp.Length > 7 Then edEt_riferim.Text = strTmp(7)

                  '-Carica righe Documento
                  oApp.MsgBoxErr("Messaggio per programmatore: caricare/proporre righe documento da motrans ...")
                End If
              End If

            ' Creates a new document for the given type and year and sets only the account, in
            ' database format.
            Case "NUOD" 'NUOD;TipoDoc;Anno;IntNet;
              If Me.tlbNuovo.Visible And Me.tlbNuovo.Enabled Then
                If cbTipoDoc.DataSource.Select("cod = '" & IIf(strTmp(1) = "U", "T", strTmp(1)).ToString & "'").Length = 0 Then Exit Sub

                cbTipoDoc.SelectedValue = IIf(strTmp(1) = "U", "T", strTmp(1)).ToString

                If cbTipoDoc.SelectedIndex = -1 Then
                  cbTipoDoc.SelectedIndex = 0
                Else
                  edAnnoDoc.Text = NTSCInt(strTmp(2)).ToString
                  tlbNuovo_ItemClick(tlbNuovo, Nothing)
                  'se il documento e' bloccato
                  If oCleBoll.dttET.Rows.Count = 0 Then Exit Sub

                  edEt_conto.NTSTextDB = NTSCInt(strTmp(3)).ToString
                End If
              End If

            ' Any other first token opens an existing document by type, year, series and number,
            ' and only if the open button is visible and enabled.
            Case Else 'APRI;TipoDoc;Anno;Serie;Num;
              If Me.tlbApri.Visible And Me.tlbApri.Enabled Then
                If cbTipoDoc.DataSource.Select("cod = '" & IIf(strTmp(1) = "U", "T", strTmp(1)).ToString & "'").Length = 0 Then Exit Sub

                cbTipoDoc.SelectedValue = IIf(strTmp(1) = "U", "T", strTmp(1)).ToString
                If cbTipoDoc.SelectedIndex = -1 Then
                  cbTipoDoc.SelectedIndex = 0
                Else
                  edAnnoDoc.Text = NTSCInt(strTmp(2)).ToString
                  edSerieDoc.Text = strTmp(3)
                  edNumDoc.Text = NTSCInt(strTmp(4)).ToString
                  tlbApri_ItemClick(tlbApri, Nothing)
                End If
              End If
          End Select
        End If
      End If

    Catch ex As Exception
      CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

    End Try
  End Sub


  Public Overridable Sub FRMPABOLL_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    Try
      ' The row ordering is saved before any check that might cancel the close.
      oMenu.SaveSettingBus("BNPABOLL", "Recent", ".", "RecordOrdinaModo", NTSCStr(oCleBoll.nOrdrig), " ", "NS.", "...", "...")

      ' With a document on screen, a save that is possible must succeed, or else the document must
      ' be restored. A failure cancels the close and skips saving the selector settings.
      If tsBoll.Visible Then
        If tlbSalva.Enabled Then
          If Not Salva(0, True) Then
            e.Cancel = True : Exit Sub
          End If
        Else
          If Not RipristinaDocumento() Then
            e.Cancel = True : Exit Sub
          End If
        End If
      End If

      'Salva settings preferenze
      If edAnnoDoc.Text <> "1900" Then
        ' The selector values are stored only when the year is not "1900"; ActivatedFirst reads
        ' them back.
        oMenu.SaveSettingBus("BNPABOLL", "Recent", ".", "LastTipoDoc", cbTipoDoc.SelectedValue.ToString, " ", "NS.", "...", "...")
        oMenu.SaveSettingBus("BNPABOLL", "Recent", ".", "LastAnnoDoc", edAnnoDoc.Text, " ", "NS.", "...", "...")
        oMenu.SaveSettingBus("BNPABOLL", "Recent", ".", "LastSerieDoc", edSerieDoc.Text, " ", "NS.", "...", "...")
      End If

    Catch ex As Exception
      CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  ''' <summary>
  ''' ANAGRA is redirected to ANAGRA_CLI, or to ANAGRACF when bAutoCompleteIgnoraCF is set; other
  ''' table names pass through unchanged. After a handled exception the function returns its
  ''' default, False.
  ''' </summary>
  Public Overrides Function NTSGetDataAutocompletamento(ByVal strTabName As String, ByVal strDescr As String, ByVal IsCrmUser As Boolean, ByRef dsOut As System.Data.DataSet) As Boolean
    Try
      '### NON LAVORARE con query su tabella GENERALE in autocompletamento.
      If strTabName = "ANAGRA" Then
        strTabName = "ANAGRA_CLI" '- SOLO PER TEST
        If oApp.oGvar.bAutoCompleteIgnoraCF Then strTabName = "ANAGRACF" '- SOLO PER TEST (TUTTI)
      End If
      Return MyBase.NTSGetDataAutocompletamento(strTabName, strDescr, IsCrmUser, dsOut)

    Catch ex As Exception
      CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

    End Try
  End Function

  'Evento clic del tipo documento 
  Public Overridable Sub cbTipoDoc_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbTipoDoc.SelectedIndexChanged
    Dim strTmp As String = ""

    Try

      'Numero del documento a 0 per dare il messaggio "Nuovo documento"
      edNumDoc.Text = "0"
      ' An unselected type falls back to the first entry.
      If cbTipoDoc.SelectedIndex = -1 Then cbTipoDoc.SelectedIndex = 0

      'Imposta la serie
      strTmp = oMenu.GetSettingBusDitt(DittaCorrente, "BSPABOLL", "OpzioniDocUt", ".", "SoloSerie", "?", cbTipoDoc.SelectedValue.ToString, "?")

      ' A "?" result means the type has no fixed series and the field stays editable. Otherwise
      ' the series is forced to upper case and locked, and an empty setting becomes a single
      ' space; for example, "a" yields "A".
      If strTmp = "" Then strTmp = " "
      If strTmp <> "?" Then
        If strTmp.ToUpper <> edSerieDoc.Text Then edSerieDoc.Text = strTmp.ToUpper
        edSerieDoc.Enabled = False
      Else
        edSerieDoc.Enabled = True
      End If

      ' The register is reread only when the number field has a field name and the type really
      ' changed. Type "6" reads the register of type "1".
      If edNumDoc.strNomeCampo <> "" Then
        If GctlTipoDoc <> cbTipoDoc.SelectedValue Then
          GctlTipoDoc = cbTipoDoc.SelectedValue
          oCleBoll.LeggiRegistroDoc(NTSCStr(IIf(cbTipoDoc.SelectedValue = "6", "1", cbTipoDoc.SelectedValue)))
          GctlSetRoules()
        End If
      End If

      ' Keeps the autocomplete type in step with the selected document type.
      NTSGetDataAutocompletamentoTipork = cbTipoDoc.SelectedValue
    Catch ex As Exception
      CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  Public Overridable Sub edAnnoDoc_ValidatedAndChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edAnnoDoc.ValidatedAndChanged
    Try
      'Forza Nuovo documento.
      edNumDoc.Text = "0"
    Catch ex As Exception
      CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  Public Overridable Sub edSerieDoc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edSerieDoc.TextChanged
    Try
      ' An empty series is replaced by a single space, matching the space default used elsewhere.
      ' The reassignment raises TextChanged once more, but the text is then not empty.
      If edSerieDoc.Text = "" Then edSerieDoc.Text = " "
    Catch ex As Exception
      CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

#End Region


End Class
