' Declares the designer half of a Windows Forms form: its grids, buttons, combo boxes, masked and
' text inputs and the grid's columns, plus private fields that the form's other code reads and
' writes. The only logic is the Dispose override, which releases the designer's component
' container before the base form is disposed. Every field is private or Friend to this class, so
' the partial parts of the class share them as one state.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports FirebirdSql.Data.FirebirdClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmLiquidarNominaRegistro
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The check on disposing keeps managed objects untouched when Dispose runs from a
        ' finalizer, and components stays Nothing unless the designer created a container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs outside the If, so the form's own resources are released even when
        ' components is Nothing or disposing is False.
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind event handlers to these controls, and Friend exposes
    ''' them to the rest of the assembly.
    ''' </summary>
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
    Friend WithEvents bas_devengado As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' These fields have no initializers, so numeric ones start at zero and strings start as
    ''' Nothing until some method assigns them.
    ''' </summary>
    Private m_intNomina As Integer
    Private m_intDiasPeriodo As Integer
    Private m_strNumeroDisponibilidad As String
    Private m_strNumeroRegistro As String
    Private m_strNumeroCausacion As String
    ''' <summary>
    ''' As a Byte this field only accepts 0 to 255, and assigning a larger value raises an
    ''' OverflowException.
    ''' </summary>
    Private m_bytMesFinalPeriodo As Byte
    Private m_dblTotalAuxilio As Double
    Private m_dblTotalBonificacion As Double

    Private m_strColumna As String
    Private centrocosto As String

    ''' <summary>
    ''' These six strings also start as Nothing, so code reading them before assignment must allow
    ''' for that.
    ''' </summary>
    Private m_strFirmaAprueba As String
    Private m_strCargoAprueba As String
    Private m_strFirmaRevisa As String
    Private m_strCargoRevisa As String
    Private m_strFirmaElabora As String
    Private m_strCargoElabora As String

End Class
