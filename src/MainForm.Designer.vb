<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.btnClean = New System.Windows.Forms.Button
        Me.btnViewThreats = New System.Windows.Forms.Button
        Me.SecurityStatusPanel = New System.Windows.Forms.Panel
        Me.txtSecurityStatus = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblActiveThreats = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.StatusProgressBar = New System.Windows.Forms.ProgressBar
        Me.btnScan = New System.Windows.Forms.Button
        Me.DetectedTabPage = New System.Windows.Forms.TabPage
        Me.DetectedListView = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.lblDetected = New System.Windows.Forms.Label
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.Label23 = New System.Windows.Forms.Label
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.cmdPurchaseNow = New System.Windows.Forms.Button
        Me.PurchaseMessageTextBox = New System.Windows.Forms.TextBox
        Me.OrderIDTextBox = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.LicenseNameTextBox = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.lblSerialNo = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.lblLicensee = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.cmdActivate = New System.Windows.Forms.Button
        Me.LicenseCodeTextBox = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.lblLicense = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.HelpLinkLabel = New System.Windows.Forms.LinkLabel
        Me.SupportLinkLabel = New System.Windows.Forms.LinkLabel
        Me.UpdateLinkLabel = New System.Windows.Forms.LinkLabel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.HomeLinkLabel = New System.Windows.Forms.LinkLabel
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.bwScan = New System.ComponentModel.BackgroundWorker
        Me.bwClean = New System.ComponentModel.BackgroundWorker
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.SecurityStatusPanel.SuspendLayout()
        Me.DetectedTabPage.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.DetectedTabPage)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(12, 79)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(568, 323)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.btnClean)
        Me.TabPage1.Controls.Add(Me.btnViewThreats)
        Me.TabPage1.Controls.Add(Me.SecurityStatusPanel)
        Me.TabPage1.Controls.Add(Me.lblActiveThreats)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.StatusProgressBar)
        Me.TabPage1.Controls.Add(Me.btnScan)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(560, 297)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Status"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'btnClean
        '
        Me.btnClean.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClean.Location = New System.Drawing.Point(472, 6)
        Me.btnClean.Name = "btnClean"
        Me.btnClean.Size = New System.Drawing.Size(75, 23)
        Me.btnClean.TabIndex = 12
        Me.btnClean.Text = "Clean"
        Me.btnClean.UseVisualStyleBackColor = True
        '
        'btnViewThreats
        '
        Me.btnViewThreats.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnViewThreats.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnViewThreats.Location = New System.Drawing.Point(26, 231)
        Me.btnViewThreats.Name = "btnViewThreats"
        Me.btnViewThreats.Size = New System.Drawing.Size(234, 49)
        Me.btnViewThreats.TabIndex = 11
        Me.btnViewThreats.Text = "View Threats >>"
        Me.btnViewThreats.UseVisualStyleBackColor = True
        Me.btnViewThreats.Visible = False
        '
        'SecurityStatusPanel
        '
        Me.SecurityStatusPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SecurityStatusPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SecurityStatusPanel.Controls.Add(Me.txtSecurityStatus)
        Me.SecurityStatusPanel.Controls.Add(Me.Label10)
        Me.SecurityStatusPanel.Location = New System.Drawing.Point(274, 36)
        Me.SecurityStatusPanel.Name = "SecurityStatusPanel"
        Me.SecurityStatusPanel.Size = New System.Drawing.Size(280, 255)
        Me.SecurityStatusPanel.TabIndex = 10
        '
        'txtSecurityStatus
        '
        Me.txtSecurityStatus.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSecurityStatus.Location = New System.Drawing.Point(11, 39)
        Me.txtSecurityStatus.Multiline = True
        Me.txtSecurityStatus.Name = "txtSecurityStatus"
        Me.txtSecurityStatus.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtSecurityStatus.Size = New System.Drawing.Size(261, 204)
        Me.txtSecurityStatus.TabIndex = 4
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(7, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(131, 19)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = "Security Status:"
        '
        'lblActiveThreats
        '
        Me.lblActiveThreats.AutoSize = True
        Me.lblActiveThreats.Location = New System.Drawing.Point(26, 202)
        Me.lblActiveThreats.Name = "lblActiveThreats"
        Me.lblActiveThreats.Size = New System.Drawing.Size(79, 13)
        Me.lblActiveThreats.TabIndex = 9
        Me.lblActiveThreats.Text = "Active Threats:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(23, 186)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(110, 13)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Total threats cleaned:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(23, 169)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(87, 13)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Number of scans"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(23, 147)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(170, 19)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Total Scan Statistics:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(23, 112)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Files Scanned:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(23, 94)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Duration:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(23, 78)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(122, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Less than 0 minutes ago"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(23, 52)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 19)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Last Scan:"
        '
        'StatusProgressBar
        '
        Me.StatusProgressBar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StatusProgressBar.Location = New System.Drawing.Point(6, 7)
        Me.StatusProgressBar.Name = "StatusProgressBar"
        Me.StatusProgressBar.Size = New System.Drawing.Size(379, 23)
        Me.StatusProgressBar.TabIndex = 1
        '
        'btnScan
        '
        Me.btnScan.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnScan.Location = New System.Drawing.Point(391, 6)
        Me.btnScan.Name = "btnScan"
        Me.btnScan.Size = New System.Drawing.Size(75, 23)
        Me.btnScan.TabIndex = 0
        Me.btnScan.Text = "Scan"
        Me.btnScan.UseVisualStyleBackColor = True
        '
        'DetectedTabPage
        '
        Me.DetectedTabPage.Controls.Add(Me.DetectedListView)
        Me.DetectedTabPage.Controls.Add(Me.lblDetected)
        Me.DetectedTabPage.Location = New System.Drawing.Point(4, 22)
        Me.DetectedTabPage.Name = "DetectedTabPage"
        Me.DetectedTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.DetectedTabPage.Size = New System.Drawing.Size(560, 297)
        Me.DetectedTabPage.TabIndex = 5
        Me.DetectedTabPage.Text = "Detected"
        Me.DetectedTabPage.UseVisualStyleBackColor = True
        '
        'DetectedListView
        '
        Me.DetectedListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.DetectedListView.Location = New System.Drawing.Point(11, 33)
        Me.DetectedListView.Name = "DetectedListView"
        Me.DetectedListView.Size = New System.Drawing.Size(533, 258)
        Me.DetectedListView.TabIndex = 2
        Me.DetectedListView.UseCompatibleStateImageBehavior = False
        Me.DetectedListView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Name"
        Me.ColumnHeader1.Width = 247
        '
        'lblDetected
        '
        Me.lblDetected.AutoSize = True
        Me.lblDetected.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDetected.Location = New System.Drawing.Point(7, 7)
        Me.lblDetected.Name = "lblDetected"
        Me.lblDetected.Size = New System.Drawing.Size(269, 22)
        Me.lblDetected.TabIndex = 1
        Me.lblDetected.Text = "Detected Virus and Malware"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Label23)
        Me.TabPage5.Controls.Add(Me.ListBox1)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(560, 297)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Memory Processes"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(9, 10)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(219, 19)
        Me.Label23.TabIndex = 5
        Me.Label23.Text = "Process running in Memory"
        '
        'ListBox1
        '
        Me.ListBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(6, 42)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(548, 212)
        Me.ListBox1.TabIndex = 4
        '
        'TabPage2
        '
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(560, 297)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Setting"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(560, 297)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Tools"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.cmdPurchaseNow)
        Me.TabPage4.Controls.Add(Me.PurchaseMessageTextBox)
        Me.TabPage4.Controls.Add(Me.OrderIDTextBox)
        Me.TabPage4.Controls.Add(Me.Label22)
        Me.TabPage4.Controls.Add(Me.LicenseNameTextBox)
        Me.TabPage4.Controls.Add(Me.Label21)
        Me.TabPage4.Controls.Add(Me.Label20)
        Me.TabPage4.Controls.Add(Me.lblSerialNo)
        Me.TabPage4.Controls.Add(Me.Label19)
        Me.TabPage4.Controls.Add(Me.lblLicensee)
        Me.TabPage4.Controls.Add(Me.Label17)
        Me.TabPage4.Controls.Add(Me.cmdActivate)
        Me.TabPage4.Controls.Add(Me.LicenseCodeTextBox)
        Me.TabPage4.Controls.Add(Me.Label15)
        Me.TabPage4.Controls.Add(Me.Label14)
        Me.TabPage4.Controls.Add(Me.lblLicense)
        Me.TabPage4.Controls.Add(Me.Label12)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(560, 297)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "License"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'cmdPurchaseNow
        '
        Me.cmdPurchaseNow.Location = New System.Drawing.Point(402, 29)
        Me.cmdPurchaseNow.Name = "cmdPurchaseNow"
        Me.cmdPurchaseNow.Size = New System.Drawing.Size(139, 23)
        Me.cmdPurchaseNow.TabIndex = 17
        Me.cmdPurchaseNow.Text = "Purchase License Now"
        Me.cmdPurchaseNow.UseVisualStyleBackColor = True
        '
        'PurchaseMessageTextBox
        '
        Me.PurchaseMessageTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.PurchaseMessageTextBox.Location = New System.Drawing.Point(34, 6)
        Me.PurchaseMessageTextBox.Multiline = True
        Me.PurchaseMessageTextBox.Name = "PurchaseMessageTextBox"
        Me.PurchaseMessageTextBox.Size = New System.Drawing.Size(362, 46)
        Me.PurchaseMessageTextBox.TabIndex = 16
        Me.PurchaseMessageTextBox.Text = "To use BELRITEC AntiGen's removal and cleanup features, you will need to purchas" & _
            "e a cleanup license key. Click the ""Purchase License Now"" button to obtain a lic" & _
            "ense."
        '
        'OrderIDTextBox
        '
        Me.OrderIDTextBox.Location = New System.Drawing.Point(141, 259)
        Me.OrderIDTextBox.Name = "OrderIDTextBox"
        Me.OrderIDTextBox.Size = New System.Drawing.Size(216, 20)
        Me.OrderIDTextBox.TabIndex = 14
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(31, 260)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(65, 15)
        Me.Label22.TabIndex = 13
        Me.Label22.Text = "Order ID:"
        '
        'LicenseNameTextBox
        '
        Me.LicenseNameTextBox.Location = New System.Drawing.Point(141, 232)
        Me.LicenseNameTextBox.Name = "LicenseNameTextBox"
        Me.LicenseNameTextBox.Size = New System.Drawing.Size(216, 20)
        Me.LicenseNameTextBox.TabIndex = 12
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(31, 233)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(103, 15)
        Me.Label21.TabIndex = 11
        Me.Label21.Text = "License Name:"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(31, 209)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(88, 15)
        Me.Label20.TabIndex = 10
        Me.Label20.Text = "License Key:"
        '
        'lblSerialNo
        '
        Me.lblSerialNo.AutoSize = True
        Me.lblSerialNo.Location = New System.Drawing.Point(138, 111)
        Me.lblSerialNo.Name = "lblSerialNo"
        Me.lblSerialNo.Size = New System.Drawing.Size(78, 13)
        Me.lblSerialNo.TabIndex = 9
        Me.lblSerialNo.Text = "Not yet applied"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(29, 109)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(71, 15)
        Me.Label19.TabIndex = 8
        Me.Label19.Text = "Serial No:"
        '
        'lblLicensee
        '
        Me.lblLicensee.AutoSize = True
        Me.lblLicensee.Location = New System.Drawing.Point(138, 83)
        Me.lblLicensee.Name = "lblLicensee"
        Me.lblLicensee.Size = New System.Drawing.Size(78, 13)
        Me.lblLicensee.TabIndex = 7
        Me.lblLicensee.Text = "Not yet applied"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(29, 81)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(103, 15)
        Me.Label17.TabIndex = 6
        Me.Label17.Text = "License Name:"
        '
        'cmdActivate
        '
        Me.cmdActivate.Location = New System.Drawing.Point(402, 203)
        Me.cmdActivate.Name = "cmdActivate"
        Me.cmdActivate.Size = New System.Drawing.Size(75, 23)
        Me.cmdActivate.TabIndex = 5
        Me.cmdActivate.Text = "Activate"
        Me.cmdActivate.UseVisualStyleBackColor = True
        '
        'LicenseCodeTextBox
        '
        Me.LicenseCodeTextBox.Location = New System.Drawing.Point(141, 206)
        Me.LicenseCodeTextBox.Name = "LicenseCodeTextBox"
        Me.LicenseCodeTextBox.Size = New System.Drawing.Size(216, 20)
        Me.LicenseCodeTextBox.TabIndex = 4
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(31, 180)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(377, 13)
        Me.Label15.TabIndex = 3
        Me.Label15.Text = "If you have a license key, please enter it into the box below and click Activate."
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(28, 146)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(219, 22)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "Activate a License Key"
        '
        'lblLicense
        '
        Me.lblLicense.AutoSize = True
        Me.lblLicense.Location = New System.Drawing.Point(138, 57)
        Me.lblLicense.Name = "lblLicense"
        Me.lblLicense.Size = New System.Drawing.Size(78, 13)
        Me.lblLicense.TabIndex = 1
        Me.lblLicense.Text = "Not yet applied"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(29, 55)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(88, 15)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "License Key:"
        '
        'HelpLinkLabel
        '
        Me.HelpLinkLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HelpLinkLabel.AutoSize = True
        Me.HelpLinkLabel.BackColor = System.Drawing.Color.Black
        Me.HelpLinkLabel.LinkColor = System.Drawing.Color.Silver
        Me.HelpLinkLabel.Location = New System.Drawing.Point(547, 9)
        Me.HelpLinkLabel.Name = "HelpLinkLabel"
        Me.HelpLinkLabel.Size = New System.Drawing.Size(29, 13)
        Me.HelpLinkLabel.TabIndex = 1
        Me.HelpLinkLabel.TabStop = True
        Me.HelpLinkLabel.Text = "Help"
        '
        'SupportLinkLabel
        '
        Me.SupportLinkLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SupportLinkLabel.AutoSize = True
        Me.SupportLinkLabel.DisabledLinkColor = System.Drawing.Color.Blue
        Me.SupportLinkLabel.LinkColor = System.Drawing.Color.Blue
        Me.SupportLinkLabel.Location = New System.Drawing.Point(532, 405)
        Me.SupportLinkLabel.Name = "SupportLinkLabel"
        Me.SupportLinkLabel.Size = New System.Drawing.Size(44, 13)
        Me.SupportLinkLabel.TabIndex = 2
        Me.SupportLinkLabel.TabStop = True
        Me.SupportLinkLabel.Text = "Support"
        '
        'UpdateLinkLabel
        '
        Me.UpdateLinkLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UpdateLinkLabel.AutoSize = True
        Me.UpdateLinkLabel.DisabledLinkColor = System.Drawing.Color.Blue
        Me.UpdateLinkLabel.LinkColor = System.Drawing.Color.Blue
        Me.UpdateLinkLabel.Location = New System.Drawing.Point(424, 405)
        Me.UpdateLinkLabel.Name = "UpdateLinkLabel"
        Me.UpdateLinkLabel.Size = New System.Drawing.Size(94, 13)
        Me.UpdateLinkLabel.TabIndex = 3
        Me.UpdateLinkLabel.TabStop = True
        Me.UpdateLinkLabel.Text = "Check for updates"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(-15, -5)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(121, 80)
        Me.PictureBox1.TabIndex = 4
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.BackColor = System.Drawing.Color.Black
        Me.PictureBox2.Location = New System.Drawing.Point(0, -5)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(592, 80)
        Me.PictureBox2.TabIndex = 19
        Me.PictureBox2.TabStop = False
        '
        'HomeLinkLabel
        '
        Me.HomeLinkLabel.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.HomeLinkLabel.AutoSize = True
        Me.HomeLinkLabel.BackColor = System.Drawing.SystemColors.ControlText
        Me.HomeLinkLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HomeLinkLabel.LinkColor = System.Drawing.Color.Silver
        Me.HomeLinkLabel.Location = New System.Drawing.Point(247, 9)
        Me.HomeLinkLabel.Name = "HomeLinkLabel"
        Me.HomeLinkLabel.Size = New System.Drawing.Size(107, 24)
        Me.HomeLinkLabel.TabIndex = 23
        Me.HomeLinkLabel.TabStop = True
        Me.HomeLinkLabel.Text = "BELRITEC"
        '
        'Label8
        '
        Me.Label8.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(225, 33)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(153, 42)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "AntiGen"
        '
        'Label11
        '
        Me.Label11.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Black
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Silver
        Me.Label11.Location = New System.Drawing.Point(348, 9)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(16, 16)
        Me.Label11.TabIndex = 24
        Me.Label11.Text = "®"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(592, 427)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.HomeLinkLabel)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.UpdateLinkLabel)
        Me.Controls.Add(Me.SupportLinkLabel)
        Me.Controls.Add(Me.HelpLinkLabel)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.PictureBox2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "MainForm"
        Me.Text = "BELRITEC® AntiGen"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.SecurityStatusPanel.ResumeLayout(False)
        Me.SecurityStatusPanel.PerformLayout()
        Me.DetectedTabPage.ResumeLayout(False)
        Me.DetectedTabPage.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents HelpLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents SupportLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents UpdateLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents HomeLinkLabel As System.Windows.Forms.LinkLabel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnScan As System.Windows.Forms.Button
    Friend WithEvents StatusProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents lblActiveThreats As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnViewThreats As System.Windows.Forms.Button
    Friend WithEvents SecurityStatusPanel As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblLicense As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents btnClean As System.Windows.Forms.Button
    Friend WithEvents cmdActivate As System.Windows.Forms.Button
    Friend WithEvents LicenseCodeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents lblSerialNo As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents lblLicensee As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents OrderIDTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents LicenseNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtSecurityStatus As System.Windows.Forms.TextBox
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents cmdPurchaseNow As System.Windows.Forms.Button
    Friend WithEvents PurchaseMessageTextBox As System.Windows.Forms.TextBox
    Friend WithEvents bwScan As System.ComponentModel.BackgroundWorker
    Friend WithEvents bwClean As System.ComponentModel.BackgroundWorker
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents DetectedTabPage As System.Windows.Forms.TabPage
    Friend WithEvents lblDetected As System.Windows.Forms.Label
    Friend WithEvents DetectedListView As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader

End Class
