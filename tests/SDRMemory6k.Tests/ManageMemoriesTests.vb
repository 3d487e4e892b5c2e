Imports Flex.Smoothlake.FlexLib
Imports SDRMemory6k

''' <summary>
''' Manage Memories, opened from the main window's toolbar: each action moves memories between the
''' program's table, a CSV file and the radio.
''' </summary>
Public Class ManageMemoriesTests

    <Fact>
    Public Sub ExportToFileWritesTheHeaderAndOneLinePerSelectedMemory()
        OnWindowThread(Sub()
                           Dim Data As String = NewDataFolder()
                           Dim Main = StartProgram(Data)
                           Try
                               ' Memories go straight into dsMemories after the start, so the
                               ' dialog lists them without any data file.
                               AddToProgram("20m", "Net", 14.25, "USB")
                               AddToProgram("2m", "Rpt", 146.94, "FM", FMTXOffsetDirection.Up, 0.6, FMToneMode.CTCSS_TX, "100.0")
                               AddToProgram("40m", "Rag", 7.1, "LSB")
                               Dim Csv As String = Data & "export.csv"
                               InManageMemories(Main, Sub(dlg)
                                                          dlg.btnExportToFile.PerformClick()
                                                          dlg.txtFile.Text = Csv
                                                          ' Only Net and Rpt are selected, so Rag must not
                                                          ' appear in the file.
                                                          Execute(dlg, "Net", "Rpt")
                                                      End Sub)

                               Dim Lines() As String = File.ReadAllLines(Csv)
                               ' Three lines: the header and one per selected memory.
                               Assert.Equal(3, Lines.Length)
                               Dim Header As List(Of String) = Lines(0).Split(","c).ToList
                               ' The header has 30 columns; values below are found by header name
                               ' rather than position.
                               Assert.Equal(30, Header.Count)
                               ' The Rpt line is found by ",Rpt,", as the name sits between
                               ' commas.
                               Dim Rpt() As String = Lines.Single(Function(l) l.Contains(",Rpt,")).Split(","c)
                               Assert.Equal("146.94", Rpt(Header.IndexOf("FREQ")))
                               Assert.Equal("Up", Rpt(Header.IndexOf("OFFSET_DIRECTION")))
                               Assert.Equal("0.6", Rpt(Header.IndexOf("REPEATER_OFFSET")))
                               Assert.Equal("CTCSS_TX", Rpt(Header.IndexOf("TONE_MODE")))
                               Assert.Equal("100.0", Rpt(Header.IndexOf("TONE_VALUE")))
                               ' Net's line starts with MEMORY, an empty column, then group,
                               ' frequency, name and mode in that order.
                               Assert.Contains(Lines, Function(l) l.StartsWith("MEMORY,,20m,14.25,Net,USB,"))
                           Finally
                               CloseProgram()
                           End Try
                       End Sub)
    End Sub

    ''' <summary>
    ''' The program holds Net and Rag; the file holds Rag again, Rpt and Skip, and Rag and Rpt are
    ''' chosen. Replace leaves the chosen memories only; Merge keeps Net and adds Rpt, without a
    ''' second Rag.
    ''' </summary>
    <Theory>
    <InlineData("Replace", "Rag,Rpt")>
    <InlineData("Merge", "Net,Rag,Rpt")>
    Public Sub ImportFromFileReplacesOrMergesTheProgramsMemories(TransferType As String, Expected As String)
        OnWindowThread(Sub()
                           Dim Data As String = NewDataFolder()
                           Dim Main = StartProgram(Data)
                           Try
                               AddToProgram("20m", "Net", 14.25, "USB")
                               AddToProgram("40m", "Rag", 7.1, "LSB")
                               Dim Csv As String = Data & "import.csv"
                               ' The file holds only GROUP, NAME, FREQ and MODE, so the import has
                               ' to work with the other columns absent; Skip is in the file but
                               ' never chosen.
                               File.WriteAllLines(Csv, {"GROUP,NAME,FREQ,MODE", "40m,Rag,7.1,LSB", "2m,Rpt,146.94,FM", "15m,Skip,21.2,USB"})
                               InManageMemories(Main, Sub(dlg)
                                                          dlg.btnImportFromFile.PerformClick()
                                                          TypeFileName(dlg, Csv)
                                                          ' The label confirms that Enter in the file box
                                                          ' loaded the file for import.
                                                          Assert.Equal("Select Memories to Import from File", dlg.lblMemories.Text)
                                                          If TransferType = "Merge" Then dlg.btnMerge.PerformClick() Else dlg.btnReplace.PerformClick()
                                                          Execute(dlg, "Rag", "Rpt")
                                                      End Sub)

                               ' ProgramNames sorts the names, so Expected is in alphabetical
                               ' order whatever order the rows were added in.
                               Assert.Equal(Expected, ProgramNames())
                               ' A 2m group button shows that importing Rpt also rebuilt the group
                               ' toolbar.
                               Assert.Contains(Main.tsGroups.Items.Cast(Of ToolStripItem), Function(b) b.ToolTipText = "2m")
                           Finally
                               CloseProgram()
                           End Try
                       End Sub)
    End Sub

    <Fact>
    Public Sub ExportThenImportKeepsARepeatersOffsetDirectionAndTone()
        OnWindowThread(Sub()
                           Dim Data As String = NewDataFolder()
                           Dim Main = StartProgram(Data)
                           Try
                               AddToProgram("2m", "Rpt", 146.94, "FM", FMTXOffsetDirection.Up, 0.6, FMToneMode.CTCSS_TX, "100.0")
                               AddToProgram("70cm", "Club, ""North""", 439.0, "FM")
                               Dim Csv As String = Data & "repeater.csv"
                               InManageMemories(Main, Sub(dlg)
                                                          dlg.btnExportToFile.PerformClick()
                                                          dlg.txtFile.Text = Csv
                                                          ' The export and the import run in one opening of
                                                          ' the dialog, and Replace leaves the program holding
                                                          ' only the file's two memories.
                                                          Execute(dlg, "Rpt", "Club, ""North""")
                                                          dlg.btnImportFromFile.PerformClick()
                                                          TypeFileName(dlg, Csv)
                                                          dlg.btnReplace.PerformClick()
                                                          Execute(dlg, "Rpt", "Club, ""North""")
                                                      End Sub)

                               ' A name with a comma and quotes keeps its columns.
                               Dim Club = dsMemories.Memories.Single(Function(m) m.Group = "70cm")
                               Assert.Equal("Club, ""North""", Club.Name)
                               Assert.Equal(439.0, Club.Frequency)
                               Dim Rpt = dsMemories.Memories.Single(Function(m) m.Name = "Rpt")
                               ' The stored offset direction and tone mode are converted with
                               ' CType to the FlexLib enums before comparing.
                               Assert.Equal(FMTXOffsetDirection.Up, CType(Rpt.OffsetDirection, FMTXOffsetDirection))
                               Assert.Equal(0.6, Rpt.RepeaterOffset)
                               Assert.Equal(FMToneMode.CTCSS_TX, CType(Rpt.ToneMode, FMToneMode))
                               Assert.Equal("100.0", Rpt.ToneValue)
                           Finally
                               CloseProgram()
                           End Try
                       End Sub)
    End Sub

    ''' <summary>
    ''' The radio holds Old and Net; the program sends Net and the repeater Rpt. Replace leaves the
    ''' two sent; Merge keeps Old and does not add Net a second time.
    ''' </summary>
    <Theory>
    <InlineData("Replace", "Net,Rpt")>
    <InlineData("Merge", "Net,Old,Rpt")>
    Public Sub ExportToRadioReplacesOrMergesTheRadiosMemories(TransferType As String, Expected As String)
        OnWindowThread(Sub()
                           Dim Main = StartProgram(NewDataFolder())
                           Try
                               ' The radio's memory list is cleared first, so it holds only Old
                               ' and Net.
                               SSDR.MyRadio.MemoryList.Clear()
                               AddToRadio("15m", "Old", 21.2, "USB")
                               AddToRadio("20m", "Net", 14.25, "USB")
                               AddToProgram("20m", "Net", 14.25, "USB")
                               AddToProgram("2m", "Rpt", 146.94, "FM", FMTXOffsetDirection.Up, 0.6, FMToneMode.CTCSS_TX, "100.0")
                               InManageMemories(Main, Sub(dlg)
                                                          dlg.btnExportToRadio.PerformClick()
                                                          If TransferType = "Merge" Then dlg.btnMerge.PerformClick() Else dlg.btnReplace.PerformClick()
                                                          Execute(dlg, "Net", "Rpt")
                                                      End Sub)

                               Assert.Equal(Expected, RadioNames())
                               ' Rpt's offset direction and tone mode are checked on the radio's
                               ' own Memory object.
                               Dim Rpt = SSDR.MyRadio.MemoryList.Single(Function(m) m.Name = "Rpt")
                               Assert.Equal(FMTXOffsetDirection.Up, Rpt.OffsetDirection)
                               Assert.Equal(FMToneMode.CTCSS_TX, Rpt.ToneMode)
                           Finally
                               CloseProgram()
                           End Try
                       End Sub)
    End Sub

    <Fact>
    Public Sub ImportFromRadioMergesTheSelectedRadioMemoriesIntoTheProgram()
        OnWindowThread(Sub()
                           Dim Main = StartProgram(NewDataFolder())
                           Try
                               ' Cleared first, so the radio holds only the three memories added
                               ' next.
                               SSDR.MyRadio.MemoryList.Clear()
                               AddToRadio("20m", "Net", 14.25, "USB")
                               ' Only the offset direction is set on Rpt, the value read back
                               ' after the import.
                               AddToRadio("2m", "Rpt", 146.94, "FM", FMTXOffsetDirection.Up)
                               AddToRadio("15m", "Skip", 21.2, "USB")
                               AddToProgram("20m", "Net", 14.25, "USB")
                               AddToProgram("40m", "Rag", 7.1, "LSB")
                               InManageMemories(Main, Sub(dlg)
                                                          dlg.btnImportFromRadio.PerformClick()
                                                          dlg.btnMerge.PerformClick()
                                                          ' Net is on both sides and Rag only in the program;
                                                          ' merging Net and Rpt keeps Rag and adds Rpt without
                                                          ' a second Net, while Skip stays unselected.
                                                          Execute(dlg, "Net", "Rpt")
                                                      End Sub)

                               Assert.Equal("Net,Rag,Rpt", ProgramNames())
                               Dim Rpt = dsMemories.Memories.Single(Function(m) m.Name = "Rpt")
                               Assert.Equal(146.94, Rpt.Frequency)
                               Assert.Equal(FMTXOffsetDirection.Up, CType(Rpt.OffsetDirection, FMTXOffsetDirection))
                           Finally
                               CloseProgram()
                           End Try
                       End Sub)
    End Sub

    <Fact>
    Public Sub DeleteFromProgramRemovesTheSelectedMemoriesAndSaves()
        OnWindowThread(Sub()
                           Dim Data As String = NewDataFolder()
                           Dim Main = StartProgram(Data)
                           Try
                               AddToProgram("20m", "Net", 14.25, "USB")
                               AddToProgram("40m", "Rag", 7.1, "LSB")
                               AddToProgram("2m", "Rpt", 146.94, "FM")
                               InManageMemories(Main, Sub(dlg)
                                                          dlg.btnDeleteFromProgram.PerformClick()
                                                          ' Answer("Yes") is called before Execute, so the
                                                          ' confirmation Execute brings up is expected to be
                                                          ' answered Yes.
                                                          Answer("Yes")
                                                          Execute(dlg, "Rag")
                                                      End Sub)

                               Assert.Equal("Net,Rpt", ProgramNames())
                               Dim Saved As New dsSDRMemory6k
                               ' Reading the memories file back shows the deletion was saved, not
                               ' only made in dsMemories.
                               Saved.ReadXml(Data & "SDRMemory6k_Memories.xml")
                               Assert.Equal({"Net", "Rpt"}, Saved.Memories.Select(Function(m) m.Name).OrderBy(Function(n) n))
                           Finally
                               CloseProgram()
                           End Try
                       End Sub)
    End Sub

    <Fact>
    Public Sub DeleteFromRadioRemovesTheSelectedMemoriesAfterYes()
        OnWindowThread(Sub()
                           Dim Main = StartProgram(NewDataFolder())
                           Try
                               SSDR.MyRadio.MemoryList.Clear()
                               AddToRadio("20m", "Net", 14.25, "USB")
                               AddToRadio("40m", "Rag", 7.1, "LSB")
                               ' The confirmation box is a plain Form, kept here to see it released.
                               Dim Boxes As New List(Of Form)
                               Dim Spy As New System.Windows.Forms.Timer With {.Interval = 20}
                               ' Keeps each form whose type is exactly Form, not a subclass, once
                               ' each, so the test can later check every one was disposed.
                               AddHandler Spy.Tick, Sub() Boxes.AddRange(Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType Is GetType(Form) AndAlso Not Boxes.Contains(f)).ToArray)
                               Spy.Start()
                               InManageMemories(Main, Sub(dlg)
                                                          dlg.btnDeleteFromRadio.PerformClick()
                                                          Answer("Yes")
                                                          Execute(dlg, "Rag")
                                                      End Sub)
                               ' Disposed before the checks so it stops adding forms.
                               Spy.Dispose()

                               Assert.Equal("Net", RadioNames())
                               ' NotEmpty proves a confirmation box was seen, so the All check
                               ' below cannot pass on an empty list.
                               Assert.NotEmpty(Boxes)
                               Assert.All(Boxes, Sub(Box) Assert.True(Box.IsDisposed))
                           Finally
                               CloseProgram()
                           End Try
                       End Sub)
    End Sub

    ' ---- Helpers ----

    ''' <summary>
    ''' Clicks Manage Memories on the main window's toolbar and runs Steps while the modal dialog
    ''' shows, then closes it. A modal box that no test step answered (an error box) is dismissed
    ''' and fails the test with its caption and text, instead of blocking the run.
    ''' </summary>
    Private Shared Sub InManageMemories(Main As frmSDRMemory6k, Steps As Action(Of dlgManageMemories))
        ' Failure and Unexpected carry results out of the timer handlers, which run inside the
        ' dialog's modal loop, back to this method after that loop ends.
        Dim Failure As Exception = Nothing
        Dim Unexpected As String = Nothing
        Dim Seen As New HashSet(Of Form)
        ' Ticks every 1.5 s; a modal box other than the dialog is only noted on the first tick
        ' that sees it and dismissed on a later one, so a box a step answers within that time is
        ' not treated as unexpected.
        Dim Watchdog As New System.Windows.Forms.Timer With {.Interval = 1500}
        AddHandler Watchdog.Tick, Sub()
                                      For Each frm As Form In Application.OpenForms.Cast(Of Form).ToArray
                                          If Not frm.Visible OrElse Not frm.Modal OrElse TypeOf frm Is dlgManageMemories Then Continue For
                                          ' Seen.Add returns True only the first time a form is
                                          ' seen, which gives it one more tick before it is
                                          ' dismissed.
                                          If Seen.Add(frm) Then Continue For
                                          ' Unexpected keeps only the last box dismissed, with the
                                          ' texts of all its labels joined by " / ".
                                          Unexpected = frm.Text & ": " & String.Join(" / ", Texts(frm))
                                          ' A button that declines or closes (Okay, OK, No,
                                          ' Cancel) is clicked if there is one; otherwise the form
                                          ' is closed.
                                          Dim Dismiss As Button = Buttons(frm).FirstOrDefault(Function(b) {"Okay", "OK", "No", "Cancel"}.Contains(b.Text))
                                          If Dismiss IsNot Nothing Then Dismiss.PerformClick() Else frm.Close()
                                      Next
                                  End Sub
        ' Checks every 100 ms until the dialog is both visible and enabled, then disposes itself
        ' so the steps run only once.
        Dim Opener As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler Opener.Tick, Sub()
                                    Dim dlg As dlgManageMemories = Global.SDRMemory6k.My.MyProject.Forms.dlgManageMemories
                                    If Not dlg.Visible OrElse Not dlg.Enabled Then Exit Sub
                                    Opener.Dispose()
                                    Try
                                        ' An exception from the steps is kept instead of thrown,
                                        ' since thrown in a timer tick it would not reach the
                                        ' test; btnClose in Finally ends the modal loop either
                                        ' way.
                                        Steps(dlg)
                                    Catch ex As Exception
                                        Failure = ex
                                    Finally
                                        dlg.btnClose.PerformClick()
                                    End Try
                                End Sub
        Watchdog.Start()
        Opener.Start()
        Try
            ' The dialog shows modally, so this click returns only after it closes; the steps and
            ' the watchdog run from their timers during the call.
            Main.tsbtnManageMemories.PerformClick()
        Finally
            ' The watchdog is disposed even if the click throws; the opener has disposed itself
            ' once the dialog was found open.
            Watchdog.Dispose()
        End Try
        ' An unexpected window is reported ahead of a failure from the steps.
        If Unexpected IsNot Nothing Then Throw New Xunit.Sdk.XunitException("Unexpected window: " & Unexpected)
        ' ExceptionDispatchInfo throws Failure again with its original stack trace, so the test
        ' shows where in the steps it failed.
        If Failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(Failure).Throw()
    End Sub

    Private Shared Function Texts(Parent As Control) As IEnumerable(Of String)
        ' Collects label texts at any depth: a control that is not a Label is searched through its
        ' own children, so labels inside panels are found too.
        Return Parent.Controls.Cast(Of Control).SelectMany(Function(c) If(TypeOf c Is Label, {c.Text}, Texts(c)))
    End Function

    Private Shared Function Buttons(Parent As Control) As IEnumerable(Of Button)
        ' The same depth-first search for buttons; a Button's own children are not searched.
        Return Parent.Controls.Cast(Of Control).SelectMany(Function(c) If(TypeOf c Is Button, {CType(c, Button)}, Buttons(c)))
    End Function

    ''' <summary>
    ''' Selects the memories with those names, waits for the dialog to show Execute and clicks it.
    ''' </summary>
    Private Shared Sub Execute(dlg As dlgManageMemories, ParamArray Names() As String)
        ' A line is selected when it holds ":  ", the name and a space, so for "Net" a line with
        ' "Network" is not matched.
        For I As Integer = 0 To dlg.lstMemories.Items.Count - 1
            Dim Line As String = dlg.lstMemories.Items(I)
            If Names.Any(Function(n) Line.Contains(":  " & n & " ")) Then dlg.lstMemories.SetSelected(I, True)
        Next
        ' The count check fails the test when a name matched no line or matched more than one.
        Assert.Equal(Names.Length, dlg.lstMemories.SelectedItems.Count)
        Pump()
        ' Pump first lets the dialog show Execute after the selection changed.
        Assert.True(dlg.btnExecute.Visible, "Execute is not shown")
        dlg.btnExecute.PerformClick()
        Pump()
    End Sub

    ''' <summary>
    ''' Types the file name into the file box and presses Enter, which loads the file.
    ''' </summary>
    Private Shared Sub TypeFileName(dlg As dlgManageMemories, FileName As String)
        ' The box gets focus and text, then the protected Control.OnKeyPress is invoked through
        ' reflection with character 13, the Enter key.
        dlg.txtFile.Focus()
        dlg.txtFile.Text = FileName
        GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).
            Invoke(dlg.txtFile, {New KeyPressEventArgs(ChrW(13))})
    End Sub

    Private Shared Sub AddToProgram(Group As String, Name As String, Freq As Double, Mode As String,
                                    Optional Offset As FMTXOffsetDirection = FMTXOffsetDirection.Simplex,
                                    Optional RepeaterOffset As Double = 0.0,
                                    Optional Tone As FMToneMode = FMToneMode.Off,
                                    Optional ToneValue As String = "")
        ' The row is built from positional values in AddMemoriesRow's column order; the offset and
        ' tone arguments pass through, and every other column gets the same fixed value for each
        ' test memory.
        dsMemories.Memories.AddMemoriesRow("", Group, Name, Freq, Mode, 50, Offset, RepeaterOffset, Tone, ToneValue, 100, 0, 0,
                                           100, 2900, False, 0, 2125, 170, -2040, 1500, False, 0.0396, "", "", NEW_MEMORY, "", "WhiteSmoke", "Black")
    End Sub

    Private Shared Sub AddToRadio(Group As String, Name As String, Freq As Double, Mode As String,
                                  Optional Offset As FMTXOffsetDirection = FMTXOffsetDirection.Simplex)
        ' Each memory carries the given group, name, frequency, mode and offset direction, and is
        ' added through the radio's AddMemory.
        SSDR.MyRadio.AddMemory(New Memory(SSDR.MyRadio, 0) With {.Group = Group, .Name = Name, .Freq = Freq, .Mode = Mode, .OffsetDirection = Offset})
    End Sub

    Private Shared Function ProgramNames() As String
        ' The names are sorted and joined with commas, so a check does not depend on the order of
        ' the rows.
        Return String.Join(",", dsMemories.Memories.Select(Function(m) m.Name).OrderBy(Function(n) n))
    End Function

    Private Shared Function RadioNames() As String
        ' The radio's memory names, sorted and joined the same way as ProgramNames.
        Return String.Join(",", SSDR.MyRadio.MemoryList.Select(Function(m) m.Name).OrderBy(Function(n) n))
    End Function

End Class
