' Document life cycle through FRMPABOLL as the host opens it: new, save, open, delete.
Public Class DocumentiTest
  ''' <summary>
  ''' Opens on a fresh database with a new type-1 invoice for account 1002 and one fee row of 1000,
  ''' the common start of the tests below.
  ''' </summary>
  Private Function Fattura(ByVal app As TestApp) As FRMPABOLL
    Dim frm As FRMPABOLL = Apri(app)
    NuovaFattura(frm, "1002")
    Assert.True(Riga(frm, "ec_codvpar", "ONOR", "ec_valore", 1000D))
    Return frm
  End Function

  <Fact>
  Public Sub NuovoESalvaPrendeIlNumeroSuccessivo()
    Run(Sub()
          Dim app As New TestApp
          Dim frm As FRMPABOLL = Fattura(app)
          ' The proposed number is one past the stored progressive for type 1, blank series.
          Assert.Equal("2", frm.edNumDoc.Text)
          frm.tlbSalva.PerformClick()
          Assert.Empty(app.Errori())
          Assert.Equal(1002, CInt(Valore("SELECT et_conto FROM testparc WHERE codditt = 'DEMO' AND et_tipork = '1' AND et_anno = 2026 AND et_numdoc = 2")))
          ' Saving moves the numbering progressive to the number just used.
          Assert.Equal(2, CInt(Valore("SELECT tb_numprog FROM tabnuma WHERE codditt = 'DEMO' AND tb_numtipo = '1' AND tb_numserie = ' ' AND tb_numcodl = 2026")))
          frm.Close()
        End Sub)
  End Sub

  <Fact>
  Public Sub ApriRitrovaIlDocumentoConLeRighe()
    Run(Sub()
          Dim app As New TestApp
          Dim frm As FRMPABOLL = Fattura(app)
          frm.tlbSalva.PerformClick()
          ' New followed by Ripristina empties the form, so ApriDoc must load from the database.
          frm.tlbNuovo.PerformClick()
          frm.tlbRipristina.PerformClick()
          ApriDoc(frm, "1", 2)
          Assert.Equal("1002", frm.edEt_conto.Text)
          ' The single saved row comes back with its fee item.
          Assert.Equal(1, frm.oCleBoll.dttEC.Rows.Count)
          Assert.Equal("ONOR", frm.oCleBoll.dttEC.Rows(0)!ec_codvpar.ToString)
          frm.Close()
        End Sub)
  End Sub

  <Fact>
  Public Sub CancellaTogieIlDocumento()
    Run(Sub()
          Dim app As New TestApp
          Dim frm As FRMPABOLL = Fattura(app)
          frm.tlbSalva.PerformClick()
          ApriDoc(frm, "1", 2)
          ' TestApp answers Yes to the confirmation because Risposte is empty.
          frm.tlbCancella.PerformClick()
          Assert.Contains(app.Messaggi, Function(m) m.StartsWith("ASK:Cancellare"))
          ' Both the header and its rows are removed.
          Assert.Equal(0L, CLng(Valore("SELECT COUNT(*) FROM testparc WHERE et_tipork = '1' AND et_numdoc = 2")))
          Assert.Equal(0L, CLng(Valore("SELECT COUNT(*) FROM movpar WHERE mm_tipork = '1' AND mm_numdoc = 2")))
          frm.Close()
        End Sub)
  End Sub

  <Fact>
  Public Sub ApriNumeroInesistenteDaIlMessaggio()
    Run(Sub()
          Dim app As New TestApp
          Dim frm As FRMPABOLL = Apri(app)
          ' There is no type-1 document number 77.
          ApriDoc(frm, "1", 77)
          ' Only the not-found message appears, nothing is loaded, and the save stays disabled.
          Assert.Single(app.Messaggi)
          Assert.Equal(0, frm.oCleBoll.dttET.Rows.Count)
          Assert.False(frm.tlbSalva.Enabled)
          frm.Close()
        End Sub)
  End Sub

  <Fact>
  Public Sub RegoleDiAperturaENuovo()
    Run(Sub()
          Dim app As New TestApp
          Dim frm As FRMPABOLL = Apri(app)
          frm.Close()
          ' Turns on protection of posted documents, and adds its password and a last-update date
          ' to the settings.
          CLN__DB.Exec("UPDATE settings SET valore = 'S' WHERE chiave = 'ProteggiDocContab'")
          CLN__DB.Exec("INSERT INTO settings VALUES ('DEMO', 'BSPABOLL', 'Opzioni', '.', 'PwdDocContab', ' ', 'segreta'), " & _
                       "('DEMO', 'BSPABOLL', 'OPZIONI', '.', 'DataUlap', ' ', '2026-01-31')")
          ' Marks every type-3 document as posted.
          CLN__DB.Exec("UPDATE testparc SET et_flcont = 'S', et_numregef = 12 WHERE et_tipork = '3'")
          ' Riapri keeps the database, so Init reads the new settings.
          frm = Riapri(app)
          ' Posted notula: a wrong password asks again, the right one (any case) unlocks it.
          app.Input.Enqueue("sbagliata") : app.Input.Enqueue("SEGRETA")
          ApriDoc(frm, "3", 1)
          ' Two prompts: one for the wrong password, one for the accepted one.
          Assert.Equal(2, app.Messaggi.Where(Function(m) m.StartsWith("INPUT:")).Count)
          Assert.True(frm.tlbSalva.Enabled)
          ' No password: it stays locked.
          frm.tlbRipristina.PerformClick()
          ' The input queue is now empty, so InputBoxNew returns "", one error is raised and the
          ' document stays locked.
          ApriDoc(frm, "3", 1)
          Assert.Single(app.Errori())
          Assert.False(frm.tlbSalva.Enabled)
          ' Dated on or before dtUlap: locked with its message (the customer's notes are shown too).
          app.OnModal = Function(f) DialogResult.OK
          frm.tlbRipristina.PerformClick()
          ApriDoc(frm, "6", 1)
          Assert.Contains(app.Messaggi, Function(m) m.Contains("ultimo aggiornamento"))
          Assert.False(frm.tlbCancella.Enabled)
          ' Type 1 allows series A alone: the type sets it, New numbers it from its own numbering.
          CLN__DB.Exec("INSERT INTO settings VALUES ('DEMO', 'BSPABOLL', 'OpzioniDocUt', '.', 'SoloSerie', '1', 'A')")
          frm.tlbRipristina.PerformClick()
          frm.cbTipoDoc.SelectedValue = "1"
          Assert.False(frm.edSerieDoc.Enabled)
          ' New fills in series A and starts from number 1 of that series' numbering.
          frm.tlbNuovo.PerformClick()
          Assert.Equal("A", frm.edSerieDoc.Text)
          Assert.Equal("1", frm.edNumDoc.Text)
          frm.tlbRipristina.PerformClick()
          ' Back on type 1 with its series already in the field: the field stays locked.
          frm.cbTipoDoc.SelectedValue = "3"
          frm.cbTipoDoc.SelectedValue = "1"
          ' The series field stays locked when the type is selected again.
          Assert.False(frm.edSerieDoc.Enabled)
          frm.Close()
        End Sub)
  End Sub

  <Fact>
  Public Sub RipristinaLasciaIlDocumentoSalvato()
    Run(Sub()
          Dim app As New TestApp
          Dim frm As FRMPABOLL = Apri(app)
          ApriDoc(frm, "3", 1)
          ' Changes made without saving: a payment code and an extra row.
          Scrivi(frm, frm.edEt_codpaga, "2")
          Assert.True(Riga(frm, "ec_codvpar", "ONOR", "ec_valore", 50D))
          ' The confirmation is answered Yes, so the unsaved changes are discarded, the tabs are
          ' hidden and the rows are emptied.
          frm.tlbRipristina.PerformClick()
          Assert.Contains(app.Messaggi, Function(m) m.StartsWith("ASK:Ripristinare"))
          Assert.False(frm.tsBoll.Visible)
          Assert.Equal(0, frm.oCleBoll.dttEC.Rows.Count)
          ApriDoc(frm, "3", 1)
          ' Reopened, the stored payment code and the single stored row are back.
          Assert.Equal("1", frm.edEt_codpaga.Text)
          Assert.Equal(1, frm.oCleBoll.dttEC.Rows.Count)
          Assert.Equal(1L, CLng(Valore("SELECT COUNT(*) FROM movpar WHERE mm_tipork = '3' AND mm_numdoc = 1")))
          frm.Close()
        End Sub)
  End Sub

  <Fact>
  Public Sub ApreUnDocumentoSenzaCompensi()
    Run(Sub()
          Dim app As New TestApp
          Dim frm As FRMPABOLL = Apri(app)
          ' Document 9 has only an ANTIC row and no fee row.
          CLN__DB.Exec("INSERT INTO testparc (codditt, et_tipork, et_anno, et_serie, et_numdoc, et_datdoc, et_conto, et_codpaga, et_annoc) " & _
                       "VALUES ('DEMO', '1', 2026, ' ', 9, '2026-03-01', 1002, 1, 2026)")
          CLN__DB.Exec("INSERT INTO movpar (codditt, mm_tipork, mm_anno, mm_serie, mm_numdoc, mm_riga, mm_codvpar, mm_descr, mm_valore, mm_codiva, mm_controp) " & _
                       "VALUES ('DEMO', '1', 2026, ' ', 9, 1, 'ANTIC', 'Bolli', 16, 15, 4002)")
          ApriDoc(frm, "1", 9)
          Assert.Empty(app.Errori())
          Assert.Equal("1002", frm.edEt_conto.Text)
          ' Opening it raises no error, and the field shows zero.
          Assert.Equal(0D, CDec(frm.edPercEnasarco.Text))
          frm.Close()
        End Sub)
  End Sub
End Class
