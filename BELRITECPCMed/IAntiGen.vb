''' <summary>
''' A removal routine as the scanner runs it: its name and result, its three jobs, the exceptions it
''' kept, and the status and progress it reports.
''' </summary>
Public Interface IAntiGen
    ReadOnly Property Name() As String
    ReadOnly Property Detected() As Boolean
    ReadOnly Property Exceptions() As List(Of Exception)

    Function check() As Boolean
    Sub Scan()
    Function clean() As Boolean

    Event NewStatusMessage(ByVal Message As String)
    Event SetProgress(ByVal Start As Long, ByVal totalSteps As Long)
    Event Progress(ByVal Counter As Long)
End Interface
