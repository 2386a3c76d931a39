Imports System.IO
Imports Microsoft.Win32
Imports BELRITECPCMed
Imports Xunit

''' <summary>
''' The tests drive Scanner either through MainForm's buttons or directly. When called directly, its
''' Detected event collects routine names in the order they are reported.
''' </summary>
Public Class ScannerTests
    Inherits Machine

    ''' <summary>
    ''' The name the Pitin routine reports, which the list items and status text are compared
    ''' against.
    ''' </summary>
    Private Const PitinName As String = "W32.Pitin.B (W32/Drowor.worm) (W32/Catcher-B)"

    <Fact>
    Public Sub LoadChecksAndListsWhatItFinds()
        ' This caption value on its own makes the check run at load report the Pitin routine and
        ' nothing else.
        Registry.SetValue(Winlogon, "LegalNoticeCaption", "Owned")
        Using form As MainForm = OpenMainForm()
            ' Assert.Single fails unless exactly one item is listed. Its Tag holds the routine
            ' object itself.
            Dim item As ListViewItem = Assert.Single(form.DetectedListView.Items.Cast(Of ListViewItem)())
            Assert.Equal(PitinName, item.Text)
            Assert.IsType(Of surabaya_W32_Pitin_B)(item.Tag)
        End Using

        ' A copy of the worm under another extension, and the trojan's Run value kept as an
        ' expandable string.
        Registry.SetValue(Winlogon, "LegalNoticeCaption", "")
        Registry.SetValue("HKEY_LOCAL_MACHINE\" & Run, "Other", "")
        Registry.SetValue("HKEY_CURRENT_USER\" & Run, "Reader_s", "%UserProfile%\reader_s.exe", RegistryValueKind.ExpandString)
        File.WriteAllText("/thumb.exe", "worm")
        Using form As MainForm = OpenMainForm()
            ' With the caption emptied, these seeds make the load check report both routines,
            ' Pitin first.
            Assert.Equal({PitinName, "Trojan.Neprodoor"}, form.DetectedListView.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))
        End Using
    End Sub

    <Fact>
    Public Sub ScanListsRoutinesThatFindThumbComAndTheProcesses()
        Using form As MainForm = OpenMainForm()
            ' thumb.com is written after the form has loaded, so only the Scan run can see it.
            File.WriteAllText("/thumb.com", "worm")
            form.btnScan.PerformClick()

            Assert.Equal({PitinName, "Trojan.Neprodoor"}, form.DetectedListView.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))
            ' The status text names each reported routine together with the drive it was found on.
            Assert.Contains("Found " & PitinName & " on drive /", form.txtSecurityStatus.Text)
            Assert.Contains("Found Trojan.Neprodoor on drive /", form.txtSecurityStatus.Text)
            Assert.Equal("Active Threats: 2", form.lblActiveThreats.Text)
            Assert.True(form.btnViewThreats.Visible)
            ' ListBox1 lists the running processes, and the test's own process is among them.
            Assert.Contains(Process.GetCurrentProcess().ProcessName, form.ListBox1.Items.Cast(Of String)())

            form.btnViewThreats.PerformClick()
            Assert.Same(form.DetectedTabPage, form.TabControl1.SelectedTab)

            ' Each scan lists what it finds afresh.
            form.TabControl1.SelectedTab = form.TabPage1
            form.btnScan.PerformClick()
            ' A second scan with nothing changed still shows 2, so the count is not added onto the
            ' previous run's.
            Assert.Equal("Active Threats: 2", form.lblActiveThreats.Text)
            File.Delete("/thumb.com")
            form.btnScan.PerformClick()
            ' Once thumb.com is gone neither routine reports, and the list and the count both go
            ' back to zero.
            Assert.Empty(form.DetectedListView.Items)
            Assert.Equal("Active Threats: 0", form.lblActiveThreats.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ScanFindsRunningWormsAndCopiesUnderOtherExtensions()
        Dim reported As New List(Of String)
        ' Each call builds a fresh Scanner and appends every name it reports to the shared list.
        Dim scan = Sub()
                       Dim scanner As New Scanner
                       AddHandler scanner.Detected, Sub(ByRef AntiGen As IAntiGen, Mode As ScannerMode) reported.Add(AntiGen.Name)
                       scanner.Scan()
                   End Sub

        ' Mono names a process after its file less the last extension: this one is "Adobe Online.com".
        Dim worm As String = Path.Combine(TempFolder(), "Adobe Online.com.exe")
        ' The copy of /bin/sleep runs for the 60 seconds passed as its argument, which is long
        ' enough for the scan to see it.
        File.Copy("/bin/sleep", worm)
        Using running As Process = Process.Start(New ProcessStartInfo(worm, "60") With {.UseShellExecute = False})
            Try
                scan()
            Finally
                ' Killing it in Finally keeps the process from outliving a scan that throws.
                running.Kill()
            End Try
        End Using
        Assert.Equal({PitinName, "Trojan.Neprodoor"}, reported)

        reported.Clear()
        ' Second case: no worm process is running, but a copy with a .exe extension sits at the
        ' root.
        File.WriteAllText("/thumb.exe", "worm")
        scan()
        Assert.Equal({PitinName, "Trojan.Neprodoor"}, reported)
    End Sub

    <Fact>
    Public Sub CleanRepairsWhatTheReportedRoutineFound()
        SeedInfectedRegistry()
        File.WriteAllText("/thumb.com", "worm")
        File.WriteAllText("/Autorun.inf", "[autorun]")

        Dim scanner As New Scanner
        Dim reported As New List(Of String)
        AddHandler scanner.Detected, Sub(ByRef AntiGen As IAntiGen, Mode As ScannerMode) reported.Add(AntiGen.Name)
        ' Check reports only Pitin, and Clean acts only on the routines the last Check or Scan
        ' reported, so only that routine's clean runs.
        scanner.Check()
        Assert.Equal({PitinName}, reported)
        scanner.Clean()

        Assert.False(File.Exists("/thumb.com"))
        Assert.False(File.Exists("/Autorun.inf"))
        Assert.Equal("", Registry.GetValue(Winlogon, "LegalNoticeCaption", Nothing))
        Assert.Equal("", Registry.GetValue(Winlogon, "LegalNoticeText", Nothing))
        ' Only the default value, with an empty name, remains under scrfile. The three seeded
        ' names are gone.
        Assert.Equal({""}, Registry.ClassesRoot.OpenSubKey("scrfile").GetValueNames())
    End Sub

    <Fact>
    Public Sub EachCleanRemovesCopiesAndStartupCopiesAndStopsWhereAKeyIsMissing()
        ' The startup folder lies under the temporary profile that Machine set in UserProfile.
        Dim startup As String = Environment.GetEnvironmentVariable("UserProfile") & "\Start Menu\Programs\Startup\"
        Dim removed As String() = {"/thumb.com", "/thumb.exe", startup & "Adobe Online.com", startup & "Adobe update.com"}
        For Each routine As AntiGenBase In {New surabaya_W32_Pitin_B, New Trojan_Neprodoor, New W32_Downadup}
            SeedInfectedRegistry()
            ' copy.scr is written but left out of removed. The test requires only that it be
            ' reported in a message.
            For Each name As String In removed.Append("/copy.scr")
                File.WriteAllText(name, "worm")
            Next
            Dim messages As New List(Of String)
            AddHandler routine.NewStatusMessage, AddressOf messages.Add

            ' Passing the routine's name as the message shows which of the three failed.
            Assert.True(routine.clean(), routine.Name)
            Assert.Empty(routine.Exceptions)
            ' A screen saver at a drive root that is a copy of the startup file is reported.
            Assert.Contains("/copy.scr", messages)
            Assert.All(removed, Sub(name) Assert.False(File.Exists(name), name))

            ' Without the explorer key, the second clean returns False and keeps exactly one
            ' NullReferenceException in its own list instead of throwing.
            Registry.LocalMachine.DeleteSubKeyTree(Explorer, False)
            Assert.False(routine.clean(), routine.Name)
            Assert.IsType(Of NullReferenceException)(Assert.Single(routine.Exceptions))
        Next
    End Sub

    <Fact>
    Public Sub ThrowingRoutineIsLoggedAfterScanWhileTheOthersRun()
        ' A binary ServiceDll cannot be read as a path, so W32.Downadup's Scan throws.
        Registry.SetValue("HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Services\netsvcs\Parameters", "ServiceDll", New Byte() {1, 2})
        Using form As MainForm = OpenMainForm()
            form.btnScan.PerformClick()

            ' Status from another routine still appears, so one routine throwing does not end the
            ' scan.
            Assert.Contains("Scanning Dirve / for W32.Mocon", form.txtSecurityStatus.Text)
            Dim logged As String = EventLogText()
            ' The scanner's collected exceptions reach the event log with their type and the
            ' method that threw.
            Assert.Contains("InvalidCastException", logged)
            Assert.Contains("W32_Downadup.Scan", logged)
            ' The exceptions of the check at load belong to an earlier run and are not logged.
            Assert.DoesNotContain("NullReferenceException", logged)
        End Using
    End Sub
End Class
