' The dialogs of FRMPABOLL as a user works them: the document list FRMPASEDO (zoom on the key
' fields, type-2 note linked to an invoice), FRMPASEBO with the invoice from a notula, the
' instalments FRMPADTSC and the row invoice text in FRM__MSG1.
Public Class DialoghiTest

  ''' <summary>Shows the dialog modally and works it once it is on screen; closes it if the work leaves it open.</summary>
  Private Shared Function Dialogo(Of T As FRM__CHIL)(ByVal azione As Action(Of T)) As Func(Of FRM__CHIL, DialogResult)
    ' The returned function is meant for TestApp.OnModal, so ShowModal hands it each dialog the
    ' window opens. The work is hooked to Shown because ShowDialogBase blocks in the dialog's own
    ' modal loop, and the test can press the dialog's buttons only from inside that loop.
    Return Function(f As FRM__CHIL)
             ' The Shown handler fills this, and it is read after the modal loop ends. An
             ' assertion thrown inside the handler would otherwise surface in the dialog's message
             ' loop instead of in the test.
             Dim err As Exception = Nothing
             AddHandler f.Shown, Sub()
                                   Try
                                     ' If the window opens a dialog of a type other than T, this
                                     ' cast fails, and the test sees that failure like any
                                     ' assertion in azione.
                                     azione(CType(f, T))
                                   Catch ex As Exception
                                     err = ex
                                   End Try
                                   ' If azione leaves the dialog open, for example after a refused
                                   ' OK, closing it here ends ShowDialogBase so the test cannot
                                   ' hang. IsDisposed is checked first because the clicked button
                                   ' may already have disposed the form.
                                   If Not f.IsDisposed AndAlso f.Visible Then f.Close()
                                 End Sub
             ' This returns only once the dialog is closed, either by azione or by the handler
             ' above.
             Dim r As DialogResult = f.ShowDialogBase()
             ' The error is rethrown with the original as its inner exception, after the modal
             ' loop, so the failing assertion and its stack reach the test.
             If err IsNot Nothing Then Throw New Exception(err.Message, err)
             Return r
           End Function
  End Function

  ''' <summary>Picks the row of document number lNum in the list and confirms.</summary>
  Private Shared Sub Scegli(ByVal f As FRMPASEDO, ByVal lNum As Integer)
    ' First throws when no row shows lNum, so a missing document fails the test at the pick
    ' instead of confirming some other row.
    Dim r As DataGridViewRow = f.grDoc.Rows.Cast(Of DataGridViewRow).First(Function(x) CInt(x.Cells("et_numdoc").Value) = lNum)
    ' Moving the current cell selects the row, and the confirm then takes that row's document.
    f.grDoc.CurrentCell = r.Cells("et_numdoc")
    f.cmdOk.PerformClick()
  End Sub

  <Fact>
  Public Sub ZoomSulNumeroApreIlDocumentoScelto()
    Run(Sub()
          Dim app As New TestApp
          Dim frm As FRMPABOLL = Apri(app)
          Dim lista As New List(Of Integer)
          ' The zoom lists documents of the selected type. The assertion on lista below shows that
          ' the demo data offers exactly one type-3 document, number 1.
          frm.cbTipoDoc.SelectedValue = "3"
          ' The zoom acts on the focused field, and on edNumDoc it opens the document list
          ' FRMPASEDO.
          frm.edNumDoc.Focus()
          ' The first zoom is cancelled. No document is loaded, so the tab pages must stay hidden.
          app.OnModal = Dialogo(Of FRMPASEDO)(Sub(f) f.cmdAnnulla.PerformClick())
          frm.tlbZoom.PerformClick()
          Assert.False(frm.tsBoll.Visible)
          ' Focus is set again because the cancelled dialog may have moved it.
          frm.edNumDoc.Focus()
          app.OnModal = Dialogo(Of FRMPASEDO)(Sub(f)
                                                ' The offered numbers are collected before the pick,
                                                ' so the test checks what the list contains and not
                                                ' only what gets chosen.
                                                lista.AddRange(f.dttDoc.Rows.Cast(Of DataRow).Select(Function(r) CInt(r!et_numdoc)))
                                                Scegli(f, 1)
                                              End Sub)
          frm.tlbZoom.PerformClick()
          ' Lets the messages queued by the confirmation run before the form is checked.
          Pump()
          Assert.Equal({1}, lista)
          Assert.Empty(app.Errori())
          Assert.Equal("1", frm.edNumDoc.Text)
          ' The chosen document is loaded: its customer account and its first row come back into
          ' the form.
          Assert.Equal("1003", frm.edEt_conto.Text)
          Assert.Equal("Assistenza contenzioso", frm.oCleBoll.dttEC.Rows(0)!ec_descr.ToString)
          frm.Close()
        End Sub)
  End Sub

  <Fact>
  Public Sub NuovaNotaTipo2CollegataAllaFattura()
    Run(Sub()
          Dim app As New TestApp
          Dim frm As FRMPABOLL = Apri(app)
          ' Two type-1 invoices, numbers 1 and 4, for accounts 1001 and 1003. These give the
          ' invoice list something to show and something to pick.
          CLN__DB.Exec("INSERT INTO testparc (codditt, et_tipork, et_anno, et_serie, et_numdoc, et_datdoc, et_conto, et_codpaga) VALUES " & _
                       "('DEMO', '1', 2026, ' ', 1, '2026-01-20', 1001, 2), ('DEMO', '1', 2026, ' ', 4, '2026-03-02', 1003, 1)")
          ' For type 2, New first opens the document list, and the note is created from the
          ' invoice picked there.
          frm.cbTipoDoc.SelectedValue = "2"
          Dim lista As New List(Of Integer)
          app.OnModal = Dialogo(Of FRMPASEDO)(Sub(f)
                                                lista.AddRange(f.dttDoc.Rows.Cast(Of DataRow).Select(Function(r) CInt(r!et_numdoc)))
                                                Scegli(f, 4)
                                              End Sub)
          frm.tlbNuovo.PerformClick()
          ' Both inserted invoices are offered, with 4 ahead of 1.
          Assert.Equal({4, 1}, lista)
          Dim dr As DataRow = frm.oCleBoll.dttET.Rows(0)
          ' The note's header records the link: flag S, plus the number and date of invoice 4.
          Assert.Equal("S", dr!et_flfatt.ToString)
          Assert.Equal(4, CInt(dr!et_numfat))
          Assert.Equal(New Date(2026, 3, 2), CDate(dr!et_datfat))
          ' Verdi (1003) has a destination but none by default: the account taken from the invoice asks nothing.
          Assert.DoesNotContain(app.Messaggi, Function(m) m.StartsWith("ASK:"))
          Assert.Equal("1003", frm.edEt_conto.Text)
          ' The account comes from the invoice and its field is locked, so the note stays on the
          ' invoice's customer.
          Assert.False(frm.edEt_conto.Enabled)
          ' One fee row is added before the save.
          Assert.True(Riga(frm, "ec_codvpar", "ONOR", "ec_valore", 200D))
          frm.tlbSalva.PerformClick()
          Assert.Empty(app.Errori())
          ' Reads back the saved note 1 of type 2 through its link to type-1 invoice 4; it carries
          ' the invoice's account.
          Assert.Equal(1003, CInt(Valore("SELECT et_conto FROM testparc WHERE et_tipork = '2' AND et_numdoc = 1 AND et_numfat = 4 AND et_tiporkfat = '1'")))
          frm.Close()
        End Sub)
  End Sub

  <Fact>
  Public Sub FatturaDaNotulaCollegataNeiDueSensiPoiRifiutata()
    Run(Sub()
          Dim app As New TestApp
          Dim frm As FRMPABOLL = Apri(app)
          ' The type-1 numbering with blank series is set to 5, so the dialog should propose 6.
          CLN__DB.Exec("UPDATE tabnuma SET tb_numprog = 5 WHERE tb_numtipo = '1' AND tb_numserie = ' '")
          ApriDoc(frm, "3", 1)
          Dim strProposto As String = ""
          app.OnModal = Dialogo(Of FRMPASEBO)(Sub(f)
                                                ' Type 1 is the invoice to be created from the
                                                ' notula.
                                                f.cbTipo.SelectedValue = "1"
                                                ' The proposed number is kept before the field is
                                                ' cleared, so it can be checked after the dialog
                                                ' closes.
                                                strProposto = f.edNumero.Text
                                                f.edNumero.Text = ""
                                                ' With an empty number, OK is refused: bOk stays
                                                ' False, one error is raised and the dialog stays
                                                ' open for the next try.
                                                f.cmdOk.PerformClick()
                                                Assert.False(f.bOk)
                                                ' The proposed number typed back in is accepted, and
                                                ' the dialog closes.
                                                f.edNumero.Text = "6"
                                                f.cmdOk.PerformClick()
                                              End Sub)
          frm.tlbFileNuovoDaNota.PerformClick()
          Assert.Equal("6", strProposto)
          ' Exactly one error, the one from the empty number.
          Assert.Single(app.Errori())
          ' The form now holds the new invoice, type 1 number 6.
          Assert.Equal("1", frm.cbTipoDoc.SelectedValue.ToString)
          Assert.Equal("6", frm.edNumDoc.Text)
          frm.tlbSalva.PerformClick()
          ' The save adds no further error.
          Assert.Single(app.Errori())
          ' The saved invoice points back to notula 1 of type 3, with its year and date, and keeps
          ' the notula's account 1003.
          Assert.Equal(1L, CLng(Valore("SELECT COUNT(*) FROM testparc WHERE et_tipork = '1' AND et_numdoc = 6 AND et_flfatt = 'S' AND et_tiporkfat = '3' " & _
                                       "AND et_annfat = 2026 AND et_numfat = 1 AND et_datfat = '2026-02-01' AND et_conto = 1003")))
          ' The notula's row is copied into the invoice's rows.
          Assert.Equal(1L, CLng(Valore("SELECT COUNT(*) FROM movpar WHERE mm_tipork = '1' AND mm_numdoc = 6 AND mm_descr = 'Assistenza contenzioso'")))
          ' The notula still has its own row.
          Assert.Equal(1L, CLng(Valore("SELECT COUNT(*) FROM movpar WHERE mm_tipork = '3' AND mm_numdoc = 1")))
          ' New followed by Ripristina clears the form, so the notula is really read again from
          ' the database.
          frm.tlbNuovo.PerformClick()
          frm.tlbRipristina.PerformClick()
          ApriDoc(frm, "3", 1)
          ' The link is kept in the other direction too: the notula shows the invoice's number and
          ' year.
          Assert.Equal("6", frm.edXx_numftnotula.Text)
          Assert.Equal("2026", frm.edXx_annftnotula.Text)
          ' Once invoiced, the notula can no longer produce a second invoice.
          Assert.False(frm.tlbFileNuovoDaNota.Enabled)
          frm.Close()
        End Sub)
  End Sub

  <Fact>
  Public Sub FatturaDaNotulaRifiutaNumeroOccupatoENumerazioneAssente()
    Run(Sub()
          Dim app As New TestApp
          Dim frm As FRMPABOLL = Apri(app)
          ' Type-1 number 3 with blank series now exists, so asking for it must be refused.
          CLN__DB.Exec("INSERT INTO testparc (codditt, et_tipork, et_anno, et_serie, et_numdoc, et_datdoc, et_conto) VALUES ('DEMO', '1', 2026, ' ', 3, '2026-01-20', 1002)")
          ' Each case is series, number and an expected error fragment. Blank series with number 3
          ' hits the existing invoice, while series Z has no numbering.
          For Each p As String() In {New String() {" ", "3", "esiste già"}, New String() {"Z", "1", "attivare la numerazione"}}
            ApriDoc(frm, "3", 1)
            ' Cleared on each pass, so Contains sees only this attempt's messages.
            app.Messaggi.Clear()
            app.OnModal = Dialogo(Of FRMPASEBO)(Sub(f)
                                                  f.cbTipo.SelectedValue = "1"
                                                  f.edSerie.Text = p(0)
                                                  f.edNumero.Text = p(1)
                                                  ' OK is refused here, and Dialogo closes the dialog
                                                  ' that is still open so the loop can go on.
                                                  f.cmdOk.PerformClick()
                                                End Sub)
            frm.tlbFileNuovoDaNota.PerformClick()
            Assert.Contains(app.Errori(), Function(m) m.Contains(p(2)))
          Next
          ' Neither refused attempt left a document carrying the invoiced flag.
          Assert.Equal(0L, CLng(Valore("SELECT COUNT(*) FROM testparc WHERE et_flfatt = 'S'")))
          frm.Close()
        End Sub)
  End Sub

  <Fact>
  Public Sub ScadenzeModificateConICuoiControlli()
    Run(Sub()
          Dim app As New TestApp
          Dim frm As FRMPABOLL = Apri(app)
          ApriDoc(frm, "3", 1)
          ' Set inside the dialog to the first instalment's amount, which at opening is the whole
          ' amount due.
          Dim dTot As Decimal = 0
          ' The short date format of the current culture, which is how the date field shows and
          ' reads dates.
          Dim strScad As String = New Date(2026, 6, 30).ToShortDateString
          Dim errori As New List(Of String)
          app.OnModal = Dialogo(Of FRMPADTSC)(Sub(f)
                                                ' Each check clears the messages, presses OK and
                                                ' records its label and errors joined by |. A check
                                                ' with no errors records only the label followed by
                                                ' "=".
                                                Dim ok As Action(Of String) = Sub(s)
                                                                                app.Messaggi.Clear()
                                                                                f.cmdOk.PerformClick()
                                                                                errori.Add(s & "=" & String.Join("|", app.Errori()))
                                                                              End Sub
                                                ' At opening there is one instalment, of payment
                                                ' type 3, dated from the document.
                                                Assert.Equal("3", f.cbEt_tippaga_1.SelectedValue)
                                                Assert.Equal(New Date(2026, 2, 1).ToShortDateString, f.edEt_datsca_1.Text)
                                                dTot = CLN__STD.NTSCDec(f.edEt_impsca_1.Text)
                                                ' Type 0 on the first instalment: refused because
                                                ' the first instalment is required.
                                                f.cbEt_tippaga_1.SelectedValue = 0
                                                ok("prima")
                                                f.cbEt_tippaga_1.SelectedValue = 3
                                                ' The third instalment is typed while the second is
                                                ' empty: refused as not consecutive.
                                                f.cbEt_tippaga_3.SelectedValue = 1
                                                ok("consecutivo")
                                                f.cbEt_tippaga_3.SelectedValue = 0
                                                f.cbEt_tippaga_2.SelectedValue = 2
                                                ' The second instalment has a type but no date:
                                                ' refused on the date.
                                                f.edEt_datsca_2.Text = ""
                                                ok("data")
                                                f.edEt_datsca_2.Text = strScad
                                                ' The first instalment still holds the whole amount,
                                                ' so adding 100 pushes the sum over the total:
                                                ' refused.
                                                f.edEt_impsca_2.Text = "100"
                                                ok("totale")
                                                ' Now the two amounts add up exactly to dTot, so OK
                                                ' passes with no error and closes the dialog.
                                                f.edEt_impsca_1.Text = (dTot - 100).ToString
                                                ok("")
                                                Assert.True(f.bOk)
                                              End Sub)
          ' The instalments command sits on tab 2, and Pump lets the page switch finish before the
          ' click.
          frm.tsBoll.SelectedTabPageIndex = 2
          Pump()
          frm.cmdModifScad.PerformClick()
          Assert.Equal(frm.oCleBoll.dTotDaPagare, dTot)
          ' The amount must be above 100 so the first instalment stays positive after the split.
          Assert.True(dTot > 100)
          ' One entry per check, in the order they ran: four refusals with their messages, then an
          ' accepted OK.
          Assert.Collection(errori, Sub(s) Assert.Contains("prima rata", s), Sub(s) Assert.Contains("consecutivo", s), _
                            Sub(s) Assert.Contains("data scadenza", s), Sub(s) Assert.Contains("totale delle rate", s), Sub(s) Assert.Equal("=", s))
          Assert.Empty(app.Errori())
          Dim dr As DataRow = frm.oCleBoll.dttET.Rows(0)
          ' The header keeps exactly what was confirmed: types, the split amounts, the second
          ' date, and no third date.
          Assert.Equal({3, 2, 0}, {CInt(dr!et_tippaga_1), CInt(dr!et_tippaga_2), CInt(dr!et_tippaga_3)})
          Assert.Equal({dTot - 100, 100D}, {CDec(dr!et_impsca_1), CDec(dr!et_impsca_2)})
          Assert.Equal(New Date(2026, 6, 30), CDate(dr!et_datsca_2))
          Assert.True(IsDBNull(dr!et_datsca_3))
          ' The form records that the instalments were changed by hand.
          Assert.True(frm.oCleBoll.bModifCastScad)
          frm.Close()
        End Sub)
  End Sub

  <Fact>
  Public Sub ScadenzeMostrateESalvateSecondoIlDaPagare()
    Run(Sub()
          Dim app As New TestApp
          Dim frm As FRMPABOLL = Apri(app)
          ApriDoc(frm, "3", 1)
          Dim dVisto As Decimal = 0
          app.OnModal = Dialogo(Of FRMPADTSC)(Sub(f)
                                                ' Sum of the five instalment amount fields, looked
                                                ' up by name in the panel, as the dialog shows them.
                                                dVisto = Enumerable.Range(1, 5).Sum(Function(i) CLN__STD.NTSCDec(f.pnSpese.Controls("edEt_impsca_" & i).Text))
                                                f.cmdOk.PerformClick()
                                              End Sub)
          ' Confirmed once, then a row changes the amount to pay: the dialog and the save follow it.
          For n As Integer = 1 To 2
            ' The first pass checks the dialog against the current amount due. The added row of
            ' 100 changes that amount, so the second pass checks that the dialog follows the new
            ' total after a confirm.
            frm.tsBoll.SelectedTabPageIndex = 2
            Pump()
            frm.cmdModifScad.PerformClick()
            Assert.Equal(frm.oCleBoll.dTotDaPagare, dVisto)
            Assert.True(Riga(frm, "ec_codvpar", "ONOR", "ec_valore", 100D))
          Next
          frm.tlbSalva.PerformClick()
          ' The saved instalments add up to the amount due after both rows.
          Assert.Equal(frm.oCleBoll.dTotDaPagare, CDec(Valore("SELECT et_impsca_1 + et_impsca_2 + et_impsca_3 + et_impsca_4 + et_impsca_5 FROM testparc WHERE et_tipork = '3' AND et_numdoc = 1")))
          Assert.Empty(app.Errori())
          frm.Close()
        End Sub)
  End Sub

  <Fact>
  Public Sub ScadenzeCalcolateDalCodicePagamento()
    Run(Sub()
          Dim app As New TestApp
          Dim frm As FRMPABOLL = Apri(app)
          ApriDoc(frm, "3", 1)
          ' Payment code 3 is typed the way a user would, so its validation runs before the
          ' instalments are built.
          Scrivi(frm, frm.edEt_codpaga, "3")
          app.OnModal = Dialogo(Of FRMPADTSC)(Sub(f) f.cmdOk.PerformClick())
          frm.tsBoll.SelectedTabPageIndex = 2
          Pump()
          frm.cmdModifScad.PerformClick()
          Assert.Empty(app.Errori())
          Dim dr As DataRow = frm.oCleBoll.dttET.Rows(0)
          ' Half the amount due, rounded to cents away from zero. The second instalment takes the
          ' rest, so the two always add up exactly: 100.01 splits as 50.01 and 50.00.
          Dim dMeta As Decimal = Math.Round(frm.oCleBoll.dTotDaPagare / 2, 2, MidpointRounding.AwayFromZero)
          ' Two instalments of type 2, and the third is unused.
          Assert.Equal({2, 2, 0}, {CInt(dr!et_tippaga_1), CInt(dr!et_tippaga_2), CInt(dr!et_tippaga_3)})
          Assert.Equal({New Date(2026, 3, 3), New Date(2026, 4, 2)}, {CDate(dr!et_datsca_1), CDate(dr!et_datsca_2)})
          Assert.Equal({dMeta, frm.oCleBoll.dTotDaPagare - dMeta}, {CDec(dr!et_impsca_1), CDec(dr!et_impsca_2)})
          frm.Close()
        End Sub)
  End Sub

  <Fact>
  Public Sub TestoFatturaDellaRigaScrittoSuOkTenutoSuAnnulla()
    Run(Sub()
          Dim app As New TestApp
          Dim frm As FRMPABOLL = Apri(app)
          frm.cbTipoDoc.SelectedValue = "1"
          frm.tlbNuovo.PerformClick()
          ' The account is typed rather than set, so the customer validation runs.
          Scrivi(frm, frm.edEt_conto, "1002")
          frm.tsBoll.SelectedTabPageIndex = 1
          Pump()
          ' With the grid empty the command only raises an error asking to stand on a row.
          frm.tlbModificaTestoFatt.PerformClick()
          Assert.Contains(app.Errori(), Function(m) m.Contains("Posizionarsi su una riga"))
          app.Messaggi.Clear()
          ' This row is the focused one when the command runs again.
          Assert.True(Riga(frm, "ec_codvpar", "ONOR", "ec_valore", 1000D))
          Dim strVisto As String = Nothing
          app.OnModal = Dialogo(Of FRM__MSG1)(Sub(f)
                                                ' The dialog opens showing the row's current note.
                                                strVisto = f.edMess.Text
                                                f.edMess.Text = "Parere del 3 marzo"
                                                f.cmdOk.PerformClick()
                                              End Sub)
          frm.tlbModificaTestoFatt.PerformClick()
          ' A new row starts with an empty note.
          Assert.Equal("", strVisto)
          ' OK writes the typed text into the row's ec_note.
          Assert.Equal("Parere del 3 marzo", frm.oCleBoll.dttEC.Rows(0)!ec_note.ToString)
          app.OnModal = Dialogo(Of FRM__MSG1)(Sub(f)
                                                strVisto = f.edMess.Text
                                                f.edMess.Text = "altro"
                                                f.cmdAnnulla.PerformClick()
                                              End Sub)
          frm.tlbModificaTestoFatt.PerformClick()
          ' The dialog reopens with the text saved before.
          Assert.Equal("Parere del 3 marzo", strVisto)
          ' Annulla discards the typed text, and the note is unchanged.
          Assert.Equal("Parere del 3 marzo", frm.oCleBoll.dttEC.Rows(0)!ec_note.ToString)
          Assert.Empty(app.Errori())
          frm.Close()
        End Sub)
  End Sub
End Class
