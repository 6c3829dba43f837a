Imports System.Configuration
Imports MySqlConnector

Namespace Cylaza.Mediware.CAS.Core
    ''' <summary>
    ''' Runs a query against the database named by the "Billing" connection string; the values
    ''' are bound in order as @p0, @p1, ...
    ''' </summary>
    Friend Module DbHelper
        Public Function Fill(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
            Dim dt As New DataTable
            Using con As New MySqlConnection(ConfigurationManager.ConnectionStrings("Billing").ConnectionString)
                Using cmd As New MySqlCommand(sql, con)
                    For i As Integer = 0 To values.Length - 1
                        cmd.Parameters.AddWithValue("@p" & i, If(values(i), DBNull.Value))
                    Next
                    Using da As New MySqlDataAdapter(cmd)
                        da.Fill(dt)
                    End Using
                End Using
            End Using
            Return dt
        End Function
    End Module
End Namespace
