' Stand-in for the ERP framework's NTS controls (stubs/), on Windows Forms: labels, editors for
' text, numbers and dates with zoom, memo, check box, combo, button, panels, tabs and the bar
' manager that turns the designer's bars into ToolStrips. The grid is in NTSGrid.vb, the binding
' to the document tables in NTSBinding.vb.

Public Class NTSLabel
  Inherits Label
  Public NTSDbField As String = ""
  Public Tooltip As String = ""
End Class

''' <summary>
''' Base of the editors. NTSTextDB is the typed value; setting it also writes it to the bound field.
''' A coded field (NTSSetParamTabe) or NTSForzaVisZoom shows a zoom button; the button or F5 raise
''' NTSZoomGest, and when no handler takes it the window's zoom (the F5 bar item, else
''' FRM__CHIL.NTSCallStandardZoom) runs. ValidatedAndChanged follows Validated when the text
''' differs from the one it had on Enter or the program last set.
''' </summary>
Public Class NTSTextBox
  Inherits TextBox
  Public Event ValidatedAndChanged(ByVal sender As Object, ByVal e As EventArgs)
  Public Event NTSZoomGest(ByVal sender As Object, ByRef e As NTSEventArgs)
  Public NTSDbField As String = ""
  Public NTSOldValue As String = ""
  Public NTSTabella As Integer
  ''' <summary>A coded field checks its code on validation (NTSSetParamTabe bControlla).</summary>
  Public NTSControllaCodice As Boolean
  Public strNomeCampo As String = ""
  Public nMaxLen As Integer
  ''' <summary>Customer field whose destinations a destination code refers to.</summary>
  Public CliePerDestdiv As NTSTextBox
  Public NTSZoomName As String = ""
  Public ReadOnly Properties As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
  Private bForzaVisZoom As Boolean
  Private ReadOnly lbZoom As New Label With {.Text = "...", .Dock = DockStyle.Right, .Width = 18, .Visible = False, _
                                              .Cursor = Cursors.Hand, .TextAlign = ContentAlignment.MiddleCenter, .BackColor = SystemColors.Control}

  Public Sub New()
    Controls.Add(lbZoom)
    AddHandler lbZoom.Click, Sub() NTSZoom(False)
  End Sub

  Public Property NTSForzaVisZoom As Boolean
    Get
      Return bForzaVisZoom
    End Get
    Set(ByVal value As Boolean)
      bForzaVisZoom = value : AggiornaZoom()
    End Set
  End Property

  Private Sub AggiornaZoom()
    Dim bZoom As Boolean = NTSTabella <> 0 OrElse bForzaVisZoom OrElse NTSZoomName <> ""
    lbZoom.Visible = bZoom
    ' The zoom button covers the right edge: text beside it starts on the left (also on a tab page not shown yet).
    If bZoom Then TextAlign = HorizontalAlignment.Left
  End Sub

  Public Sub NTSSetParamTabe(ByVal oMenu As Object, ByVal strCaption As String, ByVal nTabella As Integer, Optional ByVal bControlla As Boolean = True)
    strNomeCampo = strCaption : NTSTabella = nTabella : NTSControllaCodice = bControlla : AggiornaZoom()
  End Sub

  Public Sub NTSSetParamZoom(ByVal strZoom As String)
    NTSZoomName = strZoom : AggiornaZoom()
  End Sub

  ''' <summary>The text shown for a value of the bound field (or of NTSTextDB).</summary>
  Public Overridable Function NTSFormatValue(ByVal o As Object) As String
    Return CLN__STD.NTSCStr(o)
  End Function

  ''' <summary>The value the text stands for, written to the bound field.</summary>
  Public Overridable Function NTSParseText(ByVal s As String) As Object
    Return s
  End Function

  Public Property NTSTextDB As Object
    Get
      Return NTSParseText(Text)
    End Get
    Set(ByVal value As Object)
      Text = NTSFormatValue(value)
    End Set
  End Property

  ''' <summary>Text the program sets is no user's change (it becomes NTSOldValue) and reaches the bound field at once.</summary>
  Public Overrides Property Text As String
    Get
      Return MyBase.Text
    End Get
    Set(ByVal value As String)
      MyBase.Text = value
      NTSOldValue = MyBase.Text
      NTSBinding.Scrivi(Me)
    End Set
  End Property

  ''' <summary>The editor's own formatting of what the user typed: still the user's change.</summary>
  Protected Sub Formatta(ByVal s As String)
    MyBase.Text = s
  End Sub

  Public Property EditValue As Object
    Get
      Return NTSTextDB
    End Get
    Set(ByVal value As Object)
      Text = NTSFormatValue(value)
    End Set
  End Property

  Protected Sub Errore(ByVal strMsg As String)
    Dim frm As FRM__CHIL = TryCast(FindForm(), FRM__CHIL)
    If frm IsNot Nothing AndAlso frm.oApp IsNot Nothing Then frm.oApp.MsgBoxErr(strMsg) Else MessageBox.Show(strMsg)
  End Sub

  ''' <summary>Focusing a field on a tab page not shown first shows that page, as the tab control does.</summary>
  Public Shadows Function Focus() As Boolean
    Dim c As Control = Me
    While c.Parent IsNot Nothing
      If TypeOf c.Parent Is NTSTabControl AndAlso CType(c.Parent, NTSTabControl).SelectedTab IsNot c Then CType(c.Parent, NTSTabControl).SelectedTabPage = CType(c, TabPage)
      c = c.Parent
    End While
    Return MyBase.Focus()
  End Function

  ''' <summary>A code that does not exist in the field's table (destinations: of CliePerDestdiv) is refused: the field shows again the bound value.</summary>
  Protected Overrides Sub OnValidating(ByVal e As System.ComponentModel.CancelEventArgs)
    Dim frm As FRM__CHIL = TryCast(FindForm(), FRM__CHIL)
    Dim strCod As String = Text.Trim
    If NTSTabella <> 0 AndAlso NTSControllaCodice AndAlso frm IsNot Nothing AndAlso frm.oMenu IsNot Nothing AndAlso strCod <> "" AndAlso strCod <> "0" _
       AndAlso CLE__MENU.TabelleNum.ContainsKey(NTSTabella) Then
      Dim dt As DataTable = Nothing
      If Not frm.oMenu.ValCodiceDb(strCod, frm.DittaCorrente, CLE__MENU.TabelleNum(NTSTabella)(0), If(TypeOf Me Is NTSTextBoxNum, "N", "S"), "", dt, _
                                   If(CliePerDestdiv Is Nothing, "", CliePerDestdiv.Text), "", "") Then
        Errore("Codice inesistente per '" & strNomeCampo & "': " & strCod)
        For Each b As Binding In DataBindings : b.ReadValue() : Next
        e.Cancel = True
        Return
      End If
    End If
    MyBase.OnValidating(e)
  End Sub

  ''' <summary>A field is drawn above the labels beside it: Mono's wider font makes a label reach into the field.</summary>
  Protected Overrides Sub OnParentChanged(ByVal e As EventArgs)
    MyBase.OnParentChanged(e)
    If Parent IsNot Nothing Then BringToFront()
  End Sub

  Protected Overrides Sub OnEnter(ByVal e As EventArgs)
    NTSOldValue = Text
    MyBase.OnEnter(e)
  End Sub

  Protected Overrides Sub OnValidated(ByVal e As EventArgs)
    MyBase.OnValidated(e)
    If Text <> NTSOldValue Then
      NTSOldValue = Text
      RaiseEvent ValidatedAndChanged(Me, EventArgs.Empty)
    End If
  End Sub

  Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
    If keyData = Keys.F5 AndAlso NTSZoom(True) Then Return True
    Return MyBase.ProcessCmdKey(msg, keyData)
  End Function

  ''' <summary>
  ''' Zoom of this field: NTSZoomGest first; if not handled, the window's F5 bar item (left to the
  ''' key itself when bDaTasto) or the standard zoom. Returns True when the zoom was done here.
  ''' </summary>
  Public Function NTSZoom(ByVal bDaTasto As Boolean) As Boolean
    If Not Enabled Then Return False
    If Not ContainsFocus Then Focus()
    Dim e As New NTSEventArgs
    RaiseEvent NTSZoomGest(Me, e)
    If e.Handled Then Return True
    Dim frm As FRM__CHIL = TryCast(FindForm(), FRM__CHIL)
    If frm Is Nothing Then Return False
    Dim it As DevExpress.XtraBars.BarItem = NTSBarManager.NTSFindShortcut(frm, Keys.F5)
    If it Is Nothing Then
      frm.NTSCallStandardZoom()
    ElseIf bDaTasto Then
      Return False
    Else
      it.PerformClick()
    End If
    Return True
  End Function
