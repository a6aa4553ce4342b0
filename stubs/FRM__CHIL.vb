' Stand-in for the ERP framework's child-window base class (stubs/): the application and menu
' objects, binding of the NTS controls to the document tables, creation of dialogs by class name,
' the control rules (Gctl*) and the standard zoom. The menu program shows these windows.

Public Class FRM__CHIL
  Inherits Form

  Public oApp As CLE__APP
  Public oMenu As CLE__MENU
  Public DittaCorrente As String = ""
  Public oScript As Object = Nothing
  Public bRemoting As Boolean = False
  Public strRemoteServer As String = ""
  Public strRemotePort As String = ""
  Public NTSGetDataAutocompletamentoTipork As String = ""
  ''' <summary>Document type whose control rules apply (GctlSetRoules).</summary>
  Public GctlTipoDoc As String = ""
  ''' <summary>Longest document series.</summary>
  Public SerieMaxLen As Integer = 3
  ''' <summary>Pop-up notices of the window (appearance only) and its SmartArt table.</summary>
  Public frmPopup As New NTSAlertControl, frmAuto As New NTSAlertControl
  Public dttSmartArt As New DataTable
  Public NTSLastControlFocussed As Control

  Public Event ActivatedFirst(ByVal sender As Object, ByVal e As EventArgs)
  Private bActivatedFirst As Boolean = False
  Private bEnterNotEmulateTab As Boolean = False

  Public Sub New()
    Me.KeyPreview = True
  End Sub

  Private Sub RaiseActivatedFirst()
    If bActivatedFirst Then Return
    bActivatedFirst = True
    RaiseEvent ActivatedFirst(Me, EventArgs.Empty)
  End Sub

  Protected Overrides Sub OnActivated(ByVal e As EventArgs)
    MyBase.OnActivated(e)
    RaiseActivatedFirst()
  End Sub

  Protected Overrides Sub OnShown(ByVal e As EventArgs)
    MyBase.OnShown(e)
    RaiseActivatedFirst()
  End Sub

  ''' <summary>Enter in an editor moves to the next control, unless a handler just asked not to.</summary>
  Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
    MyBase.OnKeyDown(e)
    If e.KeyCode = Keys.Enter AndAlso Not e.Handled AndAlso TypeOf ActiveControl Is NTSTextBox Then
      If bEnterNotEmulateTab Then
        bEnterNotEmulateTab = False
      Else
        SelectNextControl(ActiveControl, True, True, True, True)
      End If
    End If
  End Sub

  ''' <summary>F1 opens the program's help at the focused field.</summary>
  Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
    If keyData <> Keys.F1 Then Return MyBase.ProcessCmdKey(msg, keyData)
    oMenu.Guida(Name, If(NTSFindControlForZoom(), ActiveControl)?.Name)
    Return True
  End Function

  Public Sub NTSKeyDownEnterNotEmulateTabNow()
    bEnterNotEmulateTab = True
  End Sub

  ''' <summary>Dialogs are shown through the application object, so that a test can answer them.</summary>
  Public Shadows Function ShowDialog() As DialogResult
    Return oApp.ShowModal(Me)
  End Function

  Public Function ShowDialogBase() As DialogResult
    Return MyBase.ShowDialog()
  End Function

#Region "Binding"
  Public Sub NTSFormAddDataBinding(ByVal bs As BindingSource, ByVal frm As Control)
    NTSBinding.AddBindings(bs, frm)
  End Sub

  Public Sub NTSFormClearDataBinding(ByVal frm As Control)
    NTSBinding.ClearBindings(frm)
  End Sub

  ''' <summary>Commits the value being edited in the focused control.</summary>
  Public Sub ValidaLastControl()
    Dim c As Control = NTSFindControlForZoom()
    If TypeOf c Is NTSGrid Then CType(c, NTSGrid).MainView.PostEditor()
    NTSBinding.ValidaAttivo(Me)
  End Sub
#End Region

  ''' <summary>Creates a child window of this program by its class name, with this window's objects.</summary>
  Public Function NTSNewFormModal(ByVal strNome As String) As FRM__CHIL
    Dim t As Type = Me.GetType.Assembly.GetType("SytaVan." & strNome, True, True)
    Dim frm As FRM__CHIL = CType(Activator.CreateInstance(t), FRM__CHIL)
    frm.oApp = oApp
    frm.oMenu = oMenu
    frm.DittaCorrente = DittaCorrente
    Return frm
  End Function

  Public Sub InitControlsBeginEndInit(ByVal frm As Control, ByVal bEnd As Boolean)
    If bEnd Then frm.ResumeLayout(True) Else frm.SuspendLayout()
  End Sub

  ''' <summary>Customer scripts: none are installed, so nothing runs.</summary>
  Public Function NTSScriptExec(ByVal strEvento As String, ByVal oForm As Object, ByVal oParam As Object) As Object
    Return Nothing
  End Function

#Region "Entity events"
  ''' <summary>The entity runs in this process, so each event it raises is this window's own.</summary>
  Public Function IsMyThrowRemoteEvent() As Boolean
    Return True
  End Function

  Public Overridable Sub GestisciEventiEntity(ByVal sender As Object, ByRef e As NTSEventArgs)
  End Sub

  ''' <summary>Report formula fields this window does not resolve itself.</summary>
  Public Overridable Function ResolveField(ByVal strIn As String) As String
    Return "{Variabile '" & strIn & "' sconosciuta}"
  End Function

  ''' <summary>Autocompletion of coded fields: the stand-in offers none.</summary>
  Public Overridable Function NTSGetDataAutocompletamento(ByVal strTabName As String, ByVal strDescr As String, ByVal IsCrmUser As Boolean, ByRef dsOut As DataSet) As Boolean
    dsOut = Nothing
    Return False
  End Function
