Imports SySObjects

Partial Class frmPersonalRegistro
    Inherits System.Windows.Forms.Form

    Friend WithEvents cboDepartamentoReferencia As SySObjects.SySComboBox
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Public WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents txtNombresApellidosReferencia As SySObjects.SySTextBox
    Friend WithEvents cboPaisReferencia As SySObjects.SySComboBox
    Public WithEvents Label83 As System.Windows.Forms.Label
    Public WithEvents Label85 As System.Windows.Forms.Label
    Public WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents txtCargoReferencia As SySObjects.SySTextBox
    Friend WithEvents nombre_referencia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tipo_referencia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ide_pais_referencia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_pais_referencia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_dep_referencia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_dep_referencia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ide_mun_referencia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_mun_referencia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents email_referencia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tel_referencia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents car_referencia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnInsertaHttp As System.Windows.Forms.Button
    Friend WithEvents tbpConocimientosAdicionales As System.Windows.Forms.TabPage
    Public WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents dgvConocimientosAdicionales As System.Windows.Forms.DataGridView
    Friend WithEvents cboTipoContrato As SySObjects.SySComboBox
    Public WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents cboModalidadContrato As SySObjects.SySComboBox
    Public WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents tbpProfesionEspecializada As System.Windows.Forms.TabPage
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents chkTipoLaborDesempeñarAdministrativo As SySObjects.SySCheckBox
    Friend WithEvents chkTipoLaborDesempeñarAsistencial As SySObjects.SySCheckBox
    Friend WithEvents txtRutaImagen As SySObjects.SySTextBox
    Friend WithEvents dgvProfesion As System.Windows.Forms.DataGridView
    Friend WithEvents txtCodigoProfesion As SySObjects.SySTextBoxButton
    Public WithEvents txtNombreProfesion As SySObjects.SySTextBox
    Public WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents nom_empresa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tipo_empresa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents horario As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents causa_retiro As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fec_ingreso As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fec_retiro As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents esactual As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents años As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents meses As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ide_pais As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_pais As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_dep As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_dep As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ide_mun As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_mun As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents email_empresa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pag_web As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tel_empresa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dir_empresa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_cargo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_cargo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tipo_contrato As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents modalidad_contrato As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
