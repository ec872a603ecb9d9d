' Declares a Windows Forms form with the designer's DesignerGenerated attribute. It holds the grid
' columns, text boxes, labels and menu items declared WithEvents, which lets handler methods
' attach to them through Handles clauses. It also holds the form-level fields that keep state
' between those handlers for the life of each form instance.
Imports SyC.FuncionesComunes.Utileria
Imports CrystalDecisions.Shared
Imports SyC.FuncionesComunes
Imports FirebirdSql.Data.FirebirdClient
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic
Imports System.Drawing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmOrdenEgreso
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Typed as a ToolStripSeparator even though its name reads like a menu item.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents txtCodigoArticulo As SySObjects.SySTextBox
    ''' <summary>
    ''' Columns hold no values themselves; cell values live in the rows of the DataGridView that
    ''' owns them.
    ''' </summary>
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
    ''' <summary>
    ''' These SySTextBox fields are WithEvents, so handlers can be attached to them with Handles.
    ''' </summary>
    Friend WithEvents txtCuentaDebitoniif As SySObjects.SySTextBox
    Friend WithEvents txtCodigoDebitoniif As SySObjects.SySTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtCuentaCreditoniif As SySObjects.SySTextBox
    Friend WithEvents txtCodigoCreditoniif As SySObjects.SySTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    ''' <summary>
    ''' A second set of grid columns, separate from the con_ set above.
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
    Friend WithEvents tsmModificar As System.Windows.Forms.ToolStripMenuItem

#Region " Declaracion de variables "

    ''' <summary>
    ''' Dim at class level declares a Private field.
    ''' </summary>
    Dim ejecuta As String
    ''' <summary>
    ''' One As clause types every name in the list, so all three are String, and Public makes them
    ''' readable and writable by any code holding the form.
    ''' </summary>
    Public m_strCodigoTercero, strDireccionTercero, strCiudadTercero As String
    Public m_strCodigoTerceroContabilidad As String
    Public strNumeroComprobanteContabilidad As String
    Private m_strInternoExterno As String
    ''' <summary>
    ''' Friend, unlike the Private flags around it, so any code in the same assembly can read or set
    ''' it.
    ''' </summary>
    Friend m_blnMostrado As Boolean
    Private m_blnEditando As Boolean
    Private m_strNumeroMovimiento As String
    ''' <summary>
    ''' Reference-type fields such as this DataTable start as Nothing until code assigns them.
    ''' </summary>
    Private g_dtAfectaContabilidad As DataTable
    ''' <summary>
    ''' Int64 is the same type as Long, so these match lngRow and the other Long fields.
    ''' </summary>
    Private lngNumeroComprobanteContabilidad As Int64
    Private lngIdeEncabezadoContabilidad As Int64
    Private g_blnGuardarEncabezado As Boolean
    Private lngRow As Long
    Private blnEncontradoTercero As Boolean
    Private strNaturalezaCuenta As String
    ''' <summary>
    ''' There are thirty-seven fields in all: twelve each in the dDeb, dCre and dSal series, plus
    ''' dCantSub. The single As Double types every one, and each starts at 0 in a new form instance.
    ''' </summary>
    Private dDeb1, dDeb2, dDeb3, dDeb4, dDeb5, dDeb6, dDeb7, dDeb8, dDeb9, dDeb10, _
            dDeb11, dDeb12, dCre1, dCre2, dCre3, dCre4, dCre5, dCre6, dCre7, dCre8, dCre9, dCre10, dCre11, dCre12, _
            dSal1, dSal2, dSal3, dSal4, dSal5, dSal6, dSal7, dSal8, dSal9, dSal10, dSal11, dSal12, dCantSub As Double
    ''' <summary>
    ''' Both names are String because they share the As clause.
    ''' </summary>
    Private strCampo, strCampo1 As String
    Private dblSaldo As Double
    Private strAuxiliarCodigoCuenta As String
    Private dblcan_articuloMadre As Double
    ''' <summary>
    ''' Byte holds only 0 to 255, and converting a larger value into it raises an OverflowException.
    ''' </summary>
    Private byMesAfecta As Byte
    ''' <summary>
    ''' Starts as Nothing, like the other DataSet and DataTable fields.
    ''' </summary>
    Private dsVerificarSaldo As DataSet
    Private m_strTipoEgresoAfectaContabilidad As String
    Private lngLargoCodigo As Long
    Private strCodigo As String
    Private lngNivel As Long
    Private strCodigoDepende As String
    ''' <summary>
    ''' Not declared WithEvents, so no Handles clause can target it, and any handler would need
    ''' AddHandler.
    ''' </summary>
    Private tsbSep As System.Windows.Forms.ToolStripSeparator

#End Region

End Class
