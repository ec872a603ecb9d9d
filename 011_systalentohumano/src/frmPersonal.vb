' Declares the fields of a Windows Forms form's partial class: thirty-two DataGridView text
' columns, a designer component container, two string fields, a toolbar separator and a Short
' constant. The DesignerGenerated attribute marks the class for the Windows Forms designer. No
' methods are defined here, so the fields are given values and used only in code outside these
' lines.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPersonal
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes each column reachable from the whole assembly, and WithEvents lets Handles
    ''' clauses in this class bind to the column's events; assigning a different column object to
    ''' the field moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents nom_tipo_identificacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nit_ter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents num_identificacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dig_verificacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pri_apellido As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents seg_apellido As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pri_nombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents otr_nombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_pais_nacionalidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dir_ter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tel_ter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents email As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fec_nacimiento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents edad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_pais_nacimiento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_mun_nacimiento As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents sex_tercero As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents num_libreta_militar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clase_libreta_militar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents educacion_basica As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents titulo_educacion_basica As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents grupo_sanguineo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents num_rut As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents num_licencia_conduccion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents categoria As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fec_registro_hv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tiempohv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_centro_costo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_cargo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents administrativo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents asistencial As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents estado_tercero As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Like m_strReporte below, this starts as Nothing and is assigned nowhere in these lines, so
    ''' any reader must not assume it holds text.
    ''' </summary>
    Private m_strSQL As String
    Private m_strReporte As String

    ''' <summary>
    ''' Private and without WithEvents, so no Handles clause can bind to this separator and only
    ''' code inside the class can reach it; it is Nothing until assigned.
    ''' </summary>
    Private tsbSep As System.Windows.Forms.ToolStripSeparator

    ''' <summary>
    ''' As a Const, the value is fixed at compile time and copied into every expression that uses
    ''' it.
    ''' </summary>
    Private Const PERMISOS As Short = 2202

End Class
