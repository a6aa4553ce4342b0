' Document life cycle through FRMPABOLL as the host opens it: new, save, open, delete.
Public Class DocumentiTest
  Private Function NuovaFattura(ByVal app As TestApp) As FRMPABOLL
    Dim frm As FRMPABOLL = Apri(app)
    frm.cbTipoDoc.SelectedValue = "1"
    frm.tlbNuovo.PerformClick()
    Scrivi(frm, frm.edEt_conto, "1002")
    Assert.True(Riga(frm, "ec_codvpar", "ONOR", "ec_valore", 1000D))
    Return frm
  End Function

  <Fact>
  Public Sub NuovoESalvaPrendeIlNumeroSuccessivo()
    Run(Sub()
          Dim app As New TestApp
          Dim frm As FRMPABOLL = NuovaFattura(app)
          Assert.Equal("2", frm.edNumDoc.Text)
          frm.tlbSalva.PerformClick()
          Assert.Empty(app.Errori())
          Assert.Equal(1002, CInt(Valore("SELECT et_conto FROM testparc WHERE codditt = 'DEMO' AND et_tipork = '1' AND et_anno = 2026 AND et_numdoc = 2")))
          Assert.Equal(2, CInt(Valore("SELECT tb_numprog FROM tabnuma WHERE codditt = 'DEMO' AND tb_numtipo = '1' AND tb_numserie = ' ' AND tb_numcodl = 2026")))
          frm.Close()
        End Sub)
  End Sub

  <Fact>
  Public Sub ApriRitrovaIlDocumentoConLeRighe()
    Run(Sub()
          Dim app As New TestApp
          Dim frm As FRMPABOLL = NuovaFattura(app)
          frm.tlbSalva.PerformClick()
          frm.tlbNuovo.PerformClick()
          frm.tlbRipristina.PerformClick()
          frm.edNumDoc.Text = "2"
          frm.tlbApri.PerformClick()
          Pump()
          Assert.Equal("1002", frm.edEt_conto.Text)
          Assert.Equal(1, frm.oCleBoll.dttEC.Rows.Count)
          Assert.Equal("ONOR", frm.oCleBoll.dttEC.Rows(0)!ec_codvpar.ToString)
          frm.Close()
        End Sub)
  End Sub

  <Fact>
  Public Sub CancellaTogieIlDocumento()
    Run(Sub()
          Dim app As New TestApp
          Dim frm As FRMPABOLL = NuovaFattura(app)
          frm.tlbSalva.PerformClick()
          frm.tlbCancella.PerformClick()
          Assert.Contains(app.Messaggi, Function(m) m.StartsWith("ASK:Cancellare"))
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
          frm.cbTipoDoc.SelectedValue = "1"
          frm.edNumDoc.Text = "77"
          frm.tlbApri.PerformClick()
          Assert.Single(app.Messaggi)
          Assert.Equal(0, frm.oCleBoll.dttET.Rows.Count)
          Assert.False(frm.tlbSalva.Enabled)
          frm.Close()
        End Sub)
  End Sub
End Class
