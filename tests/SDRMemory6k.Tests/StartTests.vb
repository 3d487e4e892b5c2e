Imports Flex.Smoothlake.FlexLib
Imports SDRMemory6k

Public Class StartTests

    <Fact>
    Public Sub StartCreatesTheDataFilesAndConnectsToTheRadio()
        OnWindowThread(Sub()
                           Dim Data As String = NewDataFolder()
                           Dim Main = StartProgram(Data)
                           Try
                               Assert.True(File.Exists(Data & "SDRMemory6k_Setup.xml"))
                               Assert.True(File.Exists(Data & "SDRMemory6k_Settings.xml"))
                               Assert.True(File.Exists(Data & "SDRMemory6k_Memories.xml"))
                               ' Lets the window thread handle the connection's messages before
                               ' the status box is read.
                               Pump()
                               Dim Status = CType(Main.tsGroups.Items("tstxtRadio"), ToolStripTextBox)
                               Assert.Equal("FLEX-6600 -- N0CALL", Status.Text)
                               Assert.True(Status.Width > 0)
                               ' The slice the program took for its own is expected to carry the
                               ' letter A.
                               Assert.Equal("A"c, SSDR.MySlice.Letter)

                               ' A click on the status box connects a radio that has gone.
                               SSDR.MyRadio.Disconnect()
                               Pump()
                               Assert.Equal("Not Connected to Radio", Status.Text)
                               ' OnClick is protected, so it is raised through reflection on the
                               ' inner TextBox, because a ToolStripTextBox is not itself a
                               ' Control.
                               GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Status.TextBox, {EventArgs.Empty})
                               Pump()
                               Assert.Equal("FLEX-6600 -- N0CALL", Status.Text)
                           Finally
                               CloseProgram()
                           End Try
                       End Sub)
    End Sub

    <Fact>
    Public Sub StartConvertsAnOlderMemoriesFileWithItsFavorites()
        OnWindowThread(Sub()
                           Dim Data As String = NewDataFolder()
                           ' Columns added without a type are strings, and WriteXml here writes
                           ' the data without a schema, so the program must read every value as
                           ' text.
                           Dim Old As New DataSet("SDRMemory_Data")
                           Dim Memories As DataTable = Old.Tables.Add("Memories")
                           For Each Name In {"Index", "Owner", "Group", "Name", "Frequency", "Mode"}
                               Memories.Columns.Add(Name)
                           Next
                           Memories.Rows.Add(5, "", "20m", "Net", 14.25, "USB")
                           Memories.Rows.Add(6, "", "40m", "Rag", 7.1, "LSB")
                           Dim Favorites As DataTable = Old.Tables.Add("Favorites")
                           For Each Name In {"Button", "Label", "Memory"}
                               Favorites.Columns.Add(Name)
                           Next
                           ' Each favourite names a memory by its Index: button 3 with label 7
                           ' points to Index 6, Rag, and button 4 with no label points to Index 5,
                           ' Net.
                           Favorites.Rows.Add(3, 7, 6)
                           Favorites.Rows.Add(4, Nothing, 5)
                           Old.WriteXml(Data & "SDRMemory6k_Memories.xml")

                           StartProgram(Data)
                           Try
                               ' The label 7 comes back as the string "7", while the frequency
                               ' comes back as the number 7.1.
                               Dim Rag = dsMemories.Memories.Single(Function(m) m.Name = "Rag")
                               Assert.Equal(3, Rag.FavoritesButton)
                               Assert.Equal("7", Rag.FavoritesLabel)
                               Assert.Equal(7.1, Rag.Frequency)
                               ' A favourite without a label gets an empty one.
                               Dim Net = dsMemories.Memories.Single(Function(m) m.Name = "Net")
                               Assert.Equal(4, Net.FavoritesButton)
                               Assert.Equal("", Net.FavoritesLabel)
                           Finally
                               CloseProgram()
                           End Try

                           ' A file that cannot be converted (here without the Index column) is
                           ' kept, and the start ends with the reason.
                           Data = NewDataFolder()
                           ' Written into a fresh folder so the converted file from the first
                           ' start does not hide the result.
                           Memories.Columns.Remove("Index")
                           Old.WriteXml(Data & "SDRMemory6k_Memories.xml")
                           Using Boxes As New ErrorBoxes
                               StartProgram(Data)
                               Try
                                   ' The captions are trimmed before the comparison, so padding
                                   ' around the caption text does not matter.
                                   Assert.Equal({"FATAL STARTUP ERROR!"}, Boxes.Captions.Select(Function(c) c.Trim))
                                   Dim Kept As New DataSet
                                   Kept.ReadXml(Data & "SDRMemory6k_Memories.xml")
                                   ' Both rows still present show that the unconverted file was
                                   ' left as it was.
                                   Assert.Equal(2, Kept.Tables("Memories").Rows.Count)
                               Finally
                                   CloseProgram()
                               End Try
                           End Using
                       End Sub)
    End Sub

End Class
