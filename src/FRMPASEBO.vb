' Data of the new document made from a notula (tlbFileNuovoDaNota of FRMPABOLL): type, year, series
' and number (the numbering's next one proposed); OK sets bOk only when all four are given.
Public Class FRMPASEBO
  Inherits FRM__CHIL

  Public oCallParams As CLE__CLDP
  Public oCleBoll As CLEPABOLL
  Public bOk As Boolean = False
  Public cbTipo As NTSComboBox
  Public edAnno As TextBox
  Public edSerie As TextBox
  Public edNumero As TextBox
  Public cmdOk As Button
  Public cmdAnnulla As Button
  Private strProposto As String = ""

  Public Overloads Function Init(ByRef Menu As CLE__MENU, ByRef Param As CLE__CLDP, Optional ByVal Ditta As String = "", Optional ByRef SharedControls As CLE__EVNT = Nothing) As Boolean
    Dim nY As Integer = 12
    oMenu = Menu
    oApp = oMenu.App
    oCallParams = Param
    DittaCorrente = If(Ditta <> "", Ditta, oApp.Ditta)
    cbTipo = New NTSComboBox : edAnno = New TextBox : edSerie = New TextBox : edNumero = New TextBox
    cmdOk = New Button : cmdAnnulla = New Button
    edSerie.CharacterCasing = CharacterCasing.Upper
    edSerie.MaxLength = SerieMaxLen
    Me.ClientSize = New Size(340, 165)
    Me.FormBorderStyle = FormBorderStyle.FixedDialog
    Me.StartPosition = FormStartPosition.CenterParent
    Me.MinimizeBox = False : Me.MaximizeBox = False : Me.ShowInTaskbar = False
    For Each o As Object() In New Object()() {New Object() {"Tipo documento", cbTipo, 220}, New Object() {"Anno", edAnno, 60}, _
                                              New Object() {"Serie", edSerie, 40}, New Object() {"Numero", edNumero, 90}}
      Dim lb As New Label
      lb.Text = oApp.Tr(Me, 0, CStr(o(0))) : lb.SetBounds(10, nY + 3, 100, 20)
      CType(o(1), Control).SetBounds(110, nY, CInt(o(2)), 22)
      Me.Controls.AddRange(New Control() {lb, CType(o(1), Control)})
      nY += 28
    Next
    cmdOk.Text = oApp.Tr(Me, 0, "&Conferma") : cmdOk.SetBounds(174, 130, 75, 25)
    cmdAnnulla.Text = oApp.Tr(Me, 0, "&Annulla") : cmdAnnulla.SetBounds(255, 130, 75, 25)
    Me.Controls.AddRange(New Control() {cmdOk, cmdAnnulla})
    Me.AcceptButton = cmdOk : Me.CancelButton = cmdAnnulla
    AddHandler cmdOk.Click, AddressOf cmdOk_Click
    AddHandler cmdAnnulla.Click, AddressOf cmdAnnulla_Click
    AddHandler cbTipo.SelectedValueChanged, AddressOf Proponi
    AddHandler edAnno.Validated, AddressOf Proponi
    AddHandler edSerie.Validated, AddressOf Proponi
    Return True
  End Function

  Public Sub cmdOk_Click(ByVal sender As Object, ByVal e As EventArgs)
    Try
      If cbTipo.SelectedValue Is Nothing OrElse CLN__STD.NTSCInt(edAnno.Text) <= 0 OrElse edSerie.Text = "" OrElse CLN__STD.NTSCInt(edNumero.Text) <= 0 Then
        oApp.MsgBoxErr(oApp.Tr(Me, 0, "Indicare tipo, anno, serie e numero del nuovo documento"))
        Return
      End If
      bOk = True
      Me.Close()
    Catch ex As Exception
      CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  Public Sub cmdAnnulla_Click(ByVal sender As Object, ByVal e As EventArgs)
    bOk = False
    Me.Close()
  End Sub

  ''' <summary>
  ''' Proposes the next number of the numbering of type, year and series when none is given, on
  ''' showing and again when one of them changes while the number is still the proposed one.
  ''' </summary>
  Private Sub Proponi(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
    Try
      If (edNumero.Text.Trim = "" OrElse edNumero.Text = strProposto) AndAlso cbTipo.SelectedValue IsNot Nothing AndAlso oCleBoll IsNot Nothing Then
        Dim lNum As Integer = oCleBoll.LegNuma(CLN__STD.NTSCStr(cbTipo.SelectedValue), edSerie.Text, CLN__STD.NTSCInt(edAnno.Text))
        strProposto = If(lNum > 0, lNum.ToString, "")
        edNumero.Text = strProposto
      End If
    Catch ex As Exception
      CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub
End Class
