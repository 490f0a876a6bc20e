<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>All tests share the form thread; at the end its forms are let go while the display is there.</summary>
<CollectionDefinition("Ui")>
Public Class UiCollection
    Implements ICollectionFixture(Of UiCollection), IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.Run(Sub()
                   For Each form As Form In Application.OpenForms.Cast(Of Form).ToList
                       form.Dispose()
                   Next
                   GC.Collect()
                   GC.WaitForPendingFinalizers()
               End Sub)
    End Sub

End Class

''' <summary>
''' Runs the tests' form work on one thread, as the program does: the forms' default instances
''' (frmMain as the module classes reach it) belong to the thread that makes them.
''' </summary>
Public Module Ui

    Private ReadOnly Work As New Concurrent.BlockingCollection(Of Action)
    Private ReadOnly Worker As Thread = StartWorker()
    Private main As frmMain
    Private WithEvents Clicker As Windows.Forms.Timer

    ''' <summary>The text of every message box shown, each answered with its first button (OK).</summary>
    Public ReadOnly Boxes As New List(Of String)

    ''' <summary>What the main form showed right after the start: name and baud rate details, MAC button.</summary>
    Public StartDetails() As String

    ''' <summary>Answers, once, each dialog of the program's own other than a message box, when set.</summary>
    Public Answer As Action(Of Form)
    Private ReadOnly Answered As New HashSet(Of Form)

    Private Function StartWorker() As Thread
        Dim thread As New Thread(Sub()
                                     For Each action As Action In Work.GetConsumingEnumerable
                                         action()
                                     Next
                                 End Sub)
        thread.SetApartmentState(ApartmentState.STA)
        thread.IsBackground = True
        thread.Start()
        Return thread
    End Function

    Public Sub Run(ByVal action As Action)
        Dim failure As Exception = Nothing
        Using done As New ManualResetEventSlim
            Work.Add(Sub()
                         Try
                             Boxes.Clear()
                             action()
                         Catch ex As Exception
                             failure = ex
                         Finally
                             Answer = Nothing
                             Answered.Clear()
                             done.Set()
                         End Try
                     End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing AndAlso Boxes.Count > 0 Then Console.WriteLine("Message boxes shown: " & String.Join(" | ", Boxes))
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>The program's own start: My.MyApplication makes the main form, shown once.</summary>
    Public Function MainForm() As frmMain
        If main Is Nothing Then
            Dim appType As Type = GetType(frmMain).Assembly.GetType("My.MyApplication")
            Dim app As Object = Activator.CreateInstance(appType, True)
            ' Port 8888 is held while the form binds its own, as the stand-in modules need it on
            ' their addresses here, as modules on other machines would have it.
            Using New Net.Sockets.UdpClient(8888)
                appType.GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(app, Nothing)
            End Using
            main = CType(appType.GetProperty("MainForm", BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(app), frmMain)
            main.Show()
            StartDetails = {main.lblName.Text, main.lblBaudRate.Text, CStr(main.btnWrMac.Visible)}
            Clicker = New Windows.Forms.Timer With {.Interval = 100}
            Clicker.Start()
        End If
        Return main
    End Function

    Private Sub Clicker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Clicker.Tick
        For Each shown As Form In Application.OpenForms.Cast(Of Form).ToList
            If shown.GetType.Name = "MessageBoxForm" Then
                Dim text As FieldInfo = shown.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Boxes.Add(If(text Is Nothing, shown.Text, CStr(text.GetValue(shown))))
                shown.Controls.OfType(Of Button).OrderBy(Function(b) b.Left).First.PerformClick()
            ElseIf shown.Modal AndAlso Answer IsNot Nothing AndAlso Answered.Add(shown) Then
                Answer(shown)
            End If
        Next
    End Sub

    ''' <summary>Calls a member the program keeps private, as its handlers do.</summary>
    Public Function Invoke(ByVal target As Object, ByVal name As String, ParamArray args() As Object) As Object
        Return target.GetType.GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(target, args)
    End Function

End Module

''' <summary>The stand-in modules of stubs/, started for one test and stopped after it.</summary>
Public Class StandIn
    Implements IDisposable

    Private ReadOnly process As Process

    Public Sub New(ByVal ParamArray args() As String)
        Dim build As New DirectoryInfo(Path.GetDirectoryName(GetType(StandIn).Assembly.Location))
        Dim root As String = build.Parent.Parent.Parent.Parent.FullName
        Dim exe As String = Path.Combine(root, "stubs", "ModuleStandIn", "bin", build.Parent.Name, build.Name, "ModuleStandIn.exe")
        process = Process.Start(New ProcessStartInfo("mono", """" & exe & """ " & String.Join(" ", args)) With {
            .UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True})
        Dim line As String = process.StandardOutput.ReadLine
        Do Until line Is Nothing OrElse line = "ready"
            line = process.StandardOutput.ReadLine
        Loop
        ' What it prints later is read and let go, so that it never waits on a full pipe.
        Dim drain As New Thread(Sub()
                                    Do Until process.StandardOutput.ReadLine Is Nothing
                                    Loop
                                End Sub)
        drain.IsBackground = True
        drain.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        process.StandardInput.Close()
        If Not process.WaitForExit(5000) Then process.Kill()
    End Sub

End Class
