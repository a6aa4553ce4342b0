' Test helpers: a fresh database for each test, the application object whose message boxes and
' dialogs a test answers, and FRMPABOLL opened the way the host example opens it. Every form
' call runs on one UI thread with its message loop.

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class TestApp
  Inherits CLE__APP
  Public Messaggi As New List(Of String)
  Public Risposte As New Queue(Of DialogResult)
  Public Input As New Queue(Of String)
  ''' <summary>Answers the dialogs the window opens; Nothing fails the test on any dialog.</summary>
  Public OnModal As Func(Of FRM__CHIL, DialogResult)

  Public Overrides Sub MsgBoxErr(ByVal strMsg As String)
    Messaggi.Add("ERR:" & strMsg)
  End Sub
  Public Overrides Sub MsgBoxInfo(ByVal strMsg As String)
    Messaggi.Add("INFO:" & strMsg)
  End Sub
  Public Overrides Function MsgBoxInfoYesNo_DefYes(ByVal strMsg As String) As DialogResult
    Messaggi.Add("ASK:" & strMsg)
    Return If(Risposte.Count > 0, Risposte.Dequeue(), DialogResult.Yes)
  End Function
  Public Overrides Function MsgBoxInfoYesNoCancel_DefYes(ByVal strMsg As String) As DialogResult
    Return MsgBoxInfoYesNo_DefYes(strMsg)
  End Function
  Public Overrides Function InputBoxNew(ByVal strMsg As String, ByVal strDefault As String, ByVal bPassword As Boolean) As String
    Messaggi.Add("INPUT:" & strMsg)
    Return If(Input.Count > 0, Input.Dequeue(), "")
  End Function
  Public Overrides Function ShowModal(ByVal frm As FRM__CHIL) As DialogResult
    If OnModal Is Nothing Then Throw New InvalidOperationException("Dialog not answered: " & frm.GetType.Name)
    Return OnModal(frm)
  End Function
  Public Function Errori() As List(Of String)
    Return Messaggi.Where(Function(s) s.StartsWith("ERR:")).ToList()
  End Function
End Class

Public Module Ui
  Private ctl As Control
  Private pronto As New ManualResetEvent(False)
  Private uiThread As Thread

  ''' <summary>Starts the UI thread once (not from a type initializer: the thread reads this module).</summary>
  Private Sub Avvia()
    If ctl IsNot Nothing Then Return
    Dim t As New Thread(Sub()
                          Dim c As New Control
                          Dim h As IntPtr = c.Handle
                          ctl = c
                          pronto.Set()
                          Application.Run()
                          c.Dispose()
                        End Sub)
    t.IsBackground = True
    t.SetApartmentState(ApartmentState.STA)
    t.Start()
    pronto.WaitOne()
    uiThread = t
    AddHandler AppDomain.CurrentDomain.DomainUnload, AddressOf Ferma
    CLN__DB.ConnectionString = If(Environment.GetEnvironmentVariable("SYTAVAN_TEST_DB"), _
      "Host=localhost;Username=sytavan;Password=sytavan;Database=sytavan_test")
  End Sub

  ''' <summary>Ends the message loop before the runner unloads the tests, so no window is painting
  ''' while the UI thread is aborted (that made the unload time out now and then).</summary>
  Private Sub Ferma(ByVal sender As Object, ByVal e As EventArgs)
    Run(Sub()
          For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
          Next
          Application.ExitThread()
        End Sub)
    uiThread.Join(5000)
  End Sub

  ''' <summary>Runs the test body on the UI thread; its exceptions reach the test.</summary>
  Public Sub Run(ByVal a As Action)
    Avvia()
    Dim err As Exception = Nothing
    ctl.Invoke(New MethodInvoker(Sub()
                                   Try
                                     a()
                                   Catch ex As Exception
                                     err = ex
                                   End Try
                                 End Sub))
    If err IsNot Nothing Then Throw New Exception(err.Message, err)
  End Sub

  Public Sub Pump()
    For i As Integer = 1 To 10
      Application.DoEvents()
    Next
  End Sub

  ''' <summary>The schema and the demo data again, on an empty database.</summary>
  Public Sub ResetDb()
    Dim sql As String = "DROP SCHEMA public CASCADE; CREATE SCHEMA public; " & Risorsa("schema.sql") & vbLf & Risorsa("demo.sql")
    CLN__DB.Exec(sql)
  End Sub

  Private Function Risorsa(ByVal strNome As String) As String
    Using s As IO.Stream = GetType(FRMPABOLL).Assembly.GetManifestResourceStream(strNome), r As New IO.StreamReader(s)
      Return r.ReadToEnd()
    End Using
  End Function

  ''' <summary>Opens FRMPABOLL as the host example does, on a fresh database.</summary>
  Public Function Apri(ByVal app As TestApp, Optional ByVal strParam As String = Nothing) As FRMPABOLL
    ResetDb()
    Return Riapri(app, strParam)
  End Function

  ''' <summary>Opens FRMPABOLL as the host example does, on the database as it is.</summary>
  Public Function Riapri(ByVal app As TestApp, Optional ByVal strParam As String = Nothing) As FRMPABOLL
    Dim oMenu As New CLE__MENU(app)
    Dim oParam As CLE__CLDP = Nothing
    If strParam IsNot Nothing Then oParam = New CLE__CLDP With {.strParam = strParam}
    Dim frm As New FRMPABOLL
    If Not frm.Init(oMenu, oParam, app.Ditta) Then Throw New Exception("Init failed: " & String.Join("; ", app.Messaggi))
    frm.Show()
    Pump()
    Return frm
  End Function
