Imports System.Configuration
Imports Cylaza.Sysatro.CAS.Domain
Imports Npgsql

Namespace Cylaza.Sysatro.CAS.Core
    Public Class IPHeadBLL
        ''' <summary>
        ''' Each call opens a new connection from the "CAS" connection string, and both callers
        ''' dispose it through Using, which closes it again.
        ''' </summary>
        Private Function OpenConnection() As NpgsqlConnection
            Dim con As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("CAS").ConnectionString)
            con.Open()
            Return con
        End Function

        ' Every fixed head with its stored order, 0 where none is stored.
        Public Function getfixedhead() As DataTable
            Dim dt As New DataTable
            Using con As NpgsqlConnection = OpenConnection()
                ' The left join keeps heads that have no stored order, COALESCE turns their order
                ' into 0, and sorting by pc_code gives the list a fixed row order.
                Dim da As New NpgsqlDataAdapter("SELECT h.pc_code AS ""PC_CODE"", h.pcc_desc AS ""PCC_DESC"", h.pcc_alias AS ""PCC_ALIAS"", " &
                    "COALESCE(o.pcn_order, 0) AS ""PCN_ORDER"" FROM fixed_head h LEFT JOIN fixed_head_order o ON o.pc_code = h.pc_code ORDER BY h.pc_code", con)
                da.Fill(dt)
            End Using
            Return dt
        End Function

        ' Replaces the stored orders with the list in one transaction; False, with nothing
        ' changed, when the database refuses it.
        Public Function getsavefixedhead(ByVal lsheadcode As List(Of FixedHeadDTO)) As Boolean
            Using con As NpgsqlConnection = OpenConnection()
                Using tran As NpgsqlTransaction = con.BeginTransaction()
                    Try
                        ' Because every stored order is deleted first, a head left out of the list
                        ' loses its order, and a failed insert later rolls this delete back with
                        ' it.
                        Dim cmd As New NpgsqlCommand("DELETE FROM fixed_head_order", con, tran)
                        cmd.ExecuteNonQuery()
                        For Each head As FixedHeadDTO In lsheadcode
                            ' The order arrives as text and is cast in SQL, so "00" is stored as
                            ' 0, while an empty string fails the cast and raises a
                            ' PostgresException.
                            cmd = New NpgsqlCommand("INSERT INTO fixed_head_order (pc_code, pcn_order) VALUES (@code, CAST(@order AS integer))", con, tran)
                            cmd.Parameters.AddWithValue("code", head.PC_CODE)
                            cmd.Parameters.AddWithValue("order", head.PCN_ORDER)
                            cmd.ExecuteNonQuery()
                        Next
                        tran.Commit()
                        Return True
                    Catch ex As PostgresException
                        tran.Rollback()
                        Return False
                    End Try
                End Using
            End Using
        End Function
    End Class
End Namespace
