<%@ page language="VB" autoeventwireup="false" inherits="Casualty_CodeBlueEntry, App_Web_codeblueentry.aspx.1eb57743" enableeventvalidation="false" %>

<html>
<head>
    <title>Code Blue Entry</title>
    <% 'Its Contains JQuery Files %>
    <link rel="shortcut icon" href="/Online/App_Themes/Maintheme/favicon.ico" />
    <link href="<%=StrActive %>App_Themes/maintheme/main.css" rel="stylesheet" type="text/css" />
    <script type="text/javascript" src="<%=StrActive %>Scripts/jquery.min.js"></script>
    <script type="text/javascript" src="<%=StrActive %>Scripts/JQueryUI/jquery-ui.min.js"></script>
    <script type="text/javascript" src="<%=StrActive %>Scripts/JsGridView.js?v=<%=Session("Version") %>"></script>
    <link href="<%=StrActive %>App_Themes/Maintheme/Images/Theme1/jquery-ui.css" rel="stylesheet" type="text/css" />
    <script language="javascript" type="text/javascript" src="<%=StrActive %>Scripts/jquery.blockUI.js"></script>
    <script type="text/javascript" src="<%=StrActive %>Scripts/jquery-ui-timepicker-addon.js"></script>
    <link href="<%=StrActive %>Scripts/jquery-ui-timepicker-addon.css" rel="stylesheet" type="text/css" />
    <script language="javascript" type="text/javascript" src="../Include/JS/Disablebackspace.js"></script>
    <link type="text/css" href="../Include/css/StyleSheet.css" rel="stylesheet" />
    <script type="text/javascript">
        function loadkeys(e) {
            if (e.keyCode == 83 && e.altKey) {
                e.keyCode = 0;
                event.returnValue = false;
                $('#<%=btSave.ClientID%>').click();

            }
            if (e.keyCode == 68 && e.altKey) {
                e.keyCode = 0;
                event.returnValue = false;
                document.getElementById("CloseButton").click();
            }
        }
        $(document).on('click', '#CloseButton', function () {
            window.close();
        });
        function InitializeItemControls() {
            $('#TxtStaff').autocomplete({
                source: function (request, response) {
                    $.ajax({
                        type: "POST",
                        contentType: "application/json; charset=utf-8",
                        url: "CodeBlueEntry.aspx/GetStaff",
                        data: "{'prefixText':'" + $('#TxtStaff').val() + "','ScriptCode':'-'}",
                        dataType: "json",
                        async: true,
                        success: function (data) {
                            response(data.d);
                        },
                        error: function (result) {
                            alert("Error");
                        }
                    });
                },
                minLength: 1,
                select: function (event, i) {
                    event.preventDefault();
                    if (!i.item) {
                        return;
                    }
                    $('#TxtStaff').val(i.item.label);
                    $('#hidFootStaffCode').val(i.item.value);
                    $('#hidFootStaffName').val(i.item.label);
                }
            });
            $('#TxtDepartmentlist').autocomplete({
                source: function (request, response) {
                    $.ajax({
                        type: "POST",
                        contentType: "application/json; charset=utf-8",
                        url: "CodeBlueEntry.aspx/GetDepartment",
                        data: JSON.stringify({ prefixText: request.term }),
                        dataType: "json",
                        success: function (data) {
                            response(data.d);
                        }
                    });
                },
                minLength: 1,
                select: function (event, i) {
                    event.preventDefault();
                    $('#TxtDepartmentlist').val(i.item.label);
                    $('#TxtFootDepartmentlist').val(i.item.label);
                    $('#hidFootDepartmentCode').val(i.item.value);
                }
            });
            $('#TxtArrivedTime').change(function () {
                if (isValidTime($('#TxtArrivedTime').val()) == false) {
                    ValidationWindow("Time Not Valid !", "TxtArrivedTime");
                    $("#TxtArrivedTime").val("");
                }
                else {
                    if (!MinTimeReached('#TxtArrivedTime', '#TxtCalledDateTime')) {
                        ValidationWindow("Time Should be less than called Time", "TxtArrivedTime");
                        $("#TxtArrivedTime").val("");
                    }
                }
            });
        }
        function InitializeFooterControls() {
            $('#TxtFootStaff').autocomplete({
                source: function (request, response) {
                    $.ajax({
                        type: "POST",
                        contentType: "application/json; charset=utf-8",
                        url: "CodeBlueEntry.aspx/GetStaff",
                        data: "{'prefixText':'" + $('#TxtFootStaff').val() + "','ScriptCode':'" + $('#hidFootStaffTypeCode').val() + "'}",
                        dataType: "json",
                        async: true,
                        success: function (data) {
                            response(data.d);
                        },
                        error: function (result) {
                            alert("Error");
                        }
                    });
                },
                minLength: 1,
                select: function (event, i) {
                    event.preventDefault();
                    if (!i.item) {
                        return;
                    }
                    $('#TxtFootStaff').val(i.item.label);
                    $('#hidFootStaffCode').val(i.item.value);
                    $('#hidFootStaffName').val(i.item.label);
                }
            });
            $('#TxtFootCalledPerson').autocomplete({
                source: function (request, response) {
                    $.ajax({
                        type: "POST",
                        contentType: "application/json; charset=utf-8",
                        url: "CodeBlueEntry.aspx/GetStaff",
                        data: "{'prefixText':'" + $('#TxtFootCalledPerson').val() + "','ScriptCode':'A'}",
                        dataType: "json",
                        async: true,
                        success: function (data) {
                            response(data.d);
                        },
                        error: function (result) {
                            alert("Error");
                        }
                    });
                },
                minLength: 1,
                select: function (event, i) {
                    event.preventDefault();
                    if (!i.item) {
                        return;
                    }
                    $('#TxtFootCalledPerson').val(i.item.label);
                    $('#hidFootCallPersonCode').val(i.item.value);
                    $('#hidFootCallPersonName').val(i.item.label);
                }
            });
            $('#TxtFootArrivedTime').change(function () {
                if (isValidTime($('#TxtFootArrivedTime').val()) == false) {
                    ValidationWindow("Time Not Valid !", "TxtFootArrivedTime");
                    $("#TxtFootArrivedTime").val("");
                }
                else {
                    if (!MinTimeReached('#TxtFootArrivedTime', '#txtDocName')) {
                        ValidationWindow("Time Should be less than called Time", "TxtFootArrivedTime");
                        $("#TxtFootArrivedTime").val("");
                    }
                }
            });
        }
    </script>
