Module formRPNModule
    ' Conversions to Reverse Polish Notation
    Public Function evaluateFormula(ByVal formula As String, ByRef errorMessage As String) As Single

        ' Three passes: the text is split into tokens, with B-functions computed on the spot;
        ' variable names are replaced by their values; the tokens go through convertToRPN and
        ' evaluateResult.
        On Error GoTo err_
        Dim i As Integer
        Dim c As String
        Dim _unary, lookAhead As Boolean
        Dim bfunc As ClassFun.functionType = Nothing
        Dim startBracket, endBracket As Integer
        Dim replaceString As String = ""
        Dim tokenExpression As New List(Of String)
        Dim bvalue As Single
        Dim result As Single
        Dim rpnQue As Stack(Of String)
        Dim evalStrings() As String
        Dim workingString As String = ""
        Dim bNegStarted As Boolean = False
        lookAhead = False
        i = 1
        _unary = False
        workingString = ""

ReStart:

        '****** Process formula to boolean and table values

        While i <= Len(formula)
            c = Mid(formula, i, 1)
            If c <> " " Then
                If isOperator(c) Then
                    'if tokenExpression(i-1)  = "(" then the - must be flagged as unaryminus
                    If _unary = True And (c = "-" Or c = "+") Then                  'mask last operator if unary
                        If (c = "-" Or c = "+") And Len(workingString) > 0 Then    'if + or - and something in working string (Opt2Net.SubModelA.A)
                            tokenExpression.Add(workingString)                      'add workingstring to result set
                            workingString = ""                                      'reset workingstring
                            tokenExpression.Add(c)
                            lookAhead = False
                        Else
                            'no characters after opening bracket
                            'not a negative number yet so can still test for negative unary minus
                            If lookAhead Then
                                ' first character of current data is +,- so it is still unary
                                tokenExpression.Add(c)
                                lookAhead = False
                            Else
                                'is not a unary min or plus but a binary plus or minus.( data such as funcA(2)-2)
                                workingString = workingString & c
                            End If
                        End If
                    Else
                        'not unary and c is a + or -. start of a binary + or - after data has been processed. fun1(2) -     
                        If (c = "-" Or c = "+") And Len(workingString) = 0 And lookAhead = False Then
                            workingString = workingString & c               'no characters after opening bracket
                        Else
                            'workingString length=0 and lookAhead = true. first character of current data is +,-
                            If Len(workingString) = 0 And lookAhead Then
                                tokenExpression.Add(c)                      'must be unary
                                lookAhead = False
                            Else
                                'everything is processed and there is something wrong. Unless this is the first iteration
                                If Len(workingString) > 0 Then
                                    If isBFunction(workingString, bfunc) Then                    'sin(
                                        'funcA(Sin(20)-2.2) will be processed with recursive sripping of linked functions
                                        endBracket = InStr(i, formula, ")")
                                        ' Takes the characters strictly between i and endBracket:
                                        ' with i = 5 and endBracket = 9 that is Mid(formula, 6,
                                        ' 3).
                                        replaceString = Mid(formula, i + 1, endBracket - i - 1) 'number between brackets
                                        ' GoTo ReStart skips the i = i + 1 at the bottom of the
                                        ' loop, so scanning resumes exactly at the character after
                                        ' ")".
                                        i = endBracket + 1
                                        bvalue = bfunc.processBFunction(replaceString)
                                        ' The computed Single is stored in its string form. Later
                                        ' passes read it back through IsNumeric and Val like any
                                        ' number typed in the formula.
                                        tokenExpression.Add(bvalue)
                                        workingString = ""                        'zero working string as it has been processed
                                        _unary = False
                                        lookAhead = True
                                        GoTo ReStart
                                    Else
                                        tokenExpression.Add(workingString)                          'not bvalue so it must be in a,.[String].[Value]
                                        If isUnary(workingString) = False Then lookAhead = True
                                        workingString = ""
                                    End If
                                End If
                                tokenExpression.Add(c) ' add c to tokenExpression
                                lookAhead = False
                            End If
                        End If
                    End If
                Else
                    If (c = "(" Or c = ")") Or c = "," Then
                        If c = "(" Then _unary = True                       'possiblity that next token can be unary
                        If c = ")" Then _unary = False                      'close brakcket not followed by unary
                        'if there is something in the workingstring, add it to token
                        If Len(Trim(workingString)) > 0 Then
                            If isBFunction(workingString, bfunc) Then           'sin(
                                endBracket = InStr(i, formula, ")")      'find closing bracket
                                replaceString = Mid(formula, i + 1, endBracket - i - 1) 'number between brackets
                                i = endBracket + 1          'set i for next char after )
                                bvalue = bfunc.processBFunction(replaceString)
                                tokenExpression.Add(bvalue)
                                workingString = ""
                                _unary = False          'not unary
                                lookAhead = True        'after processing SIN we can use unary minus
                                GoTo ReStart
                            Else
                                tokenExpression.Add(workingString)
                                If isUnary(workingString) = False And c <> "," Then lookAhead = True          'if sin not processed in function but in table
                                workingString = ""
                            End If
                        End If
                        If c <> "," Then
                            tokenExpression.Add(c)
                        Else  'convert c to string containing COMMA to add to tokenExpression
                            ' A comma becomes the token COMMA, which isUnary accepts. In
                            ' evaluateResult it pops one value and pushes it back unchanged, so
                            ' the function arguments stay on the stack in order.
                            tokenExpression.Add("COMMA")
                            ' With lookAhead False, a minus sign that follows is glued to the next
                            ' operand, so MAX(a,-b) yields the tokens MAX, (, a, COMMA, -b, ).
                            lookAhead = False
                        End If
                    Else
                        'process character that is not space, ( or )
                        workingString = workingString & Mid(formula, i, 1)
                    End If
                End If
            Else
                'process a blank space
                If Len(workingString) > 0 Then
                    If isBFunction(workingString, bfunc) Then
                        ' After a space, the argument starts at the first "(" that follows, so a
                        ' name, a space and then its bracket still works. With no "(" left,
                        ' startBracket is 0 and InStr raises an error that lands in err_.
                        startBracket = InStr(i, formula, "(") ' take sin in sin( and not amp[Sin]
                        endBracket = InStr(startBracket, formula, ")")
                        replaceString = Mid(formula, startBracket + 1, endBracket - startBracket - 1) 'number between brackets
                        i = endBracket + 1
                        bvalue = bfunc.processBFunction(replaceString)
                        tokenExpression.Add(bvalue)         'add calcuated value in stead of BOOL([3,4],6) to token stringarray
                        workingString = ""                  'end of number reset workingString
                        _unary = False                      'not a unary minus
                        lookAhead = True                    'after processing bfunction allow for unary min in -a+cos(-2)
                        GoTo ReStart
                    Else
                        'does not start with, contain brackets and is not a minus.. add to working string
                        tokenExpression.Add(workingString)
                        If isUnary(workingString) = False Then lookAhead = True
                        workingString = ""
                    End If
                End If

            End If

            '******************** get next i
            i = i + 1

        End While

        ' The last operand has no delimiter after it, so it is added here.
        If Len(Trim(workingString)) > 0 Then tokenExpression.Add(workingString)

        '*************************      All the formula values converted to numbers at this point    *************
        Dim negStart As Boolean
        Dim strAttached As String
        Dim tempVar As ClassVar.variableType
        negStart = True
        Dim tableIndex As Integer = -1
        bNegStarted = False

        For i = 0 To tokenExpression.Count - 1
            bNegStarted = False

            ' Walk through tokenExpression. Find all Numeric variables not directly
            'able to be evaluated because they start with a unary operator

            If tokenExpression(i) <> "(" And tokenExpression(i) <> ")" And Not isOperator(tokenExpression(i)) _
                And Not isUnary(tokenExpression(i)) _
                And tokenExpression(i) <> "," Then ' Unary operators are handled in the rpn funtion
                If IsNumeric(tokenExpression(i)) Then
                Else                                'convert aa, .aa etc.
                    ' Test whether the token is a table
                    If isTable(tokenExpression(i), tableIndex) Then
                        ' The lookup input is the variable inside the table's brackets, two tokens
                        ' on. The call tbl(x) becomes NEG(-value), which the rest of the formula
                        ' evaluates like any function call.
                        tempVar = findVariable(tokenExpression(i + 2))
                        bvalue = getValueFromTable(tableIndex, tempVar.currentValue)
                        tokenExpression(i) = "NEG"
                        tokenExpression(i + 2) = -bvalue
                    Else
                        ' Only a leading "-" is stripped here. The value is negated once the
                        ' variable has been resolved.
                        If Mid(tokenExpression(i), 1, 1) = "-" Then             'strip - if first char after ( is -
                            tokenExpression(i) = Mid(tokenExpression(i), 2)
                            bNegStarted = True
                        End If

                        ' Get this variable's value and replace the variable name with the value
                        tempVar = findVariable(tokenExpression(i))
                        ' This jumps to the handler without raising an error, so Err.Description
                        ' there is empty. psv.abort is still set and the function returns 0.
                        If IsNothing(tempVar) Then
                            MsgBox(tokenExpression(i) & " Not resolved ")
                            GoTo err_
                        End If

                        ' Any name containing ".A", which includes every ".AB" name, reads
                        ' previousValue; all others read currentValue.
                        If InStr(tokenExpression(i), ".A") > 0 Or InStr(tokenExpression(i), ".AB") > 0 _
                            Then tokenExpression(i) = tempVar.previousValue _
                            Else tokenExpression(i) = tempVar.currentValue

                        ' negate current value if current value was preceded by a -[...]
                        If bNegStarted Then tokenExpression(i) = -1.0# * Val(tokenExpression(i))
                        negStart = True
                    End If
                End If
                If Not negStart Then
                    If Mid(tokenExpression(i), 1, 1) = "-" Or Mid(tokenExpression(i), 1, 1) = "+" Then
                        strAttached = Mid(tokenExpression(i), 2)
                        tempVar = findVariable(strAttached)
                        If (Mid(tokenExpression(i), 1, 1) = "-") Then
                            tokenExpression(i) = -tempVar.currentValue          'TimeVar
                        Else
                            tokenExpression(i) = tempVar.currentValue
                        End If
                        negStart = True
                    Else
                        negStart = False
                        Exit For
                    End If
                End If
            End If

        Next


        If negStart = False Then
            errorMessage = "Evaluate Formula Error. "              ' Unable to resolve Exit function to avoid exception
            Return Nothing
        End If

        '*************************      All the formula values converted to numbers at this point    *************
        ' Return designated variables value or evaluate the formulaUsed RPN format for numbers only
        rpnQue = convertToRPN(tokenExpression)                           'convert to rpn que

        ' Stack.ToArray lists items from the top down, so the last RPN item pushed sits at index
        ' 0. evaluateResult therefore walks the array from the upper bound down to get back the
        ' RPN order.
        evalStrings = rpnQue.ToArray
        result = evaluateResult(evalStrings)              ' evaluate formula
        Return result

