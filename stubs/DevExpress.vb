' Stand-in for the commercial control library DevExpress (stubs/): the types of XtraBars, XtraEditors,
' XtraTab, Utils and LookAndFeel that the designer files name, on Windows Forms. A bar becomes a
' ToolStrip, a bar item a ToolStrip button or menu item. The grid (XtraGrid) is in NTSGrid.vb.
Namespace Global.DevExpress.Utils
  Public Enum HorzAlignment
    Far
  End Enum
  Public Enum WordWrap
    Wrap
  End Enum
  Public Enum DefaultBoolean
    [False]
    [Default]
  End Enum

  Public Class AppearanceOptions
    Public UseBackColor, UseForeColor, UseFont, UseTextOptions, UseImage As Boolean
  End Class

  Public Class TextOptions
    Public HAlignment As HorzAlignment
    Public WordWrap As WordWrap
  End Class

  Public Class AppearanceObject
    Public BackColor, ForeColor As Color
    Public Font As Font
    Public GradientMode As System.Drawing.Drawing2D.LinearGradientMode
    Public ReadOnly Options As New AppearanceOptions
    Public ReadOnly TextOptions As New TextOptions
  End Class
End Namespace

Namespace Global.DevExpress.LookAndFeel
  Public Enum LookAndFeelStyle
    UltraFlat
  End Enum
  Public Class UserLookAndFeel
    Public Style As LookAndFeelStyle
    Public UseDefaultLookAndFeel As Boolean = True
  End Class
End Namespace

Namespace Global.DevExpress.XtraEditors.Controls
  Public Enum BorderStyles
    NoBorder
    Simple
    Flat
  End Enum
  Public Enum ButtonPredefines
    Combo
  End Enum
  Public Enum TextEditStyles
    Standard
    DisableTextEditor
    HideTextEditor
  End Enum

  Public Class EditorButton
    Public Kind As ButtonPredefines
    Public Sub New()
    End Sub
    Public Sub New(ByVal k As ButtonPredefines)
      Kind = k
    End Sub
  End Class
End Namespace

Namespace Global.DevExpress.XtraEditors.Repository
  ''' <summary>Editor settings (an editor's Properties); oOwner is the control they apply to.</summary>
  Public Class RepositoryItem
    Inherits System.ComponentModel.Component
    Implements System.ComponentModel.ISupportInitialize
    Public Name As String = ""
    Public AutoHeight As Boolean = True
    Public ReadOnly Appearance As New DevExpress.Utils.AppearanceObject
    Public ReadOnly AppearanceDisabled As New DevExpress.Utils.AppearanceObject
    Public ReadOnly Buttons As New List(Of DevExpress.XtraEditors.Controls.EditorButton)
    Protected Friend oOwner As Control
    Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
    End Sub
    Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
    End Sub
  End Class

  Public Class RepositoryItemTextEdit
    Inherits RepositoryItem
    Private nMax As Integer
    ''' <summary>Longest text the user may type (0 = no limit).</summary>
    Public Property MaxLength As Integer
      Get
        Return nMax
      End Get
      Set(ByVal value As Integer)
        nMax = value
        If TypeOf oOwner Is TextBox Then CType(oOwner, TextBox).MaxLength = If(value <= 0, 32767, value)
      End Set
    End Property
  End Class

  Public Class RepositoryItemComboBox
    Inherits RepositoryItem
    Public Property DropDownRows As Integer
      Get
        Return CType(oOwner, ComboBox).MaxDropDownItems
      End Get
      Set(ByVal value As Integer)
        CType(oOwner, ComboBox).MaxDropDownItems = Math.Max(1, Math.Min(100, value))
      End Set
    End Property
    Public Property TextEditStyle As DevExpress.XtraEditors.Controls.TextEditStyles
      Get
        Return If(CType(oOwner, ComboBox).DropDownStyle = ComboBoxStyle.DropDown, Controls.TextEditStyles.Standard, Controls.TextEditStyles.DisableTextEditor)
      End Get
      Set(ByVal value As DevExpress.XtraEditors.Controls.TextEditStyles)
        CType(oOwner, ComboBox).DropDownStyle = If(value = Controls.TextEditStyles.Standard, ComboBoxStyle.DropDown, ComboBoxStyle.DropDownList)
      End Set
    End Property
  End Class

  Public Class RepositoryItemCheckEdit
    Inherits RepositoryItem
    Public Property Caption As String
      Get
        Return oOwner.Text
      End Get
      Set(ByVal value As String)
        oOwner.Text = value
      End Set
    End Property
  End Class
