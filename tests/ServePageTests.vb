<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The page as the site serves it: opened through the sign-in stand-in, and its two lists
''' </summary>
Public Class ServePageTests
    Implements IClassFixture(Of PageSession)

    Private ReadOnly page As PageSession

    ''' <summary>
    ''' No visit is opened here; each test opens its own page, or none.
    ''' </summary>
    Public Sub New(ByVal session As PageSession)
        page = session
    End Sub

    <Fact>
    Public Sub OpenedThroughSignIn_ShowsUserAsCalledPersonAndStaffEntryRow()
        page.OpenNewVisit("Ward 7")

        Assert.Equal("Ward 7", page.Field("txtDocName").GetAttribute("value"))
        Assert.Equal({"--Select--", "Nurse", "Doctor", "Others"},
                     page.Field("TxtStaffType").FindElements(By.TagName("option")).Select(Function(o) o.GetDomProperty("text")))
        Assert.True(page.Field("TxtDepartmentlist").Displayed)
    End Sub

    <Fact>
    Public Sub OpenedWithoutSession_LandsOnSignIn()
        ' Cookies can be removed only for the site the browser is on. So the site is visited
        ' first, and deleting its cookies ends the signed-in session.
        page.Driver.Navigate().GoToUrl(page.Site & "/SignIn.axd")
        page.Driver.Manage().Cookies.DeleteAllCookies()

        page.Driver.Navigate().GoToUrl(page.Site & "/Casualty/CodeBlueEntry.aspx?Pt_No=PT1&VisitNo=V1")

        Assert.Contains("/SignIn.axd", page.Driver.Url)
        ' The sign-in form is shown, with its user name field.
        Assert.Equal(1, page.Driver.FindElements(By.Name("UserName")).Count)
    End Sub

    <Fact>
    Public Sub ViewPreviousThenBack_SwapsStaffListAndPreviousCalls()
        page.OpenNewVisit()

        page.PostBack("btnView")
        ' After View the staff entry row is gone from the page, not merely hidden, and btSave goes
        ' with it.
        Assert.Empty(page.Driver.FindElements(By.Id("TxtDepartmentlist")))
        Assert.Contains("Request No.", page.Field("RptitemDetails").Text)
        Assert.True(page.Field("btBack").Displayed)
        Assert.Empty(page.Driver.FindElements(By.Id("btSave")))

        page.PostBack("btBack")
        Assert.True(page.Field("TxtDepartmentlist").Displayed)
        Assert.DoesNotContain("Request No.", page.Field("RptitemDetails").Text)
        Assert.True(page.Field("btSave").Displayed)
    End Sub

End Class
