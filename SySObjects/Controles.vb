' Subclasses of standard WinForms controls that each carry a settings object (Propiedades, exposed
' as SyS) and route focus and key events to the shared helpers on SySTextBox. On KeyPress the base
' handling runs first, then SySTextBox.AutoTabular turns Enter into a move to the next control
' when AutoTab is set. On Enter, SySTextBox.Entrar applies the focus colour and selection, and on
' Leave the lost-focus colour is applied. SySTextBoxButton wraps a SySTextBox and a button, and
' forwards the box's text, selection and settings through its own members. The last three classes
' add no members.
Namespace SySObjects

    Public Class SySRadioButton
        Inherits RadioButton

        Public Class Propiedades
            ''' <summary>Enter moves to the next control.</summary>
            Public Property AutoTab As Boolean
        End Class

        ''' <summary>
        ''' The settings object is created once with the control and cannot be replaced, so code and
        ''' the designer change its properties in place.
        ''' </summary>
        Public ReadOnly Property SyS As New Propiedades

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            ' The base call raises KeyPress first, so a form's handler can set Handled, and
            ' AutoTabular then leaves that Enter alone.
            MyBase.OnKeyPress(e)
            SySTextBox.AutoTabular(Me, e, SyS.AutoTab)
        End Sub
    End Class

    Public Class SySCheckBox
        Inherits CheckBox

        Public Class Propiedades
            ''' <summary>Enter moves to the next control.</summary>
            Public Property AutoTab As Boolean
        End Class

        Public ReadOnly Property SyS As New Propiedades

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            SySTextBox.AutoTabular(Me, e, SyS.AutoTab)
        End Sub
    End Class

    Public Class SySMaskedTextBox
        Inherits MaskedTextBox

        Public Class Propiedades
            Public Property AllowNullValue As Boolean
            Public Property AutoSelect As Boolean
            Public Property AutoTab As Boolean
            Public Property BackColorGotFocus As Color = Color.Empty
            Public Property BackColorLostFocus As Color = Color.Empty
            Public Property MinValue As String
            Public Property MaxValue As String
            Public Property NullValue As String
        End Class

        Public ReadOnly Property SyS As New Propiedades

        Protected Overrides Sub OnEnter(e As EventArgs)
            ' This runs before the base OnEnter, so Enter handlers already see the focus colour
            ' and the selected text. MaskedTextBox is a TextBoxBase, so AutoSelect selects all of
            ' it.
            SySTextBox.Entrar(Me, SyS.BackColorGotFocus, SyS.AutoSelect)
            MyBase.OnEnter(e)
        End Sub

        Protected Overrides Sub OnLeave(e As EventArgs)
            ' An empty colour leaves BackColor as it is, so when only the got-focus colour is set,
            ' that colour stays after focus leaves.
            If Not SyS.BackColorLostFocus.IsEmpty Then BackColor = SyS.BackColorLostFocus
            MyBase.OnLeave(e)
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            SySTextBox.AutoTabular(Me, e, SyS.AutoTab)
        End Sub
    End Class

    ''' <summary>
    ''' A text box with a button at its right. ButtonClick is raised with the MouseEventArgs of the button's click; Leave is
    ''' raised when focus leaves the whole control.
    ''' </summary>
    Public Class SySTextBoxButton
        Inherits UserControl

        ''' <summary>
        ''' Raised with the user control, not the inner button, as sender.
        ''' </summary>
        Public Event ButtonClick As EventHandler

        Private WithEvents txt As New SySTextBox
        Private WithEvents btn As New Button

        Public Sub New()
            btn.Name = "Button"
            btn.Text = "..."
            btn.Dock = DockStyle.Right
            btn.Width = 24
            ' With TabStop off, Tab goes to the text box and skips the button.
            btn.TabStop = False
            txt.Dock = DockStyle.Fill
            ' The box filling the space is added before the right-docked button, so docking lays
            ' out the button's strip first and the box takes what is left. In the other order the
            ' box would span the whole width under the button.
            Controls.Add(txt)
            Controls.Add(btn)
            ' The control is sized to one line of the inner box.
            Height = txt.PreferredHeight
        End Sub

        ''' <summary>
        ''' txt.SyS is read-only, so the setter copies each property of value onto it instead of
        ''' replacing it. Nothing is ignored, and later changes to value do not reach the box.
        ''' </summary>
        Public Property SyS As SySTextBox.Propiedades
            Get
                Return txt.SyS
            End Get
            Set(value As SySTextBox.Propiedades)
                If value Is Nothing Then Exit Property
                Dim p = txt.SyS
                For Each pi In GetType(SySTextBox.Propiedades).GetProperties()
                    ' Every property of SySTextBox.Propiedades is public and read-write, so each
                    ' copy succeeds.
                    pi.SetValue(p, pi.GetValue(value, Nothing), Nothing)
                Next
            End Set
        End Property

        Private Sub btn_Click(sender As Object, e As EventArgs) Handles btn.Click
            ' A plain EventArgs, as from PerformClick, is replaced by a left single click at 0,0,
            ' so handlers can always cast to MouseEventArgs.
            RaiseEvent ButtonClick(Me, If(TryCast(e, MouseEventArgs), New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))
        End Sub

        Private Sub txt_TextChanged(sender As Object, e As EventArgs) Handles txt.TextChanged
            ' Re-raises the text box's changes as this control's own TextChanged.
            OnTextChanged(e)
        End Sub

        ''' <summary>
        ''' UserControl hides Text from the Properties window, and this brings it back for the
        ''' wrapped box's text.
        ''' </summary>
        <System.ComponentModel.Browsable(True)>
        Public Overrides Property Text As String
            Get
                Return txt.Text
            End Get
            Set(value As String)
                txt.Text = value
            End Set
        End Property

        ''' <summary>
        ''' This and the members below pass straight through to the inner box, so their ranges and
        ''' errors are those of TextBox.
        ''' </summary>
        Public ReadOnly Property TextLength As Integer
            Get
                Return txt.TextLength
            End Get
        End Property

        Public Property Lines As String()
            Get
                Return txt.Lines
            End Get
            Set(value As String())
                txt.Lines = value
            End Set
        End Property

        Public Property SelectedText As String
            Get
                Return txt.SelectedText
            End Get
            Set(value As String)
                txt.SelectedText = value
            End Set
        End Property

        Public Property SelectionStart As Integer
            Get
                Return txt.SelectionStart
            End Get
            Set(value As Integer)
                txt.SelectionStart = value
            End Set
        End Property

        Public Property SelectionLength As Integer
            Get
                Return txt.SelectionLength
            End Get
            Set(value As Integer)
                txt.SelectionLength = value
            End Set
        End Property

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            ' Focus given to the composite is passed on to the inner box, so typing lands there.
            txt.Focus()
        End Sub
    End Class

    Public Class SySCheckedListBox
        Inherits CheckedListBox
    End Class

    Public Class SySListBox
        Inherits ListBox
    End Class

    Public Class SySMonthCalendar
        Inherits MonthCalendar
    End Class

End Namespace
