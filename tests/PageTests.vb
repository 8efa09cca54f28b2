''' <summary>
''' Checks that a fresh page shows its title, the department box, the Save and Close buttons with
''' their Alt shortcuts, and no doctor rows.
''' </summary>
Public Class PageTests

    <Fact>
    Public Sub OpeningThePageShowsTitleDepartmentBoxAndButtons()
        Using page As New PageClient()
            Assert.Contains("Confidential Data Hiding Doctors List</span>", page.Html)
            Assert.Matches("<input[^>]*id=""txtSearchDepartment""", page.Html)
            Assert.Matches("<input[^>]*id=""btnSave""[^>]*value=""Save \[Alt\+S\]""", page.Html)
            Assert.Matches("<input[^>]*id=""btnClose""[^>]*value=""Close \[Alt\+O\]""", page.Html)
            Assert.Empty(page.Doctors())
        End Using
    End Sub

End Class
