' Business entity of FRMPABOLL ("BEPABOLL"): fee invoices and notulas, header testparc (TESTA, et_)
' and rows movpar (CORPO, mm_ in the database, ec_ in the DataTable), numbering, totals.
Partial Public Class CLEPABOLL
  Inherits CLE__BASE

  ''' <summary>
  ''' The header table TESTA. After ApriDoc it is the same table object the caller's DataSet holds
  ''' (see Travasa), and the methods treat Rows(0) as the document header. NuovoDocumento leaves
  ''' exactly one row in it; the delete branch of SalvaDocumento and RipristinaDocumento empty it.
  ''' </summary>
  Public dttET As New DataTable
  ''' <summary>
  ''' The rows table CORPO: movpar columns renamed from mm_ to ec_, plus xxo_ descriptions.
  ''' RecordSalva and NuovaRigaDa commit each row with AcceptChanges, so committed rows are
  ''' Unchanged. Every loop over it skips rows in the Deleted state.
  ''' </summary>
  Public dttEC As New DataTable
  ''' <summary>
  ''' The customer's anagra row. CaricaConto adds a blank row when the account is not found, so
  ''' Rows(0) exists after any call to it.
  ''' </summary>
  Public dttEt_conto As New DataTable
  ''' <summary>
  ''' Scratch data shared with the window. Its "MOVATT" table holds the activity links still to
  ''' store. AzzeraStato, a completed save and FatturaDaNotula each replace it with a new empty
  ''' DataSet, which drops any pending links.
  ''' </summary>
  Public dsShared As New DataSet("SHARED")
  Public strDittaCorrente As String = ""
  Public bNew As Boolean
  Public bInUnload As Boolean
  Public bHasChangesET As Boolean
  Public bDocNonModificabile As Boolean
  Public bInIncollaRiga As Boolean
  Public bProteggiDocContab As Boolean
  Public bModifCastScad As Boolean
  Public bModPM As Boolean
  Public bModLEX As Boolean
  Public bApriAnagraficaPrivata As Boolean
  Public bAccontiVerificati As Boolean
  Public nOrdrig As Integer
  ''' <summary>
  ''' Step between row numbers. LeggiRegistro keeps it at 1 or more, so ProssimaRiga always moves
  ''' the counter forward.
  ''' </summary>
  Public nIncremContatoreRiga As Integer = 1
  Public lContoCF As Integer
  Public lConclpriv As Integer
  ''' <summary>
  ''' Highest row number read or handed out in the open document. ProssimaRiga adds the step to it,
  ''' and RecordRipristina steps it back when the last numbered row is cancelled.
  ''' </summary>
  Public lCrighe As Integer
  ''' <summary>
  ''' Set only by a save that sends withholding to F24 (the document number); it is reset to 0
  ''' otherwise and on delete.
  ''' </summary>
  Public lProgF24 As Integer
  ''' <summary>
  ''' The type of the document this one was made from when et_flfatt is "S" (" " otherwise).
  ''' CorpoTestPreCancella uses "3" here to lock the rows of an invoice made from a notula.
  ''' </summary>
  Public strTipoNota As String = " "
  Public strTiporkfat As String = " "
  Public strCodvparsa As String = " "
  Public strVisNoteContoApertura As String = "N"
  Public strLastTiporkRegistroDoc As String = "."
  Public strParamCallF24 As String = ""
  Public dBaseRit As Decimal
  Public dBaseCascom As Decimal
  ''' <summary>
  ''' The amount to pay, as last computed by CalcolaTotali. ApriScadenze splits it into instalments,
  ''' and SalvaDocumento compares the instalments' sum with it.
  ''' </summary>
  Public dTotDaPagare As Decimal
  Public dPercEnasarcoSTD As Decimal
  ''' <summary>
  ''' Enasarco percentage of the open document. ApriDoc derives it from the stored amounts; a new
  ''' document copies the company's dPercEnasarcoSTD.
  ''' </summary>
  Public dPercEnasarcoDOC As Decimal
  ''' <summary>
  ''' Starting value only: LeggiRegistro overwrites it from the "DataUlap" setting.
  ''' </summary>
  Public dtUlap As Date = New Date(1900, 1, 1)

  ''' <summary>
  ''' The company's tabpepa row. LeggeTabpepa adds an all-null row when none exists, so the
  ''' drPepa!column reads elsewhere always find a row once it is loaded.
  ''' </summary>
  Private drPepa As DataRow
  Private strFlbollDoc As String = "N"
  Private strFlspincDoc As String = "N"
  Private strVersrtDoc As String = "N"
  ' True while the entity itself writes the tables, so the column handlers stay quiet.
  Private bCarica As Boolean
  ' Rows committed or deleted since the document was read or saved.
  Private bRigheCambiate As Boolean
  ''' <summary>
  ''' The tables the ColumnChanged handlers were attached to. Collega compares them with dttET and
  ''' dttEC, so each table instance gets its handler only once, however often ApriDoc runs on the
  ''' same DataSet.
  ''' </summary>
  Private dttETev As DataTable
  Private dttECev As DataTable

  ' Coded fields and the table (CLE__MENU.TabelleNum) that describes them in xx_ / xxo_.
  Private Shared ReadOnly CodiciTesta As New Dictionary(Of String, String) From {
    {"et_conto", "ANAGRA"}, {"et_coddest", "DESTDIV"}, {"et_codpaga", "TABPAGA"}, {"et_codbanc", "TABBANC"},
    {"et_codcaus", "TABCAUR"}, {"et_codrtac", "TABRTAC"}, {"et_codese", "TABCIVA"}, {"et_controp", "TABCONT"},
    {"et_tipobf", "TABTPBF"}, {"et_commeca", "COMMESS"}, {"et_codcena", "TABCENA"}, {"et_codcfam", "TABCFAM"}}
  ''' <summary>
  ''' Same mapping for rows: DescrRiga writes each description into "xxo_" plus the name without its
  ''' 3-character prefix, for example ec_codiva into xxo_codiva.
  ''' </summary>
  Private Shared ReadOnly CodiciRiga As New Dictionary(Of String, String) From {
    {"ec_codiva", "TABCIVA"}, {"ec_controp", "TABCONT"}, {"ec_codcfam", "TABCFAM"}, {"ec_commeca", "COMMESS"},
    {"ec_contocontr", "ANAGRA"}, {"ec_codcena", "TABCENA"}}

#Region "Init and settings"
  ''' <summary>
  ''' Lets the base class set up first; on success the entity works on the application's current
  ''' company.
  ''' </summary>
  Public Overrides Function Init(ByRef App As CLE__APP, ByRef oScriptEngine As Object, ByRef oCleLbmenu As Object, ByVal strTabella As String, _
                                 ByVal bRemot As Boolean, ByVal strRemoteSrv As String, ByVal strRemotePrt As String) As Boolean
    If Not MyBase.Init(App, oScriptEngine, oCleLbmenu, strTabella, bRemot, strRemoteSrv, strRemotePrt) Then Return False
    strDittaCorrente = oApp.Ditta
    Return True
  End Function

  ''' <summary>
  ''' Order matters: the company parameters come first, then the user and company settings.
  ''' </summary>
  Public Overridable Function InitExt() As Boolean
    If Not LeggeTabpepa() Then Return False
    Return LeggiRegistro()
  End Function

  ''' <summary>
  ''' One company setting of BSPABOLL, read for section, key and profile. strDefault is passed both
  ''' as the default and as the fallback value.
  ''' </summary>
  Private Function Opz(ByVal strSez As String, ByVal strChiave As String, ByVal strDefault As String, ByVal strProfilo As String) As String
    Return oApp.oMenu.GetSettingBusDitt(strDittaCorrente, "BSPABOLL", strSez, ".", strChiave, strDefault, strProfilo, strDefault)
  End Function

  ' Company parameters of the fee module (tabpepa); a company without them gets zeros and blanks.
  Public Overridable Function LeggeTabpepa() As Boolean
    ' Reads every column, so drPepa gives access to any tabpepa field by name.
    Dim dt As DataTable = CLN__DB.Query("SELECT * FROM tabpepa WHERE codditt = @p0", strDittaCorrente)
    ' NewRow keeps the query's columns, so later reads such as drPepa!tb_codvparsa find a DBNull
    ' value instead of a missing row.
    If dt.Rows.Count = 0 Then dt.Rows.Add(dt.NewRow)
    drPepa = dt.Rows(0)
    ' A blank fee item is kept as a single space, like the other blank codes of this entity (see
    ' Serie and ValoreVuoto).
    strCodvparsa = CLN__STD.NTSCStr(drPepa!tb_codvparsa).Trim
    If strCodvparsa = "" Then strCodvparsa = " "
    lConclpriv = CLN__STD.NTSCInt(drPepa!tb_conclpriv)
    dPercEnasarcoSTD = CLN__STD.NTSCDec(drPepa!tb_percenas)
    Return True
  End Function

  Public Overridable Function LeggiRegistro() As Boolean
    ' This one is a user setting of BNPABOLL under "Recent", not a company setting.
    nOrdrig = CLN__STD.NTSCInt(oApp.oMenu.GetSettingBus("BNPABOLL", "Recent", ".", "RecordOrdinaModo", "0", " ", "0"))
    bProteggiDocContab = Opz("OPZIONI", "ProteggiDocContab", "N", " ") = "S"
    strVisNoteContoApertura = Opz("OPZIONI", "VisNoteContoApertura", "N", " ")
    ' A setting of 0, a negative value or text that is not a number still gives a step of 1.
    nIncremContatoreRiga = Math.Max(1, CLN__STD.NTSCInt(Opz("OPZIONI", "IncremContatoreRiga", "1", " ")))
    dtUlap = CLN__STD.NTSCDate(Opz("OPZIONI", "DataUlap", "", " "))
    Return True
  End Function

  ' Settings of one document type (profile = type): defaults of a new document.
  Public Overridable Function LeggiRegistroDoc(ByVal strTipork As String) As Boolean
    ' Settings are per type, so asking again for the last type read costs nothing. The starting
    ' value "." makes the first call read.
    If strTipork = strLastTiporkRegistroDoc Then Return True
    If drPepa Is Nothing Then LeggeTabpepa()
    ' A type with no setting of its own inherits the company flag from tabpepa, normalised to "S"
    ' or "N".
    strFlbollDoc = Opz("OpzioniDoc", "AddebitaBolli", If(CLN__STD.NTSCStr(drPepa!tb_flboll) = "S", "S", "N"), strTipork)
    strFlspincDoc = Opz("OpzioniDoc", "AddebitaSpeseIncasso", If(CLN__STD.NTSCStr(drPepa!tb_flspinc) = "S", "S", "N"), strTipork)
    strVersrtDoc = Opz("OpzioniDoc", "GeneraF24", "N", strTipork)
    bApriAnagraficaPrivata = Opz("OpzioniDoc", "ApriAnagraficaPrivata", "S", strTipork) = "S"
    strLastTiporkRegistroDoc = strTipork
    Return True
  End Function

  ' Numbering of a type: invoices and advance invoices (6) share the sequence of type 1.
  Private Shared Function TipoNuma(ByVal strTipork As String) As String
    ' For example, "6" gives "1" and "3" stays "3". SalvaDocumento uses this to move the type 1
    ' counter when an advance invoice is saved.
    Return If(strTipork = "6", "1", strTipork)
  End Function

  ''' <summary>
  ''' Normalises a series for keys: Nothing or blanks give " ", and " ab " gives "AB". This keeps
  ''' lookups and writes consistent with the single-space blank series stored.
  ''' </summary>
  Private Shared Function Serie(ByVal strSerie As String) As String
    Return If(strSerie Is Nothing OrElse strSerie.Trim = "", " ", strSerie.Trim.ToUpper)
  End Function

  ' Next number of type, series and year; 0 where that numbering is not set up.
  Public Overridable Function LegNuma(ByVal strTipork As String, ByVal strSerie As String, ByVal nAnno As Integer) As Integer
    ' tb_numcodl holds the year. For example, tb_numprog 41 gives 42. No tabnuma row for that
    ' type, series and year gives 0, which FatturaDaNotula reads as numbering not set up.
    Dim o As Object = CLN__DB.Scalar(Nothing, "SELECT tb_numprog FROM tabnuma WHERE codditt = @p0 AND tb_numtipo = @p1 AND tb_numserie = @p2 AND tb_numcodl = @p3", _
                                     strDittaCorrente, TipoNuma(strTipork), Serie(strSerie), nAnno)
    If o Is Nothing Then Return 0
    Return CLN__STD.NTSCInt(o) + 1
  End Function
