' Stand-in for the ERP's menu program (stubs/), the host that loads child windows: it hands
' them the application object, keeps the settings in the database, validates codes against
' their tables and answers the licence (module) flags. The module flags answer 0, no optional
' module: only a test may set another answer through SetModuliTest.
Partial Public Class CLE__MENU
  Public App As CLE__APP
  Public oCleComm As Object = Nothing
  Private nModuliDitta As Integer = 0
  Private nModuliExtDitta As Integer = 0

  Public Sub New(ByVal oApp As CLE__APP)
    App = oApp
    App.oMenu = Me
  End Sub

  ''' <summary>For tests only: the module flags that ModuliDittaDitt and ModuliExtDittaDitt answer.</summary>
  Public Sub SetModuliTest(ByVal nModuli As Integer, ByVal nModuliExt As Integer)
    nModuliDitta = nModuli
    nModuliExtDitta = nModuliExt
  End Sub

  Public Overridable Function ModuliDittaDitt(ByVal strDitta As String) As Integer
    Return nModuliDitta
  End Function

  Public Overridable Function ModuliExtDittaDitt(ByVal strDitta As String) As Integer
    Return nModuliExtDitta
  End Function

  ''' <summary>The business entities run in this process: no remote server.</summary>
  Public Overridable Function Remoting(ByVal strDll As String, ByRef strServer As String, ByRef strPort As String) As Boolean
    strServer = "" : strPort = ""
    Return False
  End Function

#Region "Settings (table settings)"
  Public Overridable Function GetSettingBusDitt(ByVal strDitta As String, ByVal strProg As String, ByVal strSez As String, ByVal strSottoSez As String, _
                                                ByVal strChiave As String, ByVal strDefault As String, ByVal strProfilo As String, ByVal strDefaultProfilo As String) As String
    ' The company's own value first, else the one saved for every company (codditt ' '); sections and keys in any case.
    Dim dt As DataTable = CLN__DB.Query("SELECT valore FROM settings WHERE codditt IN (@p0, ' ') AND prog = @p1 AND upper(sezione) = upper(@p2) AND sottosez = @p3 AND upper(chiave) = upper(@p4) AND profilo = @p5 " & _
                                        "ORDER BY codditt DESC", strDitta, strProg, strSez, strSottoSez, strChiave, strProfilo)
    If dt.Rows.Count = 0 Then Return strDefault
    Return dt.Rows(0)(0).ToString
  End Function

  Public Overridable Function GetSettingBus(ByVal strProg As String, ByVal strSez As String, ByVal strSottoSez As String, ByVal strChiave As String, _
                                            ByVal strDefault As String, ByVal strProfilo As String, ByVal strDefaultProfilo As String) As String
    Return GetSettingBusDitt(" ", strProg, strSez, strSottoSez, strChiave, strDefault, strProfilo, strDefaultProfilo)
  End Function

  Public Overridable Sub SaveSettingBus(ByVal strProg As String, ByVal strSez As String, ByVal strSottoSez As String, ByVal strChiave As String, _
                                        ByVal strValore As String, ByVal strProfilo As String, ByVal strTipo As String, ByVal strOpz1 As String, ByVal strOpz2 As String)
    CLN__DB.Exec("INSERT INTO settings (codditt, prog, sezione, sottosez, chiave, profilo, valore) VALUES (' ', @p0, @p1, @p2, @p3, @p4, @p5) " & _
                 "ON CONFLICT (codditt, prog, sezione, sottosez, chiave, profilo) DO UPDATE SET valore = EXCLUDED.valore", _
                 strProg, strSez, strSottoSez, strChiave, strProfilo, strValore)
  End Sub
#End Region

