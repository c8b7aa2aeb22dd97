Imports System.Configuration
Imports Npgsql

Namespace Cylaza.Sysatro.CAS.Core

    ' Runs SQL on the database that the PharmacyStore connection string in web.config names;
    ' values go in as the parameters @p0, @p1, ...
    Friend Module DataAccess

        Friend Function OpenConnection() As NpgsqlConnection
            Dim con As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("PharmacyStore").ConnectionString)
            con.Open()
            Return con
        End Function

        Friend Function NewCommand(ByVal con As NpgsqlConnection, ByVal sql As String, ByVal values() As Object) As NpgsqlCommand
            Dim cmd As New NpgsqlCommand(sql, con)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("p" & i, If(values(i), DBNull.Value))
            Next
            Return cmd
        End Function

        Friend Function GetTable(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
            Dim dtbl As New DataTable
            Using con As NpgsqlConnection = OpenConnection(), adapter As New NpgsqlDataAdapter(NewCommand(con, sql, values))
                adapter.Fill(dtbl)
            End Using
            Return dtbl
        End Function

        ' A Char the page left empty is stored as NULL.
        Friend Function CharValue(ByVal value As Char) As Object
            If value = ChrW(0) Then Return DBNull.Value
            Return value.ToString()
        End Function

    End Module

End Namespace
