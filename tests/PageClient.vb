' Drives the page over HTTP as a browser does: one session, and the form's fields taken from each answer.
Public Class PageClient
    Implements IDisposable

    ''' <summary>
    ''' The tests need the site served at this address.
    ''' </summary>
    Public Const PageUrl As String = "http://127.0.0.1:8080/EMR/ConfidentialDataHidingDoctorsList.aspx"

    ''' <summary>
    ''' The cookie container keeps the session cookie, so every request from one client shares one
    ''' session.
    ''' </summary>
    Private ReadOnly client As New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer()})
    Public ReadOnly Fields As New Dictionary(Of String, String)
    Public Property Html As String

    Public Sub New()
        ' The first GET supplies the form's initial fields, including its hidden state.
        Load(client.GetStringAsync(PageUrl).Result)
    End Sub

    ' Posts the form back as the button's __doPostBack does.
    Public Sub PostBack(ByVal eventTarget As String)
        Fields("__EVENTTARGET") = eventTarget
        ' Posts every field taken from the last answer. The page then sees the same hidden state a
        ' browser would send.
        Load(client.PostAsync(PageUrl, New FormUrlEncodedContent(Fields)).Result.Content.ReadAsStringAsync().Result)
    End Sub

    Public Sub Search(ByVal departmentName As String, ByVal departmentCode As String)
        Fields("txtSearchDepartment") = departmentName
        Fields("hidDepartmentCode") = departmentCode
        PostBack("btnSearch")
    End Sub

    ' The listed doctors by name, each with its tick box's name and whether it is ticked.
    Public Function Doctors() As Dictionary(Of String, Tuple(Of String, Boolean))
        ' A later row with the same doctor name replaces an earlier one. A box counts as ticked
        ' when its tag contains "checked".
        Dim rows As New Dictionary(Of String, Tuple(Of String, Boolean))
        For Each row As Match In Regex.Matches(Html, "<tr class=""tblDataRow"">(.*?)</tr>", RegexOptions.Singleline)
            Dim box As String = Regex.Match(row.Value, "<input[^>]*chkHideDocSelect[^>]*>").Value
            rows(Regex.Match(row.Value, "class=""RowClick"">\s*([^<]*?)\s*<").Groups(1).Value) =
                Tuple.Create(Regex.Match(box, "name=""([^""]*)""").Groups(1).Value, box.Contains("checked"))
        Next
        Return rows
    End Function

    Public Sub Tick(ByVal doctorName As String, ByVal ticked As Boolean)
        Dim box As String = Doctors()(doctorName).Item1
        ' An unticked box is removed rather than emptied, because a browser sends no field for it.
        If ticked Then Fields(box) = "Y" Else Fields.Remove(box)
    End Sub

    ''' <summary>
    ''' Replaces Html and rebuilds Fields from the new answer. Only hidden and text inputs and
    ''' ticked check boxes are kept, with their values HTML-decoded. Buttons are left out, so only
    ''' __EVENTTARGET names the event.
    ''' </summary>
    Private Sub Load(ByVal page As String)
        Html = page
        Fields.Clear()
        For Each input As Match In Regex.Matches(page, "<input[^>]*>")
            Dim name As Match = Regex.Match(input.Value, " name=""([^""]*)""")
            Dim type As String = Regex.Match(input.Value, " type=""([^""]*)""").Groups(1).Value
            If name.Success AndAlso (type = "hidden" OrElse type = "text" OrElse (type = "checkbox" AndAlso input.Value.Contains("checked"))) Then
                Fields(name.Groups(1).Value) = WebUtility.HtmlDecode(Regex.Match(input.Value, " value=""([^""]*)""").Groups(1).Value)
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        client.Dispose()
    End Sub

End Class
