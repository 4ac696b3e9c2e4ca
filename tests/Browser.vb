Imports OpenQA.Selenium
Imports OpenQA.Selenium.Chrome
Imports OpenQA.Selenium.Support.UI

''' <summary>Headless Chromium on the page, with the page's script errors kept in window.scriptErrors.</summary>
Public Class Browser
    Implements IDisposable

    Public ReadOnly Driver As ChromeDriver

    Public Sub New()
        Dim options As New ChromeOptions With {.BinaryLocation = "/usr/bin/chromium"}
        options.AddArguments("--headless", "--no-sandbox", "--disable-gpu", "--disable-background-networking",
                             "--disable-component-update", "--disable-sync", "--no-first-run", "--window-size=1280,900")
        Driver = New ChromeDriver(ChromeDriverService.CreateDefaultService("/usr/bin", "chromedriver"), options)
        Driver.ExecuteCdpCommand("Page.addScriptToEvaluateOnNewDocument", New Dictionary(Of String, Object) From {
            {"source", "window.scriptErrors = []; window.addEventListener('error', function (e) { scriptErrors.push(e.message); });"}})
    End Sub

    ''' <summary>Opens the page and counts its async postbacks in window.postBacks.</summary>
    Public Sub Open()
        Driver.Navigate().GoToUrl(Url)
        Js("window.postBacks = 0; Sys.WebForms.PageRequestManager.getInstance().add_endRequest(function () { postBacks++; });")
    End Sub

    Public Function Js(ByVal script As String, ParamArray args() As Object) As Object
        Return Driver.ExecuteScript(script, args)
    End Function

    Public Sub Click(ByVal css As String)
        Driver.FindElement(By.CssSelector(css)).Click()
    End Sub

    Public Sub WaitFor(ByVal condition As Func(Of Boolean))
        Dim wait As New WebDriverWait(Driver, TimeSpan.FromSeconds(20))
        wait.Until(Function(d) condition())
    End Sub

    ''' <summary>Clicks and waits for the async postback that the click starts to end.</summary>
    Public Sub PostBack(ByVal css As String)
        Dim before = CLng(Js("return postBacks;"))
        Click(css)
        WaitFor(Function() CLng(Js("return postBacks;")) > before)
    End Sub

    ''' <summary>Picks the day offset days from today in the date picker of the box.</summary>
    Public Sub PickDate(ByVal box As String, ByVal offset As Integer)
        Dim day = Date.Today.AddDays(offset)
        Click(box)
        Dim picker As IWebElement = Nothing
        WaitFor(Function()
                    picker = Driver.FindElements(By.CssSelector(".xdsoft_datetimepicker")).FirstOrDefault(Function(e) e.Displayed)
                    Return picker IsNot Nothing
                End Function)
        If day.Month <> Date.Today.Month Then picker.FindElement(By.CssSelector(".xdsoft_prev")).Click()
        picker.FindElement(By.CssSelector($"td.xdsoft_date[data-date='{day.Day}'][data-month='{day.Month - 1}'][data-year='{day.Year}']")).Click()
    End Sub

    ''' <summary>The listed charts' visit serial numbers, in the list's order.</summary>
    Public Function Charts() As String()
        Return CType(Js("return $('.RwData input[name$=""hidvscslno""]').map(function () { return this.value; }).get();"), IEnumerable(Of Object)).Select(Function(o) CStr(o)).ToArray()
    End Function

    ''' <summary>The text of the message dialog, once it shows.</summary>
    Public Function Message() As String
        WaitFor(Function() Driver.FindElement(By.Id("divErrorMessage")).Displayed)
        Return Driver.FindElement(By.Id("divErrorMessage")).Text
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Driver.Quit()
    End Sub
End Class
