' STAND-IN for FlexRadio's FlexLib (namespace Flex.Smoothlake.FlexLib) and for the FlexRadio
' 6000-series radio it talks to. Neither can be had here: this small library holds only the
' members that SDRMemory6k and SSDRlib call, and one simulated radio kept in this process. No
' discovery or network protocol is rebuilt. Every change the radio is told is written as one line
' on standard error, so a run shows what the radio was told. Its memories live as long as the
' process. A slice's signal level is a noise floor, except where the environment variable
' FLEXLIB_STANDIN_SIGNALS lists a carrier inside the slice's filter passband, for example
' FLEXLIB_STANDIN_SIGNALS="14.250=-60;7.100=-45" (MHz=dBm).

Namespace Flex.Smoothlake.FlexLib

    Public Enum FMTXOffsetDirection
        Down
        Simplex
        Up
    End Enum

    Public Enum FMToneMode
        Off
        CTCSS_TX
    End Enum

    ''' <summary>
    ''' Finds the radios on the network. Here there is always the one simulated radio.
    ''' </summary>
    Public NotInheritable Class API

        Private Shared ReadOnly _radioList As New List(Of Radio)

        Public Shared ReadOnly Property RadioList As List(Of Radio)
            Get
                ' The one radio is made on the first read, with a fixed model, serial and
                ' callsign; the real FlexLib fills RadioList only with radios it discovers on the
                ' network after API.Init, so there the list can be empty.
                If _radioList.Count = 0 Then _radioList.Add(New Radio("FLEX-6600", "1234-5678-6600-0001", "N0CALL"))
                Return _radioList
            End Get
        End Property

        Friend Shared Sub Log(text As String)
            Console.Error.WriteLine("FlexLib stand-in: " & text)
        End Sub

    End Class

    Public Class Radio

        Private _profileTX As String = "Default"
        Private _profileMIC As String = "Default"
        Private _rfPower As Integer = 100

        Friend Sub New(model As String, serial As String, callsign As String)
            Me.Model = model
            Me.Serial = serial
            Me.Callsign = callsign
            SliceList.Add(New Slice(Me, "A", 14.2, True))
            SliceList.Add(New Slice(Me, "B", 7.1, False))
        End Sub

        Public ReadOnly Property Model As String
        Public ReadOnly Property Serial As String
        Public ReadOnly Property Callsign As String
        Public ReadOnly Property Connected As Boolean
        Public ReadOnly Property MemoryList As New List(Of Memory)
        Public ReadOnly Property SliceList As New List(Of Slice)
        Public ReadOnly Property ProfileTXList As New List(Of String) From {"Default", "DX", "FM Repeater", "Digital"}
        Public ReadOnly Property ProfileMICList As New List(Of String) From {"Default", "Headset", "Desk Mic"}

        ''' <summary>
        ''' Here Connect only sets Connected and always returns True, whereas the real Radio.Connect
        ''' opens a network connection to the radio and can fail.
        ''' </summary>
        Public Function Connect() As Boolean
            _Connected = True
            API.Log("connected to " & Model & " " & Serial)
            Return True
        End Function

        Public Sub Disconnect()
            _Connected = False
            API.Log("disconnected from " & Model & " " & Serial)
        End Sub

        Public ReadOnly Property ActiveSlice As Slice
            Get
                Return SliceList.FirstOrDefault(Function(s) s.Active)
            End Get
        End Property

        Public Property ProfileTXSelection As String
            Get
                Return _profileTX
            End Get
            Set(value As String)
                _profileTX = value
                API.Log("TX profile " & value)
            End Set
        End Property

        Public Property ProfileMICSelection As String
            Get
                Return _profileMIC
            End Get
            Set(value As String)
                _profileMIC = value
                API.Log("MIC profile " & value)
            End Set
        End Property

        Public Property RFPower As Integer
            Get
                Return _rfPower
            End Get
            Set(value As Integer)
                _rfPower = Math.Max(0, Math.Min(100, value))
                API.Log("RF power " & _rfPower)
            End Set
        End Property

        ''' <summary>
        ''' Stores a memory on the radio under the next free index.
        ''' </summary>
        Public Sub AddMemory(mem As Memory)
            mem.Index = If(MemoryList.Count = 0, 0, MemoryList.Max(Function(m) m.Index) + 1)
            MemoryList.Add(mem)
            API.Log("memory " & mem.Index & " added: " & mem.Group & " / " & mem.Name & " " & mem.Freq.ToString("0.000000", Globalization.CultureInfo.InvariantCulture) & " MHz " & mem.Mode)
        End Sub

        Public Function FindMemoryByIndex(index As Integer) As Memory
            Return MemoryList.FirstOrDefault(Function(m) m.Index = index)
        End Function

    End Class

    Public Class Memory

        Private ReadOnly _radio As Radio

        ''' <summary>
        ''' A new memory is not on the radio until Radio.AddMemory stores it.
        ''' </summary>
        Public Sub New(radio As Radio, index As Integer)
            _radio = radio
            Me.Index = index
        End Sub

        Public Property Index As Integer
        Public Property Owner As String = ""
        Public Property Group As String = ""
        Public Property Name As String = ""
        Public Property Mode As String = "USB"
        Public Property Freq As Double
        Public Property [Step] As Integer
        Public Property OffsetDirection As FMTXOffsetDirection = FMTXOffsetDirection.Simplex
        Public Property RepeaterOffset As Double
        Public Property ToneMode As FMToneMode = FMToneMode.Off
        Public Property ToneValue As String = ""
        Public Property RXFilterLow As Integer
        Public Property RXFilterHigh As Integer
        Public Property SquelchOn As Boolean
        Public Property SquelchLevel As Integer
        Public Property RTTYMark As Integer
        Public Property RTTYShift As Integer
        Public Property DIGLOffset As Integer
        Public Property DIGUOffset As Integer

        ''' <summary>
        ''' Takes the memory off its radio's memory list.
        ''' </summary>
        Public Sub Remove()
            If _radio IsNot Nothing AndAlso _radio.MemoryList.Remove(Me) Then API.Log("memory " & Index & " removed")
        End Sub

    End Class

    Public Class Slice

        Private Const NOISE_FLOOR As Single = -120.0!

        Private ReadOnly _radio As Radio
        Private _freq As Double
        Private _demodMode As String = "USB"
        Private _tuneStep As Integer = 100
        Private _offsetDirection As FMTXOffsetDirection = FMTXOffsetDirection.Simplex
        Private _offsetFreq As Double
        Private _toneMode As FMToneMode = FMToneMode.Off
        Private _toneValue As String = ""
        Private _filterLow As Integer = 100
        Private _filterHigh As Integer = 2900
        Private _squelchOn As Boolean
        Private _squelchLevel As Integer = 20
        Private _rttyMark As Integer = 2125
        Private _rttyShift As Integer = 170
        Private _diglOffset As Integer = 2210
        Private _diguOffset As Integer = 1500

        Friend Sub New(radio As Radio, letter As String, freq As Double, active As Boolean)
            _radio = radio
            Me.Letter = letter
            Me.Active = active
            _freq = freq
            Panadapter = New Panadapter(letter, freq)
        End Sub

        Public ReadOnly Property Letter As String
        Public ReadOnly Property Active As Boolean
        Public ReadOnly Property Panadapter As Panadapter

        Private Sub Log(text As String)
            API.Log("slice " & Letter & " " & text)
        End Sub

        Public Property Freq As Double
            Get
                Return _freq
            End Get
            Set(value As Double)
                _freq = value
                Log("tuned to " & value.ToString("0.000000", Globalization.CultureInfo.InvariantCulture) & " MHz")
            End Set
        End Property

        Public Property DemodMode As String
            Get
                Return _demodMode
            End Get
            Set(value As String)
                _demodMode = value
                Log("mode " & value)
            End Set
        End Property

        Public Property TuneStep As Integer
            Get
                Return _tuneStep
            End Get
            Set(value As Integer)
                _tuneStep = value
                Log("tune step " & value & " Hz")
            End Set
        End Property

        Public Property RepeaterOffsetDirection As FMTXOffsetDirection
            Get
                Return _offsetDirection
            End Get
            Set(value As FMTXOffsetDirection)
                _offsetDirection = value
                Log("offset direction " & value.ToString)
            End Set
        End Property

        Public Property FMRepeaterOffsetFreq As Double
            Get
                Return _offsetFreq
            End Get
            Set(value As Double)
                _offsetFreq = value
                Log("repeater offset " & value.ToString(Globalization.CultureInfo.InvariantCulture) & " MHz")
            End Set
        End Property

        Public Property ToneMode As FMToneMode
            Get
                Return _toneMode
            End Get
            Set(value As FMToneMode)
                _toneMode = value
                Log("tone mode " & value.ToString)
            End Set
        End Property

        Public Property FMToneValue As String
            Get
                Return _toneValue
            End Get
            Set(value As String)
                _toneValue = value
                Log("tone " & value)
            End Set
        End Property

        Public ReadOnly Property FilterLow As Integer
            Get
                Return _filterLow
            End Get
        End Property

        Public ReadOnly Property FilterHigh As Integer
            Get
                Return _filterHigh
            End Get
        End Property

        Public Sub UpdateFilter(low As Integer, high As Integer)
            _filterLow = low
            _filterHigh = high
            Log("filter " & low & " to " & high & " Hz")
        End Sub

        Public Property SquelchOn As Boolean
            Get
                Return _squelchOn
            End Get
            Set(value As Boolean)
                _squelchOn = value
                Log("squelch " & If(value, "on", "off"))
            End Set
        End Property

        Public Property SquelchLevel As Integer
            Get
                Return _squelchLevel
            End Get
            Set(value As Integer)
                _squelchLevel = value
                Log("squelch level " & value)
            End Set
        End Property

        Public Property RTTYMark As Integer
            Get
                Return _rttyMark
            End Get
            Set(value As Integer)
                _rttyMark = value
                Log("RTTY mark " & value)
            End Set
        End Property

        Public Property RTTYShift As Integer
            Get
                Return _rttyShift
            End Get
            Set(value As Integer)
                _rttyShift = value
                Log("RTTY shift " & value)
            End Set
        End Property

        Public Property DIGLOffset As Integer
            Get
                Return _diglOffset
            End Get
            Set(value As Integer)
                _diglOffset = value
                Log("DIGL offset " & value)
            End Set
        End Property

        Public Property DIGUOffset As Integer
            Get
                Return _diguOffset
            End Get
            Set(value As Integer)
                _diguOffset = value
                Log("DIGU offset " & value)
            End Set
        End Property

        ''' <summary>
        ''' The strongest carrier of FLEXLIB_STANDIN_SIGNALS inside the filter passband, in dBm, or
        ''' the noise floor when there is none.
        ''' </summary>
        Public ReadOnly Property SignalLevel As Single
            Get
                Dim level As Single = NOISE_FLOOR
                Dim inv As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture
                For Each entry In Split(Environment.GetEnvironmentVariable("FLEXLIB_STANDIN_SIGNALS") & "", ";")
                    Dim parts() As String = Split(entry, "=")
                    Dim carrier As Double
                    Dim dBm As Single
                    If parts.Length = 2 AndAlso Double.TryParse(parts(0), Globalization.NumberStyles.Float, inv, carrier) AndAlso
                            Single.TryParse(parts(1), Globalization.NumberStyles.Float, inv, dBm) Then
                        Dim offsetHz As Double = (carrier - _freq) * 1000000.0
                        If offsetHz >= _filterLow And offsetHz <= _filterHigh Then level = Math.Max(level, dBm)
                    End If
                Next
                Return level
            End Get
        End Property

    End Class

    Public Class Panadapter

        Private ReadOnly _name As String
        Private _centerFreq As Double
        Private _bandwidth As Double = 0.2

        Friend Sub New(name As String, centerFreq As Double)
            _name = name
            _centerFreq = centerFreq
        End Sub

        Public ReadOnly Property MinBandwidth As Double = 0.0099
        Public ReadOnly Property MaxBandwidth As Double = 14.0

        Public Property CenterFreq As Double
            Get
                Return _centerFreq
            End Get
            Set(value As Double)
                _centerFreq = value
                API.Log("panadapter " & _name & " centre " & value.ToString("0.000000", Globalization.CultureInfo.InvariantCulture) & " MHz")
            End Set
        End Property

        ''' <summary>
        ''' Kept within MinBandwidth..MaxBandwidth, as the radio does.
        ''' </summary>
        Public Property Bandwidth As Double
            Get
                Return _bandwidth
            End Get
            Set(value As Double)
                _bandwidth = Math.Max(MinBandwidth, Math.Min(MaxBandwidth, value))
                API.Log("panadapter " & _name & " bandwidth " & _bandwidth.ToString(Globalization.CultureInfo.InvariantCulture) & " MHz")
            End Set
        End Property

    End Class

End Namespace
