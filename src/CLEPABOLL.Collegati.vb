' CLEPABOLL, what the document takes from or gives to other documents and programs: document list
' (FRMPASEDO), instalments (FRMPADTSC), invoice from notula, activities, previous advances, the
' queries of the Word and PDF prints.
Partial Public Class CLEPABOLL

  ''' <summary>A text as an SQL literal, for the queries other programs run themselves.</summary>
  Private Shared Function SqlStr(ByVal strVal As String) As String
    Return "'" & strVal.Replace("'", "''") & "'"
  End Function

#Region "Document list (FRMPASEDO)"
  ''' <summary>Documents of a type, of the year and series when given (year 0 / empty series: all).</summary>
  Public Overridable Function ElencoDocumenti(ByVal strDitta As String, ByVal strTipo As String, ByVal nAnno As Integer, ByVal strSerie As String) As DataTable
    Return CLN__DB.Query("SELECT t.et_anno, t.et_serie, t.et_numdoc, t.et_datdoc, t.et_conto, a.an_descr1, t.et_totdoc FROM testparc t " & _
                         "LEFT JOIN anagra a ON a.codditt = t.codditt AND a.an_conto = t.et_conto " & _
                         "WHERE t.codditt = @p0 AND t.et_tipork = @p1 AND (@p2 = 0 OR t.et_anno = @p2) AND (@p3 = '' OR t.et_serie = @p3) " & _
                         "ORDER BY t.et_anno DESC, t.et_serie, t.et_numdoc DESC", strDitta, strTipo, nAnno, strSerie.Trim.ToUpper)
  End Function
#End Region

