Imports PelraRen
Imports QuoteWerks

Public Class AddToDocumentTests
    ''' <summary>
    ''' Double-clicks the named row and returns the calls that QuoteWerks got meanwhile, with the
    ''' index of the newest line written as n.
    ''' </summary>
    Private Function DoubleClick(ByVal form As frmMain, ByVal name As String) As String()
        ' StandIn.Calls is shared by every instance and never cleared between tests, so only the
        ' entries after this count belong to this double-click.
        Dim before As Integer = StandIn.Calls.Count
        form.lstItems.Items.Cast(Of ListViewItem)().First(Function(item) item.Text = name).Selected = True
        Raise(form.lstItems, "OnDoubleClick", EventArgs.Empty)
        ' The line index from AddLineItemToDocument is the shared line count, which grows across
        ' tests, so it equals the number of AddLineItemToDocument calls recorded so far; for
        ' example, after three adds in earlier tests, "LineItemSetValue(3," becomes
        ' "LineItemSetValue(n,", which keeps the expected strings independent of test order.
        Dim n As String = "LineItemSetValue(" & StandIn.Calls.Where(Function(c) c.StartsWith("AddLineItemToDocument(")).Count() & ","
        Return StandIn.Calls.Skip(before).Select(Function(c) c.Replace(n, "LineItemSetValue(n,")).ToArray()
    End Function

    ''' <summary>
    ''' Double-clicks the named row with these settings, while the open document holds these
    ''' header lines, and returns the calls that QuoteWerks got.
    ''' </summary>
    Private Function AddToDocument(ByVal name As String, ByVal includeFirstPayment As Boolean, ByVal ParamArray header() As String) As String()
        RunQuoteWerks(header)
        ' These values show up in the recorded arguments: M35 as the price modifier, and Test
        ' Vendor in both the manufacturer and vendor positions.
        My.Settings.PriceModifier = "M35"
        My.Settings.VendorName = "Test Vendor"
        My.Settings.ItemType = "Hardware"
        My.Settings.Taxable = True
        My.Settings.IncludeFirstPayment = includeFirstPayment
        Dim calls As String() = Nothing
        ' An empty list means no MsgBox appeared during the double-click.
        Assert.Empty(WithMainForm(Sub(form) calls = DoubleClick(form, name)))
        Return calls
    End Function

    <Fact>
    Public Sub AddsAProductAsALineWithTheSettings()
        Assert.Equal({"AddLineItemToDocument(1, Backup Appliance 2TB, 1499.99, 1499.99, 0, M35, Test Vendor, BKP-2TB, Test Vendor, True, qwLineTypeProductService, 0, False, 0)",
                      "LineItemSetValue(n, ItemType, Hardware)",
                      "SetStatusBarMessage('BKP-2TB' added to the document from CynoNex)"}, AddToDocument("Backup Appliance 2TB", True))
    End Sub

    <Fact>
    Public Sub AddsAServiceWithTheDocumentsContractDates()
        ' With both contract dates in the header, the line gets its own recurring start and end
        ' dates copied from them.
        Dim calls = AddToDocument("Hosted Exchange Mailbox", True, "ContractStartDate=01/01/2027", "ContractEndDate=12/31/2027")
        Assert.Equal({"AddLineItemToDocument(1, Hosted Exchange Mailbox, 12.34, 12.34, 0, M35, Test Vendor, HEX-MBX, Test Vendor, True, qwLineTypeProductService, 0, False, 0)",
                      "LineItemSetValue(n, ItemType, Hardware)",
                      "LineItemSetValue(n, RecurringBillingCycle, Monthly)",
                      "LineItemSetValue(n, RecurringStartDate, 01/01/2027)",
                      "LineItemSetValue(n, RecurringEndDate, 12/31/2027)",
                      "LineItemSetValue(n, RecurringFirstPaymentIncluded, 1)",
                      "LineItemSetValue(n, LineAttributes, 128)"}, calls.Take(7))
        Assert.StartsWith("DocumentRecalculate(total ", calls(7))
        Assert.Equal("SetStatusBarMessage('HEX-MBX' added to the document from CynoNex)", calls(8))
    End Sub

    <Fact>
    Public Sub AddsAServiceThatFollowsTheDocumentsDatesWhenOneIsMissing()
        ' With only a start date, the line is told to use the document's contract dates, and with
        ' IncludeFirstPayment off there is no first-payment line: 0 add, 1 item type, 2 to 5 as
        ' below, 6 recalculate, 7 status, 8 calls in all.
        Dim calls = AddToDocument("Spam Filtering", False, "ContractStartDate=01/01/2027")
        Assert.Equal({"LineItemSetValue(n, RecurringBillingCycle, Monthly)",
                      "LineItemSetValue(n, RecurringUseContractDatesFromDocument, 1)",
                      "LineItemSetValue(n, DynamicStorage, <RecurringUseContractDatesFromDocument>1</RecurringUseContractDatesFromDocument>)",
                      "LineItemSetValue(n, LineAttributes, 128)"}, calls.Skip(2).Take(4))
        Assert.StartsWith("DocumentRecalculate(", calls(6))
        Assert.Equal(8, calls.Length)
    End Sub

    <Fact>
    Public Sub AddsNothingWithoutAnOpenDocumentOrWithoutQuoteWerks()
        ' Passing Nothing deletes the temp file, so GetActiveDocumentIndex returns -1.
        RunQuoteWerks(Nothing)
        Dim calls As String() = Nothing
        Dim messages = WithMainForm(Sub(form) calls = DoubleClick(form, "Spam Filtering"))
        Assert.Equal({"There are no documents currently open in QuoteWerks."}, messages)
        Assert.Empty(calls)

        ' No arguments writes an empty file, which is an open document with no header values.
        RunQuoteWerks()
        messages = WithMainForm(Sub(form)
                                    CloseQuoteWerks()
                                    calls = DoubleClick(form, "Spam Filtering")
                                End Sub)
        Assert.Equal(1, messages.Count)
        Assert.StartsWith("There was an issue communicating with QuoteWerks." & vbCrLf, messages(0))
        Assert.Empty(calls)
    End Sub
End Class
