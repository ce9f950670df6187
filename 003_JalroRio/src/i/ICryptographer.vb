Namespace i
  ''' <summary>
  ''' Symmetric text encryption, as clsCryptoFactory hands it out and Register uses it.
  ''' </summary>
  Public Interface ICryptographer
    Function Encrypt(ByVal data As String) As String
    Function Decrypt(ByVal data As String) As String
  End Interface
End Namespace
