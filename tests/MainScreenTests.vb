''' <summary>
''' Drives the main screen through choosing, importing, reading and simulating a model, each test in
''' its own child process. Models come from the shipped example, or from lines that Import writes to
''' a temporary file. Results are read back from the simulate screen's table with Row, which cuts a
''' line into cells of the chosen space width plus one. Refusals are checked by the last text in
''' Messages, which the harness records as it clicks OK or No on each message box.
''' </summary>
Public Class MainScreenTests
    <Fact>
    Public Sub StartImportAndSimulateFillTheTable()
        If RunInChild(Me) Then Return
        ' The first message is the evaluation question at start, answered by the harness's default
        ' click since nothing is queued.
        Assert.Equal("Evaluation Copy with restrictions of Max 50 program instructions." & vbCrLf & "Activate software with license? ", Messages(0))
        Assert.Same(Screens.topForm, Screens.mainForm.MdiParent)
        Answers.Enqueue(Example)
        Screens.mainForm.browseButton.PerformClick()
        Screens.mainForm.readFileButton.PerformClick()
        Screens.mainForm.simulateButton.PerformClick()

        ' A header line plus one row for each step from 0 to 20 gives 22.
        Assert.Equal(22, Screens.simulateForm.Output.Items.Count)
        Assert.Equal({"Time", "POP", "BIRTHS", "DEATHS", "IMMIGRANTS"}, Split(Trim(Screens.simulateForm.Output.Items(0)), " ").Where(Function(s) s <> "").ToArray())
        ' Deaths are POP times a fraction read from the CROWD table: 0.02 + POP / 200 * 0.03.
        Assert.Equal({"0", "100", "10", "3.5", "0"}, Row(0))
        ' The deaths fraction at POP 106.5 is 0.02 + 106.5 / 200 × 0.03 = 0.035975, and 106.5 ×
        ' 0.035975 ≈ 3.83. Births are a tenth of POP. Step 0 gave 100 + 10 − 3.5 = 106.5.
        Assert.Equal({"1", "106.5", "10.65", "3.83", "0"}, Row(1))
        ' 106.5 + 10.65 − 3.83 = 113.32.
        Assert.Equal({"2", "113.32", "11.33", "4.19", "0"}, Row(2))
        ' IMMIGRANTS is 20 at step 5 and back to 0 at step 6.
        Assert.Equal("20", Row(5)(4))
        Assert.Equal("0", Row(6)(4))
    End Sub

    <Fact>
    Public Sub ImportShowsInitialValuesAndDiscreteEvents()
        If RunInChild(Me) Then Return
        Dim main = ImportExample()

        Assert.Equal("#Loaded lines: 11", main.loadedLabel.Text)
        ' The panel holds a label and a text box for each initial value.
        Assert.Equal({"POP", "100"}, main.ivaluePanel.Controls.Cast(Of Control).Select(Function(c) c.Text).ToArray())
        ' Assert.Single also checks that there is exactly one discrete event.
        Dim discrete = Assert.Single(main.discretePanel.Controls.Cast(Of CheckBox))
        Assert.Equal("IMMIGRANTS=BEAT(20, 5, 5)", discrete.Text)
        Assert.True(discrete.Checked)
    End Sub

    <Fact>
    Public Sub ImportRefusesBadModels()
        If RunInChild(Me) Then Return
        Dim main = Screens.mainForm
        ' No file name has been entered yet.
        main.readFileButton.PerformClick()
        Assert.Equal("No file selected ", Messages.Last)

        ' The FOO line, the third, is the one refused.
        Import("CONS, SIMSTEPS=5", "CONS, DT=1", "FOO, X=1", "PRINT, X")
        Assert.Equal("Invalid code in code instruction line: 3", Messages.Last)
        Import("CONS, SIMSTEPS=5", "CONS, DT=1", "AFUN, X=IFUN+1", "PRINT, X")
        Assert.Equal("Reserved word IFUN: Not suitable for variableName ", Messages.Last)
        Import("CONS, SIMSTEPS=5", "CONS, DT=1", "AFUN, X=SAMPLE(TIME, 2)", "PRINT, X")
        Assert.Equal("Missing Parameter for SAMPLE", Messages.Last)
        Import("CONS, SIMSTEPS=5", "CONS, DT=1", "AFUN, X=DLEV1(SIN(TIME), 2)", "PRINT, X")
        Assert.StartsWith("No ( brackets allowed in paramter list of build function.", Messages.Last)
        ' 651 steps is one more than the 650 allowed.
        Import("CONS, SIMSTEPS=651", "CONS, DT=1", "AFUN, X=TIME", "PRINT, X")
        Assert.Equal("Max sim runs: 650" & vbCrLf & "You can change the value of DT instead.", Messages.Last)
        Import("CONS, SIMSTEPS=5", "CONS, DT=200", "AFUN, X=TIME", "PRINT, X")
        Assert.Equal("Max value of DT allowed is 150.  Min value of DT allowed is 0.001 ", Messages.Last)
        ' A refused import leaves nothing loaded.
        Assert.Equal("", main.loadedLabel.Text)

        ' The evaluation licence takes 50 instructions and refuses the 51st.
        Dim lines = Enumerable.Range(1, 49).Select(Function(n) "CONS, C" & n & "=" & n).Concat({"PRINT, C1"})
        ' 49 constants and one PRINT make exactly 50 instructions, which are accepted.
        Import(lines.ToArray())
        Assert.Equal("#Loaded lines: 50", main.loadedLabel.Text)
        ' A second PRINT makes 51, one over the limit.
        Import(lines.Concat({"PRINT, C2"}).ToArray())
        Assert.Equal("Evaluation copy has restriction on max number (50) of instructions", Messages.Last)
    End Sub

    <Fact>
    Public Sub SelectInputFileStartsInExamplesAndClearsTheModel()
        If RunInChild(Me) Then Return
        Dim main = ImportExample()
        Answers.Enqueue(Example)
        ' Choosing a file again, even the same one, clears the model already loaded.
        main.browseButton.PerformClick()

        Assert.Equal("FileDialog: " & Application.StartupPath & "\examples", Messages.Last)
        Assert.Equal(Example, main.inFileNameText.Text)
        Assert.Equal("", main.loadedLabel.Text)
        Assert.Equal(0, main.ivaluePanel.Controls.Count + main.discretePanel.Controls.Count)
    End Sub

    <Fact>
    Public Sub ReadInputOpensTheModelInNotepad()
        If RunInChild(Me) Then Return
        Dim record = RecordingNotepad()
        Screens.mainForm.readInButton.PerformClick()
        Assert.Equal("No input data file on the left selected.", Messages.Last)

        ' Chosen by name in the dialog, which opens in the examples folder.
        Answers.Enqueue("population.txt")
        Screens.mainForm.browseButton.PerformClick()
        Screens.mainForm.readInButton.PerformClick()
        ' The name typed in the dialog is joined to its starting folder, so the path mixes a
        ' backslash and a slash.
        Assert.EndsWith("\examples/population.txt", Screens.mainForm.inFileNameText.Text)
        Assert.Equal(Screens.mainForm.inFileNameText.Text, Opened(record))
    End Sub

    <Fact>
    Public Sub SimulateTakesEditedInitialValuesAndChosenEvents()
        If RunInChild(Me) Then Return
        Dim main = ImportExample()
        Dim initial = main.ivaluePanel.Controls.OfType(Of TextBox).Single()
        initial.Text = "fifty"
        main.simulateButton.PerformClick()
        Assert.Equal("Non Numeric Entered ", Messages.Last)
        ' The main screen stays up, so the simulate screen was not shown.
        Assert.True(main.Visible)

        initial.Text = "50"
        main.discretePanel.Controls.OfType(Of CheckBox).Single().Checked = False
        main.simulateButton.PerformClick()
        ' POP 50 gives 5 births and 50 × (0.02 + 50 / 200 × 0.03) = 1.375 ≈ 1.38 deaths. The
        ' unchosen event leaves the IMMIGRANTS cell blank at step 0.
        Assert.Equal({"0", "50", "5", "1.38", ""}, Row(0))
        Assert.Equal("0", Row(5)(4))
    End Sub

    <Fact>
    Public Sub EditedStepCountIsCheckedAndRun()
        If RunInChild(Me) Then Return
        ' Without a SIMSTEPS constant, the step count appears as the first editable entry.
        Dim main = Import("CONS, DT=1", "IFUN, N=0", "LFUN, N=N.A+1", "PRINT, N")
        Dim steps = main.ivaluePanel.Controls.OfType(Of TextBox).First()
        Assert.Equal("SIMSTEPS", main.ivaluePanel.Controls(0).Text)
        ' 700 is over the 650 limit.
        steps.Text = "700"
        main.simulateButton.PerformClick()
        Assert.Equal("Max sim runs: 650" & vbCrLf & "You can change the value of DT instead.", Messages.Last)

        steps.Text = "5"
        main.simulateButton.PerformClick()
        ' N starts at 0 and rises by one each step, so it is 5 at step 5.
        Assert.Equal({"5", "5"}, Row(5))
        ' A header and steps 0 to 5 make 7 rows.
        Assert.Equal(7, Screens.simulateForm.Output.Items.Count)
    End Sub

    <Fact>
    Public Sub ExitEndsTheProgram()
        If RunInChild(Me, expectEnd:=True) Then Return
        ' Printed before Exit, since the program ends without reaching TEST-OK.
        Console.WriteLine("ENDING")
        Screens.mainForm.exitButton.PerformClick()
    End Sub
End Class
