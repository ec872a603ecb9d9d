' Holds the working state of a Windows Forms form: third-party and account codes and text, a month
' byte, twelve-slot groups of string, debit, credit, balance and quantity values, header
' identifiers, budget and balance-check DataSets, and toolbar menu items. The class declares only
' fields, so every value starts at its type default (Nothing, 0 or False) until assigned. The
' Public and Friend members can also be set from outside the class.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmOrdenIngreso
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private byMesAfecta As Byte
    ''' <summary>
    ''' In VB.NET the single trailing As String applies to all three names, so each one is a Public
    ''' String field.
    ''' </summary>
    Public m_strCodigoTercero, strDireccionTercero, strCiudadTercero As String
    Public m_strCodigoTerceroContabilidad As String
    Public strNumeroComprobanteContabilidad As String
    Friend m_blnMostrado As Boolean
    Private strAuxiliarCodigoCuenta As String
    Private strNaturalezaCuenta As String
    Private ejecuta As String
    Private dblSaldo As Double
    ''' <summary>
    ''' The trailing As Long types both lngFila and lngRow.
    ''' </summary>
    Private lngFila, lngRow As Long
    Private sCam1, sCam2, sCam3, sCam4, sCam5, sCam6, sCam7, sCam8, sCam9, sCam10, sCam11, sCam12 As String
    ''' <summary>
    ''' Twenty-four Double fields, twelve dDeb and twelve dCre, matching the twelve sCam strings
    ''' above; each starts at 0.
    ''' </summary>
    Private dDeb1, dDeb2, dDeb3, dDeb4, dDeb5, dDeb6, dDeb7, dDeb8, dDeb9, dDeb10, dDeb11, dDeb12, dCre1, dCre2, dCre3, dCre4, dCre5, dCre6, dCre7, dCre8, dCre9, dCre10, dCre11, dCre12 As Double
    Private dSal1, dSal2, dSal3, dSal4, dSal5, dSal6, dSal7, dSal8, dSal9, dSal10, dSal11, dSal12 As Double
    ''' <summary>
    ''' Thirteen Doubles: the twelve numbered dCan fields plus dCantSub.
    ''' </summary>
    Private dCan1, dCan2, dCan3, dCan4, dCan5, dCan6, dCan7, dCan8, dCan9, dCan10, dCan11, dCan12, dCantSub As Double
    Private m_strInternoExterno As String
    Private m_strNumeroMovimiento As String
    Private g_strTipoMovimientoContable As String

    Private g_blnGuardarEncabezado As Boolean
    Private blnEncontradoTercero As Boolean
    Private dblcan_articuloMadre As Double
    Private m_blnEditando As Boolean

    Private lngIdeEncabezadoContabilidad As Long
    Private lngIdeEncabezadoPresupuesto As Long
    Private lngIdeEncabezadoCuentaCero As Long
    Private sAuxCod As String

    Private dblValorDisponibilidad As Double
    Private g_strNumeroRegistroPresupuestal As String
    Private strCampo As String
    Private strCampo1 As String
    ''' <summary>
    ''' Stays Nothing until a DataSet is assigned, so reading its Tables before then throws a
    ''' NullReferenceException.
    ''' </summary>
    Private g_dsPresupuesto As DataSet
    Private g_strTipoPresupuesto As String
    Private g_lngItem As Long
    Public g_dtAfectaContabilidad As DataTable
    Private dsVerificarSaldo As DataSet
    Private g_strNumeroEncabezadoCuentaCero As String
    Private m_strTipoIngresoAfectaContabilidad As String

    ' Indica el largo del codigo de la cuenta que se va a validar
    Private lngLargoCodigo As Long
    Private strCodigo As String
    ' Indica el nivel de desdoblamiento de las cuentas
    Private lngNivel As Long
    ' Indica el codigo del cual depende el que se va a validar
    Private strCodigoDepende As String

    Private tsbSep As ToolStripSeparator
    ''' <summary>
    ''' WithEvents lets methods attach to this item's events through Handles clauses; assigning a
    ''' different item to the field moves those handlers to the new item.
    ''' </summary>
    Private WithEvents tsmMovimientoContable As ToolStripMenuItem
    Private WithEvents tsmContratoSuministro As ToolStripMenuItem
    'Variables para guardar ultimos codigos insertados en los grid
    Private strCodigoInventario As String
    Private strCuentaInventario As String
    Private strCodigoCausacion As String
    Private strCuentaCausacion As String
    Private strCodigoCuentaIVA As String
    Private strNombreCuentaIVA As String
    Private strCodigoCuentaICA As String
    Private strNombreCuentaICA As String

    ''' <summary>
    ''' Repeats the codes of the group above under the niif suffix; unlike that group, it has no ICA
    ''' pair.
    ''' </summary>
    Private strCodigoInventarioniif As String
    Private strCuentaInventarioniif As String
    Private strCodigoCausacionniif As String
    Private strCuentaCausacionniif As String
    Private strCodigoCuentaIVAniif As String
    Private strNombreCuentaIVAniif As String
End Class
