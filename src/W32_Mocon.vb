' Detects and removes one infection that is marked by a Run value in the current user's registry
' and by a cssrs.exe file at drive roots. check tests the Run value first and scans drive roots
' only when that value is empty or missing. Scan looks only for cssrs.exe and a process of that
' name. clean kills that process, deletes the files and the Run value, and resets one sound scheme
' entry.
Imports System
Imports Microsoft.Win32
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.DateAndTime
Imports System.Diagnostics
Imports System.IO
Imports System.Media

Public Class W32_Mocon
    Inherits BELRITECPCMed.AntiGenBase
    ''' <summary>
    ''' Cleared at the start of each Scan and set when any drive root holds cssrs.exe.
    ''' </summary>
    Dim mvarDetected As Boolean

#Region "Interface"
    Public Overrides ReadOnly Property Name() As String
        Get
            Return "W32.Mocon"
        End Get
    End Property

    Public Overrides ReadOnly Property Detected() As Boolean
        Get
            Return mvarDetected
        End Get
    End Property

    Public Overrides Function check() As Boolean
        Dim infected As Boolean = False
        Dim runValue As String
        Dim drive As DriveInfo

        'Scan Registry
        Dim rkey As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", False)
        ' With the Run key missing no message is written and the drive check below decides alone.
        If (Not rkey Is Nothing) Then
            runValue = rkey.GetValue("Verificador do sistema", String.Empty)
            If runValue.Length > 0 Then
                infected = True
                NewMessage("Found " & Name)
            Else
                NewMessage(Name & " not detected on system.")
            End If
        End If

        ' Runs only when the registry gave no hit; both files must sit on the same root, so an
        ' autorun.inf alone never counts.
        If infected = False Then
            For Each drive In DriveInfo.GetDrives
                NewMessage("Checking for " & Name & " on drive " & drive.RootDirectory.ToString & ".")
                If System.IO.File.Exists(drive.RootDirectory.ToString & "cssrs.exe") And System.IO.File.Exists(drive.RootDirectory.ToString & "autorun.inf") Then
                    infected = True
                    NewMessage("Found " & Name)
                End If
            Next
        End If

        Return infected
    End Function

    Public Overrides Sub Scan()
        mvarDetected = False
        ' Three steps: drive roots, memory, completion.
        SetProgressBar(0, 3)

        Dim d As DriveInfo
        Dim paArr() As Process
        Dim pa As Process
        ' Scan all drives
        For Each d In DriveInfo.GetDrives
            NewMessage("Scanning Dirve " & d.RootDirectory.ToString & " for " & Name)
            If System.IO.File.Exists(d.RootDirectory.ToString & "cssrs.exe") Then
                mvarDetected = True
                NewMessage("Found " & Name & " on drive " & d.RootDirectory.ToString)
            End If
        Next

        UpdateProgress(1)
        NewMessage("Scanning Memory for " & Name)
        ' Process names carry no .exe extension, so cssrs matches a running cssrs.exe.
        paArr = Process.GetProcessesByName("cssrs")
        For Each pa In paArr
            ' Listing only; running processes do not set mvarDetected.
            NewMessage("Found " & Name & " on running in memory as " & pa.ProcessName)
        Next
        UpdateProgress(2)
        NewMessage("Memroy scan complete.")
        UpdateProgress(3)

    End Sub


    Public Overrides Function clean() As Boolean
        Dim retVal As Boolean = True
        NewMessage("Cleaning " & Name & " from system.")
        SetProgressBar(0, 16)
        ' Killed before the drive pass so cssrs.exe is not held open when it is deleted.
        Dim paArr As Process() = Process.GetProcessesByName("cssrs")
        Dim rkey As Microsoft.Win32.RegistryKey
        Dim pa As Process
        For Each pa In paArr
            pa.Kill()
        Next

        UpdateProgress(1)
        Dim d As DriveInfo
        For Each d In DriveInfo.GetDrives
            NewMessage("Removing source files for " & Name & " infection from system on drive " & d.RootDirectory.ToString & ".")
            ' Autorun.inf is removed only from roots that also held cssrs.exe.
            If System.IO.File.Exists(d.RootDirectory.ToString & "cssrs.exe") Then
                System.IO.File.Delete(d.RootDirectory.ToString & "cssrs.exe")
                System.IO.File.Delete(d.RootDirectory.ToString & "Autorun.inf")
            End If
        Next
        UpdateProgress(2)
        ' If deleting the Run value fails, including when the key came back as Nothing, a box is
        ' shown and clean returns False.
        rkey = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
        Try
            rkey.DeleteValue("Verificador do sistema", False)
        Catch ex As Exception
            retVal = False
            MsgBox(ex.Message)
        End Try
        UpdateProgress(3)


        Try
            ' Best-effort sound reset: any error is swallowed and does not change the result.
            rkey = Registry.CurrentUser.OpenSubKey("AppEvents\Schemes\Apps\Explorer\Navigating", True)
            rkey.SetValue(".Current", "%SystemRoot%\media\Windows XP Start.wav")
            rkey.SetValue(".Default", "%SystemRoot%\media\Windows XP Start.wav")
        Catch ex As Exception
        End Try
        UpdateProgress(4)

        NewMessage("Cleaning " & Name & " from system completed.")
        Return retVal
    End Function
#End Region

#Region "Local routines" 

    ''' <summary>
    ''' Identical path strings return True without opening anything; different lengths return False;
    ''' otherwise bytes are read in pairs until they differ or both streams return -1 at end.
    ''' </summary>
    Private Function CompareFiles(ByVal filePathOne As String, ByVal filePathTwo As String) As Boolean
        If filePathOne = filePathTwo Then
            Return True
        End If

        Dim fileOne As FileStream = New FileStream(filePathOne, FileMode.Open)
        Dim fileTwo As FileStream = New FileStream(filePathTwo, FileMode.Open)

        If fileOne.Length <> fileTwo.Length Then
            fileOne.Close()
            fileTwo.Close()
            Return False
        Else
            Dim equal As Boolean = True
            Dim byteOne As Integer
            Dim byteTwo As Integer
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
    End Function
#End Region

    
End Class
