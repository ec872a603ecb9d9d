Imports SySObjects

Partial Class frmGenerarDocumentosPatronalesParafiscales
    Inherits System.Windows.Forms.Form

    Private WithEvents btnCancelar As System.Windows.Forms.Button
    Private WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents cboPeriodo As SySComboBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnGenerar As System.Windows.Forms.Button
    Public WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboMesDisponibilidad As SySComboBox
    Friend WithEvents txtAñoDisponibilidad As SySTextBox
    Friend WithEvents txtDiaDisponibilidad As SySTextBox
    Friend WithEvents txtFechaDisponibilidad As SySTextBox
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvLiquidarAportes As System.Windows.Forms.DataGridView
    Friend WithEvents ide_tercero_cargo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cod_ter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nit_ter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nom_ter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents sal_basico As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dia_trabajados As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ing_base_cotizacion As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents por_pension As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents val_pension As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fon_solidaridad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fon_subsistencia As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tot_pension As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents por_salud As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents val_salud As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents por_ccf As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents val_ccf As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents por_riesgos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents val_riesgos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents val_parafiscal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tbc As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents dgvAporteSalud As System.Windows.Forms.DataGridView
    Friend WithEvents dgvAportePension As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
