Imports System.Data
Imports System.Linq
Imports System.Reflection
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls
Imports Cylaza.Mediware.CAS.Core
Imports Cylaza.Mediware.CAS.Domain

Partial Class Casualty_CodeBlueEntry
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState


    ''' <summary>
    ''' Records code blue calls for one patient visit, taken from the Pt_No and VisitNo query
    ''' values: a header (called person, called date and time, reason) plus a list of attending
    ''' staff rows, each with a department, a staff type of D, N or O, the staff member and an
    ''' arrival time. The attendance list is kept in the RptProcedReq repeater. On each row command,
    ''' the rows are read back from the hidden fields of the rendered items into a DataTable, the
    ''' add, edit or delete is applied, and the repeater is rebound; its footer serves as the entry
    ''' row. RptItemDetails lists earlier calls for the visit, and ViewRow reloads one of them for
    ''' editing by setting Div_CBNo and hdnedit to "E". SaveProcedure turns the header and every
    ''' row, with its Saved, Edited and Removed flags, into DTOs for CACodeBlueBLL. Most postbacks
    ''' queue the client DrawPicker and SetDateTimePicker scripts again.
    ''' </summary>
    Dim _DtDoct As New DataTable
    Dim _DtLab As New DataTable
    Dim _DtCont As New DataTable
    Dim _DtCommnProc As New DataTable
    Dim _SaveEdit As Boolean = False
    Dim _ItemEdit As Boolean = False
    ''' <summary>
    ''' Shared helper used by Page_Load; the other handlers create their own local GenFunction.
    ''' </summary>
    Dim _genfun As New GenFunction
    Private _PatProcBll As IPProcRequestBLL = New IPProcRequestBLL()
    Public Timeval As String = ""

    ''' <summary>
    ''' Staff for the entry row's look-up: doctors (ScriptCode "D"), nurses ("N") or both
    ''' </summary>
    <System.Web.Services.WebMethod()> _
    Public Shared Function GetStaff(ByVal prefixText As String, ByVal ScriptCode As String) As Object
        ' Page method called from client script, so it is Shared and cannot touch the page's
        ' controls; it returns whatever DoctorBLL.GetStaff yields for the typed prefix and script
        ' code.
        Return New DoctorBLL().GetStaff(prefixText, ScriptCode)
    End Function

    ''' <summary>
    ''' Departments for the entry row's look-up
    ''' </summary>
    <System.Web.Services.WebMethod()> _
    Public Shared Function GetDepartment(ByVal prefixText As String) As Object
        ' Page method like GetStaff; the department look-up result comes straight from
        ' IPProcRequestBLL.
        Return New IPProcRequestBLL().GetDepartment(prefixText)
    End Function

    ''' <summary>
    ''' Binds both repeaters. With no code blue number, the attendance repeater gets an empty table
    ''' that has only the column schema, so it shows no rows and only the header and footer entry
    ''' row. With a number, the table from the BLL replaces that schema as a whole, so the BLL
    ''' result must carry the columns the item template binds.
    ''' </summary>
    Private Sub FillRepeater(Optional ByVal _codeBlueNo As String = "")

        Dim _codeBluebll As CACodeBlueBLL = New CACodeBlueBLL()
        Dim _obj As New DataTable
        _obj.Columns.Add("SlNo")
        _obj.Columns.Add("CBC_SLNO")
        _obj.Columns.Add("CBN_ORDER")
        _obj.Columns.Add("Department")
        _obj.Columns.Add("DP_CODE")
        _obj.Columns.Add("CBC_ATTENDTYPE")
        _obj.Columns.Add("CBC_ATTENDDOCODE")
        _obj.Columns.Add("StaffName")
        _obj.Columns.Add("StaffCode")
        _obj.Columns.Add("CBC_ATTENDNRSLNO")
        _obj.Columns.Add("CBD_ATTENDTIME")
        _obj.Columns.Add("AttendTime")
        _obj.Columns.Add("CBC_ATTENDPERSON")
        _obj.Columns.Add("Removed")
        _obj.Columns.Add("Saved")
        _obj.Columns.Add("Edited")
        _obj.Columns.Add("ItemSlno")

        ' An empty number means a new call and keeps the empty list.
        If _codeBlueNo <> "" Then
            _obj = _codeBluebll.GetCodeBlueDataByCodeBlueSlNo(_codeBlueNo)
        End If

        RptProcedReq.DataSource = _obj
        RptProcedReq.DataBind()

        Dim _obj2 As New DataTable
        _obj2.Columns.Add("Slno")
        _obj2.Columns.Add("CBC_SLNO")
        _obj2.Columns.Add("CBC_CALLEDPERSON")
        _obj2.Columns.Add("CBD_CALLEDDATE")
        _obj2.Columns.Add("CBC_CALLEDREASON")

        ' The history list is reloaded on every call, whether or not a number was given, for the
        ' patient and visit in the query string. The BLL table replaces the locally built one.
        _obj2 = _codeBluebll.GetCodeBlueDataByPatientNoandVscSlNo(Request("Pt_No"), Request("VisitNo"))
        RptItemDetails.DataSource = _obj2
        RptItemDetails.DataBind()

    End Sub

    ''' <summary>
    ''' To save Code Blue Request
    ''' </summary>
    Private Sub SaveProcedure()
        ' Saves the current call. It checks the header, then walks every repeater item, removed
        ' ones included, converting each into a detail DTO. Any failing row aborts the whole save
        ' before the BLL is called.
        Dim _codeBluedto As New CACodeBlueDto()
        Dim _codeBluebll As New CACodeBlueBLL()
        Dim _genFunc As New GenFunction()
        Dim _dt As New DataTable()
        Dim _alEdited As New ArrayList
        Dim _alRemoved As New ArrayList
        Dim _alSaved As New ArrayList

        Dim _reason As String = hidreason.Value
        Dim _genFuncSave As New GenFunction


        Try


            ' The checks run in this order: called person, date text, at least one row, then a
            ' parseable date. Each failure shows a warning, redraws the picker and returns.
            If txtDocName.Value = "" Then
                _genFunc.RunScript(Me, "ShowError('Warning','Please Enter The Called Person');")
                txtDocName.Focus()
                _genFunc.RunScript(Me, "DrawPicker();")
                Exit Sub
            End If

            If TxtCalledDateTime.Value = "" Then
                _genFunc.RunScript(Me, "ShowError('Warning','Please Enter Called Date & Time');")
                TxtCalledDateTime.Focus()
                _genFunc.RunScript(Me, "DrawPicker();")
                Exit Sub
            End If

            ' Items counts only data items, not the header or footer. Values typed into the footer
            ' but never added with AddRow do not count.
            If (RptProcedReq.Items.Count = 0) Then
                _genFunc.RunScript(Me, "ShowError('Warning','Please add staff details');")
                ' The repeater's last child is taken as the footer item, and its first control is
                ' where the entry row's department box is found.
                CType(RptProcedReq.Controls.Item(RptProcedReq.Controls.Count - 1).Controls(0).FindControl("TxtDepartmentlist"), HtmlInputText).Focus()
                _genFunc.RunScript(Me, "DrawPicker();")
                Exit Sub
            End If

            ' The doctor code comes from the DoCode query value, not from the form.
            _codeBluedto.DO_CODE = Request("DoCode")
            Dim _calldate As New DateTime
            ' The text must match "dd/MM/yyyy hh:mm tt" exactly. The parsed value is also the base
            ' date for every row's arrival time.
            If Not _genFunc.ConvertToDate(TxtCalledDateTime.Value, _calldate, "dd/MM/yyyy hh:mm tt") Then
                _genFunc.RunScript(Me, "ShowError('Warning','Please Enter Called Date & Time');")
                TxtCalledDateTime.Focus()
                _genFunc.RunScript(Me, "DrawPicker();")
                Exit Sub
            End If

            _codeBluedto.CBD_CALLEDDATE = _calldate
            _codeBluedto.CBC_CALLEDPERSON = txtDocName.Value
            _codeBluedto.PT_NO = Request("Pt_No")
            _codeBluedto.CBC_CALLEDREASON = txtRemarks.Value
            _codeBluedto.VSC_SLNO = Request("VisitNo")

            ' Both session values must exist. Calling ToString on a missing one throws, and the
            ' catch then reports "Procedure Request Not Saved".
            _codeBluedto.UserCode = Session("UserCode").ToString()
            _codeBluedto.MultiHospitalCode = Session("HoCode").ToString()

            Dim _listDetails As List(Of CACodeBlueDetDto) = New List(Of CACodeBlueDetDto)
            ' Fallback display order by position, starting at 1 and counting every row, removed
            ' ones included.
            Dim _listLoop As Integer = 1
            With RptProcedReq
                For i As Integer = 0 To RptProcedReq.Items.Count - 1
                    Dim _codeBlueDetdto As New CACodeBlueDetDto()

                    _codeBlueDetdto.DP_CODE = (CType(.Items.Item(i).FindControl("hidDepartmentCode"), HtmlInputHidden)).Value
                    ' The staff type decides which one of the three attendance fields carries the
                    ' identity: doctor code for D, nurse serial for N, free-text person for O. The
                    ' other two are blanked. Any other type leaves all three at the DTO's
                    ' defaults.
                    _codeBlueDetdto.CBC_ATTENDTYPE = (CType(.Items.Item(i).FindControl("hidStaffTypeCode"), HtmlInputHidden)).Value
                    Dim _selectvalue As String = (CType(.Items.Item(i).FindControl("hidStaffTypeCode"), HtmlInputHidden)).Value
                    If _selectvalue = "D" Then
                        _codeBlueDetdto.CBC_ATTENDDOCODE = (CType(.Items.Item(i).FindControl("hidDoctorStaffCod"), HtmlInputHidden)).Value
                        _codeBlueDetdto.CBC_ATTENDNRSLNO = ""
                        _codeBlueDetdto.CBC_ATTENDPERSON = ""
                    ElseIf _selectvalue = "N" Then
                        _codeBlueDetdto.CBC_ATTENDDOCODE = ""
                        _codeBlueDetdto.CBC_ATTENDNRSLNO = (CType(.Items.Item(i).FindControl("hidNurseStaffCod"), HtmlInputHidden)).Value
                        _codeBlueDetdto.CBC_ATTENDPERSON = ""
                    ElseIf _selectvalue = "O" Then
                        _codeBlueDetdto.CBC_ATTENDDOCODE = ""
                        _codeBlueDetdto.CBC_ATTENDNRSLNO = ""
                        _codeBlueDetdto.CBC_ATTENDPERSON = (CType(.Items.Item(i).FindControl("hidStaff"), HtmlInputHidden)).Value
                    End If

                    Dim _time As String = (CType(.Items.Item(i).FindControl("hidArrivedTime"), HtmlInputHidden)).Value
                    Dim _arrivedTime As New DateTime
                    If _genFunc.ConvertToTime(_time, _arrivedTime, "hh:mm tt") Then

                    End If

                    ' The arrival is built from the call's short date string plus the row's time
                    ' text, parsed by CDate. Text that cannot be parsed throws into the catch.
                    _arrivedTime = CDate(_calldate.ToShortDateString & " " & _time)
                    ' A morning arrival for an evening call is on the next day
                    If _calldate.Hour >= 12 AndAlso _arrivedTime.Hour < 12 Then
                        _arrivedTime = _arrivedTime.AddDays(1)
                    End If


                    ' Both this check and the next test the same condition; only the message
                    ' differs, depending on whether an existing call is being edited (hdnedit
                    ' "E").
                    If hdnedit.Value = "E" AndAlso _calldate > _arrivedTime Then
                        _genFunc.RunScript(Me, "ShowError('Warning','Called Date & Time must be Less than  Arrived Time');")
                        TxtCalledDateTime.Focus()
                        _genFunc.RunScript(Me, "DrawPicker();")
                        Exit Sub
                    End If

                    If _calldate > _arrivedTime Then
                        _genFunc.RunScript(Me, "ShowError('Warning','Arrived time must be greater than called time');")
                        TxtCalledDateTime.Focus()
                        _genFunc.RunScript(Me, "DrawPicker();")
                        Exit Sub
                    End If

                    _codeBlueDetdto.CBD_ATTENDTIME = _arrivedTime
                    ' Saved rows carry their stored order. New rows get their position instead,
                    ' for example the third row gets 3.
                    If (CType(.Items.Item(i).FindControl("hidOrderNo"), HtmlInputHidden)).Value <> "" Then
                        _codeBlueDetdto.CBN_ORDER = CDec(CType(.Items.Item(i).FindControl("hidOrderNo"), HtmlInputHidden).Value)
                    Else
                        _codeBlueDetdto.CBN_ORDER = _listLoop
                    End If

                    _listLoop += 1
                    ' The hidden flag text is compared with a number, so it must be numeric text.
                    ' Empty text fails the conversion and ends in the catch.
                    _codeBlueDetdto.IsEdited = IIf(CType(.Items.Item(i).FindControl("hidEdited"), HtmlInputHidden).Value = 1, True, False)
                    _codeBlueDetdto.IsRemoved = IIf(CType(.Items.Item(i).FindControl("hidRemoved"), HtmlInputHidden).Value = 1, True, False)
                    ' Any value other than 0 counts as saved.
                    _codeBlueDetdto.IsSaved = IIf(CType(.Items.Item(i).FindControl("hidSaved"), HtmlInputHidden).Value = 0, False, True)
                    ' Only edited or removed rows get the call's serial from Div_CBNo, which
                    ' ViewRow fills. For a new call it is empty.
                    If _codeBlueDetdto.IsEdited Or _codeBlueDetdto.IsRemoved Then
                        _codeBlueDetdto.CBC_SLNO = Div_CBNo.InnerText
                    End If
                    If _codeBlueDetdto.IsEdited Then
                        ' These ArrayLists serve only as counters of flagged rows.
                        _alEdited.Add(1)
                    End If
                    If _codeBlueDetdto.IsRemoved Then
                        _alRemoved.Add(1)
                    End If
                    If _codeBlueDetdto.IsSaved Then
                        _alSaved.Add(1)
                    End If
                    _listDetails.Add(_codeBlueDetdto)
                Next
            End With

            If _alEdited.Count > 0 Then
                _codeBluedto.IsEdited = True
                ' Whatever the branch, the header serial is always Div_CBNo.
                _codeBluedto.CBC_SLNO = Div_CBNo.InnerText
            Else
                _codeBluedto.IsEdited = False
                _codeBluedto.CBC_SLNO = Div_CBNo.InnerText
            End If
            ' The IsEdited value that reaches the BLL is decided here, from hdnedit alone. The
            ' value set from the row flags just above is replaced.
            If hdnedit.Value = "E" Then
                _codeBluedto.IsEdited = True
            Else
                _codeBluedto.IsEdited = False
            End If

            If _alRemoved.Count > 0 Then
                _codeBluedto.IsRemoved = True
                _codeBluedto.CBC_SLNO = Div_CBNo.InnerText

            Else
                _codeBluedto.IsRemoved = False
                _codeBluedto.CBC_SLNO = Div_CBNo.InnerText

            End If
            ' IsSaved is set only when at least one row is already saved; otherwise it keeps the
            ' DTO's default.
            If _alSaved.Count > 0 Then
                _codeBluedto.IsSaved = True
                _codeBluedto.CBC_SLNO = Div_CBNo.InnerText

            End If

            ' The BLL receives the header and all detail rows together and reports success as a
            ' Boolean.
            Dim _blnIsSaved As Boolean = _codeBluebll.SaveCodeBlueCall(_codeBluedto, _listDetails)

            ' On success the form returns to new-entry state: an empty row list, a refreshed
            ' history, no edit mode and no serial, and the called person reset to the session user
            ' name.
            If _blnIsSaved Then
                _genFuncSave.RunScript(Me, "ShowSuccess();")
                FillRepeater()
                hdnedit.Value = ""
                Div_CBNo.InnerText = ""
                TxtCalledDateTime.Value = ""
                txtRemarks.Value = ""
                btSave.Enabled = True
                txtDocName.Value = HttpContext.Current.Session("UserName")
            Else
                ShowMessage("Procedure Request Not Saved", True)
                btSave.Enabled = True
                txtDocName.Value = HttpContext.Current.Session("UserName")
            End If
            ' This is reached only after a save attempt, not after a validation exit. Page_Load
            ' sets the field to "1" on every postback.
            hdnChanged.Value = "0"
        Catch ex As Exception
            ' Logs the method name, the exception message and the raw URL; the user sees only the
            ' generic message.
            _genFunc.AddToLogFile("Method : " & MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex)
            ShowMessage("Procedure Request Not Saved", True)
            btSave.Enabled = True
        End Try

    End Sub

    ''' <summary>
    ''' Builds a jQuery script for the message div. An empty message clears and hides the div.
    ''' Otherwise the text is set as its HTML and shown, and with bAutoHide it fades out after 6000
    ''' ms.
    ''' </summary>
    Private Sub ShowMessage(ByVal sMessage As String, Optional ByVal bAutoHide As Boolean = True)
        Dim _genfun As New GenFunction()
        Dim sScript As String
        If sMessage = "" Then
            sScript = "$('#divMessage').html('').hide();"
        Else
            sScript = "$('#divMessage').html('" & sMessage & "');" & "$('#divMessage').show();"
            If bAutoHide Then
                sScript = sScript & "$('#divMessage').delay(6000).fadeOut('slow');"
            End If
        End If
        _genfun.RunScript(Me, sScript)
    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' These fields are enabled again on every load. btnView's handler runs after Load and
        ' disables them, so the disabling lasts for that one response only.
        txtRemarks.Disabled = False
        TxtCalledDateTime.Disabled = False
        Dim _docbll As New DoctorBLL()
        ' The session check runs before any other work on the page.
        _genfun.CheckSession()
        If Not IsPostBack Then
            ' First load: an empty row list and the visit's history, with the called person
            ' defaulting to the logged-in user's name.
            FillRepeater()
            hidreason.Value = ""
            txtDocName.Value = HttpContext.Current.Session("UserName")

        Else
            ' Every postback marks the form as changed; a completed save attempt sets it back to
            ' "0".
            hdnChanged.Value = "1"

        End If

        _genfun.RunScript(Me, "DrawPicker();")
        Dim _timeStr As String = ""
        Dim _time As New Date

        ' HidMinTime is derived from the called date's time before SetDateTimePicker is queued.
        ' Example: "12/01/2020 09:30 PM" gives "09:30 PM". If parsing fails, _time keeps its
        ' default midnight and the result is "12:00 AM".
        If TxtCalledDateTime.Value <> "" Then
            If _genfun.ConvertToDate(TxtCalledDateTime.Value, _time, "dd/MM/yyyy hh:mm tt") Then
            End If

            HidMinTime.Value = _time.ToString("hh:mm tt")
            _genfun.RunScript(Me, "SetDateTimePicker()")


        Else
            ' With no called date the value is "00:00", which is not in the "hh:mm tt" form used
            ' above.
            HidMinTime.Value = "00:00"

            _genfun.RunScript(Me, "SetDateTimePicker()")
        End If

        _genfun.RunScript(Me, "DrawPicker()")

        ' The request-number container is hidden on every load.
        RqstNoConatiner.Visible = False
    End Sub


    ''' <summary>
    ''' Handles the row commands. AddRow and DeleteRow rebuild the list from the hidden fields of
    ''' each rendered item and rebind it. EditRow and ClearItem only change the footer entry row.
    ''' </summary>
    Protected Sub RptProcedReq_ItemCommand(ByVal source As Object, ByVal e As System.Web.UI.WebControls.RepeaterCommandEventArgs) Handles RptProcedReq.ItemCommand
        Dim _objdt As New Data.DataTable()
        Dim _drobj As Data.DataRow
        Dim _sln As Integer = 0
        Dim _ItemSlno As Integer = 0
        Dim _blnAdded As Boolean = False
        Dim _genfun As New GenFunction
        ' Same row shape as FillRepeater, except that the staff name is split into doctorName and
        ' NurseName.
        _objdt.Columns.Add("SlNo")
        _objdt.Columns.Add("CBC_SLNO")
        _objdt.Columns.Add("CBN_ORDER")
        _objdt.Columns.Add("Department")
        _objdt.Columns.Add("DP_CODE")
        _objdt.Columns.Add("CBC_ATTENDTYPE")
        _objdt.Columns.Add("CBC_ATTENDDOCODE")
        _objdt.Columns.Add("doctorName")
        _objdt.Columns.Add("NurseName")
        _objdt.Columns.Add("StaffCode")
        _objdt.Columns.Add("CBC_ATTENDNRSLNO")
        _objdt.Columns.Add("CBD_ATTENDTIME")
        _objdt.Columns.Add("AttendTime")
        _objdt.Columns.Add("CBC_ATTENDPERSON")
        _objdt.Columns.Add("Removed")
        _objdt.Columns.Add("Saved")
        _objdt.Columns.Add("Edited")
        _objdt.Columns.Add("ItemSlno")

        ' Queued for every command, including the early exits below.
        _genfun.RunScript(Me, "DrawPicker();")
        Select Case e.CommandName
            Case Is = "AddRow"
                Dim _ctlTarget As Control
                ' The footer entry row holds the values being added or, after EditRow, the row
                ' being changed.
                _ctlTarget = RptProcedReq.Controls.Item(RptProcedReq.Controls.Count - 1).Controls(0)
                _genfun.RunScript(Me, "SetDateTimePicker()")

                'insert data part 

                If CType(_ctlTarget.FindControl("TxtDepartmentlist"), HtmlInputText).Value = "" Then
                    _genfun.RunScript(Me, "ShowError('Warning','Department cannot be blank');")
                    CType(_ctlTarget.FindControl("TxtDepartmentlist"), HtmlInputText).Focus()
                    _genfun.RunScript(Me, "SetDateTimePicker()")
                    _genfun.RunScript(Me, "DrawPicker();")
                    Exit Sub
                End If

                ' The hidden department is filled only when a department is picked from the
                ' look-up. Typed text without a pick is rejected as invalid.
                If CType(_ctlTarget.FindControl("TxtFootDepartmentlist"), HtmlInputHidden).Value = "" Then
                    _genfun.RunScript(Me, "ShowError('Warning','Invalid Department');")
                    CType(_ctlTarget.FindControl("TxtDepartmentlist"), HtmlInputText).Focus()
                    _genfun.RunScript(Me, "SetDateTimePicker()")
                    _genfun.RunScript(Me, "DrawPicker();")
                    Exit Sub
                End If
                Dim _StaffType As String
                If CType(_ctlTarget.FindControl("TxtStaffType"), HtmlSelect).Value = "" Then
                    _genfun.RunScript(Me, "ShowError('Warning','Please Select Staff Type');")
                    CType(_ctlTarget.FindControl("TxtStaffType"), HtmlSelect).Focus()
                    ' This exit returns without queuing the picker scripts that the other exits
                    ' queue; only the DrawPicker queued above applies.
                    Return
                End If

                If CType(_ctlTarget.FindControl("TxtStaff"), HtmlInputText).Value = "" Then
                    _genfun.RunScript(Me, "ShowError('Warning','Staff Name cannot be blank');")
                    CType(_ctlTarget.FindControl("TxtStaff"), HtmlInputText).Focus()
                    _genfun.RunScript(Me, "SetDateTimePicker()")
                    _genfun.RunScript(Me, "DrawPicker();")
                    Exit Sub
                Else
                    Dim _StaffCode As String = CType(_ctlTarget.FindControl("hidFootStaffCode"), HtmlInputHidden).Value
                    Dim _StaffName As String
                    _StaffType = CType(_ctlTarget.FindControl("TxtStaffType"), HtmlSelect).Value


                    ' A staff code from the look-up is required for D and N. Type O is a free-text
                    ' person and needs only the name.
                    If CType(_ctlTarget.FindControl("hidFootStaffCode"), HtmlInputHidden).Value = "" AndAlso CType(_ctlTarget.FindControl("TxtStaffType"), HtmlSelect).Value <> "O" Then
                        _genfun.RunScript(Me, "ShowError('Warning','Invalid Staff Data');")
                        CType(_ctlTarget.FindControl("TxtStaff"), HtmlInputText).Focus()
                        _genfun.RunScript(Me, "SetDateTimePicker()")
                        _genfun.RunScript(Me, "DrawPicker();")
                        Exit Sub
                    End If


                    If CType(_ctlTarget.FindControl("TxtArrivedTime"), HtmlInputText).Value = "" Then
                        _genfun.RunScript(Me, "ShowError('Warning','Arrived Time cannot be blank');")
                        CType(_ctlTarget.FindControl("TxtArrivedTime"), HtmlInputText).Focus()
                        _genfun.RunScript(Me, "SetDateTimePicker()")
                        _genfun.RunScript(Me, "DrawPicker();")
                        Exit Sub
                    End If


                    ' Rebuilds the table from the rendered rows. SlNo is renumbered from 1,
                    ' missing orders fall back to the position, and the state flags are copied as
                    ' they are.
                    _ctlTarget = Nothing
                    'Loop to add existing datas to newly created dt
                    With RptProcedReq
                        Dim SerialNo As Integer
                        _objdt.Clear()
                        Dim _selectvalue As String = ""
                        For SerialNo = 0 To RptProcedReq.Items.Count - 1
                            _drobj = _objdt.NewRow
                            _sln = _sln + 1
                            _drobj("SlNo") = _sln
                            _drobj("Department") = (CType(.Items(SerialNo).FindControl("hidDepartment"), HtmlInputHidden)).Value

                            If CType(.Items(SerialNo).FindControl("hidOrderNo"), HtmlInputHidden).Value <> "" Then
                                _drobj("CBN_ORDER") = CType(.Items(SerialNo).FindControl("hidOrderNo"), HtmlInputHidden).Value
                            Else
                                _drobj("CBN_ORDER") = _sln
                            End If
                            _drobj("DP_CODE") = (CType(.Items(SerialNo).FindControl("hidDepartmentCode"), HtmlInputHidden)).Value
                            _drobj("CBC_ATTENDTYPE") = (CType(.Items(SerialNo).FindControl("hidStaffTypeCode"), HtmlInputHidden)).Value
                            _selectvalue = (CType(.Items(SerialNo).FindControl("hidStaffTypeCode"), HtmlInputHidden)).Value

                            If _selectvalue.Trim = "D" Then
                                _drobj("CBC_ATTENDDOCODE") = (CType(.Items(SerialNo).FindControl("hidDoctorStaffCod"), HtmlInputHidden)).Value
                                _drobj("CBC_ATTENDNRSLNO") = ""
                                _drobj("CBC_ATTENDPERSON") = ""
                                _drobj("doctorName") = (CType(.Items(SerialNo).FindControl("hidDoctorStaff"), HtmlInputHidden)).Value
                                _drobj("NurseName") = ""
                            ElseIf _selectvalue.Trim = "N" Then
                                _drobj("CBC_ATTENDDOCODE") = ""
                                _drobj("CBC_ATTENDNRSLNO") = (CType(.Items(SerialNo).FindControl("hidNurseStaffCod"), HtmlInputHidden)).Value
                                _drobj("CBC_ATTENDPERSON") = ""
                                _drobj("NurseName") = (CType(.Items(SerialNo).FindControl("hidNurseStaff"), HtmlInputHidden)).Value
                                _drobj("doctorName") = ""
                            ElseIf _selectvalue.Trim = "O" Then
                                _drobj("CBC_ATTENDDOCODE") = ""
                                _drobj("CBC_ATTENDNRSLNO") = ""
                                _drobj("CBC_ATTENDPERSON") = (CType(.Items(SerialNo).FindControl("hidStaff"), HtmlInputHidden)).Value
                                _drobj("doctorName") = ""
                                _drobj("NurseName") = ""
                            End If

                            _drobj("CBD_ATTENDTIME") = (CType(.Items(SerialNo).FindControl("hidArrivedTime"), HtmlInputHidden)).Value
                            _drobj("AttendTime") = (CType(.Items(SerialNo).FindControl("hidArrivedTime"), HtmlInputHidden)).Value
                            _drobj("ItemSlno") = (CType(.Items(SerialNo).FindControl("hidItemSlno"), HtmlInputHidden)).Value

                            _drobj("Saved") = (CType(.Items(SerialNo).FindControl("hidSaved"), HtmlInputHidden)).Value
                            _drobj("Removed") = (CType(.Items(SerialNo).FindControl("hidRemoved"), HtmlInputHidden)).Value
                            _drobj("Edited") = (CType(.Items(SerialNo).FindControl("hidEdited"), HtmlInputHidden)).Value
                            _drobj("CBC_SLNO") = "N"
                            ' Keeps the last row's item number, which must be integer text. A new
                            ' row gets this value plus 1, for example 4 after rows 1, 2 and 3.
                            _ItemSlno = _drobj("ItemSlno")
                            _objdt.Rows.Add(_drobj)

                        Next
                    End With


                    Dim _ctlTarget1 As Control
                    _ctlTarget1 = RptProcedReq.Controls.Item(RptProcedReq.Controls.Count - 1).Controls(0)


                    ' Edit path: the footer's item number matches an existing row and EditRow has
                    ' set hdnMode to "E". That existing row is reused, marked edited and
                    ' overwritten below instead of a new row being created.
                    If Not (_objdt.Select("ItemSlno='" & CType(_ctlTarget1.FindControl("hidFootItemSlno"), HtmlInputHidden).Value & "'").Count = 0) And hdnMode.Value = "E" Then
                        _drobj = _objdt.Select("ItemSlno='" & CType(_ctlTarget1.FindControl("hidFootItemSlno"), HtmlInputHidden).Value & "'").FirstOrDefault
                        _drobj("Edited") = 1
                        ' The edit counts only when no row already has the same department, type,
                        ' staff and arrival time, that is, when something actually changed. Names
                        ' are escaped by doubling apostrophes, as the DataTable.Select syntax
                        ' requires.
                        If _objdt.Select("DP_CODE='" & CType(_ctlTarget1.FindControl("hidFootDepartmentCode"), HtmlInputHidden).Value & "' AND CBC_ATTENDTYPE='" & CType(_ctlTarget1.FindControl("TxtStaffType"), HtmlSelect).Value & "' AND (CBC_ATTENDDOCODE='" & CType(_ctlTarget1.FindControl("hidFootStaffCode"), HtmlInputHidden).Value & "' OR CBC_ATTENDNRSLNO='" & CType(_ctlTarget1.FindControl("hidFootStaffCode"), HtmlInputHidden).Value & "' OR CBC_ATTENDPERSON='" & CType(_ctlTarget1.FindControl("hidFootStaffName"), HtmlInputHidden).Value.Replace("'", "''") & "') AND CBD_ATTENDTIME='" & CType(_ctlTarget1.FindControl("TxtArrivedTime"), HtmlInputControl).Value & "'").Count = 0 Then
                            _blnAdded = True
                        Else
                            _blnAdded = False
                        End If
                    ElseIf CType(_ctlTarget1.FindControl("TxtStaffType"), HtmlSelect).Value = "O" Then
                        ' For a free-text person, a row counts as a duplicate when department,
                        ' type and name all match; arrival time is ignored.
                        If _objdt.Select("DP_CODE='" & CType(_ctlTarget1.FindControl("hidFootDepartmentCode"), HtmlInputHidden).Value & "' AND CBC_ATTENDTYPE='" & _StaffType & "' AND CBC_ATTENDPERSON='" & CType(_ctlTarget1.FindControl("hidFootStaffName"), HtmlInputHidden).Value.Replace("'", "''") & "'").Count = 0 Then
                            _drobj = _objdt.NewRow
                            _sln = _sln + 1
                            _drobj("SlNo") = _sln
                            _drobj("Saved") = 0
                            _drobj("Removed") = 0
                            _drobj("Edited") = 0
                            _drobj("CBC_SLNO") = "N"
                            _drobj("ItemSlno") = _ItemSlno + 1

                        End If
                    Else
                        ' For doctors and nurses, the same department, type and staff code or name
                        ' already in the list is rejected whatever the arrival time.
                        If _objdt.Select("DP_CODE='" & CType(_ctlTarget1.FindControl("hidFootDepartmentCode"), HtmlInputHidden).Value & "' AND CBC_ATTENDTYPE='" & CType(_ctlTarget1.FindControl("TxtStaffType"), HtmlSelect).Value & "' AND (CBC_ATTENDDOCODE='" & CType(_ctlTarget1.FindControl("hidFootStaffCode"), HtmlInputHidden).Value & "' OR CBC_ATTENDNRSLNO='" & CType(_ctlTarget1.FindControl("hidFootStaffCode"), HtmlInputHidden).Value & "' OR CBC_ATTENDPERSON='" & CType(_ctlTarget1.FindControl("hidFootStaffName"), HtmlInputHidden).Value.Replace("'", "''") & "') ").Count = 0 Then
                            _drobj = _objdt.NewRow
                            _sln = _sln + 1
                            _drobj("SlNo") = _sln
                            _drobj("Saved") = 0
                            _drobj("Removed") = 0
                            _drobj("Edited") = 0
                            _drobj("CBC_SLNO") = "N"
                            _drobj("ItemSlno") = _ItemSlno + 1
                        Else
                            _genfun.RunScript(Me, "ShowError('Warning','Data Already added');")
                            CType(_ctlTarget1.FindControl("TxtDepartmentlist"), HtmlInputText).Focus()
                            _genfun.RunScript(Me, "DrawPicker();")
                            Exit Sub

                        End If
                    End If

                    ' Fills the chosen row from the footer. The staff type again decides which
                    ' identity column gets the code or name.
                    _drobj("Department") = CType(_ctlTarget1.FindControl("TxtDepartmentlist"), HtmlInputText).Value
                    _drobj("DP_CODE") = CType(_ctlTarget1.FindControl("hidFootDepartmentCode"), HtmlInputHidden).Value
                    _drobj("CBC_ATTENDTYPE") = CType(_ctlTarget1.FindControl("TxtStaffType"), HtmlSelect).Value
                    Dim _value As String = CType(_ctlTarget1.FindControl("TxtStaffType"), HtmlSelect).Value

                    _drobj("StaffCode") = CType(_ctlTarget1.FindControl("hidFootStaffCode"), HtmlInputHidden).Value

                    If _value.Trim = "D" Then
                        _drobj("CBC_ATTENDDOCODE") = CType(_ctlTarget1.FindControl("hidFootStaffCode"), HtmlInputHidden).Value
                        _drobj("CBC_ATTENDNRSLNO") = ""
                        _drobj("CBC_ATTENDPERSON") = ""
                        _drobj("doctorName") = CType(_ctlTarget1.FindControl("hidFootStaffName"), HtmlInputHidden).Value
                        _drobj("NurseName") = ""
                    ElseIf _value.Trim = "N" Then
                        _drobj("CBC_ATTENDDOCODE") = ""
                        _drobj("CBC_ATTENDNRSLNO") = CType(_ctlTarget1.FindControl("hidFootStaffCode"), HtmlInputHidden).Value
                        _drobj("CBC_ATTENDPERSON") = ""
                        _drobj("NurseName") = CType(_ctlTarget1.FindControl("hidFootStaffName"), HtmlInputHidden).Value
                        _drobj("doctorName") = ""
                    ElseIf _value.Trim = "O" Then
                        _drobj("CBC_ATTENDDOCODE") = ""
                        _drobj("CBC_ATTENDNRSLNO") = ""
                        _drobj("CBC_ATTENDPERSON") = CType(_ctlTarget1.FindControl("hidFootStaffName"), HtmlInputHidden).Value
                        _drobj("doctorName") = ""
                        _drobj("NurseName") = ""
                    End If

                    _drobj("CBD_ATTENDTIME") = CType(_ctlTarget1.FindControl("TxtArrivedTime"), HtmlInputControl).Value
                    _drobj("AttendTime") = CType(_ctlTarget1.FindControl("TxtArrivedTime"), HtmlInputControl).Value
                    ' A new row is added only if no matching row exists. An edited row already
                    ' belongs to the table and matches itself, so it is never added twice, and its
                    ' Edited value of 1 suppresses the duplicate warning.
                    If _objdt.Select("DP_CODE='" & CType(_ctlTarget1.FindControl("hidFootDepartmentCode"), HtmlInputHidden).Value & "' AND CBC_ATTENDTYPE='" & CType(_ctlTarget1.FindControl("TxtStaffType"), HtmlSelect).Value & "' AND (CBC_ATTENDDOCODE='" & CType(_ctlTarget1.FindControl("hidFootStaffCode"), HtmlInputHidden).Value & "' OR CBC_ATTENDNRSLNO='" & CType(_ctlTarget1.FindControl("hidFootStaffCode"), HtmlInputHidden).Value & "' OR CBC_ATTENDPERSON='" & CType(_ctlTarget1.FindControl("hidFootStaffName"), HtmlInputHidden).Value.Replace("'", "''") & "') ").Count = 0 Then
                        _objdt.Rows.Add(_drobj)
                        _blnAdded = True
                    Else
                        If _drobj("Edited") <> 1 Then
                            _genfun.RunScript(Me, "ShowError('Warning','Duplicate Data');")
                            Exit Sub
                        End If
                    End If
                    _ctlTarget1 = Nothing

                    _objdt.AcceptChanges()
                    ' Rebinding replaces every item, including the footer, so the new footer's
                    ' department box gets focus for the next entry.
                    If _blnAdded Then
                        RptProcedReq.DataSource = _objdt
                        RptProcedReq.DataBind()
                        RptProcedReq.Controls.Item(RptProcedReq.Controls.Count - 1).Controls(0).FindControl("TxtDepartmentlist").Focus()
                        ViewState("Added") = "Y"
                    Else
                        _genfun.RunScript(Me, "ShowError('Warning','Data Already Added');")
                        Exit Sub
                    End If

                End If


            ' Copies the chosen row into the footer entry row and sets hdnMode to "E", so that the
            ' next AddRow takes the edit path. The list itself is not rebound.
            Case Is = "EditRow"
                hdnMode.Value = "E"
                With RptProcedReq
                    Dim SerialNo As Integer
                    _objdt.Clear()
                    For SerialNo = 0 To RptProcedReq.Items.Count - 1
                        ' The command argument is matched against each row's hidden item number.
                        If e.CommandArgument = (CType(.Items(SerialNo).FindControl("hidItemSlno"), HtmlInputHidden)).Value Then

                            Dim _ctlTarget As Control
                            _ctlTarget = RptProcedReq.Controls.Item(RptProcedReq.Controls.Count - 1).Controls(0)
                            _genfun.RunScript(Me, "SetDateTimePicker();")

                            'Insert Part

                            CType(_ctlTarget.FindControl("TxtDepartmentlist"), HtmlInputText).Value = (CType(.Items(SerialNo).FindControl("hidDepartment"), HtmlInputHidden)).Value
                            CType(_ctlTarget.FindControl("TxtFootDepartmentlist"), HtmlInputHidden).Value = (CType(.Items(SerialNo).FindControl("hidDepartment"), HtmlInputHidden)).Value
                            CType(_ctlTarget.FindControl("hidFootDepartmentCode"), HtmlInputHidden).Value = (CType(.Items(SerialNo).FindControl("hidDepartmentCode"), HtmlInputHidden)).Value
                            CType(_ctlTarget.FindControl("TxtStaffType"), HtmlSelect).Value = (CType(.Items(SerialNo).FindControl("hidStaffTypeCode"), HtmlInputHidden)).Value.Trim
                            CType(_ctlTarget.FindControl("txtFootStaffType"), HtmlInputHidden).Value = (CType(.Items(SerialNo).FindControl("hidStaffTypeCode"), HtmlInputHidden)).Value.Trim
                            CType(_ctlTarget.FindControl("hidStaffType"), HtmlInputHidden).Value = (CType(.Items(SerialNo).FindControl("hidStaffTypeCode"), HtmlInputHidden)).Value.Trim
                            ' The stored order goes with the row so that it survives the edit.
                            CType(_ctlTarget.FindControl("hidfooterOrderNo"), HtmlInputHidden).Value = (CType(.Items(SerialNo).FindControl("hidOrderNo"), HtmlInputHidden)).Value.Trim
                            Dim _selectvalue As String = (CType(.Items(SerialNo).FindControl("hidStaffTypeCode"), HtmlInputHidden)).Value
                            If _selectvalue.Trim = "D" Then
                                CType(_ctlTarget.FindControl("TxtStaff"), HtmlInputText).Value = (CType(.Items(SerialNo).FindControl("hidDoctorStaff"), HtmlInputHidden)).Value
                                CType(_ctlTarget.FindControl("hidStaffCode"), HtmlInputHidden).Value = (CType(.Items(SerialNo).FindControl("hidDoctorStaffCod"), HtmlInputHidden)).Value
                                CType(_ctlTarget.FindControl("hidFootStaffCode"), HtmlInputHidden).Value = (CType(.Items(SerialNo).FindControl("hidDoctorStaffCod"), HtmlInputHidden)).Value
                                CType(_ctlTarget.FindControl("hidFootStaffName"), HtmlInputHidden).Value = (CType(.Items(SerialNo).FindControl("hidDoctorStaff"), HtmlInputHidden)).Value
                            ElseIf _selectvalue.Trim = "N" Then
                                CType(_ctlTarget.FindControl("TxtStaff"), HtmlInputText).Value = (CType(.Items(SerialNo).FindControl("hidNurseStaff"), HtmlInputHidden)).Value
                                CType(_ctlTarget.FindControl("hidStaffCode"), HtmlInputHidden).Value = (CType(.Items(SerialNo).FindControl("hidNurseStaffCod"), HtmlInputHidden)).Value
                                CType(_ctlTarget.FindControl("hidFootStaffCode"), HtmlInputHidden).Value = (CType(.Items(SerialNo).FindControl("hidNurseStaffCod"), HtmlInputHidden)).Value
                                CType(_ctlTarget.FindControl("hidFootStaffName"), HtmlInputHidden).Value = (CType(.Items(SerialNo).FindControl("hidNurseStaff"), HtmlInputHidden)).Value
                            ElseIf _selectvalue.Trim = "O" Then
                                CType(_ctlTarget.FindControl("TxtStaff"), HtmlInputText).Value = (CType(.Items(SerialNo).FindControl("hidStaff"), HtmlInputHidden)).Value
                                ' A free-text person has no code, so both code fields are blanked
                                ' and only the name is carried over.
                                CType(_ctlTarget.FindControl("hidStaffCode"), HtmlInputHidden).Value = ""
                                CType(_ctlTarget.FindControl("hidFootStaffCode"), HtmlInputHidden).Value = ""
                                CType(_ctlTarget.FindControl("hidFootStaffName"), HtmlInputHidden).Value = (CType(.Items(SerialNo).FindControl("hidStaff"), HtmlInputHidden)).Value
                            End If

                            CType(_ctlTarget.FindControl("TxtArrivedTime"), HtmlInputText).Value = (CType(.Items(SerialNo).FindControl("hidArrivedTime"), HtmlInputHidden)).Value
                            CType(_ctlTarget.FindControl("TxtFootArrivedTime"), HtmlInputHidden).Value = (CType(.Items(SerialNo).FindControl("hidArrivedTime"), HtmlInputHidden)).Value
                            ' The item number links the footer back to the row being edited;
                            ' AddRow's edit check looks it up.
                            CType(_ctlTarget.FindControl("hidFootItemSlno"), HtmlInputHidden).Value = (CType(.Items(SerialNo).FindControl("hidItemSlno"), HtmlInputHidden)).Value
                            CType(_ctlTarget.FindControl("hidStaffType"), HtmlInputHidden).Value = (CType(.Items(SerialNo).FindControl("hidStaffTypeCode"), HtmlInputHidden)).Value

                            CType(_ctlTarget.FindControl("hidFootItemSlno"), HtmlInputHidden).Value = (CType(.Items(SerialNo).FindControl("hidItemSlno"), HtmlInputHidden)).Value
                            _ctlTarget = Nothing

                        End If
                    Next


                End With

            ' Delete keeps every other row. Example with rows 1 (saved), 2 and 3: deleting 2
            ' leaves 1 and 3, renumbered SlNo 1 and 2. Deleting 1 keeps all three rows and flags
            ' row 1 as removed, so SaveProcedure can report it and the row is hidden on display.
            Case Is = "DeleteRow"
                'Delete and reload part

                With RptProcedReq

                    _objdt.Clear()
                    Dim _selectvalue As String = ""
                    For SerialNo As Integer = 0 To RptProcedReq.Items.Count - 1
                        ' The saved flag is compared numerically here too, so it must hold numeric
                        ' text.
                        If e.CommandArgument <> (CType(.Items(SerialNo).FindControl("hidItemSlno"), HtmlInputHidden)).Value Or CType(.Items(SerialNo).FindControl("hidSaved"), HtmlInputHidden).Value = 1 Then
                            'Ignore Saved Rows
                            _drobj = _objdt.NewRow

                            _sln = _sln + 1
                            _drobj("SlNo") = _sln
                            _drobj("Department") = (CType(.Items(SerialNo).FindControl("hidDepartment"), HtmlInputHidden)).Value

                            ' The order is copied as it is, possibly blank, without the position
                            ' fallback that AddRow applies.
                            _drobj("CBN_ORDER") = (CType(.Items(SerialNo).FindControl("hidOrderNo"), HtmlInputHidden)).Value

                            _drobj("DP_CODE") = (CType(.Items(SerialNo).FindControl("hidDepartmentCode"), HtmlInputHidden)).Value
                            _drobj("CBC_ATTENDTYPE") = (CType(.Items(SerialNo).FindControl("hidStaffTypeCode"), HtmlInputHidden)).Value
                            _selectvalue = (CType(.Items(SerialNo).FindControl("hidStaffTypeCode"), HtmlInputHidden)).Value
                            If _selectvalue.Trim = "D" Then
                                _drobj("CBC_ATTENDDOCODE") = (CType(.Items(SerialNo).FindControl("hidDoctorStaffCod"), HtmlInputHidden)).Value
                                _drobj("CBC_ATTENDNRSLNO") = ""
                                _drobj("CBC_ATTENDPERSON") = ""
                                _drobj("doctorName") = (CType(.Items(SerialNo).FindControl("hidDoctorStaff"), HtmlInputHidden)).Value
                                _drobj("NurseName") = ""
                            ElseIf _selectvalue.Trim = "N" Then
                                _drobj("CBC_ATTENDDOCODE") = ""
                                _drobj("CBC_ATTENDNRSLNO") = (CType(.Items(SerialNo).FindControl("hidNurseStaffCod"), HtmlInputHidden)).Value
                                _drobj("CBC_ATTENDPERSON") = ""
                                _drobj("NurseName") = (CType(.Items(SerialNo).FindControl("hidNurseStaff"), HtmlInputHidden)).Value
                                _drobj("doctorName") = ""
                            ElseIf _selectvalue.Trim = "O" Then
                                _drobj("CBC_ATTENDDOCODE") = ""
                                _drobj("CBC_ATTENDNRSLNO") = ""
                                _drobj("CBC_ATTENDPERSON") = (CType(.Items(SerialNo).FindControl("hidStaff"), HtmlInputHidden)).Value
                                _drobj("doctorName") = ""
                                _drobj("NurseName") = ""
                            End If

                            _drobj("CBD_ATTENDTIME") = (CType(.Items(SerialNo).FindControl("hidArrivedTime"), HtmlInputHidden)).Value
                            _drobj("AttendTime") = (CType(.Items(SerialNo).FindControl("hidArrivedTime"), HtmlInputHidden)).Value
                            _drobj("ItemSlno") = (CType(.Items(SerialNo).FindControl("hidItemSlno"), HtmlInputHidden)).Value
                            _drobj("Saved") = (CType(.Items(SerialNo).FindControl("hidSaved"), HtmlInputHidden)).Value
                            _drobj("Edited") = (CType(.Items(SerialNo).FindControl("hidEdited"), HtmlInputHidden)).Value
                            Dim _tempitemSlNo As String = (CType(.Items(SerialNo).FindControl("hidItemSlno"), HtmlInputHidden).Value)
                            Dim _tempsave As String = (CType(.Items(SerialNo).FindControl("hidSaved"), HtmlInputHidden).Value)
                            ' Only the targeted saved row gets the removed flag. Every other row
                            ' keeps its earlier flag, so rows removed before stay removed.
                            If e.CommandArgument = (CType(.Items(SerialNo).FindControl("hidItemSlno"), HtmlInputHidden)).Value And CType(.Items(SerialNo).FindControl("hidSaved"), HtmlInputHidden).Value = 1 Then
                                _drobj("Removed") = 1
                            Else
                                _drobj("Removed") = (CType(.Items(SerialNo).FindControl("hidRemoved"), HtmlInputHidden)).Value
                            End If

                            _drobj("ItemSlno") = (CType(.Items(SerialNo).FindControl("hidItemSlno"), HtmlInputHidden)).Value
                            _ItemSlno = _drobj("ItemSlno")
                            _drobj("CBC_SLNO") = "N"

                            _objdt.Rows.Add(_drobj)
                        End If
                    Next

                End With
                _genfun.RunScript(Me, "SetDateTimePicker();")

                ' The type-dependent client script is queued again after the rebind.
                _genfun.RunScript(Me, "ChangeTypemandatory()")

                _objdt.AcceptChanges()
                RptProcedReq.DataSource = _objdt
                RptProcedReq.DataBind()
                RptProcedReq.Controls.Item(RptProcedReq.Controls.Count - 1).Controls(0).FindControl("TxtDepartmentlist").Focus()

            ' Blanks the footer's visible department, type, staff and arrival fields together with
            ' the department, type and time values from the look-ups.
            Case Is = "ClearItem"
                Dim _ctlTarget As Control
                _ctlTarget = RptProcedReq.Controls.Item(RptProcedReq.Controls.Count - 1).Controls(0)

                'insert data part 
                CType(_ctlTarget.FindControl("TxtFootDepartmentlist"), HtmlInputHidden).Value = ""
                CType(_ctlTarget.FindControl("TxtDepartmentlist"), HtmlInputText).Value = ""
                CType(_ctlTarget.FindControl("txtFootStaffType"), HtmlInputHidden).Value = ""
                CType(_ctlTarget.FindControl("TxtStaffType"), HtmlSelect).Value = ""
                CType(_ctlTarget.FindControl("TxtStaff"), HtmlInputText).Value = ""
                CType(_ctlTarget.FindControl("TxtFootArrivedTime"), HtmlInputHidden).Value = ""
                CType(_ctlTarget.FindControl("TxtArrivedTime"), HtmlInputText).Value = ""
                _genfun.RunScript(Me, "SetDateTimePicker()")
                _ctlTarget = Nothing


            Case Else

        End Select

    End Sub


    ''' <summary>
    ''' Data rows flagged as removed are hidden rather than dropped. They stay in Items, so
    ''' SaveProcedure still reads them.
    ''' </summary>
    Protected Sub RptProcedReq_ItemDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.RepeaterItemEventArgs) Handles RptProcedReq.ItemDataBound
        If (e.Item.ItemType = ListItemType.Item Or e.Item.ItemType = ListItemType.AlternatingItem) AndAlso CType(e.Item.FindControl("hidRemoved"), HtmlInputHidden).Value = "1" Then
            e.Item.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' The reason fields are cleared after every save attempt, whatever the outcome.
    ''' </summary>
    Protected Sub btSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btSave.Click
        SaveProcedure()
        hidreason.Value = ""
        reasontxt.Value = ""

    End Sub

    ''' <summary>
    ''' ViewRow loads a stored call for editing. The header comes from the hidden fields of the
    ''' history row, the call's serial goes to Div_CBNo, its attendance rows are loaded by serial,
    ''' and edit mode is set.
    ''' </summary>
    Protected Sub RptItemDetails_ItemCommand(ByVal source As Object, ByVal e As System.Web.UI.WebControls.RepeaterCommandEventArgs) Handles RptItemDetails.ItemCommand
        Dim _genfun As New GenFunction
        Dim _SlNo As String
        Dim _departmentlist, _footdepartmentlist As String
        Select Case e.CommandName
            Case Is = "ViewRow"
                _SlNo = e.CommandArgument.ToString()
                _footdepartmentlist = ""
                _departmentlist = ""
                txtDocName.Value = CType(e.Item.FindControl("hdncalledPerson"), HtmlInputHidden).Value
                txtRemarks.Value = CType(e.Item.FindControl("hdnCalledReason"), HtmlInputHidden).Value
                TxtCalledDateTime.Value = CType(e.Item.FindControl("hdncalledDate"), HtmlInputHidden).Value
                Dim _timeStr As String = ""
                Dim _time As New Date

                ' Page_Load has already run with the old date text, so HidMinTime is worked out
                ' again here for the loaded call in the same way.
                If TxtCalledDateTime.Value <> "" Then
                    If _genfun.ConvertToDate(TxtCalledDateTime.Value, _time, "dd/MM/yyyy hh:mm tt") Then
                    End If
                    HidMinTime.Value = _time.ToString("hh:mm tt")
                    _genfun.RunScript(Me, "DrawPicker();")
                    _genfun.RunScript(Me, "SetDateTimePicker()")
                Else
                    HidMinTime.Value = "00:00"
                    _genfun.RunScript(Me, "DrawPicker();")
                    ' With no stored date, the date box gets focus on the client.
                    _genfun.RunScript(Me, "$(TxtCalledDateTime).trigger('focus');")
                    _genfun.RunScript(Me, "SetDateTimePicker()")
                End If

                RptProcedReq.Visible = True
                RptItemDetails.Visible = False
                ' Div_CBNo carries the serial into SaveProcedure, which uses it for the header and
                ' for edited or removed rows.
                Div_CBNo.InnerText = _SlNo.ToString()

                FillRepeater(_SlNo)
                btSave.Visible = True
                btBack.Visible = False
                btSave.Enabled = True
                hdnedit.Value = "E"


        End Select


    End Sub

    Protected Sub RptItemDetails_ItemDataBound(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.RepeaterItemEventArgs) Handles RptItemDetails.ItemDataBound

    End Sub

    ''' <summary>
    ''' Switches to the history list. The header date and remarks are cleared and disabled, and only
    ''' Back is offered until a row is viewed.
    ''' </summary>
    Protected Sub btnView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnView.Click
        txtRemarks.Value = ""
        TxtCalledDateTime.Value = ""
        txtRemarks.Disabled = True
        TxtCalledDateTime.Disabled = True
        Dim _genfun As New GenFunction
        _genfun.RunScript(Me, "DrawPicker();")
        _genfun.RunScript(Me, "SetDateTimePicker();")
        RptItemDetails.Visible = True
        RptProcedReq.Visible = False
        btSave.Visible = False
        btBack.Visible = True

    End Sub

    ''' <summary>
    ''' No body; a postback from this button runs only the load-time work.
    ''' </summary>
    Protected Sub btndummy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btndummy.Click

    End Sub

    ''' <summary>
    ''' Returns to a blank new entry: shows the row list, reloads it empty together with the
    ''' history, and clears edit mode and the serial.
    ''' </summary>
    Protected Sub btBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btBack.Click
        Dim _genfun As New GenFunction
        _genfun.RunScript(Me, "DrawPicker();")
        _genfun.RunScript(Me, "SetDateTimePicker();")
        RptItemDetails.Visible = False
        RptProcedReq.Visible = True
        btSave.Visible = True
        btBack.Visible = False
        TxtCalledDateTime.Focus()
        FillRepeater()
        hdnedit.Value = ""
        Div_CBNo.InnerText = ""
    End Sub


End Class