' Reached by a runtime error or by the GoTo for an unresolved name. The function then ends without
' Return and yields 0, so a successful run must leave through the Return above.
err_:
        errorMessage = "ModuleFormRPN:" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description
        MsgBox(errorMessage)
        psv.abort = True

    End Function
    ''' <summary>
    ''' Case-insensitive; the first matching entry wins and is handed back through functionx.
    ''' </summary>
    Public Function isBFunction(ByVal functionName As String, ByRef functionx As ClassFun.functionType) As Boolean
        Dim i As Integer
        For i = 0 To UBound(bFunctions)
            If UCase(functionName) = UCase(bFunctions(i).functionName) Then
                functionx = bFunctions(i)           'return function using ByRef
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Matching is exact and case-sensitive after trimming the token, unlike isBFunction. tables(0)
    ''' being Nothing means there are no tables.
    ''' </summary>
    Public Function isTable(ByVal _tableName As String, ByRef tableNumber As Integer) As Boolean
        If Not IsNothing(tables(0)) Then
            Dim i As Integer

            For i = 0 To UBound(tables)
                If tables(i).tableName = Trim(_tableName) Then
                    tableNumber = i
                    Return True
                End If
            Next
        End If
        Return False
    End Function
    ''' <summary>
    ''' A numeric entry is its own value, and a function name in the list below is applied to the
    ''' input. Any other name falls through and returns 0.
    ''' </summary>
    Private Function getDepValue(ByRef depVar As String, ByVal indepValue As Double) As Double
        If IsNumeric(depVar) Then
            Return Val(depVar)
        Else            ' Token is variable
            ' Upper-casing goes through the ByRef parameter, so the caller's argument is changed
            ' too.
            depVar = UCase(depVar)
            If depVar = "SIN" Then                                'first consant unary functions from RPN converted to values
                Return Math.Sin(indepValue)
            Else
                If depVar = "COS" Then
                    Return Math.Cos(indepValue)
                Else
                    If depVar = "ABS" Then
                        Return Math.Abs(indepValue)
                    Else
                        If depVar = "TAN" Then
                            Return Math.Tan(indepValue)
                        Else
                            If depVar = "NEG" Then
                                Return -1.0 * indepValue
                            Else
                                If depVar = "SQRT" Then
                                    Return Math.Sqrt(indepValue)
                                Else
                                    If depVar = "ACOS" Then
                                        Return Math.Acos(indepValue)
                                    Else
                                        If depVar = "ASIN" Then
                                            Return Math.Asin(indepValue)
                                        Else
                                            If depVar = "ATAN" Then
                                                Return Math.Atan(indepValue)
                                            Else
                                                If depVar = "EXP" Then
                                                    Return Math.Exp(indepValue)
                                                Else
                                                    If depVar = "LOG" Then
                                                        Return Math.Log(indepValue)
                                                    Else
                                                        If depVar = "SQR" Then
                                                            Return Math.Pow(indepValue, 2)
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' Piecewise-linear lookup; indepValues must be ascending. Input at or below the first point
    ''' gets the first value, and input above the last point gets the last value. Example: points 0
    ''' and 10 with values 2 and 6, and input 2.5, give 2 + 2.5/10*(6-2) = 3.
    ''' </summary>
    Private Function getValueFromTable(ByVal tableNumber As Integer, ByVal indepValue As Double) As Double
        Dim found As Boolean
        Dim i As Integer
        Dim temp As Double = 0.0
        found = False
        With tables(tableNumber)

            For i = 0 To UBound(.indepValues)
                If i = 0 And indepValue <= .indepValues(i) Then                        'if value is less than start
                    found = True
                    Return getDepValue(.depValues(i), indepValue)
                End If
                ' This is checked before the equality and between tests, so the last point is
                ' returned whenever the loop reaches it. That also keeps i + 1 below in range.
                If i = UBound(.indepValues) Then
                    found = True
                    Return getDepValue(.depValues(i), indepValue)
                End If
                If indepValue = .indepValues(i) Then Return getDepValue(.depValues(i), indepValue)
                If indepValue > .indepValues(i) And indepValue < .indepValues(i + 1) Then        ' else if value is between two values

                    ' When two neighbouring entries name the same function, it is applied to the
                    ' input directly instead of interpolating.
                    If UCase(.depValues(i + 1)) = UCase(.depValues(i)) And Not IsNumeric(.depValues(i)) Then
                        Return getDepValue(.depValues(i + 1), indepValue)
                    Else

                        temp = getDepValue(.depValues(i), indepValue) + Math.Abs(indepValue - .indepValues(i)) /
                                    (.indepValues(i + 1) - .indepValues(i)) * (getDepValue(.depValues(i + 1), indepValue) - getDepValue(.depValues(i), indepValue))
                        Return temp
                    End If
                End If

            Next
        End With
        ' Reached only when no interval matched, such as for an empty table; the result is then 0.
        Return temp
    End Function
    Private Function precedence(ByVal operatorName As String) As Integer               'of the current binary function towards the previous binary function
        If operatorName = "^" Then Return 4
        If operatorName = "*" Or operatorName = "/" Then Return 3
        ' "%" ranks below "*" and "/" but above "+" and "-": 7 % 2 * 3 evaluates as 7 Mod (2*3) =
        ' 1.
        If operatorName = "%" Then Return 2
        If operatorName = "+" Or operatorName = "-" Then Return 1                   'Sin(33.2+3) last tokenlist item
        If operatorName = "(" Or operatorName = ")" Then Return 9
        ' COMMA ranks lowest, so it pops the pending operators of the argument before it.
        If operatorName = "COMMA" Then Return 0
        ' Function names fall through to 99. The first binary operator met after a function's
        ' closing bracket therefore pops the function to the output.
        Return 99
    End Function
    ''' <summary>
    ''' Shunting-yard conversion. The output is built on a Stack, so its top holds the last RPN
    ''' item.
    ''' </summary>
    Private Function convertToRPN(ByVal tokenList As List(Of String)) As Stack(Of String)
        On Error GoTo err_
        Dim tokenStack, outstrings As New Stack(Of String)
        Dim i As Integer    ' initialize empty stack
        Dim signFlag As Boolean
        For i = 0 To tokenList.Count - 1                            ' scan input expression from left to right
            Dim token = tokenList(i)

            If token = "(" Then                                        ' if the scanned token is a "(", push the token
                tokenStack.Push(token)
            ElseIf Not isOperator(token) And Not isUnary(token) And token <> ")" Then    ' else if the scanned token is an operand
                outstrings.Push(token)                              ' output the operand
            ElseIf isOperator(token) Or isUnary(token) Then ' else if the scanned token is an operator, then
                If tokenStack.Count = 0 Then                        'if tokenStack is empty
                    tokenStack.Push(token)
                Else
                    If tokenStack.Peek = "(" Or _
                    precedence(tokenStack.Peek) < precedence(token) Then      ' if the top of the stack has lower precedence than the scanned token
                        tokenStack.Push(token)                           ' push the scanned token
                    Else
                        signFlag = False
                        While tokenStack.Count > 0 And Not signFlag
                            If tokenStack.Peek = "(" Then
                                signFlag = True
                            Else
                                ' Equal precedence pops too, so every operator is
                                ' left-associative, "^" included: 2^3^2 gives (2^3)^2 = 64.
                                If precedence(token) <= precedence(tokenStack.Peek()) Then
                                    outstrings.Push(tokenStack.Pop) ' all the operators with higher or equal precendence
                                Else            ' than the scanned tokens are moved to the output stack
                                    ' because they can never affect the evaluation of the remaining sequence
                                    ' starting at or after this operator
                                    signFlag = True
                                End If
                            End If
                        End While
                        tokenStack.Push(token)                           ' push the scanned token
                    End If
                End If
            Else                                                               ' In this case the scanned token is a ")"...
                ' An unmatched ")" empties the stack, and Peek then raises. The handler shows a
                ' message and the function returns Nothing, which then fails at rpnQue.ToArray in
                ' evaluateFormula.
                While tokenStack.Peek <> "("        ' pop the operator stack and
                    ' output the popped tokens until a "(" is found
                    If isOperator(tokenStack.Peek) Or isUnary(tokenStack.Peek) Then
                        outstrings.Push(tokenStack.Peek)        'start poping right though the stack
                    End If
                    tokenStack.Pop()                    'pop right though the stack
                End While
                If tokenStack.Peek = "(" Then
                    tokenStack.Pop()                    'pop out the "("
                End If
            End If
        Next

        While tokenStack.Count > 0
            outstrings.Push(tokenStack.Pop)         ' output the stack
        End While
        Return outstrings
