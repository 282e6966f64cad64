''' <summary>
''' The staff entry row: add (AddRow), edit (EditRow), delete (DeleteRow) and clear (ClearItem) attending staff
''' </summary>
Public Class StaffRowTests
    Implements IClassFixture(Of PageSession)

    Private ReadOnly page As PageSession

    Public Sub New(ByVal session As PageSession)
        page = session
        ' Each test starts on a new visit with the called time set to 10:30 AM.
        page.OpenNewVisit()
        page.SetValue("TxtCalledDateTime", page.CallDate & " 10:30 AM")
    End Sub

    <Fact>
    Public Sub AddRow_RefusesBlankDepartmentInvalidStaffBlankArrivalAndDuplicates_AddsANameWithAnApostrophe()
        page.PostBack("imgAdd")
        ' An empty entry row is refused first for its department.
        Assert.Equal("Department cannot be blank", page.Warning())

        page.Choose("TxtDepartmentlist", "Car", "Cardiology")
        page.Field("TxtStaffType").FindElement(By.CssSelector("option[value='D']")).Click()
        ' A staff name typed without picking it from the list is not accepted.
        page.Field("TxtStaff").SendKeys("Anil Kumar")
        page.SetValue("TxtArrivedTime", "10:40 AM")
        page.PostBack("imgAdd")
        Assert.Equal("Invalid Staff Data", page.Warning())
        ' A refused row keeps what was entered, as the arrival time shows.
        Assert.Equal("10:40 AM", page.Field("TxtArrivedTime").GetAttribute("value"))

        page.Choose("TxtStaff", "Ani", "Anil Kumar")
        page.SetValue("TxtArrivedTime", "")
        page.PostBack("imgAdd")
        Assert.Equal("Arrived Time cannot be blank", page.Warning())
        ' None of the refused attempts added a row.
        Assert.Empty(page.Rows("Rptprocedreqdiv"))

        page.AddStaff("Cardiology", "D", "Anil Kumar", "10:40 AM")
        ' Same department, type and staff with another arrival time still counts as a duplicate.
        page.AddStaff("Cardiology", "D", "Anil Kumar", "10:50 AM")
        Assert.Equal("Data Already added", page.Warning())
        ' A name with an apostrophe is stored and shown as typed.
        page.AddStaff("Emergency Medicine", "O", "Ann O'Neil", "10:50 AM")
        Assert.Equal({"1 Cardiology Doctor Anil Kumar 10:40 AM", "2 Emergency Medicine Others Ann O'Neil 10:50 AM"}, page.Rows("Rptprocedreqdiv"))
    End Sub

    <Fact>
    Public Sub EditRow_LoadsTheRowIntoTheEntryRowAndAddRowStoresTheChange()
        page.AddStaff("Cardiology", "D", "Anil Kumar", "10:40 AM")
        page.AddStaff("Intensive Care", "N", "Asha Varghese", "10:45 AM")
        page.AddStaff("Emergency Medicine", "O", "Porter Ravi", "10:50 AM")
        page.PostBackOnRow("imgDelete", 0)

        ' After deleting row 0, the Others row sits at index 1.
        page.PostBackOnRow("imgEdit", 1)
        Assert.Equal("Emergency Medicine", page.Field("TxtDepartmentlist").GetAttribute("value"))
        Assert.Equal("O", page.Field("TxtStaffType").GetAttribute("value"))
        Assert.Equal("Porter Ravi", page.Field("TxtStaff").GetAttribute("value"))
        Assert.Equal("10:50 AM", page.Field("TxtArrivedTime").GetAttribute("value"))
        page.Choose("TxtDepartmentlist", "Car", "Cardiology")
        ' Only the department changed, and the row keeps its place 2 and its type Others.
        page.PostBack("imgAdd")

        Assert.Equal({"1 Intensive Care Nurse Asha Varghese 10:45 AM", "2 Cardiology Others Porter Ravi 10:50 AM"},
                     page.Rows("Rptprocedreqdiv"))
    End Sub

    <Fact>
    Public Sub DeleteRow_DropsAnUnsavedRowAndRemovesASavedOneOnSave_ThenARowAddedIsSaved()
        page.AddStaff("Cardiology", "D", "Anil Kumar", "10:40 AM")
        page.AddStaff("Intensive Care", "N", "Asha Varghese", "10:45 AM")
        page.AddStaff("Emergency Medicine", "O", "Porter Ravi", "10:50 AM")
        ' An unsaved row is dropped from the list at once.
        page.PostBackOnRow("imgDelete", 2)
        Assert.Equal({"1 Cardiology Doctor Anil Kumar 10:40 AM", "2 Intensive Care Nurse Asha Varghese 10:45 AM"},
                     page.Rows("Rptprocedreqdiv"))
        page.PostBack("btSave")

        page.OpenPreviousCall(0)
        page.PostBackOnRow("imgDelete", 0)
        ' A saved row disappears from the list, and the remaining row keeps its place number 2
        ' until the save.
        Assert.Equal({"2 Intensive Care Nurse Asha Varghese 10:45 AM"}, page.Rows("Rptprocedreqdiv"))
        page.PostBack("btSave")

        page.OpenPreviousCall(0)
        ' Reopened, the remaining row shows as 1, since the list numbers rows afresh though its
        ' stored order is still 2.
        Assert.Equal({"1 Intensive Care Nurse Asha Varghese 10:45 AM"}, page.Rows("Rptprocedreqdiv"))
        page.AddStaff("Emergency Medicine", "O", "Porter Ravi", "10:50 AM")
        page.PostBack("btSave")

        page.OpenPreviousCall(0)
        ' The added row comes after the kept one.
        Assert.Equal({"1 Intensive Care Nurse Asha Varghese 10:45 AM", "2 Emergency Medicine Others Porter Ravi 10:50 AM"},
                     page.Rows("Rptprocedreqdiv"))
    End Sub

    <Fact>
    Public Sub ClearItem_EmptiesTheEntryRow()
        page.Choose("TxtDepartmentlist", "Car", "Cardiology")
        page.Field("TxtStaffType").FindElement(By.CssSelector("option[value='N']")).Click()
        page.Choose("TxtStaff", "Ash", "Asha Varghese")
        page.SetValue("TxtArrivedTime", "10:40 AM")

        page.PostBack("imgclear")

        ' All four entry fields must be empty, the staff type included, since its --Select--
        ' choice has the value "".
        For Each id As String In {"TxtDepartmentlist", "TxtStaffType", "TxtStaff", "TxtArrivedTime"}
            Assert.Equal("", page.Field(id).GetAttribute("value"))
        Next
    End Sub

End Class