#End Region

#Region "Document"
  ' Reads the document into ds: TESTA (testparc plus the xx_ descriptions) and CORPO (movpar as ec_ plus xxo_). With bNuovo only the structure. A missing document leaves TESTA empty.
  Public Overridable Function ApriDoc(ByVal strDitta As String, ByVal bNuovo As Boolean, ByVal strTipork As String, ByVal nAnno As Integer, _
                                      ByVal strSerie As String, ByVal lNumdoc As Integer, ByRef ds As DataSet) As Boolean
    strDittaCorrente = strDitta
    Dim dtT, dtC As DataTable
    If bNuovo Then
      ' "1 = 0" returns no rows but all the columns, so a new document gets the same structure as
      ' a read one.
      dtT = CLN__DB.Query("SELECT * FROM testparc WHERE 1 = 0")
      dtC = CLN__DB.Query("SELECT * FROM movpar WHERE 1 = 0")
    Else
      dtT = CLN__DB.Query("SELECT * FROM testparc WHERE codditt = @p0 AND et_tipork = @p1 AND et_anno = @p2 AND et_serie = @p3 AND et_numdoc = @p4", _
                          strDitta, strTipork, nAnno, Serie(strSerie), lNumdoc)
      dtC = CLN__DB.Query("SELECT * FROM movpar WHERE codditt = @p0 AND mm_tipork = @p1 AND mm_anno = @p2 AND mm_serie = @p3 AND mm_numdoc = @p4 ORDER BY mm_riga", _
                          strDitta, strTipork, nAnno, Serie(strSerie), lNumdoc)
    End If
    ' Renamed in place so the grid binds ec_ names; Scrivi renames them back to mm_ when writing.
    For Each dc As DataColumn In dtC.Columns
      If dc.ColumnName.StartsWith("mm_") Then dc.ColumnName = "ec_" & dc.ColumnName.Substring(3)
    Next
    ' Description columns take the code's name without its 3-character prefix: et_conto gives
    ' xx_conto, et_codpaga gives xx_codpaga.
    For Each strCol As String In CodiciTesta.Keys
      dtT.Columns.Add("xx_" & strCol.Substring(3), GetType(String))
    Next
    dtT.Columns.Add("xx_dittcli", GetType(String))
    dtT.Columns.Add("xx_annftnotula", GetType(Integer))
    dtT.Columns.Add("xx_alfftnotula", GetType(String))
    dtT.Columns.Add("xx_numftnotula", GetType(Integer))
    For Each strCol As String In CodiciRiga.Keys
      dtC.Columns.Add("xxo_" & strCol.Substring(3), GetType(String))
    Next

    ' Keeps the ColumnChanged handlers (already attached if the same DataSet was loaded before)
    ' from reacting to the loading writes.
    bCarica = True
    Try
      dttET = Travasa(ds, "TESTA", dtT)
      dttEC = Travasa(ds, "CORPO", dtC)
      ' New grid rows start blank instead of DBNull: " " for series, "" for text, 0 for numbers.
      For Each dc As DataColumn In dttEC.Columns
        dc.DefaultValue = ValoreVuoto(dc)
      Next
      dttEC.Columns("codditt").DefaultValue = strDitta
      dttEC.Columns("ec_stasino").DefaultValue = "S"
      ' DBNull marks a row not yet numbered. dttEC_ColumnChanged and RecordSalva test for it
      ' before calling ProssimaRiga.
      dttEC.Columns("ec_riga").DefaultValue = DBNull.Value
      lCrighe = 0
      ' Descriptions are filled, and the counter starts from the highest stored row number, so new
      ' rows follow the existing ones.
      For Each dr As DataRow In dttEC.Rows
        DescrRiga(dr)
        lCrighe = Math.Max(lCrighe, CLN__STD.NTSCInt(dr!ec_riga))
      Next
      dttEt_conto = New DataTable
      If dttET.Rows.Count > 0 Then
        Dim dr As DataRow = dttET.Rows(0)
        ' CaricaConto also describes et_conto, so the loop below skips that column.
        CaricaConto(dr)
        For Each strCol As String In CodiciTesta.Keys
          If strCol <> "et_conto" Then Descrivi(dr, strCol)
        Next
        Descrivi(dr, "et_dittcli")
        ' A notula shows the invoice that was made from it.
        Dim dtF As New DataTable
        ' Only a notula looks for the invoice that points back to it through et_flfatt,
        ' et_tiporkfat and the et_annfat/et_alffat/et_numfat key.
        If CLN__STD.NTSCStr(dr!et_tipork) = "3" Then
          dtF = CLN__DB.Query("SELECT et_anno, et_serie, et_numdoc FROM testparc WHERE codditt = @p0 AND et_tipork IN ('1', '6') AND et_flfatt = 'S' " & _
                              "AND et_tiporkfat = '3' AND et_annfat = @p1 AND et_alffat = @p2 AND et_numfat = @p3", strDitta, dr!et_anno, dr!et_serie, dr!et_numdoc)
        End If
        If dtF.Rows.Count > 0 Then
          dr!xx_annftnotula = dtF.Rows(0)!et_anno : dr!xx_alfftnotula = dtF.Rows(0)!et_serie : dr!xx_numftnotula = dtF.Rows(0)!et_numdoc
        Else
          dr!xx_annftnotula = 0 : dr!xx_alfftnotula = " " : dr!xx_numftnotula = 0
        End If
        ' A blank link type is kept as " ".
        strTiporkfat = If(CLN__STD.NTSCStr(dr!et_tiporkfat).Trim = "", " ", CLN__STD.NTSCStr(dr!et_tiporkfat))
        strTipoNota = If(CLN__STD.NTSCStr(dr!et_flfatt) = "S", strTiporkfat, " ")
        Dim dCompens As Decimal = CLN__STD.NTSCDec(dr!et_compens)
        ' For example, et_altriprev 80 on et_compens 2000 gives 4.00. No fees gives 0 instead of a
        ' division by zero.
        dPercEnasarcoDOC = If(dCompens = 0, 0D, CLN__STD.ArrDbl(CLN__STD.NTSCDec(dr!et_altriprev) / dCompens * 100, 2))
      End If
      ' The descriptions written while loading must not count as edits, or RecordIsChanged would
      ' report a document that was only read.
      dttET.AcceptChanges()
      dttEC.AcceptChanges()
    Finally
      bCarica = False
    End Try
    ' Handlers are attached only after bCarica is off and the rows are accepted.
    Collega()
    bNew = False
    AzzeraStato()
    Return True
  End Function

  ' Puts the rows of dtDb into the table of ds with that name, keeping the table the window binds.
  Private Function Travasa(ByVal ds As DataSet, ByVal strNome As String, ByVal dtDb As DataTable) As DataTable
    ' The table keeps its identity and columns when it exists: only its rows are replaced, so the
    ' window's bindings stay valid.
    Dim dt As DataTable = ds.Tables(strNome)
    If dt Is Nothing Then dt = ds.Tables.Add(strNome)
    dt.Clear()
    If dt.Columns.Count = 0 Then
      For Each dc As DataColumn In dtDb.Columns
        dt.Columns.Add(dc.ColumnName, dc.DataType)
      Next
    End If
    ' Values are copied by column name. The new rows are in the Added state until the caller runs
    ' AcceptChanges.
    For Each dr As DataRow In dtDb.Rows
      Dim drN As DataRow = dt.NewRow
      For Each dc As DataColumn In dtDb.Columns
        drN(dc.ColumnName) = dr(dc)
      Next
      dt.Rows.Add(drN)
    Next
    Return dt
  End Function

  ''' <summary>
  ''' Blank value per column type. Series and alphabetic key columns (names ending in "serie",
  ''' containing "_alf", or ec_actipo) get " ", other text "", dates DBNull, and numeric columns 0
  ''' converted to the column type (for example 0D for Decimal).
  ''' </summary>
  Private Shared Function ValoreVuoto(ByVal dc As DataColumn) As Object
    If dc.DataType Is GetType(String) Then Return If(dc.ColumnName.EndsWith("serie") OrElse dc.ColumnName.Contains("_alf") OrElse dc.ColumnName = "ec_actipo", " ", "")
    If dc.DataType Is GetType(Date) Then Return DBNull.Value
    Return Convert.ChangeType(0, dc.DataType)
  End Function

  ''' <summary>
  ''' Collega runs after every read and every new document, but adds each handler only once per
  ''' table instance.
  ''' </summary>
  Private Sub Collega()
    If dttETev IsNot dttET Then
      AddHandler dttET.ColumnChanged, AddressOf dttET_ColumnChanged
      dttETev = dttET
    End If
    If dttECev IsNot dttEC Then
      AddHandler dttEC.ColumnChanged, AddressOf dttEC_ColumnChanged
      dttECev = dttEC
    End If
  End Sub

  ''' <summary>
  ''' Resets the per-document state. It also discards any activity links not yet stored, because
  ''' dsShared is replaced. It leaves bNew to its callers.
  ''' </summary>
  Private Sub AzzeraStato()
    bHasChangesET = False : bRigheCambiate = False : bDocNonModificabile = False
    bModifCastScad = False : bAccontiVerificati = False
    lProgF24 = 0 : strParamCallF24 = ""
    dsShared = New DataSet("SHARED")
  End Sub

  ' A new header row of type, year, series and number with the defaults of the company and the type.
  Public Overridable Function NuovoDocumento(ByVal strDitta As String, ByVal strTipork As String, ByVal nAnno As Integer, ByVal strSerie As String, ByVal lNumdoc As Integer) As Boolean
    strDittaCorrente = strDitta
    ' Refused before anything is cleared, so the open document stays as it was.
    If DocEsiste(Nothing, strTipork, nAnno, strSerie, lNumdoc) Then
      oApp.MsgBoxErr(oApp.Tr(Me, 639329088792071908, "Il documento n° |" & lNumdoc.ToString & "| esiste già"))
      Return False
    End If
    If drPepa Is Nothing Then LeggeTabpepa()
    ' Settings are read for the numbering type, so an advance invoice (6) gets the defaults of
    ' type 1.
    LeggiRegistroDoc(TipoNuma(strTipork))
    bCarica = True
    Try
      dttET.Clear()
      dttEC.Clear()
      Dim dr As DataRow = dttET.NewRow
      ' Every column starts blank through ValoreVuoto; the lines below set the key and the company
      ' defaults.
      For Each dc As DataColumn In dttET.Columns
        dr(dc) = ValoreVuoto(dc)
      Next
      dr!codditt = strDitta : dr!et_tipork = strTipork : dr!et_anno = nAnno : dr!et_serie = Serie(strSerie) : dr!et_numdoc = lNumdoc
      ' The document date is today when the year is the current one; a year other than the current
      ' one gets its 31 December.
      dr!et_datdoc = If(Today.Year = nAnno, Today, New Date(nAnno, 12, 31))
      dr!et_annoc = nAnno
      dr!et_perspegen = CLN__STD.NTSCDec(drPepa!tb_perspegen)
      dr!et_flspegen = If(CLN__STD.NTSCDec(drPepa!tb_perspegen) <> 0, "S", "N")
      dr!et_cascom = CLN__STD.NTSCDec(drPepa!tb_cascom)
      dr!et_flcascom = If(CLN__STD.NTSCDec(drPepa!tb_cascom) <> 0, "S", "N")
      ' A missing tb_percomp makes the whole of fees and expenses the withholding base (100%).
      dr!et_percomp = If(IsDBNull(drPepa!tb_percomp), 100D, CLN__STD.NTSCDec(drPepa!tb_percomp))
      dr!et_flboll = strFlbollDoc : dr!et_flspinc = strFlspincDoc : dr!et_versrt = strVersrtDoc
      dr!et_vistato = "N" : dr!et_flfatt = "N" : dr!et_flcont = "N"
      dr!et_ftacc = If(strTipork = "6", "S", "N")
      dr!xx_annftnotula = 0 : dr!xx_numftnotula = 0
      dttET.Rows.Add(dr)
      dttEt_conto = New DataTable
      CaricaConto(dr)
    Finally
      bCarica = False
    End Try
    Collega()
    lCrighe = 0
    lContoCF = 0
    strTipoNota = " "
    ' A type 2 document is linked to type 1.
    strTiporkfat = If(strTipork = "2", "1", " ")
    dPercEnasarcoDOC = dPercEnasarcoSTD
    ' Called before bNew is set, because AzzeraStato does not touch bNew but does replace
    ' dsShared.
    AzzeraStato()
    bNew = True
    Return True
  End Function

  Public Overridable Function RecordIsChanged() As Boolean
    If dttET.Rows.Count = 0 Then Return False
    ' Besides pending DataTable changes, this uses the flags: committed rows are Unchanged, so
    ' bRigheCambiate is what records row edits.
    Return bNew OrElse bHasChangesET OrElse bRigheCambiate OrElse dttET.GetChanges IsNot Nothing OrElse dttEC.GetChanges IsNot Nothing
  End Function

  ' Drops what was changed since reading: the document is closed without saving.
  Public Overridable Function RipristinaDocumento() As Boolean
    bCarica = True
    Try
      ' Pending changes are rejected before the tables are emptied.
      dttEC.RejectChanges() : dttET.RejectChanges()
      dttEC.Clear() : dttET.Clear()
    Finally
      bCarica = False
    End Try
    bNew = False
    lCrighe = 0
    AzzeraStato()
    Return True
  End Function

  ' "N" new, "U" update, "D" delete: header, rows, numbering and linked activities in one transaction.
  Public Overridable Function SalvaDocumento(ByVal strOperazione As String) As Boolean
    If dttET.Rows.Count = 0 Then Return False
    Dim dr As DataRow = dttET.Rows(0)
    ' A locked document refuses every operation, deletion included.
    If bDocNonModificabile Then
      oApp.MsgBoxErr(oApp.Tr(Me, 639329088792227393, "Il documento non è modificabile"))
      Return False
    End If
    If strOperazione <> "D" Then
      If Not ControllaTestata() Then Return False
      CalcolaTotali()
      ' A document linked to another takes its link type from strTiporkfat when the stored one is
      ' blank.
      If CLN__STD.NTSCStr(dr!et_flfatt) = "S" AndAlso CLN__STD.NTSCStr(dr!et_tiporkfat).Trim = "" Then dr!et_tiporkfat = strTiporkfat
      ' The instalments follow the amount to pay; those set by hand stay while they add up to it.
      If SommaScadenze(dr) <> dTotDaPagare Then ApriScadenze()
    End If
    ' Key values in the order @p0 to @p4 that strWT and strWM use. The series is normalised so the
    ' key matches what DocEsiste and ApriDoc look up.
    Dim oKey() As Object = {strDittaCorrente, CLN__STD.NTSCStr(dr!et_tipork), CLN__STD.NTSCInt(dr!et_anno), Serie(CLN__STD.NTSCStr(dr!et_serie)), CLN__STD.NTSCInt(dr!et_numdoc)}
    Const strWT As String = " WHERE codditt = @p0 AND et_tipork = @p1 AND et_anno = @p2 AND et_serie = @p3 AND et_numdoc = @p4"
    Const strWM As String = " WHERE codditt = @p0 AND mm_tipork = @p1 AND mm_anno = @p2 AND mm_serie = @p3 AND mm_numdoc = @p4"
    ' The parameters follow oNuma, so the year is @p2 and the series @p3.
    Const strNuma As String = " WHERE codditt = @p0 AND tb_numtipo = @p1 AND tb_numserie = @p3 AND tb_numcodl = @p2"
    ' Same as oKey except for the type: an advance invoice (6) moves the counter of type 1.
    Dim oNuma() As Object = {oKey(0), TipoNuma(CStr(oKey(1))), oKey(2), oKey(3), oKey(4)}
    Dim tr As Npgsql.NpgsqlTransaction = CLN__DB.BeginTrans()
    ' Kept so the connection can be disposed in Finally whatever the transaction's outcome.
    Dim cn As Npgsql.NpgsqlConnection = tr.Connection
    bCarica = True
    Try
      Select Case strOperazione
        Case "N"
          ' Checked again inside the transaction, so a number taken since NuovoDocumento is
          ' refused before anything is written.
          If DocEsiste(tr, CStr(oKey(1)), CInt(oKey(2)), CStr(oKey(3)), CInt(oKey(4))) Then
            tr.Rollback()
            oApp.MsgBoxErr(oApp.Tr(Me, 639329088792384155, "Il documento n° |" & oKey(4).ToString & "| esiste già"))
            Return False
          End If
          Scrivi(tr, "INSERT INTO testparc", dr, Nothing, Nothing)
          ' The counter only moves up. For example, counter 41 and saved number 42 give 42; saved
          ' number 30 leaves it at 41.
          CLN__DB.Exec(tr, "UPDATE tabnuma SET tb_numprog = @p4" & strNuma & " AND tb_numprog < @p4", oNuma)
        Case "U"
          Scrivi(tr, "UPDATE testparc", dr, strWT, oKey)
          ' Rows are rewritten in full: all stored rows go, and the loop below inserts the current
          ' ones.
          CLN__DB.Exec(tr, "DELETE FROM movpar" & strWM, oKey)
        Case "D"
          CLN__DB.Exec(tr, "DELETE FROM movpar" & strWM, oKey)
          CLN__DB.Exec(tr, "DELETE FROM testparc" & strWT, oKey)
          LiberaAttivita(tr)
          ' The last number given goes back to the numbering.
          CLN__DB.Exec(tr, "UPDATE tabnuma SET tb_numprog = tb_numprog - 1" & strNuma & " AND tb_numprog = @p4", oNuma)
      End Select
      If strOperazione <> "D" Then
        For Each drR As DataRow In dttEC.Rows
          If drR.RowState = DataRowState.Deleted Then Continue For
          ' Rows without a fee item are not stored; CalcolaTotali skips them too.
          If CLN__STD.NTSCStr(drR!ec_codvpar).Trim = "" Then Continue For
          ' Every row gets the header's key, so the rows always follow the header's company, type,
          ' year, series and number.
          drR!codditt = oKey(0) : drR!ec_tipork = oKey(1) : drR!ec_anno = oKey(2) : drR!ec_serie = oKey(3) : drR!ec_numdoc = oKey(4)
          Scrivi(tr, "INSERT INTO movpar", drR, Nothing, Nothing)
        Next
        ' Runs after the rows are written, so the activity links point at row numbers that exist
        ' in this save.
        SalvaAttivita(tr)
      End If
      tr.Commit()
    Catch
      ' A transaction already committed or rolled back has no connection, so only one still open
      ' is rolled back before the error is thrown again.
      If tr.Connection IsNot Nothing Then tr.Rollback()
      Throw
    Finally
      bCarica = False
      cn.Dispose()
    End Try

    bCarica = True
    Try
      If strOperazione = "D" Then
        dttEC.Clear() : dttET.Clear()
        lProgF24 = 0 : strParamCallF24 = ""
      Else
        ' Runs after the commit, so the stored state becomes the new baseline for RecordIsChanged.
        dttET.AcceptChanges() : dttEC.AcceptChanges()
        ' The withholding tax paid by the customer goes to the F24 program (types 1 and 5).
        If CLN__STD.NTSCStr(dr!et_versrt) = "S" AndAlso CLN__STD.NTSCDec(dr!et_ritenut) <> 0 AndAlso (oKey(1).ToString = "1" OrElse oKey(1).ToString = "5") Then
          lProgF24 = CInt(oKey(4))
          ' Semicolon list "RITENUTA;type;year;series;number;account;withholding;yyyyMMdd", with
          ' the amount formatted by CDblSQL.
          strParamCallF24 = "RITENUTA;" & oKey(1).ToString & ";" & oKey(2).ToString & ";" & oKey(3).ToString & ";" & oKey(4).ToString & ";" & _
                            CLN__STD.NTSCInt(dr!et_conto).ToString & ";" & CLN__STD.CDblSQL(dr!et_ritenut) & ";" & CLN__STD.NTSCDate(dr!et_datdoc).ToString("yyyyMMdd")
        Else
          lProgF24 = 0 : strParamCallF24 = ""
        End If
      End If
    Finally
      bCarica = False
    End Try
    bNew = False : bHasChangesET = False : bRigheCambiate = False
    ' A new shared set once the links are stored, so nothing is sent again on the next save.
    dsShared = New DataSet("SHARED")
    Return True
  End Function

  ' True when the company already has a document of that type, year, series and number.
  Private Function DocEsiste(ByVal tr As Npgsql.NpgsqlTransaction, ByVal strTipork As String, ByVal nAnno As Integer, ByVal strSerie As String, ByVal lNumdoc As Integer) As Boolean
    ' Runs inside tr when given, so SalvaDocumento sees the same transaction; it is called with
    ' Nothing outside a save.
    Return CLN__DB.Scalar(tr, "SELECT 1 FROM testparc WHERE codditt = @p0 AND et_tipork = @p1 AND et_anno = @p2 AND et_serie = @p3 AND et_numdoc = @p4", _
                          strDittaCorrente, strTipork, nAnno, Serie(strSerie), lNumdoc) IsNot Nothing
  End Function

  ' INSERT (strWhere Nothing) or UPDATE of the row's database columns: et_ as they are, ec_ as mm_.
  Private Sub Scrivi(ByVal tr As Npgsql.NpgsqlTransaction, ByVal strComando As String, ByVal dr As DataRow, ByVal strWhere As String, ByVal oKey() As Object)
    Dim lCol As New List(Of String)
    Dim lVal As New List(Of Object)
    ' For an UPDATE the key values come first, so they are @p0 to @p4 in the WHERE clause.
    If oKey IsNot Nothing Then lVal.AddRange(oKey)
    For Each dc As DataColumn In dr.Table.Columns
      ' Both xx_ and xxo_ description columns start with "xx" and are never written.
      If dc.ColumnName.StartsWith("xx") Then Continue For
      lCol.Add(If(dc.ColumnName.StartsWith("ec_"), "mm_" & dc.ColumnName.Substring(3), dc.ColumnName))
      lVal.Add(dr(dc))
    Next
    ' Column parameters start after the key. For example, an UPDATE with 5 key values names the
    ' first column @p5; an INSERT starts at @p0.
    Dim nBase As Integer = If(oKey Is Nothing, 0, oKey.Length)
    Dim lPar As New List(Of String)
    For i As Integer = 0 To lCol.Count - 1
      lPar.Add("@p" & (i + nBase).ToString)
    Next
    If strWhere Is Nothing Then
      CLN__DB.Exec(tr, strComando & " (" & String.Join(", ", lCol) & ") VALUES (" & String.Join(", ", lPar) & ")", lVal.ToArray)
    Else
      ' The lambda's index i matches lPar, so each column gets its own parameter.
      CLN__DB.Exec(tr, strComando & " SET " & String.Join(", ", lCol.Select(Function(c, i) c & " = " & lPar(i))) & strWhere, lVal.ToArray)
    End If
  End Sub
#End Region

#Region "Header"
  ' The header checks before rows, totals and imports: the first that fails is shown.
  Public Overridable Function OkTestata() As Boolean
    If Not ControllaTestata() Then Return False
    ' A new invoice of a customer with advance invoices still to deduct: the window proposes them.
    If bNew AndAlso Not bAccontiVerificati AndAlso CLN__STD.NTSCStr(dttET.Rows(0)!et_tipork) = "1" Then
      ' The company goes first, so it is @p0, and GetWhereHltmAcconti numbers its values from @p1.
      Dim lPar As New List(Of Object) From {strDittaCorrente}
      If CLN__STD.NTSCInt(CLN__DB.Scalar(Nothing, "SELECT COUNT(*) FROM testparc WHERE " & GetWhereHltmAcconti(lPar), lPar.ToArray)) > 0 Then
        ' Set before the event so the proposal is made once per new document; AzzeraStato clears
        ' it.
        bAccontiVerificati = True
        ThrowRemoteEvent("AddAcconti:")
      End If
    End If
    Return True
  End Function

  ''' <summary>
  ''' The checks run in a fixed order: customer, date, year of the date, destination, payment code.
  ''' Only the first failure is reported.
  ''' </summary>
  Private Function ControllaTestata() As Boolean
    If dttET.Rows.Count = 0 Then Return False
    Dim dr As DataRow = dttET.Rows(0)
    Dim strErr As String = ""
    Dim dtData As Date = CLN__STD.NTSCDate(dr!et_datdoc)
    If CLN__STD.NTSCInt(dr!et_conto) = 0 OrElse Not Esiste("ANAGRA", dr!et_conto, Nothing) Then
      strErr = oApp.Tr(Me, 639329088792540231, "Indicare un codice cliente esistente")
    ElseIf dtData.Year <= 1900 Then
      strErr = oApp.Tr(Me, 639329088792696375, "Indicare la data del documento")
    ElseIf dtData.Year <> CLN__STD.NTSCInt(dr!et_anno) Then
      strErr = oApp.Tr(Me, 639329088792852308, "La data del documento non appartiene all'anno |" & CLN__STD.NTSCInt(dr!et_anno).ToString & "|")
    ElseIf CLN__STD.NTSCInt(dr!et_coddest) <> 0 AndAlso Not Esiste("DESTDIV", dr!et_coddest, dr!et_conto) Then
      strErr = oApp.Tr(Me, 639329088793008870, "Destinazione diversa inesistente")
    ElseIf CLN__STD.NTSCInt(dr!et_codpaga) <> 0 AndAlso Not Esiste("TABPAGA", dr!et_codpaga, Nothing) Then
      strErr = oApp.Tr(Me, 639329088793165131, "Codice pagamento inesistente")
    End If
    If strErr = "" Then Return True
    oApp.MsgBoxErr(strErr)
    Return False
  End Function

  ' Looks the code up through the menu's code check (oFiltro: the code it hangs under); strDescr gets its description.
  Private Function Esiste(ByVal strTab As String, ByVal oCod As Object, ByVal oFiltro As Object, Optional ByRef strDescr As String = "") As Boolean
    Dim dt As DataTable = Nothing
    ' The fourth argument tells the check whether the code is text ("S") or a number ("N"), taken
    ' from the value's type.
    Return oApp.oMenu.ValCodiceDb(CLN__STD.NTSCStr(oCod), strDittaCorrente, strTab, If(TypeOf oCod Is String, "S", "N"), strDescr, dt, _
                                  If(oFiltro Is Nothing, "", CLN__STD.NTSCStr(oFiltro)), "", "")
  End Function

  ' Description of a code of the named table ("" for an empty or unknown code).
  Private Function Descr(ByVal strTab As String, ByVal oCod As Object, ByVal oFiltro As Object) As String
    Dim strDescr As String = ""
    ' DBNull, blank and "0" all count as no code, so the lookup is skipped.
    If IsDBNull(oCod) OrElse CLN__STD.NTSCStr(oCod).Trim = "" OrElse CLN__STD.NTSCStr(oCod).Trim = "0" Then Return ""
    Esiste(strTab, oCod, oFiltro, strDescr)
    Return strDescr
  End Function

  Private Sub Descrivi(ByVal dr As DataRow, ByVal strCol As String)
    Dim strXx As String = "xx_" & strCol.Substring(3)
    If strCol = "et_dittcli" Then
      Dim strDitta As String = CLN__STD.NTSCStr(dr!et_dittcli).Trim
      ' A client company is shown only if it has a row in settings; otherwise the description is
      ' blank.
      dr(strXx) = If(strDitta <> "" AndAlso CLN__DB.Scalar(Nothing, "SELECT 1 FROM settings WHERE codditt = @p0", strDitta) IsNot Nothing, strDitta, "")
    ElseIf strCol = "et_coddest" Then
      dr(strXx) = Descr("DESTDIV", dr(strCol), CLN__STD.NTSCInt(dr!et_conto))
    ElseIf strCol = "et_conto" AndAlso CLN__STD.NTSCInt(dr!et_conto) = lConclpriv AndAlso CLN__STD.NTSCStr(dr!et_andescr1).Trim <> "" Then
      dr(strXx) = CLN__STD.NTSCStr(dr!et_andescr1) & " " & CLN__STD.NTSCStr(dr!et_andescr2)
    Else
      dr(strXx) = Descr(CodiciTesta(strCol), dr(strCol), Nothing)
    End If
  End Sub

  ' The customer's master row into dttEt_conto (an empty row when there is none) and lContoCF.
  Private Sub CaricaConto(ByVal dr As DataRow)
    ' Also refreshes lContoCF, which the destination queries of the handler use.
    lContoCF = CLN__STD.NTSCInt(dr!et_conto)
    dttEt_conto = CLN__DB.Query("SELECT * FROM anagra WHERE codditt = @p0 AND an_conto = @p1", strDittaCorrente, lContoCF)
    Dim bTrovato As Boolean = dttEt_conto.Rows.Count > 0
    ' The blank row keeps Rows(0) readable; an_conto is DBNull in it, which the handler tests.
    If Not bTrovato Then dttEt_conto.Rows.Add(dttEt_conto.NewRow)
    Descrivi(dr, "et_conto")
  End Sub

  ' Header changes: descriptions of codes, customer defaults, and the events the window handles.
  Private Sub dttET_ColumnChanged(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
    ' Rows built with NewRow but not yet added are ignored, as are all writes made by the entity
    ' itself.
    If bCarica OrElse e.Row.RowState = DataRowState.Detached Then Return
    Dim strCol As String = e.Column.ColumnName.ToLower
    If strCol.StartsWith("xx") Then Return
    Dim lEventi As New List(Of String)
    Dim dr As DataRow = e.Row
    ' The defaults written below would otherwise fire this handler again for each column.
    bCarica = True
    Try
      Select Case strCol
        Case "et_conto"
          CaricaConto(dr)
          Dim an As DataRow = dttEt_conto.Rows(0)
          If Not IsDBNull(an!an_conto) Then
            dr!et_codpaga = CLN__STD.NTSCInt(an!an_codpaga)
            dr!et_codbanc = CLN__STD.NTSCInt(an!an_codbanc)
            dr!et_codese = CLN__STD.NTSCInt(an!an_codese)
            dr!et_coddest = CLN__STD.NTSCInt(an!an_coddest)
            ' Withholding applies only to customers flagged an_flrite "S", at the company's rate
            ' from tabpepa.
            dr!et_perrite = If(CLN__STD.NTSCStr(an!an_flrite) = "S", CLN__STD.NTSCDec(drPepa!tb_perrite), 0D)
            dr!et_abi = CLN__STD.NTSCInt(an!an_abi)
            dr!et_cab = CLN__STD.NTSCInt(an!an_cab)
            Dim dtB As DataTable = CLN__DB.Query("SELECT ab_banc1, ab_banc2 FROM anagbanc WHERE codditt = @p0 AND ab_conto = @p1 AND ab_abi = @p2 AND ab_cab = @p3", _
                                                 strDittaCorrente, lContoCF, dr!et_abi, dr!et_cab)
            ' Bank names come from the customer's bank with the same ABI and CAB; without a match
            ' they are blank.
            dr!et_banc1 = If(dtB.Rows.Count > 0, dtB.Rows(0)!ab_banc1, "")
            dr!et_banc2 = If(dtB.Rows.Count > 0, dtB.Rows(0)!ab_banc2, "")
            For Each strC As String In New String() {"et_codpaga", "et_codbanc", "et_codese", "et_coddest"}
              Descrivi(dr, strC)
            Next
            Dim strNote As String = CLN__STD.NTSCStr(an!an_note2).Trim
            ' Events are joined with "|", so a "|" inside the note is turned into "/" to keep the
            ' parts apart.
            If strVisNoteContoApertura = "S" AndAlso strNote <> "" Then lEventi.Add("VNoteConto:" & strNote.Replace("|", "/"))
            ' A document linked to an invoice (et_flfatt "S") has the invoice's account, written by tlbNuovo before the window is in edit, and the account locked: no question then.
            If CLN__STD.NTSCStr(dr!et_flfatt) <> "S" AndAlso CLN__STD.NTSCInt(an!an_coddest) = 0 AndAlso CLN__DB.Scalar(Nothing, "SELECT 1 FROM destdiv WHERE codditt = @p0 AND dd_conto = @p1 LIMIT 1", strDittaCorrente, lContoCF) IsNot Nothing Then
              lEventi.Add("ChiediDest:")
            End If
            lEventi.Add(EventoDataPag(dr))
          End If
        Case "et_coddest"
          Descrivi(dr, strCol)
          If strVisNoteContoApertura = "S" AndAlso CLN__STD.NTSCInt(dr!et_coddest) <> 0 Then
            Dim strNote As String = CLN__STD.NTSCStr(CLN__DB.Scalar(Nothing, "SELECT dd_note FROM destdiv WHERE codditt = @p0 AND dd_conto = @p1 AND dd_coddest = @p2", _
                                                                    strDittaCorrente, lContoCF, dr!et_coddest)).Trim
            If strNote <> "" Then lEventi.Add("VNoteContD:" & strNote.Replace("|", "/"))
          End If
        Case "et_codpaga"
          Descrivi(dr, strCol)
          lEventi.Add(EventoDataPag(dr))
        Case "et_datdoc"
          lEventi.Add("CambioDtPg:")
        Case "et_flspegen"
          ' Switching expenses on restores the company percentage only when none is set; switching
          ' them off sets it to 0.
          If CLN__STD.NTSCStr(dr!et_flspegen) = "S" AndAlso CLN__STD.NTSCDec(dr!et_perspegen) = 0 Then dr!et_perspegen = CLN__STD.NTSCDec(drPepa!tb_perspegen)
          If CLN__STD.NTSCStr(dr!et_flspegen) <> "S" Then dr!et_perspegen = 0D
        Case "et_flcascom"
          ' Switching the fund on restores the company rate only when none is set.
          If CLN__STD.NTSCStr(dr!et_flcascom) = "S" AndAlso CLN__STD.NTSCDec(dr!et_cascom) = 0 Then dr!et_cascom = CLN__STD.NTSCDec(drPepa!tb_cascom)
        Case "et_dittcli"
          Descrivi(dr, strCol)
        Case "et_andescr1", "et_andescr2"
          ' Only the private-customer case of Descrivi uses the typed names, so the account
          ' description is rebuilt when they change.
          Descrivi(dr, "et_conto")
        Case Else
          If CodiciTesta.ContainsKey(strCol) Then Descrivi(dr, strCol)
      End Select
    Finally
      bCarica = False
    End Try
    ' Raised after bCarica is reset, as one text joined by "|", for example
    ' "VNoteConto:note|edDtPrimoP:N".
    If lEventi.Count > 0 Then ThrowRemoteEvent(String.Join("|", lEventi))
  End Sub

  ' The first payment date is typed only for payment codes that start from a chosen date (tb_decpaga 4).
  Private Function EventoDataPag(ByVal dr As DataRow) As String
    ' For example "edDtPrimoP:S" for a code with tb_decpaga 4, "edDtPrimoP:N" for any other.
    Return "edDtPrimoP:" & If(DecPaga(dr) = 4, "S", "N")
  End Function

  ' How the payment code of the header dates its instalments (tb_decpaga).
  Private Function DecPaga(ByVal dr As DataRow) As Integer
    Return CLN__STD.NTSCInt(CLN__DB.Scalar(Nothing, "SELECT tb_decpaga FROM tabpaga WHERE codditt = @p0 AND tb_codpaga = @p1", strDittaCorrente, CLN__STD.NTSCInt(dr!et_codpaga)))
  End Function
#End Region

#Region "Rows"
  Private Function RigaVista(ByVal nPos As Integer, ByVal strFiltro As String) As DataRowView
    Dim dv As DataView = dttEC.DefaultView
    ' Positions follow the grid's DefaultView. A different non-empty filter gets a separate view
    ' with the same sort, showing current rows.
    If strFiltro IsNot Nothing AndAlso strFiltro <> "" AndAlso dv.RowFilter <> strFiltro Then dv = New DataView(dttEC, strFiltro, dv.Sort, DataViewRowState.CurrentRows)
    ' A position outside the view gives Nothing, which the callers treat as nothing to do.
    If nPos < 0 OrElse nPos >= dv.Count Then Return Nothing
    Return dv(nPos)
  End Function

  Private Sub DescrRiga(ByVal dr As DataRow)
    For Each kv As KeyValuePair(Of String, String) In CodiciRiga
      ' Each mapped code gets its description; blank codes give "" (see Descr).
      dr("xxo_" & kv.Key.Substring(3)) = Descr(kv.Value, dr(kv.Key), Nothing)
    Next
  End Sub

  ' Fills the row from its fee item: input and row type always, the rest where the row leaves it blank.
  Private Function DaVoce(ByVal dr As DataRow) As Boolean
    ' The code is looked up trimmed and in upper case; the stored form from tabvpar is written
    ' back to the row.
    Dim dt As DataTable = CLN__DB.Query("SELECT * FROM tabvpar WHERE codditt = @p0 AND tb_codvpar = @p1", strDittaCorrente, CLN__STD.NTSCStr(dr!ec_codvpar).Trim.ToUpper)
    If dt.Rows.Count = 0 Then Return False
    Dim v As DataRow = dt.Rows(0)
    dr!ec_codvpar = v!tb_codvpar
    dr!ec_tipoinp = v!tb_tipoinp
    dr!ec_tiporiga = v!tb_tiporiga
    If CLN__STD.NTSCStr(dr!ec_descr).Trim = "" Then dr!ec_descr = v!tb_desvpar
    If CLN__STD.NTSCStr(dr!ec_unmis).Trim = "" Then dr!ec_unmis = v!tb_unmis
    If CLN__STD.NTSCInt(dr!ec_codiva) = 0 Then dr!ec_codiva = v!tb_codiva
    If CLN__STD.NTSCInt(dr!ec_controp) = 0 Then dr!ec_controp = v!tb_controp
    ' The list price is copied only for input types Q and P, and only into a row without a price.
    If CLN__STD.NTSCDec(dr!ec_prezzo) = 0 AndAlso "QP".Contains(CLN__STD.NTSCStr(v!tb_tipoinp)) Then dr!ec_prezzo = v!tb_prezzo
    Return True
  End Function

  Private Sub dttEC_ColumnChanged(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
    If bCarica Then Return
    Dim strCol As String = e.Column.ColumnName.ToLower
    bCarica = True
    Try
      ' Without a fee item, changes to codditt or ec_riga come from the window preparing a row,
      ' not from the user.
      If (strCol = "codditt" OrElse strCol = "ec_riga") AndAlso CLN__STD.NTSCStr(e.Row!ec_codvpar).Trim = "" Then
        ' A row the window prepares (paste, intermediate row) waits empty: its preparation (codditt) numbers it, a number the window sets (0 too) stays.
        If IsDBNull(e.Row!ec_riga) Then
          e.Row!ec_riga = ProssimaRiga()
        End If
        ' The prepared row is accepted, so an empty placeholder does not count as an edit.
        If e.Row.RowState <> DataRowState.Detached Then e.Row.AcceptChanges()
      ElseIf strCol = "ec_codvpar" AndAlso Not bInIncollaRiga Then
        DaVoce(e.Row)
        DescrRiga(e.Row)
      ElseIf CodiciRiga.ContainsKey(strCol) Then
        e.Row("xxo_" & strCol.Substring(3)) = Descr(CodiciRiga(strCol), e.Row(strCol), Nothing)
      End If
    Finally
      bCarica = False
    End Try
  End Sub

  ' Commits the row at nPos of CORPO: number, fee item data, value, required columns (per input type), descriptions. With bDelete takes the deleted row drIns out of the document. Totals follow.
  Public Overridable Function RecordSalva(ByVal nPos As Integer, ByVal bDelete As Boolean, ByRef drIns As DataRow) As Boolean
    ' Without a header there is nothing to commit, and the grid is let go on.
    If dttET.Rows.Count = 0 Then Return True
    If bDelete Then
      If drIns IsNot Nothing Then
        ' Accepting a Deleted row removes it from the table; a row still attached is deleted and
        ' removed the same way.
        If drIns.RowState = DataRowState.Deleted Then
          drIns.AcceptChanges()
        ElseIf drIns.RowState <> DataRowState.Detached Then
          drIns.Delete() : drIns.AcceptChanges()
        End If
      End If
      ' The grid hands a detached copy: the deleted rows of the table go out too.
      For Each drD As DataRow In dttEC.Select("", "", DataViewRowState.Deleted)
        drD.AcceptChanges()
      Next
      bRigheCambiate = True
      CalcolaTotali()
      Return True
    End If
    Dim drv As DataRowView = RigaVista(nPos, Nothing)
    If drv Is Nothing Then Return True
    Dim dr As DataRow = drv.Row
    ' A row that is neither being added nor edited, and has no pending change, needs no checks.
    If Not drv.IsNew AndAlso Not drv.IsEdit AndAlso dr.RowState = DataRowState.Unchanged Then Return True
    If bDocNonModificabile Then
      oApp.MsgBoxErr(oApp.Tr(Me, 639329088793321939, "Il documento non è modificabile"))
      Return False
    End If
    ' A row left empty goes away.
    If CLN__STD.NTSCStr(dr!ec_codvpar).Trim = "" AndAlso CLN__STD.NTSCStr(dr!ec_descr).Trim = "" AndAlso CLN__STD.NTSCDec(dr!ec_valore) = 0 Then
      If drv.IsNew Then
        drv.CancelEdit()
      Else
        If drv.IsEdit Then drv.EndEdit()
        ' A row added but never committed is removed; a committed one goes back to its committed
        ' values.
        If dr.RowState = DataRowState.Added Then dr.Delete() : dr.AcceptChanges() Else dr.RejectChanges()
      End If
      Return True
    End If

    Dim lMancanti As New List(Of String)
    bCarica = True
    Try
      ' A missing fee item is collected with the other missing fields; an unknown one stops at
      ' once with its own message.
      If CLN__STD.NTSCStr(dr!ec_codvpar).Trim = "" Then
        lMancanti.Add(oApp.Tr(Me, 639329088793477881, "Voce parc."))
      ElseIf Not DaVoce(dr) Then
        oApp.MsgBoxErr(oApp.Tr(Me, 639329088793633849, "Voce parcella |" & CLN__STD.NTSCStr(dr!ec_codvpar).Trim & "| inesistente"))
        Return False
      End If
      Dim strTipo As String = CLN__STD.NTSCStr(dr!ec_tipoinp)
      Dim dQuant As Decimal = CLN__STD.NTSCDec(dr!ec_quant)
      Dim dPrezzo As Decimal = CLN__STD.NTSCDec(dr!ec_prezzo)
      ' The strTipo <> "" test is needed because "QPX".Contains("") is True for an empty text.
      If "QPX".Contains(strTipo) AndAlso strTipo <> "" AndAlso dQuant = 0 Then lMancanti.Add(oApp.Tr(Me, 639329088793790676, "Quantità"))
      If strTipo = "P" AndAlso dPrezzo = 0 Then lMancanti.Add(oApp.Tr(Me, 639329088793946196, "Prezzo"))
      If strTipo = "Q" OrElse strTipo = "P" Then
        ' Value is quantity times price, less each discount in turn, rounded to 2 places. For
        ' example 3 × 120 = 360; discount 10 gives 324, then discount 5 gives 307.80.
        Dim dVal As Decimal = dQuant * dPrezzo
        For Each strSc As String In New String() {"ec_scont1", "ec_scont2", "ec_scont3"}
          dVal = dVal * (100 - CLN__STD.NTSCDec(dr(strSc))) / 100
        Next
        dr!ec_valore = CLN__STD.ArrDbl(dVal, 2)
      ElseIf CLN__STD.NTSCDec(dr!ec_valore) = 0 Then
        lMancanti.Add(oApp.Tr(Me, 639329088794102716, "Valore"))
      End If
      If CLN__STD.NTSCInt(dr!ec_codiva) = 0 Then
        lMancanti.Add(oApp.Tr(Me, 639329088794258879, "Cod. Iva"))
      ElseIf Not Esiste("TABCIVA", CLN__STD.NTSCInt(dr!ec_codiva), Nothing) Then
        oApp.MsgBoxErr(oApp.Tr(Me, 639329088794415677, "Codice Iva |" & CLN__STD.NTSCInt(dr!ec_codiva).ToString & "| inesistente"))
        Return False
      End If
      If CLN__STD.NTSCInt(dr!ec_controp) = 0 Then lMancanti.Add(oApp.Tr(Me, 639329088794571078, "Contropartita"))
      If lMancanti.Count > 0 Then
        ' Every missing field is listed in one message, for example "Quantità, Prezzo".
        oApp.MsgBoxErr(oApp.Tr(Me, 639329088794727505, "Riga incompleta: indicare |" & String.Join(", ", lMancanti) & "|"))
        Return False
      End If

      ' A row without a number gets the next one; a numbered row only pushes the counter up.
      If IsDBNull(dr!ec_riga) Then
        dr!ec_riga = ProssimaRiga()
      Else
        lCrighe = Math.Max(lCrighe, CLN__STD.NTSCInt(dr!ec_riga))
      End If
      If CLN__STD.NTSCStr(dr!ec_stasino).Trim = "" Then dr!ec_stasino = "S"
      DescrRiga(dr)
      If drv.IsNew OrElse drv.IsEdit Then drv.EndEdit()
      ' The row is committed here, not at the save: the bRigheCambiate flag records that the
      ' document changed.
      dr.AcceptChanges()
    Finally
      bCarica = False
    End Try
    bRigheCambiate = True
    ' The committed row goes back to the caller through the ByRef argument.
    drIns = dr
    CalcolaTotali()
    Return True
  End Function

  ' The next row number, moved on by the counter's step.
  Private Function ProssimaRiga() As Integer
    ' For example, counter 20 with step 10 gives row 30.
    lCrighe += nIncremContatoreRiga
    Return lCrighe
  End Function

  ' A committed row from fee item and values (imports): the value follows quantity and price when not given.
  Public Overridable Function NuovaRigaDa(ByVal strCodvpar As String, ByVal strDescr As String, ByVal dQuant As Decimal, ByVal dPrezzo As Decimal, ByVal dValore As Decimal) As DataRow
    Dim dr As DataRow = dttEC.NewRow
    bCarica = True
    Try
      ' Numbered before the columns are set, and with bCarica on, so the handlers neither number
      ' it nor run DaVoce again.
      dr!ec_riga = ProssimaRiga()
      dr!ec_codvpar = strCodvpar : dr!ec_descr = strDescr : dr!ec_quant = dQuant : dr!ec_prezzo = dPrezzo
      ' DaVoce may fill the price, VAT, account and type; with an unknown fee item the row keeps
      ' the given values.
      DaVoce(dr)
      ' A value of 0 means compute it from the row's price after DaVoce. For example, 2 × 75.50
      ' gives 151.00.
      dr!ec_valore = If(dValore = 0, CLN__STD.ArrDbl(dQuant * CLN__STD.NTSCDec(dr!ec_prezzo), 2), dValore)
      DescrRiga(dr)
      dttEC.Rows.Add(dr)
      ' Committed at once, like a row saved through RecordSalva.
      dr.AcceptChanges()
    Finally
      bCarica = False
    End Try
    bRigheCambiate = True
    Return dr
  End Function

  ' Puts the row at nPos back as it was committed; a row never committed goes away.
  Public Overridable Function RecordRipristina(ByVal nPos As Integer, ByVal strFiltro As String) As Boolean
    Dim drv As DataRowView = RigaVista(nPos, strFiltro)
    If drv Is Nothing Then Return True
    Dim dr As DataRow = drv.Row
    ' The number is read before the cancel, while the row still holds it.
    Dim lRiga As Integer = CLN__STD.NTSCInt(dr!ec_riga)
    bCarica = True
    Try
      If drv.IsNew Then
        drv.CancelEdit()
      Else
        If drv.IsEdit Then drv.CancelEdit()
        dr.RejectChanges()
      End If
    Finally
      bCarica = False
    End Try
    ' A cancelled new row that held the last number gives it back. For example, counter 30 with
    ' step 10 goes back to 20.
    If dr.RowState = DataRowState.Detached AndAlso lRiga = lCrighe AndAlso lRiga > 0 Then lCrighe -= nIncremContatoreRiga
    CalcolaTotali()
    Return True
  End Function

  ' Refuses the delete of rows that must stay: locked documents, invoices made from a notula.
  Public Overridable Function CorpoTestPreCancella(ByVal nPos As Integer) As Boolean
    Dim drv As DataRowView = RigaVista(nPos, Nothing)
    If drv Is Nothing Then Return True
    Dim strErr As String = ""
    If bDocNonModificabile Then
      strErr = oApp.Tr(Me, 639329088794884248, "Il documento non è modificabile: impossibile cancellare la riga")
    ElseIf strTipoNota = "3" AndAlso CLN__STD.NTSCStr(dttET.Rows(0)!et_tipork) = "1" Then
      strErr = oApp.Tr(Me, 639329088795039891, "Le righe di una fattura generata da avviso di parcella/notula non possono essere cancellate")
    ElseIf CLN__STD.NTSCStr(dttET.Rows(0)!et_flcont) = "S" Then
      strErr = oApp.Tr(Me, 639329088795196458, "Il documento è contabilizzato: impossibile cancellare la riga")
    End If
    If strErr = "" Then Return True
    oApp.MsgBoxErr(strErr)
    Return False
  End Function
#End Region

#Region "Totals"
  Private Shared Sub Somma(ByVal d As Dictionary(Of Integer, Decimal), ByVal nCod As Integer, ByVal dVal As Decimal)
    ' Adds to the code's running total, starting it at the first value.
    If d.ContainsKey(nCod) Then d(nCod) += dVal Else d(nCod) = dVal
  End Sub

  ' Totals from rows and header: fees (C), general expenses (S and et_perspegen %), fund (K and et_cascom %), advanced expenses (N, T), stamp duty, collection expenses, taxable and VAT per code, total, withholding, Enasarco, advances, to pay, remainder. Writes the et_ totals and raises AggTotali.
  Public Overridable Function CalcolaTotali() As Boolean
    If dttET.Rows.Count = 0 Then Return False
    ' Raised before the totals are computed.
    ThrowRemoteEvent("Enasarco..:")
    Dim drT As DataRow = dttET.Rows(0)
    ' An exemption code on the header replaces the VAT code of every row.
    Dim nEsenz As Integer = CLN__STD.NTSCInt(drT!et_codese)
    Dim dCompIva As New Dictionary(Of Integer, Decimal)
    Dim dSpeIva As New Dictionary(Of Integer, Decimal)
    Dim dImpIva As New Dictionary(Of Integer, Decimal)
    Dim dAccIva As New Dictionary(Of Integer, Decimal)
    Dim dCompens, dSpegen, dCassa, dAntN, dAntT As Decimal
    For Each dr As DataRow In dttEC.Rows
      If dr.RowState = DataRowState.Deleted OrElse CLN__STD.NTSCStr(dr!ec_codvpar).Trim = "" Then Continue For
      Dim dVal As Decimal = CLN__STD.NTSCDec(dr!ec_valore)
      Dim nIva As Integer = If(nEsenz <> 0, nEsenz, CLN__STD.NTSCInt(dr!ec_codiva))
      ' Take-back of a previous advance invoice: taxable only, outside the bases of expenses, fund and withholding.
      If CLN__STD.NTSCInt(dr!ec_acnum) <> 0 Then
        ' Take-back rows carry negative values: they lower the taxable amount, while dAccIva keeps
        ' the amount taken back as a positive figure.
        Somma(dImpIva, nIva, dVal) : Somma(dAccIva, nIva, -dVal)
        Continue For
      End If
      Select Case CLN__STD.NTSCStr(dr!ec_tiporiga)
        Case "N" : dAntN += dVal
        Case "T" : dAntT += dVal
        Case "S" : dSpegen += dVal : Somma(dSpeIva, nIva, dVal) : Somma(dImpIva, nIva, dVal)
        Case "K" : dCassa += dVal : Somma(dImpIva, nIva, dVal)
        ' Fees are type "C" and any other row type not listed above.
        Case Else : dCompens += dVal : Somma(dCompIva, nIva, dVal) : Somma(dImpIva, nIva, dVal)
      End Select
    Next
    ' General expenses on the fees and the fund on fees plus general expenses, per VAT code.
    Dim dPerSpe As Decimal = If(CLN__STD.NTSCStr(drT!et_flspegen) = "S", CLN__STD.NTSCDec(drT!et_perspegen), 0D)
    Dim dPerCas As Decimal = If(CLN__STD.NTSCStr(drT!et_flcascom) = "S", CLN__STD.NTSCDec(drT!et_cascom), 0D)
    ' The codes come from fee rows and expense rows, so typed expenses also get their fund share.
    Dim lCodici As New List(Of Integer)(dCompIva.Keys.Union(dSpeIva.Keys))
    For Each nIva As Integer In lCodici
      Dim dComp As Decimal = If(dCompIva.ContainsKey(nIva), dCompIva(nIva), 0D)
      ' For example, fees 1000 at 15% give 150 of expenses; a 4% fund on 1000 + 150 gives 46.
      Dim dS As Decimal = CLN__STD.ArrDbl(dComp * dPerSpe / 100, 2)
      Dim dK As Decimal = CLN__STD.ArrDbl((dComp + dS + If(dSpeIva.ContainsKey(nIva), dSpeIva(nIva), 0D)) * dPerCas / 100, 2)
      dSpegen += dS : dCassa += dK
      Somma(dImpIva, nIva, dS + dK)
    Next
    ' VAT per code; amounts at rate 0 and advanced expenses are outside VAT (stamp duty base).
    Dim dTotimpon, dIva, dAccEva As Decimal
    Dim dFuoriIva As Decimal = dAntN + dAntT
    For Each kv As KeyValuePair(Of Integer, Decimal) In dImpIva
      ' Any VAT code that is not found stops the computation before anything is written to the
      ' header.
      Dim o As Object = CLN__DB.Scalar(Nothing, "SELECT tb_aliq FROM tabciva WHERE codditt = @p0 AND tb_codciva = @p1", strDittaCorrente, kv.Key)
      If o Is Nothing Then
        oApp.MsgBoxErr(oApp.Tr(Me, 639329088795353189, "Codice Iva |" & kv.Key.ToString & "| inesistente: impossibile calcolare i totali"))
        Return False
      End If
      Dim dAliq As Decimal = CLN__STD.NTSCDec(o)
      dTotimpon += kv.Value
      ' VAT is rounded per code, then added up.
      dIva += CLN__STD.ArrDbl(kv.Value * dAliq / 100, 2)
      If dAliq = 0 Then dFuoriIva += kv.Value
      ' The advance with its VAT. For example, 500 taken back at 22% adds 610.
      If dAccIva.ContainsKey(kv.Key) Then dAccEva += dAccIva(kv.Key) + CLN__STD.ArrDbl(dAccIva(kv.Key) * dAliq / 100, 2)
    Next
    Dim dBolli As Decimal = 0
    If CLN__STD.NTSCStr(drT!et_flboll) = "S" AndAlso dFuoriIva > 0 Then
      ' The stamp duty of the highest bracket whose lower limit does not exceed the amount outside
      ' VAT.
      dBolli = CLN__STD.NTSCDec(CLN__DB.Scalar(Nothing, "SELECT tb_importo FROM tabbolli WHERE codditt = @p0 AND tb_impda <= @p1 ORDER BY tb_impda DESC LIMIT 1", strDittaCorrente, dFuoriIva))
    End If
    Dim dSpeinc As Decimal = 0
    If CLN__STD.NTSCStr(drT!et_flspinc) = "S" Then
      ' The collection expenses of the header's payment code.
      dSpeinc = CLN__STD.NTSCDec(CLN__DB.Scalar(Nothing, "SELECT tb_speinc FROM tabpaga WHERE codditt = @p0 AND tb_codpaga = @p1", strDittaCorrente, CLN__STD.NTSCInt(drT!et_codpaga)))
    End If
    Dim dTotdoc As Decimal = dTotimpon + dIva + dAntN + dAntT + dBolli + dSpeinc
    dBaseCascom = dCompens + dSpegen
    ' For example, fees plus expenses of 1150 at et_percomp 100% give a base of 1150; a 20% rate
    ' (et_perrite, in the next step) gives 230 of withholding.
    dBaseRit = CLN__STD.ArrDbl(dBaseCascom * CLN__STD.NTSCDec(drT!et_percomp) / 100, 2)
    Dim dRitenuta As Decimal = CLN__STD.ArrDbl(dBaseRit * CLN__STD.NTSCDec(drT!et_perrite) / 100, 2)
    ' Enasarco is reckoned on fees only, at the document's percentage.
    Dim dEnasarco As Decimal = CLN__STD.ArrDbl(dCompens * dPercEnasarcoDOC / 100, 2)
    ' Expenses advanced by the customer are already paid by the customer.
    Dim dDaPagare As Decimal = dTotdoc - dRitenuta - dEnasarco - dAntT
    dTotDaPagare = dDaPagare
    ' What is still due after the amounts paid and the allowance.
    Dim dRimanenza As Decimal = dDaPagare - CLN__STD.NTSCDec(drT!et_pagato) - CLN__STD.NTSCDec(drT!et_abbuono)

    bCarica = True
    Try
      ' Pairs of column name and value. Note that the fund goes into et_nonsoggiva, and both kinds
      ' of advanced expenses go into et_nonsogg.
      Dim aTot() As Object = {"et_compens", dCompens, "et_spegen", dSpegen, "et_nonsoggiva", dCassa, "et_nonsogg", dAntN + dAntT, _
                              "et_bolli", dBolli, "et_speinc", dSpeinc, "et_totimpon", dTotimpon, "et_totimp", dIva, "et_totdoc", dTotdoc, _
                              "et_ritenut", dRitenuta, "et_altriprev", dEnasarco, "et_totaccscal", dAccIva.Values.Sum(), "et_totacceva", dAccEva}
      For i As Integer = 0 To aTot.Length - 1 Step 2
        ' Written only when different, so an untouched document stays unchanged.
        If CLN__STD.NTSCDec(drT(CStr(aTot(i)))) <> CDec(aTot(i + 1)) Then drT(CStr(aTot(i))) = aTot(i + 1)
      Next
    Finally
      bCarica = False
    End Try
    ' Five values joined by "§": taxable, VAT, withholding base, to pay, remainder.
    ThrowRemoteEvent("AggTotali.:" & String.Join("§", New String() {dTotimpon.ToString, dIva.ToString, dBaseRit.ToString, dDaPagare.ToString, dRimanenza.ToString}))
    Return True
  End Function
#End Region
End Class
