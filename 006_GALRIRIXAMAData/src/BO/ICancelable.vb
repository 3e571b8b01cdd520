' Contract for work that can be asked to stop: Cancel makes the request, and CancellationPending
' reports it.
Imports System.ComponentModel

Namespace BO
Public Interface ICancelable
    ReadOnly Property CancellationPending As Boolean
    Sub Cancel()
End Interface

End Namespace
