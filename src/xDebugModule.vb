''' <summary>
''' Times the data load of the active workbook under five period settings, from yearly to daily, and
''' shows each duration in seconds. One evefile and one options object are reused, so only the
''' calculation type differs between runs. Each run uses a new Calculation, and the earlier one is
''' released and collected before the next timing starts.
''' </summary>
Module xDebugModule

    Public Sub DoSpeedTest()
        Dim calc As Calculation
        Dim startTime As Date
        Dim stopTime As Date
        Dim localfile As EVEngine.evefile
        ' These options stay fixed for all five runs: Actuals and historical are off, and
        ' silenceRollups is on.
        Dim options As New CalculationOptions
        options.Actuals = False
        options.historical = False
        options.silenceRollups = True

        If MsgBox("Are you sure you want to run a SpeedTest?", vbYesNo) = vbNo Then Exit Sub

        localfile = New EVEngine.evefile
        localfile.SetupBook(ExcelApp.ActiveWorkbook)

        options.calculationtype.setCalculation(periodCalculations.CalculationType.Yearly)
        calc = New Calculation()
        ' Only the LoadData call lies between the two Now readings, so the time spent in the
        ' message box is not measured. DateDiff reports whole seconds.
        startTime = Now
        calc.LoadData(localfile, options, Nothing, False)
        stopTime = Now
        MsgBox("loaddata1 " & DateDiff(DateInterval.Second, startTime, stopTime) & "seconds")
        calc = Nothing
        ' Collects, waits for finalizers, then collects again. This reclaims objects released by
        ' finalizers from the last run as well, so they do not count in the next timing.
        System.GC.Collect()
        System.GC.WaitForPendingFinalizers()
        System.GC.Collect()
        System.GC.WaitForPendingFinalizers()

        options.calculationtype.setCalculation(periodCalculations.CalculationType.Quarterly)
        calc = New Calculation()
        startTime = Now
        calc.LoadData(localfile, options, Nothing, False)
        stopTime = Now
        MsgBox("loaddata2 " & DateDiff(DateInterval.Second, startTime, stopTime) & "seconds")
        calc = Nothing
        System.GC.Collect()
        System.GC.WaitForPendingFinalizers()
        System.GC.Collect()
        System.GC.WaitForPendingFinalizers()

        options.calculationtype.setCalculation(periodCalculations.CalculationType.Monthly)
        calc = New Calculation()
        startTime = Now
        calc.LoadData(localfile, options, Nothing, False)
        stopTime = Now
        MsgBox("loaddata3 " & DateDiff(DateInterval.Second, startTime, stopTime) & "seconds")
        calc = Nothing
        System.GC.Collect()
        System.GC.WaitForPendingFinalizers()
        System.GC.Collect()
        System.GC.WaitForPendingFinalizers()

        options.calculationtype.setCalculation(periodCalculations.CalculationType.Weekely)
        calc = New Calculation()
        startTime = Now
        calc.LoadData(localfile, options, Nothing, False)
        stopTime = Now
        MsgBox("loaddata4 " & DateDiff(DateInterval.Second, startTime, stopTime) & "seconds")
        calc = Nothing
        System.GC.Collect()
        System.GC.WaitForPendingFinalizers()
        System.GC.Collect()
        System.GC.WaitForPendingFinalizers()

        options.calculationtype.setCalculation(periodCalculations.CalculationType.Daily)
        calc = New Calculation()
        startTime = Now
        calc.LoadData(localfile, options, Nothing, False)
        stopTime = Now
        MsgBox("loaddata5 " & DateDiff(DateInterval.Second, startTime, stopTime) & "seconds")
        ' The daily run skips the collection and calls clearCursor and clearDisplayUpdates
        ' instead.
        clearCursor()
        clearDisplayUpdates()

    End Sub
End Module
