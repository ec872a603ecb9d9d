' Fills the traditional debit and credit account codes from the chosen subgroup, and handles the
' IFRS debit, credit and VAT code boxes and the account picker buttons. Changing a code clears the
' account name next to it and, when the code is not empty, calls the matching Buscar method to
' fill the name again. Enter then sends focus to the picker button when no name is shown, or on to
' the next field, in the order debit, credit, VAT, btnAsignar. Each picker button sets fields on
' the shared frmPlanContableSeleccionar instance before ShowDialog, and the IFRS pickers also
' check rbtsi and disable rbtno.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports SySObjects

Partial Public Class frmArticuloTipoIngresoContabilidad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Maps the subgroup's item data to a fixed debit account; every branch writes the same credit
    ''' code 220598. For example, item data "1502" gives debit 145525 and credit 220598, and "303"
    ''' gives debit 152405. Item data that matches no branch leaves both boxes unchanged.
    ''' </summary>
    Private Sub llenarcodigoscontables()
        ' The accounts follow the subgroup chosen; with none chosen the codes are left as typed.
        If cboSubgrupo.SelectedIndex = -1 Then Exit Sub
        ' The item data is compared as text after CStr, so "301" matches but "0301" would not. The
        ' first branch that matches wins.
        If CStr(pg.ItemData(cboSubgrupo)) = "1504" Or CStr(pg.ItemData(cboSubgrupo)) = "1503" Or CStr(pg.ItemData(cboSubgrupo)) = "1502" Or CStr(pg.ItemData(cboSubgrupo)) = "1501" Then
            txtCodigoDebito.Text = "145525"
            txtCodigoCredito.Text = "220598"

        ElseIf CStr(pg.ItemData(cboSubgrupo)) = "1904" Or CStr(pg.ItemData(cboSubgrupo)) = "1903" Or CStr(pg.ItemData(cboSubgrupo)) = "1902" Or CStr(pg.ItemData(cboSubgrupo)) = "1901" Or CStr(pg.ItemData(cboSubgrupo)) = "1905" Then
            txtCodigoDebito.Text = "171048"
            txtCodigoCredito.Text = "220598"

        ElseIf CStr(pg.ItemData(cboSubgrupo)) = "301" Or CStr(pg.ItemData(cboSubgrupo)) = "302" Or CStr(pg.ItemData(cboSubgrupo)) = "304" Or CStr(pg.ItemData(cboSubgrupo)) = "305" Or CStr(pg.ItemData(cboSubgrupo)) = "306" Or CStr(pg.ItemData(cboSubgrupo)) = "308" Or CStr(pg.ItemData(cboSubgrupo)) = "309" Or CStr(pg.ItemData(cboSubgrupo)) = "310" Then
            txtCodigoDebito.Text = "171020"
            txtCodigoCredito.Text = "220598"

        ElseIf CStr(pg.ItemData(cboSubgrupo)) = "303" Or CStr(pg.ItemData(cboSubgrupo)) = "307" Then
            txtCodigoDebito.Text = "152405"
            txtCodigoCredito.Text = "220598"

        ElseIf CStr(pg.ItemData(cboSubgrupo)) = "1804" Or CStr(pg.ItemData(cboSubgrupo)) = "1803" Or CStr(pg.ItemData(cboSubgrupo)) = "1802" Or CStr(pg.ItemData(cboSubgrupo)) = "1801" Then
            txtCodigoDebito.Text = "152810"
            txtCodigoCredito.Text = "220598"

        ElseIf CStr(pg.ItemData(cboSubgrupo)) = "901" Or CStr(pg.ItemData(cboSubgrupo)) = "902" Or CStr(pg.ItemData(cboSubgrupo)) = "903" Or CStr(pg.ItemData(cboSubgrupo)) = "904" Or CStr(pg.ItemData(cboSubgrupo)) = "905" Or CStr(pg.ItemData(cboSubgrupo)) = "906" Or CStr(pg.ItemData(cboSubgrupo)) = "907" Or CStr(pg.ItemData(cboSubgrupo)) = "908" Then
            txtCodigoDebito.Text = "154005"
            txtCodigoCredito.Text = "220598"

        ElseIf CStr(pg.ItemData(cboSubgrupo)) = "501" Or CStr(pg.ItemData(cboSubgrupo)) = "502" Or CStr(pg.ItemData(cboSubgrupo)) = "503" Or CStr(pg.ItemData(cboSubgrupo)) = "599" Then
            txtCodigoDebito.Text = "153215"
            txtCodigoCredito.Text = "220598"

        ElseIf CStr(pg.ItemData(cboSubgrupo)) = "402" Then
            txtCodigoDebito.Text = "171016"
            txtCodigoCredito.Text = "220598"



        ElseIf CStr(pg.ItemData(cboSubgrupo)) = "401" Or CStr(pg.ItemData(cboSubgrupo)) = "403" Or CStr(pg.ItemData(cboSubgrupo)) = "404" Or CStr(pg.ItemData(cboSubgrupo)) = "405" Or CStr(pg.ItemData(cboSubgrupo)) = "406" Then
            txtCodigoDebito.Text = "1528"
            txtCodigoCredito.Text = "220598"

        ElseIf CStr(pg.ItemData(cboSubgrupo)) = "801" Or CStr(pg.ItemData(cboSubgrupo)) = "802" Or CStr(pg.ItemData(cboSubgrupo)) = "803" Or CStr(pg.ItemData(cboSubgrupo)) = "804" Or CStr(pg.ItemData(cboSubgrupo)) = "805" Then
            txtCodigoDebito.Text = "145535"
            txtCodigoCredito.Text = "220598"

        ElseIf CStr(pg.ItemData(cboSubgrupo)) = "2501" Then
            txtCodigoDebito.Text = "145535"
            txtCodigoCredito.Text = "220598"

        ElseIf CStr(pg.ItemData(cboSubgrupo)) = "2503" Then
            txtCodigoDebito.Text = "145510"
            txtCodigoCredito.Text = "220598"

        ElseIf CStr(pg.ItemData(cboSubgrupo)) = "2502" Then
            txtCodigoDebito.Text = "145515"
            txtCodigoCredito.Text = "220598"

        ElseIf CStr(pg.ItemData(cboSubgrupo)) = "2504" Then
            txtCodigoDebito.Text = "144510"
            txtCodigoCredito.Text = "220598"

        ElseIf CStr(pg.ItemData(cboSubgrupo)) = "2506" Then
            txtCodigoDebito.Text = "143015"
            txtCodigoCredito.Text = "220598"

        ElseIf CStr(pg.ItemData(cboSubgrupo)) = "1201" Or CStr(pg.ItemData(cboSubgrupo)) = "1202" Or CStr(pg.ItemData(cboSubgrupo)) = "1203" Or CStr(pg.ItemData(cboSubgrupo)) = "1204" Or CStr(pg.ItemData(cboSubgrupo)) = "1205" Or CStr(pg.ItemData(cboSubgrupo)) = "1206" Or CStr(pg.ItemData(cboSubgrupo)) = "1207" Then
            txtCodigoDebito.Text = "150805"
            txtCodigoCredito.Text = "220598"

        ElseIf CStr(pg.ItemData(cboSubgrupo)) = "2701" Or CStr(pg.ItemData(cboSubgrupo)) = "2702" Or CStr(pg.ItemData(cboSubgrupo)) = "2703" Or CStr(pg.ItemData(cboSubgrupo)) = "2704" Or CStr(pg.ItemData(cboSubgrupo)) = "2705" Or CStr(pg.ItemData(cboSubgrupo)) = "2706" Or CStr(pg.ItemData(cboSubgrupo)) = "2707" Then
            txtCodigoDebito.Text = "145525"
            txtCodigoCredito.Text = "220598"

        ElseIf CStr(pg.ItemData(cboSubgrupo)) = "2601" Or CStr(pg.ItemData(cboSubgrupo)) = "2602" Or CStr(pg.ItemData(cboSubgrupo)) = "2603" Or CStr(pg.ItemData(cboSubgrupo)) = "2604" Or CStr(pg.ItemData(cboSubgrupo)) = "2605" Or CStr(pg.ItemData(cboSubgrupo)) = "2606" Or CStr(pg.ItemData(cboSubgrupo)) = "2607" Or CStr(pg.ItemData(cboSubgrupo)) = "2608" Or CStr(pg.ItemData(cboSubgrupo)) = "2609" Or CStr(pg.ItemData(cboSubgrupo)) = "2610" Or CStr(pg.ItemData(cboSubgrupo)) = "2611" Or CStr(pg.ItemData(cboSubgrupo)) = "2612" Then
            txtCodigoDebito.Text = "145540"
            txtCodigoCredito.Text = "220598"


        ElseIf CStr(pg.ItemData(cboSubgrupo)) = "101" Or CStr(pg.ItemData(cboSubgrupo)) = "102" Or CStr(pg.ItemData(cboSubgrupo)) = "103" Or CStr(pg.ItemData(cboSubgrupo)) = "104" Or CStr(pg.ItemData(cboSubgrupo)) = "105" Or CStr(pg.ItemData(cboSubgrupo)) = "106" Or CStr(pg.ItemData(cboSubgrupo)) = "107" Or CStr(pg.ItemData(cboSubgrupo)) = "108" Then
            txtCodigoDebito.Text = "150805"
            txtCodigoCredito.Text = "220598"

        End If

    End Sub


    ''' <summary>
    ''' Chr(13) is Enter. An empty name after typing means the lookup found no usable account, so
    ''' focus goes to the picker button instead of moving on.
    ''' </summary>
    Private Sub txtCodigoDebitoniif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigoDebitoniif.KeyPress

        If e.KeyChar = Chr(13) Then
            If txtCuentaDebitoniif.Text = "" Then
                btnSeleccionarCodigoDebitoniif.Focus()
            Else
                txtCodigoCreditoniif.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The name is cleared before the lookup so that a name from an earlier code never stays after
    ''' a failed lookup or an emptied box. An empty code skips the query entirely.
    ''' </summary>
    Private Sub txtCodigoDebitoniif_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoDebitoniif.TextChanged
        txtCuentaDebitoniif.Text = ""


        If txtCodigoDebitoniif.Text <> "" Then
            Call BuscarCodigoDebitoniif()
        End If
    End Sub

    ''' <summary>
    ''' Enter on the credit code moves to the IFRS VAT code, the next step in the chain.
    ''' </summary>
    Private Sub txtCodigoCreditoniif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigoCreditoniif.KeyPress
        If e.KeyChar = Chr(13) Then
            If Me.txtCuentaCreditoniif.Text = "" Then
                btnSeleccionarCodigoCreditoniif.Focus()
            Else
                Me.txtCodigoIVAniif.Focus()
            End If
        End If
    End Sub

    Private Sub txtCodigoCreditoniif_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoCreditoniif.TextChanged
        txtCuentaCreditoniif.Text = ""
        If txtCodigoCreditoniif.Text <> "" Then
            Call BuscarCodigoCreditoniif()
        End If
    End Sub

    ''' <summary>
    ''' The IFRS VAT code is the last field in the Enter chain, so a found name sends focus to
    ''' btnAsignar.
    ''' </summary>
    Private Sub txtCodigoIVAniif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigoIVAniif.KeyPress
        If e.KeyChar = Chr(13) Then
            If Me.txtCuentaIVAniif.Text = "" Then
                btnSeleccionarCodigoIVAniif.Focus()
            Else
                Me.btnAsignar.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' BuscarCodigoIVA writes txtCodigoIVAniif when g_strNormaniif is "S", which also fires this
    ''' handler, so the IFRS name is looked up a second time by its IFRS code. If
    ''' BuscarCodigoIVAniif rejects the account and exits early, the name stays empty because it was
    ''' cleared here.
    ''' </summary>
    Private Sub txtCodigoIVAniif_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoIVAniif.TextChanged
        txtCuentaIVAniif.Text = ""
        If txtCodigoIVAniif.Text <> "" Then
            Call BuscarCodigoIVAniif()
        End If
    End Sub

    ''' <summary>
    ''' Forcing rbtsi on and disabling rbtno happens before ShowDialog, so the dialog opens with
    ''' that option fixed. The debit picker asks for nature "D", and m_strCodigo carries the code
    ''' typed so far into the dialog.
    ''' </summary>
    Private Sub btnSeleccionarCodigoDebitoniif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoDebitoniif.Click
        With frmPlanContableSeleccionar
            .rbtsi.Checked = True
            .rbtno.Enabled = False
            .g_strEnviar = "Codigo debito enlace ingreso niif"
            .g_strNaturalezaCuenta = "D"
            .m_strCodigo = Me.txtCodigoDebitoniif.Text
            .ShowDialog()

        End With
    End Sub

    ''' <summary>
    ''' Same setup as the IFRS debit picker, but it asks for nature "C" and sends its own
    ''' g_strEnviar text.
    ''' </summary>
    Private Sub btnSeleccionarCodigoCreditoniif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoCreditoniif.Click
        With frmPlanContableSeleccionar
            .rbtsi.Checked = True
            .rbtno.Enabled = False
            .g_strEnviar = "Codigo credito enlace ingreso niif"
            .g_strNaturalezaCuenta = "C"
            .m_strCodigo = Me.txtCodigoCreditoniif.Text
            .ShowDialog()

        End With
    End Sub

    ''' <summary>
    ''' The IFRS VAT picker passes the same combined nature string as the traditional VAT picker, so
    ''' both natures are offered.
    ''' </summary>
    Private Sub btnSeleccionarCodigoIVAniif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoIVAniif.Click
        With frmPlanContableSeleccionar
            .rbtsi.Checked = True
            .rbtno.Enabled = False
            .g_strEnviar = "Codigo ingreso enlace iva niif"
            .g_strNaturalezaCuenta = "C' Or nat_cue='D"
            .m_strCodigo = Me.txtCodigoIVAniif.Text
            .ShowDialog()

        End With
    End Sub

    Private Sub dgvArticulo_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvArticulo.CellContentClick

    End Sub


    ''' <summary>
    ''' Unlike the IFRS pickers, this one leaves rbtsi and rbtno as they are, so the dialog keeps
    ''' whatever state those radio buttons already had.
    ''' </summary>
    Private Sub btnSeleccionarCodigoICA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionarCodigoICA.Click
        With frmPlanContableSeleccionar
            .g_strEnviar = "Codigo ingreso enlace ica"
            .g_strNaturalezaCuenta = "C' Or nat_cue='D"
            .m_strCodigo = Me.txtCodigoICA.Text
            .ShowDialog()

        End With
    End Sub
End Class
