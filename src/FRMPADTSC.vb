' Edits up to five instalments (payment type, due date, amount) stored in the columns
' et_tippaga_n, et_datsca_n and et_impsca_n of row 0 of oCleBoll.dttET. On Load the form fills
' five rows of controls on pnSpese from that row, records the sum of the loaded amounts in
' dTotaleRate, and calls setStato; every payment-type combo change calls setStato again. cmdOk
' checks that the rows are filled consecutively from the first, that each typed row has a date,
' and that the amounts still add up to dTotaleRate. Only then does it set bOk and close; cancel
' sets bOk to False. The caller must assign oCleBoll before the form loads.
Imports SytaVan.CLN__STD

Public Class FRMPADTSC
    Inherits SytaVan.FRM__CHIL

    Public oCallParams As CLE__CLDP
    ''' <summary>
    ''' True only after cmdOk passes every check; cmdAnnulla sets it False, and closing the form any
    ''' other way leaves whatever value it already had.
    ''' </summary>
    Public bOk As Boolean

    ''' <summary>
    ''' Load and setStato read dttET.Rows(0), so an empty table raises an exception that is handled
    ''' by GestError.
    ''' </summary>
    Public oCleBoll As CLEPABOLL
    Public strTiporkOrig As String = ""
    ''' <summary>
    ''' Holds the total of the five amounts as loaded, reset to 0 and recomputed on every Load. The
    ''' user may move money between instalments, but cmdOk rejects any other total: for example,
    ''' with 300 and 200 loaded, 250 and 250 is accepted while 250 and 200 is not.
    ''' </summary>
    Public dTotaleRate As Decimal = 0

#Region " Routine gestione maschera "

    ''' <summary>
    ''' When Ditta is empty the application's current company is used. MinimumSize is taken after
    ''' InitializeComponent, so the form cannot shrink below its designer size.
    ''' </summary>
    Public Overloads Function Init(ByRef Menu As CLE__MENU, ByRef Param As CLE__CLDP, Optional ByVal Ditta As String = "", Optional ByRef SharedControls As CLE__EVNT = Nothing) As Boolean
        oMenu = Menu
        oApp = oMenu.App
        oCallParams = Param

        If Ditta <> "" Then
            DittaCorrente = Ditta
        Else
            DittaCorrente = oApp.Ditta
        End If

        InitializeComponent()
        Me.MinimumSize = Me.Size

        Return True

    End Function

    Public Overloads Overridable Sub InitControls()
        ' InitControlsBeginEndInit(False) here is paired with the call using True at the end,
        ' which runs even when the Try block fails.
        Me.InitControlsBeginEndInit(Me, False)

        ' A single DataTable is shared as DataSource by all five combos. Code 0, "(Nessuno)",
        ' marks a row as empty for setStato and cmdOk, and any code above 0 counts as a real
        ' instalment.
        Dim dtb As New DataTable
        Try
            'Creo la combobox tipo pagamento
            dtb.Columns.Add("cod", GetType(Integer))
            dtb.Columns.Add("val", GetType(String))
            dtb.Rows.Add(0, "(Nessuno)")
            dtb.Rows.Add(1, "Tratta")
            dtb.Rows.Add(2, "R.B. o RIBA")
            dtb.Rows.Add(3, "Rim.Diretta")
            dtb.Rows.Add(4, "Contanti")
            dtb.Rows.Add(5, "Accr.Bancario")
            dtb.AcceptChanges()

            cbEt_tippaga_1.DataSource = dtb
            cbEt_tippaga_1.ValueMember = "cod"
            cbEt_tippaga_1.DisplayMember = "val"
            cbEt_tippaga_2.DataSource = dtb
            cbEt_tippaga_2.ValueMember = "cod"
            cbEt_tippaga_2.DisplayMember = "val"
            cbEt_tippaga_3.DataSource = dtb
            cbEt_tippaga_3.ValueMember = "cod"
            cbEt_tippaga_3.DisplayMember = "val"
            cbEt_tippaga_4.DataSource = dtb
            cbEt_tippaga_4.ValueMember = "cod"
            cbEt_tippaga_4.DisplayMember = "val"
            cbEt_tippaga_5.DataSource = dtb
            cbEt_tippaga_5.ValueMember = "cod"
            cbEt_tippaga_5.DisplayMember = "val"

            Me.cbEt_tippaga_5.NTSSetParam(oApp.Tr(Me, 128686243032181250, "Tipo scadenza 5"))
            Me.cbEt_tippaga_4.NTSSetParam(oApp.Tr(Me, 128686243032337500, "Tipo scadenza 4"))
            Me.cbEt_tippaga_3.NTSSetParam(oApp.Tr(Me, 128686243032493750, "Tipo scadenza 3"))
            Me.cbEt_tippaga_2.NTSSetParam(oApp.Tr(Me, 128686243032650000, "Tipo scadenza 2"))
            Me.cbEt_tippaga_1.NTSSetParam(oApp.Tr(Me, 128686243032806250, "Tipo scadenza 1"))

            Me.edEt_datsca_5.NTSSetParam(oMenu, oApp.Tr(Me, 128686243033431250, "Data scadenza 5"), True)
            Me.edEt_datsca_4.NTSSetParam(oMenu, oApp.Tr(Me, 128686243033587500, "Data scadenza 4"), True)
            Me.edEt_datsca_3.NTSSetParam(oMenu, oApp.Tr(Me, 128686243033743750, "Data scadenza 3"), True)
            Me.edEt_datsca_2.NTSSetParam(oMenu, oApp.Tr(Me, 128686243033900000, "Data scadenza 2"), True)
            Me.edEt_datsca_1.NTSSetParam(oMenu, oApp.Tr(Me, 128686243034056250, "Data scadenza 1"), True)

            Me.edEt_impsca_5.NTSSetParam(oMenu, oApp.Tr(Me, 128686243037650000, "Importo 5"), oApp.FormatImporti)
            Me.edEt_impsca_4.NTSSetParam(oMenu, oApp.Tr(Me, 128686243037806250, "Importo 4"), oApp.FormatImporti)
            Me.edEt_impsca_3.NTSSetParam(oMenu, oApp.Tr(Me, 128686243037962500, "Importo 3"), oApp.FormatImporti)
            Me.edEt_impsca_2.NTSSetParam(oMenu, oApp.Tr(Me, 128686243038118750, "Importo 2"), oApp.FormatImporti)
            Me.edEt_impsca_1.NTSSetParam(oMenu, oApp.Tr(Me, 128686243038431250, "Importo 1"), oApp.FormatImporti)

            ' The script hook runs after the standard setup, so a script sees the combos already
            ' bound and labelled.
            NTSScriptExec("InitControls", Me, Nothing)

        Catch ex As Exception
            CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

        Me.InitControlsBeginEndInit(Me, True)
    End Sub

#End Region

    Public Overridable Sub FRMPADTSC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim n As Integer = 0
        Try

            ' Controls are bound before values are assigned below, so setting SelectedValue finds
            ' the lookup rows.
            Me.InitControls()
            Me.dTotaleRate = 0

            For n = 1 To 5
                Dim cbEt_tippaga As NTSComboBox = DirectCast(pnSpese.Controls("cbEt_tippaga_" & n.ToString), NTSComboBox)
                Dim Elem As Integer = NTSCInt(oCleBoll.dttET.Rows(0)("et_tippaga_" & n.ToString))
                cbEt_tippaga.SelectedValue = Elem.ToString

                ' A null date leaves the box empty; setStato later fills it with the document date
                ' if the row has a payment type.
                If oCleBoll.dttET.Rows(0)("et_datsca_" & n.ToString).Equals(DBNull.Value) Then
                    DirectCast(pnSpese.Controls("edEt_datsca_" & n.ToString), NTSTextBoxData).Text = ""
                Else
                    Dim datsca As Date = NTSCDate(oCleBoll.dttET.Rows(0)("et_datsca_" & n.ToString))
                    DirectCast(pnSpese.Controls("edEt_datsca_" & n.ToString), NTSTextBoxData).Text = datsca.ToShortDateString
                End If

                Dim Importo As Decimal = NTSCDec(oCleBoll.dttET.Rows(0)("et_impsca_" & n.ToString))
                DirectCast(pnSpese.Controls("edEt_impsca_" & n.ToString), NTSTextBoxNum).Text = Importo.ToString
                ' The total is read from the data row, not from the text boxes, so it includes
                ' amounts on type-0 rows before setStato resets those boxes to "0".
                dTotaleRate += NTSCDec(oCleBoll.dttET.Rows(0)("et_impsca_" & n.ToString))
            Next

            ' The document type is assigned before GctlSetRoules is called.
            Me.GctlTipoDoc = oCleBoll.dttET.Rows(0)("et_tipork").ToString

            Me.GctlSetRoules()
            ' Called after all five rows are filled, so every row is evaluated against its loaded
            ' payment type.
            Me.setStato()

        Catch ex As Exception
            CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    Public Overridable Sub cmdOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Dim n As Integer = 0
        Dim flgVuote As Boolean = False
        Dim sumRate As Decimal = 0
        Try
            For n = 1 To 5
                ' flgVuote is tested before it is set for the current row, so only a typed row
                ' after an empty one fails. For example, types 1,3,0,2 stop at row 4, while
                ' 1,3,0,0 passes.
                If flgVuote And NTSCInt(DirectCast(pnSpese.Controls("cbEt_tippaga_" & n.ToString), NTSComboBox).SelectedValue) > 0 Then
                    oApp.MsgBoxErr(oApp.Tr(Me, 128686266267337500, "L'inserimento delle rate deve essere consecutivo."))
                    Exit Sub
                End If

                If NTSCInt(DirectCast(pnSpese.Controls("cbEt_tippaga_" & n.ToString), NTSComboBox).SelectedValue) = 0 Then
                    flgVuote = True
                End If

                ' If row 1 has type 0, flgVuote becomes True on the first pass and this check
                ' rejects it.
                If flgVuote And n = 1 Then
                    'NON PUO' ESSERE VUOTA LA PRIMA RATA
                    oApp.MsgBoxErr(oApp.Tr(Me, 128686266535775000, "Almeno la prima rata deve essere specificata."))
                    Exit Sub
                End If
            Next

            ' setStato pre-fills empty dates of typed rows, so this mostly catches a date the user
            ' cleared afterwards.
            For n = 1 To 5
                If NTSCInt(DirectCast(pnSpese.Controls("cbEt_tippaga_" & n.ToString), NTSComboBox).SelectedValue) > 0 Then
                    If DirectCast(pnSpese.Controls("edEt_datsca_" & n.ToString), NTSTextBoxData).Text = "" Then
                        'SE IL TIPO PAGAMENTO NON E' VUOTO LA DATA SCADENZA E' OBBLIGATORIA
                        oApp.MsgBoxErr(oApp.Tr(Me, 128686267085306250, "Se il tipo pagamento è diverso da (Nessuno) la data scadenza deve essere indicata"))
                        Exit Sub
                    End If
                End If
            Next

            ' Type-0 rows contribute 0, since setStato forces their amount text to "0".
            For n = 1 To 5
                sumRate += NTSCDec(DirectCast(pnSpese.Controls("edEt_impsca_" & n.ToString), NTSTextBoxNum).Text)
            Next

            ' Both totals go through ArrDbl with the decimal count from TrovaNdec(0) before they
            ' are compared, so the check works at that precision rather than on raw decimals.
            If ArrDbl(dTotaleRate, Me.oMenu.TrovaNdec(0)) <> ArrDbl(sumRate, Me.oMenu.TrovaNdec(0)) Then
                ' The difference is dTotaleRate - sumRate, so a positive value means the entered
                ' amounts fall short: loaded 500 and entered 450 show a difference of 50.
                oApp.MsgBoxErr(oApp.Tr(Me, 128686269257181250, "Il totale delle rate deve essere |" & Me.dTotaleRate.ToString(Me.oApp.FormatImporti) & _
                                                                "| e non |" & sumRate.ToString(Me.oApp.FormatImporti) & _
                                                                "|; differenza = |" & (dTotaleRate - sumRate).ToString(Me.oApp.FormatImporti) & "|."))
                Exit Sub
            End If

            ' bOk is set before Close so the caller can read the outcome after the form shuts.
            bOk = True
            Me.Close()

        Catch ex As Exception
            CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cmdAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAnnulla.Click
        Try
            bOk = False
            Me.Close()

        Catch ex As Exception
            CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' For a typed row, GctlSetVisEnab is applied with False to its date and amount boxes, and an
    ''' empty date is set to et_datdoc. For a type-0 row, both boxes are disabled, the date is
    ''' cleared and the amount becomes "0", so switching a row to (Nessuno) discards its amount and
    ''' choosing a type again does not bring it back. The function returns True; after an exception
    ''' it reaches End Function and returns False.
    ''' </summary>
    Public Overloads Overridable Function setStato() As Boolean

        Dim n As Integer = 0
        Try
            For n = 1 To 5
                If NTSCInt(DirectCast(pnSpese.Controls("cbEt_tippaga_" & n.ToString), NTSComboBox).SelectedValue) <> 0 Then
                    GctlSetVisEnab(DirectCast(pnSpese.Controls("edEt_datsca_" & n.ToString), NTSTextBoxData), False)
                    If DirectCast(pnSpese.Controls("edEt_datsca_" & n.ToString), NTSTextBoxData).Text = "" Then
                        Dim datdoc As Date = NTSCDate(oCleBoll.dttET.Rows(0)("et_datdoc"))
                        DirectCast(pnSpese.Controls("edEt_datsca_" & n.ToString), NTSTextBoxData).Text = datdoc.ToShortDateString
                    End If
                    GctlSetVisEnab(DirectCast(pnSpese.Controls("edEt_impsca_" & n.ToString), NTSTextBoxNum), False)
                Else
                    DirectCast(pnSpese.Controls("edEt_datsca_" & n.ToString), NTSTextBoxData).Enabled = False
                    DirectCast(pnSpese.Controls("edEt_datsca_" & n.ToString), NTSTextBoxData).Text = ""
                    DirectCast(pnSpese.Controls("edEt_impsca_" & n.ToString), NTSTextBoxNum).Enabled = False
                    DirectCast(pnSpese.Controls("edEt_impsca_" & n.ToString), NTSTextBoxNum).Text = "0"
                End If
            Next
            Return True

        Catch ex As Exception
            CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Function

    ''' <summary>
    ''' All five handlers do the same thing: they re-run setStato over every row, not just the row
    ''' that changed.
    ''' </summary>
    Public Overridable Sub cbEt_tippaga_1_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbEt_tippaga_1.SelectedValueChanged
        Try
            'Setto lo stato row/visibility per le date e gli importi
            Me.setStato()

        Catch ex As Exception
            CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cbEt_tippaga_2_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbEt_tippaga_2.SelectedValueChanged
        Try
            'Setto lo stato row/visibility per le date e gli importi
            Me.setStato()

        Catch ex As Exception
            CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cbEt_tippaga_3_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbEt_tippaga_3.SelectedValueChanged
        Try
            'Setto lo stato row/visibility per le date e gli importi
            Me.setStato()

        Catch ex As Exception
            CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cbEt_tippaga_4_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbEt_tippaga_4.SelectedValueChanged
        Try
            'Setto lo stato row/visibility per le date e gli importi
            Me.setStato()

        Catch ex As Exception
            CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cbEt_tippaga_5_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbEt_tippaga_5.SelectedValueChanged
        Try
            'Setto lo stato row/visibility per le date e gli importi
            Me.setStato()

        Catch ex As Exception
            CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
End Class
