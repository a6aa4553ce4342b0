' Handles the header fields and toolbar of the FRMPABOLL form: series and number entry, creating a
' new document, opening an existing one, saving, deleting and restoring. New and Open share one
' prelude: call Salva(-1, False) and stop if it returns False, go back to the Visibile state,
' upper-case the series, and apply the per-user series restriction. Both then bind dsBoll's TESTA
' table to dcBoll and its CORPO table to dcBollRighe and grRighe before switching to the Modifica
' state. bInLoadDoc is raised while the dataset loads and lowered on every exit path once it has
' been raised. After loading, the open document is read from row 0 of oCleBoll.dttET.
#Region "Imports"
Imports SytaVan.CLN__STD
Imports SytaVan.CLE__APP
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraTab
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Grid
Imports SytaVan.CLE__GRDP
Imports SytaVan.CLE__LINQ

#End Region

Partial Public Class FRMPABOLL
    Inherits FRM__CHIL

#Region " Codice generato da Progettazione Windows Form "

#End Region

#Region " Variables"
#End Region

#Region " DATE INSERIMENTO"

    ''' <summary>
    ''' Normalises the series after each validated change. TestSerieMaxLen's result replaces the
    ''' text only when it differs, and the text is then upper-cased. The number is reset to "0", so
    ''' the next New takes a fresh number from LegNuma rather than keeping one that belonged to the
    ''' old series.
    ''' </summary>
    Public Overridable Sub edSerieDoc_ValidatedAndChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles edSerieDoc.ValidatedAndChanged
        Dim stralfRc As String = ""
        Try
            stralfRc = TestSerieMaxLen(edSerieDoc.Text, False)
            If stralfRc <> edSerieDoc.Text Then
                edSerieDoc.Text = stralfRc
            End If
            If edSerieDoc.Text <> edSerieDoc.Text.ToUpper Then
                edSerieDoc.Text = edSerieDoc.Text.ToUpper
            End If
            edNumDoc.Text = "0"

        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
            Exit Sub
        End Try
    End Sub

#End Region

