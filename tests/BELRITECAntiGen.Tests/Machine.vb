Imports System.IO
Imports Microsoft.Win32
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Base of the test classes: points Mono's machine registry, the event log and %UserProfile% at
''' temporary folders (the test command does the same for HOME, which holds the user's hive), and
''' removes what a test seeds in the registry and at the root of / before and after it.
''' </summary>
Public MustInherit Class Machine
    Implements IDisposable

    Public Shared ReadOnly EventLogFolder As String = TempFolder()

    Shared Sub New()
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", TempFolder())
        Environment.SetEnvironmentVariable("MONO_EVENTLOG_TYPE", "local:" & EventLogFolder)
        Environment.SetEnvironmentVariable("UserProfile", Path.Combine(TempFolder(), "profile"))
    End Sub

    Protected Sub New()
        Dispose()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE", False)
        Registry.LocalMachine.DeleteSubKeyTree("SYSTEM", False)
        Registry.ClassesRoot.DeleteSubKeyTree("scrfile", False)
        Registry.CurrentUser.DeleteSubKeyTree(Run, False)
        For Each name As String In {"thumb.com", "thumb.exe", "copy.scr", "Autorun.inf", "Autoexec.bat"}
            File.Delete("/" & name)
        Next
    End Sub

    Protected Const Winlogon As String = "HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows NT\CurrentVersion\Winlogon"
    Protected Const Run As String = "Software\Microsoft\Windows\CurrentVersion\Run"
    Protected Const Explorer As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\explorer"

    ' What the worms leave in the registry, and the keys that clean() repairs.
    Protected Shared Sub SeedInfectedRegistry()
        Registry.SetValue(Winlogon, "LegalNoticeCaption", "Owned")
        Registry.SetValue(Winlogon, "LegalNoticeText", "by the worm")
        For Each folder As String In {"Hidden\NOHIDDEN", "Hidden\SHOWALL", "HideFileExt"}
            Registry.SetValue("HKEY_LOCAL_MACHINE\" & Explorer & "\Advanced\Folder\" & folder, "CheckedValue", 2)
        Next
        For Each name As String In {"InfoTip", "NeverShowExt", "TileInfo"}
            Registry.SetValue("HKEY_CLASSES_ROOT\scrfile", name, "worm")
        Next
        Registry.SetValue("HKEY_CLASSES_ROOT\scrfile\shell\open\command", "", "thumb.com")
    End Sub

    Protected Shared Function OpenMainForm() As MainForm
        Dim form As New MainForm
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    Protected Shared Function EventLogText() As String
        Return String.Join(vbLf, Directory.GetFiles(EventLogFolder, "*", SearchOption.AllDirectories).Select(Function(f) File.ReadAllText(f)))
    End Function

    Protected Shared Function TempFolder() As String
        Return Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    End Function
End Class
