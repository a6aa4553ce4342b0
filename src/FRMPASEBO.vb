' Data of the new document made from a notula (tlbFileNuovoDaNota of FRMPABOLL): type, year, series
' and number (the numbering's next one proposed); OK sets bOk only when all four are given.
Public Class FRMPASEBO
  Inherits FRM__CHIL

  ''' <summary>
  ''' Set by the caller before the form is shown. Proponi proposes nothing while it is Nothing, so
  ''' the number box then stays empty.
  ''' </summary>
  Public oCleBoll As CLEPABOLL
  Public bOk As Boolean = False
  Public WithEvents lbTipo As NTSLabel
  Public WithEvents lbAnno As NTSLabel
  Public WithEvents lbSerie As NTSLabel
  Public WithEvents lbNumero As NTSLabel
  Public WithEvents cbTipo As NTSComboBox
  Public WithEvents edAnno As NTSTextBoxNum
  Public WithEvents edSerie As NTSTextBoxStr
  Public WithEvents edNumero As NTSTextBoxNum
  Public WithEvents cmdOk As NTSButton
  Public WithEvents cmdAnnulla As NTSButton
  ''' <summary>
  ''' The last number Proponi proposed, as text. It tells a proposed number apart from one the user
  ''' typed. For example, after "15" is proposed, changing the year replaces it, but if the user has
  ''' typed "20", that number is kept.
  ''' </summary>
  Private strProposto As String = ""

  ''' <summary>
  ''' Builds every control in code and returns True. The combo box is created here without items.
  ''' </summary>
  Public Overloads Function Init(ByRef Menu As CLE__MENU, ByRef Param As CLE__CLDP, Optional ByVal Ditta As String = "", Optional ByRef SharedControls As CLE__EVNT = Nothing) As Boolean
    oMenu = Menu
    oApp = oMenu.App
    DittaCorrente = If(Ditta <> "", Ditta, oApp.Ditta)
    lbTipo = New NTSLabel : lbAnno = New NTSLabel : lbSerie = New NTSLabel : lbNumero = New NTSLabel
    cbTipo = New NTSComboBox : edAnno = New NTSTextBoxNum : edSerie = New NTSTextBoxStr : edNumero = New NTSTextBoxNum
    cmdOk = New NTSButton : cmdAnnulla = New NTSButton
    ' The series is forced to upper case and capped at SerieMaxLen characters.
    edSerie.CharacterCasing = CharacterCasing.Upper
    edSerie.MaxLength = SerieMaxLen
    Me.ClientSize = New Size(340, 165)
    Me.FormBorderStyle = FormBorderStyle.FixedDialog
    Me.StartPosition = FormStartPosition.CenterParent
    Me.MinimizeBox = False : Me.MaximizeBox = False : Me.ShowInTaskbar = False
    lbTipo.Text = oApp.Tr(Me, 639329088798009497, "Tipo documento") : lbTipo.SetBounds(10, 15, 100, 20) : cbTipo.SetBounds(110, 12, 220, 22)
    lbAnno.Text = oApp.Tr(Me, 639329088798164951, "Anno") : lbAnno.SetBounds(10, 43, 100, 20) : edAnno.SetBounds(110, 40, 60, 22)
    lbSerie.Text = oApp.Tr(Me, 639329088798321098, "Serie") : lbSerie.SetBounds(10, 71, 100, 20) : edSerie.SetBounds(110, 68, 40, 22)
    lbNumero.Text = oApp.Tr(Me, 639329088798478203, "Numero") : lbNumero.SetBounds(10, 99, 100, 20) : edNumero.SetBounds(110, 96, 90, 22)
    cmdOk.Text = oApp.Tr(Me, 639329088798633543, "&Conferma") : cmdOk.SetBounds(174, 130, 75, 25)
    cmdAnnulla.Text = oApp.Tr(Me, 639329088798790197, "&Annulla") : cmdAnnulla.SetBounds(255, 130, 75, 25)
    Me.Controls.AddRange(New Control() {lbTipo, cbTipo, lbAnno, edAnno, lbSerie, edSerie, lbNumero, edNumero, cmdOk, cmdAnnulla})
    ' Enter runs cmdOk_Click, so its checks still apply. Esc runs cmdAnnulla_Click.
    Me.AcceptButton = cmdOk : Me.CancelButton = cmdAnnulla
    Return True
  End Function

  Public Sub cmdOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOk.Click
    Try
      ' Year and number must convert to a value above zero, and the series must be non-empty. On
      ' failure the form stays open and bOk keeps its value.
      If cbTipo.SelectedValue Is Nothing OrElse CLN__STD.NTSCInt(edAnno.Text) <= 0 OrElse edSerie.Text = "" OrElse CLN__STD.NTSCInt(edNumero.Text) <= 0 Then
        oApp.MsgBoxErr(oApp.Tr(Me, 639329088798946562, "Indicare tipo, anno, serie e numero del nuovo documento"))
        Return
      End If
      bOk = True
      Me.Close()
    Catch ex As Exception
      CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  Public Sub cmdAnnulla_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAnnulla.Click
    Try
      ' bOk is cleared explicitly, so a caller that reads it after closing always sees a cancel.
      bOk = False
      Me.Close()
    Catch ex As Exception
      CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  ''' <summary>
  ''' Proposes the next number of the numbering of type, year and series when none is given, on
  ''' showing and again when one of them changes while the number is still the proposed one.
  ''' </summary>
  Private Sub Proponi(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load, cbTipo.SelectedValueChanged, edAnno.Validated, edSerie.Validated
    Try
      ' A proposal replaces the number only when the box is zero or still holds the previous
      ' proposal, a type is selected and the entity is set.
      If (CLN__STD.NTSCInt(edNumero.Text) = 0 OrElse edNumero.Text = strProposto) AndAlso cbTipo.SelectedValue IsNot Nothing AndAlso oCleBoll IsNot Nothing Then
        ' The arguments go in the order type, series, year. A result of zero or less clears both
        ' the box and strProposto, so OK then refuses until a number is typed.
        Dim lNum As Integer = oCleBoll.LegNuma(CLN__STD.NTSCStr(cbTipo.SelectedValue), edSerie.Text, CLN__STD.NTSCInt(edAnno.Text))
        strProposto = If(lNum > 0, lNum.ToString, "")
        edNumero.Text = strProposto
      End If
    Catch ex As Exception
      CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub
End Class
