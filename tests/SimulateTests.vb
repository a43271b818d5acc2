''' <summary>
''' Runs small models through Simulate, or the example through SimulateExample, and checks the
''' printed table through Row. In each row the first cell is Time and the rest are the print
''' variables in order. A model is a list of lines of the form kind, definition. The tests cover
''' re-simulation settings, operator precedence, built-in functions, previous values, lookup tables
''' and delays. Each test returns early when RunInChild reports true.
''' </summary>
Public Class SimulateTests
    <Fact>
    Public Sub ReSimulateFollowsStepsDecimalsAndWidth()
        If RunInChild(Me) Then Return
        Dim sim = SimulateExample()
        ' With five steps, no decimals and eight-wide columns, the output is a header plus rows
        ' for times 0 to 5, seven items, and IMMIGRANTS is cut to eight characters.
        sim.yearCombo.SelectedItem = 5
        sim.decimalCombo.SelectedItem = "0"
        sim.spaceWidthCombo.SelectedItem = "8"
        sim.simulateButton.PerformClick()

        Assert.Equal(7, sim.Output.Items.Count)
        Assert.Equal("Time     POP      BIRTHS   DEATHS   IMMIGRAN ", sim.Output.Items(0))
        ' With no decimals, each value in row 2 is shown as a whole number.
        Assert.Equal({"2", "113", "11", "4", "0"}, Row(2))
    End Sub

    <Fact>
    Public Sub MainMenuReturnsToTheMainScreen()
        If RunInChild(Me) Then Return
        SimulateExample()
        Screens.topForm.SimToolStripMenuItem.PerformClick()

        Dim open = Application.OpenForms.Cast(Of Form).Select(Function(f) f.Name).ToArray()
        Assert.Contains("mainForm", open)
        Assert.DoesNotContain("simulateForm", open)
        Assert.False(Screens.topForm.SimToolStripMenuItem.Enabled)
    End Sub

    <Fact>
    Public Sub RandomNumbersFollowTheirDistributions()
        If RunInChild(Me) Then Return
        ' With 400 steps each series holds 401 values, time 0 included. The spread is the sample
        ' standard deviation, dividing by n - 1.
        Simulate("CONS, SIMSTEPS=400", "CONS, DT=1", "AFUN, R2=RNUM2(10, 2)", "AFUN, R1=RNUM1()", "PRINT, R2, R1")
        Dim r2 = SimSim.Module1.printVariables(0).historicData
        Dim r1 = SimSim.Module1.printVariables(1).historicData
        Dim mean = r2.Average()
        Dim spread = Math.Sqrt(r2.Sum(Function(v) (v - mean) ^ 2) / (r2.Length - 1))

        Assert.Equal(401, r2.Length)
        ' The ranges leave room for sampling noise around a mean of 10 and a spread of 2, and more
        ' than 300 distinct values shows that a new number is drawn at most steps.
        Assert.InRange(mean, 9.4, 10.6)
        Assert.InRange(spread, 1.5, 2.5)
        Assert.True(r2.Distinct().Count() > 300)
        Assert.All(r1, Sub(v) Assert.InRange(v, -0.5, 0.5))
        Assert.True(r1.Distinct().Count() > 300)
    End Sub

    <Fact>
    Public Sub OperatorsKeepPrecedenceAndLeftAssociation()
        If RunInChild(Me) Then Return
        Simulate("CONS, SIMSTEPS=1", "CONS, DT=1", "CONS, X=3",
                 "AFUN, P1=2+3*4", "AFUN, P2=2^3^2", "AFUN, P3=10-4-3", "AFUN, P4=7%2*3",
                 "AFUN, P5=-X+10", "AFUN, P6=(1+2)*(X-5)", "AFUN, P7=MAX(2+3, 4)", "PRINT, P1, P2, P3, P4, P5, P6, P7")
        ' Traced: 2+3*4=14; 2^3^2=64, read as (2^3)^2; 10-4-3=3; 7%2*3=1, the remainder of 7 by
        ' 2*3; -3+10=7; 3*(3-5)=-6; MAX(5,4)=5.
        Assert.Equal({"0", "14", "64", "3", "1", "7", "-6", "5"}, Row(0))
    End Sub

    <Fact>
    Public Sub UnaryFunctionsGiveTheirValues()
        If RunInChild(Me) Then Return
        Simulate("CONS, SIMSTEPS=8", "CONS, DT=1",
                 "AFUN, U1=SIN(0)+COS(0)+TAN(0)", "AFUN, U2=ABS(-2)+SQRT(16)+SQR(3)", "AFUN, U3=EXP(0)+LOG(1)+NEG(5)",
                 "AFUN, U4=ASIN(0)+ACOS(1)+ATAN(0)", "AFUN, U5=MIN(3,5)*10+MAX(3,5)", "AFUN, U6=POW(2,3)",
                 "AFUN, U7=SLOPE(2,5)", "AFUN, U8=JUMP1(4,3)", "AFUN, U9=JUMP2(5,2,7,9)",
                 "AFUN, U10=RANGE(0,10,12)", "AFUN, U11=RANGE(0,10,-3)", "AFUN, U12=SWITCH1(1,2,5,3)",
                 "AFUN, U13=SWITCH2(4,6,0)", "AFUN, U14=SWITCH3(0,10,5,7,0)", "AFUN, U15=BCLIP(10,0,4,2)",
                 "PRINT, U1, U2, U3, U4, U5, U6, U7, U8, U9, U10, U11, U12, U13, U14, U15")
        ' At time 0: U2 is 2+4+9=15, so SQR squares; U3 is 1+0-5=-4; U5 is 3*10+5=35; RANGE clips
        ' 12 to 10 and -3 to 0; SLOPE and JUMP1 are still 0.
        Assert.Equal({"0", "1", "15", "-4", "0", "35", "8", "0", "0", "7", "10", "0", "1", "4", "5", "1.2"}, Row(0))
        ' SLOPE rises by 2 a step from time 5; JUMP1 gives 4 once time is past 3.
        Assert.Equal({"0", "4"}, {Row(3)(7), Row(4)(8)})
        ' By time 8 SLOPE has risen for three steps past 5, and 3 × 2 = 6.
        Assert.Equal("6", Row(8)(7))
    End Sub

    <Fact>
    Public Sub PreviousValuesLagOneStep()
        If RunInChild(Me) Then Return
        ' The level's formula goes on in a continuation line; its names keep their underscores.
        Simulate("CONS, SIMSTEPS=3", "CONS, DT=1", "IFUN, N_1=0", "LFUN, N_1=N_1.A _", "+1", "AFUN, PREV=N_1.A*10", "PRINT, N_1, PREV")
        ' PREV reads the previous value of N_1, so it is empty at time 0 and then trails by one
        ' step: N_1 was 2 at time 2, so PREV is 20 at time 3.
        Assert.Equal({"0", "0", ""}, Row(0))
        Assert.Equal({"1", "1", "0"}, Row(1))
        Assert.Equal({"3", "3", "20"}, Row(3))
    End Sub

    <Fact>
    Public Sub LookupTablesInterpolateAndHoldTheirEnds()
        If RunInChild(Me) Then Return
        Simulate("CONS, SIMSTEPS=1", "CONS, DT=1", "CONS, LOW=-5", "CONS, MID=5", "CONS, AT=10", "CONS, HIGH=30",
                 "TABLE, TBL, Y=X{0/1, 10/5, 20/6}",
                 "AFUN, T1=TBL(LOW)", "AFUN, T2=TBL(MID)", "AFUN, T3=TBL(AT)", "AFUN, T4=TBL(HIGH)", "AFUN, T5=2*TBL(MID)+1", "PRINT, T1, T2, T3, T4, T5")
        ' TBL passes through the points (0,1), (10,5) and (20,6): -5 holds the first end at 1, 5
        ' lies halfway between the first two points at 3, 10 hits 5 exactly, 30 holds the last end
        ' at 6, and 2*3+1=7.
        Assert.Equal({"0", "1", "3", "5", "6", "7"}, Row(0))
    End Sub

    <Fact>
    Public Sub BuildFunctionsStepThroughTime()
        If RunInChild(Me) Then Return
        ' In the expected rows, BEAT(3, 2, 2) is 3 at times 2 and 4 and 0 otherwise, SAMPLE holds
        ' 7 until time 3 and 3 after it, and DLEV1 with delay 2 closes half the remaining gap each
        ' step: 5, 7.5, 8.75.
        Simulate("CONS, SIMSTEPS=6", "CONS, DT=1", "AFUN, IN=JUMP1(10,1)", "AFUN, B=BEAT(3, 2, 2)", "AFUN, S=SAMPLE(TIME, 3, 7)",
                 "AFUN, D1=DLEV1(IN, 2)", "AFUN, D3=DLEV3(IN, 3)", "AFUN, R1=DRATE1(IN, 2)", "AFUN, R3=DRATE3(IN, 3)",
                 "AFUN, K1=DLEV1(4, 2)", "AFUN, K3=DLEV3(4, 3)", "PRINT, IN, B, S, D1, D3, R1, R3, K1, K3")
        ' The input steps from 0 to 10 at time 2. DLEV1 and DLEV3 read its previous value, DRATE1
        ' and DRATE3 its current one; the third-order ones pass it on one stage a step.
        Dim expected = {
            ({"0", "0", "7", "0", "0", "0", "0"}),
            ({"0", "0", "7", "0", "0", "0", "0"}),
            ({"10", "3", "7", "0", "0", "0", "0"}),
            ({"10", "0", "3", "5", "0", "5", "0"}),
            ({"10", "3", "3", "7.5", "0", "7.5", "0"}),
            ({"10", "0", "3", "8.75", "10", "8.75", "10"})}
        ' A second delay call in a model starts at its own input, steady at 4.
        For s = 0 To 5
            ' Skip(1) drops the Time cell, leaving the seven traced columns followed by K1 and K3.
            Assert.Equal(expected(s).Concat({"4", "4"}), Row(s).Skip(1).ToArray())
        Next
    End Sub
End Class
