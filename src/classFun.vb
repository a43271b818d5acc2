''' <summary>
''' Holds the runtime parts of a stepped model's functions and lookup tables. functionType evaluates
''' a function's formula through formRPNModule and writes the result into the model variable of the
''' same name. It also computes built-in time functions: pulses, sampling, random draws, and first-
''' and third-order delays. The delays keep their state in per-call level and rate slots, which are
''' advanced by the shared DT variable. Variables are found by name in the shared variables array,
''' and each error path shows a message and sets psv.abort. tableType parses a table description
''' into independent numbers and dependent strings.
''' </summary>
Public Class ClassFun
    ''' <summary>
    ''' One named model function. Its delay state is kept in parallel per-stage arrays, in which
    ''' index n of every level and rate array belongs to the same slot.
    ''' </summary>
    Public Class functionType
        Public functionType As Int32
        Public functionName As String
        Public functionDesc As String
        Public paramList As String
        Public params() As String
        Public returnValue As Double
        Public suppress As Integer = 0
        ''' <summary>
        ''' Index of the delay slot used by the latest DLEV1, DLEV3, DRATE1 or DRATE3 call. Each
        ''' call adds one before using it, and reset puts it back to -1.
        ''' </summary>
        Public currentMemberNumber As Integer = -1
        ''' <summary>
        ''' Stage 1, 2 and 3 levels and their rates. The stage 2 and 3 arrays exist only once a
        ''' member of order 2 or 3 has been made.
        ''' </summary>
        Public internalLevel1s() As ClassVar.variableType
        Public internalRate1s() As ClassVar.variableType
        Public internalLevel2s() As ClassVar.variableType
        Public internalRate2s() As ClassVar.variableType
        Public internalLevel3s() As ClassVar.variableType
        Public internalRate3s() As ClassVar.variableType
        ''' <summary>
        ''' Highest slot index made so far. A call whose index is above it first makes the slot, so
        ''' this stays equal to the last index of internalLevel1s.
        ''' </summary>
        Public memberUBound As Integer = -1

        ''' <summary>
        ''' Next time at which BEAT pulses or SAMPLE takes a new value. Being an Integer, it rounds
        ''' a fractional start or interval, and only a time equal to a whole number can match it.
        ''' </summary>
        Private nextPulse As Integer = 0
        ''' <summary>
        ''' Stays True until BEAT first fires or SAMPLE first runs. While it is True, BEAT re-reads
        ''' its first time from its parameters on each call.
        ''' </summary>
        Private begin As Boolean = True
        ''' <summary>
        ''' Value that SAMPLE holds between sample times.
        ''' </summary>
        Private previousValue As Double
        Private nextRandNumber As Integer = 999
        ''' <summary>
        ''' Random numbers waiting to be handed out, one per call, by RNUM1 and RNUM2. Both share
        ''' this stack, and reset leaves it as it is.
        ''' </summary>
        Private stack As Stack(Of Double)
        Sub New(ByVal _functionType As Int32, ByVal _functionName As String, ByVal _functionDesc As String)
            functionType = _functionType
            functionName = _functionName
            functionDesc = _functionDesc
            ' Made here so that RNUM1 and RNUM2 can test Count on their very first call.
            stack = New Stack(Of Double)
        End Sub

        Sub initLevelxx()
        End Sub

        ''' <summary>
        ''' Appends one slot to the stage 1 arrays, and also to stage 2 when orderLevel is above 1
        ''' and to stage 3 when it is above 2. Each new level starts at initValue; the rates get no
        ''' value here, so callers set them afterwards. A new entry takes the last index, which
        ''' matches currentMemberNumber because callers raise memberUBound by one at the same time.
        ''' Names carry the current index, so slot 2 is named IL1-2, IR1-2 and so on.
        ''' </summary>
        Sub newMember(ByVal initValue As Double, Optional ByVal orderLevel As Integer = 1)

            On Error GoTo err0

            ' The first member creates the arrays. Later members grow each level array and its
            ' rate array together by one, keeping them the same length.
            If IsNothing(internalLevel1s) Then
                ReDim internalLevel1s(0)
                ReDim internalRate1s(0)
                internalLevel1s(0) = New ClassVar.variableType(1, "IL1-" + currentMemberNumber.ToString, False, 99999, 99999)
                internalLevel1s(0).currentValue = initValue
                internalRate1s(0) = New ClassVar.variableType(0, "IR1-" + currentMemberNumber.ToString, False, 99999, 99999)

            Else
                ReDim Preserve internalLevel1s(UBound(internalLevel1s) + 1)
                ReDim Preserve internalRate1s(UBound(internalRate1s) + 1)
                internalLevel1s(UBound(internalLevel1s)) = New ClassVar.variableType(1, "IL1-" + currentMemberNumber.ToString, False, 99999, 99999)
                internalRate1s(UBound(internalLevel1s)) = New ClassVar.variableType(0, "IR1-" + currentMemberNumber.ToString, False, 99999, 99999)
                internalLevel1s(UBound(internalLevel1s)).currentValue = initValue
            End If

            If orderLevel > 1 Then
                If IsNothing(internalLevel2s) Then
                    ReDim internalLevel2s(0)
                    ReDim internalRate2s(0)
                    internalLevel2s(0) = New ClassVar.variableType(1, "IL2-" + currentMemberNumber.ToString, False, 99999, 99999)
                    internalLevel2s(0).currentValue = initValue
                    internalRate2s(0) = New ClassVar.variableType(0, "IR2-" + currentMemberNumber.ToString, False, 99999, 99999)

                Else
                    ReDim Preserve internalLevel2s(UBound(internalLevel2s) + 1)
                    ReDim Preserve internalRate2s(UBound(internalRate2s) + 1)
                    internalLevel2s(UBound(internalLevel2s)) = New ClassVar.variableType(1, "IL2-" + currentMemberNumber.ToString, False, 99999, 99999)
                    internalRate2s(UBound(internalLevel2s)) = New ClassVar.variableType(0, "IR2-" + currentMemberNumber.ToString, False, 99999, 99999)
                    internalLevel2s(UBound(internalLevel2s)).currentValue = initValue
                End If

            End If

            If orderLevel > 2 Then
                If IsNothing(internalLevel3s) Then
                    ReDim internalLevel3s(0)
                    ReDim internalRate3s(0)
                    internalLevel3s(0) = New ClassVar.variableType(1, "IL3-" + currentMemberNumber.ToString, False, 99999, 99999)
                    internalLevel3s(0).currentValue = initValue
                    internalRate3s(0) = New ClassVar.variableType(0, "IR3-" + currentMemberNumber.ToString, False, 99999, 99999)

                Else
                    ReDim Preserve internalLevel3s(UBound(internalLevel3s) + 1)
                    ReDim Preserve internalRate3s(UBound(internalRate3s) + 1)
                    internalLevel3s(UBound(internalLevel3s)) = New ClassVar.variableType(1, "IL3-" + currentMemberNumber.ToString, False, 99999, 99999)
                    internalRate3s(UBound(internalLevel3s)) = New ClassVar.variableType(0, "IR3-" + currentMemberNumber.ToString, False, 99999, 99999)
                    internalLevel3s(UBound(internalLevel3s)).currentValue = initValue
                End If
            End If

            Exit Sub
' On any error the method shows the message and sets psv.abort, and the member may be left only
' partly made.
err0:
            MsgBox("classFun:new member: " & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
            psv.abort = True

        End Sub

        ''' <summary>
        ''' Finds a model variable by name, ignoring case and anything from the first dot on, so
        ''' 'stock.AB' and 'STOCK' find the same entry. It scans the shared variables array from
        ''' index 0 and returns the first match. With no match it shows a message and returns
        ''' Nothing; on an error it sets psv.abort and also returns Nothing.
        ''' </summary>
        Function findVariable(ByVal variableName As String) As ClassVar.variableType
            On Error GoTo err0
            Dim i As Integer
            Dim found As Boolean
            Dim keywords() As String
            keywords = Split(variableName, ".")
            variableName = Trim(keywords(0))

            For i = 0 To UBound(variables) And Not found
                If UCase(variables(i).variableName) = UCase(variableName) Then
                    Return variables(i)

                End If
            Next

            MsgBox("Variable " & variableName & " Not found ")
            Return Nothing

err0:
            MsgBox("classFun:findvariable: " & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
            psv.abort = True

        End Function
        ''' <summary>
        ''' Evaluates functionDesc and stores the result as the current value of the variable named
        ''' functionName. With initialized True it acts as an initialization pass: formulas
        ''' containing '.A', which read previous values, are skipped. Other formulas are evaluated
        ''' and their variable is flagged as initialized.
        ''' </summary>
        Sub processStep(Optional initialized As Boolean = False)
            Dim meErr As String = ""

            On Error GoTo err0

            Dim function1 As ClassVar.variableType
            Dim result As Double

            ' The lookup comes before the early exit, so a missing variable still shows its
            ' message on the initialization pass.
            function1 = findVariable(functionName)
            If initialized = True Then
                If InStr(functionDesc, ".A") > 0 Then
                    Exit Sub
                End If
            End If


            result = formRPNModule.evaluateFormula(functionDesc, meErr)

            ' A result that rounds to -9999.123 at three places leaves the variable's value
            ' unchanged. processBFunction returns -9999.12301 for a name it does not handle, and
            ' that value rounds to this.
            If Math.Round(result, 3) = -9999.123 Then

            Else
                function1.currentValue = result
            End If

            If initialized = True Then
                function1.initialized = True

            End If

            Exit Sub

err0:

            meErr = "classFun:ProcessStep:" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description
            MsgBox(meErr)
            psv.abort = True

        End Sub
        ''' <summary>
        ''' Drops every delay slot and starts the slot index over. It also sets begin, so the next
        ''' BEAT or SAMPLE call takes its start time again. nextPulse, previousValue and the random
        ''' stack are not touched here.
        ''' </summary>
        Sub reset()

            currentMemberNumber = -1
            memberUBound = -1
            internalLevel1s = Nothing
            internalRate1s = Nothing
            internalLevel2s = Nothing
            internalRate2s = Nothing
            internalLevel3s = Nothing
            internalRate3s = Nothing
            begin = True
        End Sub

        ''' <summary>
        ''' Computes one built-in function, picked by functionName, from a comma-separated parameter
        ''' string and returns its value for this step. Parameters that are not numbers are first
        ''' replaced by variable values. Each branch ends in a Return, so only one runs. A name with
        ''' no branch returns -9999.12301, and an error returns 0 after setting psv.abort.
        ''' </summary>
        Function processBFunction(ByVal parameterString As String) As Double
            On Error GoTo err0
            Dim stringx As String = ""
            Dim i As Integer
            Dim value As Double = 0
            Dim strings() As String

            strings = Split(parameterString, ",")

            ' BEAT(size, first time, interval) returns size at each time equal to nextPulse and 0
            ' otherwise. Example: BEAT(5, 2, 3) gives 5 at times 2, 5 and 8, and 0 at every other
            ' time.
            If functionName = "BEAT" Then
                getValueFromVariable(strings)

                If begin Then nextPulse = Val(strings(1))
                If timeVar.currentValue = nextPulse Then
                    begin = False
                    nextPulse = nextPulse + Val(strings(2))
                    Return Val(strings(0))

                Else
                    Return 0
                End If

            End If

            ' SAMPLE(input, interval, initial) returns initial on its first call, whatever the
            ' time, and sets the first sample time to interval. At each later time equal to
            ' nextPulse it takes the input and holds it. Example: SAMPLE(x, 4, 0) gives 0 until
            ' time 4, then x as it was at time 4 until time 8.
            If functionName = "SAMPLE" Then
                getValueFromVariable(strings)

                If begin Then
                    nextPulse = Val(strings(1))
                    begin = False
                    previousValue = Val(strings(2))
                    Return Val(strings(2))

                End If
                If timeVar.currentValue = nextPulse Then
                    nextPulse = nextPulse + Val(strings(1))
                    previousValue = Val(strings(0))
                    Return Val(strings(0))

                Else
                    Return previousValue
                End If

            End If

            ' RNUM1 hands out one number per call from the stack. When the stack is empty it
            ' refills it from GaussNumArray after calling GaussNumDist(0, 1, 20).
            If functionName = "RNUM1" Then
                If stack.Count < 1 Then

                    GaussNumDist(0, 1, 20)

                    ' Entries are scanned from index 1 on. Any entry below -3 or above 3 is
                    ' overwritten with 9 and not pushed; the rest are divided by 6, so 1.2 becomes
                    ' 0.2 and each pushed value lies between -0.5 and 0.5. If every entry falls
                    ' outside that range, the stack stays empty and Pop raises an error that err0
                    ' handles.
                    For i = 1 To UBound(GaussNumArray)
                        If Val(GaussNumArray(i)) < -3 Or _
                        Val(GaussNumArray(i)) > 3 Then
                            GaussNumArray(i) = 9
                        Else
                            GaussNumArray(i) = (GaussNumArray(i) / 3) * 0.5
                            stack.Push(GaussNumArray(i))
                        End If

                    Next

                End If

                ' A stack hands out the last value pushed first, so the numbers come out in
                ' reverse array order.
                Return stack.Pop

            End If

            'RNUM2
            If functionName = "RNUM2" Then
                ' RNUM2(a, b) refills with GaussNumDist(a, b, 20) and pushes every entry from
                ' index 1 without filtering. The stack is shared and refilled only when empty, so
                ' new values of a and b take effect only after the numbers drawn with the old ones
                ' are used up.
                getValueFromVariable(strings)

                If stack.Count < 1 Then

                    GaussNumDist(Val(strings(0)), Val(strings(1)), 20)

                    For i = 1 To UBound(GaussNumArray)
                        stack.Push(GaussNumArray(i))
                    Next

                End If

                Return stack.Pop

            End If

            ' DLEV1(input, delay) is a first-order delay that returns its outflow rate. Each step
            ' sets level to level + DT * (input - previous rate), then rate to level / delay. It
            ' starts in balance, with level = input * delay and rate = input.
            If functionName = "DLEV1" Then

                ' Names get '.AB' appended, so getValueFromVariable reads their previous values
                ' and findVariable drops the suffix for the lookup. Plain numbers are left as they
                ' are.
                For i = 0 To UBound(strings)
                    If Not IsNumeric(strings(i)) Then
                        strings(i) = Trim(strings(i)) & ".AB"
                    End If

                Next

                getValueFromVariable(strings)
                ' Each call takes the next slot, so two DLEV1 calls keep separate state as long as
                ' currentMemberNumber returns to -1 before they are repeated.
                currentMemberNumber = currentMemberNumber + 1

                If currentMemberNumber > memberUBound Then
                    memberUBound += 1
                    newMember(Val(strings(0)) * Val(strings(1)), 1)
                    internalRate1s(currentMemberNumber).currentValue = Val(strings(0))
                    internalLevel1s(currentMemberNumber).previousValue = internalLevel1s(currentMemberNumber).currentValue
                    internalRate1s(currentMemberNumber).previousValue = internalRate1s(currentMemberNumber).currentValue

                End If

                ' Example with DT 1 and delay 5: started at input 10, the level is 50 and the rate
                ' 10. If the input then becomes 20, the level goes to 50 + (20 - 10) = 60 and the
                ' returned rate to 60 / 5 = 12.
                internalLevel1s(currentMemberNumber).currentValue = internalLevel1s(currentMemberNumber).previousValue + _
                    findVariable("DT").currentValue * (Val(strings(0)) - internalRate1s(currentMemberNumber).previousValue)
                internalRate1s(currentMemberNumber).currentValue = internalLevel1s(currentMemberNumber).currentValue / Val(strings(1))
                value = internalRate1s(currentMemberNumber).currentValue
                ' Copying current values into previous values ends the step, so the next call
                ' builds on this step's results.
                internalLevel1s(currentMemberNumber).previousValue = internalLevel1s(currentMemberNumber).currentValue
                internalRate1s(currentMemberNumber).previousValue = internalRate1s(currentMemberNumber).currentValue
                Return value

            End If

            ' DLEV3(input, delay) chains three first-order stages, each taking delay / 3. Stage 1
            ' takes the input, each later stage takes the outflow rate of the stage before it, and
            ' the last stage's rate is returned.
            If functionName = "DLEV3" Then

                For i = 0 To UBound(strings)
                    If Not IsNumeric(strings(i)) Then
                        strings(i) = Trim(strings(i)) & ".AB"
                    End If

                Next

                getValueFromVariable(strings)
                currentMemberNumber = currentMemberNumber + 1

                If currentMemberNumber > memberUBound Then
                    memberUBound += 1
                    ' Three stages each take delay / 3, and newMember gets input * delay / 3 as
                    ' the starting level. Example: input 9 and delay 6 give a stage time of 2 and
                    ' a level of 18, so each stage starts out passing on 18 / 2 = 9, the input.
                    newMember(Val(strings(0)) * (Val(strings(1)) / 3), 3)
                    internalRate1s(currentMemberNumber).currentValue = Val(strings(0))
                    internalRate2s(currentMemberNumber).currentValue = Val(strings(0))
                    internalRate3s(currentMemberNumber).currentValue = Val(strings(0))
                    internalLevel1s(currentMemberNumber).previousValue = internalLevel1s(currentMemberNumber).currentValue
                    internalLevel2s(currentMemberNumber).previousValue = internalLevel2s(currentMemberNumber).currentValue
                    internalLevel3s(currentMemberNumber).previousValue = internalLevel3s(currentMemberNumber).currentValue
                    internalRate1s(currentMemberNumber).previousValue = internalRate1s(currentMemberNumber).currentValue
                    internalRate2s(currentMemberNumber).previousValue = internalRate2s(currentMemberNumber).currentValue
                    internalRate3s(currentMemberNumber).previousValue = internalRate3s(currentMemberNumber).currentValue

                End If

                ' All three updates use previous rates, so the order of the stages does not change
                ' the result. Example with DT 1 and delay 6, started at 9: if the input becomes
                ' 12, level 1 goes to 18 + 3 = 21 and rate 1 to 10.5. Stages 2 and 3 stay at 18,
                ' so the output stays 9 until the change works through.
                internalLevel1s(currentMemberNumber).currentValue = internalLevel1s(currentMemberNumber).previousValue + _
                    findVariable("DT").currentValue * Val(strings(0) - internalRate1s(currentMemberNumber).previousValue)
                internalLevel2s(currentMemberNumber).currentValue = internalLevel2s(currentMemberNumber).previousValue + _
                    findVariable("DT").currentValue * (internalRate1s(currentMemberNumber).previousValue - internalRate2s(currentMemberNumber).previousValue)

                internalLevel3s(currentMemberNumber).currentValue = internalLevel3s(currentMemberNumber).previousValue + _
                    findVariable("DT").currentValue * (internalRate2s(currentMemberNumber).previousValue - internalRate3s(currentMemberNumber).previousValue)

                internalRate1s(currentMemberNumber).currentValue = internalLevel1s(currentMemberNumber).currentValue / (Val(strings(1)) / 3)
                internalRate2s(currentMemberNumber).currentValue = internalLevel2s(currentMemberNumber).currentValue / (Val(strings(1)) / 3)
                internalRate3s(currentMemberNumber).currentValue = internalLevel3s(currentMemberNumber).currentValue / (Val(strings(1)) / 3)
                value = internalRate3s(currentMemberNumber).currentValue

                internalLevel1s(currentMemberNumber).previousValue = internalLevel1s(currentMemberNumber).currentValue
                internalLevel2s(currentMemberNumber).previousValue = internalLevel2s(currentMemberNumber).currentValue
                internalLevel3s(currentMemberNumber).previousValue = internalLevel3s(currentMemberNumber).currentValue
                internalRate1s(currentMemberNumber).previousValue = internalRate1s(currentMemberNumber).currentValue
                internalRate2s(currentMemberNumber).previousValue = internalRate2s(currentMemberNumber).currentValue
                internalRate3s(currentMemberNumber).previousValue = internalRate3s(currentMemberNumber).currentValue
                Return value

            End If


            ' DRATE1(target, time) smooths toward the target and returns the level. Each step sets
            ' level to level + DT * previous rate, then rate to (target - level) / time. Unlike
            ' DLEV1, it reads named parameters at their current values. It starts with level =
            ' target and rate 0.
            If functionName = "DRATE1" Then
                getValueFromVariable(strings)
                currentMemberNumber = currentMemberNumber + 1

                If currentMemberNumber > memberUBound Then
                    memberUBound += 1
                    newMember(Val(strings(0)), 1)
                    internalRate1s(currentMemberNumber).currentValue = (Val(strings(0)) - internalLevel1s(currentMemberNumber).currentValue) / Val(strings(1))
                    internalLevel1s(currentMemberNumber).previousValue = internalLevel1s(currentMemberNumber).currentValue
                    internalRate1s(currentMemberNumber).previousValue = internalRate1s(currentMemberNumber).currentValue

                End If

                ' Example with DT 1 and time 5: at level 10 and rate 0, a jump of the target to 20
                ' gives level 10 and rate (20 - 10) / 5 = 2 this step. The next step gives level
                ' 12 and rate 1.6, so the output lags the target by one step.
                internalLevel1s(currentMemberNumber).currentValue = internalLevel1s(currentMemberNumber).previousValue + _
                        findVariable("DT").currentValue * (internalRate1s(currentMemberNumber).previousValue)

                internalRate1s(currentMemberNumber).currentValue = (Val(strings(0)) - internalLevel1s(currentMemberNumber).currentValue) / Val(strings(1))

                internalLevel1s(currentMemberNumber).previousValue = internalLevel1s(currentMemberNumber).currentValue
                internalRate1s(currentMemberNumber).previousValue = internalRate1s(currentMemberNumber).currentValue
                Return internalLevel1s(currentMemberNumber).currentValue

            End If

            ' DRATE3(target, time) chains three smoothing stages, each taking time / 3. Level 1
            ' moves toward the target, level 2 toward level 1 and level 3 toward level 2, and
            ' level 3 is returned.
            If functionName = "DRATE3" Then
                getValueFromVariable(strings)

                ' With fewer than two parameters it reports the missing one and sets psv.abort.
                If UBound(strings) < 1 Then
                    MsgBox("Missing Parameter for " & functionName)
                    psv.abort = True

                End If

                currentMemberNumber = currentMemberNumber + 1

                If currentMemberNumber > memberUBound Then
                    memberUBound += 1
                    newMember(Val(strings(0)), 3)
                    ' All three levels start at the target, so every starting rate is 0 whichever
                    ' way its difference is taken.
                    internalRate1s(currentMemberNumber).currentValue = (Val(strings(0)) - internalLevel1s(currentMemberNumber).currentValue) / Val(strings(1) / 3)
                    internalRate3s(currentMemberNumber).currentValue = (internalLevel3s(currentMemberNumber).currentValue - internalLevel2s(currentMemberNumber).currentValue) / Val(strings(1) / 3)
                    internalRate2s(currentMemberNumber).currentValue = (internalLevel2s(currentMemberNumber).currentValue - internalLevel1s(currentMemberNumber).currentValue) / Val(strings(1) / 3)

                    internalLevel1s(currentMemberNumber).previousValue = internalLevel1s(currentMemberNumber).currentValue
                    internalRate1s(currentMemberNumber).previousValue = internalRate1s(currentMemberNumber).currentValue

                    internalLevel2s(currentMemberNumber).previousValue = internalLevel2s(currentMemberNumber).currentValue
                    internalRate2s(currentMemberNumber).previousValue = internalRate2s(currentMemberNumber).currentValue

                    internalLevel3s(currentMemberNumber).previousValue = internalLevel3s(currentMemberNumber).currentValue
                    internalRate3s(currentMemberNumber).previousValue = internalRate3s(currentMemberNumber).currentValue

                End If

                ' Each level moves by its previous rate, then the new rates are taken from the new
                ' levels. Example with DT 1 and time 6, target going from 10 to 16: the first step
                ' returns 10 and sets rate 1 to 3. On the next step level 1 is 13 and level 2
                ' still 10. Level 3 first rises on the fourth step, to 10.75.
                internalLevel1s(currentMemberNumber).currentValue = internalLevel1s(currentMemberNumber).previousValue + _
                        findVariable("DT").currentValue * (internalRate1s(currentMemberNumber).previousValue)

                internalLevel2s(currentMemberNumber).currentValue = internalLevel2s(currentMemberNumber).previousValue + _
                        findVariable("DT").currentValue * (internalRate2s(currentMemberNumber).previousValue)

                internalLevel3s(currentMemberNumber).currentValue = internalLevel3s(currentMemberNumber).previousValue + _
                        findVariable("DT").currentValue * (internalRate3s(currentMemberNumber).previousValue)

                internalRate1s(currentMemberNumber).currentValue = (Val(strings(0)) - internalLevel1s(currentMemberNumber).currentValue) / Val(strings(1) / 3)
                internalRate2s(currentMemberNumber).currentValue = (internalLevel1s(currentMemberNumber).currentValue - internalLevel2s(currentMemberNumber).currentValue) / Val(strings(1) / 3)
                internalRate3s(currentMemberNumber).currentValue = (internalLevel2s(currentMemberNumber).currentValue - internalLevel3s(currentMemberNumber).currentValue) / Val(strings(1) / 3)


                internalLevel1s(currentMemberNumber).previousValue = internalLevel1s(currentMemberNumber).currentValue
                internalLevel2s(currentMemberNumber).previousValue = internalLevel2s(currentMemberNumber).currentValue
                internalLevel3s(currentMemberNumber).previousValue = internalLevel3s(currentMemberNumber).currentValue
                internalRate1s(currentMemberNumber).previousValue = internalRate1s(currentMemberNumber).currentValue
                internalRate2s(currentMemberNumber).previousValue = internalRate2s(currentMemberNumber).currentValue
                internalRate3s(currentMemberNumber).previousValue = internalRate3s(currentMemberNumber).currentValue

                Return internalLevel3s(currentMemberNumber).currentValue
            End If
            ' Returned for a name that no branch handles. processStep's rounding check treats this
            ' as no value.
            Return -9999.12301