err_:
        MsgBox("ModuleFormRPN:" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
    End Function
    Public Function isOperator(ByVal charx As String) As Boolean
        If charx = "+" Or charx = "-" Or charx = "*" _
            Or charx = "/" Or charx = "^" Or charx = "%" Then Return True Else Return False
    End Function
    ''' <summary>
    ''' Every name here is treated as an operator by convertToRPN and is never looked up as a
    ''' variable, so none of them can serve as a variable name. The comparison is case-insensitive.
    ''' </summary>
    Public Function isUnary(ByVal token As String) As Boolean
        ' These are numeric functions ( eg sin etc not user defind functions Bool etc)
        Dim i As Integer

        token = UCase(token)
        Dim list() As String = {"ABS", "COS", "SIN", "TAN", "NEG", "SQRT", "ACOS", "ASIN", "ATAN", "EXP", "LOG", "SQR", "MIN", "SLOPE", "MAX", "MIN",
                                "SWITCH1", "SWITCH2", "SWITCH3", "BCLIP", "CPONSE", "RANGE", "JUMP1", "JUMP2", "COMMA", "POW"}
        For i = 0 To list.Count - 1
            If token = list(i) Then Return True
        Next
        Return False
    End Function
    Private Function calculate(ByVal operatorName As String, ByVal num1 As Single, ByVal num2 As Single) As Single
        If operatorName = "+" Then Return num1 + num2
        If operatorName = "-" Then Return num1 - num2
        If operatorName = "*" Then Return num1 * num2
        ' Single division by zero gives an infinity or NaN, and Mod by zero gives NaN, rather than
        ' an exception.
        If operatorName = "/" Then Return num1 / num2
        If operatorName = "^" Then Return Math.Pow(num1, num2)
        If operatorName = "%" Then Return num1 Mod num2
        ' error occured
        Return -999999999
    End Function
    ''' <summary>
    ''' Evaluates the RPN array with a string stack. Each result is pushed back as a string and
    ''' re-read with Val, which only takes "." as the decimal point.
    ''' </summary>
    Private Function evaluateResult(ByRef strings() As String) As Single
        Dim _returnValue As Double
        Dim a, b, c, d, e, f, g As Double
        Dim popped As String
        Dim i As Integer
        Dim st As New Stack(Of String)
        On Error GoTo err_
        For i = UBound(strings) To 0 Step -1                            ' scan input expression from left to right
            If isOperator(strings(i)) Then
                b = Val(st.Pop)
                ' The first pop is the right operand: for RPN 8 2 -, b = 2 and the result is 8 - 2
                ' = 6. calculate works in Single, so each binary result is rounded to Single
                ' precision.
                _returnValue = calculate(strings(i), Val(st.Pop), Val(b))
                st.Push(_returnValue)
            Else
                If isUnary(strings(i)) Then
                    strings(i) = UCase(strings(i))
                    popped = st.Pop
                    a = Val(popped)

                    If strings(i) = "SIN" Then
                        _returnValue = Math.Sin(a)
                    ElseIf strings(i) = "COS" Then
                        _returnValue = Math.Cos(a)
                    ElseIf strings(i) = "ABS" Then
                        _returnValue = Math.Abs(a)
                    ElseIf strings(i) = "TAN" Then
                        _returnValue = Math.Tan(a)
                    ElseIf strings(i) = "NEG" Then
                        _returnValue = -1.0 * a
                    ElseIf strings(i) = "SQRT" Then
                        _returnValue = Math.Sqrt(a)
                    ElseIf strings(i) = "ACOS" Then
                        _returnValue = Math.Acos(a)
                    ElseIf strings(i) = "ASIN" Then
                        _returnValue = Math.Asin(a)
                    ElseIf strings(i) = "ATAN" Then
                        _returnValue = Math.Atan(a)
                    ElseIf strings(i) = "EXP" Then
                        _returnValue = Math.Exp(a)
                    ElseIf strings(i) = "LOG" Then
                        _returnValue = Math.Log(a)
                    ElseIf strings(i) = "SQR" Then
                        _returnValue = Math.Pow(a, 2)       'SQR
                    ElseIf strings(i) = "COMMA" Then
                        _returnValue = a                    'this munction has two values in and pop
                    ElseIf strings(i) = "MIN" Then
                        popped = st.Pop
                        b = Val(popped)
                        _returnValue = Math.Min(a, b)       'MIN
                    ElseIf strings(i) = "MAX" Then
                        popped = st.Pop
                        b = Val(popped)
                        _returnValue = Math.Max(a, b)       'MAX
                    ElseIf strings(i) = "POW" Then
                        popped = st.Pop
                        b = Val(popped)
                        ' POW(2,3): a = 3 is the exponent and b = 2 the base, giving 8.
                        _returnValue = Math.Pow(b, a)
                    ElseIf strings(i) = "CPONSE" Then
                    ElseIf strings(i) = "SLOPE" Then                'slope = in1*(time-before)
                        ' SLOPE(c, e) at timeVar 8: SLOPE(2,5) gives 2 * (8 - 5) = 6. Before time
                        ' e it gives 0.
                        e = a               'a=time0
                        c = Val(st.Pop)             ' C= ov0
                        If timeVar.currentValue >= e Then
                            _returnValue = c * (timeVar.currentValue - e)
                        Else
                            _returnValue = 0.0
                        End If
                    ElseIf strings(i) = "JUMP1" Then
                        'time0 in a
                        e = a           'a=time0
                        c = Val(st.Pop)             ' C= ov0
                        ' The test is strictly greater, so when timeVar equals the time argument
                        ' JUMP1 still gives 0.
                        If timeVar.currentValue > e Then
                            _returnValue = c
                        Else
                            _returnValue = 0.0
                        End If
                    ElseIf strings(i) = "JUMP2" Then
                        e = a           ' a = time1
                        d = Val(st.Pop)      '  d = ov0
                        b = Val(st.Pop)      ' time0
                        c = Val(st.Pop)      ' in3
                        ' Arguments pop in reverse, so JUMP2(c, b, d, e) returns d when b < c,
                        ' else e: JUMP2(5,2,7,9) gives 7.
                        If b < c Then
                            _returnValue = d
                        Else
                            _returnValue = e
                        End If

                    ElseIf strings(i) = "RANGE" Then
                        e = a           ' a= in3
                        b = Val(st.Pop)      ' b=in2
                        c = Val(st.Pop)      ' c=in1
                        ' RANGE(c, b, e) clamps e to c..b, testing the upper bound first:
                        ' RANGE(0,10,12) gives 10 and RANGE(0,10,-3) gives 0.
                        If e > b Then
                            _returnValue = b
                        Else
                            If e < c Then
                                _returnValue = c
                            Else
                                _returnValue = e
                            End If
                        End If
                    ElseIf strings(i) = "SWITCH1" Then
                        e = a
                        d = Val(st.Pop)
                        c = Val(st.Pop)
                        b = Val(st.Pop)

                        ' SWITCH1(b, c, d, e) returns b when d >= e, else c: SWITCH1(1,2,5,3)
                        ' gives 1.
                        If d >= e Then
                            _returnValue = b
                        Else
                            _returnValue = c
                        End If
                    ElseIf strings(i) = "SWITCH2" Then
                        e = a
                        c = Val(st.Pop)          'c=value2
                        d = Val(st.Pop)      'd=value1
                        ' SWITCH2(d, c, e) returns d only when e is exactly 0.
                        If e = 0.0 Then
                            _returnValue = d ' value1
                        Else _returnValue = c       ' value2
                        End If
                    ElseIf strings(i) = "SWITCH3" Then
                        f = a
                        e = Val(st.Pop)
                        d = Val(st.Pop)
                        c = Val(st.Pop)
                        b = Val(st.Pop)
                        ' SWITCH3(b, c, d, e, f): with f = 0, d inside b..c (bounds included)
                        ' gives d, else e. Any other f swaps the two results.
                        If f = 0.0 Then                                    ' THIS SWITCH ONLY USED IN BOOLEANS
                            If d >= b And d <= c Then
                                _returnValue = d
                            Else
                                _returnValue = e
                            End If
                        Else
                            If d >= b And d <= c Then
                                _returnValue = e
                            Else
                                _returnValue = d
                            End If
                        End If
                    ElseIf strings(i) = "BCLIP" Then
                        g = a
                        e = Val(st.Pop)
                        d = Val(st.Pop)
                        c = Val(st.Pop)
                        ' BCLIP(c, d, e, g) with c = 10, d = 0, e = 4 gives rang = 10. Then g = 2
                        ' gives (10-4)/10*2 = 1.2 and g = -2 gives 4/10*-2 = -0.8. When c = d,
                        ' rang is 0 and the Double division yields an infinity or NaN instead of
                        ' raising.
                        Dim rang As Double = Math.Abs(c - d)

                        If g > 0.0 Then
                            _returnValue = ((c - e) / rang) * g
                        Else
                            If g < 0.0 Then
                                _returnValue = ((Math.Abs(e - d)) / rang) * g
                            Else
                                _returnValue = 0.0
                            End If
                        End If
                    End If
                    st.Push(_returnValue)
                Else
                    st.Push(strings(i))
                End If
            End If
        Next
        ' Only the top value is returned; anything left under it is dropped.
        _returnValue = st.Pop
        Return _returnValue
err_:
        MsgBox("ModuleFormRPN:" & System.Reflection.MethodInfo.GetCurrentMethod.Name & "::" & Err.Description)
        ' A function given too few values makes Pop raise on an empty stack. strings(i) names the
        ' function that was being applied.
        MsgBox("Evaluate Result: Please check Parameters of function: " & strings(i))
        psv.abort = True
    End Function
End Module
