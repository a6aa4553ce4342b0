' Stand-in for the ERP framework's application object (stubs/): company, folders, number formats,
' translation and the message boxes. The message and input boxes, and ShowModal, are Overridable
' so that a test can answer them; otherwise they show real dialogs.
Public Class CLE__APP
  Public Ditta As String = "DEMO"
  Public ServerDir As String = AppDomain.CurrentDomain.BaseDirectory
  Public NetDir As String = AppDomain.CurrentDomain.BaseDirectory
  Public ChildImageDir As String = System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Images")
  Public ErrorLogFile As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "sytavan_errors.log")
  Public InfoError As String = ""
  Public FormatImporti As String = "#,##0.00"
  Public FormatSconti As String = "0.00"
  Public FormatPrzUn As String = "#,##0.00###"
  Public FormatQta As String = "#,##0.###"
  Public oGvar As New CLE__GVAR
  ''' <summary>The menu that created this application object (set by CLE__MENU).</summary>
  Public oMenu As CLE__MENU

  Public Class CLE__GVAR
    Public bAutoCompleteIgnoraCF As Boolean = False
  End Class

  ''' <summary>Translation: the text is kept as given, the | markers around its variable parts dropped.</summary>
  Public Overridable Function Tr(ByVal oForm As Object, ByVal lId As Long, ByVal strText As String) As String
    Return strText.Replace("|", "")
  End Function

  Public Overridable Sub MsgBoxErr(ByVal strMsg As String)
    MessageBox.Show(strMsg, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
  End Sub

  Public Overridable Sub MsgBoxInfo(ByVal strMsg As String)
    MessageBox.Show(strMsg, "Informazione", MessageBoxButtons.OK, MessageBoxIcon.Information)
  End Sub

  Public Overridable Function MsgBoxInfoYesNo_DefYes(ByVal strMsg As String) As DialogResult
    Return MessageBox.Show(strMsg, "Domanda", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
  End Function

  Public Overridable Function MsgBoxInfoYesNoCancel_DefYes(ByVal strMsg As String) As DialogResult
    Return MessageBox.Show(strMsg, "Domanda", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
  End Function

  ''' <summary>Asks for a text; with bPassword the characters are hidden. Cancel gives "".</summary>
  Public Overridable Function InputBoxNew(ByVal strMsg As String, ByVal strDefault As String, ByVal bPassword As Boolean) As String
    Using frm As New Form, lb As New Label, ed As New TextBox, ok As New Button, ko As New Button
      frm.Text = "Input" : frm.FormBorderStyle = FormBorderStyle.FixedDialog : frm.ClientSize = New Size(420, 150)
      lb.Text = strMsg : lb.SetBounds(10, 10, 400, 70)
      ed.Text = strDefault : ed.UseSystemPasswordChar = bPassword : ed.SetBounds(10, 85, 400, 22)
      ok.Text = "OK" : ok.DialogResult = DialogResult.OK : ok.SetBounds(250, 115, 75, 25)
      ko.Text = "Annulla" : ko.DialogResult = DialogResult.Cancel : ko.SetBounds(335, 115, 75, 25)
      frm.Controls.AddRange(New Control() {lb, ed, ok, ko})
      frm.AcceptButton = ok : frm.CancelButton = ko
      If frm.ShowDialog() <> DialogResult.OK Then Return ""
      Return ed.Text
    End Using
  End Function

  ''' <summary>Shows a child dialog modally (FRM__CHIL.ShowDialog comes here).</summary>
  Public Overridable Function ShowModal(ByVal frm As FRM__CHIL) As DialogResult
    Return frm.ShowDialogBase()
  End Function
End Class
