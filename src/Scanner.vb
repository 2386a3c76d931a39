Imports BELRITECPCMed
Public Class Scanner
    Inherits ScannerBase

    Sub New()
        MyBase.New()

        ' This scanner registers one removal routine, added after the base constructor has run.
        Me.AntiGens.Add(New surabaya_W32_Pitin_B)

    End Sub



End Class
