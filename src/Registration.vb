''' <summary>
''' Collects a license name, order ID and license code, and decides whether this registration dialog
''' may close with an OK result. When the code box loses focus after validation, ValidateLicense
''' checks the plain text of all three fields against the product ID and shows an error marker on
''' failure; a blank or whitespace-only code clears the marker. OK first stores all three fields
''' encrypted in the settings, then passes the encrypted code to CheckLicense, so the stored values
''' change even when the check fails and the dialog stays open. Cancel closes with a Cancel result,
''' and the purchase and help controls open links supplied by the application.
''' </summary>
Public Class Registration

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        My.Settings.RegCode = My.Application.Encrypt(LicenseCodeTextBox.Text)
        My.Settings.RegName = My.Application.Encrypt(LicenseNameTextBox.Text)
        My.Settings.OrderID = My.Application.Encrypt(OrderIDTextBox.Text)

        If My.Application.CheckLicense(My.Settings.RegCode) Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub PurchaseOnlineButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PurchaseOnlineButton.Click
        System.Diagnostics.Process.Start(My.Application.getProductBuyNowURL)
    End Sub

    Private Sub LicenseCodeTextBox_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LicenseCodeTextBox.Validated
        If Trim(LicenseCodeTextBox.Text).Length > 0 Then
            If My.Application.ValidateLicense(LicenseCodeTextBox.Text, LicenseNameTextBox.Text, OrderIDTextBox.Text, My.Application.getProductID) Then
                ErrorProvider1.Clear()
            Else
                ErrorProvider1.SetError(LicenseCodeTextBox, "Incorrect License Code has been entered. Please make sure all information entered is correct such as License Name, Order ID and License Code.")
            End If
        Else
            ErrorProvider1.Clear()
        End If
    End Sub

    Private Sub HelpLinkLabel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles HelpLinkLabel.LinkClicked
        System.Diagnostics.Process.Start(My.Application.getRegHelpLink)
    End Sub
End Class
