''' <summary>
''' Draws a page of variable traces into an off-screen bitmap shown in irtGraph. The shared psv
''' object carries the graphics context, margins, page start and bounds to drawAxis, getBoundary and
''' plotting. Load builds the bitmap, gives each printVariables entry a cycling colour slot from 1
''' to 5, and draws the first page. The navigation buttons move psv.startPlotIndex by plotsPerPage
''' and call rePlot, which resets the legend boxes and button states, rebuilds the bitmap if the
''' picture width changed, and redraws. When psv.replot is true after the bounds dialog, plotGraph
''' skips getBoundary for that one redraw.
''' </summary>
Public Class plotForm

    Dim bit As Bitmap
    Dim g As Graphics
    ''' <summary>
    ''' Indices run 0 to 5, and slot 0 is unused, so a colorIndex of 1 to 5 maps straight onto the
    ''' five legend boxes.
    ''' </summary>
    Dim colorTexts(5) As TextBox
    Dim colorIndex As Integer

#Region "Set Up Print"
    Public Sub setLabel(ByVal labelx As String)
        recordLabel.Text = labelx
    End Sub

#End Region

    Private Sub plotForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Resetting previousZoomSize to 1 makes the form resize whenever the current zoom is not
        ' 1.
        previousZoomSize = 1 'change back to orignal size    
        If previousZoomSize <> currentZoomSize Then
            reSizeObject.resizeForm(Me)
        End If

        Dim i As Integer
        topForm.ExportCurrentPlotToolStripMenuItem.Enabled = True

        bit = New Bitmap(irtGraph.Width, irtGraph.Height)
        g = Graphics.FromImage(bit)
        g.Clear(Color.WhiteSmoke)

        psv.g = g
        psv.irtGraph = irtGraph
        ' A topMargin is left at the top and at the bottom, and plotStart is the bottom baseline;
        ' a 400-pixel picture with a 20-pixel margin gives plotHeight 360 and plotStart 380.
        psv.plotHeight = irtGraph.Height - 2 * psv.topMargin
        psv.plotStart = irtGraph.Height - psv.topMargin

        ' UBound + 1 is the variable count, so the navigation panel appears only when there is
        ' more than one page.
        If UBound(printVariables) + 1 > psv.plotsPerPage Then
            navigatePanel.Visible = True
            previousButton.Enabled = False
            topButton.Enabled = False
        End If

        colorTexts(1) = redText
        colorTexts(2) = greenText
        colorTexts(3) = blueText
        colorTexts(4) = blackText
        colorTexts(5) = purpleText
        colorIndex = 0


        ' Colours cycle, so seven variables get slots 1, 2, 3, 4, 5, 1, 2.
        For i = 0 To UBound(printVariables)
            colorIndex = colorIndex + 1
            If colorIndex > 5 Then colorIndex = 1
            printVariables(i).colorIndex = colorIndex

        Next
        ' Combo index 0 stands for pen width 2.
        penWidthCombo.SelectedIndex = psv.graphPenWidth - 2

        If psv.plotsPerPage = 1 Or psv.scaleComboSelectedindex = 1 Then
            changeBoundButton.Enabled = True
        Else
            changeBoundButton.Enabled = False
        End If

        If psv.plotDataComboSelectedIndex = 1 And psv.scaleComboSelectedindex = 1 Then
            psv.upperBound = 2.5
            psv.lowerBound = -2.5
        End If

        Call plotGraph()
    End Sub
    Private Sub rePlot()

        Dim i As Integer
        For i = 1 To 5
            colorTexts(i).Visible = False
        Next
        If psv.startPlotIndex = 0 Then
            topButton.Enabled = False
            previousButton.Enabled = False
            endButton.Enabled = True
            nextButton.Enabled = True
        ElseIf psv.startPlotIndex + psv.plotsPerPage > UBound(printVariables) Then
            topButton.Enabled = True
            previousButton.Enabled = True
            endButton.Enabled = False
            nextButton.Enabled = False
        Else
            topButton.Enabled = True
            previousButton.Enabled = True
            endButton.Enabled = True
            nextButton.Enabled = True

        End If

        ' Only the width is compared; a new bitmap needs a new Graphics, so psv must also get the
        ' new g and the geometry worked out from the new height.
        If bit.Width <> irtGraph.Width Then
            g.Dispose()
            bit = New Bitmap(irtGraph.Width, irtGraph.Height)
            g = Graphics.FromImage(bit)
            psv.g = g
            psv.plotHeight = irtGraph.Height - 2 * psv.topMargin
            psv.plotStart = irtGraph.Height - psv.topMargin
        End If
        g.Clear(Color.WhiteSmoke)
        Call plotGraph()
    End Sub

    Private Sub topButton_Click(sender As System.Object, e As System.EventArgs) Handles topButton.Click
        psv.startPlotIndex = 0
        psv.numOfVariablesPlotted = 0
        rePlot()
    End Sub

    Private Sub previousButton_Click(sender As System.Object, e As System.EventArgs) Handles previousButton.Click
        psv.startPlotIndex -= psv.plotsPerPage

        If psv.startPlotIndex < 0 Then
            psv.startPlotIndex = 0
        End If

        rePlot()
    End Sub

    Private Sub nextButton_Click(sender As System.Object, e As System.EventArgs) Handles nextButton.Click
        If psv.startPlotIndex + psv.plotsPerPage <= UBound(printVariables) Then
            psv.startPlotIndex += psv.plotsPerPage
        End If

        rePlot()
    End Sub

    Private Sub endButton_Click(sender As System.Object, e As System.EventArgs) Handles endButton.Click
        ' The start moves in whole pages so that pages stay aligned with the ones Next reaches;
        ' with UBound 6 and 4 per page, the start goes from 0 to 4.
        While psv.startPlotIndex + psv.plotsPerPage <= UBound(printVariables)
            psv.startPlotIndex += psv.plotsPerPage
        End While

        rePlot()
    End Sub

    Private Sub plotGraph()

        Dim j As Integer
        Dim aVar As variableType
        Dim labelStr = ""
        On Error GoTo err_


        j = psv.startPlotIndex
        psv.numOfVariablesPlotted = 0

        psv.begin = True
        drawAxis()
        If psv.replot = False Then
            getBoundary()
        End If

        psv.begin = True
        j = psv.startPlotIndex
        psv.numOfVariablesPlotted = 0
        ' The loop stops at the end of the array or when the page is full.
        While j <= UBound(printVariables) And psv.numOfVariablesPlotted < psv.plotsPerPage 'do not have enough space for graph, need a new page 

            aVar = printVariables(j)
            colorIndex = aVar.colorIndex
            plotting(j, aVar)
            labelStr = aVar.variableName & " " & Math.Round(aVar.minValue, 4).ToString & " TO " & Math.Round(aVar.maxValue, 4).ToString
            colorTexts(colorIndex).Visible = True
            colorTexts(colorIndex).Text = labelStr
            psv.numOfVariablesPlotted += 1
            j = j + 1
        End While
        ' The image is assigned only after all drawing is done, so an error leaves the picture
        ' unchanged.
        irtGraph.Image = bit
        Exit Sub
err_:
        MsgBox("IRTGraphModule:" & System.Reflection.MethodBase.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    Private Sub penWidthCombo_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles penWidthCombo.SelectedIndexChanged
        ' Val takes the leading number from the selected item's text.
        psv.graphPenWidth = Val(penWidthCombo.SelectedItem)
        rePlot()
    End Sub


    Private Sub changeBoundButton_Click(sender As System.Object, e As System.EventArgs) Handles changeBoundButton.Click
        changeBoundaryForm.ShowDialog()
        If psv.replot = True Then
            rePlot()
            ' The flag is cleared after the redraw, so later redraws recompute the bounds with
            ' getBoundary.
            psv.replot = False
        End If
    End Sub

    Private Sub quitCmd_Click(sender As System.Object, e As System.EventArgs) Handles quitCmd.Click
        Me.Dispose()
        topForm.goForm(simulateForm)
    End Sub
End Class
