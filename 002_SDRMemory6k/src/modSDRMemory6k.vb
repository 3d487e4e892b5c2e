' Keeps the shared state and helpers of a radio memory manager, which moves memory records between
' a typed XML data set, CSV files, list-box text and FlexLib Memory and Slice objects. Program
' settings are name/value text rows in dsSettings, and every typed property converts through the
' private SettingValue accessor. The Create*DataFile functions write the default XML files that
' the load functions fall back on when a file is missing or outdated. A memory record travels as
' strucMemory, a FlexLib Memory paired with further per-memory fields; MemoryFromDataRow,
' DataRowFromMemory, GetFileMemories and GetRadioMemories convert it to and from rows, CSV lines
' or the radio. SSDR and SSDR.MyRadio must be set before any radio-facing call, because Memory
' objects are created on that radio and SelectMemory drives its current slice.
Imports System.IO
Imports Flex.Smoothlake.FlexLib
Imports System.Xml
Imports CustomMsgBox

Module modSDRMemory6k

    ''' <summary>
    ''' The record number of a memory not yet added, "no favourites button", and the fallback index
    ''' when a stored value is null.
    ''' </summary>
    Friend Const NEW_MEMORY As Integer = -1

    Friend Const ALL_GROUPS As String = "-- All Groups --"

#Region " CONSTANT DECLARATIONS "

    ''' <summary>
    ''' S-unit levels in dBm, six apart. S0 is -127, so S5 is -97 and S9 is -73. dBmToSUnits
    ''' compares against these, and the default ScanThresholdMinimum equals S0.
    ''' </summary>
    Friend Const S0 As Integer = -127
    Friend Const S1 As Integer = S0 + 6
    Friend Const S2 As Integer = S1 + 6
    Friend Const S3 As Integer = S2 + 6
    Friend Const S4 As Integer = S3 + 6
    Friend Const S5 As Integer = S4 + 6
    Friend Const S6 As Integer = S5 + 6
    Friend Const S7 As Integer = S6 + 6
    Friend Const S8 As Integer = S7 + 6
    Friend Const S9 As Integer = S8 + 6

#End Region

#Region " CSV FILE LABELS "

    ''' <summary>
    ''' Header names for CSV import. GetFileMemories trims and upper-cases each header cell before
    ''' matching, so a header of ' freq ' still maps to FREQ. HIGHLIGHT and HIGHLIGHT_COLOR are
    ''' recognised, but their values are dropped.
    ''' </summary>
    Friend Const CSV_OWNER As String = "OWNER"
    Friend Const CSV_GROUP As String = "GROUP"
    Friend Const CSV_FREQ As String = "FREQ"
    Friend Const CSV_NAME As String = "NAME"
    Friend Const CSV_MODE As String = "MODE"
    Friend Const CSV_STEP As String = "STEP"
    Friend Const CSV_OFFSET_DIRECTION As String = "OFFSET_DIRECTION"
    Friend Const CSV_REPEATER_OFFSET As String = "REPEATER_OFFSET"
    Friend Const CSV_TONE_MODE As String = "TONE_MODE"
    Friend Const CSV_TONE_VALUE As String = "TONE_VALUE"
    Friend Const CSV_RF_POWER As String = "RF_POWER"
    Friend Const CSV_RX_FILTER_LOW As String = "RX_FILTER_LOW"
    Friend Const CSV_RX_FILTER_HIGH As String = "RX_FILTER_HIGH"
    Friend Const CSV_HIGHLIGHT As String = "HIGHLIGHT"
    Friend Const CSV_HIGHLIGHT_COLOR As String = "HIGHLIGHT_COLOR"
    Friend Const CSV_SQUELCH As String = "SQUELCH"
    Friend Const CSV_SQUELCH_LEVEL As String = "SQUELCH_LEVEL"
    Friend Const CSV_RTTY_MARK As String = "RTTY_MARK"
    Friend Const CSV_RTTY_SHIFT As String = "RTTY_SHIFT"
    Friend Const CSV_DIGL_OFFSET As String = "DIGL_OFFSET"
    Friend Const CSV_DIGU_OFFSET As String = "DIGU_OFFSET"
    Friend Const CSV_SCAN_LOCKOUT As String = "SCAN_LOCKOUT"
    Friend Const CSV_PANADAPTER_BW As String = "PANADAPTER_WIDTH"
    Friend Const CSV_TX_PROFILE As String = "TRANSMIT_PROFILE"
    Friend Const CSV_MIC_PROFILE As String = "MICROPHONE_PROFILE"
    Friend Const CSV_FAVORITES_BUTTON As String = "FAVORITES_BUTTON"
    Friend Const CSV_FAVORITES_LABEL As String = "FAVORITES_LABEL"
    Friend Const CSV_FAVORITES_BACKCOLOR As String = "FAVORITES_BACKCOLOR"
    Friend Const CSV_FAVORITES_TEXTCOLOR As String = "FAVORITES_TEXTCOLOR"

#End Region

#Region " MEMORY FIELDS "

    ''' <summary>
    ''' Column names that DataRowFromMemory uses when it fills a Memories row. Except for Freq, each
    ''' string equals its DB_ counterpart, which is why DataRowFromMemory writes the frequency under
    ''' DB_FREQ ('Frequency') and not MEM_FREQ.
    ''' </summary>
    Friend Const MEM_RADIO_ACK As String = "RadioAck"
    Friend Const MEM_INDEX As String = "Index"
    Friend Const MEM_OWNER As String = "Owner"
    Friend Const MEM_GROUP As String = "Group"
    Friend Const MEM_FREQ As String = "Freq"
    Friend Const MEM_NAME As String = "Name"
    Friend Const MEM_MODE As String = "Mode"
    Friend Const MEM_STEP As String = "Step"
    Friend Const MEM_OFFSET_DIRECTION As String = "OffsetDirection"
    Friend Const MEM_REPEATER_OFFSET As String = "RepeaterOffset"
    Friend Const MEM_TONE_MODE As String = "ToneMode"
    Friend Const MEM_TONE_VALUE As String = "ToneValue"
    Friend Const MEM_SQUELCH_ON As String = "SquelchOn"
    Friend Const MEM_SQUELCH_LEVEL As String = "SquelchLevel"
    Friend Const MEM_RF_POWER As String = "RFPower"
    Friend Const MEM_RX_FILTER_LOW As String = "RXFilterLow"
    Friend Const MEM_RX_FILTER_HIGH As String = "RXFilterHigh"
    Friend Const MEM_RTTY_MARK As String = "RTTYMark"
    Friend Const MEM_RTTY_SHIFT As String = "RTTYShift"
    Friend Const MEM_DIGL_OFFSET As String = "DIGLOffset"
    Friend Const MEM_DIGU_OFFSET As String = "DIGUOffset"

#End Region

