' Handles the NIIF account boxes of the egreso-type accounting screen. As the user types a code,
' the box looks up its account name. Enter moves focus along the chain debit, credit, IVA, cost,
' discounts and then the assign button. Each picker button opens the chart-of-accounts dialog
' preset with the current code and an account-nature filter. An empty name box is the shared
' signal that a code was not accepted: each TextChanged handler clears it before its lookup, and
' each KeyPress handler sends focus to the picker while it stays empty.
Imports FirebirdSql.Data.FirebirdClient
Imports SySObjects.Funcion


Partial Public Class frmArticuloTipoEgresoContabilidad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Presets four code boxes only on an exact match of the combo text; any other text, including
    ''' a difference in case, leaves them untouched. For example, "FACTURACION SERVICIOS CONTADO"
    ''' gives debit 1105, credit 4235, IVA 240801 and an empty cost code.
    ''' </summary>
    Private Sub asignarcodigocontable()
        If Me.cboTipoEgreso.Text = "FACTURACION ARTICULOS CONTADO" Then
            Me.txtCodigoDebito.Text = "1105"
            Me.txtCodigoCredito.Text = "4"
            Me.txtcodigocosto.Text = "6"
            Me.txtCodigoIVA.Text = "240801"
        Else
            If Me.cboTipoEgreso.Text = "FACTURACION SERVICIOS CONTADO" Then
                Me.txtCodigoDebito.Text = "1105"
                Me.txtCodigoCredito.Text = "4235"
                Me.txtcodigocosto.Text = ""
                Me.txtCodigoIVA.Text = "240801"
            End If
        End If
    End Sub

    Private Sub txtCodigoDebitoniif_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigoDebitoniif.KeyPress

        ' Chr(13) is Enter. An empty name here means the typed code found no accepted account, so
        ' focus goes to the picker button instead of the next code box.
        If e.KeyChar = Chr(13) Then
            If Me.txtCuentaDebitoniif.Text = "" Then
                Me.btnSeleccionarCodigoDebitoniif.Focus()
            Else
                Me.txtCodigoCreditoniif.Focus()
            End If
        End If

    End Sub

    Private Sub txtCodigoDebitoniif_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtCodigoDebitoniif.TextChanged
        ' The name is cleared before the lookup, so a code that is not found leaves it empty.
        ' Emptying the code skips the lookup altogether.
        Me.txtCuentaDebitoniif.Text = ""
        If Me.txtCodigoDebitoniif.Text <> "" Then
            Me.BuscarCodigoDebitoniif()
        End If
    End Sub

    Private Sub btnSeleccionarCodigoDebitoniif_Click(sender As System.Object, e As System.EventArgs) Handles btnSeleccionarCodigoDebitoniif.Click
        ' The picker is used through its default instance, so these settings are written onto that
        ' form each time, and ShowDialog blocks until it closes.
        With frmPlanContableSeleccionar
            .rbtsi.Checked = True
            ' The picker's rbtsi option is checked and rbtno is locked, so the user cannot change
            ' that choice for NIIF selections.
            .rbtno.Enabled = False
            .g_strEnviar = "Codigo debito enlace egreso niif"
            ' The value carries its own inner quotes. Placed between the quotes of a nat_cue
            ' comparison, it reads nat_cue = 'D' Or nat_cue = 'C', so accounts of either nature
            ' are offered.
            .g_strNaturalezaCuenta = "D' Or nat_cue = 'C"
            .m_strCodigo = Me.txtCodigoDebitoniif.Text
            .ShowDialog()
        End With
    End Sub

    Private Sub btnSeleccionarCodigoCreditoniif_Click(sender As System.Object, e As System.EventArgs) Handles btnSeleccionarCodigoCreditoniif.Click
        With frmPlanContableSeleccionar
            .rbtsi.Checked = True
            .rbtno.Enabled = False
            .g_strEnviar = "Codigo credito enlace egreso niif"
            .g_strNaturalezaCuenta = "C' Or nat_cue='D"
            .m_strCodigo = Me.txtCodigoCreditoniif.Text
            .ShowDialog()
        End With
    End Sub

    Private Sub btnSeleccionarCodigoIVAniif_Click(sender As System.Object, e As System.EventArgs) Handles btnSeleccionarCodigoIVAniif.Click
        With frmPlanContableSeleccionar
            .rbtsi.Checked = True
            .rbtno.Enabled = False
            .g_strEnviar = "Codigo egreso enlace iva niif"
            .g_strNaturalezaCuenta = "C' Or nat_cue='D"
            .m_strCodigo = Me.txtCodigoIVAniif.Text
            .ShowDialog()
        End With
    End Sub

    Private Sub btnSeleccionarCodigocostoniif_Click(sender As System.Object, e As System.EventArgs) Handles btnSeleccionarCodigocostoniif.Click
        With frmPlanContableSeleccionar
            .rbtsi.Checked = True
            .rbtno.Enabled = False
            .g_strEnviar = "Codigo egreso enlace costo niif"
            ' Both halves name D, so only debit-nature accounts match for the cost account.
            .g_strNaturalezaCuenta = "D' Or nat_cue='D"
            .m_strCodigo = Me.txtcodigocostoniif.Text
            .ShowDialog()
        End With
    End Sub

    Private Sub btnSeleccionarCodigodescuentosniif_Click(sender As System.Object, e As System.EventArgs) Handles btnSeleccionarCodigodescuentosniif.Click
        With frmPlanContableSeleccionar
            .rbtsi.Checked = True
            .rbtno.Enabled = False
            .g_strEnviar = "Codigo egreso enlace descuento niif"
            ' Same debit-only filter as the cost picker.
            .g_strNaturalezaCuenta = "D' Or nat_cue='D"
            .m_strCodigo = Me.txtcodigodescuentosniif.Text
            .ShowDialog()
        End With
    End Sub

    Private Sub txtCodigoCreditoniif_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigoCreditoniif.KeyPress
        If e.KeyChar = Chr(13) Then
            If Me.txtCuentaCreditoniif.Text = "" Then
                Me.btnSeleccionarCodigoCreditoniif.Focus()
            Else
                ' An accepted credit code moves focus on to the NIIF IVA box, keeping the Enter
                ' chain in order.
                Me.txtCodigoIVAniif.Focus()
            End If
        End If
    End Sub

    Private Sub txtCodigoCreditoniif_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtCodigoCreditoniif.TextChanged
        Me.txtCuentaCreditoniif.Text = ""
        If Me.txtCodigoCreditoniif.Text <> "" Then
            Me.BuscarCodigoCreditoniif()
        End If
    End Sub

    Private Sub txtCodigoIVAniif_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigoIVAniif.KeyPress
        If e.KeyChar = Chr(13) Then
            If Me.txtCuentaIVAniif.Text = "" Then
                Me.btnSeleccionarCodigoIVAniif.Focus()
            Else
                Me.txtcodigocostoniif.Focus()
            End If
        End If
    End Sub

    Private Sub txtCodigoIVAniif_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtCodigoIVAniif.TextChanged
        Me.txtCuentaIVAniif.Text = ""
        If Me.txtCodigoIVAniif.Text <> "" Then
            Me.BuscarCodigoIVAniif()
        End If
    End Sub

    Private Sub txtcodigocostoniif_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtcodigocostoniif.KeyPress

        If e.KeyChar = Chr(13) Then
            If Me.txtcuentacostoniif.Text = "" Then
                Me.btnSeleccionarCodigocostoniif.Focus()
            Else
                ' After cost, Enter with an accepted account moves focus to the discounts box.
                Me.txtcodigodescuentosniif.Focus()
            End If
        End If

    End Sub

    Private Sub txtcodigocostoniif_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtcodigocostoniif.TextChanged
        Me.txtcuentacostoniif.Text = ""
        If Me.txtcodigocostoniif.Text <> "" Then
            Me.BuscarCodigocostoniif()
        End If
    End Sub

    Private Sub txtcodigodescuentosniif_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtcodigodescuentosniif.KeyPress

        If e.KeyChar = Chr(13) Then
            If Me.txtcuentadescuentosniif.Text = "" Then
                Me.btnSeleccionarCodigodescuentosniif.Focus()
            Else
                ' Discounts is the last box in the Enter chain, so an accepted code moves focus to
                ' the assign button.
                Me.btnAsignar.Focus()
            End If
        End If

    End Sub

    Private Sub txtcodigodescuentosniif_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtcodigodescuentosniif.TextChanged
        Me.txtcuentadescuentosniif.Text = ""
        If Me.txtcodigodescuentosniif.Text <> "" Then
            Me.BuscarCodigodescuentosniif()
        End If
    End Sub

    ''' <summary>
    ''' Unlike the NIIF pickers, this one does not set rbtsi or rbtno before opening.
    ''' </summary>
    Private Sub btnSeleccionarCodigoICA_Click(sender As System.Object, e As System.EventArgs) Handles btnSeleccionarCodigoICA.Click
        With frmPlanContableSeleccionar
            .g_strEnviar = "Codigo egreso enlace ica"
            .g_strNaturalezaCuenta = "C' Or nat_cue='D"
            .m_strCodigo = Me.txtCodigoICA.Text
            .ShowDialog()
        End With
    End Sub

End Class
