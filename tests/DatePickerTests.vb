Imports PuppeteerSharp
Imports Xunit

' Drives the example page served by ./serve in Debian's chromium.
Public Class DatePickerTests
    Implements IAsyncLifetime

    Private browser As IBrowser
    Private page As IPage
    Private html As String

    Public Async Function InitializeAsync() As Task Implements IAsyncLifetime.InitializeAsync
        browser = Await Puppeteer.LaunchAsync(New LaunchOptions With {
            .ExecutablePath = "/usr/bin/chromium",
            .Args = {"--no-sandbox", "--disable-background-networking"}})
        page = Await browser.NewPageAsync()
        ' The raw page markup is kept so the first test can check where the script sits.
        html = Await (Await page.GoToAsync("http://127.0.0.1:8080/Default.aspx")).TextAsync()
    End Function

    Public Function DisposeAsync() As Task Implements IAsyncLifetime.DisposeAsync
        Return browser.CloseAsync()
    End Function

    Private Function Value(expression As String) As Task(Of String)
        Return page.EvaluateExpressionAsync(Of String)(expression)
    End Function

    Private Async Function PickChristmas() As Task
        Await page.ClickAsync("#picker_uxSelect")
        ' Clicking the icon is expected to put a date input on the page; setting its ISO value and
        ' dispatching change simulates a user's choice.
        Await page.EvaluateExpressionAsync("var chooser = document.querySelector('input[type=date]');" &
            "chooser.value = '2026-12-25'; chooser.dispatchEvent(new Event('change'))")
    End Function

    Private Function Save() As Task
        ' The navigation wait starts together with the click, so the postback's navigation is not
        ' missed.
        Return Task.WhenAll(page.WaitForNavigationAsync(), page.ClickAsync("#save"))
    End Function

    <Fact>
    Public Async Function ShowsTheScriptBoxIconAndHiddenField() As Task
        ' IndexOf gives -1 when the function is absent, which falls outside the range; the upper
        ' bound means it must also come before the first table.
        Assert.InRange(html.IndexOf("function pelraviaPickDate("), 0, html.IndexOf("<table"))
        Assert.NotNull(Await page.QuerySelectorAsync("#picker_uxDate[readonly]"))
        ' Prefixing an empty string turns the numeric naturalWidth into the string the helper
        ' returns.
        Assert.Equal("1", Await Value("'' + picker_uxSelect.naturalWidth"))
        Assert.EndsWith("App_Themes/Pelravia/calendar.gif", Await Value("picker_uxSelect.src"))
        Assert.Equal("none", Await Value("getComputedStyle(picker_uxPostValue).display"))
    End Function

    <Fact>
    Public Async Function PickingADateFillsBothFields() As Task
        Await PickChristmas()
        Assert.Equal("25/12/2026", Await Value("picker_uxDate.value"))
        Assert.Equal("25/12/2026", Await Value("picker_uxPostValue.value"))
    End Function

    <Fact>
    Public Async Function SaveReadsThePickedDateOrNone() As Task
        Await PickChristmas()
        Await Save()
        ' The saved element is expected to show the ISO form of the date read back through the
        ' dd/MM/yyyy field.
        Assert.Equal("2026-12-25", Await Value("saved.textContent"))
        Assert.Equal("25/12/2026", Await Value("picker_uxDate.value"))
        ' Clearing only the hidden field checks both that the saved result becomes empty and that
        ' postback copies the empty value into the visible box.
        Await page.EvaluateExpressionAsync("picker_uxPostValue.value = ''")
        Await Save()
        Assert.Equal("", Await Value("saved.textContent"))
        Assert.Equal("", Await Value("picker_uxDate.value"))
    End Function
End Class
