' Declares one part of a partial Windows Forms class: the form's controls, grid columns and
' buttons, plus three private string fields, with no methods in this part. Every control field is
' declared WithEvents, so any handler that uses Handles on one of them stays attached when the
' field is assigned a new instance.
Partial Public Class frmPersonalRegistro
    Inherits Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cod_centro_costo As DataGridViewTextBoxColumn
    Friend WithEvents nom_centro_costo As DataGridViewTextBoxColumn
    Friend WithEvents descripcion_labor As DataGridViewTextBoxColumn
    Friend WithEvents btnAsignarProfesion As Button
    Friend WithEvents btnAsignarEspecialidad As Button
    Friend WithEvents txtCodigoEspecialidad As SySObjects.SySTextBoxButton
    Friend WithEvents dgvEspecialidad As DataGridView
    Friend WithEvents ide_especialidad As DataGridViewTextBoxColumn
    Friend WithEvents cod_especialidad As DataGridViewTextBoxColumn
    Friend WithEvents nom_especialidad As DataGridViewTextBoxColumn
    Friend WithEvents ide_profesion As DataGridViewTextBoxColumn
    Friend WithEvents cod_profesion As DataGridViewTextBoxColumn
    Friend WithEvents nom_profesion As DataGridViewTextBoxColumn
    ''' <summary>
    ''' Each cell value in a DataGridViewComboBoxColumn must match an entry in that column's items
    ''' or data source, or the grid raises DataError.
    ''' </summary>
    Friend WithEvents nom_idioma As DataGridViewComboBoxColumn
    Friend WithEvents intensidad_horas_idioma As DataGridViewTextBoxColumn
    ''' <summary>
    ''' DataGridViewCheckBoxColumn cells hold Boolean values unless the column is set to ThreeState.
    ''' </summary>
    Friend WithEvents graduado_idioma As DataGridViewCheckBoxColumn
    Friend WithEvents habla As DataGridViewComboBoxColumn
    Friend WithEvents lee As DataGridViewComboBoxColumn
    Friend WithEvents escribe As DataGridViewComboBoxColumn
    Friend WithEvents instituto_idioma As DataGridViewTextBoxColumn
    Friend WithEvents conocimiento_adicional As DataGridViewTextBoxColumn
    Friend WithEvents habilidad As DataGridViewComboBoxColumn
    Friend WithEvents modalidad_academica As DataGridViewComboBoxColumn
    Friend WithEvents semestre_aprobo As DataGridViewTextBoxColumn
    Friend WithEvents intensidad_horas As DataGridViewTextBoxColumn
    Friend WithEvents graduado As DataGridViewCheckBoxColumn
    Friend WithEvents titulo_obtenido As DataGridViewTextBoxColumn
    Friend WithEvents mes_termina As DataGridViewComboBoxColumn
    Friend WithEvents anno_termina As DataGridViewTextBoxColumn
    Friend WithEvents tarjeta_profesional As DataGridViewTextBoxColumn
    Friend WithEvents instituto As DataGridViewTextBoxColumn
    Friend WithEvents rbtClaseNinguna As SySObjects.SySRadioButton
    Friend WithEvents btnCrearCargos As Button

    ''' <summary>
    ''' These strings start as Nothing, not empty, until something assigns them.
    ''' </summary>
    Private m_strCodigoTercero As String
    Private m_strIdeHojaVidaTercero As String
    Private m_strColNombre As String
End Class
