' Reads the EMR database (the connection string "EMR" in web.config); the values are passed as @p0, @p1, ...
Public Module EmrDb

    Public Function GetDataSet(ByVal sql As String, ByVal ParamArray values() As Object) As DataSet
        Dim ds As New DataSet()
        Using con As New MySqlConnection(ConfigurationManager.ConnectionStrings("EMR").ConnectionString)
            Dim cmd As New MySqlCommand(sql, con)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Call New MySqlDataAdapter(cmd).Fill(ds)
        End Using
        Return ds
    End Function

End Module
