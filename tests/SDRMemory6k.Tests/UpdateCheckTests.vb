Imports SDRMemory6k

Public Class UpdateCheckTests

    <Fact>
    Public Sub ANewerVersionOnTheWebSiteIsReported()
        OnWindowThread(Sub()
                           Dim Site As String = NewDataFolder()
                           ' 9.9 is the version on the site, expected to be newer than the
                           ' program's own.
                           File.WriteAllText(Site & "version.txt", "9.9")
                           StartProgram(NewDataFolder())
                           Try
                               MyInfo = New ProgramInformation(2, MyInfo.DataPath, Nothing, "file://" & Site, Nothing)
                               ' Cleared so the assertions below can only see a message box opened
                               ' by this check.
                               CustMsgBox = Nothing
                               ' Queued before the call, since the message box it opens is modal
                               ' and the call waits for it to close.
                               Answer("Okay")
                               Dim ErrMsg As String = ""
                               Assert.True(CheckForNewVersion(ErrMsg), ErrMsg)
                               Assert.NotNull(CustMsgBox)
                               Assert.Equal(MsgBoxResult.Ok, CustMsgBox.Result)
                           Finally
                               CloseProgram()
                           End Try
                       End Sub)
    End Sub

    <Fact>
    Public Sub AnUnreadableWebSiteGivesFalseWithTheReason()
        OnWindowThread(Sub()
                           Dim Garbled As String = NewDataFolder()
                           File.WriteAllText(Garbled & "version.txt", "soon")
                           Dim Missing As String = Path.Combine(Path.GetTempPath, "SDRMemory6kTests", "no-such-site")
                           StartProgram(NewDataFolder())
                           Try
                               ' One folder that does not exist and one whose version.txt holds no
                               ' number; both must give False and a reason naming the site.
                               For Each Site In {"file://" & Missing, "file://" & Garbled}
                                   MyInfo = New ProgramInformation(2, MyInfo.DataPath, Nothing, Site, Nothing)
                                   Dim ErrMsg As String = ""
                                   Assert.False(CheckForNewVersion(ErrMsg))
                                   Assert.StartsWith("Unable to read the newest version number from " & Site, ErrMsg)
                               Next
                           Finally
                               CloseProgram()
                           End Try
                       End Sub)
    End Sub

End Class
