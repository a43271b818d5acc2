Public Class simulateForm
    ''' <summary>
    ''' Load fills the run-count combo with 1 to 650, rescales the form if the zoom differs from
    ''' 1.0, restores every combo from psv, and then runs one simulation so Output already holds
    ''' data when the form opens.
    ''' </summary>
    Private Sub simulateForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo err_

        Dim x As Integer

        For x = 1 To 650
            yearCombo.Items.Add(x)
        Next x
        ' Because previousZoomSize is set to 1.0 just before the test, resizeForm runs whenever
        ' currentZoomSize is anything other than 1.0.
        previousZoomSize = 1.0
        If previousZoomSize <> currentZoomSize Then
            reSizeObject.resizeForm(Me)
        End If

        ' Items start at 1, so the index is one less: 10 runs select index 9. Runs outside 1 to
        ' 650 raise an error handled at err_.
        yearCombo.SelectedIndex = psv.simulationRuns - 1 'base zero collec.

        plotDataCombo.Items.Add("Raw-scores")
        plotDataCombo.Items.Add("Z-scores")

        ' A change of index here fires plotDataCombo_SelectedIndexChanged, which fills scaleCombo,
        ' so scaleCombo has items before the next line selects one.
        plotDataCombo.SelectedIndex = psv.plotDataComboSelectedIndex
        scaleCombo.SelectedIndex = psv.scaleComboSelectedindex
        ' plotsPerPage counts from 1 while the combo index counts from 0, so 3 plots per page
        ' selects index 2.
        plotPerPageCombo.SelectedIndex = psv.plotsPerPage - 1
        decimalCombo.SelectedIndex = psv.decimalComboSelectedIndex
        spaceWidthCombo.SelectedIndex = psv.spaceWidthSelectedIndex

        ' The handler is called directly, so the first run uses the settings restored above.
        simulateButton_Click(simulateButton, EventArgs.Empty)

        Exit Sub

err_:
        MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod.Name & "::" & Err.Description)

    End Sub

    ''' <summary>
    ''' Each run resets all variables and functions, writes a header row, then steps through time,
    ''' processing logic, a and r functions in that order, recording and printing one row per step,
    ''' and finally computes z-scores.
    ''' </summary>
    Private Sub simulateButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles simulateButton.Click
        Dim field As Integer
        Dim decfield As Integer
        Dim x As Integer
        Dim y As Integer
        Dim chk As Double
        Dim sline As String
        sline = ""

        On Error GoTo err_

        ' The error handler below sets abort to True, so it is cleared here so that a new run
        ' starts without the abort prompt.
        psv.abort = False

        psv.decimalComboSelectedIndex = decimalCombo.SelectedIndex
        psv.spaceWidthSelectedIndex = spaceWidthCombo.SelectedIndex


        ' Val turns the selected item into a number, so selecting 10 stores 10 runs.
        psv.simulationRuns = Val(yearCombo.SelectedItem)

        ' decfield is the number of decimals for printed values and field is the pad width of each
        ' column.
        decfield = Val(decimalCombo.SelectedItem)
        field = Val(spaceWidthCombo.SelectedItem)

        For x = 0 To UBound(variables)
            'default init
            variables(x).reset()
        Next x

        ' An empty first slot is taken to mean that there are no b functions, so the array is not
        ' walked.
        If Not IsNothing(bFunctions(0)) Then
            For x = 0 To UBound(bFunctions)
                bFunctions(x).reset()
            Next x
        End If

        Output.Items.Clear()

        sline = padString("Time", field) & " "

        If Not IsNothing(printVariables(0)) Then
            For x = 0 To UBound(printVariables)
                sline = sline & padString(printVariables(x).variableName, field) & " "
            Next x
        End If
        Output.Items.Add(sline)

        sline = ""
        ' Both ends are included, so 10 runs give 11 rows for steps 0 to 10; with dt 0.5 the time
        ' goes from 0 to 5.
        For x = 0 To CInt(Int(yearCombo.SelectedItem))
            If psv.abort Then
                If MsgBox("Abort simulation run? ", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    Exit Sub
                End If
            End If

            'current time
            timeVar.currentValue = x * psv.dt
            If Not IsNothing(bFunctions(0)) Then
                For y = 0 To UBound(bFunctions)
                    ' Every b function gets -1 at the start of each step, before any function is
                    ' processed.
                    bFunctions(y).currentMemberNumber = -1
                Next y
            End If

            If x > 0 Then
                'logic functions not processed on first run
                If Not IsNothing(lFunctions(0)) Then
                    For y = 0 To UBound(lFunctions)
                        lFunctions(y).processStep(False)
                    Next y
                End If
            End If

            If Not IsNothing(aFunctions(0)) Then
                For y = 0 To UBound(aFunctions)
                    If aFunctions(y).suppress = 1 Then
                        Continue For
                    End If

                    ' Only step 0 passes True to processStep; every later step passes False.
                    If x = 0 Then
                        aFunctions(y).processStep(True)
                    Else
                        aFunctions(y).processStep(False)
                    End If
                Next y
            End If

            If Not IsNothing(rFunctions(0)) Then
                For y = 0 To UBound(rFunctions)
                    If x = 0 Then
                        rFunctions(y).processStep(True)
                    Else
                        rFunctions(y).processStep(False)
                    End If
                Next y
            End If

            ' Values are recorded only after all functions have run for this step.
            For y = 0 To UBound(variables)
                variables(y).recordData()
            Next y

            'print variables
            If Not IsNothing(printVariables(0)) Then
                ' A dt below 0.1 prints time to four decimals, so dt 0.05 at step 3 prints 0.15;
                ' otherwise two decimals are used.
                If psv.dt < 0.1 Then
                    chk = Math.Round(timeVar.currentValue, 4)
                    sline = padString(chk.ToString(), field) & " "
                Else
                    chk = Math.Round(timeVar.currentValue, 2)
                    sline = padString(chk.ToString(), field) & " "
                End If
                For y = 0 To UBound(printVariables)
                    ' At step 0, a variable that is not yet initialized prints as a blank cell
                    ' instead of a number.
                    If x = 0 And printVariables(y).initialized = False Then
                        sline = sline & padString(" ", field) & " "
                    Else
                        sline = sline & padString(CStr(Math.Round(printVariables(y).currentValue, decfield)), field) & " "
                    End If
                Next y
            End If
            Output.Items.Add(sline)

            For y = 0 To UBound(variables)
                ' previousValue is copied only after the row is printed, so the next step's
                ' functions see this step's value as the previous one.
                variables(y).previousValue = variables(y).currentValue
            Next y

        Next x

        'for graphs only done z-scores locally
        For x = 0 To UBound(variables)
            variables(x).getZScores()
        Next x

        Exit Sub

err_:
        MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod.Name & "::" & Err.Description)
        ' Setting abort makes a later run prompt before it continues.
        psv.abort = True
    End Sub

    Private Sub plotButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles plotButton.Click

        On Error GoTo err_


        If IsNothing(printVariables) Then
            MsgBox("No variables loaded")
            Exit Sub
        End If


        If IsNothing(printVariables(0)) Then
            MsgBox("No print variables loaded")
            Exit Sub
        End If

        ' The header is one item, so a count below 2 means no step rows were written.
        If Output.Items.Count < 2 Then
            MsgBox("Not enough data output to plot")
            Exit Sub
        End If

        'reset default sum limits
        psv.upperBound = -99999
        psv.lowerBound = 99999
        psv.plotsPerPage = plotPerPageCombo.SelectedIndex + 1
        psv.startPlotIndex = 0 'start index
        psv.numOfVariablesPlotted = 0

        plotForm.setLabel(plotDataCombo.SelectedItem & " " & scaleCombo.SelectedItem)
        ' This form is closed before plotForm is shown through topForm.
        Me.Close()
        topForm.goForm(plotForm)

        Exit Sub

