Imports System.IO

''' <summary>
''' Startup form of the simulator: it loads a model text file, splits it into logical instruction
''' lines, sorts them by their leading keyword into the shared variable, function and table arrays,
''' and builds input rows for initial values and check boxes for discrete functions. Pressing
''' simulate copies the user's overrides back into those arrays and hands control to simulateForm.
''' Most shared arrays use the convention that an empty array is one slot holding Nothing, so code
''' tests IsNothing(x(0)) before growing them with ReDim Preserve.
''' </summary>
Public Class mainForm

    ''' <summary>
    ''' Opened and closed only inside readFileButton_Click.
    ''' </summary>
    Dim fileReader As StreamReader
    ''' <summary>
    ''' Filled by updateButton_Click from the number in the update button's caption.
    ''' </summary>
    Dim versionNumber As Single
    ''' <summary>
    ''' Built by loadInitVars; entry i edits the variable at variables(psv.initIndices(i)), and
    ''' simulateButton_Click reads them back by the same index.
    ''' </summary>
    Dim ivalueTexts() As TextBox
    ''' <summary>
    ''' Built by loadInitVars; entry i stands for aFunctions(psv.discreteIndices(i)).
    ''' </summary>
    Dim discreteChecks() As CheckBox
    ''' <summary>
    ''' Errors anywhere in the load jump to err_, which only shows the form name, method name and
    ''' error text, so the form still opens.
    ''' </summary>
    Private Sub mainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error GoTo err_

        ' Item k sits at index k-1, so later code picks N runs with SelectedIndex = N - 1, for up
        ' to 650 runs.
        For i = 1 To 650
            yearCombo.Items.Add(i)
        Next


        ' With the previous size forced to 1, the form is resized whenever the current zoom size
        ' differs from 1.
        previousZoomSize = 1
        If previousZoomSize <> currentZoomSize Then reSizeObject.resizeForm(Me)

        'checks License
        If Not licenseChecked Then checkLicensex()


        'Initializes 
        yearCombo.SelectedIndex = psv.simulationRuns - 1
        ' Shows the file name kept from the last successful parse, so returning to this form keeps
        ' the user's file.
        inFileNameText.Text = infileNameString

        decimalCombo.SelectedIndex = psv.decimalComboSelectedIndex
        spaceWidthCombo.SelectedIndex = psv.spaceWidthSelectedIndex


        ' The build function table is reset before it is refilled, so reopening the form never
        ' doubles its entries.
        ReDim bFunctions(0)
        loadBuildFunctions()

        loadedLabel.Text = "Loaded lines: 0"
        ' pCodes surviving from an earlier parse means a model is still in memory, so the run
        ' count it set is selected again.
        If Not IsNothing(pCodes) Then
            loadedLabel.Text = "Loaded lines: " & UBound(pCodes) + 1
            yearCombo.SelectedIndex = psv.simulationRuns - 1
        End If
        loadedLabel.Text = ""
        ' Forces a fresh parse before simulateButton_Click will run, even if a model is still in
        ' memory.
        psv.parsedOK = False

        Exit Sub
err_:
        ' The same handler pattern is used by most methods here: show a message naming form,
        ' method and error, then leave.
        MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod().Name & "::" & Err.Description)
    End Sub


    ''' <summary>
    ''' Reads SS-System.txt from the program folder, decrypts it, and splits it on line feeds. The
    ''' first line carries the license after a "LICENSE: " marker, and the third line is a
    ''' comma-separated list of saved settings that is copied into defaultDirectory, exportPath and
    ''' the psv fields. licenseChecked is set only when the license is accepted or is the evaluation
    ''' license, so a failed check is repeated on the next load.
    ''' </summary>
    Private Sub checkLicensex()
        Dim enKey, deCodeText As String
        Dim filex As StreamReader
        Dim tempDb() As String
        Dim i As Integer

        enKey = "<ENCRYPTION_KEY>"

        '############################## CODE CHECKS LICENSE HERE
        On Error GoTo err_

        'Prepares for decrypter and initializes
        TripleDes.Key = TruncateHash(enKey, TripleDes.KeySize \ 8)
        ' Key and IV must both be set on TripleDes before decrypt is called on the file text.
        TripleDes.IV = TruncateHash("", TripleDes.BlockSize \ 8)

        'reads enc file text decrypts it
        filex = New StreamReader(Application.StartupPath & "\SS-System.txt")
        ' A missing file or a failed decrypt raises an error that goes to err_, leaving
        ' licenseChecked False.
        deCodeText = decrypt(filex.ReadToEnd)
        filex.Close()

        ' Only line feeds are used to split, so any carriage return stays at the end of each
        ' piece.
        tempDb = Split(deCodeText, Chr(10))

        ' The saved settings are replaced only when at least three lines were decoded; otherwise
        ' profiles keeps whatever it already held.
        If UBound(tempDb) > 1 Then
            profiles = Split(tempDb(2), ",")
        End If


        ' Field order in the settings line: 0 input folder, 1 pen width, 2 plots per page, 3
        ' export path, 4 delimiter, 5 space width, 6 decimals, 7 plot data, 8 scale, 9 select-all
        ' flag. Val gives 0 for any non-numeric field.
        defaultDirectory = profiles(0) 'last Accessed Input folder
        psv.graphPenWidth = Val(profiles(1))
        psv.plotsPerPage = Val(profiles(2))
        exportPath = profiles(3)
        psv.delimiterComboSelectedIndex = Val(profiles(4))
        psv.spaceWidthSelectedIndex = Val(profiles(5))
        psv.decimalComboSelectedIndex = Val(profiles(6))
        psv.plotDataComboSelectedIndex = Val(profiles(7))
        psv.scaleComboSelectedindex = Val(profiles(8))
        psv.selectAllDiscrete = Val(profiles(9))
        ' Setting Checked raises selectAllCheck_CheckedChanged, which returns at once while
        ' discreteChecks is still Nothing.
        selectAllCheck.Checked = psv.selectAllDiscrete


        ' The whole first line is upper-cased before the split, so the marker is matched in any
        ' case; exactly one marker gives two pieces, and the second piece is the license.
        tempDb = Split(UCase(tempDb(0)), "LICENSE: ")
        If UBound(tempDb) <> 1 Then
            MsgBox("Wrong License.")
            Exit Sub
        Else
            license = tempDb(1)
            ' This fixed license marks an evaluation copy; readFileButton_Click then refuses files
            ' with more than maxRecord instructions.
            If license = "SS-9999-9999" Then
                evaluationCopy = True

                i = MsgBox("Evaluation Copy with restrictions of Max " & maxRecord & " program instructions." & vbCrLf & "Activate software with license? ", MsgBoxStyle.YesNo)
                If i = vbYes Then enterLicenseForm.ShowDialog()

            Else
                ' An accepted license falls through to set licenseChecked.
                If checkLicense(license) Then
                Else
                    i = MsgBox("Sorry, Invalid License. Enter license?", MsgBoxStyle.YesNo)
                    If i = vbYes Then enterLicenseForm.ShowDialog()
                    ' Leaving here skips licenseChecked, so the check runs again the next time the
                    ' form loads.
                    Exit Sub
                End If
            End If
        End If

        licenseChecked = True
        Exit Sub
