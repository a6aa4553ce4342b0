' Activities (ZOOMMOVATT) and previous advances (ZOOMTESTMAG) brought into a document through
' FRMPABOLL as the host opens it; the zoom lists are answered through NTSZOOM.Chooser.
Public Class AttivitaTest
  Implements IDisposable
  ''' <summary>The lists each zoom showed, in order; Scegli answers them (Nothing = cancel).</summary>
  Private ReadOnly Liste As New List(Of KeyValuePair(Of String, DataTable))
  ''' <summary>
  ''' The default answer cancels every list, so a test only gets rows from the zooms it replaces
  ''' this with; the zoom name arrives upper-cased from NTSZOOM.
  ''' </summary>
  Private Scegli As Func(Of String, DataTable, DataRow()) = Function(z, dt) Nothing

  ''' <summary>
  ''' NTSZOOM.Chooser is shared, so it is reset here; otherwise the next test would get this
  ''' instance's answers instead of the list window.
  ''' </summary>
  Public Sub Dispose() Implements IDisposable.Dispose
    NTSZOOM.Chooser = Nothing
  End Sub

  ''' <summary>
  ''' The chooser is installed before the form opens, so every zoom raised while opening and
  ''' starting the invoice is recorded. Each list is stored as a copy, so later changes to the table
  ''' do not alter what was recorded. Every modal window is answered OK.
  ''' </summary>
  Private Function Fattura(ByVal app As TestApp, ByVal strConto As String) As FRMPABOLL
    NTSZOOM.Chooser = Function(z, dt, p)
                        Liste.Add(New KeyValuePair(Of String, DataTable)(z, dt.Copy))
                        Return Scegli(z, dt)
                      End Function
    app.OnModal = Function(f) DialogResult.OK
    Dim frm As FRMPABOLL = Apri(app)
    NuovaFattura(frm, strConto)
    Return frm
  End Function

  ''' <summary>
  ''' Returns the most recent list of that zoom, so after repeated commands it checks the latest
  ''' one; Last throws if that zoom never showed.
  ''' </summary>
  Private Function Lista(ByVal strZoom As String) As DataTable
    Return Liste.Last(Function(kv) kv.Key = strZoom).Value
  End Function

  ''' <summary>
  ''' Column values in row order, joined by commas: the ma_progr of rows 1, 2 and 3 gives "1,2,3".
  ''' </summary>
  Private Shared Function Chiavi(ByVal dt As DataTable, ByVal strCol As String) As String
    Return String.Join(",", dt.Rows.Cast(Of DataRow).Select(Function(r) r(strCol).ToString))
  End Function

  ''' <summary>
  ''' Flag, type, number, '/' and row of the activity: after the save "S12/1" reads as invoiced on
  ''' document 2 of type 1, row 1, and "N0/0" as not invoiced and on no document.
  ''' </summary>
  Private Shared Function Attivita(ByVal lProgr As Integer) As String
    Return CStr(Valore("SELECT ma_flfatt || ma_tipork || ma_numdoc || '/' || ma_riga FROM movatt WHERE codditt = 'DEMO' AND ma_progr = @p0", lProgr))
  End Function

  <Fact>
  Public Sub ComandoDiUnMenuDisabilitatoNonParte()
    Run(Sub()
          Dim app As New TestApp
          Dim frm As FRMPABOLL = Fattura(app, "1001")
          frm.tlbSalva.PerformClick()
          ' No document shown: the Record menu is disabled, so its activities command (Ctrl+A) does nothing.
          Assert.False(frm.tlbMnuRecord.Enabled)
          frm.tlbAttivitaDaFatt.PerformClick()
          Assert.DoesNotContain(Liste, Function(kv) kv.Key = "ZOOMMOVATT")
          frm.Close()
        End Sub)
  End Sub

  <Fact>
  Public Sub DueAttivitaImportateInRigheEFatturateAlSalvataggio()
    Run(Sub()
          Dim app As New TestApp
          ' Only activities 1 and 2 are taken; the advances list raised on reaching the rows is
          ' cancelled.
          Scegli = Function(z, dt) If(z = "ZOOMMOVATT", dt.Select("ma_progr IN (1, 2)"), Nothing)
          Dim frm As FRMPABOLL = Fattura(app, "1001")
          frm.tsBoll.SelectedTabPageIndex = 1
          Pump()
          frm.tlbAttivitaDaFatt.PerformClick()
          ' Customer 1001 has three activities to invoice, and all are offered.
          Assert.Equal("1,2,3", Chiavi(Lista("ZOOMMOVATT"), "ma_progr"))
          Dim righe = frm.oCleBoll.dttEC.Rows.Cast(Of DataRow).ToList
          Assert.Equal("CONS,PRAT", String.Join(",", righe.Select(Function(r) r!ec_codvpar.ToString.Trim)))
          Assert.Equal({240D, 100D}, righe.Select(Function(r) CDec(r!ec_valore)))
          Assert.All(righe, Sub(r) Assert.Equal(1, CInt(r!ec_mariga)))
          ' Pending until the save, and not offered twice meanwhile.
          Assert.Equal("N0/0", Attivita(1))
          frm.tlbAttivitaDaFatt.PerformClick()
          ' Activities 1 and 2 are now pending in the document's rows, so ListaAttivita drops them
          ' by ma_progr and only 3 is left.
          Assert.Equal("3", Chiavi(Lista("ZOOMMOVATT"), "ma_progr"))
          frm.tlbSalva.PerformClick()
          Assert.Empty(app.Errori())
          Assert.Equal("S12/1", Attivita(1))
          Assert.Equal("S12/2", Attivita(2))
          Assert.Equal("N0/0", Attivita(3))
          ' Across the whole test the advances list opened once, even though the rows tab was
          ' reached.
          Assert.Single(Liste, Function(kv) kv.Key = "ZOOMTESTMAG")
          frm.Close()
        End Sub)
  End Sub

  <Fact>
  Public Sub AttivitaCollegateAllaRigaCorrenteELiberate()
    Run(Sub()
          Dim app As New TestApp
          Dim nScelta As Integer = 3
          ' nScelta is captured by the closure, so changing it between the two commands picks
          ' activity 3 first and then 1.
          Scegli = Function(z, dt) If(z = "ZOOMMOVATT", dt.Select("ma_progr = " & nScelta), Nothing)
          Dim frm As FRMPABOLL = Fattura(app, "1001")
          ' On the focused row the activity is linked to it; on the new-item row it gets a row of its own.
          Assert.True(Riga(frm, "ec_codvpar", "ONOR", "ec_valore", 1000D))
          frm.tlbAttivitaDaFatt.PerformClick()
          nScelta = 1
          frm.tlbAttivitaDaFatt.PerformClick()
          Assert.Equal("ONOR1,CONS1", String.Join(",", frm.oCleBoll.dttEC.Rows.Cast(Of DataRow).Select(Function(r) r!ec_codvpar.ToString.Trim & r!ec_mariga.ToString)))
          frm.tlbSalva.PerformClick()
          Assert.Equal("S12/1", Attivita(3))
          Assert.Equal("S12/2", Attivita(1))
          ' Reopened: the activities linked to the focused row; its row deleted frees one, the document the other.
          ApriDoc(frm, "1", 2)
          frm.tsBoll.SelectedTabPageIndex = 1
          frm.grRighe.Focus()
          ' Row 0 is focused so that the linked-activities command lists only the activities of
          ' that row.
          frm.grvRighe.FocusedRowHandle = 0
          frm.tlbAttivitaCollegate.PerformClick()
          Assert.Equal("3", Chiavi(Lista("ZOOMMOVATT"), "ma_progr"))
          frm.grvRighe.FocusedRowHandle = 1
          ' Deleting the second row frees activity 1 at the save, while activity 3 stays invoiced.
          frm.tlbRecordCancella.PerformClick()
          frm.tlbSalva.PerformClick()
          Assert.Equal("N0/0", Attivita(1))
          Assert.Equal("S12/1", Attivita(3))
          ApriDoc(frm, "1", 2)
          ' Deleting the whole document frees its remaining activity, 3.
          frm.tlbCancella.PerformClick()
          Assert.Empty(app.Errori())
          Assert.Equal("N0/0", Attivita(3))
          frm.Close()
        End Sub)
  End Sub

  <Fact>
  Public Sub ClienteGenericoPrivatoRifiutato()
    Run(Sub()
          Dim app As New TestApp
          ' Customer 999 is refused before any list is loaded, so no zoom is recorded and no row
          ' is added.
          Dim frm As FRMPABOLL = Fattura(app, "999")
          frm.tsBoll.SelectedTabPageIndex = 1
          Pump()
          frm.tlbAttivitaDaFatt.PerformClick()
          Assert.Equal({"ERR:Impossibile acquisire attività per un cliente generico privato."}, app.Errori())
          Assert.DoesNotContain(Liste, Function(kv) kv.Key = "ZOOMMOVATT")
          Assert.Equal(0, frm.oCleBoll.dttEC.Rows.Count)
          frm.Close()
        End Sub)
  End Sub

  <Fact>
  Public Sub AccontoStornatoAbbassaIlDaPagareENonERiproposto()
    Run(Sub()
          Dim app As New TestApp
          ' Select with no filter returns every row, so every advance offered is taken.
          Scegli = Function(z, dt) If(z = "ZOOMTESTMAG", dt.Select(), Nothing)
          Dim frm As FRMPABOLL = Fattura(app, "1001")
          ' Going to the rows raises AddAcconti: the customer's advance invoice 6/1 is offered once.
          Assert.True(Riga(frm, "ec_codvpar", "ONOR", "ec_valore", 1000D))
          ' Single fails if the advances list opened more than once or offered more than one
          ' invoice.
          Dim drL As DataRow = Liste.Single(Function(kv) kv.Key = "ZOOMTESTMAG").Value.Rows.Cast(Of DataRow).Single
          Assert.Equal("6/1", drL!et_tipork.ToString & "/" & drL!et_numdoc.ToString)
          Dim drAcc As DataRow = frm.oCleBoll.dttEC.Select("ec_acnum <> 0").Single
          Assert.Equal("ACC", drAcc!ec_codvpar.ToString.Trim)
          Assert.Equal(-500D, CDec(drAcc!ec_valore))
          Assert.Equal("6", drAcc!ec_actipo.ToString)
          frm.tsBoll.SelectedTabPageIndex = 0
          Pump()
          Assert.Equal(500D, CDec(frm.edEt_totaccscal.NTSTextDB))
          ' 1000 + 15% general expenses + 4% fund, - 500 advance, + 22% VAT, - 20% withholding on 1150.
          Assert.Equal(619.12D, CDec(frm.edEt_totDaPagare.NTSTextDB))
          frm.tsBoll.SelectedTabPageIndex = 1
          Pump()
          frm.tlbPrecAcconti.PerformClick()
          ' The advance already in the document is not offered again.
          Assert.Equal(0, Lista("ZOOMTESTMAG").Rows.Count)
          frm.tlbSalva.PerformClick()
          Assert.Empty(app.Errori())
          ' A new invoice of the same customer: taken back already, not offered again.
          frm.tlbNuovo.PerformClick()
          Scrivi(frm, frm.edEt_conto, "1001")
          ' The count is taken before the rows tab is reached, so equal counts afterwards show
          ' that no zoom opened for the new invoice.
          Dim n As Integer = Liste.Count
          frm.tsBoll.SelectedTabPageIndex = 1
          Pump()
          Assert.Equal(n, Liste.Count)
          frm.tlbPrecAcconti.PerformClick()
          Assert.Equal(0, Lista("ZOOMTESTMAG").Rows.Count)
          ' Ripristina drops the unsaved new invoice before the form closes.
          frm.tlbRipristina.PerformClick()
          frm.Close()
        End Sub)
  End Sub

  <Fact>
  Public Sub VoceStornoAccontiMancanteOInesistenteRifiutata()
    Run(Sub()
          Dim app As New TestApp
          Dim frm As FRMPABOLL = Fattura(app, "1002")
          frm.tsBoll.SelectedTabPageIndex = 1
          Pump()
          ' A blank reversal code gives the first error, and a code that names no item gives the
          ' second; the reload after each change lets the form read the changed table.
          CLN__DB.Exec("UPDATE tabpepa SET tb_codvparsa = ' '")
          frm.tlbRicaricaGreg.PerformClick()
          frm.tlbPrecAcconti.PerformClick()
          CLN__DB.Exec("UPDATE tabpepa SET tb_codvparsa = 'NOVOCE'")
          frm.tlbRicaricaGreg.PerformClick()
          frm.tlbPrecAcconti.PerformClick()
          Dim err As List(Of String) = app.Errori()
          Assert.Equal(2, err.Count)
          Assert.StartsWith("ERR:Non è stato indicato il codice voce parcellazione 'storno acconti'", err(0))
          Assert.EndsWith("Apertura acconti non possibile.", err(0))
          Assert.Contains("corrente non è valido.", err(1))
          ' Neither command got as far as opening a list.
          Assert.Empty(Liste)
          frm.Close()
        End Sub)
  End Sub
End Class