End Class

Public Class NTSTextBoxStr
  Inherits NTSTextBox
  Public Sub New()
    Properties.oOwner = Me
  End Sub

  Public Sub NTSSetParam(ByVal oMenu As Object, ByVal strCaption As String, ByVal nLen As Integer, Optional ByVal bAccettaVuoto As Boolean = True)
    strNomeCampo = strCaption : nMaxLen = nLen
    Properties.MaxLength = nLen
  End Sub
End Class

Public Class NTSTextBoxNum
  Inherits NTSTextBox
  Public NTSFormat As String = "0"
  Private dMin As Decimal = Decimal.MinValue, dMax As Decimal = Decimal.MaxValue

  Public Sub New()
    TextAlign = HorizontalAlignment.Right
  End Sub

  Public Sub NTSSetParam(ByVal oMenu As Object, ByVal strCaption As String, ByVal strFormat As String, Optional ByVal nLen As Integer = 0, _
                         Optional ByVal dMinimo As Decimal = Decimal.MinValue, Optional ByVal dMassimo As Decimal = Decimal.MaxValue)
    strNomeCampo = strCaption : NTSFormat = strFormat : nMaxLen = nLen : dMin = dMinimo : dMax = dMassimo
  End Sub

  Public Overrides Function NTSFormatValue(ByVal o As Object) As String
    Return CLN__STD.NTSCDec(o).ToString(NTSFormat)
  End Function

  Public Overrides Function NTSParseText(ByVal s As String) As Object
    Return CLN__STD.NTSCDec(s)
  End Function

  ''' <summary>The number is shown in NTSFormat; one out of its range is refused where the user can type it.</summary>
  Protected Overrides Sub OnValidating(ByVal e As System.ComponentModel.CancelEventArgs)
    Dim d As Decimal = CLN__STD.NTSCDec(Text)
    If CanFocus AndAlso (d < dMin OrElse d > dMax) Then
      Errore("Valore non valido per '" & strNomeCampo & "': deve essere compreso tra " & dMin.ToString & " e " & dMax.ToString)
      e.Cancel = True
      Return
    End If
    Formatta(NTSFormatValue(d))
    MyBase.OnValidating(e)
  End Sub
End Class

Public Class NTSTextBoxData
  Inherits NTSTextBox

  Public Sub NTSSetParam(ByVal oMenu As Object, ByVal strCaption As String, ByVal bAccettaVuoto As Boolean)
    strNomeCampo = strCaption
  End Sub

  Public Overrides Function NTSFormatValue(ByVal o As Object) As String
    If o Is Nothing OrElse IsDBNull(o) OrElse o.ToString.Trim = "" Then Return ""
    Return CLN__STD.NTSCDate(o).ToShortDateString
  End Function

  ''' <summary>The date, DBNull when empty.</summary>
  Public Overrides Function NTSParseText(ByVal s As String) As Object
    If s.Trim = "" Then Return DBNull.Value
    Return CLN__STD.NTSCDate(s)
  End Function

  Protected Overrides Sub OnValidating(ByVal e As System.ComponentModel.CancelEventArgs)
    Dim d As Date
    If Text.Trim <> "" Then
      If Not Date.TryParse(Text, d) Then
        Errore("Data non valida per '" & strNomeCampo & "'")
        e.Cancel = True
        Return
      End If
      Formatta(d.ToShortDateString)
    End If
    MyBase.OnValidating(e)
  End Sub
