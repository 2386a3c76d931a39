Imports Microsoft.Win32
Imports System.IO

Public Class Trojan_Neprodoor
    Inherits BELRITECPCMed.AntiGenBase

#Region "Class Variables"
    ''' <summary>
    ''' Set by Scan when it finds this trojan on a drive or in memory; each Scan starts afresh.
    ''' </summary>
    Private mvarDetected As Boolean
#End Region

    ' Gets this AntiGens Name.
    Public Overrides ReadOnly Property Name() As String
        Get
            ' This text is used in every progress message posted by this class.
            Return "Trojan.Neprodoor"
        End Get
    End Property

    ' Returns true if this Gen has been identified.
    Public Overrides ReadOnly Property Detected() As Boolean
        Get
            Return mvarDetected
        End Get
    End Property

    ' Checks the system for existing installations of this trojan, returns true if found. 
    Public Overrides Function check() As Boolean
        Dim regKey As RegistryKey
        Dim regValue As String
        Dim exists As Boolean = False

        '*************************************************************************************
        regKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", False)
        ' The HKLM Run entry counts only when its data starts with "\reader_s.exe"; any other data
        ' under the name Reader_s is ignored.
        regValue = CType(regKey.GetValue("Reader_s", String.Empty), String)
        ' And evaluates both operands. This is harmless here because GetValue's default keeps
        ' regValue from being Nothing.
        If regValue.Length > 0 And regValue.StartsWith("\reader_s.exe") Then
            exists = True
            NewMessage("Found " & Me.Name)
        Else
            NewMessage(Me.Name & " not detected on system.")
        End If

        ' Each hive posts its own found or not-detected message, so a single call can show both.
        regKey = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", False)
        regValue = CType(regKey.GetValue("Reader_s", String.Empty, RegistryValueOptions.DoNotExpandEnvironmentNames), String)
        ' An exact string match is required, so the data must read %UserProfile%\reader_s.exe
        ' character for character.
        If regValue.Length > 0 And regValue = "%UserProfile%\reader_s.exe" Then
            exists = True
            NewMessage("Found " & Me.Name)
        Else
            NewMessage(Me.Name & " not detected on system.")
        End If

        Return exists

    End Function

    ' Scans for any existing installations of this trojan.
    Public Overrides Sub Scan()
        Dim d As DriveInfo
        Dim p As Process

        mvarDetected = False
        ' The bar runs from 0 to 4, one step per phase below.
        SetProgressBar(0, 4)

        '*********************************************************************************************
        ' First, lets check this systems drives for the worms primary copy.
        For Each d In DriveInfo.GetDrives
            NewMessage("Scanning Dirve " & d.RootDirectory.ToString & " for " & Me.Name)
            'If checks return true then set the mvarDetected to true, and alert the user:
            If File.Exists(d.RootDirectory.ToString & "thumb.com") Then
                mvarDetected = True
                NewMessage("Found " & Me.Name & " on drive " & d.RootDirectory.ToString)
            End If
            If d.IsReady AndAlso Directory.GetFiles(d.RootDirectory.ToString, "thumb.*").Length > 0 Then
                mvarDetected = True
                NewMessage("Found " & Me.Name & " on drive " & d.RootDirectory.ToString)
            End If
        Next

        UpdateProgress(1)

        '***************************************************************************************************************
        ' Then, lets look for running processes which match the know filenames for this worm:
        NewMessage("Scanning Memory for " & Me.Name)

        ' Scan processes running in ram for "Adobe Online.com".
        For Each p In Process.GetProcessesByName("Adobe Online.com")
            mvarDetected = True
            NewMessage("Found " & Me.Name & " on running in memory as Adobe Online.com")
        Next

        UpdateProgress(2)

        ' Scan processes running in ram for "Adobe update.com".
        For Each p In Process.GetProcessesByName("Adobe update.com")
            mvarDetected = True
            NewMessage("Found " & Me.Name & " on running in memory as Adobe update.com")
        Next

        UpdateProgress(3)
        NewMessage("Memroy scan complete.")

        UpdateProgress(4)
    End Sub

    ' Cleans a system of this trojan.
    Public Overrides Function clean() As Boolean
        Dim result As Boolean = True

        NewMessage("Cleaning " & Me.Name & " from system.")

        ' The steps below advance the bar from 1 to 15 of 16.
        SetProgressBar(0, 16)

        '***************************************************************************************************************
        ' Lets first kill any active processes resident on the machine:
        For Each p As Process In Process.GetProcessesByName("Adobe Online.com")
            p.Kill()
        Next

        UpdateProgress(1)

        For Each p As Process In Process.GetProcessesByName("Adobe update.com")
            p.Kill()
        Next

        UpdateProgress(2)

        '***************************************************************************************************************
        ' Lets remove the source files for each infection.
        '************************************************************************************************
        ' First remove the master copy from the root of all drives of the system.
        For Each d As DriveInfo In DriveInfo.GetDrives
            Me.NewMessage("Removing source files for " & Me.Name & " infection from system on drive " & d.RootDirectory.ToString & ".")
            ' Autorun.inf and Autoexec.bat are deleted only where thumb.com is found at the same
            ' root.
            If File.Exists(d.RootDirectory.ToString & "thumb.com") Then
                File.Delete(d.RootDirectory.ToString & "thumb.com")
                For Each thumbFile As String In Directory.GetFiles(d.RootDirectory.ToString, "thumb.*")
                    File.Delete(thumbFile)
                Next
                File.Delete(d.RootDirectory.ToString & "Autorun.inf")
                File.Delete(d.RootDirectory.ToString & "Autoexec.bat")
            End If
        Next

        UpdateProgress(3)

        ' Check each root directory for hidden files, because some system's file explore settings where set to hide
        ' executable files this worm copied itself with an attibute set desigend to hide it from within explorer, make sure
        ' we get all files even explorer is set to view all.
        NewMessage("Checking Dirves for hidden infections.")
        Dim di As DirectoryInfo
        For Each d As DriveInfo In DriveInfo.GetDrives
            di = New DirectoryInfo(d.RootDirectory.ToString)
            ' A per-drive Try lets an unready drive show a message box without stopping the loop
            ' over the remaining drives.
            Try
                Dim fiArr As FileInfo()
                fiArr = di.GetFiles("*.scr")
                For Each fri As FileInfo In fiArr
                    ' Matches are only reported; the deletions happen afterwards, by path.
                    If CompareFiles(fri.FullName, Environment.ExpandEnvironmentVariables("%UserProfile%\Start Menu\Programs\Startup\Adobe Online.com")) Or CompareFiles(fri.FullName, Environment.ExpandEnvironmentVariables("%UserProfile%\Start Menu\Programs\Startup\Adobe update.com")) Then
                        NewMessage(fri.FullName)
                    End If
                Next
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        Next

        '************************************************************************************************
        ' Then remove the copies copied to each users startup directory.
        UpdateProgress(4)
        If File.Exists(Environment.ExpandEnvironmentVariables("%UserProfile%\Start Menu\Programs\Startup\Adobe Online.com")) Then
            File.Delete(Environment.ExpandEnvironmentVariables("%UserProfile%\Start Menu\Programs\Startup\Adobe Online.com"))
        End If

        UpdateProgress(5)

        If File.Exists(Environment.ExpandEnvironmentVariables("%UserProfile%\Start Menu\Programs\Startup\Adobe update.com")) Then
            File.Delete(Environment.ExpandEnvironmentVariables("%UserProfile%\Start Menu\Programs\Startup\Adobe update.com"))
        End If

        UpdateProgress(6)

        '***************************************************************************************************************
        ' Now lets fix the registry this worm corrupted.
        Dim regkey As RegistryKey

        ' repair the registry key the worms embedded code in. A key that is missing or can't be
        ' written stops the repair, and clean returns False.
        Try
            regkey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion\Winlogon", True)
            Try
                ' A missing value is left as nothing to remove, and SetValue adds it back empty.
                regkey.DeleteValue("LegalNoticeCaption", False)
                regkey.SetValue("LegalNoticeCaption", String.Empty)
            Catch ex As Exception
                result = False
                MsgBox(ex.Message)
            End Try

            UpdateProgress(7)

            Try
                regkey.DeleteValue("LegalNoticeText", False)
                regkey.SetValue("LegalNoticeText", String.Empty)
            Catch ex As Exception
                result = False
                MsgBox(ex.Message)
            End Try

            UpdateProgress(8)

            ' Restore the explorer entries the worm hid.
            regkey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\explorer\Advanced\Folder\Hidden\NOHIDDEN", True)
            regkey.SetValue("CheckedValue", 2)
            regkey.SetValue("DefaultValue", 1)

            UpdateProgress(9)

            regkey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\explorer\Advanced\Folder\Hidden\SHOWALL", True)
            regkey.SetValue("CheckedValue", 1)
            regkey.SetValue("DefaultValue", 1)

            UpdateProgress(10)

            regkey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\explorer\Advanced\Folder\HideFileExt", True)
            regkey.SetValue("CheckedValue", 1)
            regkey.SetValue("DefaultValue", 0)
            regkey.SetValue("UncheckedValue", 0)

            UpdateProgress(11)

            ' Remove values set under the classes registry hive, This worm converted all known executable file types to screen savers so only
            ' those values under the classes hive should need to be cleaned from the system.
            regkey = Registry.ClassesRoot.OpenSubKey("scrfile", True)
            ' An empty value name writes the key's default value.
            regkey.SetValue("", "Screen Saver")
            Try
                regkey.DeleteValue("InfoTip", False)
            Catch ex As Exception
                result = False
                MsgBox(ex.Message)
            End Try

            UpdateProgress(12)

            Try
                regkey.DeleteValue("NeverShowExt", False)
            Catch ex As Exception
                result = False
                MsgBox(ex.Message)
            End Try

            UpdateProgress(13)

            Try
                regkey.DeleteValue("TileInfo", False)
            Catch ex As Exception
                result = False
                MsgBox(ex.Message)
            End Try

            UpdateProgress(14)

            ' Set the open command of screen savers back to its default.
            regkey = Registry.ClassesRoot.OpenSubKey("scrfile\shell\open\command", True)
            ' The doubled quotes produce "%1" /S, so the file path stays one argument even with
            ' spaces.
            regkey.SetValue("", """%1"" /S")
        Catch ex As Exception
            result = False
            Exceptions.Add(ex)
        End Try

        UpdateProgress(15)

        Return result
    End Function

    ' Compare 2 files given there full local or UNC file paths
    Private Function CompareFiles(ByVal filePathOne As String, ByVal filePathTwo As String) As Boolean

        ' If the file path strings are the same, return true without checking the files.
        If filePathOne = filePathTwo Then
            ' Identical path strings return True without either file being opened.
            Return True
        End If

        ' A missing file is no copy of the other.
        If Not File.Exists(filePathOne) Or Not File.Exists(filePathTwo) Then
            Return False
        End If

        ' Initialize two FileStream objects; Using closes the first if the second can't be opened.
        Using fsfile1 As New FileStream(filePathOne, FileMode.Open), fsfile2 As New FileStream(filePathTwo, FileMode.Open)
            Dim i1 As Integer
            Dim i2 As Integer

            ' Check whether file lengths are different.
            If fsfile1.Length <> fsfile2.Length Then
                fsfile1.Close()
                fsfile2.Close()
                Return False
            End If

            ' Read the bytes from each file one at a time. If the bytes are
            ' different, the files are different. ReadByte returns -1 if the
            ' end of the stream is encountered.
            Dim filesMatch As Boolean = True
            Do
                i1 = fsfile1.ReadByte()
                i2 = fsfile2.ReadByte()

                If i1 <> i2 Then
                    filesMatch = False
                    Exit Do
                End If

                ' Lengths are already equal, so both streams return -1 on the same read and the loop
                ' ends with filesMatch still True.
                If i1 = -1 Then
                    ' Exit loop if ReadByte returns -1 on both streams.
                    Exit Do
                End If
            Loop

            ' cleanup
            fsfile1.Close()
            fsfile2.Close()

            Return filesMatch
        End Using
    End Function
End Class
