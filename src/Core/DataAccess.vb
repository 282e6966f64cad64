Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>
    ''' The BLL classes' access to the PostgreSQL database that the connection string CAS names.
    ''' Values go in as the parameters @p0, @p1, ... in their order.
    ''' </summary>
    Friend Module DataAccess

        Function OpenConnection() As NpgsqlConnection
            Dim con As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("CAS").ConnectionString)
            con.Open()
            Return con
        End Function

        Function NewCommand(ByVal con As NpgsqlConnection, ByVal sql As String, ByVal ParamArray values() As Object) As NpgsqlCommand
            Dim cmd As New NpgsqlCommand(sql, con)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("p" & i, If(values(i), DBNull.Value))
            Next
            Return cmd
        End Function

        Function GetTable(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
            Dim dt As New DataTable
            Using con As NpgsqlConnection = OpenConnection(), reader As NpgsqlDataReader = NewCommand(con, sql, values).ExecuteReader()
                dt.Load(reader)
            End Using
            Return dt
        End Function

        ''' <summary>
        ''' A look-up's rows (name, code) as the label and value pairs that the page's autocomplete lists take
        ''' </summary>
        Function GetLabelValues(ByVal sql As String, ByVal ParamArray values() As Object) As Object
            Return GetTable(sql, values).Rows.Cast(Of DataRow)().Select(Function(row) New With {.label = row(0), .value = row(1)}).ToList()
        End Function

    End Module

End Namespace
