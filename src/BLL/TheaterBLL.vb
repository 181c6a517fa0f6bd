Imports Npgsql

Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>
    ''' The theatre screens' data calls, over the PostgreSQL database named by the "Theatre" connection string.
    ''' </summary>
    Public Class TheaterBLL

        Private Shared Function OpenConnection() As NpgsqlConnection
            Dim connection As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("Theatre").ConnectionString)
            connection.Open()
            Return connection
        End Function

        Private Shared Function Fill(sql As String, name As String, value As Object) As DataTable
            Dim dt As New DataTable
            Using connection = OpenConnection(), cmd As New NpgsqlCommand(sql, connection)
                cmd.Parameters.AddWithValue(name, value)
                Using adapter As New NpgsqlDataAdapter(cmd)
                    adapter.Fill(dt)
                End Using
            End Using
            Return dt
        End Function

        ''' <summary>The number of decimal places the hospital shows amounts with.</summary>
        Public Function GetDecimalRoundHospital(hospitalCode As String) As Integer
            Using connection = OpenConnection(), cmd As New NpgsqlCommand("SELECT decimal_round FROM hospital WHERE ho_code = @ho_code", connection)
                cmd.Parameters.AddWithValue("ho_code", hospitalCode)
                Return CInt(cmd.ExecuteScalar())
            End Using
        End Function

        ''' <summary>Type "A": the deliveries sent to the outlet and not accepted yet, one row each.</summary>
        Public Function GetMedicineAcceptanceorDeliveryMaster(type As Char, outletCode As String) As DataTable
            Return Fill("SELECT b.bm_no, b.bmc_slno, d.dr_slno, b.bmd_date, b.store_name AS pharmecy, d.drd_date, b.pt_no, b.hoc_ptname" &
                        " FROM delivery d JOIN bill b ON b.bmc_slno = d.bmc_slno" &
                        " WHERE d.outlet_code = @outlet_code AND d.accepted_at IS NULL ORDER BY d.dr_slno",
                        "outlet_code", outletCode)
        End Function

        ''' <summary>The medicines of one bill.</summary>
        Public Function GetMedicineAcceptanceDetails(bmcSlno As String) As DataTable
            Return Fill("SELECT itc_desc, mcc_alias, itc_batchno, itd_expdate, bdn_qty, itn_mrp FROM bill_medicine" &
                        " WHERE bmc_slno = @bmc_slno ORDER BY bmm_slno",
                        "bmc_slno", CInt(bmcSlno))
        End Function

        ''' <summary>
        ''' Marks the deliveries accepted by the user now, all or none: False, with nothing changed,
        ''' when any of them is no longer pending.
        ''' </summary>
        Public Function SaveMedicineAcceptence(drSlnos As List(Of String), userCode As String) As Boolean
            Dim ids As Integer() = drSlnos.Select(Function(s) CInt(s)).Distinct().ToArray()
            Using connection = OpenConnection(), transaction = connection.BeginTransaction(),
                  cmd As New NpgsqlCommand("UPDATE delivery SET accepted_by = @user_code, accepted_at = now()" &
                                           " WHERE dr_slno = ANY(@dr_slnos) AND accepted_at IS NULL", connection, transaction)
                cmd.Parameters.AddWithValue("user_code", userCode)
                cmd.Parameters.AddWithValue("dr_slnos", ids)
                If cmd.ExecuteNonQuery() <> ids.Length Then
                    transaction.Rollback()
                    Return False
                End If
                transaction.Commit()
                Return True
            End Using
        End Function
    End Class
End Namespace
