''' <summary>
''' Drawing routines shared by the plot screen and both export screens. They draw through psv.g
''' onto the calling screen's bitmap, using the geometry the caller set in psv.
''' </summary>
Module plotModule

    ''' <summary>
    ''' Draws the y axis at the left margin and the x axis along the baseline, with the time of the
    ''' steps (step * DT) marked below it, and sets psv.xunit so that all steps fill the plot width.
    ''' </summary>
    Public Sub drawAxis()
        Dim x As Integer
        Dim steps As Integer
        Dim plotWidth As Integer
        Dim labelStep As Integer
        On Error GoTo err_
        With psv
            steps = UBound(printVariables(0).historicData)
            plotWidth = .irtGraph.Width - 2 * .leftMargin
            .xunit = plotWidth / steps
            .g.DrawLine(.mypen, .leftMargin, .topMargin, .leftMargin, .plotStart)
            .g.DrawLine(.mypen, .leftMargin, .plotStart, .leftMargin + plotWidth, .plotStart)
            ' Labels stay at least 40 pixels apart, so long runs are marked every few steps.
            labelStep = Math.Ceiling(40 / .xunit)
            For x = 0 To steps Step labelStep
                .g.DrawLine(.mythinpen, .leftMargin + x * .xunit, .plotStart, .leftMargin + x * .xunit, .plotStart + 4)
                .g.DrawString(CStr(Math.Round(x * .dt, 3)), .fontx, Brushes.Black, .leftMargin + x * .xunit, .plotStart + 12, .format1)
            Next
        End With
        Exit Sub
err_:
        MsgBox("plotModule:" & System.Reflection.MethodBase.GetCurrentMethod().Name & "::" & Err.Description)
    End Sub

    ''' <summary>
    ''' Widens psv.upperBound and psv.lowerBound to take in the data: all print variables on the
    ''' common scale, the page's first variable on the own scale. Z-scores on the reference scale
    ''' get the fixed bounds +2.5 and -2.5.
    ''' </summary>
    Public Sub getBoundary()
        Dim i As Integer
        On Error GoTo err_
        With psv
            If .plotDataComboSelectedIndex = 1 And .scaleComboSelectedindex = 1 Then
                .upperBound = 2.5
                .lowerBound = -2.5
                Exit Sub
            End If
            For i = 0 To UBound(printVariables)
                If .scaleComboSelectedindex = 1 Or i = .startPlotIndex Then
                    If .plotDataComboSelectedIndex = 1 Then
                        If printVariables(i).maxZValue > .upperBound Then .upperBound = printVariables(i).maxZValue
                        If printVariables(i).minZValue < .lowerBound Then .lowerBound = printVariables(i).minZValue
                    Else
                        If printVariables(i).maxValue > .upperBound Then .upperBound = printVariables(i).maxValue
                        If printVariables(i).minValue < .lowerBound Then .lowerBound = printVariables(i).minValue
                    End If
                End If
            Next
        End With
        Exit Sub
err_:
        MsgBox("plotModule:" & System.Reflection.MethodBase.GetCurrentMethod().Name & "::" & Err.Description)
    End Sub

    ''' <summary>
    ''' Draws the run of aVar, print variable number index, as a line in its colour: scaled to
    ''' psv's bounds where the page shares a scale, else to the variable's own minimum and maximum.
    ''' </summary>
    Public Sub plotting(ByVal index As Integer, ByVal aVar As ClassVar.variableType)
        Dim i As Integer
        Dim data() As Double
        Dim top, bottom, y As Double
        Dim points As New List(Of PointF)
        ' Colour 1 to 5 as in the legend boxes and the report's colour table.
        Dim colours() As Color = {Color.Black, Color.FromArgb(255, 0, 0), Color.FromArgb(0, 136, 0), _
                                  Color.FromArgb(0, 0, 176), Color.FromArgb(0, 0, 0), Color.FromArgb(159, 43, 104)}
        On Error GoTo err_
        With psv
            If .plotDataComboSelectedIndex = 1 Then
                data = aVar.historicZscores
                top = aVar.maxZValue
                bottom = aVar.minZValue
            Else
                data = aVar.historicData
                top = aVar.maxValue
                bottom = aVar.minValue
            End If
            If .scaleComboSelectedindex = 1 Or .plotsPerPage = 1 Then
                top = .upperBound
                bottom = .lowerBound
            End If
            For i = 0 To UBound(data)
                ' Step 0 of a variable not yet initialized is left out, as the table leaves it blank.
                If i > 0 Or aVar.initialized Then
                    If top = bottom Then
                        y = .plotStart - .plotHeight / 2
                    Else
                        y = .plotStart - (data(i) - bottom) / (top - bottom) * .plotHeight
                    End If
                    points.Add(New PointF(.leftMargin + i * .xunit, y))
                End If
            Next
            If points.Count > 1 Then .g.DrawLines(New Pen(colours(aVar.colorIndex), .graphPenWidth), points.ToArray)
        End With
        Exit Sub
err_:
        MsgBox("plotModule:" & System.Reflection.MethodBase.GetCurrentMethod().Name & "::" & Err.Description)
    End Sub

End Module