#Region " DATABASE FIELDS "

    ''' <summary>
    ''' Column names of the Memories table, read by MemoryFromDataRow and SelectMemory.
    ''' GetMyMemories sorts on the literal 'Frequency', which matches DB_FREQ, so renaming that
    ''' column means changing both places.
    ''' </summary>
    Friend Const DB_INDEX As String = "Index"
    Friend Const DB_OWNER As String = "Owner"
    Friend Const DB_GROUP As String = "Group"
    Friend Const DB_NAME As String = "Name"
    Friend Const DB_FREQ As String = "Frequency"
    Friend Const DB_MODE As String = "Mode"
    Friend Const DB_STEP As String = "Step"
    Friend Const DB_OFFSET_DIRECTION As String = "OffsetDirection"
    Friend Const DB_REPEATER_OFFSET As String = "RepeaterOffset"
    Friend Const DB_TONE_MODE As String = "ToneMode"
    Friend Const DB_TONE_VALUE As String = "ToneValue"
    Friend Const DB_RF_POWER As String = "RFPower"
    Friend Const DB_HIGHLIGHT As String = "Highlight"
    Friend Const DB_HIGHLIGHT_COLOR As String = "HighlightColor"
    Friend Const DB_RX_FILTER_LOW As String = "RXFilterLow"
    Friend Const DB_RX_FILTER_HIGH As String = "RXFilterHigh"
    Friend Const DB_SQUELCH_ON As String = "SquelchOn"
    Friend Const DB_SQUELCH_LEVEL As String = "SquelchLevel"
    Friend Const DB_RTTY_MARK As String = "RTTYMark"
    Friend Const DB_RTTY_SHIFT As String = "RTTYShift"
    Friend Const DB_DIGL_OFFSET As String = "DIGLOffset"
    Friend Const DB_DIGU_OFFSET As String = "DIGUOffset"
    Friend Const DB_SCAN_LOCKOUT As String = "ScanLockout"
    Friend Const DB_PANADAPTER_BW As String = "PanadapterBandwidth"
    Friend Const DB_TX_PROFILE As String = "TXprofile"
    Friend Const DB_MIC_PROFILE As String = "MicProfile"
    Friend Const DB_FAV_BUTTON As String = "FavoritesButton"
    Friend Const DB_FAV_LABEL As String = "FavoritesLabel"
    Friend Const DB_FAV_BACKCOLOR As String = "FavoritesBackColor"
    Friend Const DB_FAV_TEXTCOLOR As String = "FavoritesTextColor"

#End Region

#Region "  MESSAGE BOX INFO  "

    Friend MsgText As String
    Friend MsgCaption As String
    Friend CustMsgBox As CustomMsgBox

#End Region

#Region " PROGRAM VARIABLES "

    Friend MyInfo As ProgramInformation = New ProgramInformation(2, Nothing, Nothing, Nothing, Nothing)
    ''' <summary>
    ''' Radio access object shared by every radio-facing function here through MyRadio, MySlice and
    ''' MemoryList. It must be set before MemoryFromDataRow or GetFileMemories run, because both
    ''' create Memory objects on SSDR.MyRadio.
    ''' </summary>
    Friend SSDR As SSDRlib

    Friend dsSetup As DataSet                        ' Holds program setup data
    Friend SetupDataFile As String                   ' The setup data file

    Friend dsSettings As DataSet                     ' Holds program setting data
    Friend SettingsDataFile As String                ' The settings data file

    Friend dsMemories As dsSDRMemory6k               ' Holds program memory data
    Friend MemoriesDataFile As String                ' The memory data file
    Friend bsMemories As BindingSource

    Friend SmartSDRprocess As Process = Nothing
    Friend SmartSDRversion As String
    ''' <summary>
    ''' These start True, so code reading the flags treats the threshold limits as changed on first
    ''' use. The ScanThresholdMaximum and ScanThresholdMinimum setters raise them again, and nothing
    ''' in this module lowers them.
    ''' </summary>
    Friend ScanThresholdMaximumChanged As Boolean = True
    Friend ScanThresholdMinimumChanged As Boolean = True
    ''' <summary>
    ''' Raised by the ScanType setter on every write, even when the same value is written again.
    ''' Nothing in this module clears it.
    ''' </summary>
    Friend ScanTypeChanged As Boolean = False

    Friend MemoryProperties(,) As String

    ''' <summary>
    ''' Backing field for ScanType. Writes should go through the property so that ScanTypeChanged is
    ''' raised.
    ''' </summary>
    Dim propScanType As enumScanType = enumScanType.ScanOff

#End Region

#Region " RADIO MEMORY STRUCTURE "

    ''' <summary>
    ''' Pairs a FlexLib Memory with further per-memory settings: power, scan lockout, panadapter
    ''' width, profiles and favorites button. Memory is Nothing until Initialize or an assignment
    ''' sets it, so DisplayString on a fresh instance throws.
    ''' </summary>
    Friend Structure strucMemory
        Public Memory As Memory
        Public RFPower As Integer
        Public ScanLockout As Boolean
        Public PanadapterBandwidth As Double
        Public TXprofile As String
        Public MicProfile As String
        Public FavoritesButton As Integer
        Public FavoritesButtonLabel As String
        Public FavoritesButtonBackColor As String
        Public FavoritesButtonTextColor As String

        ''' <summary>
        ''' Gives every field a working default and creates the Memory object on the given radio
        ''' with index 0. GetFileMemories calls this for each CSV line, so any column the file lacks
        ''' keeps these values. For example, a file with only FREQ and NAME still yields mode USB,
        ''' filter 100 to 2900 and power 100.
        ''' </summary>
        Public Sub Initialize(ByRef _Radio As Radio)
            Memory = New Memory(_Radio, 0)
            Memory.Owner = ""
            Memory.Group = ""
            Memory.Freq = 14.1
            Memory.Name = ""
            Memory.Mode = "USB"
            Memory.Step = 50
            Memory.OffsetDirection = FMTXOffsetDirection.SIMPLEX
            Memory.RepeaterOffset = 0
            Memory.ToneMode = FMToneMode.OFF
            Memory.ToneValue = ""
            Memory.RXFilterLow = 100
            Memory.RXFilterHigh = 2900
            Memory.SquelchOn = False
            Memory.SquelchLevel = 0
            Memory.RTTYMark = 2125
            Memory.RTTYShift = 170
            Memory.DIGLOffset = -2040
            Memory.DIGUOffset = 1500

            RFPower = 100
            ScanLockout = False
            PanadapterBandwidth = 0.0396
            TXprofile = ""
            MicProfile = ""
            FavoritesButton = NEW_MEMORY
            FavoritesButtonLabel = ""
            FavoritesButtonBackColor = "WhiteSmoke"
            FavoritesButtonTextColor = "Black"

        End Sub

        ''' <summary>
        ''' Builds the list-box line for this memory by copying group, name, frequency and mode into
        ''' a strucMemoryList. ParseListBoxItem reads the same format back.
        ''' </summary>
        Public Function DisplayString(GroupLength As Integer, NameLength As Integer) As String
            Dim MemoryList As strucMemoryList
            MemoryList = New strucMemoryList
            MemoryList.Populate(Memory)
            Return MemoryList.GetString(GroupLength, NameLength)
        End Function


        ''' <summary>
        ''' Zoom steps as a power of two: round(log2(PanadapterBandwidth / MinBW)), floored at 0.
        ''' With the default 0.0396 and a MinBW of 0.005, the ratio is 7.92 and log2 is about 2.99,
        ''' giving 3. A width of 0 gives negative infinity and therefore 0. Math.Round rounds halves
        ''' to even, so a ratio of exactly 2^2.5 gives 2.
        ''' </summary>
        Public Function PanadapterZoomFactor(MinBW As Double) As Integer

            Return Math.Max(0, Math.Round(Math.Log(PanadapterBandwidth / MinBW) / Math.Log(2)))

        End Function

    End Structure

    ''' <summary>
    ''' The four fields shown in one list-box line. The same shape serves for building a line
    ''' (Populate, GetString) and for reading one back (ParseListBoxItem).
    ''' </summary>
    Friend Structure strucMemoryList
        Dim Group As String
        Dim Name As String
        Dim Freq As Double
        Dim Mode As String

        ''' <summary>
        ''' Counts as empty only when group, name and mode are all null or empty and Freq is not
        ''' above zero. A negative Freq therefore also counts as empty.
        ''' </summary>
        Public Function IsEmpty() As Boolean

            If Not String.IsNullOrEmpty(Group) Then Return False
            If Not String.IsNullOrEmpty(Name) Then Return False
            If Freq > 0.0 Then Return False
            If Not String.IsNullOrEmpty(Mode) Then Return False

            Return True

        End Function

        Public Sub Populate(mem As Memory)

            Group = mem.Group
            Name = mem.Name
            Freq = mem.Freq
            Mode = mem.Mode

        End Sub

        ''' <summary>
        ''' Pads group and name to the given widths so the columns line up; longer values are not
        ''' cut. For example, group 'Ham' padded to 5, name 'Net' padded to 6 and 14.1 MHz USB give
        ''' 'Ham  :  Net    -- 14.100000 MHz USB'. The frequency always has six decimals, with the
        ''' current culture's thousands separator from 1000 up.
        ''' </summary>
        Public Function GetString(MaxGroupLength As Integer, MaxNameLength As Integer)
            Return Group.PadRight(MaxGroupLength) & ":  " & Name.PadRight(MaxNameLength) & " -- " & Format(Freq, "###,##0.000000") & " MHz " & Mode
        End Function

    End Structure

#End Region

#Region " SCAN TYPES "

    Friend Enum enumScanType As Byte
        ScanOff = 0
        MemoryScan = 1
        FrequencyScan = 2
    End Enum

    ''' <summary>
    ''' Every write raises ScanTypeChanged, even when the value does not change, so the flag records
    ''' writes rather than differences.
    ''' </summary>
    Friend Property ScanType As enumScanType
        Get
            Return propScanType
        End Get
        Set(value As enumScanType)
            propScanType = value
            ScanTypeChanged = True
        End Set
    End Property

#End Region

