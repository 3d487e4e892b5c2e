Imports SDRMemory6k

''' <summary>
''' Checks rules that need no radio: keeping thresholds within their limits, reading stored bounds,
''' S-unit text, whether a slice is on the panadapter, the favorites window size, rebuilding an old
''' setup file and defaulting missing values.
''' </summary>
Public Class RulesTests

    <Fact>
    Public Sub ScanThresholdsAreKeptBetweenTheThresholdLimits()
        OnWindowThread(Sub()
                           ' Fresh settings make the threshold limits the ones a new file holds,
                           ' not ones left by an earlier test.
                           LoadNewSettings()
                           ' A new settings file holds the limits -127 and -33 dBm.
                           MemoryScanThreshold = -200
                           ' The setter keeps the value within the limits: -200 is below -127, so
                           ' -127 is stored.
                           Assert.Equal(-127, MemoryScanThreshold)
                           MemoryScanThreshold = 0
                           Assert.Equal(-33, MemoryScanThreshold)
                           MemoryScanThreshold = -80
                           Assert.Equal(-80, MemoryScanThreshold)
                           ' -128 and -32 each lie one unit outside a limit, so they show that
                           ' both limits are inclusive and that the frequency threshold is held to
                           ' the same limits.
                           FrequencyScanThreshold = -128
                           Assert.Equal(-127, FrequencyScanThreshold)
                           FrequencyScanThreshold = -32
                           Assert.Equal(-33, FrequencyScanThreshold)

                           ' Stored thresholds outside limits narrowed later read as the nearer limit.
                           ScanThresholdMinimum = -70
                           ' The limits are now -70 to -40, so the stored memory threshold of -80
                           ' reads as -70 and the stored frequency threshold of -33 reads as -40:
                           ' the limits apply when a value is read, too.
                           ScanThresholdMaximum = -40
                           Assert.Equal(-70, MemoryScanThreshold)
                           Assert.Equal(-40, FrequencyScanThreshold)
                       End Sub)
    End Sub

    <Fact>
    Public Sub StringToRectangleReadsStoredBounds()
        OnWindowThread(Sub()
                           ' Rectangle.ToString gives the "{X=10,Y=20,Width=720,Height=170}" form,
                           ' so StringToRectangle must read that as well as the plain comma list
                           ' below.
                           Assert.Equal(New Rectangle(10, 20, 720, 170), StringToRectangle(New Rectangle(10, 20, 720, 170).ToString))
                           Assert.Equal(New Rectangle(0, 0, 720, 170), StringToRectangle("0,0,720,170"))
                       End Sub)
    End Sub

    <Fact>
    Public Sub DBmToSUnitsAroundTheSUnitEdges()
        OnWindowThread(Sub()
                           ' S0 is -127 dBm and each S unit is 6 dB up to S9 at -73 dBm: -122 is 5
                           ' dB over S0, -74 is 5 dB over S8 (-79), -72 is 1 dB over S9, and -128
                           ' is one below S0.
                           Assert.Equal("S0 -1 (-128dBm)", dBmToSUnits(-128))
                           Assert.Equal("S0 (-127dBm)", dBmToSUnits(-127))
                           Assert.Equal("S0 +5dB (-122dBm)", dBmToSUnits(-122))
                           Assert.Equal("S1 (-121dBm)", dBmToSUnits(-121))
                           Assert.Equal("S8 +5dB (-74dBm)", dBmToSUnits(-74))
                           Assert.Equal("S9 (-73dBm)", dBmToSUnits(-73))
                           Assert.Equal("S9 +1dB (-72dBm)", dBmToSUnits(-72))
                       End Sub)
    End Sub

    <Fact>
    Public Sub SliceIsOnScreenUpToBothEdgesOfThePanadapter()
        OnWindowThread(Sub()
                           ' Centred on 14.2 MHz and 0.2 MHz wide: 14.1 to 14.3 MHz.
                           Assert.True(SliceIsOnScreen(14.1, 14.2, 0.2))
                           Assert.True(SliceIsOnScreen(14.3, 14.2, 0.2))
                           Assert.False(SliceIsOnScreen(14.099999, 14.2, 0.2))
                           Assert.False(SliceIsOnScreen(14.300001, 14.2, 0.2))
                       End Sub)
    End Sub

    <Fact>
    Public Sub TheFavoritesWindowHasARowForEveryStartedRowOfButtons()
        OnWindowThread(Sub()
                           ' Expected sizes are built from the template button's size, so the test
                           ' holds whatever size the designer gives it.
                           Dim Btn As Size = Global.SDRMemory6k.My.MyProject.Forms.frmFavorites.btnTemplate0.Size
                           Dim X, Y As Integer
                           ' 22 buttons at 5 per row need 5 rows, since the fifth holds the last
                           ' 2, and the window is 5 buttons wide plus 4 pixels in each direction.
                           Assert.True(CalculateFavoritesWindowSize(22, 5, X, Y))
                           Assert.Equal(New Size(5 * Btn.Width + 4, 5 * Btn.Height + 4), New Size(X, Y))
                           ' 20 buttons fill exactly 4 rows, so no fifth row is added.
                           Assert.True(CalculateFavoritesWindowSize(20, 5, X, Y))
                           Assert.Equal(New Size(5 * Btn.Width + 4, 4 * Btn.Height + 4), New Size(X, Y))
                           ' With fewer buttons than fit in a row, the width follows the 3 buttons
                           ' there are, not the 5 a row could hold.
                           Assert.True(CalculateFavoritesWindowSize(3, 5, X, Y))
                           Assert.Equal(New Size(3 * Btn.Width + 4, Btn.Height + 4), New Size(X, Y))
                           ' A row of zero buttons is refused.
                           Assert.False(CalculateFavoritesWindowSize(3, 0, X, Y))
                       End Sub)
    End Sub

    <Fact>
    Public Sub ASetupFileWithoutRTTYIsRebuilt()
        OnWindowThread(Sub()
                           Dim Data As String = NewDataFolder()
                           ' MyInfo is built on the new folder before the setup file is created,
                           ' as LoadNewSettings does.
                           MyInfo = New ProgramInformation(2, Data, Nothing, Nothing, Nothing)
                           Dim FileName As String = Data & "SDRMemory6k_Setup.xml"
                           ' A setup file from before RTTY: neither the mode nor its filters.
                           Dim Old As DataSet = Nothing
                           Assert.True(CreateSetupDataFile(FileName))
                           Assert.True(LoadXMLdata(FileName, Old))
                           ' Both the RTTY mode row and every RTTY filter row are deleted, to
                           ' match a file made before the mode existed.
                           For Each Row In Old.Tables("Modes").Select("Mode='RTTY'").Concat(Old.Tables("Filters").Select("Mode='RTTY'"))
                               Row.Delete()
                           Next
                           ' AcceptChanges removes the deleted rows from the tables before the set
                           ' is saved.
                           Old.AcceptChanges()
                           Assert.True(SaveXMLdata(FileName, Old))

                           Dim Setup As DataSet = Nothing
                           Dim ErrMsg As String = ""
                           ' Loading must put back exactly one RTTY mode and at least one RTTY
                           ' filter.
                           Assert.True(LoadSetupDataFile(FileName, Setup, ErrMsg), ErrMsg)
                           Assert.Single(Setup.Tables("Modes").Select("Mode='RTTY'"))
                           Assert.NotEmpty(Setup.Tables("Filters").Select("Mode='RTTY'"))
                           Dim Saved As DataSet = Nothing
                           ' Reading the file again shows the repair was written to disk, not only
                           ' made in the loaded set.
                           Assert.True(LoadXMLdata(FileName, Saved))
                           Assert.Single(Saved.Tables("Modes").Select("Mode='RTTY'"))
                       End Sub)
    End Sub

    <Fact>
    Public Sub NoNullKeepsAPresentValueAndDefaultsAMissingOne()
        OnWindowThread(Sub()
                           ' A present value comes back as it is, even when its type is not the
                           ' given one: 14.25 stays a Double though Long is given.
                           Assert.Equal(Of Object)(14.25, NoNull(14.25, GetType(Long), 0L))
                           ' An empty string counts as present, not as missing.
                           Assert.Equal(Of Object)("", NoNull("", GetType(String), "Default"))
                           ' The Integer default 0 comes back as 0L, so a default is given the
                           ' requested type.
                           Assert.Equal(Of Object)(0L, NoNull(DBNull.Value, GetType(Long), 0))
                           Assert.Equal(Of Object)("Default", NoNull(Nothing, GetType(String), "Default"))
                       End Sub)
    End Sub

    ''' <summary>
    ''' Loads a new settings file, made by the program in a folder of its own, as the settings.
    ''' </summary>
    Private Shared Sub LoadNewSettings()
        Dim Data As String = NewDataFolder()
        MyInfo = New ProgramInformation(2, Data, Nothing, Nothing, Nothing)
        ' The settings file is made by the program itself, so the thresholds are held to the
        ' limits a new file holds.
        Assert.True(CreateSettingsDataFile(Data & "SDRMemory6k_Settings.xml"))
        dsSettings = Nothing
        Assert.True(LoadXMLdata(Data & "SDRMemory6k_Settings.xml", dsSettings))
    End Sub

End Class
