Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs every test body on one thread, since the program's default forms (My.Forms) belong to the
''' thread that asks for them. Modal boxes are answered from a queue of replies, as a user would.
''' </summary>
Public Module Ui
    Private ReadOnly Work As New BlockingCollection(Of Action)
    Private Worker As Thread
    Private ReadOnly Replies As New Queue(Of Func(Of Form, DialogResult))
    Private Answered As Form
    Private WithEvents Answerer As System.Windows.Forms.Timer
    ''' <summary>The text of each box answered, in order.</summary>
    Public ReadOnly Seen As New List(Of String)
    Private ReadOnly Errors As New List(Of Exception)

    Public ReadOnly Site As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../stubs/scexec-site"))

    Public Sub Run(ByVal body As Action)
        SyncLock Work
            If Worker Is Nothing Then
                Worker = New Thread(Sub()
                                        For Each job As Action In Work.GetConsumingEnumerable()
                                            job()
                                        Next
                                    End Sub)
                Worker.SetApartmentState(ApartmentState.STA)
                Worker.IsBackground = True
                Worker.Start()
            End If
        End SyncLock
        Dim failure As ExceptionDispatchInfo = Nothing
        Dim done As New ManualResetEventSlim
        Work.Add(Sub()
                     Try
                         If Answerer Is Nothing Then
                             AddHandler Application.ThreadException, Sub(s, e) Errors.Add(e.Exception)
                             Answerer = New System.Windows.Forms.Timer With {.Interval = 50}
                             Answerer.Start()
                         End If
                         Replies.Clear()
                         Seen.Clear()
                         Errors.Clear()
                         Environment.SetEnvironmentVariable("SCEXEC_SITE", Site)
                         body()
                         If Errors.Count > 0 Then Throw Errors(0)
                     Catch ex As TargetInvocationException
                         failure = ExceptionDispatchInfo.Capture(ex.InnerException)
                     Catch ex As Exception
                         failure = ExceptionDispatchInfo.Capture(ex)
                     End Try
                     done.Set()
                 End Sub)
        If Not done.Wait(TimeSpan.FromMinutes(3)) Then Throw New TimeoutException("a box was left unanswered")
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    ''' <summary>The next box is closed with this result.</summary>
    Public Sub Answer(ByVal result As DialogResult)
        Replies.Enqueue(Function(f) result)
    End Sub

    ''' <summary>The next box is handed to act, which clicks in it as a user would.</summary>
    Public Sub Answer(ByVal act As Action(Of Form))
        Replies.Enqueue(Function(f)
                            act(f)
                            Return DialogResult.None
                        End Function)
    End Sub

    Private Sub Answerer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Answerer.Tick
        Dim box As Form = Nothing
        For Each f As Form In Application.OpenForms
            If f.Modal AndAlso f.Visible Then box = f
        Next
        If box Is Nothing OrElse box Is Answered OrElse Replies.Count = 0 Then Return
        Answered = box
        Dim text As FieldInfo = box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
        Seen.Add(If(text Is Nothing, box.Text, CStr(text.GetValue(box))))
        Dim reply As Func(Of Form, DialogResult) = Replies.Dequeue()
        ' Run after this tick, so that a box opened by the reply gets answered too.
        box.BeginInvoke(New MethodInvoker(Sub()
                                              Dim result As DialogResult = reply(box)
                                              If result <> DialogResult.None Then
                                                  box.DialogResult = result
                                                  box.Close()
                                              End If
                                          End Sub))
    End Sub

    ''' <summary>Lets the program run until done is true.</summary>
    Public Sub WaitFor(ByVal done As Func(Of Boolean), Optional ByVal seconds As Integer = 60)
        Dim limit As Date = Date.Now.AddSeconds(seconds)
        Do Until done()
            If Date.Now > limit Then Throw New TimeoutException("waited in vain")
            Application.DoEvents()
            Thread.Sleep(5)
        Loop
    End Sub

    ''' <summary>The program's own main form on this thread.</summary>
    Public Function Main() As frmMain
        Return KensakunShop.My.MyProject.Forms.frmMain
    End Function

    ''' <summary>Calls a member of frmMain that is not public.</summary>
    Public Function Calls(ByVal name As String, ParamArray args() As Object) As Object
        Return GetType(frmMain).GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(Main, args)
    End Function

    Public Function Field(ByVal name As String) As Object
        Return GetType(frmMain).GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Main)
    End Function

    Public Sub SetField(ByVal name As String, ByVal value As Object)
        GetType(frmMain).GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(Main, value)
    End Sub

    ''' <summary>Raises a control's event as its own OnXxx method does, so the Handles clauses run.</summary>
    Public Sub Raise(ByVal target As Object, ByVal onEvent As String, ParamArray args() As Object)
        target.GetType().GetMethod(onEvent, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public,
                                   Nothing, Array.ConvertAll(args, Function(a) a.GetType()), Nothing).Invoke(target, args)
    End Sub

    Public Sub Click(ByVal target As Object)
        Raise(target, "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' The main form as frmMain_Load leaves it past the licence check, on a new save and work folder
    ''' with a new copy of the template database.
    ''' </summary>
    Public Function Fresh() As frmMain
        Dim f As frmMain = Main()
        If f.dgYahooList.ColumnCount = 0 Then
            f.dgYahooList.ColumnCount = 20
            f.dgRakutenList.ColumnCount = 13
            f.dgYahooList.Columns(11).Visible = False
            f.dgRakutenList.Columns(10).Visible = False
            Calls("YahooHeaderView")
            Calls("RakutenHeaderView")
        End If
        Dim root As String = NewDir()
        Calls("CloseMDBFile")
        f.KensaClass.SaveDir = root & "\save"
        f.KensaClass.TempDir = root & "\temp"
        Calls("FindFolder")
        SetField("LogFlag", True)
        Calls("MakeLogList", "First", "")
        Assert.True(Calls("OpenMDBFile"))
        Calls("FieldSizeGet")
        f.TabControl1.SelectedIndex = 0
        f.ViewTable = "Yahoo"
        f.dgYahooList.Rows.Clear()
        f.dgRakutenList.Rows.Clear()
        Calls("CategoryView", "Yahoo")
        Calls("CategoryView", "Rakuten")
        Return f
    End Function

    ''' <summary>A new folder name under the temporary folder.</summary>
    Public Function NewDir() As String
        Return Path.Combine(Path.GetTempPath(), "kensakun-test", Guid.NewGuid().ToString("N"))
    End Function

    ''' <summary>A site of its own for the scraper stand-in: file name and lines.</summary>
    Public Sub UseSite(ByVal ParamArray files() As Object)
        Dim dir As String = NewDir()
        Directory.CreateDirectory(dir)
        For i As Integer = 0 To files.Length - 1 Step 2
            File.WriteAllLines(Path.Combine(dir, files(i) & ".txt"), CType(files(i + 1), IEnumerable(Of String)))
        Next
        Environment.SetEnvironmentVariable("SCEXEC_SITE", dir)
    End Sub
End Module