</head>
<body style="margin: 0px; width: 100%; position: absolute; padding: 0px;" tabindex="0"
    onkeydown="return loadkeys(event)">
    <form id="ProcedureRequest" runat="server">
    <ASP:ScriptManager ID="ScriptManager1" runat="server">
    </ASP:ScriptManager>
    <div id="SummaryDiv" style="width:99%;padding:0px;margin-top: 39px;margin-left: 5px;border-style: double;overflow:hidden">
        <input id="HidMinTime" type="hidden" name="HidMinTime" runat="server" />
        <ASP:UpdateProgress ID="divLoadMessage" runat="server">
            <ProgressTemplate>
                <div class="divLoadStatus" style="top:40px">
                    Processing.. Please Wait...</div>
            </ProgressTemplate>
        </ASP:UpdateProgress>
        <div id="divMessage" class="divNormalMessage" style="display:none">
        </div>
        <div id="reasondialog" style="display: none;">
            <textarea maxlength="100" id="reasontxt" runat="server" rows="4"
                cols="7" style="width: 90%" class="Mandatory"></textarea>
            <input type="submit" id="btnSubmit" style="display: none;" runat="server" />
        </div>
        <input type="hidden" id="hidreason" runat="server" />        
        <ASP:UpdatePanel ID="UpdatePanel1" runat="server">
            <ContentTemplate>
                <FieldSet class="PGFooter">
                </FieldSet>
            </ContentTemplate>
        </ASP:UpdatePanel>
        <div class="Clear">
        </div>
        
        <ASP:UpdatePanel ID="UpdatePanel2" runat="server" style="width:100%;height:100%;">
            <ContentTemplate>
                <div class="Clear">
                </div>
                <div class="Clear">
                </div>
                <div class="bedshift_popup_container1" style="width: 99%; height: 108px; margin-left: .5%;">
                    <div id="divHeader" style="width: 100%;">
                        <table cellpadding="0px" cellspacing="0px" border="0px" class="ShadeBorder table_cellpad3"
                            style="width: 100%;">
                            <tr>
                                <td style="">
                                    <div class="Clear">
                                        <div class="bedshift_popup_lft">
                                            <div class="bedshift_popup_txt1">
                                                Ward</div>
                                            <div class="bedshift_popup_txt2">
                                                <input id="txtDocName" class="Mandatory" runat="server" type="text" autocomplete="off"
                                                    style="width: 80%;" maxlength="100" />
                                                <input id="HidDocCode" type="hidden" runat="server" />
                                            </div>                                            
                                        </div>
                                        <input type="hidden" id="hdnHoCode" runat="server" />
                                        <div class="RxStockStatus" style="width: 49%;">
                                            <div class="TimeStatus" style="width: 64%;">
                                                <div class="TimeTxt">
                                                    Called Time</div>
                                                <input type="text" id="TxtCalledDateTime" runat="server" style="width: 56%"
                                                    class="Mandatory" readonly="readonly" />
                   
                </td>
                     <td style="">
                <div class="bedshift_popup_lft">
                    <div id="RqstNoConatiner" runat="server">
                        <div class="bedshift_popup_txt1">
                            Request no.</div>
                        <div class="bedshift_popup_txt2" id="Div_CBNo" runat="server">
                        </div>
                    </div>
                   
                    <textarea id="txtRemarks" runat="server" class="" style="width: 80%;resize: none;" maxlength="30"></textarea>

                </td>
                <td style="width:22%">
                <input type="hidden" id="hdnChanged" runat="server" />
                <input type="hidden" id="hdnMode" runat="server" />
                <input type="hidden" id="HidPrevReqNo" runat="server" />
                <input type="hidden" id="hdnErx" runat="server" />
                <input type="hidden" id="hdnedit" runat="server" />
                </td>
                </tr>
                </table>
                </div>
                <div id="Rptprocedreqdiv" style="width:100%;margin-left:.5%">
                <asp:Repeater ID="RptProcedReq" runat="server">
                    <HeaderTemplate>
                    </HeaderTemplate>
                    <ItemTemplate>
                        <tr class="TableData">
                            <td style="width: 4%;text-align:center">
                                <%#Container.DataItem("SlNo")%>
                               <input type="hidden" id="hidSLno" value='<%#Container.ItemIndex + 1%>' runat="server" />
                            </td>
                            <td style="width:30%;">
                                <%#Container.DataItem("Department")%>
                            </td>
                            <td style="width: 11%;">
                                
                                <%#IIf(Container.DataItem("CBC_ATTENDTYPE").ToString().Trim() = "N", "Nurse", "")%>
                                <%#IIf(Container.DataItem("CBC_ATTENDTYPE").ToString().Trim() = "D", "Doctor", "")%>
                                <%#IIf(Container.DataItem("CBC_ATTENDTYPE").ToString().Trim() = "O", "Others", "")%>
                            </td>
                            <td style="width: 30%;">
                                <%#IIf(IIf(IsDBNull(Container.DataItem("CBC_ATTENDDOCODE")), "", Container.DataItem("CBC_ATTENDDOCODE").ToString().Trim()) <> "", Container.DataItem("doctorName"), "")%>
                                <%#IIf(IIf(IsDBNull(Container.DataItem("CBC_ATTENDNRSLNO")), "", Container.DataItem("CBC_ATTENDNRSLNO").ToString().Trim()) <> "", Container.DataItem("NurseName"), "")%>
                                <%#:IIf(IIf(IsDBNull(Container.DataItem("CBC_ATTENDPERSON")), "", Container.DataItem("CBC_ATTENDPERSON").ToString().Trim()) <> "", Container.DataItem("CBC_ATTENDPERSON"), "")%>
                                
                            </td>
                            <td style="width: 15%;">
                                <%#Container.DataItem("AttendTime")%>
                                <input type="hidden" id="hidDepartment" value='<%#Container.DataItem("Department")%>' runat="server" />
                                <input type="hidden" id="hidDepartmentCode" value='<%#Container.DataItem("DP_CODE")%>' runat="server" />
                                <input type="hidden" id="hidStaffTypeCode" value='<%#Container.DataItem("CBC_ATTENDTYPE")%>' runat="server" />
                                <input type="hidden" id="hidDoctorStaff" value='<%#Container.DataItem("doctorName")%>' runat="server" />
                                <input type="hidden" id="hidNurseStaff" value='<%#Container.DataItem("NurseName")%>' runat="server" />
                                <input type="hidden" id="hidStaff" value='<%#Container.DataItem("CBC_ATTENDPERSON")%>' runat="server" />
                                <input type="hidden" id="hidDoctorStaffCod" value='<%#Container.DataItem("CBC_ATTENDDOCODE")%>' runat="server" />
                                <input type="hidden" id="hidNurseStaffCod" value='<%#Container.DataItem("CBC_ATTENDNRSLNO")%>' runat="server" />
                                <input type="hidden" id="hidArrivedTime" value='<%#Container.DataItem("AttendTime")%>' runat="server" />
                                <input type="hidden" id="hidSaved" value='<%#Container.DataItem("Saved")%>' runat="server" />
                                <input type="hidden" id="hidRemoved" value='<%#Container.DataItem("Removed")%>' runat="server" />
                                <input type="hidden" id="hidEdited" value='<%#Container.DataItem("Edited")%>' runat="server" />
                                <input type="hidden" id="hidItemSlno" value='<%#Container.DataItem("ItemSlno")%>' runat="server" />
                                
                                <input type="hidden" id="hidOrderNo" value='<%#Container.DataItem("CBN_ORDER")%>' runat="server" />
                            </td>
                            <td style="width: 4%;text-align:right">
                                <ASP:ImageButton ImageUrl="../Img/Edit.png" ID="imgEdit" CommandArgument='<%#Container.DataItem("ItemSlno")%>'
                                    Style="padding: 0px" runat="server" CommandName="EditRow" CssClass="NewButton" ToolTip="Edit Item" />
                                
                            </td>
                            <td style="width: 6%;">
                                <ASP:ImageButton ID="imgDelete" runat="server" title="Clear" Style="padding: 1px;
                                    cursor: pointer;" CommandArgument='<%#Container.DataItem("ItemSlno")%>' CssClass="NewButton"
                                    ImageUrl="../Img/Clear.png" ToolTip="Delete Row" CommandName="DeleteRow" />
                                
                            </td>
                        </tr>
                    </ItemTemplate>
                    <FooterTemplate>
                        <tr class="TableData">
                            <td style="width: 4%">
                            </td>
                            <td style="width: 24%;">
                                <input type="text" id="TxtDepartmentlist" runat="server" class="input_allocate4 Mandatory"
                                    style="width: 97%;" />
                                <input type="hidden" id="TxtFootDepartmentlist" runat="server" />
                                <input type="hidden" id="hidDepartmentlist" runat="server" />
                                <input type="hidden" id="hidFootDepartmentCode" runat="server" />
                                <input type="hidden" id="hidfooterOrderNo" runat="server" />
                            </td>
                            <td style="width: 11%;">
                                <select id="TxtStaffType" runat="server" class="input_allocate4 Mandatory" style="width:97%;" >
                                    <option value="">--Select--</option>
                                    <option value="N">Nurse</option>
                                    <option value="D">Doctor</option>
                                    <option value="O">Others</option>
                                </select>
                                
                                <input type="hidden" id="txtFootStaffType" runat="server" />
                                <input type="hidden" id="hidStaffType" runat="server" />
                            </td>
                            <td style="width: 30%;">
                                <input type="text" id="TxtStaff" runat="server" class="input_allocate4 Mandatory"
                                    style="width: 97%;" autocomplete="off" />
                                <input type="hidden" id="hidStaffCode" runat="server" />
                                <input type="hidden" id="hidStaffName" runat="server" />
                                <input type="hidden" id="hidFootStaffCode" runat="server" />
                                <input type="hidden" id="hidFootStaffName" runat="server" />
                                
                            </td>
                            <td style="width: 15%;">
                                <input type="text" id="TxtArrivedTime" runat="server" class="input_allocate3 Mandatory"
                                    style="width:95%;" readonly="readonly" />
                                <input type="hidden" id="TxtFootArrivedTime" runat="server" />
                                <input type="hidden" id="hidArrvTime" runat="server" />
                            </td>
                            <td style="width: 4%;text-align:right">
                                <ASP:ImageButton ImageUrl="../Img/OK.png" ID="imgAdd" Style="padding: 1px" runat="server"
                                    CssClass="NewButton" CommandName="AddRow" ToolTip="Add Item" />
                            </td>
                            <td style="width: 6%;">
                                <input type="hidden" id="hidFootItemSlno" runat="server" />
                                <ASP:ImageButton ImageUrl="../Img/Clear.png" ID="imgclear" Style="padding: 1px; cursor: pointer;"
                                    runat="server" CssClass="NewButton" CommandName="ClearItem" ToolTip="Clear Item" />
                                
                            </td>
                        </tr>
                        </tbody>
                        </table>
                    </FooterTemplate>
                </asp:Repeater>
                </div>
                <div id="RptitemDetails" style="width:100%;margin-left:.5%">
                <asp:Repeater ID="RptItemDetails" runat="server" Visible="false">
                    <HeaderTemplate>
                    </HeaderTemplate>
                    <ItemTemplate>
                        <tr class="TableData">
                            <td style="width: 4%;text-align:center">
                                <%#Container.DataItem("Slno")%>
                            </td>
                            <td style="width: 24%;">
                                <%#Container.DataItem("CBC_SLNO")%>
                                <input type="hidden" id="hidCbcSlNo" value='<%#Container.DataItem("CBC_SLNO")%>' runat="server" /><%#:Container.DataItem("CBC_CALLEDPERSON")%>
                            </td>
                            <td style="width: 24%;white-space:normal;">
                                <%#:Container.DataItem("CBC_CALLEDPERSON")%>
                                <input id="hdncalledPerson" type="hidden" value='<%#Container.DataItem("CBC_CALLEDPERSON")%>' runat="server" />
                            </td>
                            <td style="width: 20%;">
                                <%#Format(Container.DataItem("CBD_CALLEDDATE"), "dd/MM/yyyy hh:mm tt")%>
                                <input id="hdncalledDate" type="hidden" value='<%#Format(Container.DataItem("CBD_CALLEDDATE"), "dd/MM/yyyy hh:mm tt")%>' runat="server" />
                            </td>
                            <td style="width: 24%;white-space: normal">
                                <%#:Container.DataItem("CBC_CALLEDREASON")%>
                                <input id="hdnCalledReason" type="hidden" value='<%#Container.DataItem("CBC_CALLEDREASON")%>' runat="server" />
                            </td>
                            <td style="width: 3%;">
                                <ASP:ImageButton ImageUrl="../Img/Edit.png" Style="padding: 0px;margin-top:1px" ID="imgView" CommandArgument='<%#Container.DataItem("CBC_SLNO")%>'
                                    runat="server" CommandName="ViewRow" CssClass="NewButton" ToolTip="Edit Item" />
                                
                            </td>
                        </tr>
                    </ItemTemplate>
                    <FooterTemplate>
                     </tbody>
                        </table>
                    </FooterTemplate>
                </asp:Repeater>
                </div>
        </ContentTemplate>
        </ASP:UpdatePanel>
       
                <div style="position: fixed; bottom: 2px; left: 0px; width: 98%; padding: 10px;background-color: #f1f1f1;"
                    id="divFooterTools"  class="LGShadow">
                     <ASP:UpdatePanel ID="UpdatePanel3" runat="server" style="width:100%;height:100%;">
                     <ContentTemplate>
                     <table width="98%" border="0" cellspacing="0" cellpadding="2" style="height: 100%;">
                     <tr>
                     <td style="text-align: right">
                    <ASP:Button ID="btnView" runat="server" Text="View Previous" CssClass="NewButton" Style="padding: 5px;margin-left:50%" />
                    <ASP:Button ID="btSave" runat="server" Text="Save [Alt+S]" CssClass="NewButton"
                        Style="padding: 5px; " UseSubmitBehavior="false" />
                    <ASP:Button ID="btBack" Text="    Back    " runat="server" CssClass="NewButton" Style="padding: 5px;"
                        UseSubmitBehavior="false" Visible="false" />
                      <input name="CloseButton" type="button" class="NewButton" id="CloseButton" value="Close [Alt+D]"
                        style="padding: 5px; ">
                    <ASP:Button ID="btndummy" Text="Dummy" runat="server" CssClass="NewButton" 
                        Style="padding: 5px;
                        height: 37px; width: 100px; display: none;" />
                        </td>
                        </tr>
                        </table>
                      </ContentTemplate>
                      <Triggers>
                          <ASP:AsyncPostBackTrigger ControlID="btSave" EventName="Click" />
                          <ASP:AsyncPostBackTrigger ControlID="btnView" EventName="Click" />
                          <ASP:AsyncPostBackTrigger ControlID="btBack" EventName="Click" />
                      </Triggers>
                     </ASP:UpdatePanel>
                </div>
         
    </div>
     <div id="divSaveMessage" style="">
        Data Saved.</div>
    <!--SummaryDiv"-->
    </form>
</body>
</html>
