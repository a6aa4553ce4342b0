' Header editing with codes through FRMPABOLL as the host opens it: descriptions and refusal of
' codes, the customer zoom, the payment rule for the first-payment date, the bank zoom and the
' entity's events (destination question, notes). The zoom lists are answered through NTSZOOM.Chooser.
Public Class CodiciTest
  Implements IDisposable
  Private Shared ReadOnly scegliDitta As Func(Of DataTable, String, String) = CLE__MENU.ScegliDitta

  Public Sub Dispose() Implements IDisposable.Dispose
    NTSZOOM.Chooser = Nothing
    CLE__MENU.ScegliDitta = scegliDitta
  End Sub

  Private Function Nuova(ByVal app As TestApp) As FRMPABOLL
    Dim frm As FRMPABOLL = Apri(app)
    frm.cbTipoDoc.SelectedValue = "1"
    frm.tlbNuovo.PerformClick()
    Pump()
    Return frm
  End Function

  ''' <summary>Answers the zoom lists: the row of each zoom name that matches its filter; records the zooms asked.</summary>
  Private Sub Scegli(ByVal zoom As List(Of String), ByVal ParamArray scelte() As String)
    NTSZOOM.Chooser = Function(z, dt, p)
                        zoom.Add(z & If(z = "ZOOMDESTDIV", ":" & p.lContoCF, ""))
                        Dim i As Integer = Array.IndexOf(scelte, z)
                        Return If(i < 0, Nothing, dt.Select(scelte(i + 1)))
                      End Function
  End Sub

  Private Function Testa(ByVal frm As FRMPABOLL, ByVal strCol As String) As String
    Return frm.oCleBoll.dttET.Rows(0)(strCol).ToString
  End Function

  <Fact>
  Public Sub CodiceClienteDescrittoERifiutatoLasciaIlValoreDelDocumento()
    Run(Sub()
          Dim app As New TestApp
          Dim frm As FRMPABOLL = Nuova(app)
          Scrivi(frm, frm.edEt_conto, "1002")
          Assert.Equal("Bianchi Mario", frm.lbXx_conto.Text)
          Assert.Equal("Rimessa diretta", Testa(frm, "xx_codpaga"))
          ' A refused code: the field shows again the customer the document holds.
          Scrivi(frm, frm.edEt_conto, "7777")
          Assert.Equal("1002", frm.edEt_conto.Text)
          frm.Close()
        End Sub)
  End Sub

  <Fact>
  Public Sub ZoomClienteRestituisceIlCodiceScelto()
    Dim zoom As New List(Of String)
    Scegli(zoom, "ZOOMANAGRA", "an_conto = 1002")
    Run(Sub()
          Dim app As New TestApp
          Dim frm As FRMPABOLL = Nuova(app)
          frm.edEt_conto.Focus()
          frm.tlbZoom.PerformClick()
          Pump()
          Assert.Equal({"ZOOMANAGRA"}, zoom)
          Assert.Equal("1002", frm.edEt_conto.Text)
          Assert.Equal("1002", Testa(frm, "et_conto"))
          Assert.Equal("Bianchi Mario", Testa(frm, "xx_conto"))
          frm.Close()
        End Sub)
  End Sub

  <Fact>
  Public Sub ZoomDiUnCodiceZeroNonFiltraLaLista()
    Run(Sub()
          Dim app As New TestApp
          Dim frm As FRMPABOLL = Nuova(app)
          Dim nRighe As New List(Of Integer)
          ' The list window itself: its rows are counted when it is idle, then filtered by a word, then it is cancelled.
          Dim leggi As EventHandler = Sub()
                                        Dim f As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Text = "Zoom ZOOMANAGRA")
                                        If f Is Nothing Then Return
                                        nRighe.Add(f.Controls.OfType(Of DataGridView).Single.RowCount)
                                        f.Controls.OfType(Of TextBox).Single.Text = "bianchi"
                                        nRighe.Add(f.Controls.OfType(Of DataGridView).Single.RowCount)
                                        f.Close()
                                      End Sub
          AddHandler Application.Idle, leggi
          frm.edEt_conto.Focus()
          frm.tlbZoom.PerformClick()
          RemoveHandler Application.Idle, leggi
          Assert.Equal("0", frm.edEt_conto.Text)
          Assert.Equal({4, 1}, nRighe)
          frm.Close()
        End Sub)
  End Sub

  <Fact>
  Public Sub CodicePagamentoDecideLaDataPrimoPagamento()
    Run(Sub()
          Dim app As New TestApp
          Dim frm As FRMPABOLL = Nuova(app)
          Scrivi(frm, frm.edEt_conto, "1002")
          Scrivi(frm, frm.edEt_codpaga, "2")
          Assert.True(frm.edEt_datapag.Enabled)
          Assert.Equal("Bonifico 30 gg", Testa(frm, "xx_codpaga"))
          Scrivi(frm, frm.edEt_codpaga, "3")
          Assert.False(frm.edEt_datapag.Enabled)
          ' While locked the first-payment date follows the document date (CambioDtPg).
          Scrivi(frm, frm.edEt_datdoc, "10/03/2026")
          Assert.Equal(frm.edEt_datdoc.Text, frm.edEt_datapag.Text)
          frm.Close()
        End Sub)
  End Sub

  <Fact>
  Public Sub ZoomBancheRiempieIQuattroCampi()
    Dim zoom As New List(Of String)
    Scegli(zoom, "ZOOMCLIBANC", "ab_banc2 = 'Prato'")
    Run(Sub()
          Dim app As New TestApp
          Dim frm As FRMPABOLL = Nuova(app)
          CLN__DB.Exec("INSERT INTO anagbanc VALUES ('DEMO', 1002, 3069, 1600, 'Intesa Sanpaolo', 'Prato')")
          Scrivi(frm, frm.edEt_conto, "1002")
          frm.tlbZoomBanche.PerformClick()
          Pump()
          Assert.Equal({"ZOOMCLIBANC"}, zoom)
          Assert.Equal({"3069", "1600", "Intesa Sanpaolo", "Prato"}, {frm.edEt_abi.Text, frm.edEt_cab.Text, frm.edEt_banc1.Text, frm.edEt_banc2.Text})
          Assert.Equal("Prato", Testa(frm, "et_banc2"))
          frm.Close()
        End Sub)
  End Sub

  <Fact>
  Public Sub DestinazioneChiestaENoteMostrate()
    Dim zoom As New List(Of String)
    Scegli(zoom, "ZOOMDESTDIV", "dd_coddest = 1")
    Run(Sub()
          Dim app As New TestApp
          Dim note As New List(Of String)
          app.OnModal = Function(f)
                          note.Add(f.Text & ": " & CType(f, FRM__MSG1).edMess.Text)
                          Return DialogResult.OK
                        End Function
          Dim frm As FRMPABOLL = Nuova(app)
          ' Verdi has a destination but none by default: the window asks and opens the list.
          Scrivi(frm, frm.edEt_conto, "1003")
          Assert.Contains(app.Messaggi, Function(m) m.StartsWith("ASK:") AndAlso m.Contains("destinazione"))
          Assert.Equal({"ZOOMDESTDIV:1003"}, zoom)
          Assert.Equal("1", Testa(frm, "et_coddest"))
          ' The code shows: nothing covers it, neither the field's zoom button nor the label beside it (the field is on a later tab).
          Dim pt As New Drawing.Point(frm.edEt_coddest.GetPositionFromCharIndex(0).X + 2, frm.edEt_coddest.Height \ 2)
          Assert.Equal("1", frm.edEt_coddest.Text)
          Assert.Null(frm.edEt_coddest.GetChildAtPoint(pt))
          Assert.Same(frm.edEt_coddest, frm.edEt_coddest.Parent.GetChildAtPoint(pt + New Drawing.Size(frm.edEt_coddest.Location)))
          Assert.Equal("Verdi - Magazzino", Testa(frm, "xx_coddest"))
          Assert.Empty(note)
          ' Rossi has notes, and so has its destination.
          Scrivi(frm, frm.edEt_conto, "1001")
          Scrivi(frm, frm.edEt_coddest, "0")
          Scrivi(frm, frm.edEt_coddest, "1")
          Assert.Equal({"NOTE RELATIVE AL CONTO 1001: Cliente con pagamenti regolari", _
                        "NOTE RELATIVE ALLA DESTINAZIONE DIVERSA DEL CONTO 1001: Consegnare al reparto amministrazione"}, note)
          Assert.Single(zoom)
          frm.Close()
        End Sub)
  End Sub
  ''' <summary>The zoom key (F5 bar item) on each coded header field: its own list, the filter it passes, the code taken.</summary>
  Private Sub ApriZoom(ByVal frm As FRMPABOLL, ByVal ed As NTSTextBox)
    ed.Focus()
    frm.tlbZoom.PerformClick()
    frm.ValidaLastControl()
    Pump()
  End Sub

  <Fact>
  Public Sub ZoomDegliAltriCampiCodificati()
    Dim zoom As New List(Of String)
    Scegli(zoom, "ZOOMSUBCOMM", "sc_subcomm = 2", "ZOOMTABCAUS", "tb_codcaur = 2", "ZOOMABICAB", "tb_codcab = 2800", "215", "tb_codpaga = 3")
    CLE__MENU.ScegliDitta = Function(dt, strDitta) "ALTRA"
    Run(Sub()
          Dim app As New TestApp
          Dim frm As FRMPABOLL = Nuova(app)
          CLN__DB.Exec("INSERT INTO settings VALUES ('ALTRA', 'BSPABOLL', 'OPZIONI', '.', 'X', ' ', 'N')")
          Scrivi(frm, frm.edEt_conto, "1002")
          ' The sub-job needs the job first.
          ApriZoom(frm, frm.edEt_subcommeca)
          Assert.Contains("INFO:Indicare prima il codice commessa", app.Messaggi)
          Scrivi(frm, frm.edEt_commeca, "1")
          ApriZoom(frm, frm.edEt_subcommeca)
          ApriZoom(frm, frm.edEt_codcaus)
          Scrivi(frm, frm.edEt_abi, "5034")
          ApriZoom(frm, frm.edEt_cab)
          ApriZoom(frm, frm.edEt_codpaga)
          ApriZoom(frm, frm.edEt_dittcli)
          Assert.Equal({"ZOOMSUBCOMM", "ZOOMTABCAUS", "ZOOMABICAB", "215"}, zoom)
          Assert.Equal({"2", "2", "2800", "3", "ALTRA"}, {"et_subcommeca", "et_codcaus", "et_cab", "et_codpaga", "et_dittcli"}.Select(Function(c) Testa(frm, c)))
          Assert.Equal({"Tenuta contabilita", "Ri.Ba. 60 gg", "ALTRA"}, {frm.lbXx_codcaus.Text, frm.lbXx_codpaga.Text, frm.lbXx_dittcli.Text})
          Assert.Empty(app.Errori())
          frm.Close()
        End Sub)
  End Sub

  <Fact>
  Public Sub ClientePrivatoApreLAnagraficaPrivata()
    Run(Sub()
          Dim app As New TestApp
          Dim frm As FRMPABOLL = Apri(app)
          frm.cbTipoDoc.SelectedValue = "5"
          frm.tlbNuovo.PerformClick()
          Scrivi(frm, frm.edEt_conto, "1002")
          ' The private customer's form: the user types the name and confirms (bPar1).
          app.OnModal = Function(f)
                          f.Controls("strPar1").Text = "Rossi Anna"
                          CType(f.Controls("bPar1"), CheckBox).Checked = True
                          Return DialogResult.OK
                        End Function
          Scrivi(frm, frm.edEt_conto, "999")
          Dim c = frm.oMenu.ChiamateProgrammi.Single(Function(x) x.strClasse = "FRMMGANPR")
          Assert.Equal({"RunChild", "BNMGDOCU", "DEMO"}, {c.strTipo, c.strNomProg, c.oParam.Ditta})
          Assert.Equal("Rossi Anna", frm.oCleBoll.dttET.Rows(0)!et_andescr1.ToString)
          Assert.StartsWith("Rossi Anna", frm.oCleBoll.dttET.Rows(0)!xx_conto.ToString)
          frm.Close()
        End Sub)
  End Sub
End Class
