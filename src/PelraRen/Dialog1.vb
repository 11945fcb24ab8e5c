Namespace PelraRen
Public Class Dialog1
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Copies each control back into the same setting Dialog1_Load filled it from, so reopening
        ' the dialog shows what was last saved.
        My.Settings.PriceModifier = txtPriceModifier.Text
        My.Settings.ItemType = txtItemType.Text
        My.Settings.VendorName = txtVendorName.Text
        My.Settings.Taxable = chkTaxable.Checked
        My.Settings.IncludeFirstPayment = chkIncludeFirstPayment.Checked
        ' Save persists the values beyond this run; without it the changes would last only until
        ' the application exits.
        My.Settings.Save()
        ' DialogResult is set before Close so a caller using ShowDialog learns the settings were
        ' changed.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' Only OK writes settings, so cancelling leaves every stored value as it was.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Dialog1_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Fills the controls from the current settings each time the form loads, the reverse of
        ' OK_Button_Click.
        txtPriceModifier.Text = My.Settings.PriceModifier
        txtItemType.Text = My.Settings.ItemType
        txtVendorName.Text = My.Settings.VendorName
        chkTaxable.Checked = My.Settings.Taxable
        chkIncludeFirstPayment.Checked = My.Settings.IncludeFirstPayment

    End Sub
End Class
End Namespace
