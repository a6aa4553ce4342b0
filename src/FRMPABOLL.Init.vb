' Declares the form's input controls and toolbar items as event-bound fields and prepares the form
' through Init, which must run before the form is used. Init records the menu, application and
' call parameters and chooses the company context. It then builds the designed controls and
' creates the business entity object the form works with. The entity is loaded by name at run
' time, cast to CLEPABOLL, linked to the form's handler for its remote events and initialised with
' the same application and remoting settings. Any failure along this path makes Init return False.
Partial Public Class FRMPABOLL
    Inherits SytaVan.FRM__CHIL

    ''' <summary>
    ''' Each control is declared WithEvents so methods of this class can bind to its events with
    ''' Handles clauses.
    ''' </summary>
    Public WithEvents edEt_totacceva As SytaVan.NTSTextBoxNum

    Public WithEvents cmdModifScad As SytaVan.NTSButton
    Public WithEvents fmNotula As SytaVan.NTSGroupBox

    Public WithEvents edEt_datfat As SytaVan.NTSTextBoxData
    Public WithEvents edEt_numfat As SytaVan.NTSTextBoxNum
    Public WithEvents edEt_annfat As SytaVan.NTSTextBoxNum
    Public WithEvents edEt_coddest As SytaVan.NTSTextBoxNum
    Public WithEvents lbXx_coddest As SytaVan.NTSLabel
    Public WithEvents lbEt_coddest As SytaVan.NTSLabel
    Public WithEvents edEt_alffat As SytaVan.NTSTextBoxStr
    Public WithEvents lbEt_datfat As SytaVan.NTSLabel
    Public WithEvents lbEt_numfat As SytaVan.NTSLabel
    Public WithEvents lbEt_annfat As SytaVan.NTSLabel
    Public WithEvents fmFattura As SytaVan.NTSGroupBox

    Public WithEvents lbXx_annftnotula As SytaVan.NTSLabel
    Public WithEvents edXx_alfftnotula As SytaVan.NTSTextBoxStr
    Public WithEvents lbXx_numftnotula As SytaVan.NTSLabel
    Public WithEvents edXx_numftnotula As SytaVan.NTSTextBoxNum
    Public WithEvents edXx_annftnotula As SytaVan.NTSTextBoxNum
    Public WithEvents fmDoc As SytaVan.NTSGroupBox

    Public WithEvents edEt_rtprogr As SytaVan.NTSTextBoxNum
    Public WithEvents lbEt_rtprogr As SytaVan.NTSLabel
    Public WithEvents edEt_numprot As SytaVan.NTSTextBoxNum
    Public WithEvents lbEt_numprot As SytaVan.NTSLabel
    Public WithEvents edEt_nregiva As SytaVan.NTSTextBoxNum
    Public WithEvents lbEt_nregiva As SytaVan.NTSLabel
    Public WithEvents edEt_numregef As SytaVan.NTSTextBoxNum
    Public WithEvents lbEt_numregef As SytaVan.NTSLabel
    Public WithEvents lbEt_datregef As SytaVan.NTSLabel
    Public WithEvents fmPartita As SytaVan.NTSGroupBox

    Public WithEvents edEt_alfpar As SytaVan.NTSTextBoxStr
    Public WithEvents lbEt_datpar As SytaVan.NTSLabel
    Public WithEvents lbEt_numpar As SytaVan.NTSLabel
    Public WithEvents lbEt_annpar As SytaVan.NTSLabel
    Public WithEvents edEt_datpar As SytaVan.NTSTextBoxData
    Public WithEvents edEt_numpar As SytaVan.NTSTextBoxNum
    Public WithEvents edEt_annpar As SytaVan.NTSTextBoxNum
    Public WithEvents edEt_dtinc As SytaVan.NTSTextBoxData
    Public WithEvents lbAnno As SytaVan.NTSLabel
    Public WithEvents cbTipoDoc As SytaVan.NTSComboBox
    Public WithEvents edEt_datregef As SytaVan.NTSTextBoxData
    Public WithEvents fmAcconto As SytaVan.NTSGroupBox

    Public WithEvents edEt_abi As SytaVan.NTSTextBoxNum
    Public WithEvents edEt_banc1 As SytaVan.NTSTextBoxStr
    Public WithEvents edEt_banc2 As SytaVan.NTSTextBoxStr
    Public WithEvents lbEt_abi As SytaVan.NTSLabel
    Public WithEvents lbEt_cab As SytaVan.NTSLabel
    Public WithEvents edEt_cab As SytaVan.NTSTextBoxNum
    Public WithEvents tlbFileNuovoDaNota As SytaVan.NTSBarButtonItem
    Public WithEvents tlbOrdinaRigheCommessa As SytaVan.NTSBarButtonItem
    Public WithEvents tlbAttivitaCollegate As SytaVan.NTSBarButtonItem
    Public WithEvents tlbSeleziona As SytaVan.NTSBarSubItem
    Public WithEvents tlbAttivitaDaFatt As SytaVan.NTSBarButtonItem
    Public WithEvents tlbPrecAcconti As SytaVan.NTSBarButtonItem
    Public WithEvents RepositoryItemTextEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Public WithEvents tlbModificaTestoFatt As SytaVan.NTSBarButtonItem
    Public WithEvents tlbZoomBanche As SytaVan.NTSBarButtonItem

    ''' <summary>
    ''' Returns True only when the entity was created and its own Init succeeded. An empty Ditta
    ''' falls back to the application's current company.
    ''' </summary>
    Public Function Init(ByRef Menu As CLE__MENU, ByRef Param As CLE__CLDP, Optional ByVal Ditta As String = "", Optional ByRef SharedControls As CLE__EVNT = Nothing) As Boolean

        Dim strErr As String
        Dim oObj As Object

        Try
            ' In oApp e oMenu  punto all'oggetto app inistanziato da BE
            oMenu = Menu
            oApp = oMenu.App
            oCallParams = Param

            ' Devo impostare il contesto a seconda della ditta passata come prametro
            If Not Ditta = "" Then
                DittaCorrente = Ditta
            Else
                DittaCorrente = oApp.Ditta
            End If

            Me.InitializeComponent()

            ' This runs after InitializeComponent, so the size taken is the designed one and the
            ' user cannot shrink the form below it.
            Me.MinimumSize = Me.Size

            ' Both are reset before the instantiation call below. That call fills oObj with the
            ' created entity and strErr with any error text shown on failure.
            strErr = ""
            oObj = Nothing

            ' Creazione di BO.Entity function (Come in FrmStd)
            If Not CLN__STD.NTSIstanziaDll(oApp.ServerDir, oApp.NetDir, "BNPABOLL", "BEPABOLL", oObj, strErr, False, "", "") Then
                oApp.MsgBoxErr(oApp.Tr(Me, 127791222114531250, "ERRORE in fase di creazione Entity:" & vbCrLf & strErr))
                Return False
            End If

            ' If the created object is not a CLEPABOLL, the cast throws and the Catch below
            ' handles it.
            oCleBoll = CType(oObj, CLEPABOLL)

            bRemoting = Menu.Remoting("BNPABOLL", strRemoteServer, strRemotePort)
            ' The handler is attached before the entity's Init, so any remote event raised during
            ' initialisation already reaches the form.
            AddHandler oCleBoll.RemoteEvent, AddressOf GestisciEventiEntity
            If Not oCleBoll.Init(oApp, oScript, oMenu.oCleComm, "", bRemoting, strRemoteServer, strRemotePort) Then Return False

            Return True

        Catch ex As Exception
            ' After logging, the function ends without a Return, so Visual Basic gives it the
            ' default Boolean value, False.
            CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Function

End Class
