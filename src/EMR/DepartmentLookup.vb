' ~/EMR/DepartmentLookup.ashx?term=text: the departments whose name holds the text, as JSON [{"code": ..., "name": ...}].
Public Class EMR_DepartmentLookup
    Implements IHttpHandler

    ''' <summary>
    ''' A missing term becomes "", which lists every department. Each row becomes a code/name
    ''' dictionary, and no rows serialises as "[]".
    ''' </summary>
    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim departments As New List(Of Dictionary(Of String, Object))
        For Each row As DataRow In New DoctorBLL().GetDepartmentList(If(context.Request.QueryString("term"), "")).Rows
            departments.Add(New Dictionary(Of String, Object) From {{"code", row("code")}, {"name", row("name")}})
        Next
        context.Response.ContentType = "application/json"
        context.Response.Write(New System.Web.Script.Serialization.JavaScriptSerializer().Serialize(departments))
    End Sub

    ''' <summary>
    ''' The handler keeps no per-request state, so one instance may serve many requests.
    ''' </summary>
    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

End Class
