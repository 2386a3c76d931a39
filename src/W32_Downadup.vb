' Detects and removes one infection through three overrides of the base class. check reads a
' single ServiceDll value under the netsvcs Parameters key. Scan resolves that value as a file
' path and looks for matching processes. clean kills processes by name, deletes files at drive
' roots and in the Startup folder, then rewrites Winlogon, Explorer folder-view and scrfile
' registry settings. Progress and text go through SetProgressBar, UpdateProgress and NewMessage,
' with SetProgressBar called first to fix the range before any UpdateProgress step.
Imports System
Imports Microsoft.Win32
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.DateAndTime
Imports System.Diagnostics
Imports System.IO
Imports System.Media


Public Class W32_Downadup
    Inherits BELRITECPCMed.AntiGenBase
    ''' <summary>
    ''' Set to False at the start of each Scan and to True only when the ServiceDll path names an
    ''' existing file; check and clean never change it, so Detected reflects the last Scan.
    ''' </summary>
    Dim mvarDetected As Boolean
#Region "Interface"
    Public Overrides ReadOnly Property Name() As String
        Get
            Return "W32.Downadup (Win32/Conficker.A) (Conficker.A)"
        End Get
    End Property

    Public Overrides ReadOnly Property Detected() As Boolean
        Get
            Return mvarDetected
        End Get
    End Property

    Public Overrides Function check() As Boolean
        Dim infected As Boolean = False
        Dim serviceDll As String
        ' Opened read-only; a missing key yields Nothing, which the branch below turns into an
        ' empty path.
        Dim rkey As RegistryKey = Registry.LocalMachine.OpenSubKey("SYSTEM\CurrentControlSet\Services\netsvcs\Parameters", False)
        If (Not rkey Is Nothing) Then
            serviceDll = rkey.GetValue("ServiceDll", String.Empty)
        Else
            serviceDll = String.Empty
        End If
        ' Any non-empty ServiceDll value counts as infected, whether or not the file it names
        ' exists; Scan adds the file-existence test.
        If serviceDll.Length > 0 Then
            infected = True
            NewMessage("Found " & Name)
        Else
            NewMessage(Name & " not detected on system.")
        End If

        Return infected
    End Function

    Public Overrides Sub Scan()
        mvarDetected = False
        ' Four steps: the file check, the svchost listing, the process named after the dropped
        ' file, and completion.
        SetProgressBar(0, 4)
        NewMessage("Scanning  for " & Name & " on system.")

        ' Scan Registry for service dll
        Dim rkey As RegistryKey = Registry.LocalMachine.OpenSubKey("SYSTEM\CurrentControlSet\Services\netsvcs\Parameters", False)
        Dim serviceDll As String = String.Empty

        ' When the key is missing none of the steps run and the bar stays at zero, though the
        ' completion message still appears.
        If (Not rkey Is Nothing) Then
            serviceDll = rkey.GetValue("ServiceDll", String.Empty)
            NewMessage("Scanning " & serviceDll & " for " & Name)
            ' With the key present but the value absent the path is empty, File.Exists returns
            ' False and detection stays off.
            If System.IO.File.Exists(serviceDll) Then
                mvarDetected = True
                NewMessage("Found " & Name & " on drive at " & serviceDll)
            End If
            UpdateProgress(1)

            ' Scan for svchost running in memory
            NewMessage("Scanning Memory for " & Name)
            Dim paArr() As Process = Process.GetProcessesByName("svchost")
            Dim pa As Process
            For Each pa In paArr
                NewMessage("Found " & Name & " on running in memory as svchost")
            Next
            UpdateProgress(2)

            ' Scan for processs spawned from drop file
            Dim pathParts() As String = serviceDll.Split("\")
            paArr = Process.GetProcessesByName(pathParts(pathParts.Length - 1))
            For Each pa In paArr
                NewMessage("Found " & Name & " on running in memory as Adobe Online.com")
            Next
            UpdateProgress(3)
            NewMessage("Memroy scan complete.")
            UpdateProgress(4)
        End If

        NewMessage("Scan for " & Name & " on system completed.")
    End Sub
    ''' <summary>
    ''' Guarded registry steps set the result to False and show a box on failure. A registry key
    ''' that is missing or can't be written ends the registry repair with the result False.
    ''' </summary>
    Public Overrides Function clean() As Boolean
        Dim retVal As Boolean = True
        NewMessage("Cleaning " & Name & " from system.")
        ' Range of 16 steps shared with the numbered UpdateProgress calls below.
        SetProgressBar(0, 16)
        ' Processes are killed first so their files are not held open when they are deleted
        ' further down.
        Dim paArr As Process() = Process.GetProcessesByName("Adobe Online.com")
        Dim rkey As Microsoft.Win32.RegistryKey
        Dim pa As Process
        For Each pa In paArr
            pa.Kill()
        Next

        UpdateProgress(1)
        paArr = Process.GetProcessesByName("Adobe update.com")
        For Each pa In paArr
            pa.Kill()
        Next

        UpdateProgress(2)
        Dim d As DriveInfo
        For Each d In DriveInfo.GetDrives
            NewMessage("Removing source files for " & Name & " infection from system on drive " & d.RootDirectory.ToString & ".")
            ' thumb.com at a drive root is the marker; only then are the other thumb.* files plus
            ' Autorun.inf and Autoexec.bat removed. File.Delete does not throw for a file that is
            ' absent, so a missing Autorun.inf or Autoexec.bat is passed over.
            If System.IO.File.Exists(d.RootDirectory.ToString & "thumb.com") Then
                System.IO.File.Delete(d.RootDirectory.ToString & "thumb.com")
                ' thumb.com is already gone at this point, so this pass removes the remaining
                ' thumb.* names.
                For Each thumbFile As String In System.IO.Directory.GetFiles(d.RootDirectory.ToString, "thumb.*")
                    System.IO.File.Delete(thumbFile)
                Next
                System.IO.File.Delete(d.RootDirectory.ToString & "Autorun.inf")
                System.IO.File.Delete(d.RootDirectory.ToString & "Autoexec.bat")
            End If
        Next
        UpdateProgress(3)
        Dim di As DirectoryInfo
        NewMessage("Checking Dirves for hidden infections.")
        For Each d In DriveInfo.GetDrives
            di = New DirectoryInfo(d.RootDirectory.ToString)
            ' An error listing a drive root, such as a drive that is not ready, shows a box and
            ' the loop moves on to the next drive.
            Try
                Dim files() As FileInfo = di.GetFiles("*.scr")
                Dim f As FileInfo
                For Each f In files
                    ' Each root .scr file is compared byte for byte with the two Startup-folder
                    ' files; a match is only reported, not deleted. VB Or does not short-circuit,
                    ' so both comparisons always run.
                    If (CompareFiles(f.FullName, Environment.ExpandEnvironmentVariables("%UserProfile%\Start Menu\Programs\Startup\Adobe Online.com")) Or _
                        CompareFiles(f.FullName, Environment.ExpandEnvironmentVariables("%UserProfile%\Start Menu\Programs\Startup\Adobe update.com"))) Then
                        NewMessage(f.FullName)
                    End If
                Next
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

        Next
        UpdateProgress(4)
        ' Runs after the .scr comparison, which needs these Startup-folder files as its reference
        ' copies.
        If System.IO.File.Exists(Environment.ExpandEnvironmentVariables("%UserProfile%\Start Menu\Programs\Startup\Adobe Online.com")) Then
            System.IO.File.Delete(Environment.ExpandEnvironmentVariables("%UserProfile%\Start Menu\Programs\Startup\Adobe Online.com"))
        End If
        UpdateProgress(5)
        If System.IO.File.Exists(Environment.ExpandEnvironmentVariables("%UserProfile%\Start Menu\Programs\Startup\Adobe update.com")) Then
            System.IO.File.Delete(Environment.ExpandEnvironmentVariables("%UserProfile%\Start Menu\Programs\Startup\Adobe update.com"))
        End If
        UpdateProgress(6)
        ' A key that is missing or can't be written stops the registry repair, and clean returns
        ' False.
        Try
            ' Opened writable; a missing key yields Nothing, so the first DeleteValue call throws
            ' into the inner Catch.
            rkey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion\Winlogon", True)
            Try
                ' Deleting and then re-adding leaves the value present but empty; a missing value is
                ' left as nothing to remove.
                rkey.DeleteValue("LegalNoticeCaption", False)
                rkey.SetValue("LegalNoticeCaption", String.Empty)
            Catch ex As Exception
                retVal = False
                MsgBox(ex.Message)
            End Try
            UpdateProgress(7)

            Try
                rkey.DeleteValue("LegalNoticeText", False)
                rkey.SetValue("LegalNoticeText", String.Empty)
            Catch ex As Exception
                retVal = False
                MsgBox(ex.Message)
            End Try
            UpdateProgress(8)


            ' These steps have no inner guard: a missing key gives Nothing, SetValue throws into
            ' the outer Catch, and every later registry step is skipped.
            rkey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\explorer\Advanced\Folder\Hidden\NOHIDDEN", True)
            rkey.SetValue("CheckedValue", 2)
            rkey.SetValue("DefaultValue", 1)
            UpdateProgress(9)

            rkey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\explorer\Advanced\Folder\Hidden\SHOWALL", True)
            rkey.SetValue("CheckedValue", 1)
            rkey.SetValue("DefaultValue", 1)
            UpdateProgress(10)

            rkey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\explorer\Advanced\Folder\HideFileExt", True)
            rkey.SetValue("CheckedValue", 1)
            rkey.SetValue("DefaultValue", 0)
            rkey.SetValue("UncheckedValue", 0)
            UpdateProgress(11)

            rkey = Registry.ClassesRoot.OpenSubKey("scrfile", True)
            ' The empty name sets the key's default value.
            rkey.SetValue("", "Screen Saver")
            Try
                ' Passing False means an absent value is not an error, so only other failures
                ' reach the Catch.
                rkey.DeleteValue("InfoTip", False)
            Catch ex As Exception
                retVal = False
                MsgBox(ex.Message)
            End Try
            UpdateProgress(12)

            Try
                rkey.DeleteValue("NeverShowExt", False)
            Catch ex As Exception
                retVal = False
                MsgBox(ex.Message)
            End Try
            UpdateProgress(13)

            Try
                rkey.DeleteValue("TileInfo", False)
            Catch ex As Exception
                retVal = False
                MsgBox(ex.Message)
            End Try
            UpdateProgress(14)

            rkey = Registry.ClassesRoot.OpenSubKey("scrfile\shell\open\command", True)
            ' Sets the default open command for .scr files to the quoted file path %1 followed by
            ' /S.
            rkey.SetValue("", """%1"" /S")
        Catch ex As Exception
            retVal = False
            ' Unlike the inner guards, this one records the exception in the base class's
            ' Exceptions collection instead of showing a box.
            Exceptions.Add(ex)
        End Try
        ' Reached even after the outer Catch, so progress ends at 15 either way.
        UpdateProgress(15)
        Return retVal
    End Function
#End Region

#Region "Local Routines"

    ''' <summary>
    ''' Identical path strings return True without opening anything. Different lengths return False.
    ''' A missing file returns False. Otherwise the files are compared byte by byte.
    ''' </summary>
    Private Function CompareFiles(ByVal filePathOne As String, ByVal filePathTwo As String) As Boolean
        If filePathOne = filePathTwo Then
            Return True
        End If
        If Not System.IO.File.Exists(filePathOne) Or Not System.IO.File.Exists(filePathTwo) Then
            Return False
        End If

        ' Using closes the first file if the second can't be opened.
        Using fileOne As New System.IO.FileStream(filePathOne, System.IO.FileMode.Open), fileTwo As New System.IO.FileStream(filePathTwo, System.IO.FileMode.Open)
            If fileOne.Length <> fileTwo.Length Then
                fileOne.Close()
                fileTwo.Close()
                Return False
            Else
                Dim equal As Boolean = True
                Dim byteOne As Integer
                Dim byteTwo As Integer
                ' ReadByte returns -1 at end of stream; since the lengths match, both streams
                ' reach -1 together, and the check after the comparison ends the loop.
                While True
                    byteOne = fileOne.ReadByte()
                    byteTwo = fileTwo.ReadByte()
                    If byteOne <> byteTwo Then
                        equal = False
                        Exit While
                    End If
                    ' Reached end of file 
                    If byteOne = -1 Then
                        Exit While
                    End If
                End While
                fileOne.Close()
                fileTwo.Close()
                Return equal
            End If
        End Using
    End Function
#End Region

   
End Class
