' Exception type that carries only a message text, passed straight to System.Exception.
Namespace c.Exception
	Public Class Unregistered
		Inherits System.Exception

		Public Sub New(Text As String)
			MyBase.New(Text)
      End Sub

	End Class
End Namespace
