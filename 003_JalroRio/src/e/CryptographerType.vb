' Enumerates three cipher choices with the fixed values 0 to 2: DES, Rijndeal and TripleDES.
Namespace e
  Public Enum CryptographerType
    DES = 0
    Rijndeal = 1
    TripleDES = 2
  End Enum
End Namespace
