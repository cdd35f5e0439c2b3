Imports System.IO
Imports System.Net
Imports Xunit

''' <summary>
''' All tests in the "Site" collection share one SiteFixture, meaning one running site and one
''' database. xUnit runs them one after another, so the constructor's Reset gives each test the same
''' starting data.
''' </summary>
<Collection("Site")>
Public Class FinalSettlementTests
    ''' <summary>
    ''' Module=INS and nSubmenuId=FS match the rights row that Reset inserts for U1. That row
    ''' decides whether the Save button is shown.
    ''' </summary>
    Const Page As String = "/Insurance/FinalSettlement.aspx?Module=INS&nSubmenuId=FS"
    ''' <summary>
    ''' Posting the button's name=value pair as a form field is how the page learns that Save was
    ''' pressed.
    ''' </summary>
    Const Save As String = "btnSave=Save[Alt+S]"
    Private ReadOnly site As SiteFixture

    Public Sub New(ByVal site As SiteFixture)
        Me.site = site
        ' Reset runs before every test because the database outlives each test.
        site.Reset()
    End Sub

    ''' <summary>
    ''' Signs in through the sign-in handler, then opens the page so that Form holds the fields a
    ''' later Post sends back.
    ''' </summary>
    Private Function SignedIn(Optional ByVal userCode As String = "U1") As Browser
        Dim user As New Browser(site.BaseUrl, userCode)
        user.Open(Page)
        Return user
    End Function

    <Fact>
    Public Sub ListShowsPendingReceiptsMarksUnsettledAndCarriesHospitalSettings()
        ' AddReceipt takes the cheque amount, the paid amount and the extra amount. Receipt 1
        ' balances (900 + 100 = 1000) but receipt 2 does not (450 + 0 < 500). Receipt 3 is marked
        ' finally settled before the page is opened.
        site.Sql("UPDATE Hospital SET HospitalDecimal = 3, ProcMarking = 'M'")
        site.AddReceipt(1, 1000, 900, 100)
        site.AddReceipt(2, 500, 450, 0)
        site.AddReceipt(3, 200, 200, 0)
        site.Sql("UPDATE Receipt SET Final_Status = 1 WHERE Rcc_Slno = 3")
        Dim user As Browser = SignedIn()
        ' Receipt 3 is already settled, so GetFInalSettlementData leaves it out. Receipt numbers
        ' are 000100 + Rcc_Slno.
        Assert.Equal({"000101", "000102"}, user.Receipts())
        ' The column after the customer is the bill count, 1 here because AddReceipt adds one
        ' bill.
        Assert.Contains(">Customer 1</td><td align=""left"" style=""width:10%;"">1</td>", user.Html)
        Assert.Contains(">05/12/2026</td>", user.Html)
        ' Only the unbalanced receipt 2, the second row and so index 1, carries the Unsettled
        ' label.
        Assert.Single(Text.RegularExpressions.Regex.Matches(user.Html, "class=""Consulted Legends""[^>]*>Unsettled<"))
        Assert.Matches("lblStatus_1""[^>]*class=""Consulted Legends""", user.Html)
        ' The hospital's decimal places and marking reach the form as hidden fields for the page's
        ' script.
        Assert.Equal("3", user.Form("hfDecimalCount"))
        Assert.Equal("M", user.Form("hdnMarking"))
        Assert.Empty(user.Messages())
    End Sub

    <Fact>
    Public Sub EmptyListWarns()
        ' After Reset there are no receipts, so the only message is the empty-list warning.
        Assert.Equal({"Warning|No data available."}, SignedIn().Messages())
    End Sub

    <Fact>
    Public Sub SearchPadsTheReceiptNumberAndAnEmptyBoxListsAll()
        ' A list long enough that its postback outgrows nginx's memory buffer for request bodies.
        For rccSlno As Integer = 1 To 40
            ' Creates receipts 000101 to 000140, each balanced at 100.
            site.AddReceipt(rccSlno, 100, 100, 0)
        Next
        Dim user As Browser = SignedIn()
        ' The typed 125 is padded to six digits, giving 000125. The query compares Rc_No exactly,
        ' so only that receipt is listed.
        user.Post("txtRecpNo=125", "btsearch=Search[Alt+R]")
        Assert.Equal({"000125"}, user.Receipts())
        ' An empty box takes the query's @p0 = '' branch and lists every pending receipt.
        user.Post("txtRecpNo=", "btsearch=Search[Alt+R]")
        ' Range(101, 40) formatted as 000000 gives 000101 to 000140, the order the query sorts by
        ' Rcc_Slno.
        Assert.Equal(Enumerable.Range(101, 40).Select(Function(n) n.ToString("000000")), user.Receipts())
    End Sub

    <Fact>
    Public Sub SaveStoresTheTickedReceiptsAsFinallySettled()
        ' For receipt 1, 900 paid plus 50 extra leaves 50 of the 1000 cheque, which a refund must
        ' cover. Receipt 2 balances at 300.
        site.AddReceipt(1, 1000, 900, 50)
        site.AddReceipt(2, 300, 300, 0)
        Dim user As Browser = SignedIn()
        ' ctl01 is the grid's first row, receipt 1. The refund of 50 closes 1000 - 900 - 50.
        user.Post("RptItemDetails$ctl01$chkFinish=on", "RptItemDetails$ctl01$txtRemarks=cheque short", "RptItemDetails$ctl01$txtRefundAmt=50", Save)
        Assert.Equal({"Success|Data saved."}, user.Messages())
        Assert.Equal({"000102"}, user.Receipts())
        ' The refund is stored through Val as a number, so 50 reads back as 50.0. The user is the
        ' signed-in U1, and the marking is Reset's ProcMarking Y.
        Assert.Equal("1|cheque short|50.0|U1|Y", site.Sql("SELECT Final_Status || '|' || Final_Remarks || '|' || Refund_Amt || '|' || Final_User || '|' || Marking FROM Receipt WHERE Rcc_Slno = 1"))
        ' The unticked receipt 2 stays pending.
        Assert.Equal(0L, site.Sql("SELECT Final_Status FROM Receipt WHERE Rcc_Slno = 2"))
        ' The last pending receipt: the list empties, and the save is still confirmed.
        user.Post("RptItemDetails$ctl01$chkFinish=on", "RptItemDetails$ctl01$txtRemarks=paid", Save)
        ' After the reload, ctl01 is receipt 2, the only row left. It needs no refund, so its save
        ' empties the list.
        Assert.Empty(user.Receipts())
        ' Last() is used because other messages, such as the empty list's warning, may come before
        ' the confirmation.
        Assert.Equal("Success|Data saved.", user.Messages().Last())
    End Sub

    <Fact>
    Public Sub SaveRefusesWhatWouldLeaveAReceiptUnbalanced()
        site.AddReceipt(1, 1000, 900, 50)
        Dim user As Browser = SignedIn()
        Dim tick As String = "RptItemDetails$ctl01$chkFinish=on"
        Dim remarks As String = "RptItemDetails$ctl01$txtRemarks=short"
        ' Nothing is ticked.
        user.Post(Save)
        Assert.Equal({"Warning|Select any receipt for finish"}, user.Messages())
        ' The receipt is ticked, but the remarks are blank.
        user.Post(tick, "RptItemDetails$ctl01$txtRemarks=", Save)
        Assert.Equal({"Warning|Enter remarks at row 1"}, user.Messages())
        ' The refund limit is 1000 - 900 - 50 = 50.00, so 50.01 exceeds it.
        user.Post(tick, remarks, "RptItemDetails$ctl01$txtRefundAmt=50.01", Save)
        Assert.Equal({"Warning|Refund amount cannot be greater than  50.00 At Row 1"}, user.Messages())
        ' A refund of 20 leaves 1000 - 900 - 50 - 20 = 30 uncovered.
        user.Post(tick, remarks, "RptItemDetails$ctl01$txtRefundAmt=20", Save)
        Assert.Equal({"Warning|Balance amount found for receipt at row  1"}, user.Messages())
        ' None of the refused posts reached the database.
        Assert.Equal(0L, site.Sql("SELECT COUNT(*) FROM Receipt WHERE Final_Status = 1"))
    End Sub

    <Fact>
    Public Sub AFailedSaveShowsTheErrorAndStoresNoneOfTheReceipts()
        site.AddReceipt(1, 100, 100, 0)
        site.AddReceipt(2, 200, 200, 0)
        ' The trigger aborts any update of receipt 2. Receipt 1's update in SaveFinalStatement's
        ' loop succeeds, then the second update fails inside the same transaction.
        site.Sql("CREATE TRIGGER LockReceipt BEFORE UPDATE ON Receipt WHEN NEW.Rcc_Slno = 2 BEGIN SELECT RAISE(ABORT, 'receipt 2 is locked'); END")
        Dim user As Browser = SignedIn()
        Try
            user.Post("RptItemDetails$ctl01$chkFinish=on", "RptItemDetails$ctl01$txtRemarks=a", "RptItemDetails$ctl02$chkFinish=on", "RptItemDetails$ctl02$txtRemarks=b", Save)
            ' Single fails unless exactly one message is an error.
            Dim message As String = user.Messages().Single(Function(m) m.StartsWith("Error|"))
            Assert.Contains("receipt 2 is locked", message)
            ' A line break inside the script's string would stop the script before it shows the message.
            Assert.DoesNotContain(vbLf, message)
            ' The transaction is disposed without Commit, so receipt 1's earlier update is undone
            ' too.
            Assert.Equal(0L, site.Sql("SELECT COUNT(*) FROM Receipt WHERE Final_Status = 1"))
        Finally
            ' Reset deletes rows only, so the trigger must be dropped here even when an assertion
            ' above fails.
            site.Sql("DROP TRIGGER LockReceipt")
        End Try
        ' Another user's save finished receipt 1 after this page listed it: that save stands.
        site.Sql("UPDATE Receipt SET Final_Status = 1, Final_Remarks = 'by another user' WHERE Rcc_Slno = 1")
        ' The page still lists receipt 1. The UPDATE's Final_Status = 0 condition now matches no
        ' row, so ExecuteNonQuery returns 0 and SaveFinalStatement throws.
        user.Post("RptItemDetails$ctl01$chkFinish=on", "RptItemDetails$ctl01$txtRemarks=a", Save)
        Assert.Equal({"Error|A selected receipt is already settled."}, user.Messages())
        ' The other user's remarks are left unchanged.
        Assert.Equal("by another user", site.Sql("SELECT Final_Remarks FROM Receipt WHERE Rcc_Slno = 1"))
    End Sub

    <Fact>
    Public Sub ClearEmptiesTheEntriesAndListsAllAgain()
        site.AddReceipt(1, 100, 100, 0)
        site.AddReceipt(2, 100, 100, 0)
        Dim user As Browser = SignedIn()
        user.Post("txtRecpNo=102", "btsearch=Search[Alt+R]")
        ' Setting __EVENTTARGET posts back as if the Clear link had been clicked, carrying the
        ' filter and the typed row entries.
        user.Post("RptItemDetails$ctl01$chkFinish=on", "RptItemDetails$ctl01$txtRemarks=typed", "RptItemDetails$ctl01$txtRefundAmt=5", "__EVENTTARGET=btnCancel")
        ' Clear drops the 102 filter and lists both receipts again.
        Assert.Equal({"000101", "000102"}, user.Receipts())
        Assert.Equal("", user.Form("txtRecpNo"))
        Assert.DoesNotContain("checked", user.Html)
        Assert.DoesNotContain("typed", user.Html)
        ' No refund input keeps a value attribute.
        Assert.DoesNotMatch("txtRefundAmt""[^>]*value=", user.Html)
    End Sub

    <Fact>
    Public Sub ReceiptLinkOpensTheSettledInvoiceViewOfThatReceipt()
        ' Rcc_Slno 7 gives receipt number 000107.
        site.AddReceipt(7, 100, 100, 0)
        Dim user As New Browser(site.BaseUrl, "U1")
        ' The extra Submenuid checks that the page passes it through to the view.
        user.Open(Page & "&Submenuid=34")
        ' Naming the first row's link in __EVENTTARGET posts as if the receipt number had been
        ' clicked.
        Dim response = user.Post("__EVENTTARGET=RptItemDetails$ctl01$lnkRcNo")
        Assert.Equal(HttpStatusCode.Found, response.StatusCode)
        ' The redirect carries the page's nSubmenuId as Nsubmenuid, the row's Rcc_Slno and Rc_No,
        ' and the page's own Submenuid.
        Assert.EndsWith("/Insurance/SettledInvoiceView.aspx?Nsubmenuid=FS&Rcc_Slno=7&Rc_No=000107&Submenuid=34", response.Headers.Location.ToString())
    End Sub

    <Fact>
    Public Sub NobodySignedInIsSentToTheSignInPageAndBack()
        ' No user code is given, so the session holds no UserCode.
        Dim visitor As New Browser(site.BaseUrl)
        Dim response = visitor.Open(Page)
        Assert.Equal(HttpStatusCode.Found, response.StatusCode)
        ' ignoreCase is needed because HttpUtility.UrlEncode writes lowercase hex escapes (%2f)
        ' while WebUtility.UrlEncode writes uppercase ones.
        Assert.Equal("/Login.aspx?ReturnUrl=" & WebUtility.UrlEncode(Page), response.Headers.Location.ToString(), ignoreCase:=True)
        ' Adding UserCode makes the sign-in handler store it in the session and redirect to
        ' ReturnUrl.
        response = visitor.Open(response.Headers.Location.ToString() & "&UserCode=U1")
        Assert.Equal(Page, response.Headers.Location.ToString())
        ' The kept cookie now identifies a session that has a UserCode.
        Assert.Equal(HttpStatusCode.OK, visitor.Open(Page).StatusCode)
    End Sub

    <Fact>
    Public Sub SaveShowsOnlyToAUserWithTheAddRight()
        ' U2 has a row for INS/FS with AddRight 0, and U3 has AddRight 1 only for another submenu.
        ' U4 has no row at all, so only U1 from Reset may add.
        site.Sql("INSERT INTO UserRights (UserCode, MenuId, SubMenuId, AddRight) VALUES ('U2', 'INS', 'FS', 0), ('U3', 'INS', 'OTHER', 1)")
        Assert.Contains("name=""btnSave""", SignedIn("U1").Html)
        Assert.DoesNotContain("name=""btnSave""", SignedIn("U2").Html)
        Assert.DoesNotContain("name=""btnSave""", SignedIn("U3").Html)
        Assert.DoesNotContain("name=""btnSave""", SignedIn("U4").Html)
    End Sub

    <Fact>
    Public Sub AListingThatFailsIsLogged()
        ' Without ReceiptBill, the listing's join fails.
        site.Sql("DROP TABLE ReceiptBill")
        Try
            ' The probe parameter checks that the logged path includes the query string.
            SignedIn().Open(Page & "&probe=log")
        Finally
            ' Re-runs the schema script to restore the dropped table for the tests that follow,
            ' even when the open throws.
            site.Sql(File.ReadAllText(Path.Combine(site.Root, "src", "Schema.sql")))
        End Try
        Dim log As String = File.ReadAllText(site.LogFile)
        ' The entry names the failing method and the exception, whose text names the missing
        ' table.
        Assert.Contains("Method : BindGrid , Exception: ", log)
        Assert.Contains("ReceiptBill", log)
        Assert.Contains("Exception Path : " & Page & "&probe=log", log)
        ' Neither the log nor the database is served.
        Assert.Equal(HttpStatusCode.NotFound, New Browser(site.BaseUrl).Open("/App_Data/ErrorLog.txt").StatusCode)
        Assert.Equal(HttpStatusCode.NotFound, New Browser(site.BaseUrl).Open("/App_Data/CAS.db").StatusCode)
    End Sub

    <Fact>
    Public Sub ClientScriptShowsAmountsWithTheHospitalsDecimalPlacesAndMessages()
        ' A paid amount of 900.5 shows whether the script pads it to two places.
        site.AddReceipt(1, 1000, 900.5, 0)
        ' Signs in through the handler with ReturnUrl pointing to the page, so one navigation
        ' lands on the page signed in.
        Dim signIn As String = site.BaseUrl & "/Login.aspx?UserCode=U1&ReturnUrl=" & WebUtility.UrlEncode(Page)
        ' Headless chromium prints the DOM after the page's scripts have run, so the script's
        ' formatting and messages are visible. Its profile lives in the site folder, which Dispose
        ' deletes.
        Dim chromium As New ProcessStartInfo("chromium", "--headless --no-sandbox --disable-gpu --disable-background-networking --no-first-run" &
                                             " --user-data-dir=" & Path.Combine(site.Site, "chromium") & " --dump-dom """ & signIn & """") With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        ' Each call starts a fresh chromium. Stderr is read asynchronously so that a full error
        ' pipe cannot stall the process while stdout is read to its end.
        Dim dumpDom = Function()
                          Dim run As Process = Process.Start(chromium)
                          run.BeginErrorReadLine()
                          Return run.StandardOutput.ReadToEnd()
                      End Function
        Dim dom As String = dumpDom()
        ' Reset's 2 decimal places apply: cheque 1000 shows as 1000.00, paid 900.5 as 900.50 and
        ' extra 0 as 0.00.
        Assert.Contains(">1000.00</td>", dom)
        Assert.Contains(">900.50</td>", dom)
        Assert.Contains(">0.00</td>", dom)
        ' While receipts are listed, the error box stays hidden.
        Assert.DoesNotContain("divErrorMessage"" style=""display: block", dom)
        site.Sql("DELETE FROM Receipt")
        dom = dumpDom()
        ' With no receipts, the script fills and shows the error box.
        Assert.Matches("<div id=""divErrorMessage"" style=""display: block;"">\s*No data available.\s*</div>", dom)
    End Sub

End Class
