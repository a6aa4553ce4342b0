' Event handlers and helpers for a document form with a header tab and a rows grid, all working on
' the shared document object oCleBoll and its dataset dsBoll (tables TESTA and CORPO). Leaving the
' grid, changing tab and committing a grid row each call oCleBoll.RecordSalva for the current row,
' and refuse the move when it returns False, so the user stays where the row failed. Each focus
' change in the grid runs GrvRighe_RowColChange, which sets the account field from the header and
' the quantity, price and value columns from the focused row's input type. Most handlers catch
' exceptions and pass them to GestError instead of letting them propagate. Stampa builds a record
' selection from the header keys and runs every report job returned by ReportPEInit, and
' ResolveField answers the "#" header placeholders.
Imports SytaVan.CLN__STD
Imports SytaVan.CLE__CLDP
Imports SytaVan.CLE__APPL
Imports SytaVan.CLE__MENU
Imports DevExpress.XtraTab

Partial Public Class FRMPABOLL
    Inherits FRM__CHIL

    '--Variabile per non eseguire chiamate poiche' occorre simulare l'evento

#Region " Codice generato dalla 'Progettazione Maschere' "

#End Region

    ''' <summary>
    ''' Checking the box calls GctlSetVisEnab on the paid and collection-date fields, while
    ''' unchecking disables both outright. Outside a document load, checking fills an empty
    ''' collection date with the document date and unchecking clears it.
    ''' </summary>
    Public Overridable Sub ckEt_vistato_CheckedChanged(sender As Object, e As System.EventArgs) Handles ckEt_vistato.CheckedChanged
        Try
            If ckEt_vistato.Checked() Then
                GctlSetVisEnab(edEt_pagato, False)
                GctlSetVisEnab(edEt_dtinc, False)
                ' The date is touched only when bInLoadDoc is False, so setting the check state
                ' while a saved document loads leaves its stored collection date as it was.
                If Not bInLoadDoc Then
                    If edEt_dtinc.Text = "" Then
                        edEt_dtinc.Text = edEt_datdoc.Text
                    End If
                End If
            Else
                edEt_pagato.Enabled = False
                edEt_dtinc.Enabled = False
                If Not bInLoadDoc Then
                    edEt_dtinc.Text = ""
                End If
            End If

        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Does nothing here; being Overridable, a derived form can supply the zoom behaviour.
    ''' </summary>
    Public Overridable Sub edEt_coddest_NTSZoomGest(sender As Object, ByRef e As SytaVan.NTSEventArgs) Handles edEt_coddest.NTSZoomGest
    End Sub


    Public Overridable Sub edPercEnasarco_ValidatedAndChanged(sender As Object, e As System.EventArgs) Handles edPercEnasarco.ValidatedAndChanged
        Try
            ' Flags the header as changed, so the document object sees a pending header edit after
            ' a new Enasarco percentage.
            oCleBoll.bHasChangesET = True
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Page 0 is the header and page 1 the rows grid. Leaving any other page first needs OkTestata
    ''' when the grid panel is shown. Leaving page 0 recalculates totals. Leaving page 1 saves the
    ''' current row and rebinds. Arriving on page 1 sets the record toolbar buttons.
    ''' </summary>
    Public Overridable Sub tsBoll_SelectedPageChanged(sender As System.Object, e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tsBoll.SelectedPageChanged
        Try
            Dim drCorpo As DataRow

            Try
                ' While the document object is unloading, tab changes are not checked or saved.
                If oCleBoll.bInUnload Then Exit Sub
                Me.Cursor = Cursors.WaitCursor
                ' For example, moving from page 0 to page 2 with pnGriglia visible runs OkTestata;
                ' a False result sends the user back to the header page.
                If Not e.PrevPage.Equals(tsBoll.TabPages(1)) Then
                    If pnGriglia.Visible Then
                        If Not oCleBoll.OkTestata Then
                            tsBoll.SelectedTabPageIndex = 0
                            Exit Sub
                        End If
                    End If
                End If
                ' Leaving the header recalculates the totals before the other pages show them.
                If e.PrevPage.Equals(tsBoll.TabPages(0)) Then oCleBoll.CalcolaTotali()
                If e.PrevPage.Equals(tsBoll.TabPages(1)) Then
                    ' A zero document number means no document is loaded, so there is no row to
                    ' save and no rebinding.
                    If Not NTSCInt(edNumDoc.Text) = 0 Then
                        If Not oCleBoll.RecordSalva(dcBollRighe.Position, False, drCorpo) Then
                            ' Sets the selection back to the grid page so the user stays on the
                            ' row that failed to save; the Finally block still restores the cursor
                            ' after this Exit Sub.
                            tsBoll.SelectedTabPageIndex = 1
                            Exit Sub
                        End If
                        ' Bindings are dropped before CalcolaTotali and rebuilt by Bindcontrols
                        ' after it, so the controls pick up the header values it recomputes.
                        NTSFormClearDataBinding(Me)

                        oCleBoll.CalcolaTotali()
                        Bindcontrols()
                    End If
                End If
                If e.Page.Equals(tsBoll.TabPages(1)) Then
                    ' With strTipoNota "3" on document type "1", all three record buttons are
                    ' disabled. Otherwise Ripristina and Cancella go through GctlSetVisEnab, and
                    ' so does tlbMnuRecord, unless the type is "1" with a nonzero et_numfat. In
                    ' that case the empty branch leaves tlbMnuRecord as it was.
                    If oCleBoll.strTipoNota = "3" And cbTipoDoc.SelectedValue = "1" Then
                        tlbMnuRecord.Enabled = False
                        tlbRecordRipristina.Enabled = False
                        tlbRecordCancella.Enabled = False
                    Else
                        If cbTipoDoc.SelectedValue = "1" And Not NTSCInt(edEt_numfat.Text) = 0 Then
                        Else
                            GctlSetVisEnab(tlbMnuRecord, False)
                        End If
                        GctlSetVisEnab(tlbRecordRipristina, False)
                        GctlSetVisEnab(tlbRecordCancella, False)
                    End If

                Else
                    ' On any page other than the grid, the three record buttons are disabled.
                    tlbMnuRecord.Enabled = False
                    tlbRecordCancella.Enabled = False
                    tlbRecordRipristina.Enabled = False
                End If

            Catch ex As Exception
                GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
            End Try
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Opens the instalment dialog on the same oCleBoll. When it closes with bOk, its five payment
    ''' slots are copied into the header row dttET.Rows(0) and bModifCastScad is set.
    ''' </summary>
    Public Overridable Sub cmdModifScad_Click(sender As System.Object, e As System.EventArgs) Handles cmdModifScad.Click
        Dim i As Integer = 0
        Dim frmScadenze As FRMPADTSC = Nothing
        Try
            Me.Cursor = Cursors.WaitCursor
            ' If ApriScadenze fails, the dialog is not opened; the Finally block resets the wait
            ' cursor.
            If Not oCleBoll.ApriScadenze() Then Exit Sub
            Me.Cursor = Cursors.Default
            frmScadenze = CType(NTSNewFormModal("FRMPADTSC"), FRMPADTSC)
            frmScadenze.Init(oMenu, Nothing, DittaCorrente, Nothing)
            frmScadenze.oCleBoll = oCleBoll
            frmScadenze.ShowDialog()

            If Not frmScadenze.bOk Then Exit Sub
            ' Controls are found by name plus the slot number. For i = 3, cbEt_tippaga_3,
            ' edEt_datsca_3 and edEt_impsca_3 feed et_tippaga_3, et_datsca_3 and et_impsca_3. A
            ' missing control yields Nothing and a NullReferenceException that goes to GestError.
            For i = 1 To 5
                oCleBoll.dttET.Rows(0).Item("et_tippaga_" & i.ToString) = NTSCInt(CType(frmScadenze.pnSpese.Controls("cbEt_tippaga_" & i.ToString), NTSComboBox).SelectedValue)
                ' An empty date box is stored as DBNull.Value, not as an empty string.
                If CType(frmScadenze.pnSpese.Controls("edEt_datsca_" & i.ToString), NTSTextBoxData).Text = "" Then
                    oCleBoll.dttET.Rows(0).Item("et_datsca_" & i.ToString) = DBNull.Value
                Else
                    oCleBoll.dttET.Rows(0).Item("et_datsca_" & i.ToString) = CType(frmScadenze.pnSpese.Controls("edEt_datsca_" & i.ToString), NTSTextBoxData).Text
                End If
                oCleBoll.dttET.Rows(0).Item("et_impsca_" & i.ToString) = NTSCDec(CType(frmScadenze.pnSpese.Controls("edEt_impsca_" & i.ToString), NTSTextBoxNum).Text)
            Next i
            oCleBoll.bModifCastScad = True
            ' Setting the reference to Nothing after Dispose stops the Finally block from
            ' disposing the dialog a second time.
            frmScadenze.Dispose()
            frmScadenze = Nothing
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            If Not frmScadenze Is Nothing Then
                frmScadenze.Dispose()
            End If
            frmScadenze = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub


    Public Overridable Sub grRighe_Enter(sender As Object, e As System.EventArgs) Handles grRighe.Enter
        Try
            ' Column editability is refreshed on entry, because the focused row may have changed
            ' while the grid had no focus.
            AbilitaDisabilitaColonneGriglia()
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub grRighe_Leave(sender As Object, e As System.EventArgs) Handles grRighe.Leave
        Try
            Dim drBoll As DataRow
            Try
                Me.Cursor = Cursors.WaitCursor
                ' Each check returns focus to the grid on failure, so the user cannot leave with
                ' an invalid or unsaved row.
                If Not GctlControllaOutNotEqual("grvRighe") Then
                    grRighe.Focus()
                    Exit Sub
                End If

                If Not oCleBoll.RecordSalva(dcBollRighe.Position, False, drBoll) Then
                    grRighe.Focus()
                    Exit Sub
                End If
                ' AcceptChanges marks every CORPO row as Unchanged, so later RowState checks find
                ' no pending edits; a row that failed its save above keeps its edits.
                dsBoll.Tables("CORPO").AcceptChanges()

            Catch ex As Exception
                GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
            End Try
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Public Overridable Sub grvRighe_NTSCellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grvRighe.NTSCellValueChanged
        Dim strGridCol As String = ""
        Try
            ' The focused column name is read upper-cased, but the Select has no cases, so no
            ' column triggers any action here.
            strGridCol = grvRighe.FocusedColumn.Name
            Select Case strGridCol.ToUpper
            End Select
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub grvRighe_NTSBeforeRowUpdate(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles grvRighe.NTSBeforeRowUpdate
        Try
            Dim drBoll As DataRow

            Try
                ' While the tab control is hidden, rows are committed without a save attempt.
                If Not tsBoll.Visible Then Exit Sub
                Me.Cursor = Cursors.WaitCursor
                If Not oCleBoll.RecordSalva(dcBollRighe.Position, False, drBoll) Then
                    ' Setting e.Allow to False cancels the grid's row commit, so the focus stays
                    ' on the row RecordSalva rejected.
                    e.Allow = False
                End If

            Catch ex As Exception
                GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
            End Try
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Public Overridable Sub grvRighe_NTSFocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grvRighe.NTSFocusedRowChanged
        Dim strCol As String = ""
        Try
            ' With no CORPO table, no rows or no row value under ec_riga, there is nothing to
            ' refresh.
            If dsBoll.Tables("CORPO") Is Nothing Then Exit Sub
            If dsBoll.Tables("CORPO").Rows.Count = 0 Then Exit Sub
            If grvRighe.GetFocusedRowCellValue(ec_riga) Is Nothing Then Exit Sub
            ' A row with an empty ec_riga and no underlying DataRow is a new grid row: the view
            ' scrolls fully left and focus moves to ec_codvpar, the first value to enter.
            If NTSCStr(grvRighe.GetFocusedRowCellValue(ec_riga)) = "" And grvRighe.NTSGetCurrentDataRow Is Nothing Then
                grvRighe.LeftCoord = 0
                grvRighe.FocusedColumn = ec_codvpar
            End If
            ' Until ec_codvpar is filled, the account field and columns are left unchanged.
            If grvRighe.GetFocusedRowCellValue(ec_codvpar).ToString.Trim = "" Then Exit Sub
            GrvRighe_RowColChange()

        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub grvRighe_NTSFocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvRighe.NTSFocusedColumnChanged
        Try
            GrvRighe_RowColChange()
            If NTSCInt(edNumDoc.Text) = 0 Then Exit Sub
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    ''' <summary>
    ''' Returns True on success. After an exception it returns the Function default False, once
    ''' GestError has handled it.
    ''' </summary>
    Public Overridable Function GrvRighe_RowColChange() As Boolean
        Try
            Bloccaconto()
            AbilitaDisabilitaColonneGriglia()
            Return True
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    ''' <summary>
    ''' A header with one or more CORPO rows always disables the account field. With no rows, it is
    ''' disabled when strTipoNota is "3" on et_tipork "1", when et_flfatt is "S" and et_tipork is
    ''' not "2", or when cbTipoDoc is "2" with et_flfatt "S". Otherwise it goes through
    ''' GctlSetVisEnab.
    ''' </summary>
    Public Overridable Function Bloccaconto() As Boolean
        Try
            ' With no dataset or no header row, nothing is changed and the result is True.
            If dsBoll Is Nothing Then Return True
            If dsBoll.Tables("TESTA").Rows.Count = 0 Then Return True

            If dsBoll.Tables("CORPO").Rows.Count = 0 Then
                ' And and Or do not short-circuit, so every operand is read and dttET must hold a
                ' row. Example with no rows: et_tipork "2", et_flfatt "S" and cbTipoDoc "2" fail
                ' this test but meet the next one, so the field is disabled.
                If (oCleBoll.strTipoNota = "3" And dsBoll.Tables("TESTA").Rows(0)("et_tipork").ToString = "1") _
                Or (NTSCStr(oCleBoll.dttET.Rows(0)("et_flfatt")) = "S" And Not dsBoll.Tables("TESTA").Rows(0)("et_tipork").ToString = "2") Then
                    edEt_conto.Enabled = False
                Else
                    If cbTipoDoc.SelectedValue = "2" And NTSCStr(oCleBoll.dttET.Rows(0)("et_flfatt")) = "S" Then
                        edEt_conto.Enabled = False
                    Else
                        GctlSetVisEnab(edEt_conto, False)
                    End If
                End If
            Else
                edEt_conto.Enabled = False
            End If

            Return True
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    ''' <summary>
    ''' Picks the editable columns from the focused row's ec_tipoinp. "V" sends only value through
    ''' GctlSetVisEnab, "Q" only quantity, "P" quantity and price, and "X" quantity and value. The
    ''' other columns are disabled. With no current row all three are disabled; any other code
    ''' leaves them unchanged.
    ''' </summary>
    Public Overridable Function AbilitaDisabilitaColonneGriglia() As Boolean
        Try
            Dim strTipoInp As String
            If grvRighe.NTSGetCurrentDataRow Is Nothing Then
                ec_quant.Enabled = False
                ec_prezzo.Enabled = False
                ec_valore.Enabled = False
            Else
                strTipoInp = NTSCStr(grvRighe.NTSGetCurrentDataRow.Item("ec_tipoinp"))
                If strTipoInp = "V" Then
                    ec_quant.Enabled = False
                    ec_prezzo.Enabled = False
                    GctlSetVisEnab(ec_valore, False)
                ElseIf strTipoInp = "Q" Then
                    GctlSetVisEnab(ec_quant, False)
                    ec_prezzo.Enabled = False
                    ec_valore.Enabled = False
                ElseIf strTipoInp = "P" Then
                    GctlSetVisEnab(ec_quant, False)
                    GctlSetVisEnab(ec_prezzo, False)
                    ec_valore.Enabled = False
                ElseIf strTipoInp = "X" Then
                    GctlSetVisEnab(ec_quant, False)
                    ec_prezzo.Enabled = False
                    GctlSetVisEnab(ec_valore, False)
                End If
            End If
            Return True
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    ''' <summary>
    ''' With bAutoOpen False nothing happens and True is returned. Otherwise it passes seven header
    ''' fields to the FRMMGANPR child through the parameter slots of a CLE__CLDP object. It reads
    ''' them back only if the child sets bPar1.
    ''' </summary>
    Public Overridable Function ApriAnagraficaPrivata(ByVal bAutoOpen As Boolean) As Boolean
        Dim oCleMgAnpr As CLE__CLDP = Nothing
        Try
            Dim drPerPriv As DataRow
            If Not bAutoOpen Then Return True

            oCleMgAnpr = New CLE__CLDP
            oCleMgAnpr.Ditta = DittaCorrente
            oCleMgAnpr.strNomProg = "BSVEBOLL"

            drPerPriv = oCleBoll.dttET.Rows(0)

            ' bPar1 starts False so that a True value after RunChild can only come from the child
            ' form. The slot mapping is strPar1..strPar5, strParam and strOpen for description 1,
            ' description 2, address, city, postcode, province and tax code. The copy-back below
            ' must use the same mapping.
            oCleMgAnpr.bPar1 = False
            oCleMgAnpr.strPar1 = NTSCStr(drPerPriv.Item("et_andescr1"))
            oCleMgAnpr.strPar2 = NTSCStr(drPerPriv.Item("et_andescr2"))
            oCleMgAnpr.strPar3 = NTSCStr(drPerPriv.Item("et_anindir"))
            oCleMgAnpr.strPar4 = NTSCStr(drPerPriv.Item("et_ancitta"))
            oCleMgAnpr.strPar5 = NTSCStr(drPerPriv.Item("et_ancap"))
            oCleMgAnpr.strParam = NTSCStr(drPerPriv.Item("et_anprov"))
            oCleMgAnpr.strOpen = NTSCStr(drPerPriv.Item("et_ancodfis"))
            drPerPriv = Nothing

            oMenu.RunChild("SytaVan", "FRMMGANPR", "", DittaCorrente, "", "BNMGDOCU", oCleMgAnpr, "", True, True)

            If oCleMgAnpr.bPar1 Then
                Dim dr As DataRow = oCleBoll.dttET.Rows(0)
                oCleMgAnpr.bPar1 = False
                dr.Item("et_andescr1") = oCleMgAnpr.strPar1
                dr.Item("et_andescr2") = oCleMgAnpr.strPar2
                dr.Item("et_anindir") = oCleMgAnpr.strPar3
                dr.Item("et_ancitta") = oCleMgAnpr.strPar4
                dr.Item("et_ancap") = oCleMgAnpr.strPar5
                dr.Item("et_anprov") = oCleMgAnpr.strParam
                dr.Item("et_ancodfis") = oCleMgAnpr.strOpen
                dr = Nothing

                'Aggiorno la testata.
                dsBoll.Tables("TESTA").Rows(0).Item("xx_conto") = _
                    dsBoll.Tables("TESTA").Rows(0).Item("et_andescr1").ToString & " " & _
                    dsBoll.Tables("TESTA").Rows(0).Item("et_andescr2").ToString & vbCrLf & _
                    dsBoll.Tables("TESTA").Rows(0).Item("et_anindir").ToString & vbCrLf & _
                    dsBoll.Tables("TESTA").Rows(0).Item("et_ancap").ToString & " " & _
                    dsBoll.Tables("TESTA").Rows(0).Item("et_ancitta").ToString & " (" & _
                    dsBoll.Tables("TESTA").Rows(0).Item("et_anprov").ToString & ")"
            End If

            Return True
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function

    Public Overridable Sub Stampa(ByVal nDestin As Integer)
        Dim i As Integer, j As Integer, nRet As Object
        Dim nRetFormula As Integer = 0, strSF As String = ""

        Try
            ' The record selection limits MOVPAR rows to the current company and the header's
            ' year, number, series and type, and drops rows whose mm_stasino is 'N'. Year and
            ' number go in unquoted; the others go in as quoted strings.
            strSF = "{MOVPAR.codditt} = '" & DittaCorrente & _
                     "' And {MOVPAR.mm_anno} = " & dsBoll.Tables("TESTA").Rows(0)("et_anno").ToString & _
                     " AND {MOVPAR.mm_numdoc} = " & dsBoll.Tables("TESTA").Rows(0)("et_numdoc").ToString & _
                     " AND {MOVPAR.mm_serie} = '" & dsBoll.Tables("TESTA").Rows(0)("et_serie").ToString & "'" & _
                     " AND {MOVPAR.mm_tipork} = '" & dsBoll.Tables("TESTA").Rows(0)("et_tipork").ToString & "'" & _
                     " AND {MOVPAR.mm_stasino} <> 'N'"

            'Imposta la stampa.
            nRet = oMenu.ReportPEInit(DittaCorrente, Me, "BSPABOLL", "Reports1", dsBoll.Tables("TESTA").Rows(0)("et_tipork").ToString, 0, nDestin, "BSPABOLL.RPT", False, "Stampa documento", False)
            ' A Nothing result from ReportPEInit means there is no job to print, and the method
            ' returns without printing.
            If nRet Is Nothing Then Exit Sub

            ' nRet is a two-dimensional array with one column per job, read from column 1 to
            ' UBound. Row 0 is the job handle and row 2 the selection template, resolved against
            ' strSF. Rows 3 to 12 hold formula names, and each one's expression sits 10 rows
            ' further down, so for j = 3 the name is in row 3 and the expression in row 13.
            For i = 1 To UBound(nRet, 2)
                'le formule di pagina per preparare la stampa..
                nRetFormula = oMenu.PESetFormula(NTSCInt(CType(nRet, Array).GetValue(0, i)), "BASERIT", CDblSQL(oCleBoll.dBaseRit))
                nRetFormula = oMenu.PESetFormula(NTSCInt(CType(nRet, Array).GetValue(0, i)), "BASECASCOM", CDblSQL(oCleBoll.dBaseCascom))
                nRetFormula = oMenu.PESetSelectionFormula(NTSCInt(CType(nRet, Array).GetValue(0, i)), _
                  CrpeResolveFormula(Me, CType(CType(nRet, Array).GetValue(2, i), String), strSF))
                For j = 3 To 12
                    ' Blank formula names are skipped, so a job can use fewer than ten formulas.
                    If Not Trim(CType(CType(nRet, Array).GetValue(j, i), String)) = "" Then
                        nRetFormula = oMenu.PESetFormula(NTSCInt(CType(nRet, Array).GetValue(0, i)), CType(CType(nRet, Array).GetValue(j, i), String), _
                            CrpeResolveFormula(Me, CType(CType(nRet, Array).GetValue(j + 10, i), String), ""))
                    End If
                Next

                ' Each job is run only after its page formulas, selection and named formulas are
                ' all set.
                nRetFormula = oMenu.ReportPEVai(NTSCInt(CType(nRet, Array).GetValue(0, i)))
            Next i

        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' A leading "#" names a header field, matched case-insensitively: "#anno" and "#ANNO" both
    ''' return et_anno. An unknown name returns a visible marker text that contains the name, and
    ''' any other text goes to the base class.
    ''' </summary>
    Public Overrides Function ResolveField(ByVal strIn As String) As String
        Dim sStr As String = strIn.Substring(0, 1)

        If sStr = "#" Then
            sStr = UCase(Mid(strIn, 2))
            If sStr = "TIPORK" Then
                Return dsBoll.Tables("TESTA").Rows(0)("et_tipork").ToString
            ElseIf sStr = "ANNO" Then
                Return dsBoll.Tables("TESTA").Rows(0)("et_anno").ToString
            ElseIf sStr = "SERIE" Then
                Return dsBoll.Tables("TESTA").Rows(0)("et_serie").ToString
            ElseIf sStr = "NUMDOC" Then
                Return dsBoll.Tables("TESTA").Rows(0)("et_numdoc").ToString
            Else
                Return "{Variabile '" & Mid(strIn, 2) & "' sconosciuta}"
            End If
        Else
            Return MyBase.ResolveField(strIn)
        End If
    End Function


End Class
