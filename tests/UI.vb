''' <summary>
''' Drives Form1 in the test's own thread: pumps messages and answers the modal forms (MsgBox and
''' the dialogs) that the code under test opens, the way a user would.
''' </summary>
Friend Module UI

    Private ReadOnly answers As New Queue(Of Func(Of Form, DialogResult))
    Private ReadOnly answered As New List(Of Form)
    ''' <summary>The text of every message box answered, in order.</summary>
    Friend ReadOnly Shown As New List(Of String)
    Private WithEvents tim As New Timer With {.Interval = 50}

    ''' <summary>Answers the next modal form with result, after act has filled it in.</summary>
    Friend Sub Answer(ByVal result As DialogResult, Optional ByVal act As Action(Of Form) = Nothing)
        answers.Enqueue(Function(f)
                            If act IsNot Nothing Then act(f)
                            Return result
                        End Function)
        tim.Start()
    End Sub

    Private Sub tim_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tim.Tick
        If answers.Count = 0 Then tim.Stop() : Exit Sub
        For Each f As Form In Application.OpenForms
            If f.Modal AndAlso Not answered.Contains(f) Then
                answered.Add(f)
                Dim fld = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                If fld IsNot Nothing Then Shown.Add(CStr(fld.GetValue(f)))
                f.DialogResult = answers.Dequeue()(f)
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>How many answers no modal form has taken; forgets them.</summary>
    Friend Function Unanswered() As Integer
        Unanswered = answers.Count
        answers.Clear()
    End Function

    ''' <summary>Pumps messages until cond holds or ms have passed; returns cond.</summary>
    Friend Function Pump(ByVal ms As Integer, Optional ByVal cond As Func(Of Boolean) = Nothing) As Boolean
        Dim t = Date.Now.AddMilliseconds(ms)
        While Date.Now < t
            Application.DoEvents()
            If cond IsNot Nothing AndAlso cond() Then Return True
            Threading.Thread.Sleep(10)
        End While
        Return cond IsNot Nothing AndAlso cond()
    End Function

    ''' <summary>A new Form1, shown and loaded, with no settings file unless keep is set.</summary>
    Friend Function Start(Optional ByVal keep As Boolean = False) As Form1
        ' Mono keeps the settings of the test process under XDG_DATA_HOME, in a folder of its own.
        Dim dir = Environment.GetEnvironmentVariable("XDG_DATA_HOME")
        If Not keep AndAlso Directory.Exists(dir) Then Directory.Delete(dir, True)
        Shown.Clear()
        Unanswered()
        ' Form1's shared fields outlive a form; a new process starts with these.
        Form1.wb2url = "http://" : Form1.wb3url = "http://" : Form1.wb4url = "http://" : Form1.wb5url = "http://"
        Form1.wb2title = Nothing : Form1.wb3title = Nothing : Form1.wb4title = Nothing : Form1.wb5title = Nothing
        Form1.bolInstInit2 = True : Form1.bolInstInit3 = True : Form1.bolInstInit4 = True : Form1.bolInstInit5 = True
        Dim frm As New Form1
        frm.Show()
        Pump(300)
        Return frm
    End Function

    ''' <summary>Writes html into a page file of its own and returns the page's address.</summary>
    Friend Function Page(ByVal html As String) As String
        Dim file = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".html")
        IO.File.WriteAllText(file, html)
        Return New Uri(file).AbsoluteUri
    End Function

    ''' <summary>Pumps until the status label names url, as the engine reports a finished load.</summary>
    Friend Function Loaded(ByVal status As Label, ByVal url As String) As Boolean
        Return Pump(10000, Function() status.Text.Contains(url))
    End Function

    ''' <summary>The folder USERPROFILE\Local Settings\Application Data\SWB that Module1 works on.</summary>
    Friend ReadOnly Property ConfDir As String
        Get
            Return Path.Combine(Environment.GetEnvironmentVariable("USERPROFILE"), "Local Settings", "Application Data", "SWB")
        End Get
    End Property

    ''' <summary>
    ''' Writes an executable shell script named name into a folder of its own; it writes its
    ''' arguments to its own path & ".args". Returns the script's path.
    ''' </summary>
    Friend Function Script(ByVal name As String) As String
        Dim dir = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim file = Path.Combine(dir, name)
        IO.File.WriteAllText(file, "#!/bin/sh" & vbLf & "echo ""$*"" > """ & file & ".args""" & vbLf)
        Diagnostics.Process.Start("chmod", "+x " & file).WaitForExit()
        Return file
    End Function

End Module
