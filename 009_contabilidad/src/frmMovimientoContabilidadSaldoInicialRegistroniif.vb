' Holds the form's designer-managed controls and the working state that its other partial parts
' share. The controls are a Crystal Reports viewer, two sets of seven grid text columns whose
' names repeat with a 1 suffix, ten more grid columns, and custom month, date, year and day
' inputs. Fields declared with Dim are private to the class but visible across all its partial
' parts, so any code reading them depends on what the other parts assigned earlier.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMovimientoContabilidadSaldoInicialRegistroniif
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers in this class bind to these controls with Handles clauses, and
    ''' Friend exposes the controls to other code in the same assembly.
    ''' </summary>
    Friend WithEvents CrystalReportViewer1 As CrystalDecisions.Windows.Forms.CrystalReportViewer
    Friend WithEvents cuota As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents plazo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents vence As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents valor_cuota As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tercero_cuotas As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codigo_cuotas As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cuenta_cuotas As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents couta1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents plazo1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents vence1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents valor_cuota1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tercero1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codigo1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cuenta1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents descuento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents numero As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cuota_pago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents valor_actual As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents abono_pago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nuevo_saldo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ide_cxc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codigo_tercero_pago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cuenta_pago As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nombre_cuenta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cboMes As SySObjects.SySComboBox
    Friend WithEvents txtFecha As SySObjects.SySTextBox
    Friend WithEvents txtAño As SySObjects.SySTextBox
    Friend WithEvents txtDia As SySObjects.SySTextBox

    ''' <summary>
    ''' Unlike the Dim fields below, which are Private at class level, this Friend field can be read
    ''' and written from anywhere in the assembly.
    ''' </summary>
    Friend g_strText As String
    Dim sAuxCod As String, sCampo As String, sCampo1 As String
    ''' <summary>
    ''' In VB.NET an As clause applies to every preceding name in the list, so dDeb1 through dDeb12
    ''' are all Object and start as Nothing, while only dDeb13 is Double and starts at 0; arithmetic
    ''' on the Object fields is late-bound.
    ''' </summary>
    Dim dDeb11, dDeb9, dDeb7, dDeb5, dDeb3, dDeb1, dDeb2, dDeb4, dDeb6, dDeb8, dDeb10, dDeb12 As Object, dDeb13 As Double
    ''' <summary>
    ''' The credit fields split the same way: twelve Object fields and a Double thirteenth.
    ''' </summary>
    Dim dCre11, dCre9, dCre7, dCre5, dCre3, dCre1, dCre2, dCre4, dCre6, dCre8, dCre10, dCre12 As Object, dCre13 As Double
    ''' <summary>
    ''' The balance fields also split into twelve Object fields and a Double thirteenth.
    ''' </summary>
    Dim dSal11, dSal9, dSal7, dSal5, dSal3, dSal1, dSal2, dSal4, dSal6, dSal8, dSal10, dSal12 As Object, dSal13 As Double
    Dim strRevisarCuenta_x_Pagar As String
    Dim strRevisarRegistroPresupuestal As String
    Dim sTMCAfe As String
    ''' <summary>
    ''' All three are Double because the single As clause covers every name before it, and each
    ''' starts at 0.
    ''' </summary>
    Dim dCantSub, dCantMad, dSaldo As Double
    Dim sNatCuenta As String
    Dim dblValorCheque As Double
    Dim dblOtrosDescuentos As Double
    Dim sNaturaleza As String
    Dim dSaldoCuenta As Double
    ''' <summary>
    ''' This flag and the Boolean fields below default to False until assigned.
    ''' </summary>
    Dim bEncontradoTercero As Boolean
    ''' <summary>
    ''' Int16 holds at most 32767, and with VB's default integer overflow checking, counting past
    ''' that throws an OverflowException.
    ''' </summary>
    Dim lngItem As Int16
    Dim blnCxC As Boolean
    Dim blnCxP As Boolean
    Dim lngLargoCodigo As Integer
    Dim lngNivel As Integer
    Dim strCodigo As String
    Dim strCodigoDepende As String
    Dim m_strCol As String
    Dim m_strColPago As String
End Class
