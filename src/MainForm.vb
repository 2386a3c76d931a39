' Provides the main window of a scanner front end and routes user actions and scanner events
' between the controls and a Scanner instance. A button or background worker runs Scan or Clean;
' the scanner reports back through events that fill the detected list, append status text and
' drive the progress bar. Clean and the purchase panel both depend on the license check against
' the stored registration code. Load runs a Check on startup, so the detected list and threat
' count show results before any scan.
Imports BELRITECPCMed

Public Class MainForm

    'Declarations
    Private WithEvents myScanner As New Scanner

    'Scan
    Private Sub btnScan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScan.Click
        Scan()
    End Sub

    'ScannerBase Events
    Public Sub Detected(ByRef AntiGen As IAntiGen, ByVal Mode As ScannerMode) Handles myScanner.Detected
        btnClean.Visible = True
        'register AntiGen
        Dim NewItem As ListViewItem = DetectedListView.Items.Add(AntiGen.Name)
        NewItem.Tag = AntiGen
    End Sub

    Public Sub ModeChanged(ByVal Mode As ScannerMode) Handles myScanner.ModeChanged
        ' The count is taken from the list view, which holds what the last check or scan found.
        lblActiveThreats.Text = "Active Threats: " & DetectedListView.Items.Count.ToString

        ' The View Threats button is shown only when the list holds at least one entry.
        If (DetectedListView.Items.Count > 0) Then
            btnViewThreats.Visible = True
        Else
            btnViewThreats.Visible = False
        End If
    End Sub

    'AntiGen
    Private Sub Scan()
        ' All three outputs are cleared first, so the results show only this run's detections and
        ' messages.
        ListBox1.Items.Clear()
        DetectedListView.Items.Clear()
        txtSecurityStatus.Text = String.Empty
        'Scan
        myScanner.Scan()
        ShowMemoryProcess()
        'Check
        For Each ex As Exception In myScanner.Exceptions
            WriteToEventLog(ex.ToString(), EventType:=EventLogEntryType.Information)
        Next
    End Sub

    Private Sub btnClean_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClean.Click
        Clean()
    End Sub

    Private Sub Clean()
        ' Without a valid license, Clean switches to TabPage4 and returns before the scanner does
        ' anything.
        If Not My.Application.CheckLicense(My.Settings.RegCode) Then
            TabControl1.SelectedTab = TabPage4
            Exit Sub
        End If
        myScanner.Clean()
        ShowMemoryProcess()
    End Sub

    'ScannerBase Events
    Public Sub NewMessage(ByVal Message As String) Handles myScanner.NewStatusMessage
        ' Each message is appended with its own line break, so the status box builds up over the
        ' run until Scan clears it.
        txtSecurityStatus.Text = txtSecurityStatus.Text + Message + vbNewLine
    End Sub

    ''' <summary>
    ''' Start is not used. The bar always runs from 1, so with totalSteps 10 it starts at 1 and nine
    ''' Progress events fill it. CType raises an OverflowException if totalSteps is larger than
    ''' Integer.MaxValue.
    ''' </summary>
    Public Sub SetProgressBar(ByVal Start As Long, ByVal totalSteps As Long) Handles myScanner.SetProgress
        StatusProgressBar.Minimum = 1
        StatusProgressBar.Maximum = CType(totalSteps, Integer)
        StatusProgressBar.Step = 1
        StatusProgressBar.Value = StatusProgressBar.Minimum
    End Sub

    ''' <summary>
    ''' Counter is not used; each event moves the bar forward one step, and PerformStep stops at
    ''' Maximum. DoEvents lets the form repaint and handle input while the scan runs on the calling
    ''' thread.
    ''' </summary>
    Public Sub UpdateProgress(ByVal Counter As Long) Handles myScanner.Progress
        StatusProgressBar.PerformStep()
        'Doevents         
        My.Application.DoEvents()
    End Sub
    
    'Show Memory processes
    Public Sub ShowMemoryProcess()
        ListBox1.Items.Clear()
        ' Only process names are listed, so two instances of one program show up as duplicate
        ' rows.
        Dim ProcessList As Process() = Process.GetProcesses
        For Each p As Process In ProcessList
            ListBox1.Items.Add(p.ProcessName)
        Next

    End Sub


    'Main From
    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' These two tabs are removed at load and never added back in this class.
        TabControl1.TabPages.Remove(TabPage3)
        TabControl1.TabPages.Remove(TabPage2)

        If My.Application.CheckLicense(My.Settings.RegCode) Then
            PurchaseMessageTextBox.Visible = False
            cmdPurchaseNow.Visible = False
            lblLicensee.Text = My.Application.Decrypt(My.Settings.RegName)
            lblSerialNo.Text = My.Application.Decrypt(My.Settings.OrderID)
            lblLicense.Text = My.Application.Decrypt(My.Settings.RegCode)
        End If

        ShowMemoryProcess()

        'Check
        myScanner.Check()
    End Sub


    Private Sub cmdPurchaseNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPurchaseNow.Click
        System.Diagnostics.Process.Start(My.Application.getProductBuyNowURL())
    End Sub

    Private Sub cmdActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdActivate.Click
        ' The settings take the new encrypted values before the check runs, so they are replaced
        ' even when the code is rejected.
        My.Settings.RegCode = My.Application.Encrypt(LicenseCodeTextBox.Text)
        My.Settings.RegName = My.Application.Encrypt(LicenseNameTextBox.Text)
        My.Settings.OrderID = My.Application.Encrypt(OrderIDTextBox.Text)

        If (My.Application.CheckLicense(My.Settings.RegCode)) Then
            ErrorProvider1.Clear()
        Else
            ErrorProvider1.SetError(LicenseCodeTextBox, "Incorrect License Code has been entered. Please make sure all information entered is correct such as License Name, Order ID and License Code.")

        End If


    End Sub

    Private Sub bwScan_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwScan.DoWork
        ' Runs the same sequence as the Scan button.
        Scan()
    End Sub

    Private Sub bwClean_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwClean.DoWork
        Clean()
    End Sub

    ''' <summary>
    ''' Returns True only if the entry was written. Any exception, including one from creating the
    ''' event source, gives False.
    ''' </summary>
    Public Function WriteToEventLog(ByVal Entry As String, _
                       Optional ByVal AppName As String = "BELRITEC AntiGen", _
                       Optional ByVal EventType As  _
                               EventLogEntryType = EventLogEntryType.Information, _
                       Optional ByVal LogName As String = _
                               "Application") As Boolean
        ' AppName = name of app or source
        ' EventType = Error, Warning, etc.
        ' LogName: Application, System, Security
        ' returns True if successful

        Dim objEventLog As New EventLog()

        Try
            'Register the App as an Event Source
            If Not EventLog.SourceExists(AppName) Then

                ' A missing source is created under LogName before the first write, and later
                ' calls find it with SourceExists.
                EventLog.CreateEventSource(AppName, LogName)
            End If

            objEventLog.Source = AppName

            'WriteEntry is overloaded; this is one
            'of 10 ways to call it
            objEventLog.WriteEntry(Entry, EventType)

            Return True
        Catch Ex As Exception
            Return False
        Finally
            ' Finally disposes the EventLog on both the success path and the failure path.
            objEventLog.Dispose()
        End Try
    End Function


    Private Sub HelpLinkLabel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles HelpLinkLabel.LinkClicked
        System.Diagnostics.Process.Start("http://www3.belritec.example/Wiki/Welcome%20to%20the%20BELRITEC%20AntiGen%20Page.ashx")
    End Sub

    Private Sub btnViewThreats_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewThreats.Click
        TabControl1.SelectTab(DetectedTabPage)
    End Sub

    Private Sub SupportLinkLabel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles SupportLinkLabel.LinkClicked
        ' The body ends with the running product version, after an encoded carriage return.
        System.Diagnostics.Process.Start("mailto:support@belritec.example?subject=BELRITEC AntiGen Support&body=I have the following support issue to report regarding BELRITEC AntiGen Version:%0D" & Application.ProductVersion)
    End Sub

    Private Sub HomeLinkLabel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles HomeLinkLabel.LinkClicked
        ' The link is marked as visited before the site opens in the default handler.
        HomeLinkLabel.LinkVisited = True
        System.Diagnostics.Process.Start("http://www.belritec.example")
    End Sub
End Class
