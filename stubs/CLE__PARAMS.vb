' Stand-ins for the ERP framework's parameter classes and enums (stubs/): plain carriers of the
' values the module hands to dialogs, zooms and other programs.

''' <summary>Call parameters handed between programs (CLE__CLDP).</summary>
Public Class CLE__CLDP
  Public Ditta As String = ""
  Public strNomProg As String = ""
  Public strParam As String = ""
  Public strOpen As String = ""
  Public strPar1 As String = "", strPar2 As String = "", strPar3 As String = "", strPar4 As String = "", strPar5 As String = ""
  Public bPar1 As Boolean, bPar4 As Boolean, bPar5 As Boolean
  Public dPar1 As Decimal, dPar2 As Decimal, dPar3 As Decimal, dPar4 As Decimal, dPar5 As Decimal
  Public ctlPar1 As Object, ctlPar2 As Object
End Class

''' <summary>Zoom parameters (CLE__PATB): filters going in, chosen values coming back.</summary>
Public Class CLE__PATB
  Public strTipo As String = ""
  Public strDescr As String = ""
  Public strCin As String = ""
  Public strDatreg As String = ""
  Public nAnno As Integer, nFase As Integer, nMastro As Integer, nTipologia As Integer
  Public lNumreg As Integer, lContoCF As Integer, lCommessa As Integer
  Public nAbi As Integer, nCab As Integer
  Public strBanc1 As String = "", strBanc2 As String = ""
  Public bVisGriglia As Boolean, bTipoProposto As Boolean, bFlag1 As Boolean, bLiv2 As Boolean
  Public oParam As Object
End Class

''' <summary>Parameters of the account summary program (CLE__DCST).</summary>
Public Class CLE__DCST
  Public lConto As Integer
  Public nEscomp As Integer
  Public strData As String = ""
  Public bControllaFido As Boolean, bControllaInsoluti As Boolean, bStatPagamenti As Boolean
  Public dttMmtrans As DataTable
  Public dImpOdierno As Decimal
  Public bOpendoc As Boolean
  Public strTipork As String = "", strSerie As String = ""
  Public nAnno As Integer, lNumdoc As Integer
  Public bBlocca As Boolean, bVisForm As Boolean, bVismess As Boolean
End Class

''' <summary>Controls shared between child windows (CLE__EVNT); nothing is shared here.</summary>
Public Class CLE__EVNT
End Class

''' <summary>Entity event: TipoEvento holds "KEY......:payload" strings, "|"-separated.</summary>
Public Class NTSEventArgs
  Inherits EventArgs
  Public TipoEvento As String = ""
  Public Message As String = ""
  Public Handled As Boolean
  Public Sub New()
  End Sub
  Public Sub New(ByVal strTipoEvento As String, ByVal strMessage As String)
    TipoEvento = strTipoEvento : Message = strMessage
  End Sub
End Class

Public Enum ENUM_STAMPA
  Video = 0
  Stampante = 1
End Enum

Public Enum ENUM__STATO
  Visibile = 0
  Modifica = 1
End Enum
