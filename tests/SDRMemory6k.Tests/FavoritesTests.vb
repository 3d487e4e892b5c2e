Imports Flex.Smoothlake.FlexLib
Imports SDRMemory6k

''' <summary>
''' Each test runs its body through OnWindowThread and calls CloseProgram in Finally, so a failed
''' assertion still leaves no program running for the next test.
''' </summary>
Public Class FavoritesTests

    <Fact>
    Public Sub AFavoriteSetUpInItsDialogShowsItsLabelAndColorsAndTunesItsMemory()
        OnWindowThread(Sub()
                           Dim Main = StartProgram(NewDataFolder())
                           Try
                               AddMemory("40m", "Rag", 7.1234, "LSB")
                               AddMemory("20m", "Net", 14.2345, "CW")
                               Main.tsbtnFavorites.PerformClick()
                               Pump()
                               Dim Favorites = Global.SDRMemory6k.My.MyProject.Forms.frmFavorites

                               ' The steps given to WhenShown act on the setup dialog: they pick
                               ' the memory whose list text ends with "-- Net", label it NET, and
                               ' call PickColor with Gold before the button-colour click and with
                               ' Navy before the text-colour click, so each colour is chosen ahead
                               ' of the button that asks for it.
                               WhenShown(Of dlgSetupFavorite)(Sub(Setup)
                                                                  Setup.cboMemory.SelectedIndex = Setup.cboMemory.Items.Cast(Of String).ToList.FindIndex(Function(Item) Item.EndsWith("-- Net"))
                                                                  Setup.txtLabel.Text = "NET"
                                                                  PickColor("Gold")
                                                                  Setup.btnButtonColor.PerformClick()
                                                                  PickColor("Navy")
                                                                  Setup.btnTextColor.PerformClick()
                                                                  Setup.btnOkay.PerformClick()
                                                              End Sub)
                               ' Releasing the right mouse button on Btn3 is the step after which
                               ' the setup steps above are expected to run; Pump then lets the
                               ' form rebuild its buttons before they are read.
                               ReleaseMouse(Favorites.Controls("Btn3"), MouseButtons.Right)
                               Pump()

                               Dim Button As Control = Favorites.Controls("Btn3")
                               Assert.Equal("NET", Button.Text)
                               Assert.Equal("Gold", Button.BackColor.Name)
                               Assert.Equal("Navy", Button.ForeColor.Name)

                               ' Saved again unchanged, it keeps its colours.
                               WhenShown(Of dlgSetupFavorite)(Sub(Setup) Setup.btnOkay.PerformClick())
                               ' Button still holds the control read before the rebuild, so it is
                               ' looked up again by name below to see the new one.
                               ReleaseMouse(Button, MouseButtons.Right)
                               Pump()
                               ' The button the rebuild replaced is released.
                               Assert.True(Button.IsDisposed)
                               Button = Favorites.Controls("Btn3")
                               Assert.Equal("Gold", Button.BackColor.Name)
                               Assert.Equal("Navy", Button.ForeColor.Name)

                               ' A left-button release tunes the memory chosen in the setup, Net
                               ' at 14.2345 MHz in CW, and not Rag, the first memory added.
                               ReleaseMouse(Button, MouseButtons.Left)
                               Assert.Equal(14.2345, SSDR.MySlice.Freq)
                               Assert.Equal("CW", SSDR.MySlice.DemodMode)
                           Finally
                               CloseProgram()
                           End Try
                       End Sub)
    End Sub

End Class

''' <summary>
''' Steps a user takes in the program's windows that the tests of favourites, scans and setup share.
''' </summary>
