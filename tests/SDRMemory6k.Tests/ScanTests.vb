Imports SDRMemory6k

''' <summary>
''' Runs the memory and frequency scan windows against live timers and watches, through Tuning,
''' which frequency a slice is on over time.
''' </summary>
Public Class ScanTests

    ''' <summary>
    ''' Names the environment variable the tests set to place a carrier, written as frequency=dBm,
    ''' and clear to take it away.
    ''' </summary>
    Private Const SIGNALS As String = "FLEXLIB_STANDIN_SIGNALS"

    <Fact>
    Public Sub MemoryScanStepsThroughTheGroupInFrequencyOrderSkippingLockedOutMemories()
        OnWindowThread(Sub()
                           Dim Main = StartProgram(NewDataFolder())
                           Try
                               ' The memories are added out of frequency order, with a locked-out
                               ' memory in the middle and one in another group, so order, lockout
                               ' and the group choice all show in what is tuned.
                               AddMemory("20m", "C", 14.3131, "USB")
                               AddMemory("20m", "A", 14.1212, "USB")
                               AddMemory("20m", "Locked", 14.2323, "USB", ScanLockout:=True)
                               AddMemory("20m", "B", 14.2525, "USB")
                               AddMemory("40m", "Other", 7.1717, "LSB")
                               Dim Scan = OpenMemoryScan(Main, "20m")
                               ' Set here so the reopened window can be checked for the same delay
                               ' at the end.
                               Scan.udScanDelay.Value = 0.8D

                               Using Log As New Tuning("A")
                                   Scan.btnStartStop.PerformClick()
                                   ' Pump lets the scan's timer run while the window's messages
                                   ' are handled.
                                   Pump(7)
                                   ' Memories A, B and C in rising frequency, with the locked
                                   ' memory and the 40m one absent, repeated so a sequence
                                   ' starting at any of them can be followed for several steps.
                                   Dim Cycle = {14.1212, 14.2525, 14.3131, 14.1212, 14.2525, 14.3131, 14.1212, 14.2525, 14.3131}
                                   ' The first entry is where the slice was before the scan, not a
                                   ' step of it.
                                   Dim Tuned = Log.Steps.Skip(1).ToList
                                   ' At least 4 steps means the wrap from C back to A is seen
                                   ' whatever memory the scan began on.
                                   Assert.True(Tuned.Count >= 4, "Tuned: " & String.Join(", ", Tuned))
                                   ' The scan's first memory is not assumed; the expected cycle is
                                   ' lined up on whatever was tuned first.
                                   Dim Start As Integer = Array.IndexOf(Cycle, Tuned(0))
                                   Assert.True(Start >= 0, "Tuned: " & String.Join(", ", Tuned))
                                   Assert.Equal(Cycle.Skip(Start).Take(Tuned.Count), Tuned)

                                   ' Switching to the frequency scan while a memory is being tuned closes this
                                   ' window, which tunes no more.
                                   Dim Seen As Integer = Log.Steps.Count
                                   Dim Switch As New System.Windows.Forms.Timer With {.Interval = 20}
                                   AddHandler Switch.Tick, Sub()
                                                               If Log.Steps.Count = Seen Then Exit Sub
                                                               ' The timer is disposed before the click so the
                                                               ' switch happens only once.
                                                               Switch.Dispose()
                                                               Main.tsbtnFrequencyScan.PerformClick()
                                                           End Sub
                                   Switch.Start()
                                   Pump(2)
                                   Assert.True(Global.SDRMemory6k.My.MyProject.Forms.frmFrequencyScan.Visible)
                                   ' No step may follow in the next 2 s, showing the memory scan
                                   ' ended when its window closed.
                                   Dim Count As Integer = Log.Steps.Count
                                   Pump(2)
                                   Assert.Equal(Count, Log.Steps.Count)
                               End Using
                               ' A new window shows the delay that was set.
                               Main.tsbtnMemoryScan.PerformClick()
                               Pump()
                               Assert.Equal(0.8D, Global.SDRMemory6k.My.MyProject.Forms.frmMemoryScan.udScanDelay.Value)
                           Finally
                               CloseProgram()
                           End Try
                       End Sub)
    End Sub

    <Fact>
    Public Sub MemoryScanHoldsOnAMemoryWhileItsSignalIsAboveTheThreshold()
        OnWindowThread(Sub()
                           Dim Main = StartProgram(NewDataFolder())
                           Try
                               AddMemory("20m", "A", 14.1414, "USB")
                               AddMemory("20m", "B", 14.2626, "USB")
                               AddMemory("20m", "C", 14.3434, "USB")
                               Dim Scan = OpenMemoryScan(Main, "20m")
                               ' A threshold of -100 puts the -60 dBm carrier 40 dB above it.
                               Scan.tbThreshold.Value = -100
                               ' A carrier 1 kHz above memory B, inside its USB passband.
                               Environment.SetEnvironmentVariable(SIGNALS, "14.2636=-60")

                               ' The carrier is removed after 3 s on memory B, and the signal bar
                               ' is read while it is there.
                               Using Log As New Tuning("A", SignalAt:=14.2626, ReleaseAfter:=3, Bar:=Scan.pbSignalLevel)
                                   Scan.btnStartStop.PerformClick()
                                   Pump(6)
                                   ' A stay of 3 s or more, far longer than one 0.1 s step, can
                                   ' only come from a hold on the signal.
                                   Assert.True(Log.LongestStay(14.2626) >= 3, "Stayed " & Log.LongestStay(14.2626) & " s on the signal")
                                   ' The bar shows the level above the minimum threshold: with the
                                   ' minimum at -127, -60 dBm shows as 67.
                                   Assert.Equal(CInt(-60 - ScanThresholdMinimum), Log.LevelShown)
                                   ' The signal has gone, so the scan goes on.
                                   Dim Tuned As Integer = Log.Steps.Count
                                   Pump(2)
                                   ' Steps grow after the carrier is gone, so the hold ends by
                                   ' itself.
                                   Assert.True(Log.Steps.Count > Tuned)
                               End Using
                               ' Stop ends a hold on a signal that stays.
                               Environment.SetEnvironmentVariable(SIGNALS, "14.2636=-60")
                               ' ReleaseAfter of 8 s is longer than the wait, so the carrier is
                               ' still there when Stop is pressed.
                               Using Log As New Tuning("A", SignalAt:=14.2626, ReleaseAfter:=8)
                                   ' Stop is pressed after a 2.5 s hold and must take effect
                                   ' within 1 s; -1, meaning it never did, fails the range too.
                                   Assert.InRange(SecondsToStop(Log, 14.2626, 2.5, Scan.btnStartStop, Scan.tmrScan), 0, 1)
                               End Using
                           Finally
                               ' Cleared here as well, so a failure partway cannot leave a carrier
                               ' for the next test.
                               Environment.SetEnvironmentVariable(SIGNALS, Nothing)
                               CloseProgram()
                           End Try
                       End Sub)
    End Sub

    <Fact>
    Public Sub FrequencyScanStepsFromTheLowToTheHighLimitOnTheChosenSliceAndWraps()
        OnWindowThread(Sub()
                           Dim Data As String = NewDataFolder()
                           Dim Main = StartProgram(Data)
                           Try
                               ' Slice B from 7.200 to 7.210 MHz in 2.5 kHz steps gives five
                               ' frequencies, both limits included.
                               Dim Scan = OpenFrequencyScan(Main, "B", "7.200", "7.210", 2.5D)
                               ' Slice A is recorded so the test can show the scan moves only the
                               ' chosen slice.
                               Dim SliceA As Double = SliceFrequency("A")

                               Using Log As New Tuning("B")
                                   Scan.btnStartStop.PerformClick()
                                   Pump(4)
                                   ' The scan climbs from 7.2 to 7.21 MHz, the high limit
                                   ' included, then starts again at 7.2.
                                   Assert.Equal({7.2, 7.2025, 7.205, 7.2075, 7.21, 7.2, 7.2025}, Log.Steps.Skip(1).Take(7))
                               End Using
                               Assert.Equal(SliceA, SliceFrequency("A"))

                               ' Closed by the switch to the memory scan, it saves its settings and
                               ' takes its step size and delay back when it opens again.
                               Main.tsbtnMemoryScan.PerformClick()
                               Pump()
                               Assert.True(Global.SDRMemory6k.My.MyProject.Forms.frmMemoryScan.Visible)
                               Dim Saved As New DataSet
                               ' The saved settings file is read as plain XML, apart from the
                               ' program's own loading.
                               Saved.ReadXml(Data & "SDRMemory6k_Settings.xml")
                               Assert.Equal(2.5!, CSng(Saved.Tables("Settings").Select("SettingName = 'FrequencyScanStepSize'")(0)("SettingValue")))
                               ' 0.1 is the delay OpenFrequencyScan set.
                               Assert.Equal(0.1!, CSng(Saved.Tables("Settings").Select("SettingName = 'FrequencyScanDelay'")(0)("SettingValue")))
                               Main.tsbtnFrequencyScan.PerformClick()
                               Pump()
                               Assert.Equal(2.5D, Global.SDRMemory6k.My.MyProject.Forms.frmFrequencyScan.udStepSize.Value)
                               Assert.Equal(0.1D, Global.SDRMemory6k.My.MyProject.Forms.frmFrequencyScan.udScanDelay.Value)
                           Finally
                               CloseProgram()
                           End Try
                       End Sub)
    End Sub

    <Fact>
    Public Sub FrequencyScanHoldsOnAFrequencyWhileItsSignalIsAboveTheThreshold()
        OnWindowThread(Sub()
                           Dim Main = StartProgram(NewDataFolder())
                           Try
                               ' 7.400 to 7.410 MHz in 5 kHz steps gives 7.400, 7.405 and 7.410.
                               Dim Scan = OpenFrequencyScan(Main, "B", "7.400", "7.410", 5D)
                               Scan.tbThreshold.Value = -100
                               ' A carrier 1 kHz above 7.405 MHz, inside the slice's USB passband there.
                               Environment.SetEnvironmentVariable(SIGNALS, "7.406=-60")

                               Using Log As New Tuning("B", SignalAt:=7.405, ReleaseAfter:=3, Bar:=Scan.pbSignalLevel)
                                   Scan.btnStartStop.PerformClick()
                                   Pump(5)
                                   Assert.True(Log.LongestStay(7.405) >= 3, "Stayed " & Log.LongestStay(7.405) & " s on the signal; tuned " & String.Join(", ", Log.Steps))
                                   ' Shown the same way as on the memory scan: -60 dBm less the
                                   ' minimum threshold.
                                   Assert.Equal(CInt(-60 - ScanThresholdMinimum), Log.LevelShown)
                                   Dim Tuned As Integer = Log.Steps.Count
                                   ' With three frequencies and short delays, one second is enough
                                   ' for the scan to move on once released.
                                   Pump(1)
                                   Assert.True(Log.Steps.Count > Tuned)
                               End Using
                               ' Stop ends a hold on a signal that stays.
                               Environment.SetEnvironmentVariable(SIGNALS, "7.406=-60")
                               Using Log As New Tuning("B", SignalAt:=7.405, ReleaseAfter:=8)
                                   ' The hold before Stop is shorter here, 1.5 s, but Stop still
                                   ' has to take effect within 1 s.
                                   Assert.InRange(SecondsToStop(Log, 7.405, 1.5, Scan.btnStartStop, Scan.tmrScan), 0, 1)
                               End Using
                           Finally
                               Environment.SetEnvironmentVariable(SIGNALS, Nothing)
                               CloseProgram()
                           End Try
                       End Sub)
    End Sub

    <Fact>
    Public Sub FrequencyScanDoesNotStartWithLimitsThatAreEqualReversedOrZero()
        OnWindowThread(Sub()
                           Dim Main = StartProgram(NewDataFolder())
                           Try
                               Dim Scan = OpenFrequencyScan(Main, "B", "7.500", "7.510", 5D)
                               Dim SliceB As Double = SliceFrequency("B")
                               ' Reversed limits, equal limits and a zero low limit, tried one
                               ' after another on the same window.
                               For Each Limits In {("7.510", "7.500"), ("7.500", "7.500"), ("0", "7.510")}
                                   Scan.txtLowLimit.Text = Limits.Item1
                                   Scan.txtHighLimit.Text = Limits.Item2
                                   ' As in OpenFrequencyScan, the window is given time to take the
                                   ' new limits before Start is pressed.
                                   Pump(0.5)
                                   Scan.btnStartStop.PerformClick()
                                   Pump(1)
                                   ' Slice B must not have moved, and the button must not read
                                   ' Stop, so the scan never started.
                                   Assert.Equal(SliceB, SliceFrequency("B"))
                                   Assert.NotEqual("Stop", Scan.btnStartStop.Text)
                               Next
                           Finally
                               CloseProgram()
                           End Try
                       End Sub)
    End Sub

    ''' <summary>
    ''' Opens the memory scan window from the main window and chooses the group to scan, one step
    ''' every 0.1 s plus the second SelectMemory waits.
    ''' </summary>
    Private Shared Function OpenMemoryScan(Main As frmSDRMemory6k, Group As String) As frmMemoryScan
        Main.tsbtnMemoryScan.PerformClick()
        Pump()
        Dim Scan = Global.SDRMemory6k.My.MyProject.Forms.frmMemoryScan
        Assert.True(Scan.Visible)
        ' Chosen by its text, so Group must be a name as AddMemory gave it.
        Scan.cboScanGroup.SelectedItem = Group
        Scan.udScanSpeed.Value = 0.1D
        Return Scan
    End Function

    ''' <summary>
    ''' Opens the frequency scan window from the main window and sets the slice, the limits (MHz)
    ''' and the step (kHz), one step every 0.3 s, then waits for the Start button to come on.
    ''' </summary>
    Private Shared Function OpenFrequencyScan(Main As frmSDRMemory6k, Slice As String, Low As String, High As String, StepSize As Decimal) As frmFrequencyScan
        Main.tsbtnFrequencyScan.PerformClick()
        Pump()
        Dim Scan = Global.SDRMemory6k.My.MyProject.Forms.frmFrequencyScan
        Assert.True(Scan.Visible)
        Scan.cboSlice.SelectedItem = Slice
        Scan.txtLowLimit.Text = Low
        Scan.txtHighLimit.Text = High
        Scan.udStepSize.Value = StepSize
        ' Read back later when the saved settings are checked.
        Scan.udScanDelay.Value = 0.1D
        Scan.udScanSpeed.Value = 0.3D
        Pump(0.5)
        Return Scan
    End Function

    ''' <summary>
    ''' Presses Stop once the slice has stayed Hold seconds on the held frequency At, and gives the
    ''' seconds from then until the scan's tick has ended (its timer is off while a tick runs).
    ''' </summary>
    Private Shared Function SecondsToStop(Log As Tuning, At As Double, Hold As Double, StartStop As Button, ScanTimer As System.Windows.Forms.Timer) As Double
        ' Stopped stays Nothing until Stop is pressed; once set, the watcher waits instead for the
        ' scan timer to be on again.
        Dim Stopped As Stopwatch = Nothing
        ' -1 is returned when Stop is never timed, which falls outside any range the tests accept.
        Dim Took As Double = -1
        Dim Watcher As New System.Windows.Forms.Timer With {.Interval = 20}
        AddHandler Watcher.Tick, Sub()
                                     If Stopped Is Nothing Then
                                         If Log.LongestStay(At) >= Hold Then StartStop.PerformClick() : Stopped = Stopwatch.StartNew
                                     ElseIf ScanTimer.Enabled Then
                                         Took = Stopped.Elapsed.TotalSeconds
                                         ' The watcher disposes itself once it has a time, so
                                         ' Pump(9) is only an upper bound.
                                         Watcher.Dispose()
                                     End If
                                 End Sub
        Watcher.Start()
        Pump(9)
        Return Took
    End Function

    ''' <summary>
    ''' Watches where a slice is tuned, every 20 ms, and takes the signal away once the slice has
    ''' stayed ReleaseAfter seconds on SignalAt; until then it reads the level that Bar shows there.
    ''' </summary>
    Private NotInheritable Class Tuning
        Implements IDisposable

        ''' <summary>
        ''' The frequencies in the order tuned, rounded to 1 Hz; the first is where the slice was.
        ''' </summary>
        Friend ReadOnly Steps As New List(Of Double)
        ''' <summary>
        ''' For each frequency, the longest time in seconds the slice has stayed on it.
        ''' </summary>
        Private ReadOnly Stays As New Dictionary(Of Double, Double)
        Private ReadOnly Sampler As New System.Windows.Forms.Timer With {.Interval = 20}
        ''' <summary>
        ''' Time since the slice last changed frequency.
        ''' </summary>
        Private ReadOnly Since As Stopwatch = Stopwatch.StartNew
        ''' <summary>
        ''' The last bar value read on SignalAt while a carrier was set.
        ''' </summary>
        Friend LevelShown As Integer

        Friend Sub New(Slice As String, Optional SignalAt As Double = 0, Optional ReleaseAfter As Double = 0, Optional Bar As ProgressBar = Nothing)
            ' Rounding to 6 decimals in MHz (1 Hz) makes exact comparison with values such as
            ' 14.2626 dependable.
            Steps.Add(Math.Round(SliceFrequency(Slice), 6))
            AddHandler Sampler.Tick, Sub()
                                         Dim f As Double = Math.Round(SliceFrequency(Slice), 6)
                                         ' Only a change from the last entry is added, so a later
                                         ' visit to the same frequency is a new step, as the wrap
                                         ' checks need.
                                         If f <> Steps.Last Then Steps.Add(f) : Since.Restart()
                                         ' Max keeps the longest of several visits rather than the
                                         ' latest.
                                         Stays(f) = Math.Max(LongestStay(f), Since.Elapsed.TotalSeconds)
                                         ' The bar is read only while the carrier is set, so a
                                         ' value after release does not replace the level of the
                                         ' signal.
                                         If f = SignalAt AndAlso Bar IsNot Nothing AndAlso Environment.GetEnvironmentVariable(SIGNALS) IsNot Nothing Then LevelShown = Bar.Value
                                         ' Clearing the variable takes the carrier away, letting
                                         ' the scan move off the held frequency.
                                         If f = SignalAt AndAlso Since.Elapsed.TotalSeconds >= ReleaseAfter Then Environment.SetEnvironmentVariable(SIGNALS, Nothing)
                                     End Sub
            Sampler.Start()
        End Sub

        ''' <summary>
        ''' The longest time in seconds the slice stayed on f.
        ''' </summary>
        Friend Function LongestStay(f As Double) As Double
            ' A frequency never visited counts as 0 seconds.
            Return If(Stays.ContainsKey(f), Stays(f), 0)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            ' Disposing stops the sampler, so it cannot go on clearing a carrier that the next
            ' Tuning is meant to see.
            Sampler.Dispose()
        End Sub

    End Class

End Class
