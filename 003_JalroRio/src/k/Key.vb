' Defines one public constant, the text that marks an unlicensed state.
Namespace k
  Public Class Key

#Region "Constants"
    Public Const UNLIZENSIERT As String = "(unlizensiert)"
#End Region

  End Class
End Namespace
