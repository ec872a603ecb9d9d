''' <summary>
''' Answers the modal dialogs a form opens while a test runs, so that no test waits for a click. While it lives,
''' a timer on the creating (UI) thread looks every few milliseconds for open modal forms: a message box
''' (MsgBox/MessageBox) is answered with the next result of Answers (else Answer, else its default button) and
''' its text is kept in Messages; another modal form is passed to OnForm, or closed with Cancel when OnForm is
''' Nothing or returns False, and kept in Forms.
''' Create it on the thread that shows the forms (see Ui.Run), before the action.
''' </summary>
Public NotInheritable Class DialogAnswerer
    Implements IDisposable

    Private Shared ReadOnly MsgBoxType As Type = GetType(MessageBox).GetNestedType("MessageBoxForm", BindingFlags.NonPublic)
    Private WithEvents m_Timer As New Timer With {.Interval = 50}
    Private ReadOnly m_Seen As New HashSet(Of Form)

    ''' <summary>Texts of the message boxes answered, in order.</summary>
    Public ReadOnly Property Messages As New List(Of String)
    ''' <summary>Captions of the message boxes answered, in order.</summary>
    Public ReadOnly Property Captions As New List(Of String)
    ''' <summary>Other modal forms met, in order.</summary>
    Public ReadOnly Property Forms As New List(Of Form)
    ''' <summary>Results for the next message boxes, one each; when empty, Answer is used.</summary>
    Public ReadOnly Property Answers As New Queue(Of DialogResult)
    ''' <summary>Result for a message box when Answers is empty; None = its default button.</summary>
    Public Property Answer As DialogResult
    ''' <summary>Handles a modal form that is no message box; return True when it has been dealt with.</summary>
    Public Property OnForm As Func(Of Form, Boolean)

    Public Sub New(Optional Answer As DialogResult = DialogResult.None)
        Me.Answer = Answer
        m_Timer.Start()
    End Sub

    ''' <summary>The last message answered ("" when none).</summary>
    Public ReadOnly Property LastMessage As String
        Get
            Return If(Messages.Count = 0, "", Messages(Messages.Count - 1))
        End Get
    End Property

    Private Sub m_Timer_Tick(sender As Object, e As EventArgs) Handles m_Timer.Tick
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Visible OrElse Not f.Modal OrElse m_Seen.Contains(f) Then Continue For
            If MsgBoxType IsNot Nothing AndAlso MsgBoxType.IsInstanceOfType(f) Then
                m_Seen.Add(f)
                AnswerMessageBox(f)
            Else
                m_Seen.Add(f)
                Forms.Add(f)
                Dim Handled = OnForm IsNot Nothing AndAlso OnForm(f)
                If Not Handled AndAlso f.Visible Then f.DialogResult = DialogResult.Cancel
            End If
        Next
        m_Seen.RemoveWhere(Function(f) f.IsDisposed OrElse Not f.Visible)
    End Sub

    ''' <summary>Results of the buttons of a message box, in the order Mono's MessageBoxForm places them.</summary>
    Private Shared Function Results(Kind As MessageBoxButtons) As DialogResult()
        Select Case Kind
            Case MessageBoxButtons.OKCancel : Return {DialogResult.OK, DialogResult.Cancel}
            Case MessageBoxButtons.AbortRetryIgnore : Return {DialogResult.Abort, DialogResult.Retry, DialogResult.Ignore}
            Case MessageBoxButtons.YesNoCancel : Return {DialogResult.Yes, DialogResult.No, DialogResult.Cancel}
            Case MessageBoxButtons.YesNo : Return {DialogResult.Yes, DialogResult.No}
            Case MessageBoxButtons.RetryCancel : Return {DialogResult.Retry, DialogResult.Cancel}
            Case Else : Return {DialogResult.OK}
        End Select
    End Function

    ''' <summary>Keeps the text and clicks the button of the wanted result (else the default button).</summary>
    Private Sub AnswerMessageBox(f As Form)
        Const Priv = BindingFlags.NonPublic Or BindingFlags.Instance
        Messages.Add(CStr(MsgBoxType.GetField("msgbox_text", Priv).GetValue(f)))
        Captions.Add(f.Text)
        Dim Wanted = If(Answers.Count > 0, Answers.Dequeue(), Answer)
        Dim Buttons = DirectCast(MsgBoxType.GetField("buttons", Priv).GetValue(f), Button())
        Dim Kinds = Results(CType(MsgBoxType.GetField("msgbox_buttons", Priv).GetValue(f), MessageBoxButtons))
        Dim i = Array.IndexOf(Kinds, Wanted)
        If i < 0 Then i = CInt(MsgBoxType.GetField("msgbox_default", Priv).GetValue(f)) \ 256
        Buttons(Math.Min(i, Kinds.Length - 1)).PerformClick()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_Timer.Stop()
        m_Timer.Dispose()
    End Sub
End Class
