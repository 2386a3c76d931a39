Imports System.IO
Imports Microsoft.Win32
Imports BELRITEC.AntiGen.My
Imports Xunit

''' <summary>
''' Machine's constructor clears the registry keys and drive-root files a test seeds, and disposing
''' the test clears them again, so each test starts from the same state.
''' </summary>
Public Class LicenceTests
    Inherits Machine

    <Fact>
    Public Sub ActivateStoresTheEntriesEncryptedAndFlagsAWrongCode()
        Using form As MainForm = OpenMainForm()
            form.TabControl1.SelectedTab = form.TabPage4
            form.LicenseCodeTextBox.Text = "WRONG-CODE"
            form.LicenseNameTextBox.Text = "Jane Doe"
            form.OrderIDTextBox.Text = "ORDER-42"
            form.cmdActivate.PerformClick()

            Dim cypher As New Cypher
            ' Each pair is a stored setting and the typed text. The stored value must differ from
            ' the typed one, so it was not kept as typed, yet Cypher.Decrypt must give the typed
            ' text back.
            For Each stored In {({MySettings.Default.RegCode, "WRONG-CODE"}), ({MySettings.Default.RegName, "Jane Doe"}), ({MySettings.Default.OrderID, "ORDER-42"})}
                Assert.NotEqual(stored(1), stored(0))
                Assert.Equal(stored(1), cypher.Decrypt(stored(0)))
            Next
            ' The wrong code is stored anyway, and the error provider flags the code box.
            Assert.Contains("Incorrect License Code", form.ErrorProvider1.GetError(form.LicenseCodeTextBox))
        End Using
    End Sub

    <Fact>
    Public Sub CleanWithoutLicenceShowsTheLicenseTabAndCleansNothing()
        ' One seeded infection gives Clean something to repair, so the file and value surviving
        ' show that nothing was cleaned.
        Registry.SetValue(Winlogon, "LegalNoticeCaption", "Owned")
        File.WriteAllText("/thumb.com", "worm")
        Using form As MainForm = OpenMainForm()
            form.btnClean.PerformClick()

            Assert.Same(form.TabPage4, form.TabControl1.SelectedTab)
            Assert.True(File.Exists("/thumb.com"))
            Assert.Equal("Owned", Registry.GetValue(Winlogon, "LegalNoticeCaption", Nothing))
        End Using
    End Sub

    <Fact>
    Public Sub UnlicensedLoadOffersThePurchase()
        Using form As MainForm = OpenMainForm()
            form.TabControl1.SelectedTab = form.TabPage4

            Assert.True(form.PurchaseMessageTextBox.Visible)
            Assert.True(form.cmdPurchaseNow.Visible)
            ' All three licence labels show the same placeholder when no licence is stored.
            Assert.Equal({"Not yet applied", "Not yet applied", "Not yet applied"}, {form.lblLicensee.Text, form.lblSerialNo.Text, form.lblLicense.Text})
        End Using
    End Sub
End Class
