''' <summary>
''' Runs the removal routines in AntiGens, passes on their status and progress, and reports each
''' one that finds its infection. A routine that throws is recorded in Exceptions and the run goes
''' on with the next one.
''' </summary>
Public Class ScannerBase

    Private mvarAntiGens As New List(Of IAntiGen)
    Private mvarExceptions As New List(Of Exception)
    Private mvarReported As New List(Of IAntiGen)

    Public Event Detected(ByRef AntiGen As IAntiGen, ByVal Mode As ScannerMode)
    Public Event ModeChanged(ByVal Mode As ScannerMode)
    Public Event NewStatusMessage(ByVal Message As String)
    Public Event SetProgress(ByVal Start As Long, ByVal totalSteps As Long)
    Public Event Progress(ByVal Counter As Long)

    Public ReadOnly Property AntiGens() As List(Of IAntiGen)
        Get
            Return mvarAntiGens
        End Get
    End Property

    ' What the last run collected, the routines' own lists included.
    Public ReadOnly Property Exceptions() As List(Of Exception)
        Get
            Return mvarExceptions
        End Get
    End Property

    ' Reports each routine whose check() finds its infection.
    Public Sub Check()
        mvarReported.Clear()
        Run(ScannerMode.Checking, mvarAntiGens, Function(AntiGen) AntiGen.check())
    End Sub

    ' Reports each routine that is Detected after its Scan().
    Public Sub Scan()
        mvarReported.Clear()
        Run(ScannerMode.Scanning, mvarAntiGens, Function(AntiGen)
                                                     AntiGen.Scan()
                                                     Return AntiGen.Detected
                                                 End Function)
    End Sub

    ' Cleans the routines that the last Check or Scan reported.
    Public Sub Clean()
        Run(ScannerMode.Cleaning, mvarReported.ToArray(), Function(AntiGen)
                                                               AntiGen.clean()
                                                               Return False
                                                           End Function)
    End Sub

    ' Job returns True when the routine is to be reported.
    Private Sub Run(ByVal Mode As ScannerMode, ByVal Routines As IEnumerable(Of IAntiGen), ByVal Job As Func(Of IAntiGen, Boolean))
        mvarExceptions.Clear()
        For Each AntiGen As IAntiGen In Routines
            AntiGen.Exceptions.Clear()
            AddHandler AntiGen.NewStatusMessage, AddressOf OnNewStatusMessage
            AddHandler AntiGen.SetProgress, AddressOf OnSetProgress
            AddHandler AntiGen.Progress, AddressOf OnProgress
            Try
                If Job(AntiGen) Then
                    mvarReported.Add(AntiGen)
                    RaiseEvent Detected(AntiGen, Mode)
                End If
            Catch ex As Exception
                mvarExceptions.Add(ex)
            Finally
                RemoveHandler AntiGen.NewStatusMessage, AddressOf OnNewStatusMessage
                RemoveHandler AntiGen.SetProgress, AddressOf OnSetProgress
                RemoveHandler AntiGen.Progress, AddressOf OnProgress
            End Try
            mvarExceptions.AddRange(AntiGen.Exceptions)
        Next
        RaiseEvent ModeChanged(ScannerMode.Idle)
    End Sub

    Private Sub OnNewStatusMessage(ByVal Message As String)
        RaiseEvent NewStatusMessage(Message)
    End Sub

    Private Sub OnSetProgress(ByVal Start As Long, ByVal totalSteps As Long)
        RaiseEvent SetProgress(Start, totalSteps)
    End Sub

    Private Sub OnProgress(ByVal Counter As Long)
        RaiseEvent Progress(Counter)
    End Sub
End Class
