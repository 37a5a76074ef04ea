' Answers the entry row's pick lists: the entries of the TreatmentArea or SideEffect master list
' whose names hold the typed text (jQuery UI autocomplete's "term"), as JSON.
Public Class EMR_MasterList
    Implements IHttpHandler

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim doctor As New DoctorBLL
        Dim entries As New List(Of Object)
        For Each row As DataRow In doctor.GetMasterList(context.Request("list"), Convert.ToString(context.Request("term"))).Rows
            entries.Add(New With {.label = row("name"), .value = row("name"), .code = row("code")})
        Next
        context.Response.ContentType = "application/json"
        context.Response.Write(New Script.Serialization.JavaScriptSerializer().Serialize(entries))
    End Sub
End Class