End Class

Public Class NTSMemoBox
  Inherits TextBox
  Public NTSDbField As String = ""
  Public ReadOnly Properties As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit

  Public Sub New()
    Multiline = True : AcceptsReturn = True : ScrollBars = ScrollBars.Vertical
    Properties.oOwner = Me
  End Sub

  Public Sub NTSSetParam(ByVal oMenu As Object, ByVal strCaption As String, ByVal nLen As Integer)
    Properties.MaxLength = nLen
  End Sub
End Class

''' <summary>Check box; its value for the bound field is NTSCheckValue or NTSUnCheckValue (NTSValue).</summary>
Public Class NTSCheckBox
  Inherits CheckBox
  Public NTSCheckValue As String = "S", NTSUnCheckValue As String = "N"
  Public strNomeCampo As String = ""
  Public ReadOnly NTSText As New NTSCheckText
  Public ReadOnly Properties As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

  Public Class NTSCheckText
    Public NTSDbField As String = ""
  End Class

  Public Sub New()
    Properties.oOwner = Me
  End Sub

  Public Property NTSValue As String
    Get
      Return If(Checked, NTSCheckValue, NTSUnCheckValue)
    End Get
    Set(ByVal value As String)
      Checked = (value = NTSCheckValue)
    End Set
  End Property

  Public Sub NTSSetParam(ByVal oMenu As Object, ByVal strCaption As String, ByVal strCheck As String, ByVal strUnCheck As String)
    strNomeCampo = strCaption : NTSCheckValue = strCheck : NTSUnCheckValue = strUnCheck
  End Sub
End Class

''' <summary>List combo (DataSource, DisplayMember, ValueMember); each one keeps its own position in its list.</summary>
Public Class NTSComboBox
  Inherits ComboBox
  Public NTSDbField As String = ""
  Public strNomeCampo As String = ""
  Public ReadOnly Properties As New DevExpress.XtraEditors.Repository.RepositoryItemComboBox

  Public Sub New()
    DropDownStyle = ComboBoxStyle.DropDownList
    BindingContext = New BindingContext
    Properties.oOwner = Me
  End Sub

  Public Sub NTSSetParam(ByVal strCaption As String)
    strNomeCampo = strCaption
  End Sub

  Public Shadows Event SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
  Public Shadows Event SelectedValueChanged(ByVal sender As Object, ByVal e As EventArgs)
  Private bSaltato As Boolean

  ''' <summary>The value as text (Nothing when none is chosen); set, it is taken in the ValueMember column's type.</summary>
  Public Shadows Property SelectedValue As Object
    Get
      If SelectedIndex < 0 OrElse Not Pronto() Then Return Nothing
      Return CLN__STD.NTSCStr(MyBase.SelectedValue)
    End Get
    Set(ByVal value As Object)
      Dim dt As DataTable = TryCast(DataSource, DataTable)
      If dt IsNot Nothing AndAlso dt.Columns.Contains(ValueMember) AndAlso value IsNot Nothing AndAlso Not IsDBNull(value) Then
        Try
          value = Convert.ChangeType(value, dt.Columns(ValueMember).DataType)
        Catch ex As Exception
        End Try
      End If
      MyBase.SelectedValue = value
    End Set
  End Property

  Public Property NTSValue As String
    Get
      Return CLN__STD.NTSCStr(SelectedValue)
    End Get
    Set(ByVal value As String)
      SelectedValue = value
    End Set
  End Property

  ''' <summary>False while the list is set but its ValueMember not yet: no change events then.</summary>
  Private Function Pronto() As Boolean
    Return DataSource Is Nothing OrElse (ValueMember <> "" AndAlso Not TypeOf MyBase.SelectedValue Is DataRowView)
  End Function

  Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
    MyBase.OnSelectedIndexChanged(e)
    bSaltato = Not Pronto()
    If Not bSaltato Then RaiseEvent SelectedIndexChanged(Me, e)
  End Sub

  Protected Overrides Sub OnSelectedValueChanged(ByVal e As EventArgs)
    MyBase.OnSelectedValueChanged(e)
    If Not Pronto() Then Return
    RaiseEvent SelectedValueChanged(Me, e)
    If bSaltato Then bSaltato = False : RaiseEvent SelectedIndexChanged(Me, e)
  End Sub
