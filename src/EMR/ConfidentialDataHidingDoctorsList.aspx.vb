Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports Cylaza.Mediware.CAS.Core
Imports Cylaza.Mediware.CAS.Domain

''' <summary>
''' Lists the doctors of a chosen department and saves which of them have confidential data hidden.
''' The search button checks that a department was entered, then GetDoctorsList loads rows from
''' DoctorBLL by the code in hidDepartmentCode and binds them to the repeater. Saving walks those
''' bound rows: each checked box adds a doctor code, and each box with value "Y" that is now
''' unchecked becomes a cancellation built from the row's hidden fields. Both lists go to
''' SetConfidentialDataHidingDocList, the list is reloaded on success, and all user feedback is sent
''' as ShowError client script calls.
''' </summary>
Public Class EMR_ConfidentialDataHidingDoctorsList
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    Protected WithEvents ScriptManager As Global.System.Web.UI.ScriptManager
    Protected WithEvents lblDepartmentList As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents txtSearchDepartment As Global.System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents hidDepartmentCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents btnSearch As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents rptConfDataHidingDocList As Global.System.Web.UI.WebControls.Repeater
    Protected WithEvents divListData As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents btnSave As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents btnClose As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents hdnDocodeList As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents DivFooter As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents updatePanel1 As Global.System.Web.UI.UpdatePanel
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    Dim _genFun As New GenFunction

    Protected ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
        Get
            Return DirectCast(Context.Profile, System.Web.Profile.DefaultProfile)
        End Get
    End Property

    Protected ReadOnly Property ApplicationInstance() As ASP.global_asax
        Get
            Return DirectCast(Context.ApplicationInstance, ASP.global_asax)
        End Get
    End Property

    Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The first load registers the pagination script with the flag True and each postback uses
        ' False; the save and close buttons are made visible only on postbacks.
        If Not IsPostBack Then
            _genFun.RunScript(Me, "setPageNation()", True)
        Else
            _genFun.RunScript(Me, "setPageNation()", False)
            Me.btnSave.Visible = True
            Me.btnClose.Visible = True
        End If

    End Sub

    Protected Sub btnSearch_ServerClick(sender As Object, e As EventArgs) Handles btnSearch.ServerClick
        Try
            ' The check reads the visible text box, while the query in GetDoctorsList uses
            ' hidDepartmentCode.
            If String.IsNullOrEmpty(txtSearchDepartment.Value) Then
                _genFun.RunScript(Me, "ShowError('Warning','Select Department')", False)
                txtSearchDepartment.Focus()
            Else
                GetDoctorsList()
            End If

        Catch ex As Exception
            ' Errors are only written to the log file; the user gets no message from this handler.
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name + " , " & "Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

    Private Sub GetDoctorsList()
        Dim BLL As New DoctorBLL
        Dim dt As DataTable
        Dim whereClause As String = ""

        ' Single quotes are doubled so the code fits inside a SQL string literal, for example O'B
        ' becomes O''B; the trimmed raw code is passed as a separate argument.
        whereClause = whereClause & " AND  department.dp_code='" & hidDepartmentCode.Value.Trim.Replace("'", "''") & "' "

        dt = BLL.GetDeptWiseConsultationDataRestrictedDoctors(hidDepartmentCode.Value.Trim, whereClause)

        rptConfDataHidingDocList.DataSource = dt
        rptConfDataHidingDocList.DataBind()

        ' Pagination is reapplied after each rebind so the newly bound rows are paged.
        _genFun.RunScript(Me, "setPageNation()", True)
    End Sub


    Protected Sub btnSave_ServerClick(sender As Object, e As EventArgs) Handles btnSave.ServerClick
        If String.IsNullOrEmpty(txtSearchDepartment.Value) Then
            _genFun.RunScript(Me, "ShowError('Warning','Select Department')", False)
            txtSearchDepartment.Focus()
        Else
            SaveData()
        End If
    End Sub

    ''' <summary>
    ''' When addScriptTag is True the script is wrapped in a jQuery document-ready handler; every
    ''' call in this class passes False.
    ''' </summary>
    Private Sub RunScript(ByVal Script As String, Optional ByVal addScriptTag As Boolean = False)
        If addScriptTag Then
            Script = "$(document).ready(function() {   " & Script & "});"
        End If
        ' The key joins the time to the second with an Rnd value, so two scripts registered in the
        ' same second still get different keys.
        System.Web.UI.ScriptManager.RegisterClientScriptBlock(Me, Me.GetType(), DateTime.Now.ToString("yyyyMMddHHmmss") & Rnd(1500), Script, True)
    End Sub

    Sub SaveData()
        Dim lstDocList As New List(Of String)
        Dim lstDoctorCancelList As New List(Of DoctorDto)
        Dim objDoc As New DoctorBLL
        Dim chkHiddenValue As Integer = 0
        Try
            With rptConfDataHidingDocList
                For intCount As Integer = 0 To .Items.Count - 1
                    Dim docCode As String
                    Dim chkDocSelect As HtmlInputCheckBox
                    chkDocSelect = DirectCast(.Items.Item(intCount).FindControl("chkHideDocSelect"), HtmlInputCheckBox)
                    ' A value of "Y" marks a doctor who is already hidden, so clearing that box
                    ' queues a cancellation. CDate throws on an empty or invalid date, which sends
                    ' control to the Catch and reports a failed save.
                    If chkDocSelect.Value = "Y" And chkDocSelect.Checked = False Then
                        Dim objDoctorCancel As New DoctorDto
                        objDoctorCancel.cancelDoCode = DirectCast(.Items(intCount).FindControl("hdnchkDocSelect"), HiddenField).Value
                        objDoctorCancel.cancelDepCode = DirectCast(.Items(intCount).FindControl("hdnchkDepCode"), HiddenField).Value
                        objDoctorCancel.cancelUsCode = DirectCast(.Items(intCount).FindControl("hdnUsCode"), HiddenField).Value
                        objDoctorCancel.cancelEntDate = CDate(DirectCast(.Items(intCount).FindControl("hdnEntDate"), HiddenField).Value)
                        objDoctorCancel.cancelDhcMhCode = DirectCast(.Items(intCount).FindControl("hdnDhcMhCode"), HiddenField).Value
                        objDoctorCancel.cancelDhdEditDate = CDate(DirectCast(.Items(intCount).FindControl("hdnDhdEditDate"), HiddenField).Value)
                        lstDoctorCancelList.Add(objDoctorCancel)
                        ' The flag lets a save go ahead when the only change is clearing boxes and
                        ' no box is checked.
                        chkHiddenValue = 1
                    End If

                    If chkDocSelect.Checked = True Then
                        docCode = DirectCast(.Items(intCount).FindControl("hdnchkDocSelect"), HiddenField).Value
                        lstDocList.Add(docCode)
                    End If
                Next
            End With

            ' For example, if every box is clear and none had the value "Y", nothing changed, so
            ' the user is only warned.
            If lstDocList.Count = 0 And chkHiddenValue = 0 Then
                RunScript("ShowError('Warning','Please select a doctor');", False)
            Else
                If objDoc.SetConfidentialDataHidingDocList(lstDocList, hidDepartmentCode.Value, lstDoctorCancelList) Then
                    RunScript("ShowError('Info','Data saved successfully');", False)
                    ' The list is reloaded after a save so the rows and their "Y" values show the
                    ' stored state.
                    GetDoctorsList()
                Else
                    RunScript("ShowError('Error','Failed to save');", False)
                End If
            End If
        Catch ex As Exception
            ' Any error in reading the rows or in saving is logged and reported to the user as a
            ' failed save.
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name + " , " & "Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
            RunScript("ShowError('Error','Failed to save');", False)
        End Try

    End Sub

End Class
