<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's form on one UI thread, as its message loop would, and answers each message or
''' input box that it opens with the next answer a test gave (OK when none is left), keeping the texts.
''' </summary>
Public Class Desk
    Public Shared ReadOnly Texts As New List(Of String)
    Private Shared ReadOnly Answers As New Queue(Of DialogResult)
    Private Shared ReadOnly Anchor As New Lazy(Of Control)(AddressOf StartUiThread)

    Private Shared Function StartUiThread() As Control
        Dim created As Control = Nothing
        Dim ready As New ManualResetEvent(False)
        Dim ui As New Thread(Sub()
                                 created = New Control()
                                 created.CreateControl()
                                 Dim timer As New Windows.Forms.Timer With {.Interval = 50}
                                 AddHandler timer.Tick, AddressOf AnswerDialogs
                                 timer.Start()
                                 ready.Set()
                                 Application.Run()
                             End Sub)
        ui.SetApartmentState(ApartmentState.STA)
        ui.IsBackground = True
        ui.Start()
        ready.WaitOne()
        Return created
    End Function

    Public Shared Sub Run(action As Action, ParamArray answersInOrder As DialogResult())
        Texts.Clear()
        Answers.Clear()
        For Each answer In answersInOrder
            Answers.Enqueue(answer)
        Next
        Anchor.Value.Invoke(action)
    End Sub

    ''' <summary>My.Forms keeps its default instances per thread: these are the UI thread's.</summary>
    Private Shared Function OnUi(Of T)(getter As Func(Of T)) As T
        Return CType(Anchor.Value.Invoke(getter), T)
    End Function

    ''' <summary>Waits until the condition holds or the seconds have passed, and tells which.</summary>
    Public Shared Function WaitFor(condition As Func(Of Boolean), seconds As Integer) As Boolean
        Dim deadline = Now.AddSeconds(seconds)
        Do Until condition() Or Now > deadline
            Thread.Sleep(200)
        Loop
        Return condition()
    End Function

    Private Shared Sub AnswerDialogs(sender As Object, e As EventArgs)
        For Each dialog As Form In New ArrayList(Application.OpenForms)
            If dialog.Modal Then
                Dim text = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Texts.Add(If(text Is Nothing, dialog.Controls.OfType(Of TextBox)().First().Text, CStr(text.GetValue(dialog))))
                dialog.DialogResult = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.OK)
            End If
        Next
    End Sub

    ''' <summary>The main form that My.Application creates: its default instance.</summary>
    Public Shared ReadOnly Property Main As Global.App.MainForm
        Get
            Return OnUi(Function() Global.App.My.MyProject.Forms.MainForm)
        End Get
    End Property

    ''' <summary>Closes the running program, if any, and starts it again with the settings saved so far and no server reply yet.</summary>
    Public Shared Sub Start(ParamArray answersInOrder As DialogResult())
        Run(Sub()
                Global.App.My.MyProject.Forms.MainForm = Nothing
                Global.App.SystemHelpers.RequestPayload = Nothing
                Main.Show()
            End Sub, answersInOrder)
    End Sub

    ''' <summary>Starts the program with no saved settings and logs in.</summary>
    Public Shared Sub LogIn(user As String, password As String, ParamArray answersInOrder As DialogResult())
        ForgetSettings()
        Start()
        Run(Sub() TypeLogIn(user, password), answersInOrder)
    End Sub

    ''' <summary>Types the user and password and presses Ingresar; for a step that Run hands to the UI thread.</summary>
    Public Shared Sub TypeLogIn(user As String, password As String)
        Main.TextBox1.Text = user
        Main.TextBox2.Text = password
        Main.Button1.PerformClick()
    End Sub

    Public Shared Sub LogIn()
        LogIn("tienda", "tienda123")
    End Sub

    ''' <summary>Fills in a recharge and asks for it with Button2, confirming it.</summary>
    Public Shared Sub Recharge(carrier As String, number As String, amount As String)
        Run(Sub()
                Main.CarrierList.SelectedItem = carrier
                Main.Num1.Text = number
                Main.Num2.Text = number
                Main.QtyList.SelectedItem = amount
                Main.Button2.PerformClick()
            End Sub, DialogResult.Yes)
    End Sub

    Public Shared ReadOnly Property Report As Global.App.ReportForm
        Get
            Return OnUi(Function() Global.App.My.MyProject.Forms.ReportForm)
        End Get
    End Property

    Public Shared Sub ForgetSettings()
        For Each program In {Resource.appSettings, "App"}
            Try
                DeleteSetting(program)
            Catch ex As ArgumentException
            End Try
        Next
    End Sub

    Public Shared Sub SetField(name As String, value As Object)
        GetType(Global.App.MainForm).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(Main, value)
    End Sub

    ''' <summary>The rows that the recharge server stand-in recorded in one of its files, split in fields.</summary>
    Public Shared Function Records(name As String) As String()()
        Dim file = Path.Combine(Environment.GetEnvironmentVariable("RECORDS"), name)
        Return If(IO.File.Exists(file), IO.File.ReadAllLines(file), New String() {}).Select(Function(r) r.Split("|"c)).ToArray()
    End Function
End Class
