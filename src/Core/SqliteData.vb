Imports System.Configuration
Imports System.Data
Imports Mono.Data.Sqlite

Namespace Cylaza.Sysatro.CAS.Core
    ''' <summary>
    ''' Opens the TVDisplay database of web.config and runs parameterised SQL on it.
    ''' </summary>
    Friend Module SqliteData
        Function OpenConnection() As SqliteConnection
            Dim _Con As New SqliteConnection(ConfigurationManager.ConnectionStrings("TVDisplay").ConnectionString)
            _Con.Open()
            Return _Con
        End Function

        ''' <summary>
        ''' A command whose parameters come as pairs of name and value; Nothing goes in as NULL.
        ''' </summary>
        Function NewCommand(ByVal _Con As SqliteConnection, ByVal Sql As String, ByVal ParamArray NamesAndValues() As Object) As SqliteCommand
            Dim _Cmd As New SqliteCommand(Sql, _Con)
            For i As Integer = 0 To NamesAndValues.Length - 2 Step 2
                _Cmd.Parameters.AddWithValue(NamesAndValues(i), If(NamesAndValues(i + 1), DBNull.Value))
            Next
            Return _Cmd
        End Function

        Function FillTable(ByVal Sql As String, ByVal ParamArray NamesAndValues() As Object) As DataTable
            Dim _DT As New DataTable
            Using _Con As SqliteConnection = OpenConnection(), _Adapter As New SqliteDataAdapter(NewCommand(_Con, Sql, NamesAndValues))
                _Adapter.Fill(_DT)
            End Using
            Return _DT
        End Function
    End Module
End Namespace