err_:
        MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod().Name & "::" & Err.Description)
    End Sub
    ''' <summary>
    ''' Fills bFunctions with the eight fixed build function names, all with type code 9 and an
    ''' empty description; isReservedWord and parseFormula use isBFunction to recognise these names.
    ''' </summary>
    Private Sub loadBuildFunctions()
        'loads  predefined Build functions in array bFunctions
        ReDim bFunctions(7)

        bFunctions(0) = New functionType(9, "DLEV1", "")
        bFunctions(1) = New functionType(9, "DRATE1", "")
        bFunctions(2) = New functionType(9, "DRATE3", "")
        bFunctions(3) = New functionType(9, "DLEV3", "")
        bFunctions(4) = New functionType(9, "RNUM1", "")
        bFunctions(5) = New functionType(9, "RNUM2", "")
        bFunctions(6) = New functionType(9, "BEAT", "")
        bFunctions(7) = New functionType(9, "SAMPLE", "")

    End Sub
    ''' <summary>
    ''' Lets the user pick a model file and wipes every array from the previous model, so a new file
    ''' must be read before simulating.
    ''' </summary>
    Private Sub browseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles browseButton.Click
        Dim fullPath As String

        'reinitializes
        If Len(defaultDirectory) = 0 Then defaultDirectory = Application.StartupPath & "\examples"
        ' A saved folder that no longer exists falls back to the examples folder under the program
        ' path.
        Dim di As New IO.DirectoryInfo(defaultDirectory)

        If Not di.Exists Then defaultDirectory = Application.StartupPath & "\examples"
        On Error GoTo err_

        With OpenFileDialog1
            .InitialDirectory = defaultDirectory
            .Multiselect = False
            .FileName = ""
            .Filter = "All Files(*.*)|*.*|Text Files(.txt)|*.txt|Dat Files(.dat)|*.dat|CSV Files(.csv)|*.csv"

        End With

        'If user clicked cancel, exit the subroutine
        If (OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel) Then
            ' Cancelling leaves the current file name and all loaded arrays untouched.
            Exit Sub
        End If

        ' update the control
        fullPath = OpenFileDialog1.FileName
        inFileNameText.Text = fullPath

        ' The chosen file's folder becomes the starting folder for the next browse.
        Dim ffi As New System.IO.FileInfo(fullPath)
        defaultDirectory = ffi.DirectoryName

        'reInitialisation of the arrays 
        ReDim pCodes(0) 'these are the program lines in RPN
        ' Each array goes back to one Nothing slot, the empty state tested before the next ReDim
        ' Preserve.
        ReDim variables(0)      'variable array used for program
        ReDim lFunctions(0)     'level functions array
        ReDim rFunctions(0)     ' rate functions array
        ReDim aFunctions(0)         'discrete or auxiallary functions array
        ReDim tables(0)        'tables array
        ReDim iFunctions(0)        'initial value instructions array
        'clears and empties user input panels
        loadedLabel.Text = ""
        ' The generated rows and check boxes belong to the old model, so they are removed.
        discretePanel.Controls.Clear()
        ivaluePanel.Controls.Clear()
        Exit Sub
