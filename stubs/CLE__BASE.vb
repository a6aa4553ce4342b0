' Stand-in for the ERP framework's entity base class (stubs/): keeps the application objects
' handed to Init and raises RemoteEvent towards the window that owns the entity.
Public Class CLE__BASE
  Public Event RemoteEvent(ByVal sender As Object, ByRef e As NTSEventArgs)

  Public oApp As CLE__APP
  Public oScript As Object
  Public oCleComm As Object
  Public strNomeDal As String = ""
  Public bRemoting As Boolean
  Public strRemoteServer As String = ""
  Public strRemotePort As String = ""

  Public Overridable Function Init(ByRef App As CLE__APP, ByRef oScriptEngine As Object, ByRef oCleLbmenu As Object, ByVal strTabella As String, _
                                   ByVal bRemot As Boolean, ByVal strRemoteSrv As String, ByVal strRemotePrt As String) As Boolean
    oApp = App
    oScript = oScriptEngine
    oCleComm = oCleLbmenu
    strNomeDal = strTabella
    bRemoting = bRemot
    strRemoteServer = strRemoteSrv
    strRemotePort = strRemotePrt
    Return True
  End Function

  ''' <summary>Raises RemoteEvent with the given "KEY......:payload" text.</summary>
  Public Overridable Sub ThrowRemoteEvent(ByVal strTipoEvento As String)
    Dim e As New NTSEventArgs(strTipoEvento, "")
    RaiseEvent RemoteEvent(Me, e)
  End Sub
End Class
