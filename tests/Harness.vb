Imports System.Reflection
Imports System.Runtime.CompilerServices

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test that drives the program runs in a child process started from this folder, so that
''' Application.StartupPath holds the profile, the examples and the export folder as beside the exe.
''' The child starts the program as it starts itself, answers its dialogs from Answers and keeps
''' every message box text in Messages.
''' </summary>
Module Harness
    Public Messages As New List(Of String)
    Public Answers As New Queue(Of Object)
    Private inChild As Boolean
    Private started As Boolean

    ''' <summary>Child entry: runs test class args(0), method args(1), once the frame is up.</summary>
    Public Sub Main(args As String())
        inChild = True
        Dim testType = GetType(Harness).Assembly.GetType(args(0))
        Dim dialogTimer As New Timer With {.Interval = 50}
        AddHandler dialogTimer.Tick, AddressOf answerDialogs
        dialogTimer.Start()
        AddHandler Application.Idle,
            Sub()
                If started Then Exit Sub
                started = True
                Try
                    testType.GetMethod(args(1)).Invoke(Activator.CreateInstance(testType), Nothing)
                    Console.WriteLine("TEST-OK")
                    Environment.Exit(0)
                Catch ex As TargetInvocationException
                    Console.WriteLine(ex.InnerException.ToString())
                    Console.WriteLine("Messages: " & String.Join(" | ", Messages))
                    Environment.Exit(1)
                End Try
            End Sub
        SimSim.My.MyProject.Application.Run(New String() {})
    End Sub

    ''' <summary>
    ''' In the test host: runs the named test in a child and fails with what it printed. A test
    ''' whose job ends the program with End expects the child to stop after "ENDING" without
    ''' finishing.
    ''' </summary>
    Public Function RunInChild(test As Object, Optional expectEnd As Boolean = False, <CallerMemberName> Optional name As String = Nothing) As Boolean
        If inChild Then Return False
        Dim p As New Process
        With p.StartInfo
            .FileName = "mono"
            .Arguments = """" & New Uri(GetType(Harness).Assembly.CodeBase).LocalPath & """ " & test.GetType().FullName & " " & name
            .UseShellExecute = False
            .RedirectStandardOutput = True
            .RedirectStandardError = True
        End With
        p.Start()
        Dim output = p.StandardOutput.ReadToEndAsync()
        Dim errors = p.StandardError.ReadToEndAsync()
        If Not p.WaitForExit(120000) Then p.Kill()
        p.WaitForExit()
        Dim said = output.Result & errors.Result
        If expectEnd Then
            Assert.True(p.ExitCode = 0 And said.Contains("ENDING") And Not said.Contains("TEST-OK"), said)
        Else
            Assert.True(said.Contains("TEST-OK"), said)
        End If
        Return True
    End Function

    ''' <summary>The folder of the test program, which the child sees as Application.StartupPath.</summary>
    Public Function TestFolder() As String
        Return IO.Path.GetDirectoryName(New Uri(GetType(Harness).Assembly.CodeBase).LocalPath)
    End Function

    ''' <summary>
    ''' Answers an open message box with the button named first in Answers (else OK, or No), a file
    ''' dialog with the path first in Answers (else Cancel), and hands another modal screen to the
    ''' Action(Of Form) first in Answers, posted so that its own message boxes can be answered.
    ''' </summary>
    Private Sub answerDialogs(sender As Object, e As EventArgs)
        Dim flags = BindingFlags.NonPublic Or BindingFlags.Instance
        For Each f As Form In Application.OpenForms
            If f.GetType().Name = "MessageBoxForm" Then
                Messages.Add(f.GetType().GetField("msgbox_text", flags).GetValue(f))
                Dim buttons As Button() = f.GetType().GetField("buttons", flags).GetValue(f)
                Dim wanted = If(Answers.Count > 0, Answers.Peek(), "").ToString()
                Dim choice = buttons.FirstOrDefault(Function(b) b IsNot Nothing AndAlso b.Text = wanted)
                If choice IsNot Nothing Then
                    Answers.Dequeue()
                Else
                    choice = buttons.First(Function(b) b IsNot Nothing AndAlso (b.Text = "OK" Or b.Text = "No"))
                End If
                choice.PerformClick()
                Exit Sub
            ElseIf f.GetType().Name = "DialogForm" Then
                Dim owner = f.GetType().GetField("owner", flags).GetValue(f)
                Messages.Add("FileDialog: " & CType(owner, FileDialog).InitialDirectory)
                If Answers.Count > 0 Then
                    CType(GetType(FileDialog).GetField("fileNameComboBox", flags).GetValue(owner), ComboBox).Text = Answers.Dequeue()
                    CType(GetType(FileDialog).GetField("openSaveButton", flags).GetValue(owner), Button).PerformClick()
                Else
                    CType(GetType(FileDialog).GetField("cancelButton", flags).GetValue(owner), Button).PerformClick()
                End If
                Exit Sub
            ElseIf f.Modal AndAlso Answers.Count > 0 AndAlso TypeOf Answers.Peek() Is Action(Of Form) Then
                f.BeginInvoke(Answers.Dequeue(), f)
                Exit Sub
            End If
        Next
    End Sub

    Friend Function Screens() As SimSim.My.MyProject.MyForms
        Return SimSim.My.MyProject.Forms
    End Function

    Friend Function Example() As String
        Return Application.StartupPath & "/examples/population.txt"
    End Function

    ''' <summary>Writes the model lines to a file, chooses it on the main screen and imports it.</summary>
    Friend Function Import(ParamArray lines() As String) As SimSim.mainForm
        Dim file = IO.Path.GetTempFileName()
        IO.File.WriteAllLines(file, lines)
        Screens.mainForm.inFileNameText.Text = file
        Screens.mainForm.readFileButton.PerformClick()
        Return Screens.mainForm
    End Function

    ''' <summary>Chooses the shipped example on the main screen and imports it.</summary>
    Friend Function ImportExample() As SimSim.mainForm
        Screens.mainForm.inFileNameText.Text = Example()
        Screens.mainForm.readFileButton.PerformClick()
        Return Screens.mainForm
    End Function

    ''' <summary>Chooses the shipped example, imports and simulates it.</summary>
    Friend Function SimulateExample() As SimSim.simulateForm
        ImportExample().simulateButton.PerformClick()
        Return Screens.simulateForm
    End Function

    ''' <summary>Imports the model, simulates it and returns the simulate screen.</summary>
    Friend Function Simulate(ParamArray lines() As String) As SimSim.simulateForm
        Import(lines).simulateButton.PerformClick()
        Return Screens.simulateForm
    End Function

    ''' <summary>The cells of the simulate screen's table row for a step, Time first.</summary>
    Friend Function Row(steps As Integer) As String()
        Dim sim = Screens.simulateForm
        Dim width As Integer = Val(sim.spaceWidthCombo.SelectedItem)
        Dim line As String = sim.Output.Items(steps + 1)
        Return Enumerable.Range(0, Len(line) \ (width + 1)).Select(Function(c) Mid(line, c * (width + 1) + 1, width).Trim()).ToArray()
    End Function

    ''' <summary>Puts a notepad.exe first on PATH that records what it was asked to open.</summary>
    Friend Function RecordingNotepad() As String
        Dim folder = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        IO.Directory.CreateDirectory(folder)
        Dim record = IO.Path.Combine(folder, "opened.txt")
        IO.File.WriteAllText(IO.Path.Combine(folder, "notepad.exe"), "#!/bin/sh" & vbLf & "printf '%s' ""$*"" > " & record & vbLf)
        Process.Start("chmod", "+x " & folder & "/notepad.exe").WaitForExit()
        Environment.SetEnvironmentVariable("PATH", folder & ":" & Environment.GetEnvironmentVariable("PATH"))
        Return record
    End Function

    ''' <summary>What the recording notepad.exe was asked to open, waiting for it a while.</summary>
    Friend Function Opened(record As String) As String
        For i = 1 To 100
            If IO.File.Exists(record) Then Return IO.File.ReadAllText(record).Trim()
            Threading.Thread.Sleep(50)
        Next
        Return Nothing
    End Function
End Module
