Public Class PageTests

    Public Const PageUrl As String = "http://127.0.0.1:8080/EMR/ConfidentialDataHidingDoctorsList.aspx"

    <Fact>
    Public Sub OpeningThePageShowsTitleDepartmentBoxAndButtons()
        Using client As New HttpClient()
            Dim html As String = client.GetStringAsync(PageUrl).Result
            Assert.Contains("Confidential Data Hiding Doctors List</span>", html)
            Assert.Matches("<input[^>]*id=""txtSearchDepartment""", html)
            Assert.Matches("<input[^>]*id=""btnSave""[^>]*value=""Save \[Alt\+S\]""", html)
            Assert.Matches("<input[^>]*id=""btnClose""[^>]*value=""Close \[Alt\+O\]""", html)
            Assert.DoesNotContain("tblDataRow", html)
        End Using
    End Sub

End Class