err0:

            stringx = "classFun:" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description
            MsgBox(stringx)

            psv.abort = True

        End Function

        ''' <summary>
        ''' Replaces in place each entry that is not a number with the value of the variable it
        ''' names. It uses previousValue when the entry contains '.A', which '.AB' also does, and
        ''' currentValue otherwise. The number is stored back as text, so callers read it with Val
        ''' like a literal.
        ''' </summary>
        Private Sub getValueFromVariable(ByRef strings() As String)
            On Error GoTo err0

            Dim i As Integer
            Dim variable1 As ClassVar.variableType

            For i = 0 To UBound(strings)
                If Not IsNumeric(strings(i)) Then
                    ' An unknown name makes findVariable return Nothing, and reading a value from
                    ' that sends control to err0.
                    variable1 = findVariable(strings(i))

                    If InStr(strings(i), ".A") > 0 Or InStr(strings(i), ".AB") > 0 Then
                        strings(i) = variable1.previousValue
                    Else
                        strings(i) = variable1.currentValue

                    End If

                End If
            Next
            Exit Sub
err0:
            MsgBox("classFun: getValueFromVariable: " & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
            psv.abort = True

        End Sub
        ''' <summary>
        ''' Checks only that a function has at least its required number of comma-separated
        ''' parameters, showing a message and returning False when there are too few. UBound of the
        ''' split is one less than the count, so 'UBound &lt; 2' asks for at least three. Names
        ''' without a check return True, and an error returns False after setting psv.abort. An
        ''' empty list splits into one empty entry, so it counts as one parameter.
        ''' </summary>
        Function checkParameterOK(ByVal parameterList As String) As Boolean
            On Error GoTo err1

            Dim strings() As String

            strings = Split(parameterList, ",")

            If functionName = "SLOPE" Then
                If UBound(strings) < 1 Then
                    MsgBox("Missing Parameter for " & functionName)
                    Return False
                End If
            End If

            If functionName = "JUMP1" Then
                If UBound(strings) < 1 Then
                    MsgBox("Missing Parameter for " & functionName)
                    Return False
                End If
            End If

            If functionName = "JUMP2" Then
                If UBound(strings) < 3 Then
                    MsgBox("Missing Parameter for " & functionName)
                    Return False
                End If
            End If


            If functionName = "JUMP3" Then
                If UBound(strings) < 2 Then
                    MsgBox("Missing Parameter for " & functionName)
                    Return False
                End If
            End If

            If functionName = "SAMPLE" Then
                If UBound(strings) < 2 Then
                    MsgBox("Missing Parameter for " & functionName)
                    Return False
                End If
            End If

            If functionName = "RANGE" Then
                If UBound(strings) < 2 Then
                    MsgBox("Missing Parameter for " & functionName)
                    Return False
                End If
            End If

            If functionName = "MAX" Then
                If UBound(strings) < 1 Then
                    MsgBox("Missing Parameter for " & functionName)
                    Return False
                End If
            End If

            If functionName = "MIN" Then
                If UBound(strings) < 1 Then
                    MsgBox("Missing Parameter for " & functionName)
                    Return False
                End If
            End If

            If functionName = "SWITCH1" Then
                If UBound(strings) < 2 Then
                    MsgBox("Missing Parameter for " & functionName)
                    Return False
                End If
            End If

            If functionName = "SWITCH2" Then
                If UBound(strings) < 2 Then
                    MsgBox("Missing Parameter for " & functionName)
                    Return False
                End If
            End If

            If functionName = "SWITCH3" Then
                ' SWITCH3 needs five entries, the most of any name listed here.
                If UBound(strings) < 4 Then
                    MsgBox("Missing Parameter for " & functionName)
                    Return False
                End If
            End If

            If functionName = "BCLIP" Then
                If UBound(strings) < 3 Then
                    MsgBox("Missing Parameter for " & functionName)
                    Return False
                End If
            End If

            If functionName = "RNUM1" Then
                ' nothing to check
            End If

            If functionName = "RNUM2" Then
                If UBound(strings) < 1 Then
                    MsgBox("Missing Parameter for " & functionName)
                    Return False
                End If
            End If

            If functionName = "CPONSE" Then
            End If

            If functionName = "DLEV1" Then
                If UBound(strings) < 1 Then
                    MsgBox("Missing Parameter for " & functionName)
                    Return False
                End If
            End If

            If functionName = "DLEV3" Then
                If UBound(strings) < 1 Then
                    MsgBox("Missing Parameter for " & functionName)
                    Return False
                End If
            End If

            If functionName = "DRATE1" Then
                If UBound(strings) < 1 Then
                    MsgBox("Missing Parameter for " & functionName)
                    Return False
                End If
            End If

            If functionName = "DRATE3" Then
                If UBound(strings) < 1 Then
                    MsgBox("Missing Parameter for " & functionName)
                    Return False
                End If
            End If

            Return True

err1:

            MsgBox("classFun:checkParameterok: " & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
            psv.abort = True

        End Function

        ''' <summary>
        ''' Shows returnValue rather than the function's name.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return returnValue.ToString

        End Function

    End Class

    ''' <summary>
    ''' A lookup table parsed from text of the form 'indepVar {x1/y1, x2/y2, ...}'. Each pair's x
    ''' becomes a Double in indepValues and its y stays a string in depValues at the same index, so
    ''' both arrays have one entry per pair.
    ''' </summary>
    Public Class tableType

        Public tableName As String
        Public depValues() As String
        Public indepValues() As Double
        Public depVar As String
        Public indepVar As String
        Public tableDesc As String
        Public suppress As Integer = 0
        ''' <summary>
        ''' Scratch arrays used while parsing. After construction they still hold the last split.
        ''' </summary>
        Private strings() As String
        Private string2s() As String

        Sub New(ByVal _tableName As String, ByVal _depVar As String, ByVal _tableDesc As String)
            ' The name is stored trimmed and in upper case, while depVar is kept as given.
            tableName = UCase(Trim(_tableName))
            depVar = _depVar

            tableDesc = _tableDesc
            ' Example: 'TIME {0/1, 5/2.5}' gives indepVar 'TIME', indepValues 0 and 5, and
            ' depValues '1' and '2.5'. Text without '{', or a pair without '/', leaves an index
            ' missing, and the constructor raises an error because it has no handler.
            strings = Split(tableDesc, "{")
            indepVar = Trim(strings(0))
            strings(1) = Replace(strings(1), "}", "")
            strings = Split(strings(1), ",")
            ReDim depValues(UBound(strings))
            ReDim indepValues(UBound(strings))
            Dim i As Integer
            For i = 0 To UBound(strings)
                ' Each pair is trimmed before the split, so outer spaces are dropped but spaces
                ' next to the slash stay in the parts. Val ignores them on the x side, while y
                ' keeps them.
                string2s = Split(Trim(strings(i)), "/")
                indepValues(i) = Val(string2s(0))
                depValues(i) = string2s(1)
            Next

        End Sub

    End Class

End Class