err_:
        MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod().Name & "::" & Err.Description)
    End Sub


    ''' <summary>
    ''' Opens the selected file in Notepad for viewing or editing; it does not parse anything.
    ''' </summary>
    Private Sub readInButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles readInButton.Click
        'Uses Notepad to read content of the file selected
        On Error GoTo err_
        If Len(Trim(inFileNameText.Text)) = 0 Then
            MsgBox("No input data file on the left selected.")
            Exit Sub
        End If


        Dim pr As New Process
        With pr.StartInfo
            .FileName = "notepad.exe"
            ' The path is wrapped in double quotes so Notepad receives a path with spaces as one
            ' argument.
            .Arguments = """" & inFileNameText.Text & """"
            .CreateNoWindow = False
            .WindowStyle = ProcessWindowStyle.Normal
            .UseShellExecute = True
            .ErrorDialog = True
        End With
        pr.Start()
        Exit Sub
err_:
        MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod().Name & "::" & Err.Description)
    End Sub
    ''' <summary>
    ''' Parses the model file in two passes. The first pass joins continuation lines into one entry
    ''' of pCodes per instruction, with the matching input-file line count in pLines. The second
    ''' pass dispatches each instruction on its leading keyword (CONS, IFUN, RFUN, LFUN, AFUN, DFUN,
    ''' TABLE, PRINT) into variables and the function and table arrays, with parseFormula
    ''' registering any new names found in formulas. After that it orders the print variables, runs
    ''' each initial value function once, and builds the input panels with loadInitVars.
    ''' </summary>
    Private Sub readFileButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles readFileButton.Click
        Dim x As Integer, i As Integer = 0
        Dim isContLine As Boolean = False
        Dim lines As Integer
        Dim codeLine As String
        Dim tempVar As variableType


        On Error GoTo err_
        'Open the file for reading

        If Len(inFileNameText.Text) < 1 Then
            MsgBox("No file selected ")
            Exit Sub
        End If
        ' Stays False unless every instruction parses, so simulateButton_Click refuses a
        ' half-parsed model.
        psv.parsedOK = False
        ivaluePanel.Controls.Clear() 'Recreated from initials in the file
        discretePanel.Controls.Clear() 'Re- checked All discrete functions by default
        fileReader = New StreamReader(inFileNameText.Text)

        'Approximate Dimension of program code lines.
        'Redimed to accurate size 
        ReDim pCodes(0)
        ' Slot 0 holding 0 means no instruction has been stored yet; stored counts start at 1.
        ReDim pLines(0)  'The corresponding line in code corresponfing to pCodes element. Approx size


        Dim tmp() As String
        Dim parts() As String
        Dim nextCodeLine As String

        ' Counts every physical line, blanks and // comments included, so pLines gives positions
        ' in the file as the user sees it.
        lines = 0           ' keeps accurate count of instructions
        'loop to reads all lines to eof
        While Not fileReader.EndOfStream
            codeLine = fileReader.ReadLine
            ' Tabs become spaces before trimming, so indentation with tabs is removed too.
            codeLine = Replace(codeLine, vbTab, " ")
            codeLine = Trim(codeLine)

            lines += 1
            If Len(codeLine) > 0 Then 'Not a blank line

                ' leave these lines out and assume they are comments
                If Mid(codeLine, 1, 2) <> "//" Then

                    ' A new slot is added only at the start of a new instruction; the very first
                    ' instruction fills the existing empty slot 0.
                    If Not isContLine Then
                        'increase the array size to allow space for next line of code
                        If Not IsNothing(pCodes(0)) Then ReDim Preserve pCodes(UBound(pCodes) + 1)
                        If pLines(0) > 0 Then ReDim Preserve pLines(UBound(pLines) + 1)

                    End If
                    'checks if current codeLine is a continuation of previous line


                    If Mid(codeLine, Len(codeLine)) = "_" Then
                        ' The trailing underscore is replaced by a space and the next line is
                        ' appended to the same entry, e.g. "LFUN, X = A +_" then "B" gives "LFUN,
                        ' X = A + B".
                        codeLine = Mid(codeLine, 1, Len(codeLine) - 1) & " "
                        isContLine = True
                    Else
                        isContLine = False
                    End If
                    'store 
                    tmp = pCodes
                    'reads the most current uBound(pCodes)  index
                    tmp(UBound(pCodes)) = tmp(UBound(pCodes)) & codeLine
                    'store corresponding line in instructions file
                    pLines(UBound(pLines)) = lines

                End If
            End If
        End While
        fileReader.Close()

        ' Max Instructions trap
        If evaluationCopy Then
            ' UBound + 1 is the number of joined instructions, not the number of physical lines.
            If UBound(pCodes) + 1 > maxRecord Then
                MsgBox("Evaluation copy has restriction on max number (" & maxRecord & ") of instructions")
                Exit Sub
            End If
        End If

        ' At least three instructions are needed, i.e. UBound of 2 or more.
        If UBound(pCodes) < 2 Then
            MsgBox("Invalid Number of Code lines")
            Exit Sub
        End If

        'Resets these array to zero and redims ..
        ' these are arrays for variable of each type
        ReDim lFunctions(0)
        ReDim rFunctions(0)
        ReDim aFunctions(0)
        ReDim tables(0)
        ReDim iFunctions(0)


        ' TIME, SIMSTEPS and DT always take slots 0, 1 and 2; code below and in
        ' simulateButton_Click writes SIMSTEPS and DT through variables(1) and variables(2)
        ' directly.
        ReDim variables(2)
        'variables(TIME)
        variables(0) = New variableType(1, "TIME", False, 0, 99999)
        timeVar = variables(0)   ' special variable keeps the current time   
        ' Type 2 puts SIMSTEPS and DT in the initial value panel unless a CONS instruction later
        ' changes them to type 3.
        variables(1) = New variableType(2, "SIMSTEPS", True, 20, 99999) 'max simstep restriction
        variables(2) = New variableType(2, "DT", True, 1, 99999)

        'for selected code lines
        For i = 0 To UBound(pCodes)

            ' An instruction whose last character is an operator is rejected; this message reports
            ' the instruction's position, not the file line.
            If isOperator(Mid(pCodes(i), Len(pCodes(i)), 1)) Then
                MsgBox("Invalid code instruction line: " & i + 1)
                Exit Sub
            End If
            ' Every instruction is "KEYWORD, rest", so at least one comma is needed.
            tmp = Split(pCodes(i), ",")
            If UBound(tmp) < 1 Then
                MsgBox("Invalid code in code instruction line: " & pLines(i))
                Exit Sub
            End If


            tmp(0) = UCase(Trim(tmp(0)))
            tmp(1) = Trim(tmp(1))
            ' CONS, NAME=value defines a constant; SIMSTEPS and DT are handled specially and
            ' anything else becomes a new type 3 variable.
            If tmp(0) = "CONS" Then
                If UBound(tmp) < 1 Then
                    MsgBox("Invalid code in code instruction line: " & pLines(i))
                    Exit Sub
                End If
                parts = Split(tmp(1), "=")
                If UBound(parts) < 1 Then
                    MsgBox("Invalid code in code instruction line: " & pLines(i))
                    Exit Sub
                End If

                If UCase(parts(0)) = "SIMSTEPS" Then

                    If Not IsNumeric(parts(1)) Then
                        MsgBox("Invalid sim run code. ")
                        Exit Sub
                    End If
                    ' yearCombo holds 650 items, so that is the highest run count accepted.
                    If Val(parts(1)) > yearCombo.Items.Count Then
                        MsgBox("Max sim runs: " & yearCombo.Items.Count & vbCrLf & _
                               "You can change the value of DT instead.")
                        Exit Sub
                    End If


                    variables(1).initValue = Val(parts(1))
                    'Recheck if its changed or set to max value
                    psv.simulationRuns = CInt(Val(parts(1)))

                    variables(1).currentValue = variables(1).initValue
                    variables(1).previousValue = variables(1).initValue

                    ' Changing the selection raises yearCombo_SelectedIndexChanged, which sets
                    ' psv.simulationRuns from the combo item.
                    yearCombo.SelectedIndex = Val(parts(1)) - 1

                    ' Type 3 keeps SIMSTEPS out of the initial value panel, since loadInitVars
                    ' lists only type 2.
                    variables(1).varType = 3

                Else
                    If UCase(parts(0)) = "DT" Then

                        If Not IsNumeric(parts(1)) Then
                            MsgBox("Invalid sim run code. ")
                            Exit Sub
                        End If
                        ' DT must lie from 0.001 to 150 inclusive.
                        If Val(parts(1)) > 150 Or Val(parts(1)) < 0.001 Then
                            MsgBox("Max value of DT allowed is 150.  Min value of DT allowed is 0.001 ")
                            Exit Sub
                        End If

                        variables(2).initValue = Val(parts(1))

                        variables(2).currentValue = variables(2).initValue
                        variables(2).previousValue = variables(2).initValue
                        psv.dt = Val(parts(1))
                        variables(2).varType = 3

                    Else
                        ' Val gives 0 for a non-numeric value; a name that already exists keeps
                        ' its old value because addVariable returns early.
                        addVariable(3, parts(0), True, Val(parts(1)))
                    End If
                End If
            Else
                'Processes code for all the different variable types
                If tmp(0) = "IFUN" Then


                    If UBound(tmp) < 1 Then
                        MsgBox("Invalid code in code instruction line: " & pLines(i))
                        Exit Sub
                    End If

                    nextCodeLine = tmp(1)

                    parts = Split(nextCodeLine, "=")

                    If UBound(parts) < 1 Then
                        MsgBox("Invalid code in code instruction line: " & pLines(i))
                        Exit Sub
                    End If
                    If UCase(parts(0)) = "SIMSTEPS" Then

                        If Not IsNumeric(parts(1)) Then
                            MsgBox("Invalid sim run code. ")
                            Exit Sub
                        End If
                        If Val(parts(1)) > yearCombo.Items.Count Then
                            MsgBox("Max sim runs: " & yearCombo.Items.Count & vbCrLf & _
                                   "You can change the value of DT instead.")
                            Exit Sub
                        End If

                        variables(1).initValue = Val(parts(1))
                        variables(1).currentValue = variables(1).initValue
                        variables(1).previousValue = variables(1).initValue
                        'Recheck if its changed or set to max value
                        psv.simulationRuns = CInt(Val(parts(1)))
                        yearCombo.SelectedIndex = Val(parts(1)) - 1
                    Else
                        If UCase(parts(0)) = "DT" Then

                            If Not IsNumeric(parts(1)) Then
                                MsgBox("Invalid sim run code. line: " & pLines(i))
                                Exit Sub
                            End If
                            If Val(parts(1)) > 150 Or Val(parts(1)) < 0.001 Then
                                MsgBox("Max value of DT allowed is 150.  Min value of DT allowed is 0.001 ")
                                Exit Sub
                            End If

                            variables(2).initValue = Val(parts(1))

                            variables(2).currentValue = variables(2).initValue
                            variables(2).previousValue = variables(2).initValue
                            psv.dt = Val(parts(1))

                        Else

                            ' For other IFUN lines the whole instruction is split on "=": the
                            ' right side is the formula and the name is the second comma field of
                            ' the left side.
                            parts = Split(pCodes(i), "=")
                            If UBound(parts) < 1 Then
                                MsgBox("Invalid code in code instruction line: " & pLines(i))
                                Exit Sub
                            End If

                            codeLine = parts(1)
                            parts = Split(parts(0), ",")

                            If UBound(parts) < 1 Then
                                MsgBox("Invalid code in code instruction line: " & pLines(i))
                                Exit Sub
                            End If
                            nextCodeLine = UCase(Trim(parts(1)))
                            ' nextCodeLine issued to create or return existing variable


                            'A simulate run loop is started to initialize the initial conditions 
                            'In the code. This step executes at simulate code time


                            If IsNumeric(codeLine) Then
                                addVariable(2, parts(1))
                            Else
                                addVariable(4, parts(1))
                            End If

                            ' parseFormula registers every new name in the formula and checks
                            ' build function parameters; on failure it has already shown a
                            ' message.
                            If Not parseFormula(codeLine) Then Exit Sub
                            'adds build Functions to array of iFunctions
                            If Not IsNothing(iFunctions(0)) Then ReDim Preserve iFunctions(UBound(iFunctions) + 1)
                            ' Stored with function type -1; these are the functions run once with
                            ' processStep(True) after parsing.
                            iFunctions(UBound(iFunctions)) = New functionType(-1, nextCodeLine, codeLine)
                        End If
                    End If
                ElseIf tmp(0) = "RFUN" Then
                    parts = Split(tmp(1), "=")
                    addVariable(0, parts(0))
                    nextCodeLine = UCase(Trim(parts(0)))
                    parts = Split(pCodes(i), "=")

                    If UBound(parts) < 1 Then
                        MsgBox("Invalid code in code instruction line: " & pLines(i))
                        Exit Sub
                    End If
                    codeLine = parts(1)

                    If Not parseFormula(codeLine) Then Exit Sub
                    'repeats the loading in RFunctionsSame as for IFUN
                    If Not IsNothing(rFunctions(0)) Then ReDim Preserve rFunctions(UBound(rFunctions) + 1)
                    rFunctions(UBound(rFunctions)) = New functionType(0, nextCodeLine, codeLine)
                ElseIf tmp(0) = "LFUN" Then

                    parts = Split(tmp(1), "=")

                    addVariable(1, parts(0))
                    nextCodeLine = UCase(Trim(parts(0)))

                    parts = Split(pCodes(i), "=")
                    If UBound(parts) < 1 Then
                        MsgBox("Invalid code in code instruction line: " & pLines(i))
                        Exit Sub
                    End If

                    codeLine = parts(1)


                    If Not parseFormula(codeLine) Then Exit Sub

                    If Not IsNothing(lFunctions(0)) Then ReDim Preserve lFunctions(UBound(lFunctions) + 1)
                    lFunctions(UBound(lFunctions)) = New functionType(1, nextCodeLine, codeLine)

                ElseIf tmp(0) = "AFUN" Or tmp(0) = "DFUN" Then

                    parts = Split(tmp(1), "=")
                    addVariable(4, parts(0))

                    nextCodeLine = UCase(Trim(parts(0)))

                    parts = Split(pCodes(i), "=")

                    If UBound(parts) < 1 Then

                        MsgBox("Invalid code in code instruction line: " & pLines(i))
                        Exit Sub
                    End If

                    codeLine = parts(1)


                    If Not parseFormula(codeLine) Then Exit Sub


                    If Not IsNothing(aFunctions(0)) Then ReDim Preserve aFunctions(UBound(aFunctions) + 1)
                    If tmp(0) = "DFUN" Then
                        aFunctions(UBound(aFunctions)) = New functionType(2, nextCodeLine, codeLine)
                    Else
                        aFunctions(UBound(aFunctions)) = New functionType(3, nextCodeLine, codeLine)
                    End If

                ElseIf tmp(0) = "TABLE" Then

                    parts = Split(pCodes(i), "=")

                    If UBound(parts) < 1 Then
                        MsgBox("Invalid code in code instruction line: " & pLines(i))
                        Exit Sub
                    End If
                    codeLine = parts(1)

                    parts = Split(parts(0), ",") 'vLeft, tables, vRiChT

                    If UBound(parts) < 2 Then
                        MsgBox("Invalid code in code instruction line: " & pLines(i))
                        Exit Sub
                    End If


                    'loads table expression value into array of tables
                    If Not IsNothing(tables(0)) Then ReDim Preserve tables(UBound(tables) + 1)
                    tables(UBound(tables)) = New tableType _
                            (Trim(parts(1)), Trim(parts(2)), codeLine)

                ElseIf tmp(0) = "PRINT" Then
                    ' A variable declared inside a block lives for the whole procedure in VB, so p
                    ' keeps counting across several PRINT lines instead of restarting.
                    Dim p As Integer


                    For x = 1 To UBound(tmp)
                        tempVar = findVariable(Trim(tmp(x)))
                        If IsNothing(tempVar) Then
                            MsgBox("Variable" & tmp(x) & " Not Defined.")
                            Exit Sub
                        End If
                        p += 1 'gives priority to Data Output positions

                        tempVar.printable = p
                    Next
                Else
                    MsgBox("Invalid code in code instruction line: " & pLines(i))
                    Exit Sub
                End If
            End If
        Next


        ' Collects every variable with printable > 0 into printVariables so output does not scan
        ' all variables.
        ReDim printVariables(0)

        'Load output data into array for faster output computation
        For i = 0 To UBound(variables)
            If variables(i).printable > 0 Then
                If Not IsNothing(printVariables(0)) Then ReDim Preserve printVariables(UBound(printVariables) + 1)
                printVariables(UBound(printVariables)) = variables(i)
            End If

        Next
        If Not IsNothing(printVariables(0)) Then


            'Sorts printVarables by the order in which they invoked in the code
            'i.e. the First in code is the First on the output columns.
            For i = 0 To UBound(printVariables) - 1
                For x = i + 1 To UBound(printVariables)

                    If printVariables(i).printable > printVariables(x).printable Then
                        tempVar = printVariables(i)
                        printVariables(i) = printVariables(x)
                        printVariables(x) = tempVar
                    End If
                Next
            Next


        Else
            ' Parsing still succeeds without print variables; only the warning is shown.
            MsgBox("Warning: No print variables defined. NO output.")
        End If

        loadedLabel.Text = "#Loaded lines: " & UBound(pCodes) + 1
        infileNameString = inFileNameText.Text
        ' Set before the initial value functions run, so the model counts as parsed even if a
        ' later step errors.
        psv.parsedOK = True
        If Not IsNothing(iFunctions(0)) Then
            For x = 0 To UBound(iFunctions)
                ' Runs each initial value function once in file order, so the current values are
                ' ready for loadInitVars to display.
                iFunctions(x).processStep(True)
            Next
        End If
        loadInitVars()
        Exit Sub
err_:
        MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod().Name & "::" & Err.Description)
    End Sub
    ''' <summary>
    ''' Rebuilds the two user input panels: one label and text box for each type 2 variable, and one
    ''' check box for each discrete function. The chosen indices go into psv.initIndices and
    ''' psv.discreteIndices, with -1 in slot 0 meaning none, and simulateButton_Click relies on
    ''' these arrays lining up one to one with ivalueTexts and discreteChecks.
    ''' </summary>
    Private Sub loadInitVars()
        Dim gap As Integer = 3
        Dim i, ltop, l2, lleft, lDTop, lDleft As Integer
        Dim lbls() As Label
        On Error GoTo err_

        ' The designer controls ivalueLabel and ivalueText act only as position and size templates
        ' for the generated rows.
        ltop = ivalueLabel.Top
        lleft = ivalueLabel.Left

        l2 = ivalueText.Left


        ' -1 in slot 0 means no variable qualifies; the first match replaces it and later matches
        ' grow the array.
        ReDim psv.initIndices(0)
        psv.initIndices(0) = -1
        For i = 0 To UBound(variables)
            If variables(i).varType = 2 Then
                If psv.initIndices(0) = -1 Then
                    psv.initIndices(0) = i
                Else
                    ReDim Preserve psv.initIndices(UBound(psv.initIndices) + 1)
                    psv.initIndices(UBound(psv.initIndices)) = i
                End If
            End If
        Next

        ivaluePanel.Controls.Clear()

        ' Both arrays get one slot per index even when the only entry is -1, so their bounds
        ' always match psv.initIndices.
        ReDim lbls(UBound(psv.initIndices))
        ReDim ivalueTexts(UBound(psv.initIndices))

        If psv.initIndices(0) > -1 Then

            For i = 0 To UBound(psv.initIndices)
                lbls(i) = New Label
                lbls(i).Visible = True
                lbls(i).Top = ltop
                lbls(i).Left = lleft
                lbls(i).Width = ivalueLabel.Width
                lbls(i).Height = ivalueLabel.Height
                lbls(i).Text = variables(psv.initIndices(i)).variableName

                ivalueTexts(i) = New TextBox
                ivalueTexts(i).Visible = True
                ivalueTexts(i).Top = ltop
                ivalueTexts(i).Left = l2
                ivalueTexts(i).Width = ivalueText.Width
                ivalueTexts(i).Height = ivalueText.Height
                ' Shows the value computed by the initial value run, rounded to 6 decimals.
                ivalueTexts(i).Text = Math.Round(variables(psv.initIndices(i)).currentValue, 6)
                ivaluePanel.Controls.Add(lbls(i))
                ivaluePanel.Controls.Add(ivalueTexts(i))
                ' Rows stack downward, each one text box height plus a 3-pixel gap below the
                ' previous one.
                ltop += ivalueTexts(i).Height + gap
            Next

        End If

        'initialize discrete functions indice
        ReDim psv.discreteIndices(0)
        psv.discreteIndices(0) = -1
        ' With no AFUN or DFUN functions the discrete panel is left empty and psv.discreteIndices
        ' stays at -1.
        If IsNothing(aFunctions(0)) Then Exit Sub

        'select all discrete variables
        For i = 0 To UBound(aFunctions)
            ' Function type 2 is only given to DFUN lines in readFileButton_Click.
            If aFunctions(i).functionType = 2 Then
                If psv.discreteIndices(0) = -1 Then
                    psv.discreteIndices(0) = i
                Else
                    ReDim Preserve psv.discreteIndices(UBound(psv.discreteIndices) + 1)
                    psv.discreteIndices(UBound(psv.discreteIndices)) = i
                End If
            End If
        Next


        lDTop = discreteCheck.Top

        lDleft = discreteCheck.Left
        discretePanel.Controls.Clear()

        ReDim discreteChecks(UBound(psv.discreteIndices))
        ' The select-all box is shown only when at least one discrete function exists.
        selectAllCheck.Visible = False
        If psv.discreteIndices(0) > -1 Then


            For i = 0 To UBound(psv.discreteIndices)

                discreteChecks(i) = New CheckBox

                discreteChecks(i).Visible = True
                discreteChecks(i).Top = lDTop
                discreteChecks(i).Left = lDleft
                discreteChecks(i).Width = discreteCheck.Width
                discreteChecks(i).Height = discreteCheck.Height
                discreteChecks(i).Text = aFunctions(psv.discreteIndices(i)).functionName & "=" & aFunctions(psv.discreteIndices(i)).functionDesc

                ' New check boxes start in the saved select-all state.
                discreteChecks(i).Checked = psv.selectAllDiscrete
                discretePanel.Controls.Add(discreteChecks(i))
                lDTop += discreteCheck.Height + gap
            Next
            selectAllCheck.Visible = True

            ' Setting this raises selectAllCheck_CheckedChanged, which puts every check box to the
            ' same state.
            selectAllCheck.Checked = psv.selectAllDiscrete
        End If

        Exit Sub
err_:
        MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod().Name & "::" & Err.Description)
    End Sub

    ''' <summary>
    ''' Sets every discrete check box to the select-all state and stores that state in
    ''' psv.selectAllDiscrete.
    ''' </summary>
    Private Sub selectAllCheck_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles selectAllCheck.CheckedChanged
        Dim i As Integer
        ' Before any model has loaded, or after an empty rebuild, there are no boxes to change.
        If IsNothing(discreteChecks) Then Exit Sub

        If IsNothing(discreteChecks(0)) Then Exit Sub
        If selectAllCheck.Checked Then
            For i = 0 To UBound(discreteChecks)
                discreteChecks(i).Checked = True
            Next
        Else
            For i = 0 To UBound(discreteChecks)
                discreteChecks(i).Checked = False
            Next
        End If
        psv.selectAllDiscrete = selectAllCheck.Checked

    End Sub
    ''' <summary>
    ''' Copies the user's edits into the variables before switching to the simulation form. Every
    ''' initial value box must hold a number; SIMSTEPS and DT are range checked and also written to
    ''' psv, and unchecked discrete functions are marked as suppressed.
    ''' </summary>
    Private Sub simulateButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles simulateButton.Click
        'passes initial value or user overides for simulation run
        Dim x As Integer
        Dim ilVal As Double
        On Error GoTo err_

        ' Or evaluates both sides in VB, so parsedOK is read even when variables is Nothing.
        If IsNothing(variables) Or Not psv.parsedOK Then
            MsgBox("No variables loaded")
            Exit Sub
        End If
        If UBound(pCodes) < 2 Then
            MsgBox("Invalid Number of Code lines loaded.")
            Exit Sub
        End If


        If Not psv.parsedOK Then
            MsgBox("Codes Not loaded ")
            Exit Sub
        End If

        'checks changes in the initial conditions as given by user 
        ' The overides are transfered to the program code arrays
        If psv.initIndices(0) > -1 Then
            For x = 0 To UBound(psv.initIndices)
                ' One non-numeric box cancels the whole simulate step; boxes before it may already
                ' have been applied.
                If Not IsNumeric(ivalueTexts(x).Text) Then
                    MsgBox("Non Numeric Entered ")
                    Exit Sub
                End If

                ilVal = Val(ivalueTexts(x).Text)
                ' SIMSTEPS is capped at the 650 combo items and also sets psv.simulationRuns and
                ' the combo selection.
                If UCase(variables(psv.initIndices(x)).variableName) = "SIMSTEPS" Then
                    If ilVal > yearCombo.Items.Count Then
                        MsgBox("Max sim runs: " & yearCombo.Items.Count & vbCrLf & _
                               "You can change the value of DT instead.")
                        Exit Sub
                    End If
                    variables(1).currentValue = ilVal
                    psv.simulationRuns = CInt(ilVal)
                    variables(1).previousValue = ilVal
                    yearCombo.SelectedIndex = ilVal - 1

                Else
                    If UCase(variables(psv.initIndices(x)).variableName) = "DT" Then
                        If ilVal > 150 Or ilVal < 0.001 Then
                            MsgBox("Max value of DT allowed is 150.  Min value of DT allowed is 0.001 ")
                            Exit Sub
                        End If
                        variables(2).currentValue = ilVal
                        psv.dt = ilVal
                        variables(2).previousValue = ilVal

                    End If
                End If

                ' Every edited value becomes the variable's initValue, including SIMSTEPS and DT.
                variables(psv.initIndices(x)).initValue = Val(ivalueTexts(x).Text)
            Next
        End If
        'transfers  discrete function suppression for user option
        If psv.discreteIndices(0) > -1 Then
            For x = 0 To UBound(psv.discreteIndices)
                ' Only unchecked boxes write to suppress.
                If Not discreteChecks(x).Checked Then aFunctions(psv.discreteIndices(x)).suppress = 1
            Next
        End If
        ' This form is closed before topForm.goForm shows simulateForm.
        Me.Close()
        topForm.goForm(simulateForm) 'switches form

        Exit Sub
