' Runs test bodies on one STA thread, where the program's default form instances live, and starts
' the program once there as My.Application does, with the state a user's first run leaves behind.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
<Assembly: TestCollectionOrderer("DraroDor.Tests.ByName", "DraroDor.Tests")>
<Assembly: TestCaseOrderer("DraroDor.Tests.ByName", "DraroDor.Tests")>

' The tests share one program, so they run in one fixed order wherever the checkout lies (classes
' by name, tests as written); xunit's own order follows hashes of the assembly's path.
Public Class ByName
    Implements ITestCollectionOrderer, Sdk.ITestCaseOrderer
    Public Function OrderTestCollections(ByVal c As IEnumerable(Of Abstractions.ITestCollection)) As IEnumerable(Of Abstractions.ITestCollection) Implements ITestCollectionOrderer.OrderTestCollections
        Return c.OrderBy(Function(x) x.DisplayName, StringComparer.Ordinal)
    End Function
    Public Function OrderTestCases(Of T As Abstractions.ITestCase)(ByVal c As IEnumerable(Of T)) As IEnumerable(Of T) Implements Sdk.ITestCaseOrderer.OrderTestCases
        Return c.OrderBy(Function(x) CType(x.TestMethod.Method, Abstractions.IReflectionMethodInfo).MethodInfo.MetadataToken).ThenBy(Function(x) x.DisplayName, StringComparer.Ordinal)
    End Function
End Class

Public Module UI
    Private ReadOnly work As New System.Collections.Concurrent.BlockingCollection(Of Action)
    Private uiThread As Threading.Thread
    Private started As Boolean

    Public Sub Run(ByVal body As Action)
        If uiThread Is Nothing Then
            uiThread = New Threading.Thread(Sub()
                                                For Each a In work.GetConsumingEnumerable() : a() : Next
                                            End Sub)
            uiThread.SetApartmentState(Threading.ApartmentState.STA)
            uiThread.IsBackground = True
            uiThread.Start()
        End If
        Dim failure As Exception = Nothing
        Dim done As New Threading.ManualResetEvent(False)
        work.Add(Sub()
                     Try
                         body()
                     Catch ex As Exception
                         failure = ex
                     Finally
                         done.Set()
                     End Try
                 End Sub)
        done.WaitOne()
        If failure IsNot Nothing Then Throw New Exception(failure.ToString(), failure)
    End Sub

    ' The program's main form, created and loaded once as My.Application does; a first start's
    ' touch-panel question (Form30) is answered with its default, as a user would.
    Public Function StartProgram() As Form1
        Dim f = DraroDor.My.MyProject.Forms.Form1
        If Not started Then
            File.Delete(Form1.GetAppPath() & "/DraroDor.ini")
            Dim answer As EventHandler = Sub(s, e)
                                             For Each q In Application.OpenForms.OfType(Of Form30)().ToList()
                                                 q.Button1.PerformClick()
                                             Next
                                         End Sub
            AddHandler Application.Idle, answer
            f.Show()
            RemoveHandler Application.Idle, answer
            started = True
        End If
        Pump()
        Return f
    End Function

    ' Runs body while a timer answers each modal dialog that appears: answer(form) for the
    ' program's own forms, OK for anything else (message boxes). Returns how many it answered.
    Public Function Answering(ByVal answer As Action(Of Form), ByVal body As Action) As Integer
        Dim asked = 0, busy As New HashSet(Of Form)
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                   If Not f.Modal OrElse Not f.Visible OrElse Not busy.Add(f) Then Continue For
                                   asked += 1
                                   If f.GetType().Assembly Is GetType(Form1).Assembly Then answer(f) Else f.DialogResult = DialogResult.OK
                                   busy.Remove(f)
                               Next
                           End Sub
        t.Start()
        Try
            body()
        Finally
            t.Stop() : t.Dispose()
        End Try
        Return asked
    End Function

    Public Sub Pump()
        For i = 1 To 5 : Application.DoEvents() : Next
    End Sub

    ' A text file in a fresh temporary folder.
    Public Function WriteText(ByVal name As String, ByVal text As String, Optional ByVal enc As Text.Encoding = Nothing) As String
        Dim dir = Path.Combine(Path.GetTempPath(), "drarodor-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim p = Path.Combine(dir, name)
        File.WriteAllText(p, text, If(enc, New Text.UTF8Encoding(False)))
        Return p
    End Function
End Module

' The test program: Form1_Load reads the process's command line as a file to open, so the tests
' run in a process started with no arguments, through xunit's own in-process runner.
Public Module TestMain
    Public Function Main() As Integer
        Dim passed = 0, failed = 0
        Dim finished As New Threading.ManualResetEvent(False)
        Using runner = Xunit.Runners.AssemblyRunner.WithoutAppDomain(Reflection.Assembly.GetExecutingAssembly().Location)
            runner.OnTestStarting = Sub(i) Console.WriteLine("- " & i.TestDisplayName)
            runner.OnTestPassed = Sub(i) passed += 1
            runner.OnTestFailed = Sub(i)
                                      failed += 1
                                      Console.WriteLine("FAIL " & i.TestDisplayName & ": " & i.ExceptionMessage & vbLf & i.ExceptionStackTrace)
                                  End Sub
            runner.OnExecutionComplete = Sub(i) finished.Set()
            Dim only = Environment.GetEnvironmentVariable("TESTS")
            If only <> "" Then runner.TestCaseFilter = Function(t) only.Split(","c).Any(Function(o) t.DisplayName.Contains(o))
            runner.Start(parallel:=False)
            finished.WaitOne()
            Do While runner.Status <> Xunit.Runners.AssemblyRunnerStatus.Idle : Threading.Thread.Sleep(100) : Loop
        End Using
        Console.WriteLine(passed & " passed, " & failed & " failed")
        Return If(failed = 0 AndAlso passed > 0, 0, 1)
    End Function
End Module
