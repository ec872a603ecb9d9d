' A Windows Forms form whose partial class declares the text columns of a data grid that pairs
' articles with debit, credit, NIIF, IVA and ICA account columns, plus a tooltip and private
' fields m_strSQL, m_intRow and m_blnMostrado. Its Dispose override releases the component
' container, then passes disposal to the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmArticuloTipoIngresoContabilidad
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cod_articulo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_articulo As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' The debit and credit sides each take four columns: a code and account pair, then the same
    ''' pair with the _niif suffix.
    ''' </summary>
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
    Friend WithEvents codigo_iva_niif As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cuenta_iva_niif As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    Private m_strSQL As String
    Private m_intRow As Integer
    Private m_blnMostrado As Boolean

    Private tsbSep As System.Windows.Forms.ToolStripSeparator

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' AndAlso skips the container during finalization (disposing False) or when none exists,
        ' so Nothing is never dereferenced.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form always runs its own cleanup, whichever branch ran.
        MyBase.Dispose(disposing)
    End Sub

End Class
