' Stand-in for the ERP framework's standard functions (stubs/): tolerant conversions, error
' handling, creation of business entities by name, rounding and report formula helpers.

Public NotInheritable Class CLN__STD
  Private Sub New()
  End Sub

  Private Shared Function Vuoto(ByVal o As Object) As Boolean
    Return o Is Nothing OrElse IsDBNull(o) OrElse (TypeOf o Is String AndAlso CStr(o).Trim = "")
  End Function

  Public Shared Function NTSCDec(ByVal o As Object) As Decimal
    If Vuoto(o) Then Return 0D
    If TypeOf o Is Boolean Then Return If(CBool(o), 1D, 0D)
    If TypeOf o Is String Then
      Dim d As Decimal
      If Decimal.TryParse(CStr(o).Trim, NumberStyles.Any, CultureInfo.CurrentCulture, d) Then Return d
      If Decimal.TryParse(CStr(o).Trim, NumberStyles.Any, CultureInfo.InvariantCulture, d) Then Return d
      Return 0D
    End If
    Return Convert.ToDecimal(o, CultureInfo.InvariantCulture)
  End Function

  Public Shared Function NTSCInt(ByVal o As Object) As Integer
    Return CInt(Math.Round(NTSCDec(o), MidpointRounding.AwayFromZero))
  End Function

  Public Shared Function NTSCStr(ByVal o As Object) As String
    If o Is Nothing OrElse IsDBNull(o) Then Return ""
    Return o.ToString
  End Function

  ''' <summary>A date from a value; blanks and DBNull give 01/01/1900, the ERP's empty date.</summary>
  Public Shared Function NTSCDate(ByVal o As Object) As Date
    If Vuoto(o) Then Return New Date(1900, 1, 1)
    If TypeOf o Is Date Then Return CDate(o)
    Dim d As Date
    If Date.TryParse(o.ToString, CultureInfo.CurrentCulture, DateTimeStyles.None, d) Then Return d
    If Date.TryParse(o.ToString, CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return d
    Return New Date(1900, 1, 1)
  End Function

  ''' <summary>Rounds half away from zero to nDec decimals.</summary>
  Public Shared Function ArrDbl(ByVal dValore As Decimal, ByVal nDec As Integer) As Decimal
    Return Math.Round(dValore, nDec, MidpointRounding.AwayFromZero)
  End Function

  ''' <summary>A number written the way SQL and report formulas read it (dot decimal separator).</summary>
  Public Shared Function CDblSQL(ByVal dValore As Object) As String
    Return NTSCDec(dValore).ToString(CultureInfo.InvariantCulture)
  End Function

  ''' <summary>
  ''' Writes the error to the log file and, when bShow, shows it through the window's application
  ''' object (a plain message box without one). Returns the text written.
  ''' </summary>
  Public Shared Function GestError(ByVal ex As Exception, ByVal oForm As Object, ByVal strSub As String, ByVal strInfo As String, _
                                   ByVal strLogFile As String, ByVal bShow As Boolean) As String
    Dim strMsg As String = ex.Message & If(strSub <> "", " (" & strSub & ")", "")
    Try
      System.IO.File.AppendAllText(strLogFile, Now.ToString("s") & " " & If(oForm Is Nothing, "", oForm.GetType.Name & ": ") & ex.ToString & vbCrLf)
    Catch
    End Try
    If bShow Then
      Dim frm As FRM__CHIL = TryCast(oForm, FRM__CHIL)
      If frm IsNot Nothing AndAlso frm.oApp IsNot Nothing Then
        frm.oApp.MsgBoxErr(strMsg)
      Else
        MessageBox.Show(strMsg, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
      End If
    End If
    Return strMsg
  End Function

  ''' <summary>
  ''' Creates the business entity that the DLL names: "BEPABOLL" is class SytaVan.CLEPABOLL.
  ''' The class is looked up by reflection among the loaded assemblies.
  ''' </summary>
  Public Shared Function NTSIstanziaDll(ByVal strServerDir As String, ByVal strNetDir As String, ByVal strDllNet As String, ByVal strDllBe As String, _
                                        ByRef oObj As Object, ByRef strErr As String, ByVal bRemoting As Boolean, _
                                        ByVal strRemoteServer As String, ByVal strRemotePort As String) As Boolean
    Dim strClasse As String = "SytaVan.CL" & strDllBe.Substring(1)
    For Each asm As Assembly In AppDomain.CurrentDomain.GetAssemblies()
      Dim t As Type = asm.GetType(strClasse, False, True)
      If t IsNot Nothing Then
        oObj = Activator.CreateInstance(t)
        Return True
      End If
    Next
    strErr = "Classe " & strClasse & " non trovata (" & strDllNet & ")"
    Return False
  End Function

  ''' <summary>
  ''' Fills a report formula: every #NAME in the template is replaced by the window's
  ''' ResolveField("#NAME"); an empty template gives strDefault, and strDefault (when given) is
  ''' added to a non-empty template with AND.
  ''' </summary>
  Public Shared Function CrpeResolveFormula(ByVal oForm As FRM__CHIL, ByVal strTemplate As String, ByVal strDefault As String) As String
    If strTemplate Is Nothing OrElse strTemplate.Trim = "" Then Return strDefault
    Dim strOut As String = System.Text.RegularExpressions.Regex.Replace(strTemplate, "#[A-Za-z_]+", Function(m) oForm.ResolveField(m.Value))
    If strDefault <> "" Then strOut = "(" & strOut & ") AND (" & strDefault & ")"
    Return strOut
  End Function
End Class
