Imports System.IO
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.Windows.Forms

''' <summary>
''' Drives the program as it joins itself: through the default instances of My.Forms that its
''' own start uses, with the stand-ins' state reset from the seed for each test.
''' </summary>
Module Host
    ReadOnly Property Forms As System_Restore_Manager.My.MyProject.MyForms
        Get
            Return System_Restore_Manager.My.MyProject.Forms
        End Get
    End Property

    ReadOnly Property State As String
        Get
            Return Environment.GetEnvironmentVariable("SRM_STATE")
        End Get
    End Property

    ''' <summary>
    ''' Closes every form the last test left open and lays the seed's files anew. Mono keeps the
    ''' registry it has read in memory, so a test sets the values it starts from itself.
    ''' </summary>
    Sub Reset()
        For Each form As Form In Application.OpenForms.Cast(Of Form).ToList()
            form.Dispose()
        Next
        ' Takes up the quit message that Close's Application.Exit leaves for the next loop.
        Application.DoEvents()
        Directory.Delete(Path.Combine(State, "restorepoints"), True)
        For Each name As String In {"restore", "shutdown"}
            File.Delete(Path.Combine(State, name))
        Next
        Dim seed As String = Environment.GetEnvironmentVariable("SRM_SEED")
        For Each file As String In Directory.GetFiles(seed, "*", SearchOption.AllDirectories)
            Dim target As String = Path.Combine(State, file.Substring(seed.Length + 1))
            Directory.CreateDirectory(Path.GetDirectoryName(target))
            System.IO.File.Copy(file, target, True)
        Next
    End Sub

    ''' <summary>The texts of the message boxes that Answering has answered so far.</summary>
    Public AnsweredTexts As List(Of String)

    ''' <summary>
    ''' Runs action while a timer answers each modal message box with the next of answers (OK once
    ''' they run out); returns the texts of the boxes it answered.
    ''' </summary>
    Function Answering(ByVal action As Action, ByVal ParamArray answers() As DialogResult) As List(Of String)
        Dim texts As New List(Of String)
        AnsweredTexts = texts
        Dim answered As New HashSet(Of Form)
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each form As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If form.Modal AndAlso answered.Add(form) Then
                                           texts.Add(CStr(form.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form)))
                                           form.DialogResult = If(texts.Count <= answers.Length, answers(texts.Count - 1), DialogResult.OK)
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Stop()
        End Try
        Return texts
    End Function

    ''' <summary>Pumps messages until done is true, for at most the given seconds.</summary>
    Sub PumpUntil(ByVal done As Func(Of Boolean), ByVal seconds As Integer)
        Dim deadline As DateTime = DateTime.Now.AddSeconds(seconds)
        While Not done() AndAlso DateTime.Now < deadline
            Application.DoEvents()
            Thread.Sleep(20)
        End While
    End Sub

    <DllImport("libc")> Private Function pipe2(ByVal fds() As Integer, ByVal flags As Integer) As Integer
    End Function
    <DllImport("libc")> Private Function dup(ByVal fd As Integer) As Integer
    End Function
    <DllImport("libc")> Private Function dup2(ByVal fd As Integer, ByVal fd2 As Integer) As Integer
    End Function
    <DllImport("libc")> Private Function close(ByVal fd As Integer) As Integer
    End Function

    ''' <summary>
    ''' Runs action while standard input, which the programs it starts inherit, is a pipe that stays
    ''' open, as a console's input does, for at most the given seconds; returns whether action
    ''' ended before the pipe was closed.
    ''' </summary>
    Function EndsWithInputOpen(ByVal action As Action, ByVal seconds As Integer) As Boolean
        Const O_CLOEXEC As Integer = &H80000
        Dim fds(1) As Integer
        pipe2(fds, O_CLOEXEC)
        Dim saved As Integer = dup(0)
        dup2(fds(0), 0)
        close(fds(0))
        Dim ended As New ManualResetEvent(False)
        Dim closer As New Thread(Sub()
                                     ended.WaitOne(seconds * 1000)
                                     close(fds(1))
                                 End Sub)
        closer.Start()
        Dim watch As Stopwatch = Stopwatch.StartNew()
        Try
            action()
        Finally
            ended.Set()
            closer.Join()
            dup2(saved, 0)
            close(saved)
        End Try
        Return watch.Elapsed.TotalSeconds < seconds
    End Function
End Module
