Imports System.IO

''' <summary>
''' One test a job of the GRN list (shared/JOBS.md), through the page served on 127.0.0.1:8080, each with its own rows.
''' </summary>
<TestFixture>
Public Class PageJobTests
    ''' <summary>
    ''' Taken from the real date, because the page opens with today in both date boxes and the notes
    ''' have to fall on it.
    ''' </summary>
    Private ReadOnly Today As Date = Date.Today
    ''' <summary>
    ''' The attributes that Browser.Rows reads the serials from: data-pucslno on GRN rows and
    ''' data-GrcSlNo on temporary rows.
    ''' </summary>
    Private Const Grn As String = "data-pucslno", Temp As String = "data-GrcSlNo"

    ''' <summary>A signed-in user of a counter of its own who holds the print right, so that the rows show their serials.</summary>
    Private Function SignedIn(ByVal data As TestData, ByVal ParamArray rights() As String) As Browser
        ' Granted without the Add flag, so the print column and its serials show without any Add
        ' right. Each right passed in is then granted with "Y".
        data.Grant("ALLOW_PRINT_GRN")
        For Each menuId In rights
            data.Grant(menuId, "Y")
        Next
        Return New Browser(data)
    End Function

    Private Function DateText(ByVal day As Date) As String
        Return day.ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture)
    End Function

    <Test>
    Public Sub Job01_OpenListsTodaysNotesOfTheCounter()
        Dim data As New TestData
        data.AddGrn(Today.AddDays(-1))
        Dim open = data.AddGrn(Today), cancelled = data.AddGrn(Today, "puc_cancel", "'Y'")
        Dim page = SignedIn(data, "GRN")

        ' Both date boxes open on today, so yesterday's note must not appear in the rows checked
        ' below.
        Assert.That({page.Field("txtFrmDate"), page.Field("txtToDate")}, [Is].EqualTo({DateText(Today), DateText(Today)}))
        Assert.That(page.Field("hdnInveDecimal"), [Is].EqualTo(TestData.Scalar("SELECT hon_decimal FROM hospital_settings").ToString()))
        Assert.That(page.Rows(Grn), [Is].EqualTo({open, cancelled}))
        ' The cancelled count is 1 and the total is 2, because the cancelled note is counted and
        ' listed along with the open one.
        Assert.That({page.Text("divCancelled"), page.Text("divtotReq"), page.Text("titleGRN")}, [Is].EqualTo({"1", "2", "GRN"}))
        Assert.That(page.Has("btnNew"), [Is].True)
        ' A user with no grants gets no Add New button; the first user holds Add on GRN.
        Assert.That(New Browser(New TestData).Has("btnNew"), [Is].False)
    End Sub

    <Test>
    Public Sub Job02_NoSessionGoesToSignIn()
        Dim page As New Browser

        ' followRedirect is False so that the 302 and its Location header can be read here instead
        ' of the sign-in page. The fresh Browser holds no session cookie.
        page.Send("GET", Browser.PagePath, followRedirect:=False)

        Assert.That(page.Status, [Is].EqualTo(Net.HttpStatusCode.Found))
        Assert.That(page.Location, [Does].EndWith("/Login.ashx"))
        Assert.That(page.Has("rptGRNList"), [Is].False)
    End Sub

    <Test>
    Public Sub Job03_SearchTakesTheRangeAndFilters()
        Dim data As New TestData
        data.AddGrn(Today.AddDays(-3))
        Dim plain = data.AddGrn(Today.AddDays(-2))
        Dim match = data.AddGrn(Today.AddDays(-1), "pu_no, puc_pono", "'000042', '000777'")
        TestData.AddItem("grn_item", match, "ITEM7")
        Dim page = SignedIn(data)

        ' Only the from date is sent. The to date keeps the page's own value of today, so the
        ' range covers days -2 to 0 and leaves out the day -3 note.
        page.PostBack("btnShow", "txtFrmDate", DateText(Today.AddDays(-2)))
        Assert.That(page.Rows(Grn), [Is].EqualTo({plain, match}))

        ' The form is read from the page that the first search returned, so the from date posted
        ' earlier comes back with it. The four filters together keep only the matching note.
        page.PostBack("btnShow", "hdnItemcode", "ITEM7", "txtsearch", "000777", "txtgrnno", "000042", "hdnsucode", data.Supplier)
        Assert.That(page.Rows(Grn), [Is].EqualTo({match}))
    End Sub

    <Test>
    Public Sub Job04And05_TemporaryGRNTabAndBack()
        Dim data As New TestData
        Dim open = data.AddTempGrn(Today), closed = data.AddTempGrn(Today, "grc_cancel, grc_closed", "'Y', 'Y'")
        Dim note = data.AddGrn(Today)
        Dim page = SignedIn(data, "GRN")

        page.PostBack("btnTempGRNSearch")
        Assert.That(page.Text("titleGRN"), [Is].EqualTo("Temporary GRN"))
        Assert.That(page.Rows(Temp), [Is].EqualTo({open, closed}))
        Assert.That({page.Text("divCancelled"), page.Text("divtotReq")}, [Is].EqualTo({"1", "2"}))
        ' The user holds Add on GRN only, so the button must disappear on this tab.
        Assert.That(page.Has("btnNew"), [Is].False, "Add New follows the Add right on TGRN")
        ' The open note gets class btnEdit and the cancelled, closed one gets btnEdit1.
        Assert.That(page.Html, [Does].Contain("class=""NewButton btnEdit"" data-GrcSlNo=""" & open & """"))
        Assert.That(page.Html, [Does].Contain("class=""NewButton btnEdit1"" data-GrcSlNo=""" & closed & """"))
        ' Takes the rows after the body's id. The first match is the heading row and the second is
        ' the first data row; their cell counts must be equal.
        Dim rows = Text.RegularExpressions.Regex.Matches(page.Html.Substring(page.Html.IndexOf("tbltempgrnbody")), "<tr>.*?</tr>", Text.RegularExpressions.RegexOptions.Singleline)
        Assert.That(Text.RegularExpressions.Regex.Matches(rows(1).Value, "<td").Count, [Is].EqualTo(Text.RegularExpressions.Regex.Matches(rows(0).Value, "<th").Count), "a heading over each column")

        ' Search is expected to keep to the tab that is showing.
        page.PostBack("btnShow")
        Assert.That(page.Rows(Temp), [Is].EqualTo({open, closed}), "Search keeps to the temporary list")

        page.PostBack("btnGRNSearch")
        Assert.That(page.Text("titleGRN"), [Is].EqualTo("GRN"))
        Assert.That(page.Rows(Grn), [Is].EqualTo({note}))
        Assert.That(page.Rows(Temp), [Is].Empty)
        Assert.That(page.Has("btnNew"), [Is].True)
    End Sub

    <Test>
    Public Sub Job06_CancelledBoxListsCancelledNotesWithUnfilteredCounts()
        Dim data As New TestData
        data.AddGrn(Today)
        Dim cancelled = data.AddGrn(Today, "puc_cancel", "'Y'")
        Dim page = SignedIn(data)

        ' Radio inputs are left out of the scraped form, so the summary choice is posted here
        ' explicitly.
        page.PostBack("btnShow", "Summary", "radCancelled")

        Assert.That(page.Rows(Grn), [Is].EqualTo({cancelled}))
        ' The list is filtered, but the counts still cover both notes.
        Assert.That({page.Text("divCancelled"), page.Text("divtotReq")}, [Is].EqualTo({"1", "2"}))
    End Sub

    <Test>
    Public Sub Job07_EditButtonEditsOnlyEditableNotesOfAnEditor()
        Dim data As New TestData
        Dim editable = data.AddGrn(Today), approved = data.AddGrn(Today, "puc_approved", "'Y'")
        Dim editor = SignedIn(data, "ALLOW_EDIT_GRN")
        Dim viewer As New Browser
        viewer.SignIn(data.Counter, "viewer")

        ' An image button posts its name with .x and .y coordinates and no event target. ctl01 and
        ' ctl02 address the editable and the approved note, in that order, as the expected results
        ' show.
        Assert.That(editor.PostBack("", "rptGRNList$ctl01$IMGedit.x", "4", "rptGRNList$ctl01$IMGedit.y", "4"), [Does].Contain("callGrn('" & editable & "','E');"))
        Assert.That(editor.PostBack("", "rptGRNList$ctl02$IMGedit.x", "4", "rptGRNList$ctl02$IMGedit.y", "4"), [Does].Contain("callGrn('" & approved & "','V');"))
        ' "viewer" gets no grant in this test, so even the editable note opens with 'V'.
        Assert.That(viewer.PostBack("", "rptGRNList$ctl01$IMGedit.x", "4", "rptGRNList$ctl01$IMGedit.y", "4"), [Does].Contain("callGrn('" & editable & "','V');"))
    End Sub

    <Test>
    Public Sub Job08_PrintColumnOnlyWithThePrintRight()
        Dim data As New TestData
        Dim note = data.AddGrn(Today)

        Assert.That(SignedIn(data).Rows(Grn), [Is].EqualTo({note}))
        Dim other As New TestData
        other.AddGrn(Today)
        Dim page As New Browser(other)
        ' Without the print right, neither the serial attribute nor the print heading is rendered.
        Assert.That(page.Html, [Does].Not.Contain(Grn).And.Not.Contain("_thPrint"))
    End Sub

    <Test>
    Public Sub Job09_StatusLegends()
        Dim data As New TestData
        data.AddGrn(Today, "puc_cancel", "'Y'")
        data.AddGrn(Today, "puc_approved", "'Y'")
        data.AddGrn(Today, "puc_faposted", "'Y'")
        data.AddGrn(Today)
        Dim page = SignedIn(data)

        ' Captures the class of each legend div whose style does not hide it, in page order.
        Dim shown = Text.RegularExpressions.Regex.Matches(page.Html, "<div title='[^']*' (style='display:none;')?\s*class="" (\w+) Legend").Cast(Of Text.RegularExpressions.Match)().
            Where(Function(m) m.Groups(1).Value = "").Select(Function(m) m.Groups(2).Value)
        Assert.That(shown, [Is].EqualTo({"Cancel", "Approved", "Approved", "FA"}))
    End Sub

    <Test>
    Public Sub Job10_CounterChangeReloadsForTheNewCounter()
        Dim first As New TestData, second As New TestData
        first.AddGrn(Today)
        Dim note = second.AddGrn(Today)
        Dim page = SignedIn(first)

        ' The page is kept before signing in again, because SignIn replaces Html. Signing in again
        ' with the same cookies overwrites the session's counter. Restoring Html then posts the
        ' old form, as a browser still showing it would.
        Dim shown = page.Html
        page.SignIn(second.Counter, first.User)
        page.Html = shown
        page.PostBack("", "btnCounterChange", "1")

        Assert.That(page.Rows(Grn), [Is].EqualTo({note}))

        Dim tempNote = first.AddTempGrn(Today)
        ' The session still holds the second counter here. After the next sign-in and the
        ' counter-change post, the temporary list must switch to the first counter's note.
        shown = page.PostBack("btnTempGRNSearch")
        page.SignIn(first.Counter, first.User)
        page.Html = shown
        page.PostBack("", "btnCounterChange", "2")
        Assert.That(page.Rows(Temp), [Is].EqualTo({tempNote}), "on the Temporary GRN tab it reloads the temporary list")
    End Sub

    <Test>
    Public Sub Job11_LongBillNumbersAreCut()
        Dim data As New TestData
        data.AddGrn(Today, "puc_billno", "'BILL-1234567890-ABCDEF'")

        ' The page is expected to show only the bill number's first 16 characters,
        ' "BILL-1234567890-", and nothing more inside the cell.
        Assert.That(SignedIn(data).Html, [Does].Match(">\s*BILL-1234567890-\s*<"))
    End Sub

    <Test>
    Public Sub Job12_PatientNumberInFullForm()
        Dim page As New Browser(New TestData)

        ' Calls the page method with a JSON body; ASP.NET wraps its return value in a "d"
        ' property.
        page.Send("POST", Browser.PagePath & "/PatientNoConvert", "application/json; charset=utf-8", "{""Ptno"":""42""}")

        Assert.That(page.Html, [Is].EqualTo("{""d"":""PT000042""}"))
    End Sub

    <Test>
    Public Sub ReversedRange_WarnsAndListsNothing_OnBothLists()
        Dim data As New TestData
        data.AddGrn(Today)
        data.AddTempGrn(Today)
        Dim page = SignedIn(data)
        Const Warning As String = "ShowError('Warning','From date cannot be greater than to date')"

        ' The from date is tomorrow while the to date stays today, so the range is reversed.
        page.PostBack("btnShow", "txtFrmDate", DateText(Today.AddDays(1)))
        Assert.That(page.Html, [Does].Contain(Warning))
        Assert.That(page.Rows(Grn), [Is].Empty)

        page.PostBack("btnTempGRNSearch", "txtFrmDate", DateText(Today.AddDays(1)))
        Assert.That(page.Html, [Does].Contain(Warning))
        Assert.That(page.Rows(Temp), [Is].Empty)
    End Sub

    <Test>
    Public Sub UnparsableDate_ReportsFailureAndWritesTheLog()
        ' The log sits under src/App_Data, where AddToLogFile writes. The line count taken first
        ' isolates what this post adds.
        Dim log = Path.Combine(TestContext.CurrentContext.TestDirectory, "../../src/App_Data/ErrorLog.txt")
        Dim before = If(File.Exists(log), File.ReadAllLines(log).Length, 0)
        Dim page = SignedIn(New TestData)

        ' The to date uses dashes, so it does not match the page's dd/MM/yyyy format.
        page.PostBack("btnShow", "txtToDate", "31-12-2030")

        Assert.That(page.Html, [Does].Contain("ShowError('Error','Failed to load List ');"))
        ' AddToLogFile joins the exception's lines with " | ", so a single failure adds exactly
        ' one line.
        Assert.That(File.ReadAllLines(log).Skip(before).Single(), [Does].Contain("Method : FillRepeater").And.Contain("Invalid To Date"))
        page.Send("GET", "/App_Data/ErrorLog.txt")
        ' ASP.NET does not serve App_Data, so the request gets 404.
        Assert.That(page.Status, [Is].EqualTo(Net.HttpStatusCode.NotFound), "the log is not served")
    End Sub
End Class
