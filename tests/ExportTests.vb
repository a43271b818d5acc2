''' <summary>
''' Drives the Export Data screen end to end, each test in its own child process. openExport
''' simulates the shipped example, opens the screen and names the output file; the test then sets
''' the screen's controls and clicks its buttons. exported reads back what was written under the
''' export folder. Every answer to an overwrite question or a file dialog is queued in Answers
''' before the click that raises it. With no answer queued, the harness clicks OK or No.
''' </summary>
Public Class ExportTests
    ''' <summary>Simulates the example, opens Tools > Export Data and names the output file.</summary>
    Private Function openExport(name As String) As SimSim.exportForm
        SimulateExample()
        Screens.topForm.ExportDataToolStripMenuItem.PerformClick()
        ' Deleting the file first makes each test's first export a fresh write, so the overwrite
        ' question comes only when a test causes it.
        IO.File.Delete(Application.StartupPath & "/export/" & name)
        ' Only the bare name goes into exportFN; the extension is left to extensionText, which a
        ' test sets itself when it wants another.
        Screens.exportForm.exportFN.Text = IO.Path.GetFileNameWithoutExtension(name)
        Return Screens.exportForm
    End Function

    Private Function exported(name As String) As String()
        ' Blank lines are dropped, so the counts and indexes below count only lines with text.
        Return IO.File.ReadAllLines(Application.StartupPath & "/export/" & name).Where(Function(l) l <> "").ToArray()
    End Function

    <Fact>
    Public Sub ExportDataWritesTextInEachLayout()
        ' In the test host this runs the method again in a child and returns True; inside the
        ' child it returns False and the body runs.
        If RunInChild(Me) Then Return
        Dim export = openExport("data.txt")
        export.includeInitCheck.Checked = True
        export.delimiterCombo.SelectedIndex = 0
        export.exportButton.PerformClick()
        Dim lines = exported("data.txt")
        ' The heading is the input file's name after its last backslash.
        Assert.EndsWith("population.txt", export.headingText.Text)
        Assert.StartsWith(export.headingText.Text & ", RawScore,   Date: ", lines(0))
        ' With the notes included, the initial values and discrete events come before the column
        ' header and step 0. With the comma delimiter (index 0), the Time cell keeps its padding
        ' to ten characters.
        Assert.Equal({"Initial Conditions: POP = 100", "Discrete Events: IMMIGRANTS = BEAT(20, 5, 5)", "Time      ,POP,BIRTHS,DEATHS,IMMIGRANTS", "0         ,100,10,3.5,0"}, lines.Skip(1).Take(4))
        ' Heading, two note lines, the column header and steps 0 to 20 make 1 + 2 + 1 + 21 = 25.
        Assert.Equal(25, lines.Length)

        ' Another layout into the same file asks first; No leaves the file as it was.
        export.includeInitCheck.Checked = False
        export.includeCheck.Checked = False
        export.delimiterCombo.SelectedIndex = 1
        ' Nothing is queued, so the harness answers No to the overwrite question.
        export.exportButton.PerformClick()
        Assert.Equal("File already existed. Overwrite ? ", Messages.Last)
        Assert.Equal(25, exported("data.txt").Length)
        Answers.Enqueue("Yes")
        export.exportButton.PerformClick()
        ' With both include boxes cleared the column header is the first line, so index 1 is step
        ' 0, now split by tabs.
        Assert.Equal("0         " & vbTab & "100" & vbTab & "10" & vbTab & "3.5" & vbTab & "0", exported("data.txt")(1))

        ' Padded columns of Z-scores: IMMIGRANTS is 20 at four steps of 21 and 0 elsewhere.
        Answers.Enqueue("Yes")
        export.delimiterCombo.SelectedIndex = 3
        export.plotDataCombo.SelectedIndex = 1
        ' Delimiter index 3 pads every cell to ten characters with no separator, and plot data
        ' index 1 writes Z-scores.
        export.exportButton.PerformClick()
        lines = exported("data.txt")
        Assert.Equal("Time      POP       BIRTHS    DEATHS    IMMIGRANTS", lines(0))
        ' IMMIGRANTS fills characters 41 to 50. The mean is 80 / 21 ≈ 3.81, and the standard
        ' deviation over n − 1 is ≈ 8.05, so a 0 gives (0 − 3.81) / 8.05 ≈ −0.47.
        Assert.Equal("-0.47", Mid(lines(1), 41, 10).Trim())
        Assert.Equal("2.01", Mid(lines(6), 41, 10).Trim())
    End Sub

    <Fact>
    Public Sub ExportRefusesBadFileNames()
        If RunInChild(Me) Then Return
        Dim export = openExport("bad.txt")
        ' Nine characters, since the doubled quote in the literal is a single one; each must be
        ' refused with the same message.
        For Each c In "/\:*?<>|"""
            export.exportFN.Text = "bad" & c
            export.exportButton.PerformClick()
            Assert.Equal("File name cannot use / \ : * ? < > | """, Messages.Last)
        Next
        ' A name of only a space counts as no name.
        export.exportFN.Text = " "
        export.exportButton.PerformClick()
        Assert.Equal("Please enter output file name.", Messages.Last)
        ' None of the refused names left a file behind.
        Assert.Empty(IO.Directory.GetFiles(Application.StartupPath & "/export", "bad*"))
    End Sub

    <Fact>
    Public Sub ExportDataWithGraphsWritesRtfWithNotes()
        If RunInChild(Me) Then Return
        Dim export = openExport("graphs.rtf")
        export.graphCheck.Checked = True
        export.exportButton.PerformClick()

        Assert.Equal("Export finished.", Messages.Last)
        ' Joined with line feeds so that each note can be found as one substring.
        Dim rtf = String.Join(vbLf, exported("graphs.rtf"))
        Assert.StartsWith("{\rtf1", rtf)
        ' Each print variable's note is bold in colour table entry 1 to 4, following the print
        ' order.
        For Each note In {"{\b\cf1 POP 100 TO 326.2101\par }", "{\b\cf2 BIRTHS 10 TO 32.621\par }", "{\b\cf3 DEATHS 3.5 TO 26.6033\par }", "{\b\cf4 IMMIGRANTS 0 TO 20\par }"}
            Assert.Contains(note, rtf)
        Next
        Assert.EndsWith("\par \par } ", rtf)
    End Sub

    <Fact>
    Public Sub SelectExportChoosesAnExportToOverwrite()
        If RunInChild(Me) Then Return
        Dim export = openExport("chosen.csv")
        export.extensionText.Text = "csv"
        ' This first export makes chosen.csv exist, so the later export to it asks before
        ' overwriting.
        export.exportButton.PerformClick()
        export.exportFN.Text = "other"
        ' Both fields are changed so the selection below must visibly put them back.
        export.extensionText.Text = "txt"
        ' Chosen by name in the dialog, which opens in the export folder.
        Answers.Enqueue("chosen.csv")
        export.selectExportButton.PerformClick()
        ' The chosen file name is split back into the name field and the extension field.
        Assert.Equal({"chosen", "csv"}, {export.exportFN.Text, export.extensionText.Text})

        Answers.Enqueue("Yes")
        export.delimiterCombo.SelectedIndex = 2
        export.exportButton.PerformClick()
        Assert.Equal({"File already existed. Overwrite ? ", "Export finished."}, Messages.Skip(Messages.Count - 2))
        ' Delimiter index 2 separates cells with one space after the padded Time cell.
        Assert.Contains("0          100 10 3.5 0", exported("chosen.csv"))
    End Sub

    <Fact>
    Public Sub ReadOutputOpensTheTextExportInNotepad()
        If RunInChild(Me) Then Return
        ' Set up before the click, so the program finds the recording notepad first on PATH.
        Dim record = RecordingNotepad()
        Dim export = openExport("read.txt")
        export.exportButton.PerformClick()
        export.readOutButton.PerformClick()
        ' Opened waits up to 100 × 50 ms for the recording to appear.
        Assert.Equal(export.outputFileText.Text, Opened(record))
    End Sub
End Class
