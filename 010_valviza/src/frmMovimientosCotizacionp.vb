' Holds state for a Windows Forms form: grid text columns, a combo box and a label declared
' WithEvents, plus private fields tracking row, column, editing and numbering values.
Option Strict Off
Option Explicit On
Imports System.Windows.Forms.Cursors
Imports System.Data.SqlClient
Imports System.Drawing
Imports System.IO.StringReader
Imports System.Net.Mime.MediaTypeNames

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmMovimientosCotizacionp
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods bind to these controls' events through Handles clauses, and
    ''' assigning a new object to the field moves those bindings to it.
    ''' </summary>
    Friend WithEvents ingreso_cuenta_niif As DataGridViewTextBoxColumn
    Friend WithEvents con_devolutivo As DataGridViewTextBoxColumn
    Friend WithEvents cboTipoEgreso As SySObjects.SySComboBox
    Friend WithEvents Label15 As Label

#Region "Declaraciones"
    Private m_strTipoEgresoAfectaContabilidad As String
    Private m_intRow As Integer
    Private m_strCol As String
    Private m_blnMostrado As Boolean
    Private lngRow As Long
    Private ejecuta As String
    Private ejecuta1 As String
    Private tsbSep As ToolStripSeparator
    Private m_blnEditando As Boolean
    Private m_strNumeroMovimiento As String
    ''' <summary>
    ''' Public, so any code holding a reference to the form can read or set these names directly.
    ''' </summary>
    Public g_strNombreCuenta As String
    Public g_strNombreTercero As String
    Private blnCxC As Boolean
    Private strmanejaserie As String
    Private lngNumeroComprobanteContabilidad As Long
    Private lngIdeEncabezadoContabilidad As Long
    Private blnEncontradoTercero As Boolean
    Private g_blnGuardarEncabezado As Boolean
    Private lngLargoCodigo As Long
    Private strCodigoDepende As String
    Private strCodigo As String
    Private lngNivel As Long
    ''' <summary>
    ''' With no As clause and Option Strict Off, this field is typed Object.
    ''' </summary>
    Private m_strCodTerceroClienteVendedor
#End Region

End Class
