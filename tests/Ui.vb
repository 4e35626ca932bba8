Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs every test on one UI thread. A Forms timer on that thread answers each modal dialog while
''' the program waits in it and notes its type in Dialogs: message boxes are answered Yes, or OK
''' where they have no Yes, and their text goes to Messages, the splash screen is closed as a click
''' would, and other dialogs are handed to the next DialogActions entry and closed after it, so no
''' test waits on a person.
''' </summary>
Friend Module Ui

    Public ReadOnly Messages As New List(Of String)
    Public ReadOnly Dialogs As New List(Of String)
    Public ReadOnly DialogActions As New Queue(Of Action(Of Form))

    Private ReadOnly work As New BlockingCollection(Of Action)
    Private ReadOnly handledForms As New HashSet(Of Form)
    Private uiThread As Thread
    Private dialogFailure As Exception

    Public Function Data(ByVal fileName As String) As String
        Return Path.Combine(Path.GetDirectoryName(GetType(Ui).Assembly.Location), fileName)
    End Function

    Public Sub Run(ByVal testBody As Action)
        SyncLock work
            If uiThread Is Nothing Then
                uiThread = New Thread(AddressOf RunWork) With {.IsBackground = True}
                uiThread.SetApartmentState(ApartmentState.STA)
                uiThread.Start()
            End If
        End SyncLock
        Dim failure As Exception = Nothing
        Using finished As New ManualResetEventSlim
            work.Add(Sub()
                         Messages.Clear()
                         Dialogs.Clear()
                         DialogActions.Clear()
                         handledForms.Clear()
                         dialogFailure = Nothing
                         File.Delete(Data("GAviatorSettings.xml"))
                         Try
                             testBody()
                             If dialogFailure IsNot Nothing Then failure = dialogFailure
                         Catch ex As Exception
                             failure = ex
                         End Try
                         For Each openForm As Form In Application.OpenForms.Cast(Of Form).ToArray()
                             openForm.Dispose()
                         Next
                         finished.Set()
                     End Sub)
            Assert.True(finished.Wait(60000), "the test did not end within a minute")
        End Using
        If failure IsNot Nothing Then ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>
    ''' Starts the program as Main does, after storing the given key/value pairs in the settings,
    ''' with MainForm's shared state as a new process has it. Each test begins with no settings.
    ''' </summary>
    Public Function StartProgram(ByVal ParamArray settings As String()) As MainForm
        Dim appSettings As New AppSettings
        For i As Integer = 0 To settings.Length - 1 Step 2
            appSettings.SaveSetting(settings(i), settings(i + 1))
        Next
        MainForm.ActualAircraftFileName = Nothing
        MainForm.ActualWaypointFileName = Nothing
        MainForm.ActualRouteFileName = Nothing
        MainForm.FuelSummary = 0
        MainForm.FuelUsed = 0
        MainForm.FuelSummaryListView = Nothing
        Dim program As New MainForm
        program.Show()
        Return program
    End Function

    ''' <summary>
    ''' Starts the program with the aircraft, waypoint and route files loaded as defaults: the
    ''' samples, or the test's own Trainer aircraft and Fields waypoints with a route of data/.
    ''' </summary>
    Public Function StartWithRoute(Optional ByVal routeFile As String = "samples/Trip.rt2", Optional ByVal aircraftFile As String = "samples/C172.aft", Optional ByVal waypointFile As String = "samples/Test.wpt") As MainForm
        Return StartProgram("DefaultAircraftFileName", Data(aircraftFile), "DefaultWaypointFileName", Data(waypointFile), "DefaultRouteFileName", Data(routeFile))
    End Function

    Public Function StartTrainer(Optional ByVal routeFile As String = "data/Hop.rt2") As MainForm
        Return StartWithRoute(routeFile, "data/Trainer.aft", "data/Fields.wpt")
    End Function

    Public Function RouteTable() As DataTable
        Return CType(MainForm.DataGridRoute.DataSource, DataTable)
    End Function

    ''' <summary>
    ''' Shows the button's tab, as a user must before pressing it, and presses it.
    ''' </summary>
    Public Sub Press(ByVal button As Button)
        Dim page As TabPage = TryCast(button.Parent, TabPage)
        If page IsNot Nothing Then CType(page.Parent, TabControl).SelectedTab = page
        button.PerformClick()
    End Sub

    ''' <summary>
    ''' Queues a dialog action that picks the named file in a FileSelectorForm and presses Select.
    ''' </summary>
    Public Sub SelectFile(ByVal fileName As String)
        DialogActions.Enqueue(Sub(dialog)
                                  Dim selector As FileSelectorForm = CType(dialog, FileSelectorForm)
                                  selector.TreeView_FoldersFiles.SelectedNode = selector.TreeView_FoldersFiles.Nodes(1).Nodes.Cast(Of TreeNode).First(Function(node) node.Text = fileName)
                                  selector.Button_Select.PerformClick()
                              End Sub)
    End Sub

    Private Sub RunWork()
        Dim dialogTimer As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler dialogTimer.Tick, AddressOf AnswerDialog
        dialogTimer.Start()
        For Each item As Action In work.GetConsumingEnumerable()
            item()
        Next
    End Sub

    ' The answer is posted to the dialog rather than given in the tick, so that the timer goes on
    ' ticking for a dialog that the answer opens in its turn.
    Private Sub AnswerDialog(ByVal sender As Object, ByVal e As EventArgs)
        handledForms.RemoveWhere(Function(f) Not f.Visible)
        Dim dialog As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Visible AndAlso (f.Modal OrElse TypeOf f Is SplashScreenForm) AndAlso Not handledForms.Contains(f))
        If dialog Is Nothing Then Return
        handledForms.Add(dialog)
        Dialogs.Add(dialog.GetType().Name)
        dialog.BeginInvoke(New Action(Sub() Respond(dialog)))
    End Sub

    Private Sub Respond(ByVal dialog As Form)
        Dim messageField As FieldInfo = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        If messageField IsNot Nothing Then
            Messages.Add(CStr(messageField.GetValue(dialog)))
            Dim buttons As Button() = dialog.Controls.OfType(Of Button).ToArray()
            Dim answerButton As Button = buttons.FirstOrDefault(Function(b) b.Text = "Yes")
            If answerButton Is Nothing Then answerButton = buttons.First()
            answerButton.PerformClick()
        ElseIf TypeOf dialog Is SplashScreenForm Then
            dialog.Close()
        ElseIf DialogActions.Count > 0 Then
            Try
                DialogActions.Dequeue()(dialog)
            Catch ex As Exception
                dialogFailure = ex
            End Try
        End If
        If dialog.Visible Then dialog.Close()
    End Sub

End Module