#Region " PROGRAM SETTINGS "

    ''' <summary>
    ''' Each property below is a typed view of one row in the Settings table, and the conversion is
    ''' implicit. Booleans are stored as 'True' or 'False', and Single and Double values are written
    ''' and read in the current culture's number format.
    ''' </summary>
    Friend Property ActiveGroup As String
        Get
            Return SettingValue("ActiveGroup")
        End Get
        Set(value As String)
            SettingValue("ActiveGroup") = value
        End Set
    End Property

    ''' <summary>
    ''' If the stored text is not a Boolean, as with the '***ERROR***' that SettingValue returns on
    ''' failure, the implicit conversion throws InvalidCastException in the caller.
    ''' </summary>
    Friend Property AutoConnect As Boolean
        Get
            Return SettingValue("AutoConnect")
        End Get
        Set(value As Boolean)
            SettingValue("AutoConnect") = value
        End Set
    End Property

    Friend Property CanChangeTXpower As Boolean
        Get
            Return SettingValue("CanChangeTXpower")
        End Get
        Set(value As Boolean)
            SettingValue("CanChangeTXpower") = value
        End Set
    End Property

    Friend Property CloseWithSmartSDR As Boolean
        Get
            Return SettingValue("CloseWithSmartSDR")
        End Get
        Set(value As Boolean)
            SettingValue("CloseWithSmartSDR") = value
        End Set
    End Property

    Friend Property DisplayFavorites As Boolean
        Get
            Return SettingValue("DisplayFavorites")
        End Get
        Set(value As Boolean)
            SettingValue("DisplayFavorites") = value
        End Set
    End Property

    ''' <summary>
    ''' Stored as Point.ToString text such as '{X=10,Y=20}' and handed to StringToPoint on read.
    ''' </summary>
    Friend Property EditMemoryWindowPosition As Point
        Get
            Return StringToPoint(SettingValue("EditMemoryWindowPosition"))
        End Get
        Set(value As Point)
            SettingValue("EditMemoryWindowPosition") = value.ToString
        End Set
    End Property

    ''' <summary>
    ''' Val returns 0 for text with no leading number. A missing or failed read therefore gives 0
    ''' buttons per row, which makes CalculateFavoritesWindowSize fail on its division.
    ''' </summary>
    Friend Property FavoritesButtonsPerRow As Integer
        Get
            Return Val(SettingValue("FavoritesButtonsPerRow"))
        End Get
        Set(value As Integer)
            SettingValue("FavoritesButtonsPerRow") = value
        End Set
    End Property

    Friend Property FavoritesWindowAlwaysOnTop As Boolean
        Get
            Return SettingValue("FavoritesWindowAlwaysOnTop")
        End Get
        Set(value As Boolean)
            SettingValue("FavoritesWindowAlwaysOnTop") = value
        End Set
    End Property

    Friend Property FavoritesWindowPosition As Point
        Get
            Return StringToPoint(SettingValue("FavoritesWindowPosition"))
        End Get
        Set(value As Point)
            SettingValue("FavoritesWindowPosition") = value.ToString
        End Set
    End Property

    ''' <summary>
    ''' Single settings are stored in the current culture. CreateSettingsDataFile builds the
    ''' defaults with that culture's decimal separator so they read back here, for example '0,5'
    ''' under a comma-decimal culture.
    ''' </summary>
    Friend Property FrequencyScanDelay As Single
        Get
            Return SettingValue("FrequencyScanDelay")
        End Get
        Set(value As Single)
            SettingValue("FrequencyScanDelay") = value
        End Set
    End Property

    ''' <summary>
    ''' Double.Parse uses the current culture and throws on the '***ERROR***' text, whereas the
    ''' Val-based readers turn that text into 0.
    ''' </summary>
    Friend Property FrequencyScanHighLimit As Double
        Get
            Return Double.Parse(SettingValue("FrequencyScanHighLimit"))
        End Get
        Set(value As Double)
            SettingValue("FrequencyScanHighLimit") = value
        End Set
    End Property

    Friend Property FrequencyScanLowLimit As Double
        Get
            Return Double.Parse(SettingValue("FrequencyScanLowLimit"))
        End Get
        Set(value As Double)
            SettingValue("FrequencyScanLowLimit") = value
        End Set
    End Property

    Friend Property FrequencyScanSlice As String
        Get
            Return SettingValue("FrequencyScanSlice")
        End Get
        Set(value As String)
            SettingValue("FrequencyScanSlice") = value
        End Set
    End Property

    Friend Property FrequencyScanSpeed As Single
        Get
            Return SettingValue("FrequencyScanSpeed")
        End Get
        Set(value As Single)
            SettingValue("FrequencyScanSpeed") = value
        End Set
    End Property

    Friend Property FrequencyScanStepSize As Single
        Get
            Return SettingValue("FrequencyScanStepSize")
        End Get
        Set(value As Single)
            SettingValue("FrequencyScanStepSize") = value
        End Set
    End Property

    ''' <summary>
    ''' Clamped to the scan threshold limits on both read and write. With the default limits -127
    ''' and -33, the default stored value 0 reads back as -33.
    ''' </summary>
    Friend Property FrequencyScanThreshold As Integer
        Get
            ' Val reads the leading number, so '' and '***ERROR***' both give 0. Each comparison
            ' below reads the limits again through SettingValue.
            Dim iVal As Integer = Val(SettingValue("FrequencyScanThreshold"))

            Select Case iVal
                Case Is < ScanThresholdMinimum
                    iVal = ScanThresholdMinimum
                Case Is > ScanThresholdMaximum
                    iVal = ScanThresholdMaximum
            End Select

            Return iVal

        End Get
        Set(value As Integer)
            ' The setter clamps before storing, so the file never holds a value outside the limits
            ' in force at write time. A later change to the limits is caught by the clamp in the
            ' getter.
            If value < ScanThresholdMinimum Then
                SettingValue("FrequencyScanThreshold") = ScanThresholdMinimum

            ElseIf value > ScanThresholdMaximum Then
                SettingValue("FrequencyScanThreshold") = ScanThresholdMaximum

            Else
                SettingValue("FrequencyScanThreshold") = value

            End If
        End Set
    End Property

    Friend Property FrequencyScanWindowAlwaysOnTop As Boolean
        Get
            Return SettingValue("FrequencyScanWindowAlwaysOnTop")
        End Get
        Set(value As Boolean)
            SettingValue("FrequencyScanWindowAlwaysOnTop") = value
        End Set
    End Property

    Friend Property FrequencyScanWindowPosition As Point
        Get
            Return StringToPoint(SettingValue("FrequencyScanWindowPosition"))
        End Get
        Set(value As Point)
            SettingValue("FrequencyScanWindowPosition") = value.ToString
        End Set
    End Property

    ''' <summary>
    ''' This is the only getter that passes a default: MyInfo.DataPath goes on to GetDataSetValue,
    ''' while every other getter passes Nothing.
    ''' </summary>
    Friend Property LastImportExportPath As String
        Get
            Return SettingValue("LastImportExportPath", MyInfo.DataPath)
        End Get
        Set(value As String)
            SettingValue("LastImportExportPath") = value
        End Set
    End Property

    Friend Property MainWindowAlwaysOnTop As Boolean
        Get
            Return SettingValue("MainWindowAlwaysOnTop")
        End Get
        Set(value As Boolean)
            SettingValue("MainWindowAlwaysOnTop") = value
        End Set
    End Property

    Friend Property MainWindowBounds As Rectangle
        Get
            Return StringToRectangle(SettingValue("MainWindowBounds"))
        End Get
        Set(value As Rectangle)

            ' A minimized window reports coordinates near -32000. Such bounds are not saved, so
            ' the last stored value stays.
            If IsMinimized(value) Then Exit Property

            ' Clamping example: with a virtual screen 1920 wide, X=1800 and Width=720 give Right
            ' 2520, so X becomes 1200. A window wider than the screen gets a negative X, and the
            ' next check sets it to 0.
            Dim ScreenSize As Rectangle = SystemInformation.VirtualScreen

            'Find and correct for any part off the screen
            If value.Right > ScreenSize.Width Then value.X = ScreenSize.Width - value.Width
            If value.X < 0 Then value.X = 0

            If value.Bottom > ScreenSize.Height Then value.Y = ScreenSize.Height - value.Height
            If value.Y < 0 Then value.Y = 0

            ' Rectangle.ToString gives '{X=..,Y=..,Width=..,Height=..}', which StringToRectangle
            ' reduces to digits and commas. X and Y are zero or above by this point, so no minus
            ' sign is lost.
            SettingValue("MainWindowBounds") = value.ToString

        End Set
    End Property

    Friend Property ManageMemoriesWindowPosition As Point
        Get
            Return StringToPoint(SettingValue("ManageMemoriesWindowPosition"))
        End Get
        Set(value As Point)
            SettingValue("ManageMemoriesWindowPosition") = value.ToString
        End Set
    End Property

    Friend Property MemoryScanGroup As String
        Get
            Return SettingValue("MemoryScanGroup")
        End Get
        Set(value As String)
            SettingValue("MemoryScanGroup") = value
        End Set
    End Property

    Friend Property MemoryScanDelay As Single
        Get
            Return SettingValue("MemoryScanDelay")
        End Get
        Set(value As Single)
            SettingValue("MemoryScanDelay") = value
        End Set
    End Property

    Friend Property MemoryScanSlice As String
        Get
            Return SettingValue("MemoryScanSlice")
        End Get
        Set(value As String)
            SettingValue("MemoryScanSlice") = value
        End Set
    End Property

    Friend Property MemoryScanSpeed As Single
        Get
            Return SettingValue("MemoryScanSpeed")
        End Get
        Set(value As Single)
            SettingValue("MemoryScanSpeed") = value
        End Set
    End Property

    ''' <summary>
    ''' Same clamping as FrequencyScanThreshold: with limits -127 and -33, a stored -20 reads as -33
    ''' and a stored -140 reads as -127.
    ''' </summary>
    Friend Property MemoryScanThreshold As Integer
        Get
            Dim iVal As Integer = Val(SettingValue("MemoryScanThreshold"))

            Select Case iVal
                Case Is < ScanThresholdMinimum
                    iVal = ScanThresholdMinimum
                Case Is > ScanThresholdMaximum
                    iVal = ScanThresholdMaximum
            End Select

            Return iVal

        End Get
        Set(value As Integer)
            If value < ScanThresholdMinimum Then
                SettingValue("MemoryScanThreshold") = ScanThresholdMinimum

            ElseIf value > ScanThresholdMaximum Then
                SettingValue("MemoryScanThreshold") = ScanThresholdMaximum

            Else
                SettingValue("MemoryScanThreshold") = value

            End If
        End Set
    End Property

    Friend Property MemoryScanWindowAlwaysOnTop As Boolean
        Get
            Return SettingValue("MemoryScanWindowAlwaysOnTop")
        End Get
        Set(value As Boolean)
            SettingValue("MemoryScanWindowAlwaysOnTop") = value
        End Set
    End Property

    Friend Property MemoryScanWindowPosition As Point
        Get
            Return StringToPoint(SettingValue("MemoryScanWindowPosition"))
        End Get
        Set(value As Point)
            SettingValue("MemoryScanWindowPosition") = value.ToString
        End Set
    End Property

    Friend Property MinimizeFavoritesWindow As Boolean
        Get
            Return SettingValue("MinimizeFavoritesWindow")
        End Get
        Set(value As Boolean)
            SettingValue("MinimizeFavoritesWindow") = value
        End Set
    End Property

    Friend Property MinimizeOnSelect As Boolean
        Get
            Return SettingValue("MinimizeOnSelect")
        End Get
        Set(value As Boolean)
            SettingValue("MinimizeOnSelect") = value
        End Set
    End Property

    Friend Property MinimizeOnStartup As Boolean
        Get
            Return SettingValue("MinimizeOnStartup")
        End Get
        Set(value As Boolean)
            SettingValue("MinimizeOnStartup") = value
        End Set
    End Property

    Friend Property MinimizeScanWindow As Boolean
        Get
            Return SettingValue("MinimizeScanWindow")
        End Get
        Set(value As Boolean)
            SettingValue("MinimizeScanWindow") = value
        End Set
    End Property

    Friend Property NumberOfFavoritesButtons As Integer
        Get
            Return Val(SettingValue("NumberOfFavoritesButtons"))
        End Get
        Set(value As Integer)
            SettingValue("NumberOfFavoritesButtons") = value
        End Set
    End Property

    ''' <summary>
    ''' Writing either limit raises its Changed flag. The stored threshold settings are not
    ''' re-clamped here; they are clamped only on their next read or write.
    ''' </summary>
    Friend Property ScanThresholdMaximum As Integer
        Get
            Return Val(SettingValue("ScanThresholdMaximum"))

        End Get
        Set(value As Integer)

            SettingValue("ScanThresholdMaximum") = value
            ScanThresholdMaximumChanged = True

        End Set
    End Property

    Friend Property ScanThresholdMinimum As Integer
        Get
            Return Val(SettingValue("ScanThresholdMinimum"))

        End Get
        Set(value As Integer)

            SettingValue("ScanThresholdMinimum") = value

            ScanThresholdMinimumChanged = True

        End Set
    End Property

    ''' <summary>
    ''' The setter stores value.ToString, 'True' or 'False', which is the same text the implicit
    ''' conversion produces in the other Boolean setters.
    ''' </summary>
    Friend Property SetFocus As Boolean
        Get
            Return SettingValue("SetFocus")
        End Get
        Set(value As Boolean)
            SettingValue("SetFocus") = value.ToString
        End Set
    End Property

    Friend Property SetFocusTarget As String
        Get
            Return SettingValue("SetFocusTarget")
        End Get
        Set(value As String)
            SettingValue("SetFocusTarget") = value
        End Set
    End Property

    Friend Property SetupWindowPosition As Point
        Get
            Return StringToPoint(SettingValue("SetupWindowPosition"))
        End Get
        Set(value As Point)
            SettingValue("SetupWindowPosition") = value.ToString
        End Set
    End Property

    ''' <summary>
    ''' Central accessor for the Settings table: it finds the row whose SettingName equals
    ''' strSetting and reads or writes that row's SettingValue text. A failed read shows a message
    ''' box and returns '***ERROR***'. A typed caller then gets 0 (Val), throws (Boolean or
    ''' Double.Parse), or receives the text itself (String settings). dsSettings must be loaded
    ''' before any property runs.
    ''' </summary>
    Private Property SettingValue(strSetting As String, Optional strDefault As String = Nothing) As String
        Get
            Dim ErrMsg As String = ""
            Dim strValue As String = ""

            If GetDataSetValue(dsSettings, "Settings", "SettingName", strSetting, "SettingValue", strValue, strDefault, ErrMsg) Then
                Return strValue
            Else
                MsgBox("Error getting '" & strSetting & "' value!" & vbNewLine & vbNewLine & ErrMsg,
               MsgBoxStyle.Exclamation,
               "ERROR GETTING VALUE!")
                Return "***ERROR***"
            End If

        End Get
        Set(value As String)
            Dim ErrMsg As String = ""
            If Not SetDataSetValue(dsSettings, "Settings", "SettingName", strSetting, "SettingValue", value, ErrMsg) Then _
            MsgBox("Error setting '" & strSetting & "' value!" & vbNewLine & vbNewLine & ErrMsg,
               MsgBoxStyle.Exclamation,
               "ERROR SETTING VALUE!")

        End Set
    End Property

