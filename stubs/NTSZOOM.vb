' Stand-in for the ERP framework's zoom NTSZOOM (stubs/): the list windows that let the user choose
' a code of a table (given by its number, see CLE__MENU.TabelleNum) or of a named zoom. The chosen
' code goes back in strIn (a cancelled list leaves it); the multi-select zooms hand back the chosen
' rows as a DataTable in oPar.oParam (Nothing when cancelled).
Public Class NTSZOOM
  Public Shared strIn As String = ""
  ''' <summary>Text that prefills the filter of the next list (SetFastZoom); used once.</summary>
  Public Shared strFastZoom As String = ""
  ''' <summary>
  ''' Tests only: when set it answers the list instead of the window. It receives the zoom name,
  ''' the listed rows and the zoom parameters, and returns the chosen rows (Nothing = cancel).
  ''' </summary>
  Public Shared Chooser As Func(Of String, DataTable, CLE__PATB, DataRow())

  Public Shared Sub ZoomStrIn(ByVal strZoom As String, ByVal strDitta As String, ByVal oPar As CLE__PATB)
    If oPar Is Nothing Then oPar = New CLE__PATB
    Dim strFast As String = strFastZoom
    strFastZoom = ""
    Dim strCod As String = ""
    Dim bMulti As Boolean = False
    Dim carica As Func(Of String, DataTable)
    Dim nTab As Integer
    Select Case strZoom.ToUpper
      Case "ZOOMANAGRA"
        carica = Function(f) Lista(f, "SELECT an_conto, an_descr1, an_tipo, an_citta FROM anagra WHERE codditt = @p0 AND (@p1 = '' OR an_tipo = @p1) ORDER BY an_conto", _
                           strDitta, oPar.strTipo.Trim)
        strCod = "an_conto"
      Case "ZOOMDESTDIV"
        carica = Function(f) Lista(f, "SELECT dd_coddest, dd_nomdest, dd_locdest FROM destdiv WHERE codditt = @p0 AND dd_conto = @p1 ORDER BY dd_coddest", strDitta, oPar.lContoCF)
        strCod = "dd_coddest"
      Case "ZOOMABICAB"
        carica = Function(f) Lista(f, "SELECT tb_codcab, tb_descab, tb_codabi FROM tabcab WHERE codditt = @p0 AND (@p1 = 0 OR tb_codabi = @p1) ORDER BY tb_codabi, tb_codcab", _
                           strDitta, CLN__STD.NTSCInt(oPar.strDescr))
        strCod = "tb_codcab"
      Case "ZOOMSUBCOMM"
        carica = Function(f) Lista(f, "SELECT sc_subcomm, sc_descr FROM subcomm WHERE codditt = @p0 AND sc_comme = @p1 ORDER BY sc_subcomm", strDitta, oPar.lCommessa)
        strCod = "sc_subcomm"
      Case "ZOOMTABCAUS"
        carica = Function(f) Lista(f, "SELECT tb_codcaur, tb_descaur FROM tabcaur WHERE codditt = @p0 ORDER BY tb_codcaur", strDitta)
        strCod = "tb_codcaur"
      Case "ZOOMCLIBANC"
        carica = Function(f) Lista(f, "SELECT ab_abi, ab_cab, ab_banc1, ab_banc2 FROM anagbanc WHERE codditt = @p0 AND ab_conto = @p1 ORDER BY ab_abi, ab_cab", _
                           strDitta, CLN__STD.NTSCInt(strIn))
      Case "ZOOMMOVATT"
        carica = Function(f) ListaAttivita(f, strDitta, oPar)
        bMulti = oPar.bFlag1
      Case "ZOOMTESTMAG"
        ' The condition comes from the entity (GetWhereHltmAcconti), built only from its own values.
        carica = Function(f) Lista(f, "SELECT et_tipork, et_anno, et_serie, et_numdoc, et_datdoc, et_conto, et_totdoc FROM testparc WHERE " & _
                           If(oPar.strDescr.Trim = "", "codditt = @p0", oPar.strDescr) & " ORDER BY et_anno, et_serie, et_numdoc", strDitta)
        bMulti = True
      Case Else
        If Not Integer.TryParse(strZoom, nTab) OrElse Not CLE__MENU.TabelleNum.ContainsKey(nTab) Then Throw New ArgumentException("Zoom sconosciuto: " & strZoom)
        Dim a As String() = CLE__MENU.TabelleNum(nTab)
        Dim lFiltro As Integer = If(nTab = 8, oPar.lContoCF, If(nTab = 11, oPar.lCommessa, If(nTab = 49, CLN__STD.NTSCInt(oPar.strDescr), 0)))
        Dim strSql As String = "SELECT " & a(1) & ", " & a(2) & " FROM " & a(0) & " WHERE codditt = @p0"
        If a(3) <> "" AndAlso lFiltro <> 0 Then strSql &= " AND " & a(3) & " = @p1"
        If nTab = 3 Then strSql &= " AND an_tipo = 'C'"
        carica = Function(f) Lista(f, strSql & " ORDER BY " & a(1), strDitta, lFiltro)
        strCod = a(1)
    End Select

    Dim dt As DataTable = Nothing
    Dim drScelte As DataRow()
    If Chooser IsNot Nothing Then
      dt = carica("")
      drScelte = Chooser(strZoom.ToUpper, dt, oPar)
    Else
      drScelte = MostraLista(strZoom, carica, oPar, strFast, bMulti, dt)
    End If

    Select Case strZoom.ToUpper
      Case "ZOOMMOVATT", "ZOOMTESTMAG"
        If drScelte Is Nothing Then
          oPar.oParam = Nothing
        Else
          Dim dtOut As DataTable = dt.Clone
          For Each dr As DataRow In drScelte
            dtOut.ImportRow(dr)
          Next
          oPar.oParam = dtOut
        End If
      Case "ZOOMCLIBANC"
        If drScelte Is Nothing OrElse drScelte.Length = 0 Then Return
        oPar.nAbi = CLN__STD.NTSCInt(drScelte(0)("ab_abi"))
        oPar.nCab = CLN__STD.NTSCInt(drScelte(0)("ab_cab"))
        oPar.strBanc1 = CLN__STD.NTSCStr(drScelte(0)("ab_banc1"))
        oPar.strBanc2 = CLN__STD.NTSCStr(drScelte(0)("ab_banc2"))
      Case Else
        If drScelte Is Nothing OrElse drScelte.Length = 0 Then Return
        strIn = CLN__STD.NTSCStr(drScelte(0)(strCod)).Trim
    End Select
  End Sub

  ''' <summary>
  ''' Activities of ZOOMMOVATT: with bFlag1 the customer's activities still to invoice (none linked
  ''' or pending in the document), without it those linked to the document row nFase.
  ''' </summary>
  Private Shared Function ListaAttivita(ByVal strFiltro As String, ByVal strDitta As String, ByVal oPar As CLE__PATB) As DataTable
    Const strCampi As String = "SELECT ma_progr, ma_data, ma_conto, ma_comme, ma_descr, ma_codvpar, ma_quant, ma_prezzo, ma_valore, ma_flfatt FROM movatt WHERE codditt = @p0 "
    If Not oPar.bFlag1 Then
      Return Lista(strFiltro, strCampi & "AND ma_tipork = @p1 AND ma_anno = @p2 AND ma_serie = @p3 AND ma_numdoc = @p4 AND ma_riga = @p5 ORDER BY ma_data, ma_progr", _
                           strDitta, oPar.strTipo, oPar.nAnno, oPar.strCin, oPar.lNumreg, oPar.nFase)
    End If
    Dim dt As DataTable = Lista(strFiltro, strCampi & "AND ma_conto = @p1 AND ma_flfatt <> 'S' AND ma_numdoc = 0 AND ma_data <= @p2 ORDER BY ma_data, ma_progr", _
                                        strDitta, oPar.lContoCF, If(IsDate(oPar.strDatreg), CLN__STD.NTSCDate(oPar.strDatreg), New Date(2999, 12, 31)))
    Dim ds As DataSet = TryCast(oPar.oParam, DataSet)
    If ds IsNot Nothing AndAlso ds.Tables.Contains("MOVATT") Then
      For Each drP As DataRow In ds.Tables("MOVATT").Rows
        For Each dr As DataRow In dt.Select("ma_progr = " & CLN__STD.NTSCInt(drP("ma_progr")).ToString)
          dt.Rows.Remove(dr)
        Next
      Next
    End If
    Return dt
  End Function

  ''' <summary>
  ''' The list window: a filter (prefilled by the fast zoom; a zero code filters nothing), the grid, OK and Cancel.
  ''' dtLista gets the list the choice was made in.
  ''' </summary>
  Private Shared Function MostraLista(ByVal strZoom As String, ByVal carica As Func(Of String, DataTable), ByVal oPar As CLE__PATB, ByVal strFast As String, _
                                      ByVal bMulti As Boolean, ByRef dtLista As DataTable) As DataRow()
    Dim dt As DataTable = Nothing
    Using frm As New Form, edFiltro As New TextBox, gr As New DataGridView, ok As New Button, ko As New Button, ckLiv2 As New CheckBox
      frm.Text = "Zoom " & strZoom : frm.ClientSize = New Size(640, 420) : frm.StartPosition = FormStartPosition.CenterScreen
      edFiltro.SetBounds(8, 8, 400, 22) : edFiltro.Text = If(strFast.Trim = "0", "", strFast.Trim)
      gr.SetBounds(8, 36, 624, 340) : gr.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
      gr.ReadOnly = True : gr.AllowUserToAddRows = False : gr.AllowUserToDeleteRows = False
      gr.SelectionMode = DataGridViewSelectionMode.FullRowSelect : gr.MultiSelect = bMulti
      ok.Text = "OK" : ok.DialogResult = DialogResult.OK : ok.SetBounds(476, 386, 75, 25) : ok.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
      ko.Text = "Annulla" : ko.DialogResult = DialogResult.Cancel : ko.SetBounds(557, 386, 75, 25) : ko.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
      ckLiv2.Text = "Una riga per attività" : ckLiv2.SetBounds(8, 388, 300, 22) : ckLiv2.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
      ckLiv2.Checked = oPar.bLiv2 : ckLiv2.Visible = bMulti AndAlso strZoom.ToUpper = "ZOOMMOVATT" : ckLiv2.Enabled = oPar.nFase <> 0
      frm.Controls.AddRange(New Control() {edFiltro, gr, ok, ko, ckLiv2})
      frm.AcceptButton = ok : frm.CancelButton = ko
      Dim filtra As Action = Sub()
                               dt = carica(edFiltro.Text)
                               gr.DataSource = dt
                             End Sub
      AddHandler edFiltro.TextChanged, Sub() filtra()
      AddHandler gr.CellDoubleClick, Sub(s, e) If e.RowIndex >= 0 Then frm.DialogResult = DialogResult.OK
      filtra()
      If frm.ShowDialog() <> DialogResult.OK Then Return Nothing
      oPar.bLiv2 = ckLiv2.Checked
      Dim l As New List(Of DataRow)
      For Each r As DataGridViewRow In gr.SelectedRows
        l.Add(CType(r.DataBoundItem, DataRowView).Row)
      Next
      If l.Count = 0 AndAlso gr.CurrentRow IsNot Nothing Then l.Add(CType(gr.CurrentRow.DataBoundItem, DataRowView).Row)
      If l.Count = 0 AndAlso Not bMulti Then Return Nothing
      l.Sort(Function(a, b) dt.Rows.IndexOf(a).CompareTo(dt.Rows.IndexOf(b)))
      dtLista = dt
      Return l.ToArray
    End Using
  End Function

  ''' <summary>Rows of the zoom's query where every word of the filter appears (the words go as a parameter).</summary>
  Private Shared Function Lista(ByVal strFiltro As String, ByVal strSql As String, ByVal ParamArray args() As Object) As DataTable
    Dim aParole As String() = strFiltro.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries). _
      Select(Function(w) "%" & w.Replace("\", "\\").Replace("%", "\%").Replace("_", "\_") & "%").ToArray
    Dim i As Integer = strSql.LastIndexOf(" ORDER BY ")
    Return CLN__DB.Query("SELECT * FROM (" & strSql.Substring(0, i) & ") z WHERE CAST(z AS text) ILIKE ALL (@p" & args.Length.ToString & ")" & strSql.Substring(i), _
                         args.Concat({aParole}).ToArray)
  End Function
End Class