End Namespace

Namespace Global.DevExpress.XtraTab
  Public Class XtraTabPage
    Inherits TabPage
  End Class

  Public Class TabPageChangedEventArgs
    Inherits EventArgs
    Public ReadOnly PrevPage, Page As XtraTabPage
    Public Sub New(ByVal pgPrev As XtraTabPage, ByVal pg As XtraTabPage)
      PrevPage = pgPrev : Page = pg
    End Sub
  End Class
End Namespace

Namespace Global.DevExpress.XtraBars.Docking
  Public Class DockManager
    Inherits System.ComponentModel.Component
    Implements System.ComponentModel.ISupportInitialize
    Public Form As ContainerControl
    Public ReadOnly TopZIndexControls As New List(Of String)
    Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
    End Sub
    Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
    End Sub
  End Class
End Namespace

Namespace Global.DevExpress.XtraBars
  Public Enum BarItemPaintStyle
    CaptionInMenu
  End Enum
  Public Enum BarDockStyle
    Top
  End Enum
  Public Enum BarItemLinkAlignment
    Right
  End Enum
  Public Enum BarButtonStyle
    [Default]
    Check
    CheckDropDown
  End Enum

  Public Class BarShortcut
    Public ReadOnly Key As Keys
    Public Sub New(ByVal k As Keys)
      Key = k
    End Sub
    Public Overrides Function ToString() As String
      Return New KeysConverter().ConvertToString(Key)
    End Function
  End Class

  Public Class ItemClickEventArgs
    Inherits EventArgs
    Public ReadOnly Item As BarItem
    Public Sub New(ByVal oItem As BarItem)
      Item = oItem
    End Sub
  End Class

  Public Class LinkPersistInfo
    Public ReadOnly Item As BarItem
    Public ReadOnly BeginGroup As Boolean
    Public Sub New(ByVal oItem As BarItem, Optional ByVal bBeginGroup As Boolean = False)
      Item = oItem : BeginGroup = bBeginGroup
    End Sub
  End Class

  ''' <summary>The links of a bar or sub-menu: each one added also becomes a ToolStrip item of its owner.</summary>
  Public Class LinkPersistInfoCollection
    Inherits List(Of LinkPersistInfo)
    Private ReadOnly fAggiungi As Action(Of LinkPersistInfo)
    Public Sub New(ByVal f As Action(Of LinkPersistInfo))
      fAggiungi = f
    End Sub
    Public Shadows Sub AddRange(ByVal a As LinkPersistInfo())
      For Each l As LinkPersistInfo In a
        Add(l)
        fAggiungi(l)
      Next
    End Sub
    ''' <summary>Adds the link's item (after a separator when it begins a group) to a ToolStrip list.</summary>
    Public Shared Sub AddTo(ByVal items As ToolStripItemCollection, ByVal l As LinkPersistInfo, ByVal bMenu As Boolean)
      If l.BeginGroup AndAlso items.Count > 0 Then items.Add(New ToolStripSeparator)
      items.Add(l.Item.NTSCreateItem(bMenu))
    End Sub
  End Class

  ''' <summary>A dock area of the bar manager; the manager docks it and puts the bars' ToolStrips in it.</summary>
  Public Class BarDockControl
    Inherits Panel
    Public Sub New()
      Size = New Size(0, 0)
    End Sub
  End Class

  Public Class BarOptions
    Public AllowQuickCustomization, DisableClose, DrawDragBorder, UseWholeRow As Boolean
  End Class

  Public Class Bar
    Public BarName As String = "", Text As String = ""
    Public DockCol, DockRow As Integer
    Public DockStyle As BarDockStyle = BarDockStyle.Top
    Public ReadOnly OptionsBar As New BarOptions
    Public ReadOnly Strip As New ToolStrip With {.GripStyle = ToolStripGripStyle.Hidden, .Dock = System.Windows.Forms.DockStyle.Top}
    Public ReadOnly LinksPersistInfo As New LinkPersistInfoCollection(Sub(l) LinkPersistInfoCollection.AddTo(Strip.Items, l, False))
  End Class

  ''' <summary>
  ''' A command: its ToolStrip items (one per link) follow its caption, image, state and check
  ''' (Down); a click, its shortcut (see NTSBarManager) or PerformClick raise ItemClick while it can be reached.
  ''' </summary>
  Public Class BarItem
    Inherits System.ComponentModel.Component
    Public Event ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)
    Public Id As Integer
    Public Name As String = ""
    Public Border As DevExpress.XtraEditors.Controls.BorderStyles
    Public Alignment As BarItemLinkAlignment
    Public PaintStyle As BarItemPaintStyle
    Public ItemShortcut As BarShortcut
    ''' <summary>True for check items: a click toggles Down.</summary>
    Protected Friend bCheck As Boolean
    Protected ReadOnly lUi As New List(Of ToolStripItem)
    Private strCaption As String = "", strGlyphPath As String = ""
    Private img As Image
    Private bEnabled As Boolean = True, bVisible As Boolean = True, bDown As Boolean

    Public Property Caption As String
      Get
        Return strCaption
      End Get
      Set(ByVal value As String)
        strCaption = value : Sync()
      End Set
    End Property

    Public Property Glyph As Image
      Get
        Return img
      End Get
      Set(ByVal value As Image)
        img = value : Sync()
      End Set
    End Property

    ''' <summary>Image file (backslash paths accepted); a missing file leaves the item without image.</summary>
    Public Property GlyphPath As String
      Get
        Return strGlyphPath
      End Get
      Set(ByVal value As String)
        strGlyphPath = value
        If value = "" Then Return
        Dim strFile As String = value.Replace("\"c, System.IO.Path.DirectorySeparatorChar)
        Glyph = If(System.IO.File.Exists(strFile), Image.FromFile(strFile), Nothing)
      End Set
    End Property

    Public Property Enabled As Boolean
      Get
        Return bEnabled
      End Get
      Set(ByVal value As Boolean)
        bEnabled = value : Sync()
      End Set
    End Property

    Public Property Visible As Boolean
      Get
        Return bVisible
      End Get
      Set(ByVal value As Boolean)
        bVisible = value : Sync()
      End Set
    End Property

    Public Property Down As Boolean
      Get
        Return bDown
      End Get
      Set(ByVal value As Boolean)
        bDown = value : Sync()
      End Set
    End Property

    ''' <summary>Does what a user click does: nothing when the item or a menu it is in is disabled; else toggles a check item, then raises ItemClick.</summary>
    Public Sub PerformClick()
      If Not bEnabled OrElse Not lUi.All(Function(t) Attivo(t.OwnerItem)) Then Return
      If bCheck Then Down = Not Down
      RaiseEvent ItemClick(Me, New ItemClickEventArgs(Me))
    End Sub

    Private Shared Function Attivo(ByVal t As ToolStripItem) As Boolean
      Return t Is Nothing OrElse (t.Enabled AndAlso Attivo(t.OwnerItem))
    End Function

    ''' <summary>A new ToolStrip item for a link of this item: a button on a bar, a menu item in a menu.</summary>
    Public Overridable Function NTSCreateItem(ByVal bMenu As Boolean) As ToolStripItem
      Dim t As ToolStripItem = If(bMenu, CType(New ToolStripMenuItem, ToolStripItem), New ToolStripButton)
      AddHandler t.Click, Sub() PerformClick()
      lUi.Add(t)
      Sync()
      Return t
    End Function

    Protected Sub Sync()
      For Each t As ToolStripItem In lUi
        Dim bMenu As Boolean = TypeOf t Is ToolStripMenuItem
        t.Text = strCaption
        t.Image = img
        t.DisplayStyle = If(img IsNot Nothing AndAlso Not bMenu, ToolStripItemDisplayStyle.Image, ToolStripItemDisplayStyle.ImageAndText)
        t.ToolTipText = strCaption.Replace("&", "") & If(ItemShortcut Is Nothing, "", " (" & ItemShortcut.ToString & ")")
        t.Enabled = bEnabled
        t.Available = bVisible
        If TypeOf t Is ToolStripButton Then CType(t, ToolStripButton).Checked = bDown
        If bMenu Then
          CType(t, ToolStripMenuItem).Checked = bDown
          If ItemShortcut IsNot Nothing Then CType(t, ToolStripMenuItem).ShortcutKeyDisplayString = ItemShortcut.ToString
        End If
      Next
    End Sub
  End Class
End Namespace
