' Builds the CHIP report from one year's accounting rows, filtered by the traditional or NIIF
' radio choice and a blank cod_ter. The rows are staged in Contabilidad_Aux, processed by
' Saldos_Cero and Movimiento_Balance under one transaction, committed, then printed.
Imports CrystalDecisions.CrystalReports.Engine
Imports SySObjects.ControlesUsuario
Imports SySObjects.SqlFunciones

Partial Public Class frmSelAnoContraloria
    Inherits System.Windows.Forms.Form

    Private Sub Reporte_Chip()
        On Error GoTo MensajeError

        Application.DoEvents()

        ' The delete, the insert and both helper steps share g_Tran, so nothing is committed
        ' unless all of them finish.
        g_Tran = cn.BeginTransaction
        Dim consulta As String = "DELETE FROM CONTABILIDAD_AUX;"
        f_intSQL(consulta, cn, g_Tran)

        If rbtno.Checked Then
            ' Non-numeric year text makes CInt raise, jumping to MensajeError.
            consulta = "INSERT INTO Contabilidad_Aux SELECT * FROM Contabilidad WHERE anno_con=" & CInt(txtAnno.Text).ToString() & " AND tradicional = 'S' AND cod_ter =''"
        Else
            consulta = "INSERT INTO Contabilidad_Aux SELECT * FROM Contabilidad WHERE anno_con=" & CInt(txtAnno.Text).ToString() & " AND NIIF = 'S' AND cod_ter =''"
        End If

        f_intSQL(consulta, cn, g_Tran)

        Saldos_Cero()
        Movimiento_Balance()
        g_Tran.Commit()

        ' Printing runs after the commit, so an error here or later reaches the handler with the
        ' data already committed.
        Imprimir_Reporte_Chip()

        DescargarVar()

        Exit Sub
MensajeError:
        Dim Err As String = ""
        If pg.f_blnError(Err) Then
            DeshacerTransaccion(g_Tran)
            pgb.Visible = False
            stbTotal.Text = String.Empty
        End If
    End Sub

    Private Sub cboMesInicio_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMesInicio.SelectedIndexChanged

    End Sub

End Class
