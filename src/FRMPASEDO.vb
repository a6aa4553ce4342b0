' Document list of FRMPABOLL: the documents of type strPar1, year strPar3 and (when given) series
' strPar2; the chosen one goes back in bPar1, strPar3 (year), strPar2 (series), strPar4 (number),
' strPar5 (date) and dPar1 (customer).
Public Class FRMPASEDO
  Inherits FRM__CHIL

  ''' <summary>
  ''' This object is both input and output. The results overwrite strPar2 and strPar3, so the
  ''' caller's original series and year are lost once a document is chosen.
  ''' </summary>
  Public oCallParams As CLE__CLDP
  Public oCleBoll As CLEPABOLL
  Public dttDoc As DataTable
  Public WithEvents grDoc As NTSGrid
  Public WithEvents grvDoc As NTSGridView
  Public WithEvents cmdOk As NTSButton
  Public WithEvents cmdAnnulla As NTSButton

  ''' <summary>
  ''' Param must not be Nothing, because it is stored and written here.
  ''' </summary>
  Public Overloads Function Init(ByRef Menu As CLE__MENU, ByRef Param As CLE__CLDP, Optional ByVal Ditta As String = "", Optional ByRef SharedControls As CLE__EVNT = Nothing) As Boolean
    oMenu = Menu
    oApp = oMenu.App
    oCallParams = Param
    DittaCorrente = If(Ditta <> "", Ditta, oApp.Ditta)
    grDoc = New NTSGrid
    grvDoc = New NTSGridView
    cmdOk = New NTSButton
    cmdAnnulla = New NTSButton
    Me.ClientSize = New Size(640, 400)
    Me.StartPosition = FormStartPosition.CenterParent
    Me.MinimizeBox = False : Me.MaximizeBox = False : Me.ShowInTaskbar = False
    grDoc.SetBounds(8, 8, 624, 350)
    ' The grid stretches with the form, while the bottom-right anchored buttons stay in their
    ' corner.
    grDoc.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
    grDoc.SelectionMode = DataGridViewSelectionMode.FullRowSelect
    grDoc.MainView = grvDoc
    ' Colonna gives each column the same Name and FieldName. That lets the Columns("...") lookups
    ' below find them, and the field names must match the columns of the table that
    ' ElencoDocumenti returns.
    grvDoc.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Colonna("et_anno"), Colonna("et_serie"), Colonna("et_numdoc"), _
                            Colonna("et_datdoc"), Colonna("et_conto"), Colonna("an_descr1"), Colonna("et_totdoc")})
    grvDoc.Columns("et_anno").NTSSetParamNUM(oMenu, oApp.Tr(Me, 639329088796446681, "Anno"), "0", 4)
    grvDoc.Columns("et_serie").NTSSetParamSTR(oMenu, oApp.Tr(Me, 639329088796602820, "Serie"), SerieMaxLen, True)
    grvDoc.Columns("et_numdoc").NTSSetParamNUM(oMenu, oApp.Tr(Me, 639329088796759422, "Numero"), "0", 9)
    grvDoc.Columns("et_datdoc").NTSSetParamDATA(oMenu, oApp.Tr(Me, 639329088796915707, "Data"), True)
    grvDoc.Columns("et_conto").NTSSetParamNUM(oMenu, oApp.Tr(Me, 639329088797071558, "Cliente"), "0", 9)
    grvDoc.Columns("an_descr1").NTSSetParamSTR(oMenu, oApp.Tr(Me, 639329088797228090, "Ragione sociale"), 0, True)
    ' The total uses the application's amount format. The other numeric columns use a plain "0"
    ' format.
    grvDoc.Columns("et_totdoc").NTSSetParamNUM(oMenu, oApp.Tr(Me, 639329088797383969, "Totale documento"), oApp.FormatImporti, 15)
    cmdOk.Text = oApp.Tr(Me, 639329088797540432, "&Conferma") : cmdOk.SetBounds(476, 366, 75, 25)
    cmdAnnulla.Text = oApp.Tr(Me, 639329088797696693, "&Annulla") : cmdAnnulla.SetBounds(557, 366, 75, 25)
    cmdOk.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
    cmdAnnulla.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
    Me.Controls.AddRange(New Control() {grDoc, cmdOk, cmdAnnulla})
    Me.AcceptButton = cmdOk : Me.CancelButton = cmdAnnulla
    ' Cleared at the end of Init, so closing the window without choosing still reports no
    ' selection.
    oCallParams.bPar1 = False
    Return True
  End Function

  Private Shared Function Colonna(ByVal strCampo As String) As NTSGridColumn
    Return New NTSGridColumn With {.Name = strCampo, .FieldName = strCampo, .Visible = True}
  End Function

  ''' <summary>Reads the list as soon as the entity is known, so it is ready before the dialog shows.</summary>
  Public Sub InitEntity(ByVal oEntity As CLEPABOLL)
    ' Must run after Init, because it reads oCallParams and DittaCorrente. The year is converted
    ' to an integer, and the series is passed as given, even when empty. On error the message is
    ' shown and the grid stays unbound.
    Try
      oCleBoll = oEntity
      dttDoc = oCleBoll.ElencoDocumenti(DittaCorrente, oCallParams.strPar1, CLN__STD.NTSCInt(oCallParams.strPar3), oCallParams.strPar2)
      grDoc.DataSource = dttDoc
    Catch ex As Exception
      CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  ''' <summary>Hands the chosen document back to the caller and closes.</summary>
  Public Sub Scegli(ByVal dr As DataRow)
    ' Every result field is written before bPar1 is set to True, so a caller that checks bPar1
    ' finds a complete set. The date is returned as a short date string and the customer as a
    ' decimal.
    oCallParams.strPar3 = CLN__STD.NTSCStr(dr("et_anno"))
    oCallParams.strPar2 = CLN__STD.NTSCStr(dr("et_serie"))
    oCallParams.strPar4 = CLN__STD.NTSCStr(dr("et_numdoc"))
    oCallParams.strPar5 = CLN__STD.NTSCDate(dr("et_datdoc")).ToShortDateString
    oCallParams.dPar1 = CLN__STD.NTSCDec(dr("et_conto"))
    oCallParams.bPar1 = True
    Me.Close()
  End Sub

  Public Sub cmdOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOk.Click
    Try
      ' With no focused row the dialog stays open and oCallParams is left unchanged.
      If grvDoc.NTSGetCurrentDataRow Is Nothing Then
        oApp.MsgBoxErr(oApp.Tr(Me, 639329088797852382, "Selezionare un documento"))
        Return
      End If
      Scegli(grvDoc.NTSGetCurrentDataRow)
    Catch ex As Exception
      CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  Public Sub cmdAnnulla_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAnnulla.Click
    Try
      ' bPar1 is reset here as well, in case an earlier path had set it.
      oCallParams.bPar1 = False
      Me.Close()
    Catch ex As Exception
      CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  Public Sub grDoc_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles grDoc.CellDoubleClick
    Try
      ' A negative RowIndex means the header was clicked. Double-clicking a row follows the same
      ' path as the OK button, including its check for a focused row.
      If e.RowIndex >= 0 Then cmdOk_Click(cmdOk, EventArgs.Empty)
    Catch ex As Exception
      CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub
End Class
