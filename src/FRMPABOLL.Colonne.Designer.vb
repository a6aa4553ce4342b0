Partial Class FRMPABOLL
    Inherits FRM__CHIL

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    Private Sub InitializeComponentPart5()
        '
        'ec_scont1
        '
        Me.ec_scont1.Name = "ec_scont1"
        Me.ec_scont1.NTSRepositoryComboBox = Nothing
        Me.ec_scont1.NTSRepositoryItemCheck = Nothing
        Me.ec_scont1.NTSRepositoryItemMemo = Nothing
        Me.ec_scont1.NTSRepositoryItemText = Nothing
        Me.ec_scont1.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.ec_scont1.OptionsFilter.AllowFilter = False
        '
        'ec_scont2
        '
        Me.ec_scont2.AppearanceCell.Options.UseBackColor = True
        Me.ec_scont2.AppearanceCell.Options.UseTextOptions = True
        Me.ec_scont2.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.ec_scont2.Caption = "Sconto 2"
        Me.ec_scont2.Enabled = True
        Me.ec_scont2.FieldName = "ec_scont2"
        Me.ec_scont2.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.ec_scont2.Name = "ec_scont2"
        Me.ec_scont2.NTSRepositoryComboBox = Nothing
        Me.ec_scont2.NTSRepositoryItemCheck = Nothing
        Me.ec_scont2.NTSRepositoryItemMemo = Nothing
        Me.ec_scont2.NTSRepositoryItemText = Nothing
        Me.ec_scont2.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.ec_scont2.OptionsFilter.AllowFilter = False
        '
        'ec_scont3
        '
        Me.ec_scont3.AppearanceCell.Options.UseBackColor = True
        Me.ec_scont3.AppearanceCell.Options.UseTextOptions = True
        Me.ec_scont3.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.ec_scont3.Caption = "Sconto 3"
        Me.ec_scont3.Enabled = True
        Me.ec_scont3.FieldName = "ec_scont3"
        Me.ec_scont3.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.ec_scont3.Name = "ec_scont3"
        Me.ec_scont3.NTSRepositoryComboBox = Nothing
        Me.ec_scont3.NTSRepositoryItemCheck = Nothing
        Me.ec_scont3.NTSRepositoryItemMemo = Nothing
        Me.ec_scont3.NTSRepositoryItemText = Nothing
        Me.ec_scont3.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.ec_scont3.OptionsFilter.AllowFilter = False
        '
        'ec_codiva
        '
        Me.ec_codiva.AppearanceCell.Options.UseBackColor = True
        Me.ec_codiva.AppearanceCell.Options.UseTextOptions = True
        Me.ec_codiva.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.ec_codiva.Caption = "Cod. Iva"
        Me.ec_codiva.Enabled = True
        Me.ec_codiva.FieldName = "ec_codiva"
        Me.ec_codiva.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.ec_codiva.Name = "ec_codiva"
        Me.ec_codiva.NTSRepositoryComboBox = Nothing
        Me.ec_codiva.NTSRepositoryItemCheck = Nothing
        Me.ec_codiva.NTSRepositoryItemMemo = Nothing
        Me.ec_codiva.NTSRepositoryItemText = Nothing
        Me.ec_codiva.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.ec_codiva.OptionsFilter.AllowFilter = False
        Me.ec_codiva.Visible = True
        Me.ec_codiva.VisibleIndex = 8
        '
        'xxo_codiva
        '
        Me.xxo_codiva.AppearanceCell.Options.UseBackColor = True
        Me.xxo_codiva.AppearanceCell.Options.UseTextOptions = True
        Me.xxo_codiva.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.xxo_codiva.Caption = "Descrizione  Iva"
        Me.xxo_codiva.Enabled = False
        Me.xxo_codiva.FieldName = "xxo_codiva"
        Me.xxo_codiva.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xxo_codiva.Name = "xxo_codiva"
        Me.xxo_codiva.NTSRepositoryComboBox = Nothing
        Me.xxo_codiva.NTSRepositoryItemCheck = Nothing
        Me.xxo_codiva.NTSRepositoryItemMemo = Nothing
        Me.xxo_codiva.NTSRepositoryItemText = Nothing
        Me.xxo_codiva.OptionsColumn.AllowEdit = False
        Me.xxo_codiva.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.xxo_codiva.OptionsColumn.ReadOnly = True
        Me.xxo_codiva.OptionsFilter.AllowFilter = False
        Me.xxo_codiva.Visible = True
        Me.xxo_codiva.VisibleIndex = 9
        '
        'ec_controp
        '
        Me.ec_controp.AppearanceCell.Options.UseBackColor = True
        Me.ec_controp.AppearanceCell.Options.UseTextOptions = True
        Me.ec_controp.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.ec_controp.Caption = "Contropartita"
        Me.ec_controp.Enabled = True
        Me.ec_controp.FieldName = "ec_controp"
        Me.ec_controp.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.ec_controp.Name = "ec_controp"
        Me.ec_controp.NTSRepositoryComboBox = Nothing
        Me.ec_controp.NTSRepositoryItemCheck = Nothing
        Me.ec_controp.NTSRepositoryItemMemo = Nothing
        Me.ec_controp.NTSRepositoryItemText = Nothing
        Me.ec_controp.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.ec_controp.OptionsFilter.AllowFilter = False
        Me.ec_controp.Visible = True
        Me.ec_controp.VisibleIndex = 10
        '
        'xxo_controp
        '
        Me.xxo_controp.AppearanceCell.Options.UseBackColor = True
        Me.xxo_controp.AppearanceCell.Options.UseTextOptions = True
        Me.xxo_controp.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.xxo_controp.Caption = "Descrizione controp."
        Me.xxo_controp.Enabled = False
        Me.xxo_controp.FieldName = "xxo_controp"
        Me.xxo_controp.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xxo_controp.Name = "xxo_controp"
        Me.xxo_controp.NTSRepositoryComboBox = Nothing
        Me.xxo_controp.NTSRepositoryItemCheck = Nothing
        Me.xxo_controp.NTSRepositoryItemMemo = Nothing
        Me.xxo_controp.NTSRepositoryItemText = Nothing
        Me.xxo_controp.OptionsColumn.AllowEdit = False
        Me.xxo_controp.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.xxo_controp.OptionsColumn.ReadOnly = True
        Me.xxo_controp.OptionsFilter.AllowFilter = False
        Me.xxo_controp.Visible = True
        Me.xxo_controp.VisibleIndex = 11
        '
        'ec_mariga
        '
        Me.ec_mariga.AppearanceCell.Options.UseBackColor = True
        Me.ec_mariga.AppearanceCell.Options.UseTextOptions = True
        Me.ec_mariga.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.ec_mariga.Caption = "Collegata Riga attivit."
        Me.ec_mariga.Enabled = False
        Me.ec_mariga.FieldName = "ec_mariga"
        Me.ec_mariga.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.ec_mariga.Name = "ec_mariga"
        Me.ec_mariga.NTSRepositoryComboBox = Nothing
        Me.ec_mariga.NTSRepositoryItemCheck = Nothing
        Me.ec_mariga.NTSRepositoryItemMemo = Nothing
        Me.ec_mariga.NTSRepositoryItemText = Nothing
        Me.ec_mariga.OptionsColumn.AllowEdit = False
        Me.ec_mariga.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.ec_mariga.OptionsColumn.ReadOnly = True
        Me.ec_mariga.OptionsFilter.AllowFilter = False
        '
        'ec_stasino
        '
        Me.ec_stasino.AppearanceCell.Options.UseBackColor = True
        Me.ec_stasino.AppearanceCell.Options.UseTextOptions = True
        Me.ec_stasino.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.ec_stasino.Caption = "Tipo stampa"
        Me.ec_stasino.Enabled = True
        Me.ec_stasino.FieldName = "ec_stasino"
        Me.ec_stasino.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.ec_stasino.Name = "ec_stasino"
        Me.ec_stasino.NTSRepositoryComboBox = Nothing
        Me.ec_stasino.NTSRepositoryItemCheck = Nothing
        Me.ec_stasino.NTSRepositoryItemMemo = Nothing
        Me.ec_stasino.NTSRepositoryItemText = Nothing
        Me.ec_stasino.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.ec_stasino.OptionsFilter.AllowFilter = False
        '
        'ec_codcfam
        '
        Me.ec_codcfam.AppearanceCell.Options.UseBackColor = True
        Me.ec_codcfam.AppearanceCell.Options.UseTextOptions = True
        Me.ec_codcfam.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.ec_codcfam.Caption = "Linea CA"
        Me.ec_codcfam.Enabled = True
        Me.ec_codcfam.FieldName = "ec_codcfam"
        Me.ec_codcfam.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.ec_codcfam.Name = "ec_codcfam"
        Me.ec_codcfam.NTSRepositoryComboBox = Nothing
        Me.ec_codcfam.NTSRepositoryItemCheck = Nothing
        Me.ec_codcfam.NTSRepositoryItemMemo = Nothing
        Me.ec_codcfam.NTSRepositoryItemText = Nothing
        Me.ec_codcfam.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.ec_codcfam.OptionsFilter.AllowFilter = False
        '
        'xxo_codcfam
        '
        Me.xxo_codcfam.AppearanceCell.Options.UseBackColor = True
        Me.xxo_codcfam.AppearanceCell.Options.UseTextOptions = True
        Me.xxo_codcfam.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.xxo_codcfam.Caption = "Descrizione linea"
        Me.xxo_codcfam.Enabled = False
        Me.xxo_codcfam.FieldName = "xxo_codcfam"
        Me.xxo_codcfam.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xxo_codcfam.Name = "xxo_codcfam"
        Me.xxo_codcfam.NTSRepositoryComboBox = Nothing
        Me.xxo_codcfam.NTSRepositoryItemCheck = Nothing
        Me.xxo_codcfam.NTSRepositoryItemMemo = Nothing
        Me.xxo_codcfam.NTSRepositoryItemText = Nothing
        Me.xxo_codcfam.OptionsColumn.AllowEdit = False
        Me.xxo_codcfam.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.xxo_codcfam.OptionsColumn.ReadOnly = True
        Me.xxo_codcfam.OptionsFilter.AllowFilter = False
        '
        'ec_commeca
        '
        Me.ec_commeca.AppearanceCell.Options.UseBackColor = True
        Me.ec_commeca.AppearanceCell.Options.UseTextOptions = True
        Me.ec_commeca.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.ec_commeca.Caption = "Commessa CA"
        Me.ec_commeca.Enabled = True
        Me.ec_commeca.FieldName = "ec_commeca"
        Me.ec_commeca.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.ec_commeca.Name = "ec_commeca"
        Me.ec_commeca.NTSRepositoryComboBox = Nothing
        Me.ec_commeca.NTSRepositoryItemCheck = Nothing
        Me.ec_commeca.NTSRepositoryItemMemo = Nothing
        Me.ec_commeca.NTSRepositoryItemText = Nothing
        Me.ec_commeca.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.ec_commeca.OptionsFilter.AllowFilter = False
        '
        'xxo_commeca
        '
        Me.xxo_commeca.AppearanceCell.Options.UseBackColor = True
        Me.xxo_commeca.AppearanceCell.Options.UseTextOptions = True
        Me.xxo_commeca.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.xxo_commeca.Caption = "Descrizione comm."
        Me.xxo_commeca.Enabled = False
        Me.xxo_commeca.FieldName = "xxo_commeca"
        Me.xxo_commeca.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xxo_commeca.Name = "xxo_commeca"
        Me.xxo_commeca.NTSRepositoryComboBox = Nothing
        Me.xxo_commeca.NTSRepositoryItemCheck = Nothing
        Me.xxo_commeca.NTSRepositoryItemMemo = Nothing
        Me.xxo_commeca.NTSRepositoryItemText = Nothing
        Me.xxo_commeca.OptionsColumn.AllowEdit = False
        Me.xxo_commeca.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.xxo_commeca.OptionsColumn.ReadOnly = True
        Me.xxo_commeca.OptionsFilter.AllowFilter = False
        '
        'ec_subcommeca
        '
        Me.ec_subcommeca.AppearanceCell.Options.UseBackColor = True
        Me.ec_subcommeca.AppearanceCell.Options.UseTextOptions = True
        Me.ec_subcommeca.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.ec_subcommeca.Caption = "Sottocommessa"
        Me.ec_subcommeca.Enabled = True
        Me.ec_subcommeca.FieldName = "ec_subcommeca"
        Me.ec_subcommeca.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.ec_subcommeca.Name = "ec_subcommeca"
        Me.ec_subcommeca.NTSRepositoryComboBox = Nothing
        Me.ec_subcommeca.NTSRepositoryItemCheck = Nothing
        Me.ec_subcommeca.NTSRepositoryItemMemo = Nothing
        Me.ec_subcommeca.NTSRepositoryItemText = Nothing
        Me.ec_subcommeca.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.ec_subcommeca.OptionsFilter.AllowFilter = False
        '
        'ec_contocontr
        '
        Me.ec_contocontr.AppearanceCell.Options.UseBackColor = True
        Me.ec_contocontr.AppearanceCell.Options.UseTextOptions = True
        Me.ec_contocontr.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.ec_contocontr.Caption = "Conto controp. CA"
        Me.ec_contocontr.Enabled = True
        Me.ec_contocontr.FieldName = "ec_contocontr"
        Me.ec_contocontr.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.ec_contocontr.Name = "ec_contocontr"
        Me.ec_contocontr.NTSRepositoryComboBox = Nothing
        Me.ec_contocontr.NTSRepositoryItemCheck = Nothing
        Me.ec_contocontr.NTSRepositoryItemMemo = Nothing
        Me.ec_contocontr.NTSRepositoryItemText = Nothing
        Me.ec_contocontr.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.ec_contocontr.OptionsFilter.AllowFilter = False
        '
        'xxo_contocontr
        '
        Me.xxo_contocontr.AppearanceCell.Options.UseBackColor = True
        Me.xxo_contocontr.AppearanceCell.Options.UseTextOptions = True
        Me.xxo_contocontr.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.xxo_contocontr.Caption = "Des.conto controp. CA"
        Me.xxo_contocontr.Enabled = False
        Me.xxo_contocontr.FieldName = "xxo_contocontr"
        Me.xxo_contocontr.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xxo_contocontr.Name = "xxo_contocontr"
        Me.xxo_contocontr.NTSRepositoryComboBox = Nothing
        Me.xxo_contocontr.NTSRepositoryItemCheck = Nothing
        Me.xxo_contocontr.NTSRepositoryItemMemo = Nothing
        Me.xxo_contocontr.NTSRepositoryItemText = Nothing
        Me.xxo_contocontr.OptionsColumn.AllowEdit = False
        Me.xxo_contocontr.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.xxo_contocontr.OptionsColumn.ReadOnly = True
        Me.xxo_contocontr.OptionsFilter.AllowFilter = False
        '
        'ec_codcena
        '
        Me.ec_codcena.AppearanceCell.Options.UseBackColor = True
        Me.ec_codcena.AppearanceCell.Options.UseTextOptions = True
        Me.ec_codcena.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.ec_codcena.Caption = "Centro CA"
        Me.ec_codcena.Enabled = True
        Me.ec_codcena.FieldName = "ec_codcena"
        Me.ec_codcena.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.ec_codcena.Name = "ec_codcena"
        Me.ec_codcena.NTSRepositoryComboBox = Nothing
        Me.ec_codcena.NTSRepositoryItemCheck = Nothing
        Me.ec_codcena.NTSRepositoryItemMemo = Nothing
        Me.ec_codcena.NTSRepositoryItemText = Nothing
        Me.ec_codcena.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.ec_codcena.OptionsFilter.AllowFilter = False
        '
        'xxo_codcena
        '
        Me.xxo_codcena.AppearanceCell.Options.UseBackColor = True
        Me.xxo_codcena.AppearanceCell.Options.UseTextOptions = True
        Me.xxo_codcena.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.xxo_codcena.Caption = "Descr.centro CA"
        Me.xxo_codcena.Enabled = False
        Me.xxo_codcena.FieldName = "xxo_codcena"
        Me.xxo_codcena.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xxo_codcena.Name = "xxo_codcena"
        Me.xxo_codcena.NTSRepositoryComboBox = Nothing
        Me.xxo_codcena.NTSRepositoryItemCheck = Nothing
        Me.xxo_codcena.NTSRepositoryItemMemo = Nothing
        Me.xxo_codcena.NTSRepositoryItemText = Nothing
        Me.xxo_codcena.OptionsColumn.AllowEdit = False
        Me.xxo_codcena.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.xxo_codcena.OptionsColumn.ReadOnly = True
        Me.xxo_codcena.OptionsFilter.AllowFilter = False
        '
        'ec_datini
        '
        Me.ec_datini.AppearanceCell.Options.UseBackColor = True
        Me.ec_datini.AppearanceCell.Options.UseTextOptions = True
        Me.ec_datini.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.ec_datini.Caption = "Data in.comp.ec"
        Me.ec_datini.Enabled = False
        Me.ec_datini.FieldName = "ec_datini"
        Me.ec_datini.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.ec_datini.Name = "ec_datini"
        Me.ec_datini.NTSRepositoryComboBox = Nothing
        Me.ec_datini.NTSRepositoryItemCheck = Nothing
        Me.ec_datini.NTSRepositoryItemMemo = Nothing
        Me.ec_datini.NTSRepositoryItemText = Nothing
        Me.ec_datini.OptionsColumn.AllowEdit = False
        Me.ec_datini.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.ec_datini.OptionsColumn.ReadOnly = True
        Me.ec_datini.OptionsFilter.AllowFilter = False
        '
        'ec_datfin
        '
        Me.ec_datfin.AppearanceCell.Options.UseBackColor = True
        Me.ec_datfin.AppearanceCell.Options.UseTextOptions = True
        Me.ec_datfin.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.ec_datfin.Caption = "Data fi.comp.ec"
        Me.ec_datfin.Enabled = False
        Me.ec_datfin.FieldName = "ec_datfin"
        Me.ec_datfin.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.ec_datfin.Name = "ec_datfin"
        Me.ec_datfin.NTSRepositoryComboBox = Nothing
        Me.ec_datfin.NTSRepositoryItemCheck = Nothing
        Me.ec_datfin.NTSRepositoryItemMemo = Nothing
        Me.ec_datfin.NTSRepositoryItemText = Nothing
        Me.ec_datfin.OptionsColumn.AllowEdit = False
        Me.ec_datfin.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.ec_datfin.OptionsColumn.ReadOnly = True
        Me.ec_datfin.OptionsFilter.AllowFilter = False
        '
        'ec_actipo
        '
        Me.ec_actipo.AppearanceCell.Options.UseBackColor = True
        Me.ec_actipo.AppearanceCell.Options.UseTextOptions = True
        Me.ec_actipo.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.ec_actipo.Caption = "T.doc.fatt.acc."
        Me.ec_actipo.Enabled = False
        Me.ec_actipo.FieldName = "ec_actipo"
        Me.ec_actipo.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.ec_actipo.Name = "ec_actipo"
        Me.ec_actipo.NTSRepositoryComboBox = Nothing
        Me.ec_actipo.NTSRepositoryItemCheck = Nothing
        Me.ec_actipo.NTSRepositoryItemMemo = Nothing
        Me.ec_actipo.NTSRepositoryItemText = Nothing
        Me.ec_actipo.OptionsColumn.AllowEdit = False
        Me.ec_actipo.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.ec_actipo.OptionsColumn.ReadOnly = True
        Me.ec_actipo.OptionsFilter.AllowFilter = False
        Me.ec_actipo.Visible = True
        Me.ec_actipo.VisibleIndex = 12
        '
        'ec_acanno
        '
        Me.ec_acanno.AppearanceCell.Options.UseBackColor = True
        Me.ec_acanno.AppearanceCell.Options.UseTextOptions = True
        Me.ec_acanno.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.ec_acanno.Caption = "Anno doc.fatt.acc."
        Me.ec_acanno.Enabled = False
        Me.ec_acanno.FieldName = "ec_acanno"
        Me.ec_acanno.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.ec_acanno.Name = "ec_acanno"
        Me.ec_acanno.NTSRepositoryComboBox = Nothing
        Me.ec_acanno.NTSRepositoryItemCheck = Nothing
        Me.ec_acanno.NTSRepositoryItemMemo = Nothing
        Me.ec_acanno.NTSRepositoryItemText = Nothing
        Me.ec_acanno.OptionsColumn.AllowEdit = False
        Me.ec_acanno.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.ec_acanno.OptionsColumn.ReadOnly = True
        Me.ec_acanno.OptionsFilter.AllowFilter = False
        Me.ec_acanno.Visible = True
        Me.ec_acanno.VisibleIndex = 13
        '
        'ec_acserie
        '
        Me.ec_acserie.AppearanceCell.Options.UseBackColor = True
        Me.ec_acserie.AppearanceCell.Options.UseTextOptions = True
        Me.ec_acserie.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.ec_acserie.Caption = "Serie doc.fatt.acc."
        Me.ec_acserie.Enabled = False
        Me.ec_acserie.FieldName = "ec_acserie"
        Me.ec_acserie.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.ec_acserie.Name = "ec_acserie"
        Me.ec_acserie.NTSRepositoryComboBox = Nothing
        Me.ec_acserie.NTSRepositoryItemCheck = Nothing
        Me.ec_acserie.NTSRepositoryItemMemo = Nothing
        Me.ec_acserie.NTSRepositoryItemText = Nothing
        Me.ec_acserie.OptionsColumn.AllowEdit = False
        Me.ec_acserie.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.ec_acserie.OptionsColumn.ReadOnly = True
        Me.ec_acserie.OptionsFilter.AllowFilter = False
        Me.ec_acserie.Visible = True
        Me.ec_acserie.VisibleIndex = 14
        '
        'ec_acnum
        '
        Me.ec_acnum.AppearanceCell.Options.UseBackColor = True
        Me.ec_acnum.AppearanceCell.Options.UseTextOptions = True
        Me.ec_acnum.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.ec_acnum.Caption = "N.doc.fatt.acc."
        Me.ec_acnum.Enabled = False
        Me.ec_acnum.FieldName = "ec_acnum"
        Me.ec_acnum.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.ec_acnum.Name = "ec_acnum"
        Me.ec_acnum.NTSRepositoryComboBox = Nothing
        Me.ec_acnum.NTSRepositoryItemCheck = Nothing
        Me.ec_acnum.NTSRepositoryItemMemo = Nothing
        Me.ec_acnum.NTSRepositoryItemText = Nothing
        Me.ec_acnum.OptionsColumn.AllowEdit = False
        Me.ec_acnum.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.ec_acnum.OptionsColumn.ReadOnly = True
        Me.ec_acnum.OptionsFilter.AllowFilter = False
        Me.ec_acnum.Visible = True
        Me.ec_acnum.VisibleIndex = 15
        '
        'ec_tiporiga
        '
        Me.ec_tiporiga.AppearanceCell.Options.UseBackColor = True
        Me.ec_tiporiga.AppearanceCell.Options.UseTextOptions = True
        Me.ec_tiporiga.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.ec_tiporiga.Caption = "Tipo riga parc."
        Me.ec_tiporiga.Enabled = False
        Me.ec_tiporiga.FieldName = "ec_tiporiga"
        Me.ec_tiporiga.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.ec_tiporiga.Name = "ec_tiporiga"
        Me.ec_tiporiga.NTSRepositoryComboBox = Nothing
        Me.ec_tiporiga.NTSRepositoryItemCheck = Nothing
        Me.ec_tiporiga.NTSRepositoryItemMemo = Nothing
        Me.ec_tiporiga.NTSRepositoryItemText = Nothing
        Me.ec_tiporiga.OptionsColumn.AllowEdit = False
        Me.ec_tiporiga.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.ec_tiporiga.OptionsColumn.ReadOnly = True
        Me.ec_tiporiga.OptionsFilter.AllowFilter = False
        Me.ec_tiporiga.Visible = True
        Me.ec_tiporiga.VisibleIndex = 16
        '
        'TabPage1
        '
        Me.TabPage1.AllowDrop = True
        Me.TabPage1.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Me.TabPage1.Appearance.Header.Options.UseFont = True
        Me.TabPage1.Controls.Add(Me.pnPag1)
        Me.TabPage1.Enable = True
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(738, 431)
        Me.TabPage1.Text = "&1 - Testata"
        '
        'pnPag1
        '
        Me.pnPag1.AllowDrop = True
        Me.pnPag1.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnPag1.Appearance.Options.UseBackColor = True
        Me.pnPag1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnPag1.Controls.Add(Me.pnTestataSxTop)
        Me.pnPag1.Controls.Add(Me.edEt_abi)
        Me.pnPag1.Controls.Add(Me.edEt_banc1)
        Me.pnPag1.Controls.Add(Me.lbEt_abi)
        Me.pnPag1.Controls.Add(Me.edEt_banc2)
        Me.pnPag1.Controls.Add(Me.lbEt_cab)
        Me.pnPag1.Controls.Add(Me.edEt_codbanc)
        Me.pnPag1.Controls.Add(Me.edEt_cab)
        Me.pnPag1.Controls.Add(Me.fmAnalitica)
        Me.pnPag1.Controls.Add(Me.lbEt_codbanc)
        Me.pnPag1.Controls.Add(Me.fmPercentuali)
        Me.pnPag1.Controls.Add(Me.lbXx_codbanc)
        Me.pnPag1.Controls.Add(Me.fmTratDoc)
        Me.pnPag1.Controls.Add(Me.lbEt_codpaga)
        Me.pnPag1.Controls.Add(Me.lbXx_codpaga)
        Me.pnPag1.Controls.Add(Me.edEt_codpaga)
        Me.pnPag1.Controls.Add(Me.edEt_datapag)
        Me.pnPag1.Controls.Add(Me.lbEt_datapag)
        Me.pnPag1.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnPag1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnPag1.Location = New System.Drawing.Point(0, 0)
        Me.pnPag1.Name = "pnPag1"
        Me.pnPag1.NTSActiveTrasparency = True
        Me.pnPag1.Size = New System.Drawing.Size(738, 431)
        Me.pnPag1.TabIndex = 5
        Me.pnPag1.Text = "NtsPanel1"
        '
        'pnTestataSxTop
        '
        Me.pnTestataSxTop.AllowDrop = True
        Me.pnTestataSxTop.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnTestataSxTop.Appearance.Options.UseBackColor = True
        Me.pnTestataSxTop.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnTestataSxTop.Controls.Add(Me.lbEt_tipobf)
        Me.pnTestataSxTop.Controls.Add(Me.lbXx_tipobf)
        Me.pnTestataSxTop.Controls.Add(Me.edEt_tipobf)
        Me.pnTestataSxTop.Controls.Add(Me.lbEt_riferim)
        Me.pnTestataSxTop.Controls.Add(Me.lbEt_controp)
        Me.pnTestataSxTop.Controls.Add(Me.lbXx_controp)
        Me.pnTestataSxTop.Controls.Add(Me.edEt_controp)
        Me.pnTestataSxTop.Controls.Add(Me.edEt_riferim)
        Me.pnTestataSxTop.Controls.Add(Me.lbEt_codese)
        Me.pnTestataSxTop.Controls.Add(Me.lbXx_codese)
        Me.pnTestataSxTop.Controls.Add(Me.edEt_codese)
        Me.pnTestataSxTop.Controls.Add(Me.lbEt_annoc)
        Me.pnTestataSxTop.Controls.Add(Me.edEt_annoc)
        Me.pnTestataSxTop.Controls.Add(Me.lbEt_codcaus)
        Me.pnTestataSxTop.Controls.Add(Me.lbXx_codcaus)
        Me.pnTestataSxTop.Controls.Add(Me.edEt_codcaus)
        Me.pnTestataSxTop.Controls.Add(Me.lbEt_codrtac)
        Me.pnTestataSxTop.Controls.Add(Me.lbXx_codrtac)
        Me.pnTestataSxTop.Controls.Add(Me.edEt_codrtac)
        Me.pnTestataSxTop.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnTestataSxTop.Location = New System.Drawing.Point(0, 0)
        Me.pnTestataSxTop.Name = "pnTestataSxTop"
        Me.pnTestataSxTop.NTSActiveTrasparency = True
        Me.pnTestataSxTop.Size = New System.Drawing.Size(478, 181)
        Me.pnTestataSxTop.TabIndex = 143
        Me.pnTestataSxTop.Text = "NtsPanel1"
        '
        'lbEt_tipobf
        '
        Me.lbEt_tipobf.AutoSize = True
        Me.lbEt_tipobf.BackColor = System.Drawing.Color.Transparent
        Me.lbEt_tipobf.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.lbEt_tipobf.Location = New System.Drawing.Point(5, 4)
        Me.lbEt_tipobf.Name = "lbEt_tipobf"
        Me.lbEt_tipobf.NTSDbField = ""
        Me.lbEt_tipobf.Size = New System.Drawing.Size(90, 13)
        Me.lbEt_tipobf.TabIndex = 91
        Me.lbEt_tipobf.Text = "Tipo bolla/fattura"
        Me.lbEt_tipobf.Tooltip = ""
        Me.lbEt_tipobf.UseMnemonic = False
        '
        'lbXx_tipobf
        '
        Me.lbXx_tipobf.BackColor = System.Drawing.Color.Transparent
        Me.lbXx_tipobf.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbXx_tipobf.Location = New System.Drawing.Point(239, 3)
        Me.lbXx_tipobf.Name = "lbXx_tipobf"
        Me.lbXx_tipobf.NTSDbField = ""
        Me.lbXx_tipobf.Size = New System.Drawing.Size(234, 20)
        Me.lbXx_tipobf.TabIndex = 93
        Me.lbXx_tipobf.Tooltip = ""
        Me.lbXx_tipobf.UseMnemonic = False
        '
        'edEt_tipobf
        '
        Me.edEt_tipobf.Cursor = System.Windows.Forms.Cursors.Default
        Me.edEt_tipobf.Location = New System.Drawing.Point(138, 3)
        Me.edEt_tipobf.Name = "edEt_tipobf"
        Me.edEt_tipobf.NTSDbField = ""
        Me.edEt_tipobf.NTSFormat = "0"
        Me.edEt_tipobf.NTSForzaVisZoom = False
        Me.edEt_tipobf.NTSOldValue = ""
        Me.edEt_tipobf.Properties.Appearance.Options.UseTextOptions = True
        Me.edEt_tipobf.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edEt_tipobf.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edEt_tipobf.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edEt_tipobf.Properties.AutoHeight = False
        Me.edEt_tipobf.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edEt_tipobf.Properties.MaxLength = 65536
        Me.edEt_tipobf.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEt_tipobf.Size = New System.Drawing.Size(95, 20)
        Me.edEt_tipobf.TabIndex = 94
        '
        'lbEt_riferim
        '
        Me.lbEt_riferim.AutoSize = True
        Me.lbEt_riferim.BackColor = System.Drawing.Color.Transparent
        Me.lbEt_riferim.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.lbEt_riferim.Location = New System.Drawing.Point(5, 162)
        Me.lbEt_riferim.Name = "lbEt_riferim"
        Me.lbEt_riferim.NTSDbField = ""
        Me.lbEt_riferim.Size = New System.Drawing.Size(58, 13)
        Me.lbEt_riferim.TabIndex = 132
        Me.lbEt_riferim.Text = "Riferimenti"
        Me.lbEt_riferim.Tooltip = ""
        Me.lbEt_riferim.UseMnemonic = False
        '
        'lbEt_controp
        '
        Me.lbEt_controp.AutoSize = True
        Me.lbEt_controp.BackColor = System.Drawing.Color.Transparent
        Me.lbEt_controp.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.lbEt_controp.Location = New System.Drawing.Point(5, 30)
        Me.lbEt_controp.Name = "lbEt_controp"
        Me.lbEt_controp.NTSDbField = ""
        Me.lbEt_controp.Size = New System.Drawing.Size(72, 13)
        Me.lbEt_controp.TabIndex = 95
        Me.lbEt_controp.Text = "Contropartita"
        Me.lbEt_controp.Tooltip = ""
        Me.lbEt_controp.UseMnemonic = False
        '
        'lbXx_controp
        '
        Me.lbXx_controp.BackColor = System.Drawing.Color.Transparent
        Me.lbXx_controp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbXx_controp.Location = New System.Drawing.Point(239, 29)
        Me.lbXx_controp.Name = "lbXx_controp"
        Me.lbXx_controp.NTSDbField = ""
        Me.lbXx_controp.Size = New System.Drawing.Size(234, 20)
        Me.lbXx_controp.TabIndex = 96
        Me.lbXx_controp.Tooltip = ""
        Me.lbXx_controp.UseMnemonic = False
        '
        'edEt_controp
        '
        Me.edEt_controp.Cursor = System.Windows.Forms.Cursors.Default
        Me.edEt_controp.Location = New System.Drawing.Point(138, 29)
        Me.edEt_controp.Name = "edEt_controp"
        Me.edEt_controp.NTSDbField = ""
        Me.edEt_controp.NTSFormat = "0"
        Me.edEt_controp.NTSForzaVisZoom = False
        Me.edEt_controp.NTSOldValue = ""
        Me.edEt_controp.Properties.Appearance.Options.UseTextOptions = True
        Me.edEt_controp.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edEt_controp.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edEt_controp.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edEt_controp.Properties.AutoHeight = False
        Me.edEt_controp.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edEt_controp.Properties.MaxLength = 65536
        Me.edEt_controp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEt_controp.Size = New System.Drawing.Size(95, 20)
        Me.edEt_controp.TabIndex = 97
        '
        'edEt_riferim
        '
        Me.edEt_riferim.Cursor = System.Windows.Forms.Cursors.Default
        Me.edEt_riferim.Location = New System.Drawing.Point(138, 159)
        Me.edEt_riferim.Name = "edEt_riferim"
        Me.edEt_riferim.NTSDbField = ""
        Me.edEt_riferim.NTSForzaVisZoom = False
        Me.edEt_riferim.NTSOldValue = ""
        Me.edEt_riferim.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edEt_riferim.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edEt_riferim.Properties.AutoHeight = False
        Me.edEt_riferim.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edEt_riferim.Properties.MaxLength = 65536
        Me.edEt_riferim.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEt_riferim.Size = New System.Drawing.Size(335, 20)
        Me.edEt_riferim.TabIndex = 131
        '
        'lbEt_codese
        '
        Me.lbEt_codese.AutoSize = True
        Me.lbEt_codese.BackColor = System.Drawing.Color.Transparent
        Me.lbEt_codese.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.lbEt_codese.Location = New System.Drawing.Point(5, 56)
        Me.lbEt_codese.Name = "lbEt_codese"
        Me.lbEt_codese.NTSDbField = ""
        Me.lbEt_codese.Size = New System.Drawing.Size(74, 13)
    End Sub

End Class