err_:
        MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod().Name & "::" & Err.Description)
    End Sub
    ''' <summary>
    ''' Adds a variable by name unless one with the same name already exists, ignoring case. Text
    ''' from the first "." on is a type suffix: it is stripped from the name, and ".AB" or ".BC"
    ''' forces type 0, e.g. "X.AB" adds X as type 0. Returns False only for reserved words; an
    ''' existing name returns True without changing its type or value.
    ''' </summary>
    Private Function addVariable(ByVal varType As Integer, ByVal variableName As String, Optional ByVal initialized As Boolean = False, Optional ByVal _initValue As Double = 0) As Boolean
        Dim i As Integer
        Dim variableExists As Boolean = False
        Dim flag As String = ""
        variableName = Trim(variableName)

        'Check for variables with same name with type extensions 
        ' and sets type ... .AB or .BC
        i = InStr(variableName, ".")
        If i > 0 Then
            flag = UCase(Mid(variableName, i))
            variableName = Mid(variableName, 1, i - 1)
        End If


        ' Covers a variables array that was never dimensioned; normally readFileButton_Click has
        ' already made slots 0 to 2.
        If IsNothing(variables) Then
            '-if nothing its populated with first
            ReDim variables(0)
            variableExists = False
        Else
            If IsNothing(variables(0)) Then
                variableExists = False
            Else
                'check existing variableName
                For i = 0 To UBound(variables)
                    If UCase(variables(i).variableName) = UCase(Trim(variableName)) Then
                        variableExists = True
                        Return True
                    End If
                Next

            End If
        End If

        If Not variableExists Then 'add new if does not exist

            ' isReservedWord shows its own message, so callers only need to stop on False.
            If isReservedWord(variableName) Then
                Return False
            Else
                If flag = ".BC" Or flag = ".AB" Then
                    varType = 0
                End If

                ' Grows the array unless slot 0 is still the empty Nothing slot.
                If Not IsNothing(variables(0)) Then ReDim Preserve variables(UBound(variables) + 1)

                If initialized Then
                    variables(UBound(variables)) = New variableType(varType, variableName, True, _initValue, 99999)
                Else
                    variables(UBound(variables)) = New variableType(varType, variableName, False, 0, 99999)
                End If
                Return True
            End If
        Else
            Return True
        End If

    End Function


    ''' <summary>
    ''' A name is reserved if it is a unary function, a table, a build function, or one of the fixed
    ''' keywords below, compared in upper case; on a match it shows a message and returns True.
    ''' </summary>
    Private Function isReservedWord(ByVal variableName As String) As Boolean
        Dim fun As functionType = Nothing
        Dim i As Integer

        Dim reserved() As String = {"IFUN", "LFUN", "AFUN", "RFUN", "SIMSTEPS", "PRINT", "CON", "DT", "TIME"}
        variableName = UCase(Trim(variableName))
        If isUnary(variableName) _
        Or isTable(variableName, i) _
        Or isBFunction(variableName, fun) Then
            MsgBox("Reserved word " & variableName & ": Not suitable for variableName ")
            Return True
        Else
            For i = 0 To reserved.Count - 1

                If UCase(variableName) = reserved(i) Then
                    MsgBox("Reserved word " & variableName & ": Not suitable for variableName ")
                    Return True
                End If
            Next
        End If
        Return False
    End Function

    ''' <summary>
    ''' Scans the formula one character at a time, collecting a token until a bracket, operator or
    ''' comma ends it. Each finished token that is not a build function, unary function, table or
    ''' number is registered with addVariable as type 999. A build function token takes the text up
    ''' to the next ")" as its parameter list, which is checked by fx.checkParameterOK and then
    ''' skipped. Spaces are skipped without ending a token, so "A B" is read as the single token
    ''' "AB".
    ''' </summary>
    Public Function parseFormula(ByVal formula As String) As Boolean
        Dim t As String = ""
        Dim scan As String
        Dim i As Integer
        Dim T1 As Integer
        Dim bracketPos As Integer
        Dim fx As functionType
        Dim paramString As String

        fx = Nothing
        On Error GoTo err_
        i = 1
        formula = Trim(formula)



        While i <= Len(formula)
            scan = Mid(formula, i, 1)

            If scan <> " " Then
                If scan <> "(" And scan <> ")" And Not isOperator(scan) And scan <> "," Then
                    t = t & scan
                Else

                    If Len(t) > 0 Then

                        ' The token is only cleared once it is accepted; a rejected name makes the
                        ' whole formula fail.
                        If Not isBFunction(t, fx) And Not isUnary(t) And Not isTable(t, T1) And Not IsNumeric(t) Then


                            If Not addVariable(999, t) Then
                                Return False

                            Else
                                t = ""
                            End If

                        Else
                            If isBFunction(t, fx) Then
                                ' The token was ended by "(", so i points at it and the parameters
                                ' run from i+1 up to the first ")", e.g. "SAMPLE(A,5)" gives
                                ' paramString "A,5" and scanning resumes after the ")".
                                T1 = InStr(i, formula, ")")
                                paramString = Mid(formula, i + 1, T1 - i - 1)


                                'does nesting of functions crawling in the params list
                                ' cases like SAMPLE(IFUN())
                                bracketPos = InStr(1, paramString, "(")
                                ' Any "(" inside the parameter list means a nested call, which is
                                ' rejected.
                                If bracketPos > 0 Then
                                    MsgBox("No ( brackets allowed in paramter list of build function. Nesting functions not allowed at: " _
                                           & formula)
                                    Return False
                                End If
                                i = T1 + 1
                                t = ""
                                ' isBFunction returned the matching function in fx, so this checks
                                ' the parameters against that function.
                                If Not fx.checkParameterOK(paramString) Then 'fx collects the function info from 
                                    Return False
                                End If
                            Else
                                t = ""
                            End If
                        End If
                    End If
                End If
            End If
            i += 1
        End While
        ' To address the last set of characters at the end of the loop
        If Len(t) > 0 Then
            If Not isBFunction(t, fx) And Not isUnary(t) And Not IsNumeric(t) Then
                If Not addVariable(999, t) Then Return False
            Else
                If isBFunction(t, fx) Then
                    T1 = InStr(i, formula, ")")
                    paramString = Mid(formula, i + 1, T1 - i - 1)
                    If Not fx.checkParameterOK(paramString) Then
                        Return False
                    End If
                End If
            End If
        End If


        Return True