err_:
        MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    Private Sub plotDataCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles plotDataCombo.SelectedIndexChanged
        scaleCombo.Items.Clear()

        ' Index 1 is Z-scores, whose second choice is the fixed reference range; raw scores get a
        ' common scale instead.
        If plotDataCombo.SelectedIndex = 1 Then
            scaleCombo.Items.Add("Own Scale")
            scaleCombo.Items.Add("Ref: -2.5 to +2.5")
        Else
            scaleCombo.Items.Add("Own Scale")
            scaleCombo.Items.Add("Common Scale")
        End If
        ' The saved index is reused, so the same position stays selected when the data type
        ' switches.
        scaleCombo.SelectedIndex = psv.scaleComboSelectedindex
        psv.plotDataComboSelectedIndex = plotDataCombo.SelectedIndex
    End Sub

    Private Sub plotPerPageCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles plotPerPageCombo.SelectedIndexChanged
        psv.plotsPerPage = plotPerPageCombo.SelectedIndex + 1
    End Sub

    Private Sub scaleCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles scaleCombo.SelectedIndexChanged
        psv.scaleComboSelectedindex = scaleCombo.SelectedIndex
    End Sub

    Private Sub exitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exitButton.Click
        Me.Close()
        topForm.goForm(mainForm)
    End Sub
End Class
