Option Explicit On

Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    Public Class casualty_codeblueentry_aspx
        Inherits Global.Casualty_CodeBlueEntry

        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode()> _
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/Casualty/CodeBlueEntry.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                Dim dependencies(1) As String
                dependencies(0) = "~/Casualty/CodeBlueEntry.aspx"
                dependencies(1) = "~/Casualty/CodeBlueEntry.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode()> _
        Private Function __BuildControlScriptManager1() As ScriptManager
            Dim __ctrl As ScriptManager = New ScriptManager()
            Me.ScriptManager1 = __ctrl
            __ctrl.ID = "ScriptManager1"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlHidMinTime() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.HidMinTime = __ctrl
            __ctrl.ID = "HidMinTime"
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.Name = "HidMinTime"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control2(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div class=""divLoadStatus"" style=""top:40px"">" & vbCrLf & "                    Processing.. Please Wait...</div>" & vbCrLf & "            "))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControldivLoadMessage() As UpdateProgress
            Dim __ctrl As UpdateProgress = New UpdateProgress()
            Me.divLoadMessage = __ctrl
            __ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control2))
            __ctrl.ID = "divLoadMessage"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlreasontxt() As HtmlTextArea
            Dim __ctrl As HtmlTextArea = New HtmlTextArea()
            Me.reasontxt = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("maxlength", "100")
            __ctrl.ID = "reasontxt"
            __ctrl.Rows = 4
            __ctrl.Cols = 7
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 90%")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlbtnSubmit() As HtmlInputSubmit
            Dim __ctrl As HtmlInputSubmit = New HtmlInputSubmit()
            Me.btnSubmit = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "submit")
            __ctrl.ID = "btnSubmit"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlhidreason() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hidreason = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidreason"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control3(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 269, True))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControlUpdatePanel1() As UpdatePanel
            Dim __ctrl As UpdatePanel = New UpdatePanel()
            Me.UpdatePanel1 = __ctrl
            __ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control3))
            __ctrl.ID = "UpdatePanel1"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControltxtDocName() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            Me.txtDocName = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "txtDocName"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            CType(__ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 80%;")
            __ctrl.MaxLength = 100
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlHidDocCode() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.HidDocCode = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "HidDocCode"
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlhdnHoCode() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnHoCode = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnHoCode"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlTxtCalledDateTime() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            Me.TxtCalledDateTime = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "TxtCalledDateTime"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 56%")
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            CType(__ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlDiv_CBNo() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.Div_CBNo = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
            __ctrl.ID = "Div_CBNo"
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlRqstNoConatiner() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.RqstNoConatiner = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "RqstNoConatiner"
            Dim __ctrl1 As HtmlGenericControl
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        <div class=""bedshift_popup_txt1"">" & vbCrLf & "                            Request no.</div>" & vbCrLf & "                        "))
            __ctrl1 = Me.__BuildControlDiv_CBNo()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControltxtRemarks() As HtmlTextArea
            Dim __ctrl As HtmlTextArea = New HtmlTextArea()
            Me.txtRemarks = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "txtRemarks"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 80%;resize: none;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("maxlength", "30")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlhdnChanged() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnChanged = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnChanged"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlhdnMode() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnMode = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnMode"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlHidPrevReqNo() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.HidPrevReqNo = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "HidPrevReqNo"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlhdnErx() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnErx = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnErx"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlhdnedit() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            Me.hdnedit = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnedit"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control5(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(269, 1493, True))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control7() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            __ctrl.TemplateControl = Me
            __ctrl.SetStaticString(0, vbCrLf & "                        <tr class=""TableData"">" & vbCrLf & "                            <td style=""width: 4%;text-align:center"">" & vbCrLf & "                                ")
            __ctrl.SetStaticString(1, vbCrLf & "                               ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control7
            Return __ctrl
        End Function

        Public Sub __DataBind__control7(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(Container.DataItem("SlNo"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control8() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidSLno"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control8
            Return __ctrl
        End Function

        Public Sub __DataBinding__control8(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.ItemIndex + 1, CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control9() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(9, 8)
            __ctrl.TemplateControl = Me
            __ctrl.SetStaticString(0, vbCrLf & "                            </td>" & vbCrLf & "                            <td style=""width:30%;"">" & vbCrLf & "                                ")
            __ctrl.SetStaticString(1, vbCrLf & "                            </td>" & vbCrLf & "                            <td style=""width: 11%;"">" & vbCrLf & "                                " & vbCrLf & "                                ")
            __ctrl.SetStaticString(2, vbCrLf & "                                ")
            __ctrl.SetStaticString(3, vbCrLf & "                                ")
            __ctrl.SetStaticString(4, vbCrLf & "                            </td>" & vbCrLf & "                            <td style=""width: 30%;"">" & vbCrLf & "                                ")
            __ctrl.SetStaticString(5, vbCrLf & "                                ")
            __ctrl.SetStaticString(6, vbCrLf & "                                ")
            __ctrl.SetStaticString(7, vbCrLf & "                                " & vbCrLf & "                            </td>" & vbCrLf & "                            <td style=""width: 15%;"">" & vbCrLf & "                                ")
            __ctrl.SetStaticString(8, vbCrLf & "                                ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control9
            Return __ctrl
        End Function

        Public Sub __DataBind__control9(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(Container.DataItem("Department"), CultureInfo.CurrentCulture))
            target.SetDataBoundString(1, Convert.ToString(IIf(Container.DataItem("CBC_ATTENDTYPE").ToString().Trim() = "N", "Nurse", ""), CultureInfo.CurrentCulture))
            target.SetDataBoundString(2, Convert.ToString(IIf(Container.DataItem("CBC_ATTENDTYPE").ToString().Trim() = "D", "Doctor", ""), CultureInfo.CurrentCulture))
            target.SetDataBoundString(3, Convert.ToString(IIf(Container.DataItem("CBC_ATTENDTYPE").ToString().Trim() = "O", "Others", ""), CultureInfo.CurrentCulture))
            target.SetDataBoundString(4, Convert.ToString(IIf(IIf(IsDBNull(Container.DataItem("CBC_ATTENDDOCODE")), "", Container.DataItem("CBC_ATTENDDOCODE").ToString().Trim()) <> "", Container.DataItem("doctorName"), ""), CultureInfo.CurrentCulture))
            target.SetDataBoundString(5, Convert.ToString(IIf(IIf(IsDBNull(Container.DataItem("CBC_ATTENDNRSLNO")), "", Container.DataItem("CBC_ATTENDNRSLNO").ToString().Trim()) <> "", Container.DataItem("NurseName"), ""), CultureInfo.CurrentCulture))
            target.SetDataBoundString(6, HttpUtility.HtmlEncode(Convert.ToString(IIf(IIf(IsDBNull(Container.DataItem("CBC_ATTENDPERSON")), "", Container.DataItem("CBC_ATTENDPERSON").ToString().Trim()) <> "", Container.DataItem("CBC_ATTENDPERSON"), ""), CultureInfo.CurrentCulture)))
            target.SetDataBoundString(7, Convert.ToString(Container.DataItem("AttendTime"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control10() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidDepartment"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control10
            Return __ctrl
        End Function

        Public Sub __DataBinding__control10(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("Department"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control11() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidDepartmentCode"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control11
            Return __ctrl
        End Function

        Public Sub __DataBinding__control11(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("DP_CODE"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control12() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidStaffTypeCode"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control12
            Return __ctrl
        End Function

        Public Sub __DataBinding__control12(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("CBC_ATTENDTYPE"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control13() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidDoctorStaff"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control13
            Return __ctrl
        End Function

        Public Sub __DataBinding__control13(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("doctorName"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control14() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidNurseStaff"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control14
            Return __ctrl
        End Function

        Public Sub __DataBinding__control14(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("NurseName"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control15() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidStaff"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control15
            Return __ctrl
        End Function

        Public Sub __DataBinding__control15(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("CBC_ATTENDPERSON"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control16() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidDoctorStaffCod"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control16
            Return __ctrl
        End Function

        Public Sub __DataBinding__control16(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("CBC_ATTENDDOCODE"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control17() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidNurseStaffCod"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control17
            Return __ctrl
        End Function

        Public Sub __DataBinding__control17(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("CBC_ATTENDNRSLNO"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control18() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidArrivedTime"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control18
            Return __ctrl
        End Function

        Public Sub __DataBinding__control18(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("AttendTime"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control19() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidSaved"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control19
            Return __ctrl
        End Function

        Public Sub __DataBinding__control19(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("Saved"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control20() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidRemoved"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control20
            Return __ctrl
        End Function

        Public Sub __DataBinding__control20(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("Removed"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control21() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidEdited"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control21
            Return __ctrl
        End Function

        Public Sub __DataBinding__control21(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("Edited"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control22() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidItemSlno"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control22
            Return __ctrl
        End Function

        Public Sub __DataBinding__control22(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("ItemSlno"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control23() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidOrderNo"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control23
            Return __ctrl
        End Function

        Public Sub __DataBinding__control23(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("CBN_ORDER"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control24() As ImageButton
            Dim __ctrl As ImageButton = New ImageButton()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ImageUrl = "../Img/Edit.png"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 0px")
            __ctrl.CommandName = "EditRow"
            __ctrl.CssClass = "NewButton"
            __ctrl.ID = "imgEdit"
            __ctrl.ToolTip = "Edit Item"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control24
            Return __ctrl
        End Function

        Public Sub __DataBinding__control24(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As ImageButton = CType(sender, ImageButton)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.CommandArgument = Convert.ToString(Container.DataItem("ItemSlno"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control25() As ImageButton
            Dim __ctrl As ImageButton = New ImageButton()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "imgDelete"
            CType(__ctrl, IAttributeAccessor).SetAttribute("title", "Clear")
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 1px;" & vbCrLf & "                                    cursor: pointer;")
            __ctrl.CssClass = "NewButton"
            __ctrl.ImageUrl = "../Img/Clear.png"
            __ctrl.ToolTip = "Delete Row"
            __ctrl.CommandName = "DeleteRow"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control25
            Return __ctrl
        End Function

        Public Sub __DataBinding__control25(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As ImageButton = CType(sender, ImageButton)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.CommandArgument = Convert.ToString(Container.DataItem("ItemSlno"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control6(ByVal __ctrl As Control)
            Dim __ctrl1 As DataBoundLiteralControl = Me.__BuildControl__control7()
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(__ctrl1)
            Dim __ctrl2 As HtmlInputHidden = Me.__BuildControl__control8()
            __parser.AddParsedSubObject(__ctrl2)
            Dim __ctrl3 As DataBoundLiteralControl = Me.__BuildControl__control9()
            __parser.AddParsedSubObject(__ctrl3)
            Dim __ctrl4 As HtmlInputHidden = Me.__BuildControl__control10()
            __parser.AddParsedSubObject(__ctrl4)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Dim __ctrl5 As HtmlInputHidden = Me.__BuildControl__control11()
            __parser.AddParsedSubObject(__ctrl5)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Dim __ctrl6 As HtmlInputHidden = Me.__BuildControl__control12()
            __parser.AddParsedSubObject(__ctrl6)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Dim __ctrl7 As HtmlInputHidden = Me.__BuildControl__control13()
            __parser.AddParsedSubObject(__ctrl7)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Dim __ctrl8 As HtmlInputHidden = Me.__BuildControl__control14()
            __parser.AddParsedSubObject(__ctrl8)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Dim __ctrl9 As HtmlInputHidden = Me.__BuildControl__control15()
            __parser.AddParsedSubObject(__ctrl9)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Dim __ctrl10 As HtmlInputHidden = Me.__BuildControl__control16()
            __parser.AddParsedSubObject(__ctrl10)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Dim __ctrl11 As HtmlInputHidden = Me.__BuildControl__control17()
            __parser.AddParsedSubObject(__ctrl11)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Dim __ctrl12 As HtmlInputHidden = Me.__BuildControl__control18()
            __parser.AddParsedSubObject(__ctrl12)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Dim __ctrl13 As HtmlInputHidden = Me.__BuildControl__control19()
            __parser.AddParsedSubObject(__ctrl13)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Dim __ctrl14 As HtmlInputHidden = Me.__BuildControl__control20()
            __parser.AddParsedSubObject(__ctrl14)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Dim __ctrl15 As HtmlInputHidden = Me.__BuildControl__control21()
            __parser.AddParsedSubObject(__ctrl15)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Dim __ctrl16 As HtmlInputHidden = Me.__BuildControl__control22()
            __parser.AddParsedSubObject(__ctrl16)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                " & vbCrLf & "                                "))
            Dim __ctrl17 As HtmlInputHidden = Me.__BuildControl__control23()
            __parser.AddParsedSubObject(__ctrl17)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td style=""width: 4%;text-align:right"">" & vbCrLf & "                                "))
            Dim __ctrl18 As ImageButton = Me.__BuildControl__control24()
            __parser.AddParsedSubObject(__ctrl18)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                " & vbCrLf & "                            </td>" & vbCrLf & "                            <td style=""width: 6%;"">" & vbCrLf & "                                "))
            Dim __ctrl19 As ImageButton = Me.__BuildControl__control25()
            __parser.AddParsedSubObject(__ctrl19)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                " & vbCrLf & "                            </td>" & vbCrLf & "                        </tr>" & vbCrLf & "                    "))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control27() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "TxtDepartmentlist"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "input_allocate4 Mandatory")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 97%;")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control28() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "TxtFootDepartmentlist"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control29() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidDepartmentlist"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control30() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidFootDepartmentCode"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control31() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidfooterOrderNo"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control33() As ListItem
            Dim __ctrl As ListItem = New ListItem()
            __ctrl.Value = ""
            __ctrl.Text = "--Select--"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control34() As ListItem
            Dim __ctrl As ListItem = New ListItem()
            __ctrl.Value = "N"
            __ctrl.Text = "Nurse"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control35() As ListItem
            Dim __ctrl As ListItem = New ListItem()
            __ctrl.Value = "D"
            __ctrl.Text = "Doctor"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control36() As ListItem
            Dim __ctrl As ListItem = New ListItem()
            __ctrl.Value = "O"
            __ctrl.Text = "Others"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control32() As HtmlSelect
            Dim __ctrl As HtmlSelect = New HtmlSelect()
            __ctrl.TemplateControl = Me
            __ctrl.ID = "TxtStaffType"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "input_allocate4 Mandatory")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width:97%;")
            Dim __ctrl1 As ListItem = Me.__BuildControl__control33()
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(__ctrl1)
            Dim __ctrl2 As ListItem = Me.__BuildControl__control34()
            __parser.AddParsedSubObject(__ctrl2)
            Dim __ctrl3 As ListItem = Me.__BuildControl__control35()
            __parser.AddParsedSubObject(__ctrl3)
            Dim __ctrl4 As ListItem = Me.__BuildControl__control36()
            __parser.AddParsedSubObject(__ctrl4)
            ' Mono's HtmlSelect clears its options on every DataBind, data source or not: bind them back from this one
            __ctrl.DataSource = New ListItem() {__ctrl1, __ctrl2, __ctrl3, __ctrl4}
            __ctrl.DataTextField = "Text"
            __ctrl.DataValueField = "Value"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control37() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "txtFootStaffType"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control38() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidStaffType"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control39() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "TxtStaff"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "input_allocate4 Mandatory")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 97%;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control40() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidStaffCode"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control41() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidStaffName"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control42() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidFootStaffCode"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control43() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidFootStaffName"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control44() As HtmlInputText
            Dim __ctrl As HtmlInputText = New HtmlInputText()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "TxtArrivedTime"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "input_allocate3 Mandatory")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width:95%;")
            CType(__ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control45() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "TxtFootArrivedTime"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control46() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidArrvTime"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control47() As ImageButton
            Dim __ctrl As ImageButton = New ImageButton()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ImageUrl = "../Img/OK.png"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 1px")
            __ctrl.CommandName = "AddRow"
            __ctrl.CssClass = "NewButton"
            __ctrl.ID = "imgAdd"
            __ctrl.ToolTip = "Add Item"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control48() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidFootItemSlno"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control49() As ImageButton
            Dim __ctrl As ImageButton = New ImageButton()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ImageUrl = "../Img/Clear.png"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 1px; cursor: pointer;")
            __ctrl.CommandName = "ClearItem"
            __ctrl.CssClass = "NewButton"
            __ctrl.ID = "imgclear"
            __ctrl.ToolTip = "Clear Item"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control26(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1762, 264, True))
            Dim __ctrl1 As HtmlInputText = Me.__BuildControl__control27()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Dim __ctrl2 As HtmlInputHidden = Me.__BuildControl__control28()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Dim __ctrl3 As HtmlInputHidden = Me.__BuildControl__control29()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Dim __ctrl4 As HtmlInputHidden = Me.__BuildControl__control30()
            __parser.AddParsedSubObject(__ctrl4)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Dim __ctrl5 As HtmlInputHidden = Me.__BuildControl__control31()
            __parser.AddParsedSubObject(__ctrl5)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td style=""width: 11%;"">" & vbCrLf & "                                "))
            Dim __ctrl6 As HtmlSelect = Me.__BuildControl__control32()
            __parser.AddParsedSubObject(__ctrl6)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                " & vbCrLf & "                                "))
            Dim __ctrl7 As HtmlInputHidden = Me.__BuildControl__control37()
            __parser.AddParsedSubObject(__ctrl7)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Dim __ctrl8 As HtmlInputHidden = Me.__BuildControl__control38()
            __parser.AddParsedSubObject(__ctrl8)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td style=""width: 30%;"">" & vbCrLf & "                                "))
            Dim __ctrl9 As HtmlInputText = Me.__BuildControl__control39()
            __parser.AddParsedSubObject(__ctrl9)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Dim __ctrl10 As HtmlInputHidden = Me.__BuildControl__control40()
            __parser.AddParsedSubObject(__ctrl10)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Dim __ctrl11 As HtmlInputHidden = Me.__BuildControl__control41()
            __parser.AddParsedSubObject(__ctrl11)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Dim __ctrl12 As HtmlInputHidden = Me.__BuildControl__control42()
            __parser.AddParsedSubObject(__ctrl12)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Dim __ctrl13 As HtmlInputHidden = Me.__BuildControl__control43()
            __parser.AddParsedSubObject(__ctrl13)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                " & vbCrLf & "                            </td>" & vbCrLf & "                            <td style=""width: 15%;"">" & vbCrLf & "                                "))
            Dim __ctrl14 As HtmlInputText = Me.__BuildControl__control44()
            __parser.AddParsedSubObject(__ctrl14)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Dim __ctrl15 As HtmlInputHidden = Me.__BuildControl__control45()
            __parser.AddParsedSubObject(__ctrl15)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Dim __ctrl16 As HtmlInputHidden = Me.__BuildControl__control46()
            __parser.AddParsedSubObject(__ctrl16)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td style=""width: 4%;text-align:right"">" & vbCrLf & "                                "))
            Dim __ctrl17 As ImageButton = Me.__BuildControl__control47()
            __parser.AddParsedSubObject(__ctrl17)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td style=""width: 6%;"">" & vbCrLf & "                                "))
            Dim __ctrl18 As HtmlInputHidden = Me.__BuildControl__control48()
            __parser.AddParsedSubObject(__ctrl18)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            Dim __ctrl19 As ImageButton = Me.__BuildControl__control49()
            __parser.AddParsedSubObject(__ctrl19)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                " & vbCrLf & "                            </td>" & vbCrLf & "                        </tr>" & vbCrLf & "                        </tbody>" & vbCrLf & "                        </table>" & vbCrLf & "                    "))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControlRptProcedReq() As Repeater
            Dim __ctrl As Repeater = New Repeater()
            Me.RptProcedReq = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control5))
            __ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control6))
            __ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control26))
            __ctrl.ID = "RptProcedReq"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control50(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(2026, 1464, True))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control52() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(3, 2)
            __ctrl.TemplateControl = Me
            __ctrl.SetStaticString(0, vbCrLf & "                        <tr class=""TableData"">" & vbCrLf & "                            <td style=""width: 4%;text-align:center"">" & vbCrLf & "                                ")
            __ctrl.SetStaticString(1, vbCrLf & "                            </td>" & vbCrLf & "                            <td style=""width: 24%;"">" & vbCrLf & "                                ")
            __ctrl.SetStaticString(2, vbCrLf & "                                ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control52
            Return __ctrl
        End Function

        Public Sub __DataBind__control52(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(Container.DataItem("Slno"), CultureInfo.CurrentCulture))
            target.SetDataBoundString(1, Convert.ToString(Container.DataItem("CBC_SLNO"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control53() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidCbcSlNo"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control53
            Return __ctrl
        End Function

        Public Sub __DataBinding__control53(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("CBC_SLNO"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control54() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            __ctrl.TemplateControl = Me
            __ctrl.SetStaticString(0, vbCrLf & "                            </td>" & vbCrLf & "                            <td style=""width: 24%;white-space:normal;"">" & vbCrLf & "                                ")
            __ctrl.SetStaticString(1, vbCrLf & "                                ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control54
            Return __ctrl
        End Function

        Public Sub __DataBind__control54(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("CBC_CALLEDPERSON"), CultureInfo.CurrentCulture)))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control55() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            __ctrl.ID = "hdncalledPerson"
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control55
            Return __ctrl
        End Function

        Public Sub __DataBinding__control55(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("CBC_CALLEDPERSON"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control56() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            __ctrl.TemplateControl = Me
            __ctrl.SetStaticString(0, vbCrLf & "                            </td>" & vbCrLf & "                            <td style=""width: 20%;"">" & vbCrLf & "                                ")
            __ctrl.SetStaticString(1, vbCrLf & "                                ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control56
            Return __ctrl
        End Function

        Public Sub __DataBind__control56(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, Convert.ToString(Format(Container.DataItem("CBD_CALLEDDATE"), "dd/MM/yyyy hh:mm tt"), CultureInfo.CurrentCulture))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control57() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            __ctrl.ID = "hdncalledDate"
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control57
            Return __ctrl
        End Function

        Public Sub __DataBinding__control57(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Format(Container.DataItem("CBD_CALLEDDATE"), "dd/MM/yyyy hh:mm tt"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control58() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
            __ctrl.TemplateControl = Me
            __ctrl.SetStaticString(0, vbCrLf & "                            </td>" & vbCrLf & "                            <td style=""width: 24%;white-space: normal"">" & vbCrLf & "                                ")
            __ctrl.SetStaticString(1, vbCrLf & "                                ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control58
            Return __ctrl
        End Function

        Public Sub __DataBind__control58(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.SetDataBoundString(0, HttpUtility.HtmlEncode(Convert.ToString(Container.DataItem("CBC_CALLEDREASON"), CultureInfo.CurrentCulture)))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control59() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            __ctrl.ID = "hdnCalledReason"
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control59
            Return __ctrl
        End Function

        Public Sub __DataBinding__control59(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("CBC_CALLEDREASON"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control60() As ImageButton
            Dim __ctrl As ImageButton = New ImageButton()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ImageUrl = "../Img/Edit.png"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 0px;margin-top:1px")
            __ctrl.CommandName = "ViewRow"
            __ctrl.CssClass = "NewButton"
            __ctrl.ID = "imgView"
            __ctrl.ToolTip = "Edit Item"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control60
            Return __ctrl
        End Function

        Public Sub __DataBinding__control60(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As ImageButton = CType(sender, ImageButton)
            Dim Container As RepeaterItem = CType(target.BindingContainer, RepeaterItem)
            target.CommandArgument = Convert.ToString(Container.DataItem("CBC_SLNO"), CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control51(ByVal __ctrl As Control)
            Dim __ctrl1 As DataBoundLiteralControl = Me.__BuildControl__control52()
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(__ctrl1)
            Dim __ctrl2 As HtmlInputHidden = Me.__BuildControl__control53()
            __parser.AddParsedSubObject(__ctrl2)
            Dim __ctrl3 As DataBoundLiteralControl = Me.__BuildControl__control54()
            __parser.AddParsedSubObject(__ctrl3)
            Dim __ctrl4 As HtmlInputHidden = Me.__BuildControl__control55()
            __parser.AddParsedSubObject(__ctrl4)
            Dim __ctrl5 As DataBoundLiteralControl = Me.__BuildControl__control56()
            __parser.AddParsedSubObject(__ctrl5)
            Dim __ctrl6 As HtmlInputHidden = Me.__BuildControl__control57()
            __parser.AddParsedSubObject(__ctrl6)
            Dim __ctrl7 As DataBoundLiteralControl = Me.__BuildControl__control58()
            __parser.AddParsedSubObject(__ctrl7)
            Dim __ctrl8 As HtmlInputHidden = Me.__BuildControl__control59()
            __parser.AddParsedSubObject(__ctrl8)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td style=""width: 3%;"">" & vbCrLf & "                                "))
            Dim __ctrl9 As ImageButton = Me.__BuildControl__control60()
            __parser.AddParsedSubObject(__ctrl9)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                " & vbCrLf & "                            </td>" & vbCrLf & "                        </tr>" & vbCrLf & "                    "))
        End Sub

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control61(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                     </tbody>" & vbCrLf & "                        </table>" & vbCrLf & "                    "))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControlRptItemDetails() As Repeater
            Dim __ctrl As Repeater = New Repeater()
            Me.RptItemDetails = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control50))
            __ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control51))
            __ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control61))
            __ctrl.ID = "RptItemDetails"
            __ctrl.Visible = False
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control4(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(3490, 512, True))
            Dim __ctrl1 As HtmlInputText = Me.__BuildControltxtDocName()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim __ctrl2 As HtmlInputHidden = Me.__BuildControlHidDocCode()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4002, 318, True))
            Dim __ctrl3 As HtmlInputHidden = Me.__BuildControlhdnHoCode()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Dim __ctrl4 As HtmlInputText = Me.__BuildControlTxtCalledDateTime()
            __parser.AddParsedSubObject(__ctrl4)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                   " & vbCrLf & "                </td>" & vbCrLf & "                     <td style="""">" & vbCrLf & "                <div class=""bedshift_popup_lft"">" & vbCrLf & "                    "))
            Dim __ctrl5 As HtmlGenericControl = Me.__BuildControlRqstNoConatiner()
            __parser.AddParsedSubObject(__ctrl5)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(4320, 346, True))
            Dim __ctrl6 As HtmlTextArea = Me.__BuildControltxtRemarks()
            __parser.AddParsedSubObject(__ctrl6)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                </td>" & vbCrLf & "                <td style=""width:22%"">" & vbCrLf & "                "))
            Dim __ctrl7 As HtmlInputHidden = Me.__BuildControlhdnChanged()
            __parser.AddParsedSubObject(__ctrl7)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Dim __ctrl8 As HtmlInputHidden = Me.__BuildControlhdnMode()
            __parser.AddParsedSubObject(__ctrl8)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Dim __ctrl9 As HtmlInputHidden = Me.__BuildControlHidPrevReqNo()
            __parser.AddParsedSubObject(__ctrl9)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Dim __ctrl10 As HtmlInputHidden = Me.__BuildControlhdnErx()
            __parser.AddParsedSubObject(__ctrl10)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Dim __ctrl11 As HtmlInputHidden = Me.__BuildControlhdnedit()
            __parser.AddParsedSubObject(__ctrl11)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </td>" & vbCrLf & "                </tr>" & vbCrLf & "                </table>" & vbCrLf & "                </div>" & vbCrLf & "                <div id=""Rptprocedreqdiv"" style=""width:100%;margin-left:.5%"">" & vbCrLf & "                "))
            Dim __ctrl12 As Repeater = Me.__BuildControlRptProcedReq()
            __parser.AddParsedSubObject(__ctrl12)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </div>" & vbCrLf & "                <div id=""RptitemDetails"" style=""width:100%;margin-left:.5%"">" & vbCrLf & "                "))
            Dim __ctrl13 As Repeater = Me.__BuildControlRptItemDetails()
            __parser.AddParsedSubObject(__ctrl13)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </div>" & vbCrLf & "        "))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControlUpdatePanel2() As UpdatePanel
            Dim __ctrl As UpdatePanel = New UpdatePanel()
            Me.UpdatePanel2 = __ctrl
            __ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control4))
            __ctrl.ID = "UpdatePanel2"
            ' Mono's UpdatePanel is no IAttributeAccessor: the cast aborts the server process there
            If TypeOf __ctrl Is IAttributeAccessor Then CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width:100%;height:100%;")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlbtnView() As Button
            Dim __ctrl As Button = New Button()
            Me.btnView = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "btnView"
            __ctrl.Text = "View Previous"
            __ctrl.CssClass = "NewButton"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 5px;margin-left:50%")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlbtSave() As Button
            Dim __ctrl As Button = New Button()
            Me.btSave = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "btSave"
            __ctrl.Text = "Save [Alt+S]"
            __ctrl.CssClass = "NewButton"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 5px; ")
            __ctrl.UseSubmitBehavior = False
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlbtBack() As Button
            Dim __ctrl As Button = New Button()
            Me.btBack = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "btBack"
            __ctrl.Text = "    Back    "
            __ctrl.CssClass = "NewButton"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 5px;")
            __ctrl.UseSubmitBehavior = False
            __ctrl.Visible = False
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlbtndummy() As Button
            Dim __ctrl As Button = New Button()
            Me.btndummy = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            __ctrl.ID = "btndummy"
            __ctrl.Text = "Dummy"
            __ctrl.CssClass = "NewButton"
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 5px;" & vbCrLf & "                        height: 37px; width: 100px; display: none;")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control62(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                     <table width=""98%"" border=""0"" cellspacing=""0"" cellpadding=""2"" style=""height: 100%;"">" & vbCrLf & "                     <tr>" & vbCrLf & "                     <td style=""text-align: right"">" & vbCrLf & "                    "))
            Dim __ctrl1 As Button = Me.__BuildControlbtnView()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Dim __ctrl2 As Button = Me.__BuildControlbtSave()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Dim __ctrl3 As Button = Me.__BuildControlbtBack()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                      <input name=""CloseButton"" type=""button"" class=""NewButton"" id=""CloseButton"" value=""Close [Alt+D]""" & vbCrLf & "                        style=""padding: 5px; "">" & vbCrLf & "                    "))
            Dim __ctrl4 As Button = Me.__BuildControlbtndummy()
            __parser.AddParsedSubObject(__ctrl4)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </td>" & vbCrLf & "                        </tr>" & vbCrLf & "                        </table>" & vbCrLf & "                      "))
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control64() As AsyncPostBackTrigger
            Dim __ctrl As AsyncPostBackTrigger = New AsyncPostBackTrigger()
            __ctrl.ControlID = "btSave"
            __ctrl.EventName = "Click"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control65() As AsyncPostBackTrigger
            Dim __ctrl As AsyncPostBackTrigger = New AsyncPostBackTrigger()
            __ctrl.ControlID = "btnView"
            __ctrl.EventName = "Click"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control66() As AsyncPostBackTrigger
            Dim __ctrl As AsyncPostBackTrigger = New AsyncPostBackTrigger()
            __ctrl.ControlID = "btBack"
            __ctrl.EventName = "Click"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control63(ByVal __ctrl As UpdatePanelTriggerCollection)
            Dim __ctrl1 As AsyncPostBackTrigger = Me.__BuildControl__control64()
            __ctrl.Add(__ctrl1)
            Dim __ctrl2 As AsyncPostBackTrigger = Me.__BuildControl__control65()
            __ctrl.Add(__ctrl2)
            Dim __ctrl3 As AsyncPostBackTrigger = Me.__BuildControl__control66()
            __ctrl.Add(__ctrl3)
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControlUpdatePanel3() As UpdatePanel
            Dim __ctrl As UpdatePanel = New UpdatePanel()
            Me.UpdatePanel3 = __ctrl
            __ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control62))
            __ctrl.ID = "UpdatePanel3"
            ' Mono's UpdatePanel is no IAttributeAccessor: the cast aborts the server process there
            If TypeOf __ctrl Is IAttributeAccessor Then CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width:100%;height:100%;")
            Me.__BuildControl__control63(__ctrl.Triggers)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlProcedureRequest() As HtmlForm
            Dim __ctrl As HtmlForm = New HtmlForm()
            Me.ProcedureRequest = __ctrl
            __ctrl.ID = "ProcedureRequest"
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Dim __ctrl1 As ScriptManager = Me.__BuildControlScriptManager1()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div id=""SummaryDiv"" style=""width:99%;padding:0px;margin-top: 39px;margin-left: 5px;border-style: double;overflow:hidden"">" & vbCrLf & "        "))
            Dim __ctrl2 As HtmlInputHidden = Me.__BuildControlHidMinTime()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            Dim __ctrl3 As UpdateProgress = Me.__BuildControldivLoadMessage()
            __parser.AddParsedSubObject(__ctrl3)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div id=""divMessage"" class=""divNormalMessage"" style=""display:none"">" & vbCrLf & "        </div>" & vbCrLf & "        <div id=""reasondialog"" style=""display: none;"">" & vbCrLf & "            "))
            Dim __ctrl4 As HtmlTextArea = Me.__BuildControlreasontxt()
            __parser.AddParsedSubObject(__ctrl4)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            Dim __ctrl5 As HtmlInputSubmit = Me.__BuildControlbtnSubmit()
            __parser.AddParsedSubObject(__ctrl5)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        </div>" & vbCrLf & "        "))
            Dim __ctrl6 As HtmlInputHidden = Me.__BuildControlhidreason()
            __parser.AddParsedSubObject(__ctrl6)
            __parser.AddParsedSubObject(New LiteralControl("        " & vbCrLf & "        "))
            Dim __ctrl7 As UpdatePanel = Me.__BuildControlUpdatePanel1()
            __parser.AddParsedSubObject(__ctrl7)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div class=""Clear"">" & vbCrLf & "        </div>" & vbCrLf & "        " & vbCrLf & "        "))
            Dim __ctrl8 As UpdatePanel = Me.__BuildControlUpdatePanel2()
            __parser.AddParsedSubObject(__ctrl8)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "       " & vbCrLf & "                <div style=""position: fixed; bottom: 2px; left: 0px; width: 98%; padding: 10px;background-color: #f1f1f1;""" & vbCrLf & "                    id=""divFooterTools""  class=""LGShadow"">" & vbCrLf & "                     "))
            Dim __ctrl9 As UpdatePanel = Me.__BuildControlUpdatePanel3()
            __parser.AddParsedSubObject(__ctrl9)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </div>" & vbCrLf & "         " & vbCrLf & "    </div>" & vbCrLf & "     <div id=""divSaveMessage"" style="""">" & vbCrLf & "        Data Saved.</div>" & vbCrLf & "    <!--SummaryDiv""-->" & vbCrLf & "    "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControlTree(ByVal __ctrl As casualty_codeblueentry_aspx)
            Me.InitializeCulture()
            Dim __ctrl1 As HtmlForm = Me.__BuildControlProcedureRequest()
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(__ctrl1)
            __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__Render__control1))
        End Sub

        Private Sub __Render__control1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
            Me.WriteUTF8ResourceString(__w, 4666, 13820, True)
            __w.Write(System.Web.HttpUtility.HtmlEncode(Request("VisitDate")))
            Me.WriteUTF8ResourceString(__w, 18486, 5852, True)
            parameterContainer.Controls(0).RenderControl(__w)
            __w.Write(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf)
        End Sub

        <DebuggerNonUserCode()> _
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            Me.Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()> _
        Public Overrides Function GetTypeHashCode() As Integer
            Return 2056219230
        End Function

        <DebuggerNonUserCode()> _
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
