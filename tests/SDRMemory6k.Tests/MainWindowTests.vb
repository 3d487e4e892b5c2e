Imports System.Reflection
Imports Flex.Smoothlake.FlexLib
Imports SDRMemory6k

''' <summary>
''' Each test writes its memories into a fresh data folder before StartProgram, so the program reads
''' them at start rather than through its windows; the helpers at the end read the grid, the group
''' buttons, the row tooltip and the saved settings file.
''' </summary>
Public Class MainWindowTests

    ' ---- Job 2: group buttons ----

    <Fact>
    Public Sub ChoosingAGroupFiltersTheGridAndIsChosenAgainAtTheNextStart()
        OnWindowThread(Sub()
                           Dim Data As String = NewDataFolder()
                           Dim ds As New dsSDRMemory6k
                           AddMemory(ds, "20m", "Net", 14.25, "USB")
                           AddMemory(ds, "40m", "Rag", 7.15, "LSB")
                           AddMemory(ds, "40m", "Net", 7.08, "LSB")
                           ' Written before the start, so the program loads three memories, two of
                           ' them in 40m.
                           WriteMemories(Data, ds)

                           Dim Main = StartProgram(Data)
                           Try
                               GroupButton(Main, "40m").PerformClick()
                               ' GridGroups reads cell 0 of every row, so two "40m" entries mean
                               ' both 40m memories are shown and the 20m Net is filtered out.
                               Assert.Equal({"40m", "40m"}, GridGroups(Main))
                               ' Closing and starting again from the same data folder is what
                               ' checks that the chosen group is stored and chosen again.
                               CloseProgram()

                               Main = StartProgram(Data)
                               Assert.Equal({"40m", "40m"}, GridGroups(Main))
                               ' LightBlue is the colour the chosen group's button is expected to
                               ' carry after the restart.
                               Assert.Equal(Color.LightBlue, GroupButton(Main, "40m").BackColor)
                           Finally
                               CloseProgram()
                           End Try
                       End Sub)
    End Sub

    ''' <summary>
    ''' A group name with a quote, and two names alike in their first 10 letters (the button text),
    ''' each show only their own memories; ALL shows every memory again.
    ''' </summary>
    <Fact>
    Public Sub EachGroupButtonShowsOnlyItsGroupWhateverItsName()
        OnWindowThread(Sub()
                           Dim Data As String = NewDataFolder()
                           Dim ds As New dsSDRMemory6k
                           AddMemory(ds, "Ham's net", "Sunday", 3.6, "LSB")
                           AddMemory(ds, "Repeaters North", "Hill", 145.6, "FM")
                           AddMemory(ds, "Repeaters South", "Coast", 145.75, "FM")
                           WriteMemories(Data, ds)

                           Dim Main = StartProgram(Data)
                           Try
                               ' GroupButton matches on ToolTipText and demands exactly one match,
                               ' so each button has to carry its full group name there, quote
                               ' included.
                               For Each Group In {"Ham's net", "Repeaters North", "Repeaters South"}
                                   GroupButton(Main, Group).PerformClick()
                                   Assert.Equal({Group}, GridGroups(Main))
                               Next
                               ' After tsbtn0 is clicked the grid counts all three memories again.
                               Main.tsGroups.Items("tsbtn0").PerformClick()
                               Assert.Equal(3, GridGroups(Main).Length)
                           Finally
                               CloseProgram()
                           End Try
                       End Sub)
    End Sub

    <Fact>
    Public Sub AChosenGroupThatNoLongerHasMemoriesGivesAllAtTheNextStart()
        OnWindowThread(Sub()
                           Dim Data As String = NewDataFolder()
                           Dim ds As New dsSDRMemory6k
                           AddMemory(ds, "20m", "Net", 14.25, "USB")
                           ' Gone keeps the 6m row so it can be deleted from ds after the program
                           ' has stored 6m as its chosen group.
                           Dim Gone = AddMemory(ds, "6m", "Beacon", 50.08, "CW")
                           WriteMemories(Data, ds)

                           Dim Main = StartProgram(Data)
                           Try
                               GroupButton(Main, "6m").PerformClick()
                               CloseProgram()
                               ' The row is deleted and the file written again only after
                               ' CloseProgram, so the next start finds a chosen group that has no
                               ' memories.
                               Gone.Delete()
                               WriteMemories(Data, ds)

                               Main = StartProgram(Data)
                               Assert.Equal({"20m"}, GridGroups(Main))
                               ' With 6m gone, the grid shows only 20m, and tsbtn0 carries the
                               ' chosen colour, LightBlue.
                               Assert.Equal(Color.LightBlue, Main.tsGroups.Items("tsbtn0").BackColor)
                           Finally
                               CloseProgram()
                           End Try
                       End Sub)
    End Sub

    ' ---- Job 3: selecting a memory tunes the active slice ----

    <Fact>
    Public Sub ClickingARowTunesTheActiveSliceToItsMemory()
        OnWindowThread(Sub()
                           Dim Data As String = NewDataFolder()
                           WriteMemories(Data, RepeaterMemory())
                           Dim Main = StartProgram(Data)
                           Try
                               ' Frequency and RF power are set to values the memory does not
                               ' hold, so any tuned value can only come from the click.
                               SSDR.MyRadio.ActiveSlice.Freq = 1.9
                               SSDR.MyRadio.RFPower = 75
                               ' ErrorBoxes clicks OK on any message box raised during the click
                               ' and keeps its caption, so an error while tuning shows as a
                               ' non-empty Captions instead of a blocked test.
                               Using Boxes As New ErrorBoxes
                                   ClickRow(Main, 0, MouseButtons.Left)
                                   Assert.Empty(Boxes.Captions)
                               End Using
                               Dim Slice As Slice = SSDR.MyRadio.ActiveSlice
                               Assert.Equal(145.65, Slice.Freq)
                               Assert.Equal("FM", Slice.DemodMode)
                               ' The filter edges are compared as one pair, so a failure shows
                               ' both.
                               Assert.Equal({-5000, 5000}, {Slice.FilterLow, Slice.FilterHigh})
                               Assert.Equal(FMTXOffsetDirection.Down, Slice.RepeaterOffsetDirection)
                               Assert.Equal(0.6, Slice.FMRepeaterOffsetFreq)
                               Assert.Equal(FMToneMode.CTCSS_TX, Slice.ToneMode)
                               Assert.Equal("88.5", Slice.FMToneValue)
                               Assert.True(Slice.SquelchOn)
                               Assert.Equal(35, Slice.SquelchLevel)
                               Assert.Equal("FM Repeater", SSDR.MyRadio.ProfileTXSelection)
                               Assert.Equal("Headset", SSDR.MyRadio.ProfileMICSelection)
                               ' Bandwidth 0.08 comes from the memory's PanadapterBandwidth, and
                               ' the centre is expected to follow the tuned frequency, 145.65.
                               Assert.Equal(0.08, Slice.Panadapter.Bandwidth)
                               Assert.Equal(145.65, Slice.Panadapter.CenterFreq)
                               Assert.Equal(75, SSDR.MyRadio.RFPower)   ' CanChangeTXpower is off
                           Finally
                               CloseProgram()
                           End Try
                       End Sub)
    End Sub

    <Fact>
    Public Sub EnterInTheGridTunesTheActiveSliceToTheCurrentRow()
        OnWindowThread(Sub()
                           Dim Data As String = NewDataFolder()
                           Dim ds As New dsSDRMemory6k
                           AddMemory(ds, "40m", "Rag", 7.15, "LSB")
                           AddMemory(ds, "20m", "Net", 14.25, "USB")
                           WriteMemories(Data, ds)
                           Dim Main = StartProgram(Data)
                           Try
                               ' Row 0 holds the memory at 7.15 MHz, as the checks below expect;
                               ' the grid gets focus so the key reaches it.
                               Main.gridMemories.CurrentCell = Main.gridMemories.Rows(0).Cells(0)
                               Main.gridMemories.Focus()
                               SSDR.MyRadio.ActiveSlice.Freq = 1.9
                               Using Boxes As New ErrorBoxes
                                   ' PressKey sends a real key to the focused window, so Enter
                                   ' goes through the grid's own key handling rather than a direct
                                   ' call.
                                   PressKey(Main, "Return")
                                   Assert.Empty(Boxes.Captions)
                               End Using
                               Assert.Equal(7.15, SSDR.MyRadio.ActiveSlice.Freq)
                               Assert.Equal("LSB", SSDR.MyRadio.ActiveSlice.DemodMode)
                               ' With no current row, Enter tunes nothing and throws nothing.
                               Main.gridMemories.CurrentCell = Nothing
                               Dim Thrown As Exception = Nothing
                               ' An exception from a window event handler goes to
                               ' Application.ThreadException rather than to this test, so it is
                               ' caught there and checked afterwards.
                               Dim Catcher As Threading.ThreadExceptionEventHandler = Sub(o, ex) Thrown = ex.Exception
                               AddHandler Application.ThreadException, Catcher
                               PressKey(Main, "Return")
                               ' Removed right after the key, so the handler does not outlive this
                               ' test.
                               RemoveHandler Application.ThreadException, Catcher
                               Assert.Null(Thrown)
                               Assert.Equal(7.15, SSDR.MyRadio.ActiveSlice.Freq)
                           Finally
                               CloseProgram()
                           End Try
                       End Sub)
    End Sub

    <Fact>
    Public Sub SelectingAMemorySetsItsRFPowerWhenCanChangeTXpowerIsSet()
        OnWindowThread(Sub()
                           Dim Data As String = NewDataFolder()
                           Dim ds As New dsSDRMemory6k
                           ' RFPower 5 is set on the row AddMemory returns, before WriteMemories,
                           ' so it is in the saved file the program loads.
                           AddMemory(ds, "20m", "QRP", 14.06, "CW").RFPower = 5
                           WriteMemories(Data, ds)
                           Dim Main = StartProgram(Data)
                           Try
                               SSDR.MyRadio.RFPower = 100
                               ' CanChangeTXpower is switched on after the start; the click then
                               ' moves the power from 100 to the memory's 5.
                               CanChangeTXpower = True
                               ClickRow(Main, 0, MouseButtons.Left)
                               Assert.Equal(5, SSDR.MyRadio.RFPower)
                           Finally
                               CloseProgram()
                           End Try
                       End Sub)
    End Sub

    ''' <summary>
    ''' The grid shows one group sorted by frequency, so its row numbers are not the table's: a
    ''' click and a tooltip on a row both use the memory shown in that row.
    ''' </summary>
    <Fact>
    Public Sub ARowClickAndItsTooltipUseTheMemoryShownInThatRow()
        OnWindowThread(Sub()
                           Dim Data As String = NewDataFolder()
                           Dim ds As New dsSDRMemory6k
                           AddMemory(ds, "20m", "Net", 14.25, "USB")
                           AddMemory(ds, "40m", "Rag", 7.15, "LSB")
                           AddMemory(ds, "40m", "Morning", 7.08, "CW")
                           WriteMemories(Data, ds)
                           Dim Main = StartProgram(Data)
                           Try
                               ' With 40m chosen, Morning at 7.08 MHz comes before Rag at 7.15 MHz
                               ' though it was added later, so row 0 and the table's first 40m row
                               ' are different memories.
                               GroupButton(Main, "40m").PerformClick()
                               ClickRow(Main, 0, MouseButtons.Left)
                               Assert.Equal(7.08, SSDR.MyRadio.ActiveSlice.Freq)
                               Assert.Contains("Description:  Morning", Tooltip(Main, 0))
                           Finally
                               CloseProgram()
                           End Try
                       End Sub)
    End Sub

    ' ---- Job 11: exit ----

    <Fact>
    Public Sub ExitSavesTheWindowBoundsAndSettings()
        OnWindowThread(Sub()
                           Dim Data As String = NewDataFolder()
                           Dim Main = StartProgram(Data)
                           Try
                               ' These bounds differ from the window's own, so the setting read
                               ' back can only come from the save on exit; it is compared as the
                               ' Rectangle's ToString text.
                               Main.Bounds = New Rectangle(100, 150, 824, 400)
                               MinimizeOnSelect = True
                               ' Exit goes through the toolbar button, and Pump lets the close
                               ' finish before the disposed check.
                               Main.tsbtnExit.PerformClick()
                               Pump()
                               Assert.True(Main.IsDisposed)
                               Assert.Equal(New Rectangle(100, 150, 824, 400).ToString, SavedSetting(Data, "MainWindowBounds"))
                               Assert.Equal("True", SavedSetting(Data, "MinimizeOnSelect"))
                           Finally
                               CloseProgram()
                           End Try
                       End Sub)
    End Sub

    <Fact>
    Public Sub CloseWhenSmartSDRClosesEndsTheProgramWhenSmartSDRStops()
        OnWindowThread(Sub()
                           Dim Main = StartProgram(NewDataFolder())
                           Try
                               ' CloseWithSmartSDR is set only after the start; the test then
                               ' pumps for up to 5 seconds, waiting for the main window to be
                               ' disposed.
                               CloseWithSmartSDR = True
                               StopSmartSDR()
                               PumpUntil(Function() Main.IsDisposed, 5)
                               Assert.True(Main.IsDisposed)
                           Finally
                               CloseProgram()
                           End Try
                       End Sub)
    End Sub

    <Fact>
    Public Sub WithoutCloseWhenSmartSDRClosesTheProgramKeepsRunningWhenSmartSDRStops()
        OnWindowThread(Sub()
                           Dim Main = StartProgram(NewDataFolder())
                           Try
                               StopSmartSDR()
                               ' Pumping for a while gives the program time to react to the stop
                               ' before Visible is checked.
                               Pump(1)
                               Assert.True(Main.Visible)
                           Finally
                               CloseProgram()
                           End Try
                       End Sub)
    End Sub

    ' ---- Job 12: row tooltip ----

    <Fact>
    Public Sub TheRowTooltipShowsTheMemorysGroupNameFrequencyAndMode()
        OnWindowThread(Sub()
                           Dim Data As String = NewDataFolder()
                           Dim ds As New dsSDRMemory6k
                           AddMemory(ds, "40m", "Rag chew", 7.15, "LSB")
                           WriteMemories(Data, ds)
                           Dim Main = StartProgram(Data)
                           Try
                               ' The frequency is shown with six decimals (7.15 as 7.150000), and
                               ' every line, the last one too, ends in vbCrLf.
                               Assert.Equal("Group:  40m" & vbCrLf &
                                            "Description:  Rag chew" & vbCrLf &
                                            "RX Frequency:  7.150000 MHz" & vbCrLf &
                                            "Mode:  LSB" & vbCrLf, Tooltip(Main, 0))
                           Finally
                               CloseProgram()
                           End Try
                       End Sub)
    End Sub

    ' ---- helpers ----

    ''' <summary>
    ''' One FM repeater memory whose every tuned value differs from the stand-in slice's.
    ''' </summary>
    Private Shared Function RepeaterMemory() As dsSDRMemory6k
        ' m is the row AddMemory returns; each value set on it is one that
        ' ClickingARowTunesTheActiveSliceToItsMemory checks on the slice or the radio.
        Dim ds As New dsSDRMemory6k
        Dim m = AddMemory(ds, "2m", "Repeater", 145.65, "FM")
        m.OffsetDirection = FMTXOffsetDirection.Down
        m.RepeaterOffset = 0.6
        m.ToneMode = FMToneMode.CTCSS_TX
        m.ToneValue = "88.5"
        m.RXFilterLow = -5000
        m.RXFilterHigh = 5000
        m.SquelchOn = True
        m.SquelchLevel = 35
        m.TXprofile = "FM Repeater"
        m.MicProfile = "Headset"
        m.PanadapterBandwidth = 0.08
        Return ds
    End Function

    ''' <summary>
    ''' Returns cell 0 of each grid row as text, in the grid's display order; the tests read it as
    ''' the row's group.
    ''' </summary>
    Private Shared Function GridGroups(Main As frmSDRMemory6k) As String()
        Return Main.gridMemories.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)).ToArray
    End Function

    ''' <summary>
    ''' Like "tsbtn*" limits the search to the group buttons, and Single throws when none or more
    ''' than one match, so a missing or doubled group button fails the test.
    ''' </summary>
    Private Shared Function GroupButton(Main As frmSDRMemory6k, Group As String) As ToolStripItem
        Return Main.tsGroups.Items.Cast(Of ToolStripItem).Single(Function(b) b.Name Like "tsbtn*" AndAlso b.ToolTipText = Group)
    End Function

    ''' <summary>
    ''' The tooltip the grid shows for a row when the mouse enters its first cell.
    ''' </summary>
    Private Shared Function Tooltip(Main As frmSDRMemory6k, Row As Integer) As String
        ' RaiseGridEvent raises OnCellMouseEnter for column 0 of Row as if the mouse had entered
        ' it; the tooltip is then read back from the whole grid, where the form sets it.
        RaiseGridEvent(Main.gridMemories, "OnCellMouseEnter", New DataGridViewCellEventArgs(0, Row))
        Return Main.ToolTip1.GetToolTip(Main.gridMemories)
    End Function

    ''' <summary>
    ''' Reads SDRMemory6k_Settings.xml into a DataSet and returns SettingValue of the single
    ''' Settings row with that SettingName; Data must end with a path separator, as the file name is
    ''' appended directly.
    ''' </summary>
    Private Shared Function SavedSetting(Data As String, Name As String) As String
        Dim Saved As New DataSet
        Saved.ReadXml(Data & "SDRMemory6k_Settings.xml")
        Return Saved.Tables("Settings").Select("SettingName='" & Name & "'").Single()("SettingValue")
    End Function

    ''' <summary>
    ''' Presses a key on the display's keyboard with the form's window focused, as a user does.
    ''' Mono's SendKeys needs an active window, and without a window manager there is none.
    ''' </summary>
    Private Shared Sub PressKey(Window As Form, Key As String)
        ' xdotool focuses the window by its handle and waits for the focus (--sync) before sending
        ' the key; after it exits, Pump gives the form time to handle the key.
        Process.Start("xdotool", "windowfocus --sync " & Window.Handle.ToInt64 & " key " & Key).WaitForExit()
        Pump(1.5)
    End Sub

    ''' <summary>
    ''' Pumps in 0.1-second steps until Done returns True or more than Seconds have passed; it does
    ''' not fail on timeout, so the caller asserts afterwards.
    ''' </summary>
    Private Shared Sub PumpUntil(Done As Func(Of Boolean), Seconds As Double)
        Dim Clock = Stopwatch.StartNew
        Do Until Done() OrElse Clock.Elapsed.TotalSeconds > Seconds
            Pump(0.1)
        Loop
    End Sub

