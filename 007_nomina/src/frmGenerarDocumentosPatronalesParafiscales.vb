' Declares one part of a Windows Forms form class, holding grid column fields for two matching
' sets of rows (suffixes riesgos and parafiscal) and the private string, byte and date fields that
' the other parts of the partial class can share.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmGenerarDocumentosPatronalesParafiscales
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Riesgos columns: each is declared WithEvents, so any part of the partial class can handle
    ''' its events through Handles clauses, and Friend lets other code in the same assembly reach
    ''' it.
    ''' </summary>
    Friend WithEvents cod_presupuesto_riesgos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_equivalente_riesgos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_presupuesto_riesgos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_debito_riesgos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_debito_riesgos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_debito_riesgos_niif As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_debito_riesgos_niif As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_credito_riesgos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_credito_riesgos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_credito_riesgos_niif As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_credito_riesgos_niif As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ide_seccion_riesgos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_seccion_riesgos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ide_entidad_riesgos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_entidad_riesgos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents val_empleador_riesgos As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' The parafiscal columns repeat the riesgos pattern name for name through nom_entidad; the
    ''' riesgos set ends in a single val_empleador column, while this set ends in two columns of its
    ''' own.
    ''' </summary>
    Friend WithEvents cod_presupuesto_parafiscal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_equivalente_parafiscal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_presupuesto_parafiscal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_debito_parafiscal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_debito_parafiscal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_debito_parafiscal_niif As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_debito_parafiscal_niif As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_credito_parafiscal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_credito_parafiscal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_credito_parafiscal_niif As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_credito_parafiscal_niif As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ide_seccion_parafiscal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_seccion_parafiscal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ide_entidad_parafiscal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_entidad_parafiscal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents por_aporte_parafiscal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents val_aporte_parafiscal As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Three name and cargo pairs (Aprueba, Revisa, Elabora); as String fields they stay Nothing
    ''' until assigned.
    ''' </summary>
    Private m_strFirmaAprueba As String
    Private m_strCargoAprueba As String
    Private m_strFirmaRevisa As String
    Private m_strCargoRevisa As String
    Private m_strFirmaElabora As String
    Private m_strCargoElabora As String
    ''' <summary>
    ''' Three separate Numero strings, each initially Nothing.
    ''' </summary>
    Private m_strNumeroDisponibilidad As String
    Private m_strNumeroRegistro As String
    Private m_strNumeroCausacion As String
    ''' <summary>
    ''' As a Byte, this field holds only whole values from 0 to 255; a checked conversion of
    ''' anything outside that range, such as 256 or -1, throws an OverflowException.
    ''' </summary>
    Private m_bytMesFinalPeriodo As Byte
    Private m_strColumna As String
    Private m_strNombreMes As String
    ''' <summary>
    ''' These Date fields hold the default Date value until code in the class assigns them.
    ''' </summary>
    Private m_dtmFechaInicio As Date
    Private m_dtmFechaFin As Date

End Class
