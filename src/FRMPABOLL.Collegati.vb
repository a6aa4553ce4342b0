' Two actions for the document form. VisualizzaF24 opens the F24 management child window only when
' every check passes, and returns False only when an exception is caught. SelezionaAttivita checks
' the header and customer and saves the current row. It then opens the ZOOMMOVATT zoom with the
' document keys and a copy of dsShared. The zoom hands its selection back in oPar.oParam as a
' DataTable, which is then imported into the rows.
Imports SytaVan.CLN__STD
Partial Public Class FRMPABOLL
  Inherits FRM__CHIL

  Public Overridable Function VisualizzaF24() As Boolean
    Dim dc As CLE__CLDP = Nothing

    Try
      ' A zero F24 progressive means nothing to open, which counts as success.
      If oCleBoll.lProgF24 = 0 Then Return True

      If cbTipoDoc.SelectedValue <> "1" And cbTipoDoc.SelectedValue <> "5" Then Return True

      ' Bit 16384 of the company's module flags must be set: 16385 passes, 1 does not.
      If (oMenu.ModuliExtDittaDitt(DittaCorrente) And 16384) = 0 Then Return True
      If oCleBoll.strParamCallF24.Trim = "" Then Return True
      oMenu.RunChild("BSF4GEST", "CLSF4GEST", oApp.Tr(Me, 129713688047995007, "Gestione F24"), DittaCorrente, "", "", dc, oCleBoll.strParamCallF24, True, True)

      Return True

    Catch ex As Exception
      GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
    Return False
  End Function

  Public Overridable Function SelezionaAttivita(ByVal bSeleziona As Boolean) As Boolean
    Dim oPar As New CLE__PATB
    Dim bLiv2 As Boolean

    bLiv2 = False
    Try

      NTSZOOM.strIn = ""
      ValidaLastControl()

      If oCleBoll.OkTestata() = False Then
        tsBoll.Focus()
        Return False
      End If

      If oCleBoll.lConclpriv = NTSCInt(oCleBoll.dttET.Rows(0).Item("et_conto")) Then
        oApp.MsgBoxErr(oApp.Tr(Me, 129718867340714887, "Impossibile acquisire attività per un cliente generico privato."))
        Return False
      End If

      If bSeleziona = False And grvRighe.NTSGetCurrentDataRow() Is Nothing Then Return True
      ' When only viewing, a row whose ec_riga is 0 also ends here.
      If Not (bSeleziona OrElse NTSCInt(grvRighe.NTSGetCurrentDataRow().Item("ec_riga")) <> 0) Then Return True

      If grvRighe.NTSGetCurrentDataRow() IsNot Nothing Then
        ' A failed save of the current row aborts with False.
        If oCleBoll.RecordSalva(dcBollRighe.Position, False, Nothing) = False Then Return False
      End If

      ' Set when no row is current; ImportaAttivita receives both this and the bLiv2 the zoom
      ' hands back.
      bLiv2 = grvRighe.NTSGetCurrentDataRow() Is Nothing

      oPar.strTipo = cbTipoDoc.SelectedValue
      oPar.nAnno = NTSCInt(edAnnoDoc.Text)
      oPar.strCin = edSerieDoc.Text
      oPar.lNumreg = NTSCInt(edNumDoc.Text)
      If grvRighe.NTSGetCurrentDataRow() IsNot Nothing Then
        oPar.nFase = NTSCInt(grvRighe.NTSGetCurrentDataRow().Item("ec_riga"))
      End If
      oPar.strDatreg = edEt_datdoc.Text
      oPar.lContoCF = NTSCInt(edEt_conto.Text)
      oPar.bFlag1 = bSeleziona
      oPar.oParam = oCleBoll.dsShared.Copy
      oPar.bLiv2 = bLiv2

      NTSZOOM.ZoomStrIn("ZOOMMOVATT", DittaCorrente, oPar)

      ' A Nothing oParam, a view-only call or an empty table all end without importing.
      If oPar.oParam Is Nothing Then Return True
      If Not bSeleziona Then Return True
      If CType(oPar.oParam, DataTable).Rows.Count = 0 Then Return True

      oCleBoll.ImportaAttivita(bLiv2, grvRighe.NTSGetCurrentDataRow(), oPar.bLiv2, CType(oPar.oParam, DataTable))

      CType(oPar.oParam, DataTable).Clear()

      grvRighe.NTSNuovo("")
      Return True


    Catch ex As Exception
      GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
    Return False
  End Function
End Class
