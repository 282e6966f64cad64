''' <summary>
''' Headless Chromium on the started site (start.sh): signs in through the stand-in and works the page as a ward would.
''' CODEBLUE_URL names the site, http://127.0.0.1:8080 by default.
''' </summary>
Public Class PageSession
    Implements IDisposable

    Public ReadOnly Site As String = If(Environment.GetEnvironmentVariable("CODEBLUE_URL"), "http://127.0.0.1:8080")
    Public ReadOnly Driver As ChromeDriver
    Public ReadOnly CallDate As String = Date.Today.ToString("dd/MM/yyyy")

    Public Sub New()
        Dim options As New ChromeOptions With {.BinaryLocation = "/usr/bin/chromium"}
        options.AddArguments("--headless", "--no-sandbox", "--disable-gpu", "--disable-quic", "--no-first-run",
                             "--disable-background-networking", "--disable-component-update", "--disable-sync")
        Driver = New ChromeDriver(ChromeDriverService.CreateDefaultService("/usr/bin", "chromedriver"), options)
    End Sub

    ''' <summary>Signs in and opens the page for a patient visit of its own</summary>
    Public Sub OpenNewVisit(Optional ByVal userName As String = "Ward 7")
        Driver.Navigate().GoToUrl(Site & "/SignIn.axd?UserName=" & Uri.EscapeDataString(userName) & "&Pt_No=PT1&VisitNo=" &
                                  Guid.NewGuid().ToString("N").Substring(0, 12) & "&DoCode=D001&VisitDate=" & Date.Today.AddDays(-1).ToString("dd/MM/yyyy"))
        Wait(Function() Driver.FindElements(By.Id("txtDocName")).Count = 1)
    End Sub

    Public Function Field(ByVal id As String) As IWebElement
        Return Driver.FindElement(By.Id(id))
    End Function

    Public Sub Wait(ByVal condition As Func(Of Boolean))
        Dim wait As New WebDriverWait(Driver, TimeSpan.FromSeconds(20))
        wait.IgnoreExceptionTypes(GetType(StaleElementReferenceException))
        wait.Until(Function(d) condition())
    End Sub

    ''' <summary>Clicks a control and waits for the async postback that it starts to end</summary>
    Public Sub PostBack(ByVal id As String)
        PostBack(Sub() Field(id).Click())
    End Sub

    ''' <summary>Does what starts an async postback and waits for it to end</summary>
    Public Sub PostBack(ByVal start As Action)
        Driver.ExecuteScript("window.postBackDone = false; Sys.WebForms.PageRequestManager.getInstance().add_endRequest(function () { window.postBackDone = true; });")
        start()
        Wait(Function() CBool(Driver.ExecuteScript("return window.postBackDone === true;")))
    End Sub

    ''' <summary>Clicks the image button of that ID on that row of a list (static IDs repeat on every row)</summary>
    Public Sub PostBackOnRow(ByVal id As String, ByVal row As Integer)
        PostBack(Sub() Driver.FindElements(By.Id(id))(row).Click())
    End Sub

    ''' <summary>Opens the call on that row of the previous calls (btnView, then ViewRow)</summary>
    Public Sub OpenPreviousCall(ByVal row As Integer)
        PostBack("btnView")
        PostBackOnRow("imgView", row)
    End Sub

    ''' <summary>Sets a read-only field that a picker fills</summary>
    Public Sub SetValue(ByVal id As String, ByVal value As String)
        Driver.ExecuteScript("document.getElementById(arguments[0]).value = arguments[1];", id, value)
    End Sub

    ''' <summary>Types into a look-up field and picks the entry that the list offers</summary>
    Public Sub Choose(ByVal id As String, ByVal typed As String, ByVal entry As String)
        Field(id).Clear()
        Field(id).SendKeys(typed)
        Dim offered As IWebElement = Nothing
        Wait(Function()
                 offered = Driver.FindElements(By.XPath("//ul[contains(@class,'ui-autocomplete')]//div[text()='" & entry & "']")).FirstOrDefault(Function(e) e.Displayed)
                 Return offered IsNot Nothing
             End Function)
        offered.Click()
    End Sub

    ''' <summary>Fills the staff entry row and adds it (AddRow); staffType is N, D or O</summary>
    Public Sub AddStaff(ByVal department As String, ByVal staffType As String, ByVal staff As String, ByVal arrived As String)
        If department <> "" Then Choose("TxtDepartmentlist", department.Substring(0, 3), department)
        Field("TxtStaffType").FindElement(By.CssSelector("option[value='" & staffType & "']")).Click()
        If staffType = "O" Then
            Field("TxtStaff").Clear()
            Field("TxtStaff").SendKeys(staff)
        ElseIf staff <> "" Then
            Choose("TxtStaff", staff.Substring(0, 3), staff)
        End If
        SetValue("TxtArrivedTime", arrived)
        PostBack("imgAdd")
    End Sub

    ''' <summary>The text of the warning on show, which it then closes</summary>
    Public Function Warning() As String
        Dim text As String = ""
        Wait(Function()
                 Dim shown = Driver.FindElements(By.CssSelector(".ui-dialog-content")).Where(Function(e) e.Displayed).ToList()
                 If shown.Count > 0 Then text = shown(0).Text
                 Return shown.Count > 0
             End Function)
        Driver.ExecuteScript("$('.ui-dialog-content').dialog('close');")
        Return text
    End Function

    ''' <summary>The visible rows of a list (the staff list RptProcedReq or the previous calls RptItemDetails), as their text</summary>
    Public Function Rows(ByVal listDiv As String) As List(Of String)
        Return Driver.FindElements(By.CssSelector("#" & listDiv & " tr.TableData")).Where(Function(r) r.FindElements(By.TagName("input")).All(Function(i) i.GetAttribute("type") <> "text")).Select(Function(r) r.Text).ToList()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Driver.Quit()
    End Sub

End Class