End Class

Public Class NTSButton
  Inherits Button
  Public ImageText As String = ""
  Public NTSContextMenu As Object
  Private strImagePath As String = ""

  Public Property ImagePath As String
    Get
      Return strImagePath
    End Get
    Set(ByVal value As String)
      strImagePath = value
      Dim strFile As String = value.Replace("\"c, System.IO.Path.DirectorySeparatorChar)
      Image = If(value <> "" AndAlso System.IO.File.Exists(strFile), Image.FromFile(strFile), Nothing)
    End Set
  End Property
End Class

Public Class NTSPanel
  Inherits Panel
  Implements System.ComponentModel.ISupportInitialize
  Public ReadOnly Appearance As New DevExpress.Utils.AppearanceObject
  Public ReadOnly LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
  Public NTSActiveTrasparency As Boolean

  Public Shadows Property BorderStyle As DevExpress.XtraEditors.Controls.BorderStyles
    Get
      Return If(MyBase.BorderStyle = System.Windows.Forms.BorderStyle.None, DevExpress.XtraEditors.Controls.BorderStyles.NoBorder, DevExpress.XtraEditors.Controls.BorderStyles.Simple)
    End Get
    Set(ByVal value As DevExpress.XtraEditors.Controls.BorderStyles)
      MyBase.BorderStyle = If(value = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder, System.Windows.Forms.BorderStyle.None, System.Windows.Forms.BorderStyle.FixedSingle)
    End Set
  End Property

  Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
  End Sub
  Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
  End Sub
End Class

Public Class NTSGroupBox
  Inherits GroupBox
  Implements System.ComponentModel.ISupportInitialize
  Public ReadOnly Appearance As New DevExpress.Utils.AppearanceObject
  Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
  End Sub
  Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
  End Sub
End Class

Public Class NTSTabPage
  Inherits DevExpress.XtraTab.XtraTabPage
  ''' <summary>False: the page cannot be selected.</summary>
  Public Enable As Boolean = True
  Public ReadOnly Appearance As New NTSTabAppearance
  Public Class NTSTabAppearance
    Public ReadOnly Header As New DevExpress.Utils.AppearanceObject
  End Class
End Class

''' <summary>Tabs; SelectedPageChanged carries the page left and the page shown.</summary>
Public Class NTSTabControl
  Inherits TabControl
  Implements System.ComponentModel.ISupportInitialize
  Public Event SelectedPageChanged(ByVal sender As Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs)
  Private pgPrec As TabPage

  Public Property SelectedTabPage As TabPage
    Get
      Return SelectedTab
    End Get
    Set(ByVal value As TabPage)
      If TabPages.Contains(value) Then SelectedTab = value
      Cambiata()
    End Set
  End Property

  Public Property SelectedTabPageIndex As Integer
    Get
      Return SelectedIndex
    End Get
    Set(ByVal value As Integer)
      SelectedIndex = value
      Cambiata()
    End Set
  End Property

  Private Sub Cambiata()
    Dim pg As TabPage = SelectedTab
    If pg Is pgPrec Then Return
    Dim pgOld As TabPage = pgPrec
    pgPrec = pg
    If pgOld IsNot Nothing AndAlso pg IsNot Nothing Then
      RaiseEvent SelectedPageChanged(Me, New DevExpress.XtraTab.TabPageChangedEventArgs(TryCast(pgOld, DevExpress.XtraTab.XtraTabPage), TryCast(pg, DevExpress.XtraTab.XtraTabPage)))
    End If
  End Sub

  Protected Overrides Sub OnControlAdded(ByVal e As ControlEventArgs)
    MyBase.OnControlAdded(e)
    If pgPrec Is Nothing Then pgPrec = SelectedTab
  End Sub

  Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
    MyBase.OnSelectedIndexChanged(e)
    Cambiata()
  End Sub

  Protected Overrides Sub OnSelecting(ByVal e As TabControlCancelEventArgs)
    If TypeOf e.TabPage Is NTSTabPage AndAlso Not CType(e.TabPage, NTSTabPage).Enable Then e.Cancel = True
    MyBase.OnSelecting(e)
  End Sub

  Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
  End Sub
  Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
    Cambiata()
  End Sub
End Class

#Region "Bars"
Public Class NTSBar
  Inherits DevExpress.XtraBars.Bar
  ''' <summary>Items show their caption and shortcut as tooltip.</summary>
  Public Sub NTSSetToolTip()
    Strip.ShowItemToolTips = True
  End Sub
End Class

Public Class NTSBarButtonItem
  Inherits DevExpress.XtraBars.BarItem
  Public Property ButtonStyle As DevExpress.XtraBars.BarButtonStyle
    Get
      Return If(bCheck, DevExpress.XtraBars.BarButtonStyle.Check, DevExpress.XtraBars.BarButtonStyle.Default)
    End Get
    Set(ByVal value As DevExpress.XtraBars.BarButtonStyle)
      bCheck = (value = DevExpress.XtraBars.BarButtonStyle.Check OrElse value = DevExpress.XtraBars.BarButtonStyle.CheckDropDown)
    End Set
  End Property
End Class

Public Class NTSBarMenuItem
  Inherits DevExpress.XtraBars.BarItem
  Public Property NTSIsCheckBox As Boolean
    Get
      Return bCheck
    End Get
    Set(ByVal value As Boolean)
      bCheck = value
    End Set
  End Property
End Class

''' <summary>Sub-menu: a drop-down button on a bar, a menu item with its own items in a menu.</summary>
Public Class NTSBarSubItem
  Inherits DevExpress.XtraBars.BarItem
  Public ReadOnly LinksPersistInfo As New DevExpress.XtraBars.LinkPersistInfoCollection(AddressOf AddLink)

  Private Sub AddLink(ByVal l As DevExpress.XtraBars.LinkPersistInfo)
    For Each t As ToolStripDropDownItem In lUi
      DevExpress.XtraBars.LinkPersistInfoCollection.AddTo(t.DropDownItems, l, True)
    Next
  End Sub

  Public Overrides Function NTSCreateItem(ByVal bMenu As Boolean) As ToolStripItem
    Dim t As ToolStripDropDownItem = If(bMenu, CType(New ToolStripMenuItem, ToolStripDropDownItem), New ToolStripDropDownButton)
    For Each l As DevExpress.XtraBars.LinkPersistInfo In LinksPersistInfo
      DevExpress.XtraBars.LinkPersistInfoCollection.AddTo(t.DropDownItems, l, True)
    Next
    lUi.Add(t)
    Sync()
    Return t
  End Function
End Class

''' <summary>
''' Puts the bars' ToolStrips at the top of Form (in the first dock control when there is one) and
''' runs an enabled, visible item when its ItemShortcut is pressed in the form.
''' </summary>
Public Class NTSBarManager
  Inherits System.ComponentModel.Component
  Implements System.ComponentModel.ISupportInitialize
  Public AllowCustomization As Boolean = True
  Public MaxItemId As Integer
  Public ReadOnly Bars As New List(Of DevExpress.XtraBars.Bar)
  Public ReadOnly Items As New List(Of DevExpress.XtraBars.BarItem)
  Public ReadOnly DockControls As New List(Of DevExpress.XtraBars.BarDockControl)
  Public ReadOnly RepositoryItems As New List(Of DevExpress.XtraEditors.Repository.RepositoryItem)
  Private frm As Control
  Private Shared ReadOnly cwtManager As New System.Runtime.CompilerServices.ConditionalWeakTable(Of Control, NTSBarManager)

  Public Property Form As Control
    Get
      Return frm
    End Get
    Set(ByVal value As Control)
      If frm IsNot Nothing Then RemoveHandler frm.KeyDown, AddressOf Form_KeyDown : cwtManager.Remove(frm)
      frm = value
      If frm Is Nothing Then Return
      AddHandler frm.KeyDown, AddressOf Form_KeyDown
      cwtManager.Add(frm, Me)
      Disponi()
    End Set
  End Property

  Private Sub Disponi()
    Dim aDock() As DockStyle = {DockStyle.Top, DockStyle.Bottom, DockStyle.Left, DockStyle.Right}
    For i As Integer = 0 To DockControls.Count - 1
      DockControls(i).Dock = aDock(Math.Min(i, 3))
    Next
    Dim ctlDest As Control = If(DockControls.Count > 0, DockControls(0), frm)
    For Each b As DevExpress.XtraBars.Bar In Bars
      If b.Strip.Parent Is ctlDest Then Continue For
      ctlDest.Controls.Add(b.Strip)
      If TypeOf ctlDest Is DevExpress.XtraBars.BarDockControl Then
        ctlDest.Height = b.Strip.Height
        AddHandler b.Strip.SizeChanged, Sub(s, e) ctlDest.Height = CType(s, Control).Height
      End If
    Next
  End Sub

  ''' <summary>The enabled, visible item of the form's bar manager with that shortcut, Nothing if none.</summary>
  Public Shared Function NTSFindShortcut(ByVal frm As Control, ByVal k As Keys) As DevExpress.XtraBars.BarItem
    Dim m As NTSBarManager = Nothing
    If frm Is Nothing OrElse Not cwtManager.TryGetValue(frm, m) Then Return Nothing
    Return m.Items.FirstOrDefault(Function(it) it.ItemShortcut IsNot Nothing AndAlso it.ItemShortcut.Key = k AndAlso it.Enabled AndAlso it.Visible)
  End Function

  Private Sub Form_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
    If e.Handled Then Return
    Dim it As DevExpress.XtraBars.BarItem = NTSFindShortcut(frm, e.KeyData)
    If it Is Nothing Then Return
    e.Handled = True : e.SuppressKeyPress = True
    it.PerformClick()
  End Sub

  Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
  End Sub
  Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
    If frm IsNot Nothing Then Disponi()
  End Sub
End Class
#End Region
