Option Explicit On

Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    Public Class emr_confidentialdatahidingdoctorslist_aspx
        Inherits Global.EMR_ConfidentialDataHidingDoctorsList

        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/EMR/ConfidentialDataHidingDoctorsList.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                Dim dependencies(1) As String
                dependencies(0) = "~/EMR/ConfidentialDataHidingDoctorsList.aspx"
                dependencies(1) = "~/EMR/ConfidentialDataHidingDoctorsList.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
            Get
                Return False
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlMeta
            Dim meta As New HtmlMeta()
            CType(meta, IAttributeAccessor).SetAttribute("http-equiv", "Content-Type")
            meta.Content = "text/html; charset=utf-8"
            Return meta
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As HtmlTitle
            Dim title As New HtmlTitle()
            Dim parser As IParserAccessor = title
            parser.AddParsedSubObject(New LiteralControl("Confidential Data Hiding Doctors List"))
            Return title
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../css/EMRStyle.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../css/EMRPatientRecord.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../css/NSStyle.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../CSS/jquery.datetimepicker.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As HtmlHead
            Dim head As New HtmlHead("head")
            Dim meta As HtmlMeta = __BuildControl__control3()
            Dim title As HtmlTitle
            Dim link1, link2, link3, link4, link5 As HtmlLink
            Dim parser As IParserAccessor = head
            parser.AddParsedSubObject(meta)
            title = __BuildControl__control4()
            parser.AddParsedSubObject(title)
            link1 = __BuildControl__control5()
            parser.AddParsedSubObject(link1)
            link2 = __BuildControl__control6()
            parser.AddParsedSubObject(link2)
            link3 = __BuildControl__control7()
            parser.AddParsedSubObject(link3)
            link4 = __BuildControl__control8()
            parser.AddParsedSubObject(link4)
            link5 = __BuildControl__control9()
            parser.AddParsedSubObject(link5)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 6772, True))
            Return head
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager() As Global.System.Web.UI.ScriptManager
            Dim manager As New Global.System.Web.UI.ScriptManager()
            Me.ScriptManager = manager
            manager.ID = "ScriptManager"
            Return manager
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControllblDepartmentList() As HtmlGenericControl
            Dim label As New HtmlGenericControl("label")
            Me.lblDepartmentList = label
            label.TemplateControl = Me
            label.ID = "lblDepartmentList"
            CType(label, IAttributeAccessor).SetAttribute("style", " color: black; font-weight: bolder;")
            Dim parser As IParserAccessor = label
            parser.AddParsedSubObject(New LiteralControl("Department "))
            Return label
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControltxtSearchDepartment() As HtmlInputText
            Dim input As New HtmlInputText()
            Me.txtSearchDepartment = input
            input.TemplateControl = Me
            CType(input, IAttributeAccessor).SetAttribute("type", "text")
            input.ID = "txtSearchDepartment"
            CType(input, IAttributeAccessor).SetAttribute("placeholder", "Search Department")
            CType(input, IAttributeAccessor).SetAttribute("style", " margin-left: 14px; width: 55%;")
            CType(input, IAttributeAccessor).SetAttribute("autocomplete", "off")
            Return input
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhidDepartmentCode() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            Me.hidDepartmentCode = hidden
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidDepartmentCode"
            Return hidden
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtnSearch() As HtmlInputButton
            Dim button As New HtmlInputButton()
            Me.btnSearch = button
            button.TemplateControl = Me
            CType(button, IAttributeAccessor).SetAttribute("type", "button")
            button.ID = "btnSearch"
            CType(button, IAttributeAccessor).SetAttribute("class", "NewButton")
            button.Value = "Search"
            CType(button, IAttributeAccessor).SetAttribute("style", "width: 11%; display:none;")
            Return button
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control12() As HtmlInputCheckBox
            Dim checkBox As New HtmlInputCheckBox()
            checkBox.TemplateControl = Me
            CType(checkBox, IAttributeAccessor).SetAttribute("type", "checkbox")
            checkBox.ID = "chkDocSelect"
            Return checkBox
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control11(ByVal __ctrl As Control)
            Dim checkBox As HtmlInputCheckBox
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(6772, 496, True))
            checkBox = __BuildControl__control12()
            parser.AddParsedSubObject(checkBox)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7268, 620, True))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & vbCrLf & "                                <tr class=""tblDataRow"">" & vbCrLf & "                                    <td style=""width: 2%;"">" & vbCrLf & "                                        ")
            literal.SetStaticString(1, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td  style=""width: 1%;"">" & vbCrLf & "                                        ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control14
            Return literal
        End Function

        Public Sub __DataBind__control14(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(container.ItemIndex + 1, CultureInfo.CurrentCulture))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As HtmlInputCheckBox
            Dim checkBox As New HtmlInputCheckBox()
            checkBox.TemplateControl = Me
            CType(checkBox, IAttributeAccessor).SetAttribute("type", "checkbox")
            checkBox.ID = "chkHideDocSelect"
            CType(checkBox, IAttributeAccessor).SetAttribute("class", "chkclass")
            AddHandler checkBox.DataBinding, AddressOf __DataBinding__control15
            Return checkBox
        End Function

        Public Sub __DataBinding__control15(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputCheckBox = CType(sender, HtmlInputCheckBox)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(IIf(Not IsDBNull(container.DataItem("ConsltDataRestricDocSelected")), container.DataItem("ConsltDataRestricDocSelected"), "N"), CultureInfo.CurrentCulture)
            target.Checked = CBool(IIf(IsDBNull(container.DataItem("ConsltDataRestricDocSelected")), False, True))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control16() As HiddenField
            Dim hidden As New HiddenField()
            hidden.TemplateControl = Me
            hidden.ID = "hdnchkDocSelect"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control16
            Return hidden
        End Function

        Public Sub __DataBinding__control16(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HiddenField = CType(sender, HiddenField)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Me.Eval("DoCode"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As HiddenField
            Dim hidden As New HiddenField()
            hidden.TemplateControl = Me
            hidden.ID = "hdnchkDepCode"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control17
            Return hidden
        End Function

        Public Sub __DataBinding__control17(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HiddenField = CType(sender, HiddenField)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Me.Eval("DepCode"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As HiddenField
            Dim hidden As New HiddenField()
            hidden.TemplateControl = Me
            hidden.ID = "hdnUsCode"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control18
            Return hidden
        End Function

        Public Sub __DataBinding__control18(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HiddenField = CType(sender, HiddenField)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Me.Eval("us_code"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control19() As HiddenField
            Dim hidden As New HiddenField()
            hidden.TemplateControl = Me
            hidden.ID = "hdnEntDate"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control19
            Return hidden
        End Function

        Public Sub __DataBinding__control19(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HiddenField = CType(sender, HiddenField)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Me.Eval("entDate"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control20() As HiddenField
            Dim hidden As New HiddenField()
            hidden.TemplateControl = Me
            hidden.ID = "hdnDhcMhCode"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control20
            Return hidden
        End Function

        Public Sub __DataBinding__control20(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HiddenField = CType(sender, HiddenField)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Me.Eval("DhcMhCode"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control21() As HiddenField
            Dim hidden As New HiddenField()
            hidden.TemplateControl = Me
            hidden.ID = "hdnDhdEditDate"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control21
            Return hidden
        End Function

        Public Sub __DataBinding__control21(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HiddenField = CType(sender, HiddenField)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Me.Eval("DhdEditDate"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control22() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 40%;"" class=""RowClick"">" & vbCrLf & "                                        ")
            literal.SetStaticString(1, vbCrLf & "                                        ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control22
            Return literal
        End Function

        Public Sub __DataBind__control22(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(container.DataItem("DocName"), CultureInfo.CurrentCulture))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control23() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidDocCode"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control23
            Return hidden
        End Function

        Public Sub __DataBinding__control23(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("DoCode"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control24() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidDepCode"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control24
            Return hidden
        End Function

        Public Sub __DataBinding__control24(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("DepCode"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control25() As DataBoundLiteralControl
            Dim literal As New DataBoundLiteralControl(2, 1)
            literal.TemplateControl = Me
            literal.SetStaticString(0, vbCrLf & "                                    </td>" & vbCrLf & "                                    <td style=""width: 40%;"" class=""RowClick"">" & vbCrLf & "                                        ")
            literal.SetStaticString(1, vbCrLf & "                                        ")
            AddHandler literal.DataBinding, AddressOf __DataBind__control25
            Return literal
        End Function

        Public Sub __DataBind__control25(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(container.DataItem("SpecDesc"), CultureInfo.CurrentCulture))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control26() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hidSepCode"
            AddHandler hidden.DataBinding, AddressOf __DataBinding__control26
            Return hidden
        End Function

        Public Sub __DataBinding__control26(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("SpecCode"), CultureInfo.CurrentCulture)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control13(ByVal __ctrl As Control)
            Dim rowStart As DataBoundLiteralControl = __BuildControl__control14()
            Dim docCode, depCode As HtmlInputHidden
            Dim specCell As DataBoundLiteralControl
            Dim specCode As HtmlInputHidden
            Dim hideDocSelect As HtmlInputCheckBox
            Dim docSelect, depSelect, usCode, entDate, dhcMhCode, dhdEditDate As HiddenField
            Dim docNameCell As DataBoundLiteralControl
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(rowStart)
            hideDocSelect = __BuildControl__control15()
            parser.AddParsedSubObject(hideDocSelect)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            docSelect = __BuildControl__control16()
            parser.AddParsedSubObject(docSelect)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            depSelect = __BuildControl__control17()
            parser.AddParsedSubObject(depSelect)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            usCode = __BuildControl__control18()
            parser.AddParsedSubObject(usCode)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            entDate = __BuildControl__control19()
            parser.AddParsedSubObject(entDate)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            dhcMhCode = __BuildControl__control20()
            parser.AddParsedSubObject(dhcMhCode)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            dhdEditDate = __BuildControl__control21()
            parser.AddParsedSubObject(dhdEditDate)
            docNameCell = __BuildControl__control22()
            parser.AddParsedSubObject(docNameCell)
            docCode = __BuildControl__control23()
            parser.AddParsedSubObject(docCode)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            depCode = __BuildControl__control24()
            parser.AddParsedSubObject(depCode)
            specCell = __BuildControl__control25()
            parser.AddParsedSubObject(specCell)
            specCode = __BuildControl__control26()
            parser.AddParsedSubObject(specCode)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </td>                                    " & vbCrLf & "                                </tr>" & vbCrLf & "                            "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control27(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </div>                                " & vbCrLf & "                                </tbody>" & vbCrLf & "                               </table>" & vbCrLf & "                            "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlrptConfDataHidingDocList() As Repeater
            Dim list As New Repeater()
            Me.rptConfDataHidingDocList = list
            list.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control11))
            list.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control13))
            list.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control27))
            list.ID = "rptConfDataHidingDocList"
            Return list
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControldivListData() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            Me.divListData = div
            div.TemplateControl = Me
            CType(div, IAttributeAccessor).SetAttribute("class", "LGBorder")
            div.ID = "divListData"
            CType(div, IAttributeAccessor).SetAttribute("style", "margin-top: 10px; color: Black")
            Dim list As Repeater
            Dim parser As IParserAccessor = div
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(7888, 576, True))
            list = __BuildControlrptConfDataHidingDocList()
            parser.AddParsedSubObject(list)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Return div
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtnSave() As HtmlInputButton
            Dim button As New HtmlInputButton()
            Me.btnSave = button
            CType(button, IAttributeAccessor).SetAttribute("type", "button")
            button.ID = "btnSave"
            CType(button, IAttributeAccessor).SetAttribute("class", "NewButton")
            button.Value = "Save [Alt+S]"
            CType(button, IAttributeAccessor).SetAttribute("style", "width: 100px;height:30px;")
            CType(button, IAttributeAccessor).SetAttribute("accesskey", "s")
            Return button
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtnClose() As HtmlInputButton
            Dim button As New HtmlInputButton()
            Me.btnClose = button
            CType(button, IAttributeAccessor).SetAttribute("type", "button")
            button.ID = "btnClose"
            CType(button, IAttributeAccessor).SetAttribute("class", "NewButton")
            button.Value = "Close [Alt+O]"
            CType(button, IAttributeAccessor).SetAttribute("style", "width: 100px;height:30px;")
            CType(button, IAttributeAccessor).SetAttribute("accesskey", "o")
            Return button
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlhdnDocodeList() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            Me.hdnDocodeList = hidden
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnDocodeList"
            Return hidden
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlDivFooter() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            Me.DivFooter = div
            div.TemplateControl = Me
            div.ID = "DivFooter"
            CType(div, IAttributeAccessor).SetAttribute("class", "LGBorder LGShadow")
            CType(div, IAttributeAccessor).SetAttribute("style", "bottom:0px;position:absolute;box-sizing:border-box;width:100%;padding: 8px;" & vbCrLf & "                        text-align: right;")
            Dim saveButton, closeButton As HtmlInputButton
            Dim docodeList As HtmlInputHidden
            Dim parser As IParserAccessor = div
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            saveButton = __BuildControlbtnSave()
            parser.AddParsedSubObject(saveButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            closeButton = __BuildControlbtnClose()
            parser.AddParsedSubObject(closeButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            docodeList = __BuildControlhdnDocodeList()
            parser.AddParsedSubObject(docodeList)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Return div
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control10(ByVal __ctrl As Control)
            Dim departmentLabel As HtmlGenericControl
            Dim searchDepartment As HtmlInputText
            Dim departmentCode As HtmlInputHidden
            Dim searchButton As HtmlInputButton
            Dim listData, footer As HtmlGenericControl
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                " & vbCrLf & "                        <table style=""width: 100%; padding: 10px"">" & vbCrLf & "                            <tr>" & vbCrLf & "                                <td style=""    width: 20%; text-align: left;"">" & vbCrLf & "                                    "))
            departmentLabel = __BuildControllblDepartmentList()
            parser.AddParsedSubObject(departmentLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            searchDepartment = __BuildControltxtSearchDepartment()
            parser.AddParsedSubObject(searchDepartment)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            departmentCode = __BuildControlhidDepartmentCode()
            parser.AddParsedSubObject(departmentCode)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                                </td>" & vbCrLf & "                                <td style=""width: 15%; text-align: left"">" & vbCrLf & "                                    "))
            searchButton = __BuildControlbtnSearch()
            parser.AddParsedSubObject(searchButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </td>" & vbCrLf & "                            </tr>" & vbCrLf & "                        </table>" & vbCrLf & "                 " & vbCrLf & "                    "))
            listData = __BuildControldivListData()
            parser.AddParsedSubObject(listData)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            footer = __BuildControlDivFooter()
            parser.AddParsedSubObject(footer)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlupdatePanel1() As UpdatePanel
            Dim panel As New UpdatePanel()
            Me.updatePanel1 = panel
            panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control10))
            panel.ID = "updatePanel1"
            TryCast(CObj(panel), IAttributeAccessor)?.SetAttribute("style", "padding-top: 39px;")
            Return panel
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            Dim form As New HtmlForm()
            Me.form1 = form
            form.ID = "form1"
            Dim manager As Global.System.Web.UI.ScriptManager
            Dim panel As UpdatePanel
            Dim parser As IParserAccessor = form
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            manager = __BuildControlScriptManager()
            parser.AddParsedSubObject(manager)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(8464, 818, True))
            panel = __BuildControlupdatePanel1()
            parser.AddParsedSubObject(panel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div class=""divdisplay"">" & vbCrLf & "            </div>" & vbCrLf & "        </div>" & vbCrLf & "    "))
            Return form
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As emr_confidentialdatahidingdoctorslist_aspx)
            Me.InitializeCulture()
            Dim head As HtmlHead
            Dim form As HtmlForm
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            head = __BuildControl__control2()
            parser.AddParsedSubObject(head)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
            form = __BuildControlform1()
            parser.AddParsedSubObject(form)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            Me.Request.ValidateInput()
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 1211376411
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
