' Stand-in for the ERP framework's grid (NTSGrid, NTSGridView, NTSGridColumn, repository items) and
' the DevExpress.XtraGrid types the designer files name. NTSGrid is a DataGridView in virtual mode
' over the BindingSource set as DataSource; the view writes edits straight into the DataRows. Row
' handle = BindingSource index; the new-item row has NewItemRowHandle and starts a row (AddNew) that
' joins the table when committed (leaving the row or grid, Enter after the last column,
' UpdateCurrentRow), which raises NTSBeforeRowUpdate: e.Allow = False keeps the focus on the row.

Namespace Global.DevExpress.XtraGrid
  Public Enum ColumnFilterMode
    DisplayText
  End Enum

  Namespace Columns
    Public Class GridColumn
      Inherits System.ComponentModel.Component
    End Class
  End Namespace

  Namespace Views.Grid
    Public Enum GroupFooterShowMode
      Hidden
    End Enum

    Public Enum NewItemRowPosition
      Bottom
    End Enum
  End Namespace

  Namespace Views.Base
    Public Enum ShowFilterPanelMode
      Never
    End Enum

    Public Class BaseView
      Inherits System.ComponentModel.Component
      Implements System.ComponentModel.ISupportInitialize
      Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
      End Sub
      Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
      End Sub
    End Class

    Public Class RowAllowEventArgs
      Inherits EventArgs
      Public RowHandle As Integer, Allow As Boolean = True
    End Class

    Public Class FocusedRowChangedEventArgs
      Inherits EventArgs
      Public PrevFocusedRowHandle, FocusedRowHandle As Integer
    End Class

    Public Class FocusedColumnChangedEventArgs
      Inherits EventArgs
      Public PrevFocusedColumn, FocusedColumn As DevExpress.XtraGrid.Columns.GridColumn
    End Class

    Public Class CellValueChangedEventArgs
      Inherits EventArgs
      Public RowHandle As Integer, Column As DevExpress.XtraGrid.Columns.GridColumn, Value As Object
    End Class
  End Namespace
End Namespace

