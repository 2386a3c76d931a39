' What the scanner is doing: passed with Detected and with ModeChanged.
Public Enum ScannerMode
    Idle
    Checking
    Scanning
    Cleaning
End Enum
