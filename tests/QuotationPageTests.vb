Imports System.Globalization
Imports Xunit

' Each job of the quotation page through the started site, then the rules the jobs rest on.
Public Class QuotationPageTests
    ' Fills the entry line as the browser script does after picking an item, and presses its Add button.
    Private Shared Function AddLine(c As PageClient, itemCode As String, qty As String, rate As String, mrp As String, ParamArray more() As String) As String
        ' An empty itemCode leaves both the item name and the hidden code blank, so the page sees
        ' no item picked.
        Dim changes As New List(Of String) From {c.Footer("txtItemName"), If(itemCode = "", "", "ITEM " & itemCode), c.Footer("hidItemCode"), itemCode,
            c.Footer("txtQuantity"), qty, c.Footer("txtRate"), rate, c.Footer("txtMrp"), mrp}
        For i As Integer = 0 To more.Length - 1 Step 2
            changes.Add(c.Footer(more(i)))
            changes.Add(more(i + 1))
        Next
        ' imgAdd is an image button, so Post sends it as a .x/.y click rather than through
        ' __EVENTTARGET.
        Return c.Post(c.Footer("imgAdd"), changes.ToArray())
    End Function

    ' A new quotation of supplier SU1 with a taxed and discounted line of IT1 and a plain line of IT2, saved.
    Private Shared Function SavedQuotation() As PageClient
        Dim c = PageClient.SignedIn()
        ' The figures are consistent: 10 × 10.50 = 105, 12% tax of 105 = 12.60, and a 10% discount
        ' of 105 = 10.50.
        AddLine(c, "IT1", "10", "10.50", "15", "txtTax", "Gst 12%", "hidTaxid", "TX2", "hidTaxPurPercent", "12", "hidTaxbased", "P",
                "taxAmount", "12.60", "txtDiscPercent", "10", "txtDiscountAmount", "10.50")
        AddLine(c, "IT2", "5", "42", "60")
        ' The supplier is only filled on the save post itself, after the lines have been added.
        c.Post("btnSave", "txtSupplier", "Acme Pharma Distributors", "hidSupplier", "SU1")
        Assert.Contains("Data Saved", c.Html)
        Return c
    End Function

    Private Shared Function RowValues(c As PageClient, field As String) As List(Of String)
        ' Footer-line fields are left out by Rows, so only the shown item lines are read, in
        ' order.
        Return c.Rows(field).Select(Function(n) c.Value(n)).ToList()
    End Function

    <Fact>
    Public Sub OpeningWithoutSessionGoesToSignInAndBack()
        Dim c As New PageClient
        c.Open(PageClient.PagePath)
        Assert.StartsWith("/Login.aspx?ReturnUrl=", c.Url)
        c.Open("/Login.aspx?UserCode=U1&UserName=Tester&HoCode=H1&StoreCounter=ST1&ReturnUrl=" & Uri.EscapeDataString(PageClient.PagePath))
        Assert.Equal(PageClient.PagePath, c.Url)
        ' A fresh page shows a quotation number taken from the store's counter.
        Assert.NotEmpty(c.Value("txtQuotationNo"))
        ' the page's own script is served beside it
        c.Open("/PharmacyStore/Script/QuotationSupplierWise.js")
        Assert.Equal(Net.HttpStatusCode.OK, c.Status)
    End Sub

    <Fact>
    Public Sub NewQuotationShowsNextNumberTodayAndStoreSettings()
        Dim c = PageClient.SignedIn()
        Dim today = Date.Now.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
        Assert.True(Integer.Parse(c.Value("txtQuotationNo")) >= 1001)
        Assert.Equal(today, c.Value("txtDtae"))
        Assert.Equal(today, c.Value("txtExpiryDate"))
        Assert.Equal("P", c.Value("hidTaxBasedOn"))
        Assert.Equal("Y", c.Value("HidSupplierBasedItem"))
        Assert.Contains("id=""BtnDeleteQuo""", c.Html)
        ' Signed in as U2, the page does not render the cancel button; the test depends on U2
        ' lacking that right.
        Assert.DoesNotContain("id=""BtnDeleteQuo""", PageClient.SignedIn("U2").Html)
        ' Close goes back to Pagefrom as given, a quote in it included
        Dim fromMenu = PageClient.SignedIn("U1", "?Pagefrom=" & Uri.EscapeDataString("Menu.aspx?Room=St John's"))
        Assert.Contains("window.location.href = 'Menu.aspx?Room=St John\u0027s';", fromMenu.Html)
    End Sub

    <Fact>
    Public Sub LoadAjaxAnswersEachType()
        Dim c = PageClient.SignedIn()
        Dim suppliers = c.LoadAjax("Type", "Supplier", "sFilter", "acme")
        Assert.Contains("InsertSupplier('Acme Pharma Distributors','SU1')", suppliers)
        ' The typed filter is highlighted in red inside the supplier name, matched regardless of
        ' case.
        Assert.Contains("<span style='color:red'>Acme</span> Pharma", suppliers)
        Assert.Contains("No Data Found", c.LoadAjax("Type", "Supplier", "sFilter", "zzz"))
        ' The supplier's terms come back with line breaks turned into <br/>.
        Assert.Contains("Payment within 30 days.<br/>Delivery within 7 days.", c.LoadAjax("Type", "SupplierTermsConditions", "SupCode", "SU1"))
        Assert.Contains("InsertManufacturer('Sun Laboratories','MF1')", c.LoadAjax("Type", "Manufacturer", "sFilter", "sun"))
        Assert.Contains("SelectMedicine('COUGH SYRUP 100ML','IT3'", c.LoadAjax("Type", "ItemName", "sFilter", "syr", "SupCode", ""))
        ' With SupCode SU2 and an empty filter, only SU2's items are offered, following
        ' GetMedicine's ps_supplieritem test.
        Dim supplierItems = c.LoadAjax("Type", "ItemName", "sFilter", "", "SupCode", "SU2")
        Assert.Contains("'IT4'", supplierItems)
        Assert.DoesNotContain("'IT1'", supplierItems)
        Assert.Contains("SelectMedicineCode('PARACETAMOL 500MG TAB','IT1'", c.LoadAjax("Type", "ItemCode", "sFilter", "pcm", "SupCode", ""))
        Assert.Contains("InsertTaxes('Gst 12%','TX2','tax1','12.00','10.71','Y','12.00')", c.LoadAjax("Type", "Taxes", "sFilter", "gst", "CtrlId", "tax1"))
    End Sub

    <Fact>
    Public Sub LoadAjaxWithoutSessionSaysSessionExpired()
        ' Without a session, the page method answers with a message rather than rows.
        Assert.Contains("Session Expired", New PageClient().LoadAjax("Type", "Supplier", "sFilter", "a"))
    End Sub

    ''' <summary>
    ''' Each row breaks one rule. The row with rate 10 and MRP 8 fails on the MRP-below-rate check
    ''' even without a tax basis. With hidTaxbased M, an MRP of 0 is refused on its own.
    ''' </summary>
    <Theory>
    <InlineData("", "1", "10", "15", "0", "", "Item cannot be blank")>
    <InlineData("IT1", "0", "10", "15", "0", "", "Quantity should be greater than zero")>
    <InlineData("IT1", "1", "0", "15", "0", "", "Rate should be greater than zero")>
    <InlineData("IT1", "1", "10", "8", "0", "", "MRP should be greater than Purchase rate")>
    <InlineData("IT1", "1", "10", "15", "150", "", "Discount % cannot be greater than 100")>
    <InlineData("IT1", "1", "10", "0", "5", "M", "MRP should be greater than zero")>
    Public Sub AddRowRefusesInvalidLine(item As String, qty As String, rate As String, mrp As String, discount As String, taxBased As String, message As String)
        Dim c = PageClient.SignedIn()
        AddLine(c, item, qty, rate, mrp, "txtDiscPercent", discount, "hidTaxbased", taxBased)
        Assert.Contains("ShowError('Warning','" & message, c.Html)
        ' A refused line adds nothing to the item lines.
        Assert.Empty(c.Rows("hdnslno"))
    End Sub

    <Fact>
    Public Sub AddRowRefusesDuplicateItem()
        Dim c = PageClient.SignedIn()
        AddLine(c, "IT1", "1", "10", "15")
        ' Adding the same item a second time is refused, and the first line stays unchanged.
        AddLine(c, "IT1", "2", "10", "15")
        Assert.Contains("Item Duplicate", c.Html)
        Assert.Single(c.Rows("hdnslno"))
    End Sub

    <Fact>
    Public Sub EditRowThenAddRowUpdatesThatLine()
        Dim c = PageClient.SignedIn()
        AddLine(c, "IT1", "10", "10", "15")
        AddLine(c, "IT2", "5", "42", "60")
        ' The edit button on the second line copies that line into the entry line. Add then
        ' rewrites that line in place instead of appending a new one, and quantities come back
        ' with two decimals.
        c.Post(c.Rows("ImageButton1")(1))
        Assert.Equal("IT2", c.Value(c.Footer("hidItemCode")))
        Assert.Equal("5", c.Value(c.Footer("txtQuantity")))
        c.Post(c.Footer("imgAdd"), c.Footer("txtQuantity"), "7")
        Assert.Equal({"10.00", "7.00"}, RowValues(c, "txtQuantity"))
        Assert.Equal({"IT1", "IT2"}, RowValues(c, "hidItemCode"))
    End Sub

    <Fact>
    Public Sub DeleteRowDropsUnsavedLineAndHidesSavedOne()
        Dim c = SavedQuotation()
        AddLine(c, "IT3", "1", "55", "75")
        ' Index 2 is IT3, which was never saved, so it disappears at once.
        c.Post(c.Rows("imgDelete")(2))
        Assert.Equal({"IT1", "IT2"}, RowValues(c, "hidItemCode"))
        ' IT1 was saved, so it is only hidden; it is deleted from the database on the next save.
        c.Post(c.Rows("imgDelete")(0))
        Assert.Equal({"IT2"}, RowValues(c, "hidItemCode"))
    End Sub

    <Fact>
    Public Sub ClearTxtEmptiesTheEntryLine()
        Dim c = PageClient.SignedIn()
        ' ImageButton4 empties the entry line, and the quantity returns to "0" rather than blank.
        c.Post(c.Footer("ImageButton4"), c.Footer("txtItemName"), "ITEM IT1", c.Footer("hidItemCode"), "IT1", c.Footer("txtRate"), "10")
        Assert.Equal("", c.Value(c.Footer("hidItemCode")))
        Assert.Equal("", c.Value(c.Footer("txtRate")))
        Assert.Equal("0", c.Value(c.Footer("txtQuantity")))
    End Sub

    <Fact>
    Public Sub SaveNewQuotationChecksThenSavesAndReloads()
        Dim c = PageClient.SignedIn()
        Dim number = c.Value("txtQuotationNo")
        ' The checks run in order: supplier, then expiry date, then at least one item.
        c.Post("btnSave")
        Assert.Contains("Supplier cannot be blank", c.Html)
        c.Post("btnSave", "txtSupplier", "Acme Pharma Distributors", "hidSupplier", "SU1", "txtExpiryDate", "")
        Assert.Contains("Expiry date cannot be blank", c.Html)
        c.Post("btnSave", "txtExpiryDate", c.Value("txtDtae"))
        Assert.Contains("ShowError('Warning','No item found ')", c.Html)
        AddLine(c, "IT1", "10", "10.50", "15", "txtTax", "Gst 12%", "hidTaxid", "TX2", "hidTaxPurPercent", "12", "hidTaxbased", "P",
                "taxAmount", "12.60", "txtDiscPercent", "10", "txtDiscountAmount", "10.50")
        c.Post("btnSave")
        Assert.Contains("Data Saved", c.Html)
        Assert.NotEmpty(c.Value("hidQuotationSlno"))
        ' The saved number equals the one shown before saving, because the counter update returns
        ' its value from before the increment.
        Assert.Equal(number, c.Value("txtQuotationNo"))
        Assert.Equal({"IT1"}, RowValues(c, "hidItemCode"))
        Assert.Equal({"12.60"}, RowValues(c, "taxAmount"))
        Assert.Equal({"10.50"}, RowValues(c, "txtDiscAmount"))
    End Sub

    <Fact>
    Public Sub SaveFailureKeepsNothingAndSaysFailed()
        Dim c = PageClient.SignedIn()
        Dim number = c.Value("txtQuotationNo")
        AddLine(c, "IT1", "1", "10", "15")
        ' An unknown supplier code makes the save fail. The counter update is inside the
        ' rolled-back transaction, so a fresh page still shows the same number.
        c.Post("btnSave", "txtSupplier", "Nobody", "hidSupplier", "NOSUCH")
        Assert.Contains("Failed to save", c.Html)
        Assert.Equal(number, PageClient.SignedIn().Value("txtQuotationNo"))
    End Sub

    <Fact>
    Public Sub OpenSavedQuotationByQutSlno()
        Dim slno = SavedQuotation().Value("hidQuotationSlno")
        Dim c = PageClient.SignedIn(query:="?QutSlno=" & slno)
        Assert.Equal(slno, c.Value("hidQuotationSlno"))
        Assert.Equal("SU1", c.Value("hidSupplier"))
        ' The reopened supplier name is expected in upper case, although it was typed in mixed
        ' case.
        Assert.Equal("ACME PHARMA DISTRIBUTORS", c.Value("txtSupplier"))
        Assert.Equal({"IT1", "IT2"}, RowValues(c, "hidItemCode"))
        ' Reloaded lines carry hidSaved = 1 from getQutationDetail's constant column.
        Assert.Equal({"1", "1"}, RowValues(c, "hidSaved"))
        Assert.DoesNotContain("Quotation already cancelled", c.Html)
    End Sub

    <Fact>
    Public Sub SaveChangesToSavedQuotationNeedsReasonAndStoresLines()
        Dim c = SavedQuotation()
        Dim slno = c.Value("hidQuotationSlno")
        c.Post("btnSave")
        ' Saving a quotation that is already stored first asks for a reason in a dialog.
        Assert.Contains("id=""DivReasonDialog""", c.Html)
        c.Post("btnResonDialogClose")
        Assert.DoesNotContain("id=""DivReasonDialog""", c.Html)
        c.Post(c.Rows("ImageButton1")(0))
        ' The first line is switched from IT1 to IT4 with quantity 20, which SaveQuotation stores
        ' as an update keyed by the old code.
        c.Post(c.Footer("imgAdd"), c.Footer("txtQuantity"), "20", c.Footer("hidItemCode"), "IT4")
        ' The saved IT2 line is marked removed and will be deleted on save; IT3 is then added as a
        ' new insert.
        c.Post(c.Rows("imgDelete")(1))
        AddLine(c, "IT3", "2", "55", "75")
        c.Post("btnSave")
        ' A reason made only of spaces is refused.
        c.Post("BtnSaveEdit", "txtReason", " ")
        Assert.Contains("Reason connot be blank", c.Html)
        c.Post("BtnSaveEdit", "txtReason", "Price revised")
        Assert.Contains("Data Saved", c.Html)
        Dim reopened = PageClient.SignedIn(query:="?QutSlno=" & slno)
        Assert.Equal({"IT4", "IT3"}, RowValues(reopened, "hidItemCode"))
        Assert.Equal({"20.00", "2.00"}, RowValues(reopened, "txtQuantity"))
        Assert.Contains("id=""btnSave""", reopened.Html)
        ' U2 is not offered the save button on a stored quotation.
        Assert.DoesNotContain("id=""btnSave""", PageClient.SignedIn("U2", "?QutSlno=" & slno).Html)
    End Sub

    <Fact>
    Public Sub SavedQuotationWithEveryLineRemovedIsNotSaved()
        Dim c = SavedQuotation()
        ' Removing index 0 twice removes both saved lines, because removed lines are no longer
        ' listed.
        c.Post(c.Rows("imgDelete")(0))
        c.Post(c.Rows("imgDelete")(0))
        c.Post("btnSave")
        c.Post("BtnSaveEdit", "txtReason", "Nothing left")
        ' Once every saved line is removed, the save is refused instead of leaving a quotation
        ' with no lines.
        Assert.Contains("No item found for save", c.Html)
    End Sub

    <Fact>
    Public Sub CancelQuotationNeedsReasonThenCancels()
        Dim c = SavedQuotation()
        Dim slno = c.Value("hidQuotationSlno")
        ' This second page is opened before the cancel, to show what happens to a page that is
        ' already open.
        Dim other = PageClient.SignedIn(query:="?QutSlno=" & slno)
        c.Post("BtnDeleteQuo")
        Assert.Contains("id=""DivDelete""", c.Html)
        c.Post("BtnDeletClose")
        Assert.DoesNotContain("id=""DivDelete""", c.Html)
        c.Post("BtnDeleteQuo")
        c.Post("btnDelete", "txtDeleteReason", "")
        Assert.Contains("Enter reason", c.Html)
        c.Post("btnDelete", "txtDeleteReason", "Supplier withdrew")
        Assert.Contains("Data deleted successfully", c.Html)
        ' After a successful cancel, the form no longer holds the quotation's serial number.
        Assert.Equal("", c.Value("hidQuotationSlno"))
        Dim reopened = PageClient.SignedIn(query:="?QutSlno=" & slno)
        Assert.Contains("Quotation already cancelled", reopened.Html)
        ' A cancelled quotation reopens read-only, with the save button disabled.
        Assert.Matches("id=""btnSave""[^>]*disabled=""disabled""", reopened.Html)
        ' a second user's page still open on it: nothing is left to cancel
        other.Post("BtnDeleteQuo")
        ' UpdateCancelQuotation only matches rows where quc_cancel = 'N', so the second cancel
        ' updates nothing and reports failure.
        other.Post("btnDelete", "txtDeleteReason", "Again")
        Assert.Contains("Failed to Delete", other.Html)
    End Sub

    <Fact>
    Public Sub NewClearsTheForm()
        Dim c = SavedQuotation()
        c.Post("BtnNew")
        Assert.Equal("", c.Value("hidQuotationSlno"))
        Assert.Equal("", c.Value("txtSupplier"))
        Assert.Empty(c.Rows("hdnslno"))
        Assert.Equal("P", c.Value("hidTaxBasedOn"))
        ' BtnNew shows the same next number that a freshly opened page would show.
        Assert.Equal(PageClient.SignedIn().Value("txtQuotationNo"), c.Value("txtQuotationNo"))
    End Sub
End Class
