' Searching and saving through the page, on test departments of their own in the site's database.
Public Class DoctorListTests

    ''' <summary>
    ''' Four levels up from the test binaries, then src: the site folder holding Web.config and
    ''' App_Data.
    ''' </summary>
    Private Shared ReadOnly SiteRoot As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "src")

    ''' <summary>
    ''' Runs before each test. It deletes the TST rows, children before parents, then reseeds two
    ''' departments and three doctors. It also seeds one active restriction, for TST02 in TST1.
    ''' </summary>
    Public Sub New()
        Execute("DELETE FROM doctor_data_hiding WHERE dp_code LIKE 'TST%';" &
                "DELETE FROM doctor WHERE dp_code LIKE 'TST%'; DELETE FROM department WHERE dp_code LIKE 'TST%';" &
                "INSERT INTO department VALUES ('TST1', 'Test Surgery'), ('TST2', 'Test Radiology');" &
                "INSERT INTO doctor VALUES ('TST01', 'Dr. Test Alpha', 'TST1', NULL), ('TST02', 'Dr. Test Beta', 'TST1', NULL)," &
                " ('TST03', 'Dr. Test Gamma', 'TST2', NULL);" &
                "INSERT INTO doctor_data_hiding (do_code, dp_code, us_code, ent_date, dhc_mh_code, dhd_edit_date)" &
                " VALUES ('TST02', 'TST1', 'admin', '2026-01-02 10:20:30', 'MH01', '2026-01-02 10:20:30');")
    End Sub

    ''' <summary>
    ''' Reads the first connection string in the site's Web.config, so the tests use the site's own
    ''' database.
    ''' </summary>
    Private Shared Function Connect() As NpgsqlConnection
        Dim config As XDocument = XDocument.Load(Path.Combine(SiteRoot, "Web.config"))
        Dim connection As New NpgsqlConnection(config...<connectionStrings>.<add>.@connectionString)
        connection.Open()
        Return connection
    End Function

    ''' <summary>
    ''' ExecuteScalar returns the first column of the first row. count(*) arrives as a bigint, which
    ''' is why the assertions compare with 1L.
    ''' </summary>
    Private Shared Function Execute(ByVal sql As String) As Object
        Using connection = Connect(), command As New NpgsqlCommand(sql, connection)
            Return command.ExecuteScalar()
        End Using
    End Function

    <Fact>
    Public Sub SearchListsTheDepartmentsDoctorsTickedWhereHidden()
        Using page As New PageClient()
            page.Search("Test Surgery", "TST1")
            Dim doctors = page.Doctors()
            ' Beta is ticked only because of the seeded restriction. The expected order matches
            ' the query's ORDER BY doctor.do_name.
            Assert.Equal({"Dr. Test Alpha", "Dr. Test Beta"}, doctors.Keys)
            Assert.False(doctors("Dr. Test Alpha").Item2)
            Assert.True(doctors("Dr. Test Beta").Item2)
        End Using
    End Sub

    <Fact>
    Public Sub DepartmentLookupOffersTheDepartmentsWhoseNameHoldsTheTerm()
        Using client As New HttpClient()
            ' The handler's URL is derived from PageUrl by swapping the page name, and the term is
            ' escaped.
            Dim lookup = Function(term As String) client.GetStringAsync(PageClient.PageUrl.Replace("ConfidentialDataHidingDoctorsList.aspx",
                                                                            "DepartmentLookup.ashx?term=" & Uri.EscapeDataString(term))).Result
            ' A mixed-case fragment in the middle of the name still matches. TST2 is left out, and
            ' an unmatched term yields an empty JSON array.
            Assert.Contains("{""code"":""TST1"",""name"":""Test Surgery""}", lookup("t SURG"))
            Assert.DoesNotContain("TST2", lookup("t SURG"))
            Assert.Equal("[]", lookup("no such department"))
        End Using
    End Sub

    <Fact>
    Public Sub SearchAndSaveWithAnEmptyDepartmentBoxWarn()
        Using page As New PageClient()
            ' The department code is supplied but the name box is empty. The warning therefore
            ' depends on the text box.
            page.Search("", "TST1")
            Assert.Contains("ShowError('Warning','Select Department')", page.Html)
            Assert.Empty(page.Doctors())
            page.Search("Test Surgery", "TST1")
            ' Blanking the box after a successful search makes Save warn as well.
            page.Fields("txtSearchDepartment") = ""
            page.PostBack("btnSave")
            Assert.Contains("ShowError('Warning','Select Department')", page.Html)
        End Using
    End Sub

    <Fact>
    Public Sub SavingHidesTickedAndShowsUntickedDoctors()
        Using page As New PageClient()
            page.Search("Test Surgery", "TST1")
            page.Tick("Dr. Test Alpha", True)
            page.Tick("Dr. Test Beta", False)
            page.PostBack("btnSave")
            Assert.Contains("ShowError('Info','Data saved successfully');", page.Html)
            Assert.True(page.Doctors()("Dr. Test Alpha").Item2)
            Assert.False(page.Doctors()("Dr. Test Beta").Item2)
            page.Search("Test Surgery", "TST1")
            Assert.True(page.Doctors()("Dr. Test Alpha").Item2)
            Assert.False(page.Doctors()("Dr. Test Beta").Item2)
        End Using
        ' The new row carries the HospitalCode value and equal entry and edit dates. TST1 ends
        ' with two rows, because cancelling updates the old row instead of deleting it.
        Assert.Equal(1L, Execute("SELECT count(*) FROM doctor_data_hiding WHERE do_code = 'TST01' AND dp_code = 'TST1'" &
                                 " AND cancel_date IS NULL AND dhc_mh_code = 'MH01' AND ent_date = dhd_edit_date"))
        Assert.Equal(1L, Execute("SELECT count(*) FROM doctor_data_hiding WHERE do_code = 'TST02' AND cancel_date IS NOT NULL"))
        Assert.Equal(2L, Execute("SELECT count(*) FROM doctor_data_hiding WHERE dp_code = 'TST1'"))
    End Sub

    <Fact>
    Public Sub ASaveThatCannotReadARestrictionsDateFails()
        Using page As New PageClient()
            page.Search("Test Surgery", "TST1")
            page.Tick("Dr. Test Beta", False)
            ' Corrupts every hidden entry date, so the cancel of Beta's restriction cannot be
            ' built.
            For Each field As String In page.Fields.Keys.Where(Function(name) name.EndsWith("$hdnEntDate")).ToList()
                page.Fields(field) = "not a date"
            Next
            page.PostBack("btnSave")
            Assert.Contains("ShowError('Error','Failed to save');", page.Html)
        End Using
        ' The seeded restriction stays active, so the failed save wrote nothing.
        Assert.Equal(1L, Execute("SELECT count(*) FROM doctor_data_hiding WHERE do_code = 'TST02' AND cancel_date IS NULL"))
    End Sub

    <Fact>
    Public Sub SavingWithNothingTickedOrUntickedAsksForADoctor()
        Using page As New PageClient()
            ' TST2 has no restrictions, so with nothing ticked Save has nothing to do.
            page.Search("Test Radiology", "TST2")
            page.PostBack("btnSave")
            Assert.Contains("ShowError('Warning','Please select a doctor');", page.Html)
        End Using
        Assert.Equal(0L, Execute("SELECT count(*) FROM doctor_data_hiding WHERE dp_code = 'TST2'"))
    End Sub

    <Fact>
    Public Sub ASaveTheDatabaseRefusesFailsAndIsLogged()
        Dim logFile As String = Path.Combine(SiteRoot, "App_Data", "EMRLog.txt")
        Dim logged As Long = If(File.Exists(logFile), New FileInfo(logFile).Length, 0)
        ' NOT VALID leaves existing rows unchecked but refuses new TST2 rows. Gamma's insert
        ' therefore fails inside the transaction.
        Execute("ALTER TABLE doctor_data_hiding ADD CONSTRAINT test_refuse CHECK (dp_code <> 'TST2') NOT VALID")
        Try
            Using page As New PageClient()
                page.Search("Test Radiology", "TST2")
                page.Tick("Dr. Test Gamma", True)
                page.PostBack("btnSave")
                Assert.Contains("ShowError('Error','Failed to save');", page.Html)
            End Using
        Finally
            ' Dropped in Finally so a failed assertion does not leave the constraint for later
            ' tests.
            Execute("ALTER TABLE doctor_data_hiding DROP CONSTRAINT test_refuse")
        End Try
        ' Only text appended since the test began is searched. The logged exception includes the
        ' constraint's name.
        Assert.Contains("test_refuse", File.ReadAllText(logFile).Substring(CInt(logged)))
    End Sub

End Class
