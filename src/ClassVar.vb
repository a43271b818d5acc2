''' <summary>
''' Holds two data classes: plotSettingVar, which carries drawing resources and plotting or option
''' values with their defaults, and variableType, which holds one model variable's values, queued
''' changes, recorded history and range. A variableType is reset between runs, folds its queued
''' changes into previousValue in finalUpdate, appends one sample each time recordData runs, and
''' derives standardized copies of that history in getZScores.
''' </summary>
Public Class ClassVar

    Public Class plotSettingVar
        Public commonMax As Double
        Public commonMin As Double
        Public g As Graphics
        Public irtGraph As PictureBox
        Public topMargin As Integer = 30
        Public leftMargin As Integer = 30
        Public fontx As Font
        Public fonty As Font
        Public format1 As New StringFormat(StringFormatFlags.NoClip)
        Public mypen As Pen
        Public mythinpen As Pen
        Public xunit As Single
        Public plotHeight As Integer
        Public plotStart As Integer
        Public begin As Boolean = True
        Public startPlotIndex As Integer = 0
        Public numOfVariablesPlotted As Integer = 0
        Public totalNumPlotted As Integer = 0
        Public plotNotes As String
        Public upperBound As Double
        Public lowerBound As Double
        Public replot As Boolean = False
        Public plotsPerPage As Integer = 3
        Public graphPenWidth As Integer = 2
        Public plotDataComboSelectedIndex As Integer
        Public scaleComboSelectedindex As Integer
        Public parsedOK As Boolean = True
        Public initIndices() As Integer
        Public discreteIndices() As Integer
        Public delimiterComboSelectedIndex As Integer = 3
        Public spaceWidthSelectedIndex As Integer = 1
        Public decimalComboSelectedIndex As Integer = 2
        Public selectAllDiscrete As Integer = 1
        Public simulationRuns As Integer = 20
        Public dt As Single = 1
        Public abort As Boolean = False
        ''' <summary>
        ''' Both string alignments are centred, and the constructor creates two fonts plus black
        ''' pens of width 3 and 1.
        ''' </summary>
        Public Sub New()
            format1.Alignment = StringAlignment.Center
            format1.LineAlignment = StringAlignment.Center
            fontx = New Font("Times New Roman", 9)
            fonty = New Font("Courier New", 10)
            mypen = New Pen(Color.Black, 3)
            mythinpen = New Pen(Color.Black, 1)

        End Sub
    End Class
    Public Class variableType
        Public variableName As String
        Public variableNum As Integer
        Public varType As Integer = 0
        Public printable As Integer = 0
        Public initValue As Double
        Public ceilingValue As Double
        Public currentValue As Double
        Public previousValue As Double
        Public suppress As Integer = 0
        Public changes() As Double
        Public historicData() As Double
        Public historicZscores() As Double
        ''' <summary>
        ''' The extreme starting values mean that the first value compared replaces both the minimum
        ''' and the maximum.
        ''' </summary>
        Public minValue As Double = 999999999
        Public maxValue As Double = -999999999
        Public minZValue As Double = 99
        Public maxZValue As Double = -99
        Public initialized As Boolean = False
        Public colorIndex As Integer
       
        ''' <summary>
        ''' currentValue and previousValue both start at initValue, changes starts as a single zero,
        ''' and historicData stays Nothing until recordData runs.
        ''' </summary>
        Public Sub New(ByVal _variableType As Integer, ByVal _variableName As String, Optional ByVal _initialized As Boolean = False, Optional ByVal _initValue As Double = 0, Optional ByVal _ceilingValue As Double = 99999)
            ' _variableType = (TS, Var, Const, Lookup)
            variableName = _variableName
            varType = _variableType
            initValue = _initValue
            ceilingValue = _ceilingValue
            currentValue = initValue
            previousValue = initValue
            initialized = _initialized
            historicData = Nothing
            ReDim changes(0)
            changes(0) = 0
        End Sub
        Public Sub reset()
            minValue = 999999999
            maxValue = -999999999
            ' Type 3 keeps its current and previous values across a reset; every other type
            ' returns to initValue.
            If varType <> 3 Then
                currentValue = initValue
                previousValue = initValue
            End If
            historicData = Nothing
            historicZscores = Nothing
            ReDim changes(0)
            changes(0) = 0
        End Sub
        ''' <summary>
        ''' Adds every queued change to previousValue, not to currentValue; for example, 5 with
        ''' changes {0, 2, -1} gives 6. It then widens the range with currentValue and sets changes
        ''' to Nothing until the next reset.
        ''' </summary>
        Public Sub finalUpdate()
            Dim i As Integer
            If Not IsNothing(changes) Then
                For i = 0 To UBound(changes)
                    previousValue = previousValue + changes(i)
                Next
            End If
            If currentValue < minValue Then
                minValue = currentValue
            End If
            If currentValue > maxValue Then
                maxValue = currentValue
            End If

            changes = Nothing
        End Sub
        Public Sub recordData()
            ' The range is updated only when the variable is initialized or timeVar's current
            ' value is positive, but a sample is appended in every case.
            If initialized Or timeVar.currentValue > 0 Then
                If currentValue < minValue Then
                    minValue = currentValue
                End If
                If currentValue > maxValue Then
                    maxValue = currentValue
                End If
            End If
            If IsNothing(historicData) Then
                ReDim historicData(0)
            Else
                ' The history grows by one slot on each call, and the whole array is copied each
                ' time.
                ReDim Preserve historicData(UBound(historicData) + 1)
            End If
            historicData(UBound(historicData)) = currentValue
        End Sub
        Public Sub getZScores()
            Dim i As Integer

            ' The history is copied first, so convertToZScores is given historicZscores rather
            ' than historicData. At least one recordData call since the last reset is needed, or
            ' UBound fails on Nothing.
            ReDim historicZscores(UBound(historicData))
            For i = 0 To UBound(historicData)
                historicZscores(i) = historicData(i)
            Next i
            convertToZScores(historicZscores)
            For i = 0 To UBound(historicData)
                ' minZValue and maxZValue are not cleared by reset, so they keep widening across
                ' every call.
                If minZValue > historicZscores(i) Then minZValue = historicZscores(i)
                If maxZValue < historicZscores(i) Then maxZValue = historicZscores(i)
            Next
        End Sub
        Public Overrides Function ToString() As String
            Return variableName & " " & currentValue
        End Function
    End Class
End Class
