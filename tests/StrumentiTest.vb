' Row tools, settings kept between openings, call parameters, reload and close through FRMPABOLL
' as the host opens it.
Public Class StrumentiTest
  ''' <summary>A new invoice of customer 1002 with one fee row per description.</summary>
  Private Function Nuova(ByVal frm As FRMPABOLL, ByVal ParamArray descr() As String) As FRMPABOLL
    ' Row i gets the value 100 × (i + 1), so three descriptions give 100, 200 and 300.
    NuovaFattura(frm, "1002")
    For i As Integer = 0 To descr.Length - 1
      Assert.True(Riga(frm, "ec_codvpar", "ONOR", "ec_descr", descr(i), "ec_valore", 100D * (i + 1)))
    Next
    Return frm
  End Function

  Private Function Righe(ByVal frm As FRMPABOLL, ByVal strCampo As String) As String
    ' Joins one column's cells in the grid's current display order, each converted through
    ' NTSCStr. Sort checks depend on that order.
    Return String.Join(",", Enumerable.Range(0, frm.grvRighe.RowCount).Select(Function(i) CLN__STD.NTSCStr(frm.grvRighe.GetRowCellValue(i, strCampo))))
  End Function

  <Fact>
  Public Sub IncollaLaRigaCopiataConUnNuovoNumero()
    Run(Sub()
          Dim app As New TestApp
          Dim frm As FRMPABOLL = Nuova(Apri(app), "Parere")
          ' Pasting before any copy must fail with an error message and change no rows.
          frm.tlbIncollaRiga.PerformClick()
          Assert.Contains("ERR:Utilizzare prima la funzione 'Copia riga'", app.Messaggi)
          frm.grvRighe.FocusedRowHandle = 0
          frm.tlbCopiaRiga.PerformClick()
          ' An empty new row is added and focused, and the paste fills it with the copied row
          ' under the next number.
          frm.grvRighe.NTSNuovo("")
          frm.tlbIncollaRiga.PerformClick()
          ' The only error is the earlier paste-before-copy one, so the paste itself succeeded.
          Assert.Single(app.Errori())
          Assert.Equal("1,2", Righe(frm, "ec_riga"))
          Assert.Equal("Parere,Parere", Righe(frm, "ec_descr"))
          frm.tlbSalva.PerformClick()
          ' Both rows are saved: 100 + 100 = 200.
          Assert.Equal(200D, CDec(Valore("SELECT SUM(mm_valore) FROM movpar WHERE mm_tipork = '1' AND mm_numdoc = 2")))
          frm.Close()
        End Sub)
  End Sub

  <Fact>
  Public Sub RigaIntermediaERifiutoTraNumeriAdiacenti()
    Run(Sub()
          Dim app As New TestApp
          Dim frm As FRMPABOLL = Apri(app)
          ' The row counter step is changed in the database. The reload button rereads it and
          ' reports this with an INFO message.
          CLN__DB.Exec("UPDATE settings SET valore = '2' WHERE chiave = 'IncremContatoreRiga'")
          frm.tlbRicaricaGreg.PerformClick()
          Assert.Contains(app.Messaggi, Function(m) m.StartsWith("INFO:Configurazioni"))
          Nuova(frm, "Uno", "Due")
          ' With a step of 2, the rows are numbered 2 and 4.
          Assert.Equal("2,4", Righe(frm, "ec_riga"))
          frm.grvRighe.FocusedRowHandle = 1
          frm.tlbInsRiga.PerformClick()
          Assert.Empty(app.Errori())
          ' Inserting above the row numbered 4, with 2 before it, picks the number between them:
          ' 3.
          Assert.Equal(3, CInt(frm.grvRighe.GetFocusedRowCellValue("ec_riga")))
          frm.grvRighe.FocusedColumn = frm.grvRighe.Columns("ec_codvpar")
          frm.grvRighe.SetFocusedValue("ONOR")
          frm.grvRighe.FocusedColumn = frm.grvRighe.Columns("ec_valore")
          frm.grvRighe.SetFocusedValue(50D)
          Assert.True(frm.grvRighe.UpdateCurrentRow())
          ' The focus is now on row 3, with row 2 before it. No whole number lies between 2 and 3,
          ' so the insert is refused and the row count stays at 3.
          frm.tlbInsRiga.PerformClick()
          Assert.Equal("ERR:Impossibile inserire una riga intermedia; riga 2 già presente nel corpo del documento", Assert.Single(app.Errori()))
          Assert.Equal(3, frm.grvRighe.RowCount)
          frm.tlbSalva.PerformClick()
          ' The inserted row is saved under its own number, between the other two.
          Assert.Equal("2,3,4", String.Join(",", CLN__DB.Query("SELECT mm_riga FROM movpar WHERE mm_tipork = '1' AND mm_numdoc = 2 ORDER BY mm_riga").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString)))
          frm.Close()
        End Sub)
  End Sub

  <Fact>
  Public Sub RigaIntermediaPrimaDellaRigaUno()
    Run(Sub()
          Dim app As New TestApp
          Dim frm As FRMPABOLL = Nuova(Apri(app), "Uno")
          frm.grvRighe.FocusedRowHandle = 0
          ' Above row 1 there is no earlier row, so the new row takes number 0.
          frm.tlbInsRiga.PerformClick()
          frm.grvRighe.FocusedColumn = frm.grvRighe.Columns("ec_codvpar")
          frm.grvRighe.SetFocusedValue("ONOR")
          frm.grvRighe.FocusedColumn = frm.grvRighe.Columns("ec_valore")
          frm.grvRighe.SetFocusedValue(50D)
          Assert.True(frm.grvRighe.UpdateCurrentRow())
          frm.tlbSalva.PerformClick()
          Assert.Empty(app.Errori())
          ' string_agg with ORDER BY lists the saved rows by number as number:value.
          Assert.Equal("0:50.00,1:100.00", Valore("SELECT string_agg(mm_riga || ':' || mm_valore, ',' ORDER BY mm_riga) FROM movpar WHERE mm_tipork = '1' AND mm_numdoc = 2"))
          frm.Close()
        End Sub)
  End Sub

  <Fact>
  Public Sub RiordinaLeRighePerDescrizione()
    Run(Sub()
          Dim app As New TestApp
          Dim frm As FRMPABOLL = Nuova(Apri(app), "Zeta", "Alfa", "Media")
          ' The two sort buttons exclude each other: choosing description releases the row-number
          ' one.
          frm.tlbOrdinaRigheDescrizione.PerformClick()
          Assert.False(frm.tlbOrdinaRigheRiga.Down)
          frm.tlbRiordinarighe.PerformClick()
          Assert.Equal("Alfa,Media,Zeta", Righe(frm, "ec_descr"))
          ' The numbers follow their rows: Alfa was row 2, Media row 3 and Zeta row 1.
          Assert.Equal("2,3,1", Righe(frm, "ec_riga"))
          ' Reordering puts the focus back on the first row.
          Assert.Equal(0, frm.grvRighe.FocusedRowHandle)
          frm.tlbOrdinaRigheRiga.PerformClick()
          frm.tlbRiordinarighe.PerformClick()
          ' Sorting by row number restores the original order.
          Assert.Equal("1,2,3", Righe(frm, "ec_riga"))
          Assert.Empty(app.Errori())
          frm.Close()
        End Sub)
  End Sub

  <Fact>
  Public Sub UltimoTipoAnnoSerieEOrdineTornanoAllaRiapertura()
    Run(Sub()
          Dim app As New TestApp
          Dim frm As FRMPABOLL = Apri(app)
          frm.cbTipoDoc.SelectedValue = "3"
          frm.edAnnoDoc.Text = "2025"
          frm.edSerieDoc.Text = "A"
          frm.tlbOrdinaRigheDescrizione.PerformClick()
          ' Closing stores type, year, series and sort choice, and Riapri restores them.
          frm.Close()
          frm = Riapri(app)
          Assert.Equal("3", frm.cbTipoDoc.SelectedValue.ToString)
          Assert.Equal("2025", frm.edAnnoDoc.Text)
          Assert.Equal("A", frm.edSerieDoc.Text)
          Assert.True(frm.tlbOrdinaRigheDescrizione.Down)
          Assert.False(frm.tlbOrdinaRigheRiga.Down)
          frm.Close()
        End Sub)
  End Sub

  <Fact>
  Public Sub ChiusuraAnnullataTieneAperto_EsciSalva()
    Run(Sub()
          Dim app As New TestApp
          Dim frm As FRMPABOLL = Nuova(Apri(app), "Parere")
          ' A Cancel answer to the close question keeps the form open and saves nothing.
          app.Risposte.Enqueue(DialogResult.Cancel)
          frm.Close()
          ' Pump lets the pending window messages run before the state is checked.
          Pump()
          Assert.False(frm.IsDisposed)
          Assert.True(frm.Visible)
          Assert.Equal(0L, CLng(Valore("SELECT COUNT(*) FROM testparc WHERE et_tipork = '1' AND et_numdoc = 2")))
          ' Exit saves the invoice and closes without a queued answer, and the last document type
          ' is stored in settings.
          frm.tlbEsci.PerformClick()
          Pump()
          Assert.True(frm.IsDisposed)
          Assert.Equal(1L, CLng(Valore("SELECT COUNT(*) FROM testparc WHERE et_tipork = '1' AND et_numdoc = 2")))
          Assert.Equal("1", Valore("SELECT valore FROM settings WHERE chiave = 'LastTipoDoc'").ToString)
        End Sub)
  End Sub

  <Fact>
  Public Sub ParametriApriNuovENuodSenzaNumerazione()
    Run(Sub()
          Dim app As New TestApp
          ' The APRI parameters open notula 3/2026, series ' ', number 1, which belongs to
          ' customer 1003 and has one row.
          Dim frm As FRMPABOLL = Apri(app, "APRI;3;2026; ;1")
          Assert.Equal("1003", frm.edEt_conto.Text)
          Assert.Equal(1, frm.oCleBoll.dttEC.Rows.Count)
          frm.Close()
          Assert.True(frm.IsDisposed)
          Assert.Empty(app.Errori())
          ' The seven-field form, without the reference.
          frm = Apri(app, "NUOV;1; ;1002;1;1;2")
          Assert.Equal("2", frm.edNumDoc.Text)
          Assert.Equal("1002", frm.edEt_conto.Text)
          Assert.Equal(2, CInt(frm.oCleBoll.dttET.Rows(0)!et_codpaga))
          Assert.DoesNotContain(app.Messaggi, Function(m) m.Contains("Index"))
          frm.Close()
          app.Messaggi.Clear()
          ' NUOD for year 2025 must stop with the numbering error and leave no header row.
          frm = Apri(app, "NUOD;1;2025;1002")
          Assert.Equal("ERR:Prima di creare un nuovo documento è necessario attivare la numerazione del documento", Assert.Single(app.Messaggi))
          Assert.Equal(0, frm.oCleBoll.dttET.Rows.Count)
          frm.Close()
        End Sub)
  End Sub

  <Fact>
  Public Sub TestoDelProgrammaNonEUnaModificaDellUtente()
    Run(Sub()
          Dim app As New TestApp
          ' Closing an unchanged saved notula asks nothing.
          Dim frm As FRMPABOLL = Apri(app, "APRI;3;2026; ;1")
          frm.Close()
          ' An unchanged document opened by parameters raises no ASK: question when closed.
          Assert.DoesNotContain(app.Messaggi, Function(m) m.StartsWith("ASK:"))
          ' The payment passed is set after the customer (whose own payment is 3) and is the one saved.
          app.Risposte.Enqueue(DialogResult.No)
          ' This NUOV string has eight fields: payment 1, then the reference text used to find the
          ' saved row.
          frm = Riapri(app, "NUOV;3; ;1003;2;2;1;Rif. pratica 88")
          Assert.True(Riga(frm, "ec_codvpar", "ONOR", "ec_valore", 100D))
          frm.tlbSalva.PerformClick()
          ' The saved payment is the 1 that was passed, not the customer's own 3.
          Assert.Equal(1, CInt(Valore("SELECT et_codpaga FROM testparc WHERE et_tipork = '3' AND et_riferim = 'Rif. pratica 88'")))
          frm.Close()
        End Sub)
  End Sub
End Class
