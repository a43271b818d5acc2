''' <summary>
''' Checks the frame's menus: the user profile, the licence screen, zoom, export with no data, the
''' user guide and Quit. A check that needs the program to start again is split into two public
''' methods without Fact. These run as two children, one after the other. The first writes
''' SS-System.txt in the test folder and the second reads it at start. keepingTheProfile restores
''' that file's shipped text afterwards, so later tests start from the same profile. Modal screens
''' are worked by an Action(Of Form) queued in Answers, which the harness posts to the screen once
''' it is open.
''' </summary>
Public Class FrameTests
    ''' <summary>Runs the host part with the shipped profile put back afterwards.</summary>
    Private Sub keepingTheProfile(run As Action)
        Dim profile = IO.Path.Combine(TestFolder(), "SS-System.txt")
        ' Read before any child runs, so the shipped text survives whatever the children write.
        Dim shipped = IO.File.ReadAllText(profile)
        Try
            run()
        Finally
            ' In Finally, the profile is restored even when a child's assertions fail.
            IO.File.WriteAllText(profile, shipped)
        End Try
    End Sub

    <Fact>
    Public Sub SaveProfileIsAppliedAtTheNextStart()
        keepingTheProfile(
            Sub()
                ' The order matters: the second child sees only what the first saved to disk.
                RunInChild(Me, name:=NameOf(SaveProfile))
                RunInChild(Me, name:=NameOf(ProfileIsApplied))
            End Sub)
    End Sub

    Public Sub SaveProfile()
        ' Queued before the browse click, so the file dialog is answered with the example's full
        ' path.
        Answers.Enqueue(Example)
        Screens.mainForm.browseButton.PerformClick()
        Screens.mainForm.readFileButton.PerformClick()
        Screens.mainForm.selectAllCheck.Checked = False
        Screens.mainForm.simulateButton.PerformClick()
        Dim sim = Screens.simulateForm
        sim.decimalCombo.SelectedIndex = 4
        sim.spaceWidthCombo.SelectedIndex = 3
        sim.plotDataCombo.SelectedIndex = 1
        sim.scaleCombo.SelectedIndex = 1
        sim.plotPerPageCombo.SelectedIndex = 1
        sim.simulateButton.PerformClick()
        sim.plotButton.PerformClick()
        ' Each setting here is matched by one value checked in ProfileIsApplied, so changing one
        ' means changing both.
        Screens.plotForm.penWidthCombo.SelectedItem = "3"
        Screens.topForm.ExportDataToolStripMenuItem.PerformClick()
        Screens.exportForm.delimiterCombo.SelectedIndex = 1
        Screens.topForm.SaveProfileToolStripMenuItem.PerformClick()
        Assert.Equal("User Profile Saved", Messages.Last)
    End Sub

    Public Sub ProfileIsApplied()
        Dim psv = SimSim.Module1.psv
        ' Pen width "3" gives 3, plots per page index 1 gives 2, and cleared select-all gives 0.
        ' The other values are the selected indexes set in SaveProfile.
        Assert.Equal({3, 2, 1, 3, 4, 1, 1, 0}, {psv.graphPenWidth, psv.plotsPerPage, psv.delimiterComboSelectedIndex, psv.spaceWidthSelectedIndex,
                     psv.decimalComboSelectedIndex, psv.plotDataComboSelectedIndex, psv.scaleComboSelectedindex, psv.selectAllDiscrete})
        Assert.Equal(Application.StartupPath & "\export", SimSim.Module1.exportPath)
        Assert.Equal({4, 3}, {Screens.mainForm.decimalCombo.SelectedIndex, Screens.mainForm.spaceWidthCombo.SelectedIndex})
        Screens.mainForm.browseButton.PerformClick()
        ' The file dialog now opens in the folder of the input file read before the profile was
        ' saved.
        Assert.Equal("FileDialog: " & IO.Path.GetDirectoryName(Example), Messages.Last)
    End Sub

    <Fact>
    Public Sub ChangeLicenseInfoShowsItAndRefusesBadEntries()
        If RunInChild(Me) Then Return
        ' Filled by the action while the licence screen is open; the click at 334 returns only
        ' after exitButton closes it.
        Dim shown As String() = Nothing
        Answers.Enqueue(New Action(Of Form)(
            Sub(f)
                Dim licence = CType(f, SimSim.enterLicenseForm)
                shown = {licence.currentLicense.Text, licence.nameText.Text}
                licence.nameText.Text = " "
                ' A blank name is refused before the licence is looked at.
                licence.saveButton.PerformClick()
                licence.nameText.Text = "Tester"
                licence.licenseText.Text = "SS1-1234-5678"
                ' A name with this licence text is refused and nothing is recorded.
                licence.saveButton.PerformClick()
                licence.exitButton.PerformClick()
            End Sub))
        Screens.topForm.ChangeLicenseInfoToolStripMenuItem.PerformClick()

        Assert.Equal({"SS-9999-9999", "Evaluation User"}, shown)
        ' Skip(1) passes over the evaluation question shown at start.
        Assert.Equal({"User Name is blank", "Invalid License, Not recorded."}, Messages.Skip(1))
    End Sub

    <Fact>
    Public Sub ChangeLicenseInfoSavesANewNameAndEnds()
        keepingTheProfile(
            Sub()
                ' A valid save ends the program, so this child is expected to stop after "ENDING"
                ' without finishing.
                RunInChild(Me, expectEnd:=True, name:=NameOf(SaveNewName))
                RunInChild(Me, name:=NameOf(NewNameIsReadBack))
            End Sub)
    End Sub

    Public Sub SaveNewName()
        Answers.Enqueue(New Action(Of Form)(
            Sub(f)
                Dim licence = CType(f, SimSim.enterLicenseForm)
                licence.nameText.Text = "New Tester"
                ' Entered in lower case; NewNameIsReadBack expects it in capitals.
                licence.licenseText.Text = "ss-9999-9999"
                ' Printed before the save, so the host can tell that the end came from saving.
                Console.WriteLine("ENDING")
                licence.saveButton.PerformClick()
                f.Close()
            End Sub))
        Screens.topForm.ChangeLicenseInfoToolStripMenuItem.PerformClick()
    End Sub

    Public Sub NewNameIsReadBack()
        Dim shown As String() = Nothing
        Answers.Enqueue(New Action(Of Form)(
            Sub(f)
                Dim licence = CType(f, SimSim.enterLicenseForm)
                shown = {licence.currentLicense.Text, licence.nameText.Text}
                f.Close()
            End Sub))
        Screens.topForm.ChangeLicenseInfoToolStripMenuItem.PerformClick()
        Assert.Equal({"SS-9999-9999", "New Tester"}, shown)
        ' The start still shows the evaluation question after this licence is saved.
        Assert.StartsWith("Evaluation Copy", Messages(0))
    End Sub

    <Fact>
    Public Sub ZoomRescalesTheScreenAndGreysTheActiveEntry()
        If RunInChild(Me) Then Return
        Dim frame = Screens.topForm
        Dim width = Screens.mainForm.browseButton.Width
        frame.X12ToolStripMenuItem.PerformClick()
        ' The width is scaled from the size at start, e.g. a width of 75 becomes CInt(75 × 1.2) =
        ' 90.
        Assert.Equal(CInt(width * 1.2), Screens.mainForm.browseButton.Width)
        ' The active zoom entry is disabled.
        Assert.False(frame.X12ToolStripMenuItem.Enabled)
        frame.X15ToolStripMenuItem.PerformClick()
        Assert.Equal(CInt(width * 1.5), Screens.mainForm.browseButton.Width)
        frame.X10ToolStripMenuItem.PerformClick()
        ' Going back to x1.0 after x1.5 gives the starting width again, so the factors do not
        ' compound.
        Assert.Equal(width, Screens.mainForm.browseButton.Width)
        Assert.Equal({False, True, True}, {frame.X10ToolStripMenuItem.Enabled, frame.X12ToolStripMenuItem.Enabled, frame.X15ToolStripMenuItem.Enabled})
        ' Only the question at start was shown, so no zoom step raised a message.
        Assert.Equal(1, Messages.Count)
    End Sub

    <Fact>
    Public Sub ExportDataWithNothingSimulatedSaysNoData()
        If RunInChild(Me) Then Return
        Screens.topForm.ExportDataToolStripMenuItem.PerformClick()
        Assert.Equal("No data to export", Messages.Last)
        ' After the refusal the main screen stays open.
        Assert.Contains("mainForm", Application.OpenForms.Cast(Of Form).Select(Function(f) f.Name))
    End Sub

    <Fact>
    Public Sub UserGuideIsBesideTheProgram()
        ' Runs in the test host with no child, looking only at the files beside the exe.
        Dim guide = IO.Path.Combine(TestFolder(), "SimSim-UserGuide.pdf")
        Assert.True(IO.File.Exists(IO.Path.Combine(TestFolder(), "SimSim.exe")))
        ' A PDF file begins with the characters %PDF.
        Assert.StartsWith("%PDF", IO.File.ReadAllText(guide))
    End Sub

    <Fact>
    Public Sub QuitEndsTheProgram()
        If RunInChild(Me, expectEnd:=True) Then Return
        ' Printed before Quit, since the program ends without reaching TEST-OK.
        Console.WriteLine("ENDING")
        Screens.topForm.QuitToolStripMenuItem.PerformClick()
    End Sub
End Class
