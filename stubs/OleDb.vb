' Stand-in for the Jet OLE DB provider (System.Data.OleDb), which Mono does not have.
' It declares only what frmaucspy uses and runs the designer's own SQL unchanged on SQLite
' through Mono.Data.Sqlite, on the file that the connection string's Data Source names.
' aucspy.vbproj compiles it only where the OS isn't Windows.
Namespace Global.System.Data.OleDb

    Public Enum OleDbType
        VarWChar = 202
    End Enum

    Public Class OleDbConnection
        Public Property ConnectionString As String

        'opens the SQLite file named by Data Source, a "\" read as "/"
        Friend Function Open() As Mono.Data.Sqlite.SqliteConnection
            ' Unlike OleDbConnection.Open, which opens that connection and returns nothing, this
            ' returns a new open SqliteConnection on every call, and the caller must dispose it.
            Dim file As String = Split(Split(ConnectionString, "Data Source=")(1), ";")(0)
            Dim connection As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & file.Replace("\", "/"))
            connection.Open()
            Return connection
        End Function
    End Class

    Public Class OleDbParameter
        Public Property SourceColumn As String
        Public Property SourceVersion As DataRowVersion = DataRowVersion.Current

        Public Sub New(ByVal name As String, ByVal type As OleDbType, ByVal size As Integer, ByVal sourceColumn As String)
            ' The name, type and size are ignored here, while the public class keeps them.
            Me.SourceColumn = sourceColumn
        End Sub

        Public Sub New(ByVal name As String, ByVal type As OleDbType, ByVal size As Integer, ByVal direction As ParameterDirection, ByVal isNullable As Boolean, ByVal precision As Byte, ByVal scale As Byte, ByVal sourceColumn As String, ByVal sourceVersion As DataRowVersion, ByVal value As Object)
            Me.SourceColumn = sourceColumn
            Me.SourceVersion = sourceVersion
        End Sub
    End Class

    Public Class OleDbCommand
        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        Public ReadOnly Property Parameters As New Collections.Generic.List(Of OleDbParameter)
    End Class

    Public Class OleDbDataAdapter
        Public Property SelectCommand As OleDbCommand
        Public Property InsertCommand As OleDbCommand
        Public Property UpdateCommand As OleDbCommand
        Public Property DeleteCommand As OleDbCommand
        Public ReadOnly Property TableMappings As New Common.DataTableMappingCollection()

        'loads the SELECT's rows into the table that "Table" maps to
        Public Sub Fill(ByVal dataSet As DataSet)
            ' Unlike DbDataAdapter.Fill, this returns no row count and needs a "Table" entry in
            ' TableMappings, with no fallback to a table named "Table".
            Using connection As Mono.Data.Sqlite.SqliteConnection = SelectCommand.Connection.Open(),
                  command As New Mono.Data.Sqlite.SqliteCommand(SelectCommand.CommandText, connection),
                  reader As IDataReader = command.ExecuteReader()
                Dim table As DataTable = MappedTable(dataSet), values(reader.FieldCount - 1) As Object
                While reader.Read()
                    reader.GetValues(values)
                    table.LoadDataRow(values, True)
                End While
            End Using
        End Sub

        Public Sub Update(ByVal dataSet As DataSet)
            Update(MappedTable(dataSet))
        End Sub

        Private Function MappedTable(ByVal dataSet As DataSet) As DataTable
            Return dataSet.Tables(TableMappings("Table").DataSetTable)
        End Function

        'sends each added, deleted and modified row through its command, then accepts it
        Public Sub Update(ByVal table As DataTable)
            ' Unlike DbDataAdapter.Update, this returns no row count and opens its one connection
            ' through InsertCommand's connection alone.
            Dim rows(table.Rows.Count - 1) As DataRow
            table.Rows.CopyTo(rows, 0)
            Using connection As Mono.Data.Sqlite.SqliteConnection = InsertCommand.Connection.Open()
                For Each row As DataRow In rows
                    Dim source As OleDbCommand
                    Select Case row.RowState
                        Case DataRowState.Added : source = InsertCommand
                        Case DataRowState.Deleted : source = DeleteCommand
                        Case DataRowState.Modified : source = UpdateCommand
                        Case Else : Continue For
                    End Select
                    Using command As New Mono.Data.Sqlite.SqliteCommand(source.CommandText, connection)
                        For Each parameter As OleDbParameter In source.Parameters
                            command.Parameters.Add(New Mono.Data.Sqlite.SqliteParameter() With {.Value = row(parameter.SourceColumn, parameter.SourceVersion)})
                        Next
                        If command.ExecuteNonQuery() = 0 Then
                            Throw New DBConcurrencyException("Concurrency violation: the command affected 0 rows.", Nothing, New DataRow() {row})
                        End If
                    End Using
                    row.AcceptChanges()
                Next
            End Using
        End Sub
    End Class

End Namespace
