' Stand-in for the menu's launching of other ERP programs (RunChild, RunZoomNet) and for the report engine
' (ReportPEInit, PESetFormula, PESetSelectionFormula, ReportPEVai, ReportImposta): programs are not rebuilt.
' Each call is recorded (ChiamateProgrammi, LavoriStampa) and shown in a plain window (a modal program
' called with a parameter object in one where the user fills in its fields); print jobs are written as text
' files to CartellaStampe. The help of a program (Guida) is a plain window too.

Partial Public Class CLE__MENU
  ''' <summary>False (tests) keeps the stand-in from opening its windows.</summary>
  Public Shared MostraFinestre As Boolean = True
  ''' <summary>Folder of the print jobs: SYTAVAN_OUTPUT, else sytavan_output under the temp folder.</summary>
  Public Shared CartellaStampe As String = If(Environment.GetEnvironmentVariable("SYTAVAN_OUTPUT"), Path.Combine(Path.GetTempPath(), "sytavan_output"))
  ''' <summary>Choice of a company in the companies zoom (table with codditt, descrizione; current code); returns the code or "".</summary>
  Public Shared ScegliDitta As Func(Of DataTable, String, String) = AddressOf ScegliDittaFinestra
  ''' <summary>Printer setup dialog: the name of the printer chosen, "" when cancelled; a test may replace it.</summary>
  Public Shared ScegliStampante As Func(Of IWin32Window, String) = Function(w)
                                                                     Using dlg As New PrintDialog With {.UseEXDialog = True}
                                                                       Return If(dlg.ShowDialog(w) = DialogResult.OK, dlg.PrinterSettings.PrinterName, "")
                                                                     End Using
                                                                   End Function

  Public Class ChiamataProgramma
    Public strTipo As String = "RunChild"
    Public strDll As String = "", strClasse As String = "", strTitolo As String = "", strDitta As String = "", strNomProg As String = ""
    Public oParam As CLE__CLDP
    Public strParam As String = ""
    Public bModale As Boolean
    ''' <summary>Text of the call and its parameters, as they were when the program was called.</summary>
    Public strTesto As String = ""
  End Class

  Public Class LavoroStampa
    Public nJob As Integer
    Public strDitta As String = "", strProg As String = "", strTipo As String = "", strReport As String = "", strTitolo As String = ""
    Public nDestin As Integer, nCopie As Integer = 1
    Public strSelezione As String = ""
    Public Formule As New List(Of KeyValuePair(Of String, String))
    Public strStampante As String = ""
    ''' <summary>File written by ReportPEVai (empty until then).</summary>
    Public strFile As String = ""
    Public Function Formula(ByVal strNome As String) As String
      For Each kv As KeyValuePair(Of String, String) In Formule
        If kv.Key.Equals(strNome, StringComparison.OrdinalIgnoreCase) Then Return kv.Value
      Next
      Return Nothing
    End Function
  End Class

  Public ChiamateProgrammi As New List(Of ChiamataProgramma)
  ''' <summary>Every job of ReportPEInit, in order; strFile is set once ReportPEVai wrote it.</summary>
  Public LavoriStampa As New List(Of LavoroStampa)
  ''' <summary>Printer chosen in the printer setup ("" none), named in the next jobs.</summary>
  Public strStampante As String = ""
  Private Shared nUltimoJob As Integer = 0

