' Keeps a process-wide registry of objects, grouped by runtime type name and held only through
' weak references, so the registry does not keep them alive. Every member works under one lock on
' the shared Instance. Contains answers from recorded hash codes alone. When debug logging is on,
' Print forces a full collection, drops dead entries and logs how many live objects remain per
' type.
Namespace AMA.Common
	Public Class WeakReferences
		Private _log As log4net.ILog = log4net.LogManager.GetLogger(GetType(WeakReferences))
		''' <summary>
		''' Maps the GetType().ToString() name to every weak reference added under it; adding the
		''' same object twice gives two entries.
		''' </summary>
		Private _weakReferences As New Dictionary(Of String, List(Of WeakReference))()
		Private _hashKeys As New Hashtable()
		Private Shared _instance As New WeakReferences()

		Public Shared ReadOnly Property Instance() As WeakReferences
			Get
				Return _instance
			End Get
		End Property

		Public Sub Add(obj As Object)
			SyncLock Me
				Dim key As String = obj.[GetType]().ToString()
				Dim hash As Integer = obj.GetHashCode()

				' Only the hash code is stored, with Nothing as the value, so re-adding an object
				' or adding another object with an equal hash code leaves a single entry.
				If Not _hashKeys.ContainsKey(hash) Then
					_hashKeys.Add(hash, Nothing)
				End If

				Dim weakRef As New WeakReference(obj)

				If Not _weakReferences.ContainsKey(key) Then
					_weakReferences.Add(key, New List(Of WeakReference)() From {weakRef})
				Else
					_weakReferences(key).Add(weakRef)
				End If
			End SyncLock
		End Sub

		Public Function Contains(obj As Object) As Boolean
			SyncLock Me
				Return If(obj Is Nothing, False, _hashKeys.ContainsKey(obj.GetHashCode()))
			End SyncLock
		End Function

		Public Sub Print()
			SyncLock Me
				If Not _log.IsDebugEnabled Then
					Return
				End If

				' Collecting, waiting for finalizers and collecting again also reclaims objects
				' freed by finalizers, so ClearDeadObjects sees them as dead before counting.
				CollectGarbage()
				ClearDeadObjects()
				_log.Debug("---")

				For Each key As String In _weakReferences.Keys
					_log.DebugFormat("{0}: {1}", key, _weakReferences(key).Count)
				Next
			End SyncLock
		End Sub

		Private Sub CollectGarbage()
			GC.Collect()
			GC.WaitForPendingFinalizers()
			GC.Collect()
		End Sub

		Private Sub ClearDeadObjects()
			Dim key As String

			For Each list As List(Of WeakReference) In _weakReferences.Values
				list.RemoveAll(Function(p) Not p.IsAlive)
			Next

			' The keys are copied with ToList because removing from the dictionary while
			' enumerating its live Keys collection would throw.
			For Each key In _weakReferences.Keys.ToList()
				If _weakReferences(key).Count = 0 Then
					_weakReferences.Remove(key)
				End If
			Next
		End Sub
	End Class
End Namespace
