' Builds a child form on top of SytaVan.FRM__CHIL, with six integer module values that the
' constructor fixes and that outside code can only read through read-only properties. On disposal
' it releases its components container and then passes control to the base class. It also declares
' the labels, text boxes, panels, tabs, toolbar items and binding sources the form works with.
' Most controls are declared WithEvents so that Handles clauses can bind to their events.
Imports System
Imports System.data
Imports System.Exception
Imports System.Data.SqlClient

Partial Public Class FRMPABOLL
    Inherits SytaVan.FRM__CHIL

    ''' <summary>
    ''' Runs the base constructor first so base setup completes before the module values are
    ''' assigned; ModuliExt_P is set to 128 here, while the other five values are set to zero.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        Moduli_P = 0
        ModuliExt_P = 128
        ModuliSup_P = 0
        ModuliSupExt_P = 0
        ModuliPtn_P = 0
        ModuliPtnExt_P = 0

    End Sub
    ''' <summary>
    ''' Managed components are released only when disposing is True, meaning an explicit Dispose
    ''' call rather than finalization, and the base Dispose runs last in both cases.
    ''' </summary>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ' components can be Nothing when no container was created, so this check avoids a
            ' NullReferenceException during disposal.
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)

    End Sub

    ''' <summary>
    ''' Being Public, these control fields can be reached by any code that holds a reference to the
    ''' form, and WithEvents lets Handles clauses bind to them.
    ''' </summary>
    Public WithEvents lbRiga2 As SytaVan.NTSLabel
    Public WithEvents edEt_subcommeca As SytaVan.NTSTextBoxStr
    Public WithEvents pnTestataSxTop As SytaVan.NTSPanel
    Public WithEvents pnPiedesx As SytaVan.NTSPanel
    Public WithEvents lbRiga1 As SytaVan.NTSLabel
    Public WithEvents lbRiga3 As SytaVan.NTSLabel

    Public WithEvents lbPercEnasarco As SytaVan.NTSLabel
    Public WithEvents edPercEnasarco As SytaVan.NTSTextBoxNum


    'Properties
    Public ReadOnly Property Moduli() As Integer
        Get
            ' Has a getter and no setter, so outside code can read the value from New but cannot
            ' change it through this property.
            Return Moduli_P
        End Get
    End Property
    Public ReadOnly Property ModuliExt() As Integer
        Get
            ' Returns 128 unless code inside the class changes ModuliExt_P after construction,
            ' because New sets that value.
            Return ModuliExt_P
        End Get
    End Property
    Public ReadOnly Property ModuliSup() As Integer
        Get
            Return ModuliSup_P
        End Get
    End Property
    Public ReadOnly Property ModuliSupExt() As Integer
        Get
            Return ModuliSupExt_P
        End Get
    End Property

    Public ReadOnly Property ModuliPtn() As Integer
        Get
            Return ModuliPtn_P
        End Get
    End Property
    Public ReadOnly Property ModuliPtnExt() As Integer
        Get
            Return ModuliPtnExt_P
        End Get
    End Property

    Public WithEvents pnTestataTop As SytaVan.NTSPanel
    Public WithEvents edNumDoc As SytaVan.NTSTextBoxNum
    Public WithEvents edSerieDoc As SytaVan.NTSTextBoxStr
    Public WithEvents fmDocumento As SytaVan.NTSGroupBox
    Public WithEvents edAnnoDoc As SytaVan.NTSTextBoxNum
    Public WithEvents pnTestataClforn As SytaVan.NTSPanel
    Public WithEvents TabPage4 As SytaVan.NTSTabPage
    Public WithEvents TabPage3 As SytaVan.NTSTabPage
    Public WithEvents lbXx_codbanc As SytaVan.NTSLabel
    Public WithEvents edEt_codbanc As SytaVan.NTSTextBoxNum
    Public WithEvents lbEt_codbanc As SytaVan.NTSLabel
    Public WithEvents fmSpese As SytaVan.NTSGroupBox
    Public WithEvents edEt_altriprev As SytaVan.NTSTextBoxNum
    Public WithEvents edEt_ritenut As SytaVan.NTSTextBoxNum
    Public WithEvents lbEt_ritenut As SytaVan.NTSLabel
    Public WithEvents edEt_totdoc As SytaVan.NTSTextBoxNum
    Public WithEvents lbEt_totdoc As SytaVan.NTSLabel
    Public WithEvents edEt_totimp As SytaVan.NTSTextBoxNum
    Public WithEvents lbEt_totimp As SytaVan.NTSLabel
    Public WithEvents edEt_totimpon As SytaVan.NTSTextBoxNum
    Public WithEvents lbEt_totimpon As SytaVan.NTSLabel
    Public WithEvents edEt_bolli As SytaVan.NTSTextBoxNum
    Public WithEvents lbEt_bolli As SytaVan.NTSLabel
    Public WithEvents edEt_nonsogg As SytaVan.NTSTextBoxNum
    Public WithEvents lbEt_nonsogg As SytaVan.NTSLabel
    Public WithEvents edEt_nonsoggiva As SytaVan.NTSTextBoxNum
    Public WithEvents lbEt_nonsoggiva As SytaVan.NTSLabel
    Public WithEvents edEt_speinc As SytaVan.NTSTextBoxNum
    Public WithEvents lbEt_speinc As SytaVan.NTSLabel
    Public WithEvents edEt_spegen As SytaVan.NTSTextBoxNum
    Public WithEvents lbEt_spegen As SytaVan.NTSLabel
    Public WithEvents edEt_totaccscal As SytaVan.NTSTextBoxNum
    Public WithEvents lbEt_totaccscal As SytaVan.NTSLabel
    Public WithEvents edEt_compens As SytaVan.NTSTextBoxNum
    Public WithEvents lbEt_compens As SytaVan.NTSLabel
    Public WithEvents TabPage2 As SytaVan.NTSTabPage
    Public WithEvents pnGriglia As SytaVan.NTSPanel
    Public WithEvents TabPage1 As SytaVan.NTSTabPage
    Public WithEvents tsBoll As SytaVan.NTSTabControl
    Public WithEvents pnPage4 As SytaVan.NTSPanel

    Public WithEvents edEt_note As SytaVan.NTSMemoBox
    Public WithEvents NtsBarManager1 As SytaVan.NTSBarManager
    ''' <summary>
    ''' These four DevExpress docking areas run along the top, bottom, left and right edges, where
    ''' bars such as tlbMain can dock.
    ''' </summary>
    Public WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Public WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Public WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Public WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Public WithEvents tlbMain As SytaVan.NTSBar
    Public WithEvents tlbNuovo As SytaVan.NTSBarButtonItem
    Public WithEvents tlbApri As SytaVan.NTSBarButtonItem
    Public WithEvents tlbSalva As SytaVan.NTSBarButtonItem
    Public WithEvents tlbCancella As SytaVan.NTSBarButtonItem
    Public WithEvents tlbRipristina As SytaVan.NTSBarButtonItem
    Public WithEvents tlbZoom As SytaVan.NTSBarButtonItem
    Public WithEvents tlbRecordCancella As SytaVan.NTSBarButtonItem
#Region " END OF Dichiarazioni MODULO PABOLL"

#End Region
    'Variabili
    ''' <summary>
    ''' Both binding sources are created with the form. dsBoll starts as Nothing, so any use of it
    ''' before it is assigned raises a NullReferenceException.
    ''' </summary>
    Dim dcBoll As New BindingSource
    Dim dcBollRighe As New BindingSource

    ''' <summary>
    ''' An instance field, so each new form starts with the flag False whatever state another
    ''' instance holds.
    ''' </summary>
    Dim bInLoadDoc As Boolean = False

    ''' <summary>
    ''' Declared as Long and starting at 0 for each instance, so any value written to it stays with
    ''' that form instance only.
    ''' </summary>
    Dim lRigaCopiata As Long = 0

End Class
