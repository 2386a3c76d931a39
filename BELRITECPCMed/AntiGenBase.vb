''' <summary>
''' Base of every removal routine. NewMessage, SetProgressBar and UpdateProgress raise the events
''' that the scanner passes on while it runs the routine.
''' </summary>
Public MustInherit Class AntiGenBase
    Implements IAntiGen

    Private mvarExceptions As New List(Of Exception)

    Public Event NewStatusMessage(ByVal Message As String) Implements IAntiGen.NewStatusMessage
    Public Event SetProgress(ByVal Start As Long, ByVal totalSteps As Long) Implements IAntiGen.SetProgress
    Public Event Progress(ByVal Counter As Long) Implements IAntiGen.Progress

    Public MustOverride ReadOnly Property Name() As String Implements IAntiGen.Name
    Public MustOverride ReadOnly Property Detected() As Boolean Implements IAntiGen.Detected
    Public MustOverride Function check() As Boolean Implements IAntiGen.check
    Public MustOverride Sub Scan() Implements IAntiGen.Scan
    Public MustOverride Function clean() As Boolean Implements IAntiGen.clean

    ' Exceptions a routine catches and keeps going after.
    Public ReadOnly Property Exceptions() As List(Of Exception) Implements IAntiGen.Exceptions
        Get
            Return mvarExceptions
        End Get
    End Property

    Protected Sub NewMessage(ByVal Message As String)
        RaiseEvent NewStatusMessage(Message)
    End Sub

    Protected Sub SetProgressBar(ByVal Start As Long, ByVal totalSteps As Long)
        RaiseEvent SetProgress(Start, totalSteps)
    End Sub

    Protected Sub UpdateProgress(ByVal Counter As Long)
        RaiseEvent Progress(Counter)
    End Sub
End Class
