Imports System.IO

''' <summary>
''' Settings tests reset them first and check the dialog, the in-memory settings and a freshly
''' loaded copy; the website test replaces xdg-open on PATH to catch the address.
''' </summary>
Public Class SettingsAndWebsiteTests
    ''' <summary>
    ''' Opens the settings dialog from the gear button, checks that it shows the saved values, makes
    ''' the edits and closes it with the given button.
    ''' </summary>
    Private Sub EditSettings(ByVal closeWith As Func(Of PelraRen.Dialog1, Button))
        ' Reset returns to the defaults that 323 and 324 expect: M20, Example Vendor, Product, and
        ' both boxes unchecked.
        My.Settings.Reset()
        ' QuoteWerks is not running, so, as the test at 286 shows, opening the form fetches no
        ' list.
        CloseQuoteWerks()
        WithMainForm(Sub(form)
                         form.cmdSettings.PerformClick()
                         ' This is the default instance that the gear button shows.
                         Dim dialog As PelraRen.Dialog1 = My.MyProject.Forms.Dialog1
                         Assert.True(dialog.Visible)
                         Assert.Equal({"M20", "Example Vendor", "Product"}, {dialog.txtPriceModifier.Text, dialog.txtVendorName.Text, dialog.txtItemType.Text})
                         Assert.False(dialog.chkTaxable.Checked Or dialog.chkIncludeFirstPayment.Checked)
                         dialog.txtPriceModifier.Text = "M10"
                         dialog.txtVendorName.Text = "Saved Vendor"
                         dialog.txtItemType.Text = "Service"
                         dialog.chkTaxable.Checked = True
                         dialog.chkIncludeFirstPayment.Checked = True
                         closeWith(dialog).PerformClick()
                         ' Either button hides the dialog.
                         Assert.False(dialog.Visible)
                     End Sub)
    End Sub

    <Fact>
    Public Sub OkSavesTheSettingsForLaterRuns()
        Try
            EditSettings(Function(dialog) dialog.OK_Button)
            ' A new MySettings loads the stored values rather than sharing My.Settings' memory, as
            ' a later run of the program would.
            Dim nextRun As New My.MySettings
            Assert.Equal({"M10", "Saved Vendor", "Service"}, {nextRun.PriceModifier, nextRun.VendorName, nextRun.ItemType})
            Assert.True(nextRun.Taxable And nextRun.IncludeFirstPayment)
        Finally
            ' Reset again so the saved values don't reach other tests.
            My.Settings.Reset()
        End Try
    End Sub

    <Fact>
    Public Sub CancelDropsTheEdits()
        EditSettings(Function(dialog) dialog.Cancel_Button)
        Dim nextRun As New My.MySettings
        ' Cancel must leave both the in-memory settings and the stored ones at their defaults.
        For Each settings In {My.Settings, nextRun}
            Assert.Equal({"M20", "Example Vendor", "Product"}, {settings.PriceModifier, settings.VendorName, settings.ItemType})
            Assert.False(settings.Taxable Or settings.IncludeFirstPayment)
        Next
    End Sub

    <Fact>
    Public Sub QuoteWerksLogoOpensTheWebsiteInTheBrowser()
        ' A fresh temp folder holds a fake xdg-open that writes its arguments to the file
        ' "address".
        Dim bin As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Dim arrived As String = Path.Combine(bin, "address")
        Directory.CreateDirectory(bin)
        File.WriteAllText(Path.Combine(bin, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$@"" > '" & arrived & "'" & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(bin, "xdg-open")).WaitForExit()
        Dim systemPath As String = Environment.GetEnvironmentVariable("PATH")
        ' Putting the folder first makes the fake xdg-open win over the system one; ":" is the
        ' Unix path separator.
        Environment.SetEnvironmentVariable("PATH", bin & ":" & systemPath)
        Try
            CloseQuoteWerks()
            WithMainForm(Sub(form) Raise(form.picQuoteWerks, "OnClick", EventArgs.Empty))
            ' The browser is started as a separate process, so this polls for up to 100 times 100
            ' ms, which is 10 seconds.
            For wait As Integer = 1 To 100
                If File.Exists(arrived) AndAlso File.ReadAllText(arrived) <> "" Then Exit For
                Threading.Thread.Sleep(100)
            Next
            ' echo ends its output with a newline, hence the trailing vbLf.
            Assert.Equal("http://www.quotewerks.com/itcommunity.asp?campaign=CynoNexApp" & vbLf, File.ReadAllText(arrived))
        Finally
            ' PATH is restored whether the test passes or fails.
            Environment.SetEnvironmentVariable("PATH", systemPath)
        End Try
    End Sub
End Class
