' Holds state for a partial form class derived from FRM__CHIL, including public CLE__CLDP,
' CLEPABOLL and DataSet references.
Imports SytaVan.CLN__STD
Imports SytaVan.CLE__BASE
Imports SytaVan.CLS__STD
Imports SytaVan.CLC__INI
Imports SytaVan.BECFM_T
Imports SytaVan.CLERIFER
Imports SytaVan.CLERISDE
Imports SytaVan.CLEPABOLL

Partial Public Class FRMPABOLL
    Inherits SytaVan.FRM__CHIL

#Region "Codice generato da Progettazione Windows Form"
    ''' <summary>
    ''' All six Int32 fields start at zero until assigned.
    ''' </summary>
    Private Moduli_P, ModuliExt_P, ModuliSup_P, ModuliSupExt_P, ModuliPtn_P, ModuliPtnExt_P As Int32
    Private components As System.ComponentModel.IContainer
#End Region

    Public oCallParams As CLE__CLDP
    Public oCleBoll As CLEPABOLL
    Public dsBoll As DataSet

End Class
