' Moves the document between an empty search state and an editing state. SetStato sets which
' panels, key fields and toolbar buttons are shown. Salva and Ripristina end an edit by saving or
' discarding through oCleBoll, then return the form to the search state with the number field
' reset to "0". Before saving or reordering rows, the pending grid row is committed through
' ValidaLastControl and oCleBoll.RecordSalva so that edits in the current row are not lost. The
' four sort buttons form an exclusive group whose Down flag is applied by rebuilding the CORPO
' table in sorted order, and each handler passes exceptions to CLN__STD.GestError.
Imports SytaVan.CLN__STD

Partial Public Class FRMPABOLL
    Inherits SytaVan.FRM__CHIL

#Region " Finestra di testata "

    ''' <summary>
    ''' Reorders the document rows by rebuilding the bound CORPO table from a sorted snapshot, using
    ''' the column chosen by whichever sort button is pressed.
    ''' </summary>
    Public Overridable Sub tlbRiordinarighe_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbRiordinarighe.ItemClick

        Dim dtOriginal As New DataTable
        Dim strFieldSort As String = ""

        Try
            ' The tab strip is hidden by SetStato in the search state, so there are no rows to
            ' reorder.
            If Me.tsBoll.Visible = False Then Exit Sub

            Call ValidaLastControl()

            ' The current row must be accepted first; if RecordSalva refuses it, the method stops,
            ' because clearing the table below would drop that row's edits.
            If oCleBoll.RecordSalva(dcBollRighe.Position, False, Nothing) = False Then
                Exit Sub
            End If

            grvRighe.DisableColumnSortFilter()

            ' If no button is Down, strFieldSort stays "" and Select keeps the existing order. If
            ' several were Down the last test would win, but the click handlers release the other
            ' three.
            If tlbOrdinaRigheRiga.Down = True Then strFieldSort = "ec_riga"
            If tlbOrdinaRigheVoceParc.Down = True Then strFieldSort = "ec_codvpar"
            If tlbOrdinaRigheDescrizione.Down = True Then strFieldSort = "ec_descr"
            If tlbOrdinaRigheCommessa.Down = True Then strFieldSort = "ec_commeca"

            ' A copy is taken because Clear empties the bound table itself, and the rows must be
            ' imported back from somewhere.
            dtOriginal = dsBoll.Tables("CORPO").Copy

            dsBoll.Tables("CORPO").Clear()

            ' Select with an empty filter returns every row, sorted ascending on the chosen
            ' column; with "ec_descr", a row described "Alfa" comes before one described "Beta".
            For Each ro As DataRow In dtOriginal.Select("", strFieldSort)
                dsBoll.Tables("CORPO").ImportRow(ro)
            Next

            ' Marks every imported row Unchanged, so the reordering does not count as a change to
            ' the document; any Added or Modified state the rows had is also set to Unchanged
            ' here.
            dsBoll.Tables("CORPO").AcceptChanges()

            Call grvRighe.NTSMoveFirstRowColunn()

        Catch ex As Exception
            CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            ' Runs even after the early Exit Sub paths, when dtOriginal is still the empty table
            ' created at the top.
            dtOriginal.Clear()
        End Try


    End Sub

    ''' <summary>
    ''' Each sort button stores its code in oCleBoll.nOrdrig (Riga 0, VoceParc 1, Descrizione 2,
    ''' Commessa 3) and releases the other three, so only one Down flag is read by
    ''' tlbRiordinarighe_ItemClick.
    ''' </summary>
    Public Overridable Sub tlbOrdinaRigheRiga_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbOrdinaRigheRiga.ItemClick
        Try
            oCleBoll.nOrdrig = 0
            tlbOrdinaRigheVoceParc.Down = False
            tlbOrdinaRigheDescrizione.Down = False
            tlbOrdinaRigheCommessa.Down = False
        Catch ex As Exception
            CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub tlbOrdinaRigheVoceParc_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbOrdinaRigheVoceParc.ItemClick
        Try
            oCleBoll.nOrdrig = 1
            tlbOrdinaRigheRiga.Down = False
            tlbOrdinaRigheDescrizione.Down = False
            tlbOrdinaRigheCommessa.Down = False
        Catch ex As Exception
            CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub tlbOrdinaRigheDescrizione_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbOrdinaRigheDescrizione.ItemClick
        Try
            oCleBoll.nOrdrig = 2
            tlbOrdinaRigheVoceParc.Down = False
            tlbOrdinaRigheRiga.Down = False
            tlbOrdinaRigheCommessa.Down = False
        Catch ex As Exception
            CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub tlbOrdinaRigheCommessa_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbOrdinaRigheCommessa.ItemClick
        Try
            oCleBoll.nOrdrig = 3
            tlbOrdinaRigheVoceParc.Down = False
            tlbOrdinaRigheRiga.Down = False
            tlbOrdinaRigheDescrizione.Down = False
        Catch ex As Exception
            CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Asks whether to discard the edits. It returns True with no prompt when edEt_conto is hidden
    ''' (no document open), returns False on No, and otherwise returns True after Ripristina; after
    ''' an exception the return value stays at its default False.
    ''' </summary>
    Public Overridable Function RipristinaDocumento() As Boolean
        Try
            If edEt_conto.Visible = False Then
                RipristinaDocumento = True
                Exit Function
            End If

            ' The question defaults to Yes, so pressing Enter discards the edits.
            Dim risp As DialogResult = oApp.MsgBoxInfoYesNo_DefYes(oApp.Tr(Me, 129687834813316762, "Ripristinare le modifiche apportate al documento?"))
            If risp = DialogResult.No Then
                RipristinaDocumento = False
                Exit Function
            ElseIf risp = DialogResult.Yes Then
                Me.Cursor = Cursors.WaitCursor
                Call Ripristina()
            End If

            RipristinaDocumento = True
        Catch ex As Exception
            CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            ' Restores the cursor in every case, including after an exception in Ripristina.
            Me.Cursor = Cursors.Default
        End Try
    End Function

    ''' <summary>
    ''' Discards the open document and brings the form back to the search state, ready for a new
    ''' document number.
    ''' </summary>
    Public Overridable Function Ripristina() As Boolean
        Try
            ' bInUnload stays True while the discard runs, and the Finally block resets it again
            ' so an exception cannot leave it set.
            oCleBoll.bInUnload = True

            'Controlla se la riga è in fase di inserimento, se lo è esegui un remove


            If Me.grvRighe.NTSGetCurrentDataRow IsNot Nothing Then
                ' A row still being inserted (state Added) is removed first, using the binding's
                ' position and filter, before the document-level restore runs.
                If Me.grvRighe.NTSGetCurrentDataRow.RowState = DataRowState.Added Then
                    oCleBoll.RecordRipristina(Me.dcBollRighe.Position, Me.dcBollRighe.Filter)
                End If
            End If

            Call oCleBoll.RipristinaDocumento()

            ' The grid layout is saved before SetStato hides the grid.
            Call GctlSaveConfigGrid()

            Call SetStato(ENUM__STATO.Visibile, False)
            oCleBoll.bInUnload = False

            ' "0" in the number field, with the text selected, lets the user type the next number
            ' directly.
            edNumDoc.Text = "0"
            edNumDoc.SelectAll()

            Ripristina = True
        Catch ex As Exception
            CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            oCleBoll.bInUnload = False
        End Try
    End Function

    ''' <summary>
    ''' Returns True when the caller may go on, whether the document was saved, unchanged, not open,
    ''' or the user chose No in the three-button prompt; it returns False when saving fails or is
    ''' refused.
    ''' </summary>
    Public Overridable Function Salva(ByVal nStampa As Integer, ByVal bAllowCancel As Boolean) As Boolean
        Dim strOperazione As String = "U"
        Dim bRicerca As Boolean = False

        Try
            Dim risp As System.Windows.Forms.DialogResult

            ' With the header panel or the account field hidden, no document is open, so there is
            ' nothing to save.
            If pnTestataClforn.Visible = False Then
                Salva = True
                Exit Function
            End If

            If edEt_conto.Visible = False Then
                Salva = True
                Exit Function
            End If

            Call ValidaLastControl()

            Me.Cursor = Cursors.WaitCursor

            ' Committing the current row first makes RecordIsChanged take that row's edits into
            ' account.
            If oCleBoll.RecordSalva(dcBollRighe.Position, False, Nothing) = False Then
                Salva = False
                Exit Function
            End If

            ' The wait cursor is dropped before any message box is shown.
            Me.Cursor = Cursors.Default

            ' "N" for a new document and "U" otherwise; the value is passed to SalvaDocumento and
            ' also decides whether the year is remembered at the end.
            If oCleBoll.bNew Then
                strOperazione = "N"
            End If

            bRicerca = False

            ' When nothing changed, no question is asked and the form goes straight back to the
            ' search state.
            If oCleBoll.RecordIsChanged Then

                If Me.GctlControllaOutNotEqual() = False Then
                    Salva = False
                    Exit Function
                End If

                ' With bAllowCancel, No means "leave without saving" (True) and Cancel means
                ' "stay" (False); without it, No means "stay" (False).
                If bAllowCancel Then
                    risp = oApp.MsgBoxInfoYesNoCancel_DefYes(oApp.Tr(Me, 128776118412186000, "Salvo il documento?"))
                    If risp = DialogResult.Cancel Then
                        Salva = False
                        Exit Function
                    ElseIf risp = DialogResult.No Then
                        Salva = True
                        Exit Function
                    End If
                Else
                    risp = oApp.MsgBoxInfoYesNo_DefYes(oApp.Tr(Me, 128776118430906000, "Salvo il documento?"))
                    If risp = DialogResult.No Then
                        Salva = False
                        Exit Function
                    End If
                End If

                If risp = Windows.Forms.DialogResult.Yes Then
                    Me.Cursor = Cursors.WaitCursor
                    ' The current row is committed again right before the actual save.
                    If oCleBoll.RecordSalva(dcBollRighe.Position, False, Nothing) = False Then
                        Salva = False
                        Exit Function
                    End If

                    oCleBoll.dttEC.AcceptChanges()

                    ' On failure the number field is refreshed from et_numdoc in the first header
                    ' row, converted with NTSCInt, and the form stays in edit.
                    If oCleBoll.SalvaDocumento(strOperazione) = False Then
                        edNumDoc.Text = CLN__STD.NTSCInt(dsBoll.Tables("TESTA").Rows(0)("et_numdoc")).ToString
                        Salva = False
                        Exit Function
                    End If

                    Call GctlSaveConfigGrid()
                    Call SetStato(ENUM__STATO.Visibile, False)

                    edNumDoc.Text = "0"
                    edNumDoc.SelectAll()
                End If
            Else
                If bRicerca = False Then
                    Call GctlSaveConfigGrid()
                    Call SetStato(ENUM__STATO.Visibile, False)

                    edNumDoc.Text = "0"
                    edNumDoc.SelectAll()
                End If
            End If

            If bRicerca = True Then
                Call SetStato(ENUM__STATO.Modifica, False)

                NTSFormClearDataBinding(Me)

                If oCleBoll.ApriDoc(DittaCorrente, False, cbTipoDoc.SelectedValue.ToString, CLN__STD.NTSCInt(edAnnoDoc.Text), edSerieDoc.Text, CLN__STD.NTSCInt(edNumDoc.Text), dsBoll) = False Then
                    Salva = False
                    Exit Function
                End If

                dcBoll.DataSource = dsBoll.Tables("TESTA")
                dcBoll.MoveFirst()

                dcBollRighe.DataSource = dsBoll.Tables("CORPO")
                grRighe.DataSource = dcBollRighe

                Call Bindcontrols()

                dsBoll.AcceptChanges()
                oCleBoll.bNew = False

                tsBoll.SelectedTabPageIndex = 1
                grRighe.Focus()
                grvRighe.MoveLast()
            End If

            ' Only a new document stores its year through oMenu.SaveSettingBus under BNPABOLL /
            ' Recent / LastDocNewAnno.
            If strOperazione = "N" Then
                oMenu.SaveSettingBus("BNPABOLL", "Recent", ".", "LastDocNewAnno", edAnnoDoc.Text, " ", "NS.", "...", "...")
            End If

            Salva = True
        Catch ex As Exception
            CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Function

    ''' <summary>
    ''' Handles ENUM__STATO.Visibile (search state) and ENUM__STATO.Modifica (edit state); any other
    ''' value only resets the grid's scroll position and focused column. bRicaricaGctlInStato1 is
    ''' read only in Modifica.
    ''' </summary>
    Public Overridable Sub SetStato(ByVal nStato As Integer, Optional ByVal bRicaricaGctlInStato1 As Boolean = True)
        Try
            Select Case nStato
                Case ENUM__STATO.Visibile
                    Me.tsBoll.SelectedTabPageIndex = 0
                    tsBoll.Visible = False
                    pnTestataClforn.Visible = False

                    GctlSetVisEnab(cbTipoDoc, False)
                    GctlSetVisEnab(edAnnoDoc, False)
                    GctlSetVisEnab(edSerieDoc, False)
                    GctlSetVisEnab(edNumDoc, False)

                    ' Fills empty key fields with defaults: the current year, a single space for
                    ' the series, and "0" for the number.
                    If edAnnoDoc.Text = "" Then
                        edAnnoDoc.Text = Date.Now.Year.ToString
                    End If

                    If edSerieDoc.Text = "" Then
                        edSerieDoc.Text = " "
                    End If

                    If edNumDoc.Text = "" Then
                        edNumDoc.Text = "0"
                    End If

                    ' Every file, record and print command is switched off while no document is
                    ' open.
                    tlbMnuFile.Enabled = False
                    tlbFileNuovoDaNota.Enabled = False
                    tlbDatiContabiliSintetici.Enabled = False
                    tlbZoomBanche.Enabled = False

                    tlbMnuRecord.Enabled = False
                    tlbSalva.Enabled = False
                    tlbCancella.Enabled = False
                    tlbRipristina.Enabled = False
                    tlbRecordCancella.Enabled = False
                    tlbRecordRipristina.Enabled = False

                    tlbStampa.Enabled = False
                    tlbStampaVideo.Enabled = False
                    tlbStampaPdf.Enabled = False
                    tlbStampaWord.Enabled = False

                    GctlSetVisEnab(tlbNuovo, False)
                    GctlSetVisEnab(tlbApri, False)

                    GctlSetVisEnab(edEt_conto, False)
                    GctlSetVisEnab(tlbZoom, False)

                    ' Clearing bNew here keeps the edit-state logic from applying new-document
                    ' defaults to the next document opened.
                    oCleBoll.bNew = False

                    Me.tsBoll.SelectedTabPageIndex = 0

                    ' With 0, SetUnboundFiled sets the five unbound totals to "0".
                    Call SetUnboundFiled(0)

                    Me.edNumDoc.SelectAll()
                    Me.edNumDoc.Focus()

                    ' The grid is made fully editable again, because AbilitaDisabilitaControlli
                    ' can leave it read-only after a locked document.
                    grvRighe.NTSAllowInsert = True
                    grvRighe.NTSAllowUpdate = True
                    grvRighe.NTSAllowDelete = True

                ' Locks the four key fields that identify the open document, then enables the
                ' commands through the Gctl helpers.
                Case ENUM__STATO.Modifica
                    pnTestataClforn.Visible = True
                    tsBoll.Visible = True

                    cbTipoDoc.Enabled = False
                    edAnnoDoc.Enabled = False
                    edSerieDoc.Enabled = False
                    edNumDoc.Enabled = False

                    ' Reads et_tipork from the first row of oCleBoll.dttET, so this state requires
                    ' a loaded header row.
                    GctlTipoDoc = CLN__STD.NTSCStr(oCleBoll.dttET.Rows(0)("et_tipork"))

                    If bRicaricaGctlInStato1 Then
                        Call GctlSetRoules()
                    End If

                    ' Default values are applied only to a new document, never to one that was
                    ' opened.
                    If oCleBoll.bNew Then
                        Call GctlApplicaDefaultValue(False)
                    End If

                    GctlSetVisEnab(tlbMnuFile, False)

                    ' For document type "3", tlbFileNuovoDaNota goes through GctlSetVisEnab only
                    ' when edXx_numftnotula is 0; otherwise it stays as the search state left it.
                    If cbTipoDoc.SelectedValue = "3" Then
                        If CLN__STD.NTSCInt(edXx_numftnotula.Text) = 0 Then
                            GctlSetVisEnab(tlbFileNuovoDaNota, False)
                        End If
                    End If
                    GctlSetVisEnab(tlbDatiContabiliSintetici, False)
                    GctlSetVisEnab(tlbZoomBanche, False)

                    GctlSetVisEnab(tlbSalva, False)
                    GctlSetVisEnab(tlbCancella, False)
                    GctlSetVisEnab(tlbRipristina, False)

                    GctlSetVisEnab(tlbStampa, False)
                    GctlSetVisEnab(tlbStampaVideo, False)
                    GctlSetVisEnab(tlbStampaPdf, False)
                    GctlSetVisEnab(tlbStampaWord, False)

                    ' New and Open are unavailable while a document is being edited.
                    tlbNuovo.Enabled = False
                    tlbApri.Enabled = False

                    grvRighe.FocusedRowHandle = 0

                    ' ricalcolo campi unbound nella testata;
                    edEt_codpaga_Validated(edEt_codpaga, Nothing)
                    ' Both handlers are called directly with a Nothing argument, so their logic
                    ' for the payment date field and the checkbox runs once when the document is
                    ' shown.
                    ckEt_vistato_CheckedChanged(ckEt_vistato, Nothing)

            End Select

            ' In both states the grid scrolls fully left and focuses the ec_codvpar column.
            grvRighe.LeftCoord = 0
            grvRighe.FocusedColumn = ec_codvpar

        Catch ex As Exception
            CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub


    ''' <summary>
    ''' VB And binds tighter than Or, and neither operator short-circuits. The controls are locked
    ''' when the note type is "3", the header type is "1" and bDuplicazione is set, or when
    ''' et_flfatt is "S" and the type is not "2". For example, type "4" with et_flfatt "S" is locked
    ''' whatever bDuplicazione is. Both header tables need a first row because every operand is
    ''' evaluated.
    ''' </summary>
    Public Overridable Sub AbilitaDisabilitaControlli(ByVal bDuplicazione As Boolean)
        Try
            'la variabile bDuplicazione diventa true quando chiamo la 
            'routine dopo la duplicazione

            If oCleBoll.strTipoNota = "3" And dsBoll.Tables("TESTA").Rows(0)("et_tipork").ToString = "1" And bDuplicazione = True _
                                            Or CLN__STD.NTSCStr(oCleBoll.dttET.Rows(0)("et_flfatt")) = "S" And dsBoll.Tables("TESTA").Rows(0)("et_tipork").ToString <> "2" Then

                ' The locked branch disables each control directly, makes the grid read-only and
                ' removes its context menu.
                Call GctlSetVisEnab(edEt_datdoc, False)
                edEt_conto.Enabled = False
                edEt_dittcli.Enabled = False
                edEt_tipobf.Enabled = False
                edEt_controp.Enabled = False
                edEt_codese.Enabled = False
                edEt_codcaus.Enabled = False
                edEt_codrtac.Enabled = False
                edEt_perrite.Enabled = False
                edEt_percomp.Enabled = False
                edEt_codcfam.Enabled = False
                edEt_commeca.Enabled = False
                edEt_subcommeca.Enabled = False
                edEt_codcena.Enabled = False
                edEt_annoc.Enabled = False
                edEt_cascom.Enabled = False
                ckEt_vistato.Enabled = False
                ckEt_flspinc.Enabled = False
                ckEt_flboll.Enabled = False
                ckEt_flcascom.Enabled = False
                grvRighe.NTSAllowInsert = False
                grvRighe.NTSAllowDelete = False
                grvRighe.NTSAllowUpdate = False

                edEt_altriprev.Enabled = False
                edEt_pagato.Enabled = False
                edEt_dtinc.Enabled = False
                edEt_abbuono.Enabled = False
                edEt_codpaga.Enabled = False
                edEt_datapag.Enabled = False
                edEt_codbanc.Enabled = False
                edEt_coddest.Enabled = False
                cmdModifScad.Enabled = False

                fmPartita.Enabled = False
                fmDoc.Enabled = False


                tlbZoom.Enabled = False

                grvRighe.Enabled = False
                grvRighe.NTSMenuContext = Nothing
            Else
                ' The editable branch passes each control through GctlSetVisEnab and makes the
                ' grid editable again with tlbMnuRecord as its context menu.
                Call GctlSetVisEnab(edEt_datdoc, False)
                Call GctlSetVisEnab(edEt_conto, False)
                Call GctlSetVisEnab(edEt_dittcli, False)
                Call GctlSetVisEnab(edEt_tipobf, False)
                Call GctlSetVisEnab(edEt_controp, False)
                Call GctlSetVisEnab(edEt_codese, False)
                Call GctlSetVisEnab(edEt_codcaus, False)
                Call GctlSetVisEnab(edEt_codrtac, False)
                Call GctlSetVisEnab(edEt_codcfam, False)
                Call GctlSetVisEnab(edEt_commeca, False)
                Call GctlSetVisEnab(edEt_subcommeca, False)
                Call GctlSetVisEnab(edEt_codcena, False)
                Call GctlSetVisEnab(edEt_annoc, False)
                Call GctlSetVisEnab(edEt_cascom, False)
                Call GctlSetVisEnab(ckEt_vistato, False)
                Call GctlSetVisEnab(ckEt_flspinc, False)
                Call GctlSetVisEnab(ckEt_flboll, False)
                Call GctlSetVisEnab(ckEt_flcascom, False)

                grvRighe.NTSAllowInsert = True
                grvRighe.NTSAllowDelete = True
                grvRighe.NTSAllowUpdate = True

                Call GctlSetVisEnab(edEt_altriprev, False)

                ' The paid amount and collection date go through GctlSetVisEnab only when
                ' ckEt_vistato is checked; otherwise they stay disabled.
                If ckEt_vistato.Checked Then
                    Call GctlSetVisEnab(edEt_pagato, False)
                    Call GctlSetVisEnab(edEt_dtinc, False)
                Else
                    edEt_pagato.Enabled = False
                    edEt_dtinc.Enabled = False
                End If

                Call GctlSetVisEnab(edEt_abbuono, False)
                Call GctlSetVisEnab(edEt_codpaga, False)
                Call GctlSetVisEnab(edEt_codbanc, False)
                Call GctlSetVisEnab(edEt_coddest, False)
                Call GctlSetVisEnab(cmdModifScad, False)

                Call GctlSetVisEnab(fmDoc, False)
                Call GctlSetVisEnab(fmPartita, False)


                ' strTiporkfat is reset to a single space for every header type except "2", where
                ' it is left as it is.
                If Not dsBoll.Tables("TESTA").Rows(0)("et_tipork").ToString = "2" Then
                    oCleBoll.strTiporkfat = " "
                End If

                grvRighe.Enabled = True
                grvRighe.NTSMenuContext = Me.tlbMnuRecord
            End If

        Catch ex As Exception
            CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Only nStato 0 does anything: it writes "0" into the five unbound total fields.
    ''' </summary>
    Public Overridable Sub SetUnboundFiled(ByVal nStato As Integer)
        Try
            'sotto fest per via del filter, nel filter non posso inizializzare e testare i campi NO DBNullable
            If nStato = 0 Then
                edEt_rimanenza.NTSTextDB = "0"
                edEt_totDaPagare.NTSTextDB = "0"
                edEt_baserit.NTSTextDB = "0"
                edEt_totimp.NTSTextDB = "0"
                edEt_totimpon.NTSTextDB = "0"

            End If

        Catch ex As Exception
            CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

#End Region

#Region " Editing controls "
    Public Overridable Sub edEt_conto_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edEt_conto.Validated
        Try
            ' Does nothing before oCleBoll exists or while bInLoadDoc is set.
            If oCleBoll Is Nothing Then Exit Sub
            If bInLoadDoc Then Exit Sub

            ' Opens the private registry only for document type "5" when the account equals
            ' oCleBoll.lConclpriv, passing oCleBoll.bApriAnagraficaPrivata.
            If CLN__STD.NTSCInt(edEt_conto.Text) = oCleBoll.lConclpriv And _
               cbTipoDoc.SelectedValue = "5" Then
                Call ApriAnagraficaPrivata(oCleBoll.bApriAnagraficaPrivata)
            End If

            ' Only for a new document: when ckEt_flspegen is checked, edEt_perspegen goes through
            ' GctlSetVisEnab; otherwise it is set to 0 in the FormatSconti format and disabled.
            If oCleBoll.bNew Then
                If ckEt_flspegen.Checked Then
                    GctlSetVisEnab(edEt_perspegen, False)
                Else
                    edEt_perspegen.NTSTextDB = Format(CLN__STD.NTSCDec("0"), oApp.FormatSconti)
                    edEt_perspegen.Enabled = False
                End If
            End If
        Catch ex As Exception
            CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Decides whether the payment date can be edited, based on the payment code's tb_decpaga
    ''' value; SetStato also calls it directly when a document enters edit.
    ''' </summary>
    Public Overridable Sub edEt_codpaga_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edEt_codpaga.Validated
        Dim dtTab As New DataTable
        Dim decpaga As Integer = 0

        Try
            If oCleBoll Is Nothing Then Exit Sub

            'gestione del campo data di pagamento;
            'abilitazione porta automaticamente a scatolino aperto;
            'se rimbuss va abilitato alla scelta di F;
            'se riba in blanc disabilitato;

            If CLN__STD.NTSCInt(edEt_codpaga.Text) = 0 Then
                'caso di riba/rimbuss in blanc
                edEt_datapag.Enabled = False
            Else
                ' Looks up the code in TABPAGA through oMenu.ValCodiceDb; when no row comes back,
                ' decpaga stays 0 and the date field is disabled.
                oMenu.ValCodiceDb(edEt_codpaga.Text, DittaCorrente, "TABPAGA", "N", "", dtTab, "", "", "")
                If dtTab.Rows.Count > 0 Then
                    decpaga = CLN__STD.NTSCInt(dtTab.Rows(0)("tb_decpaga"))
                End If
                dtTab.Clear()
                ' caso di bonifico/rimb.spese;
                If decpaga = 4 Then
                    GctlSetVisEnab(edEt_datapag, False)
                Else
                    edEt_datapag.Enabled = False
                End If
            End If

        Catch ex As Exception
            CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            ' dtTab is emptied here too, so the lookup rows are cleared even when an exception
            ' occurs.
            dtTab.Clear()
        End Try
    End Sub
#End Region

End Class