''' <summary>One bag for the option groups of views and columns (OptionsView, OptionsColumn, ...).</summary>
Public Class NTSGridOptions
  ''' <summary>
  ''' Of these options the stub reads only EnterMoveNextColumn (Enter handling in NTSGrid) and
  ''' AllowEdit and ReadOnly (in CanEdit). The rest, AllowSort and ShowFilterPanelMode included, are
  ''' stored but never applied. In DevExpress, setting options such as ShowGroupPanel or AllowFilter
  ''' changes what the view shows.
  ''' </summary>
  Public AllowRowSizing, AllowFilterEditor, EnterMoveNextColumn, UseTabKey, EnableAppearanceFocusedRow, ColumnAutoWidth,
    EnableAppearanceEvenRow, ShowGroupPanel, AllowFilter, [ReadOnly] As Boolean
  Public AllowEdit As Boolean = True
  Public AllowSort As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
  Public NewItemRowPosition As DevExpress.XtraGrid.Views.Grid.NewItemRowPosition
  Public ShowFilterPanelMode As DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode
End Class

Public Class NTSRepositoryComboBox
  Public DataSource As DataTable, DisplayMember, ValueMember As String
End Class

Public Class NTSRepositoryItemCheck
  Public ValueChecked, ValueUnchecked As Object
End Class

Public Class NTSRepositoryItemMemo
End Class

Public Class NTSRepositoryItemText
End Class

Public Class NTSGridColumnCollection
  Inherits List(Of NTSGridColumn)
  Friend oView As NTSGridView

  Public Overloads Sub AddRange(ByVal cols() As DevExpress.XtraGrid.Columns.GridColumn)
    For Each c As NTSGridColumn In cols
      c.oView = oView
      Add(c)
    Next
  End Sub

  Default Public Overloads ReadOnly Property Item(ByVal strName As String) As NTSGridColumn
    Get
      Return Find(Function(c) c.Name = strName OrElse c.FieldName = strName)
    End Get
  End Property
End Class

Public Class NTSGridColumn
  Inherits DevExpress.XtraGrid.Columns.GridColumn
  Friend oView As NTSGridView, dgc As DataGridViewColumn
  Friend strFormat As String = "", nMaxLen As Integer, dMin, dMax As Decimal, oTipo As Type = GetType(String)
  Private bVisible As Boolean, nVisIdx As Integer = -1
  Public Name As String = "", FieldName As String = "", Caption As String = "", NTSTabella As Integer, NTSRichiesto As Boolean
  ''' <summary>False makes the cells read-only.</summary>
  Public Enabled As Boolean = True
  Public FilterMode As DevExpress.XtraGrid.ColumnFilterMode
  Public ReadOnly AppearanceCell As New DevExpress.Utils.AppearanceObject, OptionsColumn As New NTSGridOptions, OptionsFilter As New NTSGridOptions
  Public NTSRepositoryComboBox As NTSRepositoryComboBox, NTSRepositoryItemCheck As NTSRepositoryItemCheck
  Public NTSRepositoryItemMemo As NTSRepositoryItemMemo, NTSRepositoryItemText As NTSRepositoryItemText

  Public Property Visible As Boolean
    Get
      Return bVisible
    End Get
    Set(ByVal value As Boolean)
      If value <> bVisible Then VisibleIndex = If(value, 999, -1)
    End Set
  End Property

  ''' <summary>Position among the shown columns; -1 hides the column.</summary>
  Public Property VisibleIndex As Integer
    Get
      Return nVisIdx
    End Get
    Set(ByVal value As Integer)
      If value = nVisIdx Then Return
      nVisIdx = value : bVisible = value >= 0
      If oView IsNot Nothing Then oView.ColonneCambiate()
    End Set
  End Property

  Private Sub Param(ByVal strTesto As String, ByVal t As Type, ByVal strFmt As String, ByVal nLen As Integer)
    Caption = strTesto : oTipo = t : strFormat = strFmt : nMaxLen = nLen
    If oView IsNot Nothing Then oView.ColonneCambiate()
  End Sub

  Public Sub NTSSetParamNUM(ByVal oMenu As CLE__MENU, ByVal strTesto As String, ByVal strFmt As String, ByVal nLen As Integer, Optional ByVal dMinimo As Decimal = 0, Optional ByVal dMassimo As Decimal = 0)
    dMin = dMinimo : dMax = dMassimo
    Param(strTesto, GetType(Decimal), strFmt, nLen)
  End Sub

  Public Sub NTSSetParamNUMTabe(ByVal oMenu As CLE__MENU, ByVal strTesto As String, ByVal nTabella As Integer)
    NTSTabella = nTabella
    NTSSetParamNUM(oMenu, strTesto, "0", 9)
  End Sub

  Public Sub NTSSetParamSTR(ByVal oMenu As CLE__MENU, ByVal strTesto As String, ByVal nLen As Integer, ByVal bVuoto As Boolean)
    Param(strTesto, GetType(String), "", nLen)
  End Sub

  Public Sub NTSSetParamSTRTabe(ByVal oMenu As CLE__MENU, ByVal strTesto As String, ByVal nTabella As Integer, ByVal bVuoto As Boolean)
    NTSTabella = nTabella
    Param(strTesto, GetType(String), "", 0)
  End Sub

  Public Sub NTSSetParamDATA(ByVal oMenu As CLE__MENU, ByVal strTesto As String, ByVal bVuoto As Boolean)
    Param(strTesto, GetType(Date), "d", 0)
  End Sub

  ''' <summary>Check box column storing oChecked / oUnchecked.</summary>
  Public Sub NTSSetParamCHK(ByVal oMenu As CLE__MENU, ByVal strTesto As String, ByVal oChecked As Object, ByVal oUnchecked As Object)
    NTSRepositoryItemCheck = New Global.SytaVan.NTSRepositoryItemCheck With {.ValueChecked = oChecked, .ValueUnchecked = oUnchecked}
    Param(strTesto, GetType(Boolean), "", 0)
  End Sub

  ''' <summary>Combo column: shows dt(strDisplay), stores dt(strValue).</summary>
  Public Sub NTSSetParamCMB(ByVal oMenu As CLE__MENU, ByVal strTesto As String, ByVal dt As DataTable, ByVal strDisplay As String, ByVal strValue As String)
    NTSRepositoryComboBox = New Global.SytaVan.NTSRepositoryComboBox With {.DataSource = dt, .DisplayMember = strDisplay, .ValueMember = strValue}
    Param(strTesto, GetType(String), "", 0)
  End Sub

  Public Sub NTSSetRichiesto()
    NTSRichiesto = True
  End Sub
End Class

Public Class NTSGridView
  Inherits DevExpress.XtraGrid.Views.Base.BaseView
  Public Const NewItemRowHandle As Integer = -2147483647, InvalidRowHandle As Integer = -2147483648
  Public Event NTSBeforeRowUpdate(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs)
  Public Event NTSFocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
  Public Event NTSFocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs)
  Public Event NTSCellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs)

  Public ReadOnly Columns As New NTSGridColumnCollection
  Public ReadOnly OptionsCustomization As New NTSGridOptions, OptionsFilter As New NTSGridOptions, OptionsNavigation As New NTSGridOptions,
    OptionsSelection As New NTSGridOptions, OptionsView As New NTSGridOptions
  ''' <summary>
  ''' MinRowHeight, RowHeight, CustomizationFormBounds, ActiveFilterEnabled and GroupFooterShowMode
  ''' are only stored and never applied to the grid. In DevExpress, RowHeight sizes the rows and
  ''' ActiveFilterEnabled switches the active filter on or off.
  ''' </summary>
  Public Name As String = "", ActiveFilterEnabled As Boolean, CustomizationFormBounds As Rectangle, MinRowHeight, RowHeight As Integer
  Public GroupFooterShowMode As DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode
  Public NTSMenuContext As Object
  Public NTSAllowDelete, NTSAllowUpdate As Boolean
  Public GridControl As NTSGrid
  Friend bSync As Boolean
  Private bs As BindingSource, oMenu As CLE__MENU, strTitolo As String = ""
  Private nFoc As Integer = InvalidRowHandle, oFocCol As NTSGridColumn, drvNew As DataRowView
  Private bDirty, bInt, bInsert As Boolean, bEnabled As Boolean = True

  Public Sub New()
    Columns.oView = Me
  End Sub

  Public Sub NTSSetParam(ByVal oMenuPar As CLE__MENU, ByVal strTesto As String)
    oMenu = oMenuPar : strTitolo = strTesto
  End Sub

  Public Property NTSAllowInsert As Boolean
    Get
      Return bInsert
    End Get
    Set(ByVal value As Boolean)
      bInsert = value
      RefreshRows()
    End Set
  End Property

  Public Property Enabled As Boolean
    Get
      Return bEnabled
    End Get
    Set(ByVal value As Boolean)
      bEnabled = value
      RefreshRows()
    End Set
  End Property

  Public ReadOnly Property RowCount As Integer
    Get
      Return If(bs Is Nothing, 0, bs.Count)
    End Get
  End Property

  Private Function ShowNew() As Boolean
    Return bs IsNot Nothing AndAlso bInsert AndAlso bEnabled AndAlso drvNew Is Nothing
  End Function

  Friend Function Idx2Handle(ByVal nIdx As Integer) As Integer
    Return If(nIdx < RowCount, nIdx, NewItemRowHandle)
  End Function

  Public Function NTSGetDataTable() As DataTable
    If bs Is Nothing OrElse Not TypeOf bs.List Is DataView Then Return Nothing
    Return CType(bs.List, DataView).Table
  End Function

  Private Function Riga(ByVal h As Integer) As DataRow
    If h < 0 OrElse h >= RowCount Then Return Nothing
    Return CType(bs(h), DataRowView).Row
  End Function

  Public Function NTSGetCurrentDataRow() As DataRow
    Return Riga(nFoc)
  End Function

  ''' <summary>By column or field name; Nothing on the new-item row.</summary>
  Public Function GetRowCellValue(ByVal nRowHandle As Integer, ByVal col As Object) As Object
    Dim dr As DataRow = Riga(nRowHandle)
    Dim strCampo As String = If(TypeOf col Is NTSGridColumn, CType(col, NTSGridColumn).FieldName, CStr(col))
    If dr Is Nothing OrElse Not dr.Table.Columns.Contains(strCampo) Then Return Nothing
    Return dr(strCampo)
  End Function

  Public Function GetFocusedRowCellValue(ByVal col As Object) As Object
    Return GetRowCellValue(nFoc, col)
  End Function

  Friend Function ValoreCella(ByVal nIdx As Integer, ByVal col As NTSGridColumn) As Object
    Dim v As Object = GetRowCellValue(Idx2Handle(nIdx), col)
    If col.NTSRepositoryItemCheck IsNot Nothing Then Return CLN__STD.NTSCStr(v) = CLN__STD.NTSCStr(col.NTSRepositoryItemCheck.ValueChecked)
    If col.NTSRepositoryComboBox IsNot Nothing Then Return Combo(col, v, False)
    Return If(IsDBNull(v), Nothing, v)
  End Function

  ''' <summary>Combo: text shown for a value, or (bDaTesto) value of a text.</summary>
  Friend Shared Function Combo(ByVal col As NTSGridColumn, ByVal v As Object, ByVal bDaTesto As Boolean) As Object
    Dim cb As NTSRepositoryComboBox = col.NTSRepositoryComboBox
    For Each r As DataRow In cb.DataSource.Rows
      If CLN__STD.NTSCStr(r(If(bDaTesto, cb.DisplayMember, cb.ValueMember))) = CLN__STD.NTSCStr(v) Then Return r(If(bDaTesto, cb.ValueMember, cb.DisplayMember))
    Next
    Return If(bDaTesto, v, Nothing)
  End Function

  Public Function CanEdit(ByVal h As Integer, ByVal col As NTSGridColumn) As Boolean
    If col Is Nothing OrElse Not bEnabled OrElse Not col.Enabled OrElse Not col.OptionsColumn.AllowEdit OrElse col.OptionsColumn.ReadOnly Then Return False
    If h = NewItemRowHandle OrElse (drvNew IsNot Nothing AndAlso h = RowCount - 1) Then Return bInsert
    Return NTSAllowUpdate AndAlso h >= 0
  End Function

  Private Shared Function ConvVal(ByVal v As Object, ByVal dc As DataColumn, ByVal col As NTSGridColumn) As Object
    If col.NTSRepositoryItemCheck IsNot Nothing AndAlso TypeOf v Is Boolean Then v = If(CBool(v), col.NTSRepositoryItemCheck.ValueChecked, col.NTSRepositoryItemCheck.ValueUnchecked)
    Dim tc As TypeCode = Type.GetTypeCode(dc.DataType)
    Dim bNum As Boolean = tc >= TypeCode.SByte AndAlso tc <= TypeCode.Decimal
    If tc = TypeCode.String Then Return CLN__STD.NTSCStr(v)
    If CLN__STD.NTSCStr(v).Trim = "" Then
      If bNum Then Return Convert.ChangeType(0, dc.DataType)
      Return If(dc.AllowDBNull OrElse tc <> TypeCode.DateTime, DBNull.Value, CObj(CLN__STD.NTSCDate(v)))
    End If
    If tc = TypeCode.DateTime Then Return CLN__STD.NTSCDate(v)
    If Not bNum Then Return Convert.ChangeType(v, dc.DataType)
    Dim d As Decimal = CLN__STD.NTSCDec(v)
    If col.dMax > col.dMin AndAlso (d < col.dMin OrElse d > col.dMax) Then Throw New ArgumentException(col.Caption & ": valore fuori dall'intervallo " & col.dMin & " - " & col.dMax)
    Return Convert.ChangeType(d, dc.DataType)
  End Function

  ''' <summary>Writes a cell's value to its row; a numeric coded column refuses a code not in its table, as a coded field does.</summary>
  Friend Sub Scrivi(ByVal h As Integer, ByVal col As NTSGridColumn, ByVal v As Object)
    Dim dt As DataTable = NTSGetDataTable()
    If col Is Nothing OrElse dt Is Nothing OrElse Not dt.Columns.Contains(col.FieldName) Then Return
    Dim dc As DataColumn = dt.Columns(col.FieldName)
    Try
      v = ConvVal(v, dc, col)
      If col.NTSTabella <> 0 AndAlso Not TypeOf v Is String AndAlso CLN__STD.NTSCDec(v) <> 0 AndAlso Not oMenu.ValCodiceDb(CLN__STD.NTSCStr(v), _
         CType(GridControl.FindForm, FRM__CHIL).DittaCorrente, CLE__MENU.TabelleNum(col.NTSTabella)(0), "N", "", Nothing, "", "", "") Then
        Throw New ArgumentException("Codice inesistente per '" & col.Caption & "': " & CLN__STD.NTSCStr(v))
      End If
      If h < 0 OrElse h >= RowCount Then
        If Not bInsert Then Return
        bInt = True
        Try
          drvNew = CType(bs.AddNew(), DataRowView)
        Finally
          bInt = False
        End Try
        ' Once the first value is entered, the focused handle becomes the new row's list index.
        ' DevExpress keeps NewItemRowHandle on that row until it is committed.
        h = bs.IndexOf(drvNew) : nFoc = h
      End If
      If Object.Equals(Riga(h)(dc), v) Then Return
      Riga(h)(dc) = v
    Catch ex As Exception
      Messaggio(ex.Message, False)
      Return
    End Try
    bDirty = True
    If GridControl IsNot Nothing AndAlso h < GridControl.RowCount Then GridControl.InvalidateRow(h)
    RaiseEvent NTSCellValueChanged(Me, New DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs With {.RowHandle = h, .Column = col, .Value = Riga(h)(dc)})
  End Sub

  ''' <summary>Enters a value in the focused cell as the user would (read-only cells are left alone).</summary>
  Public Sub SetFocusedValue(ByVal v As Object)
    ChiudiEditor()
    If CanEdit(nFoc, oFocCol) Then Scrivi(nFoc, oFocCol, v)
  End Sub

  Public Sub SetFocusedRowCellValue(ByVal col As Object, ByVal v As Object)
    ChiudiEditor()
    Scrivi(nFoc, If(TypeOf col Is NTSGridColumn, CType(col, NTSGridColumn), Columns(CStr(col))), v)
  End Sub

  Public ReadOnly Property EditingValue As Object
    Get
      Dim g As NTSGrid = GridControl
      If g Is Nothing OrElse Not g.IsCurrentCellInEditMode OrElse g.EditingControl Is Nothing OrElse oFocCol Is Nothing Then Return GetFocusedRowCellValue(oFocCol)
      Return If(oFocCol.NTSRepositoryComboBox Is Nothing, g.EditingControl.Text, Combo(oFocCol, g.EditingControl.Text, True))
    End Get
  End Property

  ''' <summary>Commits the open cell editor to the DataRow.</summary>
  Public Sub PostEditor()
    If GridControl IsNot Nothing AndAlso GridControl.IsCurrentCellInEditMode Then GridControl.EndEdit()
  End Sub

  Private Sub ChiudiEditor()
    If GridControl Is Nothing OrElse Not GridControl.IsCurrentCellInEditMode Then Return
    GridControl.CancelEdit()
    GridControl.EndEdit()
  End Sub

  Private Sub FinishNew()
    bInt = True
    Try
      drvNew.EndEdit()
    Finally
      bInt = False
      drvNew = Nothing
    End Try
    RefreshRows()
  End Sub

  ''' <summary>Commits the edited focused row (a new one joins the table first): False if NTSBeforeRowUpdate refused it.</summary>
  Public Function UpdateCurrentRow() As Boolean
    PostEditor()
    If Not bDirty AndAlso drvNew Is Nothing Then Return True
    If drvNew IsNot Nothing Then FinishNew()
    Dim e As New DevExpress.XtraGrid.Views.Base.RowAllowEventArgs With {.RowHandle = nFoc}
    RaiseEvent NTSBeforeRowUpdate(Me, e)
    If e.Allow Then bDirty = False
    Return e.Allow
  End Function

  Public Property FocusedRowHandle As Integer
    Get
      Return nFoc
    End Get
    Set(ByVal value As Integer)
      MoveTo(value, oFocCol)
    End Set
  End Property

  Public Property FocusedColumn As NTSGridColumn
    Get
      Return oFocCol
    End Get
    Set(ByVal value As NTSGridColumn)
      MoveTo(nFoc, value)
    End Set
  End Property

  Public ReadOnly Property Focused As Boolean
    Get
      Return GridControl IsNot Nothing AndAlso GridControl.ContainsFocus
    End Get
  End Property

  Public Property LeftCoord As Integer
    Get
      Return If(GridControl Is Nothing, 0, GridControl.HorizontalScrollingOffset)
    End Get
    Set(ByVal value As Integer)
      If GridControl IsNot Nothing Then GridControl.HorizontalScrollingOffset = value
    End Set
  End Property

  Private Function Normalizza(ByVal h As Integer) As Integer
    If h >= RowCount Then h = RowCount - 1
    If h < 0 AndAlso Not (h = NewItemRowHandle AndAlso ShowNew()) Then h = If(RowCount > 0, 0, If(ShowNew(), NewItemRowHandle, InvalidRowHandle))
    Return h
  End Function

  Public Function MoveTo(ByVal h As Integer, ByVal col As NTSGridColumn) As Boolean
    PostEditor()
    If h <> nFoc AndAlso Not UpdateCurrentRow() Then Return False
    SetState(Normalizza(h), col)
    SyncGrid()
    Return True
  End Function

  Private Sub SetState(ByVal h As Integer, ByVal col As NTSGridColumn)
    Dim hPrev As Integer = nFoc, cPrev As NTSGridColumn = oFocCol
    nFoc = h : oFocCol = col
    If h >= 0 AndAlso bs.Position <> h Then
      bInt = True
      bs.Position = h
      bInt = False
    End If
    If hPrev <> h Then
      bDirty = False
      If GridControl IsNot Nothing Then GridControl.Invalidate()
      RaiseEvent NTSFocusedRowChanged(Me, New DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs With {.PrevFocusedRowHandle = hPrev, .FocusedRowHandle = h})
    End If
    If cPrev IsNot col Then RaiseEvent NTSFocusedColumnChanged(Me, New DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs With {.PrevFocusedColumn = cPrev, .FocusedColumn = col})
  End Sub

  Private Sub SyncGrid()
    Dim g As NTSGrid = GridControl
    If g Is Nothing OrElse g.Columns.Count = 0 Then Return
    Dim nIdx As Integer = If(nFoc = NewItemRowHandle, RowCount, nFoc)
    Dim nCol As Integer = If(oFocCol IsNot Nothing AndAlso oFocCol.dgc IsNot Nothing, oFocCol.dgc.Index, If(g.CurrentCell Is Nothing, 0, g.CurrentCell.ColumnIndex))
    bSync = True
    Try
      If nIdx < 0 OrElse nIdx >= g.RowCount Then
        g.CurrentCell = Nothing
      ElseIf g.CurrentCell Is Nothing OrElse g.CurrentCell.RowIndex <> nIdx OrElse g.CurrentCell.ColumnIndex <> nCol Then
        g.CurrentCell = g(nCol, nIdx)
      End If
    Finally
      bSync = False
    End Try
  End Sub

  Friend Function LasciaRiga(ByVal nIdx As Integer) As Boolean
    PostEditor()
    Return Idx2Handle(nIdx) = nFoc OrElse UpdateCurrentRow()
  End Function

  Friend Sub DaGriglia(ByVal nIdx As Integer, ByVal col As NTSGridColumn)
    SetState(Idx2Handle(nIdx), col)
  End Sub

  Private Function PrimaEditabile(ByVal h As Integer) As NTSGridColumn
    If GridControl Is Nothing Then Return oFocCol
    For Each g As DataGridViewColumn In GridControl.Columns
      If CanEdit(h, CType(g.Tag, NTSGridColumn)) Then Return CType(g.Tag, NTSGridColumn)
    Next
    Return oFocCol
  End Function

  ''' <summary>Enter: next editable column, after the last one the next row.</summary>
  Friend Sub Invio(ByVal nIdx As Integer, ByVal nCol As Integer)
    PostEditor()
    Dim h As Integer = Idx2Handle(nIdx)
    For i As Integer = nCol + 1 To GridControl.Columns.Count - 1
      If CanEdit(h, CType(GridControl.Columns(i).Tag, NTSGridColumn)) Then
        MoveTo(h, CType(GridControl.Columns(i).Tag, NTSGridColumn))
        Return
      End If
    Next
    If h = NewItemRowHandle OrElse Not UpdateCurrentRow() Then Return
    Dim hNext As Integer = If(h + 1 < RowCount, h + 1, NewItemRowHandle)
    If hNext <> NewItemRowHandle OrElse ShowNew() Then MoveTo(hNext, PrimaEditabile(hNext))
  End Sub

  Public Sub MoveLast()
    MoveTo(If(RowCount > 0, RowCount - 1, NewItemRowHandle), oFocCol)
  End Sub

  Public Sub NTSMoveFirstRowColunn()
    LeftCoord = 0
    Dim h As Integer = If(RowCount > 0, 0, NewItemRowHandle)
    MoveTo(h, PrimaEditabile(h))
  End Sub

  Public Sub NTSNuovo(ByVal strPar As String)
    If UpdateCurrentRow() Then MoveTo(NewItemRowHandle, PrimaEditabile(NewItemRowHandle))
  End Sub

  Private Function Messaggio(ByVal strMsg As String, ByVal bDomanda As Boolean) As Boolean
    Dim oApp As CLE__APP = If(oMenu Is Nothing, Nothing, oMenu.App)
    If oApp Is Nothing Then Return MessageBox.Show(strMsg, strTitolo, If(bDomanda, MessageBoxButtons.YesNo, MessageBoxButtons.OK)) = DialogResult.Yes
    If bDomanda Then Return oApp.MsgBoxInfoYesNo_DefYes(oApp.Tr(Me, 639329088799415641, strMsg)) = DialogResult.Yes
    oApp.MsgBoxErr(strMsg)
    Return False
  End Function

  ''' <summary>Deletes the focused row; drIns gets a detached copy of its values (the deleted row cannot be read).</summary>
  Public Function NTSDeleteRigaCorrente(ByVal bsRighe As BindingSource, ByVal bAsk As Boolean, ByRef drIns As DataRow) As Boolean
    Dim dr As DataRow = NTSGetCurrentDataRow()
    If dr Is Nothing OrElse Not NTSAllowDelete OrElse Not bEnabled Then Return False
    If bAsk AndAlso Not Messaggio("Confermi la cancellazione della riga?", True) Then Return False
    ChiudiEditor()
    drIns = dr.Table.Clone.NewRow
    For Each dc As DataColumn In dr.Table.Columns
      If dc.Expression = "" Then drIns(dc.Ordinal) = dr(dc)
    Next
    bInt = True
    Try
      If drvNew IsNot Nothing AndAlso drvNew.Row Is dr Then drvNew.CancelEdit() Else dr.Delete()
    Finally
      bInt = False
    End Try
    bDirty = False
    RefreshRows()
    Return True
  End Function

  ''' <summary>Before the entity restores the focused row; a row being entered joins the table.</summary>
  Public Function NTSRipristinaRigaCorrenteBefore(ByVal bsRighe As BindingSource, ByVal bAsk As Boolean) As Boolean
    If NTSGetCurrentDataRow() Is Nothing Then Return False
    If bAsk AndAlso Not Messaggio("Confermi il ripristino della riga?", True) Then Return False
    ChiudiEditor()
    If drvNew IsNot Nothing Then FinishNew()
    Return True
  End Function

  Public Sub NTSRipristinaRigaCorrenteAfter()
    bDirty = False
    RefreshRows()
  End Sub

  Friend Sub SetSource(ByVal o As Object)
    If bs IsNot Nothing Then
      RemoveHandler bs.ListChanged, AddressOf OnListChanged
      RemoveHandler bs.PositionChanged, AddressOf OnPositionChanged
    End If
    bs = If(o Is Nothing OrElse TypeOf o Is BindingSource, CType(o, BindingSource), New BindingSource(o, ""))
    drvNew = Nothing : bDirty = False
    If bs IsNot Nothing Then
      AddHandler bs.ListChanged, AddressOf OnListChanged
      AddHandler bs.PositionChanged, AddressOf OnPositionChanged
      nFoc = If(bs.Count > 0, Math.Max(bs.Position, 0), NewItemRowHandle)
    End If
    BuildColumns()
  End Sub

  Private Sub OnListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs)
    If bInt Then Return
    If e.ListChangedType <> System.ComponentModel.ListChangedType.ItemChanged Then
      RefreshRows()
    ElseIf GridControl IsNot Nothing AndAlso e.NewIndex >= 0 AndAlso e.NewIndex < GridControl.RowCount Then
      GridControl.InvalidateRow(e.NewIndex)
    End If
  End Sub

  Private Sub OnPositionChanged(ByVal sender As Object, ByVal e As EventArgs)
    If bInt OrElse nFoc < 0 OrElse bs.Position < 0 OrElse bs.Position = nFoc Then Return
    SetState(bs.Position, oFocCol)
    SyncGrid()
  End Sub

  Friend Sub RefreshRows()
    If drvNew IsNot Nothing AndAlso Not drvNew.IsNew Then drvNew = Nothing
    Dim g As NTSGrid = GridControl
    If g IsNot Nothing AndAlso g.Columns.Count > 0 Then
      bSync = True
      Try
        g.RowCount = RowCount + If(ShowNew(), 1, 0)
      Finally
        bSync = False
      End Try
      g.Invalidate()
    End If
    If bs Is Nothing Then Return
    SetState(Normalizza(nFoc), oFocCol)
    SyncGrid()
  End Sub

  Friend Sub ColonneCambiate()
    If bs IsNot Nothing Then BuildColumns()
  End Sub

  Private Sub BuildColumns()
    Dim g As NTSGrid = GridControl
    If g Is Nothing OrElse g.BindingContext Is Nothing Then Return
    bSync = True
    Try
      g.CancelEdit()
      g.Columns.Clear()
      For Each c As NTSGridColumn In Columns
        c.dgc = Nothing
      Next
      For Each c As NTSGridColumn In Columns.Where(Function(x) x.Visible).OrderBy(Function(x) x.VisibleIndex)
        If c.NTSRepositoryComboBox IsNot Nothing Then
          Dim cb As New DataGridViewComboBoxColumn With {.DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing}
          For Each r As DataRow In c.NTSRepositoryComboBox.DataSource.Rows
            cb.Items.Add(CLN__STD.NTSCStr(r(c.NTSRepositoryComboBox.DisplayMember)))
          Next
          c.dgc = cb
        ElseIf c.NTSRepositoryItemCheck IsNot Nothing Then
          c.dgc = New DataGridViewCheckBoxColumn
        Else
          c.dgc = New DataGridViewTextBoxColumn With {.MaxInputLength = If(c.nMaxLen > 0, c.nMaxLen, 32767)}
        End If
        c.dgc.Name = c.Name : c.dgc.HeaderText = c.Caption : c.dgc.Tag = c : c.dgc.ValueType = c.oTipo
        ' Every column is built NotSortable whatever OptionsColumn.AllowSort says, so a header
        ' click never sorts. In DevExpress, columns sort on a header click by default.
        c.dgc.SortMode = DataGridViewColumnSortMode.NotSortable
        c.dgc.DefaultCellStyle.Format = c.strFormat
        If c.oTipo Is GetType(Decimal) Then c.dgc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        g.Columns.Add(c.dgc)
      Next
    Finally
      bSync = False
    End Try
    RefreshRows()
  End Sub

  ''' <summary>The columns are never sorted or filtered.</summary>
  Public Sub DisableColumnSortFilter()
  End Sub
