Imports System.Threading

Namespace AMA.Common.Sys
    Public Enum State
        RUNNING
        COMPLETE
        CANCELED
        EXCEPTION
    End Enum

    ''' <summary>Progress of a background procedure; Change fires on each report.</summary>
    Public Class ThreadProcEventArgs
        Inherits EventArgs
        Public Count As Integer = 100
        Public Position As Integer
        Public Message As String = ""
        Public CanCanceled As Boolean
        Public State As State = State.RUNNING

        Public Event Change(ByVal sender As Object, ByVal e As ThreadProcEventArgs)

        Friend Sub OnChange(ByVal sender As Object)
            RaiseEvent Change(sender, Me)
        End Sub
    End Class

    ''' <summary>
    ''' Runs a procedure on a background thread. The procedure reports through Report and checks
    ''' IsCanceled; Change is raised on the thread that called Start (the UI thread for a form).
    ''' </summary>
    Public Class ThreadProc
        Public ReadOnly ProcArgs As New ThreadProcEventArgs()
        Public ThreadException As Exception
        Private ReadOnly _work As Action(Of ThreadProc)
        Private _context As SynchronizationContext
        Private _canceled As Boolean

        Public Sub New(ByVal work As Action(Of ThreadProc), ByVal canCancel As Boolean)
            _work = work
            ProcArgs.CanCanceled = canCancel
        End Sub

        Public ReadOnly Property IsCanceled As Boolean
            Get
                Return _canceled
            End Get
        End Property

        Public Sub Start()
            _context = If(SynchronizationContext.Current, New SynchronizationContext())
            Dim t As New Thread(AddressOf Run)
            t.IsBackground = True
            t.Start()
        End Sub

        ''' <summary>Asks the procedure to stop; it ends as CANCELED at its next check.</summary>
        Public Sub Cancel(ByVal sender As Object)
            _canceled = True
        End Sub

        Public Sub Report(ByVal position As Integer, ByVal count As Integer, ByVal message As String)
            Raise(position, count, message, State.RUNNING)
        End Sub

        Private Sub Run()
            Try
                _work(Me)
                Raise(ProcArgs.Count, ProcArgs.Count, ProcArgs.Message, If(_canceled, State.CANCELED, State.COMPLETE))
            Catch ex As Exception
                ThreadException = ex
                Raise(ProcArgs.Position, ProcArgs.Count, ex.Message, State.EXCEPTION)
            End Try
        End Sub

        Private Sub Raise(ByVal position As Integer, ByVal count As Integer, ByVal message As String, ByVal state As State)
            _context.Send(Sub()
                              ProcArgs.Position = position
                              ProcArgs.Count = count
                              ProcArgs.Message = message
                              ProcArgs.State = state
                              ProcArgs.OnChange(Me)
                          End Sub, Nothing)
        End Sub
    End Class
End Namespace
