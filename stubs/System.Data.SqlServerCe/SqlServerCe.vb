' Stand-in for SQL Server Compact (System.Data.SqlServerCe), which no registry here serves and whose
' engine is Windows DLLs. It holds only the types and members that checksum_lookup calls and hands
' the program's own SQL and parameters to SQLite through Mono.Data.Sqlite. The .sdf files are
' SQLite databases with the table of src/lb_checksum.sql.
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace System.Data.SqlServerCe

    Public Enum RepairOption
        DeleteCorruptedRows = 0
        RecoverCorruptedRows = 1
    End Enum

    ''' <summary>
    ''' This class is empty in this stub, with no Commit or Rollback, unlike the SQL Server Compact
    ''' class.
    ''' </summary>
    Public Class SqlCeTransaction
    End Class

    Public Class SqlCeConnection
        Friend sqlite As New SqliteConnection()
        Private connection_string As String = ""

        ' Reads "Data Source=|DataDirectory|\x.sdf" and "Data Source = <path>". The file must exist:
        ' a lookup never creates a database.
        Public Property ConnectionString() As String
            Get
                Return connection_string
            End Get
            Set(ByVal value As String)
                connection_string = value
                sqlite.ConnectionString = "Data Source=" & file_path(value) & ";FailIfMissing=True"
            End Set
        End Property

        Public ReadOnly Property State() As ConnectionState
            Get
                Return sqlite.State
            End Get
        End Property

        Public Sub Open()
            sqlite.Open()
        End Sub

        Public Sub Close()
            sqlite.Close()
        End Sub

        Friend Shared Function file_path(ByVal connection_string As String) As String
            ' Only the value of the first keyword, up to the next semicolon, is taken as the file
            ' path, and every other keyword is dropped. SQL Server Compact instead parses each
            ' keyword by name and applies it.
            Dim p As Integer = InStr(connection_string, "=")
            Dim path As String = Trim(Mid(connection_string, p + 1))
            If InStr(path, ";") > 0 Then path = Trim(Mid(path, 1, InStr(path, ";") - 1))
            path = Replace(path, "|DataDirectory|", CStr(AppDomain.CurrentDomain.GetData("DataDirectory")), 1, -1, CompareMethod.Text)
            Return Replace(path, "\", IO.Path.DirectorySeparatorChar)
        End Function
    End Class

    Public Class SqlCeParameter
        Friend sqlite As New SqliteParameter()

        ''' <summary>
        ''' In this stub, dbType, size, precision and scale are ignored. SQL Server Compact uses
        ''' them to type and size the parameter.
        ''' </summary>
        Public Sub New(ByVal parameterName As String, ByVal dbType As SqlDbType, ByVal size As Integer, ByVal direction As ParameterDirection, ByVal isNullable As Boolean, ByVal precision As Byte, ByVal scale As Byte, ByVal sourceColumn As String, ByVal sourceVersion As DataRowVersion, ByVal value As Object)
            sqlite.ParameterName = parameterName
            sqlite.Direction = direction
            sqlite.IsNullable = isNullable
            sqlite.SourceColumn = sourceColumn
            sqlite.SourceVersion = sourceVersion
            sqlite.Value = value
        End Sub

        Public Property Value() As Object
            Get
                Return sqlite.Value
            End Get
            Set(ByVal v As Object)
                sqlite.Value = v
            End Set
        End Property
    End Class

    Public Class SqlCeParameterCollection
        Private command As SqliteCommand
        Private list As New Collections.Generic.List(Of SqlCeParameter)

        Friend Sub New(ByVal c As SqliteCommand)
            command = c
        End Sub

        Public Function Add(ByVal p As SqlCeParameter) As SqlCeParameter
            list.Add(p)
            command.Parameters.Add(p.sqlite)
            Return p
        End Function

        Default Public ReadOnly Property Item(ByVal index As Integer) As SqlCeParameter
            Get
                Return list(index)
            End Get
        End Property
    End Class

    Public Class SqlCeCommand
        Friend sqlite As New SqliteCommand()
        Private ce_connection As SqlCeConnection
        Private ce_parameters As SqlCeParameterCollection

        Public Sub New()
            ce_parameters = New SqlCeParameterCollection(sqlite)
        End Sub

        Public Property Connection() As SqlCeConnection
            Get
                Return ce_connection
            End Get
            Set(ByVal value As SqlCeConnection)
                ce_connection = value
                sqlite.Connection = If(value Is Nothing, Nothing, value.sqlite)
            End Set
        End Property

        Public Property CommandText() As String
            Get
                Return sqlite.CommandText
            End Get
            Set(ByVal value As String)
                sqlite.CommandText = value
            End Set
        End Property

        Public Property CommandType() As CommandType
            Get
                Return sqlite.CommandType
            End Get
            Set(ByVal value As CommandType)
                sqlite.CommandType = value
            End Set
        End Property

        ''' <summary>
        ''' The transaction is only stored and never given to the SQLite command, so commands run
        ''' outside it. SQL Server Compact runs the command in the transaction it is given.
        ''' </summary>
        Public Property Transaction() As SqlCeTransaction

        Public ReadOnly Property Parameters() As SqlCeParameterCollection
            Get
                Return ce_parameters
            End Get
        End Property

        Public Function ExecuteNonQuery() As Integer
            Return sqlite.ExecuteNonQuery()
        End Function

        Public Function ExecuteScalar() As Object
            Return sqlite.ExecuteScalar()
        End Function
    End Class

    Public Class SqlCeDataAdapter
        Private sqlite As New SqliteDataAdapter()

        Public Property SelectCommand() As SqlCeCommand
        Public Property InsertCommand() As SqlCeCommand
        Public Property UpdateCommand() As SqlCeCommand
        Public Property DeleteCommand() As SqlCeCommand

        Public ReadOnly Property TableMappings() As DataTableMappingCollection
            Get
                Return sqlite.TableMappings
            End Get
        End Property

        Private Function prepared() As SqliteDataAdapter
            sqlite.SelectCommand = If(SelectCommand Is Nothing, Nothing, SelectCommand.sqlite)
            sqlite.InsertCommand = If(InsertCommand Is Nothing, Nothing, InsertCommand.sqlite)
            sqlite.UpdateCommand = If(UpdateCommand Is Nothing, Nothing, UpdateCommand.sqlite)
            sqlite.DeleteCommand = If(DeleteCommand Is Nothing, Nothing, DeleteCommand.sqlite)
            Return sqlite
        End Function

        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Return prepared().Fill(dataTable)
        End Function

        Public Function Update(ByVal dataTable As DataTable) As Integer
            Return prepared().Update(dataTable)
        End Function

        Public Function Update(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Return prepared().Update(dataSet, srcTable)
        End Function

        Public Function Update(ByVal dataRows() As DataRow) As Integer
            Return prepared().Update(dataRows)
        End Function
    End Class

    ' Verify, Compact and Repair work on the file that the connection string names.
    Public Class SqlCeEngine
        Private path As String

        Public Sub New(ByVal connectionString As String)
            path = SqlCeConnection.file_path(connectionString)
        End Sub

        Private Function open_file() As SqliteConnection
            Dim c As New SqliteConnection("Data Source=" & path & ";FailIfMissing=True")
            c.Open()
            Return c
        End Function

        ' A file that SQLite cannot read as a sound database fails; a missing one raises.
        Public Function Verify() As Boolean
            Try
                Using c As SqliteConnection = open_file()
                    Return CStr(New SqliteCommand("PRAGMA integrity_check", c).ExecuteScalar()) = "ok"
                End Using
            Catch ex As SqliteException When IO.File.Exists(path)
                Return False
            End Try
        End Function

        ' Nothing as the destination compacts the file in place.
        Public Sub Compact(ByVal connectionString As String)
            ' In this stub, connectionString is ignored, so the file is always compacted in place.
            ' SQL Server Compact writes the compacted database to the destination that a non-null
            ' connection string names.
            Using c As SqliteConnection = open_file()
                Call New SqliteCommand("VACUUM", c).ExecuteNonQuery()
            End Using
        End Sub

        ' Copies every row that can still be read into a new file, which then replaces the old one.
        Public Sub Repair(ByVal connectionString As String, ByVal options As RepairOption)
            ' In this stub, options is ignored, so both values copy the same rows. SQL Server
            ' Compact either drops or tries to recover corrupted rows, depending on that value.
            Dim new_path As String = path & ".repair"
            IO.File.WriteAllBytes(new_path, New Byte() {})
            Using c As SqliteConnection = open_file()
                Dim tables As New Collections.Generic.List(Of String())
                Using r As SqliteDataReader = New SqliteCommand("SELECT name, sql FROM sqlite_master WHERE type = 'table'", c).ExecuteReader()
                    While r.Read()
                        tables.Add(New String() {r.GetString(0), r.GetString(1)})
                    End While
                End Using
                Dim attach As New SqliteCommand("ATTACH DATABASE @file AS repaired", c)
                attach.Parameters.Add(New SqliteParameter("@file", new_path))
                attach.ExecuteNonQuery()
                For Each t As String() In tables
                    Call New SqliteCommand(Replace(t(1), "CREATE TABLE ", "CREATE TABLE repaired.", 1, 1, CompareMethod.Text), c).ExecuteNonQuery()
                    Dim rowid As Long = -1
                    Do
                        ' One row at a time, so a row that cannot be read only ends the copy of its table.
                        Dim copy As New SqliteCommand("INSERT INTO repaired.[" & t(0) & "] SELECT * FROM main.[" & t(0) & "] WHERE rowid > @rowid ORDER BY rowid LIMIT 1", c)
                        copy.Parameters.Add(New SqliteParameter("@rowid", rowid))
                        Try
                            If copy.ExecuteNonQuery() = 0 Then Exit Do
                            Dim last As New SqliteCommand("SELECT min(rowid) FROM main.[" & t(0) & "] WHERE rowid > @rowid", c)
                            last.Parameters.Add(New SqliteParameter("@rowid", rowid))
                            rowid = CLng(last.ExecuteScalar())
                        Catch ex As SqliteException
                            Exit Do
                        End Try
                    Loop
                Next
                Call New SqliteCommand("DETACH DATABASE repaired", c).ExecuteNonQuery()
            End Using
            SqliteConnection.ClearAllPools()
            IO.File.Copy(new_path, path, True)
            IO.File.Delete(new_path)
        End Sub
    End Class

End Namespace
