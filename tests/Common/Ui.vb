''' <summary>Helpers to drive Windows Forms from a test.</summary>
Public NotInheritable Class Ui
    Private Shared ReadOnly UnaALaVez As New Object

    Private Sub New()
    End Sub

    ''' <summary>
    ''' Runs Action on a new STA thread with a DialogAnswerer (answering message boxes with Answer) and returns
    ''' that answerer, so the test can read the messages. One UI action runs at a time. An exception of the action is thrown again here; an
    ''' action that has not ended after TimeoutSeconds fails the test.
    ''' </summary>
    Public Shared Function Run(Action As Action(Of DialogAnswerer), Optional Answer As DialogResult = DialogResult.None,
                               Optional TimeoutSeconds As Integer = 120) As DialogAnswerer
        Dim Answerer As DialogAnswerer = Nothing
        Dim Failure As Exception = Nothing
        Dim t As New Threading.Thread(Sub()
                                Try
                                    Answerer = New DialogAnswerer(Answer)
                                    Action(Answerer)
                                    Pump()
                                Catch ex As Exception
                                    Failure = ex
                                Finally
                                    If Answerer IsNot Nothing Then Answerer.Dispose()
                                    For Each f In Application.OpenForms.Cast(Of Form)().ToList()
                                        Try
                                            f.Dispose()
                                        Catch
                                        End Try
                                    Next
                                End Try
                            End Sub)
        t.SetApartmentState(Threading.ApartmentState.STA)
        t.IsBackground = True
        Dim Ended As Boolean
        SyncLock UnaALaVez
            t.Start()
            Ended = t.Join(TimeoutSeconds * 1000)
        End SyncLock
        If Not Ended Then
            Dim Texts = If(Answerer Is Nothing, "", String.Join(" | ", Answerer.Messages))
            t.Abort()
            Throw New TimeoutException("UI action did not end in " & TimeoutSeconds & " s. Messages: " & Texts)
        End If
        If Failure IsNot Nothing Then
            Throw New TargetInvocationException("UI action failed: " & Failure.Message, Failure)
        End If
        Return Answerer
    End Function

    ''' <summary>Same as Run, for an action that does not need the answerer.</summary>
    Public Shared Function Run(Action As Action, Optional Answer As DialogResult = DialogResult.None,
                               Optional TimeoutSeconds As Integer = 120) As DialogAnswerer
        Return Run(Sub(a) Action(), Answer, TimeoutSeconds)
    End Function

    ''' <summary>Processes pending window messages for about Milliseconds.</summary>
    Public Shared Sub Pump(Optional Milliseconds As Integer = 100)
        Dim Until = DateTime.Now.AddMilliseconds(Milliseconds)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop While DateTime.Now < Until
    End Sub

    ''' <summary>Shows a form (modeless) and lets it load and paint.</summary>
    Public Shared Function Show(Of T As Form)(Form As T) As T
        Form.Show()
        Pump()
        Return Form
    End Function

    ''' <summary>Gives focus to a control and lets its Enter/Leave events run.</summary>
    Public Shared Sub Focus(Control As Control)
        Control.Focus()
        Pump(50)
    End Sub

    ''' <summary>Types a text into a box of a dialog and leaves it for its Cancelar button, so its TextChanged and Leave handlers run.</summary>
    Public Shared Sub Escribir(Form As Form, Nombre As String, Texto As String)
        Dim c = Ctl(Of Control)(Form, Nombre)
        Focus(c)
        c.Text = Texto
        Focus(Ctl(Of Control)(Form, "btnCancelar"))
    End Sub

    ''' <summary>A control of the form (or any container) by name, at any depth.</summary>
    Public Shared Function Ctl(Of T As Control)(Parent As Control, Name As String) As T
        Dim Found = Parent.Controls.Find(Name, True)
        If Found.Length = 0 Then
            Dim v = Member(Parent, Name)
            If TypeOf v Is T Then Return DirectCast(v, T)
            Throw New ArgumentException("No control " & Name & " in " & Parent.Name)
        End If
        Return DirectCast(Found(0), T)
    End Function

    ''' <summary>A menu or tool-strip item of the form by name, at any depth.</summary>
    Public Shared Function Item(Form As Control, Name As String) As ToolStripItem
        Dim v = TryCast(Member(Form, Name), ToolStripItem)
        If v IsNot Nothing Then Return v
        For Each s In AllControls(Form).OfType(Of ToolStrip)()
            Dim r = s.Items.Find(Name, True)
            If r.Length > 0 Then Return r(0)
        Next
        Throw New ArgumentException("No item " & Name & " in " & Form.Name)
    End Function

    Private Shared Iterator Function AllControls(c As Control) As IEnumerable(Of Control)
        For Each x As Control In c.Controls
            Yield x
            For Each y In AllControls(x)
                Yield y
            Next
        Next
    End Function

    Private Const Todo As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance Or
        BindingFlags.Static Or BindingFlags.IgnoreCase Or BindingFlags.FlattenHierarchy

    ''' <summary>Reads a field or property of an object, public or not (e.g. a form's Friend WithEvents control).</summary>
    Public Shared Function Member(Obj As Object, Name As String) As Object
        Dim t = If(TypeOf Obj Is Type, DirectCast(Obj, Type), Obj.GetType())
        Dim Target = If(TypeOf Obj Is Type, Nothing, Obj)
        Do While t IsNot Nothing
            Dim p = t.GetProperty(Name, Todo Or BindingFlags.DeclaredOnly)
            If p IsNot Nothing AndAlso p.GetIndexParameters().Length = 0 Then Return p.GetValue(Target, Nothing)
            Dim f = t.GetField(Name, Todo Or BindingFlags.DeclaredOnly)
            If f IsNot Nothing Then Return f.GetValue(Target)
            t = t.BaseType
        Loop
        Return Nothing
    End Function

    ''' <summary>Calls a method of an object (or a Shared/module method when Obj is a Type), public or not.</summary>
    Public Shared Function Invoke(Obj As Object, Name As String, ParamArray Args As Object()) As Object
        Dim t = If(TypeOf Obj Is Type, DirectCast(Obj, Type), Obj.GetType())
        Return t.InvokeMember(Name, BindingFlags.InvokeMethod Or Todo, Nothing, If(TypeOf Obj Is Type, Nothing, Obj), Args)
    End Function

    ''' <summary>A type of the program by name (e.g. a Friend module "Variables"), in the assembly that holds Sample.</summary>
    Public Shared Function TypeOfProgram(Sample As Type, Name As String) As Type
        Return Sample.Assembly.GetTypes().First(Function(x) String.Equals(x.Name, Name, StringComparison.OrdinalIgnoreCase))
    End Function

    ''' <summary>
    ''' Sets a global of the program (a Shared field or property of one of its modules, e.g. g_strConexion),
    ''' looked up in every module of the assembly that holds Sample.
    ''' </summary>
    Public Shared Sub SetGlobal(Sample As Type, Name As String, Value As Object)
        For Each t In Sample.Assembly.GetTypes()
            Dim f = t.GetField(Name, BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Static Or BindingFlags.IgnoreCase)
            If f IsNot Nothing Then f.SetValue(Nothing, Microsoft.VisualBasic.CompilerServices.Conversions.ChangeType(Value, f.FieldType)) : Return
            Dim p = t.GetProperty(Name, BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Static Or BindingFlags.IgnoreCase)
            If p IsNot Nothing AndAlso p.CanWrite Then p.SetValue(Nothing, Value, Nothing) : Return
        Next
        Throw New ArgumentException("No global " & Name)
    End Sub

    ''' <summary>Reads a global of the program (see SetGlobal).</summary>
    Public Shared Function GetGlobal(Sample As Type, Name As String) As Object
        For Each t In Sample.Assembly.GetTypes()
            Dim f = t.GetField(Name, BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Static Or BindingFlags.IgnoreCase)
            If f IsNot Nothing Then Return f.GetValue(Nothing)
            Dim p = t.GetProperty(Name, BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Static Or BindingFlags.IgnoreCase)
            If p IsNot Nothing AndAlso p.GetIndexParameters().Length = 0 Then Return p.GetValue(Nothing, Nothing)
        Next
        Throw New ArgumentException("No global " & Name)
    End Function
End Class
