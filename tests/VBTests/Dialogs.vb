Imports System.Reflection

''' <summary>
''' Answers the message boxes, input boxes and modal forms that a part opens while a test runs, in
''' the order they open, and records what each showed. An answer is a DialogResult (the button
''' clicked in a message box, or the result a modal form closes with), a String (typed into an
''' input box before OK) or an Action(Of Form) (run on a modal form, which it must close). A box
''' with no answer left gets OK; a form with none is closed.
''' </summary>
Public NotInheritable Class Dialogs
    Implements IDisposable

    ''' <summary>Each box's text, input box's prompt or modal form's caption, in order.</summary>
    Public ReadOnly Shown As New List(Of String)
    ''' <summary>Each box's or form's title bar, in the same order.</summary>
    Public ReadOnly Titles As New List(Of String)

    Private ReadOnly Answers As New Queue(Of Object)
    Private ReadOnly Seen As New List(Of Form)
    Private WithEvents Poll As New Timer()

    Public Sub New(ParamArray answers As Object())
        For Each answer As Object In answers
            Me.Answers.Enqueue(answer)
        Next
        Poll.Interval = 50
        Poll.Start()
    End Sub

    ''' <summary>A message box keeps its text in a private field of Mono's MessageBoxForm.</summary>
    Private Shared ReadOnly BoxText As FieldInfo = GetType(MessageBox).GetNestedType("MessageBoxForm", BindingFlags.NonPublic).GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)

    Private Sub Poll_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Poll.Tick
        For Each form As Form In New ArrayList(Application.OpenForms)
            If form.Modal AndAlso form.Visible AndAlso Not Seen.Contains(form) Then
                Seen.Add(form)
                Answer(form, If(Answers.Count > 0, Answers.Dequeue(), Nothing))
                Return
            End If
        Next
    End Sub

    Private Sub Answer(ByVal form As Form, ByVal answer As Object)
        Titles.Add(form.Text)
        If BoxText.DeclaringType.IsInstanceOfType(form) Then
            Shown.Add(CStr(BoxText.GetValue(form)))
            form.DialogResult = If(answer Is Nothing, DialogResult.OK, CType(answer, DialogResult))
        ElseIf TypeOf answer Is String Then
            Shown.Add(Find(Of Label)(form).Text)
            Find(Of TextBox)(form).Text = CStr(answer)
            Find(Of Button)(form).PerformClick()
        Else
            Shown.Add(form.Text)
            If TypeOf answer Is DialogResult Then
                form.DialogResult = CType(answer, DialogResult)
            ElseIf answer Is Nothing Then
                form.BeginInvoke(New MethodInvoker(AddressOf form.Close))
            Else
                form.BeginInvoke(CType(answer, Action(Of Form)), form)
            End If
        End If
    End Sub

    ''' <summary>The first control of a type on a form: an input box's prompt, text box or OK button.</summary>
    Private Shared Function Find(Of T As Control)(ByVal form As Form) As T
        For Each c As Control In form.Controls
            If TypeOf c Is T Then Return CType(c, T)
        Next
        Return Nothing
    End Function

    ''' <summary>Lets the program run, timers included, until count boxes or forms have shown, or the seconds pass.</summary>
    Public Sub WaitFor(ByVal count As Integer, Optional ByVal seconds As Integer = 30)
        Dim deadline As Date = Now.AddSeconds(seconds)
        Do While Shown.Count < count AndAlso Now < deadline
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Poll.Dispose()
    End Sub

    ''' <summary>The control a designer named, found on a form or any of its containers.</summary>
    Public Shared Function Control(ByVal owner As Control, ByVal name As String) As Control
        Return owner.Controls.Find(name, True)(0)
    End Function

    ''' <summary>Clicks a button the way a user does, so its Click handlers run.</summary>
    Public Shared Sub Click(ByVal owner As Control, ByVal name As String)
        CType(Control(owner, name), Button).PerformClick()
    End Sub

    ''' <summary>Follows a link label's link as a user's click does, so its LinkClicked handlers run.</summary>
    Public Shared Sub Follow(ByVal owner As Control, ByVal name As String)
        Dim link As LinkLabel = CType(Control(owner, name), LinkLabel)
        GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(link, New Object() {New LinkLabelLinkClickedEventArgs(link.Links(0))})
    End Sub

    ''' <summary>
    ''' Follows a link of a program's menu form, as its user does, and runs use on the modal form that
    ''' opens, which is then closed. Returns the boxes and forms shown, that form first.
    ''' </summary>
    Public Shared Function Open(Of MenuForm As {Form, New})(ByVal link As String, ByVal use As Action(Of Form)) As List(Of String)
        Dim failure As Exception = Nothing
        Dim answer As Action(Of Form) = Sub(form)
                                            Try
                                                use(form)
                                            Catch e As Exception
                                                failure = e
                                            Finally
                                                form.Close()
                                                If form.Visible Then form.Dispose() 'closing is refused while a box fails validation
                                            End Try
                                        End Sub
        Using boxes As New Dialogs(answer), menu As New MenuForm()
            menu.Show()
            Follow(menu, link)
            If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
            Return boxes.Shown
        End Using
    End Function

    ''' <summary>What the part wrote with Debug.WriteLine while work ran, a line each.</summary>
    Public Shared Function DebugLines(ByVal work As Action) As String()
        Dim lines As New IO.StringWriter()
        Dim listener As New TextWriterTraceListener(lines)
        Debug.Listeners.Add(listener)
        Try
            work()
        Finally
            Debug.Listeners.Remove(listener)
        End Try
        Return lines.ToString().Replace(Chr(13) & Environment.NewLine, Environment.NewLine).Split({Environment.NewLine}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    ''' <summary>Runs a program from its start (Sub Main), as its user starts it, with the arguments given.</summary>
    Public Shared Sub Start(ByVal program As String, ParamArray args As String())
        Dim main As MethodInfo = Assembly.Load(program).EntryPoint
        main.Invoke(Nothing, If(main.GetParameters().Length = 0, Nothing, New Object() {args}))
    End Sub
End Class
