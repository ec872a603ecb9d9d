' Declares part of a Windows Forms form: two masked text boxes, two group boxes, four radio
' buttons and one private string field.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDatosGenerales
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods of this class handle these controls' events through Handles clauses.
    ''' </summary>
    Friend WithEvents mskfechapos As SySObjects.SySMaskedTextBox
    Friend WithEvents mskfechadocs As SySObjects.SySMaskedTextBox
    Friend WithEvents grpTipoArticuloServicio As System.Windows.Forms.GroupBox
    Friend WithEvents Rbtno As SySObjects.SySRadioButton
    Friend WithEvents rbtsi As SySObjects.SySRadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents SySRadioButton1 As SySObjects.SySRadioButton
    Friend WithEvents SySRadioButton2 As SySObjects.SySRadioButton

    Private m_strDepartamento As String

End Class
