' Shows an about dialog: on load it puts the entity name held in g_strNombreEntidad into
' lblEntidad and makes two labels transparent, and closing the form disposes it.
Imports SySObjects
Public Class frmAcercaDe
    Private Sub frmAcercaDe_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frmAcercaDe_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A failure while loading the button image is ignored so the label setup still runs; error
        ' trapping is switched off again straight after.
        On Error Resume Next
        btnAceptar.Image = My.Resources.Recurso.aceptar16
        On Error GoTo 0
        Me.lblEntidad.Text = g_strNombreEntidad
        Me.Label1.BackColor = Color.Transparent
        Me.Label2.BackColor = Color.Transparent
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
    End Sub
End Class