#Region " CREATE XML SETTINGS FILE "

    ''' <summary>
    ''' Writes a fresh settings file: one Settings table of SettingName/SettingValue text rows
    ''' holding the defaults the properties above expect. It returns the result of SaveXMLdata, or
    ''' False with ErrMsg on an exception. It creates MyInfo.DataPath if needed, but saves to
    ''' strFileName as given.
    ''' </summary>
    Friend Function CreateSettingsDataFile(ByVal strFileName As String,
                                    Optional ByRef ErrMsg As String = "") As Boolean

        Dim col As DataColumn
        ' Decimal defaults are built with the current culture's separator, so '0' & strDec & '5'
        ' becomes '0.5' or '0,5' and converts back to 0.5 through the Single properties in that
        ' same culture.
        Dim strDec As String = System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
        Dim dt As DataTable

        Try

            dt = New DataTable("Settings")
            With dt

                'SettingName
                col = New DataColumn("SettingName", Type.GetType("System.String"))
                .Columns.Add(col)

                'SettingValue
                col = New DataColumn("SettingValue", Type.GetType("System.String"))
                .Columns.Add(col)

                ' Calling AcceptChanges both before and after adding the rows leaves every row in
                ' the Unchanged state.
                .AcceptChanges()

                ' Row order does not matter, because SettingValue looks rows up by SettingName. A
                ' property whose name has no row here fails its read through SettingValue.
                .Rows.Add("ActiveGroup", "")
                .Rows.Add("AutoConnect", False.ToString)
                .Rows.Add("CanChangeTXpower", False.ToString)
                .Rows.Add("CloseWithSmartSDR", False.ToString)
                .Rows.Add("DisplayFavorites", False.ToString)
                .Rows.Add("EditMemoryWindowPosition", "0, 0")
                .Rows.Add("FavoritesButtonsPerRow", "5")
                .Rows.Add("FavoritesWindowPosition", "0,0")
                .Rows.Add("FavoritesWindowAlwaysOnTop", False.ToString)
                .Rows.Add("FrequencyScanDelay", "0" & strDec & "5")
                .Rows.Add("FrequencyScanHighLimit", "0" & strDec & "0")
                .Rows.Add("FrequencyScanLowLimit", "0" & strDec & "0")
                .Rows.Add("FrequencyScanSlice", "RX1")
                .Rows.Add("FrequencyScanSpeed", "0" & strDec & "5")
                .Rows.Add("FrequencyScanStepSize", "1" & strDec & "0")
                .Rows.Add("FrequencyScanThreshold", "0")
                .Rows.Add("FrequencyScanWindowAlwaysOnTop", False.ToString)
                .Rows.Add("FrequencyScanWindowPosition", "0,0")
                .Rows.Add("LastImportExportPath", MyInfo.DataPath)
                .Rows.Add("MainWindowAlwaysOnTop", False.ToString)
                .Rows.Add("MainWindowBounds", "0,0,720,170")
                .Rows.Add("ManageMemoriesWindowPosition", "0,0")
                .Rows.Add("MemoryScanGroup", "")
                .Rows.Add("MemoryScanDelay", "0" & strDec & "5")
                .Rows.Add("MemoryScanSlice", "RX1")
                .Rows.Add("MemoryScanSpeed", "0" & strDec & "5")
                .Rows.Add("MemoryScanThreshold", "0")
                .Rows.Add("MemoryScanWindowAlwaysOnTop", False.ToString)
                .Rows.Add("MemoryScanWindowPosition", "0,0")
                .Rows.Add("MinimizeFavoritesWindow", False.ToString)
                .Rows.Add("MinimizeOnSelect", False.ToString)
                .Rows.Add("MinimizeOnStartup", False.ToString)
                .Rows.Add("MinimizeScanWindow", False.ToString)
                .Rows.Add("NumberOfFavoritesButtons", "20")
                ' Scan threshold limits in dBm: -127 equals S0, and -33 is 40 dB above S9 (-73).
                ' The threshold defaults of '0' above lie outside this range and are clamped to
                ' -33 when read.
                .Rows.Add("ScanThresholdMaximum", "-33")
                .Rows.Add("ScanThresholdMinimum", "-127")
                .Rows.Add("SetFocus", False.ToString)
                .Rows.Add("SetFocusTarget", "")
                .Rows.Add("SetupWindowPosition", "0,0")

                .AcceptChanges()

            End With

            'Add datatable to dataset
            Dim ds As DataSet = New DataSet
            ds.DataSetName = "SDRMemory6k_Settings_Data"
            ds.Tables.Add(dt)
            ds.AcceptChanges()

            'Make sure directory exists
            If Not Directory.Exists(MyInfo.DataPath) Then
                Directory.CreateDirectory(MyInfo.DataPath)
            End If

            'Save the dataset
            CreateSettingsDataFile = SaveXMLdata(strFileName, ds, ErrMsg)

        Catch ex As Exception
            ErrMsg = "FUNCTION: CreateSetupFile -- " & ex.Message & vbNewLine
            CreateSettingsDataFile = False
        End Try

    End Function

#End Region

#End Region

#Region " BRING FOCUS TO APP "

    ''' <summary>
    ''' Returns the main window handle of the first running process whose name contains _name; the
    ''' match is case-sensitive. It returns IntPtr.Zero for an empty name, for no match and for any
    ''' exception. The handle can itself be zero when the process has no main window, and
    ''' SelectMemory then skips the focus change.
    ''' </summary>
    Friend Function GetFocusTargetHandle(_name As String) As IntPtr

        Try

            If Not String.IsNullOrEmpty(_name) Then

                For Each p In Process.GetProcesses()
                    If p.ProcessName.Contains(_name) Then
                        Return p.MainWindowHandle
                    End If
                Next

            End If

            Return IntPtr.Zero

        Catch ex As Exception
            Return IntPtr.Zero
        End Try

    End Function

#End Region

