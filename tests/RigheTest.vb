' Rows and totals through FRMPABOLL as the host opens it: fee rows in the grid, required columns,
' row delete and restore, CalcolaTotali reaching the total fields of the form.
Public Class RigheTest
  ''' <summary>A new invoice of Verdi (withholding 20%; the destination question answered No).</summary>
  Private Function Fattura(ByVal app As TestApp) As FRMPABOLL
    Dim frm As FRMPABOLL = Apri(app)
    ' The destination question comes while the account is typed, so the No must already be queued.
    app.Risposte.Enqueue(DialogResult.No)
    NuovaFattura(frm, "1003")
    Return frm
  End Function

  Private Function Dec(ByVal ctl As Control) As Decimal
    Return CLN__STD.NTSCDec(ctl.Text)
  End Function

  <Fact>
  Public Sub RigaAValoreEAQuantitaPrezzoConSconti()
    Run(Sub()
          Dim app As New TestApp
          Dim frm As FRMPABOLL = Fattura(app)
          ' The fee item is typed in lowercase, and the row stores it as ONOR.
          Assert.True(Riga(frm, "ec_codvpar", "onor", "ec_valore", 1000D))
          ' Price is left empty, so it is taken from the fee item.
          Assert.True(Riga(frm, "ec_codvpar", "CONS", "ec_quant", 3D, "ec_scont1", 10D, "ec_scont2", 5D))
          Assert.Empty(app.Errori())
          Dim r As DataRowCollection = frm.oCleBoll.dttEC.Rows
          Assert.Equal(2, r.Count)
          ' Row numbers follow the order of entry.
          Assert.Equal({1, 2}, {CInt(r(0)!ec_riga), CInt(r(1)!ec_riga)})
          Assert.Equal("ONOR", r(0)!ec_codvpar.ToString)
          Assert.Equal("Onorario", r(0)!ec_descr.ToString)
          Assert.Equal(1000D, CDec(r(0)!ec_valore))
          ' CONS: input P, price 80 from the fee item, 3 x 80 less 10% and 5%.
          Assert.Equal("P", r(1)!ec_tipoinp.ToString)
          Assert.Equal("H", r(1)!ec_unmis.ToString)
          ' 3 x 80 = 240, less 10% = 216, less 5% = 205.2: the discounts apply in cascade.
          Assert.Equal(205.2D, CDec(r(1)!ec_valore))
          ' VAT code and counter-account are filled from the fee item, each with its description.
          Assert.Equal(22, CInt(r(1)!ec_codiva))
          Assert.Equal("IVA 22%", r(1)!xxo_codiva.ToString)
          Assert.Equal(4001, CInt(r(1)!ec_controp))
          Assert.Equal("Ricavi da prestazioni", r(1)!xxo_controp.ToString)
          ' The input type decides the columns open: on the P row the value is computed, not typed.
          frm.grvRighe.FocusedRowHandle = 1
          Assert.True(frm.ec_quant.Enabled AndAlso frm.ec_prezzo.Enabled)
          Assert.False(frm.ec_valore.Enabled)
          frm.grvRighe.FocusedRowHandle = 0
          Assert.True(frm.ec_valore.Enabled)
          Assert.False(frm.ec_quant.Enabled)
          frm.tlbSalva.PerformClick()
          Assert.Empty(app.Errori())
          ' The saved row 2 keeps the computed value.
          Assert.Equal(205.2D, CDec(Valore("SELECT mm_valore FROM movpar WHERE mm_tipork = '1' AND mm_numdoc = 2 AND mm_riga = 2")))
          frm.Close()
        End Sub)
  End Sub

  <Fact>
  Public Sub ContropartitaInesistenteRifiutataNellaRiga()
    Run(Sub()
          Dim app As New TestApp
          Dim frm As FRMPABOLL = Fattura(app)
          ' Counter-account 4999 is not found: an error names it, and the row keeps 4001 from the
          ' fee item.
          Riga(frm, "ec_codvpar", "ONOR", "ec_valore", 100D, "ec_controp", 4999D)
          Assert.Contains(app.Errori(), Function(m) m.Contains("4999"))
          Assert.Equal(4001, CInt(frm.oCleBoll.dttEC.Rows(0)!ec_controp))
          frm.Close()
        End Sub)
  End Sub

  <Fact>
  Public Sub TotaliArrivanoAiCampiESeguonoIlFlagSpeseGenerali()
    Run(Sub()
          Dim app As New TestApp
          Dim frm As FRMPABOLL = Fattura(app)
          Assert.True(Riga(frm, "ec_codvpar", "ONOR", "ec_valore", 1000D))
          Assert.True(Riga(frm, "ec_codvpar", "ANTIC", "ec_valore", 100D))
          ' The totals are on tab 2.
          frm.tsBoll.SelectedTabPageIndex = 2
          Pump()
          Assert.Empty(app.Errori())
          ' Fees 1000, general expenses 15% = 150, fund 4% of 1150 = 46, taxable 1196, VAT 263.12,
          ' advanced 100 outside VAT, stamp duty 2; withholding 20% of 1150.
          Assert.Equal(1000D, Dec(frm.edEt_compens))
          Assert.Equal(150D, Dec(frm.edEt_spegen))
          Assert.Equal(46D, Dec(frm.edEt_nonsoggiva))
          Assert.Equal(100D, Dec(frm.edEt_nonsogg))
          Assert.Equal(2D, Dec(frm.edEt_bolli))
          Assert.Equal(1196D, Dec(frm.edEt_totimpon))
          Assert.Equal(263.12D, Dec(frm.edEt_totimp))
          ' 1196 taxable + 263.12 VAT + 100 advanced + 2 stamp duty = 1561.12.
          Assert.Equal(1561.12D, Dec(frm.edEt_totdoc))
          Assert.Equal(1150D, Dec(frm.edEt_baserit))
          Assert.Equal(230D, Dec(frm.edEt_ritenut))
          ' 1561.12 less the 230 withheld = 1331.12.
          Assert.Equal(1331.12D, Dec(frm.edEt_totDaPagare))
          ' Nothing has been paid, so the remainder equals the amount to pay.
          Assert.Equal(1331.12D, Dec(frm.edEt_rimanenza))
          Assert.False(frm.edEt_totdoc.Enabled)
          ' Without general expenses: fund 40, taxable 1040, VAT 228.80, withholding on 1000.
          frm.tsBoll.SelectedTabPageIndex = 0
          Pump()
          frm.ckEt_flspegen.Focus()
          frm.ckEt_flspegen.Checked = False
          ' ValidaLastControl runs the checkbox's validation the way leaving the field does, so
          ' the totals are computed again.
          frm.ValidaLastControl()
          Pump()
          frm.tsBoll.SelectedTabPageIndex = 2
          Pump()
          Assert.Equal(0D, Dec(frm.edEt_spegen))
          Assert.Equal(40D, Dec(frm.edEt_nonsoggiva))
          Assert.Equal(1040D, Dec(frm.edEt_totimpon))
          ' 1040 + 228.80 + 100 + 2 = 1370.8.
          Assert.Equal(1370.8D, Dec(frm.edEt_totdoc))
          Assert.Equal(1000D, Dec(frm.edEt_baserit))
          Assert.Equal(200D, Dec(frm.edEt_ritenut))
          ' 1370.8 less 200 withheld = 1170.8.
          Assert.Equal(1170.8D, Dec(frm.edEt_totDaPagare))
          frm.tlbSalva.PerformClick()
          Assert.Empty(app.Errori())
          ' The saved total is the one without general expenses.
          Assert.Equal(1370.8D, CDec(Valore("SELECT et_totdoc FROM testparc WHERE et_tipork = '1' AND et_numdoc = 2")))
          frm.Close()
        End Sub)
  End Sub

  <Fact>
  Public Sub RigaSenzaColonnaObbligatoriaRifiutata()
    Run(Sub()
          Dim app As New TestApp
          Dim frm As FRMPABOLL = Fattura(app)
          ' P row without quantity: refused, the row stays in the grid for the user to complete.
          Assert.False(Riga(frm, "ec_codvpar", "CONS"))
          Assert.Contains(app.Errori(), Function(m) m.Contains("Quantità"))
          frm.grvRighe.FocusedColumn = frm.ec_quant
          frm.grvRighe.SetFocusedValue(2D)
          ' With quantity 2 the row passes: 2 x 80 = 160.
          Assert.True(frm.grvRighe.UpdateCurrentRow())
          Assert.Equal(160D, CDec(frm.oCleBoll.dttEC.Rows(0)!ec_valore))
          ' A value row without value, a row without fee item, an unknown fee item.
          app.Messaggi.Clear()
          Assert.False(Riga(frm, "ec_codvpar", "ONOR"))
          Assert.Contains(app.Errori(), Function(m) m.Contains("Valore"))
          ' Leaving the grid keeps the refused row pending: the save asks for it again.
          frm.edEt_datdoc.Focus()
          Pump()
          app.Messaggi.Clear()
          frm.tlbSalva.PerformClick()
          Assert.Contains(app.Errori(), Function(m) m.Contains("Valore"))
          frm.grRighe.Focus()
          ' Restoring drops the refused row.
          frm.tlbRecordRipristina.PerformClick()
          app.Messaggi.Clear()
          ' A row with no fee item is refused, naming its column.
          Assert.False(Riga(frm, "ec_descr", "Senza voce", "ec_valore", 10D))
          Assert.Contains(app.Errori(), Function(m) m.Contains("Voce parc."))
          frm.tlbRecordRipristina.PerformClick()
          app.Messaggi.Clear()
          ' An unknown fee item is refused, naming the code.
          Assert.False(Riga(frm, "ec_codvpar", "NOVOCE", "ec_valore", 10D))
          Assert.Contains(app.Errori(), Function(m) m.Contains("NOVOCE"))
          frm.tlbRecordRipristina.PerformClick()
          ' Only the completed CONS row remains.
          Assert.Equal(1, frm.oCleBoll.dttEC.Rows.Count)
          frm.Close()
        End Sub)
  End Sub

  <Fact>
  Public Sub RigheSoloConTestataCompleta()
    Run(Sub()
          Dim app As New TestApp
          Dim frm As FRMPABOLL = Apri(app)
          frm.cbTipoDoc.SelectedValue = "1"
          frm.tlbNuovo.PerformClick()
          frm.tsBoll.SelectedTabPageIndex = 1
          Pump()
          ' Without a customer the rows tab cannot be opened: the selection goes back to tab 0
          ' with an error.
          Assert.Equal(0, frm.tsBoll.SelectedTabPageIndex)
          Assert.Contains(app.Errori(), Function(m) m.Contains("cliente"))
          app.Risposte.Enqueue(DialogResult.No)
          Scrivi(frm, frm.edEt_conto, "1003")
          ' A date in another year than the document's 2026 is refused when moving to the rows.
          Scrivi(frm, frm.edEt_datdoc, "10/01/2025")
          app.Messaggi.Clear()
          frm.tsBoll.SelectedTabPageIndex = 1
          Pump()
          Assert.Equal(0, frm.tsBoll.SelectedTabPageIndex)
          Assert.Contains(app.Errori(), Function(m) m.Contains("2026"))
          ' Closing asks about the unsaved document, and the queued No lets the form close and be
          ' disposed.
          app.Risposte.Enqueue(DialogResult.No)
          frm.Close()
          Assert.True(frm.IsDisposed)
        End Sub)
  End Sub

  <Fact>
  Public Sub CancellaERipristinaRiga()
    Run(Sub()
          Dim app As New TestApp
          Dim frm As FRMPABOLL = Fattura(app)
          Assert.True(Riga(frm, "ec_codvpar", "ONOR", "ec_valore", 1000D))
          Assert.True(Riga(frm, "ec_codvpar", "ONOR", "ec_valore", 500D))
          ' Restore of an edited row: the committed value comes back.
          frm.grvRighe.FocusedRowHandle = 1
          frm.grvRighe.FocusedColumn = frm.ec_valore
          frm.grvRighe.SetFocusedValue(700D)
          ' Restoring an edited row asks for confirmation and brings back the committed 500.
          frm.tlbRecordRipristina.PerformClick()
          Assert.Contains(app.Messaggi, Function(m) m.StartsWith("ASK:Confermi il ripristino"))
          Assert.Equal(500D, CDec(frm.oCleBoll.dttEC.Rows(1)!ec_valore))
          ' Restore of a row being entered: it goes away and its number is given again.
          frm.grvRighe.NTSNuovo("")
          frm.grvRighe.FocusedColumn = frm.ec_codvpar
          frm.grvRighe.SetFocusedValue("ONOR")
          ' The pending new row is removed, leaving the two committed rows.
          frm.tlbRecordRipristina.PerformClick()
          Assert.Equal(2, frm.oCleBoll.dttEC.Rows.Count)
          ' Delete of the first row with its shortcut pressed in the grid: totals follow, the save drops it.
          frm.grvRighe.FocusedRowHandle = 0
          ' Sends a key-down message with Shift+F4 through the grid's PreProcessMessage, the path
          ' a real key press takes to the shortcuts.
          frm.grRighe.PreProcessMessage(Message.Create(frm.grRighe.Handle, &H100, New IntPtr(Keys.Shift Or Keys.F4), IntPtr.Zero))
          Assert.Contains(app.Messaggi, Function(m) m.StartsWith("ASK:Confermi la cancellazione"))
          ' Only the 500 row remains in the fee total.
          Assert.Equal(500D, CDec(frm.oCleBoll.dttET.Rows(0)!et_compens))
          Assert.True(Riga(frm, "ec_codvpar", "ONOR", "ec_valore", 50D))
          ' The new row gets 3, one past the highest remaining number 2.
          Assert.Equal(3, CInt(frm.oCleBoll.dttEC.Rows(1)!ec_riga))
          frm.tlbSalva.PerformClick()
          Assert.Empty(app.Errori())
          ' The save writes rows 2 and 3, and row 1 is gone.
          Assert.Equal("2,3", CStr(Valore("SELECT string_agg(mm_riga::text, ',' ORDER BY mm_riga) FROM movpar WHERE mm_tipork = '1' AND mm_numdoc = 2")))
          ' A posted document keeps its rows.
          CLN__DB.Exec("UPDATE testparc SET et_flcont = 'S' WHERE et_tipork = '1' AND et_numdoc = 2")
          ApriDoc(frm, "1", 2)
          frm.tsBoll.SelectedTabPageIndex = 1
          Pump()
          frm.grRighe.Focus()
          ' On a posted document the row delete is refused with an error.
          frm.tlbRecordCancella.PerformClick()
          Assert.Contains(app.Errori(), Function(m) m.Contains("contabilizzato"))
          ' Both rows stay.
          Assert.Equal(2, frm.oCleBoll.dttEC.Rows.Count)
          frm.Close()
        End Sub)
  End Sub
End Class
