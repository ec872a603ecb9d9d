' Declares the state of a Windows Forms form whose code is split across partial class parts. It
' holds references to controls and grid columns, plus plain fields for codes, flags, numbers and
' running amounts. Every part of a partial class compiles into one type, so each field here is
' state that all the other parts of the class share. The controls are declared WithEvents, which
' lets methods elsewhere in the class bind to their events with Handles clauses; the plain fields
' carry no such binding.
Imports System.DirectoryServices
Imports FirebirdSql.Data.FirebirdClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmOrdenfabricacion
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' ToolStripMenuItem1 is typed as a ToolStripSeparator, so only separator members are reachable
    ''' through it.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents txtCodigoArticulo As SySObjects.SySTextBox
    ''' <summary>
    ''' Each of these column fields holds a DataGridViewTextBoxColumn object. Code can configure or
    ''' read a column through the field itself rather than by looking it up by name in the grid.
    ''' </summary>
    Friend WithEvents cod_articulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_articulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents exis_articulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents can_articulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents val_articulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents total As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codigo_debito As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cuenta_debito As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codigo_debito_niif As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cuenta_debito_niif As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codigo_credito As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cuenta_credito As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codigo_credito_niif As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cuenta_credito_niif As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents con_codigo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents con_codigo_niif As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents con_debito As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents con_credito As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents con_ejecucion_debito As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents con_ejecucion_credito As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents con_codigo_presupuesto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents con_cuenta_presupuesto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents con_saldo_cuenta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents con_base_gravable As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents con_item As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents con_ide_detalle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents con_codigo_afecta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents con_numero_afecta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents con_nombre_cuenta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents con_nombre_cuenta_niif As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtCuentaDebitoniif As SySObjects.SySTextBox
    Friend WithEvents txtCodigoDebitoniif As SySObjects.SySTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtCuentaCreditoniif As SySObjects.SySTextBox
    Friend WithEvents txtCodigoCreditoniif As SySObjects.SySTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tsmModificar As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' At class level, Dim means Private, so ejecuta is reachable only inside this class, unlike
    ''' the Public fields that follow.
    ''' </summary>
    Dim ejecuta As String
    ''' <summary>
    ''' Public fields such as m_strCodigoTercero can be read and overwritten by any code holding a
    ''' reference to the form. No property sits in between to check the value.
    ''' </summary>
    Public m_strCodigoTercero As String
    Public strDireccionTercero As String
    Public strCiudadTercero As String
    Public m_strCodigoTerceroContabilidad As String

    Public strNumeroComprobanteContabilidad As String
    Private m_strInternoExterno As String

    ''' <summary>
    ''' Friend makes m_blnMostrado visible to the whole assembly. Like the other Boolean fields, it
    ''' starts as False.
    ''' </summary>
    Friend m_blnMostrado As Boolean
    Private m_blnEditando As Boolean
    Private m_strNumeroMovimiento As String

    ''' <summary>
    ''' g_dtAfectaContabilidad stays Nothing until a DataTable is assigned to it, so any member
    ''' access must come after that assignment.
    ''' </summary>
    Private g_dtAfectaContabilidad As DataTable
    Private lngNumeroComprobanteContabilidad As Long
    Private lngIdeEncabezadoContabilidad As Long
    Private g_blnGuardarEncabezado As Boolean
    Private lngRow As Long
    Private blnEncontradoTercero As Boolean
    Private strNaturalezaCuenta As String
    ''' <summary>
    ''' dDeb1 to dDeb12, dCre1 to dCre12 and dSal1 to dSal12 are three groups of twelve Double
    ''' fields. As class fields they start at 0 and keep their values between calls until code
    ''' resets them.
    ''' </summary>
    Dim dDeb1 As Double
    Dim dDeb2 As Double
    Dim dDeb3 As Double
    Dim dDeb4 As Double
    Dim dDeb5 As Double
    Dim dDeb6 As Double
    Dim dDeb7 As Double
    Dim dDeb8 As Double
    Dim dDeb9 As Double
    Dim dDeb10 As Double
    Dim dDeb11 As Double
    Dim dDeb12 As Double
    Dim dCre1 As Double
    Dim dCre2 As Double
    Dim dCre3 As Double
    Dim dCre4 As Double
    Dim dCre5 As Double
    Dim dCre6 As Double
    Dim dCre7 As Double
    Dim dCre8 As Double
    Dim dCre9 As Double
    Dim dCre10 As Double
    Dim dCre11 As Double
    Dim dCre12 As Double
    Dim dSal1 As Double
    Dim dSal2 As Double
    Dim dSal3 As Double
    Dim dSal4 As Double
    Dim dSal5 As Double
    Dim dSal6 As Double
    Dim dSal7 As Double
    Dim dSal8 As Double
    Dim dSal9 As Double
    Dim dSal10 As Double
    Dim dSal11 As Double
    Dim dSal12 As Double
    Dim dCantSub As Double
    Dim strCampo As String
    Dim strCampo1 As String
    Dim dblSaldo As Double
    Dim strAuxiliarCodigoCuenta As String
    Dim dblcan_articuloMadre As Double
    ''' <summary>
    ''' byMesAfecta is a Byte, so it holds only 0 to 255. Assigning a value outside that range, such
    ''' as 256, raises an OverflowException.
    ''' </summary>
    Dim byMesAfecta As Byte
    ''' <summary>
    ''' dsVerificarSaldo is Nothing until a DataSet is assigned to it.
    ''' </summary>
    Dim dsVerificarSaldo As DataSet
    Dim m_strTipoEgresoAfectaContabilidad As String

    Dim lngLargoCodigo As Long
    Dim strCodigo As String
    Dim lngNivel As Long
    Dim strCodigoDepende As String
    ''' <summary>
    ''' tsbSep is Private and lacks WithEvents, so no Handles clause can bind its events, unlike
    ''' ToolStripMenuItem1.
    ''' </summary>
    Private tsbSep As System.Windows.Forms.ToolStripSeparator
End Class