#Region " DATABASE FILE FUNCTIONS "

    ''' <summary>
    ''' Fills Memories from every row of the Memories table in ascending frequency order, after
    ''' clearing the list. One strucMemory variable is reused: MemoryFromDataRow re-initialises it
    ''' and creates a new Memory object for each row, and Add stores a copy of the structure. On an
    ''' exception, the list keeps the rows added so far and False is returned.
    ''' </summary>
    Friend Function GetMyMemories(ByRef ds As dsSDRMemory6k,
                                  ByRef Memories As List(Of strucMemory),
                                  Optional ByRef ErrMsg As String = "") As Boolean

        Try

            Dim Memory As New strucMemory

            Memories.Clear()

            'Get the memories from the database sorted by frequency
            Dim MemoryRows() As DataRow = ds.Tables("Memories").Select("", "Frequency ASC")
            Dim NrRows As Integer = MemoryRows.Length

            If NrRows > 0 Then

                For Each MemoryRow As DataRow In MemoryRows

                    'Get the data from the database
                    MemoryFromDataRow(MemoryRow, Memory, ErrMsg)

                    'Add the memory to the collection
                    Memories.Add(Memory)

                Next

            End If

            Return True

        Catch ex As Exception
            ErrMsg = ex.Message
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Builds the list from the radio's memory list. Each entry starts from Initialize defaults and
    ''' then takes the radio's own Memory object, found by index. Only that object reflects the
    ''' radio; RFPower, ScanLockout, the profiles and the favorites fields stay at their defaults.
    ''' </summary>
    Friend Function GetRadioMemories(ByRef Memories As List(Of strucMemory),
                                     Optional ByRef ErrMsg As String = "") As Boolean

        Dim Memory As strucMemory

        Try

            Memories.Clear()

            If SSDR.MemoryList.Count > 0 Then

                For Each Mem In SSDR.MemoryList
                    Memory = New strucMemory
                    Memory.Initialize(SSDR.MyRadio)
                    With Memory
                        .Memory = SSDR.MyRadio.FindMemoryByIndex(Mem.Index)
                    End With

                    'Add the memory to the collection
                    Memories.Add(Memory)
                Next

            End If

            Return True

        Catch ex As Exception
            ErrMsg = ex.Message
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Loads the setup data set, creating the default file first when none exists. A loaded file
    ''' whose Modes table has no 'RTTY' row is overwritten with a fresh default file and loaded
    ''' again, so any edits to Filters, Offsets or CTCSS are replaced too. On any failure, ds is set
    ''' to Nothing, ErrMsg holds the reason and False is returned.
    ''' </summary>
    Friend Function LoadSetupDataFile(ByVal strFileName As String,
                                      ByRef ds As DataSet,
                                      Optional ByRef ErrMsg As String = "") As Boolean

        Try

            Dim dv() As DataRow

            'If no file exists then create and save a default one
            If Not My.Computer.FileSystem.FileExists(strFileName) Then
                If Not CreateSetupDataFile(strFileName, ErrMsg) Then
                    Throw New ApplicationException("Error creating program setup data file." & vbNewLine & vbNewLine &
                                                    ErrMsg)
                End If
            End If


            'Load the dataset from the file
            If Not LoadXMLdata(strFileName, ds, , ErrMsg) Then
                Throw New ApplicationException("Error loading program setup data." & vbNewLine & vbNewLine & ErrMsg)
            End If

            'Check for 'RTTY' entry in data mode
            dv = ds.Tables("Modes").Select("Mode='RTTY'")
            If dv.Length = 0 Then

                'Entry not found, so recreate and save the file with the correct 'Data' modes
                If Not CreateSetupDataFile(strFileName, ErrMsg) Then
                    Throw New ApplicationException("Error creating program setup data file." & vbNewLine & vbNewLine &
                                                    ErrMsg)
                End If

                'Reload the file
                If Not LoadXMLdata(strFileName, ds, , ErrMsg) Then
                    Throw New ApplicationException("Error loading program setup data." & vbNewLine & vbNewLine & ErrMsg)
                End If

            End If

            Return True

        Catch ex As Exception
            ErrMsg = ex.Message
            ds = Nothing
            Return False
        End Try

    End Function

#Region " CREATE DATABASE FILES "

    ''' <summary>
    ''' Builds the Modes, Filters, Offsets and CTCSS tables with their fixed rows and saves them as
    ''' the setup file. Any failure returns False with ErrMsg filled.
    ''' </summary>
    Friend Function CreateSetupDataFile(ByVal strFileName As String,
                                        Optional ByRef ErrMsg As String = "") As Boolean

        Try

            Dim dt As DataTable

            'Create the mode datatable

            dt = New DataTable("Modes")
            If Not AddDataColumn(dt, "Mode", False, False, "", ErrMsg) Then
                Throw New ApplicationException(ErrMsg)
            End If

            dt.AcceptChanges()

            ' Eleven modes. LoadSetupDataFile checks for the RTTY row to decide whether an
            ' existing file must be regenerated, so without it every load would recreate the file.
            Dim Modes() As String = {"LSB", "USB", "CW", "DIGL", "DIGU", "RTTY", "AM", "SAM", "FM", "NFM", "DFM"}

            'FIll the mode DataTable with the available modes
            Dim dr(Modes.Length - 1) As DataRow
            For i = 0 To Modes.Length - 1
                dr(i) = dt.NewRow
                dr(i).Item("Mode") = Modes(i)
                dt.Rows.Add(dr(i))
            Next

            dt.AcceptChanges()

            'Create the filter datatable

            Dim tblFilters As DataTable
            tblFilters = New DataTable("Filters")
            If Not AddDataColumn(tblFilters, "Mode", False, False, "", ErrMsg) Then
                Throw New ApplicationException(ErrMsg)
            End If

            If Not AddDataColumn(tblFilters, "Name", False, False, "", ErrMsg) Then
                Throw New ApplicationException(ErrMsg)
            End If

            If Not AddDataColumn(tblFilters, "Default", False, False, False, ErrMsg) Then
                Throw New ApplicationException(ErrMsg)
            End If

            If Not AddDataColumn(tblFilters, "LowCut", False, False, 0, ErrMsg) Then
                Throw New ApplicationException(ErrMsg)
            End If

            If Not AddDataColumn(tblFilters, "HighCut", False, False, 0, ErrMsg) Then
                Throw New ApplicationException(ErrMsg)
            End If

            tblFilters.AcceptChanges()

            ' Filter rows hold Mode, Name, Default, LowCut and HighCut. The cut values span the
            ' width given in the name: LSB 2.7K runs from -2800 to -100 (2700), USB mirrors it at
            ' 100 to 2800, CW 400 runs from -200 to 200, and RTTY 400 from -285 to 115.
            tblFilters.Rows.Add("LSB", "1.8K", False, -1900, -100)
            tblFilters.Rows.Add("LSB", "2.1K", False, -2200, -100)
            tblFilters.Rows.Add("LSB", "2.4K", False, -2500, -100)
            tblFilters.Rows.Add("LSB", "2.7K", True, -2800, -100)
            tblFilters.Rows.Add("LSB", "2.9K", False, -3000, -100)
            tblFilters.Rows.Add("LSB", "3.3K", False, -3400, -100)
            tblFilters.Rows.Add("LSB", "4.0K", False, -4100, -100)
            tblFilters.Rows.Add("LSB", "6.0K", False, -6100, -100)
            tblFilters.Rows.Add("USB", "1.8K", False, 100, 1900)
            tblFilters.Rows.Add("USB", "2.1K", False, 100, 2200)
            tblFilters.Rows.Add("USB", "2.4K", False, 100, 2500)
            tblFilters.Rows.Add("USB", "2.7K", True, 100, 2800)
            tblFilters.Rows.Add("USB", "2.9K", False, 100, 3000)
            tblFilters.Rows.Add("USB", "3.3K", False, 100, 3400)
            tblFilters.Rows.Add("USB", "4.0K", False, 100, 4100)
            tblFilters.Rows.Add("USB", "6.0K", False, 100, 6100)
            tblFilters.Rows.Add("CW", "50", False, -25, 25)
            tblFilters.Rows.Add("CW", "100", False, -50, 50)
            tblFilters.Rows.Add("CW", "250", False, -125, 125)
            tblFilters.Rows.Add("CW", "400", True, -200, 200)
            tblFilters.Rows.Add("CW", "500", False, -250, 250)
            tblFilters.Rows.Add("CW", "800", False, -400, 400)
            tblFilters.Rows.Add("CW", "1.0K", False, -500, 500)
            tblFilters.Rows.Add("CW", "3.0K", False, -1500, 1500)
            tblFilters.Rows.Add("DIGL", "100", False, -1550, -1450)
            tblFilters.Rows.Add("DIGL", "300", False, -1650, -1350)
            tblFilters.Rows.Add("DIGL", "600", False, -1800, -1200)
            tblFilters.Rows.Add("DIGL", "1.0K", False, -2000, -1000)
            tblFilters.Rows.Add("DIGL", "1.5K", False, -2250, -750)
            tblFilters.Rows.Add("DIGL", "2.0K", False, -2500, -500)
            tblFilters.Rows.Add("DIGL", "3.0K", True, -3000, 0)
            tblFilters.Rows.Add("DIGL", "6.0K", False, -6000, 0)
            tblFilters.Rows.Add("DIGU", "100", False, 1450, 1550)
            tblFilters.Rows.Add("DIGU", "300", False, 1350, 1650)
            tblFilters.Rows.Add("DIGU", "600", False, 1200, 1800)
            tblFilters.Rows.Add("DIGU", "1.0K", True, 1000, 2000)
            tblFilters.Rows.Add("DIGU", "1.5K", False, 750, 2250)
            tblFilters.Rows.Add("DIGU", "2.0K", False, 500, 2500)
            tblFilters.Rows.Add("DIGU", "3.0K", True, 0, 3000)
            tblFilters.Rows.Add("DIGU", "6.0K", False, 0, 6000)
            tblFilters.Rows.Add("RTTY", "250", False, -210, 40)
            tblFilters.Rows.Add("RTTY", "300", False, -235, 65)
            tblFilters.Rows.Add("RTTY", "350", False, -260, 90)
            tblFilters.Rows.Add("RTTY", "400", True, -285, 115)
            tblFilters.Rows.Add("RTTY", "500", False, -335, 165)
            tblFilters.Rows.Add("RTTY", "1.0K", False, -585, 415)
            tblFilters.Rows.Add("RTTY", "1.5K", False, -835, 665)
            tblFilters.Rows.Add("RTTY", "3.0K", False, -1585, 1415)
            tblFilters.Rows.Add("AM", "5.6K", False, -2800, 2800)
            tblFilters.Rows.Add("AM", "6.0K", True, -3000, 3000)
            tblFilters.Rows.Add("AM", "8.0K", False, -4000, 4000)
            tblFilters.Rows.Add("AM", "10K", False, -5000, 5000)
            tblFilters.Rows.Add("AM", "12K", False, -6000, 6000)
            tblFilters.Rows.Add("AM", "14K", False, -7000, 7000)
            tblFilters.Rows.Add("AM", "16K", False, -8000, 8000)
            tblFilters.Rows.Add("AM", "20K", False, -10000, 10000)
            tblFilters.Rows.Add("SAM", "5.6K", False, -2800, 2800)
            tblFilters.Rows.Add("SAM", "6.0K", True, -3000, 3000)
            tblFilters.Rows.Add("SAM", "8.0K", False, -4000, 4000)
            tblFilters.Rows.Add("SAM", "10K", False, -5000, 5000)
            tblFilters.Rows.Add("SAM", "12K", False, -6000, 6000)
            tblFilters.Rows.Add("SAM", "14K", False, -7000, 7000)
            tblFilters.Rows.Add("SAM", "16K", False, -8000, 8000)
            tblFilters.Rows.Add("SAM", "20K", False, -10000, 10000)
            tblFilters.Rows.Add("FM", "FM", True, -8000, 8000)
            tblFilters.Rows.Add("NFM", "6.0K", True, -5500, 5500)
            tblFilters.Rows.Add("DFM", "8.0K", True, -8000, 8000)

            'Create the offset drop down list datatable

            Dim tblOffsets As DataTable
            tblOffsets = New DataTable("Offsets")
            If Not AddDataColumn(tblOffsets, "LongLabel", False, False, "", ErrMsg) Then
                Throw New ApplicationException(ErrMsg)
            End If

            If Not AddDataColumn(tblOffsets, "ShortLabel", False, False, "", ErrMsg) Then
                Throw New ApplicationException(ErrMsg)
            End If

            If Not AddDataColumn(tblOffsets, "Value", False, False, "", ErrMsg) Then
                Throw New ApplicationException(ErrMsg)
            End If

            tblOffsets.AcceptChanges()

            ' LongLabel and ShortLabel are display text. Value holds the upper-case names that
            ' GetFileMemories also accepts in its OFFSET_DIRECTION column.
            tblOffsets.Rows.Add("Down", "-", "DOWN")
            tblOffsets.Rows.Add("Simplex", "Simplex", "SIMPLEX")
            tblOffsets.Rows.Add("Up", "+", "UP")

            dt.AcceptChanges()

            'Create the CTCSS datatable

            Dim tblCTCSS As DataTable
            tblCTCSS = New DataTable("CTCSS")
            If Not AddDataColumn(tblCTCSS, DB_FREQ, False, False, "", ErrMsg) Then
                Throw New ApplicationException(ErrMsg)
            End If

            If Not AddDataColumn(tblCTCSS, "PL", True, False, "", ErrMsg) Then
                Throw New ApplicationException(ErrMsg)
            End If

            If Not AddDataColumn(tblCTCSS, "NS", True, False, "", ErrMsg) Then
                Throw New ApplicationException(ErrMsg)
            End If

            tblCTCSS.AcceptChanges()

            ' Frequencies are stored as text padded to five characters, so ' 67.0' and '100.0'
            ' compare as text in numeric order. The rows after 254.1 drop back to lower values, so
            ' a list that needs numeric order must sort the table itself.
            tblCTCSS.Rows.Add(" 67.0", "XZ", "1")
            tblCTCSS.Rows.Add(" 69.3", "WZ", "")
            tblCTCSS.Rows.Add(" 71.9", "XA", "2")
            tblCTCSS.Rows.Add(" 74.4", "WA", "3")
            tblCTCSS.Rows.Add(" 77.0", "XB", "4")
            tblCTCSS.Rows.Add(" 79.7", "WB", "5")
            tblCTCSS.Rows.Add(" 82.5", "YZ", "6")
            tblCTCSS.Rows.Add(" 85.4", "YA", "7")
            tblCTCSS.Rows.Add(" 88.5", "YB", "8")
            tblCTCSS.Rows.Add(" 91.5", "ZZ", "9")
            tblCTCSS.Rows.Add(" 94.8", "ZA", "10")
            tblCTCSS.Rows.Add(" 97.4", "ZB", "11")
            tblCTCSS.Rows.Add("100.0", "1Z", "12")
            tblCTCSS.Rows.Add("103.5", "1A", "13")
            tblCTCSS.Rows.Add("107.2", "1B", "14")
            tblCTCSS.Rows.Add("110.9", "2Z", "15")
            tblCTCSS.Rows.Add("114.8", "2A", "16")
            tblCTCSS.Rows.Add("118.8", "2B", "17")
            tblCTCSS.Rows.Add("123.0", "3Z", "18")
            tblCTCSS.Rows.Add("127.3", "3A", "19")
            tblCTCSS.Rows.Add("131.8", "3B", "20")
            tblCTCSS.Rows.Add("136.5", "4Z", "21")
            tblCTCSS.Rows.Add("141.3", "4A", "22")
            tblCTCSS.Rows.Add("146.2", "4B", "23")
            tblCTCSS.Rows.Add("150.0", "  ", "NATO")
            tblCTCSS.Rows.Add("151.4", "5Z", "24")
            tblCTCSS.Rows.Add("156.7", "5A", "25")
            tblCTCSS.Rows.Add("162.2", "5B", "26")
            tblCTCSS.Rows.Add("167.9", "6Z", "27")
            tblCTCSS.Rows.Add("173.8", "6A", "28")
            tblCTCSS.Rows.Add("179.9", "6B", "29")
            tblCTCSS.Rows.Add("186.2", "7Z", "30")
            tblCTCSS.Rows.Add("192.8", "7A", "31")
            tblCTCSS.Rows.Add("199.5", "  ", "")
            tblCTCSS.Rows.Add("206.5", "8Z", "")
            tblCTCSS.Rows.Add("213.8", "  ", "")
            tblCTCSS.Rows.Add("221.3", "  ", "")
            tblCTCSS.Rows.Add("229.1", "9Z", "")
            tblCTCSS.Rows.Add("237.1", "  ", "")
            tblCTCSS.Rows.Add("245.5", "  ", "")
            tblCTCSS.Rows.Add("254.1", "0Z", "")
            tblCTCSS.Rows.Add("159.8", "  ", "")
            tblCTCSS.Rows.Add("165.5", "  ", "")
            tblCTCSS.Rows.Add("171.3", "  ", "")
            tblCTCSS.Rows.Add("177.3", "  ", "")
            tblCTCSS.Rows.Add("183.5", "  ", "")
            tblCTCSS.Rows.Add("189.9", "  ", "")
            tblCTCSS.Rows.Add("196.6", "", "")
            tblCTCSS.Rows.Add("203.5", "M1", "32")
            tblCTCSS.Rows.Add("210.7", "M2", "33")
            tblCTCSS.Rows.Add("218.1", "M3", "34")
            tblCTCSS.Rows.Add("225.7", "M4", "35")
            tblCTCSS.Rows.Add("233.6", "M5", "36")
            tblCTCSS.Rows.Add("241.8", "M6", "37")
            tblCTCSS.Rows.Add("250.3", "M7", "38")

            tblCTCSS.AcceptChanges()

            'Add datatables to dataset
            Dim ds As New DataSet
            ' LoadSetupDataFile reads the Modes table by its name, and the other tables are found
            ' by their names as well.
            ds.DataSetName = "SDRMemory6k_Setup_Data"
            ds.Tables.Add(dt)
            ds.Tables.Add(tblFilters)
            ds.Tables.Add(tblOffsets)
            ds.Tables.Add(tblCTCSS)
            ds.AcceptChanges()

            'Make sure directory exists
            If Not Directory.Exists(MyInfo.DataPath) Then
                Directory.CreateDirectory(MyInfo.DataPath)
            End If

            'Save the dataset
            CreateSetupDataFile = SaveXMLdata(strFileName, ds, ErrMsg)

        Catch ex As Exception
            ErrMsg = "FUNCTION:  CreateSetupFile -- " & ex.Message & vbNewLine
            CreateSetupDataFile = False
        End Try

    End Function

    ''' <summary>
    ''' Saves an empty typed memory data set, holding the schema and no rows, under the data-set
    ''' name used for memory files. MyInfo.DataPath is created if missing.
    ''' </summary>
    Friend Function CreateMemoryDataFile(ByVal strFileName As String,
                                         Optional ByRef ErrMsg As String = "") As Boolean

        Try

            Dim ds As dsSDRMemory6k

            ds = New dsSDRMemory6k
            ds.DataSetName = "SDRMemory6k_Memory_Data"

            'Make sure directory exists
            If Not Directory.Exists(MyInfo.DataPath) Then Directory.CreateDirectory(MyInfo.DataPath)

            'Save the dataset
            CreateMemoryDataFile = SaveXMLdata(strFileName, ds, ErrMsg)

        Catch ex As Exception

            ErrMsg = "FUNCTION:  CreateSetupFile -- " & ex.Message & vbNewLine
            CreateMemoryDataFile = False

        End Try

    End Function

    ''' <summary>
    ''' Builds a detached row of a new, throw-away Memories table from a strucMemory; the row is not
    ''' added to any table, so the caller must import or copy it. Both highlight columns are always
    ''' set to 0. Any failure, such as a value the column type rejects, returns Nothing.
    ''' </summary>
    Friend Function DataRowFromMemory(mem As strucMemory) As DataRow

        Try

            Dim dt As dsSDRMemory6k.MemoriesDataTable = New dsSDRMemory6k.MemoriesDataTable
            Dim dr As DataRow = dt.NewRow

            dr.Item(MEM_OWNER) = mem.Memory.Owner
            dr.Item(MEM_GROUP) = mem.Memory.Group
            dr.Item(DB_FREQ) = mem.Memory.Freq
            dr.Item(MEM_NAME) = mem.Memory.Name
            dr.Item(MEM_MODE) = mem.Memory.Mode
            dr.Item(MEM_STEP) = mem.Memory.Step
            dr.Item(MEM_OFFSET_DIRECTION) = mem.Memory.OffsetDirection
            dr.Item(MEM_REPEATER_OFFSET) = mem.Memory.RepeaterOffset
            dr.Item(MEM_TONE_MODE) = mem.Memory.ToneMode
            dr.Item(MEM_TONE_VALUE) = mem.Memory.ToneValue
            dr.Item(MEM_RF_POWER) = mem.RFPower
            dr.Item(MEM_RX_FILTER_LOW) = mem.Memory.RXFilterLow
            dr.Item(MEM_RX_FILTER_HIGH) = mem.Memory.RXFilterHigh
            dr.Item(DB_HIGHLIGHT) = 0
            dr.Item(DB_HIGHLIGHT_COLOR) = 0
            dr.Item(MEM_SQUELCH_ON) = mem.Memory.SquelchOn
            dr.Item(MEM_SQUELCH_LEVEL) = mem.Memory.SquelchLevel
            dr.Item(MEM_RTTY_MARK) = mem.Memory.RTTYMark
            dr.Item(MEM_RTTY_SHIFT) = mem.Memory.RTTYShift
            dr.Item(MEM_DIGL_OFFSET) = mem.Memory.DIGLOffset
            dr.Item(MEM_DIGU_OFFSET) = mem.Memory.DIGUOffset
            dr.Item(DB_SCAN_LOCKOUT) = mem.ScanLockout
            dr.Item(DB_PANADAPTER_BW) = mem.PanadapterBandwidth
            dr.Item(DB_TX_PROFILE) = mem.TXprofile
            dr.Item(DB_MIC_PROFILE) = mem.MicProfile
            dr.Item(DB_FAV_BUTTON) = mem.FavoritesButton
            dr.Item(DB_FAV_LABEL) = mem.FavoritesButtonLabel
            dr.Item(DB_FAV_BACKCOLOR) = mem.FavoritesButtonBackColor
            dr.Item(DB_FAV_TEXTCOLOR) = mem.FavoritesButtonTextColor

            Return dr

        Catch ex As Exception
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Upgrades an older memory file in place. Its Memories rows are copied by position into the
    ''' typed table, its Favorites rows are merged into the matching memories, and the file is then
    ''' overwritten with the new data set.
    ''' </summary>
    Friend Function ConvertMemoriesDataFile(_file As String,
                                            Optional ByRef ErrMsg As String = "") As Boolean

        Try

            Dim Setup As New DataSet
            Dim MemoriesDS As New dsSDRMemory6k

            Setup.ReadXml(_file)

            Dim Mems() As DataRow = Setup.Tables("Memories").Select

            Dim r As DataRow

            For Each Mem In Mems

                r = MemoriesDS.Tables("Memories").NewRow
                Dim Vals = Mem.ItemArray
                ' Copying is positional. The old row's values fill the first columns, and any
                ' extra new columns are left as Nothing. If the old row has more values than the
                ' new table has columns, ReDim Preserve drops the excess. This depends on the old
                ' column order matching the start of the new table.
                ReDim Preserve Vals(MemoriesDS.Tables("Memories").Columns.Count - 1)
                r.ItemArray = Vals
                MemoriesDS.Tables("Memories").Rows.Add(r)

            Next

            MemoriesDS.AcceptChanges()

            'Add favorites data
            Dim FavData() As DataRow = Setup.Tables("Favorites").Select
            Dim Memory As Integer
            Dim DataRowFound As DataRow()

            For Each Fav In FavData

                ' A null Memory value becomes NEW_MEMORY (-1), so the Select looks for Index=-1
                ' and updates nothing unless such a row exists. A favourite whose memory index has
                ' no row is dropped in the same way.
                Memory = NoNull(Fav.Item("Memory"), GetType(Integer), NEW_MEMORY)
                DataRowFound = MemoriesDS.Tables("Memories").Select("Index=" & Memory)
                If DataRowFound.Count > 0 Then

                    DataRowFound(0).Item(DB_FAV_BUTTON) = NoNull(Fav.Item("Button"), GetType(Integer), NEW_MEMORY)
                    DataRowFound(0).Item(DB_FAV_LABEL) = NoNull(Fav.Item("Label"), GetType(String), "")
                    ' Older files have no button colours, so each converted favourite gets the
                    ' same colours that strucMemory.Initialize uses.
                    DataRowFound(0).Item(DB_FAV_BACKCOLOR) = "WhiteSmoke"
                    DataRowFound(0).Item(DB_FAV_TEXTCOLOR) = "Black"

                End If

            Next

            MemoriesDS.AcceptChanges()

            ' Nothing is written before this point, so the source file is replaced only when the
            ' conversion reaches this save.
            Return modData.SaveXMLdata(_file, MemoriesDS, ErrMsg)

        Catch ex As Exception
            ErrMsg = ex.Message
            Return False
        End Try

    End Function

#End Region

    ''' <summary>
    ''' Builds a new Memory on SSDR.MyRadio with index 0, fills it from the row, and hands it back
    ''' through ByRef in place of the caller's object. Null columns become 0, False or empty text,
    ''' not the Initialize defaults, so a row without a Mode yields an empty mode rather than USB.
    ''' </summary>
    Friend Function MemoryFromDataRow(dr As DataRow,
                              ByRef mem As Memory,
                              Optional ByRef ErrMsg As String = "") As Boolean

        Try

            ' Ref: https://github.com/flexradio/smartsdr-api-docs/wiki/Memory_split

            'create new memory data structure and assign values
            mem = New Memory(SSDR.MyRadio, 0)

            mem.Owner = NoNull(dr.Item(DB_OWNER), GetType(String), "")
            mem.Group = NoNull(dr.Item(DB_GROUP), GetType(String), "")
            mem.Freq = NoNull(dr.Item(DB_FREQ), GetType(Double), 0.0)
            mem.Name = NoNull(dr.Item(DB_NAME), GetType(String), "")
            mem.Mode = NoNull(dr.Item(DB_MODE), GetType(String), "")
            mem.Step = NoNull(dr.Item(DB_STEP), GetType(Integer), 0)
            mem.OffsetDirection = NoNull(dr.Item(DB_OFFSET_DIRECTION), GetType(Integer), 0)
            mem.RepeaterOffset = NoNull(dr.Item(DB_REPEATER_OFFSET), GetType(Double), 0.0)
            mem.ToneMode = NoNull(dr.Item(DB_TONE_MODE), GetType(String), "")
            mem.ToneValue = NoNull(dr.Item(DB_TONE_VALUE), GetType(String), "")
            mem.RXFilterLow = NoNull(dr.Item(DB_RX_FILTER_LOW), GetType(Integer), 0)
            mem.RXFilterHigh = NoNull(dr.Item(DB_RX_FILTER_HIGH), GetType(Integer), 0)
            mem.SquelchOn = NoNull(dr.Item(DB_SQUELCH_ON), GetType(Boolean), False)
            mem.SquelchLevel = NoNull(dr.Item(DB_SQUELCH_LEVEL), GetType(Integer), 0)
            mem.RTTYMark = NoNull(dr.Item(DB_RTTY_MARK), GetType(Integer), 0)
            mem.RTTYShift = NoNull(dr.Item(DB_RTTY_SHIFT), GetType(Integer), 0)
            mem.DIGLOffset = NoNull(dr.Item(DB_DIGL_OFFSET), GetType(Integer), 0)
            mem.DIGUOffset = NoNull(dr.Item(DB_DIGU_OFFSET), GetType(Integer), 0)

            Return True

        Catch ex As Exception
            ErrMsg = ex.Message
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Fills a full strucMemory. Initialize supplies defaults, the Memory overload supplies the
    ''' FlexLib object, and then the extra columns are read with their own null defaults.
    ''' PanadapterBandwidth falls back to 0 here, not to Initialize's 0.0396, so
    ''' PanadapterZoomFactor gives 0 for such rows. If the inner conversion fails, mem keeps its
    ''' Initialize values and False is returned.
    ''' </summary>
    Friend Function MemoryFromDataRow(dr As DataRow,
                              ByRef mem As strucMemory,
                              Optional ByRef ErrMsg As String = "") As Boolean

        Try

            'Initialize structure
            mem.Initialize(SSDR.MyRadio)

            'Load Flexlib memory
            Dim MyMemory As Memory
            ' The local object is passed ByRef, and the overload replaces it with its own new
            ' Memory; mem.Memory receives that replacement.
            MyMemory = New Memory(SSDR.MyRadio, 0)

            If Not MemoryFromDataRow(dr, MyMemory, ErrMsg) Then Throw New ApplicationException(ErrMsg)

            mem.Memory = MyMemory

            'Populate strucMemrory with data from database
            mem.RFPower = NoNull(dr.Item(DB_RF_POWER), GetType(Integer), 100)
            mem.ScanLockout = NoNull(dr.Item(DB_SCAN_LOCKOUT), GetType(Boolean), False)
            mem.PanadapterBandwidth = NoNull(dr.Item(DB_PANADAPTER_BW), GetType(Double), 0.0)
            mem.TXprofile = NoNull(dr.Item(DB_TX_PROFILE), GetType(String), "")
            mem.MicProfile = NoNull(dr.Item(DB_MIC_PROFILE), GetType(String), "")
            mem.FavoritesButton = NoNull(dr.Item(DB_FAV_BUTTON), GetType(Integer), NEW_MEMORY)
            mem.FavoritesButtonLabel = NoNull(dr.Item(DB_FAV_LABEL), GetType(String), "")
            mem.FavoritesButtonBackColor = NoNull(dr.Item(DB_FAV_BACKCOLOR), GetType(String), "WhiteSmoke")
            mem.FavoritesButtonTextColor = NoNull(dr.Item(DB_FAV_TEXTCOLOR), GetType(String), "Black")

            Return True

        Catch ex As Exception
            ErrMsg = ex.Message
            Return False
        End Try

    End Function

#End Region

#Region " SMARTSDR PROCESS "

    ' Returns True if SmartSDR is running
    Friend Function SmartSDRisRunning() As Boolean

        ' Looks the process up by its exact process name. Any exception while listing processes
        ' counts as not running.
        Try

            Dim p As Process

            ' Check whether SmartSDR is running...
            p = Process.GetProcessesByName("SmartSDR").FirstOrDefault
            If IsNothing(p) Then
                Return False
            End If

            Return True

        Catch ex As Exception
            Return False
        End Try

    End Function

#End Region

#Region " MISC FUNCTIONS "

    ''' <summary>
    ''' Computes the favorites window size from the size of btnTemplate0. Rows are NrBtns divided by
    ''' BtnsPerRow, rounded up: 22 buttons at 5 per row give 4 rows plus one for the remainder, so 5
    ''' rows. The width uses min(22, 5) = 5 buttons, and 4 pixels are added to each dimension. A
    ''' BtnsPerRow of 0 raises a divide-by-zero, which is caught and returns False with ErrMsg.
    ''' </summary>
    Friend Function CalculateFavoritesWindowSize(NrBtns As Integer, BtnsPerRow As Integer, ByRef X As Integer, ByRef Y As Integer, Optional ByRef ErrMsg As String = "") As Boolean

        Try

            Dim nrRows As Integer = NrBtns \ BtnsPerRow

            If NrBtns Mod BtnsPerRow > 0 Then nrRows += 1

            X = Math.Min(NrBtns, BtnsPerRow) * frmFavorites.btnTemplate0.Width + 4
            Y = nrRows * frmFavorites.btnTemplate0.Height + 4

            Return True

        Catch ex As Exception
            ErrMsg = ex.Message
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Below S0, the text shows how far under S0 the value is: -130 gives 'S0 -3 (-130dBm)'.
    ''' Between levels, it counts dB above the lower level: -100 lies between S4 (-103) and S5
    ''' (-97), giving 'S4 +3dB (-100dBm)'. Above S9, -70 gives 'S9 +3dB (-70dBm)'.
    ''' </summary>
    Friend Function dBmToSUnits(dBm As Integer) As String

        dBmToSUnits = ""

        ' Returns the equivalent S unit for a given dBm value (per the IARU)
        Select Case dBm

            Case Is < S0
                dBmToSUnits = "S0 -" & S0 - dBm

            Case S0
                dBmToSUnits = "S0"

            Case S0 + 1 To S1 - 1
                dBmToSUnits = "S0 +" & dBm - S0

            Case S1
                dBmToSUnits = "S1"

            Case S1 + 1 To S2 - 1
                dBmToSUnits = "S1 +" & dBm - S1

            Case S2
                dBmToSUnits = "S2"

            Case S2 + 1 To S3 - 1
                dBmToSUnits = "S2 +" & dBm - S2

            Case S3
                dBmToSUnits = "S3"

            Case S3 + 1 To S4 - 1
                dBmToSUnits = "S3 +" & dBm - S3

            Case S4
                dBmToSUnits = "S4"

            Case S4 + 1 To S5 - 1
                dBmToSUnits = "S4 +" & dBm - S4

            Case S5
                dBmToSUnits = "S5"

            Case S5 + 1 To S6 - 1
                dBmToSUnits = "S5 +" & dBm - S5

            Case S6
                dBmToSUnits = "S6"

            Case S6 + 1 To S7 - 1
                dBmToSUnits = "S6 +" & dBm - S6

            Case S7
                dBmToSUnits = "S7"

            Case S7 + 1 To S8 - 1
                dBmToSUnits = "S7 +" & dBm - S7

            Case S8
                dBmToSUnits = "S8"

            Case S8 + 1 To S9 - 1
                dBmToSUnits = "S8 +" & dBm - S8

            Case S9
                dBmToSUnits = "S9"

            Case Is > S9
                dBmToSUnits = "S9 +" & dBm - S9

        End Select

        ' Only the '+' forms get a 'dB' suffix. Exact levels and the 'S0 -n' form get just the dBm
        ' value in brackets.
        If InStr(dBmToSUnits, "+") = 0 Then
            dBmToSUnits = dBmToSUnits & " (" & dBm & "dBm)"
        Else
            dBmToSUnits = dBmToSUnits & "dB (" & dBm & "dBm)"
        End If

    End Function

    ''' <summary>
    ''' Imports memories from a CSV file whose first line names the columns. Each later line is
    ''' split with TextFieldParser, must have as many fields as the header, and fills a strucMemory
    ''' that starts from Initialize defaults. Unknown headers are ignored. Numbers are parsed in the
    ''' current culture, and a bad number throws, so the import returns False while Memories keeps
    ''' the rows added before it.
    ''' </summary>
    Friend Function GetFileMemories(strFile As String,
                             ByRef Memories As List(Of strucMemory),
                             Optional ByRef ErrMsg As String = "") As Boolean

        Try

            If Not File.Exists(strFile) Then
                Throw New ApplicationException("File '" & strFile & "' not found!")
            End If

            ' Clear collection
            Memories.Clear()

            Dim Memory As strucMemory
            Dim FieldValues() As String
            Dim lines() As String = File.ReadAllLines(strFile)

            ' A file holding only a header, or nothing at all, counts as having nothing to import.
            If lines.Length < 2 Then
                Throw New ApplicationException("File does not contain any memories to import!")
            End If

            Dim FieldNames() As String = Split(lines(0), ",")

            For l = 1 To lines.Length - 1

                ' Reset memory structure
                Memory = New strucMemory
                Memory.Initialize(SSDR.MyRadio)

                ' split line; a quoted value may hold commas and doubled quotes, as ExportToFile
                ' writes it
                Using Parser As New FileIO.TextFieldParser(New StringReader(lines(l))) With {.Delimiters = {","}, .TrimWhiteSpace = False}
                    ' ReadFields returns Nothing for a blank line, and that becomes a single empty
                    ' field. A blank line therefore fails the column check below unless the file
                    ' has only one column.
                    FieldValues = If(Parser.ReadFields, {""})
                End Using

                ' The check runs per line, so an error on file line n leaves Memories holding the
                ' n-2 memories read before it.
                If FieldValues.Length <> FieldNames.Length Then
                    Throw New ApplicationException("Invalid file format!" & vbNewLine & vbNewLine &
                                                   "All rows must contain the same number of columns!")
                End If

                'Fill the memory
                For i = 0 To FieldNames.Length - 1

                    ' Reference: https://github.com/flexradio/smartsdr-api-docs/wiki/Memory_Methods
                    ' For correctly formatted values.

                    Select Case UCase(Trim(FieldNames(i)))

                        Case CSV_OWNER
                            Memory.Memory.Owner = FieldValues(i)

                        Case CSV_GROUP
                            Memory.Memory.Group = FieldValues(i)

                        Case CSV_FREQ
                            Memory.Memory.Freq = Double.Parse(FieldValues(i))

                        Case CSV_NAME
                            Memory.Memory.Name = FieldValues(i)

                        Case CSV_MODE
                            Memory.Memory.Mode = FieldValues(i)

                        Case CSV_STEP
                            Memory.Memory.Step = Integer.Parse(FieldValues(i))

                        Case CSV_OFFSET_DIRECTION
                            ' Any text other than SIMPLEX, DOWN or UP leaves the Initialize
                            ' default, SIMPLEX.
                            Select Case FieldValues(i).ToUpper
                                Case "SIMPLEX"
                                    Memory.Memory.OffsetDirection = FMTXOffsetDirection.SIMPLEX
                                Case "DOWN"
                                    Memory.Memory.OffsetDirection = FMTXOffsetDirection.DOWN
                                Case "UP"
                                    Memory.Memory.OffsetDirection = FMTXOffsetDirection.UP
                            End Select

                        Case CSV_REPEATER_OFFSET
                            ' Assigned from text by implicit conversion, which follows the current
                            ' culture and throws on non-numeric text.
                            Memory.Memory.RepeaterOffset = FieldValues(i)

                        Case CSV_TONE_MODE
                            ' Only OFF and CTCSS_TX are recognised; any other text leaves the
                            ' default, OFF.
                            Select Case FieldValues(i).ToUpper
                                Case "OFF"
                                    Memory.Memory.ToneMode = FMToneMode.OFF
                                Case "CTCSS_TX"
                                    Memory.Memory.ToneMode = FMToneMode.CTCSS_TX
                            End Select

                        Case CSV_TONE_VALUE
                            Memory.Memory.ToneValue = FieldValues(i)

                        Case CSV_RF_POWER
                            Memory.RFPower = Integer.Parse(FieldValues(i))

                        Case CSV_RX_FILTER_LOW
                            Memory.Memory.RXFilterLow = Integer.Parse(FieldValues(i))

                        Case CSV_RX_FILTER_HIGH
                            Memory.Memory.RXFilterHigh = Integer.Parse(FieldValues(i))

                        Case CSV_HIGHLIGHT
                            'Not Used

                        Case CSV_HIGHLIGHT_COLOR
                            'Not Used

                        Case CSV_SQUELCH
                            Memory.Memory.SquelchOn = modCommon.IsTrue(FieldValues(i))

                        Case CSV_SQUELCH_LEVEL
                            Memory.Memory.SquelchLevel = Integer.Parse(FieldValues(i))

                        Case CSV_RTTY_MARK
                            Memory.Memory.RTTYMark = Integer.Parse(FieldValues(i))

                        Case CSV_RTTY_SHIFT
                            Memory.Memory.RTTYShift = Integer.Parse(FieldValues(i))

                        Case CSV_DIGL_OFFSET
                            Memory.Memory.DIGLOffset = Integer.Parse(FieldValues(i))

                        Case CSV_DIGU_OFFSET
                            Memory.Memory.DIGUOffset = Integer.Parse(FieldValues(i))

                        Case CSV_SCAN_LOCKOUT
                            Memory.ScanLockout = modCommon.IsTrue(FieldValues(i))

                        Case CSV_PANADAPTER_BW
                            Memory.PanadapterBandwidth = Double.Parse(FieldValues(i))

                        Case CSV_TX_PROFILE
                            Memory.TXprofile = FieldValues(i)

                        Case CSV_MIC_PROFILE
                            Memory.MicProfile = FieldValues(i)

                        ' The button number as written in the file. -1 (NEW_MEMORY) is the
                        ' no-button value that Initialize uses.
                        Case CSV_FAVORITES_BUTTON
                            Memory.FavoritesButton = Integer.Parse(FieldValues(i))

                        Case CSV_FAVORITES_LABEL
                            Memory.FavoritesButtonLabel = FieldValues(i)

                        Case CSV_FAVORITES_BACKCOLOR
                            Memory.FavoritesButtonBackColor = FieldValues(i)

                        Case CSV_FAVORITES_TEXTCOLOR
                            Memory.FavoritesButtonTextColor = FieldValues(i)

                    End Select

                Next

                ' add memory to collection
                Memories.Add(Memory)

            Next

            Return True

        Catch ex As Exception
            ErrMsg = ex.Message
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Returns the distinct group names in the order they are first met. The comparison is exact
    ''' and case-sensitive, so 'Net' and 'net' count as two groups, and an empty group name is
    ''' listed too.
    ''' </summary>
    Friend Function GetGroups(Memories As List(Of strucMemory)) As List(Of String)

        Dim grps As New List(Of String)

        For Each mem In Memories
            If Not grps.Contains(mem.Memory.Group) Then
                grps.Add(mem.Memory.Group)
            End If
        Next

        Return grps

    End Function

    Friend Function IsMinimized(rect As Rectangle) As Boolean

        ' Because -32000 is minimized coordinate
        Return rect.X < -10000 Or rect.Y < -10000

    End Function

    ''' <summary>
    ''' Color.ToString gives 'Color [Red]' for a named colour, which becomes 'Red'. An unnamed
    ''' colour yields its component list instead, for example 'A=255, R=10, G=20, B=30'.
    ''' </summary>
    Friend Function ParseColorName(_color As Color) As String

        Dim colorname As String = _color.ToString

        colorname = Replace(colorname, "Color [", "")
        colorname = Replace(colorname, "]", "")

        Return Trim(colorname)

    End Function

    ''' <summary>
    ''' Reverses strucMemoryList.GetString in three splits: once at the first ':' for the group,
    ''' then at '--' for the name, then at 'MHz' for frequency and mode. The round trip holds only
    ''' while the group has no ':' and the name has no '--'. Double.Parse accepts the thousands
    ''' separator that GetString inserts in the same culture. A missing separator raises an index
    ''' error, which is caught and returns False.
    ''' </summary>
    Friend Function ParseListBoxItem(strListBoxItem As String,
                                     ByRef ml As strucMemoryList,
                                     Optional ByRef ErrMsg As String = "") As Boolean

        Try

            Dim strBuffer As String
            Dim Values() As String

            ' Format: GROUP:   NAME -- FREQ MHz MODE
            strBuffer = strListBoxItem

            Values = Split(strBuffer, ":", 2)
            ml.Group = Trim(Values(0))

            strBuffer = Values(1)

            Values = Split(strBuffer, "--")
            ml.Name = Trim(Values(0))

            strBuffer = Values(1)

            Values = Split(strBuffer, "MHz")
            ml.Freq = Double.Parse(Values(0))
            ml.Mode = Trim(Values(1))

            Return True

        Catch ex As Exception
            ErrMsg = ex.Message
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Applies a stored Memories row to the named slice through SSDR. It sets the profiles,
    ''' frequency, mode and repeater and tone settings, sets RF power only when CanChangeTXpower is
    ''' True, then the filter, squelch and digital offsets, and finally the panadapter. After the
    ''' optional focus switch and a TimeDelay pause, it re-centres the panadapter if the slice
    ''' frequency, read back at that point, lies outside the visible span. Any exception, including
    ''' one from the connection check, returns False with ErrMsg.
    ''' </summary>
    Friend Function SelectMemory(dr As DataRow, SliceName As Char, Optional ByRef ErrMsg As String = "") As Boolean

        Try

            ' Ref: https://github.com/flexradio/smartsdr-api-docs/wiki/Memory_split

            'Check for a active connection to the radio
            SSDR.CheckRadioConnection()

            'Select the slice by name
            SSDR.SelectSlice(SliceName)

            'Set transmit profile
            If Not String.IsNullOrEmpty(NoNull(dr.Item(DB_TX_PROFILE), GetType(String), "Default")) Then
                ' A null profile column yields 'Default', which is applied. Only a stored empty
                ' string skips the change and keeps the radio's current profile.
                SSDR.MyRadio.ProfileTXSelection = NoNull(dr.Item(DB_TX_PROFILE), GetType(String), "Default")
            End If

            'Set microphone profile
            If Not String.IsNullOrEmpty(NoNull(dr.Item(DB_MIC_PROFILE), GetType(String), "Default")) Then
                SSDR.MyRadio.ProfileMICSelection = NoNull(dr.Item(DB_MIC_PROFILE), GetType(String), "Default")
            End If

            'Select the frequency
            SSDR.MySlice.Freq = NoNull(dr.Item(DB_FREQ), GetType(Long), 0L)

            'Select the mode
            SSDR.MySlice.DemodMode = NoNull(dr.Item(DB_MODE), GetType(String), "USB")

            'Select tune step size
            SSDR.MySlice.TuneStep = NoNull(dr.Item(DB_STEP), GetType(Integer), 0)

            'Set the repeater offset direction
            SSDR.MySlice.RepeaterOffsetDirection = NoNull(dr.Item(DB_OFFSET_DIRECTION), GetType(Integer), 1)

            'Set the repeater offset
            SSDR.MySlice.FMRepeaterOffsetFreq = NoNull(dr.Item(DB_REPEATER_OFFSET), GetType(Long), 0L)

            'Set CTCSS tone state
            SSDR.MySlice.ToneMode = NoNull(dr.Item(DB_TONE_MODE), GetType(Integer), 0)

            'Set CTCSS tone
            SSDR.MySlice.FMToneValue = NoNull(dr.Item(DB_TONE_VALUE), GetType(String), "")

            'Set the TX power if allowed
            If CanChangeTXpower Then
                ' Power is left unchanged unless the CanChangeTXpower setting is True; a null
                ' column gives 100.
                SSDR.MyRadio.RFPower = NoNull(dr.Item(DB_RF_POWER), GetType(Integer), 100)
            End If

            'Set the RX filter bandwidth
            SSDR.MySlice.UpdateFilter(NoNull(dr.Item(DB_RX_FILTER_LOW), GetType(Integer), 100),
                                      NoNull(dr.Item(DB_RX_FILTER_HIGH), GetType(Integer), 2900))

            'Set the squelch state
            SSDR.MySlice.SquelchOn = NoNull(dr.Item(DB_SQUELCH_ON), GetType(Boolean), False)

            'Set the squelch threshold
            SSDR.MySlice.SquelchLevel = NoNull(dr.Item(DB_SQUELCH_LEVEL), GetType(Integer), 0)

            'Set the RTTY mark
            SSDR.MySlice.RTTYMark = NoNull(dr.Item(DB_RTTY_MARK), GetType(Integer), 0)

            'Set the RTTY shift
            SSDR.MySlice.RTTYShift = NoNull(dr.Item(DB_RTTY_SHIFT), GetType(Integer), 0)

            'Set the DIGL offset
            SSDR.MySlice.DIGLOffset = NoNull(dr.Item(DB_DIGL_OFFSET), GetType(Integer), 0)

            'Set the DIGU offset
            SSDR.MySlice.DIGUOffset = NoNull(dr.Item(DB_DIGU_OFFSET), GetType(Integer), 0)

            'Set the panadapter center frequency
            SSDR.MySlice.Panadapter.CenterFreq = SSDR.MySlice.Freq

            'Set the panadapter bandwidth
            SSDR.MySlice.Panadapter.Bandwidth = NoNull(dr.Item(DB_PANADAPTER_BW), GetType(Long), 0L)

            ' The focus switch depends on the SetFocus setting and happens only when
            ' GetFocusTargetHandle finds a process with a window whose name contains
            ' SetFocusTarget.
            Dim hWnd As IntPtr
            If SetFocus Then
                hWnd = GetFocusTargetHandle(SetFocusTarget)
                If hWnd <> IntPtr.Zero Then modCommon.SetForegroundWindow(hWnd)
            End If

            ' The pause comes before the read-back below, so the on-screen check uses the slice
            ' and panadapter values as they stand after it.
            TimeDelay(1, True)

            'Center the panadapter if the slice is off screen
            If Not SliceIsOnScreen(SSDR.MySlice.Freq,
                                   SSDR.MySlice.Panadapter.CenterFreq,
                                   SSDR.MySlice.Panadapter.Bandwidth) Then
                SSDR.MySlice.Panadapter.CenterFreq = SSDR.MySlice.Freq
            End If

            Return True

        Catch ex As Exception
            ErrMsg = ex.Message
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Inclusive test, so f counts as on screen at either edge. For example, cf 14.2 and bw 0.2
    ''' give 14.1 to 14.3: 14.35 is off screen and 14.1 is on it.
    ''' </summary>
    Friend Function SliceIsOnScreen(f As Double,
                                    cf As Double,
                                    bw As Double) As Boolean

        ' cf = center frequency
        ' bw = bandwidth

        ' Rounded to 1 Hz, so an edge such as 14.2 + 0.1 (14.299999999999999) still equals 14.3.
        Dim loFreq As Double = Math.Round(cf - bw / 2, 6)
        Dim hiFreq As Double = Math.Round(cf + bw / 2, 6)

        Return f <= hiFreq And f >= loFreq

    End Function

    ''' <summary>
    ''' Keeps only digits and commas, then reads four comma-separated numbers. Both
    ''' '{X=10,Y=20,Width=720,Height=170}' and the default '0,0,720,170' parse this way. Minus signs
    ''' are dropped, so '-5' reads as 5, and fewer than four numbers make Values(3) throw.
    ''' </summary>
    Friend Function StringToRectangle(strRect As String) As Rectangle

        Dim Buffer As String = ""
        Dim Values() As String

        For i = 1 To strRect.Length
            If IsNumeric(Mid(strRect, i, 1)) Or Mid(strRect, i, 1) = "," Then
                Buffer = Buffer & Mid(strRect, i, 1)
            End If
        Next i

        Values = Split(Buffer, ",")

        StringToRectangle = New Rectangle(Val(Values(0)), Val(Values(1)), Val(Values(2)), Val(Values(3)))

    End Function

#End Region

#Region " COMMAND LINE SUPPORT "

    Friend Sub ParseCommandLineArguments(ByRef strModel As String, ByRef strSerNr As String, ByRef strID As String)

        strModel = ""
        strSerNr = ""
        strID = ""

    End Sub

#End Region

End Module
