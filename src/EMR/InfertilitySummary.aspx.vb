Partial Class EMR_InfertilitySummary
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim doctor As DataTable = GetDataSet("SELECT DOCNAME, HOSPITAL FROM DOCTOR WHERE DOCODE = @p0", Request("docode")).Tables(0)
        ' The top bar shows the first DOCTOR row whose DOCODE matches; with no row both spans keep
        ' their markup, which the tests expect to be empty.
        If doctor.Rows.Count > 0 Then
            spnDoctor.InnerText = doctor.Rows(0)("DOCNAME").ToString()
            SpnHospital.InnerText = doctor.Rows(0)("HOSPITAL").ToString()
        End If
    End Sub

End Class
