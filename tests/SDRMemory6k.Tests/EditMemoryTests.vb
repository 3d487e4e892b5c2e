Imports Flex.Smoothlake.FlexLib
Imports SDRMemory6k

''' <summary>
''' Tests of the Add/Edit Memory window. Each test builds its own data folder and starts the program
''' on it. Each then drives the window through a handler given before the click that opens it. Each
''' ends in a Finally that disposes the editor and closes the program, so a failed assertion still
''' leaves both closed for the next test.
''' </summary>
Public Class EditMemoryTests

    ' ---- Job 4: the Add/Edit Memory window ----

    <Fact>
    Public Sub AddSavesTheRadiosCurrentStateUnderTheGivenGroupAndName()
        ' The folder starts with one memory, "Net", so the add is checked against a list that is
        ' not empty: afterwards the program's table must hold exactly two rows.
        OnWindowThread(Sub()
                           Dim Data As String = NewDataFolder()
                           Dim ds As New dsSDRMemory6k
                           AddMemory(ds, "20m", "Net", 14.25, "USB")
                           WriteMemories(Data, ds)
                           Dim Main = StartProgram(Data)
                           Try
                               ' The active slice is retuned before the window opens. The saved
                               ' memory is then expected to carry 7.155 MHz, LSB and the
                               ' -2500..-100 filter, which are typed nowhere in the dialog, so
                               ' they can only come from the radio's current state.
                               Dim Slice As Slice = SSDR.MyRadio.ActiveSlice
                               Slice.Freq = 7.155
                               Slice.DemodMode = "LSB"
                               Slice.UpdateFilter(-2500, -100)
                               ' Only Group and Name are typed. Pump runs before Save so the
                               ' window can react to the text changes, such as enabling Save as
                               ' SaveNeedsAGroupAndANameAndCancelAddsNothing checks, before the
                               ' click.
                               WhenShown(Of dlgEditMemory)(Sub(dlg)
                                                               dlg.cboGroup.Text = "40m"
                                                               dlg.txtName.Text = "Rag"
                                                               Pump()
                                                               dlg.btnSave.PerformClick()
                                                           End Sub)
                               ' The click runs inside ErrorBoxes so the test can assert
                               ' afterwards that no box captions were recorded while the memory
                               ' was added.
                               Using Boxes As New ErrorBoxes
                                   Main.tsbtnAddMemory.PerformClick()
                                   Assert.Empty(Boxes.Captions)
                               End Using

                               ' Single fails if the memory was saved twice or not at all.
                               Dim Added = SavedMemories(Data).Single(Function(m) m.Name = "Rag")
                               ' All values are compared as strings so one assertion checks them
                               ' together. Owner is expected to be N0CALL, the callsign of the
                               ' simulated radio.
                               Assert.Equal({"40m", "7.155", "LSB", "-2500", "-100", "N0CALL"},
                                            {Added.Group, CStr(Added.Frequency), Added.Mode, CStr(Added.RXFilterLow), CStr(Added.RXFilterHigh), Added.Owner})
                               Assert.Equal(2, dsMemories.Memories.Count)
                               ' A new group name must appear among the group buttons as soon as a
                               ' memory of that group is added.
                               Assert.Contains("40m", GroupNames(Main))
                           Finally
                               CloseEditorAndProgram()
                           End Try
                       End Sub)
    End Sub

    <Fact>
    Public Sub EditChangesTheMemoryInPlace()
        OnWindowThread(Sub()
                           Dim Data As String = NewDataFolder()
                           Dim ds As New dsSDRMemory6k
                           AddMemory(ds, "20m", "Net", 14.25, "USB")
                           ' The index of the memory to be edited is kept, because its name
                           ' changes and can't be used to find it after saving.
                           Dim Index As Integer = AddMemory(ds, "40m", "Rag", 7.15, "LSB").Index
                           WriteMemories(Data, ds)
                           Dim Main = StartProgram(Data)
                           Try
                               WhenShown(Of dlgEditMemory)(Sub(dlg)
                                                               dlg.txtName.Text = "Rag chew"
                                                               dlg.txtFrequency.Text = "7.16"
                                                               Pump()
                                                               dlg.btnSave.PerformClick()
                                                           End Sub)
                               ' A right click on a row is what opens the window on an existing
                               ' memory here; tsbtnAddMemory opens it for a new one. Row 0 must be
                               ' Rag at 7.15 MHz although it was added second, so these assertions
                               ' rely on the grid listing the 7.15 MHz memory first.
                               ClickRow(Main, 0, MouseButtons.Right)

                               Dim Saved = SavedMemories(Data)
                               ' Still two memories: an edit must change the row in place, not add
                               ' a copy.
                               Assert.Equal(2, Saved.Count)
                               ' FindByIndex is the typed table's lookup on its primary key, so
                               ' Index is the key that ties the edited row to the original.
                               Dim Edited = Saved.FindByIndex(Index)
                               Assert.Equal({"Rag chew", "7.16"}, {Edited.Name, CStr(Edited.Frequency)})
                           Finally
                               CloseEditorAndProgram()
                           End Try
                       End Sub)
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheMemoryAndItsGroupAfterConfirmation()
        ' Net is added first but Rag at 7.15 MHz is expected in row 0, the same order the edit
        ' test relies on; the surviving memory must be Net.
        OnWindowThread(Sub()
                           Dim Data As String = NewDataFolder()
                           Dim ds As New dsSDRMemory6k
                           AddMemory(ds, "20m", "Net", 14.25, "USB")
                           AddMemory(ds, "40m", "Rag", 7.15, "LSB")
                           WriteMemories(Data, ds)
                           Dim Main = StartProgram(Data)
                           Try
                               WhenShown(Of dlgEditMemory)(Sub(dlg)
                                                               ' The answer to the confirmation is given before
                                                               ' Delete is clicked, so the question is answered
                                                               ' when it appears.
                                                               Answer("Yes")
                                                               dlg.btnDelete.PerformClick()
                                                           End Sub)
                               ClickRow(Main, 0, MouseButtons.Right)

                               Assert.Equal({"Net"}, SavedMemories(Data).Select(Function(m) m.Name))
                               ' Rag was the only memory of 40m, so deleting it must also take its
                               ' group button away.
                               Assert.DoesNotContain("40m", GroupNames(Main))
                           Finally
                               CloseEditorAndProgram()
                           End Try
                       End Sub)
    End Sub

    ' ---- rules of the window ----

    ''' <summary>
    ''' Save is offered only once both Group and Name are filled; Cancel adds nothing.
    ''' </summary>
    <Fact>
    Public Sub SaveNeedsAGroupAndANameAndCancelAddsNothing()
        ' The folder starts with no memories, so Cancel can be checked by both tables staying
        ' empty.
        OnWindowThread(Sub()
                           Dim Data As String = NewDataFolder()
                           Dim Main = StartProgram(Data)
                           Try
                               Dim SaveOffered As New List(Of Boolean)
                               WhenShown(Of dlgEditMemory)(Sub(dlg)
                                                               ' Save's state is read after Pump at each step. The
                                                               ' expected sequence is: nothing filled gives False,
                                                               ' Group only gives False, Group and Name give True.
                                                               Pump()
                                                               SaveOffered.Add(dlg.btnSave.Enabled)
                                                               dlg.cboGroup.Text = "40m"
                                                               Pump()
                                                               SaveOffered.Add(dlg.btnSave.Enabled)
                                                               dlg.txtName.Text = "Rag"
                                                               Pump()
                                                               SaveOffered.Add(dlg.btnSave.Enabled)
                                                               dlg.btnCancel.PerformClick()
                                                           End Sub)
                               Main.tsbtnAddMemory.PerformClick()

                               Assert.Equal({False, False, True}, SaveOffered)
                               ' Both the program's table and its file must be empty after Cancel.
                               Assert.Empty(dsMemories.Memories)
                               Assert.Empty(SavedMemories(Data))
                           Finally
                               CloseEditorAndProgram()
                           End Try
                       End Sub)
    End Sub

    ''' <summary>
    ''' Saving an edited memory keeps every value the user did not change (only highlighting is
    ''' reset by design).
    ''' </summary>
    <Fact>
    Public Sub EditKeepsTheValuesThatWereNotChanged()
        OnWindowThread(Sub()
                           Dim Data As String = NewDataFolder()
                           Dim ds As New dsSDRMemory6k
                           ' Nearly every column is given a value that differs from its default. A
                           ' column the window drops or resets on saving then shows up as a
                           ' difference below.
                           Dim m = AddMemory(ds, "2m", "Repeater", 145.65, "FM")
                           m.OffsetDirection = FMTXOffsetDirection.Down
                           m.RepeaterOffset = 0.6
                           m.ToneMode = FMToneMode.CTCSS_TX
                           m.ToneValue = "88.5"
                           m.RFPower = 40
                           m.SquelchOn = True
                           m.SquelchLevel = 35
                           m.ScanLockout = False
                           m.PanadapterBandwidth = 0.0792
                           m.TXprofile = "FM Repeater"
                           m.MicProfile = "Headset"
                           m.FavoritesButton = 3
                           m.FavoritesLabel = "Rpt"
                           WriteMemories(Data, ds)
                           Dim Main = StartProgram(Data)
                           Try
                               WhenShown(Of dlgEditMemory)(Sub(dlg)
                                                               dlg.txtName.Text = "Hill repeater"
                                                               Pump()
                                                               dlg.btnSave.PerformClick()
                                                           End Sub)
                               ClickRow(Main, 0, MouseButtons.Right)

                               Dim Edited = SavedMemories(Data).Single
                               ' Every column of the table is compared by name between m, which is
                               ' still the row as written to the file, and the row as saved. The
                               ' shared Equals also treats two DBNull values as equal. Each column
                               ' that differs is listed as name=saved value.
                               Dim Changed = ds.Memories.Columns.Cast(Of DataColumn).
                                   Where(Function(c) Not Equals(m(c.ColumnName), Edited(c.ColumnName))).
                                   Select(Function(c) c.ColumnName & "=" & Edited(c.ColumnName).ToString)
                               ' Assert.Equal compares in order, so the differences must come in
                               ' the table's column order: Name, then Highlight, then
                               ' HighLightColor. Both highlight columns are expected to be saved
                               ' as 0.
                               Assert.Equal({"Name=Hill repeater", "Highlight=0", "HighLightColor=0"}, Changed)
                           Finally
                               CloseEditorAndProgram()
                           End Try
                       End Sub)
    End Sub

    <Fact>
    Public Sub ADeclinedDeleteKeepsTheMemory()
        OnWindowThread(Sub()
                           Dim Data As String = NewDataFolder()
                           Dim ds As New dsSDRMemory6k
                           AddMemory(ds, "40m", "Rag", 7.15, "LSB")
                           WriteMemories(Data, ds)
                           Dim Main = StartProgram(Data)
                           Try
                               WhenShown(Of dlgEditMemory)(Sub(dlg)
                                                               ' The confirmation is answered No, so the memory
                                                               ' must stay both in the program's table and in its
                                                               ' file.
                                                               Answer("No")
                                                               dlg.btnDelete.PerformClick()
                                                           End Sub)
                               ClickRow(Main, 0, MouseButtons.Right)

                               Assert.Single(dsMemories.Memories)
                               Assert.Single(SavedMemories(Data))
                           Finally
                               CloseEditorAndProgram()
                           End Try
                       End Sub)
    End Sub

    ''' <summary>
    ''' The window opened a second time in one session shows the memory it was opened on.
    ''' </summary>
    <Fact>
    Public Sub TheWindowShowsTheMemoryItIsOpenedOnEachTime()
        ' The window is cancelled each time and, per CloseEditorAndProgram, is only hidden on
        ' closing, so the second open uses the same instance. The loop opens row 0 and then row 1,
        ' each with a fresh handler, and records the name shown.
        OnWindowThread(Sub()
                           Dim Data As String = NewDataFolder()
                           Dim ds As New dsSDRMemory6k
                           AddMemory(ds, "40m", "Rag", 7.15, "LSB")
                           AddMemory(ds, "20m", "Net", 14.25, "USB")
                           WriteMemories(Data, ds)
                           Dim Main = StartProgram(Data)
                           Try
                               Dim Shown As New List(Of String)
                               For Row = 0 To 1
                                   WhenShown(Of dlgEditMemory)(Sub(dlg)
                                                                   Shown.Add(dlg.txtName.Text)
                                                                   dlg.btnCancel.PerformClick()
                                                               End Sub)
                                   ClickRow(Main, Row, MouseButtons.Right)
                               Next
                               ' Rag at 7.15 MHz is expected first, although the grid order is not
                               ' set by the test.
                               Assert.Equal({"Rag", "Net"}, Shown)
                           Finally
                               CloseEditorAndProgram()
                           End Try
                       End Sub)
    End Sub

    ''' <summary>
    ''' Deleting the last memory of the chosen group leaves ALL chosen, and the grid then shows
    ''' every memory.
    ''' </summary>
    <Fact>
    Public Sub DeletingTheLastMemoryOfTheChosenGroupShowsAllMemories()
        OnWindowThread(Sub()
                           Dim Data As String = NewDataFolder()
                           Dim ds As New dsSDRMemory6k
                           AddMemory(ds, "40m", "Rag", 7.15, "LSB")
                           AddMemory(ds, "20m", "Net", 14.25, "USB")
                           AddMemory(ds, "6m", "Beacon", 50.08, "CW")
                           WriteMemories(Data, ds)
                           Dim Main = StartProgram(Data)
                           Try
                               ' Choosing the 6m group narrows the grid to its one memory, Beacon,
                               ' which row 0 then opens. Single fails if no button, or more than
                               ' one, has that tooltip.
                               Main.tsGroups.Items.Cast(Of ToolStripItem).Single(Function(b) b.ToolTipText = "6m").PerformClick()
                               WhenShown(Of dlgEditMemory)(Sub(dlg)
                                                               Answer("Yes")
                                                               dlg.btnDelete.PerformClick()
                                                           End Sub)
                               ClickRow(Main, 0, MouseButtons.Right)

                               ' The ALL button is taken to be tsbtn0 and its chosen state to be
                               ' shown by a LightBlue back colour. The two rows left are Rag and
                               ' Net, the memories of the other groups.
                               Assert.Equal(Color.LightBlue, Main.tsGroups.Items("tsbtn0").BackColor)
                               Assert.Equal(2, Main.gridMemories.Rows.Count)
                           Finally
                               CloseEditorAndProgram()
                           End Try
                       End Sub)
    End Sub

    ' ---- helpers ----

    ''' <summary>
    ''' The edit window closes hidden, not disposed, and would be finalized after its owner, the
    ''' main window, is gone (which crashes Mono's finalizer). It is disposed first.
    ''' </summary>
    Private Shared Sub CloseEditorAndProgram()
        ' Assigning Nothing to the My.Forms default instance disposes that form and clears it, so
        ' the next use of dlgEditMemory creates a new window.
        Global.SDRMemory6k.My.MyProject.Forms.dlgEditMemory = Nothing
        CloseProgram()
    End Sub

    ''' <summary>
    ''' The memories as the program saved them in its file.
    ''' </summary>
    Private Shared Function SavedMemories(Data As String) As dsSDRMemory6k.MemoriesDataTable
        Dim Saved As New dsSDRMemory6k
        ' Data is joined to the file name with no separator, so it must already end with one.
        Saved.ReadXml(Data & "SDRMemory6k_Memories.xml")
        Return Saved.Memories
    End Function

    Private Shared Function GroupNames(Main As frmSDRMemory6k) As String()
        ' The names of the group buttons all start with tsbtn, which leaves out the other tool
        ' strip items but includes tsbtn0. The group names are read from the button tooltips.
        Return Main.tsGroups.Items.Cast(Of ToolStripItem).Where(Function(b) b.Name Like "tsbtn*").Select(Function(b) b.ToolTipText).ToArray
    End Function

End Class
