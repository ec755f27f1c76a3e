Imports System.Collections.Generic
Imports System.Reflection

''' <summary>
''' Drives a real form as a user would: finds controls by name, pumps the message loop until the
''' engine's events arrive, and answers the modal boxes the form opens.
''' </summary>
Public Module Harness

    ''' <summary>The boxes that opened while no test was answering them.</summary>
    Public ReadOnly Unexpected As New List(Of String)

    Private s_Guard As Timer
    Private s_Answering As Boolean

    ''' <summary>
    ''' Shows a new form of the program on this thread, with the WinForms context that the engine
    ''' posts its events through (the test runner installs its own).
    ''' </summary>
    Public Function Start(Of T As {Form, New})() As T
        Return Start(Function() New T())
    End Function

    ''' <summary>The same for a form that create makes (a dialog opened on what the program has).</summary>
    Public Function Start(Of T As Form)(create As Func(Of T)) As T
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        If s_Guard Is Nothing Then
            ' A box that no test waits for is closed and kept, so that it can't hang the run.
            s_Guard = New Timer With {.Interval = 200}
            AddHandler s_Guard.Tick,
                Sub()
                    If s_Answering Then Exit Sub
                    For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                        If f.Modal AndAlso f.Visible Then
                            Unexpected.Add(f.Text & ": " & DialogText(f))
                            f.Close()
                        End If
                    Next
                End Sub
            s_Guard.Start()
        End If
        Unexpected.Clear()
        Dim form As T = create()
        form.Show()
        Return form
    End Function

    ''' <summary>The engine that the form created (the field of the form that holds it).</summary>
    Public Function EngineOf(form As Form) As QUAREVIA.CQGCELClass
        For Each field As FieldInfo In form.GetType().GetFields(BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance)
            Dim value As Object = field.GetValue(form)
            If TypeOf value Is QUAREVIA.CQGCELClass Then Return DirectCast(value, QUAREVIA.CQGCELClass)
        Next
        Return Nothing
    End Function

    ''' <summary>The control of that name anywhere on the form.</summary>
    Public Function Ctl(Of T As Control)(form As Form, name As String) As T
        Dim found As Control() = form.Controls.Find(name, True)
        Assert.True(found.Length > 0, "no control " & name)
        Return DirectCast(found(0), T)
    End Function

    ''' <summary>Pumps messages until the condition holds; False when it doesn't within the time.</summary>
    Public Function PumpUntil(condition As Func(Of Boolean), Optional timeoutMs As Integer = 5000) As Boolean
        Dim sw As Stopwatch = Stopwatch.StartNew()
        Do
            Application.DoEvents()
            If condition() Then Return True
            Threading.Thread.Sleep(10)
        Loop While sw.ElapsedMilliseconds < timeoutMs
        Return False
    End Function

    Public Sub Pump(ms As Integer)
        PumpUntil(Function() False, ms)
    End Sub

    ''' <summary>Clicks a button as the user would.</summary>
    Public Sub Click(form As Form, name As String)
        Ctl(Of Button)(form, name).PerformClick()
    End Sub

    ''' <summary>
    ''' Answers every modal box opened while the action runs: each one's caption and text are kept,
    ''' then the answer is given (answer returns True when it answered the box itself, else the
    ''' box is closed with OK).
    ''' </summary>
    Public Function AnswerDialogs(action As Action, Optional answer As Func(Of Form, Boolean) = Nothing) As List(Of String)
        Dim seen As New List(Of String)
        Dim handled As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)())
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If handled.Contains(f) OrElse Not f.Visible OrElse Not f.Modal Then Continue For
                    handled.Add(f)
                    seen.Add(f.Text & ": " & DialogText(f))
                    If answer Is Nothing OrElse Not answer(f) Then
                        f.DialogResult = DialogResult.OK
                        f.Close()
                    End If
                Next
            End Sub
        timer.Start()
        s_Answering = True
        Try
            action()
            Pump(100)
        Finally
            s_Answering = False
            timer.Stop()
            timer.Dispose()
        End Try
        Return seen
    End Function

    ''' <summary>
    ''' Clicks a web link and returns what the browser it starts was given: a browser that only
    ''' writes its arguments down is put first on PATH for the click.
    ''' </summary>
    Public Function ClickLink(form As Form, name As String) As String
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "browser-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(dir)
        Dim log As String = IO.Path.Combine(dir, "log.txt")
        Dim browser As String = IO.Path.Combine(dir, "iexplore.exe")
        IO.File.WriteAllText(browser, "#!/bin/sh" & vbLf & "echo ""$@"" > '" & log & "'" & vbLf)
        Process.Start("chmod", "+x " & browser).WaitForExit()
        Dim path As String = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", dir & IO.Path.PathSeparator & path)
        Try
            Dim link As LinkLabel = Ctl(Of LinkLabel)(form, name)
            GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(link, {New LinkLabelLinkClickedEventArgs(link.Links(0))})
            PumpUntil(Function() IO.File.Exists(log))
        Finally
            Environment.SetEnvironmentVariable("PATH", path)
        End Try
        Return If(IO.File.Exists(log), IO.File.ReadAllText(log).Trim(), Nothing)
    End Function

    ''' <summary>The message of a message box (Mono keeps it in a field), else the form's labels.</summary>
    Private Function DialogText(f As Form) As String
        Dim field As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        If field IsNot Nothing Then Return CStr(field.GetValue(f))
        Return String.Join(" ", f.Controls.OfType(Of Label)().Select(Function(l) l.Text))
    End Function

End Module
