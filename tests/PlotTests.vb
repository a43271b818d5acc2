''' <summary>
''' Simulates the example model, drives the plot screen through its buttons and checks the drawing
''' by scanning the plot picture for pixels of each variable's colour. Three of the four tests start
''' from plotOnCommonScale, which picks the second scale entry and clicks Plot. pixelsOf reads
''' whatever picture Screens.plotForm shows at the moment, so it must be called again after any
''' click that redraws. Answers is filled before a click that opens a dialog, and Messages is read
''' afterwards for the texts that were shown. Each test returns at once when RunInChild reports
''' true.
''' </summary>
Public Class PlotTests
    Private ReadOnly red As Color = Color.FromArgb(255, 0, 0)

    ''' <summary>The row of every pixel of the plot picture that has the colour.</summary>
    Private Function pixelsOf(colour As Color) As List(Of Integer)
        Dim picture As Bitmap = Screens.plotForm.irtGraph.Image
        Dim rows As New List(Of Integer)
        For y = 0 To picture.Height - 1
            For x = 0 To picture.Width - 1
                If picture.GetPixel(x, y).ToArgb() = colour.ToArgb() Then rows.Add(y)
            Next
        Next
        Return rows
    End Function

    ''' <summary>Simulates the example and plots it on the common scale.</summary>
    Private Function plotOnCommonScale() As SimSim.plotForm
        Dim sim = SimulateExample()
        ' The scale must be chosen before Plot is clicked, since the click draws with the current
        ' selection.
        sim.scaleCombo.SelectedIndex = 1
        sim.plotButton.PerformClick()
        Return Screens.plotForm
    End Function

    <Fact>
    Public Sub PlotDrawsEachVariableInItsColourOnTheCommonScale()
        If RunInChild(Me) Then Return
        Dim plot = plotOnCommonScale()

        Assert.NotEmpty(pixelsOf(red))
        Assert.NotEmpty(pixelsOf(Color.FromArgb(0, 136, 0)))
        Assert.NotEmpty(pixelsOf(Color.FromArgb(0, 0, 176)))
        Assert.Equal({"POP 100 TO 326.2101", "BIRTHS 10 TO 32.621", "DEATHS 3.5 TO 26.6033"}, {plot.redText.Text, plot.greenText.Text, plot.blueText.Text})
        ' The common scale runs from the lowest value of all print variables to the highest.
        Assert.Equal(0, SimSim.Module1.psv.lowerBound)
        Assert.Equal(326.21, Math.Round(SimSim.Module1.psv.upperBound, 2))
        ' This is the lowest on-screen point of the POP line before any zoom, kept to compare with
        ' the enlarged drawing later.
        Dim lowest = pixelsOf(red).Max()

        ' The next page holds only IMMIGRANTS, drawn in black, so no red is left, the red legend
        ' is hidden and Next is disabled because no page follows; only black rows above 300 count
        ' here.
        plot.nextButton.PerformClick()
        Assert.NotEmpty(pixelsOf(Color.Black).Where(Function(y) y < 300))
        Assert.Empty(pixelsOf(red))
        Assert.Equal("IMMIGRANTS 0 TO 20", plot.blackText.Text)
        Assert.False(plot.redText.Visible)
        Assert.False(plot.nextButton.Enabled)

        ' After a zoom a page is drawn on the enlarged picture, down to its new baseline.
        Screens.topForm.X12ToolStripMenuItem.PerformClick()
        ' Top goes back to the first page, which is redrawn on the zoomed picture, so the lowest
        ' red pixel must now sit more than 50 rows below the one taken before the zoom.
        plot.topButton.PerformClick()
        Assert.True(pixelsOf(red).Max() > lowest + 50)
    End Sub

    <Fact>
    Public Sub ZScoresOnTheReferenceScaleWithAWiderPen()
        If RunInChild(Me) Then Return
        Dim sim = SimulateExample()
        ' The second data choice gives z-scores, and on this scale the bounds are fixed at -2.5
        ' and 2.5, as asserted below.
        sim.plotDataCombo.SelectedIndex = 1
        sim.scaleCombo.SelectedIndex = 1
        sim.plotPerPageCombo.SelectedIndex = 0
        sim.plotButton.PerformClick()
        ' The red pixel count at the default pen width is the baseline for the width check.
        Dim thin = pixelsOf(red).Count

        Assert.Equal({2.5, -2.5}, {SimSim.Module1.psv.upperBound, SimSim.Module1.psv.lowerBound})
        ' Choosing a pen width redraws without another Plot click; at width 4 the red pixels must
        ' be more than 1.5 times the baseline.
        Screens.plotForm.penWidthCombo.SelectedItem = "4"
        Assert.True(pixelsOf(red).Count > thin * 1.5)
    End Sub

    <Fact>
    Public Sub ChangeBoundaryReplotsWiderAndRefusesNarrower()
        If RunInChild(Me) Then Return
        Dim plot = plotOnCommonScale()
        ' Min is the highest red pixel, the top of the POP line on the common scale.
        Dim top = pixelsOf(red).Min()
        ' This handler answers the boundary dialog that Change Boundary opens and tries four
        ' entries in order: non-numeric text; 300, which is below the current upper bound of
        ' 326.21; 1,000 with a lower bound of 5, which is above the current 0; and finally -100,
        ' which is accepted.
        Answers.Enqueue(New Action(Of Form)(
            Sub(f)
                Dim bounds = CType(f, SimSim.changeBoundaryForm)
                bounds.upperBoundText.Text = "high"
                bounds.plotButton.PerformClick()
                bounds.upperBoundText.Text = "300"
                bounds.plotButton.PerformClick()
                bounds.upperBoundText.Text = "1,000"
                bounds.lowerBoundText.Text = "5"
                bounds.plotButton.PerformClick()
                bounds.lowerBoundText.Text = "-100"
                bounds.plotButton.PerformClick()
            End Sub))
        plot.changeBoundButton.PerformClick()

        ' Skip(1) passes over the first recorded message, and the three refusals follow in the
        ' order tried; the last click adds none.
        Assert.Equal({"Non numeric Input detected.", "New UpperBound cannot be lower than existing one   .", "New LowerBound cannot be Higher than existing one   ."}, Messages.Skip(1))
        Assert.Equal({1000.0, -100.0}, {SimSim.Module1.psv.upperBound, SimSim.Module1.psv.lowerBound})
        ' Widening the range from 0 to 326.21 out to -100 to 1000 squeezes the POP line, so its
        ' top drops by more than 100 rows.
        Assert.True(pixelsOf(red).Min() > top + 100)
    End Sub

    <Fact>
    Public Sub ExportCurrentPlotWritesThePageAndItsNotes()
        If RunInChild(Me) Then Return
        ' Next leaves the IMMIGRANTS page on screen, so the export must carry that page's legend
        ' and not POP's.
        plotOnCommonScale().nextButton.PerformClick()
        Screens.topForm.ExportCurrentPlotToolStripMenuItem.PerformClick()
        Dim export = Screens.exportForm2
        ' Deleting the file first makes the first export find nothing there, so it does not ask to
        ' overwrite.
        IO.File.Delete(Application.StartupPath & "/export/plot.rtf")
        export.exportFN.Text = "plot"
        export.delimiterCombo.SelectedIndex = 0
        export.exportButton.PerformClick()

        Assert.Equal("Export finished.", Messages.Last)
        Dim rtf = IO.File.ReadAllText(Application.StartupPath & "/export/plot.rtf")
        Assert.StartsWith("{\rtf1", rtf)
        Assert.Contains("{\b\cf4 IMMIGRANTS 0 TO 20\par }", rtf)
        Assert.DoesNotContain("POP 100 TO", rtf)
        ' The notes list every print variable as a column, with Time padded to ten characters,
        ' even though only one page was exported.
        Assert.Contains("Time      ,POP,BIRTHS,DEATHS,IMMIGRANTS", rtf)
        Assert.Contains("0         ,100,10,3.5,0", rtf)

        ' Select Export takes the chosen file's name, and Export overwrites it after asking.
        export.exportFN.Text = "other"
        ' The queued name answers the file dialog, and the name box keeps it without its .rtf
        ' extension.
        Answers.Enqueue("plot.rtf")
        export.selectExportButton.PerformClick()
        Assert.Equal("plot", export.exportFN.Text)
        ' plot.rtf now exists, so Export asks to overwrite, and the queued Yes lets it finish.
        Answers.Enqueue("Yes")
        export.exportButton.PerformClick()
        Assert.Equal({"File already existed. Overwrite ? ", "Export finished."}, Messages.Skip(Messages.Count - 2))
    End Sub
End Class
