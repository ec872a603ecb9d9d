' Filters keystrokes typed into cells of the higher-education and work-experience grids, fills the
' time-worked box from the entry and retirement dates, and converts the passbook class radio
' buttons to and from one-letter codes. The two KeyPress handlers rely on shared form state: the
' editing-control fields must point at a grid's editing control, and m_strColNombre must hold the
' name of the column being edited.
Imports System.Data.SqlClient
Imports SySObjects.Controles
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports SySObjects

Imports System.Data.DataTable
Imports FirebirdSql.Data.FirebirdClient

Partial Public Class frmPersonalRegistro
    Inherits System.Windows.Forms.Form

    Public WithEvents txtNombreEspecialidad As SySObjects.SySTextBox
    Public WithEvents Label66 As Label
    Public WithEvents lblProfesionAsignadas As Label
    Public WithEvents lblEspecialidadAsignadas As Label
    Public WithEvents lblIdiomaAsignadas As Label
    Public WithEvents lblEducacionAsignadas As Label
    Public WithEvents lblConocimientoAsignadas As Label
    Public WithEvents lblExperienciaAsignadas As Label
    Public WithEvents lblReferenciaAsignadas As Label

    ''' <summary>
    ''' The handlers below fire only while these fields reference an editing control; while they are
    ''' Nothing, no keystrokes are filtered.
    ''' </summary>
    Private WithEvents cellTextBoxEducacionSuperior As DataGridViewTextBoxEditingControl
    Private WithEvents cellTextBoxExperienciaLaboral As DataGridViewTextBoxEditingControl

    Private Sub cellTextBoxEducacionSuperior_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cellTextBoxEducacionSuperior.KeyPress
        With dgvEducacionSuperior
            ' Names are compared in lower case. Because Or evaluates every operand, all three
            ' columns must exist in the grid for each keystroke.
            If m_strColNombre.ToLower = .Columns("semestre_aprobo").Name.ToLower Or
               m_strColNombre.ToLower = .Columns("anno_termina").Name.ToLower Or
               m_strColNombre.ToLower = .Columns("intensidad_horas").Name.ToLower Then

                ' Ningun valor decimal
                e.KeyChar = pg.Entero(e.KeyChar, "")
            ElseIf m_strColNombre.ToLower = .Columns("tarjeta_profesional").Name.ToLower Then
                ' The key is uppercased first, so a typed lowercase letter is checked against the
                ' uppercase letters in the list passed next.
                e.KeyChar = UCase(e.KeyChar)
                e.KeyChar = pg.Entero(e.KeyChar, "ABCDEFGHIJKLMNÑOPQRSTUVWXYZ-")
            End If
        End With
    End Sub
    Private Sub cellTextBoxExperienciaLaboral_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cellTextBoxExperienciaLaboral.KeyPress
        With dgvExperienciaLaboral
            ' Both the "meses" and "años" columns are looked up on every keystroke.
            If m_strColNombre.ToLower = .Columns("meses").Name.ToLower Or m_strColNombre.ToLower = .Columns("años").Name.ToLower Then
                ' Ningun valor decimal
                e.KeyChar = pg.Entero(e.KeyChar, "")
            End If
        End With
    End Sub
    Private Sub TiempoLaborando()
        ' Both masked boxes are read as dd/MM/yyyy, and the result overwrites the text box.
        txtTiempoLaborando.Text = Procedimientos_Rey.f_dtmDiferenciaFechas(mskFechaIngresoEntidad.Text, mskFechaRetiroEntidad.Text, Procedimientos_Rey.ResultadoDiferenciaFecha.Todo, False, "dd/MM/yyyy", True)
    End Sub
    ''' <summary>
    ''' Primera gives "P" and Segunda gives "S"; any other state, including Ninguna, gives "".
    ''' </summary>
    Private Function ClasificarClaseLibreta() As String
        Dim strRet As String = ""
        If rbtClasePrimera.Checked Then
            strRet = "P"
        ElseIf rbtClaseSegunda.Checked Then
            strRet = "S"
        Else
            strRet = ""
        End If

        Return strRet
    End Function
    ''' <summary>
    ''' Sets the radio buttons from a stored code, ignoring case. For example, "p" checks Primera,
    ''' while null, empty or unknown codes check Ninguna. The return value is always "".
    ''' </summary>
    Private Function ClasificarClaseLibreta(Valor As String) As String
        Dim strRet As String = ""
        If String.IsNullOrEmpty(Valor) Then
            rbtClaseNinguna.Checked = True
            Return strRet
        End If
        Select Case Valor.ToUpper
            Case "P"
                rbtClasePrimera.Checked = True
            Case "S"
                rbtClaseSegunda.Checked = True
            Case Else
                rbtClaseNinguna.Checked = True
        End Select


        Return strRet
    End Function


End Class
