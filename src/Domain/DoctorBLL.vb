Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>
    ''' Data access for departments, doctors and the doctor_data_hiding restrictions, over
    ''' PostgreSQL through Npgsql. Each method opens its own connection and disposes it with Using.
    ''' </summary>
    Public Class DoctorBLL

        ''' <summary>
        ''' Returns an already opened connection built from the EMRConnection string. The caller
        ''' owns it and must dispose it.
        ''' </summary>
        Private Shared Function OpenConnection() As NpgsqlConnection
            Dim connection As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("EMRConnection").ConnectionString)
            connection.Open()
            Return connection
        End Function

        ''' <summary>
        ''' Reads every row into a DataTable whose column names are the SQL aliases. Callers
        ''' therefore read "DoCode" or "code", not the table's column names.
        ''' </summary>
        Private Shared Function Fill(ByVal command As NpgsqlCommand) As DataTable
            Dim table As New DataTable
            Using reader = command.ExecuteReader()
                table.Load(reader)
            End Using
            Return table
        End Function

        ' The department's doctors; a doctor whose consultation data is hidden now carries 'Y' and its current restriction.
        Public Function GetDeptWiseConsultationDataRestrictedDoctors(ByVal depCode As String, ByVal whereClause As String) As DataTable
            ' The restriction filters sit in the LEFT JOIN's ON clause, not in WHERE. This keeps
            ' doctors with no active restriction in the list, with nulls and no 'Y'. whereClause
            ' is appended after "WHERE 1 = 1", so it must be empty or begin with AND.
            Dim sql As String = "SELECT doctor.do_code AS ""DoCode"", department.dp_code AS ""DepCode"", doctor.do_name AS ""DocName""," &
                " speciality.sp_code AS ""SpecCode"", speciality.sp_desc AS ""SpecDesc""," &
                " CASE WHEN hiding.do_code IS NOT NULL THEN 'Y' END AS ""ConsltDataRestricDocSelected""," &
                " hiding.us_code, hiding.ent_date AS ""entDate"", hiding.dhc_mh_code AS ""DhcMhCode"", hiding.dhd_edit_date AS ""DhdEditDate""" &
                " FROM doctor INNER JOIN department ON department.dp_code = doctor.dp_code" &
                " LEFT JOIN speciality ON speciality.sp_code = doctor.sp_code" &
                " LEFT JOIN doctor_data_hiding hiding ON hiding.do_code = doctor.do_code AND hiding.dp_code = @depCode AND hiding.cancel_date IS NULL" &
                " WHERE 1 = 1 " & whereClause & " ORDER BY doctor.do_name"
            Using connection = OpenConnection(), command As New NpgsqlCommand(sql, connection)
                command.Parameters.AddWithValue("depCode", depCode)
                Return Fill(command)
            End Using
        End Function

        ' The departments whose name holds the given text.
        Public Function GetDepartmentList(ByVal term As String) As DataTable
            ' Comparing lower() of both sides makes this a case-insensitive substring test. For
            ' example, "t SURG" is found at position 4 of "test surgery". An empty term makes
            ' strpos return 1, so every department is listed.
            Using connection = OpenConnection(), command As New NpgsqlCommand("SELECT dp_code AS code, dp_name AS name FROM department" &
                " WHERE strpos(lower(dp_name), lower(@term)) > 0 ORDER BY dp_name", connection)
                command.Parameters.AddWithValue("term", term)
                Return Fill(command)
            End Using
        End Function

        ' Cancels the listed restrictions and hides the data of each listed doctor not hidden yet, in one transaction.
        Public Function SetConfidentialDataHidingDocList(ByVal doctorCodes As List(Of String), ByVal depCode As String, ByVal cancelList As List(Of DoctorDto)) As Boolean
            ' The name is empty when there is no HTTP context or no signed-in identity.
            Dim userName As String = If(HttpContext.Current?.User?.Identity?.Name, "")
            Dim now As Date = DateTime.Now
            ' Drops the fraction of a second, for example 10:20:30.456 becomes 10:20:30. The same
            ' value then serves as ent_date, dhd_edit_date and cancel_date. Later cancels match
            ' these columns exactly, as DoctorDto brings them back.
            now = now.AddTicks(-(now.Ticks Mod TimeSpan.TicksPerSecond))
            Try
                ' Cancels run before inserts. A doctor both unticked and re-ticked therefore loses
                ' the active row first, which lets the NOT EXISTS below add a fresh one.
                Using connection = OpenConnection(), transaction = connection.BeginTransaction()
                    For Each dto As DoctorDto In cancelList
                        ' Every key column must match. A restriction that was changed or cancelled
                        ' since the page read it updates zero rows, and no error is raised.
                        Using command As New NpgsqlCommand("UPDATE doctor_data_hiding SET cancel_us_code = @userName, cancel_date = @now" &
                            " WHERE cancel_date IS NULL AND do_code = @doCode AND dp_code = @depCode AND us_code = @usCode" &
                            " AND ent_date = @entDate AND dhc_mh_code = @mhCode AND dhd_edit_date = @editDate", connection, transaction)
                            command.Parameters.AddWithValue("userName", userName)
                            command.Parameters.AddWithValue("now", now)
                            command.Parameters.AddWithValue("doCode", dto.cancelDoCode)
                            command.Parameters.AddWithValue("depCode", dto.cancelDepCode)
                            command.Parameters.AddWithValue("usCode", dto.cancelUsCode)
                            command.Parameters.AddWithValue("entDate", dto.cancelEntDate)
                            command.Parameters.AddWithValue("mhCode", dto.cancelDhcMhCode)
                            command.Parameters.AddWithValue("editDate", dto.cancelDhdEditDate)
                            command.ExecuteNonQuery()
                        End Using
                    Next
                    For Each doCode As String In doctorCodes
                        ' INSERT … SELECT … WHERE NOT EXISTS skips doctors already hidden in this
                        ' department. Ticking an already hidden doctor therefore adds no duplicate
                        ' row.
                        Using command As New NpgsqlCommand("INSERT INTO doctor_data_hiding (do_code, dp_code, us_code, ent_date, dhc_mh_code, dhd_edit_date)" &
                            " SELECT @doCode, @depCode, @userName, @now, @mhCode, @now WHERE NOT EXISTS (SELECT 1 FROM doctor_data_hiding" &
                            " WHERE do_code = @doCode AND dp_code = @depCode AND cancel_date IS NULL)", connection, transaction)
                            command.Parameters.AddWithValue("doCode", doCode)
                            command.Parameters.AddWithValue("depCode", depCode)
                            command.Parameters.AddWithValue("userName", userName)
                            command.Parameters.AddWithValue("now", now)
                            ' Every new row takes the HospitalCode setting as dhc_mh_code.
                            command.Parameters.AddWithValue("mhCode", ConfigurationManager.AppSettings("HospitalCode"))
                            command.ExecuteNonQuery()
                        End Using
                    Next
                    ' Nothing is committed until both loops finish. An exception in either loop
                    ' leaves the database unchanged.
                    transaction.Commit()
                End Using
                ' Also returns True when both lists are empty and nothing was written.
                Return True
            Catch ex As Exception
                ' The transaction, left uncommitted, is rolled back as it is disposed.
                Call New GenFunction().AddToLogFile("Method : SetConfidentialDataHidingDocList , Exception: " & ex.Message, ex, "", "")
                Return False
            End Try
        End Function

    End Class
End Namespace
