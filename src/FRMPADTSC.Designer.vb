Imports SytaVan.CLN__STD

Partial Public Class FRMPADTSC

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not components Is Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

#Region "Windows Form Designer generated code "
    Public Overridable Sub InitializeComponent()
        Me.edEt_impsca_1 = New SytaVan.NTSTextBoxNum
        Me.cmdAnnulla = New SytaVan.NTSButton
        Me.cmdOk = New SytaVan.NTSButton
        Me.lb1 = New SytaVan.NTSLabel
        Me.pnSpese = New SytaVan.NTSPanel
        Me.cbEt_tippaga_5 = New SytaVan.NTSComboBox
        Me.cbEt_tippaga_4 = New SytaVan.NTSComboBox
        Me.cbEt_tippaga_3 = New SytaVan.NTSComboBox
        Me.cbEt_tippaga_2 = New SytaVan.NTSComboBox
        Me.cbEt_tippaga_1 = New SytaVan.NTSComboBox
        Me.edEt_datsca_5 = New SytaVan.NTSTextBoxData
        Me.edEt_datsca_4 = New SytaVan.NTSTextBoxData
        Me.edEt_datsca_3 = New SytaVan.NTSTextBoxData
        Me.edEt_datsca_2 = New SytaVan.NTSTextBoxData
        Me.edEt_datsca_1 = New SytaVan.NTSTextBoxData
        Me.lbImporto = New SytaVan.NTSLabel
        Me.lbScadenza = New SytaVan.NTSLabel
        Me.lbTipo = New SytaVan.NTSLabel
        Me.lb5 = New SytaVan.NTSLabel
        Me.lb4 = New SytaVan.NTSLabel
        Me.lb3 = New SytaVan.NTSLabel
        Me.lb2 = New SytaVan.NTSLabel
        Me.edEt_impsca_5 = New SytaVan.NTSTextBoxNum
        Me.edEt_impsca_4 = New SytaVan.NTSTextBoxNum
        Me.edEt_impsca_3 = New SytaVan.NTSTextBoxNum
        Me.edEt_impsca_2 = New SytaVan.NTSTextBoxNum
        CType(Me.edEt_impsca_1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnSpese, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnSpese.SuspendLayout()
        CType(Me.cbEt_tippaga_5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbEt_tippaga_4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbEt_tippaga_3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbEt_tippaga_2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbEt_tippaga_1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edEt_datsca_5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edEt_datsca_4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edEt_datsca_3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edEt_datsca_2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edEt_datsca_1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edEt_impsca_5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edEt_impsca_4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edEt_impsca_3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edEt_impsca_2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'frmPopup
        '
        Me.frmPopup.Appearance.BackColor = System.Drawing.SystemColors.Info
        Me.frmPopup.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.frmPopup.Appearance.Options.UseBackColor = True
        Me.frmPopup.Appearance.Options.UseImage = True

        '
        'frmAuto
        '
        Me.frmAuto.Appearance.BackColor = System.Drawing.Color.Black
        Me.frmAuto.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.frmAuto.Appearance.Options.UseBackColor = True
        Me.frmAuto.Appearance.Options.UseImage = True

        '
        'edEt_impsca_1
        '
        Me.edEt_impsca_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.edEt_impsca_1.EditValue = "0"
        Me.edEt_impsca_1.Location = New System.Drawing.Point(255, 24)
        Me.edEt_impsca_1.Name = "edEt_impsca_1"
        Me.edEt_impsca_1.NTSDbField = ""
        Me.edEt_impsca_1.NTSFormat = "0"
        Me.edEt_impsca_1.NTSForzaVisZoom = False
        Me.edEt_impsca_1.NTSOldValue = ""
        Me.edEt_impsca_1.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edEt_impsca_1.Properties.Appearance.Options.UseBackColor = True
        Me.edEt_impsca_1.Properties.Appearance.Options.UseTextOptions = True
        Me.edEt_impsca_1.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edEt_impsca_1.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edEt_impsca_1.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edEt_impsca_1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edEt_impsca_1.Properties.MaxLength = 9
        Me.edEt_impsca_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEt_impsca_1.Size = New System.Drawing.Size(97, 20)
        Me.edEt_impsca_1.TabIndex = 8

        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.ImageText = ""
        Me.cmdAnnulla.Location = New System.Drawing.Point(375, 36)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(105, 22)
        Me.cmdAnnulla.TabIndex = 1
        Me.cmdAnnulla.Text = "&Annulla"

        '
        'cmdOk
        '
        Me.cmdOk.ImageText = ""
        Me.cmdOk.Location = New System.Drawing.Point(375, 7)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(105, 22)
        Me.cmdOk.TabIndex = 2
        Me.cmdOk.Text = "&Conferma"

        '
        'lb1
        '
        Me.lb1.AutoSize = True
        Me.lb1.BackColor = System.Drawing.Color.Transparent
        Me.lb1.Location = New System.Drawing.Point(3, 28)
        Me.lb1.Name = "lb1"
        Me.lb1.NTSDbField = ""
        Me.lb1.Size = New System.Drawing.Size(17, 13)
        Me.lb1.TabIndex = 3
        Me.lb1.Text = "1:"
        Me.lb1.Tooltip = ""
        Me.lb1.UseMnemonic = False

        '
        'pnSpese
        '
        Me.pnSpese.AllowDrop = True
        Me.pnSpese.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnSpese.Appearance.Options.UseBackColor = True
        Me.pnSpese.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnSpese.Controls.Add(Me.cbEt_tippaga_5)
        Me.pnSpese.Controls.Add(Me.cbEt_tippaga_4)
        Me.pnSpese.Controls.Add(Me.cbEt_tippaga_3)
        Me.pnSpese.Controls.Add(Me.cbEt_tippaga_2)
        Me.pnSpese.Controls.Add(Me.cbEt_tippaga_1)
        Me.pnSpese.Controls.Add(Me.edEt_datsca_5)
        Me.pnSpese.Controls.Add(Me.edEt_datsca_4)
        Me.pnSpese.Controls.Add(Me.edEt_datsca_3)
        Me.pnSpese.Controls.Add(Me.edEt_datsca_2)
        Me.pnSpese.Controls.Add(Me.edEt_datsca_1)
        Me.pnSpese.Controls.Add(Me.lbImporto)
        Me.pnSpese.Controls.Add(Me.lbScadenza)
        Me.pnSpese.Controls.Add(Me.lbTipo)
        Me.pnSpese.Controls.Add(Me.lb5)
        Me.pnSpese.Controls.Add(Me.lb4)
        Me.pnSpese.Controls.Add(Me.lb3)
        Me.pnSpese.Controls.Add(Me.lb2)
        Me.pnSpese.Controls.Add(Me.edEt_impsca_5)
        Me.pnSpese.Controls.Add(Me.edEt_impsca_4)
        Me.pnSpese.Controls.Add(Me.edEt_impsca_3)
        Me.pnSpese.Controls.Add(Me.edEt_impsca_2)
        Me.pnSpese.Controls.Add(Me.lb1)
        Me.pnSpese.Controls.Add(Me.edEt_impsca_1)
        Me.pnSpese.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnSpese.Location = New System.Drawing.Point(2, 8)
        Me.pnSpese.Name = "pnSpese"
        Me.pnSpese.Size = New System.Drawing.Size(367, 161)
        Me.pnSpese.TabIndex = 9
        Me.pnSpese.Text = "NtsPanel1"

        '
        'cbEt_tippaga_5
        '
        Me.cbEt_tippaga_5.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbEt_tippaga_5.DataSource = Nothing
        Me.cbEt_tippaga_5.DisplayMember = ""
        Me.cbEt_tippaga_5.Location = New System.Drawing.Point(26, 128)
        Me.cbEt_tippaga_5.Name = "cbEt_tippaga_5"
        Me.cbEt_tippaga_5.NTSDbField = ""
        Me.cbEt_tippaga_5.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbEt_tippaga_5.Properties.DropDownRows = 30
        Me.cbEt_tippaga_5.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cbEt_tippaga_5.SelectedValue = ""
        Me.cbEt_tippaga_5.Size = New System.Drawing.Size(117, 20)
        Me.cbEt_tippaga_5.TabIndex = 47
        Me.cbEt_tippaga_5.ValueMember = ""

        '
        'cbEt_tippaga_4
        '
        Me.cbEt_tippaga_4.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbEt_tippaga_4.DataSource = Nothing
        Me.cbEt_tippaga_4.DisplayMember = ""
        Me.cbEt_tippaga_4.Location = New System.Drawing.Point(26, 102)
        Me.cbEt_tippaga_4.Name = "cbEt_tippaga_4"
        Me.cbEt_tippaga_4.NTSDbField = ""
        Me.cbEt_tippaga_4.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbEt_tippaga_4.Properties.DropDownRows = 30
        Me.cbEt_tippaga_4.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cbEt_tippaga_4.SelectedValue = ""
        Me.cbEt_tippaga_4.Size = New System.Drawing.Size(117, 20)
        Me.cbEt_tippaga_4.TabIndex = 46
        Me.cbEt_tippaga_4.ValueMember = ""

        '
        'cbEt_tippaga_3
        '
        Me.cbEt_tippaga_3.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbEt_tippaga_3.DataSource = Nothing
        Me.cbEt_tippaga_3.DisplayMember = ""
        Me.cbEt_tippaga_3.Location = New System.Drawing.Point(26, 76)
        Me.cbEt_tippaga_3.Name = "cbEt_tippaga_3"
        Me.cbEt_tippaga_3.NTSDbField = ""
        Me.cbEt_tippaga_3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbEt_tippaga_3.Properties.DropDownRows = 30
        Me.cbEt_tippaga_3.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cbEt_tippaga_3.SelectedValue = ""
        Me.cbEt_tippaga_3.Size = New System.Drawing.Size(117, 20)
        Me.cbEt_tippaga_3.TabIndex = 45
        Me.cbEt_tippaga_3.ValueMember = ""

        '
        'cbEt_tippaga_2
        '
        Me.cbEt_tippaga_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbEt_tippaga_2.DataSource = Nothing
        Me.cbEt_tippaga_2.DisplayMember = ""
        Me.cbEt_tippaga_2.Location = New System.Drawing.Point(26, 50)
        Me.cbEt_tippaga_2.Name = "cbEt_tippaga_2"
        Me.cbEt_tippaga_2.NTSDbField = ""
        Me.cbEt_tippaga_2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbEt_tippaga_2.Properties.DropDownRows = 30
        Me.cbEt_tippaga_2.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cbEt_tippaga_2.SelectedValue = ""
        Me.cbEt_tippaga_2.Size = New System.Drawing.Size(117, 20)
        Me.cbEt_tippaga_2.TabIndex = 44
        Me.cbEt_tippaga_2.ValueMember = ""

        '
        'cbEt_tippaga_1
        '
        Me.cbEt_tippaga_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbEt_tippaga_1.DataSource = Nothing
        Me.cbEt_tippaga_1.DisplayMember = ""
        Me.cbEt_tippaga_1.Location = New System.Drawing.Point(26, 24)
        Me.cbEt_tippaga_1.Name = "cbEt_tippaga_1"
        Me.cbEt_tippaga_1.NTSDbField = ""
        Me.cbEt_tippaga_1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbEt_tippaga_1.Properties.DropDownRows = 30
        Me.cbEt_tippaga_1.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cbEt_tippaga_1.SelectedValue = ""
        Me.cbEt_tippaga_1.Size = New System.Drawing.Size(117, 20)
        Me.cbEt_tippaga_1.TabIndex = 43
        Me.cbEt_tippaga_1.ValueMember = ""

        '
        'edEt_datsca_5
        '
        Me.edEt_datsca_5.Cursor = System.Windows.Forms.Cursors.Default
        Me.edEt_datsca_5.Location = New System.Drawing.Point(149, 128)
        Me.edEt_datsca_5.Name = "edEt_datsca_5"
        Me.edEt_datsca_5.NTSDbField = ""
        Me.edEt_datsca_5.NTSForzaVisZoom = False
        Me.edEt_datsca_5.NTSOldValue = ""
        Me.edEt_datsca_5.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edEt_datsca_5.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edEt_datsca_5.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edEt_datsca_5.Properties.MaxLength = 65536
        Me.edEt_datsca_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEt_datsca_5.Size = New System.Drawing.Size(100, 20)
        Me.edEt_datsca_5.TabIndex = 39

        '
        'edEt_datsca_4
        '
        Me.edEt_datsca_4.Cursor = System.Windows.Forms.Cursors.Default
        Me.edEt_datsca_4.Location = New System.Drawing.Point(149, 102)
        Me.edEt_datsca_4.Name = "edEt_datsca_4"
        Me.edEt_datsca_4.NTSDbField = ""
        Me.edEt_datsca_4.NTSForzaVisZoom = False
        Me.edEt_datsca_4.NTSOldValue = ""
        Me.edEt_datsca_4.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edEt_datsca_4.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edEt_datsca_4.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edEt_datsca_4.Properties.MaxLength = 65536
        Me.edEt_datsca_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEt_datsca_4.Size = New System.Drawing.Size(100, 20)
        Me.edEt_datsca_4.TabIndex = 38

        '
        'edEt_datsca_3
        '
        Me.edEt_datsca_3.Cursor = System.Windows.Forms.Cursors.Default
        Me.edEt_datsca_3.Location = New System.Drawing.Point(149, 76)
        Me.edEt_datsca_3.Name = "edEt_datsca_3"
        Me.edEt_datsca_3.NTSDbField = ""
        Me.edEt_datsca_3.NTSForzaVisZoom = False
        Me.edEt_datsca_3.NTSOldValue = ""
        Me.edEt_datsca_3.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edEt_datsca_3.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edEt_datsca_3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edEt_datsca_3.Properties.MaxLength = 65536
        Me.edEt_datsca_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEt_datsca_3.Size = New System.Drawing.Size(100, 20)
        Me.edEt_datsca_3.TabIndex = 37

        '
        'edEt_datsca_2
        '
        Me.edEt_datsca_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.edEt_datsca_2.Location = New System.Drawing.Point(149, 50)
        Me.edEt_datsca_2.Name = "edEt_datsca_2"
        Me.edEt_datsca_2.NTSDbField = ""
        Me.edEt_datsca_2.NTSForzaVisZoom = False
        Me.edEt_datsca_2.NTSOldValue = ""
        Me.edEt_datsca_2.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edEt_datsca_2.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edEt_datsca_2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edEt_datsca_2.Properties.MaxLength = 65536
        Me.edEt_datsca_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEt_datsca_2.Size = New System.Drawing.Size(100, 20)
        Me.edEt_datsca_2.TabIndex = 36

        '
        'edEt_datsca_1
        '
        Me.edEt_datsca_1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.edEt_datsca_1.Location = New System.Drawing.Point(149, 24)
        Me.edEt_datsca_1.Name = "edEt_datsca_1"
        Me.edEt_datsca_1.NTSDbField = ""
        Me.edEt_datsca_1.NTSForzaVisZoom = False
        Me.edEt_datsca_1.NTSOldValue = ""
        Me.edEt_datsca_1.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edEt_datsca_1.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edEt_datsca_1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edEt_datsca_1.Properties.MaxLength = 65536
        Me.edEt_datsca_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEt_datsca_1.Size = New System.Drawing.Size(100, 20)
        Me.edEt_datsca_1.TabIndex = 35

        '
        'lbImporto
        '
        Me.lbImporto.AutoSize = True
        Me.lbImporto.BackColor = System.Drawing.Color.Transparent
        Me.lbImporto.Location = New System.Drawing.Point(276, 8)
        Me.lbImporto.Name = "lbImporto"
        Me.lbImporto.NTSDbField = ""
        Me.lbImporto.Size = New System.Drawing.Size(45, 13)
        Me.lbImporto.TabIndex = 25
        Me.lbImporto.Text = "Importo"
        Me.lbImporto.Tooltip = ""
        Me.lbImporto.UseMnemonic = False

        '
        'lbScadenza
        '
        Me.lbScadenza.AutoSize = True
        Me.lbScadenza.BackColor = System.Drawing.Color.Transparent
        Me.lbScadenza.Location = New System.Drawing.Point(165, 8)
        Me.lbScadenza.Name = "lbScadenza"
        Me.lbScadenza.NTSDbField = ""
        Me.lbScadenza.Size = New System.Drawing.Size(53, 13)
        Me.lbScadenza.TabIndex = 24
        Me.lbScadenza.Text = "Scadenza"
        Me.lbScadenza.Tooltip = ""
        Me.lbScadenza.UseMnemonic = False

        '
        'lbTipo
        '
        Me.lbTipo.AutoSize = True
        Me.lbTipo.BackColor = System.Drawing.Color.Transparent
        Me.lbTipo.Location = New System.Drawing.Point(65, 8)
        Me.lbTipo.Name = "lbTipo"
        Me.lbTipo.NTSDbField = ""
        Me.lbTipo.Size = New System.Drawing.Size(27, 13)
        Me.lbTipo.TabIndex = 23
        Me.lbTipo.Text = "Tipo"
        Me.lbTipo.Tooltip = ""
        Me.lbTipo.UseMnemonic = False

        '
        'lb5
        '
        Me.lb5.AutoSize = True
        Me.lb5.BackColor = System.Drawing.Color.Transparent
        Me.lb5.Location = New System.Drawing.Point(3, 131)
        Me.lb5.Name = "lb5"
        Me.lb5.NTSDbField = ""
        Me.lb5.Size = New System.Drawing.Size(17, 13)
        Me.lb5.TabIndex = 16
        Me.lb5.Text = "5:"
        Me.lb5.Tooltip = ""
        Me.lb5.UseMnemonic = False

        '
        'lb4
        '
        Me.lb4.AutoSize = True
        Me.lb4.BackColor = System.Drawing.Color.Transparent
        Me.lb4.Location = New System.Drawing.Point(3, 105)
        Me.lb4.Name = "lb4"
        Me.lb4.NTSDbField = ""
        Me.lb4.Size = New System.Drawing.Size(17, 13)
        Me.lb4.TabIndex = 15
        Me.lb4.Text = "4:"
        Me.lb4.Tooltip = ""
        Me.lb4.UseMnemonic = False

        '
        'lb3
        '
        Me.lb3.AutoSize = True
        Me.lb3.BackColor = System.Drawing.Color.Transparent
        Me.lb3.Location = New System.Drawing.Point(3, 79)
        Me.lb3.Name = "lb3"
        Me.lb3.NTSDbField = ""
        Me.lb3.Size = New System.Drawing.Size(17, 13)
        Me.lb3.TabIndex = 14
        Me.lb3.Text = "3:"
        Me.lb3.Tooltip = ""
        Me.lb3.UseMnemonic = False

        '
        'lb2
        '
        Me.lb2.AutoSize = True
        Me.lb2.BackColor = System.Drawing.Color.Transparent
        Me.lb2.Location = New System.Drawing.Point(3, 53)
        Me.lb2.Name = "lb2"
        Me.lb2.NTSDbField = ""
        Me.lb2.Size = New System.Drawing.Size(17, 13)
        Me.lb2.TabIndex = 13
        Me.lb2.Text = "2:"
        Me.lb2.Tooltip = ""
        Me.lb2.UseMnemonic = False

        '
        'edEt_impsca_5
        '
        Me.edEt_impsca_5.Cursor = System.Windows.Forms.Cursors.Default
        Me.edEt_impsca_5.EditValue = "0"
        Me.edEt_impsca_5.Location = New System.Drawing.Point(255, 128)
        Me.edEt_impsca_5.Name = "edEt_impsca_5"
        Me.edEt_impsca_5.NTSDbField = ""
        Me.edEt_impsca_5.NTSFormat = "0"
        Me.edEt_impsca_5.NTSForzaVisZoom = False
        Me.edEt_impsca_5.NTSOldValue = ""
        Me.edEt_impsca_5.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edEt_impsca_5.Properties.Appearance.Options.UseBackColor = True
        Me.edEt_impsca_5.Properties.Appearance.Options.UseTextOptions = True
        Me.edEt_impsca_5.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edEt_impsca_5.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edEt_impsca_5.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edEt_impsca_5.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edEt_impsca_5.Properties.MaxLength = 9
        Me.edEt_impsca_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEt_impsca_5.Size = New System.Drawing.Size(97, 20)
        Me.edEt_impsca_5.TabIndex = 12

        '
        'edEt_impsca_4
        '
        Me.edEt_impsca_4.Cursor = System.Windows.Forms.Cursors.Default
        Me.edEt_impsca_4.EditValue = "0"
        Me.edEt_impsca_4.Location = New System.Drawing.Point(255, 102)
        Me.edEt_impsca_4.Name = "edEt_impsca_4"
        Me.edEt_impsca_4.NTSDbField = ""
        Me.edEt_impsca_4.NTSFormat = "0"
        Me.edEt_impsca_4.NTSForzaVisZoom = False
        Me.edEt_impsca_4.NTSOldValue = ""
        Me.edEt_impsca_4.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edEt_impsca_4.Properties.Appearance.Options.UseBackColor = True
        Me.edEt_impsca_4.Properties.Appearance.Options.UseTextOptions = True
        Me.edEt_impsca_4.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edEt_impsca_4.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edEt_impsca_4.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edEt_impsca_4.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edEt_impsca_4.Properties.MaxLength = 9
        Me.edEt_impsca_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEt_impsca_4.Size = New System.Drawing.Size(97, 20)
        Me.edEt_impsca_4.TabIndex = 11

        '
        'edEt_impsca_3
        '
        Me.edEt_impsca_3.AllowDrop = True
        Me.edEt_impsca_3.Cursor = System.Windows.Forms.Cursors.Default
        Me.edEt_impsca_3.EditValue = "0"
        Me.edEt_impsca_3.Location = New System.Drawing.Point(255, 76)
        Me.edEt_impsca_3.Name = "edEt_impsca_3"
        Me.edEt_impsca_3.NTSDbField = ""
        Me.edEt_impsca_3.NTSFormat = "0"
        Me.edEt_impsca_3.NTSForzaVisZoom = False
        Me.edEt_impsca_3.NTSOldValue = ""
        Me.edEt_impsca_3.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edEt_impsca_3.Properties.Appearance.Options.UseBackColor = True
        Me.edEt_impsca_3.Properties.Appearance.Options.UseTextOptions = True
        Me.edEt_impsca_3.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edEt_impsca_3.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edEt_impsca_3.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edEt_impsca_3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edEt_impsca_3.Properties.MaxLength = 9
        Me.edEt_impsca_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEt_impsca_3.Size = New System.Drawing.Size(97, 20)
        Me.edEt_impsca_3.TabIndex = 10

        '
        'edEt_impsca_2
        '
        Me.edEt_impsca_2.AllowDrop = True
        Me.edEt_impsca_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.edEt_impsca_2.EditValue = "0"
        Me.edEt_impsca_2.Location = New System.Drawing.Point(255, 50)
        Me.edEt_impsca_2.Name = "edEt_impsca_2"
        Me.edEt_impsca_2.NTSDbField = ""
        Me.edEt_impsca_2.NTSFormat = "0"
        Me.edEt_impsca_2.NTSForzaVisZoom = False
        Me.edEt_impsca_2.NTSOldValue = ""
        Me.edEt_impsca_2.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edEt_impsca_2.Properties.Appearance.Options.UseBackColor = True
        Me.edEt_impsca_2.Properties.Appearance.Options.UseTextOptions = True
        Me.edEt_impsca_2.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edEt_impsca_2.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edEt_impsca_2.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edEt_impsca_2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edEt_impsca_2.Properties.MaxLength = 9
        Me.edEt_impsca_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edEt_impsca_2.Size = New System.Drawing.Size(97, 20)
        Me.edEt_impsca_2.TabIndex = 9

        '
        'FRMPADTSC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(489, 168)
        Me.Controls.Add(Me.pnSpese)
        Me.Controls.Add(Me.cmdAnnulla)
        Me.Controls.Add(Me.cmdOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRMPADTSC"
        Me.Text = "MODIFICA RATE SCADENZE"
        CType(Me.edEt_impsca_1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnSpese, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnSpese.ResumeLayout(False)
        Me.pnSpese.PerformLayout()
        CType(Me.cbEt_tippaga_5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbEt_tippaga_4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbEt_tippaga_3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbEt_tippaga_2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbEt_tippaga_1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edEt_datsca_5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edEt_datsca_4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edEt_datsca_3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edEt_datsca_2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edEt_datsca_1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edEt_impsca_5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edEt_impsca_4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edEt_impsca_3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edEt_impsca_2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region
    Public WithEvents edEt_impsca_1 As SytaVan.NTSTextBoxNum
    Public WithEvents cmdAnnulla As SytaVan.NTSButton
    Public WithEvents cmdOk As SytaVan.NTSButton
    Public WithEvents lb1 As SytaVan.NTSLabel
    Public WithEvents lb5 As SytaVan.NTSLabel
    Public WithEvents lb4 As SytaVan.NTSLabel
    Public WithEvents lb3 As SytaVan.NTSLabel
    Public WithEvents lb2 As SytaVan.NTSLabel
    Public WithEvents edEt_impsca_5 As SytaVan.NTSTextBoxNum
    Public WithEvents edEt_impsca_4 As SytaVan.NTSTextBoxNum
    Public WithEvents edEt_impsca_3 As SytaVan.NTSTextBoxNum
    Public WithEvents edEt_impsca_2 As SytaVan.NTSTextBoxNum
    Public WithEvents edEt_datsca_5 As SytaVan.NTSTextBoxData
    Public WithEvents edEt_datsca_4 As SytaVan.NTSTextBoxData
    Public WithEvents edEt_datsca_3 As SytaVan.NTSTextBoxData
    Public WithEvents edEt_datsca_2 As SytaVan.NTSTextBoxData
    Public WithEvents edEt_datsca_1 As SytaVan.NTSTextBoxData
    Public WithEvents lbImporto As SytaVan.NTSLabel
    Public WithEvents lbScadenza As SytaVan.NTSLabel
    Public WithEvents lbTipo As SytaVan.NTSLabel
    Public WithEvents cbEt_tippaga_5 As SytaVan.NTSComboBox
    Public WithEvents cbEt_tippaga_4 As SytaVan.NTSComboBox
    Public WithEvents cbEt_tippaga_3 As SytaVan.NTSComboBox
    Public WithEvents cbEt_tippaga_2 As SytaVan.NTSComboBox
    Public WithEvents cbEt_tippaga_1 As SytaVan.NTSComboBox
    Public WithEvents pnSpese As SytaVan.NTSPanel
End Class
