' Declares the designer-generated part of a Windows Forms window, holding its component container
' plus fields that the class's other partial parts share.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmArticuloRegistro
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend fields can be read and set from other code in the same assembly, while the Private
    ''' ones below stay inside this class.
    ''' </summary>
    Friend m_lngIdeClausula As Long
    Friend g_intRow As Integer

    Friend g_lngIdeCubs As Long
    Private m_strCol As String
    Private m_intRow As Integer

End Class
