' Part of a designer-generated partial form class: it disposes the form's component container and
' declares grid columns, an export button and private fields for signer names and positions,
' document numbers, a final period month, a column and month name, and a date range.
Imports CrystalDecisions.CrystalReports.Engine
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmGenerarDocumentosPatronalesParafiscales
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit dispose (disposing True) and only when it
        ' was created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Base disposal runs in every case, after the container, so the form's own resources are
        ' released even with no container.
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers declared with Handles attach to these columns and to the button.
    ''' </summary>
    Friend WithEvents val_empleado_pension As DataGridViewTextBoxColumn
    Friend WithEvents val_empleador_pension As DataGridViewTextBoxColumn
    Friend WithEvents cod_presupuesto_salud As DataGridViewTextBoxColumn
    Friend WithEvents cod_equivalente_salud As DataGridViewTextBoxColumn
    Friend WithEvents nom_presupuesto_salud As DataGridViewTextBoxColumn
    Friend WithEvents cod_debito_salud As DataGridViewTextBoxColumn
    Friend WithEvents nom_debito_salud As DataGridViewTextBoxColumn
    Friend WithEvents cod_credito_salud As DataGridViewTextBoxColumn
    Friend WithEvents nom_credito_salud As DataGridViewTextBoxColumn
    Friend WithEvents ide_seccion_salud As DataGridViewTextBoxColumn
    Friend WithEvents nom_seccion_salud As DataGridViewTextBoxColumn
    Friend WithEvents ide_entidad_salud As DataGridViewTextBoxColumn
    Friend WithEvents nom_entidad_salud As DataGridViewTextBoxColumn
    Friend WithEvents val_empleado_salud As DataGridViewTextBoxColumn
    Friend WithEvents val_empleador_salud As DataGridViewTextBoxColumn
    Friend WithEvents btnExportar As Button

    ''' <summary>
    ''' Name and position fields come in pairs, one pair each for Aprueba, Revisa and Elabora.
    ''' </summary>
    Private m_strFirmaAprueba As String
    Private m_strCargoAprueba As String
    Private m_strFirmaRevisa As String
    Private m_strCargoRevisa As String
    Private m_strFirmaElabora As String
    Private m_strCargoElabora As String
    Private m_strNumeroDisponibilidad As String
    Private m_strNumeroRegistro As String
    Private m_strNumeroCausacion As String
    ''' <summary>
    ''' Byte limits this month value to 0 through 255, so it can never be negative.
    ''' </summary>
    Private m_bytMesFinalPeriodo As Byte
    Private m_strColumna As String
    Private m_strNombreMes As String
    ''' <summary>
    ''' Both dates hold Date's minimum value until assigned.
    ''' </summary>
    Private m_dtmFechaInicio As Date
    Private m_dtmFechaFin As Date

End Class
