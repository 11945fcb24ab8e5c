Imports System.ServiceModel
Imports PelraRen

''' <summary>
''' The expected rows follow the products in the file named by CYNONEX_PRODUCTS, formatted by Rows
''' as its visible columns joined with " | ".
''' </summary>
Public Class PriceListTests
    ''' <summary>
    ''' The rows are in the data file's order; the third product's part number is the same as its
    ''' name.
    ''' </summary>
    ReadOnly AllRows As String() = {
        "Backup Appliance 2TB | BKP-2TB | $1499.99 | Hardware",
        "Hosted Exchange Mailbox | HEX-MBX | $12.34 | Services",
        "Spam Filtering | Spam Filtering | $3.50 | Services"}

    <Fact>
    Public Sub LoadsTheListWhenFirstShown()
        ' An empty open document is enough here; with QuoteWerks closed, the test at 286 shows
        ' that nothing is fetched.
        RunQuoteWerks()
        Dim messages = WithMainForm(Sub(form)
                                        Assert.Equal(AllRows, Rows(form))
                                        Assert.Equal("3", form.lblCount.Text)
                                        Assert.Equal("Double-Click on a product to add to your QuoteWerks document.", form.lblStatus.Text)
                                    End Sub)
        Assert.Empty(messages)
    End Sub

    <Fact>
    Public Sub RefreshShowsTheChangedData()
        RunQuoteWerks()
        Dim data As String = Environment.GetEnvironmentVariable("CYNONEX_PRODUCTS")
        Dim original As String = IO.File.ReadAllText(data)
        Try
            WithMainForm(Sub(form)
                             ' Prices are stored with four decimals and shown with two: 1299.5000
                             ' is displayed as $1299.50.
                             IO.File.WriteAllText(data, original.Replace("1499.9900", "1299.5000"))
                             form.cmdRefreshCynoNex.PerformClick()
                             Assert.Equal("Backup Appliance 2TB | BKP-2TB | $1299.50 | Hardware", Rows(form)(0))
                             Assert.Equal("3", form.lblCount.Text)

                             ' Whole prices and prices with one decimal digit.
                             IO.File.WriteAllText(data, original.Replace("1499.9900", "125").Replace("3.5000", "3.5"))
                             ' A whole 125 is shown as $125.00, and a stored 3.5 still gives
                             ' $3.50, so the third row is unchanged.
                             form.cmdRefreshCynoNex.PerformClick()
                             Assert.Equal({"Backup Appliance 2TB | BKP-2TB | $125.00 | Hardware", AllRows(1), AllRows(2)}, Rows(form))
                         End Sub)
        Finally
            ' The original data is restored so that later tests still see AllRows.
            IO.File.WriteAllText(data, original)
        End Try
    End Sub

    <Fact>
    Public Sub SearchesByNameOrPartNumberInAnyCase()
        RunQuoteWerks()
        WithMainForm(Sub(form)
                         ' Upper case still matches the name "Hosted Exchange Mailbox".
                         form.txtSearch.Text = "EXCHANGE"
                         form.cmdSearch.PerformClick()
                         Assert.Equal({AllRows(1)}, Rows(form))

                         form.txtSearch.Text = "bkp-"
                         ' Enter in the search box searches like the button; "bkp-" matches the
                         ' part number BKP-2TB.
                         Raise(form.txtSearch, "OnKeyUp", New KeyEventArgs(Keys.Enter))
                         Assert.Equal({AllRows(0)}, Rows(form))

                         form.txtSearch.Text = "no such product"
                         form.cmdSearch.PerformClick()
                         Assert.Empty(Rows(form))
                         Assert.Equal("0", form.lblCount.Text)

                         ' An empty search brings back the full list.
                         form.txtSearch.Text = ""
                         form.cmdSearch.PerformClick()
                         Assert.Equal(AllRows, Rows(form))
                     End Sub)
    End Sub

    <Fact>
    Public Sub WithoutQuoteWerksNothingIsFetchedAndSearchLeavesTheListAlone()
        CloseQuoteWerks()
        Dim messages = WithMainForm(Sub(form)
                                        form.cmdSearch.PerformClick()
                                        Assert.Empty(Rows(form))
                                        Assert.Equal("", form.lblStatus.Text)
                                    End Sub)
        Assert.Equal(1, messages.Count)
        Assert.StartsWith("There was an issue communicating with QuoteWerks." & vbCrLf & "This utility requires QuoteWerks to be installed and running.", messages(0))
    End Sub

    <Fact>
    Public Sub UnreachableServiceShowsItsMessage()
        RunQuoteWerks()
        ' beforeShow runs before form.Show, so the client already points elsewhere when the list
        ' is first fetched; steps then sees no rows.
        Dim messages = WithMainForm(Sub(form) Assert.Empty(Rows(form)),
                                    Sub(form)
                                        ' Flags (NonPublic, Instance) reaches the form's private
                                        ' client field.
                                        Dim client = CType(GetType(frmMain).GetField("client", Flags).GetValue(form), CynoNex.ServiceClient)
                                        client.Endpoint.Address = New EndpointAddress("http://localhost:1/CynoNex/Service")
                                    End Sub)
        Assert.Equal(1, messages.Count)
        Assert.StartsWith("There was an issue communicating with CynoNex." & vbCrLf, messages(0))
    End Sub
End Class
