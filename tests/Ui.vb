Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

''' <summary>
''' Runs the tests' form code on one thread, as the program runs it: My.Forms keeps its default
''' instances per thread. Message boxes are answered by the text of their buttons.
''' </summary>
Friend Module Ui
    Private ReadOnly work As New BlockingCollection(Of Action)
    Private ReadOnly uiThread As Thread = StartThread()
    Private ReadOnly answers As New Queue(Of String)
    Private WithEvents answerTimer As System.Windows.Forms.Timer
    ''' <summary>Button texts and message of each message box answered, in order.</summary>
    Public ReadOnly Seen As New List(Of String)

    ''' <summary>The program's default form instances.</summary>
    Friend ReadOnly Property Forms As Global.BSM_1__PC_.My.MyProject.MyForms
        Get
            Return Global.BSM_1__PC_.My.MyProject.Forms
        End Get
    End Property

    Private Function StartThread() As Thread
        Dim t As New Thread(Sub()
                                For Each a In work.GetConsumingEnumerable()
                                    a()
                                Next
                            End Sub)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        Return t
    End Function

    Public Sub Run(body As Action)
        Dim err As Exception = Nothing
        Dim done As New ManualResetEventSlim()
        work.Add(Sub()
                     Try
                         body()
                     Catch ex As Exception
                         err = ex
                     Finally
                         answers.Clear()
                         done.Set()
                     End Try
                 End Sub)
        If Not done.Wait(120000) Then Throw New TimeoutException("the form code did not return")
        If err IsNot Nothing Then ExceptionDispatchInfo.Capture(err).Throw()
    End Sub

    ''' <summary>Disposes every default form, moves to a new empty data folder and starts the program's main form.</summary>
    Public Sub FreshStart()
        For Each f In Forms.GetType().GetFields(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
            Dim form = TryCast(f.GetValue(Forms), Form)
            If form IsNot Nothing Then form.Dispose()
        Next
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), "bsm1-tests", Guid.NewGuid().ToString())
        IO.Directory.CreateDirectory(dir)
        Environment.CurrentDirectory = dir
        Seen.Clear()
        Forms.StartForm.Show()
        Pump()
    End Sub

    Public Sub Pump()
        For i = 1 To 20
            Application.DoEvents()
            Thread.Sleep(5)
        Next
    End Sub

    ''' <summary>The next message boxes and file dialogs are answered with these buttons, in order.</summary>
    Public Sub Answer(ParamArray texts As String())
        For Each t In texts
            answers.Enqueue(t)
        Next
        If answerTimer Is Nothing Then answerTimer = New System.Windows.Forms.Timer With {.Interval = 20}
        answerTimer.Start()
    End Sub

    Private Sub answerTimer_Tick(sender As Object, e As EventArgs) Handles answerTimer.Tick
        If answers.Count = 0 Then answerTimer.Stop() : Return
        For Each f As Form In Application.OpenForms
            If (f.GetType().FullName.Contains("MessageBox") OrElse f.GetType().FullName.Contains("DialogForm")) AndAlso f.Visible Then
                Dim buttons = f.Controls.OfType(Of Button)().OrderBy(Function(b) b.Left).ToList()
                Dim target = buttons.FirstOrDefault(Function(b) b.Text = answers.Peek())
                If target Is Nothing Then Return
                Dim texts = f.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly).Where(Function(x) x.FieldType Is GetType(String)).Select(Function(x) x.GetValue(f))
                Seen.Add(String.Join("|", buttons.Select(Function(b) b.Text)) & ": " & f.Text & ": " & String.Join(" ", texts))
                answers.Dequeue()
                target.PerformClick()
                Return
            End If
        Next
    End Sub

    ''' <summary>Opens the chart from Main as a user does and answers the licence prompt with «ТЕСТОВЫЙ».</summary>
    Public Function OpenChart() As NewProcessTable_Activity
        FreshStart()
        Answer("ТЕСТОВЫЙ", "OK")
        Click(Forms.Main.Label3)
        Return Forms.NewProcessTable_Activity
    End Function

    ''' <summary>Loads example n (1 to 5) from the chart's Examples menu, answering its question with Yes.</summary>
    Public Sub LoadExample(chart As NewProcessTable_Activity, n As Integer)
        Answer("Yes")
        Dim items = {chart.Primer01, chart.Primer2, chart.Primer3, chart.Primer4, chart.Primer5}
        items(n - 1).PerformClick()
        Pump()
    End Sub

    ''' <summary>Opens the calculator for a chart cell through the chart's menu item «редактировать».</summary>
    Public Function EditCell(chart As NewProcessTable_Activity, column As Integer, row As Integer) As Elements_Layout
        chart.CLV.CurrentCell = chart.CLV(column, row)
        MenuClick(chart.ContextMenuStrip1, chart.Menu_Edit)
        Return Forms.Elements_Layout
    End Function

    Public Sub MenuClick(menu As ContextMenuStrip, item As ToolStripItem)
        Raise(menu, "OnItemClicked", New ToolStripItemClickedEventArgs(item))
    End Sub

    ''' <summary>Calls a method of the program, private ones included.</summary>
    Public Function [Call](target As Object, name As String, ParamArray args As Object()) As Object
        Return target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(target, args)
    End Function

    ''' <summary>Raises a control's Click as a mouse click does.</summary>
    Public Sub Click(c As Control)
        Raise(c, "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>Raises an event of a control through its protected On... method, as Windows Forms does.</summary>
    Public Sub Raise(c As Control, onMethod As String, e As EventArgs)
        c.GetType().GetMethod(onMethod, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public, Nothing, {e.GetType()}, Nothing).Invoke(c, {e})
        Pump()
    End Sub
End Module
