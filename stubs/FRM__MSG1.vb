' Stand-in for the ERP framework's message and notes dialog FRM__MSG1 (stubs/): shows a text in
' edMess under the caller's title; OK confirms (bOk) the possibly edited text, Annulla cancels.
' cmdZoom adds the notes of the account lConto to the text.
Public Class FRM__MSG1
  Inherits FRM__CHIL

  Public WithEvents edMess As NTSMemoBox
  Public WithEvents cmdOk As NTSButton
  Public WithEvents cmdZoom As NTSButton
  Public WithEvents cmdAnnulla As NTSButton
  Public oCallParams As CLE__CLDP
  Public lConto As Integer
  Public bOk As Boolean

  Public Function Init(ByRef Menu As CLE__MENU, ByRef Param As CLE__CLDP, Optional ByVal Ditta As String = "", Optional ByRef SharedControls As CLE__EVNT = Nothing) As Boolean
    oMenu = Menu
    oApp = oMenu.App
    oCallParams = Param
    DittaCorrente = If(Ditta <> "", Ditta, oApp.Ditta)
    InitializeComponent()
    Return True
  End Function

  Private Sub InitializeComponent()
    edMess = New NTSMemoBox
    cmdOk = New NTSButton
    cmdZoom = New NTSButton
    cmdAnnulla = New NTSButton
    SuspendLayout()
    ClientSize = New Size(560, 300)
    StartPosition = FormStartPosition.CenterParent
    MinimizeBox = False : MaximizeBox = False
    edMess.Name = "edMess" : edMess.Location = New Point(8, 8) : edMess.Size = New Size(430, 284)
    edMess.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
    cmdOk.Name = "cmdOk" : cmdOk.Text = "&Ok" : cmdOk.Location = New Point(447, 8) : cmdOk.Size = New Size(105, 22)
    cmdZoom.Name = "cmdZoom" : cmdZoom.Text = "&Note conto" : cmdZoom.Location = New Point(447, 36) : cmdZoom.Size = New Size(105, 22)
    cmdAnnulla.Name = "cmdAnnulla" : cmdAnnulla.Text = "&Annulla" : cmdAnnulla.Location = New Point(447, 64) : cmdAnnulla.Size = New Size(105, 22)
    For Each c As Control In New Control() {cmdOk, cmdZoom, cmdAnnulla}
      c.Anchor = AnchorStyles.Top Or AnchorStyles.Right
    Next
    Controls.AddRange(New Control() {edMess, cmdOk, cmdZoom, cmdAnnulla})
    ResumeLayout(False)
  End Sub

  Public Overridable Sub cmdOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOk.Click
    bOk = True
    Close()
  End Sub

  Public Overridable Sub cmdAnnulla_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAnnulla.Click
    bOk = False
    Close()
  End Sub

  Public Overridable Sub cmdZoom_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdZoom.Click
    Try
      Dim strNote As String = CLN__STD.NTSCStr(CLN__DB.Scalar(Nothing, "SELECT an_note2 FROM anagra WHERE codditt = @p0 AND an_conto = @p1", DittaCorrente, lConto)).Trim
      If strNote = "" Then
        oApp.MsgBoxInfo(oApp.Tr(Me, 639329088799102901, "Nessuna nota sul conto |" & lConto.ToString & "|"))
      Else
        edMess.Text = If(edMess.Text = "", strNote, edMess.Text & vbCrLf & strNote)
      End If
    Catch ex As Exception
      CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub
End Class
