<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module Program
    ''' <summary>The program's own My.Settings.</summary>
    Public ReadOnly Property Settings As ElvoVo.My.MySettings
        Get
            Return ElvoVo.My.MySettings.Default
        End Get
    End Property

    ''' <summary>The program's default form instances; read them on its UI thread.</summary>
    Public ReadOnly Property Forms As ElvoVo.My.MyProject.MyForms
        Get
            Return ElvoVo.My.MyProject.Forms
        End Get
    End Property
End Module

''' <summary>
''' Starts the program as its Main does, My.Application.Run on a thread of its own, with the
''' settings pointed at a TcpListener on 127.0.0.1 that stands for the game's server.
''' </summary>
Friend Class RunningApp
    Implements IDisposable

    Public ReadOnly Listener As New System.Net.Sockets.TcpListener(System.Net.IPAddress.Loopback, 0)
    Public Main As ElvoVo.frmMain
    Private App As ElvoVo.My.MyApplication
    Private UiThread As System.Threading.Thread
    ''' <summary>A control of the test's own on the program's UI thread, to run code there.</summary>
    Private Marshal As Control
    Private Server As System.Net.Sockets.TcpClient
    Private ServerReader As System.IO.StreamReader

    Public Sub New(Optional ByVal connect As Boolean = True)
        Listener.Start()
        Settings.Hostname = "127.0.0.1"
        Settings.Port = CType(Listener.LocalEndpoint, System.Net.IPEndPoint).Port
        Start()
        If connect Then Accept()
    End Sub

    Public Sub Start()
        Dim ready As New System.Threading.ManualResetEvent(False)
        UiThread = New System.Threading.Thread(
            Sub()
                Marshal = New Control
                Marshal.CreateControl()
                App = ElvoVo.My.MyProject.Application
                AddHandler App.Startup, Sub() ready.Set()
                App.Run(New String() {})
            End Sub)
        UiThread.SetApartmentState(System.Threading.ApartmentState.STA)
        UiThread.IsBackground = True
        UiThread.Start()
        Assert.True(ready.WaitOne(10000), "the program did not start")
        ' Mono runs Load while it creates the window's handle, so a handle means Load has ended.
        WaitFor(Function() Ui(Function() App.ApplicationContext IsNot Nothing AndAlso App.ApplicationContext.MainForm IsNot Nothing AndAlso
                                         App.ApplicationContext.MainForm.IsHandleCreated AndAlso App.ApplicationContext.MainForm.Visible))
        Main = Ui(Function() CType(App.ApplicationContext.MainForm, ElvoVo.frmMain))
    End Sub

    ''' <summary>Takes the program's next connection.</summary>
    Public Sub Accept()
        Dim pending = Listener.AcceptTcpClientAsync
        Assert.True(pending.Wait(10000), "the program did not connect")
        Server = pending.Result
        ServerReader = New System.IO.StreamReader(Server.GetStream)
        WaitFor(Function() ElvoVo.mdCon.Connected)
    End Sub

    Public Sub Send(ByVal line As String)
        Dim bytes() As Byte = System.Text.Encoding.UTF8.GetBytes(line & vbCrLf)
        Server.GetStream.Write(bytes, 0, bytes.Length)
    End Sub

    ''' <summary>The next line the program sent, or Nothing once it closed the connection.</summary>
    Public Function ReceiveLine() As String
        Server.ReceiveTimeout = 10000
        Return ServerReader.ReadLine
    End Function

    ''' <summary>
    ''' Runs code on the program's UI thread, where its forms live; a failed assertion is carried
    ''' back to the test's own thread.
    ''' </summary>
    Public Function Ui(Of T)(ByVal f As Func(Of T)) As T
        Dim result As T
        Dim failure As System.Runtime.ExceptionServices.ExceptionDispatchInfo = Nothing
        Marshal.Invoke(New Action(
            Sub()
                Try
                    result = f()
                Catch ex As Exception
                    failure = System.Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex)
                End Try
            End Sub))
        If failure IsNot Nothing Then failure.Throw()
        Return result
    End Function

    Public Sub Ui(ByVal a As Action)
        Ui(Function()
               a()
               Return True
           End Function)
    End Sub

    ''' <summary>Runs code on the UI thread without waiting, for a click that opens a dialog.</summary>
    Public Sub UiLater(ByVal a As Action)
        Marshal.BeginInvoke(a)
    End Sub

    ''' <summary>Waits until the condition holds.</summary>
    Public Shared Sub WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 10)
        Dim until As Date = Date.Now.AddSeconds(seconds)
        Do Until condition()
            Assert.True(Date.Now < until, "timed out waiting")
            System.Threading.Thread.Sleep(50)
        Loop
    End Sub

    ''' <summary>Ends the program through its tray menu's Exit, as a user does.</summary>
    Public Sub ExitProgram()
        If Not UiThread.IsAlive Then Exit Sub
        ' Mono still delivers queued paint messages to a window closed at once after it was
        ' shown or recreated, and then fails on the disposed form; a moment lets them arrive.
        System.Threading.Thread.Sleep(1000)
        UiLater(Sub() Main.ExitToolStripMenuItem.PerformClick())
        Assert.True(UiThread.Join(10000), "the program did not end")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ExitProgram()
        If Server IsNot Nothing Then Server.Close()
        Listener.Stop()
    End Sub
End Class