End Class

Public Class NTSGrid
  Inherits DataGridView
  Public ReadOnly EmbeddedNavigator As New Control
  Public ReadOnly ViewCollection As New List(Of DevExpress.XtraGrid.Views.Base.BaseView)
  Private oView As NTSGridView, oSource As Object, oMenuCtx As Object, tMenuCtx As ToolStripDropDownItem

  Public Sub New()
    VirtualMode = True
    AllowUserToAddRows = False
    AllowUserToDeleteRows = False
    AutoGenerateColumns = False
    MultiSelect = False
    StandardTab = True
    SelectionMode = DataGridViewSelectionMode.CellSelect
    RowHeadersWidth = 24
  End Sub

  Public Property MainView As NTSGridView
    Get
      Return oView
    End Get
    Set(ByVal value As NTSGridView)
      oView = value
      If value IsNot Nothing Then value.GridControl = Me
    End Set
  End Property

  Public Shadows Property DataSource As Object
    Get
      Return oSource
    End Get
    Set(ByVal value As Object)
      oSource = value
      If oView IsNot Nothing Then oView.SetSource(value)
    End Set
  End Property

  Private Function Col(ByVal n As Integer) As NTSGridColumn
    Return CType(Columns(n).Tag, NTSGridColumn)
  End Function

  Protected Overrides Function SetCurrentCellAddressCore(ByVal columnIndex As Integer, ByVal rowIndex As Integer, ByVal setAnchorCellAddress As Boolean, ByVal validateCurrentCell As Boolean, ByVal throughMouseClick As Boolean) As Boolean
    If oView Is Nothing OrElse oView.bSync OrElse columnIndex < 0 OrElse rowIndex < 0 Then Return MyBase.SetCurrentCellAddressCore(columnIndex, rowIndex, setAnchorCellAddress, validateCurrentCell, throughMouseClick)
    If Not oView.LasciaRiga(rowIndex) Then Return False
    If rowIndex >= RowCount OrElse Not MyBase.SetCurrentCellAddressCore(columnIndex, rowIndex, setAnchorCellAddress, validateCurrentCell, throughMouseClick) Then Return False
    oView.DaGriglia(rowIndex, Col(columnIndex))
    Return True
  End Function

  ''' <summary>Mono rebinds (moving the current cell) on a new BindingContext: the focus is put back.</summary>
  Protected Overrides Sub OnBindingContextChanged(ByVal e As EventArgs)
    If oView IsNot Nothing Then oView.bSync = True
    Try
      MyBase.OnBindingContextChanged(e)
    Finally
      If oView IsNot Nothing Then oView.bSync = False
    End Try
    If oView IsNot Nothing Then oView.RefreshRows()
  End Sub

  Protected Overrides Sub OnCellValueNeeded(ByVal e As DataGridViewCellValueEventArgs)
    If oView IsNot Nothing Then e.Value = oView.ValoreCella(e.RowIndex, Col(e.ColumnIndex))
    MyBase.OnCellValueNeeded(e)
  End Sub

  Protected Overrides Sub OnCellValuePushed(ByVal e As DataGridViewCellValueEventArgs)
    MyBase.OnCellValuePushed(e)
    Dim c As NTSGridColumn = Col(e.ColumnIndex)
    If oView IsNot Nothing Then oView.Scrivi(oView.Idx2Handle(e.RowIndex), c, If(c.NTSRepositoryComboBox Is Nothing, e.Value, NTSGridView.Combo(c, e.Value, True)))
  End Sub

  Protected Overrides Sub OnCellBeginEdit(ByVal e As DataGridViewCellCancelEventArgs)
    If oView Is Nothing OrElse Not oView.CanEdit(oView.Idx2Handle(e.RowIndex), Col(e.ColumnIndex)) Then e.Cancel = True
    MyBase.OnCellBeginEdit(e)
  End Sub

  Protected Overrides Sub OnCurrentCellDirtyStateChanged(ByVal e As EventArgs)
    MyBase.OnCurrentCellDirtyStateChanged(e)
    If IsCurrentCellDirty AndAlso TypeOf CurrentCell Is DataGridViewCheckBoxCell Then CommitEdit(DataGridViewDataErrorContexts.Commit)
  End Sub

  Protected Overrides Sub OnDataError(ByVal displayErrorDialogIfNoHandler As Boolean, ByVal e As DataGridViewDataErrorEventArgs)
    ' The base is not called, so a value the cell cannot convert is dropped with no message and no
    ' DataError event reaches handlers. A plain WinForms DataGridView shows an error dialog when
    ' no DataError handler is attached.
    e.ThrowException = False
  End Sub

  Protected Overrides Sub OnCellFormatting(ByVal e As DataGridViewCellFormattingEventArgs)
    MyBase.OnCellFormatting(e)
    If e.ColumnIndex < 0 Then Return
    Dim c As NTSGridColumn = Col(e.ColumnIndex)
    Dim clr As Color = If(c.AppearanceCell.Options.UseBackColor, c.AppearanceCell.BackColor, Color.Empty)
    If clr.IsEmpty AndAlso c.NTSRichiesto AndAlso c.Enabled Then clr = Color.LightYellow
    If clr.IsEmpty AndAlso Not c.Enabled Then clr = Color.WhiteSmoke
    If Not clr.IsEmpty Then e.CellStyle.BackColor = clr
  End Sub

  Private Function Invio() As Boolean
    If oView Is Nothing OrElse CurrentCell Is Nothing OrElse Not oView.OptionsNavigation.EnterMoveNextColumn Then Return False
    oView.Invio(CurrentCell.RowIndex, CurrentCell.ColumnIndex)
    Return True
  End Function

  ''' <summary>The window's bar shortcuts (the row commands) work in the grid too: Mono's grid keeps its keys from the window's key preview.</summary>
  Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
    Dim it As DevExpress.XtraBars.BarItem = NTSBarManager.NTSFindShortcut(FindForm(), keyData)
    If it Is Nothing Then Return MyBase.ProcessCmdKey(msg, keyData)
    it.PerformClick()
    Return True
  End Function

  Protected Overrides Function ProcessDialogKey(ByVal keyData As Keys) As Boolean
    Return (keyData = Keys.Enter AndAlso Invio()) OrElse MyBase.ProcessDialogKey(keyData)
  End Function

  Protected Overrides Function ProcessDataGridViewKey(ByVal e As KeyEventArgs) As Boolean
    Return (e.KeyData = Keys.Enter AndAlso Invio()) OrElse MyBase.ProcessDataGridViewKey(e)
  End Function

  Protected Overrides Sub OnValidating(ByVal e As System.ComponentModel.CancelEventArgs)
    If oView IsNot Nothing Then oView.PostEditor()
    MyBase.OnValidating(e)
  End Sub

  Protected Overrides Sub OnLeave(ByVal e As EventArgs)
    If oView IsNot Nothing Then oView.UpdateCurrentRow()
    MyBase.OnLeave(e)
  End Sub

  ''' <summary>Right click shows NTSMenuContext (a bar sub-menu).</summary>
  Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
    MyBase.OnMouseUp(e)
    Dim bi As DevExpress.XtraBars.BarItem = If(oView Is Nothing, Nothing, TryCast(oView.NTSMenuContext, DevExpress.XtraBars.BarItem))
    If e.Button <> MouseButtons.Right OrElse bi Is Nothing OrElse Not bi.Enabled Then Return
    If bi IsNot oMenuCtx Then oMenuCtx = bi : tMenuCtx = CType(bi.NTSCreateItem(True), ToolStripDropDownItem)
    tMenuCtx.DropDown.Show(Me, e.Location)
  End Sub
End Class
