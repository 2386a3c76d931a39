Imports BELRITECPCMed
Public Class Scanner
    Inherits ScannerBase

    Sub New()
        MyBase.New()

        ' This scanner registers the four removal routines, added after the base constructor has run.
        Me.AntiGens.Add(New surabaya_W32_Pitin_B)
        Me.AntiGens.Add(New Trojan_Neprodoor)
        Me.AntiGens.Add(New W32_Downadup)
        Me.AntiGens.Add(New W32_Mocon)

    End Sub



End Class
