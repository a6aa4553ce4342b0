' Host example (stubs/): does what the ERP's menu program does to open this module. It makes the
' application object and the menu stand-in, calls FRMPABOLL.Init(menu, call parameters, company)
' and shows the window. An argument on the command line is handed on as the call parameter
' (oCallParams.strParam), e.g. "APRI;3;2026; ;1" (the demo notula).
Public Module HOST__MAIN
  Public Sub Main(ByVal args() As String)
    Application.EnableVisualStyles()
    Dim oMenu As New CLE__MENU(New CLE__APP)
    Dim oParam As CLE__CLDP = Nothing
    If args.Length > 0 Then
      oParam = New CLE__CLDP
      oParam.strParam = args(0)
    End If
    Dim frm As New FRMPABOLL
    If Not frm.Init(oMenu, oParam, oMenu.App.Ditta) Then
      Environment.Exit(1)
    End If
    Application.Run(frm)
  End Sub
End Module
