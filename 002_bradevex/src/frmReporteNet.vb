Imports CrystalDecisions.CrystalReports.Engine

Public Class frmReporteNet
    ''' <summary>
    ''' A second report whose FileName stays empty means single-report mode, which the Shown, Resize
    ''' and SplitterMoving handlers all test.
    ''' </summary>
    Friend g_Reporte As New ReportDocument
    Friend g_Reporte1 As New ReportDocument
    Friend g_lngZoom1 As Integer
    Friend g_lngZoom2 As Integer
    Friend g_blnMostrarCajaDialogoImprimir As Boolean

    Private Sub frmReporteNet_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        With crv
            'Asignar los datos a los controles de la ventana

            'Si el reporte fue creado con un origen de datos SQL, no META, entonces
            'es necesario que conozca el usuario y la contraseña de la BD
            g_Reporte.SetDatabaseLogon(g_strInicioSesion, g_strPWD)

            'Poner el reporte en el visor de Crystal
            .ReportSource = g_Reporte

            ' Any nonzero value applies that zoom; zero keeps the viewer's default zoom.
            If g_lngZoom1 Then
                .Zoom(g_lngZoom1)
                .Refresh()
            End If
        End With

        If g_Reporte1.FileName <> "" Then
            'Si el reporte fue creado con un origen de datos SQL, no META, entonces
            'es necesario que conozca el usuario y la contraseña de la BD
            g_Reporte1.SetDatabaseLogon(g_strInicioSesion, g_strPWD)

            With crv1
                'Poner el reporte en el visor de Crystal
                .ReportSource = g_Reporte1

                If g_lngZoom2 Then
                    .Zoom(g_lngZoom2)
                    .Refresh()
                End If
            End With
        End If

        'Maximizar la ventana
        Me.WindowState = FormWindowState.Maximized

        Cursor.Current = Cursors.Default

        ' Only the first report is printed, even when a second one is shown.
        If g_blnMostrarCajaDialogoImprimir Then
            crv.PrintReport()
        End If
    End Sub

    Private Sub frmReporteNet_Resize(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Errors are ignored here, such as a splitter distance outside the range the container
        ' accepts.
        On Error Resume Next
        If g_Reporte1.FileName = "" Then
            ' Pushing the splitter to the full width lets the first viewer fill the window.
            spc.SplitterDistance = spc.ClientRectangle.Width
            tsmVentana.Visible = False
            crv1.Visible = False
        Else
            tsmVentana.Visible = True
            crv1.Visible = True

            spc.SplitterWidth = 4

            If tsmVertical.Checked Then
                spc.Orientation = Orientation.Vertical
                ' The Double result is rounded on assignment to the Integer property; a width of
                ' 865 gives 432.5, stored as 432.
                spc.SplitterDistance = spc.ClientRectangle.Width / 2
            ElseIf tsmHorizontal.Checked Then
                spc.Orientation = Orientation.Horizontal
                spc.SplitterDistance = spc.ClientRectangle.Height / 2
            End If

        End If
        On Error GoTo 0

    End Sub

    Private Sub frmReporteNet_FormClosed(ByVal Sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        g_Reporte.Close()
        g_Reporte.Dispose()
        g_Reporte = Nothing
        g_Reporte1.Close()
        g_Reporte1.Dispose()
        g_Reporte1 = Nothing
        ' Setting an Integer to Nothing stores 0.
        g_lngZoom1 = Nothing
        g_lngZoom2 = Nothing

        Me.Dispose()
    End Sub

    Sub tsmCerrar_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles tsmCerrar.Click
        Me.Close()
    End Sub

    Sub tsmImpresora_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs)

        On Error GoTo L0
        crv.Refresh()
L0:

        Dim strMSG As String = ""
        If f_blnError(strMSG) Then
            'si hubo errores (principalmente por impresora mal configurada).
            'salir. el form del Reporte aún está visible y navegable.
        End If

    End Sub

    Sub tsmHorizontal_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles tsmHorizontal.Click
        tsmHorizontal.Checked = True
        tsmVertical.Checked = False

        ' Reapplies the split at once instead of waiting for the next resize.
        frmReporteNet_Resize(Me, New System.EventArgs)
    End Sub

    Sub tsmVertical_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles tsmVertical.Click
        tsmVertical.Checked = True
        tsmHorizontal.Checked = False

        frmReporteNet_Resize(Me, New System.EventArgs)
    End Sub

    Private Sub spc_SplitterMoving(ByVal sender As System.Object, ByVal e As System.Windows.Forms.SplitterCancelEventArgs) Handles spc.SplitterMoving
        ' With one report the splitter stays fixed at full width.
        If g_Reporte1.FileName = "" Then e.Cancel = True
    End Sub

    Private Sub crv_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles crv.Load
        ' The wait cursor lasts until the Shown handler resets it.
        Cursor.Current = Cursors.WaitCursor
    End Sub

    Private Sub frmReporteNet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub
End Class