#Region "Instalments (FRMPADTSC)"
  ''' <summary>
  ''' Prepares et_tippaga_n, et_datsca_n, et_impsca_n for FRMPADTSC: when the document has none, or
  ''' they do not add up to the amount to pay, they are computed from the payment code's instalments
  ''' (tabrpag; none: one cash instalment) on the amount to pay, from the document date (from the
  ''' chosen first payment date for tb_decpaga 4).
  ''' </summary>
  Public Overridable Function ApriScadenze() As Boolean
    Dim dr As DataRow
    Dim dttRate As DataTable
    Dim dTot As Decimal = 0
    Dim dResto As Decimal = 0
    Dim dtBase As Date
    Dim n As Integer
    If dttET.Rows.Count = 0 Then Return False
    dr = dttET.Rows(0)
    CalcolaTotali()
    If SommaScadenze(dr) = dTotDaPagare Then
      For n = 1 To 5
        If CLN__STD.NTSCInt(dr("et_tippaga_" & n.ToString)) <> 0 Then Return True
      Next
    End If
    dTot = dTotDaPagare
    dttRate = CLN__DB.Query("SELECT tr_giorni, tr_perc, tr_tippaga FROM tabrpag WHERE codditt = @p0 AND tr_codpaga = @p1 AND tr_tippaga > 0 ORDER BY tr_rata LIMIT 5", _
                            strDittaCorrente, CLN__STD.NTSCInt(dr("et_codpaga")))
    If dttRate.Rows.Count = 0 Then dttRate.Rows.Add(0, 100, 3)
    ' Payment codes with a chosen first payment date (tb_decpaga 4) count from it, the others from the document date.
    dtBase = CLN__STD.NTSCDate(dr("et_datdoc"))
    If Not IsDBNull(dr("et_datapag")) AndAlso DecPaga(dr) = 4 Then
      dtBase = CLN__STD.NTSCDate(dr("et_datapag")).AddDays(-CLN__STD.NTSCInt(dttRate.Rows(0)("tr_giorni")))
    End If
    dResto = dTot
    For n = 1 To 5
      If n <= dttRate.Rows.Count Then
        Dim drR As DataRow = dttRate.Rows(n - 1)
        Dim dImp As Decimal = If(n = dttRate.Rows.Count, dResto, CLN__STD.ArrDbl(dTot * CLN__STD.NTSCDec(drR("tr_perc")) / 100, 2))
        dResto -= dImp
        dr("et_tippaga_" & n.ToString) = CLN__STD.NTSCInt(drR("tr_tippaga"))
        dr("et_datsca_" & n.ToString) = dtBase.AddDays(CLN__STD.NTSCInt(drR("tr_giorni")))
        dr("et_impsca_" & n.ToString) = dImp
      Else
        dr("et_tippaga_" & n.ToString) = 0
        dr("et_datsca_" & n.ToString) = DBNull.Value
        dr("et_impsca_" & n.ToString) = 0
      End If
    Next
    Return True
  End Function

  ''' <summary>What the five instalments of the header add up to.</summary>
  Private Function SommaScadenze(ByVal dr As DataRow) As Decimal
    Return Enumerable.Range(1, 5).Sum(Function(i) CLN__STD.NTSCDec(dr("et_impsca_" & i.ToString)))
  End Function
#End Region

#Region "Invoice from notula"
  ''' <summary>
  ''' Turns the open notula (type 3, saved) into a new document strTipo/nAnno/strSerie/lNumdoc of
  ''' the same dataset, linked to the notula (et_flfatt, et_tiporkfat, et_annfat, et_alffat,
  ''' et_numfat, et_datfat); saving stores it. Refused (False, with a message) when the notula is
  ''' already invoiced, the numbering is not active or the number is taken.
  ''' </summary>
  Public Overridable Function FatturaDaNotula(ByVal strTipo As String, ByVal nAnno As Integer, ByVal strSerie As String, ByVal lNumdoc As Integer) As Boolean
    Dim dr As DataRow = dttET.Rows(0)
    Dim strTipoNot As String = CLN__STD.NTSCStr(dr("et_tipork"))
    Dim nAnnoNot As Integer = CLN__STD.NTSCInt(dr("et_anno"))
    Dim strSerieNot As String = CLN__STD.NTSCStr(dr("et_serie"))
    Dim lNumNot As Integer = CLN__STD.NTSCInt(dr("et_numdoc"))
    Dim oDatNot As Object = dr("et_datdoc")
    Dim strErr As String = ""

    strSerie = Serie(strSerie)
    If strTipoNot <> "3" Then
      strErr = oApp.Tr(Me, 639329088795509483, "La fattura può essere generata solo da un avviso di parcella/notula")
    ElseIf strTipo <> "1" AndAlso strTipo <> "6" Then
      strErr = oApp.Tr(Me, 639329088795665726, "Da un avviso di parcella/notula si può generare solo una fattura")
    ElseIf CLN__STD.NTSCInt(CLN__DB.Scalar(Nothing, "SELECT COUNT(*) FROM testparc WHERE codditt = @p0 AND et_tipork IN ('1', '6') AND et_flfatt = 'S' AND et_tiporkfat = @p1 " & _
                                           "AND et_annfat = @p2 AND et_alffat = @p3 AND et_numfat = @p4", strDittaCorrente, strTipoNot, nAnnoNot, strSerieNot, lNumNot)) > 0 Then
      strErr = oApp.Tr(Me, 639329088795821764, "L'avviso di parcella/notula n° |" & lNumNot.ToString & "| è già stato fatturato")
    ElseIf LegNuma(strTipo, strSerie, nAnno) = 0 Then
      strErr = oApp.Tr(Me, 639329088795977485, "Prima di creare un nuovo documento è necessario attivare la numerazione del documento")
    ElseIf DocEsiste(Nothing, strTipo, nAnno, strSerie, lNumdoc) Then
      strErr = oApp.Tr(Me, 639329088796133974, "Il documento n° |" & lNumdoc.ToString & "| esiste già")
    End If
    If strErr <> "" Then
      oApp.MsgBoxErr(strErr)
      Return False
    End If

    ' Header and rows of the notula become the new document, inserted when it is saved.
    bCarica = True
    Try
      dr("et_tipork") = strTipo : dr("et_anno") = nAnno : dr("et_serie") = strSerie : dr("et_numdoc") = lNumdoc
      dr("et_datdoc") = If(Today.Year = nAnno, Today, New Date(nAnno, 12, 31))
      dr("et_annoc") = nAnno
      dr("et_flfatt") = "S" : dr("et_tiporkfat") = strTipoNot : dr("et_annfat") = nAnnoNot
      dr("et_alffat") = strSerieNot : dr("et_numfat") = lNumNot : dr("et_datfat") = oDatNot
      dr("et_ftacc") = If(strTipo = "6", "S", "N")
      dr("et_flcont") = "N" : dr("et_numregef") = 0 : dr("et_datregef") = DBNull.Value : dr("et_nregiva") = 0 : dr("et_numprot") = 0
      dr("et_numrgin") = 0 : dr("et_datregin") = DBNull.Value : dr("et_rtprogr") = 0
      dr("xx_annftnotula") = 0 : dr("xx_alfftnotula") = " " : dr("xx_numftnotula") = 0
      For Each drR As DataRow In dttEC.Rows
        If drR.RowState = DataRowState.Deleted Then Continue For
        drR("ec_mariga") = 0
      Next
    Finally
      bCarica = False
    End Try
    bNew = True
    strTipoNota = strTipoNot
    strTiporkfat = strTipoNot
    dsShared = New DataSet("SHARED")
    Return True
  End Function
#End Region

#Region "Activities (ZOOMMOVATT)"
  ''' <summary>
  ''' Brings the chosen activities into the document: with bLiv2Zoom one new row each (fee item,
  ''' description, job, quantity, price, value of the activity), otherwise they are linked to the
  ''' current row drRiga. The links wait in dsShared "MOVATT" until SalvaAttivita stores them.
  ''' </summary>
  Public Overridable Function ImportaAttivita(ByVal bLiv2 As Boolean, ByVal drRiga As DataRow, ByVal bLiv2Zoom As Boolean, ByVal dttAtt As DataTable) As Boolean
    Dim dttLink As DataTable = TabellaAttivita()
    For Each drA As DataRow In dttAtt.Rows
      Dim drDest As DataRow = drRiga
      If bLiv2 OrElse bLiv2Zoom OrElse drRiga Is Nothing Then
        drDest = NuovaRigaDa(CLN__STD.NTSCStr(drA("ma_codvpar")), CLN__STD.NTSCStr(drA("ma_descr")), CLN__STD.NTSCDec(drA("ma_quant")), _
                             CLN__STD.NTSCDec(drA("ma_prezzo")), CLN__STD.NTSCDec(drA("ma_valore")))
        drDest("ec_commeca") = CLN__STD.NTSCInt(drA("ma_comme"))
      End If
      drDest("ec_mariga") = 1
      dttLink.Rows.Add(CLN__STD.NTSCInt(drA("ma_progr")), CLN__STD.NTSCInt(drDest("ec_riga")))
    Next
    CalcolaTotali()
    Return True
  End Function

  Private Function TabellaAttivita() As DataTable
    If Not dsShared.Tables.Contains("MOVATT") Then
      Dim dtt As DataTable = dsShared.Tables.Add("MOVATT")
      dtt.Columns.Add("ma_progr", GetType(Integer))
      dtt.Columns.Add("ma_riga", GetType(Integer))
    End If
    Return dsShared.Tables("MOVATT")
  End Function

  ''' <summary>
  ''' Called by SalvaDocumento in its transaction, after the rows are written: stores the pending
  ''' links of dsShared "MOVATT" (activity invoiced, document row), and frees the activities whose
  ''' row is no longer in the document.
  ''' </summary>
  Public Overridable Sub SalvaAttivita(ByVal tr As Npgsql.NpgsqlTransaction)
    Dim dr As DataRow = dttET.Rows(0)
    Dim strDitta As String = strDittaCorrente
    Dim lRighe As New List(Of Integer)
    For Each drR As DataRow In dttEC.Rows
      If drR.RowState <> DataRowState.Deleted Then lRighe.Add(CLN__STD.NTSCInt(drR("ec_riga")))
    Next
    LiberaAttivitaTranne(tr, lRighe.ToArray)
    If Not dsShared.Tables.Contains("MOVATT") Then Return
    For Each drA As DataRow In dsShared.Tables("MOVATT").Rows
      If Not lRighe.Contains(CLN__STD.NTSCInt(drA("ma_riga"))) Then Continue For
      CLN__DB.Exec(tr, "UPDATE movatt SET ma_flfatt = 'S', ma_tipork = @p1, ma_anno = @p2, ma_serie = @p3, ma_numdoc = @p4, ma_riga = @p5 WHERE codditt = @p0 AND ma_progr = @p6", _
                   strDitta, dr("et_tipork"), dr("et_anno"), dr("et_serie"), dr("et_numdoc"), drA("ma_riga"), drA("ma_progr"))
    Next
    dsShared.Tables("MOVATT").Clear()
  End Sub

  ''' <summary>Called when the document is deleted (in its transaction): its activities are to invoice again.</summary>
  Public Overridable Sub LiberaAttivita(ByVal tr As Npgsql.NpgsqlTransaction)
    LiberaAttivitaTranne(tr, New Integer() {})
    If dsShared.Tables.Contains("MOVATT") Then dsShared.Tables("MOVATT").Clear()
  End Sub

  ' The document's activities linked to rows other than aRighe are to invoice again.
  Private Sub LiberaAttivitaTranne(ByVal tr As Npgsql.NpgsqlTransaction, ByVal aRighe() As Integer)
    Dim dr As DataRow = dttET.Rows(0)
    CLN__DB.Exec(tr, "UPDATE movatt SET ma_flfatt = 'N', ma_tipork = ' ', ma_anno = 0, ma_serie = ' ', ma_numdoc = 0, ma_riga = 0 " & _
                 "WHERE codditt = @p0 AND ma_tipork = @p1 AND ma_anno = @p2 AND ma_serie = @p3 AND ma_numdoc = @p4 AND NOT (ma_riga = ANY(@p5))", _
                 strDittaCorrente, dr("et_tipork"), dr("et_anno"), dr("et_serie"), dr("et_numdoc"), aRighe)
  End Sub
#End Region

#Region "Previous advances (ZOOMTESTMAG)"
  ''' <summary>
  ''' Condition on testparc for ZOOMTESTMAG (which passes the company as @p0): the customer's
  ''' down-payment invoices (type 6) not taken back by another document nor by a row of this one.
  ''' Built only from the document's own values, written in the text; given lPar (the company first),
  ''' the values are added to it and the text names them as parameters.
  ''' </summary>
  Public Overridable Function GetWhereHltmAcconti(Optional ByVal lPar As List(Of Object) = Nothing) As String
    Dim dr As DataRow = dttET.Rows(0)
    Dim V As Func(Of Object, String) = Function(o)
                                          If lPar Is Nothing Then Return If(TypeOf o Is String, SqlStr(CStr(o)), CStr(o))
                                          lPar.Add(o)
                                          Return "@p" & (lPar.Count - 1).ToString
                                        End Function
    Dim strWhere As String = "codditt = @p0 AND et_tipork = '6' AND et_conto = " & V(CLN__STD.NTSCInt(dr("et_conto"))) & _
      " AND NOT EXISTS (SELECT 1 FROM movpar m WHERE m.codditt = testparc.codditt AND m.mm_actipo = testparc.et_tipork AND m.mm_acanno = testparc.et_anno" & _
      " AND m.mm_acserie = testparc.et_serie AND m.mm_acnum = testparc.et_numdoc AND NOT (m.mm_tipork = " & V(CLN__STD.NTSCStr(dr("et_tipork"))) & _
      " AND m.mm_anno = " & V(CLN__STD.NTSCInt(dr("et_anno"))) & " AND m.mm_serie = " & V(CLN__STD.NTSCStr(dr("et_serie"))) & _
      " AND m.mm_numdoc = " & V(CLN__STD.NTSCInt(dr("et_numdoc"))) & "))"
    For Each drR As DataRow In dttEC.Rows
      If drR.RowState = DataRowState.Deleted OrElse CLN__STD.NTSCInt(drR("ec_acnum")) = 0 Then Continue For
      strWhere &= " AND NOT (et_tipork = " & V(CLN__STD.NTSCStr(drR("ec_actipo"))) & " AND et_anno = " & V(CLN__STD.NTSCInt(drR("ec_acanno"))) & _
                  " AND et_serie = " & V(CLN__STD.NTSCStr(drR("ec_acserie"))) & " AND et_numdoc = " & V(CLN__STD.NTSCInt(drR("ec_acnum"))) & ")"
    Next
    Return strWhere
  End Function

  ''' <summary>One take-back row per chosen advance: fee item strCodvparsa, minus the advance's taxable amount.</summary>
  Public Overridable Function ImportaAcconti(ByVal dttAcc As DataTable) As Boolean
    For Each drA As DataRow In dttAcc.Rows
      Dim dImpon As Decimal = CLN__STD.NTSCDec(CLN__DB.Scalar(Nothing, "SELECT et_totimpon FROM testparc WHERE codditt = @p0 AND et_tipork = @p1 AND et_anno = @p2 AND et_serie = @p3 AND et_numdoc = @p4", _
                                                             strDittaCorrente, drA("et_tipork"), drA("et_anno"), drA("et_serie"), drA("et_numdoc")))
      Dim drN As DataRow = NuovaRigaDa(strCodvparsa, oApp.Tr(Me, 639329088796289815, "Storno acconto fattura n. |" & CLN__STD.NTSCStr(drA("et_numdoc")) & _
                                                     If(CLN__STD.NTSCStr(drA("et_serie")).Trim = "", "", "/" & CLN__STD.NTSCStr(drA("et_serie")).Trim) & _
                                                     "| del |" & CLN__STD.NTSCDate(drA("et_datdoc")).ToShortDateString & "|"), 0, 0, -dImpon)
      drN("ec_actipo") = CLN__STD.NTSCStr(drA("et_tipork"))
      drN("ec_acanno") = CLN__STD.NTSCInt(drA("et_anno"))
      drN("ec_acserie") = CLN__STD.NTSCStr(drA("et_serie"))
      drN("ec_acnum") = CLN__STD.NTSCInt(drA("et_numdoc"))
    Next
    CalcolaTotali()
    Return True
  End Function
#End Region

#Region "Word and PDF prints"
  ''' <summary>Header and rows of the document, for the Word print program (values written in the text).</summary>
  Public Overridable Function GetQueryStampaWord(ByVal strTipo As String, ByVal nAnno As Integer, ByVal strSerie As String, ByVal lNumdoc As Integer) As String
    Return "SELECT testparc.*, movpar.* FROM testparc LEFT JOIN movpar ON movpar.codditt = testparc.codditt AND movpar.mm_tipork = testparc.et_tipork" & _
           " AND movpar.mm_anno = testparc.et_anno AND movpar.mm_serie = testparc.et_serie AND movpar.mm_numdoc = testparc.et_numdoc" & _
           " WHERE testparc.codditt = " & SqlStr(strDittaCorrente) & " AND testparc.et_tipork = " & SqlStr(strTipo) & " AND testparc.et_anno = " & nAnno.ToString & _
           " AND testparc.et_serie = " & SqlStr(Serie(strSerie)) & " AND testparc.et_numdoc = " & lNumdoc.ToString & " ORDER BY movpar.mm_riga"
  End Function

  ''' <summary>The same query for the PDF program, on the open document.</summary>
  Public Overridable Function GetQueryStampaPdf() As String
    Dim dr As DataRow = dttET.Rows(0)
    Return GetQueryStampaWord(CLN__STD.NTSCStr(dr("et_tipork")), CLN__STD.NTSCInt(dr("et_anno")), CLN__STD.NTSCStr(dr("et_serie")), CLN__STD.NTSCInt(dr("et_numdoc")))
  End Function
#End Region
End Class