End Class

''' <summary>
''' While in use, answers every message box that has an OK button and keeps its caption, so an
''' error box makes a test fail instead of blocking it.
''' </summary>
Friend NotInheritable Class ErrorBoxes
    Implements IDisposable

    ''' <summary>
    ''' The captions of the boxes answered, in the order they were found.
    ''' </summary>
    Friend ReadOnly Captions As New List(Of String)
    ''' <summary>
    ''' Enabled from construction and ticking every 100 ms; a WinForms timer ticks only while the
    ''' thread pumps messages, so boxes are found only during a Pump or a modal loop.
    ''' </summary>
    Private ReadOnly Watch As New Timer With {.Interval = 100, .Enabled = True}

    Friend Sub New()
        AddHandler Watch.Tick, Sub()
                                   ' Boxes are picked by the type name MessageBoxForm and by being
                                   ' visible; ToArray copies the list first, since clicking OK
                                   ' closes a form while the loop runs.
                                   For Each Box As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Visible AndAlso f.GetType.Name = "MessageBoxForm").ToArray
                                       Dim Ok As Button = Box.Controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text = "OK")
                                       ' A box with no OK button is left alone and its caption is
                                       ' not kept.
                                       If Ok Is Nothing Then Continue For
                                       Captions.Add(Box.Text)
                                       Ok.PerformClick()
                                   Next
                               End Sub
    End Sub

    ''' <summary>
    ''' Disposing the timer ends the watching; a box that opens after this is no longer answered.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Watch.Dispose()
    End Sub

End Class
