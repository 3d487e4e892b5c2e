Imports SDRMemory6k

''' <summary>
''' The rules Manage Memories rests on: reading a CSV file of memories, and finding a memory again
''' from its line in the memory list.
''' </summary>
Public Class MemoryRulesTests

    ''' <summary>
    ''' GetFileMemories must return False for each bad file and leave a reason in ErrMsg; only a
    ''' telling fragment of each message is checked.
    ''' </summary>
    <Fact>
    Public Sub GetFileMemoriesRefusesAFileItCannotImport()
        OnWindowThread(Sub()
                           ' Data is joined to file names with no separator added, so the folder
                           ' path it holds must already end in one.
                           Dim Data As String = NewDataFolder()
                           StartProgram(Data)
                           Try
                               Dim Csv As String = Data & "import.csv"
                               ' Writes the lines as the CSV (or writes nothing when given
                               ' Nothing), imports it into a throwaway list, fails the test at
                               ' once if the import succeeds, and returns the message.
                               Dim ErrorFor = Function(Lines() As String) As String
                                                  If Lines IsNot Nothing Then File.WriteAllLines(Csv, Lines)
                                                  Dim ErrMsg As String = ""
                                                  Assert.False(GetFileMemories(Csv, New List(Of strucMemory), ErrMsg))
                                                  Return ErrMsg
                                              End Function

                               ' This case must come first: every later call writes the CSV and
                               ' leaves it behind, so the file would no longer be missing.
                               Assert.Contains("not found", ErrorFor(Nothing))
                               ' A header line with no memory lines under it.
                               Assert.Contains("does not contain any memories", ErrorFor({"GROUP,NAME,FREQ,MODE"}))
                               ' The header has four columns but the last line has only three.
                               Assert.Contains("same number of columns", ErrorFor({"GROUP,NAME,FREQ,MODE", "20m,Net,14.25,USB", "40m,Rag,7.1"}))
                               ' The column count is right, but the frequency carries a unit and
                               ' is not a plain number.
                               Assert.Contains("correct format", ErrorFor({"GROUP,NAME,FREQ,MODE", "20m,Net,14.25 MHz,USB"}))
                           Finally
                               ' Closing in Finally keeps a failed assertion from leaving the
                               ' program running into the next test.
                               CloseProgram()
                           End Try
                       End Sub)
    End Sub

    ''' <summary>
    ''' Padded fields, a frequency with a thousands separator and a name holding a colon all read
    ''' back as written; a line without the separators is refused.
    ''' </summary>
    <Fact>
    Public Sub ParseListBoxItemReadsBackTheLineGetStringWrote()
        OnWindowThread(Sub()
                           StartProgram(NewDataFolder())
                           Try
                               For Each Written In {New strucMemoryList With {.Group = "2m", .Name = "Rpt", .Freq = 146.94, .Mode = "FM"},
                                                    New strucMemoryList With {.Group = "23cm", .Name = "Beacon - East", .Freq = 1296.5, .Mode = "CW"},
                                                    New strucMemoryList With {.Group = "20m", .Name = "Net: Sunday", .Freq = 14.29, .Mode = "USB"}}
                                   Dim Read As New strucMemoryList
                                   ' The line is made with GetString(6, 16), as the list shows it,
                                   ' and is also passed as the failure message, so a broken round
                                   ' trip shows the text that did not parse.
                                   Assert.True(ParseListBoxItem(Written.GetString(6, 16), Read), Written.GetString(6, 16))
                                   ' All four fields, including the frequency as a number, must
                                   ' come back equal to what was written.
                                   Assert.Equal(Written, Read)
                               Next

                               Dim ErrMsg As String = ""
                               ' The overload taking ErrMsg is used so the refusal can be checked
                               ' for a reason as well as for False.
                               Assert.False(ParseListBoxItem("20m Net 14.250000 MHz USB", New strucMemoryList, ErrMsg))
                               Assert.NotEmpty(ErrMsg)
                           Finally
                               CloseProgram()
                           End Try
                       End Sub)
    End Sub

End Class