' After the message the function ends without a Return, which gives the Boolean default False, so
' callers stop parsing.
err_:
        MsgBox(Me.Name & ":" & System.Reflection.MethodBase.GetCurrentMethod().Name & "::" & Err.Description)
    End Function

    ''' <summary>
    ''' After asking the user and checking the network, takes the version number from the button
    ''' caption and sends it with this computer's address to the update server. A reply that
    ''' contains "upToDate" in any case ends the check; any other reply opens the same address in
    ''' the default browser.
    ''' </summary>
    Private Sub updateButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles updateButton.Click
        Dim web As New Net.WebClient
        Dim x As String
        Dim answer As Integer


        x = ""
        answer = MsgBox("Do you want to check update (Online needed) ?  ", MsgBoxStyle.YesNo)
        If answer = vbNo Then Exit Sub

        If My.Computer.Network.IsAvailable = False Then
            MsgBox("Sorry, Connection to the net needed for update.")
            Exit Sub
        End If

        ' "Version" is removed and Val reads the number left, e.g. "Version 2.5" gives 2.5; a
        ' caption without a number gives 0.
        versionNumber = Val(Replace(updateButton.Text, "Version", ""))

        Dim strHostName As String
        Dim strIPAddress As String
        Dim i As Integer
        strHostName = System.Net.Dns.GetHostName
        ' The last address that DNS lists for this host is used.
        i = UBound(System.Net.Dns.GetHostEntry(strHostName).AddressList())
        strIPAddress = System.Net.Dns.GetHostEntry(strHostName).AddressList(i).ToString
        Try
            x = web.DownloadString("http://www.simupdates.example/simsim/update/checkUpdate.php/?versionNumber=" & versionNumber & "&ip=" & strIPAddress)
        Catch
            MsgBox("Ërror connecting remote server, Inform software vendor. Thanks")
            Exit Sub
        End Try

        If InStr(x, "upToDate", CompareMethod.Text) > 0 Then
            MsgBox("Your version is up-to-date. No need to update")
            Exit Sub
        End If

        MsgBox("It seems you need to update your software. ")
        Dim myProcess As Process

        Try
            myProcess = System.Diagnostics.Process.Start("http://www.simupdates.example/simsim/update/checkUpdate.php/?versionNumber=" & versionNumber & "&ip=" & strIPAddress)
        Catch ex As Exception
            MsgBox("Ërror connecting remote server, Inform software vendor. Thanks")
        End Try


    End Sub
    ''' <summary>
    ''' Items run 1 to 650, so the selected item is the run count itself.
    ''' </summary>
    Private Sub yearCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles yearCombo.SelectedIndexChanged
        psv.simulationRuns = Int(yearCombo.SelectedItem)

    End Sub
    ''' <summary>
    ''' The choice is kept in psv so other forms can read it.
    ''' </summary>
    Private Sub decimalCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles decimalCombo.SelectedIndexChanged
        psv.decimalComboSelectedIndex = decimalCombo.SelectedIndex

    End Sub

    ''' <summary>
    ''' The choice is kept in psv so other forms can read it.
    ''' </summary>
    Private Sub spaceWidthCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles spaceWidthCombo.SelectedIndexChanged
        psv.spaceWidthSelectedIndex = spaceWidthCombo.SelectedIndex

    End Sub
    ''' <summary>
    ''' End stops the whole program at once rather than closing just this form.
    ''' </summary>
    Private Sub exitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exitButton.Click
        End
    End Sub
End Class
