' Part of a designer-generated Windows Forms form class that declares its controls and a little
' private state. It holds four SySTextBox fields, a set of DataGridView text columns whose names
' come in codigo/cuenta or codigo/nombre pairs, a ToolTip, and a ToolStrip button with a
' separator. It also keeps three private fields for an SQL string, a row index and a shown flag.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmArticuloTipoEgresoContabilidad
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets any method with a Handles clause on these fields follow the field: assigning
    ''' a new control instance moves those handlers to it.
    ''' </summary>
    Friend WithEvents txtCodigoIVAniif As SySObjects.SySTextBox
    Friend WithEvents txtCodigoCreditoniif As SySObjects.SySTextBox
    Friend WithEvents txtCodigoDebitoniif As SySObjects.SySTextBox
    Friend WithEvents txtCodigoICA As SySObjects.SySTextBox
    ''' <summary>
    ''' Each of these is a DataGridViewTextBoxColumn, so its cells display and edit values as text;
    ''' a column of another kind needs its declared type changed here.
    ''' </summary>
    Friend WithEvents ide_registro As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_articulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_articulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents debito_codigo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents debito_cuenta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents debito_codigo_niif As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents debito_cuenta_niif As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents credito_codigo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents credito_cuenta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents credito_codigo_niif As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents credito_cuenta_niif As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codigo_cuenta_iva As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nombre_cuenta_iva As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codigo_cuenta_ica As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nombre_cuenta_ica As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codigo_cuenta_iva_niif As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nombre_cuenta_iva_niif As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codigo_utilidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nombre_cuenta_utilidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codigo_descuento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nombre_cuenta_descuento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codigo_cuenta_descuento_niif As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nombre_cuenta_descuento_niif As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codigo_cuenta_costo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nombre_cuenta_costo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codigo_cuenta_costo_niif As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nombre_cuenta_costo_niif As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    ''' <summary>
    ''' These default to Nothing, 0 and False until assigned.
    ''' </summary>
    Private m_strSQL As String
    ''' <summary>
    ''' A default of 0 is also the first valid grid row index, so an unset value reads the same as
    ''' row 0.
    ''' </summary>
    Private m_intRow As Integer
    Private m_blnMostrado As Boolean

    ''' <summary>
    ''' tsb is WithEvents and can have Handles clauses, while tsbSep is not, so handlers for the
    ''' separator must be attached with AddHandler.
    ''' </summary>
    Private WithEvents tsb As ToolStripButton
    Private tsbSep As ToolStripSeparator

End Class
