Imports System.Collections.Concurrent
Imports System.Threading
Imports SDRMemory6k

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs test code on one window thread, starts the program on a data folder of the test's own,
''' and answers the program's dialogs the way a user would, by clicking their buttons.
''' </summary>
Friend Module TestSupport

    Private ReadOnly Work As New BlockingCollection(Of Action)
    Private WindowThread As Thread
    Private SmartSDR As Process

    ''' <summary>
    ''' Runs the test's code on the window thread that every test shares, so the forms' default
    ''' instances and timers belong to one thread.
    ''' </summary>
    Friend Sub OnWindowThread(Code As Action)
        If WindowThread Is Nothing Then
            WindowThread = New Thread(Sub()
                                          For Each a In Work.GetConsumingEnumerable
                                              a()
                                          Next
                                      End Sub)
            WindowThread.SetApartmentState(ApartmentState.STA)
            WindowThread.IsBackground = True
            WindowThread.Start()
        End If
        Dim Failure As Exception = Nothing
        Using Done As New ManualResetEventSlim
            Work.Add(Sub()
                         Try
                             Code()
                         Catch ex As Exception
                             Failure = ex
                         Finally
                             Done.Set()
                         End Try
                     End Sub)
            Done.Wait()
        End Using
        If Failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(Failure).Throw()
    End Sub

    ''' <summary>
    ''' The folder of the checkout, found above the test assembly.
    ''' </summary>
    Friend Function RepositoryPath(ParamArray Parts() As String) As String
        Dim Folder As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until Directory.Exists(Path.Combine(Folder, "stubs"))
            Folder = Path.GetDirectoryName(Folder.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        Return Path.Combine({Folder}.Concat(Parts).ToArray)
    End Function

    Friend Function NewDataFolder() As String
        Dim Folder As String = Path.Combine(Path.GetTempPath, "SDRMemory6kTests", Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Folder)
        Return Folder & Path.DirectorySeparatorChar
    End Function

    ''' <summary>
    ''' Starts the SmartSDR stand-in when it does not run.
    ''' </summary>
    Friend Sub StartSmartSDR()
        If SmartSDR Is Nothing OrElse SmartSDR.HasExited Then SmartSDR = Process.Start(New ProcessStartInfo(RepositoryPath("stubs", "SmartSDR", "SmartSDR")) With {.UseShellExecute = False})
        Do Until SmartSDRisRunning()
            Thread.Sleep(50)
        Loop
    End Sub

    Friend Sub StopSmartSDR()
        If SmartSDR IsNot Nothing AndAlso Not SmartSDR.HasExited Then SmartSDR.Kill() : SmartSDR.WaitForExit()
    End Sub

    ''' <summary>
    ''' Points the program at the data folder and the web-site stand-in, then opens its main window
    ''' as the start does, choosing the stand-in radio in the radio chooser.
    ''' </summary>
    Friend Function StartProgram(DataFolder As String, Optional Website As String = Nothing) As frmSDRMemory6k
        StartSmartSDR()
        ExitInProgress = False
        MyInfo = New ProgramInformation(2, DataFolder, Nothing, If(Website, "file://" & RepositoryPath("stubs", "website")), Nothing)
        Answer("Connect")
        Dim Main As frmSDRMemory6k = Global.SDRMemory6k.My.MyProject.Forms.frmSDRMemory6k
        Main.Show()
        Pump()
        Return Main
    End Function

    ''' <summary>
    ''' Closes every window the program left open.
    ''' </summary>
    Friend Sub CloseProgram()
        ExitInProgress = True
        For Each frm As Form In Application.OpenForms.Cast(Of Form).Reverse.ToArray
            frm.Close()
            frm.Dispose()
        Next
        Pump()
        ExitInProgress = False
    End Sub

    ''' <summary>
    ''' Lets the window thread handle its waiting messages and timers for a while.
    ''' </summary>
    Friend Sub Pump(Optional Seconds As Double = 0.3)
        TimeDelay(Seconds, True)
    End Sub

    ''' <summary>
    ''' Clicks the button with that text in the next window that shows one, as a user answers a
    ''' modal dialog.
    ''' </summary>
    Friend Sub Answer(ButtonText As String)
        Dim Clicker As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler Clicker.Tick, Sub()
                                     For Each frm As Form In Application.OpenForms.Cast(Of Form).Reverse.ToArray
                                         Dim Found As Button = FindButton(frm, ButtonText)
                                         If Found IsNot Nothing AndAlso frm.Visible Then
                                             Clicker.Dispose()
                                             Found.PerformClick()
                                             Exit Sub
                                         End If
                                     Next
                                 End Sub
        Clicker.Start()
    End Sub

    Private Function FindButton(Parent As Control, ButtonText As String) As Button
        For Each c As Control In Parent.Controls
            If TypeOf c Is Button AndAlso c.Text = ButtonText Then Return c
            Dim Inner As Button = FindButton(c, ButtonText)
            If Inner IsNot Nothing Then Return Inner
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Runs Script once on the first window of type T that shows, from a timer tick, so a test can
    ''' work in a modal window that the next call opens. A script that fails closes the window, so
    ''' the test goes on to fail instead of waiting on it.
    ''' </summary>
    Friend Sub WhenShown(Of T As Form)(Script As Action(Of T))
        Dim Watcher As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler Watcher.Tick, Sub()
                                     Dim Shown As T = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(frm) frm.Visible)
                                     If Shown Is Nothing Then Exit Sub
                                     Watcher.Dispose()
                                     Try
                                         Script(Shown)
                                     Catch ex As Exception
                                         Console.Error.WriteLine("Script in " & Shown.Name & " failed: " & ex.ToString)
                                         Shown.Close()
                                     End Try
                                 End Sub
        Watcher.Start()
    End Sub

    ''' <summary>
    ''' Chooses the named colour in the next colour picker and clicks its OK button.
    ''' </summary>
    Friend Sub PickColor(ColorName As String)
        WhenShown(Of ColorPicker)(Sub(Picker)
                                      Picker.Controls.OfType(Of ListBox).Single.SelectedItem = ColorName
                                      Picker.Controls.OfType(Of Button).Single(Function(b) b.Text = "OK").PerformClick()
                                  End Sub)
    End Sub

    ''' <summary>
    ''' Releases a mouse button over the control, as at the end of a click.
    ''' </summary>
    Friend Sub ReleaseMouse(Target As Control, Button As MouseButtons)
        GetType(Control).GetMethod("OnMouseUp", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).
            Invoke(Target, {New MouseEventArgs(Button, 1, 5, 5, 0)})
    End Sub

    ''' <summary>
    ''' Stores a memory in the program's memories, with a 100 to 2900 Hz receive filter.
    ''' </summary>
    Friend Sub AddMemory(Group As String, Name As String, Frequency As Double, Mode As String, Optional ScanLockout As Boolean = False)
        dsMemories.Memories.AddMemoriesRow("", Group, Name, Frequency, Mode, 100, 1, 0, 0, "", 100, 0, 0, 100, 2900, False, 0, 2125S, 170,
                                           -2040, 1500, ScanLockout, 0.2, "", "", -1, "", "WhiteSmoke", "Black")
    End Sub

    ''' <summary>
    ''' The frequency of the radio's slice with that letter, in MHz.
    ''' </summary>
    Friend Function SliceFrequency(Letter As String) As Double
        Return SSDR.MyRadio.SliceList.Single(Function(s) s.Letter = Letter).Freq
    End Function

    Friend Function AddMemory(ds As dsSDRMemory6k, Group As String, Name As String, Frequency As Double, Mode As String) As dsSDRMemory6k.MemoriesRow
        Dim m = ds.Memories.NewMemoriesRow
        m.Group = Group
        m.Name = Name
        m.Frequency = Frequency
        m.Mode = Mode
        If Mode = "LSB" Then m.RXFilterLow = -2800 : m.RXFilterHigh = -100   ' the column defaults fit USB only
        ds.Memories.AddMemoriesRow(m)
        Return m
    End Function

    ''' <summary>
    ''' Writes the memories file the program reads at its start.
    ''' </summary>
    Friend Sub WriteMemories(Data As String, ds As dsSDRMemory6k)
        ds.AcceptChanges()
        ds.WriteXml(Data & "SDRMemory6k_Memories.xml", XmlWriteMode.WriteSchema)
    End Sub

    ''' <summary>
    ''' A mouse click on a grid row, raised as the grid raises it. There is no other way to click a
    ''' cell from code.
    ''' </summary>
    Friend Sub ClickRow(Main As frmSDRMemory6k, Row As Integer, Button As MouseButtons)
        RaiseGridEvent(Main.gridMemories, "OnCellMouseClick", New DataGridViewCellMouseEventArgs(0, Row, 5, 5, New MouseEventArgs(Button, 1, 5, 5, 0)))
    End Sub

    Friend Sub RaiseGridEvent(Grid As DataGridView, Raiser As String, e As EventArgs)
        GetType(DataGridView).GetMethod(Raiser, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic, Nothing, {e.GetType}, Nothing).Invoke(Grid, {e})
    End Sub

End Module