#Region "Codes and their tables"
  ''' <summary>Table of each coded-field table number: table, code column, description column, filter column.</summary>
  Public Shared ReadOnly TabelleNum As New Dictionary(Of Integer, String()) From {
    {3, {"ANAGRA", "an_conto", "an_descr1", ""}}, {8, {"DESTDIV", "dd_coddest", "dd_nomdest", "dd_conto"}},
    {10, {"COMMESS", "co_comme", "co_descr1", ""}}, {11, {"SUBCOMM", "sc_subcomm", "sc_descr", "sc_comme"}},
    {12, {"ANAGRA", "an_conto", "an_descr1", ""}}, {48, {"TABABI", "tb_codabi", "tb_desabi", ""}},
    {49, {"TABCAB", "tb_codcab", "tb_descab", "tb_codabi"}}, {62, {"TABBANC", "tb_codbanc", "tb_desbanc", ""}},
    {88, {"TABCAUR", "tb_codcaur", "tb_descaur", ""}}, {97, {"TABCENA", "tb_codcena", "tb_descena", ""}},
    {99, {"TABCFAM", "tb_codcfam", "tb_descfam", ""}}, {110, {"TABCIVA", "tb_codciva", "tb_desciva", ""}},
    {128, {"TABCONT", "tb_codcont", "tb_descont", ""}}, {215, {"TABPAGA", "tb_codpaga", "tb_despaga", ""}},
    {248, {"TABRTAC", "tb_codrtac", "tb_desrtac", ""}}, {283, {"TABTPBF", "tb_codtpbf", "tb_destpbf", ""}},
    {305, {"TABVPAR", "tb_codvpar", "tb_desvpar", ""}}}

  ''' <summary>Code, description and filter columns of a table named by ValCodiceDb.</summary>
  Public Shared Function TabellaPerNome(ByVal strTabella As String) As String()
    For Each a As String() In TabelleNum.Values
      If a(0) = strTabella.ToUpper Then Return a
    Next
    Return Nothing
  End Function

  ''' <summary>
  ''' Looks the code up in the named table of the company: dttOut gets its row (none when the
  ''' code does not exist) and strDescr its description. strTipo "N" for numeric codes, "S" for
  ''' text codes; strFiltro1 restricts the tables that hang under another code (destinations
  ''' under the customer, sub-jobs under the job, CAB under the ABI).
  ''' </summary>
  Public Overridable Function ValCodiceDb(ByVal strCodice As String, ByVal strDitta As String, ByVal strTabella As String, ByVal strTipo As String, _
                                          ByRef strDescr As String, ByRef dttOut As DataTable, _
                                          ByVal strFiltro1 As String, ByVal strFiltro2 As String, ByVal strFiltro3 As String) As Boolean
    Dim a As String() = TabellaPerNome(strTabella)
    If a Is Nothing Then Throw New ArgumentException("Tabella sconosciuta: " & strTabella)
    Dim oCod As Object = If(strTipo = "N", CType(CLN__STD.NTSCInt(strCodice), Object), CType(strCodice, Object))
    Dim strSql As String = "SELECT * FROM " & a(0) & " WHERE codditt = @p0 AND " & a(1) & " = @p1"
    Dim dt As DataTable
    If a(3) <> "" AndAlso strFiltro1 <> "" Then
      dt = CLN__DB.Query(strSql & " AND " & a(3) & " = @p2", strDitta, oCod, CLN__STD.NTSCInt(strFiltro1))
    Else
      dt = CLN__DB.Query(strSql, strDitta, oCod)
    End If
    If dttOut Is Nothing Then dttOut = New DataTable
    dttOut.Clear()
    dttOut.Merge(dt)
    strDescr = If(dt.Rows.Count > 0, dt.Rows(0)(a(2)).ToString, "")
    Return dt.Rows.Count > 0
  End Function
#End Region

  ''' <summary>Decimals of the currency (0 is the company's currency).</summary>
  Public Overridable Function TrovaNdec(ByVal nValuta As Integer) As Integer
    Return 2
  End Function

  ''' <summary>Financial year of a date: the calendar year.</summary>
  Public Overridable Function EscompFromDate(ByVal strDitta As String, ByVal dtData As Date, ByRef lEscomp As Integer, ByVal oPar As Object) As Boolean
    lEscomp = dtData.Year
    Return True
  End Function
End Class
