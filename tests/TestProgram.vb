Imports System.IO
Imports System.Threading
Imports System.Windows.Forms

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program once per test run the way a user starts it (EntryPoint.main with a command
''' line, on a fresh copy of the seed store) on its own UI thread, and runs test code on that thread
''' while the main window is up. frmMain is never closed here: its FormClosed ends the process.
''' </summary>
Public Module TestProgram

    Private _thread As Thread
    Private ReadOnly _shown As New ManualResetEvent(False)
    Private _startError As Exception

    Public Sub EnsureStarted()
        If _thread IsNot Nothing Then
            If _startError IsNot Nothing Then Throw New Exception("The program did not start.", _startError)
            Exit Sub
        End If
        Dim dataFolder As String = Path.Combine(Path.GetTempPath(), "lorralin-tests-" & Process.GetCurrentProcess().Id)
        Directory.CreateDirectory(dataFolder)
        Environment.SetEnvironmentVariable("LORRALIN_DATA", dataFolder)
        StandIn.Store.ResetFromSeed()
        _thread = New Thread(AddressOf RunProgram)
        _thread.SetApartmentState(ApartmentState.STA)
        _thread.IsBackground = True
        _thread.Start()
        If Not _shown.WaitOne(TimeSpan.FromSeconds(120)) Then Throw New TimeoutException("The main window did not open.")
        If _startError IsNot Nothing Then Throw New Exception("The program did not start.", _startError)
    End Sub

    Private Sub RunProgram()
        Dim onIdle As EventHandler = Nothing
        onIdle = Sub(s As Object, e As EventArgs)
                     ' frmMain_Load runs Application.DoEvents before it fills the tree: wait for the tree.
                     If LORRALIN.EntryPoint.MainForm IsNot Nothing AndAlso LORRALIN.EntryPoint.MainForm.Visible AndAlso LORRALIN.EntryPoint.MainForm.treeAP.Nodes.Count > 0 Then
                         RemoveHandler Application.Idle, onIdle
                         _shown.Set()
                     End If
                 End Sub
        AddHandler Application.Idle, onIdle
        Try
            LORRALIN.EntryPoint.main(New String() {"USER=PAYADMIN"})
        Catch ex As Exception
            _startError = ex
            _shown.Set()
        End Try
    End Sub

    ''' <summary>Runs f on the program's UI thread and returns its result.</summary>
    Public Function Run(Of T)(f As Func(Of T)) As T
        EnsureStarted()
        Return DirectCast(LORRALIN.EntryPoint.MainForm.Invoke(f), T)
    End Function

    Public Sub Run(a As Action)
        EnsureStarted()
        LORRALIN.EntryPoint.MainForm.Invoke(a)
    End Sub

End Module
