' Stand-in for System.Data.OleDb, compiled into the program where the real provider is missing
' (Mono has none, and the Jet OLE DB provider exists on Windows only). It holds only the members
' that Form1 calls. Fill hands the select command's SQL, unchanged, to SQLite through
' Mono.Data.Sqlite, on the file that the connection string's Data Source names; so the parameter
' database Krankenhaus.mdb is an SQLite file here.
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Enum OleDbType
        [Integer]
    End Enum

    Public Class OleDbConnection
        Public Property ConnectionString As String
    End Class

    ' The form only hands these to its insert command, which it never runs, so nothing is kept.
    Public Class OleDbParameter
        Public Sub New(ByVal parameterName As String, ByVal dbType As OleDbType, ByVal size As Integer, ByVal direction As ParameterDirection, ByVal isNullable As Boolean, ByVal precision As Byte, ByVal scale As Byte, ByVal srcColumn As String, ByVal srcVersion As DataRowVersion, ByVal value As Object)
        End Sub
    End Class

    Public Class OleDbCommand
        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        Public ReadOnly Property Parameters As New List(Of OleDbParameter)
    End Class

    Public Class OleDbDataAdapter
        Inherits DataAdapter

        Public Property SelectCommand As OleDbCommand
        Public Property InsertCommand As OleDbCommand

        ''' <summary>
        ''' Runs the select command on the SQLite file named by its connection's Data Source (a
        ''' relative name resolves against the current folder, as Jet's does; a missing file is an
        ''' error, not created) and fills the data set through this adapter's table mappings.
        ''' </summary>
        Public Overrides Function Fill(ByVal dataSet As DataSet) As Integer
            Dim Einstellungen As New DbConnectionStringBuilder()
            Einstellungen.ConnectionString = SelectCommand.Connection.ConnectionString
            Using Verbindung As New SqliteConnection("Data Source=" & CStr(Einstellungen("Data Source")) & ";FailIfMissing=True")
                Verbindung.Open()
                Using Befehl As New SqliteCommand(SelectCommand.CommandText, Verbindung)
                    Using Leser As IDataReader = Befehl.ExecuteReader()
                        Return Fill(dataSet, "Table", Leser, 0, 0)
                    End Using
                End Using
            End Using
        End Function
    End Class

End Namespace
