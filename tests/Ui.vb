Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's handlers on one STA thread, as the program does, and answers each window
''' that they open. Documents ($HOME) and LOCALAPPDATA are the test command's own empty folders.
''' </summary>
Public Module Ui
    Public ReadOnly Documents As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
    Public ReadOnly LocalAppData As String = Environment.GetEnvironmentVariable("LOCALAPPDATA")
    Private ReadOnly Jobs As New BlockingCollection(Of Action)
    Private said As List(Of String)
    Private answered As HashSet(Of Form)
    Private answerWith As Action(Of Form)
    Private failure As Exception

    Sub New()
        Dim uiThread As New Thread(Sub()
                                       For Each job In Jobs.GetConsumingEnumerable()
                                           job()
                                       Next
                                   End Sub)
        uiThread.SetApartmentState(ApartmentState.STA)
        uiThread.IsBackground = True
        uiThread.Start()
    End Sub

    ''' <summary>Removes what the program and the tests write, then writes each file with its own name as content.</summary>
    Public Sub Fresh(ParamArray files() As String)
        For Each folder In {IO.Path.Combine(Documents, "GTA IV Savegame Backup Tool"), IO.Path.Combine(Documents, "Rockstar Games"), IO.Path.Combine(Documents, "chosen"), IO.Path.Combine(LocalAppData, "Rockstar Games"), IO.Path.Combine(LocalAppData, "Microsoft")}
            If Directory.Exists(folder) Then Directory.Delete(folder, True)
        Next
        For Each file In files
            Directory.CreateDirectory(IO.Path.GetDirectoryName(file))
            IO.File.WriteAllText(file, IO.Path.GetFileName(file))
        Next
    End Sub

    ''' <summary>
    ''' Runs action on the UI thread. Each window that opens is handed to answer, which must close
    ''' it, or else is closed. Returns each window's caption, and a message box's text after it.
    ''' </summary>
    Public Function Run(action As Action, Optional answer As Action(Of Form) = Nothing) As List(Of String)
        said = New List(Of String)
        answered = New HashSet(Of Form)
        answerWith = answer
        failure = Nothing
        Dim finished As New ManualResetEventSlim()
        Jobs.Add(Sub()
                     Dim timer As New System.Windows.Forms.Timer With {.Interval = 100}
                     AddHandler timer.Tick, AddressOf AnswerOpenWindows
                     timer.Start()
                     Try
                         action()
                     Catch ex As Exception
                         failure = ex
                     End Try
                     timer.Dispose()
                     finished.Set()
                 End Sub)
        If Not finished.Wait(TimeSpan.FromSeconds(30)) Then Throw New TimeoutException(String.Join(" | ", said))
        If failure IsNot Nothing Then ExceptionDispatchInfo.Capture(failure).Throw()
        Return said
    End Function

    Private Sub AnswerOpenWindows(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.Visible AndAlso answered.Add(f) Then
                Dim text = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                said.Add(f.Text & If(text Is Nothing, "", ": " & text.GetValue(f)))
                ' Answered from the message loop, so that a window it opens is answered too.
                f.BeginInvoke(New Action(Sub() Answer(f)))
            End If
        Next
    End Sub

    Private Sub Answer(f As Form)
        Try
            If answerWith Is Nothing Then f.Close() Else answerWith(f)
        Catch ex As Exception
            failure = ex
            f.Close()
        End Try
        answered.Remove(f)
    End Sub

    ''' <summary>Clicks a button or a link as a user does, through the Click event the handlers are joined to.</summary>
    Public Sub Click(control As Object)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
    End Sub
End Module
