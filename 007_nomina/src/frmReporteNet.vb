' Shows one Crystal Reports document, or two in a split container. The Shown handler reads the
' Friend fields below, so they must be set before the form is displayed. It applies the logon from
' g_strInicioSesion and g_strPWD, binds the documents to viewers crv and crv1, and applies any
' zoom. The Resize handler lays out the split: one full-width pane when g_Reporte1 has no file
' name, otherwise two halves following the Horizontal/Vertical menu choice. Closing the form
' closes and disposes both documents.
Imports System.Math

Public Class frmReporteNet

    ''' <summary>
    ''' g_Reporte is always bound to crv; g_Reporte1 is bound to crv1 only when its FileName is not
    ''' empty.
    ''' </summary>
    Friend g_Reporte As CrystalDecisions.CrystalReports.Engine.ReportDocument = New CrystalDecisions.CrystalReports.Engine.ReportDocument
    Friend g_Reporte1 As CrystalDecisions.CrystalReports.Engine.ReportDocument = New CrystalDecisions.CrystalReports.Engine.ReportDocument
    ''' <summary>
    ''' Zoom levels for crv and crv1; zero leaves the viewer at its default zoom and skips the
    ''' refresh.
    ''' </summary>
    Friend g_lngZoom1 As Integer
    Friend g_lngZoom2 As Integer
    Friend g_blnMostrarCajaDialogoImprimir As Boolean

    Private Sub frmReporteNet_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        With crv
            g_Reporte.SetDatabaseLogon(g_strInicioSesion, g_strPWD)
            .ReportSource = g_Reporte
            ' The Integer acts as a condition, so any nonzero value counts as True. For example, 0
            ' skips zooming and 75 zooms to 75.
            If g_lngZoom1 Then
                .Zoom(g_lngZoom1)
                .Refresh()
            End If
        End With

        ' An empty FileName marks that no second report was loaded; Resize and SplitterMoving
        ' apply the same test.
        If g_Reporte1.FileName <> "" Then
            'sobreescribe la conexion de todas las taablas
            g_Reporte1.SetDatabaseLogon(g_strInicioSesion, g_strPWD)
            With crv1
                .ReportSource = g_Reporte1
                If g_lngZoom2 Then
                    .Zoom(g_lngZoom2)
                    .Refresh()
                End If
            End With
        End If

        ' Maximizing changes the size, which raises Resize and lays out the panes.
        WindowState = FormWindowState.Maximized
        Cursor.Current = Cursors.Default

        ' The print dialog opens only after the report is bound and the form is visible.
        If g_blnMostrarCajaDialogoImprimir Then crv.PrintReport()
    End Sub

    Private Sub frmReporteNet_Resize(ByVal Sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        'Si no hay segunda ventana que ajuste el primer informe
        'Si hay segunda ventana que ajuste tanto el primero como el otro
        On Error Resume Next
        ' Any layout error is skipped by On Error Resume Next until On Error GoTo 0 restores
        ' normal handling.
        If g_Reporte1.FileName = "" Then
            ' Moving the splitter to the full width gives the whole client area to crv.
            spc.SplitterDistance = spc.ClientRectangle.Width
            tsmVentana.Visible = False
            crv1.Visible = False
        Else
            tsmVentana.Visible = True
            crv1.Visible = True
            spc.SplitterWidth = 4
            ' If neither menu item is checked, orientation and splitter distance keep their
            ' previous values.
            If tsmVertical.Checked Then
                spc.Orientation = Orientation.Vertical
                ' Width / 2 yields a Double that is rounded into the Integer property; for
                ' example, a width of 1001 gives 500.5, which rounds to 500.
                spc.SplitterDistance = spc.ClientRectangle.Width / 2
            ElseIf tsmHorizontal.Checked Then
                spc.Orientation = Orientation.Horizontal
                spc.SplitterDistance = spc.ClientRectangle.Height / 2
            End If
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Both documents are closed, disposed and set to Nothing, and the zoom values are reset.
    ''' </summary>
    Private Sub frmReporteNet_FormClosed(ByVal Sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        g_Reporte.Close()
        g_Reporte.Dispose()
        g_Reporte = Nothing
        g_Reporte1.Close()
        g_Reporte1.Dispose()
        g_Reporte1 = Nothing
        g_lngZoom1 = 0
        g_lngZoom2 = 0
        MyBase.Dispose()
    End Sub

    Public Sub tsmCerrar_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles tsmCerrar.Click
        Close()
    End Sub

    Public Sub tsmImpresora_Click(ByVal Sender As Object, ByVal e As System.EventArgs)
        Dim strError As String

        ' Execution reaches L0 whether or not the refresh failed; a message appears only when
        ' pg.f_blnError returns True.
        On Error GoTo L0
        crv.Refresh()

L0:
        If pg.f_blnError(strError) Then pg.msg(strError, enuMensaje.ERR, Me)
    End Sub

    Public Sub tsmHorizontal_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles tsmHorizontal.Click
        ' The checks are set before the layout call because the resize handler reads them to pick
        ' the orientation.
        tsmHorizontal.Checked = True
        tsmVertical.Checked = False
        frmReporteNet_Resize(Me, New System.EventArgs)
    End Sub

    Public Sub tsmVertical_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles tsmVertical.Click
        tsmVertical.Checked = True
        tsmHorizontal.Checked = False
        frmReporteNet_Resize(Me, New System.EventArgs)
    End Sub

    Private Sub spc_SplitterMoving(sender As Object, e As SplitterCancelEventArgs) Handles spc.SplitterMoving
        ' With only one report, dragging the splitter is cancelled so crv keeps the full width.
        If g_Reporte1.FileName = "" Then e.Cancel = True
    End Sub

    Private Sub crv_Load(sender As Object, e As EventArgs) Handles crv.Load
        ' Shown resets this to the default cursor once the reports are bound.
        Cursor.Current = Cursors.WaitCursor
    End Sub

    Private Sub frmReporteNet_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub

    End Class
