Imports System.Collections.Concurrent
Imports System.IO
Imports System.Net
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading
Imports Radio_Reference

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program in the test process: its windows on one UI thread, a working folder of the
''' test's own, no registry values of earlier tests, and its web addresses served by the stub server.
''' Message boxes are answered with Answer, and their texts kept in Messages, once each, also while a
''' box shown from another thread is still closing.
''' </summary>
Public MustInherit Class ProgramTest
    Implements IDisposable

    Private Shared ReadOnly work As New BlockingCollection(Of Action)()
    Private Shared uiThread As Thread
    Private Shared ReadOnly port As Integer = FreePort()
    Private server As HttpListener
    Protected ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Protected ReadOnly Messages As New List(Of String)
    Protected Answer As DialogResult = DialogResult.OK
    Protected Const Key = "HKEY_CURRENT_USER\Software\Sam_Example\CAD\RadioReference"

    Protected Sub New()
        Directory.CreateDirectory(Folder)
        Environment.CurrentDirectory = Folder
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\Sam_Example", False)
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & port)
        Serve("")
    End Sub

    ''' <summary>Starts the stub server anew with this update version and file.</summary>
    Protected Sub Serve(ByVal version As String, Optional ByVal updateFile As String = "")
        If server IsNot Nothing Then server.Close()
        server = StubServer.StubServer.Start(port, version, updateFile)
    End Sub

    Private Shared Function FreePort() As Integer
        Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        FreePort = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
    End Function

    ''' <summary>
    ''' Runs body on the UI thread, answering message boxes meanwhile; then closes the windows.
    ''' </summary>
    Protected Sub OnUi(ByVal body As Action)
        SyncLock work
            If uiThread Is Nothing Then
                uiThread = New Thread(Sub()
                                          For Each job In work.GetConsumingEnumerable()
                                              job()
                                          Next
                                      End Sub)
                uiThread.SetApartmentState(ApartmentState.STA)
                uiThread.IsBackground = True
                uiThread.Start()
            End If
        End SyncLock
        Dim failure As ExceptionDispatchInfo = Nothing
        Using done As New ManualResetEventSlim()
            work.Add(Sub()
                         Dim answerer As New System.Windows.Forms.Timer With {.Interval = 50}
                         AddHandler answerer.Tick, AddressOf AnswerMessageBoxes
                         answerer.Start()
                         Try
                             ForgetOpenFeeds()
                             body()
                         Catch ex As Exception
                             failure = ExceptionDispatchInfo.Capture(ex)
                         Finally
                             answerer.Dispose()
                             Radio_Reference.My.MyProject.Forms.RadioReference_Main = Nothing
                             Radio_Reference.My.MyProject.Forms.View_Database_Window = Nothing
                             done.Set()
                         End Try
                     End Sub)
            If Not done.Wait(TimeSpan.FromMinutes(2)) Then Throw New TimeoutException("The UI thread did not finish.")
        End Using
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    Private Sub AnswerMessageBoxes(ByVal sender As Object, ByVal e As EventArgs)
        For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm" AndAlso f.DialogResult = DialogResult.None).ToList()
            Messages.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)).Trim())
            box.DialogResult = Answer
        Next
    End Sub

    ''' <summary>Lets the program handle its messages until done says yes; fails after 20 s.</summary>
    Protected Shared Sub WaitFor(ByVal done As Func(Of Boolean))
        Dim limit = DateTime.Now.AddSeconds(20)
        Do
            Application.DoEvents()
            If done() Then Return
            Thread.Sleep(20)
        Loop While DateTime.Now < limit
        Throw New TimeoutException("The program did not get there.")
    End Sub

    ''' <summary>Shows the main window, as the program's start does, and lets its Load run.</summary>
    Protected Shared Function Start() As RadioReference_Main
        Dim main = Radio_Reference.My.MyProject.Forms.RadioReference_Main
        main.Show()
        Application.DoEvents()
        Return main
    End Function

    ''' <summary>Closes the main window, as at exit, and starts the program again.</summary>
    Protected Shared Function Restart(ByVal main As RadioReference_Main) As RadioReference_Main
        main.Close()
        Radio_Reference.My.MyProject.Forms.View_Database_Window = Nothing
        ForgetOpenFeeds()
        Return Start()
    End Function

    ''' <summary>Forgets the open feeds that the program keeps in memory, as a new process would.</summary>
    Private Shared Sub ForgetOpenFeeds()
        Panel_Controls.URL_List = Nothing
        Panel_Controls.URL_Database = Nothing
        Panel_Controls.Checklistbox_list = Nothing
        Panel_Controls.Panel_Num = 0
        Panel_Controls.Loading = 0
    End Sub

    ''' <summary>The feed panels in the main window, in the order they were added.</summary>
    Protected Shared Function Panels(ByVal main As RadioReference_Main) As List(Of GroupBox)
        Return main.Panel1.Controls.OfType(Of GroupBox)().OrderBy(Function(p) p.Name).ToList()
    End Function

    ''' <summary>Selects just these rows of the grid, as a user's clicks would.</summary>
    Protected Shared Sub SelectRows(ByVal grid As DataGridView, ByVal ParamArray rows As Integer())
        grid.ClearSelection()
        For Each row In rows
            grid.Rows(row).Selected = True
        Next
    End Sub

    Protected Sub AddFeed(ByVal main As RadioReference_Main, ByVal id As String)
        main.Add_Feed_Menu_Button.PerformClick()
        main.Add_Feed_Textbox.Text = id
        main.Add_Feed_Add_Button.PerformClick()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        server.Close()
        Environment.CurrentDirectory = Path.GetTempPath()
        Directory.Delete(Folder, True)
    End Sub
End Class
