Imports System.Collections.Concurrent
Imports System.Threading
Imports MySql.Data.MySqlClient

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Runs every test's steps on one thread (VB's default form instances belong to the thread that made
' them), against the database belrefen_test made anew from schema.sql, with main_win shown as at start.
Public Module Ui
    ''' <summary>
    ''' Text of every message box that AnswerDialogs answered during the current Run; cleared when
    ''' each Run starts.
    ''' </summary>
    Public Messages As New List(Of String)
    ' What the window messages threw (the program itself would stop on it).
    Public Crashes As New List(Of Exception)
    ' Gets each modal window that opens (message boxes are recorded and answered Yes or OK by default).
    Public Answer As Action(Of Form)
    ' Where the login screen put its group box when the program started.
    Public LoginAtStart As Rectangle

    ''' <summary>
    ''' Steps waiting for the UI thread, which takes them one at a time, in order.
    ''' </summary>
    Private ReadOnly Work As New BlockingCollection(Of Action)
    ''' <summary>
    ''' Modal windows already answered, so a window still open on the next tick is not answered
    ''' twice; entries are dropped once hidden.
    ''' </summary>
    Private ReadOnly Answered As New HashSet(Of Form)
    ''' <summary>
    ''' Set by the first Run only; tests don't run in parallel (see the assembly attribute above),
    ''' so no lock guards it.
    ''' </summary>
    Private Started As Boolean

    Friend ReadOnly Property F As belrefen.My.MyProject.MyForms
        Get
            Return belrefen.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>
    ''' Blocks the test thread until the steps have run on the UI thread, then rethrows any failure
    ''' there as a new exception holding the original.
    ''' </summary>
    Public Sub Run(ByVal steps As Action)
        If Not Started Then
            Started = True
            Dim t As New Thread(Sub()
                                    For Each w In Work.GetConsumingEnumerable()
                                        w()
                                    Next
                                End Sub)
            t.IsBackground = True
            t.SetApartmentState(ApartmentState.STA)
            t.Start()
            ' This nested call finds Started set, so it only queues StartProgram and waits for it;
            ' the program is up before this test's steps are queued.
            Run(AddressOf StartProgram)
        End If
        Dim failure As Exception = Nothing
        Dim done As New ManualResetEventSlim
        Work.Add(Sub()
                     ' Per-test state is reset on the UI thread before the steps run, so each test
                     ' sees only its own messages, crashes and handler.
                     Messages.Clear()
                     Crashes.Clear()
                     Answer = Nothing
                     Try
                         steps()
                         ' Gives pending events and the 100 ms answer timer time to run before the
                         ' test ends.
                         Pump(100)
                     Catch ex As Exception
                         failure = ex
                     End Try
                     ' An exception from a window message wins over one that the steps threw.
                     If Crashes.Count > 0 Then failure = Crashes(0)
                     ' Modal windows still open are closed, so the next test starts from main_win;
                     ' ToList is needed because closing changes OpenForms.
                     For Each form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                         form.Close()
                     Next
                     done.Set()
                 End Sub)
        ' A step that waits forever, such as on an unanswered modal window, fails after a minute
        ' instead of stopping the whole run.
        If Not done.Wait(TimeSpan.FromMinutes(1)) Then Throw New TimeoutException("UI steps hang")
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    Private Sub StartProgram()
        Dim dir = AppDomain.CurrentDomain.BaseDirectory
        IO.Directory.SetCurrentDirectory(dir)
        ' The program reads the database name and language from its ini values, so they are set
        ' before the database is built and main_win opens.
        belrefen.oIniInfo.MdiIniValue("DB", "DATABASE", "belrefen_test")
        belrefen.oIniInfo.MdiIniValue("VER", "LANG", 2)
        ' Runs with no default database, since belrefen_test does not exist yet.
        Sql("DROP DATABASE IF EXISTS belrefen_test; CREATE DATABASE belrefen_test CHARACTER SET utf8;", "")
        Sql(IO.File.ReadAllText("schema.sql"), "belrefen_test")
        ' Exceptions thrown in window message handlers on this thread land here instead of ending
        ' the program.
        AddHandler Application.ThreadException, Sub(sender, e) Crashes.Add(e.Exception)
        ' Every 100 ms the timer looks for a new modal window; it still ticks while a modal loop
        ' runs on this thread.
        Dim timer As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler timer.Tick, AddressOf AnswerDialogs
        timer.Start()
        F.main_win.Show()
        Pump()
        LoginAtStart = F.Form_login.GroupBox_login.Bounds
    End Sub

    ' Runs SQL straight on the test database (data that the screens under test then read).
    Public Sub Sql(ByVal text As String, Optional ByVal database As String = "belrefen_test")
        Dim ini = belrefen.oIniInfo
        ' Connection details come from the program's ini values; only the database can differ.
        Dim cs = String.Format("server={0};port={1};user id={2};password={3};database={4};sslmode=Disabled;charset=utf8",
                               ini.GetIniValue("DB", "SERVER"), ini.GetIniValue("DB", "PORT"), ini.GetIniValue("DB", "USER"),
                               ini.GetIniValue("DB", "PASSWORD"), database)
        Using conn As New MySqlConnection(cs)
            conn.Open()
            ' MySqlScript splits the text at semicolons, so one call can run several statements.
            Call New MySqlScript(conn, text).Execute()
        End Using
    End Sub

    Public Function One(ByVal text As String) As String
        Return belrefen.objMysql.query_mysql(text, "one", MsgBoxResult.No)
    End Function

    ''' <summary>
    ''' Answers at most one new modal window per tick.
    ''' </summary>
    Private Sub AnswerDialogs(ByVal sender As Object, ByVal e As EventArgs)
        Answered.RemoveWhere(Function(x) Not x.Visible)
        For Each form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not form.Visible OrElse Not form.Modal OrElse Answered.Contains(form) Then Continue For
            Answered.Add(form)
            ' A private msgbox_text field marks the program's own message window; any other modal
            ' form goes to Answer.
            Dim text = form.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            If text Is Nothing Then
                ' posted, so that the timer ticks again for the windows the answer opens
                Dim answerNow = Answer, dialog = form
                ' Without Answer the window stays open, and steps waiting on it hit the one-minute
                ' limit.
                If answerNow IsNot Nothing Then form.BeginInvoke(New Action(Sub()
                                                                             Try
                                                                                 answerNow(dialog)
                                                                             Catch ex As Exception
                                                                                 Crashes.Add(ex)
                                                                                 ' Closing the window lets the blocked steps go on,
                                                                                 ' and Run reports the recorded exception.
                                                                                 dialog.Close()
                                                                             End Try
                                                                         End Sub))
            Else
                Messages.Add(text.GetValue(form))
                Dim buttons = form.Controls.OfType(Of Button)()
                ' "&" is removed because it marks a keyboard shortcut in button text; without a
                ' Yes button the first button is clicked.
                Dim yes = buttons.FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Yes")
                If yes Is Nothing Then yes = buttons.First()
                yes.PerformClick()
            End If
            ' Any other new windows wait for later ticks.
            Exit For
        Next
    End Sub

    ' Lets queued window messages (timers, X events) run for a while.
    Public Sub Pump(Optional ByVal ms As Integer = 300)
        ' DoEvents runs queued messages; the 10 ms sleep keeps the loop from spinning.
        Dim until = Now.AddMilliseconds(ms)
        While Now < until
            Application.DoEvents()
            Thread.Sleep(10)
        End While
    End Sub

    Public Sub Login(ByVal id As String, ByVal pwd As String)
        ' Logging out first lets a test log in whatever state the previous test left.
        If F.main_win.ToolStripMenuItem_logout.Enabled Then F.main_win.ToolStripMenuItem_logout.PerformClick()
        F.Form_login.TextBox_lid.Text = id
        F.Form_login.TextBox_lpwd.Text = pwd
        F.Form_login.Button1.PerformClick()
    End Sub
End Module
