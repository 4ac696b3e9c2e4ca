Imports OpenQA.Selenium
Imports Xunit

''' <summary>The page's jobs in Chromium, through its own script.</summary>
Public Class BrowserTests
    Implements IClassFixture(Of Browser)

    ''' <summary>
    ''' One Browser, shared through IClassFixture, serves every test in the class, so the driver and
    ''' its windows carry over between tests.
    ''' </summary>
    Private ReadOnly _browser As Browser

    Public Sub New(ByVal browser As Browser)
        _browser = browser
        ' xUnit builds a new instance for each test, so every test starts from a fresh load with
        ' postBacks at 0 and scriptErrors empty.
        _browser.Open()
    End Sub

    <Fact>
    Public Sub PickedRangeAndVisitTypeListTheirCharts()
        _browser.PickDate("#txtFrom", -1)
        _browser.PickDate("#txtTo", 0)
        _browser.Click("#lblselcdoc")
        _browser.PostBack("#btnShow")
        Assert.Equal({"V097", "V103", "V105"}, _browser.Charts())
        Assert.Equal("Mrs. Lakshmi D'Souza", CStr(_browser.Js("return $('.RwData:first td[title]').attr('title');")))
        ' The picked From date must survive the async postback, written as dd/MM/yyyy.
        Assert.Equal(Day(-1), CStr(_browser.Js("return $('#txtFrom').val();")))
        Assert.True(CBool(_browser.Js("return $('#lblselcdoc').hasClass('lblchkd');")))
        ' Holds uncaught errors since the constructor loaded the page, including any raised during
        ' the postback.
        Assert.Empty(CType(_browser.Js("return scriptErrors;"), IEnumerable(Of Object)))
    End Sub

    <Fact>
    Public Sub ToBeforeFromShowsTheErrorDialog()
        ' From is still today, so a To of yesterday is before it; Message waits until the dialog
        ' shows.
        _browser.PickDate("#txtTo", -1)
        _browser.PostBack("#btnShow")
        Assert.Equal("To date must be greater than From date.", _browser.Message())
    End Sub

    <Fact>
    Public Sub ChoosingOneDoctorNamesThemAndShowListsTheirCharts()
        _browser.Click("#lblDocName")
        ' The list item carries the bare name; the label checked below adds the "Dr. " prefix.
        Assert.Equal("Anil Kumar", CStr(_browser.Js("return $('#divDocSel li[data-docode=D01]').attr('data-docname');")))
        _browser.PostBack("#divDocSel li[data-docode='D01'] > a")
        Assert.Equal("Dr. Anil Kumar", _browser.Driver.FindElement(By.Id("lblDocName")).Text)
        Assert.True(_browser.Driver.FindElement(By.Id("divDocSel")).Displayed)
        _browser.PostBack("#btnShow")
        Assert.Equal({"V101"}, _browser.Charts())
    End Sub

    <Fact>
    Public Sub SelectAllChoosesEveryDoctor()
        _browser.Click("#lblDocName")
        _browser.PostBack("#divDocSel li[data-docode='D01'] > a")
        _browser.PostBack("#divDocSel li[data-docode='D02'] > a")
        _browser.Click("#imgDocClose")
        _browser.PostBack("#btnShow")
        Assert.Equal({"V101", "V102"}, _browser.Charts())
        _browser.Click("#lblDocName")
        ' With only some doctors chosen the all box stays clear; posting it checks the box and
        ' fills hiddoccode with every code, compared sorted.
        Assert.False(_browser.Driver.FindElement(By.Id("ChkDrAll")).Selected)
        _browser.PostBack("#ChkDrAll")
        Assert.Equal("Selected Doctor's", _browser.Driver.FindElement(By.Id("lblDocName")).Text)
        Assert.True(_browser.Driver.FindElement(By.Id("ChkDrAll")).Selected)
        Assert.Equal("D01,D02,D03", CStr(_browser.Js("return $('#hiddoccode').val().split(',').sort().join(',');")))
    End Sub

    ''' <summary>Picks, from the reason list of the first row's box, the reason with that text.</summary>
    Private Sub PickReason(ByVal text As String)
        _browser.Click(".RwData .clsDictList")
        ' The XPath matches the list entry whose whole text equals text.
        _browser.Driver.FindElement(By.XPath($"//div[@id='DivINSLst']/div[.='{text}']")).Click()
    End Sub

    <Fact>
    Public Sub PickingAReasonAndSavingStoresIt()
        _browser.Click("#lblselcdoc")
        _browser.PostBack("#btnShow")
        PickReason("Chart in the ward")
        _browser.PostBack("#btnSave")
        Assert.Equal("Data updated successfully", _browser.Message())
        ' The box keeps the reason text and the hidden .ReasonLIst field holds its code.
        Assert.Equal("Chart in the ward R02", CStr(_browser.Js("return $('.RwData:first .clsDictList').val() + ' ' + $('.RwData:first .ReasonLIst').val();")))
        ' V103 is checked because it is expected to be the first listed chart, the row PickReason
        ' filled.
        Assert.Equal("R02", CStr(DatabaseScalar("SELECT rs_code FROM missing_chart_reason WHERE vscslno = 'V103'")))
    End Sub

    <Fact>
    Public Sub TypingAReasonWithoutPickingOneIsNotSaved()
        ' Typing leaves the row's reason code empty, which the save refuses.
        _browser.Driver.FindElement(By.CssSelector(".RwData .clsDictList")).SendKeys("Lost")
        _browser.PostBack("#btnSave")
        Assert.Equal("Reason cannot be blank", _browser.Message())
    End Sub

    <Fact>
    Public Sub PrintWritesTheListWithItsReasonsIntoThePrintFrame()
        ' No Show is posted, so the list the page opened with is the one printed.
        PickReason("Chart misplaced")
        _browser.Click("#btnPrint")
        ' The frame's text is read right after the click, with no wait for a postback.
        Dim printed = CStr(_browser.Js("return $('#divPrint').contents().find('body').text();"))
        Assert.Contains("P1001", printed)
        Assert.Contains("P1002", printed)
        Assert.Contains("Chart misplaced", printed)
    End Sub

    <Fact>
    Public Sub RefreshListsTodayAgain()
        ' Both dates are set by script rather than the picker, in the page's dd/MM/yyyy form.
        _browser.Js("$('#txtFrom, #txtTo').val(arguments[0]);", Day(-1))
        _browser.PostBack("#btnShow")
        Assert.Equal({"V096"}, _browser.Charts())
        _browser.PostBack("#btnRefresh")
        Assert.Equal(Day(0) & " " & Day(0), CStr(_browser.Js("return $('#txtFrom').val() + ' ' + $('#txtTo').val();")))
        Assert.Equal({"V101", "V102"}, _browser.Charts())
        ' Two postbacks since Open, Show and Refresh, so Refresh listed again within one postback.
        Assert.Equal(2L, CLng(_browser.Js("return postBacks;")))
    End Sub

    <Fact>
    Public Sub CloseClosesThePageOpenedFromAnotherWindow()
        Dim opener = _browser.Driver.CurrentWindowHandle
        ' Opens the page again in a second window named chart, then switches the driver to it.
        _browser.Js("window.open(arguments[0], 'chart');", Url)
        _browser.Driver.SwitchTo().Window(_browser.Driver.WindowHandles.First(Function(h) h <> opener))
        _browser.WaitFor(Function() CBool(_browser.Js("return document.readyState == 'complete' && !!window.$ && $('#btnwindowClose').length == 1;")))
        _browser.Click("#btnwindowClose")
        ' The close must remove that window; switching back leaves the driver on the shared window
        ' for later tests.
        _browser.WaitFor(Function() _browser.Driver.WindowHandles.Count = 1)
        _browser.Driver.SwitchTo().Window(opener)
    End Sub
End Class
