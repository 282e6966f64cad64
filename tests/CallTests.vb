''' <summary>
''' The call: save it (btSave, Alt+S), its warnings, open a previous call and save its changes (ViewRow), the pickers, close
''' </summary>
Public Class CallTests
    Implements IClassFixture(Of PageSession)

    Private ReadOnly page As PageSession

    ''' <summary>
    ''' xUnit builds the class anew for each test while sharing the PageSession fixture. So each
    ''' test signs in again on a visit number of its own, and the calls of other tests never show in
    ''' its previous calls.
    ''' </summary>
    Public Sub New(ByVal session As PageSession)
        page = session
        page.OpenNewVisit()
    End Sub

    <Fact>
    Public Sub Save_StoresTheCallWithADoctorAndAnOthersRow_ListedInPreviousCalls()
        ' The called time is read-only and filled by a picker, so it is set by script. CallDate is
        ' today as dd/MM/yyyy.
        page.SetValue("TxtCalledDateTime", page.CallDate & " 10:30 AM")
        page.Field("txtRemarks").SendKeys("Cardiac arrest &lt;b&gt;")
        page.AddStaff("Cardiology", "D", "Anil Kumar", "10:40 AM")
        ' For type O the name is typed, not picked from the look-up list.
        page.AddStaff("Emergency Medicine", "O", "Porter &amp; Ravi", "10:45 AM")

        page.PostBack("btSave")
        Assert.True(page.Field("divSaveMessage").Displayed)
        ' After a save the staff list is empty, ready for another call.
        Assert.Empty(page.Rows("Rptprocedreqdiv"))

        page.PostBack("btnView")
        Dim calls As List(Of String) = page.Rows("RptitemDetails")
        ' One call, since the visit is new to this test. Its called person is the user name that
        ' OpenNewVisit signs in with by default.
        Assert.Single(calls)
        Assert.Contains("Ward 7", calls(0))
        Assert.Contains(page.CallDate & " 10:30 AM Cardiac arrest &lt;b&gt;", calls(0))
        page.PostBackOnRow("imgView", 0)
        ' The list shows the type as a word: D as Doctor, O as Others.
        Assert.Equal({"1 Cardiology Doctor Anil Kumar 10:40 AM", "2 Emergency Medicine Others Porter &amp; Ravi 10:45 AM"},
                     page.Rows("Rptprocedreqdiv"))
    End Sub

    ''' <summary>
    ''' Each save is refused with the warning for the first missing or wrong value, and the test
    ''' fills them one at a time in that order.
    ''' </summary>
    <Fact>
    Public Sub Save_RefusesNoCalledPersonNoCalledTimeNoStaffAndArrivalBeforeTheCall_StoresAnArrivalAfterMidnight()
        ' The called person is filled in from the sign-in, so it is cleared first.
        page.Field("txtDocName").Clear()
        page.PostBack("btSave")
        Assert.Equal("Please Enter The Called Person", page.Warning())

        page.Field("txtDocName").SendKeys("Ward 7")
        page.PostBack("btSave")
        Assert.Equal("Please Enter Called Date & Time", page.Warning())

        page.SetValue("TxtCalledDateTime", page.CallDate & " 10:30 AM")
        page.PostBack("btSave")
        Assert.Equal("Please add staff details", page.Warning())

        page.AddStaff("Cardiology", "D", "Anil Kumar", "10:20 AM")
        page.PostBack("btSave")
        ' An arrival of 10:20 AM, before the 10:30 AM call, is refused.
        Assert.Equal("Arrived time must be greater than called time", page.Warning())

        ' The call moves to 11:50 PM and the row's arrival to 12:05 AM. The test expects this
        ' clock time, earlier than the call's, to be accepted and stored.
        page.SetValue("TxtCalledDateTime", page.CallDate & " 11:50 PM")
        page.PostBackOnRow("imgEdit", 0)
        ' Setting the value by script fires no events, so jQuery's change() raises the change that
        ' the page listens for.
        page.Driver.ExecuteScript("$('#TxtArrivedTime').val('12:05 AM').change();")
        ' After EditRow, AddRow puts the changed row back in its place.
        page.PostBack("imgAdd")
        page.PostBack("btSave")
        page.PostBack("btnView")
        Assert.Single(page.Rows("RptitemDetails"))
        page.PostBackOnRow("imgView", 0)
        Assert.Equal({"1 Cardiology Doctor Anil Kumar 12:05 AM"}, page.Rows("Rptprocedreqdiv"))
    End Sub

    <Fact>
    Public Sub ViewRow_OpensAPreviousCallAndSavesItsChanges()
        page.SetValue("TxtCalledDateTime", page.CallDate & " 10:30 AM")
        page.Field("txtRemarks").SendKeys("Collapse")
        page.AddStaff("Cardiology", "D", "Anil Kumar", "10:40 AM")
        page.PostBack("btSave")

        page.OpenPreviousCall(0)
        Assert.Equal(page.CallDate & " 10:30 AM", page.Field("TxtCalledDateTime").GetAttribute("value"))
        Assert.Equal("Collapse", page.Field("txtRemarks").GetAttribute("value"))
        page.PostBackOnRow("imgEdit", 0)
        page.SetValue("TxtArrivedTime", "10:35 AM")
        page.PostBack("imgAdd")
        page.AddStaff("Intensive Care", "N", "Asha Varghese", "10:50 AM")
        page.Field("txtRemarks").Clear()
        page.Field("txtRemarks").SendKeys("Collapse in ward")
        ' Alt+S saves just as btSave does. The keystroke goes to the page inside PostBack, which
        ' waits for the save's postback to end.
        page.PostBack(Sub() page.Field("txtRemarks").SendKeys(Keys.Alt & "s"))

        page.PostBack("btnView")
        ' Still one call, so saving an opened call updated it rather than storing a second.
        Assert.Single(page.Rows("RptitemDetails"))
        page.PostBackOnRow("imgView", 0)
        Assert.Equal("Collapse in ward", page.Field("txtRemarks").GetAttribute("value"))
        ' The edited row keeps place 1 and the added nurse row follows it.
        Assert.Equal({"1 Cardiology Doctor Anil Kumar 10:35 AM", "2 Intensive Care Nurse Asha Varghese 10:50 AM"},
                     page.Rows("Rptprocedreqdiv"))
    End Sub

    <Fact>
    Public Sub Save_ANewCallAfterAChangedCallSavedOrAfterBack_IsStoredApart()
        page.SetValue("TxtCalledDateTime", page.CallDate & " 10:00 AM")
        page.Field("txtRemarks").SendKeys("first")
        page.AddStaff("Cardiology", "D", "Anil Kumar", "10:10 AM")
        page.PostBack("btSave")
        ' The first call is reopened and saved unchanged. The next new call must then still get a
        ' number of its own.
        page.OpenPreviousCall(0)
        page.PostBack("btSave")

        page.SetValue("TxtCalledDateTime", page.CallDate & " 11:00 AM")
        page.Field("txtRemarks").SendKeys("second")
        page.AddStaff("Intensive Care", "N", "Asha Varghese", "11:10 AM")
        page.PostBack("btSave")
        page.OpenPreviousCall(0)
        page.PostBack("btnView")
        ' The second call is opened and the test leaves through View and Back, after which a new
        ' call must again be stored apart.
        page.PostBack("btBack")

        page.SetValue("TxtCalledDateTime", page.CallDate & " 12:00 PM")
        page.Field("txtRemarks").SendKeys("third")
        page.AddStaff("Emergency Medicine", "O", "Porter Ravi", "12:10 PM")
        page.PostBack("btSave")

        page.PostBack("btnView")
        Assert.Equal(3, page.Rows("RptitemDetails").Count)
        ' Pairs of remarks and single staff row, newest first. Row r reads expected(2r) and
        ' expected(2r+1), so row 1 checks "second" and its nurse row.
        Dim expected = {"third", "1 Emergency Medicine Others Porter Ravi 12:10 PM", "second", "1 Intensive Care Nurse Asha Varghese 11:10 AM",
                        "first", "1 Cardiology Doctor Anil Kumar 10:10 AM"}
        For row As Integer = 0 To 2
            page.OpenPreviousCall(row)
            Assert.Equal(expected(2 * row), page.Field("txtRemarks").GetAttribute("value"))
            Assert.Equal({expected(2 * row + 1)}, page.Rows("Rptprocedreqdiv"))
        Next
    End Sub

    <Fact>
    Public Sub Pickers_FillTheReadOnlyCalledTimeAndArrivalTime()
        page.Field("TxtCalledDateTime").Click()
        ' The picker's current-time button fills the field, and its close button shuts the picker.
        page.Driver.FindElement(By.CssSelector("#ui-datepicker-div .ui-datepicker-current")).Click()
        page.Driver.FindElement(By.CssSelector("#ui-datepicker-div .ui-datepicker-close")).Click()
        ' The called time gets today's date and a 12-hour clock time.
        Assert.Matches("^" & page.CallDate & " \d\d:\d\d [AP]M$", page.Field("TxtCalledDateTime").GetAttribute("value"))

        page.Field("TxtArrivedTime").Click()
        page.Driver.FindElement(By.CssSelector("#ui-datepicker-div .ui-datepicker-current")).Click()
        page.Driver.FindElement(By.CssSelector("#ui-datepicker-div .ui-datepicker-close")).Click()
        Assert.Matches("^\d\d:\d\d [AP]M$", page.Field("TxtArrivedTime").GetAttribute("value"))
    End Sub

    <Fact>
    Public Sub Close_ClosesThePagesWindow()
        Dim opener As String = page.Driver.CurrentWindowHandle
        ' A second window is opened by script because browsers let script close only windows that
        ' script opened.
        page.Driver.ExecuteScript("window.open(location.href, 'codeblue');")
        page.Driver.SwitchTo().Window(page.Driver.WindowHandles.Last())
        page.Wait(Function() page.Driver.FindElements(By.Id("CloseButton")).Count = 1)

        ' Alt+D closes the page's window.
        page.Driver.FindElement(By.TagName("body")).SendKeys(Keys.Alt & "d")

        page.Wait(Function() page.Driver.WindowHandles.Count = 1)
        ' The test returns to the first window so that later tests of the shared session still
        ' have one to drive.
        page.Driver.SwitchTo().Window(opener)
    End Sub

End Class