End Module

Public Module Azioni
  ''' <summary>Types a value in a field of the window and leaves it, as a user does (typing is not setting Text).</summary>
  Public Sub Scrivi(ByVal frm As FRM__CHIL, ByVal ctl As TextBox, ByVal strTesto As String)
    ctl.Focus()
    ctl.SelectAll() : ctl.SelectedText = strTesto
    frm.ValidaLastControl()
    Pump()
  End Sub

  ''' <summary>A new invoice (type 1) of the customer, typed in the customer field.</summary>
  Public Sub NuovaFattura(ByVal frm As FRMPABOLL, ByVal strConto As String)
    frm.cbTipoDoc.SelectedValue = "1"
    frm.tlbNuovo.PerformClick()
    Scrivi(frm, frm.edEt_conto, strConto)
  End Sub

  ''' <summary>Opens a saved document of the year and series shown, by type and number.</summary>
  Public Sub ApriDoc(ByVal frm As FRMPABOLL, ByVal strTipo As String, ByVal lNum As Integer)
    frm.cbTipoDoc.SelectedValue = strTipo
    frm.edNumDoc.Text = lNum.ToString
    frm.tlbApri.PerformClick()
    Pump()
  End Sub

  ''' <summary>Enters a row in the grid of the "Righe" tab: column field names and values in pairs.</summary>
  Public Function Riga(ByVal frm As FRMPABOLL, ByVal ParamArray valori() As Object) As Boolean
    frm.tsBoll.SelectedTabPageIndex = 1
    Pump()
    frm.grRighe.Focus()
    frm.grvRighe.NTSNuovo("")
    For i As Integer = 0 To valori.Length - 1 Step 2
      frm.grvRighe.FocusedColumn = frm.grvRighe.Columns(CStr(valori(i)))
      frm.grvRighe.SetFocusedValue(valori(i + 1))
    Next
    Return frm.grvRighe.UpdateCurrentRow()
  End Function

  Public Function Valore(ByVal strSql As String, ByVal ParamArray args() As Object) As Object
    Return CLN__DB.Scalar(Nothing, strSql, args)
  End Function
End Module
