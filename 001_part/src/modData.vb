Imports System.Xml

''' <summary>
''' DataSet helpers: XML files written with their schema, key/value lookups in a table, column
''' creation and null handling. Every function that can fail returns False and puts the reason in
''' ErrMsg.
''' </summary>
Public Module modData

    ''' <summary>
    ''' Writes the DataSet with its inline schema, so the column types (Boolean, Integer, ...) are
    ''' the same when the file is read back.
    ''' </summary>
    Public Function SaveXMLdata(ByVal FileName As String,
                                ByVal ds As DataSet,
                                Optional ByRef ErrMsg As String = "") As Boolean

        Try

            ds.WriteXml(FileName, XmlWriteMode.WriteSchema)
            Return True

        Catch ex As Exception
            ErrMsg = ex.Message
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Reads the file into ds. A ds that is Nothing gets a new DataSet; an existing one is cleared
    ''' first, so reading the same file again does not double its rows. ReadMode Auto (also what
    ''' Nothing gives) takes the schema written by SaveXMLdata from the file.
    ''' </summary>
    Public Function LoadXMLdata(ByVal FileName As String,
                                ByRef ds As DataSet,
                                Optional ByVal ReadMode As XmlReadMode = XmlReadMode.Auto,
                                Optional ByRef ErrMsg As String = "") As Boolean

        Try

            If IsNothing(ds) Then
                ds = New DataSet
            Else
                ds.Clear()
            End If

            ds.ReadXml(FileName, ReadMode)
            Return True

        Catch ex As Exception
            ErrMsg = ex.Message
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Value gets ValueColumn of the first row whose KeyColumn equals Key (compared with case); a
    ''' null cell gives "". With no such row, a DefaultValue other than Nothing is returned instead;
    ''' without one the function returns False and says why in ErrMsg.
    ''' </summary>
    Public Function GetDataSetValue(ByVal ds As DataSet,
                                    ByVal Table As String,
                                    ByVal KeyColumn As String,
                                    ByVal Key As String,
                                    ByVal ValueColumn As String,
                                    ByRef Value As String,
                                    Optional ByVal DefaultValue As String = Nothing,
                                    Optional ByRef ErrMsg As String = "") As Boolean

        Try

            For Each dr As DataRow In ds.Tables(Table).Rows
                If dr.Item(KeyColumn).ToString = Key Then
                    Value = dr.Item(ValueColumn).ToString
                    Return True
                End If
            Next

            If Not IsNothing(DefaultValue) Then
                Value = DefaultValue
                Return True
            End If

            Throw New ApplicationException("No row in table '" & Table & "' has " & KeyColumn & " '" & Key & "'.")

        Catch ex As Exception
            ErrMsg = ex.Message
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Sets ValueColumn of the first row whose KeyColumn equals Key. With no such row, a new row
    ''' holding Key and Value is added, so a setting missing from an older file is stored from then
    ''' on.
    ''' </summary>
    Public Function SetDataSetValue(ByVal ds As DataSet,
                                    ByVal Table As String,
                                    ByVal KeyColumn As String,
                                    ByVal Key As String,
                                    ByVal ValueColumn As String,
                                    ByVal Value As String,
                                    Optional ByRef ErrMsg As String = "") As Boolean

        Try

            Dim dt As DataTable = ds.Tables(Table)

            For Each dr As DataRow In dt.Rows
                If dr.Item(KeyColumn).ToString = Key Then
                    dr.Item(ValueColumn) = Value
                    Return True
                End If
            Next

            Dim NewRow As DataRow = dt.NewRow
            NewRow.Item(KeyColumn) = Key
            NewRow.Item(ValueColumn) = Value
            dt.Rows.Add(NewRow)

            Return True

        Catch ex As Exception
            ErrMsg = ex.Message
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Adds a column whose DataType is the type of DefaultValue, so "" gives a String column, False
    ''' a Boolean column and 0 an Integer column.
    ''' </summary>
    Public Function AddDataColumn(ByVal Table As DataTable,
                                  ByVal Name As String,
                                  ByVal AllowDBNull As Boolean,
                                  ByVal Unique As Boolean,
                                  ByVal DefaultValue As Object,
                                  Optional ByRef ErrMsg As String = "") As Boolean

        Try

            Dim col As New DataColumn(Name, DefaultValue.GetType)
            col.AllowDBNull = AllowDBNull
            col.Unique = Unique
            col.DefaultValue = DefaultValue
            Table.Columns.Add(col)

            Return True

        Catch ex As Exception
            ErrMsg = ex.Message
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Returns Value unchanged when it holds something. Only a missing value (Nothing or DBNull)
    ''' is replaced, by DefaultValue converted to TargetType. A present value is never converted:
    ''' 14.25 asked for as Long stays 14.25.
    ''' </summary>
    Public Function NoNull(ByVal Value As Object,
                           ByVal TargetType As Type,
                           ByVal DefaultValue As Object) As Object

        If IsNothing(Value) OrElse IsDBNull(Value) Then
            Return Convert.ChangeType(DefaultValue, TargetType)
        End If

        Return Value

    End Function

End Module
