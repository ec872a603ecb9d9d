' Part of a Windows Forms window declared as a partial class: it releases the designer's component
' container when the form is disposed, and it declares the form's labels, SySTextBox total fields,
' tooltip, menu items and grid columns, plus private fields for the grid cursor position and
' several Boolean flags.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMovimientosCotizacion
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even when disposing the components container
        ' throws, so the base form still releases its own resources.
        Try
            ' The container is disposed only on an explicit Dispose call (disposing True) and only
            ' if it exists; during finalization, managed objects are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers for these controls be bound with Handles clauses elsewhere in the
    ''' class.
    ''' </summary>
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtTotalIVA As SySObjects.SySTextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtTotalDescuento As SySObjects.SySTextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtSubTotal As SySObjects.SySTextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents tsmGuardar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmBuscarCotizacion As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The grid columns are also declared WithEvents, so their events can be handled by name.
    ''' </summary>
    Friend WithEvents cod_articulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnSeleccionarArticulo As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents nom_articulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents descripcion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents val_articulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents val_cotizado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents can_articulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents iva_articulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents iva As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents por_descuento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents descuento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents subtotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents subtotaldescuento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents subtotaliva As System.Windows.Forms.DataGridViewTextBoxColumn

    Private m_intRow As Int32 'Fila donde esta ubucado el apuntador del grid
    Private m_strCol As String 'Columna donde esta ubucado el apuntador del grid
    Private m_blnMostrado As Boolean

    ''' <summary>
    ''' It is declared without WithEvents, so no Handles clause can attach to this separator.
    ''' </summary>
    Private tsbSep As ToolStripSeparator
    Private m_blnCargando, m_blnEditando As Boolean

End Class
