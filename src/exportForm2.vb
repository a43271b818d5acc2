' Exports the per-step values of the shared printVariables array to a file, as plain delimited
' text or as RTF with an embedded graph. On load the form copies saved choices from psv into its
' combo boxes, and each combo handler writes the new selection back to psv, so choices carry over
' between openings. The export button checks the file name, writes optional heading,
' initial-condition and discrete-event lines, then a header row and one row per step. With the
' graph box checked, includeHeading opens the RTF group, every text line is followed by \par,
' exportGraph appends a picture, and a final brace closes the group. The readout button opens the
' written file, whose full name is kept in outFileName.
Option Explicit On
Imports System.Windows.Forms

Public Class exportForm2
    ''' <summary>
    ''' outFileName is set by the export button and read by the readout button, so the readout
    ''' button can open the last export while the form stays open.
    ''' </summary>
    Dim path, outFileName As String
    ''' <summary>
    ''' Opened in exportButton_Click and also written by exportGraph, so exportGraph must only run
    ''' while an export has the writer open.
    ''' </summary>
    Dim filewriter As System.IO.StreamWriter
    ''' <summary>
    ''' Load creates bit at the graph control's size and g as its drawing surface; plotGraph draws
    ''' through g (also handed to psv) and then shows bit in irtGraph.
    ''' </summary>
    Dim bit As Bitmap
    Dim g As Graphics
    Public Sub setPath(ByVal _path As String)
        path = _path
    End Sub

    Private Sub exportForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim exportDirInfo As IO.DirectoryInfo

        On Error GoTo err_

        extensionText.Text = "rtf"
        extensionText.Enabled = False
        ' An empty exportPath, or one naming a folder that no longer exists, falls back to an
        ' export folder under the application's startup folder.
        If Len(exportPath) = 0 Then exportPath = Application.StartupPath & "\export"
        exportDirInfo = New System.IO.DirectoryInfo(exportPath)
        If Not exportDirInfo.Exists Then exportPath = Application.StartupPath & "\export"
        pathText.Text = exportPath
        ' previousZoomSize is forced to 1, so the form is rescaled whenever the current zoom is
        ' anything other than 1.
        previousZoomSize = 1
        If previousZoomSize <> currentZoomSize Then
            reSizeObject.resizeForm(Me)
        End If

        If Len(infileNameString) > 0 Then
            ' Only the last backslash-separated part of the input file path is kept as the
            ' heading, e.g. C:\runs\model1.txt gives model1.txt.
            Dim strArray = Split(infileNameString, "\")
            headingText.Text = strArray(UBound(strArray))
        End If
        ' The export graph copies the plot form's graph size so the picture matches what was on
        ' screen.
        irtGraph.Width = plotForm.irtGraph.Width
        irtGraph.Height = plotForm.irtGraph.Height
        bit = New Bitmap(irtGraph.Width, irtGraph.Height)
        g = Graphics.FromImage(bit)
        g.Clear(Color.WhiteSmoke)
        With psv
            .g = g
            .irtGraph = irtGraph
            ' The plot area leaves topMargin at top and bottom, and plotStart is the bottom edge
            ' in pixels; a 400-pixel graph with a 20-pixel margin gives plotHeight 360 and
            ' plotStart 380.
            .plotHeight = irtGraph.Height - 2 * .topMargin
            .plotStart = irtGraph.Height - .topMargin
            ' Setting SelectedIndex here raises the matching SelectedIndexChanged handlers when
            ' the index changes; the plotDataCombo handler rebuilds scaleCombo's items, so it must
            ' run before scaleCombo is set on the next lines.
            plotDataCombo.SelectedIndex = .plotDataComboSelectedIndex
            ' Combo indices are offsets of the stored values: plotsPerPage 1 is index 0 and pen
            ' width 2 is index 0, the inverse of the +1 and +2 in the handlers below.
            plotPerPageCombo.SelectedIndex = .plotsPerPage - 1
            scaleCombo.SelectedIndex = .scaleComboSelectedindex
            penWidthCombo.SelectedIndex = .graphPenWidth - 2
            spaceWidthCombo.SelectedIndex = .spaceWidthSelectedIndex
            decimalCombo.SelectedIndex = .decimalComboSelectedIndex
            delimiterCombo.SelectedIndex = .delimiterComboSelectedIndex
        End With
        Exit Sub
err_:
        MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    Private Sub changePath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles changePathButton.Click
        Dim returnString As String
        On Error GoTo err_

        FolderBrowserDialog1.SelectedPath = pathText.Text
        FolderBrowserDialog1.ShowDialog()
        returnString = FolderBrowserDialog1.SelectedPath
        ' An empty selected path keeps the previous folder in the text box; exportPath then
        ' mirrors the box either way.
        If Len(returnString) > 0 Then pathText.Text = FolderBrowserDialog1.SelectedPath
        exportPath = pathText.Text
        Exit Sub
err_:
        MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    Private Sub delimiterCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles delimiterCombo.SelectedIndexChanged
        ' Index 3 is the fixed-width option, the only one that uses the column-width combo.
        If delimiterCombo.SelectedIndex = 3 Then
            spaceWidthCombo.Enabled = True
        Else
            spaceWidthCombo.Enabled = False
        End If
        psv.delimiterComboSelectedIndex = delimiterCombo.SelectedIndex
    End Sub

    Private Sub decimalCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles decimalCombo.SelectedIndexChanged
        psv.decimalComboSelectedIndex = decimalCombo.SelectedIndex
    End Sub

    Private Sub plotDataCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles plotDataCombo.SelectedIndexChanged
        scaleCombo.Items.Clear()
        ' Index 1 exports z-scores, so the second scale choice becomes the fixed reference range
        ' instead of a common scale; the previously stored scale index is then reselected.
        If plotDataCombo.SelectedIndex = 1 Then
            scaleCombo.Items.Add("Own Scale")
            scaleCombo.Items.Add("Ref: -2.5 to +2.5")
        Else
            scaleCombo.Items.Add("Own Scale")
            scaleCombo.Items.Add("Common Scale")
        End If
        scaleCombo.SelectedIndex = psv.scaleComboSelectedindex
        psv.plotDataComboSelectedIndex = plotDataCombo.SelectedIndex
    End Sub

    Private Sub scaleCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles scaleCombo.SelectedIndexChanged
        psv.scaleComboSelectedindex = scaleCombo.SelectedIndex
    End Sub

    Private Sub spaceWidthCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles spaceWidthCombo.SelectedIndexChanged
        psv.spaceWidthSelectedIndex = spaceWidthCombo.SelectedIndex
    End Sub

    Private Sub plotPerPageCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles plotPerPageCombo.SelectedIndexChanged
        psv.plotsPerPage = plotPerPageCombo.SelectedIndex + 1
    End Sub

    Private Sub penWidthCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles penWidthCombo.SelectedIndexChanged
        ' Index 0 means a pen width of 2, index 1 a width of 3, and so on.
        psv.graphPenWidth = penWidthCombo.SelectedIndex + 2
    End Sub
    Private Sub graphCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles graphCheck.CheckedChanged
        ' Graph output is always RTF, so the extension is fixed; plain text starts as txt but may
        ' be edited.
        If graphCheck.Checked Then
            extensionText.Text = "rtf"
            extensionText.Enabled = False
        Else
            extensionText.Text = "txt"
            extensionText.Enabled = True
        End If
    End Sub

    Private Sub browseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles selectExportButton.Click
        Dim fileName As String
        Dim dotPos As Integer
        Dim strArray() As String
        Dim exportDirInfo As IO.DirectoryInfo
        Dim baseFileName As String

        If Len(exportPath) = 0 Then exportPath = Application.StartupPath & "\export"
        exportDirInfo = New System.IO.DirectoryInfo(exportPath)
        On Error GoTo err_
        With OpenFileDialog1
            .InitialDirectory = exportPath
            .Multiselect = False
            .FileName = ""
            .Filter = "RTF Files(.rtf)|*.rtf"
        End With
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Return

        fileName = OpenFileDialog1.FileName
        pathText.Text = IO.Path.GetDirectoryName(fileName)
        ' The name is split at its last dot, e.g. run1.data.rtf gives file name run1.data and
        ' extension rtf; a name without a dot leaves the extension box unchanged.
        strArray = Split(IO.Path.GetFileName(fileName), "\")
        baseFileName = strArray(UBound(strArray))
        dotPos = InStrRev(baseFileName, ".")
        If dotPos > 0 Then
            exportFN.Text = Mid(baseFileName, 1, dotPos - 1)
            extensionText.Text = Mid(baseFileName, dotPos + 1)
        Else
            exportFN.Text = baseFileName
        End If
        Exit Sub
err_:
        MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    Private Sub exportButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exportButton.Click
        Dim s, rowString, delimiterString As String
        Dim decPlace, c, vCount, row As Integer
        Dim dateFormat As String = ""
        Dim tNow As DateTime
        ' Nine characters that Windows does not allow in file names; any of them in the name or
        ' the extension stops the export before a file is created.
        Dim possibleBadCharacters(8) As Char
        Dim printVar As ClassVar.variableType
        delimiterString = ","
        On Error GoTo err_

        exportFN.Text = Trim(exportFN.Text)
        extensionText.Text = Trim(extensionText.Text)
        possibleBadCharacters(0) = "/"
        possibleBadCharacters(1) = "\"
        possibleBadCharacters(2) = ":"
        possibleBadCharacters(3) = "*"
        possibleBadCharacters(4) = "?"
        possibleBadCharacters(5) = "<"
        possibleBadCharacters(6) = ">"
        possibleBadCharacters(7) = "|"
        possibleBadCharacters(8) = Chr(34)
        For c = 0 To UBound(possibleBadCharacters)
            If InStr(exportFN.Text, possibleBadCharacters(c)) > 0 Or InStr(extensionText.Text, possibleBadCharacters(c)) > 0 Then
                MsgBox("File name cannot use / \ : * ? < > | """)
                Exit Sub
            End If
        Next
        If Len(exportFN.Text) < 1 Then
            MsgBox("Please enter output file name.")
            Exit Sub
        End If
        ' Built from the folder box, not exportPath, so a folder picked or typed for this export
        ' is used; exportPath is updated only after success.
        outFileName = pathText.Text & "\" & exportFN.Text & "." & Trim(extensionText.Text)
        If System.IO.File.Exists(outFileName) Then
            Dim answer As Integer
            answer = MsgBox("File already existed. Overwrite ? ", MsgBoxStyle.YesNo)
            If answer = MsgBoxResult.No Then Exit Sub
        End If
        dateFormat = "d/MMM/yyyy HH:mm"
        tNow = DateTime.Now
        ' False overwrites any existing file once the user has agreed to overwrite it.
        filewriter = New System.IO.StreamWriter(outFileName, False)
        If graphCheck.Checked Then _
            filewriter.WriteLine(includeHeading())
        If includeCheck.Checked Then
            rowString = headingText.Text
            ' RTF treats backslash and braces as markup, so they are escaped, backslash first so
            ' the added backslashes are not doubled; a{b} becomes a\{b\}.
            If graphCheck.Checked Then rowString = Replace(Replace(Replace(rowString, "\", "\\"), "{", "\{"), "}", "\}")
            filewriter.WriteLine(rowString & ", " & plotDataCombo.SelectedItem & _
                                        ",   Date: " & tNow.ToString(dateFormat))
            If graphCheck.Checked Then filewriter.WriteLine("\par ")
        End If
        If includeInitCheck.Checked Then
            rowString = ""
            ' An initIndices whose first entry is -1 is treated as empty and no initial-conditions
            ' line is written, e.g. x = 1 ;  y = 2 after the label.
            If psv.initIndices(0) > -1 Then
                For vCount = 0 To UBound(psv.initIndices)
                    If vCount > 0 Then
                        rowString = rowString & " ;  "
                    Else
                        rowString = "Initial Conditions: "
                    End If
                    rowString = rowString & variables(psv.initIndices(vCount)).variableName & " = " & variables(psv.initIndices(vCount)).initValue
                Next
                If graphCheck.Checked Then
                    rowString = rowString & "\par "
                Else
                    rowString = rowString & vbCrLf
                End If
                filewriter.WriteLine(rowString)
            End If
            rowString = ""
            If psv.discreteIndices(0) > -1 Then
                For vCount = 0 To UBound(psv.discreteIndices)
                    c = psv.discreteIndices(vCount)
                    ' Only events with suppress equal to 0 are listed, each ending in its own line
                    ' break; if every event is suppressed the line written is empty.
                    If aFunctions(c).suppress = 0 Then
                        If Len(rowString) = 0 Then rowString = "Discrete Events: "
                        rowString = rowString & aFunctions(c).functionName & " = " & aFunctions(c).functionDesc
                        If graphCheck.Checked Then
                            rowString = rowString & "\par "
                        Else
                            rowString = rowString & vbCrLf
                        End If
                    End If
                Next
                filewriter.WriteLine(rowString)
            End If
        End If

        ' 0 gives comma, 1 tab, 2 a single space; any other index keeps the comma set at the top,
        ' and index 3 pads columns instead of delimiting them.
        If delimiterCombo.SelectedIndex = 0 Then
            delimiterString = ","
        ElseIf delimiterCombo.SelectedIndex = 1 Then
            delimiterString = vbTab
        ElseIf delimiterCombo.SelectedIndex = 2 Then
            delimiterString = " "
        End If
        ' The first column is always padded to the chosen width, both for the Time heading and for
        ' each row's step number, whatever delimiter follows.
        rowString = padString("Time", spaceWidthCombo.SelectedItem)
        If delimiterCombo.SelectedIndex = 3 Then
            For vCount = 0 To UBound(printVariables)
                rowString = rowString & _
                    padString(printVariables(vCount).variableName, spaceWidthCombo.SelectedItem)
            Next
        Else
            For vCount = 0 To UBound(printVariables)
                rowString = rowString & delimiterString
                rowString = rowString & printVariables(vCount).variableName
            Next
        End If
        filewriter.WriteLine(rowString)
        If graphCheck.Checked Then filewriter.WriteLine("\par ")
        ' The decimal combo's text is read as a number, e.g. 3 rounds 2.71828 to 2.718.
        decPlace = Val(decimalCombo.SelectedItem)
        If plotDataCombo.SelectedIndex = 0 Then
            ' The row count comes from the first variable's history, so every variable is expected
            ' to hold at least that many entries.
            For row = 0 To UBound(printVariables(0).historicData)
                rowString = padString(CStr(row), spaceWidthCombo.SelectedItem)
                For vCount = 0 To UBound(printVariables)
                    printVar = printVariables(vCount)
                    s = Math.Round(printVar.historicData(row), decPlace).ToString()
                    ' Step 0 of a variable that was never initialized is written as a blank rather
                    ' than its stored value.
                    If row = 0 And Not printVar.initialized Then
                        s = " "
                    End If
                    If delimiterCombo.SelectedIndex = 3 Then
                        rowString = rowString & padString(s, Val(spaceWidthCombo.SelectedItem))
                    Else
                        rowString = rowString & delimiterString
                        rowString = rowString & s
                    End If
                Next
                filewriter.WriteLine(rowString)
                If graphCheck.Checked Then filewriter.WriteLine("\par ")
                rowString = ""
            Next
        ElseIf plotDataCombo.SelectedIndex = 1 Then
            ' Same layout as the branch above but reading the z-score histories.
            For row = 0 To UBound(printVariables(0).historicZscores)
                rowString = padString(CStr(row), spaceWidthCombo.SelectedItem)
                For vCount = 0 To UBound(printVariables)
                    printVar = printVariables(vCount)
                    s = Math.Round(printVar.historicZscores(row), decPlace).ToString()
                    If row = 0 And Not printVar.initialized Then
                        s = " "
                    End If
                    If delimiterCombo.SelectedIndex = 3 Then
                        rowString = rowString & padString(s, Val(spaceWidthCombo.SelectedItem))
                    Else
                        rowString = rowString & delimiterString
                        rowString = rowString & s
                    End If
                Next
                filewriter.WriteLine(rowString)
                If graphCheck.Checked Then filewriter.WriteLine("\par ")
                rowString = ""
            Next
        End If
        If graphCheck.Checked Then
            exportGraph()
            ' Closes the group opened by includeHeading, so this must follow all other RTF output.
            filewriter.WriteLine("\par \par } ")
        End If
        filewriter.Close()
        MsgBox("Export finished.")
        outputFileText.Text = outFileName
        exportPath = pathText.Text
        Exit Sub
err_:
        ' Closing the writer on failure releases the file, so it can be overwritten or opened
        ' afterwards.
        If Not IsNothing(filewriter) Then filewriter.Close()
        MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    Private Sub exportGraph()
        Dim pageRtf As String = ""
        With psv
            ' plotNotes is cleared before it is written here, so the line before the picture holds
            ' only the paragraph breaks; plotGraph then fills the notes written after the picture.
            .totalNumPlotted = 0
            .plotNotes = ""
        End With
        filewriter.WriteLine(psv.plotNotes & "\par \par ")
        psv.plotNotes = ""
        RichTextBox1.Rtf = ""
        ' The bitmap reaches RTF by way of the clipboard: it is copied, pasted into the hidden
        ' rich text box at the end of its text, and the box's RTF, picture included, is wrapped in
        ' its own group and written; whatever the user had on the clipboard is replaced.
        Clipboard.Clear()
        g.Clear(Color.WhiteSmoke)
        plotGraph()
        Clipboard.SetDataObject(irtGraph.Image)
        RichTextBox1.SelectionStart = RichTextBox1.Text.Length
        RichTextBox1.SelectionLength = 0
        RichTextBox1.Paste()
        pageRtf = "{\rtf " & RichTextBox1.Rtf & " \par }"
        filewriter.WriteLine(pageRtf)
        filewriter.WriteLine(psv.plotNotes & "\par \par \par ")
    End Sub

    Private Sub plotGraph()
        Dim tempString As String
        Dim colorC, varIndex, c As Integer
        Dim printVar As ClassVar.variableType
        On Error GoTo err_

        colorC = 0
        ' Colour indices cycle 1 to 5 so they match \cf entries of the heading's colour table;
        ' seven variables get 1, 2, 3, 4, 5, 1, 2.
        For c = 0 To UBound(printVariables)
            colorC = colorC + 1
            If colorC > 5 Then colorC = 1
            printVariables(c).colorIndex = colorC
        Next

        plotModule.drawAxis()
        tempString = ""
        varIndex = psv.startPlotIndex
        With psv
            .numOfVariablesPlotted = 0
            .begin = True
            ' Draws from startPlotIndex until the page limit or the last variable; with start 0,
            ' three per page and five variables, only variables 0 to 2 are drawn.
            While varIndex <= UBound(printVariables) And .numOfVariablesPlotted < .plotsPerPage
                printVar = printVariables(varIndex)
                plotModule.plotting(varIndex, printVar)
                tempString = printVar.variableName & " " & Math.Round(printVar.minValue, 4).ToString() & " TO " & _
                  Math.Round(printVar.maxValue, 4).ToString()
                ' Each drawn variable adds a bold note in its plot colour giving its rounded
                ' range, e.g. x 0.1234 TO 5.6789.
                .plotNotes = .plotNotes & "{\b\cf" & printVar.colorIndex & " " & tempString & _
                     "\par }"
                .numOfVariablesPlotted = .numOfVariablesPlotted + 1
                varIndex = varIndex + 1
            End While
            ' The total grows by the page size even when fewer variables were left to draw.
            .totalNumPlotted = .totalNumPlotted + .plotsPerPage
        End With
        ' Assigning the bitmap after drawing is what lets exportGraph copy irtGraph.Image to the
        ' clipboard.
        irtGraph.Image = bit
        Exit Sub
err_:
        MsgBox("IRTGraphModule:" & System.Reflection.MethodBase.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    Public Function includeHeading() As String

        On Error GoTo err_

        ' Opens the RTF group and defines fonts, the colour table that \cf indices refer to, a
        ' footer with a page-number field, A4 page size and margins; the group is left open for
        ' the caller to fill and close.
        includeHeading = "{\rtf1\ansi\ansicpg1252\deff0\deftab720" & _
            "{\fonttbl{\f0\fmodern\fcharset0 Courier New;}{\f1\froman\fcharset2 Symbol;}{\f2\fmodern\fcharset0 Courier New;}}" & _
            "\viewkind4{\colortbl;\red255\green0\blue0;\red0\green136\blue0;\red0\green0\blue176;\red0\green0\blue0;\red159\green43\blue104;}" & _
            "{\footer \pard\plain \qc " & _
            "{\field{\*\fldinst {\f0\fs18\lang2057  PAGE }}{\fldrslt {\f0\fs18\lang2057 7}}}" & _
            "{\cs16\f0\fs2\lang2057\langfe1024\langfenp1024\par }}" & _
            "\paperw11906\paperh16838\margl720\margr720\margt720\margb720\widowctrl\ftnbj\aenddoc" & _
            "\noxlattoyen\expshrtn\noultrlspc\dntblnsbdb\nospaceforul\hyphcaps0\lndscpsxn" & _
            "\formshade\horzdoc\fromtext\nolnhtadjtbl\jcompress\viewkind1\viewscale100" & _
            "\dghspace120\dgvspace180\dghorigin1440\dgvorigin1800\fs18"
        Dim tNow As DateTime
        Dim dateFormat, title As String
        tNow = DateTime.Now
        dateFormat = "d/MMM/yyyy HH:mm"
        title = "{\b\cf3\fs24 SimSim Report \fs18 }"
        ' The title markup is 34 characters, so 26 spaces are added before the print date; control
        ' words count toward the 60, so visible spacing is less.
        includeHeading = includeHeading + title + _
                Strings.StrDup(60 - Len(title), " ") + "Date of Print:" + tNow.ToString(dateFormat) + " \par "
        Exit Function
err_:
        MsgBox("ExportForm: " & Err.Description)
    End Function

    Private Sub readOutButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles readOutButton.Click
        Dim response As MsgBoxResult
        Dim myprocess As Process
        On Error GoTo err_

        ' With no export yet, the user may pick any file from the export folder, which is then
        ' opened with its default program.
        If Len(Trim(outFileName)) = 0 Then
            response = MsgBox("No output file found. Go to export directory ? ", MsgBoxStyle.YesNo)
            If response = MsgBoxResult.Yes Then
                With OpenFileDialog1
                    .InitialDirectory = exportPath
                    .Multiselect = False
                    .FileName = ""
                    .Filter = "All Files(*.*)|*.*|Text Files(.txt)|*.txt|Dat Files(.dat)|*.dat|CSV Files(.csv)|*.csv"
                End With
                If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Return
                outputFileText.Text = OpenFileDialog1.FileName
                outFileName = outputFileText.Text
                myprocess = Process.Start(outFileName)
            End If
        ElseIf Not System.IO.File.Exists(outFileName) Then
            MsgBox("File: " & outFileName & " Does Not Exist.")
        Else
            ' The extension box decides the viewer: RTF opens with its associated program,
            ' anything else in Notepad with the path quoted so spaces survive.
            If UCase(extensionText.Text) = "RTF" Then
                myprocess = Process.Start(outFileName)
            Else
                myprocess = New Process()
                With myprocess.StartInfo
                    .FileName = "notepad.exe"
                    .Arguments = """" & outFileName & """"
                    .CreateNoWindow = False
                    .WindowStyle = ProcessWindowStyle.Normal
                    .UseShellExecute = True
                    .ErrorDialog = True
                End With
                myprocess.Start()
            End If
        End If
        Exit Sub
err_:
        MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod.Name & "::" & Err.Description)
    End Sub

    Private Sub exitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exitButton.Click
        ' The form is disposed before control passes to the simulate form, so its bitmap, graphics
        ' and settings are not reused; psv still keeps the last choices.
        Me.Dispose()
        topForm.goForm(simulateForm)
    End Sub

End Class
