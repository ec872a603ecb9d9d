' Declares the controls and state fields for this part of the Windows Forms class
' frmMovimientosRemision: text, masked and combo boxes from SySObjects, labels, menu and toolbar
' items, a status label, and the columns of a DataGridView. Every control and column is declared
' WithEvents, so handlers elsewhere in the class can attach to it with Handles clauses. Importing
' System.Math lets its members, such as Round or Abs, be called without the Math prefix.
Imports System.Math
Imports SySObjects

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmMovimientosRemision
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes these members reachable from any code in the same assembly, not only from this
    ''' class.
    ''' </summary>
    Friend WithEvents txtTotalDescuento As SySObjects.SySTextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents txtSubTotal As SySObjects.SySTextBox
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents tsmGuardar As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents lblFechaVence As Label
    Friend WithEvents mskFechaVencimiento As SySObjects.SySMaskedTextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents txtObservacionTiempoEntrega As SySObjects.SySTextBox
    Friend WithEvents stbX As ToolStripStatusLabel
    Friend WithEvents tsmBuscarRemision As ToolStripMenuItem
    Friend WithEvents Label15 As Label
    Friend WithEvents cboTipoRemision As SySObjects.SySComboBox
    Friend WithEvents Label16 As Label
    ''' <summary>
    ''' Grid columns in their declared order: a check box column, a button column and text columns
    ''' for amounts, quantities, tax and discount.
    ''' </summary>
    Friend WithEvents remisionar As DataGridViewCheckBoxColumn
    Friend WithEvents cod_articulo As DataGridViewTextBoxColumn
    Friend WithEvents btnSeleccionarArticulo As DataGridViewButtonColumn
    Friend WithEvents nom_articulo As DataGridViewTextBoxColumn
    Friend WithEvents descripcion As DataGridViewTextBoxColumn
    Friend WithEvents val_articulo As DataGridViewTextBoxColumn
    Friend WithEvents existencias As DataGridViewTextBoxColumn
    Friend WithEvents costo_articulo As DataGridViewTextBoxColumn
    Friend WithEvents val_cotizado As DataGridViewTextBoxColumn
    Friend WithEvents can_articulo As DataGridViewTextBoxColumn
    Friend WithEvents can_atendida As DataGridViewTextBoxColumn
    Friend WithEvents saldo As DataGridViewTextBoxColumn
    Friend WithEvents iva_articulo As DataGridViewTextBoxColumn
    Friend WithEvents iva As DataGridViewTextBoxColumn
    Friend WithEvents por_descuento As DataGridViewTextBoxColumn
    Friend WithEvents descuento As DataGridViewTextBoxColumn
    Friend WithEvents subtotal As DataGridViewTextBoxColumn
    Friend WithEvents subtotaldescuento As DataGridViewTextBoxColumn
    Friend WithEvents subtotaliva As DataGridViewTextBoxColumn

    ''' <summary>
    ''' Fields declared with Dim at class level are Private, so only code in this class can read or
    ''' change them.
    ''' </summary>
    Dim m_intRow As Integer
    Dim m_strCol As String
    Dim m_blnMostrado As Boolean
    Dim WithEvents tsb As ToolStripButton
    Dim tsbSep As ToolStripSeparator
    Dim WithEvents tsbImprimir As ToolStripButton
    ''' <summary>
    ''' Assigning a new editing control to this WithEvents field detaches its handlers from the
    ''' previous control and attaches them to the new one.
    ''' </summary>
    Dim WithEvents cellTextBox As DataGridViewTextBoxEditingControl
    Dim m_blnCargando As Boolean
    Dim m_blnEditando As Boolean
    Dim m_strNumeroMovimiento As String
End Class