#End Region

#Region "Control rules (Gctl)"
  ''' <summary>Per-type rules of the controls: the stand-in holds no rule table, so every control keeps the defaults.</summary>
  Public Sub GctlSetRoules()
  End Sub

  Public Sub GctlApplicaDefaultValue(ByVal bForza As Boolean)
  End Sub

  ''' <summary>Enables a control (editor, bar item, grid column) and shows it: no rule hides or locks it.</summary>
  Public Sub GctlSetVisEnab(ByVal oCtl As Object, ByVal bForzaDisab As Boolean)
    oCtl.Enabled = Not bForzaDisab
    oCtl.Visible = True
  End Sub

  ''' <summary>Grid layouts are not kept by the stand-in.</summary>
  Public Sub GctlSaveConfigGrid()
  End Sub

  ''' <summary>
  ''' Checks the required (NTSSetRichiesto) columns of the grid views (all, or the one named):
  ''' a row that leaves one empty is reported and False returned.
  ''' </summary>
  Public Function GctlControllaOutNotEqual(Optional ByVal strGriglia As String = "") As Boolean
    For Each fi As FieldInfo In Me.GetType.GetFields(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
      If Not GetType(NTSGridView).IsAssignableFrom(fi.FieldType) Then Continue For
      If strGriglia <> "" AndAlso Not fi.Name.TrimStart("_"c).Equals(strGriglia, StringComparison.OrdinalIgnoreCase) Then Continue For
      Dim grv As NTSGridView = CType(fi.GetValue(Me), NTSGridView)
      If grv Is Nothing Then Continue For
      Dim dt As DataTable = grv.NTSGetDataTable()
      If dt Is Nothing Then Continue For
      For Each dr As DataRow In dt.Rows
        If dr.RowState = DataRowState.Deleted Then Continue For
        For Each col As NTSGridColumn In grv.Columns
          If Not col.NTSRichiesto OrElse Not dt.Columns.Contains(col.FieldName) Then Continue For
          If IsDBNull(dr(col.FieldName)) OrElse dr(col.FieldName).ToString.Trim = "" Then
            oApp.MsgBoxErr(oApp.Tr(Me, 639329088799259416, "Indicare il campo obbligatorio '|" & col.Caption & "|'"))
            Return False
          End If
        Next
      Next
    Next
    Return True
  End Function
#End Region

#Region "Zoom"
  Public Sub SetFastZoom(ByVal strTesto As String, ByVal oPar As CLE__PATB)
    NTSZOOM.strFastZoom = strTesto
  End Sub

  ''' <summary>The control that has the focus, down through containers.</summary>
  Public Function NTSFindControlForZoom() As Control
    Dim c As Control = Me.ActiveControl
    While c IsNot Nothing AndAlso TypeOf c Is ContainerControl AndAlso CType(c, ContainerControl).ActiveControl IsNot Nothing
      c = CType(c, ContainerControl).ActiveControl
    End While
    While c IsNot Nothing AndAlso Not TypeOf c Is NTSTextBox AndAlso Not TypeOf c Is NTSGrid
      c = c.Parent
    End While
    Return c
  End Function

  ''' <summary>Opens the zoom of the focused coded field or grid column and takes the chosen code.</summary>
  Public Sub NTSCallStandardZoom()
    Dim c As Control = NTSFindControlForZoom()
    If c Is Nothing Then Return
    Dim oPar As New CLE__PATB
    If TypeOf c Is NTSTextBox Then
      Dim ed As NTSTextBox = CType(c, NTSTextBox)
      If ed.NTSTabella = 0 Then Return
      NTSZOOM.strIn = ed.Text
      If ed.CliePerDestdiv IsNot Nothing Then oPar.lContoCF = CLN__STD.NTSCInt(ed.CliePerDestdiv.Text)
      NTSZOOM.ZoomStrIn(ed.NTSTabella.ToString, DittaCorrente, oPar)
      If NTSZOOM.strIn <> ed.Text Then ed.NTSTextDB = NTSZOOM.strIn
    Else
      Dim grv As NTSGridView = CType(c, NTSGrid).MainView
      Dim col As NTSGridColumn = grv.FocusedColumn
      If col Is Nothing OrElse col.NTSTabella = 0 Then Return
      NTSZOOM.strIn = CLN__STD.NTSCStr(grv.EditingValue)
      NTSZOOM.ZoomStrIn(col.NTSTabella.ToString, DittaCorrente, oPar)
      If NTSZOOM.strIn <> CLN__STD.NTSCStr(grv.EditingValue) Then grv.SetFocusedValue(NTSZOOM.strIn)
    End If
  End Sub
#End Region

  ''' <summary>The series cut to its longest length.</summary>
  Public Function TestSerieMaxLen(ByVal strSerie As String, ByVal bMsg As Boolean) As String
    If strSerie.Length > SerieMaxLen Then Return strSerie.Substring(0, SerieMaxLen)
    Return strSerie
  End Function
End Class

Public Class NTSAlertControl
  Public ReadOnly Appearance As New DevExpress.Utils.AppearanceObject
End Class
