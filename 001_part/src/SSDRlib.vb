Imports System.IO
Imports Flex.Smoothlake.FlexLib

''' <summary>
''' The program's connection to a FlexRadio 6000-series radio through FlexLib: finds the radios,
''' connects to the chosen one (remembered in the options file), selects a slice and keeps its
''' signal level current.
''' </summary>
Public Class SSDRlib
    Implements IDisposable

    ''' <summary>
    ''' The values of one radio memory, as AddMemory sends them to the radio.
    ''' </summary>
    Public Class MemoryData
        Public Owner As String
        Public Group As String
        Public Name As String
        Public Frequency As Double
        Public Mode As String
        Public TuneStep As Integer
        Public OffsetDirection As FMTXOffsetDirection
        Public RepeaterOffset As Double
        Public ToneMode As FMToneMode
        Public ToneValue As String
        Public RXFilterLow As Integer
        Public RXFilterHigh As Integer
        Public SquelchOn As Boolean
        Public SquelchLevel As Integer
        Public RTTYMark As Integer
        Public RTTYShift As Integer
        Public DIGLOffset As Integer
        Public DIGUOffset As Integer
    End Class

    Private ReadOnly OptionsFile As String
    Private WithEvents tmrSMeter As Timer
    Private propSMeter As Single

    Public Property DialogResult As DialogResult = DialogResult.None
    Public Property MyRadio As Radio
    Public Property MySlice As Slice

    ''' <summary>
    ''' Finds the radios and connects. With AutoConnect and a radio remembered in the options file
    ''' it connects to that radio without asking; otherwise the user chooses one. An empty options
    ''' file name means the default, ProgramName.options in a per-user folder named after the
    ''' program.
    ''' </summary>
    Public Sub New(ProgramName As String, Version As String, Icon As Image, OptionsFileName As String,
                   AutoConnect As Boolean, UseTimer As Boolean, TimerInterval As Double)

        If String.IsNullOrEmpty(OptionsFileName) Then
            OptionsFileName = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), ProgramName, ProgramName & ".options")
        End If
        OptionsFile = OptionsFileName

        Dim Remembered As String = ""
        If File.Exists(OptionsFile) Then Remembered = Trim(File.ReadAllText(OptionsFile))

        Dim Chosen As Radio = Nothing
        If AutoConnect Then Chosen = API.RadioList.FirstOrDefault(Function(r) r.Serial = Remembered)

        If IsNothing(Chosen) Then
            Using Chooser As New RadioChooser(ProgramName & " v" & Version & " -- Choose Radio", Icon, API.RadioList)
                DialogResult = Chooser.ShowDialog()
                If DialogResult <> DialogResult.OK Then Exit Sub
                Chosen = Chooser.SelectedRadio
            End Using
            Directory.CreateDirectory(Path.GetDirectoryName(OptionsFile))
            File.WriteAllText(OptionsFile, Chosen.Serial)
        End If

        MyRadio = Chosen
        MyRadio.Connect()
        DialogResult = DialogResult.OK
        SelectSlice(ActiveSliceName)

        If UseTimer Then
            tmrSMeter = New Timer With {.Interval = Math.Max(1, CInt(TimerInterval)), .Enabled = True}
        End If

    End Sub

    Public ReadOnly Property MemoryList As List(Of Memory)
        Get
            Return MyRadio.MemoryList
        End Get
    End Property

    ''' <summary>
    ''' The letter of the radio's active slice, or ChrW(0) when there is none.
    ''' </summary>
    Public ReadOnly Property ActiveSliceName As Char
        Get
            If IsNothing(MyRadio) OrElse IsNothing(MyRadio.ActiveSlice) Then Return ChrW(0)
            Return MyRadio.ActiveSlice.Letter
        End Get
    End Property

    ''' <summary>
    ''' The radio's slices, each name starting with its letter, e.g. "A: 14.200000 MHz USB".
    ''' </summary>
    Public ReadOnly Property ListOfSlices As String()
        Get
            Return MyRadio.SliceList.Select(Function(s) s.Letter & ":  " & Format(s.Freq, "0.000000") & " MHz " & s.DemodMode).ToArray
        End Get
    End Property

    ''' <summary>
    ''' The selected slice's signal level in dBm, read when asked, so it follows a slice just tuned.
    ''' </summary>
    Public ReadOnly Property SMeter As Single
        Get
            UpdateSMeter()
            Return propSMeter
        End Get
    End Property

    Private Sub UpdateSMeter() Handles tmrSMeter.Tick
        If Not IsNothing(MySlice) Then propSMeter = MySlice.SignalLevel
    End Sub

    ''' <summary>
    ''' MySlice becomes the slice with that letter. An unknown letter leaves MySlice as it was.
    ''' </summary>
    Public Function SelectSlice(Letter As Char, Optional ByRef ErrMsg As String = "") As Boolean
        Try
            Dim Found As Slice = MyRadio.SliceList.FirstOrDefault(Function(s) s.Letter = Letter)
            If IsNothing(Found) Then Throw New ApplicationException("Slice '" & Letter & "' not found!")
            MySlice = Found
            UpdateSMeter()
            Return True
        Catch ex As Exception
            ErrMsg = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reconnects a radio that was lost.
    ''' </summary>
    Public Function CheckRadioConnection(Optional ByRef ErrMsg As String = "") As Boolean
        Try
            If IsNothing(MyRadio) Then Throw New ApplicationException("No radio selected!")
            If Not MyRadio.Connected Then MyRadio.Connect()
            Return MyRadio.Connected
        Catch ex As Exception
            ErrMsg = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Removes every memory from the radio.
    ''' </summary>
    Public Sub ClearMemories()
        For Each mem As Memory In MyRadio.MemoryList.ToArray
            mem.Remove()
        Next
    End Sub

    ''' <summary>
    ''' Creates a memory on the radio with the given values.
    ''' </summary>
    Public Function AddMemory(Data As MemoryData, Optional ByRef ErrMsg As String = "") As Boolean
        Try
            Dim mem As New Memory(MyRadio, 0)
            mem.Owner = Data.Owner
            mem.Group = Data.Group
            mem.Name = Data.Name
            mem.Freq = Data.Frequency
            mem.Mode = Data.Mode
            mem.Step = Data.TuneStep
            mem.OffsetDirection = Data.OffsetDirection
            mem.RepeaterOffset = Data.RepeaterOffset
            mem.ToneMode = Data.ToneMode
            mem.ToneValue = Data.ToneValue
            mem.RXFilterLow = Data.RXFilterLow
            mem.RXFilterHigh = Data.RXFilterHigh
            mem.SquelchOn = Data.SquelchOn
            mem.SquelchLevel = Data.SquelchLevel
            mem.RTTYMark = Data.RTTYMark
            mem.RTTYShift = Data.RTTYShift
            mem.DIGLOffset = Data.DIGLOffset
            mem.DIGUOffset = Data.DIGUOffset
            MyRadio.AddMemory(mem)
            Return True
        Catch ex As Exception
            ErrMsg = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Ends the connection and the timer.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Not IsNothing(tmrSMeter) Then tmrSMeter.Dispose()
        tmrSMeter = Nothing
        If Not IsNothing(MyRadio) AndAlso MyRadio.Connected Then MyRadio.Disconnect()
    End Sub

    ''' <summary>
    ''' Lists the radios found; Connect returns OK with the chosen radio, Cancel returns Cancel.
    ''' </summary>
    Private Class RadioChooser
        Inherits Form

        Private ReadOnly lstRadios As New ListBox With {.Location = New Point(76, 12), .Size = New Size(300, 95), .Name = "lstRadios"}
        Private ReadOnly Radios As List(Of Radio)

        Public Sub New(Title As String, Icon As Image, RadioList As List(Of Radio))
            Radios = RadioList
            Text = Title
            Name = "RadioChooser"
            FormBorderStyle = FormBorderStyle.FixedDialog
            StartPosition = FormStartPosition.CenterScreen
            MaximizeBox = False
            MinimizeBox = False
            ClientSize = New Size(388, 152)

            Dim picIcon As New PictureBox With {.Location = New Point(12, 12), .Size = New Size(52, 52), .Image = Icon, .SizeMode = PictureBoxSizeMode.Zoom}
            Dim btnConnect As New Button With {.Text = "Connect", .Name = "btnConnect", .Location = New Point(220, 117), .Size = New Size(75, 26)}
            Dim btnCancel As New Button With {.Text = "Cancel", .Name = "btnCancel", .Location = New Point(301, 117), .Size = New Size(75, 26), .DialogResult = DialogResult.Cancel}
            AddHandler btnConnect.Click, Sub() If lstRadios.SelectedIndex >= 0 Then DialogResult = DialogResult.OK
            AddHandler lstRadios.DoubleClick, Sub() If lstRadios.SelectedIndex >= 0 Then DialogResult = DialogResult.OK
            Controls.AddRange({picIcon, lstRadios, btnConnect, btnCancel})
            AcceptButton = btnConnect
            CancelButton = btnCancel

            For Each r In Radios
                lstRadios.Items.Add(r.Model & "  " & r.Callsign & "  (" & r.Serial & ")")
            Next
            If lstRadios.Items.Count > 0 Then lstRadios.SelectedIndex = 0
        End Sub

        Public ReadOnly Property SelectedRadio As Radio
            Get
                Return Radios(lstRadios.SelectedIndex)
            End Get
        End Property

    End Class

End Class
