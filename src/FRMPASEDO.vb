' Document list of FRMPABOLL: the documents of type strPar1, year strPar3 and (when given) series
' strPar2; the chosen one goes back in bPar1, strPar3 (year), strPar2 (series), strPar4 (number),
' strPar5 (date) and dPar1 (customer).
Public Class FRMPASEDO
  Inherits FRM__CHIL

  Public oCallParams As CLE__CLDP
  Public oCleBoll As CLEPABOLL
  Public dttDoc As DataTable
  Public grDoc As DataGridView
  Public cmdOk As Button
  Public cmdAnnulla As Button

  Public Overloads Function Init(ByRef Menu As CLE__MENU, ByRef Param As CLE__CLDP, Optional ByVal Ditta As String = "", Optional ByRef SharedControls As CLE__EVNT = Nothing) As Boolean
    oMenu = Menu
    oApp = oMenu.App
    oCallParams = Param
    DittaCorrente = If(Ditta <> "", Ditta, oApp.Ditta)
    grDoc = New DataGridView
    cmdOk = New Button
    cmdAnnulla = New Button
    Me.ClientSize = New Size(640, 400)
    Me.StartPosition = FormStartPosition.CenterParent
    Me.MinimizeBox = False : Me.MaximizeBox = False : Me.ShowInTaskbar = False
    grDoc.SetBounds(8, 8, 624, 350)
    grDoc.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
    grDoc.ReadOnly = True : grDoc.AllowUserToAddRows = False : grDoc.AllowUserToDeleteRows = False
    grDoc.SelectionMode = DataGridViewSelectionMode.FullRowSelect : grDoc.MultiSelect = False
    cmdOk.Text = oApp.Tr(Me, 0, "&Conferma") : cmdOk.SetBounds(476, 366, 75, 25)
    cmdAnnulla.Text = oApp.Tr(Me, 0, "&Annulla") : cmdAnnulla.SetBounds(557, 366, 75, 25)
    cmdOk.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
    cmdAnnulla.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
    Me.Controls.AddRange(New Control() {grDoc, cmdOk, cmdAnnulla})
    Me.AcceptButton = cmdOk : Me.CancelButton = cmdAnnulla
    AddHandler cmdOk.Click, AddressOf cmdOk_Click
    AddHandler cmdAnnulla.Click, AddressOf cmdAnnulla_Click
    AddHandler grDoc.CellDoubleClick, Sub(s, e) If e.RowIndex >= 0 Then cmdOk_Click(cmdOk, EventArgs.Empty)
    oCallParams.bPar1 = False
    Return True
  End Function

  ''' <summary>Reads the list as soon as the entity is known, so it is ready before the dialog shows.</summary>
  Public Sub InitEntity(ByVal oEntity As CLEPABOLL)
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
    oCallParams.strPar3 = CLN__STD.NTSCStr(dr("et_anno"))
    oCallParams.strPar2 = CLN__STD.NTSCStr(dr("et_serie"))
    oCallParams.strPar4 = CLN__STD.NTSCStr(dr("et_numdoc"))
    oCallParams.strPar5 = CLN__STD.NTSCDate(dr("et_datdoc")).ToShortDateString
    oCallParams.dPar1 = CLN__STD.NTSCDec(dr("et_conto"))
    oCallParams.bPar1 = True
    Me.Close()
  End Sub

  Public Sub cmdOk_Click(ByVal sender As Object, ByVal e As EventArgs)
    Try
      If grDoc.CurrentRow Is Nothing Then
        oApp.MsgBoxErr(oApp.Tr(Me, 0, "Selezionare un documento"))
        Return
      End If
      Scegli(CType(grDoc.CurrentRow.DataBoundItem, DataRowView).Row)
    Catch ex As Exception
      CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  Public Sub cmdAnnulla_Click(ByVal sender As Object, ByVal e As EventArgs)
    oCallParams.bPar1 = False
    Me.Close()
  End Sub
End Class
