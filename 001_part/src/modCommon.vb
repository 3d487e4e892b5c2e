Imports System.Diagnostics
Imports System.Globalization
Imports System.Threading

''' <summary>
''' Small program-wide helpers: text conversions, waiting, window placement, culture, program
''' exit and opening documents.
''' </summary>
Public Module modCommon

    ''' <summary>
    ''' Character table filled by InitASCII: ASCII(i) is Chr(i).
    ''' </summary>
    Public ASCII(255) As String

    ''' <summary>
    ''' Set by ExitProgram before it closes any window, so the main form's FormClosing can tell that
    ''' an exit is already under way.
    ''' </summary>
    Public ExitInProgress As Boolean = False

    ''' <summary>
    ''' Brings the window to the front. Under Mono, App.dll.config maps this entry to a dummy that
    ''' returns 0, since Mono's user32 replacement has no such function.
    ''' </summary>
    Public Declare Function SetForegroundWindow Lib "user32.dll" (ByVal hWnd As IntPtr) As Boolean

    ''' <summary>
    ''' True for "True" in any letter case, with surrounding spaces allowed, as Boolean.ToString
    ''' writes it. Any other text, including Nothing, is False.
    ''' </summary>
    Public Function IsTrue(ByVal Value As String) As Boolean

        Return String.Compare(Trim(Value), "True", True) = 0

    End Function

    ''' <summary>
    ''' Reads back Point.ToString ("{X=10,Y=20}") and plain "10,20" or "10, 20" by keeping only
    ''' digits, minus signs and commas. A missing number reads as 0, so "" or "0.0" gives 0,0.
    ''' </summary>
    Public Function StringToPoint(ByVal strPoint As String) As Point

        Dim Buffer As String = ""
        Dim Values() As String

        For i = 1 To Len(strPoint)
            If IsNumeric(Mid(strPoint, i, 1)) Or Mid(strPoint, i, 1) = "," Or Mid(strPoint, i, 1) = "-" Then
                Buffer = Buffer & Mid(strPoint, i, 1)
            End If
        Next i

        Values = Split(Buffer, ",")
        ReDim Preserve Values(1)

        Return New Point(Val(Values(0)), Val(Values(1)))

    End Function

    ''' <summary>
    ''' Waits the given number of seconds (0.5 waits half a second). With DoEvents the window
    ''' messages are handled while waiting, so the program stays responsive.
    ''' </summary>
    Public Sub TimeDelay(ByVal Seconds As Double, ByVal DoEvents As Boolean)

        Dim sw As Stopwatch = Stopwatch.StartNew

        Do While sw.Elapsed.TotalSeconds < Seconds
            If DoEvents Then Application.DoEvents()
            Thread.Sleep(10)
        Loop

    End Sub

    ''' <summary>
    ''' Places the form at Location, moved as needed so that it lies within the virtual screen
    ''' (all monitors).
    ''' </summary>
    Public Sub SetWindowPosition(ByVal Location As Point, ByVal frm As Form)

        Dim ScreenSize As Rectangle = SystemInformation.VirtualScreen
        Dim Bounds As New Rectangle(Location, frm.Size)

        'Find and correct for any part off the screen
        If Bounds.Right > ScreenSize.Right Then Bounds.X = ScreenSize.Right - Bounds.Width
        If Bounds.X < ScreenSize.Left Then Bounds.X = ScreenSize.Left

        If Bounds.Bottom > ScreenSize.Bottom Then Bounds.Y = ScreenSize.Bottom - Bounds.Height
        If Bounds.Y < ScreenSize.Top Then Bounds.Y = ScreenSize.Top

        frm.StartPosition = FormStartPosition.Manual
        frm.Location = Bounds.Location

    End Sub

    ''' <summary>
    ''' True while the mouse pointer is over the control's area on the screen.
    ''' </summary>
    Public Function MouseIsOverControl(ByVal ctl As Control) As Boolean

        Return ctl.RectangleToScreen(ctl.ClientRectangle).Contains(Control.MousePosition)

    End Function

    ''' <summary>
    ''' Makes number and date text culture independent (a "." decimal point) for this thread and
    ''' for threads started later.
    ''' </summary>
    Public Sub SetInvariantCulture()

        Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture
        Thread.CurrentThread.CurrentUICulture = CultureInfo.InvariantCulture
        CultureInfo.DefaultThreadCurrentCulture = CultureInfo.InvariantCulture
        CultureInfo.DefaultThreadCurrentUICulture = CultureInfo.InvariantCulture

    End Sub

    Public Sub InitASCII()

        For i = 0 To 255
            ASCII(i) = Chr(i)
        Next

    End Sub

    ''' <summary>
    ''' Closes the program's windows, newest first, and ends the program; only the first call does
    ''' anything. MainFormClosing is True when the call comes from the main form's FormClosing: the
    ''' main form (the first window opened) is then already closing, so it is left alone, and its
    ''' closing ends the program. When False (Exit button, failed start), the main form is closed
    ''' last like the others, its FormClosing saves the settings and skips its own call because
    ''' ExitInProgress is set, and Application.Exit then ends the program.
    ''' </summary>
    Public Sub ExitProgram(ByVal MainFormClosing As Boolean)

        If ExitInProgress Then Exit Sub
        ExitInProgress = True

        Try

            ' A copy, since closing a form removes it from OpenForms
            Dim Forms As New List(Of Form)
            For Each frm As Form In Application.OpenForms
                Forms.Add(frm)
            Next

            Dim LastForm As Integer = 0
            If MainFormClosing Then LastForm = 1

            For i = Forms.Count - 1 To LastForm Step -1
                If Not Forms(i).IsDisposed Then Forms(i).Close()
            Next

        Catch ex As Exception
        End Try

        If Not MainFormClosing Then Application.Exit()

    End Sub

    ''' <summary>
    ''' Opens the document with the program the desktop uses for it. A missing file or a failure
    ''' to open it is reported in a message box with Title in the caption.
    ''' </summary>
    Public Sub DisplayDocument(ByVal FileName As String, ByVal Title As String)

        Dim Msg As CustomMsgBox

        Try

            If Not IO.File.Exists(FileName) Then
                Msg = New CustomMsgBox("File '" & FileName & "' not found!", Title, MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            OpenWithDesktop(FileName)

        Catch ex As Exception
            Msg = New CustomMsgBox("Unable to open '" & FileName & "'." & vbNewLine & vbNewLine & ex.Message, Title, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Opens a file or web address with the desktop's program for it. Mono's Process.Start does
    ''' not hand a document or address to xdg-open, so on Linux xdg-open is started directly.
    ''' </summary>
    Friend Sub OpenWithDesktop(ByVal Target As String)

        If Environment.OSVersion.Platform = PlatformID.Unix Then
            Process.Start("xdg-open", """" & Target & """")
        Else
            Process.Start(Target)
        End If

    End Sub

End Module
