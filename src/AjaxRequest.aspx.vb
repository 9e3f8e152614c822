Partial Public Class AjaxRequest
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Response.ContentType = "application/json"
        If Request.QueryString("ReqType") Is Nothing Then
            ' ValidatePageUrl: the body is a request url; its request's JSON is answered as "d"
            Dim url As String = New StreamReader(Request.InputStream).ReadToEnd()
            Response.Write(JsonConvert.SerializeObject(New With {.d = GetJson(HttpUtility.ParseQueryString(url.Substring(url.IndexOf("?"c) + 1)))}))
        Else
            Response.Write(GetJson(Request.QueryString))
        End If
    End Sub

    ' The JSON of the request that the query names; of a repeated key, the first value counts
    Private Function GetJson(ByVal query As Specialized.NameValueCollection) As String
        Dim value = Function(key As String) If(query.GetValues(key), {""})(0).Trim()
        Dim sql As String = "SELECT OPNKEY, DOCODE, VISITNO, DATE_FORMAT(VISITDATE, '%d/%m/%Y') AS VISITDATE, SUMMARY FROM INFERTILITYSUMMARY WHERE PT_NO = @p0 AND "
        Select Case value("ReqType")
            Case "EMR-Infertility" : sql &= "(@p1 = 0 OR OPNKEY = @p1) ORDER BY OPNKEY DESC"
            Case "GYNEPATHISTORY" : sql &= "(@p1 = 0 OR OPNKEY < @p1) ORDER BY OPNKEY DESC"
            Case "EMR-PATIENTSUMNEXTRC" : sql &= "OPNKEY > @p1 ORDER BY OPNKEY LIMIT 1"
            Case Else : Return ""
        End Select
        Dim json As String = JsonConvert.SerializeObject(GetDataSet(sql, value("Pt_No"), Val(value("opnkey"))))
        ' EMR-PATIENTSUMNEXTRC's caller parses the answer twice: jQuery's dataType "json", then jQuery.parseJSON
        Return If(value("ReqType") = "EMR-PATIENTSUMNEXTRC", JsonConvert.SerializeObject(json), json)
    End Function

End Class
