Namespace Cylaza.Mediware.CAS.Domain
    Public Class IPAdmissionBLL

        ' The birth register of one hospital, with the search page's filter (given SQL) appended as it is.
        Public Function SearchBirthEntry(ByVal hoCode As String, ByVal strFilter As String) As DataTable
            Dim dt As New DataTable
            Using con As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("HospitalDB").ConnectionString)
                ' Only rows whose HO_CODE equals hoCode come back, in ascending BRD_DATE order;
                ' strFilter lands between that condition and ORDER BY, so it must be empty or text
                ' that continues the WHERE clause.
                Dim cmd As New NpgsqlCommand("SELECT BIRTHREGMAST.BRD_DATE, BIRTHREGMAST.PT_NO, BIRTHREGMAST.IP_NO, BIRTHREGMAST.PTC_PTNAME, BIRTHREGMAST.BRC_HUSBAND, BIRTHREGMAST.BR_SLNO " &
                                             "FROM BIRTHREGMAST WHERE BIRTHREGMAST.HO_CODE = @HoCode " & strFilter & " ORDER BY BIRTHREGMAST.BRD_DATE", con)
                cmd.Parameters.AddWithValue("HoCode", hoCode)
                Dim da As New NpgsqlDataAdapter(cmd)
                ' Fill opens the closed connection itself and closes it again, so the Using block
                ' only has to dispose it.
                da.Fill(dt)
            End Using
            Return dt
        End Function
    End Class
End Namespace
