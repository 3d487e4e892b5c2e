Imports System.IO
Imports System.Net

''' <summary>
''' The program's name, version, assembly information, author, web site and data folder. Author
''' and Website come from My.Settings, the others from the program's assembly. The optional
''' arguments replace the defaults when they are not Nothing, so a test can point the data at a
''' folder of its own.
''' </summary>
Friend Class ProgramInformation

    Friend ReadOnly Name As String = "SDRMemory6k"
    Friend ReadOnly Version As String
    Friend ReadOnly Description As String
    Friend ReadOnly Copyright As String
    Friend ReadOnly Company As String
    Friend ReadOnly Trademark As String
    Friend ReadOnly Author As String
    Friend ReadOnly Website As String
    Friend ReadOnly ReleaseDate As Date
    ''' <summary>
    ''' The folder of the program, ending with a separator.
    ''' </summary>
    Friend ReadOnly DataPath As String

    Friend Sub New(VersionFields As Integer, Optional DataPath As String = Nothing, Optional Author As String = Nothing,
                   Optional Website As String = Nothing, Optional Description As String = Nothing)

        Dim Program As Reflection.Assembly = GetType(ProgramInformation).Assembly
        Dim Info As New ApplicationServices.AssemblyInfo(Program)

        Version = Info.Version.ToString(VersionFields)
        Me.Description = If(Description, Info.Description)
        Copyright = Info.Copyright
        Company = Info.CompanyName
        Trademark = Info.Trademark
        Me.Author = If(Author, My.Settings.Author)
        Me.Website = If(Website, My.Settings.Website)
        ReleaseDate = File.GetLastWriteTime(Program.Location).Date
        Me.DataPath = If(DataPath, Info.DirectoryPath)
        If Not Me.DataPath.EndsWith(Path.DirectorySeparatorChar) Then Me.DataPath &= Path.DirectorySeparatorChar

    End Sub

End Class

Friend Module modProgramInformation

    ''' <summary>
    ''' Reads the newest version number from version.txt at the program's web site and tells the
    ''' user when it is newer than this one. False, with the reason, when the file can't be read.
    ''' </summary>
    Friend Function CheckForNewVersion(ByRef ErrMsg As String) As Boolean

        Try
            Dim Newest As Version
            Using Client As New WebClient
                Newest = Version.Parse(Trim(Client.DownloadString(MyInfo.Website.TrimEnd("/"c) & "/version.txt")))
            End Using

            If Newest > Version.Parse(MyInfo.Version) Then
                CustMsgBox = New CustomMsgBox("Version " & Newest.ToString & " of " & MyInfo.Name & " is available at" & vbNewLine & MyInfo.Website,
                                              "NEW VERSION AVAILABLE", MsgBoxStyle.Information)
            End If

            Return True

        Catch ex As Exception
            ErrMsg = "Unable to read the newest version number from " & MyInfo.Website & vbNewLine & vbNewLine & ex.Message
            Return False
        End Try

    End Function

End Module
