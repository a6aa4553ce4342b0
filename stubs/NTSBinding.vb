' Stand-in for the ERP framework's binding of the NTS controls to the document tables (stubs/):
' a control whose NTSDbField is "table.column" (check boxes: NTSText.NTSDbField) is bound to that
' column when the BindingSource lists that table. Text boxes, memos and labels show Text, combos
' and check boxes NTSValue. A value goes back to the row on validation, and at once when
' the program changes an unfocused control (or sets an NTS text box's Text), only when it differs from the
' field's; a field the program changes in the current row is shown again. DBNull shows as empty (numbers as 0).
Public NotInheritable Class NTSBinding
  Private Sub New()
  End Sub

  Public Shared Sub AddBindings(ByVal bs As BindingSource, ByVal frm As Control)
    Dim dv As DataView = TryCast(bs.List, DataView)
    If dv Is Nothing Then Return
    For Each c As Control In Tutti(frm)
      Dim strField As String = Campo(c)
      If String.IsNullOrEmpty(strField) Then Continue For
      Dim i As Integer = strField.IndexOf("."c)
      If i < 0 OrElse Not strField.Substring(0, i).Equals(dv.Table.TableName, StringComparison.OrdinalIgnoreCase) Then Continue For
      Dim strCol As String = strField.Substring(i + 1)
      If Not dv.Table.Columns.Contains(strCol) Then Continue For
      Dim b As New Legame(Proprieta(c), bs, dv.Table.Columns(strCol))
      AddHandler b.Format, AddressOf Formatta
      c.DataBindings.Add(b)
      Aggancia(c, True)
    Next
  End Sub

  Public Shared Sub ClearBindings(ByVal frm As Control)
    For Each c As Control In Tutti(frm)
      If Campo(c) Is Nothing Then Continue For
      For Each b As Legame In c.DataBindings.OfType(Of Legame)()
        b.Stacca()
      Next
      c.DataBindings.Clear()
      Aggancia(c, False)
    Next
  End Sub

  ''' <summary>
  ''' Validates the focused control of frm (its Validating and Validated run, so its value reaches
  ''' the bound field); False when it refuses its value. Mono's ContainerControl.Validate does not.
  ''' </summary>
  Public Shared Function ValidaAttivo(ByVal frm As ContainerControl) As Boolean
    Dim c As Control = frm.ActiveControl
    While TypeOf c Is ContainerControl AndAlso CType(c, ContainerControl).ActiveControl IsNot Nothing
      c = CType(c, ContainerControl).ActiveControl
    End While
    If c Is Nothing OrElse Not c.CausesValidation Then Return True
    Dim e As New System.ComponentModel.CancelEventArgs
    Dim bf As System.Reflection.BindingFlags = System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic
    c.GetType.GetMethod("OnValidating", bf).Invoke(c, New Object() {e})
    If e.Cancel Then Return False
    c.GetType.GetMethod("OnValidated", bf).Invoke(c, New Object() {EventArgs.Empty})
    Return True
  End Function

  ''' <summary>A binding that shows again its field when the program changes it in the current row.</summary>
  Private Class Legame
    Inherits Binding
    Private ReadOnly dt As DataTable
    Public Sub New(ByVal strProp As String, ByVal bs As BindingSource, ByVal dc As DataColumn)
      MyBase.New(strProp, bs, dc.ColumnName, True, DataSourceUpdateMode.Never)
      dt = dc.Table
      AddHandler dt.ColumnChanged, AddressOf Cambiata
    End Sub
    Public Sub Stacca()
      RemoveHandler dt.ColumnChanged, AddressOf Cambiata
    End Sub
    Private Sub Cambiata(ByVal sender As Object, ByVal e As DataColumnChangeEventArgs)
      Dim bm As BindingManagerBase = BindingManagerBase
      If bm Is Nothing OrElse bm.Position < 0 OrElse bm.Position >= bm.Count OrElse e.Column.ColumnName <> BindingMemberInfo.BindingField Then Return
      Dim drv As DataRowView = TryCast(bm.Current, DataRowView)
      If drv IsNot Nothing AndAlso drv.Row Is e.Row Then ReadValue()
    End Sub
  End Class

  Private Shared Iterator Function Tutti(ByVal c As Control) As IEnumerable(Of Control)
    For Each ch As Control In c.Controls
      Yield ch
      For Each ch2 As Control In Tutti(ch)
        Yield ch2
      Next
    Next
  End Function

  ''' <summary>The NTSDbField of an NTS control; Nothing for other controls.</summary>
  Private Shared Function Campo(ByVal c As Control) As String
    If TypeOf c Is NTSCheckBox Then Return CType(c, NTSCheckBox).NTSText.NTSDbField
    If TypeOf c Is NTSTextBox OrElse TypeOf c Is NTSLabel OrElse TypeOf c Is NTSMemoBox OrElse TypeOf c Is NTSComboBox Then Return CStr(CObj(c).NTSDbField)
    Return Nothing
  End Function

  Private Shared Function Proprieta(ByVal c As Control) As String
    Return If(TypeOf c Is NTSCheckBox OrElse TypeOf c Is NTSComboBox, "NTSValue", "Text")
  End Function

  Private Shared Sub Aggancia(ByVal c As Control, ByVal bAdd As Boolean)
    RemoveHandler c.Validating, AddressOf Convalida
    If bAdd Then AddHandler c.Validating, AddressOf Convalida
    If TypeOf c Is NTSCheckBox Then
      RemoveHandler CType(c, NTSCheckBox).CheckedChanged, AddressOf Cambiato
      If bAdd Then AddHandler CType(c, NTSCheckBox).CheckedChanged, AddressOf Cambiato
    ElseIf TypeOf c Is NTSComboBox Then
      RemoveHandler CType(c, NTSComboBox).SelectedValueChanged, AddressOf Cambiato
      If bAdd Then AddHandler CType(c, NTSComboBox).SelectedValueChanged, AddressOf Cambiato
    Else
      RemoveHandler c.TextChanged, AddressOf Cambiato
      If bAdd Then AddHandler c.TextChanged, AddressOf Cambiato
    End If
  End Sub

  ''' <summary>What the control shows for a value of the field.</summary>
  Private Shared Function Mostra(ByVal c As Control, ByVal o As Object) As Object
    If TypeOf c Is NTSTextBox Then Return CType(c, NTSTextBox).NTSFormatValue(o)
    Return CLN__STD.NTSCStr(o)
  End Function

  Private Shared Sub Formatta(ByVal sender As Object, ByVal e As ConvertEventArgs)
    e.Value = Mostra(CType(sender, Binding).Control, e.Value)
  End Sub

  ''' <summary>The value of the field for what the control holds (blank = DBNull, except for strings).</summary>
  Private Shared Function Valore(ByVal c As Control, ByVal o As Object, ByVal t As Type) As Object
    If TypeOf c Is NTSTextBox Then o = CType(c, NTSTextBox).NTSParseText(CLN__STD.NTSCStr(o))
    If o Is Nothing OrElse IsDBNull(o) OrElse (TypeOf o Is String AndAlso t IsNot GetType(String) AndAlso CStr(o).Trim = "") Then Return DBNull.Value
    Return Convert.ChangeType(o, t)
  End Function

  Private Shared Sub Convalida(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
    If Not e.Cancel Then Scrivi(CType(sender, Control))
  End Sub

  Private Shared Sub Cambiato(ByVal sender As Object, ByVal e As EventArgs)
    If Not CType(sender, Control).ContainsFocus Then Scrivi(CType(sender, Control))
  End Sub

  ''' <summary>Writes the control's value to its bound field when it differs from what the field holds.</summary>
  Public Shared Sub Scrivi(ByVal c As Control)
    For Each b As Binding In c.DataBindings
      If TypeOf c Is Label OrElse b.BindingManagerBase Is Nothing OrElse b.BindingManagerBase.Position < 0 Then Continue For
      Dim drv As DataRowView = TryCast(b.BindingManagerBase.Current, DataRowView)
      If drv Is Nothing Then Continue For
      Dim strCol As String = b.BindingMemberInfo.BindingField
      Dim o As Object = CallByName(c, b.PropertyName, CallType.Get)
      If Not Object.Equals(Mostra(c, drv(strCol)), o) Then drv.Row(strCol) = Valore(c, o, drv.Row.Table.Columns(strCol).DataType)
    Next
  End Sub
End Class
