Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports FirebirdSql.Data.FirebirdClient
Imports SySObjects.Contabilidad
Imports SySObjects.Tablas
Imports SySObjects.Inventario
Imports SySObjects.GestionHumana
Imports SySObjects.Facturacion
Imports System.Drawing.Printing

Partial Public Class frmOrdenfabricacion
    Inherits System.Windows.Forms.Form

    'Declaración De Posición 1
    'Declaración De Posición 2
    'Declaración De Posición 3
    'Declaración De Posición 4
    'Declaración De Posición 5
    'Declaración De Posición 6
    'Declaración De Posición 7
    'Declaración De Posición 8
    'Declaración De Posición 9
    'Declaración De Posición 10
    'Declaración De Posición 11
    'Declaración De Posición 12

    'Declaración De Posición 1
    'Declaración De Posición 2
    'Declaración De Posición 3
    'Declaración De Posición 4
    'Declaración De Posición 5
    'Declaración De Posición 6
    'Declaración De Posición 7
    'Declaración De Posición 8
    'Declaración De Posición 9
    'Declaración De Posición 10
    'Declaración De Posición 11
    'Declaración De Posición 12

    'Declaración De Posición 1
    'Declaración De Posición 2
    'Declaración De Posición 3
    'Declaración De Posición 4
    'Declaración De Posición 5
    'Declaración De Posición 6
    'Declaración De Posición 7
    'Declaración De Posición 8
    'Declaración De Posición 9
    'Declaración De Posición 10
    'Declaración De Posición 11
    'Declaración De Posición 12

    'Declaración de la variable para controlar la actualización de las cuentas padres

    ''' <summary>
    ''' Checks the parent account strAuxiliarCodigoCuenta for the year g_intAñoProcesar: the amount
    ''' on grid row lngRow must equal the sum of its sub-accounts before the parent is updated.
    ''' Otherwise an error is raised.
    ''' </summary>
    Private Sub AfectarCuentasMadreContabilidad()

        Dim dsCuentaMadre As DataSet

        With dgvContabilidad

            ' Single quotes in the account code are doubled so the code stays inside its SQL
            ' literal. The same escaping is repeated in every query below.
            dsCuentaMadre = f_dsDataSet("SELECT * FROM Contabilidad WHERE cod_cue='" & Replace(strAuxiliarCodigoCuenta, "'", "''") & "' AND anno_con='" & g_intAñoProcesar & "'", "contabilidad", cn, g_Transaccion)
            ' Rows(0) throws if the account has no row for the year. A null column fails the
            ' implicit conversion to String or Double.
            strNaturalezaCuenta = dsCuentaMadre.Tables(0).Rows(0)("Nat_Cue")

            'Variables Debito
            dDeb1 = dsCuentaMadre.Tables(0).Rows(0)("Deb_1")
            dDeb2 = dsCuentaMadre.Tables(0).Rows(0)("Deb_2")
            dDeb3 = dsCuentaMadre.Tables(0).Rows(0)("Deb_3")
            dDeb4 = dsCuentaMadre.Tables(0).Rows(0)("Deb_4")
            dDeb5 = dsCuentaMadre.Tables(0).Rows(0)("Deb_5")
            dDeb6 = dsCuentaMadre.Tables(0).Rows(0)("Deb_6")
            dDeb7 = dsCuentaMadre.Tables(0).Rows(0)("Deb_7")
            dDeb8 = dsCuentaMadre.Tables(0).Rows(0)("Deb_8")
            dDeb9 = dsCuentaMadre.Tables(0).Rows(0)("Deb_9")
            dDeb10 = dsCuentaMadre.Tables(0).Rows(0)("Deb_10")
            dDeb11 = dsCuentaMadre.Tables(0).Rows(0)("Deb_11")
            dDeb12 = dsCuentaMadre.Tables(0).Rows(0)("Deb_12")

            'Variables Credito
            dCre1 = dsCuentaMadre.Tables(0).Rows(0)("Cre_1")
            dCre2 = dsCuentaMadre.Tables(0).Rows(0)("Cre_2")
            dCre3 = dsCuentaMadre.Tables(0).Rows(0)("Cre_3")
            dCre4 = dsCuentaMadre.Tables(0).Rows(0)("Cre_4")
            dCre5 = dsCuentaMadre.Tables(0).Rows(0)("Cre_5")
            dCre6 = dsCuentaMadre.Tables(0).Rows(0)("Cre_6")
            dCre7 = dsCuentaMadre.Tables(0).Rows(0)("Cre_7")
            dCre8 = dsCuentaMadre.Tables(0).Rows(0)("Cre_8")
            dCre9 = dsCuentaMadre.Tables(0).Rows(0)("Cre_9")
            dCre10 = dsCuentaMadre.Tables(0).Rows(0)("Cre_10")
            dCre11 = dsCuentaMadre.Tables(0).Rows(0)("Cre_11")
            dCre12 = dsCuentaMadre.Tables(0).Rows(0)("Cre_12")

            'Variables Saldo
            dSal1 = dsCuentaMadre.Tables(0).Rows(0)("Sal_1")
            dSal2 = dsCuentaMadre.Tables(0).Rows(0)("Sal_2")
            dSal3 = dsCuentaMadre.Tables(0).Rows(0)("Sal_3")
            dSal4 = dsCuentaMadre.Tables(0).Rows(0)("Sal_4")
            dSal5 = dsCuentaMadre.Tables(0).Rows(0)("Sal_5")
            dSal6 = dsCuentaMadre.Tables(0).Rows(0)("Sal_6")
            dSal7 = dsCuentaMadre.Tables(0).Rows(0)("Sal_7")
            dSal8 = dsCuentaMadre.Tables(0).Rows(0)("Sal_8")
            dSal9 = dsCuentaMadre.Tables(0).Rows(0)("Sal_9")
            dSal10 = dsCuentaMadre.Tables(0).Rows(0)("Sal_10")
            dSal11 = dsCuentaMadre.Tables(0).Rows(0)("Sal_11")
            dSal12 = dsCuentaMadre.Tables(0).Rows(0)("Sal_12")

            'Se envia el escenario a la variable correspondiente
            If Val(Str(.Rows(lngRow).Cells("con_Debito").Value)) > 0 Then
                dblcan_articuloMadre = Val(Str(.Rows(lngRow).Cells("con_debito").Value))
            Else
                dblcan_articuloMadre = Val(Str(.Rows(lngRow).Cells("con_credito").Value))
            End If

            ' strCampo, strCampo1 and dblSaldo are used below as they stand after this call. It
            ' runs after the month figures and the row amount are loaded.
            SeleccionarMesMadre()

            ' strCampo is a column name spliced into the SQL text, so it can't be passed as a
            ' parameter.
            dsVerificarSaldo = f_dsDataSet("SELECT SUM(" & strCampo & ") AS TotalAuxiliares FROM contabilidad WHERE cod_depende ='" & Replace(strAuxiliarCodigoCuenta, "'", "''") & "' AND cod_ter ='' AND anno_con ='" & g_intAñoProcesar & "'", "contabilidad", cn, g_Transaccion)

            ' Both values are compared as Decimal (15 significant digits), and a null sum counts as
            ' zero. The UPDATE only touches rows with rec_mov = 'N'.
            If CDec(dblcan_articuloMadre) = CDec(If(IsDBNull(dsVerificarSaldo.Tables(0).Rows(0)("TotalAuxiliares")), 0, dsVerificarSaldo.Tables(0).Rows(0)("TotalAuxiliares"))) Then

                'Actualización de la Cuenta Madre
                f_intSQL("UPDATE contabilidad SET " & strCampo & "='" & Str(dblcan_articuloMadre) & "', " & strCampo1 & "='" & Str(dblSaldo) & "' WHERE cod_cue= '" & Replace(strAuxiliarCodigoCuenta, "'", "''") & "' AND anno_con= '" & g_intAñoProcesar & "' AND rec_mov = 'N'", cn, g_Transaccion)

            Else
                ' Err.Raise throws, so dtCerrar below only runs when the totals match.
                Err.Raise(-1, "erp_contable", "No se puede insertar una fila de Claves Duplicadas en el objeto SyS Movimiento con índice único.")
            End If

            dtCerrar(New DataTable() {dsVerificarSaldo.Tables(0)})

        End With

    End Sub

End Class