#Region "Other programs"
  Public Overridable Sub RunChild(ByVal strDll As String, ByVal strClass As String, ByVal strTitolo As String, ByVal strDitta As String, ByVal strX As String, _
                                  ByVal strNomProg As String, ByRef oParam As CLE__CLDP, ByVal strParam As String, ByVal bModale As Boolean, ByVal bX As Boolean)
    RegistraChiamata("RunChild", strDll, strClass, strTitolo, strDitta, strNomProg, oParam, strParam, bModale, Not bModale OrElse oParam Is Nothing)
    If bModale AndAlso oParam IsNot Nothing AndAlso MostraFinestre Then ChiediParametri(strClass & " (programma non disponibile)", oParam)
  End Sub

  ''' <summary>
  ''' The window of a modal program called with a parameter object: its fields (flags as check boxes, named as the
  ''' fields) for the user to fill in; OK puts them back into oParam, Cancel leaves it as it was.
  ''' </summary>
  Private Sub ChiediParametri(ByVal strTitolo As String, ByVal oParam As CLE__CLDP)
    Using frm As New FRM__CHIL With {.oApp = App, .oMenu = Me, .Text = strTitolo, .ClientSize = New Size(420, 560)}
      Dim campi As FieldInfo() = GetType(CLE__CLDP).GetFields().Where(Function(fi) fi.FieldType IsNot GetType(Object)).ToArray
      For i As Integer = 0 To campi.Length - 1
        Dim v As Object = campi(i).GetValue(oParam)
        Dim ctl As Control = If(TypeOf v Is Boolean, New CheckBox With {.Checked = CBool(v)}, CType(New TextBox With {.Text = Testo(v)}, Control))
        ctl.Name = campi(i).Name : ctl.SetBounds(110, 10 + i * 26, 300, 22)
        frm.Controls.Add(New Label With {.Text = campi(i).Name, .Bounds = New Rectangle(10, 13 + i * 26, 95, 20)})
        frm.Controls.Add(ctl)
      Next
      Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Bounds = New Rectangle(250, 20 + campi.Length * 26, 75, 25)}
      Dim ko As New Button With {.Text = "Annulla", .DialogResult = DialogResult.Cancel, .Bounds = New Rectangle(335, 20 + campi.Length * 26, 75, 25)}
      frm.Controls.AddRange(New Control() {ok, ko})
      frm.AcceptButton = ok : frm.CancelButton = ko
      If frm.ShowDialog() <> DialogResult.OK Then Return
      For Each fi As FieldInfo In campi
        Dim ctl As Control = frm.Controls(fi.Name)
        fi.SetValue(oParam, If(TypeOf ctl Is CheckBox, CType(ctl, CheckBox).Checked, Convert.ChangeType(If(ctl.Text = "" AndAlso fi.FieldType IsNot GetType(String), "0", ctl.Text), fi.FieldType, CultureInfo.InvariantCulture)))
      Next
    End Using
  End Sub

  ''' <summary>Help of a program (F1 in its window): a plain window naming the program and the field it was asked from.</summary>
  Public Overridable Sub Guida(ByVal strProg As String, ByVal strCampo As String)
    Dim strTesto As String = "Guida del programma " & strProg & vbCrLf & "Campo: " & strCampo & vbCrLf
    ChiamateProgrammi.Add(New ChiamataProgramma With {.strTipo = "Guida", .strClasse = strProg, .strParam = strCampo, .strTesto = strTesto})
    MostraTesto("Guida - " & strProg, strTesto)
  End Sub

  ''' <summary>Zooms of other programs; FRM__HLDI (companies) lets the user choose a company and puts it in oParam.Ditta.</summary>
  Public Overridable Sub RunZoomNet(ByVal strDll As String, ByVal strClass As String, ByVal strX As String, ByVal strNomProg As String, _
                                    ByVal strTitolo As String, ByVal strDitta As String, ByRef oParam As CLE__CLDP)
    Dim c As ChiamataProgramma = RegistraChiamata("RunZoomNet", strDll, strClass, strTitolo, strDitta, strNomProg, oParam, "", True, strClass.ToUpper <> "FRM__HLDI")
    If strClass.ToUpper <> "FRM__HLDI" OrElse oParam Is Nothing Then Return
    Dim strScelta As String = ScegliDitta(ElencoDitte(), strDitta)
    If strScelta <> "" Then oParam.Ditta = strScelta
    c.strTesto &= "Ditta scelta: " & strScelta & vbCrLf
  End Sub

  ''' <summary>The companies (codditt, descrizione): those the settings name.</summary>
  Public Shared Function ElencoDitte() As DataTable
    Return CLN__DB.Query("SELECT DISTINCT codditt, codditt AS descrizione FROM settings WHERE codditt <> ' ' ORDER BY codditt")
  End Function

  Private Function RegistraChiamata(ByVal strTipo As String, ByVal strDll As String, ByVal strClass As String, ByVal strTitolo As String, ByVal strDitta As String, _
                                    ByVal strNomProg As String, ByVal oParam As CLE__CLDP, ByVal strParam As String, ByVal bModale As Boolean, _
                                    Optional ByVal bMostra As Boolean = True) As ChiamataProgramma
    Dim c As New ChiamataProgramma With {.strTipo = strTipo, .strDll = strDll, .strClasse = strClass, .strTitolo = strTitolo, .strDitta = strDitta, _
                                         .strNomProg = strNomProg, .oParam = oParam, .strParam = strParam, .bModale = bModale}
    c.strTesto = strTipo & " " & strDll & "." & strClass & If(strTitolo <> "", " - " & strTitolo, "") & vbCrLf & _
                 "Ditta: " & strDitta & vbCrLf & "Programma: " & strNomProg & vbCrLf & "Parametro: " & strParam & vbCrLf & _
                 "oParam: " & If(oParam Is Nothing, "(nessuno)", vbCrLf & Descrivi(oParam, "  ")) & vbCrLf
    ChiamateProgrammi.Add(c)
    If bMostra Then MostraTesto(strClass & " (programma non disponibile)", c.strTesto)
    Return c
  End Function

  ''' <summary>Text of a parameter: fields of the carriers, rows of a table, name and text of a window.</summary>
  Public Shared Function Descrivi(ByVal o As Object, ByVal strRientro As String) As String
    If o Is Nothing Then Return strRientro & "(nessuno)"
    If TypeOf o Is DataTable Then
      Dim dt As DataTable = CType(o, DataTable)
      Dim sb As New System.Text.StringBuilder(strRientro & "DataTable " & dt.TableName & " (" & dt.Rows.Count & " righe)")
      For Each dr As DataRow In dt.Rows
        sb.Append(vbCrLf & strRientro & "  " & String.Join("; ", dt.Columns.Cast(Of DataColumn).Select(Function(col) col.ColumnName & "=" & Testo(dr(col)))))
      Next
      Return sb.ToString
    End If
    If TypeOf o Is Control Then Return strRientro & o.GetType.Name & " " & CType(o, Control).Name & " """ & CType(o, Control).Text & """"
    If o.GetType.Namespace <> GetType(CLE__MENU).Namespace Then Return strRientro & Testo(o)
    Dim righe As New List(Of String)
    For Each fi As FieldInfo In o.GetType.GetFields(BindingFlags.Instance Or BindingFlags.Public)
      Dim v As Object = fi.GetValue(o)
      If fi.Name.StartsWith("ctlPar") Then
        righe.Add(strRientro & fi.Name & ":" & If(v Is Nothing, " (nessuno)", vbCrLf & Descrivi(v, strRientro & "  ")))
      Else
        righe.Add(strRientro & fi.Name & " = " & If(TypeOf v Is DataTable, vbCrLf & Descrivi(v, strRientro & "  "), Testo(v)))
      End If
    Next
    Return String.Join(vbCrLf, righe)
  End Function

  Private Shared Function Testo(ByVal v As Object) As String
    If v Is Nothing OrElse IsDBNull(v) Then Return ""
    If TypeOf v Is IFormattable Then Return CType(v, IFormattable).ToString(Nothing, CultureInfo.InvariantCulture)
    Return v.ToString
  End Function

  ''' <summary>Shows the text in a plain, non-modal window (none when MostraFinestre is False).</summary>
  Public Shared Sub MostraTesto(ByVal strTitolo As String, ByVal strTesto As String)
    If Not MostraFinestre Then Return
    Dim frm As New Form With {.Text = strTitolo, .Size = New Size(640, 480), .StartPosition = FormStartPosition.CenterScreen}
    Dim tb As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both, .WordWrap = False, .Dock = DockStyle.Fill, _
                                .Font = New Font(FontFamily.GenericMonospace, 9), .Text = strTesto.Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf)}
    frm.Controls.Add(tb)
    frm.Show()
  End Sub

  ''' <summary>The companies in a list: double click or OK chooses, Cancel gives "".</summary>
  Private Shared Function ScegliDittaFinestra(ByVal dt As DataTable, ByVal strCorrente As String) As String
    Using frm As New Form, lv As New ListBox, ok As New Button, ko As New Button
      frm.Text = "Zoom ditte" : frm.ClientSize = New Size(400, 300) : frm.StartPosition = FormStartPosition.CenterScreen
      lv.SetBounds(10, 10, 380, 245) : lv.DisplayMember = "Value"
      For Each dr As DataRow In dt.Rows
        Dim i As Integer = lv.Items.Add(New KeyValuePair(Of String, String)(dr("codditt").ToString, dr("codditt").ToString & " - " & dr("descrizione").ToString))
        If dr("codditt").ToString = strCorrente Then lv.SelectedIndex = i
      Next
      ok.Text = "OK" : ok.DialogResult = DialogResult.OK : ok.SetBounds(230, 265, 75, 25)
      ko.Text = "Annulla" : ko.DialogResult = DialogResult.Cancel : ko.SetBounds(315, 265, 75, 25)
      AddHandler lv.DoubleClick, Sub() frm.DialogResult = DialogResult.OK
      frm.Controls.AddRange(New Control() {lv, ok, ko})
      frm.AcceptButton = ok : frm.CancelButton = ko
      If frm.ShowDialog() <> DialogResult.OK OrElse lv.SelectedItem Is Nothing Then Return ""
      Return CType(lv.SelectedItem, KeyValuePair(Of String, String)).Key
    End Using
  End Function
#End Region

#Region "Report engine"
  ''' <summary>
  ''' Prepares the print of a report: one job per report file of the settings (prog strProg, section strSezione,
  ''' sub-section the document type, else "."): keys Report (files, ";"-separated; default strReport), Copie,
  ''' Selezione (selection template) and Formula1, Formula2, ... ("NAME=expression"). Returns the job array:
  ''' column 1..N one per job; row 0 job number, 1 report file, 2 selection template, 3-12 formula names,
  ''' 13-22 their expressions.
  ''' </summary>
  Public Overridable Function ReportPEInit(ByVal strDitta As String, ByVal oForm As Object, ByVal strProg As String, ByVal strSezione As String, _
                                           ByVal strTipo As String, ByVal nX As Integer, ByVal nDestin As Integer, ByVal strReport As String, _
                                           ByVal bX As Boolean, ByVal strTitolo As String, ByVal bY As Boolean) As Object
    Dim imp = Function(strChiave As String, strDefault As String) _
      GetSettingBusDitt(strDitta, strProg, strSezione, strTipo, strChiave, _
                        GetSettingBusDitt(strDitta, strProg, strSezione, ".", strChiave, strDefault, " ", strDefault), " ", strDefault)
    Dim reports As String() = imp("Report", strReport).Split(";"c).Select(Function(s) s.Trim).Where(Function(s) s <> "").ToArray
    If reports.Length = 0 Then reports = {strReport}
    Dim strSel As String = imp("Selezione", "")
    Dim nCopie As Integer = Math.Max(1, CLN__STD.NTSCInt(imp("Copie", "1")))
    Dim formule As New List(Of String())
    For k As Integer = 1 To 10
      Dim f As String = imp("Formula" & k, "")
      If f.IndexOf("="c) < 1 Then Exit For
      formule.Add({f.Substring(0, f.IndexOf("="c)).Trim, f.Substring(f.IndexOf("="c) + 1)})
    Next
    Dim a(22, reports.Length) As Object
    For r As Integer = 0 To 22 : a(r, 0) = "" : Next
    For i As Integer = 1 To reports.Length
      nUltimoJob += 1
      LavoriStampa.Add(New LavoroStampa With {.nJob = nUltimoJob, .strDitta = strDitta, .strProg = strProg, .strTipo = strTipo, .strReport = reports(i - 1), _
                                             .strTitolo = strTitolo, .nDestin = nDestin, .nCopie = nCopie, _
                                             .strStampante = strStampante})
      a(0, i) = nUltimoJob : a(1, i) = reports(i - 1) : a(2, i) = strSel
      For k As Integer = 0 To 9
        a(3 + k, i) = If(k < formule.Count, formule(k)(0), "")
        a(13 + k, i) = If(k < formule.Count, formule(k)(1), "")
      Next
    Next
    Return a
  End Function

  Private Function Lavoro(ByVal nJob As Integer) As LavoroStampa
    Return LavoriStampa.FirstOrDefault(Function(l) l.nJob = nJob)
  End Function

  ''' <summary>Sets a formula of the job (a formula of the same name is replaced). 1 done, 0 unknown job.</summary>
  Public Overridable Function PESetFormula(ByVal nJob As Integer, ByVal strName As String, ByVal strValue As String) As Integer
    Dim l As LavoroStampa = Lavoro(nJob)
    If l Is Nothing Then Return 0
    l.Formule.RemoveAll(Function(kv) kv.Key.Equals(strName, StringComparison.OrdinalIgnoreCase))
    l.Formule.Add(New KeyValuePair(Of String, String)(strName, strValue))
    Return 1
  End Function

  Public Overridable Function PESetSelectionFormula(ByVal nJob As Integer, ByVal strFormula As String) As Integer
    Dim l As LavoroStampa = Lavoro(nJob)
    If l Is Nothing Then Return 0
    l.strSelezione = strFormula
    Return 1
  End Function

  ''' <summary>
  ''' Hands the finished job on: writes it to CartellaStampe\&lt;prog&gt;_&lt;yyyyMMdd_HHmmss_fff&gt;_&lt;job&gt;.txt and, for the
  ''' preview (ENUM_STAMPA.Video), shows it in a window. 1 done, 0 unknown job.
  ''' </summary>
  Public Overridable Function ReportPEVai(ByVal nJob As Integer) As Integer
    Dim l As LavoroStampa = Lavoro(nJob)
    If l Is Nothing Then Return 0
    Dim strDest As String = If(l.nDestin = ENUM_STAMPA.Video, "Video", If(l.nDestin = ENUM_STAMPA.Stampante, "Stampante", l.nDestin.ToString))
    Dim sb As New System.Text.StringBuilder
    sb.AppendLine("Lavoro: " & l.nJob & " - " & l.strTitolo)
    sb.AppendLine("Report: " & l.strReport)
    sb.AppendLine("Programma: " & l.strProg & "  Ditta: " & l.strDitta & "  Tipo documento: " & l.strTipo)
    sb.AppendLine("Destinazione: " & strDest & If(l.strStampante <> "", " (" & l.strStampante & ")", "") & "  Copie: " & l.nCopie)
    sb.AppendLine("Selezione: " & l.strSelezione)
    For Each kv As KeyValuePair(Of String, String) In l.Formule
      sb.AppendLine("Formula " & kv.Key & " = " & kv.Value)
    Next
    Directory.CreateDirectory(CartellaStampe)
    l.strFile = Path.Combine(CartellaStampe, l.strProg & "_" & Now.ToString("yyyyMMdd_HHmmss_fff") & "_" & l.nJob & ".txt")
    File.WriteAllText(l.strFile, sb.ToString)
    If l.nDestin = ENUM_STAMPA.Video Then MostraTesto("Anteprima - " & l.strReport, sb.ToString)
    Return 1
  End Function

  ''' <summary>Printer setup: the chosen printer is kept in strStampante and named in the next jobs; cancel keeps the previous one.</summary>
  Public Overridable Sub ReportImposta(ByVal oForm As Object)
    Try
      Dim strScelta As String = ScegliStampante(TryCast(oForm, IWin32Window))
      If strScelta <> "" Then strStampante = strScelta
    Catch ex As Exception
      CLN__STD.GestError(ex, oForm, "ReportImposta", "", App.ErrorLogFile, True)
    End Try
  End Sub
#End Region
End Class
