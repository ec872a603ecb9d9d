''' <summary>
''' Date picker dialog. Every accept path writes into mskFecha: an opener that wants the date assigns its own box
''' before showing it; opened from the menu it writes into a box of its own.
''' </summary>
Public Class frmCalendario

    ''' <summary>
    ''' A box exists from the start, so every accept path has a target even when no opener has
    ''' replaced this Friend field.
    ''' </summary>
    Friend mskFecha As New System.Windows.Forms.MaskedTextBox

    Private Sub frmCalendario_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Because the form is disposed on close, each instance is shown once, and a caller needs a
        ' new one to open the calendar again.
        Me.Dispose()
    End Sub

    Private Sub mcl_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mcl.DoubleClick
        mskFecha.Text = Format(mcl.TodayDate, "dd/MM/yyyy")

        Me.Close()
    End Sub
    Private Sub mcl_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mcl.KeyPress
        ' Enter accepts like the button, Escape closes without writing, and any other key is
        ' ignored.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            mskFecha.Text = Format(mcl.TodayDate, "dd/MM/yyyy")
            Me.Close()
        ElseIf e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Escape) Then
            Me.Close()

        End If
    End Sub
    Private Sub mcl_DateChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles mcl.DateChanged
        ' TodayDate stores the chosen day; when a range is selected, its last day is kept, and
        ' every accept path reads it from here.
        mcl.TodayDate = e.End
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        ' dd/MM/yyyy pads day and month to two digits and writes a four-digit year.
        mskFecha.Text = Format(mcl.TodayDate, "dd/MM/yyyy")

        Me.Close()

    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub frmCalendario_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

    End Sub


    Private Sub frmCalendario_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Window size minus client size gives the border and title bar, so the client area fits
        ' exactly the calendar with the button panel beneath it.
        Me.Height = mcl.Height + Me.Panel1.Height + (Me.Height - Me.ClientRectangle.Height)
        Me.Width = mcl.Width + (Me.Width - Me.ClientRectangle.Width)

        ' Centres the panel under the calendar: a client area 230 wide and a panel 160 wide put
        ' its left edge at 35.
        Me.Panel1.SetBounds((Me.ClientRectangle.Width / 2) - (Me.Panel1.Width / 2), mcl.Height, Me.Panel1.Width, Me.Panel1.Height)
        Me.Top = Screen.PrimaryScreen.WorkingArea.Height / 2 - Me.Height / 2
        Me.Left = Screen.PrimaryScreen.WorkingArea.Width / 2 - Me.Width / 2
    End Sub

    Private Sub frmCalendario_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


    End Sub
End Class