#Region "GESTIONE EVENTI TOOLBAR"

    ''' <summary>
    ''' Enter in the number box opens the document directly, but only when the number is positive
    ''' and Open is enabled. Val reads leading digits, so "12x" counts as 12 and "abc" as 0, and 0
    ''' does nothing.
    ''' </summary>
    Public Overridable Sub edNumDoc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles edNumDoc.KeyDown
        Try
            If e.KeyCode = Keys.Enter And Val(edNumDoc.Text) > 0 And tlbApri.Enabled = True Then
                ' The handler is called with a Nothing event argument, so tlbApri_ItemClick must
                ' not depend on e.
                tlbApri_ItemClick(Me, Nothing)
                NTSKeyDownEnterNotEmulateTabNow()
            End If
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Creates a new document for the selected type, year and series. Steps that fail (no
    ''' numbering, a failed ApriDoc or a failed NuovoDocumento) exit early, and Finally still clears
    ''' bInLoadDoc, disposes the dialog and restores the cursor.
    ''' </summary>
    Public Overridable Sub tlbNuovo_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbNuovo.ItemClick
        Dim frmZoom As FRMPASEDO = Nothing
        Dim dPar As CLE__CLDP = Nothing
        Dim lNumDoc As Integer = 0
        Dim strSerieSoloDoc As String = ""
        Try
            If Salva(-1, False) = False Then
                Exit Sub
            End If
            SetStato(ENUM__STATO.Visibile, False)
            edSerieDoc.Text = edSerieDoc.Text.ToUpper
            ValidaLastControl()
            'Devo verificare se le nuove fatture di vendita devono appartenere ad una serie determinata
            strSerieSoloDoc = oMenu.GetSettingBusDitt(DittaCorrente, "BSPABOLL", "OpzioniDocUt", ".", "SoloSerie", "?", cbTipoDoc.SelectedValue.ToString, "?")
            ' An empty setting becomes a single space, so a restriction to the blank series can
            ' still be compared with the series box.
            If strSerieSoloDoc = "" Then strSerieSoloDoc = " "
            ' "?" is the default returned when no setting exists and means no restriction.
            ' Otherwise the series is forced to the allowed one and the number goes back to "0" so
            ' that it is renumbered below.
            If strSerieSoloDoc <> "?" And strSerieSoloDoc.ToUpper <> edSerieDoc.Text Then
                oApp.MsgBoxInfo(oApp.Tr(Me, 128776115070010000, "L'utente è abilitato a creare solo documenti di serie '|" & strSerieSoloDoc.ToUpper & "|'"))
                edSerieDoc.Text = strSerieSoloDoc.ToUpper
                edNumDoc.Text = "0"
            End If
            ' A return of 0 from LegNuma is treated as "numbering not enabled" and blocks
            ' creation.
            lNumDoc = oCleBoll.LegNuma(cbTipoDoc.SelectedValue, edSerieDoc.Text, NTSCInt(edAnnoDoc.Text))
            If lNumDoc = 0 Then
                oApp.MsgBoxErr(oApp.Tr(Me, 127791222115000000, "Prima di creare un nuovo documento è necessario attivare la numerazione del documento"))
                Exit Sub
            End If
            ' A number the user typed is kept. Only "0" is replaced by the next number, for
            ' example 0 becomes 57 when LegNuma returns 57.
            If edNumDoc.Text = "0" Then edNumDoc.Text = lNumDoc.ToString
            bInLoadDoc = True
            Me.Cursor = Cursors.WaitCursor
            'inizializzo i dataobject
            NTSFormClearDataBinding(Me)
            'inizializza il dataset e collega il datagrid
            If dsBoll.Tables("TESTA").Columns.Count = 0 Then
                If oCleBoll.ApriDoc(DittaCorrente, True, "1", 0, " ", 0, dsBoll) = False Then Exit Sub
            End If
            If oCleBoll.NuovoDocumento(DittaCorrente, cbTipoDoc.SelectedValue, NTSCInt(edAnnoDoc.Text), edSerieDoc.Text, NTSCInt(edNumDoc.Text)) = False Then
                Exit Sub
            End If
            ' Marks the new header row as unchanged before binding, so the values NuovoDocumento
            ' filled in are not seen as user edits.
            dsBoll.Tables("TESTA").AcceptChanges()
            dcBoll.DataSource = dsBoll.Tables("TESTA")
            Bindcontrols()
            dcBollRighe.DataSource = dsBoll.Tables("CORPO")
            grRighe.DataSource = dcBollRighe
            bInLoadDoc = False
            SetUnboundFiled(0)
            ' Type "2" needs a linked invoice chosen in FRMPASEDO. dPar passes "1", an empty
            ' series and the current year in, and carries the selection back out in bPar1, strPar2
            ' to strPar5 and dPar1.
            If cbTipoDoc.SelectedValue = "2" Then 'Se parcella sono in inserimento allora me la faccio dire quale fattura Enasarco associare
                frmZoom = NTSNewFormModal("FRMPASEDO")
                dPar = New CLE__CLDP
                dPar.strPar1 = "1"
                dPar.strPar2 = ""
                dPar.strPar3 = edAnnoDoc.Text
                frmZoom.Init(oMenu, dPar, DittaCorrente, Nothing)
                frmZoom.InitEntity(oCleBoll)
                frmZoom.Text = oApp.Tr(Me, 129690165737455016, "Seleziona documenti di tipo 'Fattura'")
                frmZoom.ShowDialog()
                ' If the dialog is cancelled the method exits before SetStato(ENUM__STATO.Modifica), so the form
                ' never enters edit state.
                If Not dPar.bPar1 Then
                    Exit Sub
                Else
                    ' The chosen invoice's year, series, number, date and account are copied into
                    ' the header row, and et_flfatt is set to "S" to mark the link.
                    oCleBoll.dttET.Rows(0).Item("et_flfatt") = "S"
                    oCleBoll.dttET.Rows(0).Item("et_tiporkfat") = "1"
                    oCleBoll.dttET.Rows(0).Item("et_annfat") = NTSCInt(dPar.strPar3)
                    oCleBoll.dttET.Rows(0).Item("et_alffat") = dPar.strPar2
                    oCleBoll.dttET.Rows(0).Item("et_numfat") = NTSCInt(dPar.strPar4)
                    oCleBoll.dttET.Rows(0).Item("et_datfat") = NTSCDate(dPar.strPar5)
                    oCleBoll.dttET.Rows(0).Item("et_conto") = NTSCInt(dPar.dPar1)
                End If
            End If
            SetStato(ENUM__STATO.Modifica, False)
            AbilitaDisabilitaControlli(False)
            ' A type "2" document linked to an invoice keeps the account taken from that invoice,
            ' so the account box is locked.
            If cbTipoDoc.SelectedValue = "2" And NTSCStr(oCleBoll.dttET.Rows(0).Item("et_flfatt")) = "S" Then
                edEt_conto.Enabled = False
            End If
            ' A checked flag sends its value field through GctlSetVisEnab; an unchecked flag
            ' leaves the field disabled.
            If ckEt_flcascom.Checked Then GctlSetVisEnab(edEt_cascom, False) Else edEt_cascom.Enabled = False
            If ckEt_flspegen.Checked Then GctlSetVisEnab(edEt_perspegen, False) Else edEt_perspegen.Enabled = False
            ' A new document starts with the standard percentage from oCleBoll, not one computed
            ' from amounts.
            edPercEnasarco.Text = Format(oCleBoll.dPercEnasarcoSTD, oApp.FormatSconti)
            tlbCancella.Enabled = False
            edEt_conto.Focus()
            ' When the account is already filled in, focus goes straight to the rows grid on the
            ' second tab.
            If NTSCInt(edEt_conto.Text) > 0 Then
                tsBoll.SelectedTabPageIndex = 1
                grRighe.Focus()
            End If
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            bInLoadDoc = False
            If Not frmZoom Is Nothing Then frmZoom.Dispose()
            frmZoom = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Opens the document identified by type, year, series and number. It then shows warnings for
    ''' invoice links and accounting status, may lock editing, and displays account and destination
    ''' notes.
    ''' </summary>
    Public Overridable Sub tlbApri_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbApri.ItemClick
        Dim strValore As String = ""
        Dim lNumDoc As Integer = 0
        Dim strSerieSoloDoc As String = ""
        Dim dt As New DataTable
        Dim strmsg As String = ""
        Dim frmMessaggio As FRM__MSG1
        Try
            If Salva(-1, False) = False Then
                Exit Sub
            End If
            SetStato(ENUM__STATO.Visibile, False)
            edSerieDoc.Text = edSerieDoc.Text.ToUpper
            ValidaLastControl()
            'Devo verificare se le nuove fatture di vendita devono appartenere ad una serie determinata
            strSerieSoloDoc = oMenu.GetSettingBusDitt(DittaCorrente, "BSPABOLL", "OpzioniDocUt", ".", "SoloSerie", "?", cbTipoDoc.SelectedValue.ToString, "?")
            If strSerieSoloDoc = "" Then strSerieSoloDoc = " "
            ' Unlike New, a series outside the allowed one stops the opening altogether instead of
            ' being corrected.
            If strSerieSoloDoc <> "?" And strSerieSoloDoc.ToUpper <> edSerieDoc.Text Then
                oApp.MsgBoxInfo(oApp.Tr(Me, 128776115093254000, "L'utente è abilitato a modificare solo documenti di serie '|" & strSerieSoloDoc.ToUpper & "|'"))
                Exit Sub
            End If
            If NTSCInt(edNumDoc.Text) = 0 Then
                oApp.MsgBoxErr(oApp.Tr(Me, 127791222115312500, "Prima di aprire un nuovo documento è necessario indicare il numero del documento"))
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            bInLoadDoc = True
            'inizializzo i dataobject
            NTSFormClearDataBinding(Me)
            'inizializza il dataset e collega il datagrid
            If oCleBoll.ApriDoc(DittaCorrente, _
                        False, _
                        cbTipoDoc.SelectedValue.ToString, _
                        NTSCInt(edAnnoDoc.Text), _
                        edSerieDoc.Text, _
                        NTSCInt(edNumDoc.Text), _
                        dsBoll) = False Then bInLoadDoc = False : Exit Sub

            ' ApriDoc can succeed and still return no header row. That case is reported
            ' separately, and bInLoadDoc is cleared by hand because there is no Finally that
            ' resets it.
            dsBoll.Tables("TESTA").AcceptChanges()
            If dsBoll.Tables("TESTA").Rows.Count = 0 Then
                oApp.MsgBoxErr(oApp.Tr(Me, 127791222115468750, "Non è stato trovato nessun documento con le caratteristiche richieste"))
                bInLoadDoc = False
                Exit Sub
            End If
            dcBoll.DataSource = dsBoll.Tables("TESTA")
            dcBoll.MoveFirst()
            Bindcontrols()
            dcBollRighe.DataSource = dsBoll.Tables("CORPO")
            grRighe.DataSource = dcBollRighe
            SetUnboundFiled(0)
            SetStato(ENUM__STATO.Modifica, False)
            AbilitaDisabilitaControlli(False)
            ' With no rows in dttEC, the account box goes through GctlSetVisEnab; otherwise it is
            ' disabled.
            If oCleBoll.dttEC.Rows.Count = 0 Then
                GctlSetVisEnab(edEt_conto, False)
            Else
                edEt_conto.Enabled = False
            End If

            ' Shown only for types other than "2". The reference prints the number alone when
            ' et_alffat is blank, or number/series otherwise, for example 15 and "A" give "15/A".
            If oCleBoll.dttET.Rows(0).Item("et_flfatt").ToString <> "N" And cbTipoDoc.SelectedValue.ToString <> "2" Then
                oApp.MsgBoxInfo(oApp.Tr(Me, 129689402306802222, "La Fattura aperta è collegata all'Avviso di parcella/notula" & vbCrLf & _
                                "n° |" & IIf(Trim(oCleBoll.dttET.Rows(0).Item("et_alffat").ToString) = "", _
                                                oCleBoll.dttET.Rows(0).Item("et_numfat").ToString, _
                                                oCleBoll.dttET.Rows(0).Item("et_numfat").ToString & "/" & oCleBoll.dttET.Rows(0).Item("et_alffat").ToString).ToString & _
                                    "| del |" & NTSCDate(oCleBoll.dttET.Rows(0).Item("et_datfat")).ToShortDateString & "|."))
            End If
            'PARALLELISMO
            If oCleBoll.dttET.Rows(0).Item("et_flcont").ToString <> "N" Then
                If oCleBoll.bProteggiDocContab = False Then
                    strmsg = oApp.Tr(Me, 128655240924062500, _
                        "Attenzione! Il documento aperto è già contabilizzato " & _
                        "con la registrazione n° |" & oCleBoll.dttET.Rows(0).Item("et_numregef").ToString & _
                            "| del |" & NTSCDate(oCleBoll.dttET.Rows(0).Item("et_datregef")).ToShortDateString & "|")
                    ' The payment registration is added to the message only when et_numrgin is
                    ' positive.
                    If NTSCInt(oCleBoll.dttET.Rows(0).Item("et_numrgin")) > 0 Then
                        strmsg = strmsg & oApp.Tr(Me, 129506933505776125, _
                        vbCrLf & "e relativo incasso/pagamento " & _
                        "con la registrazione n° |" & oCleBoll.dttET.Rows(0).Item("et_numrgin").ToString & _
                            "| del |" & NTSCDate(oCleBoll.dttET.Rows(0).Item("et_datregin")).ToShortDateString & "|")
                    End If
                    oApp.MsgBoxInfo(strmsg)
                Else
                    ' Prompts until the password matches the company setting PwdDocContab,
                    ' compared case-insensitively. A wrong non-empty entry asks again. An empty
                    ' entry leaves the document open but with Save and Delete disabled and
                    ' bDocNonModificabile set.
                    Do
                        strmsg = oApp.Tr(Me, 128655242966718750, _
                        "Attenzione! Il documento aperto è già contabilizzato " & _
                        "con la registrazione n° |" & oCleBoll.dttET.Rows(0).Item("et_numregef").ToString & _
                            "| del |" & NTSCDate(oCleBoll.dttET.Rows(0).Item("et_datregef")).ToShortDateString & "|")
                        If NTSCInt(oCleBoll.dttET.Rows(0).Item("et_numrgin")) > 0 Then
                            strmsg = strmsg & oApp.Tr(Me, 129506933487473698, _
                            vbCrLf & "e relativo incasso/pagamento " & _
                            "con la registrazione n° |" & oCleBoll.dttET.Rows(0).Item("et_numrgin").ToString & _
                                "| del |" & NTSCDate(oCleBoll.dttET.Rows(0).Item("et_datregin")).ToShortDateString & "|")
                        End If
                        strmsg = strmsg & oApp.Tr(Me, 129506933463383324, _
                            vbCrLf & "Inserire la Password per sbloccare l'apertura:")
                        strValore = oApp.InputBoxNew(strmsg, "", True)
                        If strValore <> "" Then
                            If UCase(strValore) <> UCase(oMenu.GetSettingBusDitt(DittaCorrente, "BSPABOLL", "Opzioni", ".", "PwdDocContab", "solnonex", " ", "solnonex")) Then
                                'attenzione: la password non puo essere sbloccata
                            Else
                                Exit Do
                            End If
                        Else
                            oApp.MsgBoxErr(oApp.Tr(Me, 128655247801250000, "Non è stata digitata (o non è valida) la password per lo sblocco documenti contabilizzati. Il documento non potrà essere salvato o cancellato."))
                            tlbSalva.Enabled = False
                            tlbCancella.Enabled = False
                            'procedura di blocco della modifica rimasta
                            oCleBoll.bDocNonModificabile = True
                            Exit Do
                        End If
                    Loop
                End If
            End If
            ' Dates equal to dtUlap are locked too, because the test is less than or equal.
            If NTSCDate(oCleBoll.dttET.Rows(0).Item("et_datdoc")) <= oCleBoll.dtUlap Then
                oApp.MsgBoxInfo(oApp.Tr(Me, 128655262443437500, "Attenzione! La data del documento è precedente o uguale alla data ultimo aggiornamento progressivi di magazzino; non è consentito apportare modifiche a questo documento."))
                tlbSalva.Enabled = False
                tlbCancella.Enabled = False
                oCleBoll.bDocNonModificabile = True
            End If
            'enasarco 
            With oCleBoll.dttET.Rows(0)
                ' The Enasarco percentage is et_altriprev over et_compens, rounded to 2 decimals.
                ' For example 80 over 1000 gives 8.00; 0 when there are no fees.
                edPercEnasarco.Text = Format(If(NTSCDec(.Item("et_compens")) = 0, 0, ArrDbl(NTSCDec(.Item("et_altriprev")) / NTSCDec(.Item("et_compens")) * 100, 2)), oApp.FormatSconti)
            End With
            ' bInLoadDoc is cleared before totals are computed, and the bindings are removed
            ' around CalcolaTotali and restored afterwards.
            bInLoadDoc = False
            NTSFormClearDataBinding(Me)
            oCleBoll.CalcolaTotali()
            Bindcontrols()
            ' Notes appear only when strVisNoteContoApertura is "S". Account notes come from
            ' an_note2 and are shown only when non-blank. Destination notes follow only for a
            ' nonzero et_coddest.
            If oCleBoll.strVisNoteContoApertura = "S" Then
                frmMessaggio = NTSNewFormModal("FRM__MSG1")
                frmMessaggio.Init(oMenu, Nothing, DittaCorrente, Nothing)
                frmMessaggio.cmdZoom.Visible = False
                frmMessaggio.cmdAnnulla.Visible = False
                'devo vedere se ci sono note sul conto: visualizzarle e chiudere il messaggio.
                If NTSCStr(oCleBoll.dttEt_conto.Rows(0).Item("an_note2")).Trim <> "" Then ' il messaggio è visibile dalla dtEt_conto
                    frmMessaggio.edMess.Text = NTSCStr(oCleBoll.dttEt_conto.Rows(0).Item("an_note2")).Trim
                    frmMessaggio.Text = oApp.Tr(Me, 128655279197500000, "NOTE RELATIVE AL CONTO ") & oCleBoll.lContoCF.ToString
                    frmMessaggio.ShowDialog()
                    frmMessaggio.Dispose()
                    frmMessaggio = Nothing
                Else
                    frmMessaggio.Dispose()
                End If
                'Devo controllare se c'è la destinazione diversa da 0 e quindi se le note relative sono diverse da blank:
                If NTSCInt(oCleBoll.dttET.Rows(0).Item("et_coddest")) <> 0 Then 'devo controllare se devo visualizzare le note relative alla destinazione
                    'perciò dovrò anche controllare se le note destinazione sono vuote
                    oMenu.ValCodiceDb(NTSCInt(oCleBoll.dttET.Rows(0).Item("et_coddest")).ToString, DittaCorrente, "DESTDIV", "N", "", dt, oCleBoll.lContoCF.ToString, "", "")
                    If dt.Rows.Count > 0 Then
                        If NTSCStr(dt.Rows(0).Item("dd_note")).Trim <> "" Then
                            frmMessaggio = NTSNewFormModal("FRM__MSG1")
                            frmMessaggio.Init(oMenu, Nothing, DittaCorrente, Nothing)
                            frmMessaggio.cmdZoom.Visible = False
                            frmMessaggio.cmdAnnulla.Visible = False
                            frmMessaggio.edMess.Text = NTSCStr(dt.Rows(0).Item("dd_note")).Trim
                            frmMessaggio.Text = oApp.Tr(Me, 128655279326562500, "NOTE RELATIVE ALLA DESTINAZIONE |" & NTSCInt(oCleBoll.dttET.Rows(0).Item("et_coddest")).ToString & "| DEL CONTO ") & oCleBoll.lContoCF.ToString
                            frmMessaggio.ShowDialog()
                            frmMessaggio.Dispose()
                            frmMessaggio = Nothing
                        End If
                    End If
                End If
            End If

            ' Scrolls the grid to its first column, focuses ec_codvpar and calls the row-change
            ' handler directly, so the state that depends on the current row matches the loaded
            ' document.
            grvRighe.LeftCoord = 0
            grvRighe.FocusedColumn = ec_codvpar
            grvRighe_NTSFocusedRowChanged(grvRighe, Nothing)
            ' Cleared last, so a freshly opened document starts as unchanged even after the
            ' loading steps above.
            oCleBoll.bHasChangesET = False
        Catch ex As Exception
            bInLoadDoc = False
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Salva's return value is not checked here; VisualizzaF24 runs after every call.
    ''' </summary>
    Public Overridable Sub tlbSalva_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbSalva.ItemClick
        Try
            Salva(0, False)
            VisualizzaF24()
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Asks for confirmation and defaults to Yes. If the current grid row is newly added and not
    ''' yet saved, RecordRipristina is applied to it first. SalvaDocumento("D") then removes the
    ''' document. Only when both succeed does the form return to browse state with number "0"
    ''' selected.
    ''' </summary>
    Public Overridable Sub tlbCancella_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbCancella.ItemClick
        Dim Ris As DialogResult
        Try
            Ris = oApp.MsgBoxInfoYesNo_DefYes(oApp.Tr(Me, 127791958837031250, "Cancellare il documento?"))
            Select Case Ris
                Case DialogResult.No
                    Exit Sub
                Case DialogResult.Yes
                    ' bInUnload stays set while deletion runs and is cleared only after
                    ' SalvaDocumento succeeds.
                    oCleBoll.bInUnload = True
                    Me.Cursor = Cursors.WaitCursor
                    If Not grvRighe.NTSGetCurrentDataRow Is Nothing AndAlso grvRighe.NTSGetCurrentDataRow.RowState = DataRowState.Added Then
                        If oCleBoll.RecordRipristina(dcBollRighe.Position, dcBollRighe.Filter) = False Then Exit Sub
                    End If
                    If oCleBoll.SalvaDocumento("D") = False Then Exit Sub
                    'setto lo stato a browse nella toolbar
                    oCleBoll.bInUnload = False
                    SetStato(ENUM__STATO.Visibile, False)
                    edNumDoc.Text = "0"
                    edNumDoc.SelectAll()
            End Select
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Delegates to RipristinaDocumento; any exception is reported through GestError like the other
    ''' toolbar handlers.
    ''' </summary>
    Public Overridable Sub tlbRipristina_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbRipristina.ItemClick
        Try
            RipristinaDocumento()
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

#End Region

End Class
