Imports System.IO
Imports Microsoft.Win32

Public Class surabaya_W32_Pitin_B
    Inherits BELRITECPCMed.AntiGenBase

#Region "Class Variables"
    Private mvarDetected As Boolean
#End Region

#Region "Class Properties"
    ' The Name of the Gen returned as a string.
    Public Overrides ReadOnly Property Name() As String
        Get
            Return "W32.Pitin.B (W32/Drowor.worm) (W32/Catcher-B)"
        End Get
    End Property

    ' The Detected property returns true or false value.
    Public Overrides ReadOnly Property Detected() As Boolean
        Get
            Return mvarDetected
        End Get
    End Property
#End Region

#Region "Class Methods"
    ' Check for the existing of thia Gen.
    ' Returns True of found otherwise false.
    Public Overrides Function check() As Boolean
        Dim regkey As RegistryKey
        Dim regvalue As String
        Dim drive As DriveInfo

        Dim Exists As Boolean = False

        ' **********************************************************************************
        ' Check registry for changes this worm makes to the legal notice text box during
        ' during the windows boot process.
        regkey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion\Winlogon", False)
        ' GetValue falls back to String.Empty when the value is absent, so Length is safe to test.
        ' The Winlogon key itself must exist, because OpenSubKey returns Nothing for a missing
        ' key.
        regvalue = CType(regkey.GetValue("LegalNoticeCaption", String.Empty), String)
        ' Any non-empty caption counts as an infection, whatever its text.
        If regvalue.Length > 0 Then
            Exists = True
            NewMessage("Found " & Me.Name)
        Else
            NewMessage(Me.Name & " not detected on system.")
        End If

        ' **********************************************************************************
        ' If we havent already determined if this worm exists in the registry
        ' then look to see if any of its legacy files are on the system.
        If Not Exists Then
            For Each drive In DriveInfo.GetDrives

                Me.NewMessage("Checking for " & Me.Name & " on drive " & drive.RootDirectory.ToString & ".")

                ' RootDirectory.ToString ends in a backslash, so "C:\" plus "thumb.com" gives
                ' "C:\thumb.com" with no separator added here.
                If File.Exists(drive.RootDirectory.ToString & "thumb.com") Then
                    Exists = True
                    NewMessage("Found " & Me.Name)
                End If

                If File.Exists(drive.RootDirectory.ToString & "thumb.com") Then
                    Exists = True
                    NewMessage("Found " & Me.Name)
                End If

                If drive.IsReady AndAlso Directory.GetFiles(drive.RootDirectory.ToString, "thumb.*").Length > 0 Then
                    Exists = True
                    NewMessage("Found " & Me.Name)
                End If

            Next
        End If

        ' Return Result
        Return Exists
    End Function

    'Scan the system for this Gen.
    Public Overrides Sub Scan()
        Dim d As DriveInfo
        Dim p As Process

        mvarDetected = False
        ' The bar runs from 0 to 4 and the four UpdateProgress calls below fill it in order.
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
            ' Autorun.inf and Autoexec.bat are removed only on drives whose root holds thumb.com;
            ' on other drives they stay.
            If File.Exists(d.RootDirectory.ToString & "thumb.com") Then
                ' File.Delete does nothing when the named file does not exist, so these calls need
                ' no separate existence check.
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
            ' Each drive has its own Try, so an unready or unreadable drive is recorded in
            ' Exceptions and the loop goes on to the next drive.
            Try
                Dim fiArr As FileInfo()
                ' GetFiles searches only the root folder, not subfolders.
                fiArr = di.GetFiles("*.scr")
                For Each fri As FileInfo In fiArr
                    ' Or evaluates both comparisons even when the first is True. Matching files
                    ' are only reported here, not deleted.
                    If CompareFiles(fri.FullName, Environment.ExpandEnvironmentVariables("%UserProfile%\Start Menu\Programs\Startup\Adobe Online.com")) Or CompareFiles(fri.FullName, Environment.ExpandEnvironmentVariables("%UserProfile%\Start Menu\Programs\Startup\Adobe update.com")) Then
                        NewMessage(fri.FullName)
                    End If
                Next
            Catch ex As Exception
                Exceptions.Add(ex)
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
            ' An empty value name sets the key's default value.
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
            ' In VB the doubled quotes give the text "%1" /S, which keeps a path containing spaces as
            ' one argument.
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
            ' Equal path strings are treated as the same file, and neither file is opened.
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

                ' With equal lengths both streams reach -1 on the same read. For example, two 3-byte
                ' files match after three equal reads, and the fourth read returns -1 from both.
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
#End Region

End Class
