' Shows a searchable list of active products from the CynoNex service client and, on double-click,
' adds the selected product as a line item to the document open in the running quoting application
' over COM. Products are fetched into the shared oProducts array when the form is first shown or
' on refresh, and every search rebuilds the list view from that cached array without calling the
' service again. The double-click handler reads back the list view's subitem order (name, part
' number, price text, product type), so the two must change together. Each COM step first checks
' through IsQuoteWerksRunning that a running instance can be obtained.
Imports System.ServiceModel

Namespace PelraRen
Public Class frmMain

    ''' <summary>
    ''' Filled only by FetchFromCynoNex and read by LoadList; while it is Nothing, LoadList leaves
    ''' the list untouched.
    ''' </summary>
    Dim oProducts() As CynoNex.MyProduct
    ''' <summary>
    ''' One service client is created with the form and reused for every refresh.
    ''' </summary>
    Dim client As New CynoNex.ServiceClient
    ''' <summary>
    ''' Holds the COM object only for one check or one add; both users set it back to Nothing
    ''' afterwards.
    ''' </summary>
    Dim QWApp As QuoteWerks.Application
#Region "Load List"
    ''' <summary>
    ''' Returns False for an empty name or any name containing one of the listed fragments, matched
    ''' as case-sensitive substrings, so "Zimbra - Split Domain X" is hidden too. Every test runs
    ''' even after a match, and the result only ever moves from True to False.
    ''' </summary>
    Private Function ProductIsCustomerFacing(ByVal sProduct As String) As Boolean

        Dim blnResult As Boolean = True

        If sProduct.Contains("Administrative Fee -") Then
            blnResult = False
        End If

        If sProduct.Contains("Professional Services - ") Then
            blnResult = False
        End If

        If sProduct.Contains("Microsoft Exchange - Domain Alias") Then
            blnResult = False
        End If

        If sProduct.Contains("Microsoft Exchange - Goodlink") Then
            blnResult = False
        End If

        If sProduct.Contains("Microsoft Exchange - Item Level Recovery") Then
            blnResult = False
        End If

        If sProduct.Contains("Microsoft Exchange - Mailbox Access - Voicemail") Then
            blnResult = False
        End If

        If sProduct.Contains("Microsoft Exchange - Mailbox Access - POP3 - Volume") Then
            blnResult = False
        End If

        If sProduct.Contains("Microsoft Exchange - Quota Add - 100 megs") Then
            blnResult = False
        End If

        If sProduct.Contains("Microsoft Exchange - Split Domain") Then
            blnResult = False
        End If

        If sProduct.Contains("Microsoft LiveMeeting - ") Then
            blnResult = False
        End If

        If sProduct.Contains("Microsoft NextUC Lync 2010 Presence") Then
            blnResult = False
        End If

        If sProduct.Contains("Microsoft OCS - Instant Messaging") Then
            blnResult = False
        End If

        If sProduct.Contains("Roaring Penguin - Total User Count") Then
            blnResult = False
        End If

        If sProduct.Contains("Ten Digits Software - MobileAccess") Then
            blnResult = False
        End If

        If sProduct.Contains("Zimbra - Domain Alias") Then
            blnResult = False
        End If

        If sProduct.Contains("Zimbra - Mailbox Access - Business") Then
            blnResult = False
        End If

        If sProduct.Contains("Zimbra - Mailbox Access - Personal") Then
            blnResult = False
        End If

        If sProduct.Contains("Zimbra - Split Domain") Then
            blnResult = False
        End If

        If sProduct = "" Then
            blnResult = False
        End If

        Return blnResult

    End Function

    ''' <summary>
    ''' Rebuilds lstItems from the cached oProducts, keeping products that have a nonzero price,
    ''' whose name or part number contains sSearchValue ignoring case, and that pass
    ''' ProductIsCustomerFacing; an empty search keeps all priced products. It also writes defaults
    ''' back into the cached products.
    ''' </summary>
    Private Sub LoadList(ByVal sSearchValue As String)

        Dim oProduct As CynoNex.MyProduct
        Dim lvi As ListViewItem
        Dim sPrice As String

        Try
            If (oProducts Is Nothing) Then
                ' there are no products retrieved from CynoNex.  Exit the function
                Exit Sub
            End If

            ' Cleared only after the Nothing check, so a missing product list leaves the previous
            ' rows on screen.
            lstItems.Items.Clear()

            For Each oProduct In oProducts

                ' A new ListViewItem already holds subitem 0 as its own text, so setting
                ' SubItems(0) below sets lvi.Text, which is what ProductIsCustomerFacing receives.
                lvi = New ListViewItem
                lvi.SubItems.Add("Description")
                lvi.SubItems.Add("PartNumber")
                lvi.SubItems.Add("Price")
                lvi.SubItems.Add("Recurring")

                lvi.SubItems(0).Text = oProduct.ProductName
                ' A missing part number falls back to the product name and is stored back into the
                ' cached product, so the search test below never meets a null part number on later
                ' calls.
                If oProduct.VendorPartNumber IsNot Nothing Then
                    lvi.SubItems(1).Text = oProduct.VendorPartNumber
                Else
                    lvi.SubItems(1).Text = oProduct.ProductName
                    oProduct.VendorPartNumber = oProduct.ProductName
                End If
                ' A zero price prints as "0" and is shown as "$0.00" by the else branch, though
                ' the filter below keeps no zero-priced row.
                sPrice = oProduct.Price.ToString

                If sPrice <> "0" Then
                    ' Truncates the price to two decimals rather than rounding. For example,
                    ' "12.3456" gives IndexOf(".") = 2, so the first 5 characters are kept and the
                    ' result is "$12.34". Padding first makes "125" give "$125.00" and "3.5" "$3.50".
                    If sPrice.IndexOf(".") < 0 Then sPrice &= "."
                    ' Appending "00" guarantees at least two digits after the point, so the
                    ' Substring length never runs past the end.
                    sPrice &= "00"
                    lvi.SubItems(2).Text = "$" & sPrice.Substring(0, sPrice.IndexOf(".") + 3)
                Else
                    lvi.SubItems(2).Text = "$0.00"
                End If

                lvi.SubItems(3).Text = oProduct.ProductType

                ' A null Description is replaced with an empty string in the cached product; the
                ' list itself does not display it.
                If oProduct.Description Is Nothing Then
                    oProduct.Description = ""
                End If

                ' For example, searching "lync" matches "Microsoft NextUC Lync 2010 Presence" by
                ' name, yet that row is still removed by the customer-facing check below.
                If (oProduct.Price <> 0) And (oProduct.ProductName.ToLower.Contains(sSearchValue.ToLower) Or oProduct.VendorPartNumber.ToLower.Contains(sSearchValue.ToLower) Or sSearchValue = "") Then
                    If ProductIsCustomerFacing(lvi.Text) Then ' This part adds the ability to filter out non-sales items
                        lstItems.Items.Add(lvi)
                    End If
                End If


            Next

            ' Counts only the rows actually added after the price, search and customer-facing
            ' filters.
            lblCount.Text = lstItems.Items.Count

        Catch ex As Exception
            ' A failure stops the loop, so the rows added before it stay in the list.
            MsgBox("There was an issue parsing the CynoNex products." & vbCrLf & ex.Message, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub
#End Region
#Region "Refresh Button"
    Private Sub cmdRefreshCynoNex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefreshCynoNex.Click

        FetchFromCynoNex()

    End Sub

    ''' <summary>
    ''' Calls the service only when a running quoting application is found; otherwise oProducts
    ''' keeps its earlier value. On success the list is rebuilt with an empty search, so text in
    ''' txtSearch applies only on the next search.
    ''' </summary>
    Private Sub FetchFromCynoNex()
        Try
            ' Check if QuoteWerks is running
            If (IsQuoteWerksRunning()) Then

                lblStatus.Text = "Loading Price List from CynoNex..."
                ' Lets the status label repaint before the blocking service call.
                Application.DoEvents()

                oProducts = client.GetActiveProducts()

                lblStatus.Text = "Double-Click on a product to add to your QuoteWerks document."

                LoadList("")

            End If

        Catch ex As Exception
            MsgBox("There was an issue communicating with CynoNex." & vbCrLf & ex.Message, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub
#End Region
#Region "Show Form"
    ''' <summary>
    ''' Fetches on the first showing, or again while an earlier fetch left oProducts as Nothing.
    ''' </summary>
    Private Sub frmMain_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        lblStatus.Text = ""
        If oProducts Is Nothing Then
            FetchFromCynoNex()
        End If

    End Sub
#End Region
#Region "Search"

    ''' <summary>
    ''' Filters the cached array only; no new service call is made.
    ''' </summary>
    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        LoadList(txtSearch.Text)

    End Sub

    Private Sub txtSearch_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyUp
        ' Enter in the search box runs the same filter as the Search button.
        If e.KeyCode = Keys.Enter Then
            LoadList(txtSearch.Text)
        End If

    End Sub

#End Region
    ''' <summary>
    ''' Returns True only when GetObject finds a running instance. If GetObject throws, a message is
    ''' shown and the function ends without assigning a result, so it returns False, the default for
    ''' a Boolean. The reference is released at once; callers fetch their own.
    ''' </summary>
    Public Function IsQuoteWerksRunning() As Boolean

        Try
            QWApp = GetObject(, "QuoteWerks.Application")

            If QWApp Is Nothing Then
                ' QuoteWerks doesn't appear to be running.
                Return False
            Else
                IsQuoteWerksRunning = True
                QWApp = Nothing
            End If

        Catch ex As Exception
            MsgBox("There was an issue communicating with QuoteWerks." & vbCrLf & "This utility requires QuoteWerks to be installed and running." & vbCrLf & ex.Message, MsgBoxStyle.OkOnly, "QuoteWerks Must Be Running to use this utility")

        End Try


    End Function

    ''' <summary>
    ''' Reads the selected row's name, price text and part number back out of the list view and adds
    ''' them as one line item to the active document, using the vendor, price modifier, item type
    ''' and taxable flag from My.Settings.
    ''' </summary>
    Private Sub lstItems_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstItems.DoubleClick
        If lstItems.Items.Count < 1 Then
            Exit Sub
        End If
        ' If QuoteWerks is running, then send data to QuoteWerks over COM interface
        Dim sPriceModifier As String

        Dim sItemType As String

        Dim intIndex As Integer
        Dim strVendor As String
        Dim strPartNumber As String
        Dim blnTaxable As Boolean
        Dim lngLineAttributes As Integer
        Dim intLineIndex As Integer
        Dim strContractStart As String
        Dim strContractEnd As String

        sPriceModifier = My.Settings.PriceModifier
        strVendor = My.Settings.VendorName
        sItemType = My.Settings.ItemType
        blnTaxable = My.Settings.Taxable
        strContractStart = ""
        strContractEnd = ""

        ' Check if QuoteWerks is running
        If IsQuoteWerksRunning() Then
            Try
                ' Fetched again here because the check above released its reference.
                QWApp = GetObject(, "QuoteWerks.Application")
                ' An index of -1 means no document is open.
                intIndex = QWApp.DocFunctions.GetActiveDocumentIndex
                If intIndex = -1 Then
                    MsgBox("There are no documents currently open in QuoteWerks.", MsgBoxStyle.Critical)
                Else

                    Dim dblPrice As Double
                    Dim strDescription As String

                    strDescription = lstItems.SelectedItems(0).SubItems(0).Text
                    ' Val parses the displayed text after "$" is removed, so "$12.34" gives 12.34;
                    ' the price sent is the truncated display value, not the cached Price.
                    dblPrice = Val(Replace(lstItems.SelectedItems(0).SubItems(2).Text, "$", ""))
                    strPartNumber = lstItems.SelectedItems(0).SubItems(1).Text

                    lngLineAttributes = QuoteWerks.qwLineAttributeConstants.qwLineAttributeNone

                    ' The returned index identifies the new line for every LineItemSetValue call
                    ' below.
                    intLineIndex = QWApp.ItemFunctions.AddLineItemToDocument(1, strDescription, dblPrice, dblPrice, 0, sPriceModifier, strVendor, strPartNumber, strVendor, blnTaxable, QuoteWerks.qwLineTypeConstants.qwLineTypeProductService, lngLineAttributes, False, 0)

                    QWApp.ItemFunctions.LineItemSetValue(intLineIndex, "ItemType", sItemType)

                    ' Rows whose product type is "services" in any letter case become monthly
                    ' recurring lines.
                    If lstItems.SelectedItems(0).SubItems(3).Text.ToLower = "services" Then
                        QWApp.ItemFunctions.LineItemSetValue(intLineIndex, "RecurringBillingCycle", "Monthly")

                        strContractStart = QWApp.DocFunctions.GetDocumentHeaderValue("ContractStartDate")
                        strContractEnd = QWApp.DocFunctions.GetDocumentHeaderValue("ContractEndDate")

                        ' Explicit dates are copied only when the document header has both of
                        ' them; otherwise the line is marked to use the document's contract dates.
                        If strContractStart <> "" And strContractEnd <> "" Then
                            QWApp.ItemFunctions.LineItemSetValue(intLineIndex, "RecurringStartDate", strContractStart)
                            QWApp.ItemFunctions.LineItemSetValue(intLineIndex, "RecurringEndDate", strContractEnd)
                        Else
                            QWApp.ItemFunctions.LineItemSetValue(intLineIndex, "RecurringUseContractDatesFromDocument", "1")
                            QWApp.ItemFunctions.LineItemSetValue(intLineIndex, "DynamicStorage", "<RecurringUseContractDatesFromDocument>1</RecurringUseContractDatesFromDocument>")
                        End If
                        If My.Settings.IncludeFirstPayment = True Then
                            QWApp.ItemFunctions.LineItemSetValue(intLineIndex, "RecurringFirstPaymentIncluded", "1")
                        End If

                        ' The document is recalculated only on this recurring path, after the
                        ' line's attributes are changed.
                        QWApp.ItemFunctions.LineItemSetValue(intLineIndex, "LineAttributes", CStr(QuoteWerks.qwLineAttributeConstants.qwLineAttributeIsRecurring))
                        QWApp.DocFunctions.DocumentRecalculate()
                    End If


                    ' The part number shown may be the product name, from the fallback in
                    ' LoadList.
                    QWApp.SetStatusBarMessage("'" & strPartNumber & "' added to the document from CynoNex", False, False)
                End If

                QWApp = Nothing

            Catch ex As Exception
                MsgBox("There was an issue communicating with QuoteWerks." & vbCrLf & ex.Message, MsgBoxStyle.OkOnly, "Error")
            End Try
        End If
    End Sub

    Private Sub lstItems_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstItems.SelectedIndexChanged


    End Sub

    Private Sub cmdSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSettings.Click
        ' Shown modeless, so the main form stays usable; changed settings are read from
        ' My.Settings on the next double-click.
        Dialog1.Show()
    End Sub

    Private Sub picQuoteWerks_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picQuoteWerks.Click
        Const sWebsite As String = "http://www.quotewerks.com/itcommunity.asp?campaign=CynoNexApp"
        Try
            ' Opens the address with the default handler; if both this and the xdg-open attempt
            ' fail, the second failure is ignored silently.
            System.Diagnostics.Process.Start(sWebsite)
        Catch ex As Exception
            ' Mono can't open an address by itself (seen to fail); the desktop's xdg-open can.
            Try
                System.Diagnostics.Process.Start("xdg-open", sWebsite)
            Catch
            End Try
        End Try
    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

End Class
End Namespace
