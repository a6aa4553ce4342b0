' Printing and the other programs the window calls: report engine, Word and PDF, printer setup,
' account summary, F24, a tool program and the help, through FRMPABOLL as the host opens it.
Public Class StampaTest
  Implements IDisposable
  ''' <summary>
  ''' Shared temporary folder that Fattura sets as CartellaStampe, so every test writes its print
  ''' output to the same place.
  ''' </summary>
  Private Shared ReadOnly strCartella As String = IO.Path.Combine(IO.Path.GetTempPath(), "sytavan_stampa_test")

  ''' <summary>
  ''' Captured once, when the class is first used, before any test swaps the hook, so Dispose can
  ''' put the original printer chooser back.
  ''' </summary>
  Private Shared ReadOnly scegliStampante As Func(Of IWin32Window, String) = CLE__MENU.ScegliStampante

  ''' <summary>
  ''' xUnit builds a new instance for each test and disposes it afterwards, so the static hooks
  ''' changed in a test are reset before the next one.
  ''' </summary>
  Public Sub Dispose() Implements IDisposable.Dispose
    NTSZOOM.Chooser = Nothing
    CLE__MENU.ScegliStampante = scegliStampante
    CLE__MENU.MostraFinestre = True
  End Sub

  ''' <summary>
  ''' The window on a fresh database with a new, unsaved invoice of customer 1003 (withholding tax
  ''' 20%) with one fee of 1000; the withholding applies to 80% of fees and general expenses.
  ''' </summary>
  Private Function Fattura(ByVal app As TestApp) As FRMPABOLL
    ' Turned off here and turned back on in Dispose. Every test that builds its invoice through
    ' this function runs with it off.
    CLE__MENU.MostraFinestre = False
    CLE__MENU.CartellaStampe = strCartella
    ' Any zoom request gets Nothing, whatever its arguments.
    NTSZOOM.Chooser = Function(z, dt, p) Nothing
    ResetDb()
    CLN__DB.Exec("UPDATE tabpepa SET tb_percomp = 80")
    Dim frm As FRMPABOLL = Riapri(app)
    NuovaFattura(frm, "1003")
    ' The single fee row gives the bases checked later: 1000 plus 15% general expenses is 1150,
    ' and 80% of that is 920.
    Assert.True(Riga(frm, "ec_codvpar", "ONOR", "ec_valore", 1000D))
    Return frm
  End Function

  ''' <summary>Clicks a toolbar button as the user does: only when it is enabled.</summary>
  Private Sub Clic(ByVal it As DevExpress.XtraBars.BarItem)
    ' The message names the button, so a failure shows which toolbar item was disabled.
    Assert.True(it.Enabled, it.Caption & " disabled")
    it.PerformClick()
  End Sub

  ''' <summary>
  ''' Filters the program calls the form's menu has recorded by class name. Callers use Single or
  ''' Empty on the result, so duplicate calls make those tests fail.
  ''' </summary>
  Private Function Chiamate(ByVal frm As FRMPABOLL, ByVal strClasse As String) As List(Of CLE__MENU.ChiamataProgramma)
    Return frm.oMenu.ChiamateProgrammi.Where(Function(c) c.strClasse = strClasse).ToList()
  End Function

  Private Sub Impostazione(ByVal strSottoSez As String, ByVal strChiave As String, ByVal strValore As String)
    ' Adds a report setting for company DEMO and program BSPABOLL under Reports1. The three values
    ' go in as @p0..@p2 parameters.
    CLN__DB.Exec("INSERT INTO settings VALUES ('DEMO', 'BSPABOLL', 'Reports1', @p0, @p1, ' ', @p2)", strSottoSez, strChiave, strValore)
  End Sub

  <Fact>
  Public Sub StampanteScriveIlLavoroConSelezioneEBaseRit()
    Run(Sub()
          Dim app As New TestApp
          Dim frm As FRMPABOLL = Fattura(app)
          ' #TIPORK and #NUMDOC are placeholders. The selection checked below shows them replaced
          ' by '1' and 2, then ANDed with the document's own MOVPAR filter.
          Impostazione(".", "Selezione", "{TESTPARC.et_tipork} = '#TIPORK' AND {TESTPARC.et_numdoc} = #NUMDOC")
          Clic(frm.tlbStampa)
          Assert.Empty(app.Errori())
          ' Printing a new invoice saves it first, as type 1 number 2, before the job is written.
          Assert.Equal(1L, CLng(Valore("SELECT COUNT(*) FROM testparc WHERE codditt = 'DEMO' AND et_tipork = '1' AND et_numdoc = 2")))
          ' Single also proves that one click produced exactly one print job.
          Dim l As CLE__MENU.LavoroStampa = frm.oMenu.LavoriStampa.Single()
          Assert.Equal("BSPABOLL.RPT", l.strReport)
          Dim strTesto As String = IO.File.ReadAllText(l.strFile)
          Assert.Contains("Destinazione: Stampante", strTesto)
          Assert.Contains("Selezione: ({TESTPARC.et_tipork} = '1' AND {TESTPARC.et_numdoc} = 2) AND ({MOVPAR.codditt} = 'DEMO' And {MOVPAR.mm_anno} = 2026" & _
                          " AND {MOVPAR.mm_numdoc} = 2 AND {MOVPAR.mm_serie} = ' ' AND {MOVPAR.mm_tipork} = '1' AND {MOVPAR.mm_stasino} <> 'N')", strTesto)
          ' Fees 1000 and general expenses 15%: 1150, of which 80% is subject to withholding.
          Assert.Contains("Formula BASERIT = 920.00", strTesto)
          ' BASECASCOM keeps the whole 1150; only BASERIT takes the 80% share.
          Assert.Contains("Formula BASECASCOM = 1150.00", strTesto)
          frm.Close()
        End Sub)
  End Sub

  <Fact>
  Public Sub StampaNonSenzaSalvareEConLeBasiDelDocumentoAperto()
    Run(Sub()
          Dim app As New TestApp
          Dim frm As FRMPABOLL = Fattura(app)
          ' The queued No is the answer to the first print click, and no job follows. The second
          ' click has no queued answer and does print.
          app.Risposte.Enqueue(DialogResult.No)
          Clic(frm.tlbStampa)
          Assert.Empty(frm.oMenu.LavoriStampa)
          Clic(frm.tlbStampa)
          ' The base comes from the invoice still open in the form.
          Assert.Equal("920.00", frm.oMenu.LavoriStampa.Single().Formula("BASERIT"))
          ' The demo notula 3/2026/1 of 300, opened and previewed at once.
          ApriDoc(frm, "3", 1)
          ' The job must follow the document just opened: its selection targets type 3 number 1,
          ' and its base is 300 rather than the earlier 920.
          Clic(frm.tlbStampaVideo)
          Assert.Empty(app.Errori())
          Dim l3 As CLE__MENU.LavoroStampa = frm.oMenu.LavoriStampa.Last()
          Assert.Equal(ENUM_STAMPA.Video, CType(l3.nDestin, ENUM_STAMPA))
          Assert.Equal("BSPABOLL.RPT", l3.strReport)
          Assert.Contains("{MOVPAR.mm_numdoc} = 1 AND {MOVPAR.mm_serie} = ' ' AND {MOVPAR.mm_tipork} = '3'", l3.strSelezione)
          Assert.Equal("300.00", l3.Formula("BASERIT"))
          frm.Close()
        End Sub)
  End Sub

  <Fact>
  Public Sub WordEPdfMandanoLaQueryDelDocumento()
    Run(Sub()
          Dim app As New TestApp
          Dim frm As FRMPABOLL = Fattura(app)
          Clic(frm.tlbStampaWord)
          Assert.Empty(app.Errori())
          ' The Word call carries a SQL text in strPar2. Running it must return exactly the one
          ' fee row of invoice 2. dPar1 carries the withholding base.
          Dim w As CLE__CLDP = Chiamate(frm, "FRM__STW3").Single().oParam
          Dim dt As DataTable = CLN__DB.Query(w.strPar2)
          Assert.Equal(1, dt.Rows.Count)
          Assert.Equal(2, CInt(dt.Rows(0)!et_numdoc))
          Assert.Equal("ONOR", dt.Rows(0)!mm_codvpar.ToString)
          Assert.Equal(920D, w.dPar1)

          ' Reopens the saved invoice 1/2 so the PDF export runs on a stored document.
          ApriDoc(frm, "1", 2)
          Clic(frm.tlbStampaPdf)
          Assert.Empty(app.Errori())
          Dim p As CLE__CLDP = Chiamate(frm, "FRMPDGENP").Single().oParam
          dt = CLN__DB.Query(p.strPar4)
          Assert.Equal(1, dt.Rows.Count)
          Assert.Equal(2, CInt(dt.Rows(0)!et_numdoc))
          ' ctlPar2 is a name/num table of formulas; the BASERIT row must hold 920.
          Assert.Equal(920D, CDec(CType(p.ctlPar2, DataTable).Select("name = 'BASERIT'")(0)!num))
          ' Neither Word nor PDF adds a print job; they only record program calls.
          Assert.Empty(frm.oMenu.LavoriStampa)
          frm.Close()
        End Sub)
  End Sub

  <Fact>
  Public Sub DatiContabiliMandanoClienteDataETotale()
    Run(Sub()
          Dim app As New TestApp
          Dim frm As FRMPABOLL = Fattura(app)
          Clic(frm.tlbDatiContabiliSintetici)
          Assert.Empty(app.Errori())
          ' The parameter object reaches the account summary through ctlPar1.
          Dim d As CLE__DCST = CType(Chiamate(frm, "FRMCGDCST").Single().oParam.ctlPar1, CLE__DCST)
          Assert.Equal(1003, d.lConto)
          ' The date travels as text, in the short-date form of the header's et_datdoc.
          Assert.Equal(CDate(frm.oCleBoll.dttET.Rows(0)!et_datdoc).ToShortDateString, d.strData)
          Assert.Equal(CDec(frm.oCleBoll.dttET.Rows(0)!et_totdoc), d.dImpOdierno)
          ' The document total is above the 1000 fee because it also includes other amounts.
          Assert.True(d.dImpOdierno > 1000D)
          Assert.False(d.bOpendoc)
          frm.Close()
        End Sub)
  End Sub

  <Fact>
  Public Sub F24SoloConIlModuloEUnaRitenuta()
    Run(Sub()
          Dim app As New TestApp
          Dim frm As FRMPABOLL = Fattura(app)
          ' Without the module, the flag is still saved as 'S' and a progressive of 2 is assigned,
          ' but no F24 program is called.
          frm.ckEt_versrt.Checked = True
          Clic(frm.tlbSalva)
          Assert.Empty(app.Errori())
          Assert.Equal("S", Valore("SELECT et_versrt FROM testparc WHERE et_tipork = '1' AND et_numdoc = 2").ToString)
          Assert.Equal(2, frm.oCleBoll.lProgF24)
          Assert.Empty(Chiamate(frm, "CLSF4GEST"))

          ' With the modules set this way, the same save must call CLSF4GEST once.
          frm.oMenu.SetModuliTest(0, 16384)
          NuovaFattura(frm, "1003")
          Assert.True(Riga(frm, "ec_codvpar", "ONOR", "ec_valore", 1000D))
          frm.ckEt_versrt.Checked = True
          Clic(frm.tlbSalva)
          Dim c As CLE__MENU.ChiamataProgramma = Chiamate(frm, "CLSF4GEST").Single()
          Assert.Equal("BSF4GEST", c.strDll)
          ' Semicolon-separated fields: kind, document type, year, series, number 3, customer,
          ' amount, and the saved date as yyyyMMdd. 184.00 is 20% of the 920 base.
          Assert.Equal("RITENUTA;1;2026; ;3;1003;184.00;" & CDate(Valore("SELECT et_datdoc FROM testparc WHERE et_tipork = '1' AND et_numdoc = 3")).ToString("yyyyMMdd"), c.strParam)

          ' A customer without withholding tax: no F24 even with the module.
          NuovaFattura(frm, "1002")
          Assert.True(Riga(frm, "ec_codvpar", "ONOR", "ec_valore", 1000D))
          frm.ckEt_versrt.Checked = True
          Clic(frm.tlbSalva)
          Assert.Empty(app.Errori())
          ' With no withholding tax, no progressive is assigned. The call count stays at the one
          ' from invoice 3.
          Assert.Equal(0, frm.oCleBoll.lProgF24)
          Assert.Single(Chiamate(frm, "CLSF4GEST"))
          frm.Close()
        End Sub)
  End Sub

  <Fact>
  Public Sub StrumentiApronoIProgrammi()
    Run(Sub()
          Dim app As New TestApp
          Dim frm As FRMPABOLL = Fattura(app)
          Clic(frm.tlbNumerazioni)
          Dim c As CLE__MENU.ChiamataProgramma = frm.oMenu.ChiamateProgrammi.Single()
          ' The numbering program opens modally, for company DEMO.
          Assert.Equal({"BS__NUME", "DEMO", "True"}, {c.strDll, c.strDitta, c.bModale.ToString})
          ' Help (the toolbar sends F1) in the customer field: it names the program and the field.
          frm.edEt_conto.Focus()
          Clic(frm.tlbGuida)
          Dim g As CLE__MENU.ChiamataProgramma = frm.oMenu.ChiamateProgrammi.Last()
          Assert.Equal({"Guida", "FRMPABOLL", "edEt_conto"}, {g.strTipo, g.strClasse, g.strParam})
          Assert.Empty(app.Errori())
          frm.Close()
        End Sub)
  End Sub

  <Fact>
  Public Sub ImpostaStampanteTieneLaSceltaEAnnullaNo()
    Run(Sub()
          Dim app As New TestApp
          Dim frm As FRMPABOLL = Fattura(app)
          CLE__MENU.ScegliStampante = Function(w) "Ufficio"
          ' The first choice, "Ufficio", is kept. The second chooser returns an empty string,
          ' which must not replace it.
          Clic(frm.tlbImpostaStampante)
          CLE__MENU.ScegliStampante = Function(w) ""
          Clic(frm.tlbImpostaStampante)
          Clic(frm.tlbStampa)
          Assert.Empty(app.Errori())
          ' The printer chosen is stored on the print job.
          Assert.Equal("Ufficio", frm.oMenu.LavoriStampa.Single().strStampante)
          frm.Close()
        End Sub)
  End Sub
End Class
