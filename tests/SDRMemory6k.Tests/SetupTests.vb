Imports SDRMemory6k

''' <summary>
''' Drives the Setup dialog the way a user would, through WhenShown scripts that act on it once it
''' is visible, and checks what it saves and shows. Each test registers its script before clicking
''' the main window's setup button. The dialog opens modally, so the click does not return until the
''' script closes it with Save or Cancel. Every test starts the program on its own data folder and
''' closes all its windows in a Finally, so a failing assertion still leaves the shared window
''' thread free for the next test.
''' </summary>
Public Class SetupTests

    <Fact>
    Public Sub SavedOptionsComeBackAfterARestart()
        OnWindowThread(Sub()
                           Dim Data As String = NewDataFolder()
                           Dim Main = StartProgram(Data)
                           Try
                               ' Queued before the click below, which opens the dialog modally;
                               ' the timer behind WhenShown still ticks inside the modal loop and
                               ' runs the script.
                               WhenShown(Of dlgSetup)(Sub(Setup)
                                                          Setup.chkCanChangeTXpower.Checked = True
                                                          Setup.chkMemoryScanOnTop.Checked = True
                                                          Setup.txtSetFocus.Text = "SmartSDR"
                                                          Setup.udNrButtons.Value = 12
                                                          Setup.udButtonsPerRow.Value = 4
                                                          Setup.hsbScanThresholdMinimum.Value = -115
                                                          Setup.hsbScanThresholdMaximum.Value = -55
                                                          ' Save closes the dialog, so the click below returns
                                                          ' and CloseProgram can end this first start.
                                                          Setup.btnSaveChanges.PerformClick()
                                                      End Sub)
                               Main.tsbtnSetup.PerformClick()
                           Finally
                               CloseProgram()
                           End Try

                           ' A new start gets a new Setup window, as a new process would.
                           Global.SDRMemory6k.My.MyProject.Forms.dlgSetup = Nothing
                           ' The same data folder, so this start reads the setup file that the
                           ' first start wrote.
                           Main = StartProgram(Data)
                           Try
                               Dim Shown As New List(Of Object)
                               WhenShown(Of dlgSetup)(Sub(Setup)
                                                          ' chkAutoConnect was not touched in the first start,
                                                          ' so it is read as an option that saving the others
                                                          ' must leave at False.
                                                          Shown.AddRange({Setup.chkCanChangeTXpower.Checked, Setup.chkMemoryScanOnTop.Checked,
                                                                          Setup.chkAutoConnect.Checked, Setup.txtSetFocus.Text,
                                                                          Setup.udNrButtons.Value, Setup.udButtonsPerRow.Value,
                                                                          Setup.hsbScanThresholdMinimum.Value, Setup.hsbScanThresholdMaximum.Value})
                                                          ' Cancel closes the modal dialog, so the click below
                                                          ' returns and the assertion can run.
                                                          Setup.btnCancelChanges.PerformClick()
                                                      End Sub)
                               Main.tsbtnSetup.PerformClick()
                               ' NumericUpDown values are Decimal, so the counts are compared as
                               ' 12D and 4D; a boxed Integer 12 would not equal them, while the
                               ' scroll bar values are Integer.
                               Assert.Equal(New Object() {True, True, False, "SmartSDR", 12D, 4D, -115, -55}, Shown)
                           Finally
                               CloseProgram()
                           End Try
                       End Sub)
    End Sub

    <Fact>
    Public Sub TheFavoritesWindowSizeWarningShowsForTooManyButtonsForTheScreen()
        OnWindowThread(Sub()
                           Dim Main = StartProgram(NewDataFolder())
                           Try
                               Dim Warnings As New List(Of String)
                               WhenShown(Of dlgSetup)(Sub(Setup)
                                                          ' Selected first, since a control reports Visible as
                                                          ' False while its tab page is hidden, and
                                                          ' pnlWarning.Visible is read below.
                                                          Setup.TabControl1.SelectedTab = Setup.pageButtons
                                                          ' 72-pixel buttons on a 1280 by 1024 screen.
                                                          For Each Arrangement In {(20, 20), (20, 5), (100, 1)}
                                                              ' With the sizes in the comment above: 20 per row is
                                                              ' 20 × 72 = 1440 pixels, wider than 1280; 20 in rows
                                                              ' of 5 is 4 rows, 360 by 288 pixels; 100 in one
                                                              ' column is 7200 pixels, taller than 1024.
                                                              Setup.udNrButtons.Value = Arrangement.Item1
                                                              Setup.udButtonsPerRow.Value = Arrangement.Item2
                                                              Warnings.Add(If(Setup.pnlWarning.Visible, Setup.lblWarningText.Text, "none"))
                                                          Next
                                                          Setup.btnCancelChanges.PerformClick()
                                                      End Sub)
                               Main.tsbtnSetup.PerformClick()
                               Assert.StartsWith("Favorites window will be too wide", Warnings(0))
                               Assert.Equal("none", Warnings(1))
                               Assert.StartsWith("Favorites window will be too tall", Warnings(2))
                           Finally
                               CloseProgram()
                           End Try
                       End Sub)
    End Sub

    <Fact>
    Public Sub TheScanThresholdsShowInSUnits()
        OnWindowThread(Sub()
                           Dim Main = StartProgram(NewDataFolder())
                           Try
                               Dim Labels As New List(Of String)
                               WhenShown(Of dlgSetup)(Sub(Setup)
                                                          Labels.Add(Setup.lblScanThresholdMinimum.Text)
                                                          Labels.Add(Setup.lblScanThresholdMaximum.Text)
                                                          Setup.btnCancelChanges.PerformClick()
                                                      End Sub)
                               Main.tsbtnSetup.PerformClick()
                               ' The limits of a new settings file, -127 and -33 dBm.
                               Assert.Equal({"S0 (-127dBm)", "S9 +40dB (-33dBm)"}, Labels)
                           Finally
                               CloseProgram()
                           End Try
                       End Sub)
    End Sub

End Class
