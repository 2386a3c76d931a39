Imports System.IO
Imports Microsoft.Win32
Imports BELRITECPCMed
Imports Xunit

Public Class ScannerTests
    Inherits Machine

    Private Const PitinName As String = "W32.Pitin.B (W32/Drowor.worm) (W32/Catcher-B)"

    <Fact>
    Public Sub LoadChecksAndListsWhatItFinds()
        Registry.SetValue(Winlogon, "LegalNoticeCaption", "Owned")
        Using form As MainForm = OpenMainForm()
            Dim item As ListViewItem = Assert.Single(form.DetectedListView.Items.Cast(Of ListViewItem)())
            Assert.Equal(PitinName, item.Text)
            Assert.IsType(Of surabaya_W32_Pitin_B)(item.Tag)
        End Using
    End Sub

    <Fact>
    Public Sub ScanListsRoutinesThatFindThumbComAndTheProcesses()
        Using form As MainForm = OpenMainForm()
            File.WriteAllText("/thumb.com", "worm")
            form.btnScan.PerformClick()

            Assert.Equal({PitinName, "Trojan.Neprodoor"}, form.DetectedListView.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))
            Assert.Contains("Found " & PitinName & " on drive /", form.txtSecurityStatus.Text)
            Assert.Contains("Found Trojan.Neprodoor on drive /", form.txtSecurityStatus.Text)
            Assert.Equal("Active Threats: 2", form.lblActiveThreats.Text)
            Assert.True(form.btnViewThreats.Visible)
            Assert.Contains(Process.GetCurrentProcess().ProcessName, form.ListBox1.Items.Cast(Of String)())

            form.btnViewThreats.PerformClick()
            Assert.Same(form.DetectedTabPage, form.TabControl1.SelectedTab)
        End Using
    End Sub

    <Fact>
    Public Sub CleanRepairsWhatTheReportedRoutineFound()
        Registry.SetValue(Winlogon, "LegalNoticeCaption", "Owned")
        Registry.SetValue(Winlogon, "LegalNoticeText", "by the worm")
        For Each folder As String In {"Hidden\NOHIDDEN", "Hidden\SHOWALL", "HideFileExt"}
            Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\explorer\Advanced\Folder\" & folder, "CheckedValue", 2)
        Next
        For Each name As String In {"InfoTip", "NeverShowExt", "TileInfo"}
            Registry.SetValue("HKEY_CLASSES_ROOT\scrfile", name, "worm")
        Next
        Registry.SetValue("HKEY_CLASSES_ROOT\scrfile\shell\open\command", "", "thumb.com")
        File.WriteAllText("/thumb.com", "worm")
        File.WriteAllText("/Autorun.inf", "[autorun]")

        Dim scanner As New Scanner
        Dim reported As New List(Of String)
        AddHandler scanner.Detected, Sub(ByRef AntiGen As IAntiGen, Mode As ScannerMode) reported.Add(AntiGen.Name)
        scanner.Check()
        Assert.Equal({PitinName}, reported)
        scanner.Clean()

        Assert.False(File.Exists("/thumb.com"))
        Assert.False(File.Exists("/Autorun.inf"))
        Assert.Equal("", Registry.GetValue(Winlogon, "LegalNoticeCaption", Nothing))
        Assert.Equal("", Registry.GetValue(Winlogon, "LegalNoticeText", Nothing))
        Assert.Equal({""}, Registry.ClassesRoot.OpenSubKey("scrfile").GetValueNames())
    End Sub

    <Fact>
    Public Sub ThrowingRoutineIsLoggedAfterScanWhileTheOthersRun()
        ' A binary ServiceDll cannot be read as a path, so W32.Downadup's Scan throws.
        Registry.SetValue("HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Services\netsvcs\Parameters", "ServiceDll", New Byte() {1, 2})
        Using form As MainForm = OpenMainForm()
            form.btnScan.PerformClick()

            Assert.Contains("Scanning Dirve / for W32.Mocon", form.txtSecurityStatus.Text)
            Dim logged As String = EventLogText()
            Assert.Contains("InvalidCastException", logged)
            Assert.Contains("W32_Downadup.Scan", logged)
            ' The exceptions of the check at load belong to an earlier run and are not logged.
            Assert.DoesNotContain("NullReferenceException", logged)
        End Using
    End Sub
End Class
