''' <summary>
''' Windows form that writes the simulation's recorded variables to a text file, or to an RTF report
''' that also contains the graphs. Each option combo writes its index straight into the shared
''' settings object psv, and Load restores the combos from psv, so choices persist between openings.
''' The export click builds the file in this order: optional heading, initial conditions and
''' discrete events, a column header row, then one row per history step. In RTF mode it then calls
''' exportGraph, which repeatedly calls plotGraph to draw a page of variables into an off-screen
''' bitmap. Each page is pasted into the file through the clipboard, and the file name is kept so
''' readOut can open it afterwards.
''' </summary>
Public Class exportForm
    ''' <summary>
    ''' Holds the value given to setPath.
    ''' </summary>
    Dim path As String
    ''' <summary>
    ''' Full path of the last file written or picked; readOutButton_Click uses it to decide what to
    ''' open.
    ''' </summary>
    Dim outFileName As String
    ''' <summary>
    ''' Opened by exportButton_Click and also written by exportGraph, so it must be open before
    ''' exportGraph is called.
    ''' </summary>
    Dim filewriter As IO.StreamWriter

    'graph variable
    Dim bit As Bitmap
    Dim g As Graphics

    Public Sub setPath(ByVal _path As String)
        path = _path
    End Sub
    Private Sub exportForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo err_
        topForm.ExportDataToolStripMenuItem.Enabled = False
        ' Falls back to an "export" folder under the startup path when the saved export path is
        ' empty or no longer exists; the folder itself is not created here.
        If Len(exportPath) = 0 Then
            exportPath = Application.StartupPath & "\export"
        End If
        Dim dir As New IO.DirectoryInfo(exportPath)
        If dir.Exists = False Then
            exportPath = Application.StartupPath & "\export"
        End If
        pathText.Text = exportPath
        ' Zoom is treated as starting from 1.0, so resizeForm runs only when the current zoom
        ' differs from that.
        previousZoomSize = 1.0#
        If previousZoomSize <> currentZoomSize Then
            reSizeObject.resizeForm(Me)
        End If
        If Len(infileNameString) > 0 Then
            ' The default heading is the last path segment of the input file name, e.g.
            ' "C:\m\model.txt" gives "model.txt".
            Dim Strs() As String = Split(infileNameString, "\")
            headingText.Text = Strs(UBound(Strs))
        End If
        extensionText.Text = "txt"
        ' The bitmap matches the plot form's graph size, so exported pictures have the same
        ' proportions as the on-screen plot.
        irtGraph.Width = plotForm.irtGraph.Width
        irtGraph.Height = plotForm.irtGraph.Height
        bit = New System.Drawing.Bitmap(irtGraph.Width, irtGraph.Height)
        g = Graphics.FromImage(bit)
        g.Clear(Color.WhiteSmoke)
        ' Hands the bitmap's Graphics and the picture box to psv, so drawAxis, getBoundary and
        ' plotting render into the bitmap instead of the screen.
        psv.g = g
        psv.irtGraph = irtGraph
        ' Plot height leaves topMargin at both top and bottom; with a height of 400 and topMargin
        ' 20, plotHeight is 360 and plotStart (the bottom baseline) is 380.
        psv.plotHeight = irtGraph.Height - 2 * psv.topMargin
        psv.plotStart = irtGraph.Height - psv.topMargin

        ' Setting SelectedIndex fires each combo's change handler. plotDataCombo must come before
        ' scaleCombo because its handler clears and refills scaleCombo's items.
        plotDataCombo.SelectedIndex = psv.plotDataComboSelectedIndex
        ' The combos are offset from the stored values: index 0 means one plot per page, and for
        ' pen width index 0 means width 2.
        plotPerPageCombo.SelectedIndex = psv.plotsPerPage - 1
        scaleCombo.SelectedIndex = psv.scaleComboSelectedindex
        penWidthCombo.SelectedIndex = psv.graphPenWidth - 2

        spaceWidthCombo.SelectedIndex = psv.spaceWidthSelectedIndex
        decimalCombo.SelectedIndex = psv.decimalComboSelectedIndex
        delimiterCombo.SelectedIndex = psv.delimiterComboSelectedIndex
        Exit Sub
err_:
        MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod().Name & "::" & Err.Description)
    End Sub

    Private Sub changePath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles changePathButton.Click
        On Error GoTo err_
        FolderBrowserDialog1.SelectedPath = pathText.Text
        FolderBrowserDialog1.ShowDialog()
        Dim pathString As String = FolderBrowserDialog1.SelectedPath
        ' Only replaces the shown folder when the dialog returned a path, but exportPath is set
        ' from the text box either way.
        If Len(pathString) > 0 Then
            pathText.Text = FolderBrowserDialog1.SelectedPath
        End If
        exportPath = pathText.Text
        Exit Sub
err_:
        MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod().Name & "::" & Err.Description)
    End Sub

    Private Sub delimiterCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles delimiterCombo.SelectedIndexChanged
        ' Index 3 is the fixed-width layout, the only case where a column width is used, so the
        ' width combo is enabled just then.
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
        ' The second scale choice depends on the data type: z-scores get a fixed reference range,
        ' raw data a scale shared across variables.
        scaleCombo.Items.Clear()
        If plotDataCombo.SelectedIndex = 1 Then
            scaleCombo.Items.Add("Own Scale")
            scaleCombo.Items.Add("Ref: -2.5 to +2.5")
        Else
            scaleCombo.Items.Add("Own Scale")
            scaleCombo.Items.Add("Common Scale")
        End If
        ' Clearing the items drops the selection, so the saved scale index is put back after
        ' refilling.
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
        psv.graphPenWidth = penWidthCombo.SelectedIndex + 2
    End Sub

    Private Sub graphCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles graphCheck.CheckedChanged
        ' Graph output can only go into RTF, so the extension is forced and locked while the box
        ' is checked.
        If graphCheck.Checked = True Then
            extensionText.Text = "rtf"
            extensionText.Enabled = False
        Else
            extensionText.Text = "txt"
            extensionText.Enabled = True
        End If
    End Sub

    Private Sub browseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles selectExportButton.Click

        If Len(exportPath) = 0 Then
            exportPath = Application.StartupPath & "\export"
        End If
        Dim dir As New IO.DirectoryInfo(exportPath)
        Dim chosenFile As String
        Dim dotPos As Integer
        Dim fileFilter As String
        fileFilter = "RTF Files(.rtf)|*.rtf"
        ' Only RTF files are offered when graphs are included; otherwise several text-like filters
        ' are offered.
        If graphCheck.Checked = False Then
            fileFilter = "All Files(*.*)|*.*|Text Files(.txt)|*.txt|Dat Files(.dat)|*.dat|CSV Files(.csv)|*.csv"
        End If
        On Error GoTo err_
        With OpenFileDialog1
            .InitialDirectory = exportPath
            .Multiselect = False
            .FileName = ""
            .Filter = fileFilter

        End With

        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        chosenFile = OpenFileDialog1.FileName
        pathText.Text = IO.Path.GetDirectoryName(chosenFile)
        Dim Strs() As String = Split(IO.Path.GetFileName(chosenFile), "\")
        Dim fileName As String = Strs(UBound(Strs))
        ' The last dot splits name from extension; "run1.data.csv" gives dot position 10, name
        ' "run1.data" and extension "csv". With no dot, the current extension is kept.
        dotPos = InStrRev(fileName, ".")  ' test file extension

        If dotPos > 0 Then
            exportFN.Text = Mid(fileName, 1, dotPos - 1)
            extensionText.Text = Mid(fileName, dotPos + 1)
        Else
            exportFN.Text = fileName
        End If
        Exit Sub
err_:
        MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod().Name & "::" & Err.Description)
    End Sub

    Private Sub exportButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exportButton.Click
        Dim temp1 As String = ""
        Dim i, j, n As Integer
        Dim decimalNum As Integer
        Dim checkInValid() As Char
        Dim answer As Integer

        Dim delimiterCharacter As String
        delimiterCharacter = ","
        Dim formatString As String
        Dim dt As DateTime
        Dim numString As String
        On Error GoTo err_
        exportFN.Text = Trim(exportFN.Text)
        extensionText.Text = Trim(extensionText.Text)
        ' ReDim with upper bound 8 gives nine slots, one for each character that Windows forbids
        ' in file names; both the name and the extension are checked.
        ReDim checkInValid(8)
        checkInValid(0) = "/"
        checkInValid(1) = "\"
        checkInValid(2) = ":"
        checkInValid(3) = "*"
        checkInValid(4) = "?"
        checkInValid(5) = "<"
        checkInValid(6) = ">"
        checkInValid(7) = "|"
        checkInValid(8) = CChar("""")
        Dim k As Integer
        For k = 0 To UBound(checkInValid)
            If InStr(exportFN.Text, checkInValid(k)) > 0 Or InStr(extensionText.Text, checkInValid(k)) > 0 Then
                MsgBox("File name cannot use / \ : * ? < > | """)
                Exit Sub
            End If
        Next
        If Len(exportFN.Text) < 1 Then
            MsgBox("Please enter output file name.")
            Exit Sub
        End If
        ' For example, folder "C:\out", name "run1" and extension "txt" give "C:\out\run1.txt".
        outFileName = pathText.Text & "\" & exportFN.Text & "." & Trim(extensionText.Text)
        If IO.File.Exists(outFileName) Then
            answer = MsgBox("File already existed. Overwrite ? ", MsgBoxStyle.YesNo)
            If answer = vbNo Then
                Exit Sub
            End If
        End If
        formatString = "d/MMM/yyyy HH:mm"
        dt = DateTime.Now

        ' Append is False, so an existing file is replaced after the user agreed to overwrite it.
        filewriter = New IO.StreamWriter(outFileName, False)
        If graphCheck.Checked = True Then
            ' RTF mode starts with the document prologue; it opens a group that the final "} "
            ' written after the graphs closes.
            filewriter.WriteLine(includeHeading)
        End If
        If includeCheck.Checked = True Then
            temp1 = headingText.Text
            ' Backslashes are escaped first so the backslashes added for braces are not doubled;
            ' "a{b}" becomes "a\{b\}".
            If graphCheck.Checked = True Then temp1 = Replace(Replace(Replace(temp1, "\", "\\"), "{", "\{"), "}", "\}")
            filewriter.WriteLine(temp1 & ", " & plotDataCombo.SelectedItem & ",   Date: " & dt.ToString(formatString))
            If graphCheck.Checked = True Then
                filewriter.WriteLine("\par ")
            End If

        End If
        If includeInitCheck.Checked = True Then
            temp1 = ""

            ' A first element of -1 marks an empty list, so the section is skipped. Entries are
            ' joined with " ;  " as name = initial value.
            If psv.initIndices(0) > -1 Then
                For i = 0 To UBound(psv.initIndices)
                    If i > 0 Then
                        temp1 = temp1 & " ;  "
                    Else
                        temp1 = "Initial Conditions: "
                    End If
                    temp1 = temp1 & variables(psv.initIndices(i)).variableName & " = " & variables(psv.initIndices(i)).initValue
                Next
                If graphCheck.Checked = True Then
                    temp1 = temp1 & "\par "
                Else
                    ' In text mode the added line break plus WriteLine leaves a blank line after
                    ' the section.
                    temp1 = temp1 & vbCrLf
                End If
                filewriter.WriteLine(temp1)

            End If
            temp1 = ""
            If psv.discreteIndices(0) > -1 Then
                For j = 0 To UBound(psv.discreteIndices)
                    n = psv.discreteIndices(j)
                    ' Suppressed functions are left out; if every one is suppressed, temp1 stays
                    ' empty and only an empty line is written.
                    If aFunctions(n).suppress = 0 Then
                        If Len(temp1) = 0 Then
                            temp1 = "Discrete Events: "
                        End If
                        temp1 = temp1 & aFunctions(n).functionName & " = " & aFunctions(n).functionDesc

                        If graphCheck.Checked = True Then
                            temp1 = temp1 & "\par "
                        Else
                            temp1 = temp1 & vbCrLf
                        End If

                    End If
                Next
                filewriter.WriteLine(temp1)

            End If
        End If

        'end of initCondition and discrete events
        If delimiterCombo.SelectedIndex = 0 Then
            delimiterCharacter = ","
        ElseIf delimiterCombo.SelectedIndex = 1 Then
            delimiterCharacter = vbTab
        ElseIf delimiterCombo.SelectedIndex = 2 Then
            delimiterCharacter = " "
        End If
        ' The header always starts with a padded "Time" column. In delimited modes each name is
        ' preceded by the delimiter, so the line has no trailing separator.
        temp1 = padString("Time", spaceWidthCombo.SelectedItem)

        If delimiterCombo.SelectedIndex = 3 Then
            For j = 0 To UBound(printVariables)
                temp1 = temp1 & padString(printVariables(j).variableName, spaceWidthCombo.SelectedItem)
            Next
        Else
            For j = 0 To UBound(printVariables)
                temp1 = temp1 & delimiterCharacter
                temp1 = temp1 & printVariables(j).variableName
            Next
        End If
        filewriter.WriteLine(temp1)           ' print variable names;
        If graphCheck.Checked = True Then
            filewriter.WriteLine("\par ")
        End If
        ' Decimal places come from the combo's text, e.g. "3" rounds 1.23456 to 1.235.
        decimalNum = Val(decimalCombo.SelectedItem)
        If plotDataCombo.SelectedIndex = 0 Then
            ' The row count comes from the first variable's history, and every other variable is
            ' indexed with the same i. The first column holds the row index i, not a clock time.
            For i = 0 To UBound(printVariables(0).historicData)  ' print historical data
                temp1 = padString(i, spaceWidthCombo.SelectedItem)
                For j = 0 To UBound(printVariables)
                    Dim tempValue As Double = Math.Round(printVariables(j).historicData(i), decimalNum)
                    numString = tempValue.ToString
                    ' On row 0, a variable that is not yet initialized shows a blank instead of
                    ' its stored value.
                    If i = 0 And printVariables(j).initialized = False Then
                        numString = " "
                    End If
                    If delimiterCombo.SelectedIndex = 3 Then
                        temp1 = temp1 & padString(numString, Val(spaceWidthCombo.SelectedItem))
                    Else
                        temp1 = temp1 & delimiterCharacter
                        temp1 = temp1 & numString
                    End If

                Next
                filewriter.WriteLine(temp1)
                If graphCheck.Checked = True Then
                    filewriter.WriteLine("\par ")
                End If
                temp1 = ""
            Next
        ElseIf plotDataCombo.SelectedIndex = 1 Then
            ' Same row layout as the raw-data branch, but it reads the stored z-scores.
            For i = 0 To UBound(printVariables(0).historicZscores)  ' print historical z-scores
                temp1 = padString(i, spaceWidthCombo.SelectedItem)
                For j = 0 To UBound(printVariables)
                    Dim tempValue As Double = Math.Round(printVariables(j).historicZscores(i), decimalNum)
                    numString = tempValue.ToString
                    If i = 0 And printVariables(j).initialized = False Then
                        numString = " "
                    End If
                    If delimiterCombo.SelectedIndex = 3 Then
                        temp1 = temp1 & padString(numString, Val(spaceWidthCombo.SelectedItem))
                    Else
                        temp1 = temp1 & delimiterCharacter
                        temp1 = temp1 & numString
                    End If
                Next
                filewriter.WriteLine(temp1)
                If graphCheck.Checked = True Then
                    filewriter.WriteLine("\par ")
                End If
                temp1 = ""
            Next
        End If
        If graphCheck.Checked = True Then
            ' Graph pages go after the table, and the final "}" closes the group opened by
            ' includeHeading.
            exportGraph()
            filewriter.WriteLine("\par \par } ")
        End If
        filewriter.Close()
        MsgBox("Export finished.")
        outputFileText.Text = outFileName

        ' The chosen folder is remembered only after a successful export.
        exportPath = pathText.Text
        Exit Sub
err_:
        ' Closes the writer when an error happens part way, so the partial file is released.
        If Not IsNothing(filewriter) Then filewriter.Close()
        MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod().Name & "::" & Err.Description)
    End Sub

    Private Sub exportGraph()
        Dim str1 As String = ""
        ' totalNumPlotted is the loop cursor. plotGraph advances it by plotsPerPage on success and
        ' on error, which is what ends the While loop.
        psv.totalNumPlotted = 0
        psv.plotNotes = ""

        filewriter.WriteLine(psv.plotNotes & "\par \par ")
        ' With 5 variables and 2 per page, pages start at 0, 2 and 4, the cursor goes 2, 4, 6, and
        ' the loop stops once 6 is not below 5.
        While psv.totalNumPlotted < UBound(printVariables) + 1
            psv.startPlotIndex = psv.totalNumPlotted
            psv.plotNotes = ""
            RichTextBox1.Rtf = ""
            ' The bitmap becomes RTF by copying it to the clipboard and pasting it into the empty
            ' RichTextBox; whatever the user had on the clipboard is lost.
            Clipboard.Clear()
            g.Clear(Color.WhiteSmoke)
            plotGraph()
            Clipboard.SetDataObject(irtGraph.Image)
            RichTextBox1.SelectionStart = RichTextBox1.Text.Length
            RichTextBox1.SelectionLength = 0
            RichTextBox1.Paste()
            ' The box's whole RTF is wrapped as a nested group inside the open report document.
            str1 = "{\rtf " & RichTextBox1.Rtf & " \par }"
            filewriter.WriteLine(str1)

            ' plotNotes was filled by plotGraph with one coloured legend line per variable on this
            ' page.
            filewriter.WriteLine(psv.plotNotes & "\par \par \par ")
        End While
    End Sub
    Private Sub plotGraph()
        Dim j, k, m As Integer
        Dim tempVar As ClassVar.variableType
        Dim str1 As String = ""
        On Error GoTo err_
        j = 0
        ' Colours cycle through the five colour table entries 1 to 5; seven variables get
        ' 1,2,3,4,5,1,2.
        For k = 0 To UBound(printVariables)
            j = j + 1
            If j > 5 Then
                j = 1
            End If
            printVariables(k).colorIndex = j
        Next
        Call drawAxis()


        str1 = ""
        m = psv.startPlotIndex

        psv.numOfVariablesPlotted = 0
        ' begin is set to True again after getBoundary, so plotting starts with it True whatever
        ' getBoundary left.
        psv.begin = True
        Call getBoundary()
        psv.begin = True
        m = psv.startPlotIndex
        psv.numOfVariablesPlotted = 0
        ' Draws at most plotsPerPage variables, starting at startPlotIndex, and stops at the end
        ' of the list.
        While m <= UBound(printVariables) And psv.numOfVariablesPlotted < psv.plotsPerPage
            tempVar = printVariables(m)
            Call plotting(m, tempVar)
            ' The legend range is read from tempVar after plotting, e.g. "X 0.1234 TO 5.6789".
            str1 = tempVar.variableName & " " & Math.Round(tempVar.minValue, 4).ToString & " TO " & Math.Round(tempVar.maxValue, 4).ToString

            With psv
                ' \cf uses the variable's colour index, which picks the matching entry in the
                ' report's colour table, so each legend line has the same colour as its curve.
                .plotNotes = .plotNotes & "{\b\cf" & tempVar.colorIndex & " " & str1 & "\par }"

                .numOfVariablesPlotted = .numOfVariablesPlotted + 1
            End With
            m = m + 1
        End While
        ' Advances by the full page size even when the last page draws fewer variables.
        psv.totalNumPlotted = psv.totalNumPlotted + psv.plotsPerPage
        ' Assigning the bitmap is what lets exportGraph copy the drawn page from irtGraph.Image.
        irtGraph.Image = bit
        Exit Sub
err_:
        MsgBox("IRTGraphModule:" & System.Reflection.MethodBase.GetCurrentMethod().Name & "::" & Err.Description)
        psv.totalNumPlotted = psv.totalNumPlotted + psv.plotsPerPage
    End Sub

    Function includeHeading() As String
        On Error GoTo err_
        Dim reptHeader As String
        ' RTF prologue for the report: font and colour tables, a centred page-number footer, page
        ' size and margins.
        Dim temp0 As String = "{\rtf1\ansi\ansicpg1252\deff0\deftab720{\fonttbl{\f0\fmodern\fcharset0 Courier New;}{\f1\froman\fcharset2 Symbol;}{\f2\fmodern\fcharset0 Courier New;}}\viewkind4{\colortbl;\red255\green0\blue0;\red0\green136\blue0;\red0\green0\blue176;\red0\green0\blue0;\red159\green43\blue104;}{\footer \pard\plain \qc {\field{\*\fldinst {\f0\fs18\lang2057  PAGE }}{\fldrslt {\f0\fs18\lang2057 7}}}{\cs16\f0\fs2\lang2057\langfe1024\langfenp1024\par }}\paperw11906\paperh16838\margl720\margr720\margt720\margb720\widowctrl\ftnbj\aenddoc\noxlattoyen\expshrtn\noultrlspc\dntblnsbdb\nospaceforul\hyphcaps0\lndscpsxn\formshade\horzdoc\fromtext\nolnhtadjtbl\jcompress\viewkind1\viewscale100\dghspace120\dgvspace180\dghorigin1440\dgvorigin1800\fs18"
        Dim temp1 As String
        Dim dt As DateTime = DateTime.Now
        Dim formatString As String = "d/MMM/yyyy HH:mm"
        temp1 = "{\b\cf3\fs24 SimSim Report \fs18 }"

        ' The padding counts every character of temp1, control words included, so the visible gap
        ' before the date label is wider than the heading text suggests.
        reptHeader = temp0 & temp1 & StrDup(60 - Len(temp1), " ") & "Date of Print:" & dt.ToString(formatString) & " \par "
        Return reptHeader
err_:
        MsgBox("ExportForm: " & Err.Description)
    End Function

    Private Sub readOutButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles readOutButton.Click
        On Error GoTo err_
        Dim p As System.Diagnostics.Process

        ' With no export yet this session, offers a file picker and opens the chosen file with its
        ' default program.
        If Len(Trim(outFileName)) = 0 Then
            If MsgBox("No output file found. Go to export directory ? ", MsgBoxStyle.YesNo) = vbYes Then
                With OpenFileDialog1
                    .InitialDirectory = exportPath
                    .Multiselect = False
                    .FileName = ""
                    .Filter = "All Files(*.*)|*.*|Text Files(.txt)|*.txt|Dat Files(.dat)|*.dat|CSV Files(.csv)|*.csv"
                End With

                If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                    Exit Sub
                End If

                outputFileText.Text = OpenFileDialog1.FileName()
                outFileName = outputFileText.Text
                p = System.Diagnostics.Process.Start(outFileName)
            End If
            Exit Sub
        End If
        If IO.File.Exists(outFileName) = False Then
            MsgBox("File: " & outFileName & " Does Not Exist.")
            Exit Sub
        End If
        ' RTF files open with their default program. Other files open in Notepad, with the path
        ' quoted so spaces survive.
        If UCase(extensionText.Text) = "RTF" Then
            p = System.Diagnostics.Process.Start(outFileName)
        Else
            p = New Process
            With p.StartInfo
                .FileName = "notepad.exe"
                .Arguments = """" & outFileName & """"
                .CreateNoWindow = False
                .WindowStyle = System.Diagnostics.ProcessWindowStyle.Normal
                .UseShellExecute = True
                .ErrorDialog = True
            End With

            p.Start()
        End If

        Exit Sub
err_:
        MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod().Name & "::" & Err.Description)
    End Sub

    Private Sub exitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exitButton.Click
        ' The form is disposed before control goes back to the simulate form, so each visit starts
        ' with a new form and Load runs again.
        Me.Dispose()
        topForm.goForm(simulateForm)
    End Sub
End Class
