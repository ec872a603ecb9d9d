<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmLiquidarNominaRegistro
    Inherits System.Windows.Forms.Form

    'Form invalida a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are disposed only when disposing is True. On the finalizer path the managed
        ' objects they hold may already be finalized.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both paths, so the form's own handle and child controls are
        ' released even when components is Nothing.
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cboPeriodo As SySObjects.SySComboBox
    Friend WithEvents dgvNomina As System.Windows.Forms.DataGridView
    Friend WithEvents btnGenerar As System.Windows.Forms.Button
    Friend WithEvents cboSeccion As SySObjects.SySComboBox
    Friend WithEvents mskFechaNomina As SySObjects.SySMaskedTextBox
    Friend WithEvents txtMes As SySObjects.SySTextBox
    Friend WithEvents txtDia As SySObjects.SySTextBox
    Friend WithEvents txtAño As SySObjects.SySTextBox
    Friend WithEvents btnExportar As System.Windows.Forms.Button
    Friend WithEvents cboMes As SySObjects.SySComboBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_ter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ide_patronal_salud_nomina As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ide_patronal_pension_nomina As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nit_ter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_ter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents val_salario As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dia_trabajados As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' These column fields must stay declared for as long as the designer adds them to a grid, or
    ''' InitializeComponent will not compile.
    ''' </summary>
    Friend WithEvents bas_devengado As System.Windows.Forms.DataGridViewTextBoxColumn

  'Programa :           Nómina - frmLiquidarNomina.frm
  'Descripción :        Define para calcular la nómina por salario básico y las deducciones de ley, o cualquier otro ingreso, 
  '                       deducción  parafiscales.

  Private m_intNomina As Integer                  'Guarda la generciondad de días porsulta el período de nómina seleccionado
  Private m_intDiasPeriodo As Integer              'Guarda el número de días del período a liquidar
  Private m_strNumeroDisponibilidad As String         'Guarda el número de la disponibilidas 
  Private m_strNumeroRegistro As String          'Guarda el número del registro presupuestal
  Private m_strNumeroCausacion As String           'Guarda el número de causacion
  ''' <summary>
  ''' A Byte holds 0 to 255, which covers month numbers 1 to 12. Assigning a value outside that
  ''' range raises OverflowException.
  ''' </summary>
  Private m_bytMesFinalPeriodo As Byte             'Guarda el mes final del periodo
  Private m_dblTotalAuxilio As Double             'Totaliza el auxilio de transporte ganado
  Private m_dblTotalBonificacion As Double
  Private m_strColumna As String   'Guarda el nombre de la columna del datagrid que se esta calculando
  'FrmSelPersonal
  Private m_strFirmaAprueba As String
  ''' <summary>
  ''' Each signature name is paired with a position: approves, reviews and prepares. Update both
  ''' fields of a pair together so a name never appears with another person's position.
  ''' </summary>
  Private m_strCargoAprueba As String
  Private m_strFirmaRevisa As String
  Private m_strCargoRevisa As String
  Private m_strFirmaElabora As String
  Private m_strCargoElabora As String

  ' Variables usadas para editar datos en el DataGridView
  Private WithEvents cellTextBox As DataGridViewTextBoxEditingControl

End Class
